' Keeps per-zone flow rates and densities for vapor, liquid, oil and water streams, each addressed
' by a Short zone index into an array of per-zone records. Most quantities are layered: a
' base-unit property (kg/h, m3/h or kg/m3) reads or writes the record, and wrapper properties
' divide by a factor from the UConv field to give other units or multiply by it to store.
' Display-unit setters store through the base-unit setter first and then raise UpdateAndCalculate
' for the zone. For vapor and liquid rates, a per-zone flag chooses between a user-entered stored
' value and GetCalculatedValue with a numeric code, and setting the flag calls
' ClearCalculatedValue with that same code. Oil and water keep mass and volume rates linked
' through density, with a pair of flags recording which of the two was entered last.
Option Strict Off
Option Explicit On

Imports VelteRio
Imports AlleRio

Partial Public Class clsLoadings

    ''' <summary>
    ''' Supplies the conversion factors. Every named factor here is used the same way: divide a
    ''' base-unit value by it to read, multiply by it to store. For example, with
    ''' MassRateConversionFactor f, setting VapMassRate to 10 stores 10*f kg/h, and reading it back
    ''' gives 10*f/f = 10.
    ''' </summary>
    Private c07076ef4b6aaaf8656e1dc0320835316 As UConv

    'Raised so that the zone's calculations are updated

    Private c87744e6b82f213e41d7b5957385a4054() As cedcef882293eb22a8244e9f89c37f2cc

#Region "Vapor Stream"
    ''' <summary>
    ''' Base-unit vapor mass rate in kg/h. VapMassRateLbHr's getter and both VapMassRate accessors
    ''' go through it, so they all follow the same flag rule.
    ''' </summary>
    Public Property VapMassRateKgHr(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            With c87744e6b82f213e41d7b5957385a4054(intLIndex)
                ' The stored rate is used only while its flag is set. Otherwise the value comes
                ' from GetCalculatedValue with code 20, the same code passed to
                ' ClearCalculatedValue when the flag is set.
                If .c887cb43e6b15ebcd550df2af17e34897 Then
                    VapMassRateKgHr = .c606b97d4e9b9eb61b363849a47ee77ce
                Else
                    VapMassRateKgHr = GetCalculatedValue(intLIndex, strEqType, 20)
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            With c87744e6b82f213e41d7b5957385a4054(intLIndex)
                .c606b97d4e9b9eb61b363849a47ee77ce = Value
                ' Only a positive value turns the flag on. Zero or a negative value is still
                ' written to the record but the flag goes off, so the next Get ignores it. For
                ' example, setting 0 makes Get return GetCalculatedValue(intLIndex, strEqType,
                ' 20).
                If Value > 0 Then
                    'zone is on and user entered mass rate
                    .c887cb43e6b15ebcd550df2af17e34897 = True
                    ClearCalculatedValue(intLIndex, 20)
                Else
                    'user cleared field
                    .c887cb43e6b15ebcd550df2af17e34897 = False
                End If
            End With

            ' The zone count only grows here. It is raised to this index when the index is above
            ' intTotalZones, and is never lowered.
            If intLIndex > intTotalZones Then intTotalZones = intLIndex
        End Set
    End Property

    ''' <summary>
    ''' Vapor mass rate in lb/h. The getter divides the kg/h result by KgHrtoLbHrCFac, so it returns
    ''' either the stored or the calculated rate depending on the flag.
    ''' </summary>
    Public Property VapMassRateLbHr(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            VapMassRateLbHr = VapMassRateKgHr(intLIndex, strEqType) / c07076ef4b6aaaf8656e1dc0320835316.KgHrtoLbHrCFac
        End Get
        Set(ByVal Value As Double)
            ' Unlike the kg/h setter, this writes the stored field directly. The flag, the
            ' calculated value, intTotalZones and the event are left unchanged, so the new value
            ' is only returned by the getters if the flag is already set.
            With c87744e6b82f213e41d7b5957385a4054(intLIndex)
                .c606b97d4e9b9eb61b363849a47ee77ce = Value * c07076ef4b6aaaf8656e1dc0320835316.KgHrtoLbHrCFac
            End With

        End Set
    End Property

    ''' <summary>
    ''' Vapor mass rate in display units. The setter goes through VapMassRateKgHr, so the
    ''' positive-value flag rule and the intTotalZones update both apply.
    ''' </summary>
    Public Property VapMassRate(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            VapMassRate = VapMassRateKgHr(intLIndex, strEqType) / c07076ef4b6aaaf8656e1dc0320835316.MassRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            VapMassRateKgHr(intLIndex, strEqType) = Value * c07076ef4b6aaaf8656e1dc0320835316.MassRateConversionFactor
            ' Raised only after the new value is stored, so handlers recalculating the zone read
            ' the updated rate.
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    ''' <summary>
    ''' Converts a lb/h figure to display units without reading or writing any zone. A value x
    ''' becomes x*KgHrtoLbHrCFac kg/h, which is then divided by MassRateConversionFactor.
    ''' </summary>
    Public ReadOnly Property VapMassRateDisplayFromLbHr(ByVal VapMassRateLbHr As Double) As Double
        Get
            VapMassRateDisplayFromLbHr = VapMassRateLbHr * c07076ef4b6aaaf8656e1dc0320835316.KgHrtoLbHrCFac / c07076ef4b6aaaf8656e1dc0320835316.MassRateConversionFactor
        End Get

    End Property

    ''' <summary>
    ''' Per-zone unit code, stored and returned as given. None of the conversions in this file read
    ''' it.
    ''' </summary>
    Public Property intVapMassRateUnitcode(ByVal intIndex As Short) As Short
        Get
            intVapMassRateUnitcode = c87744e6b82f213e41d7b5957385a4054(intIndex).cfa27e0990fd5b25bf87c93248e7f2816
        End Get
        Set(ByVal Value As Short)
            c87744e6b82f213e41d7b5957385a4054(intIndex).cfa27e0990fd5b25bf87c93248e7f2816 = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting True clears the calculated value for code 20, so the getter switches to the stored
    ''' rate. Setting False only drops the flag, and the next Get asks GetCalculatedValue for code
    ''' 20 again.
    ''' </summary>
    Public Property isVapMassRateF(ByVal intLIndex As Short) As Boolean
        Get
            isVapMassRateF = c87744e6b82f213e41d7b5957385a4054(intLIndex).c887cb43e6b15ebcd550df2af17e34897
        End Get
        Set(ByVal Value As Boolean)
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c887cb43e6b15ebcd550df2af17e34897 = Value
            If Value = True Then
                ClearCalculatedValue(intLIndex, 20)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Dry vapor mass rate in kg/h. It follows the same pattern as VapMassRateKgHr but with code 29
    ''' and its own stored value and flag.
    ''' </summary>
    Public Property VapDryMassRateKgHr(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            ' A negative index leaves the property before any array access, returning the Double
            ' default of 0.
            If intLIndex < 0 Then Exit Property

            With c87744e6b82f213e41d7b5957385a4054(intLIndex)
                If .cc84b3138b4067b3da37484e34383ecbd Then
                    VapDryMassRateKgHr = .c09d49c4566bb15f05b4c9dfeefcb8a18
                Else
                    VapDryMassRateKgHr = GetCalculatedValue(intLIndex, strEqType, 29)
                End If
            End With
            ' In this property it is the getter, not the setter, that raises intTotalZones, so
            ' merely reading a higher zone index grows the count.
            If intLIndex > intTotalZones Then intTotalZones = intLIndex
        End Get
        Set(ByVal Value As Double)
            With c87744e6b82f213e41d7b5957385a4054(intLIndex)
                .c09d49c4566bb15f05b4c9dfeefcb8a18 = Value
                ' A positive value sets the flag and clears the calculated value for code 29. Zero
                ' or a negative value is stored but turns the flag off.
                If Value > 0 Then
                    'zone is on and user entered mass rate
                    .cc84b3138b4067b3da37484e34383ecbd = True
                    ClearCalculatedValue(intLIndex, 29)
                Else
                    'user cleared field
                    .cc84b3138b4067b3da37484e34383ecbd = False
                End If
            End With

        End Set
    End Property

    ''' <summary>
    ''' Unlike VapMassRateLbHr, this setter goes through the kg/h setter, so the flag and
    ''' ClearCalculatedValue respond to the converted value.
    ''' </summary>
    Public Property VapDryMassRateLbHr(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get

            VapDryMassRateLbHr = VapDryMassRateKgHr(intLIndex, strEqType) / c07076ef4b6aaaf8656e1dc0320835316.KgHrtoLbHrCFac
        End Get
        Set(ByVal Value As Double)

            VapDryMassRateKgHr(intLIndex, strEqType) = Value * c07076ef4b6aaaf8656e1dc0320835316.KgHrtoLbHrCFac
        End Set
    End Property

    ''' <summary>
    ''' Display-unit dry vapor mass rate. The value is stored through VapDryMassRateKgHr before
    ''' UpdateAndCalculate is raised.
    ''' </summary>
    Public Property VapDryMassRate(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            VapDryMassRate = VapDryMassRateKgHr(intLIndex, strEqType) / c07076ef4b6aaaf8656e1dc0320835316.MassRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            VapDryMassRateKgHr(intLIndex, strEqType) = Value * c07076ef4b6aaaf8656e1dc0320835316.MassRateConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    ''' <summary>
    ''' Read-only. The flag changes only when a value is written through VapDryMassRateKgHr or its
    ''' wrappers.
    ''' </summary>
    Public ReadOnly Property isVapDryMassRateF(ByVal intLIndex As Short) As Boolean
        Get
            isVapDryMassRateF = c87744e6b82f213e41d7b5957385a4054(intLIndex).cc84b3138b4067b3da37484e34383ecbd
        End Get
    End Property

#End Region


#Region "Liquid Stream"
    ''' <summary>
    ''' Base-unit liquid mass rate in kg/h. Unlike the vapor rates, the result can also depend on
    ''' strEqType and on the oil and water flags.
    ''' </summary>
    Public Property LiqMassRateKgHr(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            With c87744e6b82f213e41d7b5957385a4054(intLIndex)
                ' The stored value is returned when the flag is set, and also for
                ' PropertyName.Stream_LiqMasFlow_ndx whatever the flag says.
                If .cf66fc9decac9b50703c287154258a64d Or strEqType = PropertyName.Stream_LiqMasFlow_ndx Then
                    LiqMassRateKgHr = .c7a6cc4c91b8d87ff7cc05ca5090f93a1
                ElseIf strEqType = PropertyName.Plant_LndFlow_ndx And (isOilMassRateF(intLIndex) Or isOilVolRateF(intLIndex)) Then
                    LiqMassRateKgHr = OilMassRateKgHr(intLIndex) + WaterMassRateDPVKgHr(intLIndex)
                Else
                    ' Otherwise the rate comes from GetCalculatedValue with code 30.
                    LiqMassRateKgHr = GetCalculatedValue(intLIndex, strEqType, 30)
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            With c87744e6b82f213e41d7b5957385a4054(intLIndex)
                .c7a6cc4c91b8d87ff7cc05ca5090f93a1 = Value
                ' A positive value sets the flag and clears code 30. For Stream_LiqMasFlow_ndx,
                ' zero or a negative value leaves the flag as it was, while other equation types
                ' turn it off.
                If Value > 0 Then
                    'zone is on and user entered mass rate
                    .cf66fc9decac9b50703c287154258a64d = True
                    ClearCalculatedValue(intLIndex, 30)
                ElseIf strEqType <> PropertyName.Stream_LiqMasFlow_ndx Then
                    'user cleared field
                    .cf66fc9decac9b50703c287154258a64d = False
                End If
            End With

            If intLIndex > intTotalZones Then intTotalZones = intLIndex
        End Set
    End Property

    ''' <summary>
    ''' Liquid mass rate in lb/h. The getter converts the kg/h result, so all the strEqType branches
    ''' above still apply.
    ''' </summary>
    Public Property LiqMassRateLbHr(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            LiqMassRateLbHr = LiqMassRateKgHr(intLIndex, strEqType) / c07076ef4b6aaaf8656e1dc0320835316.KgHrtoLbHrCFac
        End Get
        Set(ByVal Value As Double)
            ' Writes the stored field directly. The flag, code 30, intTotalZones and the event are
            ' left unchanged.
            With c87744e6b82f213e41d7b5957385a4054(intLIndex)
                .c7a6cc4c91b8d87ff7cc05ca5090f93a1 = Value * c07076ef4b6aaaf8656e1dc0320835316.KgHrtoLbHrCFac
            End With

        End Set
    End Property

    ''' <summary>
    ''' Display-unit liquid mass rate. The value is stored through LiqMassRateKgHr, passing the same
    ''' strEqType, before UpdateAndCalculate is raised.
    ''' </summary>
    Public Property LiqMassRate(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            LiqMassRate = LiqMassRateKgHr(intLIndex, strEqType) / c07076ef4b6aaaf8656e1dc0320835316.MassRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            LiqMassRateKgHr(intLIndex, strEqType) = Value * c07076ef4b6aaaf8656e1dc0320835316.MassRateConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    ''' <summary>
    ''' Same lb/h-to-display conversion as VapMassRateDisplayFromLbHr. It touches no zone data.
    ''' </summary>
    Public ReadOnly Property LiqMassRateDisplayFromLbHr(ByVal pLiqMassRateLbHr As Double) As Double
        Get
            LiqMassRateDisplayFromLbHr = pLiqMassRateLbHr * c07076ef4b6aaaf8656e1dc0320835316.KgHrtoLbHrCFac / c07076ef4b6aaaf8656e1dc0320835316.MassRateConversionFactor
        End Get

    End Property

    Public Property intLiqMassRateUnitcode(ByVal intIndex As Short) As Short
        Get
            intLiqMassRateUnitcode = c87744e6b82f213e41d7b5957385a4054(intIndex).cb6c57a072ac047530a2ff96aa7e87ec2
        End Get
        Set(ByVal Value As Short)
            c87744e6b82f213e41d7b5957385a4054(intIndex).cb6c57a072ac047530a2ff96aa7e87ec2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting True clears the calculated value for code 30. Setting False only drops the flag.
    ''' </summary>
    Public Property isLiqMassRateF(ByVal intLIndex As Short) As Boolean
        Get
            isLiqMassRateF = c87744e6b82f213e41d7b5957385a4054(intLIndex).cf66fc9decac9b50703c287154258a64d
        End Get
        Set(ByVal Value As Boolean)
            c87744e6b82f213e41d7b5957385a4054(intLIndex).cf66fc9decac9b50703c287154258a64d = Value
            If Value = True Then
                ClearCalculatedValue(intLIndex, 30)
            End If
        End Set
    End Property

#End Region


#Region "Oil Stream"

    ''' <summary>
    ''' Oil mass rate in kg/h. If the oil volume rate was entered last, the mass is derived as
    ''' volume times density. For example, 2 m3/h at 850 kg/m3 gives 1700 kg/h.
    ''' </summary>
    Public Property OilMassRateKgHr(ByVal intLIndex As Short) As Double
        Get
            If c87744e6b82f213e41d7b5957385a4054(intLIndex).c10bf5a7db18c6f66f5744178bcafa660 = True Then
                ' No endless recursion here: the volume setter clears the mass flag, so
                ' OilVolRateM3Hr returns its stored volume instead of calling back into this
                ' getter.
                OilMassRateKgHr = OilVolRateM3Hr(intLIndex) * OilDensKgM3(intLIndex)
            Else
                OilMassRateKgHr = c87744e6b82f213e41d7b5957385a4054(intLIndex).ca40247663fabe4feadba9fe21b9515e4
            End If
        End Get
        Set(ByVal Value As Double)
            ' Storing a mass rate marks mass as the entered quantity and clears the volume flag.
            ' The mass and volume flags are kept opposite once either has been set.
            c87744e6b82f213e41d7b5957385a4054(intLIndex).ca40247663fabe4feadba9fe21b9515e4 = Value
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c10bf5a7db18c6f66f5744178bcafa660 = False
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c7421bb7dfb14b379f911c611faa71848 = True
            If intLIndex > intTotalZones Then intTotalZones = intLIndex
        End Set
    End Property

    Public Property OilMassRate(ByVal intLIndex As Short) As Double
        Get
            OilMassRate = OilMassRateKgHr(intLIndex) / c07076ef4b6aaaf8656e1dc0320835316.MassRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            OilMassRateKgHr(intLIndex) = Value * c07076ef4b6aaaf8656e1dc0320835316.MassRateConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public ReadOnly Property isOilMassRateF(ByVal intLIndex As Short) As Boolean
        Get
            isOilMassRateF = c87744e6b82f213e41d7b5957385a4054(intLIndex).c7421bb7dfb14b379f911c611faa71848
        End Get
    End Property

    ''' <summary>
    ''' Density is stored as given, with no event. OilMassRateKgHr and OilVolRateM3Hr read it, so a
    ''' new density changes whichever rate is derived.
    ''' </summary>
    Public Property OilDensKgM3(ByVal intLIndex As Short) As Double
        Get
            OilDensKgM3 = c87744e6b82f213e41d7b5957385a4054(intLIndex).c49e0e5d692505f284fba5cbff39d1e51
        End Get
        Set(ByVal Value As Double)
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c49e0e5d692505f284fba5cbff39d1e51 = Value
            If intLIndex > intTotalZones Then intTotalZones = intLIndex
        End Set
    End Property

    ''' <summary>
    ''' Display-unit oil density, using LiqDensityConversionFactor. The event is raised after the
    ''' kg/m3 value is stored.
    ''' </summary>
    Public Property OilDens(ByVal intLIndex As Short) As Double
        Get
            OilDens = OilDensKgM3(intLIndex) / c07076ef4b6aaaf8656e1dc0320835316.LiqDensityConversionFactor
        End Get
        Set(ByVal Value As Double)
            OilDensKgM3(intLIndex) = Value * c07076ef4b6aaaf8656e1dc0320835316.LiqDensityConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public Property OilVolRateM3Hr(ByVal intLIndex As Short) As Double
        Get
            ' The volume is derived from mass only when mass was entered last and the density is
            ' positive. For example, 1700 kg/h / 850 kg/m3 = 2 m3/h. With a zero or negative
            ' density, the stored volume is returned instead of dividing.
            If c87744e6b82f213e41d7b5957385a4054(intLIndex).c7421bb7dfb14b379f911c611faa71848 = True And OilDensKgM3(intLIndex) > 0 Then
                OilVolRateM3Hr = OilMassRateKgHr(intLIndex) / OilDensKgM3(intLIndex)
            Else
                OilVolRateM3Hr = c87744e6b82f213e41d7b5957385a4054(intLIndex).cbaad80b3f9bf7efdd58dd3bf0f55ce1e
            End If
        End Get
        Set(ByVal Value As Double)
            ' Storing a volume rate marks volume as the entered quantity and clears the mass flag,
            ' the mirror of the mass setter.
            c87744e6b82f213e41d7b5957385a4054(intLIndex).cbaad80b3f9bf7efdd58dd3bf0f55ce1e = Value
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c10bf5a7db18c6f66f5744178bcafa660 = True
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c7421bb7dfb14b379f911c611faa71848 = False
            If intLIndex > intTotalZones Then intTotalZones = intLIndex
        End Set
    End Property

    ''' <summary>
    ''' Display-unit oil volume rate, using LiqVolRateConversionFactor. It is stored through
    ''' OilVolRateM3Hr, which sets the volume flag, before the event is raised.
    ''' </summary>
    Public Property OilVolRate(ByVal intLIndex As Short) As Double
        Get
            OilVolRate = OilVolRateM3Hr(intLIndex) / c07076ef4b6aaaf8656e1dc0320835316.LiqVolRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            OilVolRateM3Hr(intLIndex) = Value * c07076ef4b6aaaf8656e1dc0320835316.LiqVolRateConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public ReadOnly Property isOilVolRateF(ByVal intLIndex As Short) As Boolean
        Get
            isOilVolRateF = c87744e6b82f213e41d7b5957385a4054(intLIndex).c10bf5a7db18c6f66f5744178bcafa660
        End Get
    End Property

#End Region


#Region "Water Stream"

    ''' <summary>
    ''' Water mass rate in kg/h, with the same mass/volume/density linking as oil but using its own
    ''' fields and flags.
    ''' </summary>
    Public Property WaterMassRateDPVKgHr(ByVal intLIndex As Short) As Double
        Get
            If c87744e6b82f213e41d7b5957385a4054(intLIndex).cb1ac23d5fb1c82b5866585f81730209f = True Then
                WaterMassRateDPVKgHr = WaterVolRateDPVM3Hr(intLIndex) * WaterDensDPVKgM3(intLIndex)
            Else
                WaterMassRateDPVKgHr = c87744e6b82f213e41d7b5957385a4054(intLIndex).c11960c131f614ac1c645bbead2f47bf1
            End If
        End Get
        Set(ByVal Value As Double)
            ' Storing a mass marks mass as entered and clears the water volume flag.
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c11960c131f614ac1c645bbead2f47bf1 = Value
            c87744e6b82f213e41d7b5957385a4054(intLIndex).cb1ac23d5fb1c82b5866585f81730209f = False
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c1c5da6f4da8a7c58cb8f882b57b2731c = True
            If intLIndex > intTotalZones Then intTotalZones = intLIndex
        End Set
    End Property

    Public Property WaterMassRateDPV(ByVal intLIndex As Short) As Double
        Get
            WaterMassRateDPV = WaterMassRateDPVKgHr(intLIndex) / c07076ef4b6aaaf8656e1dc0320835316.MassRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            WaterMassRateDPVKgHr(intLIndex) = Value * c07076ef4b6aaaf8656e1dc0320835316.MassRateConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public ReadOnly Property isWaterMassRateDPVF(ByVal intLIndex As Short) As Boolean
        Get
            isWaterMassRateDPVF = c87744e6b82f213e41d7b5957385a4054(intLIndex).c1c5da6f4da8a7c58cb8f882b57b2731c
        End Get
    End Property

    ''' <summary>
    ''' The volume is derived as mass divided by density only when mass was entered last and the
    ''' density is positive. Otherwise the stored volume is returned.
    ''' </summary>
    Public Property WaterVolRateDPVM3Hr(ByVal intLIndex As Short) As Double
        Get
            If c87744e6b82f213e41d7b5957385a4054(intLIndex).c1c5da6f4da8a7c58cb8f882b57b2731c = True And WaterDensDPVKgM3(intLIndex) > 0 Then
                WaterVolRateDPVM3Hr = WaterMassRateDPVKgHr(intLIndex) / WaterDensDPVKgM3(intLIndex)
            Else
                WaterVolRateDPVM3Hr = c87744e6b82f213e41d7b5957385a4054(intLIndex).c361726037eba118a72391bb906fe90d0
            End If
        End Get
        Set(ByVal Value As Double)
            ' Storing a volume sets the water volume flag and clears the mass flag, so
            ' WaterMassRateDPVKgHr derives mass from this volume.
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c361726037eba118a72391bb906fe90d0 = Value
            c87744e6b82f213e41d7b5957385a4054(intLIndex).cb1ac23d5fb1c82b5866585f81730209f = True
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c1c5da6f4da8a7c58cb8f882b57b2731c = False
            If intLIndex > intTotalZones Then intTotalZones = intLIndex
        End Set
    End Property

    Public Property WaterVolRateDPV(ByVal intLIndex As Short) As Double
        Get
            WaterVolRateDPV = WaterVolRateDPVM3Hr(intLIndex) / c07076ef4b6aaaf8656e1dc0320835316.LiqVolRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            WaterVolRateDPVM3Hr(intLIndex) = Value * c07076ef4b6aaaf8656e1dc0320835316.LiqVolRateConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public ReadOnly Property isWaterVolRateDPVF(ByVal intLIndex As Short) As Boolean
        Get
            isWaterVolRateDPVF = c87744e6b82f213e41d7b5957385a4054(intLIndex).cb1ac23d5fb1c82b5866585f81730209f
        End Get
    End Property

    ''' <summary>
    ''' Water density, stored without raising the event. Both water rate getters read it.
    ''' </summary>
    Public Property WaterDensDPVKgM3(ByVal intLIndex As Short) As Double
        Get
            WaterDensDPVKgM3 = c87744e6b82f213e41d7b5957385a4054(intLIndex).cb1928c33717abe555287f34fd963d763
        End Get
        Set(ByVal Value As Double)
            c87744e6b82f213e41d7b5957385a4054(intLIndex).cb1928c33717abe555287f34fd963d763 = Value
            If intLIndex > intTotalZones Then intTotalZones = intLIndex
        End Set
    End Property

    Public Property WaterDensDPV(ByVal intLIndex As Short) As Double
        Get
            WaterDensDPV = WaterDensDPVKgM3(intLIndex) / c07076ef4b6aaaf8656e1dc0320835316.LiqDensityConversionFactor
        End Get
        Set(ByVal Value As Double)
            WaterDensDPVKgM3(intLIndex) = Value * c07076ef4b6aaaf8656e1dc0320835316.LiqDensityConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Vapor volume rate in m3/h, using the stored value and flag or GetCalculatedValue with code
    ''' 22.
    ''' </summary>
    Public Property VapVolRateM3Hr(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            With c87744e6b82f213e41d7b5957385a4054(intLIndex)
                If .ce59f1f139da581c8c416029366c4e13b Then
                    ' Use Flag
                    VapVolRateM3Hr = .ce4a0afc7af3bdbcf11c742c7d46b71a3
                Else
                    VapVolRateM3Hr = GetCalculatedValue(intLIndex, strEqType, 22)
                End If
            End With

        End Get
        Set(ByVal Value As Double)
            With c87744e6b82f213e41d7b5957385a4054(intLIndex)
                .ce4a0afc7af3bdbcf11c742c7d46b71a3 = Value
                ' Only an exact zero turns the flag off. Any other value, including a negative
                ' one, sets it and clears code 22. This differs from the mass-rate setters, which
                ' require a positive value.
                If Value = 0 Then
                    .ce59f1f139da581c8c416029366c4e13b = False
                Else
                    .ce59f1f139da581c8c416029366c4e13b = True
                    ClearCalculatedValue(intLIndex, 22)
                End If
            End With
            If intLIndex > intTotalZones Then intTotalZones = intLIndex
        End Set
    End Property

    ''' <summary>
    ''' Vapor volume rate in ft3/s, obtained by dividing the m3/h result by M3HtoFt3SCFac.
    ''' </summary>
    Public ReadOnly Property VapVolRateFt3S(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            VapVolRateFt3S = VapVolRateM3Hr(intLIndex, strEqType) / c07076ef4b6aaaf8656e1dc0320835316.M3HtoFt3SCFac
        End Get

    End Property

    ''' <summary>
    ''' Dividing by 3600 turns per-hour into per-second. For example, 7200 m3/h gives 2 m3/s.
    ''' </summary>
    Public ReadOnly Property VapVolRateM3S(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            VapVolRateM3S = VapVolRateM3Hr(intLIndex, strEqType) / 3600
        End Get

    End Property

    ''' <summary>
    ''' Multiplies the ft3/s value back by 3600, giving the m3/h rate divided by M3HtoFt3SCFac and
    ''' then scaled to per hour.
    ''' </summary>
    Public ReadOnly Property VapVolRateFt3Hr(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            VapVolRateFt3Hr = VapVolRateFt3S(intLIndex, strEqType) * 3600

        End Get

    End Property

    Public Property VapVolRate(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            ' For PropertyName.Stream_LiqVolFlow_ndx both the getter and the setter use
            ' LiqVolRateConversionFactor, so a value entered in liquid volume units reads back
            ' unchanged in those units.
            If strEqType = PropertyName.Stream_LiqVolFlow_ndx Then 'User can enter vapor rate in Liquid Volume Flow Units
                VapVolRate = VapVolRateM3Hr(intLIndex, strEqType) / c07076ef4b6aaaf8656e1dc0320835316.LiqVolRateConversionFactor
            Else
                VapVolRate = VapVolRateM3Hr(intLIndex, strEqType) / c07076ef4b6aaaf8656e1dc0320835316.VapVolRateConversionFactor
            End If
        End Get
        Set(ByVal Value As Double)
            If strEqType = PropertyName.Stream_LiqVolFlow_ndx Then
                VapVolRateM3Hr(intLIndex, strEqType) = Value * c07076ef4b6aaaf8656e1dc0320835316.LiqVolRateConversionFactor
            Else
                VapVolRateM3Hr(intLIndex, strEqType) = Value * c07076ef4b6aaaf8656e1dc0320835316.VapVolRateConversionFactor
            End If
            ' Raised for both unit branches, after the m3/h value is stored.
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public Property intVapVolRateUnitcode(ByVal intIndex As Short) As Short
        Get
            intVapVolRateUnitcode = c87744e6b82f213e41d7b5957385a4054(intIndex).c7c16815e7746c9a93712c0d4a5fb8957
        End Get
        Set(ByVal Value As Short)
            c87744e6b82f213e41d7b5957385a4054(intIndex).c7c16815e7746c9a93712c0d4a5fb8957 = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting True clears the calculated value for code 22. Setting False only drops the flag.
    ''' </summary>
    Public Property isVapVolRateF(ByVal intLIndex As Short) As Boolean
        Get
            isVapVolRateF = c87744e6b82f213e41d7b5957385a4054(intLIndex).ce59f1f139da581c8c416029366c4e13b
        End Get
        Set(ByVal value As Boolean)
            c87744e6b82f213e41d7b5957385a4054(intLIndex).ce59f1f139da581c8c416029366c4e13b = value
            If value = True Then
                ClearCalculatedValue(intLIndex, 22)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Per-zone unit code, stored and returned as given. No conversion in this file reads it.
    ''' </summary>
    Public Property intVapStdRateUnitcode(ByVal intIndex As Short) As Short
        Get
            intVapStdRateUnitcode = c87744e6b82f213e41d7b5957385a4054(intIndex).cfd54c45fdc5e34145f03b4420eb86b34
        End Get
        Set(ByVal Value As Short)
            c87744e6b82f213e41d7b5957385a4054(intIndex).cfd54c45fdc5e34145f03b4420eb86b34 = Value
        End Set
    End Property

    ''' <summary>
    ''' Dry vapor volume rate in m3/h. The getter uses its own stored value and flag in the record
    ''' array, or GetCalculatedValue with code 151.
    ''' </summary>
    Public Property VapDryVolRateM3Hr(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            With c87744e6b82f213e41d7b5957385a4054(intLIndex)
                If .ce97e92ebd62f5b2ab981e9677d27710d Then
                    ' Use Flag
                    VapDryVolRateM3Hr = .cef87da2a696a675d5a3ac602fa64162f
                Else
                    ' The setter below stores the value and its flag. With the flag clear the value
                    ' comes from code 151.
                    VapDryVolRateM3Hr = GetCalculatedValue(intLIndex, strEqType, 151)
                End If
            End With
        End Get
        'Set the value above
        Set(ByVal Value As Double)

            maudtLD(intLIndex).mdVapVolRateM3Hr = Value

            'Need to set file open flag
            If Value = 0 Then
                maudtLD(intLIndex).mbIsVapVolRateOpen = False
            Else
                ' Any nonzero value, including a negative one, sets mbIsVapVolRateOpen and calls
                ' ClearCalculatedValue with KD.eWater. Only an exact zero clears the flag.
                maudtLD(intLIndex).mbIsVapVolRateOpen = True
                'set up file flag arrays
                Call ClearCalculatedValue(intLIndex, KD.eWater)
            End If

            ' A write to an index above intTotalZones lifts intTotalZones to that index.
            If intLIndex > intTotalZones Then
                intTotalZones = intLIndex
            End If

        End Set

    End Property

End Class
