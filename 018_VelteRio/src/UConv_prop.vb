' Turns a pair of numeric codes, a category code and a unit index within that category, into a
' display label taken from the resource string table by numeric id. GetUnitLabel loads a fallback
' label first, then replaces it only when both codes match a listed case, so unknown pairs return
' the fallback instead of raising an error. The optional Full flag chooses an alternate label in
' just three pairs: 5/3, 20/0 and 20/1. No state is kept between calls, so the result depends only
' on the arguments and the string table contents.
Partial Public Class UConv

#Region "Tool Texts"

    Private Function GetUnitLabel(ByVal System As Short, ByVal UnitType As Short, _
                                  Optional ByVal Full As Boolean = False) As String

        ' Every call does this lookup, even when a case later replaces the result, so a matching
        ' pair costs two string-table reads. This value is returned when System matches no case,
        ' when UnitType is outside a category's listed indices, or when Case Else is reached. For
        ' example, (16, 4) returns the text for id 9247, because the first category lists only 0
        ' to 3.
        Dim Str As String = Resources.StringTable.GetString(9247)
        ' The System values are neither contiguous nor sorted, and each value appears only once,
        ' so the order of the cases never changes the result. Visual Basic runs only the first
        ' Case that matches, so a new category must use a number not already listed. If it reused
        ' one, the earlier Case would hide the new branch without any error.
        Select Case System
            ' This category accepts indices 0 to 3. Because the arguments are Short, negative or
            ' larger indices are legal inputs, and they simply keep the fallback label.
            Case 16
#Region "FFlow"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(1241)

                    Case 1
                        Str = Resources.StringTable.GetString(1244)

                    Case 2
                        Str = Resources.StringTable.GetString(1249)
                    Case 3
                        Str = Resources.StringTable.GetString(1254)
                End Select
#End Region
            ' Indices 2 and 3 use ids 1401 and 1414, the same ids as indices 0 and 1 of System 21.
            ' Editing those string-table entries changes the labels in both categories.
            Case 51
#Region "Density"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(9254)

                    Case 1
                        Str = Resources.StringTable.GetString(9265)

                    Case 2
                        Str = Resources.StringTable.GetString(1401)

                    Case 3
                        Str = Resources.StringTable.GetString(1414)

                End Select
#End Region
            ' Four units, indices 0 to 3, with ids used only in this category; any other index
            ' keeps the fallback.
            Case 3
#Region "Pressure"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(1888)

                    Case 1
                        Str = Resources.StringTable.GetString(1899)

                    Case 2
                        Str = Resources.StringTable.GetString(1910)

                    Case 3
                        Str = Resources.StringTable.GetString(1923)

                End Select
#End Region
            ' Codes 2 and 4 share one inner table, so both always produce the same label for the
            ' same index. To give them different labels, this case has to be split into two
            ' separate Case blocks.
            Case 2, 4
#Region "Length / LinearEqty"
                Select Case UnitType
                    ' Indices 0 and 3 give the same text. For example, (4, 3) and (2, 0) both
                    ' return id 1959, so index 3 has no label of its own here.
                    Case 0, 3
                        Str = Resources.StringTable.GetString(1959)

                    Case 1
                        Str = Resources.StringTable.GetString(1970)

                    Case 2
                        Str = Resources.StringTable.GetString(1983)

                    ' After the shared 0/3 entry, indices 4 to 7 continue with their own ids. The
                    ' range with a label is therefore 0 to 7, and index 8 or above falls back.
                    Case 4
                        Str = Resources.StringTable.GetString(2001)

                    Case 5
                        Str = Resources.StringTable.GetString(2014)

                    Case 6
                        Str = Resources.StringTable.GetString(2027)

                    Case 7
                        Str = Resources.StringTable.GetString(2040)

                End Select
#End Region
            ' Six units, indices 0 to 5. Index 3 is the only one here whose label depends on Full,
            ' and indices 0 to 2 share ids with System 33.
            Case 5
#Region "Area"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(2080)

                    Case 1
                        Str = Resources.StringTable.GetString(2089)

                    Case 2
                        Str = Resources.StringTable.GetString(2098)

                    Case 3
                        ' Full chooses the longer form. (5, 3, True) returns id 2109, while (5,
                        ' 3), with Full defaulting to False, returns id 2471.
                        If Full Then
                            Str = Resources.StringTable.GetString(2109)
                        Else
                            Str = Resources.StringTable.GetString(2471)
                        End If

                    Case 4
                        Str = Resources.StringTable.GetString(9278)

                    Case 5
                        ' Id 2495 is also Volume index 3, so the same text appears under two
                        ' categories at different indices.
                        Str = Resources.StringTable.GetString(2495)

                End Select
#End Region
            ' Indices 0 to 2 reuse exactly the ids of System 5 indices 0 to 2. Index 3 gets id
            ' 9287 and, unlike System 5 index 3, ignores Full.
            Case 33
#Region "AreaEqty"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(2080)

                    Case 1
                        Str = Resources.StringTable.GetString(2089)

                    Case 2
                        Str = Resources.StringTable.GetString(2098)
                    Case 3
                        Str = Resources.StringTable.GetString(9287)

                End Select
#End Region
            ' The largest table, with indices 0 to 25. Index 0 reuses id 2098, which is index 2 of
            ' Systems 5 and 33, and index 11 reuses id 2080, which is index 0 of those same
            ' categories. So equal indices across these categories do not mean equal labels.
            Case 8
#Region "Volume"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(2098)

                    Case 1
                        Str = Resources.StringTable.GetString(2583)

                    Case 2
                        Str = Resources.StringTable.GetString(2590)

                    Case 3
                        Str = Resources.StringTable.GetString(2495)

                    Case 4
                        Str = Resources.StringTable.GetString(2597)

                    Case 5
                        Str = Resources.StringTable.GetString(2612)

                    Case 6
                        Str = Resources.StringTable.GetString(2623)

                    Case 7
                        Str = Resources.StringTable.GetString(2484)

                    Case 8
                        Str = Resources.StringTable.GetString(2634)

                    Case 9
                        Str = Resources.StringTable.GetString(2647)

                    Case 10
                        Str = Resources.StringTable.GetString(2660)

                    Case 11
                        ' Same id as System 5 index 0 and System 33 index 0. Changing that entry
                        ' affects all three categories.
                        Str = Resources.StringTable.GetString(2080)

                    Case 12
                        Str = Resources.StringTable.GetString(2673)

                    Case 13
                        Str = Resources.StringTable.GetString(2680)

                    Case 14
                        Str = Resources.StringTable.GetString(2687)

                    Case 15
                        Str = Resources.StringTable.GetString(2698)

                    Case 16
                        Str = Resources.StringTable.GetString(2709)

                    Case 17
                        Str = Resources.StringTable.GetString(2724)

                    Case 18
                        Str = Resources.StringTable.GetString(2739)

                    Case 19
                        Str = Resources.StringTable.GetString(2750)

                    Case 20
                        Str = Resources.StringTable.GetString(2765)

                    Case 21
                        Str = Resources.StringTable.GetString(2774)

                    Case 22
                        Str = Resources.StringTable.GetString(2787)

                    Case 23
                        Str = Resources.StringTable.GetString(2796)

                    Case 24
                        Str = Resources.StringTable.GetString(2809)

                    Case 25
                        Str = Resources.StringTable.GetString(2820)

                End Select
#End Region
            ' Four units, indices 0 to 3; any other index keeps the fallback label.
            Case 14
#Region "WghtMass"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(3464)

                    Case 1
                        Str = Resources.StringTable.GetString(3469)

                    Case 2
                        Str = Resources.StringTable.GetString(3476)

                    Case 3
                        Str = Resources.StringTable.GetString(3483)

                End Select
#End Region
            ' Four units, indices 0 to 3, with ids found nowhere else in this method.
            Case 67
#Region "MassFlow"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(3904)

                    Case 1
                        Str = Resources.StringTable.GetString(3909)

                    Case 2
                        Str = Resources.StringTable.GetString(3916)

                    Case 3
                        Str = Resources.StringTable.GetString(3923)

                End Select
#End Region
            ' Seven units, indices 0 to 6; the ids run in increasing order with the index.
            Case 24
#Region "SpHeat"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(1281)

                    Case 1
                        Str = Resources.StringTable.GetString(1294)

                    Case 2
                        Str = Resources.StringTable.GetString(1307)

                    Case 3
                        Str = Resources.StringTable.GetString(1324)

                    Case 4
                        Str = Resources.StringTable.GetString(1337)

                    Case 5
                        Str = Resources.StringTable.GetString(1352)

                    Case 6
                        Str = Resources.StringTable.GetString(1365)

                End Select
#End Region
            ' Ids 1452 and 1459 are also the Full = True labels of System 20 indices 0 and 1. The
            ' two categories therefore show the same long text for those indices.
            Case 18
#Region "Torque"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(1452)

                    Case 1
                        Str = Resources.StringTable.GetString(1459)

                    Case 2
                        Str = Resources.StringTable.GetString(1468)

                    Case 3
                        Str = Resources.StringTable.GetString(1479)

                End Select
#End Region
            ' A two-unit category, indices 0 and 1, with no region label; every other index falls
            ' back.
            Case 63
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(9300)

                    Case 1
                        Str = Resources.StringTable.GetString(9315)

                End Select
            ' Two units, indices 0 and 1, using ids separate from System 63.
            Case 64
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(9332)

                    Case 1
                        Str = Resources.StringTable.GetString(9347)

                End Select
            ' Both indices depend on Full. For example, (20, 1, True) returns id 1459, the same as
            ' Torque index 1, while (20, 1) returns id 9395. Indices 2 and up keep the fallback
            ' whatever Full is.
            Case 20
#Region "SpHeatDiff"
                Select Case UnitType
                    Case 0
                        If Full Then
                            Str = Resources.StringTable.GetString(1452)
                        Else
                            Str = Resources.StringTable.GetString(9364)
                        End If

                    Case 1
                        If Full Then
                            Str = Resources.StringTable.GetString(1459)
                        Else
                            Str = Resources.StringTable.GetString(9395)
                        End If

                End Select
#End Region
            ' Only indices 0 and 1 are listed here.
            Case 9
#Region "Temperature"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(2868)

                    Case 1
                        Str = Resources.StringTable.GetString(2885)

                End Select
#End Region
            ' Two units, indices 0 and 1; every other index falls back.
            Case 66
#Region "Speed"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(9430)

                    Case 1
                        Str = Resources.StringTable.GetString(9441)

                End Select
#End Region
            ' Two units, indices 0 and 1; every other index falls back.
            Case 10
#Region "Power"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(1706)

                    Case 1
                        Str = Resources.StringTable.GetString(1721)

                End Select
#End Region
            ' Five units, indices 0 to 4. System 65 reuses two of these ids, but at different
            ' positions.
            Case 23
#Region "BTU/Hr"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(3607)

                    Case 1
                        Str = Resources.StringTable.GetString(3620)

                    Case 2
                        Str = Resources.StringTable.GetString(3641)

                    Case 3
                        Str = Resources.StringTable.GetString(3656)

                    Case 4
                        Str = Resources.StringTable.GetString(3669)

                End Select
#End Region

            ' The indices are remapped against System 23. Index 1 gives id 3641, which is System
            ' 23 index 2, and indices 3 and 4 both give id 3607, which is System 23 index 0. Index
            ' 5 or above keeps the fallback label.
            Case 65
#Region "BTU/Hr Cnv"

                Select Case UnitType
                    Case 0
                        ' Indices 0 and 2 of this category are the only places where the result is
                        ' set directly to an empty string instead of a table lookup. Callers
                        ' receive that string, not the fallback label.
                        Str = ""

                    Case 1
                        Str = Resources.StringTable.GetString(3641)

                    Case 2
                        Str = ""

                    Case 3
                        Str = Resources.StringTable.GetString(3607)

                    Case 4
                        Str = Resources.StringTable.GetString(3607)

                End Select

#End Region
            ' Twenty-two units, indices 0 to 21. Case 2 is written before Case 1, but every
            ' literal is distinct, so the order does not affect the result. Indices 10 to 13 come
            ' from one block of ids, and indices 14 to 21 from another.
            Case 12
#Region "Velocity"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(9454)
                    Case 2
                        Str = Resources.StringTable.GetString(9467)

                    Case 1
                        Str = Resources.StringTable.GetString(3000)

                    Case 3
                        Str = Resources.StringTable.GetString(3024)

                    Case 4
                        Str = Resources.StringTable.GetString(3033)

                    Case 5
                        Str = Resources.StringTable.GetString(3056)

                    Case 6
                        Str = Resources.StringTable.GetString(3071)

                    Case 7
                        Str = Resources.StringTable.GetString(3096)

                    Case 8
                        Str = Resources.StringTable.GetString(3113)

                    Case 9
                        Str = Resources.StringTable.GetString(3136)

                    Case 10
                        Str = Resources.StringTable.GetString(3151)
                    Case 11
                        Str = Resources.StringTable.GetString(3172)
                    Case 12
                        Str = Resources.StringTable.GetString(3193)
                    Case 13
                        Str = Resources.StringTable.GetString(3212)
                    Case 14
                        Str = Resources.StringTable.GetString(9480)

                    Case 15
                        Str = Resources.StringTable.GetString(9495)

                    Case 16
                        Str = Resources.StringTable.GetString(9510)

                    Case 17
                        Str = Resources.StringTable.GetString(9527)

                    Case 18
                        Str = Resources.StringTable.GetString(9544)

                    Case 19
                        Str = Resources.StringTable.GetString(9565)

                    Case 20
                        Str = Resources.StringTable.GetString(9586)

                    Case 21
                        Str = Resources.StringTable.GetString(9599)

                End Select
#End Region
            ' Indices 0 and 1 return the same ids as System 51 indices 2 and 3.
            Case 21
#Region "Kinematic Viscosity"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(1401)

                    Case 1
                        Str = Resources.StringTable.GetString(1414)

                End Select
#End Region

            ' Six units, indices 0 to 5. Index 3 uses id 4041, which Systems 30 and 31 place at
            ' other indices.
            Case 22
#Region "Specific Heat Capacity"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(1801)

                    Case 1
                        Str = Resources.StringTable.GetString(1812)

                    Case 2
                        Str = Resources.StringTable.GetString(1825)

                    Case 3
                        Str = Resources.StringTable.GetString(4041)

                    Case 4
                        Str = Resources.StringTable.GetString(1851)

                    Case 5
                        Str = Resources.StringTable.GetString(1858)

                End Select
#End Region
            ' This category follows System 22 at indices 0, 1, 2 and 5. Index 3 gets its own id,
            ' 9612, and index 4 gets id 4041, which is System 22 index 3. Matching indices across
            ' the two categories are not always the same label.
            Case 30
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(1801)

                    Case 1
                        Str = Resources.StringTable.GetString(1812)

                    Case 2
                        Str = Resources.StringTable.GetString(1825)

                    Case 3
                        Str = Resources.StringTable.GetString(9612)

                    Case 4
                        Str = Resources.StringTable.GetString(4041)

                    Case 5
                        Str = Resources.StringTable.GetString(1858)

                End Select
            ' Five units, indices 0 to 4. Index 0 has its own id, and indices 1 to 4 use ids found
            ' only here.
            Case 32
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(9619)

                    Case 1
                        Str = Resources.StringTable.GetString(4246)

                    Case 2
                        Str = Resources.StringTable.GetString(4265)

                    Case 3
                        Str = Resources.StringTable.GetString(4282)

                    Case 4
                        Str = Resources.StringTable.GetString(4305)

                End Select
            ' Two units, indices 0 and 1. Their ids, 4054 and 4111, reappear as System 31 indices
            ' 3 and 4.
            Case 70
#Region "Volumetric Heat Transfer Coeff, a"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(4054)

                    Case 1
                        Str = Resources.StringTable.GetString(4111)

                End Select

#End Region
            ' Mixes ids from Systems 22 and 70 in a new order. Index 0 gives 1801, 1 gives 4041, 2
            ' gives 1812, 3 gives 4054 and 4 gives 4111.
            Case 31
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(1801)

                    Case 1
                        Str = Resources.StringTable.GetString(4041)

                    Case 2
                        Str = Resources.StringTable.GetString(1812)

                    Case 3
                        Str = Resources.StringTable.GetString(4054)

                    Case 4
                        Str = Resources.StringTable.GetString(4111)

                End Select
            ' This category uses If/Else rather than Select Case. Any UnitType other than 0,
            ' including negatives and values far out of range, returns id 1970. For example, (61,
            ' 7) gives the same text as (2, 1). It is the only category where an unlisted index
            ' never reaches the fallback label.
            Case 61
#Region "Volumetric Heat Rate, qv"
                If UnitType = 0 Then
                    Str = Resources.StringTable.GetString(9638)
                Else
                    Str = Resources.StringTable.GetString(1970)
                End If
#End Region
            ' Three units, indices 0 to 2.
            Case 25
#Region "Heat Flux Density, qw"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(3402)

                    Case 1
                        Str = Resources.StringTable.GetString(3413)

                    Case 2
                        Str = Resources.StringTable.GetString(3426)

                End Select
#End Region
            ' Three units, indices 0 to 2, whose ids do not overlap with System 29.
            Case 56
#Region "Angle"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(9651)

                    Case 1
                        Str = Resources.StringTable.GetString(3841)

                    Case 2
                        Str = Resources.StringTable.GetString(3860)

                End Select

#End Region
            ' Eleven units, indices 0 to 10. Index 1 uses id 2176, while the others come from the
            ' 9666 to 9877 range.
            Case 6
#Region "Acceleration"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(9666)

                    Case 1
                        Str = Resources.StringTable.GetString(2176)

                    Case 2
                        Str = Resources.StringTable.GetString(9689)

                    Case 3
                        Str = Resources.StringTable.GetString(9712)

                    Case 4
                        Str = Resources.StringTable.GetString(9735)

                    Case 5
                        Str = Resources.StringTable.GetString(9760)

                    Case 6
                        Str = Resources.StringTable.GetString(9785)

                    Case 7
                        Str = Resources.StringTable.GetString(9808)

                    Case 8
                        Str = Resources.StringTable.GetString(9831)

                    Case 9
                        Str = Resources.StringTable.GetString(9854)

                    Case 10
                        Str = Resources.StringTable.GetString(9877)

                End Select

#End Region
            ' Two units, indices 0 and 1.
            Case 58
#Region "Force / Accel"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(9898)

                    Case 1
                        Str = Resources.StringTable.GetString(9925)

                End Select

#End Region
            ' Three units, indices 0 to 2. Index 2 uses id 6035, which appears nowhere else in
            ' this method.
            Case 11
#Region "Friction Factor, f"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(9952)

                    Case 1
                        Str = Resources.StringTable.GetString(9957)

                    Case 2
                        Str = Resources.StringTable.GetString(6035)

                End Select

#End Region
            ' Two units, indices 0 and 1.
            Case 59
#Region "Flux/Grid system"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(9962)

                    Case 1
                        Str = Resources.StringTable.GetString(9981)

                End Select
#End Region

            ' Four units, indices 0 to 3, with consecutive ids 10000 to 10031.
            Case 62
#Region "Absolute Roughness"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(10000)

                    Case 1
                        Str = Resources.StringTable.GetString(10009)

                    Case 2
                        Str = Resources.StringTable.GetString(10020)

                    Case 3
                        Str = Resources.StringTable.GetString(10031)

                End Select
#End Region

            ' Two units, indices 0 and 1.
            Case 28
#Region "Non_Dimensional"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(3713)

                    Case 1
                        Str = Resources.StringTable.GetString(3718)

                End Select
#End Region
            ' A separate table from System 56, even though the region labels look alike. Its ids
            ' differ, so editing one table leaves the other unchanged.
            Case 29
#Region "      Angle"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(3742)

                    Case 1
                        Str = Resources.StringTable.GetString(3751)

                    Case 2
                        Str = Resources.StringTable.GetString(3754)

                End Select
#End Region

            ' Six units, indices 0 to 5; any other index keeps the fallback label.
            Case 68
#Region "Fuel Flow"
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(10042)

                    Case 1
                        Str = Resources.StringTable.GetString(10057)

                    Case 2
                        Str = Resources.StringTable.GetString(10066)

                    Case 3
                        Str = Resources.StringTable.GetString(10079)

                    Case 4
                        Str = Resources.StringTable.GetString(10094)

                    Case 5
                        Str = Resources.StringTable.GetString(10103)

                End Select
#End Region

            ' Six units, indices 0 to 5, with ids that follow right after System 68's, and no
            ' region label.
            Case 69
                Select Case UnitType
                    Case 0
                        Str = Resources.StringTable.GetString(10116)

                    Case 1
                        Str = Resources.StringTable.GetString(10131)

                    Case 2
                        Str = Resources.StringTable.GetString(10140)

                    Case 3
                        Str = Resources.StringTable.GetString(10153)

                    Case 4
                        Str = Resources.StringTable.GetString(10170)

                    Case 5
                        Str = Resources.StringTable.GetString(10181)

                End Select

            ' This empty branch leaves Str at the fallback label from the first lookup, so an
            ' unknown System code returns that text and never throws.
            Case Else
        End Select


        ' Whichever assignment ran last is returned. For any pair other than the three
        ' Full-dependent ones, the Full argument has no effect on this value.
        Return Str

    End Function

#End Region

End Class
