''' <summary>
''' The codes the loadings window and its host pass with their events. Each value is the number the
''' forms raise and the host's Select Case reads (MenuClick, OptChange, LoadFieldAction,
''' ActivateReport, ModuleReturn), so a name and its number stand for the same command.
''' </summary>
Public Class clsObdeFenEnum

    ' LoadFieldAction: 71 leave (focus), 72 key press, 73 key down.
    Public Enum eGREnum As Short
        grfLeave = 71
        grfKeyPress = 72
        grfKeyDown = 73
    End Enum

    ' MenuClick from the loadings window's File menu.
    Public Enum eMenuClickEnum As Short
        mnuNew = 12
        mnuSaveAs = 14
        mnuSave = 17
        mnuPrinterSetup = 18
    End Enum

    ' ActivateReport module codes: 1 packing, 11 tray design, 15 mesh pad, 26 tray results.
    Public Enum eResultsDisplayEnum As Short
        rdPackingSR = 1
        rdTraySR = 11
        rdMeshPadSR = 15
        rdTrayRatingLR = 26
    End Enum

    Public Class KG47Forms
        ' Module number the loadings window gives with ActivateHelp.
        Public Enum eFormContext As Short
            ctxtLoadsCommon = 7
        End Enum
    End Class

    ' MenuClick codes the host handles.
    Public Enum enumAction As Short
        ofileopen = 12
        ofilenew = 14
        onewtray = 15
        osave = 17
        oprint = 18
        otrdiaestimate = 40
        otrdiacheck = 41
        onewmesh = 122
    End Enum

    ' OptChange codes, and the warning button's MenuClick.
    Public Enum enumAction2 As Short
        cchange_DesRate = 104
        cchange_MinRate = 105
        cchange_MaxRate = 106
        cchange_TrDesType = 107
        cchange_TrOpening = 108
        cchange_NoPasses = 110
        cchange_NetRise = 119
        clkWarningForLoad = 162
        cchange_DevPack = 186
    End Enum

    ' ModuleReturn codes as the case list reads them: 1/11 open a file, 6 show the list,
    ' 20 exit, 25 reload and show the list, 28 new case.
    Public Enum enumRetValue As Short
        OpenFile = 11
        FileCancel = 6
        NewFileName = 20
        ResetCase = 25
        OpenFile_KGTube = 28
    End Enum

    Public Enum enumModName As Short
        Quote = 6
        Load = 7
    End Enum

End Class
