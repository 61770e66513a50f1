' Declares the main class's form, calculation and tray references as WithEvents fields, so
' handlers in the class follow whichever instance each field holds.
Imports AlleVan
Imports BraveLix
Imports KGKOYSupport
Imports EvviVio
Imports KGTrayCalcDesign

Partial Public Class LoadingsMain

    'current packing module
    Private WithEvents mfrmPacking As frmPack
    Private WithEvents mfrmPackingXL As frmPackXL
    'current mesh module
    Private WithEvents mfrmMesh As frmMesh
    Private WithEvents mfrmMeshXL As frmMeshXL
    Private WithEvents mAreaCalc As AreaCalc
    Private WithEvents mfrmEffPack As frmEffPack
    Private WithEvents mfrmPictures As frmPictures
    Private WithEvents mfrmSketch As frmSketch

    ''' <summary>
    ''' Both trays share one type, so a handler must list each field to hear both.
    ''' </summary>
    Private WithEvents TrayStd As TrDTray
    Private WithEvents TrayHP As TrDTray

    '==================================================================================
    'pass help event to main help engine

End Class 'LoadingsMain
