' Holds the inputs and results of fiber bed designs: myFBEDParam keeps up to 201 designs, index 0
' being the edited design and 1 to mintTotalDesigns saved copies, and myFBResults keeps up to 101
' result zones. Geometry and material getters return a user override when its IsSet flag is on,
' otherwise a per-device default from a Select Case table, and convert stored base units to user,
' inch or English units through UConv. The device ID is stored directly or derived from
' application, service and option lookups. Setters raise Calculate, and name-keyed methods copy,
' save and rename design slots, which InitFbedDesign must create first.
Option Strict Off
Option Explicit On

Imports System.Math
Imports VelteRio
Imports QualaNex
Imports App.Resources

Namespace QualaNex
Partial Public Class clsFBED
    '*********************************************************************************
    '***                   FIBER BED DESIGN DEFINITIONS                            ***
    '*********************************************************************************
    Private Structure DesignData
        ''' <summary>
        ''' Each ...Value field pairs with an ...IsSet flag: getters return the Value only while the
        ''' flag is true and otherwise fall back to a device default, so clearing the flag leaves
        ''' the old Value in place but ignored. CopyFbedDesign and DeleteDesign0 always handle a
        ''' pair together.
        ''' </summary>
        Dim ElementOdValue As Double
        Dim ElementOdIsSet As Boolean
        Dim ElementHtValue As Double
        Dim ElementHtIsSet As Boolean
        Dim InnerElementOdValue As Double
        Dim InnerElementOdIsSet As Boolean
        Dim InnerElementHtValue As Double
        Dim InnerElementHtIsSet As Boolean
        Dim TwrDiaMeters As Double
        Dim MistLoadMgM3 As Double
        Dim BedDensValue As Double
        Dim BedDensIsSet As Boolean
        Dim BedThickValue As Double
        Dim BedThickIsSet As Boolean
        Dim FiberDiaValue As Double
        Dim FiberDiaIsSet As Boolean
        ''' <summary>
        ''' Zero or negative counts read back as 1 through the intBaseNoOfElements,
        ''' intAlt1NoOfElementsX and intAlt2NoOfElementsX getters, so a fresh slot whose fields are
        ''' all 0 behaves as a single element.
        ''' </summary>
        Dim BaseNoOfElements As Short
        Dim Alt1NoOfElements As Short
        Dim Alt2NoOfElements As Short
        ''' <summary>
        ''' Zero means no product: most default tables return 0 for it, and SetDeviceID refuses to
        ''' store it, so only a new slot, DeleteDesign0 or a copy from a slot holding 0 brings it
        ''' back to 0.
        ''' </summary>
        Dim DeviceId As Short
        Dim IsModel As Boolean
        Dim IsForwardFlow As Boolean
        Dim IsBarrier As Boolean
        Dim IsConcentric As Boolean
        ''' <summary>
        ''' When true, intDeviceID derives the device from ApplicationId, ServiceId and
        ''' IsImpactionCylinder instead of DeviceId, with ApplicationOptionId choosing the first
        ''' alternative (1), the second alternative (2) or the base device (any other value).
        ''' </summary>
        Dim IsSelectionByApplication As Boolean
        Dim ApplicationId As Short
        Dim IsImpactionCylinder As Boolean
        Dim ServiceId As Short
        Dim ApplicationOptionId As Short
        ''' <summary>
        ''' DesignName is the key that SaveDesign, RenameDesign and GetDesignIndex match on with
        ''' exact string comparison; SaveDesign and GetDesignIndex stop at the first matching slot,
        ''' while RenameDesign changes every match.
        ''' </summary>
        Dim DesignName As String
        Dim OldDesignId As Short
        ''' <summary>
        ''' Left unallocated until AllocateNoteLines runs; CopyFbedDesign, DeleteDesign0 and
        ''' DesignNoteLine index into it, so a slot not created through InitFbedDesign has no array
        ''' to write to.
        ''' </summary>
        Dim NoteLines() As String

        Public Sub AllocateNoteLines()
            ' ReDim with upper bound 10 gives eleven elements, 0 to 10, and discards any previous
            ' notes; the copy, clear and isDesignNote loops cover 0 to 9 only, while
            ' DesignNoteLine accepts any index up to 10.
            ReDim NoteLines(10)
        End Sub
    End Structure

    '*** calculated results for each zone
    Private Structure ZoneData
        ''' <summary>
        ''' Raw fields are filled through the ...Eng, ...FtS, FBVelFtMin1, DPinW and EffAreaFt2
        ''' setters, which multiply by a conversion factor; the user-unit getters divide the same
        ''' raw value by a different UConv factor, so the raw value is the common base between the
        ''' display units.
        ''' </summary>
        Dim DpRaw As Double
        Dim FbVelocityRaw As Double
        Dim GasVelocityARaw As Double
        Dim GasVelocityOuterRaw As Double
        Dim GasVelocityInnerRaw As Double
        Dim GasVelocityGlobalRaw As Double
        Dim FsFbVelocityRaw As Double
        Dim FsVelocityOutRaw As Double
        Dim FsVelocityOutInnerRaw As Double
        Dim EffAreaRaw As Double
        ''' <summary>
        ''' Efficiency and the DiamAt... fields are stored and returned without any conversion.
        ''' </summary>
        Dim Efficiency As Double
        Dim DiamAt100Mic As Double
        Dim DiamAt99Mic As Double
        Dim DiamAt90Mic As Double
        Dim DiamAt50Mic As Double
        Dim DiamAt10Mic As Double
    End Structure

    '*******************************************************************************
    Private DPCalc As clsFBDPCalc '*** Class of calculater of main pressure drop for FB
    Private EffCalc As clsEffCalc '*** Class of efficiency calculations
    '***
    Private UConv As UConv '*** class of unit converter - conversion functions from SI to Eng.Units

    Public Event UpdateValues() '*** event for update user afterer change values
    ''' <summary>
    ''' Most setters raise this only when design index 0 changes, while the user-unit setters
    ''' BedDensX, ElementHtx, InnerElementHtX, ElementODx and BedThickX raise it for any index.
    ''' </summary>
    Public Event Calculate() '*** event for calculations

    '*** results for each zone
    Private myFBResults(100) As ZoneData
    '*** paramaters for this design (own application data)
    Private myFBEDParam(200) As DesignData
    ''' <summary>
    ''' Highest occupied slot index in myFBEDParam rather than a count: -1 before the constructor
    ''' runs InitFbedDesign, 0 with only the edited design, and N once N designs have been saved.
    ''' </summary>
    Private mintTotalDesigns As Short
    '*******************************************************************************

    '*******************************************************************************
    '*** init design : sets the name and create design list for progressing project
    '*******************************************************************************
    Sub New()
        MyBase.New()

        '*** set number of designs to zero
        DPCalc = New clsFBDPCalc()
        EffCalc = New clsEffCalc()
        UConv = New VelteRio.UConv()
        ' Starting at -1 makes the first InitFbedDesign call increment to 0, so the constructor
        ' fills slot 0 rather than slot 1.
        mintTotalDesigns = -1
        ' Slot 0 starts with the packed default name; SaveDesign compares slot 0's name with the
        ' same resource string to decide whether the design is still unsaved, and DeleteDesign0
        ' restores it.
        Call InitFbedDesign(StringResources.ReadPackedString(4802))
    End Sub

    '*************************************************************************
    '*** Init design
    '*************************************************************************

    Sub InitFbedDesign(ByVal strDefDesignName As String)
        ' The increment comes before use, so the new design takes the next free slot; for example
        ' with mintTotalDesigns = 3 the new design goes to slot 4. No bound check is made here;
        ' SaveDesign refuses to call it once the count passes 199, which keeps its calls within
        ' the array's upper bound of 200.
        mintTotalDesigns = mintTotalDesigns + 1 '*** set design ID as 1 for the first design // 0 for base
        ' Allocating the notes array here is what makes a slot usable: CopyFbedDesign writes into
        ' the target's NoteLines element by element and would fail on an unallocated array.
        myFBEDParam(mintTotalDesigns).AllocateNoteLines()
        ' Writes through the strDesignName property, which goes straight to DesignName of the same
        ' slot.
        strDesignName(mintTotalDesigns) = strDefDesignName
    End Sub

    '*****************************************************************************
    '*** device ID
    '*****************************************************************************
    Default Public Property intDeviceID(ByVal intDIndex As Short) As Short
        Get
            '*** before the application will be selected the DeviceID equal 0
            '*** if the device is speicified by applicatin the BaseApplicationDeviceID will be returned
            '*** if the device is indicate by device ID then device ID will be returned
            Dim ApplicationDeviceID As Short = 0

            ' A negative design index returns 0 (no product) without reading any slot, so an index
            ' of -1 cannot cause an out-of-range read here.
            If (intDIndex >= 0) Then
                ' In application mode the option picks the lookup: 2 asks
                ' int2ndAlternativeApplicationDeviceID, 1 asks intAlternativeApplicationDeviceID,
                ' and any other value goes straight to the base lookup.
                If (isSelectionByApplication(intDIndex)) Then
                    '*** if Model xxx is not indicate then return Base device ID
                    '*** by Application implementation
                    If intApplicationOptionIDx(intDIndex) = 2 Then
                        ApplicationDeviceID = int2ndAlternativeApplicationDeviceID(intDIndex)
                    ElseIf (intApplicationOptionIDx(intDIndex) = 1) Then
                        ApplicationDeviceID = intAlternativeApplicationDeviceID(intDIndex)
                    End If
                    ' Alternatives return 0 where the application and service have none, and this
                    ' falls back to the base device. Example: ApplicationId 1, ServiceId 1,
                    ' IsImpactionCylinder true and option 1 gives 0 from the alternative lookup,
                    ' so the base lookup's 16 is returned.
                    If ApplicationDeviceID = 0 Then
                        ApplicationDeviceID = intBaseApplicationDeviceID(intDIndex)
                    End If
                Else '*** if the device is indicate by device ID
                    ' Direct mode returns the stored DeviceId, which is 0 until SetDeviceID stores
                    ' a non-zero value.
                    ApplicationDeviceID = myFBEDParam(intDIndex).DeviceId
                End If
            End If
            intDeviceID = ApplicationDeviceID
        End Get
        Set(ByVal Value As Short)
            ' SetDeviceID ignores 0, but Calculate is still raised for slot 0 even when nothing
            ' was stored or the ID was unchanged.
            Call SetDeviceID(intDIndex, Value)
            If intDIndex = 0 Then RaiseEvent Calculate()
        End Set
    End Property

    '*****************************************************************************
    '*** product name
    '*****************************************************************************
    Public ReadOnly Property strProductName(ByVal intDevID As Short) As String
        Get
            ' Starts empty so IDs without a case, 0 included, return an empty string; each of 1 to
            ' 21 reads a different packed resource string.
            strProductName = ""
            Select Case intDevID
                Case 1
                    strProductName = StringResources.ReadPackedString(8118)
                Case 2
                    strProductName = StringResources.ReadPackedString(8141)
                Case 3
                    strProductName = StringResources.ReadPackedString(8164)
                Case 4
                    strProductName = StringResources.ReadPackedString(8187)
                Case 21
                    strProductName = StringResources.ReadPackedString(8210)
                Case 5
                    strProductName = StringResources.ReadPackedString(8233)
                Case 6
                    strProductName = StringResources.ReadPackedString(8256)
                Case 7
                    strProductName = StringResources.ReadPackedString(8271)
                Case 8
                    strProductName = StringResources.ReadPackedString(8286)
                Case 9
                    strProductName = StringResources.ReadPackedString(8305)
                Case 10
                    strProductName = StringResources.ReadPackedString(8320)
                Case 11
                    strProductName = StringResources.ReadPackedString(8335)
                Case 12
                    strProductName = StringResources.ReadPackedString(8350)
                Case 13
                    strProductName = StringResources.ReadPackedString(8369)
                Case 14
                    strProductName = StringResources.ReadPackedString(8384)
                Case 15
                    strProductName = StringResources.ReadPackedString(8397)
                Case 16
                    strProductName = StringResources.ReadPackedString(8436)
                Case 17
                    strProductName = StringResources.ReadPackedString(8465)
                Case 20
                    strProductName = StringResources.ReadPackedString(8474)
                Case 18
                    strProductName = StringResources.ReadPackedString(8489)
                Case 19
                    strProductName = StringResources.ReadPackedString(8510)
            End Select
        End Get
    End Property


    '*****************************************************************************
    '*** efficiency
    '*****************************************************************************
    Public Property Efficiency(ByVal intIndex As Short) As Double
        Get
            Efficiency = myFBResults(intIndex).Efficiency
        End Get
        Set(ByVal Value As Double)
            myFBResults(intIndex).Efficiency = Value
        End Set
    End Property

    '*****************************************************************************
    '*** Number Of Elements
    '*****************************************************************************
    Public ReadOnly Property intNoOfElements(ByVal intDIndex As Short) As Short
        Get
            ' Starts at 1 so a negative design index reports a single element.
            Dim intReturnValue As Short = 1
            If (intDIndex >= 0) Then
                If (Me.isSelectionByApplication(intDIndex)) Then
                    ' Option 2 uses the second-alternative count, 1 the first-alternative count,
                    ' and any other option the base count; direct device mode always uses the base
                    ' count. Each of these getters turns a stored count of 0 or less into 1.
                    If intApplicationOptionIDx(intDIndex) = 2 Then
                        intReturnValue = intAlt2NoOfElementsX(intDIndex)
                    ElseIf (intApplicationOptionIDx(intDIndex) = 1) Then
                        '*** single or double elements
                        intReturnValue = intAlt1NoOfElementsX(intDIndex)
                    Else
                        intReturnValue = intBaseNoOfElements(intDIndex)
                    End If
                Else '*** by device ID
                    intReturnValue = intBaseNoOfElements(intDIndex)
                End If
            End If
            intNoOfElements = intReturnValue
        End Get
    End Property

    '*****************************************************************************
    '*** BaseNumber Of Elements
    '*****************************************************************************
    Public Property intBaseNoOfElements(ByVal intDIndex As Short) As Short
        Get
            ' Treats an unset or non-positive count as 1, so a freshly created slot whose field is
            ' 0 still reports one element.
            If myFBEDParam(intDIndex).BaseNoOfElements > 0 Then
                intBaseNoOfElements = myFBEDParam(intDIndex).BaseNoOfElements
            Else
                intBaseNoOfElements = 1
            End If
        End Get
        Set(ByVal Value As Short)
            ' Non-positive values are ignored and the previous count stays; Calculate is still
            ' raised for slot 0 below. The two alternative-count setters follow the same pattern.
            If Value > 0 Then
                myFBEDParam(intDIndex).BaseNoOfElements = Value
            End If
            If intDIndex = 0 Then RaiseEvent Calculate()
        End Set
    End Property

    '*****************************************************************************
    '*** Numbers 1 Of Elements
    '*****************************************************************************
    Public Property intAlt1NoOfElementsX(ByVal intDIndex As Short) As Short
        Get
            ' Same rule as intBaseNoOfElements: a stored 0 or less reads as 1.
            If myFBEDParam(intDIndex).Alt1NoOfElements > 0 Then
                intAlt1NoOfElementsX = myFBEDParam(intDIndex).Alt1NoOfElements
            Else
                intAlt1NoOfElementsX = 1
            End If
        End Get
        Set(ByVal Value As Short)
            If Value > 0 Then
                myFBEDParam(intDIndex).Alt1NoOfElements = Value
            End If
            If intDIndex = 0 Then RaiseEvent Calculate()
        End Set
    End Property

    '*****************************************************************************
    '*** Numbers 2 Of Elements
    '*****************************************************************************
    Public Property intAlt2NoOfElementsX(ByVal intDIndex As Short) As Short
        Get
            If myFBEDParam(intDIndex).Alt2NoOfElements > 0 Then
                intAlt2NoOfElementsX = myFBEDParam(intDIndex).Alt2NoOfElements
            Else
                intAlt2NoOfElementsX = 1
            End If
        End Get
        Set(ByVal Value As Short)
            If Value > 0 Then
                myFBEDParam(intDIndex).Alt2NoOfElements = Value
            End If
            If intDIndex = 0 Then RaiseEvent Calculate()
        End Set
    End Property

    '*****************************************************************************
    '*** Bed Density  in lb/ft^3
    '*****************************************************************************
    Public ReadOnly Property BedDensLbFt3x(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            ' Both directions go through KgM3toLbFt3CFac: BedDensKgM3x builds its default by
            ' multiplying the lb/ft^3 table value by it and this divides it back out, so an unset
            ' density returns the table value, e.g. 12.0 for device 6, up to floating-point
            ' rounding.
            BedDensLbFt3x = BedDensKgM3x(intDIndex, intDevID) / UConv.KgM3toLbFt3CFac
        End Get
    End Property

    '*****************************************************************************
    '***Default Bed Density in lb/ft^3
    '*****************************************************************************
    Public ReadOnly Property DefaultBedDensLbFt3(ByVal intDevID As Short) As Double
        Get
            ' IDs not listed, including 0, return 0, which flows through BedDensKgM3x and BedDensX
            ' as a zero density.
            Select Case intDevID
                Case 16 '*** 1000AV
                    DefaultBedDensLbFt3 = 4.2 '*** unconfirmed value - source mail 09.08.07
                Case 15 '*** 200AV, 200A
                    DefaultBedDensLbFt3 = 6.0 '*** unconfirmed value - source mail 09.08.07
                Case 1, 2, 3, 4, 5, 18, 21 '*** AP,AS, BP, B, CP, CS 
                    '*** standard filters use a white polyspun bag blended 50% polyester and 50% polyethylene.
                    '*** The bed density calculations should be done at 10.7lbs/ft^3.
                    DefaultBedDensLbFt3 = 10.7
                Case 6, 10, 14 '*** 100A, 100A3, 100HD
                    DefaultBedDensLbFt3 = 12.0
                Case 7, 11 '*** 100HL, 100HL3
                    DefaultBedDensLbFt3 = 13.0
                Case 8, 12 '*** 125HL3
                    DefaultBedDensLbFt3 = 13.5 '*** unconfirmed value - source mail 09.08.07
                Case 9, 13 '*** 150HL, 150HL3
                    DefaultBedDensLbFt3 = 14.0
                Case 17, 20 '*** 30A, 30A3
                    DefaultBedDensLbFt3 = 29.0
                Case 19 '*** 5A
                    DefaultBedDensLbFt3 = 5.8
                Case Else
                    DefaultBedDensLbFt3 = 0.0
            End Select
        End Get
    End Property

    '*****************************************************************************
    '*** bed density in kg/m3
    '*****************************************************************************

    Public Property BedDensKgM3x(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            '*** if by selection D1/ A/ 1
            '*** if by Device ID - get ID and get selection
            If isBedDensFx(intDIndex) Then
                '*** if already set
                BedDensKgM3x = myFBEDParam(intDIndex).BedDensValue
            Else
                ' The default uses the intDevID argument, so the same slot can report different
                ' defaults for different device IDs while its flag is clear.
                BedDensKgM3x = DefaultBedDensLbFt3(intDevID) * UConv.KgM3toLbFt3CFac
            End If
        End Get
        Set(ByVal Value As Double)

            ' A value is kept as an override only when positive and different from the default of
            ' the slot's stored DeviceId, not the intDevID argument. Setting exactly that default,
            ' 0 or a negative value clears the flag, and the getter then recomputes the default;
            ' for device 6 that is 12.0 times KgM3toLbFt3CFac.
            If Value > 0.0# And Value <> DefaultBedDensLbFt3(myFBEDParam(intDIndex).DeviceId) * UConv.KgM3toLbFt3CFac Then
                myFBEDParam(intDIndex).BedDensValue = Value
                myFBEDParam(intDIndex).BedDensIsSet = True
            Else
                ' BedDensValue is left untouched here; only the flag decides whether it is read.
                myFBEDParam(intDIndex).BedDensIsSet = False
            End If
        End Set
    End Property
    '*****************************************************************************
    '*** Bed Density  in user unit
    '*****************************************************************************
    Public Property BedDensX(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            ' LiqDensityConversionFactor maps between the stored kg/m^3 value and the user's
            ' density unit; the setter multiplies by it and the getter divides, so a set value
            ' reads back unchanged unless it cleared the override.
            BedDensX = BedDensKgM3x(intDIndex, intDevID) / UConv.LiqDensityConversionFactor
        End Get
        Set(ByVal Value As Double)
            Me.BedDensKgM3x(intDIndex, intDevID) = Value * UConv.LiqDensityConversionFactor
            ' Unlike the count and flag setters, this raises Calculate for every design index, not
            ' only 0.
            RaiseEvent Calculate()
        End Set
    End Property

    '*****************************************************************************
    '*** Bag Length in x  without change the dim
    '*****************************************************************************
    Public Property ElementHtx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            ' Derived from ElementHtMx, so an unset height shows the device default converted into
            ' the user's height unit.
            ElementHtx = ElementHtMx(intDIndex, intDevID) / UConv.HeightConversionFactor '*** from m to user unit
        End Get
        Set(ByVal Value As Double)
            ' The converted value passes through ElementHtMx's setter, so entering the default
            ' height in user units clears the override rather than storing it, provided the
            ' conversion reproduces the exact default value.
            Me.ElementHtMx(intDIndex, intDevID) = Value * UConv.HeightConversionFactor '*** from user unit to m
            RaiseEvent Calculate()
        End Set
    End Property

    '*****************************************************************************
    '*** Default Bag Length in x  without change the dim
    '*****************************************************************************
    Public ReadOnly Property DefaultElementHtIn(ByVal intDevID As Short) As Double
        Get
            ' 0 gives 0; device 14 gives 66 in, devices 15, 16, 17 and 20 give 65 in, and every
            ' other ID, including ones without a product name, gives 120 in.
            Select Case intDevID
                Case 0 '***NO PRODUCT SELECTED'
                    DefaultElementHtIn = 0.0#
                Case 14 '*** 100HD
                    DefaultElementHtIn = 66.0#

                Case 15, 16, 17, 20 ' '*** 1000AV, 200AV, 200A, 30A
                    DefaultElementHtIn = 65.0#
                Case Else
                    DefaultElementHtIn = 120.0#
            End Select
        End Get
    End Property

    '*****************************************************************************
    '*** Bag Length in inches
    '*****************************************************************************
    Public ReadOnly Property ElementHtInx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            ' MtoInCFac multiplies inches into the stored length in ElementHtMx and divides it
            ' back here, so an unset height round-trips to its table value; e.g. device 14 reads
            ' back as 66 in.
            ElementHtInx = Me.ElementHtMx(intDIndex, intDevID) / UConv.MtoInCFac '*** from m to inch
        End Get
    End Property


    '*****************************************************************************
    '*** Bag Length  in m
    '*****************************************************************************
    Public Property ElementHtMx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            '*** if by selection D1/ A/ 1
            '*** if by Device ID - get ID and get selection
            If isElementHtFx(intDIndex) Then
                '*** if already set
                ElementHtMx = myFBEDParam(intDIndex).ElementHtValue
            Else
                ' The default is the inch table value times MtoInCFac, taken for the intDevID
                ' argument.
                ElementHtMx = DefaultElementHtIn(intDevID) * UConv.MtoInCFac
            End If
        End Get
        Set(ByVal Value As Double)

            ' Same override rule as bed density: positive and unequal to the default of the slot's
            ' stored DeviceId sets the flag; otherwise the flag is cleared and ElementHtValue kept
            ' but ignored.
            If Value > 0.0# And Value <> DefaultElementHtIn(myFBEDParam(intDIndex).DeviceId) * UConv.MtoInCFac Then
                myFBEDParam(intDIndex).ElementHtValue = Value
                myFBEDParam(intDIndex).ElementHtIsSet = True
            Else
                myFBEDParam(intDIndex).ElementHtIsSet = False
            End If
        End Set
    End Property

    '*****************************************************************************
    '*** to kno if the bag conc. dLength fixed
    '*****************************************************************************
    Public ReadOnly Property isElementHtFx(ByVal intDIndex As Short) As Boolean
        Get
            isElementHtFx = myFBEDParam(intDIndex).ElementHtIsSet
        End Get
    End Property

    '*****************************************************************************
    '*** Inner Bag Length in x  without change the dim
    '*****************************************************************************
    Public Property InnerElementHtX(ByVal intDIndex As Short) As Double
        Get
            ' Goes through InnerElementHtMx, so an inner height that was never set shows the outer
            ' element height in user units; the setter raises Calculate for any index.
            InnerElementHtX = InnerElementHtMx(intDIndex) / UConv.HeightConversionFactor '*** from m to user unit
        End Get
        Set(ByVal Value As Double)
            Me.InnerElementHtMx(intDIndex) = Value * UConv.HeightConversionFactor '*** from user unit to m
            RaiseEvent Calculate()
        End Set
    End Property

    '*****************************************************************************
    '*** Inner Bag Length in inches
    '*****************************************************************************
    Public ReadOnly Property InnerElementHtInX(ByVal intDIndex As Short) As Double
        Get
            ' Non-concentric designs report 0 in inches even when an inner height is stored, while
            ' InnerElementHtX and InnerElementHtMx still return the stored or inherited height.
            If isConcentricX(intDIndex) Then
                InnerElementHtInX = InnerElementHtMx(intDIndex) / UConv.MtoInCFac '*** from m to inch
            Else
                InnerElementHtInX = 0.0
            End If
        End Get
    End Property


    '*****************************************************************************
    '*** Inner Bag Length  in m
    '*****************************************************************************
    Public Property InnerElementHtMx(ByVal intDIndex As Short) As Double
        Set(ByVal Value As Double)
            ' The inner height is an override only when positive and different from the current
            ' outer height for the stored DeviceId; entering the outer height clears the flag, and
            ' the getter then follows any later change to the outer height.
            If Value > 0.0# And Value <> Me.ElementHtMx(intDIndex, myFBEDParam(intDIndex).DeviceId) Then
                myFBEDParam(intDIndex).InnerElementHtValue = Value
                myFBEDParam(intDIndex).InnerElementHtIsSet = True
            Else
                myFBEDParam(intDIndex).InnerElementHtIsSet = False
            End If
        End Set
        Get
            '*** if by selection D1/ A/ 1
            '*** if by Device ID - get ID and get selection
            If isInnerElementHtFx(intDIndex) Then
                '*** if already set
                InnerElementHtMx = myFBEDParam(intDIndex).InnerElementHtValue
            Else
                ' The fallback reads ElementHtMx with the slot's own DeviceId, so it returns
                ' either the outer override or the outer device default.
                InnerElementHtMx = Me.ElementHtMx(intDIndex, myFBEDParam(intDIndex).DeviceId)
            End If
        End Get
    End Property

    Public ReadOnly Property isInnerElementHtFx(ByVal intDIndex As Short) As Boolean
        Get
            isInnerElementHtFx = myFBEDParam(intDIndex).InnerElementHtIsSet
        End Get
    End Property

    '*****************************************************************************
    '*** Bag Diameter  in x  without change the dim
    '*****************************************************************************
    Public Property ElementODx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            ' TwrDiaConversionFactor is applied to the element diameter in both directions, so
            ' element diameters display in the same unit as the tower diameter.
            ElementODx = ElementODMx(intDIndex, intDevID) / UConv.TwrDiaConversionFactor '*** from mm to twr  dia
        End Get
        Set(ByVal Value As Double)
            ' Goes through ElementODMx's setter, so a converted value equal to the default
            ' diameter clears the override; Calculate is raised for any index.
            Me.ElementODMx(intDIndex, intDevID) = Value * UConv.TwrDiaConversionFactor '*** from twr dia to mm
            RaiseEvent Calculate()
        End Set
    End Property

    '*****************************************************************************
    '*** Bag Diameter  in x  without change the dim
    '****************************************************************************
    Public ReadOnly Property DefaultElementODIn(ByVal intDevID As Short) As Double
        Get
            ' 0 (no product) returns 0 before isICStyle is asked; the five IDs isICStyle
            ' recognises get 30 in and every other ID 24 in.
            If intDevID = 0 Then DefaultElementODIn = 0.0# : Exit Property '*** NO PRODUCT SPECIFIED

            If isICStyle(intDevID) Then
                DefaultElementODIn = 30.0#
            Else
                DefaultElementODIn = 24.0#
            End If

        End Get
    End Property

    '*****************************************************************************
    '*** Bag Diameter  in inches
    '******************************************************************************
    Public ReadOnly Property ElementODInx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            ' Unset diameters read back as the table value, e.g. 30 for device 15 and 24 for
            ' device 1, since ElementODMx multiplies by the same MtoInCFac this divides by.
            ElementODInx = ElementODMx(intDIndex, intDevID) / UConv.MtoInCFac '*** from m to st inch
        End Get
    End Property

    '*****************************************************************************
    '*** Bag Diameter  in m
    '******************************************************************************
    Public Property ElementODMx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            '*** if by selection D1/ A/ 1
            '*** if by Device ID - get ID and get selection
            If isElementODFx(intDIndex) Then
                '*** if already set
                ElementODMx = myFBEDParam(intDIndex).ElementOdValue
            Else
                ' The default uses the intDevID argument; only the setter looks at the stored
                ' DeviceId.
                ElementODMx = DefaultElementODIn(intDevID) * UConv.MtoInCFac
            End If
        End Get
        Set(ByVal Value As Double)

            ' Override rule as for height and density: any non-positive entry, or exactly the
            ' stored device's default, clears the flag and restores the inch table default.
            If Value > 0.0# And Value <> DefaultElementODIn(myFBEDParam(intDIndex).DeviceId) * UConv.MtoInCFac Then
                myFBEDParam(intDIndex).ElementOdValue = Value
                myFBEDParam(intDIndex).ElementOdIsSet = True
            Else
                myFBEDParam(intDIndex).ElementOdIsSet = False
            End If
        End Set
    End Property

    '******************************************************************************
    '*** to kno if the bag conc. dia fixed
    '******************************************************************************
    Public ReadOnly Property isElementODFx(ByVal intDIndex As Short) As Boolean
        Get
            isElementODFx = myFBEDParam(intDIndex).ElementOdIsSet
        End Get
    End Property


    '*****************************************************************************
    '*** conc. Bag Diameter  in x  without change the dim
    '******************************************************************************
    Public ReadOnly Property InnerElementODx(ByVal intDIndex As Short) As Double
        Get
            ' No concentric check here, unlike InnerElementODInx, so a stored inner diameter shows
            ' even when isConcentricX is false.
            InnerElementODx = InnerElementODMx(intDIndex) / UConv.TwrDiaConversionFactor '*** from m to twr dia
        End Get
    End Property

    '*****************************************************************************
    '*** conc. Bag Diameter  in inches
    '******************************************************************************
    Public ReadOnly Property InnerElementODInx(ByVal intDIndex As Short) As Double
        Get
            ' Non-concentric designs report 0 in inches regardless of any stored inner diameter.
            If isConcentricX(intDIndex) Then
                InnerElementODInx = InnerElementODMx(intDIndex) / UConv.MtoInCFac '*** from m to st inch
            Else
                InnerElementODInx = 0.0
            End If
        End Get
    End Property

    '*****************************************************************************
    '*** conc. Bag Diameter  in m
    '******************************************************************************
    Public Property InnerElementODMx(ByVal intDIndex As Short) As Double
        Get
            '*** if by selection D1/ A/ 1
            If isInnerElementODFx(intDIndex) Then '*** by selection
                '*** if already set
                InnerElementODMx = myFBEDParam(intDIndex).InnerElementOdValue
            Else
                ' There is no device table for the inner diameter, so without an override it is 0.
                InnerElementODMx = 0.0# '*** in by device or selection it is 0
            End If
        End Get
        Set(ByVal Value As Double)
            ' Any positive value is stored, even one equal to the outer diameter; 0 or a negative
            ' value clears the flag. This setter raises no Calculate event itself.
            If Value > 0.0# Then '*** the existing of IEOD mean that it is conc. device
                myFBEDParam(intDIndex).InnerElementOdValue = Value
                myFBEDParam(intDIndex).InnerElementOdIsSet = True
            Else
                myFBEDParam(intDIndex).InnerElementOdIsSet = False
            End If
        End Set
    End Property


    '******************************************************************************
    '*** to kno if the bag conc. dia fixed
    '******************************************************************************
    Public ReadOnly Property isInnerElementODFx(ByVal intDIndex As Short) As Boolean
        Get
            isInnerElementODFx = myFBEDParam(intDIndex).InnerElementOdIsSet
        End Get
    End Property

    '*****************************************************************************
    '*** Cake Cloth Thicok in x  without change the dim
    '******************************************************************************
    Public Property BedThickX(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            ' Stored thickness passes through SmallDimConversionFactor for display, while
            ' BedThickInX uses MtoInCFac; both start from BedThickMx, so an unset thickness shows
            ' the device default in either unit.
            BedThickX = BedThickMx(intDIndex, intDevID) / UConv.SmallDimConversionFactor '*** from mm to small convretion user Unit
        End Get
        Set(ByVal Value As Double)
            ' Through BedThickMx's setter, entering the default thickness clears the override;
            ' Calculate is raised for every index.
            Me.BedThickMx(intDIndex, intDevID) = Value * UConv.SmallDimConversionFactor  '*** from user small to mm
            RaiseEvent Calculate()
        End Set
    End Property

    '*****************************************************************************
    '*** Cake Cloth Thicok in inches
    '******************************************************************************
    Public ReadOnly Property BedThickInX(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            BedThickInX = BedThickMx(intDIndex, intDevID) / UConv.MtoInCFac '*** from mm to inches
        End Get
    End Property

    '*****************************************************************************
    '*** Cake Cloth Thicok in inches
    '******************************************************************************
    Public ReadOnly Property DefaultBedThickIn(ByVal intDevID As Short) As Double
        Get
            ' Device 0 gives 0 and any ID not listed, such as 3 or 6, gives 3.0 in. CalcBedThickIn
            ' is a separate table that differs for some IDs, for example 18 (1.5 here, 3.0 there)
            ' and 21 (2.0 here, 2.5 there).
            Select Case intDevID
                Case 1, 14, 15, 16, 21 'AP, 1000AV, 200AV, 200A
                    DefaultBedThickIn = 2.0#
                Case 2, 4, 17, 19, 20 'AS, CP, 30A 30A3, 5A
                    DefaultBedThickIn = 2.5#
                Case 18 '*** SA1
                    DefaultBedThickIn = 1.5#
                Case 0
                    DefaultBedThickIn = 0.0#
                Case Else
                    DefaultBedThickIn = 3.0#
            End Select
        End Get
    End Property

    '*****************************************************************************
    '*** Bag Thick  in m
    '*****************************************************************************
    Public Property BedThickMx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            '*** if by selection D1/ A/ 1
            '*** if by Device ID - get ID and get selection
            If isBedThickFx(intDIndex) Then
                '*** if already set
                BedThickMx = myFBEDParam(intDIndex).BedThickValue
            Else
                ' The default is computed for the intDevID argument, multiplying inches by
                ' MtoInCFac like the height and diameter defaults.
                BedThickMx = DefaultBedThickIn(intDevID) * UConv.MtoInCFac
            End If
        End Get

        Set(ByVal Value As Double)
            ' Positive and not the stored device's default makes an override; 0, negative, or
            ' exactly the default clears the flag and returns the thickness to the table value.
            If Value > 0.0# And Value <> DefaultBedThickIn(myFBEDParam(intDIndex).DeviceId) * UConv.MtoInCFac Then
                '*** force correction 15.07.99
                myFBEDParam(intDIndex).BedThickValue = Value
                myFBEDParam(intDIndex).BedThickIsSet = True
            Else
                myFBEDParam(intDIndex).BedThickIsSet = False
            End If

        End Set
    End Property

    '*****************************************************************************
    '*** Default Fiber diam (BAG THICK) in inch
    '*****************************************************************************
    Public ReadOnly Property DefaultFiberDia(ByVal intDevID As Short) As Double
        Get
            ' Fiber diameter has no unit conversion anywhere in this class; table values and
            ' overrides are returned as stored. 0 gives 0 and unlisted IDs give 8.0.
            Select Case intDevID
                Case 1, 2, 3, 6, 7, 8, 9, 19  ' AP, AS, BP, 100A, 100HL, 125HL3, 150HL, 5A
                    DefaultFiberDia = 11.0#
                Case 14 '100HD
                    DefaultFiberDia = 35.0#
                Case 15 '200AV, 200A
                    DefaultFiberDia = 16.0#
                Case 16 '1000AV
                    DefaultFiberDia = 10.0#
                Case 17, 20 '30A, 30A3
                    DefaultFiberDia = 68.4#
                Case 18 '*** SA1
                    DefaultFiberDia = 6.5#
                Case 0
                    DefaultFiberDia = 0.0#
                Case Else
                    DefaultFiberDia = 8.0#
            End Select
        End Get
    End Property

    '*****************************************************************************
    '*** Fiber diam (BAG THICK) in x 
    '******************************************************************************
    Public Property FiberDiaX(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            '*** if by selection D1/ A/ 1
            '*** if by Device ID - get ID and get selection
            If isFiberDiaFx(intDIndex) Then
                '*** if already set
                FiberDiaX = myFBEDParam(intDIndex).FiberDiaValue
            Else
                FiberDiaX = DefaultFiberDia(intDevID)
            End If
        End Get
        Set(ByVal Value As Double)
            ' Only exact zero or the stored device's default clears the flag; unlike the other
            ' overrides a negative value is kept. Calculate is then raised only for slot 0.
            If Value <> 0 And Value <> DefaultFiberDia(myFBEDParam(intDIndex).DeviceId) Then
                myFBEDParam(intDIndex).FiberDiaValue = Value
                myFBEDParam(intDIndex).FiberDiaIsSet = True
            Else
                myFBEDParam(intDIndex).FiberDiaIsSet = False
            End If
            If intDIndex = 0 Then RaiseEvent Calculate()
        End Set
    End Property
    '*****************************************************************************

    Public ReadOnly Property isFiberDiaFx(ByVal intDIndex As Short) As Boolean
        Get
            '*** to kno if the fiber diameter is fixed
            isFiberDiaFx = myFBEDParam(intDIndex).FiberDiaIsSet
        End Get
    End Property

    '*****************************************************************************
    '*** pressure drop
    '*****************************************************************************
    Public ReadOnly Property DP(ByVal intIndex As Short) As Double
        Get
            '*** DpRaw - defined in PA , UnitX - - from PA
            DP = myFBResults(intIndex).DpRaw / UConv.AbsPDropConversionFactor
        End Get
    End Property

    '******************************************************************************
    '*** pressure drop in inch
    '*****************************************************************************

    Public Property DPinW(ByVal intIndex As Short) As Double
        Get
            '*** DpRaw - defined in PA , UnitX - - from PA
            DPinW = myFBResults(intIndex).DpRaw / UConv.mmHgtoInWCFac
        End Get
        Set(ByVal Value As Double)
            ' DpRaw is the base for several readers: DPinW divides by mmHgtoInWCFac, DP divides by
            ' AbsPDropConversionFactor, and DrainPipeLengthIn builds on DPinW. So
            ' DPFromInWToCurrentUnits(x) gives the same number DP would return after DPinW is set
            ' to x.
            myFBResults(intIndex).DpRaw = Value * UConv.mmHgtoInWCFac
        End Set
    End Property

    '*************************************************************************
    '*** Pressure Drop
    '*************************************************************************
    Public Function DPFromInWToCurrentUnits(ByVal DPInW As Double) As Double
        '*** mmHgtoInWCFac - hight of from HGtIN to WgIN
        '*** AbsPDropConversionFactor - from PA to Current unit
        DPFromInWToCurrentUnits = DPInW * UConv.mmHgtoInWCFac / UConv.AbsPDropConversionFactor
    End Function

    '*****************************************************************************
    '*** effective area in ft2
    '*****************************************************************************
    Public Property EffAreaFt2(ByVal intIndex As Short) As Double
        Get

            ' The setter multiplies by M2toFt2CFac and the getter divides, so a value set in ft^2
            ' reads back unchanged; EffArea divides the same raw value by AreaConversionFactor for
            ' the user's area unit.
            EffAreaFt2 = myFBResults(intIndex).EffAreaRaw / UConv.M2toFt2CFac

        End Get
        Set(ByVal Value As Double)
            myFBResults(intIndex).EffAreaRaw = Value * UConv.M2toFt2CFac
        End Set
    End Property

    '*****************************************************************************
    '*** effective area in user unit
    '*****************************************************************************
    Public ReadOnly Property EffArea(ByVal intIndex As Short) As Double
        Get
            EffArea = myFBResults(intIndex).EffAreaRaw / UConv.AreaConversionFactor
        End Get
    End Property

    '*****************************************************************************
    '*** Face Velocity in feet/min
    '*****************************************************************************
    Public Property FBVelFtMin1(ByVal intIndex As Short) As Double

        Get

            FBVelFtMin1 = myFBResults(intIndex).FbVelocityRaw / UConv.MtoFtCFac * 60.0#

        End Get
        Set(ByVal Value As Double)
            ' The 60 turns a per-minute entry into a per-second raw value: a 60 ft/min entry
            ' stores 1 times MtoFtCFac, and the getter multiplies by 60 again to recover 60.
            myFBResults(intIndex).FbVelocityRaw = Value * UConv.MtoFtCFac / 60.0#
        End Set

    End Property

    '*****************************************************************************
    '*** Face Velocity in user unit
    '*****************************************************************************
    Public ReadOnly Property FBVel(ByVal intIndex As Short) As Double
        Get
            ' The same raw value scaled to the user's velocity unit by VelocityConversionFactor.
            FBVel = myFBResults(intIndex).FbVelocityRaw / UConv.VelocityConversionFactor
        End Get
    End Property

    '*****************************************************************************
    '*** Face Velocity in m/s
    '*****************************************************************************
    Public ReadOnly Property FBVelMS(ByVal intIndex As Short) As Double
        Get
            ' Returns the raw velocity unconverted; the other face-velocity accessors all derive
            ' from this same field.
            FBVelMS = myFBResults(intIndex).FbVelocityRaw
        End Get
    End Property

    '*****************************************************************************
    '*** Gas Velocity A in feet /s
    '*****************************************************************************
    Public Property GasVelAFtS(ByVal intIndex As Short) As Double
        Get
            '*** GasVelA - in m/s, DeviceScreen - feet
            '*** m/s -> ft/S
            GasVelAFtS = myFBResults(intIndex).GasVelocityARaw / UConv.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            ' Feet-per-second accessors multiply by MtoFtCFac on set and divide on get; the outer,
            ' inner and global gas velocities below follow the same pattern, each with its own
            ' user-unit reader over VelocityConversionFactor.
            myFBResults(intIndex).GasVelocityARaw = Value * UConv.MtoFtCFac
        End Set

    End Property

    '****************************************************************************
    '*** Gas Velocity A in user unit
    '*****************************************************************************
    Public ReadOnly Property GasVelA(ByVal intIndex As Short) As Double
        Get
            '*** GasVelA - in m/s, DeviceScreen - user Unit
            GasVelA = myFBResults(intIndex).GasVelocityARaw / UConv.VelocityConversionFactor
        End Get
    End Property

    '*****************************************************************************
    '*** Gas Velocity Based in outer cylinder in feet /s
    '*****************************************************************************
    Public Property GasVelOOuterFtS(ByVal intIndex As Short) As Double
        Get
            GasVelOOuterFtS = myFBResults(intIndex).GasVelocityOuterRaw / UConv.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            myFBResults(intIndex).GasVelocityOuterRaw = Value * UConv.MtoFtCFac
        End Set
    End Property

    '*****************************************************************************
    '*** Gas Velocity Based in outer cylinder in user unit
    '*****************************************************************************
    Public ReadOnly Property GasVelOOuter(ByVal intIndex As Short) As Double
        Get
            GasVelOOuter = myFBResults(intIndex).GasVelocityOuterRaw / UConv.VelocityConversionFactor '*** change from m/s to user unit
        End Get
    End Property

    '*****************************************************************************
    '*** Gas Velocity Based in Inner cylinder in feet /s
    '*****************************************************************************
    Public Property GasVelOInnerFtS(ByVal intIndex As Short) As Double
        Get
            GasVelOInnerFtS = myFBResults(intIndex).GasVelocityInnerRaw / UConv.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            myFBResults(intIndex).GasVelocityInnerRaw = Value * UConv.MtoFtCFac
        End Set
    End Property

    '*****************************************************************************
    '*** Gas Velocity Based in Inner cylinder in user unit
    '*****************************************************************************
    Public ReadOnly Property GasVelOInner(ByVal intIndex As Short) As Double
        Get
            GasVelOInner = myFBResults(intIndex).GasVelocityInnerRaw / UConv.VelocityConversionFactor '*** change from m/s to user unit
        End Get
    End Property

    '*****************************************************************************
    '*** Gas Velocity Based in Globalthickness in feet /s
    '******************************************************************************
    Public Property GasVelOGlobalFtS(ByVal intIndex As Short) As Double
        Get
            ' GasVelocityGlobalRaw is neither copied by CopyFBGeo nor zeroed by DisableRatings, so
            ' a copied or cleared zone keeps its previous global value.
            GasVelOGlobalFtS = myFBResults(intIndex).GasVelocityGlobalRaw / UConv.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            myFBResults(intIndex).GasVelocityGlobalRaw = Value * UConv.MtoFtCFac
        End Set
    End Property

    '*****************************************************************************
    '*** Gas Velocity Based in Globalthickness in user unit
    '******************************************************************************
    Public ReadOnly Property GasVelOGlobal(ByVal intIndex As Short) As Double
        Get
            GasVelOGlobal = myFBResults(intIndex).GasVelocityGlobalRaw / UConv.VelocityConversionFactor '*** change from m/s to user unit
        End Get
    End Property

    '****************************************************************************
    '*** F Series Velocity                                                       ***
    '****************************************************************************

    Public Property FSVelOutEng(ByVal intIndex As Short) As Double
        Get
            ' The English accessors for the three F velocities scale by the fixed 1.219909 in both
            ' directions, so set-then-get round-trips, while the user-unit readers divide the raw
            ' value by UConv.FFactorConversionFactor instead.
            FSVelOutEng = myFBResults(intIndex).FsVelocityOutRaw / 1.219909
        End Get
        Set(ByVal Value As Double)
            myFBResults(intIndex).FsVelocityOutRaw = Value * 1.219909
        End Set
    End Property


    '*****************************************************************************
    '*** F Series Velocity
    '*****************************************************************************

    Public ReadOnly Property FSVelOut(ByVal intIndex As Short) As Double
        Get
            FSVelOut = myFBResults(intIndex).FsVelocityOutRaw / UConv.FFactorConversionFactor
        End Get
    End Property

    '********************** F Series Velocity ***********************************
    Public Property FSVelOutInnerEng(ByVal intIndex As Short) As Double
        Get
            ' FsVelocityOutInnerRaw, like the global gas velocity, is neither copied by CopyFBGeo
            ' nor cleared by DisableRatings.
            FSVelOutInnerEng = myFBResults(intIndex).FsVelocityOutInnerRaw / 1.219909
        End Get
        Set(ByVal Value As Double)
            myFBResults(intIndex).FsVelocityOutInnerRaw = Value * 1.219909
        End Set
    End Property


    '*****************************************************************************
    '*** Inner Velocity
    '*****************************************************************************

    Public ReadOnly Property FSVelOutInner(ByVal intIndex As Short) As Double
        Get
            FSVelOutInner = myFBResults(intIndex).FsVelocityOutInnerRaw / UConv.FFactorConversionFactor
        End Get
    End Property

    '********************** F Series Velocity ***********************************
    Public Property FSFBVelEng(ByVal intIndex As Short) As Double
        Get
            FSFBVelEng = myFBResults(intIndex).FsFbVelocityRaw / 1.219909
        End Get
        Set(ByVal Value As Double)
            myFBResults(intIndex).FsFbVelocityRaw = Value * 1.219909
        End Set
    End Property
    '*****************************************************************************
    '*** F Series Velocity
    '*****************************************************************************
    Public ReadOnly Property FSFBVel(ByVal intIndex As Short) As Double
        Get
            FSFBVel = myFBResults(intIndex).FsFbVelocityRaw / UConv.FFactorConversionFactor
        End Get
    End Property

    '************************************************************************************
    '*** Model x 
    '************************************************************************************
    Public WriteOnly Property isModelx(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            ' The field and the event change only on an actual change: setting the same flag again
            ' neither writes nor raises Calculate, and other slots never raise it. The barrier,
            ' concentric and forward-flow setters follow the same rule.
            If myFBEDParam(intDIndex).IsModel <> Value Then
                myFBEDParam(intDIndex).IsModel = Value
                If intDIndex = 0 Then RaiseEvent Calculate()
            End If
        End Set
    End Property
    '*****************************************************************************
    '*** barrier 
    '******************************************************************************
    Public WriteOnly Property isBarrierX(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            If myFBEDParam(intDIndex).IsBarrier <> Value Then
                myFBEDParam(intDIndex).IsBarrier = Value
                If intDIndex = 0 Then RaiseEvent Calculate()
            End If
        End Set
    End Property

    '****************************************************************************
    '*** Concentric 
    '****************************************************************************   
    Public Property isConcentricX(ByVal intDIndex As Short) As Boolean
        Get
            ' Besides this getter, the two inner-inch getters read the flag to choose between a
            ' real inner dimension and 0.
            isConcentricX = myFBEDParam(intDIndex).IsConcentric
        End Get
        Set(ByVal Value As Boolean)
            If myFBEDParam(intDIndex).IsConcentric <> Value Then
                myFBEDParam(intDIndex).IsConcentric = Value
                If intDIndex = 0 Then RaiseEvent Calculate()
            End If
        End Set
    End Property

    '*****************************************************************************
    '*** forward
    '*****************************************************************************
    Public Property isForwardFlowX(ByVal intDIndex As Short) As Boolean
        Get
            isForwardFlowX = myFBEDParam(intDIndex).IsForwardFlow
        End Get
        Set(ByVal Value As Boolean)
            If myFBEDParam(intDIndex).IsForwardFlow <> Value Then
                myFBEDParam(intDIndex).IsForwardFlow = Value
                If intDIndex = 0 Then RaiseEvent Calculate()
            End If
        End Set
    End Property

    '*****************************************************************************
    '*** multi diam.ocyclops.99% WEIGHT PARTICULE EFF 
    '*** Diameter at 100 Mic
    '*****************************************************************************
    Public Property DiamAt100Mic(ByVal intIndex As Short) As Double
        Get
            ' The five particle-diameter results are plain stored doubles per zone, left untouched
            ' by CopyFBGeo and DisableRatings.
            DiamAt100Mic = myFBResults(intIndex).DiamAt100Mic
        End Get
        Set(ByVal Value As Double)
            myFBResults(intIndex).DiamAt100Mic = Value
        End Set
    End Property

    '*****************************************************************************
    '*** multi diam.ocyclops.99% WEIGHT PARTICULE EFF.
    '*** Diameter at 99 Mic
    '*****************************************************************************

    Public Property DiamAt99Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt99Mic = myFBResults(intIndex).DiamAt99Mic
        End Get
        Set(ByVal Value As Double)
            myFBResults(intIndex).DiamAt99Mic = Value
        End Set
    End Property

    '*****************************************************************************
    '*** multi diam.ocyclops.99% WEIGHT PARTICULE EFF 
    '*** Diameter at 90 Mic
    '*****************************************************************************

    Public Property DiamAt90Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt90Mic = myFBResults(intIndex).DiamAt90Mic
        End Get
        Set(ByVal Value As Double)
            myFBResults(intIndex).DiamAt90Mic = Value
        End Set
    End Property

    '*****************************************************************************
    '*** multi diam.ocyclops.99% WEIGHT PARTICULE EFF.
    '*** Diameter at 50 Mic
    '***
    '*****************************************************************************

    Public Property DiamAt50Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt50Mic = myFBResults(intIndex).DiamAt50Mic
        End Get
        Set(ByVal Value As Double)

            myFBResults(intIndex).DiamAt50Mic = Value
        End Set
    End Property

    '*****************************************************************************
    '*** multi diam.ocyclops.99% WEIGHT PARTICULE EFF.
    '*** Diameter at 10 Mic
    '*****************************************************************************

    Public Property DiamAt10Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt10Mic = myFBResults(intIndex).DiamAt10Mic
        End Get
        Set(ByVal Value As Double)

            myFBResults(intIndex).DiamAt10Mic = Value
        End Set
    End Property

    '*****************************************************************************
    '*** copy results
    '*****************************************************************************

    Sub CopyResults(ByVal intFrom As Short, ByVal StartZone As Short, ByVal EndZone As Short)
        ' For each zone from StartZone to EndZone, the fields CopyFBGeo handles are overwritten
        ' with those of zone intFrom; if intFrom lies in the range it is copied onto itself, and
        ' if StartZone exceeds EndZone nothing happens.
        Dim intIndex As Short
        For intIndex = StartZone To EndZone
            '*** from intFrom to intIndex
            CopyFBGeo(myFBResults(intFrom), myFBResults(intIndex))
        Next intIndex
    End Sub

    '****************************************************************************************************
    '***  COPY the design
    '*****************************************************************************************************
    Public Sub CopyDesign(ByVal intFrom As Short, ByVal intTo As Short)
        '*** copy Myvars to Myvars(intTo)
        If intFrom < 0 Then
            ' A negative source means there is no design to copy; only the pressure drop of zone 0
            ' is zeroed and the target slot is left as it was.
            myFBResults(0).DpRaw = 0.0
            Exit Sub
        End If

        ' ByRef passes the array elements themselves, so the fields land in myFBEDParam(intTo)
        ' rather than in a copy; intTo must already have its notes array.
        CopyFbedDesign(myFBEDParam(intFrom), myFBEDParam(intTo))
    End Sub

    '****************************************************************************************************
    '*** Save the design
    '****************************************************************************************************
    Public Sub SaveDesign(ByVal strOldDesignName As String, ByVal strNewDesignName As String)
        Dim ResultOfRenameQuestion As MsgBoxResult
        Dim intIndex As Short

        ' Slot 0 still bearing the default name means the edited design was never saved, so a new
        ' slot is appended; otherwise the saved slot with the old name is overwritten.
        If myFBEDParam(0).DesignName = StringResources.ReadPackedString(4802) Then
            ' 199 is the last count for which InitFbedDesign can add a slot without passing upper
            ' bound 200; at 200 only a message is shown and nothing is saved.
            If intTotalDesigns > 199 Then
                ResultOfRenameQuestion = MsgBox(StringResources.ReadPackedString(4809))
            Else
                ' InitFbedDesign runs first so the new slot's notes array exists before
                ' CopyFbedDesign writes into it; e.g. with 3 saved designs the new one becomes
                ' slot 4.
                Call InitFbedDesign(strNewDesignName) '*** set design ID as intTotalDesigns for the first design // 0 for base
                ' Renaming slot 0 before the copy makes slot 0 and the new slot share the name,
                ' which later SaveDesign calls use to find this slot again.
                myFBEDParam(0).DesignName = strNewDesignName
                Call CopyFbedDesign(myFBEDParam(0), myFBEDParam(intTotalDesigns))
            End If
        Else
            ' Scans saved slots only, from 1, and overwrites the first with a matching name; if
            ' none matches, nothing is saved.
            For intIndex = 1 To intTotalDesigns
                If myFBEDParam(intIndex).DesignName = strOldDesignName Then
                    Call CopyFbedDesign(myFBEDParam(0), myFBEDParam(intIndex))
                    Exit For
                End If
            Next intIndex
        End If
    End Sub

    ''' <summary>
    ''' Copies only DpRaw, Efficiency, the face and two F velocities, and the A, outer and inner gas
    ''' velocities; the effective area, global gas velocity, inner F velocity and particle diameters
    ''' of the target zone keep their previous values.
    ''' </summary>
    Private Sub CopyFBGeo(ByRef from_DEVICE As ZoneData, ByRef to_DEVICE As ZoneData)
        ' Info A=from_DEVICE, Info B=to_DEVICE
        ' Add calculation variables
        to_DEVICE.DpRaw = from_DEVICE.DpRaw
        to_DEVICE.Efficiency = from_DEVICE.Efficiency
        to_DEVICE.FbVelocityRaw = from_DEVICE.FbVelocityRaw
        to_DEVICE.FsFbVelocityRaw = from_DEVICE.FsFbVelocityRaw
        to_DEVICE.FsVelocityOutRaw = from_DEVICE.FsVelocityOutRaw

        to_DEVICE.GasVelocityARaw = from_DEVICE.GasVelocityARaw
        to_DEVICE.GasVelocityOuterRaw = from_DEVICE.GasVelocityOuterRaw
        to_DEVICE.GasVelocityInnerRaw = from_DEVICE.GasVelocityInnerRaw


    End Sub


    ''' <summary>
    ''' Copies every input field except TwrDiaMeters, MistLoadMgM3 and OldDesignId, which the target
    ''' keeps. Notes are copied line by line, so the copy does not make the two slots share one
    ''' notes array.
    ''' </summary>
    Private Sub CopyFbedDesign(ByRef from_DEVICE As DesignData, ByRef to_DEVICE As DesignData)
        ' Info A=from_DEVICE, Info B=to_DEVICE
        ' Add calculation variables
        to_DEVICE.BedDensValue = from_DEVICE.BedDensValue
        to_DEVICE.BedDensIsSet = from_DEVICE.BedDensIsSet
        to_DEVICE.BedThickValue = from_DEVICE.BedThickValue
        to_DEVICE.BedThickIsSet = from_DEVICE.BedThickIsSet

        to_DEVICE.ElementHtValue = from_DEVICE.ElementHtValue
        to_DEVICE.ElementHtIsSet = from_DEVICE.ElementHtIsSet

        to_DEVICE.ElementOdValue = from_DEVICE.ElementOdValue
        to_DEVICE.ElementOdIsSet = from_DEVICE.ElementOdIsSet

        to_DEVICE.InnerElementHtValue = from_DEVICE.InnerElementHtValue
        to_DEVICE.InnerElementHtIsSet = from_DEVICE.InnerElementHtIsSet

        to_DEVICE.InnerElementOdValue = from_DEVICE.InnerElementOdValue
        to_DEVICE.InnerElementOdIsSet = from_DEVICE.InnerElementOdIsSet

        to_DEVICE.FiberDiaValue = from_DEVICE.FiberDiaValue
        to_DEVICE.FiberDiaIsSet = from_DEVICE.FiberDiaIsSet

        to_DEVICE.IsForwardFlow = from_DEVICE.IsForwardFlow

        to_DEVICE.IsModel = from_DEVICE.IsModel
        ' DeviceId is copied as is, including 0, which SetDeviceID would refuse to store.
        to_DEVICE.DeviceId = from_DEVICE.DeviceId


        to_DEVICE.BaseNoOfElements = from_DEVICE.BaseNoOfElements
        to_DEVICE.Alt1NoOfElements = from_DEVICE.Alt1NoOfElements
        to_DEVICE.Alt2NoOfElements = from_DEVICE.Alt2NoOfElements

        to_DEVICE.IsBarrier = from_DEVICE.IsBarrier
        to_DEVICE.IsConcentric = from_DEVICE.IsConcentric

        to_DEVICE.DesignName = from_DEVICE.DesignName

        to_DEVICE.ServiceId = from_DEVICE.ServiceId
        to_DEVICE.ApplicationId = from_DEVICE.ApplicationId
        to_DEVICE.ApplicationOptionId = from_DEVICE.ApplicationOptionId
        to_DEVICE.IsImpactionCylinder = from_DEVICE.IsImpactionCylinder
        to_DEVICE.IsSelectionByApplication = from_DEVICE.IsSelectionByApplication

        Dim intIndex As Short
        ' Copies notes 0 to 9 only; element 10 of the target stays as it was. Both arrays must
        ' exist or this loop fails.
        For intIndex = 0 To 9
            to_DEVICE.NoteLines(intIndex) = from_DEVICE.NoteLines(intIndex)
        Next intIndex

    End Sub

    '**************************************************************************************
    '*** delete Design 0 def para
    '**************************************************************************************
    Public Sub DeleteDesign0()
        Dim intIndex As Short
        ' Resets the edited design to a blank state: overrides cleared, flags off, device 0,
        ' counts 1, default name and empty notes. Tower diameter, mist load, service, application,
        ' option and impaction-cylinder fields are not reset, and no event is raised.
        With myFBEDParam(0)
            .BedDensValue = 0.0
            .BedDensIsSet = False
            .BedThickValue = 0.0
            .BedThickIsSet = False
            '***
            .ElementHtValue = 0.0
            .ElementHtIsSet = False
            '***
            .ElementOdValue = 0.0
            .ElementOdIsSet = False
            '***
            .InnerElementHtValue = 0.0
            .InnerElementHtIsSet = False
            '***
            .InnerElementOdValue = 0.0
            .InnerElementOdIsSet = False
            '***
            .FiberDiaValue = 0.0
            .FiberDiaIsSet = False
            .IsForwardFlow = False
            .IsModel = False
            ' Writing the field directly is the only way in this class to return a slot to device
            ' 0, since SetDeviceID ignores 0.
            .DeviceId = 0
            .BaseNoOfElements = 1
            .Alt1NoOfElements = 1
            .Alt2NoOfElements = 1

            .IsBarrier = False
            .IsConcentric = False

            ' With the default name back, the next SaveDesign appends a new slot instead of
            ' overwriting the last one saved.
            .DesignName = StringResources.ReadPackedString(4802)
            .IsSelectionByApplication = False

            For intIndex = 0 To 9
                .NoteLines(intIndex) = ""
            Next intIndex
        End With
    End Sub

    '*******************************************************************
    '*** DisableRatings
    '*** DisableCalculated from S t Zone to E D Zone
    '*******************************************************************
    Public Sub DisableRatings(ByRef StartZone As Short, ByVal EndZone As Short)
        Dim intIndex As Short
        ' Zeroes the same result fields CopyFBGeo copies, for every zone from StartZone to
        ' EndZone; effective area, global gas velocity, inner F velocity and particle diameters
        ' are left unchanged, and no event is raised.
        For intIndex = StartZone To EndZone
            With myFBResults(intIndex)
                .DpRaw = 0.0
                .Efficiency = 0.0


                .FbVelocityRaw = 0.0

                .FsFbVelocityRaw = 0.0
                .FsVelocityOutRaw = 0.0

                .GasVelocityARaw = 0.0
                .GasVelocityOuterRaw = 0.0
                .GasVelocityInnerRaw = 0.0
            End With
        Next intIndex
    End Sub

    '*****************************************************************************
    '*** Set device ID
    '*****************************************************************************

    Public Sub SetDeviceID(ByVal intDIndex As Short, ByVal intDevID As Short)
        '*** global changes made for new filter (7-9-01)
        If intDevID = 0 Then Exit Sub '*** no product selected
        ' Exiting on 0 above means a zero ID never overwrites a chosen device, and the change
        ' check makes a repeated ID a no-op. No event is raised here; the intDeviceID setter
        ' raises Calculate itself.
        With myFBEDParam(intDIndex)
            If .DeviceId <> intDevID Then
                .DeviceId = intDevID
            End If
        End With

    End Sub
    ''' <summary>
    ''' Fixed per-device constants, independent of design slot and user overrides; IDs without a
    ''' case, including 0, give 0. This and the other Calc... tables pair several IDs on one value,
    ''' e.g. 2 and 19, 4 and 21, 5 and 18.
    ''' </summary>
    Private Function CalcEffAreaFt2(ByVal DeviceID As Short) As Double
        '********************************************************
        '*** eff.area Depends only on Device ID
        '********************************************************
        Select Case DeviceID
            Case 1 'AP
                CalcEffAreaFt2 = 0.09927
            Case 2, 19 'AS, 5A
                CalcEffAreaFt2 = 0.01125
            Case 3 'BP
                CalcEffAreaFt2 = 0.08173
            Case 4, 21 'B
                CalcEffAreaFt2 = 0.1377
            Case 5, 18 'CP, SA1
                CalcEffAreaFt2 = 0.2119
            Case 6 '100A
                CalcEffAreaFt2 = 0.07925
            Case 7 '100HL
                CalcEffAreaFt2 = 0.1026
            Case 8 '125HL
                CalcEffAreaFt2 = 0.108
            Case 9 '150HL
                CalcEffAreaFt2 = 0.1649
            Case 10 '100A3
                CalcEffAreaFt2 = 0.064234
            Case 11 '100HL3
                CalcEffAreaFt2 = 0.06454
            Case 12 '125HL3
                CalcEffAreaFt2 = 0.08247
            Case 13  '150HL3
                CalcEffAreaFt2 = 0.1083
            Case 14
                CalcEffAreaFt2 = 0.00527412
            Case 15, 16
                CalcEffAreaFt2 = 1.45455
            Case 17, 20
                CalcEffAreaFt2 = 0.1779
            Case Else
                CalcEffAreaFt2 = 0.0
        End Select

    End Function
    ''' <summary>
    ''' Every ID from 1 to 21 has an entry here, so only 0 and IDs outside that range give 0.
    ''' </summary>
    Private Function CalcDiamAt1amic(ByVal DeviceID As Short) As Double
        ' gives the diameter in micrometers at 1% accumulation
        Select Case DeviceID

            Case 1 'AP
                CalcDiamAt1amic = 0.1354
            Case 2, 19 'AS
                CalcDiamAt1amic = 0.1995
            Case 3 'BP
                CalcDiamAt1amic = 0.2376
            Case 4, 21 'C
                CalcDiamAt1amic = 0.3325
            Case 5, 18 'CP, SA1
                CalcDiamAt1amic = 0.389
            Case 6 '100A
                CalcDiamAt1amic = 0.2236
            Case 7 '100HL
                CalcDiamAt1amic = 0.2637
            Case 8 '125HL
                CalcDiamAt1amic = 0.2771
            Case 9 '150HL
                CalcDiamAt1amic = 0.2861
            Case 10 '100A3
                CalcDiamAt1amic = 0.345
            Case 11 '100HL3
                CalcDiamAt1amic = 0.4404
            Case 12 '125HL3
                CalcDiamAt1amic = 0.48
            Case 13  '150HL3
                CalcDiamAt1amic = 0.5069
            Case 14
                CalcDiamAt1amic = 1.27846
            Case 15, 16 '200AV, 1000VA
                CalcDiamAt1amic = 1.4339
            Case 17, 20
                CalcDiamAt1amic = 1.649
            Case Else
                CalcDiamAt1amic = 0.0
        End Select
    End Function
    ''' <summary>
    ''' Only IDs 4, 21, 5 and 18 have non-zero entries; every other device gives 0.
    ''' </summary>
    Private Function CalcDiamAt10amic(ByVal DeviceID As Short) As Double
        '*** gives the diameter in micrometers at 10% accumulation
        Select Case DeviceID
            Case 4, 21 'C
                CalcDiamAt10amic = -0.001024
            Case 5, 18 'CP, SA1
                CalcDiamAt10amic = -0.001012
            Case Else
                CalcDiamAt10amic = 0.0
        End Select
    End Function

    ''' <summary>
    ''' Values are negative for IDs 1 to 13, 18, 19 and 21 and positive for 14; 15, 16, 17 and 20
    ''' have no entry and give 0.
    ''' </summary>
    Private Function CalcDiamAt50amic(ByVal DeviceID As Short) As Double
        '*** gives the diameter in micrometers at 50% accumulation
        Select Case DeviceID
            Case 1 'AP
                CalcDiamAt50amic = -0.7245
            Case 2, 19 'AS
                CalcDiamAt50amic = -0.05526
            Case 3 'BP
                CalcDiamAt50amic = -0.3404
            Case 4, 21 'C
                CalcDiamAt50amic = -0.3522
            Case 5, 18 'CP, SA1
                CalcDiamAt50amic = -0.4935
            Case 6 '100A
                CalcDiamAt50amic = -0.349
            Case 7 '100HL
                CalcDiamAt50amic = -0.3822
            Case 8 '125HL
                CalcDiamAt50amic = -0.3838
            Case 9 '150HL
                CalcDiamAt50amic = -0.5705
            Case 10 '100A3
                CalcDiamAt50amic = -0.1544
            Case 11 '100HL3
                CalcDiamAt50amic = -0.1204
            Case 12 '125HL3
                CalcDiamAt50amic = -0.1393
            Case 13  '150HL3
                CalcDiamAt50amic = -0.1707
            Case 14
                CalcDiamAt50amic = 60.502
            Case Else
                CalcDiamAt50amic = 0.0
        End Select
    End Function

    ''' <summary>
    ''' 15, 16, 17 and 20 have no entry here and give 0, unlike in CalcDiamAt1amic where they have
    ''' values.
    ''' </summary>
    Private Function CalcDiamAt90amic(ByVal DeviceID As Short) As Double
        ' gives the diameter in micrometers at 90% accumulation
        Select Case DeviceID
            Case 1 'AP
                CalcDiamAt90amic = 7.379
            Case 2, 19 'AS
                CalcDiamAt90amic = 5.011
            Case 3 'BP
                CalcDiamAt90amic = 4.207
            Case 4, 21 'C
                CalcDiamAt90amic = 2.938
            Case 5, 18 'CP, SA1
                CalcDiamAt90amic = 2.524
            Case 6 '100A
                CalcDiamAt90amic = 4.47
            Case 7 '100HL
                CalcDiamAt90amic = 3.792
            Case 8 '125HL
                CalcDiamAt90amic = 3.607
            Case 9 '150HL
                CalcDiamAt90amic = 3.494
            Case 10 '100A3
                CalcDiamAt90amic = 2.869
            Case 11 '100HL3
                CalcDiamAt90amic = 2.251
            Case 12 '125HL3
                CalcDiamAt90amic = 2.058
            Case 13  '150HL3
                CalcDiamAt90amic = 1.939
            Case 14
                CalcDiamAt90amic = 0.7821
            Case Else
                CalcDiamAt90amic = 0.0
        End Select
    End Function

    ''' <summary>
    ''' Non-zero only for IDs 4, 5, 10 to 13, 18 and 21.
    ''' </summary>
    Private Function CalcDiamFactor(ByVal DeviceID As Short) As Double
        Select Case DeviceID
            Case 4, 21 'C
                CalcDiamFactor = 0.00035
            Case 5, 18 'CP, SA1
                CalcDiamFactor = 0.0236
            Case 10 '100A3
                CalcDiamFactor = 0.02187
            Case 11 '100HL3
                CalcDiamFactor = 0.01208
            Case 12 '125HL3
                CalcDiamFactor = 1.309
            Case 13  '150HL3
                CalcDiamFactor = 0.01542
            Case Else
                CalcDiamFactor = 0.0
        End Select
    End Function

    ''' <summary>
    ''' Unlisted IDs, including 0, give 3.0 here, whereas DefaultBedThickIn gives 0 for device 0.
    ''' </summary>
    Private Function CalcBedThickIn(ByVal DeviceID As Short) As Double
        Select Case DeviceID
            Case 1 'AP
                CalcBedThickIn = 2.0#
            Case 2, 19 'AS, 5A
                CalcBedThickIn = 2.5#
            Case 4, 21 'C
                CalcBedThickIn = 2.5#
            Case 14
                CalcBedThickIn = 2.0#
            Case 15, 16 '200AV, 1000AV
                CalcBedThickIn = 2.0#
            Case 17, 20 '30A, 30A3
                CalcBedThickIn = 2.5#
            Case Else
                CalcBedThickIn = 3.0#
        End Select
    End Function

    ''' <summary>
    ''' Exactly IDs 14, 15, 16, 17 and 20 count; DefaultElementODIn gives them 30 in instead of 24
    ''' in, and DefaultElementHtIn gives the same set its shorter heights.
    ''' </summary>
    Function isICStyle(ByVal intDevID As Short) As Boolean
        If intDevID = 14 Or intDevID = 15 Or intDevID = 16 Or intDevID = 20 Or intDevID = 17 Then
            Return True
        Else
            Return False
        End If
    End Function

    '*****************************************************************************
    '*** Twr Diameter in m
    '*****************************************************************************
    Public Property TwrDiaM(ByVal intDIndex As Short) As Double
        Get
            ' Stored per slot without conversion or event; CopyFbedDesign and DeleteDesign0 leave
            ' it untouched.
            TwrDiaM = myFBEDParam(intDIndex).TwrDiaMeters
        End Get
        Set(ByVal Value As Double)
            myFBEDParam(intDIndex).TwrDiaMeters = Value
        End Set
    End Property


    '*****************************************************************************
    '***Mist load in mg/m3
    '*****************************************************************************
    Public Property MistLoadMgM3(ByVal intDIndex As Short) As Double
        Get
            ' Same handling as tower diameter: not copied between slots, not reset, and no
            ' Calculate event.
            MistLoadMgM3 = myFBEDParam(intDIndex).MistLoadMgM3
        End Get
        Set(ByVal Value As Double)
            myFBEDParam(intDIndex).MistLoadMgM3 = Value
        End Set
    End Property

    '******************************************************************************
    '** DrainPipeLength in inches
    '******************************************************************************
    Public ReadOnly Property DrainPipeLengthIn(ByVal intIndex As Short, ByVal LiqDensLbFt3 As Double) As Double
        Get
            ' Scales twice the pressure drop in inches by the ratio of 62.4 to the given liquid
            ' density, e.g. DPinW 5 with LiqDensLbFt3 62.4 gives 10, and 31.2 gives 20.
            ' DrainPipeLength and SealCupVolumeM3 build on this value, so all three follow DpRaw
            ' of the zone; a zero density gives a non-finite result.
            DrainPipeLengthIn = 2.0# * DPinW(intIndex) * (62.4 / LiqDensLbFt3)
        End Get
    End Property

    '******************************************************************************
    '*** Drain Pipe in x
    '******************************************************************************
    Public ReadOnly Property DrainPipeLength(ByVal intIndex As Short, ByVal LiqDensLbFt3 As Double) As Double
        Get
            '*** from in to meter then to user unit
            DrainPipeLength = DrainPipeLengthIn(intIndex, LiqDensLbFt3) * UConv.MtoInCFac / UConv.LengthConversionFactor
        End Get
    End Property


    '******************************************************************************
    '*** seal water in m3 and then to user unit
    '******************************************************************************
    Public ReadOnly Property SealCupVolume(ByVal intIndex As Short, ByVal LiqDensLbFt3 As Double) As Double
        Get
            '*** from m3 to current unit
            SealCupVolume = SealCupVolumeM3(intIndex, LiqDensLbFt3) / UConv.VolumeConversionFactor
        End Get
    End Property


    '******************************************************************************
    '*** seal water in m3
    '******************************************************************************
    Public ReadOnly Property SealCupVolumeM3(ByVal intIndex As Short, ByVal LiqDensLbFt3 As Double) As Double
        Get
            '*** convert to m3
            SealCupVolumeM3 = (DrainPipeLengthIn(intIndex, LiqDensLbFt3) * 0.0864) * (UConv.MtoInCFac ^ 3.0#)
        End Get
    End Property

    '*****************************************************************************
    '*** design name
    '*****************************************************************************

    Property strDesignName(ByVal intDIndex As Short) As String
        Get
            strDesignName = myFBEDParam(intDIndex).DesignName
        End Get
        Set(ByVal Value As String)
            myFBEDParam(intDIndex).DesignName = Value
        End Set
    End Property

    '*****************************************************************************
    '*** old Design enter
    '*****************************************************************************
    Property intOldDesignID(ByVal intDIndex As Short) As Short
        Get
            ' CopyFbedDesign does not carry this value between slots and DeleteDesign0 does not
            ' reset it.
            intOldDesignID = myFBEDParam(intDIndex).OldDesignId
        End Get

        Set(ByVal Value As Short)
            myFBEDParam(intDIndex).OldDesignId = Value
        End Set
    End Property

    '*****************************************************************************
    '*** total number of designs
    '*****************************************************************************
    Public Property intTotalDesigns() As Short
        Get
            intTotalDesigns = mintTotalDesigns
        End Get
        Set(ByVal Value As Short)
            ' Setting the count writes the field directly without allocating slots; only
            ' InitFbedDesign both advances the count and creates the notes array.
            mintTotalDesigns = Value
        End Set
    End Property

    ''' <summary>
    ''' Renames every saved slot that shares slot 0's name, then slot 0 last, because the loop
    ''' compares against slot 0's current name and renaming it first would compare against the new
    ''' name instead. If slot 0 holds the default name, saved slots carrying that name are renamed
    ''' too.
    ''' </summary>
    Public Sub RenameDesign(ByVal strNewDesignName As String)
        Dim intIndex As Short
        For intIndex = 1 To intTotalDesigns
            '*** set always new name
            If strDesignName(intIndex) = strDesignName(0) Then
                strDesignName(intIndex) = strNewDesignName
            End If
        Next intIndex
        strDesignName(0) = strNewDesignName
    End Sub

    ''' <summary>
    ''' The search starts at slot 0, so a name that slot 0 shares with a saved slot, as after
    ''' SaveDesign, returns 0. A name not found also returns 0, so callers cannot tell a miss from
    ''' the edited design.
    ''' </summary>
    Function GetDesignIndex(ByVal strSelectedDesignName As String) As Short
        Dim intI As Short
        GetDesignIndex = -1
        For intI = 0 To mintTotalDesigns
            If strSelectedDesignName = myFBEDParam(intI).DesignName Then
                GetDesignIndex = intI
                Exit For
            End If
        Next intI
        ' -1 is only an internal marker; it is replaced by 0 before returning.
        If GetDesignIndex = -1 Then
            GetDesignIndex = 0
        End If

    End Function

    '****************************************************************************
    '*** selection by aaplicatoin
    '****************************************************************************

    Property isSelectionByApplication(ByVal intDIndex As Short) As Boolean
        Get
            isSelectionByApplication = myFBEDParam(intDIndex).IsSelectionByApplication
        End Get
        Set(ByVal Value As Boolean)
            myFBEDParam(intDIndex).IsSelectionByApplication = Value
        End Set
    End Property

    Public Property intServiceIDx(ByVal intDIndex As Short) As Short
        Get
            intServiceIDx = myFBEDParam(intDIndex).ServiceId
        End Get
        Set(ByVal Value As Short)
            myFBEDParam(intDIndex).ServiceId = Value
        End Set
    End Property

    Public Property intApplicationIDx(ByVal intDIndex As Short) As Short
        Get
            intApplicationIDx = myFBEDParam(intDIndex).ApplicationId
        End Get
        Set(ByVal Value As Short)
            myFBEDParam(intDIndex).ApplicationId = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by intDeviceID and intNoOfElements: 1 selects the first alternative, 2 the second, and
    ''' any other value the base device and count.
    ''' </summary>
    Public Property intApplicationOptionIDx(ByVal intDIndex As Short) As Short
        Get
            intApplicationOptionIDx = myFBEDParam(intDIndex).ApplicationOptionId
        End Get
        Set(ByVal Value As Short)
            myFBEDParam(intDIndex).ApplicationOptionId = Value
        End Set
    End Property


    ''' <summary>
    ''' Among the device lookups, only the base and first-alternative ones read this flag, for
    ''' ApplicationId 1 with ServiceId 1 or 3.
    ''' </summary>
    Property isImpactionCylinder(ByVal intDIndex As Short) As Boolean
        Get
            isImpactionCylinder = myFBEDParam(intDIndex).IsImpactionCylinder
        End Get
        Set(ByVal value As Boolean)
            myFBEDParam(intDIndex).IsImpactionCylinder = value
        End Set
    End Property

    ''' <summary>
    ''' Maps ApplicationId, and for IDs 1, 2 and 8 also ServiceId, to a base device ID. A service
    ''' without a case inside those groups leaves the function's default return value of 0, e.g.
    ''' ApplicationId 2 with ServiceId 3; unknown application IDs return 0 explicitly.
    ''' </summary>
    Function intBaseApplicationDeviceID(ByVal intDIndex As Short) As Short
        '*** This section resets Calculations when Base Application has been changed - 05/01/01

        '*** for F the number of elements have to be set
        '*** appDevice is archived by applicationID, serviceID ...
        '*** if by selecrion the base element is defined
        '*** if by selecrion the Alternative  element is defined
        '*** the base and 1st alternative element are none
        Select Case intApplicationIDx(intDIndex)
            Case 1 'from Baghouse
                Select Case intServiceIDx(intDIndex)
                    Case 0
                        intBaseApplicationDeviceID = 17  '30A
                    Case 1
                        ' The impaction-cylinder flag switches between device 16 and device 1 for
                        ' service 1; service 3 does the same.
                        If isImpactionCylinder(intDIndex) Then
                            intBaseApplicationDeviceID = 16 '1000AV
                        Else
                            intBaseApplicationDeviceID = 1 'AP vee bag type)
                        End If
                    Case 2
                        intBaseApplicationDeviceID = 3    'BP
                    Case 3
                        If isImpactionCylinder(intDIndex) Then
                            intBaseApplicationDeviceID = 16    '1000AV 
                        Else
                            intBaseApplicationDeviceID = 1     'AP (vee bag type) 
                        End If
                    Case 4
                        intBaseApplicationDeviceID = 21  'B vee cell type
                    Case 5
                        intBaseApplicationDeviceID = 1    'AP (vee bag type) 
                    Case 6
                        intBaseApplicationDeviceID = 21   ' bag 17 2 99 from F copy the table multiclone- multiclone type F I
                    Case 7
                        intBaseApplicationDeviceID = 21   ' bag 17 2 99 from F copy the table multiclone- multiclone type F I
                    Case 8
                        intBaseApplicationDeviceID = 19  '5A   
                End Select
            Case 2 'Terminal
                Select Case intServiceIDx(intDIndex)
                    Case 0
                        intBaseApplicationDeviceID = 21  'B vee cell type
                    Case 1
                        intBaseApplicationDeviceID = 21  'B vee cell type
                    Case 2
                        intBaseApplicationDeviceID = 1    'AP (vee bag type) 
                End Select

            ' Applications 3 to 7, 9 and 10 ignore ServiceId and map straight to a device.
            Case 3
                intBaseApplicationDeviceID = 21 'B (vee cell type)
            Case 4
                intBaseApplicationDeviceID = 21 'B (vee cell type)
            Case 5
                intBaseApplicationDeviceID = 5 'CP
            Case 6
                intBaseApplicationDeviceID = 1  'AP
            Case 7
                intBaseApplicationDeviceID = 5 'CP
            Case 8
                Select Case intServiceIDx(intDIndex)
                    Case 0
                        intBaseApplicationDeviceID = 1 'AP
                    Case 1
                        intBaseApplicationDeviceID = 19 '5A
                End Select
            Case 9
                intBaseApplicationDeviceID = 19 '5A
            Case 10
                intBaseApplicationDeviceID = 5 'CP
            Case Else
                intBaseApplicationDeviceID = 0
        End Select
    End Function

    ''' <summary>
    ''' Starts from 0 and changes only for listed application and service pairs; with the
    ''' impaction-cylinder flag set for ApplicationId 1 and service 1 or 3 it stays 0, so
    ''' intDeviceID falls back to base device 16. Application 9, service 8 of application 1 and
    ''' service 1 of application 8 have no alternative either.
    ''' </summary>
    Function intAlternativeApplicationDeviceID(ByVal intDIndex As Short) As Short
        '*** This section resets Calculations when Alternative1 Application has been changed - 05/01/01
        intAlternativeApplicationDeviceID = 0
        '*** for F the number of elements have to be set

        Select Case intApplicationIDx(intDIndex)
            Case 1 'from Baghouse
                Select Case intServiceIDx(intDIndex)
                    Case 0
                        intAlternativeApplicationDeviceID = 20 '30A3
                    Case 1
                        If Not isImpactionCylinder(intDIndex) Then
                            intAlternativeApplicationDeviceID = 21  'B vee cell type
                        End If
                    Case 2
                        intAlternativeApplicationDeviceID = 5   'CP
                    Case 3
                        If Not isImpactionCylinder(intDIndex) Then
                            intAlternativeApplicationDeviceID = 21   ' B 
                        End If
                    Case 4
                        '*** CP 04/10/2005
                        intAlternativeApplicationDeviceID = 5   'CP
                    Case 5
                        intAlternativeApplicationDeviceID = 3   'BP
                    Case 6
                        intAlternativeApplicationDeviceID = 5        'CP 
                    Case 7
                        intAlternativeApplicationDeviceID = 5
                End Select

            Case 2 'Terminal
                Select Case intServiceIDx(intDIndex)
                    Case 0
                        intAlternativeApplicationDeviceID = 5   ' SPLASH GUARD
                    Case 1
                        intAlternativeApplicationDeviceID = 5    'SPLASH GUARD 
                    Case 2
                        intAlternativeApplicationDeviceID = 3      'BP
                End Select
            Case 3
                intAlternativeApplicationDeviceID = 5 'SPLASH GUARD 
            Case 4
                intAlternativeApplicationDeviceID = 5 'SPLASH GUARD 
            Case 5
                intAlternativeApplicationDeviceID = 18  'SA1 (FBED 10/00)
            Case 6 '*** WAS 5
                intAlternativeApplicationDeviceID = 21   '  bag 17 2 99 from copy the table multiclone- multiclone type F I
            Case 7
                intAlternativeApplicationDeviceID = 18 ' SA1 (FBED 10/00)
            Case 8
                Select Case intServiceIDx(intDIndex)
                    Case 0
                        intAlternativeApplicationDeviceID = 3    'BP
                End Select
            Case 10
                intAlternativeApplicationDeviceID = 18 ' SA1 (FBED 10/00)
        End Select
    End Function

    ''' <summary>
    ''' Only applications 1 to 4, for some services, produce a second alternative, always device 18;
    ''' every other combination returns 0, so option 2 then reverts to the base device in
    ''' intDeviceID, while intNoOfElements still uses the second-alternative count.
    ''' </summary>
    Function int2ndAlternativeApplicationDeviceID(ByVal intDIndex As Short) As Short
        int2ndAlternativeApplicationDeviceID = 0
        '*** for F the number of elements have to be set
        Select Case intApplicationIDx(intDIndex)
            Case 1 'from Baghouse
                Select Case intServiceIDx(intDIndex)
                    Case 2
                        int2ndAlternativeApplicationDeviceID = 18
                    Case 4
                        int2ndAlternativeApplicationDeviceID = 18
                    Case 6
                        int2ndAlternativeApplicationDeviceID = 18
                    Case 7
                        int2ndAlternativeApplicationDeviceID = 18
                End Select
            Case 2 'Terminal
                Select Case intServiceIDx(intDIndex)
                    Case 0
                        int2ndAlternativeApplicationDeviceID = 18
                    Case 1
                        int2ndAlternativeApplicationDeviceID = 18
                End Select
            Case 3
                int2ndAlternativeApplicationDeviceID = 18  'SA1 
            Case 4
                int2ndAlternativeApplicationDeviceID = 18  'SA1 

        End Select
    End Function

    '*********************************************************************************************
    '*** notes
    '*********************************************************************************************
    Public Property DesignNoteLine(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            ' Reads without bounds handling, so intIndex must lie within 0 to 10 and the slot's
            ' notes array must exist.
            DesignNoteLine = myFBEDParam(intDIndex).NoteLines(intIndex)
        End Get
        Set(ByVal value As String)
            ' Values are trimmed before storing, so an entry of only spaces becomes an empty line
            ' that isDesignNote treats as blank.
            myFBEDParam(intDIndex).NoteLines(intIndex) = Trim(value)
        End Set
    End Property
    Function isDesignNote(ByVal intDIndex As Short) As Boolean
        Dim intIndex As Short
        ' Returns true on the first non-empty line among 0 to 9; element 10 is not examined, so a
        ' note stored only there counts as no note.
        For intIndex = 0 To 9
            If DesignNoteLine(intDIndex, intIndex) <> "" Then
                Return True
            End If
        Next intIndex
        Return False

    End Function

End Class
End Namespace
