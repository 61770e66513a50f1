<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOCPosition
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents cboOCDPosition As System.Windows.Forms.ComboBox
    Public WithEvents txtOCDistance As System.Windows.Forms.TextBox
    Public WithEvents lblOCLineUnits As System.Windows.Forms.Label
    Public WithEvents lblOCDPosition As System.Windows.Forms.Label
    Public WithEvents lblOCDistance As System.Windows.Forms.Label
    Public WithEvents cmdClose As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboOCDPosition = New System.Windows.Forms.ComboBox()
        Me.txtOCDistance = New System.Windows.Forms.TextBox()
        Me.lblOCLineUnits = New System.Windows.Forms.Label()
        Me.lblOCDPosition = New System.Windows.Forms.Label()
        Me.lblOCDistance = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblOCDPosition
        '
        Me.lblOCDPosition.Location = New System.Drawing.Point(12, 15)
        Me.lblOCDPosition.Name = "lblOCDPosition"
        Me.lblOCDPosition.Size = New System.Drawing.Size(150, 17)
        Me.lblOCDPosition.Text = "Off-center downcomer position"
        '
        'cboOCDPosition
        '
        Me.cboOCDPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOCDPosition.Items.AddRange(New Object() {"Default (rule 2)", "Rule 1", "User defined distance (rule 3)"})
        Me.cboOCDPosition.Location = New System.Drawing.Point(168, 12)
        Me.cboOCDPosition.Name = "cboOCDPosition"
        Me.cboOCDPosition.Size = New System.Drawing.Size(170, 21)
        Me.cboOCDPosition.TabIndex = 0
        '
        'lblOCDistance
        '
        Me.lblOCDistance.Location = New System.Drawing.Point(12, 45)
        Me.lblOCDistance.Name = "lblOCDistance"
        Me.lblOCDistance.Size = New System.Drawing.Size(150, 17)
        Me.lblOCDistance.Text = "Distance to center line"
        '
        'txtOCDistance
        '
        Me.txtOCDistance.Location = New System.Drawing.Point(168, 42)
        Me.txtOCDistance.Name = "txtOCDistance"
        Me.txtOCDistance.Size = New System.Drawing.Size(80, 20)
        Me.txtOCDistance.TabIndex = 1
        '
        'lblOCLineUnits
        '
        Me.lblOCLineUnits.Location = New System.Drawing.Point(254, 45)
        Me.lblOCLineUnits.Name = "lblOCLineUnits"
        Me.lblOCLineUnits.Size = New System.Drawing.Size(60, 17)
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(263, 75)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "Close"
        '
        'frmOCPosition
        '
        Me.ClientSize = New System.Drawing.Size(350, 110)
        Me.Controls.Add(Me.lblOCDPosition)
        Me.Controls.Add(Me.cboOCDPosition)
        Me.Controls.Add(Me.lblOCDistance)
        Me.Controls.Add(Me.txtOCDistance)
        Me.Controls.Add(Me.lblOCLineUnits)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOCPosition"
        Me.Text = "Off-Center Downcomer Position"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
