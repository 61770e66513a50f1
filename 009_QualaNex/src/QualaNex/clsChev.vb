' Stores chevron and mist pad design records and per-index capacity and pressure-drop points,
' exposing them through indexed properties keyed by a design index (intDIndex) or a point index.
' InitChevDesign fills design records in order, and the constructor calls it once, so design 0
' exists on every instance. Device-ID getters either return the stored ID or, when selection is by
' application, prefer the alternative ID and fall back to the base ID. CalcDPInW reads rates and
' fluid properties from a clsLoadings object and hands them, with the resolved device, to the
' pressure-drop calculator. Setters for design fields such as the sigma flag and device IDs raise
' UpdateValues, while the paired ...Set properties store the same field without raising any event.
Option Explicit On
Imports System.Math
Imports AlleRio
Imports VelteRio
Imports System.ComponentModel
Imports QuanoTro
Imports VB = Microsoft.VisualBasic
Imports App.Resources

Namespace QualaNex
Partial Public Class clsChev

   ''' <summary>
   ''' _dpCalculator supplies FSCRIT, which CalcDPInW uses for the whole velocity and
   ''' critical-velocity calculation.
   ''' </summary>
   Private _dpCalculator As New clsChDPCalc
   Private _efficiencyCalculator As New clsEffCalc

   ''' <summary>
   ''' _unitConverter supplies mmHgtoInWCFac and AbsPDropConversionFactor, the only factors the
   ''' pressure-drop properties below use.
   ''' </summary>
   Private _unitConverter As New UConv
   Private _solver As New TrayFunc

   Private _cachedValue As Double
   Public Event UpdateValues As UpdateValuesEventHandler
   Public Event CalculateArea As CalculateAreaEventHandler
   ''' <summary>
   ''' Bounds of 100 and 200 give 101 capacity points (0 to 100) and 201 design records (0 to 200);
   ''' any index outside these throws IndexOutOfRangeException from every indexed property.
   ''' </summary>
   Private _capacityPoints(100) As CalcState
   Private _designs(200) As DesignRecord
   Private _currentPoint As CalcState
   ''' <summary>
   ''' Starts at -1 so that the first InitChevDesign call increments it to 0 and fills record 0.
   ''' </summary>
   Private _designIndex As Short = -1

   ''' <summary>
   ''' Creates design 0 with a default name read from the packed string resources.
   ''' </summary>
   Public Sub New()
      InitChevDesign(StringResources.ReadPackedString(4802))
   End Sub

   ''' <summary>
   ''' Appends the next design record rather than resetting an existing one, so each call advances
   ''' _designIndex by one. New designs start with the sigma model on and every Demister or
   ''' selection flag off.
   ''' </summary>
   Public Sub InitChevDesign(ByVal strDefDesignName As String)
      _designIndex = _designIndex + 1
      With _designs(_designIndex)
         .Initialize()
         .intDesignCode = 0
         .isSigma = True
         .DemisterPlus = False
         .DemisterPlusBase = False
         .DemisterPlusAlt = False
         .SelectionByApplication = False
         .coalescerNotSet = False
      End With
      ' The name is stored under the same index as the record just initialised, which keeps names
      ' and records aligned.
      strDesignName(_designIndex) = strDefDesignName
   End Sub
   ''' <summary>
   ''' Returns the velocity that FSCRIT writes to dblVel and passes back its CV and critical
   ''' velocity through the ByRef arguments. If the load is invalid, the tower area is not positive,
   ''' or the resolved device ID is 0 or less, it returns 0 and leaves CVFtS and VelocityCrFtS as
   ''' the caller passed them. ScaleFactor multiplies both the vapour flow and the entrained liquid
   ''' load, so 1.1 raises both by ten percent before FSCRIT sees them.
   ''' </summary>
   Public Function CalcDPInW( _
                             ByVal Loading As clsLoadings, _
                             ByVal intLIndex As Short, _
                             ByVal intDIndex As Short, _
                             ByVal isMin As Boolean, _
                             ByVal isMax As Boolean, _
                             ByRef CVFtS As Double, _
                             ByRef VelocityCrFtS As Double, _
                             Optional ByVal ScaleFactor As Double = 1) _
                              As Double

      ' Any runtime error jumps to noCalc, which returns whatever the function value holds (0
      ' unless it was already assigned) and keeps the ByRef outputs as set so far.
      On Error GoTo noCalc
      Dim dblr As Double
      With Loading
         Dim dblLVRate As Double
         Dim dblLQRate As Double
         ' isMin and isMax choose which of the loading's rates is returned for point intLIndex,
         ' and the same pair drives both the vapour and liquid rates.
         dblLVRate = .rtVapRate(intLIndex, isMin, isMax)
         dblLQRate = .rtLiqRate(intLIndex, isMin, isMax)
         Dim Am As Double
         Am = .VapVolRateFt3S(intLIndex, StringResources.ReadPackedString(1)) * dblLVRate * ScaleFactor
         Dim Aw As Double
         Aw = Loading.TwrAreaFt2(intLIndex, 0, StringResources.ReadPackedString(1))
         Dim LnTpFt As Double
         LnTpFt = .EntrainedLiquidLoadGpmFt2(intLIndex, dblLVRate, dblLQRate) * ScaleFactor
         Dim dblVel As Double
         Dim dblVelCr As Double
         ' VB's And evaluates both operands, so isValidLoad is always called even when Aw is zero.
         If .isValidLoad(intLIndex, StringResources.ReadPackedString(1)) And Aw > 0 Then
            ' Uses intDeviceID with its default code, so application-based selection decides which
            ' device FSCRIT models.
            If intDeviceID(intDIndex) > 0 Then
               Dim cvfTmp As Double
               Dim dblr1 As Double, dblr2 As Double
               ' dblr, dblr1 and dblr2 only collect FSCRIT outputs that are not used afterward;
               ' dblr goes in with its default value of 0.
               _dpCalculator.FSCRIT(Aw, _
                       dblr, _
                       LnTpFt, _
                       Am, _
                       dblr1, _
                       cvfTmp, _
                       dblr2, _
                       .LiqDensLbFt3(intLIndex, StringResources.ReadPackedString(1)), _
                       .VapDensLbFt3(intLIndex, StringResources.ReadPackedString(1)), _
                       .SurfTension(intLIndex, StringResources.ReadPackedString(1)), _
                       intDeviceID(intDIndex), _
                       intWashingOption(intDIndex), _
                       dblVelCr, _
                       dblVel, _
                       isSigmaModel(intDIndex))
               CalcDPInW = dblVel
               CVFtS = cvfTmp
               ' The critical velocity is divided by the square root of vapour density; for
               ' example, dblVelCr 4 with a density of 4 lb/ft3 gives 2.
               VelocityCrFtS = dblVelCr / Sqrt(.VapDensLbFt3(intLIndex, StringResources.ReadPackedString(1)))

            End If
         End If
      End With
   Exit Function
noCalc:
   End Function

   ''' <summary>
   ''' Default property, so obj(3) reads capacity point 3.
   ''' </summary>
   Default Public Property Capacity(ByVal intIndex As Short) As Double
      Get
         Capacity = _capacityPoints(intIndex).Value01
      End Get
      Set(ByVal Value As Double)
         With _capacityPoints(intIndex)
            .Value01 = Value
            ' A positive value enables the point and raises CalculateArea with the value and 0;
            ' zero or a negative value disables the point and raises no event.
            If Value > 0 Then
               .IsEnabled = True
               RaiseEvent CalculateArea(.Value01, 0)
            Else
               .IsEnabled = False
            End If
         End With
      End Set
   End Property
   ''' <summary>
   ''' Writes the value only, leaving IsEnabled unchanged and raising no event, unlike the Capacity
   ''' setter.
   ''' </summary>
   Public WriteOnly Property CapacitySet(ByVal intIndex As Short) As Double
      Set(ByVal Value As Double)
         _capacityPoints(intIndex).Value01 = Value
      End Set
   End Property
   Public Property isCapacityF(ByVal intIndex As Short) As Boolean
      Get
         isCapacityF = _capacityPoints(intIndex).IsEnabled
      End Get
      Set(ByVal Value As Boolean)
         _capacityPoints(intIndex).IsEnabled = Value
      End Set
   End Property
   ''' <summary>
   ''' The label depends only on the design's sigma flag.
   ''' </summary>
   Public ReadOnly Property strModelx(ByVal intDIndex As Short) As String
      Get
         If isSigmaModel(intDIndex) Then
            strModelx = StringResources.ReadPackedString(10)
         Else
            strModelx = StringResources.ReadPackedString(21)
         End If
      End Get
   End Property
   ''' <summary>
   ''' Same field as isSigmaModel, but without raising UpdateValues.
   ''' </summary>
   Public WriteOnly Property isSigmaModelSet(ByVal intDIndex As Short) As Boolean
      Set(ByVal value As Boolean)
         _designs(intDIndex).isSigma = value
      End Set
   End Property
   Public Property isSigmaModel(ByVal intDIndex As Short) As Boolean
      Get
         isSigmaModel = _designs(intDIndex).isSigma
      End Get
      Set(ByVal Value As Boolean)
         _designs(intDIndex).isSigma = Value
         RaiseEvent UpdateValues()
      End Set
   End Property
   Public ReadOnly Property DPChevMmHg(ByVal intIndex As Short) As Double
      Get
         DPChevMmHg = _capacityPoints(intIndex).Value07
      End Get
   End Property
   ''' <summary>
   ''' Storage is in the mm Hg field Value07, and the inches property converts on each access.
   ''' Setting 2 stores 2 × mmHgtoInWCFac, and reading divides it back to 2.
   ''' </summary>
   Public Property DPChevinW(ByVal intIndex As Short) As Double
      Get
         DPChevinW = DPChevMmHg(intIndex) / _unitConverter.mmHgtoInWCFac
      End Get
      Set(ByVal Value As Double)
         With _capacityPoints(intIndex)
            .Value07 = Value * _unitConverter.mmHgtoInWCFac
         End With
      End Set
   End Property
   Public ReadOnly Property DPMeshMmHg(ByVal intIndex As Short) As Double
      Get
         DPMeshMmHg = _capacityPoints(intIndex).Value08
      End Get
   End Property
   ''' <summary>
   ''' Same round trip as DPChevinW, but using Value08.
   ''' </summary>
   Public Property DPMeshinW(ByVal intIndex As Short) As Double
      Get
         DPMeshinW = DPMeshMmHg(intIndex) / _unitConverter.mmHgtoInWCFac
      End Get
      Set(ByVal Value As Double)
         With _capacityPoints(intIndex)
            .Value08 = Value * _unitConverter.mmHgtoInWCFac
         End With
      End Set
   End Property

   ''' <summary>
   ''' Converts from the mm Hg field with AbsPDropConversionFactor instead of mmHgtoInWCFac, so DPHP
   ''' and DPHPinW use different units.
   ''' </summary>
   Public ReadOnly Property DPHP(ByVal intIndex As Short) As Double
      Get
         DPHP = DPHPMmHg(intIndex) / _unitConverter.AbsPDropConversionFactor
      End Get
   End Property
   Public ReadOnly Property DPHPMmHg(ByVal intIndex As Short) As Double
      Get
         DPHPMmHg = _capacityPoints(intIndex).Value09
      End Get
   End Property
   ''' <summary>
   ''' Same round trip as DPChevinW, but using Value09.
   ''' </summary>
   Public Property DPHPinW(ByVal intIndex As Short) As Double
      Get
         DPHPinW = DPHPMmHg(intIndex) / _unitConverter.mmHgtoInWCFac
      End Get
      Set(ByVal Value As Double)
         With _capacityPoints(intIndex)
            .Value09 = Value * _unitConverter.mmHgtoInWCFac
         End With
      End Set
   End Property

   ''' <summary>
   ''' Same scheme as DPHP, but using Value10.
   ''' </summary>
   Public ReadOnly Property DPHC(ByVal intIndex As Short) As Double
      Get
         DPHC = DPHCMmHg(intIndex) / _unitConverter.AbsPDropConversionFactor
      End Get
   End Property
   Public ReadOnly Property DPHCMmHg(ByVal intIndex As Short) As Double
      Get
         DPHCMmHg = _capacityPoints(intIndex).Value10
      End Get
   End Property
   Public Property DPHCinW(ByVal intIndex As Short) As Double
      Get
         DPHCinW = DPHCMmHg(intIndex) / _unitConverter.mmHgtoInWCFac
      End Get
      Set(ByVal Value As Double)
         With _capacityPoints(intIndex)
            .Value10 = Value * _unitConverter.mmHgtoInWCFac
         End With
      End Set
   End Property

   ''' <summary>
   ''' intCode can force the base or alternative application device. Otherwise, with application
   ''' selection, the alternative ID is used only when that option is chosen and nonzero. For
   ''' example, Alternative with an alternative ID of 0 falls back to the base ID, and without
   ''' application selection the stored intDevID is returned.
   ''' </summary>
   Public Property intDeviceID(ByVal intDIndex As Short, _
                        Optional ByVal intCode As Short = 0) As Short
      Get
         Dim intID As Short = 0
         Select Case intCode
            Case enumGetValueOption.BaseDevice
               intID = intBaseApplicationDeviceID(intDIndex)
            Case enumGetValueOption.AlternativeDevice
               intID = intAlternativeApplicationDeviceID(intDIndex)
            Case Else
               If isSelectionByApplication(intDIndex) Then
                  If intApplicationOptionID(intDIndex) = enumDMApplicationOptionID.Alternative Then
                     intID = intAlternativeApplicationDeviceID(intDIndex)
                  End If
                  If intID = 0 Then
                     intID = intBaseApplicationDeviceID(intDIndex)
                  End If
               Else
                  intID = _designs(intDIndex).intDevID
               End If
         End Select
         intDeviceID = intID
      End Get
      Set(ByVal Value As Short)
         ' Only intDevID changes, so while application selection is on, the default getter keeps
         ' returning the base or alternative ID regardless of this value.
         With _designs(intDIndex)
            .intDevID = Value
         End With
         RaiseEvent UpdateValues()
      End Set
   End Property
   Public WriteOnly Property intDeviceIDSet(ByVal intDIndex As Short) As Short
      Set(ByVal value As Short)
         With _designs(intDIndex)
            .intDevID = value
         End With
      End Set
   End Property


   ''' <summary>
   ''' Despite its name, this property reads and writes the stored mist pad ID and raises no event.
   ''' </summary>
   Public Property intMPDeviceIDSet(ByVal intDIndex As Short) As Short
      Get
         intMPDeviceIDSet = _designs(intDIndex).intMPDevID
      End Get
      Set(ByVal value As Short)
         _designs(intDIndex).intMPDevID = value
      End Set
   End Property

   ''' <summary>
   ''' intLIndex matters only in the Preseparator case, where it picks the loading point for the
   ''' diameter comparison.
   ''' </summary>
   Public Property intMPDeviceID(ByVal intDIndex As Short, _
                        ByVal intLIndex As Short, _
                        ByVal intCode As Short) As Short
      Get
         Dim intID As Short
         Select Case intCode
            Case enumGetValueOption.BaseDevice
               intID = intMPBaseDeviceID(intDIndex)
            Case enumGetValueOption.AlternativeDevice
               intID = intMPAltDeviceID(intDIndex)
            Case enumMPOption.Preseparator
               intID = intMPPreseparatorDeviceID(intDIndex)
               If isCoalescer(intDIndex) Then
                  If isPreseparator(intDIndex) Then 'see if the dp for the preseparator gives a rate below the coalescer rate - if so -use the coalescer option
                     ' The coalescer device replaces the preseparator only when the design is both
                     ' coalescer and preseparator and DiamAt99P exceeds DiamAt99C at this loading
                     ' point.
                     If Me.DiamAt99P(intLIndex) > Me.DiamAt99C(intLIndex) Then
                        intID = Me.intMPCoalescerDeviceID(intDIndex)
                     End If
                  End If
               End If
            Case Else
               ' The Else branch resets intID to 0, so a missing alternative ID falls through to
               ' the base ID.
               intID = 0
               If isSelectionByApplication(intDIndex) Then
                  If intApplicationOptionID(intDIndex) = enumDMApplicationOptionID.Alternative Then
                     intID = intMPAltDeviceID(intDIndex)
                  End If
                  If intID = 0 Then
                     intID = intMPBaseDeviceID(intDIndex)
                  End If
               Else
                  intID = _designs(intDIndex).intMPDevID
               End If
         End Select
         intMPDeviceID = intID
      End Get
      Set(ByVal Value As Short)
         With _designs(intDIndex)
            .intMPDevID = Value
         End With
         RaiseEvent UpdateValues()
      End Set
   End Property

   Public WriteOnly Property intMPBaseDeviceIDSet(ByVal intDIndex As Short) As Short
      Set(ByVal Value As Short)
         _designs(intDIndex).intMPBDevID = Value
      End Set
   End Property
   Public Property intMPBaseDeviceID(ByVal intDIndex As Short) As Short
      Get
         intMPBaseDeviceID = _designs(intDIndex).intMPBDevID
      End Get
      Set(ByVal Value As Short)
         With _designs(intDIndex)
            .intMPBDevID = Value
         End With
         RaiseEvent UpdateValues()
      End Set
   End Property

   Public WriteOnly Property intMPAltDeviceIDSet(ByVal intDIndex As Short) As Short
      Set(ByVal Value As Short)
         _designs(intDIndex).intMPAltDevID = Value
      End Set
   End Property
   Public Property intMPAltDeviceID(ByVal intDIndex As Short) As Short
      Get
         intMPAltDeviceID = _designs(intDIndex).intMPAltDevID
      End Get
      Set(ByVal Value As Short)
         With _designs(intDIndex)
            .intMPAltDevID = Value
         End With
         RaiseEvent UpdateValues()
      End Set
   End Property

   Public WriteOnly Property intMPPreseparatorDeviceIDSet(ByVal intDIndex As Short) As Short
      Set(ByVal Value As Short)
         _designs(intDIndex).intMPPSDevID = Value
      End Set
   End Property

   ''' <summary>
   ''' A stored ID of 0 or less reads back as StandardMesh, so this getter never returns 0; the
   ''' coalescer getter below does the same.
   ''' </summary>
   Public Property intMPPreseparatorDeviceID(ByVal intDIndex As Short) As Short
      Get
         If _designs(intDIndex).intMPPSDevID > 0 Then
            intMPPreseparatorDeviceID = _designs(intDIndex).intMPPSDevID
         Else
            intMPPreseparatorDeviceID = enumMistPadDevice.StandardMesh
         End If
      End Get
      Set(ByVal Value As Short)
         With _designs(intDIndex)
            .intMPPSDevID = Value
         End With
         RaiseEvent UpdateValues()
      End Set
   End Property

   Public WriteOnly Property intMPCoalescerDeviceIDSet(ByVal intDIndex As Short) As Short
      Set(ByVal Value As Short)
         _designs(intDIndex).intMPCoalDevID = Value
      End Set
   End Property

   Public Property intMPCoalescerDeviceID(ByVal intDIndex As Short) As Short
      Get
         If _designs(intDIndex).intMPCoalDevID > 0 Then
            intMPCoalescerDeviceID = _designs(intDIndex).intMPCoalDevID
         Else
            intMPCoalescerDeviceID = enumMistPadDevice.StandardMesh
         End If
      End Get
      Set(ByVal Value As Short)
         With _designs(intDIndex)
            .intMPCoalDevID = Value
         End With
         RaiseEvent UpdateValues()
      End Set
   End Property

   ''' <summary>
   ''' The parameter is a device ID, not a design index; IDs outside the listed devices all share
   ''' one fallback name.
   ''' </summary>
   Public ReadOnly Property strMPDeviceName(ByVal intDeviceID As Short) As String
      Get
         Select Case intDeviceID
            Case enumMistPadDevice.CVane
               strMPDeviceName = StringResources.ReadPackedString(32)
            Case enumMistPadDevice.CoalescingPlates
               strMPDeviceName = StringResources.ReadPackedString(41)
            Case enumMistPadDevice.HCSquare
               strMPDeviceName = StringResources.ReadPackedString(48)
            Case enumMistPadDevice.HCTriangular
               strMPDeviceName = StringResources.ReadPackedString(55)
            Case enumMistPadDevice.TypeV
               strMPDeviceName = StringResources.ReadPackedString(62)
            Case enumMistPadDevice.Conventional
               strMPDeviceName = StringResources.ReadPackedString(71)
            Case enumMistPadDevice.SGauzeFibers
               strMPDeviceName = StringResources.ReadPackedString(78)
            Case Else
               strMPDeviceName = StringResources.ReadPackedString(85)
         End Select
      End Get
   End Property

   ''' <summary>
   ''' Gives the listed devices positions 1 to 7 in the same order as strMPDeviceName, and 0 for
   ''' anything else.
   ''' </summary>
   Public ReadOnly Property intMPDeviceIndex(ByVal intDeviceID As Short) As Short
      Get
         Select Case intDeviceID
            Case enumMistPadDevice.CVane
               intMPDeviceIndex = 1
            Case enumMistPadDevice.CoalescingPlates
               intMPDeviceIndex = 2
            Case enumMistPadDevice.HCSquare
               intMPDeviceIndex = 3
            Case enumMistPadDevice.HCTriangular
               intMPDeviceIndex = 4
            Case enumMistPadDevice.TypeV
               intMPDeviceIndex = 5
            Case enumMistPadDevice.Conventional
               intMPDeviceIndex = 6
            Case enumMistPadDevice.SGauzeFibers
               intMPDeviceIndex = 7
            Case Else
               intMPDeviceIndex = 0
         End Select
      End Get
   End Property

   Public ReadOnly Property strProductCategory(ByVal intDevID As Short) As String
      Get
         ' Takes a device ID and classifies it through intChevCategoryID before choosing the
         ' label.
         Select Case intChevCategoryID(intDevID)
            Case enumChevrons.Chevron
               strProductCategory = StringResources.ReadPackedString(92)
            Case enumChevrons.Peakon
               strProductCategory = StringResources.ReadPackedString(111)
            Case enumChevrons.HiCapacity
               strProductCategory = StringResources.ReadPackedString(128)
            Case enumChevrons.HookHat
               ' Device 66 falls inside the HookHat range (60 to 72) and gets its own label,
               ' distinct from the rest of that category.
               If intDevID = 66 Then
                  strProductCategory = StringResources.ReadPackedString(149)
               Else
                  strProductCategory = StringResources.ReadPackedString(164)
               End If
            Case enumChevrons.SimpleBaffle
               strProductCategory = StringResources.ReadPackedString(179)
            Case enumChevrons.ModularNew
               strProductCategory = StringResources.ReadPackedString(202)
            Case Else
               strProductCategory = StringResources.ReadPackedString(219)
         End Select
      End Get
   End Property

   Public ReadOnly Property strWashingOptionx(ByVal intDIndex As Short) As String
      Get
         ' Only washing options 1 to 5 have labels; any other value uses resource 219, the same
         ' fallback that strProductCategory uses.
         Select Case intWashingOption(intDIndex)
            Case 1
               strWashingOptionx = StringResources.ReadPackedString(222)
            Case 2
               strWashingOptionx = StringResources.ReadPackedString(249)
            Case 3
               strWashingOptionx = StringResources.ReadPackedString(282)
            Case 4
               strWashingOptionx = StringResources.ReadPackedString(317)
            Case 5
               strWashingOptionx = StringResources.ReadPackedString(352)
            Case Else
               strWashingOptionx = StringResources.ReadPackedString(219)
         End Select
      End Get
   End Property

   Public ReadOnly Property intCategoryIDx(ByVal intDIndex As Short, _
                        Optional ByVal intCode As Short = 0) As Short
      Get
         ' Resolves the design's device first, with the same intCode rules as intDeviceID, and
         ' then classifies it.
         intCategoryIDx = Me.intChevCategoryID(intDeviceID(intDIndex, intCode))
      End Get
   End Property

   ''' <summary>
   ''' Maps device IDs to categories by fixed ranges. For example, 45 gives Chevron, 112 gives
   ''' HiCapacity while 111 gives Peakon, and 59, 88 and 114 fall in gaps and give 0.
   ''' </summary>
   Public Function intChevCategoryID(ByVal intDevID As Short) As Short
      Dim intID As Short
      Select Case intDevID
            Case 1 To 27, 40 To 51, 55 To 58, 76 To 79, 90 To 92
            intID = enumChevrons.Chevron
            Case 100 To 111, 115 To 126
            intID = enumChevrons.Peakon
            Case 28 To 39, 52 To 54, 112 To 113
            intID = enumChevrons.HiCapacity
            Case 60 To 72
            intID = enumChevrons.HookHat
            Case 80 To 87
            intID = enumChevrons.SimpleBaffle
            Case 200, 201
            intID = enumChevrons.ModularNew
         Case Else
            intID = 0
      End Select
      intChevCategoryID = intID
   End Function

End Class
End Namespace
