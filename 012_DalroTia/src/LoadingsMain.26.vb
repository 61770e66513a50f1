Partial Public Class LoadingsMain

    ' Rate sets for TrayStd.intRatesType: 0 design (actual) rates, 1 minimum, 2 maximum.
    Private Const CalcForActualRates As Short = 0
    Private Const CalcForMaxFlood As Short = 2

End Class
