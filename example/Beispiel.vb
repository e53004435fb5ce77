Imports FTToolbox

''' <summary>
''' Beispielprogramm: steuert die fischertechnik Interfaces über FTInterfaces an, so wie es ein
''' aufrufendes Programm tut.
''' </summary>
Module Beispiel

    Function Main() As Integer
        Try
            ' LPT-Nummer und Master-Slave-Betrieb kommen aus FT_LPT_ANSCHLUSS_NR und FT_MASTER_SLAVE_BETRIEB
            FTInterfaces.InitialisiereInterfaces()

            Console.WriteLine("LPT" & FTInterfaces.LPTAnschlussNr() & ", Basis-Port-Adresse " & Hex(FTInterfaces.LPTAnschlussBasisPortAdresse()) & _
                              ", FTToolbox Version " & FTToolboxInfo.VersionHauptNr() & "." & FTToolboxInfo.VersionNebenNr())

            FTInterfaces.SchalteMotor(1, FTInterfaces.MotorAusgangZustand.Linkslauf)
            Console.WriteLine("Motor M1: Linkslauf")

            Dim eingaenge() As Boolean = FTInterfaces.LeseAlleDigitalEingaenge()
            For i As Integer = 0 To eingaenge.GetUpperBound(0)
                Console.WriteLine("E" & (i + 1) & ": " & eingaenge(i))
            Next
            Console.WriteLine("EX: " & FTInterfaces.LeseAnalogEingang(1, 1))
            Console.WriteLine("EY: " & FTInterfaces.LeseAnalogEingang(2, 1))

            ' Blockiert, bis der Benutzer den Dialog schließt
            FTInterfaces.DiagnoseAnzeigen(Nothing, True, "FTToolbox Diagnose", True, True)

            FTInterfaces.AbschaltenAlleMotoren()
            Console.WriteLine("Alle Motoren abgeschaltet")
            Return 0
        Catch ex As FTToolboxException
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
    End Function

End Module
