Option Strict Off
Option Explicit On

Imports AlleRio
Imports VelteRio

Partial Public Class clsLoadings

    Private moUC As UConv
    ''' <summary>
    ''' Holds one record per zone and is indexed directly by the zone index. Every accessor except
    ''' ZoneName assumes the index is within bounds.
    ''' </summary>
    Private maudtLD() As udtLoadingData

#Region "Vapor Volume Rate"
    Public Property VapDryVolRate(ByVal intLIndex As Short, ByVal strEqType As String) As Double

        'Returns the value above
        Get

            ' This reads through VapVolRateM3Hr rather than the stored field. The factor converts
            ' display units to m3/h, so the getter divides and the setter multiplies.
            Return VapVolRateM3Hr(intLIndex, strEqType) / moUC.VapVolRateConversionFactor

        End Get

        'Set the value above
        Set(ByVal Value As Double)

            VapDryVolRateM3Hr(intLIndex, strEqType) = Value * moUC.VapVolRateConversionFactor

            ' Raised after the value is stored, so handlers read the new value.
            RaiseEvent UpdateAndCalculate(intLIndex)

        End Set

    End Property

    ''' <summary>
    ''' Setting true also records the file-read flag. Setting false clears only the open flag.
    ''' </summary>
    Public Property isVapDryVolRateF(ByVal intLIndex As Short) As Boolean

        'returns value above
        Get
            Return maudtLD(intLIndex).mbIsVapVolRateOpen
        End Get

        'Can be set directly
        Set(ByVal value As Boolean)
            maudtLD(intLIndex).mbIsVapVolRateOpen = value
            If value Then
                'If open set up file flag arrays
                Call ClearCalculatedValue(intLIndex, KD.eWater)
            End If
        End Set

    End Property

#End Region

#Region "Liquid Volume Rate"
    ''' <summary>
    ''' Resolves in priority order: a stored volume rate (never for condensers), then separator oil
    ''' plus water, then liquid mass rate over density, then GetCalculatedValue. Reordering the branches
    ''' changes which source wins when several are available.
    ''' </summary>
    Public Property LiqVolRateM3Hr(ByVal intLIndex As Short, ByVal strEqType As String) As Double

        Get

            'If it is good, then use it
            'With larger lumping zones, it is possible that the masrate will not be good
            'but the rate would be???  So if there is a good volume rate, use it.
            If strEqType <> KD.eCondenser And maudtLD(intLIndex).mbIsLiqVolRateOpen Then

                Return maudtLD(intLIndex).mdLiqVolRateM3Hr

            ElseIf strEqType = KD.eSepMat And (Me.isOilMassRateF(intLIndex) Or Me.isOilVolRateF(intLIndex)) Then

                Dim dTemp As Double
                dTemp = Me.OilVolRateM3Hr(intLIndex) + Me.WaterVolRateDPVM3Hr(intLIndex)
                Return dTemp

            ElseIf Me.isLiqMassRateF(intLIndex) And Me.isLiqDensF(intLIndex) Then

                Dim dTemp As Double
                ' Density is guarded only by its flag, not by a nonzero check. Example: 5000 kg/h
                ' / 800 kg/m3 = 6.25 m3/h.
                dTemp = Me.LiqMassRateKgHr(intLIndex, strEqType) / Me.LiqDensKgM3(intLIndex, strEqType)
                Return dTemp

            Else

                Return GetCalculatedValue(intLIndex, strEqType, KD.eLiqVolRateM3Hr)

            End If

        End Get

        Set(ByVal Value As Double)

            maudtLD(intLIndex).mdLiqVolRateM3Hr = Value

            ' Unlike the vapour rate, only a positive value marks the liquid rate as entered. Zero
            ' or negative clears the flag.
            If Value > 0 Then
                maudtLD(intLIndex).mbIsLiqVolRateOpen = True
                'set up file flag arrays
                ClearCalculatedValue(intLIndex, KD.eLiqVolRateM3Hr)
            Else
                maudtLD(intLIndex).mbIsLiqVolRateOpen = False
            End If

        End Set

    End Property

    Public ReadOnly Property LiqVolRateM3S(ByVal intLIndex As Short, ByVal strEqType As String) As Double

        Get
            ' Example: 7200 m3/h / 3600 s/h = 2 m3/s.
            Return (Me.LiqVolRateM3Hr(intLIndex, strEqType) / KC.g_dSecondsPerHour)

        End Get

    End Property

    Public ReadOnly Property LiqVolRateFt3S(ByVal intLIndex As Short, ByVal strEqType As String) As Double

        Get
            Return (Me.LiqVolRateM3Hr(intLIndex, strEqType) / moUC.M3HtoFt3SCFac)

        End Get

    End Property

    Public ReadOnly Property LiqVolRateFt3Hr(ByVal intLIndex As Short, ByVal strEqType As String) As Double

        Get
            ' Derived from ft3/s rather than straight from m3/h, so it follows M3HtoFt3SCFac.
            Return (Me.LiqVolRateFt3S(intLIndex, strEqType) * KC.g_dSecondsPerHour)
        End Get

    End Property

    Public ReadOnly Property LiqVolRateGPM(ByVal intLIndex As Short, ByVal strEqType As String) As Double

        Get
            Return (Me.LiqVolRateM3Hr(intLIndex, strEqType) / moUC.M3HrtoGPMCFac)

        End Get

    End Property

    Public Property LiqVolRate(ByVal intLIndex As Short, ByVal strEqType As String) As Double

        Get
            'Unit conversion is in Unit Conversion module.  Change the factors there.
            LiqVolRate = Me.LiqVolRateM3Hr(intLIndex, strEqType) / moUC.LiqVolRateConversionFactor

        End Get

        Set(ByVal Value As Double)

            Me.LiqVolRateM3Hr(intLIndex, strEqType) = Value * moUC.LiqVolRateConversionFactor

            RaiseEvent UpdateAndCalculate(intLIndex)

        End Set

    End Property

    ''' <summary>
    ''' With both ratios left at 1 this is a plain sum. Example: vapour 100, liquid 10, rtVap 1.5
    ''' gives 150 + 10 = 160 m3/h.
    ''' </summary>
    Public ReadOnly Property TotalVolRateM3Hr(ByVal intLIndex As Short, ByVal strEqType As String, Optional ByVal rtVap As Double = 1, Optional ByVal rtLiq As Double = 1) As Double
        '***THE ABOVE IS NOT EQUIVALENT TO TOTAL FLOW WHICH IS A SEPARATE PROPERTY
        'rtVap is the Vapor Recycle Ratio and rtLiq is the Liquid Recycle Ratio

        'Get total volumetric rate at operating temperature and pressure
        'Calculate from:     Vap Flow and Vap Recycle
        '                    Liq Flow and Liq Recycle

        Get
            ' Both rates resolve through their own getters, so liquid fallbacks apply here too.
            Return (Me.VapVolRateM3Hr(intLIndex, strEqType) * rtVap) + (Me.LiqVolRateM3Hr(intLIndex, strEqType) * rtLiq)
        End Get

    End Property

    Public Property intLiqVolRateUnitcode(ByVal intIndex As Short) As Short

        Get
            Return maudtLD(intIndex).mintLiqVolRateUnits
        End Get

        Set(ByVal Value As Short)
            maudtLD(intIndex).mintLiqVolRateUnits = Value
        End Set

    End Property

    Public Property isLiqVolRateF(ByVal intLIndex As Short) As Boolean

        Get
            Return maudtLD(intLIndex).mbIsLiqVolRateOpen
        End Get

        Set(ByVal value As Boolean)
            maudtLD(intLIndex).mbIsLiqVolRateOpen = value
        End Set

    End Property

#End Region

#Region "Viscosity"
    Public Property VapVisc(ByVal intLIndex As Short, ByVal strEqType As String) As Double

        Get
            If maudtLD(intLIndex).mbVapViscopen Then Return maudtLD(intLIndex).mdVapVisc
            Return 0
        End Get

        Set(ByVal Value As Double)

            'Need to have one property to set the value. so sets this property then passes to the others...
            VapViscCP(intLIndex) = Value

            Select Case strEqType

                Case KD.eSepMat, KD.ePipe, KD.eGC
                    ' The value is stored before the check, so a value below 0.01 is kept and only
                    ' triggers a modal message for these equipment types.
                    If Value < 0.01 Then
                        Dim result As MsgBoxResult = MsgBox(KC.sSE, MsgBoxStyle.Critical)
                    End If

            End Select

            'RaiseEvent
            RaiseEvent UpdateAndCalculate(intLIndex)

        End Set

    End Property

    Public WriteOnly Property VapViscCP(ByVal intLIndex As Short) As Double

        Set(ByVal Value As Double)

            'Is there a value
            maudtLD(intLIndex).mdVapVisc = Value
            ' A positive value marks viscosity as entered. Zero or negative clears the flag, so
            ' the getter's estimate is used instead.
            If Value > 0 Then
                maudtLD(intLIndex).mbVapViscopen = True
            Else
                maudtLD(intLIndex).mbVapViscopen = False
            End If

        End Set

    End Property


    Public Property isVapViscF(ByVal intLIndex As Short) As Boolean

        Get
            Return maudtLD(intLIndex).mbVapViscopen
        End Get

        Set(ByVal Value As Boolean)
            maudtLD(intLIndex).mbVapViscopen = Value
        End Set

    End Property

    Public Property LiqVisc(ByVal intLIndex As Short, ByVal strEqType As String) As Double

        Get

            'Property value
            If maudtLD(intLIndex).mbLiqViscopen Then

                'Get from measured/estimated data
                Return maudtLD(intLIndex).mdLiqVisc


            Else

                Select Case strEqType

                    ' An entered viscosity takes precedence. For this type the estimate is (0.016
                    ' x liquid density in lb/ft3) ^ 3.25, e.g. 62.5 lb/ft3 gives 1.0 ^ 3.25 = 1.
                    Case KP.eCE
                        'API version 14 sec 1 - Eq 1 + Sig VS 51 and 52
                        If Me.LiqDensLbFt3(intLIndex, strEqType) > 0 Then
                            Return (0.016 * (Me.LiqDensLbFt3(intLIndex, strEqType))) ^ 3.25
                        Else
                            Return 0
                        End If

                    ' These types fall back to a fixed 1, and all others fall back to 0.
                    Case KD.eScrubber, KD.eCondenser, KD.eSepDP
                        Return 1

                    Case Else

                        Return 0

                End Select

            End If

        End Get

        Set(ByVal Value As Double)

            'Need to have one property to set the value. so sets this property then passes to the others...
            LiqViscCP(intLIndex) = Value

            'RaiseEvent
            RaiseEvent UpdateAndCalculate(intLIndex)

        End Set

    End Property

    Public WriteOnly Property LiqViscCP(ByVal intLIndex As Short) As Double

        Set(ByVal Value As Double)

            maudtLD(intLIndex).mdLiqVisc = Value
            If Value > 0 Then
                maudtLD(intLIndex).mbLiqViscopen = True
            Else
                maudtLD(intLIndex).mbLiqViscopen = False
            End If

        End Set

    End Property

    Public Property isLiqViscF(ByVal intLIndex As Short) As Boolean

        Get
            Return maudtLD(intLIndex).mbLiqViscopen
        End Get

        Set(ByVal Value As Boolean)
            maudtLD(intLIndex).mbLiqViscopen = Value
        End Set

    End Property

    ''' <summary>
    ''' Only the stored value is written. No entered flag is set and no event is raised.
    ''' </summary>
    Public WriteOnly Property OilViscCP(ByVal intLIndex As Short) As Double

        Set(ByVal Value As Double)

            'Need to have one property to set the value. so sets this property then passes to the others...

            maudtLD(intLIndex).mdOilVisc = Value

        End Set

    End Property
#End Region

#Region "Surface Tension"
    Public Property SurfTension(ByVal intLIndex As Short, ByVal strEqType As String) As Double

        Get
            If maudtLD(intLIndex).mbSurfTen Then Return maudtLD(intLIndex).mdSurfTenDynCm2
            Return 0
        End Get

        Set(ByVal Value As Double)

            'Need to have one property that sets the value. This is it.. so ensures that data gets consistently set
            SurfTensionDynCm2(intLIndex) = Value

            'RaiseEvent
            RaiseEvent UpdateAndCalculate(intLIndex)

        End Set

    End Property

    Public WriteOnly Property SurfTensionDynCm2(ByVal intLIndex As Short) As Double

        Set(ByVal Value As Double)

            maudtLD(intLIndex).mdSurfTenDynCm2 = Value
            ' A positive value marks surface tension as entered. Zero or negative clears the flag.
            If Value > 0 Then
                maudtLD(intLIndex).mbSurfTen = True
            Else
                maudtLD(intLIndex).mbSurfTen = False
            End If

        End Set

    End Property

    Public Property isSurfTensionF(ByVal intLIndex As Short) As Boolean

        Get
            isSurfTensionF = maudtLD(intLIndex).mbSurfTen
        End Get

        Set(ByVal Value As Boolean)
            maudtLD(intLIndex).mbSurfTen = Value
        End Set

    End Property

    Public Property ContSurfTension(ByVal intLIndex As Short) As Double

        Get
            Return Me.ContSurfTensionDynCm2(intLIndex)

        End Get

        Set(ByVal Value As Double)

            Me.ContSurfTensionDynCm2(intLIndex) = Value

            RaiseEvent UpdateAndCalculate(intLIndex)

        End Set

    End Property

    Public Property ContSurfTensionDynCm2(ByVal intLIndex As Short) As Double

        Get
            Return maudtLD(intLIndex).mdContSurfTenDynCm2
        End Get

        Set(ByVal Value As Double)

            'Is there a value
            maudtLD(intLIndex).mdContSurfTenDynCm2 = Value
            If Value > 0 Then
                maudtLD(intLIndex).mbContSurfTen = True
            Else
                maudtLD(intLIndex).mbContSurfTen = False
            End If

        End Set

    End Property

    Public Property isContSurfTensionF(ByVal intLIndex As Short) As Boolean

        Get
            Return maudtLD(intLIndex).mbContSurfTen
        End Get

        'Can be set
        Set(ByVal Value As Boolean)
            maudtLD(intLIndex).mbContSurfTen = Value
        End Set

    End Property

    Public Property DispSurfTension(ByVal intLIndex As Short) As Double

        Get
            Return DispSurfTensionDynCm2(intLIndex)

        End Get

        Set(ByVal Value As Double)

            DispSurfTensionDynCm2(intLIndex) = Value

            RaiseEvent UpdateAndCalculate(intLIndex)

        End Set

    End Property

    Public Property DispSurfTensionDynCm2(ByVal intLIndex As Short) As Double

        Get
            Return maudtLD(intLIndex).mdDispSurfTenDynCm2
        End Get

        Set(ByVal Value As Double)

            'Is there a value
            maudtLD(intLIndex).mdDispSurfTenDynCm2 = Value
            If Value > 0 Then
                maudtLD(intLIndex).mbDispSurfTen = True
            Else
                maudtLD(intLIndex).mbDispSurfTen = False
            End If

        End Set

    End Property

    Public Property isDispSurfTensionF(ByVal intLIndex As Short) As Boolean

        Get
            Return maudtLD(intLIndex).mbDispSurfTen
        End Get

        'Can be set
        Set(ByVal Value As Boolean)
            maudtLD(intLIndex).mbDispSurfTen = Value
        End Set

    End Property

#End Region

#Region "Text Elements"
    Public Property ZoneName(ByVal intLIndex As Short) As String

        'Zone name -- Quotes here so people don't type things in...
        Get

            ' A negative index returns the blank marker instead of indexing the array. The setter
            ' has no such check.
            If intLIndex < 0 Then
                Return (KD.sBlank)

            ElseIf maudtLD(intLIndex).mstrZoneName = "" Then
                Return (KD.sBlank)

            Else

                Return maudtLD(intLIndex).mstrZoneName

            End If

        End Get

        'Can be set
        Set(ByVal Value As String)
            maudtLD(intLIndex).mstrZoneName = Value
        End Set

    End Property

    Public Property Description(ByVal intLIndex As Short) As String

        'Description
        Get
            ' Returned trimmed, so padding stored by the setter does not reach callers.
            Return Trim(maudtLD(intLIndex).mstrLineDesc)

        End Get

        'this is free form
        Set(ByVal Value As String)
            ' Empty input is stored as KD.sBlank rather than left empty.
            If Value = "" Then
                maudtLD(intLIndex).mstrLineDesc = KD.sBlank
            Else
                maudtLD(intLIndex).mstrLineDesc = Value
            End If
        End Set

    End Property

    Public Property TrayBedNo(ByVal intLIndex As Short) As String

        'TrayBedNo -- Used by tower sections for Deluge calcs but the strings can cover anything
        Get
            Return maudtLD(intLIndex).mstrTrayBedNo

        End Get

        'Can be set
        Set(ByVal Value As String)
            maudtLD(intLIndex).mstrTrayBedNo = Value
        End Set

    End Property

    Public Property SortOrder(ByVal intLIndex As Short) As Short

        'Sort Order -- short
        Get
            Return maudtLD(intLIndex).mintSortOrder
        End Get

        'Can be set
        Set(ByVal Value As Short)

            maudtLD(intLIndex).mintSortOrder = Value

            'RaiseEvent
            RaiseEvent UpdateAndCalculate(intLIndex)

        End Set

    End Property

    ''' <summary>
    ''' Same store as SortOrder but without UpdateAndCalculate, for use where no recalculation should fire.
    ''' </summary>
    Public WriteOnly Property SortOrderSet(ByVal intLIndex As Short) As Short

        'Sort Order -- short
        Set(ByVal Value As Short)

            maudtLD(intLIndex).mintSortOrder = Value

        End Set

    End Property

#End Region

#Region "Temperature"

    Public Property VapTemperatureC(ByVal intLIndex As Short) As Double

        Get
            Return maudtLD(intLIndex).mdVapTemp

        End Get

        Set(ByVal Value As Double)

            ' A value of exactly -10000 is ignored: the stored temperature and its flag are left
            ' unchanged.
            If Value = -10000 Then

            Else


                maudtLD(intLIndex).mdVapTemp = Value

                'check to see if temperature was marked true
                'check to see if any temperature has been entered to date if temperature flag has already been set, then nothing happens
                Me.isVapTemperatureF(intLIndex) = True

            End If

            If intLIndex > intTotalZones Then
                intTotalZones = intLIndex
            End If

        End Set

    End Property

    Public Property VapTemperatureF(ByVal intLIndex As Short) As Double
        Get
            Return 32 + (Me.VapTemperatureC(intLIndex) * C1_8)
        End Get

        Set(ByVal Value As Double)
            Me.VapTemperatureC(intLIndex) = (Value - 32) / C1_8
        End Set
    End Property

    Public Property VapTemperatureK(ByVal intLIndex As Short) As Double
        Get
            ' Offset is 273.16. Example: 25 C reads as 298.16 K, and the setter subtracts the same
            ' amount so the round trip is exact.
            Return (Me.VapTemperatureC(intLIndex) + 273.16)
        End Get

        Set(ByVal Value As Double)
            Me.VapTemperatureC(intLIndex) = Value - 273.16
        End Set
    End Property

    Public Property VapTemperature(ByVal intLIndex As Short) As Double

        'Vap temperature at the lumping zone
        'Zone Temperature in degrees AC or F or K depending on the units.
        'Units are specified in the Units Module

        Get

            ' Only IDs 0 (C), 1 (F) and 2 (K) are handled. Any other ID falls through, so the
            ' getter returns 0 and the setter stores nothing but still raises UpdateAndCalculate.
            Select Case moUC.intCurrentTemperatureUnitID

                Case 0
                    Return Me.VapTemperatureC(intLIndex)

                Case 1
                    Return Me.VapTemperatureF(intLIndex)

                Case 2
                    Return Me.VapTemperatureK(intLIndex)

            End Select

        End Get

        Set(ByVal Value As Double)

            With maudtLD(intLIndex)

                Select Case moUC.intCurrentTemperatureUnitID

                    Case 0
                        Me.VapTemperatureC(intLIndex) = Value

                    Case 1
                        ' Same conversions as VapTemperatureF and VapTemperatureK, repeated
                        ' inline. Keep them in step.
                        Me.VapTemperatureC(intLIndex) = (Value - 32) / C1_8

                    Case 2
                        Me.VapTemperatureC(intLIndex) = Value - 273.16

                End Select

            End With

            'RaiseEvent
            RaiseEvent UpdateAndCalculate(intLIndex)

        End Set

    End Property

    Public Property isVapTemperatureF(ByVal intLIndex As Short) As Boolean

        Get
            Return maudtLD(intLIndex).mblnVTemp
        End Get
        'can be set directly
        Set(ByVal value As Boolean)
            maudtLD(intLIndex).mblnVTemp = value
        End Set

    End Property

    Public Property LiqTemperatureC(ByVal intLIndex As Short) As Double

        Get
            Return maudtLD(intLIndex).mdLiqTemp

        End Get

        Set(ByVal Value As Double)

            ' Same -10000 skip as the vapour temperature. This setter does not update
            ' intTotalZones.
            If Value = -10000 Then

            Else
                maudtLD(intLIndex).mdLiqTemp = Value
                'check to see if temperature was marked true
                'check to see if any temperature has been entered to date
                'if temperature flag has already been set, then nothing happens
                Me.isLiqTemperatureF(intLIndex) = True
            End If

        End Set

    End Property

    Public Property LiqTemperatureF(ByVal intLIndex As Short) As Double
        Get
            Return 32 + (Me.LiqTemperatureC(intLIndex) * C1_8)
        End Get

        Set(ByVal Value As Double)
            Me.LiqTemperatureC(intLIndex) = (Value - 32) / C1_8
        End Set
    End Property

    Public Property LiqTemperatureK(ByVal intLIndex As Short) As Double
        Get
            Return (Me.LiqTemperatureC(intLIndex) + 273.16)
        End Get

        Set(ByVal Value As Double)
            Me.LiqTemperatureC(intLIndex) = Value - 273.16
        End Set
    End Property

    Public Property LiqTemperature(ByVal intLIndex As Short) As Double

        'liq temperature at the lumping zone
        'Zone Temperature in degrees AC or F or K depending on the units.
        'Units are specified in the Units Module

        Get

            Select Case moUC.intCurrentTemperatureUnitID

                Case 0
                    Return Me.LiqTemperatureC(intLIndex)

                Case 1
                    Return Me.LiqTemperatureF(intLIndex)

                Case 2
                    Return Me.LiqTemperatureK(intLIndex)

            End Select

        End Get

        Set(ByVal Value As Double)

            Select Case moUC.intCurrentTemperatureUnitID

                Case 0
                    Me.LiqTemperatureC(intLIndex) = Value

                Case 1
                    Me.LiqTemperatureC(intLIndex) = (Value - 32) / C1_8

                Case 2
                    Me.LiqTemperatureC(intLIndex) = Value - 273.16

            End Select

            'RaiseEvent
            RaiseEvent UpdateAndCalculate(intLIndex)

        End Set

    End Property

    Public Property isLiqTemperatureF(ByVal intLIndex As Short) As Boolean

        Get
            Return maudtLD(intLIndex).mblnLTemp
        End Get

        Set(ByVal value As Boolean)
            maudtLD(intLIndex).mblnLTemp = value
        End Set

    End Property

#End Region

#Region "Pressure"

    Public Property PressurePsia(ByVal intLIndex As Short) As Double

        Get
            If maudtLD(intLIndex).mblnPres Then
                Return maudtLD(intLIndex).mdPressure
            Else
                ' With no pressure entered, this returns 14.7 psia (one atmosphere) instead of 0,
                ' so PressureKPa and Pressure never see zero for unset zones.
                Return 14.7
            End If

        End Get

        Set(ByVal Value As Double)

            'Is there a value
            maudtLD(intLIndex).mdPressure = Value
            ' Only a positive pressure counts as entered. Zero or negative makes the getter return
            ' 14.7.
            If Value > 0 Then
                maudtLD(intLIndex).mblnPres = True
            Else
                maudtLD(intLIndex).mblnPres = False
            End If

            If intLIndex > intTotalZones Then
                intTotalZones = intLIndex
            End If

        End Set

    End Property

    Public ReadOnly Property PressureKPa(ByVal intLIndex As Short) As Double

        Get
            ' Example: 14.7 psia / 0.1450376808 = about 101.35 kPa.
            Return (Me.PressurePsia(intLIndex) / 0.1450376808)
        End Get

    End Property

#End Region

End Class
