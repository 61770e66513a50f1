' Stand-in for CrystalDecisions.Windows.Forms.CrystalReportViewer (Crystal Reports is not to be had
' here): shows the report's formula fields as text. Its fifth child is the toolbar whose first item
' is the group tree button, as the program expects.
Namespace Windows.Forms

    Public Enum ToolPanelViewType
        None = 0
    End Enum

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly txtReport As New System.Windows.Forms.TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = System.Windows.Forms.ScrollBars.Both, .Dock = System.Windows.Forms.DockStyle.Fill}
        Private ReadOnly toolStrip As New System.Windows.Forms.ToolStrip With {.Dock = System.Windows.Forms.DockStyle.Top}
        Private mReportSource As Object

        Public Property ActiveViewIndex As Integer
        Public Property ReuseParameterValuesOnRefresh As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowParameterPanelButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Public Property ShowTextSearchButton As Boolean
        Public Property ToolPanelView As ToolPanelViewType

        Public Sub New()
            toolStrip.Items.Add(New System.Windows.Forms.ToolStripButton("Group Tree"))
            Controls.Add(txtReport)
            Controls.Add(New System.Windows.Forms.Panel With {.Visible = False, .Name = "GroupTree"})
            Controls.Add(New System.Windows.Forms.Panel With {.Visible = False, .Name = "ParameterPanel"})
            Controls.Add(New System.Windows.Forms.StatusStrip)
            Controls.Add(toolStrip)
        End Sub

        Public Property ReportSource As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal value As Object)
                mReportSource = value
                RefreshReport()
            End Set
        End Property

        ''' <summary>The text the viewer shows.</summary>
        Public ReadOnly Property ReportText As String
            Get
                Return txtReport.Text
            End Get
        End Property

        Public Sub RefreshReport()
            txtReport.Text = If(mReportSource Is Nothing, "", mReportSource.ToString().Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
        End Sub
    End Class

End Namespace
