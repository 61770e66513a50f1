' Collapses the per-downcomer and per-panel results of a multi-pass tray zone into one governing
' value per quantity, usually the largest, or a single pass/fail flag. Two counters decide what
' takes part. _passCount chooses among the four downcomer result sets _dcm1Res, _dcm3Res, _dcm2Res
' and _dcmDefaultRes, and intPasses chooses among the six panel objects _firstPanel to
' _sixthPanel. Each getter only compares values read from those objects, so the results must be
' filled before any property here is read. Getters return by assigning to the property name, which
' is the same as a Return.
Option Strict Off
Option Explicit On

Imports System.Math
Imports AlleRio47
Imports KGTrayObjects47
Imports KGUnitConversion47
Imports KGTrayCalcFlood47
Imports KGTrayCalcPDrop47
Imports KGTrayCalcWeepage47
Imports BelmeRo47
Imports KGTrayCalcDcm47
Namespace KGTrayCalcDesign
Partial Public Class TrDZone

	''' <summary>
	''' Returns the largest BackupTR101 among the downcomer result sets that the pass count brings
	''' in. _dcm1Res always counts. _dcm3Res counts for 2, 4 or 6 passes, _dcm2Res for more than 2,
	''' and _dcmDefaultRes for more than 4. For example, 3 passes compares _dcm1Res with _dcm2Res,
	''' and 6 passes compares all four. A pass count of 1, 0 or any other value outside these cases
	''' leaves the _dcm1Res value alone.
	''' </summary>
	Public ReadOnly Property BackupTR101() As Double
		Get
			Dim maxValue As Double = _dcm1Res.BackupTR101
			' Or is used, not OrElse, so all three comparisons are evaluated. That has no side
			' effect because they only compare integers.
			If _passCount = 2 Or _passCount = 4 Or _passCount = 6 Then
				If maxValue < _dcm3Res.BackupTR101 Then
					maxValue = _dcm3Res.BackupTR101
				End If
			End If
			' The three checks are independent Ifs rather than an ElseIf chain, so several result
			' sets can feed the same maximum. An odd count of 5 skips _dcm3Res but still reaches
			' _dcm2Res and _dcmDefaultRes.
			If _passCount > 2 Then
				If maxValue < _dcm2Res.BackupTR101 Then
					maxValue = _dcm2Res.BackupTR101
				End If
			End If
			If _passCount > 4 Then
				If maxValue < _dcmDefaultRes.BackupTR101 Then
					maxValue = _dcmDefaultRes.BackupTR101
				End If
			End If
			' Strict < keeps the earlier value on a tie, but the maximum is the same either way.
			BackupTR101 = maxValue
		End Get
	End Property

	''' <summary>
	''' Same pass-count selection and maximum as BackupTR101, applied to Backup85TR101.
	''' </summary>
	Public ReadOnly Property Backup85TR101() As Double
		Get
			Dim maxValue As Double = _dcm1Res.Backup85TR101
			If _passCount = 2 Or _passCount = 4 Or _passCount = 6 Then
				If maxValue < _dcm3Res.Backup85TR101 Then
					maxValue = _dcm3Res.Backup85TR101
				End If
			End If
			If _passCount > 2 Then
				If maxValue < _dcm2Res.Backup85TR101 Then
					maxValue = _dcm2Res.Backup85TR101
				End If
			End If
			If _passCount > 4 Then
				If maxValue < _dcmDefaultRes.Backup85TR101 Then
					maxValue = _dcmDefaultRes.Backup85TR101
				End If
			End If
			Backup85TR101 = maxValue
		End Get
	End Property

	''' <summary>
	''' Takes the maximum of BackupTR123 over the downcomer result sets chosen by the same
	''' pass-count rule.
	''' </summary>
	Public ReadOnly Property BackupTR123() As Double
		Get
			Dim maxValue As Double = _dcm1Res.BackupTR123
			If _passCount = 2 Or _passCount = 4 Or _passCount = 6 Then
				If maxValue < _dcm3Res.BackupTR123 Then
					maxValue = _dcm3Res.BackupTR123
				End If
			End If
			If _passCount > 2 Then
				If maxValue < _dcm2Res.BackupTR123 Then
					maxValue = _dcm2Res.BackupTR123
				End If
			End If
			If _passCount > 4 Then
				If maxValue < _dcmDefaultRes.BackupTR123 Then
					maxValue = _dcmDefaultRes.BackupTR123
				End If
			End If
			BackupTR123 = maxValue
		End Get
	End Property

	''' <summary>
	''' Takes the maximum of Backup85TR123, with downcomer result sets chosen as in BackupTR101.
	''' </summary>
	Public ReadOnly Property Backup85TR123() As Double
		Get
			Dim maxValue As Double = _dcm1Res.Backup85TR123
			If _passCount = 2 Or _passCount = 4 Or _passCount = 6 Then
				If maxValue < _dcm3Res.Backup85TR123 Then
					maxValue = _dcm3Res.Backup85TR123
				End If
			End If
			If _passCount > 2 Then
				If maxValue < _dcm2Res.Backup85TR123 Then
					maxValue = _dcm2Res.Backup85TR123
				End If
			End If
			If _passCount > 4 Then
				If maxValue < _dcmDefaultRes.Backup85TR123 Then
					maxValue = _dcmDefaultRes.Backup85TR123
				End If
			End If
			Backup85TR123 = maxValue
		End Get
	End Property

	''' <summary>
	''' Returns the smallest value, not the largest, and it is drawn from each result set's
	''' ResidenceTimeMax. It is not read from ResidenceTime. For example, with 4 passes and values
	''' 5, 3 and 4 from _dcm1Res, _dcm3Res and _dcm2Res, the result is 3.
	''' </summary>
	Public ReadOnly Property ResidenceTimeMin() As Double
		Get
			' The running value starts from _dcm1Res, which is always included, so no sentinel
			' value is needed.
			Dim minValue As Double = _dcm1Res.ResidenceTimeMax
			If _passCount = 2 Or _passCount = 4 Or _passCount = 6 Then
				If minValue > _dcm3Res.ResidenceTimeMax Then
					minValue = _dcm3Res.ResidenceTimeMax
				End If
			End If
			If _passCount > 2 Then
				If minValue > _dcm2Res.ResidenceTimeMax Then
					minValue = _dcm2Res.ResidenceTimeMax
				End If
			End If
			If _passCount > 4 Then
				If minValue > _dcmDefaultRes.ResidenceTimeMax Then
					minValue = _dcmDefaultRes.ResidenceTimeMax
				End If
			End If
			ResidenceTimeMin = minValue
		End Get
	End Property

	''' <summary>
	''' Largest DcmVelocity over the included downcomer result sets, selected by the same _passCount
	''' rule.
	''' </summary>
	Public ReadOnly Property DcmVelocity() As Double
		Get
			Dim maxValue As Double = _dcm1Res.DcmVelocity
			If _passCount = 2 Or _passCount = 4 Or _passCount = 6 Then
				If maxValue < _dcm3Res.DcmVelocity Then
					maxValue = _dcm3Res.DcmVelocity
				End If
			End If
			If _passCount > 2 Then
				If maxValue < _dcm2Res.DcmVelocity Then
					maxValue = _dcm2Res.DcmVelocity
				End If
			End If
			If _passCount > 4 Then
				If maxValue < _dcmDefaultRes.DcmVelocity Then
					maxValue = _dcmDefaultRes.DcmVelocity
				End If
			End If
			DcmVelocity = maxValue
		End Get
	End Property

	''' <summary>
	''' Largest ResidenceTimeMax over the included result sets. It is the counterpart of
	''' ResidenceTimeMin above, which reads the same field.
	''' </summary>
	Public ReadOnly Property ResidenceTimeMax() As Double
		Get
			Dim maxValue As Double = _dcm1Res.ResidenceTimeMax
			If _passCount = 2 Or _passCount = 4 Or _passCount = 6 Then
				If maxValue < _dcm3Res.ResidenceTimeMax Then
					maxValue = _dcm3Res.ResidenceTimeMax
				End If
			End If
			If _passCount > 2 Then
				If maxValue < _dcm2Res.ResidenceTimeMax Then
					maxValue = _dcm2Res.ResidenceTimeMax
				End If
			End If
			If _passCount > 4 Then
				If maxValue < _dcmDefaultRes.ResidenceTimeMax Then
					maxValue = _dcmDefaultRes.ResidenceTimeMax
				End If
			End If
			ResidenceTimeMax = maxValue
		End Get
	End Property

	''' <summary>
	''' Does not take a maximum of AerationFact. It returns the aeration factor of whichever
	''' included result set has the smallest ResidenceTime, so the two local variables must move
	''' together. For example, with 4 passes and residence times 6, 4 and 5 for _dcm1Res, _dcm3Res
	''' and _dcm2Res, the value comes from _dcm3Res.
	''' </summary>
	Public ReadOnly Property AerationFact() As Double
		Get
			Dim aeration As Double = _dcm1Res.AerationFact
			Dim residence As Double = _dcm1Res.ResidenceTime
			If _passCount = 2 Or _passCount = 4 Or _passCount = 6 Then
				' Strict > means a tie in residence time keeps the set checked earlier. The order
				' is _dcm1Res, _dcm3Res, _dcm2Res, then _dcmDefaultRes.
				If residence > _dcm3Res.ResidenceTime Then
					residence = _dcm3Res.ResidenceTime
					aeration = _dcm3Res.AerationFact
				End If
			End If
			If _passCount > 2 Then
				If residence > _dcm2Res.ResidenceTime Then
					residence = _dcm2Res.ResidenceTime
					aeration = _dcm2Res.AerationFact
				End If
			End If
			If _passCount > 4 Then
				If residence > _dcmDefaultRes.ResidenceTime Then
					residence = _dcmDefaultRes.ResidenceTime
					aeration = _dcmDefaultRes.AerationFact
				End If
			End If
			' The residence variable is only a comparison key and is dropped here.
			AerationFact = aeration
		End Get
	End Property

	''' <summary>
	''' Largest pctVolume over the included downcomer result sets, using the _passCount rule of
	''' BackupTR101.
	''' </summary>
	Public ReadOnly Property pctVolume() As Double
		Get
			Dim maxValue As Double = _dcm1Res.pctVolume
			If _passCount = 2 Or _passCount = 4 Or _passCount = 6 Then
				If maxValue < _dcm3Res.pctVolume Then
					maxValue = _dcm3Res.pctVolume
				End If
			End If
			If _passCount > 2 Then
				If maxValue < _dcm2Res.pctVolume Then
					maxValue = _dcm2Res.pctVolume
				End If
			End If
			If _passCount > 4 Then
				If maxValue < _dcmDefaultRes.pctVolume Then
					maxValue = _dcmDefaultRes.pctVolume
				End If
			End If
			pctVolume = maxValue
		End Get
	End Property

	''' <summary>
	''' Largest pctJetFldFinal over the panels in use. Panel n is included when intPasses is at
	''' least n, so 3 passes compares the first three panels. The first panel is always read.
	''' </summary>
	Public ReadOnly Property pctJetFldFinal() As Double
		Get
			Dim maxValue As Double = _firstPanel.pctJetFldFinal
			' And does not short-circuit, so the panel's property is read even when intPasses
			' rules that panel out. Every one of the six panel fields must therefore reference an
			' object, or the getter throws.
			If intPasses > 1 And maxValue < _secondPanel.pctJetFldFinal Then
				maxValue = _secondPanel.pctJetFldFinal
			End If
			If intPasses > 2 And maxValue < _thirdPanel.pctJetFldFinal Then
				maxValue = _thirdPanel.pctJetFldFinal
			End If
			If intPasses > 3 And maxValue < _fourthPanel.pctJetFldFinal Then
				maxValue = _fourthPanel.pctJetFldFinal
			End If
			If intPasses > 4 And maxValue < _fifthPanel.pctJetFldFinal Then
				maxValue = _fifthPanel.pctJetFldFinal
			End If
			If intPasses > 5 And maxValue < _sixthPanel.pctJetFldFinal Then
				maxValue = _sixthPanel.pctJetFldFinal
			End If
			pctJetFldFinal = maxValue
		End Get
	End Property

	''' <summary>
	''' Compares the zone-wide maximum from pctJetFldFinal with a fixed 85. A value of exactly 85
	''' passes, while 85.1 fails.
	''' </summary>
	Public ReadOnly Property isPctJetFldOK() As Boolean
		Get
			If pctJetFldFinal > 85 Then
				isPctJetFldOK = False
			Else
				isPctJetFldOK = True
			End If
		End Get
	End Property

	''' <summary>
	''' Same panel-by-panel maximum as pctJetFldFinal, taken over the pctJetFldFinalCurr values.
	''' </summary>
	Public ReadOnly Property pctJetFldFinalCurr() As Double
		Get
			Dim maxValue As Double = _firstPanel.pctJetFldFinalCurr
			If intPasses > 1 And maxValue < _secondPanel.pctJetFldFinalCurr Then
				maxValue = _secondPanel.pctJetFldFinalCurr
			End If
			If intPasses > 2 And maxValue < _thirdPanel.pctJetFldFinalCurr Then
				maxValue = _thirdPanel.pctJetFldFinalCurr
			End If
			If intPasses > 3 And maxValue < _fourthPanel.pctJetFldFinalCurr Then
				maxValue = _fourthPanel.pctJetFldFinalCurr
			End If
			If intPasses > 4 And maxValue < _fifthPanel.pctJetFldFinalCurr Then
				maxValue = _fifthPanel.pctJetFldFinalCurr
			End If
			If intPasses > 5 And maxValue < _sixthPanel.pctJetFldFinalCurr Then
				maxValue = _sixthPanel.pctJetFldFinalCurr
			End If
			pctJetFldFinalCurr = maxValue
		End Get
	End Property

	''' <summary>
	''' The getter is a logical AND over the panels in use. Once isOk turns False, each later check
	''' fails on its own isOk condition, so False sticks.
	''' </summary>
	Public Property isJetFldOK() As Boolean
		Get
			Dim isOk As Boolean = _firstPanel.isJetFldOK
			' Because of the isOk condition, a later True panel cannot override an earlier False
			' one. The last panel's value is used only when every earlier panel was True.
			If intPasses > 1 And isOk Then
				isOk = _secondPanel.isJetFldOK
			End If
			If intPasses > 2 And isOk Then
				isOk = _thirdPanel.isJetFldOK
			End If
			If intPasses > 3 And isOk Then
				isOk = _fourthPanel.isJetFldOK
			End If
			If intPasses > 4 And isOk Then
				isOk = _fifthPanel.isJetFldOK
			End If
			If intPasses > 5 And isOk Then
				isOk = _sixthPanel.isJetFldOK
			End If
			isJetFldOK = isOk
		End Get
		Set(ByVal value As Boolean)
			' The setter writes all six panels whatever intPasses is. A flag set this way still
			' reads back only over the panels in use.
			_firstPanel.isJetFldOK = value
			_secondPanel.isJetFldOK = value
			_thirdPanel.isJetFldOK = value
			_fourthPanel.isJetFldOK = value
			_fifthPanel.isJetFldOK = value
			_sixthPanel.isJetFldOK = value
		End Set
	End Property

	''' <summary>
	''' Maximum of VH2DVL over at most the first four panels. Passes five and six are never
	''' consulted, even when intPasses is 5 or 6.
	''' </summary>
	Public ReadOnly Property Vh2DVLFt() As Double
		Get
			Dim maxValue As Double = _firstPanel.VH2DVL
			If intPasses > 1 And maxValue < _secondPanel.VH2DVL Then
				maxValue = _secondPanel.VH2DVL
			End If
			If intPasses > 2 And maxValue < _thirdPanel.VH2DVL Then
				maxValue = _thirdPanel.VH2DVL
			End If
			If intPasses > 3 And maxValue < _fourthPanel.VH2DVL Then
				maxValue = _fourthPanel.VH2DVL
			End If
			Vh2DVLFt = maxValue
		End Get
	End Property

	''' <summary>
	''' Maximum of VapDesVelocM over at most the first four panels, with the same intPasses rule as
	''' Vh2DVLFt.
	''' </summary>
	Public ReadOnly Property Vh2DVLM() As Double
		Get
			Dim maxValue As Double = _firstPanel.VapDesVelocM
			If intPasses > 1 And maxValue < _secondPanel.VapDesVelocM Then
				maxValue = _secondPanel.VapDesVelocM
			End If
			If intPasses > 2 And maxValue < _thirdPanel.VapDesVelocM Then
				maxValue = _thirdPanel.VapDesVelocM
			End If
			If intPasses > 3 And maxValue < _fourthPanel.VapDesVelocM Then
				maxValue = _fourthPanel.VapDesVelocM
			End If
			Vh2DVLM = maxValue
		End Get
	End Property

	''' <summary>
	''' Largest pctBlowRate over all panels in use, up to six, with panel n included when intPasses
	''' exceeds n - 1.
	''' </summary>
	Public ReadOnly Property pctBlowRate() As Double
		Get
			Dim maxValue As Double = _firstPanel.pctBlowRate
			If intPasses > 1 And maxValue < _secondPanel.pctBlowRate Then
				maxValue = _secondPanel.pctBlowRate
			End If
			If intPasses > 2 And maxValue < _thirdPanel.pctBlowRate Then
				maxValue = _thirdPanel.pctBlowRate
			End If
			If intPasses > 3 And maxValue < _fourthPanel.pctBlowRate Then
				maxValue = _fourthPanel.pctBlowRate
			End If
			If intPasses > 4 And maxValue < _fifthPanel.pctBlowRate Then
				maxValue = _fifthPanel.pctBlowRate
			End If
			If intPasses > 5 And maxValue < _sixthPanel.pctBlowRate Then
				maxValue = _sixthPanel.pctBlowRate
			End If
			pctBlowRate = maxValue
		End Get
	End Property

	''' <summary>
	''' Uses the same inclusive 85 limit as isPctJetFldOK, applied to the maximum blow rate. Exactly
	''' 85 counts as OK.
	''' </summary>
	Public ReadOnly Property ispctBlowRateOK() As Boolean
		Get
			If pctBlowRate > 85 Then
				ispctBlowRateOK = False
			Else
				ispctBlowRateOK = True
			End If
		End Get
	End Property

	''' <summary>
	''' True only when no included downcomer result set reports a failed choke-flood check, with
	''' sets chosen by the _passCount rule. A False from any included set forces False, and later
	''' sets cannot restore it.
	''' </summary>
	Public ReadOnly Property isChokeFloodTR123OK() As Boolean
		Get
			Dim isOk As Boolean = _dcm1Res.isChokeFloodTR123OK
			' This getter returns with Return, unlike the name-assignment style used elsewhere,
			' and the effect is the same.
			If _passCount = 2 Or _passCount = 4 Or _passCount = 6 Then
				If Not _dcm3Res.isChokeFloodTR123OK Then
					isOk = False
				End If
			End If
			If _passCount > 2 Then
				If Not _dcm2Res.isChokeFloodTR123OK Then
					isOk = False
				End If
			End If
			If _passCount > 4 Then
				If Not _dcmDefaultRes.isChokeFloodTR123OK Then
					isOk = False
				End If
			End If
			Return isOk
		End Get
	End Property

	''' <summary>
	''' Maximum of pctDcmChokeFloodTR123 over downcomer result sets, selected mostly by intPasses
	''' rather than _passCount.
	''' </summary>
	Public ReadOnly Property pctDcmChokeFloodTR123() As Double
		Get
			Dim maxValue As Double = _dcm1Res.pctDcmChokeFloodTR123
			' _dcm3Res is considered when intPasses is 2 or 4, or when _passCount is 6. _dcm2Res
			' is considered for intPasses above 2, and _dcmDefaultRes for intPasses above 4.
			If (intPasses = 2 Or intPasses = 4 Or _passCount = 6) And maxValue < _dcm3Res.pctDcmChokeFloodTR123 Then
				maxValue = _dcm3Res.pctDcmChokeFloodTR123
			End If
			If intPasses > 2 And maxValue < _dcm2Res.pctDcmChokeFloodTR123 Then
				maxValue = _dcm2Res.pctDcmChokeFloodTR123
			End If
			If intPasses > 4 And maxValue < _dcmDefaultRes.pctDcmChokeFloodTR123 Then
				maxValue = _dcmDefaultRes.pctDcmChokeFloodTR123
			End If
			pctDcmChokeFloodTR123 = maxValue
		End Get
	End Property

	''' <summary>
	''' Largest TurnDown over the panels in use. It is returned as-is under a pct name, with no
	''' scaling applied here.
	''' </summary>
	Public ReadOnly Property pctTurnDown() As Double
		Get
			Dim maxValue As Double = _firstPanel.TurnDown
			If intPasses > 1 And maxValue < _secondPanel.TurnDown Then
				maxValue = _secondPanel.TurnDown
			End If
			If intPasses > 2 And maxValue < _thirdPanel.TurnDown Then
				maxValue = _thirdPanel.TurnDown
			End If
			If intPasses > 3 And maxValue < _fourthPanel.TurnDown Then
				maxValue = _fourthPanel.TurnDown
			End If
			If intPasses > 4 And maxValue < _fifthPanel.TurnDown Then
				maxValue = _fifthPanel.TurnDown
			End If
			If intPasses > 5 And maxValue < _sixthPanel.TurnDown Then
				maxValue = _sixthPanel.TurnDown
			End If
			pctTurnDown = maxValue
		End Get
	End Property

	''' <summary>
	''' Largest pctEntrainmentFRI112 across the panels in use, with panels included by intPasses.
	''' </summary>
	Public ReadOnly Property pctEntrainmentFRI112() As Double
		Get
			Dim maxValue As Double = _firstPanel.pctEntrainmentFRI112
			If intPasses > 1 And maxValue < _secondPanel.pctEntrainmentFRI112 Then
				maxValue = _secondPanel.pctEntrainmentFRI112
			End If
			If intPasses > 2 And maxValue < _thirdPanel.pctEntrainmentFRI112 Then
				maxValue = _thirdPanel.pctEntrainmentFRI112
			End If
			If intPasses > 3 And maxValue < _fourthPanel.pctEntrainmentFRI112 Then
				maxValue = _fourthPanel.pctEntrainmentFRI112
			End If
			If intPasses > 4 And maxValue < _fifthPanel.pctEntrainmentFRI112 Then
				maxValue = _fifthPanel.pctEntrainmentFRI112
			End If
			If intPasses > 5 And maxValue < _sixthPanel.pctEntrainmentFRI112 Then
				maxValue = _sixthPanel.pctEntrainmentFRI112
			End If
			pctEntrainmentFRI112 = maxValue
		End Get
	End Property

	''' <summary>
	''' Largest pctEntrainmentFRI138 across the panels in use, with the same panel selection as
	''' pctEntrainmentFRI112.
	''' </summary>
	Public ReadOnly Property pctEntrainmentFRI138() As Double
		Get
			Dim maxValue As Double = _firstPanel.pctEntrainmentFRI138
			If intPasses > 1 And maxValue < _secondPanel.pctEntrainmentFRI138 Then
				maxValue = _secondPanel.pctEntrainmentFRI138
			End If
			If intPasses > 2 And maxValue < _thirdPanel.pctEntrainmentFRI138 Then
				maxValue = _thirdPanel.pctEntrainmentFRI138
			End If
			If intPasses > 3 And maxValue < _fourthPanel.pctEntrainmentFRI138 Then
				maxValue = _fourthPanel.pctEntrainmentFRI138
			End If
			If intPasses > 4 And maxValue < _fifthPanel.pctEntrainmentFRI138 Then
				maxValue = _fifthPanel.pctEntrainmentFRI138
			End If
			If intPasses > 5 And maxValue < _sixthPanel.pctEntrainmentFRI138 Then
				maxValue = _sixthPanel.pctEntrainmentFRI138
			End If
			pctEntrainmentFRI138 = maxValue
		End Get
	End Property

	''' <summary>
	''' Largest pctEntrainmentGTF across the panels in use, selected by intPasses.
	''' </summary>
	Public ReadOnly Property pctEntrainmentGTF() As Double
		Get
			Dim maxValue As Double = _firstPanel.pctEntrainmentGTF
			If intPasses > 1 And maxValue < _secondPanel.pctEntrainmentGTF Then
				maxValue = _secondPanel.pctEntrainmentGTF
			End If
			If intPasses > 2 And maxValue < _thirdPanel.pctEntrainmentGTF Then
				maxValue = _thirdPanel.pctEntrainmentGTF
			End If
			If intPasses > 3 And maxValue < _fourthPanel.pctEntrainmentGTF Then
				maxValue = _fourthPanel.pctEntrainmentGTF
			End If
			If intPasses > 4 And maxValue < _fifthPanel.pctEntrainmentGTF Then
				maxValue = _fifthPanel.pctEntrainmentGTF
			End If
			If intPasses > 5 And maxValue < _sixthPanel.pctEntrainmentGTF Then
				maxValue = _sixthPanel.pctEntrainmentGTF
			End If
			pctEntrainmentGTF = maxValue
		End Get
	End Property

	''' <summary>
	''' Largest PctFloodSFNew10Ent across the panels in use, so the zone reports its most loaded
	''' panel.
	''' </summary>
	Public ReadOnly Property PctFloodSFNew10Ent() As Double
		Get
			Dim maxValue As Double = _firstPanel.PctFloodSFNew10Ent
			If intPasses > 1 And maxValue < _secondPanel.PctFloodSFNew10Ent Then
				maxValue = _secondPanel.PctFloodSFNew10Ent
			End If
			If intPasses > 2 And maxValue < _thirdPanel.PctFloodSFNew10Ent Then
				maxValue = _thirdPanel.PctFloodSFNew10Ent
			End If
			If intPasses > 3 And maxValue < _fourthPanel.PctFloodSFNew10Ent Then
				maxValue = _fourthPanel.PctFloodSFNew10Ent
			End If
			If intPasses > 4 And maxValue < _fifthPanel.PctFloodSFNew10Ent Then
				maxValue = _fifthPanel.PctFloodSFNew10Ent
			End If
			If intPasses > 5 And maxValue < _sixthPanel.PctFloodSFNew10Ent Then
				maxValue = _sixthPanel.PctFloodSFNew10Ent
			End If
			PctFloodSFNew10Ent = maxValue
		End Get
	End Property

	''' <summary>
	''' Largest PctFloodSFNew95Ent across the panels in use, selected by intPasses.
	''' </summary>
	Public ReadOnly Property PctFloodSFNew95Ent() As Double
		Get
			Dim maxValue As Double = _firstPanel.PctFloodSFNew95Ent
			If intPasses > 1 And maxValue < _secondPanel.PctFloodSFNew95Ent Then
				maxValue = _secondPanel.PctFloodSFNew95Ent
			End If
			If intPasses > 2 And maxValue < _thirdPanel.PctFloodSFNew95Ent Then
				maxValue = _thirdPanel.PctFloodSFNew95Ent
			End If
			If intPasses > 3 And maxValue < _fourthPanel.PctFloodSFNew95Ent Then
				maxValue = _fourthPanel.PctFloodSFNew95Ent
			End If
			If intPasses > 4 And maxValue < _fifthPanel.PctFloodSFNew95Ent Then
				maxValue = _fifthPanel.PctFloodSFNew95Ent
			End If
			If intPasses > 5 And maxValue < _sixthPanel.PctFloodSFNew95Ent Then
				maxValue = _sixthPanel.PctFloodSFNew95Ent
			End If
			PctFloodSFNew95Ent = maxValue
		End Get
	End Property

	''' <summary>
	''' Largest PctEntSFNew across the panels in use, selected by intPasses.
	''' </summary>
	Public ReadOnly Property PctEntSFNew() As Double
		Get
			Dim maxValue As Double = _firstPanel.PctEntSFNew
			If intPasses > 1 And maxValue < _secondPanel.PctEntSFNew Then
				maxValue = _secondPanel.PctEntSFNew
			End If
			If intPasses > 2 And maxValue < _thirdPanel.PctEntSFNew Then
				maxValue = _thirdPanel.PctEntSFNew
			End If
			If intPasses > 3 And maxValue < _fourthPanel.PctEntSFNew Then
				maxValue = _fourthPanel.PctEntSFNew
			End If
			If intPasses > 4 And maxValue < _fifthPanel.PctEntSFNew Then
				maxValue = _fifthPanel.PctEntSFNew
			End If
			If intPasses > 5 And maxValue < _sixthPanel.PctEntSFNew Then
				maxValue = _sixthPanel.PctEntSFNew
			End If
			PctEntSFNew = maxValue
		End Get
	End Property

	''' <summary>
	''' Largest PctTSDCChokeSFNew across the panels in use, selected by intPasses.
	''' </summary>
	Public ReadOnly Property PctTSDCChokeSFNew() As Double
		Get
			Dim maxValue As Double = _firstPanel.PctTSDCChokeSFNew
			If intPasses > 1 And maxValue < _secondPanel.PctTSDCChokeSFNew Then
				maxValue = _secondPanel.PctTSDCChokeSFNew
			End If
			If intPasses > 2 And maxValue < _thirdPanel.PctTSDCChokeSFNew Then
				maxValue = _thirdPanel.PctTSDCChokeSFNew
			End If
			If intPasses > 3 And maxValue < _fourthPanel.PctTSDCChokeSFNew Then
				maxValue = _fourthPanel.PctTSDCChokeSFNew
			End If
			If intPasses > 4 And maxValue < _fifthPanel.PctTSDCChokeSFNew Then
				maxValue = _fifthPanel.PctTSDCChokeSFNew
			End If
			If intPasses > 5 And maxValue < _sixthPanel.PctTSDCChokeSFNew Then
				maxValue = _sixthPanel.PctTSDCChokeSFNew
			End If
			PctTSDCChokeSFNew = maxValue
		End Get
	End Property

	''' <summary>
	''' Largest PctDCChokeFloodSFNew across the panels in use. Like the other panel maxima, it reads
	''' every panel object whatever the pass count.
	''' </summary>
	Public ReadOnly Property PctDCChokeFloodSFNew() As Double
		Get
			Dim maxValue As Double = _firstPanel.PctDCChokeFloodSFNew
			If intPasses > 1 And maxValue < _secondPanel.PctDCChokeFloodSFNew Then
				maxValue = _secondPanel.PctDCChokeFloodSFNew
			End If
			If intPasses > 2 And maxValue < _thirdPanel.PctDCChokeFloodSFNew Then
				maxValue = _thirdPanel.PctDCChokeFloodSFNew
			End If
			If intPasses > 3 And maxValue < _fourthPanel.PctDCChokeFloodSFNew Then
				maxValue = _fourthPanel.PctDCChokeFloodSFNew
			End If
			If intPasses > 4 And maxValue < _fifthPanel.PctDCChokeFloodSFNew Then
				maxValue = _fifthPanel.PctDCChokeFloodSFNew
			End If
			If intPasses > 5 And maxValue < _sixthPanel.PctDCChokeFloodSFNew Then
				maxValue = _sixthPanel.PctDCChokeFloodSFNew
			End If
			PctDCChokeFloodSFNew = maxValue
		End Get
	End Property

End Class
End Namespace
