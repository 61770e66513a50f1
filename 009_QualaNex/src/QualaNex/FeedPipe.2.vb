' Provides the diameters, offsets and lengths of a feed pipe's tower pipe, laterals and downtubes,
' indexed by a distributor index into _pipes and, for split items, by a split index. Values are
' held in metres together with a flag that marks them as entered. Metric setters store the value
' and set or clear that flag, and metric getters return the stored value only while the flag is
' set; otherwise they return a derived diameter or 0. Display-unit properties divide or multiply
' by a _unitConverter factor around the metric ones and raise UpdateValues after setting, while
' the is...F properties read or force the flag alone. Outer diameter, flange size and wall
' thickness are derived from these diameters, snapping to a closest nominal size where needed, and
' ShapeFactor turns a wall-to-hole ratio into a factor through piecewise polynomials.
Imports App.Resources
Imports AlleRio
Imports VelteRio

Namespace QualaNex

    Partial Public Class FeedPipe

#Region "Tower Pipe"

        ' Gets / sets consolidated diameter for tower pipes ONLY
        Public Property TPipeDia(ByVal intDIndex As Short) As Double
            Get
                ' Dividing the stored metre value by HeightConversionFactor gives the display
                ' value, and the setter multiplies by the same factor, so with a factor of 2 a
                ' display entry of 3 is stored as 6 and reads back as 3.
                Return TPipeDiaM(intDIndex) / _unitConverter.HeightConversionFactor
            End Get
            Set(ByVal value As Double)
                ' Storing through set_TPipeDiaM keeps the entered and nominal flags in step with
                ' the value, and listeners are notified only after the store.
                set_TPipeDiaM(intDIndex, value * _unitConverter.HeightConversionFactor)
                RaiseEvent UpdateValues()
            End Set
        End Property

        ''' <summary>
        ''' Inch diameter is the metre value divided by MtoInCFac, the same factor LateralDiaM
        ''' multiplies inch results by to get metres.
        ''' </summary>
        Public ReadOnly Property TPipeDiaIn(ByVal intDIndex As Short) As Double
            Get
                Return TPipeDiaM(intDIndex) / _unitConverter.MtoInCFac
            End Get
        End Property

        ''' <summary>
        ''' The value is always stored. A positive value marks the diameter as entered and clears
        ''' the nominal-diameter flag so the entered size takes over; zero or negative clears only
        ''' the entered flag and leaves the nominal flag as it was.
        ''' </summary>
        Public Sub set_TPipeDiaM(ByVal intDIndex As Short, ByVal value As Double)
            _pipes(intDIndex).dblPipeDiaM = value
            If value > 0 Then
                _pipes(intDIndex).blnPipeDiaF = True
                _pipes(intDIndex).blnPipeNominalDiaF = False
            Else
                _pipes(intDIndex).blnPipeDiaF = False
            End If
        End Sub

        Public ReadOnly Property TPipeClosestNominalDiaIn(ByVal intDIndex As Short) As Double
            Get
                ' When the diameter was entered, or no nominal size exists, the inch diameter is
                ' snapped with ClosestNominalDiaIn; otherwise the nominal size is returned as is.
                ' TPipeODIn takes its size from here.
                If _pipes(intDIndex).blnPipeDiaF Or TPipeNominalDiaIn(intDIndex) = 0.0 Then
                    Return ClosestNominalDiaIn(TPipeDiaIn(intDIndex))
                Else
                    Return TPipeNominalDiaIn(intDIndex)
                End If
            End Get
        End Property

        ' Is the tower pipe diameter entered by user ?
        Public Property isTPipeDiaF(ByVal intDIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).blnPipeDiaF
            End Get
            Set(ByVal value As Boolean)
                ' Only the flag changes: the stored diameter stays, and UpdateValues is not
                ' raised.
                _pipes(intDIndex).blnPipeDiaF = value
            End Set
        End Property

#End Region

#Region "Lateral Pipe"

        ' Gets consolidated diameter for lateral pipes
        Public ReadOnly Property LateralDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' Same metre-to-inch division as TPipeDiaIn, applied to the resolved lateral
                ' diameter, so it follows LateralDiaM's fallbacks.
                Return LateralDiaM(intDIndex, intSplitIndex) / _unitConverter.MtoInCFac
            End Get
        End Property

        Public Property LateralDia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                Return LateralDiaM(intDIndex, intSplitIndex) / _unitConverter.HeightConversionFactor
            End Get
            Set(ByVal value As Double)
                ' Setting through LateralDiaM applies that setter's flag rule for this split
                ' before UpdateValues fires.
                LateralDiaM(intDIndex, intSplitIndex) = value * _unitConverter.HeightConversionFactor
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public ReadOnly Property LateralClosestNominalDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' Same choice as the tower pipe version, made per split with the split's own
                ' entered flag and nominal size.
                If _pipes(intDIndex).blnLateralDiaF(intSplitIndex) Or LateralNominalDiaIn(intDIndex, intSplitIndex) = 0.0 Then
                    Return ClosestNominalDiaIn(LateralDiaIn(intDIndex, intSplitIndex))
                Else
                    Return LateralNominalDiaIn(intDIndex, intSplitIndex)
                End If
            End Get
        End Property

        Public Property LateralDiaM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' The diameter is resolved in priority order: the entered split value, then the
                ' schedule inner diameter for the nominal size, then a diameter borrowed from
                ' another pipe of this distributor.
                If _pipes(intDIndex).blnLateralDiaF(intSplitIndex) Then
                    Return _pipes(intDIndex).dblLateralDiaM(intSplitIndex)
                ElseIf LateralNominalDiaIn(intDIndex, intSplitIndex) > 0.0 Then
                    ' DefaultPipeInnerDiaIn returns inches for the split's schedule and nominal
                    ' size; multiplying by MtoInCFac gives metres.
                    Return DefaultPipeInnerDiaIn(strLateralSchedule(intDIndex, intSplitIndex), LateralNominalDiaIn(intDIndex, intSplitIndex)) * _unitConverter.MtoInCFac
                Else
                    ' With neither an entered nor a nominal size, the lateral takes the tower pipe
                    ' diameter for one feed pipe type, the header diameter for a second, and the
                    ' nozzle diameter for any other type.
                    Dim strTemp As String = strFeedPipeType(intDIndex, False)
                    If strTemp = StringResources.ReadPackedString(15280) Then
                        Return TPipeDiaM(intDIndex)
                    ElseIf strTemp = StringResources.ReadPackedString(15267) Then
                        Return HeaderDiaM(intDIndex)
                    Else
                        Return NozzleDiaM(intDIndex)
                    End If
                End If
            End Get
            Set(ByVal value As Double)
                ' Same flag rule as set_TPipeDiaM: a positive value wins over the nominal size,
                ' and zero or negative falls back to the nominal or borrowed diameter.
                _pipes(intDIndex).dblLateralDiaM(intSplitIndex) = value
                If value > 0.0 Then
                    _pipes(intDIndex).blnLateralDiaF(intSplitIndex) = True
                    _pipes(intDIndex).blnLateralNominalDiaF(intSplitIndex) = False
                Else
                    _pipes(intDIndex).blnLateralDiaF(intSplitIndex) = False
                End If
            End Set
        End Property

        Public Property isLateralDiaF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).blnLateralDiaF(intSplitIndex)
            End Get
            Set(ByVal value As Boolean)
                ' Forcing this flag true makes LateralDiaM return the stored split value even if
                ' it is zero.
                _pipes(intDIndex).blnLateralDiaF(intSplitIndex) = value
            End Set
        End Property

        ' Tower Pipe OD, in Inches. Calculated from Diameter.
        Public ReadOnly Property TPipeODIn(ByVal intDIndex As Short) As Double
            Get
                ' The outer diameter comes from the closest nominal size, never from the raw inner
                ' diameter.
                Return PipeODIn(TPipeClosestNominalDiaIn(intDIndex))
            End Get
        End Property

        ' Lateral Pipe OD, in Inches. Calculated from Diameter.
        Public ReadOnly Property LateralPipeODIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' With both diameter and wall thickness entered, OD is inner diameter plus two
                ' walls, e.g. 4 in with a 0.25 in wall gives 4.5 in. Otherwise a table OD for the
                ' closest nominal size is used. And evaluates both flags.
                If isLateralDiaF(intDIndex, intSplitIndex) And isPipeWallthkF(intDIndex, intSplitIndex) Then
                    Return LateralDiaIn(intDIndex, intSplitIndex) + (2.0 * PipeWallThkIn(intDIndex, intSplitIndex))
                Else
                    Return PipeODIn(LateralClosestNominalDiaIn(intDIndex, intSplitIndex))
                End If
            End Get
        End Property

        Public ReadOnly Property LateralPipeOD(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' Inches times MtoInCFac gives metres, and dividing by HeightConversionFactor
                ' gives display units, matching the LateralDia getter.
                Return LateralPipeODIn(intDIndex, intSplitIndex) * _unitConverter.MtoInCFac / _unitConverter.HeightConversionFactor
            End Get
        End Property

        Public ReadOnly Property LateralFlangeODIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' Unlike the thickness lookup, the flange OD lookup also receives the distributor
                ' index.
                Return FlangeODIn(intDIndex, LateralClosestNominalDiaIn(intDIndex, intSplitIndex))
            End Get
        End Property

        Public ReadOnly Property LateralFlangeOD(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' Same inch-to-display conversion as LateralPipeOD.
                Return LateralFlangeODIn(intDIndex, intSplitIndex) * _unitConverter.MtoInCFac / _unitConverter.HeightConversionFactor
            End Get
        End Property

        Public ReadOnly Property LateralFlangeThkIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' Thickness depends only on the closest nominal lateral size.
                Return FlangeThkIn(LateralClosestNominalDiaIn(intDIndex, intSplitIndex))
            End Get
        End Property

        Public ReadOnly Property LateralFlangeThk(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' Same inch-to-display conversion as LateralPipeOD.
                Return LateralFlangeThkIn(intDIndex, intSplitIndex) * _unitConverter.MtoInCFac / _unitConverter.HeightConversionFactor
            End Get
        End Property

#End Region

#Region "Downtubes"

        ' Gets consolidated diameter for Downtubes
        Public ReadOnly Property DowntubesDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' Inch form of the resolved downtube diameter, which feeds
                ' DowntubesClosestNominalDiaIn.
                Return DowntubesDiaM(intDIndex, intSplitIndex) / _unitConverter.MtoInCFac
            End Get
        End Property

        Public Property DowntubesDia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                Return DowntubesDiaM(intDIndex, intSplitIndex) / _unitConverter.HeightConversionFactor
            End Get
            Set(ByVal value As Double)
                ' Setting through DowntubesDiaM applies its flag rule before UpdateValues is
                ' raised.
                DowntubesDiaM(intDIndex, intSplitIndex) = value * _unitConverter.HeightConversionFactor
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public ReadOnly Property DowntubesClosestNominalDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' As in the tower pipe and lateral versions, this falls back to
                ' ClosestNominalDiaIn when the nominal is 0, so it agrees with DowntubesDiaM.
                If _pipes(intDIndex).blnDowntubesDiaF(intSplitIndex) Or DowntubesNominalDiaIn(intDIndex, intSplitIndex) = 0.0 Then
                    Return ClosestNominalDiaIn(DowntubesDiaIn(intDIndex, intSplitIndex))
                Else
                    Return DowntubesNominalDiaIn(intDIndex, intSplitIndex)
                End If
            End Get
        End Property

        Public Property DowntubesDiaM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' The order is: the entered value for this split, then this split's nominal size
                ' with its schedule, then split 0's nominal size with split 0's schedule, and
                ' otherwise 0. So a split without its own size inherits the size of split 0.
                If _pipes(intDIndex).blnDowntubesDiaF(intSplitIndex) Then
                    Return _pipes(intDIndex).dblDowntubesDiaM(intSplitIndex)
                ElseIf DowntubesNominalDiaIn(intDIndex, intSplitIndex) > 0 Then
                    Return DefaultPipeInnerDiaIn(strDowntubesSchedule(intDIndex, intSplitIndex), DowntubesNominalDiaIn(intDIndex, intSplitIndex)) * _unitConverter.MtoInCFac
                ElseIf DowntubesNominalDiaIn(intDIndex, 0) > 0 Then
                    Return DefaultPipeInnerDiaIn(strDowntubesSchedule(intDIndex, 0), DowntubesNominalDiaIn(intDIndex, 0)) * _unitConverter.MtoInCFac
                Else
                    ' Unlike LateralDiaM, there is no fallback to the tower pipe, header or nozzle
                    ' diameter.
                    Return 0.0
                End If
            End Get
            Set(ByVal value As Double)
                ' Same rule as the other diameter setters: only a positive value marks the
                ' diameter as entered and clears the nominal flag.
                _pipes(intDIndex).dblDowntubesDiaM(intSplitIndex) = value
                If value > 0.0 Then
                    _pipes(intDIndex).blnDowntubesDiaF(intSplitIndex) = True
                    _pipes(intDIndex).blnDowntubesNominalDiaF(intSplitIndex) = False
                Else
                    _pipes(intDIndex).blnDowntubesDiaF(intSplitIndex) = False
                End If
            End Set
        End Property

        Public Property isDowntubesDiaF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).blnDowntubesDiaF(intSplitIndex)
            End Get
            Set(ByVal value As Boolean)
                ' Flag-only change, with no UpdateValues notification.
                _pipes(intDIndex).blnDowntubesDiaF(intSplitIndex) = value
            End Set
        End Property

        ' Downtubes Area, in m2
        Public ReadOnly Property DowntubeAreaM2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' The area uses the metre diameter after DowntubesDiaM's fallbacks, so it also
                ' gives an area for downtubes sized only by nominal size.
                Return _geometryFunctions.CircleAreaCalc(DowntubesDiaM(intDIndex, intSplitIndex))
            End Get
        End Property

        ' Total Downtubes Area, in m2
        Public ReadOnly Property TotalDowntubesAreaM2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' Per-tube area times the hole or slot count, e.g. 0.01 m² with 8 holes gives 0.08
                ' m².
                Return DowntubeAreaM2(intDIndex, intSplitIndex) * intNumOfHolesOrSlots(intDIndex, intSplitIndex)
            End Get
        End Property

        Public Property ElbowDistanceOffCL(ByVal intDIndex As Short) As Double
            Get
                ' Display conversion uses HeightConversionFactor, like the diameters.
                Return ElbowDistanceOffCLM(intDIndex) / _unitConverter.HeightConversionFactor
            End Get
            Set(ByVal value As Double)
                ElbowDistanceOffCLM(intDIndex) = value * _unitConverter.HeightConversionFactor
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public Property ElbowDistanceOffCLM(ByVal intDIndex As Short) As Double
            Get
                ' The stored value is returned only while the flag is set, so clearing the flag
                ' through isElbowDistanceOffCLF makes this read 0 without erasing the value.
                If _pipes(intDIndex).blnElbowDisanceOffCLF Then
                    Return _pipes(intDIndex).dblElbowDistanceOffCLM
                Else
                    Return 0.0
                End If
            End Get
            Set(ByVal value As Double)
                _pipes(intDIndex).dblElbowDistanceOffCLM = value
                ' Any nonzero value, negative included, counts as entered, unlike the diameters,
                ' which need a positive value.
                If value <> 0.0 Then
                    _pipes(intDIndex).blnElbowDisanceOffCLF = True
                Else
                    _pipes(intDIndex).blnElbowDisanceOffCLF = False
                End If
            End Set
        End Property

        Public Property isElbowDistanceOffCLF(ByVal intDIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).blnElbowDisanceOffCLF
            End Get
            Set(ByVal value As Boolean)
                ' Setting the flag true alone exposes whatever value was stored last.
                _pipes(intDIndex).blnElbowDisanceOffCLF = value
            End Set
        End Property

        ' distance of Tower Pipe center from tower (lateral distance)
        Public Property TPipeLateralDistanceOffCL(ByVal intDIndex As Short) As Double
            Get
                ' Display conversion uses HeightConversionFactor in both directions.
                Return TPipeLateralDistanceOffCLM(intDIndex) / _unitConverter.HeightConversionFactor
            End Get
            Set(ByVal value As Double)
                TPipeLateralDistanceOffCLM(intDIndex) = value * _unitConverter.HeightConversionFactor
                RaiseEvent UpdateValues()
            End Set
        End Property

        ' distance of Tower Pipe center from tower (lateral distance)
        Public Property TPipeLateralDistanceOffCLM(ByVal intDIndex As Short) As Double
            Get
                ' Without the flag, the offset reads as 0 even if a value is stored.
                If _pipes(intDIndex).blnTPipeLateralDistOffCLF Then
                    Return _pipes(intDIndex).dblTPipeLateralDistOffCLM
                Else
                    Return 0.0
                End If
            End Get
            Set(ByVal value As Double)
                _pipes(intDIndex).dblTPipeLateralDistOffCLM = value
                ' Nonzero rule: a negative offset is kept as entered, while 0 means not entered.
                If value <> 0.0 Then
                    _pipes(intDIndex).blnTPipeLateralDistOffCLF = True
                Else
                    _pipes(intDIndex).blnTPipeLateralDistOffCLF = False
                End If
            End Set
        End Property

        Public Property isTPipeLateralDistanceOffCLF(ByVal intDIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).blnTPipeLateralDistOffCLF
            End Get
            Set(ByVal value As Boolean)
                _pipes(intDIndex).blnTPipeLateralDistOffCLF = value
            End Set
        End Property

#End Region

        Public Property HPipeLateralOffsetFromNozzleCL(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
            Get
                ' Indexed by distributor and by a second index into per-item offset arrays,
                ' converted with HeightConversionFactor.
                Return HPipeLateralOffsetFromNozzleCLM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
            End Get
            Set(ByVal value As Double)
                HPipeLateralOffsetFromNozzleCLM(intDIndex, intSIndex) = value * _unitConverter.HeightConversionFactor
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public Property HPipeLateralOffsetFromNozzleCLM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
            Get
                ' Reads 0 unless the offset for this index is flagged as entered.
                If _pipes(intDIndex).blnHPipeLateralOffFromNozzleF(intSIndex) Then
                    Return _pipes(intDIndex).dblHPipeLateralOffFromNozzleCLM(intSIndex)
                Else
                    Return 0.0
                End If
            End Get
            Set(ByVal value As Double)
                _pipes(intDIndex).dblHPipeLateralOffFromNozzleCLM(intSIndex) = value
                ' Nonzero rule, as for the other offsets, so the sign of the offset is preserved.
                If value <> 0.0 Then
                    _pipes(intDIndex).blnHPipeLateralOffFromNozzleF(intSIndex) = True
                Else
                    _pipes(intDIndex).blnHPipeLateralOffFromNozzleF(intSIndex) = False
                End If
            End Set
        End Property

        Public Property isHPipeLateralOffsetFromNozzleCLF(ByVal intDIndex As Short, ByVal intSIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).blnHPipeLateralOffFromNozzleF(intSIndex)
            End Get
            Set(ByVal value As Boolean)
                _pipes(intDIndex).blnHPipeLateralOffFromNozzleF(intSIndex) = value
            End Set
        End Property

#Region "Feed Lateral Length"

        Public Property LateralLength(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' Lengths use LengthConversionFactor, not the HeightConversionFactor used for
                ' diameters and offsets.
                Return LateralLengthM(intDIndex, intSplitIndex) / _unitConverter.LengthConversionFactor
            End Get
            Set(ByVal value As Double)
                LateralLengthM(intDIndex, intSplitIndex) = value * _unitConverter.LengthConversionFactor
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public Property LateralLengthM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                If _pipes(intDIndex).blnLateralLengthF(intSplitIndex) Then
                    Return _pipes(intDIndex).dblLateralLengthM(intSplitIndex)
                Else
                    Return 0.0
                End If
            End Get
            Set(ByVal value As Double)
                _pipes(intDIndex).dblLateralLengthM(intSplitIndex) = value
                ' Any nonzero length marks the split as entered; 0 clears it, and the getter then
                ' returns 0.
                If value <> 0.0 Then
                    _pipes(intDIndex).blnLateralLengthF(intSplitIndex) = True
                Else
                    _pipes(intDIndex).blnLateralLengthF(intSplitIndex) = False
                End If
            End Set
        End Property

        Public Property isLateralLengthF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).blnLateralLengthF(intSplitIndex)
            End Get
            Set(ByVal value As Boolean)
                _pipes(intDIndex).blnLateralLengthF(intSplitIndex) = value
            End Set
        End Property

#End Region

#Region "Nozzle CL to Pipe Bottom"

        Public Property NozzleCLToPipeBtm(ByVal intDIndex As Short) As Double
            Get
                ' Display conversion uses HeightConversionFactor.
                Return NozzleCLToPipeBtmM(intDIndex) / _unitConverter.HeightConversionFactor
            End Get
            Set(ByVal value As Double)
                NozzleCLToPipeBtmM(intDIndex) = value * _unitConverter.HeightConversionFactor
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public Property NozzleCLToPipeBtmM(ByVal intDIndex As Short) As Double
            Get
                If _pipes(intDIndex).blnNozzleCLToPipeBtmF Then
                    Return _pipes(intDIndex).dblNozzleCLToPipeBtmM
                Else
                    Return 0.0
                End If
            End Get
            Set(ByVal value As Double)
                _pipes(intDIndex).dblNozzleCLToPipeBtmM = value
                ' Unlike the offsets, only a positive value counts as entered; a negative value is
                ' stored but reads back as 0.
                If value > 0.0 Then
                    _pipes(intDIndex).blnNozzleCLToPipeBtmF = True
                Else
                    _pipes(intDIndex).blnNozzleCLToPipeBtmF = False
                End If
            End Set
        End Property

        Public Property isNozzleCLToPipeBtmF(ByVal intDIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).blnNozzleCLToPipeBtmF
            End Get
            Set(ByVal value As Boolean)
                _pipes(intDIndex).blnNozzleCLToPipeBtmF = value
            End Set
        End Property

#End Region

        Public Property DistShellToPipeEnd(ByVal intDIndex As Short) As Double
            Get
                ' Uses LengthConversionFactor, like LateralLength.
                Return DistShellToPipeEndM(intDIndex) / _unitConverter.LengthConversionFactor
            End Get
            Set(ByVal value As Double)
                DistShellToPipeEndM(intDIndex) = value * _unitConverter.LengthConversionFactor
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public Property DistShellToPipeEndM(ByVal intDIndex As Short) As Double
            Get
                If _pipes(intDIndex).blnDistShellToPipeEndF Then
                    Return _pipes(intDIndex).dblDistShellToPipeEndM
                Else
                    Return 0.0
                End If
            End Get
            Set(ByVal value As Double)
                _pipes(intDIndex).dblDistShellToPipeEndM = value
                ' Nonzero rule: a negative distance is kept as entered.
                If value <> 0.0 Then
                    _pipes(intDIndex).blnDistShellToPipeEndF = True
                Else
                    _pipes(intDIndex).blnDistShellToPipeEndF = False
                End If
            End Set
        End Property

        Public Property isDistShellToPipeEndF(ByVal intDIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).blnDistShellToPipeEndF
            End Get
            Set(ByVal value As Boolean)
                _pipes(intDIndex).blnDistShellToPipeEndF = value
            End Set
        End Property

        Public ReadOnly Property PipeWallToDiaRatio(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' The check against a zero or negative hole hydraulic diameter avoids a division
                ' by zero and gives 0, which ShapeFactor then also maps to 0.
                If HoleHydrDiaIn(intDIndex, intSplitIndex) > 0.0 Then
                    ' The wall thickness in metres is divided by MtoInCFac to get inches, then by
                    ' the inch hole diameter, giving a plain ratio, e.g. a 0.5 in wall over a 0.25
                    ' in hole gives 2.0.
                    Return PipeWallThkM(intDIndex, intSplitIndex) / _unitConverter.MtoInCFac / HoleHydrDiaIn(intDIndex, intSplitIndex)
                Else
                    Return 0.0
                End If
            End Get
        End Property

        ' Gets shape factor from APE CMGC polynomials
        Public ReadOnly Property ShapeFactor(ByVal intDIndex As Short, ByVal PipeWallToDiaRatio As Double) As Double
            Get
                ' The parameter has the same name as the PipeWallToDiaRatio property, so inside
                ' this getter the name refers to the value passed in.
                Dim dblXValue As Double = PipeWallToDiaRatio
                If dblXValue > 0 Then
                    ' This is a polynomial.  Each equation will be valid in the specified
                    ' range of x.  Values of X should be no more than 4. (Checked when tower loaded)
                    If dblXValue <= 0.8 Then
                        ' First band, up to 0.8: x = 0.5 gives -0.29465 - 0.07355 + 2.8337 =
                        ' 2.4655.
                        Return -1.1786 * dblXValue ^ 2 - 0.1471 * dblXValue + 2.8337
                    ElseIf dblXValue <= 1.4 Then
                        ' Second band, above 0.8 and up to 1.4: x = 1.0 gives 0.875 - 2.465 +
                        ' 3.359 = 1.769.
                        Return 0.875 * dblXValue ^ 2 - 2.465 * dblXValue + 3.359
                    ElseIf dblXValue < 2 Then
                        ' Third band, strictly below 2: x = 1.5 gives 0.140625 - 0.44625 + 1.9145
                        ' = 1.608875. A ratio of exactly 2 falls through to the linear band.
                        Return 0.0625 * dblXValue ^ 2 - 0.2975 * dblXValue + 1.9145
                    ElseIf dblXValue <= 4 Then
                        ' Linear band from 2 to 4: x = 2 gives 1.57 and x = 3 gives 1.565.
                        Return -0.005 * dblXValue + 1.58
                    Else
                        ' This should never execute.
                        Return 0.0
                    End If
                Else
                    ' A zero or negative ratio, including the 0 that PipeWallToDiaRatio returns
                    ' when no hole diameter exists, gives a shape factor of 0.
                    Return 0.0
                End If
            End Get
        End Property

        Public ReadOnly Property LateralWallThkDefaultIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get
                ' Half the gap between outer and inner diameter. When both diameter and wall
                ' thickness were entered, this equals the entered wall, e.g. (4.5 - 4) / 2 = 0.25
                ' in. Otherwise it is the table OD for the closest nominal size minus the actual
                ' inner diameter, halved.
                Return (LateralPipeODIn(intDIndex, intSplitIndex) - LateralDiaIn(intDIndex, intSplitIndex)) / 2.0
            End Get
        End Property

    End Class

End Namespace
