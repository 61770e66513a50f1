Option Strict Off
Option Explicit On
Imports VelteRio
Imports KGKOYSupport

Namespace FeedPipeCalc
Partial Public Class FeedPipe

    Private _unitConverter As UConv

    ''' <summary>
    ''' Every accessor indexes this array directly with intDIndex, so an index outside its bounds
    ''' throws rather than returning a default.
    ''' </summary>
    Private _pipes() As PipeRecord


#Region " Extensions "

#Region " Source Data - INDEXED with DIndex "

#Region " Nozzle Information "

#Region " Nozzle Fittings And Pressure Drop Data "

    '''<summary> Calculates the Velocity Head losses going from NozzleDia to LateralDia</summary>
    Public ReadOnly Property KValueCalc(ByVal Beta As Double, ByVal EnlargementAngle As Double, ByVal Dia1In As Double, ByVal Dia2In As Double, Optional ByVal TransitionMethod As String = "NONE") As Double
        Get
            Dim KValue As Double, SinOfEnlAngle As Double, B2 As Double, B4 As Double
            ' A zero Beta returns zero before Beta ^ 4 is used as a divisor, so an unset diameter
            ' ratio gives no loss instead of a divide-by-zero. Example: Beta 0.5 gives Beta^2 =
            ' 0.25 and Beta^4 = 0.0625, so B2 = 0.75 / 0.0625 = 12 and B4 = 0.5625 / 0.0625 = 9.
            If Beta = 0 Then
                KValue = 0
            Else
                ' Assuming Nozzle to Lateral is Beta 1 and Reduced is Beta 2
                B2 = (1 - Beta ^ 2) / Beta ^ 4
                B4 = (1 - Beta ^ 2) ^ 2 / Beta ^ 4
                ' Uses the half angle, converted from degrees to radians. Example: 30 degrees
                ' gives sin(15 degrees) = 0.2588. _unitConverter must be set before any call with
                ' a non-zero Beta.
                SinOfEnlAngle = Math.Sin(EnlargementAngle / 2 * _unitConverter.Pi / 180)

                ' A zero angle, or a caller passing "none", takes the sudden-change formulas
                ' whatever the diameters.
                If TransitionMethod = "none" Or EnlargementAngle = 0 Then
                    ' Here we return TWICE (for an Entrance) the Velocity Head
                    If Dia1In > Dia2In Then 'REDUCER
                        KValue = 0.5 * B2
                    Else
                        KValue = B4
                    End If

                Else
                    If Dia1In > Dia2In Then 'REDUCER 
                        ' Here we return ONE times (for an Exit) the Velocity Head (Reducer end loses are treated differently than an orifice) 
                        If EnlargementAngle <= 45 Then 'Small Angle Conical
                            ' Example: Beta 0.5 at 30 degrees gives 0.8 * 12 * 0.2588 = 2.48.
                            KValue = 0.8 * B2 * SinOfEnlAngle
                        ElseIf EnlargementAngle < 180 Then 'Large Angle Conical 
                            ' Angles above 45 and below 180 degrees use the square root of the
                            ' sine. Example: Beta 0.5 at 90 degrees gives 0.5 * 12 * sqrt(0.7071)
                            ' = 5.05.
                            KValue = 0.5 * B2 * Math.Sqrt(SinOfEnlAngle)
                        Else ' ECCENTRIC
                            KValue = 0.5 * B2
                        End If
                    Else 'ENLARGER
                        ' Here we return FOUR times (for an Exit) the Velocity Head (Sudden Enlargement End loses are the same as an orifice) 
                        If EnlargementAngle <= 45 Then 'Small Angle Conical
                            ' Example: Beta 0.5 at 30 degrees gives 2.6 * 9 * 0.2588 = 6.06.
                            KValue = 2.6 * B4 * SinOfEnlAngle
                        Else ' ECCENTRIC AND LARGE ANGLE CONICAL
                            KValue = B4
                        End If
                    End If

                End If
            End If

            Return KValue
        End Get
    End Property  'KValueCalc

    '''<summary>Calculates the K-Value from Nozzle to Lateral, taking into account Entranc ConL or explicit Entr Negl</summary> 
    Public ReadOnly Property NozzleToLateralKValue(ByVal intDIndex As Short) As Double
        Get

            ' Always uses the lateral diameter of split 0 and the default transition method.
            Return KValueCalc(NozzleToLateralBeta(intDIndex), _
                                NozzleToLateralEnlargementAngle(intDIndex), _
                                NozzleDiaIn(intDIndex), _
                                LateralDiaIn(intDIndex, 0))

        End Get
    End Property

    Public ReadOnly Property NozzleToHeaderKValue(ByVal intDIndex As Short) As Double
        Get

            Return KValueCalc(NozzleToHeaderBeta(intDIndex), _
                                NozzleToHeaderEnlargementAngle(intDIndex), _
                                NozzleDiaIn(intDIndex), _
                                HeaderDiaIn(intDIndex))

        End Get
    End Property

    Public ReadOnly Property HeaderToTPipeKValue(ByVal intDIndex As Short) As Double
        Get
            ' Only methods whose text starts with "Conical" keep the angle-based loss. Any other
            ' method forces the sudden-change formulas.
            If Left(Me.strTransitionMethodToTPipe(intDIndex), 7) = "Conical" Then
                Return KValueCalc(HeaderToTPipeBeta(intDIndex), _
                              HeaderToTPipeEnlargementAngle(intDIndex), _
                              HeaderDiaIn(intDIndex), _
                              TPipeDiaIn(intDIndex))
            Else
                Return KValueCalc(HeaderToTPipeBeta(intDIndex), _
                              HeaderToTPipeEnlargementAngle(intDIndex), _
                              HeaderDiaIn(intDIndex), _
                              TPipeDiaIn(intDIndex), "none")
            End If

        End Get
    End Property

    ''' <summary>
    ''' Per split, so each split can have its own lateral diameter and angle.
    ''' </summary>
    Public ReadOnly Property TPipeToLateralKValue(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get

            Return KValueCalc(TPipeToLateralBeta(intDIndex, intSplitIndex), _
                              TPipeToLateralEnlargementAngle(intDIndex, intSplitIndex), _
                              TPipeDiaIn(intDIndex), _
                              LateralDiaIn(intDIndex, intSplitIndex))

        End Get
    End Property

    Public ReadOnly Property HeaderToLateralKValue(ByVal intDIndex As Short) As Double
        Get
            Dim elength As Double

            If isPurchasedFittings(intDIndex) And Not Left(strTransitionMethodToLateral(intDIndex, 0), 6) = "Conical" Then
                elength = 60
            Else
                elength = 75
            End If
            ' elength is an equivalent length in pipe diameters, multiplied by a diameter-based
            ' friction factor. Example: a 4 in branch gives 0.023003 * 4^-0.21496 = 0.01708, so K
            ' = 1.02 for 60 or 1.28 for 75.
            elength = elength * 0.023003 * PipeDiaForBranchPressureDropIn(intDIndex) ^ -0.21496
            Return elength
        End Get
    End Property

    Public ReadOnly Property HeaderToLateralKValueForDiamChange(ByVal intDIndex As Short) As Double
        Get
            Return KValueCalc(HeaderToLateralBeta(intDIndex), _
                              HeaderToLateralEnlargementAngle(intDIndex), _
                              HeaderDiaIn(intDIndex), _
                              LateralDiaIn(intDIndex, 0))
        End Get
    End Property

    Public ReadOnly Property HeaderToTee1stBranchKValue(ByVal intDIndex As Short) As Double
        Get

            Dim elength As Double
            If isPurchasedFittings(intDIndex) And Not Left(strTransitionMethodToTPipe(intDIndex), 6) = "Conical" Then
                elength = 60
            Else
                elength = 75

            End If
            elength = elength * 0.023003 * PipeDiaFor1stBranchPressureDropIn(intDIndex) ^ -0.21496
            Return elength
        End Get
    End Property

    Public ReadOnly Property TeeToLateral2ndBranchKValue(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Dim elength As Double

            If isPurchasedFittings(intDIndex) And Not Left(strTransitionMethodToLateral(intDIndex, intSplitIndex), 6) = "Conical" Then
                elength = 60
            Else
                elength = 75
            End If
            elength = elength * 0.023003 * Me.PipeDiaFor2ndBranchPressureDropIn(intDIndex, intSplitIndex) ^ -0.21496
            Return elength
        End Get
    End Property

    Public ReadOnly Property LateralKForBend(ByVal intDIndex As Short) As Double
        Get
            Dim kValue As Double
            ' Zero diameter is guarded because 0 ^ -0.21496 is infinite.
            If LateralDiaIn(intDIndex, 0) > 0 Then
                Dim elength As Double
                ' Purchased elbows use 20 diameters if short radius and 14 if long; other bends
                ' use 60. Example: a 4 in short elbow gives 20 * 0.01708 = 0.34.
                If isPurchasedFittings(intDIndex) Then
                    If isElbowRadiusShort(intDIndex) Then
                        elength = 20
                    Else
                        elength = 14
                    End If
                Else
                    elength = 60
                End If
                kValue = elength * (0.023003 * LateralDiaIn(intDIndex, 0) ^ -0.21496)
            Else
                kValue = 0
            End If
            Return kValue
        End Get
    End Property
#End Region

#End Region


    Property strNozzleFunction(ByVal intDIndex As Short) As String
        Get
            ' Only these four exact spellings are returned. Any other stored value, including
            ' empty, reads as NONE. The setter stores the raw value.
            If _pipes(intDIndex).strNozzleFunction = "Inlet" Or _
            _pipes(intDIndex).strNozzleFunction = "IN" Or _
            _pipes(intDIndex).strNozzleFunction = "inlet" Or _
            _pipes(intDIndex).strNozzleFunction = "Drain" Then
                Return _pipes(intDIndex).strNozzleFunction
            Else : Return NONE
            End If
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strNozzleFunction = Value
        End Set
    End Property


#End Region


#Region " Fitting Data "
#Region " Transitions "


    Property strTransitionMethodToHeader(ByVal intDIndex As Short) As String
        Get
            ' Equal diameters always read as NONE, whatever is stored.
            If Me.isNozzleAndHeaderDiaEqual(intDIndex) Then Return NONE
            ' A stored NONE or empty value falls back to the default. An explicit NONE therefore
            ' cannot be kept while the diameters differ.
            If _pipes(intDIndex).strTransitionMethodToHeader = "" _
            Or _pipes(intDIndex).strTransitionMethodToHeader = NONE Then
                Return DefaultTransitionMethodToHeader
            Else : Return _pipes(intDIndex).strTransitionMethodToHeader
            End If
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strTransitionMethodToHeader = Value
        End Set
    End Property
    ReadOnly Property DefaultTransitionMethodToHeader() As String
        Get
            Return CONICALLARGERONLY
        End Get
    End Property

    Property strTransitionMethodToTPipe(ByVal intDIndex As Short) As String
        Get
            If isHeaderAndTPipeDiaEqual(intDIndex) Then Return NONE
            If _pipes(intDIndex).strTransitionMethodToTPipe = "" _
            Or _pipes(intDIndex).strTransitionMethodToTPipe = NONE Then
                Return DefaultTransitionMethodToTPipe
            Else : Return _pipes(intDIndex).strTransitionMethodToTPipe
            End If

        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strTransitionMethodToTPipe = Value
        End Set
    End Property
    ReadOnly Property DefaultTransitionMethodToTPipe() As String
        Get
            Return CONICAL
        End Get
    End Property

    ReadOnly Property strShortTransitionMethod(ByVal strTransMethod As String) As String
        Get
            ' Empty or NONE maps to an empty label. Any unlisted method maps to "unknw".
            Select Case strTransMethod
                Case CONICAL : Return CONICAL
                Case CONE : Return CONLAT
                Case ECCENTRIC : Return "ECC"
                Case CONICALLARGERONLY : Return CONLARG
                Case SQUARE : Return "SQ"
                Case "", NONE : Return ""
                Case Else : Return "unknw"
            End Select

        End Get
    End Property
#End Region


#Region " AA AB - Purchased Items Gaskets "

    Property strGasketSupplier(ByVal intDIndex As Short) As String ' N/A if mounted externally
        Get
            ' External mounting masks the stored supplier without changing it. Clearing the mount
            ' flag shows the stored value again.
            If Me.isMountExternal(intDIndex) Then
                Return "N/A"
            Else : Return _pipes(intDIndex).strGasketSupplier
            End If
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strGasketSupplier = Value
        End Set
    End Property

#End Region

#Region " AC Hangers and attachments "
#Region " AC Pipe Above - "

    Property strPipeAbove(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).strPipeAbove
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strPipeAbove = Value

        End Set
    End Property

    Property strDrawingUnits(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).strDrawingUnits
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strDrawingUnits = Value
        End Set
    End Property

#End Region

#Region " AC DescH - Descriptions for heater"

    Property strMDDSUnits(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).strMDDSUnits
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strMDDSUnits = Value
        End Set
    End Property


#End Region

#End Region

#Region " AE - Connection and Construction "
#Region " AE PipeConnection flags"

    Property strMDDSBy(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).strMDDSBy
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strMDDSBy = Value
        End Set
    End Property

    Property strPipeConnection(ByVal intDIndex As Short) As String
        Get
            ' External mounting overrides the stored connection. Empty stored text defaults to
            ' ATT.
            If isMountExternal(intDIndex) Then
                Return HEX & NO
            ElseIf _pipes(intDIndex).strPipeConnection = "" Then
                Return ATT
            Else : Return _pipes(intDIndex).strPipeConnection
            End If
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strPipeConnection = Value
        End Set
    End Property

    Property strPipeConstruction(ByVal intDIndex As Short) As String
        Get
            ' Stored text of four characters or fewer, including empty, reads as the default. A
            ' short code cannot be kept here.
            If Len(_pipes(intDIndex).strPipeConstruction) > 4 Then
                Return _pipes(intDIndex).strPipeConstruction
            Else : Return SOFTPIPE ' default
            End If
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strPipeConstruction = Value
        End Set
    End Property
#End Region

#Region " AF - Heater Description "
    Property strFlashDevice(ByVal intDIndex As Short) As String
        Get
            ' Same four-character rule as the pipe construction.
            If Len(_pipes(intDIndex).strFlashDevice) > 4 Then
                Return _pipes(intDIndex).strFlashDevice
            Else : Return FLASHTUBE ' default
            End If
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strFlashDevice = Value
        End Set
    End Property

    ReadOnly Property strShortFlashDevName(ByVal intDIndex As Short) As String
        Get
            ' Reads through the getter, so an unset device yields "FT".
            If strFlashDevice(intDIndex) = FLASHTUBE Then
                Return "FT"
            ElseIf strFlashDevice(intDIndex) = HEATSHIELD Then
                Return "HS"
            Else : Return "NA"
            End If
        End Get
    End Property

    Property strFloorPattern(ByVal intDIndex As Short) As String
        Get
            ' Same four-character rule as the pipe construction.
            If Len(_pipes(intDIndex).strFloorPattern) > 4 Then
                Return _pipes(intDIndex).strFloorPattern
            Else : Return FLAT ' flat pattern default
            End If
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strFloorPattern = Value
        End Set
    End Property

    Property strTroughSupportMethod(ByVal intDIndex As Short) As String
        Get
            ' Same four-character rule as the pipe construction.
            If Len(_pipes(intDIndex).strTroughSupportMethod) > 4 Then
                Return _pipes(intDIndex).strTroughSupportMethod
            Else : Return C11520
            End If
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strTroughSupportMethod = Value
        End Set
    End Property
    Property strTroughTABy(ByVal intDIndex As Short) As String
        Get
            ' A stored value longer than one character is used directly. Otherwise the value comes
            ' from the attachment supplier, and an empty supplier gives TROUGH.
            If Len(_pipes(intDIndex).strTroughTABy) > 1 Then
                If strTroughSupportMethod(0) = C11520 And _pipes(intDIndex).strTroughTABy = NONE Then
                    Return TROUGH
                Else : Return _pipes(intDIndex).strTroughTABy
                End If
            ElseIf Not _pipes(intDIndex).strAttSupplier = "" Then
                ' Reads the raw supplier field, not the strAttSupplier getter. That getter falls
                ' back to the raw strTroughTABy field, so the two never call each other.
                Select Case _pipes(intDIndex).strAttSupplier
                    Case "Buyer" : Return BUYER
                    Case "KGS-N" : Return KGSN
                    Case NONE : Return NONE
                    Case Else : Return TROUGH
                End Select

            Else : Return TROUGH


            End If
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strTroughTABy = Value
        End Set
    End Property

    Property strTroughTAItem(ByVal intDIndex As Short) As String
        Get
            ' The setter writes the Default field, which hides TAItemID once it is non-empty.
            ' Setting it to empty shows TAItemID again.
            If Not _pipes(intDIndex).DefaultTAItemID = "" Then
                Return _pipes(intDIndex).DefaultTAItemID
            Else : Return _pipes(intDIndex).TAItemID
            End If
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).DefaultTAItemID = Value
        End Set
    End Property

    Property strTroughTADrawing(ByVal intDIndex As Short) As String
        Get
            ' Same override pattern as strTroughTAItem, over ReferenceDrawing.
            If Not _pipes(intDIndex).DefaultReferenceDrawing = "" Then
                Return _pipes(intDIndex).DefaultReferenceDrawing
            Else : Return _pipes(intDIndex).ReferenceDrawing
            End If
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).DefaultReferenceDrawing = Value
        End Set
    End Property

    Property strTroughTAMaterial(ByVal intDIndex As Short) As String
        Get
            ' Same override pattern as strTroughTAItem, over TAMaterial.
            If Not _pipes(intDIndex).DefaultTAMaterial = "" Then
                Return _pipes(intDIndex).DefaultTAMaterial
            Else : Return _pipes(intDIndex).TAMaterial
            End If
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).DefaultTAMaterial = Value
        End Set
    End Property

    Property strTroughMaterialThk(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).strTroughMaterialThk
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strTroughMaterialThk = Value
            ' Non-empty thickness text zeroes the numeric thickness so only one is in force.
            ' Setting empty text leaves the numeric value as it was.
            If Value <> "" Then TroughMaterialThkM(intDIndex) = 0
        End Set
    End Property

#End Region
#End Region

#End Region

#Region " Purchased Item Information "

    Property strAttSupplier(ByVal intDIndex As Short) As String
        Get
            If _pipes(intDIndex).strAttSupplier <> "" Then Return _pipes(intDIndex).strAttSupplier
            ' An empty supplier falls back to the raw stored strTroughTABy, upper-cased, not the
            ' defaulted getter value.
            Return _pipes(intDIndex).strTroughTABy.ToUpper
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strAttSupplier = Value
        End Set
    End Property

    Property strNozzleProjSupplier(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).strNozzleProjSupplier
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strNozzleProjSupplier = Value
        End Set
    End Property

#End Region
#End Region

End Class
End Namespace
