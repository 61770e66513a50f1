' Declares one label control field for the partial tray design form.
Imports KGTrayCalcDesign47.KGTrayFuncCalc
Imports CrystalDecisions.CrystalReports.Engine
Imports KGCrystalReport


Partial Public Class frmTrayDesignXL
    Inherits System.Windows.Forms.Form

#Region "Declare Label 15"
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind its events.
    ''' </summary>
    Public WithEvents lbl2pass As System.Windows.Forms.Label
#End Region

End Class
