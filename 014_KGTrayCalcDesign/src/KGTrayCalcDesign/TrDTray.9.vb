' Validates a tray design by setting _isDesignOK and, on most paths, strDesignMsg from the
' resource string table. CheckDesign resets the flag to True and then uses one of three rule sets.
' With _applySieveJetFactor set, it checks weir spacing zone by zone. For detail-designed
' isNyeTrays, it looks for downcomers with zero clearance and zero velocity. Otherwise, unless
' isSFTraysWithMFOr3T is set, it enforces a minimum clearance. The result exists only in those two
' fields, so the zone and downcomer values must be filled in before the call.
Option Strict On
Option Explicit On

Imports KGTrayObjects

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "   MEMBER VARIABLES"
#End Region

    ''' <summary>
    ''' isDesignCase gates the sieve-jet zone checks and the weir-height check against spacing. If
    ''' it is False while _applySieveJetFactor is set, nothing is tested and the tray passes.
    ''' </summary>
    Private Sub CheckDesign(ByVal isDesignCase As Boolean)
        ' _isDesignOK starts True and each check that finds a problem sets it False; later
        ' checks test it, so the first finding usually decides the message.
        _isDesignOK = True
        If _applySieveJetFactor Then
            If isDesignCase Then
                If ActiveZone.isLoadOK Then
                    CheckWeirSpacing(ActiveZone, TrayCalcResources.StringTable.ReadString(358))
                End If
                ' A zone is checked only while _isDesignOK is still True, so checking stops at
                ' the first zone that clears it.
                If _isDesignOK And SecondZone.isLoadOK Then
                    CheckWeirSpacing(SecondZone, TrayCalcResources.StringTable.ReadString(369))
                End If
                If _isDesignOK And ThirdZone.isLoadOK Then
                    CheckWeirSpacing(ThirdZone, TrayCalcResources.StringTable.ReadString(380))
                End If
                If _isDesignOK And FourthZone.isLoadOK Then
                    CheckWeirSpacing(FourthZone, TrayCalcResources.StringTable.ReadString(391))
                End If
                If _isDesignOK And FifthZone.isLoadOK Then
                    CheckWeirSpacing(FifthZone, TrayCalcResources.StringTable.ReadString(402))
                End If
            End If

        Else
            ' Here a downcomer fails only when both its clearance and its escape velocity are
            ' exactly zero. Zero clearance with a nonzero velocity still passes.
            If isNyeTrays And isDetailDesign Then
                If _isDesignOK Then
                    If FirstDowncomer.ClearanceIn = 0 And FirstDowncomer.DcmEscVelocFpS = 0 Then   '2010: not sure if necessary to check velocity here, but will do it for now.
                        _isDesignOK = False    '2010
                        strDesignMsg = TrayCalcResources.StringTable.ReadString(413)
                    End If
                    ' These checks do not test _isDesignOK again, so a later blank downcomer
                    ' replaces the earlier message.
                    If isCenterDcm() Then
                        If CenterDowncomer.ClearanceIn = 0 And CenterDowncomer.DcmEscVelocFpS = 0 Then
                            _isDesignOK = False    '2010
                            strDesignMsg = TrayCalcResources.StringTable.ReadString(486)
                        End If
                    End If
                    ' A _panelCount above 2 adds ThirdDowncomer to the check, and above 4 adds
                    ' ThirdDowncomer2. ThirdDowncomer2 reports the same message as ThirdDowncomer.
                    If _panelCount > 2 Then
                        If ThirdDowncomer.ClearanceIn = 0 And ThirdDowncomer.DcmEscVelocFpS = 0 Then
                            _isDesignOK = False    '2010
                            strDesignMsg = TrayCalcResources.StringTable.ReadString(563)
                        End If
                    End If
                    If _panelCount > 4 Then
                        If ThirdDowncomer2.ClearanceIn = 0 And ThirdDowncomer2.DcmEscVelocFpS = 0 Then
                            _isDesignOK = False    '2010
                            strDesignMsg = TrayCalcResources.StringTable.ReadString(563)
                        End If
                    End If
                End If
            ElseIf isSFTraysWithMFOr3T = False Then
                ' Any clearance below 0.001 counts as missing. Each later test runs only while the
                ' tray still passes, so the first failing downcomer sets the message.
                If FirstDowncomer.ClearanceIn < 0.001 Then
                    strDesignMsg = TrayCalcResources.StringTable.ReadString(634)
                    _isDesignOK = False    '2010
                End If
                If _isDesignOK Then    '2010
                    If isCenterDcm() Then
                        If CenterDowncomer.ClearanceIn < 0.001 Then
                            strDesignMsg = TrayCalcResources.StringTable.ReadString(699)
                            _isDesignOK = False    '2010
                        End If
                    End If
                End If
                If _isDesignOK AndAlso _panelCount > 2 Then
                    ' The pair fails only when both clearances are below 0.001. For example, 0 and
                    ' 0.5 passes.
                    If FourthDowncomer.ClearanceIn < 0.001 And ThirdDowncomer.ClearanceIn < 0.001 Then
                        strDesignMsg = TrayCalcResources.StringTable.ReadString(768)
                        _isDesignOK = False    '2010
                    End If
                End If
                If _isDesignOK AndAlso _panelCount > 4 Then
                    If DcmSix.ClearanceIn < 0.001 And ThirdDowncomer2.ClearanceIn < 0.001 Then
                        strDesignMsg = TrayCalcResources.StringTable.ReadString(845)
                        _isDesignOK = False    '2010
                    End If
                End If
            End If
            ' A passing tray still gets a message, chosen by whether the first downcomer's weir
            ' height is zero. The design-case checks below may replace it.
            If _isDesignOK Then   '2010
                If FirstDowncomer.WeirHtIn = 0 Then
                    strDesignMsg = TrayCalcResources.StringTable.ReadString(305)

                Else
                    strDesignMsg = TrayCalcResources.StringTable.ReadString(282)
                End If
            End If
            If isDesignCase AndAlso _isDesignOK Then
                'set design message here
                Dim dSpaceMin As Double = Me.SpacingBelowIn
                If (dSpaceMin > Me.SpacingAboveIn) Then dSpaceMin = Me.SpacingAboveIn

                If (FirstDowncomer.WeirHtIn >= dSpaceMin) Then
                    _isDesignOK = False
                    strDesignMsg = TrayCalcResources.StringTable.ReadString(918)
                End If
                ' None of these tests check _isDesignOK, so when several weirs are too tall, the
                ' last one tested supplies the message.
                If (isCenterDcm() And (CenterDowncomer.WeirHtIn >= dSpaceMin)) Then
                    _isDesignOK = False
                    strDesignMsg = TrayCalcResources.StringTable.ReadString(985)
                End If
                If (_panelCount > 2 And ThirdDowncomer.WeirHtIn >= dSpaceMin) Then
                    _isDesignOK = False
                    strDesignMsg = TrayCalcResources.StringTable.ReadString(1056)
                End If
                If (_panelCount > 4 And ThirdDowncomer2.WeirHtIn >= dSpaceMin) Then
                    _isDesignOK = False
                    strDesignMsg = TrayCalcResources.StringTable.ReadString(1135)
                End If

            End If
        End If
    End Sub

End Class

End Namespace
