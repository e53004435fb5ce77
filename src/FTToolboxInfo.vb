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
            Return System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major

        Catch tbEx As FTToolboxException
            ' A toolbox exception passes through unchanged so it is never wrapped twice.
            Throw
        Catch allEx As Exception
            ' Any other exception becomes an FTToolboxException naming this method, so callers
            ' need to catch only one type.
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                                         MethodenName() & ">: " & vbCrLf & _
                                         allEx.Message, allEx)
        End Try
    End Function

    ''' <summary>
    ''' Gibt die Versions-Nebennummer der FTToolbox zurück.
    ''' </summary>
    ''' <returns>Versionsnummer</returns>
    ''' <remarks></remarks>
    Public Function VersionNebenNr() As Integer

        Try
            Return System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor

        Catch tbEx As FTToolboxException
            Throw
        Catch allEx As Exception
            Throw New FTToolboxException("Allgemeiner Fehler in <" & _
                                         MethodenName() & ">: " & vbCrLf & _
                                         allEx.Message, allEx)
        End Try
    End Function
End Module
