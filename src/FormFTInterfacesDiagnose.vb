' Shows a diagnostic view of the interfaces: on show it switches every motor off and starts a
' timer whose ticks read all digital and analog inputs into checkboxes and text boxes. Motor radio
' buttons share one handler that rebuilds the full array of motor states and sends it in one call.
' Closing sets a flag that tick handlers check, stops the timer, then resets every motor button to
' off, which switches the motors off through that same handler. In master/slave mode there are 16
' digital inputs and 8 motors; otherwise there are 8 inputs and 4 motors.
Option Strict On

Friend Class FormFTInterfacesDiagnose

#Region "Membervariablen"
    ''' <summary>
    ''' Set first thing in FormClosing and read by the tick handler, so a tick that is already
    ''' queued when closing begins returns without touching controls or the interface.
    ''' </summary>
    Private m_formWurdeGeschlossen As Boolean = False
#End Region

#Region "Eventfunktionen..."
    ''' <summary>
    ''' Motors are switched off before the timer starts, so the first input poll already sees the
    ''' outputs off.
    ''' </summary>
    Private Sub FormFTInterfacesDiagnose_Shown(ByVal pv_sender As Object, ByVal pv_args As EventArgs) Handles Me.Shown
        Try
            ' Bei einem Einzelinterface-Betrieb brauchen auch keine Slave-Interface-Elemente angezeigt werden
            If FTInterfaces.MasterSlaveBetrieb = False Then grpSlaveInterface.Enabled = False

            ' Alle Motoren und Ausgange ausschalten
            FTInterfaces.AbschaltenAlleMotoren()

            ' Timer für Inputabfrage starten
            m_timerRefreshInterfaces.Start()

            ' LPT-Port-Daten anzeigen 
            txtLPTAnschlussNr.Text = FTInterfaces.LPTAnschlussNr.ToString()
            ' Hex gives upper-case hexadecimal digits without a prefix; for example, a base
            ' address of 888 is shown as "378".
            txtLPTBasisPortAdresseHex.Text = Hex(FTInterfaces.LPTAnschlussBasisPortAdresse())

            'FTToolboxVersion anzeigen
            lblFTToolboxVersion.Text = lblFTToolboxVersion.Text.Replace("{HAUPTVERSIONNR}", FTToolboxInfo.VersionHauptNr.ToString())
            lblFTToolboxVersion.Text = lblFTToolboxVersion.Text.Replace("{NEBENVERSIONNR}", FTToolboxInfo.VersionNebenNr.ToString())
        Catch tbex As FTToolboxException
            Throw

        Catch ex As Exception
            ' Any other exception becomes a toolbox exception with the method name and the
            ' original message, and the original is kept as the inner exception.
            Throw New FTToolboxException("Allgemeiner Fehler in <" & Nuetzlich.MethodenName & ">: " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: the flag comes first so pending ticks bail out, then the timer stops,
    ''' then the motors are reset. The button handler is called directly with Nothing because it
    ''' never uses its sender or args.
    ''' </summary>
    Private Sub FormFTInterfacesDiagnose_FormClosing(ByVal pv_sender As Object, ByVal pv_args As FormClosingEventArgs) Handles Me.FormClosing
        Try
            m_formWurdeGeschlossen = True

            ' Timer für Inputabfrage anhalten
            m_timerRefreshInterfaces.Stop()

            ' Alle Motoren und Ausgange ausschalten
            btnAlleMotorenAbschalten_Click(Nothing, Nothing)
        Catch tbex As FTToolboxException
            Throw

        Catch ex As Exception
            Throw New FTToolboxException("Allgemeiner Fehler in <" & Nuetzlich.MethodenName & ">: " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every timer tick and keeps the checkboxes and analog text boxes in step with the
    ''' hardware inputs.
    ''' </summary>
    Private Sub m_timerRefreshInterfaces_Tick(ByVal pv_sender As Object, ByVal pv_args As EventArgs) Handles m_timerRefreshInterfaces.Tick
        Try
            ' Any exception thrown by the guard checks themselves, such as touching a form that is
            ' being torn down, just ends this tick without reporting.
            Try
                ' Wir wollen keine anderen Formularfunktionen..
                If Me.IsDisposed OrElse m_formWurdeGeschlossen Then Exit Sub

                ' Wir wollen nicht, dass der Timereventhandler nochmals abgearbeitet wird, solange seine Abarbeitung noch nicht abgeschlossen ist.
                ' Der Timer ist deshalb deaktivert, deshalb für die Dauer der Abarbeitung des Handlers deaktivieren..
                If m_timerRefreshInterfaces.Enabled = False Then Exit Sub
            Catch ex As Exception
                Exit Sub
            End Try

            ' Alle Eingangsdaten überprüfen und anzeigen
            Dim digitaleingangsdaten() As Boolean = FTInterfaces.LeseAlleDigitalEingaenge()
            ' Reused for both analog readings below.
            Dim analogeingangsdaten As Integer

            ' Prüfen ob die richtige Anzahl Digitaleingangsdaten geholt worden ist.
            If FTInterfaces.MasterSlaveBetrieb = True Then
                ' In master/slave mode the array must be zero-based with exactly 16 entries. For
                ' example, an 8-element array fails here, and the catch below then stops the
                ' timer. A Nothing result throws in GetLength and ends in the general catch.
                If (digitaleingangsdaten.GetLength(0) <> 16) OrElse (digitaleingangsdaten.GetLowerBound(0) <> 0) OrElse (digitaleingangsdaten.GetUpperBound(0) <> 15) Then
                    Throw New FTToolboxException("Fehler in <" & Nuetzlich.MethodenName & ">: " & _
                                                 "Der Rückgabewert von FTInterfaces.LeseAlleDigitalEingaenge hat eine ungültige Anzahl Elemente oder eine ungültige Indizierung! " & _
                                                 "Erforderlich sind 16 Elemente und eine Indizierung von 0 bis 15. ")
                End If
            Else
                ' In single-interface mode exactly 8 entries with indices 0 to 7 are required,
                ' which the mapping just below relies on.
                If (digitaleingangsdaten.GetLength(0) <> 8) OrElse (digitaleingangsdaten.GetLowerBound(0) <> 0) OrElse (digitaleingangsdaten.GetUpperBound(0) <> 7) Then
                    Throw New FTToolboxException("Fehler in <" & Nuetzlich.MethodenName & ">: " & _
                                                 "Der Rückgabewert von FTInterfaces.LeseAlleDigitalEingaenge hat eine ungültige Anzahl Elemente oder eine ungültige Indizierung! " & _
                                                 "Erforderlich sind 8 Elemente und eine Indizierung von 0 bis 7. ")
                End If
            End If

            'Die ersten Digitaleingänge ..
            chbDigitalEingang1.Checked = digitaleingangsdaten(0)
            chbDigitalEingang2.Checked = digitaleingangsdaten(1)
            chbDigitalEingang3.Checked = digitaleingangsdaten(2)
            chbDigitalEingang4.Checked = digitaleingangsdaten(3)
            chbDigitalEingang5.Checked = digitaleingangsdaten(4)
            chbDigitalEingang6.Checked = digitaleingangsdaten(5)
            chbDigitalEingang7.Checked = digitaleingangsdaten(6)
            chbDigitalEingang8.Checked = digitaleingangsdaten(7)

            ' Only in master/slave mode does the array have indices 8 to 15, so these checkboxes
            ' are left untouched otherwise.
            If FTInterfaces.MasterSlaveBetrieb = True Then
                'Die folgenden Digitaleingänge ..
                chbDigitalEingang9.Checked = digitaleingangsdaten(8)
                chbDigitalEingang10.Checked = digitaleingangsdaten(9)
                chbDigitalEingang11.Checked = digitaleingangsdaten(10)
                chbDigitalEingang12.Checked = digitaleingangsdaten(11)
                chbDigitalEingang13.Checked = digitaleingangsdaten(12)
                chbDigitalEingang14.Checked = digitaleingangsdaten(13)
                chbDigitalEingang15.Checked = digitaleingangsdaten(14)
                chbDigitalEingang16.Checked = digitaleingangsdaten(15)
            End If

            'Die Analogeingänge..
            analogeingangsdaten = FTInterfaces.LeseAnalogEingang(1, 1)
            txtAnalogEingang1.Text = analogeingangsdaten.ToString()

            analogeingangsdaten = FTInterfaces.LeseAnalogEingang(2, 1)
            txtAnalogEingang2.Text = analogeingangsdaten.ToString()
        Catch tbex As FTToolboxException
            ' Stopping the timer before rethrowing keeps a failing interface from raising the same
            ' error on every tick. In this form only the Shown handler starts the timer.
            m_timerRefreshInterfaces.Stop()
            Throw

        Catch ex As Exception
            ' Same stop-then-wrap handling for unexpected exceptions, such as a Nothing input
            ' array.
            m_timerRefreshInterfaces.Stop()
            Throw New FTToolboxException("Allgemeiner Fehler in <" & Nuetzlich.MethodenName & ">: " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all 24 motor radio buttons. Any change rebuilds the state of every motor
    ''' and sends the whole set, not just the motor that changed. Moving from one button to another
    ''' in a group can raise the event for both buttons, so the array may be sent more than once per
    ''' click.
    ''' </summary>
    Private Sub rbtnMotorXYYY_CheckedChanged(ByVal pv_sender As Object, ByVal pv_args As EventArgs) Handles rbtnMotor1Aus.CheckedChanged, _
                                                                                                                rbtnMotor1Rechtslauf.CheckedChanged, _
                                                                                                                rbtnMotor1Linkslauf.CheckedChanged, _
                                                                                                                rbtnMotor2Aus.CheckedChanged, _
                                                                                                                rbtnMotor2Rechtslauf.CheckedChanged, _
                                                                                                                rbtnMotor2Linkslauf.CheckedChanged, _
                                                                                                                rbtnMotor3Aus.CheckedChanged, _
                                                                                                                rbtnMotor3Rechtslauf.CheckedChanged, _
                                                                                                                rbtnMotor3Linkslauf.CheckedChanged, _
                                                                                                                rbtnMotor4Aus.CheckedChanged, _
                                                                                                                rbtnMotor4Rechtslauf.CheckedChanged, _
                                                                                                                rbtnMotor4Linkslauf.CheckedChanged, _
                                                                                                                rbtnMotor5Aus.CheckedChanged, _
                                                                                                                rbtnMotor5Rechtslauf.CheckedChanged, _
                                                                                                                rbtnMotor5Linkslauf.CheckedChanged, _
                                                                                                                rbtnMotor6Aus.CheckedChanged, _
                                                                                                                rbtnMotor6Rechtslauf.CheckedChanged, _
                                                                                                                rbtnMotor6Linkslauf.CheckedChanged, _
                                                                                                                rbtnMotor7Aus.CheckedChanged, _
                                                                                                                rbtnMotor7Rechtslauf.CheckedChanged, _
                                                                                                                rbtnMotor7Linkslauf.CheckedChanged, _
                                                                                                                rbtnMotor8Aus.CheckedChanged, _
                                                                                                                rbtnMotor8Rechtslauf.CheckedChanged, _
                                                                                                                rbtnMotor8Linkslauf.CheckedChanged

        Try
            ' Bei allen Radiobuttons
            Dim motorausgangzustaende() As FTInterfaces.MotorAusgangZustand
            ' ReDim with upper bound 7 gives 8 slots (indices 0 to 7), one per motor across both
            ' interfaces. Upper bound 3 gives 4 slots for a single interface.
            If FTInterfaces.MasterSlaveBetrieb Then
                ReDim motorausgangzustaende(7)
            Else
                'Bei einem Einzelinterfacebetrieb, nur die ersten vier
                ReDim motorausgangzustaende(3)
            End If

            'Bei den ersten vier Radiobuttons
            If rbtnMotor1Linkslauf.Checked Then
                motorausgangzustaende(0) = FTInterfaces.MotorAusgangZustand.Linkslauf
            ElseIf rbtnMotor1Rechtslauf.Checked Then
                motorausgangzustaende(0) = FTInterfaces.MotorAusgangZustand.Rechtslauf
            Else
                motorausgangzustaende(0) = FTInterfaces.MotorAusgangZustand.Aus
            End If

            If rbtnMotor2Linkslauf.Checked Then
                motorausgangzustaende(1) = FTInterfaces.MotorAusgangZustand.Linkslauf
            ElseIf rbtnMotor2Rechtslauf.Checked Then
                motorausgangzustaende(1) = FTInterfaces.MotorAusgangZustand.Rechtslauf
            Else
                motorausgangzustaende(1) = FTInterfaces.MotorAusgangZustand.Aus
            End If

            If rbtnMotor3Linkslauf.Checked Then
                motorausgangzustaende(2) = FTInterfaces.MotorAusgangZustand.Linkslauf
            ElseIf rbtnMotor3Rechtslauf.Checked Then
                motorausgangzustaende(2) = FTInterfaces.MotorAusgangZustand.Rechtslauf
            Else
                motorausgangzustaende(2) = FTInterfaces.MotorAusgangZustand.Aus
            End If

            If rbtnMotor4Linkslauf.Checked Then
                motorausgangzustaende(3) = FTInterfaces.MotorAusgangZustand.Linkslauf
            ElseIf rbtnMotor4Rechtslauf.Checked Then
                motorausgangzustaende(3) = FTInterfaces.MotorAusgangZustand.Rechtslauf
            Else
                motorausgangzustaende(3) = FTInterfaces.MotorAusgangZustand.Aus
            End If

            'Bei den letzten vier Radiobuttons
            If FTInterfaces.MasterSlaveBetrieb Then

                If rbtnMotor5Linkslauf.Checked Then
                    motorausgangzustaende(4) = FTInterfaces.MotorAusgangZustand.Linkslauf
                ElseIf rbtnMotor5Rechtslauf.Checked Then
                    motorausgangzustaende(4) = FTInterfaces.MotorAusgangZustand.Rechtslauf
                Else
                    motorausgangzustaende(4) = FTInterfaces.MotorAusgangZustand.Aus
                End If

                If rbtnMotor6Linkslauf.Checked Then
                    motorausgangzustaende(5) = FTInterfaces.MotorAusgangZustand.Linkslauf
                ElseIf rbtnMotor6Rechtslauf.Checked Then
                    motorausgangzustaende(5) = FTInterfaces.MotorAusgangZustand.Rechtslauf
                Else
                    motorausgangzustaende(5) = FTInterfaces.MotorAusgangZustand.Aus
                End If

                If rbtnMotor7Linkslauf.Checked Then
                    motorausgangzustaende(6) = FTInterfaces.MotorAusgangZustand.Linkslauf
                ElseIf rbtnMotor7Rechtslauf.Checked Then
                    motorausgangzustaende(6) = FTInterfaces.MotorAusgangZustand.Rechtslauf
                Else
                    motorausgangzustaende(6) = FTInterfaces.MotorAusgangZustand.Aus
                End If

                If rbtnMotor8Linkslauf.Checked Then
                    motorausgangzustaende(7) = FTInterfaces.MotorAusgangZustand.Linkslauf
                ElseIf rbtnMotor8Rechtslauf.Checked Then
                    motorausgangzustaende(7) = FTInterfaces.MotorAusgangZustand.Rechtslauf
                Else
                    motorausgangzustaende(7) = FTInterfaces.MotorAusgangZustand.Aus
                End If
            End If

            ' The array length, 8 or 4, follows the operating mode, and entry n holds motor n+1.
            FTInterfaces.SchalteAlleMotoren(motorausgangzustaende)

        Catch tbex As FTToolboxException
            Throw

        Catch ex As Exception
            Throw New FTToolboxException("Allgemeiner Fehler in <" & Nuetzlich.MethodenName & ">: " & vbCrLf & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Checking each Aus button fires the shared CheckedChanged handler whenever a button actually
    ''' changes state, and that handler sends the motor array. Motors 5 to 8 are reset here even in
    ''' single-interface mode, but the handler then reads only the first four.
    ''' </summary>
    Private Sub btnAlleMotorenAbschalten_Click(ByVal pv_sender As Object, ByVal pv_args As System.EventArgs) Handles btnAlleMotorenAbschalten.Click
        Try
            ' Each assignment can trigger a full send of motor states, so this sequence may call
            ' SchalteAlleMotoren up to eight times, with motors still running until their own
            ' button is reached.
            rbtnMotor1Aus.Checked = True
            rbtnMotor2Aus.Checked = True
            rbtnMotor3Aus.Checked = True
            rbtnMotor4Aus.Checked = True
            rbtnMotor5Aus.Checked = True
            rbtnMotor6Aus.Checked = True
            rbtnMotor7Aus.Checked = True
            rbtnMotor8Aus.Checked = True
        Catch tbex As FTToolboxException
            Throw

        Catch ex As Exception
            Throw New FTToolboxException("Allgemeiner Fehler in <" & Nuetzlich.MethodenName & ">: " & vbCrLf & ex.Message, ex)

        End Try
    End Sub

#End Region

End Class
