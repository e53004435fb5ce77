<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFTInterfacesDiagnose
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFTInterfacesDiagnose))
        Me.btnSchliessen = New System.Windows.Forms.Button()
        Me.grpMotor1 = New System.Windows.Forms.GroupBox()
        Me.rbtnMotor1Rechtslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor1Linkslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor1Aus = New System.Windows.Forms.RadioButton()
        Me.grpMasterInterface = New System.Windows.Forms.GroupBox()
        Me.grpParalleleSchnittstelle = New System.Windows.Forms.GroupBox()
        Me.lblLPTBasisPortAdresse = New System.Windows.Forms.Label()
        Me.txtLPTBasisPortAdresseHex = New System.Windows.Forms.TextBox()
        Me.txtLPTAnschlussNr = New System.Windows.Forms.TextBox()
        Me.lblLPTAnschlussNr = New System.Windows.Forms.Label()
        Me.grpAnalogEingaenge = New System.Windows.Forms.GroupBox()
        Me.txtAnalogEingang2 = New System.Windows.Forms.TextBox()
        Me.lblAnalogEingang2 = New System.Windows.Forms.Label()
        Me.txtAnalogEingang1 = New System.Windows.Forms.TextBox()
        Me.lblAnalogEingang1 = New System.Windows.Forms.Label()
        Me.grpDigitalEingaenge1bis8 = New System.Windows.Forms.GroupBox()
        Me.chbDigitalEingang8 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang7 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang6 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang5 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang3 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang4 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang2 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang1 = New System.Windows.Forms.CheckBox()
        Me.grpMotor2 = New System.Windows.Forms.GroupBox()
        Me.rbtnMotor2Rechtslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor2Linkslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor2Aus = New System.Windows.Forms.RadioButton()
        Me.grpMotor3 = New System.Windows.Forms.GroupBox()
        Me.rbtnMotor3Rechtslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor3Linkslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor3Aus = New System.Windows.Forms.RadioButton()
        Me.grpMotor4 = New System.Windows.Forms.GroupBox()
        Me.rbtnMotor4Rechtslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor4Linkslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor4Aus = New System.Windows.Forms.RadioButton()
        Me.grpSlaveInterface = New System.Windows.Forms.GroupBox()
        Me.grpDigitalEingaenge9bis16 = New System.Windows.Forms.GroupBox()
        Me.chbDigitalEingang15 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang14 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang13 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang11 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang12 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang10 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang9 = New System.Windows.Forms.CheckBox()
        Me.chbDigitalEingang16 = New System.Windows.Forms.CheckBox()
        Me.grpMotor6 = New System.Windows.Forms.GroupBox()
        Me.rbtnMotor6Rechtslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor6Linkslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor6Aus = New System.Windows.Forms.RadioButton()
        Me.grpMotor7 = New System.Windows.Forms.GroupBox()
        Me.rbtnMotor7Rechtslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor7Linkslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor7Aus = New System.Windows.Forms.RadioButton()
        Me.grpMotor8 = New System.Windows.Forms.GroupBox()
        Me.rbtnMotor8Rechtslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor8Linkslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor8Aus = New System.Windows.Forms.RadioButton()
        Me.grpMotor5 = New System.Windows.Forms.GroupBox()
        Me.rbtnMotor5Rechtslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor5Linkslauf = New System.Windows.Forms.RadioButton()
        Me.rbtnMotor5Aus = New System.Windows.Forms.RadioButton()
        Me.m_timerRefreshInterfaces = New System.Windows.Forms.Timer(Me.components)
        Me.btnAlleMotorenAbschalten = New System.Windows.Forms.Button()
        Me.lblFTToolboxVersion = New System.Windows.Forms.Label()
        Me.grpMotor1.SuspendLayout()
        Me.grpMasterInterface.SuspendLayout()
        Me.grpParalleleSchnittstelle.SuspendLayout()
        Me.grpAnalogEingaenge.SuspendLayout()
        Me.grpDigitalEingaenge1bis8.SuspendLayout()
        Me.grpMotor2.SuspendLayout()
        Me.grpMotor3.SuspendLayout()
        Me.grpMotor4.SuspendLayout()
        Me.grpSlaveInterface.SuspendLayout()
        Me.grpDigitalEingaenge9bis16.SuspendLayout()
        Me.grpMotor6.SuspendLayout()
        Me.grpMotor7.SuspendLayout()
        Me.grpMotor8.SuspendLayout()
        Me.grpMotor5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSchliessen
        '
        Me.btnSchliessen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSchliessen.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSchliessen.Location = New System.Drawing.Point(675, 247)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(75, 23)
        Me.btnSchliessen.TabIndex = 4
        Me.btnSchliessen.Text = "&Schließen"
        '
        'grpMotor1
        '
        Me.grpMotor1.Controls.Add(Me.rbtnMotor1Rechtslauf)
        Me.grpMotor1.Controls.Add(Me.rbtnMotor1Linkslauf)
        Me.grpMotor1.Controls.Add(Me.rbtnMotor1Aus)
        Me.grpMotor1.Location = New System.Drawing.Point(6, 19)
        Me.grpMotor1.Name = "grpMotor1"
        Me.grpMotor1.Size = New System.Drawing.Size(84, 86)
        Me.grpMotor1.TabIndex = 0
        Me.grpMotor1.TabStop = False
        Me.grpMotor1.Text = "Motor M1"
        '
        'rbtnMotor1Rechtslauf
        '
        Me.rbtnMotor1Rechtslauf.AutoSize = True
        Me.rbtnMotor1Rechtslauf.Location = New System.Drawing.Point(6, 65)
        Me.rbtnMotor1Rechtslauf.Name = "rbtnMotor1Rechtslauf"
        Me.rbtnMotor1Rechtslauf.Size = New System.Drawing.Size(76, 17)
        Me.rbtnMotor1Rechtslauf.TabIndex = 2
        Me.rbtnMotor1Rechtslauf.Text = "Rechtslauf"
        '
        'rbtnMotor1Linkslauf
        '
        Me.rbtnMotor1Linkslauf.AutoSize = True
        Me.rbtnMotor1Linkslauf.Location = New System.Drawing.Point(6, 42)
        Me.rbtnMotor1Linkslauf.Name = "rbtnMotor1Linkslauf"
        Me.rbtnMotor1Linkslauf.Size = New System.Drawing.Size(67, 17)
        Me.rbtnMotor1Linkslauf.TabIndex = 1
        Me.rbtnMotor1Linkslauf.Text = "Linkslauf"
        '
        'rbtnMotor1Aus
        '
        Me.rbtnMotor1Aus.AutoSize = True
        Me.rbtnMotor1Aus.Checked = True
        Me.rbtnMotor1Aus.Location = New System.Drawing.Point(6, 19)
        Me.rbtnMotor1Aus.Name = "rbtnMotor1Aus"
        Me.rbtnMotor1Aus.Size = New System.Drawing.Size(43, 17)
        Me.rbtnMotor1Aus.TabIndex = 0
        Me.rbtnMotor1Aus.TabStop = True
        Me.rbtnMotor1Aus.Text = "Aus"
        '
        'grpMasterInterface
        '
        Me.grpMasterInterface.Controls.Add(Me.grpParalleleSchnittstelle)
        Me.grpMasterInterface.Controls.Add(Me.grpAnalogEingaenge)
        Me.grpMasterInterface.Controls.Add(Me.grpDigitalEingaenge1bis8)
        Me.grpMasterInterface.Controls.Add(Me.grpMotor2)
        Me.grpMasterInterface.Controls.Add(Me.grpMotor3)
        Me.grpMasterInterface.Controls.Add(Me.grpMotor4)
        Me.grpMasterInterface.Controls.Add(Me.grpMotor1)
        Me.grpMasterInterface.Location = New System.Drawing.Point(12, 12)
        Me.grpMasterInterface.Name = "grpMasterInterface"
        Me.grpMasterInterface.Size = New System.Drawing.Size(366, 227)
        Me.grpMasterInterface.TabIndex = 0
        Me.grpMasterInterface.TabStop = False
        Me.grpMasterInterface.Text = "Master-Interface / Einzelnes Interface"
        '
        'grpParalleleSchnittstelle
        '
        Me.grpParalleleSchnittstelle.Controls.Add(Me.lblLPTBasisPortAdresse)
        Me.grpParalleleSchnittstelle.Controls.Add(Me.txtLPTBasisPortAdresseHex)
        Me.grpParalleleSchnittstelle.Controls.Add(Me.txtLPTAnschlussNr)
        Me.grpParalleleSchnittstelle.Controls.Add(Me.lblLPTAnschlussNr)
        Me.grpParalleleSchnittstelle.Location = New System.Drawing.Point(221, 111)
        Me.grpParalleleSchnittstelle.Name = "grpParalleleSchnittstelle"
        Me.grpParalleleSchnittstelle.Size = New System.Drawing.Size(139, 109)
        Me.grpParalleleSchnittstelle.TabIndex = 6
        Me.grpParalleleSchnittstelle.TabStop = False
        Me.grpParalleleSchnittstelle.Text = "Parallele Schnittstelle"
        '
        'lblLPTBasisPortAdresse
        '
        Me.lblLPTBasisPortAdresse.Location = New System.Drawing.Point(6, 48)
        Me.lblLPTBasisPortAdresse.Name = "lblLPTBasisPortAdresse"
        Me.lblLPTBasisPortAdresse.Size = New System.Drawing.Size(78, 26)
        Me.lblLPTBasisPortAdresse.TabIndex = 2
        Me.lblLPTBasisPortAdresse.Text = "Basis-Port- Adresse (hex.)"
        '
        'txtLPTBasisPortAdresseHex
        '
        Me.txtLPTBasisPortAdresseHex.Location = New System.Drawing.Point(88, 51)
        Me.txtLPTBasisPortAdresseHex.Name = "txtLPTBasisPortAdresseHex"
        Me.txtLPTBasisPortAdresseHex.ReadOnly = True
        Me.txtLPTBasisPortAdresseHex.Size = New System.Drawing.Size(45, 20)
        Me.txtLPTBasisPortAdresseHex.TabIndex = 3
        Me.txtLPTBasisPortAdresseHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPTAnschlussNr
        '
        Me.txtLPTAnschlussNr.Location = New System.Drawing.Point(88, 19)
        Me.txtLPTAnschlussNr.Name = "txtLPTAnschlussNr"
        Me.txtLPTAnschlussNr.ReadOnly = True
        Me.txtLPTAnschlussNr.Size = New System.Drawing.Size(45, 20)
        Me.txtLPTAnschlussNr.TabIndex = 1
        Me.txtLPTAnschlussNr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLPTAnschlussNr
        '
        Me.lblLPTAnschlussNr.AutoSize = True
        Me.lblLPTAnschlussNr.Location = New System.Drawing.Point(6, 22)
        Me.lblLPTAnschlussNr.Name = "lblLPTAnschlussNr"
        Me.lblLPTAnschlussNr.Size = New System.Drawing.Size(72, 13)
        Me.lblLPTAnschlussNr.TabIndex = 0
        Me.lblLPTAnschlussNr.Text = "Anschluss-Nr."
        '
        'grpAnalogEingaenge
        '
        Me.grpAnalogEingaenge.Controls.Add(Me.txtAnalogEingang2)
        Me.grpAnalogEingaenge.Controls.Add(Me.lblAnalogEingang2)
        Me.grpAnalogEingaenge.Controls.Add(Me.txtAnalogEingang1)
        Me.grpAnalogEingaenge.Controls.Add(Me.lblAnalogEingang1)
        Me.grpAnalogEingaenge.Location = New System.Drawing.Point(112, 111)
        Me.grpAnalogEingaenge.Name = "grpAnalogEingaenge"
        Me.grpAnalogEingaenge.Size = New System.Drawing.Size(103, 109)
        Me.grpAnalogEingaenge.TabIndex = 5
        Me.grpAnalogEingaenge.TabStop = False
        Me.grpAnalogEingaenge.Text = "Analogeingänge"
        '
        'txtAnalogEingang2
        '
        Me.txtAnalogEingang2.Location = New System.Drawing.Point(33, 45)
        Me.txtAnalogEingang2.Name = "txtAnalogEingang2"
        Me.txtAnalogEingang2.ReadOnly = True
        Me.txtAnalogEingang2.Size = New System.Drawing.Size(64, 20)
        Me.txtAnalogEingang2.TabIndex = 3
        Me.txtAnalogEingang2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAnalogEingang2
        '
        Me.lblAnalogEingang2.AutoSize = True
        Me.lblAnalogEingang2.Location = New System.Drawing.Point(6, 48)
        Me.lblAnalogEingang2.Name = "lblAnalogEingang2"
        Me.lblAnalogEingang2.Size = New System.Drawing.Size(21, 13)
        Me.lblAnalogEingang2.TabIndex = 2
        Me.lblAnalogEingang2.Text = "EY"
        '
        'txtAnalogEingang1
        '
        Me.txtAnalogEingang1.Location = New System.Drawing.Point(33, 19)
        Me.txtAnalogEingang1.Name = "txtAnalogEingang1"
        Me.txtAnalogEingang1.ReadOnly = True
        Me.txtAnalogEingang1.Size = New System.Drawing.Size(64, 20)
        Me.txtAnalogEingang1.TabIndex = 1
        Me.txtAnalogEingang1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAnalogEingang1
        '
        Me.lblAnalogEingang1.AutoSize = True
        Me.lblAnalogEingang1.Location = New System.Drawing.Point(6, 22)
        Me.lblAnalogEingang1.Name = "lblAnalogEingang1"
        Me.lblAnalogEingang1.Size = New System.Drawing.Size(21, 13)
        Me.lblAnalogEingang1.TabIndex = 0
        Me.lblAnalogEingang1.Text = "EX"
        '
        'grpDigitalEingaenge1bis8
        '
        Me.grpDigitalEingaenge1bis8.Controls.Add(Me.chbDigitalEingang8)
        Me.grpDigitalEingaenge1bis8.Controls.Add(Me.chbDigitalEingang7)
        Me.grpDigitalEingaenge1bis8.Controls.Add(Me.chbDigitalEingang6)
        Me.grpDigitalEingaenge1bis8.Controls.Add(Me.chbDigitalEingang5)
        Me.grpDigitalEingaenge1bis8.Controls.Add(Me.chbDigitalEingang3)
        Me.grpDigitalEingaenge1bis8.Controls.Add(Me.chbDigitalEingang4)
        Me.grpDigitalEingaenge1bis8.Controls.Add(Me.chbDigitalEingang2)
        Me.grpDigitalEingaenge1bis8.Controls.Add(Me.chbDigitalEingang1)
        Me.grpDigitalEingaenge1bis8.Location = New System.Drawing.Point(6, 111)
        Me.grpDigitalEingaenge1bis8.Name = "grpDigitalEingaenge1bis8"
        Me.grpDigitalEingaenge1bis8.Size = New System.Drawing.Size(100, 109)
        Me.grpDigitalEingaenge1bis8.TabIndex = 4
        Me.grpDigitalEingaenge1bis8.TabStop = False
        Me.grpDigitalEingaenge1bis8.Text = "Digitaleingänge"
        '
        'chbDigitalEingang8
        '
        Me.chbDigitalEingang8.AutoCheck = False
        Me.chbDigitalEingang8.AutoSize = True
        Me.chbDigitalEingang8.Location = New System.Drawing.Point(55, 88)
        Me.chbDigitalEingang8.Name = "chbDigitalEingang8"
        Me.chbDigitalEingang8.Size = New System.Drawing.Size(39, 17)
        Me.chbDigitalEingang8.TabIndex = 7
        Me.chbDigitalEingang8.Text = "E8"
        '
        'chbDigitalEingang7
        '
        Me.chbDigitalEingang7.AutoCheck = False
        Me.chbDigitalEingang7.AutoSize = True
        Me.chbDigitalEingang7.Location = New System.Drawing.Point(55, 65)
        Me.chbDigitalEingang7.Name = "chbDigitalEingang7"
        Me.chbDigitalEingang7.Size = New System.Drawing.Size(39, 17)
        Me.chbDigitalEingang7.TabIndex = 6
        Me.chbDigitalEingang7.Text = "E7"
        '
        'chbDigitalEingang6
        '
        Me.chbDigitalEingang6.AutoCheck = False
        Me.chbDigitalEingang6.AutoSize = True
        Me.chbDigitalEingang6.Location = New System.Drawing.Point(55, 42)
        Me.chbDigitalEingang6.Name = "chbDigitalEingang6"
        Me.chbDigitalEingang6.Size = New System.Drawing.Size(39, 17)
        Me.chbDigitalEingang6.TabIndex = 5
        Me.chbDigitalEingang6.Text = "E6"
        '
        'chbDigitalEingang5
        '
        Me.chbDigitalEingang5.AutoCheck = False
        Me.chbDigitalEingang5.AutoSize = True
        Me.chbDigitalEingang5.Location = New System.Drawing.Point(55, 19)
        Me.chbDigitalEingang5.Name = "chbDigitalEingang5"
        Me.chbDigitalEingang5.Size = New System.Drawing.Size(39, 17)
        Me.chbDigitalEingang5.TabIndex = 4
        Me.chbDigitalEingang5.Text = "E5"
        '
        'chbDigitalEingang3
        '
        Me.chbDigitalEingang3.AutoCheck = False
        Me.chbDigitalEingang3.AutoSize = True
        Me.chbDigitalEingang3.Location = New System.Drawing.Point(6, 65)
        Me.chbDigitalEingang3.Name = "chbDigitalEingang3"
        Me.chbDigitalEingang3.Size = New System.Drawing.Size(39, 17)
        Me.chbDigitalEingang3.TabIndex = 2
        Me.chbDigitalEingang3.Text = "E3"
        '
        'chbDigitalEingang4
        '
        Me.chbDigitalEingang4.AutoCheck = False
        Me.chbDigitalEingang4.AutoSize = True
        Me.chbDigitalEingang4.Location = New System.Drawing.Point(6, 88)
        Me.chbDigitalEingang4.Name = "chbDigitalEingang4"
        Me.chbDigitalEingang4.Size = New System.Drawing.Size(39, 17)
        Me.chbDigitalEingang4.TabIndex = 3
        Me.chbDigitalEingang4.Text = "E4"
        '
        'chbDigitalEingang2
        '
        Me.chbDigitalEingang2.AutoCheck = False
        Me.chbDigitalEingang2.AutoSize = True
        Me.chbDigitalEingang2.Location = New System.Drawing.Point(6, 42)
        Me.chbDigitalEingang2.Name = "chbDigitalEingang2"
        Me.chbDigitalEingang2.Size = New System.Drawing.Size(39, 17)
        Me.chbDigitalEingang2.TabIndex = 1
        Me.chbDigitalEingang2.Text = "E2"
        '
        'chbDigitalEingang1
        '
        Me.chbDigitalEingang1.AutoCheck = False
        Me.chbDigitalEingang1.AutoSize = True
        Me.chbDigitalEingang1.Location = New System.Drawing.Point(6, 19)
        Me.chbDigitalEingang1.Name = "chbDigitalEingang1"
        Me.chbDigitalEingang1.Size = New System.Drawing.Size(39, 17)
        Me.chbDigitalEingang1.TabIndex = 0
        Me.chbDigitalEingang1.Text = "E1"
        '
        'grpMotor2
        '
        Me.grpMotor2.Controls.Add(Me.rbtnMotor2Rechtslauf)
        Me.grpMotor2.Controls.Add(Me.rbtnMotor2Linkslauf)
        Me.grpMotor2.Controls.Add(Me.rbtnMotor2Aus)
        Me.grpMotor2.Location = New System.Drawing.Point(96, 19)
        Me.grpMotor2.Name = "grpMotor2"
        Me.grpMotor2.Size = New System.Drawing.Size(84, 86)
        Me.grpMotor2.TabIndex = 1
        Me.grpMotor2.TabStop = False
        Me.grpMotor2.Text = "Motor M2"
        '
        'rbtnMotor2Rechtslauf
        '
        Me.rbtnMotor2Rechtslauf.AutoSize = True
        Me.rbtnMotor2Rechtslauf.Location = New System.Drawing.Point(6, 65)
        Me.rbtnMotor2Rechtslauf.Name = "rbtnMotor2Rechtslauf"
        Me.rbtnMotor2Rechtslauf.Size = New System.Drawing.Size(76, 17)
        Me.rbtnMotor2Rechtslauf.TabIndex = 2
        Me.rbtnMotor2Rechtslauf.Text = "Rechtslauf"
        '
        'rbtnMotor2Linkslauf
        '
        Me.rbtnMotor2Linkslauf.AutoSize = True
        Me.rbtnMotor2Linkslauf.Location = New System.Drawing.Point(6, 42)
        Me.rbtnMotor2Linkslauf.Name = "rbtnMotor2Linkslauf"
        Me.rbtnMotor2Linkslauf.Size = New System.Drawing.Size(67, 17)
        Me.rbtnMotor2Linkslauf.TabIndex = 1
        Me.rbtnMotor2Linkslauf.Text = "Linkslauf"
        '
        'rbtnMotor2Aus
        '
        Me.rbtnMotor2Aus.AutoSize = True
        Me.rbtnMotor2Aus.Checked = True
        Me.rbtnMotor2Aus.Location = New System.Drawing.Point(6, 19)
        Me.rbtnMotor2Aus.Name = "rbtnMotor2Aus"
        Me.rbtnMotor2Aus.Size = New System.Drawing.Size(43, 17)
        Me.rbtnMotor2Aus.TabIndex = 0
        Me.rbtnMotor2Aus.TabStop = True
        Me.rbtnMotor2Aus.Text = "Aus"
        '
        'grpMotor3
        '
        Me.grpMotor3.Controls.Add(Me.rbtnMotor3Rechtslauf)
        Me.grpMotor3.Controls.Add(Me.rbtnMotor3Linkslauf)
        Me.grpMotor3.Controls.Add(Me.rbtnMotor3Aus)
        Me.grpMotor3.Location = New System.Drawing.Point(186, 19)
        Me.grpMotor3.Name = "grpMotor3"
        Me.grpMotor3.Size = New System.Drawing.Size(84, 86)
        Me.grpMotor3.TabIndex = 2
        Me.grpMotor3.TabStop = False
        Me.grpMotor3.Text = "Motor M3"
        '
        'rbtnMotor3Rechtslauf
        '
        Me.rbtnMotor3Rechtslauf.AutoSize = True
        Me.rbtnMotor3Rechtslauf.Location = New System.Drawing.Point(6, 65)
        Me.rbtnMotor3Rechtslauf.Name = "rbtnMotor3Rechtslauf"
        Me.rbtnMotor3Rechtslauf.Size = New System.Drawing.Size(76, 17)
        Me.rbtnMotor3Rechtslauf.TabIndex = 2
        Me.rbtnMotor3Rechtslauf.Text = "Rechtslauf"
        '
        'rbtnMotor3Linkslauf
        '
        Me.rbtnMotor3Linkslauf.AutoSize = True
        Me.rbtnMotor3Linkslauf.Location = New System.Drawing.Point(6, 42)
        Me.rbtnMotor3Linkslauf.Name = "rbtnMotor3Linkslauf"
        Me.rbtnMotor3Linkslauf.Size = New System.Drawing.Size(67, 17)
        Me.rbtnMotor3Linkslauf.TabIndex = 1
        Me.rbtnMotor3Linkslauf.Text = "Linkslauf"
        '
        'rbtnMotor3Aus
        '
        Me.rbtnMotor3Aus.AutoSize = True
        Me.rbtnMotor3Aus.Checked = True
        Me.rbtnMotor3Aus.Location = New System.Drawing.Point(6, 19)
        Me.rbtnMotor3Aus.Name = "rbtnMotor3Aus"
        Me.rbtnMotor3Aus.Size = New System.Drawing.Size(43, 17)
        Me.rbtnMotor3Aus.TabIndex = 0
        Me.rbtnMotor3Aus.TabStop = True
        Me.rbtnMotor3Aus.Text = "Aus"
        '
        'grpMotor4
        '
        Me.grpMotor4.Controls.Add(Me.rbtnMotor4Rechtslauf)
        Me.grpMotor4.Controls.Add(Me.rbtnMotor4Linkslauf)
        Me.grpMotor4.Controls.Add(Me.rbtnMotor4Aus)
        Me.grpMotor4.Location = New System.Drawing.Point(276, 19)
        Me.grpMotor4.Name = "grpMotor4"
        Me.grpMotor4.Size = New System.Drawing.Size(84, 86)
        Me.grpMotor4.TabIndex = 3
        Me.grpMotor4.TabStop = False
        Me.grpMotor4.Text = "Motor M4"
        '
        'rbtnMotor4Rechtslauf
        '
        Me.rbtnMotor4Rechtslauf.AutoSize = True
        Me.rbtnMotor4Rechtslauf.Location = New System.Drawing.Point(6, 65)
        Me.rbtnMotor4Rechtslauf.Name = "rbtnMotor4Rechtslauf"
        Me.rbtnMotor4Rechtslauf.Size = New System.Drawing.Size(76, 17)
        Me.rbtnMotor4Rechtslauf.TabIndex = 2
        Me.rbtnMotor4Rechtslauf.Text = "Rechtslauf"
        '
        'rbtnMotor4Linkslauf
        '
        Me.rbtnMotor4Linkslauf.AutoSize = True
        Me.rbtnMotor4Linkslauf.Location = New System.Drawing.Point(6, 42)
        Me.rbtnMotor4Linkslauf.Name = "rbtnMotor4Linkslauf"
        Me.rbtnMotor4Linkslauf.Size = New System.Drawing.Size(67, 17)
        Me.rbtnMotor4Linkslauf.TabIndex = 1
        Me.rbtnMotor4Linkslauf.Text = "Linkslauf"
        '
        'rbtnMotor4Aus
        '
        Me.rbtnMotor4Aus.AutoSize = True
        Me.rbtnMotor4Aus.Checked = True
        Me.rbtnMotor4Aus.Location = New System.Drawing.Point(6, 19)
        Me.rbtnMotor4Aus.Name = "rbtnMotor4Aus"
        Me.rbtnMotor4Aus.Size = New System.Drawing.Size(43, 17)
        Me.rbtnMotor4Aus.TabIndex = 0
        Me.rbtnMotor4Aus.TabStop = True
        Me.rbtnMotor4Aus.Text = "Aus"
        '
        'grpSlaveInterface
        '
        Me.grpSlaveInterface.Controls.Add(Me.grpDigitalEingaenge9bis16)
        Me.grpSlaveInterface.Controls.Add(Me.grpMotor6)
        Me.grpSlaveInterface.Controls.Add(Me.grpMotor7)
        Me.grpSlaveInterface.Controls.Add(Me.grpMotor8)
        Me.grpSlaveInterface.Controls.Add(Me.grpMotor5)
        Me.grpSlaveInterface.Location = New System.Drawing.Point(384, 12)
        Me.grpSlaveInterface.Name = "grpSlaveInterface"
        Me.grpSlaveInterface.Size = New System.Drawing.Size(366, 227)
        Me.grpSlaveInterface.TabIndex = 1
        Me.grpSlaveInterface.TabStop = False
        Me.grpSlaveInterface.Text = "Slave-Interface"
        '
        'grpDigitalEingaenge9bis16
        '
        Me.grpDigitalEingaenge9bis16.Controls.Add(Me.chbDigitalEingang15)
        Me.grpDigitalEingaenge9bis16.Controls.Add(Me.chbDigitalEingang14)
        Me.grpDigitalEingaenge9bis16.Controls.Add(Me.chbDigitalEingang13)
        Me.grpDigitalEingaenge9bis16.Controls.Add(Me.chbDigitalEingang11)
        Me.grpDigitalEingaenge9bis16.Controls.Add(Me.chbDigitalEingang12)
        Me.grpDigitalEingaenge9bis16.Controls.Add(Me.chbDigitalEingang10)
        Me.grpDigitalEingaenge9bis16.Controls.Add(Me.chbDigitalEingang9)
        Me.grpDigitalEingaenge9bis16.Controls.Add(Me.chbDigitalEingang16)
        Me.grpDigitalEingaenge9bis16.Location = New System.Drawing.Point(6, 111)
        Me.grpDigitalEingaenge9bis16.Name = "grpDigitalEingaenge9bis16"
        Me.grpDigitalEingaenge9bis16.Size = New System.Drawing.Size(108, 109)
        Me.grpDigitalEingaenge9bis16.TabIndex = 4
        Me.grpDigitalEingaenge9bis16.TabStop = False
        Me.grpDigitalEingaenge9bis16.Text = "Digitaleingänge"
        '
        'chbDigitalEingang15
        '
        Me.chbDigitalEingang15.AutoCheck = False
        Me.chbDigitalEingang15.AutoSize = True
        Me.chbDigitalEingang15.Location = New System.Drawing.Point(57, 65)
        Me.chbDigitalEingang15.Name = "chbDigitalEingang15"
        Me.chbDigitalEingang15.Size = New System.Drawing.Size(45, 17)
        Me.chbDigitalEingang15.TabIndex = 6
        Me.chbDigitalEingang15.Text = "E15"
        '
        'chbDigitalEingang14
        '
        Me.chbDigitalEingang14.AutoCheck = False
        Me.chbDigitalEingang14.AutoSize = True
        Me.chbDigitalEingang14.Location = New System.Drawing.Point(57, 42)
        Me.chbDigitalEingang14.Name = "chbDigitalEingang14"
        Me.chbDigitalEingang14.Size = New System.Drawing.Size(45, 17)
        Me.chbDigitalEingang14.TabIndex = 5
        Me.chbDigitalEingang14.Text = "E14"
        '
        'chbDigitalEingang13
        '
        Me.chbDigitalEingang13.AutoCheck = False
        Me.chbDigitalEingang13.AutoSize = True
        Me.chbDigitalEingang13.Location = New System.Drawing.Point(57, 19)
        Me.chbDigitalEingang13.Name = "chbDigitalEingang13"
        Me.chbDigitalEingang13.Size = New System.Drawing.Size(45, 17)
        Me.chbDigitalEingang13.TabIndex = 4
        Me.chbDigitalEingang13.Text = "E13"
        '
        'chbDigitalEingang11
        '
        Me.chbDigitalEingang11.AutoCheck = False
        Me.chbDigitalEingang11.AutoSize = True
        Me.chbDigitalEingang11.Location = New System.Drawing.Point(6, 65)
        Me.chbDigitalEingang11.Name = "chbDigitalEingang11"
        Me.chbDigitalEingang11.Size = New System.Drawing.Size(45, 17)
        Me.chbDigitalEingang11.TabIndex = 2
        Me.chbDigitalEingang11.Text = "E11"
        '
        'chbDigitalEingang12
        '
        Me.chbDigitalEingang12.AutoCheck = False
        Me.chbDigitalEingang12.AutoSize = True
        Me.chbDigitalEingang12.Location = New System.Drawing.Point(6, 88)
        Me.chbDigitalEingang12.Name = "chbDigitalEingang12"
        Me.chbDigitalEingang12.Size = New System.Drawing.Size(45, 17)
        Me.chbDigitalEingang12.TabIndex = 3
        Me.chbDigitalEingang12.Text = "E12"
        '
        'chbDigitalEingang10
        '
        Me.chbDigitalEingang10.AutoCheck = False
        Me.chbDigitalEingang10.AutoSize = True
        Me.chbDigitalEingang10.Location = New System.Drawing.Point(6, 42)
        Me.chbDigitalEingang10.Name = "chbDigitalEingang10"
        Me.chbDigitalEingang10.Size = New System.Drawing.Size(45, 17)
        Me.chbDigitalEingang10.TabIndex = 1
        Me.chbDigitalEingang10.Text = "E10"
        '
        'chbDigitalEingang9
        '
        Me.chbDigitalEingang9.AutoCheck = False
        Me.chbDigitalEingang9.AutoSize = True
        Me.chbDigitalEingang9.Location = New System.Drawing.Point(6, 19)
        Me.chbDigitalEingang9.Name = "chbDigitalEingang9"
        Me.chbDigitalEingang9.Size = New System.Drawing.Size(39, 17)
        Me.chbDigitalEingang9.TabIndex = 0
        Me.chbDigitalEingang9.Text = "E9"
        '
        'chbDigitalEingang16
        '
        Me.chbDigitalEingang16.AutoCheck = False
        Me.chbDigitalEingang16.AutoSize = True
        Me.chbDigitalEingang16.Location = New System.Drawing.Point(57, 88)
        Me.chbDigitalEingang16.Name = "chbDigitalEingang16"
        Me.chbDigitalEingang16.Size = New System.Drawing.Size(45, 17)
        Me.chbDigitalEingang16.TabIndex = 7
        Me.chbDigitalEingang16.Text = "E16"
        '
        'grpMotor6
        '
        Me.grpMotor6.Controls.Add(Me.rbtnMotor6Rechtslauf)
        Me.grpMotor6.Controls.Add(Me.rbtnMotor6Linkslauf)
        Me.grpMotor6.Controls.Add(Me.rbtnMotor6Aus)
        Me.grpMotor6.Location = New System.Drawing.Point(96, 19)
        Me.grpMotor6.Name = "grpMotor6"
        Me.grpMotor6.Size = New System.Drawing.Size(84, 86)
        Me.grpMotor6.TabIndex = 1
        Me.grpMotor6.TabStop = False
        Me.grpMotor6.Text = "Motor M6"
        '
        'rbtnMotor6Rechtslauf
        '
        Me.rbtnMotor6Rechtslauf.AutoSize = True
        Me.rbtnMotor6Rechtslauf.Location = New System.Drawing.Point(6, 65)
        Me.rbtnMotor6Rechtslauf.Name = "rbtnMotor6Rechtslauf"
        Me.rbtnMotor6Rechtslauf.Size = New System.Drawing.Size(76, 17)
        Me.rbtnMotor6Rechtslauf.TabIndex = 2
        Me.rbtnMotor6Rechtslauf.Text = "Rechtslauf"
        '
        'rbtnMotor6Linkslauf
        '
        Me.rbtnMotor6Linkslauf.AutoSize = True
        Me.rbtnMotor6Linkslauf.Location = New System.Drawing.Point(6, 42)
        Me.rbtnMotor6Linkslauf.Name = "rbtnMotor6Linkslauf"
        Me.rbtnMotor6Linkslauf.Size = New System.Drawing.Size(67, 17)
        Me.rbtnMotor6Linkslauf.TabIndex = 1
        Me.rbtnMotor6Linkslauf.Text = "Linkslauf"
        '
        'rbtnMotor6Aus
        '
        Me.rbtnMotor6Aus.AutoSize = True
        Me.rbtnMotor6Aus.Checked = True
        Me.rbtnMotor6Aus.Location = New System.Drawing.Point(6, 19)
        Me.rbtnMotor6Aus.Name = "rbtnMotor6Aus"
        Me.rbtnMotor6Aus.Size = New System.Drawing.Size(43, 17)
        Me.rbtnMotor6Aus.TabIndex = 0
        Me.rbtnMotor6Aus.TabStop = True
        Me.rbtnMotor6Aus.Text = "Aus"
        '
        'grpMotor7
        '
        Me.grpMotor7.Controls.Add(Me.rbtnMotor7Rechtslauf)
        Me.grpMotor7.Controls.Add(Me.rbtnMotor7Linkslauf)
        Me.grpMotor7.Controls.Add(Me.rbtnMotor7Aus)
        Me.grpMotor7.Location = New System.Drawing.Point(186, 19)
        Me.grpMotor7.Name = "grpMotor7"
        Me.grpMotor7.Size = New System.Drawing.Size(84, 86)
        Me.grpMotor7.TabIndex = 2
        Me.grpMotor7.TabStop = False
        Me.grpMotor7.Text = "Motor M7"
        '
        'rbtnMotor7Rechtslauf
        '
        Me.rbtnMotor7Rechtslauf.AutoSize = True
        Me.rbtnMotor7Rechtslauf.Location = New System.Drawing.Point(6, 65)
        Me.rbtnMotor7Rechtslauf.Name = "rbtnMotor7Rechtslauf"
        Me.rbtnMotor7Rechtslauf.Size = New System.Drawing.Size(76, 17)
        Me.rbtnMotor7Rechtslauf.TabIndex = 2
        Me.rbtnMotor7Rechtslauf.Text = "Rechtslauf"
        '
        'rbtnMotor7Linkslauf
        '
        Me.rbtnMotor7Linkslauf.AutoSize = True
        Me.rbtnMotor7Linkslauf.Location = New System.Drawing.Point(6, 42)
        Me.rbtnMotor7Linkslauf.Name = "rbtnMotor7Linkslauf"
        Me.rbtnMotor7Linkslauf.Size = New System.Drawing.Size(67, 17)
        Me.rbtnMotor7Linkslauf.TabIndex = 1
        Me.rbtnMotor7Linkslauf.Text = "Linkslauf"
        '
        'rbtnMotor7Aus
        '
        Me.rbtnMotor7Aus.AutoSize = True
        Me.rbtnMotor7Aus.Checked = True
        Me.rbtnMotor7Aus.Location = New System.Drawing.Point(6, 19)
        Me.rbtnMotor7Aus.Name = "rbtnMotor7Aus"
        Me.rbtnMotor7Aus.Size = New System.Drawing.Size(43, 17)
        Me.rbtnMotor7Aus.TabIndex = 0
        Me.rbtnMotor7Aus.TabStop = True
        Me.rbtnMotor7Aus.Text = "Aus"
        '
        'grpMotor8
        '
        Me.grpMotor8.Controls.Add(Me.rbtnMotor8Rechtslauf)
        Me.grpMotor8.Controls.Add(Me.rbtnMotor8Linkslauf)
        Me.grpMotor8.Controls.Add(Me.rbtnMotor8Aus)
        Me.grpMotor8.Location = New System.Drawing.Point(276, 19)
        Me.grpMotor8.Name = "grpMotor8"
        Me.grpMotor8.Size = New System.Drawing.Size(84, 86)
        Me.grpMotor8.TabIndex = 3
        Me.grpMotor8.TabStop = False
        Me.grpMotor8.Text = "Motor M8"
        '
        'rbtnMotor8Rechtslauf
        '
        Me.rbtnMotor8Rechtslauf.AutoSize = True
        Me.rbtnMotor8Rechtslauf.Location = New System.Drawing.Point(6, 65)
        Me.rbtnMotor8Rechtslauf.Name = "rbtnMotor8Rechtslauf"
        Me.rbtnMotor8Rechtslauf.Size = New System.Drawing.Size(76, 17)
        Me.rbtnMotor8Rechtslauf.TabIndex = 2
        Me.rbtnMotor8Rechtslauf.Text = "Rechtslauf"
        '
        'rbtnMotor8Linkslauf
        '
        Me.rbtnMotor8Linkslauf.AutoSize = True
        Me.rbtnMotor8Linkslauf.Location = New System.Drawing.Point(6, 42)
        Me.rbtnMotor8Linkslauf.Name = "rbtnMotor8Linkslauf"
        Me.rbtnMotor8Linkslauf.Size = New System.Drawing.Size(67, 17)
        Me.rbtnMotor8Linkslauf.TabIndex = 1
        Me.rbtnMotor8Linkslauf.Text = "Linkslauf"
        '
        'rbtnMotor8Aus
        '
        Me.rbtnMotor8Aus.AutoSize = True
        Me.rbtnMotor8Aus.Checked = True
        Me.rbtnMotor8Aus.Location = New System.Drawing.Point(6, 19)
        Me.rbtnMotor8Aus.Name = "rbtnMotor8Aus"
        Me.rbtnMotor8Aus.Size = New System.Drawing.Size(43, 17)
        Me.rbtnMotor8Aus.TabIndex = 0
        Me.rbtnMotor8Aus.TabStop = True
        Me.rbtnMotor8Aus.Text = "Aus"
        '
        'grpMotor5
        '
        Me.grpMotor5.Controls.Add(Me.rbtnMotor5Rechtslauf)
        Me.grpMotor5.Controls.Add(Me.rbtnMotor5Linkslauf)
        Me.grpMotor5.Controls.Add(Me.rbtnMotor5Aus)
        Me.grpMotor5.Location = New System.Drawing.Point(6, 19)
        Me.grpMotor5.Name = "grpMotor5"
        Me.grpMotor5.Size = New System.Drawing.Size(84, 86)
        Me.grpMotor5.TabIndex = 0
        Me.grpMotor5.TabStop = False
        Me.grpMotor5.Text = "Motor M5"
        '
        'rbtnMotor5Rechtslauf
        '
        Me.rbtnMotor5Rechtslauf.AutoSize = True
        Me.rbtnMotor5Rechtslauf.Location = New System.Drawing.Point(6, 65)
        Me.rbtnMotor5Rechtslauf.Name = "rbtnMotor5Rechtslauf"
        Me.rbtnMotor5Rechtslauf.Size = New System.Drawing.Size(76, 17)
        Me.rbtnMotor5Rechtslauf.TabIndex = 2
        Me.rbtnMotor5Rechtslauf.Text = "Rechtslauf"
        '
        'rbtnMotor5Linkslauf
        '
        Me.rbtnMotor5Linkslauf.AutoSize = True
        Me.rbtnMotor5Linkslauf.Location = New System.Drawing.Point(6, 42)
        Me.rbtnMotor5Linkslauf.Name = "rbtnMotor5Linkslauf"
        Me.rbtnMotor5Linkslauf.Size = New System.Drawing.Size(67, 17)
        Me.rbtnMotor5Linkslauf.TabIndex = 1
        Me.rbtnMotor5Linkslauf.Text = "Linkslauf"
        '
        'rbtnMotor5Aus
        '
        Me.rbtnMotor5Aus.AutoSize = True
        Me.rbtnMotor5Aus.Checked = True
        Me.rbtnMotor5Aus.Location = New System.Drawing.Point(6, 19)
        Me.rbtnMotor5Aus.Name = "rbtnMotor5Aus"
        Me.rbtnMotor5Aus.Size = New System.Drawing.Size(43, 17)
        Me.rbtnMotor5Aus.TabIndex = 0
        Me.rbtnMotor5Aus.TabStop = True
        Me.rbtnMotor5Aus.Text = "Aus"
        '
        'm_timerRefreshInterfaces
        '
        Me.m_timerRefreshInterfaces.Interval = 200
        '
        'btnAlleMotorenAbschalten
        '
        Me.btnAlleMotorenAbschalten.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAlleMotorenAbschalten.Location = New System.Drawing.Point(519, 247)
        Me.btnAlleMotorenAbschalten.Name = "btnAlleMotorenAbschalten"
        Me.btnAlleMotorenAbschalten.Size = New System.Drawing.Size(150, 23)
        Me.btnAlleMotorenAbschalten.TabIndex = 3
        Me.btnAlleMotorenAbschalten.Text = "&Alle Motoren abschalten"
        '
        'lblFTToolboxVersion
        '
        Me.lblFTToolboxVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFTToolboxVersion.AutoSize = True
        Me.lblFTToolboxVersion.Location = New System.Drawing.Point(9, 252)
        Me.lblFTToolboxVersion.Name = "lblFTToolboxVersion"
        Me.lblFTToolboxVersion.Size = New System.Drawing.Size(323, 13)
        Me.lblFTToolboxVersion.TabIndex = 2
        Me.lblFTToolboxVersion.Text = "FTToolbox Version: {HAUPTVERSIONNR}.{NEBENVERSIONNR}"
        '
        'FormFTInterfacesDiagnose
        '
        Me.AcceptButton = Me.btnSchliessen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnSchliessen
        Me.ClientSize = New System.Drawing.Size(762, 282)
        Me.Controls.Add(Me.lblFTToolboxVersion)
        Me.Controls.Add(Me.btnAlleMotorenAbschalten)
        Me.Controls.Add(Me.grpSlaveInterface)
        Me.Controls.Add(Me.grpMasterInterface)
        Me.Controls.Add(Me.btnSchliessen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormFTInterfacesDiagnose"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.grpMotor1.ResumeLayout(False)
        Me.grpMotor1.PerformLayout()
        Me.grpMasterInterface.ResumeLayout(False)
        Me.grpParalleleSchnittstelle.ResumeLayout(False)
        Me.grpParalleleSchnittstelle.PerformLayout()
        Me.grpAnalogEingaenge.ResumeLayout(False)
        Me.grpAnalogEingaenge.PerformLayout()
        Me.grpDigitalEingaenge1bis8.ResumeLayout(False)
        Me.grpDigitalEingaenge1bis8.PerformLayout()
        Me.grpMotor2.ResumeLayout(False)
        Me.grpMotor2.PerformLayout()
        Me.grpMotor3.ResumeLayout(False)
        Me.grpMotor3.PerformLayout()
        Me.grpMotor4.ResumeLayout(False)
        Me.grpMotor4.PerformLayout()
        Me.grpSlaveInterface.ResumeLayout(False)
        Me.grpDigitalEingaenge9bis16.ResumeLayout(False)
        Me.grpDigitalEingaenge9bis16.PerformLayout()
        Me.grpMotor6.ResumeLayout(False)
        Me.grpMotor6.PerformLayout()
        Me.grpMotor7.ResumeLayout(False)
        Me.grpMotor7.PerformLayout()
        Me.grpMotor8.ResumeLayout(False)
        Me.grpMotor8.PerformLayout()
        Me.grpMotor5.ResumeLayout(False)
        Me.grpMotor5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnSchliessen As System.Windows.Forms.Button
    Private WithEvents grpMotor1 As System.Windows.Forms.GroupBox
    Private WithEvents grpMasterInterface As System.Windows.Forms.GroupBox
    Private WithEvents rbtnMotor1Aus As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor1Rechtslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor1Linkslauf As System.Windows.Forms.RadioButton
    Private WithEvents grpMotor2 As System.Windows.Forms.GroupBox
    Private WithEvents rbtnMotor2Rechtslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor2Linkslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor2Aus As System.Windows.Forms.RadioButton
    Private WithEvents grpMotor3 As System.Windows.Forms.GroupBox
    Private WithEvents rbtnMotor3Rechtslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor3Linkslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor3Aus As System.Windows.Forms.RadioButton
    Private WithEvents grpMotor4 As System.Windows.Forms.GroupBox
    Private WithEvents rbtnMotor4Rechtslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor4Linkslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor4Aus As System.Windows.Forms.RadioButton
    Private WithEvents grpSlaveInterface As System.Windows.Forms.GroupBox
    Private WithEvents grpMotor6 As System.Windows.Forms.GroupBox
    Private WithEvents rbtnMotor6Rechtslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor6Linkslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor6Aus As System.Windows.Forms.RadioButton
    Private WithEvents grpMotor7 As System.Windows.Forms.GroupBox
    Private WithEvents rbtnMotor7Rechtslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor7Linkslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor7Aus As System.Windows.Forms.RadioButton
    Private WithEvents grpMotor8 As System.Windows.Forms.GroupBox
    Private WithEvents rbtnMotor8Rechtslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor8Linkslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor8Aus As System.Windows.Forms.RadioButton
    Private WithEvents grpMotor5 As System.Windows.Forms.GroupBox
    Private WithEvents rbtnMotor5Rechtslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor5Linkslauf As System.Windows.Forms.RadioButton
    Private WithEvents rbtnMotor5Aus As System.Windows.Forms.RadioButton
    Private WithEvents grpDigitalEingaenge1bis8 As System.Windows.Forms.GroupBox
    Private WithEvents chbDigitalEingang1 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang8 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang7 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang6 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang5 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang3 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang4 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang2 As System.Windows.Forms.CheckBox
    Private WithEvents grpDigitalEingaenge9bis16 As System.Windows.Forms.GroupBox
    Private WithEvents chbDigitalEingang16 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang15 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang14 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang13 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang11 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang12 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang10 As System.Windows.Forms.CheckBox
    Private WithEvents chbDigitalEingang9 As System.Windows.Forms.CheckBox
    Private WithEvents grpAnalogEingaenge As System.Windows.Forms.GroupBox
    Private WithEvents lblAnalogEingang1 As System.Windows.Forms.Label
    Private WithEvents txtAnalogEingang2 As System.Windows.Forms.TextBox
    Private WithEvents lblAnalogEingang2 As System.Windows.Forms.Label
    Private WithEvents txtAnalogEingang1 As System.Windows.Forms.TextBox
    Private WithEvents m_timerRefreshInterfaces As System.Windows.Forms.Timer
    Private WithEvents btnAlleMotorenAbschalten As System.Windows.Forms.Button
    Private WithEvents grpParalleleSchnittstelle As System.Windows.Forms.GroupBox
    Private WithEvents txtLPTAnschlussNr As System.Windows.Forms.TextBox
    Private WithEvents lblLPTAnschlussNr As System.Windows.Forms.Label
    Private WithEvents txtLPTBasisPortAdresseHex As System.Windows.Forms.TextBox
    Private WithEvents lblLPTBasisPortAdresse As System.Windows.Forms.Label
    Private WithEvents lblFTToolboxVersion As System.Windows.Forms.Label
End Class
