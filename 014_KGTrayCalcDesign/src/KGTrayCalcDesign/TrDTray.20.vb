' Keeps six downcomer objects of the tray consistent with each other by copying a changed value
' from one downcomer to the others. Clearance, total length and escape velocity go to all six, but
' each is skipped when the value is not positive. Inlet weir height and radius go only to the pair
' of the downcomer that raised the event: ThirdDowncomer with FourthDowncomer, or ThirdDowncomer2
' with DcmSix. The velocity handlers for those four downcomers also clear the partner's
' isClearanceF flag before propagating, which affects later ApplyClearance calls.
Imports System.Math
Imports KGTrayObjects
Imports KGTrayCalcFlood

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "Downcomers"

#End Region

#Region "Event Methods"

    ''' <summary>
    ''' FirstDowncomer and CenterDowncomer always receive a positive clearance. Each pair is updated
    ''' as a unit, and only when neither member has isClearanceF set. For example, if
    ''' ThirdDowncomer.isClearanceF is True, neither ThirdDowncomer nor FourthDowncomer changes,
    ''' while the other pair can still be updated.
    ''' </summary>
    Private Sub ApplyClearance(ByVal NewClear As Double)
        'Set the Clearance under FirstDowncomer
        If NewClear > 0 Then
            FirstDowncomer.SetClearance = NewClear
            CenterDowncomer.SetClearance = NewClear
            If Not ThirdDowncomer.isClearanceF And Not FourthDowncomer.isClearanceF Then
                ThirdDowncomer.SetClearance = NewClear
                FourthDowncomer.SetClearance = NewClear
            End If
            If Not ThirdDowncomer2.isClearanceF And Not DcmSix.isClearanceF Then
                ThirdDowncomer2.SetClearance = NewClear
                DcmSix.SetClearance = NewClear
            End If
        End If

    End Sub
    ''' <summary>
    ''' A zero or negative length is ignored, so all six downcomers keep their previous length.
    ''' </summary>
    Private Sub ApplyTotalLgt(ByVal NewVal As Double)
        'Downcomer Length
        If NewVal > 0 Then
            FirstDowncomer.SetTotalLgtM = NewVal
            CenterDowncomer.SetTotalLgtM = NewVal
            ThirdDowncomer.SetTotalLgtM = NewVal
            FourthDowncomer.SetTotalLgtM = NewVal
            ThirdDowncomer2.SetTotalLgtM = NewVal
            DcmSix.SetTotalLgtM = NewVal
        End If
    End Sub
    Private Sub ApplyEscVelocityDefault(ByVal NewVal As Double) Handles FirstDowncomer.VelocityUDUpdate
        ApplyEscVelocity(NewVal)
    End Sub
    Private Sub ApplyEscVelocityAlt(ByVal NewVal As Double) Handles CenterDowncomer.VelocityUDUpdate
        ApplyEscVelocity(NewVal)
    End Sub
    ''' <summary>
    ''' Clearing the partner's flag first means that, afterwards, only the event source's own flag
    ''' can still make ApplyClearance skip this pair.
    ''' </summary>
    Private Sub ResetLowerRightClearanceFlag(ByVal NewVal As Double) Handles ThirdDowncomer.VelocityUDUpdate
        FourthDowncomer.isClearanceF = False
        ApplyEscVelocity(NewVal)
    End Sub
    Private Sub ResetLowerLeftClearanceFlag(ByVal NewVal As Double) Handles FourthDowncomer.VelocityUDUpdate
        ThirdDowncomer.isClearanceF = False
        ApplyEscVelocity(NewVal)
    End Sub
    Private Sub ResetRightClearanceFlag(ByVal NewVal As Double) Handles ThirdDowncomer2.VelocityUDUpdate
        DcmSix.isClearanceF = False
        ApplyEscVelocity(NewVal)
    End Sub
    Private Sub ResetLeftClearanceFlag(ByVal NewVal As Double) Handles DcmSix.VelocityUDUpdate
        ThirdDowncomer2.isClearanceF = False
        ApplyEscVelocity(NewVal)
    End Sub
    ''' <summary>
    ''' All six VelocityUDUpdate handlers end here, so a positive velocity from any downcomer is
    ''' written to every downcomer.
    ''' </summary>
    Private Sub ApplyEscVelocity(ByVal NewVal As Double)
        If NewVal > 0 Then
            FirstDowncomer.SetDcmEscVeloc = NewVal
            CenterDowncomer.SetDcmEscVeloc = NewVal
            ThirdDowncomer.SetDcmEscVeloc = NewVal
            FourthDowncomer.SetDcmEscVeloc = NewVal
            ThirdDowncomer2.SetDcmEscVeloc = NewVal
            DcmSix.SetDcmEscVeloc = NewVal
        End If
    End Sub
    ''' <summary>
    ''' ThirdDowncomer and FourthDowncomer use the default IsBot False branch, so their weir height
    ''' reaches only that pair.
    ''' </summary>
    Private Sub ApplyInlWeirHeightOuter(ByVal NewVal As Double) Handles ThirdDowncomer.InlWeirHtUpdate
        ApplyInlWeirHeight(NewVal)
    End Sub
    Private Sub ApplyInlWeirHeightOuterAlt(ByVal NewVal As Double) Handles FourthDowncomer.InlWeirHtUpdate
        ApplyInlWeirHeight(NewVal)
    End Sub
    Private Sub ApplyInlWeirHeightInner(ByVal NewVal As Double) Handles ThirdDowncomer2.InlWeirHtUpdate
        ApplyInlWeirHeight(NewVal, True)
    End Sub
    Private Sub ApplyInlWeirHeightInnerAlt(ByVal NewVal As Double) Handles DcmSix.InlWeirHtUpdate
        ApplyInlWeirHeight(NewVal, True)
    End Sub

    ''' <summary>
    ''' IsBot selects the pair that is written. Unlike the clearance, length and velocity methods,
    ''' this one has no positive-value guard, so a zero is copied as well.
    ''' </summary>
    Private Sub ApplyInlWeirHeight(ByVal NewVal As Double, Optional ByVal IsBot As Boolean = False)
        If IsBot Then
            ThirdDowncomer2.SetInlWeirHtM = NewVal
            DcmSix.SetInlWeirHtM = NewVal
        Else
            ThirdDowncomer.SetInlWeirHtM = NewVal
            FourthDowncomer.SetInlWeirHtM = NewVal
        End If

    End Sub
    Private Sub ApplyRadiusOuter(ByVal NewVal As Double) Handles ThirdDowncomer.RadiusUpdate
        ApplyRadius(NewVal)
    End Sub
    Private Sub ApplyRadiusOuterAlt(ByVal NewVal As Double) Handles FourthDowncomer.RadiusUpdate
        ApplyRadius(NewVal)
    End Sub
    Private Sub ApplyRadiusInner(ByVal NewVal As Double) Handles ThirdDowncomer2.RadiusUpdate
        ApplyRadius(NewVal, True)
    End Sub
    Private Sub ApplyRadiusInnerAlt(ByVal NewVal As Double) Handles DcmSix.RadiusUpdate
        ApplyRadius(NewVal, True)
    End Sub

    ''' <summary>
    ''' Uses the same pairing as ApplyInlWeirHeight, and it also passes any value through without
    ''' checking its sign.
    ''' </summary>
    Private Sub ApplyRadius(ByVal NewVal As Double, Optional ByVal IsBot As Boolean = False)
        If IsBot Then
            ThirdDowncomer2.SetRadius = NewVal
            DcmSix.SetRadius = NewVal
        Else
            ThirdDowncomer.SetRadius = NewVal
            FourthDowncomer.SetRadius = NewVal
        End If

    End Sub

#End Region

End Class
End Namespace
