''' <summary>
''' Bietet Grundfunktionalität für Toolbox-Treiber Sprachen. (Wird durch die Toolbox benötigt).
''' </summary>
''' <remarks></remarks>
Friend Module NTPort
    '	General Constants
    ' ------------------
    Friend Const ERROR_NONE As Short = 0
    Friend Const ERROR_DRIVER As Short = 2
    Friend Const ERROR_SCM_CANT_CONNECT As Short = 9998

    ' general functions
    ' -----------------
    ''' <summary>
    ''' Gibt das Byte zurück, dass der Parallelenport zum Zeitpunkt des Aufrufs hatte.
    ''' </summary>
    ''' <param name="pv_portNr">Die Portnummer, aus der gelesen werden soll.</param>
    ''' <returns>Das Portbyte</returns>
    ''' <remarks>Die WDM-Unterstützung fällt weg, da wir keine kommerzielle Nutzung vorsehen.</remarks>
    Friend Declare Function Inp Lib "ntport.dll" (ByVal pv_portNr As UShort) As UShort

    ''' <summary>
    ''' Schreibt ein Byte in einen bestimmten Port.
    ''' </summary>
    ''' <param name="pv_portNr">Die Numer des Ports</param>
    ''' <param name="pv_datenByte">Das Byte, das der PP bekommen soll.</param>
    ''' <remarks>Die WDM-Unterstützung fällt weg, da wir keine kommerzielle Nutzung vorsehen.</remarks>
    Friend Declare Sub Outp Lib "ntport.dll" (ByVal pv_portNr As UShort, ByVal pv_datenByte As UShort)

    ''' <summary>
    ''' Ruft die IO-Adresse des Ports ab.
    ''' </summary>
    ''' <param name="pv_lptAnschlussNr">Die Nummer des Anschlusses, dessen Adressen
    ''' abgefragt werden sollen.</param>
    ''' <returns>Adress</returns>
    ''' <remarks></remarks>
    Friend Declare Function GetLPTPortAddress Lib "ntport.dll" (ByVal pv_lptAnschlussNr As UShort) As UShort


    ''' <summary>
    ''' Füllt pv_username aus, falls er noch nicht angegeben wurde.
    ''' </summary>
    ''' <param name="pv_username">Name des Nutzers</param>
    ''' <param name="pv_key">Lizenzschlüssel</param>
    ''' <remarks></remarks>
    Friend Declare Sub LicenseInfo Lib "ntport.dll" (ByVal pv_username As String, ByVal pv_key As Integer)

    ''' <summary>
    ''' Gibt 0 zurück, wenn alles gut ging.
    ''' </summary>
    ''' <param name="pr_fehlermeldung">SOLLTE Die Fehlernummer enthalten.</param>
    ''' <returns></returns>
    ''' <exception cref="FTToolboxException">Nicht spezifiziert, einfach Fehlerroutine schreiben, die bei 0 Zurückgabewert nicht meckert.</exception>
    ''' <remarks>Achtung: Sieht so aus, als ob der Treiber den falschen Fehler aus reporterror zurückgibt...</remarks>
    Friend Function GetLastState(ByRef pr_fehlermeldung As String) As Integer
        Try
            Dim lv_ergebnis As Integer
            'ACHTUNG: Ich weiß nicht, ob es im Original Absicht war,
            'aber statt des Fehlers aus reporterror wird hier der Fehler in inlib zurückgegeben (Bug im Original).
            'Ich lass den Bug drin, um nicht im Gegensatz zu den als Sourcecode vorliegenden Treibern eine abweichendes
            'Funktionsverhalten zu zeigen.

            pr_fehlermeldung = ""
            ' Pre-filled with 1000 spaces so the driver gets a string of that length to write
            ' its message into.
            Dim lv_fehler As String = Space(1000)

            ' Goes through the private alias of the native GetLastState, which receives the
            ' buffer ByVal as a writable char* that is copied back.
            lv_ergebnis = getLastStatePrivate(lv_fehler)

            ' Any nonzero result counts as an error, because VB converts the Integer to True.
            ' The message must end in Chr(0); without one, Left receives -1 and throws, which
            ' surfaces as an FTToolboxException.
            If lv_ergebnis Then
                'Nur den Text bis zum abschließenden Nullzeichen übernehmen
                lv_fehler = Left(lv_fehler, InStr(lv_fehler, Chr(0)) - 1)
            Else
                lv_fehler = "" 'Angabe: Offensichtlich kein Fehler --> keine Fehlermeldung
            End If
            ' The out parameter is set only after the call succeeded; if anything throws, it
            ' keeps the empty string assigned above.
            pr_fehlermeldung = lv_fehler
            ' The raw driver code is returned unchanged; zero means no message was kept.
            Return lv_ergebnis
        Catch tbEx As FTToolboxException
            ' Rethrow keeps an existing toolbox exception from being wrapped again.
            Throw
        Catch allEx As Exception
            ' Other failures, for example a DllNotFoundException when ntport.dll cannot be
            ' loaded, become an FTToolboxException naming this method.
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                                         MethodenName() & ">: " & vbCrLf & _
                                         allEx.Message, allEx)
        End Try
    End Function

    ''' <summary>
    ''' Funktion, die nur intern im NTPORT gebraucht wird, ansonsten wird GetLastState verwendet.
    ''' </summary>
    ''' <param name="pr_fehlermeldung"></param>
    ''' <returns></returns>
    ''' <remarks>Gibts bei ntport und bei fastio</remarks>
    Private Declare Function getLastStatePrivate Lib "ntport.dll" Alias "GetLastState" (ByVal pr_fehlermeldung As String) As Integer


End Module
