Namespace SupportContacts
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form
    #Region "Windows Form Designer generated code "
        Public WithEvents picMailItaly2 As System.Windows.Forms.PictureBox
        Public WithEvents TextBox1 As System.Windows.Forms.TextBox
        Public WithEvents TextBox3 As System.Windows.Forms.TextBox
        Public WithEvents fraBelgium As System.Windows.Forms.GroupBox
        Public WithEvents picMailBelgium As System.Windows.Forms.PictureBox
        Public WithEvents TextBox4 As System.Windows.Forms.TextBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Public WithEvents fraMailAsia As System.Windows.Forms.GroupBox
        Public WithEvents fraMailJapan As System.Windows.Forms.GroupBox
        Public WithEvents fraMailAustralia As System.Windows.Forms.GroupBox
        Public WithEvents fraSouthAfrica As System.Windows.Forms.GroupBox
        Public WithEvents fraOtherAfrica As System.Windows.Forms.GroupBox
        Public WithEvents fraMailPakistan As System.Windows.Forms.GroupBox
        Public WithEvents fraMiddleEastMail As System.Windows.Forms.GroupBox
        Public WithEvents fraUK As System.Windows.Forms.GroupBox
        Public WithEvents fraItaly As System.Windows.Forms.GroupBox
        Public WithEvents fraFrance As System.Windows.Forms.GroupBox
        Public WithEvents fraCentralEurope As System.Windows.Forms.GroupBox
        Public WithEvents fraSpain As System.Windows.Forms.GroupBox
        Public WithEvents fraRussia As System.Windows.Forms.GroupBox
        Public WithEvents fraGermany As System.Windows.Forms.GroupBox
        Public WithEvents cmdAsiaClose As System.Windows.Forms.Button
        Public WithEvents cmdEuropeClose As System.Windows.Forms.Button
        Public WithEvents cmdAfricaClose As System.Windows.Forms.Button
        Public WithEvents cmdAustraliaClose As System.Windows.Forms.Button
        Public WithEvents cmdIndiaClose As System.Windows.Forms.Button
        Public WithEvents cmdIsraelClose As System.Windows.Forms.Button
        Public WithEvents cmdLatinAmClose As System.Windows.Forms.Button
        Public WithEvents cmdMidEastClose As System.Windows.Forms.Button
        Public WithEvents cmdNorthAmClose As System.Windows.Forms.Button
        Public WithEvents cmdPakistanClose As System.Windows.Forms.Button
        Public WithEvents btnAssistanceClose As System.Windows.Forms.Button
        Public WithEvents btnTerAsia13 As System.Windows.Forms.Button
        Public WithEvents btnTerAsia12 As System.Windows.Forms.Button
        Public WithEvents btnTerAsia11 As System.Windows.Forms.Button
        Public WithEvents fraMailTaiwan As System.Windows.Forms.GroupBox
        Public WithEvents TextBox2 As System.Windows.Forms.TextBox
        Public WithEvents picMailTaiwan As System.Windows.Forms.PictureBox
        Public WithEvents btnTerr12 As System.Windows.Forms.Button
        Public WithEvents fraMailSingapore As System.Windows.Forms.GroupBox
        Public WithEvents picMailSingapore As System.Windows.Forms.PictureBox
        Public WithEvents TextBox5 As System.Windows.Forms.TextBox
        Public WithEvents TextBox6 As System.Windows.Forms.TextBox
        Public WithEvents fraMailKorea As System.Windows.Forms.GroupBox
        Public WithEvents picMailAsia As System.Windows.Forms.PictureBox
        Public WithEvents picMailKorea As System.Windows.Forms.PictureBox
        Public WithEvents picMailAustralia As System.Windows.Forms.PictureBox
        Public WithEvents picMailMiddleEast As System.Windows.Forms.PictureBox
        Public WithEvents picMailUK2 As System.Windows.Forms.PictureBox
        Friend WithEvents picLogo As System.Windows.Forms.PictureBox
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
        Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
        Friend WithEvents fraInternet As System.Windows.Forms.GroupBox
        Public WithEvents btnContacts As System.Windows.Forms.Button
        Public WithEvents btnProducts As System.Windows.Forms.Button
    #End Region
    End Class
End Namespace
