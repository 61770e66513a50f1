' Exposes the per-pipe inputs of FeedPipe, each kept in the `_pipes` array and selected by a pipe
' index and, for many properties, a second split or section index. The properties come in two
' layers. The "M" layer reads and writes `_pipes` directly in SI units, and some of its getters
' return 0 unless the pipe's flash device text matches a given language string. The unit-facing
' layer multiplies or divides by a `_unitConverter` factor and, in most setters, raises
' UpdateValues afterwards. Some getters compute a fallback when nothing usable is stored: the
' baffle clearance, the trough material thickness and the mechanical hood clearance. Temperature
' is held in Celsius and converted according to the converter's current temperature unit ID.
Option Strict Off
Option Explicit On

Imports System.Math
Imports AlleRio47.SharedFunctions
Imports VelteRio
Imports QuanoTro47
Imports DRAVILORSupport47.ShearGradientDataAccess

Namespace FeedPipeCalc
Partial Public Class FeedPipe

#Region "Definitions"
    ''' <summary>
    ''' Raised by most unit-facing setters once the new value is stored. No "M" setter raises it,
    ''' and neither do CorrAllowance, AttThickness, ElevationAbove or Temperature, so writes through
    ''' those leave listeners unaware.
    ''' </summary>
    Public Event UpdateValues As UpdateValuesEventHandler
#End Region

#Region "Entry Properties"

    ''' <summary>
    ''' The getter compares strFlashDevice with the current language text for "FlashDevice01", so
    ''' the match depends on both being in the same language. On a mismatch it reports 0 but leaves
    ''' the stored value in place.
    ''' </summary>
    Public Property TroughSumpDepthM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            If strFlashDevice(intDIndex) = GetLanguageString("FlashDevice01") Then
                TroughSumpDepthM = _pipes(intDIndex).TroughSumpDepthM(intSIndex)
            Else
                TroughSumpDepthM = 0
            End If
        End Get
        Set(ByVal value As Double)
            ' The setter stores the value whatever the flash device is, so a value written while
            ' another device is chosen reappears once "FlashDevice01" is selected.
            _pipes(intDIndex).TroughSumpDepthM(intSIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' This property and the next three FalseDC "M" properties share one gate: they return their
    ''' stored value only when the flash device text equals the "FlashDevice02" language string,
    ''' otherwise 0. Their setters always store.
    ''' </summary>
    Public Property FalseDCVerticalClearanceM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            If strFlashDevice(intDIndex) = GetLanguageString("FlashDevice02") Then
                FalseDCVerticalClearanceM = _pipes(intDIndex).FalseDCVerticalClearanceM(intSIndex)
            Else
                FalseDCVerticalClearanceM = 0
            End If
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).FalseDCVerticalClearanceM(intSIndex) = value
        End Set
    End Property
    Public Property FalseDCDryDPMLiq(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            If strFlashDevice(intDIndex) = GetLanguageString("FlashDevice02") Then
                FalseDCDryDPMLiq = _pipes(intDIndex).FalseDCDryDPMLiq(intSIndex)
            Else
                FalseDCDryDPMLiq = 0
            End If
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).FalseDCDryDPMLiq(intSIndex) = value
        End Set
    End Property
    Public Property FalseDCWetDPMLiq(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            If strFlashDevice(intDIndex) = GetLanguageString("FlashDevice02") Then
                FalseDCWetDPMLiq = _pipes(intDIndex).FalseDCWetDPMLiq(intSIndex)
            Else
                FalseDCWetDPMLiq = 0
            End If
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).FalseDCWetDPMLiq(intSIndex) = value
        End Set
    End Property

    Public Property FalseDCWCM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            If strFlashDevice(intDIndex) = GetLanguageString("FlashDevice02") Then
                FalseDCWCM = _pipes(intDIndex).FalseDCWCM(intSIndex)
            Else
                FalseDCWCM = 0
            End If
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).FalseDCWCM(intSIndex) = value
        End Set
    End Property


    ''' <summary>
    ''' A stored value above zero is used as is. Zero or a negative value counts as not given, and
    ''' the computed minimum is returned instead, so the stored field may differ from what callers
    ''' read.
    ''' </summary>
    Public Property PipeToBaffleClearanceM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            If _pipes(intDIndex).PipeToBaffleClearanceM(intSplitIndex) > 0 Then
                PipeToBaffleClearanceM = _pipes(intDIndex).PipeToBaffleClearanceM(intSplitIndex)
            Else
                PipeToBaffleClearanceM = MinBaffleClearanceM(intDIndex, intSplitIndex)
            End If
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).PipeToBaffleClearanceM(intSplitIndex) = value
            ' Splits 0 and 1 are kept equal: writing either index also writes the other. Any other
            ' split index is written on its own.
            If intSplitIndex = 0 Then _pipes(intDIndex).PipeToBaffleClearanceM(1) = value
            If intSplitIndex = 1 Then _pipes(intDIndex).PipeToBaffleClearanceM(0) = value
        End Set
    End Property

    ''' <summary>
    ''' Display value equals stored metres divided by HeightConversionFactor. With a factor of
    ''' 0.001, for example, entering 50 stores 0.05. Because the getter goes through the fallback,
    ''' an unset clearance reads back as the computed minimum in display units.
    ''' </summary>
    Public Property PipeToBaffleClearance(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            PipeToBaffleClearance = PipeToBaffleClearanceM(intDIndex, intSplitIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            PipeToBaffleClearanceM(intDIndex, intSplitIndex) = value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Minimum clearance is a quarter of the downtube diameter, never less than 0.025 m. For split
    ''' 1, the diameter of split 1 is used only in an RO design; otherwise split 0's diameter
    ''' applies. For example, a diameter of 0.08 gives 0.02, which is raised to 0.025, while 0.2
    ''' gives 0.05.
    ''' </summary>
    Public Function MinBaffleClearanceM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        If intSplitIndex = 1 Then
            If isRODesign(intDIndex) Then
                MinBaffleClearanceM = DowntubesDiaM(intDIndex, 1) / 4
            Else
                MinBaffleClearanceM = DowntubesDiaM(intDIndex, 0) / 4
            End If
        Else
            MinBaffleClearanceM = DowntubesDiaM(intDIndex, intSplitIndex) / 4
        End If
        If MinBaffleClearanceM < 0.025 Then MinBaffleClearanceM = 0.025
    End Function

    '###########################################################################################################
#Region "Pipe Dimension and Length Properties"

    ''' <summary>
    ''' Plain pass-through in metres with no event. NozzleOffset below is the unit-facing form.
    ''' </summary>
    Public Property NozzleOffsetM(ByVal intDIndex As Short) As Double
        Get
            NozzleOffsetM = _pipes(intDIndex).NozzleOffsetM
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).NozzleOffsetM = value
        End Set
    End Property

    ''' <summary>
    ''' Converted with SmallDimConversionFactor, which is used for thicknesses and allowances rather
    ''' than lengths. The setter raises no UpdateValues.
    ''' </summary>
    Public Property CorrAllowance(ByVal intDIndex As Short) As Double
        Get
            CorrAllowance = CorrAllowanceM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal value As Double)
            CorrAllowanceM(intDIndex) = value * _unitConverter.SmallDimConversionFactor
        End Set
    End Property

    Public Property AttThickness(ByVal intDIndex As Short) As Double
        Get
            AttThickness = AttThicknessM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal value As Double)
            AttThicknessM(intDIndex) = value * _unitConverter.SmallDimConversionFactor
        End Set
    End Property

    ''' <summary>
    ''' Mirrors splits 0 and 1 in the same way as PipeToBaffleClearanceM, so setting either length
    ''' sets both.
    ''' </summary>
    Public Property DowntubeLengthM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            DowntubeLengthM = _pipes(intDIndex).DowntubeLengthM(intSplitIndex)
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).DowntubeLengthM(intSplitIndex) = value
            If intSplitIndex = 0 Then _pipes(intDIndex).DowntubeLengthM(1) = value
            If intSplitIndex = 1 Then _pipes(intDIndex).DowntubeLengthM(0) = value
        End Set
    End Property

    ''' <summary>
    ''' Uses LengthConversionFactor, unlike the height-type properties, which use
    ''' HeightConversionFactor.
    ''' </summary>
    Public Property DowntubeLength(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            DowntubeLength = DowntubeLengthM(intDIndex, intSplitIndex) / _unitConverter.LengthConversionFactor
        End Get
        Set(ByVal value As Double)
            DowntubeLengthM(intDIndex, intSplitIndex) = value * _unitConverter.LengthConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public Property ElevationAbove(ByVal intDIndex As Short) As Double
        Get
            ElevationAbove = ElevationAboveM(intDIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            ElevationAboveM(intDIndex) = value * _unitConverter.HeightConversionFactor
        End Set
    End Property

    Public Property TroughHeight(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            TroughHeight = TroughHeightM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            TroughHeightM(intDIndex, intSIndex) = value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public Property TroughToHoodClearance(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            TroughToHoodClearance = TroughToHoodClearanceM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            TroughToHoodClearanceM(intDIndex, intSIndex) = value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' The result is the elevation above the trough minus the trough height, floored at 0.025 m. On
    ''' top of that it adds either half of the lateral flange OD scaled by MtoInCFac, when flange
    ''' info is relevant, or a flat 0.025 m. For example, elevation 0.3 and height 0.2 give 0.1, and
    ''' with no flange info the result is 0.125.
    ''' </summary>
    Public ReadOnly Property MinTroughToHoodClearanceMechanicalM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Dim minTroughClearance As Double
            minTroughClearance = ElevationAboveTroughM(intDIndex, intSIndex) - TroughHeightM(intDIndex, intSIndex)
            If minTroughClearance < 0.025 Then minTroughClearance = 0.025
            ' isFlangeInfoRelevant is tested against zero, so any non-zero result selects the
            ' flange branch.
            If isFlangeInfoRelevant(intDIndex) <> 0 Then
                minTroughClearance = minTroughClearance + LateralFlangeODIn(intDIndex, intSIndex) * _unitConverter.MtoInCFac / 2
            Else
                minTroughClearance = minTroughClearance + 0.025
            End If
            MinTroughToHoodClearanceMechanicalM = minTroughClearance
        End Get
    End Property

    ''' <summary>
    ''' An explicitly entered thickness above zero takes priority. Otherwise the selected label is
    ''' looked up in the table below, and the first matching case wins. An empty or unrecognised
    ''' label falls to Case Else, giving 0.
    ''' </summary>
    Public ReadOnly Property FinalTroughMaterialThkM(ByVal intDIndex As Short) As Double
        Get
            If TroughMaterialThkM(intDIndex) > 0 Then
                FinalTroughMaterialThkM = TroughMaterialThkM(intDIndex)
            Else
                Dim tmp As Double
                Select Case strTroughMaterialThk(intDIndex)
                    ' Entries 03 to 08 are turned into millimetres by multiplying by MtoInCFac and
                    ' by 1000. Entries 09 to 15 are already plain millimetre values. Every entry
                    ' is scaled by 0.001 to metres at the end, so label 09 yields 0.0015 m.
                    Case GetLanguageString("strTroughMaterialThkUnknownThk03") : tmp = 0.0598 * _unitConverter.MtoInCFac * 1000 'in mm
                    Case GetLanguageString("strTroughMaterialThkUnknownThk04") : tmp = 0.0747 * _unitConverter.MtoInCFac * 1000 'in mm
                    Case GetLanguageString("strTroughMaterialThkUnknownThk05") : tmp = 0.1046 * _unitConverter.MtoInCFac * 1000
                    Case GetLanguageString("strTroughMaterialThkUnknownThk06") : tmp = 0.1345 * _unitConverter.MtoInCFac * 1000
                    Case GetLanguageString("strTroughMaterialThkUnknownThk07") : tmp = 0.1793 * _unitConverter.MtoInCFac * 1000
                    Case GetLanguageString("strTroughMaterialThkUnknownThk08") : tmp = 0.25 * _unitConverter.MtoInCFac * 1000
                    Case GetLanguageString("strTroughMaterialThkUnknownThk09") : tmp = 1.5
                    Case GetLanguageString("strTroughMaterialThkUnknownThk10") : tmp = 2
                    Case GetLanguageString("strTroughMaterialThkUnknownThk11") : tmp = 2.5
                    Case GetLanguageString("strTroughMaterialThkUnknownThk12") : tmp = 3
                    Case GetLanguageString("strTroughMaterialThkUnknownThk13") : tmp = 3.5
                    Case GetLanguageString("strTroughMaterialThkUnknownThk14") : tmp = 4.5
                    Case GetLanguageString("strTroughMaterialThkUnknownThk15") : tmp = 6
                    Case Else : tmp = 0
                End Select
                'you have to multiply with 0.001 since this is always in mm
                FinalTroughMaterialThkM = tmp * 0.001
            End If
        End Get
    End Property

    ''' <summary>
    ''' The getter reports the final thickness, so a thickness chosen from the label list shows up
    ''' here even though TroughMaterialThkM is not positive.
    ''' </summary>
    Public Property TroughMaterialThk(ByVal intDIndex As Short) As Double
        Get
            TroughMaterialThk = FinalTroughMaterialThkM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal value As Double)
            ' Only a positive value is stored, and storing it clears the label so the explicit
            ' number wins in FinalTroughMaterialThkM. Zero or a negative value changes nothing,
            ' yet UpdateValues is still raised.
            If value > 0 Then
                TroughMaterialThkM(intDIndex) = value * _unitConverter.SmallDimConversionFactor
                strTroughMaterialThk(intDIndex) = ""
            End If
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public Property TroughWallHeight(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            TroughWallHeight = TroughWallHeightM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            TroughWallHeightM(intDIndex, intSIndex) = value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public Property ElevationAboveTrough(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ElevationAboveTrough = ElevationAboveTroughM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            ElevationAboveTroughM(intDIndex, intSIndex) = value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Trough widths are converted with HeightConversionFactor, the same factor used for the
    ''' vertical trough dimensions.
    ''' </summary>
    Public Property TroughWidth(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            TroughWidth = TroughWidthM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            TroughWidthM(intDIndex, intSIndex) = value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public Property TroughBtmWidth(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            TroughBtmWidth = TroughBtmWidthM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            TroughBtmWidthM(intDIndex, intSIndex) = value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public Property TroughTAMaterialThk(ByVal intDIndex As Short) As Double
        Get
            TroughTAMaterialThk = TroughTAMaterialThkM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal value As Double)
            TroughTAMaterialThkM(intDIndex) = value * _unitConverter.SmallDimConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public Property TroughCorrAllowance(ByVal intDIndex As Short) As Double
        Get
            TroughCorrAllowance = TroughCorrAllowanceM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal value As Double)
            TroughCorrAllowanceM(intDIndex) = value * _unitConverter.SmallDimConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public Property TroughTACorrAllowance(ByVal intDIndex As Short) As Double
        Get
            TroughTACorrAllowance = TroughTACorrAllowanceM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal value As Double)
            TroughTACorrAllowanceM(intDIndex) = value * _unitConverter.SmallDimConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' The getter reads through the gated TroughSumpDepthM, so it shows 0 unless the
    ''' "FlashDevice01" device is chosen. The setter stores regardless.
    ''' </summary>
    Public Property TroughSumpDepth(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            TroughSumpDepth = TroughSumpDepthM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            TroughSumpDepthM(intDIndex, intSIndex) = value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' These display properties inherit the "FlashDevice02" gate from their FalseDC "M"
    ''' counterparts.
    ''' </summary>
    Public Property FalseDCVerticalClearance(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            FalseDCVerticalClearance = FalseDCVerticalClearanceM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            FalseDCVerticalClearanceM(intDIndex, intSIndex) = value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public Property FalseDCWC(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            FalseDCWC = FalseDCWCM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            FalseDCWCM(intDIndex, intSIndex) = value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Pressure drops use TrayPDropConversionFactor. The stored value is the one held in the MLiq
    ''' field.
    ''' </summary>
    Public Property FalseDCDryDP(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            FalseDCDryDP = FalseDCDryDPMLiq(intDIndex, intSIndex) / _unitConverter.TrayPDropConversionFactor
        End Get
        Set(ByVal value As Double)
            FalseDCDryDPMLiq(intDIndex, intSIndex) = value * _unitConverter.TrayPDropConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public Property FalseDCWetDP(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            FalseDCWetDP = FalseDCWetDPMLiq(intDIndex, intSIndex) / _unitConverter.TrayPDropConversionFactor
        End Get
        Set(ByVal value As Double)
            FalseDCWetDPMLiq(intDIndex, intSIndex) = value * _unitConverter.TrayPDropConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property


    ''' <summary>
    ''' Uses LengthConversionFactor and raises UpdateValues, whereas NozzleOffsetM raises nothing.
    ''' </summary>
    Public Property NozzleOffset(ByVal intDIndex As Short) As Double
        Get
            NozzleOffset = NozzleOffsetM(intDIndex) / _unitConverter.LengthConversionFactor
        End Get
        Set(ByVal value As Double)
            NozzleOffsetM(intDIndex) = value * _unitConverter.LengthConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

#End Region

#Region "Additional Pipe Properties"

    ''' <summary>
    ''' Held in Celsius. The value -1000 is passed through unconverted by Temperature and shown as
    ''' an empty string by strTemperature.
    ''' </summary>
    Public Property TemperatureC(ByVal intDIndex As Short) As Double
        Get
            TemperatureC = _pipes(intDIndex).TemperatureC
        End Get
        Set(ByVal Value As Double)
            _pipes(intDIndex).TemperatureC = Value
        End Set
    End Property

    ''' <summary>
    ''' Fahrenheit from Celsius: for example, 100 °C gives 32 + 180 = 212.
    ''' </summary>
    Public ReadOnly Property TemperatureF(ByVal intDIndex As Short) As Double
        Get
            TemperatureF = 32 + TemperatureC(intDIndex) * 1.8
        End Get
    End Property

    Public Property Temperature(ByVal intDIndex As Short) As Double
        Get
            ' The -1000 marker is returned as is in every unit, so it still reads -1000 after a
            ' unit change.
            If TemperatureC(intDIndex) = -1000 Then
                Temperature = -1000
            Else
                ' IDs 0, 1 and 2 select Celsius, Fahrenheit and Celsius plus 273.16. For example,
                ' 25 °C reads 77 under ID 1 and 298.16 under ID 2. Any other ID leaves the result
                ' at the Double default of 0.
                Select Case _unitConverter.intCurrentTemperatureUnitID
                    Case 0 : Temperature = TemperatureC(intDIndex)
                    Case 1 : Temperature = 32 + TemperatureC(intDIndex) * 1.8
                    Case 2 : Temperature = TemperatureC(intDIndex) + 273.16
                End Select
            End If
        End Get
        Set(ByVal Value As Double)
            ' The inverse conversions: 77 under ID 1 stores (77 − 32) / 1.8 = 25. An unknown ID
            ' stores nothing, and the setter raises no UpdateValues.
            Select Case _unitConverter.intCurrentTemperatureUnitID
                Case 0 : TemperatureC(intDIndex) = Value
                Case 1 : TemperatureC(intDIndex) = (Value - 32) / 1.8
                Case 2 : TemperatureC(intDIndex) = Value - 273.16
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Unit choice comes from isMetric, not from the converter's current unit ID. The text has one
    ''' decimal and thousands grouping, so 1234.56 becomes "1,234.6", with separators following the
    ''' current culture.
    ''' </summary>
    Public ReadOnly Property strTemperature(ByVal intDIndex As Short, ByVal isMetric As Boolean) As String
        Get
            If TemperatureC(intDIndex) = -1000 Then
                strTemperature = ""
            Else
                If isMetric Then
                    strTemperature = Format$(TemperatureC(intDIndex), "#,##0.0")
                Else
                    strTemperature = Format$(TemperatureF(intDIndex), "#,##0.0")
                End If
            End If
        End Get
    End Property

#End Region

#End Region


End Class
End Namespace
