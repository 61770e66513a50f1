' Holds the inputs of one zone of a wire-and-fiber mesh pad and derives from them the pad's
' geometry and a capture efficiency for liquid particles. Each input lives in MeshState as a value
' plus an Is...Set flag. Getters return the stored value when the flag is up, and otherwise a
' style default looked up with intDeviceID. Most setters raise the flag only for a positive value
' that differs from that default, and then zero intGlobalDeviceID. The read-only properties chain
' from these inputs through volume shares, lengths and surfaces per volume, layer spacing and
' reference cells to FractionalEfficiency, and all of them are recomputed on every read. The
' zone's share of the pad comes from a global device table, a given percentage or a thickness
' ratio, and setting intDeviceID to 0 or calling SetDefaults drops the overrides.
Option Strict Off
Option Explicit On

Imports AlleRio
Imports VelteRio

Namespace QualaNex
    Partial Public Class clsMeshZone

        ''' <summary>
        ''' Per-zone state in which each input is a Value field paired with an Is...Set flag. The
        ''' flag, not the value, decides whether a getter uses the stored value or the style
        ''' default, and a value stays stored after its flag is cleared.
        ''' </summary>
        Private Structure MeshState
            ''' <summary>
            ''' Read by PctVolFraction as the zone position 1, 2 or 3 when a global device is set;
            ''' any other number makes that getter give 0.
            ''' </summary>
            Dim ProductType As Short
            ''' <summary>
            ''' Style number passed as intStyleID to every Default... table lookup made by the
            ''' getters.
            ''' </summary>
            Dim DeviceId As Short
            ''' <summary>
            ''' When above 0, PctVolFraction takes the zone share from its table and ignores the
            ''' stored percentage and thickness; most input setters reset it to 0.
            ''' </summary>
            Dim GlobalDeviceId As Short

            ''' <summary>
            ''' Written by the PctVolFraction setter and also by its getter, which caches the share
            ''' taken from a global device here.
            ''' </summary>
            Dim PctVolFractionValue As Double
            Dim IsPctVolFractionSet As Boolean
            Dim SpareValue As Double

            ''' <summary>
            ''' Only the flag for bulk density is kept in this structure; SetDefaults clears it.
            ''' </summary>
            Dim IsBulkDensSet As Boolean

            Dim WtFractionWireValue As Double
            Dim IsWtFractionWireSet As Boolean
            Dim WtFractionFiberValue As Double
            Dim IsWtFractionFiberSet As Boolean

            Dim WireDiaValue As Double
            Dim IsWireDiaSet As Boolean
            Dim FiberDiaValue As Double
            Dim IsFiberDiaSet As Boolean

            Dim NoOfFibersValue As Double
            Dim IsNoOfFibersSet As Boolean
            Dim MeshLayersValue As Double
            Dim IsMeshLayersSet As Boolean

            Dim WireDensValue As Double
            Dim IsWireDensSet As Boolean
            Dim FiberDensValue As Double
            Dim IsFiberDensSet As Boolean
            Dim MeshThicknessValue As Double
            Dim IsMeshThicknessSet As Boolean
            ''' <summary>
            ''' Total pad thickness in metres, as MeshThicknessTotIn divides it by 0.0254; it has no
            ''' flag, and SetDefaults leaves it alone.
            ''' </summary>
            Dim MeshThicknessTotValue As Double

        End Structure
        ''' <summary>
        ''' Supplies the unit factors and Pi for every conversion below; it is created in New before
        ''' any property can use it.
        ''' </summary>
        Private objUConv As UConv
        ''' <summary>
        ''' Gives the zone count of a global device, which PctVolFraction uses to split the pad.
        ''' </summary>
        Private objTrayFunc As TrayFunc
        Private udtZone As MeshState

        Public Sub New()
            objUConv = New UConv
            objTrayFunc = New TrayFunc
        End Sub

        Public ReadOnly Property BulkDensLbFt3() As Double
            Get
                ' Divides by KgM3toLbFt3CFac, the same factor the density getters multiply their
                ' lb/ft3 defaults by to give kg/m3, so this undoes that step.
                BulkDensLbFt3 = BulkDensKgM3 / objUConv.KgM3toLbFt3CFac
            End Get
        End Property

        '4/2/2009
        Default Public ReadOnly Property DefaultBulkDensLbFt3(ByVal intStyleID As Short) As Double
            Get
                ' Unlisted or non-positive style numbers give 0. As the Default property, this
                ' fixed table is what indexing an instance with a style number returns.
                Dim sngBulkDensLbFt3 As Double = 0

                If intStyleID > 0 Then
                    Select Case intStyleID
                        Case 7
                            sngBulkDensLbFt3 = 2.6
                        Case 6
                            sngBulkDensLbFt3 = 3.25
                        Case 25, 31, 34
                            sngBulkDensLbFt3 = 3.7
                        Case 5, 8
                            sngBulkDensLbFt3 = 3.75
                        Case 3
                            sngBulkDensLbFt3 = 4.25
                        Case 54
                            sngBulkDensLbFt3 = 4.5
                        Case 30
                            sngBulkDensLbFt3 = 4.75
                        Case 23
                            sngBulkDensLbFt3 = 5.5
                        Case 17, 29
                            sngBulkDensLbFt3 = 6
                        Case 11
                            sngBulkDensLbFt3 = 6.6
                        Case 16, 24, 28
                            sngBulkDensLbFt3 = 7.8
                        Case 9
                            sngBulkDensLbFt3 = 8
                        Case 35
                            sngBulkDensLbFt3 = 8.3
                        Case 57
                            sngBulkDensLbFt3 = 9.5
                        Case 14
                            sngBulkDensLbFt3 = 10.2
                        Case 15
                            sngBulkDensLbFt3 = 10.5
                        Case 10
                            sngBulkDensLbFt3 = 10.9
                        Case 58
                            sngBulkDensLbFt3 = 12
                    End Select
                End If
                DefaultBulkDensLbFt3 = sngBulkDensLbFt3

            End Get
        End Property
        '****

        Public Property isBulkDensF() As Boolean
            Get
                isBulkDensF = udtZone.IsBulkDensSet
            End Get
            Set(ByVal Value As Boolean)
                udtZone.IsBulkDensSet = Value
            End Set
        End Property

        Public ReadOnly Property DefaultWtFractionWire(ByVal intStyleID As Short) As Double
            Get
                ' Starts at 1, so an unlisted style is treated as all wire and WtFractionFiber
                ' derives to 0. Style 9, for example, gives 0.74 wire and therefore 0.26 fiber.
                Dim sngWtFraction As Double = 1

                If intStyleID > 0 Then
                    Select Case intStyleID
                        Case 9
                            sngWtFraction = 0.74
                        Case 10
                            sngWtFraction = 0.91
                        Case 30
                            sngWtFraction = 0.79
                        Case 14
                            sngWtFraction = 0.76
                        Case 15
                            sngWtFraction = 0.74
                        Case 54
                            sngWtFraction = 0.89
                    End Select
                End If

                DefaultWtFractionWire = sngWtFraction

            End Get
        End Property

        Public Property WtFractionWire() As Double
            Get
                ' Order of precedence is an explicit wire fraction, then 1 minus an explicit fiber
                ' fraction, then the style default. The fiber branch reads the stored field rather
                ' than WtFractionFiber, which keeps the two getters from calling each other
                ' endlessly.
                If isWtFractionWireF Then
                    WtFractionWire = udtZone.WtFractionWireValue
                ElseIf isWtFractionFiberF Then
                    WtFractionWire = 1 - udtZone.WtFractionFiberValue
                Else
                    WtFractionWire = DefaultWtFractionWire(intDeviceID)
                End If
            End Get
            Set(ByVal Value As Double)
                ' The value is stored even when no flag is raised, but the getter then ignores it.
                udtZone.WtFractionWireValue = Value

                ' Only a positive value that differs from the style default counts as an override.
                ' It beats any fiber fraction and detaches the zone from its global device, which
                ' also stops PctVolFraction from using the global table.
                If (Value > 0) And _
                   (Value <> DefaultWtFractionWire(intDeviceID)) Then
                    isWtFractionWireF = True
                    isWtFractionFiberF = False
                    intGlobalDeviceID = 0
                Else
                    ' Giving the default or a non-positive value drops the wire override. A
                    ' positive value also drops the fiber override, so the getter returns the
                    ' default. A value of 0 keeps an existing fiber override, so wire is still
                    ' read as 1 minus fiber.
                    isWtFractionWireF = False
                    If Value > 0 Then isWtFractionFiberF = False
                End If

            End Set
        End Property

        Public Property isWtFractionWireF() As Boolean
            Get
                isWtFractionWireF = udtZone.IsWtFractionWireSet
            End Get
            Set(ByVal Value As Boolean)
                udtZone.IsWtFractionWireSet = Value
            End Set
        End Property

        ''' <summary>
        ''' Percent of the total pad thickness taken by this zone, within 0 to 100.
        ''' </summary>
        Public Property PctVolFraction() As Double
            Get
                Dim sngPctVolFraction1, sngPctVolFraction2 As Double

                ' The first source is a global device. Its table gives the first zone's share and,
                ' for three-zone layouts, the second's; unlisted devices give 100 and 0. For
                ' device 33 with three zones, types 1, 2 and 3 get 18, 73 and 100 - 18 - 73 = 9.
                If udtZone.GlobalDeviceId > 0 Then
                    Select Case udtZone.GlobalDeviceId
                        Case 1
                            sngPctVolFraction1 = 33.0#
                        Case 20, 21
                            sngPctVolFraction1 = 33.3#
                            sngPctVolFraction2 = 33.3#
                        Case 2
                            sngPctVolFraction1 = 33.0#
                            sngPctVolFraction2 = 50.0#
                        Case 26
                            sngPctVolFraction1 = 33.3#
                            sngPctVolFraction2 = 50.0#
                        Case 4
                            sngPctVolFraction1 = 33.0#
                        Case 38
                            sngPctVolFraction1 = 20.0#
                        Case 12, 13, 18, 19, 36
                            sngPctVolFraction1 = 50.0#
                        Case 22
                            sngPctVolFraction1 = 20.0#
                        Case 27
                            sngPctVolFraction1 = 83.3#
                        Case 33
                            sngPctVolFraction1 = 18.0#
                            sngPctVolFraction2 = 73.0#
                        Case 37
                            sngPctVolFraction1 = 25.0#
                            sngPctVolFraction2 = 25.0#
                        Case 32
                            sngPctVolFraction1 = 22.0#
                            sngPctVolFraction2 = 67.0#
                        Case Else
                            sngPctVolFraction1 = 100.0#
                    End Select
                    ' Type 2 takes the second share when there are three zones, and the rest after
                    ' the first when there are two (100 - 33 = 67 for device 2); otherwise it gets
                    ' 0. Type 3 gets a share only in three-zone layouts.
                    Select Case udtZone.ProductType
                        Case 1
                            PctVolFraction = sngPctVolFraction1
                        Case 2
                            Select Case objTrayFunc.intNumberOfZones(udtZone.GlobalDeviceId)
                                Case 3
                                    PctVolFraction = sngPctVolFraction2
                                Case 2
                                    PctVolFraction = 100 - sngPctVolFraction1
                                Case Else
                                    PctVolFraction = 0
                            End Select
                        Case 3
                            If objTrayFunc.intNumberOfZones(udtZone.GlobalDeviceId) = 3 Then
                                PctVolFraction = 100 - sngPctVolFraction1 - sngPctVolFraction2
                            Else
                                PctVolFraction = 0
                            End If
                    End Select
                    ' Because the getter writes its result back, the last branch below still
                    ' returns this share after a setter later zeros intGlobalDeviceID, as long as
                    ' neither the percentage flag nor the thickness flag is up.
                    udtZone.PctVolFractionValue = PctVolFraction

                ElseIf udtZone.IsPctVolFractionSet Then
                    ' The second source is a percentage given through the setter, which has
                    ' already limited it to 0 to 100.
                    PctVolFraction = udtZone.PctVolFractionValue

                ElseIf udtZone.MeshThicknessTotValue > 0 And udtZone.IsMeshThicknessSet Then
                    ' The third source is a given zone thickness as a share of the total: 0.05 of
                    ' 0.15 gives 33.3. The total must be above 0. MeshThicknessMx reads
                    ' PctVolFraction only when its own flag is down, so the two getters do not
                    ' call each other endlessly.
                    PctVolFraction = 100 * udtZone.MeshThicknessValue / udtZone.MeshThicknessTotValue
                Else
                    ' The fallback is whatever share was last stored, including one cached from a
                    ' global device.
                    PctVolFraction = udtZone.PctVolFractionValue
                End If
            End Get
            Set(ByVal Value As Double)
                ' A zero or negative share clears the percentage override instead of storing a
                ' negative value.
                If Value <= 0 Then
                    udtZone.PctVolFractionValue = 0
                    udtZone.IsPctVolFractionSet = False
                Else
                    ' Values above 100 are capped, so 120 is stored as 100.
                    If Value > 100 Then
                        udtZone.PctVolFractionValue = 100
                    Else
                        udtZone.PctVolFractionValue = Value
                    End If
                    udtZone.IsPctVolFractionSet = True
                    ' A positive share and a given thickness exclude each other. The share wins
                    ' and the thickness flag drops, so MeshThicknessMx is then derived from this
                    ' share.
                    udtZone.IsMeshThicknessSet = False
                End If

            End Set
        End Property

        Public Property isPctVolFractionF() As Boolean
            Get
                isPctVolFractionF = udtZone.IsPctVolFractionSet
            End Get
            Set(ByVal Value As Boolean)
                udtZone.IsPctVolFractionSet = Value
            End Set
        End Property

        Public Property WtFractionFiber() As Double
            Get
                If isWtFractionFiberF Then
                    WtFractionFiber = udtZone.WtFractionFiberValue
                Else
                    ' Without an explicit fiber fraction, the fiber share is the complement of
                    ' WtFractionWire, so the two add to 1 unless both flags are raised directly.
                    WtFractionFiber = 1 - WtFractionWire
                End If
            End Get
            Set(ByVal Value As Double)
                udtZone.WtFractionFiberValue = Value

                ' Any positive fiber fraction overrides, even one equal to the implied default; it
                ' replaces a wire override and detaches the global device. A value of 0 or less
                ' only drops the fiber flag.
                If Value > 0 Then
                    isWtFractionFiberF = True
                    isWtFractionWireF = False
                    intGlobalDeviceID = 0
                Else
                    isWtFractionFiberF = False
                End If

            End Set
        End Property

        Public Property isWtFractionFiberF() As Boolean
            Get
                isWtFractionFiberF = udtZone.IsWtFractionFiberSet
            End Get
            Set(ByVal Value As Boolean)
                udtZone.IsWtFractionFiberSet = Value
            End Set
        End Property

        Public ReadOnly Property DefaultWireDiaIn(ByVal intStyleID As Short) As Double
            Get
                Const sngDefVal As Double = 0.00025
                Dim sngWireDia As Double

                ' An unlisted style falls back to 0.00025 m converted into inches, so WireDiaM
                ' multiplies it back to 0.00025 m. The listed styles are already given in inches.
                sngWireDia = sngDefVal / objUConv.MtoInCFac

                If intStyleID > 0 Then
                    Select Case intStyleID
                        Case 11, 57
                            sngWireDia = 0.006
                        Case 3, 5, 6, 8, 30
                            sngWireDia = 0.011
                        Case 7
                            sngWireDia = 0.012
                    End Select
                End If

                DefaultWireDiaIn = sngWireDia

            End Get
        End Property

        Public Property WireDiaM() As Double
            Get
                If isWireDiaF Then
                    WireDiaM = udtZone.WireDiaValue
                Else
                    ' Defaults are kept in inches and multiplied by MtoInCFac to give metres, the
                    ' unit in which the stored override is held.
                    WireDiaM = DefaultWireDiaIn(intDeviceID) * objUConv.MtoInCFac
                End If
            End Get
            Set(ByVal Value As Double)
                udtZone.WireDiaValue = Value

                ' The comparison is made in metres, so an override equal to the converted default
                ' counts as no override and leaves the default in charge.
                If (Value > 0) And _
                   (Value <> DefaultWireDiaIn(intDeviceID) * objUConv.MtoInCFac) Then
                    isWireDiaF = True
                    intGlobalDeviceID = 0
                Else
                    isWireDiaF = False
                End If

            End Set
        End Property

        Public ReadOnly Property WireDiaMM() As Double
            Get
                ' All the derived units read WireDiaM, so they follow the override or the default
                ' alike.
                WireDiaMM = WireDiaM * 1000
            End Get
        End Property

        Public ReadOnly Property WireDiaIn() As Double
            Get
                WireDiaIn = WireDiaM / objUConv.MtoInCFac
            End Get
        End Property

        Public ReadOnly Property WireDiaFt() As Double
            Get
                WireDiaFt = WireDiaM / objUConv.MtoFtCFac
            End Get
        End Property

        Public Property isWireDiaF() As Boolean
            Get
                isWireDiaF = udtZone.IsWireDiaSet
            End Get
            Set(ByVal Value As Boolean)
                udtZone.IsWireDiaSet = Value
            End Set
        End Property

        Public ReadOnly Property FiberDiaMM() As Double
            Get
                FiberDiaMM = FiberDiaM * 1000
            End Get
        End Property

        Public ReadOnly Property DefaultFiberDiaIn(ByVal intStyleID As Short) As Double
            Get
                ' Unlisted styles have no fiber and a diameter of 0, which makes AfFt2, LfPFt2 and
                ' every fiber term below 0.
                Dim sngFiberDia As Double = 0

                If intStyleID > 0 Then
                    Select Case intStyleID
                        Case 15, 54
                            sngFiberDia = 0.00036
                        Case 9, 10, 30
                            sngFiberDia = 0.00083
                        Case 14
                            sngFiberDia = 0.00095
                    End Select
                End If

                DefaultFiberDiaIn = sngFiberDia

            End Get
        End Property

        Public Property FiberDiaM() As Double
            Get
                If isFiberDiaF Then
                    FiberDiaM = udtZone.FiberDiaValue
                Else
                    ' Same inch-to-metre conversion and same override test as WireDiaM.
                    FiberDiaM = DefaultFiberDiaIn(intDeviceID) * objUConv.MtoInCFac
                End If
            End Get
            Set(ByVal Value As Double)
                udtZone.FiberDiaValue = Value

                If (Value > 0) And _
                   (Value <> DefaultFiberDiaIn(intDeviceID) * objUConv.MtoInCFac) Then
                    isFiberDiaF = True
                    intGlobalDeviceID = 0
                Else
                    isFiberDiaF = False
                End If

            End Set
        End Property

        Public ReadOnly Property FiberDiaIn() As Double
            Get
                FiberDiaIn = FiberDiaM / objUConv.MtoInCFac
            End Get
        End Property

        Public ReadOnly Property FiberDiaFt() As Double
            Get
                FiberDiaFt = FiberDiaM / objUConv.MtoFtCFac
            End Get
        End Property

        Public Property isFiberDiaF() As Boolean
            Get
                isFiberDiaF = udtZone.IsFiberDiaSet
            End Get
            Set(ByVal Value As Boolean)
                udtZone.IsFiberDiaSet = Value
            End Set
        End Property

        Public ReadOnly Property DefaultNoOfFibers(ByVal intStyleID As Short) As Double
            Get
                ' Unlisted styles have 0 fibers, which makes DmIn fall back to the wire diameter.
                Dim sngNoOfFibers As Double = 0

                If intStyleID > 0 Then
                    Select Case intStyleID
                        Case 10, 30
                            sngNoOfFibers = 60
                        Case 15, 54
                            sngNoOfFibers = 150
                        Case 9
                            sngNoOfFibers = 180
                        Case 14
                            sngNoOfFibers = 192
                    End Select
                End If

                DefaultNoOfFibers = sngNoOfFibers

            End Get
        End Property

        Public Property NoOfFibers() As Double
            Get
                If isNoOfFibersF Then
                    NoOfFibers = udtZone.NoOfFibersValue
                Else
                    NoOfFibers = DefaultNoOfFibers(intDeviceID)
                End If
            End Get
            Set(ByVal Value As Double)
                udtZone.NoOfFibersValue = Value

                If (Value > 0) And _
                   (Value <> DefaultNoOfFibers(intDeviceID)) Then
                    ' Sets the flag field directly rather than through isNoOfFibersF, with the
                    ' same effect.
                    udtZone.IsNoOfFibersSet = True
                    intGlobalDeviceID = 0
                Else
                    udtZone.IsNoOfFibersSet = False
                End If
            End Set
        End Property

        Public Property isNoOfFibersF() As Boolean
            Get
                isNoOfFibersF = udtZone.IsNoOfFibersSet
            End Get
            Set(ByVal Value As Boolean)
                udtZone.IsNoOfFibersSet = Value
            End Set
        End Property

        ''' <summary>
        ''' Layers per millimetre of pad thickness; the style table gives layers per inch.
        ''' </summary>
        Public Property NoOfLayersOfMeshPMMThickness() As Double
            Get
                If isNoOfLayersOfMeshPMMThicknessF Then
                    NoOfLayersOfMeshPMMThickness = udtZone.MeshLayersValue
                Else
                    ' The per-inch default is divided by 1000 times MtoInCFac, which is the inch
                    ' expressed in millimetres, giving layers per millimetre.
                    NoOfLayersOfMeshPMMThickness = (DefaultNoOfLayersOfMeshPInThickness(intDeviceID) _
                                                    / 1000) / objUConv.MtoInCFac
                End If
            End Get
            Set(ByVal Value As Double)
                udtZone.MeshLayersValue = Value

                ' The override test compares against the same per-millimetre default that the
                ' getter returns.
                If (Value > 0) And _
                   (Value <> DefaultNoOfLayersOfMeshPInThickness(intDeviceID) / 1000 / objUConv.MtoInCFac) Then
                    isNoOfLayersOfMeshPMMThicknessF = True
                    intGlobalDeviceID = 0
                Else
                    isNoOfLayersOfMeshPMMThicknessF = False
                End If

            End Set
        End Property

        Public ReadOnly Property NoOfLayersOfMeshPInThickness() As Double
            Get
                ' Converts back to layers per inch and rounds by formatting with
                ' gstrDEFAULT_STRING_FORMAT_2DECPL and parsing the text, so the result keeps only
                ' the precision that format keeps.
                NoOfLayersOfMeshPInThickness _
                = CDbl(Format$(NoOfLayersOfMeshPMMThickness * 1000 * objUConv.MtoInCFac, _
                              gstrDEFAULT_STRING_FORMAT_2DECPL))
            End Get
        End Property

        '4/6/2009
        Public ReadOnly Property DefaultNoOfLayersOfMeshPInThickness(ByVal intStyleID As Short) As Double
            Get
                ' Left at 0 for unlisted styles, so LayerThicknessMM and everything built on it
                ' becomes 0.
                Dim sngNoOfLayersOfMeshPInThickness As Double

                If intStyleID > 0 Then
                    Select Case intStyleID
                        Case 25, 31, 34, 54
                            sngNoOfLayersOfMeshPInThickness = 3
                        Case 23
                            sngNoOfLayersOfMeshPInThickness = 4
                        Case 9, 10, 16, 17, 24, 28, 29
                            sngNoOfLayersOfMeshPInThickness = 4.5
                        Case 35
                            sngNoOfLayersOfMeshPInThickness = 5
                        Case 5, 6, 8, 30
                            sngNoOfLayersOfMeshPInThickness = 5.5
                        Case 14, 15
                            sngNoOfLayersOfMeshPInThickness = 5.75
                        Case 58
                            sngNoOfLayersOfMeshPInThickness = 7
                        Case 3, 7, 11
                            sngNoOfLayersOfMeshPInThickness = 9
                        Case 57
                            sngNoOfLayersOfMeshPInThickness = 15
                    End Select
                End If

                DefaultNoOfLayersOfMeshPInThickness = sngNoOfLayersOfMeshPInThickness

            End Get
        End Property
        '****

        Public Property isNoOfLayersOfMeshPMMThicknessF() As Boolean
            Get
                isNoOfLayersOfMeshPMMThicknessF = udtZone.IsMeshLayersSet
            End Get
            Set(ByVal Value As Boolean)
                udtZone.IsMeshLayersSet = Value
            End Set
        End Property

        Public ReadOnly Property WireDensLbFt3() As Double
            Get
                WireDensLbFt3 = WireDensKgM3 / objUConv.KgM3toLbFt3CFac
            End Get
        End Property

        '4/2/2009b
        Public ReadOnly Property DefaultWireDensLbFt3(ByVal intStyleID As Short) As Double
            Get
                ' Unlisted styles default to a wire density of 489.2 lb/ft3; each listed style has
                ' a lighter value.
                Dim sngWireDensLbFt3 As Double = 489.2

                If intStyleID > 0 Then
                    Select Case intStyleID
                        Case 7
                            sngWireDensLbFt3 = 56.2
                        Case 6
                            sngWireDensLbFt3 = 105 '105-110
                        Case 3
                            sngWireDensLbFt3 = 109
                        Case 5, 8, 30
                            sngWireDensLbFt3 = 131
                    End Select
                End If

                DefaultWireDensLbFt3 = sngWireDensLbFt3

            End Get
        End Property
        '****

        Public Property WireDensKgM3() As Double
            Get
                If isWireDensF Then
                    WireDensKgM3 = udtZone.WireDensValue
                Else
                    ' Multiplies the lb/ft3 default by KgM3toLbFt3CFac to give kg/m3; an override
                    ' is taken as kg/m3 as it stands.
                    WireDensKgM3 = DefaultWireDensLbFt3(intDeviceID) * objUConv.KgM3toLbFt3CFac
                End If
            End Get
            Set(ByVal Value As Double)
                udtZone.WireDensValue = Value

                If (Value > 0) And _
                   (Value <> DefaultWireDensLbFt3(intDeviceID) * objUConv.KgM3toLbFt3CFac) Then
                    isWireDensF = True
                    intGlobalDeviceID = 0
                Else
                    isWireDensF = False
                End If

            End Set
        End Property

        Public Property isWireDensF() As Boolean
            Get
                isWireDensF = udtZone.IsWireDensSet
            End Get
            Set(ByVal Value As Boolean)
                udtZone.IsWireDensSet = Value
            End Set
        End Property

        Public ReadOnly Property FiberDensLbFt3() As Double
            Get
                FiberDensLbFt3 = FiberDensKgM3 / objUConv.KgM3toLbFt3CFac
            End Get
        End Property

        '4/2/2009
        Public ReadOnly Property DefaultFiberDensLbFt3(ByVal intStyleID As Short) As Double
            Get
                ' Unlisted styles give 0, and Vf and FiberVolume test for that and return 0
                ' instead of dividing.
                Dim sngFiberDensLbFt3 As Double = 0

                If intStyleID > 0 Then
                    Select Case intStyleID
                        Case 14
                            sngFiberDensLbFt3 = 84.9
                        Case 9, 10, 30
                            sngFiberDensLbFt3 = 131
                        Case 15, 54
                            sngFiberDensLbFt3 = 154.7
                    End Select
                End If

                DefaultFiberDensLbFt3 = sngFiberDensLbFt3

            End Get
        End Property
        '****

        Public Property FiberDensKgM3() As Double
            Get
                If isFiberDensF Then
                    FiberDensKgM3 = udtZone.FiberDensValue
                Else
                    FiberDensKgM3 = DefaultFiberDensLbFt3(intDeviceID) * objUConv.KgM3toLbFt3CFac
                End If
            End Get
            Set(ByVal Value As Double)
                udtZone.FiberDensValue = Value

                If (Value > 0) And _
                   (Value <> DefaultFiberDensLbFt3(intDeviceID) * objUConv.KgM3toLbFt3CFac) Then
                    isFiberDensF = True
                    intGlobalDeviceID = 0
                Else
                    isFiberDensF = False
                End If

            End Set
        End Property

        Public Property isFiberDensF() As Boolean
            Get
                isFiberDensF = udtZone.IsFiberDensSet
            End Get
            Set(ByVal Value As Boolean)
                udtZone.IsFiberDensSet = Value
            End Set
        End Property

        Public ReadOnly Property MeshThicknessMM() As Double
            Get
                MeshThicknessMM = MeshThicknessMx * 1000
            End Get
        End Property

        Public Property MeshThicknessMx() As Double
            Get
                ' A given zone thickness wins. Otherwise the thickness is the zone's share of the
                ' total: 0.15 m at 33.3 percent gives about 0.05 m.
                If udtZone.IsMeshThicknessSet Then
                    MeshThicknessMx = udtZone.MeshThicknessValue
                Else
                    MeshThicknessMx = udtZone.MeshThicknessTotValue * PctVolFraction * 0.01
                End If

            End Get
            Set(ByVal Value As Double)
                ' Only a positive thickness is accepted, and it drops the percentage override so
                ' PctVolFraction switches to the thickness ratio. A value of 0 or less clears the
                ' flag but keeps the old value.
                If Value > 0 Then
                    udtZone.MeshThicknessValue = Value
                    udtZone.IsMeshThicknessSet = True
                    udtZone.IsPctVolFractionSet = False
                Else
                    udtZone.IsMeshThicknessSet = False
                End If
            End Set
        End Property

        Public Property isMeshThicknessF() As Boolean
            Get
                isMeshThicknessF = udtZone.IsMeshThicknessSet
            End Get
            Set(ByVal Value As Boolean)
                udtZone.IsMeshThicknessSet = Value
            End Set
        End Property

        Public ReadOnly Property MeshThicknessIn() As Double
            Get
                MeshThicknessIn = MeshThicknessMx / objUConv.MtoInCFac
            End Get
        End Property

        Public Property MeshThicknessTotM() As Double
            Get
                ' Plain stored total with no default. When it is 0, MeshThicknessMx is 0 unless a
                ' zone thickness was given.
                MeshThicknessTotM = udtZone.MeshThicknessTotValue
            End Get
            Set(ByVal Value As Double)
                udtZone.MeshThicknessTotValue = Value
            End Set
        End Property

        Public ReadOnly Property MeshThicknessTotIn() As Double
            Get
                ' Uses the literal 0.0254 instead of MtoInCFac to convert metres to inches.
                MeshThicknessTotIn = MeshThicknessTotM / 0.0254
            End Get
        End Property

        Public ReadOnly Property AwFt2() As Double
            Get
                ' 0.785 approximates Pi / 4, so this is the cross-section area of one wire in
                ' square feet.
                AwFt2 = 0.785 * WireDiaFt * WireDiaFt
            End Get
        End Property

        Public ReadOnly Property AwM2() As Double
            Get
                AwM2 = AwFt2 * objUConv.M2toFt2CFac
            End Get
        End Property

        Public ReadOnly Property AfFt2() As Double
            Get
                AfFt2 = 0.785 * FiberDiaFt * FiberDiaFt
            End Get
        End Property

        Public ReadOnly Property AfM2() As Double
            Get
                AfM2 = AfFt2 * objUConv.M2toFt2CFac
            End Get
        End Property

        Public ReadOnly Property WwLbFt3() As Double
            Get
                ' Mass of wire per unit of pad volume: bulk density times the wire weight share.
                WwLbFt3 = BulkDensLbFt3 * WtFractionWire
            End Get
        End Property

        Public ReadOnly Property WwKgM3() As Double
            Get
                WwKgM3 = BulkDensKgM3 * WtFractionWire
            End Get
        End Property

        Public ReadOnly Property WfLbFt3() As Double
            Get
                WfLbFt3 = BulkDensLbFt3 * WtFractionFiber
            End Get
        End Property

        Public ReadOnly Property WfKgM3() As Double
            Get
                WfKgM3 = BulkDensKgM3 * WtFractionFiber
            End Get
        End Property

        Public ReadOnly Property Vw() As Double
            Get
                ' Volume share of wire in the pad: wire mass per pad volume divided by the wire
                ' material density.
                Vw = WwLbFt3 / WireDensLbFt3
            End Get
        End Property

        Public ReadOnly Property Vf() As Double
            Get
                ' Guarded because unlisted styles give a fiber density of 0.
                If FiberDensLbFt3 > 0 Then
                    Vf = WfLbFt3 / FiberDensLbFt3
                Else
                    Vf = 0
                End If
            End Get
        End Property

        Public ReadOnly Property LwPFt2() As Double
            Get
                ' Wire length per unit of pad volume: the volume share divided by one wire's
                ' cross-section area.
                LwPFt2 = Vw / AwFt2
            End Get
        End Property

        Public ReadOnly Property LwPM2() As Double
            Get
                LwPM2 = Vw / AwM2
            End Get
        End Property

        Public ReadOnly Property LfPFt2() As Double
            Get
                If AfFt2 > 0 Then
                    LfPFt2 = Vf / AfFt2
                Else
                    LfPFt2 = 0
                End If
            End Get
        End Property

        Public ReadOnly Property LfPM2() As Double
            Get
                If AfM2 > 0 Then
                    LfPM2 = Vf / AfM2
                Else
                    LfPM2 = 0
                End If
            End Get
        End Property

        Public ReadOnly Property SAwPFt3() As Double
            Get
                ' Wire surface per unit of pad volume: circumference times length per volume.
                SAwPFt3 = objUConv.Pi * WireDiaFt * LwPFt2
            End Get
        End Property

        Public ReadOnly Property SAwPM3() As Double
            Get
                SAwPM3 = objUConv.Pi * WireDiaM * LwPM2
            End Get
        End Property

        Public ReadOnly Property SAfPFt3() As Double
            Get
                SAfPFt3 = objUConv.Pi * FiberDiaFt * LfPFt2
            End Get
        End Property

        Public ReadOnly Property SAfPM3() As Double
            Get
                SAfPM3 = objUConv.Pi * FiberDiaM * LfPM2
            End Get
        End Property

        Public ReadOnly Property SAmPFt3() As Double
            Get
                ' Total wire and fiber surface per unit of pad volume, which DmIn divides down.
                SAmPFt3 = SAwPFt3 + SAfPFt3
            End Get
        End Property

        Public ReadOnly Property SAmPM3() As Double
            Get
                SAmPM3 = SAwPM3 + SAfPM3
            End Get
        End Property

        Public ReadOnly Property DmIn() As Double
            Get
                ' With no fibers, the mean diameter is simply the wire diameter in inches.
                If NoOfFibers = 0 Then
                    DmIn = WireDiaIn
                Else
                    ' Otherwise it is total surface divided by Pi times fiber length per volume,
                    ' in feet, times 12 to give inches. This is the diameter the fiber length
                    ' alone would need in order to carry all of the surface.
                    DmIn = 12 * SAmPFt3 / (objUConv.Pi * LfPFt2)
                End If
            End Get
        End Property

        Public ReadOnly Property DmMM() As Double
            Get
                DmMM = DmIn * objUConv.MtoInCFac * 1000
            End Get
        End Property

        Public ReadOnly Property LayerThicknessMM() As Double
            Get
                ' Layers per millimetre times thickness in millimetres, so the result is a layer
                ' count: 0.5 per mm over 100 mm gives 50.
                LayerThicknessMM = NoOfLayersOfMeshPMMThickness * MeshThicknessMM
            End Get
        End Property

        Public ReadOnly Property MeshLayerSpacingMM() As Double
            Get
                ' Gap between neighbouring layers: the thickness left after stacking one wire
                ' diameter per layer, spread over the gaps between the layers. For 100 mm, 50
                ' layers and 0.28 mm wire, (100 - 14) / 49 is about 1.76 mm.
                MeshLayerSpacingMM = (MeshThicknessMM - LayerThicknessMM * WireDiaMM) / (LayerThicknessMM - 1)
                ' The floor of 0.0001 mm keeps the spacing positive when the wires fill or exceed
                ' the thickness, so CharacteristicDiaMM does not divide by zero or by a negative
                ' spacing in that case.
                If MeshLayerSpacingMM < 0.0001 Then MeshLayerSpacingMM = 0.0001
            End Get
        End Property

        Public ReadOnly Property CharacteristicDiaMM() As Double
            Get
                Dim dblNumerator As Double

                dblNumerator = 4000 * objUConv.Pi * WireDiaMM
                ' The bracket times SAwPM3 equals SAwPM3 + SAfPM3, since (FiberDia /
                ' WireDia)(LfPM2 / LwPM2) times Pi·WireDiaM·LwPM2 is Pi·FiberDiaM·LfPM2. The
                ' result is therefore 4000·Pi·WireDiaMM over the spacing times the total surface
                ' per cubic metre.
                CharacteristicDiaMM = dblNumerator / (MeshLayerSpacingMM * SAwPM3 * (1 + (FiberDiaMM / WireDiaMM) * (LfPM2 / LwPM2)))
            End Get
        End Property

        Public ReadOnly Property NoOfLayersPerReferenceCell() As Double
            Get
                ' Int rounds down, so a characteristic diameter of 7.9 mean diameters gives 7
                ' layers per cell.
                NoOfLayersPerReferenceCell = Int(CharacteristicDiaMM / DmMM)
            End Get
        End Property

        Public ReadOnly Property NoOfReferenceCells() As Double
            Get
                If NoOfLayersPerReferenceCell > 0 Then
                    ' The count of cells is truncated to whole cells; the remainder is the extra layers.
                    NoOfReferenceCells = Int(LayerThicknessMM / NoOfLayersPerReferenceCell)
                Else
                    NoOfReferenceCells = 0
                End If
            End Get
        End Property

        Public ReadOnly Property NoOfExtraLayers() As Double
            Get
                ' Layers left over after the whole cells: with 50.4 layers and 7 per cell, 7 cells
                ' use 49 layers and Int(1.4) gives 1 extra layer.
                NoOfExtraLayers = Int(LayerThicknessMM - (NoOfLayersPerReferenceCell * NoOfReferenceCells))
            End Get
        End Property

        Public ReadOnly Property WireCSAM2() As Double
            Get
                ' 0.785 again approximates Pi / 4, here applied to the diameter in metres.
                WireCSAM2 = 0.785 * (WireDiaM ^ 2)
            End Get
        End Property

        Public ReadOnly Property FiberCSAM2() As Double
            Get
                FiberCSAM2 = 0.785 * (FiberDiaM ^ 2)
            End Get
        End Property

        Public ReadOnly Property WireWtKg() As Double
            Get
                ' Same product as WwKgM3, so the result is kg of wire per cubic metre of pad, not
                ' a total weight.
                WireWtKg = BulkDensKgM3 * WtFractionWire
            End Get
        End Property

        Public ReadOnly Property FiberWtKg() As Double
            Get
                FiberWtKg = BulkDensKgM3 * WtFractionFiber
            End Get
        End Property

        Public ReadOnly Property WireVolume() As Double
            Get
                If WireDensKgM3 > 0 Then
                    ' Volume share of wire: kg per cubic metre of pad over the wire material
                    ' density, or 0 when that density is not positive.
                    WireVolume = WireWtKg / WireDensKgM3
                Else
                    WireVolume = 0
                End If
            End Get
        End Property

        Public ReadOnly Property FiberVolume() As Double
            Get
                If FiberDensKgM3 > 0 Then
                    FiberVolume = FiberWtKg / FiberDensKgM3
                Else
                    FiberVolume = 0
                End If
            End Get
        End Property

        Public ReadOnly Property WireLgtM() As Double
            Get
                If WireCSAM2 > 0 Then
                    ' Wire length per cubic metre of pad, or 0 when the diameter gives no
                    ' cross-section.
                    WireLgtM = WireVolume / WireCSAM2
                Else
                    WireLgtM = 0
                End If
            End Get
        End Property

        Public ReadOnly Property FiberLgtM() As Double
            Get
                If FiberCSAM2 > 0 Then
                    FiberLgtM = FiberVolume / FiberCSAM2
                Else
                    FiberLgtM = 0
                End If
            End Get
        End Property

        Public ReadOnly Property WireSAM2() As Double
            Get
                WireSAM2 = objUConv.Pi * WireDiaM * WireLgtM
            End Get
        End Property

        Public ReadOnly Property FiberSAM2() As Double
            Get
                FiberSAM2 = objUConv.Pi * FiberDiaM * FiberLgtM
            End Get
        End Property

        Public ReadOnly Property TotalVoidFraction() As Double
            Get
                ' Share of the pad volume left open after the wire and fiber volume shares are
                ' removed.
                TotalVoidFraction = 1 - WireVolume - FiberVolume
            End Get
        End Property

        Public ReadOnly Property HydrDiaM() As Double
            Get
                If WireSAM2 + FiberSAM2 > 0 Then
                    ' Four times the open share over the total surface per volume; 0 when there is
                    ' no surface to divide by.
                    HydrDiaM = 4 * TotalVoidFraction / (WireSAM2 + FiberSAM2)
                Else
                    HydrDiaM = 0
                End If
            End Get
        End Property

        Public ReadOnly Property HydrDiaIn() As Double
            Get
                HydrDiaIn = HydrDiaM / objUConv.MtoInCFac
            End Get
        End Property

        Public ReadOnly Property HydrDiaFt() As Double
            Get
                HydrDiaFt = HydrDiaM / objUConv.MtoFtCFac
            End Get
        End Property
        Public Property intDeviceID() As Short
            Get
                ' Style number fed to every default table through the getters above.
                intDeviceID = udtZone.DeviceId
            End Get
            Set(ByVal Value As Short)
                udtZone.DeviceId = Value
                ' A style of 0 triggers a full SetDefaults, which drops every override including
                ' the share and the thickness.
                If Value = 0 Then SetDefaults()
            End Set
        End Property

        ''' <summary>
        ''' Changes the style without clearing any flags, unlike intDeviceID.
        ''' </summary>
        Public WriteOnly Property intDeviceIDSet() As Short
            Set(ByVal Value As Short)
                udtZone.DeviceId = Value
            End Set
        End Property

        Public Property intGlobalDeviceID() As Short
            Get
                ' The first source read by PctVolFraction; the input setters write 0 here to
                ' detach the zone from the global table.
                intGlobalDeviceID = udtZone.GlobalDeviceId
            End Get
            Set(ByVal Value As Short)
                udtZone.GlobalDeviceId = Value
            End Set
        End Property

        Public Property intType() As Short
            Get
                ' Zone position 1, 2 or 3, which PctVolFraction uses to pick a share from the
                ' global table.
                intType = udtZone.ProductType
            End Get
            Set(ByVal Value As Short)
                udtZone.ProductType = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns the share of particles of the given diameter that the pad catches, between 0 and
        ''' 1, using the current zone state through DmMM and the reference-cell counts.
        ''' </summary>
        Public Function FractionalEfficiency(ByVal LiqDensKgM3 As Double, _
                                             ByVal VapVisc As Double, ByVal VapVelocMS As Double, _
                                             ByVal ParticleDiaMicron As Double, _
                                             ByVal CorrFac As Double) As Double

            Dim sngNumerator, sngDenominator As Double
            Dim sngBPZE As Double
            Dim dblDampedMovementEf As Double = 0
            Dim dblNewEffectiveEf As Double = 0
            Dim dblExtraLayersEf As Double = 0

            ' Liquid density times velocity times the particle diameter squared, with microns
            ' turned into metres by dividing by 1000000.
            sngNumerator = LiqDensKgM3 * VapVelocMS * (ParticleDiaMicron / 1000000.0#) ^ 2
            ' Eighteen times the viscosity divided by 1000, times the mean diameter turned from
            ' millimetres into metres; a DmMM of 0 makes this 0.
            sngDenominator = 18 * VapVisc / 1000.0# * DmMM / 1000.0#
            sngBPZE = sngNumerator / sngDenominator

            ' CorrFac scales the parameter into a capture share per layer. The cap at 1 keeps the
            ' term (1 - share) below from going negative.
            dblDampedMovementEf = sngBPZE * CorrFac
            If dblDampedMovementEf > 1 Then dblDampedMovementEf = 1

            ' The factors sum to 1 - (extra / per cell) · share, so the extra layers remove one
            ' layer's share, weighted by their fraction of a cell.
            If NoOfLayersPerReferenceCell > 0 Then
                dblNewEffectiveEf = (NoOfLayersPerReferenceCell - NoOfExtraLayers) / NoOfLayersPerReferenceCell '8/12/2009
                dblExtraLayersEf = NoOfExtraLayers / NoOfLayersPerReferenceCell * (1 - dblDampedMovementEf)
            Else
                dblNewEffectiveEf = 0
                dblExtraLayersEf = 0
            End If

            ' Penetration is (1 - share) raised to the number of whole cells, times the part-cell
            ' factor. With share 0.2, 7 per cell, 7 cells and 1 extra layer: 0.8^7 = 0.2097, times
            ' 0.9714, gives 0.2037, so the result is about 0.796. With 0 layers per cell the
            ' factor is 0 and the result is 1.
            sngBPZE = 1 - (1 - dblDampedMovementEf) ^ NoOfReferenceCells * (dblNewEffectiveEf + dblExtraLayersEf)
            If sngBPZE < 0 Then sngBPZE = 0
            FractionalEfficiency = sngBPZE

        End Function

        ''' <summary>
        ''' Clears override flags so the getters return style defaults. Stored values stay in place,
        ''' and intGlobalDeviceID is left untouched.
        ''' </summary>
        Public Sub SetDefaults(Optional ByVal isFullReset As Boolean = True)


            ' A partial reset keeps the zone's choice of share or thickness while resetting every
            ' material and geometry input.
            If isFullReset = True Then
                isPctVolFractionF = False
                isMeshThicknessF = False
            End If

            ' Bulk density's flag is cleared on both full and partial resets.
            isBulkDensF = False

            isWtFractionWireF = False
            isWtFractionFiberF = False

            isWireDiaF = False
            isFiberDiaF = False

            isNoOfFibersF = False
            isNoOfLayersOfMeshPMMThicknessF = False

            isWireDensF = False
            isFiberDensF = False

        End Sub


    End Class


End Namespace
