' Helpers for one part of the shell module, covering four jobs: splitting an identifier string
' into tower, case and year-like numbers, writing asterisk-prefixed header lines to a file,
' switching the mouse cursor, and looking up numbered labels on a form. The shared _isExpanded
' flag decides whether the cursor and label helpers work on the form from GetQuotesXLView or on
' the one from GetQuotesView. The flag is read on every call, so results follow its value at that
' moment. Both writers expect a VB file number the caller has already opened, and each writes the
' current day, month and year, so calling both repeats those lines.
Namespace App.Shell
	Partial Module AppGlobals

        ''' <summary>
        ''' Splits sVar into a leading field, a second field after the first dash, and a
        ''' four-character date field. It returns the three values through the ByRef parameters, and
        ''' every path assigns all three, so callers need not preset them.
        ''' </summary>
        Private Sub ParseDateCode(ByVal sVar As String, ByRef intTowerNumber As Short, ByRef intCaseNumber As Short, ByRef intDateNumber As Short)
            '***********************************************************************
            'Description:
            '   Handles the twID database field.
            '***********************************************************************
            Dim varTowerNumber As String
            Dim varCaseNumber As String
            Dim varDateNumber As String

            varTowerNumber = ""
            varCaseNumber = ""
            varDateNumber = ""

            ' Strings shorter than five characters, including an empty or Nothing string (Len
            ' gives 0), are not parsed and get the fixed results tower 1, case 1, date 1990.
            If Len(sVar) < 5 Then
                intTowerNumber = 1
                intCaseNumber = 1
                intDateNumber = 1990
            Else
                ' The first two characters are the leading field unless the second one is a dash,
                ' in which case the leading field is a single character.
                varCaseNumber = Microsoft.VisualBasic.Left(sVar, 2)
                If Microsoft.VisualBasic.Right(varCaseNumber, 1) = "-" Then
                    varCaseNumber = Microsoft.VisualBasic.Left(sVar, 1)
                    ' With a one-character leading field the second field starts at position 3:
                    ' Right drops the first two characters and Left keeps the next two. For
                    ' "3-5-2005", Right gives "5-2005" and Left gives "5-".
                    varTowerNumber = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(sVar, Len(sVar) - 2), 2)
                Else
                    ' A two-character leading field plus its dash puts the second field at
                    ' position 4. For "12-25-2004", Right(s, 7) gives "25-2004" and Left gives
                    ' "25".
                    varTowerNumber = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(sVar, Len(sVar) - 3), 2)
                End If
                ' A one-digit second field drags the following dash into the two-character slice,
                ' so "5-" is cut back to "5".
                If Microsoft.VisualBasic.Right(varTowerNumber, 1) = "-" Then
                    varTowerNumber = Microsoft.VisualBasic.Left(varTowerNumber, 1)
                End If

                ' Takes characters 7 to 10 when the string has at least ten characters. For a
                ' shorter string Left returns the whole string, so its last four characters are
                ' used: "3-5-2005" (eight characters) still yields "2005". These positions are
                ' fixed and do not follow the dash checks above.
                varDateNumber = Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(sVar, 10), 4)

                ' The roles of the two fields depend on the second one. For "12-25-2004" the
                ' second field is 25, above 12, so case = 12 and tower = 25. For "3-5-2005" the
                ' second field is 5, so the values swap to case = 5 and tower = 3.
                If Val(varTowerNumber) > 12 Then
                    intCaseNumber = CShort(Val(varCaseNumber))
                    intTowerNumber = CShort(Val(varTowerNumber))
                Else
                    intCaseNumber = CShort(Val(varTowerNumber))
                    intTowerNumber = CShort(Val(varCaseNumber))
                End If
                ' Val reads digits up to the first non-numeric character and returns 0 for text
                ' with no leading number. CShort then raises an OverflowException for any value
                ' outside the Short range.
                intDateNumber = CShort(Val(varDateNumber))
            End If
        End Sub

        ''' <summary>
        ''' Writes an eight-line banner with the version text and today's date. The VB WriteLine
        ''' function wraps each string in double quotes before ending the line, so every line lands
        ''' in the file quoted. FileNum must be a number already opened for output or append.
        ''' </summary>
        Private Sub WriteDateHeader(ByVal FileNum As Short)
            WriteLine(FileNum, "* EVROVEL Tower Version " & GetVersionText() & " ")
            WriteLine(FileNum, "* ")
            WriteLine(FileNum, "*")
            ' Day, Month and Year are written as plain numbers with no zero padding, so the fifth
            ' day prints as 5, not 05.
            WriteLine(FileNum, "*       Day = " & CStr(Day(Today)))
            WriteLine(FileNum, "*     Month = " & CStr(Month(Today)))
            WriteLine(FileNum, "*      Year = " & CStr(Year(Today)))
            WriteLine(FileNum, "*")
            WriteLine(FileNum, "* ")

        End Sub

        ''' <summary>
        ''' Writes the date lines followed by one line per unit category, giving the unit ID
        ''' currently selected for each. It writes none of the version or blank asterisk lines that
        ''' WriteDateHeader produces.
        ''' </summary>
        Private Sub WriteUnitSettings(ByVal FileNum As Short)
            '**********************************************************************
            'Description:
            '	Add in all basic unit IDs.
            '*********************************************************************
            WriteLine(FileNum, "*       Day = " & CStr(Day(Today)))
            WriteLine(FileNum, "*     Month = " & CStr(Month(Today)))
            WriteLine(FileNum, "*      Year = " & CStr(Year(Today)))
            ' Format with "000" pads to at least three digits: 7 becomes "007" and 42 becomes
            ' "042". An ID above 999 prints in full, so the field is only a minimum width.
            ' GetUnitConverter is called again for each line, so the values reflect the
            ' converter's state at write time.
            WriteLine(FileNum, "* MassRate         = " & Format(GetUnitConverter().intCurrentMassRateUnitID, "000"))
            WriteLine(FileNum, "* VapDensity       = " & Format(GetUnitConverter().intCurrentVapDensityUnitID, "000"))
            WriteLine(FileNum, "* VapVolRate       = " & Format(GetUnitConverter().intCurrentVapVolRateUnitID, "000"))
            WriteLine(FileNum, "* LiqVolRate       = " & Format(GetUnitConverter().intCurrentLiqVolRateUnitID, "000"))
            WriteLine(FileNum, "* VapLoad          = " & Format(GetUnitConverter().intCurrentVapLoadUnitID, "000"))
            WriteLine(FileNum, "* LiqLoad          = " & Format(GetUnitConverter().intCurrentLiqLoadUnitID, "000"))
            WriteLine(FileNum, "* VapStdRate       = " & Format(GetUnitConverter().intCurrentVapStdRateUnitID, "000"))
            WriteLine(FileNum, "* MassRatePerArea  = " & Format(GetUnitConverter().intCurrentMassRatePerAreaUnitID, "000"))
            WriteLine(FileNum, "* Temperature      = " & Format(GetUnitConverter().intCurrentTemperatureUnitID, "000"))
            WriteLine(FileNum, "* Pressure         = " & Format(GetUnitConverter().intCurrentPressureUnitID, "000"))
            WriteLine(FileNum, "* Diameter         = " & Format(GetUnitConverter().intCurrentTwrDiaUnitID, "000"))
            WriteLine(FileNum, "* Area             = " & Format(GetUnitConverter().intCurrentAreaUnitID, "000"))
            WriteLine(FileNum, "* Height           = " & Format(GetUnitConverter().intCurrentHeightUnitID, "000"))
            WriteLine(FileNum, "* Length           = " & Format(GetUnitConverter().intCurrentLengthUnitID, "000"))
            WriteLine(FileNum, "* SmallDim         = " & Format(GetUnitConverter().intCurrentSmallDimUnitID, "000"))
            WriteLine(FileNum, "* Velocity         = " & Format(GetUnitConverter().intCurrentVelocityUnitID, "000"))
            WriteLine(FileNum, "* C-Factor         = " & Format(GetUnitConverter().intCurrentCFactorUnitID, "000"))
            WriteLine(FileNum, "* F-Factor         = " & Format(GetUnitConverter().intCurrentFFactorUnitID, "000"))
            ' Trays and packing have separate pressure-drop unit IDs, and there is a third line
            ' for the absolute pressure drop. Each is written on its own so all three settings are
            ' kept.
            WriteLine(FileNum, "* PDropT           = " & Format(GetUnitConverter().intCurrentPDropTrayUnitID, "000"))
            WriteLine(FileNum, "* PDropP           = " & Format(GetUnitConverter().intCurrentPDropPackUnitID, "000"))
            WriteLine(FileNum, "* PDropAbs         = " & Format(GetUnitConverter().intCurrentPDropAbsUnitID, "000"))
            WriteLine(FileNum, "* WeirLoad         = " & Format(GetUnitConverter().intCurrentWeirLoadUnitID, "000"))
            WriteLine(FileNum, "* Enthalpy         = " & Format(GetUnitConverter().intCurrentEnthalpyUnitID, "000"))

        End Sub


        ''' <summary>
        ''' Changes the cursor only on the form chosen by _isExpanded and leaves the other form
        ''' alone. Keep _isExpanded unchanged until ShowDefaultCursor runs; otherwise the reset goes
        ''' to the other form and the wait cursor stays where it was set.
        ''' </summary>
        Private Sub ShowWaitCursor()
            '***********************************************************************
            'Description:
            '   The ShowWaitCursor and ShowDefaultCursor subroutines handle the
            '   switching of the mouse cursor between default and wait.
            '***********************************************************************

            If _isExpanded Then
                GetQuotesXLView().Cursor = System.Windows.Forms.Cursors.WaitCursor
            Else
                GetQuotesView().Cursor = System.Windows.Forms.Cursors.WaitCursor
            End If

        End Sub

        ''' <summary>
        ''' Mirrors ShowWaitCursor with the same form choice. Calling it when no wait cursor is
        ''' showing simply sets Default again.
        ''' </summary>
        Private Sub ShowDefaultCursor()
            '***********************************************************************
            'Description:
            '   The ShowWaitCursor and ShowDefaultCursor subroutines handle the
            '   switching of the mouse cursor between default and wait.
            '***********************************************************************

            If _isExpanded Then
                GetQuotesXLView().Cursor = System.Windows.Forms.Cursors.Default
            Else
                GetQuotesView().Cursor = System.Windows.Forms.Cursors.Default
            End If

        End Sub

        ''' <summary>
        ''' GetSetting reads from the current user's VB program-settings area in the registry. The
        ''' "" default means a missing key comes back as Val("") = 0. Leading digits are kept
        ''' ("15abc" gives 15), and a number outside the Short range makes CShort throw.
        ''' </summary>
        Private Function ReadSettingAsShort(ByVal sSelection As String) As Short
            '**********************************************************************
            'Description:
            '    Reads a value from the "Tower Selection" registry section.
            '**********************************************************************
            ReadSettingAsShort = CShort(Val(GetSetting("ExampleVendor", "Tower Selection", sSelection, "")))
        End Function

        ''' <summary>
        ''' Maps indexes 1 through 26 to the label with the same number on the active form. Any
        ''' other value, including 0, negatives and 27 or more, falls through to lblTower0, so a bad
        ''' index never throws and quietly returns label 0 instead. Both forms must declare
        ''' lblTower0 through lblTower26 for this to compile.
        ''' </summary>
        Private Function GetTowerLabel(ByVal i As Short) As System.Windows.Forms.Label
            '***********************************************************************
            'Description:
            '   The GetTowerLabel function returns the respective form's
            '   tower label.
            '***********************************************************************
            If _isExpanded Then
                ' The label comes from the form chosen at call time. A reference kept by the
                ' caller still points to that form even if _isExpanded changes later.
                With GetQuotesXLView()
                    Select Case i
                        Case 1
                            GetTowerLabel = .lblTower1
                        Case 2
                            GetTowerLabel = .lblTower2
                        Case 3
                            GetTowerLabel = .lblTower3
                        Case 4
                            GetTowerLabel = .lblTower4
                        Case 5
                            GetTowerLabel = .lblTower5
                        Case 6
                            GetTowerLabel = .lblTower6
                        Case 7
                            GetTowerLabel = .lblTower7
                        Case 8
                            GetTowerLabel = .lblTower8
                        Case 9
                            GetTowerLabel = .lblTower9
                        Case 10
                            GetTowerLabel = .lblTower10
                        Case 11
                            GetTowerLabel = .lblTower11
                        Case 12
                            GetTowerLabel = .lblTower12
                        Case 13
                            GetTowerLabel = .lblTower13
                        Case 14
                            GetTowerLabel = .lblTower14
                        Case 15
                            GetTowerLabel = .lblTower15
                        Case 16
                            GetTowerLabel = .lblTower16
                        Case 17
                            GetTowerLabel = .lblTower17
                        Case 18
                            GetTowerLabel = .lblTower18
                        Case 19
                            GetTowerLabel = .lblTower19
                        Case 20
                            GetTowerLabel = .lblTower20
                        Case 21
                            GetTowerLabel = .lblTower21
                        Case 22
                            GetTowerLabel = .lblTower22
                        Case 23
                            GetTowerLabel = .lblTower23
                        Case 24
                            GetTowerLabel = .lblTower24
                        Case 25
                            GetTowerLabel = .lblTower25
                        Case 26
                            GetTowerLabel = .lblTower26
                        ' For example, i = 27 or i = -1 lands here and returns lblTower0.
                        Case Else
                            GetTowerLabel = .lblTower0
                    End Select
                End With
            Else
                ' This branch repeats the mapping for the non-expanded form, so any label added to
                ' one list must also be added to the other to keep the two forms in step.
                With GetQuotesView()
                    Select Case i
                        Case 1
                            GetTowerLabel = .lblTower1
                        Case 2
                            GetTowerLabel = .lblTower2
                        Case 3
                            GetTowerLabel = .lblTower3
                        Case 4
                            GetTowerLabel = .lblTower4
                        Case 5
                            GetTowerLabel = .lblTower5
                        Case 6
                            GetTowerLabel = .lblTower6
                        Case 7
                            GetTowerLabel = .lblTower7
                        Case 8
                            GetTowerLabel = .lblTower8
                        Case 9
                            GetTowerLabel = .lblTower9
                        Case 10
                            GetTowerLabel = .lblTower10
                        Case 11
                            GetTowerLabel = .lblTower11
                        Case 12
                            GetTowerLabel = .lblTower12
                        Case 13
                            GetTowerLabel = .lblTower13
                        Case 14
                            GetTowerLabel = .lblTower14
                        Case 15
                            GetTowerLabel = .lblTower15
                        Case 16
                            GetTowerLabel = .lblTower16
                        Case 17
                            GetTowerLabel = .lblTower17
                        Case 18
                            GetTowerLabel = .lblTower18
                        Case 19
                            GetTowerLabel = .lblTower19
                        Case 20
                            GetTowerLabel = .lblTower20
                        Case 21
                            GetTowerLabel = .lblTower21
                        Case 22
                            GetTowerLabel = .lblTower22
                        Case 23
                            GetTowerLabel = .lblTower23
                        Case 24
                            GetTowerLabel = .lblTower24
                        Case 25
                            GetTowerLabel = .lblTower25
                        Case 26
                            GetTowerLabel = .lblTower26
                        Case Else
                            GetTowerLabel = .lblTower0
                    End Select
                End With
            End If

        End Function

        ''' <summary>
        ''' Uses the same index rule as GetTowerLabel on the case labels: 1 through 26 pick the
        ''' matching lblCase, and every other value returns lblCase0. The form is again chosen by
        ''' _isExpanded at call time.
        ''' </summary>
        Private Function GetCaseLabel(ByVal i As Short) As System.Windows.Forms.Label
            '***********************************************************************
            'Description:
            '   The GetCaseLabel function returns the respective form's
            '   case label.
            '***********************************************************************
            If _isExpanded Then
                With GetQuotesXLView()
                    Select Case i
                        Case 1
                            GetCaseLabel = .lblCase1
                        Case 2
                            GetCaseLabel = .lblCase2
                        Case 3
                            GetCaseLabel = .lblCase3
                        Case 4
                            GetCaseLabel = .lblCase4
                        Case 5
                            GetCaseLabel = .lblCase5
                        Case 6
                            GetCaseLabel = .lblCase6
                        Case 7
                            GetCaseLabel = .lblCase7
                        Case 8
                            GetCaseLabel = .lblCase8
                        Case 9
                            GetCaseLabel = .lblCase9
                        Case 10
                            GetCaseLabel = .lblCase10
                        Case 11
                            GetCaseLabel = .lblCase11
                        Case 12
                            GetCaseLabel = .lblCase12
                        Case 13
                            GetCaseLabel = .lblCase13
                        Case 14
                            GetCaseLabel = .lblCase14
                        Case 15
                            GetCaseLabel = .lblCase15
                        Case 16
                            GetCaseLabel = .lblCase16
                        Case 17
                            GetCaseLabel = .lblCase17
                        Case 18
                            GetCaseLabel = .lblCase18
                        Case 19
                            GetCaseLabel = .lblCase19
                        Case 20
                            GetCaseLabel = .lblCase20
                        Case 21
                            GetCaseLabel = .lblCase21
                        Case 22
                            GetCaseLabel = .lblCase22
                        Case 23
                            GetCaseLabel = .lblCase23
                        Case 24
                            GetCaseLabel = .lblCase24
                        Case 25
                            GetCaseLabel = .lblCase25
                        Case 26
                            GetCaseLabel = .lblCase26
                        ' Indexes outside 1 to 26 give lblCase0 here rather than raising an error.
                        Case Else
                            GetCaseLabel = .lblCase0
                    End Select
                End With
            Else
                ' The non-expanded form must expose the same lblCase0 through lblCase26 as the
                ' expanded one, because both branches name the same members.
                With GetQuotesView()
                    Select Case i
                        Case 1
                            GetCaseLabel = .lblCase1
                        Case 2
                            GetCaseLabel = .lblCase2
                        Case 3
                            GetCaseLabel = .lblCase3
                        Case 4
                            GetCaseLabel = .lblCase4
                        Case 5
                            GetCaseLabel = .lblCase5
                        Case 6
                            GetCaseLabel = .lblCase6
                        Case 7
                            GetCaseLabel = .lblCase7
                        Case 8
                            GetCaseLabel = .lblCase8
                        Case 9
                            GetCaseLabel = .lblCase9
                        Case 10
                            GetCaseLabel = .lblCase10
                        Case 11
                            GetCaseLabel = .lblCase11
                        Case 12
                            GetCaseLabel = .lblCase12
                        Case 13
                            GetCaseLabel = .lblCase13
                        Case 14
                            GetCaseLabel = .lblCase14
                        Case 15
                            GetCaseLabel = .lblCase15
                        Case 16
                            GetCaseLabel = .lblCase16
                        Case 17
                            GetCaseLabel = .lblCase17
                        Case 18
                            GetCaseLabel = .lblCase18
                        Case 19
                            GetCaseLabel = .lblCase19
                        Case 20
                            GetCaseLabel = .lblCase20
                        Case 21
                            GetCaseLabel = .lblCase21
                        Case 22
                            GetCaseLabel = .lblCase22
                        Case 23
                            GetCaseLabel = .lblCase23
                        Case 24
                            GetCaseLabel = .lblCase24
                        Case 25
                            GetCaseLabel = .lblCase25
                        Case 26
                            GetCaseLabel = .lblCase26
                        Case Else
                            GetCaseLabel = .lblCase0
                    End Select
                End With
            End If

        End Function

        ''' <summary>
        ''' Same rule for the file labels: 1 through 26 pick the matching lblFile, anything else
        ''' returns lblFile0, and _isExpanded picks the form.
        ''' </summary>
        Private Function GetFileLabel(ByVal i As Short) As System.Windows.Forms.Label
            '***********************************************************************
            'Description:
            '   The GetFileLabel function returns the respective form's
            '   file label.
            '***********************************************************************
            If _isExpanded Then
                With GetQuotesXLView()
                    Select Case i
                        Case 1
                            GetFileLabel = .lblFile1
                        Case 2
                            GetFileLabel = .lblFile2
                        Case 3
                            GetFileLabel = .lblFile3
                        Case 4
                            GetFileLabel = .lblFile4
                        Case 5
                            GetFileLabel = .lblFile5
                        Case 6
                            GetFileLabel = .lblFile6
                        Case 7
                            GetFileLabel = .lblFile7
                        Case 8
                            GetFileLabel = .lblFile8
                        Case 9
                            GetFileLabel = .lblFile9
                        Case 10
                            GetFileLabel = .lblFile10
                        Case 11
                            GetFileLabel = .lblFile11
                        Case 12
                            GetFileLabel = .lblFile12
                        Case 13
                            GetFileLabel = .lblFile13
                        Case 14
                            GetFileLabel = .lblFile14
                        Case 15
                            GetFileLabel = .lblFile15
                        Case 16
                            GetFileLabel = .lblFile16
                        Case 17
                            GetFileLabel = .lblFile17
                        Case 18
                            GetFileLabel = .lblFile18
                        Case 19
                            GetFileLabel = .lblFile19
                        Case 20
                            GetFileLabel = .lblFile20
                        Case 21
                            GetFileLabel = .lblFile21
                        Case 22
                            GetFileLabel = .lblFile22
                        Case 23
                            GetFileLabel = .lblFile23
                        Case 24
                            GetFileLabel = .lblFile24
                        Case 25
                            GetFileLabel = .lblFile25
                        Case 26
                            GetFileLabel = .lblFile26
                        ' An index of 0, a negative, or 27 and above all resolve to lblFile0.
                        Case Else
                            GetFileLabel = .lblFile0
                    End Select
                End With
            Else
                ' Mirrors the expanded branch, so a change to the label range must be made in both
                ' Select blocks.
                With GetQuotesView()
                    Select Case i
                        Case 1
                            GetFileLabel = .lblFile1
                        Case 2
                            GetFileLabel = .lblFile2
                        Case 3
                            GetFileLabel = .lblFile3
                        Case 4
                            GetFileLabel = .lblFile4
                        Case 5
                            GetFileLabel = .lblFile5
                        Case 6
                            GetFileLabel = .lblFile6
                        Case 7
                            GetFileLabel = .lblFile7
                        Case 8
                            GetFileLabel = .lblFile8
                        Case 9
                            GetFileLabel = .lblFile9
                        Case 10
                            GetFileLabel = .lblFile10
                        Case 11
                            GetFileLabel = .lblFile11
                        Case 12
                            GetFileLabel = .lblFile12
                        Case 13
                            GetFileLabel = .lblFile13
                        Case 14
                            GetFileLabel = .lblFile14
                        Case 15
                            GetFileLabel = .lblFile15
                        Case 16
                            GetFileLabel = .lblFile16
                        Case 17
                            GetFileLabel = .lblFile17
                        Case 18
                            GetFileLabel = .lblFile18
                        Case 19
                            GetFileLabel = .lblFile19
                        Case 20
                            GetFileLabel = .lblFile20
                        Case 21
                            GetFileLabel = .lblFile21
                        Case 22
                            GetFileLabel = .lblFile22
                        Case 23
                            GetFileLabel = .lblFile23
                        Case 24
                            GetFileLabel = .lblFile24
                        Case 25
                            GetFileLabel = .lblFile25
                        Case 26
                            GetFileLabel = .lblFile26
                        Case Else
                            GetFileLabel = .lblFile0
                    End Select
                End With
            End If

        End Function
    End Module
End Namespace
