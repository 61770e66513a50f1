' Declares, inside the partial clsChev class, two event delegate signatures and a private value
' type holding twenty-eight Double fields and one Boolean.
Option Strict Off
Option Explicit On

Namespace QualaNex
Partial Public Class clsChev

    ''' <summary>
    ''' Handlers receive a Double flood percentage and a Short code, both passed ByVal, so a handler
    ''' cannot change the caller's values.
    ''' </summary>
    Public Delegate Sub CalculateAreaEventHandler(ByVal PctFlood As Double, ByVal intCode As Short)
    ''' <summary>
    ''' Takes no arguments, so handlers get no data from the raiser and must read any state they
    ''' need themselves.
    ''' </summary>
    Public Delegate Sub UpdateValuesEventHandler()

#Region "Local Constant Declarations and Enumerations"

    ''' <summary>
    ''' As a Structure, each assignment or ByVal pass copies all 29 fields, so a change made to a
    ''' copy never reaches the original.
    ''' </summary>
    Private Structure CalcState
        Dim Value01 As Double
        Dim IsEnabled As Boolean
        Dim Value03 As Double
        Dim Value04 As Double
        Dim Value05 As Double
        Dim Value06 As Double
        Dim Value07 As Double
        Dim Value08 As Double
        Dim Value09 As Double
        Dim Value10 As Double
        Dim Value11 As Double
        Dim Value12 As Double
        Dim Value13 As Double
        Dim Value14 As Double
        Dim Value15 As Double
        Dim Value16 As Double
        Dim Value17 As Double
        Dim Value18 As Double
        Dim Value19 As Double
        Dim Value20 As Double
        Dim Value21 As Double
        Dim Value22 As Double
        Dim Value23 As Double
        Dim Value24 As Double
        Dim Value25 As Double
        Dim Value26 As Double
        Dim Value27 As Double
        Dim Value28 As Double
        Dim Value29 As Double
    End Structure

#End Region

End Class
End Namespace
