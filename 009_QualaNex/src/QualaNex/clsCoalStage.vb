Option Strict Off
Option Explicit On

Imports VelteRio

Namespace QualaNex
''' <summary>
''' Describes a coalescer stage.
''' </summary>
Public Class clsCoalStage

#Region "Local Variable Declarations (clsCoalStage)"

    'Module level unit conversion object
    Private NConv As UConv

    'Local variable(s) to hold property value(s)
    Private myStageType As Short
    Private myDeviceID As Short
    Private myNumElements As Double
    Private myThickness As Double
    Private myiIsVertical As Boolean
    Private myiIsPlastic As Boolean
    Private myPlateOrientationAngleDeg As Double
    Private myOutsideDiaM As Double
    Private myPlateLengthM As Double
    Private myPlateSpacingM As Double
    Private myEfficiency(150) As Double

#End Region

    ''' <summary>
    ''' Class initialization function
    ''' </summary>
    Public Sub New()
        ' Every unit-converting property reads NConv. It is created here so that no getter can run
        ' before it exists.
        NConv = New UConv
    End Sub
    ''' <summary>
    ''' Type of coalescer stage
    ''' </summary>
    ''' <value>Possible Values: 2 - Sinuous; 3 - Zigzag; 1 - Contacting T/P; 4 - Packed Bed</value>
    ''' <returns>Integer</returns>
    Public Property intStageType() As Short
        Get
            intStageType = myStageType
        End Get
        Set(ByVal Value As Short)
            myStageType = Value
            ' Choosing stage type 3 always overwrites the device ID with 175. To use any other
            ' zigzag device, set intDeviceID after intStageType.
            If myStageType = 3 Then
                intDeviceID = 175
            End If
        End Set
    End Property
    ''' <summary>
    ''' ID of device in devices database
    ''' </summary>
    Public Property intDeviceID() As Short
        Get
            intDeviceID = myDeviceID
        End Get
        Set(ByVal Value As Short)
            myDeviceID = Value
        End Set
    End Property



    ''' <summary>
    ''' Number of elements in stage
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Integer</returns>
    Public Property NoOfElements() As Double
        Get
            ' Only stage types 2 and 4 use the stored count, and a zero or negative count reads as
            ' 1. Every other stage type reads 1 whatever was set.
            If intStageType = 2 Or intStageType = 4 Then
                If myNumElements > 0 Then
                    NoOfElements = myNumElements
                Else
                    NoOfElements = 1
                End If
            Else
                NoOfElements = 1
            End If
        End Get
        Set(ByVal Value As Double)
            myNumElements = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the sheet orientation as vertical
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    Public Property isSheetVertical() As Boolean
        Get
            isSheetVertical = myiIsVertical
        End Get
        Set(ByVal Value As Boolean)
            myiIsVertical = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the sheet as made of plastic
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    Public Property isPlasticMaterial() As Boolean
        Get
            isPlasticMaterial = myiIsPlastic
        End Get
        Set(ByVal Value As Boolean)
            myiIsPlastic = Value
        End Set
    End Property

    ''' <summary>
    ''' The metal thickness in meters
    ''' </summary>
    ''' <value>Double</value>
    Public Property ThicknessM() As Double
        Get
            ' Sinuous stages take thickness from the device table and packed beds from the
            ' device's default bed depth. The stored value is returned only for type 3 and types
            ' outside 2–4.
            Select Case intStageType
                Case 2 'Sinuous plate
                    If isPlasticMaterial Then 'Plastics
                        ' This value applies to every plastic sinuous device, whatever its ID.
                        ThicknessM = 0.3 'mm defined for plastics in Sinuous
                    Else
                        ' A metal sinuous device outside 170–175 reads 0. That makes
                        ' TotalThicknessFt and the sinuous pressure drop 0.
                        Select Case intDeviceID
                            Case 170 'Large
                                ThicknessM = 0.2825
                            Case 171 'Small
                                ThicknessM = 0.2635
                            Case 172 'Large
                                ThicknessM = 0.286
                            Case 173 'Small
                                ThicknessM = 0.265
                            Case 174 'Large
                                ThicknessM = 0.286
                            Case 175 'Small
                                ThicknessM = 0.2665
                        End Select
                    End If
                Case 3
                    ThicknessM = myThickness
                Case 4
                    ' The thickness setter has no effect on packed beds. Their thickness follows
                    ' DefaultBedThickIn for the device ID.
                    ThicknessM = BedThicknessFt * NConv.MtoFtCFac
                Case Else
                    ThicknessM = myThickness
            End Select
        End Get
        Set(ByVal Value As Double)
            ' For stage types 2 and 4 this stored value is never read back by ThicknessM.
            myThickness = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the total effective thickness in Feet
    ''' </summary>
    Public ReadOnly Property TotalThicknessFt() As Double
        Get
            TotalThicknessFt = NoOfElements * ThicknessM / NConv.MtoFtCFac
        End Get
    End Property

    ''' <summary>
    ''' The total thickness of the stage
    ''' </summary>
    ''' <remarks>Uses the Small Dimension Conv Factor</remarks>
    Public Property TotalThickness() As Double
        Get
            TotalThickness = NoOfElements * ThicknessM / NConv.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' The value is stored per element, and the getter multiplies by NoOfElements again.
            ' For stage types 2 and 4 the stored value is ignored altogether.
            myThickness = Value * NConv.SmallDimConversionFactor
        End Set
    End Property

    ''' <summary>
    ''' Angle at which the chevron plates are placed
    ''' </summary>
    ''' <value>Double</value>
    Public Property PlateOrientationAngleDeg() As Double
        Get
            ' Zigzag stages always use the stored angle and ignore isSheetVertical. Other stage
            ' types report 90 when the sheet is vertical.
            If intStageType = 3 Then
                PlateOrientationAngleDeg = myPlateOrientationAngleDeg
            Else
                If isSheetVertical = True Then
                    PlateOrientationAngleDeg = 90
                Else
                    PlateOrientationAngleDeg = myPlateOrientationAngleDeg
                End If

            End If
        End Get
        Set(ByVal Value As Double)
            myPlateOrientationAngleDeg = Value
        End Set
    End Property
    ''' <summary>
    ''' Diameter of the stage in meters
    ''' </summary>
    ''' <value>Double</value>
    Public Property OutsideDiaM() As Double
        Get
            OutsideDiaM = myOutsideDiaM
        End Get
        Set(ByVal Value As Double)
            myOutsideDiaM = Value
        End Set
    End Property

    ''' <summary>
    ''' Diameter of the stage as a function of tower diameter conversion factor
    ''' </summary>
    Public Property OutsideDia() As Double
        Get
            OutsideDia = myOutsideDiaM / NConv.TwrDiaConversionFactor
        End Get
        Set(ByVal Value As Double)
            myOutsideDiaM = Value * NConv.TwrDiaConversionFactor
        End Set
    End Property

    ''' <summary>
    ''' Length of the stage in meters
    ''' </summary>
    ''' <value>Double</value>
    Public Property LengthM() As Double
        Get
            LengthM = myPlateLengthM
        End Get
        Set(ByVal Value As Double)
            myPlateLengthM = Value
        End Set
    End Property

    ''' <summary>
    ''' Length of the stage in meters as a function of the tower length conversion factor
    ''' </summary>
    Public Property Length() As Double
        Get
            Length = myPlateLengthM / NConv.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            myPlateLengthM = Value * NConv.LengthConversionFactor
        End Set
    End Property

    ''' <summary>
    ''' The stage spacing in meters
    ''' </summary>
    ''' <value>Double</value>
    ''' <remarks>To measure this you would use a wire and measure the gap.  This would be comparable to bed thickness in a packed bed.</remarks>
    Public Property PlateSpacingM() As Double
        Get
            PlateSpacingM = myPlateSpacingM
        End Get
        Set(ByVal Value As Double)
            myPlateSpacingM = Value
        End Set
    End Property

    ''' <summary>
    ''' The stage spacing as a function of the tower length conversion factor
    ''' </summary>
    Public Property PlateSpacing() As Double
        Get
            PlateSpacing = myPlateSpacingM / NConv.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            myPlateSpacingM = Value * NConv.LengthConversionFactor
        End Set
    End Property

    ''' <summary>
    ''' The stage spacing in inches
    ''' </summary>
    Public ReadOnly Property PlateSpacingIn() As Double
        Get
            PlateSpacingIn = PlateSpacingM / NConv.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' Returns the tower plate crimp height in inches
    ''' </summary>
    Public ReadOnly Property CrimpHeightIn() As Double
        Get
            ' Devices outside 170–175 return 0, and so does CrimpAngleDeg below.
            Select Case intDeviceID
                'From Table 4 (Contacting Stage Data)
                Case 170, 171 'Large and small
                    CrimpHeightIn = 0.75
                Case 172, 173
                    CrimpHeightIn = 0.5
                Case 174, 175
                    CrimpHeightIn = 1.0
                Case Else

            End Select
        End Get
    End Property

    ''' <summary>
    ''' Name states it all
    ''' </summary>
    Public ReadOnly Property CrimpAngleDeg() As Double
        Get
            'From Table 4 (Contacting Stage Data)
            Select Case intDeviceID
                Case 170, 172, 174 'Large
                    CrimpAngleDeg = 60
                Case 171, 173, 175 'Small
                    CrimpAngleDeg = 45
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Solid fraction
    ''' </summary>
    Public ReadOnly Property SolidFraction() As Double
        Get
            ' Stage types 2, 3 and any others return 0. For TPP the value tracks VoidFraction, so
            ' an unlisted TPP device gives 0.
            Select Case myStageType
                Case 4  'Packed bed
                    SolidFraction = 0.0646
                Case 1 'TPP stage
                    SolidFraction = 1 - VoidFraction
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Bulk density
    ''' </summary>
    Public ReadOnly Property BulkDensityLbFt3() As Double
        Get
            BulkDensityLbFt3 = 10.7 'lbs/ft3 ; bulk density
        End Get
    End Property

    ''' <summary>
    ''' Absolute Density
    ''' </summary>
    Public ReadOnly Property AbsDensityLbFt3() As Double
        Get
            AbsDensityLbFt3 = 158.496 'lbs/ft3 ; absolute density
        End Get
    End Property


    ''' <summary>
    ''' Typical wire sizes to be used for packed bed fiber
    ''' </summary>
    ''' <value>Integer Fiber type and Double in inches</value>
    ''' <returns>Double</returns>
    ''' <remarks>Returns 1 to 2 mils if fiber type is not known</remarks>
    Default Public ReadOnly Property DefaultWireDiaIn(ByVal intStyleID As Short) As Double
        Get
            ' Style IDs of zero or below keep 0.01 without reaching the Select.
            DefaultWireDiaIn = 0.01 '1 to 2 mils
            If intStyleID > 0 Then
                Select Case intStyleID
                    Case 11, 57  '	Glass fibers
                        DefaultWireDiaIn = 0.006 '0.006 inch
                    Case 9 '	Sheet Metal
                        DefaultWireDiaIn = 0.00762 '0.00762 inch; 0.1940 mm
                    Case 14 '	Coil Packing
                        DefaultWireDiaIn = 0.00783 '0.00783 inch; 0.1980 mm
                    Case 15 '	Wire Screen
                        DefaultWireDiaIn = 0.00749 '0.00749 inch; 0.1900 mm
                    Case 40 '	Inner Tower Mixing Packing
                        DefaultWireDiaIn = 0.01057 '0.01057 inch; 0.2685 mm
                    Case 39 '	Structured Packing
                        DefaultWireDiaIn = 0.0103 '0.0103 inch; 0.2616 mm
                    Case 10 '	Melt Filters (Stainless)
                        DefaultWireDiaIn = 0.00917 '0.00917 inch; 0.2330 mm
                    Case 30 '	Paper
                        DefaultWireDiaIn = 0.00886 '0.00886 inch; 0.2250 mm
                    Case 3, 5, 6, 8 '	Melt Filters (Polymer)
                        DefaultWireDiaIn = 0.011 ' 0.011 inch; 0.2794 mm
                    Case 7 '	Packed tower plastic packing
                        DefaultWireDiaIn = 0.012 ' 0.012 inch; 0.3048 mm
                    Case Else 'Unknown default type of fibers for packed bed
                        DefaultWireDiaIn = 0.01 ' 1 to 2 mils
                End Select
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns some default fiber diameters based on the
    '''   device type.
    ''' </summary>
    ''' <value>Returns value in feet</value>
    ''' <remarks>Added for experimental and default fiber diameters instead of 
    '''   The wire diameters used in the coalesce stage class.</remarks>
    Public ReadOnly Property FiberDiaFt() As Double
        Get
            ' Dividing by 1,000,000 turns microns into metres, for example 10 µm into 0.00001 m.
            ' The result is then converted to feet.
            FiberDiaFt = DefaultFiberDiaMic / 1000000 / NConv.MtoFtCFac
        End Get
    End Property

    ''' <summary>
    ''' Returns the default fiber diameter in microns
    ''' </summary>
    Public ReadOnly Property DefaultFiberDiaMic() As Double
        Get
            ' Keyed on device ID only, so the same IDs pick the same diameter whatever the stage
            ' type.
            Select Case intDeviceID
                Case 1, 2, 3
                    'Value in microns (5 - 40) Packed tower
                    DefaultFiberDiaMic = 10
                Case Else
                    'Value in microns (5 - 40) Carbon Beds
                    DefaultFiberDiaMic = 8
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Returns bed thickness based on device type
    ''' </summary>
    ''' <remarks>This is a backward compatibility function</remarks>
    Public ReadOnly Property BedThickness() As Double
        Get
            BedThickness = BedThicknessFt * NConv.MtoFtCFac / NConv.SmallDimConversionFactor 'default small dimension conversion factor configured to inches
        End Get
    End Property

    ''' <summary>
    ''' Returns the assumed bed thickness in Feet
    ''' </summary>
    ''' <remarks>Bed thickness changes depending on the unit type.</remarks>
    Public ReadOnly Property BedThicknessFt() As Double
        Get
            BedThicknessFt = DefaultBedThickIn / 12
        End Get
    End Property

    ''' <summary>
    ''' Returns the default bed thickness in inches
    ''' </summary>
    ''' <remarks>Should vary by device ( 1.5 - 2 inches ; 2-5 cm)
    '''For now use value of 3 inches</remarks>
    Public ReadOnly Property DefaultBedThickIn() As Double
        Get
            ' Keyed on device ID regardless of stage type. Device 0 gives zero depth, which makes
            ' packed-bed ThicknessM and pressure drop 0 and turns EffBedAreaM2 into 0/0, that is
            ' NaN.
            Select Case intDeviceID
                Case 1, 14, 15, 16, 21
                    DefaultBedThickIn = 2
                Case 2, 4, 17, 19, 20
                    DefaultBedThickIn = 2.5
                Case 18
                    DefaultBedThickIn = 1.5
                Case 0  'pre-1998 databases don't require the "0" value
                    DefaultBedThickIn = 0
                Case Else
                    DefaultBedThickIn = 3
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Returns an element of the Efficiency array
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Double</returns>
    Public Property Efficiency(ByVal intIndex As Short) As Double
        Get
            ' Valid indices are 0 to 150. Any other index throws IndexOutOfRangeException.
            Efficiency = myEfficiency(intIndex)
        End Get
        Set(ByVal Value As Double)
            myEfficiency(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' Empty volume fraction for a coalescer stage
    ''' </summary>
    Public ReadOnly Property VoidFraction() As Double
        Get
            ' Stage types outside 1–4 and unlisted TPP devices keep 1. With a void fraction of 1
            ' the (1 − VoidFraction) terms vanish, so the hydraulic diameter becomes 0, or 0/0
            ' when the surface area is also 0.
            VoidFraction = 1
            Select Case intStageType
                Case 2, 3 'Sinuous and ZigZag Plate
                    VoidFraction = 0.98
                Case 1  'TPP
                    Select Case intDeviceID
                        Case 7 '	Scrubbing Bubble Cap Tray
                            VoidFraction = 0.95374
                        Case 9 '	Sieve Tray
                            VoidFraction = 0.972021
                        Case 11 '	Ballast Tray
                            VoidFraction = 0.98651
                        Case 14 '	Bubble Cap Tray
                            VoidFraction = 0.95532
                        Case 15 '	SuperFrac Tray
                            VoidFraction = 0.96647
                        Case 39 '	Structured Packing
                            VoidFraction = 0.98749
                        Case 16 '	Generic Tray
                            VoidFraction = 0.98406
                        Case 40 '	Fixed Valve Tray
                            VoidFraction = 0.97342
                        Case 10 '	Unifrac Tray
                            VoidFraction = 0.97224
                        Case 30 '	Rashig Rings/Pall Rings
                            VoidFraction = 0.964
                    End Select
                Case 4  'Packed bed
                    VoidFraction = 0.9325
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Effective Bed Area
    ''' </summary>
    Public ReadOnly Property EffBedAreaM2() As Double
        Get
            Dim myIDecay As Double
            Dim BedThicknessn As Double
            '
            'Find the effective bed area by calculating equiv area (maybe infinite!)
            '    of slice of concrete drum BED for bed width = BedThicknessn and this
            '    bed width at average of inner and outer radius i.e.for the average
            '    circumference.The rest of the cylinder is then full depth or wall
            '    This algorithm is good for thin beds relative to DIA
            'Thickness is in inches

            BedThicknessn = DefaultBedThickIn * NConv.MtoInCFac
            ' This logarithm needs OutsideDiaM greater than twice the bed thickness. If they are
            ' equal the log is infinite and the area comes out 0. If the diameter is smaller the
            ' ratio is negative and the result is NaN. Example: diameter 1 and thickness 0.05 give
            ' ln(1/0.9) = 0.10536.
            myIDecay = System.Math.Log(OutsideDiaM / (OutsideDiaM - 2 * BedThicknessn))

            ' Continuing the example with length 2 and one element: (2 − 0.05) × π × 2 × 0.05 =
            ' 0.61261, and 0.61261 / 0.10536 gives about 5.81 m².
            EffBedAreaM2 = NoOfElements * ((LengthM - BedThicknessn) * NConv.Pi * 2 * BedThicknessn) / myIDecay
        End Get
    End Property

    ''' <summary>
    ''' The velocity of the stage in meters per second
    ''' </summary>
    ''' <param name="EmptyVesselVelocityMS">The velocity of the empty tower in m/s</param>
    ''' <param name="FlowRateM3S">Flow rate in cubic meters per second</param>
    Public ReadOnly Property VelocityMS(ByVal EmptyVesselVelocityMS As Double, ByVal FlowRateM3S As Double) As Double
        Get

            'Handles the Sinuous and heat exchanger cases
            Select Case intStageType
                Case 1, 2, 3 'TPP and Sinuous Plate
                    ' The empty-vessel velocity is raised to the interstitial velocity. For
                    ' example, 3 m/s / 0.98 = 3.061 m/s. Stage types outside 1–4 return 0.
                    VelocityMS = EmptyVesselVelocityMS / VoidFraction
                Case 4  'Packed bed
                    ' Packed beds ignore the empty-vessel velocity. An effective bed area of 0
                    ' makes this infinite.
                    VelocityMS = FlowRateM3S / EffBedAreaM2
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Hydraulic Diameter of Stage
    ''' </summary>
    Private ReadOnly Property HydraulicDiaFt() As Double
        Get
            'Returns the hydraulic diameter of the stage
            HydraulicDiaFt = 6 * (1 - VoidFraction) / (0.6667 * SurfAreaFt2)
        End Get
    End Property

    ''' <summary>
    ''' Specific surface of the coalescer stage
    ''' </summary>
    Public ReadOnly Property SurfAreaFt2() As Double
        Get
            ' Unlisted devices and stage types outside 1–4 return 0.
            Select Case intStageType
                Case 2, 3 'Sinuous and ZigZag Plate
                    Select Case intDeviceID
                        Case 170, 171 'Large and small sinuous
                            SurfAreaFt2 = 49.9
                        Case 172, 173 'Large and smal Zigzag plate
                            SurfAreaFt2 = 66.6
                        Case 174, 175 'Large and small Zigzag screen
                            SurfAreaFt2 = 33.2
                    End Select
                Case 1  'TPP
                    Select Case intDeviceID
                        Case 7 '	Scrubbing Bubble Cap Tray
                            SurfAreaFt2 = 185.112
                        Case 9 '	Sieve Tray
                            SurfAreaFt2 = 976.635
                        Case 11 '	Ballast Tray
                            SurfAreaFt2 = 107.966
                        Case 14 '	Bubble Cap Tray
                            SurfAreaFt2 = 1533.42
                        Case 15 '	SuperFrac Tray
                            SurfAreaFt2 = 2429.95
                        Case 39 '	Structured Packing
                            SurfAreaFt2 = 60.0682
                        Case 16 '	Generic Tray
                            SurfAreaFt2 = 76.5575
                        Case 40 '	Fixed Valve Tray
                            SurfAreaFt2 = 121.042
                        Case 10 '	Unifrac Tray
                            SurfAreaFt2 = 530.566
                        Case 30 '	Rashig Rings/Pall Rings
                            SurfAreaFt2 = 566
                    End Select
                Case 4  'Packed bed
                    ' For a packed bed, 4 × (1 − 0.9325) = 0.27, which is then divided by the
                    ' fiber diameter in feet.
                    SurfAreaFt2 = 4 * (1 - VoidFraction) / FiberDiaFt
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Returns the gas Reynolds Number
    ''' </summary>
    ''' <param name="VelocityFtS">The gas velocity in feet per second</param>
    ''' <param name="DensityLbFt3">The gas density in pounds per cubic foot</param>
    ''' <param name="ViscCp">The gas viscosity in centipoise</param>
    Public ReadOnly Property ReynoldsNum(ByVal VelocityFtS As Double, ByVal DensityLbFt3 As Double, ByVal ViscCp As Double) As Double
        Get

            Select Case intStageType
                Case 2, 3 'Sinuous and ZigZag Plate
                    ' For plate stages the characteristic length is 4ε/S. Device 170 gives 4 ×
                    ' 0.98 / 49.9 = 0.07856 ft. The sinuous pressure-drop formula divides by the
                    ' same length.
                    ReynoldsNum = 4 * VoidFraction / SurfAreaFt2
                Case 1, 4 'TPP and Packed Bed
                    ' Sieve tray example: 6 × 0.027979 / (0.6667 × 976.635) ≈ 0.0002578 ft.
                    ReynoldsNum = HydraulicDiaFt()
            End Select
            ' The factor 0.000672 converts centipoise to lb/(ft·s). Stage types outside 1–4 leave
            ' the length at 0, so the Reynolds number is 0.
            ReynoldsNum = ReynoldsNum * VelocityFtS * DensityLbFt3 / (ViscCp * 0.000672)

        End Get
    End Property

    ''' <summary>
    ''' Returns the friction factor
    ''' </summary>
    ''' <param name="myVelocity">The gas velocity in Ft/s</param>
    ''' <param name="myDensity">The gas density in lb/ft^3</param>
    ''' <param name="myViscosity">The gas viscosity in cp</param>
    Private ReadOnly Property FrictionFactor(ByVal myVelocity As Double, ByVal myDensity As Double, ByVal myViscosity As Double) As Double
        Get

            'Local variable declarations
            Dim myReynoldsNum As Double

            'Call the Reynolds Number property
            myReynoldsNum = ReynoldsNum(myVelocity, myDensity, myViscosity)

            Select Case intStageType
                Case 2, 3 'Sinuous, Zigzag Plate
                    Select Case intDeviceID
                        Case 171, 173, 175
                            ' The small devices 171, 173 and 175 use the higher coefficients. A
                            ' Reynolds number of 0 makes the first term infinite.
                            FrictionFactor = 110 / myReynoldsNum + 0.8
                        Case Else
                            FrictionFactor = 70 / myReynoldsNum + 0.4
                    End Select
                Case 1, 4  'TPP and Packed Bed
                    ' Below 10 the factor is 100/Re, so Re = 4 gives 25. These band edges match
                    ' the exponent bands in PressureDropInH2O, except for the extra split there at
                    ' 500.
                    If myReynoldsNum <= 10 Then
                        FrictionFactor = 100 / myReynoldsNum
                    ElseIf myReynoldsNum <= 50 Then
                        FrictionFactor = 7.5
                    ElseIf myReynoldsNum <= 100 Then
                        FrictionFactor = 2.5
                    ElseIf myReynoldsNum <= 1000 Then
                        FrictionFactor = 1.5
                    Else
                        FrictionFactor = 1
                    End If
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Pressure drop across the coalescer stage in inches of Hg
    ''' </summary>
    ''' <param name="VelocityFtS">The gas velocity in ft/s</param>
    ''' <param name="DensityLbFt3">The gas density in lbs/ft^3</param>
    ''' <param name="ViscCp">The gas viscosity in cp</param>
    Public ReadOnly Property PressureDrop(ByVal VelocityFtS As Double, ByVal DensityLbFt3 As Double, ByVal ViscCp As Double) As Double
        Get

            'Account for the conversion from inches of water to inches of mercury
            '   to match old numbers from validation database
            PressureDrop = PressureDropInH2O(VelocityFtS, DensityLbFt3, ViscCp) * NConv.mmHgtoInWCFac / NConv.AbsPDropConversionFactor

        End Get
    End Property

    ''' <summary>
    ''' Pressure drop across the coalescer stage in inches of H2O
    ''' </summary>
    ''' <param name="VelocityFtS">The gas velocity in Ft/s</param>
    ''' <param name="DensityLbFt3">The gas density in lb/ft^3</param>
    ''' <param name="ViscCp">The gas viscosity in cp</param>
    Public ReadOnly Property PressureDropInH2O(ByVal VelocityFtS As Double, ByVal DensityLbFt3 As Double, ByVal ViscCp As Double) As Double
        Get

            'Local variable declarations
            Dim myReynoldsNum As Double
            Dim myExp_I As Double
            Dim myDeltaP As Double


            'Call the Reynolds Number property
            myReynoldsNum = ReynoldsNum(VelocityFtS, DensityLbFt3, ViscCp)

            ' This zero return covers stage types outside 1–4 and zero velocity or density. It
            ' happens before FrictionFactor could divide by 0.
            If (myReynoldsNum = 0) Then
                PressureDropInH2O = 0
                Return PressureDropInH2O
            End If

            'Determine which exponent is required
            If myReynoldsNum <= 10 Then
                ' The exponent only affects stage types 1 and 4, through the 3 − exponent powers.
                ' Re ≤ 10 gives (1 − ε)² and 0.6667².
                myExp_I = 1
            ElseIf myReynoldsNum <= 50 Then
                myExp_I = 1.25
            ElseIf myReynoldsNum <= 100 Then
                myExp_I = 1.6
            ElseIf myReynoldsNum <= 500 Then
                myExp_I = 1.8
            ElseIf myReynoldsNum <= 1000 Then
                myExp_I = 1.9
            Else
                myExp_I = 2
            End If

            ' myDeltaP is in psi, and the final line converts it at 2.307 × 12 inches of water per
            ' psi. For example, 0.1 psi becomes 2.768 in H2O.
            Select Case intStageType
                Case 2, 3  'Sinuous and ZigZag Plate - use the IChem formula
                    ' Multiplying VelocityFtS by 12 gives in/s before squaring.
                    myDeltaP = 0.000036 * (FrictionFactor(VelocityFtS, DensityLbFt3, ViscCp) _
                        * DensityLbFt3 * Math.Pow(VelocityFtS * 12, 2) * TotalThicknessFt) / (4 * VoidFraction / SurfAreaFt2)
                Case 1  'TPP
                    ' TPP depth uses TotalThicknessFt. NoOfElements is always 1 for TPP, so only
                    ' ThicknessM sets the depth.
                    myDeltaP = 2 * FrictionFactor(VelocityFtS, DensityLbFt3, ViscCp) _
                        * Math.Pow(VelocityFtS * DensityLbFt3, 2) * TotalThicknessFt _
                        * Math.Pow(1 - VoidFraction, 3 - myExp_I) / (144 * HydraulicDiaFt() _
                        * 32.2 * DensityLbFt3 * Math.Pow(0.6667, 3 - myExp_I) * Math.Pow(VoidFraction, 3))
                Case 4  'Packed bed - use the IChem formula
                    ' Packed beds use BedThicknessFt, so NoOfElements does not scale this drop
                    ' even though it scales EffBedAreaM2.
                    myDeltaP = 2 * FrictionFactor(VelocityFtS, DensityLbFt3, ViscCp) _
                        * Math.Pow(VelocityFtS * DensityLbFt3, 2) * BedThicknessFt _
                        * Math.Pow(1 - VoidFraction, 3 - myExp_I) / (144 * HydraulicDiaFt() _
                        * 32.2 * DensityLbFt3 * Math.Pow(0.6667, 3 - myExp_I) * Math.Pow(VoidFraction, 3))
            End Select

            'Return output in inches of water
            PressureDropInH2O = myDeltaP * 2.307 * 12 '2.307 ft H20/psia
        End Get
    End Property

End Class
End Namespace
