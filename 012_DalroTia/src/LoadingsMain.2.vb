' Holds references to the tray design, results and details forms for LoadingsMain, with late
' binding and implicit narrowing allowed by Option Strict Off.
Option Strict Off
Option Explicit On

Imports DalroTia.ModGlobal54

Imports AlleRio47
Imports AlleRio47.ModDefinitions
Imports EvviVio
Imports DalroTia.Loadings
Imports KGPackLoadings54
Imports KGKOYLoadings47
Imports KGKOYLoadings47.KOYLoadings
Partial Public Class LoadingsMain

    ''' <summary>
    ''' Because these are WithEvents fields, Handles clauses follow each new form assigned here, and
    ''' setting a field to Nothing stops its events reaching them.
    ''' </summary>
    Private WithEvents mfrmTrayDesign As frmTrayDesign
    Private WithEvents mfrmTrayDesignXL As frmTrayDesignXL
    Private WithEvents mfrmTrayResults As frmTrayResults
    Private WithEvents mfrmTrayHPTResults As frmTrayHPTResults
    Private WithEvents mfrmTrayResultsXL As frmTrayResultsXL
    Private WithEvents mfrmTrayHPTResultsXL As frmTrayHPTResultsXL
    Private WithEvents mfrmTrayDetails As frmTrayDetails


End Class
