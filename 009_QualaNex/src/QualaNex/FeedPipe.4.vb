Option Strict Off
Option Explicit On

Imports System.Math

Namespace QualaNex
Partial Public Class FeedPipe
	
#Region "Module Subroutine Variable Declarations"
	
#Region "Variables Load From File"

    'Other User Input Values

#End Region

#End Region

#Region "FeedPipe Attributes"

#Region "Feed Pipe Description Values"
    Public Property strPartNumber(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).PartNumber
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).PartNumber = value
        End Set
    End Property

    Public Property strWorkOrder(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).WorkOrder
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).WorkOrder = value
        End Set
    End Property

    Public Property strSalesLineNumber(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).SalesLineNumber
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).SalesLineNumber = value
        End Set
    End Property

    Public Property strTowerNumber(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).TowerNumber
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).TowerNumber = value
        End Set
    End Property

    Public Property strFlangeDescription(ByVal intDIndex As Short) As String
        Get
            ' Only BSPT and NPT are kept. Any other stored text, including an empty string, reads
            ' back as the default, so a value set to anything else is not returned.
            Select Case _pipes(intDIndex).FlangeDescription
                Case My.Resources.BSPT, My.Resources.NPT
                    Return _pipes(intDIndex).FlangeDescription
                Case Else
                    Return My.Resources.FlangeDescriptionDefault 'For older file types, FlangeDescription was different
            End Select
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).FlangeDescription = value
        End Set
    End Property

    Public Property strFlangeFinish(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).FlangeFinish
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).FlangeFinish = value
        End Set
    End Property

    Public Property strDrainHoleLocation(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).DrainHoleLocation
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).DrainHoleLocation = value
        End Set
    End Property

    Public Property strVentHoleLocation(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).VentHoleLocation
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).VentHoleLocation = value
        End Set
    End Property

    ''' <summary>
    ''' Reference Drawing Number as set by the user. 
    ''' </summary>
    ''' <param name="intDIndex">FeedPipe index (A - F = 1 - 6)</param>
    ''' <value>new reference Drawing number</value>
    ''' <returns>Reference Drawing Number</returns>
    Public Property strReferenceDrawing(ByVal intDIndex As Short) As String
        Get
            ' An empty entry falls back to the default drawing, so setting "" restores the
            ' default.
            If _pipes(intDIndex).ReferenceDrawing <> "" Then
                Return _pipes(intDIndex).ReferenceDrawing
            Else
                Return _pipes(intDIndex).DefaultReferenceDrawing
            End If
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).ReferenceDrawing = value
        End Set
    End Property

    ' Name: strTAItemID
    ' Type: String
    ' Description:  Item Number for the thermal analysis program
    Public Property strTAItemID(ByVal intDIndex As Short) As String
        Get
            ' An empty entry falls back to DefaultTAItemID, so clearing the value restores the
            ' default.
            If _pipes(intDIndex).TAItemID <> "" Then
                Return _pipes(intDIndex).TAItemID
            Else

                Return _pipes(intDIndex).DefaultTAItemID
            End If
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).TAItemID = Value
        End Set
    End Property

    Public Property strTAMaterial(ByVal intDIndex As Short) As String
        Get
            ' An empty entry falls back to DefaultTAMaterial.
            If _pipes(intDIndex).TAMaterial <> "" Then
                Return _pipes(intDIndex).TAMaterial
            Else
                Return _pipes(intDIndex).DefaultTAMaterial
            End If
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).TAMaterial = value
        End Set
    End Property

    Public Property strGasketMaterial(ByVal intDIndex As Short) As String
        Get
            Return _pipes(intDIndex).GasketMaterial
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).GasketMaterial = value
        End Set
    End Property
#End Region

#Region "FeedPipe Geometry"

#Region "Lateral Geometry"

    ''' <summary>
    ''' Transition Method from Lateral to Header/TPipe or Nozzle
    ''' </summary>
    ''' <param name="intDIndex">FeedPipe Index (A-F = 1-6)</param>
    ''' <param name="intSplitIndex">Split index (Primary, Split 1) = 0-1</param>
    ''' <value>String Value to set (See constants in AlleRio SplType)</value>
    ''' <returns>Lateral x Header/TPipe/or Nozzle Transition Method  (String as set by T, E, C, R in Splitter types in AlleRio</returns>
    ''' <remarks> Tpipe, Header, lateral, and Nozzle diameters all need to be set prior to setting up the transition method.</remarks>
    Public Property strTransitionMethodToLateral(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
        Get
            Dim strTmpFeedPipeType As String

            strTmpFeedPipeType = strFeedPipeType(intDIndex)

            'If the pipe is a header and the Header and Lateral Pipe Diameters are the same, then there is no transition
            If strTmpFeedPipeType = My.Resources.FeedPipeTypeHeader Then
                ' Equal diameters give NotApplicable whatever method is stored, and the stored
                ' value is left untouched for when the diameters change.
                If isHeaderAndLateralDiaEqual(intDIndex) Then
                    Return My.Resources.NotApplicable
                End If
            ElseIf strTmpFeedPipeType = My.Resources.FeedPipeTypeTPipe Then
                ' TPipe equality is checked per split; Header and Nozzle compare one diameter for
                ' the whole pipe.
                If isTPipeAndLateralDiaEqual(intDIndex, intSplitIndex) Then
                    Return My.Resources.NotApplicable
                End If
            Else
                ' For types other than Header and TPipe, isBranch is false, so a stored Branch is
                ' replaced by the default, which is then Tapered.
                If isNozzleAndLateralDiaEqual(intDIndex) Then
                    Return My.Resources.NotApplicable
                ElseIf _pipes(intDIndex).TransitionMethodToLateral(intSplitIndex) = SplType.Branch Then
                    Return DefaultTransitionMethodToLateral(intDIndex)
                End If
            End If

            ' A stored NotApplicable is treated like an empty entry. If the diameters later
            ' differ, the default method applies rather than a stale NotApplicable.
            If _pipes(intDIndex).TransitionMethodToLateral(intSplitIndex) = "" Or
                _pipes(intDIndex).TransitionMethodToLateral(intSplitIndex) = My.Resources.NotApplicable Then

                'Need to set a default value if this is not chosen
                Return DefaultTransitionMethodToLateral(intDIndex)
            Else
                'Just return the input value
                Return _pipes(intDIndex).TransitionMethodToLateral(intSplitIndex)
            End If
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).TransitionMethodToLateral(intSplitIndex) = value
        End Set
    End Property

    Public ReadOnly Property DefaultTransitionMethodToLateral(ByVal intDIndex As Short) As String
        Get
            If isBranch(intDIndex) Then
                Return SplType.Branch
            Else
                Return My.Resources.Tapered
            End If
        End Get
    End Property

    Public ReadOnly Property isBranch(ByVal intDIndex As Short) As Boolean
        Get
            ' FeedPipeTypeBranch is not counted here; only Header and TPipe default to a Branch
            ' transition.
            If (strFeedPipeType(intDIndex) = My.Resources.FeedPipeTypeHeader) Or (strFeedPipeType(intDIndex) = My.Resources.FeedPipeTypeTPipe) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Location of Lateral Foundation Connection
    ''' </summary>
    ''' <param name="intDIndex">FeedPipe Index (A-F = 1-6)</param>
    ''' <param name="intSplitIndex">Split index (Primary, Split 1) = 0-1</param>
    ''' <value>String Value to set (See constants in AlleRio)</value>
    ''' <returns>Lateral Location String Value (See constants in AlleRio)</returns>
    ''' <remarks> Tpipe, Header, lateral, and Nozzle diameters all need to be set prior to setting up the transition method.</remarks>
    Public Property strLateralLocation(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
        Get
            Dim strTmpFeedPipeType As String = strFeedPipeType(intDIndex)

            ' Provision to retain the previous value, 
            ' even if not required.
            ' This shall make an easy way back if required.
            If strTmpFeedPipeType = My.Resources.FeedPipeTypeTPipe Then
                If isTPipeAndLateralDiaEqual(intDIndex, intSplitIndex) Then
                    Return ""
                End If
            ElseIf strTmpFeedPipeType = My.Resources.FeedPipeTypeHeader Then
                If isHeaderAndLateralDiaEqual(intDIndex) Then
                    Return ""
                End If
            Else
                ' Nozzle and other types blank the location when the nozzle and lateral diameters
                ' match.
                If isNozzleAndLateralDiaEqual(intDIndex) Then
                    Return ""
                End If
            End If

            'If the lateral is a branch, set the default accordingly
            If strTransitionMethodToLateral(intDIndex, intSplitIndex) = SplType.Branch Then
                Return ""
            ElseIf _pipes(intDIndex).LateralLocation(intSplitIndex) = My.Resources.TopCenter Then
                Return My.Resources.TopCenter
            ElseIf strFeedPipeType(intDIndex) = My.Resources.FeedPipeTypeHeader Then

                Return My.Resources.Center
            ElseIf strFeedPipeType(intDIndex) = My.Resources.FeedPipeTypeTPipe Then

                'b. If the lateral is connected to the Tpipe
                If intSplitIndex = 0 Then

                    ' On a TPipe the primary lateral sits at the beginning unless TopCenter was
                    ' stored.
                    Return My.Resources.Beginning
                ElseIf isTPipeToLateralReducer(intDIndex, intSplitIndex) Then

                    'This is added to not overwrite the earlier value if the present one is not populated. 
                    If _pipes(intDIndex).LateralLocation(intSplitIndex) = "" And _pipes(intDIndex).LateralLocation(0) <> "" Then
                        If _pipes(intDIndex).LateralLocation(0) = My.Resources.TopCenter Then

                            Return My.Resources.TopCenter

                        ElseIf isLateralLocationAfter(intDIndex, intSplitIndex) Then

                            Return My.Resources.After

                        Else
                            Return My.Resources.Before

                        End If

                    Else

                        If isLateralLocationAfter(intDIndex, intSplitIndex) Then

                            Return My.Resources.After

                        Else
                            Return My.Resources.Before

                        End If

                    End If

                Else

                    ' A later split on a TPipe without a TPipe-to-lateral reducer is placed before
                    ' the primary lateral, whatever is stored.
                    Return My.Resources.BeforePrimaryLateral

                End If
            Else
                Return ""

            End If
        End Get
        Set(ByVal value As String)

            ' Storing the primary slot (0) overwrites slots 1 and 2. TopCenter is copied to both;
            ' otherwise each slot takes After or Before from its isLateralLocationAfter flag. Set
            ' those flags before setting slot 0. The LateralLocation array must hold at least
            ' three entries.
            _pipes(intDIndex).LateralLocation(intSplitIndex) = value

            If intSplitIndex = 0 Then
                If value = My.Resources.TopCenter Then
                    _pipes(intDIndex).LateralLocation(1) = value
                    _pipes(intDIndex).LateralLocation(2) = value
                Else
                    If isLateralLocationAfter(intDIndex, 1) Then
                        _pipes(intDIndex).LateralLocation(1) = My.Resources.After
                    Else
                        _pipes(intDIndex).LateralLocation(1) = My.Resources.Before
                    End If
                    If isLateralLocationAfter(intDIndex, 2) Then
                        _pipes(intDIndex).LateralLocation(2) = My.Resources.After
                    Else
                        _pipes(intDIndex).LateralLocation(2) = My.Resources.Before
                    End If
                End If

            End If
            ' This is raised for every split index, not just the primary one, so listeners refresh
            ' after any location edit.
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public Property isLateralLocationAfter(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Return _pipes(intDIndex).LateralLocationAfter(intSplitIndex)
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).LateralLocationAfter(intSplitIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' Writes one slot without the slot 0 cascade and without raising UpdateValues. Stored values
    ''' can be restored here without listeners firing mid-load.
    ''' </summary>
    Public WriteOnly Property strLateralLocationSet(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
        Set(ByVal value As String)
            _pipes(intDIndex).LateralLocation(intSplitIndex) = value
        End Set
    End Property

#End Region

#Region "Header/TPipe/Nozzle Geometry"

    ''' <summary>
    ''' Location of the TPipe connection
    ''' </summary>
    ''' <param name="intDIndex">FeedPipe Index (A-F = 1-6)</param>
    ''' <value>String Value to set (See constants in AlleRio)</value>
    ''' <returns>TPipe Location String Value (See constants in AlleRio)</returns>
    ''' <remarks> Tpipe, Header, lateral, and Nozzle diameters all need to be set prior to setting up the transition method.</remarks>
    Public Property strTPipeLocation(ByVal intDIndex As Short) As String
        Get

            ' Equal Header and TPipe diameters, or a Branch transition, blank the location before
            ' any stored value is looked at. Only a stored Beginning survives; a TPipe otherwise
            ' reads Center.
            If isHeaderAndTPipeDiaEqual(intDIndex) Then
                Return ""
                'If the lateral is a branch, the TPipe Location isn't used
            ElseIf strTransitionMethodToTPipe(intDIndex) = SplType.Branch Then
                Return ""
            ElseIf _pipes(intDIndex).TPipeLocation = My.Resources.Beginning Then
                Return My.Resources.Beginning
            ElseIf strFeedPipeType(intDIndex) = My.Resources.FeedPipeTypeTPipe Then
                Return My.Resources.Center
            Else
                'Assume this field is not relevant
                Return ""
            End If
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).TPipeLocation = value
            ' Unlike strTPipeLocationSet below, this setter notifies listeners.
            RaiseEvent UpdateValues()
        End Set
    End Property

    'RESERVED. This is a specialised class.
    Public WriteOnly Property strTPipeLocationSet(ByVal intDIndex As Short) As String
        Set(ByVal value As String)
            _pipes(intDIndex).TPipeLocation = value
        End Set
    End Property

#End Region

#Region "Area Calculations"
    Public ReadOnly Property NozzleArea(ByVal intDIndex As Short) As Double
        Get
            Return NozzleAreaM2(intDIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    Public ReadOnly Property NozzleAreaM2(ByVal intDIndex As Short) As Double
        Get
            ' The inch diameter is scaled by MtoInCFac before the circle area is taken. The other
            ' nozzle units are derived from this value, so a change here moves all of them.
            Return _geometryFunctions.CircleAreaCalc(NozzleDiaIn(intDIndex) * _unitConverter.MtoInCFac)
        End Get
    End Property

    Public ReadOnly Property NozzleAreaFt2(ByVal intDIndex As Short) As Double
        Get
            Return NozzleAreaM2(intDIndex) / _unitConverter.M2toFt2CFac
        End Get
    End Property

    Public ReadOnly Property HeaderArea(ByVal intDIndex As Short) As Double
        Get
            Return HeaderAreaM2(intDIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    Public ReadOnly Property HeaderAreaM2(ByVal intDIndex As Short) As Double
        Get
            Return _geometryFunctions.CircleAreaCalc(HeaderDiaIn(intDIndex) * _unitConverter.MtoInCFac)
        End Get
    End Property

    Public ReadOnly Property TPipeArea(ByVal intDIndex As Short) As Double
        Get
            Return TPipeAreaM2(intDIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    Public ReadOnly Property TPipeAreaM2(ByVal intDIndex As Short) As Double
        Get
            Return _geometryFunctions.CircleAreaCalc(TPipeDiaIn(intDIndex) * _unitConverter.MtoInCFac)
        End Get
    End Property

    Public ReadOnly Property TPipeAreaIn2(ByVal intDIndex As Short) As Double
        Get
            ' Dividing by M2toFt2CFac gives square feet, and 144 square inches per square foot
            ' converts that: 0.5 ft² gives 72 in².
            Return TPipeAreaM2(intDIndex) / _unitConverter.M2toFt2CFac * 144
        End Get
    End Property

    Public ReadOnly Property LateralArea(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return LateralAreaM2(intDIndex, intSplitIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    Public ReadOnly Property LateralAreaIn2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' A circle's area goes with the diameter squared, so dividing by MtoInCFac twice
            ' reverses the factor applied to the diameter in LateralAreaM2.
            Return LateralAreaM2(intDIndex, intSplitIndex) / (_unitConverter.MtoInCFac * _unitConverter.MtoInCFac)
        End Get
    End Property

    Public ReadOnly Property LateralAreaM2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return _geometryFunctions.CircleAreaCalc(LateralDiaIn(intDIndex, intSplitIndex) * _unitConverter.MtoInCFac)
        End Get
    End Property

    Public ReadOnly Property DowntubeArea(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return DowntubeAreaM2(intDIndex, intSplitIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    Public ReadOnly Property DowntubeAreaIn2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Same route as LateralAreaIn2: the squared factor undoes the diameter scaling in
            ' DowntubeAreaM2.
            Return DowntubeAreaM2(intDIndex, intSplitIndex) / (_unitConverter.MtoInCFac * _unitConverter.MtoInCFac)
        End Get
    End Property

#End Region

#End Region

#Region "Feed Pipe Configuration: Frame of Reference"

#Region "Feed Pipe Type: Header, Lateral, or TPipe"


    ''' <summary>
    ''' Sets the type of FeedPipe
    ''' </summary>
    ''' <param name="intDIndex">FeedPipe Index (A-F = 1-6)</param>
    ''' <value>Int value to set Feed Pipe Type (Constants for Nozzle=1, Branch=2, Header=3, TPipe=4, otherwise NotApplicable)</value>
    ''' <remarks>This is also the Frame of Reference Value</remarks>
    Public WriteOnly Property intFeedPipeType(ByVal intDIndex As Short) As Short
        Set(ByVal value As Short)
            ' Any code outside 1 to 4, including 0 or a negative value, stores NotApplicable.
            Select Case value
                'Nozzle
                Case 1
                    strFeedPipeType(intDIndex) = My.Resources.FeedPipeTypeNormal
                    'Branch
                Case 2
                    strFeedPipeType(intDIndex) = My.Resources.FeedPipeTypeBranch
                    'Header
                Case 3
                    strFeedPipeType(intDIndex) = My.Resources.FeedPipeTypeHeader
                    'TPipe
                Case 4
                    strFeedPipeType(intDIndex) = My.Resources.FeedPipeTypeTPipe
                    'Not Applicable
                Case Else
                    strFeedPipeType(intDIndex) = My.Resources.NotApplicable
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Returns the type of FeedPipe (For Display purposes only)
    ''' </summary>
    ''' <param name="intDIndex">FeedPipe Index (A-F = 1-6)</param>
    ''' <param name="isDisplay">True: Returns branch type Defaults False: Returns basic type (Header, Lateral or TPipe)</param>
    ''' <value>String value to set Feed Pipe Type (Constants in AlleRio for Header=My.Resources.FeedPipeTypeHeader, TPipe=My.Resources.FeedPipeTypeTPipe, Nozzle=My.Resources.FeedPipeTypeNormal, NotApplicable=My.Resources.NotApplicable)</value>
    ''' <returns>if DisplayType is false: Returns Feed Pipe Type String Value (Text in Excel File= Header, TPipe, Nozzle) Default = Header
    ''' If True: Returns Branch Type (Straight Nozzle, Straight Header, TPipe)</returns>
    ''' <remarks>This is also the Frame of Reference Value</remarks>
    Public Property strFeedPipeType(ByVal intDIndex As Short, Optional ByVal isDisplay As Boolean = False) As String
        Get
            ' In display mode a TPipe is shown as its RO or VS variant, chosen by isRODesign.
            If isDisplay Then
                If _pipes(intDIndex).FeedPipeType = My.Resources.FeedPipeTypeTPipe Then
                    If isRODesign(intDIndex) Then
                        Return My.Resources.FeedPipeTypeTPipeRO
                    Else
                        Return My.Resources.FeedPipeTypeTPipeVS
                    End If
                ElseIf _pipes(intDIndex).FeedPipeType = My.Resources.FeedPipeTypeNormal Or
                        _pipes(intDIndex).FeedPipeType = My.Resources.FeedPipeTypeBranch Or
                        _pipes(intDIndex).FeedPipeType = My.Resources.FeedPipeTypeHeader Then
                    Return _pipes(intDIndex).FeedPipeType
                Else
                    Return My.Resources.NotApplicable
                End If
            ElseIf _pipes(intDIndex).FeedPipeType = My.Resources.FeedPipeTypeNormal Or
                _pipes(intDIndex).FeedPipeType = My.Resources.FeedPipeTypeBranch Or
                _pipes(intDIndex).FeedPipeType = My.Resources.FeedPipeTypeHeader Or
                _pipes(intDIndex).FeedPipeType = My.Resources.FeedPipeTypeTPipe Then
                Return _pipes(intDIndex).FeedPipeType
            Else
                Return My.Resources.NotApplicable
            End If
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).FeedPipeType = value
        End Set
    End Property

#End Region

#End Region

#End Region

End Class
End Namespace
