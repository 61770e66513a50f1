Option Strict Off
Option Explicit On

''' <summary>
''' Codes the mesh pad forms and MeshSupport name and nothing else holds; the values are frmMesh's
''' literal codes for the same events.
''' </summary>
Public Module BraveLixEnums
    Public Const ZERO As Short = 0

    Public Enum E_LoadFieldAction As Short
        Unload = 71
        KeyPress = 72
        KeyDown = 73
    End Enum

    Public Enum E_txtLoad As Short
        Cell = 1
        Description = 2
        Diameter = 13
        Layers = 38
        MeshPadThk = 89
        HeaderText = 93
        PctEntrain = 154
        EntrainLoad = 155
    End Enum

    Public Enum E_Opt As Short
        Design = 104
        MinRate = 105
        MaxRate = 106
    End Enum

    Public Enum E_WBCode As Short
        English = 7
        Metric = 8
        CustomUnits = 9
        DefUnits = 10
    End Enum

    Public Enum E_CodeHelp As Short
        NoCode = 115
        Form = 116
        Offices = 117
        Assistance = 118
        License = 162
    End Enum
End Module
