' Builds the printed design report and lays out the tray result screens. MakePrint2 writes warning
' lines, rating titles, notes, registration, file name and footer text into formula fields of a
' Crystal Reports ReportDocument, adds one to the ByRef intF for each field it accounts for, and
' sets the page title on rptDocumentClass. Trays, packing and meshpads each take their own warning
' branch, and the tray branch reads design checks from the shared TrayStd or TrayHP object.
' ResetTrayResFields and DisplayHPTResults fill labels and text boxes on the normal or large-font
' form, chosen by mGlobalInfo.isLargeFonts. The read-only properties at the end decide from the
' tray and valve type which result rows are shown.
Option Strict Off
Option Explicit On

Imports System
Imports AlleRio
Imports EvviVio
Imports AlleVan
Imports KGTrayCalcDesign
Imports KGCrystalReport

Partial Public Class LoadingsMain

    '*** Global variables ***

    '--- Class modules used here:

    '--- Classes destined for interconnecting as arguments ---


    '*** Routines for PRINTING reports ***

    '--- Associated class modules ---


    Private Sub MakePrint2(ByVal isTrays As Boolean, ByVal isPack As Boolean, ByVal isFinal As Boolean, ByVal isHPT As Boolean, ByVal isWarningFlag As Boolean,
            ByVal isCalculatedFlag As Boolean, ByVal isMinMaxFlag As Boolean, ByVal isPreview As Boolean, ByVal intWarning() As Short,
            ByVal intWarnings As Short, ByRef intF As Short, ByVal report As CrystalDecisions.CrystalReports.Engine.ReportDocument)

        ' strWarning1 holds the text of a coded warning and strWarning2 the text of a design-check
        ' warning, and each is rebuilt on every pass of its loop.
        Dim strWarning1 As String = ""
        Dim strWarning2 As String = ""
        Dim strW As String
        ' iW0 is the running slot number that forms the field names Warning1, Warning2 and so on.
        ' iW1 is the display number being searched for in intWarning.
        Dim iW0, iW1 As Short
        ' intW is the warning code used to index intWarning. intW0 records the last display number
        ' printed so that the design checks can carry the numbering on.
        Dim intW0, intW As Short
        Dim strWNum As String
        Dim strName As String
        Dim strCompany As String

        If isTrays Then
            ' Detailed warning lines are printed for results printouts (isFinal False) and for HPT
            ' trays in every case. A standard final output gets only the short summary written
            ' further down.
            If isFinal = False Or isHPT = True Then
                ' The block runs when coded warnings were flagged or when the active tray object
                ' reports a design warning. isHPT decides whether TrayHP or TrayStd is consulted.
                If isWarningFlag Or (isHPT = False And TrayStd.isDesignWarning) Or (isHPT = True And TrayHP.isDesignWarning) Then
                    ' intF is bumped once for the warnings block before any warning line is
                    ' written.
                    intF += 1
                    iW0 = 0
                    If isWarningFlag Then
                        ' intWarning is indexed by warning code 1-15 and holds that code's display
                        ' order. The outer loop walks order numbers and the inner loop walks
                        ' codes, so lines come out sorted by order. For example, intWarning(6)=1
                        ' and intWarning(5)=2 print "1. Downcomer flood..." in Warning1 and then
                        ' "2. Jet flood..." in Warning2.
                        For iW1 = 1 To 11
                            ' Str gives a positive number a leading space, and Trim removes it, so
                            ' 3 becomes "3".
                            strWNum = Trim(Str(iW1))
                            For intW = 1 To 15
                                If intWarning(intW) = iW1 Then
                                    Select Case intW
                                        Case 1
                                            strWarning1 = msgWarning(0)
                                        Case 2
                                            strWarning1 = msgWarning(1)
                                        Case 3
                                            ' For code 3, standard trays join two shared messages,
                                            ' while HPT trays keep the first message and add the
                                            ' de-rating sentence instead.
                                            If isHPT = False Then
                                                strWarning1 = msgWarning(2) & " " & msgWarning(3)
                                            Else
                                                strWarning1 = msgWarning(2) & " De-rating is required."
                                            End If
                                        Case 4
                                            strWarning1 = "Error in Jet Flood calculation."
                                        Case 5
                                            strWarning1 = "Jet flood exceeds design limit."
                                        Case 6
                                            strWarning1 = "Downcomer flood exceeds design limit."
                                        Case 7
                                            strWarning1 = "Weir load is under design limit. Please contact CalvoMex."
                                        Case 8
                                            strWarning1 = "Excessive downcomer backup. Try increased downcomer clearance, lower weir height,"
                                        Case 9
                                            strWarning1 = "Blow rating exceeds design limit. Above 100% requires special designs"
                                        Case 10
                                            strWarning1 = "Excessive dry tray pressure drop. Try increased valve quantity, more open area or increased tray spacing."
                                        Case 13
                                            strWarning1 = "Error in unit reference calculation."
                                        Case 14
                                            strWarning1 = "For tray spacing less than 300mm (12""), design for less than 65% jet flood."
                                        Case 15
                                            ' The wording of code 15 depends on
                                            ' isPreferredVersion, which mirrors
                                            ' mGlobalInfo.isKGHPAccess.
                                            If isPreferredVersion Then
                                                strWarning1 = "Excessive head loss. Try increased downcomer clearance."
                                            Else
                                                strWarning1 = "Excessive downcomer exit velocity. Try increased downcomer clearance."
                                            End If
                                    End Select
                                    intF += 1
                                    iW0 += 1
                                    strW = Trim(Str(iW0))
                                    ' The text is wrapped in single quotes so that Crystal reads
                                    ' the formula as a string literal. The report design must
                                    ' contain a formula field with each WarningN name that is
                                    ' used.
                                    report.DataDefinition.FormulaFields("Warning" & strW).Text = "'" & strWNum & ". " & strWarning1 & "'"
                                    ' Codes 8 and 9 run on to a second, unnumbered line in the
                                    ' next slot. That line is written only while iW0 is below 15
                                    ' beforehand, so it never goes past Warning15.
                                    If intW = 8 And iW0 < 15 Then
                                        intF += 1
                                        iW0 += 1
                                        strW = Trim(Str(iW0))
                                        report.DataDefinition.FormulaFields("Warning" & strW).Text = "'    increased % open area or increased quantity of valves.'"
                                    End If
                                    If intW = 9 And iW0 < 15 Then
                                        intF += 1
                                        iW0 += 1
                                        strW = Trim(Str(iW0))
                                        report.DataDefinition.FormulaFields("Warning" & strW).Text = "'    due to extremely low liquid rates. Please contact CalvoMex.'"
                                    End If
                                    intW0 = iW1
                                End If
                            Next intW
                        Next iW1
                    End If
                    ' Design checks 1-9 come from the tray object. An index with no Case arm
                    ' leaves isWarning False, so TrayHP uses checks 1, 2, 4, 5, 6 and 7, and
                    ' TrayStd uses checks 1, 2, 3, 4, 5, 6 and 9.
                    For intW = 1 To 9
                        Dim isWarning As Boolean = False
                        If isHPT Then
                            With TrayHP
                                Select Case intW
                                    Case 1
                                        isWarning = Not .isTopSideChordOK
                                        strWarning2 = "Top side downcomer chord length is less than 55% of diameter."
                                        ' Inside the TrayHP branch isHPT is True, so these
                                        ' conditional suffixes add nothing here. HPT lines print
                                        ' without the advice the TrayStd branch appends.
                                        If isHPT = False Then strWarning2 = strWarning2 & " Use a larger side downcomer."
                                    Case 2
                                        isWarning = Not .isBtmSideChordOK
                                        strWarning2 = "Bottom side downcomer edge length is less than 55% of diameter."
                                        If isHPT = False Then strWarning2 = strWarning2 & " Tray efficiency may be affected."
                                    Case 4
                                        isWarning = Not .isFlowPathOK
                                        strWarning2 = "Flow path length is less than design limit of 406 mm (16"")."
                                        If isHPT = False Then strWarning2 = strWarning2 & " There is inadequate space for tray manway access."
                                    Case 5
                                        ' Checks 5 and 6 split the diameter in metres. Below 0.3
                                        ' only check 5 fires, and from 0.3 up to but not including
                                        ' 0.9 only check 6 fires, so 0.6 m triggers check 6.
                                        isWarning = .TwrDiaM < 0.3
                                        strWarning2 = "For tower diameter less than 300mm (12""), design for less than 65% jet flood."
                                    Case 6
                                        isWarning = (.TwrDiaM < 0.9 And .TwrDiaM >= 0.3)
                                        strWarning2 = "For tower diameter less than 900mm (35.5""), design for less than 75% jet flood."
                                    Case 7
                                        ' Check 7 applies only to isUFTrays designs under 1.5 m
                                        ' diameter.
                                        isWarning = (.isUFTrays And .TwrDiaM < 1.5)
                                        strWarning2 = "ULTRA-FRAC® Tray designs under 1500mm (59"") diameter require special considerations."
                                End Select
                            End With
                        Else
                            With TrayStd
                                Select Case intW
                                    Case 1
                                        isWarning = Not .isTopSideChordOK
                                        strWarning2 = "Top side downcomer chord length is less than 55% of diameter."
                                        If isHPT = False Then strWarning2 = strWarning2 & " Use a larger side downcomer."
                                    Case 2
                                        isWarning = Not .isBtmSideChordOK
                                        strWarning2 = "Bottom side downcomer edge length is less than 55% of diameter."
                                        If isHPT = False Then strWarning2 = strWarning2 & " Tray efficiency may be affected."
                                    Case 3
                                        isWarning = Not .isPctOpenAreaOK
                                        strWarning2 = "Percent open area greater than 20% is not recommended."
                                    Case 4
                                        isWarning = Not .isFlowPathOK
                                        strWarning2 = "Flow path length is less than design limit of 406 mm (16"")."
                                        If isHPT = False Then strWarning2 = strWarning2 & " There is inadequate space for tray manway access."
                                    Case 5
                                        isWarning = .TwrDiaM < 0.3
                                        strWarning2 = "For tower diameter less than 300mm (12""), design for less than 65% jet flood."
                                    Case 6
                                        isWarning = (.TwrDiaM < 0.9 And .TwrDiaM >= 0.3)
                                        strWarning2 = "For tower diameter less than 900mm (35.5""), design for less than 75% jet flood."
                                    Case 9
                                        isWarning = Not .isValveDensityObdeFenOK
                                        strWarning2 = "Specified valve quantity may not be achievable - confirm with CalvoMex."
                                End Select
                            End With

                        End If
                        If isWarning Then
                            ' Design-check numbering carries on from intW0, the last number the
                            ' coded-warning loop printed. When no coded warning printed, intW0 is
                            ' still 0 and the first check prints as 1.
                            intW0 += 1
                            iW0 += 1
                            ' iW0 grows even when a line is dropped. Standard trays can write up
                            ' to Warning14 here and HPT trays up to Warning5. For example, an HPT
                            ' report already at slot 5 moves to 6 and prints nothing more.
                            If (isHPT = False And iW0 < 15) Or (isHPT = True And iW0 < 6) Then
                                strWNum = Trim(Str(intW0))
                                strW = Trim(Str(iW0))
                                intF += 1
                                report.DataDefinition.FormulaFields("Warning" & strW).Text = "'" & strWNum & ". " & strWarning2 & "'"
                                ' Checks 4 and 7 add an unnumbered advice line in the following
                                ' slot, under the same cap.
                                If intW = 4 Or intW = 7 Then
                                    iW0 = iW0 + 1
                                    strW = Trim(Str(iW0))
                                    If (isHPT = False And iW0 < 15) Or (isHPT = True And iW0 < 6) Then
                                        intF += 1
                                        If intW = 4 Then
                                            report.DataDefinition.FormulaFields("Warning" & strW).Text = "'    Try sloping the downcomers, or use a larger diameter.'"
                                        Else
                                            report.DataDefinition.FormulaFields("Warning" & strW).Text = "'    Please contact CalvoMex.'"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next intW
                End If
            End If
            ' This counts the RatingData field that both branches below write.
            intF += 1
            If isHPT Then
                ' The HPT title is chosen in order: isSuperFracTrays first, then valve type 25,
                ' then the remaining HPT title. Each of these also writes HPTType.
                If TrayHP.isSuperFracTrays Then
                    report.DataDefinition.FormulaFields("RatingData").Text = "'SUPERFRAC® TRAY RATING DATA'"
                    intF += 1
                    report.DataDefinition.FormulaFields("HPTType").Text = "'SUPERFRAC® TRAYS:'"
                Else
                    If TrayHP.intValveTypeNum = 25 Then
                        report.DataDefinition.FormulaFields("RatingData").Text = "'TRITON® TRAY RATING DATA'"
                        intF += 1
                        report.DataDefinition.FormulaFields("HPTType").Text = "'TRITON® TRAYS :'"
                    Else
                        report.DataDefinition.FormulaFields("RatingData").Text = "'ULTRA-FRAC® TRAY RATING DATA'"
                        intF += 1
                        report.DataDefinition.FormulaFields("HPTType").Text = "'ULTRA-FRAC® TRAYS:'"
                    End If
                End If
                ' A final HPT output adds a short pointer to the results printout on top of the
                ' detailed lines already written.
                If isFinal Then
                    If isWarningFlag Or TrayHP.isDesignWarning Then
                        intF += 1
                        report.DataDefinition.FormulaFields("WarningName").Text = "'WARNING:'"
                        intF += 1
                        report.DataDefinition.FormulaFields("Warning").Text = "'Certain Design issues exist with the current design. Please refer to the RESULTS printout for details.'"
                    End If
                End If
            Else
                ' The sieve test runs before the valve type 6 test, so a sieve design never gets
                ' the type 6 title. No HPTType field is written for standard trays.
                If isSieveTray() Then
                    report.DataDefinition.FormulaFields("RatingData").Text = "'SIEVE TRAY RATING DATA'"
                Else
                    If TrayStd.intValveTypeNum = 6 Then
                        report.DataDefinition.FormulaFields("RatingData").Text = "'Bi-FRAC® TRAY RATING DATA'"
                    Else
                        report.DataDefinition.FormulaFields("RatingData").Text = "'VALVE TRAY RATING DATA'"
                    End If
                End If
                If isFinal Then
                    ' A standard final output skipped the detailed list above, so this summary is
                    ' its only warning text.
                    If isWarningFlag Or TrayStd.isDesignWarning Then
                        intF += 1
                        report.DataDefinition.FormulaFields("WarningName").Text = "'WARNING:'"
                        intF += 1
                        report.DataDefinition.FormulaFields("Warning").Text = "'Certain Design issues exist with the current design. Please refer to the RESULTS printout for details.'"
                    End If
                End If
            End If
        Else    'Packing
            If isPack Then
                ' Packing and meshpad warnings are gated on the intWarnings count, not on
                ' isWarningFlag.
                If intWarnings > 0 Then
                    intF += 1
                    report.DataDefinition.FormulaFields("WarningName").Text = "'WARNINGS:'"
                    iW0 = 0
                    ' Packing uses the same order-number scan as trays, with order numbers 1-7 and
                    ' codes 1-13, and with no cap on the slot number.
                    For iW1 = 1 To 7
                        strWNum = Trim(Str(iW1))
                        For intW = 1 To 13
                            If intWarning(intW) = iW1 Then
                                Select Case intW
                                    Case 1
                                        strWarning1 = msgWarning(0)
                                    Case 2
                                        strWarning1 = msgWarning(1)
                                    Case 3
                                        strWarning1 = msgWarning(2) & " " & msgWarning(3)
                                    Case 4
                                        strWarning1 = "Confirm if the pressure drop is in line with your design criteria."
                                    Case 5
                                        strWarning1 = "The percentage of capacity is above the recommended maximum."
                                    Case 6
                                        strWarning1 = "The % of capacity is too high, please select larger column diameter or different packing type."
                                    Case 7
                                        strWarning1 = "Capacity and pressure drop may be controlled by a system limitation."
                                    Case 8
                                        strWarning1 = "The liquid load is above the maximum recommendation for this type of packing."
                                    Case 9
                                        strWarning1 = "Pressure drop may be controlled by a system limitation."
                                    ' Codes 10 and 11 share the same text.
                                    Case 10, 11
                                        strWarning1 = "Liquid physical properties are outside of the measured data range."
                                    Case 12
                                        strWarning1 = "Packing is operating above flood point so pressure drop cannot be reliably determined."
                                    Case 13
                                        strWarning1 = "The liquid rate is greater than experimental data for this packing. Pressure drop cannot be reliably determined."
                                End Select
                                intF += 1
                                iW0 += 1
                                strW = Trim(Str(iW0))
                                report.DataDefinition.FormulaFields("Warning" & strW).Text = "'" & strWNum & ". " & strWarning1 & "'"
                                ' Code 8 runs on to an unnumbered second line in the next slot.
                                If intW = 8 Then
                                    intF += 1
                                    iW0 += 1
                                    strW = Trim(Str(iW0))
                                    report.DataDefinition.FormulaFields("Warning" & strW).Text = "'   The packing performance may be lower than expected!'"
                                End If
                                intW0 = iW1
                            End If
                        Next intW
                    Next iW1

                    ' A closing contact line always follows the packing list, in the slot after
                    ' the last warning.
                    intF += 1
                    iW0 += 1
                    strW = Trim(Str(iW0))
                    report.DataDefinition.FormulaFields("Warning" & strW).Text = "'Please contact CalvoMex for further details.'"
                End If
            Else  'Meshpad
                If intWarnings > 0 Then
                    intF += 1
                    report.DataDefinition.FormulaFields("WarningName").Text = "'WARNINGS:'"
                    iW0 = 0
                    ' Meshpads use the same scan, with order numbers 1-7 and codes 1-13. Code 4
                    ' adds a capacity line after its numbered line.
                    For iW1 = 1 To 7
                        strWNum = Trim(Str(iW1))
                        For intW = 1 To 13
                            If intWarning(intW) = iW1 Then
                                Select Case intW
                                    Case 1
                                        strWarning1 = msgWarning(0)
                                    Case 2
                                        strWarning1 = msgWarning(1)
                                    Case 3
                                        strWarning1 = msgWarning(2) & " " & msgWarning(3)
                                    Case 4
                                        strWarning1 = "Pressure drop calculations are out of range."
                                    Case 6
                                        strWarning1 = "Mist Eliminator is running at an inoperable condition."
                                    Case 7
                                        strWarning1 = "The velocity exceeds design limit."
                                    Case 8
                                        strWarning1 = "Lioquid load exceeds design limit."
                                    Case 9
                                        strWarning1 = "Pressure drop exceeds design limit."
                                End Select
                                intF += 1
                                iW0 += 1
                                strW = Trim(Str(iW0))
                                report.DataDefinition.FormulaFields("Warning" & strW).Text = "'" & strWNum & ". " & strWarning1 & "'"
                                If intW = 4 Then
                                    intF += 1
                                    iW0 += 1
                                    strW = Trim(Str(iW0))
                                    report.DataDefinition.FormulaFields("Warning" & strW).Text = "'The design selected exceeds normal capacity limits for this type of application.'"
                                End If
                                intW0 = iW1
                            End If
                        Next intW
                    Next iW1

                    ' A closing contact line always follows the meshpad list as well.
                    intF += 1
                    iW0 += 1
                    strW = Trim(Str(iW0))
                    report.DataDefinition.FormulaFields("Warning" & strW).Text = "'Please contact CalvoMex for further details.'"
                End If
            End If
        End If
        ' This footnote explains the asterisk marking derived physical properties and is written
        ' only when isCalculatedFlag is set.
        If isCalculatedFlag Then
            intF += 1
            report.DataDefinition.FormulaFields("Calculated").Text = "'* Calculated from other physical properties.'"
        End If
        ' The PctLoadTitle header is set only when min/max loading is shown.
        If isMinMaxFlag Then
            intF += 1

            report.DataDefinition.FormulaFields("PctLoadTitle").Text = "'(%V/%L)'"
        End If

        intF += 1

        ' strVersionNumber is placed inside the quoted literal as it stands, without doubling
        ' apostrophes.
        report.DataDefinition.FormulaFields("Version").Text = "'OBDEFEN® Software v " & strVersionNumber & "'"

        ' GetSetting reads application settings stored under KGHPCV/Param and returns "" when an
        ' entry is missing. In that case the line reads "Registered To: , ".
        strName = GetSetting("KGHPCV", "Param", "UserName", "")
        strCompany = GetSetting("KGHPCV", "Param", "CompanyName", "")
        intF += 1
        ' Apostrophes are doubled so that a name containing one does not end the quoted formula
        ' literal early.
        report.DataDefinition.FormulaFields("Registration").Text = "'Registered To: " & Replace(strName, "'", "''") & ", " & Replace(strCompany, "'", "''") & "'"


        ' FileName is built from strCompany as it stands after GetName is called with
        ' strActiveFileName. Apostrophes are doubled here too.
        mPackMain.GetName(strActiveFileName, strName, strCompany)
        intF += 1
        report.DataDefinition.FormulaFields("FileName").Text = "'" & Replace(strCompany, "'", "''") & "'"

        ' This counts Footer1. Each later footer line is preceded by its own increment, giving six
        ' counts for six fields.
        intF += 1

        report.DataDefinition.FormulaFields("Footer1").Text = "'The information contained herein is the confidential and proprietary property of CalvoMex, LP and/or its affiliates (""CalvoMex"").'"
        intF += 1
        report.DataDefinition.FormulaFields("Footer2").Text = "'This information and any derivatives thereof are the exclusive property of CalvoMex. This information is believed to be accurate and reliable'"
        intF += 1
        report.DataDefinition.FormulaFields("Footer3").Text = "'but is not to be as implying any warranty or guarantee of performance. The OBDEFEN® Software that generated this report may not be used by'"
        intF += 1
        report.DataDefinition.FormulaFields("Footer4").Text = "'or exported or re-exported to any U.S. embargoed country (currently Cuba, Iran, Syria, Sudan, and North Korea), a national or resident'"
        intF += 1
        ' The doubled apostrophe inside the literal keeps a single apostrophe in the printed
        ' footer.
        report.DataDefinition.FormulaFields("Footer5").Text = "'of such countries, or on the U.S. Treasury Department''s list of Specially Designated Nationals. You are solely responsible for compliance'"
        intF += 1
        report.DataDefinition.FormulaFields("Footer6").Text = "'with U.S. economic and trade sanctions. Refer to the License Agreement for additional information.'"
        ' The page title depends on the mode: trays use output or results by isFinal, and packing
        ' and meshpad each have their own title.
        If isTrays Then
            If isFinal Then
                rptDocumentClass.pageTitle = "TRAY DESIGN OUTPUT REPORT"
            Else
                rptDocumentClass.pageTitle = "TRAY DESIGN RESULTS"
            End If
        Else
            If isPack Then
                rptDocumentClass.pageTitle = "PACKING DESIGN RESULTS"
            Else
                rptDocumentClass.pageTitle = "MESHPAD DESIGN RESULTS"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True as soon as any of loads 0-4 is a valid TRAY load with a spacing below
    ''' SpacingLimitM. For example, with a limit of 0.3 and load 2 valid at 0.25, it returns True at
    ''' iLoad 2. When no load qualifies, it returns False.
    ''' </summary>
    Private Function isSpacingSmall(ByVal SpacingLimitM As Double) As Boolean

        Dim iLoad As Short
        '*** A extremely tight spacing can result in different print out format. ***

        For iLoad = 0 To 4
            ' VB And is not short-circuiting, so TraySpacingM(iLoad) is read even for loads that
            ' are not valid.
            If mLoading.isValidLoad(iLoad, "TRAY") And TraySpacingM(iLoad) < SpacingLimitM Then
                Return True
            End If
        Next iLoad
        Return False

    End Function

    ''' <summary>
    ''' Rows 20-22 of the results grid are filled in order with Turndown, Unit Reference and
    ''' Equation 13, keeping only those that apply, and any rows left over are hidden. The per-load
    ''' value labels are then moved to match.
    ''' </summary>
    Private Sub ResetTrayResFields() ' does it if anything is different from default screen

        Dim iLabel As Short

        ' iUnitRef is the next free row, starting at 20, and it advances past each optional row
        ' that is used.
        Dim iUnitRef As Short = 20

        'reset all units info
        For iLabel = 20 To 22
            ' The units label array is offset by 3, so row 20 pairs with lblUnitsTrayResults(17).
            lblUnitsTrayResults(iLabel - 3).Visible = True
            lblLineName(iLabel).Visible = True
        Next iLabel


        'make adjustments for less than 24 lines on screen
        If isTurndownHere Then
            lblLineName(20).Text = "Turndown"
            iUnitRef = 21
        End If
        If isUnitRefHere Then
            ' The heading changes when the first panel has a positive pctHeavys.
            If TrayStd.FirstPanel.pctHeavys > 0 Then lblLineName(iUnitRef).Text = "Unit Reference (Lt/Hvy)" _
                    Else lblLineName(iUnitRef).Text = "Unit Reference"
            iUnitRef += 1
        End If
        lblLineName(iUnitRef).Text = "Equation 13"
        ' Rows after Equation 13 are hidden together with their units labels. When both optional
        ' rows exist, iUnitRef is 22 and nothing is hidden.
        If iUnitRef < 22 Then
            For iLabel = iUnitRef + 1 To 22
                lblUnitsTrayResults(iLabel - 3).Visible = False
                lblLineName(iLabel).Visible = False
            Next iLabel
        End If

        If mGlobalInfo.isLargeFonts = True Then
            ' The large-font form gets the same layout as the normal form below. Only the form
            ' supplying the reference label positions differs.
            With mfrmTrayResultsXL
                'Adjustments to max screen
                For iLabel = 0 To 4
                    ' Columns 0-4 hold one load each. Their labels take the Top of the fixed
                    ' reference labels lblT320, lblT336 and lblT352, so they stack in the same
                    ' order as the row names.
                    lblTurndown(iLabel).Visible = isTurndownHere
                    lblUnitReference(iLabel).Visible = isUnitRefHere
                    If isTurndownHere Then
                        If isUnitRefHere Then
                            lblUnitReference(iLabel).Top = .lblT336.Top
                            lblEq13Flood(iLabel).Top = .lblT352.Top
                        Else
                            lblEq13Flood(iLabel).Top = .lblT336.Top
                        End If
                    Else
                        If isUnitRefHere Then
                            lblUnitReference(iLabel).Top = .lblT320.Top
                            lblEq13Flood(iLabel).Top = .lblT336.Top
                        Else
                            lblEq13Flood(iLabel).Top = .lblT320.Top
                        End If
                    End If
                Next iLabel

                ' The disclaimer is shown only for sieve trays. BringToFront places it above the
                ' controls it overlaps.
                If isSieveTray() Then
                    .txtDisclaimer.Visible = True
                    .txtDisclaimer.BringToFront()
                Else
                    .txtDisclaimer.Visible = False
                End If
            End With
        Else
            With mfrmTrayResults
                'Adjustments to max screen
                For iLabel = 0 To 4
                    lblTurndown(iLabel).Visible = isTurndownHere
                    lblUnitReference(iLabel).Visible = isUnitRefHere
                    If isTurndownHere Then
                        If isUnitRefHere Then
                            lblUnitReference(iLabel).Top = .lblT336.Top
                            lblEq13Flood(iLabel).Top = .lblT352.Top
                        Else
                            lblEq13Flood(iLabel).Top = .lblT336.Top
                        End If
                    Else
                        If isUnitRefHere Then
                            lblUnitReference(iLabel).Top = .lblT320.Top
                            lblEq13Flood(iLabel).Top = .lblT336.Top
                        Else
                            lblEq13Flood(iLabel).Top = .lblT320.Top
                        End If
                    End If
                Next iLabel

                If isSieveTray() Then
                    .txtDisclaimer.Visible = True
                    .txtDisclaimer.BringToFront()
                Else
                    .txtDisclaimer.Visible = False
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Fills the capacity, pressure drop and absolute pressure drop boxes for the load column
    ''' intLoadIndex from pLoad, styles each box by its warning state, and then sets the
    ''' minimum-rates note.
    ''' </summary>
    Private Sub DisplayHPTResults(ByVal intLoadIndex As Short, ByVal pLoad As TrDZone)

        Dim i As Short
        Dim strResult As String
        Dim isWarning As Boolean
        Dim txtO As System.Windows.Forms.TextBox

        Dim dblFTmp As Double
        Dim dblFMaxTmp As Double

        ' i selects the result: 3 is capacity, 4 is pressure drop, and 5 is absolute pressure
        ' drop.
        For i = 3 To 5
            strResult = "None"
            isWarning = False

            Select Case i
                Case 3
                    strResult = strFloodRange(pLoad, dblFTmp, dblFMaxTmp)
                    ' Only capacity can raise a warning. It fires when dblFTmp divided by
                    ' dblFMaxTmp, as they stand after strFloodRange, exceeds 85.
                    If dblFTmp / dblFMaxTmp > 85 Then isWarning = True
                    txtO = txtCapacityTrayHPT(intLoadIndex)

                Case 4
                    strResult = strHPTPDrop(pLoad)
                    txtO = txtPressureDropTrayHPT(intLoadIndex)

                Case Else
                    strResult = strHPTPDropAbs(pLoad)
                    txtO = txtPressureDropAbsTrayHPT(intLoadIndex)

            End Select
            ' The load's warning button is only switched on here and is never hidden.
            If isWarning Then btnWarningTrayHPT(intLoadIndex).Visible = True

            ' A result of "None" leaves the text box and its styling unchanged.
            If strResult <> "None" Then
                If isWarning Then
                    ' A flagged value is shown in DarkOrchid with the font call given True, and
                    ' its tooltip reads "Value exceeds design limit.".
                    txtO.ForeColor = Color.DarkOrchid
                    FileSupport.SetTextBoxFont(txtO, True)
                    If mGlobalInfo.isLargeFonts = True Then
                        If isWarning Then
                            Me.mfrmTrayHPTResultsXL.ToolTip1.SetToolTip(txtO, "Value exceeds design limit.")
                        Else
                            Me.mfrmTrayHPTResultsXL.ToolTip1.SetToolTip(txtO, "Method failed to calculate.")
                        End If
                    Else
                        If isWarning Then
                            Me.mfrmTrayHPTResults.ToolTip1.SetToolTip(txtO, "Value exceeds design limit.")
                        Else
                            Me.mfrmTrayHPTResults.ToolTip1.SetToolTip(txtO, "Method failed to calculate.")
                        End If
                    End If
                Else
                    ' An unflagged value returns to black, its tooltip is cleared and the font
                    ' call is given False, undoing any earlier warning styling.
                    txtO.ForeColor = Color.Black
                    If mGlobalInfo.isLargeFonts = True Then
                        Me.mfrmTrayHPTResultsXL.ToolTip1.SetToolTip(txtO, "")
                    Else
                        Me.mfrmTrayHPTResults.ToolTip1.SetToolTip(txtO, "")
                    End If
                    FileSupport.SetTextBoxFont(txtO, False)
                End If
                txtO.Text = strResult
            End If
        Next i

        ' The minimum-rates note goes on whichever form the font setting selects.
        If mGlobalInfo.isLargeFonts = True Then
            Me.mfrmTrayHPTResultsXL.lblMinRates.Text = strHPTMinRatesTxt()
        Else
            Me.mfrmTrayHPTResults.lblMinRates.Text = strHPTMinRatesTxt()
        End If


    End Sub

    ''' <summary>
    ''' Builds the approximate minimum-rate range. isUFTrays designs always get 45-55. Otherwise the
    ''' range depends on the pass count, and valve type 25 differs for 1 and 4 passes. For example,
    ''' 4 passes with type 25 gives " Approx. 55-65%, based on the final design rates.". A pass
    ''' count outside 1-4 leaves the range empty.
    ''' </summary>
    Private Function strHPTMinRatesTxt() As String

        Dim strMinDR As String = ""
        With TrayHP
            If .isUFTrays Then
                strMinDR = "45-55"
            Else
                Select Case .intPasses
                    Case 1
                        If .intValveTypeNum = 25 Then strMinDR = "40-50" Else strMinDR = "25-35"
                    Case 2
                        strMinDR = "40-50"
                    Case 3
                        strMinDR = "45-55"
                    Case 4
                        If .intValveTypeNum = 25 Then strMinDR = "55-65" Else strMinDR = "50-60"
                End Select
            End If
            Return " Approx. " & strMinDR & "%, based on the final design rates."
        End With
    End Function
#Region "Unit Help"

    ''' <summary>
    ''' Selects between the two wordings of tray warning code 15.
    ''' </summary>
    Private ReadOnly Property isPreferredVersion() As Boolean
        Get
            Return mGlobalInfo.isKGHPAccess
        End Get
    End Property

    ''' <summary>
    ''' True unless the design is a sieve tray, a VG or VG10 valve, a Bi-Frac tray or a Pro valve.
    ''' </summary>
    Private ReadOnly Property isMaterialHere() As Boolean
        Get

            Dim isHere As Boolean = True
            If isSieveTray() Then isHere = False
            If isVGValveType() Then isHere = False
            If isVG10TypeValve() Then isHere = False
            If isBiFracTrays() Then isHere = False
            If isProValves() Then isHere = False

            Return isHere
        End Get
    End Property

    ''' <summary>
    ''' True for A, T, T0, MV1 and A1 valve types. These are the types that isUnitRefHere,
    ''' isHValveFieldHere and the unit labels build on.
    ''' </summary>
    Private ReadOnly Property isLValveHere() As Boolean
        Get
            Dim isHere As Boolean = False

            If isATypeValve() Then
                isHere = True
            End If
            If isTTypeValve() Or isT0TypeValve() Then
                isHere = True
            End If
            If isMV1TypeValve() Then
                isHere = True
            End If
            If isA1TypeValve() Then
                isHere = True
            End If
            Return isHere

        End Get
    End Property

    ''' <summary>
    ''' The turndown row is dropped for sieve trays, mini valves, Bi-Frac trays and Pro valves, and
    ''' ResetTrayResFields reads this to lay out its rows.
    ''' </summary>
    Private ReadOnly Property isTurndownHere() As Boolean
        Get
            If isSieveTray() = False And TrayStd.isMiniValve = False And isBiFracTrays = False And isProValves = False Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' The unit reference row needs an L-type valve that is not a Pro valve.
    ''' </summary>
    Private ReadOnly Property isUnitRefHere() As Boolean
        Get
            If isLValveHere() And Not isProValves() Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' For L-type valves, this holds when intLUnitGa is 16 or 18, or when it is 14 and the valve is
    ''' not MV1. Any other value gives False.
    ''' </summary>
    Private ReadOnly Property isHValveFieldHere() As Boolean
        Get
            Dim isHere As Boolean = False
            If isLValveHere() Then
                Select Case TrayStd.intLUnitGa
                    Case 14
                        If Not isMV1TypeValve() Then isHere = True
                    Case 16
                        isHere = True
                    Case 18
                        isHere = True
                End Select
            End If

            Return isHere

        End Get
    End Property

    ''' <summary>
    ''' Requires the H-valve field and a positive pctHeavys on the first panel of TrayStd.
    ''' </summary>
    Private ReadOnly Property isHValveHere() As Boolean
        Get
            Dim isHere As Boolean = False
            If isHValveFieldHere Then
                If TrayStd.FirstPanel.pctHeavys > 0 Then
                    isHere = True
                End If
            End If
            Return isHere
        End Get
    End Property

    Private ReadOnly Property isNetRiseHere() As Boolean
        Get
            Dim isHere As Boolean = False
            If isVGValveType() Then isHere = True
            Return isHere
        End Get
    End Property
    ''' <summary>
    ''' True only for A, T and T0 valves, a subset of isLValveHere that leaves out MV1 and A1.
    ''' </summary>
    Private ReadOnly Property isLegLgtHere() As Boolean
        Get
            Dim isHere As Boolean = False
            If isATypeValve() Then isHere = True
            If isTTypeValve() = True Or isT0TypeValve() = True Then isHere = True
            Return isHere
        End Get
    End Property

    ''' <summary>
    ''' A design counts as a sieve tray when its tray type number is 1 or its valve type number is
    ''' 11.
    ''' </summary>
    Private Function isSieveTray() As Boolean
        If TrayStd.intTrayTypeN = 1 Or TrayStd.intValveTypeNum = 11 Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

End Class
