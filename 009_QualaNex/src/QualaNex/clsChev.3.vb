Option Explicit On

Imports System.Math
Imports App.Resources

Namespace QualaNex
Partial Public Class clsChev

#Region "Declares"

    ''' <summary>
    ''' Returns the localized name for a device id, and for staged devices also for a stage.
    ''' </summary>
    Public ReadOnly Property strProductName(ByVal intDevID As Short, Optional ByVal intStage As Short = 0) As String

        Get
            ' The case values are all distinct, so their order does not change the result. Some
            ' ids share one resource entry (2 and 5, 3 and 6, 27 and 44, 45 and 90, 46 and 91), so
            ' editing that entry renames both.
            Select Case intDevID
                ' Every id from 1 to 58 has its own case. Ids 0, 59, 73 to 75, 88, 89, 93 to 99,
                ' 114, any negative id and any id above 126 other than 200 and 201 match nothing
                ' here and fall to Case Else.
                Case 76 : Return StringResources.ReadPackedString(1595)
                ' Ids 1, 4, 55 and 76 get distinct names here, but strProductNameKGDS gives all
                ' four the same entry, 4715.
                Case 1 : Return StringResources.ReadPackedString(1622)
                ' Ids 2 and 5 share this entry, and strProductNameKGDS matches neither of them, so
                ' both return entry 219 there.
                Case 2 : Return StringResources.ReadPackedString(1649)
                Case 3 : Return StringResources.ReadPackedString(1668)
                Case 55 : Return StringResources.ReadPackedString(1683)
                Case 4 : Return StringResources.ReadPackedString(1710)
                Case 5 : Return StringResources.ReadPackedString(1649)
                Case 6 : Return StringResources.ReadPackedString(1668)
                Case 7 : Return StringResources.ReadPackedString(1737)
                Case 8 : Return StringResources.ReadPackedString(1760)
                Case 9 : Return StringResources.ReadPackedString(1783)
                Case 10 : Return StringResources.ReadPackedString(1814)
                Case 11 : Return StringResources.ReadPackedString(1837)
                Case 12 : Return StringResources.ReadPackedString(1858)
                Case 13 : Return StringResources.ReadPackedString(1887)
                Case 14 : Return StringResources.ReadPackedString(1904)
                Case 15 : Return StringResources.ReadPackedString(1927)
                Case 16 : Return StringResources.ReadPackedString(1946)
                Case 17 : Return StringResources.ReadPackedString(1967)
                Case 18 : Return StringResources.ReadPackedString(1984)
                Case 19 : Return StringResources.ReadPackedString(2005)
                Case 20 : Return StringResources.ReadPackedString(2016)
                Case 21 : Return StringResources.ReadPackedString(2023)
                Case 77 : Return StringResources.ReadPackedString(2052)
                Case 22 : Return StringResources.ReadPackedString(2079)
                Case 78 : Return StringResources.ReadPackedString(2106)
                Case 23 : Return StringResources.ReadPackedString(2135)
                Case 79 : Return StringResources.ReadPackedString(2162)
                Case 90 : Return StringResources.ReadPackedString(2187)
                Case 91 : Return StringResources.ReadPackedString(2210)
                Case 24 : Return StringResources.ReadPackedString(2233)
                Case 25 : Return StringResources.ReadPackedString(2256)
                Case 26 : Return StringResources.ReadPackedString(2283)
                Case 27 : Return StringResources.ReadPackedString(2306)
                Case 40 : Return StringResources.ReadPackedString(2333)
                Case 41 : Return StringResources.ReadPackedString(2358)
                Case 42 : Return StringResources.ReadPackedString(2383)
                Case 92 : Return StringResources.ReadPackedString(2410)
                Case 43 : Return StringResources.ReadPackedString(2435)
                Case 44 : Return StringResources.ReadPackedString(2306)
                Case 50 : Return StringResources.ReadPackedString(2460)
                Case 51 : Return StringResources.ReadPackedString(2485)
                Case 45 : Return StringResources.ReadPackedString(2187)
                Case 46 : Return StringResources.ReadPackedString(2210)
                Case 47 : Return StringResources.ReadPackedString(2512)
                Case 48 : Return StringResources.ReadPackedString(2535)
                Case 49 : Return StringResources.ReadPackedString(2550)
                Case 56 : Return StringResources.ReadPackedString(2573)
                Case 57 : Return StringResources.ReadPackedString(2594)
                Case 58 : Return StringResources.ReadPackedString(2619)
                Case 120 : Return StringResources.ReadPackedString(2644)
                Case 101 : Return StringResources.ReadPackedString(2671)
                Case 100 : Return StringResources.ReadPackedString(2698)
                Case 118 : Return StringResources.ReadPackedString(2725)
                Case 102 : Return StringResources.ReadPackedString(2752)
                Case 103 : Return StringResources.ReadPackedString(2779)
                ' Ids 104 to 109 have names here, but strProductNameKGDS has no case for them and
                ' returns entry 219 for each.
                Case 104 : Return StringResources.ReadPackedString(2808)
                Case 105 : Return StringResources.ReadPackedString(2841)
                Case 106 : Return StringResources.ReadPackedString(2868)
                Case 107 : Return StringResources.ReadPackedString(2897)
                Case 108 : Return StringResources.ReadPackedString(2930)
                Case 109 : Return StringResources.ReadPackedString(2959)
                Case 111 : Return StringResources.ReadPackedString(2994)
                Case 119 : Return StringResources.ReadPackedString(3021)
                Case 110 : Return StringResources.ReadPackedString(3048)
                Case 115 : Return StringResources.ReadPackedString(3077)
                Case 125 : Return StringResources.ReadPackedString(3104)
                Case 126 : Return StringResources.ReadPackedString(3129)
                Case 121 : Return StringResources.ReadPackedString(3154)
                Case 122 : Return StringResources.ReadPackedString(3179)
                Case 116 : Return StringResources.ReadPackedString(3202)
                Case 123 : Return StringResources.ReadPackedString(3225)
                Case 117 : Return StringResources.ReadPackedString(3252)
                Case 124 : Return StringResources.ReadPackedString(3277)
                Case 28 : Return StringResources.ReadPackedString(3302)
                Case 29 : Return StringResources.ReadPackedString(3315)
                Case 30 : Return StringResources.ReadPackedString(3326)
                Case 31 : Return StringResources.ReadPackedString(3331)
                Case 32 : Return StringResources.ReadPackedString(3360)
                Case 33 : Return StringResources.ReadPackedString(3389)
                Case 34 : Return StringResources.ReadPackedString(3414)
                Case 35 : Return StringResources.ReadPackedString(3437)
                Case 36 : Return StringResources.ReadPackedString(3456)
                Case 37 : Return StringResources.ReadPackedString(3475)
                ' Ids 52 to 54 are also absent from strProductNameKGDS, so they get entry 219
                ' there.
                Case 52 : Return StringResources.ReadPackedString(3488)
                Case 53 : Return StringResources.ReadPackedString(3509)
                Case 54 : Return StringResources.ReadPackedString(3530)
                ' Ids 112 and 113 likewise have no case in strProductNameKGDS.
                Case 112 : Return StringResources.ReadPackedString(3559)
                Case 113 : Return StringResources.ReadPackedString(3578)
                Case 38 : Return StringResources.ReadPackedString(3601)
                ' Ids 28 to 39 need only the id here, but strProductNameKGDS returns entry 219 for
                ' all of them.
                Case 39 : Return StringResources.ReadPackedString(3622)
                ' Ids 60 to 72 and 80 to 87, except 83, take their name from intStage. With the
                ' default stage 0 they return the Case Else name.
                Case 60
                    ' Ids 60 and 66 are the only ones with more than one matched stage. For id 60,
                    ' stage 3 or a negative stage falls to Case Else and returns entry 3697, the
                    ' same as stage 0.
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(3649)
                        Case 2 : Return StringResources.ReadPackedString(3674)
                        Case Else : Return StringResources.ReadPackedString(3697)
                    End Select
                ' Entry 3757 is the default for both 61 and 62. Entry 3720, used here for stage 1,
                ' is also the default for 67 and the stage 1 name for 69, so those three calls
                ' give the same text.
                Case 61
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(3720)
                        Case Else : Return StringResources.ReadPackedString(3757)
                    End Select
                Case 62
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(3794)
                        Case Else : Return StringResources.ReadPackedString(3757)
                    End Select
                Case 63
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(3831)
                        Case Else : Return StringResources.ReadPackedString(3864)
                    End Select
                Case 64
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(3897)
                        Case Else : Return StringResources.ReadPackedString(3940)
                    End Select
                Case 65
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(3983)
                        Case Else : Return StringResources.ReadPackedString(4016)
                    End Select
                ' Stages 1, 2 and 3 each get their own entry. Stage 0, stage 4 and any negative
                ' stage return entry 4142, which strFullProductName also shows for id 66.
                Case 66
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(4049)
                        Case 2 : Return StringResources.ReadPackedString(4080)
                        Case 3 : Return StringResources.ReadPackedString(4111)
                        Case Else : Return StringResources.ReadPackedString(4142)
                    End Select
                ' Stage 1 of ids 62, 67 and 68 all read entry 3794, so editing that entry renames
                ' all three.
                Case 67
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(3794)
                        Case Else : Return StringResources.ReadPackedString(3720)
                    End Select
                Case 68
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(3794)
                        Case Else : Return StringResources.ReadPackedString(4183)
                    End Select
                Case 69
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(3720)
                        Case Else : Return StringResources.ReadPackedString(4183)
                    End Select
                Case 70
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(4220)
                        Case Else : Return StringResources.ReadPackedString(4247)
                    End Select
                Case 71
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(4282)
                        Case Else : Return StringResources.ReadPackedString(4319)
                    End Select
                ' Both branches read entry 4282, so the stage never changes the name of id 72. The
                ' same entry is the stage 1 name of 71 and 87 and the default of 84.
                Case 72
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(4282)
                        Case Else : Return StringResources.ReadPackedString(4282)
                    End Select
                Case 80
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(4356)
                        Case Else : Return StringResources.ReadPackedString(4387)
                    End Select
                Case 81
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(4418)
                        Case Else : Return StringResources.ReadPackedString(4453)
                    End Select
                Case 82
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(4488)
                        Case Else : Return StringResources.ReadPackedString(4319)
                    End Select
                ' Id 83 ignores intStage. It returns entry 4319, which is also the default of 71,
                ' 82 and 87 and the stage 1 name of 84.
                Case 83 : Return StringResources.ReadPackedString(4319)
                ' Id 84 uses the same two entries as 87 with the stages swapped. Stage 1 gives
                ' 4319 here and 4282 for 87, and the default gives 4282 here and 4319 for 87.
                Case 84
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(4319)
                        Case Else : Return StringResources.ReadPackedString(4282)
                    End Select
                Case 85
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(4523)
                        Case Else : Return StringResources.ReadPackedString(4558)
                    End Select
                Case 86
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(4593)
                        Case Else : Return StringResources.ReadPackedString(4628)
                    End Select
                Case 87
                    Select Case intStage
                        Case 1 : Return StringResources.ReadPackedString(4282)
                        Case Else : Return StringResources.ReadPackedString(4319)
                    End Select
                ' Ids 200 and 201 take no stage and lie outside the staged ranges of
                ' strFullProductName, so they get the unstaged style flag and separator there.
                Case 200 : Return StringResources.ReadPackedString(4663)
                Case 201 : Return StringResources.ReadPackedString(4682)
                ' An unknown id returns entry 219. strProductNameKGDS starts from that same entry,
                ' and strFullProductNameForPrint uses it as its separator.
                Case Else : Return StringResources.ReadPackedString(219)

            End Select

        End Get

    End Property

    ''' <summary>
    ''' Joins the style and the name. Staged and unstaged ids get a different style flag and a
    ''' different separator.
    ''' </summary>
    Public ReadOnly Property strFullProductName(ByVal intDevID As Short) As String

        Get
            ' Ids 73 to 79, 88 and above, 200, 201 and any unknown id all go to Case Else. An
            ' unknown id such as 59 still returns a string, built around entry 219 as its name.
            Select Case intDevID
                ' This range must stay in step with the staged cases in strProductName. The name
                ' is looked up with stage 0, so a staged id shows its Case Else name.
                Case 60 To 72, 80 To 87
                    ' Example: id 66 gives strProductStyle(66, True), then entry 4701, then entry
                    ' 4142, the stage 0 name. Id 83 also lands here because it lies in 80 To 87,
                    ' although its name has no stage split.
                    Return strProductStyle(intDevID, True) + StringResources.ReadPackedString(4701) + strProductName(intDevID)
                Case Else
                    ' Example: id 5 gives strProductStyle(5, False), then entry 4708, then entry
                    ' 1649, the same name text as id 2.
                    Return strProductStyle(intDevID, False) + StringResources.ReadPackedString(4708) + strProductName(intDevID)
            End Select
        End Get

    End Property
    ''' <summary>
    ''' For a staged id this differs from strFullProductName only in the separator, entry 219
    ''' instead of 4701. For an unstaged id both the style flag and the separator differ. For an
    ''' unknown id, entry 219 appears twice, once as the separator and once as the name.
    ''' </summary>
    Public ReadOnly Property strFullProductNameForPrint(ByVal intDevID As Short) As String

        Get
            ' Unlike strFullProductName, this passes True for every id, joins with entry 219, and
            ' always uses stage 0 for the name.
            Return strProductStyle(intDevID, True) + StringResources.ReadPackedString(219) + strProductName(intDevID)

        End Get

    End Property

    ''' <summary>
    ''' Returns a second name set per id and stage, separate from strProductName.
    ''' </summary>
    Public ReadOnly Property strProductNameKGDS(ByVal intDevID As Short, Optional ByVal intStage As Short = 0) As String

        Get
            ' This starting value is returned for any id or stage not matched below. Examples are
            ' id 60 with a stage other than 1 or 2, and ids 2, 3, 9 to 20 and 28 to 39.
            Dim strName As String = StringResources.ReadPackedString(219)

            ' Each case assigns strName and does not return, so one Return at the end serves every
            ' path. Unlike strProductName, the nested Selects for id 60 have no Case Else, which
            ' is how the start value survives.
            Select Case intDevID
                ' Entry 4715 is also assigned to ids 100, 101, 118 and 120 further down, so eight
                ' ids show this one name.
                Case 1, 4, 55, 76
                    strName = StringResources.ReadPackedString(4715)
                Case 7
                    strName = StringResources.ReadPackedString(4718)
                Case 8
                    strName = StringResources.ReadPackedString(4735)
                ' To ranges include both ends. No range in this Select overlaps another, so each
                ' id matches at most one case.
                Case 21 To 27, 40 To 44, 50, 51, 77 To 79, 90 To 92
                    ' Entry 4752 is the most shared. It is also assigned to 110, 111, 115 to 117,
                    ' 119, 121 to 126, 71, 72, 83, 84, 86 and 87, to id 60 at stage 2, and to the
                    ' defaults of 70 and 82.
                    strName = StringResources.ReadPackedString(4752)
                ' Entry 4761 is also the non-stage-1 name of ids 61, 62, 63, 81 and 85, and the
                ' only name of id 80.
                Case 45 To 49
                    strName = StringResources.ReadPackedString(4761)
                ' Entry 4768 is shared with id 64, with id 60 at stage 1 and with id 70 at stage
                ' 1.
                Case 56 To 58
                    strName = StringResources.ReadPackedString(4768)
                Case 100, 101, 118, 120
                    strName = StringResources.ReadPackedString(4715)
                ' Ids 102 and 103 are the only ids given entry 4779.
                Case 102, 103
                    strName = StringResources.ReadPackedString(4779)
                Case 110, 111, 115 To 117, 119, 121 To 126
                    strName = StringResources.ReadPackedString(4752)
                ' Example: stage 1 gives 4768 and stage 2 gives 4752. Stage 0, the default,
                ' matches neither, so the call returns entry 219, whereas strProductName returns
                ' entry 3697 for the same call.
                Case 60
                    Select Case intStage
                        Case 1
                            strName = StringResources.ReadPackedString(4768)
                        Case 2
                            strName = StringResources.ReadPackedString(4752)
                    End Select
                ' Ids 61, 62, 63, 81 and 85 all use this mapping: stage 1 gives 4784, and any
                ' other stage, including 0, gives 4761. Changing one block alone makes that id
                ' differ from the rest.
                Case 61
                    Select Case intStage
                        Case 1 : strName = StringResources.ReadPackedString(4784)
                        Case Else : strName = StringResources.ReadPackedString(4761)
                    End Select
                Case 62
                    Select Case intStage
                        Case 1 : strName = StringResources.ReadPackedString(4784)
                        Case Else : strName = StringResources.ReadPackedString(4761)
                    End Select
                Case 63
                    Select Case intStage
                        Case 1 : strName = StringResources.ReadPackedString(4784)
                        Case Else : strName = StringResources.ReadPackedString(4761)
                    End Select
                ' Here ids 64 to 69 return the same name for every stage, although strProductName
                ' splits them by stage.
                Case 64 : strName = StringResources.ReadPackedString(4768)
                ' Id 65 is the only id given entry 4791. Every stage returns it, while
                ' strProductName gives stage 1 and the others different names.
                Case 65 : strName = StringResources.ReadPackedString(4791)
                Case 66 : strName = StringResources.ReadPackedString(4784)
                Case 67 : strName = StringResources.ReadPackedString(4784)
                Case 68, 69 : strName = StringResources.ReadPackedString(4784)
                ' At stage 1 id 70 matches id 60, both 4768. At stage 0 it returns 4752, where id
                ' 60 falls back to 219.
                Case 70
                    Select Case intStage
                        Case 1 : strName = StringResources.ReadPackedString(4768)
                        Case Else : strName = StringResources.ReadPackedString(4752)
                    End Select
                Case 71, 72 : strName = StringResources.ReadPackedString(4752)
                ' Id 80 returns 4761 for every stage, although strProductName gives its stage 1 a
                ' separate name.
                Case 80 : strName = StringResources.ReadPackedString(4761)
                Case 81
                    Select Case intStage
                        Case 1 : strName = StringResources.ReadPackedString(4784)
                        Case Else : strName = StringResources.ReadPackedString(4761)
                    End Select
                ' Stage 1 shares 4784 with the other staged ids, but the default is 4752, not the
                ' 4761 used by 81 and 85.
                Case 82
                    Select Case intStage
                        Case 1 : strName = StringResources.ReadPackedString(4784)
                        Case Else : strName = StringResources.ReadPackedString(4752)
                    End Select
                ' Ids 83 and 84 share one entry for every stage, while strProductName splits 84 by
                ' stage.
                Case 83, 84 : strName = StringResources.ReadPackedString(4752)
                Case 85
                    Select Case intStage
                        Case 1 : strName = StringResources.ReadPackedString(4784)
                        Case Else : strName = StringResources.ReadPackedString(4761)
                    End Select
                Case 86, 87 : strName = StringResources.ReadPackedString(4752)
                ' Ids 200 and 201 each get an entry that no other id uses here.
                Case 200 : strName = StringResources.ReadPackedString(1121)
                Case 201 : strName = StringResources.ReadPackedString(1138)
            End Select

            ' If no case matched, or a nested Select had no branch for the stage, strName still
            ' holds entry 219.
            Return strName

        End Get

    End Property

    ''' <summary>
    ''' The stored value is in the internal unit. The getter divides by the converter's factor and
    ''' the setter multiplies by it, so a set followed by a get returns the same number unless the
    ''' factor changes in between. A factor of zero stores 0 on set, and the get then returns NaN.
    ''' </summary>
    Public Property Fs(ByVal intIndex As Short) As Double
        Get
            ' The factor is read from _unitConverter at each call, so _unitConverter must be set
            ' before any get or set. Example: with a factor of 2, a stored 10 reads as 5.
            Return _capacityPoints(intIndex).Value03 / _unitConverter.FFactorConversionFactor
        End Get
        Set(value As Double)
            ' Example: setting 5 with a factor of 2 stores 10. Values already stored are not
            ' rescaled when the factor changes later, so a get after a factor change divides by
            ' the new factor.
            _capacityPoints(intIndex).Value03 = value * _unitConverter.FFactorConversionFactor
        End Set
    End Property

    ''' <summary>
    ''' This uses the fixed 1.219909 instead of _unitConverter, so it works without a converter and
    ''' ignores the converter's current unit. Example: setting 2.0 stores 2.439818. It shares
    ''' Value03 with Fs, so a write through either one is seen by both.
    ''' </summary>
    Public Property FsEng(ByVal intIndex As Short) As Double
        Get
            ' Because Fs divides the same stored value by the converter's factor, Fs equals FsEng
            ' * 1.219909 / FFactorConversionFactor. When that factor is 1.219909 the two
            ' properties read the same number.
            Return _capacityPoints(intIndex).Value03 / 1.219909
        End Get
        Set(value As Double)
            ' This write replaces what Fs reads, so Fs afterwards returns value * 1.219909 divided
            ' by the converter's factor.
            _capacityPoints(intIndex).Value03 = value * 1.219909
        End Set
    End Property

    ''' <summary>
    ''' This property has no setter; Value04 is written through FsCrEng. A value v set there reads
    ''' back here as v * 1.219909 / FFactorConversionFactor.
    ''' </summary>
    Public ReadOnly Property Fscr(ByVal intIndex As Short) As Double
        Get
            ' Like Fs, this divides by the converter's factor at read time and needs
            ' _unitConverter to be set. With a factor of 1.219909, Fscr returns exactly what
            ' FsCrEng returns.
            Return _capacityPoints(intIndex).Value04 / _unitConverter.FFactorConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Same fixed factor as FsEng, applied to Value04 instead of Value03.
    ''' </summary>
    Public Property FsCrEng(ByVal intIndex As Short) As Double
        Get
            ' Example: a stored Value04 of 2.439818 reads back as 2.0, the same arithmetic as
            ' FsEng.
            Return _capacityPoints(intIndex).Value04 / 1.219909
        End Get
        Set(value As Double)
            ' Value04 is separate from Value03, so this setter changes what Fscr and FsCrEng read
            ' but leaves Fs and FsEng as they were.
            _capacityPoints(intIndex).Value04 = value * 1.219909
        End Set
    End Property

    ''' <summary>
    ''' The value is stored and returned with no unit conversion, so it needs neither _unitConverter
    ''' nor the fixed factor.
    ''' </summary>
    Public Property Efficiency(ByVal intIndex As Short) As Double
        Get
            ' The stored Value13 comes back directly with no division, so changing the converter's
            ' factor does not alter what this getter returns.
            Return _capacityPoints(intIndex).Value13
        End Get
        Set(value As Double)
            ' The value is written as given, with no scaling and no range check in this setter.
            ' Nothing here ties it to Value03 or Value04.
            _capacityPoints(intIndex).Value13 = value
        End Set
    End Property

#End Region

End Class
End Namespace
