' Exposes the settings of each feed pipe as indexed properties over the _pipes array, with
' intDIndex choosing the pipe and a second index choosing a split or section. Many getters don't
' simply return the stored value: they first test the pipe type, mount, direction, downtube state
' or device name, and return a fixed value when that combination rules the option out. The setters
' always store what they receive, so a hidden stored value reappears once the deciding state
' changes. Several getters chain: isFlashTrough and isDrainHole depend on isDirectionAngled, and
' isLateralBlocked depends on isAlwaysLateralBlocked. The diameter-equality checks and the
' prefix-based transition and location classifiers feed the two pressure-drop diameter properties
' at the end. The isSplashBaffle and isMountExternal setters raise UpdateValues, while their
' paired ...Set properties store the same value without the event.
Option Strict Off
Option Explicit On

Imports App.Resources

Namespace QualaNex
    Partial Public Class FeedPipe

        ' private class variables ================================

#Region "Feed pipe properties" ' ###################################################################################
        ' Definition of the properties that are visible to the outside world

        '----------------------------------------------------------------------------------------------------------
        Public Property isDirectionAngled(ByVal intDIndex As Short) As Boolean
            Get
                ' The stored flag is hidden and False is reported when the pipe type (read with
                ' False as its second argument) equals packed string 16435, or when downtubes
                ' exist for split 0; Or does not short-circuit, so isDowntubesThere is evaluated
                ' even when the type already matched.
                If strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(16435) Or isDowntubesThere(intDIndex, 0) Then
                    isDirectionAngled = False
                Else
                    isDirectionAngled = _pipes(intDIndex).isDirectionAngled
                End If
            End Get
            Set(ByVal Value As Boolean)
                ' The value is stored unconditionally, so a value written while the getter is
                ' forcing False reappears once the type or downtube state changes.
                _pipes(intDIndex).isDirectionAngled = Value
            End Set
        End Property

        Public Property isFlashTrough(ByVal intDIndex As Short, ByVal intSIndex As Short) As Boolean
            Get
                ' A flash trough only counts for an angled direction, so it inherits every
                ' condition of isDirectionAngled; a non-angled pipe reports False for every
                ' intSIndex, whatever is stored.
                If isDirectionAngled(intDIndex) Then
                    isFlashTrough = _pipes(intDIndex).isFlashTrough(intSIndex)
                Else
                    isFlashTrough = False
                End If
            End Get
            Set(ByVal Value As Boolean)
                _pipes(intDIndex).isFlashTrough(intSIndex) = Value
            End Set
        End Property

        Public Property isTroughHood(ByVal intDIndex As Short) As Boolean
            Get
                ' Pipes whose short flash device name equals packed string 16009 never report a
                ' trough hood; the stored flag is kept and returned for any other name.
                If strShortFlashDevName(intDIndex) = StringResources.ReadPackedString(16009) Then
                    isTroughHood = False
                Else
                    isTroughHood = _pipes(intDIndex).isTroughHood
                End If
            End Get
            Set(ByVal Value As Boolean)
                _pipes(intDIndex).isTroughHood = Value
            End Set
        End Property

        Public Property isPerfTroughHood(ByVal intDIndex As Short, ByVal intSIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).isPerfTroughHood(intSIndex)
            End Get
            Set(ByVal Value As Boolean)
                _pipes(intDIndex).isPerfTroughHood(intSIndex) = Value
            End Set
        End Property

        Public Property isHydrInfo(ByVal intDIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).isHydrInfo
            End Get
            Set(ByVal Value As Boolean)
                _pipes(intDIndex).isHydrInfo = Value
            End Set
        End Property

        Public Property isUpliftResistance(ByVal intDIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).isUpliftResistance
            End Get
            Set(ByVal Value As Boolean)
                _pipes(intDIndex).isUpliftResistance = Value
            End Set
        End Property

        Public Property isLateralBlocked(ByVal intDIndex As Short) As Boolean
            Get
                ' Precedence: a pipe that isAlwaysLateralBlocked reports True even if its stored
                ' flag is False. Otherwise only the two pipe types 15267 and 15280 expose the
                ' stored flag, and every other type reports False.
                If isAlwaysLateralBlocked(intDIndex) Then
                    isLateralBlocked = True
                ElseIf strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(15267) Or strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(15280) Then
                    isLateralBlocked = _pipes(intDIndex).isLateralBlocked
                Else
                    isLateralBlocked = False
                End If
            End Get
            Set(ByVal Value As Boolean)
                ' Writing False has no visible effect while isAlwaysLateralBlocked is True.
                _pipes(intDIndex).isLateralBlocked = Value
            End Set
        End Property

        Public ReadOnly Property isAlwaysLateralBlocked(ByVal intDIndex As Short) As Boolean
            Get
                ' Starts False, and only the two pipe types 15267 and 15280 can turn it True.
                isAlwaysLateralBlocked = False
                If strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(15267) Or strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(15280) Then
                    ' For an RO design, lateral slots 1 and 2 are checked and slot 0 is ignored;
                    ' otherwise only slot 0 is checked. In both branches, a lateral location equal
                    ' to 16221 or a transition method equal to 15707 gives True. For example, an
                    ' RO design whose slot 2 location is 16221 gives True even if slot 1 matches
                    ' neither.
                    If isRODesign(intDIndex) Then
                        If strLateralLocation(intDIndex, 1) = StringResources.ReadPackedString(16221) Or strLateralLocation(intDIndex, 2) = StringResources.ReadPackedString(16221) Then
                            isAlwaysLateralBlocked = True
                        ElseIf strTransitionMethodToLateral(intDIndex, 1) = StringResources.ReadPackedString(15707) Or strTransitionMethodToLateral(intDIndex, 2) = StringResources.ReadPackedString(15707) Then
                            isAlwaysLateralBlocked = True
                        End If
                    ElseIf strLateralLocation(intDIndex, 0) = StringResources.ReadPackedString(16221) Then
                        isAlwaysLateralBlocked = True
                    ElseIf strTransitionMethodToLateral(intDIndex, 0) = StringResources.ReadPackedString(15707) Then
                        isAlwaysLateralBlocked = True
                    End If
                End If
            End Get
        End Property

        Public Property isVentCover(ByVal intDIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).isVentCover
            End Get
            Set(ByVal Value As Boolean)
                _pipes(intDIndex).isVentCover = Value
            End Set
        End Property

        Public ReadOnly Property isDrainHoleOption(ByVal intDIndex As Short) As Boolean
            Get
                ' The drain hole is offered by default, and the checks below can only clear it, so
                ' no later test re-enables it.
                isDrainHoleOption = True
                ' Internal-mount pipes skip these two type checks entirely.
                If isMountExternal(intDIndex) Then
                    If strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(16435) Then
                        isDrainHoleOption = False
                    End If
                    If strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(15437) Then
                        ' Not binds to isDirectionAngled alone, so the option is removed when the
                        ' pipe isn't angled or when the lower hole/slot angle is exactly 90. For
                        ' example, angled at 45 keeps the option, and angled at 90 drops it.
                        If Not isDirectionAngled(intDIndex) Or HoleSlotLowerAngleDeg(intDIndex) = 90 Then
                            isDrainHoleOption = False
                        End If
                    End If
                End If
                ' This test applies whatever the mount, so types 15267 and 15280 lose the option
                ' under the same angle rule for both internal and external pipes.
                If strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(15267) Or strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(15280) Then
                    If Not isDirectionAngled(intDIndex) Or HoleSlotLowerAngleDeg(intDIndex) = 90 Then
                        isDrainHoleOption = False
                    End If
                End If
            End Get
        End Property

        Public Property isDrainHole(ByVal intDIndex As Short) As Boolean
            Get
                ' The stored flag is reported only while the option is offered, so its value
                ' survives the option being switched off and on.
                If isDrainHoleOption(intDIndex) Then
                    isDrainHole = _pipes(intDIndex).isDrainHole
                Else
                    isDrainHole = False
                End If
            End Get
            Set(ByVal Value As Boolean)
                _pipes(intDIndex).isDrainHole = Value
            End Set
        End Property

        Public Property isVentHole(ByVal intDIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).isVentHole
            End Get
            Set(ByVal Value As Boolean)
                _pipes(intDIndex).isVentHole = Value
            End Set
        End Property

        Public Property strTwrStatus(ByVal intDIndex As Short) As String
            Get
                Return _pipes(intDIndex).strTwrStatus
            End Get
            Set(ByVal Value As String)
                _pipes(intDIndex).strTwrStatus = Value
            End Set
        End Property

        Public Property strMechanicalSpecification(ByVal intDIndex As Short) As String
            Get
                Return _pipes(intDIndex).strMechanicalSpecification
            End Get
            Set(ByVal Value As String)
                _pipes(intDIndex).strMechanicalSpecification = Value
            End Set
        End Property

        Public Property isGasketSpecified(ByVal intDIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).isGasketSpecified
            End Get
            Set(ByVal Value As Boolean)
                _pipes(intDIndex).isGasketSpecified = Value
            End Set
        End Property

        Public Property isNozzleDimSpecified(ByVal intDIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).isNozzleDimSpecified
            End Get
            Set(ByVal Value As Boolean)
                _pipes(intDIndex).isNozzleDimSpecified = Value
            End Set
        End Property

        Public Property strNozzleHWBy(ByVal intDIndex As Short) As String
            Get
                ' An external mount overrides the stored value with the fixed packed string 15907.
                If isMountExternal(intDIndex) Then
                    strNozzleHWBy = StringResources.ReadPackedString(15907)
                ElseIf _pipes(intDIndex).strNozzleHWBy = StringResources.ReadPackedString(6675) Then
                    strNozzleHWBy = ""
                Else
                    strNozzleHWBy = _pipes(intDIndex).strNozzleHWBy
                End If
            End Get
            Set(ByVal Value As String)
                _pipes(intDIndex).strNozzleHWBy = Value
            End Set
        End Property

        Public WriteOnly Property isSplashBaffleSet(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
            Set(ByVal Value As Boolean)
                ' Writes the stored flag without raising UpdateValues, for callers that must not
                ' trigger the parent refresh.
                _pipes(intDIndex).isSplashBaffle(intSplitIndex) = Value
            End Set
        End Property

        ' If the value is changed by explicit input then raise the parent window event.
        Public Property isSplashBaffle(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
            Get
                ' And binds tighter than Or, so this reads as (type equals 16435 and split 0) or
                ' downtubes present on this split. For example, type 16435 at split 1 without
                ' downtubes reports False.
                If strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(16435) And intSplitIndex = 0 Or isDowntubesThere(intDIndex, intSplitIndex) Then
                    isSplashBaffle = _pipes(intDIndex).isSplashBaffle(intSplitIndex)
                Else
                    isSplashBaffle = False
                End If
            End Get
            Set(ByVal Value As Boolean)
                ' Stores through isSplashBaffleSet and then raises UpdateValues; the value is
                ' stored even when the getter will report False.
                isSplashBaffleSet(intDIndex, intSplitIndex) = Value
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public Property strDowntubeConnection(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
            Get
                Return _pipes(intDIndex).strDowntubeConnection(intSplitIndex)
            End Get
            Set(ByVal Value As String)
                _pipes(intDIndex).strDowntubeConnection(intSplitIndex) = Value
            End Set
        End Property

        Public Property strSaddling(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
            Get
                Return _pipes(intDIndex).strSaddling(intSplitIndex)
            End Get
            Set(ByVal Value As String)
                _pipes(intDIndex).strSaddling(intSplitIndex) = Value
            End Set
        End Property

        Public Property isThreaded(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).isThreaded(intSplitIndex)
            End Get
            Set(ByVal Value As Boolean)
                _pipes(intDIndex).isThreaded(intSplitIndex) = Value
            End Set
        End Property

        Public Property isMountExternal(ByVal intDIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).isMountExternal
            End Get
            Set(ByVal Value As Boolean)
                _pipes(intDIndex).isMountExternal = Value
                ' The event follows every assignment, including one that writes the same value
                ' again. The mount feeds isDrainHoleOption and strNozzleHWBy, so handlers may see
                ' different results from them after this event.
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public WriteOnly Property isMountExternalSet(ByVal intDIndex As Short) As Boolean
            Set(ByVal Value As Boolean)
                ' Performs the same store as the isMountExternal setter, but raises no
                ' UpdateValues event.
                _pipes(intDIndex).isMountExternal = Value
            End Set
        End Property

        Public ReadOnly Property isNozzleAndHeaderDiaEqual(ByVal intDIndex As Short) As Boolean
            Get
                ' Not and And bind tighter than Or, so the result is True when the closest nominal
                ' diameters match, or when neither the header nominal-diameter flag nor the header
                ' diameter flag is set. For example, nozzle 4 and header 6 with the header
                ' diameter flag set gives False.
                If NozzleClosestNominalDiaIn(intDIndex) = HeaderClosestNominalDiaIn(intDIndex) Or Not isHeaderNominalDiaF(intDIndex) And Not isHeaderDiaF(intDIndex) Then
                    isNozzleAndHeaderDiaEqual = True
                Else
                    isNozzleAndHeaderDiaEqual = False
                End If
            End Get
        End Property

        Public ReadOnly Property isNozzleAndLateralDiaEqual(ByVal intDIndex As Short) As Boolean
            Get
                ' Only lateral slot 0 is used here, with the lateral flags taking the place of the
                ' header ones in the same rule.
                If LateralClosestNominalDiaIn(intDIndex, 0) = NozzleClosestNominalDiaIn(intDIndex) Or Not isLateralNominalDiaF(intDIndex, 0) And Not isLateralDiaF(intDIndex, 0) Then
                    isNozzleAndLateralDiaEqual = True
                Else
                    isNozzleAndLateralDiaEqual = False
                End If
            End Get
        End Property

        Public ReadOnly Property isHeaderAndLateralDiaEqual(ByVal intDIndex As Short) As Boolean
            Get
                ' If neither lateral flag at slot 0 is set, the result is True regardless of the
                ' header diameter.
                If LateralClosestNominalDiaIn(intDIndex, 0) = HeaderClosestNominalDiaIn(intDIndex) Or Not isLateralNominalDiaF(intDIndex, 0) And Not isLateralDiaF(intDIndex, 0) Then
                    isHeaderAndLateralDiaEqual = True
                Else
                    isHeaderAndLateralDiaEqual = False
                End If
            End Get
        End Property

        Public ReadOnly Property isTPipeAndLateralDiaEqual(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
            Get
                ' The comparison and the flag test both use the lateral at intSplitIndex.
                If LateralClosestNominalDiaIn(intDIndex, intSplitIndex) = TPipeClosestNominalDiaIn(intDIndex) Or Not isLateralNominalDiaF(intDIndex, intSplitIndex) And Not isLateralDiaF(intDIndex, intSplitIndex) Then
                    isTPipeAndLateralDiaEqual = True
                Else
                    isTPipeAndLateralDiaEqual = False
                End If
            End Get
        End Property

        Public ReadOnly Property isHeaderAndTPipeDiaEqual(ByVal intDIndex As Short) As Boolean
            Get
                ' Here the flag test uses the T-pipe's own flags rather than the header's.
                If TPipeClosestNominalDiaIn(intDIndex) = HeaderClosestNominalDiaIn(intDIndex) Or Not isTPipeNominalDiaF(intDIndex) And Not isTPipeDiaF(intDIndex) Then
                    isHeaderAndTPipeDiaEqual = True
                Else
                    isHeaderAndTPipeDiaEqual = False
                End If
            End Get
        End Property

        Public ReadOnly Property strTransMethodOfHeaderToLateral(ByVal intDIndex As Short) As String
            Get
                ' Classifies the method by prefix: the first six characters are compared with
                ' 15641, then the first seven with 15521 and 16498. A 16498 prefix maps to a
                ' different string, 16513, and anything unmatched, including an empty method,
                ' falls back to 15302.
                If Left(strTransitionMethodToLateral(intDIndex, 0), 6) = StringResources.ReadPackedString(15641) Then
                    strTransMethodOfHeaderToLateral = StringResources.ReadPackedString(15641)
                ElseIf Left(strTransitionMethodToLateral(intDIndex, 0), 7) = StringResources.ReadPackedString(15521) Then
                    strTransMethodOfHeaderToLateral = StringResources.ReadPackedString(15521)
                ElseIf Left(strTransitionMethodToLateral(intDIndex, 0), 7) = StringResources.ReadPackedString(16498) Then
                    strTransMethodOfHeaderToLateral = StringResources.ReadPackedString(16513)
                Else
                    strTransMethodOfHeaderToLateral = StringResources.ReadPackedString(15302)
                End If
            End Get
        End Property

        Public ReadOnly Property strTransMethodOfHeaderToTPipe(ByVal intDIndex As Short) As String
            Get
                ' Applies the same prefix classification as strTransMethodOfHeaderToLateral, but
                ' to the header-to-T-pipe transition method.
                If Left(strTransitionMethodToTPipe(intDIndex), 6) = StringResources.ReadPackedString(15641) Then
                    strTransMethodOfHeaderToTPipe = StringResources.ReadPackedString(15641)
                ElseIf Left(strTransitionMethodToTPipe(intDIndex), 7) = StringResources.ReadPackedString(15521) Then
                    strTransMethodOfHeaderToTPipe = StringResources.ReadPackedString(15521)
                ElseIf Left(strTransitionMethodToTPipe(intDIndex), 7) = StringResources.ReadPackedString(16498) Then
                    strTransMethodOfHeaderToTPipe = StringResources.ReadPackedString(16513)
                Else
                    strTransMethodOfHeaderToTPipe = StringResources.ReadPackedString(15302)
                End If
            End Get
        End Property

        Public ReadOnly Property strTransMethodOfTPipeToLateral(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
            Get
                ' Unlike the header variants, a five-character 15302 prefix is recognised
                ' explicitly, and an unmatched method falls back to 15641 rather than 15302.
                If Left(strTransitionMethodToLateral(intDIndex, intSplitIndex), 6) = StringResources.ReadPackedString(15641) Then
                    strTransMethodOfTPipeToLateral = StringResources.ReadPackedString(15641)
                ElseIf Left(strTransitionMethodToLateral(intDIndex, intSplitIndex), 5) = StringResources.ReadPackedString(15302) Then
                    strTransMethodOfTPipeToLateral = StringResources.ReadPackedString(15302)
                ElseIf Left(strTransitionMethodToLateral(intDIndex, intSplitIndex), 7) = StringResources.ReadPackedString(15521) Then
                    strTransMethodOfTPipeToLateral = StringResources.ReadPackedString(15521)
                ElseIf Left(strTransitionMethodToLateral(intDIndex, intSplitIndex), 7) = StringResources.ReadPackedString(16498) Then
                    strTransMethodOfTPipeToLateral = StringResources.ReadPackedString(16513)
                Else
                    strTransMethodOfTPipeToLateral = StringResources.ReadPackedString(15641)
                End If
            End Get
        End Property

        Public ReadOnly Property strLocationOfHeaderToLateralDia(ByVal intDIndex As Short) As String
            Get
                ' A transition starting with 15641 maps to 16424 before the lateral location is
                ' examined, so the location decides only for other methods: location 16221 passes
                ' through, and anything else becomes 16526.
                If Left(strTransitionMethodToLateral(intDIndex, 0), 6) = StringResources.ReadPackedString(15641) Then
                    strLocationOfHeaderToLateralDia = StringResources.ReadPackedString(16424)
                ElseIf strLateralLocation(intDIndex, 0) = StringResources.ReadPackedString(16221) Then
                    strLocationOfHeaderToLateralDia = StringResources.ReadPackedString(16221)
                Else
                    strLocationOfHeaderToLateralDia = StringResources.ReadPackedString(16526)
                End If
            End Get
        End Property

        Public ReadOnly Property strLocationOfHeaderToTPipeDia(ByVal intDIndex As Short) As String
            Get
                ' Works like the lateral variant, but the T-pipe location is matched on its first
                ' three characters against 16539.
                If Left(strTransitionMethodToTPipe(intDIndex), 6) = StringResources.ReadPackedString(15641) Then
                    strLocationOfHeaderToTPipeDia = StringResources.ReadPackedString(16424)
                ElseIf Left(strTPipeLocation(intDIndex), 3) = StringResources.ReadPackedString(16539) Then
                    strLocationOfHeaderToTPipeDia = StringResources.ReadPackedString(16539)
                Else
                    strLocationOfHeaderToTPipeDia = StringResources.ReadPackedString(16526)
                End If
            End Get
        End Property

        Public ReadOnly Property strLocationOfTPipeToLateralDia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
            Get
                ' Order matters: a 15641 prefix gives 16424 and a 15302 prefix gives 16539, and
                ' only then is the lateral location's three-character prefix compared with 16546
                ' to give 16221. Every other case gives 16539.
                If Left(strTransitionMethodToLateral(intDIndex, intSplitIndex), 6) = StringResources.ReadPackedString(15641) Then
                    strLocationOfTPipeToLateralDia = StringResources.ReadPackedString(16424)
                ElseIf Left(strTransitionMethodToLateral(intDIndex, intSplitIndex), 5) = StringResources.ReadPackedString(15302) Then
                    strLocationOfTPipeToLateralDia = StringResources.ReadPackedString(16539)
                ElseIf Left(strLateralLocation(intDIndex, intSplitIndex), 3) = StringResources.ReadPackedString(16546) Then
                    strLocationOfTPipeToLateralDia = StringResources.ReadPackedString(16221)
                Else
                    strLocationOfTPipeToLateralDia = StringResources.ReadPackedString(16539)
                End If
            End Get
        End Property

        Public ReadOnly Property PipeDiaForBranchPressureDropIn(ByVal intDIndex As Short) As Double
            Get
                ' The header diameter is the default, and it is kept whenever the header and
                ' lateral count as equal.
                Dim dblPipeDiaIn As Double = HeaderDiaIn(intDIndex)
                If Not isHeaderAndLateralDiaEqual(intDIndex) Then
                    ' The slot 0 lateral diameter replaces it only when the diameters differ and
                    ' the location is neither 16424 nor 16221. By strLocationOfHeaderToLateralDia,
                    ' that means the transition doesn't start with 15641 and the lateral location
                    ' isn't 16221. For example, header 6 and lateral 4 with flags set and location
                    ' 16526 gives 4.
                    If strLocationOfHeaderToLateralDia(intDIndex) <> StringResources.ReadPackedString(16424) And strLocationOfHeaderToLateralDia(intDIndex) <> StringResources.ReadPackedString(16221) Then
                        dblPipeDiaIn = LateralDiaIn(intDIndex, 0)
                    End If
                End If
                PipeDiaForBranchPressureDropIn = dblPipeDiaIn
            End Get
        End Property

        Public ReadOnly Property PipeDiaFor1stBranchPressureDropIn(ByVal intDIndex As Short) As Double
            Get
                ' Follows the same scheme for the first branch, comparing the header with the
                ' T-pipe.
                Dim dblPipeDiaIn As Double = HeaderDiaIn(intDIndex)
                If Not isHeaderAndTPipeDiaEqual(intDIndex) Then
                    ' The T-pipe diameter is used only when the location is neither 16424 nor
                    ' 16539, that is, when the transition doesn't start with 15641 and the T-pipe
                    ' location's three-character prefix isn't 16539.
                    If strLocationOfHeaderToTPipeDia(intDIndex) <> StringResources.ReadPackedString(16424) And strLocationOfHeaderToTPipeDia(intDIndex) <> StringResources.ReadPackedString(16539) Then
                        dblPipeDiaIn = TPipeDiaIn(intDIndex)
                    End If
                End If
                PipeDiaFor1stBranchPressureDropIn = dblPipeDiaIn
            End Get
        End Property

#End Region ' #######################################################################################################

    End Class
End Namespace
