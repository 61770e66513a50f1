' Turns a numeric device ID into a product-style code, a material label and a stage count for
' clsChev. There are three read-only parameterized properties, and each one branches on the same
' intDevID. strProductStyle can vary by print output. strMaterialName can vary by full-name and
' KGDS-export flags. intStages uses one special ID and otherwise the class's intChevCategoryID.
' The two string properties return "UNKNOWN" for IDs they do not list, and none of the properties
' keeps state, so they can be called in any order.
Imports AlleRio
Imports QuanoTro.clsLoadings
Imports VelteRio
Imports KGKOYSupport.clsKOYSupport

Namespace QualaNex
Partial Public Class clsChev

    ''' <summary>
    ''' The result is set by assigning to the property name inside the Select. isPrint only changes
    ''' the result for IDs 60 to 65, 67 to 72 and 80 to 87. For example, ID 61 gives "C23aa-bb" when
    ''' isPrint is True and "CX9i-j" otherwise. ID 66 gives "Mf3" either way.
    ''' </summary>
    Public ReadOnly Property strProductStyle(ByVal intDevID As Short, _
                                    Optional ByVal isPrint As Boolean = False) As String
        Get
            ' Select Case takes the first clause that lists the ID. To move an ID to another
            ' style, remove it from its current clause as well as adding it to the new one.
            Select Case intDevID
                ' The clauses at 14, 16, 36 and 38 all return "CX1". In the same way, the clauses
                ' at 18, 20 and 22 all return "CX6-CX8". Regrouping their IDs changes nothing as
                ' long as each ID still lands on the same string.
                Case 1, 2, 3, 76
                    strProductStyle = "CX1"
                Case 4, 5, 6, 55
                    strProductStyle = "CX1"
                Case 7, 8, 9, 10, 11, 12, 13
                    strProductStyle = "CX6-CX8"
                Case 14, 15, 16, 17
                    strProductStyle = "CX6-CX8"
                Case 18
                    strProductStyle = "CX6-CX8"
                Case 19, 20
                    strProductStyle = "CX9"
                ' The ID lists continue across lines by implicit line continuation after commas,
                ' so removing an ID must also keep the commas balanced.
                Case 21, 22, 23, 24, 25, 26, 27,
                    40, 41, 42, 43, 44, 50,
                    51, 77, 78, 79,
                    90, 91, 92
                    strProductStyle = "CX13"
                Case 45, 46, 47, 48,
                    49
                    strProductStyle = "CX34"
                Case 56, 57, 58
                    strProductStyle = "CX9e-f-g"
                Case 101, 120
                    strProductStyle = "CX1"
                Case 100, 118
                    strProductStyle = "CX1"
                Case 102, 103
                    strProductStyle = "CX3"
                Case 104, 105, 106, 107, 108, 109
                    strProductStyle = "Twin NV"
                Case 110, 111, 115, 116, 117, 119,
                    121, 122, 123, 124, 125, 126
                    strProductStyle = "CX13"
                Case 28, 29
                    strProductStyle = "CX3aa-bb"
                Case 30
                    strProductStyle = "CX3cc-fc"
                Case 31, 32, 33
                    strProductStyle = "CX9b-d"
                Case 34, 35, 36, 37, 52, 53, 54, 112, 113
                    strProductStyle = "CX21-CX30b-l-s"
                Case 38, 39
                    strProductStyle = "CX15"
                Case 60
                    If isPrint Then
                        strProductStyle = "CX19b-l-s"
                    Else
                        strProductStyle = "CX19cc"
                    End If
                Case 61
                    If isPrint Then
                        strProductStyle = "C23aa-bb"
                    Else
                        strProductStyle = "CX9i-j"
                    End If
                Case 62
                    If isPrint Then
                        strProductStyle = "CX31"
                    Else
                        strProductStyle = "CX30h"
                    End If
                Case 63
                    If isPrint Then
                        strProductStyle = "CX31"
                    Else
                        strProductStyle = "CX30h"
                    End If
                Case 64
                    If isPrint Then
                        strProductStyle = "d32x"
                    Else
                        strProductStyle = "CX1-7"
                    End If
                Case 65
                    If isPrint Then
                        strProductStyle = "Mf1"
                    Else
                        strProductStyle = "Mf2"
                    End If
                Case 66
                    strProductStyle = "Mf3"
                Case 67
                    If isPrint Then
                        strProductStyle = "CX31"
                    Else
                        strProductStyle = "CX30h"
                    End If
                Case 68
                    If isPrint Then
                        strProductStyle = "CX31"
                    Else
                        strProductStyle = "CX30h"
                    End If
                Case 69
                    If isPrint Then
                        strProductStyle = "C23aa-bb"
                    Else
                        strProductStyle = "CX9i-j"
                    End If
                Case 70
                    If isPrint Then
                        strProductStyle = "Mf6"
                    Else
                        strProductStyle = "Mf4"
                    End If
                Case 71
                    If isPrint Then
                        strProductStyle = "Mf5"
                    Else
                        strProductStyle = "d10 C37bb d11k-l d17c d23cc d29 g32 NK30v JB3"
                    End If
                Case 72
                    If isPrint Then
                        strProductStyle = "Mf5"
                    Else
                        strProductStyle = "d10 C37bb d11k-l d17c d23cc d29 g32 NK30v JB3"
                    End If
                Case 80
                    If isPrint Then
                        strProductStyle = "CX9j"
                    Else
                        strProductStyle = "CX9i-k"
                    End If
                Case 81
                    If isPrint Then
                        strProductStyle = "CX9j"
                    Else
                        strProductStyle = "CX9i-k"
                    End If
                Case 82
                    If isPrint Then
                        strProductStyle = "CX9j"
                    Else
                        strProductStyle = "CX9i-k"
                    End If
                Case 83
                    If isPrint Then
                        strProductStyle = "CX9k-l"
                    Else
                        strProductStyle = "CX_FC_Stand"
                    End If
                Case 84
                    If isPrint Then
                        strProductStyle = "CX9k-l"
                    Else
                        strProductStyle = "CX_FC_Stand"
                    End If
                Case 85
                    If isPrint Then
                        strProductStyle = "KLAB_2x2_4H"
                    Else
                        strProductStyle = "JAC"
                    End If
                Case 86
                    If isPrint Then
                        strProductStyle = "Mf5"
                    Else
                        strProductStyle = "d10 C37bb d11k-l d17c d23cc d29 g32 NK30v JB3"
                    End If
                Case 87
                    If isPrint Then
                        strProductStyle = "Mf5"
                    Else
                        strProductStyle = "d10 C37bb d11k-l d17c d23cc d29 g32 NK30v JB3"
                    End If
                Case 200
                    strProductStyle = "CX20aa-ab"
                Case 201
                    strProductStyle = "CX20cc-dd"
                ' This branch catches IDs absent from every clause, such as 59, 73, 114 or any
                ' negative value.
                Case Else
                    strProductStyle = "UNKNOWN"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Only intDevID is used, and the value is 1, 2 or 3.
    ''' </summary>
    Public ReadOnly Property intStages(ByVal intDevID As Short) As Short
        Get

            ' The default of 1 also applies to IDs that no other property recognizes.
            intStages = 1
            ' ID 66 is tested first, so it returns 3 without consulting its category.
            If intDevID = 66 _
                    Then
                intStages = 3
            ElseIf intChevCategoryID(intDevID) = 4 Or intChevCategoryID(intDevID) = 5 Then
                intStages = 2
            End If
        End Get
    End Property

    ''' <summary>
    ''' isKGDSExport is checked before isFullName wherever both appear, so export mode overrides the
    ''' full-name choice. isFullName only changes the text for IDs 28, 29, 40 to 44, 117, 123 and
    ''' 124. In every other IIf, both branches hold the same string.
    ''' </summary>
    Public ReadOnly Property strMaterialName(ByVal intDevID As Short, _
                                    Optional ByVal isFullName As Boolean = False, _
                                    Optional ByVal isKGDSExport As Boolean = False _
                                    ) _
                                    As String
        Get
            Select Case intDevID

                ' IDs 200 and 201 have a product style but appear in no clause here, so they get
                ' "UNKNOWN" from this property.
                Case 1, 2, 4, 5, 7, 8, _
                    11, 14, 16, 18, 19, 24, _
                    26, 30, 34, 45, 46, _
                    47, 48, 49, 50, 52, _
                    53, 54, 55, 76, _
                    79, 80, 90, _
                    91, 100, 101, 102, 103, _
                    116, 120, 121, 122

                    ' IIf evaluates both arguments and returns Object, which is converted to
                    ' String on assignment. Because both arguments are equal, the result is
                    ' "Ch_Ro" whatever isFullName is.
                    strMaterialName = IIf(isFullName, "Ch_Ro", "Ch_Ro")

                Case 3, 6, 10, 13, 15, 17, _
                    20, 35, 36, 38, 112, _
                    113

                    strMaterialName = IIf(isFullName, "Ch_Ro_M_St", "Ch_Ro_M_St")


                Case 9, 12

                    ' For ID 9 with both flags True, the export test wins and the result is
                    ' "Ch_Ro", not "Ch_Ro_Ch_red".
                    If isKGDSExport Then
                        strMaterialName = "Ch_Ro"
                    Else
                        strMaterialName = IIf(isFullName, "Ch_Ro_Ch_red", "Ch_Ro_Ch_red")
                    End If


                Case 21, 22, 23, 25, 31, 32, _
                    33, 51, 61, 62, _
                    66, 67, 68, 69, _
                    71, 72, 77, 78, _
                    81, 82, 83, 84, _
                    85, 87, _
                    110, 111, 119

                    strMaterialName = IIf(isFullName, "Ch_Ro_M_He_M_St", "Ch_Ro_M_He_M_St")

                Case 27, 39, 56, 57, 58, _
                    60, 64, 65, 70, 86, _
                    92

                    strMaterialName = IIf(isFullName, "Ch_Ro_M_ho", "Ch_Ro_M_ho")

                Case 40, 41, 42, 117, 123, 124
                    ' This is a three-way choice for ID 40. Export returns "Ch_Ro_M_ho" regardless
                    ' of isFullName. Otherwise isFullName True returns "Ch_Satin_red_nickel" and
                    ' False returns "Ch_red_nickel".
                    If isKGDSExport Then
                        strMaterialName = "Ch_Ro_M_ho"
                    ElseIf isFullName Then
                        strMaterialName = "Ch_Satin_red_nickel"
                    Else
                        strMaterialName = "Ch_red_nickel"
                    End If
                Case 43, 44
                    ' This has the same precedence as the clause above, with glossy wording. The
                    ' short form "Ch_glossy_re_nick" is not a prefix of the full one.
                    If isKGDSExport Then
                        strMaterialName = "Ch_Ro_M_ho"
                    ElseIf isFullName Then
                        strMaterialName = "Ch_glossy_red_nickel"
                    Else
                        strMaterialName = "Ch_glossy_re_nick"
                    End If
                ' In export mode, ID 118 becomes "Ch_Ro". Without export, both flag values give
                ' "Ch_Ro_M_ox_red_M_BrCb".
                Case 118

                    If isKGDSExport Then
                        strMaterialName = "Ch_Ro"
                    ElseIf isFullName Then
                        strMaterialName = "Ch_Ro_M_ox_red_M_BrCb"
                    Else
                        strMaterialName = "Ch_Ro_M_ox_red_M_BrCb"
                    End If

                ' IDs 104 to 109 ignore both flags, so they return the same label even when
                ' isKGDSExport is True.
                Case 104, 105, 106, 107

                    strMaterialName = "Chrom_red_Satin_Nickel"

                Case 108, 109

                    strMaterialName = "Chr_Sat_Ni_Red_Lam"

                ' In export mode these IDs return "Ch_Ro_M_ho". Otherwise both isFullName values
                ' give "Ch_Sa_ni_red_RL".
                Case 115, 125, 126
                    If isKGDSExport Then
                        strMaterialName = "Ch_Ro_M_ho"

                    ElseIf isFullName Then
                        strMaterialName = "Ch_Sa_ni_red_RL"
                    Else
                        strMaterialName = "Ch_Sa_ni_red_RL"
                    End If
                Case 28

                    ' IDs 28 and 29 share the short name "Chr-Ring_tem" and differ only in the
                    ' full name. So for these two IDs, a caller comparing short names cannot tell
                    ' them apart.
                    strMaterialName = IIf(isFullName, "Chrom ring oil tempered", "Chr-Ring_tem")
                Case 29

                    strMaterialName = IIf(isFullName, "Chrom ring lacquered", "Chr-Ring_tem")

                Case 37

                    ' ID 37 returns a comma-separated list rather than a single label, unchanged
                    ' by either flag. Callers that split on commas will see three parts.
                    strMaterialName = "9017, 9005, 9010"

                Case 63

                    ' ID 63 follows the pattern of 9 and 12: export mode returns "Ch_Ro", and
                    ' otherwise it returns a fixed label that isFullName does not change.
                    If isKGDSExport Then
                        strMaterialName = "Ch_Ro"
                    Else
                        strMaterialName = "Chrom_red_Cr_rust"
                    End If
                ' This is reached for unlisted IDs such as 59, 73, 114, 200 or 201. The flags are
                ' not consulted.
                Case Else
                    strMaterialName = "UNKNOWN"
            End Select
        End Get
    End Property

End Class
End Namespace
