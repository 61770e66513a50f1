' Holds each design's settings in the _designs slots and exposes them as indexed properties, with
' slot 0 as the working design and slots 1 to intTotalDesigns as saved designs. SaveDesign and
' RenameDesign keep the two in step by matching names, and SaveDesign passes slot 0 and a target
' slot to CopyDesign. Most "X" setters store a value and raise UpdateValues, while the write-only
' "Set" variants store the same field with no event. Getters derive effective values:
' demister-plus flags are filtered by category and selection mode, and mesh thickness is chosen by
' a code. Pressure drop and liquid load fall back to defaults when unset and are converted through
' _unitConverter factors.
Option Strict Off
Option Explicit On

Imports System.Math
Imports VelteRio.UConv
Imports AlleRio.EquipmentDefinitions
Imports AlleRio.MeshDefinitions
Imports AlleRio.ServiceDefinitions
Imports AlleRio.ApplicationDefinitions
Imports DRAVILORSupport.Applications
Imports TELTADORCalcMain
Imports AlleRio.BlockOutlineDefinitions
Imports DRAVILORSupport.CellDescriptions


Namespace QualaNex
Partial Public Class clsChev

#Region "Properties"

    ''' <summary>
    ''' The getter returns the stored value. The setter also raises UpdateValues; PctAltAreaSet
    ''' writes the same field without the event.
    ''' </summary>
    Public Property PctAltOpenAreaX(ByVal intDIndex As Int16) As Double
        Get
            Return _designs(intDIndex).PctAltOpenArea
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).PctAltOpenArea = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Writes the same field as PctAltOpenAreaX but raises no UpdateValues, so callers can fill it
    ''' without triggering handlers.
    ''' </summary>
    Public WriteOnly Property PctAltAreaSet(ByVal intDIndex As Int16) As Double
        Set(ByVal Value As Double)
            _designs(intDIndex).PctAltOpenArea = Value
        End Set
    End Property

    ''' <summary>
    ''' RenameDesign and SaveDesign compare these names to tie saved slots to the working slot 0.
    ''' </summary>
    Public Property strDesignName(ByVal intDIndex As Int16) As String
        Get
            Return _designs(intDIndex).DesignName
        End Get
        Set(ByVal value As String)
            _designs(intDIndex).DesignName = value
        End Set
    End Property


    Public Property intOldDesignID(ByVal intDIndex As Int16) As Int16
        Get
            Return _designs(intDIndex).OldDesignID
        End Get
        Set(ByVal Value As Int16)
            _designs(intDIndex).OldDesignID = Value
        End Set
    End Property

    ''' <summary>
    ''' intCode picks the flag. Code 2 gives the stored base flag, code 3 the stored alternative
    ''' flag, and code 4 whether the design is a preseparator or coalescer. Any other code gives the
    ''' general flag, but only when category (code 0) is 1 or isDemisterHStyle holds; otherwise it
    ''' returns False even if the stored flag is True. The setter writes only the general
    ''' DemisterPlus field, whatever intCode is.
    ''' </summary>
    Public Property isDemisterPlusX(ByVal intDIndex As Int16, Optional ByVal intCode As Int16 = 0) As Boolean
        Get
            Dim blnReturn As Boolean = False
            Select Case intCode
                Case 2
                    blnReturn = _designs(intDIndex).DemisterPlusBase
                Case 3
                    blnReturn = _designs(intDIndex).DemisterPlusAlt
                Case 4
                    ' VB's Or does not short-circuit, so both isPreseparator and isCoalescer are
                    ' evaluated.
                    blnReturn = isPreseparator(intDIndex) Or isCoalescer(intDIndex)
                Case Else
                    If intCategoryIDx(intDIndex, 0) = 1 Then
                        blnReturn = _designs(intDIndex).DemisterPlus
                    Else
                        If isDemisterHStyle(intDIndex, 0) Then blnReturn = _designs(intDIndex).DemisterPlus
                    End If
            End Select
            Return blnReturn
        End Get
        Set(ByVal Value As Boolean)
            _designs(intDIndex).DemisterPlus = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Silent counterpart of the isDemisterPlusX setter.
    ''' </summary>
    Public WriteOnly Property isDemisterPlusSet(ByVal intDIndex As Int16) As Boolean
        Set(ByVal Value As Boolean)
            _designs(intDIndex).DemisterPlus = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored base flag only in selection-by-application mode, and only when
    ''' isDemisterV or isDemisterHStyle holds for code 2. isDemisterV(i, 2) calls isDemisterPlusX(i,
    ''' 2), which returns this same stored flag, so the V branch needs the flag plus category 1. A
    ''' stored False therefore yields False on every path.
    ''' </summary>
    Public Property isDemisterPlusBaseX(ByVal intDIndex As Int16) As Boolean
        Get
            Dim blnReturn As Boolean = False
            If isSelectionByApplication(intDIndex) Then
                If isDemisterV(intDIndex, 2) Then
                    blnReturn = _designs(intDIndex).DemisterPlusBase
                Else
                    If isDemisterHStyle(intDIndex, 2) Then blnReturn = _designs(intDIndex).DemisterPlusBase
                End If
            End If
            Return blnReturn
        End Get
        Set(ByVal Value As Boolean)
            _designs(intDIndex).DemisterPlusBase = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Silent counterpart of the isDemisterPlusBaseX setter.
    ''' </summary>
    Public WriteOnly Property isDemisterPlusBaseSet(ByVal intDIndex As Int16) As Boolean
        Set(ByVal Value As Boolean)
            _designs(intDIndex).DemisterPlusBase = Value
        End Set
    End Property

    ''' <summary>
    ''' Same gating as isDemisterPlusBaseX, using code 3 and the alternative flag.
    ''' </summary>
    Public Property isDemisterPlusAltX(ByVal intDIndex As Int16) As Boolean
        Get
            Dim blnReturn As Boolean = False
            If isSelectionByApplication(intDIndex) Then
                If isDemisterV(intDIndex, 3) Then
                    blnReturn = _designs(intDIndex).DemisterPlusAlt
                Else
                    If isDemisterHStyle(intDIndex, 3) Then blnReturn = _designs(intDIndex).DemisterPlusAlt
                End If
            End If
            Return blnReturn
        End Get
        Set(ByVal Value As Boolean)
            _designs(intDIndex).DemisterPlusAlt = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Silent counterpart of the isDemisterPlusAltX setter.
    ''' </summary>
    Public WriteOnly Property isDemisterPlusAltSet(ByVal intDIndex As Int16) As Boolean
        Set(ByVal Value As Boolean)
            _designs(intDIndex).DemisterPlusAlt = Value
        End Set
    End Property

    ''' <summary>
    ''' True only when isDemisterPlusX and category 1 both hold for the same code; And evaluates
    ''' both calls. With code 0 and category 1, isDemisterPlusX returns the stored DemisterPlus
    ''' flag, so the result equals that flag.
    ''' </summary>
    Public ReadOnly Property isDemisterV(ByVal intDIndex As Int16, Optional ByVal intCode As Int16 = 0) As Boolean
        Get
            Dim blnReturn As Boolean = False
            If isDemisterPlusX(intDIndex, intCode) And intCategoryIDx(intDIndex, intCode) = 1 Then
                blnReturn = True
            End If
            Return blnReturn
        End Get
    End Property

    ''' <summary>
    ''' True when the demister-plus flag holds and the category is 2. When the category is 6, it is
    ''' True if the design is a preseparator or coalescer, and the flag is not consulted.
    ''' </summary>
    Public ReadOnly Property isDemisterH(ByVal intDIndex As Int16, Optional ByVal intCode As Int16 = 0) As Boolean
        Get
            Dim blnReturn As Boolean = False
            If isDemisterPlusX(intDIndex, intCode) And intCategoryIDx(intDIndex, intCode) = 2 Then
                blnReturn = True
            Else
                If intCategoryIDx(intDIndex, intCode) = 6 Then
                    If isPreseparator(intDIndex) Or isCoalescer(intDIndex) Then blnReturn = True
                End If
            End If
            Return blnReturn
        End Get
    End Property

    ''' <summary>
    ''' Loops in this file treat this value as the highest valid slot index and run up to it
    ''' inclusively, from 0 or from 1.
    ''' </summary>
    Public Property intTotalDesigns As Int16
        Get
            Return _designIndex
        End Get
        Set(ByVal value As Int16)
            _designIndex = value
        End Set
    End Property

#End Region

#Region "Design and Application Variables"

    ''' <summary>
    ''' Renames slot 0 and every saved slot whose name equals slot 0's current name. Slot 0 must be
    ''' renamed last: the loop compares against its old name, and renaming it first would leave no
    ''' saved slot matching. With intTotalDesigns 0 the loop does not run.
    ''' </summary>
    Public Sub RenameDesign(ByVal strNewDesignName As String)
        Dim i As Int16
        For i = 1 To intTotalDesigns
            If strDesignName(i) = strDesignName(0) Then
                strDesignName(i) = strNewDesignName
            End If
        Next i
        strDesignName(0) = strNewDesignName
    End Sub

    ''' <summary>
    ''' Searches slots 0 to intTotalDesigns for the first exact name match. An unknown name falls
    ''' back to slot 0, so a caller cannot tell "not found" from a match on the working design.
    ''' Example: slots {0:"A", 1:"B"} and name "C" give 0.
    ''' </summary>
    Public Function GetDesignIndex(ByVal strSelectedDesignName As String) As Int16
        Dim i As Int16
        Dim intReturn As Int16 = -1
        For i = 0 To intTotalDesigns
            If strSelectedDesignName = _designs(i).DesignName Then
                intReturn = i
                Exit For
            End If
        Next
        If intReturn = -1 Then intReturn = 0
        Return intReturn
    End Function

    ''' <summary>
    ''' While slot 0 still has the default name, the design is treated as new. InitChevDesign runs,
    ''' slot 0 takes the new name, and CopyDesign gets slot 0 and the index read from
    ''' intTotalDesigns after that call. Otherwise the first saved slot named strOldDesignName gets
    ''' the copy. If no slot matches, nothing is copied.
    ''' </summary>
    Public Sub SaveDesign(ByVal strOldDesignName As String, ByVal strNewDesignName As String)
        Dim i As Int16
        If strDesignName(0) = pstrDefaultDesignName Then
            ' At 200 or more saved slots only the message is shown, and nothing is initialised or
            ' copied.
            If intTotalDesigns > 199 Then
                Dim response As MsgBoxResult = MsgBox(msgTooManyTempDesigns)
            Else
                InitChevDesign(strNewDesignName)
                strDesignName(0) = strNewDesignName
                CopyDesign(0, intTotalDesigns)
            End If
        Else
            For i = 1 To intTotalDesigns
                If _designs(i).DesignName = strOldDesignName Then
                    CopyDesign(0, i)
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reads the raw DemisterPlus field of saved slots 1 to intTotalDesigns only. It skips slot 0
    ''' and bypasses the category and HStyle filtering that isDemisterPlusX applies.
    ''' </summary>
    Public Function isSomeDemisterPlus() As Boolean
        Dim i As Int16
        Dim blnReturn As Boolean = False
        For i = 1 To intTotalDesigns
            If _designs(i).DemisterPlus Then
                blnReturn = True
                Exit For
            End If
        Next
        Return blnReturn
    End Function

#End Region

#Region "Design Variables"

    ''' <summary>
    ''' This and the next two plain accessors feed both device-ID functions below. They store
    ''' without range checks or UpdateValues.
    ''' </summary>
    Public Property intMaterialIDx(ByVal intDIndex As Int16) As Int16
        Get
            Return _designs(intDIndex).MaterialIDx
        End Get
        Set(ByVal Value As Int16)
            _designs(intDIndex).MaterialIDx = Value
        End Set
    End Property

    Public Property intServiceIDx(ByVal intDIndex As Int16) As Int16
        Get
            Return _designs(intDIndex).ServiceIDx
        End Get
        Set(ByVal Value As Int16)
            _designs(intDIndex).ServiceIDx = Value
        End Set
    End Property

    Public Property intApplicationIDx(ByVal intDIndex As Int16) As Int16
        Get
            Return _designs(intDIndex).ApplicationIDx
        End Get
        Set(ByVal Value As Int16)
            _designs(intDIndex).ApplicationIDx = Value
        End Set
    End Property

    ''' <summary>
    ''' Only in selection-by-application mode is the stored option returned. Otherwise it is derived
    ''' as 4 for category 6 and 1 for any other category. The setter stores in either mode, so a
    ''' value set in manual mode appears once the mode flag is switched on. MeshThicknessM treats
    ''' option 3 as "use the alternative thickness".
    ''' </summary>
    Public Property intApplicationOptionID(ByVal intDIndex As Int16) As Int16
        Get
            Dim i As Int16
            If isSelectionByApplication(intDIndex) Then
                i = _designs(intDIndex).ApplicationOptionID
            Else
                If intCategoryIDx(intDIndex, 0) = 6 Then
                    i = 4
                Else
                    i = 1
                End If
            End If
            Return i
        End Get
        Set(ByVal Value As Int16)
            _designs(intDIndex).ApplicationOptionID = Value
        End Set
    End Property

    ''' <summary>
    ''' Silent counterpart of the isFlowHorizontalX setter.
    ''' </summary>
    Public WriteOnly Property isFlowHorizontalSet(ByVal intDIndex As Int16) As Boolean
        Set(ByVal Value As Boolean)
            _designs(intDIndex).FlowHorizontal = Value
        End Set
    End Property

    ''' <summary>
    ''' In manual mode the stored orientation is ignored. Flow counts as horizontal only when
    ''' intChevCategoryID of the code-0 device ID is 2.
    ''' </summary>
    Public Property isFlowHorizontalX(ByVal intDIndex As Int16) As Boolean
        Get
            If isSelectionByApplication(intDIndex) Then
                Return _designs(intDIndex).FlowHorizontal
            Else
                If intChevCategoryID(intDeviceID(intDIndex, 0)) = 2 Then
                    Return True
                Else
                    Return False
                End If
            End If
        End Get
        Set(ByVal Value As Boolean)
            _designs(intDIndex).FlowHorizontal = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' This mode flag decides whether several getters here use stored values or derived defaults.
    ''' Those include the demister base and alternative flags, application option, flow orientation
    ''' and mesh thickness.
    ''' </summary>
    Public Property isSelectionByApplication(ByVal intDIndex As Int16) As Boolean
        Get
            Return _designs(intDIndex).SelectionByApplication
        End Get
        Set(ByVal value As Boolean)
            _designs(intDIndex).SelectionByApplication = value
        End Set

    End Property

#End Region

#Region "Application Functions"

    ''' <summary>
    ''' Maps application, service, material and flow orientation to a base device ID. Material 1 and
    ''' material 2 each get their own ID, and any other material gets a third one. Example:
    ''' application 1, service 0, vertical flow, material 2 gives 92; the same with horizontal flow
    ''' gives 100. Applications outside 1 to 14 reach no Return, so the Int16 result is 0.
    ''' </summary>
    Public Function intBaseApplicationDeviceID(ByVal intDIndex As Int16) As Int16
        Dim intApp As Int16 = intApplicationIDx(intDIndex)
        Select Case intApp
            Case 1
                If intServiceIDx(intDIndex) = 0 Then
                    If isFlowHorizontalX(intDIndex) Then
                        Return 100
                    Else
                        Select Case intMaterialIDx(intDIndex)
                            Case 1
                                Return 26
                            Case 2
                                Return 92
                            Case Else
                                Return 25
                        End Select
                    End If
                Else
                    If isFlowHorizontalX(intDIndex) Then
                        Return 118
                    Else
                        Select Case intMaterialIDx(intDIndex)
                            Case 1
                                Return 50
                            Case 2
                                Return 27
                            Case Else
                                Return 78
                        End Select
                    End If
                End If
            Case 2
                Return 118
            Case 3
                Return 118
            Case 4
                Return 118
            Case 5
                Select Case intMaterialIDx(intDIndex)
                    Case 1
                        Return 90
                    Case 2
                        Return 41
                    Case Else
                        Return 77
                End Select
            ' Service 0 reuses application 5's material table, and any other service reuses
            ' application 1's vertical service-0 table.
            Case 6
                Select Case intServiceIDx(intDIndex)
                    Case 0
                        Select Case intMaterialIDx(intDIndex)
                            Case 1
                                Return 90
                            Case 2
                                Return 41
                            Case Else
                                Return 77
                        End Select
                    Case Else
                        Select Case intMaterialIDx(intDIndex)
                            Case 1
                                Return 26
                            Case 2
                                Return 92
                            Case Else
                                Return 25
                        End Select
                End Select

            ' Application 7 ignores material: 100 for horizontal flow, 26 otherwise.
            Case 7
                If isFlowHorizontalX(intDIndex) Then
                    Return 100
                Else
                    Return 26
                End If
            Case 8
                If isFlowHorizontalX(intDIndex) Then
                    Return 100
                Else
                    Select Case intMaterialIDx(intDIndex)
                        Case 1
                            Return 26
                        Case 2
                            Return 92
                        Case Else
                            Return 25
                    End Select
                End If
            Case 9
                If isFlowHorizontalX(intDIndex) Then
                    Return 100
                Else
                    Select Case intMaterialIDx(intDIndex)
                        Case 1
                            Return 26
                        Case 2
                            Return 92
                        Case Else
                            Return 25
                    End Select
                End If
            Case 10
                If isFlowHorizontalX(intDIndex) Then
                    Return 100
                Else
                    Select Case intMaterialIDx(intDIndex)
                        Case 1
                            Return 26
                        Case 2
                            Return 92
                        Case Else
                            Return 25
                    End Select
                End If
            Case 11
                If isFlowHorizontalX(intDIndex) Then
                    Return 100
                Else
                    Select Case intMaterialIDx(intDIndex)
                        Case 1
                            Return 26
                        Case 2
                            Return 92
                        Case Else
                            Return 25
                    End Select
                End If

            ' Application 12 branches on service first. Services 1 and 3 give 118, 2 and 4 give
            ' 100. Service 0 and services above 4 depend only on whether the material is 2.
            Case 12
                Select Case intServiceIDx(intDIndex)
                    Case 0
                        If intMaterialIDx(intDIndex) = 2 Then
                            Return 57
                        Else
                            Return 90
                        End If
                    Case 1
                        Return 118
                    Case 2
                        Return 100
                    Case 3
                        Return 118
                    Case 4
                        Return 100
                    Case Else
                        If intMaterialIDx(intDIndex) = 2 Then
                            Return 92
                        Else
                            Return 26
                        End If
                End Select
            Case 13
                ' Material 1 gives 8; every other material gives 10.
                If intMaterialIDx(intDIndex) = 1 Then Return 8 Else Return 10
            Case 14
                Return 10
        End Select
    End Function

    ''' <summary>
    ''' Returns an alternative device ID only for the combinations listed. Every other path leaves
    ''' the Select without a Return and yields 0. Example: application 8, vertical flow, material 2
    ''' gives 57; with horizontal flow it gives 0. Application 1 with vertical flow also gives 0.
    ''' </summary>
    Public Function intAlternativeApplicationDeviceID(ByVal intDIndex As Int16) As Int16
        Dim intApp As Int16 = intApplicationIDx(intDIndex)
        Select Case intApp
            Case 1
                If intServiceIDx(intDIndex) = 0 Then
                    If isFlowHorizontalX(intDIndex) Then Return 102
                Else
                    If isFlowHorizontalX(intDIndex) Then Return 103
                End If
            Case 2
                Return 103
            Case 3
                Return 103
            Case 4
                Return 103

            Case 8
                ' Not binds tighter than And, so this reads (not horizontal) and material 2. Both
                ' operands are evaluated.
                If Not isFlowHorizontalX(intDIndex) And intMaterialIDx(intDIndex) = 2 Then Return 57

            Case 10
                If Not isFlowHorizontalX(intDIndex) And intMaterialIDx(intDIndex) = 2 Then Return 57

            ' Services 1 and 3 give 103, 2 and 4 give 102, and 5 with material 2 gives 57. Service
            ' 0 and services above 5 give 0.
            Case 12
                Select Case intServiceIDx(intDIndex)
                    Case 1
                        Return 103
                    Case 2
                        Return 102
                    Case 3
                        Return 103
                    Case 4
                        Return 102
                    Case 5
                        If intMaterialIDx(intDIndex) = 2 Then Return 57
                End Select
            Case 13
                If intMaterialIDx(intDIndex) = 1 Then Return 7
        End Select
    End Function

#End Region

#Region "Design Notes"
    ''' <summary>
    ''' The setter trims the text before storing it, so lines holding only spaces are kept as empty
    ''' strings.
    ''' </summary>
    Public Property DesignNoteLine(ByVal intDIndex As Int16, ByVal intIndex As Int16) As String
        Get
            Return _designs(intDIndex).NoteLines(intIndex)
        End Get
        Set(ByVal value As String)
            _designs(intDIndex).NoteLines(intIndex) = Trim(value)
        End Set
    End Property

    Public Function isDesignNote(ByVal intDIndex As Int16) As Boolean
        Dim blnReturn As Boolean
        Dim i As Int16 = 0
        Do
            If DesignNoteLine(intDIndex, i) <> "" Then
                blnReturn = True
                Exit Do
            End If
            i += 1
        Loop Until i > 9
        Return blnReturn
    End Function

#End Region

#Region "Scrubber Specs"

    ''' <summary>
    ''' DefaultMaxAllowableDPMmHg is 10 times mmHgtoInWCFac, so with no stored value the factor
    ''' cancels and this returns exactly 10.
    ''' </summary>
    Public ReadOnly Property MaxAllowableDPInH2Ox(ByVal intDIndex As Int16) As Double
        Get
            Return MaxAllowableDPMmHgX(intDIndex) / _unitConverter.mmHgtoInWCFac
        End Get
    End Property

    ''' <summary>
    ''' Display units come from AbsPDropConversionFactor. The setter multiplies and the getter
    ''' divides, so a positive value round-trips unchanged. A zero or negative value is stored, but
    ''' the getter then reports the default.
    ''' </summary>
    Public Property MaxAllowableDPx(ByVal intDIndex As Int16) As Double
        Get
            Return MaxAllowableDPMmHgX(intDIndex) / _unitConverter.AbsPDropConversionFactor
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).MaxAllowableDPMmHg = Value * _unitConverter.AbsPDropConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' The stored value is used only when positive, so 0 means unset and yields the default. This
    ''' setter raises no UpdateValues, unlike MaxAllowableDPx.
    ''' </summary>
    Public Property MaxAllowableDPMmHgX(ByVal intDIndex As Int16) As Double
        Get
            With _designs(intDIndex)
                If .MaxAllowableDPMmHg > 0 Then
                    Return .MaxAllowableDPMmHg
                Else
                    Return DefaultMaxAllowableDPMmHg
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).MaxAllowableDPMmHg = Value
        End Set
    End Property

    Public ReadOnly Property DefaultMaxAllowableDPMmHg() As Double
        Get
            Return 10 * _unitConverter.mmHgtoInWCFac
        End Get
    End Property


    ''' <summary>
    ''' Unlike its neighbours, it has no fallback: a stored 0 is returned as 0.
    ''' </summary>
    Public Property MaxAllowablePctFloodCorrectedX(ByVal intDIndex As Int16) As Double
        Get
            Return _designs(intDIndex).MaxAllowablePctFloodCorrected
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).MaxAllowablePctFloodCorrected = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' A non-positive stored value yields DefaultPctLiquidEntrainedPlus, which is 1.
    ''' </summary>
    Public Property PctLiquidEntrainedPlus(ByVal intDIndex As Int16) As Double
        Get
            With _designs(intDIndex)
                If .PctLiquidEntrained > 0 Then
                    Return .PctLiquidEntrained
                Else
                    Return DefaultPctLiquidEntrainedPlus
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).PctLiquidEntrained = Value
            ' Only a change to the working slot 0 raises UpdateValues; saved slots update
            ' silently.
            If intDIndex = 0 Then RaiseEvent UpdateValues()
        End Set
    End Property

    Public ReadOnly Property DefaultPctLiquidEntrainedPlus() As Double
        Get
            Return 1
        End Get
    End Property

    ''' <summary>
    ''' A non-positive stored value yields DefaultMaxAllowableLiqLoadM3hM2.
    ''' </summary>
    Public Property MaxAllowableLiqLoadM3hM2x(ByVal intDIndex As Int16) As Double
        Get
            With _designs(intDIndex)
                If .MaxAllowableLiqLoadM3hM2 > 0 Then
                    Return .MaxAllowableLiqLoadM3hM2
                Else
                    Return DefaultMaxAllowableLiqLoadM3hM2
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).MaxAllowableLiqLoadM3hM2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Divides by 2.44444444; the default 6.1111111 gives about 2.5 here.
    ''' </summary>
    Public ReadOnly Property MaxAllowableLiqLoadGpmFt2x(ByVal intDIndex As Int16) As Double
        Get
            Return MaxAllowableLiqLoadM3hM2x(intDIndex) / 2.44444444
        End Get
    End Property

    ''' <summary>
    ''' The setter multiplies by LiqLoadConversionFactor and the getter divides by it, applied to
    ''' the default-aware value from MaxAllowableLiqLoadM3hM2x.
    ''' </summary>
    Public Property MaxAllowableLiqLoadX(ByVal intDIndex As Int16) As Double
        Get
            Return MaxAllowableLiqLoadM3hM2x(intDIndex) / _unitConverter.LiqLoadConversionFactor
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).MaxAllowableLiqLoadM3hM2 = Value * _unitConverter.LiqLoadConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public ReadOnly Property DefaultMaxAllowableLiqLoadM3hM2() As Double
        Get
            Return 6.1111111
        End Get
    End Property


#End Region

#Region "Mesh and Chevron Dimensions"

    ''' <summary>
    ''' The getter passes intCode through but fixes the layer index at 0. The setter ignores intCode
    ''' and writes only the manual thickness through MeshThicknessM, then raises UpdateValues.
    ''' </summary>
    Public Property MeshThickness(ByVal intDIndex As Int16, Optional ByVal intCode As Int16 = 0) As Double
        Get
            Return MeshThicknessM(intDIndex, 0, intCode) / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            MeshThicknessM(intDIndex, 0, 0) = Value * _unitConverter.SmallDimConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' The layer index only affects the result under code 4, when the design is both coalescer and
    ''' preseparator.
    ''' </summary>
    Public ReadOnly Property MeshThicknessIn(ByVal intDIndex As Int16, ByVal intLIndex As Int16, Optional ByVal intCode As Int16 = 0) As Double
        Get
            Return MeshThicknessM(intDIndex, intLIndex, intCode) / _unitConverter.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' The getter picks a source by intCode: 2 gives base thickness, 3 gives alternative, 4 gives
    ''' preseparator or coalescer, and anything else depends on mode. The setter ignores intLIndex
    ''' and intCode and writes only the stored manual thickness.
    ''' </summary>
    Public Property MeshThicknessM(ByVal intDIndex As Int16, ByVal intLIndex As Int16, ByVal intCode As Int16) As Double
        Get
            Select Case intCode
                Case 2
                    Return MeshThicknessBaseMx(intDIndex)
                Case 3
                    Return MeshThicknessAltMx(intDIndex)
                Case 4
                    ' When the design is both, the layer's DiamAt99P and DiamAt99C values decide.
                    ' If P is larger, the coalescer thickness is used; ties and smaller values use
                    ' the preseparator thickness.
                    If isCoalescer(intDIndex) And isPreseparator(intDIndex) Then
                        If DiamAt99P(intLIndex) > DiamAt99C(intLIndex) Then
                            Return MeshThicknessCoalescerM(intDIndex)
                        Else
                            Return MeshThicknessPreseparatorM(intDIndex)
                        End If
                    ElseIf isPreseparator(intDIndex) Then
                        Return MeshThicknessPreseparatorM(intDIndex)
                    ElseIf isCoalescer(intDIndex) Then
                        Return MeshThicknessCoalescerM(intDIndex)
                    Else
                        ' Returns 0.1 when the design is neither preseparator nor coalescer.
                        Return 0.1
                    End If
                Case Else
                    ' In application mode, option 3 selects the alternative thickness and any
                    ' other option the base thickness.
                    If isSelectionByApplication(intDIndex) Then
                        If intApplicationOptionID(intDIndex) = 3 Then
                            Return MeshThicknessAltMx(intDIndex)
                        Else
                            Return MeshThicknessBaseMx(intDIndex)
                        End If
                    Else
                        ' In manual mode, an explicitly set thickness wins. Otherwise the default
                        ' is 4 or 6 times MtoInCFac, so MeshThicknessIn reports exactly 4 or 6,
                        ' with 4 used for HStyle demisters.
                        If _designs(intDIndex).MeshThicknessSet Then
                            Return _designs(intDIndex).MeshThickness
                        ElseIf isDemisterH(intDIndex, 0) Then
                            Return 4.0# * _unitConverter.MtoInCFac
                        Else
                            Return 6 * _unitConverter.MtoInCFac
                        End If
                    End If
            End Select
        End Get
        Set(ByVal Value As Double)
            With _designs(intDIndex)
                ' A non-positive value clears the flag, so the getter returns to the 4 or 6
                ' default instead of returning 0.
                If Value > 0 Then
                    .MeshThicknessSet = True
                    .MeshThickness = Value
                Else
                    .MeshThickness = 0.0#
                    .MeshThicknessSet = False
                End If

            End With

        End Set
    End Property

#End Region

End Class
End Namespace
