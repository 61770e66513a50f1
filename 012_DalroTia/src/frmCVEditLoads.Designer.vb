Partial Class frmCVEditLoads
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents btnCancel As System.Windows.Forms.Button
	Public WithEvents btnOK As System.Windows.Forms.Button
	Public WithEvents txtCopyTo As System.Windows.Forms.TextBox
	Public WithEvents txtCopyFrom As System.Windows.Forms.TextBox
	Public WithEvents txtSource As System.Windows.Forms.TextBox
	Public WithEvents ThroughCopyLabel As System.Windows.Forms.Label
	Public WithEvents lblDest As System.Windows.Forms.Label
	Public WithEvents lblSource As System.Windows.Forms.Label
	Public WithEvents fraCopy As System.Windows.Forms.GroupBox
	Public WithEvents txtDelTo As System.Windows.Forms.TextBox
	Public WithEvents txtDelFrom As System.Windows.Forms.TextBox
	Public WithEvents ThroughDeleteLabel As System.Windows.Forms.Label
	Public WithEvents lblDelete As System.Windows.Forms.Label
	Public WithEvents fraDelete As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCVEditLoads))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.fraCopy = New System.Windows.Forms.GroupBox()
        Me.txtCopyTo = New System.Windows.Forms.TextBox()
        Me.txtCopyFrom = New System.Windows.Forms.TextBox()
        Me.txtSource = New System.Windows.Forms.TextBox()
        Me.ThroughCopyLabel = New System.Windows.Forms.Label()
        Me.lblDest = New System.Windows.Forms.Label()
        Me.lblSource = New System.Windows.Forms.Label()
        Me.fraDelete = New System.Windows.Forms.GroupBox()
        Me.txtDelTo = New System.Windows.Forms.TextBox()
        Me.txtDelFrom = New System.Windows.Forms.TextBox()
        Me.ThroughDeleteLabel = New System.Windows.Forms.Label()
        Me.lblDelete = New System.Windows.Forms.Label()
        Me.fraCopy.SuspendLayout()
        Me.fraDelete.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(272, 128)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(76, 26)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(192, 128)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.Size = New System.Drawing.Size(76, 26)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'fraCopy
        '
        Me.fraCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraCopy.Controls.Add(Me.txtCopyTo)
        Me.fraCopy.Controls.Add(Me.txtCopyFrom)
        Me.fraCopy.Controls.Add(Me.txtSource)
        Me.fraCopy.Controls.Add(Me.ThroughCopyLabel)
        Me.fraCopy.Controls.Add(Me.lblDest)
        Me.fraCopy.Controls.Add(Me.lblSource)
        Me.fraCopy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCopy.Location = New System.Drawing.Point(16, 8)
        Me.fraCopy.Name = "fraCopy"
        Me.fraCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCopy.Size = New System.Drawing.Size(353, 113)
        Me.fraCopy.TabIndex = 2
        Me.fraCopy.TabStop = False
        '
        'txtCopyTo
        '
        Me.txtCopyTo.AcceptsReturn = True
        Me.txtCopyTo.BackColor = System.Drawing.Color.White
        Me.txtCopyTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCopyTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCopyTo.ForeColor = System.Drawing.Color.Black
        Me.txtCopyTo.Location = New System.Drawing.Point(296, 56)
        Me.txtCopyTo.MaxLength = 0
        Me.txtCopyTo.Name = "txtCopyTo"
        Me.txtCopyTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCopyTo.Size = New System.Drawing.Size(49, 20)
        Me.txtCopyTo.TabIndex = 18
        '
        'txtCopyFrom
        '
        Me.txtCopyFrom.AcceptsReturn = True
        Me.txtCopyFrom.BackColor = System.Drawing.Color.White
        Me.txtCopyFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCopyFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCopyFrom.ForeColor = System.Drawing.Color.Black
        Me.txtCopyFrom.Location = New System.Drawing.Point(192, 56)
        Me.txtCopyFrom.MaxLength = 0
        Me.txtCopyFrom.Name = "txtCopyFrom"
        Me.txtCopyFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCopyFrom.Size = New System.Drawing.Size(49, 20)
        Me.txtCopyFrom.TabIndex = 17
        '
        'txtSource
        '
        Me.txtSource.AcceptsReturn = True
        Me.txtSource.BackColor = System.Drawing.Color.White
        Me.txtSource.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSource.ForeColor = System.Drawing.Color.Black
        Me.txtSource.Location = New System.Drawing.Point(192, 24)
        Me.txtSource.MaxLength = 0
        Me.txtSource.Name = "txtSource"
        Me.txtSource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSource.Size = New System.Drawing.Size(49, 20)
        Me.txtSource.TabIndex = 16
        '
        'ThroughCopyLabel
        '
        Me.ThroughCopyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ThroughCopyLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThroughCopyLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThroughCopyLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThroughCopyLabel.Location = New System.Drawing.Point(240, 56)
        Me.ThroughCopyLabel.Name = "ThroughCopyLabel"
        Me.ThroughCopyLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThroughCopyLabel.Size = New System.Drawing.Size(57, 17)
        Me.ThroughCopyLabel.TabIndex = 5
        Me.ThroughCopyLabel.Text = "through"
        Me.ThroughCopyLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDest
        '
        Me.lblDest.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDest.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDest.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDest.Location = New System.Drawing.Point(8, 56)
        Me.lblDest.Name = "lblDest"
        Me.lblDest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDest.Size = New System.Drawing.Size(177, 17)
        Me.lblDest.TabIndex = 4
        Me.lblDest.Text = "Destination Load Number(s) :"
        Me.lblDest.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSource
        '
        Me.lblSource.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSource.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSource.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSource.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSource.Location = New System.Drawing.Point(32, 24)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSource.Size = New System.Drawing.Size(153, 17)
        Me.lblSource.TabIndex = 3
        Me.lblSource.Text = "Source Load Number :"
        Me.lblSource.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraDelete
        '
        Me.fraDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraDelete.Controls.Add(Me.txtDelTo)
        Me.fraDelete.Controls.Add(Me.txtDelFrom)
        Me.fraDelete.Controls.Add(Me.ThroughDeleteLabel)
        Me.fraDelete.Controls.Add(Me.lblDelete)
        Me.fraDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDelete.Location = New System.Drawing.Point(16, 16)
        Me.fraDelete.Name = "fraDelete"
        Me.fraDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDelete.Size = New System.Drawing.Size(337, 97)
        Me.fraDelete.TabIndex = 10
        Me.fraDelete.TabStop = False
        '
        'txtDelTo
        '
        Me.txtDelTo.AcceptsReturn = True
        Me.txtDelTo.BackColor = System.Drawing.Color.White
        Me.txtDelTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDelTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDelTo.ForeColor = System.Drawing.Color.Black
        Me.txtDelTo.Location = New System.Drawing.Point(272, 32)
        Me.txtDelTo.MaxLength = 0
        Me.txtDelTo.Name = "txtDelTo"
        Me.txtDelTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDelTo.Size = New System.Drawing.Size(49, 20)
        Me.txtDelTo.TabIndex = 20
        '
        'txtDelFrom
        '
        Me.txtDelFrom.AcceptsReturn = True
        Me.txtDelFrom.BackColor = System.Drawing.Color.White
        Me.txtDelFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDelFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDelFrom.ForeColor = System.Drawing.Color.Black
        Me.txtDelFrom.Location = New System.Drawing.Point(160, 32)
        Me.txtDelFrom.MaxLength = 0
        Me.txtDelFrom.Name = "txtDelFrom"
        Me.txtDelFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDelFrom.Size = New System.Drawing.Size(49, 20)
        Me.txtDelFrom.TabIndex = 19
        '
        'ThroughDeleteLabel
        '
        Me.ThroughDeleteLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ThroughDeleteLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThroughDeleteLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThroughDeleteLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThroughDeleteLabel.Location = New System.Drawing.Point(216, 32)
        Me.ThroughDeleteLabel.Name = "ThroughDeleteLabel"
        Me.ThroughDeleteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThroughDeleteLabel.Size = New System.Drawing.Size(57, 17)
        Me.ThroughDeleteLabel.TabIndex = 12
        Me.ThroughDeleteLabel.Text = "through"
        Me.ThroughDeleteLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDelete
        '
        Me.lblDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDelete.Location = New System.Drawing.Point(8, 32)
        Me.lblDelete.Name = "lblDelete"
        Me.lblDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDelete.Size = New System.Drawing.Size(145, 17)
        Me.lblDelete.TabIndex = 11
        Me.lblDelete.Text = "Delete Load Number(s) :"
        Me.lblDelete.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmCVEditLoads
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(377, 163)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.fraDelete)
        Me.Controls.Add(Me.fraCopy)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmCVEditLoads"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Copy Loads"
        Me.fraCopy.ResumeLayout(False)
        Me.fraCopy.PerformLayout()
        Me.fraDelete.ResumeLayout(False)
        Me.fraDelete.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
