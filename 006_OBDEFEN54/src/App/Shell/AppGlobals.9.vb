Imports CrystalDecisions.CrystalReports.Engine
Imports KGCrystalReport
Imports OBDEFEN54

Namespace App.Shell
Partial Module AppGlobals

    ''' <summary>
    ''' Returns the lblUserID label for a row on the active quotes screen. Indexes 1 to 26 map to
    ''' lblUserID1 to lblUserID26. Every other value, including 0, negatives and anything above 26,
    ''' falls through to lblUserID0, so an out-of-range index never throws. For example, index 27
    ''' and index 0 both return lblUserID0, and the caller cannot tell them apart.
    ''' </summary>
    Private Function GetUserIdLabel(ByVal index As Short) As Label
        ' The flag is read on each call. A label handed out earlier keeps pointing at the screen
        ' that was active then, and toggling the flag later does not move it.
        If _isExpanded Then
            ' Both screens must expose lblUserID0 through lblUserID26 under exactly these names.
            ' Renaming or removing one on either form breaks this lookup.
            With GetQuotesXLView()
                ' With evaluates GetQuotesXLView() a single time, so every Case below reads from
                ' that one form object. Each Case returns straight out of the function, so the
                ' first matching value ends the call and no later Case is tested. For example,
                ' index 14 matches Case 14 and returns lblUserID14 from the expanded form.
                Select Case index
                    Case 1
                        ' The mapping is one to one: the digits after lblUserID equal the index
                        ' for every value from 1 to 26. Index 1 therefore returns lblUserID1, not
                        ' lblUserID0, so row 0 is reached only through Case Else.
                        Return .lblUserID1
                    Case 2
                        Return .lblUserID2
                    Case 3
                        Return .lblUserID3
                    Case 4
                        Return .lblUserID4
                    Case 5
                        Return .lblUserID5
                    Case 6
                        Return .lblUserID6
                    Case 7
                        Return .lblUserID7
                    Case 8
                        Return .lblUserID8
                    Case 9
                        Return .lblUserID9
                    Case 10
                        Return .lblUserID10
                    Case 11
                        Return .lblUserID11
                    Case 12
                        Return .lblUserID12
                    Case 13
                        Return .lblUserID13
                    Case 14
                        Return .lblUserID14
                    Case 15
                        Return .lblUserID15
                    Case 16
                        Return .lblUserID16
                    Case 17
                        Return .lblUserID17
                    Case 18
                        Return .lblUserID18
                    Case 19
                        Return .lblUserID19
                    Case 20
                        Return .lblUserID20
                    Case 21
                        Return .lblUserID21
                    Case 22
                        Return .lblUserID22
                    Case 23
                        Return .lblUserID23
                    Case 24
                        Return .lblUserID24
                    Case 25
                        Return .lblUserID25
                    Case 26
                        ' Case 26 is the highest index with its own label. Passing 27 skips every
                        ' explicit Case and reaches Case Else, so any text a caller writes to the
                        ' returned label lands on row 0 of the expanded screen instead.
                        Return .lblUserID26
                    ' This is the catch-all for row 0 and for any index outside 1 to 26.
                    Case Else
                        ' Because index is a Short, this branch also takes -1, -32768 and 32767,
                        ' and each of them returns the same object as index 0.
                        Return .lblUserID0
                End Select
            End With
        Else
            ' This is the same mapping as the expanded branch, against the standard screen. Keep
            ' the two branches in step when rows are added or removed.
            With GetQuotesView()
                ' GetQuotesView() is likewise evaluated once for the whole Select. The label
                ' returned here belongs to the standard form, so a call with index 3 while
                ' _isExpanded is False and another after it turns True give two different Label
                ' objects, even though both are named lblUserID3.
                Select Case index
                    Case 1
                        Return .lblUserID1
                    Case 2
                        Return .lblUserID2
                    Case 3
                        Return .lblUserID3
                    Case 4
                        Return .lblUserID4
                    Case 5
                        Return .lblUserID5
                    Case 6
                        Return .lblUserID6
                    Case 7
                        Return .lblUserID7
                    Case 8
                        Return .lblUserID8
                    Case 9
                        Return .lblUserID9
                    Case 10
                        Return .lblUserID10
                    Case 11
                        Return .lblUserID11
                    Case 12
                        Return .lblUserID12
                    Case 13
                        Return .lblUserID13
                    Case 14
                        Return .lblUserID14
                    Case 15
                        Return .lblUserID15
                    Case 16
                        Return .lblUserID16
                    Case 17
                        Return .lblUserID17
                    Case 18
                        Return .lblUserID18
                    Case 19
                        Return .lblUserID19
                    Case 20
                        Return .lblUserID20
                    Case 21
                        Return .lblUserID21
                    Case 22
                        Return .lblUserID22
                    Case 23
                        Return .lblUserID23
                    Case 24
                        Return .lblUserID24
                    Case 25
                        Return .lblUserID25
                    Case 26
                        Return .lblUserID26
                    Case Else
                        ' Row 0 on the standard form is the fallback here as well, so both
                        ' branches handle out-of-range input the same way and neither raises an
                        ' error because of the index value.
                        Return .lblUserID0
                End Select
            End With
        End If
    End Function
    ''' <summary>
    ''' Returns the lblCreated label for a row on the active screen, with the same rules as
    ''' GetUserIdLabel. 1 to 26 pick that row and any other value returns lblCreated0. Both screens
    ''' need lblCreated0 to lblCreated26.
    ''' </summary>
    Private Function GetCreatedLabel(ByVal index As Short) As Label
        ' This getter and the column getters after it share one shape: one read of _isExpanded
        ' picks the form, then one Select on index picks the row. A caller that fetches several
        ' columns of one row through separate getters gets each label from whichever form is
        ' active at that call, so they all come from one form only if the flag holds still between
        ' the calls.
        If _isExpanded Then
            With GetQuotesXLView()
                ' Worked case: with _isExpanded True and index 5, the With target is the expanded
                ' form and Case 5 returns its lblCreated5. With index 0 the same path falls
                ' through to Case Else and returns lblCreated0.
                Select Case index
                    Case 1
                        Return .lblCreated1
                    Case 2
                        Return .lblCreated2
                    Case 3
                        Return .lblCreated3
                    Case 4
                        Return .lblCreated4
                    Case 5
                        Return .lblCreated5
                    Case 6
                        Return .lblCreated6
                    Case 7
                        Return .lblCreated7
                    Case 8
                        Return .lblCreated8
                    Case 9
                        Return .lblCreated9
                    Case 10
                        Return .lblCreated10
                    Case 11
                        Return .lblCreated11
                    Case 12
                        Return .lblCreated12
                    Case 13
                        Return .lblCreated13
                    Case 14
                        Return .lblCreated14
                    Case 15
                        Return .lblCreated15
                    Case 16
                        Return .lblCreated16
                    Case 17
                        Return .lblCreated17
                    Case 18
                        Return .lblCreated18
                    Case 19
                        Return .lblCreated19
                    Case 20
                        Return .lblCreated20
                    Case 21
                        Return .lblCreated21
                    Case 22
                        Return .lblCreated22
                    Case 23
                        Return .lblCreated23
                    Case 24
                        Return .lblCreated24
                    Case 25
                        Return .lblCreated25
                    Case 26
                        Return .lblCreated26
                    Case Else
                        ' Row 0's created label is the shared fallback, so a write aimed at an
                        ' index outside 1 to 26 changes what row 0 shows on the expanded screen.
                        Return .lblCreated0
                End Select
            End With
        Else
            ' Standard-form branch of the created getter. Its Case list has to match the expanded
            ' one value for value, or the same index would resolve to different rows depending on
            ' which screen is active.
            With GetQuotesView()
                Select Case index
                    Case 1
                        Return .lblCreated1
                    Case 2
                        Return .lblCreated2
                    Case 3
                        Return .lblCreated3
                    Case 4
                        Return .lblCreated4
                    Case 5
                        Return .lblCreated5
                    Case 6
                        Return .lblCreated6
                    Case 7
                        Return .lblCreated7
                    Case 8
                        Return .lblCreated8
                    Case 9
                        Return .lblCreated9
                    Case 10
                        Return .lblCreated10
                    Case 11
                        Return .lblCreated11
                    Case 12
                        Return .lblCreated12
                    Case 13
                        Return .lblCreated13
                    Case 14
                        Return .lblCreated14
                    Case 15
                        Return .lblCreated15
                    Case 16
                        Return .lblCreated16
                    Case 17
                        Return .lblCreated17
                    Case 18
                        Return .lblCreated18
                    Case 19
                        Return .lblCreated19
                    Case 20
                        Return .lblCreated20
                    Case 21
                        Return .lblCreated21
                    Case 22
                        Return .lblCreated22
                    Case 23
                        Return .lblCreated23
                    Case 24
                        Return .lblCreated24
                    Case 25
                        Return .lblCreated25
                    Case 26
                        Return .lblCreated26
                    Case Else
                        ' The standard form's lblCreated0 is returned for 0 and for every index
                        ' outside 1 to 26.
                        Return .lblCreated0
                End Select
            End With
        End If
    End Function
    ''' <summary>
    ''' Returns the lblModified label for a row on the active screen. 1 to 26 pick that row and
    ''' anything else, including 0 and values above 26, returns lblModified0.
    ''' </summary>
    Private Function GetModifiedLabel(ByVal index As Short) As Label
        ' The index parameter is a Short, which can hold 65,536 values. Only 26 of them, 1 to 26,
        ' select their own modified label; the remaining 65,510, zero among them, all resolve to
        ' lblModified0 on whichever form is active.
        If _isExpanded Then
            With GetQuotesXLView()
                ' Trace for index 20 with the expanded screen active: Case 1 through Case 19 do
                ' not match, Case 20 does, and the expanded form's lblModified20 is returned
                ' without testing Cases 21 to 26.
                Select Case index
                    Case 1
                        Return .lblModified1
                    Case 2
                        Return .lblModified2
                    Case 3
                        Return .lblModified3
                    Case 4
                        Return .lblModified4
                    Case 5
                        Return .lblModified5
                    Case 6
                        Return .lblModified6
                    Case 7
                        Return .lblModified7
                    Case 8
                        Return .lblModified8
                    Case 9
                        Return .lblModified9
                    Case 10
                        Return .lblModified10
                    Case 11
                        Return .lblModified11
                    Case 12
                        Return .lblModified12
                    Case 13
                        Return .lblModified13
                    Case 14
                        Return .lblModified14
                    Case 15
                        Return .lblModified15
                    Case 16
                        Return .lblModified16
                    Case 17
                        Return .lblModified17
                    Case 18
                        Return .lblModified18
                    Case 19
                        Return .lblModified19
                    Case 20
                        Return .lblModified20
                    Case 21
                        Return .lblModified21
                    Case 22
                        Return .lblModified22
                    Case 23
                        Return .lblModified23
                    Case 24
                        Return .lblModified24
                    Case 25
                        Return .lblModified25
                    Case 26
                        Return .lblModified26
                    Case Else
                        ' Case Else returns the expanded form's lblModified0 for 0 and for every
                        ' out-of-range value alike.
                        Return .lblModified0
                End Select
            End With
        Else
            ' No visibility check is made here; the label is taken from whatever form
            ' GetQuotesView returns, whether or not that form is on screen at the time.
            With GetQuotesView()
                Select Case index
                    Case 1
                        Return .lblModified1
                    Case 2
                        Return .lblModified2
                    Case 3
                        Return .lblModified3
                    Case 4
                        Return .lblModified4
                    Case 5
                        Return .lblModified5
                    Case 6
                        Return .lblModified6
                    Case 7
                        Return .lblModified7
                    Case 8
                        Return .lblModified8
                    Case 9
                        Return .lblModified9
                    Case 10
                        Return .lblModified10
                    Case 11
                        Return .lblModified11
                    Case 12
                        Return .lblModified12
                    Case 13
                        Return .lblModified13
                    Case 14
                        Return .lblModified14
                    Case 15
                        Return .lblModified15
                    Case 16
                        Return .lblModified16
                    Case 17
                        Return .lblModified17
                    Case 18
                        Return .lblModified18
                    Case 19
                        Return .lblModified19
                    Case 20
                        Return .lblModified20
                    Case 21
                        Return .lblModified21
                    Case 22
                        Return .lblModified22
                    Case 23
                        Return .lblModified23
                    Case 24
                        Return .lblModified24
                    Case 25
                        Return .lblModified25
                    Case 26
                        Return .lblModified26
                    Case Else
                        ' Same row 0 fallback as the expanded branch above, so both screens agree
                        ' on where a bad index lands.
                        Return .lblModified0
                End Select
            End With
        End If
    End Function
    ''' <summary>
    ''' Returns the lblCustomer label for a row on the active screen. 1 to 26 pick that row and
    ''' anything else returns lblCustomer0. The screen is chosen by _isExpanded at the moment of the
    ''' call.
    ''' </summary>
    Private Function GetCustomerLabel(ByVal index As Short) As Label
        ' The customer getter repeats the pattern. _isExpanded is read once at this If, so a flag
        ' change made after this line cannot switch screens partway through the lookup.
        If _isExpanded Then
            With GetQuotesXLView()
                ' Example: GetCustomerLabel(26) on the expanded screen returns lblCustomer26,
                ' while GetCustomerLabel(27) skips every Case and returns lblCustomer0.
                Select Case index
                    Case 1
                        Return .lblCustomer1
                    Case 2
                        Return .lblCustomer2
                    Case 3
                        Return .lblCustomer3
                    Case 4
                        Return .lblCustomer4
                    Case 5
                        Return .lblCustomer5
                    Case 6
                        Return .lblCustomer6
                    Case 7
                        Return .lblCustomer7
                    Case 8
                        Return .lblCustomer8
                    Case 9
                        Return .lblCustomer9
                    Case 10
                        Return .lblCustomer10
                    Case 11
                        Return .lblCustomer11
                    Case 12
                        Return .lblCustomer12
                    Case 13
                        Return .lblCustomer13
                    Case 14
                        Return .lblCustomer14
                    Case 15
                        Return .lblCustomer15
                    Case 16
                        Return .lblCustomer16
                    Case 17
                        Return .lblCustomer17
                    Case 18
                        Return .lblCustomer18
                    Case 19
                        Return .lblCustomer19
                    Case 20
                        Return .lblCustomer20
                    Case 21
                        Return .lblCustomer21
                    Case 22
                        Return .lblCustomer22
                    Case 23
                        Return .lblCustomer23
                    Case 24
                        Return .lblCustomer24
                    Case 25
                        Return .lblCustomer25
                    Case 26
                        Return .lblCustomer26
                    Case Else
                        ' Row 0's customer label on the expanded form doubles as the catch-all for
                        ' any index not listed above.
                        Return .lblCustomer0
                End Select
            End With
        Else
            ' Standard-form customer lookup. Index 26 returns lblCustomer26 here and index 27
            ' returns lblCustomer0, matching the expanded branch.
            With GetQuotesView()
                Select Case index
                    Case 1
                        Return .lblCustomer1
                    Case 2
                        Return .lblCustomer2
                    Case 3
                        Return .lblCustomer3
                    Case 4
                        Return .lblCustomer4
                    Case 5
                        Return .lblCustomer5
                    Case 6
                        Return .lblCustomer6
                    Case 7
                        Return .lblCustomer7
                    Case 8
                        Return .lblCustomer8
                    Case 9
                        Return .lblCustomer9
                    Case 10
                        Return .lblCustomer10
                    Case 11
                        Return .lblCustomer11
                    Case 12
                        Return .lblCustomer12
                    Case 13
                        Return .lblCustomer13
                    Case 14
                        Return .lblCustomer14
                    Case 15
                        Return .lblCustomer15
                    Case 16
                        Return .lblCustomer16
                    Case 17
                        Return .lblCustomer17
                    Case 18
                        Return .lblCustomer18
                    Case 19
                        Return .lblCustomer19
                    Case 20
                        Return .lblCustomer20
                    Case 21
                        Return .lblCustomer21
                    Case 22
                        Return .lblCustomer22
                    Case 23
                        Return .lblCustomer23
                    Case 24
                        Return .lblCustomer24
                    Case 25
                        Return .lblCustomer25
                    Case 26
                        Return .lblCustomer26
                    Case Else
                        ' Case Else on the standard form returns lblCustomer0, so indexes 0 and 27
                        ' give the same label here too.
                        Return .lblCustomer0
                End Select
            End With
        End If
    End Function
    ''' <summary>
    ''' Returns the lblRevision label for a row on the active screen. 1 to 26 pick that row and
    ''' anything else returns lblRevision0. Both screens must declare all 27 revision labels.
    ''' </summary>
    Private Function GetRevisionLabel(ByVal index As Short) As Label
        ' Revision labels follow the same scheme as the user ID, created, modified and customer
        ' labels, so for a given index and flag value all five getters return the controls with
        ' the same numeric suffix from the same form.
        If _isExpanded Then
            With GetQuotesXLView()
                ' Index 10 on the expanded screen returns lblRevision10 once Cases 1 to 9 have
                ' failed to match.
                Select Case index
                    Case 1
                        Return .lblRevision1
                    Case 2
                        Return .lblRevision2
                    Case 3
                        Return .lblRevision3
                    Case 4
                        Return .lblRevision4
                    Case 5
                        Return .lblRevision5
                    Case 6
                        Return .lblRevision6
                    Case 7
                        Return .lblRevision7
                    Case 8
                        Return .lblRevision8
                    Case 9
                        Return .lblRevision9
                    Case 10
                        Return .lblRevision10
                    Case 11
                        Return .lblRevision11
                    Case 12
                        Return .lblRevision12
                    Case 13
                        Return .lblRevision13
                    Case 14
                        Return .lblRevision14
                    Case 15
                        Return .lblRevision15
                    Case 16
                        Return .lblRevision16
                    Case 17
                        Return .lblRevision17
                    Case 18
                        Return .lblRevision18
                    Case 19
                        Return .lblRevision19
                    Case 20
                        Return .lblRevision20
                    Case 21
                        Return .lblRevision21
                    Case 22
                        Return .lblRevision22
                    Case 23
                        Return .lblRevision23
                    Case 24
                        Return .lblRevision24
                    Case 25
                        Return .lblRevision25
                    Case 26
                        Return .lblRevision26
                    Case Else
                        ' Revision row 0 on the expanded form is the catch-all, exactly as in the
                        ' other four getters.
                        Return .lblRevision0
                End Select
            End With
        Else
            ' Standard-form revision lookup; the form comes from GetQuotesView and the label is
            ' picked by name from that form.
            With GetQuotesView()
                Select Case index
                    Case 1
                        Return .lblRevision1
                    Case 2
                        Return .lblRevision2
                    Case 3
                        Return .lblRevision3
                    Case 4
                        Return .lblRevision4
                    Case 5
                        Return .lblRevision5
                    Case 6
                        Return .lblRevision6
                    Case 7
                        Return .lblRevision7
                    Case 8
                        Return .lblRevision8
                    Case 9
                        Return .lblRevision9
                    Case 10
                        Return .lblRevision10
                    Case 11
                        Return .lblRevision11
                    Case 12
                        Return .lblRevision12
                    Case 13
                        Return .lblRevision13
                    Case 14
                        Return .lblRevision14
                    Case 15
                        Return .lblRevision15
                    Case 16
                        Return .lblRevision16
                    Case 17
                        Return .lblRevision17
                    Case 18
                        Return .lblRevision18
                    Case 19
                        Return .lblRevision19
                    Case 20
                        Return .lblRevision20
                    Case 21
                        Return .lblRevision21
                    Case 22
                        Return .lblRevision22
                    Case 23
                        Return .lblRevision23
                    Case 24
                        Return .lblRevision24
                    Case 25
                        Return .lblRevision25
                    Case 26
                        Return .lblRevision26
                    Case Else
                        ' Like the four getters above, the standard branch ends with row 0 as the
                        ' fallback, so GetRevisionLabel never returns a label from outside the 0
                        ' to 26 set.
                        Return .lblRevision0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Opens a new report viewer on every call and shows it modelessly. Control returns at once
    ''' while the window stays open.
    ''' </summary>
    Public Sub ShowReport(ByVal moduleId As Short, ByVal preview As Boolean)
        ' The module-level reference is replaced on every call. An earlier viewer is not closed
        ' here and stays open on its own.
        mfrmReportViewer = New frmReportViewer()
        ' Relies on the form's control layout: the fifth child of its first control must be the
        ' ToolStrip. If the designer order changes, Controls(4) goes out of range or the cast
        ' throws InvalidCastException.
        Dim mToolStrip As ToolStrip = CType(CType(mfrmReportViewer.Controls(0).Controls(4), ToolStrip), ToolStrip)
        ' Item 0 must be a ToolStripButton or this cast throws. It is removed before the form is
        ' shown, so the user never sees it.
        Dim tsb As ToolStripButton = CType(mToolStrip.Items(0), ToolStripButton)
        ' Removing by reference shifts the remaining items down, so the button that was Items(1)
        ' becomes Items(0). Any later code that addresses this toolbar by position sees the
        ' shortened list.
        mToolStrip.Items.Remove(tsb)

        ' Both values are set before Show, so they are already in place when the form's Load event
        ' runs during its first Show. What they select is up to the form.
        mfrmReportViewer.intModuleID = moduleId
        ' moduleId is handed over as given, with no range check, so 0 or a negative Short reaches
        ' the form unchanged. The two assignments do not depend on each other, but both must stay
        ' ahead of the Show call below.
        mfrmReportViewer.isPreview = preview
        ' The title is read once here. A later change to pageTitle does not retitle a window that
        ' is already open.
        mfrmReportViewer.Text = rptDocumentClass.pageTitle
        ' Show does not block, so anything after this call runs while the viewer is still open.
        mfrmReportViewer.Show()
    End Sub

End Module
End Namespace
