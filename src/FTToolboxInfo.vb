''' <summary>
''' Kann benutzt werden, um weitere Informationen zu erhalten.
''' <example>Version kontrollieren:
''' <code>
''' Console.WriteLine("Zeige Version der Toolbox an...")
''' Console.WriteLine("Hauptversion: " &amp; FTToolboxInfo.VersionHauptNr &amp; " Nebenversion:" &amp; FTToolboxInfo.VersionNebenNr)
''' </code>
''' </example>
''' </summary>
''' <remarks></remarks>
Public Module FTToolboxInfo

    ''' <summary>
    ''' Gibt die Versions-Hauptnummer der FTToolbox zurück.
    ''' </summary>
    ''' <returns>Versionsnummer</returns>
    ''' <remarks></remarks>
    Public Function VersionHauptNr() As Integer

        Try
            Dim pLa_lib_das_myAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

            Return pLa_lib_das_myAssembly.GetName().Version.Major

        Catch pa_ftt_e As FTToolboxException
            ' A toolbox exception passes through unchanged so it is never wrapped twice.
            Throw
        Catch pa_ne_e As Exception
            ' Any other exception becomes an FTToolboxException naming this method, so callers
            ' need to catch only one type.
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                                         MethodenName() & ">: " & vbCrLf & _
                                         pa_ne_e.Message, pa_ne_e)
        End Try
    End Function

    ''' <summary>
    ''' Gibt die Versions-Nebennummer der FTToolbox zurück.
    ''' </summary>
    ''' <returns>Versionsnummer</returns>
    ''' <remarks></remarks>
    Public Function VersionNebenNr() As Integer

        Try
            Dim pLa_lib_das_myAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

            Return pLa_lib_das_myAssembly.GetName().Version.Minor

        Catch pa_ftt_e As FTToolboxException
            Throw
        Catch pa_ne_e As Exception
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                                         MethodenName() & ">: " & vbCrLf & _
                                         pa_ne_e.Message, pa_ne_e)
        End Try
    End Function
End Module
