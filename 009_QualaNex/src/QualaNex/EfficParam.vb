' Keeps the inputs, default tables and results for one efficiency case, mostly as fixed-size
' arrays that callers read and write by index. Setting the process ID, directly or through a
' selection index, fills two default tables of 20 diameter and cumulative-weight pairs from a
' fixed set chosen by that ID. The drop-diameter and inlet cumulative-weight getters return a
' caller-entered value when its flag is set, and otherwise fall back to the default table. So
' values a caller enters stay in place when the process changes, while blank entries show the new
' defaults. Because Option Strict is Off, the untyped local arrays in SetDefaultTabs hold Object
' values, which are converted to Double when copied into the tables.
Option Strict Off
Option Explicit On

Imports App.Resources

Namespace QualaNex


	''' <summary>
	''' Holds its state only in private arrays and scalars. An index outside an array's bounds
	''' throws IndexOutOfRangeException from the property that uses it; nothing here clamps or
	''' checks indexes.
	''' </summary>
	Public Class EfficParam

        Private cEfficiency As Double
        ''' <summary>
        ''' Backs intProcessID and picks the default table in SetDefaultTabs. It starts at 0, but
        ''' the default tables stay zero until a setter calls SetDefaultTabs.
        ''' </summary>
        Private iprocessid As Short
        ''' <summary>
        ''' Declared with upper bound 20, so 21 slots from 0 to 20. Holds caller-entered diameters,
        ''' which DropDiaMic uses only while the matching isDropDia flag is True.
        ''' </summary>
        Private cDropDia(20) As Double
        ''' <summary>
        ''' Default diameter table written only by SetDefaultTabs. That routine fills slots 0 to 19
        ''' and zeros the slots after the chosen table's length.
        ''' </summary>
        Private cDropDiaM(20) As Double
        ''' <summary>
        ''' Per-slot flag that tells DropDiaMic to return cDropDia instead of the default cDropDiaM.
        ''' </summary>
        Private isDropDia(20) As Boolean
        ''' <summary>
        ''' Caller-entered inlet cumulative weights, used by InletCumWt only while the matching
        ''' isInletCumWt flag is True.
        ''' </summary>
        Private cInletCumWt(20) As Double
        ''' <summary>
        ''' Default inlet cumulative-weight table, filled in step with cDropDiaM by SetDefaultTabs.
        ''' </summary>
        Private cInletCumWtM(20) As Double
        Private isInletCumWt(20) As Boolean
        ''' <summary>
        ''' Plain per-slot storage set and read through OutletCumWt; nothing in this class computes
        ''' it.
        ''' </summary>
        Private cOutletCumWt(20) As Double
        ''' <summary>
        ''' Per-slot storage for CalcEff. This class only stores and returns it.
        ''' </summary>
        Private cEff(20) As Double
        ''' <summary>
        ''' Six-slot arrays (bounds 0 to 5) for the device-level parameters; MistLoadMin reads and
        ''' writes this one.
        ''' </summary>
        Private cMistLoadIn(5) As Double
        Private cMistLoadOut(5) As Double
        ''' <summary>
        ''' Backs the default indexer MistLoadDesign, so obj(i) reads and writes this array
        ''' directly.
        ''' </summary>
        Private MistLoadDsgn(5) As Double
        Private cOutletMistLoad As Double
        Private cBedThicknIn(5) As Double
        Private cMeshThicknIn(5) As Double
        Private cDeviceVelAtEntr(5) As Double
        Private cFiberDia(5) As Double
        Private cBedDensity(5) As Double
        Private cFCorrFactor(5) As Double
        ''' <summary>
        ''' Text fields stored as given, except that cGraphTitle gets a fallback when set to blank
        ''' text.
        ''' </summary>
        Private cStyleName As String
        Private cCurrentVel As String
        Private cPrintName As String
        Private cGraphTitle As String
        Private bIsEffModel As Boolean
        Private isParamtric As Boolean
        ''' <summary>
        ''' Backs MaxDiaAt100Mic; stored and returned unchanged.
        ''' </summary>
        Private cMaxDiaAt100Mic(5) As Double


#Region "Parameters of Thickness Relation Properties"
        Private cPartDiaAtEffMic(5) As Double
        ''' <summary>
        ''' Twelve slots (0 to 11), unlike the six-slot device arrays near it.
        ''' </summary>
        Private cGVeloc(11) As Double
        ''' <summary>
        ''' Three six-slot Short arrays. Writing to iBasicStyle through intBasicStyle also reloads
        ''' the default tables.
        ''' </summary>
        Private iDeviceID(5) As Short
        Private iWashOption(5) As Short
        Private iBasicStyle(5) As Short
#End Region



#Region "Derived Parameters"

        ''' <summary>
        ''' Plain scalar storage; this class never derives Efficiency from the per-slot arrays.
        ''' </summary>
        Public Property Efficiency() As Double
			Get

                Efficiency = cEfficiency

			End Get
			Set(ByVal Value As Double)

                cEfficiency = Value

			End Set
        End Property

        ''' <summary>
        ''' Default property, so an instance can be indexed directly, as in param(2) = 1.5, to reach
        ''' MistLoadDsgn.
        ''' </summary>
        Default Public Property MistLoadDesign(ByVal intIndex As Short) As Double

            Get
                Return MistLoadDsgn(intIndex)
            End Get

            Set(ByVal value As Double)
                MistLoadDsgn(intIndex) = value
            End Set

        End Property

        ''' <summary>
        ''' Reads and writes cMistLoadIn at the given slot (0 to 5).
        ''' </summary>
        Public Property MistLoadMin(ByVal intIndex As Short) As Double

            Get
                Return cMistLoadIn(intIndex)
            End Get

            Set(ByVal value As Double)
                cMistLoadIn(intIndex) = value
            End Set

        End Property

        ''' <summary>
        ''' Reads and writes cMistLoadOut at the given slot (0 to 5).
        ''' </summary>
        Public Property MistLoadMax(ByVal intIndex As Short) As Double

            Get
                Return cMistLoadOut(intIndex)
            End Get

            Set(ByVal value As Double)
                cMistLoadOut(intIndex) = value
            End Set

        End Property

        ''' <summary>
        ''' Single outlet value, separate from the per-slot OutletCumWt array.
        ''' </summary>
        Public Property OutletMistLoad() As Double

            Get
                Return cOutletMistLoad
            End Get
            Set(ByVal Value As Double)
                cOutletMistLoad = Value
            End Set
        End Property

#End Region

#Region "Basic AKA Base Input Properties"


        ''' <summary>
        ''' BedThicknessIn and MeshThicknessIn are independent six-slot arrays; setting one does not
        ''' change the other.
        ''' </summary>
        Public Property BedThicknessIn(ByVal intIndex As Short) As Double
            Get
                Return cBedThicknIn(intIndex)
            End Get

            Set(ByVal value As Double)
                cBedThicknIn(intIndex) = value
            End Set
        End Property

        Public Property MeshThicknessIn(ByVal intIndex As Short) As Double
            Get
                Return cMeshThicknIn(intIndex)
            End Get

            Set(ByVal value As Double)
                cMeshThicknIn(intIndex) = value
            End Set
        End Property


        ''' <summary>
        ''' Backed by cDeviceVelAtEntr, not by the twelve-slot cGVeloc array behind GVeloc.
        ''' </summary>
        Public Property GasVelocityFtS(ByVal intIndex As Short) As Double
            Get
                Return cDeviceVelAtEntr(intIndex)
            End Get

            Set(ByVal value As Double)
                cDeviceVelAtEntr(intIndex) = value
            End Set
        End Property

        ''' <summary>
        ''' Stored per slot (0 to 5) with no range checks; zero or negative values pass through
        ''' unchanged.
        ''' </summary>
        Public Property FiberDia(ByVal intIndex As Short) As Double
            Get
                Return cFiberDia(intIndex)
            End Get

            Set(ByVal value As Double)
                cFiberDia(intIndex) = value
            End Set
        End Property

        Public Property BedDensity(ByVal intIndex As Short) As Double
            Get
                Return cBedDensity(intIndex)
            End Get

            Set(ByVal value As Double)
                cBedDensity(intIndex) = value
            End Set
        End Property

        ''' <summary>
        ''' Backed by cFCorrFactor; no default is applied, so unset slots read as 0.
        ''' </summary>
        Public Property CorrFactor(ByVal intIndex As Short) As Double
            Get
                Return cFCorrFactor(intIndex)
            End Get

            Set(ByVal value As Double)
                cFCorrFactor(intIndex) = value
            End Set
        End Property


        Public Property strStyleName() As String
            Get
                Return cStyleName
            End Get
            Set(ByVal Value As String)
                cStyleName = Value

            End Set
        End Property

        Public Property strCurrentVelocity() As String
            Get
                Return cCurrentVel
            End Get
            Set(ByVal Value As String)
                cCurrentVel = Value
            End Set
        End Property

        Public Property strPrintName() As String
            Get
                Return cPrintName
            End Get
            Set(ByVal Value As String)
                cPrintName = Value
            End Set
        End Property

        ''' <summary>
        ''' The setter chooses the stored title, and the getter returns it as stored.
        ''' </summary>
        Public Property strGraphTitle() As String
            Get
                Return cGraphTitle
            End Get
            Set(ByVal Value As String)
                ' Text made only of spaces counts as blank, because Trim removes the spaces before
                ' the comparison.
                If Trim(Value) <> "" Then
                    cGraphTitle = Value
                Else
                    ' Builds a fallback from a packed resource string and the current
                    ' strPrintName. strPrintName must therefore be set before strGraphTitle, or
                    ' the fallback uses whatever print name was there before.
                    cGraphTitle = StringResources.ReadPackedString(5079) & strPrintName
                End If
            End Set
        End Property

        ''' <summary>
        ''' Stored per slot and returned unchanged.
        ''' </summary>
        Public Property MaxDiaAt100Mic(ByVal intIndex As Short) As Double

            Get
                Return cMaxDiaAt100Mic(intIndex)
            End Get

            Set(ByVal value As Double)
                cMaxDiaAt100Mic(intIndex) = value
            End Set

        End Property

#End Region

#Region "Parameters of Thickness Relation"


        ''' <summary>
        ''' Stores and returns the value per slot with no conversion.
        ''' </summary>
        Public Property PartDiamAtEffMic(ByVal intIndex As Short) As Double
            Get
                Return cPartDiaAtEffMic(intIndex)
            End Get
            Set(ByVal Value As Double)
                cPartDiaAtEffMic(intIndex) = Value
            End Set
        End Property

        ''' <summary>
        ''' Merges a caller value with the default table: the caller value wins only when its flag
        ''' was set at the last write.
        ''' </summary>
        Public Property DropDiaMic(ByVal intIndex As Short) As Double
            Get
                ' The flag reflects the last write only. After a reset to 0, this getter shows the
                ' current default again rather than the earlier caller value.
                If isDropDia(intIndex) Then
                    Return cDropDia(intIndex)
                Else
                    Return cDropDiaM(intIndex)
                End If
            End Get
            Set(ByVal Value As Double)

                ' The raw value is stored even when the flag ends up False, but the getter then
                ' ignores it.
                cDropDia(intIndex) = Value

                ' Sets the flag only for a positive value that differs from the current default.
                ' With process 0 loaded, slot 2 defaults to 1. Writing 1 leaves the flag False and
                ' reading gives 1. Writing 1.2 sets it True and reading gives 1.2. Writing 0
                ' clears it and reading gives the default 1 again. The comparison uses the default
                ' at write time, so a later process change can make an earlier equal value follow
                ' the new default.
                If Value > 0 And Value <> cDropDiaM(intIndex) Then
                    isDropDia(intIndex) = True
                Else
                    isDropDia(intIndex) = False
                End If
            End Set

        End Property

        ''' <summary>
        ''' Lets callers tell a caller-entered diameter from a default one at a slot, as decided by
        ''' the last DropDiaMic write.
        ''' </summary>
        Public ReadOnly Property isDropDiaF(ByVal intIndex As Short) As Boolean

            Get
                Return isDropDia(intIndex)
            End Get

        End Property

        ''' <summary>
        ''' Twelve-slot array (0 to 11); no default table feeds it.
        ''' </summary>
        Public Property GVeloc(ByVal intIndex As Short) As Double
            Get
                Return cGVeloc(intIndex)
            End Get
            Set(ByVal Value As Double)
                cGVeloc(intIndex) = Value
            End Set
        End Property

#End Region

#Region "Properties, Functions and Subs"

        ''' <summary>
        ''' Reloads cDropDiaM and cInletCumWtM from the table chosen by intProcessID. It runs every
        ''' time intProcessID, intProcessIDFromSelection or intBasicStyle is set. Caller-entered
        ''' values and their flags are left alone, so only slots that fall back to defaults change.
        ''' The choice depends only on intProcessID.
        ''' </summary>
        Sub SetDefaultTabs()

            ' Left untyped, so under Option Strict Off these become Object arrays. They are
            ' resized with ReDim inside each Case to exactly CntLowGrp entries.
            Dim defextractA()
            Dim defextractB()
            ' In VB.NET both names take the As Short type. CntLowGrp is the number of entries in
            ' the chosen table and ends up between 9 and 17.
            Dim cnt, CntLowGrp As Short

            ' Each Case fills paired A and B tables of equal length. In every case B rises to a
            ' last entry of 100, and A rises with it. IDs 0 to 15 have their own tables, while 16
            ' and any other value, including negative ones, use Case Else.
            Select Case intProcessID
                ' Sixteen pairs, the longest table apart from the 17-entry cases 11, 12 and 15.
                Case 0
                    CntLowGrp = 16
                    ReDim defextractA(15)

                    defextractA(0) = 0.2
                    defextractA(1) = 0.5
                    defextractA(2) = 1
                    defextractA(3) = 1.5
                    defextractA(4) = 2
                    defextractA(5) = 2.5
                    defextractA(6) = 3
                    defextractA(7) = 4
                    defextractA(8) = 5
                    defextractA(9) = 6
                    defextractA(10) = 7
                    defextractA(11) = 8
                    defextractA(12) = 9
                    defextractA(13) = 10
                    defextractA(14) = 11
                    defextractA(15) = 12
                    ReDim defextractB(15)
                    defextractB(0) = 19
                    defextractB(1) = 36
                    defextractB(2) = 50
                    defextractB(3) = 56
                    defextractB(4) = 60
                    defextractB(5) = 63
                    defextractB(6) = 67
                    defextractB(7) = 72
                    defextractB(8) = 77
                    defextractB(9) = 81
                    defextractB(10) = 84.5
                    defextractB(11) = 88
                    defextractB(12) = 91.5
                    defextractB(13) = 95
                    defextractB(14) = 97.5
                    defextractB(15) = 100

                ' Eleven pairs. Case 2 has the same B values as this case and differs only in its
                ' first A entry (0.25 instead of 0.2).
                Case 1
                    CntLowGrp = 11
                    ReDim defextractA(10)
                    defextractA(0) = 0.2
                    defextractA(1) = 0.5
                    defextractA(2) = 1
                    defextractA(3) = 1.5
                    defextractA(4) = 2
                    defextractA(5) = 2.5
                    defextractA(6) = 3
                    defextractA(7) = 4
                    defextractA(8) = 5
                    defextractA(9) = 6
                    defextractA(10) = 7
                    ReDim defextractB(10)
                    defextractB(0) = 0.2
                    defextractB(1) = 2.5
                    defextractB(2) = 15
                    defextractB(3) = 43
                    defextractB(4) = 64
                    defextractB(5) = 70
                    defextractB(6) = 75
                    defextractB(7) = 83
                    defextractB(8) = 90
                    defextractB(9) = 96
                    defextractB(10) = 100

                Case 2
                    CntLowGrp = 11
                    ReDim defextractA(10)
                    defextractA(0) = 0.25
                    defextractA(1) = 0.5
                    defextractA(2) = 1
                    defextractA(3) = 1.5
                    defextractA(4) = 2
                    defextractA(5) = 2.5
                    defextractA(6) = 3
                    defextractA(7) = 4
                    defextractA(8) = 5
                    defextractA(9) = 6
                    defextractA(10) = 7
                    ReDim defextractB(10)
                    defextractB(0) = 0.2
                    defextractB(1) = 2.5
                    defextractB(2) = 15
                    defextractB(3) = 43
                    defextractB(4) = 64
                    defextractB(5) = 70
                    defextractB(6) = 75
                    defextractB(7) = 83
                    defextractB(8) = 90
                    defextractB(9) = 96
                    defextractB(10) = 100

                ' Cases 3 and 4 share the same ten A values but have different B tables.
                Case 3
                    CntLowGrp = 10
                    ReDim defextractA(9)
                    defextractA(0) = 0.2
                    defextractA(1) = 0.5
                    defextractA(2) = 1
                    defextractA(3) = 1.5
                    defextractA(4) = 2
                    defextractA(5) = 2.5
                    defextractA(6) = 3
                    defextractA(7) = 4
                    defextractA(8) = 5
                    defextractA(9) = 6
                    ReDim defextractB(9)
                    defextractB(0) = 0.5
                    defextractB(1) = 0.9
                    defextractB(2) = 2.5
                    defextractB(3) = 6
                    defextractB(4) = 18
                    defextractB(5) = 43
                    defextractB(6) = 60
                    defextractB(7) = 82
                    defextractB(8) = 96
                    defextractB(9) = 100

                Case 4
                    CntLowGrp = 10
                    ReDim defextractA(9)
                    defextractA(0) = 0.2
                    defextractA(1) = 0.5
                    defextractA(2) = 1
                    defextractA(3) = 1.5
                    defextractA(4) = 2
                    defextractA(5) = 2.5
                    defextractA(6) = 3
                    defextractA(7) = 4
                    defextractA(8) = 5
                    defextractA(9) = 6
                    ReDim defextractB(9)
                    defextractB(0) = 0.6
                    defextractB(1) = 11
                    defextractB(2) = 53
                    defextractB(3) = 75
                    defextractB(4) = 84
                    defextractB(5) = 89
                    defextractB(6) = 92
                    defextractB(7) = 96
                    defextractB(8) = 99
                    defextractB(9) = 100


                ' Nine pairs starting at 0.5. This is the only low-range table without a 0.2 or
                ' 0.25 first entry.
                Case 5
                    CntLowGrp = 9
                    ReDim defextractA(8)
                    defextractA(0) = 0.5
                    defextractA(1) = 1
                    defextractA(2) = 1.5
                    defextractA(3) = 2
                    defextractA(4) = 2.5
                    defextractA(5) = 3
                    defextractA(6) = 4
                    defextractA(7) = 5
                    defextractA(8) = 6
                    ReDim defextractB(8)
                    defextractB(0) = 30
                    defextractB(1) = 70
                    defextractB(2) = 82
                    defextractB(3) = 90
                    defextractB(4) = 92
                    defextractB(5) = 94
                    defextractB(6) = 97
                    defextractB(7) = 99
                    defextractB(8) = 100

                ' From this case on, the A values run to hundreds or thousands rather than single
                ' figures, and the early B values can be very small fractions.
                Case 6
                    CntLowGrp = 11
                    ReDim defextractA(10)
                    defextractA(0) = 20
                    defextractA(1) = 50
                    defextractA(2) = 100
                    defextractA(3) = 200
                    defextractA(4) = 300
                    defextractA(5) = 500
                    defextractA(6) = 800
                    defextractA(7) = 1000
                    defextractA(8) = 1300
                    defextractA(9) = 1600
                    defextractA(10) = 2000
                    ReDim defextractB(10)
                    defextractB(0) = 0.000025
                    defextractB(1) = 0.000615
                    defextractB(2) = 0.00691
                    defextractB(3) = 0.09502
                    defextractB(4) = 0.4986
                    defextractB(5) = 2.76
                    defextractB(6) = 12.43
                    defextractB(7) = 30.52
                    defextractB(8) = 61.63
                    defextractB(9) = 87.41
                    defextractB(10) = 100

                Case 7
                    CntLowGrp = 14
                    ReDim defextractA(13)
                    defextractA(0) = 10
                    defextractA(1) = 20
                    defextractA(2) = 25
                    defextractA(3) = 30
                    defextractA(4) = 35
                    defextractA(5) = 40
                    defextractA(6) = 45
                    defextractA(7) = 50
                    defextractA(8) = 60
                    defextractA(9) = 70
                    defextractA(10) = 80
                    defextractA(11) = 90
                    defextractA(12) = 100
                    defextractA(13) = 110
                    ReDim defextractB(13)
                    defextractB(0) = 0.5761
                    defextractB(1) = 3.894
                    defextractB(2) = 9.772
                    defextractB(3) = 18.17
                    defextractB(4) = 26.82
                    defextractB(5) = 36.99
                    defextractB(6) = 46.02
                    defextractB(7) = 55.24
                    defextractB(8) = 70.05
                    defextractB(9) = 79.93
                    defextractB(10) = 85.82
                    defextractB(11) = 90.02
                    defextractB(12) = 94.63
                    defextractB(13) = 100

                Case 8
                    CntLowGrp = 9
                    ReDim defextractA(8)
                    defextractA(0) = 2.5
                    defextractA(1) = 10
                    defextractA(2) = 20
                    defextractA(3) = 40
                    defextractA(4) = 80
                    defextractA(5) = 120
                    defextractA(6) = 200
                    defextractA(7) = 300
                    defextractA(8) = 400
                    ReDim defextractB(8)
                    defextractB(0) = 0.01
                    defextractB(1) = 0.1
                    defextractB(2) = 0.2
                    defextractB(3) = 0.5
                    defextractB(4) = 5
                    defextractB(5) = 25
                    defextractB(6) = 80
                    defextractB(7) = 95
                    defextractB(8) = 100

                Case 9
                    CntLowGrp = 9
                    ReDim defextractA(8)
                    defextractA(0) = 20
                    defextractA(1) = 40
                    defextractA(2) = 60
                    defextractA(3) = 80
                    defextractA(4) = 100
                    defextractA(5) = 150
                    defextractA(6) = 200
                    defextractA(7) = 250
                    defextractA(8) = 300
                    ReDim defextractB(8)
                    defextractB(0) = 0.02972
                    defextractB(1) = 0.2939
                    defextractB(2) = 1.364
                    defextractB(3) = 4.112
                    defextractB(4) = 9.561
                    defextractB(5) = 24.89
                    defextractB(6) = 49.33
                    defextractB(7) = 77.71
                    defextractB(8) = 100

                Case 10
                    CntLowGrp = 11
                    ReDim defextractA(10)
                    defextractA(0) = 2
                    defextractA(1) = 5
                    defextractA(2) = 10
                    defextractA(3) = 20
                    defextractA(4) = 40
                    defextractA(5) = 80
                    defextractA(6) = 120
                    defextractA(7) = 160
                    defextractA(8) = 200
                    defextractA(9) = 260
                    defextractA(10) = 300
                    ReDim defextractB(10)
                    defextractB(0) = 0.02
                    defextractB(1) = 0.05
                    defextractB(2) = 0.1
                    defextractB(3) = 0.2
                    defextractB(4) = 0.5
                    defextractB(5) = 4.07
                    defextractB(6) = 17.26
                    defextractB(7) = 45.18
                    defextractB(8) = 72.39
                    defextractB(9) = 89.49
                    defextractB(10) = 100

                Case 11
                    CntLowGrp = 17
                    ReDim defextractA(16)
                    defextractA(0) = 75
                    defextractA(1) = 100
                    defextractA(2) = 150
                    defextractA(3) = 225
                    defextractA(4) = 300
                    defextractA(5) = 375
                    defextractA(6) = 425
                    defextractA(7) = 500
                    defextractA(8) = 650
                    defextractA(9) = 800
                    defextractA(10) = 1000
                    defextractA(11) = 1150
                    defextractA(12) = 1300
                    defextractA(13) = 1500
                    defextractA(14) = 1750
                    defextractA(15) = 2000
                    defextractA(16) = 2100
                    ReDim defextractB(16)
                    defextractB(0) = 0.000229
                    defextractB(1) = 0.0021
                    defextractB(2) = 0.02052
                    defextractB(3) = 0.1016
                    defextractB(4) = 0.457
                    defextractB(5) = 1.361
                    defextractB(6) = 2.973
                    defextractB(7) = 5.298
                    defextractB(8) = 11.07
                    defextractB(9) = 20.51
                    defextractB(10) = 36.45
                    defextractB(11) = 54.24
                    defextractB(12) = 73.08
                    defextractB(13) = 90.72
                    defextractB(14) = 97.76
                    defextractB(15) = 99.44
                    defextractB(16) = 100

                Case 12
                    CntLowGrp = 17
                    ReDim defextractA(16)
                    defextractA(0) = 2
                    defextractA(1) = 3
                    defextractA(2) = 5
                    defextractA(3) = 10
                    defextractA(4) = 25
                    defextractA(5) = 100
                    defextractA(6) = 200
                    defextractA(7) = 400
                    defextractA(8) = 800
                    defextractA(9) = 1500
                    defextractA(10) = 1650
                    defextractA(11) = 1850
                    defextractA(12) = 2000
                    defextractA(13) = 2150
                    defextractA(14) = 2300
                    defextractA(15) = 2500
                    defextractA(16) = 2550
                    ReDim defextractB(16)
                    defextractB(0) = 0.004
                    defextractB(1) = 0.02
                    defextractB(2) = 0.1
                    defextractB(3) = 0.38
                    defextractB(4) = 1.58
                    defextractB(5) = 4.3
                    defextractB(6) = 8.45
                    defextractB(7) = 14.42
                    defextractB(8) = 24.42
                    defextractB(9) = 37.92
                    defextractB(10) = 53.43
                    defextractB(11) = 69.48
                    defextractB(12) = 84.35
                    defextractB(13) = 95.61
                    defextractB(14) = 99.08
                    defextractB(15) = 99.78
                    defextractB(16) = 100

                Case 13
                    CntLowGrp = 15
                    ReDim defextractA(14)
                    defextractA(0) = 5
                    defextractA(1) = 10
                    defextractA(2) = 14
                    defextractA(3) = 22
                    defextractA(4) = 34
                    defextractA(5) = 45
                    defextractA(6) = 55
                    defextractA(7) = 69
                    defextractA(8) = 77
                    defextractA(9) = 88
                    defextractA(10) = 95
                    defextractA(11) = 105
                    defextractA(12) = 115
                    defextractA(13) = 119
                    defextractA(14) = 121
                    ReDim defextractB(14)
                    defextractB(0) = 0.02
                    defextractB(1) = 0.11
                    defextractB(2) = 0.15
                    defextractB(3) = 0.52
                    defextractB(4) = 2.42
                    defextractB(5) = 8.32
                    defextractB(6) = 13.38
                    defextractB(7) = 28.34
                    defextractB(8) = 45.09
                    defextractB(9) = 63.46
                    defextractB(10) = 80.39
                    defextractB(11) = 94.34
                    defextractB(12) = 96.94
                    defextractB(13) = 99.75
                    defextractB(14) = 100

                Case 14
                    CntLowGrp = 14
                    ReDim defextractA(13)
                    defextractA(0) = 2
                    defextractA(1) = 3
                    defextractA(2) = 5
                    defextractA(3) = 10
                    defextractA(4) = 100
                    defextractA(5) = 200
                    defextractA(6) = 400
                    defextractA(7) = 500
                    defextractA(8) = 600
                    defextractA(9) = 700
                    defextractA(10) = 800
                    defextractA(11) = 950
                    defextractA(12) = 1100
                    defextractA(13) = 1150
                    ReDim defextractB(13)
                    defextractB(0) = 0.004
                    defextractB(1) = 0.02
                    defextractB(2) = 0.1
                    defextractB(3) = 0.5
                    defextractB(4) = 1
                    defextractB(5) = 2
                    defextractB(6) = 4.31
                    defextractB(7) = 12.42
                    defextractB(8) = 24.63
                    defextractB(9) = 42.74
                    defextractB(10) = 62.19
                    defextractB(11) = 81.69
                    defextractB(12) = 97.09
                    defextractB(13) = 100

                Case 15
                    CntLowGrp = 17
                    ReDim defextractA(16)

                    defextractA(0) = 0.2
                    defextractA(1) = 0.5
                    defextractA(2) = 1
                    defextractA(3) = 1.5
                    defextractA(4) = 2
                    defextractA(5) = 2.5
                    defextractA(6) = 3
                    defextractA(7) = 4
                    defextractA(8) = 5
                    defextractA(9) = 6
                    defextractA(10) = 7
                    defextractA(11) = 8
                    defextractA(12) = 9
                    defextractA(13) = 10
                    defextractA(14) = 11
                    defextractA(15) = 12
                    defextractA(16) = 15
                    ReDim defextractB(16)
                    defextractB(0) = 0
                    defextractB(1) = 0.11
                    defextractB(2) = 0.2
                    defextractB(3) = 0.4
                    defextractB(4) = 0.5
                    defextractB(5) = 1.1
                    defextractB(6) = 4.1
                    defextractB(7) = 11
                    defextractB(8) = 20
                    defextractB(9) = 41
                    defextractB(10) = 55
                    defextractB(11) = 72
                    defextractB(12) = 80
                    defextractB(13) = 90.5
                    defextractB(14) = 97.5
                    defextractB(15) = 99
                    defextractB(16) = 100

                ' Also serves ID 16, which ProcessID returns for selection 8, and any value
                ' without its own Case.
                Case Else
                    CntLowGrp = 9
                    ReDim defextractA(8)
                    defextractA(0) = 10
                    defextractA(1) = 20
                    defextractA(2) = 50
                    defextractA(3) = 100
                    defextractA(4) = 200
                    defextractA(5) = 300
                    defextractA(6) = 400
                    defextractA(7) = 500
                    defextractA(8) = 1000
                    ReDim defextractB(8)
                    defextractB(0) = 0.4
                    defextractB(1) = 0.8
                    defextractB(2) = 1.3
                    defextractB(3) = 5
                    defextractB(4) = 10
                    defextractB(5) = 20
                    defextractB(6) = 50
                    defextractB(7) = 90
                    defextractB(8) = 100

            End Select

            ' Copies the chosen pairs into slots 0 to CntLowGrp-1. For example, with process 5,
            ' CntLowGrp = 9, so slots 0 to 8 get diameters 0.5 to 6 and weights 30 to 100.
            For cnt = 0 To CntLowGrp - 1

                cDropDiaM(cnt) = defextractA(cnt)
                cInletCumWtM(cnt) = defextractB(cnt)

            Next

            ' Zeros the rest of slots 0 to 19, so a shorter table leaves no entries from an
            ' earlier, longer one. With process 5 this clears slots 9 to 19. Slot 20 is not
            ' written by this loop.
            For cnt = CntLowGrp To 19
                cDropDiaM(cnt) = 0
                cInletCumWtM(cnt) = 0
            Next

        End Sub

        ''' <summary>
        ''' Same fallback scheme as DropDiaMic, but the flag depends only on the value being
        ''' positive, not on whether it matches the default.
        ''' </summary>
        Public Property InletCumWt(ByVal intIndex As Short) As Double
            Get
                ' A flagged slot returns the caller value even when it equals the default for the
                ' current process.
                If isInletCumWt(intIndex) Then
                    Return cInletCumWt(intIndex)
                Else
                    Return cInletCumWtM(intIndex)
                End If
            End Get
            Set(ByVal Value As Double)
                If intIndex = 10 Then

                    cInletCumWt(intIndex) = Value

                Else

                    cInletCumWt(intIndex) = Value

                End If
                ' A positive value marks the slot as caller-entered. Zero or a negative value
                ' clears the flag, and the getter then returns the default from cInletCumWtM.
                If Value > 0 Then
                    isInletCumWt(intIndex) = True
                Else
                    isInletCumWt(intIndex) = False
                End If
            End Set
        End Property

        ''' <summary>
        ''' Shows whether InletCumWt at this slot currently comes from the caller rather than the
        ''' default table.
        ''' </summary>
        Public ReadOnly Property isInletCumWtF(ByVal intIndex As Short) As Boolean
            Get
                Return isInletCumWt(intIndex)
            End Get
        End Property

        ''' <summary>
        ''' Plain storage; no default table and no flag apply to outlet weights.
        ''' </summary>
        Public Property OutletCumWt(ByVal intIndex As Short) As Double
            Get
                Return cOutletCumWt(intIndex)
            End Get
            Set(ByVal Value As Double)
                cOutletCumWt(intIndex) = Value
            End Set
        End Property

        ''' <summary>
        ''' Per-slot storage of efficiency values; this class computes none of them.
        ''' </summary>
        Public Property CalcEff(ByVal intIndex As Short) As Double

            Get
                Return cEff(intIndex)
            End Get

            Set(ByVal value As Double)
                cEff(intIndex) = value
            End Set

        End Property

        ''' <summary>
        ''' Takes a selection index rather than a process ID, converts it through ProcessID, and
        ''' then reloads the defaults. Write-only; read the result back through intProcessID.
        ''' </summary>
        Public WriteOnly Property intProcessIDFromSelection() As Short
            Set(ByVal Value As Short)
                ' The conversion must happen before SetDefaultTabs, which reads iprocessid through
                ' intProcessID.
                iprocessid = ProcessID(Value)
                Call SetDefaultTabs()
            End Set

        End Property

        ''' <summary>
        ''' Setting this takes the value as a process ID with no conversion and reloads the default
        ''' tables at once, even when the value has not changed.
        ''' </summary>
        Public Property intProcessID() As Short
            Get
                Return iprocessid
            End Get
            Set(ByVal Value As Short)
                iprocessid = Value
                SetDefaultTabs()
            End Set
        End Property

        ''' <summary>
        ''' Maps a selection index to a process ID. For example, 0 gives 15, 8 gives 16, 3 gives 2
        ''' and 10 gives 8. Negative inputs fall into the less-than-8 branch, so -1 gives -2, which
        ''' SetDefaultTabs treats as Case Else.
        ''' </summary>
        Private Function ProcessID(ByVal ProFromSel As Short) As Short

            ' Selection 0 and selection 8 are special-cased, which leaves the two ranges around 8
            ' each shifted by a different amount.
            If ProFromSel = 0 Then
                ProcessID = 15

            ElseIf ProFromSel = 8 Then
                ProcessID = 16

            ElseIf ProFromSel < 8 Then
                ' Selections 1 to 7 become process IDs 0 to 6.
                ProcessID = ProFromSel - 1

            Else
                ' Selections 9 and above drop by 2, so 9 gives 7 and 17 gives 15.
                ProcessID = ProFromSel - 2

            End If


        End Function


        ''' <summary>
        ''' Maps a process ID back to a selection index, reversing ProcessID for selections 0 to 16.
        ''' For example, 15 gives 0, 16 gives 8, 2 gives 3 and 7 gives 9.
        ''' </summary>
        Public Function OldStyleIndex(ByVal ProcessID As Short) As Short

            ' The two special IDs are checked before the range tests, so 15 and 16 never reach the
            ' plus-2 branch.
            If ProcessID = 15 Then
                OldStyleIndex = 0
            ElseIf ProcessID = 16 Then
                OldStyleIndex = 8
            ElseIf ProcessID < 7 Then
                ' IDs 0 to 6 become selections 1 to 7, which reverses the minus-1 branch of
                ' ProcessID.
                OldStyleIndex = ProcessID + 1
            Else
                ' IDs 7 to 14 become selections 9 to 16, which reverses the minus-2 branch.
                OldStyleIndex = ProcessID + 2
            End If

        End Function

        ''' <summary>
        ''' intDeviceID and intWashOption are plain six-slot Short storage, and setting them has no
        ''' side effects.
        ''' </summary>
        Public Property intDeviceID(ByVal intIndex As Short) As Short

            Get
                Return iDeviceID(intIndex)

            End Get

            Set(ByVal value As Short)
                iDeviceID(intIndex) = value
            End Set

        End Property

        Public Property intWashOption(ByVal intIndex As Short) As Short

            Get
                Return iWashOption(intIndex)

            End Get

            Set(ByVal value As Short)
                iWashOption(intIndex) = value
            End Set

        End Property

        ''' <summary>
        ''' Unlike the other six-slot setters, this one reloads the default tables after it stores
        ''' the value.
        ''' </summary>
        Public Property intBasicStyle(ByVal intIndex As Short) As Short

            Get
                Return iBasicStyle(intIndex)

            End Get

            Set(ByVal value As Short)
                iBasicStyle(intIndex) = value
                ' SetDefaultTabs uses the current process ID, not this style value. The reload
                ' only resets default slots, and caller-flagged entries stay as they are.
                SetDefaultTabs()
            End Set
        End Property


        ''' <summary>
        ''' isEffModel and isParametric are plain flags that this class stores and never reads.
        ''' </summary>
        Public Property isEffModel() As Boolean

            Get
                Return bIsEffModel
            End Get

            Set(ByVal value As Boolean)
                bIsEffModel = value
            End Set

        End Property

        Public Property isParametric() As Boolean

            Get
                Return isParamtric
            End Get

            Set(ByVal value As Boolean)
                isParamtric = value
            End Set

        End Property


        ''' <summary>
        ''' Returns the last slot in 0 to 19 whose effective diameter is non-zero, as read through
        ''' DropDiaMic.
        ''' </summary>
        Public ReadOnly Property intLastDia() As Short

            Get


                ' Returns 19 when no slot from 0 to 19 reads as zero. Slot 20 is never checked.
                intLastDia = 19

                ' Stops at the first zero, so a non-zero value entered after a gap is not counted.
                For intc As Short = 0 To 19

                    ' Reads through DropDiaMic, so a slot counts as filled if the caller entered a
                    ' value or if the current default is non-zero. With process 3 loaded and no
                    ' caller entries, slot 10 is the first zero, so the result is 9.
                    If DropDiaMic(intc) = 0 Then
                        ' When slot 0 reads as zero, for example before any default table has been
                        ' loaded, the result is -1. Callers that loop up to this value then run no
                        ' passes.
                        intLastDia = intc - 1
                        Exit For

                    End If
                Next

            End Get


        End Property


#End Region

	End Class

End Namespace
