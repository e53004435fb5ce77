Imports System.Diagnostics

''' <summary>
''' Das Modul beschreibt Konstanten und Funktionen, die interne Fehlerbehandlung aufrufen oder verbessern.
''' </summary>
''' <remarks>Dieses Modul ist zum internen Gebrauch, eine Verwendung von außen erscheint unnötig.
''' Deshalb wurde der Zugriff von außerhalb der Assembly unterbunden.
''' </remarks>
Friend Module Nuetzlich

    ''' <summary>
    ''' Gibt den Namen der Methode zurück, in der diese Funktion aufgerufen wurde. Der Name wird gewonnen durch Auslesen von
    ''' <see cref="StackTrace"/>.
    ''' </summary>
    ''' <returns>Name der Methode</returns>
    ''' <remarks></remarks>
    Public Function MethodenName() As String
        With New StackTrace
            ' Frame 0 is this function itself, so frame 1 is the method that called it.
            Return .GetFrame(1).GetMethod.Name
        End With
    End Function


    ''' <summary>Stoppt die Aufgabe für die durch dich bestimmte Zeit.</summary>
    ''' <param name="pv_mikrosekunden">Schläft solange <paramref name="pv_mikrosekunden"/> ist.</param>
    ''' <remarks></remarks>
    Public Sub SleepMikroSek(ByVal pv_mikrosekunden As Integer)
        Dim zeitErreicht As Boolean
        ' Zero or negative durations return at once without starting a timer.
        If (pv_mikrosekunden <= 0) Then
            Exit Sub
        End If
        With Stopwatch.StartNew
            Do
                ' Converts ticks to whole microseconds; with a Frequency of 10,000,000, 25
                ' ticks give 2. The loop spins and keeps the CPU busy until the time is
                ' reached.
                zeitErreicht = (.ElapsedTicks * 1000000) \ Stopwatch.Frequency >= pv_mikrosekunden
            Loop While Not zeitErreicht
            .Reset()
        End With
    End Sub

End Module
