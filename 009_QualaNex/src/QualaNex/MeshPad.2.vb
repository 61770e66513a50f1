' Exposes per-design properties of MeshPad, each indexed by intDIndex into the _designSettings
' array, with values kept in settings slots whose names differ from the property names. Unit-aware
' properties keep an internal value and convert through _unitConversion factors, dividing on read
' and multiplying on write. Many setters raise CalculateResults so dependent results are
' recomputed. The zone count from intNoOfZonesx decides how many of the inlet, outlet and third
' zone objects feed the volume-fraction-weighted totals. Product names are built from device and
' application IDs through strStyleName.
Option Strict Off
Option Explicit On

Imports AlleRio.Utilities
Namespace QualaNex
Partial Public Class MeshPad

    ''' <summary>
    ''' Internal liquid load limit, held in the Velocity slot. Its setter stores the value as given
    ''' and raises no CalculateResults, unlike MaxAllowableLiqLoadX.
    ''' </summary>
    Public Property MaxAllowableLiqLoadM3hM2x(ByVal intDIndex As Short) As Double
        Get
            ' Zero or a negative stored value counts as unset, so the getter falls back to
            ' DefaultMaxAllowableLiqLoadM3hM2 rather than returning it.
            Return If(_designSettings(intDIndex).Velocity > 0, _designSettings(intDIndex).Velocity, DefaultMaxAllowableLiqLoadM3hM2)
        End Get

        Set(ByVal Value As Double)
            _designSettings(intDIndex).Velocity = Value
        End Set

    End Property

    Public ReadOnly Property MaxAllowableLiqLoadGpmFt2x(ByVal intDIndex As Short) As Double
        Get
           ' Uses the getter above, so the default also applies here; with nothing stored,
           ' 6.1111111 / 2.44444444 gives about 2.5.
           Return MaxAllowableLiqLoadM3hM2x(intDIndex) / 2.44444444
        End Get
    End Property

    ''' <summary>
    ''' Display-unit view of the same value; a round trip holds, e.g. setting 3 with a factor of 2
    ''' stores 6 and reading gives 6 / 2 = 3. Setting 0 stores 0, after which reads return the
    ''' default divided by the factor.
    ''' </summary>
    Public Property MaxAllowableLiqLoadX(ByVal intDIndex As Short) As Double
        Get
            Return MaxAllowableLiqLoadM3hM2x(intDIndex) / _unitConversion.LiqLoadConversionFactor
        End Get

        Set(ByVal Value As Double)
            _designSettings(intDIndex).Velocity = Value * _unitConversion.LiqLoadConversionFactor
            RaiseEvent CalculateResults()
        End Set
    End Property

    Public ReadOnly Property DefaultMaxAllowableLiqLoadM3hM2() As Double
        Get
            Return 6.1111111
        End Get
    End Property

    ''' <summary>
    ''' For application ID 2 the zone count is the user-set HoleCount slot; any other application
    ''' takes it from _trayFunction for the current device. The setter writes HoleCount in every
    ''' case, so for other applications a set value does not change what the getter returns.
    ''' </summary>
    Public Property intNoOfZonesx(ByVal intDIndex As Short) As Short
        Get
            Dim NoOfZones As Short

            If intApplicationIDx(intDIndex) = 2 Then
                ' A stored count of 0 is read as one zone, so callers never see zero zones for
                ' application 2.
                NoOfZones = If(_designSettings(intDIndex).HoleCount = 0, 1, _designSettings(intDIndex).HoleCount)
            Else
                NoOfZones = _trayFunction.intNumberOfZones(intDeviceIDx(intDIndex))
            End If
            Return NoOfZones
        End Get

        Set(ByVal Value As Short)
            With _designSettings(intDIndex)
                .HoleCount = Value

                ' Only a switch to a single zone syncs thickness: if the inlet zone's
                ' isMeshThicknessF flag is set, its MeshThicknessMx is copied into the TraySpacing
                ' slot; if not, the pad-level MeshThicknessMx for this index is pushed into the
                ' inlet zone.
                If Value = 1 Then
                    If .InletZone.isMeshThicknessF = True Then
                        .TraySpacing = .InletZone.MeshThicknessMx
                    Else
                        .InletZone.MeshThicknessMx = Me.MeshThicknessMx(intDIndex)
                    End If
                End If
            End With

            RaiseEvent CalculateResults()
        End Set
    End Property

    ''' <summary>
    ''' Writes the zone count alone, skipping the single-zone thickness sync and the recalculation
    ''' event that intNoOfZonesx performs.
    ''' </summary>
    Public WriteOnly Property intCustomNoOfZonesSetX(ByVal intDIndex As Short) As Short
        Set(ByVal Value As Short)
            _designSettings(intDIndex).HoleCount = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the product label; isNumberOnly returns just the style name of the main device,
    ''' without leading space or zone breakdown.
    ''' </summary>
    Public ReadOnly Property strProductNamex(ByVal intDIndex As Short, Optional isNumberOnly As Boolean = False) As String
        Get
            Dim DeviceID, intZone1ID, intZone2ID, intZone3ID As Short
            Dim StyleName As String

            ' The explicit device ID is used only when it is positive and the application ID is 1.
            ' In every other case DeviceID and the three zone IDs are passed to StdStyleNumbers,
            ' and the values they hold afterwards drive the rest of the naming.
            If intDeviceIDx(intDIndex) > 0 And intApplicationIDx(intDIndex) = 1 Then
                DeviceID = intDeviceIDx(intDIndex)
            Else
                StdStyleNumbers(intDIndex, DeviceID, intZone1ID, intZone2ID, intZone3ID)
            End If

            ' With no usable device the full label falls back to VorO, while the number-only form
            ' is empty.
            If DeviceID <= 0 Then
                StyleName = If(isNumberOnly, "", VorO)
            Else
                If isNumberOnly = True Then
                    StyleName = strStyleName(DeviceID)
                Else
                    ' A single device name is used when there is one zone or the application is
                    ' not 2; the full form gets a leading space.
                    If intNoOfZonesx(intDIndex) = 1 Or intApplicationIDx(intDIndex) <> 2 Then
                        StyleName = " " & strStyleName(DeviceID)
                    Else
                        ' Multi-zone application 2 lists each zone's style joined by " x "; e.g.
                        ' zone IDs 1, 3 and 0 give strStyleName(1) & " x " & strStyleName(3). A
                        ' zero first zone falls back to VorO, and the third zone is added only
                        ' when positive.
                        If intZone1ID = 0 Then
                            StyleName = VorO
                        Else
                            StyleName = strStyleName(intZone1ID) & " x " & strStyleName(intZone2ID)

                            If intZone3ID > 0 Then
                                StyleName = StyleName & " x " & strStyleName(intZone3ID)
                            End If
                        End If
                    End If
                End If
            End If
            Return StyleName
        End Get

    End Property

    ''' <summary>
    ''' Maps a device ID to its style name; cases are matched by value, so their order does not
    ''' matter. IDs 12 and 35 share pTK and IDs 15 and 34 share pDY, IDs 16 and 38 return literal
    ''' names, and an unmatched ID returns an empty string.
    ''' </summary>
    Public ReadOnly Property strStyleName(ByVal intDeviceID As Short) As String
        Get
            Select Case intDeviceID
                Case 1
                    strStyleName = pCA
                Case 2
                    strStyleName = pCAHD
                Case 3
                    strStyleName = pCB
                Case 4
                    strStyleName = pCC
                Case 5
                    strStyleName = pBX
                Case 6
                    strStyleName = pFX
                Case 7
                    strStyleName = pFA
                Case 8
                    strStyleName = pFN
                Case 9
                    strStyleName = pKSF
                Case 10
                    strStyleName = pII
                Case 11
                    strStyleName = pSMV
                Case 57
                    strStyleName = pSMVT
                Case 12
                    strStyleName = pTK
                Case 13
                    strStyleName = pMK
                Case 38
                    strStyleName = "KCH"
                Case 14
                    strStyleName = pPK
                Case 15
                    strStyleName = pDY
                Case 16
                    strStyleName = "KI"
                Case 17
                    strStyleName = pyK4
                Case 18
                    strStyleName = pGR4
                Case 19
                    strStyleName = pGS2
                Case 20
                    strStyleName = pGR2
                Case 21
                    strStyleName = pGSA
                Case 22
                    strStyleName = pGRA
                Case 23
                    strStyleName = pGS1
                Case 24
                    strStyleName = pGR1
                Case 25
                    strStyleName = pGS3
                Case 26
                    strStyleName = pGR3
                Case 27
                    strStyleName = pGRD
                Case 28
                    strStyleName = pGSD
                Case 29
                    strStyleName = pECA
                Case 30
                    strStyleName = pEGC
                Case 31
                    strStyleName = pIDY
                Case 32
                    strStyleName = pDKH
                Case 33
                    strStyleName = pDS1
                Case 37
                    strStyleName = pDS2
                Case 34
                    strStyleName = pDY
                Case 35
                    strStyleName = pTK
                Case 36
                    strStyleName = pNFT
                Case 54
                    strStyleName = pSTD
                Case 58
                    strStyleName = pTrayPadExtenders
                Case Else
                    strStyleName = ""
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Material ID is held in the TrayCount slot; changing it raises no recalculation.
    ''' </summary>
    Public Property intMaterialIDx(ByVal intDIndex As Short) As Short
        Get
            Return _designSettings(intDIndex).TrayCount
        End Get

        Set(ByVal Value As Short)
            _designSettings(intDIndex).TrayCount = Value
        End Set
    End Property

    Public ReadOnly Property strMaterial(ByVal intMaterialID As Short) As String
        Get
            ' Any ID outside 1 to 5, including 0, keeps this default name.
            strMaterial = "metal" 'default material of construction

            Select Case intMaterialID
                Case 1
                    strMaterial = CARBON
                Case 2
                    strMaterial = ppSS316
                Case 3
                    strMaterial = ppSS304
                Case 4
                    strMaterial = pyMoneelK
                Case 5
                    strMaterial = COTTON
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Application ID is held in the ValveCount slot and its setter raises no CalculateResults.
    ''' </summary>
    Public Property intApplicationIDx(ByVal intDIndex As Short) As Short
        Get
            Return _designSettings(intDIndex).ValveCount
        End Get

        Set(ByVal Value As Short)
            _designSettings(intDIndex).ValveCount = Value

            ' Choosing application 2 clears the device ID, so strProductNamex then takes the
            ' StdStyleNumbers path and intNoOfZonesx reads HoleCount.
            If Value = 2 Then intDeviceIDx(intDIndex) = 0
        End Set
    End Property

    ''' <summary>
    ''' Selection ID is held in the RowCount slot.
    ''' </summary>
    Public Property intSelectionIDx(ByVal intDIndex As Short) As Short
        Get
            Return _designSettings(intDIndex).RowCount
        End Get
        Set(ByVal Value As Short)
            _designSettings(intDIndex).RowCount = Value

            ' Every assignment, even of the same value, resets a positive PassCount to 0.
            If _designSettings(intDIndex).PassCount > 0 Then _designSettings(intDIndex).PassCount = 0
        End Set
    End Property

    ''' <summary>
    ''' Option ID is held in the ZoneCount slot, with no side effects on set.
    ''' </summary>
    Public Property intOptionIDx(ByVal intDIndex As Short) As Short
        Get
            Return _designSettings(intDIndex).ZoneCount
        End Get
        Set(ByVal Value As Short)
            _designSettings(intDIndex).ZoneCount = Value
        End Set
    End Property

    ''' <summary>
    ''' Held in the WeirHeight slot. This and the next three properties raise CalculateResults only
    ''' for index 0; other indices update silently.
    ''' </summary>
    Public Property PctQualityX(ByVal intDIndex As Short) As Double
        Get
            Return _designSettings(intDIndex).WeirHeight
        End Get
        Set(ByVal Value As Double)
            _designSettings(intDIndex).WeirHeight = Value

            If intDIndex = 0 Then RaiseEvent CalculateResults()
        End Set
    End Property

    ''' <summary>
    ''' Held in the HoleDiameter slot.
    ''' </summary>
    Public Property DissolvedSolidsPpm(ByVal intDIndex As Short) As Double
        Get
            Return _designSettings(intDIndex).HoleDiameter
        End Get
        Set(ByVal Value As Double)
            _designSettings(intDIndex).HoleDiameter = Value

            If intDIndex = 0 Then RaiseEvent CalculateResults()
        End Set
    End Property

    ''' <summary>
    ''' Held in the ActiveArea slot.
    ''' </summary>
    Public Property PctDissolvedSolids(ByVal intDIndex As Short) As Double
        Get
            Return _designSettings(intDIndex).ActiveArea
        End Get
        Set(ByVal Value As Double)
            _designSettings(intDIndex).ActiveArea = Value

            If intDIndex = 0 Then RaiseEvent CalculateResults()
        End Set
    End Property

    ''' <summary>
    ''' Held in the DowncomerArea slot.
    ''' </summary>
    Public Property PctUndissolvedSolids(ByVal intDIndex As Short) As Double
        Get
            Return _designSettings(intDIndex).DowncomerArea
        End Get
        Set(ByVal Value As Double)
            _designSettings(intDIndex).DowncomerArea = Value

            If intDIndex = 0 Then RaiseEvent CalculateResults()
        End Set
    End Property

    ''' <summary>
    ''' Zone 1 is the InletZone slot. The zone setters here replace the zone object without raising
    ''' CalculateResults.
    ''' </summary>
    Public Property MeshZone1x(ByVal intDIndex As Short) As clsMeshZone
        Get
            Return _designSettings(intDIndex).InletZone
        End Get

        Set(ByVal Value As clsMeshZone)
            _designSettings(intDIndex).InletZone = Value
        End Set
    End Property

    ''' <summary>
    ''' Zone 2 is the OutletZone slot.
    ''' </summary>
    Public Property MeshZone2x(ByVal intDIndex As Short) As clsMeshZone
        Get
            Return _designSettings(intDIndex).OutletZone
        End Get

        Set(ByVal Value As clsMeshZone)
            _designSettings(intDIndex).OutletZone = Value
        End Set
    End Property

    ''' <summary>
    ''' Zone 3 is the MeshZone slot.
    ''' </summary>
    Public Property MeshZone3x(ByVal intDIndex As Short) As clsMeshZone
        Get
            Return _designSettings(intDIndex).MeshZone
        End Get

        Set(ByVal Value As clsMeshZone)
            _designSettings(intDIndex).MeshZone = Value
        End Set
    End Property

    ''' <summary>
    ''' Total surface area of the pad in feet-based units.
    ''' </summary>
    Public ReadOnly Property TotalSAFt2X(ByVal intDIndex As Short) As Double
        Get
            Dim WireSAM2, FiberSAM2, totalSA As Double

            With _designSettings(intDIndex)
                ' Each zone's wire and fiber areas are weighted by that zone's percent volume
                ' fraction / 100. Zone 2 is added only when there are more than 1 zone, zone 3
                ' only when there are more than 2.
                WireSAM2 = .InletZone.WireSAM2 * Zone1PctVolFractionX(intDIndex) / 100
                FiberSAM2 = .InletZone.FiberSAM2 * Zone1PctVolFractionX(intDIndex) / 100

                If intNoOfZonesx(intDIndex) > 1 Then
                    WireSAM2 = WireSAM2 + .OutletZone.WireSAM2 * Zone2PctVolFractionX(intDIndex) / 100
                    FiberSAM2 = FiberSAM2 + .OutletZone.FiberSAM2 * Zone2PctVolFractionX(intDIndex) / 100
                    If intNoOfZonesx(intDIndex) > 2 Then
                        WireSAM2 = WireSAM2 + .MeshZone.WireSAM2 * Zone3PctVolFractionX(intDIndex) / 100
                        FiberSAM2 = FiberSAM2 + .MeshZone.FiberSAM2 * Zone3PctVolFractionX(intDIndex) / 100
                    End If
                End If
                ' Conversion happens once on the sum; e.g. one zone at 100 percent with wire 100
                ' and fiber 50 gives 150 × MtoFtCFac.
                totalSA = (WireSAM2 + FiberSAM2) * _unitConversion.MtoFtCFac
            End With
            Return totalSA
        End Get

    End Property

    Public ReadOnly Property TotalVoidFractionX(ByVal intDIndex As Short) As Double
        Get
            Dim totalVoidFraction As Double

            ' Treats the weighted wire and fiber volumes as fractions of pad volume; e.g. 0.02
            ' wire and 0.01 fiber give a void fraction of 0.97.
            totalVoidFraction = 1 - (TotalWireVolumex(intDIndex) + TotalFiberVolumeX(intDIndex))

            Return totalVoidFraction
        End Get
    End Property

    Public ReadOnly Property TotalWireVolumex(ByVal intDIndex As Short) As Double
        Get
            Dim totalWireVolume As Double

            With _designSettings(intDIndex)
                ' Weighted by zone percent volume fraction with the same zone-count gating as
                ' TotalSAFt2X.
                totalWireVolume = .InletZone.WireVolume * Zone1PctVolFractionX(intDIndex) / 100

                If intNoOfZonesx(intDIndex) > 1 Then
                    totalWireVolume = totalWireVolume + .OutletZone.WireVolume * Zone2PctVolFractionX(intDIndex) / 100
                    If intNoOfZonesx(intDIndex) > 2 Then
                        totalWireVolume = totalWireVolume + .MeshZone.WireVolume * Zone3PctVolFractionX(intDIndex) / 100
                    End If
                End If
            End With

            Return totalWireVolume
        End Get
    End Property

    Public ReadOnly Property TotalFiberVolumeX(ByVal intDIndex As Short) As Double
        Get
            Dim totalFiberVolume As Double

            With _designSettings(intDIndex)
                ' Same weighting and zone-count gating as TotalWireVolumex.
                totalFiberVolume = .InletZone.FiberVolume * Zone1PctVolFractionX(intDIndex) / 100

                If intNoOfZonesx(intDIndex) > 1 Then
                    totalFiberVolume = totalFiberVolume + .OutletZone.FiberVolume * Zone2PctVolFractionX(intDIndex) / 100
                    If intNoOfZonesx(intDIndex) > 2 Then
                        totalFiberVolume = totalFiberVolume + .MeshZone.FiberVolume * Zone3PctVolFractionX(intDIndex) / 100
                    End If
                End If
            End With

            Return totalFiberVolume
        End Get
    End Property

    ''' <summary>
    ''' Bulk density is stored in kg/m3; the getter divides by VapDensityConversionFactor for
    ''' display and the setter multiplies back, then recalculates. Zones 2 and 3 follow the same
    ''' pattern.
    ''' </summary>
    Public Property Zone1BulkDensX(ByVal intDIndex As Short) As Double
        Get
            Return _designSettings(intDIndex).InletZone.BulkDensKgM3 / _unitConversion.VapDensityConversionFactor
        End Get

        Set(ByVal Value As Double)
            _designSettings(intDIndex).InletZone.BulkDensKgM3 = Value * _unitConversion.VapDensityConversionFactor
            RaiseEvent CalculateResults()
        End Set
    End Property

    Public Property Zone2BulkDensX(ByVal intDIndex As Short) As Double
        Get
            Return _designSettings(intDIndex).OutletZone.BulkDensKgM3 / _unitConversion.VapDensityConversionFactor
        End Get

        Set(ByVal Value As Double)
            _designSettings(intDIndex).OutletZone.BulkDensKgM3 = Value * _unitConversion.VapDensityConversionFactor
            RaiseEvent CalculateResults()
        End Set
    End Property

    Public Property Zone3BulkDensX(ByVal intDIndex As Short) As Double
        Get
            Return _designSettings(intDIndex).MeshZone.BulkDensKgM3 / _unitConversion.VapDensityConversionFactor
        End Get

        Set(ByVal Value As Double)
            _designSettings(intDIndex).MeshZone.BulkDensKgM3 = Value * _unitConversion.VapDensityConversionFactor
            RaiseEvent CalculateResults()
        End Set
    End Property

    ''' <summary>
    ''' Volume-weighted average in display units; × 0.01 turns the percent fraction into a fraction.
    ''' E.g. two zones of 100 and 200 at 60 and 40 percent give 60 + 80 = 140.
    ''' </summary>
    Public ReadOnly Property BulkDensityX(ByVal intDIndex As Short) As Double
        Get
            Dim bulkDens As Double
            With _designSettings(intDIndex)
                bulkDens = Zone1BulkDensX(intDIndex) * Zone1PctVolFractionX(intDIndex) * 0.01

                If intNoOfZonesx(intDIndex) > 1 Then
                    bulkDens = bulkDens + Zone2BulkDensX(intDIndex) * Zone2PctVolFractionX(intDIndex) * 0.01

                    If intNoOfZonesx(intDIndex) > 2 Then
                        bulkDens = bulkDens + Zone3BulkDensX(intDIndex) * Zone3PctVolFractionX(intDIndex) * 0.01
                    End If
                End If
            End With

            Return bulkDens
        End Get
    End Property

    ''' <summary>
    ''' Wire diameter is stored in metres and converted with TwrDiaConversionFactor, divided on read
    ''' and multiplied on write, and each setter recalculates. The zone 2 and 3 variants follow the
    ''' same pattern.
    ''' </summary>
    Public Property Zone1WireDiaX(ByVal intDIndex As Short) As Double
        Get
            Return _designSettings(intDIndex).InletZone.WireDiaM / _unitConversion.TwrDiaConversionFactor
        End Get

        Set(ByVal Value As Double)
            _designSettings(intDIndex).InletZone.WireDiaM = Value * _unitConversion.TwrDiaConversionFactor
            RaiseEvent CalculateResults()
        End Set
    End Property

    Public Property Zone2WireDiaX(ByVal intDIndex As Short) As Double
        Get
            Return _designSettings(intDIndex).OutletZone.WireDiaM / _unitConversion.TwrDiaConversionFactor
        End Get

        Set(ByVal Value As Double)
            _designSettings(intDIndex).OutletZone.WireDiaM = Value * _unitConversion.TwrDiaConversionFactor
            RaiseEvent CalculateResults()
        End Set
    End Property

    Public Property Zone3WireDiaX(ByVal intDIndex As Short) As Double
        Get
            Return _designSettings(intDIndex).MeshZone.WireDiaM / _unitConversion.TwrDiaConversionFactor
        End Get

        Set(ByVal Value As Double)
            _designSettings(intDIndex).MeshZone.WireDiaM = Value * _unitConversion.TwrDiaConversionFactor
            RaiseEvent CalculateResults()
        End Set
    End Property

    ''' <summary>
    ''' Fiber diameter uses the same metre storage and TwrDiaConversionFactor conversion as wire
    ''' diameter.
    ''' </summary>
    Public Property Zone1FiberDiaX(ByVal intDIndex As Short) As Double
        Get
            Return _designSettings(intDIndex).InletZone.FiberDiaM / _unitConversion.TwrDiaConversionFactor
        End Get

        Set(ByVal Value As Double)
            _designSettings(intDIndex).InletZone.FiberDiaM = Value * _unitConversion.TwrDiaConversionFactor
            RaiseEvent CalculateResults()
        End Set
    End Property

    Public Property Zone2FiberDiaX(ByVal intDIndex As Short) As Double
        Get
            Return _designSettings(intDIndex).OutletZone.FiberDiaM / _unitConversion.TwrDiaConversionFactor
        End Get

        Set(ByVal Value As Double)
            _designSettings(intDIndex).OutletZone.FiberDiaM = Value * _unitConversion.TwrDiaConversionFactor
            RaiseEvent CalculateResults()
        End Set
    End Property

End Class
End Namespace
