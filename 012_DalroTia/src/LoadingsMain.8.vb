' Routes events from the loading, packing and tray-design forms into the shared mLoading case data
' and the class-level change flags. Each of those forms has a normal and an XL variant, and the
' same handlers serve both. The class also hides sub-windows and saves the case. Field events
' reach LoadingFieldAction and PackingFieldAction with an action code: 71 commits a field's text,
' 72 is a keypress and 73 is a keydown. Earlier key events set isChange, misChange and isEditMode,
' and those flags decide whether a later commit writes anything. SavePrompt and SaveTheCurrentCase
' read and clear isLoadChange, isTrayDesignChange and isPackDesignChange, and strNewFileName
' supplies a file name when the case has none.
Imports System.Windows.Forms

Partial Public Class LoadingsMain

    ''' <summary>
    ''' Handles boolean property toggles raised by all six forms, keyed by intCode. Codes other than
    ''' 7, 21 and 24 fall through the Select and do nothing. Codes 7 and 24 act only when the stored
    ''' value actually differs, so repeated events with the same value trigger no recalculation.
    ''' </summary>
    Private Sub UpdateProperty(ByVal intCode As Short, ByVal isValue As Boolean) Handles _
        mfrmLoadings.UpdateProperty, mfrmLoadingsXL.UpdateProperty, _
        mfrmPacking.UpdateProperty, mfrmPackingXL.UpdateProperty, _
        mfrmTrayDesign.UpdateProperty, mfrmTrayDesignXL.UpdateProperty

        Select Case intCode
            Case 7 'Liquid Density Constant
                With mLoading
                    If isValue Then
                        ' Code 7 recomputes packing design and results only on a real transition
                        ' of isConstLiq, in either direction. An event that repeats the current
                        ' state leaves everything untouched.
                        If Not .isConstLiq = True Then
                            .isConstLiq = True
                            UpdatePackingDesignAndResults()
                        End If
                    Else
                        If .isConstLiq = True Then
                            .isConstLiq = False
                            UpdatePackingDesignAndResults()
                        End If
                    End If
                End With
            Case 21 'Punch up/down
                ' Code 21 updates the punch caption on both tray-design forms every time. The
                ' stored TrayStd.isPunchDown and the tray change flag are updated only when
                ' isUsersInput is set, so a programmatic update refreshes the display without
                ' marking the case as changed.
                If isValue Then
                    mfrmTrayDesign.chkPunch.Text = "Down"
                    mfrmTrayDesignXL.chkPunch.Text = "Down"
                Else
                    mfrmTrayDesign.chkPunch.Text = "Up"
                    mfrmTrayDesignXL.chkPunch.Text = "Up"
                End If
                If isUsersInput Then
                    isTrayDesignChange = True
                    TrayStd.isPunchDown = isValue
                End If
            Case 24 'Use Vol. Rate or Base Volume Rate in Opt Deals
                ' Code 24 switches between standard and actual vapour volume rate, which changes
                ' the unit shown. Captions are therefore relabelled and all zones refreshed, and
                ' isLoadChange marks the case for saving.
                If Not mLoading.isStandardVapVolRate = isValue Then
                    mLoading.isStandardVapVolRate = isValue
                    isLoadChange = True
                    ChangeUnitsCaptions()
                    RefreshAllZones(False)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Hides the two tray-design forms, then the details, sketch and optimization windows only if
    ''' each was activated. Tray results are removed even when the tray design was never activated.
    ''' </summary>
    Private Sub CloseTrays()

        If isTrayDesignActivated Then
            mfrmTrayDesign.Hide()
            mfrmTrayDesignXL.Hide()
            If isTrayDetailsActivated Then mfrmTrayDetails.Hide()
            If isTraySketchActivated Then mfrmSketch.Hide()
            If isOptimizationActivated Then mfrmOpt.Hide()
        End If
        RemoveTrayResults()

    End Sub

    ''' <summary>
    ''' Hides both packing forms, and the packing efficiency window only if it was activated, all
    ''' only when packing was activated.
    ''' </summary>
    Private Sub ClosePackings()

        If isPackingActivated Then
            mfrmPacking.Hide()
            mfrmPackingXL.Hide()
            If isPackEffActivated Then mfrmEffPack.Hide()
        End If

    End Sub

    Private Sub CloseMesh()
        Dim intCtr As Short

        If isMeshActivated Then
            ' Covers property slots 0 to 4. For each slot where the mesh module reports a default
            ' liquid viscosity or surface tension, the matching isLiqViscF or isSurfTensionF flag
            ' in mLoading is cleared before the mesh forms are hidden.
            For intCtr = 0 To 4
                If mMeshMain.isLiqViscDefault(intCtr) = True Then
                    mLoading.isLiqViscF(intCtr) = False
                End If
                If mMeshMain.isSurfTenDefault(intCtr) = True Then
                    mLoading.isSurfTensionF(intCtr) = False
                End If
            Next
            mfrmMesh.Hide()
            mfrmMeshXL.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Asks about saving only when at least one valid PACK load exists and something changed or the
    ''' case was imported. isOK is False only when isCancel offered a Cancel button and the user
    ''' picked it (MsgBox result 2). Every other path ends with isOK True, including No and having
    ''' nothing to save.
    ''' </summary>
    Private Sub SavePrompt(ByVal isCancel As Boolean, ByRef isOK As Boolean)

        If mLoading.isOneValidLoad("PACK") Then
            If isLoadChange Or isTrayDesignChange Or isPackDesignChange Or mGlobalInfo.isImport Then
                Dim intAnswer As Short

                If isCancel Then
                    intAnswer = MsgBox("Save the Current Case ?", MsgBoxStyle.YesNoCancel)
                    If intAnswer = 2 Then
                        isOK = False
                        Return
                    End If
                Else
                    intAnswer = MsgBox("Save the Current Case ?", MsgBoxStyle.YesNo)
                End If
                ' 6 is the Yes result. A No (7) skips saving and falls through to set isOK True.
                If intAnswer = 6 Then SaveTheCurrentCase()
            End If
        End If
        isOK = True

    End Sub

    ''' <summary>
    ''' Saves to strActiveFileName, or asks for a new name when none is set. If the user cancels
    ''' that dialog, the method returns before clearing the flags or writing, so the case stays
    ''' marked as changed.
    ''' </summary>
    Private Sub SaveTheCurrentCase()
        Dim strFileName As String

        strFileName = strActiveFileName
        If strFileName = "" Then
            strFileName = strNewFileName(mstrTextFilesPath)
            If strFileName = "" Then Return
            strActiveFileName = strFileName
        Else
            ' The modification date is stamped, and quote headers refreshed, only when an existing
            ' file is overwritten. A first save under a new name skips both steps.
            mLoading.intDayModified = DateAndTime.Day(Now)
            mLoading.intMonthModified = Month(Now)
            mLoading.intYearModified = Year(Now)

            RefreshQuoteHeaders()
            RaiseEvent RefreshQuotes(strActiveFileName)
        End If
        ' The change flags are cleared before the file is written, so the next SavePrompt asks
        ' again only after new edits set them.
        isLoadChange = False
        isTrayDesignChange = False
        isPackDesignChange = False
        WriteCaseFile(strFileName)

    End Sub

    ''' <summary>
    ''' Shows the save dialog up to ten times until it gets a usable name. It returns the empty
    ''' string when the dialog yields no name or when all ten tries are used up.
    ''' </summary>
    Private Function strNewFileName(ByVal mTextFilesPath As String) As String

        Dim intCtr As Short
        Dim strFileName As String
        Dim strLocation As String

        strLocation = ""

        For intCtr = 1 To 10
            With mfrmGlobalMenus.SaveFileDialog1
                .Title = "Please specify file name."
                .InitialDirectory = mTextFilesPath
                .DefaultExt = "kgt"
                .Filter = "OBDEFEN® Software files (*.kgt)|*.kgt"
                .FileName = ""
                .ShowDialog()
                strFileName = .FileName
            End With
            ' An empty FileName ends the loop at once, and the still-empty strLocation is
            ' returned.
            If strFileName = vbNullString Then
                Exit For
            ElseIf Left(strFileName, 1) = "*" Then
                MsgBox("Please specify file name.")
            Else
                ' For example, "run1" becomes "run1.kgt" while "run1.kgt" is kept; only the last
                ' four characters after trimming are checked.
                If Not Right(Trim(strFileName), 4) = ".kgt" Then
                    strFileName = strFileName & ".kgt"
                End If
                strLocation = strFileName
                Exit For
            End If
        Next
        strNewFileName = strLocation

    End Function


    ''' <summary>
    ''' Handles field events from both loading forms. Action 71 commits the field given by
    ''' intLoadFieldCode in column intIndex into mLoading at intLoadIndex. Every field except the
    ''' headers (93) first passes its column to SetCursorIndex.
    ''' </summary>
    Private Sub LoadingFieldAction(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short) Handles mfrmLoadings.LoadFieldAction, mfrmLoadingsXL.LoadFieldAction

        Select Case intActionCode
            Case 71

                If Not intLoadFieldCode = 93 Then SetCursorIndex(intIndex)

                Select Case intLoadFieldCode
                    Case 1  'Zone

                        ' The zone name is committed only from the column that matches
                        ' intScreenIndex. Leading blanks are ignored in the comparison, so " A"
                        ' and "A" count as equal and no rename happens.
                        If intScreenIndex = intIndex Then
                            If Not LTrim(mLoading.ZoneName(intLoadIndex)) = LTrim(txtZoneName(intIndex).Text) Then
                                ModifyZoneName(intLoadIndex, txtZoneName(intIndex).Text)
                                isLoadChange = True
                            End If
                        End If
                    Case 2  'Description
                        If Not mLoading.Description(intLoadIndex) = txtDescription(intIndex).Text Then
                            ModifyDescription(intLoadIndex, txtDescription(intIndex).Text)
                            isLoadChange = True
                        End If
                    Case 92  'Tray Number
                        If Not mLoading.TrayBedNo(intLoadIndex) = txtTrayNumber(intIndex).Text Then
                            ModifyTrayBedNo(intLoadIndex, txtTrayNumber(intIndex).Text)
                            isLoadChange = True
                        End If
                    Case 25  'Vapor Maximum Load
                        ' Numeric fields commit only when an earlier key event set isChange. Val
                        ' reads the leading number and stops at the first non-numeric character,
                        ' so "12.5abc" stores 12.5 and non-numeric text stores 0.
                        If isChange Then
                            mLoading.pctMaxLoadVap(intLoadIndex) = Val(txtVapMax(intIndex).Text)
                            isChange = False
                            SetMinMaxButtons()
                        End If
                    Case 26  'Vapor Minimum Load
                        If isChange Then
                            mLoading.pctMinLoadVap(intLoadIndex) = Val(txtVapMin(intIndex).Text)
                            SetMinMaxButtons()
                            isChange = False
                        End If
                    Case 35  'Liquid Maximum Load
                        If isChange Then
                            mLoading.pctMaxLoadLiq(intLoadIndex) = Val(txtLiqMax(intIndex).Text)
                            isChange = False
                            SetMinMaxButtons()
                        End If
                    Case 36  'Liquid Minimum Load
                        If isChange Then
                            mLoading.pctMinLoadLiq(intLoadIndex) = Val(txtLiqMin(intIndex).Text)
                            SetMinMaxButtons()
                            isChange = False
                        End If
                    Case 21  'Vapor Density
                        If isChange Then
                            mLoading.VapDens(intLoadIndex, "PACK") = Val(txtVaporDensity(intIndex).Text)
                            isChange = False
                        End If
                    Case 20  'Vapor Mass Rate
                        If isChange Then
                            ' A zero or blank mass rate is skipped and isChange stays set, which
                            ' keeps the stored rate and its unit code. A non-zero value records
                            ' the current mass-rate unit along with the value.
                            If Not Val(txtVaporMassRate(intIndex).Text) = 0 Then
                                mLoading.intVapMassRateUnitcode(intLoadIndex) = mUConv.intCurrentMassRateUnitID
                                mLoading.VapMassRate(intLoadIndex, "PACK") = Val(txtVaporMassRate(intIndex).Text)
                                isChange = False
                            End If
                        End If
                    Case 22  'Vol. Rate
                        If isChange Then
                            If Not Val(txtVaporVolumeRate(intIndex).Text) = 0 Then
                                ' The target depends on isStandardVapVolRate, which UpdateProperty
                                ' code 24 toggles. The value goes either to the standard rate with
                                ' its own unit code or to the actual volume rate.
                                If mLoading.isStandardVapVolRate Then
                                    mLoading.intVapStdRateUnitcode(intLoadIndex) = mUConv.intCurrentVapStdRateUnitID
                                    mLoading.VapStdRate(intLoadIndex) = Val(txtVaporVolumeRate(intIndex).Text)
                                Else
                                    mLoading.intVapVolRateUnitcode(intLoadIndex) = mUConv.intCurrentVapVolRateUnitID
                                    mLoading.VapVolRate(intLoadIndex, "PACK") = Val(txtVaporVolumeRate(intIndex).Text)
                                End If
                                isChange = False
                            End If
                        End If
                    Case 23  'Vapor Viscosity
                        If isChange Then
                            mLoading.VapVisc(intLoadIndex, "TRAY") = Val(txtVaporViscosity(intIndex).Text)
                            isChange = False
                        End If
                    Case 30  'Liquid Mass Rate
                        If isChange Then
                            ' As with the vapour mass rate, a zero entry leaves both the stored
                            ' liquid rate and isChange unchanged.
                            If Not Val(txtLiquidMassRate(intIndex).Text) = 0 Then
                                mLoading.intLiqMassRateUnitcode(intLoadIndex) = mUConv.intCurrentMassRateUnitID
                                mLoading.LiqMassRate(intLoadIndex, "PACK") = Val(txtLiquidMassRate(intIndex).Text)
                                isChange = False
                            End If
                        End If
                    Case 31  'Liquid Density
                        If isChange Then
                            mLoading.LiqDens(intLoadIndex, "PACK") = Val(txtLiquidDensity(intIndex).Text)
                            mLoading.intLiqDensUnitcode(intLoadIndex) = mUConv.intCurrentLiqDensityUnitID
                            isChange = False
                        End If
                    Case 32  'Liquid Vol. Rate
                        If isChange Then
                            mLoading.intLiqVolRateUnitcode(intLoadIndex) = mUConv.intCurrentLiqVolRateUnitID
                            mLoading.LiqVolRate(intLoadIndex, "PACK") = Val(txtLiquidVolumeRate(intIndex).Text)
                            isChange = False
                        End If
                    Case 34  'Surface Tension
                        If isChange Then
                            mLoading.SurfTension(intLoadIndex, "TRAY") = Val(txtSurfaceTension(intIndex).Text)
                            isChange = False
                        End If
                    Case 33  'Liquid Viscosity
                        If isChange Then
                            mLoading.LiqVisc(intLoadIndex, "TRAY") = Val(txtLiquidViscosity(intIndex).Text)
                            isChange = False
                        End If
                    Case 16  'Load System Factor
                        If isChange Then
                            ' A value above 1 triggers a warning and stores 1.0; for example, 1.2
                            ' is stored as 1.0. Any value up to 1, including 0 or a negative
                            ' number, is stored as typed. The factor always goes to slot 0,
                            ' whatever the column.
                            If Val(txtSystemFactor().Text) > 1 Then
                                MsgBox("A ""System Factor"" greater than 1.00 should not be applied.")
                                mLoading.SystemFactor(0) = 1.0#
                            Else
                                mLoading.SystemFactor(0) = Val(txtSystemFactor().Text)
                            End If
                            isChange = False
                        End If
                    Case 93  'Headers

                        ' Copies the header box of the given column into the matching class-level
                        ' string. Any header commit marks the case changed and refreshes quote
                        ' headers, even when the text is unchanged or intIndex is outside 0 to 4.
                        Select Case intIndex
                            Case 0  'Project Name
                                strProjectName = txtHeader(0).Text
                            Case 1  'Twr Name
                                strTwrName = txtHeader(1).Text
                            Case 2  'Case Name
                                strCaseName = txtHeader(2).Text
                            Case 3  'UserID
                                strUserID = txtHeader(3).Text
                            Case 4  'Revision 
                                strRevision = txtHeader(4).Text
                        End Select
                        isLoadChange = True
                        isHeaderChange = True
                        RefreshQuoteHeaders()
                End Select

            Case 72 'Keypress

                ' Zone, description, tray number and header fields hold free text, so a keypress
                ' there only sets misChange. Every other field passes isChange, the key and its
                ' target box to FileSupport.vbKeyPrs.
                If intLoadFieldCode = 1 Or intLoadFieldCode = 2 Or intLoadFieldCode = 92 Or intLoadFieldCode = 93 Then 'Zones and Description
                    misChange = True
                Else
                    FileSupport.vbKeyPrs(isChange, KeyCode, txtMyBox(intLoadFieldCode, intIndex))
                End If


            Case 73 'KeyDown


                Select Case KeyCode
                    ' 116 is F5, which switches units from any field.
                    Case 116  'Press "F5"
                        SwitchUnits()
                    ' 113 is F2. It arms a commit and enters edit mode only while misChange is not
                    ' set.
                    Case 113 'Enter Edit Mode
                        If Not misChange Then
                            isChange = True
                            isEditMode = True
                        End If
                    ' 8 is Backspace and 46 is Delete; both arm a commit without entering edit
                    ' mode.
                    Case 8, 46  'Backspace
                        isChange = True
                    ' 13 is Enter and 40 is Down. Focus moves to the field below in the same
                    ' column and edit mode ends, so Left and Right move between columns again.
                    Case 13, 40  'Enter or Down arrow
                        txtBoxDown(intLoadFieldCode, intIndex).Focus()
                        isEditMode = False
                    Case 38  'Up arrow 
                        txtBoxUp(intLoadFieldCode, intIndex).Focus()
                    Case 39  'Right Arrow
                        ' Right and Left move between columns only outside edit mode, and a hidden
                        ' neighbour blocks the move. Right tests intIndex + 1 with no upper bound,
                        ' so txtMyBox must accept that index.
                        If Not isEditMode Then
                            If txtMyBox(intLoadFieldCode, intIndex + 1).Visible Then
                                txtMyBox(intLoadFieldCode, intIndex + 1).Focus()
                            End If
                        End If
                    Case 37  'Left arrow
                        If Not isEditMode Then
                            If intIndex > 0 Then
                                If txtMyBox(intLoadFieldCode, intIndex - 1).Visible Then
                                    txtMyBox(intLoadFieldCode, intIndex - 1).Focus()
                                End If
                            End If
                        End If
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Maps a field code and column to its text box on the loading forms. Any unlisted code,
    ''' including the system factor (16), returns the single system-factor box and ignores intIndex.
    ''' </summary>
    Private Function txtMyBox(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox

        Select Case (intLoadCode)
            Case 1 : Return txtZoneName(intIndex)
            Case 2 : Return txtDescription(intIndex)
            Case 92 : Return txtTrayNumber(intIndex)
            Case 20 : Return txtVaporMassRate(intIndex)
            Case 21 : Return txtVaporDensity(intIndex)
            Case 22 : Return txtVaporVolumeRate(intIndex)
            Case 23 : Return txtVaporViscosity(intIndex)
            Case 26 : Return txtVapMin(intIndex)
            Case 25 : Return txtVapMax(intIndex)
            Case 30 : Return txtLiquidMassRate(intIndex)
            Case 31 : Return txtLiquidDensity(intIndex)
            Case 32 : Return txtLiquidVolumeRate(intIndex)
            Case 34 : Return txtSurfaceTension(intIndex)
            Case 33 : Return txtLiquidViscosity(intIndex)
            Case 36 : Return txtLiqMin(intIndex)
            Case 35 : Return txtLiqMax(intIndex)
            Case 93 : Return txtHeader(intIndex)
            Case Else : Return txtSystemFactor()
        End Select

    End Function

    ''' <summary>
    ''' Returns the box below a field in the same column. The order is zone, description, tray
    ''' number, then vapour mass rate, density, volume rate, viscosity, min and max, then the liquid
    ''' fields. Down from liquid max (35) returns liquid min (36), so the two bottom rows alternate.
    ''' </summary>
    Private Function txtBoxDown(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox

        Select Case (intLoadCode)
            Case 1
                Return txtDescription(intIndex)
            Case 2
                Return txtTrayNumber(intIndex)
            Case 92
                Return txtVaporMassRate(intIndex)
            Case 20
                Return txtVaporDensity(intIndex)
            Case 21
                Return txtVaporVolumeRate(intIndex)
            Case 22
                Return txtVaporViscosity(intIndex)
            Case 23
                Return txtVapMin(intIndex)
            Case 26
                Return txtVapMax(intIndex)
            Case 25
                Return txtLiquidMassRate(intIndex)
            Case 30
                Return txtLiquidDensity(intIndex)
            Case 31
                Return txtLiquidVolumeRate(intIndex)
            Case 32
                Return txtSurfaceTension(intIndex)
            Case 34
                Return txtLiquidViscosity(intIndex)
            Case 33
                Return txtLiqMin(intIndex)
            Case 36
                Return txtLiqMax(intIndex)
            Case 35
                Return txtLiqMin(intIndex)
            Case 93
                ' Headers move down one at a time, and the last header (index 4) leads to the
                ' first zone box.
                If intIndex = 4 Then Return txtZoneName(0) Else Return txtHeader(intIndex + 1)
            Case Else
                Return txtZoneName(0)
        End Select

    End Function

    ''' <summary>
    ''' Mostly reverses txtBoxDown; for example, Up from vapour density (21) gives vapour mass rate
    ''' (20). Both zone (1) and tray number (92) lead to description. The first header and any
    ''' unknown code return zone box 0.
    ''' </summary>
    Private Function txtBoxUp(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox

        Select Case (intLoadCode)
            Case 2
                Return txtZoneName(intIndex)
            Case 1, 92
                Return txtDescription(intIndex)
            Case 20
                Return txtTrayNumber(intIndex)
            Case 21
                Return txtVaporMassRate(intIndex)
            Case 22
                Return txtVaporDensity(intIndex)
            Case 23
                Return txtVaporVolumeRate(intIndex)
            Case 26
                Return txtVaporViscosity(intIndex)
            Case 25
                Return txtVapMin(intIndex)
            Case 30
                Return txtVapMax(intIndex)
            Case 31
                Return txtLiquidMassRate(intIndex)
            Case 32
                Return txtLiquidDensity(intIndex)
            Case 34
                Return txtLiquidVolumeRate(intIndex)
            Case 33
                Return txtSurfaceTension(intIndex)
            Case 36
                Return txtLiquidViscosity(intIndex)
            Case 35
                Return txtLiqMin(intIndex)
            Case 93
                If intIndex = 0 Then Return txtZoneName(0) Else Return txtHeader(intIndex - 1)
            Case Else
                Return txtZoneName(0)
        End Select

    End Function

    ''' <summary>
    ''' Packing-form counterpart of LoadingFieldAction, using the same action and key codes. Its own
    ''' data fields are capacity (4), system limit (6), layers (17), packing height (14) and
    ''' diameter (13).
    ''' </summary>
    Private Sub PackingFieldAction(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short) Handles mfrmPacking.LoadFieldAction, mfrmPackingXL.LoadFieldAction

        Select Case intActionCode
            Case 71

                If Not intLoadFieldCode = 93 Then SetCursorIndex(intIndex)

                Select Case intLoadFieldCode
                    Case 1  'Zone
                        If intScreenIndex = intIndex Then
                            If Not LTrim(mLoading.ZoneName(intLoadIndex)) = LTrim(txtZoneNamePack(intIndex).Text) Then
                                ModifyZoneName(intLoadIndex, txtZoneNamePack(intIndex).Text)
                                isLoadChange = True
                            End If
                        End If
                    Case 2  'Description
                        If Not mLoading.Description(intLoadIndex) = txtDescriptionPack(intIndex).Text Then
                            ModifyDescription(intLoadIndex, txtDescriptionPack(intIndex).Text)
                            isLoadChange = True
                        End If
                    Case 92  'Tray number
                        If Not mLoading.TrayBedNo(intLoadIndex) = txtTrayNumberPack(intIndex).Text Then
                            ModifyTrayBedNo(intLoadIndex, txtTrayNumberPack(intIndex).Text)
                            isLoadChange = True
                        End If
                    Case 4  'Max % Flood 

                        ' A max % flood edit clears isChange and calls DiamCalc with the typed
                        ' value, setting the zone's matching flag first. Mode 5 and
                        ' isPctFloodConstLF apply when isConstLiq is set (UpdateProperty code 7);
                        ' otherwise mode 4 and isPctFloodConstLVF apply.
                        If isChange Then
                            isChange = False
                            If mLoading.isConstLiq = True Then
                                mLoading.isPctFloodConstLF(intLoadIndex) = True
                                mPackMain.DiamCalc(intLoadIndex, mLoading, 5, Val(txtCapacity(intIndex).Text), isMinRate, isMaxRate)
                            Else
                                mLoading.isPctFloodConstLVF(intLoadIndex) = True
                                mPackMain.DiamCalc(intLoadIndex, mLoading, 4, Val(txtCapacity(intIndex).Text), isMinRate, isMaxRate)
                            End If
                        End If
                    Case 6  'Max System Limit
                        ' A system-limit edit sets isSystemLimitFloodF for the zone and calls
                        ' DiamCalc with mode 6 and the typed value.
                        If isChange Then
                            isChange = False
                            mLoading.isSystemLimitFloodF(intLoadIndex) = True
                            mPackMain.DiamCalc(intLoadIndex, mLoading, 6, Val(txtSystemLimit(intIndex).Text), isMinRate, isMaxRate)
                        End If
                    Case 17  'Layers
                        ' Layers, packing height and diameter are stored directly, with no
                        ' DiamCalc call from this handler.
                        If isChange Then
                            mLoading.NoOfLayers(intLoadIndex) = Val(txtLayers(intIndex).Text)
                            isChange = False
                        End If
                    Case 14  'Packing Height Input
                        If isChange Then
                            mLoading.PackingHeight(intLoadIndex) = Val(txtPackHeight(intIndex).Text)
                            isChange = False
                        End If
                    Case 13  'Diameter Input 
                        If isChange Then
                            mLoading.TwrDia(intLoadIndex, "PACK") = Val(txtDiameterPack(intIndex).Text)
                            isChange = False
                        End If
                    Case 93  'Headers
                        Select Case intIndex
                            Case 0  'Project Name
                                strProjectName = txtHeaderPack(0).Text
                            Case 1  'Twr Name
                                strTwrName = txtHeaderPack(1).Text
                            Case 2  'Case Name
                                strCaseName = txtHeaderPack(2).Text
                            Case 3  'UserID
                                strUserID = txtHeaderPack(3).Text
                            Case 4  'Revision 
                                strRevision = txtHeaderPack(4).Text
                        End Select
                        isLoadChange = True
                        isHeaderChange = True
                        RefreshQuoteHeaders()
                End Select

            Case 72 'Keypress
                If intLoadFieldCode = 1 Or intLoadFieldCode = 2 Or intLoadFieldCode = 92 Or intLoadFieldCode = 93 Then 'Zones and Description
                    misChange = True
                Else
                    FileSupport.vbKeyPrs(isChange, KeyCode, txtMyBoxPack(intLoadFieldCode, intIndex))
                End If

            Case 73 'KeyDown

                Select Case KeyCode
                    Case 116 'Press "F5"
                        SwitchUnits()
                    Case 113 'Enter Edit Mode
                        If Not misChange Then
                            isChange = True
                            isEditMode = True
                        End If
                    Case 8, 46 'Backspace
                        isChange = True
                    Case 13, 40 'Enter or Down arrow
                        txtBoxPackDown(intLoadFieldCode, intIndex).Focus()
                        isEditMode = False
                    Case 38 'Up arrow
                        txtBoxPackUp(intLoadFieldCode, intIndex).Focus()
                    Case 39 'Right Arrow
                        If Not isEditMode Then
                            ' Unlike the loading handler, Right at column 4 wraps to the field
                            ' below and Left at column 0 wraps to the field above, so columns 0 to
                            ' 4 behave as one continuous line.
                            If intIndex < 4 Then
                                If txtMyBoxPack(intLoadFieldCode, intIndex + 1).Visible Then
                                    txtMyBoxPack(intLoadFieldCode, intIndex + 1).Focus()
                                End If
                            Else 'At end of line, Down arrow
                                txtBoxPackDown(intLoadFieldCode, intIndex).Focus()
                            End If
                        End If
                    Case 37 'Left arrow
                        If Not isEditMode Then
                            If intIndex > 0 Then
                                If txtMyBoxPack(intLoadFieldCode, intIndex - 1).Visible Then
                                    txtMyBoxPack(intLoadFieldCode, intIndex - 1).Focus()
                                End If
                            Else 'At end of line, Up arrow
                                txtBoxPackUp(intLoadFieldCode, intIndex).Focus()
                            End If
                        End If
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Codes 4 and 5 share the capacity box. Every unlisted code, including headers (93), returns
    ''' the header box at intIndex.
    ''' </summary>
    Private Function txtMyBoxPack(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox

        Select Case (intLoadCode)

            Case 1 : Return txtZoneNamePack(intIndex)
            Case 2 : Return txtDescriptionPack(intIndex)
            Case 92 : Return txtTrayNumberPack(intIndex)
            Case 13 : Return txtDiameterPack(intIndex)
            Case 17 : Return txtLayers(intIndex)
            Case 14 : Return txtPackHeight(intIndex)
            Case 4, 5 : Return txtCapacity(intIndex)
            Case 6 : Return txtSystemLimit(intIndex)
            Case Else : Return txtHeaderPack(intIndex)
        End Select

    End Function

    ''' <summary>
    ''' Down order on the packing form is zone, description, tray number, diameter, layers, height,
    ''' capacity, then system limit. Layers is skipped when its box is read-only. From system limit,
    ''' Down returns to capacity.
    ''' </summary>
    Private Function txtBoxPackDown(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox
        Select Case (intLoadCode)
            Case 1
                Return txtDescriptionPack(intIndex)
            Case 2
                Return txtTrayNumberPack(intIndex)
            Case 92
                Return txtDiameterPack(intIndex)
            Case 13
                If txtLayers(intIndex).ReadOnly = True Then Return txtPackHeight(intIndex) Else Return txtLayers(intIndex)
            Case 17
                Return txtPackHeight(intIndex)
            Case 14
                Return txtCapacity(intIndex)
            Case 4, 5
                Return txtSystemLimit(intIndex)
            Case 6
                Return txtCapacity(intIndex)
            Case Else
                ' Here the header codes fall into Case Else: header i leads to header i+1, and the
                ' last header (4) leads to zone box 0.
                If intIndex = 4 Then Return txtZoneNamePack(0) Else Return txtHeaderPack(intIndex + 1)
        End Select
    End Function

    ''' <summary>
    ''' Up from any zone box goes to the last header whatever the column, linking the header block
    ''' to the grid. Up from height skips to diameter when layers is read-only, and Up from system
    ''' limit returns capacity.
    ''' </summary>
    Private Function txtBoxPackUp(ByVal intLoadCode As Short, ByVal intIndex As Short) As TextBox

        Select Case (intLoadCode)
            Case 1
                Return txtHeaderPack(4)
            Case 2
                Return txtZoneNamePack(intIndex)
            Case 92
                Return txtDescriptionPack(intIndex)
            Case 13
                Return txtTrayNumberPack(intIndex)
            Case 17
                Return txtDiameterPack(intIndex)
            Case 14
                If txtLayers(intIndex).ReadOnly = True Then Return txtDiameterPack(intIndex) Else Return txtLayers(intIndex)
            Case 4, 5
                Return txtPackHeight(intIndex)
            Case 6
                Return txtCapacity(intIndex)
            Case Else
                If intIndex = 0 Then Return txtZoneNamePack(0) Else Return txtHeaderPack(intIndex - 1)
        End Select
    End Function

End Class
