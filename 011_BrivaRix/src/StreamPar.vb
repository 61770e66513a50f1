''' <summary>
''' Holds the figures for one process stream: its conditions, flow rates on actual, standard and dry
''' bases, molecular weights, densities, transport properties and a small table of named cuts.
''' Nearly every property is a plain stored value that callers set and read back. A few are worked
''' out on each read: StdRate adds the standard vapour and liquid rates, StdDens divides Rate by
''' StdRate, and HeatRate scales Rate times Enthalpy. DryRate and StdDryRate fall back to the sum of
''' their phase parts when no positive total is stored. Cuts are found or created by name through
''' GetCutIndex, which returns a 1-based slot that callers pass to the default CutX property.
''' </summary>
Public Class StreamPar

    Private s_Name As String
    Private s_Phase As String
    Private d_Temperature As Double
    Private d_Pressure As Double
    Private d_Rate As Double
    Private d_LiqRate As Double
    Private d_VapRate As Double
    Private d_StdVapRate As Double
    Private d_StdLiqRate As Double
    Private d_dryRate As Double
    Private d_dryLiqRate As Double
    Private d_dryvapRate As Double
    Private d_StdDryRate As Double
    Private d_StdDryLiqRate As Double
    Private d_StdDryVapRate As Double
    Private d_H As Double
    Private d_Sg As Double
    Private d_Sg_Liq As Double
    Private d_Sg_Vap As Double
    Private d_MW As Double
    Private d_Liq_MW As Double
    Private d_Vap_MW As Double
    Private d_DryMW As Double
    Private d_DryLiqMW As Double
    Private d_DryVapMW As Double
    Private d_LiqDens As Double
    Private d_VapDens As Double


    Private d_FlashP As Double

    Private d_VapThcond As Double
    Private d_LiqThCond As Double
    Private d_VapVisc As Double
    Private d_LiqVisc As Double

    Private d_SurfTen As Double

    ''' <summary>
    ''' Eleven slots, indices 0 to 10, filled from index 1 upward by GetCutIndex, which never writes
    ''' slot 0.
    ''' </summary>
    Private CutD(10) As CutPar

    ''' <summary>
    ''' Number of cuts added so far, which is also the highest filled index in CutD. GetCutIndex
    ''' searches only up to this value.
    ''' </summary>
    Private intNumOfCuts As Short


    Public Property StreamName() As String
        Get
            StreamName = s_Name
        End Get
        Set(ByVal Value As String)
            s_Name = Value
        End Set
    End Property

    Public Property StreamPhase() As String
        Get
            StreamPhase = s_Phase
        End Get
        Set(ByVal Value As String)
            s_Phase = Value
        End Set
    End Property

    Public Property Temperature() As Double
        Get
            Temperature = d_Temperature
        End Get
        Set(ByVal Value As Double)
            d_Temperature = Value
        End Set
    End Property

    Public Property Pressure() As Double
        Get
            Pressure = d_Pressure
        End Get
        Set(ByVal Value As Double)
            d_Pressure = Value
        End Set
    End Property

    Public Property LiqThCond() As Double
        Get
            LiqThCond = d_LiqThCond
        End Get
        Set(ByVal Value As Double)
            d_LiqThCond = Value
        End Set
    End Property

    Public Property VapThcond() As Double
        Get
            VapThcond = d_VapThcond
        End Get
        Set(ByVal Value As Double)
            d_VapThcond = Value
        End Set
    End Property

    Public Property LiqVisc() As Double
        Get
            LiqVisc = d_LiqVisc
        End Get
        Set(ByVal Value As Double)
            d_LiqVisc = Value
        End Set
    End Property

    Public Property VapVisc() As Double
        Get
            VapVisc = d_VapVisc
        End Get
        Set(ByVal Value As Double)
            d_VapVisc = Value
        End Set
    End Property

    Public Property SurfTen() As Double
        Get
            SurfTen = d_SurfTen
        End Get
        Set(ByVal Value As Double)
            d_SurfTen = Value
        End Set
    End Property

    Public Property MW() As Double
        Get
            MW = d_MW
        End Get
        Set(ByVal Value As Double)
            d_MW = Value
        End Set
    End Property

    Public Property LiqMW() As Double
        Get
            LiqMW = d_Liq_MW
        End Get
        Set(ByVal Value As Double)
            d_Liq_MW = Value
        End Set
    End Property

    Public Property VapMW() As Double
        Get
            VapMW = d_Vap_MW
        End Get
        Set(ByVal Value As Double)
            d_Vap_MW = Value
        End Set
    End Property

    Public Property DryMW() As Double
        Get
            DryMW = d_DryMW
        End Get
        Set(ByVal Value As Double)
            d_DryMW = Value
        End Set
    End Property

    Public Property DryLiqMW() As Double
        Get
            DryLiqMW = d_DryLiqMW
        End Get
        Set(ByVal Value As Double)
            d_DryLiqMW = Value
        End Set
    End Property

    Public Property DryVapMW() As Double
        Get
            DryVapMW = d_DryVapMW
        End Get
        Set(ByVal Value As Double)
            d_DryVapMW = Value
        End Set
    End Property

    Public Property LiqDens() As Double
        Get
            LiqDens = d_LiqDens
        End Get
        Set(ByVal Value As Double)
            d_LiqDens = Value
        End Set
    End Property

    Public Property VapDens() As Double
        Get
            VapDens = d_VapDens
        End Get
        Set(ByVal Value As Double)
            d_VapDens = Value
        End Set
    End Property


    Public ReadOnly Property StdDens() As Double
        Get

            ' StdRate is the sum of the standard vapour and liquid rates, so both feed this
            ' result. A zero or negative sum returns 0 rather than dividing. Example: Rate 1000
            ' with standard rates 0.5 and 1.5 gives 1000 / 2 = 500.
            If StdRate > 0 Then
                StdDens = d_Rate / StdRate
            Else
                StdDens = 0
            End If

        End Get
    End Property

    Public Property Rate() As Double
        Get
            Rate = d_Rate
        End Get
        Set(ByVal Value As Double)
            d_Rate = Value
        End Set
    End Property

    Public Property LiqRate() As Double
        Get
            LiqRate = d_LiqRate
        End Get
        Set(ByVal Value As Double)
            d_LiqRate = Value
        End Set
    End Property

    Public Property VapRate() As Double
        Get
            VapRate = d_VapRate
        End Get
        Set(ByVal Value As Double)
            d_VapRate = Value
        End Set
    End Property

    Public Property StdVapRate() As Double
        Get
            StdVapRate = d_StdVapRate
        End Get
        Set(ByVal Value As Double)
            d_StdVapRate = Value
        End Set
    End Property

    Public Property StdLiqRate() As Double
        Get
            StdLiqRate = d_StdLiqRate
        End Get
        Set(ByVal Value As Double)
            d_StdLiqRate = Value
        End Set
    End Property

    Public ReadOnly Property StdRate() As Double
        Get
            ' Worked out on every read instead of stored, so it always follows the two phase
            ' rates, and it has no setter.
            StdRate = Me.d_StdVapRate + Me.d_StdLiqRate
        End Get
    End Property


    Public Property DryRate() As Double
        Get
            ' A stored total is used only when it is positive; otherwise the total is built from
            ' the phase parts. Example: nothing set here (0), dry vapour 30 and dry liquid 70 give
            ' 100. Setting 0 or a negative value brings back the summed form.
            If d_dryRate > 0 Then
                DryRate = d_dryRate
            Else
                DryRate = d_dryvapRate + d_dryLiqRate
            End If

        End Get
        Set(ByVal Value As Double)
            d_dryRate = Value
        End Set
    End Property

    Public Property DryLiqRate() As Double
        Get
            DryLiqRate = d_dryLiqRate
        End Get
        Set(ByVal Value As Double)
            d_dryLiqRate = Value
        End Set
    End Property

    Public Property DryVapRate() As Double
        Get
            DryVapRate = d_dryvapRate
        End Get
        Set(ByVal Value As Double)
            d_dryvapRate = Value
        End Set
    End Property

    Public Property StdDryRate() As Double
        Get
            ' Same fallback as DryRate: a positive stored value wins, otherwise the standard dry
            ' liquid and vapour rates are added.
            If d_StdDryRate > 0 Then
                StdDryRate = d_StdDryRate
            Else
                StdDryRate = d_StdDryLiqRate + d_StdDryVapRate
            End If

        End Get
        Set(ByVal Value As Double)
            d_StdDryRate = Value
        End Set
    End Property

    Public Property StdDryLiqRate() As Double
        Get
            StdDryLiqRate = d_StdDryLiqRate
        End Get
        Set(ByVal Value As Double)
            d_StdDryLiqRate = Value
        End Set
    End Property

    Public Property StdDryVapRate() As Double
        Get
            StdDryVapRate = d_StdDryVapRate
        End Get
        Set(ByVal Value As Double)
            d_StdDryVapRate = Value
        End Set
    End Property

    Public Property Enthalpy() As Double
        Get
            Enthalpy = d_H
        End Get
        Set(ByVal Value As Double)
            d_H = Value
        End Set
    End Property

    Public ReadOnly Property HeatRate() As Double
        Get
            ' Product of the stored rate and enthalpy, scaled by one millionth. Example: Rate 2000
            ' and Enthalpy 500 give 2000 × 500 × 0.000001 = 1.
            HeatRate = Me.d_Rate * Me.d_H * 0.000001
        End Get
    End Property

    Public Property SpecGravity() As Double
        Get
            SpecGravity = d_Sg
        End Get
        Set(ByVal Value As Double)
            d_Sg = Value
        End Set
    End Property

    Public Property VapSpecGravity() As Double
        Get
            VapSpecGravity = d_Sg_Vap
        End Get
        Set(ByVal Value As Double)
            d_Sg_Vap = Value
        End Set
    End Property

    Public Property LiqSpecGravity() As Double
        Get
            LiqSpecGravity = d_Sg_Liq
        End Get
        Set(ByVal Value As Double)
            d_Sg_Liq = Value
        End Set
    End Property

    Public Property FlashPoint() As Double
        Get
            FlashPoint = d_FlashP
        End Get
        Set(ByVal Value As Double)
            d_FlashP = Value
        End Set
    End Property

    'Cut related functions.

    Public Function GetCutIndex(ByVal CutName As String) As Short
        ' Works as find-or-create. It searches slots 1 to the current count for an equal name and
        ' returns that index, so a name already present never gets a second slot. The guard also
        ' skips the search when the count is zero or negative.
        If Me.intNumOfCuts > 0 Then
            For i As Short = 1 To Me.intNumOfCuts
                If Me.CutD(i).CutName = CutName Then
                    Return i
                End If
            Next
        End If
        ' With no match, the name is stored in the next slot and that index is returned. Example:
        ' with cuts A and B stored, asking for B returns 2, and asking for C raises the count to 3
        ' and returns 3.
        Me.intNumOfCuts = Me.intNumOfCuts + 1S

        Me.CutD(Me.intNumOfCuts) = New CutPar
        Me.CutD(Me.intNumOfCuts).CutName = CutName

        Return Me.intNumOfCuts

    End Function

    Default Public ReadOnly Property CutX(ByVal intI As Short) As CutPar
        Get
            ' Returns the slot as stored, with no range check. Slot 0, and slots above the count
            ' that were never filled, hold Nothing, so callers should pass an index that
            ' GetCutIndex returned.
            Return Me.CutD(intI)
        End Get
    End Property

    Public Property intNumberOfCuts() As Short
        Get
            intNumberOfCuts = Me.intNumOfCuts
        End Get
        Set(ByVal Value As Short)
            ' Writes the count directly without touching CutD. Lowering it hides the higher slots
            ' from GetCutIndex, and the next new name then replaces the first hidden slot with a
            ' fresh CutPar.
            Me.intNumOfCuts = Value
        End Set
    End Property

End Class
