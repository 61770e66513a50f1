''' <summary>
''' Computes percent flooding for a panel without baffles from its C-factor and liquid load per inch
''' of width, then divides by the tray system factor.
''' </summary>
Public Class FldWBaff

    Friend Sub CalculateFloodWithoutBaffles(ByVal Tray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, _
                  ByRef PnlRes As KGTrayObjects.wPnlRes)

        'Calculation of Vo (Ao = GrossActiveAreaSqFt)

        Dim Vo As Double
        ' Area divided by flow-path length gives a width in feet, and multiplying by 12 converts
        ' it to inches.
        Vo = Pnl.GrossActiveAreaSqFt * 12# / Pnl.FlowPathLgtFt

        With PnlRes
            .pctFldWithoutBaffles = 100# * .CFactorFtS / (0.4177 - 0.00812 / ((.CFactorFtS) / (.LiqRateWithoutMSDGPM / Vo) + 0.01944))

            'Adjusting percent flooding for system factor

            .pctFldWithoutBaffles = .pctFldWithoutBaffles / Tray.SystemFactor

        End With

    End Sub

End Class
