' Handles the field events raised by the mesh, tray-HPT-results, tray-results/options/details and
' tray-design forms, and switches on an action code: 71 is a focus event, 72 a keypress and 73 a
' keydown. Keypress and keydown events only mark a pending edit through misChange/isChange and
' isEditMode, or move focus; the later focus event commits the text into mLoading, TrayStd/TrayHP,
' the mesh calculation or the quote header strings. For each form, a trio of helper functions maps
' a field code and column index to the current, next (down) and previous (up) text box, and the
' arrow and Enter handling is built on them. Read-only warning properties test a load's densities
' and viscosity against fixed limits.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports AlleRio
Imports QuanoTro
Imports BraveLix
Imports EvviVio
Imports KGTrayCalcDesign

Partial Public Class LoadingsMain

    Dim TrayFunctions As TrayFunc = New TrayFunc
#Enable Warning CA2213 ' Disposable fields should be disposed
#Enable Warning CA2213 ' Disposable fields should be disposed
    Public mGlobalInfo As GlobalInfo = New GlobalInfo

#Enable Warning CA2213 ' Disposable fields should be disposed

    Dim misOptStraightDC As Boolean = True  'special flag for option screen
    ''' <summary>
    ''' Default jet-flood limit, shown as a whole number in txtLimits0 when the flood-limits option
    ''' is selected in SetFloodLimits.
    ''' </summary>
    Dim MaxJetFlood As Double = 85
    ''' <summary>
    ''' Default downcomer flood limit, shown in txtLimits1 alongside MaxJetFlood.
    ''' </summary>
    Dim MaxDcmFlood As Double = 85

    ''' <summary>
    ''' Default downcomer area percentage, shown with two decimals (12 becomes "12.00") when the
    ''' DC-area option is selected.
    ''' </summary>
    Dim mPctDCArea As Double = 12
    ''' <summary>
    ''' Declared with upper bound 8, so the array holds nine strings, indices 0 through 8.
    ''' </summary>
    Dim msgWarning(8) As String

#Region "Mesh"

    ''' <summary>
    ''' Dispatches mesh-screen field events from both mesh forms. intLoadFieldCode names the row (1
    ''' zone, 2 description, 13 diameter, 38 area, 89 mesh thickness, 154/155 entrainment, 93 quote
    ''' headers) and intIndex the column.
    ''' </summary>
    Private Sub MeshFieldAction(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short) Handles mfrmMeshXL.LoadFieldAction, mfrmMesh.LoadFieldAction 'Mesh
        Select Case intActionCode
            Case 71 'Focus
                ' For headers (93), intIndex selects one of the five header boxes rather than a
                ' load column, so the cursor index is left where it was.
                If intLoadFieldCode <> 93 Then SetCursorIndex(intIndex)
                Select Case intLoadFieldCode
                    Case 1  'Zone
                        ' A zone name is committed only for the column that is the current screen
                        ' index. LTrim is applied to both sides, so a change that only adds or
                        ' removes leading spaces is not written back.
                        If intScreenIndex = intIndex Then
                            If VB.LTrim(mLoading.ZoneName(intLoadIndex)) <> VB.LTrim(txtZoneNameMesh(intIndex).Text) Then
                                ModifyZoneName(intLoadIndex, txtZoneNameMesh(intIndex).Text)
                                isLoadChange = True
                            End If
                        End If
                    Case 2  'description
                        ' Unlike the zone name, the description is compared untrimmed, so any
                        ' difference, including in whitespace, is written back.
                        If mLoading.Description(intLoadIndex) <> txtDescriptionMesh(intIndex).Text Then
                            ModifyDescription(intLoadIndex, txtDescriptionMesh(intIndex).Text)
                            isLoadChange = True
                        End If
                    Case 13   'Diameter
                        ' Numeric rows are written only when a key event has flagged an edit. Val
                        ' reads the leading number and ignores the rest, so "12.5 ft" stores 12.5
                        ' and non-numeric text stores 0.
                        If isChange Then
                            mLoading.TwrDia(intLoadIndex, "MPAD") = Val(txtDiameterMesh(intIndex).Text)
                            isChange = False
                        End If
                    Case 38  'Area
                        If isChange Then
                            mLoading.TwrArea(intLoadIndex, 0, "MPAD") = Val(txtAreaMesh(intIndex).Text)
                            isChange = False
                        End If
                    Case 89  'Mesh Thickness
                        If isChange Then
                            ' The mesh calculation is indexed one higher than the loading (load 0
                            ' goes to MeshThicknessX(1)). The design and results are then
                            ' recomputed at once, so the screen reflects the new thickness.
                            mMeshMain.mMeshCalc.MeshThicknessX(intLoadIndex + 1) = Val(txtMeshThickness(intIndex).Text)
                            UpdateMeshDesignAndResults()
                            isChange = False
                        End If
                    Case 154
                        If isChange Then
                            ' Entrainment values are always written with the two trailing
                            ' arguments fixed at 1, 1.
                            mLoading.PctLiquidEntrainedInGas(intLoadIndex, 1, 1) = Val(txtPctEntrainment(intIndex).Text)
                            isChange = False
                        End If
                    Case 155
                        If isChange Then
                            mLoading.EntrainedLiquidLoad(intLoadIndex, 1, 1) = Val(txtEntrainment(intIndex).Text)
                            isChange = False
                        End If
                    Case 93 'Quote Headers Project, Tower, Case, User, Rev.
                        Select Case intIndex
                            Case 0
                                ' Header text goes into shared strings. Both change flags are
                                ' raised before RefreshQuoteHeaders, so the refresh and any later
                                ' save see the header as modified.
                                strProjectName = txtHeaderMesh(0).Text
                            Case 1
                                strTwrName = txtHeaderMesh(1).Text
                            Case 2
                                strCaseName = txtHeaderMesh(2).Text
                            Case 3
                                strUserID = txtHeaderMesh(3).Text
                            Case 4
                                strRevision = txtHeaderMesh(4).Text
                        End Select
                        isLoadChange = True
                        isHeaderChange = True
                        RefreshQuoteHeaders()
                End Select
            Case 72 'KeyPress
                ' Text rows (zone, description, tray number, headers) set the misChange field
                ' directly. This bypasses the isChange setter, so a keypress alone does not raise
                ' isLoadChange. Other rows pass the key to FileSupport.vbKeyPrs with the matching
                ' box.
                If intLoadFieldCode = 1 Or intLoadFieldCode = 2 Or intLoadFieldCode = 92 Or intLoadFieldCode = 93 Then
                    misChange = True
                Else
                    FileSupport.vbKeyPrs(isChange, KeyCode, txtMyBoxMesh(intLoadFieldCode, intIndex))
                End If
            Case 73 'Keydown
                Select Case KeyCode
                    Case 116 'F5 SwitchUnits
                        SwitchUnits()
                    Case 113 'F2 Edit
                        ' F2 starts edit mode only when no change is pending; isChange reads the
                        ' same misChange field that text keypresses set.
                        If Not misChange Then
                            isChange = True
                            isEditMode = True
                        End If
                    ' Going through the isChange setter also raises isLoadChange.
                    Case 8, 46 'Backspace, Delete 
                        isChange = True
                    Case 13, 40 ' Enter, Down Arrow
                        ' Enter and Down both leave edit mode; Up, below, does not change it.
                        txtBoxMeshDown(intLoadFieldCode, intIndex).Focus()
                        isEditMode = False
                    Case 38 ' Up Arrow
                        txtBoxMeshUp(intLoadFieldCode, intIndex).Focus()
                    Case 39 'right arrow
                        ' Left and right move between columns only outside edit mode, so while
                        ' editing the caret stays within the text. The five columns are indices 0
                        ' to 4.
                        If Not isEditMode Then
                            If intIndex < 4 Then
                                ' If the neighbouring column's box is hidden, focus simply stays
                                ' put.
                                If txtMyBoxMesh(intLoadFieldCode, intIndex + 1).Visible Then
                                    txtMyBoxMesh(intLoadFieldCode, intIndex + 1).Focus()
                                End If
                            Else

                                ' Right arrow on the last column (4) moves down to the next row's
                                ' box in the same column instead.
                                txtBoxMeshDown(intLoadFieldCode, intIndex).Focus()
                            End If
                        End If
                    Case 37 'left arrow
                        If Not isEditMode Then
                            If intIndex > 0 Then
                                If txtMyBoxMesh(intLoadFieldCode, intIndex - 1).Visible Then txtMyBoxMesh(intLoadFieldCode, intIndex - 1).Focus()
                            Else
                                ' On column 0, left arrow also moves down a row, using the same
                                ' helper as Enter.
                                txtBoxMeshDown(intLoadFieldCode, intIndex).Focus()
                            End If
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Maps a mesh field code to its control array. Codes 4 and 5 share the capacity boxes, and any
    ''' code not listed, including 93, falls to the header boxes.
    ''' </summary>
    Private Function txtMyBoxMesh(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox
        Select Case intLoadCode
            Case 1
                txtMyBoxMesh = txtZoneNameMesh(intIndex)
            Case 2
                txtMyBoxMesh = txtDescriptionMesh(intIndex)
            Case 13
                txtMyBoxMesh = txtDiameterMesh(intIndex)
            Case 38
                txtMyBoxMesh = txtAreaMesh(intIndex)
            Case 89
                txtMyBoxMesh = txtMeshThickness(intIndex)
            Case 154
                txtMyBoxMesh = txtPctEntrainment(intIndex)
            Case 155
                txtMyBoxMesh = txtEntrainment(intIndex)
            Case 4, 5
                txtMyBoxMesh = txtCapacity(intIndex)
            Case 6
                txtMyBoxMesh = txtSystemLimit(intIndex)

            Case Else 'HEADER
                txtMyBoxMesh = txtHeaderMesh(intIndex)
        End Select
    End Function

    ''' <summary>
    ''' Down order within a column is zone, description, diameter, area, thickness, percent
    ''' entrainment, then entrainment. Code 155 and the header codes fall to Else, which steps along
    ''' the header boxes by intIndex. For example, header 2 goes to header 3, and header 4 goes to
    ''' the first zone name box.
    ''' </summary>
    Private Function txtBoxMeshDown(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox
        Select Case intLoadCode
            Case 1
                txtBoxMeshDown = txtDescriptionMesh(intIndex)
            Case 2
                txtBoxMeshDown = txtDiameterMesh(intIndex)
            Case 13
                txtBoxMeshDown = txtAreaMesh(intIndex)
            Case 38
                txtBoxMeshDown = txtMeshThickness(intIndex)
            Case 89
                txtBoxMeshDown = txtPctEntrainment(intIndex)
            Case 154
                txtBoxMeshDown = txtEntrainment(intIndex)
            Case Else
                If intIndex = 4 Then
                    txtBoxMeshDown = txtZoneNameMesh(0)
                Else
                    txtBoxMeshDown = txtHeaderMesh(intIndex + 1)
                End If
        End Select
    End Function

    ''' <summary>
    ''' Reverse of txtBoxMeshDown. Zone name always goes up to header 4 whatever the column. In the
    ''' Else branch header 0 goes to zone name 0, and any other index to the header before it.
    ''' </summary>
    Private Function txtBoxMeshUp(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox
        Select Case intLoadCode
            Case 1
                txtBoxMeshUp = txtHeaderMesh(4)
            Case 2
                txtBoxMeshUp = txtZoneNameMesh(intIndex)
            Case 13
                txtBoxMeshUp = txtDescriptionMesh(intIndex)
            Case 38
                txtBoxMeshUp = txtDiameterMesh(intIndex)
            Case 89
                txtBoxMeshUp = txtAreaMesh(intIndex)
            Case 154
                txtBoxMeshUp = txtMeshThickness(intIndex)
            Case 155
                txtBoxMeshUp = txtPctEntrainment(intIndex)
            Case Else
                If intIndex = 0 Then
                    txtBoxMeshUp = txtZoneNameMesh(0)
                Else
                    txtBoxMeshUp = txtHeaderMesh(intIndex - 1)
                End If
        End Select
    End Function

#End Region

#Region "TrayHPTResults"

    ''' <summary>
    ''' Same event scheme as the mesh screen, for the two tray-HPT results forms. Only zone name,
    ''' description and tray/bed number (92) are committed here.
    ''' </summary>
    Private Sub TrayHPTResultsFieldAction(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short) Handles mfrmTrayHPTResults.LoadFieldAction, mfrmTrayHPTResultsXL.LoadFieldAction 'TrayHPT Results
        Select Case intActionCode
            Case 71 'Focus
                ' Unlike the mesh and tray-results handlers, the cursor index is set for every
                ' field code.
                SetCursorIndex(intIndex)
                Select Case intLoadFieldCode
                    Case 1  'Zone
                        If intScreenIndex = intIndex Then
                            If VB.LTrim(mLoading.ZoneName(intLoadIndex)) <> VB.LTrim(txtZoneNameTrayHPT(intIndex).Text) Then
                                ModifyZoneName(intLoadIndex, txtZoneNameTrayHPT(intIndex).Text)
                                isLoadChange = True
                            End If
                        End If
                    Case 2  'description
                        If mLoading.Description(intLoadIndex) <> txtDescriptionTrayHPT(intIndex).Text Then
                            ModifyDescription(intLoadIndex, txtDescriptionTrayHPT(intIndex).Text)
                            isLoadChange = True
                        End If
                    Case 92
                        If mLoading.TrayBedNo(intLoadIndex) <> txtTrayNumberTrayHPT(intIndex).Text Then
                            ModifyTrayBedNo(intLoadIndex, txtTrayNumberTrayHPT(intIndex).Text)
                            ' The tray/bed number is compared as text against the value in the
                            ' loading before it is written back.
                            isLoadChange = True 'must occur before structure Load change
                        End If
                End Select
            Case 72 'KeyPress
                If intLoadFieldCode = 1 Or intLoadFieldCode = 2 Or intLoadFieldCode = 92 Or intLoadFieldCode = 93 Then
                    misChange = True
                Else
                    FileSupport.vbKeyPrs(isChange, KeyCode, txtMyBoxTrayHPTRes(intLoadFieldCode, intIndex))
                End If
            Case 73 'Keydown
                Select Case KeyCode
                    Case 116 'F5 SwitchUnits
                        SwitchUnits()
                    Case 113 'F2 Edit
                        If Not misChange Then
                            isChange = True
                            isEditMode = True
                        End If
                    Case 8, 46 'Backspace, Delete 
                        isChange = True
                    Case 13, 40 ' Enter, Down Arrow
                        txtBoxTrayHPTResDown(intLoadFieldCode, intIndex).Focus()
                        isEditMode = False
                    Case 38 ' Up Arrow
                        txtBoxTrayHPTResUp(intLoadFieldCode, intIndex).Focus()
                    Case 39 'right arrow
                        If Not isEditMode Then
                            If intIndex < 4 Then
                                If txtMyBoxTrayHPTRes(intLoadFieldCode, intIndex + 1).Visible Then
                                    txtMyBoxTrayHPTRes(intLoadFieldCode, intIndex + 1).Focus()
                                End If
                            Else
                                txtBoxTrayHPTResDown(intLoadFieldCode, intIndex).Focus()
                            End If
                        End If
                    Case 37 'left arrow
                        If Not isEditMode Then
                            If intIndex > 0 Then
                                If txtMyBoxTrayHPTRes(intLoadFieldCode, intIndex - 1).Visible Then txtMyBoxTrayHPTRes(intLoadFieldCode, intIndex - 1).Focus()
                            Else
                                txtBoxTrayHPTResDown(intLoadFieldCode, intIndex).Focus()
                            End If
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Any code other than 1 or 2 resolves to the tray-number boxes.
    ''' </summary>
    Private Function txtMyBoxTrayHPTRes(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox
        Select Case intLoadCode
            Case 1  'Zone
                txtMyBoxTrayHPTRes = Me.txtZoneNameTrayHPT(intIndex)
            Case 2  'description
                txtMyBoxTrayHPTRes = Me.txtDescriptionTrayHPT(intIndex)
            Case Else ' 92  'Tray or Bed Name
                txtMyBoxTrayHPTRes = Me.txtTrayNumberTrayHPT(intIndex)
        End Select
    End Function

    ''' <summary>
    ''' Down cycles through the three rows of a column: zone, description, tray number, then back to
    ''' zone.
    ''' </summary>
    Private Function txtBoxTrayHPTResDown(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox
        Select Case intLoadCode
            Case 1  'Zone
                txtBoxTrayHPTResDown = Me.txtDescriptionTrayHPT(intIndex)
            Case 2  'description
                txtBoxTrayHPTResDown = Me.txtTrayNumberTrayHPT(intIndex)
            Case Else ' 92  'Tray or Bed Name
                txtBoxTrayHPTResDown = Me.txtZoneNameTrayHPT(intIndex)
        End Select
    End Function

    ''' <summary>
    ''' Up runs the same three-row cycle backwards: zone goes to tray number, and tray number to
    ''' description.
    ''' </summary>
    Private Function txtBoxTrayHPTResUp(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox
        Select Case intLoadCode
            Case 1  'Zone
                txtBoxTrayHPTResUp = Me.txtTrayNumberTrayHPT(intIndex)
            Case 2  'description
                txtBoxTrayHPTResUp = Me.txtZoneNameTrayHPT(intIndex)
            Case Else ' 92  'Tray or Bed Name
                txtBoxTrayHPTResUp = Me.txtDescriptionTrayHPT(intIndex)
        End Select
    End Function

#End Region

#Region "TrayResults"

    ''' <summary>
    ''' Shared handler for the options, tray details and both tray-results forms. Beyond the three
    ''' text rows, code 90 is the limits boxes and code 7 the tray-details inputs.
    ''' </summary>
    Private Sub TrayResultsFieldAction(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short) Handles mfrmOpt.LoadFieldAction, mfrmTrayResultsXL.LoadFieldAction, mfrmTrayDetails.LoadFieldAction, mfrmTrayResults.LoadFieldAction 'Loading Controls
        Select Case intActionCode
            Case 71 'Focus
                ' For tray details (7), intIndex is the detail row 0 to 4 rather than a load
                ' column, so the cursor index is not moved.
                If intLoadFieldCode <> 7 Then SetCursorIndex(intIndex)
                Select Case intLoadFieldCode
                    Case 1  'Zone
                        If intScreenIndex = intIndex Then
                            If VB.LTrim(mLoading.ZoneName(intLoadIndex)) <> VB.LTrim(txtZoneNameTray(intIndex).Text) Then
                                ModifyZoneName(intLoadIndex, txtZoneNameTray(intIndex).Text)
                                isLoadChange = True
                            End If
                        End If
                    Case 2  'description
                        If mLoading.Description(intLoadIndex) <> txtDescriptionTray(intIndex).Text Then
                            ModifyDescription(intLoadIndex, txtDescriptionTray(intIndex).Text)
                            isLoadChange = True
                        End If
                    Case 92
                        If mLoading.TrayBedNo(intLoadIndex) <> txtTrayNumberTray(intIndex).Text Then
                            ModifyTrayBedNo(intLoadIndex, txtTrayNumberTray(intIndex).Text)
                            isLoadChange = True 'must occur before structure Load change
                        End If
                    Case 7 'TrayDetails Input
                        ' Tray-details values are committed through ProcessTrayDetailsInput, which
                        ' writes into the tray design rather than the loading.
                        ProcessTrayDetailsInput(intIndex)
                End Select
            Case 72 'KeyPress
                If intLoadFieldCode = 1 Or intLoadFieldCode = 2 Or intLoadFieldCode = 92 Or intLoadFieldCode = 93 Then
                    misChange = True
                Else
                    FileSupport.vbKeyPrs(isChange, KeyCode, txtMyBoxTrayRes(intLoadFieldCode, intIndex))
                End If
            Case 73 'Keydown
                Select Case KeyCode
                    Case 116 'F5 SwitchUnits
                        SwitchUnits()
                    Case 113 'F2 Edit
                        If Not misChange Then
                            isChange = True
                            isEditMode = True
                        End If
                    Case 8, 46 'Backspace, Delete 
                        isChange = True
                    Case 13, 40 ' Enter, Down Arrow
                        txtBoxTrayResDown(intLoadFieldCode, intIndex).Focus()
                        isEditMode = False
                    Case 38 ' Up Arrow
                        txtBoxTrayResUp(intLoadFieldCode, intIndex).Focus()
                    Case 39 'right arrow
                        If Not isEditMode Then
                            If intIndex < 4 Then
                                If txtMyBoxTrayRes(intLoadFieldCode, intIndex + 1).Visible Then
                                    txtMyBoxTrayRes(intLoadFieldCode, intIndex + 1).Focus()
                                End If
                            Else
                                txtBoxTrayResDown(intLoadFieldCode, intIndex).Focus()
                            End If
                        End If
                    Case 37 'left arrow
                        If Not isEditMode Then
                            If intIndex > 0 Then
                                If txtMyBoxTrayRes(intLoadFieldCode, intIndex - 1).Visible Then txtMyBoxTrayRes(intLoadFieldCode, intIndex - 1).Focus()
                            Else
                                txtBoxTrayResDown(intLoadFieldCode, intIndex).Focus()
                            End If
                        End If
                End Select
        End Select
    End Sub


    ''' <summary>
    ''' Commits one tray-details box into both TrayStd and TrayHP, keeping the two in step. It acts
    ''' only when an edit is pending, and touches a value only when it actually differs. The wait
    ''' cursor is shown only while a pending edit is processed.
    ''' </summary>
    Private Sub ProcessTrayDetailsInput(ByVal intIndex As Short)
        If isChange Then
            Dim sngTemp As Double
            Dim strTempNo As String

            SetCursorToWait()

            strTempNo = txtDetails(intIndex).Text
            sngTemp = Val(strTempNo)

            With TrayStd
                Select Case intIndex
                    Case 0
                        ' A new thickness resets the thickness combo to its first entry and calls
                        ' ResetTrayDetails while isUsersInput is False. isUsersInput is set back
                        ' to True afterwards, so code that checks it sees these as program-made
                        ' changes.
                        If .TrayThk <> sngTemp Then 'tray type - tray thickness
                            .TrayThk = sngTemp
                            TrayHP.TrayThk = sngTemp
                            isUsersInput = False
                            mfrmTrayDetails.cboTrayThk.SelectedIndex = 0
                            ResetTrayDetails()
                            isUsersInput = True
                            isTrayDesignChange = True
                        End If
                    Case 1
                        If .ValveMatDens <> sngTemp Then 'material density
                            .ValveMatDens = sngTemp
                            TrayHP.ValveMatDens = sngTemp
                            ' A typed density selects the last entry of the material combo.
                            mfrmTrayDetails.cboMaterial.SelectedIndex = mfrmTrayDetails.cboMaterial.Items.Count - 1
                            isTrayDesignChange = True
                        End If
                    Case 2
                        If .ManholeDia <> sngTemp Then 'manhole diameter
                            .ManholeDia = sngTemp
                            TrayHP.ManholeDia = sngTemp
                            isTrayDesignChange = True
                        End If
                    Case 3
                        If .RingWdt <> sngTemp Then 'outlet ring width
                            .RingWdt = sngTemp
                            TrayHP.RingWdt = sngTemp
                            isTrayDesignChange = True
                        End If
                    Case 4
                        If .EnvelopeWdt <> sngTemp Then 'envelope
                            .EnvelopeWdt = sngTemp
                            TrayHP.EnvelopeWdt = sngTemp
                            isTrayDesignChange = True
                        End If
                End Select
            End With
            ' The pending edit is cleared even when the value was unchanged, so a later focus
            ' event does not re-apply it.
            isChange = False
            SetCursorToDefault()
        End If
    End Sub

    ''' <summary>
    ''' Code 90 maps to the limits boxes; every other code not listed resolves to the tray-details
    ''' boxes.
    ''' </summary>
    Private Function txtMyBoxTrayRes(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox

        Select Case intLoadCode
            Case 1  'Zone
                txtMyBoxTrayRes = txtZoneNameTray(intIndex)
            Case 2  'description
                txtMyBoxTrayRes = txtDescriptionTray(intIndex)
            Case 92  'Tray or Bed Name
                txtMyBoxTrayRes = txtTrayNumberTray(intIndex)
            Case 90  'Limits Case (Results Res)
                txtMyBoxTrayRes = txtLimits(intIndex)
            Case Else ' Tray Details
                txtMyBoxTrayRes = txtDetails(intIndex)
        End Select
    End Function

    ''' <summary>
    ''' For the three text rows, Down cycles zone, description, tray number. Limits (90, indices 0
    ''' to 2) and details (indices 0 to 4) skip boxes that are hidden or read-only.
    ''' </summary>
    Private Function txtBoxTrayResDown(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox
        Select Case intLoadCode
            Case 1  'Zone
                txtBoxTrayResDown = txtDescriptionTray(intIndex)
            Case 2  'description
                txtBoxTrayResDown = txtTrayNumberTray(intIndex)
            Case 92  'Tray or Bed Name
                txtBoxTrayResDown = txtZoneNameTray(intIndex)
            Case 90  'Limits Case (Results Res)
                ' Searches the later limits boxes for one that is visible and writable. If none is
                ' found, it falls back to txtBoxTrayResUp for the same index. For example, with
                ' limits 0 and 1 shown and 2 hidden, Down from 1 lands on 0.
                If intIndex < 2 Then
                    For X As Short = intIndex + 1 To 2
                        If txtLimits(X).Visible And Not txtLimits(X).[ReadOnly] Then
                            txtBoxTrayResDown = txtLimits(X)
                            Exit Function
                        End If
                    Next
                End If
                txtBoxTrayResDown = txtBoxTrayResUp(90, intIndex)
            Case Else ' Tray Details
                With mfrmTrayDetails
                    ' Same search over details boxes 1 to 4. If no later writable box exists, the
                    ' result is the nearest writable box above, found by txtBoxTrayResUp(7,
                    ' intIndex).
                    For X As Short = intIndex + 1 To 4
                        If txtDetails(X).Visible And Not txtDetails(X).[ReadOnly] Then
                            txtBoxTrayResDown = txtDetails(X)
                            Exit Function
                        End If
                    Next
                    txtBoxTrayResDown = txtBoxTrayResUp(7, intIndex)
                End With

        End Select
    End Function

    ''' <summary>
    ''' Reacts to the options form's radio buttons. Each branch acts only when its option is
    ''' checked. Flood limits (88) shows both limit boxes with the two flood values as whole
    ''' numbers; DC area (89) hides the second box and shows the percentage with two decimals. The
    ''' displayed text comes from this class's fields and is not read back here.
    ''' </summary>
    Private Sub SetFloodLimits(ByVal intActionCode As Short) Handles mfrmOpt.OptFormAction
        With mfrmOpt
            Select Case intActionCode
                Case 88 'Max Flood
                    If .optFloodLimits.Checked Then
                        .lblMaxFlood2.Visible = True
                        .txtLimits1.Visible = True
                        .lblMaxFlood1.Visible = True
                        .lblPctDCArea.Visible = False
                        .txtLimits0.Text = Format(MaxJetFlood, "0")
                        .txtLimits1.Text = Format(MaxDcmFlood, "0")
                    End If
                Case 89
                    If .optDCArea.Checked Then
                        .lblMaxFlood2.Visible = False
                        .txtLimits1.Visible = False
                        .lblMaxFlood1.Visible = False
                        .lblPctDCArea.Visible = True
                        .txtLimits0.Text = Format(mPctDCArea, "0.00")
                    End If

            End Select
        End With
    End Sub

    ''' <summary>
    ''' Up cycle for the text rows (zone goes to tray number). For limits and details it searches
    ''' earlier boxes for a visible, writable one.
    ''' </summary>
    Private Function txtBoxTrayResUp(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox
        Select Case intLoadCode
            Case 1  'Zone
                txtBoxTrayResUp = txtTrayNumberTray(intIndex)
            Case 2  'description
                txtBoxTrayResUp = txtZoneNameTray(intIndex)
            Case 92  'Tray or Bed Name
                txtBoxTrayResUp = txtDescriptionTray(intIndex)
            Case 90  'Limits Case (Results Res)
                If intIndex > 0 Then
                    For X As Short = intIndex - 1 To 0 Step -1
                        If txtLimits(X).Visible And Not txtLimits(X).[ReadOnly] Then
                            txtBoxTrayResUp = txtLimits(X)
                            Exit Function
                        End If
                    Next
                End If
                ' With no writable limits box above, the result comes from txtBoxTrayResDown(90,
                ' 2).
                txtBoxTrayResUp = txtBoxTrayResDown(90, 2)
            Case Else ' Tray Details
                With mfrmTrayDetails
                    For X As Short = intIndex - 1 To 0 Step -1
                        If X < 0 Then
                            Exit For
                        ElseIf txtDetails(X).Visible And Not txtDetails(X).[ReadOnly] Then
                            txtBoxTrayResUp = txtDetails(X)
                            Exit Function
                        End If
                    Next
                    ' With no writable details box above, focus goes to the first writable box
                    ' after row 0, as found by txtBoxTrayResDown(7, 0).
                    txtBoxTrayResUp = txtBoxTrayResDown(7, 0)
                End With
        End Select
    End Function

#End Region

#Region "TrayDesign"

    ''' <summary>
    ''' Handles the two tray-design forms. There is no commit on focus here except for the quote
    ''' headers (93). Field codes are 7 tray details, 8 side, 9 center and 10 off-center downcomer
    ''' boxes.
    ''' </summary>
    Private Sub TrayFieldAction(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short) Handles mfrmTrayDesign.LoadFieldAction, mfrmTrayDesignXL.LoadFieldAction 'Loading Controls
        Select Case intActionCode
            Case 72 'KeyPress

                If intLoadFieldCode = 93 Then
                    misChange = True
                Else
                    FileSupport.vbKeyPrs(isChange, KeyCode, txtMyBoxTray(intLoadFieldCode, intIndex))
                End If
            Case 73 'Keydown
                Select Case KeyCode
                    Case 116 'F5 SwitchUnits
                        SwitchUnits()
                    Case 113 'F2 Edit
                        If Not misChange Then
                            isChange = True
                            isEditMode = True
                        End If
                    Case 8, 46 'Backspace, Delete 
                        isChange = True
                    Case 13, 40 ' Enter, Down Arrow
                        txtBoxTrayDown(intLoadFieldCode, intIndex).Focus()
                        isEditMode = False
                    Case 38 ' Up Arrow
                        txtBoxTrayUp(intLoadFieldCode, intIndex).Focus()
                    Case 39 'right arrow
                        ' Horizontal moves here are blocked by a pending change (isChange), not by
                        ' isEditMode as on the other screens.
                        If Not (isChange) Then
                            Select Case intLoadFieldCode
                                Case 8 'Side
                                    ' From a side downcomer box, right arrow looks for the first
                                    ' writable box at or after the same index. It searches the
                                    ' center boxes for 2 passes and the off-center boxes for more,
                                    ' because the down helper starts its search at index + 1. With
                                    ' one pass there is no move.
                                    If TrayStd.intPasses > 1 Then
                                        If TrayStd.intPasses = 2 Then
                                            txtBoxTrayDown(9, intIndex - 1).Focus()
                                        Else
                                            txtBoxTrayDown(10, intIndex - 1).Focus()
                                        End If
                                    End If
                                Case 10 'off-center
                                    ' Off-center boxes below index 33 jump to the box that
                                    ' mTrayMain.OffcIndex2 pairs with them when that value is
                                    ' non-zero. Otherwise, on a 4-pass tray, they go to the center
                                    ' box with the same index.
                                    If intIndex < 33 Then
                                        If mTrayMain.OffcIndex2(intIndex) > 0 Then
                                            txtDcmOffCenter(mTrayMain.OffcIndex2(intIndex)).Focus()
                                        Else
                                            If TrayStd.intPasses = 4 Then
                                                txtDcmCenter(intIndex).Focus()
                                            End If
                                        End If
                                    Else
                                        If TrayStd.intPasses = 4 Then

                                            ' At index 33 and above, a 4-pass tray moves to the
                                            ' first writable center box at or after
                                            ' OffcIndex2(intIndex).
                                            txtBoxTrayDown(9, mTrayMain.OffcIndex2(intIndex) - 1).Focus()
                                        End If
                                    End If
                            End Select
                        End If
                    Case 37 'left arrow
                        If Not (isChange) Then
                            Select Case intLoadFieldCode
                                Case 9 'center
                                    ' Left from a center box goes to the side box on 2-pass trays.
                                    ' Otherwise it goes to the paired off-center box from
                                    ' OffcIndex2, or to the same index when there is no pairing.
                                    If TrayStd.intPasses = 2 Then
                                        txtDcmSide(intIndex).Focus()
                                    ElseIf mTrayMain.OffcIndex2(intIndex) = 0 Then
                                        txtDcmOffCenter(intIndex).Focus()
                                    Else
                                        txtDcmOffCenter(mTrayMain.OffcIndex2(intIndex)).Focus()
                                    End If
                                Case 10
                                    If intIndex < 33 Then
                                        ' Left from a low off-center box goes to the first
                                        ' writable side box at or after the same index; higher
                                        ' indices go to their paired off-center box.
                                        txtBoxTrayDown(8, intIndex - 1).Focus()
                                    Else
                                        txtDcmOffCenter(mTrayMain.OffcIndex2(intIndex)).Focus()
                                    End If
                            End Select
                        End If
                End Select
            Case 71 'Focus
                Select Case intLoadFieldCode

                    Case 93 'Quote Headers Project, Tower, Case, User, Rev.
                        Select Case intIndex
                            Case 0
                                strProjectName = txtHeaderTray(0).Text
                            Case 1
                                strTwrName = txtHeaderTray(1).Text
                            Case 2
                                strCaseName = txtHeaderTray(2).Text
                            Case 3
                                strUserID = txtHeaderTray(3).Text
                            Case 4
                                strRevision = txtHeaderTray(4).Text
                        End Select
                        ' Same header commit as the mesh screen, reading the tray form's header
                        ' boxes.
                        isLoadChange = True
                        isHeaderChange = True
                        RefreshQuoteHeaders()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Any code outside 7 to 10 resolves to the header boxes.
    ''' </summary>
    Private Function txtMyBoxTray(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox
        Select Case intLoadCode
            Case 7 'tray details
                txtMyBoxTray = txtTray(intIndex)
            Case 8 'downcomer side
                txtMyBoxTray = txtDcmSide(intIndex)
            Case 9 'downcomer center
                txtMyBoxTray = txtDcmCenter(intIndex)
            Case 10 'downcomer off-center
                txtMyBoxTray = txtDcmOffCenter(intIndex)
            Case Else
                txtMyBoxTray = txtHeaderTray(intIndex)
        End Select
    End Function
    Private Function txtBoxTrayDown(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox
        Select Case intLoadCode
            Case 7 '''Tray Details
                ' Tray details use fixed jumps that only require the target to be visible: 4 to 10
                ' to 5, and 0 (diameter) to 11 to 1 (spacing). Otherwise the search takes the next
                ' visible, writable box. For example, with box 11 hidden, Down from 0 takes the
                ' first writable box from 1 on.
                If intIndex = 4 And txtTray(10).Visible Then
                    txtBoxTrayDown = txtTray(10)
                    Exit Function
                ElseIf intIndex = 10 And txtTray(5).Visible Then
                    txtBoxTrayDown = txtTray(5)
                    Exit Function
                ElseIf intIndex = 0 And txtTray(11).Visible Then 'tray dia
                    txtBoxTrayDown = txtTray(11)
                    Exit Function
                ElseIf intIndex = 11 And txtTray(1).Visible Then 'tray spacing
                    txtBoxTrayDown = txtTray(1)
                    Exit Function
                Else
                    For X As Short = intIndex + 1 To 12
                        ' Passing box 11 leaves the tray details: it goes to the first side
                        ' downcomer box when that is visible, otherwise back to tray box 0.
                        If X > 11 Then
                            If txtDcmSide(0).Visible Then
                                txtBoxTrayDown = txtDcmSide(0)
                            Else
                                txtBoxTrayDown = txtTray(0)
                            End If
                            Exit Function
                        ElseIf txtTray(X).Visible And Not txtTray(X).ReadOnly Then
                            txtBoxTrayDown = txtTray(X)
                            Exit Function
                        End If
                    Next
                End If
            Case 8 'downcomer side
                ' Side boxes run 0 to 22. After the last writable one, focus goes to center box 0
                ' on 2-pass trays or off-center box 0 on trays with more passes. A single pass
                ' falls through to tray box 0 below.
                For X As Short = intIndex + 1 To 22
                    If txtDcmSide(X).Visible And Not txtDcmSide(X).ReadOnly Then
                        txtBoxTrayDown = txtDcmSide(X)
                        Exit Function
                    End If
                Next
                If TrayStd.intPasses = 2 Then
                    txtBoxTrayDown = txtDcmCenter(0)
                    Exit Function
                ElseIf TrayStd.intPasses > 2 Then
                    txtBoxTrayDown = txtDcmOffCenter(0)
                    Exit Function
                End If
            Case 9 'downcomer center
                For X As Short = intIndex + 1 To 22
                    If txtDcmCenter(X).Visible And Not txtDcmCenter(X).ReadOnly Then
                        txtBoxTrayDown = txtDcmCenter(X)
                        Exit Function
                    End If
                Next
            Case 10 'downcomer off-center
                ' Off-center boxes run 0 to 44. Past the end, a 4-pass tray continues to center
                ' box 0, and any other pass count goes to tray box 0.
                For X As Short = intIndex + 1 To 45
                    If X > 44 Then
                        If TrayStd.intPasses = 4 Then
                            txtBoxTrayDown = txtDcmCenter(0)
                        Else
                            txtBoxTrayDown = txtTray(0)
                        End If
                        Exit Function
                    ElseIf txtDcmOffCenter(X).Visible And Not txtDcmOffCenter(X).ReadOnly Then
                        txtBoxTrayDown = txtDcmOffCenter(X)
                        Exit Function
                    End If
                Next
            Case 93
                ' Headers step to the next header box; header 4 and any unmatched case reach the
                ' tray box 0 default below.
                If intIndex < 4 Then
                    txtBoxTrayDown = txtHeaderTray(intIndex + 1)
                    Exit Function
                End If
        End Select
        txtBoxTrayDown = txtTray(0)
    End Function

    ''' <summary>
    ''' Reverse of txtBoxTrayDown, with the same fixed pairs inverted (10 to 4, 5 to 10, 11 to 0, 1
    ''' to 11). A search that reaches index 0 returns tray box 0 without checking its state.
    ''' </summary>
    Private Function txtBoxTrayUp(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox
        Select Case intLoadCode
            Case 7 'tray details
                If intIndex = 10 And txtTray(4).Visible Then
                    txtBoxTrayUp = txtTray(4)
                ElseIf intIndex = 5 And txtTray(10).Visible Then
                    txtBoxTrayUp = txtTray(10)
                ElseIf intIndex = 11 And txtTray(0).Visible Then 'tray dia
                    txtBoxTrayUp = txtTray(0)
                ElseIf intIndex = 1 And txtTray(11).Visible Then 'tray spacing
                    txtBoxTrayUp = txtTray(11)
                Else
                    For X As Short = intIndex - 1 To 0 Step -1
                        If X <= 0 Then
                            txtBoxTrayUp = txtTray(0)
                            Exit Function
                        ElseIf txtTray(X).Visible And Not txtTray(X).ReadOnly Then
                            txtBoxTrayUp = txtTray(X)
                            Exit Function
                        End If
                    Next
                    txtBoxTrayUp = txtTray(0)
                End If
            Case 8 'downcomer side
                For X As Short = intIndex - 1 To 0 Step -1
                    If txtDcmSide(X).Visible And Not txtDcmSide(X).ReadOnly Then
                        txtBoxTrayUp = txtDcmSide(X)
                        Exit Function
                    End If
                Next
                ' Up from the first writable side box uses txtBoxTrayDown(7, 11), which returns
                ' tray box 1 when that is visible and otherwise side box 0 or tray box 0.
                txtBoxTrayUp = txtBoxTrayDown(7, 11)
            Case 9 'downcomer center
                ' The loop runs to -1 so that falling off the top is handled inside it: 2-pass
                ' trays go to the first writable side box after 0, and others to the first
                ' writable off-center box after 0.
                For X As Short = intIndex - 1 To -1 Step -1
                    If X < 0 Then
                        If TrayStd.intPasses = 2 Then
                            txtBoxTrayUp = txtBoxTrayDown(8, 0)
                        Else
                            txtBoxTrayUp = txtBoxTrayDown(10, 0)
                        End If
                        Exit Function
                    ElseIf txtDcmCenter(X).Visible And Not txtDcmCenter(X).ReadOnly Then
                        txtBoxTrayUp = txtDcmCenter(X)
                        Exit Function
                    End If
                Next
                txtBoxTrayUp = txtTray(0)
            Case 10 'downcomer off-center
                For X As Short = intIndex - 1 To -1 Step -1
                    If X < 0 Then
                        ' Falling off the top of the off-center boxes goes to the first writable
                        ' side box after index 0.
                        txtBoxTrayUp = txtBoxTrayDown(8, 0)
                        Exit Function

                    ElseIf txtDcmOffCenter(X).Visible And Not txtDcmOffCenter(X).ReadOnly Then
                        txtBoxTrayUp = txtDcmOffCenter(X)
                        Exit Function
                    End If
                Next
                txtBoxTrayUp = txtTray(0)

            Case Else 'header
                ' Header 0 goes up to tray box 0; other headers go to the header before them.
                If intIndex = 0 Then
                    txtBoxTrayUp = txtTray(0)
                Else
                    txtBoxTrayUp = txtHeaderTray(intIndex - 1)
                End If
        End Select
    End Function

    ''' <summary>
    ''' Wraps misChange. Setting it True also raises isLoadChange, but setting it False leaves
    ''' isLoadChange as it is. Code that writes misChange directly skips this side effect.
    ''' </summary>
    Private Property isChange() As Boolean
        Set(ByVal Value As Boolean)
            misChange = Value
            If misChange Then isLoadChange = True
        End Set
        Get
            Return misChange
        End Get
    End Property
    ''' <summary>
    ''' Warns when a valid load's vapour density on the "PACK" basis exceeds 8 lb/ft3.
    ''' </summary>
    Private ReadOnly Property isVapDensWarning(ByVal intLoadIndex As Short) As Boolean
        Get
            If mLoading.VapDensLbFt3(intLoadIndex, "PACK") > 8 And mLoading.isValidLoad(intLoadIndex, "PACK") Then
                Return True
            Else
                Return False
            End If
        End Get

    End Property

    ''' <summary>
    ''' Warns when liquid density on the "PACK" basis falls outside the range 18 to 100 lb/ft3 for a
    ''' valid load.
    ''' </summary>
    Private ReadOnly Property isLiqDensWarning(ByVal intLoadIndex As Short) As Boolean
        Get
            If (mLoading.LiqDensLbFt3(intLoadIndex, "PACK") < 18 Or mLoading.LiqDensLbFt3(intLoadIndex, "PACK") > 100) And mLoading.isValidLoad(intLoadIndex, "PACK") Then
                Return True
            Else
                Return False
            End If
        End Get

    End Property

    Private ReadOnly Property isDensRatioWarning(ByVal intLoadIndex As Short) As Boolean
        Get
            ' The liquid/vapour density ratio must reach 8. For example, 40 / 6 is about 6.67,
            ' which triggers the warning. And evaluates both operands, so the ratio is computed
            ' even for loads that are not valid.
            If mLoading.LiqDensLbFt3(intLoadIndex, "PACK") / mLoading.VapDensLbFt3(intLoadIndex, "PACK") < 8 And mLoading.isValidLoad(intLoadIndex, "PACK") Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Private ReadOnly Property isLiqViscWarning(ByVal intLoadIndex As Short) As Boolean
        Get
            ' Viscosity is read on the "TRAY" basis while validity is checked on the "PACK" basis;
            ' the load is flagged when viscosity is below 0.07 or above 5.
            If (mLoading.LiqVisc(intLoadIndex, "TRAY") < 0.07 Or mLoading.LiqVisc(intLoadIndex, "TRAY") > 5) And mLoading.isValidLoad(intLoadIndex, "PACK") Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Private ReadOnly Property isVapViscWarning(ByVal intLoadIndex As Short) As Boolean
        Get
            ' Never warns; no vapour viscosity check is applied.
            Return False
        End Get
    End Property
#End Region
End Class
