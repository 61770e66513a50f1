Namespace SupportContacts
    Partial Class MainForm
        Inherits System.Windows.Forms.Form

        Friend WithEvents logoPictureBox As System.Windows.Forms.PictureBox
        Public WithEvents schoolButton As System.Windows.Forms.Button
        Public WithEvents webLinkButton As System.Windows.Forms.Button

    End Class
End Namespace
