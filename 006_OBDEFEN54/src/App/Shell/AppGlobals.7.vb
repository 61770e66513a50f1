' Builds a per-tower working data file and hands it to the loadings form, and reads header details
' of tower files in a folder into a listing object. BuildAndStartSimulation resolves a tower and
' derives an output file name from the active file name. Only when that file does not yet exist
' does it write a header plus the lines of the active file that belong to the chosen tower and
' case, picked out by a small set of flags. It then makes the new file the active one, creates a
' fresh LoadingsMain, copies global settings into it and initializes it with _mainInitArgument, so
' the file must be complete before that step. ReadTowerFolder fills one slot of vt per matching
' GNT file and reports the count through ie.
Option Strict Off
Option Explicit On

Namespace App.Shell
    Partial Module AppGlobals

        ''' <summary>
        ''' Passed unchanged to InitializeMain at the end of BuildAndStartSimulation.
        ''' </summary>
        Private _mainInitArgument As String
        ''' <summary>
        ''' Source data file that is read line by line; its name minus the last four characters is
        ''' the prefix of every generated file name.
        ''' </summary>
        Private _activeFileName As String

        Public Sub BuildAndStartSimulation(ByVal twr As Short, ByVal tspool As Short)

            Dim twrIndx As Short
            Dim twrRefNum As Short
            Dim spoolNum As Short

            Dim twrName As String
            Dim spoolName As String

            Dim fname As String = ""
            Dim spoolTowerName As String
            Dim lineData As String = ""
            Dim CurrTwrName As String = ""

            Dim doCurrTwr As Boolean
            Dim doCurrLoad As Boolean
            Dim wasNothing As Boolean

            Dim typ1 As Short

            Dim tdir As System.IO.FileStream
            Dim spoolunit As Short

            Dim sweight As Short
            Dim sangle As Short
            Dim moment As Double

            ' twrRefNum comes back through the call and selects the mode: 0 means the case is
            ' picked by the spool number tspool, above 0 means it is picked by the reference
            ' record of that number on the tower.
            twrIndx = FindTowerByNumber((twr), True, twrRefNum)

            ' An unknown tower closes the tower view and nothing is built.
            If twrIndx = 0 Then
                GetTowerView().Hide()
                Exit Sub
            End If

            GetTowerView().Cursor = Cursors.WaitCursor
            If twrRefNum = 0 Then
                ' For example, an active file "JOB.dat" with tower index 5 and spool 3 gives "JOB"
                ' plus resource text, "005", more resource text, "003" and a closing resource
                ' string.
                twrName = Left(_activeFileName, Len(_activeFileName) - 4) & StringTable.ResourceStrings.GetString(33304) & Format(twrIndx, "000") & StringTable.ResourceStrings.GetString(17652) & Format(tspool, "000") & StringTable.ResourceStrings.GetString(33314)
                spoolName = "SP" & Str(tspool)
            Else
                twrName = Left(_activeFileName, Len(_activeFileName) - 4) & StringTable.ResourceStrings.GetString(33304) & Format(twrIndx, "000") & StringTable.ResourceStrings.GetString(33346) & Format(twrRefNum, "000") & StringTable.ResourceStrings.GetString(33314)
                spoolName = _simCase.TowerP(twrIndx).StripperD(twrRefNum).TwrName
            End If

            ' An existing file is reused as it stands, so a stale file is never rebuilt here.
            If (Not _utilities.isFile(twrName)) Then
                spoolTowerName = _simCase.TowerP(twrIndx).TwrName

                ' Creates an empty file on disk and closes it at once, before FileOpen reopens the
                ' same path for output.
                tdir = System.IO.File.Create(twrName)
                Call tdir.Close()

                typ1 = FreeFile()
                Call FileOpen(typ1, twrName, OpenMode.Output)
                Try
                ' Header lines come first, ahead of the unit settings and the filtered data, so
                ' readers of the file see them before the data.
                Call WriteLine(typ1, StringTable.ResourceStrings.GetString(33354) & GetVersionText() & StringTable.ResourceStrings.GetString(33398))
                Call WriteLine(typ1, "[DataUnits_Length_Weight]")
                If twrRefNum = 0 Then
                    Call WriteLine(typ1, "Tower_" & Format(twrIndx, "000") & StringTable.ResourceStrings.GetString(17652) & Format(tspool, "000"))
                Else
                    Call WriteLine(typ1, "Tower_" & Format(twrIndx, "000") & StringTable.ResourceStrings.GetString(33346) & Format(twrRefNum, "000"))
                End If
                Call WriteLine(typ1, StringTable.ResourceStrings.GetString(31064) & spoolTowerName)
                Call WriteLine(typ1, "[Casename] " & spoolName)
                Call WriteLine(typ1, "[DateCreated] " & CStr(Now))
                Call WriteLine(typ1, "[DayCreated] " & CStr(DateAndTime.Day(Today)))
                Call WriteLine(typ1, "[MonthCreated] " & CStr(DateAndTime.Month(Today)))
                Call WriteLine(typ1, "[YearCreated] " & CStr(DateAndTime.Year(Today)))

                Call WriteUnitSettings(typ1)

                ' The active file is opened as a second VB file number while the output file is
                ' still open.
                spoolunit = FreeFile()
                FileOpen(spoolunit, _activeFileName, OpenMode.Input)
                doCurrTwr = False
                doCurrLoad = False
                spoolNum = 1
                ' Reads at most 10 lines to reach the first non-empty one; that line is consumed
                ' here and never reaches the parse loop below.
                Do While Not EOF(spoolunit)
                    lineData = LineInput(spoolunit)
                    If Len(lineData) > 0 Then Exit Do
                    spoolNum = spoolNum + 1
                    If spoolNum > 10 Then Exit Do
                Loop

                spoolNum = 1
                ' The parse loop stops at the end-of-profile marker, at end of file or after 10000
                ' lines, whichever comes first.
                Do While Not EOF(spoolunit)
                    lineData = LineInput(spoolunit)

                    ' Splits a line into its key (fname) and a name value (CurrTwrName); the
                    ' numeric outputs are not used in this method.
                    _utilities.GetLineInfo(lineData, fname, sweight, sangle, moment, CurrTwrName)

                    If fname = "[END_OF_PROFILE]" Then Exit Do
                    Select Case fname
                        ' Each of these keyed lines is copied as the key and name only while
                        ' doCurrLoad is set.
                        Case StringTable.ResourceStrings.GetString(33538),
                             StringTable.ResourceStrings.GetString(33582),
                             StringTable.ResourceStrings.GetString(33594),
                             StringTable.ResourceStrings.GetString(33606),
                             StringTable.ResourceStrings.GetString(33618),
                             StringTable.ResourceStrings.GetString(33630),
                             StringTable.ResourceStrings.GetString(33642),
                             StringTable.ResourceStrings.GetString(33654),
                             StringTable.ResourceStrings.GetString(33666),
                             StringTable.ResourceStrings.GetString(33678),
                             StringTable.ResourceStrings.GetString(33690),
                             StringTable.ResourceStrings.GetString(33702),
                             StringTable.ResourceStrings.GetString(33714)
                            If doCurrLoad Then
                                Call WriteLine(typ1, fname & " " & CurrTwrName)
                            End If
                        ' Each block starts with this record; a separator line is written before
                        ' every block except the first one after a matching case record, which set
                        ' wasNothing.
                        Case StringTable.ResourceStrings.GetString(33550)
                            If doCurrLoad Then
                                If wasNothing Then
                                    wasNothing = False
                                Else
                                    Call WriteLine(typ1, StringTable.ResourceStrings.GetString(33562))
                                End If
                                Call WriteLine(typ1, StringTable.ResourceStrings.GetString(31458) & CurrTwrName)
                            End If
                        ' A tower record first has to match spoolTowerName to set doCurrTwr. In
                        ' reference mode the next tower record, while no load is active, sets
                        ' doCurrLoad when it matches the reference name.
                        Case StringTable.ResourceStrings.GetString(33090)
                            If doCurrTwr And twrRefNum > 0 And Not doCurrLoad Then
                                If CurrTwrName = spoolName Then
                                    doCurrLoad = True
                                Else
                                    doCurrLoad = False
                                End If
                            Else
                                ' A tower record that does not match the tower clears both flags,
                                ' so copying stops when the data moves on to another tower.
                                If CurrTwrName = spoolTowerName Then
                                    doCurrTwr = True
                                Else
                                    doCurrTwr = False
                                    doCurrLoad = False
                                End If
                            End If
                        ' In spool mode a case record under the current tower starts copying when
                        ' its trimmed name equals spoolName, for example "SP 3".
                        Case StringTable.ResourceStrings.GetString(33126)
                            If doCurrTwr And twrRefNum = 0 Then
                                If Trim(CurrTwrName) = spoolName Then
                                    doCurrLoad = True
                                    wasNothing = True
                                Else
                                    doCurrLoad = False
                                End If
                            End If
                    End Select
                    spoolNum = spoolNum + 1
                    If spoolNum > 10000 Then Exit Do
                Loop

                ' The closing separator and end marker are written even when no block was copied.
                Call WriteLine(typ1, StringTable.ResourceStrings.GetString(33562))
                Call WriteLine(typ1, "[END_OF_DATAFILE]")
                Call FileClose(spoolunit)
                Call FileClose(typ1)
                Catch
                    ' On any failure both files are closed and the partly written output is
                    ' deleted, so a later call will rebuild it instead of reusing it. spoolunit is
                    ' still 0 if the failure came before the input file was opened.
                    Call FileClose(typ1)
                    If spoolunit <> 0 Then Call FileClose(spoolunit)
                    System.IO.File.Delete(twrName)
                    Throw
                End Try
            End If

            ' The new file becomes the active one before LoadingsMain is created, and settings are
            ' copied before InitializeMain runs.
            Call SetActiveFileName(twrName)
            Call SetLoadingsMain(New DalroTia.LoadingsMain)
            Call CopyGlobalSettings(GetLoadingsMain().mGlobalInfo)

            ' _isExpanded picks which of the two quote views is currently shown and must be
            ' hidden.
            If (_isExpanded) Then
                Call GetQuotesXLView().Hide()
            Else
                Call GetQuotesView().Hide()
            End If

            Call GetLoadingsMain().InitializeMain(_mainInitArgument)

            GetTowerView().Cursor = Cursors.Default
            Call GetTowerView().Hide()

        End Sub

        ''' <summary>
        ''' Each matching file in folder s takes the next slot of vt, numbered from 0; ie returns
        ''' how many slots were filled.
        ''' </summary>
        Private Sub ReadTowerFolder(ByVal s As String, ByRef vt As AlleRio.clsQinfo, ByRef ie As Short)

            Dim lday As Short
            Dim lmonth As Short
            Dim lyear As Short
            Dim y_year1 As Short
            Dim m_month1 As Short
            Dim d_day1 As Short
            Dim month1 As Short
            Dim day1 As Short

            Dim lineData As String
            Dim desgUser As String = ""
            Dim fname As String = ""
            Dim oldDate As String = ""
            Dim filePath As String

            Dim value As Double

            Dim indx2 As Short
            Dim nl As Short
            Dim i As Short
            Dim lastFile As Short
            Dim filei As Short

            Dim dg As New System.IO.DirectoryInfo(s)

            ' Starts at -1 so the first GNT file lands in slot 0.
            indx2 = -1

            ' Only files whose names begin with "@" are listed, and of those only names ending in
            ' "GNT" in any letter case are read.
            Dim ff() As System.IO.FileInfo = dg.GetFiles("@*")
            lastFile = CShort(ff.Length - 1)
            For i = 0 To lastFile
                filePath = ff(i).FullName
                If (UCase(Right(Trim(filePath), 3)) = "GNT") Then
                    filei = FreeFile()
                    Call FileOpen(filei, filePath, OpenMode.Input)

                    indx2 = indx2 + 1
                    y_year1 = 0
                    m_month1 = 0
                    d_day1 = 0
                    oldDate = ""
                    ' The creation date parts are reset per file so one file's values never carry
                    ' over to the next.
                    With vt
                        .SetTxFileName(indx2, ff(i).Name)
                        .SetEquipType(indx2, "Tower")

                        nl = 1
                        Do While Not EOF(filei)
                            lineData = LineInput(filei)

                            ' Here desgUser receives the line's key and fname its value text;
                            ' month1, day1 and value are not used afterwards.
                            _utilities.GetLineInfo(lineData, desgUser, month1, day1, value, fname)

                            ' Reading stops at either end marker or after 100 lines, so header
                            ' keys must appear near the top of the file.
                            If (desgUser = "[END_OF_PROFILE]" Or desgUser = "[EOP]") Then Exit Do
                            Select Case desgUser
                                Case StringTable.ResourceStrings.GetString(33784),
                                     StringTable.ResourceStrings.GetString(33808)
                                    ' A missing or non-numeric day gives Val of 0, which is raised
                                    ' to 1.
                                    d_day1 = CShort(Val(fname))
                                    If d_day1 < 1 Then
                                        d_day1 = 1
                                    End If

                                Case StringTable.ResourceStrings.GetString(33796),
                                     StringTable.ResourceStrings.GetString(33856)
                                    .DayModified(indx2) = CShort(Val(fname))

                                Case StringTable.ResourceStrings.GetString(33820),
                                     StringTable.ResourceStrings.GetString(33940)
                                    ' The year is raised to at least 1990, so once any year key is
                                    ' read y_year1 is never 0 and the explicit date branch below
                                    ' is used.
                                    y_year1 = CShort(Val(fname))
                                    If y_year1 < 1990 Then
                                        y_year1 = 1990
                                    End If

                                Case StringTable.ResourceStrings.GetString(33832)
                                    ' A coded modification date is split into year, month and day
                                    ' before being stored in this slot.
                                    Call ParseDateCode(fname, lyear, lmonth, lday)
                                    .SetDateModified(indx2, lyear, lmonth, lday)

                                Case StringTable.ResourceStrings.GetString(33090)
                                    .SetTowerName(indx2, fname)

                                Case StringTable.ResourceStrings.GetString(33844),
                                     StringTable.ResourceStrings.GetString(33976)
                                    ' The month is clamped to 1..12; for example "0" becomes 1 and
                                    ' "15" becomes 12.
                                    m_month1 = CShort(Val(fname))
                                    If m_month1 < 1 Then
                                        m_month1 = 1
                                    End If
                                    If (m_month1 > 12) Then m_month1 = 12

                                Case StringTable.ResourceStrings.GetString(33880),
                                     StringTable.ResourceStrings.GetString(33892)
                                    .YearModified(indx2) = CShort(Val(fname))

                                Case "[CUSTOMER]"
                                    Call .SetCustomer(indx2, fname)

                                Case StringTable.ResourceStrings.GetString(33904),
                                     StringTable.ResourceStrings.GetString(33988)
                                    .MonthModified(indx2) = CShort(Val(fname))

                                ' Kept only as a fallback creation date, used when no year key was
                                ' read.
                                Case "[CREATE_DATE]"
                                    oldDate = fname

                                Case "[REVISION]"
                                    Call .SetRevision(indx2, fname)

                                Case "[CONSULTANT]"
                                    Call .SetUserID(indx2, fname)

                                ' This key turns the slot's equipment type from the default
                                ' "Tower" to "SPOOL".
                                Case StringTable.ResourceStrings.GetString(33952)
                                    .SetEquipType(indx2, "SPOOL")

                                Case StringTable.ResourceStrings.GetString(33126)
                                    Call .SetCaseName(indx2, fname)

                            End Select
                            nl = nl + 1
                            If nl > 100 Then Exit Do
                        Loop
                        ' With no year key the creation date is parsed from the [CREATE_DATE]
                        ' text, which stays empty if that key was also missing.
                        If y_year1 = 0 Then
                            Call ParseDateCode(oldDate, d_day1, m_month1, y_year1)
                            Call .SetDateCreated(indx2, d_day1, m_month1, y_year1)
                        Else
                            ' With a year key the day and month keep whatever was read, so a file
                            ' with no day key still stores day 0.
                            .YearCreated(indx2) = y_year1
                            .MonthCreated(indx2) = m_month1
                            .DayCreated(indx2) = d_day1
                        End If
                    End With

                    ' Each file is closed before the next is opened, so the same free file number
                    ' can be reused.
                    Call FileClose(filei)

                End If
            Next i

            ' For example, three GNT files leave indx2 at 2 and ie at 3; a folder with none gives
            ' 0.
            ie = indx2 + 1

        End Sub
    End Module
End Namespace
