Namespace OBDEFEN54
Partial Friend Class frmAssist
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssist))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picMailJapan = New System.Windows.Forms.PictureBox()
        Me.picMailAsia = New System.Windows.Forms.PictureBox()
        Me.picMailAustralia = New System.Windows.Forms.PictureBox()
        Me.picMailIndia1 = New System.Windows.Forms.PictureBox()
        Me.picMailIndia2 = New System.Windows.Forms.PictureBox()
        Me.picMailIndia0 = New System.Windows.Forms.PictureBox()
        Me.picMailLatinAmerica = New System.Windows.Forms.PictureBox()
        Me.picMailArles1 = New System.Windows.Forms.PictureBox()
        Me.picMailUK0 = New System.Windows.Forms.PictureBox()
        Me.picMailCanada = New System.Windows.Forms.PictureBox()
        Me.picMailUS = New System.Windows.Forms.PictureBox()
        Me.picMailMiddleEast = New System.Windows.Forms.PictureBox()
        Me.picMailItaly = New System.Windows.Forms.PictureBox()
        Me.picMailCIS = New System.Windows.Forms.PictureBox()
        Me.picMailArles0 = New System.Windows.Forms.PictureBox()
        Me.picMailBrno = New System.Windows.Forms.PictureBox()
        Me.picMailSpain = New System.Windows.Forms.PictureBox()
        Me.picMailGermany = New System.Windows.Forms.PictureBox()
        Me.picMailUK1 = New System.Windows.Forms.PictureBox()
        Me.picMailItaly2 = New System.Windows.Forms.PictureBox()
        Me.picMailBelgium = New System.Windows.Forms.PictureBox()
        Me.picMailTaiwan = New System.Windows.Forms.PictureBox()
        Me.picMailSingapore = New System.Windows.Forms.PictureBox()
        Me.picMailKorea = New System.Windows.Forms.PictureBox()
        Me.picMailUK2 = New System.Windows.Forms.PictureBox()
        Me.fraAsia = New System.Windows.Forms.GroupBox()
        Me.cmdAsiaClose = New System.Windows.Forms.Button()
        Me.fraMailAsia = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_20 = New System.Windows.Forms.TextBox()
        Me.fraMailSingapore = New System.Windows.Forms.GroupBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.fraMailTaiwan = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.fraMailJapan = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_19 = New System.Windows.Forms.TextBox()
        Me.fraMailKorea = New System.Windows.Forms.GroupBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.fraTerAsia = New System.Windows.Forms.GroupBox()
        Me.btnTerAsia11 = New System.Windows.Forms.Button()
        Me.btnTerAsia12 = New System.Windows.Forms.Button()
        Me.btnTerAsia13 = New System.Windows.Forms.Button()
        Me.btnTerAsia10 = New System.Windows.Forms.Button()
        Me.btnTerAsia9 = New System.Windows.Forms.Button()
        Me.btnTerAsia8 = New System.Windows.Forms.Button()
        Me.btnTerAsia7 = New System.Windows.Forms.Button()
        Me.btnTerAsia6 = New System.Windows.Forms.Button()
        Me.btnTerAsia4 = New System.Windows.Forms.Button()
        Me.btnTerAsia3 = New System.Windows.Forms.Button()
        Me.btnTerAsia2 = New System.Windows.Forms.Button()
        Me.btnTerAsia1 = New System.Windows.Forms.Button()
        Me.btnTerAsia0 = New System.Windows.Forms.Button()
        Me.btnTerAsia5 = New System.Windows.Forms.Button()
        Me.fraAustralia = New System.Windows.Forms.GroupBox()
        Me.fraMailAustralia = New System.Windows.Forms.GroupBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.cmdAustraliaClose = New System.Windows.Forms.Button()
        Me.fraIndia = New System.Windows.Forms.GroupBox()
        Me.fraCountry24 = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_6 = New System.Windows.Forms.TextBox()
        Me.fraCountry26 = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_8 = New System.Windows.Forms.TextBox()
        Me.cmdIndiaClose = New System.Windows.Forms.Button()
        Me.fraCountry22 = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_9 = New System.Windows.Forms.TextBox()
        Me.fraLatinAm = New System.Windows.Forms.GroupBox()
        Me.fraCountry25 = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_4 = New System.Windows.Forms.TextBox()
        Me.cmdLatinAmClose = New System.Windows.Forms.Button()
        Me.fraAfrica = New System.Windows.Forms.GroupBox()
        Me.fraSouthAfrica = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_23 = New System.Windows.Forms.TextBox()
        Me.cmdAfricaClose = New System.Windows.Forms.Button()
        Me.fraOtherAfrica = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_24 = New System.Windows.Forms.TextBox()
        Me.fraIsrael = New System.Windows.Forms.GroupBox()
        Me.cmdIsraelClose = New System.Windows.Forms.Button()
        Me.fraCountry23 = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_5 = New System.Windows.Forms.TextBox()
        Me.fraNorthAm = New System.Windows.Forms.GroupBox()
        Me.fraCountry1 = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_1 = New System.Windows.Forms.TextBox()
        Me.fraCountry0 = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_0 = New System.Windows.Forms.TextBox()
        Me.cmdNorthAmClose = New System.Windows.Forms.Button()
        Me.fraMidEast = New System.Windows.Forms.GroupBox()
        Me.cmdMidEastClose = New System.Windows.Forms.Button()
        Me.fraTerr = New System.Windows.Forms.Panel()
        Me.btnTerr12 = New System.Windows.Forms.Button()
        Me.btnTerr0 = New System.Windows.Forms.Button()
        Me.btnTerr1 = New System.Windows.Forms.Button()
        Me.btnTerr2 = New System.Windows.Forms.Button()
        Me.btnTerr3 = New System.Windows.Forms.Button()
        Me.btnTerr4 = New System.Windows.Forms.Button()
        Me.btnTerr5 = New System.Windows.Forms.Button()
        Me.btnTerr6 = New System.Windows.Forms.Button()
        Me.btnTerr7 = New System.Windows.Forms.Button()
        Me.btnTerr8 = New System.Windows.Forms.Button()
        Me.btnTerr9 = New System.Windows.Forms.Button()
        Me.btnTerr10 = New System.Windows.Forms.Button()
        Me.btnTerr11 = New System.Windows.Forms.Button()
        Me.fraMiddleEastMail = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_3 = New System.Windows.Forms.TextBox()
        Me.fraEurope = New System.Windows.Forms.GroupBox()
        Me.fraTerrEur = New System.Windows.Forms.Panel()
        Me.btnTerrEur11 = New System.Windows.Forms.Button()
        Me.btnTerrEur10 = New System.Windows.Forms.Button()
        Me.btnTerrEur8 = New System.Windows.Forms.Button()
        Me.btnTerrEur7 = New System.Windows.Forms.Button()
        Me.btnTerrEur6 = New System.Windows.Forms.Button()
        Me.btnTerrEur5 = New System.Windows.Forms.Button()
        Me.btnTerrEur4 = New System.Windows.Forms.Button()
        Me.btnTerrEur3 = New System.Windows.Forms.Button()
        Me.btnTerrEur2 = New System.Windows.Forms.Button()
        Me.btnTerrEur1 = New System.Windows.Forms.Button()
        Me.btnTerrEur0 = New System.Windows.Forms.Button()
        Me.btnTerrEur12 = New System.Windows.Forms.Button()
        Me.btnTerrEur13 = New System.Windows.Forms.Button()
        Me.btnTerrEur14 = New System.Windows.Forms.Button()
        Me.btnTerrEur15 = New System.Windows.Forms.Button()
        Me.btnTerrEur16 = New System.Windows.Forms.Button()
        Me.btnTerrEur17 = New System.Windows.Forms.Button()
        Me.btnTerrEur9 = New System.Windows.Forms.Button()
        Me.btnTerrEur18 = New System.Windows.Forms.Button()
        Me.btnTerrEur19 = New System.Windows.Forms.Button()
        Me.cmdEuropeClose = New System.Windows.Forms.Button()
        Me.fraUK = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_11 = New System.Windows.Forms.TextBox()
        Me.fraItaly = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_14 = New System.Windows.Forms.TextBox()
        Me.fraFrance = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_16 = New System.Windows.Forms.TextBox()
        Me.fraSpain = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_15 = New System.Windows.Forms.TextBox()
        Me.fraRussia = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_13 = New System.Windows.Forms.TextBox()
        Me.fraGermany = New System.Windows.Forms.GroupBox()
        Me._txtLoc1_10 = New System.Windows.Forms.TextBox()
        Me.fraCentralEurope = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._txtLoc1_12 = New System.Windows.Forms.TextBox()
        Me.fraBelgium = New System.Windows.Forms.GroupBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.btnCountry0 = New System.Windows.Forms.Button()
        Me.btnCountry1 = New System.Windows.Forms.Button()
        Me.btnCountry2 = New System.Windows.Forms.Button()
        Me.btnCountry3 = New System.Windows.Forms.Button()
        Me.btnCountry4 = New System.Windows.Forms.Button()
        Me.btnCountry5 = New System.Windows.Forms.Button()
        Me.btnCountry6 = New System.Windows.Forms.Button()
        Me.btnCountry7 = New System.Windows.Forms.Button()
        Me.btnCountry8 = New System.Windows.Forms.Button()
        Me.btnAssistanceClose = New System.Windows.Forms.Button()
        Me.cmdPakistanClose = New System.Windows.Forms.Button()
        Me.btnCountry9 = New System.Windows.Forms.Button()
        Me.picAssist = New System.Windows.Forms.PictureBox()
        Me.fraPakistan = New System.Windows.Forms.GroupBox()
        Me.fraMailPakistan = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.fraInternet = New System.Windows.Forms.GroupBox()
        Me.btnSchool = New System.Windows.Forms.Button()
        Me.btnContacts = New System.Windows.Forms.Button()
        Me.btnProducts = New System.Windows.Forms.Button()
        Me.btnWebLink = New System.Windows.Forms.Button()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        CType(Me.picMailJapan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailAsia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailAustralia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailIndia1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailIndia2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailIndia0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailLatinAmerica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailArles1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailUK0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailCanada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailUS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailMiddleEast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailItaly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailCIS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailArles0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailBrno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailSpain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailGermany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailUK1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailItaly2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailBelgium, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailTaiwan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailSingapore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailKorea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailUK2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraAsia.SuspendLayout()
        Me.fraMailAsia.SuspendLayout()
        Me.fraMailSingapore.SuspendLayout()
        Me.fraMailTaiwan.SuspendLayout()
        Me.fraMailJapan.SuspendLayout()
        Me.fraMailKorea.SuspendLayout()
        Me.fraTerAsia.SuspendLayout()
        Me.fraAustralia.SuspendLayout()
        Me.fraMailAustralia.SuspendLayout()
        Me.fraIndia.SuspendLayout()
        Me.fraCountry24.SuspendLayout()
        Me.fraCountry26.SuspendLayout()
        Me.fraCountry22.SuspendLayout()
        Me.fraLatinAm.SuspendLayout()
        Me.fraCountry25.SuspendLayout()
        Me.fraAfrica.SuspendLayout()
        Me.fraSouthAfrica.SuspendLayout()
        Me.fraOtherAfrica.SuspendLayout()
        Me.fraIsrael.SuspendLayout()
        Me.fraCountry23.SuspendLayout()
        Me.fraNorthAm.SuspendLayout()
        Me.fraCountry1.SuspendLayout()
        Me.fraCountry0.SuspendLayout()
        Me.fraMidEast.SuspendLayout()
        Me.fraTerr.SuspendLayout()
        Me.fraMiddleEastMail.SuspendLayout()
        Me.fraEurope.SuspendLayout()
        Me.fraTerrEur.SuspendLayout()
        Me.fraUK.SuspendLayout()
        Me.fraItaly.SuspendLayout()
        Me.fraFrance.SuspendLayout()
        Me.fraSpain.SuspendLayout()
        Me.fraRussia.SuspendLayout()
        Me.fraGermany.SuspendLayout()
        Me.fraCentralEurope.SuspendLayout()
        Me.fraBelgium.SuspendLayout()
        CType(Me.picAssist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPakistan.SuspendLayout()
        Me.fraMailPakistan.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraInternet.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picMailJapan
        '
        Me.picMailJapan.BackColor = System.Drawing.Color.White
        Me.picMailJapan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailJapan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailJapan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailJapan.Image = CType(resources.GetObject("picMailJapan.Image"), System.Drawing.Image)
        Me.picMailJapan.Location = New System.Drawing.Point(56, 64)
        Me.picMailJapan.Name = "picMailJapan"
        Me.picMailJapan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailJapan.Size = New System.Drawing.Size(224, 25)
        Me.picMailJapan.TabIndex = 95
        Me.picMailJapan.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailJapan, "Mail to: EVROVEL-TOWER® technical support in Japan.")
        '
        'picMailAsia
        '
        Me.picMailAsia.BackColor = System.Drawing.Color.White
        Me.picMailAsia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailAsia.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailAsia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailAsia.Image = CType(resources.GetObject("picMailAsia.Image"), System.Drawing.Image)
        Me.picMailAsia.Location = New System.Drawing.Point(56, 64)
        Me.picMailAsia.Name = "picMailAsia"
        Me.picMailAsia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailAsia.Size = New System.Drawing.Size(232, 25)
        Me.picMailAsia.TabIndex = 97
        Me.picMailAsia.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailAsia, "Mail to: EVROVEL-TOWER® technical support in Korea.")
        '
        'picMailAustralia
        '
        Me.picMailAustralia.BackColor = System.Drawing.Color.White
        Me.picMailAustralia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailAustralia.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailAustralia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailAustralia.Image = CType(resources.GetObject("picMailAustralia.Image"), System.Drawing.Image)
        Me.picMailAustralia.Location = New System.Drawing.Point(56, 72)
        Me.picMailAustralia.Name = "picMailAustralia"
        Me.picMailAustralia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailAustralia.Size = New System.Drawing.Size(240, 25)
        Me.picMailAustralia.TabIndex = 118
        Me.picMailAustralia.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailAustralia, "Mail to: EVROVEL-TOWER® technical support in Australia.")
        '
        'picMailIndia1
        '
        Me.picMailIndia1.BackColor = System.Drawing.Color.White
        Me.picMailIndia1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailIndia1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailIndia1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailIndia1.Image = CType(resources.GetObject("picMailIndia1.Image"), System.Drawing.Image)
        Me.picMailIndia1.Location = New System.Drawing.Point(56, 64)
        Me.picMailIndia1.Name = "picMailIndia1"
        Me.picMailIndia1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailIndia1.Size = New System.Drawing.Size(224, 25)
        Me.picMailIndia1.TabIndex = 116
        Me.picMailIndia1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailIndia1, "Mail to: EVROVEL-TOWER® technical support in India.")
        '
        'picMailIndia2
        '
        Me.picMailIndia2.BackColor = System.Drawing.Color.White
        Me.picMailIndia2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailIndia2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailIndia2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailIndia2.Image = CType(resources.GetObject("picMailIndia2.Image"), System.Drawing.Image)
        Me.picMailIndia2.Location = New System.Drawing.Point(56, 64)
        Me.picMailIndia2.Name = "picMailIndia2"
        Me.picMailIndia2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailIndia2.Size = New System.Drawing.Size(224, 25)
        Me.picMailIndia2.TabIndex = 117
        Me.picMailIndia2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailIndia2, "Mail to: EVROVEL-TOWER® technical support in India.")
        '
        'picMailIndia0
        '
        Me.picMailIndia0.BackColor = System.Drawing.Color.White
        Me.picMailIndia0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailIndia0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailIndia0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailIndia0.Image = CType(resources.GetObject("picMailIndia0.Image"), System.Drawing.Image)
        Me.picMailIndia0.Location = New System.Drawing.Point(56, 64)
        Me.picMailIndia0.Name = "picMailIndia0"
        Me.picMailIndia0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailIndia0.Size = New System.Drawing.Size(224, 25)
        Me.picMailIndia0.TabIndex = 49
        Me.picMailIndia0.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailIndia0, "Mail to: EVROVEL-TOWER® technical support in India.")
        '
        'picMailLatinAmerica
        '
        Me.picMailLatinAmerica.BackColor = System.Drawing.Color.White
        Me.picMailLatinAmerica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailLatinAmerica.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailLatinAmerica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailLatinAmerica.Image = CType(resources.GetObject("picMailLatinAmerica.Image"), System.Drawing.Image)
        Me.picMailLatinAmerica.Location = New System.Drawing.Point(56, 80)
        Me.picMailLatinAmerica.Name = "picMailLatinAmerica"
        Me.picMailLatinAmerica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailLatinAmerica.Size = New System.Drawing.Size(280, 25)
        Me.picMailLatinAmerica.TabIndex = 31
        Me.picMailLatinAmerica.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailLatinAmerica, "Mail to: EVROVEL-TOWER® technical support in Latin America.")
        '
        'picMailArles1
        '
        Me.picMailArles1.BackColor = System.Drawing.Color.White
        Me.picMailArles1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailArles1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailArles1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailArles1.Image = CType(resources.GetObject("picMailArles1.Image"), System.Drawing.Image)
        Me.picMailArles1.Location = New System.Drawing.Point(56, 72)
        Me.picMailArles1.Name = "picMailArles1"
        Me.picMailArles1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailArles1.Size = New System.Drawing.Size(224, 25)
        Me.picMailArles1.TabIndex = 111
        Me.picMailArles1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailArles1, "Mail to: EVROVEL-TOWER® technical support in Africa.")
        '
        'picMailUK0
        '
        Me.picMailUK0.BackColor = System.Drawing.Color.White
        Me.picMailUK0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailUK0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailUK0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailUK0.Image = CType(resources.GetObject("picMailUK0.Image"), System.Drawing.Image)
        Me.picMailUK0.Location = New System.Drawing.Point(56, 64)
        Me.picMailUK0.Name = "picMailUK0"
        Me.picMailUK0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailUK0.Size = New System.Drawing.Size(216, 25)
        Me.picMailUK0.TabIndex = 37
        Me.picMailUK0.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailUK0, "Mail to: EVROVEL-TOWER® technical support in Israel.")
        '
        'picMailCanada
        '
        Me.picMailCanada.BackColor = System.Drawing.Color.White
        Me.picMailCanada.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailCanada.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailCanada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailCanada.Image = CType(resources.GetObject("picMailCanada.Image"), System.Drawing.Image)
        Me.picMailCanada.Location = New System.Drawing.Point(64, 56)
        Me.picMailCanada.Name = "picMailCanada"
        Me.picMailCanada.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailCanada.Size = New System.Drawing.Size(248, 25)
        Me.picMailCanada.TabIndex = 23
        Me.picMailCanada.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailCanada, "Mail to: EVROVEL-TOWER® technical support in Canada.")
        '
        'picMailUS
        '
        Me.picMailUS.BackColor = System.Drawing.Color.White
        Me.picMailUS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailUS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailUS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailUS.Image = CType(resources.GetObject("picMailUS.Image"), System.Drawing.Image)
        Me.picMailUS.Location = New System.Drawing.Point(64, 56)
        Me.picMailUS.Name = "picMailUS"
        Me.picMailUS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailUS.Size = New System.Drawing.Size(224, 25)
        Me.picMailUS.TabIndex = 17
        Me.picMailUS.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailUS, "Mail to: EVROVEL-TOWER® technical support in US.")
        '
        'picMailMiddleEast
        '
        Me.picMailMiddleEast.BackColor = System.Drawing.Color.White
        Me.picMailMiddleEast.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailMiddleEast.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailMiddleEast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailMiddleEast.Image = CType(resources.GetObject("picMailMiddleEast.Image"), System.Drawing.Image)
        Me.picMailMiddleEast.Location = New System.Drawing.Point(56, 72)
        Me.picMailMiddleEast.Name = "picMailMiddleEast"
        Me.picMailMiddleEast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailMiddleEast.Size = New System.Drawing.Size(256, 25)
        Me.picMailMiddleEast.TabIndex = 25
        Me.picMailMiddleEast.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailMiddleEast, "Mail to: EVROVEL-TOWER® technical support in Middle East.")
        '
        'picMailItaly
        '
        Me.picMailItaly.BackColor = System.Drawing.Color.White
        Me.picMailItaly.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailItaly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailItaly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailItaly.Image = CType(resources.GetObject("picMailItaly.Image"), System.Drawing.Image)
        Me.picMailItaly.Location = New System.Drawing.Point(56, 56)
        Me.picMailItaly.Name = "picMailItaly"
        Me.picMailItaly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailItaly.Size = New System.Drawing.Size(224, 25)
        Me.picMailItaly.TabIndex = 81
        Me.picMailItaly.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailItaly, "Mail to: EVROVEL-TOWER® technical support in Italy.")
        '
        'picMailCIS
        '
        Me.picMailCIS.BackColor = System.Drawing.Color.White
        Me.picMailCIS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailCIS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailCIS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailCIS.Image = CType(resources.GetObject("picMailCIS.Image"), System.Drawing.Image)
        Me.picMailCIS.Location = New System.Drawing.Point(56, 56)
        Me.picMailCIS.Name = "picMailCIS"
        Me.picMailCIS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailCIS.Size = New System.Drawing.Size(216, 25)
        Me.picMailCIS.TabIndex = 75
        Me.picMailCIS.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailCIS, "Mail to: EVROVEL-TOWER® technical support in Russia.")
        '
        'picMailArles0
        '
        Me.picMailArles0.BackColor = System.Drawing.Color.White
        Me.picMailArles0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailArles0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailArles0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailArles0.Image = CType(resources.GetObject("picMailArles0.Image"), System.Drawing.Image)
        Me.picMailArles0.Location = New System.Drawing.Point(56, 56)
        Me.picMailArles0.Name = "picMailArles0"
        Me.picMailArles0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailArles0.Size = New System.Drawing.Size(224, 25)
        Me.picMailArles0.TabIndex = 77
        Me.picMailArles0.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailArles0, "Mail to: EVROVEL-TOWER® technical support in France.")
        '
        'picMailBrno
        '
        Me.picMailBrno.BackColor = System.Drawing.Color.White
        Me.picMailBrno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailBrno.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailBrno.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailBrno.Image = CType(resources.GetObject("picMailBrno.Image"), System.Drawing.Image)
        Me.picMailBrno.Location = New System.Drawing.Point(56, 56)
        Me.picMailBrno.Name = "picMailBrno"
        Me.picMailBrno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailBrno.Size = New System.Drawing.Size(280, 25)
        Me.picMailBrno.TabIndex = 73
        Me.picMailBrno.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailBrno, "Mail to: EVROVEL-TOWER® technical support in Central Europe.")
        '
        'picMailSpain
        '
        Me.picMailSpain.BackColor = System.Drawing.Color.White
        Me.picMailSpain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailSpain.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailSpain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailSpain.Image = CType(resources.GetObject("picMailSpain.Image"), System.Drawing.Image)
        Me.picMailSpain.Location = New System.Drawing.Point(56, 56)
        Me.picMailSpain.Name = "picMailSpain"
        Me.picMailSpain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailSpain.Size = New System.Drawing.Size(240, 25)
        Me.picMailSpain.TabIndex = 83
        Me.picMailSpain.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailSpain, "Mail to: EVROVEL-TOWER® technical support in Spain.")
        '
        'picMailGermany
        '
        Me.picMailGermany.BackColor = System.Drawing.Color.White
        Me.picMailGermany.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailGermany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailGermany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailGermany.Image = CType(resources.GetObject("picMailGermany.Image"), System.Drawing.Image)
        Me.picMailGermany.Location = New System.Drawing.Point(56, 56)
        Me.picMailGermany.Name = "picMailGermany"
        Me.picMailGermany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailGermany.Size = New System.Drawing.Size(264, 25)
        Me.picMailGermany.TabIndex = 69
        Me.picMailGermany.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailGermany, "Mail to: EVROVEL-TOWER® technical support in Germany.")
        '
        'picMailUK1
        '
        Me.picMailUK1.BackColor = System.Drawing.Color.White
        Me.picMailUK1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailUK1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailUK1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailUK1.Image = CType(resources.GetObject("picMailUK1.Image"), System.Drawing.Image)
        Me.picMailUK1.Location = New System.Drawing.Point(56, 64)
        Me.picMailUK1.Name = "picMailUK1"
        Me.picMailUK1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailUK1.Size = New System.Drawing.Size(209, 25)
        Me.picMailUK1.TabIndex = 71
        Me.picMailUK1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailUK1, "Mail to: EVROVEL-TOWER® technical support.")
        '
        'picMailItaly2
        '
        Me.picMailItaly2.BackColor = System.Drawing.Color.White
        Me.picMailItaly2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailItaly2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailItaly2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailItaly2.Image = CType(resources.GetObject("picMailItaly2.Image"), System.Drawing.Image)
        Me.picMailItaly2.Location = New System.Drawing.Point(56, 56)
        Me.picMailItaly2.Name = "picMailItaly2"
        Me.picMailItaly2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailItaly2.Size = New System.Drawing.Size(224, 25)
        Me.picMailItaly2.TabIndex = 81
        Me.picMailItaly2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailItaly2, "Mail to: EVROVEL-TOWER® technical support in Italy.")
        '
        'picMailBelgium
        '
        Me.picMailBelgium.BackColor = System.Drawing.Color.White
        Me.picMailBelgium.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailBelgium.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailBelgium.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailBelgium.Image = CType(resources.GetObject("picMailBelgium.Image"), System.Drawing.Image)
        Me.picMailBelgium.Location = New System.Drawing.Point(56, 64)
        Me.picMailBelgium.Name = "picMailBelgium"
        Me.picMailBelgium.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailBelgium.Size = New System.Drawing.Size(256, 25)
        Me.picMailBelgium.TabIndex = 71
        Me.picMailBelgium.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailBelgium, "Mail to: EVROVEL-TOWER® technical support in Belgium.")
        '
        'picMailTaiwan
        '
        Me.picMailTaiwan.BackColor = System.Drawing.Color.White
        Me.picMailTaiwan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailTaiwan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailTaiwan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailTaiwan.Image = CType(resources.GetObject("picMailTaiwan.Image"), System.Drawing.Image)
        Me.picMailTaiwan.Location = New System.Drawing.Point(56, 64)
        Me.picMailTaiwan.Name = "picMailTaiwan"
        Me.picMailTaiwan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailTaiwan.Size = New System.Drawing.Size(238, 25)
        Me.picMailTaiwan.TabIndex = 97
        Me.picMailTaiwan.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailTaiwan, "Mail to: EVROVEL-TOWER® technical support in Taiwan.")
        '
        'picMailSingapore
        '
        Me.picMailSingapore.BackColor = System.Drawing.Color.White
        Me.picMailSingapore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailSingapore.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailSingapore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailSingapore.Image = CType(resources.GetObject("picMailSingapore.Image"), System.Drawing.Image)
        Me.picMailSingapore.Location = New System.Drawing.Point(56, 64)
        Me.picMailSingapore.Name = "picMailSingapore"
        Me.picMailSingapore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailSingapore.Size = New System.Drawing.Size(272, 25)
        Me.picMailSingapore.TabIndex = 97
        Me.picMailSingapore.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailSingapore, "Mail to: EVROVEL-TOWER® technical support in Singapore.")
        '
        'picMailKorea
        '
        Me.picMailKorea.BackColor = System.Drawing.Color.White
        Me.picMailKorea.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailKorea.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailKorea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailKorea.Image = CType(resources.GetObject("picMailKorea.Image"), System.Drawing.Image)
        Me.picMailKorea.Location = New System.Drawing.Point(56, 64)
        Me.picMailKorea.Name = "picMailKorea"
        Me.picMailKorea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailKorea.Size = New System.Drawing.Size(224, 25)
        Me.picMailKorea.TabIndex = 97
        Me.picMailKorea.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailKorea, "Mail to: EVROVEL-TOWER® technical support in Korea.")
        '
        'picMailUK2
        '
        Me.picMailUK2.BackColor = System.Drawing.Color.White
        Me.picMailUK2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMailUK2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMailUK2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMailUK2.Image = CType(resources.GetObject("picMailUK2.Image"), System.Drawing.Image)
        Me.picMailUK2.Location = New System.Drawing.Point(64, 72)
        Me.picMailUK2.Name = "picMailUK2"
        Me.picMailUK2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMailUK2.Size = New System.Drawing.Size(209, 25)
        Me.picMailUK2.TabIndex = 109
        Me.picMailUK2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMailUK2, "Mail to: EVROVEL-TOWER® technical support.")
        '
        'fraAsia
        '
        Me.fraAsia.BackColor = System.Drawing.Color.White
        Me.fraAsia.Controls.Add(Me.cmdAsiaClose)
        Me.fraAsia.Controls.Add(Me.fraMailAsia)
        Me.fraAsia.Controls.Add(Me.fraMailSingapore)
        Me.fraAsia.Controls.Add(Me.fraMailTaiwan)
        Me.fraAsia.Controls.Add(Me.fraMailJapan)
        Me.fraAsia.Controls.Add(Me.fraMailKorea)
        Me.fraAsia.Controls.Add(Me.fraTerAsia)
        Me.fraAsia.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAsia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAsia.Location = New System.Drawing.Point(12, 16)
        Me.fraAsia.Name = "fraAsia"
        Me.fraAsia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAsia.Size = New System.Drawing.Size(598, 492)
        Me.fraAsia.TabIndex = 84
        Me.fraAsia.TabStop = False
        Me.fraAsia.Text = "Asia Assistance"
        Me.fraAsia.Visible = False
        '
        'cmdAsiaClose
        '
        Me.cmdAsiaClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAsiaClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAsiaClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAsiaClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAsiaClose.Location = New System.Drawing.Point(440, 344)
        Me.cmdAsiaClose.Name = "cmdAsiaClose"
        Me.cmdAsiaClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAsiaClose.Size = New System.Drawing.Size(121, 33)
        Me.cmdAsiaClose.TabIndex = 89
        Me.cmdAsiaClose.Text = "Close"
        Me.cmdAsiaClose.UseVisualStyleBackColor = False
        '
        'fraMailAsia
        '
        Me.fraMailAsia.BackColor = System.Drawing.Color.White
        Me.fraMailAsia.Controls.Add(Me.picMailAsia)
        Me.fraMailAsia.Controls.Add(Me._txtLoc1_20)
        Me.fraMailAsia.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMailAsia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMailAsia.Location = New System.Drawing.Point(168, 104)
        Me.fraMailAsia.Name = "fraMailAsia"
        Me.fraMailAsia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMailAsia.Size = New System.Drawing.Size(304, 97)
        Me.fraMailAsia.TabIndex = 87
        Me.fraMailAsia.TabStop = False
        Me.fraMailAsia.Text = "Asia"
        Me.fraMailAsia.Visible = False
        '
        '_txtLoc1_20
        '
        Me._txtLoc1_20.AcceptsReturn = True
        Me._txtLoc1_20.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_20.Location = New System.Drawing.Point(8, 64)
        Me._txtLoc1_20.MaxLength = 0
        Me._txtLoc1_20.Name = "_txtLoc1_20"
        Me._txtLoc1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_20.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_20.TabIndex = 96
        Me._txtLoc1_20.Text = "Email:"
        '
        'fraMailSingapore
        '
        Me.fraMailSingapore.BackColor = System.Drawing.Color.White
        Me.fraMailSingapore.Controls.Add(Me.picMailSingapore)
        Me.fraMailSingapore.Controls.Add(Me.TextBox5)
        Me.fraMailSingapore.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMailSingapore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMailSingapore.Location = New System.Drawing.Point(168, 104)
        Me.fraMailSingapore.Name = "fraMailSingapore"
        Me.fraMailSingapore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMailSingapore.Size = New System.Drawing.Size(336, 97)
        Me.fraMailSingapore.TabIndex = 135
        Me.fraMailSingapore.TabStop = False
        Me.fraMailSingapore.Text = "Singapore"
        Me.fraMailSingapore.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.AcceptsReturn = True
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox5.Location = New System.Drawing.Point(8, 64)
        Me.TextBox5.MaxLength = 0
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox5.Size = New System.Drawing.Size(49, 14)
        Me.TextBox5.TabIndex = 96
        Me.TextBox5.Text = "Email:"
        '
        'fraMailTaiwan
        '
        Me.fraMailTaiwan.BackColor = System.Drawing.Color.White
        Me.fraMailTaiwan.Controls.Add(Me.picMailTaiwan)
        Me.fraMailTaiwan.Controls.Add(Me.TextBox2)
        Me.fraMailTaiwan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMailTaiwan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMailTaiwan.Location = New System.Drawing.Point(168, 104)
        Me.fraMailTaiwan.Name = "fraMailTaiwan"
        Me.fraMailTaiwan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMailTaiwan.Size = New System.Drawing.Size(304, 97)
        Me.fraMailTaiwan.TabIndex = 134
        Me.fraMailTaiwan.TabStop = False
        Me.fraMailTaiwan.Text = "Taiwan"
        Me.fraMailTaiwan.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(8, 64)
        Me.TextBox2.MaxLength = 0
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox2.Size = New System.Drawing.Size(49, 14)
        Me.TextBox2.TabIndex = 96
        Me.TextBox2.Text = "Email:"
        '
        'fraMailJapan
        '
        Me.fraMailJapan.BackColor = System.Drawing.Color.White
        Me.fraMailJapan.Controls.Add(Me.picMailJapan)
        Me.fraMailJapan.Controls.Add(Me._txtLoc1_19)
        Me.fraMailJapan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMailJapan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMailJapan.Location = New System.Drawing.Point(176, 104)
        Me.fraMailJapan.Name = "fraMailJapan"
        Me.fraMailJapan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMailJapan.Size = New System.Drawing.Size(288, 97)
        Me.fraMailJapan.TabIndex = 90
        Me.fraMailJapan.TabStop = False
        Me.fraMailJapan.Text = "Japan"
        Me.fraMailJapan.Visible = False
        '
        '_txtLoc1_19
        '
        Me._txtLoc1_19.AcceptsReturn = True
        Me._txtLoc1_19.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_19.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_19.Location = New System.Drawing.Point(8, 64)
        Me._txtLoc1_19.MaxLength = 0
        Me._txtLoc1_19.Name = "_txtLoc1_19"
        Me._txtLoc1_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_19.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_19.TabIndex = 94
        Me._txtLoc1_19.Text = "Email:"
        '
        'fraMailKorea
        '
        Me.fraMailKorea.BackColor = System.Drawing.Color.White
        Me.fraMailKorea.Controls.Add(Me.picMailKorea)
        Me.fraMailKorea.Controls.Add(Me.TextBox6)
        Me.fraMailKorea.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMailKorea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMailKorea.Location = New System.Drawing.Point(168, 104)
        Me.fraMailKorea.Name = "fraMailKorea"
        Me.fraMailKorea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMailKorea.Size = New System.Drawing.Size(288, 97)
        Me.fraMailKorea.TabIndex = 134
        Me.fraMailKorea.TabStop = False
        Me.fraMailKorea.Text = "South Korea"
        Me.fraMailKorea.Visible = False
        '
        'TextBox6
        '
        Me.TextBox6.AcceptsReturn = True
        Me.TextBox6.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox6.Location = New System.Drawing.Point(8, 64)
        Me.TextBox6.MaxLength = 0
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox6.Size = New System.Drawing.Size(49, 14)
        Me.TextBox6.TabIndex = 96
        Me.TextBox6.Text = "Email:"
        '
        'fraTerAsia
        '
        Me.fraTerAsia.BackColor = System.Drawing.Color.White
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia11)
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia12)
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia13)
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia10)
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia9)
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia8)
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia7)
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia6)
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia4)
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia3)
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia2)
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia1)
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia0)
        Me.fraTerAsia.Controls.Add(Me.btnTerAsia5)
        Me.fraTerAsia.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTerAsia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTerAsia.Location = New System.Drawing.Point(16, 40)
        Me.fraTerAsia.Name = "fraTerAsia"
        Me.fraTerAsia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTerAsia.Size = New System.Drawing.Size(552, 344)
        Me.fraTerAsia.TabIndex = 119
        Me.fraTerAsia.TabStop = False
        '
        'btnTerAsia11
        '
        Me.btnTerAsia11.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia11.Location = New System.Drawing.Point(8, 16)
        Me.btnTerAsia11.Name = "btnTerAsia11"
        Me.btnTerAsia11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia11.Size = New System.Drawing.Size(137, 33)
        Me.btnTerAsia11.TabIndex = 133
        Me.btnTerAsia11.Tag = "11"
        Me.btnTerAsia11.Text = "Bangladesh"
        Me.btnTerAsia11.UseVisualStyleBackColor = False
        '
        'btnTerAsia12
        '
        Me.btnTerAsia12.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia12.Location = New System.Drawing.Point(8, 56)
        Me.btnTerAsia12.Name = "btnTerAsia12"
        Me.btnTerAsia12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia12.Size = New System.Drawing.Size(137, 33)
        Me.btnTerAsia12.TabIndex = 132
        Me.btnTerAsia12.Tag = "12"
        Me.btnTerAsia12.Text = "Brunei"
        Me.btnTerAsia12.UseVisualStyleBackColor = False
        '
        'btnTerAsia13
        '
        Me.btnTerAsia13.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia13.Location = New System.Drawing.Point(8, 96)
        Me.btnTerAsia13.Name = "btnTerAsia13"
        Me.btnTerAsia13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia13.Size = New System.Drawing.Size(137, 33)
        Me.btnTerAsia13.TabIndex = 131
        Me.btnTerAsia13.Tag = "13"
        Me.btnTerAsia13.Text = "Burma"
        Me.btnTerAsia13.UseVisualStyleBackColor = False
        '
        'btnTerAsia10
        '
        Me.btnTerAsia10.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia10.Location = New System.Drawing.Point(176, 216)
        Me.btnTerAsia10.Name = "btnTerAsia10"
        Me.btnTerAsia10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia10.Size = New System.Drawing.Size(193, 33)
        Me.btnTerAsia10.TabIndex = 130
        Me.btnTerAsia10.Tag = "10"
        Me.btnTerAsia10.Text = "All Other Territories"
        Me.btnTerAsia10.UseVisualStyleBackColor = False
        '
        'btnTerAsia9
        '
        Me.btnTerAsia9.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia9.Location = New System.Drawing.Point(312, 96)
        Me.btnTerAsia9.Name = "btnTerAsia9"
        Me.btnTerAsia9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia9.Size = New System.Drawing.Size(137, 33)
        Me.btnTerAsia9.TabIndex = 129
        Me.btnTerAsia9.Tag = "9"
        Me.btnTerAsia9.Text = "Thailand"
        Me.btnTerAsia9.UseVisualStyleBackColor = False
        '
        'btnTerAsia8
        '
        Me.btnTerAsia8.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia8.Location = New System.Drawing.Point(312, 56)
        Me.btnTerAsia8.Name = "btnTerAsia8"
        Me.btnTerAsia8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia8.Size = New System.Drawing.Size(137, 33)
        Me.btnTerAsia8.TabIndex = 128
        Me.btnTerAsia8.Tag = "8"
        Me.btnTerAsia8.Text = "Taiwan"
        Me.btnTerAsia8.UseVisualStyleBackColor = False
        '
        'btnTerAsia7
        '
        Me.btnTerAsia7.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia7.Location = New System.Drawing.Point(312, 16)
        Me.btnTerAsia7.Name = "btnTerAsia7"
        Me.btnTerAsia7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia7.Size = New System.Drawing.Size(137, 33)
        Me.btnTerAsia7.TabIndex = 127
        Me.btnTerAsia7.Tag = "7"
        Me.btnTerAsia7.Text = "South Korea"
        Me.btnTerAsia7.UseVisualStyleBackColor = False
        '
        'btnTerAsia6
        '
        Me.btnTerAsia6.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia6.Location = New System.Drawing.Point(160, 136)
        Me.btnTerAsia6.Name = "btnTerAsia6"
        Me.btnTerAsia6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia6.Size = New System.Drawing.Size(137, 33)
        Me.btnTerAsia6.TabIndex = 126
        Me.btnTerAsia6.Tag = "6"
        Me.btnTerAsia6.Text = "Singapore"
        Me.btnTerAsia6.UseVisualStyleBackColor = False
        '
        'btnTerAsia4
        '
        Me.btnTerAsia4.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia4.Location = New System.Drawing.Point(160, 96)
        Me.btnTerAsia4.Name = "btnTerAsia4"
        Me.btnTerAsia4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia4.Size = New System.Drawing.Size(137, 33)
        Me.btnTerAsia4.TabIndex = 125
        Me.btnTerAsia4.Tag = "4"
        Me.btnTerAsia4.Text = "Philippines"
        Me.btnTerAsia4.UseVisualStyleBackColor = False
        '
        'btnTerAsia3
        '
        Me.btnTerAsia3.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia3.Location = New System.Drawing.Point(160, 56)
        Me.btnTerAsia3.Name = "btnTerAsia3"
        Me.btnTerAsia3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia3.Size = New System.Drawing.Size(137, 33)
        Me.btnTerAsia3.TabIndex = 124
        Me.btnTerAsia3.Tag = "3"
        Me.btnTerAsia3.Text = "Malaysia"
        Me.btnTerAsia3.UseVisualStyleBackColor = False
        '
        'btnTerAsia2
        '
        Me.btnTerAsia2.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia2.Location = New System.Drawing.Point(160, 16)
        Me.btnTerAsia2.Name = "btnTerAsia2"
        Me.btnTerAsia2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia2.Size = New System.Drawing.Size(137, 33)
        Me.btnTerAsia2.TabIndex = 123
        Me.btnTerAsia2.Tag = "2"
        Me.btnTerAsia2.Text = "Japan"
        Me.btnTerAsia2.UseVisualStyleBackColor = False
        '
        'btnTerAsia1
        '
        Me.btnTerAsia1.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia1.Location = New System.Drawing.Point(8, 176)
        Me.btnTerAsia1.Name = "btnTerAsia1"
        Me.btnTerAsia1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia1.Size = New System.Drawing.Size(137, 33)
        Me.btnTerAsia1.TabIndex = 122
        Me.btnTerAsia1.Tag = "1"
        Me.btnTerAsia1.Text = "Indonesia"
        Me.btnTerAsia1.UseVisualStyleBackColor = False
        '
        'btnTerAsia0
        '
        Me.btnTerAsia0.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia0.Location = New System.Drawing.Point(8, 136)
        Me.btnTerAsia0.Name = "btnTerAsia0"
        Me.btnTerAsia0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia0.Size = New System.Drawing.Size(137, 33)
        Me.btnTerAsia0.TabIndex = 121
        Me.btnTerAsia0.Tag = "0"
        Me.btnTerAsia0.Text = "China"
        Me.btnTerAsia0.UseVisualStyleBackColor = False
        '
        'btnTerAsia5
        '
        Me.btnTerAsia5.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerAsia5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerAsia5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerAsia5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerAsia5.Location = New System.Drawing.Point(312, 136)
        Me.btnTerAsia5.Name = "btnTerAsia5"
        Me.btnTerAsia5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerAsia5.Size = New System.Drawing.Size(137, 33)
        Me.btnTerAsia5.TabIndex = 120
        Me.btnTerAsia5.Tag = "5"
        Me.btnTerAsia5.Text = "Vietnam"
        Me.btnTerAsia5.UseVisualStyleBackColor = False
        '
        'fraAustralia
        '
        Me.fraAustralia.BackColor = System.Drawing.Color.White
        Me.fraAustralia.Controls.Add(Me.fraMailAustralia)
        Me.fraAustralia.Controls.Add(Me.cmdAustraliaClose)
        Me.fraAustralia.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAustralia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAustralia.Location = New System.Drawing.Point(16, 16)
        Me.fraAustralia.Name = "fraAustralia"
        Me.fraAustralia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAustralia.Size = New System.Drawing.Size(592, 492)
        Me.fraAustralia.TabIndex = 112
        Me.fraAustralia.TabStop = False
        Me.fraAustralia.Text = "Australia Assistance"
        Me.fraAustralia.Visible = False
        '
        'fraMailAustralia
        '
        Me.fraMailAustralia.BackColor = System.Drawing.Color.White
        Me.fraMailAustralia.Controls.Add(Me.TextBox3)
        Me.fraMailAustralia.Controls.Add(Me.picMailAustralia)
        Me.fraMailAustralia.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMailAustralia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMailAustralia.Location = New System.Drawing.Point(16, 72)
        Me.fraMailAustralia.Name = "fraMailAustralia"
        Me.fraMailAustralia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMailAustralia.Size = New System.Drawing.Size(352, 113)
        Me.fraMailAustralia.TabIndex = 114
        Me.fraMailAustralia.TabStop = False
        Me.fraMailAustralia.Text = "All Territories"
        '
        'TextBox3
        '
        Me.TextBox3.AcceptsReturn = True
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3.Location = New System.Drawing.Point(8, 72)
        Me.TextBox3.MaxLength = 0
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox3.Size = New System.Drawing.Size(49, 14)
        Me.TextBox3.TabIndex = 119
        Me.TextBox3.Text = "Email:"
        '
        'cmdAustraliaClose
        '
        Me.cmdAustraliaClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAustraliaClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAustraliaClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAustraliaClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAustraliaClose.Location = New System.Drawing.Point(432, 336)
        Me.cmdAustraliaClose.Name = "cmdAustraliaClose"
        Me.cmdAustraliaClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAustraliaClose.Size = New System.Drawing.Size(121, 33)
        Me.cmdAustraliaClose.TabIndex = 113
        Me.cmdAustraliaClose.Text = "Close"
        Me.cmdAustraliaClose.UseVisualStyleBackColor = False
        '
        'fraIndia
        '
        Me.fraIndia.BackColor = System.Drawing.Color.White
        Me.fraIndia.Controls.Add(Me.fraCountry24)
        Me.fraIndia.Controls.Add(Me.fraCountry26)
        Me.fraIndia.Controls.Add(Me.cmdIndiaClose)
        Me.fraIndia.Controls.Add(Me.fraCountry22)
        Me.fraIndia.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraIndia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraIndia.Location = New System.Drawing.Point(0, 0)
        Me.fraIndia.Name = "fraIndia"
        Me.fraIndia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIndia.Size = New System.Drawing.Size(600, 400)
        Me.fraIndia.TabIndex = 38
        Me.fraIndia.TabStop = False
        Me.fraIndia.Text = "India Assistance"
        Me.fraIndia.Visible = False
        '
        'fraCountry24
        '
        Me.fraCountry24.BackColor = System.Drawing.Color.White
        Me.fraCountry24.Controls.Add(Me.picMailIndia1)
        Me.fraCountry24.Controls.Add(Me._txtLoc1_6)
        Me.fraCountry24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCountry24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCountry24.Location = New System.Drawing.Point(8, 64)
        Me.fraCountry24.Name = "fraCountry24"
        Me.fraCountry24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCountry24.Size = New System.Drawing.Size(288, 105)
        Me.fraCountry24.TabIndex = 44
        Me.fraCountry24.TabStop = False
        Me.fraCountry24.Text = "Mumbai"
        '
        '_txtLoc1_6
        '
        Me._txtLoc1_6.AcceptsReturn = True
        Me._txtLoc1_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_6.Location = New System.Drawing.Point(8, 64)
        Me._txtLoc1_6.MaxLength = 0
        Me._txtLoc1_6.Name = "_txtLoc1_6"
        Me._txtLoc1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_6.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_6.TabIndex = 46
        Me._txtLoc1_6.Text = "E-mail:"
        '
        'fraCountry26
        '
        Me.fraCountry26.BackColor = System.Drawing.Color.White
        Me.fraCountry26.Controls.Add(Me.picMailIndia2)
        Me.fraCountry26.Controls.Add(Me._txtLoc1_8)
        Me.fraCountry26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCountry26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCountry26.Location = New System.Drawing.Point(304, 64)
        Me.fraCountry26.Name = "fraCountry26"
        Me.fraCountry26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCountry26.Size = New System.Drawing.Size(288, 105)
        Me.fraCountry26.TabIndex = 42
        Me.fraCountry26.TabStop = False
        Me.fraCountry26.Text = "Baroda"
        '
        '_txtLoc1_8
        '
        Me._txtLoc1_8.AcceptsReturn = True
        Me._txtLoc1_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_8.Location = New System.Drawing.Point(8, 64)
        Me._txtLoc1_8.MaxLength = 0
        Me._txtLoc1_8.Name = "_txtLoc1_8"
        Me._txtLoc1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_8.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_8.TabIndex = 47
        Me._txtLoc1_8.Text = "E-mail:"
        '
        'cmdIndiaClose
        '
        Me.cmdIndiaClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIndiaClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdIndiaClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIndiaClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIndiaClose.Location = New System.Drawing.Point(424, 344)
        Me.cmdIndiaClose.Name = "cmdIndiaClose"
        Me.cmdIndiaClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdIndiaClose.Size = New System.Drawing.Size(121, 33)
        Me.cmdIndiaClose.TabIndex = 41
        Me.cmdIndiaClose.Text = "Close"
        Me.cmdIndiaClose.UseVisualStyleBackColor = False
        '
        'fraCountry22
        '
        Me.fraCountry22.BackColor = System.Drawing.Color.White
        Me.fraCountry22.Controls.Add(Me.picMailIndia0)
        Me.fraCountry22.Controls.Add(Me._txtLoc1_9)
        Me.fraCountry22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCountry22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCountry22.Location = New System.Drawing.Point(8, 200)
        Me.fraCountry22.Name = "fraCountry22"
        Me.fraCountry22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCountry22.Size = New System.Drawing.Size(288, 105)
        Me.fraCountry22.TabIndex = 39
        Me.fraCountry22.TabStop = False
        Me.fraCountry22.Text = "Chennai"
        '
        '_txtLoc1_9
        '
        Me._txtLoc1_9.AcceptsReturn = True
        Me._txtLoc1_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_9.Location = New System.Drawing.Point(8, 64)
        Me._txtLoc1_9.MaxLength = 0
        Me._txtLoc1_9.Name = "_txtLoc1_9"
        Me._txtLoc1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_9.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_9.TabIndex = 48
        Me._txtLoc1_9.Text = "E-mail:"
        '
        'fraLatinAm
        '
        Me.fraLatinAm.BackColor = System.Drawing.Color.White
        Me.fraLatinAm.Controls.Add(Me.fraCountry25)
        Me.fraLatinAm.Controls.Add(Me.cmdLatinAmClose)
        Me.fraLatinAm.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLatinAm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLatinAm.Location = New System.Drawing.Point(16, 16)
        Me.fraLatinAm.Name = "fraLatinAm"
        Me.fraLatinAm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLatinAm.Size = New System.Drawing.Size(568, 392)
        Me.fraLatinAm.TabIndex = 26
        Me.fraLatinAm.TabStop = False
        Me.fraLatinAm.Text = "Latin America Assistance"
        Me.fraLatinAm.Visible = False
        '
        'fraCountry25
        '
        Me.fraCountry25.BackColor = System.Drawing.Color.White
        Me.fraCountry25.Controls.Add(Me.picMailLatinAmerica)
        Me.fraCountry25.Controls.Add(Me._txtLoc1_4)
        Me.fraCountry25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCountry25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCountry25.Location = New System.Drawing.Point(16, 56)
        Me.fraCountry25.Name = "fraCountry25"
        Me.fraCountry25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCountry25.Size = New System.Drawing.Size(360, 121)
        Me.fraCountry25.TabIndex = 28
        Me.fraCountry25.TabStop = False
        Me.fraCountry25.Text = "All Territories"
        '
        '_txtLoc1_4
        '
        Me._txtLoc1_4.AcceptsReturn = True
        Me._txtLoc1_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_4.Location = New System.Drawing.Point(8, 80)
        Me._txtLoc1_4.MaxLength = 0
        Me._txtLoc1_4.Name = "_txtLoc1_4"
        Me._txtLoc1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_4.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_4.TabIndex = 30
        Me._txtLoc1_4.Text = "E-mail:"
        '
        'cmdLatinAmClose
        '
        Me.cmdLatinAmClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLatinAmClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdLatinAmClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLatinAmClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLatinAmClose.Location = New System.Drawing.Point(416, 336)
        Me.cmdLatinAmClose.Name = "cmdLatinAmClose"
        Me.cmdLatinAmClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLatinAmClose.Size = New System.Drawing.Size(121, 33)
        Me.cmdLatinAmClose.TabIndex = 27
        Me.cmdLatinAmClose.Text = "Close"
        Me.cmdLatinAmClose.UseVisualStyleBackColor = False
        '
        'fraAfrica
        '
        Me.fraAfrica.BackColor = System.Drawing.Color.White
        Me.fraAfrica.Controls.Add(Me.fraSouthAfrica)
        Me.fraAfrica.Controls.Add(Me.cmdAfricaClose)
        Me.fraAfrica.Controls.Add(Me.fraOtherAfrica)
        Me.fraAfrica.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAfrica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAfrica.Location = New System.Drawing.Point(16, 16)
        Me.fraAfrica.Name = "fraAfrica"
        Me.fraAfrica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAfrica.Size = New System.Drawing.Size(592, 492)
        Me.fraAfrica.TabIndex = 102
        Me.fraAfrica.TabStop = False
        Me.fraAfrica.Text = "Africa Assistance"
        Me.fraAfrica.Visible = False
        '
        'fraSouthAfrica
        '
        Me.fraSouthAfrica.BackColor = System.Drawing.Color.White
        Me.fraSouthAfrica.Controls.Add(Me.picMailUK2)
        Me.fraSouthAfrica.Controls.Add(Me._txtLoc1_23)
        Me.fraSouthAfrica.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSouthAfrica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSouthAfrica.Location = New System.Drawing.Point(16, 64)
        Me.fraSouthAfrica.Name = "fraSouthAfrica"
        Me.fraSouthAfrica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSouthAfrica.Size = New System.Drawing.Size(328, 105)
        Me.fraSouthAfrica.TabIndex = 105
        Me.fraSouthAfrica.TabStop = False
        Me.fraSouthAfrica.Text = "Republic of South Africa"
        '
        '_txtLoc1_23
        '
        Me._txtLoc1_23.AcceptsReturn = True
        Me._txtLoc1_23.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_23.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_23.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_23.Location = New System.Drawing.Point(8, 72)
        Me._txtLoc1_23.MaxLength = 0
        Me._txtLoc1_23.Name = "_txtLoc1_23"
        Me._txtLoc1_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_23.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_23.TabIndex = 108
        Me._txtLoc1_23.Text = "Email:"
        '
        'cmdAfricaClose
        '
        Me.cmdAfricaClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAfricaClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAfricaClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAfricaClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAfricaClose.Location = New System.Drawing.Point(424, 336)
        Me.cmdAfricaClose.Name = "cmdAfricaClose"
        Me.cmdAfricaClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAfricaClose.Size = New System.Drawing.Size(121, 33)
        Me.cmdAfricaClose.TabIndex = 107
        Me.cmdAfricaClose.Text = "Close"
        Me.cmdAfricaClose.UseVisualStyleBackColor = False
        '
        'fraOtherAfrica
        '
        Me.fraOtherAfrica.BackColor = System.Drawing.Color.White
        Me.fraOtherAfrica.Controls.Add(Me.picMailArles1)
        Me.fraOtherAfrica.Controls.Add(Me._txtLoc1_24)
        Me.fraOtherAfrica.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOtherAfrica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOtherAfrica.Location = New System.Drawing.Point(16, 192)
        Me.fraOtherAfrica.Name = "fraOtherAfrica"
        Me.fraOtherAfrica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraOtherAfrica.Size = New System.Drawing.Size(328, 105)
        Me.fraOtherAfrica.TabIndex = 103
        Me.fraOtherAfrica.TabStop = False
        Me.fraOtherAfrica.Text = "All other Territories"
        '
        '_txtLoc1_24
        '
        Me._txtLoc1_24.AcceptsReturn = True
        Me._txtLoc1_24.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_24.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_24.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_24.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_24.Location = New System.Drawing.Point(8, 72)
        Me._txtLoc1_24.MaxLength = 0
        Me._txtLoc1_24.Name = "_txtLoc1_24"
        Me._txtLoc1_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_24.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_24.TabIndex = 110
        Me._txtLoc1_24.Text = "Email:"
        '
        'fraIsrael
        '
        Me.fraIsrael.BackColor = System.Drawing.Color.White
        Me.fraIsrael.Controls.Add(Me.cmdIsraelClose)
        Me.fraIsrael.Controls.Add(Me.fraCountry23)
        Me.fraIsrael.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraIsrael.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraIsrael.Location = New System.Drawing.Point(16, 16)
        Me.fraIsrael.Name = "fraIsrael"
        Me.fraIsrael.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIsrael.Size = New System.Drawing.Size(568, 400)
        Me.fraIsrael.TabIndex = 32
        Me.fraIsrael.TabStop = False
        Me.fraIsrael.Text = "Israel Assistance"
        Me.fraIsrael.Visible = False
        '
        'cmdIsraelClose
        '
        Me.cmdIsraelClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIsraelClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdIsraelClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIsraelClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIsraelClose.Location = New System.Drawing.Point(424, 352)
        Me.cmdIsraelClose.Name = "cmdIsraelClose"
        Me.cmdIsraelClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdIsraelClose.Size = New System.Drawing.Size(121, 33)
        Me.cmdIsraelClose.TabIndex = 35
        Me.cmdIsraelClose.Text = "Close"
        Me.cmdIsraelClose.UseVisualStyleBackColor = False
        '
        'fraCountry23
        '
        Me.fraCountry23.BackColor = System.Drawing.Color.White
        Me.fraCountry23.Controls.Add(Me.picMailUK0)
        Me.fraCountry23.Controls.Add(Me._txtLoc1_5)
        Me.fraCountry23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCountry23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCountry23.Location = New System.Drawing.Point(16, 48)
        Me.fraCountry23.Name = "fraCountry23"
        Me.fraCountry23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCountry23.Size = New System.Drawing.Size(281, 105)
        Me.fraCountry23.TabIndex = 33
        Me.fraCountry23.TabStop = False
        Me.fraCountry23.Text = "Israel"
        '
        '_txtLoc1_5
        '
        Me._txtLoc1_5.AcceptsReturn = True
        Me._txtLoc1_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_5.Location = New System.Drawing.Point(8, 64)
        Me._txtLoc1_5.MaxLength = 0
        Me._txtLoc1_5.Name = "_txtLoc1_5"
        Me._txtLoc1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_5.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_5.TabIndex = 36
        Me._txtLoc1_5.Text = "E-mail:"
        '
        'fraNorthAm
        '
        Me.fraNorthAm.BackColor = System.Drawing.SystemColors.Window
        Me.fraNorthAm.Controls.Add(Me.fraCountry1)
        Me.fraNorthAm.Controls.Add(Me.fraCountry0)
        Me.fraNorthAm.Controls.Add(Me.cmdNorthAmClose)
        Me.fraNorthAm.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNorthAm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraNorthAm.Location = New System.Drawing.Point(12, 16)
        Me.fraNorthAm.Name = "fraNorthAm"
        Me.fraNorthAm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNorthAm.Size = New System.Drawing.Size(568, 392)
        Me.fraNorthAm.TabIndex = 14
        Me.fraNorthAm.TabStop = False
        Me.fraNorthAm.Text = "North America Assistance"
        Me.fraNorthAm.Visible = False
        '
        'fraCountry1
        '
        Me.fraCountry1.BackColor = System.Drawing.Color.White
        Me.fraCountry1.Controls.Add(Me.picMailCanada)
        Me.fraCountry1.Controls.Add(Me._txtLoc1_1)
        Me.fraCountry1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCountry1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCountry1.Location = New System.Drawing.Point(56, 168)
        Me.fraCountry1.Name = "fraCountry1"
        Me.fraCountry1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCountry1.Size = New System.Drawing.Size(320, 89)
        Me.fraCountry1.TabIndex = 20
        Me.fraCountry1.TabStop = False
        Me.fraCountry1.Text = "Canada"
        '
        '_txtLoc1_1
        '
        Me._txtLoc1_1.AcceptsReturn = True
        Me._txtLoc1_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_1.Location = New System.Drawing.Point(16, 56)
        Me._txtLoc1_1.MaxLength = 0
        Me._txtLoc1_1.Name = "_txtLoc1_1"
        Me._txtLoc1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_1.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_1.TabIndex = 21
        Me._txtLoc1_1.Text = "Email:"
        '
        'fraCountry0
        '
        Me.fraCountry0.BackColor = System.Drawing.Color.White
        Me.fraCountry0.Controls.Add(Me._txtLoc1_0)
        Me.fraCountry0.Controls.Add(Me.picMailUS)
        Me.fraCountry0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCountry0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCountry0.Location = New System.Drawing.Point(56, 56)
        Me.fraCountry0.Name = "fraCountry0"
        Me.fraCountry0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCountry0.Size = New System.Drawing.Size(320, 89)
        Me.fraCountry0.TabIndex = 16
        Me.fraCountry0.TabStop = False
        Me.fraCountry0.Text = "United States"
        '
        '_txtLoc1_0
        '
        Me._txtLoc1_0.AcceptsReturn = True
        Me._txtLoc1_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_0.Location = New System.Drawing.Point(16, 56)
        Me._txtLoc1_0.MaxLength = 0
        Me._txtLoc1_0.Name = "_txtLoc1_0"
        Me._txtLoc1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_0.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_0.TabIndex = 19
        Me._txtLoc1_0.Text = "Email:"
        '
        'cmdNorthAmClose
        '
        Me.cmdNorthAmClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNorthAmClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdNorthAmClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNorthAmClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNorthAmClose.Location = New System.Drawing.Point(432, 344)
        Me.cmdNorthAmClose.Name = "cmdNorthAmClose"
        Me.cmdNorthAmClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNorthAmClose.Size = New System.Drawing.Size(121, 33)
        Me.cmdNorthAmClose.TabIndex = 15
        Me.cmdNorthAmClose.Text = "Close"
        Me.cmdNorthAmClose.UseVisualStyleBackColor = False
        '
        'fraMidEast
        '
        Me.fraMidEast.BackColor = System.Drawing.Color.White
        Me.fraMidEast.Controls.Add(Me.cmdMidEastClose)
        Me.fraMidEast.Controls.Add(Me.fraTerr)
        Me.fraMidEast.Controls.Add(Me.fraMiddleEastMail)
        Me.fraMidEast.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMidEast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMidEast.Location = New System.Drawing.Point(0, 0)
        Me.fraMidEast.Name = "fraMidEast"
        Me.fraMidEast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMidEast.Size = New System.Drawing.Size(560, 368)
        Me.fraMidEast.TabIndex = 10
        Me.fraMidEast.TabStop = False
        Me.fraMidEast.Text = "Middle East Assistance"
        Me.fraMidEast.Visible = False
        '
        'cmdMidEastClose
        '
        Me.cmdMidEastClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMidEastClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdMidEastClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMidEastClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMidEastClose.Location = New System.Drawing.Point(424, 328)
        Me.cmdMidEastClose.Name = "cmdMidEastClose"
        Me.cmdMidEastClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMidEastClose.Size = New System.Drawing.Size(121, 33)
        Me.cmdMidEastClose.TabIndex = 13
        Me.cmdMidEastClose.Text = "Close"
        Me.cmdMidEastClose.UseVisualStyleBackColor = False
        '
        'fraTerr
        '
        Me.fraTerr.BackColor = System.Drawing.Color.White
        Me.fraTerr.Controls.Add(Me.btnTerr12)
        Me.fraTerr.Controls.Add(Me.btnTerr0)
        Me.fraTerr.Controls.Add(Me.btnTerr1)
        Me.fraTerr.Controls.Add(Me.btnTerr2)
        Me.fraTerr.Controls.Add(Me.btnTerr3)
        Me.fraTerr.Controls.Add(Me.btnTerr4)
        Me.fraTerr.Controls.Add(Me.btnTerr5)
        Me.fraTerr.Controls.Add(Me.btnTerr6)
        Me.fraTerr.Controls.Add(Me.btnTerr7)
        Me.fraTerr.Controls.Add(Me.btnTerr8)
        Me.fraTerr.Controls.Add(Me.btnTerr9)
        Me.fraTerr.Controls.Add(Me.btnTerr10)
        Me.fraTerr.Controls.Add(Me.btnTerr11)
        Me.fraTerr.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraTerr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTerr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTerr.Location = New System.Drawing.Point(16, 56)
        Me.fraTerr.Name = "fraTerr"
        Me.fraTerr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTerr.Size = New System.Drawing.Size(264, 280)
        Me.fraTerr.TabIndex = 156
        '
        'btnTerr12
        '
        Me.btnTerr12.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerr12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerr12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerr12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerr12.Location = New System.Drawing.Point(0, 0)
        Me.btnTerr12.Name = "btnTerr12"
        Me.btnTerr12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerr12.Size = New System.Drawing.Size(121, 33)
        Me.btnTerr12.TabIndex = 169
        Me.btnTerr12.Tag = "12"
        Me.btnTerr12.Text = "Afghanistan"
        Me.btnTerr12.UseVisualStyleBackColor = False
        '
        'btnTerr0
        '
        Me.btnTerr0.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerr0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerr0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerr0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerr0.Location = New System.Drawing.Point(0, 40)
        Me.btnTerr0.Name = "btnTerr0"
        Me.btnTerr0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerr0.Size = New System.Drawing.Size(121, 33)
        Me.btnTerr0.TabIndex = 168
        Me.btnTerr0.Tag = "0"
        Me.btnTerr0.Text = "Bahrain"
        Me.btnTerr0.UseVisualStyleBackColor = False
        '
        'btnTerr1
        '
        Me.btnTerr1.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerr1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerr1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerr1.Location = New System.Drawing.Point(0, 80)
        Me.btnTerr1.Name = "btnTerr1"
        Me.btnTerr1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerr1.Size = New System.Drawing.Size(121, 33)
        Me.btnTerr1.TabIndex = 167
        Me.btnTerr1.Tag = "1"
        Me.btnTerr1.Text = "Cyprus"
        Me.btnTerr1.UseVisualStyleBackColor = False
        '
        'btnTerr2
        '
        Me.btnTerr2.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerr2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerr2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerr2.Location = New System.Drawing.Point(0, 120)
        Me.btnTerr2.Name = "btnTerr2"
        Me.btnTerr2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerr2.Size = New System.Drawing.Size(121, 33)
        Me.btnTerr2.TabIndex = 166
        Me.btnTerr2.Tag = "2"
        Me.btnTerr2.Text = "Emirates"
        Me.btnTerr2.UseVisualStyleBackColor = False
        '
        'btnTerr3
        '
        Me.btnTerr3.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerr3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerr3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerr3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerr3.Location = New System.Drawing.Point(0, 200)
        Me.btnTerr3.Name = "btnTerr3"
        Me.btnTerr3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerr3.Size = New System.Drawing.Size(121, 33)
        Me.btnTerr3.TabIndex = 165
        Me.btnTerr3.Tag = "3"
        Me.btnTerr3.Text = "Jordan"
        Me.btnTerr3.UseVisualStyleBackColor = False
        '
        'btnTerr4
        '
        Me.btnTerr4.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerr4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerr4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerr4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerr4.Location = New System.Drawing.Point(136, 0)
        Me.btnTerr4.Name = "btnTerr4"
        Me.btnTerr4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerr4.Size = New System.Drawing.Size(121, 33)
        Me.btnTerr4.TabIndex = 164
        Me.btnTerr4.Tag = "4"
        Me.btnTerr4.Text = "Kuwait"
        Me.btnTerr4.UseVisualStyleBackColor = False
        '
        'btnTerr5
        '
        Me.btnTerr5.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerr5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerr5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerr5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerr5.Location = New System.Drawing.Point(136, 40)
        Me.btnTerr5.Name = "btnTerr5"
        Me.btnTerr5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerr5.Size = New System.Drawing.Size(121, 33)
        Me.btnTerr5.TabIndex = 163
        Me.btnTerr5.Tag = "5"
        Me.btnTerr5.Text = "Lebanon"
        Me.btnTerr5.UseVisualStyleBackColor = False
        '
        'btnTerr6
        '
        Me.btnTerr6.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerr6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerr6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerr6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerr6.Location = New System.Drawing.Point(136, 80)
        Me.btnTerr6.Name = "btnTerr6"
        Me.btnTerr6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerr6.Size = New System.Drawing.Size(121, 33)
        Me.btnTerr6.TabIndex = 162
        Me.btnTerr6.Tag = "6"
        Me.btnTerr6.Text = "Oman"
        Me.btnTerr6.UseVisualStyleBackColor = False
        '
        'btnTerr7
        '
        Me.btnTerr7.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerr7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerr7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerr7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerr7.Location = New System.Drawing.Point(136, 120)
        Me.btnTerr7.Name = "btnTerr7"
        Me.btnTerr7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerr7.Size = New System.Drawing.Size(121, 33)
        Me.btnTerr7.TabIndex = 161
        Me.btnTerr7.Tag = "7"
        Me.btnTerr7.Text = "Qatar"
        Me.btnTerr7.UseVisualStyleBackColor = False
        '
        'btnTerr8
        '
        Me.btnTerr8.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerr8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerr8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerr8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerr8.Location = New System.Drawing.Point(136, 160)
        Me.btnTerr8.Name = "btnTerr8"
        Me.btnTerr8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerr8.Size = New System.Drawing.Size(121, 33)
        Me.btnTerr8.TabIndex = 160
        Me.btnTerr8.Tag = "8"
        Me.btnTerr8.Text = "Saudi Arabia"
        Me.btnTerr8.UseVisualStyleBackColor = False
        '
        'btnTerr9
        '
        Me.btnTerr9.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerr9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerr9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerr9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerr9.Location = New System.Drawing.Point(0, 160)
        Me.btnTerr9.Name = "btnTerr9"
        Me.btnTerr9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerr9.Size = New System.Drawing.Size(121, 33)
        Me.btnTerr9.TabIndex = 159
        Me.btnTerr9.Tag = "9"
        Me.btnTerr9.Text = "Iraq"
        Me.btnTerr9.UseVisualStyleBackColor = False
        '
        'btnTerr10
        '
        Me.btnTerr10.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerr10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerr10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerr10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerr10.Location = New System.Drawing.Point(136, 200)
        Me.btnTerr10.Name = "btnTerr10"
        Me.btnTerr10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerr10.Size = New System.Drawing.Size(121, 33)
        Me.btnTerr10.TabIndex = 158
        Me.btnTerr10.Tag = "10"
        Me.btnTerr10.Text = "Turkey"
        Me.btnTerr10.UseVisualStyleBackColor = False
        '
        'btnTerr11
        '
        Me.btnTerr11.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerr11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerr11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerr11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerr11.Location = New System.Drawing.Point(0, 240)
        Me.btnTerr11.Name = "btnTerr11"
        Me.btnTerr11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerr11.Size = New System.Drawing.Size(121, 33)
        Me.btnTerr11.TabIndex = 157
        Me.btnTerr11.Tag = "11"
        Me.btnTerr11.Text = "Yemen"
        Me.btnTerr11.UseVisualStyleBackColor = False
        '
        'fraMiddleEastMail
        '
        Me.fraMiddleEastMail.BackColor = System.Drawing.Color.White
        Me.fraMiddleEastMail.Controls.Add(Me.picMailMiddleEast)
        Me.fraMiddleEastMail.Controls.Add(Me._txtLoc1_3)
        Me.fraMiddleEastMail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMiddleEastMail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMiddleEastMail.Location = New System.Drawing.Point(152, 128)
        Me.fraMiddleEastMail.Name = "fraMiddleEastMail"
        Me.fraMiddleEastMail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMiddleEastMail.Size = New System.Drawing.Size(320, 113)
        Me.fraMiddleEastMail.TabIndex = 11
        Me.fraMiddleEastMail.TabStop = False
        Me.fraMiddleEastMail.Text = "All Territories"
        Me.fraMiddleEastMail.Visible = False
        '
        '_txtLoc1_3
        '
        Me._txtLoc1_3.AcceptsReturn = True
        Me._txtLoc1_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_3.Location = New System.Drawing.Point(8, 72)
        Me._txtLoc1_3.MaxLength = 0
        Me._txtLoc1_3.Name = "_txtLoc1_3"
        Me._txtLoc1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_3.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_3.TabIndex = 24
        Me._txtLoc1_3.Text = "Email:"
        '
        'fraEurope
        '
        Me.fraEurope.BackColor = System.Drawing.Color.White
        Me.fraEurope.Controls.Add(Me.fraTerrEur)
        Me.fraEurope.Controls.Add(Me.cmdEuropeClose)
        Me.fraEurope.Controls.Add(Me.fraUK)
        Me.fraEurope.Controls.Add(Me.fraItaly)
        Me.fraEurope.Controls.Add(Me.fraFrance)
        Me.fraEurope.Controls.Add(Me.fraSpain)
        Me.fraEurope.Controls.Add(Me.fraRussia)
        Me.fraEurope.Controls.Add(Me.fraGermany)
        Me.fraEurope.Controls.Add(Me.fraCentralEurope)
        Me.fraEurope.Controls.Add(Me.fraBelgium)
        Me.fraEurope.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraEurope.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraEurope.Location = New System.Drawing.Point(0, 0)
        Me.fraEurope.Name = "fraEurope"
        Me.fraEurope.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraEurope.Size = New System.Drawing.Size(568, 384)
        Me.fraEurope.TabIndex = 50
        Me.fraEurope.TabStop = False
        Me.fraEurope.Text = "Europe Assistance"
        Me.fraEurope.Visible = False
        '
        'fraTerrEur
        '
        Me.fraTerrEur.BackColor = System.Drawing.Color.White
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur11)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur10)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur8)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur7)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur6)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur5)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur4)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur3)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur2)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur1)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur0)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur12)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur13)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur14)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur15)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur16)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur17)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur9)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur18)
        Me.fraTerrEur.Controls.Add(Me.btnTerrEur19)
        Me.fraTerrEur.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraTerrEur.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTerrEur.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTerrEur.Location = New System.Drawing.Point(32, 48)
        Me.fraTerrEur.Name = "fraTerrEur"
        Me.fraTerrEur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTerrEur.Size = New System.Drawing.Size(400, 336)
        Me.fraTerrEur.TabIndex = 136
        '
        'btnTerrEur11
        '
        Me.btnTerrEur11.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur11.Location = New System.Drawing.Point(136, 120)
        Me.btnTerrEur11.Name = "btnTerrEur11"
        Me.btnTerrEur11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur11.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur11.TabIndex = 155
        Me.btnTerrEur11.Tag = "11"
        Me.btnTerrEur11.Text = "Italy"
        Me.btnTerrEur11.UseVisualStyleBackColor = False
        '
        'btnTerrEur10
        '
        Me.btnTerrEur10.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur10.Location = New System.Drawing.Point(136, 80)
        Me.btnTerrEur10.Name = "btnTerrEur10"
        Me.btnTerrEur10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur10.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur10.TabIndex = 154
        Me.btnTerrEur10.Tag = "10"
        Me.btnTerrEur10.Text = "Ireland"
        Me.btnTerrEur10.UseVisualStyleBackColor = False
        '
        'btnTerrEur8
        '
        Me.btnTerrEur8.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur8.Location = New System.Drawing.Point(136, 0)
        Me.btnTerrEur8.Name = "btnTerrEur8"
        Me.btnTerrEur8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur8.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur8.TabIndex = 153
        Me.btnTerrEur8.Tag = "8"
        Me.btnTerrEur8.Text = "Greece"
        Me.btnTerrEur8.UseVisualStyleBackColor = False
        '
        'btnTerrEur7
        '
        Me.btnTerrEur7.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur7.Location = New System.Drawing.Point(0, 280)
        Me.btnTerrEur7.Name = "btnTerrEur7"
        Me.btnTerrEur7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur7.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur7.TabIndex = 152
        Me.btnTerrEur7.Tag = "7"
        Me.btnTerrEur7.Text = "Germany"
        Me.btnTerrEur7.UseVisualStyleBackColor = False
        '
        'btnTerrEur6
        '
        Me.btnTerrEur6.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur6.Location = New System.Drawing.Point(0, 240)
        Me.btnTerrEur6.Name = "btnTerrEur6"
        Me.btnTerrEur6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur6.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur6.TabIndex = 151
        Me.btnTerrEur6.Tag = "6"
        Me.btnTerrEur6.Text = "France"
        Me.btnTerrEur6.UseVisualStyleBackColor = False
        '
        'btnTerrEur5
        '
        Me.btnTerrEur5.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur5.Location = New System.Drawing.Point(0, 200)
        Me.btnTerrEur5.Name = "btnTerrEur5"
        Me.btnTerrEur5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur5.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur5.TabIndex = 150
        Me.btnTerrEur5.Tag = "5"
        Me.btnTerrEur5.Text = "Finland"
        Me.btnTerrEur5.UseVisualStyleBackColor = False
        '
        'btnTerrEur4
        '
        Me.btnTerrEur4.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur4.Location = New System.Drawing.Point(0, 160)
        Me.btnTerrEur4.Name = "btnTerrEur4"
        Me.btnTerrEur4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur4.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur4.TabIndex = 149
        Me.btnTerrEur4.Tag = "4"
        Me.btnTerrEur4.Text = "Denmark"
        Me.btnTerrEur4.UseVisualStyleBackColor = False
        '
        'btnTerrEur3
        '
        Me.btnTerrEur3.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur3.Location = New System.Drawing.Point(0, 120)
        Me.btnTerrEur3.Name = "btnTerrEur3"
        Me.btnTerrEur3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur3.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur3.TabIndex = 148
        Me.btnTerrEur3.Tag = "3"
        Me.btnTerrEur3.Text = "Russia and CIS"
        Me.btnTerrEur3.UseVisualStyleBackColor = False
        '
        'btnTerrEur2
        '
        Me.btnTerrEur2.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur2.Location = New System.Drawing.Point(0, 80)
        Me.btnTerrEur2.Name = "btnTerrEur2"
        Me.btnTerrEur2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur2.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur2.TabIndex = 147
        Me.btnTerrEur2.Tag = "2"
        Me.btnTerrEur2.Text = "Central Europe"
        Me.btnTerrEur2.UseVisualStyleBackColor = False
        '
        'btnTerrEur1
        '
        Me.btnTerrEur1.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur1.Location = New System.Drawing.Point(0, 40)
        Me.btnTerrEur1.Name = "btnTerrEur1"
        Me.btnTerrEur1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur1.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur1.TabIndex = 146
        Me.btnTerrEur1.Tag = "1"
        Me.btnTerrEur1.Text = "Belgium"
        Me.btnTerrEur1.UseVisualStyleBackColor = False
        '
        'btnTerrEur0
        '
        Me.btnTerrEur0.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur0.Location = New System.Drawing.Point(0, 0)
        Me.btnTerrEur0.Name = "btnTerrEur0"
        Me.btnTerrEur0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur0.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur0.TabIndex = 145
        Me.btnTerrEur0.Tag = "0"
        Me.btnTerrEur0.Text = "Austria"
        Me.btnTerrEur0.UseVisualStyleBackColor = False
        '
        'btnTerrEur12
        '
        Me.btnTerrEur12.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur12.Location = New System.Drawing.Point(136, 160)
        Me.btnTerrEur12.Name = "btnTerrEur12"
        Me.btnTerrEur12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur12.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur12.TabIndex = 144
        Me.btnTerrEur12.Tag = "12"
        Me.btnTerrEur12.Text = "Luxembourg"
        Me.btnTerrEur12.UseVisualStyleBackColor = False
        '
        'btnTerrEur13
        '
        Me.btnTerrEur13.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur13.Location = New System.Drawing.Point(136, 200)
        Me.btnTerrEur13.Name = "btnTerrEur13"
        Me.btnTerrEur13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur13.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur13.TabIndex = 143
        Me.btnTerrEur13.Tag = "13"
        Me.btnTerrEur13.Text = "Norway"
        Me.btnTerrEur13.UseVisualStyleBackColor = False
        '
        'btnTerrEur14
        '
        Me.btnTerrEur14.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur14.Location = New System.Drawing.Point(136, 240)
        Me.btnTerrEur14.Name = "btnTerrEur14"
        Me.btnTerrEur14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur14.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur14.TabIndex = 142
        Me.btnTerrEur14.Tag = "14"
        Me.btnTerrEur14.Text = "Portugal"
        Me.btnTerrEur14.UseVisualStyleBackColor = False
        '
        'btnTerrEur15
        '
        Me.btnTerrEur15.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur15.Location = New System.Drawing.Point(136, 280)
        Me.btnTerrEur15.Name = "btnTerrEur15"
        Me.btnTerrEur15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur15.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur15.TabIndex = 141
        Me.btnTerrEur15.Tag = "15"
        Me.btnTerrEur15.Text = "Spain"
        Me.btnTerrEur15.UseVisualStyleBackColor = False
        '
        'btnTerrEur16
        '
        Me.btnTerrEur16.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur16.Location = New System.Drawing.Point(272, 0)
        Me.btnTerrEur16.Name = "btnTerrEur16"
        Me.btnTerrEur16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur16.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur16.TabIndex = 140
        Me.btnTerrEur16.Tag = "16"
        Me.btnTerrEur16.Text = "Sweden"
        Me.btnTerrEur16.UseVisualStyleBackColor = False
        '
        'btnTerrEur17
        '
        Me.btnTerrEur17.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur17.Location = New System.Drawing.Point(272, 40)
        Me.btnTerrEur17.Name = "btnTerrEur17"
        Me.btnTerrEur17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur17.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur17.TabIndex = 139
        Me.btnTerrEur17.Tag = "17"
        Me.btnTerrEur17.Text = "Switzerland"
        Me.btnTerrEur17.UseVisualStyleBackColor = False
        '
        'btnTerrEur9
        '
        Me.btnTerrEur9.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur9.Location = New System.Drawing.Point(136, 40)
        Me.btnTerrEur9.Name = "btnTerrEur9"
        Me.btnTerrEur9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur9.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur9.TabIndex = 138
        Me.btnTerrEur9.Tag = "9"
        Me.btnTerrEur9.Text = "Iceland"
        Me.btnTerrEur9.UseVisualStyleBackColor = False
        '
        'btnTerrEur18
        '
        Me.btnTerrEur18.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur18.Location = New System.Drawing.Point(272, 80)
        Me.btnTerrEur18.Name = "btnTerrEur18"
        Me.btnTerrEur18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur18.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur18.TabIndex = 137
        Me.btnTerrEur18.Tag = "18"
        Me.btnTerrEur18.Text = "The Netherlands"
        Me.btnTerrEur18.UseVisualStyleBackColor = False
        '
        'btnTerrEur19
        '
        Me.btnTerrEur19.BackColor = System.Drawing.SystemColors.Control
        Me.btnTerrEur19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTerrEur19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTerrEur19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTerrEur19.Location = New System.Drawing.Point(272, 120)
        Me.btnTerrEur19.Name = "btnTerrEur19"
        Me.btnTerrEur19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTerrEur19.Size = New System.Drawing.Size(121, 33)
        Me.btnTerrEur19.TabIndex = 136
        Me.btnTerrEur19.Tag = "19"
        Me.btnTerrEur19.Text = "United Kingdom"
        Me.btnTerrEur19.UseVisualStyleBackColor = False
        '
        'cmdEuropeClose
        '
        Me.cmdEuropeClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEuropeClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdEuropeClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEuropeClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEuropeClose.Location = New System.Drawing.Point(432, 344)
        Me.cmdEuropeClose.Name = "cmdEuropeClose"
        Me.cmdEuropeClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEuropeClose.Size = New System.Drawing.Size(121, 33)
        Me.cmdEuropeClose.TabIndex = 67
        Me.cmdEuropeClose.Text = "Close"
        Me.cmdEuropeClose.UseVisualStyleBackColor = False
        '
        'fraUK
        '
        Me.fraUK.BackColor = System.Drawing.Color.White
        Me.fraUK.Controls.Add(Me.picMailUK1)
        Me.fraUK.Controls.Add(Me._txtLoc1_11)
        Me.fraUK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraUK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraUK.Location = New System.Drawing.Point(112, 120)
        Me.fraUK.Name = "fraUK"
        Me.fraUK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraUK.Size = New System.Drawing.Size(296, 97)
        Me.fraUK.TabIndex = 63
        Me.fraUK.TabStop = False
        Me.fraUK.Text = "UK"
        Me.fraUK.Visible = False
        '
        '_txtLoc1_11
        '
        Me._txtLoc1_11.AcceptsReturn = True
        Me._txtLoc1_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_11.Location = New System.Drawing.Point(8, 64)
        Me._txtLoc1_11.MaxLength = 0
        Me._txtLoc1_11.Name = "_txtLoc1_11"
        Me._txtLoc1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_11.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_11.TabIndex = 70
        Me._txtLoc1_11.Text = "Email:"
        '
        'fraItaly
        '
        Me.fraItaly.BackColor = System.Drawing.Color.White
        Me.fraItaly.Controls.Add(Me.picMailItaly)
        Me.fraItaly.Controls.Add(Me._txtLoc1_14)
        Me.fraItaly.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraItaly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraItaly.Location = New System.Drawing.Point(112, 136)
        Me.fraItaly.Name = "fraItaly"
        Me.fraItaly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraItaly.Size = New System.Drawing.Size(313, 89)
        Me.fraItaly.TabIndex = 65
        Me.fraItaly.TabStop = False
        Me.fraItaly.Text = "Italy"
        Me.fraItaly.Visible = False
        '
        '_txtLoc1_14
        '
        Me._txtLoc1_14.AcceptsReturn = True
        Me._txtLoc1_14.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_14.Location = New System.Drawing.Point(8, 56)
        Me._txtLoc1_14.MaxLength = 0
        Me._txtLoc1_14.Name = "_txtLoc1_14"
        Me._txtLoc1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_14.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_14.TabIndex = 80
        Me._txtLoc1_14.Text = "Email:"
        '
        'fraFrance
        '
        Me.fraFrance.BackColor = System.Drawing.Color.White
        Me.fraFrance.Controls.Add(Me.picMailArles0)
        Me.fraFrance.Controls.Add(Me._txtLoc1_16)
        Me.fraFrance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFrance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFrance.Location = New System.Drawing.Point(152, 136)
        Me.fraFrance.Name = "fraFrance"
        Me.fraFrance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFrance.Size = New System.Drawing.Size(304, 89)
        Me.fraFrance.TabIndex = 59
        Me.fraFrance.TabStop = False
        Me.fraFrance.Text = "France"
        Me.fraFrance.Visible = False
        '
        '_txtLoc1_16
        '
        Me._txtLoc1_16.AcceptsReturn = True
        Me._txtLoc1_16.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_16.Location = New System.Drawing.Point(8, 56)
        Me._txtLoc1_16.MaxLength = 0
        Me._txtLoc1_16.Name = "_txtLoc1_16"
        Me._txtLoc1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_16.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_16.TabIndex = 76
        Me._txtLoc1_16.Text = "Email:"
        '
        'fraSpain
        '
        Me.fraSpain.BackColor = System.Drawing.Color.White
        Me.fraSpain.Controls.Add(Me.picMailSpain)
        Me.fraSpain.Controls.Add(Me._txtLoc1_15)
        Me.fraSpain.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSpain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSpain.Location = New System.Drawing.Point(152, 144)
        Me.fraSpain.Name = "fraSpain"
        Me.fraSpain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSpain.Size = New System.Drawing.Size(304, 89)
        Me.fraSpain.TabIndex = 53
        Me.fraSpain.TabStop = False
        Me.fraSpain.Text = "Spain"
        Me.fraSpain.Visible = False
        '
        '_txtLoc1_15
        '
        Me._txtLoc1_15.AcceptsReturn = True
        Me._txtLoc1_15.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_15.Location = New System.Drawing.Point(8, 56)
        Me._txtLoc1_15.MaxLength = 0
        Me._txtLoc1_15.Name = "_txtLoc1_15"
        Me._txtLoc1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_15.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_15.TabIndex = 82
        Me._txtLoc1_15.Text = "E-mail:"
        '
        'fraRussia
        '
        Me.fraRussia.BackColor = System.Drawing.Color.White
        Me.fraRussia.Controls.Add(Me.picMailCIS)
        Me.fraRussia.Controls.Add(Me._txtLoc1_13)
        Me.fraRussia.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraRussia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRussia.Location = New System.Drawing.Point(152, 128)
        Me.fraRussia.Name = "fraRussia"
        Me.fraRussia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRussia.Size = New System.Drawing.Size(304, 89)
        Me.fraRussia.TabIndex = 61
        Me.fraRussia.TabStop = False
        Me.fraRussia.Text = "Russia and CIS"
        Me.fraRussia.Visible = False
        '
        '_txtLoc1_13
        '
        Me._txtLoc1_13.AcceptsReturn = True
        Me._txtLoc1_13.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_13.Location = New System.Drawing.Point(8, 56)
        Me._txtLoc1_13.MaxLength = 0
        Me._txtLoc1_13.Name = "_txtLoc1_13"
        Me._txtLoc1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_13.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_13.TabIndex = 74
        Me._txtLoc1_13.Text = "Email:"
        '
        'fraGermany
        '
        Me.fraGermany.BackColor = System.Drawing.Color.White
        Me.fraGermany.Controls.Add(Me.picMailGermany)
        Me.fraGermany.Controls.Add(Me._txtLoc1_10)
        Me.fraGermany.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGermany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraGermany.Location = New System.Drawing.Point(96, 120)
        Me.fraGermany.Name = "fraGermany"
        Me.fraGermany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraGermany.Size = New System.Drawing.Size(336, 89)
        Me.fraGermany.TabIndex = 55
        Me.fraGermany.TabStop = False
        Me.fraGermany.Text = "Austria, Germany"
        Me.fraGermany.Visible = False
        '
        '_txtLoc1_10
        '
        Me._txtLoc1_10.AcceptsReturn = True
        Me._txtLoc1_10.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_10.Location = New System.Drawing.Point(8, 56)
        Me._txtLoc1_10.MaxLength = 0
        Me._txtLoc1_10.Name = "_txtLoc1_10"
        Me._txtLoc1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_10.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_10.TabIndex = 68
        Me._txtLoc1_10.Text = "Email:"
        '
        'fraCentralEurope
        '
        Me.fraCentralEurope.BackColor = System.Drawing.Color.White
        Me.fraCentralEurope.Controls.Add(Me.Label2)
        Me.fraCentralEurope.Controls.Add(Me.Label1)
        Me.fraCentralEurope.Controls.Add(Me.picMailBrno)
        Me.fraCentralEurope.Controls.Add(Me._txtLoc1_12)
        Me.fraCentralEurope.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCentralEurope.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCentralEurope.Location = New System.Drawing.Point(112, 120)
        Me.fraCentralEurope.Name = "fraCentralEurope"
        Me.fraCentralEurope.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCentralEurope.Size = New System.Drawing.Size(352, 200)
        Me.fraCentralEurope.TabIndex = 57
        Me.fraCentralEurope.TabStop = False
        Me.fraCentralEurope.Text = "Central Europe"
        Me.fraCentralEurope.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(272, 24)
        Me.Label2.TabIndex = 75
        Me.Label2.Text = "Central Europe countries include:                     "
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(336, 72)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "Albania, Bosnia and Herzegovina, Bulgaria, Croatia, Czech Republic, Estonia, Hung" &
    "ary, Latvia, Lithuania, Macedonia, Poland, Romania, Serbia, Montenegro, Slovakia" &
    ", and Slovenia."
        '
        '_txtLoc1_12
        '
        Me._txtLoc1_12.AcceptsReturn = True
        Me._txtLoc1_12.BackColor = System.Drawing.SystemColors.Window
        Me._txtLoc1_12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLoc1_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLoc1_12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLoc1_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLoc1_12.Location = New System.Drawing.Point(8, 56)
        Me._txtLoc1_12.MaxLength = 0
        Me._txtLoc1_12.Name = "_txtLoc1_12"
        Me._txtLoc1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLoc1_12.Size = New System.Drawing.Size(49, 14)
        Me._txtLoc1_12.TabIndex = 72
        Me._txtLoc1_12.Text = "Email:"
        '
        'fraBelgium
        '
        Me.fraBelgium.BackColor = System.Drawing.Color.White
        Me.fraBelgium.Controls.Add(Me.picMailBelgium)
        Me.fraBelgium.Controls.Add(Me.TextBox4)
        Me.fraBelgium.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBelgium.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBelgium.Location = New System.Drawing.Point(112, 120)
        Me.fraBelgium.Name = "fraBelgium"
        Me.fraBelgium.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBelgium.Size = New System.Drawing.Size(320, 97)
        Me.fraBelgium.TabIndex = 137
        Me.fraBelgium.TabStop = False
        Me.fraBelgium.Text = "Belgium"
        Me.fraBelgium.Visible = False
        '
        'TextBox4
        '
        Me.TextBox4.AcceptsReturn = True
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox4.Location = New System.Drawing.Point(8, 64)
        Me.TextBox4.MaxLength = 0
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox4.Size = New System.Drawing.Size(49, 14)
        Me.TextBox4.TabIndex = 70
        Me.TextBox4.Text = "Email:"
        '
        'btnCountry0
        '
        Me.btnCountry0.BackColor = System.Drawing.SystemColors.Control
        Me.btnCountry0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCountry0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCountry0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCountry0.Location = New System.Drawing.Point(32, 392)
        Me.btnCountry0.Name = "btnCountry0"
        Me.btnCountry0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCountry0.Size = New System.Drawing.Size(120, 24)
        Me.btnCountry0.TabIndex = 0
        Me.btnCountry0.Tag = "0"
        Me.btnCountry0.Text = "Africa"
        Me.btnCountry0.UseVisualStyleBackColor = False
        '
        'btnCountry1
        '
        Me.btnCountry1.BackColor = System.Drawing.SystemColors.Control
        Me.btnCountry1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCountry1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCountry1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCountry1.Location = New System.Drawing.Point(32, 422)
        Me.btnCountry1.Name = "btnCountry1"
        Me.btnCountry1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCountry1.Size = New System.Drawing.Size(120, 25)
        Me.btnCountry1.TabIndex = 1
        Me.btnCountry1.Tag = "1"
        Me.btnCountry1.Text = "Asia"
        Me.btnCountry1.UseVisualStyleBackColor = False
        '
        'btnCountry2
        '
        Me.btnCountry2.BackColor = System.Drawing.SystemColors.Control
        Me.btnCountry2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCountry2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCountry2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCountry2.Location = New System.Drawing.Point(32, 452)
        Me.btnCountry2.Name = "btnCountry2"
        Me.btnCountry2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCountry2.Size = New System.Drawing.Size(120, 25)
        Me.btnCountry2.TabIndex = 2
        Me.btnCountry2.Tag = "2"
        Me.btnCountry2.Text = "Australia"
        Me.btnCountry2.UseVisualStyleBackColor = False
        '
        'btnCountry3
        '
        Me.btnCountry3.BackColor = System.Drawing.SystemColors.Control
        Me.btnCountry3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCountry3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCountry3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCountry3.Location = New System.Drawing.Point(32, 482)
        Me.btnCountry3.Name = "btnCountry3"
        Me.btnCountry3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCountry3.Size = New System.Drawing.Size(120, 25)
        Me.btnCountry3.TabIndex = 3
        Me.btnCountry3.Tag = "3"
        Me.btnCountry3.Text = "Europe"
        Me.btnCountry3.UseVisualStyleBackColor = False
        '
        'btnCountry4
        '
        Me.btnCountry4.BackColor = System.Drawing.SystemColors.Control
        Me.btnCountry4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCountry4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCountry4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCountry4.Location = New System.Drawing.Point(168, 392)
        Me.btnCountry4.Name = "btnCountry4"
        Me.btnCountry4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCountry4.Size = New System.Drawing.Size(120, 25)
        Me.btnCountry4.TabIndex = 4
        Me.btnCountry4.Tag = "4"
        Me.btnCountry4.Text = "India"
        Me.btnCountry4.UseVisualStyleBackColor = False
        '
        'btnCountry5
        '
        Me.btnCountry5.BackColor = System.Drawing.SystemColors.Control
        Me.btnCountry5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCountry5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCountry5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCountry5.Location = New System.Drawing.Point(168, 422)
        Me.btnCountry5.Name = "btnCountry5"
        Me.btnCountry5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCountry5.Size = New System.Drawing.Size(120, 25)
        Me.btnCountry5.TabIndex = 5
        Me.btnCountry5.Tag = "5"
        Me.btnCountry5.Text = "Israel"
        Me.btnCountry5.UseVisualStyleBackColor = False
        '
        'btnCountry6
        '
        Me.btnCountry6.BackColor = System.Drawing.SystemColors.Control
        Me.btnCountry6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCountry6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCountry6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCountry6.Location = New System.Drawing.Point(304, 422)
        Me.btnCountry6.Name = "btnCountry6"
        Me.btnCountry6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCountry6.Size = New System.Drawing.Size(120, 25)
        Me.btnCountry6.TabIndex = 6
        Me.btnCountry6.Tag = "6"
        Me.btnCountry6.Text = "Latin America"
        Me.btnCountry6.UseVisualStyleBackColor = False
        '
        'btnCountry7
        '
        Me.btnCountry7.BackColor = System.Drawing.SystemColors.Control
        Me.btnCountry7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCountry7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCountry7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCountry7.Location = New System.Drawing.Point(168, 452)
        Me.btnCountry7.Name = "btnCountry7"
        Me.btnCountry7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCountry7.Size = New System.Drawing.Size(120, 25)
        Me.btnCountry7.TabIndex = 7
        Me.btnCountry7.Tag = "7"
        Me.btnCountry7.Text = "Middle East"
        Me.btnCountry7.UseVisualStyleBackColor = False
        '
        'btnCountry8
        '
        Me.btnCountry8.BackColor = System.Drawing.SystemColors.Control
        Me.btnCountry8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCountry8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCountry8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCountry8.Location = New System.Drawing.Point(304, 392)
        Me.btnCountry8.Name = "btnCountry8"
        Me.btnCountry8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCountry8.Size = New System.Drawing.Size(120, 25)
        Me.btnCountry8.TabIndex = 8
        Me.btnCountry8.Tag = "8"
        Me.btnCountry8.Text = "North America"
        Me.btnCountry8.UseVisualStyleBackColor = False
        '
        'btnAssistanceClose
        '
        Me.btnAssistanceClose.BackColor = System.Drawing.Color.Gray
        Me.btnAssistanceClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAssistanceClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAssistanceClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAssistanceClose.Location = New System.Drawing.Point(304, 472)
        Me.btnAssistanceClose.Name = "btnAssistanceClose"
        Me.btnAssistanceClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAssistanceClose.Size = New System.Drawing.Size(121, 33)
        Me.btnAssistanceClose.TabIndex = 9
        Me.btnAssistanceClose.Text = "Close"
        Me.btnAssistanceClose.UseVisualStyleBackColor = False
        '
        'cmdPakistanClose
        '
        Me.cmdPakistanClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPakistanClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPakistanClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPakistanClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPakistanClose.Location = New System.Drawing.Point(424, 344)
        Me.cmdPakistanClose.Name = "cmdPakistanClose"
        Me.cmdPakistanClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPakistanClose.Size = New System.Drawing.Size(121, 33)
        Me.cmdPakistanClose.TabIndex = 41
        Me.cmdPakistanClose.Text = "Close"
        Me.cmdPakistanClose.UseVisualStyleBackColor = False
        '
        'btnCountry9
        '
        Me.btnCountry9.BackColor = System.Drawing.SystemColors.Control
        Me.btnCountry9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCountry9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCountry9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCountry9.Location = New System.Drawing.Point(168, 482)
        Me.btnCountry9.Name = "btnCountry9"
        Me.btnCountry9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCountry9.Size = New System.Drawing.Size(120, 25)
        Me.btnCountry9.TabIndex = 170
        Me.btnCountry9.Tag = "9"
        Me.btnCountry9.Text = "Pakistan"
        Me.btnCountry9.UseVisualStyleBackColor = False
        '
        'picAssist
        '
        Me.picAssist.BackColor = System.Drawing.SystemColors.Control
        Me.picAssist.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picAssist.Image = CType(resources.GetObject("picAssist.Image"), System.Drawing.Image)
        Me.picAssist.Location = New System.Drawing.Point(0, 0)
        Me.picAssist.Name = "picAssist"
        Me.picAssist.Size = New System.Drawing.Size(624, 520)
        Me.picAssist.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAssist.TabIndex = 113
        Me.picAssist.TabStop = False
        '
        'fraPakistan
        '
        Me.fraPakistan.BackColor = System.Drawing.Color.White
        Me.fraPakistan.Controls.Add(Me.fraMailPakistan)
        Me.fraPakistan.Controls.Add(Me.cmdPakistanClose)
        Me.fraPakistan.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPakistan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPakistan.Location = New System.Drawing.Point(16, 16)
        Me.fraPakistan.Name = "fraPakistan"
        Me.fraPakistan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPakistan.Size = New System.Drawing.Size(592, 400)
        Me.fraPakistan.TabIndex = 171
        Me.fraPakistan.TabStop = False
        Me.fraPakistan.Text = "Pakistan Assistance"
        Me.fraPakistan.Visible = False
        '
        'fraMailPakistan
        '
        Me.fraMailPakistan.BackColor = System.Drawing.Color.White
        Me.fraMailPakistan.Controls.Add(Me.picMailItaly2)
        Me.fraMailPakistan.Controls.Add(Me.TextBox1)
        Me.fraMailPakistan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMailPakistan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMailPakistan.Location = New System.Drawing.Point(128, 136)
        Me.fraMailPakistan.Name = "fraMailPakistan"
        Me.fraMailPakistan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMailPakistan.Size = New System.Drawing.Size(313, 89)
        Me.fraMailPakistan.TabIndex = 66
        Me.fraMailPakistan.TabStop = False
        Me.fraMailPakistan.Text = "Pakistan"
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(8, 56)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(49, 14)
        Me.TextBox1.TabIndex = 80
        Me.TextBox1.Text = "E-mail:"
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(30, 295)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(320, 35)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picLogo.TabIndex = 175
        Me.picLogo.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(380, 190)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(224, 35)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Select your geographic region from the buttons below."
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(380, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(224, 58)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Rendabex-Sellavik has technical assistance available to resolve your questions concern" &
    "ing the use and results of EVROVEL-TOWER® software."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Rounded MT Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(380, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 22)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Technical Assistance"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(30, 336)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(326, 18)
        Me.Label6.TabIndex = 181
        Me.Label6.Text = "© 2002-2021 Rendabex-Sellavik, LP. All rights reserved."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(30, 354)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(305, 18)
        Me.Label7.TabIndex = 182
        Me.Label7.Text = "Proprietary property of Rendabex-Sellavik, LP."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(14, 20)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(336, 46)
        Me.PictureBox3.TabIndex = 188
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(12, 70)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(348, 218)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 189
        Me.PictureBox4.TabStop = False
        '
        'fraInternet
        '
        Me.fraInternet.BackColor = System.Drawing.Color.DarkGray
        Me.fraInternet.Controls.Add(Me.btnSchool)
        Me.fraInternet.Controls.Add(Me.btnContacts)
        Me.fraInternet.Controls.Add(Me.btnProducts)
        Me.fraInternet.Controls.Add(Me.btnWebLink)
        Me.fraInternet.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraInternet.Location = New System.Drawing.Point(440, 322)
        Me.fraInternet.Name = "fraInternet"
        Me.fraInternet.Size = New System.Drawing.Size(169, 187)
        Me.fraInternet.TabIndex = 191
        Me.fraInternet.TabStop = False
        Me.fraInternet.Text = "Requires Internet Access"
        '
        'btnSchool
        '
        Me.btnSchool.BackColor = System.Drawing.Color.LightGray
        Me.btnSchool.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSchool.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSchool.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSchool.Location = New System.Drawing.Point(7, 105)
        Me.btnSchool.Name = "btnSchool"
        Me.btnSchool.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSchool.Size = New System.Drawing.Size(157, 34)
        Me.btnSchool.TabIndex = 182
        Me.btnSchool.Text = "Mass Transfer School"
        Me.btnSchool.UseVisualStyleBackColor = False
        '
        'btnContacts
        '
        Me.btnContacts.BackColor = System.Drawing.Color.LightGray
        Me.btnContacts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnContacts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContacts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnContacts.Location = New System.Drawing.Point(8, 145)
        Me.btnContacts.Name = "btnContacts"
        Me.btnContacts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnContacts.Size = New System.Drawing.Size(157, 34)
        Me.btnContacts.TabIndex = 181
        Me.btnContacts.Text = "Contacts"
        Me.btnContacts.UseVisualStyleBackColor = False
        '
        'btnProducts
        '
        Me.btnProducts.BackColor = System.Drawing.Color.LightGray
        Me.btnProducts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProducts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProducts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnProducts.Location = New System.Drawing.Point(6, 65)
        Me.btnProducts.Name = "btnProducts"
        Me.btnProducts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnProducts.Size = New System.Drawing.Size(157, 34)
        Me.btnProducts.TabIndex = 180
        Me.btnProducts.Text = "Products"
        Me.btnProducts.UseVisualStyleBackColor = False
        '
        'btnWebLink
        '
        Me.btnWebLink.BackColor = System.Drawing.Color.LightGray
        Me.btnWebLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWebLink.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWebLink.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWebLink.Location = New System.Drawing.Point(6, 27)
        Me.btnWebLink.Name = "btnWebLink"
        Me.btnWebLink.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWebLink.Size = New System.Drawing.Size(157, 34)
        Me.btnWebLink.TabIndex = 179
        Me.btnWebLink.Text = "www.rendabex-sellavik.com"
        Me.btnWebLink.UseVisualStyleBackColor = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(380, 268)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(230, 41)
        Me.PictureBox5.TabIndex = 192
        Me.PictureBox5.TabStop = False
        '
        'frmAssist
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(626, 518)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.fraInternet)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.btnCountry0)
        Me.Controls.Add(Me.btnCountry1)
        Me.Controls.Add(Me.btnCountry2)
        Me.Controls.Add(Me.btnCountry3)
        Me.Controls.Add(Me.btnCountry4)
        Me.Controls.Add(Me.btnCountry5)
        Me.Controls.Add(Me.btnCountry6)
        Me.Controls.Add(Me.btnCountry7)
        Me.Controls.Add(Me.btnCountry8)
        Me.Controls.Add(Me.btnCountry9)
        Me.Controls.Add(Me.btnAssistanceClose)
        Me.Controls.Add(Me.picAssist)
        Me.Controls.Add(Me.fraEurope)
        Me.Controls.Add(Me.fraAfrica)
        Me.Controls.Add(Me.fraAsia)
        Me.Controls.Add(Me.fraPakistan)
        Me.Controls.Add(Me.fraLatinAm)
        Me.Controls.Add(Me.fraIsrael)
        Me.Controls.Add(Me.fraIndia)
        Me.Controls.Add(Me.fraAustralia)
        Me.Controls.Add(Me.fraMidEast)
        Me.Controls.Add(Me.fraNorthAm)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmAssist"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "EVROVEL-TOWER® Software v 5.4 Technical Assistance"
        CType(Me.picMailJapan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailAsia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailAustralia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailIndia1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailIndia2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailIndia0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailLatinAmerica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailArles1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailUK0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailCanada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailUS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailMiddleEast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailItaly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailCIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailArles0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailBrno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailSpain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailGermany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailUK1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailItaly2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailBelgium, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailTaiwan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailSingapore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailKorea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailUK2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraAsia.ResumeLayout(False)
        Me.fraMailAsia.ResumeLayout(False)
        Me.fraMailAsia.PerformLayout()
        Me.fraMailSingapore.ResumeLayout(False)
        Me.fraMailSingapore.PerformLayout()
        Me.fraMailTaiwan.ResumeLayout(False)
        Me.fraMailTaiwan.PerformLayout()
        Me.fraMailJapan.ResumeLayout(False)
        Me.fraMailJapan.PerformLayout()
        Me.fraMailKorea.ResumeLayout(False)
        Me.fraMailKorea.PerformLayout()
        Me.fraTerAsia.ResumeLayout(False)
        Me.fraAustralia.ResumeLayout(False)
        Me.fraMailAustralia.ResumeLayout(False)
        Me.fraMailAustralia.PerformLayout()
        Me.fraIndia.ResumeLayout(False)
        Me.fraCountry24.ResumeLayout(False)
        Me.fraCountry24.PerformLayout()
        Me.fraCountry26.ResumeLayout(False)
        Me.fraCountry26.PerformLayout()
        Me.fraCountry22.ResumeLayout(False)
        Me.fraCountry22.PerformLayout()
        Me.fraLatinAm.ResumeLayout(False)
        Me.fraCountry25.ResumeLayout(False)
        Me.fraCountry25.PerformLayout()
        Me.fraAfrica.ResumeLayout(False)
        Me.fraSouthAfrica.ResumeLayout(False)
        Me.fraSouthAfrica.PerformLayout()
        Me.fraOtherAfrica.ResumeLayout(False)
        Me.fraOtherAfrica.PerformLayout()
        Me.fraIsrael.ResumeLayout(False)
        Me.fraCountry23.ResumeLayout(False)
        Me.fraCountry23.PerformLayout()
        Me.fraNorthAm.ResumeLayout(False)
        Me.fraCountry1.ResumeLayout(False)
        Me.fraCountry1.PerformLayout()
        Me.fraCountry0.ResumeLayout(False)
        Me.fraCountry0.PerformLayout()
        Me.fraMidEast.ResumeLayout(False)
        Me.fraTerr.ResumeLayout(False)
        Me.fraMiddleEastMail.ResumeLayout(False)
        Me.fraMiddleEastMail.PerformLayout()
        Me.fraEurope.ResumeLayout(False)
        Me.fraTerrEur.ResumeLayout(False)
        Me.fraUK.ResumeLayout(False)
        Me.fraUK.PerformLayout()
        Me.fraItaly.ResumeLayout(False)
        Me.fraItaly.PerformLayout()
        Me.fraFrance.ResumeLayout(False)
        Me.fraFrance.PerformLayout()
        Me.fraSpain.ResumeLayout(False)
        Me.fraSpain.PerformLayout()
        Me.fraRussia.ResumeLayout(False)
        Me.fraRussia.PerformLayout()
        Me.fraGermany.ResumeLayout(False)
        Me.fraGermany.PerformLayout()
        Me.fraCentralEurope.ResumeLayout(False)
        Me.fraCentralEurope.PerformLayout()
        Me.fraBelgium.ResumeLayout(False)
        Me.fraBelgium.PerformLayout()
        CType(Me.picAssist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPakistan.ResumeLayout(False)
        Me.fraMailPakistan.ResumeLayout(False)
        Me.fraMailPakistan.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraInternet.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
End Namespace
