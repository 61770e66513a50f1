Imports BelmeRo
Imports KGTrayObjects
Imports Xunit

Public Class clsRateUFTests

    ' % turndown of a tray as 014 asks for it. 360000 kg/h of liquid at 1000 kg/m3 over 4
    ' separators is 90 m3/h each; activator 30 deg gives a coefficient of 0.8662741:
    ' (4.6 + 0.02 * 90) * 1000 * 0.8662741 / Sqrt(1000 * 990) = 5.572085, and
    ' 0.0775 * 36000 / 4 / Sqrt(10 * 990) = 7.010139, so 100 * 5.572085 / 7.010139 = 79.486.
    <Fact>
    Public Sub TurnDownFromTrayRates()
        Dim tray As New wTray()
        tray.ActivatorAngle = 30
        tray.LiqRateKgHr = 360000
        tray.LiqDensKgM3 = 1000
        tray.VapRateKgHr = 36000
        tray.VapDensKgM3 = 10
        tray.NoOfSeparators = 4
        Assert.Equal(79.486, New clsRateUF().PctTurnDownUFCalc(tray), 3)
    End Sub

End Class
