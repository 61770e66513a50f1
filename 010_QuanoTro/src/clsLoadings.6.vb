' Part of clsLoadings that holds per-loading packing data, the flooding-model choice,
' percent-flood and effective-capacity inputs, and pressure-drop readings. Each indexed member
' reads or writes a field of the element of c87744e6b82f213e41d7b5957385a4054 chosen by intLIndex.
' Packing style numbers are classified by numeric ranges and lists, and isPackingTypeOK gates most
' derived readings, which return -1, "#N/A" or vbNullString when it fails. The four capacity input
' setters keep one mode flag per loading: a positive value clears the other flags, stores the
' value and raises UpdateAndCalculate. Members named ...Set or Set... store raw values and raise
' no event.
Option Strict Off
Option Explicit On

Imports AlleRio47

Partial Public Class clsLoadings

    ''' <summary>
    ''' Backing field for isTopBottomPackHeight; its setter compares against this value, so the zone
    ''' copy only runs on a change from False to True.
    ''' </summary>
    Private c73fe1713804cee12a72a59b059ce04e7 As Boolean

#Region " flag properties for MultiSelect mode "

    ''' <summary>
    ''' SetFloodModel writes this directly; isConstLiq reads it, and strFloodModelName and
    ''' strFullFloodModelName pick their text from it.
    ''' </summary>
    Private c2619a743239548c3e9f14a00b57ca4df As Boolean   'flag Const Liq flooding model
    Public Property isConstLiq() As Boolean
        Get
            Return c2619a743239548c3e9f14a00b57ca4df
        End Get
        Set(ByVal Value As Boolean)
            c2619a743239548c3e9f14a00b57ca4df = Value
        End Set
    End Property

    Private cf8114c38532de21818be38faa1ee5588 As Boolean
    Public Property isEffCapOnly() As Boolean
        Get
            Return cf8114c38532de21818be38faa1ee5588
        End Get
        Set(ByVal Value As Boolean)
            cf8114c38532de21818be38faa1ee5588 = Value
        End Set
    End Property

    ''' <summary>
    ''' When False, PctFloodMax also considers the system-limit flood and keeps the larger value;
    ''' when True, PctFloodMax returns PctFlood401 alone.
    ''' </summary>
    Private cdabed65fcef677dc60795296bdbb2b08 As Boolean

    Private c8e60503f03bbe99825a96c7f2b9194a2 As Boolean
    'flag to tell 401B and 401 apart
    Public Property is401BModelSet() As Boolean
        Get
            Return c8e60503f03bbe99825a96c7f2b9194a2
        End Get
        Set(ByVal Value As Boolean)
            c8e60503f03bbe99825a96c7f2b9194a2 = Value
        End Set
    End Property

    Public Property isTopBottomPackHeight() As Boolean
        Get
            Return c73fe1713804cee12a72a59b059ce04e7
        End Get
        Set(ByVal Value As Boolean)
            ' Setting the same value again does nothing, so repeated assignments of True do not
            ' copy zone data a second time.
            If c73fe1713804cee12a72a59b059ce04e7 <> Value Then
                c73fe1713804cee12a72a59b059ce04e7 = Value
                ' Only switching on copies data; switching back to False leaves the zone names and
                ' diameters as they are.
                If c73fe1713804cee12a72a59b059ce04e7 Then
                    Dim i As Short
                    ' Zones are handled in pairs (i, i+1). A non-blank name in the even slot
                    ' overwrites the odd slot; otherwise the odd name is copied down. For example,
                    ' pair ("Top", "") becomes ("Top", "Top"), and ("", "Bed") becomes ("Bed",
                    ' "Bed").
                    For i = 0 To intTotalZones Step 2
                        If Trim(ZoneName(i)) <> "" Then
                            ZoneName(i + 1) = ZoneName(i)
                        Else
                            ZoneName(i) = ZoneName(i + 1)
                        End If
                        ' The diameter always flows from the even zone to the odd zone for
                        ' GenericOp, whichever way the name was copied.
                        TwrDiaM(i + 1, GenericOp) = TwrDiaM(i, GenericOp)
                    Next i
                End If
            End If
        End Set
    End Property

#End Region

#Region " Packing readings "

    Public Function isPackingWithEffCapacity(ByVal intLIndex As Short) As Boolean
        ' In VB And binds tighter than Or, so this reads IMTP Or (INTALOX And not 858). Style 803
        ' gives True, 855 gives True, and 858 is INTALOX but is excluded by the last test, giving
        ' False.
        If isIMTPPacking(c87744e6b82f213e41d7b5957385a4054(intLIndex).c8872e82d09852c25c60f807c3a50e37d) Or _
            isINTALOXPacking(c87744e6b82f213e41d7b5957385a4054(intLIndex).c8872e82d09852c25c60f807c3a50e37d) And _
            Not (c87744e6b82f213e41d7b5957385a4054(intLIndex).c8872e82d09852c25c60f807c3a50e37d = 858) Then
            Return True
        Else
            Return False
        End If
    End Function

    'Booleans to indicate what packing type it is
    Function isIMTPPacking(ByVal intStyleNum As Short) As Boolean
        Dim result As Boolean = False
        ' Only the six styles 801 to 806 count as IMTP; any other number, including 800 or 807,
        ' gives False.
        Select Case intStyleNum
            Case 801, 802, 803, 804, 805, 806
                result = True
        End Select
        Return result
    End Function

    Function isINTALOXPacking(ByVal intStyleNum As Short) As Boolean
        Dim result As Boolean = False
        ' The eight styles 851 to 858 count as INTALOX here, although isPackingWithEffCapacity
        ' excludes 858.
        Select Case intStyleNum
            Case 851, 852, 853, 854, _
            855, 856, 857, _
            858
                result = True
        End Select
        Return result
    End Function

    Private ReadOnly Property isIlmenitePackings(ByVal intLIndex As Short) As Boolean
        Get
            ' Both bounds are strict, so styles 501 to 599 qualify while 500 and 600 do not. The
            ' Norpro and CMR ranges below follow the same rule with 601 to 699 and 701 to 799.
            If c87744e6b82f213e41d7b5957385a4054(intLIndex).c8872e82d09852c25c60f807c3a50e37d > 500 And _
                c87744e6b82f213e41d7b5957385a4054(intLIndex).c8872e82d09852c25c60f807c3a50e37d < 600 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Private ReadOnly Property isNorproPackings(ByVal intLIndex As Short) As Boolean
        Get
			If c87744e6b82f213e41d7b5957385a4054(intLIndex).c8872e82d09852c25c60f807c3a50e37d > 600 And _
							c87744e6b82f213e41d7b5957385a4054(intLIndex).c8872e82d09852c25c60f807c3a50e37d < 700 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

	Public ReadOnly Property isCMRAminePackings(ByVal intLIndex As Short) As Boolean
		Get
			If c87744e6b82f213e41d7b5957385a4054(intLIndex).c8872e82d09852c25c60f807c3a50e37d > 700 And _
							c87744e6b82f213e41d7b5957385a4054(intLIndex).c8872e82d09852c25c60f807c3a50e37d < 800 Then
				Return True
			Else
				Return False
			End If
		End Get
	End Property

#End Region

#Region " Percent Flood "

    Public WriteOnly Property SetFloodModel() As String
        Set(ByVal Value As String)
            ' The value is trimmed before matching. Any text other than "401" or "Const Press"
            ' leaves the current model unchanged rather than resetting it.
            Select Case Trim(Value)
                Case "401"
                    c2619a743239548c3e9f14a00b57ca4df = False
                Case "Const Press"
                    c2619a743239548c3e9f14a00b57ca4df = True
            End Select
        End Set
    End Property

    Public ReadOnly Property strFloodModelName(ByVal intLIndex As Short) As String
        Get
            ' Returns "#N/A" when isPackingTypeOK fails, so a display column shows that instead of
            ' a model name.
            If isPackingTypeOK(intLIndex) Then
                If isConstLiq Then
                    Return "Const Press"
                Else
                    Return "401"
                End If
            Else
                Return "#N/A"
            End If
        End Get
    End Property

    Public ReadOnly Property strFullFloodModelName(ByVal intLIndex As Short) As String
        Get
            ' Long form of strFloodModelName with the same branching. A failed packing check gives
            ' vbNullString here, not "#N/A".
            If isPackingTypeOK(intLIndex) Then
                If isConstLiq Then
                    Return "Const. Pressure Drop"
                Else
                    Return "Eckert 401 Style"
                End If
            Else
                Return vbNullString
            End If
        End Get
    End Property

    Public ReadOnly Property PctFloodMax(ByVal intLIndex As Short, ByVal isOldModel As Boolean) As Double
        Get
            ' Starts from the 401 result and replaces it only with a larger system-limit value.
            ' For example, PctFlood401 = 72 and a limit of 80 give 80, while a limit of 65 keeps
            ' 72.
            PctFloodMax = PctFlood401(intLIndex)
            If Not cdabed65fcef677dc60795296bdbb2b08 Then
                ' isOldModel is passed straight through to SystemLimitFldPack; the two trailing
                ' False arguments are fixed here.
                Dim dLimit As Double = SystemLimitFldPack(intLIndex, isOldModel, False, False)
                If dLimit > PctFlood401(intLIndex) Then PctFloodMax = dLimit
            End If
        End Get
    End Property

    Public WriteOnly Property PctFloodConstLV(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            ' A positive value makes constant L/V the only active mode for this loading, clears
            ' the other mode flags, stores the value in the field shared with PctFloodConstL and
            ' triggers recalculation.
            If Value > 0 Then
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c85482930651cc28ccd677998222bcc1d = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c39657667654d34e231dc28f0ea561409 = True
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cb7e858e94d4f427e9c1575a0d0ccabdf = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c03499a2b0ac69f80a04ac62bb967334e = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c82135d58e872bd81f3a11db5f8cab839 = False
                c87744e6b82f213e41d7b5957385a4054(intLIndex).cee596eda6a3e71b1af31307b61254205 = Value
                RaiseEvent UpdateAndCalculate(intLIndex)
            Else
                ' Zero or a negative value only switches this mode off and sets
                ' c03499a2b0ac69f80a04ac62bb967334e. The stored percent and the other flags are
                ' left alone, and no recalculation is raised.
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c39657667654d34e231dc28f0ea561409 = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c03499a2b0ac69f80a04ac62bb967334e = True
            End If
        End Set
    End Property

    'boolean result if the percent flood const liq vapor property is set
    Public Property isPctFloodConstLVF(ByVal intLIndex As Short) As Boolean
        Get
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c39657667654d34e231dc28f0ea561409
        End Get
        Set(ByVal value As Boolean)
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c39657667654d34e231dc28f0ea561409 = value
        End Set
    End Property

    Public ReadOnly Property PctFloodGiven(ByVal intLIndex As Short) As Double
        Get
            ' The same field is written by both PctFloodConstLV and PctFloodConstL, so the flags,
            ' not this value, tell which mode it belongs to.
            Return c87744e6b82f213e41d7b5957385a4054(intLIndex).cee596eda6a3e71b1af31307b61254205
        End Get
    End Property

    Public WriteOnly Property PctFloodConstL(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            ' Mirrors PctFloodConstLV but activates the constant-liquid flag instead. Both setters
            ' store into the same percent field.
            If Value > 0 Then
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c85482930651cc28ccd677998222bcc1d = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cb7e858e94d4f427e9c1575a0d0ccabdf = True
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c39657667654d34e231dc28f0ea561409 = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c03499a2b0ac69f80a04ac62bb967334e = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c82135d58e872bd81f3a11db5f8cab839 = False
                c87744e6b82f213e41d7b5957385a4054(intLIndex).cee596eda6a3e71b1af31307b61254205 = Value
                RaiseEvent UpdateAndCalculate(intLIndex)
            Else
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cb7e858e94d4f427e9c1575a0d0ccabdf = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c03499a2b0ac69f80a04ac62bb967334e = True
            End If
        End Set
    End Property

    'boolean result if the percent flood property is set
    Public Property isPctFloodConstLF(ByVal intLIndex As Short) As Boolean
        Get
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cb7e858e94d4f427e9c1575a0d0ccabdf
        End Get
        Set(ByVal Value As Boolean)
            ' Writes the flag alone, with no effect on the other mode flags and no recalculation.
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cb7e858e94d4f427e9c1575a0d0ccabdf = Value
        End Set
    End Property

    ''' <summary>
    ''' The next four properties are plain pass-throughs to separate stored results, with no flags,
    ''' checks or events.
    ''' </summary>
    Public Property PctFlood401ConstLV(ByVal intLIndex As Short) As Double
        Get
            Return c87744e6b82f213e41d7b5957385a4054(intLIndex).c975e1fe42bd51322dfbca1b58bcc2dfb
        End Get
        Set(ByVal Value As Double)
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c975e1fe42bd51322dfbca1b58bcc2dfb = Value
        End Set
    End Property

    Public Property PctFloodBilinConstLV(ByVal intLIndex As Short) As Double
        Get
            Return c87744e6b82f213e41d7b5957385a4054(intLIndex).c9effa185039c3f7be75a67585d6d6c31
        End Get
        Set(ByVal Value As Double)
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c9effa185039c3f7be75a67585d6d6c31 = Value
        End Set
    End Property

    Public Property PctFloodBilinConstLiq(ByVal intLIndex As Short) As Double
        Get
            Return c87744e6b82f213e41d7b5957385a4054(intLIndex).c1772084f2cd9797ff5b617c9a7adc51c
        End Get
        Set(ByVal Value As Double)
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c1772084f2cd9797ff5b617c9a7adc51c = Value
        End Set
    End Property

    Public Property PctFlood401ConstLiq(ByVal intLIndex As Short) As Double
        Get
            Return c87744e6b82f213e41d7b5957385a4054(intLIndex).c44c19a0de36b37db2b3aa6c26c55c7ce
        End Get
        Set(ByVal Value As Double)
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c44c19a0de36b37db2b3aa6c26c55c7ce = Value
        End Set
    End Property

    Public Property PctSystemLimitFlood(ByVal intLIndex As Short) As Double
        Get
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c2134f438d4335a4fcc318fce964d214b
        End Get
        Set(ByVal Value As Double)
            ' A positive value makes system-limit flood the active mode, stores the percent and
            ' raises UpdateAndCalculate. Zero or less clears the flag and sets
            ' c03499a2b0ac69f80a04ac62bb967334e, keeping the old percent.
            If Value > 0 Then
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c85482930651cc28ccd677998222bcc1d = True
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c39657667654d34e231dc28f0ea561409 = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cb7e858e94d4f427e9c1575a0d0ccabdf = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c03499a2b0ac69f80a04ac62bb967334e = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c82135d58e872bd81f3a11db5f8cab839 = False
                c87744e6b82f213e41d7b5957385a4054(intLIndex).c2134f438d4335a4fcc318fce964d214b = Value
                RaiseEvent UpdateAndCalculate(intLIndex)
            Else
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c85482930651cc28ccd677998222bcc1d = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c03499a2b0ac69f80a04ac62bb967334e = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stores the percent with no flag changes and no event. SetPctSystemLimitFlood below does
    ''' exactly the same.
    ''' </summary>
    Public WriteOnly Property PctSystemLimitFloodSet(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c2134f438d4335a4fcc318fce964d214b = Value
        End Set
    End Property

    Public WriteOnly Property SetPctSystemLimitFlood(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            c87744e6b82f213e41d7b5957385a4054(intLIndex).c2134f438d4335a4fcc318fce964d214b = Value
        End Set
    End Property

    'boolean result if the system limit percent flood property is set
    Public Property isSystemLimitFloodF(ByVal intLIndex As Short) As Boolean
        Get
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c85482930651cc28ccd677998222bcc1d
        End Get
        Set(ByVal Value As Boolean)
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c85482930651cc28ccd677998222bcc1d = Value
        End Set
    End Property

#End Region

#Region " Effective Capacity "

    Public ReadOnly Property EffCapacity(ByVal intLIndex As Short) As Double
        Get
            ' The stored capacity is divided by CFactorConversionFactor on every read. A stored
            ' 2.0 with a factor of 0.5 reads as 4.0.
            Return c87744e6b82f213e41d7b5957385a4054(intLIndex).c5bc5b50a994c436ae9bbd8daa6aab02a / c07076ef4b6aaaf8656e1dc0320835316.CFactorConversionFactor
        End Get
    End Property

    Public Property PctEffCapacity(ByVal intLIndex As Short) As Double
        Get
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cab2d9db1699de9157e7361314c5c8fd0
        End Get
        Set(ByVal Value As Double)
            ' Same pattern as the flood setters: a positive percent makes effective capacity the
            ' active mode, clears the other flags and recalculates. Zero or less clears only this
            ' flag and sets c03499a2b0ac69f80a04ac62bb967334e.
            If Value > 0 Then
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c85482930651cc28ccd677998222bcc1d = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cb7e858e94d4f427e9c1575a0d0ccabdf = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c39657667654d34e231dc28f0ea561409 = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c03499a2b0ac69f80a04ac62bb967334e = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c82135d58e872bd81f3a11db5f8cab839 = True
                c87744e6b82f213e41d7b5957385a4054(intLIndex).cab2d9db1699de9157e7361314c5c8fd0 = Value
                RaiseEvent UpdateAndCalculate(intLIndex)
            Else
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c82135d58e872bd81f3a11db5f8cab839 = False
                Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c03499a2b0ac69f80a04ac62bb967334e = True
            End If
        End Set
    End Property

    Public WriteOnly Property SetPctEffCapacity(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            ' When the effective-capacity flag is set, this write is ignored, so a percent entered
            ' through PctEffCapacity is never overwritten by this setter.
            If c87744e6b82f213e41d7b5957385a4054(intLIndex).c82135d58e872bd81f3a11db5f8cab839 = True Then Exit Property
            c87744e6b82f213e41d7b5957385a4054(intLIndex).cab2d9db1699de9157e7361314c5c8fd0 = Value
        End Set
    End Property

    Public WriteOnly Property EffCapacityMS(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            ' Zero and negative inputs are dropped, so the previous capacity is kept rather than
            ' cleared.
            If Value > 0 Then
                c87744e6b82f213e41d7b5957385a4054(intLIndex).c5bc5b50a994c436ae9bbd8daa6aab02a = Value
            End If
        End Set
    End Property

    'boolean result if the percent effective capacity property is set
    Public Property isPctEffCapacityF(ByVal intLIndex As Short) As Boolean
        Get
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c82135d58e872bd81f3a11db5f8cab839
        End Get
        Set(ByVal Value As Boolean)
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c82135d58e872bd81f3a11db5f8cab839 = Value
        End Set
    End Property

#End Region

#Region " Pressure Drop "

    Public ReadOnly Property DPSelectedVSH(ByVal intLIndex As Short) As Double
        Get
            ' Adds VSHPacking to the converted selected drop. The -1 sentinel from DPSelected is
            ' not filtered before the addition.
            Return DPSelected(intLIndex) + VSHPacking(intLIndex)
        End Get
    End Property

    Public ReadOnly Property DPSelected(ByVal intLIndex As Short) As Double
        Get
            ' Converts the mmHg/m selection with PackingPDropConversionFactor. A -1 sentinel from
            ' DP401SelectedmmHgM becomes -1 divided by that factor.
            Return DPSelectedmmHgM(intLIndex) / c07076ef4b6aaaf8656e1dc0320835316.PackingPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property DPSelectedmmHgM(ByVal intLIndex As Short) As Double
        Get
            ' The bilinear value is used only when 401B mode is off and this loading is bilinear.
            ' Otherwise the 401 path decides, and it returns -1 for non-401B loadings.
            If Not is401BModelSet And Me.isBilinearModel(intLIndex) Then Return DPBilinmmHgM(intLIndex)
            Return DP401SelectedmmHgM(intLIndex)
        End Get
    End Property

    Public ReadOnly Property DPSelectedmmHgFt(ByVal intLIndex As Short) As Double
        Get
            ' Same selection as DPSelectedmmHgM, scaled by MtoFtCFac.
            Return DPSelectedmmHgM(intLIndex) * c07076ef4b6aaaf8656e1dc0320835316.MtoFtCFac
        End Get
    End Property

    Public ReadOnly Property strDPSelectedForPrint(ByVal intLIndex As Short) As String
        Get
            ' A negative drop, or a non-401B loading while 401B mode is on, prints as the fixed
            ' text "1000000". Otherwise the value prints with four decimals; for example, 0.42
            ' prints as "0.4200".
            If Me.DPSelected(intLIndex) < 0 Or (Me.is401BModelSet And Not Me.is401BModel(intLIndex)) Then
                Return "1000000"
            Else
                Return Format(Me.DPSelected(intLIndex), "0.0000")
            End If
        End Get
    End Property

    Public ReadOnly Property DP401B(ByVal intLIndex As Short) As Double
        Get
            If isPackingTypeOK(intLIndex) Then
                ' Converts the raw 401 drop without the system-limit comparison that
                ' DP401SelectedmmHgM applies.
                Return c87744e6b82f213e41d7b5957385a4054(intLIndex).cfb0528f145126e9e61eacd91e70ddc4a / c07076ef4b6aaaf8656e1dc0320835316.PackingPDropConversionFactor
            Else
                Return -1
            End If
        End Get
    End Property

    Public ReadOnly Property DP401BSelected(ByVal intLIndex As Short) As Double
        Get
            Return DP401SelectedmmHgM(intLIndex) / c07076ef4b6aaaf8656e1dc0320835316.PackingPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property DP401SelectedmmHgM(ByVal intLIndex As Short) As Double
        Get
            ' For a valid 401B loading this returns the larger of the system-limit drop and the
            ' 401 drop. Stored values of 3.0 and 2.5 give 3.0. Any other loading gives -1.
            If isPackingTypeOK(intLIndex) And is401BModel(intLIndex) Then
                If DP401SysLimmmHgM(intLIndex) > c87744e6b82f213e41d7b5957385a4054(intLIndex).cfb0528f145126e9e61eacd91e70ddc4a Then Return DP401SysLimmmHgM(intLIndex)
                Return c87744e6b82f213e41d7b5957385a4054(intLIndex).cfb0528f145126e9e61eacd91e70ddc4a
            Else
                Return -1
            End If
        End Get
    End Property

    Public ReadOnly Property DP401SysLim(ByVal intLIndex As Short) As Double
        Get
            If isPackingTypeOK(intLIndex) Then
                Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).ce856cff7958a0918a7520a093a3c497f / c07076ef4b6aaaf8656e1dc0320835316.PackingPDropConversionFactor
            Else
                Return -1
            End If
        End Get
    End Property

    Public ReadOnly Property DPBilin(ByVal intLIndex As Short) As Double
        Get
            Dim result As Double = -1

            If isPackingTypeOK(intLIndex) Then
                ' Both checks accept a percent in the half-open range above 0 up to 100 and assign
                ' the same converted value. The result therefore stays -1 only when neither
                ' PctEffCapacity nor PctFloodBilin is in range, for example 0 and 120.
                If PctEffCapacity(intLIndex) > 0 And PctEffCapacity(intLIndex) <= 100 Then
                    result = Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c137ca54f38d05fd0f5e130fedb53fb10 / c07076ef4b6aaaf8656e1dc0320835316.PackingPDropConversionFactor
                End If

                If PctFloodBilin(intLIndex) > 0 And PctFloodBilin(intLIndex) <= 100 Then
                    result = Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c137ca54f38d05fd0f5e130fedb53fb10 / c07076ef4b6aaaf8656e1dc0320835316.PackingPDropConversionFactor
                End If
            End If
            Return result
        End Get
    End Property

    Public Property DPBilinmmHgM(ByVal intLIndex As Short) As Double
        Get
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c137ca54f38d05fd0f5e130fedb53fb10
        End Get
        Set(ByVal Value As Double)
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c137ca54f38d05fd0f5e130fedb53fb10 = Value
        End Set
    End Property

    Public Property DPBilinmmHgFt(ByVal intLIndex As Short) As Double
        Get
            ' The bilinear drop is stored per metre. This getter scales by MtoFtCFac and the
            ' setter divides by it, so a write followed by a read returns the same number.
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c137ca54f38d05fd0f5e130fedb53fb10 * c07076ef4b6aaaf8656e1dc0320835316.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c137ca54f38d05fd0f5e130fedb53fb10 = Value / c07076ef4b6aaaf8656e1dc0320835316.MtoFtCFac
        End Set
    End Property

    Public Property DPBilinInWFt(ByVal intLIndex As Short) As Double
        Get
            ' The getter multiplies the stored value by 0.163145 and the setter divides by it. A
            ' stored 1.0 reads as 0.163145, and writing 0.163145 stores 1.0.
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c137ca54f38d05fd0f5e130fedb53fb10 * 0.163145
        End Get
        Set(ByVal Value As Double)
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c137ca54f38d05fd0f5e130fedb53fb10 = Value * 1 / 0.163145
        End Set
    End Property

    Public ReadOnly Property DP401mmHgFt(ByVal intLIndex As Short) As Double
        Get
            ' Read-only scaling of the stored 401 drop by MtoFtCFac.
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cfb0528f145126e9e61eacd91e70ddc4a * c07076ef4b6aaaf8656e1dc0320835316.MtoFtCFac
        End Get
    End Property

    Public Property DP401mmHgM(ByVal intLIndex As Short) As Double
        Get
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cfb0528f145126e9e61eacd91e70ddc4a
        End Get
        Set(ByVal Value As Double)
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cfb0528f145126e9e61eacd91e70ddc4a = Value
        End Set
    End Property

    Public WriteOnly Property DP401InWFt(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            ' Write-only and the inverse of the 0.163145 scaling used by DPBilinInWFt, storing
            ' into the same field as DP401mmHgM.
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cfb0528f145126e9e61eacd91e70ddc4a = Value * 1 / 0.163145
        End Set
    End Property

    Public ReadOnly Property DP401SysLimmmHgFt(ByVal intLIndex As Short) As Double
        Get
            ' Read-only scaling of the stored system-limit drop by MtoFtCFac.
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).ce856cff7958a0918a7520a093a3c497f * c07076ef4b6aaaf8656e1dc0320835316.MtoFtCFac
        End Get
    End Property

    Public Property DP401SysLimmmHgM(ByVal intLIndex As Short) As Double
        Get
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).ce856cff7958a0918a7520a093a3c497f
        End Get
        Set(ByVal Value As Double)
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).ce856cff7958a0918a7520a093a3c497f = Value
        End Set
    End Property

    Public WriteOnly Property DP401SysLimInWFt(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            ' Stores into the same field as DP401SysLimmmHgM, after dividing by the same 0.163145
            ' constant.
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).ce856cff7958a0918a7520a093a3c497f = Value * 1 / 0.163145
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Upper bound used by the paired zone loop in isTopBottomPackHeight.
    ''' </summary>
    Public Property intTotalZones() As Short

#Region " Packing Information "

    Public Property intPackingID(ByVal intLIndex As Short) As Short
        Get
            ' A negative index yields 0 instead of indexing the array.
            If intLIndex < 0 Then Return 0
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c8872e82d09852c25c60f807c3a50e37d
        End Get
        Set(ByVal Value As Short)
            ' An index other than 0 makes the loop run once, for that loading only. Index 0 widens
            ' the loop to loadings 0 through 4.
            Dim intStartLIndex As Short = intLIndex
            If intLIndex = 0 Then intStartLIndex = 4
            Dim i As Short
            For i = intLIndex To intStartLIndex
                ' The target loading is always updated. Each other loading in range gets the same
                ' ID only if it has no packing yet (ID 0 or less) and isValidLoad passes for
                ' GenericOp. Setting 803 on loading 0 fills a valid loading 2 holding 0 but keeps
                ' a loading 3 that already holds 851.
                If i = intLIndex Or (Me.c87744e6b82f213e41d7b5957385a4054(i).c8872e82d09852c25c60f807c3a50e37d <= 0 And _
                   Me.isValidLoad(i, GenericOp)) Then
                    Me.intPackingIDSet(i) = Value
                    ' Each updated loading raises its own UpdateAndCalculate event, one per
                    ' loading in the loop.
                    RaiseEvent UpdateAndCalculate(i)
                End If
            Next i
        End Set
    End Property

    Public WriteOnly Property intPackingIDSet(ByVal intLIndex As Short) As Short
        Set(ByVal Value As Short)
            ' Raw write of the packing ID with no propagation to other loadings and no event.
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c8872e82d09852c25c60f807c3a50e37d = Value
        End Set
    End Property

    Public Property intErrorID(ByVal intLIndex As Short) As Short
        Get
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c9e16ecf25769c95ec9943c1a80ad72e7
        End Get
        Set(ByVal Value As Short)
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c9e16ecf25769c95ec9943c1a80ad72e7 = Value
        End Set
    End Property

    'FACTOR READINGS --------------------------------------------------
    'Factors 1, F Factors, Packing Factors etc
    Public Property PackingFactor(ByVal intLIndex As Short) As Double
        Get
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c8f8a9c77f073a341ad42ca16bd7bb05e
        End Get
        Set(ByVal Value As Double)
            ' Stores the factor and raises UpdateAndCalculate for this loading; PackingFactorSet
            ' below stores it without the event.
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c8f8a9c77f073a341ad42ca16bd7bb05e = Value
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public WriteOnly Property PackingFactorSet(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).c8f8a9c77f073a341ad42ca16bd7bb05e = Value
        End Set
    End Property

    'Pressure Drop at the Design
    Public ReadOnly Property DPTrayDes(ByVal intLIndex As Short) As Double
        Get
            ' The tray design drop is converted with TrayPDropConversionFactor, not the packing
            ' factor used by the pressure-drop members above.
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cf53d8497a0512c9a563f9950a29de3ea / c07076ef4b6aaaf8656e1dc0320835316.TrayPDropConversionFactor
        End Get
    End Property

    Public Property DPTrayDesM(ByVal intLIndex As Short) As Double
        Get
            ' Raw stored value, the same one DPTrayDes converts on read.
            Return Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cf53d8497a0512c9a563f9950a29de3ea
        End Get
        Set(ByVal Value As Double)
            Me.c87744e6b82f213e41d7b5957385a4054(intLIndex).cf53d8497a0512c9a563f9950a29de3ea = Value
        End Set
    End Property

#End Region



End Class
