Partial Class frmTwr
    Inherits System.Windows.Forms.Form

    Public WithEvents picRightArrow8 As System.Windows.Forms.PictureBox
    Public WithEvents picRightArrow7 As System.Windows.Forms.PictureBox
    Public WithEvents picRightArrow6 As System.Windows.Forms.PictureBox
    Public WithEvents picRightArrow5 As System.Windows.Forms.PictureBox
    Public WithEvents picRightArrow4 As System.Windows.Forms.PictureBox
    Public WithEvents picRightArrow3 As System.Windows.Forms.PictureBox
    Public WithEvents picRightArrow2 As System.Windows.Forms.PictureBox
    Public WithEvents picRightArrow1 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace0 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace29 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace28 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace27 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace26 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace25 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace24 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace23 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace22 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace21 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace20 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace19 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace18 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace17 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace16 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace15 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace14 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace13 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace12 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace11 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace10 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace9 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace8 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace7 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace6 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace5 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace4 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace3 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace2 As System.Windows.Forms.PictureBox
    Public WithEvents picSpace1 As System.Windows.Forms.PictureBox
    Friend WithEvents LoadMenuItem As System.Windows.Forms.MenuItem
End Class
