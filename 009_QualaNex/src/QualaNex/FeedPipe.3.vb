' Works out the fittings for a feed pipe built from nozzle, header, T-pipe and lateral segments.
' Each pipe is addressed by its intDIndex position and, for laterals, by a split index. The
' is...Reducer tests combine diameter equality, mounting, purchased fittings and the stored
' transition-method text to decide whether a reducer joins two segments. The ...LgtIn properties
' repeat that test, pass the larger of the two diameters to FittingLengthIn, and return 0 when
' there is no reducer. The enlargement angles combine the private Beta inner-diameter ratio with
' those lengths, and FlangeThkIn is a separate thickness lookup by nominal size.
Namespace QualaNex
Partial Public Class FeedPipe

    'Functions for Elevated header Design
    Public ReadOnly Property FlangeThkIn(ByVal NominalDiaIn As Double) As Double
        Get
            'Bases are inserted as T1
            'Recommendations on variable base Flange thicknesses are noted as comments
            Select Case NominalDiaIn
                ' Exact table sizes are tested before the range cases, so a listed size such as 2
                ' returns 0.75 and never reaches the curve fits below; a size of 0 returns 0
                ' rather than the small-size minimum.
                Case 0
                    Return 0.0
                Case 0.5
                    Return 0.4375
                Case 0.75
                    Return 0.5 '0.5625
                Case 1
                    Return 0.5625 '0.625
                Case 1.25
                    Return 0.625 '0.75
                Case 1.5
                    Return 0.6875 '0.75
                Case 2
                    Return 0.75 '0.875
                Case 2.5
                    Return 0.875
                Case 3, 3.5, 4, 5
                    Return 0.9375
                Case 6
                    Return 1.0 '1.125
                Case 8
                    Return 1.125 '1.1875
                Case 10
                    Return 1.1875 '1.25
                Case 12
                    Return 1.25 '1.375
                Case 14
                    Return 1.375 '1.5
                Case 16
                    Return 1.4375 '1.5
                Case 18
                    Return 1.5625 '1.625
                Case 20
                    Return 1.6875 '1.75
                Case 24
                    Return 1.875 '2.0
                ' A size missing from the table falls into a range. Values under 0.5, including
                ' negative ones, get the smallest listed thickness.
                Case Is < 0.5
                    Return 0.4375
                Case Is < 3
                    ' Sizes between table entries under 3 use a quadratic fit. Format rounds it to
                    ' at most four decimals as text, which is converted back to Double on return.
                    ' Example: 2.25 gives -0.11952 + 0.63588 + 0.30370 = 0.82006, formatted as
                    ' "0.8201".
                    Return Format(-0.023609 * NominalDiaIn ^ 2 + 0.282612 * NominalDiaIn + 0.303702, "#0.00##")
                ' Sizes between 3 and 5 that are not table entries, such as 4.5, share the 0.9375
                ' of the 3 to 5 group.
                Case Is <= 5
                    Return 0.9375
                Case Else
                    ' Sizes above 5 that are not in the table, such as 7 or 30, use a second
                    ' quadratic. Example: 30 gives 0.2682 + 1.19544 + 0.750617 = 2.214257, which
                    ' becomes 2.2143 after the same four-decimal formatting.
                    Return Format(0.000298 * NominalDiaIn ^ 2 + 0.039848 * NominalDiaIn + 0.750617, "#0.00##")
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Divides the inner diameter of the larger size by that of the smaller size. Both come from
    ''' DefaultPipeInnerDiaIn, with a material text picked by schedule group and size. The result
    ''' feeds the enlargement-angle formulas below, and it is 0 whenever the smaller size's lookup
    ''' returns 0.
    ''' </summary>
    Private ReadOnly Property Beta(ByVal DiaSmaller As Double, ByVal DiaHigher As Double, ByVal strSmallerSch As String, ByVal strHigherSch As String) As Double
        Get
            Dim i As Double
            Dim D As Double
            Dim Dtemp As Double
            Dim strTemp As String

            ' The two schedules are reduced to one group, tested in order. If either is XXS, XS,
            ' 20 or 30, the group is "40" even when the other is 160; otherwise either being
            ' Others, 160 or 60 gives "80"; any other pair gives "Others".
            If (strSmallerSch = "XXS" Or strSmallerSch = "XS" Or strSmallerSch = "20" Or strSmallerSch = "30") Or (strHigherSch = "XXS" Or strHigherSch = "XS" Or strHigherSch = "20" Or strHigherSch = "30") Then
                strTemp = "40"
            ElseIf (strSmallerSch = "Others" Or strSmallerSch = "160" Or strSmallerSch = "60") Or (strHigherSch = "Others" Or strHigherSch = "160" Or strHigherSch = "60") Then
                strTemp = "80"
            Else
                strTemp = "Others"
            End If

            ' Sorts the sizes so D is the larger and i the smaller, whatever the argument order.
            ' Equal sizes give D = i, so both lookups use the same material and the ratio is 1
            ' unless the lookup returns 0.
            If DiaSmaller < DiaHigher Then
                D = DiaHigher
                i = DiaSmaller
            Else
                D = DiaSmaller
                i = DiaHigher
            End If

            Select Case strTemp
                Case "40"
                    ' Group "40" switches material at 24 inches: each size is looked up as A53 at
                    ' 24 or above and as A106 below. So a 20 by 30 pair divides an A53 value by an
                    ' A106 value.
                    Dtemp = If(i >= 24, Me.DefaultPipeInnerDiaIn("ASTM A53 Gr B Smls Pipe", i), Me.DefaultPipeInnerDiaIn("ASTM A106 Gr B Smls Pipe", i))
                    If D >= 24 Then Return If(Dtemp = 0, 0, Me.DefaultPipeInnerDiaIn("ASTM A53 Gr B Smls Pipe", D) / Dtemp) Else Return If(Dtemp = 0, 0, Me.DefaultPipeInnerDiaIn("ASTM A106 Gr B Smls Pipe", D) / Dtemp)

                Case "80"
                    ' Group "80" uses the same scheme, but the switch is at 13 inches and larger
                    ' sizes use P22 material.
                    Dtemp = If(i >= 13, Me.DefaultPipeInnerDiaIn("ASTM A335 Gr P22 Smls Pipe", i), Me.DefaultPipeInnerDiaIn("ASTM A106 Gr B Smls Pipe", i))
                    If D >= 13 Then Return If(Dtemp = 0, 0, Me.DefaultPipeInnerDiaIn("ASTM A335 Gr P22 Smls Pipe", D) / Dtemp) Else Return If(Dtemp = 0, 0, Me.DefaultPipeInnerDiaIn("ASTM A106 Gr B Smls Pipe", D) / Dtemp)

                Case Else         'I assume this will be XXS
                    ' For the remaining group, sizes of 13 and above are looked up as P91 and
                    ' smaller ones as A106; the same split is applied to D below.
                    Dtemp = If(i >= 13, Me.DefaultPipeInnerDiaIn("ASTM A335 Gr P91 Smls Pipe", i), _
                        If(i <= 24, Me.DefaultPipeInnerDiaIn("ASTM A106 Gr B Smls Pipe", i), Me.DefaultPipeInnerDiaIn("ASTM A335 Gr P91 Smls Pipe", i)))
                    If D >= 13 Then
                        Return If(Dtemp = 0, 0, Me.DefaultPipeInnerDiaIn("ASTM A335 Gr P91 Smls Pipe", D) / Dtemp)
                    ElseIf D <= 24 Then
                        Return If(Dtemp = 0, 0, Me.DefaultPipeInnerDiaIn("ASTM A106 Gr B Smls Pipe", D) / Dtemp)
                    Else
                        Return If(Dtemp = 0, 0, Me.DefaultPipeInnerDiaIn("ASTM A335 Gr P91 Smls Pipe", D) / Dtemp)
                    End If
            End Select
        End Get
    End Property


    ''' <summary>
    ''' Gets the Type of Nozzle Function for the selected Tpipe as integer
    ''' </summary>
    ''' <param name="intDIndex">Tpipe number (position of the Tpipe in the Array, starting from 0)</param>
    ''' <returns>Nozzle function relative to the Tpipe as integer</returns>
    ''' <remarks>SUMMARY
    ''' 1  = INLET
    ''' 2  = OUTLET
    ''' 3  = CORRECTION
    ''' 0  = NONE (not defined yet)
    ''' </remarks>
    Public Property intNozzleFunction(ByVal intDIndex As Short) As Short
        Get
            ' Reads the stored text of the indexed pipe directly. Any text other than the three
            ' names, such as the NOT DEFINED written by the setter, reads back as 0.
            Select Case _pipes(intDIndex).strNozzleFunction
                Case "INLET" : Return 1
                Case "OUTLET" : Return 2
                Case "CORRECTION" : Return 3
                Case Else : Return 0
            End Select
        End Get
        Set(ByVal value As Short)
            ' Writes through the strNozzleFunction property rather than the _pipes field. A code
            ' of 0, or any value outside 1 to 3, is stored as NOT DEFINED, so it reads back as 0.
            Select Case value
                Case 1 : Me.strNozzleFunction(intDIndex) = "INLET"
                Case 2 : Me.strNozzleFunction(intDIndex) = "OUTLET"
                Case 3 : Me.strNozzleFunction(intDIndex) = "CORRECTION"
                Case Else : Me.strNozzleFunction(intDIndex) = "NOT DEFINED"
            End Select
            ' UpdateValues is raised after every assignment, even when the code is unknown or
            ' unchanged.
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Gets the length of reducer (in Feet) to the lateral of NCO
    ''' </summary>
    ''' <returns>Length of the reducer (along the pipe centerline)</returns>
    Public ReadOnly Property NozzleToLateralReducerLgt(ByVal intDIndex As Short) As Double
        Get
            ' Multiplies the inch length by MtoInCFac and divides it by LengthConversionFactor of
            ' the unit converter; a length of 0 stays 0.
            Return Me.NozzleToLateralReducerLgtIn(intDIndex) * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' A reducer counts only when the nozzle and lateral diameters differ, the mount is not
    ''' external and the fittings are purchased. Even then, the split-0 transition text must begin
    ''' with REDUCER, so the eccentric reducer texts, which begin with ECCENTRIC, give False here.
    ''' </summary>
    Public ReadOnly Property isNozzleToLateralReducer(ByVal intDIndex As Short) As Boolean
        Get
            Dim bTemp As Boolean = False
            ' The empty Then branch leaves bTemp False. VB Or does not short-circuit, so all three
            ' checks run on every call.
            If Me.isNozzleAndLateralDiaEqual(intDIndex) Or Me.isMountExternal(intDIndex) Or Not Me.isPurchasedFittings(intDIndex) Then
            ElseIf Left(Me.strTransitionMethodToLateral(intDIndex, 0), 7) = "REDUCER" Then
                bTemp = True
            End If
            Return bTemp
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 when isNozzleToLateralReducer is False. Unlike the other length properties, it
    ''' compares the raw NozzleDiaIn and split-0 LateralDiaIn values rather than the closest nominal
    ''' sizes. Example: a 4 inch nozzle with a 6 inch lateral gives FittingLengthIn(6).
    ''' </summary>
    Public ReadOnly Property NozzleToLateralReducerLgtIn(ByVal intDIndex As Short) As Double '#371.
        Get
            'Only the nozzle size and the lateral size are considered.
            'If the inlet size is less than the lateral size, the lateral size is used.
            'The reducer length does not change when the pressure drop calculation is modified.
            Dim sngLength, sngNozzleDiaIn As Double

            If Me.isNozzleToLateralReducer(intDIndex) Then
                sngNozzleDiaIn = Me.NozzleDiaIn(intDIndex)

                'Change for #503
                If sngNozzleDiaIn < Me.LateralDiaIn(intDIndex, 0) Then sngNozzleDiaIn = Me.LateralDiaIn(intDIndex, 0)
                sngLength = Me.FittingLengthIn(sngNozzleDiaIn)
            Else
                sngLength = 0.0
            End If
            Return sngLength
        End Get
    End Property

    ''' <summary>
    ''' Uses the same exclusions as the nozzle-to-lateral test, but against the header diameter and
    ''' the header transition text.
    ''' </summary>
    Public ReadOnly Property isNozzleToHeaderReducer(ByVal intDIndex As Short) As Boolean
        Get
            Dim bTemp As Boolean = False
            If Me.isNozzleAndHeaderDiaEqual(intDIndex) Or Me.isMountExternal(intDIndex) Or Not Me.isPurchasedFittings(intDIndex) Then
            ElseIf Left(Me.strTransitionMethodToHeader(intDIndex), 7) = "REDUCER" Then
                bTemp = True
            End If
            Return bTemp
        End Get
    End Property

    ''' <summary>
    ''' A plain match on the two eccentric texts. It does not consult isNozzleToHeaderReducer, so it
    ''' can be True even when the diameters are equal or the mount is external.
    ''' </summary>
    Public ReadOnly Property isNozzleToHeaderEccentricMethod(ByVal intDIndex As Short) As Boolean
        Get
            Dim bTemp As Boolean = False
            If Me.strTransitionMethodToHeader(intDIndex) = "ECCENTRIC REDUCER (UPPER)" Or Me.strTransitionMethodToHeader(intDIndex) = "ECCENTRIC REDUCER (LOWER)" Then
                bTemp = True
            End If
            Return bTemp
        End Get
    End Property

    ''' <summary>
    ''' Only equal header and T-pipe diameters exclude this reducer; unlike the nozzle tests,
    ''' mounting and purchased fittings are not checked.
    ''' </summary>
    Public ReadOnly Property isHeaderToTPipeReducer(ByVal intDIndex As Short) As Boolean
        Get
            Dim bTemp As Boolean = False
            If Me.isHeaderAndTPipeDiaEqual(intDIndex) Then
            ElseIf Left(Me.strTransitionMethodToTPipe(intDIndex), 7) = "REDUCER" Then
                bTemp = True
            End If
            Return bTemp
        End Get
    End Property

    ''' <summary>
    ''' Reads the same split-0 lateral transition text as isNozzleToLateralReducer, so one text
    ''' drives both tests. Only equal header and lateral diameters exclude it.
    ''' </summary>
    Public ReadOnly Property isHeaderToLateralReducer(ByVal intDIndex As Short) As Boolean
        Get
            Dim bTemp As Boolean = False
            If Me.isHeaderAndLateralDiaEqual(intDIndex) Then
            ElseIf Left(Me.strTransitionMethodToLateral(intDIndex, 0), 7) = "REDUCER" Then
                bTemp = True
            End If
            Return bTemp
        End Get
    End Property

    ''' <summary>
    ''' A plain text match on the T-pipe transition, with no diameter, mounting or fittings check.
    ''' </summary>
    Public ReadOnly Property isTpipeEccentricMethod(ByVal intDIndex As Short) As Boolean
        Get
            Dim bTemp As Boolean = False
            If Me.strTransitionMethodToTPipe(intDIndex) = "ECCENTRIC REDUCER (UPPER)" Or Me.strTransitionMethodToTPipe(intDIndex) = "ECCENTRIC REDUCER (LOWER)" Then
                bTemp = True
            End If
            Return bTemp
        End Get
    End Property

    ''' <summary>
    ''' The same eccentric text match, applied to the given lateral split.
    ''' </summary>
    Public ReadOnly Property isLateralEccentricMethod(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Dim bTemp As Boolean = False
            If Me.strTransitionMethodToLateral(intDIndex, intSplitIndex) = "ECCENTRIC REDUCER (UPPER)" Or Me.strTransitionMethodToLateral(intDIndex, intSplitIndex) = "ECCENTRIC REDUCER (LOWER)" Then
                bTemp = True
            End If
            Return bTemp
        End Get
    End Property

    ''' <summary>
    ''' Per-split test: equal T-pipe and lateral diameters, or fittings that are not purchased,
    ''' exclude it, but an external mount does not.
    ''' </summary>
    Public ReadOnly Property isTPipeToLateralReducer(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Dim bTemp As Boolean = False
            If Me.isTPipeAndLateralDiaEqual(intDIndex, intSplitIndex) Or Not Me.isPurchasedFittings(intDIndex) Then
            ElseIf Left(Me.strTransitionMethodToLateral(intDIndex, intSplitIndex), 7) = "REDUCER" Then
                bTemp = True
            End If
            Return bTemp
        End Get
    End Property

    ''' <summary>
    ''' Uses the closest nominal sizes and takes the larger of nozzle and header. Example: a 3 inch
    ''' nozzle on a 4 inch header gives FittingLengthIn(4).
    ''' </summary>
    Public ReadOnly Property NozzleToHeaderReducerLgtIn(ByVal intDIndex As Short) As Double
        Get
            'If the length is 0, no reducer
            'changed for branchtofeed dia = feed dia to handle ncd < bmid case #371
            Dim sngLength, sngNozzleDiaIn As Double

            If Me.isNozzleToHeaderReducer(intDIndex) Then
                sngNozzleDiaIn = Me.NozzleClosestNominalDiaIn(intDIndex)
                If sngNozzleDiaIn < Me.HeaderClosestNominalDiaIn(intDIndex) Then sngNozzleDiaIn = Me.HeaderClosestNominalDiaIn(intDIndex)
                sngLength = Me.FittingLengthIn(sngNozzleDiaIn)
            Else
                sngLength = 0.0
            End If
            Return sngLength
        End Get
    End Property

    ''' <summary>
    ''' Applies the same larger-of-two rule to the T-pipe and header nominal sizes, and returns 0
    ''' without a reducer.
    ''' </summary>
    Public ReadOnly Property HeaderToTPipeReducerLgtIn(ByVal intDIndex As Short) As Double '#371
        Get
            If Me.isHeaderToTPipeReducer(intDIndex) Then
                Dim sngTPipeNominalDiaIn As Double = Me.TPipeClosestNominalDiaIn(intDIndex)
                If sngTPipeNominalDiaIn < Me.HeaderClosestNominalDiaIn(intDIndex) Then sngTPipeNominalDiaIn = Me.HeaderClosestNominalDiaIn(intDIndex)
                Return Me.FittingLengthIn(sngTPipeNominalDiaIn)
            Else
                Return 0.0
            End If
        End Get
    End Property

    Public ReadOnly Property HeaderToLateralReducerLgtIn(ByVal intDIndex As Short) As Double '#371
        Get
            If Me.isHeaderToLateralReducer(intDIndex) Then
                ' Despite its name, the variable starts from the header size and is raised to the
                ' split-0 lateral size when that is larger.
                Dim sngLateralDiaIn As Double = Me.HeaderClosestNominalDiaIn(intDIndex)
                If sngLateralDiaIn < Me.LateralClosestNominalDiaIn(intDIndex, 0) Then sngLateralDiaIn = Me.LateralClosestNominalDiaIn(intDIndex, 0)  '#371
                Return Me.FittingLengthIn(sngLateralDiaIn) '#371
            Else
                Return 0.0
            End If
        End Get
    End Property

    Public ReadOnly Property TPipeToLateralReducerLgtIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' changed the logic based on #371 (manufacturing length instead of center line length).
            ' mfg length should be based on the max of the two diameters sizes, and no min 2 inch limitation for a single reducer.
            'changed for branchtofeed dia = feed dia to handle ncd < bmid case #371
            Dim sngLength, sngTpipeNominalDiaIn As Double

            ' Takes the larger of the T-pipe size and this split's lateral nominal size, so each
            ' split can get its own length.
            If Me.isTPipeToLateralReducer(intDIndex, intSplitIndex) Then
                sngTpipeNominalDiaIn = Me.TPipeClosestNominalDiaIn(intDIndex)
                If sngTpipeNominalDiaIn < Me.LateralClosestNominalDiaIn(intDIndex, intSplitIndex) Then sngTpipeNominalDiaIn = Me.LateralClosestNominalDiaIn(intDIndex, intSplitIndex)
                sngLength = Me.FittingLengthIn(sngTpipeNominalDiaIn)
            Else
                sngLength = 0.0
            End If
            Return sngLength
        End Get
    End Property

    Public ReadOnly Property PipeLgtAtNozzleDiaFt(ByVal intDIndex As Short) As Double
        Get
            ' Gives a fixed length of 0 for an external mount and 0.5 otherwise.
            If Me.isMountExternal(intDIndex) Then Return 0 Else Return 0.5
        End Get
    End Property

    Public ReadOnly Property NozzleToLateralEnlargementAngle(ByVal intDIndex As Short) As Double
        Get
            If isNozzleToLateralReducer(intDIndex) Then
                ' The angle in degrees is 2 * atan(0.5 * Beta / length), with the 180 /
                ' _unitConverter.Pi factor turning radians into degrees. Example: Beta 1.5 with a
                ' 6 inch reducer gives atan(0.125) = 0.1244 rad, doubled to 0.2487 rad, about
                ' 14.25 degrees.
                Return (2 * Math.Atan(1.0 / 2.0 * Me.Beta(Me.NozzleClosestNominalDiaIn(intDIndex), Me.LateralClosestNominalDiaIn(intDIndex, 0), Me.strNozzleSchedule(intDIndex), Me.strLateralSchedule(intDIndex, 0)) / Me.NozzleToLateralReducerLgtIn(intDIndex)) * 180 / _unitConverter.Pi)
            ElseIf Me.isMountExternal(intDIndex) Then
                Return 0.0
            Else
                Return 180.0
            End If
        End Get
    End Property

    Public ReadOnly Property NozzleToHeaderEnlargementAngle(ByVal intDIndex As Short) As Double
        Get
            If isNozzleToHeaderReducer(intDIndex) Then
                ' Applies the same formula to nozzle and header. Beta sorts the two sizes itself,
                ' so the argument order does not change the angle.
                Return (2 * Math.Atan(0.5 * Me.Beta(Me.NozzleClosestNominalDiaIn(intDIndex), Me.HeaderClosestNominalDiaIn(intDIndex), Me.strNozzleSchedule(intDIndex), Me.strHeaderSchedule(intDIndex)) / Me.NozzleToHeaderReducerLgtIn(intDIndex)) * 180 / _unitConverter.Pi)
            ElseIf Me.isMountExternal(intDIndex) Then
                Return 0.0
            Else
                Return 180.0
            End If
        End Get
    End Property

    Public ReadOnly Property HeaderToTPipeEnlargementAngle(ByVal intDIndex As Short) As Double
        Get
            If isHeaderToTPipeReducer(intDIndex) Then
                ' Header-to-T-pipe pairs have no external-mount case: any pair without a reducer
                ' returns 180.
                Return (2 * Math.Atan(0.5 * Me.Beta(Me.HeaderClosestNominalDiaIn(intDIndex), Me.TPipeClosestNominalDiaIn(intDIndex), Me.strHeaderSchedule(intDIndex), Me.strTPipeSchedule(intDIndex)) / Me.HeaderToTPipeReducerLgtIn(intDIndex)) * 180 / _unitConverter.Pi)
            Else
                Return 180.0
            End If
        End Get
    End Property

    Public ReadOnly Property HeaderToLateralEnlargementAngle(ByVal intDIndex As Short) As Double
        Get
            If Me.isHeaderToLateralReducer(intDIndex) Then
                ' Uses the split-0 lateral, matching HeaderToLateralReducerLgtIn.
                Return (2 * Math.Atan(1.0 / 2.0 * Me.Beta(Me.HeaderClosestNominalDiaIn(intDIndex), Me.LateralClosestNominalDiaIn(intDIndex, 0), Me.strHeaderSchedule(intDIndex), Me.strLateralSchedule(intDIndex, 0)) / Me.HeaderToLateralReducerLgtIn(intDIndex)) * 180 / _unitConverter.Pi)
            Else
                Return 180.0
            End If
        End Get
    End Property

    Public ReadOnly Property TPipeToLateralEnlargementAngle(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            If Me.isTPipeToLateralReducer(intDIndex, intSplitIndex) Then
                ' Uses the given split for the lateral size, its schedule and its reducer length.
                Return (2 * Math.Atan(1.0 / 2.0 * Me.Beta(Me.TPipeClosestNominalDiaIn(intDIndex), Me.LateralClosestNominalDiaIn(intDIndex, intSplitIndex), Me.strTPipeSchedule(intDIndex), Me.strLateralSchedule(intDIndex, intSplitIndex)) / Me.TPipeToLateralReducerLgtIn(intDIndex, intSplitIndex)) * 180 / _unitConverter.Pi)
            Else
                Return 180.0
            End If
        End Get
    End Property

    Public ReadOnly Property NozzleToLateralBeta(ByVal intDIndex As Short) As Double
        Get
            ' Divides the smaller diameter by the larger, using the diameter properties directly
            ' rather than the inner-diameter lookups of Beta. For positive sizes the result lies
            ' between 0 and 1: 4 and 6 give 0.667, and equal sizes give 1. The Else belongs to the
            ' inner If, so a lateral of 0 falls through to Return 0.
            If Me.LateralDiaIn(intDIndex, 0) > 0.0# Then If Me.NozzleDiaIn(intDIndex) < Me.LateralDiaIn(intDIndex, 0) Then Return Me.NozzleDiaIn(intDIndex) / Me.LateralDiaIn(intDIndex, 0) Else Return Me.LateralDiaIn(intDIndex, 0) / Me.NozzleDiaIn(intDIndex)
            Return 0.0
        End Get
    End Property

    Public ReadOnly Property NozzleToHeaderBeta(ByVal intDIndex As Short) As Double
        Get
            ' Guards only the header. A nozzle of 0 takes the first Return and gives 0 without
            ' dividing by zero.
            If Me.HeaderDiaIn(intDIndex) > 0.0# Then If Me.NozzleDiaIn(intDIndex) < Me.HeaderDiaIn(intDIndex) Then Return Me.NozzleDiaIn(intDIndex) / Me.HeaderDiaIn(intDIndex) Else Return Me.HeaderDiaIn(intDIndex) / Me.NozzleDiaIn(intDIndex)
            Return 0.0
        End Get
    End Property

    Public ReadOnly Property HeaderToTPipeBeta(ByVal intDIndex As Short) As Double
        Get
            ' Both diameters are guarded here, and And looks up both of them before the test.
            If Me.TPipeDiaIn(intDIndex) > 0.0# And Me.HeaderDiaIn(intDIndex) > 0.0# Then If Me.HeaderDiaIn(intDIndex) < Me.TPipeDiaIn(intDIndex) Then Return Me.HeaderDiaIn(intDIndex) / Me.TPipeDiaIn(intDIndex) Else Return Me.TPipeDiaIn(intDIndex) / Me.HeaderDiaIn(intDIndex)
            Return 0.0
        End Get
    End Property

    Public ReadOnly Property HeaderToLateralBeta(ByVal intDIndex As Short) As Double
        Get
            ' Applies the same two-sided guard to header and split-0 lateral; a 0 on either side
            ' gives 0.
            If Me.LateralDiaIn(intDIndex, 0) > 0.0# And Me.HeaderDiaIn(intDIndex) > 0.0# Then If Me.HeaderDiaIn(intDIndex) < Me.LateralDiaIn(intDIndex, 0) Then Return Me.HeaderDiaIn(intDIndex) / Me.LateralDiaIn(intDIndex, 0) Else Return Me.LateralDiaIn(intDIndex, 0) / Me.HeaderDiaIn(intDIndex)
            Return 0.0
        End Get
    End Property

    Public ReadOnly Property TPipeToLateralBeta(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Per-split version that guards only the lateral, like NozzleToLateralBeta.
            If Me.LateralDiaIn(intDIndex, intSplitIndex) > 0.0# Then If Me.TPipeDiaIn(intDIndex) < Me.LateralDiaIn(intDIndex, intSplitIndex) Then Return Me.TPipeDiaIn(intDIndex) / Me.LateralDiaIn(intDIndex, intSplitIndex) Else Return Me.LateralDiaIn(intDIndex, intSplitIndex) / Me.TPipeDiaIn(intDIndex)
            Return 0.0
        End Get
    End Property

End Class
End Namespace
