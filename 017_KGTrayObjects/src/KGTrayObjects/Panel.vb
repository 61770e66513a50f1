' Holds the geometry and layout inputs of one tray panel and works out a default for any input the
' user has not fixed. Many inputs are kept in a Param pair of value plus Manual flag. Public
' setters take display units, convert them through UConv into metric storage, mark a positive
' value as manual, and raise UnitsUpdate, EscAreaUpdate or TrayGeomUpdate. The silent ...Set
' variants do the same without an event, and the Set... variants let calculation code write a
' value only while it is not manual. Setting one member of a dependent group, such as open area,
' unit count, unit density and pitch, clears the Manual flags of the others so they are derived
' from it. DeleteDesignParameters puts most of this state back to its calculated defaults.
Imports VelteRio
Imports AlleRio
Imports System.Math
Namespace KGTrayObjects
Public Class Panel


#Region "Declarations"
    ''' <summary>
    ''' Each panel has its own helper instances. Every unit conversion in this class multiplies or
    ''' divides by a UConv factor, and TrayFunc.SgmAreaCalc and SgmLgtCalc are fed the tower
    ''' diameter, a weir distance and the wall distance.
    ''' </summary>
    Dim UConv As New UConv
    Dim TrayFunc As New TrayFunc
    ''' <summary>
    ''' Pairs a stored value with a Manual flag. When Manual is true the user has fixed Value, and
    ''' getters must return it instead of a computed default. When it is false, calculation code may
    ''' overwrite Value through the matching Set... property.
    ''' </summary>
    Private Structure Param
        Dim Value As Double
        Dim Manual As Boolean
    End Structure
    ''' <summary>
    ''' UnitsUpdate is raised by the public setters of unit, area, pitch, push, louvre and MSD
    ''' inputs. EscAreaUpdate is raised by the Nye insert setters, and TrayGeomUpdate by the
    ''' clamping bar, flow ratio and heavys setters. ResetDistribution is raised only after the user
    ''' confirms a reset when a flow percentage of zero is entered.
    ''' </summary>
    Public Event UnitsUpdate()
    Public Event EscAreaUpdate()
    Public Event TrayGeomUpdate()
    Public Event ResetDistribution()

    ''' <summary>
    ''' Seeds the Nye hole diameters, the design-zone flag, the MSD bottom opening and the heavys
    ''' share. The face diameter of 0.013 is stored without Manual, so its getter returns its own
    ''' 0.013 constant anyway. A bottom diameter of 0 makes NyeBtmHoleDiaM fall back to 0.019, and
    ''' an MSD percentage of 0 lets MSDpctBtmOpen fall back to 20 unless a design-zone value
    ''' applies.
    ''' </summary>
    Public Sub New()
        _NyeFaceHoleDia.Value = 0.013
        _NyeBtmHoleDia.Value = 0
        _DesignZone = False
        _MSDpctBtmOpen.Value = 0
        _pctHeavys = 0
    End Sub
#End Region


#Region "Type"
    ''' <summary>
    ''' Read by WeirPrjLgtFt, where only type 1 can use a stored projected length, and by
    ''' ChordLgtOutletM, where 1 and 4 pick Chord1Lgt and every other value picks Chord2Lgt. Any
    ''' Short is accepted without a range check.
    ''' </summary>
    Public Property intType() As Short
        Get
            Return _intType
        End Get
        Set(ByVal Value As Short)
            _intType = Value
        End Set
    End Property
    'closed pan types
    'Type:1 Downcomer in and out/extrance connected by a tunnel
    'Type:2 Downcomer in and out/extrance on different levels 
    Dim _intType As Short

#End Region

#Region "Flow Path Length"
    ''' <summary>
    ''' Always based on WidthM, even when a manual flow path length has been entered. FlowPathLgtFt
    ''' follows FlowPathLgtM and so honours the manual value.
    ''' </summary>
    Public ReadOnly Property FlowPathLgtFullFt() As Double
        Get
            Return WidthM / UConv.MtoFtCFac
        End Get
    End Property
    Public ReadOnly Property FlowPathLgtFt() As Double
        Get
            Return FlowPathLgtM / UConv.MtoFtCFac
        End Get
    End Property
    ''' <summary>
    ''' Returns the manual value when one exists, otherwise WidthM. For example, with a 1.2 m width,
    ''' entering 1.0 makes the getter return 1.0, and entering 0 afterwards returns 1.2 again. A
    ''' nonpositive input only clears the flag; the old value stays in the field but is ignored.
    ''' </summary>
    Public Property FlowPathLgtM() As Double
        Get
            If _FlowPathLgt.Manual Then Return _FlowPathLgt.Value
            Return WidthM
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                _FlowPathLgt.Manual = True
                _FlowPathLgt.Value = Value
            Else
                _FlowPathLgt.Manual = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Display-unit wrapper around FlowPathLgtM. The value is multiplied into metres before
    ''' UnitsUpdate fires, so listeners that read back see the new length.
    ''' </summary>
    Public Property FlowPathLgt() As Double
        Get
            Return FlowPathLgtM / UConv.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            FlowPathLgtM = Value * UConv.LengthConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Exposes the Manual flag for the UI. The is...F properties throughout the class do the same
    ''' for their Param fields.
    ''' </summary>
    Public ReadOnly Property isFlowPathLgtF() As Boolean
        Get
            Return _FlowPathLgt.Manual
        End Get
    End Property
    Dim _FlowPathLgt As Param
#End Region

#Region "Active Area"
    ''' <summary>
    ''' Converts to and from display area units around GrossActiveAreaM2. UnitsUpdate is raised only
    ''' after the metric value has been stored.
    ''' </summary>
    Public Property GrossActiveArea() As Double
        Get
            Return GrossActiveAreaM2 / UConv.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            GrossActiveAreaM2 = Value * UConv.AreaConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    Public ReadOnly Property GrossActiveAreaSqFt() As Double
        Get
            Return GrossActiveAreaM2 / UConv.M2toFt2CFac
        End Get
    End Property
    ''' <summary>
    ''' Resolves in three steps. A manual value wins. Otherwise, when nothing is stored or
    ''' WallDistanceM is positive, the area is computed from the tower diameter and the weir
    ''' distances. Otherwise the value written through SetGrossActiveAreaM2 is returned. A positive
    ''' wall distance therefore overrides a stored calculated value.
    ''' </summary>
    Public Property GrossActiveAreaM2() As Double
        Get
            If _GrossActiveAreaM2.Manual Then
                Return _GrossActiveAreaM2.Value
            ElseIf _GrossActiveAreaM2.Value = 0 Or WallDistanceM > 0 Then
                ' The computed branch needs both a positive _TwrDia and a positive WidthM. If
                ' either is missing, the area is 0 instead of a call into TrayFunc.
                If _TwrDia > 0 And WidthM > 0 Then
                    ' With no entry-to-weir distance, one call with WidthM is enough. Otherwise
                    ' the band between EtoWDistM and EtoWDistM + WidthM is the difference of two
                    ' calls. For example, distances 0.3 and 1.0 give SgmAreaCalc(d, 1.3, w) minus
                    ' SgmAreaCalc(d, 0.3, w).
                    If EtoWDistM = 0 Then
                        Return TrayFunc.SgmAreaCalc(_TwrDia, WidthM, WallDistanceM)
                    Else
                        Return TrayFunc.SgmAreaCalc(_TwrDia, EtoWDistM + WidthM, WallDistanceM) - TrayFunc.SgmAreaCalc(_TwrDia, EtoWDistM, WallDistanceM)
                    End If
                Else
                    Return 0
                End If
            Else
                Return _GrossActiveAreaM2.Value
            End If
        End Get
        Set(ByVal Value As Double)
            ' A positive value becomes manual. Zero or a negative value clears both the flag and
            ' the value, so the next read takes the computed branch, because a stored 0 qualifies
            ' for it.
            If Value > 0 Then
                _GrossActiveAreaM2.Manual = True
                _GrossActiveAreaM2.Value = Value
            Else
                _GrossActiveAreaM2.Manual = False
                _GrossActiveAreaM2.Value = 0
            End If
        End Set
    End Property
    ''' <summary>
    ''' Lets calculation code store its result without marking it manual. It is ignored while the
    ''' user has fixed the area. The stored value is only returned while WallDistanceM is not
    ''' positive.
    ''' </summary>
    WriteOnly Property SetGrossActiveAreaM2() As Double
        Set(ByVal Value As Double)
            If Not _GrossActiveAreaM2.Manual Then _GrossActiveAreaM2.Value = Value
        End Set
    End Property
    Public ReadOnly Property PlateArea() As Double
        Get
            Return PlateAreaM2 / UConv.AreaConversionFactor
        End Get
    End Property
    Public Property PlateAreaM2() As Double
        Get
            Return _PlateAreaM2
        End Get
        Set(ByVal Value As Double)
            _PlateAreaM2 = Value
        End Set
    End Property
    ''' <summary>
    ''' Only a calculated area on a panel with a plate in the downcomer is corrected. The net area
    ''' is gross minus plate area. If the plate exceeds a quarter of that net area, the result
    ''' becomes 1.25 times the net area. Example: gross 10 m2 and plate 3 m2 give net 7; 3 &gt;
    ''' 1.75, so 8.75 m2 is used. With a 1 m2 plate, net is 9 and 1 is not above 2.25, so the gross
    ''' 10 m2 is kept. Both results are converted to square feet.
    ''' </summary>
    Public ReadOnly Property CorrectedActiveAreaSqFt() As Double
        Get
            Dim Area As Double = GrossActiveAreaM2 / UConv.M2toFt2CFac
            If Not _GrossActiveAreaM2.Manual And isPlateinDC Then
                Dim NetArea As Double = GrossActiveAreaM2 - PlateAreaM2
                If PlateAreaM2 > 0.25 * NetArea Then
                    Area = 1.25 * (NetArea / UConv.M2toFt2CFac)
                End If
            End If
            Return Area
        End Get
    End Property
    Public ReadOnly Property isActiveAreaF() As Boolean
        Get
            Return _GrossActiveAreaM2.Manual
        End Get
    End Property
    Public Property rtActiveArea() As Double
        Get
            Return _rtActiveArea
        End Get
        Set(ByVal Value As Double)
            _rtActiveArea = Value
        End Set
    End Property
    Public Property HoleAreaSqFt() As Double
        Get
            Return _HoleAreaSqFt
        End Get
        Set(ByVal Value As Double)
            _HoleAreaSqFt = Value
        End Set
    End Property
    Dim _GrossActiveAreaM2 As Param
    Dim _PlateAreaM2, _rtActiveArea, _HoleAreaSqFt As Double
#End Region

#Region "Open Area"
    ''' <summary>
    ''' Display-unit wrapper around OpenAreaM2. The metric value is stored before UnitsUpdate is
    ''' raised.
    ''' </summary>
    Public Property OpenArea() As Double
        Get
            Return OpenAreaM2 / UConv.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            OpenAreaM2 = Value * UConv.AreaConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    Public ReadOnly Property OpenAreaSqFt() As Double
        Get
            Return OpenAreaM2 / UConv.M2toFt2CFac
        End Get
    End Property
    ''' <summary>
    ''' Returns only the stored value; nothing is computed here. Any open area that is not manual
    ''' must be written by outside code through SetOpenAreaM2.
    ''' </summary>
    Public Property OpenAreaM2() As Double
        Get
            Return _OpenAreaM2.Value
        End Get
        Set(ByVal Value As Double)
            ' A positive open area becomes the manual input and releases the percentage, so the
            ' absolute and the percentage open area are never manual together. A nonpositive value
            ' only clears the flag and keeps the old value readable.
            If Value > 0 Then
                _OpenAreaM2.Manual = True
                _pctOpenArea.Manual = False
                _OpenAreaM2.Value = Value
                ' This condition equals Not _isFixedValves Or _NetRiseF. On fixed-valve panels
                ' without net rise, the unit counts and densities stay as entered. Otherwise they
                ' are released for recalculation from the open area. Bubble cap panels keep their
                ' pitches manual in either case.
                If Not _isFixedValves Or (_isFixedValves And _NetRiseF) Then
                    _Units.Manual = False
                    _UnitsFP.Manual = False
                    _UnitsDensM2.Manual = False
                    _UnitsDensFPM2.Manual = False
                    If Not _BubbleCapTrayL Then
                        _Pitch.Manual = False
                        _PitchFP.Manual = False
                    End If
                End If
            Else
                _OpenAreaM2.Manual = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Used by calculation code. It writes only while the open area is not user-fixed and never
    ''' sets the Manual flag.
    ''' </summary>
    WriteOnly Property SetOpenAreaM2() As Double
        Set(ByVal Value As Double)
            If Not _OpenAreaM2.Manual Then _OpenAreaM2.Value = Value
        End Set
    End Property
    ''' <summary>
    ''' Writes the flag directly without releasing any dependent input, unlike the OpenAreaM2
    ''' setter.
    ''' </summary>
    Public Property isOpenAreaF() As Boolean
        Get
            Return _OpenAreaM2.Manual
        End Get
        Set(ByVal Value As Boolean)
            _OpenAreaM2.Manual = Value
        End Set
    End Property
    Public Property KTDOpenAreaFt2() As Double
        Get
            Return _KTDOpenAreaFt2
        End Get
        Set(ByVal Value As Double)
            _KTDOpenAreaFt2 = Value
        End Set
    End Property
    Public Property KTDPctOpenArea() As Double
        Get
            Return _KTDPctOpenArea
        End Get
        Set(ByVal Value As Double)
            _KTDPctOpenArea = Value
        End Set
    End Property
    ''' <summary>
    ''' Rounds the stored percentage to two decimals by formatting and parsing it back. For example,
    ''' 12.3456 reads as 12.35. The unrounded value stays in the field.
    ''' </summary>
    Public Property pctOpenArea() As Double
        Get
            Return CDbl(Format(_pctOpenArea.Value, "0.00"))
        End Get
        Set(ByVal Value As Double)
            pctOpenAreaSet = Value
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Mirrors the OpenAreaM2 setter: a positive percentage becomes manual, releases the absolute
    ''' open area and, under the same fixed-valve rule, releases the unit counts, densities and
    ''' (except on bubble cap panels) the pitches. A nonpositive value only clears the flag.
    ''' </summary>
    WriteOnly Property pctOpenAreaSet() As Double
        Set(ByVal Value As Double)
            If Value > 0 Then
                _pctOpenArea.Value = Value
                _pctOpenArea.Manual = True
                _OpenAreaM2.Manual = False
                If Not _isFixedValves Or (_isFixedValves And _NetRiseF) Then
                    _Units.Manual = False
                    _UnitsDensM2.Manual = False
                    _UnitsFP.Manual = False
                    _UnitsDensFPM2.Manual = False
                    If Not _BubbleCapTrayL Then
                        _Pitch.Manual = False
                        _PitchFP.Manual = False
                    End If
                End If
            Else
                _pctOpenArea.Manual = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Calculation code path. It writes only while the percentage is not user-fixed.
    ''' </summary>
    WriteOnly Property SetpctOpenArea() As Double
        Set(ByVal Value As Double)
            If Not _pctOpenArea.Manual Then _pctOpenArea.Value = Value
        End Set
    End Property
    Public Property PctOpenAreaUncorrected() As Double
        Get
            Return _PctOpenAreaUncorrected
        End Get
        Set(ByVal Value As Double)
            _PctOpenAreaUncorrected = Value
        End Set
    End Property
    Public Property ispctOpenAreaF() As Boolean
        Get
            Return _pctOpenArea.Manual
        End Get
        Set(ByVal Value As Boolean)
            _pctOpenArea.Manual = Value
        End Set
    End Property
    Dim _OpenAreaM2, _pctOpenArea As Param
    Dim _KTDOpenAreaFt2, _KTDPctOpenArea, _PctOpenAreaUncorrected As Double
#End Region

#Region "Units"
    ''' <summary>
    ''' Returns the stored count without computing it. Writes go through UnitsSet and then raise
    ''' UnitsUpdate.
    ''' </summary>
    Public Property Units() As Double
        Get
            Return _Units.Value
        End Get
        Set(ByVal Value As Double)
            UnitsSet = Value
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    ''' <summary>
    ''' A positive count becomes manual. Open area and percentage are released only when the panel
    ''' is not fixed-valve or has net rise. Pitches are released on any non-bubble-cap panel,
    ''' whatever the valve type. Unit density and the FP unit count are always released. A
    ''' nonpositive input just clears the flag.
    ''' </summary>
    WriteOnly Property UnitsSet() As Double
        Set(ByVal Value As Double)
            If Value > 0 Then
                _Units.Manual = True
                _Units.Value = Value
                If Not _isFixedValves Or (_isFixedValves And _NetRiseF) Then
                    _OpenAreaM2.Manual = False
                    _pctOpenArea.Manual = False
                End If
                If Not _BubbleCapTrayL Then
                    _Pitch.Manual = False
                    _PitchFP.Manual = False
                End If
                _UnitsDensM2.Manual = False
                _UnitsFP.Manual = False
            Else
                _Units.Manual = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Calculation code path. It writes only while the count is not user-fixed.
    ''' </summary>
    WriteOnly Property SetUnits() As Double
        Set(ByVal Value As Double)
            If Not _Units.Manual Then _Units.Value = Value
        End Set
    End Property
    Public Property isUnitsF() As Boolean
        Get
            Return _Units.Manual
        End Get
        Set(ByVal Value As Boolean)
            _Units.Manual = Value
        End Set
    End Property
    Public Property UnitsRev() As Double
        Get
            Return _UnitsRev
        End Get
        Set(ByVal Value As Double)
            _UnitsRev = Value
        End Set
    End Property
    Dim _Units As Param
    Dim _UnitsRev As Double
#End Region

#Region "Push Valves"
    ''' <summary>
    ''' Order of precedence: no push valves gives 0; SFType 5 or 7 uses the under-plate count; then
    ''' a manual count; then a manual percentage of Units; and finally the design default.
    ''' PushValvesUnderPlate returns a stored count only for types 5 and 6, so type 7 yields 0 here.
    ''' </summary>
    Public Property PushValvesOverall() As Double
        Get
            If _NoPushL Then
                Return 0
            ElseIf intSFType = 5 Or intSFType = 7 Then
                Return PushValvesUnderPlate
            ElseIf _PushValves.Manual Then
                Return _PushValves.Value
            ElseIf _pctPush.Manual Then
                ' A manual percentage is applied to the whole unit count. For example, 10 % of 200
                ' units gives 20 push valves.
                Return _pctPush.Value * Units / 100
            Else
                ' The default percentage applies only to the units outside the first row and under
                ' the plate, and those counts are then added back. Example: default 15 %, 200
                ' units, 10 first-row valves and 0 under the plate gives 15 × 190 / 100 + 10 =
                ' 38.5.
                Return DefaultPctPushOnPanel * (Units - PushValves1stRow - PushValvesUnderPlate) / 100 + PushValves1stRow + PushValvesUnderPlate
            End If
        End Get
        Set(ByVal Value As Double)
            ' The input is stored before the flags are decided. A positive count becomes manual
            ' and releases the percentage. For zero or a negative count the user is asked. Yes
            ' returns to the computed default. No keeps the entered nonpositive value as a manual
            ' count.
            _PushValves.Value = Value
            If Value > 0 Then
                _PushValves.Manual = True
                _pctPush.Manual = False
            ElseIf MsgBox("The value will revert to design mode. Do you wish to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                _PushValves.Manual = False
            Else
                _PushValves.Manual = True
                _pctPush.Manual = False
            End If
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Silent variant without the prompt. Zero releases the count and zeroes it. A negative input
    ''' stays manual but is clamped to 0. A positive input becomes manual and releases the
    ''' percentage.
    ''' </summary>
    WriteOnly Property PushValvesOverallSet() As Double
        Set(ByVal Value As Double)
            If Value = 0 Then
                _PushValves.Manual = False
                _PushValves.Value = 0
            Else
                _PushValves.Manual = True
                _pctPush.Manual = False
                If Value < 0 Then
                    _PushValves.Value = 0
                Else
                    _PushValves.Value = Value
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Plain stored count. It is subtracted from and added back into the default push-valve formula
    ''' in PushValvesOverall.
    ''' </summary>
    Public Property PushValves1stRow() As Double
        Get
            Return _PushValves1stRow
        End Get
        Set(ByVal Value As Double)
            _PushValves1stRow = Value
        End Set
    End Property
    ''' <summary>
    ''' Writes the value whatever the Manual flag is and leaves the flag unchanged, unlike SetUnits
    ''' and the other Set... properties.
    ''' </summary>
    WriteOnly Property SetPushValvesOverall() As Double
        Set(ByVal Value As Double)
            _PushValves.Value = Value
        End Set
    End Property
    Public Property isPushValvesF() As Boolean
        Get
            Return _PushValves.Manual
        End Get
        Set(ByVal Value As Boolean)
            _PushValves.Manual = Value
        End Set
    End Property

    Public Property PushValvesUnderPlate() As Double
        Get
            ' Only SFType 5 and 6 have valves under the plate. Every other type reads 0, whatever
            ' is stored.
            If intSFType = 6 Or intSFType = 5 Then
                Return _PushValvesUnderPlate.Value
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Double)
            ' Same prompt pattern as PushValvesOverall. A positive count becomes manual and
            ' releases the under-plate open-area percentage, so count and percentage are not
            ' manual together.
            _PushValvesUnderPlate.Value = Value
            If Value > 0 Then
                _PushValvesUnderPlate.Manual = True
                _PctOpenAreaUnderPlate.Manual = False
            ElseIf MsgBox("The value will revert to design mode. Do you wish to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                _PushValvesUnderPlate.Manual = False
            Else
                _PushValvesUnderPlate.Manual = True
                _PctOpenAreaUnderPlate.Manual = False
            End If
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Silent variant. Zero releases and zeroes the count, a negative input is stored as a manual
    ''' 0, and a positive input is manual and releases the percentage.
    ''' </summary>
    WriteOnly Property PushValvesUnderPlateSet() As Double
        Set(ByVal Value As Double)
            If Value = 0 Then
                _PushValvesUnderPlate.Manual = False
                _PushValvesUnderPlate.Value = 0
            Else
                _PushValvesUnderPlate.Manual = True
                _PctOpenAreaUnderPlate.Manual = False
                If Value < 0 Then
                    _PushValvesUnderPlate.Value = 0
                Else
                    _PushValvesUnderPlate.Value = Value
                End If
            End If
        End Set
    End Property
    WriteOnly Property SetPushValvesUnderPlate() As Double
        Set(ByVal Value As Double)
            If Not _PushValvesUnderPlate.Manual Then _PushValvesUnderPlate.Value = Value
        End Set
    End Property
    Public Property isPushValvesUnderPlateF() As Boolean
        Get
            Return _PushValvesUnderPlate.Manual
        End Get
        Set(ByVal Value As Boolean)
            _PushValvesUnderPlate.Manual = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored percentage directly. There is no calculated fallback here.
    ''' </summary>
    Public Property PctOpenAreaUnderPlate() As Double
        Get
            Return _PctOpenAreaUnderPlate.Value
        End Get
        Set(ByVal Value As Double)
            PctOpenAreaUnderPlateSet = Value
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    WriteOnly Property PctOpenAreaUnderPlateSet() As Double
        Set(ByVal Value As Double)
            ' The value is stored even when it is zero or negative. Only a positive value becomes
            ' manual and releases the under-plate valve count.
            _PctOpenAreaUnderPlate.Value = Value
            If Value > 0 Then
                _PctOpenAreaUnderPlate.Manual = True
                _PushValvesUnderPlate.Manual = False
            Else
                _PctOpenAreaUnderPlate.Manual = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Overwrites the value even when it is user-fixed and leaves the flag unchanged.
    ''' </summary>
    WriteOnly Property SetPctOpenAreaUnderPlate() As Double
        Set(ByVal Value As Double)
            _PctOpenAreaUnderPlate.Value = Value
        End Set
    End Property
    Public ReadOnly Property isPctOpenAreaUnderPlateF() As Boolean
        Get
            Return _PctOpenAreaUnderPlate.Manual
        End Get
    End Property
    Public ReadOnly Property PctPlateOpenArea() As Double
        Get
            ' Share of the panel open area that lies under the plate. For example, 0.02 m2 under
            ' the plate out of 0.4 m2 gives 5. It returns 0 when no open area is known, so the
            ' division never uses zero.
            If OpenAreaM2 > 0 Then
                Return 100 * OpenAreaUnderPlateM2 / OpenAreaM2
            Else
                Return 0
            End If
        End Get
    End Property
    Public Property OpenAreaUnderPlateM2() As Double
        Get
            Return _OpenAreaUnderPlateM2
        End Get
        Set(ByVal Value As Double)
            _OpenAreaUnderPlateM2 = Value
        End Set
    End Property
    Public ReadOnly Property OpenAreaUnderPlateFt2() As Double
        Get
            Return _OpenAreaUnderPlateM2 / UConv.M2toFt2CFac
        End Get
    End Property
    Dim _PushValvesUnderPlate, _PctOpenAreaUnderPlate As Param
    Dim _PushValves1stRow, _OpenAreaUnderPlateM2 As Double
#End Region

#Region "Units Density"
    ''' <summary>
    ''' Divides the metric density by UConv.UnitDensityConversionFactor for display. The setter
    ''' multiplies back before storing and then raises UnitsUpdate.
    ''' </summary>
    Public Property UnitsDens() As Double
        Get
            Return _UnitsDensM2.Value / UConv.UnitDensityConversionFactor
        End Get
        Set(ByVal Value As Double)
            UnitsDenspM2 = Value * UConv.UnitDensityConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    ReadOnly Property UnitsDenspSqFt() As Double
        Get
            ' The conversion factor cancels out, so this equals the stored per-m2 density times
            ' UConv.M2toFt2CFac. pctCoverage uses it.
            Return UnitsDens * UConv.UnitDensityConversionFactor * UConv.M2toFt2CFac
        End Get
    End Property
    Public Property UnitsDenspM2() As Double
        Get
            Return _UnitsDensM2.Value
        End Get
        Set(ByVal Value As Double)
            ' A positive density becomes manual. It releases open area and percentage under the
            ' fixed-valve rule, the pitches unless the panel is bubble cap, and the unit count
            ' always. A nonpositive density only clears the flag.
            If Value > 0 Then
                _UnitsDensM2.Manual = True
                _UnitsDensM2.Value = Value
                If Not _isFixedValves Or (_isFixedValves And _NetRiseF) Then
                    _OpenAreaM2.Manual = False
                    _pctOpenArea.Manual = False
                End If
                If Not _BubbleCapTrayL Then
                    _Pitch.Manual = False
                    _PitchFP.Manual = False
                End If
                _Units.Manual = False
            Else
                _UnitsDensM2.Manual = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Calculation code path. It writes only while the density is not user-fixed.
    ''' </summary>
    WriteOnly Property SetUnitsDens() As Double
        Set(ByVal Value As Double)
            If Not _UnitsDensM2.Manual Then _UnitsDensM2.Value = Value
        End Set
    End Property
    Public Property isUnitsDensF() As Boolean
        Get
            Return _UnitsDensM2.Manual
        End Get
        Set(ByVal Value As Boolean)
            _UnitsDensM2.Manual = Value
        End Set
    End Property
    Dim _UnitsDensM2 As Param
#End Region

#Region "Pitches"
    ''' <summary>
    ''' Display wrapper that converts with UConv.SmallDimConversionFactor. The pitch is stored in
    ''' metres.
    ''' </summary>
    Public Property Pitch() As Double
        Get
            Return PitchM / UConv.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            PitchM = Value * UConv.SmallDimConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    Public Property PitchIn() As Double
        Get
            Return PitchM / UConv.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' Writes the pitch and marks it manual directly, bypassing the PitchM setter. Density,
            ' open area and unit count therefore keep whatever Manual flags they had.
            _Pitch.Value = Value * UConv.MtoInCFac
            _Pitch.Manual = True
        End Set
    End Property
    Public Property PitchM() As Double
        Get
            Return _Pitch.Value
        End Get
        Set(ByVal Value As Double)
            ' A positive pitch becomes manual. It always releases unit density, releases open area
            ' under the fixed-valve rule, and releases the unit count unless the panel is bubble
            ' cap. A nonpositive value only clears the flag.
            If Value > 0 Then
                _Pitch.Manual = True
                _Pitch.Value = Value
                _UnitsDensM2.Manual = False
                If Not _isFixedValves Or (_isFixedValves And _NetRiseF) Then
                    _OpenAreaM2.Manual = False
                    _pctOpenArea.Manual = False
                End If
                If Not _BubbleCapTrayL Then _Units.Manual = False
            Else
                _Pitch.Manual = False
            End If
        End Set
    End Property
    WriteOnly Property SetGlobalPitch() As Double
        Set(ByVal Value As Double)
            ' Skipped entirely while the user has fixed the pitch. Otherwise it records whether a
            ' positive global pitch was applied and stores the value, even zero, without setting
            ' Manual.
            If _Pitch.Manual Then Exit Property
            If Value > 0 Then
                _GlobalPitch = True
            Else
                _GlobalPitch = False
            End If
            _Pitch.Value = Value
        End Set
    End Property
    Public Property isPitchF() As Boolean
        Get
            Return _Pitch.Manual
        End Get
        Set(ByVal Value As Boolean)
            _Pitch.Manual = Value
        End Set
    End Property

    Public Property RowPitch() As Double
        Get
            Return RowPitchM / UConv.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' The display value is converted to metres and passed through the RowPitchM setter, so
            ' a positive input becomes manual before UnitsUpdate fires.
            RowPitchM = Value * UConv.SmallDimConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    WriteOnly Property SetRowPitch() As Double
        Set(ByVal Value As Double)
            ' Calculation code path. It is dropped while the row pitch is user-fixed.
            If _RowPitch.Manual Then Exit Property
            _RowPitch.Value = Value
        End Set
    End Property
    Public Property RowPitchIn() As Double
        Get
            Return RowPitchM / UConv.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' Goes through SetRowPitch, so an inch value is ignored while the row pitch is manual
            ' and never marks it manual itself.
            SetRowPitch = Value * UConv.MtoInCFac
        End Set
    End Property
    Public Property RowPitchM() As Double
        Get
            ' Any positive stored row pitch is returned even when it is not manual, so a
            ' calculated value written through SetRowPitch takes priority over the pitch-based
            ' default. Only a stored 0 lets the default apply.
            If _RowPitch.Manual Or _RowPitch.Value > 0 Then
                Return _RowPitch.Value
            ElseIf _isSieveTray Or _isPitchInRow Then
                ' Sieve and pitch-in-row panels derive the row pitch as 0.8660255 times the pitch.
                ' For example, a 0.05 m pitch gives about 0.0433 m. Every other panel, including
                ' bi-frac, uses the pitch unchanged.
                Return 0.8660255 * PitchM
            ElseIf _isBiFraq Then
                Return PitchM
            Else
                Return PitchM
            End If
        End Get
        Set(ByVal Value As Double)
            ' A positive input becomes manual. A nonpositive input only clears the flag. Because
            ' the getter also returns any positive stored value, the old row pitch keeps being
            ' returned until the field is zeroed, as DeleteDesignParameters does.
            If Value > 0 Then
                _RowPitch.Manual = True
                _RowPitch.Value = Value
            Else
                _RowPitch.Manual = False
            End If
        End Set
    End Property
    Public Property isRowPitchF() As Boolean
        Get
            Return _RowPitch.Manual
        End Get
        Set(ByVal Value As Boolean)
            _RowPitch.Manual = Value
        End Set
    End Property

    Public Property BasePitch() As Double
        Get
            Return BasePitchM / UConv.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            BasePitchM = Value * UConv.SmallDimConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Order: a manual value wins. Bubble cap panels use their stored value, or BasePitchMinIn
    ''' converted from inches when nothing is stored. Sieve, pitch-in-row and bi-frac panels, or any
    ''' panel with a positive stored value, return the stored value, which may be 0. All others
    ''' default to 2.5 inches converted to metres.
    ''' </summary>
    Public Property BasePitchM() As Double
        Get
            If _BasePitch.Manual Then
                Return _BasePitch.Value
            ElseIf _BubbleCapTrayL Then
                If _BasePitch.Value > 0 Then
                    Return _BasePitch.Value
                Else
                    Return BasePitchMinIn * UConv.MtoInCFac
                End If
            ElseIf _isSieveTray Or _isPitchInRow Or _isBiFraq Or _BasePitch.Value > 0 Then
                Return _BasePitch.Value
            Else
                Return 2.5 * UConv.MtoInCFac
            End If
        End Get
        Set(ByVal Value As Double)
            ' A positive base pitch becomes manual and releases only the unit density. Open area
            ' and unit count keep their flags.
            If Value > 0 Then
                _BasePitch.Manual = True
                _UnitsDensM2.Manual = False
                _BasePitch.Value = Value
            Else
                _BasePitch.Manual = False
            End If
        End Set
    End Property
    Public Property BasePitchIn() As Double
        Get
            Return BasePitchM / UConv.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' Calculation code path in inches. It writes only while the base pitch is not manual
            ' and never sets the flag.
            If Not _BasePitch.Manual Then _BasePitch.Value = Value * UConv.MtoInCFac
        End Set
    End Property
    Public Property isBasePitchF() As Boolean
        Get
            Return _BasePitch.Manual
        End Get
        Set(ByVal Value As Boolean)
            _BasePitch.Manual = Value
        End Set
    End Property
    ''' <summary>
    ''' Minimum base pitch in inches. BasePitchM uses it only on bubble cap panels that have no
    ''' stored base pitch.
    ''' </summary>
    Public Property BasePitchMinIn() As Double
        Get
            Return _BasePitchMinIn
        End Get
        Set(ByVal Value As Double)
            _BasePitchMinIn = Value
        End Set
    End Property
    Dim _Pitch, _RowPitch, _BasePitch As Param
    Dim _GlobalPitch As Boolean
    Dim _BasePitchMinIn As Double
#End Region

#Region "Dimensions"

#Region "Weir Length Inlet (Tower Diameter -  DcmOutTopWdtFt - 2 * (Width - FlowPathLgt "
    '[WeirLgtInletSet indicated]
    Dim _WeirLgtInletFt As Double
    Public Property WeirLgtInletFt() As Double
        Get
            Return _WeirLgtInletFt
        End Get
        Set(ByVal value As Double)
            _WeirLgtInletFt = value
        End Set
    End Property
    ''' <summary>
    ''' Derived from the stored feet value by multiplying with UConv.MtoFtCFac. There is no metric
    ''' field behind it, so this is read-only.
    ''' </summary>
    Public ReadOnly Property WeirLgtInletM() As Double
        Get
            Return _WeirLgtInletFt * UConv.MtoFtCFac
        End Get
    End Property
#End Region

#Region "Weir Length Outlet (Tower Diameter - DcmInTopWdtFt - 2 * (Width - FlowPathLgt)"
    '[WeirLgtOutletSet indicated]
    Dim _WeirLgtOutletFt As Double
    ''' <summary>
    ''' Converts the stored feet to metres first and then to display length units.
    ''' </summary>
    Public ReadOnly Property WeirLgtOutlet() As Double
        Get
            Return WeirLgtOutletM / UConv.LengthConversionFactor
        End Get
    End Property
    Public Property WeirLgtOutletFt() As Double
        Get
            Return _WeirLgtOutletFt
        End Get
        Set(ByVal value As Double)
            _WeirLgtOutletFt = value
        End Set
    End Property
    Public ReadOnly Property WeirLgtOutletM() As Double
        Get
            Return _WeirLgtOutletFt * UConv.MtoFtCFac
        End Get
    End Property
    Public ReadOnly Property WeirLgtOutletIn() As Double
        Get
            ' Feet times 12, giving inches directly without a UConv factor.
            Return _WeirLgtOutletFt * 12
        End Get
    End Property
#End Region


#Region "Weir Projected Length"
    ' Length of Proj Weir per pan as projected on cap to reduce inlet seal
    ' applies to Type 1 DC only
    ' set geom versuchsweise to height seal
    Public Property WeirPrjLgtFt() As Double
        Get
            ' Only a type 1 panel with a positive stored projected length uses it. Every other
            ' case, including type 1 with nothing stored, falls back to WeirLgtOutletFt. For
            ' example, a type 2 panel with 3.0 stored still returns the outlet weir length.
            If intType = 1 And _WeirPrjLgtFt > 0 Then Return _WeirPrjLgtFt
            Return WeirLgtOutletFt
        End Get
        Set(ByVal value As Double)
            _WeirPrjLgtFt = value
        End Set
    End Property
    Dim _WeirPrjLgtFt As Double
#End Region

#Region "Downcomer Height"
    '  InletWeirHt + Clearance + DCHeightAbove (only Type 1)
    Public Property DCHeightAboveIn As Double
#End Region

#Region "Downcomer Height Below"
    Public Property DCHeightBelowIn As Double
#End Region

#Region "Front Wall Clearance"
    ' Distance of inlet weir plate edge to downcomer wall
    ' applies to Type 1 DC only
    Public Property FWClearanceM As Double
    ''' <summary>
    ''' Derived from the metric auto-property by dividing by UConv.MtoInCFac. Nothing in this class
    ''' writes FWClearanceM.
    ''' </summary>
    Public ReadOnly Property FWClearanceIn As Double
        Get
            Return FWClearanceM / UConv.MtoInCFac
        End Get
    End Property
#End Region

#Region "Clearance"
    ''' <summary>
    ''' The inch value and its metric copy are updated together. This setter is the only place that
    ''' writes _Clearance.Value, which Clearance reads.
    ''' </summary>
    Public Property ClearanceIn() As Double
        Get
            Return _ClearanceIn
        End Get
        Set(ByVal Value As Double)
            _ClearanceIn = Value
            _Clearance.Value = _ClearanceIn * UConv.MtoInCFac
        End Set
    End Property
    Dim _ClearanceIn As Double

    Dim _Clearance As Param
    ''' <summary>
    ''' Reads the metric copy kept by ClearanceIn and converts it with the height factor.
    ''' isClearanceF holds a Manual flag that no getter here consults.
    ''' </summary>
    Public ReadOnly Property Clearance() As Double
        Get
            Return _Clearance.Value / UConv.HeightConversionFactor
        End Get
    End Property
    Public Property isClearanceF() As Boolean
        Get
            Return _Clearance.Manual
        End Get
        Set(ByVal Value As Boolean)
            _Clearance.Manual = Value
        End Set
    End Property
#End Region


#Region "Weir Height"
    ' Distance Outlet Weir
    Public ReadOnly Property WeirHt() As Double
        Get
            ' _WeirHtM is the only stored form of the weir height. WeirHt, WeirHtIn and WeirHtMM
            ' are all derived from it; WeirHtMM simply multiplies by 1000.
            Return _WeirHtM / UConv.HeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property WeirHtIn() As Double
        Get
            Return _WeirHtM / UConv.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property WeirHtMM() As Double
        Get
            Return _WeirHtM * 1000
        End Get
    End Property
    Public Property WeirHtM() As Double
        Get
            Return _WeirHtM
        End Get
        Set(ByVal Value As Double)
            _WeirHtM = Value
        End Set
    End Property
    Dim _WeirHtM As Double
#End Region

#End Region

#Region "Free Area"

#Region "Free Area"
    ' Free area from download page
    ' applies to sieve screen pans only
    ReadOnly Property FreeAreaM2() As Double
        Get
            ' Never returns zero or a negative number. An unset or nonpositive stored value reads
            ' as 0.0001 m2, and the square-feet and display variants inherit that floor.
            If _FreeAreaM2 > 0 Then
                Return _FreeAreaM2
            Else
                Return 0.0001
            End If

        End Get
    End Property
    ReadOnly Property FreeAreaSqFt() As Double
        Get
            Return FreeAreaM2 / UConv.M2toFt2CFac
        End Get
    End Property
    ReadOnly Property FreeArea() As Double
        Get
            Return FreeAreaM2 / UConv.AreaConversionFactor
        End Get
    End Property
    Dim _FreeAreaM2 As Double
    ''' <summary>
    ''' Stores any value, including zero or a negative one. The floor is applied only when reading.
    ''' </summary>
    WriteOnly Property SetFreeAreaM2() As Double
        Set(ByVal Value As Double)
            _FreeAreaM2 = Value
        End Set
    End Property
#End Region

#End Region

#Region "Downcomer Seal"

#Region "Punch Down"
    ''' <summary>
    ''' Defaults to True. On sieve panels isNyeBtmPunchDown follows this flag until its own value is
    ''' set. The public setter raises UnitsUpdate; isPunchDownSet changes it silently.
    ''' </summary>
    Dim _isPunchDown As Boolean = True
    Public Property isPunchDown() As Boolean
        Get
            Return _isPunchDown
        End Get
        Set(ByVal Value As Boolean)
            _isPunchDown = Value
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    WriteOnly Property isPunchDownSet() As Boolean
        Set(ByVal Value As Boolean)
            _isPunchDown = Value
        End Set
    End Property
#End Region
#End Region

#Region "Frac Ratio"

#Region "Net Rise"
    ' Liquid level increase when liquid is overflowing weir

    Public Property NetRiseIn() As Double
        Get
            Return _NetRiseIn
        End Get
        Set(ByVal Value As Double)
            _NetRiseIn = Value
        End Set
    End Property
    Dim _NetRiseIn As Double
#End Region

#Region "net radial preparation: bucket area"
    Public Property ShiftedAreaSqFt() As Double
        Get
            Return _ShiftedAreaSqFt
        End Get
        Set(ByVal value As Double)
            _ShiftedAreaSqFt = value
        End Set
    End Property
    Dim _ShiftedAreaSqFt As Double
#End Region

#Region "Chord Length outlet dc"

    ReadOnly Property ChordLgtOutletFt() As Double
        Get
            ' Metres from ChordLgtOutletM divided by UConv.MtoFtCFac.
            Return ChordLgtOutletM / UConv.MtoFtCFac
        End Get
    End Property
    ReadOnly Property ChordLgtOutletM() As Double
        Get
            ' Types 1 and 4 use the chord at the entry-to-weir distance. All other types use the
            ' chord at that distance plus the panel width. MSDLgtM builds its default length on
            ' this value.
            If intType = 1 Or intType = 4 Then
                Return Chord1Lgt
            Else
                Return Chord2Lgt
            End If
        End Get
    End Property


#End Region


#Region "Inlet and Outlet Spacing"
    Public Property SpacingAboveIn() As Double
        Get
            Return _SpacingAboveIn
        End Get
        Set(ByVal Value As Double)
            _SpacingAboveIn = Value
        End Set
    End Property

    Dim _SpacingAboveIn As Double
    ' distance between the cap edge of the previous cap and the new cap, looking axially up 
    ReadOnly Property CorrectedSpacingAboveIn() As Double
        Get
            ' PlateHtIn is subtracted from the stored spacing. For example, 24 in spacing and a 2
            ' in plate height give 22 in. The same rule applies below in CorrectedSpacingBelowIn.
            Return SpacingAboveIn - PlateHtIn
        End Get
    End Property
    ' distance between the cap edge of the  cap and the next cap, looking axially down 
    Public Property SpacingBelowIn() As Double
        Get
            Return _SpacingBelowIn
        End Get
        Set(ByVal Value As Double)
            _SpacingBelowIn = Value
        End Set
    End Property
    ReadOnly Property CorrectedSpacingBelowIn() As Double
        Get
            Return SpacingBelowIn - PlateHtIn
        End Get
    End Property
    Dim _SpacingBelowIn As Double
#Region "percent coverage"
    ' meaningful for K ,T,Turbogrid and Fixed valve trays in TrayUnitsUse
    ' UnitsDens in [Units per plate area], BasePitch in and RowPitch in need to be given (Ins)
    Public Property pctCoverage() As Double
        Get
            ' While not manual, the getter recomputes and caches the percentage unless calculation
            ' code has supplied one through SetpctCoverage. It needs a positive density and
            ' pitches; otherwise the previous cached value is kept. The 74 cap applies only to
            ' non-manual values.
            If Not _pctCoverage.Manual Then
                If Not _isCoverageSet Then
                    ' The base pitch times the row pitch in inches, divided by 144, gives the
                    ' square feet each unit occupies. For example, 3 in by 2 in gives 0.04167 sq
                    ' ft.
                    Dim Area As Double = BasePitchIn * RowPitchIn / 144
                    If UnitsDens > 0 And Area > 0 Then

                        ' The square feet per unit used in the percentage is 1 over the pitch area
                        ' times the density, so the result equals 100 × area × density. With
                        ' 0.04167 sq ft and 12 units per sq ft this gives 50.
                        Dim SqFtPerUnit As Double = 1.0R / Area / UnitsDenspSqFt
                        _pctCoverage.Value = 100 / SqFtPerUnit
                    End If
                End If
                ' Calculated values above 74 are cut to 74. The cap is written into the field, so
                ' later reads keep it.
                If _pctCoverage.Value > 74 Then _pctCoverage.Value = 74
            End If

            Return _pctCoverage.Value

        End Get
        Set(ByVal Value As Double)
            pctCoverageSet = Value
            RaiseEvent UnitsUpdate()
        End Set
    End Property

    ''' <summary>
    ''' A positive value becomes manual and is returned as entered, with no 74 cap. A nonpositive
    ''' value clears the manual flag and the supplied flag, so the next read recomputes from the
    ''' pitches.
    ''' </summary>
    WriteOnly Property pctCoverageSet() As Double
        Set(ByVal Value As Double)
            If Value > 0 Then
                _pctCoverage.Manual = True
                _pctCoverage.Value = Value
            Else
                _pctCoverage.Manual = False
                _isCoverageSet = False
            End If
        End Set
    End Property

    WriteOnly Property SetpctCoverage() As Double
        Set(ByVal Value As Double)
            ' Calculation code path. It is ignored while manual, and it caps at 74. A positive
            ' value sets _isCoverageSet, so the getter stops recomputing; zero clears it again.
            If Not _pctCoverage.Manual Then
                _pctCoverage.Value = Value
                If _pctCoverage.Value > 74 Then _pctCoverage.Value = 74
                If Value > 0 Then
                    _isCoverageSet = True
                Else : _isCoverageSet = False
                End If
            End If
        End Set
    End Property
    Public Property ispctCoverageF() As Boolean
        Get
            Return _pctCoverage.Manual
        End Get
        Set(ByVal Value As Boolean)
            _pctCoverage.Manual = Value
        End Set
    End Property
    Dim _isCoverageSet As Boolean
    Dim _pctCoverage As Param
#End Region

#Region "EdgeLossRatio"
    ReadOnly Property EdgeLossRatio() As Double
        Get
            ' 100 divided by the coverage. For example, 50 % gives 2. With zero coverage no Return
            ' runs, and the property yields the Double default of 0.
            If pctCoverage > 0 Then Return 100 / pctCoverage
        End Get
    End Property

#End Region

#End Region

#End Region


#Region "Panels on TC"
#Region "Tower Diameter"
    ' Inner Tower Diameter
    WriteOnly Property TwrDia() As Double
        Set(ByVal Value As Double)
            _TwrDia = Value
        End Set
    End Property
    Dim _TwrDia As Double
#End Region
#End Region


#Region "Dimensions"


#Region "Circular Pans"
#Region "DcmOutTopNetArea"
    Public ReadOnly Property DcmOutTopNetAreaM2() As Double
        Get
            ' The feet-based field is the stored form. The metric value is obtained by multiplying
            ' with UConv.M2toFt2CFac, the inverse of the division used elsewhere.
            Return DcmOutTopNetAreaSqFt * UConv.M2toFt2CFac
        End Get
    End Property
    Public Property DcmOutTopNetAreaSqFt() As Double
        Get
            Return _DcmOutTopNetAreaSqFt
        End Get
        Set(ByVal Value As Double)
            _DcmOutTopNetAreaSqFt = Value
        End Set

    End Property
    Dim _DcmOutTopNetAreaSqFt As Double
#End Region

#Region "DcmOutBtmNetArea"
    Public Property DcmOutBtmNetAreaSqFt() As Double
        Get
            Return _DcmOutBtmNetAreaSqFt
        End Get
        Set(ByVal Value As Double)
            _DcmOutBtmNetAreaSqFt = Value
        End Set

    End Property
    Dim _DcmOutBtmNetAreaSqFt As Double
#End Region

#Region "DcmInTopNetArea"
    Public Property DcmInTopNetAreaSqFt() As Double
        Get
            Return _DcmInTopNetAreaSqFt
        End Get
        Set(ByVal Value As Double)
            _DcmInTopNetAreaSqFt = Value
        End Set

    End Property
    Dim _DcmInTopNetAreaSqFt As Double
#End Region

#Region "DcmInEscapeArea"
    Public Property DcmInEscapeAreaSqFt() As Double
        Get
            Return _DcmInEscapeAreaSqFt
        End Get
        Set(ByVal Value As Double)
            _DcmInEscapeAreaSqFt = Value
        End Set

    End Property
    Dim _DcmInEscapeAreaSqFt As Double
#End Region

#End Region


#Region "Panels on Towerwall"
#Region "Downcomer in Top Width"
    ''' <summary>
    ''' These downcomer widths and kickback are plain stored feet values. This class neither derives
    ''' nor checks them.
    ''' </summary>
    Public Property DcmOutTopWdtFt() As Double
        Get
            Return _DcmOutTopWdtFt
        End Get
        Set(ByVal Value As Double)
            _DcmOutTopWdtFt = Value
        End Set
    End Property
    Dim _DcmOutTopWdtFt As Double
#End Region

#Region "Downcomer in Bottom Width"
    Public Property DcmOutBtmWdtFt() As Double
        Get
            Return _DcmOutBtmWdtFt
        End Get
        Set(ByVal Value As Double)
            _DcmOutBtmWdtFt = Value
        End Set
    End Property
    Dim _DcmOutBtmWdtFt As Double
#End Region

#Region "Downcomer in Kickback"
    Public Property DcmOutKickbackFt() As Double
        Get
            Return _DcmOutKickbackFt
        End Get
        Set(ByVal Value As Double)
            _DcmOutKickbackFt = Value
        End Set
    End Property
    Dim _DcmOutKickbackFt As Double
#End Region

#Region "Downcomer out Bottom Chord Length"
    ' chord length of down comer out in the bottom of downcomer
    Public Property DcmOutBtmChordLgtM() As Double
        Get
            Return _DcmOutBtmChordLgtM
        End Get
        Set(ByVal Value As Double)
            _DcmOutBtmChordLgtM = Value
        End Set
    End Property
    Dim _DcmOutBtmChordLgtM As Double
#End Region

#Region "Downcomer in Straight Length"
    Public Property DcmOutStraightLgtIn() As Double
        Get
            Return _DcmOutStraightLgtIn
        End Get
        Set(ByVal Value As Double)
            _DcmOutStraightLgtIn = Value
        End Set
    End Property
    Dim _DcmOutStraightLgtIn As Double
    ''' <summary>
    ''' Independent flag stored beside DcmOutStraightLgtIn. The getter does not consult it.
    ''' </summary>
    Public Property isDcmOutStraightLgtF() As Boolean
        Get
            Return _DcmOutStraightLgtF
        End Get
        Set(ByVal Value As Boolean)
            _DcmOutStraightLgtF = Value
        End Set
    End Property
    Dim _DcmOutStraightLgtF As Boolean
#End Region

#Region "Radius Coordinates"

    Public Property InlWeirHtIn() As Double
        Get
            Return _InlWeirHtIn
        End Get
        Set(ByVal Value As Double)
            _InlWeirHtIn = Value
        End Set
    End Property
    Dim _InlWeirHtIn As Double
    Public ReadOnly Property RadiusM() As Double
        Get
            ' Inches are stored, and metres are derived by multiplying with UConv.MtoInCFac.
            Return _RadiusIn * UConv.MtoInCFac
        End Get
    End Property
    Public Property RadiusIn() As Double
        Get
            Return _RadiusIn
        End Get
        Set(ByVal Value As Double)
            _RadiusIn = Value
        End Set
    End Property
    Dim _RadiusIn As Double
#End Region

#End Region


#Region "NyeInsertHt"
    'Note: given in inches

    Public ReadOnly Property NyeInsertHt1() As Double
        Get
            ' Reads the metric copy maintained by NyeInsertHtIn and converts it with the height
            ' factor.
            Return _NyeInsertHtM / UConv.HeightConversionFactor
        End Get
    End Property

    Public Property NyeInsertHtIn() As Double
        Get
            Return _NyeInsertHtIn
        End Get
        Set(ByVal Value As Double)
            ' The inch value and the metric copy used by NyeInsertFaceArea are updated together,
            ' so both stay consistent only through this setter.
            _NyeInsertHtIn = Value
            _NyeInsertHtM = _NyeInsertHtIn * UConv.MtoInCFac
        End Set
    End Property

    ReadOnly Property NyeFaceRows() As Short
        Get
            ' Maps the insert height in inches to a row count. For example, 3.2 gives 5, 2.6 gives
            ' 4, 2.0 gives 3, and exactly 1.7 or less gives 2, because each test is strictly
            ' greater than.
            If _NyeInsertHtIn > 3 Then
                Return 5
            ElseIf _NyeInsertHtIn > 2.5 Then
                Return 4
            ElseIf _NyeInsertHtIn > 1.7 Then
                Return 3
            Else : Return 2
            End If
        End Get
    End Property
    Dim _NyeInsertHtIn, _NyeInsertHtM As Double

#End Region

#Region "NyeInsertArea"
    ''' <summary>
    ''' Converts display area to metres through EffNyeInsertAreaM2, so a positive entry becomes
    ''' manual, and then raises EscAreaUpdate.
    ''' </summary>
    Public Property EffNyeInsertArea() As Double
        Get
            Return _EffNyeInsertAreaM2.Value / UConv.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            EffNyeInsertAreaM2 = Value * UConv.AreaConversionFactor
            RaiseEvent EscAreaUpdate()
        End Set
    End Property

    ''' <summary>
    ''' Reads the raw insert area, which can only be written through the write-only NyeInsertAreaM2.
    ''' It has no Manual flag.
    ''' </summary>
    ReadOnly Property NyeInsertArea() As Double
        Get
            Return _NyeInsertAreaM2 / UConv.AreaConversionFactor
        End Get
    End Property

    ReadOnly Property NyeInsertAreaSqFt() As Double
        Get
            Return _NyeInsertAreaM2 / UConv.M2toFt2CFac
        End Get
    End Property

    Public Property EffNyeInsertAreaSqFt() As Double
        Get
            Return _EffNyeInsertAreaM2.Value / UConv.M2toFt2CFac
        End Get
        Set(ByVal Value As Double)
            ' Calculation code path in square feet. It writes the metric value only while the
            ' effective area is not manual and does not set the flag.
            If Not _EffNyeInsertAreaM2.Manual Then _EffNyeInsertAreaM2.Value = Value * UConv.M2toFt2CFac
        End Set
    End Property
    Public Property EffNyeInsertAreaM2() As Double
        Get
            Return _EffNyeInsertAreaM2.Value
        End Get
        Set(ByVal Value As Double)
            ' Unlike most setters here, the value is stored even when it is zero or negative. A
            ' positive value becomes manual; anything else clears the flag and keeps the entered
            ' number.
            _EffNyeInsertAreaM2.Value = Value
            If Value > 0 Then
                _EffNyeInsertAreaM2.Manual = True
            Else : _EffNyeInsertAreaM2.Manual = False
            End If
        End Set
    End Property
    WriteOnly Property NyeInsertAreaM2() As Double
        Set(ByVal Value As Double)
            _NyeInsertAreaM2 = Value
        End Set
    End Property
    Public ReadOnly Property isEffNyeInsertAreaF() As Boolean
        Get
            Return _EffNyeInsertAreaM2.Manual
        End Get
    End Property
    Dim _EffNyeInsertAreaM2 As Param
    Dim _NyeInsertAreaM2 As Double
#End Region

#Region "NyeEff to total Area"
    ReadOnly Property rtNyeInserttoAA() As Double
        Get
            ' Ratio of the effective insert area to the gross active area, both in square feet. A
            ' gross area of zero leaves the Return unreached, giving 0.
            If GrossActiveAreaSqFt > 0 Then Return EffNyeInsertAreaSqFt / GrossActiveAreaSqFt
        End Get
    End Property
#End Region

#Region "NyeInsertFaceLgt"
    ReadOnly Property NyeInsertFaceLgt() As Double
        Get
            ' Display length from the metric field that NyeInsertFaceLgtFt keeps in sync.
            Return _NyeInsertFaceLgtM / UConv.LengthConversionFactor
        End Get
    End Property
    ReadOnly Property NyeInsertFaceLgtM() As Double
        Get
            Return _NyeInsertFaceLgtM
        End Get
    End Property
    Public Property NyeInsertFaceLgtFt() As Double
        Get
            Return _NyeInsertFaceLgtFt
        End Get
        Set(ByVal Value As Double)
            ' Stores feet and updates the metric copy at the same time. NyeInsertFaceArea reads
            ' that metric copy.
            _NyeInsertFaceLgtFt = Value
            _NyeInsertFaceLgtM = _NyeInsertFaceLgtFt * UConv.MtoFtCFac
        End Set
    End Property
    Dim _NyeInsertFaceLgtM, _NyeInsertFaceLgtFt As Double
#End Region

#Region "FaceUnitHoles/Ft"


    Public ReadOnly Property FaceUnitHoles() As Double

        Get
            ' The per-foot value written through FaceUnitHolesFt is divided by UConv.MtoFtCFac and
            ' by the square root of the unit density factor to give display units.
            Return _FaceUnitHoles / UConv.MtoFtCFac / Sqrt(UConv.UnitDensityConversionFactor)
        End Get
    End Property
    WriteOnly Property FaceUnitHolesFt() As Double
        Set(ByVal Value As Double)
            _FaceUnitHoles = Value
        End Set
    End Property
    Dim _FaceUnitHoles As Double

#End Region

#Region "Nye Insert Areas"
    Public ReadOnly Property NyeInsertFaceArea() As Double
        Get
            ' Face length times insert height, both metric, converted to display area. It stays 0
            ' until both NyeInsertFaceLgtFt and NyeInsertHtIn have been set.
            Return _NyeInsertFaceLgtM * _NyeInsertHtM / UConv.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeInsertFaceHoleArea() As Double
        Get
            ' Hole count times the area of one round hole. With the default 0.013 m diameter, one
            ' hole is about 0.0001327 m2, so 100 holes give about 0.01327 m2 before the display
            ' conversion.
            Return _NyeFaceHoles.Value * UConv.Pi * 0.25 * Pow(NyeFaceHoleDiaM, 2) / UConv.AreaConversionFactor
        End Get
    End Property


    Public ReadOnly Property NyeInsertBtmHoleArea() As Double
        Get
            Return NyeInsertBtmHoleAreaM2 / UConv.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeInsertBtmHoleAreaM2() As Double
        Get
            ' Same round-hole formula on the bottom holes, kept in metres. When no diameter is
            ' stored, it uses the 0.019 m fallback.
            Return _NyeBtmHoles.Value * UConv.Pi * 0.25 * Pow(NyeBtmHoleDiaM, 2)
        End Get
    End Property
#End Region

#Region "Nye Insert Area Percentage"
    Public ReadOnly Property pctNyeInsertFaceHoleArea() As Double
        Get
            ' Both areas are in display units, so the factor cancels in the percentage. A zero
            ' face area leaves the Return unreached and yields 0.
            If NyeInsertFaceArea > 0 Then
                Return NyeInsertFaceHoleArea / NyeInsertFaceArea * 100
            End If
        End Get
    End Property
    Public ReadOnly Property pctNyeInsertBtmHoleArea() As Double
        Get
            ' Compares metric bottom-hole area with the raw metric insert area. It yields 0 when
            ' no insert area has been written.
            If _NyeInsertAreaM2 > 0 Then
                Return NyeInsertBtmHoleAreaM2 / _NyeInsertAreaM2 * 100
            End If
        End Get
    End Property

#End Region

#End Region


#Region "UnitsDens"
    ''' <summary>
    ''' Defaults to True. It is only stored here, never derived.
    ''' </summary>
    Public Property isUnitsDensOK() As Boolean
        Get
            Return _UnitsDensOK
        End Get
        Set(ByVal Value As Boolean)
            _UnitsDensOK = Value
        End Set
    End Property
    Dim _UnitsDensOK As Boolean = True
#End Region

#Region "Nye Parameters"

#Region "Nye Balanced Flow Percentage"
    Public Property pctNyeBalFlow() As Double
        Get
            Return _pctNyeBalFlow.Value
        End Get
        Set(ByVal Value As Double)
            ' Goes through pctNyeBalFlowSet, so a positive value becomes manual, and then raises
            ' EscAreaUpdate. There is no calculated fallback; the stored value is returned as is.
            pctNyeBalFlowSet = Value
            RaiseEvent EscAreaUpdate()
        End Set
    End Property


    WriteOnly Property pctNyeBalFlowSet() As Double
        Set(ByVal Value As Double)
            ' A positive value becomes manual. A nonpositive value only clears the flag and keeps
            ' the old number readable. NyeFaceHolesSet and NyeBtmHolesSet follow the same rule.
            If Value > 0 Then
                _pctNyeBalFlow.Manual = True
                _pctNyeBalFlow.Value = Value
            Else
                _pctNyeBalFlow.Manual = False
            End If
        End Set
    End Property

    WriteOnly Property SetpctNyeBalFlow() As Double
        Set(ByVal Value As Double)
            ' Calculation code path. It writes only while not manual. SetNyeFaceHoles and
            ' SetNyeBtmHoles behave the same way.
            If Not _pctNyeBalFlow.Manual Then _pctNyeBalFlow.Value = Value
        End Set
    End Property

    Public ReadOnly Property isPctNyeBalFlowF() As Boolean
        Get
            Return _pctNyeBalFlow.Manual
        End Get
    End Property


    Dim _pctNyeBalFlow As Param
#End Region

#Region "Number of Nye Insert Face Holes"
    Public Property NyeFaceHoles() As Double
        Get
            ' Returns the stored hole count. The public setter marks a positive count manual and
            ' raises EscAreaUpdate.
            Return _NyeFaceHoles.Value
        End Get
        Set(ByVal Value As Double)
            NyeFaceHolesSet = Value
            RaiseEvent EscAreaUpdate()
        End Set
    End Property
    WriteOnly Property NyeFaceHolesSet() As Double
        Set(ByVal Value As Double)
            If Value > 0 Then
                _NyeFaceHoles.Manual = True
                _NyeFaceHoles.Value = Value
            Else
                _NyeFaceHoles.Manual = False
            End If
        End Set
    End Property

    WriteOnly Property SetNyeFaceHoles() As Double
        Set(ByVal Value As Double)
            If Not _NyeFaceHoles.Manual Then _NyeFaceHoles.Value = Value
        End Set
    End Property

    Public ReadOnly Property isNyeFaceHolesF() As Boolean
        Get
            Return _NyeFaceHoles.Manual
        End Get
    End Property
    Dim _NyeFaceHoles As Param
#End Region

#Region "Number of Nye Insert Bottom Holes"
    Public Property NyeBtmHoles() As Double
        Get
            ' Same pattern as the face holes. NyeInsertBtmHoleAreaM2 multiplies this count by the
            ' area of one bottom hole.
            Return _NyeBtmHoles.Value
        End Get
        Set(ByVal Value As Double)
            NyeBtmHolesSet = Value
            RaiseEvent EscAreaUpdate()
        End Set
    End Property

    WriteOnly Property NyeBtmHolesSet() As Double
        Set(ByVal Value As Double)
            If Value > 0 Then
                _NyeBtmHoles.Manual = True
                _NyeBtmHoles.Value = Value
            Else
                _NyeBtmHoles.Manual = False
            End If
        End Set
    End Property

    WriteOnly Property SetNyeBtmHoles() As Double
        Set(ByVal Value As Double)
            If Not _NyeBtmHoles.Manual Then _NyeBtmHoles.Value = Value
        End Set
    End Property

    Public ReadOnly Property isNyeBtmHolesF() As Boolean
        Get
            Return _NyeBtmHoles.Manual
        End Get
    End Property
    Dim _NyeBtmHoles As Param
#End Region

#Region "NyeFaceHoleDia"
    Public Property NyeFaceHoleDia() As Double
        Get
            Return NyeFaceHoleDiaM / UConv.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Converted with the small-dimension factor into NyeFaceHoleDiaM, then EscAreaUpdate
            ' is raised.
            NyeFaceHoleDiaM = Value * UConv.SmallDimConversionFactor
            RaiseEvent EscAreaUpdate()
        End Set
    End Property

    Public Property NyeFaceHoleDiaM() As Double
        Get
            ' Only a manual diameter is honoured. Otherwise the fixed 0.013 m applies, even though
            ' the constructor also stores that number.
            If _NyeFaceHoleDia.Manual Then Return _NyeFaceHoleDia.Value
            Return 0.013
        End Get
        Set(ByVal Value As Double)
            ' A positive diameter is stored and marked manual. A nonpositive one clears the flag,
            ' so the getter returns to 0.013.
            If Value > 0 Then
                _NyeFaceHoleDia.Value = Value
                _NyeFaceHoleDia.Manual = True
            Else
                _NyeFaceHoleDia.Manual = False
            End If
        End Set
    End Property

    ReadOnly Property NyeFaceHoleDiaIn() As Double
        Get
            Return NyeFaceHoleDiaM / UConv.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property isNyeFaceHoleDiaF() As Boolean
        Get
            Return _NyeFaceHoleDia.Manual
        End Get
    End Property

    Dim _NyeFaceHoleDia As Param
#End Region

#Region "NyeBtmHoleDia"
    Public Property NyeBtmHoleDiaM() As Double
        Get
            ' Unlike the face diameter, any positive stored value is returned whether it is manual
            ' or not. Only a stored 0 or less gives the 0.019 m fallback, so clearing the flag
            ' alone does not restore the default.
            If _NyeBtmHoleDia.Value > 0 Then Return _NyeBtmHoleDia.Value
            Return 0.019
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                _NyeBtmHoleDia.Value = Value
                _NyeBtmHoleDia.Manual = True
            Else
                _NyeBtmHoleDia.Manual = False
            End If
        End Set
    End Property
    Public Property NyeBtmHoleDia() As Double
        Get
            Return NyeBtmHoleDiaM / UConv.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            NyeBtmHoleDiaM = Value * UConv.SmallDimConversionFactor
            RaiseEvent EscAreaUpdate()
        End Set
    End Property
    Public Property NyeBtmHoleDiaIn As Double
        Get
            Return NyeBtmHoleDiaM / UConv.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' Calculation code path in inches. It writes only while the bottom diameter is not
            ' manual and never sets the flag; the getter then returns the stored positive value.
            If Not _NyeBtmHoleDia.Manual Then _NyeBtmHoleDia.Value = Value * UConv.MtoInCFac
        End Set
    End Property
    Public ReadOnly Property isNyeBtmHoleDiaF() As Boolean
        Get
            Return _NyeBtmHoleDia.Manual
        End Get
    End Property
    Dim _NyeBtmHoleDia As Param
#End Region

#Region "isNyeBtmPunchDown"
    Public Property isNyeBtmPunchDown() As Boolean
        Get
            ' On non-sieve panels, or once a value has been set explicitly, the panel's own flag
            ' is returned. That flag is False until set. A sieve panel without an explicit setting
            ' follows isPunchDown.
            If Not _isSieveTray Or _isNyeBtmPunchDownSet Then Return _isNyeBtmPunchDownManual
            Return _isPunchDown
        End Get
        Set(ByVal Value As Boolean)
            ' Any assignment, True or False, marks the flag as explicitly set, so a sieve panel
            ' stops following isPunchDown. Only DeleteDesignParameters clears that mark.
            _isNyeBtmPunchDownManual = Value
            _isNyeBtmPunchDownSet = True
            RaiseEvent EscAreaUpdate()
        End Set
    End Property
    WriteOnly Property isNyeBtmPunchDownSet() As Boolean
        Set(ByVal Value As Boolean)
            ' Silent variant of the setter. It also marks the value as explicitly set.
            _isNyeBtmPunchDownManual = Value
            _isNyeBtmPunchDownSet = True
        End Set
    End Property
    ReadOnly Property isNyeBtmPunchDownF() As Boolean
        Get
            Return _isNyeBtmPunchDownSet
        End Get
    End Property
    Dim _isNyeBtmPunchDownManual As Boolean = False, _isNyeBtmPunchDownSet As Boolean = False
#End Region

#Region "Nye Face Punch Out"
    ''' <summary>
    ''' Defaults to True. The public setter raises EscAreaUpdate, while isNyeFacePunchOutSet changes
    ''' the value silently.
    ''' </summary>
    Public Property isNyeFacePunchOut() As Boolean
        Get
            Return _isNyeFacePunchOut
        End Get
        Set(ByVal Value As Boolean)
            _isNyeFacePunchOut = Value
            RaiseEvent EscAreaUpdate()
        End Set
    End Property
    WriteOnly Property isNyeFacePunchOutSet() As Boolean
        Set(ByVal Value As Boolean)
            _isNyeFacePunchOut = Value
        End Set
    End Property
    Dim _isNyeFacePunchOut As Boolean = True
#End Region

#Region "isNyeInsertHt Fixed"
    Public Property isNyeInsertHtF() As Boolean
        Get
            Return _NyeInsertHtF
        End Get
        Set(ByVal Value As Boolean)
            _NyeInsertHtF = Value
        End Set
    End Property
    Dim _NyeInsertHtF As Boolean
#End Region

#End Region


#Region "Downcomer Data"

#Region "DCm in Bottom Effective Chord Length"
    Public ReadOnly Property DcmInBtmEfChordLgtM() As Double
        Get
            ' Feet are stored, and metres are derived by multiplying with UConv.MtoFtCFac.
            Return DcmInBtmEfChordLgtFt * UConv.MtoFtCFac
        End Get
    End Property

    Public Property DcmInBtmEfChordLgtFt() As Double
        Get
            Return _DcmInBtmEfChordLgtFt
        End Get
        Set(ByVal Value As Double)
            _DcmInBtmEfChordLgtFt = Value
        End Set
    End Property
    Dim _DcmInBtmEfChordLgtFt As Double
#End Region

#Region "DCm in Top Effective Chord Length"
    ' see DcmInBtmEfChordLgtM
#End Region

#Region "DCm escape velocity"
    ''' <summary>
    ''' Plain stored velocity. isDcmEscVelocF is a separate flag that this getter does not consult.
    ''' </summary>
    Public Property DcmEscVelocFtS() As Double
        Get
            Return _DcmEscVelocFtS
        End Get
        Set(ByVal Value As Double)
            _DcmEscVelocFtS = Value
        End Set
    End Property
    Dim _DcmEscVelocFtS As Double
    Public Property isDcmEscVelocF() As Boolean
        Get
            Return _DcmEscVelocF
        End Get
        Set(ByVal Value As Boolean)
            _DcmEscVelocF = Value
        End Set
    End Property
    Dim _DcmEscVelocF As Boolean
#End Region

#Region "DCm in Effective and Top Height"

#Region "isBtmEfChordLgtF "
    Public Property isBtmEfChordLgtF() As Boolean
        Get
            Return _isBtmEfChordLgtF
        End Get
        Set(ByVal Value As Boolean)
            _isBtmEfChordLgtF = Value
        End Set
    End Property
    Dim _isBtmEfChordLgtF As Boolean
#End Region


#End Region

#End Region


#Region "Pushers valve"
#Region "intSFType"

    ' 0 = none or open under plate
    ' 2 = A, B
    ' 3 = BM, CM
    ' 4= MD, MG
    ' 5= both 2 and 4 combined
    ' 6= MD
    ' 7= MD with permanent valves 2 every 2nd column

    Public Property intSFType() As Short
        Get
            ' Read by PushValvesOverall, PushValvesUnderPlate, DefaultPctPushOnPanel and
            ' intNoOfLouvres. Nothing checks the value against the listed codes.
            Return _intSFType
        End Get
        Set(ByVal Value As Short)
            _intSFType = Value
        End Set
    End Property
    Dim _intSFType As Short
#End Region

#Region "DefaultPctPushOnPanel "
    ReadOnly Property DefaultPctPushOnPanel() As Double
        ' an initial value (not cleared if set to 0)
        Get
            ' Only panels with a nonzero SFType that are not provalve get a default. That default
            ' is 5 % when the low inlet load flag is set and 15 % otherwise. All other panels get
            ' 0.
            If intSFType > 0 And Not isProvalve Then
                If _LowSFInletLoadL Then Return 5
                Return 15
            End If
            Return 0
        End Get
    End Property

#Region "isLowSFInletLoad"
    Public WriteOnly Property isLowSFInletLoad() As Boolean
        Set(ByVal value As Boolean)
            ' Write-only flag. Its only reader is DefaultPctPushOnPanel.
            _LowSFInletLoadL = value
        End Set
    End Property

    Dim _LowSFInletLoadL As Boolean
#End Region


#End Region

#Region "PctPushOverall"
    Public Property pctPushOverall() As Double
        Get
            ' Order: no push valves gives 0; then a manual percentage; then the overall count as a
            ' share of units; otherwise 0. For example, 38.5 push valves out of 200 units gives
            ' 19.25.
            If _NoPushL Then Return 0
            If _pctPush.Manual Then Return _pctPush.Value
            If Units > 0 Then Return 100 * PushValvesOverall / Units
            Return 0
            ' "return zero if no valves installed or sieve screen"
        End Get
        Set(ByVal Value As Double)
            PctPushSet = Value
            RaiseEvent UnitsUpdate()
        End Set
    End Property

    WriteOnly Property PctPushSet() As Double
        Set(ByVal Value As Double)
            ' A positive percentage becomes manual and releases the push-valve count.
            ' PushValvesOverall then derives the count from it, so count and percentage are never
            ' both manual.
            If Value > 0 Then
                _pctPush.Manual = True
                _pctPush.Value = Value
                _PushValves.Manual = False
            Else : _pctPush.Manual = False
            End If
        End Set
    End Property

    WriteOnly Property isNoPush() As Boolean
        Set(ByVal Value As Boolean)
            ' Write-only. When set, PushValvesOverall, pctPushOverall and PushValvesOpenAreaFt2
            ' all return 0, whatever is stored.
            _NoPushL = Value
        End Set
    End Property
    Public ReadOnly Property ispctPushF() As Boolean
        Get
            Return _pctPush.Manual
        End Get
    End Property

    Dim _PushValves As Param
    Dim _pctPush As Param
    Dim _NoPushL As Boolean
#End Region

#End Region


#Region "Clamping Bar"
    Public Property ClampingBarWdt() As Double
        Get
            Return ClampingBarWdtM / UConv.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Stored through ClampingBarWdtM, so a positive entry becomes manual. This setter
            ' raises TrayGeomUpdate rather than UnitsUpdate.
            ClampingBarWdtM = Value * UConv.LengthConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property

    Public Property ClampingBarWdtM() As Double
        Get
            ' Falls back to DefaultBarWdtIn converted from inches. The default therefore follows
            ' that property until a width is entered.
            If _ClampingBarWdt.Manual Then Return _ClampingBarWdt.Value
            Return DefaultBarWdtIn * UConv.MtoInCFac

        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                _ClampingBarWdt.Manual = True
                _ClampingBarWdt.Value = Value
            Else
                _ClampingBarWdt.Manual = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Default bar width in inches, used only while no manual width exists. MSDLgtM depends on it
    ''' indirectly.
    ''' </summary>
    Public Property DefaultBarWdtIn() As Double
        Get
            Return _DefaultBarWdtIn
        End Get
        Set(ByVal Value As Double)
            _DefaultBarWdtIn = Value
        End Set
    End Property
    Dim _DefaultBarWdtIn As Double

    Public ReadOnly Property isClampingBarWdtF() As Boolean
        Get
            Return _ClampingBarWdt.Manual
        End Get
    End Property

    Dim _ClampingBarWdt As Param
#End Region


#Region "MSD: Chord Lgth / Top,Bottom & Height"
    Public Property MSDLgt() As Double
        Get
            Return MSDLgtM / UConv.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            MSDLgtM = Value * UConv.LengthConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    Public Property MSDLgtM() As Double
        Get
            ' Without a manual length, the outlet chord is reduced at each end by the bar width
            ' less the hole offset. Example: chord 2.0 m, bar 0.05 m and offset 0.01 m give 2.0 −
            ' 2 × 0.04 = 1.92 m.
            If _MSDLgt.Manual Then Return _MSDLgt.Value Else Return ChordLgtOutletM - 2 * (ClampingBarWdtM - HoleOffsetM)
        End Get

        Set(ByVal Value As Double)
            If Value > 0 Then
                _MSDLgt.Manual = True
                _MSDLgt.Value = Value
            Else : _MSDLgt.Manual = False
            End If
        End Set
    End Property
    Public ReadOnly Property isMSDLgtF() As Boolean
        Get
            Return _MSDLgt.Manual
        End Get
    End Property
    Dim _MSDLgt As Param

    Public Property MSDTopWdt() As Double
        Get
            Return MSDTopWdtM / UConv.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            MSDTopWdtM = Value * UConv.LengthConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property

    Public Property MSDTopWdtM() As Double
        Get
            If _MSDTopWdt.Manual Then Return _MSDTopWdt.Value
            ' Without a manual value, the top width is a fixed 0.065 m. MSDBtmWdtM and
            ' MSDTopAreaM2 build on it.
            Return 0.065
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                _MSDTopWdt.Manual = True
                _MSDTopWdt.Value = Value
            Else
                _MSDTopWdt.Manual = False
            End If
        End Set
    End Property
    Public ReadOnly Property isMSDTopWdtF() As Boolean
        Get
            Return _MSDTopWdt.Manual
        End Get
    End Property
    Dim _MSDTopWdt As Param

    Public Property MSDBtmWdt() As Double
        Get
            Return MSDBtmWdtM / UConv.LengthConversionFactor
        End Get

        Set(ByVal Value As Double)
            MSDBtmWdtM = Value * UConv.LengthConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property

    Public Property MSDBtmWdtM() As Double
        Get
            If _MSDBtmWdt.Manual Then Return _MSDBtmWdt.Value
            ' Without a manual value, the bottom width is 0.002 m less than the top width. With
            ' the default top this gives 0.063 m, and it follows a manual top width.
            Return MSDTopWdtM - 0.002

        End Get

        Set(ByVal Value As Double)
            If Value > 0 Then
                _MSDBtmWdt.Manual = True
                _MSDBtmWdt.Value = Value
            Else
                _MSDBtmWdt.Manual = False
            End If
        End Set
    End Property
    Public ReadOnly Property isMSDBtmWdtF() As Boolean
        Get
            Return _MSDBtmWdt.Manual
        End Get
    End Property
    Dim _MSDBtmWdt As Param

    Public Property MSDHt() As Double
        Get
            ' Uses the height conversion factor, unlike MSDLgt and the MSD widths, which use the
            ' length factor.
            Return MSDHtM / UConv.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            MSDHtM = Value * UConv.HeightConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    Public Property MSDHtIn() As Double
        Get
            Return MSDHtM / UConv.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' Converts inches and goes through the MSDHtM setter, so a positive entry becomes
            ' manual and releases the bypass percentage.
            MSDHtM = Value * UConv.MtoInCFac
        End Set
    End Property

    WriteOnly Property MSDHtInSet() As Double
        Set(ByVal Value As Double)
            ' Calculation code path in inches. It writes only while the height is not manual and
            ' does not set the flag.
            If Not _MSDHt.Manual Then _MSDHt.Value = Value * UConv.MtoInCFac
        End Set
    End Property

    Public Property MSDHtInAtDesignZone() As Double
        Get
            Return _MSDHtInAtDesignZone
        End Get
        Set(ByVal Value As Double)
            ' A positive value also switches the design zone on, which then drives MSDHtM. Zero or
            ' a negative value leaves the design-zone flag as it was; only isDesignZoneSet or
            ' DeleteDesignParameters turn it off.
            _MSDHtInAtDesignZone = Value
            If Value > 0 Then _DesignZone = True
        End Set
    End Property
    Dim _MSDHtInAtDesignZone As Double

    Public Property MSDPctBtmOpenAtDesignZone() As Double
        Get
            Return _MSDPctBtmOpenAtDesignZone
        End Get
        Set(ByVal Value As Double)
            ' MSDpctBtmOpen returns this value only while the design zone is active and it is
            ' positive.
            _MSDPctBtmOpenAtDesignZone = Value
        End Set
    End Property

    Dim _MSDPctBtmOpenAtDesignZone As Double

    Public Property MSDHtM() As Double
        Get

            ' Order: a manual height wins; then the design-zone height converted from inches; then
            ' the stored value. With the design zone active, the stored value is never used.
            If _MSDHt.Manual Then Return _MSDHt.Value
            If _DesignZone Then
                Return MSDHtInAtDesignZone * UConv.MtoInCFac
            Else : Return _MSDHt.Value
            End If

        End Get
        Set(ByVal Value As Double)
            ' A positive height becomes manual and releases the bypass percentage. MSDpctBypassSet
            ' does the reverse, so height and bypass are never manual together.
            If Value > 0 Then
                _MSDHt.Manual = True
                _MSDpctBypass.Manual = False
                _MSDHt.Value = Value
            Else
                _MSDHt.Manual = False
            End If
        End Set

    End Property
    WriteOnly Property isDesignZoneSet() As Boolean
        Set(ByVal Value As Boolean)
            ' The only direct way besides DeleteDesignParameters to switch the design zone off,
            ' and it raises no event.
            _DesignZone = Value
        End Set
    End Property
    Public ReadOnly Property isMSDHtF() As Boolean
        Get
            Return _MSDHt.Manual
        End Get
    End Property
    Dim _DesignZone As Boolean
    Dim _MSDHt As Param

#End Region
#Region "Plate Height"
    Public Property PlateHtM() As Double
        Get
            Return _PlateHtM
        End Get
        Set(ByVal value As Double)
            _PlateHtM = value
        End Set
    End Property
    ReadOnly Property PlateHtIn() As Double
        Get
            ' Metres divided by UConv.MtoInCFac. CorrectedSpacingAboveIn and
            ' CorrectedSpacingBelowIn subtract this value.
            Return PlateHtM / UConv.MtoInCFac

        End Get
    End Property
    Dim _PlateHtM As Double
#End Region
#Region "MSDpctBtmOpen"
    Public Property MSDpctBtmOpen() As Double
        Get
            ' Order: a manual value; then a positive design-zone value while the design zone is
            ' active; then any positive stored value; otherwise 20. MSDExitAreaM2 applies the
            ' result as a percentage.
            If _MSDpctBtmOpen.Manual Then Return _MSDpctBtmOpen.Value
            If _DesignZone And MSDPctBtmOpenAtDesignZone > 0 Then Return MSDPctBtmOpenAtDesignZone
            If _MSDpctBtmOpen.Value > 0 Then Return _MSDpctBtmOpen.Value
            Return 20

        End Get
        Set(ByVal Value As Double)
            MSDpctBtmOpenSet = Value
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    WriteOnly Property MSDpctBtmOpenSet() As Double
        Set(ByVal Value As Double)
            ' Stores the value even when it is zero or negative. A stored 0 lets the getter fall
            ' through to its later defaults.
            _MSDpctBtmOpen.Value = Value
            If Value > 0 Then
                _MSDpctBtmOpen.Manual = True
            Else
                _MSDpctBtmOpen.Manual = False
            End If
        End Set

    End Property
    WriteOnly Property SetMSDpctBtmOpen() As Double
        Set(ByVal Value As Double)
            ' Calculation code path. It writes only while the percentage is not manual.
            If Not _MSDpctBtmOpen.Manual Then _MSDpctBtmOpen.Value = Value
        End Set
    End Property

    Public ReadOnly Property isMSDpctBtmOpenF() As Boolean
        Get
            Return _MSDpctBtmOpen.Manual
        End Get
    End Property
    Dim _MSDpctBtmOpen As Param
#End Region

#Region "MSD Size"

    Public Property MSDExitArea() As Double
        Get
            Return MSDExitAreaM2 / UConv.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' A positive display value is converted and made manual. A nonpositive value only
            ' clears the flag and leaves the old area stored, and UnitsUpdate is raised in both
            ' cases.
            If Value > 0 Then
                _MSDExitAreaM2.Value = Value * UConv.AreaConversionFactor
                _MSDExitAreaM2.Manual = True
            Else : _MSDExitAreaM2.Manual = False
            End If
            RaiseEvent UnitsUpdate()
        End Set
    End Property

    ReadOnly Property MSDExitAreaM2() As Double
        Get
            ' Without a manual area, the exit area is length times bottom width times the bottom
            ' open percentage. Example: 1.92 m × 0.063 m × 20 / 100 gives about 0.0242 m2.
            If _MSDExitAreaM2.Manual Then Return _MSDExitAreaM2.Value
            ' If calculated in UA, recalculate at each change using DCm HT
            Return MSDLgtM * MSDBtmWdtM * MSDpctBtmOpen / 100
        End Get

    End Property

    ReadOnly Property MSDExitAreaSqFt() As Double
        Get
            Return MSDExitAreaM2 / UConv.M2toFt2CFac
        End Get
    End Property

    ReadOnly Property isMSDExitAreaF() As Boolean
        Get
            Return _MSDExitAreaM2.Manual
        End Get
    End Property
    Dim _MSDExitAreaM2 As Param
#End Region

#Region "MSD Area"

    '#######################  MSD TOP Area  #########################

    Public Property MSDTopArea() As Double
        Get
            Return MSDTopAreaM2 / UConv.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Same manual rule as MSDExitArea. The computed default in MSDTopAreaM2 is length
            ' times top width, for example 1.92 × 0.065 = 0.1248 m2.
            If Value > 0 Then
                _MSDTopAreaM2.Value = Value * UConv.AreaConversionFactor
                _MSDTopAreaM2.Manual = True
            Else : _MSDTopAreaM2.Manual = False
            End If
            RaiseEvent UnitsUpdate()
        End Set
    End Property

    ReadOnly Property MSDTopAreaM2() As Double
        Get
            If _MSDTopAreaM2.Manual Then Return _MSDTopAreaM2.Value
            ' If calculated in UA, recalculate at each change using DCm HT
            Return MSDLgtM * MSDTopWdtM
        End Get

    End Property

    ReadOnly Property MSDTopAreaSqFt() As Double
        Get
            Return MSDTopAreaM2 / UConv.M2toFt2CFac
        End Get
    End Property
    ReadOnly Property isMSDTopAreaF() As Boolean
        Get
            Return _MSDTopAreaM2.Manual
        End Get
    End Property
    Dim _MSDTopAreaM2 As Param

    '#######################  MSD BOTTOM Area  #########################

    Public Property MSDBtmArea() As Double
        Get
            Return MSDBtmAreaM2 / UConv.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Same manual rule. The computed default in MSDBtmAreaM2 is length times bottom width,
            ' which follows the top width minus 0.002 m unless the bottom width was entered.
            If Value > 0 Then
                _MSDBtmAreaM2.Value = Value * UConv.AreaConversionFactor
                _MSDBtmAreaM2.Manual = True
            Else : _MSDBtmAreaM2.Manual = False
            End If
            RaiseEvent UnitsUpdate()

        End Set
    End Property

    ReadOnly Property MSDBtmAreaM2() As Double
        Get
            If _MSDBtmAreaM2.Manual Then Return _MSDBtmAreaM2.Value
            ' If calculated in UA, recalculate at each change using DCm HT

            Return MSDLgtM * MSDBtmWdtM
        End Get
    End Property


    ReadOnly Property MSDBtmAreaSqFt() As Double
        Get
            Return MSDBtmAreaM2 / UConv.M2toFt2CFac
        End Get
    End Property


    ReadOnly Property isMSDBtmAreaF() As Boolean
        Get
            Return _MSDBtmAreaM2.Manual
        End Get
    End Property
    Dim _MSDBtmAreaM2 As Param

#End Region

#Region "MSD: % Bypass"

    Public Property MSDpctBypass() As Double
        Get
            ' There is no calculated bypass; without a manual value it reads 0.
            If _MSDpctBypass.Manual Then Return _MSDpctBypass.Value
            Return 0
        End Get
        Set(ByVal Value As Double)
            MSDpctBypassSet = Value
            RaiseEvent UnitsUpdate()
        End Set
    End Property

    WriteOnly Property MSDpctBypassSet() As Double
        Set(ByVal Value As Double)
            ' A positive bypass becomes manual and releases the MSD height, the reverse of the
            ' MSDHtM setter. A nonpositive value only clears the flag.
            If Value > 0 Then
                _MSDpctBypass.Manual = True
                _MSDHt.Manual = False
                _MSDpctBypass.Value = Value
            Else
                _MSDpctBypass.Manual = False
            End If
        End Set
    End Property

    Public ReadOnly Property isMSDpctBypassF() As Boolean
        Get
            Return _MSDpctBypass.Manual
        End Get
    End Property

    Dim _MSDpctBypass As Param

#End Region

#Region "BubblePromoters"

#Region "intBubblePromType "
    'BubblePromtype index in array   
    ' 1 = A valve
    ' 2= B valve
    '3= Calibrated exit holes disc
    '4 = top loading valves IVT-

    Public Property intBubblePromType() As Short
        Get
            ' A stored type from 1 to 5 wins. Otherwise, promoters type 2 gives 5 and everything
            ' else gives 1. For example, a stored 0 or 7 with promoters type 2 reads as 5.
            If _intBubblePromTypeSet > 0 And _intBubblePromTypeSet < 6 Then
                Return _intBubblePromTypeSet
            ElseIf intBubblePromotersType = 2 Then
                Return 5
            Else : Return 1
            End If
        End Get
        Set(ByVal Value As Short)
            ' Any Short is stored. Values outside 1 to 5 make the getter use its default, and
            ' BPromHoles and BPromLgtIn follow the result.
            _intBubblePromTypeSet = Value
            RaiseEvent UnitsUpdate()
        End Set
    End Property

    WriteOnly Property intBubblePromTypeSet() As Short
        Set(ByVal Value As Short)
            _intBubblePromTypeSet = Value
        End Set
    End Property
    Dim _intBubblePromTypeSet As Short
#End Region

#Region "BubbleProm"

    Public Property BubbleProm() As Double
        Get
            ' A manual value is honoured only while a promoters type is selected. With promoters
            ' type 0, or without a manual value, the value last written through SetBubbleProm is
            ' returned.
            If _BubbleProm.Manual And Not intBubblePromotersType = 0 Then Return _BubbleProm.Value
            Return _BubblePromL
        End Get
        Set(ByVal Value As Double)
            ' Stored before the flags are decided. A positive value becomes manual. For zero or
            ' less, the user is asked: Yes returns to the value from SetBubbleProm, and No keeps
            ' the entered number as manual.
            _BubbleProm.Value = Value
            If Value > 0 Then
                _BubbleProm.Manual = True
            ElseIf MsgBox("The value will revert to design mode. Do you wish to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                _BubbleProm.Manual = False
            Else
                _BubbleProm.Manual = True
            End If
            RaiseEvent UnitsUpdate()
        End Set

    End Property

    WriteOnly Property BubblePromSet() As Double
        Set(ByVal Value As Double)

            ' Silent variant. Zero releases and zeroes the value, a negative value becomes a
            ' manual 0, and a positive value becomes manual.
            If Value = 0 Then
                _BubbleProm.Manual = False
                _BubbleProm.Value = 0
            Else
                _BubbleProm.Manual = True
                If Value < 0 Then
                    _BubbleProm.Value = 0
                Else : _BubbleProm.Value = Value
                End If
            End If
        End Set
    End Property

    WriteOnly Property SetBubbleProm() As Double
        ' used by I/O, DbCm
        Set(ByVal Value As Double)
            ' Always updates the fallback value used when not manual. The Param value is
            ' overwritten only while it is not manual.
            If Not _BubbleProm.Manual Then _BubbleProm.Value = Value
            _BubblePromL = Value

        End Set
    End Property

#Region "intBubblePromotersType"
    Public Property intBubblePromotersType() As Short
        Get
            Return _intBubblePromotersType
        End Get
        Set(ByVal value As Short)
            ' Changing the promoters type clears the explicitly chosen promoter type, so
            ' intBubblePromType falls back to its default for the new type. Re-assigning the same
            ' value keeps the choice.
            If (_intBubblePromotersType <> value) Then
                _intBubblePromotersType = value
                _intBubblePromTypeSet = 0
            End If
        End Set
    End Property


    Dim _intBubblePromotersType As Short

#End Region

#Region "isBubbleProm "

    Public ReadOnly Property isBubblePromF() As Boolean
        Get
            Return _BubbleProm.Manual
        End Get
    End Property

#End Region

    Dim _BubbleProm As Param, _BubblePromL As Double
#End Region

    Property ActiveAreaBPromSqFt() As Double
        Get
            Return _ActiveAreaBPromSqFt
        End Get
        Set(ByVal value As Double)
            _ActiveAreaBPromSqFt = value
        End Set
    End Property

    Dim _ActiveAreaBPromSqFt As Double

    ReadOnly Property ActiveAreaBAC() As Double
        Get
            'ActiveAreaBAC:  in KT UnitArea, in TCP, myActiveAreaBAC_Cell
            Return (GrossActiveAreaSqFt - _ActiveAreaBPromSqFt) * UConv.M2toFt2CFac / UConv.AreaConversionFactor
        End Get
    End Property


#Region "HoleOffset"
    Public Property HoleOffsetM() As Double
        Get
            Return _HoleOffsetM
        End Get
        Set(ByVal Value As Double)
            _HoleOffsetM = Value
        End Set
    End Property
    Dim _HoleOffsetM As Double

    Public ReadOnly Property BPromHoles() As Double
        Get
            'Holes in the face of the BPromoters by type:
            ' BPromHoles:A valve =15, B Valve=19, Cal Holes 23 , top loading valve 27, sieve 13
            Select Case intBubblePromType
                Case 2 : Return 19
                Case 3 : Return 23
                Case 4 : Return 27
                Case 5 : Return 13
                Case Else : Return 15
            End Select
        End Get
    End Property

    Public ReadOnly Property BPromLgtIn() As Double
        Get
            ' Length per promoter type in inches. Type 5 is the only metric constant, converted by
            ' dividing by UConv.MtoInCFac. Types 1 and unlisted values give 3.03.
            Select Case intBubblePromType
                Case 2 : Return 3.85
                Case 3 : Return 4.67
                Case 4 : Return 5.49
                Case 5 : Return 0.046 / UConv.MtoInCFac
                Case Else : Return 3.03
            End Select
        End Get
    End Property

#End Region
#Region "Private'isFixedValves"
    ''' <summary>
    ''' Write-only. It is read only by the setters of open area, units, density and pitches, where
    ''' it decides whether open area and unit counts are released together with _NetRiseF.
    ''' </summary>
    WriteOnly Property isFixedValves() As Boolean
        Set(ByVal value As Boolean)
            _isFixedValves = value
        End Set
    End Property
    Dim _isFixedValves As Boolean

#End Region

#Region "Private'issieveTray"
    ''' <summary>
    ''' Write-only. It selects the row pitch and base pitch defaults and makes isNyeBtmPunchDown
    ''' follow isPunchDown.
    ''' </summary>
    WriteOnly Property isSieveTray() As Boolean
        Set(ByVal value As Boolean)
            _isSieveTray = value
        End Set
    End Property
    Dim _isSieveTray As Boolean

#End Region

#Region "Private'isPitchInRow"
    ''' <summary>
    ''' Write-only. It selects the same row pitch and base pitch branches as a sieve panel.
    ''' </summary>
    WriteOnly Property isPitchInRow() As Boolean
        Set(ByVal value As Boolean)
            _isPitchInRow = value
        End Set
    End Property
    Dim _isPitchInRow As Boolean

#End Region


#Region "Private'isBiFrac"
    ''' <summary>
    ''' Write-only. It only affects the base pitch getters; in RowPitchM the bi-frac branch returns
    ''' the same plain pitch as the default branch.
    ''' </summary>
    WriteOnly Property isBiFrac() As Boolean
        Set(ByVal value As Boolean)
            _isBiFraq = value
        End Set
    End Property
    Dim _isBiFraq As Boolean

#End Region


#End Region


#Region "Nye ratio"


    WriteOnly Property NyeRatioSet() As Double
        Set(ByVal Value As Double)
            ' A positive ratio becomes manual. A nonpositive one releases the flag so NyeRatio
            ' recomputes.
            If Value > 0 Then
                _NyeRatio.Manual = True
                _NyeRatio.Value = Value
            Else
                _NyeRatio.Manual = False
            End If

        End Set

    End Property
    Public Property NyeRatio() As Double
        Get
            ' Without a manual value, the ratio is 1 plus the effective insert area over the gross
            ' active area. Example: 2 sq ft of insert on 20 sq ft gives 1.1. With no gross area it
            ' reads 1.
            If _NyeRatio.Manual Then Return _NyeRatio.Value Else Return 1 + rtNyeInserttoAA

        End Get
        Set(ByVal Value As Double)
            NyeRatioSet = Value
            RaiseEvent EscAreaUpdate()

        End Set

    End Property
    Public ReadOnly Property isNyeRatioF() As Boolean
        Get
            Return _NyeRatio.Manual
        End Get
    End Property
    Dim _NyeRatio As Param

#End Region

#Region "BtmSlopeAngle"
    Public Property BtmSlopeAngle() As Double
        Get
            Return _BtmSlopeAngle
        End Get
        Set(ByVal Value As Double)
            _BtmSlopeAngle = Value
        End Set

    End Property
    Dim _BtmSlopeAngle, _BtmSlopeAngleSet As Double
#End Region


#Region "intStartUpSpoutsFinal"
    Public Property intStartUpSpoutsFinal() As Short
        Get
            Return _intStartUpSpoutsFinal
        End Get
        Set(ByVal Value As Short)
            _intStartUpSpoutsFinal = Value
        End Set
    End Property
    Dim _intStartUpSpoutsFinal As Short
#End Region

    ReadOnly Property OrificeAreaM2() As Double
        Get
            ' Square feet stored, metres derived by multiplying with UConv.M2toFt2CFac.
            Return _OrificeAreaFt2 * UConv.M2toFt2CFac
        End Get
    End Property

    Public Property RequiredOrificeAreaFt2() As Double
        Get
            Return _RequiredOrificeAreaFt2
        End Get
        Set(ByVal Value As Double)
            ' Setting the required area also overwrites the actual orifice area. Any later
            ' OrificeAreaFt2 adjustment must therefore come after this call.
            _RequiredOrificeAreaFt2 = Value
            _OrificeAreaFt2 = Value
        End Set
    End Property
    Dim _RequiredOrificeAreaFt2 As Double

    Public Property OrificeAreaFt2() As Double
        Get
            Return _OrificeAreaFt2
        End Get
        Set(ByVal Value As Double)
            _OrificeAreaFt2 = Value

        End Set
    End Property
    Dim _OrificeAreaFt2 As Double

#Region "Methods"
    ''' <summary>
    ''' Returns the panel to its calculated defaults without raising any event, so callers must
    ''' trigger their own refresh afterwards.
    ''' </summary>
    Public Sub DeleteDesignParameters()
        ' For most inputs, the flag-clearing setter is called with 0 and then the raw value is
        ' zeroed as well. Many setters only clear Manual on a nonpositive input and leave the old
        ' number in place. Getters such as RowPitchM, BasePitchM and NoOfRowsPerPath would
        ' otherwise keep returning it.
        pctCoverageSet = 0
        _pctCoverage.Value = 0
        GrossActiveAreaM2 = 0
        _GrossActiveAreaM2.Value = 0
        OpenAreaM2 = 0
        _OpenAreaM2.Value = 0
        pctOpenAreaSet = 0
        _pctOpenArea.Value = 0
        UnitsSet = 0
        _Units.Value = 0
        UnitsDenspM2 = 0
        _UnitsDensM2.Value = 0
        PitchM = 0
        _Pitch.Value = 0
        BasePitchM = 0
        _BasePitch.Value = 0
        RowPitchM = 0
        _RowPitch.Value = 0
        PitchFPM = 0
        _PitchFP.Value = 0
        BasePitchFPM = 0
        _BasePitchFP.Value = 0
        RowPitchFPM = 0
        _RowPitchFP.Value = 0
        ' Punch down and Nye face punch-out return to their True defaults. The bottom punch-down
        ' loses both its value and its explicitly-set mark, so a sieve panel follows isPunchDown
        ' again.
        _isPunchDown = True
        NoOfRowsPerPathSet = 0
        ' Nothing is 0 for a Short. Through SetNoOfLouvres it is written only while the louvre
        ' count is not manual.
        SetNoOfLouvres = Nothing
        pctNyeBalFlowSet = 0
        NyeFaceHolesSet = 0
        NyeBtmHolesSet = 0
        NyeFaceHoleDiaM = 0
        NyeBtmHoleDiaM = 0
        _isNyeBtmPunchDownManual = False
        _isNyeBtmPunchDownSet = False
        _isNyeFacePunchOut = True
        ' After the setters have cleared the manual diameters, the stored numbers are put back to
        ' the constructor values. The bottom diameter of 0 makes the getter fall back to 0.019 m.
        _NyeFaceHoleDia.Value = 0.013
        _NyeBtmHoleDia.Value = 0
        _DesignZone = False
        NyeRatioSet = 0
        EffNyeInsertAreaM2 = 0
        PctPushSet = 0
        MSDLgtM = 0
        MSDTopWdtM = 0
        MSDBtmWdtM = 0
        MSDHtM = 0
        MSDpctBtmOpenSet = 0
        MSDpctBypassSet = 0
        ' A stored 1 lies inside the accepted 1 to 5 range, so intBubblePromType reads 1
        ' afterwards, even for promoters type 2.
        _intBubblePromTypeSet = 1
        BubblePromSet = 0
        PushValvesOverallSet = 0
        ' A louvre diameter of 0 makes LouvreDiaM fall back to its default. A clamping bar width
        ' of 0 releases the manual width so DefaultBarWdtIn applies again.
        LouvreDiaM = 0
        FlowPathLgtM = 0
        _FlowPathLgt.Value = 0
        rtLiqFlow = 0
        rtVapFlow = 0
        ClampingBarWdtM = 0
        PushValvesUnderPlateSet = 0
        PctOpenAreaUnderPlateSet = 0
    End Sub

#End Region


#Region "Bubble Cap Trays"


    ''' <summary>
    ''' Write-only. It keeps pitches manual when open area, units or density are entered, stops the
    ''' pitch setters from releasing the unit count, and selects the bubble cap branch of
    ''' BasePitchM.
    ''' </summary>
    WriteOnly Property isBubbleCapTray() As Boolean
        Set(value As Boolean)
            _BubbleCapTrayL = value
        End Set
    End Property
    Dim _BubbleCapTrayL As Boolean

#Region "NoOfRowsPerPath"
    Public Property NoOfRowsPerPath() As Double
        Get
            ' Values of 1 or less, including unset, read as 1. For example, 0.5 reads as 1. The
            ' Manual flag is not consulted by the getter.
            If _NoOfRowsPerPath.Value > 1 Then
                Return _NoOfRowsPerPath.Value
            Else : Return 1
            End If
        End Get
        Set(value As Double)
            NoOfRowsPerPathSet = value
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    WriteOnly Property NoOfRowsPerPathSet() As Double
        Set(value As Double)
            ' A positive count becomes manual. A nonpositive one only clears the flag and leaves
            ' the old count, which the getter keeps returning if it is above 1.
            If value > 0 Then
                _NoOfRowsPerPath.Manual = True
                _NoOfRowsPerPath.Value = value
            Else
                _NoOfRowsPerPath.Manual = False
            End If
        End Set
    End Property
    WriteOnly Property SetNoOfRowsPerPath() As Double
        Set(value As Double)
            ' Calculation code path. It is skipped while the count is manual.
            If _NoOfRowsPerPath.Manual Then Exit Property
            _NoOfRowsPerPath.Value = value

        End Set

    End Property
    Public Property isNoOfRowsPerPathF() As Boolean
        Get
            Return _NoOfRowsPerPath.Manual
        End Get
        Set(value As Boolean)
            _NoOfRowsPerPath.Manual = value
        End Set
    End Property
    Dim _NoOfRowsPerPath As Param


#End Region


#Region "CapsInRows"
    ' Number of Caps in Z- direction 
    'branched array used to convert row data
    Default Public Property CapsInRow(ByVal intRow As Short) As Double

        Get
            ' Default indexed property over a fixed array with indices 0 to 250. Any other row
            ' index throws IndexOutOfRangeException.
            Return _CapsInRowBraA(intRow)
        End Get

        Set(ByVal Value As Double)
            _CapsInRowBraA(intRow) = Value

        End Set
    End Property

    ''' <summary>
    ''' Declared with upper bound 250, giving 251 entries that all start at 0.
    ''' </summary>
    Dim _CapsInRowBraA(250) As Double

#End Region


#Region "rtLiqFlow"


    Public Property rtLiqFlow() As Double
        Get
            Return _rtLiqFlow.Value
        End Get
        Set(value As Double)
            ' A positive ratio becomes manual. A nonpositive one only clears the flag and keeps
            ' the old ratio readable.
            If value > 0 Then
                _rtLiqFlow.Manual = True
                _rtLiqFlow.Value = value
            Else
                _rtLiqFlow.Manual = False
            End If

        End Set
    End Property
    Public WriteOnly Property PctLiqFlow() As Double
        Set(ByVal value As Double)
            ' The percentage is stored as a ratio, for example 40 becomes 0.4. Any nonzero input,
            ' including a negative one, becomes manual and raises TrayGeomUpdate. Zero asks the
            ' user whether to reset the distribution: Yes raises ResetDistribution and No raises
            ' TrayGeomUpdate.
            _rtLiqFlow.Value = value / 100
            If value = 0 Then
                _rtLiqFlow.Manual = False
            Else
                _rtLiqFlow.Manual = True
            End If

            If _rtLiqFlow.Manual Then
                RaiseEvent TrayGeomUpdate()
            Else
                If MsgBox("Reset the distribution to the default values?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    RaiseEvent ResetDistribution()

                Else : RaiseEvent TrayGeomUpdate()
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property isrtLiqFlowF() As Boolean
        Get
            Return _rtLiqFlow.Manual
        End Get
    End Property
    Dim _rtLiqFlow As Param
#End Region

#Region "rtVapFlow"

    Public Property rtVapFlow() As Double
        Get
            Return _rtVapFlow.Value
        End Get
        Set(value As Double)
            ' Unlike rtLiqFlow, only exactly zero releases the flag. Any other value, including a
            ' negative one, becomes manual. Zero leaves the old ratio stored.
            If value = 0 Then
                _rtVapFlow.Manual = False
            Else
                _rtVapFlow.Manual = True
                _rtVapFlow.Value = value
            End If
        End Set
    End Property


    Public WriteOnly Property PctVapFlow() As Double
        Set(ByVal value As Double)
            ' Same sequence as PctLiqFlow: stored as a fraction, manual for nonzero input, and the
            ' same prompt deciding between ResetDistribution and TrayGeomUpdate when zero.
            _rtVapFlow.Value = value / 100
            If value = 0 Then
                _rtVapFlow.Manual = False
            Else
                _rtVapFlow.Manual = True
            End If
            If _rtVapFlow.Manual Then
                RaiseEvent TrayGeomUpdate()
            Else
                If MsgBox("Reset the distribution to the default values?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    RaiseEvent ResetDistribution()
                Else : RaiseEvent TrayGeomUpdate()
                End If
            End If

        End Set
    End Property

    Public ReadOnly Property isrtVapFlowF() As Boolean
        Get
            Return _rtVapFlow.Manual
        End Get
    End Property
    Dim _rtVapFlow As Param


#End Region

#Region "isPlateinDC"


    Public Property isPlateinDC() As Boolean
        Get
            ' Read by CorrectedActiveAreaSqFt. The plate-area correction is applied only while
            ' this flag is True.
            Return _isPlateinDC
        End Get
        Set(value As Boolean)
            _isPlateinDC = value
        End Set
    End Property
    Dim _isPlateinDC As Boolean

#End Region

#Region "isNetRiseF"


    Public Property isNetRiseF() As Boolean
        Get
            ' Read together with _isFixedValves. On fixed-valve panels, open area and unit counts
            ' are released in pairs only when this flag is True.
            Return _NetRiseF
        End Get
        Set(value As Boolean)
            _NetRiseF = value
        End Set
    End Property
    Dim _NetRiseF As Boolean
#End Region


#End Region

#Region "Units Information"

    Sub DeleteUnitsInfo()
        ' Releases units, density, open area and percentage without touching their values.
        ' Pitches, FP counts and FP densities keep their flags.
        _Units.Manual = False
        _UnitsDensM2.Manual = False
        _OpenAreaM2.Manual = False
        _pctOpenArea.Manual = False
    End Sub
    Dim _VapourVectorAngle As Double
#Region "SlotSealKGIn"
    Public Property SlotSealKGIn() As Double
        Get
            ' Inches are converted to a stored metric value. The read-only SlotSealKG converts
            ' that metric value with the height factor.
            Return _SlotSealKGM / UConv.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            _SlotSealKGM = Value * UConv.MtoInCFac
        End Set
    End Property
    ReadOnly Property SlotSealKG() As Double
        Get
            Return _SlotSealKGM / UConv.HeightConversionFactor

        End Get
    End Property
    ReadOnly Property SlotSealKGM() As Double
        Get
            Return _SlotSealKGM
        End Get
    End Property
    Dim _SlotSealKGM As Double

#End Region

#Region "MaxFracRatioNew"
    Public Property MaxFracRatioNew() As Double
        Get
            Return _MaxFracRatioNew

        End Get
        Set(ByVal Value As Double)
            _MaxFracRatioNew = Value

        End Set
    End Property
    Dim _MaxFracRatioNew As Double
#End Region


#End Region

#Region "Push Parameters"

#Region "intNoOfLouvres"
    Public Property intNoOfLouvres() As Short
        Get
            ' Only SFType 5 and 7 expose a louvre count. Every other type reads 0, whatever is
            ' stored.
            If intSFType = 5 Or intSFType = 7 Then
                Return _intNoOfLouvres
            End If
            Return 0
        End Get
        Set(ByVal Value As Short)
            ' The count is stored first. A negative count releases the flag and a positive one
            ' becomes manual. Zero asks the user: Yes releases the flag, and No keeps 0 as a
            ' manual count. UnitsUpdate follows in every case.
            _intNoOfLouvres = Value
            If Value < 0 Then
                _intNoOfLouvresL = False
            Else
                _intNoOfLouvresL = True
                If Value = 0 Then
                    If MsgBox("The value will revert to design mode. Do you wish to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        _intNoOfLouvresL = False
                    End If
                End If
            End If
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    WriteOnly Property intNoOfLouvresSet() As Short
        Set(ByVal Value As Short)
            ' Silent variant. Zero releases the flag; any other value, including a negative one,
            ' becomes manual.
            _intNoOfLouvres = Value
            If Value = 0 Then _intNoOfLouvresL = False Else _intNoOfLouvresL = True
        End Set
    End Property

    WriteOnly Property SetNoOfLouvres() As Short
        Set(ByVal Value As Short)
            ' Calculation code path. It is skipped while the count is manual.
            If _intNoOfLouvresL Then Exit Property
            _intNoOfLouvres = Value
        End Set
    End Property

    Public Property isNoOfLouvresF() As Boolean
        Get
            Return _intNoOfLouvresL
        End Get
        Set(ByVal Value As Boolean)
            _intNoOfLouvresL = Value
        End Set
    End Property
    Dim _intNoOfLouvres As Short
    Dim _intNoOfLouvresL As Boolean
#End Region


#Region "Louvres"

#Region "LouvreDia"
    Public Property LouvreDia() As Double
        Get
            Return LouvreDiaM / UConv.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' A nonpositive input is ignored and the old diameter stays. UnitsUpdate is raised
            ' even then.
            If Value > 0 Then _LouvreDiaM = Value * UConv.SmallDimConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    ReadOnly Property LouvreDiaIn() As Double
        Get
            ' Reads the raw field, so it shows 0 while LouvreDiaM is falling back to its default.
            Return _LouvreDiaM / UConv.MtoInCFac
        End Get

    End Property
    Public Property LouvreDiaM() As Double
        Get
            ' Without a stored positive diameter, the default is 1.53125 inches converted to
            ' metres.
            If _LouvreDiaM > 0 Then
                Return _LouvreDiaM
            Else : Return 1.53125 * UConv.MtoInCFac
            End If
        End Get
        Set(ByVal Value As Double)
            _LouvreDiaM = Value
        End Set
    End Property
    Dim _LouvreDiaM As Double
    ReadOnly Property LouvreAreaM2(ByVal intLouvreType As Short) As Double
        Get
            ' Types 0 and 1 are fixed areas. Type 2 is the circle area of LouvreDiaM, so it
            ' follows that default. Any other type reaches no Return and yields 0.
            Select Case intLouvreType
                Case Is = 0
                    Return 0.00018504 ' area of syn louv in m2 for typeS 
                Case Is = 1                    '/ thickness is about 2.3mm
                    Return 0.00038067 'area of syn louv in m2 for typeM 'with thickness 3.8mm
                Case Is = 2
                    Return UConv.Pi * LouvreDiaM * LouvreDiaM / 4 '/ thickness is about 2.3mm
            End Select
        End Get

    End Property
#End Region

#Region "BPromOpenArea"

    Public Property BPromOpenAreaFt2() As Double
        Get
            Return _BPromOpenAreaFt2
        End Get
        Set(ByVal Value As Double)
            _BPromOpenAreaFt2 = Value
        End Set
    End Property
    Dim _BPromOpenAreaFt2 As Double
#End Region

#Region "PushValvesOpenArea"
    Public Property PushValvesOpenAreaFt2() As Double
        Get
            ' Reads 0 while the panel is flagged as having no push valves, whatever open area is
            ' stored.
            If _NoPushL Then Return 0
            Return _PushValvesOpenArea
        End Get
        Set(ByVal Value As Double)
            _PushValvesOpenArea = Value
        End Set
    End Property

    Dim _PushValvesOpenArea As Double
#End Region

#Region "ValvesOpenArea"
    ' open area of Valves and all push valves independent if below or above plate level
    Public Property ValvesOpenAreaFt2() As Double
        Get
            Return _ValvesOpenArea

        End Get
        Set(ByVal Value As Double)
            _ValvesOpenArea = Value
        End Set
    End Property
    Dim _ValvesOpenArea As Double
#End Region


#Region "NumberOfNotches"
    Public Property NumberOfNotches() As Double
        Get
            Return _NumberOfNotches

        End Get
        Set(ByVal Value As Double)
            _NumberOfNotches = Value
        End Set
    End Property
    Dim _NumberOfNotches As Double
#End Region

#End Region

#End Region

#Region "weir chords and wall distance"
    ' outer weir coordinates and tower inside radius (Circular Trays)

    Public Property WidthM() As Double
        Get
            ' Returns the stored width only when positive. The setter already clamps negatives to
            ' 0. The width drives the FlowPathLgtM default, the gross area calculation and both
            ' chords.
            If _WidthM > 0 Then Return _WidthM Else Return 0
        End Get
        Set(ByVal Value As Double)
            If Value < 0 Then
                _WidthM = 0
            Else
                _WidthM = Value
            End If
        End Set
    End Property

    Public Property EtoWDistM() As Double
        Get
            ' Clamped to 0 or more by the setter. At 0, GrossActiveAreaM2 uses its single-call
            ' branch.
            Return _EtoWDistM
        End Get
        Set(ByVal Value As Double)
            If Value < 0 Then
                _EtoWDistM = 0
            Else
                _EtoWDistM = Value
            End If
        End Set
    End Property

    Public ReadOnly Property Chord1Lgt() As Double
        Get
            Dim CLM As Double
            ' full chord DCmBottom or Inlet DC
            If WidthM > 0 And _TwrDia > 0 Then
                CLM = TrayFunc.SgmLgtCalc(_TwrDia, EtoWDistM, WallDistanceM)
            Else
                CLM = 0.0#
            End If
            Return CLM
        End Get
    End Property

    Public ReadOnly Property Chord2Lgt() As Double
        Get
            Dim CLM As Double
            'outlet DC
            If WidthM > 0 And _TwrDia > 0 Then
                CLM = TrayFunc.SgmLgtCalc(_TwrDia, EtoWDistM + WidthM, WallDistanceM)
            Else
                CLM = 0.0#
            End If
            Return CLM
        End Get
    End Property

    ''' <summary>
    ''' Not clamped. Any positive value forces GrossActiveAreaM2 to compute even when a calculated
    ''' value has been stored.
    ''' </summary>
    Public Property WallDistanceM() As Double
        Get
            Return _WallDistanceM
        End Get
        Set(ByVal Value As Double)
            _WallDistanceM = Value
        End Set
    End Property

    Dim _WidthM, _EtoWDistM, _WallDistanceM As Double

#End Region


#Region "percentHeavys"
    WriteOnly Property pctHeavysSet() As Double
        Set(ByVal Value As Double)
            ' Only values from 0 to 100 inclusive are accepted. Anything else is silently ignored
            ' and the previous share stays.
            If Value >= 0 And Value <= 100 Then _pctHeavys = Value
        End Set
    End Property
    Public Property pctHeavys() As Double
        Get
            Return _pctHeavys
        End Get
        Set(value As Double)
            ' TrayGeomUpdate is raised even when the value was rejected by pctHeavysSet.
            pctHeavysSet = value
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property

    Dim _pctHeavys As Double
#End Region
#Region "TValveAreaRatio"

    Public Property TValveAreaRatio() As Double
        Get
            Return _TValveAreaRatio
        End Get
        Set(value As Double)
            _TValveAreaRatio = value
        End Set
    End Property
    Dim _TValveAreaRatio As Double
#End Region

#Region "HydrDiaIn"
    Public Property HydrDiaIn() As Double
        Get
            Return _HydrDiaIn
        End Get
        Set(value As Double)
            _HydrDiaIn = value
        End Set
    End Property
    Dim _HydrDiaIn As Double
#End Region


#Region "general"

    Public Property UnitOpAreaFt2() As Double
        Get
            Return _UnitOpAreaFt2
        End Get
        Set(ByVal Value As Double)
            _UnitOpAreaFt2 = Value
        End Set
    End Property
    Public Property ValveEqDiaIn() As Double
        Get
            Return _ValveEqDiaIn
        End Get
        Set(ByVal Value As Double)
            _ValveEqDiaIn = Value

        End Set
    End Property
    ''' <summary>
    ''' Read by DefaultPctPushOnPanel, where provalve panels get no default push percentage.
    ''' </summary>
    Public Property isProvalve() As Boolean
        Get
            Return _isProvalve
        End Get
        Set(ByVal Value As Boolean)
            _isProvalve = Value
        End Set
    End Property

    Dim _UnitOpAreaFt2, _ValveEqDiaIn As Double
    Dim _isProvalve As Boolean
#End Region


#Region "unit density"

#Region "UnitsFP"

    Public Property UnitsFP() As Double
        Get
            Return _UnitsFP.Value
        End Get
        Set(ByVal Value As Double)
            ' Goes through UnitsSetFP and then raises UnitsUpdate. It mirrors Units for the FP
            ' values.
            UnitsSetFP = Value
            RaiseEvent UnitsUpdate()

        End Set
    End Property


    WriteOnly Property UnitsSetFP() As Double
        Set(ByVal Value As Double)
            ' A positive FP count becomes manual. Open area is released under the fixed-valve rule
            ' and pitches unless the panel is bubble cap. The FP density is released, but the main
            ' unit count and main density are not.
            If Value > 0 Then
                _UnitsFP.Manual = True
                _UnitsFP.Value = Value
                ' a change in the open area or the pitches changes the units per plate area: reset calculated defaults
                If Not _isFixedValves Or (_isFixedValves And _NetRiseF) Then
                    _OpenAreaM2.Manual = False
                    _pctOpenArea.Manual = False
                End If
                If Not _BubbleCapTrayL Then
                    _Pitch.Manual = False
                    _PitchFP.Manual = False
                End If
                _UnitsDensFPM2.Manual = False
            Else : _UnitsFP.Manual = False
            End If

        End Set
    End Property

    WriteOnly Property SetUnitsFP() As Double
        Set(ByVal Value As Double)
            ' Calculation code path. It is skipped while the FP count is manual.
            If _UnitsFP.Manual Then Exit Property
            _UnitsFP.Value = Value
        End Set
    End Property

    Public Property isUnitsFPF() As Boolean
        Get
            Return _UnitsFP.Manual
        End Get
        Set(ByVal Value As Boolean)
            _UnitsFP.Manual = Value
        End Set
    End Property
    Dim _UnitsFP As Param
#End Region


#Region "UnitsDensFP"

    Public Property UnitsDensFP() As Double
        Get
            Return _UnitsDensFPM2.Value / UConv.UnitDensityConversionFactor
        End Get
        Set(ByVal Value As Double)
            UnitsDensFPpM2 = Value * UConv.UnitDensityConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property
    ''' <summary>
    ''' The density factor cancels, so this equals the stored per-m2 FP density times
    ''' UConv.M2toFt2CFac. pctCoverageFP uses it.
    ''' </summary>
    ReadOnly Property UnitsDensFPpSqFt() As Double
        Get
            Return UnitsDensFP * UConv.UnitDensityConversionFactor * UConv.M2toFt2CFac
        End Get
    End Property
    Public Property UnitsDensFPpM2() As Double
        Get
            Return _UnitsDensFPM2.Value
        End Get
        Set(ByVal Value As Double)
            ' A positive FP density becomes manual and releases open area, pitches and the FP
            ' count under the same rules as the UnitsDenspM2 setter.
            If Value > 0 Then
                _UnitsDensFPM2.Manual = True
                _UnitsDensFPM2.Value = Value
                If Not _isFixedValves Or (_isFixedValves And _NetRiseF) Then
                    _OpenAreaM2.Manual = False
                    _pctOpenArea.Manual = False
                End If
                If Not _BubbleCapTrayL Then
                    _Pitch.Manual = False
                    _PitchFP.Manual = False
                End If
                _UnitsFP.Manual = False
            Else : _UnitsDensFPM2.Manual = False
            End If
        End Set
    End Property

    WriteOnly Property SetUnitsDensFP() As Double
        Set(ByVal Value As Double)
            ' Calculation code path. It is skipped while the FP density is manual.
            If _UnitsDensFPM2.Manual Then Exit Property
            _UnitsDensFPM2.Value = Value
        End Set
    End Property

    Public Property isUnitsDensFPF() As Boolean
        Get
            Return _UnitsDensFPM2.Manual
        End Get
        Set(ByVal Value As Boolean)
            _UnitsDensFPM2.Manual = Value
        End Set
    End Property


    Dim _UnitsDensFPM2 As Param
#End Region

#End Region


#Region "Pitches FP"
#Region "PitchFP"

    Public Property PitchFP() As Double
        Get
            Return PitchFPM / UConv.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Converted with the small-dimension factor and stored through PitchFPM before
            ' UnitsUpdate is raised.
            PitchFPM = Value * UConv.SmallDimConversionFactor
            RaiseEvent UnitsUpdate()

        End Set
    End Property

    Public Property PitchFPIn() As Double
        Get
            Return PitchFPM / UConv.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' Writes and marks the FP pitch manual directly, leaving every dependent flag
            ' unchanged.
            _PitchFP.Value = Value * UConv.MtoInCFac
            _PitchFP.Manual = True
        End Set
    End Property

    Public Property PitchFPM() As Double
        Get
            'PitchFPM is used to calculate rowpitchFP ,BasePitchFP and PctCoverageFP
            'note if manual for Unit density  then PitchFP not manual . Using this sync cells in UAs will not change
            Return _PitchFP.Value
        End Get
        Set(ByVal Value As Double)
            ' A positive FP pitch becomes manual. It releases the main unit density, open area
            ' under the fixed-valve rule, and the main unit count unless the panel is bubble cap.
            ' The FP density and FP count keep their flags.
            If Value > 0 Then

                _PitchFP.Manual = True
                _PitchFP.Value = Value
                _UnitsDensM2.Manual = False
                If Not _isFixedValves Or (_isFixedValves And _NetRiseF) Then
                    _OpenAreaM2.Manual = False
                    _pctOpenArea.Manual = False
                End If
                If Not _BubbleCapTrayL Then _Units.Manual = False
            Else : _PitchFP.Manual = False
            End If
        End Set

    End Property

    WriteOnly Property SetGlobalPitchFP() As Double
        Set(ByVal Value As Double)
            ' Skipped while the FP pitch is manual. Otherwise it records whether a positive value
            ' arrived and stores it, even zero, without setting Manual.
            If _PitchFP.Manual Then Exit Property
            If Value > 0 Then
                _GlobalPitchFP = True
            Else
                _GlobalPitchFP = False
            End If
            _PitchFP.Value = Value
        End Set
    End Property

    Public Property isPitchFPF() As Boolean
        Get
            Return _PitchFP.Manual
        End Get
        Set(ByVal Value As Boolean)
            _PitchFP.Manual = Value
        End Set
    End Property

    Dim _PitchFP As Param
    Dim _GlobalPitchFP As Boolean
#End Region

#Region "RowPitchFP"
    Public Property RowPitchFP() As Double
        Get
            Return RowPitchFPM / UConv.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Display value converted to metres and stored through RowPitchFPM, so a positive
            ' entry becomes manual.
            RowPitchFPM = Value * UConv.SmallDimConversionFactor
            RaiseEvent UnitsUpdate()
        End Set
    End Property

    WriteOnly Property SetRowPitchFP() As Double
        Set(ByVal Value As Double)
            ' Calculation code path. It is dropped while the FP row pitch is manual.
            If _RowPitchFP.Manual Then Exit Property
            _RowPitchFP.Value = Value
        End Set
    End Property

    Public Property RowPitchFPIn() As Double
        Get
            Return RowPitchFPM / UConv.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' Goes through SetRowPitchFP, so the inch value is ignored while manual and never sets
            ' the flag.
            SetRowPitchFP = Value * UConv.MtoInCFac
        End Set
    End Property


    Public Property RowPitchFPM() As Double
        Get
            'RowPitchFPM- If Sieve or Fixed valve trays - FPM must have necessary defaults
            '(the RowPitchFP calculate from PitchFP, which can be linked to UnitsDensFP and segmental parameters with NetRise = 0)
            '- If  Bubble, MVG, MD, or Ballast trays, if the RowPitchFP. is not manual,
            'then RowPitchFPM is calculated from PitchFPM  TO USE ONLY IN INPUT FROM MBALANCE
            If _RowPitchFP.Manual Or _RowPitchFP.Value > 0 Then
                ' Any positive stored value wins, manual or not. Sieve and pitch-in-row panels
                ' derive 0.8660255 times the FP pitch, for example 0.05 m gives about 0.0433 m.
                ' Every other panel uses the FP pitch itself.
                Return _RowPitchFP.Value
            ElseIf _isSieveTray Or _isPitchInRow Then
                Return 0.8660255 * PitchFPM 'geometry with d for row and div by 2
            Else : Return PitchFPM  ' for BC, MVG,MD, Ballast or fixed valve trays
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                _RowPitchFP.Manual = True
                _RowPitchFP.Value = Value
            Else : _RowPitchFP.Manual = False
            End If
        End Set
    End Property

    Public Property isRowPitchFPF() As Boolean
        Get
            Return _RowPitchFP.Manual
        End Get
        Set(ByVal Value As Boolean)
            _RowPitchFP.Manual = Value

        End Set

    End Property
    Dim _RowPitchFP As Param
#End Region

#Region "BasePitchFP"
    Public Property BasePitchFP() As Double
        Get
            Return BasePitchFPM / UConv.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            BasePitchFPM = Value * UConv.SmallDimConversionFactor
            RaiseEvent UnitsUpdate()

        End Set
    End Property

    Public Property BasePitchFPM() As Double

        Get
            ' BasePitchFPM is not calculated here in UA now
            ' depends on user decision in the UA
            ' if manual return it , If sieve or fixed valve trays or if value>0 , assumme manual input
            ' if not connected to sync cells,  return calculated value
            ' if sync cells, return 2.5 for bubble c trays
            If _BasePitchFP.Manual Or _isSieveTray Or _isPitchInRow Or _isBiFraq Or _BasePitchFP.Value > 0 Then Return _BasePitchFP.Value
            Return 2.5 * UConv.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' A positive FP base pitch becomes manual and releases the main unit density, not the
            ' FP density.
            If Value > 0 Then
                _BasePitchFP.Manual = True
                _UnitsDensM2.Manual = False
                _BasePitchFP.Value = Value
            Else : _BasePitchFP.Manual = False
            End If

        End Set

    End Property

    Public Property BasePitchFPIn() As Double
        Get
            Return BasePitchFPM / UConv.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' Calculation code path in inches. It writes only while not manual and never sets the
            ' flag.
            If Not _BasePitchFP.Manual Then _BasePitchFP.Value = Value * UConv.MtoInCFac
        End Set
    End Property
    Public Property isBasePitchFPF() As Boolean
        Get
            Return _BasePitchFP.Manual
        End Get
        Set(ByVal Value As Boolean)
            _BasePitchFP.Manual = Value
        End Set
    End Property
    Dim _BasePitchFP As Param
#End Region

#Region "NoOfRowsPerPathFP"
    Public Property NoOfRowsPerPathFP() As Double
        ' if no values the UA calculates by defaults
        Get
            ' As with NoOfRowsPerPath, any stored value of 1 or less reads as 1, and the Manual
            ' flag is not consulted.
            If _NoOfRowsPerPathFP.Value > 1 Then Return _NoOfRowsPerPathFP.Value
            Return 1
        End Get
        Set(ByVal value As Double)
            NoOfRowsPerPathFPSet = value
            RaiseEvent UnitsUpdate()

        End Set
    End Property
    WriteOnly Property NoOfRowsPerPathFPSet() As Double
        Set(ByVal value As Double)
            ' A positive count becomes manual. A nonpositive count only clears the flag and leaves
            ' the old count readable.
            If value > 0 Then
                _NoOfRowsPerPathFP.Manual = True
                _NoOfRowsPerPathFP.Value = value
            Else
                _NoOfRowsPerPathFP.Manual = False

            End If
        End Set
    End Property
    WriteOnly Property SetNoOfRowsPerPathFP() As Double
        Set(ByVal value As Double)
            ' Calculation code path. It is skipped while the FP count is manual.
            If _NoOfRowsPerPathFP.Manual Then Exit Property
            _NoOfRowsPerPathFP.Value = value
        End Set
    End Property
    Public Property isNoOfRowsPerPathFPF() As Boolean
        Get
            Return _NoOfRowsPerPathFP.Manual
        End Get
        Set(value As Boolean)
            _NoOfRowsPerPathFP.Manual = value
        End Set
    End Property
    Dim _NoOfRowsPerPathFP As Param
#End Region

#End Region

#Region "percent coverageFP"
    ' meaningful for FP trays in TrayUnits Use 
    ' UnitsDensFP in [Units per plate area], BasePitchFP in and RowPitchFP in need to be given (Ins)
    Public Property pctCoverageFP() As Double
        Get
            ' Same caching scheme as pctCoverage, using the FP pitches and the FP density in
            ' square feet. Example: 3 in by 2 in pitches and 12 units per sq ft give 50.
            ' Non-manual results are capped at 74 and the cap is written back.
            If Not _pctCoverageFP.Manual Then
                If Not _isCoverageSetFP Then
                    Dim Area As Double = BasePitchFPIn * RowPitchFPIn / 144
                    If UnitsDensFP > 0 And Area > 0 Then

                        Dim SqFtPerUnit As Double = 1.0R / Area / UnitsDensFPpSqFt
                        _pctCoverageFP.Value = 100 / SqFtPerUnit
                    End If
                End If
                If _pctCoverageFP.Value > 74 Then _pctCoverageFP.Value = 74
            End If

            Return _pctCoverageFP.Value

        End Get
        Set(ByVal Value As Double)
            pctCoverageFPSet = Value
            RaiseEvent UnitsUpdate()
        End Set
    End Property


    WriteOnly Property pctCoverageFPSet() As Double
        Set(ByVal Value As Double)
            ' A positive value becomes manual and is returned uncapped. A nonpositive value clears
            ' both the manual flag and the supplied flag, so the next read recomputes.
            If Value > 0 Then
                _pctCoverageFP.Manual = True
                _pctCoverageFP.Value = Value
            Else
                _pctCoverageFP.Manual = False
                _isCoverageSetFP = False
            End If
        End Set
    End Property

    WriteOnly Property SetpctCoverageFP() As Double
        Set(ByVal Value As Double)
            ' Calculation code path. It is skipped while manual and capped at 74. A positive value
            ' stops the getter from recomputing until zero is supplied again.
            If _pctCoverageFP.Manual Then Exit Property
            _pctCoverageFP.Value = Value
            If _pctCoverageFP.Value > 74 Then _pctCoverageFP.Value = 74
            If Value > 0 Then
                _isCoverageSetFP = True
            Else : _isCoverageSetFP = False
            End If

        End Set
    End Property

    Public Property ispctCoverageFPF() As Boolean
        Get
            Return _pctCoverageFP.Manual
        End Get
        Set(ByVal Value As Boolean)
            _pctCoverageFP.Manual = Value
        End Set
    End Property
    Dim _isCoverageSetFP As Boolean
    Dim _pctCoverageFP As Param
#End Region

End Class
End Namespace
