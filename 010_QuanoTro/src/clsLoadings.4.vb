Option Strict Off
Option Explicit On

Imports VelteRio
Imports AlleRio

Partial Public Class clsLoadings


    Private objU As UConv
    Private objF As TrayFunc
    Private LoadingPara() As tLoadingPara
    Private intGDMethod As Short


    Public Property Pressure(ByVal intLIndex As Short) As Double
        'Gets and Sets the value of the Pressure
        'implicitly used in KGH2S Unit Loadings
        Get
            ' Values are stored in psia. The listed unit IDs convert without an offset, and all
            ' other units shift by 14.7 psi. The Get and Set branches must stay mirrored so that a
            ' value round-trips.
            Select Case objU.intCurrentPressureUnitID
                Case 0, 1, 4, 6, 8, 10, 12, 14, 16, 18, 20
                    'Bar(g),Barg,kPa(g),kPag,Pag,mbarg,mBarg
                    Pressure = PressurePsia(intLIndex) / objU.PressureConversionFactor
                Case Else
                    'abs
                    Pressure = (PressurePsia(intLIndex) - 14.7) / objU.PressureConversionFactor
            End Select

        End Get
        Set(ByVal Value As Double)

            Select Case objU.intCurrentPressureUnitID
                Case 0, 1, 4, 6, 8, 10, 12, 14, 16, 18, 20
                    'Bar(g),Barg,kPa(g),kPag,Pag,mbarg,mBarg
                    Me.PressurePsia(intLIndex) = Value * objU.PressureConversionFactor
                Case Else
                    'abs
                    PressurePsia(intLIndex) = Value * objU.PressureConversionFactor + 14.7
            End Select
            ' The setter raises the update for this zone only.
            RaiseEvent UpdateAndCalculate(intLIndex)

        End Set
    End Property
    Public ReadOnly Property isPressureF(ByVal intLIndex As Short) As Boolean
        Get
            Return LoadingPara(intLIndex).booPressureF
        End Get

    End Property

    Public Property intGasDensMethod() As Short
        Get
            Return intGDMethod
        End Get
        Set(ByVal Value As Short)
            intGDMethod = Value
        End Set
    End Property

    Public Property Humidity(ByVal intLIndex As Short, ByVal _
    strEqType As String) As Double
        'Get and Set the Humidity for Gas Density calculations
        Get
            With LoadingPara(intLIndex)
                If .booHmidFixed Then
                    Humidity = .dblHmid

                Else
                    Humidity = GetCalculatedValue(intLIndex, strEqType, _
                    Properties.Humidity)
                End If
            End With

        End Get
        Set(ByVal Value As Double)

            HumiditySet(intLIndex) = Value
            ' The update is raised for zone 0, not for intLIndex.
            RaiseEvent UpdateAndCalculate(0)

            ' intTotalZones is raised to the zone index only when the index exceeds intTotalZones.
            If intLIndex > intTotalZones Then
                intTotalZones = intLIndex
            End If

        End Set
    End Property
    Public ReadOnly Property isHumidityF(ByVal intLIndex As Short) As Boolean
        Get
            Return LoadingPara(intLIndex).booHmidFixed
        End Get

    End Property

    Public WriteOnly Property HumiditySet(ByVal intLIndex As Short) As Double

        Set(ByVal Value As Double)

            With LoadingPara(intLIndex)
                .dblHmid = Value
                ' A positive value fixes the humidity and starts the first property-update pass.
                ' Zero or a negative value is still stored, but the getter then ignores it and
                ' uses the property model.
                If Value > 0 Then
                    .booHmidFixed = True
                    ClearCalculatedValue(intLIndex, Properties.Humidity)
                Else
                    .booHmidFixed = False
                End If

            End With

        End Set
    End Property


    Public Property PackingHeight(ByVal intLIndex As Short) As Double
        Get
            ' Internal storage is in metres. Display conversion divides by HeightConversionFactor
            ' on read and multiplies on write.
            PackingHeight = PackingHeightM(intLIndex) / objU.HeightConversionFactor
        End Get

        Set(ByVal Value As Double)
            PackingHeightM(intLIndex) = Value * objU.HeightConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public Property PackingHeightFt(ByVal intLIndex As Short) As Double
        Get
            PackingHeightFt = PackingHeightM(intLIndex) / objU.MtoFtCFac
        End Get

        Set(ByVal Value As Double)
            ' No update event is raised, unlike PackingHeight.
            PackingHeightM(intLIndex) = Value * objU.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property PackingHeightDisplayFromFt(ByVal PackHtFt As Double) As Double
        Get
            ' Converts a value from the feet basis to metres and then to display units. It is the
            ' inverse of PackingHeightFtFromDisplay.
            PackingHeightDisplayFromFt = PackHtFt * objU.MtoFtCFac / objU.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property PackingHeightFtFromDisplay(ByVal PackHtDisplay As Double) As Double
        Get
            ' Inverse of PackingHeightDisplayFromFt, so the two must use the same factors.
            PackingHeightFtFromDisplay = PackHtDisplay * objU.HeightConversionFactor / objU.MtoFtCFac
        End Get
    End Property


    Public Property PackingHeightM(ByVal intLIndex As Short) As Double
        'calculates the Packing Height 
        'distinguishes between a specified Height or the Number
        'of Layers
        Get
            ' The layer count wins when it is flagged and positive. Example: 4 layers of device 25
            ' (0.270 m per layer) gives 4 × 0.270 = 1.08 m.
            If LoadingPara(intLIndex).booNoOfLayersF And NoOfLayers(intLIndex) > 0 Then
                PackingHeightM = NoOfLayers(intLIndex) * PackingHtM(intPackingID(intLIndex))
            Else
                PackingHeightM = LoadingPara(intLIndex).dblPackingHt
            End If

        End Get
        Set(ByVal Value As Double)

            With LoadingPara(intLIndex)
                .dblPackingHt = Value

                ' A positive height clears the layer flag, so height and layer count are never
                ' both flagged as inputs. A non-positive value clears only the height flag. No
                ' update event is raised here; PackingHeight raises it.
                If Value > 0 Then
                    isPackingHeightF(intLIndex) = True
                    isNoOfLayersF(intLIndex) = False

                Else
                    isPackingHeightF(intLIndex) = False

                End If

            End With
        End Set
    End Property
    Public Property isPackingHeightF(ByVal intLIndex As Short) As Boolean
        'Returns if the Packing Height has been specified
        Get
            isPackingHeightF = LoadingPara(intLIndex).booPackingHtF
        End Get
        Set(ByVal value As Boolean)
            LoadingPara(intLIndex).booPackingHtF = value
        End Set
    End Property

    Public WriteOnly Property NoOfLayersSet(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            With LoadingPara(intLIndex)
                .dblNoOfLayers = Value
                ' A positive layer count clears the height flag, which mirrors the PackingHeightM
                ' setter.
                If Value > 0 Then
                    isNoOfLayersF(intLIndex) = True
                    isPackingHeightF(intLIndex) = False
                Else
                    isNoOfLayersF(intLIndex) = False
                End If

            End With
        End Set

    End Property

    Public Property NoOfLayers(ByVal intLIndex As Short) As Double
        'calculates the number of layers depending on the several different
        'input characteristics

        Get
            With LoadingPara(intLIndex)
                If .booNoOfLayersF Then
                    NoOfLayers = .dblNoOfLayers

                ElseIf (.booPackingHtF And PackingHtM(.intPackID) > 0) Then
                    NoOfLayers = .dblPackingHt / PackingHtM(intPackingID(intLIndex))

                Else
                    NoOfLayers = 0

                End If
            End With

        End Get
        Set(ByVal Value As Double)

            NoOfLayersSet(intLIndex) = Value
            RaiseEvent UpdateAndCalculate(intLIndex)

        End Set
    End Property

    Public Property isNoOfLayersF(ByVal intLIndex As Short) As Boolean
        Get
            'Returns if the Number of Layers have been specified
            isNoOfLayersF = LoadingPara(intLIndex).booNoOfLayersF
        End Get
        Set(ByVal value As Boolean)
            'Sets the the Number of Layers have been specified
            LoadingPara(intLIndex).booNoOfLayersF = value
        End Set
    End Property
    Public Function PackingHtM(ByVal intDeviceID As Short) As Double
        'Provides Packing Height [mm] as function of
        'device type (f(intDeviceID))
        'values derived from pilot plant sizes

        Select Case intDeviceID
            'MULTITRAY
            Case 39, 89
                'SULZER DX
                PackingHtM = 271
                'unchanged

            Case 106
                'SULZER BX
                PackingHtM = 263.5
                'unchanged

            Case 30
                'SULZER CY
                PackingHtM = 289

            Case 24
                'SULZER DP
                PackingHtM = 268.5
                'unchanged

            Case 102
                'SULZER MELLAPAK 750Y
                PackingHtM = 284


            Case 25, 107
                PackingHtM = 270
                'MELLAPAK250

            Case 103
                PackingHtM = 287
                'MELLAPAK125

            Case 26
                PackingHtM = 266.5
                'Hoppecke Plastikpackung
                'changed


            Case 104
                PackingHtM = 283
                'CASCADE MINI RINGS CMR-Ac - changed

            Case 90
                'SELLAVIK GRIDPAC T
                PackingHtM = 263
                'unchanged

            Case 31
                'GCSELLAVIK GRIDPAC AX
                PackingHtM = 286

            Case 27
                ' PWA HOCKEY TRAYS SERIES I
                PackingHtM = 265.5

            Case 105
                ' PWA MODIFIED WYE TRAYS
                PackingHtM = 282.5

            Case 49
                PackingHtM = 263.5

            Case 32
                PackingHtM = 286

            Case 28
                PackingHtM = 266.5

            Case 47
                PackingHtM = 285

            Case 603
                PackingHtM = 265

            Case 50
                PackingHtM = 285

            Case 29
                PackingHtM = 268


            Case 112
                PackingHtM = 278

            Case 101, 100
                PackingHtM = 267

            Case 109
                PackingHtM = 263

            Case 108
                PackingHtM = 279.4

            Case 111
                PackingHtM = 251

            '"Flow Through"
            Case 91
                'SULZER 8XM
                PackingHtM = 270

            Case 92
                'SULZER ATAPAK
                PackingHtM = 268

            Case 94
                'SULZER BX
                PackingHtM = 267


            Case 117
                'Sandwich config
                PackingHtM = 301.8

            Case 115
                PackingHtM = 278.5


            Case 114
                PackingHtM = 278

            Case 95
                PackingHtM = 270

            Case 116
                PackingHtM = 272.5

            Case 93
                PackingHtM = 268

            Case 193
                'Packing Rings
                PackingHtM = 273

            Case 205
                'PW Innovative Packing (IPP)
                PackingHtM = 282.5

            Case 249
                'SULZER DX p
                PackingHtM = 263.5
                'unchanged


            Case 232
                ' PWA HOCKEY TRAYS SERIES I p
                PackingHtM = 286


            Case 228
                PackingHtM = 266.5


            Case 247
                PackingHtM = 280

            Case 613
                PackingHtM = 265

            Case 250
                PackingHtM = 290

            Case 229
                PackingHtM = 268

            Case 851
                'EF-Kombipack DN28-PE
                PackingHtM = 266
            Case 852
                'EF-Metalloprismen PL16
                PackingHtM = 268
            Case 853
                'EF-Ringe DN-28-PE
                PackingHtM = 278
            Case 854
                'EF-Spiralen DN-20 PE
                PackingHtM = 274
            Case 855
                'EF-Sattel'Ringe DN-20 Metall
                PackingHtM = 274
            Case 856
                'EF-Sattel'Ringe DN-25 PE
                PackingHtM = 273
            Case 858
                'EF-Gitter Y-Struktur
                PackingHtM = 283

            Case 42, 43
                'Mellapak 250 Y
                PackingHtM = 300

            Case 113
                PackingHtM = 303

            Case 33
                'Packing Wires
                PackingHtM = 301
                'new

            Case 110
                'Sandwich 5packing
                PackingHtM = 302
                'new

            Case 148, 48
                'Generic
                PackingHtM = 250

            Case 251
                'Combiflex
                PackingHtM = 305

            ' These device IDs all share a per-layer height of 70 mm.
            Case 55, 22, 56, 57, 23, 58
                'Conventional Column or Two-Phase Separator
                PackingHtM = 70

            Case 59, 54, 52
                PackingHtM = 138

            ' Unlisted devices fall through with 0, which the caller treats as having no per-layer
            ' height.
            Case Else
                'NOTE, other packing (wire mesh) 200-400

        End Select
        ' The table is in millimetres and is converted to metres here, so this division must stay
        ' after the Select. Unlisted devices return 0.
        PackingHtM = PackingHtM / 1000


    End Function

    Public Function isPackingHeightDefined() As Boolean
        'checks if the Packing Height has been defined
        'for Plot Loadings
        Dim i As Short

        'Init
        isPackingHeightDefined = False

        ' Scans zones 0 to 99 and stops at the first zone that fails isValidLoad, so zones after a
        ' gap are not checked. It returns True for the first zone with a positive height.
        For i = 0 To 99
            With Me
                If Not .isValidLoad(i, clsLoadingsResources.GetLoadingString(638)) Then
                    Exit For
                ElseIf .PackingHeightM(i) > 0 Then
                    isPackingHeightDefined = True
                    Exit For
                End If
            End With
        Next

    End Function

    Public Property PackingThickness(ByVal intLIndex As Short) As Double
        Get
            ' Display units come from SmallDimConversionFactor, not from the height factor.
            PackingThickness = PackingThicknessM(intLIndex) / objU.SmallDimConversionFactor
        End Get

        Set(ByVal Value As Double)

            With LoadingPara(intLIndex)

                PackingThicknessM(intLIndex) = Value * objU.SmallDimConversionFactor
                ' Raises the update after the metre value is stored, so the recalculation sees the
                ' new thickness.
                RaiseEvent UpdateAndCalculate(intLIndex)

            End With


        End Set
    End Property


    Public ReadOnly Property PackingThicknessFt(ByVal intLIndex As Short) As Double
        Get
            PackingThicknessFt = PackingThicknessM(intLIndex) / objU.MtoFtCFac

        End Get
    End Property


    Public Property PackingThicknessM(ByVal intLIndex As Short) As Double
        Get
            If isPackingThicknessF(intLIndex) Then
                PackingThicknessM = LoadingPara(intLIndex).dblPackThickness
            Else
                ' If no thickness was specified, the device default is converted from mm to m.
                ' Example: wire mesh 0.3 mm gives 0.0003 m. Unlisted devices give 0.
                PackingThicknessM = 0.001 * DefaultPackThicknessMM(Me.intPackingID(intLIndex))
            End If
        End Get

        Set(ByVal Value As Double)

            With LoadingPara(intLIndex)

                .dblPackThickness = Value
                ' A value of 0 or less clears the specified flag, so the getter returns the
                ' default thickness instead of the stored value.
                If Value > 0 Then
                    .booPackThicknessF = True
                Else
                    .booPackThicknessF = False
                End If

            End With

        End Set
    End Property

    Public ReadOnly Property DefaultPackThicknessMM(ByVal intPackID As Short) As Double
        Get
            'provides packing thickness [mm], as a function of
            ' device type f (intDeviceID)
            'values derived from pilot plant sizes
            'NOTE, simplification for packings is used
            'data sources are EVROVEL data and vendor information
            'current version supports only packings, no tow gas tool


            Select Case intPackID
                ' Different device groups share the same 0.1 mm default.
                Case 103, 26, 94, 91, 30, 24, 104, 90, 95, 114, 116, 117, 105, 49
                    'MELLAPAK125, BX, 8XM, CY, DP, CMR - Ac , GriFla 125X & others LeVa
                    'packing thickness obtained from the
                    'respective vendor.
                    DefaultPackThicknessMM = 0.1

                Case 205, 249
                    'PW Innovative Packing, SULZER DX p
                    DefaultPackThicknessMM = 0.2

                Case 31, 27, 102, 25, 92
                    'MELLAPAK 500Y, GriFla, Hockey Tray, MELLAPAK 250Y, Atapak
                    'information obtained from packings vendor
                    DefaultPackThicknessMM = 0.1

                Case 32, 232, 28, 228, 108
                    ' FlexiPac 50HC, FlexiPac 50YX, Prismen
                    ' Cascade mini rings CMR-Ac
                    DefaultPackThicknessMM = 0.2

                Case 106, 39, 89, 109, 111, 101, 100
                    ' SULZER BX, SULZER DX, Intalox IMTD
                    ' IMTP packings
                    DefaultPackThicknessMM = 0.1


                Case 852, 851, 853
                    'EF-Metalloprismen
                    'EF-Sattel'Ringe
                    DefaultPackThicknessMM = 0.1


                Case 854, 855, 856, 858
                    'EF-Spiralen
                    'EF-Sattel'Ringe
                    'Metall
                    'EF-Gitter
                    DefaultPackThicknessMM = 0.2
                Case 47, 603, 247, 613, 50, 29, 250, 229
                    'Wire Mesh
                    '.3mm

                    DefaultPackThicknessMM = 0.3
                    'Not Specified
                Case Else
                    ' 0 means that no default thickness is known for this device.
                    DefaultPackThicknessMM = 0

            End Select
        End Get
    End Property
    ''' <summary>
    ''' Devices not listed return 0 because there is no Case Else.
    ''' </summary>
    Public ReadOnly Property SSAStd(ByVal intPackID As Short) As Double
        'Provides standard specific surface area for packings
        'This is used to scale-up sheet values to other pressures
        Get
            Select Case intPackID
                Case 103, 26, 94
                    'MELLAPAK125, SULZER BX
                    SSAStd = 295

                Case 91, 30, 24
                    ' SULZER 8XM, SULZER CY, SULZER DP
                    SSAStd = 420

                Case 104, 90, 95
                    'Cascade mini rings CMR - Ac
                    'Sellavik GridPac T, LeVa Pack
                    SSAStd = 250

                Case 105, 49, 205, 249
                    'Hockey Trays, Multipac Super, PW Innovative Packing, Diamond Packing P
                    SSAStd = 155

                Case 31, 27, 110, 113
                    'GriFla, Hockey Tray, Sandwich Packing, Combined Pack
                    SSAStd = 225

                Case 102, 92
                    'MELLAPAK 750Y, Sulzer Atapak
                    SSAStd = 350

                Case 47, 603, 247, 613
                    'Wire Mesh, P
                    SSAStd = 80

                Case 32, 232, 28, 228, 43
                    ' FlexiPac 50HC, FlexiPac 50YX, Prismen, Intalox IMTD
                    SSAStd = 110

                Case 50, 250, 29, 229
                    'DP-2 New
                    SSAStd = 55

                Case 106, 109, 111, 148, 48
                    'SULZER BX
                    'ValveTray with Capillaries, liquid whirler
                    'Intalox super Intalox & VSP
                    'Generic Packing
                    SSAStd = 500

                Case 39, 89, 101, 100
                    'FlexiRing, IMPT 35S, Intalox standard
                    SSAStd = 725

                Case 852
                    'EF-Metalloprismen
                    SSAStd = 250
                Case 851
                    'EF-Kombipack
                    SSAStd = 310
                Case 853
                    'Sattel Ringe DN 28-PE
                    SSAStd = 215
                Case 854
                    'EF-Spirale DN-20 PE
                    SSAStd = 170
                Case 855
                    'Sattel Ringe DN-20 Metall
                    SSAStd = 135
                Case 856
                    'EF-Sattel'Ringe DN-25 PE
                    SSAStd = 90
                Case 858
                    'EF-Gitter Y-Struktur
                    SSAStd = 90

            End Select
        End Get

    End Property
    Public Property isPackingThicknessF(ByVal intLIndex As Short) As Boolean
        Get
            'Returns if Packing Thickness is Specified by the user
            If LoadingPara(intLIndex).booPackThicknessF Then
                Return True
            Else
                Return False
            End If

        End Get
        Set(ByVal value As Boolean)
            'Sets if Packing Thickness is Specified by the user
            LoadingPara(intLIndex).booPackThicknessF = value
        End Set
    End Property
    Public Property TwrDia(ByVal intLIndex As Short, ByVal _
    strEqType As String) As Double
        Get
            ' The display value is the metre value divided by TwrDiaConversionFactor. The setter
            ' multiplies by the same factor.
            TwrDia = TwrDiaM(intLIndex, strEqType) / objU.TwrDiaConversionFactor
        End Get

        Set(ByVal Value As Double)
            TwrDiaM(intLIndex, strEqType) = Value * objU.TwrDiaConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public ReadOnly Property TwrDiaFt(ByVal intLIndex As Short, ByVal _
    strEqType As String) As Double
        Get
            ' The feet value is based on the derived diameter when no diameter is stored.
            TwrDiaFt = TwrDiaM(intLIndex, strEqType) / objU.MtoFtCFac
        End Get

    End Property

    Public Property TwrDiaM(ByVal intLIndex As Short, ByVal _
    strEqType As String) As Double
        'determines the tower diameter (f(Loading Index))
        'values derived from IDC or calculation of tower diameter
        Get
            With LoadingPara(intLIndex)
                If .dblTwrDia > 0 Then
                    TwrDiaM = .dblTwrDia
                Else
                    ' The diameter is derived from the area of one element, which is the total
                    ' area divided by intAreaElements.
                    TwrDiaM = objF.TwrDiaCalc(intAreaType(intLIndex), _
                     TwrAreaM2(intLIndex, 0, strEqType) / _
                        Me.intAreaElements(intLIndex))

                End If
            End With

        End Get
        Set(ByVal Value As Double)


            With LoadingPara(intLIndex)

                .dblTwrDia = Value

                ' A positive diameter becomes the governing input. It clears the area flag and the
                ' Manning, residence-time and minimum-liquid flags, so those no longer override
                ' it.
                If Value > 0 Then
                    .booTwrDiaF = True
                    .booTwrAreaF = False


                    ' Clearing booVLRateRev stops TwrAreaM2 from deriving the area from the liquid
                    ' load.
                    If .booLiqLoadF Or .booIWLiqF Then
                        'The Liquid Load took Precedence and then the TwrArea was Derived
                        .booVLRateRev = False
                    End If

                    .booManningF = False
                    .booResTimeF = False
                    .booMinLiqHCF = False
                    .booMinLiqVCF = False

                Else
                    ' The stored value is also 0 here, so the getter falls back to deriving the
                    ' diameter from the area.
                    .booTwrDiaF = False

                End If
            End With

        End Set
    End Property

    Public WriteOnly Property SetTwrDiaM(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            ' Writes the raw value only. No flags change and no update event is raised.
            LoadingPara(intLIndex).dblTwrDia = Value
        End Set
    End Property

    Public Property isTwrDiaF(ByVal intLIndex As Short) As Boolean
        Get
            isTwrDiaF = LoadingPara(intLIndex).booTwrDiaF
        End Get
        Set(ByVal Value As Boolean)

            LoadingPara(intLIndex).booTwrDiaF = Value

        End Set
    End Property

    Public Property TwrAreaM2(ByVal intIndex As Short, ByVal WallDistanceM As Double, ByVal _
    strEqType As String) As Double
        'determines the tower area f(Loading Index))
        'values derived from IDC or calculation of tower diameter
        'NOTE assumption that area OF ONE AREA ELEMENT is constant, can be
        'varied to different areas
        Get
            Dim sngTemp As Double

            With LoadingPara(intIndex)

                TwrAreaM2 = .dblTwrArea
                ' A user-fixed area returns the stored value as is, so the empty branch is
                ' intended.
                If isTwrAreaF(intIndex) Then
                Else
                    ' Precedence for a zone not fixed by the user: a liquid-load reversal comes
                    ' first, then the area-calculation inputs, then the base circle from the
                    ' diameter. If none applies, the stored dblTwrArea is returned unchanged.
                    If (.booLiqLoadF Or .booIWLiqF) And .booVLRateRev Then
                        'The Liquid Load took Precedence
                        TwrAreaM2 = LiqVolRateM3Hr(intIndex, strEqType) / _
                        LiquidLoadM3HrM2(intIndex, 1, WallDistanceM, strEqType)

                    ElseIf isTwrAreaDefined(intIndex) Then
                        ' set execution option of the TowerAreaCalculation
                        If .intAreaCalcType = 4 Then
                            sngTemp = objF.TwrAreaCalc(intAreaType(intIndex), .dblTwrDia, _
                            WidthM(intIndex), .dblStartDeg, .dblEndDeg, intAreaElements(intIndex), _
                            .booElliDeg, .booAreaDeg, .booWidthMeas)
                        Else
                            sngTemp = objF.TwrAreaCalc(intAreaType(intIndex), .dblTwrDia, _
                            .dblWidth, .dblStartDeg, PadAngleDeg(intIndex), intAreaElements(intIndex), _
                            .booElliDeg, .booAreaDeg, .booWidthMeas)
                        End If

                        ' A non-positive calculated area leaves the stored dblTwrArea in place
                        ' instead of overwriting it.
                        If sngTemp > 0 Then
                            TwrAreaM2 = sngTemp
                        End If

                    ' Area type 2 is excluded here, so it never gets the base-case area from the
                    ' diameter.
                    ElseIf .dblTwrDia > 0 And Not (intAreaType(intIndex) = 2) Then
                        'Type=2 Open and Two Phase Separator
                        'Base Case
                        TwrAreaM2 = objF.TowerAreaCalc(.dblTwrDia, WallDistanceM)
                    End If
                End If

            End With



        End Get
        Set(ByVal Value As Double)

            With LoadingPara(intIndex)

                ' The raw value is kept even when it is not positive. Only the flag decides
                ' whether it governs.
                .dblTwrArea = Value
                If Value > 0 Then
                    .booTwrAreaF = True
                    .booTwrDiaF = False
                    ' Clearing booVLRateRev keeps the fixed area from being replaced by the
                    ' liquid-load derivation.
                    If .booIWLiqF Or .booLiqLoadF Then
                        'The Liquid Load took Precedence and then the TwrDia was Derived
                        .booVLRateRev = False
                    End If
                    ' The diameter is rederived from the area of one element, so dblTwrDia stays
                    ' consistent with a fixed area. With a non-positive value only the flag is
                    ' cleared and the old diameter is kept.
                    .dblTwrDia = objF.TwrDiaCalc _
                    (intAreaType(intIndex), .dblTwrArea / _
                         intAreaElements(intIndex))

                Else
                    .booTwrAreaF = False

                End If

            End With

        End Set

    End Property
    Public WriteOnly Property TwrAreaDesignFt2(ByVal intIndex As Short) As Double
        Set(ByVal Value As Double)


            If Value > 0 Then

                With Me.LoadingPara(intIndex)

                    ' Only the first positive design area is stored, and booAreaSetF blocks later
                    ' writes. The update event is still raised on each positive value.
                    If Not isAreaSet(intIndex) Then
                        ' The design value is converted with M2toFt2CFac before it is stored as
                        ' the area.
                        .dblTwrArea = Value * Me.objU.M2toFt2CFac
                        .booAreaSetF = True
                    End If

                End With

                RaiseEvent UpdateAndCalculate(intIndex)
            End If

        End Set

    End Property


    Public Property TwrAreaFt2(ByVal intLIndex As Short, ByVal WallDistanceM As Double, ByVal _
    strEqType As String) As Double
        Get
            ' Uses the same factor as TwrAreaDesignFt2, applied in reverse.
            TwrAreaFt2 = TwrAreaM2(intLIndex, WallDistanceM, strEqType) _
            / objU.M2toFt2CFac
        End Get
        Set(ByVal Value As Double)
            ' Zero or negative input is ignored, and the stored area stays unchanged.
            If Value > 0 Then
                mEloadings(intLIndex).mglgTowerArea = Value * UConv.M2toFt2CFac
            End If
        End Set
    End Property
End Class
