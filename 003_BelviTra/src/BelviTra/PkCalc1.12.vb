Namespace BelviTra
Partial Public Class PkCalc1
    ' Error code the packing results already report: "Pressure drop cannot be reliably determined".
    Private Const intNoData As Short = 2

    ''' <summary>
    ''' Bilinear capacity and pressure-drop model for one load. Its correlation takes every constant
    ''' from the tables of this class, whose data is not in this source, so no result is computed: the
    ''' outputs are zero and intErrorID is 2.
    ''' </summary>
    Public Sub PkCalcBiLin(ByVal mLoadings As Object, ByVal intLoadIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean, ByVal intPackingID As Short, ByVal TwrDiaFt As Double, ByVal sngInput7 As Double, ByRef PctFldLiqGPC As Double, ByRef PctFldLVGPC As Double, ByRef DpSmmHg As Double, ByRef intErrorID As Short, ByVal intInput12 As Short, ByVal isInput13 As Boolean)
        PctFldLiqGPC = 0
        PctFldLVGPC = 0
        DpSmmHg = 0
        intErrorID = intNoData
    End Sub

    ''' <summary>
    ''' Capacity and pressure-drop model used where the bilinear model reports 100. Like
    ''' PkCalcBiLin it rests on the tables of this class, so the outputs are zero and intErrorID is 2.
    ''' </summary>
    Public Sub PkCalcNew(ByVal mLoadings As Object, ByVal intLoadIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean, ByVal intPackingID As Short, ByVal TwrDiaFt As Double, ByVal sngInput7 As Double, ByRef PctFloodLV401 As Double, ByRef PctFloodLiq401 As Double, ByRef DPin401 As Double, ByRef PctFloodLV As Double, ByRef PctFloodLiq As Double, ByRef PctFldLVGPC As Double, ByRef PctFldLiqGPC As Double, ByRef intErrorID As Short, ByVal intInput16 As Short, ByVal isInput17 As Boolean)
        PctFloodLV401 = 0
        PctFloodLiq401 = 0
        DPin401 = 0
        PctFloodLV = 0
        PctFloodLiq = 0
        PctFldLVGPC = 0
        PctFldLiqGPC = 0
        intErrorID = intNoData
    End Sub
End Class
End Namespace
