' Sizes the bottom and receiving widths of the ThirdDowncomer2/DcmSix pair, stores trimmed design
' comments and notes, classifies and re-indexes valve type numbers, and estimates downcomer
' clearances from liquid rate and weir geometry. For clearances, EstimateClearance or
' EstimateClearanceObdeFen first sets a zero-weir height from the tray spacing. They then split
' the liquid rate across panels by each panel's rtActiveArea and call ClearanceCalc for each
' downcomer. The largest result is written to every active downcomer before Recalculate runs. All
' methods work on the class's shared downcomer and panel fields and convert units through
' _unitConverter.
Imports KGTrayObjects
Imports VelteRio
'=============================================
' Trays Physical Dimensions, Properties and Options Classes
' Tray Design Class
' The main purpose of this class is to provide methods for designing the trays.
' Tray physical geometry dimensions are defined by the geometry rules and
' many individual components are sized per these dimensions.  Tray properties,
' on the other hand, are the results of the calculation routines.
'=============================================
Namespace KGTrayCalcDesign
Partial Public Class TrDTray

	''' <summary>
	''' Derives ThirdDowncomer2's bottom width and receiving width, then mirrors both onto DcmSix.
	''' The two tray-type blocks run in sequence, so when both apply, the second block's receiving
	''' width replaces the first.
	''' </summary>
	Private Sub UpdateBottomWidths()
		'>>>>>>>>>> set bottom width for Shomate trays <<<<<<<<<<<
		Dim bAreaM2 As Double
		Dim bWdtM As Double
		Dim SFrTray As Downcomer
		SFrTray = ThirdDowncomer2
		' Outside a set design, both widths start from zero, so a tray that matches neither type
		' block passes zeros on to DcmSix.
		If Not isDesignSet Then
			SFrTray.BtmWdtFtSet = 0
			SFrTray.SFrReceiveWdtM = 0
		End If

		If isSFrType3or4Trays Then   ' if this tray is SFr Type 3 or Type 4 
			' A width is only computed when neither the bottom-width flag nor the kick-back flag
			' is set. bAreaM2 has not been assigned yet, so CalcDowncomerWidth receives zero for
			' the area here.
			If Not SFrTray.isBtmWdtF And Not SFrTray.isKickBackF Then
				bWdtM = CalcDowncomerWidth(ThirdDowncomer2, bAreaM2, False)
				' The receiving width never exceeds the downcomer's top width. If the computed
				' width is wider, the top width is used instead.
				If bWdtM > SFrTray.TopWdtM Then
					SFrTray.SFrReceiveWdtM = SFrTray.TopWdtM
				Else
					SFrTray.SFrReceiveWdtM = bWdtM
				End If

				SFrTray.BtmWdtFtSet = SFrTray.SFrReceiveWdtM / _unitConverter.MtoFtCFac
			End If
		End If

		If SFrTray.isSFTrays3T Then
			' This branch also requires that no design is set. It picks one of three sources, in
			' order: a positive minimum bottom area, the limited-width constant, or a fixed 0.5
			' assigned with no unit conversion.
			If Not SFrTray.isBtmWdtF And Not SFrTray.isKickBackF And Not isDesignSet Then
				If SFrTray.MinBtmAreaSFFt2 > 0.0 Then
					' The stored minimum area is converted through M2toFt2CFac before it is passed
					' to CalcDowncomerWidth as an area.
					bAreaM2 = SFrTray.MinBtmAreaSFFt2 * _unitConverter.M2toFt2CFac
					bWdtM = CalcDowncomerWidth(ThirdDowncomer2, bAreaM2, False)
					SFrTray.BtmWdtFtSet = bWdtM / _unitConverter.MtoFtCFac
				ElseIf _isLimitedWidth Then   'KGT type
					SFrTray.BtmWdtFtSet = 0.15 / _unitConverter.MtoFtCFac
				Else
					SFrTray.BtmWdtFtSet = 0.5   '0.152 m
				End If   'check if the Area from bottom Down Shomate is set
			End If
			' This line runs whether or not the width branch above ran, and it overwrites any
			' receiving width set by the type 3/4 block. For example, TrayThkM = 0.003 gives 0.026
			' + 0.006 = 0.032.
			SFrTray.SFrReceiveWdtM = 0.026 + 2 * TrayThkM
		End If

		' DcmSix takes the BtmWdtFt reading, not BtmWdtFtSet, along with the receiving width, so
		' the sixth downcomer always ends up matching ThirdDowncomer2.
		DcmSix.BtmWdtFtSet = SFrTray.BtmWdtFt
		DcmSix.SFrReceiveWdtM = SFrTray.SFrReceiveWdtM

		SFrTray = Nothing
	End Sub

	''' <summary>
	''' Values are right-trimmed on store, so an all-blank comment is saved as an empty string. The
	''' index is passed straight to the backing array with no range check here.
	''' </summary>
	Public Property DesignComment(ByVal intIndex As Short) As String
		Get
			Return _designComments(intIndex)
		End Get
		Set(ByVal Value As String)
			_designComments(intIndex) = RTrim(Value)
		End Set
	End Property

	''' <summary>
	''' Scans only slots 0 through 7 and returns True at the first non-empty entry. Entries that are
	''' Nothing compare equal to "" in VB, so they count as empty.
	''' </summary>
	Public Function isDesignComment() As Boolean
		Dim intI As Short
		For intI = 0 To 7
			If _designComments(intI) <> "" Then
				isDesignComment = True
				Exit Function
			End If
		Next
		isDesignComment = False
	End Function

	Public Property DesignNote(ByVal intIndex As Short) As String
		Get
			Return _designNotes(intIndex)
		End Get
		Set(ByVal Value As String)
			_designNotes(intIndex) = RTrim(Value)
		End Set
	End Property

	''' <summary>
	''' Follows the same 0–7 scan as isDesignComment, but over the notes array.
	''' </summary>
	Public Function isDesignNote() As Boolean
		Dim i As Short
		For i = 0 To 7
			If _designNotes(i) <> "" Then
				isDesignNote = True
				Exit Function
			End If
		Next i
		isDesignNote = False
	End Function

	Public Function isVGValveType() As Boolean
		' Valve type numbers 7, 8, 9 and 36 make up this group.
		If intValveTypeNum = 7 Or intValveTypeNum = 8 Or intValveTypeNum = 36 Or intValveTypeNum = 9 Then
			isVGValveType = True
		Else
			isVGValveType = False
		End If
	End Function

	Public Function isMiniValve() As Boolean
		' Extends the isVGValveType group with valve numbers 5 and 23, so every valve in that
		' group also passes this test.
		If isVGValveType() Or intValveTypeNum = 5 Or intValveTypeNum = 23 Then
			isMiniValve = True
		Else
			isMiniValve = False
		End If
	End Function

	''' <summary>
	''' Maps a current valve type number and a target tray type to an index. Only tray types 0, 3
	''' and 7 get non-zero results, and every other tray type falls to 0. For example, valve 8 with
	''' tray type 7 gives 6, and valve 13 with tray type 7 gives 0.
	''' </summary>
	Public Function ValveTypeIndex(ByVal intValveTypeN As Short, ByVal intNewTrayType As Short) As Short

		Select Case intValveTypeN
			Case 0, 3
				If intNewTrayType = 9 Or intNewTrayType = 3 Then
					ValveTypeIndex = 1
				Else
					ValveTypeIndex = 0
				End If
			Case 1, 16
				If intNewTrayType = 0 Or intNewTrayType = 7 Or intNewTrayType = 3 Then    'Type A Round Punched
					ValveTypeIndex = 1
				Else
					ValveTypeIndex = 0
				End If
			Case 9 '#s 9,16,17,22,23,36 are currently turned off
				Select Case intNewTrayType
					Case 0, 3
						ValveTypeIndex = 3    'Type A Round Punched
					Case 7
						ValveTypeIndex = 2
					Case Else
						ValveTypeIndex = 0
				End Select
			Case 13
				If intNewTrayType = 0 Then    'TrayTypeB to B
					ValveTypeIndex = 2
				ElseIf intNewTrayType = 3 Then
					ValveTypeIndex = 1
				Else
					ValveTypeIndex = 0
				End If
			Case 2
				Select Case intNewTrayType
					Case 0
						ValveTypeIndex = 4    'SFT Type 1 to type A
					Case 7
						ValveTypeIndex = 3
					Case 3
						ValveTypeIndex = 1
					Case Else
						ValveTypeIndex = 0
				End Select
			Case 5
				Select Case intNewTrayType
					Case 0
						ValveTypeIndex = 5
					Case 7
						ValveTypeIndex = 4
					Case 3
						' Unlike most valve cases, valve 5 with tray type 3 maps to 0, not to a
						' non-zero index.
						ValveTypeIndex = 0
					Case Else
						ValveTypeIndex = 0
				End Select
			Case 7 'VC2/VC2Parabox in-unit rectangular valve type to type A
				Select Case intNewTrayType
					Case 0
						ValveTypeIndex = 6
					Case 7
						ValveTypeIndex = 5
					Case 3
						ValveTypeIndex = 1
					Case Else
						ValveTypeIndex = 0
				End Select
			Case 8
				Select Case intNewTrayType
					Case 0
						ValveTypeIndex = 7   'VF1 MBB
					Case 7
						ValveTypeIndex = 6   'VF1 round
					Case 3
						ValveTypeIndex = 2
					Case Else
						ValveTypeIndex = 0
				End Select
			Case 36
				Select Case intNewTrayType
					Case 0
						ValveTypeIndex = 7   'VF1 Conventional
					Case 7
						ValveTypeIndex = 6   'VF1 Jet
					Case 3
						ValveTypeIndex = 2
					Case Else
						ValveTypeIndex = 0
				End Select

			' Valve 23 is the only case whose tray type 3 result is 4.
			Case 23 '   Backup for…  VC2 Round   for Shomate only
				Select Case intNewTrayType
					Case 0
						ValveTypeIndex = 8    'VC2 Parabox rectangular
					Case 7
						ValveTypeIndex = 7    'VC2 rectangular
					Case 3
						ValveTypeIndex = 4    'VC2 Parabox rectangular
					Case Else
						ValveTypeIndex = 0
				End Select
			Case 15  '3-Wing-NG for KGT3.5 to Slotted 1 in rectangular
				Select Case intNewTrayType
					Case 0
						ValveTypeIndex = 9
					Case 7
						ValveTypeIndex = 8
					Case 3
						ValveTypeIndex = 1
					Case Else
						ValveTypeIndex = 0
				End Select
			Case 17 'B2 for KGT3.5 to Slotted 2 in rectangular
				Select Case intNewTrayType
					Case 0
						ValveTypeIndex = 10
					Case 7
						ValveTypeIndex = 9
					Case 3
						ValveTypeIndex = 1
					Case Else
						ValveTypeIndex = 0
				End Select
			Case 10 'Tr Design - VF123 to MBB 3  in-line rectangular
				Select Case intNewTrayType
					Case 0
						ValveTypeIndex = 11
					Case 7
						ValveTypeIndex = 10
					Case 3
						ValveTypeIndex = 1
					Case Else
						ValveTypeIndex = 0
				End Select
			Case 12 '"Conv.” for OFT to “TrayTypeA” Round Valve
				If intNewTrayType = 0 Then
					ValveTypeIndex = 12
				ElseIf intNewTrayType = 3 Then
					ValveTypeIndex = 1
				Else
					ValveTypeIndex = 0
				End If
			Case 22 'VF123 Hi-flow Conventional to Type A Round Punched
				Select Case intNewTrayType
					Case 0
						ValveTypeIndex = 13
					Case 7
						ValveTypeIndex = 11
					Case 3
						ValveTypeIndex = 1
					Case Else
						ValveTypeIndex = 0
				End Select
			' Any valve number not listed above gets 1 for tray type 3 and 0 for everything else.
			Case Else
				If intNewTrayType = 3 Then
					ValveTypeIndex = 1
				Else
					ValveTypeIndex = 0
				End If
		End Select
	End Function

	''' <summary>
	''' Stores a fixed coverage value converted with MtoInCFac and clears both the "thickness set"
	''' flag and the coverage flag.
	''' </summary>
	Public Sub SetT0TrayThk()
		Dim tstThk As Double
		tstThk = 0.301 * _unitConverter.MtoInCFac
		_trayThkSettings.CoverageValue = tstThk
		_isTrayThkSet = False
		_trayThkSettings.HasCoverage = False
	End Sub

	''' <summary>
	''' Rounds to the nearest half by doubling the value and looking at the fractional part. For
	''' example, 2.3 doubles to 4.6; the fraction 0.6 is at least 0.5, so the result is (4+1)/2 =
	''' 2.5, while 2.2 gives 4/2 = 2.0. For negative inputs the fraction is never positive, so the
	''' result is truncated toward zero: -2.3 gives -2.0.
	''' </summary>
	Public Function RNDHalf(ByVal CHHTT As Double) As Double
		If CHHTT * 2.0# - Fix(CHHTT * 2.0#) < 0.5 Then
			RNDHalf = Fix(CHHTT * 2.0#) / 2.0#
		Else
			RNDHalf = (Fix(CHHTT * 2.0#) + 1.0#) / 2.0#
		End If
	End Function

	Public Function ClearanceCalc(ByVal WeirHt As Double, ByVal LiqRateGPM As Double, _
	 ByVal WeirLgt As Double) As Double
		Dim LiqRateGPM_ft As Double


		' A zero weir length would divide by zero. Using 1.0 instead puts the rate at or below 40,
		' so any weir height above 1 then takes the first branch.
		If WeirLgt = 0.0 Then LiqRateGPM_ft = 1.0 Else LiqRateGPM_ft = LiqRateGPM / WeirLgt
		' Low per-length rates with a weir height above 1 short-circuit to 1.0. The rate-dependent
		' steps below are therefore only reached when the rate exceeds 40.
		If LiqRateGPM_ft <= 40.0# And WeirHt > 1.0# Then   'WeirHt 2-3/8"
			ClearanceCalc = 1.0#
		ElseIf WeirHt <= 0.0# Then
			ClearanceCalc = 0.5
		ElseIf WeirHt <= 1.0# Then
			ClearanceCalc = 0.75
		ElseIf WeirHt <= 1.5# Then
			ClearanceCalc = 1.0#
		ElseIf WeirHt <= 2.0# Then
			' For example, a 2.2 weir height with 500 over a weir length of 4 gives 125. The
			' height falls in the 2.5 band, and 125 ≥ 124, so the clearance is 2.25.
			If LiqRateGPM_ft >= 92.0# Then ClearanceCalc = 1.75 Else ClearanceCalc = 1.5
		ElseIf WeirHt <= 2.5# Then
			If LiqRateGPM_ft >= 124.0# Then ClearanceCalc = 2.25 Else ClearanceCalc = 2.0#
		Else
			If LiqRateGPM_ft >= 156.0# Then ClearanceCalc = 2.75 Else ClearanceCalc = 2.5
		End If
	End Function

	''' <summary>
	''' Computes one clearance per downcomer and applies the largest to all of them, so every
	''' downcomer on the tray shares the same clearance.
	''' </summary>
	Public Sub EstimateClearance(ByVal LiqRateGPM As Double, ByVal isOverride As Boolean)
		Dim ClearCmHt As Double
		Dim ClearCmHtTop As Double
		Dim ZeroWeirHtM As Double
		Dim ClearanceM As Double
		Dim rLiqRateGPM As Double
		Dim ClearCmHtBtm As Double

		' The zero-weir height steps down with spacing: 3.0 at 24 and above, 2.5 below 24, 2.0
		' below 18, and 1.5 below 12. The .9999 thresholds let a spacing of exactly 18 select 2.5.
		' The chosen value is then converted with MtoInCFac.
		ZeroWeirHtM = 3.0#
		If SpacingAboveIn < 23.9999 Then ZeroWeirHtM = 2.5
		If SpacingAboveIn < 17.9999 Then ZeroWeirHtM = 2.0#
		If SpacingAboveIn < 11.9999 Then ZeroWeirHtM = 1.5
		ZeroWeirHtM = ZeroWeirHtM * _unitConverter.MtoInCFac

		' Clearing the user flags lets the new weir height and clearance take effect. Only
		' downcomers present for this panel count are touched.
		If isOverride Then
			FirstDowncomer.isWeirHtF = False
			FirstDowncomer.isClearanceF = False
			If isCenterDcm() Then
				CenterDowncomer.isWeirHtF = False
				CenterDowncomer.isClearanceF = False
			End If
			If _panelCount > 2 Then
				ThirdDowncomer.isWeirHtF = False
				ThirdDowncomer.isClearanceF = False
				FourthDowncomer.isWeirHtF = False
				FourthDowncomer.isClearanceF = False
			End If
		End If
		FirstDowncomer.SetZeroWeirHtM = ZeroWeirHtM

		Select Case _panelCount

			Case 1  ' all one down corner
				ClearanceM = ClearanceCalc(FirstDowncomer.WeirHtIn, LiqRateGPM, _
				 FirstDowncomer.TopWeirLgtFt)

			Case 2
				CenterDowncomer.SetZeroWeirHtM = ZeroWeirHtM
				' With two panels, the liquid is split evenly, so each downcomer sees half the
				' rate.
				rLiqRateGPM = LiqRateGPM * 0.5
				ClearanceM = ClearanceCalc(FirstDowncomer.WeirHtIn, rLiqRateGPM, _
				 FirstDowncomer.TopWeirLgtFt)
				ClearCmHt = ClearanceCalc(CenterDowncomer.WeirHtIn, rLiqRateGPM, _
				 CenterDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHt Then ClearanceM = ClearCmHt
				CenterDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac

			Case 3  ' Return/interior/Edge Downcomers
				ThirdDowncomer.SetZeroWeirHtM = ZeroWeirHtM
				FourthDowncomer.SetZeroWeirHtM = ZeroWeirHtM
				' From three panels up, each downcomer's share of liquid is the total rate times
				' the feeding panel's rtActiveArea.
				rLiqRateGPM = LiqRateGPM * FirstPanel2.rtActiveArea
				ClearanceM = ClearanceCalc(FirstDowncomer.WeirHtIn, rLiqRateGPM, _
				 FirstDowncomer.TopWeirLgtFt)
				rLiqRateGPM = LiqRateGPM * ThirdPanel2.rtActiveArea
				' The third panel's check uses ThirdDowncomer's weir height with FourthDowncomer's
				' weir length. The next check uses ThirdDowncomer for both.
				ClearCmHtTop = ClearanceCalc(ThirdDowncomer.WeirHtIn, rLiqRateGPM, _
				 FourthDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHtTop Then ClearanceM = ClearCmHtTop
				rLiqRateGPM = LiqRateGPM * SecondPanel2.rtActiveArea
				ClearCmHtTop = ClearanceCalc(ThirdDowncomer.WeirHtIn, rLiqRateGPM, _
				 ThirdDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHtTop Then ClearanceM = ClearCmHtTop
				ThirdDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
				FourthDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac

			Case 4
				CenterDowncomer.SetZeroWeirHtM = ZeroWeirHtM
				ThirdDowncomer.SetZeroWeirHtM = ZeroWeirHtM
				FourthDowncomer.SetZeroWeirHtM = ZeroWeirHtM
				rLiqRateGPM = LiqRateGPM * FirstPanel2.rtActiveArea
				ClearanceM = ClearanceCalc(FirstDowncomer.WeirHtIn, rLiqRateGPM, _
				 FirstDowncomer.TopWeirLgtFt)
				rLiqRateGPM = LiqRateGPM * SecondPanel2.rtActiveArea
				ClearCmHt = ClearanceCalc(CenterDowncomer.WeirHtIn, rLiqRateGPM, _
				 CenterDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHt Then ClearanceM = ClearCmHt
				rLiqRateGPM = LiqRateGPM * ThirdPanel2.rtActiveArea
				ClearCmHtTop = ClearanceCalc(ThirdDowncomer.WeirHtIn, rLiqRateGPM, _
				 FourthDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHtTop Then ClearanceM = ClearCmHtTop
				rLiqRateGPM = LiqRateGPM * FourthPanel2.rtActiveArea
				ClearCmHtTop = ClearanceCalc(ThirdDowncomer.WeirHtIn, rLiqRateGPM, _
				 ThirdDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHtTop Then ClearanceM = ClearCmHtTop
				CenterDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
				ThirdDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
				FourthDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac

			Case 6 ' 2 corner & 2 center
				' In the six-panel layout, the flags on the second pair are cleared every time,
				' whether or not isOverride is set.
				ThirdDowncomer2.isWeirHtF = False
				ThirdDowncomer2.isClearanceF = False
				DcmSix.isWeirHtF = False
				DcmSix.isClearanceF = False
				CenterDowncomer.SetZeroWeirHtM = ZeroWeirHtM
				ThirdDowncomer2.SetZeroWeirHtM = ZeroWeirHtM
				DcmSix.SetZeroWeirHtM = ZeroWeirHtM
				ThirdDowncomer.SetZeroWeirHtM = ZeroWeirHtM
				FourthDowncomer.SetZeroWeirHtM = ZeroWeirHtM
				rLiqRateGPM = LiqRateGPM * FirstPanel2.rtActiveArea
				ClearanceM = ClearanceCalc(FirstDowncomer.WeirHtIn, rLiqRateGPM, _
				 FirstDowncomer.TopWeirLgtFt)
				rLiqRateGPM = LiqRateGPM * SixthPanel2.rtActiveArea
				ClearCmHt = ClearanceCalc(CenterDowncomer.WeirHtIn, rLiqRateGPM, _
				 CenterDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHt Then ClearanceM = ClearCmHt
				rLiqRateGPM = LiqRateGPM * ThirdPanel2.rtActiveArea
				ClearCmHtTop = ClearanceCalc(ThirdDowncomer.WeirHtIn, rLiqRateGPM, _
				 FourthDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHtTop Then ClearanceM = ClearCmHtTop
				rLiqRateGPM = LiqRateGPM * SecondPanel2.rtActiveArea
				ClearCmHtTop = ClearanceCalc(ThirdDowncomer.WeirHtIn, rLiqRateGPM, _
				 ThirdDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHtTop Then ClearanceM = ClearCmHtTop
				CenterDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
				ThirdDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
				FourthDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac

				' The bottom pair can raise the maximum further. Because of that, the clearances
				' set just above are written again for all five downcomers, so the second
				' assignment is the one that remains.
				rLiqRateGPM = LiqRateGPM * FourthPanel2.rtActiveArea
				ClearCmHtBtm = ClearanceCalc(ThirdDowncomer2.WeirHtIn, rLiqRateGPM, _
				 DcmSix.TopWeirLgtFt)
				If ClearanceM < ClearCmHtBtm Then ClearanceM = ClearCmHtBtm
				rLiqRateGPM = LiqRateGPM * FifthPanel2.rtActiveArea
				ClearCmHtBtm = ClearanceCalc(ThirdDowncomer2.WeirHtIn, rLiqRateGPM, _
				 ThirdDowncomer2.TopWeirLgtFt)
				If ClearanceM < ClearCmHtBtm Then ClearanceM = ClearCmHtBtm
				CenterDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
				ThirdDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
				FourthDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
				ThirdDowncomer2.SetClearance = ClearanceM * _unitConverter.MtoInCFac
				DcmSix.SetClearance = ClearanceM * _unitConverter.MtoInCFac
		End Select

		' Any panel count not handled above (for example 5) leaves ClearanceM at zero, so
		' FirstDowncomer receives a zero clearance.
		FirstDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
		' Recalculate is called only after every clearance is written, so it sees the final
		' values.
		Recalculate(1, False, False)
	End Sub

	''' <summary>
	''' Follows the same clearance procedure as EstimateClearance, but takes the spacing as a
	''' parameter and writes WeirHtM directly instead of SetZeroWeirHtM. It leaves the downcomer
	''' flags unchanged.
	''' </summary>
	Public Sub EstimateClearanceObdeFen(ByVal LiqRateGPM As Double, ByVal SpacingIn As Double, ByVal isOverride As Boolean)
		Dim ClearCmHt As Double
		Dim ClearCmHtTop As Double
		Dim ZeroWeirHtM As Double
		Dim ClearanceM As Double
		Dim rLiqRateGPM As Double

		ZeroWeirHtM = 3.0#
		If SpacingIn < 23.9999 Then ZeroWeirHtM = 2.5
		If SpacingIn < 17.9999 Then ZeroWeirHtM = 2.0#
		If SpacingIn < 11.9999 Then ZeroWeirHtM = 1.5
		ZeroWeirHtM = ZeroWeirHtM * _unitConverter.MtoInCFac
		' Each weir height is assigned before ClearanceCalc reads WeirHtIn, so the estimate uses
		' the new zero-weir height.
		FirstDowncomer.WeirHtM = ZeroWeirHtM

		Select Case _panelCount

			Case 1  ' all one down corner
				ClearanceM = ClearanceCalc(FirstDowncomer.WeirHtIn, LiqRateGPM, _
				 FirstDowncomer.TopWeirLgtFt)

			Case 2  '   two down corners
				CenterDowncomer.WeirHtM = ZeroWeirHtM
				rLiqRateGPM = LiqRateGPM * 0.5
				ClearanceM = ClearanceCalc(FirstDowncomer.WeirHtIn, rLiqRateGPM, _
				 FirstDowncomer.TopWeirLgtFt)
				ClearCmHt = ClearanceCalc(CenterDowncomer.WeirHtIn, rLiqRateGPM, _
				 CenterDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHt Then ClearanceM = ClearCmHt
				CenterDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac

			Case 3  '  interior, return and edge downcomers
				ThirdDowncomer.WeirHtM = ZeroWeirHtM
				FourthDowncomer.WeirHtM = ZeroWeirHtM
				rLiqRateGPM = LiqRateGPM * FirstPanel2.rtActiveArea
				ClearanceM = ClearanceCalc(FirstDowncomer.WeirHtIn, rLiqRateGPM, _
				 FirstDowncomer.TopWeirLgtFt)
				rLiqRateGPM = LiqRateGPM * ThirdPanel2.rtActiveArea
				ClearCmHtTop = ClearanceCalc(ThirdDowncomer.WeirHtIn, rLiqRateGPM, _
				 FourthDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHtTop Then ClearanceM = ClearCmHtTop
				rLiqRateGPM = LiqRateGPM * SecondPanel2.rtActiveArea
				ClearCmHtTop = ClearanceCalc(ThirdDowncomer.WeirHtIn, rLiqRateGPM, _
				 ThirdDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHtTop Then ClearanceM = ClearCmHtTop
				ThirdDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
				FourthDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac

			Case 4 ' center, interior, return and edge downcomers
				CenterDowncomer.WeirHtM = ZeroWeirHtM
				ThirdDowncomer.WeirHtM = ZeroWeirHtM
				FourthDowncomer.WeirHtM = ZeroWeirHtM
				rLiqRateGPM = LiqRateGPM * FirstPanel2.rtActiveArea
				ClearanceM = ClearanceCalc(FirstDowncomer.WeirHtIn, rLiqRateGPM, _
				 FirstDowncomer.TopWeirLgtFt)
				rLiqRateGPM = LiqRateGPM * SecondPanel2.rtActiveArea
				ClearCmHt = ClearanceCalc(CenterDowncomer.WeirHtIn, rLiqRateGPM, _
				 CenterDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHt Then ClearanceM = ClearCmHt
				rLiqRateGPM = LiqRateGPM * ThirdPanel2.rtActiveArea
				ClearCmHtTop = ClearanceCalc(ThirdDowncomer.WeirHtIn, rLiqRateGPM, _
				 FourthDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHtTop Then ClearanceM = ClearCmHtTop
				rLiqRateGPM = LiqRateGPM * FourthPanel2.rtActiveArea
				ClearCmHtTop = ClearanceCalc(ThirdDowncomer.WeirHtIn, rLiqRateGPM, _
				 ThirdDowncomer.TopWeirLgtFt)
				If ClearanceM < ClearCmHtTop Then ClearanceM = ClearCmHtTop
				CenterDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
				ThirdDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
				FourthDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
		End Select

		' Only panel counts 1 through 4 are handled here. Any other count, including 6, leaves
		' ClearanceM at zero for FirstDowncomer.
		FirstDowncomer.SetClearance = ClearanceM * _unitConverter.MtoInCFac
		Recalculate(1, False, False)
	End Sub


	''' <summary>
	''' Calls DeleteUnitsInfo on all six panel objects, whatever the tray's current panel count.
	''' </summary>
	Public Sub DeleteUnitsInfoOnAllPanels()
		FirstPanel2.DeleteUnitsInfo()
		SecondPanel2.DeleteUnitsInfo()
		ThirdPanel2.DeleteUnitsInfo()
		FourthPanel2.DeleteUnitsInfo()
		FifthPanel2.DeleteUnitsInfo()
		SixthPanel2.DeleteUnitsInfo()
	End Sub

End Class
End Namespace
