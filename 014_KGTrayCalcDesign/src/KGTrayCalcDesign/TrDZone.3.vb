Imports KGTrayObjects

Namespace KGTrayCalcDesign
    Partial Public Class TrDZone

#Region " Private Members "



#End Region

#Region " Public Properties "

#Region " per pass double properties finals "

        ''' <summary>
        '''     Downcomer foam safety factor, this cl to prev will be element of viol cons </summary>
        Public ReadOnly Property PctDcmFrothSFNew() As Double
            Get
                '***** Diff: same as in preferences
                ' Initialize it to pass1.
                Dim cPctDcmFrothSFNew As Double = _firstPanel.PctDcmFrothSFNew

                ' Check remainder of passes only if intPasses is > 1.
                If intPasses > 1 And cPctDcmFrothSFNew < _secondPanel.PctDcmFrothSFNew Then _
                    cPctDcmFrothSFNew = _secondPanel.PctDcmFrothSFNew
                If intPasses > 2 And cPctDcmFrothSFNew < _thirdPanel.PctDcmFrothSFNew Then _
                    cPctDcmFrothSFNew = _thirdPanel.PctDcmFrothSFNew
                If intPasses > 3 And cPctDcmFrothSFNew < _fourthPanel.PctDcmFrothSFNew Then _
                    cPctDcmFrothSFNew = _fourthPanel.PctDcmFrothSFNew
                If intPasses > 4 And cPctDcmFrothSFNew < _fifthPanel.PctDcmFrothSFNew Then _
                    cPctDcmFrothSFNew = _fifthPanel.PctDcmFrothSFNew
                If intPasses > 5 And cPctDcmFrothSFNew < _sixthPanel.PctDcmFrothSFNew Then _
                    cPctDcmFrothSFNew = _sixthPanel.PctDcmFrothSFNew

                ' This is the largest foam safety factor found across the compared passes.
                Return cPctDcmFrothSFNew
            End Get
        End Property

        ''' <summary>
        '''     Percent load at weep point, this cl to prev will not only be an element of the viol cons, but if it goes over 100 make post
        '''     comment. </summary>
        Public ReadOnly Property PctLoadAtWeepPointSFNew() As Double
            Get
                Dim cPctLoadAtWeepPointSFNew As Double

                ' The max weeping ratio will be taken.
                cPctLoadAtWeepPointSFNew = _firstPanel.PctLoadAtWeepPointSFNew
                If intPasses > 1 _
                            And cPctLoadAtWeepPointSFNew < _secondPanel.PctLoadAtWeepPointSFNew Then _
                    cPctLoadAtWeepPointSFNew = _secondPanel.PctLoadAtWeepPointSFNew
                If intPasses > 2 And cPctLoadAtWeepPointSFNew < _thirdPanel.PctLoadAtWeepPointSFNew Then _
                    cPctLoadAtWeepPointSFNew = _thirdPanel.PctLoadAtWeepPointSFNew
                If intPasses > 3 And cPctLoadAtWeepPointSFNew < _fourthPanel.PctLoadAtWeepPointSFNew Then _
                    cPctLoadAtWeepPointSFNew = _fourthPanel.PctLoadAtWeepPointSFNew
                If intPasses > 4 And cPctLoadAtWeepPointSFNew < _fifthPanel.PctLoadAtWeepPointSFNew Then _
                    cPctLoadAtWeepPointSFNew = _fifthPanel.PctLoadAtWeepPointSFNew
                If intPasses > 5 And cPctLoadAtWeepPointSFNew < _sixthPanel.PctLoadAtWeepPointSFNew Then _
                    cPctLoadAtWeepPointSFNew = _sixthPanel.PctLoadAtWeepPointSFNew

                ' This is the largest weep point load ratio across the compared passes. No check
                ' against 100 is made in this property.
                Return cPctLoadAtWeepPointSFNew
            End Get
        End Property

        Public ReadOnly Property pctEntrainmentBCap As Double
            Get
                Dim cPctEntrainmentBCap As Double

                ' The max entrainment will be taken.
                cPctEntrainmentBCap = _firstPanel.pctEntrainmentBCap
                If intPasses > 1 And cPctEntrainmentBCap < _secondPanel.pctEntrainmentBCap Then _
                    cPctEntrainmentBCap = _secondPanel.pctEntrainmentBCap
                If intPasses > 2 And cPctEntrainmentBCap < _thirdPanel.pctEntrainmentBCap Then _
                    cPctEntrainmentBCap = _thirdPanel.pctEntrainmentBCap
                If intPasses > 3 And cPctEntrainmentBCap < _fourthPanel.pctEntrainmentBCap Then _
                    cPctEntrainmentBCap = _fourthPanel.pctEntrainmentBCap

                ' This is the largest entrainment percentage found across the compared passes.
                Return cPctEntrainmentBCap
            End Get
        End Property

        Public ReadOnly Property pctEntrainmentKittel As Double
            Get
                Dim cPctEntrainmentKittel As Double

                ' The max entrainment will be taken.
                cPctEntrainmentKittel = _firstPanel.pctEntrainmentKittel
                If intPasses > 1 And cPctEntrainmentKittel < _secondPanel.pctEntrainmentKittel Then cPctEntrainmentKittel = _
                    _secondPanel.pctEntrainmentKittel

                Return cPctEntrainmentKittel
            End Get
        End Property

        Public ReadOnly Property EntrainmentBCap As Double
            Get
                ' Prefix c refers to the cross section
                Dim cEntrainmentBCap As Double = _firstPanel.EntrainmentBCap

                If _passCount > 1 And cEntrainmentBCap < _secondPanel.EntrainmentBCap Then _
                    cEntrainmentBCap = _secondPanel.EntrainmentBCap
                If _passCount > 2 And cEntrainmentBCap < _thirdPanel.EntrainmentBCap Then _
                    cEntrainmentBCap = _thirdPanel.EntrainmentBCap
                If _passCount > 3 And cEntrainmentBCap < _fourthPanel.EntrainmentBCap Then _
                    cEntrainmentBCap = _fourthPanel.EntrainmentBCap

                ' This is the largest entrainment value found across the compared passes.
                Return cEntrainmentBCap


            End Get
        End Property


        ''' <summary>
        '''     Downcomer exit velocity,   in ft/s [SFFPS in original code] </summary>
        Public ReadOnly Property DcmEscVelocFtSFinalMax() As Double
            Get
                Dim mDcmEscVelocFtSFinal As Double

                ' Double division does not throw: a zero MtoFtCFac gives Infinity, or NaN when the
                ' maximum is also zero. That value then reaches isDcmEscVelocWarning.
                mDcmEscVelocFtSFinal = DcmEscVelocMSFinalMax / _unitConversion.MtoFtCFac

                Return mDcmEscVelocFtSFinal
            End Get
        End Property

        ''' <summary>
        '''     Downcomer exit velocity (user units) </summary>
        Public ReadOnly Property DcmEscVelocFinalMax() As Double
            Get
                Dim mDcmEscVelocFinal As Double

                ' This starts from the same maximum as DcmEscVelocFtSFinalMax but uses the user
                ' velocity factor. The warning check reads the ft/s property, not this one.
                mDcmEscVelocFinal = DcmEscVelocMSFinalMax / _unitConversion.VelocityConversionFactor

                Return mDcmEscVelocFinal
            End Get
        End Property

        ''' <summary> 
        '''  Dcm Escape Velocity in m/s, developed as part of viscon change
        ''' </summary>
        ''' <returns> The Chosen design dcm Esc Veloc Mps. </returns>
        Public ReadOnly Property DcmEscVelocMSFinalMax() As Double
            Get
                Dim mDcmEscVelocFinal As Double
                ' Prefix c refers to the cross section
                Dim cDcmEscVelocFinal As Double = _firstPanel.DcmEscVelocMSFinal

                ' VB And evaluates both operands, so each panel's value is read even when the pass
                ' count excludes that panel. With one pass the second through sixth panels are
                ' still read, so every panel this property touches must be assigned whatever the
                ' pass count.
                If _passCount > 1 And cDcmEscVelocFinal < _secondPanel.DcmEscVelocMSFinal Then _
                    cDcmEscVelocFinal = _secondPanel.DcmEscVelocMSFinal
                If _passCount > 2 And cDcmEscVelocFinal < _thirdPanel.DcmEscVelocMSFinal Then _
                    cDcmEscVelocFinal = _thirdPanel.DcmEscVelocMSFinal
                If _passCount > 3 And cDcmEscVelocFinal < _fourthPanel.DcmEscVelocMSFinal Then _
                    cDcmEscVelocFinal = _fourthPanel.DcmEscVelocMSFinal
                If _passCount > 4 And cDcmEscVelocFinal < _fifthPanel.DcmEscVelocMSFinal Then _
                    cDcmEscVelocFinal = _fifthPanel.DcmEscVelocMSFinal
                If _passCount > 5 And cDcmEscVelocFinal < _sixthPanel.DcmEscVelocMSFinal Then _
                    cDcmEscVelocFinal = _sixthPanel.DcmEscVelocMSFinal

                mDcmEscVelocFinal = cDcmEscVelocFinal
                ' This is the largest exit velocity in m/s. Both the ft/s and the user-unit views
                ' divide this value.
                Return mDcmEscVelocFinal
            End Get
        End Property

        ''' <summary>
        '''     Downcomer exit velocity,   in ft/s [SFFPS in original code] </summary>
        Public ReadOnly Property DcmEscVelocFtSFinalMin() As Double
            Get
                Dim mDcmEscVelocFtSFinalMin As Double

                ' This is the smallest exit velocity converted with the same MtoFtCFac as the
                ' maximum, so the two are directly comparable.
                mDcmEscVelocFtSFinalMin = DcmEscVelocMSFinalMin / _unitConversion.MtoFtCFac

                Return mDcmEscVelocFtSFinalMin
            End Get
        End Property

        ''' <summary>
        '''     Downcomer exit velocity (user units) </summary>
        Public ReadOnly Property DcmEscVelocFinalMin() As Double
            Get
                Dim mDcmEscVelocFinalMin As Double

                mDcmEscVelocFinalMin = DcmEscVelocMSFinalMin / _unitConversion.VelocityConversionFactor

                Return mDcmEscVelocFinalMin
            End Get
        End Property

        ''' <summary> Dcm Escape Velocity in m/s, developed as part of viscon change</summary>
        ''' <returns> The Chosen design dcm Esc Veloc Mps. </returns>
        Public ReadOnly Property DcmEscVelocMSFinalMin() As Double
            Get
                ' Prefix c refers to the cross section
                Dim cDcmEscVelocFinal As Double = _firstPanel.DcmEscVelocMSFinal
                ' The comparison is > here, so this returns the smallest exit velocity across
                ' passes. It is the counterpart of DcmEscVelocMSFinalMax and uses the same
                ' per-pass value.
                If _passCount > 1 And cDcmEscVelocFinal > _secondPanel.DcmEscVelocMSFinal Then _
                    cDcmEscVelocFinal = _secondPanel.DcmEscVelocMSFinal
                If _passCount > 2 And cDcmEscVelocFinal > _thirdPanel.DcmEscVelocMSFinal Then _
                    cDcmEscVelocFinal = _thirdPanel.DcmEscVelocMSFinal
                If _passCount > 3 And cDcmEscVelocFinal > _fourthPanel.DcmEscVelocMSFinal Then _
                    cDcmEscVelocFinal = _fourthPanel.DcmEscVelocMSFinal
                If _passCount > 4 And cDcmEscVelocFinal > _fifthPanel.DcmEscVelocMSFinal Then _
                    cDcmEscVelocFinal = _fifthPanel.DcmEscVelocMSFinal
                If _passCount > 5 And cDcmEscVelocFinal > _sixthPanel.DcmEscVelocMSFinal Then _
                    cDcmEscVelocFinal = _sixthPanel.DcmEscVelocMSFinal

                Return cDcmEscVelocFinal
            End Get
        End Property

        ' Function is 'Public' unless defined as 'Private'
        ''' <summary>
        '''     Returns whether downcomer esc velocity should have a post calc
        '''     warning </summary>
        ''' <param name="isPrefVersion"></param>
        ''' <returns></returns>
        Public Function isDcmEscVelocWarning(ByVal isPrefVersion As Boolean) As Boolean

            Dim mOverride As Boolean = False

            If Not isPrefVersion Then
                ' The 1.8 limit is compared against the ft/s value and not the user-unit value, so
                ' changing the user velocity unit does not move the threshold. The preference
                ' version never warns here, which is the reverse of isHeadLossWarning.
                If DcmEscVelocFtSFinalMax > 1.8 Then
                    mOverride = True
                End If
            End If

            Return mOverride

        End Function

        ''' <summary>
        '''     Weir Load result </summary>
        Public ReadOnly Property WeirLoad() As Double
            Get
                ' WeirLoadLMinMM already returns the largest pass value in stored units. The
                ' single division by WeirLoadConversionFactor is the only conversion applied.
                Dim mWeirLoad As Double

                ' Icc and ICC are the same property

                ' don't convert again.

                mWeirLoad = WeirLoadLMinMM / _unitConversion.WeirLoadConversionFactor


                Return mWeirLoad

            End Get
        End Property


        ''' <summary>
        '''     Weir Load without BP result </summary>
        Public ReadOnly Property WeirLoadWithoutBypass() As Double
            Get
                ' WeirLoadLMinMMWithoutBypass is already the largest pass value in stored units,
                ' so it is divided by the user factor only once here.
                Dim mWeirLoadWithoutBypass As Double


                ' don't convert again.

                mWeirLoadWithoutBypass = WeirLoadLMinMMWithoutBypass / _unitConversion.WeirLoadConversionFactor


                Return mWeirLoadWithoutBypass

            End Get
        End Property

        ''' <summary>
        '''     Partial change for viscon.  Base dcm weir load to outlet weir
        '''     length, after checking for vispref2box first </summary>
        Public ReadOnly Property LoadFtWeir() As Double
            Get

                ' The same 0.012419 divisor is used by isWeirLoadOK, LoadFtWeirWithoutBypass,
                ' MinLoadFtWeirWithoutBypass and WeirLoadGPMFtWithoutBypass. Changing it in one
                ' place alone would make those results disagree. For example, 0.124 / 0.012419 ≈
                ' 9.98.
                Return WeirLoadLMinMM / 0.012419
            End Get
        End Property


        Public ReadOnly Property LoadFtWeirWithoutBypass() As Double
            Get

                Return WeirLoadLMinMMWithoutBypass / 0.012419
            End Get
        End Property


        Public ReadOnly Property MinLoadFtWeirWithoutBypass() As Double
            Get

                ' This divides the smallest bypass-free pass load, while LoadFtWeirWithoutBypass
                ' divides the largest. With one pass the two are equal.
                Return MinWeirLoadLMinMMWithoutBypass / 0.012419
            End Get
        End Property

        ''' <summary>
        '''     Weir load to be used in the beam calcs </summary>
        ''' <remarks>
        '''     Chosen value of Icc or ICC </remarks>
        Public ReadOnly Property WeirLoadLMinMM() As Double
            Get
                ' Prefix c refers to the cross section
                Dim cWeirLoad As Double = _firstPanel.WeirLoadLMinMM

                ' A later pass replaces the running value only when it is strictly larger, so on a
                ' tie the earlier pass is kept. Comparisons with NaN are False, so a NaN in a
                ' later pass never wins, but a NaN in the first pass is returned. A pass count of
                ' 1 or less returns the first pass, and counts above 6 behave like 6.
                If _passCount > 1 And cWeirLoad < _secondPanel.WeirLoadLMinMM Then _
                    cWeirLoad = _secondPanel.WeirLoadLMinMM
                If _passCount > 2 And cWeirLoad < _thirdPanel.WeirLoadLMinMM Then _
                    cWeirLoad = _thirdPanel.WeirLoadLMinMM
                If _passCount > 3 And cWeirLoad < _fourthPanel.WeirLoadLMinMM Then _
                    cWeirLoad = _fourthPanel.WeirLoadLMinMM
                If _passCount > 4 And cWeirLoad < _fifthPanel.WeirLoadLMinMM Then _
                    cWeirLoad = _fifthPanel.WeirLoadLMinMM
                If _passCount > 5 And cWeirLoad < _sixthPanel.WeirLoadLMinMM Then _
                    cWeirLoad = _sixthPanel.WeirLoadLMinMM

                Return cWeirLoad

            End Get
        End Property

        Public ReadOnly Property isWeirLoadOK() As Boolean
            Get
                Dim iswloadok As Boolean = True
                ' The 6.0 limit applies to the value LoadFtWeir returns. In stored units it is 6.0
                ' × 0.012419 = 0.074514, so a governing load of 0.07 gives False. The test uses
                ' the largest pass load, so the result is False only when every pass is below the
                ' limit.
                If WeirLoadLMinMM / 0.012419 < 6.0 Then iswloadok = False
                Return iswloadok


            End Get
        End Property

        ''' <summary>
        '''     Weir Load without BP in USerUnits </summary>

        Public ReadOnly Property WeirLoadGPMFtWithoutBypass() As Double
            Get

                ' This returns exactly the same value as LoadFtWeirWithoutBypass, from the same
                ' maximum and the same divisor.
                Return WeirLoadLMinMMWithoutBypass / 0.012419

            End Get
        End Property


        ''' <summary>
        '''     Weir load to be used without BP </summary>
        ''' <remarks>
        '''     Chosen value of Icc or ICC </remarks>
        Public ReadOnly Property WeirLoadLMinMMWithoutBypass() As Double
            Get
                ' Prefix c refers to the cross section
                ' don't convert again.
                Dim cWeirLoadWithoutBypass As Double = _firstPanel.WeirLoadLMinMMWithoutBypass

                ' A later pass replaces the running value only when strictly larger, so this
                ' returns the largest bypass-free load in stored units.
                If _passCount > 1 _
                            And cWeirLoadWithoutBypass < _secondPanel.WeirLoadLMinMMWithoutBypass _
                    Then _
                    cWeirLoadWithoutBypass = _secondPanel.WeirLoadLMinMMWithoutBypass
                If _passCount > 2 _
                            And cWeirLoadWithoutBypass < _thirdPanel.WeirLoadLMinMMWithoutBypass _
                    Then _
                    cWeirLoadWithoutBypass = _thirdPanel.WeirLoadLMinMMWithoutBypass
                If _passCount > 3 _
                            And cWeirLoadWithoutBypass < _fourthPanel.WeirLoadLMinMMWithoutBypass _
                    Then _
                    cWeirLoadWithoutBypass = _fourthPanel.WeirLoadLMinMMWithoutBypass
                If _passCount > 4 _
                            And cWeirLoadWithoutBypass < _fifthPanel.WeirLoadLMinMMWithoutBypass _
                    Then _
                    cWeirLoadWithoutBypass = _fifthPanel.WeirLoadLMinMMWithoutBypass
                If _passCount > 5 _
                            And cWeirLoadWithoutBypass < _sixthPanel.WeirLoadLMinMMWithoutBypass _
                    Then _
                    cWeirLoadWithoutBypass = _sixthPanel.WeirLoadLMinMMWithoutBypass

                ' Return in original units


                Return cWeirLoadWithoutBypass

            End Get
        End Property

        ''' <summary>
        '''     Min Weir load to be used without BP </summary>
        ''' <remarks>
        '''     Chosen value of Icc or ICC </remarks>
        Public ReadOnly Property MinWeirLoadLMinMMWithoutBypass() As Double
            Get
                ' Prefix c refers to the cross section
                ' don't convert again.
                Dim cWeirLoadWithoutBypass As Double = _firstPanel.WeirLoadLMinMMWithoutBypass

                ' The comparison is > here, so this returns the smallest bypass-free pass load in
                ' stored units. MinLoadFtWeirWithoutBypass is built on it.
                If _passCount > 1 _
                            And cWeirLoadWithoutBypass > _secondPanel.WeirLoadLMinMMWithoutBypass _
                    Then _
                    cWeirLoadWithoutBypass = _secondPanel.WeirLoadLMinMMWithoutBypass
                If _passCount > 2 _
                            And cWeirLoadWithoutBypass > _thirdPanel.WeirLoadLMinMMWithoutBypass _
                    Then _
                    cWeirLoadWithoutBypass = _thirdPanel.WeirLoadLMinMMWithoutBypass
                If _passCount > 3 _
                            And cWeirLoadWithoutBypass > _fourthPanel.WeirLoadLMinMMWithoutBypass _
                    Then _
                    cWeirLoadWithoutBypass = _fourthPanel.WeirLoadLMinMMWithoutBypass
                If _passCount > 4 _
                            And cWeirLoadWithoutBypass > _fifthPanel.WeirLoadLMinMMWithoutBypass _
                    Then _
                    cWeirLoadWithoutBypass = _fifthPanel.WeirLoadLMinMMWithoutBypass
                If _passCount > 5 _
                            And cWeirLoadWithoutBypass > _sixthPanel.WeirLoadLMinMMWithoutBypass _
                    Then _
                    cWeirLoadWithoutBypass = _sixthPanel.WeirLoadLMinMMWithoutBypass

                ' Return in original units


                Return cWeirLoadWithoutBypass

            End Get
        End Property

        ''' <summary>
        '''     Weir load to be used in the beam calcs METRIC Units</summary>
        ''' <remarks>
        '''     Chosen value of Icc or ICC </remarks>
        Public ReadOnly Property WeirLoadMaxM3HrM() As Double
            Get
                ' Prefix c refers to the cross section
                Dim cWeirLoad As Double = _firstPanel.WeirLoadM3HrM

                ' A later pass replaces the running value only when strictly larger. The result
                ' stays in the metric units of the per-pass value.
                If _passCount > 1 And cWeirLoad < _secondPanel.WeirLoadM3HrM Then _
                    cWeirLoad = _secondPanel.WeirLoadM3HrM
                If _passCount > 2 And cWeirLoad < _thirdPanel.WeirLoadM3HrM Then _
                    cWeirLoad = _thirdPanel.WeirLoadM3HrM
                If _passCount > 3 And cWeirLoad < _fourthPanel.WeirLoadM3HrM Then _
                    cWeirLoad = _fourthPanel.WeirLoadM3HrM
                If _passCount > 4 Then
                    If cWeirLoad < _fifthPanel.WeirLoadM3HrM Then _
                        cWeirLoad = _fifthPanel.WeirLoadM3HrM
                    If _passCount > 5 And cWeirLoad < _sixthPanel.WeirLoadM3HrM Then _
                        cWeirLoad = _sixthPanel.WeirLoadM3HrM
                End If

                ' Return in original units


                Return cWeirLoad

            End Get
        End Property

        ''' <summary>
        '''     Weir min Load to be used in the beam calcs METRIC Units</summary>
        ''' <remarks>
        '''     Chosen value of Icc or ICC </remarks>
        Public ReadOnly Property WeirLoadMinM3HrM() As Double
            Get
                ' Prefix c refers to the cross section
                Dim cWeirLoad As Double = _firstPanel.WeirLoadM3HrM

                ' The comparison is > here, so this returns the smallest pass weir load in the
                ' same metric units as WeirLoadMaxM3HrM.
                If _passCount > 1 And cWeirLoad > _secondPanel.WeirLoadM3HrM Then _
                    cWeirLoad = _secondPanel.WeirLoadM3HrM
                If _passCount > 2 And cWeirLoad > _thirdPanel.WeirLoadM3HrM Then _
                    cWeirLoad = _thirdPanel.WeirLoadM3HrM
                If _passCount > 3 And cWeirLoad > _fourthPanel.WeirLoadM3HrM Then _
                    cWeirLoad = _fourthPanel.WeirLoadM3HrM
                If _passCount > 4 Then
                    If cWeirLoad > _fifthPanel.WeirLoadM3HrM Then _
                        cWeirLoad = _fifthPanel.WeirLoadM3HrM
                    If _passCount > 5 And cWeirLoad > _sixthPanel.WeirLoadM3HrM Then _
                        cWeirLoad = _sixthPanel.WeirLoadM3HrM
                End If

                ' Return in original units


                Return cWeirLoad

            End Get
        End Property

        Public WriteOnly Property LoadInPrjWeir1() As Double
            Set(ByVal Value As Double)
                ' The stored value is the input times 0.1490275, and PrjWeirLoad1 later divides it
                ' by the weir load conversion factor. For an input of 10 the field holds 1.490275.
                _hydraulicValue08 = Value * 0.1490275
            End Set
        End Property

        ''' <summary>
        '''     Weir load to be used in the project beam calcs </summary>
        Public ReadOnly Property PrjWeirLoad1() As Double
            Get
                Dim mPrjWeirLoad As Double
                ' Until LoadInPrjWeir1 is set, the field holds the Double default of 0, so this
                ' returns 0 for any nonzero factor.
                mPrjWeirLoad = _hydraulicValue08 / _unitConversion.WeirLoadConversionFactor


                Return mPrjWeirLoad

            End Get
        End Property


        ''' <summary>
        '''     Maximum load in the bottom chord </summary>

        Public ReadOnly Property MaxBtmChordLoad() As Double
            Get
                Dim mlocMaxBtmChordLoad As Double

                ' Until MaxLoadInBtmChord is set, the field holds 0, so this returns 0 for any
                ' nonzero factor.
                mlocMaxBtmChordLoad = _btmChordLoadValue / _unitConversion.WeirLoadConversionFactor

                Return mlocMaxBtmChordLoad

            End Get
        End Property

        Public Property MaxLoadInBtmChord() As Double
            Get
                Dim mlocMaxLoadInBtmChord As Double


                ' Dividing by the same 0.1490275 that the setter multiplies by gives back the
                ' value that was set, up to floating point rounding. Setting 10 stores 1.490275
                ' and reads back as 10.
                mlocMaxLoadInBtmChord = _btmChordLoadValue / 0.1490275

                Return mlocMaxLoadInBtmChord

            End Get
            Set(ByVal Value As Double)
                ' This field is shared with MaxBtmChordLoad. Setting this property changes both
                ' results: this one in the set units, and that one through the user weir load
                ' factor.
                _btmChordLoadValue = Value * 0.1490275
            End Set
        End Property


        ''' <summary>
        '''     Height of liquid over the weir </summary>
        Public ReadOnly Property HtOverWeir() As Double
            Get
                ' MaxHtOverWeirM is already the largest pass height in meters, so one division
                ' gives the user-unit height.
                Return MaxHtOverWeirM / _unitConversion.HeightConversionFactor
            End Get

        End Property

        Public ReadOnly Property HtOverWeirWithoutBypass() As Double
            Get

                Return HtOverWeirMWithoutBypass / _unitConversion.HeightConversionFactor
            End Get

        End Property

        Private ReadOnly Property MaxHtOverWeirM() As Double
            Get
                ' Prefix c refers to the cross section
                Dim cHtOverWeircHtOverWeir As Double = _firstPanel.HtOverWeirM

                If _passCount > 1 And cHtOverWeircHtOverWeir < _secondPanel.HtOverWeirM Then _
                    cHtOverWeircHtOverWeir = _secondPanel.HtOverWeirM
                If _passCount > 2 And cHtOverWeircHtOverWeir < _thirdPanel.HtOverWeirM Then _
                    cHtOverWeircHtOverWeir = _thirdPanel.HtOverWeirM
                If _passCount > 3 And cHtOverWeircHtOverWeir < _fourthPanel.HtOverWeirM Then _
                    cHtOverWeircHtOverWeir = _fourthPanel.HtOverWeirM
                If _passCount > 4 And cHtOverWeircHtOverWeir < _fifthPanel.HtOverWeirM Then _
                    cHtOverWeircHtOverWeir = _fifthPanel.HtOverWeirM
                If _passCount > 5 And cHtOverWeircHtOverWeir < _sixthPanel.HtOverWeirM Then _
                    cHtOverWeircHtOverWeir = _sixthPanel.HtOverWeirM


                Return cHtOverWeircHtOverWeir

            End Get
        End Property

        ''' <summary>
        ''' This is the largest bypass-free height over the weir across passes, in meters.
        ''' HtOverWeirWithoutBypass converts it.
        ''' </summary>
        Public ReadOnly Property HtOverWeirMWithoutBypass() As Double
            Get
                ' Prefix c refers to the cross section
                Dim cHtOverWeircHtOverWeirWithoutBypass As Double = _firstPanel.HtOverWeirMWithoutBypass

                If _passCount > 1 _
                            And cHtOverWeircHtOverWeirWithoutBypass < _
                            _secondPanel.HtOverWeirMWithoutBypass Then _
                    cHtOverWeircHtOverWeirWithoutBypass = _secondPanel.HtOverWeirMWithoutBypass
                If _passCount > 2 _
                            And cHtOverWeircHtOverWeirWithoutBypass < _
                            _thirdPanel.HtOverWeirMWithoutBypass Then _
                    cHtOverWeircHtOverWeirWithoutBypass = _thirdPanel.HtOverWeirMWithoutBypass
                If _passCount > 3 _
                            And cHtOverWeircHtOverWeirWithoutBypass < _
                            _fourthPanel.HtOverWeirMWithoutBypass Then _
                    cHtOverWeircHtOverWeirWithoutBypass = _fourthPanel.HtOverWeirMWithoutBypass
                If _passCount > 4 _
                            And cHtOverWeircHtOverWeirWithoutBypass < _
                            _fifthPanel.HtOverWeirMWithoutBypass Then _
                    cHtOverWeircHtOverWeirWithoutBypass = _fifthPanel.HtOverWeirMWithoutBypass
                If _passCount > 5 _
                            And cHtOverWeircHtOverWeirWithoutBypass < _
                            _sixthPanel.HtOverWeirMWithoutBypass Then _
                    cHtOverWeircHtOverWeirWithoutBypass = _sixthPanel.HtOverWeirMWithoutBypass


                Return cHtOverWeircHtOverWeirWithoutBypass

            End Get
        End Property

        ' Head loss (user units) [HGPHLC in original code]
        '
        Public ReadOnly Property HeadLossFinal() As Double
            Get
                Dim mHeadLossFinal As Double

                ' Both this property and HeadLossInFinal start from the same meter maximum. This
                ' one uses the user height factor and the other uses MtoInCFac.
                mHeadLossFinal = HeadLossMFinal / _unitConversion.HeightConversionFactor

                Return mHeadLossFinal
            End Get
        End Property

        ''' <summary> head Loss in inches</summary>
        Public ReadOnly Property HeadLossInFinal() As Double

            Get
                Dim mHeadLossFinal As Double

                ' This is the same quotient that isHeadLossWarning compares against 1.5.
                mHeadLossFinal = HeadLossMFinal / _unitConversion.MtoInCFac

                Return mHeadLossFinal
            End Get
        End Property

        ''' <summary> Head Loss in M, used for viscon change continuity version</summary>
        Public ReadOnly Property HeadLossMFinal() As Double
            Get
                ' This is the largest head loss across passes. The head loss warning and the inch
                ' and user-unit views all derive from it.
                Dim mHeadLossFinal As Double
                ' Prefix c refers to the cross section
                Dim cHeadLossFinal As Double = _firstPanel.HeadLossMFinal

                If _passCount > 1 And cHeadLossFinal < _secondPanel.HeadLossMFinal Then _
                    cHeadLossFinal = _secondPanel.HeadLossMFinal
                If _passCount > 2 And cHeadLossFinal < _thirdPanel.HeadLossMFinal Then _
                    cHeadLossFinal = _thirdPanel.HeadLossMFinal
                If _passCount > 3 And cHeadLossFinal < _fourthPanel.HeadLossMFinal Then _
                    cHeadLossFinal = _fourthPanel.HeadLossMFinal
                If _passCount > 4 And cHeadLossFinal < _fifthPanel.HeadLossMFinal Then _
                    cHeadLossFinal = _fifthPanel.HeadLossMFinal
                If _passCount > 5 And cHeadLossFinal < _sixthPanel.HeadLossMFinal Then _
                    cHeadLossFinal = _sixthPanel.HeadLossMFinal

                mHeadLossFinal = cHeadLossFinal

                Return mHeadLossFinal
            End Get
        End Property

        Public ReadOnly Property MinHeadLossFinal() As Double
            Get
                Dim mMinHeadLossFinal As Double

                ' This converts the smallest head loss with the same height factor as
                ' HeadLossFinal, so the minimum and maximum are in matching units.
                mMinHeadLossFinal = MinHeadLossMFinal / _unitConversion.HeightConversionFactor

                Return mMinHeadLossFinal
            End Get
        End Property

        Public Function isHeadLossWarning(ByVal isPrefVersion As Boolean) As Boolean
            Dim mOverride As Boolean = False

            ' Only the preference version is checked, which is the reverse of
            ' isDcmEscVelocWarning. The 1.5 limit is compared against the head loss divided by
            ' MtoInCFac, the same value HeadLossInFinal returns.
            If isPrefVersion Then
                If HeadLossMFinal / _unitConversion.MtoInCFac > 1.5 _
                    Then _
                    mOverride = True
            End If


            Return mOverride

        End Function

        ''' <summary> Minimum Head Loss in inches</summary>
        Public ReadOnly Property MinHeadLossInFinal() As Double

            Get
                Dim mHeadLossFinal As Double

                mHeadLossFinal = MinHeadLossMFinal / _unitConversion.MtoInCFac

                Return mHeadLossFinal
            End Get
        End Property

        Public ReadOnly Property MinHeadLossMFinal() As Double
            Get

                ' Prefix c refers to the cross section
                Dim cHeadLossFinal As Double = _firstPanel.HeadLossMFinal

                ' The comparison is > here, so this returns the smallest head loss in meters.
                ' MinHeadLossFinal and MinHeadLossInFinal both start from this value.
                If _passCount > 1 And cHeadLossFinal > _secondPanel.HeadLossMFinal Then _
                    cHeadLossFinal = _secondPanel.HeadLossMFinal
                If _passCount > 2 And cHeadLossFinal > _thirdPanel.HeadLossMFinal Then _
                    cHeadLossFinal = _thirdPanel.HeadLossMFinal
                If _passCount > 3 And cHeadLossFinal > _fourthPanel.HeadLossMFinal Then _
                    cHeadLossFinal = _fourthPanel.HeadLossMFinal
                If _passCount > 4 And cHeadLossFinal > _fifthPanel.HeadLossMFinal Then _
                    cHeadLossFinal = _fifthPanel.HeadLossMFinal
                If _passCount > 5 And cHeadLossFinal > _sixthPanel.HeadLossMFinal Then _
                    cHeadLossFinal = _sixthPanel.HeadLossMFinal


                Return cHeadLossFinal

            End Get
        End Property

        Public ReadOnly Property HydraulicGradient() As Double
            Get
                Dim mhydraulicGradient As Double

                ' This is a single conversion of the meter maximum to user height units.
                mhydraulicGradient = HydraulicGradientM / _unitConversion.HeightConversionFactor

                Return mhydraulicGradient
            End Get
        End Property

        ''' <summary>
        ''' This is the largest hydraulic gradient across passes, in meters. HydraulicGradient
        ''' converts it to user units.
        ''' </summary>
        Public ReadOnly Property HydraulicGradientM() As Double
            Get
                ' Prefix a refers to the downcomer apron
                Dim ahydraulicGradient As Double = _firstPanel.HydraulicGradientM

                If _passCount > 1 And ahydraulicGradient < _secondPanel.HydraulicGradientM Then _
                    ahydraulicGradient = _secondPanel.HydraulicGradientM
                If _passCount > 2 And ahydraulicGradient < _thirdPanel.HydraulicGradientM Then _
                    ahydraulicGradient = _thirdPanel.HydraulicGradientM
                If _passCount > 3 And ahydraulicGradient < _fourthPanel.HydraulicGradientM Then _
                    ahydraulicGradient = _fourthPanel.HydraulicGradientM

                Return ahydraulicGradient

            End Get
        End Property

        ''' <summary> Dump safety factor for failed downcomer, checks entrainment BCap
        ''' In this case the DumpSafetyFactorBCap can be negative, doesn't make sense
        ''' it can't get hurt if it goes down the other cross section. 
        ''' Assuming that the most conservative will be the smallest dump safety factor 
        ''' Appropriate meaning 0</summary>
        Public ReadOnly Property DumpSafetyFactorBCap() As Double

            Get
                ' Prefix c refers to the cross section
                Dim cDumpSafetyFactor As Double = _firstPanel.DumpSafetyFactorBCap

                ' The smallest factor across passes is taken as the governing one. A negative
                ' per-pass value is returned as it is and is not clamped.
                If _passCount > 1 And cDumpSafetyFactor > _secondPanel.DumpSafetyFactorBCap Then _
                    cDumpSafetyFactor = _secondPanel.DumpSafetyFactorBCap
                If _passCount > 2 And cDumpSafetyFactor > _thirdPanel.DumpSafetyFactorBCap Then _
                    cDumpSafetyFactor = _thirdPanel.DumpSafetyFactorBCap
                If _passCount > 3 And cDumpSafetyFactor > _fourthPanel.DumpSafetyFactorBCap Then _
                    cDumpSafetyFactor = _fourthPanel.DumpSafetyFactorBCap

                Return cDumpSafetyFactor

            End Get
        End Property


        ''' <summary>
        '''     The dump height of the lightest liquid on the below tray.  The height at
        '''     which the hydraulic gradient under the dump apron becomes zero </summary>
        Public ReadOnly Property DumpHt() As Double
            Get
                Dim mDumpHt As Double

                mDumpHt = DumpHtM / _unitConversion.HeightConversionFactor

                Return mDumpHt

            End Get
        End Property

        ''' <summary>
        ''' This is the largest dump height across passes, in meters. DumpHt converts it to user
        ''' units.
        ''' </summary>
        Public ReadOnly Property DumpHtM() As Double
            Get
                ' Prefix c refers to the cross section
                Dim cDumpHt As Double = _firstPanel.DumpHtM

                If _passCount > 1 And cDumpHt < _secondPanel.DumpHtM Then _
                    cDumpHt = _secondPanel.DumpHtM
                If _passCount > 2 And cDumpHt < _thirdPanel.DumpHtM Then _
                    cDumpHt = _thirdPanel.DumpHtM
                If _passCount > 3 And cDumpHt < _fourthPanel.DumpHtM Then _
                    cDumpHt = _fourthPanel.DumpHtM


                Return cDumpHt

            End Get
        End Property

        ''' <summary> Calculated by subtracting the HeadLossMFinal, HGT, and the floodprogwarn.InletClearLiqHtmodFin(USER VALUE) from
        ''' the chosen Dcm ApronToFlComponent</summary>
        Public ReadOnly Property InletClearLiqHt() As Double

            Get
                Dim mInletClearLiqHt As Double
                'this made it work take the division outside.
                mInletClearLiqHt = InletClearLiqHtM / _unitConversion.HeightConversionFactor
                Return mInletClearLiqHt
            End Get
        End Property

        ''' <summary>
        ''' This is the largest inlet clear liquid height across passes, in meters. InletClearLiqHt
        ''' converts it to user units.
        ''' </summary>
        Public ReadOnly Property InletClearLiqHtM() As Double
            Get
                ' Prefix c refers to the cross section
                Dim cInletClearLiqHt As Double = _firstPanel.InletClearLiqHtM

                If _passCount > 1 And cInletClearLiqHt < _secondPanel.InletClearLiqHtM Then _
                    cInletClearLiqHt = _secondPanel.InletClearLiqHtM
                If _passCount > 2 And cInletClearLiqHt < _thirdPanel.InletClearLiqHtM Then _
                    cInletClearLiqHt = _thirdPanel.InletClearLiqHtM
                If _passCount > 3 And cInletClearLiqHt < _fourthPanel.InletClearLiqHtM Then _
                    cInletClearLiqHt = _fourthPanel.InletClearLiqHtM
                If _passCount > 4 And cInletClearLiqHt < _fifthPanel.InletClearLiqHtM Then _
                    cInletClearLiqHt = _fifthPanel.InletClearLiqHtM
                If _passCount > 5 And cInletClearLiqHt < _sixthPanel.InletClearLiqHtM Then _
                    cInletClearLiqHt = _sixthPanel.InletClearLiqHtM

                Return cInletClearLiqHt


            End Get
        End Property

#End Region

#End Region

    End Class
End Namespace
