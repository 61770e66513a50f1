' Maps small integer indices to specific controls, tests mesh design results against fixed limits,
' and runs the mesh area estimate. Each control lookup reads mGlobalInfo.isLargeFonts and reads
' from either mfrmTrayDesignXL or mfrmTrayDesign, so callers get the control on the form that
' matches the font setting. Any index without its own case falls through to the control numbered 0
' (or the highest-numbered one, for a few lookups). The area estimate starts when either mesh form
' raises CalculateArea, which builds mAreaCalc. It ends in the AreaExit handler, which may save
' edits into mLoading, sets isLoadChange, refreshes the zones and puts focus back on the screen's
' mesh area box.
Option Strict Off
Option Explicit On

Imports System.Math
Imports KGKOYSupport
Imports KGGasDensity
Imports UnitConversion
Imports CrystalDecisions.CrystalReports.Engine
Imports EvviVio
Imports BraveLix
Imports KGTrayCalcDesign
Imports KGTrayObjects
Imports AlleVan
Imports BraveLix.PSDDrawingModule
Imports QuanoTro
Imports QualaNex
Imports AlleRio

Partial Public Class LoadingsMain

#Region "Modular Variables and Form Definitions"
    'Controller classes used by the module.
    'loadings data base.  Note the WithEvents statement.  This allows user information
    'and status changes to be returned to the calling program.
    Public Delegate Sub SelectPrinterEventHandler()


    ''' <summary>
    ''' The help and report handler signatures take Short identifiers; with Option Strict Off, an
    ''' Integer argument narrows to Short implicitly and throws an overflow exception at run time if
    ''' it exceeds the Short range.
    ''' </summary>
    Public Delegate Sub ActivateHelpEventHandler(intCode As Short, intHelpIndex As Short)
    ''' <summary>
    ''' isPreview lets one report request signature serve both on-screen preview and direct output,
    ''' leaving the choice to whoever handles the event.
    ''' </summary>
    Public Delegate Sub ActivateReportEventHandler(intModuleID As Short, isPreview As Boolean)
    Public Delegate Sub ModuleReturnEventHandler(intModuleID As Short, intModuleActivate As Short, strFileName As String)
    'Returns file save notifications to the calling program.  intModuleID is the
    'identification # for this particular module, while intModuleActivate is the ID
    'for a calling module activated from this one.
    Public Delegate Sub RefreshQuotesEventHandler(strFileName As String)
#End Region

#Region "Control Indexing Functions"

    'Returns the note label for the given index on the design selections form.
    Private Function lblNote(intIndex As Short) As Label
        ' Only 1 through 4 are matched explicitly; every other value, including 0, negatives and 5
        ' or more, returns lblNote5. For example, lblNote(0) and lblNote(9) both give lblNote5, so
        ' a bad index never throws here but silently targets the fifth note.
        With mfrmOpt
            Select Case intIndex
                Case 4 : lblNote = .lblNote4
                Case 3 : lblNote = .lblNote3
                Case 2 : lblNote = .lblNote2
                Case 1 : lblNote = .lblNote1
                Case Else : lblNote = .lblNote5
            End Select
        End With
    End Function

    'Returns the limits text box for the given index on the design selections form.
    Private Function txtLimits(intIndex As Short) As TextBox
        ' Indices 1 and 2 select their own boxes, and any other value selects txtLimits0. So
        ' txtLimits(3) returns the same box as txtLimits(0), and an out-of-range caller overwrites
        ' the first limits field instead of failing.
        With mfrmOpt
            Select Case intIndex
                Case 2 : txtLimits = .txtLimits2
                Case 1 : txtLimits = .txtLimits1
                Case Else : txtLimits = .txtLimits0
            End Select
        End With
    End Function

    'Returns the valve type button for the given index on the active tray design form.
    Private Function btnValveType(intIndex As Short) As Button
        ' The large-font flag picks which of the two tray design forms is read. Only the matching
        ' form needs to exist: the With block dereferences that form's fields, and a form
        ' reference of Nothing would raise NullReferenceException on the first member access.
        ' Indices 0 through 6 map directly; any other value, such as 8 or -1, returns
        ' btnValveType7.
        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayDesignXL
                Select Case intIndex
                    Case 0 : btnValveType = .btnValveType0
                    Case 1 : btnValveType = .btnValveType1
                    Case 2 : btnValveType = .btnValveType2
                    Case 3 : btnValveType = .btnValveType3
                    Case 4 : btnValveType = .btnValveType4
                    Case 5 : btnValveType = .btnValveType5
                    Case 6 : btnValveType = .btnValveType6
                    Case Else : btnValveType = .btnValveType7
                End Select
            End With
        Else
            ' This branch repeats the large-font branch control for control. Any case added,
            ' removed or renumbered in one branch has to be mirrored here, or the two font modes
            ' will address different buttons for the same index.
            With mfrmTrayDesign
                Select Case intIndex
                    Case 0 : btnValveType = .btnValveType0
                    Case 1 : btnValveType = .btnValveType1
                    Case 2 : btnValveType = .btnValveType2
                    Case 3 : btnValveType = .btnValveType3
                    Case 4 : btnValveType = .btnValveType4
                    Case 5 : btnValveType = .btnValveType5
                    Case 6 : btnValveType = .btnValveType6
                    Case Else : btnValveType = .btnValveType7
                End Select
            End With
        End If
    End Function

    'Returns the tray number label for the given index on the active tray design form.
    Private Function lblTrayNum(intIndex As Short) As Label
        ' Indices 1 through 4 map to their own labels, and everything else, including 0 and values
        ' of 5 or more, returns lblTrayNum0.
        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayDesignXL
                Select Case intIndex
                    Case 4 : lblTrayNum = .lblTrayNum4
                    Case 3 : lblTrayNum = .lblTrayNum3
                    Case 2 : lblTrayNum = .lblTrayNum2
                    Case 1 : lblTrayNum = .lblTrayNum1
                    Case Else : lblTrayNum = .lblTrayNum0
                End Select
            End With
        Else
            ' This mirrors the large-font mapping for the standard form; both branches must keep
            ' the same index-to-label pairing.
            With mfrmTrayDesign
                Select Case intIndex
                    Case 4 : lblTrayNum = .lblTrayNum4
                    Case 3 : lblTrayNum = .lblTrayNum3
                    Case 2 : lblTrayNum = .lblTrayNum2
                    Case 1 : lblTrayNum = .lblTrayNum1
                    Case Else : lblTrayNum = .lblTrayNum0
                End Select
            End With
        End If
    End Function

    'Returns the loading label for the given index on the active tray design form.
    Private Function lblLoad(intIndex As Short) As Label
        ' Indices 1 through 4 map directly and all other values return lblLoad0. This keeps the
        ' loading labels on the same 0 to 4 numbering as the tray number labels, so one index can
        ' address a tray's number and its load together.
        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayDesignXL
                Select Case intIndex
                    Case 4 : lblLoad = .lblLoad4
                    Case 3 : lblLoad = .lblLoad3
                    Case 2 : lblLoad = .lblLoad2
                    Case 1 : lblLoad = .lblLoad1
                    Case Else : lblLoad = .lblLoad0
                End Select
            End With
        Else
            ' The standard-form branch keeps the same mapping as the large-font branch above.
            With mfrmTrayDesign
                Select Case intIndex
                    Case 4 : lblLoad = .lblLoad4
                    Case 3 : lblLoad = .lblLoad3
                    Case 2 : lblLoad = .lblLoad2
                    Case 1 : lblLoad = .lblLoad1
                    Case Else : lblLoad = .lblLoad0
                End Select
            End With
        End If
    End Function

    'Returns the downcomer label for the given index on the active tray design form.
    Private Function lblDcm(intIndex As Short) As Label
        ' There are twenty-five labels, numbered 0 through 24. Any value outside that range, for
        ' example 25 or -3, returns lblDcm0 rather than raising an error, so a loop that overruns
        ' its bound keeps rewriting the first label.
        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayDesignXL
                Select Case intIndex
                    Case 24 : lblDcm = .lblDcm24
                    Case 23 : lblDcm = .lblDcm23
                    Case 22 : lblDcm = .lblDcm22
                    Case 21 : lblDcm = .lblDcm21
                    Case 20 : lblDcm = .lblDcm20
                    Case 19 : lblDcm = .lblDcm19
                    Case 18 : lblDcm = .lblDcm18
                    Case 17 : lblDcm = .lblDcm17
                    Case 16 : lblDcm = .lblDcm16
                    Case 15 : lblDcm = .lblDcm15
                    Case 14 : lblDcm = .lblDcm14
                    Case 13 : lblDcm = .lblDcm13
                    Case 12 : lblDcm = .lblDcm12
                    Case 11 : lblDcm = .lblDcm11
                    Case 10 : lblDcm = .lblDcm10
                    Case 9 : lblDcm = .lblDcm9
                    Case 8 : lblDcm = .lblDcm8
                    Case 7 : lblDcm = .lblDcm7
                    Case 6 : lblDcm = .lblDcm6
                    Case 5 : lblDcm = .lblDcm5
                    Case 4 : lblDcm = .lblDcm4
                    Case 3 : lblDcm = .lblDcm3
                    Case 2 : lblDcm = .lblDcm2
                    Case 1 : lblDcm = .lblDcm1
                    Case Else : lblDcm = .lblDcm0
                End Select
            End With
        Else
            ' The standard-form mapping must stay identical to the large-font one so that index n
            ' means the same downcomer label in either font mode.
            With mfrmTrayDesign
                Select Case intIndex
                    Case 24 : lblDcm = .lblDcm24
                    Case 23 : lblDcm = .lblDcm23
                    Case 22 : lblDcm = .lblDcm22
                    Case 21 : lblDcm = .lblDcm21
                    Case 20 : lblDcm = .lblDcm20
                    Case 19 : lblDcm = .lblDcm19
                    Case 18 : lblDcm = .lblDcm18
                    Case 17 : lblDcm = .lblDcm17
                    Case 16 : lblDcm = .lblDcm16
                    Case 15 : lblDcm = .lblDcm15
                    Case 14 : lblDcm = .lblDcm14
                    Case 13 : lblDcm = .lblDcm13
                    Case 12 : lblDcm = .lblDcm12
                    Case 11 : lblDcm = .lblDcm11
                    Case 10 : lblDcm = .lblDcm10
                    Case 9 : lblDcm = .lblDcm9
                    Case 8 : lblDcm = .lblDcm8
                    Case 7 : lblDcm = .lblDcm7
                    Case 6 : lblDcm = .lblDcm6
                    Case 5 : lblDcm = .lblDcm5
                    Case 4 : lblDcm = .lblDcm4
                    Case 3 : lblDcm = .lblDcm3
                    Case 2 : lblDcm = .lblDcm2
                    Case 1 : lblDcm = .lblDcm1
                    Case Else : lblDcm = .lblDcm0
                End Select
            End With
        End If
    End Function

    'Returns the downcomer units label for the given index on the active tray design form.
    Private Function lblDcmUnits(intIndex As Short) As Label
        ' This uses the same 0 to 24 numbering as lblDcm, so lblDcm(n) and lblDcmUnits(n) give a
        ' value label and its units label that belong together. Values outside 0 to 24 return
        ' lblDcmUnits0.
        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayDesignXL
                Select Case intIndex
                    Case 24 : lblDcmUnits = .lblDcmUnits24
                    Case 23 : lblDcmUnits = .lblDcmUnits23
                    Case 22 : lblDcmUnits = .lblDcmUnits22
                    Case 21 : lblDcmUnits = .lblDcmUnits21
                    Case 20 : lblDcmUnits = .lblDcmUnits20
                    Case 19 : lblDcmUnits = .lblDcmUnits19
                    Case 18 : lblDcmUnits = .lblDcmUnits18
                    Case 17 : lblDcmUnits = .lblDcmUnits17
                    Case 16 : lblDcmUnits = .lblDcmUnits16
                    Case 15 : lblDcmUnits = .lblDcmUnits15
                    Case 14 : lblDcmUnits = .lblDcmUnits14
                    Case 13 : lblDcmUnits = .lblDcmUnits13
                    Case 12 : lblDcmUnits = .lblDcmUnits12
                    Case 11 : lblDcmUnits = .lblDcmUnits11
                    Case 10 : lblDcmUnits = .lblDcmUnits10
                    Case 9 : lblDcmUnits = .lblDcmUnits9
                    Case 8 : lblDcmUnits = .lblDcmUnits8
                    Case 7 : lblDcmUnits = .lblDcmUnits7
                    Case 6 : lblDcmUnits = .lblDcmUnits6
                    Case 5 : lblDcmUnits = .lblDcmUnits5
                    Case 4 : lblDcmUnits = .lblDcmUnits4
                    Case 3 : lblDcmUnits = .lblDcmUnits3
                    Case 2 : lblDcmUnits = .lblDcmUnits2
                    Case 1 : lblDcmUnits = .lblDcmUnits1
                    Case Else : lblDcmUnits = .lblDcmUnits0
                End Select
            End With
        Else
            ' The standard-form branch mirrors the large-font case list; keep both in step with
            ' lblDcm's numbering.
            With mfrmTrayDesign
                Select Case intIndex
                    Case 24 : lblDcmUnits = .lblDcmUnits24
                    Case 23 : lblDcmUnits = .lblDcmUnits23
                    Case 22 : lblDcmUnits = .lblDcmUnits22
                    Case 21 : lblDcmUnits = .lblDcmUnits21
                    Case 20 : lblDcmUnits = .lblDcmUnits20
                    Case 19 : lblDcmUnits = .lblDcmUnits19
                    Case 18 : lblDcmUnits = .lblDcmUnits18
                    Case 17 : lblDcmUnits = .lblDcmUnits17
                    Case 16 : lblDcmUnits = .lblDcmUnits16
                    Case 15 : lblDcmUnits = .lblDcmUnits15
                    Case 14 : lblDcmUnits = .lblDcmUnits14
                    Case 13 : lblDcmUnits = .lblDcmUnits13
                    Case 12 : lblDcmUnits = .lblDcmUnits12
                    Case 11 : lblDcmUnits = .lblDcmUnits11
                    Case 10 : lblDcmUnits = .lblDcmUnits10
                    Case 9 : lblDcmUnits = .lblDcmUnits9
                    Case 8 : lblDcmUnits = .lblDcmUnits8
                    Case 7 : lblDcmUnits = .lblDcmUnits7
                    Case 6 : lblDcmUnits = .lblDcmUnits6
                    Case 5 : lblDcmUnits = .lblDcmUnits5
                    Case 4 : lblDcmUnits = .lblDcmUnits4
                    Case 3 : lblDcmUnits = .lblDcmUnits3
                    Case 2 : lblDcmUnits = .lblDcmUnits2
                    Case 1 : lblDcmUnits = .lblDcmUnits1
                    Case Else : lblDcmUnits = .lblDcmUnits0
                End Select
            End With
        End If
    End Function

    'Returns the tray units label for the given index on the active tray design form.
    Private Function lblTrayUnits(intIndex As Short) As Label
        ' Indices 1 through 5, 7 and 8 have their own cases. Every other value, including 6 and
        ' anything above 8, returns lblTrayUnits0. For example, lblTrayUnits(6) and
        ' lblTrayUnits(0) give the same label.
        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayDesignXL
                Select Case intIndex
                    Case 8 : lblTrayUnits = .lblTrayUnits8
                    Case 7 : lblTrayUnits = .lblTrayUnits7
                    Case 5 : lblTrayUnits = .lblTrayUnits5
                    Case 4 : lblTrayUnits = .lblTrayUnits4
                    Case 3 : lblTrayUnits = .lblTrayUnits3
                    Case 2 : lblTrayUnits = .lblTrayUnits2
                    Case 1 : lblTrayUnits = .lblTrayUnits1
                    Case Else : lblTrayUnits = .lblTrayUnits0
                End Select
            End With
        Else
            ' This branch has the same case list as the large-font branch, including the same
            ' unmatched index 6, so both font modes behave identically.
            With mfrmTrayDesign
                Select Case intIndex
                    Case 8 : lblTrayUnits = .lblTrayUnits8
                    Case 7 : lblTrayUnits = .lblTrayUnits7
                    Case 5 : lblTrayUnits = .lblTrayUnits5
                    Case 4 : lblTrayUnits = .lblTrayUnits4
                    Case 3 : lblTrayUnits = .lblTrayUnits3
                    Case 2 : lblTrayUnits = .lblTrayUnits2
                    Case 1 : lblTrayUnits = .lblTrayUnits1
                    Case Else : lblTrayUnits = .lblTrayUnits0
                End Select
            End With
        End If
    End Function

    'Returns the side downcomer text box for the given index on the active tray design form.
    Private Function txtDcmSide(intIndex As Short) As TextBox
        ' The side downcomer boxes share the 0 to 24 numbering of the downcomer labels, so
        ' txtDcmSide(n) pairs with lblDcm(n). Out-of-range values return txtDcmSide0.
        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayDesignXL
                Select Case intIndex
                    Case 24 : txtDcmSide = .txtDcmSide24
                    Case 23 : txtDcmSide = .txtDcmSide23
                    Case 22 : txtDcmSide = .txtDcmSide22
                    Case 21 : txtDcmSide = .txtDcmSide21
                    Case 20 : txtDcmSide = .txtDcmSide20
                    Case 19 : txtDcmSide = .txtDcmSide19
                    Case 18 : txtDcmSide = .txtDcmSide18
                    Case 17 : txtDcmSide = .txtDcmSide17
                    Case 16 : txtDcmSide = .txtDcmSide16
                    Case 15 : txtDcmSide = .txtDcmSide15
                    Case 14 : txtDcmSide = .txtDcmSide14
                    Case 13 : txtDcmSide = .txtDcmSide13
                    Case 12 : txtDcmSide = .txtDcmSide12
                    Case 11 : txtDcmSide = .txtDcmSide11
                    Case 10 : txtDcmSide = .txtDcmSide10
                    Case 9 : txtDcmSide = .txtDcmSide9
                    Case 8 : txtDcmSide = .txtDcmSide8
                    Case 7 : txtDcmSide = .txtDcmSide7
                    Case 6 : txtDcmSide = .txtDcmSide6
                    Case 5 : txtDcmSide = .txtDcmSide5
                    Case 4 : txtDcmSide = .txtDcmSide4
                    Case 3 : txtDcmSide = .txtDcmSide3
                    Case 2 : txtDcmSide = .txtDcmSide2
                    Case 1 : txtDcmSide = .txtDcmSide1
                    Case Else : txtDcmSide = .txtDcmSide0
                End Select
            End With
        Else
            ' The standard-form mapping matches the large-font one entry for entry.
            With mfrmTrayDesign
                Select Case intIndex
                    Case 24 : txtDcmSide = .txtDcmSide24
                    Case 23 : txtDcmSide = .txtDcmSide23
                    Case 22 : txtDcmSide = .txtDcmSide22
                    Case 21 : txtDcmSide = .txtDcmSide21
                    Case 20 : txtDcmSide = .txtDcmSide20
                    Case 19 : txtDcmSide = .txtDcmSide19
                    Case 18 : txtDcmSide = .txtDcmSide18
                    Case 17 : txtDcmSide = .txtDcmSide17
                    Case 16 : txtDcmSide = .txtDcmSide16
                    Case 15 : txtDcmSide = .txtDcmSide15
                    Case 14 : txtDcmSide = .txtDcmSide14
                    Case 13 : txtDcmSide = .txtDcmSide13
                    Case 12 : txtDcmSide = .txtDcmSide12
                    Case 11 : txtDcmSide = .txtDcmSide11
                    Case 10 : txtDcmSide = .txtDcmSide10
                    Case 9 : txtDcmSide = .txtDcmSide9
                    Case 8 : txtDcmSide = .txtDcmSide8
                    Case 7 : txtDcmSide = .txtDcmSide7
                    Case 6 : txtDcmSide = .txtDcmSide6
                    Case 5 : txtDcmSide = .txtDcmSide5
                    Case 4 : txtDcmSide = .txtDcmSide4
                    Case 3 : txtDcmSide = .txtDcmSide3
                    Case 2 : txtDcmSide = .txtDcmSide2
                    Case 1 : txtDcmSide = .txtDcmSide1
                    Case Else : txtDcmSide = .txtDcmSide0
                End Select
            End With
        End If
    End Function

    'Returns the center downcomer text box for the given index on the active tray design form.
    Private Function txtDcmCenter(intIndex As Short) As TextBox
        ' The center downcomer boxes also use indices 0 to 24 in parallel with lblDcm and
        ' txtDcmSide; any other value returns txtDcmCenter0.
        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayDesignXL
                Select Case intIndex
                    Case 24 : txtDcmCenter = .txtDcmCenter24
                    Case 23 : txtDcmCenter = .txtDcmCenter23
                    Case 22 : txtDcmCenter = .txtDcmCenter22
                    Case 21 : txtDcmCenter = .txtDcmCenter21
                    Case 20 : txtDcmCenter = .txtDcmCenter20
                    Case 19 : txtDcmCenter = .txtDcmCenter19
                    Case 18 : txtDcmCenter = .txtDcmCenter18
                    Case 17 : txtDcmCenter = .txtDcmCenter17
                    Case 16 : txtDcmCenter = .txtDcmCenter16
                    Case 15 : txtDcmCenter = .txtDcmCenter15
                    Case 14 : txtDcmCenter = .txtDcmCenter14
                    Case 13 : txtDcmCenter = .txtDcmCenter13
                    Case 12 : txtDcmCenter = .txtDcmCenter12
                    Case 11 : txtDcmCenter = .txtDcmCenter11
                    Case 10 : txtDcmCenter = .txtDcmCenter10
                    Case 9 : txtDcmCenter = .txtDcmCenter9
                    Case 8 : txtDcmCenter = .txtDcmCenter8
                    Case 7 : txtDcmCenter = .txtDcmCenter7
                    Case 6 : txtDcmCenter = .txtDcmCenter6
                    Case 5 : txtDcmCenter = .txtDcmCenter5
                    Case 4 : txtDcmCenter = .txtDcmCenter4
                    Case 3 : txtDcmCenter = .txtDcmCenter3
                    Case 2 : txtDcmCenter = .txtDcmCenter2
                    Case 1 : txtDcmCenter = .txtDcmCenter1
                    Case Else : txtDcmCenter = .txtDcmCenter0
                End Select
            End With
        Else
            ' This repeats the large-font mapping for the standard form; both lists must change
            ' together.
            With mfrmTrayDesign
                Select Case intIndex
                    Case 24 : txtDcmCenter = .txtDcmCenter24
                    Case 23 : txtDcmCenter = .txtDcmCenter23
                    Case 22 : txtDcmCenter = .txtDcmCenter22
                    Case 21 : txtDcmCenter = .txtDcmCenter21
                    Case 20 : txtDcmCenter = .txtDcmCenter20
                    Case 19 : txtDcmCenter = .txtDcmCenter19
                    Case 18 : txtDcmCenter = .txtDcmCenter18
                    Case 17 : txtDcmCenter = .txtDcmCenter17
                    Case 16 : txtDcmCenter = .txtDcmCenter16
                    Case 15 : txtDcmCenter = .txtDcmCenter15
                    Case 14 : txtDcmCenter = .txtDcmCenter14
                    Case 13 : txtDcmCenter = .txtDcmCenter13
                    Case 12 : txtDcmCenter = .txtDcmCenter12
                    Case 11 : txtDcmCenter = .txtDcmCenter11
                    Case 10 : txtDcmCenter = .txtDcmCenter10
                    Case 9 : txtDcmCenter = .txtDcmCenter9
                    Case 8 : txtDcmCenter = .txtDcmCenter8
                    Case 7 : txtDcmCenter = .txtDcmCenter7
                    Case 6 : txtDcmCenter = .txtDcmCenter6
                    Case 5 : txtDcmCenter = .txtDcmCenter5
                    Case 4 : txtDcmCenter = .txtDcmCenter4
                    Case 3 : txtDcmCenter = .txtDcmCenter3
                    Case 2 : txtDcmCenter = .txtDcmCenter2
                    Case 1 : txtDcmCenter = .txtDcmCenter1
                    Case Else : txtDcmCenter = .txtDcmCenter0
                End Select
            End With
        End If
    End Function

    'Returns the off-center downcomer text box for the given index on the active tray design form.
    Private Function txtDcmOffCenter(intIndex As Short) As TextBox
        ' Two ranges are matched: 0 through 24 and 33 through 45. Values 25 to 32 and anything
        ' above 45 have no case and return txtDcmOffcenter0; for example, index 30 addresses the
        ' same box as index 0. The control names spell "Offcenter" in lower case, which still
        ' resolves because Visual Basic identifiers are not case-sensitive.
        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayDesignXL
                Select Case intIndex
                    Case 45 : txtDcmOffCenter = .txtDcmOffcenter45
                    Case 44 : txtDcmOffCenter = .txtDcmOffcenter44
                    Case 43 : txtDcmOffCenter = .txtDcmOffcenter43
                    Case 42 : txtDcmOffCenter = .txtDcmOffcenter42
                    Case 41 : txtDcmOffCenter = .txtDcmOffcenter41
                    Case 40 : txtDcmOffCenter = .txtDcmOffcenter40
                    Case 39 : txtDcmOffCenter = .txtDcmOffcenter39
                    Case 38 : txtDcmOffCenter = .txtDcmOffcenter38
                    Case 37 : txtDcmOffCenter = .txtDcmOffcenter37
                    Case 36 : txtDcmOffCenter = .txtDcmOffcenter36
                    Case 35 : txtDcmOffCenter = .txtDcmOffcenter35
                    Case 34 : txtDcmOffCenter = .txtDcmOffcenter34
                    Case 33 : txtDcmOffCenter = .txtDcmOffcenter33
                    Case 24 : txtDcmOffCenter = .txtDcmOffcenter24
                    Case 23 : txtDcmOffCenter = .txtDcmOffcenter23
                    Case 22 : txtDcmOffCenter = .txtDcmOffcenter22
                    Case 21 : txtDcmOffCenter = .txtDcmOffcenter21
                    Case 20 : txtDcmOffCenter = .txtDcmOffcenter20
                    Case 19 : txtDcmOffCenter = .txtDcmOffcenter19
                    Case 18 : txtDcmOffCenter = .txtDcmOffcenter18
                    Case 17 : txtDcmOffCenter = .txtDcmOffcenter17
                    Case 16 : txtDcmOffCenter = .txtDcmOffcenter16
                    Case 15 : txtDcmOffCenter = .txtDcmOffcenter15
                    Case 14 : txtDcmOffCenter = .txtDcmOffcenter14
                    Case 13 : txtDcmOffCenter = .txtDcmOffcenter13
                    Case 12 : txtDcmOffCenter = .txtDcmOffcenter12
                    Case 11 : txtDcmOffCenter = .txtDcmOffcenter11
                    Case 10 : txtDcmOffCenter = .txtDcmOffcenter10
                    Case 9 : txtDcmOffCenter = .txtDcmOffcenter9
                    Case 8 : txtDcmOffCenter = .txtDcmOffcenter8
                    Case 7 : txtDcmOffCenter = .txtDcmOffcenter7
                    Case 6 : txtDcmOffCenter = .txtDcmOffcenter6
                    Case 5 : txtDcmOffCenter = .txtDcmOffcenter5
                    Case 4 : txtDcmOffCenter = .txtDcmOffcenter4
                    Case 3 : txtDcmOffCenter = .txtDcmOffcenter3
                    Case 2 : txtDcmOffCenter = .txtDcmOffcenter2
                    Case 1 : txtDcmOffCenter = .txtDcmOffcenter1
                    Case Else : txtDcmOffCenter = .txtDcmOffcenter0
                End Select
            End With
        Else
            ' The standard-form branch carries the same two index ranges, 0 to 24 and 33 to 45, as
            ' the large-font branch.
            With mfrmTrayDesign
                Select Case intIndex
                    Case 45 : txtDcmOffCenter = .txtDcmOffcenter45
                    Case 44 : txtDcmOffCenter = .txtDcmOffcenter44
                    Case 43 : txtDcmOffCenter = .txtDcmOffcenter43
                    Case 42 : txtDcmOffCenter = .txtDcmOffcenter42
                    Case 41 : txtDcmOffCenter = .txtDcmOffcenter41
                    Case 40 : txtDcmOffCenter = .txtDcmOffcenter40
                    Case 39 : txtDcmOffCenter = .txtDcmOffcenter39
                    Case 38 : txtDcmOffCenter = .txtDcmOffcenter38
                    Case 37 : txtDcmOffCenter = .txtDcmOffcenter37
                    Case 36 : txtDcmOffCenter = .txtDcmOffcenter36
                    Case 35 : txtDcmOffCenter = .txtDcmOffcenter35
                    Case 34 : txtDcmOffCenter = .txtDcmOffcenter34
                    Case 33 : txtDcmOffCenter = .txtDcmOffcenter33
                    Case 24 : txtDcmOffCenter = .txtDcmOffcenter24
                    Case 23 : txtDcmOffCenter = .txtDcmOffcenter23
                    Case 22 : txtDcmOffCenter = .txtDcmOffcenter22
                    Case 21 : txtDcmOffCenter = .txtDcmOffcenter21
                    Case 20 : txtDcmOffCenter = .txtDcmOffcenter20
                    Case 19 : txtDcmOffCenter = .txtDcmOffcenter19
                    Case 18 : txtDcmOffCenter = .txtDcmOffcenter18
                    Case 17 : txtDcmOffCenter = .txtDcmOffcenter17
                    Case 16 : txtDcmOffCenter = .txtDcmOffcenter16
                    Case 15 : txtDcmOffCenter = .txtDcmOffcenter15
                    Case 14 : txtDcmOffCenter = .txtDcmOffcenter14
                    Case 13 : txtDcmOffCenter = .txtDcmOffcenter13
                    Case 12 : txtDcmOffCenter = .txtDcmOffcenter12
                    Case 11 : txtDcmOffCenter = .txtDcmOffcenter11
                    Case 10 : txtDcmOffCenter = .txtDcmOffcenter10
                    Case 9 : txtDcmOffCenter = .txtDcmOffcenter9
                    Case 8 : txtDcmOffCenter = .txtDcmOffcenter8
                    Case 7 : txtDcmOffCenter = .txtDcmOffcenter7
                    Case 6 : txtDcmOffCenter = .txtDcmOffcenter6
                    Case 5 : txtDcmOffCenter = .txtDcmOffcenter5
                    Case 4 : txtDcmOffCenter = .txtDcmOffcenter4
                    Case 3 : txtDcmOffCenter = .txtDcmOffcenter3
                    Case 2 : txtDcmOffCenter = .txtDcmOffcenter2
                    Case 1 : txtDcmOffCenter = .txtDcmOffcenter1
                    Case Else : txtDcmOffCenter = .txtDcmOffcenter0
                End Select
            End With
        End If
    End Function

    'Returns the tray text box for the given index on the active tray design form.
    Private Function txtTray(intIndex As Short) As TextBox
        ' Indices 0 through 11 each have a tray box; any other value returns txtTray0.
        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayDesignXL
                Select Case intIndex
                    Case 11 : txtTray = .txtTray11
                    Case 10 : txtTray = .txtTray10
                    Case 9 : txtTray = .txtTray9
                    Case 8 : txtTray = .txtTray8
                    Case 7 : txtTray = .txtTray7
                    Case 6 : txtTray = .txtTray6
                    Case 5 : txtTray = .txtTray5
                    Case 4 : txtTray = .txtTray4
                    Case 3 : txtTray = .txtTray3
                    Case 2 : txtTray = .txtTray2
                    Case 1 : txtTray = .txtTray1
                    Case Else : txtTray = .txtTray0
                End Select
            End With
        Else
            ' This mirrors the large-font tray box mapping for the standard form.
            With mfrmTrayDesign
                Select Case intIndex
                    Case 11 : txtTray = .txtTray11
                    Case 10 : txtTray = .txtTray10
                    Case 9 : txtTray = .txtTray9
                    Case 8 : txtTray = .txtTray8
                    Case 7 : txtTray = .txtTray7
                    Case 6 : txtTray = .txtTray6
                    Case 5 : txtTray = .txtTray5
                    Case 4 : txtTray = .txtTray4
                    Case 3 : txtTray = .txtTray3
                    Case 2 : txtTray = .txtTray2
                    Case 1 : txtTray = .txtTray1
                    Case Else : txtTray = .txtTray0
                End Select
            End With
        End If
    End Function

    'Determines whether the current valve type uses the blow rating field.
    Private Function isBlowRatingField() As Boolean
        ' The result is True only for valve type numbers 0, 1, 2 and 15; for example, 3 or 14
        ' gives False. The plain Or evaluates all four comparisons rather than stopping early,
        ' which only re-reads TrayStd.intValveTypeNum. The value is read fresh on each call, so
        ' the answer follows the current valve selection.
        If TrayStd.intValveTypeNum = 0 Or TrayStd.intValveTypeNum = 1 Or TrayStd.intValveTypeNum = 2 Or TrayStd.intValveTypeNum = 15 Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "Subroutine to Calculate Mesh Area Estimates"

    'Mesh area calculations -- Sets up the form and initializes calculations.
    Public Sub CalculateMeshArea(intZone As Short) Handles mfrmMesh.CalculateArea, mfrmMeshXL.CalculateArea
        ' A new AreaCalc replaces any earlier instance on every request, from either the standard
        ' or the large-font mesh form. Because AreaExit is bound through Handles on mAreaCalc,
        ' assigning the field moves the event hookup to the new object. The form is initialized
        ' before UpdateAreaForm loads the zone's data from mLoading, and that order is kept here.
        mAreaCalc = New AreaCalc
        mAreaCalc.InitializeAreaForm()
        mAreaCalc.UpdateAreaForm(intZone, False, mLoading)
    End Sub

    'Handler for the exit function of the area estimation form.
    Private Sub AreaExit(isClosed As Boolean) Handles mAreaCalc.AreaExit
        ' Changes are offered for saving only when isAreaChange reports a difference for the
        ' loading at intLoadIndex. Answering No, or having no difference, leaves mLoading and
        ' isLoadChange untouched.
        If mAreaCalc.isAreaChange(mLoading, intLoadIndex) = True Then
            If MsgBox("Save changes?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' ApplyChanges writes into the same loading index that isAreaChange compared.
                ' isLoadChange is then raised so the rest of the module knows the loading data was
                ' edited.
                mAreaCalc.ApplyChanges(mLoading, intLoadIndex)
                isLoadChange = True
            End If
        End If
        ' The calculator is released only when the area form reports it closed. It must stay alive
        ' until after ApplyChanges above, which still calls it. If the form was not closed, the
        ' instance is kept and can raise AreaExit again.
        If isClosed = True Then mAreaCalc = Nothing

        'Return the focus to the Screen
        RefreshAllZones(True)
        ' The zones are refreshed whether or not anything was saved. Focus then goes to the mesh
        ' area box for the module's current intScreenIndex, not for the zone number that started
        ' the estimate.
        txtAreaMesh(intScreenIndex).Focus()
    End Sub

#End Region

#Region "Subroutines to Return Values for Mesh Design Parameters"

    'Mesh capacity estimate
    Private Function isMeshCapacityOK(intZ As Short) As Boolean
        ' The result starts as True and turns False only when PctFlood401ConstLV for the zone is
        ' strictly above 80. So 80.0 passes and 80.01 fails.
        isMeshCapacityOK = True
        If mLoading.PctFlood401ConstLV(intZ) > 80 Then isMeshCapacityOK = False
    End Function

    'Mesh velocity.
    Private Function isMeshVelocityOK(intZ As Short) As Boolean
        isMeshVelocityOK = True
        ' The limit is a strict greater-than against 58: a DesignVelocityFtS value of exactly 58
        ' is accepted, and 58.1 is rejected.
        If mMeshMain.mMeshCalc.DesignVelocityFtS(intZ) > 58 Then isMeshVelocityOK = False
    End Function

    'mesh capacity factor
    Private Function isMeshKValueOK(intZ As Short) As Boolean
        isMeshKValueOK = True
        ' The zone index intZ is compared with LimitKValue at intZ + 1, so the limit list is
        ' offset by one from the zone numbering. The 0.0001 allowance keeps rounding noise from
        ' failing a value equal to its limit. With a limit of 0.35, a factor of 0.35009 passes and
        ' 0.3502 fails.
        If mMeshMain.mMeshCalc.DesignCFactorFtS(intZ) > mMeshMain.mMeshCalc.LimitKValue(intZ + 1) + 0.0001# Then isMeshKValueOK = False
    End Function

    'mesh liquid loading capacity
    Private Function isLiqLoadOK(intZ As Short) As Boolean
        isLiqLoadOK = True
        ' The 100.005 threshold lets a value that shows as 100.00 percent at two decimals pass.
        ' For example, 100.003 is accepted while 100.01 is rejected.
        If mMeshMain.mMeshCalc.PctLiqLoadCapacity(intZ) > 100.005# Then isLiqLoadOK = False
    End Function

    'mesh pressure drop capacity
    Private Function isPressureDropOK(intZ As Short) As Boolean
        isPressureDropOK = True
        ' This uses the same 100.005 margin as the liquid loading test, so both capacity checks
        ' treat values that round to 100 percent alike.
        If mMeshMain.mMeshCalc.PctDPCapacity(intZ) > 100.005# Then isPressureDropOK = False
    End Function

#End Region

#Region "Mesh Display Indexing Functions"

    Private Sub DisplayMeshType(intIndex As Short) Handles mfrmMesh.DisplayMeshType, mfrmMeshXL.DisplayMeshType
        ' SetCursorIndex runs before the menu opens, so whatever responds to a menu choice sees
        ' the index of the label that was clicked. The styles menu opens at the top-left corner
        ' (0, 0) of the label returned by lblMeshStyles for that index.
        SetCursorIndex(intIndex)
        mfrmMesh.mnuStylesMain.Show(lblMeshStyles(intIndex), New Point(0, 0))
    End Sub

#End Region

End Class
