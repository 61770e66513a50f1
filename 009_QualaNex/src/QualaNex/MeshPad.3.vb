' Exposes the mesh-pad values of one design, picked by intDIndex into _designSettings, in display
' units: getters convert the stored value with a _unitConversion factor and setters apply the
' inverse before storing. At the centre is MeshThicknessMx, which works out the total pad
' thickness from TraySpacing, from the zone thicknesses flagged as fixed, or from a default, and
' passes the result to ApplyMeshThickness on every read. The zone-thickness setters keep the zone
' values and the total in step, with IsSloped marking the total itself as user-set
' (isMeshThicknessFx reads and writes that same flag). Most setters end by raising
' CalculateResults so listeners recompute after each edit.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Windows.Forms
Imports AlleRio
Imports VelteRio
Imports QuanoTro
Imports KGKOYSupport

Namespace QualaNex
Partial Public Class MeshPad

#Region "Mesh Entries"
	''' <summary>
	''' The stored value is divided by TwrDiaConversionFactor for display and multiplied back on
	''' set, so with the factor unchanged a set followed by a get returns the same number.
	''' </summary>
	Public Property Zone3FiberDiaX(ByVal intDIndex As Short) As Double
		Get
			Zone3FiberDiaX = _designSettings(intDIndex).MeshZone.FiberDiaM / _unitConversion.TwrDiaConversionFactor
		End Get
		Set(ByVal Value As Double)
			_designSettings(intDIndex).MeshZone.FiberDiaM = Value * _unitConversion.TwrDiaConversionFactor
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	''' <summary>
	''' The getter scales the stored value by SmallDimConversionFactor and by 1000, and the setter
	''' divides by both, so the two are exact inverses; with a factor of 1, a stored 0.05 reads as
	''' 50. The Zone2 and Zone3 versions below do the same on OutletZone and MeshZone.
	''' </summary>
	Public Property Zone1NoOfLayersOfMeshX(ByVal intDIndex As Short) As Double
		Get
			Zone1NoOfLayersOfMeshX = _designSettings(intDIndex).InletZone.NoOfLayersOfMeshPMMThickness * _unitConversion.SmallDimConversionFactor * 1000
		End Get
		Set(ByVal Value As Double)
			_designSettings(intDIndex).InletZone.NoOfLayersOfMeshPMMThickness = Value / 1000 / _unitConversion.SmallDimConversionFactor
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	Public Property Zone2NoOfLayersOfMeshX(ByVal intDIndex As Short) As Double
		Get
			Zone2NoOfLayersOfMeshX = _designSettings(intDIndex).OutletZone.NoOfLayersOfMeshPMMThickness * _unitConversion.SmallDimConversionFactor * 1000
		End Get
		Set(ByVal Value As Double)
			_designSettings(intDIndex).OutletZone.NoOfLayersOfMeshPMMThickness = Value / 1000 / _unitConversion.SmallDimConversionFactor
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	Public Property Zone3NoOfLayersOfMeshX(ByVal intDIndex As Short) As Double
		Get
			Zone3NoOfLayersOfMeshX = _designSettings(intDIndex).MeshZone.NoOfLayersOfMeshPMMThickness * _unitConversion.SmallDimConversionFactor * 1000
		End Get
		Set(ByVal Value As Double)
			_designSettings(intDIndex).MeshZone.NoOfLayersOfMeshPMMThickness = Value / 1000 / _unitConversion.SmallDimConversionFactor
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	''' <summary>
	''' Densities use VapDensityConversionFactor, dividing on read and multiplying on write; every
	''' wire and fiber density property in this region follows that rule.
	''' </summary>
	Public Property Zone1WireDensX(ByVal intDIndex As Short) As Double
		Get
			Zone1WireDensX = _designSettings(intDIndex).InletZone.WireDensKgM3 / _unitConversion.VapDensityConversionFactor
		End Get
		Set(ByVal Value As Double)
			_designSettings(intDIndex).InletZone.WireDensKgM3 = Value * _unitConversion.VapDensityConversionFactor
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	Public Property Zone2WireDensX(ByVal intDIndex As Short) As Double
		Get
			Zone2WireDensX = _designSettings(intDIndex).OutletZone.WireDensKgM3 / _unitConversion.VapDensityConversionFactor
		End Get
		Set(ByVal Value As Double)
			_designSettings(intDIndex).OutletZone.WireDensKgM3 = Value * _unitConversion.VapDensityConversionFactor
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	Public Property Zone3WireDensX(ByVal intDIndex As Short) As Double
		Get
			Zone3WireDensX = _designSettings(intDIndex).MeshZone.WireDensKgM3 / _unitConversion.VapDensityConversionFactor
		End Get
		Set(ByVal Value As Double)
			_designSettings(intDIndex).MeshZone.WireDensKgM3 = Value * _unitConversion.VapDensityConversionFactor
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	Public Property Zone1FiberDensX(ByVal intDIndex As Short) As Double
		Get
			Zone1FiberDensX = _designSettings(intDIndex).InletZone.FiberDensKgM3 / _unitConversion.VapDensityConversionFactor
		End Get
		Set(ByVal Value As Double)
			_designSettings(intDIndex).InletZone.FiberDensKgM3 = Value * _unitConversion.VapDensityConversionFactor
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	Public Property Zone2FiberDensX(ByVal intDIndex As Short) As Double
		Get
			Zone2FiberDensX = _designSettings(intDIndex).OutletZone.FiberDensKgM3 / _unitConversion.VapDensityConversionFactor
		End Get
		Set(ByVal Value As Double)
			_designSettings(intDIndex).OutletZone.FiberDensKgM3 = Value * _unitConversion.VapDensityConversionFactor
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	Public Property Zone3FiberDensX(ByVal intDIndex As Short) As Double
		Get
			Zone3FiberDensX = _designSettings(intDIndex).MeshZone.FiberDensKgM3 / _unitConversion.VapDensityConversionFactor
		End Get
		Set(ByVal Value As Double)
			_designSettings(intDIndex).MeshZone.FiberDensKgM3 = Value * _unitConversion.VapDensityConversionFactor
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	''' <summary>
	''' A millimetre view of the MeshThicknessMx total, so reading it also runs that getter's
	''' ApplyMeshThickness call.
	''' </summary>
	Public ReadOnly Property MeshThicknessMMx(ByVal intDIndex As Short) As Double
		Get
			MeshThicknessMMx = MeshThicknessMx(intDIndex) * 1000
		End Get
	End Property
	
	''' <summary>
	''' A positive total is marked as user-set (IsSloped True) unless a zone already flagged as
	''' fixed would conflict with it; zero or a negative value clears the mark.
	''' </summary>
	Public Property MeshThicknessX(ByVal intDIndex As Short) As Double
		Get
			MeshThicknessX = MeshThicknessMx(intDIndex) / _unitConversion.SmallDimConversionFactor
		End Get
		Set(ByVal Value As Double)
			' The flag is cleared first so that ApplyMeshThickness runs with the total unmarked,
			' and it is set again below only when the new value is positive.
			_designSettings(intDIndex).IsSloped = False
			ApplyMeshThickness(intDIndex, Value * _unitConversion.SmallDimConversionFactor)
			If Value > 0 Then
				_designSettings(intDIndex).IsSloped = True
				
				' With one zone the inlet zone is the whole pad, so it takes the total just
				' applied, read back through the MeshThicknessMx getter.
				If intNoOfZonesx(intDIndex) = 1 Then
					_designSettings(intDIndex).InletZone.MeshThicknessMx = MeshThicknessMx(intDIndex)
				Else
					' When any zone thickness is already fixed, the total is left unmarked, so
					' those zone values keep precedence over the new total.
					If _designSettings(intDIndex).InletZone.isMeshThicknessF Or _designSettings(intDIndex).OutletZone.isMeshThicknessF Then _designSettings(intDIndex).IsSloped = False
					
					If intNoOfZonesx(intDIndex) = 3 Then
						If _designSettings(intDIndex).MeshZone.isMeshThicknessF Then _designSettings(intDIndex).IsSloped = False
					End If
				End If
			Else
				_designSettings(intDIndex).IsSloped = False
			End If
			
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	''' <summary>
	''' The total pad thickness in stored units. Reading it has side effects, because the result is
	''' always passed to ApplyMeshThickness, so callers that read it several times, as the zone
	''' setters do, re-apply the value each time.
	''' </summary>
	Public Property MeshThicknessMx(ByVal intDIndex As Short) As Double
		Get
			Dim i As Short
			Dim i1 As Short
			Dim i2 As Short
			Dim Hold As Short
			Dim MeshThickness As Double
			
			
			' A user-set total (IsSloped) or a ValveCount other than 2 takes TraySpacing directly
			' instead of summing the zones.
			If _designSettings(intDIndex).ValveCount <> 2 Or _designSettings(intDIndex).IsSloped Then
				
				' Zero means no thickness is stored, so a default picked by PassCount is used,
				' scaled by MtoInCFac.
				If _designSettings(intDIndex).TraySpacing = 0 Then
					
					MeshThickness = DefaultMeshThickness(_designSettings(intDIndex).PassCount) * _unitConversion.MtoInCFac
				Else
					MeshThickness = _designSettings(intDIndex).TraySpacing
				End If
			Else
				' ValveCount is 2 and the total is not user-set: start from TraySpacing and
				' replace it with the zone sum only when every zone in use is flagged fixed.
				MeshThickness = _designSettings(intDIndex).TraySpacing
				
				' For example, three zones of 0.05, 0.05 and 0.1, all flagged fixed, give 0.2; if
				' any flag in the chain is off, the TraySpacing value stays.
				If _designSettings(intDIndex).InletZone.isMeshThicknessF Then
					If intNoOfZonesx(intDIndex) = 1 Then
						MeshThickness = _designSettings(intDIndex).InletZone.MeshThicknessMx
					Else
						If _designSettings(intDIndex).OutletZone.isMeshThicknessF Then
							If intNoOfZonesx(intDIndex) = 2 Then
								MeshThickness = _designSettings(intDIndex).InletZone.MeshThicknessMx + _designSettings(intDIndex).OutletZone.MeshThicknessMx
							Else
								If _designSettings(intDIndex).MeshZone.isMeshThicknessF Then
									MeshThickness = _designSettings(intDIndex).InletZone.MeshThicknessMx + _designSettings(intDIndex).OutletZone.MeshThicknessMx + _designSettings(intDIndex).MeshZone.MeshThicknessMx
								End If
							End If
						End If
					End If
				End If
				
				' With nothing stored and no fixed zones to sum, StdStyleNumbers fills Hold, which
				' picks the default thickness; only Hold is read afterwards.
				If MeshThickness = 0 Then
					StdStyleNumbers(intDIndex, Hold, i, i1, i2)
					MeshThickness = DefaultMeshThickness(Hold) * _unitConversion.MtoInCFac
				End If
			End If
			
			' Applied on every path before returning, whichever branch produced the value.
			ApplyMeshThickness(intDIndex, MeshThickness)
			MeshThicknessMx = MeshThickness
		End Get
		Set(ByVal Value As Double)
			' Unlike MeshThicknessX, this setter neither reconciles the zones nor raises
			' CalculateResults; MeshThicknessIn wraps it and raises the event.
			_designSettings(intDIndex).IsSloped = False
			ApplyMeshThickness(intDIndex, Value)
			If Value > 0 Then _designSettings(intDIndex).IsSloped = True
		End Set
	End Property
	
	''' <summary>
	''' Inch view: the getter divides by MtoInCFac and the setter multiplies, going through
	''' MeshThicknessMx so IsSloped follows its positive-value rule.
	''' </summary>
	Public Property MeshThicknessIn(ByVal intDIndex As Short) As Double
		Get
			MeshThicknessIn = MeshThicknessMx(intDIndex) / _unitConversion.MtoInCFac
		End Get
		Set(ByVal Value As Double)
			MeshThicknessMx(intDIndex) = Value * _unitConversion.MtoInCFac
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	''' <summary>
	''' Reads and writes IsSloped directly; setting it neither recomputes anything nor raises
	''' CalculateResults.
	''' </summary>
	Public Property isMeshThicknessFx(ByVal intDIndex As Short) As Boolean
		Get
			isMeshThicknessFx = _designSettings(intDIndex).IsSloped
		End Get
		Set(ByVal Value As Boolean)
			_designSettings(intDIndex).IsSloped = Value
		End Set
	End Property
	
	''' <summary>
	''' With one zone the inlet thickness is the total, so the getter defers to MeshThicknessX, and
	''' through it to the MeshThicknessMx write-back.
	''' </summary>
	Public Property Zone1MeshThicknessX(ByVal intDIndex As Short) As Double
		Get
			If intNoOfZonesx(intDIndex) = 1 Then
				Zone1MeshThicknessX = MeshThicknessX(intDIndex)
			Else
				Zone1MeshThicknessX = _designSettings(intDIndex).InletZone.MeshThicknessMx / _unitConversion.SmallDimConversionFactor
			End If
		End Get
		Set(ByVal Value As Double)
			Dim ZnTx As Double
			Dim Zone2M As Double
			Dim Zone3M As Double
			
			
			ZnTx = Value * _unitConversion.SmallDimConversionFactor
			
			' Stored first; the branches below then reconcile the other zones and the total with
			' it.
			_designSettings(intDIndex).InletZone.MeshThicknessMx = ZnTx
			
			Select Case intNoOfZonesx(intDIndex)
				
				Case 1
					_designSettings(intDIndex).IsSloped = False
					ApplyMeshThickness(intDIndex, ZnTx)
				' Two zones: depending on which value is fixed, either the outlet takes up what
				' the inlet leaves or the total changes.
				Case 2
					_designSettings(intDIndex).OutletZone.isPctVolFractionF = False
					Zone2M = _designSettings(intDIndex).OutletZone.MeshThicknessMx
					' With the outlet fixed, the total can no longer be user-set, so it becomes
					' inlet plus outlet.
					If _designSettings(intDIndex).OutletZone.isMeshThicknessF Then
						_designSettings(intDIndex).IsSloped = False
						ApplyMeshThickness(intDIndex, ZnTx + Zone2M)
					Else
						' With the total fixed and the outlet free, the outlet absorbs the
						' difference: a total of 0.3 and an inlet of 0.1 give an outlet of 0.2. An
						' inlet of 0.4 cannot fit, so the total is released and the outlet is set
						' to 0 and flagged fixed.
						If _designSettings(intDIndex).IsSloped Then
							If MeshThicknessMx(intDIndex) >= ZnTx Then
								_designSettings(intDIndex).OutletZone.MeshThicknessMx = MeshThicknessMx(intDIndex) - ZnTx
								_designSettings(intDIndex).OutletZone.isMeshThicknessF = False
							Else
								_designSettings(intDIndex).IsSloped = False
								_designSettings(intDIndex).OutletZone.MeshThicknessMx = 0
								_designSettings(intDIndex).OutletZone.isMeshThicknessF = True
							End If
						Else
							' Neither is fixed: the total becomes the sum, and the captured outlet
							' value is stored again afterwards, so the outlet keeps its earlier
							' value whatever ApplyMeshThickness did to it.
							ApplyMeshThickness(intDIndex, ZnTx + Zone2M)
							_designSettings(intDIndex).OutletZone.MeshThicknessMx = Zone2M
						End If
					End If
				' Three zones: if both other zones are fixed, the total becomes the sum;
				' otherwise, with a user-set total, the single free zone absorbs the remainder.
				Case 3
					_designSettings(intDIndex).OutletZone.isPctVolFractionF = False
					_designSettings(intDIndex).MeshZone.isPctVolFractionF = False
					Zone2M = _designSettings(intDIndex).OutletZone.MeshThicknessMx
					Zone3M = _designSettings(intDIndex).MeshZone.MeshThicknessMx
					If _designSettings(intDIndex).OutletZone.isMeshThicknessF And _designSettings(intDIndex).MeshZone.isMeshThicknessF Then
						_designSettings(intDIndex).IsSloped = False
						ApplyMeshThickness(intDIndex, ZnTx + Zone2M + Zone3M)
					Else
						If _designSettings(intDIndex).IsSloped Then
							' Outlet fixed and mesh zone free: the mesh zone gets total minus
							' inlet minus outlet, for example 0.3 minus 0.1 minus 0.05 gives 0.15.
							' If that would be negative, the total is released and the mesh zone
							' is zeroed and flagged fixed.
							If _designSettings(intDIndex).OutletZone.isMeshThicknessF Then
								If MeshThicknessMx(intDIndex) >= ZnTx + Zone2M Then
									_designSettings(intDIndex).MeshZone.MeshThicknessMx = MeshThicknessMx(intDIndex) - ZnTx - Zone2M
									_designSettings(intDIndex).MeshZone.isMeshThicknessF = False
								Else
									_designSettings(intDIndex).IsSloped = False
									_designSettings(intDIndex).MeshZone.MeshThicknessMx = 0
									_designSettings(intDIndex).MeshZone.isMeshThicknessF = True
								End If
							ElseIf (_designSettings(intDIndex).MeshZone.isMeshThicknessF) Then
								' The mirror case: with the mesh zone fixed, the outlet takes
								' total minus inlet minus mesh zone, and the same release applies
								' when that would be negative.
								If MeshThicknessMx(intDIndex) >= ZnTx + Zone3M Then
									_designSettings(intDIndex).OutletZone.MeshThicknessMx = MeshThicknessMx(intDIndex) - ZnTx - Zone3M
									_designSettings(intDIndex).OutletZone.isMeshThicknessF = False
								Else
									_designSettings(intDIndex).IsSloped = False
									_designSettings(intDIndex).OutletZone.MeshThicknessMx = 0
									_designSettings(intDIndex).OutletZone.isMeshThicknessF = True
								End If
							Else
								' With neither other zone fixed, one remainder cannot be split
								' between two unknowns, so the total is released and becomes the
								' plain sum.
								_designSettings(intDIndex).IsSloped = False
								ApplyMeshThickness(intDIndex, ZnTx + Zone2M + Zone3M)
								_designSettings(intDIndex).OutletZone.MeshThicknessMx = Zone2M
								_designSettings(intDIndex).MeshZone.MeshThicknessMx = Zone3M
							End If
						Else
							' The total is not user-set, so it becomes the sum of all three, and
							' the two captured zone values are stored again after
							' ApplyMeshThickness.
							ApplyMeshThickness(intDIndex, ZnTx + Zone2M + Zone3M)
							_designSettings(intDIndex).OutletZone.MeshThicknessMx = Zone2M
							_designSettings(intDIndex).MeshZone.MeshThicknessMx = Zone3M
						End If
					End If
			End Select
			' Raised once, after whichever branch ran, the one-zone case included.
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	''' <summary>
	''' Mirrors Zone1MeshThicknessX with the inlet and outlet roles swapped.
	''' </summary>
	Public Property Zone2MeshThicknessX(ByVal intDIndex As Short) As Double
		Get
			Zone2MeshThicknessX = _designSettings(intDIndex).OutletZone.MeshThicknessMx / _unitConversion.SmallDimConversionFactor
		End Get
		Set(ByVal Value As Double)
			Dim ZnTx As Double
			Dim Zone1M As Double
			Dim Zone3M As Double
			
			ZnTx = Value * _unitConversion.SmallDimConversionFactor
			Zone1M = _designSettings(intDIndex).InletZone.MeshThicknessMx
			_designSettings(intDIndex).OutletZone.MeshThicknessMx = ZnTx
			
			
			' Only two- and three-zone layouts have a case here; with any other zone count, only
			' the outlet value is stored before the event is raised.
			Select Case intNoOfZonesx(intDIndex)
				
				Case 2
					_designSettings(intDIndex).InletZone.isPctVolFractionF = False
					If _designSettings(intDIndex).InletZone.isMeshThicknessF Then
						_designSettings(intDIndex).IsSloped = False
						ApplyMeshThickness(intDIndex, ZnTx + Zone1M)
					Else
						If _designSettings(intDIndex).IsSloped Then
							' For example, a total of 0.3 and an outlet of 0.12 give an inlet of
							' 0.18; an outlet larger than the total releases the total and zeroes
							' and fixes the inlet.
							If MeshThicknessMx(intDIndex) >= ZnTx Then
								_designSettings(intDIndex).InletZone.MeshThicknessMx = MeshThicknessMx(intDIndex) - ZnTx
								_designSettings(intDIndex).InletZone.isMeshThicknessF = False
							Else
								_designSettings(intDIndex).IsSloped = False
								_designSettings(intDIndex).InletZone.MeshThicknessMx = 0
								_designSettings(intDIndex).InletZone.isMeshThicknessF = True
							End If
						Else
							ApplyMeshThickness(intDIndex, ZnTx + Zone1M)
							_designSettings(intDIndex).InletZone.MeshThicknessMx = Zone1M
						End If
					End If
				Case 3
					_designSettings(intDIndex).InletZone.isPctVolFractionF = False
					_designSettings(intDIndex).MeshZone.isPctVolFractionF = False
					
					Zone3M = _designSettings(intDIndex).MeshZone.MeshThicknessMx
					' With the inlet and mesh zone both fixed, the total becomes the sum of all
					' three and is no longer user-set.
					If _designSettings(intDIndex).InletZone.isMeshThicknessF And _designSettings(intDIndex).MeshZone.isMeshThicknessF Then
						_designSettings(intDIndex).IsSloped = False
						ApplyMeshThickness(intDIndex, ZnTx + Zone1M + Zone3M)
					Else
						If _designSettings(intDIndex).IsSloped Then
							If _designSettings(intDIndex).InletZone.isMeshThicknessF Then
								' The free mesh zone absorbs total minus outlet minus inlet, or is
								' zeroed and fixed when that would be negative.
								If MeshThicknessMx(intDIndex) >= ZnTx + Zone1M Then
									_designSettings(intDIndex).MeshZone.MeshThicknessMx = MeshThicknessMx(intDIndex) - ZnTx - Zone1M
									_designSettings(intDIndex).MeshZone.isMeshThicknessF = False
								Else
									_designSettings(intDIndex).IsSloped = False
									_designSettings(intDIndex).MeshZone.MeshThicknessMx = 0
									_designSettings(intDIndex).MeshZone.isMeshThicknessF = True
								End If
							ElseIf (_designSettings(intDIndex).MeshZone.isMeshThicknessF) Then
								' The free inlet absorbs total minus outlet minus mesh zone under
								' the same rule.
								If MeshThicknessMx(intDIndex) >= ZnTx + Zone3M Then
									_designSettings(intDIndex).InletZone.MeshThicknessMx = MeshThicknessMx(intDIndex) - ZnTx - Zone3M
									_designSettings(intDIndex).InletZone.isMeshThicknessF = False
								Else
									_designSettings(intDIndex).IsSloped = False
									_designSettings(intDIndex).InletZone.MeshThicknessMx = 0
									_designSettings(intDIndex).InletZone.isMeshThicknessF = True
								End If
							Else
								_designSettings(intDIndex).IsSloped = False
								ApplyMeshThickness(intDIndex, ZnTx + Zone1M + Zone3M)
								_designSettings(intDIndex).InletZone.MeshThicknessMx = Zone1M
								_designSettings(intDIndex).MeshZone.MeshThicknessMx = Zone3M
							End If
						Else
							ApplyMeshThickness(intDIndex, ZnTx + Zone1M + Zone3M)
							_designSettings(intDIndex).InletZone.MeshThicknessMx = Zone1M
							_designSettings(intDIndex).MeshZone.MeshThicknessMx = Zone3M
						End If
					End If
			End Select
			RaiseEvent CalculateResults()
		End Set
	End Property
	
	''' <summary>
	''' The setter has no zone-count check, so it always applies the three-zone rules to the inlet
	''' and outlet.
	''' </summary>
	Public Property Zone3MeshThicknessX(ByVal intDIndex As Short) As Double
		Get
			Zone3MeshThicknessX = _designSettings(intDIndex).MeshZone.MeshThicknessMx / _unitConversion.SmallDimConversionFactor
		End Get
		Set(ByVal Value As Double)
			Dim Zone1M As Double
			Dim Zone2M As Double
			Dim ZnTx As Double
			
			ZnTx = Value * _unitConversion.SmallDimConversionFactor
			Zone1M = _designSettings(intDIndex).InletZone.MeshThicknessMx
			Zone2M = _designSettings(intDIndex).OutletZone.MeshThicknessMx
			_designSettings(intDIndex).MeshZone.MeshThicknessMx = ZnTx
			'Not sure why but N No of Layers or %Air seem to get cleared
			_designSettings(intDIndex).InletZone.isPctVolFractionF = False
			_designSettings(intDIndex).OutletZone.isPctVolFractionF = False
			
			' With the inlet and outlet both fixed, the total is rebuilt as the sum, for example
			' 0.05 + 0.05 + 0.1 = 0.2, and is no longer user-set.
			If _designSettings(intDIndex).InletZone.isMeshThicknessF And _designSettings(intDIndex).OutletZone.isMeshThicknessF Then
				_designSettings(intDIndex).IsSloped = False
				ApplyMeshThickness(intDIndex, ZnTx + Zone1M + Zone2M)
			Else
				If _designSettings(intDIndex).IsSloped Then
					If _designSettings(intDIndex).InletZone.isMeshThicknessF Then
						' The outlet is free, so it takes total minus mesh zone minus inlet; a
						' total that is too small releases it and zeroes and fixes the outlet.
						If MeshThicknessMx(intDIndex) >= ZnTx + Zone1M Then
							_designSettings(intDIndex).OutletZone.MeshThicknessMx = MeshThicknessMx(intDIndex) - ZnTx - Zone1M
							_designSettings(intDIndex).OutletZone.isMeshThicknessF = False
						Else
							_designSettings(intDIndex).IsSloped = False
							_designSettings(intDIndex).OutletZone.MeshThicknessMx = 0
							_designSettings(intDIndex).OutletZone.isMeshThicknessF = True
						End If
					ElseIf (_designSettings(intDIndex).OutletZone.isMeshThicknessF) Then
						' The inlet is free and absorbs total minus mesh zone minus outlet under
						' the same rule.
						If MeshThicknessMx(intDIndex) >= ZnTx + Zone2M Then
							_designSettings(intDIndex).InletZone.MeshThicknessMx = MeshThicknessMx(intDIndex) - ZnTx - Zone2M
							_designSettings(intDIndex).InletZone.isMeshThicknessF = False
						Else
							_designSettings(intDIndex).IsSloped = False
							_designSettings(intDIndex).InletZone.MeshThicknessMx = 0
							_designSettings(intDIndex).InletZone.isMeshThicknessF = True
						End If
					Else
						' With both inlet and outlet free the remainder cannot be assigned, so the
						' total is released and becomes the sum.
						_designSettings(intDIndex).IsSloped = False
						ApplyMeshThickness(intDIndex, ZnTx + Zone1M + Zone2M)
						_designSettings(intDIndex).InletZone.MeshThicknessMx = Zone1M
						_designSettings(intDIndex).OutletZone.MeshThicknessMx = Zone2M
					End If
				Else
					' The total is not user-set, so it grows to the sum, and the captured inlet
					' and outlet values are put back after ApplyMeshThickness.
					ApplyMeshThickness(intDIndex, ZnTx + Zone1M + Zone2M)
					_designSettings(intDIndex).InletZone.MeshThicknessMx = Zone1M
					_designSettings(intDIndex).OutletZone.MeshThicknessMx = Zone2M
				End If
			End If
			RaiseEvent CalculateResults()
		End Set
	End Property
#End Region
End Class
End Namespace
