''' <summary>
''' Runs the diagnosis dialog against the simulated interface with a slave and inspects it from a
''' Windows Forms timer, which ticks inside the dialog's message loop while DiagnoseAnzeigen blocks
''' the test thread. The tick handler reads the shown values, selects a motor button, records the
''' simulated motor states and closes the dialog. The assertions afterwards can then check what the
''' dialog displayed and what it switched.
''' </summary>
Public Class DiagnoseTests

    Private Shared Function Steuerelement(Of T As Control)(pv_dialog As Form, pv_name As String) As T
        Return CType(pv_dialog.Controls.Find(pv_name, True).Single(), T)
    End Function

    ''' <summary>
    ''' Öffnet den Dialog wie ein Aufrufer; ein Timer des Tests liest ihn aus, sobald sein eigener
    ''' Timer die Eingänge angezeigt hat, klickt Linkslauf von M6 und schließt ihn.
    ''' </summary>
    <Fact>
    Public Sub DiagnoseZeigtEingaengeUndSchaltetMotoren()
        Simulation.Initialisiere(1, True, "E2=1", "E16=1", "EX=812", "EY=345")
        Dim anzeige As String = Nothing
        Dim motorenNachKlick As String = Nothing
        Dim fehler As Exception = Nothing
        Dim ticks As Integer = 0
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault()
                If dialog Is Nothing Then Exit Sub
                Try
                    ticks += 1
                    ' The dialog fills its fields from its own timer, so this tick returns early
                    ' until the second analog field shows text; after 50 ticks of 100 ms it stops
                    ' waiting, so the test cannot hang.
                    If Steuerelement(Of TextBox)(dialog, "txtAnalogEingang2").Text = "" AndAlso ticks < 50 Then Exit Sub
                    anzeige = String.Join(";", From name In {"txtLPTAnschlussNr", "txtLPTBasisPortAdresseHex", "lblFTToolboxVersion", "txtAnalogEingang1", "txtAnalogEingang2"}
                                               Select Steuerelement(Of Control)(dialog, name).Text) & ";" &
                              String.Join("", From nr In Enumerable.Range(1, 16)
                                              Select If(Steuerelement(Of CheckBox)(dialog, "chbDigitalEingang" & nr).Checked, "1", "0"))
                    Steuerelement(Of RadioButton)(dialog, "rbtnMotor6Linkslauf").Checked = True
                    motorenNachKlick = Simulation.Motoren()
                Catch ex As Exception
                    fehler = ex
                End Try
                ' Closing outside the Try ends the blocking call even when reading failed; the
                ' caught exception is asserted afterwards.
                dialog.Close()
            End Sub

        timer.Start()
        FTInterfaces.DiagnoseAnzeigen(Nothing, True, "Diagnose", False, False)
        timer.Stop()

        Assert.Null(fehler)
        Dim version As Version = GetType(FTInterfaces).Assembly.GetName().Version
        Assert.Equal("1;378;FTToolbox Version: " & version.Major & "." & version.Minor & ";812;345;0100000000000001", anzeige)
        Assert.Equal("Aus,Aus,Aus,Aus,Aus,Linkslauf,Aus,Aus", motorenNachKlick)
        Assert.Equal("Aus,Aus,Aus,Aus,Aus,Aus,Aus,Aus", Simulation.Motoren())
    End Sub

End Class
