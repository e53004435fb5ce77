' Drives one interface board on a parallel port, or a master board with a chained slave, by
' writing whole bytes to the LPT data port through NTPort and reading back one status bit.
' Initialization takes the port number and mode from environment variables or arguments, resolves
' the port's base address and switches all outputs off. Every other public call requires the
' initialized flag. Motor states live in a module array and are shifted out together on each
' change, while digital inputs are shifted in and analog inputs are measured by counting polls.
' Each hardware transfer holds a named mutex taken without waiting, and any failure clears the
' flag, so the caller must initialize again.
Imports System.Environment
Imports System.Windows.Forms


Public Module FTInterfaces

#Region "Deklarationen"

    ' ********************************************************************************
    ' * Ausgabe-Bitmuster fischertechnik Interfaces                                   *
    ' *                                                                              *
    ' ********************************************************************************
    Private Const BitAusgabeLoadOut    As Byte = 1   '00000001
    ''' <summary>
    ''' Each constant is one bit of the byte written to the data port; the send helper writes a
    ''' whole byte, so every call must combine the bits of all lines meant to be high at that
    ''' moment.
    ''' </summary>
    Private Const BitAusgabeLoadIn     As Byte = 2   '00000010
    Private Const BitAusgabeDataOut    As Byte = 4   '00000100
    Private Const BitAusgabeClock      As Byte = 8   '00001000
    Private Const BitAusgabeTriggerX   As Byte = 16  '00010000
    ''' <summary>
    ''' TriggerX and TriggerY together make the rest pattern 48 (16 Or 32): in the rest state both
    ''' trigger lines are high and LoadOut, LoadIn, DataOut and Clock are low.
    ''' </summary>
    Private Const BitAusgabeTriggerY   As Byte = 32  '00100000
    ' Modulator für das Setzen des Ruhezustandes in Ausgabewert-Maske !
    Private Const BitMusterAusgabeRuhezustand  As Byte = 48  '00110000


    ' ********************************************************************************
    ' * Eingabe-Bitmuster fischertechnik Interfaces                                  *
    ' *                                                                              *
    ' ********************************************************************************
    Private Const BitEingabeDataCountIn   As Byte = 128 '10000000


    ''' <summary>
    ''' Read by the parameterless InitialisiereInterfaces; the port number must parse as UShort and
    ''' the mode must be exactly "0" or "1".
    ''' </summary>
    Public Const UmgebungsVariableFTLPTAnschlussNr    As String = "FT_LPT_ANSCHLUSS_NR"
    Public Const UmgebungsVariableFTMasterSlaveBetrieb As String = "FT_MASTER_SLAVE_BETRIEB"


    ''' <summary>
    ''' The numeric values are never sent; schreibeMotorAusgaenge turns each state into a two-bit
    ''' pattern instead.
    ''' </summary>
    Public Enum MotorAusgangZustand
        Aus =  0
        Linkslauf  = 1
        Rechtslauf = 2
    End Enum

    ''' <summary>
    ''' Range of LeseAnalogEingang results: the count loop stops at the maximum, so a line that
    ''' never rises gives 0 and a line stuck high gives 20000.
    ''' </summary>
    Public Const MinWertAnalogEingang As Integer =     0
    Public Const MaxWertAnalogEingang As Integer = 20000

    ''' <summary>
    ''' Named mutex that any process opening the same name shares; it is created unowned and held
    ''' only for the length of one port transfer.
    ''' </summary>
    Private m_mutexFTInterfaces As New System.Threading.Mutex(False, "FTInterfaces")

    ''' <summary>
    ''' Guards the one-time license registration; it stays True for the life of the process, even
    ''' after errors.
    ''' </summary>
    Private m_ntPortLibraryIstInitialisiert As Boolean = False

    ''' <summary>
    ''' Gate for every operation: set only at the end of a successful initialization and cleared by
    ''' any failure, including invalid arguments.
    ''' </summary>
    Private m_interfacesSindInitialisiert As Boolean = False

    Private m_lptAnschlussNr As UShort = 0
    ''' <summary>
    ''' Data bytes go to this address and the status byte is read from the next one.
    ''' </summary>
    Private m_basisPortAdresseFuerFTLPT As UShort = 0
    Private m_masterSlaveBetrieb As Boolean = False

    ''' <summary>
    ''' Last requested state of each motor output, with index 0 for motor 1; it holds 4 entries, or
    ''' 8 in master/slave mode, and is Nothing until initialization.
    ''' </summary>
    Private m_motorAusgang As MotorAusgangZustand() = Nothing

#End Region


#Region "Initialisieren"

    ''' <summary>
    ''' Delegates to the overload once both variables are read; a missing or malformed variable
    ''' produces an FTToolboxException that names it.
    ''' </summary>
    Public Sub InitialisiereInterfaces()
        Try
            ' Cleared first so that a failed re-initialization leaves every other call rejected
            ' instead of running with the previous settings.
            m_interfacesSindInitialisiert = False

            Dim lptAnschlussNr As UShort
            Dim masterSlaveBetrieb As Boolean

            If Not LeseUmgebungsVariableFTLPTAnschlussNr(lptAnschlussNr) Then
                Throw New FTToolboxException("Die Nummer der parallelen Schnittstelle, an dem das fischertechnik Interface bzw. die fischertechnik Interfaces angeschlossen sind, konnte nicht ermittelt werden, da die Umgebungsvariable <" & UmgebungsVariableFTLPTAnschlussNr & "> nicht existiert oder einen ungültigen Wert enthält!")
            End If
            If Not LeseUmgebungsVariableFTMasterSlaveBetrieb(masterSlaveBetrieb) Then
                Throw New FTToolboxException("Es konnte nicht ermittelt werden, ob ein einzelnes fischertechnik Interface oder ein Master-Interface mit einem Slave-Interface angeschlossen ist, da die Umgebungsvariable <" & UmgebungsVariableFTMasterSlaveBetrieb & "> nicht existiert oder einen ungültigen Wert enthält!")
            End If

            InitialisiereInterfaces(lptAnschlussNr, masterSlaveBetrieb)

        Catch tbEx As FTToolboxException
            ' Toolbox exceptions pass through unchanged, while any other exception is wrapped with
            ' the method name and clears the flag; every method of the module repeats this
            ' pattern.
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Sub

    ''' <summary>
    ''' Can be called again to change port or mode, since it resizes the motor array and rewrites
    ''' all outputs.
    ''' </summary>
    Public Sub InitialisiereInterfaces(pv_lptAnschlussNr As UShort, pv_masterSlaveBetrieb As Boolean)
        Try
            m_interfacesSindInitialisiert = False

            ' License registration happens only once per process and must come before the first
            ' port call.
            ntPortLibraryInitialisieren()

            m_lptAnschlussNr = pv_lptAnschlussNr
            m_masterSlaveBetrieb = pv_masterSlaveBetrieb
            m_basisPortAdresseFuerFTLPT = NTPort.GetLPTPortAddress(m_lptAnschlussNr)

            Dim fehlerMeldung As String = ""
            ' GetLastState reports the result of the preceding NTPort call; both an error and a
            ' base address of 0 are treated as a missing port.
            Dim ergebnis As Integer = NTPort.GetLastState(fehlerMeldung)

            If ergebnis <> NTPort.ERROR_NONE Or _
               m_basisPortAdresseFuerFTLPT <= 0 Then
                Throw New FTToolboxException("Es konnte keine parallele Schnittstelle LPT" & m_lptAnschlussNr.ToString.Trim & " gefunden werden!")
            End If

            ' Four motor outputs per board: 4 for a single board, 8 when a slave is chained to the
            ' master.
            If m_masterSlaveBetrieb Then
                ReDim m_motorAusgang(0 To 7)
            Else
                ReDim m_motorAusgang(0 To 3)
            End If

            ' Every entry starts as Aus so that the array matches the all-off pattern written
            ' below.
            For i As Integer = 0 To IIf(m_masterSlaveBetrieb, 7, 3)
                m_motorAusgang(i) = MotorAusgangZustand.Aus
            Next

            ' nur wenn die Initialisierung gross erfolgreich war,
            ' das Flag für erfolgte Initialisierung auf TRUE setzen
            m_interfacesSindInitialisiert = True

            ' Damit die Motoren bzw. Lampen am unerwünschten Blinken gehindert
            ' werden, wird der Ruhezustand aller Ausgangs-Leitungen gesendet.
            Try
                ' The flag is already True here because this method and the port helpers reject
                ' calls while it is False; if switching off fails, it is reset before rethrowing.
                AbschaltenAlleMotoren()
            Catch ex As System.Exception
                m_interfacesSindInitialisiert = False
                Throw
            End Try

        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Sub

#End Region


#Region "Umgebungs-Variablen lesen"

    ''' <summary>
    ''' Returns False and sets the value to 0 when the variable is absent or not an unsigned 16-bit
    ''' number; for example "1" gives 1, while "-1", "70000" or "LPT1" fail.
    ''' </summary>
    Public Function LeseUmgebungsVariableFTLPTAnschlussNr(ByRef pr_umgebungsVariablenWert As UShort) As Boolean
        Try
            pr_umgebungsVariablenWert = 0

            Dim wertAlsString As String = GetEnvironmentVariable(UmgebungsVariableFTLPTAnschlussNr)
            If wertAlsString Is Nothing Then
                Return False
            End If

            If Not UShort.TryParse(wertAlsString, pr_umgebungsVariablenWert) Then
                Return False
            End If

            Return True
        Catch ex As System.Exception
            pr_umgebungsVariablenWert = 0
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Accepts only the exact strings "0" and "1"; anything else, such as "true" or " 1", returns
    ''' False with the value False.
    ''' </summary>
    Public Function LeseUmgebungsVariableFTMasterSlaveBetrieb(ByRef pr_umgebungsVariablenWert As Boolean) As Boolean
        Try
            pr_umgebungsVariablenWert = False

            Dim wertAlsString As String = GetEnvironmentVariable(UmgebungsVariableFTMasterSlaveBetrieb)
            If wertAlsString Is Nothing Then
                Return False
            End If

            If wertAlsString = "0" Then
                pr_umgebungsVariablenWert = False
            ElseIf wertAlsString = "1" Then
                pr_umgebungsVariablenWert = True
            Else
                Return False
            End If

            Return True
        Catch ex As System.Exception
            pr_umgebungsVariablenWert = False
            Return False
        End Try
    End Function

#End Region


#Region "Parallele Schnittstelle LPT"

    ''' <summary>
    ''' Like the other getters here, it throws until initialization has succeeded.
    ''' </summary>
    Public Function LPTAnschlussNr() As UShort
        Try
            If Not m_interfacesSindInitialisiert Then
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: fischertechnik Interfaces wurden nicht initialisiert!")
            End If

            Return m_lptAnschlussNr

        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Function

    ''' <summary>
    ''' The mode chosen at initialization decides between 4 and 8 motors and between 8 and 16
    ''' digital inputs.
    ''' </summary>
    Public Function MasterSlaveBetrieb() As Boolean
        Try
            If Not m_interfacesSindInitialisiert Then
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: fischertechnik Interfaces wurden nicht initialisiert!")
            End If

            Return m_masterSlaveBetrieb

        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Function

    ''' <summary>
    ''' Returns the address that NTPort.GetLPTPortAddress resolved during initialization.
    ''' </summary>
    Public Function LPTAnschlussBasisPortAdresse() As UShort
        Try
            If Not m_interfacesSindInitialisiert Then
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: fischertechnik Interfaces wurden nicht initialisiert!")
            End If

            Return m_basisPortAdresseFuerFTLPT

        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Function

#End Region


#Region "Fenster anzeigen"


    ''' <summary>
    ''' Forwards to DiagnoseAnzeigen with minimizing disabled.
    ''' </summary>
    <Obsolete("Diese Methode dient nur zur Wahrung der Abwärts-Kompatibilität und soll nicht mehr verwendet werden! Bitte verwenden Sie die neue Methode 'DiagnoseAnzeigen'.")>
    Public Sub FormFTInterfaceDiagnoseAnzeigen( _
                                _
                pv_ownerForm As IWin32Window, _
                pv_iconAnzeigen As Boolean, _
                pv_fensterTitel As String, _
                pv_inTaskleisteAnzeigen As Boolean _
                            )
        DiagnoseAnzeigen(pv_ownerForm, pv_iconAnzeigen, pv_fensterTitel, False, pv_inTaskleisteAnzeigen)
    End Sub


    ''' <summary>
    ''' Shows the diagnosis form modally; without an owner it is centered on the screen, otherwise
    ''' on the owner.
    ''' </summary>
    Public Sub DiagnoseAnzeigen( _
                                _
                pv_ownerForm As IWin32Window, _
                pv_iconAnzeigen As Boolean, _
                pv_fensterTitel As String, _
                pv_minimierenErlaubt As Boolean, _
                pv_inTaskleisteAnzeigen As Boolean _
                            )
        Try
            If Not m_interfacesSindInitialisiert Then
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: fischertechnik Interfaces wurden nicht initialisiert!")
            End If

            Dim myFormFTInterfacesDiagnose As New FormFTInterfacesDiagnose
            With myFormFTInterfacesDiagnose
                .ShowIcon    = pv_iconAnzeigen
                .Text = pv_fensterTitel
                .MinimizeBox = pv_minimierenErlaubt
                .ShowInTaskbar = pv_inTaskleisteAnzeigen


                If pv_ownerForm Is Nothing Then
                    .StartPosition =  FormStartPosition.CenterScreen
                Else
                    .StartPosition = FormStartPosition.CenterParent
                End If

                .ShowDialog(pv_ownerForm)
                ' ShowDialog blocks until the form closes, and a form shown modally is not
                ' disposed on close, so it is disposed here.
                .Dispose()
            End With


        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Sub

#End Region

#Region "Interface ansteuern"


#Region "Ausgang"


    ''' <summary>
    ''' Stores one motor state and then rewrites all outputs, because the output shift register is
    ''' always refilled completely; motor numbers are 1-based, so motor 3 sets index 2.
    ''' </summary>
    Public Sub SchalteMotor(pv_motorNr As Integer, pv_motorZustand As MotorAusgangZustand)
        Try
            If Not m_interfacesSindInitialisiert Then
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: fischertechnik Interfaces wurden nicht initialisiert!")
            End If

            ' Valid numbers are 1 to 4, or 1 to 8 in master/slave mode; an invalid number also
            ' clears the initialized flag.
            If pv_motorNr < 1 Or _
               ( m_masterSlaveBetrieb And pv_motorNr > 8 ) Or _
               ( (Not m_masterSlaveBetrieb) And pv_motorNr > 4 ) Then
                m_interfacesSindInitialisiert = False
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: Der Parameter pv_motorNr hat einen ungültigen Wert!" & vbCrLf & _
                                "Ungültiger Wert: <" & pv_motorNr.ToString() & ">")
            End If

            m_motorAusgang(pv_motorNr - 1) = pv_motorZustand

            schreibeMotorAusgaenge()
        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Sub


    ''' <summary>
    ''' Replaces all motor states and sends them in one transfer; the array must be zero-based with
    ''' exactly 4 entries, or 8 in master/slave mode. A Nothing array fails in GetLength and
    ''' surfaces as a wrapped general error.
    ''' </summary>
    Public Sub SchalteAlleMotoren(pv_motorZustand As MotorAusgangZustand())
        Try
            If Not m_interfacesSindInitialisiert Then
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: fischertechnik Interfaces wurden nicht initialisiert!")
            End If

            ' Array-Typ und Index parameter überprüfen
            If m_masterSlaveBetrieb Then
                If pv_motorZustand.GetLength(0) <> 8 OrElse pv_motorZustand.GetLowerBound(0) <> 0 OrElse pv_motorZustand.GetUpperBound(0) <> 7 Then
                    ' Genau ein Dimensional, 8-Elementen, und eine Indizierung von 0 bis 7 !
                    m_interfacesSindInitialisiert = False
                    Throw New FTToolboxException("Fehler in <" & _
                                    Nuetzlich.MethodenName() & ">: Der Parameter pv_motorZustand (Array-Typ) hat eine ungültige Anzahl Elemente oder eine ungültige Indizierung! Erforderlich sind 8 Elemente und eine Indizierung von 0 bis 7. ")
                End If
            Else
                If pv_motorZustand.GetLength(0) <> 4 OrElse pv_motorZustand.GetLowerBound(0) <> 0 OrElse pv_motorZustand.GetUpperBound(0) <> 3 Then
                    ' Genau ein Dimensional, 4-Elementen, und eine Indizierung von 0 bis 3 !
                    m_interfacesSindInitialisiert = False
                    Throw New FTToolboxException("Fehler in <" & _
                                    Nuetzlich.MethodenName() & ">: Der Parameter pv_motorZustand (Array-Typ) hat eine ungültige Anzahl Elemente oder eine ungültige Indizierung! Erforderlich sind 4 Elemente und eine Indizierung von 0 bis 3. ")
                End If
            End If


            For i As Integer = 0 To iif(m_masterSlaveBetrieb, 7, 3)
                m_motorAusgang(i) = pv_motorZustand(i)
            Next
            schreibeMotorAusgaenge()
        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Sub

    ''' <summary>
    ''' Initialization relies on this method to put every output into a defined off state.
    ''' </summary>
    Public Sub AbschaltenAlleMotoren()
        Try
            If Not m_interfacesSindInitialisiert Then
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: fischertechnik Interfaces wurden nicht initialisiert!")
            End If

            ' Alle Ausgänge disable setzen
            For i As Integer = 0 To iif(m_masterSlaveBetrieb, 7, 3)
                m_motorAusgang(i) = MotorAusgangZustand.Aus
            Next
            schreibeMotorAusgaenge()

        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Sub


#End Region


#Region "Eingang"


    ''' <summary>
    ''' Reads all inputs and returns one of them; numbers are 1-based and valid from 1 to 8, or 1 to
    ''' 16 in master/slave mode, so input 10 returns index 9 from the slave's bits.
    ''' </summary>
    Public Function LeseDigitalEingang(pv_digitalEingangNr As Integer) As Boolean
        Try
            If Not m_interfacesSindInitialisiert Then
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: fischertechnik Interfaces wurden nicht initialisiert!")
            End If

            If pv_digitalEingangNr < 1 Or _
               ( m_masterSlaveBetrieb And pv_digitalEingangNr > 16 ) Or _
               ( (Not m_masterSlaveBetrieb) And pv_digitalEingangNr > 8 ) Then
                m_interfacesSindInitialisiert = False
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: Der Parameter pv_digitalEingangNr hat einen ungültigen Wert!" & vbCrLf & _
                                "Ungültiger Wert: <" & pv_digitalEingangNr.ToString() & ">")
            End If

            Dim eingangZustaende() As Boolean = LeseAlleDigitalEingaenge()
            Return eingangZustaende(pv_digitalEingangNr - 1)

        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Function


    ''' <summary>
    ''' Returns 8 input states, or 16 in master/slave mode, with index 0 for input 1; LoadIn loads
    ''' the input shift register, which then delivers one bit on the status line per Clock pulse.
    ''' </summary>
    Public Function LeseAlleDigitalEingaenge() As Boolean()
        Try
            If Not m_interfacesSindInitialisiert Then
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: fischertechnik Interfaces wurden nicht initialisiert!")
            End If

            Dim eingangZustaende() As Boolean
            If m_masterSlaveBetrieb Then
                ReDim eingangZustaende(0 To 15)
            Else
                ReDim eingangZustaende(0 To 7)
            End If

            ' The lock is taken without waiting: if another process is mid-transfer, the read
            ' fails at once instead of mixing its bytes with the other process's bytes on the
            ' port.
            If Not belegeMutexFTInterfaces() Then
                m_interfacesSindInitialisiert = False
                Throw New FTToolboxException("Ein anderes Programm verwendet bereits das angeschlossene fischertechnik Interface bzw. die angeschlossenen fischertechnik Interfaces!")
            End If

            Try

                ' LoadOout und LoadIn auf Low setzen
                sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand )
                sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand )

                ' Daten aus dem Data In Shift Register des FT Interfaces auslesen
                sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeLoadIn )
                ' Raising Clock while LoadIn is high captures the inputs; the first bit sampled is
                ' stored as input 8 (index 7).
                sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeLoadIn Or BitAusgabeClock )

                If empfangeDataCountInVonFTInterfaces() Then
                    eingangZustaende(7) = True
                Else
                    eingangZustaende(7) = False
                End If
                sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand )


                ' The remaining seven master bits arrive in descending order, each sampled while
                ' Clock is high; the second bit read becomes index 6 and the eighth becomes index
                ' 0.
                For i As Integer = 6 To 0 Step -1

                    sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeClock )

                    If empfangeDataCountInVonFTInterfaces() Then
                        eingangZustaende(i) = True
                    Else
                        eingangZustaende(i) = False
                    End If
                    sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand )
                Next i

                ' The slave's eight bits follow in the same chain, again highest index first: the
                ' ninth bit read goes to index 15 and the sixteenth to index 8.
                If m_masterSlaveBetrieb Then
                    For i As Integer = 15 To 8 Step -1

                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeClock )

                        If empfangeDataCountInVonFTInterfaces() Then
                            eingangZustaende(i) = True
                        Else
                            eingangZustaende(i) = False
                        End If
                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand )
                    Next i
                End If

            Finally
                ' Released in Finally so that a port error cannot leave the mutex held by this
                ' process.
                m_mutexFTInterfaces.ReleaseMutex()
            End Try

            Return eingangZustaende

        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Function


    ''' <summary>
    ''' Measures one of two analog inputs as a pulse length counted in status-port polls; it takes 1
    ''' to 10 measurements and returns the smallest count, so counts of 812, 805 and 820 give 805.
    ''' </summary>
    Public Function LeseAnalogEingang( _
                pv_analogEingangNr As Integer, _
                pv_anzahlMessungen As Integer _
                    ) As Integer
        Try
            If Not m_interfacesSindInitialisiert Then
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: fischertechnik Interfaces wurden nicht initialisiert!")
            End If

            ' The input number must be 1 or 2; like the measurement count check below, a violation
            ' clears the initialized flag.
            If pv_analogEingangNr < 1 Or _
               pv_analogEingangNr > 2 Then
                m_interfacesSindInitialisiert = False
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: Der Parameter pv_analogEingangNr hat einen ungültigen Wert!" & vbCrLf & _
                                "Ungültiger Wert: <" & pv_analogEingangNr.ToString() & ">")
            End If

            If pv_anzahlMessungen < 1 Or _
               pv_anzahlMessungen > 10 Then
                m_interfacesSindInitialisiert = False
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: Der Parameter pv_anzahlMessungen hat einen ungültigen Wert!" & vbCrLf & _
                                "Ungültiger Wert: <" & pv_anzahlMessungen.ToString() & ">")
            End If

            If Not belegeMutexFTInterfaces() Then
                m_interfacesSindInitialisiert = False
                Throw New FTToolboxException("Ein anderes Programm verwendet bereits das angeschlossene fischertechnik Interface bzw. die angeschlossenen fischertechnik Interfaces!")
            End If

            Dim akkumulierterAnalogEingangsWertMin As Integer
            Dim zaehler As Integer
            Dim wartezaehler As Integer

            Try

                sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand )
                ' Starting at the maximum lets Math.Min keep the first measured count.
                akkumulierterAnalogEingangsWertMin = MaxWertAnalogEingang

                For messung As Integer = 1 To pv_anzahlMessungen

                    ' Trigger Positions-Zähler zurücksetzen!
                    If pv_analogEingangNr = 2 Then
                        ' Input 2 sends byte 16 and input 1 sends byte 32; compared with the rest
                        ' pattern 48, each keeps one trigger bit set and clears the other, with
                        ' Clock low.
                        sendeByteAnFTInterfaces( BitAusgabeTriggerX )
                    Else
                        sendeByteAnFTInterfaces( BitAusgabeTriggerY )
                    End If

                    ' Trigger Positions-Zähler weiterstellen!
                    sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeClock )

                    ' positive Flanke des Positions-Zählers abwarten (höchstens 50 Abfragen)
                    wartezaehler = 0
                    ' Waits for the status bit to rise and gives up after 50 polls; if it never
                    ' rises, the count loop below finds it low and the count is 0.
                    Do While Not empfangeDataCountInVonFTInterfaces() And wartezaehler < 50
                        wartezaehler = wartezaehler + 1
                    Loop

                    ' Anzahl der 1-Bits zählen, so lange DataCountIn gesetzt ist
                    zaehler = 0
                    ' The measured value is the number of consecutive polls with the bit high, so
                    ' it depends on polling speed; the cap of 20000 ends the loop on a line stuck
                    ' high.
                    Do While empfangeDataCountInVonFTInterfaces() And zaehler < MaxWertAnalogEingang
                        zaehler = zaehler + 1
                    Loop

                    ' Both trigger lines return to the rest state before the next measurement.
                    sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand )

                    akkumulierterAnalogEingangsWertMin = Math.Min(akkumulierterAnalogEingangsWertMin, zaehler)

                Next messung

            Finally
                m_mutexFTInterfaces.ReleaseMutex()
            End Try

            Return akkumulierterAnalogEingangsWertMin

        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Function


#End Region


#End Region


#Region "Informationen"

    ''' <summary>
    ''' Forwarders for callers of the module's older functions; the numbers come from the
    ''' FTToolboxInfo module.
    ''' </summary>
    <Obsolete("Diese Methode dient nur zur Wahrung der Abwärts-Kompatibilität und soll nicht mehr verwendet werden! Bitte verwenden Sie die neue Methode 'VersionHauptNr' im Modul 'FTToolboxInfo'.")>
    Public Function VersionHauptNr() As Integer
        Return FTToolboxInfo.VersionHauptNr()
    End Function

    <Obsolete("Diese Methode dient nur zur Wahrung der Abwärts-Kompatibilität und soll nicht mehr verwendet werden! Bitte verwenden Sie die neue Methode 'VersionNebenNr' im Modul 'FTToolboxInfo'.")>
    Public Function VersionNebenNr() As Integer
        Return FTToolboxInfo.VersionNebenNr()
    End Function

#End Region


#Region "Hilfsfunktionen"


#Region "Portfunktionen"

    ''' <summary>
    ''' The flag prevents a second registration when the interfaces are initialized again.
    ''' </summary>
    Private Sub ntPortLibraryInitialisieren()
        Try
            If Not m_ntPortLibraryIstInitialisiert Then
                NTPort.LicenseInfo("Erika Beispiel", 0)
                m_ntPortLibraryIstInitialisiert = True
            End If

        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Sub


    ''' <summary>
    ''' WaitOne(0) ohne Warten. Endete ein anderer Prozess, während er den Mutex hielt, wirft
    ''' WaitOne eine AbandonedMutexException, übergibt den Mutex aber trotzdem: er gilt als belegt
    ''' und wird wie sonst im Finally freigegeben.
    ''' </summary>
    Private Function belegeMutexFTInterfaces() As Boolean
        Try
            ' A True result obliges the caller to call ReleaseMutex; every caller in this module
            ' does so in a Finally block.
            Return m_mutexFTInterfaces.WaitOne(0, False)
        Catch abEx As System.Threading.AbandonedMutexException
            Return True
        End Try
    End Function


    ''' <summary>
    ''' Shifts the stored motor states into the output shift register and latches them. Each motor
    ''' takes two bits, sent from the highest index down, so 4 motors give 8 bits, 8 motors give 16
    ''' bits, and motor 1's bits go in last.
    ''' </summary>
    Private Sub schreibeMotorAusgaenge()
        Try
            If Not m_interfacesSindInitialisiert Then
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: fischertechnik Interfaces wurden nicht initialisiert!")
            End If

            If Not belegeMutexFTInterfaces() Then
                m_interfacesSindInitialisiert = False
                Throw New FTToolboxException("Ein anderes Programm verwendet bereits das angeschlossene fischertechnik Interface bzw. die angeschlossenen fischertechnik Interfaces!")
            End If
            Try

                ' LoadOut und LoadIn auf Low setzen
                sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand )

                For i As Integer = IIf(m_masterSlaveBetrieb, 7, 3) To 0 Step -1
                    ' Each bit is placed on DataOut with Clock low and then clocked by raising
                    ' Clock; for example, Linkslauf sends 48, 56, 52, 60, which is bit 0 followed
                    ' by bit 1.
                    If m_motorAusgang(i) = MotorAusgangZustand.Linkslauf Then
                        ' --> Links: Bits 0, 1 in das Data Out Shift Register takten
                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand )
                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeClock )
                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeDataOut )
                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeDataOut Or BitAusgabeClock )
                    ElseIf m_motorAusgang(i) = MotorAusgangZustand.Rechtslauf Then
                        ' --> Rechts: Bits 1, 0 in das Data Out Shift Register takten
                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeDataOut )
                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeDataOut Or BitAusgabeClock )
                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand )
                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeClock )
                    Else
                        ' --> Aus: Bits 0, 0 in das Data Out Shift Register takten
                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand )
                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeClock )
                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand )
                        sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeClock )
                    End If
                Next i

                ' Clock und LoadOut betätigen
                sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand Or BitAusgabeClock Or BitAusgabeLoadOut )
                ' LoadOut is raised together with Clock (byte 57) to copy the shift register to
                ' the outputs, and the pause keeps it high before the rest pattern drops it.
                Nuetzlich.SleepMikroSek(50)

                ' LoadOut und LoadIn auf Low setzen
                sendeByteAnFTInterfaces( BitMusterAusgabeRuhezustand )

            Finally
                m_mutexFTInterfaces.ReleaseMutex()
            End Try

        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Sub


    ''' <summary>
    ''' Writes one byte to the data port at the base address and checks NTPort's last state after
    ''' every write, so a failing write aborts the whole transfer.
    ''' </summary>
    Private Sub sendeByteAnFTInterfaces( pv_byte As Byte )
        Try
            If Not m_interfacesSindInitialisiert Then
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: fischertechnik Interfaces wurden nicht initialisiert!")
            End If

            NTPort.Outp( m_basisPortAdresseFuerFTLPT, pv_byte )

            Dim fehlerMeldung As String = ""
            Dim ergebnis As Integer = NTPort.GetLastState(fehlerMeldung)

            ' A port error clears the flag, so further calls fail until InitialisiereInterfaces
            ' runs again.
            If ergebnis <> NTPort.ERROR_NONE Then
                m_interfacesSindInitialisiert = False
                Throw New FTToolboxException("NTPort.Outp liefert einen Fehler! " & vbCrLf & _
                                             "Fehlernummer: <" & ergebnis.ToString() & ">" & vbCrLf & _
                                             "Fehlerbeschreibung: " & vbCrLf & fehlerMeldung)
            End If

        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the status port at base address + 1, reduces the value to its low byte and tests bit 7
    ''' (value 128); a status byte of 135 gives True and 120 gives False.
    ''' </summary>
    Private Function empfangeDataCountInVonFTInterfaces() As Boolean
        Try
            If Not m_interfacesSindInitialisiert Then
                Throw New FTToolboxException("Fehler in <" & _
                                Nuetzlich.MethodenName() & ">: fischertechnik Interfaces wurden nicht initialisiert!")
            End If

            Dim dataCountIn As Byte = CByte(NTPort.Inp(CUShort(m_basisPortAdresseFuerFTLPT + 1)) Mod 256UI)

            Dim fehlerMeldung As String = ""
            Dim ergebnis As Integer = NTPort.GetLastState(fehlerMeldung)

            If ergebnis <> NTPort.ERROR_NONE Then
                m_interfacesSindInitialisiert = False
                Throw New FTToolboxException("NTPort.Inp liefert einen Fehler! " & vbCrLf & _
                                             "Fehlernummer: <" & ergebnis.ToString() & ">" & vbCrLf & _
                                             "Fehlerbeschreibung: " & vbCrLf & fehlerMeldung)
            End If

            Return ((dataCountIn And BitEingabeDataCountIn ) <> 0)

        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As System.Exception
            m_interfacesSindInitialisiert = False
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                            Nuetzlich.MethodenName() & ">: " & vbCrLf & _
                            allEx.Message, allEx)
        End Try
    End Function

#End Region

#End Region

End Module
