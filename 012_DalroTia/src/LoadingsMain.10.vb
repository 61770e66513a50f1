' Yes/no checks over mLoading results, each looked up by load index.
Option Strict Off
Option Explicit On
Partial Public Class LoadingsMain



    Private ReadOnly Property isSurfTensionWarning(ByVal intLoadIndex As Short) As Boolean
        Get

            ' Bounds are exclusive: a TRAY surface tension of 2 warns for a valid PACK load, but 3
            ' or 73 does not.
            If ((mLoading.SurfTension(intLoadIndex, "TRAY") < 3 Or mLoading.SurfTension(intLoadIndex, "TRAY") > 73) And mLoading.isValidLoad(intLoadIndex, "PACK")) Then
                Return True
            Else
                Return False
            End If

        End Get

    End Property
    Private ReadOnly Property isLoadWarning(ByVal intLoadIndex As Short) As Boolean
        Get
            ' Any one of the three density checks is enough; Or does not short-circuit, so all
            ' three are called.
            If Me.isVapDensWarning(intLoadIndex) Or Me.isLiqDensWarning(intLoadIndex) Or Me.isDensRatioWarning(intLoadIndex) Then
                Return True
            Else
                Return False
            End If
        End Get

    End Property

    Private Function isOneValidPackResult() As Boolean
        Dim intLoop As Short

        isOneValidPackResult = False

        ' Returns True at the first of indices 0 to 4 holding a valid PACK load with a positive
        ' packing ID and any positive diameter or flood percentage.
        For intLoop = 0 To 4
            With mLoading
                If .isValidLoad(intLoop, "PACK") And (.TwrDiaM(intLoop, "PACK") > 0 Or .pctJetFloodDes(intLoop) > 0 Or .pctSystemLimitFlood(intLoop) > 0) And .intPackingID(intLoop) > 0 Then
                    isOneValidPackResult = True
                    Exit For
                End If
            End With
        Next intLoop
    End Function
End Class
