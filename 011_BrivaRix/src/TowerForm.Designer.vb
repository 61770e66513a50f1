Partial Class TowerForm
    Inherits System.Windows.Forms.Form

    Public WithEvents lblTower21 As System.Windows.Forms.Label
    Public WithEvents lblTower20 As System.Windows.Forms.Label
    Public WithEvents lblTower19 As System.Windows.Forms.Label
    Public WithEvents lblTower18 As System.Windows.Forms.Label
    Public WithEvents lblTower17 As System.Windows.Forms.Label
    Public WithEvents lblTower16 As System.Windows.Forms.Label
    Public WithEvents lblTower15 As System.Windows.Forms.Label
    Public WithEvents lblTower14 As System.Windows.Forms.Label
    Public WithEvents lblTower13 As System.Windows.Forms.Label
    Public WithEvents lblTower12 As System.Windows.Forms.Label
    Public WithEvents lblTower11 As System.Windows.Forms.Label
    Public WithEvents lblTower10 As System.Windows.Forms.Label
    Public WithEvents lblTower9 As System.Windows.Forms.Label
    Public WithEvents lblTower8 As System.Windows.Forms.Label
    Public WithEvents lblTower7 As System.Windows.Forms.Label
    Public WithEvents lblTower6 As System.Windows.Forms.Label
    Public WithEvents lblTower5 As System.Windows.Forms.Label
    Public WithEvents lblTower4 As System.Windows.Forms.Label
    Public WithEvents lblTower3 As System.Windows.Forms.Label
    Public WithEvents lblTower2 As System.Windows.Forms.Label
    Public WithEvents lblTower1 As System.Windows.Forms.Label
    Public WithEvents lblTower0 As System.Windows.Forms.Label
    Public WithEvents picRefluxArrow12 As System.Windows.Forms.PictureBox
    Public WithEvents picRefluxArrow11 As System.Windows.Forms.PictureBox
    Public WithEvents picRefluxArrow10 As System.Windows.Forms.PictureBox
    Public WithEvents picRefluxArrow9 As System.Windows.Forms.PictureBox
    Public WithEvents picRefluxArrow8 As System.Windows.Forms.PictureBox
    Public WithEvents picRefluxArrow7 As System.Windows.Forms.PictureBox
    Public WithEvents picRefluxArrow6 As System.Windows.Forms.PictureBox
    Public WithEvents picRefluxArrow5 As System.Windows.Forms.PictureBox
    Public WithEvents picRefluxArrow4 As System.Windows.Forms.PictureBox
    Public WithEvents picRefluxArrow3 As System.Windows.Forms.PictureBox
    Public WithEvents picRefluxArrow2 As System.Windows.Forms.PictureBox
    Public WithEvents picRefluxArrow1 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperPumpArrow0 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperArrows9 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperArrows8 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperArrows7 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperArrows6 As System.Windows.Forms.PictureBox
End Class
