Option Strict Off
Option Explicit On


Partial Public Class clsLoadings

#Region " Codes and names the other files use "

    ' Equipment types the callers pass as strEqType ("PACK", "TRAY", "MPAD") or these.
    Private Const GenericOp As String = ""
    Private Const pf As String = ""
    Private Const pf0_0 As String = "0.0"
    Private Const C1_8 As Double = 1.8

    ' Names strDPModelName returns.
    Private Const pd_sDefaulted As String = "Defaulted"
    Private Const pd_sRPModel As String = "RPModel"
    Private Const pd_sKHPModel As String = "KHPModel"
    Private Const pd_sSharpEdge As String = "SharpEdge"
    Private Const pd_sSMGP As String = "SMGP"
    Private Const pd_sMellapak As String = "Mellapak"
    Private Const pd_s0_703k As String = "0_703k"

    Private Class KD
        Public Const sBlank As String = " "
        Public Const eCondenser As String = "CONDENSER"
        Public Const eScrubber As String = "SCRUBBER"
        Public Const eSepDP As String = "SEPDP"
        Public Const eSepMat As String = "SEPMAT"
        Public Const ePipe As String = "PIPE"
        Public Const eGC As String = "GC"
        ' Calculated-value codes: 151 is the dry vapour volume rate (see VapDryVolRateM3Hr).
        Public Const eWater As Short = 151
        Public Const eLiqVolRateM3Hr As Short = 31
    End Class

    Private Class KC
        Public Const g_dSecondsPerHour As Double = 3600
        Public Shared ReadOnly Property sSE As String
            Get
                Return clsLoadingsResources.GetLoadingString("sSE")
            End Get
        End Property
    End Class

    Private Class KP
        Public Const eCE As String = "CE"
    End Class

    Private Class PropertyName
        Public Const Stream_LiqMasFlow_ndx As String = "Stream_LiqMasFlow_ndx"
        Public Const Stream_LiqVolFlow_ndx As String = "Stream_LiqVolFlow_ndx"
        Public Const Plant_LndFlow_ndx As String = "Plant_LndFlow_ndx"
    End Class

    Private Class HTEnums
        Public Const l1top As String = "l1top"
    End Class

    Private Enum Properties As Short
        Humidity = 40
    End Enum

    Private Enum Trays As Short
        frstTrayIdx = 0
    End Enum

    Private Enum Columns As Short
        notRsrvd = 0
    End Enum

    ' Unit IDs of UConv.intCurrentTemperatureUnitID, as VapTemperature reads them.
    Private Enum TemperatureMeasures As Short
        Centigrade = 0
        Fahrenheit = 1
        Kelvin = 2
    End Enum

    ''' <summary>
    ''' The strings behind these ids are not in the repo: each reads as "#" and its id.
    ''' </summary>
    Private Class clsLoadingsResources
        Public Shared Function GetLoadingString(ByVal id As Object) As String
            Return "#" & CStr(id)
        End Function
    End Class

#End Region

#Region " Calculated values "

    Private mCalcBusy As New HashSet(Of String)

    ''' <summary>
    ''' A zone value the user has not entered, worked out from the ones entered: mass from volume
    ''' and density, volume from mass and density, density from mass and volume. Codes: 20 vapour
    ''' mass, 21 vapour density, 22 vapour volume, 30 liquid mass, 31 liquid volume (m3/h, kg/h,
    ''' kg/m3). Any other code, or a value that would need itself, gives 0.
    ''' </summary>
    Private Function GetCalculatedValue(ByVal intLIndex As Short, ByVal strEqType As String, ByVal intCode As Short) As Double
        Dim strKey As String = intLIndex & "|" & intCode
        If intLIndex < 0 Or mCalcBusy.Contains(strKey) Then Return 0
        mCalcBusy.Add(strKey)
        Try
            Select Case intCode
                Case 20
                    Return VapVolRateM3Hr(intLIndex, strEqType) * VapDensKgM3(intLIndex, strEqType)
                Case 21
                    If VapVolRateM3Hr(intLIndex, strEqType) > 0 Then Return VapMassRateKgHr(intLIndex, strEqType) / VapVolRateM3Hr(intLIndex, strEqType)
                Case 22
                    If VapDensKgM3(intLIndex, strEqType) > 0 Then Return VapMassRateKgHr(intLIndex, strEqType) / VapDensKgM3(intLIndex, strEqType)
                Case 30
                    Return LiqVolRateM3Hr(intLIndex, strEqType) * LiqDensKgM3(intLIndex, strEqType)
                Case KD.eLiqVolRateM3Hr
                    If LiqDensKgM3(intLIndex, strEqType) > 0 Then Return LiqMassRateKgHr(intLIndex, strEqType) / LiqDensKgM3(intLIndex, strEqType)
            End Select
            Return 0
        Finally
            mCalcBusy.Remove(strKey)
        End Try
    End Function

    ''' <summary>
    ''' Called when a value is entered. Calculated values are worked out on each read, so none is
    ''' kept that would need clearing.
    ''' </summary>
    Private Sub ClearCalculatedValue(ByVal intLIndex As Short, ByVal intCode As Short)
    End Sub

#End Region

#Region " Members the other parts call "

    Public ReadOnly Property rtVapRate(ByVal intZone As Short, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean) As Double
        Get
            rtVapRate = 1
            If isMaxRate = True Then
                If pctMaxLoadVap(intZone) > 0 Then rtVapRate = pctMaxLoadVap(intZone) / 100
            ElseIf isMinRate = True Then
                If pctMinLoadVap(intZone) > 0 Then rtVapRate = pctMinLoadVap(intZone) / 100
            End If
        End Get
    End Property

    Public ReadOnly Property rtLiqRate(ByVal intZone As Short, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean) As Double
        Get
            rtLiqRate = 1
            If isMaxRate = True Then
                If pctMaxLoadLiq(intZone) > 0 Then rtLiqRate = pctMaxLoadLiq(intZone) / 100
            ElseIf isMinRate = True Then
                If pctMinLoadLiq(intZone) > 0 Then rtLiqRate = pctMinLoadLiq(intZone) / 100
            End If
        End Get
    End Property

    ''' <summary>A zone that exists: its index lies within 0 to intTotalZones.</summary>
    Public ReadOnly Property isValidZone(ByVal intLIndex As Short) As Boolean
        Get
            Return intLIndex >= 0 And intLIndex <= intTotalZones
        End Get
    End Property

    Public ReadOnly Property isMinRate(ByVal intLIndex As Short) As Boolean
        Get
            Return isPctMinLoadVapF(intLIndex) Or isPctMinLoadLiqF(intLIndex)
        End Get
    End Property

    Public ReadOnly Property isMaxRate(ByVal intLIndex As Short) As Boolean
        Get
            Return isPctMaxLoadVapF(intLIndex) Or isPctMaxLoadLiqF(intLIndex)
        End Get
    End Property

    ''' <summary>
    ''' Copies zone intSource onto zones intDestin to intDestin2 (isMove: called by
    ''' DeleteAndMoveZones, which then sets the sort order itself).
    ''' </summary>
    Public Sub Copy(ByVal intSource As Short, ByVal intDestin As Short, ByVal intDestin2 As Short, ByVal isMove As Boolean)
        Dim i As Short
        For i = intDestin To intDestin2
            If i <> intSource Then
                strReC(i) = strReC(intSource)
                strReC(i).dblGasFraction = strReC(intSource).dblGasFraction?.Clone()
                strReC(i).intFractionType = strReC(intSource).intFractionType?.Clone()
                strReC(i).dDropDiaMic = strReC(intSource).dDropDiaMic?.Clone()
                strReC(i).dInletCumWt = strReC(intSource).dInletCumWt?.Clone()
                If i > intTotalZones Then intTotalZones = i
                If Not isMove Then RaiseEvent UpdateAndCalculate(i)
            End If
        Next i
    End Sub

    Public Property intYearModified() As Short
        Get
            Return intYear
        End Get
        Set(ByVal Value As Short)
            intYear = Value
        End Set
    End Property

    Public Property intMonthModified() As Short
        Get
            Return intMonth
        End Get
        Set(ByVal Value As Short)
            intMonth = Value
        End Set
    End Property

    Public Property intDayModified() As Short
        Get
            Return intDay
        End Get
        Set(ByVal Value As Short)
            intDay = Value
        End Set
    End Property

    ''' <summary>Specific gravity entry mode for all zones (see SpecGravityCont).</summary>
    Public Property isSpecificGravity As Boolean

    ''' <summary>One flag for all zones: vapour rate entered as standard volume.</summary>
    Public Property isStandardVapVolRate As Boolean

    Public Property VapStdRateNM3Hr(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            Return strReC(intLIndex).dVapStdRateNM3Hr
        End Get
        Set(ByVal Value As Double)
            strReC(intLIndex).dVapStdRateNM3Hr = Value
            strReC(intLIndex).bVapStdRateF = Value > 0
            If intLIndex > intTotalZones Then intTotalZones = intLIndex
        End Set
    End Property

    Public Property VapStdRate(ByVal intLIndex As Short, Optional ByVal strEqType As String = "") As Double
        Get
            Return VapStdRateNM3Hr(intLIndex, strEqType) / UC.VapStdRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            VapStdRateNM3Hr(intLIndex, strEqType) = Value * UC.VapStdRateConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public ReadOnly Property isVapStdRateF(ByVal intLIndex As Short) As Boolean
        Get
            Return strReC(intLIndex).bVapStdRateF
        End Get
    End Property

    Public Property VapDryStdRateNM3Hr(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            Return strReC(intLIndex).dVapDryStdRateNM3Hr
        End Get
        Set(ByVal Value As Double)
            strReC(intLIndex).dVapDryStdRateNM3Hr = Value
            strReC(intLIndex).bVapDryStdRateF = Value > 0
        End Set
    End Property

    Public ReadOnly Property isVapDryStdRateF(ByVal intLIndex As Short) As Boolean
        Get
            Return strReC(intLIndex).bVapDryStdRateF
        End Get
    End Property

    Public Property WaterMassRateKgHr(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            Return strReC(intLIndex).dWaterMassRateKgHr
        End Get
        Set(ByVal Value As Double)
            strReC(intLIndex).dWaterMassRateKgHr = Value
            strReC(intLIndex).bWaterMassRateF = Value > 0
        End Set
    End Property

    Public ReadOnly Property isWaterMassRateF(ByVal intLIndex As Short) As Boolean
        Get
            Return strReC(intLIndex).bWaterMassRateF
        End Get
    End Property

    Public Property InletNozzleDiaM(ByVal intLIndex As Short) As Double
        Get
            Return strReC(intLIndex).dInletNozzleDiaM
        End Get
        Set(ByVal Value As Double)
            strReC(intLIndex).dInletNozzleDiaM = Value
        End Set
    End Property

    Public ReadOnly Property InletNozzleAreaM2(ByVal intLIndex As Short) As Double
        Get
            Return TF.CircleAreaCalc(InletNozzleDiaM(intLIndex))
        End Get
    End Property

    Public Property OutletNozzleDiaM(ByVal intLIndex As Short) As Double
        Get
            Return strReC(intLIndex).dOutletNozzleDiaM
        End Get
        Set(ByVal Value As Double)
            strReC(intLIndex).dOutletNozzleDiaM = Value
        End Set
    End Property

    ''' <summary>Number of equal area elements the tower area is split into; unset reads as 1.</summary>
    Public Property intAreaElements(ByVal intLIndex As Short) As Short
        Get
            If strReC(intLIndex).intAreaElementCount > 0 Then Return strReC(intLIndex).intAreaElementCount
            Return 1
        End Get
        Set(ByVal Value As Short)
            strReC(intLIndex).intAreaElementCount = Value
        End Set
    End Property

    ''' <summary>
    ''' True when the tower area is entered or follows from the shape: width and height for area
    ''' type 2, a diameter for the types above 2.
    ''' </summary>
    Public ReadOnly Property isTwrAreaDefined(ByVal intLIndex As Short) As Boolean
        Get
            With strReC(intLIndex)
                If isTwrAreaF(intLIndex) Then Return True
                If intAreaType(intLIndex) = 2 Then Return .mblWidthSet And .mblHeightSet
                Return intAreaType(intLIndex) > 2 And .dblTwrDia > 0
            End With
        End Get
    End Property

    Public ReadOnly Property isAreaSet(ByVal intLIndex As Short) As Boolean
        Get
            Return strReC(intLIndex).booAreaSetF
        End Get
    End Property

    Public Property isDemisterOverLimitx(ByVal intLIndex As Short) As Boolean
        Get
            Return strReC(intLIndex).bDemisterOverLimit
        End Get
        Set(ByVal Value As Boolean)
            strReC(intLIndex).bDemisterOverLimit = Value
        End Set
    End Property

    ''' <summary>
    ''' Pressure drop of a perforated support plate in inches of water. The correlation is not in
    ''' the repo, so the plate adds nothing here.
    ''' </summary>
    Public ReadOnly Property PlateDPInW(ByVal PctOpenArea As Double, ByVal intLIndex As Short, ByVal rtVap As Double, ByVal AreaFt2 As Double) As Double
        Get
            Return 0
        End Get
    End Property

    ' Per-load efficiency settings kept for the efficiency window.
    Public Property intEffProcessType(ByVal intLIndex As Short) As Short
        Get
            Return strReC(intLIndex).intEffProcessType
        End Get
        Set(ByVal Value As Short)
            strReC(intLIndex).intEffProcessType = Value
        End Set
    End Property

    Public Property strGraphTitle(ByVal intLIndex As Short, ByVal strEqType As String) As String
        Get
            Return strReC(intLIndex).strGraphTitle
        End Get
        Set(ByVal Value As String)
            strReC(intLIndex).strGraphTitle = Value
        End Set
    End Property

    Public Property isEffModel(ByVal intLIndex As Short) As Boolean
        Get
            Return strReC(intLIndex).isEffModel
        End Get
        Set(ByVal Value As Boolean)
            strReC(intLIndex).isEffModel = Value
        End Set
    End Property

    Public Property DropDiaMic(ByVal intLIndex As Short, ByVal intRow As Short) As Double
        Get
            Return strReC(intLIndex).dDropDiaMic(intRow)
        End Get
        Set(ByVal Value As Double)
            strReC(intLIndex).dDropDiaMic(intRow) = Value
        End Set
    End Property

    Public Property InletCumWt(ByVal intLIndex As Short, ByVal intRow As Short) As Double
        Get
            Return strReC(intLIndex).dInletCumWt(intRow)
        End Get
        Set(ByVal Value As Double)
            strReC(intLIndex).dInletCumWt(intRow) = Value
        End Set
    End Property

    Public ReadOnly Property strOptionName(ByVal intLIndex As Short) As String
        Get
            Return ZoneName(intLIndex)
        End Get
    End Property

#End Region

#Region " Packing flood and pressure drop "

    ''' <summary>Percent flood of the bilinear model, for the flood model in use (isConstLiq).</summary>
    Public ReadOnly Property PctFloodBilin(ByVal intLIndex As Short) As Double
        Get
            If isConstLiq Then Return PctFloodBilinConstLiq(intLIndex)
            Return PctFloodBilinConstLV(intLIndex)
        End Get
    End Property

    Public ReadOnly Property PctFlood401(ByVal intLIndex As Short) As Double
        Get
            If isConstLiq Then Return PctFlood401ConstLiq(intLIndex)
            Return PctFlood401ConstLV(intLIndex)
        End Get
    End Property

    ''' <summary>The system limit percent flood stored for the zone.</summary>
    Public ReadOnly Property SystemLimitFldPack(ByVal intLIndex As Short, ByVal isOldModel As Boolean, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean) As Double
        Get
            Return PctSystemLimitFlood(intLIndex)
        End Get
    End Property

    ''' <summary>Above flood the packing pressure drop cannot be reliably determined.</summary>
    Public ReadOnly Property isDPOK(ByVal intLIndex As Short) As Boolean
        Get
            Return Not (PctFloodBilin(intLIndex) > 100)
        End Get
    End Property

    ''' <summary>Vapour static head of the packing; its formula is not in the repo.</summary>
    Private ReadOnly Property VSHPacking(ByVal intLIndex As Short) As Double
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property isValve(ByVal intLIndex As Short) As Boolean
        Get
            Return strReC(intLIndex).intVarType > 500 And strReC(intLIndex).intVarType < 600
        End Get
    End Property

    ''' <summary>Which variant types are Mellapak is not in the repo.</summary>
    Public ReadOnly Property isMellapakPackings(ByVal intLIndex As Short) As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>The pressure drop model a zone uses: 401 (KoffSeader) or bilinear (see DPSelectedmmHgM).</summary>
    Public ReadOnly Property PackMode(ByVal intLIndex As Short) As EP_PackMode
        Get
            If Not is401BModelSet And isBilinearModel(intLIndex) Then Return EP_PackMode.Bilinear
            Return EP_PackMode.KoffSeader
        End Get
    End Property

#End Region

End Class

''' <summary>Pressure drop model of a packed zone (clsLoadings.PackMode).</summary>
Public Enum EP_PackMode As Short
    KoffSeader = 0
    Bilinear = 1
End Enum

Namespace Global.AlleRio
    ''' <summary>Labels and equipment names clsLoadings reads as A.*.</summary>
    Friend Class ResStrings
        Public Const Tray As String = "TRAY"
        Public Const Column As String = "COLUMN"
        Public Shared ReadOnly Property ConvType As String
            Get
                Return "#ConvType"
            End Get
        End Property
        Public Shared ReadOnly Property HTrayType As String
            Get
                Return "#HTrayType"
            End Get
        End Property
        Public Shared ReadOnly Property Annular As String
            Get
                Return "#Annular"
            End Get
        End Property
        Public Shared ReadOnly Property Heads As String
            Get
                Return "#Heads"
            End Get
        End Property
        Public Shared ReadOnly Property switch2 As String
            Get
                Return "#switch2"
            End Get
        End Property
    End Class
End Namespace
