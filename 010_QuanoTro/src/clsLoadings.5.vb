' Exposes, for each loading index, tower geometry (area, height, width, pad angle, area type) and
' liquid, mist and entrainment loads stored in one clsEloading per index. Most quantities come as
' a pair: a unit-facing property converts with a UConv factor and raises UpdateAndCalculate, and
' an SI property holds the logic. The SI getter returns the stored value when its "set" flag is
' true, and otherwise works it out from the other fields through TrayFunc. A positive value in an
' SI setter sets the flag and drops competing flags, so height, width and pad angle are not all
' inputs at once. Zero or a negative value clears the flag, and the getter goes back to
' calculating.
Imports System.Math
Imports AlleRio.ExtensionMethods
Imports AlleRio.PhaseConstants
Imports A = AlleRio.ResStrings

Partial Public Class clsLoadings

#Region "Declarations"
    ''' <summary>
    ''' Supplies the conversion factors; display values are SI values divided by a factor, and
    ''' display inputs are multiplied by it before storage.
    ''' </summary>
    Private UConv As VelteRio.UConv
    ''' <summary>
    ''' Supplies the geometry and area calculators used whenever a quantity's "set" flag is false.
    ''' </summary>
    Private TrayFunc As AlleRio.TrayFunc
    ''' <summary>
    ''' One element per loading index; every indexed property reads it directly, so the index must
    ''' lie within the array bounds.
    ''' </summary>
    Private mEloadings() As clsEloading
#End Region

#Region "EventHandler"
#End Region

#Region "Common tower functions"

    ''' <summary>
    ''' The getter honours WallDistanceM, but the setter always stores with a wall distance of 0.
    ''' For example, with AreaConversionFactor 2, a stored 8 m2 reads back as 4.
    ''' </summary>
    Property TwrArea(ByVal intLIndex As Short, ByVal WallDistanceM As Double, ByVal strEqType As String) As Double
        Get
            Return Me.TwrAreaM2(intLIndex, WallDistanceM, strEqType) / UConv.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            Me.TwrAreaM2(intLIndex, 0, strEqType) = Value * UConv.AreaConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    ''' <summary>
    ''' Reads or writes the area flag only; the stored area value is not changed.
    ''' </summary>
    Property isTwrAreaF(ByVal intLIndex As Short) As Boolean
        Set(Value As Boolean)
            mEloadings(intLIndex).mblTowerAreaSet = Value
        End Set
        Get
            Return mEloadings(intLIndex).mblTowerAreaSet
        End Get
    End Property

    ''' <summary>
    ''' The getter goes through HeightM, so it returns a calculated height when none is set. The
    ''' setter writes the field directly, leaving the flag unchanged and raising no event.
    ''' </summary>
    Property HeightFt(ByVal intIndex As Short) As Double
        Get
            Return Me.HeightM(intIndex) / UConv.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            mEloadings(intIndex).mglgHeight = Value * UConv.MtoFtCFac
        End Set
    End Property
    ''' <summary>
    ''' Returns the stored height when flagged; otherwise HeightCalc derives it from length, width,
    ''' pad angle, tower area and area elements. The pad angle it passes may itself be calculated.
    ''' </summary>
    Property HeightM(ByVal intIndex As Short) As Double
        Get
            Dim glgLoad As Double = 0
            With mEloadings(intIndex)
                If .mblHeightSet = True Then
                    glgLoad = .mglgHeight
                Else
                    glgLoad = TrayFunc.HeightCalc(intAreaType(intIndex), .mglgLength, .mglgWidth, PadAngleDeg(intIndex), .mglgTowerArea, intAreaElements(intIndex), .mblWidthSet)
                End If
            End With
            Return glgLoad
        End Get
        Set(ByVal Value As Double)
            With mEloadings(intIndex)
                .mglgHeight = Value
                ' A positive height becomes an input, which takes pad angle out of the inputs.
                If Value > 0 Then
                    .mblHeightSet = True
                    .mblPadAngleSet = False
                    ' Writing 0 through the PadAngleDeg setter only clears its flag and field; it
                    ' does not call back into HeightM.
                    PadAngleDeg(intIndex) = 0
                    ' For area types above 2, height and width are exclusive inputs, so setting
                    ' height drops the width flag.
                    If intAreaType(intIndex) > 2 Then
                        .mblWidthSet = False
                    End If
                    ' For area type 2, having both height and width set stops tower area from
                    ' counting as an input.
                    If intAreaType(intIndex) = 2 And .mblWidthSet Then
                        .mblTowerAreaSet = False
                    End If
                Else
                    ' The value stays in the field but is ignored, because the getter now
                    ' calculates.
                    .mblHeightSet = False
                End If
            End With
        End Set
    End Property
    ''' <summary>
    ''' Converts with HeightConversionFactor and applies the HeightM rules before raising the
    ''' recalculation event.
    ''' </summary>
    Property Height(intIndex As Short) As Double
        Get
            Return Me.HeightM(intIndex) / UConv.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            Me.HeightM(intIndex) = Value * UConv.HeightConversionFactor
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property

    ReadOnly Property isHeightF(ByVal intIndex As Short) As Boolean
        Get
            Return mEloadings(intIndex).mblHeightSet
        End Get
    End Property

    ''' <summary>
    ''' Mirrors HeightM. When width is not set, WidthCalc receives the raw height field together
    ''' with the height flag.
    ''' </summary>
    Property WidthM(ByVal intIndex As Short) As Double
        Get
            Dim glgLoad As Double = 0
            With mEloadings(intIndex)
                If .mblWidthSet Then
                    glgLoad = .mglgWidth
                Else
                    glgLoad = TrayFunc.WidthCalc(intAreaType(intIndex), .mglgLength, .mglgHeight, PadAngleDeg(intIndex), .mglgTowerArea, intAreaElements(intIndex), .mblHeightSet)
                End If
            End With
            Return glgLoad
        End Get
        Set(ByVal Value As Double)
            With mEloadings(intIndex)
                .mglgWidth = Value
                ' A positive width becomes an input, clearing the pad angle exactly as the height
                ' setter does.
                If Value > 0 Then
                    PadAngleDeg(intIndex) = 0
                    .mblWidthSet = True
                    .mblPadAngleSet = False
                    ' The same type-based exclusivity as in HeightM applies, with width and height
                    ' swapped.
                    If intAreaType(intIndex) > 2 Then
                        .mblHeightSet = False
                    End If
                    If intAreaType(intIndex) = 2 And .mblHeightSet Then
                        .mblTowerAreaSet = False
                    End If
                Else
                    .mblWidthSet = False
                End If
            End With
        End Set
    End Property

    ''' <summary>
    ''' Like HeightFt, the setter bypasses the width flag and raises no event.
    ''' </summary>
    Property WidthFt(ByVal intIndex As Short) As Double
        Get
            Return Me.WidthM(intIndex) / UConv.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            mEloadings(intIndex).mglgWidth = Value * UConv.MtoFtCFac
        End Set
    End Property

    ''' <summary>
    ''' Converts with HeightConversionFactor, the same factor Height uses.
    ''' </summary>
    Property Width(intIndex As Short) As Double
        Get
            Return Me.WidthM(intIndex) / UConv.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            Me.WidthM(intIndex) = Value * UConv.HeightConversionFactor
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property

    Property isWidthF(ByVal intIndex As Short) As Boolean
        Set(Value As Boolean)
            mEloadings(intIndex).mblWidthSet = Value
        End Set
        Get
            Return mEloadings(intIndex).mblWidthSet
        End Get
    End Property

    ''' <summary>
    ''' Returns the stored angle when flagged; otherwise PadAngleCalc derives it from the
    ''' dimensions, the rectangular-area flag and the width and height flags.
    ''' </summary>
    Property PadAngleDeg(ByVal intIndex As Short) As Double
        Get
            Dim glgLoad As Double = 0
            With mEloadings(intIndex)
                If .mblPadAngleSet Then
                    glgLoad = .mglgPadAngle
                Else
                    glgLoad = TrayFunc.PadAngleCalc(intAreaType(intIndex), .mglgLength, .mglgWidth, .mglgHeight, .mglgTowerArea, .mblIsRectangularAreaF, .mblWidthSet, .mblHeightSet)
                End If
            End With
            Return glgLoad
        End Get
        Set(ByVal Value As Double)
            With mEloadings(intIndex)
                .mglgPadAngle = Value
                If Value > 0 Then
                    .mblPadAngleSet = True
                    ' A positive angle makes width and height derived values. Their setters, given
                    ' 0, only clear their flags and do not call back here.
                    WidthM(intIndex) = 0
                    HeightM(intIndex) = 0
                Else
                    .mblPadAngleSet = False
                End If
            End With
        End Set
    End Property

    ''' <summary>
    ''' Applies no unit conversion; it stores degrees through PadAngleDeg and then triggers
    ''' recalculation.
    ''' </summary>
    WriteOnly Property PadAngle(ByVal intIndex As Short) As Double
        Set(ByVal Value As Double)
            Me.PadAngleDeg(intIndex) = Value
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property

    ReadOnly Property isPadAngleF(ByVal intIndex As Short) As Boolean
        Get
            Return mEloadings(intIndex).mblPadAngleSet
        End Get
    End Property
    Property intAreaType(ByVal intIndex As Short) As Short
        Get
            ' A stored type of zero or below is reported as 1.
            If mEloadings(intIndex).mintAreaType > 0 Then intAreaType = mEloadings(intIndex).mintAreaType Else intAreaType = 1
        End Get
        Set(ByVal Value As Short)
            mEloadings(intIndex).mintAreaType = Value
        End Set
    End Property

    ReadOnly Property strAreaShape(ByVal intIndex As Short) As String
        Get
            ' Types 2 to 5 map to their own resource strings; 1 and any other value fall to the
            ' default.
            Select Case intAreaType(intIndex)
                Case 2
                    Return A.ConvType
                Case 3
                    Return A.HTrayType
                Case 5
                    Return A.Annular
                Case 4
                    Return A.Heads
                Case Else
                    Return A.switch2
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Any non-positive stored type gives 2, even though intAreaType reports 1 in that case.
    ''' Otherwise type 1 stays 1 only when the diameter flag is set or the tower area is defined,
    ''' and other types stay themselves only when the area is defined. For example, a stored 4 with
    ''' no defined area gives 2.
    ''' </summary>
    ReadOnly Property intAreaTypeDPlus(ByVal intIndex As Short) As Short
        Get
            If mEloadings(intIndex).mintAreaType > 0 Then
                Select Case intAreaType(intIndex)
                    Case 1
                        If isTwrDiaF(intIndex) Or isTwrAreaDefined(intIndex) Then
                            Return 1
                        Else
                            Return 2
                        End If
                    Case Else
                        If isTwrAreaDefined(intIndex) Then
                            Return intAreaType(intIndex)
                        Else
                            Return 2
                        End If
                End Select
            Else
                Return 2
            End If
        End Get
    End Property

#End Region

#Region "Liquid Load Subs"

    ''' <summary>
    ''' The getter passes WallDistanceM through, but the setter always uses 0.
    ''' </summary>
    Property LiquidLoad(ByVal intLIndex As Short, ByVal rtLiq As Double, ByVal WallDistanceM As Double, ByVal strEqType As String) As Double
        Get
            Return Me.LiquidLoadM3HrM2(intLIndex, rtLiq, WallDistanceM, strEqType) / UConv.LiqLoadConversionFactor
        End Get
        Set(ByVal Value As Double)
            Me.LiquidLoadM3HrM2(intLIndex, rtLiq, 0, strEqType) = Value * UConv.LiqLoadConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Property LiquidLoadM3HrM2(ByVal intLIndex As Short, ByVal rtLiq As Double, ByVal WallDistanceM As Double, ByVal strEqType As String) As Double
        Get
            With mEloadings(intLIndex)
                ' A set load is scaled by rtLiq. Otherwise the load is the volumetric liquid rate
                ' times rtLiq over tower area: 20 m3/h, 4 m2 and rtLiq 1.5 give 7.5. A zero area
                ' returns 0 and avoids a division by zero.
                If .mblLiquidLoadSet Then
                    Return .mglgLiquidLoad * rtLiq
                ElseIf Me.TwrAreaM2(intLIndex, WallDistanceM, strEqType) > 0 Then
                    Return Me.LiqVolRateM3Hr(intLIndex, strEqType) * rtLiq / Me.TwrAreaM2(intLIndex, WallDistanceM, strEqType)
                Else
                    Return 0
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            With mEloadings(intLIndex)
                ' Stored already multiplied by rtLiq, and the getter multiplies again by its own
                ' rtLiq. Setting 10 with rtLiq 1 and reading with 1.2 gives 12.
                .mglgLiquidLoad = Value * rtLiq
                If Value > 0 Then
                    .mblLiquidLoadSet = True
                    ' For column equipment, a set liquid load also clears the rectangular-area
                    ' flag and the length.
                    If strEqType = A.Column Then
                        .mblIsRectangularAreaF = False
                        .mglgLength = 0
                    End If
                Else
                    .mblLiquidLoadSet = False
                End If
            End With
        End Set
    End Property

    ReadOnly Property LiquidLoadGPMFt2(ByVal intLIndex As Short, ByVal rtLiq As Double, ByVal WallDistanceM As Double, ByVal strEqType As String) As Double
        Get
            ' Divides by a fixed factor, so a load of 24.4444444 reads as 10.
            Return Me.LiquidLoadM3HrM2(intLIndex, rtLiq, WallDistanceM, strEqType) / 2.44444444
        End Get
    End Property

    ReadOnly Property isLiquidLoadF(ByVal intIndex As Short) As Boolean
        Get
            Return mEloadings(intIndex).mblLiquidLoadSet
        End Get
    End Property

    Property MistLoad(ByVal intLIndex As Short, ByVal rtLiq As Double) As Double
        Get
            Return Me.MistLoadMgM3(intLIndex, rtLiq) / UConv.MistLoadConversionFactor
        End Get
        Set(ByVal Value As Double)
            Me.MistLoadMgM3(intLIndex, rtLiq) = Value * UConv.MistLoadConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Property MistLoadMgM3(ByVal intLIndex As Short, ByVal rtLiq As Double) As Double
        Get
            With mEloadings(intLIndex)
                ' Has no calculated fallback; an unset mist load reads as 0 whatever rtLiq is.
                If .mblMistLoadSet Then
                    Return .mglgMistLoad * rtLiq
                Else
                    Return 0
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            With mEloadings(intLIndex)
                .mglgMistLoad = Value * rtLiq
                If Value > 0 Then
                    .mblMistLoadSet = True
                Else
                    .mblMistLoadSet = False
                End If
            End With
        End Set
    End Property

    ReadOnly Property MistLoadMgFt3(ByVal intLIndex As Short, ByVal rtLiq As Double) As Double
        Get
            ' Multiplies by a fixed factor: 100 becomes 2.83172.
            Return Me.MistLoadMgM3(intLIndex, rtLiq) * 0.0283172
        End Get
    End Property


    ReadOnly Property isMistLoadF(ByVal intIndex As Short) As Boolean
        Get
            Return mEloadings(intIndex).mblMistLoadSet
        End Get
    End Property
    Property EntrainedLiquidLoadM3HrM2(ByVal intLIndex As Short, ByVal rtVapRate As Double, ByVal rtLiqRate As Double) As Double
        Get
            With mEloadings(intLIndex)
                ' A set value is scaled by rtLiqRate. Otherwise it is the tray liquid load at wall
                ' distance 0 times the entrained percentage: a load of 8 at 10 % gives 0.8.
                If .mblMistEntrained Then
                    Return .mglgEntrainedLiquidLoad * rtLiqRate
                Else
                    Return Me.LiquidLoadM3HrM2(intLIndex, rtLiqRate, 0, A.Tray) * Me.PctLiquidEntrainedInGas(intLIndex, rtVapRate, rtLiqRate) / 100
                End If
            End With

        End Get
        Set(ByVal Value As Double)
            With mEloadings(intLIndex)
                ' Unlike the liquid load, the value is stored without any rate scaling.
                .mglgEntrainedLiquidLoad = Value
                If Value > 0 Then
                    .mblMistEntrained = True
                    ' ClearCalculatedValue is called only for a positive value, so clearing with zero
                    ' or a negative number leaves linked inputs as they are.
                    ClearCalculatedValue(intLIndex, 155)
                Else
                    .mblMistEntrained = False
                End If
            End With
        End Set
    End Property
    ReadOnly Property EntrainedLiquidLoadGpmFt2(ByVal intLIndex As Short, ByVal rtVapRate As Double, ByVal rtLiqRate As Double) As Double
        Get
            Return Me.EntrainedLiquidLoadM3HrM2(intLIndex, rtVapRate, rtLiqRate) / 2.44444444
        End Get
    End Property

    Property EntrainedLiquidLoad(ByVal intLIndex As Short, ByVal rtVapRate As Double, ByVal rtLiqRate As Double) As Double
        Get
            Return Me.EntrainedLiquidLoadM3HrM2(intLIndex, rtVapRate, rtLiqRate) / UConv.LiqLoadConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Zero rates are passed because the SI setter does not use them.
            Me.EntrainedLiquidLoadM3HrM2(intLIndex, 0, 0) = Value * UConv.LiqLoadConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property
    Property isEntrainedLiquidLoadF(ByVal intLIndex As Short) As Boolean
        Get
            Return mEloadings(intLIndex).mblMistEntrained
        End Get
        Set(ByVal Value As Boolean)
            mEloadings(intLIndex).mblMistEntrained = Value
            ' Setting the flag to true clears the same linked value that a positive entrained load
            ' clears.
            If Value Then ClearCalculatedValue(intLIndex, 155)
        End Set
    End Property
    Property PctLiquidEntrainedInGas(ByVal intLIndex As Short, ByVal rtVapRate As Double, ByVal rtLiqRate As Double) As Double
        Get
            With mEloadings(intLIndex)
                ' A stored percentage wins. Otherwise the stored entrained load over the unscaled
                ' tray liquid load is used (0.5 over 5 gives 10). Next comes the nozzle-based
                ' estimate, and 10 is returned when all of these are zero.
                If .mblPctMistEntrained Then Return .mglgMistEntrained
                If .mblMistEntrained = True And Me.LiquidLoadM3HrM2(intLIndex, 1, 0, A.Tray) > 0 Then
                    Return 100 * .mglgEntrainedLiquidLoad / Me.LiquidLoadM3HrM2(intLIndex, 1, 0, A.Tray)
                ElseIf Me.CalcPctLiquidEntrainedInGas(intLIndex, rtVapRate, rtLiqRate) > 0 Then
                    Return Me.CalcPctLiquidEntrainedInGas(intLIndex, rtVapRate, rtLiqRate)
                Else
                    Return 10
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            Me.PctLiquidEntrainedInGasSet(intLIndex) = Value
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property
    WriteOnly Property PctLiquidEntrainedInGasSet(ByVal intLIndex As Short) As Double
        Set(ByVal value As Double)
            With mEloadings(intLIndex)
                .mglgMistEntrained = value
                If value > 0 Then
                    .mblPctMistEntrained = True
                    ' A positive percentage clears a linked value, just as a positive entrained
                    ' load does with its own code.
                    ClearCalculatedValue(intLIndex, 154)
                Else
                    .mblPctMistEntrained = False
                End If
            End With
        End Set
    End Property
    ReadOnly Property CalcPctLiquidEntrainedInGas(ByVal intLIndex As Short, ByVal rtVapRate As Double, ByVal rtLiqRate As Double) As Double
        Get
            Dim dblReturn As Double
            If Me.InletNozzleDiaM(intLIndex) > 0 Then

                ' Combined vapour and liquid volumetric flow, scaled by the rates, divided by the
                ' circular area of the inlet nozzle diameter gives the inlet velocity.
                Dim dblCf As Double = (Me.VapVolRateM3S(intLIndex, A.Tray) * rtVapRate + Me.LiqVolRateM3S(intLIndex, A.Tray) * rtLiqRate) _
                        / TrayFunc.CircleAreaCalc(Me.InletNozzleDiaM(intLIndex))

                ' The fraction is 0.000003 times vapour density to the 1.5 power, over the root of
                ' liquid density, times velocity to the fourth power. Densities of 4 and 100 at 10
                ' m/s give 0.024, that is 2.4 %. The cap at 1 keeps the result at or below 100 %.
                dblReturn = 0.000003 * (Me.VapDensKgM3(intLIndex, A.Tray) ^ 1.5 / Me.LiqDensKgM3(intLIndex, A.Tray) ^ 0.5) * dblCf ^ 4
                If dblReturn > 1 Then dblReturn = 1

            Else
                dblReturn = 0 'Need this to make sure we dont have a previous value in return
            End If

            CalcPctLiquidEntrainedInGas = dblReturn * 100
        End Get
    End Property
    Property isPctEntrainedLiqLoadF(ByVal intLIndex As Short) As Boolean
        Get
            Return mEloadings(intLIndex).mblPctMistEntrained
        End Get
        Set(ByVal value As Boolean)
            mEloadings(intLIndex).mblPctMistEntrained = value
        End Set
    End Property
#End Region

#Region "Momentum Subs"
    ReadOnly Property FeedMomentumKgMS2(ByVal intLIndex As Short, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean) As Double
        Get
            ' Density times velocity squared: 50 kg/m3 at 4 m/s gives 800.
            Return AvgFeedDensityKgM3(intLIndex, isMinRate, isMaxRate) * (InletNozzleVelocityMS(intLIndex, isMinRate, isMaxRate) ^ 2)
        End Get
    End Property

    ReadOnly Property InletNozzleVelocityMS(ByVal intLIndex As Short, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean) As Double
        Get
            ' The min and max flags choose which rate multipliers scale the base flows.
            Dim rtVapor As Double = rtVapRate(intLIndex, isMinRate, isMaxRate)
            Dim rtLiq As Double = rtLiqRate(intLIndex, isMinRate, isMaxRate)

            ' Uses the stored inlet nozzle area rather than an area computed from the diameter,
            ' and returns 0 when that area is not positive.
            If Me.InletNozzleAreaM2(intLIndex) > 0 Then
                Return (Me.VapVolRateM3S(intLIndex, A.Tray) * rtVapor + Me.LiqVolRateM3S(intLIndex, A.Tray) * rtLiq) _
                        / Me.InletNozzleAreaM2(intLIndex)
            Else
                Return 0
            End If
        End Get
    End Property

    ReadOnly Property OutletVapVelocityMS(ByVal intLIndex As Short, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean) As Double
        Get
            Dim rtVapor As Double = rtVapRate(intLIndex, isMinRate, isMaxRate)
            If Me.OutletNozzleAreaM2(intLIndex) > 0 Then
                ' Only the vapour flow is counted at the outlet.
                Return Me.VapVolRateM3S(intLIndex, A.Tray) * rtVapor / Me.OutletNozzleAreaM2(intLIndex)
            Else
                Return 0
            End If
        End Get

    End Property
    ReadOnly Property OutletNozzleAreaM2(ByVal intLIndex As Short) As Double
        Get
            Return TrayFunc.CircleAreaCalc(Me.OutletNozzleDiaM(intLIndex))
        End Get
    End Property


#End Region
End Class
