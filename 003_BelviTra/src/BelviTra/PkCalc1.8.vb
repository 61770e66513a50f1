' Builds one of eight fixed tables as Object arrays and returns the chosen one to the caller
' through a ByRef argument. The caller's selector is first shifted by ConstantPool.bd(2), and the
' Select Case then picks a branch from 0 to 7. Every array length, slot index and stored value is
' read from ConstantPool, so the table contents live in that pool and nothing here computes them.
' The cases come in pairs (0 and 1, 2 and 3, 4 and 5, 6 and 7). Within a pair, both arrays have
' the same length and the same ordered list of written slots.
Imports Support

Namespace BelviTra
Partial Public Class PkCalc1

#Region "Private methods"
    ''' <summary>
    ''' Picks a table by Ind_mass and assigns a newly allocated array to retval, creating a new
    ''' array on every matching call. Only retval is written here. When the shifted selector falls
    ''' outside 0 through 7, no case runs and retval keeps whatever value the caller passed in.
    ''' Because retval is typed Object, a caller must cast it back to Object() before indexing into
    ''' it.
    ''' </summary>
    Private Sub BuildTable(ByVal Ind_mass As Short, ByRef retval As Object, ByRef retvalue As Object)
        ' Copies the ByVal parameter into a local Short, so the selector arithmetic below works on
        ' its own variable.
        Dim Ind_Range As Short = Ind_mass
        ' Subtracting ConstantPool.bd(2) rebases the selector so the cases start at zero. A caller
        ' passing bd(2) gets Case 0, and a caller passing bd(2) plus 5 gets Case 5. A value below
        ' bd(2) gives a negative difference, a value above bd(2) plus 7 overshoots, and in both
        ' situations the select falls through without building a table.
        Select Case Ind_Range - ConstantPool.bd(2)
            ' Case 0 opens the first pair. Both Case 0 and Case 1 size their arrays from bd(162)
            ' and write the same 33 slots.
            Case 0
                ' In VB the bound given is the upper index, so New Object(n - 1) yields exactly n
                ' elements, with n read from bd(162). Every bd(...) index written below must be
                ' smaller than that length, or the assignment throws IndexOutOfRangeException. Any
                ' slot that is not written stays Nothing.
                Dim table As Object() = New Object(ConstantPool.bd(162) - 1) {}
                ' Slots are filled in a fixed order of pool indices (bd(1), bd(2), bd(3), bd(40),
                ' bd(41) and so on) that every case repeats, each case stopping at a different
                ' point in that list. The slot position comes from the bd pool and the stored
                ' value comes from the bi pool.
                table(ConstantPool.bd(1)) = ConstantPool.bi(35)
                table(ConstantPool.bd(2)) = ConstantPool.bi(2)
                table(ConstantPool.bd(3)) = ConstantPool.bi(19201)
                table(ConstantPool.bd(40)) = ConstantPool.bi(17)
                table(ConstantPool.bd(41)) = ConstantPool.bi(19672)
                table(ConstantPool.bd(42)) = ConstantPool.bi(52)
                table(ConstantPool.bd(26)) = ConstantPool.bi(25464)
                table(ConstantPool.bd(49)) = ConstantPool.bi(85)
                table(ConstantPool.bd(63)) = ConstantPool.bi(2)
                table(ConstantPool.bd(70)) = ConstantPool.bi(96)
                table(ConstantPool.bd(71)) = ConstantPool.bi(7)
                table(ConstantPool.bd(16)) = ConstantPool.bi(25406)
                table(ConstantPool.bd(17)) = ConstantPool.bi(19268)
                table(ConstantPool.bd(18)) = ConstantPool.bi(5733)
                table(ConstantPool.bd(81)) = ConstantPool.bi(84)
                table(ConstantPool.bd(88)) = ConstantPool.bi(2)
                table(ConstantPool.bd(27)) = ConstantPool.bi(96)
                table(ConstantPool.bd(89)) = ConstantPool.bi(3911)
                table(ConstantPool.bd(95)) = ConstantPool.bi(7)
                ' One bi entry can fill several slots. bi(19201) lands at bd(3) and again here at
                ' bd(43), so both slots hold whatever that single pool element yields.
                table(ConstantPool.bd(43)) = ConstantPool.bi(19201)
                table(ConstantPool.bd(97)) = ConstantPool.bi(227)
                table(ConstantPool.bd(21)) = ConstantPool.bi(85)
                table(ConstantPool.bd(23)) = ConstantPool.bi(2)
                table(ConstantPool.bd(121)) = ConstantPool.bi(19080)
                table(ConstantPool.bd(101)) = ConstantPool.bi(96)
                table(ConstantPool.bd(116)) = ConstantPool.bi(3911)
                table(ConstantPool.bd(119)) = ConstantPool.bi(11140)
                table(ConstantPool.bd(165)) = ConstantPool.bi(35)
                table(ConstantPool.bd(124)) = ConstantPool.bi(84)
                table(ConstantPool.bd(122)) = ConstantPool.bi(2)
                table(ConstantPool.bd(82)) = ConstantPool.bi(1004)
                table(ConstantPool.bd(192)) = ConstantPool.bi(19081)
                ' bd(102) is the last slot Case 0 writes, after bd(82) and bd(192). Slots from
                ' bd(162) onward in the common order are filled only by Cases 6 and 7.
                table(ConstantPool.bd(102)) = ConstantPool.bi(96)
                ' The ByRef assignment is what makes the table visible to the caller; without it
                ' the array would be dropped when the case ends.
                retval = table
            ' Case 1 is the companion of Case 0: it has the same length and writes the same slots
            ' in the same order, so each slot of one table lines up with the same slot of the
            ' other. A slot added to or removed from one branch has to be mirrored in the other to
            ' keep that match.
            Case 1
                Dim table As Object() = New Object(ConstantPool.bd(162) - 1) {}
                ' The first seven slots in the fill order, bd(1) through bd(26), all receive
                ' bi(2). The later slots draw on distinct pool entries, whereas Case 0 reuses a
                ' handful of entries such as bi(2), bi(96) and bi(85) several times each.
                table(ConstantPool.bd(1)) = ConstantPool.bi(2)
                table(ConstantPool.bd(2)) = ConstantPool.bi(2)
                table(ConstantPool.bd(3)) = ConstantPool.bi(2)
                table(ConstantPool.bd(40)) = ConstantPool.bi(2)
                table(ConstantPool.bd(41)) = ConstantPool.bi(2)
                table(ConstantPool.bd(42)) = ConstantPool.bi(2)
                table(ConstantPool.bd(26)) = ConstantPool.bi(2)
                table(ConstantPool.bd(49)) = ConstantPool.bi(5524)
                table(ConstantPool.bd(63)) = ConstantPool.bi(25465)
                table(ConstantPool.bd(70)) = ConstantPool.bi(25432)
                table(ConstantPool.bd(71)) = ConstantPool.bi(8923)
                table(ConstantPool.bd(16)) = ConstantPool.bi(25466)
                table(ConstantPool.bd(17)) = ConstantPool.bi(25467)
                table(ConstantPool.bd(18)) = ConstantPool.bi(25468)
                table(ConstantPool.bd(81)) = ConstantPool.bi(25469)
                table(ConstantPool.bd(88)) = ConstantPool.bi(25470)
                table(ConstantPool.bd(27)) = ConstantPool.bi(25471)
                table(ConstantPool.bd(89)) = ConstantPool.bi(25472)
                table(ConstantPool.bd(95)) = ConstantPool.bi(25473)
                table(ConstantPool.bd(43)) = ConstantPool.bi(25474)
                table(ConstantPool.bd(97)) = ConstantPool.bi(25475)
                table(ConstantPool.bd(21)) = ConstantPool.bi(25476)
                table(ConstantPool.bd(23)) = ConstantPool.bi(5646)
                table(ConstantPool.bd(121)) = ConstantPool.bi(25477)
                table(ConstantPool.bd(101)) = ConstantPool.bi(25478)
                table(ConstantPool.bd(116)) = ConstantPool.bi(25479)
                table(ConstantPool.bd(119)) = ConstantPool.bi(25480)
                table(ConstantPool.bd(165)) = ConstantPool.bi(25481)
                table(ConstantPool.bd(124)) = ConstantPool.bi(25482)
                table(ConstantPool.bd(122)) = ConstantPool.bi(23731)
                table(ConstantPool.bd(82)) = ConstantPool.bi(25483)
                table(ConstantPool.bd(192)) = ConstantPool.bi(25484)
                table(ConstantPool.bd(102)) = ConstantPool.bi(25485)
                ' Case 1 hands back its array the same way as Case 0, and the two tables stay
                ' independent arrays.
                retval = table
            ' Case 2 and Case 3 use the shorter length bd(82) and stop the common slot order at
            ' bd(122), writing 30 slots. bd(82) is a slot index in Cases 0 and 1 but serves as the
            ' length here.
            Case 2
                ' The allocation rule is the same as in Case 0, now with bd(82) elements. The
                ' slots bd(82), bd(192) and bd(102) that Case 0 fills are not written in this
                ' branch.
                Dim table As Object() = New Object(ConstantPool.bd(82) - 1) {}
                table(ConstantPool.bd(1)) = ConstantPool.bi(35)
                table(ConstantPool.bd(2)) = ConstantPool.bi(19198)
                table(ConstantPool.bd(3)) = ConstantPool.bi(7)
                table(ConstantPool.bd(40)) = ConstantPool.bi(17)
                table(ConstantPool.bd(41)) = ConstantPool.bi(25486)
                table(ConstantPool.bd(42)) = ConstantPool.bi(25487)
                table(ConstantPool.bd(26)) = ConstantPool.bi(11027)
                table(ConstantPool.bd(49)) = ConstantPool.bi(29)
                table(ConstantPool.bd(63)) = ConstantPool.bi(2)
                table(ConstantPool.bd(70)) = ConstantPool.bi(7)
                table(ConstantPool.bd(71)) = ConstantPool.bi(227)
                table(ConstantPool.bd(16)) = ConstantPool.bi(22086)
                table(ConstantPool.bd(17)) = ConstantPool.bi(7560)
                table(ConstantPool.bd(18)) = ConstantPool.bi(14836)
                table(ConstantPool.bd(81)) = ConstantPool.bi(2)
                table(ConstantPool.bd(88)) = ConstantPool.bi(96)
                table(ConstantPool.bd(27)) = ConstantPool.bi(7)
                table(ConstantPool.bd(89)) = ConstantPool.bi(11393)
                table(ConstantPool.bd(95)) = ConstantPool.bi(25488)
                table(ConstantPool.bd(43)) = ConstantPool.bi(84)
                table(ConstantPool.bd(97)) = ConstantPool.bi(2)
                table(ConstantPool.bd(21)) = ConstantPool.bi(96)
                ' Values also recur across cases: bi(11140) appears in Case 0 at bd(119), here at
                ' bd(23), and in Case 4 at bd(49).
                table(ConstantPool.bd(23)) = ConstantPool.bi(11140)
                table(ConstantPool.bd(121)) = ConstantPool.bi(19201)
                table(ConstantPool.bd(101)) = ConstantPool.bi(88)
                table(ConstantPool.bd(116)) = ConstantPool.bi(42)
                table(ConstantPool.bd(119)) = ConstantPool.bi(84)
                table(ConstantPool.bd(165)) = ConstantPool.bi(2)
                table(ConstantPool.bd(124)) = ConstantPool.bi(96)
                table(ConstantPool.bd(122)) = ConstantPool.bi(12081)
                ' Hands back the 30-slot table; every slot it writes comes before bd(82) in the
                ' common order.
                retval = table
            ' Case 3 pairs with Case 2, with length bd(82) and the same 30 slots. It opens with
            ' six bi(2) entries before the distinct values begin at bd(26).
            Case 3
                Dim table As Object() = New Object(ConstantPool.bd(82) - 1) {}
                table(ConstantPool.bd(1)) = ConstantPool.bi(2)
                table(ConstantPool.bd(2)) = ConstantPool.bi(2)
                table(ConstantPool.bd(3)) = ConstantPool.bi(2)
                table(ConstantPool.bd(40)) = ConstantPool.bi(2)
                table(ConstantPool.bd(41)) = ConstantPool.bi(2)
                table(ConstantPool.bd(42)) = ConstantPool.bi(2)
                table(ConstantPool.bd(26)) = ConstantPool.bi(22045)
                table(ConstantPool.bd(49)) = ConstantPool.bi(25489)
                table(ConstantPool.bd(63)) = ConstantPool.bi(25490)
                table(ConstantPool.bd(70)) = ConstantPool.bi(3906)
                table(ConstantPool.bd(71)) = ConstantPool.bi(25491)
                table(ConstantPool.bd(16)) = ConstantPool.bi(25492)
                table(ConstantPool.bd(17)) = ConstantPool.bi(20309)
                table(ConstantPool.bd(18)) = ConstantPool.bi(25493)
                table(ConstantPool.bd(81)) = ConstantPool.bi(25494)
                table(ConstantPool.bd(88)) = ConstantPool.bi(25495)
                table(ConstantPool.bd(27)) = ConstantPool.bi(25496)
                table(ConstantPool.bd(89)) = ConstantPool.bi(25497)
                table(ConstantPool.bd(95)) = ConstantPool.bi(25498)
                table(ConstantPool.bd(43)) = ConstantPool.bi(25499)
                table(ConstantPool.bd(97)) = ConstantPool.bi(25500)
                table(ConstantPool.bd(21)) = ConstantPool.bi(25501)
                table(ConstantPool.bd(23)) = ConstantPool.bi(25502)
                table(ConstantPool.bd(121)) = ConstantPool.bi(25503)
                table(ConstantPool.bd(101)) = ConstantPool.bi(25504)
                table(ConstantPool.bd(116)) = ConstantPool.bi(25505)
                table(ConstantPool.bd(119)) = ConstantPool.bi(24887)
                table(ConstantPool.bd(165)) = ConstantPool.bi(25506)
                table(ConstantPool.bd(124)) = ConstantPool.bi(25507)
                table(ConstantPool.bd(122)) = ConstantPool.bi(25508)
                ' As in every branch, the new array reaches the caller only through retval.
                retval = table
            ' Case 4 and Case 5 use length bd(124) and fill 28 slots, ending at bd(165). This is
            ' the shortest run through the common slot order.
            Case 4
                ' bd(124) is written as a slot index in Cases 0 through 3 but acts as the length
                ' here. The slots bd(124) and bd(122) are therefore left unwritten in this pair.
                Dim table As Object() = New Object(ConstantPool.bd(124) - 1) {}
                table(ConstantPool.bd(1)) = ConstantPool.bi(1405)
                table(ConstantPool.bd(2)) = ConstantPool.bi(2)
                table(ConstantPool.bd(3)) = ConstantPool.bi(25509)
                table(ConstantPool.bd(40)) = ConstantPool.bi(19672)
                table(ConstantPool.bd(41)) = ConstantPool.bi(11729)
                table(ConstantPool.bd(42)) = ConstantPool.bi(1412)
                table(ConstantPool.bd(26)) = ConstantPool.bi(96)
                table(ConstantPool.bd(49)) = ConstantPool.bi(11140)
                table(ConstantPool.bd(63)) = ConstantPool.bi(17)
                table(ConstantPool.bd(70)) = ConstantPool.bi(65)
                table(ConstantPool.bd(71)) = ConstantPool.bi(85)
                table(ConstantPool.bd(16)) = ConstantPool.bi(40)
                table(ConstantPool.bd(17)) = ConstantPool.bi(96)
                table(ConstantPool.bd(18)) = ConstantPool.bi(3911)
                table(ConstantPool.bd(81)) = ConstantPool.bi(227)
                table(ConstantPool.bd(88)) = ConstantPool.bi(19266)
                table(ConstantPool.bd(27)) = ConstantPool.bi(7560)
                table(ConstantPool.bd(89)) = ConstantPool.bi(84)
                table(ConstantPool.bd(95)) = ConstantPool.bi(2)
                table(ConstantPool.bd(43)) = ConstantPool.bi(96)
                table(ConstantPool.bd(97)) = ConstantPool.bi(7)
                table(ConstantPool.bd(21)) = ConstantPool.bi(227)
                table(ConstantPool.bd(23)) = ConstantPool.bi(19082)
                table(ConstantPool.bd(121)) = ConstantPool.bi(85)
                table(ConstantPool.bd(101)) = ConstantPool.bi(2)
                table(ConstantPool.bd(116)) = ConstantPool.bi(96)
                table(ConstantPool.bd(119)) = ConstantPool.bi(7)
                table(ConstantPool.bd(165)) = ConstantPool.bi(19201)
                ' Returns the 28-slot table built above.
                retval = table
            ' Case 5 mirrors Case 4, with the same length and the same 28 slots. Its leading run
            ' of bi(2) covers five slots, bd(1) through bd(41), and distinct entries start at
            ' bd(42).
            Case 5
                Dim table As Object() = New Object(ConstantPool.bd(124) - 1) {}
                table(ConstantPool.bd(1)) = ConstantPool.bi(2)
                table(ConstantPool.bd(2)) = ConstantPool.bi(2)
                table(ConstantPool.bd(3)) = ConstantPool.bi(2)
                table(ConstantPool.bd(40)) = ConstantPool.bi(2)
                table(ConstantPool.bd(41)) = ConstantPool.bi(2)
                table(ConstantPool.bd(42)) = ConstantPool.bi(25510)
                table(ConstantPool.bd(26)) = ConstantPool.bi(25511)
                table(ConstantPool.bd(49)) = ConstantPool.bi(11314)
                table(ConstantPool.bd(63)) = ConstantPool.bi(25512)
                table(ConstantPool.bd(70)) = ConstantPool.bi(25513)
                table(ConstantPool.bd(71)) = ConstantPool.bi(25514)
                table(ConstantPool.bd(16)) = ConstantPool.bi(25515)
                table(ConstantPool.bd(17)) = ConstantPool.bi(25516)
                table(ConstantPool.bd(18)) = ConstantPool.bi(25517)
                table(ConstantPool.bd(81)) = ConstantPool.bi(25518)
                table(ConstantPool.bd(88)) = ConstantPool.bi(25519)
                table(ConstantPool.bd(27)) = ConstantPool.bi(25520)
                table(ConstantPool.bd(89)) = ConstantPool.bi(25521)
                table(ConstantPool.bd(95)) = ConstantPool.bi(25522)
                table(ConstantPool.bd(43)) = ConstantPool.bi(25523)
                table(ConstantPool.bd(97)) = ConstantPool.bi(25524)
                table(ConstantPool.bd(21)) = ConstantPool.bi(25525)
                table(ConstantPool.bd(23)) = ConstantPool.bi(25526)
                table(ConstantPool.bd(121)) = ConstantPool.bi(25527)
                table(ConstantPool.bd(101)) = ConstantPool.bi(25528)
                table(ConstantPool.bd(116)) = ConstantPool.bi(25529)
                table(ConstantPool.bd(119)) = ConstantPool.bi(25530)
                table(ConstantPool.bd(165)) = ConstantPool.bi(25531)
                ' Case 5 returns through retval like its partner.
                retval = table
            ' Case 6 and Case 7 are the widest fills: length bd(117) and 35 slots. They continue
            ' the common order past bd(102) to bd(162) and bd(57).
            Case 6
                ' bd(162) is the length of the arrays in Cases 0 and 1 but is written as a slot
                ' here. It must therefore be below bd(117), or this branch throws
                ' IndexOutOfRangeException.
                Dim table As Object() = New Object(ConstantPool.bd(117) - 1) {}
                ' Case 6 reuses a few entries heavily. bi(25532) fills bd(1), bd(26), bd(116) and
                ' bd(192), and bi(25533) fills bd(2), bd(49), bd(43) and bd(119).
                table(ConstantPool.bd(1)) = ConstantPool.bi(25532)
                table(ConstantPool.bd(2)) = ConstantPool.bi(25533)
                table(ConstantPool.bd(3)) = ConstantPool.bi(25534)
                table(ConstantPool.bd(40)) = ConstantPool.bi(25535)
                table(ConstantPool.bd(41)) = ConstantPool.bi(25536)
                ' bi(25487) also fills slot bd(42) in Case 2, so the same pool entry appears in
                ' two different tables.
                table(ConstantPool.bd(42)) = ConstantPool.bi(25487)
                table(ConstantPool.bd(26)) = ConstantPool.bi(25532)
                table(ConstantPool.bd(49)) = ConstantPool.bi(25533)
                table(ConstantPool.bd(63)) = ConstantPool.bi(25534)
                table(ConstantPool.bd(70)) = ConstantPool.bi(25535)
                table(ConstantPool.bd(71)) = ConstantPool.bi(25536)
                table(ConstantPool.bd(16)) = ConstantPool.bi(25537)
                table(ConstantPool.bd(17)) = ConstantPool.bi(25538)
                table(ConstantPool.bd(18)) = ConstantPool.bi(25539)
                table(ConstantPool.bd(81)) = ConstantPool.bi(25540)
                table(ConstantPool.bd(88)) = ConstantPool.bi(25541)
                table(ConstantPool.bd(27)) = ConstantPool.bi(25542)
                table(ConstantPool.bd(89)) = ConstantPool.bi(3160)
                table(ConstantPool.bd(95)) = ConstantPool.bi(25543)
                table(ConstantPool.bd(43)) = ConstantPool.bi(25533)
                table(ConstantPool.bd(97)) = ConstantPool.bi(25534)
                table(ConstantPool.bd(21)) = ConstantPool.bi(25544)
                table(ConstantPool.bd(23)) = ConstantPool.bi(25545)
                table(ConstantPool.bd(121)) = ConstantPool.bi(25546)
                table(ConstantPool.bd(101)) = ConstantPool.bi(25547)
                table(ConstantPool.bd(116)) = ConstantPool.bi(25532)
                table(ConstantPool.bd(119)) = ConstantPool.bi(25533)
                table(ConstantPool.bd(165)) = ConstantPool.bi(25548)
                table(ConstantPool.bd(124)) = ConstantPool.bi(25549)
                table(ConstantPool.bd(122)) = ConstantPool.bi(25550)
                table(ConstantPool.bd(82)) = ConstantPool.bi(25547)
                table(ConstantPool.bd(192)) = ConstantPool.bi(25532)
                table(ConstantPool.bd(102)) = ConstantPool.bi(25551)
                ' This slot and the next exist only in Cases 6 and 7, which is why their array
                ' length differs from every other pair.
                table(ConstantPool.bd(162)) = ConstantPool.bi(25552)
                table(ConstantPool.bd(57)) = ConstantPool.bi(25553)
                ' Case 6 returns its 35-slot table.
                retval = table
            ' Case 7 is the partner of Case 6, with the same length bd(117) and the same 35 slots
            ' in the same order. It opens with six bi(2) entries.
            Case 7
                Dim table As Object() = New Object(ConstantPool.bd(117) - 1) {}
                table(ConstantPool.bd(1)) = ConstantPool.bi(2)
                table(ConstantPool.bd(2)) = ConstantPool.bi(2)
                table(ConstantPool.bd(3)) = ConstantPool.bi(2)
                table(ConstantPool.bd(40)) = ConstantPool.bi(2)
                table(ConstantPool.bd(41)) = ConstantPool.bi(2)
                table(ConstantPool.bd(42)) = ConstantPool.bi(2)
                table(ConstantPool.bd(26)) = ConstantPool.bi(11070)
                table(ConstantPool.bd(49)) = ConstantPool.bi(25554)
                table(ConstantPool.bd(63)) = ConstantPool.bi(16477)
                table(ConstantPool.bd(70)) = ConstantPool.bi(24960)
                table(ConstantPool.bd(71)) = ConstantPool.bi(25555)
                table(ConstantPool.bd(16)) = ConstantPool.bi(25556)
                table(ConstantPool.bd(17)) = ConstantPool.bi(25557)
                table(ConstantPool.bd(18)) = ConstantPool.bi(25558)
                table(ConstantPool.bd(81)) = ConstantPool.bi(4925)
                table(ConstantPool.bd(88)) = ConstantPool.bi(817)
                table(ConstantPool.bd(27)) = ConstantPool.bi(25559)
                table(ConstantPool.bd(89)) = ConstantPool.bi(25560)
                table(ConstantPool.bd(95)) = ConstantPool.bi(25561)
                ' bi(25558) already filled bd(18) above, so this is the one repeated value in Case
                ' 7.
                table(ConstantPool.bd(43)) = ConstantPool.bi(25558)
                table(ConstantPool.bd(97)) = ConstantPool.bi(25562)
                table(ConstantPool.bd(21)) = ConstantPool.bi(25563)
                table(ConstantPool.bd(23)) = ConstantPool.bi(25564)
                table(ConstantPool.bd(121)) = ConstantPool.bi(25565)
                table(ConstantPool.bd(101)) = ConstantPool.bi(25566)
                table(ConstantPool.bd(116)) = ConstantPool.bi(25567)
                table(ConstantPool.bd(119)) = ConstantPool.bi(25568)
                table(ConstantPool.bd(165)) = ConstantPool.bi(25569)
                table(ConstantPool.bd(124)) = ConstantPool.bi(25570)
                table(ConstantPool.bd(122)) = ConstantPool.bi(25571)
                table(ConstantPool.bd(82)) = ConstantPool.bi(25572)
                table(ConstantPool.bd(192)) = ConstantPool.bi(8865)
                table(ConstantPool.bd(102)) = ConstantPool.bi(25573)
                table(ConstantPool.bd(162)) = ConstantPool.bi(25574)
                table(ConstantPool.bd(57)) = ConstantPool.bi(25575)
                ' This is the last branch, and as in every case the new array reaches the caller
                ' only through this assignment.
                retval = table
        End Select
    End Sub
#End Region

End Class

End Namespace
