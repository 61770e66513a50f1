' Resolves the calculation inputs for each feed pipe assembly, one entry in _pipes per intDIndex,
' with laterals, downtubes and their schedules further divided by intSplitIndex. Each input pairs
' a stored value with an entered flag. A getter returns the stored value when its flag is set;
' otherwise it derives a default from a related part, so the T-pipe diameter falls back to the
' header and the header falls back to the nozzle. Setters store the value and set or clear the
' flag from it. The nominal and display-unit setters then raise UpdateValues, while the ...Set
' variants, the meter setters and the schedule setters write without raising it.
Option Explicit On
Imports App.Resources
Imports VelteRio

Namespace QualaNex

Partial Public Class FeedPipe


    ''' <summary>
    ''' Writes one split's lateral nominal diameter without raising UpdateValues. The public
    ''' LateralNominalDiaIn setter routes through here and then raises the event once.
    ''' </summary>
    Public Property LateralNominalDiaInSet(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Double
        Get
            Return LateralNominalDiaIn(intDIndex, intSplitIndex)
        End Get
        Set(ByVal value As Double)
            With _pipes(intDIndex)
                .LateralNominalDiaIn(intSplitIndex) = value
                ' A positive value marks the nominal as entered and clears isLateralF for that
                ' split. Zero or a negative value only clears the entered flag, so the getter goes
                ' back to its derived fallback while the stored number stays.
                If value > 0 Then
                    .isLateralNominalDiaF(intSplitIndex) = True
                    .isLateralF(intSplitIndex) = False
                Else
                    .isLateralNominalDiaF(intSplitIndex) = False
                End If
            End With
        End Set
    End Property
    ''' <summary>
    ''' Resolves in this order: the split's own entered value; for split 0, a default from the part
    ''' chosen by the feed pipe type; for other splits, split 0's stored value only when split 0 was
    ''' entered, else the T-pipe nominal. Example: split 2 and split 0 both not entered, T-pipe
    ''' nominal 4 and no direct T-pipe diameter gives 4, even when split 0 itself resolves to a
    ''' header or nozzle nominal.
    ''' </summary>
    Public Property LateralNominalDiaIn(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Double
        Get
            'Lateral nomInnerDia should fall back on t-pipe,
            'but only valid for default (index=0) side -> limitation by Visual layout, function!
            If isLateralNominalDiaF(intDIndex, intSplitIndex) Then
                Return _pipes(intDIndex).LateralNominalDiaIn(intSplitIndex)
            ElseIf intSplitIndex = 0 Then
                Select Case strFeedPipeType(intDIndex, False)
                    Case StringResources.ReadPackedString(15280)
                        ' A directly entered diameter on the source part suppresses the fallback,
                        ' so 0 is returned instead of that part's nominal.
                        If isTPipeDiaF(intDIndex) Then Return 0 Else Return TPipeNominalDiaIn(intDIndex)
                    Case StringResources.ReadPackedString(15267)
                        If isHeaderDiaF(intDIndex) Then Return 0 Else Return HeaderNominalDiaIn(intDIndex)
                    Case Else
                        ' Uses Or, not OrElse, so both checks are evaluated. An externally mounted
                        ' nozzle or a directly entered nozzle diameter gives 0.
                        If isMountExternal(intDIndex) Or isNozzleDiaF(intDIndex) Then Return 0 Else Return NozzleNominalDiaIn(intDIndex)
                End Select
            ElseIf isLateralNominalDiaF(intDIndex, 0) Then
                Return _pipes(intDIndex).LateralNominalDiaIn(0)
            Else
                If isTPipeDiaF(intDIndex) Then Return 0 Else Return TPipeNominalDiaIn(intDIndex)
            End If
        End Get
        Set(ByVal value As Double)
            ' Delegates the write and flag handling to LateralNominalDiaInSet, then notifies
            ' listeners.
            LateralNominalDiaInSet(intDIndex, intSplitIndex) = value
            RaiseEvent UpdateValues()
        End Set
    End Property
    ''' <summary>
    ''' Raw flag access. Setting it False brings back the derived fallback without erasing the
    ''' stored diameter; the other ...F pass-through properties below behave the same way.
    ''' </summary>
    Public Property isLateralNominalDiaF(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Boolean
        Get
            Return _pipes(intDIndex).isLateralNominalDiaF(intSplitIndex)
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).isLateralNominalDiaF(intSplitIndex) = value
        End Set
    End Property


    Public Property DowntubesNominalDiaInSet(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Double
        Get
            Return DowntubesNominalDiaIn(intDIndex, intSplitIndex)
        End Get
        Set(ByVal value As Double)
            ' Follows the same flag rules as the lateral setter. A positive value marks the
            ' diameter as entered and clears isDowntubesF; any other value only clears the entered
            ' flag.
            With _pipes(intDIndex)
                .DowntubesNominalDiaIn(intSplitIndex) = value
                If value > 0 Then
                    .isDowntubesNominalDiaF(intSplitIndex) = True
                    .isDowntubesF(intSplitIndex) = False
                Else
                    .isDowntubesNominalDiaF(intSplitIndex) = False
                End If
            End With
        End Set
    End Property
    ''' <summary>
    ''' Returns 0 whenever isDowntubesThere is false, whatever values are stored.
    ''' </summary>
    Public Property DowntubesNominalDiaIn(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Double
        Get
            If isDowntubesThere(intDIndex, intSplitIndex) Then
                If isDowntubesNominalDiaF(intDIndex, intSplitIndex) Then                                'Normal
                    Return _pipes(intDIndex).DowntubesNominalDiaIn(intSplitIndex)
                ElseIf intSplitIndex = 0 Then
                    ' Split 0 without its own value shows the common value of splits 1 and 2, so
                    ' stored 2 and 2 gives 2, while 2 and 3 gives 0. The raw stored numbers are
                    ' compared, not the entered flags, so a value left behind after a split's flag
                    ' was cleared still counts.
                    If _pipes(intDIndex).DowntubesNominalDiaIn(1) = _pipes(intDIndex).DowntubesNominalDiaIn(2) Then
                        Return _pipes(intDIndex).DowntubesNominalDiaIn(1)
                    Else
                        Return 0   'Muss nicht NZ sein, wird bei DownTubes dann angezeigt
                    End If
                ElseIf _pipes(intDIndex).DowntubesNominalDiaIn(0) > 0 Then                'Inherit Split1
                    ' For splits 1 and 2, "3 - intSplitIndex" picks the other split (1 gives 2, 2
                    ' gives 1). The read leaves this split's entered flag as it is, so later reads
                    ' still follow the source split. If neither split 0 nor the other split holds a
                    ' positive value, no branch assigns, and the getter returns 0, the Double default.
                    DowntubesNominalDiaIn = _pipes(intDIndex).DowntubesNominalDiaIn(0)
                ElseIf _pipes(intDIndex).DowntubesNominalDiaIn(3 - intSplitIndex) > 0 Then
                    DowntubesNominalDiaIn = _pipes(intDIndex).DowntubesNominalDiaIn(3 - intSplitIndex)
                End If
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Double)
            DowntubesNominalDiaInSet(intDIndex, intSplitIndex) = value
            RaiseEvent UpdateValues()
        End Set
    End Property
    Public Property isDowntubesNominalDiaF(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Boolean
        Get
            Return _pipes(intDIndex).isDowntubesNominalDiaF(intSplitIndex)
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).isDowntubesNominalDiaF(intSplitIndex) = value
        End Set
    End Property


    ''' <summary>
    ''' The order matters. A directly entered nozzle diameter wins first, then a zero nominal gives
    ''' an empty string, then an entered schedule, and last a default chosen by strNozzleFunction.
    ''' </summary>
    Public Property strNozzleSchedule(ByVal intDIndex As Int16) As String
        Get
            If isNozzleDiaF(intDIndex) Then
                Return StringResources.ReadPackedString(15302)
            ElseIf NozzleNominalDiaIn(intDIndex) = 0 Then
                Return ""
            ElseIf _pipes(intDIndex).isNozzleScheduleF Then
                Return _pipes(intDIndex).strNozzleSchedule
            Else
                Select Case strNozzleFunction(intDIndex)
                    Case StringResources.ReadPackedString(15313)
                        Return StringResources.ReadPackedString(15322)
                    Case Else
                        Return StringResources.ReadPackedString(7733)
                End Select
            End If
        End Get
        Set(ByVal value As String)
            With _pipes(intDIndex)
                .strNozzleSchedule = value
                ' Assigning an empty string or the resource string with id 5334 clears the entered
                ' flag, so the getter returns its default again; any other value marks it entered.
                ' And evaluates both comparisons.
                If value <> StringResources.ReadPackedString(5334) And value <> "" Then .isNozzleScheduleF = True Else .isNozzleScheduleF = False
            End With
        End Set
    End Property
    Public Property isNozzleScheduleF(ByVal intDIndex As Int16) As Boolean
        Get
            Return _pipes(intDIndex).isNozzleScheduleF
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).isNozzleScheduleF = value
        End Set
    End Property

    ''' <summary>
    ''' Same resolution order as strNozzleSchedule, but the default is a single fixed resource
    ''' string rather than one chosen by function.
    ''' </summary>
    Public Property strHeaderSchedule(ByVal intDIndex As Int16) As String
        Get
            If isHeaderDiaF(intDIndex) Then
                Return StringResources.ReadPackedString(15302)
            ElseIf HeaderNominalDiaIn(intDIndex) = 0 Then
                Return ""
            ElseIf _pipes(intDIndex).isHeaderScheduleF Then
                Return _pipes(intDIndex).strHeaderSchedule
            Else
                Return StringResources.ReadPackedString(15327)
            End If
        End Get
        Set(ByVal value As String)
            With Me._pipes(intDIndex)
                .strHeaderSchedule = value
                If value <> StringResources.ReadPackedString(5334) And value <> "" Then .isHeaderScheduleF = True Else .isHeaderScheduleF = False
            End With
        End Set
    End Property
    Public Property isHeaderScheduleF(ByVal intDIndex As Int16) As Boolean
        Get
            Return _pipes(intDIndex).isHeaderScheduleF
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).isHeaderScheduleF = value
        End Set
    End Property

    Public Property strTPipeSchedule(ByVal intDIndex As Int16) As String
        Get
            If isTPipeDiaF(intDIndex) Then
                Return StringResources.ReadPackedString(15302)
            ElseIf TPipeNominalDiaIn(intDIndex) = 0 Then
                Return ""
            ElseIf _pipes(intDIndex).isTPipeScheduleF Then
                Return _pipes(intDIndex).strTPipeSchedule
            Else
                ' An unset T-pipe schedule inherits the header's resolved schedule, including the
                ' header's own default.
                Return strHeaderSchedule(intDIndex)
            End If
        End Get
        Set(ByVal value As String)
            With Me._pipes(intDIndex)
                .strTPipeSchedule = value
                If value <> StringResources.ReadPackedString(5334) And value <> "" Then .isTPipeScheduleF = True Else .isTPipeScheduleF = False
            End With
        End Set
    End Property
    Public Property isTPipeScheduleF(ByVal intDIndex As Int16) As Boolean
        Get
            Return _pipes(intDIndex).isTPipeScheduleF
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).isTPipeScheduleF = value
        End Set
    End Property


    ''' <summary>
    ''' A directly entered lateral diameter or wall thickness for this split takes precedence over
    ''' the nominal and schedule checks below.
    ''' </summary>
    Public Property strLateralSchedule(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As String
        Get
            If isLateralDiaF(intDIndex, intSplitIndex) Or isPipeWallthkF(intDIndex, intSplitIndex) Then
                Return StringResources.ReadPackedString(15302)
            ElseIf LateralNominalDiaIn(intDIndex, intSplitIndex) = 0 Then
                Return ""
            ElseIf _pipes(intDIndex).isLateralScheduleF(intSplitIndex) Then
                Return _pipes(intDIndex).strLateralSchedule(intSplitIndex)
            ElseIf intSplitIndex = 0 Then
                'Default (index=0) split only, when header or lateral then fallback to header schedule
                If strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(15267) Or strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(15280) Then
                    ' For split 0 with either of these two feed pipe types, the header's resolved
                    ' schedule is used; other types get the fixed default.
                    Return strHeaderSchedule(intDIndex)
                Else
                    Return StringResources.ReadPackedString(15327)
                End If
            ElseIf _pipes(intDIndex).isLateralScheduleF(0) Then
                ' Other splits inherit split 0's schedule only when split 0's was entered.
                ' Otherwise they fall to the header schedule, not to split 0's derived default.
                Return _pipes(intDIndex).strLateralSchedule(0)
            Else
                Return strHeaderSchedule(intDIndex)
            End If
        End Get
        Set(ByVal value As String)
            With _pipes(intDIndex)
                .strLateralSchedule(intSplitIndex) = value
                If value <> StringResources.ReadPackedString(5334) And value <> "" Then .isLateralScheduleF(intSplitIndex) = True Else .isLateralScheduleF(intSplitIndex) = False
            End With
        End Set
    End Property
    Public Property isLateralScheduleF(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Boolean
        Get
            Return _pipes(intDIndex).isLateralScheduleF(intSplitIndex)
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).isLateralScheduleF(intSplitIndex) = value
        End Set
    End Property


    ''' <summary>
    ''' Does not look at diameters or nominals, unlike the other schedule getters. Splits other than
    ''' 0 inherit split 0's entered schedule, else they get the same fixed default as split 0.
    ''' </summary>
    Public Property strDowntubesSchedule(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As String
        Get
            If _pipes(intDIndex).isDowntubesScheduleF(intSplitIndex) = True Then
                Return _pipes(intDIndex).strDowntubesSchedule(intSplitIndex)
            ElseIf intSplitIndex = 0 Then
                Return StringResources.ReadPackedString(15334)
            ElseIf _pipes(intDIndex).isDowntubesScheduleF(0) Then
                Return _pipes(intDIndex).strDowntubesSchedule(0)
            Else
                Return StringResources.ReadPackedString(15334)
            End If
        End Get
        Set(ByVal value As String)
            With _pipes(intDIndex)
                .strDowntubesSchedule(intSplitIndex) = value
                If value <> StringResources.ReadPackedString(5334) And value <> "" Then .isDowntubesScheduleF(intSplitIndex) = True Else .isDowntubesScheduleF(intSplitIndex) = False
            End With
        End Set
    End Property
    Public Property isDowntubesScheduleF(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Boolean
        Get
            Return _pipes(intDIndex).isDowntubesScheduleF(intSplitIndex)
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).isDowntubesScheduleF(intSplitIndex) = value
        End Set
    End Property


    'Properties Nozzle
    Public Property NozzleDia(ByVal intDIndex As Int16) As Double                                               'Input/Output Property for Nozzle Diameter; Expects/shows value in preset height unit.
        Get
            ' HeightConversionFactor converts the display unit to meters: the getter divides by it
            ' and the setter multiplies, so reading back gives the entered value.
            Return NozzleDiaM(intDIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            NozzleDiaM(intDIndex) = value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property
    Public ReadOnly Property NozzleDiaIn(ByVal intDIndex As Int16) As Double                                     'Output only Property for Nozzle Diameter in inch.
        Get
            ' MtoInCFac acts as meters per inch here, since meters divided by it give inches.
            ' Elsewhere in this class it multiplies inches back into meters.
            Return NozzleDiaM(intDIndex) / _unitConverter.MtoInCFac
        End Get
    End Property
    ''' <summary>
    ''' With a directly entered diameter, the actual inner diameter in inches is snapped to the
    ''' nearest nominal by ClosestNominalDiaIn. Otherwise the nominal is passed through, even when
    ''' it is 0.
    ''' </summary>
    Public ReadOnly Property NozzleClosestNominalDiaIn(ByVal intDIndex As Int16) As Double
        Get
            If _pipes(intDIndex).isNozzleDiaF Then
                Return ClosestNominalDiaIn(NozzleDiaIn(intDIndex))
            Else
                Return NozzleNominalDiaIn(intDIndex)
            End If
        End Get
    End Property
    Public Property NozzleDiaM(ByVal intDIndex As Int16) As Double                                              'Central Property for Nozzle Diameter; stores value in m.
        Get
            If _pipes(intDIndex).isNozzleDiaF Then
                Return _pipes(intDIndex).NozzleDiaM
            Else
                ' Without a directly entered diameter, the inner diameter in inches is looked up
                ' from the resolved schedule and nominal, then converted to meters.
                Return DefaultPipeInnerDiaIn(strNozzleSchedule(intDIndex), NozzleNominalDiaIn(intDIndex)) * _unitConverter.MtoInCFac
            End If
        End Get
        Set(ByVal value As Double)
            With _pipes(intDIndex)
                .NozzleDiaM = value
                ' Zero or a negative value clears the entered flag so the schedule-based default
                ' returns. A positive value also clears isNozzleNomF.
                If value > 0 Then
                    .isNozzleDiaF = True
                    .isNozzleNomF = False
                Else
                    .isNozzleDiaF = False
                End If
            End With
        End Set
    End Property
    Public Property isNozzleDiaF(ByVal intDIndex As Int16) As Boolean
        Get
            Return _pipes(intDIndex).isNozzleDiaF
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).isNozzleDiaF = value
        End Set
    End Property


    Public Property TwrDiaM(ByVal intDIndex As Int16) As Double
        Get
            ' A negative index returns 0 instead of indexing _pipes.
            If intDIndex >= 0 Then
                Return _pipes(intDIndex).TwrDiaM
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).TwrDiaM = value
        End Set
    End Property

    ''' <summary>
    ''' Uses LengthConversionFactor, not the height factor used for the diameters.
    ''' </summary>
    Public Property NozzleProj(ByVal intDIndex As Int16) As Double                                              'Input/Output Property for Nozzle Projection; Expects/shows value in preset length unit
        Get
            Return NozzleProjM(intDIndex) / _unitConverter.LengthConversionFactor
        End Get
        Set(ByVal value As Double)
            NozzleProjM(intDIndex) = value * _unitConverter.LengthConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property
    Public Property NozzleProjIn(ByVal intDIndex As Int16) As Double
        Get
            Return NozzleProjM(intDIndex) / _unitConverter.MtoInCFac
        End Get
        Set(ByVal value As Double)
            NozzleProjM(intDIndex) = value * _unitConverter.MtoInCFac
            RaiseEvent UpdateValues()
        End Set
    End Property
    Public Property NozzleProjM(ByVal intDIndex As Int16) As Double
        Get
            If _pipes(intDIndex).isNozzleProjF Then
                Return _pipes(intDIndex).NozzleProjM
            Else
                ' The default projection is 6 inches expressed in meters. NozzleProjIn then
                ' reports 6 because it divides by the same factor.
                Return 6 * _unitConverter.MtoInCFac
            End If
        End Get
        Set(ByVal value As Double)
            ' Any assigned value, including 0, marks the projection as entered. Only setting
            ' isNozzleProjF to False restores the 6 inch default.
            _pipes(intDIndex).NozzleProjM = value
            _pipes(intDIndex).isNozzleProjF = True
        End Set
    End Property
    Public Property isNozzleProjF(ByVal intDIndex As Int16) As Boolean
        Get
            Return _pipes(intDIndex).isNozzleProjF
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).isNozzleProjF = value
        End Set
    End Property


    'Properties Header
    Public Property HeaderDia(ByVal intDIndex As Int16) As Double                                               'Input/Output Property for Header Diameter; Expects/shows value in preset Height unit.
        Get
            Return HeaderDiaM(intDIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            HeaderDiaM(intDIndex) = value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property
    Public ReadOnly Property HeaderDiaIn(ByVal intDIndex As Int16) As Double                                     'Output only Property for Header Diameter in inch.
        Get
            Return HeaderDiaM(intDIndex) / _unitConverter.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property HeaderClosestNominalDiaIn(ByVal intDIndex As Int16) As Double
        Get
            ' Also snaps when the nominal is 0, because HeaderDiaM has then fallen back to the
            ' nozzle diameter and there is no header nominal to report.
            If _pipes(intDIndex).isHeaderDiaF Or HeaderNominalDiaIn(intDIndex) = 0 Then
                Return ClosestNominalDiaIn(HeaderDiaIn(intDIndex))
            Else
                Return HeaderNominalDiaIn(intDIndex)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Falls back in order: the entered header diameter, then the inner diameter from the header
    ''' schedule and nominal, then the nozzle's resolved diameter.
    ''' </summary>
    Public Property HeaderDiaM(ByVal intDIndex As Int16) As Double
        Get
            If _pipes(intDIndex).isHeaderDiaF Then
                Return _pipes(intDIndex).HeaderDiaM
            ElseIf HeaderNominalDiaIn(intDIndex) > 0 Then
                Return DefaultPipeInnerDiaIn(strHeaderSchedule(intDIndex), HeaderNominalDiaIn(intDIndex)) * _unitConverter.MtoInCFac
            Else
                Return NozzleDiaM(intDIndex)
            End If
        End Get
        Set(ByVal value As Double)
            With _pipes(intDIndex)
                .HeaderDiaM = value
                ' Same flag rules as NozzleDiaM: a positive value marks the diameter as entered
                ' and clears isHeaderNomF, while zero or a negative value only clears the entered
                ' flag. This setter raises no event; HeaderDia raises UpdateValues after calling
                ' it.
                If value > 0 Then
                    .isHeaderDiaF = True
                    .isHeaderNomF = False
                Else
                    .isHeaderDiaF = False
                End If
            End With

        End Set
    End Property
    Public Property isHeaderDiaF(ByVal intDIndex As Int16) As Boolean
        Get
            Return _pipes(intDIndex).isHeaderDiaF
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).isHeaderDiaF = value
        End Set
    End Property


    ''' <summary>
    ''' Falls back from an entered T-pipe diameter, to the schedule lookup, to HeaderDiaM. So a
    ''' T-pipe with no diameter and no nominal ends at the header diameter and, through it, possibly
    ''' at the nozzle diameter.
    ''' </summary>
    Public ReadOnly Property TPipeDiaM(ByVal intDIndex As Int16) As Double
        Get
            If _pipes(intDIndex).isTPipeDiaF Then
                Return _pipes(intDIndex).TPipeDiaM
            ElseIf TPipeNominalDiaIn(intDIndex) > 0 Then
                Return DefaultPipeInnerDiaIn(strTPipeSchedule(intDIndex), TPipeNominalDiaIn(intDIndex)) * _unitConverter.MtoInCFac
            Else
                Return HeaderDiaM(intDIndex)
            End If
        End Get
    End Property

End Class

End Namespace
