' Holds per-zone loading records and exposes each zone's vapour density, liquid density, specific
' gravity and pre-flash liquid density as indexed properties. The constructor points a set of
' alias names at one shared record array, so all of them read and write the same records. Base
' values are stored in kg/m3, and the LbFt3 and display-unit properties convert through UC factors
' on both get and set. Each density getter takes a fixed order of sources: an entered specific
' gravity first, then an entered density, then derived or calculated values. The display-unit and
' specific gravity setters raise UpdateAndCalculate, but the kg/m3 setters do not.
Partial Public Class clsLoadings

#Region " PRIVATE DATA "

    Private UC As VelteRio.UConv = New VelteRio.UConv
    Private TF As AlleRio.TrayFunc = New AlleRio.TrayFunc

    'General 
    Private cTotalSets As Short = 0
    Private dReC As Short = 0

    ''' <summary>
    ''' Declared with upper bound 100, so there are 101 records with indexes 0 to 100; every
    ''' intLIndex parameter below indexes this array directly.
    ''' </summary>
    Private strReC(100) As clsLoadings.sRecord
    ''' <summary>
    ''' intYear, intMonth and intDay are set to today's date when the object is built.
    ''' </summary>
    Private strRpV(4), intYear, intMonth, intDay As Short
    Private xx, xy As Short

    ' Per Loading Variables
    Private sOutBufRows(20) As Short
    Private StrLoadZone(20) As String
    Private Y1(20), Y2(20), Y3(20) As Double
    Private isEOSF(20) As Boolean
    Private FlowMult As Double
    Private FlowMultF(20) As Boolean
    Private PipMult As Double
    Private DiamKI As Double
    Private NumPipsKI As Double
    Private PipDiamKI As Double
    Private PipDiamKF(20) As Boolean
    Private LiqDensjKF As Double
    Private LiqDensjKI As Double
    Private Spare1aI As Double
    Private Spare1aF(20) As Boolean
    Private Spare2aI As Double
    Private Spare5aI As Double
    Private Spare5aF(20) As Boolean
    Private vapMatEnthaI As Double
    Private vapMatEnthaF(20) As Boolean
    Private vapEnthaI As Double
    Private vapEnthaF(20) As Boolean
    Private IdealLiquidCp As Double
    Private IdealLiquidCpF(20) As Boolean
    Private CorrDensI As Double
    Private CorrDensF(20) As Boolean
    Private SolDensityKI As Double
    Private TopSrc(20), BotSrc(20) As Short
    Private VapMolWtI, vapCpI, vapViscI, vapThCnI, vapZFacI, VapCritDensI, vapCriticalVolI As Double

    Private NumOfFreqI As Double

    Private isCondsGlobal As Boolean
    Private UpdtDistF As Boolean
    Private idInputChangedF As Boolean
    Private idOpenDBF, isOKToClose As Boolean

    Private idDayCmbExit, idMnCmbExit, idYrCmbExit As Boolean
    Private idDisplayUnitsF As Boolean

    Private idRepF, idRepCF As Boolean
    Private intFrcFlowDirectCorrection As Short

    Private unitcode(4) As Short
    Private dDisplayValue(100) As String
    Private dActualValue(100) As String

    Private strGenUOM(10) As String
    Private strGenClass(10) As String

#End Region


#Region " EVENTS "

    ''' <summary>
    ''' Raised by the display-unit and specific gravity setters after a value is stored, so
    ''' listeners recalculate the zone at the index they are given.
    ''' </summary>
    Public Event UpdateAndCalculate As UpdateAndCalculateEventHandler
    Public Event UpdateDistributor As UpdateDistributorEventHandler
    Public Delegate Sub UpdateAndCalculateEventHandler(ByVal intLIndex As Short)
    Public Delegate Sub UpdateDistributorEventHandler(ByVal intLIndex As Short)

#End Region


#Region " INITIALIZATION "

    ''' <summary>
    ''' Sets up the shared record array and the per-zone buffers, and makes every zone blank and
    ''' numbered before any property is read.
    ''' </summary>
    Public Sub New()

        Dim intLi As Short
        Dim i As Short

        ' The files name the zone records and the unit converter in several ways: all are this one
        ' array and this one converter.
        c87744e6b82f213e41d7b5957385a4054 = strReC : maudtLD = strReC : LoadingPara = strReC
        mEloadings = strReC : aryLdgs = strReC : m_LoadInfo = strReC : zoneProps = strReC
        mmPackingArray = strReC
        c07076ef4b6aaaf8656e1dc0320835316 = UC : moUC = UC : objU = UC : UConv = UC
        m_Imports2 = UC : m_ucUnitConverter = UC : oUConv = UC
        objF = TF : TrayFunc = TF

        ' ReDim with upper bound 100 gives 101 flags per array, one per record; the arrays sized
        ' 19 get 20 slots and those sized 7 get 8 lines.
        ReDim m_isGasInRateF(100), m_isGasInDryRateF(100), m_isGasInVolRateF(100), m_isGasInDryVolRateF(100)
        ReDim m_isGasInStdRateF(100), m_isGasInDryStdRateF(100), m_isGasOutRateF(100)
        ReDim m_isLiqOutRateF(100), m_isLiqInRateF(100)
        ReDim intHTTop(100), intHTBottom(100), intZoneTopArr(100), intZoneBtmArr(100)
        ReDim m_intGasID(19), m_strGasName(19), GasMolecularWeight(19), intDH_ID(19)
        ReDim strCommentLine(7), strCaseNoteLine(7)


        ' Only records 0 to 99 are initialised here. Zone numbers are one-based, so index 0
        ' becomes zone 1 and index 99 becomes zone 100.
        For intLi = 0 To 99
            strReC(intLi).r_Init()
            strReC(intLi).strZoneName = ""
            strReC(intLi).intZoneNo = intLi + 1
        Next

        ' Slot 0 gets fixed starting values, while slots 1 to 19 below start at -1; slot 20 keeps
        ' the default 0.
        sOutBufRows(0) = 47
        TopSrc(0) = 0
        BotSrc(0) = 1

        For i = 1 To 19
            sOutBufRows(i) = -1
            TopSrc(i) = -1
        Next

        idDisplayUnitsF = True

        isConstLiq = False
        isEffCapOnly = False
        isTopBottomPackHeight = False
        idInputChangedF = False
        intFrcFlowDirectCorrection = 0

        'Set the initial report parameters.
        intYear = Year(Now)
        intMonth = Month(Now)
        intDay = Day(Now)

    End Sub

#End Region


#Region " VAPOUR DENSITY "

    ''' <summary>
    ''' Default property, so the object can be indexed directly as obj(i, eqType). Get divides the
    ''' kg/m3 value by UC.KgM3toLbFt3CFac, and set multiplies by it before storing.
    ''' </summary>
    Default Public Property VapDensLbFt3(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            VapDensLbFt3 = VapDensKgM3(intLIndex, strEqType) / UC.KgM3toLbFt3CFac
        End Get
        Set(ByVal value As Double)
            Me.VapDensKgM3(intLIndex, strEqType) = value * UC.KgM3toLbFt3CFac
            ' Raises the zone count when a value is written past the current last zone.
            If intLIndex > intTotalZones Then
                intTotalZones = intLIndex
            End If
        End Set
    End Property

    ''' <summary>
    ''' Source order: specific gravity times 1000 (for example 0.8 gives 800) when the type is empty
    ''' and the flag is set, then the stored value when bVapDensF is set, then the calculated value
    ''' from slot 21.
    ''' </summary>
    Public Property VapDensKgM3(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            Dim dValue As Double
            ' A negative index leaves the property at its default, so the result is 0.
            If intLIndex < 0 Then Exit Property
            With strReC(intLIndex)
                If strEqType = "" And isSpecGravityContF(intLIndex) Then
                    VapDensKgM3 = strReC(intLIndex).dSpecGravityCont * 1000
                ElseIf .bVapDensF Then
                    VapDensKgM3 = .dVapDensKgM3
                Else
                    dValue = GetCalculatedValue(intLIndex, strEqType, 21)
                    ' The fallback applies only when no calculated value exists.
                    If dValue = 0 Then
                        If Not strEqType = "" And Not strEqType = "" And Not strEqType = "" And Not strEqType = "" And Not strEqType = "" Then
                            dValue = 0.0735 * UC.KgM3toLbFt3CFac
                        End If
                    End If
                    VapDensKgM3 = dValue
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            With strReC(intLIndex)
                .dVapDensKgM3 = Value
                If Value > 0 Then
                    .bVapDensF = True
                    .bSpecGravityContF = False
                    ClearCalculatedValue(intLIndex, 21)
                Else
                    .bVapDensF = False
                End If
            End With
            If intLIndex > intTotalZones Then
                intTotalZones = intLIndex
            End If
        End Set
    End Property

    ''' <summary>
    ''' Converts between display units and kg/m3. An empty type uses the liquid density factor, and
    ''' any other type uses the vapour density factor.
    ''' </summary>
    Public Property VapDens(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            If strEqType = "" Then
                VapDens = VapDensKgM3(intLIndex, strEqType) / UC.LiqDensityConversionFactor
            Else
                VapDens = VapDensKgM3(intLIndex, strEqType) / UC.VapDensityConversionFactor
            End If
        End Get
        Set(ByVal Value As Double)
            If strEqType = "" Then
                Me.VapDensKgM3(intLIndex, strEqType) = Value * UC.LiqDensityConversionFactor
            Else
                Me.VapDensKgM3(intLIndex, strEqType) = Value * UC.VapDensityConversionFactor
            End If
            ' The value is stored first, so the check compares the converted kg/m3 values. A
            ' vapour density above a positive liquid density shows a message and is reset to 0,
            ' which also clears bVapDensF. UpdateAndCalculate is raised in every case.
            If strEqType <> "" Then
                If VapDensKgM3(intLIndex, strEqType) > LiqDensKgM3(intLIndex, strEqType) And LiqDensKgM3(intLIndex, strEqType) > 0 Then
                    MsgBox("", MsgBoxStyle.OkOnly)
                    VapDensKgM3(intLIndex, strEqType) = 0
                End If
            End If
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public ReadOnly Property VapDensDisplayFromLbFt3(ByVal pVapDensLbFt3 As Double) As Double
        Get
            VapDensDisplayFromLbFt3 = pVapDensLbFt3 * UC.KgM3toLbFt3CFac / UC.VapDensityConversionFactor
        End Get
    End Property

    Public Property intVapDensUnitcode(ByVal intIndex As Short) As Short
        Get
            intVapDensUnitcode = strReC(intIndex).iVapDensUnitcode
        End Get
        Set(ByVal Value As Short)
            strReC(intIndex).iVapDensUnitcode = Value
        End Set
    End Property

    Public Property isVapDensF(ByVal intLIndex As Short) As Boolean
        Get
            isVapDensF = strReC(intLIndex).bVapDensF
        End Get
        Set(ByVal Value As Boolean)
            strReC(intLIndex).bVapDensF = Value
        End Set
    End Property

#End Region


#Region " LIQUID DENSITY "

    Public Property LiqDensLbFt3(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            LiqDensLbFt3 = LiqDensKgM3(intLIndex, strEqType) / UC.KgM3toLbFt3CFac
        End Get
        Set(ByVal Value As Double)
            Me.LiqDensKgM3(intLIndex, strEqType) = Value * UC.KgM3toLbFt3CFac
        End Set
    End Property

    ''' <summary>
    ''' Source order: specific gravity times 1000, then the stored value, then liquid mass rate
    ''' divided by volume rate. For example, 5000 kg/h over 5 m3/h gives 1000 kg/m3. After that come
    ''' the type-based branches, which end in either 0 or 1000.
    ''' </summary>
    Public Property LiqDensKgM3(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            With strReC(intLIndex)
                If strEqType = "" And isSpecGravityDispF(intLIndex) Then
                    LiqDensKgM3 = strReC(intLIndex).dSpecGravityDisp * 1000
                ElseIf .bLiqDensF Then
                    LiqDensKgM3 = .dLiqDensKgM3
                ElseIf .bLiqMassRateF And .bLiqVolRateF And .dLiqVolRateM3Hr > 0 Then
                    LiqDensKgM3 = .dLiqMassRateKgHr / .dLiqVolRateM3Hr
                ElseIf strEqType = "" Or strEqType = "" Then
                    ' In VB, And binds tighter than Or, so this reads as oil mass rate flag Or
                    ' (oil volume rate flag And oil volume rate > 0). Neither operator
                    ' short-circuits, so every operand is evaluated.
                    If isOilMassRateF(intLIndex) Or isOilVolRateF(intLIndex) And OilVolRateM3Hr(intLIndex) > 0 Then
                        LiqDensKgM3 = OilDensKgM3(intLIndex)
                    ElseIf WaterDensDPVKgM3(intLIndex) > 0 Then
                        LiqDensKgM3 = WaterDensDPVKgM3(intLIndex)
                    Else
                        LiqDensKgM3 = 0
                    End If
                ElseIf strEqType = "" Or strEqType = "" Or strEqType = "" Then
                    LiqDensKgM3 = 0
                Else
                    LiqDensKgM3 = 1000
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            ' Works like the vapour setter: a positive value sets bLiqDensF and clears the
            ' specific gravity flag, and zero or less clears bLiqDensF. No calculated slot is
            ' cleared here.
            With strReC(intLIndex)
                .dLiqDensKgM3 = Value
                If Value > 0 Then
                    .bLiqDensF = True
                    .bSpecGravityDispF = False
                Else
                    .bLiqDensF = False
                End If
            End With
            If intLIndex > intTotalZones Then
                intTotalZones = intLIndex
            End If
        End Set
    End Property

    Public Property LiqDens(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            LiqDens = LiqDensKgM3(intLIndex, strEqType) / UC.LiqDensityConversionFactor
        End Get
        Set(ByVal Value As Double)
            Me.LiqDensKgM3(intLIndex, strEqType) = Value * UC.LiqDensityConversionFactor
            ' The check runs only for a non-empty type and a positive value. Unlike the vapour
            ' check, equal densities are also rejected, and the liquid density is then reset to 0.
            If Not strEqType = "" And Value > 0 Then
                If LiqDensKgM3(intLIndex, strEqType) <= VapDensKgM3(intLIndex, strEqType) Then
                    MsgBox("", MsgBoxStyle.OkOnly)
                    LiqDensKgM3(intLIndex, strEqType) = 0
                End If
            End If
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public ReadOnly Property LiqDensDisplayFromLbFt3(ByVal LiqDensLbFt3 As Double) As Double
        Get
            LiqDensDisplayFromLbFt3 = LiqDensLbFt3 * UC.KgM3toLbFt3CFac / UC.LiqDensityConversionFactor
        End Get
    End Property

    Public Property intLiqDensUnitcode(ByVal intIndex As Short) As Short
        Get
            intLiqDensUnitcode = strReC(intIndex).iLiqDensUnitcode
        End Get
        Set(ByVal Value As Short)
            strReC(intIndex).iLiqDensUnitcode = Value
        End Set
    End Property

    Public Property isLiqDensF(ByVal intLIndex As Short) As Boolean
        Get
            isLiqDensF = strReC(intLIndex).bLiqDensF
        End Get
        Set(ByVal Value As Boolean)
            strReC(intLIndex).bLiqDensF = Value
        End Set
    End Property

#End Region


#Region " SPECIFIC GRAVITY "

    ''' <summary>
    ''' Returns the stored gravity only when isSpecificGravity and the zone flag are both true.
    ''' Otherwise it derives the gravity from vapour density, for example 750 kg/m3 gives 0.75.
    ''' </summary>
    Public Property SpecGravityCont(ByVal intLIndex As Short) As Double
        Get
            If isSpecificGravity And isSpecGravityContF(intLIndex) Then
                SpecGravityCont = strReC(intLIndex).dSpecGravityCont
            Else
                SpecGravityCont = Me.VapDensKgM3(intLIndex, "") / 1000
            End If
        End Get
        Set(ByVal Value As Double)
            ' The storing is delegated to SpecGravityContSet, so code that loads values can set
            ' them without raising UpdateAndCalculate.
            SpecGravityContSet(intLIndex) = Value
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    ''' <summary>
    ''' A positive gravity sets its flag and clears bVapDensF, so VapDensKgM3 uses gravity times
    ''' 1000; the vapour density setter clears this flag in turn. Zero or less turns the gravity
    ''' off.
    ''' </summary>
    Public WriteOnly Property SpecGravityContSet(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            strReC(intLIndex).dSpecGravityCont = Value
            If Value > 0 Then
                isSpecGravityContF(intLIndex) = True
                isVapDensF(intLIndex) = False
            Else
                isSpecGravityContF(intLIndex) = False
            End If
        End Set
    End Property

    Public Property isSpecGravityContF(ByVal intLIndex As Short) As Boolean
        Get
            isSpecGravityContF = strReC(intLIndex).bSpecGravityContF
        End Get
        Set(ByVal Value As Boolean)
            strReC(intLIndex).bSpecGravityContF = Value
        End Set
    End Property

    ''' <summary>
    ''' The same rule as SpecGravityCont, but derived from liquid density.
    ''' </summary>
    Public Property SpecGravityDisp(ByVal intLIndex As Short) As Double
        Get
            If isSpecificGravity And isSpecGravityDispF(intLIndex) Then
                SpecGravityDisp = strReC(intLIndex).dSpecGravityDisp
            Else
                SpecGravityDisp = Me.LiqDensKgM3(intLIndex, "") / 1000
            End If
        End Get
        Set(ByVal Value As Double)
            SpecGravityDispSet(intLIndex) = Value
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    ''' <summary>
    ''' A positive gravity clears bLiqDensF, keeping the entered gravity and the entered liquid
    ''' density mutually exclusive.
    ''' </summary>
    Public WriteOnly Property SpecGravityDispSet(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            strReC(intLIndex).dSpecGravityDisp = Value
            If Value > 0 Then
                isSpecGravityDispF(intLIndex) = True
                isLiqDensF(intLIndex) = False
            Else
                isSpecGravityDispF(intLIndex) = False
            End If
        End Set
    End Property

    Public Property isSpecGravityDispF(ByVal intLIndex As Short) As Boolean
        Get
            isSpecGravityDispF = strReC(intLIndex).bSpecGravityDispF
        End Get
        Set(ByVal Value As Boolean)
            strReC(intLIndex).bSpecGravityDispF = Value
        End Set
    End Property

#End Region


#Region " PRE-FLASH LIQUID DENSITY "

    ''' <summary>
    ''' Falls back to the raw dLiqDensKgM3 field, not to LiqDensKgM3, so no specific gravity,
    ''' rate-derived or default value is used here. When nothing is stored, the result is 0.
    ''' </summary>
    Public Property PreFlashLiqDensKgM3(ByVal intLIndex As Short) As Double
        Get
            If strReC(intLIndex).dPreFlashLiqDensKgM3 > 0 Then
                PreFlashLiqDensKgM3 = strReC(intLIndex).dPreFlashLiqDensKgM3
            Else
                PreFlashLiqDensKgM3 = strReC(intLIndex).dLiqDensKgM3
            End If
        End Get
        Set(ByVal Value As Double)
            strReC(intLIndex).dPreFlashLiqDensKgM3 = Value
        End Set
    End Property

    Public ReadOnly Property PreFlashLiqDensLbFt3(ByVal intLIndex As Short) As Double
        Get
            PreFlashLiqDensLbFt3 = PreFlashLiqDensKgM3(intLIndex) / UC.KgM3toLbFt3CFac
        End Get
    End Property

    Public Property PreFlashLiqDens(ByVal intLIndex As Short) As Double
        Get
            PreFlashLiqDens = PreFlashLiqDensKgM3(intLIndex) / UC.LiqDensityConversionFactor
        End Get
        Set(ByVal value As Double)
            ' The conversion uses the liquid density factor, the same factor that LiqDens uses.
            Me.PreFlashLiqDensKgM3(intLIndex) = value * UC.LiqDensityConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public Property isPreFlash(ByVal intLIndex As Short) As Boolean
        Get
            ' A zone with zero vapour mass rate always reports False, whatever flag is stored.
            If Me.VapMassRateKgHr(intLIndex, "") = 0 Then
                isPreFlash = False
            Else
                isPreFlash = strReC(intLIndex).bPreFlashF
            End If
        End Get
        Set(ByVal Value As Boolean)
            ' The write goes through an alias of strReC, so it changes the same record that the
            ' getter reads.
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c6c836cbf21b91db970e08dbd403f12cd = Value
        End Set
    End Property

#End Region

End Class
