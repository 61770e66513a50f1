''' <summary>
''' Names UConv uses that stood nowhere. Values are taken from the callers: the unit codes from the
''' Units menus (7 English, 8 Metric, 10 Default), the unit IDs from the ConvertValue group each is
''' assigned to, the equipment names from the forms' UpdateUnits events.
''' </summary>
Friend Module UConvConstants

    ' Unit choices are read back through TrayFunc.intSystemNumber (application "KGHPCV", section
    ' "Param"), so every writer uses that pair.
    Friend Const strAPPLICATION_NAME As String = "KGHPCV"
    Friend Const strINFO_SECTION As String = "Param"

    ' Registry keys, prefixed with C.lcUnits: SYT* hold the default, CSY*/CS*/SYC* the current unit.
    Friend Const SYTDEFHEAD As String = "SYTDEFHEAD"
    Friend Const CSYHEAD As String = "CSYHEAD"
    Friend Const SYTWLOADDEF As String = "SYTWLOADDEF"
    Friend Const CSYWLOAD As String = "CSYWLOAD"
    Friend Const SYTTEMPER As String = "SYTTEMPER"
    Friend Const CSYTEMPER As String = "CSYTEMPER"
    Friend Const SYTPRESSURE As String = "SYTPRESSURE"
    Friend Const CSYPRESSURE As String = "CSYPRESSURE"
    Friend Const SYTENTHALPY As String = "SYTENTHALPY"
    Friend Const CSYENTHALPY As String = "CSYENTHALPY"
    Friend Const SYTHEATRATE As String = "SYTHEATRATE"
    Friend Const CSYHEATRATE As String = "CSYHEATRATE"
    Friend Const SYTWEIGHT As String = "SYTWEIGHT"
    Friend Const CSYWEIGHT As String = "CSYWEIGHT"
    Friend Const SYTCURRENCY As String = "SYTCURRENCY"
    Friend Const CSCURRENCY As String = "CSCURRENCY"
    Friend Const SYTVAPORLOAD As String = "SYTVAPORLOAD"
    Friend Const SYCVAPORLOAD As String = "SYCVAPORLOAD"
    Friend Const SYTVELOCITY As String = "SYTVELOCITY"
    Friend Const CSVELOCITY As String = "CSVELOCITY"
    Friend Const SYTVAPSTDRATE As String = "SYTVAPSTDRATE"
    Friend Const CSVAPSTDRATE As String = "CSVAPSTDRATE"

    ' Equipment types passed to ActivateCustomUnitsForm by the forms' Units menus.
    Friend Const TRAYCOLNAME As String = "TRAY"
    Friend Const PDROPPACKNAME As String = "PACK"
    ' No caller passes these two.
    Friend Const WEIRLOADNAME As String = "WEIRLOAD"
    Friend Const SPECNAMECURRENCYCOLLECTION As String = "SPECCURRENCY"

    Friend Enum enumUom As Short
        BritishEngineering = 7
        InternationalSystemMks = 8
        Custom = 10
    End Enum

    ''' <summary>Unit IDs: Kilogram/Pound the base index of each system (groups 3 and 16),
    ''' the water columns, psi, bar and kPa from group 22, M and Ft the liquid heads of group 31.</summary>
    Friend Enum enumUnit
        Kilogram = 0
        Pound = 1
        InchesH2O = 1
        bar = 2
        mmH2O = 3
        Psi = 4
        kPa = 5
        M = 3
        Ft = 4
    End Enum

    ''' <summary>Heat rate group 56 (kJ/h, Btu/h); the others are the pressure-drop IDs of groups
    ''' 30 and 32 that UpdateUnitsForCase gives them.</summary>
    Friend Enum enumHeatRate
        kJh = 0
        Btuh = 1
        kWth = 2
        MMBTUh = 3
        MWth = 5
    End Enum

    Friend Enum enumLoad
        MSquaredRootKgPerCuMeter = 0
        FtSquaredRootLbPerCuFt = 1
    End Enum

    ''' <summary>The first of the two entries UpdateUnitsForCase shifts by 2.</summary>
    Friend Enum enumVolume
        inch3 = 1
    End Enum

    Friend Enum enumVelocity
        Fth = 2
    End Enum

End Module

Friend NotInheritable Class C
    Friend Const lcKPROG As String = strAPPLICATION_NAME
    Friend Const lcSSYSTEM_UNITS As String = strINFO_SECTION
    Friend Const lcUnits As String = "Units"
End Class

Namespace Global.Resources
    ''' <summary>
    ''' The string table these files read stands nowhere in the repo; each id gives a stable
    ''' placeholder, so equal ids compare equal and different ids differ.
    ''' </summary>
    Friend NotInheritable Class StringTable
        Friend Shared Function GetString(ByVal id As Integer) As String
            Return "#" & id
        End Function
    End Class
End Namespace
