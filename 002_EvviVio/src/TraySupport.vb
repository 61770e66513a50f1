''' <summary>
''' Provides stateless helpers for a tray results screen. OffcIndex2 swaps an index with its partner
''' in a paired numbering. AreaFactor picks a 1 or 2 multiplier from the pass count and a type code.
''' ArrangeField styles an input control as editable or locked. LastResultsTexts and
''' LastResultsValues use the same slot-filling rule, so one call fills the captions for slots 20–22
''' and the other fills the matching values. strValveTypeName maps a numeric valve code to its
''' display label.
''' </summary>
Public Class TraySupport
    ''' <summary>
    ''' Maps each index in one range to its partner in the other, in both directions, so applying it
    ''' twice returns the input: 7→33 and 33→7, 13→36, 15→37 and 43→21, 24→45 and 44→23. Any index
    ''' outside these ranges returns 0.
    ''' </summary>
    Public Function OffcIndex2(ByVal intIndex1 As Short) As Short
        Select Case intIndex1
            Case 7, 8, 9 : OffcIndex2 = intIndex1 + 26
            Case 13 : OffcIndex2 = 36
            Case 15 To 21 : OffcIndex2 = intIndex1 + 22
            Case 23, 24 : OffcIndex2 = intIndex1 + 21
            Case 33 To 35 : OffcIndex2 = intIndex1 - 26
            Case 36 : OffcIndex2 = 13
            Case 37 To 43 : OffcIndex2 = intIndex1 - 22
            Case 44, 45 : OffcIndex2 = intIndex1 - 21
            Case Else : OffcIndex2 = 0
        End Select
    End Function

    ''' <summary>
    ''' Returns 2 only when the pass count is 2 or 4 and the type code is 1, 3 or 4, and returns 1
    ''' for every other pair: (2, 3) → 2, (2, 2) → 1, (3, 1) → 1.
    ''' </summary>
    Public Function AreaFactor(ByVal mintPasses As Short, ByVal intDcmType As Short) As Double
        AreaFactor = 1
        If mintPasses = 2 Or mintPasses = 4 Then
            If intDcmType = 1 Or intDcmType = 3 Or intDcmType = 4 Then AreaFactor = 2
        End If
    End Function

    ''' <summary>
    ''' The control is late-bound, so it must expose BackColor, ReadOnly and TabStop at run time, or
    ''' the assignment fails. A locked field turns silver and is skipped when tabbing.
    ''' </summary>
    Public Sub ArrangeField(ByVal isAvailable As Boolean, ByRef objField As Object)
        With objField
            If isAvailable Then
                .BackColor = System.Drawing.Color.White
                .ReadOnly = False
                .TabStop = True
            Else
                .BackColor = System.Drawing.Color.Silver
                .ReadOnly = True
                .TabStop = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills the captions for up to three consecutive result slots numbered 20–22, with no gaps.
    ''' Turndown comes first if present, then Unit Reference if present, and Equation 13 always
    ''' takes the next free slot. For example, with turndown absent and unit reference present, slot
    ''' 20 is "Unit Reference", slot 21 is "Equation 13" and slot 22 stays empty.
    ''' </summary>
    Public Sub LastResultsTexts(ByVal isTurndownHere As Boolean, ByVal isUnitRefHere As Boolean, _
                                ByVal isHeavies As Boolean, ByRef strName20 As String, _
                                ByRef strName21 As String, ByRef strName22 As String)
        Dim strName As String
        Dim intPassiveAction As Short

        ' Holds the number of the next free slot. Each optional entry present moves it up by one,
        ' so it ends at 20, 21 or 22.
        intPassiveAction = 20
        strName20 = "" : strName21 = "" : strName22 = ""
        If isTurndownHere Then
            strName20 = "Turndown"
            intPassiveAction = 21
        End If
        If isUnitRefHere Then
            If isHeavies Then
                strName = "Unit Reference (Lt/Hvy)"
            Else
                strName = "Unit Reference"
            End If
            If intPassiveAction = 20 Then
                strName20 = strName
            Else
                strName21 = strName
            End If
            intPassiveAction = intPassiveAction + 1
        End If
        strName = "Equation 13"
        Select Case intPassiveAction
            Case 20 : strName20 = strName
            Case 21 : strName21 = strName
            Case 22 : strName22 = strName
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same slot rule as LastResultsTexts, so calling both with the same flags puts each
    ''' value in the same slot as its caption. The format "0" rounds each number to a whole-number
    ''' string.
    ''' </summary>
    Public Sub LastResultsValues(ByVal mLoad As KGTrayCalcDesign.TrDZone, ByVal isTurndownHere As Boolean, _
                                 ByVal isUnitRefHere As Boolean, ByVal isHeavies As Boolean, _
                                 ByRef strValue20 As String, ByRef strValue21 As String, ByRef strValue22 As String)
        Dim strValue As String
        Dim intPassiveAction As Short

        intPassiveAction = 20
        strValue20 = "" : strValue21 = "" : strValue22 = ""
        If isTurndownHere Then
            strValue20 = Format(mLoad.pctTurnDown, "0")
            intPassiveAction = 21
        End If
        If isUnitRefHere Then
            ' When the lights reference is not valid, "N/A" is shown even if heavies are
            ' requested, so no heavies value appears.
            If mLoad.isUnitRefLightsOK Then
                strValue = Format(mLoad.UnitRefLights, "0")
                If isHeavies Then strValue = strValue _
                    & " / " & Format(mLoad.UnitRefHeavys, "0")
            Else
                strValue = "N/A"
            End If
            If intPassiveAction = 20 Then
                strValue20 = strValue
            Else
                strValue21 = strValue
            End If
            intPassiveAction = intPassiveAction + 1
        End If
        strValue = Format(mLoad.pctFldEq13, "0")
        Select Case intPassiveAction
            Case 20 : strValue20 = strValue
            Case 21 : strValue21 = strValue
            Case 22 : strValue22 = strValue
        End Select
    End Sub

    ''' <summary>
    ''' The max-fraction flag overrides the valve code and always gives "Type T". Any code not
    ''' listed, such as 3, falls through to the MINIVALVE label.
    ''' </summary>
    Public Function strValveTypeName(ByVal isMaxFrac As Boolean, ByVal intValveType As Short) As String
        If isMaxFrac Then
            strValveTypeName = "Type T"
        Else
            Select Case intValveType
                Case 0 : strValveTypeName = "Type A(V-1)"
                Case 1 : strValveTypeName = "Type T"
                Case 2 : strValveTypeName = "Type T0"
                Case 7 : strValveTypeName = "VG-0"
                Case 9 : strValveTypeName = "VG-10"
                Case 6 : strValveTypeName = "Bi-FRAC®"
                Case 24 : strValveTypeName = "PROVALVE®"
                Case 15 : strValveTypeName = "A-1"
                Case Else : strValveTypeName = "MV-1 MINIVALVE®"
            End Select
        End If
    End Function

End Class
