Namespace OBDEFEN54
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportViewer
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer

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

	Private WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
		Me.SuspendLayout()
		'
		'CrystalReportViewer1
		'
		Me.CrystalReportViewer1.ActiveViewIndex = -1
		Me.CrystalReportViewer1.AutoSize = True
		Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.CrystalReportViewer1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CrystalReportViewer1.Location = New System.Drawing.Point(0, 0)
		Me.CrystalReportViewer1.Margin = New System.Windows.Forms.Padding(2)
		Me.CrystalReportViewer1.Name = StringTable.ResourceStrings.GetString(25348)
		Me.CrystalReportViewer1.ReuseParameterValuesOnRefresh = True
		Me.CrystalReportViewer1.ShowGroupTreeButton = False
		Me.CrystalReportViewer1.ShowParameterPanelButton = False
		Me.CrystalReportViewer1.ShowRefreshButton = False
		Me.CrystalReportViewer1.ShowTextSearchButton = False
		Me.CrystalReportViewer1.Size = New System.Drawing.Size(905, 700)
		Me.CrystalReportViewer1.TabIndex = 1
		Me.CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
		'
		'frmReportViewer
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(905, 745)
		Me.Controls.Add(Me.CrystalReportViewer1)
		Me.Name = StringTable.ResourceStrings.GetString(25392)
		Me.Text = StringTable.ResourceStrings.GetString(25392)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
End Namespace
