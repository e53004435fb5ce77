Imports System.IO

' Die Modul-Variablen von FTInterfaces und der benannte Mutex vertragen keine parallelen Tests.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Stellt das simulierte Interface des Porttreiber-Ersatzes (stubs/ntport.c) ein: angeschlossene
''' Hardware über FT_MASTER_SLAVE_BETRIEB, Eingänge und Ausgänge über die zwei Simulationsdateien.
''' </summary>
Friend Module Simulation

    Private ReadOnly m_eingangsDatei As String = Path.Combine(Path.GetTempPath(), "ft_eingaenge_" & Process.GetCurrentProcess().Id & ".txt")
    Private ReadOnly m_ausgangsDatei As String = Path.Combine(Path.GetTempPath(), "ft_ausgaenge_" & Process.GetCurrentProcess().Id & ".txt")

    ''' <summary>Schließt die Hardware an (mit oder ohne Slave) und initialisiert explizit.</summary>
    Public Sub Initialisiere(pv_lptAnschlussNr As UShort, pv_masterSlaveBetrieb As Boolean, ParamArray pv_eingaenge() As String)
        Environment.SetEnvironmentVariable("FT_MASTER_SLAVE_BETRIEB", If(pv_masterSlaveBetrieb, "1", "0"))
        Environment.SetEnvironmentVariable("FT_SIMULATION_EINGAENGE", m_eingangsDatei)
        Environment.SetEnvironmentVariable("FT_SIMULATION_AUSGAENGE", m_ausgangsDatei)
        File.WriteAllLines(m_eingangsDatei, pv_eingaenge)
        FTInterfaces.InitialisiereInterfaces(pv_lptAnschlussNr, pv_masterSlaveBetrieb)
    End Sub

    ''' <summary>Die Motorzustände aus der Ausgangsdatei, z.B. "Linkslauf,Aus,Aus,Aus".</summary>
    Public Function Motoren() As String
        Return String.Join(",", File.ReadAllLines(m_ausgangsDatei).Select(Function(zeile) zeile.Substring(zeile.IndexOf("="c) + 1)))
    End Function

End Module
