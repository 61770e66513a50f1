' Rolls up the results of a multi-pass tray zone into single zone values by comparing the per-pass
' panel objects, from _firstPanel up to _sixthPanel, and taking the worst case. Each property
' starts from the first panel and only looks at a later panel when the pass count says that pass
' exists, so a one-pass zone reports the first panel unchanged. FHFactor picks one governing panel
' and hands back that panel's factor together with its FHSafeDesign. The flood-percentage and
' spray-height properties keep the largest value, and ispctFldKERUncorrectedOK requires every
' checked pass to be OK. The CFactorFtS setter converts its input and stores it in _cFactorFtS.
Option Strict Off
Option Explicit On

Imports KGTrayObjects
Imports VelteRio

Namespace KGTrayCalcDesign
Partial Public Class TrDZone
	
	''' <summary>
	''' Returns the governing FH factor across the passes and writes the matching FHSafeDesign into
	''' the ByRef argument, so the caller gets both values from one call. The ranking is by
	''' FHFactorFtS divided by FHSafeDesignFtS while every compared panel supports that ratio, and
	''' falls back to the plain FHFactor maximum otherwise.
	''' </summary>
	Function FHFactor(ByRef FHSafeDesign As Double) As Double 'This function passes the FHFactor
		' These locals hold the running winner: its factor, its ratio, its FHSafeDesign, and
		' whether ratio ranking is still in force.
		Dim dblResult As Double
		Dim dblFHFac As Double
		Dim dblFHFacFtS As Double
		Dim dblFHSafeDesign As Double
		Dim blnHaveFHFtS As Boolean
		
		'process Zone 1 factors and get data for comparison
		dblFHFac = _firstPanel.FHFactor
		' The first panel is the starting candidate, and its FHSafeDesign is the value returned
		' when no later panel wins on ratio.
		dblFHSafeDesign = _firstPanel.FHSafeDesign
		' Ratio ranking is switched on only when the first panel's FHSafeDesign is positive;
		' otherwise every later comparison uses the raw FHFactor.
		If dblFHSafeDesign > 0 Then
			dblFHFacFtS = _firstPanel.FHFactorFtS / _firstPanel.FHSafeDesignFtS
			blnHaveFHFtS = True
		Else 
			blnHaveFHFtS = False
		End If
		' The second pass only counts when the zone has at least two passes.
		If _passCount > 1 Then 
			'Need to compare the factors
			'Which one takes priority for the design FHFactor - we'll use FtS/SafeDesignFtS
			If blnHaveFHFtS And _secondPanel.FHSafeDesignFtS > 0 Then 
				' A later panel wins when its ratio is larger, and it replaces the ratio, factor
				' and FHSafeDesign together so the returned pair comes from one panel. Example:
				' the first panel has 0.8/1.0 = 0.80 and the second has 0.9/1.2 = 0.75, so the
				' first panel stays even though the second panel's FtS factor is higher.
				If dblFHFacFtS < _secondPanel.FHFactorFtS / _secondPanel.FHSafeDesignFtS Then 
					'this is the new higher factor
					dblFHFacFtS = _secondPanel.FHFactorFtS / _secondPanel.FHSafeDesignFtS
					dblFHFac = _secondPanel.FHFactor
					dblFHSafeDesign = _secondPanel.FHSafeDesign
				End If
			Else 
				' Fallback branch: the larger raw FHFactor wins, but dblFHSafeDesign is not
				' updated, so it keeps the value from the first panel or from the last ratio
				' winner.
				If dblFHFac < _secondPanel.FHFactor Then dblFHFac = _secondPanel.FHFactor
				' Clearing the flag is permanent for this call, so every later pass is compared by
				' raw FHFactor even if its own FHSafeDesignFtS is positive.
				blnHaveFHFtS = False
			End If
		End If 
		
		' The third pass repeats the same step, continuing from whichever mode and winner the
		' earlier passes left.
		If _passCount > 2 Then 
			'Need to compare the factors
			'Which one takes priority for the design FHFactor - we'll use FtS/SafeDesignFtS
			If blnHaveFHFtS And _thirdPanel.FHSafeDesignFtS > 0 Then 
				' This uses the same rule as the second pass: a larger ratio replaces the factor
				' and FHSafeDesign as a pair.
				If dblFHFacFtS < _thirdPanel.FHFactorFtS / _thirdPanel.FHSafeDesignFtS Then 
					'this is the new higher factor
					dblFHFacFtS = _thirdPanel.FHFactorFtS / _thirdPanel.FHSafeDesignFtS
					dblFHFac = _thirdPanel.FHFactor
					dblFHSafeDesign = _thirdPanel.FHSafeDesign
				End If
			Else 
				' If ratio mode has already been dropped or this panel has no positive
				' FHSafeDesignFtS, only the raw factor can raise the result.
				If dblFHFac < _thirdPanel.FHFactor Then dblFHFac = _thirdPanel.FHFactor
				blnHaveFHFtS = False
			End If
		End If 
		
		' The fourth pass is handled exactly like the third.
		If _passCount > 3 Then 
			'Need to compare the factors
			'Which one takes priority for the design FHFactor - we'll use FtS/SafeDesignFtS
			If blnHaveFHFtS And _fourthPanel.FHSafeDesignFtS > 0 Then 
				' A larger ratio from the fourth panel takes over the factor and FHSafeDesign
				' together.
				If dblFHFacFtS < _fourthPanel.FHFactorFtS / _fourthPanel.FHSafeDesignFtS Then 
					'this is the new higher factor
					dblFHFacFtS = _fourthPanel.FHFactorFtS / _fourthPanel.FHSafeDesignFtS
					dblFHFac = _fourthPanel.FHFactor
					dblFHSafeDesign = _fourthPanel.FHSafeDesign
				End If
			Else 
				' The raw-factor fallback for the fourth pass also drops ratio mode for the passes
				' that follow.
				If dblFHFac < _fourthPanel.FHFactor Then dblFHFac = _fourthPanel.FHFactor
				blnHaveFHFtS = False
			End If
		End If 
		
		' The fifth pass is handled here, and the sixth-pass check sits inside this block.
		If _passCount > 4 Then 
			'Need to compare the factors
			'Which one takes priority for the design FHFactor - we'll use FtS/SafeDesignFtS
			If blnHaveFHFtS And _fifthPanel.FHSafeDesignFtS > 0 Then 
				' A larger ratio from the fifth panel takes over the factor and FHSafeDesign
				' together.
				If dblFHFacFtS < _fifthPanel.FHFactorFtS / _fifthPanel.FHSafeDesignFtS Then 
					'this is the new higher factor
					dblFHFacFtS = _fifthPanel.FHFactorFtS / _fifthPanel.FHSafeDesignFtS
					dblFHFac = _fifthPanel.FHFactor
					dblFHSafeDesign = _fifthPanel.FHSafeDesign
				End If
			Else 
				' The raw-factor fallback for the fifth pass leaves FHSafeDesign unchanged.
				If dblFHFac < _fifthPanel.FHFactor Then dblFHFac = _fifthPanel.FHFactor
				blnHaveFHFtS = False
			End If
			
			'Need to compare the factors
			'Which one takes priority for the design FHFactor - we'll use FtS/SafeDesignFtS
			If _passCount > 5 Then 
				' The sixth pass is reached only inside the fifth-pass block, which makes no
				' difference because a pass count above five is also above four.
				If blnHaveFHFtS And _sixthPanel.FHSafeDesignFtS > 0 Then 
					' A larger ratio from the sixth panel takes over the factor and FHSafeDesign
					' together.
					If dblFHFacFtS < _sixthPanel.FHFactorFtS / _sixthPanel.FHSafeDesignFtS Then 
						'this is the new higher factor
						dblFHFacFtS = _sixthPanel.FHFactorFtS / _sixthPanel.FHSafeDesignFtS
						dblFHFac = _sixthPanel.FHFactor
						dblFHSafeDesign = _sixthPanel.FHSafeDesign
					End If
				Else 
					' The flag is not cleared here because no comparison follows the sixth pass.
					If dblFHFac < _sixthPanel.FHFactor Then dblFHFac = _sixthPanel.FHFactor
				End If
			End If
		End If 
		
		' The governing factor and its FHSafeDesign come from the same panel only while ratio
		' ranking held; after a fallback, the factor may come from a different panel than the
		' FHSafeDesign.
		dblResult = dblFHFac
		FHSafeDesign = dblFHSafeDesign
		
		FHFactor = dblResult
	End Function
	''' <summary>
	''' Write-only: the value is scaled by _unitConversion.MtoFtCFac before it is stored, so
	''' _cFactorFtS always holds the converted figure and never the raw input.
	''' </summary>
	Public WriteOnly Property CFactorFtS() As Double
		Set(ByVal Value As Double)
			_cFactorFtS = Value * _unitConversion.MtoFtCFac
		End Set
	End Property
	''' <summary>
	''' Running maximum over the passes that exist. Example: with _passCount = 3 and panel values
	''' 70, 82 and 76, the result is 82, and the fourth to sixth panels are never compared.
	''' </summary>
	Public ReadOnly Property pctFldEq13() As Double
		Get
			'Return the flood at the worst case (highest) increased loading
			Dim Result As Double = _firstPanel.pctFldEq13
			If _passCount > 1 And Result < _secondPanel.pctFldEq13 Then Result = _secondPanel.pctFldEq13
			If _passCount > 2 And Result < _thirdPanel.pctFldEq13 Then Result = _thirdPanel.pctFldEq13
			If _passCount > 3 And Result < _fourthPanel.pctFldEq13 Then Result = _fourthPanel.pctFldEq13
			If _passCount > 4 And Result < _fifthPanel.pctFldEq13 Then Result = _fifthPanel.pctFldEq13
			If _passCount > 5 And Result < _sixthPanel.pctFldEq13 Then Result = _sixthPanel.pctFldEq13
			Return Result
		End Get
	End Property
	''' <summary>
	''' Same running maximum, applied to each panel's pctFldFan.
	''' </summary>
	Public ReadOnly Property pctFldFan() As Double
		Get
			'Return the highest flood from the Fan correlation
			Dim Result As Double = _firstPanel.pctFldFan
			If _passCount > 1 And Result < _secondPanel.pctFldFan Then Result = _secondPanel.pctFldFan
			If _passCount > 2 And Result < _thirdPanel.pctFldFan Then Result = _thirdPanel.pctFldFan
			If _passCount > 3 And Result < _fourthPanel.pctFldFan Then Result = _fourthPanel.pctFldFan
			If _passCount > 4 And Result < _fifthPanel.pctFldFan Then Result = _fifthPanel.pctFldFan
			If _passCount > 5 And Result < _sixthPanel.pctFldFan Then Result = _sixthPanel.pctFldFan
			Return Result
		End Get
	End Property
	''' <summary>
	''' Same running maximum over up to six passes, using pctFldFRI112.
	''' </summary>
	Public ReadOnly Property pctFldFRI112() As Double
		Get
			'Return the highest flood from the FRI 112 correlation
			Dim Result As Double = _firstPanel.pctFldFRI112
			If _passCount > 1 And Result < _secondPanel.pctFldFRI112 Then Result = _secondPanel.pctFldFRI112
			If _passCount > 2 And Result < _thirdPanel.pctFldFRI112 Then Result = _thirdPanel.pctFldFRI112
			If _passCount > 3 And Result < _fourthPanel.pctFldFRI112 Then Result = _fourthPanel.pctFldFRI112
			If _passCount > 4 And Result < _fifthPanel.pctFldFRI112 Then Result = _fifthPanel.pctFldFRI112
			If _passCount > 5 And Result < _sixthPanel.pctFldFRI112 Then Result = _sixthPanel.pctFldFRI112
			Return Result
		End Get
	End Property
	''' <summary>
	''' Same running maximum over up to six passes, using pctFldFRI138.
	''' </summary>
	Public ReadOnly Property pctFldFRI138() As Double
		Get
			'Return the highest flood from the FRI 138 correlation
			Dim Result As Double = _firstPanel.pctFldFRI138
			If _passCount > 1 And Result < _secondPanel.pctFldFRI138 Then Result = _secondPanel.pctFldFRI138
			If _passCount > 2 And Result < _thirdPanel.pctFldFRI138 Then Result = _thirdPanel.pctFldFRI138
			If _passCount > 3 And Result < _fourthPanel.pctFldFRI138 Then Result = _fourthPanel.pctFldFRI138
			If _passCount > 4 And Result < _fifthPanel.pctFldFRI138 Then Result = _fifthPanel.pctFldFRI138
			If _passCount > 5 And Result < _sixthPanel.pctFldFRI138 Then Result = _sixthPanel.pctFldFRI138
			Return Result
		End Get
	End Property
	''' <summary>
	''' Same running maximum, applied to each panel's pctFldGFC.
	''' </summary>
	Public ReadOnly Property pctFldGFC() As Double
		Get
			'Return the highest flood from the GFC correlation
			Dim Result As Double = _firstPanel.pctFldGFC
			If _passCount > 1 And Result < _secondPanel.pctFldGFC Then Result = _secondPanel.pctFldGFC
			If _passCount > 2 And Result < _thirdPanel.pctFldGFC Then Result = _thirdPanel.pctFldGFC
			If _passCount > 3 And Result < _fourthPanel.pctFldGFC Then Result = _fourthPanel.pctFldGFC
			If _passCount > 4 And Result < _fifthPanel.pctFldGFC Then Result = _fifthPanel.pctFldGFC
			If _passCount > 5 And Result < _sixthPanel.pctFldGFC Then Result = _sixthPanel.pctFldGFC
			Return Result
		End Get
	End Property
	''' <summary>
	''' Same running maximum, applied to each panel's pctFldGTF.
	''' </summary>
	Public ReadOnly Property pctFldGTF() As Double
		Get
			'Return the highest flood from the GTF correlation
			Dim Result As Double = _firstPanel.pctFldGTF
			If _passCount > 1 And Result < _secondPanel.pctFldGTF Then Result = _secondPanel.pctFldGTF
			If _passCount > 2 And Result < _thirdPanel.pctFldGTF Then Result = _thirdPanel.pctFldGTF
			If _passCount > 3 And Result < _fourthPanel.pctFldGTF Then Result = _fourthPanel.pctFldGTF
			If _passCount > 4 And Result < _fifthPanel.pctFldGTF Then Result = _fifthPanel.pctFldGTF
			If _passCount > 5 And Result < _sixthPanel.pctFldGTF Then Result = _sixthPanel.pctFldGTF
			Return Result
		End Get
	End Property
	''' <summary>
	''' Same running maximum, applied to each panel's pctFldBELLAVIA.
	''' </summary>
	Public ReadOnly Property pctFldBELLAVIA() As Double
		Get
			'Return the highest flood from the BELLAVIA correlation
			Dim Result As Double = _firstPanel.pctFldBELLAVIA
			If _passCount > 1 And Result < _secondPanel.pctFldBELLAVIA Then Result = _secondPanel.pctFldBELLAVIA
			If _passCount > 2 And Result < _thirdPanel.pctFldBELLAVIA Then Result = _thirdPanel.pctFldBELLAVIA
			If _passCount > 3 And Result < _fourthPanel.pctFldBELLAVIA Then Result = _fourthPanel.pctFldBELLAVIA
			If _passCount > 4 And Result < _fifthPanel.pctFldBELLAVIA Then Result = _fifthPanel.pctFldBELLAVIA
			If _passCount > 5 And Result < _sixthPanel.pctFldBELLAVIA Then Result = _sixthPanel.pctFldBELLAVIA
			Return Result
		End Get
	End Property
	''' <summary>
	''' The maximum is taken over each panel's pctFldKKoch960 value, whatever this property's own
	''' name.
	''' </summary>
	Public ReadOnly Property pctFldKRendabex960() As Double
		Get
			'Return the highest flood from the RENDABEX 960 correlation
			Dim Result As Double = _firstPanel.pctFldKKoch960
			If _passCount > 1 And Result < _secondPanel.pctFldKKoch960 Then Result = _secondPanel.pctFldKKoch960
			If _passCount > 2 And Result < _thirdPanel.pctFldKKoch960 Then Result = _thirdPanel.pctFldKKoch960
			If _passCount > 3 And Result < _fourthPanel.pctFldKKoch960 Then Result = _fourthPanel.pctFldKKoch960
			If _passCount > 4 And Result < _fifthPanel.pctFldKKoch960 Then Result = _fifthPanel.pctFldKKoch960
			If _passCount > 5 And Result < _sixthPanel.pctFldKKoch960 Then Result = _sixthPanel.pctFldKKoch960
			Return Result
		End Get
	End Property
	''' <summary>
	''' Same running maximum, applied to each panel's pctFldKER.
	''' </summary>
	Public ReadOnly Property pctFldKER() As Double
		Get
			'Return the highest flood from the KER correlation
			Dim Result As Double = _firstPanel.pctFldKER
			If _passCount > 1 And Result < _secondPanel.pctFldKER Then Result = _secondPanel.pctFldKER
			If _passCount > 2 And Result < _thirdPanel.pctFldKER Then Result = _thirdPanel.pctFldKER
			If _passCount > 3 And Result < _fourthPanel.pctFldKER Then Result = _fourthPanel.pctFldKER
			If _passCount > 4 And Result < _fifthPanel.pctFldKER Then Result = _fifthPanel.pctFldKER
			If _passCount > 5 And Result < _sixthPanel.pctFldKER Then Result = _sixthPanel.pctFldKER
			Return Result
		End Get
	End Property
	''' <summary>
	''' Same running maximum, applied to each panel's pctFldKERUncorrected, next to the OK check
	''' that follows.
	''' </summary>
	Public ReadOnly Property pctFldKERUncorrected() As Double
		Get
			'Return the highest flood from the uncorrected KER correlation
			Dim Result As Double = _firstPanel.pctFldKERUncorrected
			If _passCount > 1 And Result < _secondPanel.pctFldKERUncorrected Then Result = _secondPanel.pctFldKERUncorrected
			If _passCount > 2 And Result < _thirdPanel.pctFldKERUncorrected Then Result = _thirdPanel.pctFldKERUncorrected
			If _passCount > 3 And Result < _fourthPanel.pctFldKERUncorrected Then Result = _fourthPanel.pctFldKERUncorrected
			If _passCount > 4 And Result < _fifthPanel.pctFldKERUncorrected Then Result = _fifthPanel.pctFldKERUncorrected
			If _passCount > 5 And Result < _sixthPanel.pctFldKERUncorrected Then Result = _sixthPanel.pctFldKERUncorrected
			Return Result
		End Get
	End Property
	''' <summary>
	''' Starts as True and becomes False at the first existing pass whose isKERFldUncorrectedOK is
	''' False; the ElseIf chain stops at that pass. A one-pass zone depends on the first panel
	''' alone.
	''' </summary>
	Public ReadOnly Property ispctFldKERUncorrectedOK() As Boolean
		Get
			'Return whether the uncorrected KER flood is OK in every pass
			Dim Result As Boolean = True
			If Not _firstPanel.isKERFldUncorrectedOK Then
				Result = False
			ElseIf _passCount > 1 And Not _secondPanel.isKERFldUncorrectedOK Then 
				Result = False
			ElseIf _passCount > 2 And Not _thirdPanel.isKERFldUncorrectedOK Then 
				Result = False
			ElseIf _passCount > 3 And Not _fourthPanel.isKERFldUncorrectedOK Then 
				Result = False
			ElseIf _passCount > 4 And Not _fifthPanel.isKERFldUncorrectedOK Then 
				Result = False
			ElseIf _passCount > 5 And Not _sixthPanel.isKERFldUncorrectedOK Then 
				Result = False
			End If
			Return Result
		End Get
	End Property
	''' <summary>
	''' Only the first four panels are compared here, so with five or six passes the fifth and sixth
	''' panels do not affect this result.
	''' </summary>
	Public ReadOnly Property pctFldBCapTR78S() As Double
		Get
			'Return the highest flood from the CCR 78S correlation
			Dim Result As Double = _firstPanel.pctFldBCapTR78S
			If _passCount > 1 And Result < _secondPanel.pctFldBCapTR78S Then Result = _secondPanel.pctFldBCapTR78S
			If _passCount > 2 And Result < _thirdPanel.pctFldBCapTR78S Then Result = _thirdPanel.pctFldBCapTR78S
			If _passCount > 3 And Result < _fourthPanel.pctFldBCapTR78S Then Result = _fourthPanel.pctFldBCapTR78S
			Return Result
		End Get
	End Property
	''' <summary>
	''' Same four-panel limit as pctFldBCapTR78S, here reading pctFldBCapTR150.
	''' </summary>
	Public ReadOnly Property pctFldBCapTR150() As Double
		Get
			'Return the highest flood from the CCR 150 correlation
			Dim Result As Double = _firstPanel.pctFldBCapTR150
			If _passCount > 1 And Result < _secondPanel.pctFldBCapTR150 Then Result = _secondPanel.pctFldBCapTR150
			If _passCount > 2 And Result < _thirdPanel.pctFldBCapTR150 Then Result = _thirdPanel.pctFldBCapTR150
			If _passCount > 3 And Result < _fourthPanel.pctFldBCapTR150 Then Result = _fourthPanel.pctFldBCapTR150
			Return Result
		End Get
	End Property
	''' <summary>
	''' Same four-panel limit, here reading each panel's pctFldSieve.
	''' </summary>
	Public ReadOnly Property pctFldSieve() As Double
		Get
			'Return the highest flood from the Sieve correlation
			Dim Result As Double = _firstPanel.pctFldSieve
			If _passCount > 1 And Result < _secondPanel.pctFldSieve Then Result = _secondPanel.pctFldSieve
			If _passCount > 2 And Result < _thirdPanel.pctFldSieve Then Result = _thirdPanel.pctFldSieve
			If _passCount > 3 And Result < _fourthPanel.pctFldSieve Then Result = _fourthPanel.pctFldSieve
			Return Result
		End Get
	End Property
	''' <summary>
	''' Running maximum over up to six passes, using pctFldWithoutBaffles.
	''' </summary>
	Public ReadOnly Property pctFldWithoutBaffles() As Double
		Get
			'Return the highest flood without baffles
			Dim Result As Double = _firstPanel.pctFldWithoutBaffles
			If _passCount > 1 And Result < _secondPanel.pctFldWithoutBaffles Then Result = _secondPanel.pctFldWithoutBaffles
			If _passCount > 2 And Result < _thirdPanel.pctFldWithoutBaffles Then Result = _thirdPanel.pctFldWithoutBaffles
			If _passCount > 3 And Result < _fourthPanel.pctFldWithoutBaffles Then Result = _fourthPanel.pctFldWithoutBaffles
			If _passCount > 4 And Result < _fifthPanel.pctFldWithoutBaffles Then Result = _fifthPanel.pctFldWithoutBaffles
			If _passCount > 5 And Result < _sixthPanel.pctFldWithoutBaffles Then Result = _sixthPanel.pctFldWithoutBaffles
			Return Result
		End Get
	End Property
	''' <summary>
	''' Running maximum over up to six passes, using pctFldBrandX.
	''' </summary>
	Public ReadOnly Property pctFldBrandX() As Double
		Get
			'Return the highest flood from the CE BrandX correlation
			Dim Result As Double = _firstPanel.pctFldBrandX
			If _passCount > 1 And Result < _secondPanel.pctFldBrandX Then Result = _secondPanel.pctFldBrandX
			If _passCount > 2 And Result < _thirdPanel.pctFldBrandX Then Result = _thirdPanel.pctFldBrandX
			If _passCount > 3 And Result < _fourthPanel.pctFldBrandX Then Result = _fourthPanel.pctFldBrandX
			If _passCount > 4 And Result < _fifthPanel.pctFldBrandX Then Result = _fifthPanel.pctFldBrandX
			If _passCount > 5 And Result < _sixthPanel.pctFldBrandX Then Result = _sixthPanel.pctFldBrandX
			Return Result
		End Get
	End Property
	''' <summary>
	''' Running maximum over up to six passes, using pctFldTriton.
	''' </summary>
	Public ReadOnly Property pctFldTriton() As Double
		Get
			'Return the highest flood from the CE Triton correlation
			Dim Result As Double = _firstPanel.pctFldTriton
			If _passCount > 1 And Result < _secondPanel.pctFldTriton Then Result = _secondPanel.pctFldTriton
			If _passCount > 2 And Result < _thirdPanel.pctFldTriton Then Result = _thirdPanel.pctFldTriton
			If _passCount > 3 And Result < _fourthPanel.pctFldTriton Then Result = _fourthPanel.pctFldTriton
			If _passCount > 4 And Result < _fifthPanel.pctFldTriton Then Result = _fifthPanel.pctFldTriton
			If _passCount > 5 And Result < _sixthPanel.pctFldTriton Then Result = _sixthPanel.pctFldTriton
			Return Result
		End Get
	End Property
	''' <summary>
	''' Running maximum over up to six passes, reading each panel's pctFldVtray.
	''' </summary>
	Public ReadOnly Property pctFldVTray() As Double
		Get
			'Return the highest flood from the VTray correlation
			Dim Result As Double = _firstPanel.pctFldVtray
			If _passCount > 1 And Result < _secondPanel.pctFldVtray Then Result = _secondPanel.pctFldVtray
			If _passCount > 2 And Result < _thirdPanel.pctFldVtray Then Result = _thirdPanel.pctFldVtray
			If _passCount > 3 And Result < _fourthPanel.pctFldVtray Then Result = _fourthPanel.pctFldVtray
			If _passCount > 4 And Result < _fifthPanel.pctFldVtray Then Result = _fifthPanel.pctFldVtray
			If _passCount > 5 And Result < _sixthPanel.pctFldVtray Then Result = _sixthPanel.pctFldVtray
			Return Result
		End Get
	End Property
	''' <summary>
	''' Running maximum over up to six passes, using pctFldProValve.
	''' </summary>
	Public ReadOnly Property pctFldProValve() As Double
		Get
			'Return the highest flood from the Multi-pass ProValve correlation
			Dim Result As Double = _firstPanel.pctFldProValve
			If _passCount > 1 And Result < _secondPanel.pctFldProValve Then Result = _secondPanel.pctFldProValve
			If _passCount > 2 And Result < _thirdPanel.pctFldProValve Then Result = _thirdPanel.pctFldProValve
			If _passCount > 3 And Result < _fourthPanel.pctFldProValve Then Result = _fourthPanel.pctFldProValve
			If _passCount > 4 And Result < _fifthPanel.pctFldProValve Then Result = _fifthPanel.pctFldProValve
			If _passCount > 5 And Result < _sixthPanel.pctFldProValve Then Result = _sixthPanel.pctFldProValve
			Return Result
		End Get
	End Property

	''' <summary>
	''' The largest spray height across the passes, but here each pass is gated on intPasses rather
	''' than _passCount, so the number of panels compared follows that member.
	''' </summary>
	Public ReadOnly Property SprayHt() As Double
		Get
			'Return the highest or worst case (highest) spray height in the zone
			Dim Result As Double = _firstPanel.SprayHt
			If intPasses > 1 And Result < _secondPanel.SprayHt Then Result = _secondPanel.SprayHt
			If intPasses > 2 And Result < _thirdPanel.SprayHt Then Result = _thirdPanel.SprayHt
			If intPasses > 3 And Result < _fourthPanel.SprayHt Then Result = _fourthPanel.SprayHt
			If intPasses > 4 And Result < _fifthPanel.SprayHt Then Result = _fifthPanel.SprayHt
			If intPasses > 5 And Result < _sixthPanel.SprayHt Then Result = _sixthPanel.SprayHt
			Return Result
		End Get
	End Property
End Class
End Namespace
