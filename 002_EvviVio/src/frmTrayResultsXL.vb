' Declares a compile-time constant and one part of a Windows Forms class that holds the form's
' component container, tooltip and main menu, plus shared default-instance fields.
#Const vTrayResults54 = 1
Imports KGTrayCalcDesign47.ColumnVB
Imports KGTrayCalcDesign47.VariousVB
Imports KGTrayCalcDesign47.vbUnitConversion
Imports KGTrayCalcDesign47.CResultStruct
Imports KGTrayCalcDesign47.ColumnResultsVB
Imports KGTrayCalcDesign47.CColResultStruct
Imports KGTrayCalcDesign47.vbPkgInfoStruct
Imports EvviVio.Globals

Partial Public Class frmTrayResultsXL
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public MainMenu1 As System.Windows.Forms.MainMenu

    ''' <summary>
    ''' Shared fields belong to the class, not to any one form object, so every instance sees the
    ''' same stored form and flag.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmTrayResultsXL
    Private Shared m_InitializingDefInstance As Boolean

End Class
