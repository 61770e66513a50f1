' Declares fields for a Windows Forms form class: public tooltip and main-menu controls, plus two
' shared fields holding one form instance and a Boolean flag.
Option Explicit On

Partial Public Class frmTrayDesign
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public MainMenu1 As System.Windows.Forms.MainMenu
#End Region

    ''' <summary>
    ''' Being Shared, these two fields hold one value for the whole class rather than one per form
    ''' instance.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmTrayDesign
    Private Shared m_InitializingDefInstance As Boolean

	'=========================================================

End Class
