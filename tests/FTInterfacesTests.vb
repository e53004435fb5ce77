''' <summary>
''' Exercises the FTInterfaces module against the simulated port driver: initialization from
''' environment variables or explicit arguments, switching motors, reading digital and analog
''' inputs, and error handling. Every test first sets the module's shared state through
''' Simulation.Initialisiere or InitialisiereInterfaces, because that state carries over from one
''' test to the next. Failing calls are expected to throw FTToolboxException and also to leave the
''' module uninitialized, so any later query throws as well.
''' </summary>
Public Class FTInterfacesTests

    <Fact>
    Public Sub InitialisiereAusUmgebungsVariablen()
        Environment.SetEnvironmentVariable(FTInterfaces.UmgebungsVariableFTLPTAnschlussNr, "2")
        Environment.SetEnvironmentVariable(FTInterfaces.UmgebungsVariableFTMasterSlaveBetrieb, "1")
        FTInterfaces.InitialisiereInterfaces()

        Assert.Equal(2US, FTInterfaces.LPTAnschlussNr())
        ' LPT2 maps to base port &H278, while LPT1 gives 378 in the diagnosis test and LPT3 gives
        ' &H3BC below.
        Assert.Equal(&H278US, FTInterfaces.LPTAnschlussBasisPortAdresse())
        Assert.True(FTInterfaces.MasterSlaveBetrieb())
    End Sub

    ''' <summary>
    ''' The cases cover a missing LPT number, one that is not a bare number, the value "true"
    ''' instead of "1" for master-slave mode, and a missing master-slave value.
    ''' </summary>
    <Theory>
    <InlineData(Nothing, "0")>
    <InlineData("LPT1", "0")>
    <InlineData("1", "true")>
    <InlineData("1", Nothing)>
    Public Sub FehlendeOderUngueltigeUmgebungsVariableWirftFehler(pv_lptAnschlussNr As String, pv_masterSlaveBetrieb As String)
        Environment.SetEnvironmentVariable(FTInterfaces.UmgebungsVariableFTLPTAnschlussNr, pv_lptAnschlussNr)
        Environment.SetEnvironmentVariable(FTInterfaces.UmgebungsVariableFTMasterSlaveBetrieb, pv_masterSlaveBetrieb)

        Assert.Throws(Of FTToolboxException)(Sub() FTInterfaces.InitialisiereInterfaces())
        ' A failed initialization must also discard any state left by an earlier test, so even the
        ' plain query throws.
        Assert.Throws(Of FTToolboxException)(Sub() FTInterfaces.LPTAnschlussNr())
    End Sub

    <Fact>
    Public Sub InitialisiereExplizit()
        Simulation.Initialisiere(3, False)

        Assert.Equal(3US, FTInterfaces.LPTAnschlussNr())
        Assert.Equal(&H3BCUS, FTInterfaces.LPTAnschlussBasisPortAdresse())
        Assert.False(FTInterfaces.MasterSlaveBetrieb())
        ' Without a slave, only the four master motors appear in the output file.
        Assert.Equal("Aus,Aus,Aus,Aus", Simulation.Motoren())
    End Sub

    <Fact>
    Public Sub UnbekannteSchnittstelleWirftFehler()
        Dim fehler = Assert.Throws(Of FTToolboxException)(Sub() Simulation.Initialisiere(5, False))

        Assert.Contains("keine parallele Schnittstelle LPT5", fehler.Message)
        Assert.Throws(Of FTToolboxException)(Sub() FTInterfaces.LPTAnschlussBasisPortAdresse())
    End Sub

    <Fact>
    Public Sub SchalteMotorAendertNurDiesenMotor()
        Simulation.Initialisiere(1, False)

        FTInterfaces.SchalteMotor(2, FTInterfaces.MotorAusgangZustand.Rechtslauf)
        Assert.Equal("Aus,Rechtslauf,Aus,Aus", Simulation.Motoren())

        FTInterfaces.SchalteMotor(4, FTInterfaces.MotorAusgangZustand.Linkslauf)
        Assert.Equal("Aus,Rechtslauf,Aus,Linkslauf", Simulation.Motoren())
    End Sub

    <Fact>
    Public Sub SchalteAlleMotorenMitSlave()
        ' With the slave, the array holds eight states, one per motor in order M1 to M8.
        Simulation.Initialisiere(1, True)

        FTInterfaces.SchalteAlleMotoren({FTInterfaces.MotorAusgangZustand.Linkslauf, FTInterfaces.MotorAusgangZustand.Aus,
                                         FTInterfaces.MotorAusgangZustand.Rechtslauf, FTInterfaces.MotorAusgangZustand.Aus,
                                         FTInterfaces.MotorAusgangZustand.Aus, FTInterfaces.MotorAusgangZustand.Rechtslauf,
                                         FTInterfaces.MotorAusgangZustand.Aus, FTInterfaces.MotorAusgangZustand.Linkslauf})

        Assert.Equal("Linkslauf,Aus,Rechtslauf,Aus,Aus,Rechtslauf,Aus,Linkslauf", Simulation.Motoren())
    End Sub

    <Fact>
    Public Sub AbschaltenAlleMotoren()
        Simulation.Initialisiere(1, False)
        FTInterfaces.SchalteMotor(1, FTInterfaces.MotorAusgangZustand.Linkslauf)
        FTInterfaces.SchalteMotor(3, FTInterfaces.MotorAusgangZustand.Rechtslauf)

        FTInterfaces.AbschaltenAlleMotoren()

        Assert.Equal("Aus,Aus,Aus,Aus", Simulation.Motoren())
    End Sub

    <Fact>
    Public Sub LeseDigitalEingang()
        Simulation.Initialisiere(1, False, "E3=1")

        Assert.True(FTInterfaces.LeseDigitalEingang(3))
        Assert.False(FTInterfaces.LeseDigitalEingang(4))
    End Sub

    <Fact>
    Public Sub LeseAlleDigitalEingaenge()
        Simulation.Initialisiere(1, False, "E1=1", "E2=1", "E7=1", "E9=1")

        ' Without a slave, only eight inputs are returned, so the simulated E9 is not part of the
        ' result.
        Assert.Equal({True, True, False, False, False, False, True, False}, FTInterfaces.LeseAlleDigitalEingaenge())
    End Sub

    <Fact>
    Public Sub LeseAlleDigitalEingaengeMitSlave()
        Simulation.Initialisiere(1, True, "E1=1", "E8=1", "E9=1", "E15=1")

        Assert.Equal({True, False, False, False, False, False, False, True,
                      True, False, False, False, False, False, True, False}, FTInterfaces.LeseAlleDigitalEingaenge())
    End Sub

    <Fact>
    Public Sub LeseAnalogEingangGibtDasMinimumDerMessungen()
        Simulation.Initialisiere(1, False, "EX=812", "EY=812,790,805")

        Assert.Equal(812, FTInterfaces.LeseAnalogEingang(1, 1))
        ' EY is measured three times, giving 812, 790 and 805, and the lowest reading, 790, is
        ' returned; EX with one measurement returns its single 812.
        Assert.Equal(790, FTInterfaces.LeseAnalogEingang(2, 3))
    End Sub

    ''' <summary>
    ''' Each call is invalid for an interface without a slave: motor 5 and input 9 lie beyond the
    ''' four motors and eight inputs, and New MotorAusgangZustand(7) creates eight states instead of
    ''' four. Only analog inputs 1 and 2 exist, and 11 measurements are rejected.
    ''' </summary>
    Public Shared ReadOnly UngueltigeAufrufe As New TheoryData(Of String, Action) From {
        {"Motor 5", Sub() FTInterfaces.SchalteMotor(5, FTInterfaces.MotorAusgangZustand.Linkslauf)},
        {"8 Motoren", Sub() FTInterfaces.SchalteAlleMotoren(New FTInterfaces.MotorAusgangZustand(7) {})},
        {"kein Array", Sub() FTInterfaces.SchalteAlleMotoren(Nothing)},
        {"Eingang 9", Sub() FTInterfaces.LeseDigitalEingang(9)},
        {"Analogeingang 3", Sub() FTInterfaces.LeseAnalogEingang(3, 1)},
        {"11 Messungen", Sub() FTInterfaces.LeseAnalogEingang(1, 11)}
    }

    <Theory>
    <MemberData(NameOf(UngueltigeAufrufe))>
    Public Sub UngueltigerParameterWirftFehlerUndHebtInitialisierungAuf(pv_fall As String, pv_aufruf As Action)
        Simulation.Initialisiere(1, False)

        Assert.Throws(Of FTToolboxException)(pv_aufruf)
        Assert.Throws(Of FTToolboxException)(Sub() FTInterfaces.LPTAnschlussNr())
    End Sub

    <Fact>
    Public Sub AufrufeOhneInitialisierungWerfenFehler()
        ' Initializing with LPT5 fails and so clears any state left by earlier tests. The calls
        ' below then throw only because the module is not initialized, which is why the
        ' four-element motor array is otherwise valid.
        Assert.Throws(Of FTToolboxException)(Sub() Simulation.Initialisiere(5, False))

        Assert.Throws(Of FTToolboxException)(Sub() FTInterfaces.MasterSlaveBetrieb())
        Assert.Throws(Of FTToolboxException)(Sub() FTInterfaces.SchalteMotor(1, FTInterfaces.MotorAusgangZustand.Linkslauf))
        Assert.Throws(Of FTToolboxException)(Sub() FTInterfaces.SchalteAlleMotoren(New FTInterfaces.MotorAusgangZustand(3) {}))
        Assert.Throws(Of FTToolboxException)(Sub() FTInterfaces.AbschaltenAlleMotoren())
        Assert.Throws(Of FTToolboxException)(Sub() FTInterfaces.LeseAlleDigitalEingaenge())
        Assert.Throws(Of FTToolboxException)(Sub() FTInterfaces.LeseAnalogEingang(1, 1))
        Assert.Throws(Of FTToolboxException)(Sub() FTInterfaces.DiagnoseAnzeigen(Nothing, True, "", False, False))
    End Sub

End Class
