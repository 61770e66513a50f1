' Reads a line-oriented simulator report into a SimCase. ImportSimFile drives a scan loop in which
' GetStrAssay reads lines until one matches a known heading or has a non-empty first field, and
' returns a numeric code. It leaves the line in the CalibFile field and, for many codes, its
' fields in ImportStr. Each code decides how those fields are stored on the current tower, tray or
' stream. After the file is closed, SetTrayInfo cuts each tower into sections from the top down,
' and SetTrayFlows fills in each tray's top and bottom liquid and vapour loads. ImportStr and
' CalibFile are shared scratch state, so a handler must read its fields before the next split
' overwrites them.
Imports VelteRio
Public Class SimImport
    ''' <summary>
    ''' ImportStr holds the fields of the most recent SplitStrSimulator call in slots 1 to 20; slot
    ''' 0 is never written. ExpStr1 and ExpStr2 hold copies of slots 1 to 8 saved by
    ''' CalibProtectLine.
    ''' </summary>
    Dim ImportStr(20) As String, ExpStr1(10) As String, ExpStr2(10) As String
    Dim ExpFile(6) As Short
    ''' <summary>
    ''' CalibFile holds the last line read. ImportSimFile passes this field ByRef to GetStrAssay, so
    ''' after each call it holds the matched line or a line read past it. The CONV_ factors multiply
    ''' imported values and are all reset to 1 at the start of ImportSimFile.
    ''' </summary>
    Dim CalibFile As String, StdTemp As Double, StdTempR As String, CONV_MSI As Double, MassR As String, CONV_DensSI As Double, DensR As String, CONV_ViscSI As Double, LiqViscR As String
    Dim StdPress As Double, StdPressR As String, CONV_ThConSI As Double, ThConR As String, CONV_Vstd As Double, StdVolR As String, CONV_SurfSI As Double, SurfTenR As String
    Dim StdLiqFlow As Double, StdLiqFlowR As String, StdVapFlow As Double, StdVapFlowR As String, StdHeat As Double, StdHeatR As String
    ''' <summary>
    ''' GetStrAssay sets isHeatLoss when it meets dashed or double-ruled lines, and clears isMainTwr
    ''' on two basis headings. ImportSimFile resets both before each file.
    ''' </summary>
    Dim isHeatLoss As Boolean, isMainTwr As Boolean
    Dim TemperatureConv As New UConv()
    Private Function GetImportLine(ByVal ImportFile As Short, ByRef CalibFile As String) As Short
        Dim ImportTries As Short
        ' Up to 1000 attempts are made. A zero result means nothing was recognised, so scanning
        ' continues. A result of -1 at end of file is non-zero and stops the loop. If every
        ' attempt gives zero, zero is returned.
        For ImportTries = 1 To 1000
            GetImportLine = GetShortImportLine(ImportFile, CalibFile)
            If GetImportLine <> 0 Then
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Reads one logical line and classifies it. The result is -1 when the file ends before a
    ''' non-blank line, a positive code for a recognised heading, or 0. The line read is handed back
    ''' through CalibFile.
    ''' </summary>
    Private Function GetShortImportLine(ByVal ImportFile As Short, ByRef CalibFile As String) As Short
        Dim ImportTray As Short, ImportErr As Short
        ImportErr = 0
        If EOF(ImportFile) Then
            ImportErr = -1
        Else
            CalibFile = LineInput(ImportFile)
            ' A "Setting Name" header is followed by three lines; the fourth line read replaces
            ' it, so the header itself is never returned.
            If InStr(1, Left(CalibFile, 12), "Setting Name") > 0 Then
                CalibFile = LineInput(ImportFile)
                CalibFile = LineInput(ImportFile)
                CalibFile = LineInput(ImportFile)
            End If
            ' Up to 20 blank lines are skipped. If the file ends while the line is still blank, -1
            ' is returned at once, without the heading checks below.
            For ImportTray = 1 To 20
                If Trim(CalibFile) <> "" Then
                    Exit For
                ElseIf EOF(ImportFile) Then
                    ImportErr = -1 : Return ImportErr
                Else
                    CalibFile = LineInput(ImportFile)
                End If
            Next
            If InStr(1, Left(CalibFile, 7), "Unit ID :") > 0 Then
                If InStr(11, CalibFile, "Comp") <= 0 Then
                    ImportErr = 1 : Return ImportErr
                End If
            End If
            ' Only the first matching test in this chain sets the code. Each test looks at the
            ' start of the line, except the heat-loss banner, which may appear anywhere in it.
            If InStr(1, Left(CalibFile, 12), "Mass Balance") > 0 Then
                ImportErr = 2
            ElseIf InStr(1, CalibFile, "<<                                 HEAT LOSSES                                 >>") > 0 Then
                ImportErr = 3
            ElseIf InStr(1, Left(CalibFile, 12), "Thermophysical") > 0 Then
                ImportErr = 4
            ElseIf InStr(1, Left(CalibFile, 10), "AT DIFF_PT") > 0 Then
                ImportErr = 5
            End If
        End If
        Return ImportErr
    End Function

    ''' <summary>
    ''' Despite its name, this converts a temperature: dub1 selects the rule and dub2 is the value.
    ''' Below 10 the value is returned as is; from 10 to 99 it is converted from Fahrenheit to
    ''' Celsius; from 100 to 499 dub1 is subtracted; from 500 up it is converted, then dub1 is
    ''' subtracted. ImportSimFile passes 50 or 1, so 212 becomes (212 − 32) / 1.8 = 100 in the first
    ''' case and stays 212 in the second.
    ''' </summary>
    Private Function Pow(ByVal dub1 As Double, ByVal dub2 As Double) As Double
        If dub1 < 10 Then
            Pow = dub2
        ElseIf dub1 < 100 Then
            Pow = (dub2 - 32) / 1.8
        ElseIf dub1 < 500 Then
            Pow = dub2 - dub1
        Else
            Pow = (dub2 - 32) / 1.8 - dub1
        End If
    End Function

    ''' <summary>
    ''' Splits a line into ImportStr(1..20) at each "(" and at each ";" (or "," when isMatProd),
    ''' whichever comes first, trimming the remainder after every cut. "LIQUID RATES;3;120;500"
    ''' gives "LIQUID RATES", "3", "120", "500", and "A(B;C" gives "A", "B", "C". At most 100 pieces
    ''' are cut and only the first 20 are stored.
    ''' </summary>
    Private Sub SplitStrSimulator(ByVal str1 As String, Optional ByVal isMatProd As Boolean = False)
        Dim trim1 As String, semicol1 As Short, comma1 As Short, ct As Short, setoff1 As Short, barnum1 As Short, parenth1 As Short
        trim1 = Trim(str1)
        ' All twenty slots are cleared first, so fields from a longer earlier line cannot leak
        ' into this one.
        For barnum1 = 1 To 20
            ImportStr(barnum1) = Nothing
        Next
        setoff1 = 0
        For ct = 1 To 100
            parenth1 = InStr(1, trim1, "(")
            If isMatProd Then
                comma1 = InStr(1, trim1, ",")
            Else
                comma1 = InStr(1, trim1, ";")
            End If
            ' Whichever delimiter appears first is used. With no "(" the separator position is
            ' taken, and 0 means no delimiter is left, so the rest becomes the last field.
            If parenth1 = 0 Or (comma1 > 0 And parenth1 > comma1) Then parenth1 = comma1

            setoff1 = setoff1 + 1
            If parenth1 = 0 Then
                If setoff1 < 21 Then
                    ImportStr(setoff1) = trim1
                End If
                Exit For
            Else
                If setoff1 < 21 Then
                    ImportStr(setoff1) = Left(trim1, parenth1 - 1)
                End If
                ' This counts the characters after the delimiter. When the delimiter is the last
                ' character nothing remains, and the loop ends without storing an empty trailing
                ' field.
                semicol1 = Len(trim1) - parenth1
                If semicol1 > 0 Then
                    trim1 = Trim(Right(trim1, semicol1))
                Else
                    Exit For
                End If
            End If
        Next ct
        ' Strips one leading and one trailing asterisk from each field. VB compares Nothing equal
        ' to an empty string, so this pass stops at the first empty field as well as at the first
        ' unset one. In "VAPOR RATES;4;;82" field 3 is empty, so fields 4 onward keep any
        ' asterisks and the spaces before their separator.
        For barnum1 = 1 To 20
            If ImportStr(barnum1) <> Nothing Then
                trim1 = Trim(ImportStr(barnum1))
                If Left(trim1, 1) = "*" Then trim1 = Right(trim1, Len(trim1) - 1)
                If Right(trim1, 1) = "*" Then trim1 = Left(trim1, Len(trim1) - 1)
                ImportStr(barnum1) = trim1
            Else
                Exit For
            End If
        Next barnum1
    End Sub


    ''' <summary>
    ''' A lone comma counts as 0. Anything else goes through Val, which reads the leading number and
    ''' gives 0 for empty or non-numeric text, so "12.5 kg" gives 12.5.
    ''' </summary>
    Private Function GetValue(ByVal str1 As String) As Double
        If str1 = "," Then
            GetValue = 0
        Else
            GetValue = Val(str1)
        End If
    End Function


    ''' <summary>
    ''' Saves (1, 2) or restores (−1, −2) fields 1 to 8 of ImportStr to or from ExpStr1 or ExpStr2.
    ''' Any other value changes nothing, and fields 9 to 20 are neither saved nor restored.
    ''' </summary>
    Private Sub CalibProtectLine(ByVal ExpIndex As Short)
        Dim barnum138 As Short, ProtectTray As Short, barnum139 As Short
        Select Case ExpIndex
            Case 1
                For barnum138 = 1 To 8
                    ExpStr1(barnum138) = ImportStr(barnum138)
                Next barnum138
            Case 2
                For barnum139 = 1 To 8
                    ExpStr2(barnum139) = ImportStr(barnum139)
                Next barnum139
            Case -1 'Import previously parsed strings from previous exported strings
                For ProtectTray = 1 To 8
                    ImportStr(ProtectTray) = ExpStr1(ProtectTray)
                Next ProtectTray
            Case -2 'Import previously parsed strings from previous exported strings
                For ProtectTray = 1 To 8
                    ImportStr(ProtectTray) = ExpStr2(ProtectTray)
                Next ProtectTray
        End Select
    End Sub

    ''' <summary>
    ''' Starting at tray i1, walks down the tray list in increasing index order. It copies feed,
    ''' product, water and strip stream names into SectTray until a tray marks the start of another
    ''' section, and leaves this section's last tray in intLastTray. If the walk ends without a
    ''' break, Imax stays 0 and so does intLastTray.
    ''' </summary>
    Private Sub SetTrayInfo(ByVal Twr As MainTwr, ByVal i1 As Short, ByRef SectTray As TwrSection)
        'The TrayInfo routine assumes that distillation towers are connected in order
        'First it checks to see if a sidestripper is in reality a SimpleTwr
        'Then it moves up the tower starting from either the base or just below the first reflux drum
        Dim Imax As Short = 0
        SectTray.intFirstTray = i1
        Dim intNumberTrays As Short = Twr.NumberOfTrays
        'Adjust the intType of a Sidestripper TwrSection
        'Tower with a Partial or Tot Condenser on the base is a Sidestripper and must be analyzed differently
        If SectTray.intType = 1 Then
            ' A type 1 section becomes type 2 when the tower has reflux or its first tray draws a
            ' liquid product. Type 2 then ends at tray 1 with Imax = 1.
            If Twr.isReflux Or Twr.TrayD(1).isLiqProductR Then
                SectTray.intType = 2
            End If
        End If
        For j1 As Short = i1 To intNumberTrays
            With Twr.TrayD(j1)
                Select Case SectTray.intType
                    Case 1 'the TwrSection is a Sidestripper
                        ' In a type 1 section, a liquid feed, vapour product or pumparound return
                        ' on any tray numbered above 1 closes the section at the tray just above
                        ' it.
                        If j1 > 1 Then
                            'Identify the top tray of the Sidestripper
                            If .isLiqFeedR Or .isVapProductR Or .LiqPumpInRate > 0 Then Imax = CShort(j1 - 1) : GoTo Breakout
                        End If
                        If .isLiqProductR Then
                            If SectTray.isLiqProduct Then Imax = CShort(j1 - 1) : GoTo Breakout 'A Sidestripper must have at least 1 less Liq Prod than the Tower
                            If .LiqPumpOutRate > 0 Then
                                SectTray.LiqProductName = .LiqProductName
                            Else
                                Imax = CShort(j1 - 1) : GoTo Breakout 'Sidestripper Liq Product must have a pump
                            End If
                        End If
                        If .isVapFeedR Then
                            If j1 > 1 Then Imax = CShort(j1 - 1) : GoTo Breakout 'A Sidestripper feed must be at final tray
                            SectTray.VapFeedName = .VapFeedName
                        End If
                        If .isVapProductR Then
                            If SectTray.isVapProduct Then Imax = CShort(j1 - 1) : GoTo Breakout 'Sidestripper Vapor Product
                            SectTray.VapProductName = .VapProductName
                        End If
                        If .isWaterStream Then SectTray.WaterStrName = .WaterStrName
                        ' A pumparound draw is the section's last tray, so Imax is that tray
                        ' itself rather than the one above.
                        If .LiqPumpOutRate > 0 Then
                            SectTray.isPumparoundOut = True
                            Imax = j1
                            GoTo Breakout
                        End If
                        If .LiqPumpInRate > 0 Then SectTray.isPumparoundIn = True
                        If .isLiqFeedR Then
                            SectTray.LiqFeedName = .LiqFeedName
                            If .isSecondFeed Then SectTray.Feed2Name = .Feed2Name
                        End If
                    Case 2 'the TwrSection is the Reflux Drum Main Tower
                        If .isLiqProductR Then SectTray.LiqProductName = .LiqProductName
                        If .isVapProductR Then SectTray.VapProductName = .VapProductName
                        Imax = 1
                        GoTo Breakout
                    ' Example with 10 trays starting at tray 1: if tray 4 is the first with a
                    ' liquid feed and nothing earlier ends the section, the walk stops at tray 4
                    ' with Imax = 3. The section is then trays 1 to 3, and the next one starts at
                    ' tray 4.
                    Case 3 'the TwrSection is a regular Distillation Tower
                        'Identify Tower Sections, Feeds, Products
                        If j1 > i1 And j1 < intNumberTrays Then
                            'Check whether current Tray is the Top of a new Section
                            If .isLiqFeedR Or .isVapProductR Then Imax = CShort(j1 - 1) : GoTo Breakout 'Identify the top of the Tower Section
                            If j1 < intNumberTrays Then
                                ' Between the first and last trays, a pumparound return ends the
                                ' section above it unless the section already has a vapour feed or
                                ' a pumparound draw. A vapour feed ends it unless a pumparound
                                ' return was already seen, so a pumparound loop stays inside one
                                ' section.
                                If (.LiqPumpInRate > 0 And Not SectTray.isVapFeed And Not SectTray.isPumparoundOut) Or (.isVapFeedR And Not SectTray.isPumparoundIn) Then
                                    Imax = CShort(j1 - 1) : GoTo Breakout
                                End If
                                ' A pumparound draw with no earlier return in this section starts
                                ' a new section at this tray.
                                If .LiqPumpOutRate > 0 And Not SectTray.isPumparoundIn Then Imax = CShort(j1 - 1) : GoTo Breakout
                            End If
                        End If
                        ' On the bottom tray, a section that already has a vapour feed ends one
                        ' tray up, leaving the bottom tray to the next section.
                        If j1 = intNumberTrays Then 'Bottom tray
                            If SectTray.isVapFeed Then Imax = CShort(j1 - 1) : GoTo Breakout
                        End If
                        ' When the section already reports a liquid product, a further liquid
                        ' product ends the section at the tray above this one.
                        If .isLiqProductR Then
                            If SectTray.isLiqProduct Then Imax = CShort(j1 - 1) : GoTo Breakout
                        End If
                        If .isLiqFeedR And j1 > i1 Then Imax = CShort(j1 - 1) : GoTo Breakout 'Identify the top of the Tower Section
                        If .isLiqProductR Then
                            'Set the Liquid Product Name
                            SectTray.LiqProductName = .LiqProductName
                            If .isStripProduct Then SectTray.StripProdName = .StripProdName
                        End If
                        If .isLiqFeedR Then
                            'Set the original Liquid Feed Name
                            SectTray.LiqFeedName = .LiqFeedName
                            If .isSecondFeed Then SectTray.Feed2Name = .Feed2Name
                        End If
                        If .HeatRate <> 0 Then SectTray.isHeatStream = True
                        ' These two pumparound checks close the section at the tray that completes
                        ' a loop. A draw below a return gives isPumparoundDown False, and a return
                        ' below a draw gives True. A strip feed on the section or on this tray
                        ' keeps a draw-after-return section open.
                        If .LiqPumpOutRate > 0 Then  'This loop is a pumparound, first the bottom of a pumparound, so set the IsPumpOut Parameter
                            SectTray.isPumparoundOut = True
                            If SectTray.isPumparoundIn And Not SectTray.isStripFeed And Not .isStripFeed Then
                                SectTray.isPumparoundDown = False
                                Imax = j1
                                GoTo Breakout 'Pumparounds must proceed entire section at same time
                            End If
                        End If
                        If .LiqPumpInRate > 0 Then
                            SectTray.isPumparoundIn = True
                            If SectTray.isPumparoundOut Then
                                Imax = j1
                                SectTray.isPumparoundDown = True
                                GoTo Breakout
                            End If
                        End If
                        'Set Vapor Feed Name
                        If .isVapFeedR Then SectTray.VapFeedName = .VapFeedName
                        'Set Strip Feed Name
                        If .isStripFeed Then SectTray.StripFeedName = .StripFeedName
                        'Set Vapor Product Name
                        If .isVapProductR Then SectTray.VapProductName = .VapProductName
                        ' The bottom tray is marked as carrying a heat stream unless it takes a
                        ' vapour feed.
                        If j1 = intNumberTrays And Not .isVapFeedR Then SectTray.isHeatStream = True
                        ' Once the section reports a liquid product or feed, the current tray
                        ' closes it.
                        If SectTray.isLiqProduct Or SectTray.isLiqFeed Then Imax = j1 : GoTo Breakout
                End Select
            End With
        Next j1
Breakout:
        ' Imax = 0 (no break) or a value below i1 (a break on the first tray) leaves intLastTray
        ' before the starting tray. ImportSimFile detects this and stretches the section.
        SectTray.intLastTray = Imax
        ' Type 4 marks a section that reaches the bottom tray.
        If Imax = intNumberTrays Then SectTray.intType = 4
    End Sub


    ''' <summary>
    ''' Returns 0 unless TotMassFlow / 1000 lies between 0.3 and 1.2 and PressStd between 10 and
    ''' 600; TotMassFlow = 500 gives Diam = 0.5, inside the range. It first searches Sf until the
    ''' fitted expression in Sf and Diam is within ±0.05 of PressStd. With Sf fixed, it then
    ''' searches V until the same expression in V is within ±0.05 of RelDens. The result is V ×
    ''' 1000, or 0 if V leaves 0.2 to 1.5.
    ''' </summary>
    Private Function CalcFlowStd(ByVal PressStd As Double, ByVal TotMassFlow As Double, ByVal RelDens As Double) As Double
        Dim Imax As Short, i As Short
        Dim Sf, V, d As Double
        Dim Diam As Double, sfsq As Double
        'This diameter yields best fit for data on average
        Diam = TotMassFlow * 0.001
        If Diam < 0.3 Or Diam > 1.2 Or PressStd < 10 Or PressStd > 600 Then
            CalcFlowStd = 0
        Else
            ' Stepping search from Sf = 0.6 in steps of 0.02. Each change of direction shrinks the
            ' step to 30%, giving 0.02, 0.006, 0.0018 and so on. After 500 steps the current Sf is
            ' kept even if it is not within tolerance.
            Sf = 0.6 : d = 0.02
            Imax = 0 : i = 0
            Do
                sfsq = Sf * Sf
                Dim f As Double = -293.232 + 1394.64 * sfsq + (-1409.24 + 1562.64 * Sf - 1239.26 * sfsq) * Math.Pow(Diam, 50.1396 - 220.452 * Sf + 387.881 * sfsq - 306.382 * sfsq * Sf + 90.44 * sfsq * sfsq)
                If f < PressStd - 0.05 Then
                    'inadequate flow - must be less dense, higher liquid volume
                    If Imax = 1 Then
                        d = d * 0.3
                    End If
                    Sf = Sf + d
                    Imax = -1
                ElseIf f > PressStd + 0.05 Then
                    'excessive flow - must be more dense, lower liquid volume
                    If Imax = -1 Then
                        d = d * 0.3
                    End If
                    Sf = Sf - d
                    Imax = 1
                Else
                    Exit Do
                End If
                i = i + 1
            Loop Until i > 500
            ' The second search starts at V = 1.1 with a negative step, so a result below RelDens
            ' − 0.05 lowers V and one above raises it. As before, the step shrinks to 30% on each
            ' reversal.
            V = 1.1 : d = -0.1 : sfsq = Sf * Sf : Imax = 0 : i = 0
            Do
                ' Leaving the range 0.2 to 1.5 abandons the search and returns 0.
                If V < 0.2 Or V > 1.5 Then
                    CalcFlowStd = 0
                    GoTo Breakout5
                Else
                    Dim f As Double = -293.232 + 1394.64 * sfsq + (-1409.24 + 1562.64 * Sf - 1239.26 * sfsq) * Math.Pow(V, 50.1396 - 220.452 * Sf + 387.881 * sfsq - 306.382 * sfsq * Sf + 90.44 * sfsq * sfsq)
                    If f < RelDens - 0.05 Then
                        'inadequate flow - must be less dense, higher liquid volume
                        If Imax = 1 Then
                            d = d * 0.3
                        End If
                        V = V + d
                        Imax = -1
                    ElseIf f > RelDens + 0.05 Then
                        'excessive flow - must be more dense, lower liquid volume
                        If Imax = -1 Then
                            d = d * 0.3
                        End If
                        V = V - d
                        Imax = 1
                    Else
                        Exit Do
                    End If
                End If
                i = i + 1
            Loop Until i > 500
            CalcFlowStd = V * 1000
Breakout5:
        End If
    End Function

    ''' <summary>
    ''' Reads numbers written with a bare signed exponent. When the last three characters start with
    ''' "-" or "+" and there is no "E", an "E" is inserted, so "1.234-03" becomes "1.234E-03" and
    ''' gives 0.001234. Strings of three characters or fewer go straight to Val.
    ''' </summary>
    Private Function FluidDens(ByVal sfa As String) As Double
        Dim sfb As String
        sfa = Trim(sfa)
        If Len(sfa) > 3 Then
            sfb = Right(sfa, 3)
            If Left(sfb, 1) = "-" Or Left(sfb, 1) = "+" Then
                If InStr(1, sfa, "E") = 0 Then sfa = Left(sfa, Len(sfa) - 3) & "E" & sfb
            End If
        End If
        FluidDens = Val(sfa)
    End Function

    ''' <summary>
    ''' Fills TopLiqLoad, TopVapLoad, BtmLiqLoad and BtmVapLoad from the tray's own rates, falling
    ''' back to the tray above (TopLoad) and below (BtmLoad). TopLoad is read only when TrayNum &gt;
    ''' 1 and BtmLoad only when TrayNum &lt; LastTray. Trays must be done top down, because a vapour
    ''' feed can add to the BtmVapLoad the tray above already computed.
    ''' </summary>
    Private Sub SetTrayFlows(ByVal TrayNum As Short, ByVal LastTray As Short, ByRef CurrLoad As TrayPar, ByRef TopLoad As TrayPar, ByRef BtmLoad As TrayPar)
        'Calculates all loading information from 3 stages of tray ( previously used to check loading information )
        'If doubt on exact loading for a given stage, can sometimes glean info from bottom or top traystages
        Dim flow123 As Double, isOK As Boolean
        With CurrLoad
            ' All four loads are zeroed first, so a tray that stops early keeps zeros rather than
            ' values from an earlier run.
            .TopLiqLoad = 0 : .TopVapLoad = 0 : .BtmLiqLoad = 0 : .BtmVapLoad = 0
            'Set the top load data with the liquid load and tower data with the vapor load
            isOK = True
            'Sidestripper Top Liquid Load
            If TrayNum > 1 Then
                ' Liquid entering from above is the tray's own to-tray rate. Failing that, it is
                ' the liquid leaving the tray above (or that tray's net liquid) plus this tray's
                ' pumparound return and liquid feed. Tray 1 keeps 0 here.
                .TopLiqLoad = .LiqToTrayRate
                If .TopLiqLoad = 0 Then
                    .TopLiqLoad = TopLoad.LiqFromTrayRate
                    If .TopLiqLoad = 0 Then .TopLiqLoad = TopLoad.LiqNetRate
                    .TopLiqLoad = .TopLiqLoad + .LiqPumpInRate + .LiqFeedRate
                End If
                ' Below the first tray, no liquid from above means the tray had no data, and its
                ' other three loads then stay 0.
                If .TopLiqLoad = 0 Then isOK = False 'Allows changing Vap Data Only
            End If
            If isOK Then
                'Check vapor information because a 0 liquid result indicates no information entered for the stage
                If TrayNum > 1 Then
                    ' Vapour leaving upward is the tray's own from-tray rate. Failing that, it is
                    ' the vapour entering the tray above or this tray's net vapour, less any
                    ' vapour pumparound draw and vapour product.
                    .TopVapLoad = .VapFromTrayRate
                    If .TopVapLoad = 0 Then
                        .TopVapLoad = TopLoad.VapToTrayRate
                        If .TopVapLoad = 0 Then .TopVapLoad = .VapNetRate
                        .TopVapLoad = .TopVapLoad - .VapPumpOutRate - .VapProductRate
                    End If
                End If
                'Do not check for original input, because important for liquid information on each stage relative to recalculation
                .BtmLiqLoad = .LiqFromTrayRate
                If .BtmLiqLoad = 0 Then
                    If TrayNum < LastTray Then .BtmLiqLoad = .LiqNetRate
                    .BtmLiqLoad = .BtmLiqLoad + .LiqProductRate + .LiqPumpOutRate + .WaterStrRate
                End If
                'Do not check for original input, because important for vapor information for heat stream
                .BtmVapLoad = .VapToTrayRate
                If .BtmVapLoad = 0 Then
                    If TrayNum < LastTray Then
                        .BtmVapLoad = BtmLoad.VapFromTrayRate
                        If .BtmVapLoad = 0 Then .BtmVapLoad = BtmLoad.VapNetRate
                    End If
                    .BtmVapLoad = .BtmVapLoad + .VapPumpInRate
                    ' flow123 is the liquid gained across the tray; the vapour below must exceed
                    ' the vapour above by this amount.
                    flow123 = .BtmLiqLoad - .TopLiqLoad
                    ' Example: TopVapLoad 100, TopLiqLoad 50 and BtmLiqLoad 80 give flow123 = 30.
                    ' With 110 from below, 110 < 100 + 30 − 1, so 130 − 110 = 20 of a 50 vapour
                    ' feed enters below and BtmVapLoad becomes 130. On the last tray the whole
                    ' feed enters below. When the balance already holds, the feed is credited to
                    ' the tray above's BtmVapLoad instead.
                    If .VapFeedRate1 > 0 Then
                        If TrayNum = LastTray Then
                            .VapBtmFeedRate1 = .VapFeedRate1
                        ElseIf .BtmVapLoad < .TopVapLoad + flow123 - 1 Then
                            .VapBtmFeedRate1 = .TopVapLoad + flow123 - .BtmVapLoad
                            If .VapBtmFeedRate1 > .VapFeedRate1 Then .VapBtmFeedRate1 = .VapFeedRate1
                        ElseIf TrayNum > 1 Then
                            TopLoad.BtmVapLoad = TopLoad.BtmVapLoad + .VapFeedRate1
                        End If
                        .BtmVapLoad = .BtmVapLoad + .VapBtmFeedRate1
                    End If
                    ' On tray 1 the vapour above is found by balance: vapour below minus liquid
                    ' gained. This runs only when the tray had no to-tray vapour rate of its own.
                    If TrayNum = 1 Then .TopVapLoad = .BtmVapLoad - flow123
                End If

            End If
        End With
    End Sub

    Private Sub CreateAllMainTrays(ByVal NewTrays As Short, ByRef Tower As MainTwr)
        'Creates Trays for the Primary Tower
        Dim FirstVar As Short, SecondVar As Short
        ' The loop bounds are fixed from the count before any tray is added, so SetNewTray is
        ' called NewTrays − FirstVar + 1 times, e.g. 13 times when the count is 0 and NewTrays is
        ' 12. The count is then overwritten with NewTrays. If NewTrays is below the current count,
        ' no tray is added.
        FirstVar = Tower.NumberOfTrays
        For SecondVar = FirstVar To NewTrays
            Tower.SetNewTray()
        Next SecondVar
        Tower.NumberOfTrays = NewTrays
    End Sub

    ''' <summary>
    ''' Reads lines until one is recognised and returns a code for it: 100 at end of file, specific
    ''' codes for known headings, and 0 for an ordinary line whose first split field is non-empty.
    ''' The matched line stays in CalibFile. ImportStr holds its fields only when the branch split
    ''' it; headings matched before the general split leave ImportStr from an earlier line. At most
    ''' 10000 lines are read per call.
    ''' </summary>
    Private Function GetStrAssay(ByVal ImportFile As Short, ByRef CalibFile As String, Optional ByVal isImportCurve As Boolean = True) As Short
        Dim ImportTries As Short, ImportErr As Short, ImportSet As Short, PrevLine As String
        ImportErr = 0
        For ImportTries = 1 To 10000
            If EOF(ImportFile) Then
                ImportErr = 100 : Exit For
            Else
                CalibFile = LineInput(ImportFile)
                ' With isImportCurve False only one line is examined. It is checked for a vapour
                ' rigorous header (1), an AT DIFF_PT line with two short fields (13) or a
                ' rigorous-data header (11, two more lines read), and the call returns even if
                ' nothing matched. The checks below run only when isImportCurve is True.
                If Not isImportCurve Then
                    If InStr(1, CalibFile, "Rigorous Data                VAPOR") > 0 Then
                        CalibFile = LineInput(ImportFile)
                        If InStr(1, CalibFile, "VLE, KL") > 0 Then ImportErr = 1
                    End If
                    If InStr(1, CalibFile, "AT DIFF_PT") > 0 Then
                        SplitStrSimulator(CalibFile)
                        If InStr(1, ImportStr(1), "AT DIFF_PT") > 0 Then
                            If Len(ImportStr(2)) < 9 And Len(ImportStr(3)) < 9 Then ImportErr = 13
                        End If
                    End If
                    If InStr(1, CalibFile, "Rigorous Data") > 0 Then
                        CalibFile = LineInput(ImportFile)
                        CalibFile = LineInput(ImportFile)
                        ImportErr = 11
                    End If
                    Exit For
                End If
            End If
            ' The six lines after this heading are skipped; the sixth becomes CalibFile and is
            ' tested by the checks that follow.
            If InStr(1, CalibFile, "Heat Sponge Losses") > 0 Then
                For ImportSet = 1 To 6
                    CalibFile = LineInput(ImportFile)
                Next ImportSet
            End If
            If InStr(1, CalibFile, "Heat Balance Type") > 0 Then
                ImportErr = 4 : Exit For
            End If
            If InStr(1, CalibFile, "HEAT LOSSES Op override") > 0 Then
                ImportErr = 104 : Exit For
            End If
            If InStr(1, CalibFile, "Mixed Phase Pumparound") > 0 Then
                ImportErr = 29 : Exit For
            End If
            If InStr(1, CalibFile, "Fluidized TBP Cut vs Volume %Dist") > 0 Then
                ImportErr = 30 : Exit For
            End If
            If InStr(1, CalibFile, "CHEVRON COMPONENT DISTRIBUTION FOR COMBINED PSEUDOCOMPS") > 0 Then
                CalibFile = LineInput(ImportFile)
                If InStr(CalibFile, "+-------------------------------------------------------------------------- -+") > 0 Then
                    ImportErr = 2 : Exit For
                End If
            End If
            ' Two more lines are read after the tower header, so CalibFile holds the line with the
            ' tower name and tray count, which ImportSimFile splits next.
            If InStr(1, CalibFile, "Rigorous Data") > 0 Then
                CalibFile = LineInput(ImportFile)
                CalibFile = LineInput(ImportFile)
                ImportErr = 11 : Exit For
            End If
            ' Single-ruled family: a dashed line only sets isHeatLoss and scanning goes on. The
            ' three headings skip three or four lines, split the last one and return 15, 115 or
            ' 105.
            If InStr(1, CalibFile, "Segregated Basis") > 0 Or InStr(1, UCase(CalibFile), "COMPARISON OF EQUILIBRIUM AND FLASHED") > 0 Or InStr(1, UCase(CalibFile), "TOTALS          LIQUID") > 0 Or InStr(1, CalibFile, "--------------") > 0 Then
                If InStr(1, CalibFile, "--------------") > 0 Then isHeatLoss = True
                If InStr(1, CalibFile, "Segregated Basis") > 0 Then
                    For ImportSet = 1 To 4
                        CalibFile = LineInput(ImportFile)
                    Next ImportSet
                    SplitStrSimulator(CalibFile) : ImportErr = 15 : isMainTwr = False
                    Exit For
                ElseIf InStr(1, UCase(CalibFile), "COMPARISON OF EQUILIBRIUM AND FLASHED") > 0 Then
                    For ImportSet = 1 To 3
                        CalibFile = LineInput(ImportFile)
                    Next ImportSet
                    SplitStrSimulator(CalibFile) : ImportErr = 115
                    Exit For
                ElseIf InStr(1, UCase(CalibFile), "TOTALS          LIQUID") > 0 Then
                    For ImportSet = 1 To 3
                        CalibFile = LineInput(ImportFile)
                    Next ImportSet
                    SplitStrSimulator(CalibFile) : ImportErr = 105
                    Exit For
                End If
            End If
            ' Double-ruled family, following the same pattern with codes 16, 106 and 116; a line
            ' of equals signs only sets isHeatLoss.
            If InStr(1, CalibFile, "DLV Basis") > 0 Or (InStr(1, UCase(CalibFile), "COMPARISON OF EQUILIBRIUM AND FLASHED") > 0 And InStr(1, CalibFile, "==============") = 0) Or (InStr(1, UCase(CalibFile), "TOTALS          LIQUID") > 0 And InStr(1, CalibFile, "==============") = 0) Or InStr(1, CalibFile, "==============") > 0 Then
                If InStr(1, CalibFile, "==============") > 0 Then isHeatLoss = True
                If InStr(1, CalibFile, "DLV Basis") > 0 Then
                    For ImportSet = 1 To 4
                        CalibFile = LineInput(ImportFile)
                    Next ImportSet
                    SplitStrSimulator(CalibFile) : ImportErr = 16
                    isMainTwr = False
                    Exit For
                ElseIf InStr(1, UCase(CalibFile), "COMPARISON OF EQUILIBRIUM AND FLASHED") > 0 Then
                    For ImportSet = 1 To 3
                        CalibFile = LineInput(ImportFile)
                    Next ImportSet
                    SplitStrSimulator(CalibFile) : ImportErr = 106
                    Exit For
                ElseIf InStr(1, UCase(CalibFile), "TOTALS          LIQUID") > 0 Then
                    For ImportSet = 1 To 3
                        CalibFile = LineInput(ImportFile)
                    Next ImportSet
                    SplitStrSimulator(CalibFile) : ImportErr = 116
                    Exit For
                End If
            End If
            If InStr(1, CalibFile, "Heat Integration") > 0 Then
                ImportErr = 12 : Exit For
            End If
            If InStr(1, CalibFile, "Heat Exchanger") > 0 Then
                ImportErr = 14 : Exit For
            End If
            ' A phase-data line is split here and returned as 18, unless it also mentions
            ' SimFiles.
            If InStr(1, CalibFile, "Feed Data By Phase") > 0 Then
                If InStr(1, CalibFile, "SimFiles") <= 0 Then
                    SplitStrSimulator(CalibFile)
                    ImportErr = 18 : Exit For
                End If
            End If
            If InStr(1, CalibFile, "Data Disposition") > 0 Then
                ImportErr = 19 : Exit For
            End If
            If InStr(1, CalibFile, "Composition Inlet Phases") > 0 Then
                ImportErr = 20 : Exit For
            End If
            ' Codes 21 to 25 are returned on the raw line without splitting, so ImportStr still
            ' holds fields from an earlier line; ImportSimFile resplits CalibFile for code 22.
            If InStr(1, CalibFile, "LIQUID                         LIQUID") > 0 Or InStr(1, CalibFile, "VAPOR  EQ") > 0 Or InStr(1, CalibFile, "%        VOL") > 0 Then
                ImportErr = 21 : Exit For
            End If
            If InStr(1, CalibFile, "CAPACITY       L/V") > 0 Or InStr(1, CalibFile, "kJ/hr") > 0 Or InStr(1, CalibFile, "kJ/kg") > 0 Then
                ImportErr = 22 : Exit For
            End If
            If InStr(1, CalibFile, "TOT LOAD = ") > 0 Or InStr(1, CalibFile, "SURF TEN") > 0 Then
                ImportErr = 23 : Exit For
            End If
            If InStr(1, CalibFile, "COND RATE") > 0 Or InStr(1, CalibFile, "CORR RATE") > 0 Then
                ImportErr = 24 : Exit For
            End If
            If InStr(1, CalibFile, "VAPOR       RATE") > 0 Or InStr(1, CalibFile, "NET VAPOR") > 0 Then
                ImportErr = 25 : Exit For
            End If
            If InStr(1, Left(CalibFile, 8), "Normal Boiling Point") > 0 Then
                If InStr(1, CalibFile, "Stream Data") <= 0 Then
                    ImportErr = 26 : Exit For
                End If
            End If
            If InStr(1, Left(CalibFile, 8), "Product 600") > 0 Then
                If InStr(1, CalibFile, "Molar") <= 0 Then
                    ImportErr = 27 : Exit For
                End If
            End If
            If InStr(1, Left(CalibFile, 20), "Heat Integrator Setup") > 0 Then
                SplitStrSimulator(CalibFile)
                ImportErr = 17 : Exit For
            End If
            ' Every remaining line is split so that its first field can be tested; the field tests
            ' below match anywhere within that field.
            SplitStrSimulator(CalibFile)
            If InStr(1, ImportStr(1), "LIQUID ASSAY") > 0 Then
                ImportErr = 3 : Exit For
            End If
            If InStr(1, ImportStr(1), "VAPOR ASSAY") > 0 Then
                ImportErr = 5 : Exit For
            End If
            If InStr(1, ImportStr(1), "LIQUID RATES") > 0 Then
                ImportErr = 6 : Exit For
            End If
            If InStr(1, ImportStr(1), "VAPOR RATES") > 0 Then
                ImportErr = 7 : Exit For
            End If
            If InStr(1, ImportStr(1), "LIQUID PROPERTIES") > 0 Then
                ' Looks up to five lines ahead for a capacity line; when one is found, it is split
                ' and ImportErr is set to 8. Exit For leaves only this inner loop, so the tests
                ' below still run on the capacity line's fields before the scan ends.
                For ImportSet = 1 To 5
                    CalibFile = LineInput(ImportFile)
                    If InStr(CalibFile, "CAPACITY") > 0 Then
                        SplitStrSimulator(CalibFile)
                        ImportErr = 8 : Exit For
                    End If
                Next ImportSet
            End If
            If InStr(1, ImportStr(1), "VAPOR PROPERTIES") > 0 Then
                ImportErr = 9 : Exit For
            End If
            If InStr(1, ImportStr(1), "LIQ RATE") > 0 Then
                ImportErr = 10 : Exit For
            End If
            ' An AT DIFF_PT record returns 13 when its second and third fields are both shorter
            ' than 14 characters, and 0 otherwise.
            If InStr(1, ImportStr(1), "AT DIFF_PT") > 0 Then
                If Len(ImportStr(2)) < 14 And Len(ImportStr(3)) < 14 Then ImportErr = 13
                Exit For
            End If
            ' When the line after a density/melting header mentions specific gravity, 33 is
            ' returned with CalibFile set back to the header line. Otherwise the following line
            ' stays in CalibFile.
            If InStr(1, CalibFile, "DENSITY         MELTING") > 0 Then
                SplitStrSimulator(CalibFile)
                PrevLine = CalibFile
                CalibFile = LineInput(ImportFile)
                If InStr(1, CalibFile, "SPECIFIC GRAVITY") > 0 Then
                    ImportErr = 33
                    CalibFile = PrevLine
                    Exit For
                End If
            End If
            ' Any line with a non-empty first field ends the scan. Blank lines, and lines whose
            ' first field is empty, let it continue.
            If ImportStr(1) <> Nothing Then Exit For
        Next ImportTries
        GetStrAssay = ImportErr
    End Function


    ''' <summary>
    ''' Chooses which name field of the tray receives ImportStr(2). For a feed (isMaterial), a phase
    ''' containing VAPOR gives the vapour feed; otherwise the first liquid feed, or the second feed
    ''' if that name is already set. For a product, the exact phase "STEAM &amp; H2O" gives the
    ''' water stream, VAPOR the vapour product, and anything else the liquid product.
    ''' </summary>
    Private Sub ImportFlowType(ByVal isMaterial As Boolean, ByRef CalibTray As TrayPar)
        Dim VarTray As TrayPar
        VarTray = CalibTray
        If isMaterial Then
            If InStr(1, ImportStr(3), "VAPOR") > 0 Then
                VarTray.VapFeedName = ImportStr(2)
            ElseIf Len(Trim(VarTray.LiqFeedName)) = 0 Then
                VarTray.LiqFeedName = ImportStr(2)
            Else
                VarTray.Feed2Name = ImportStr(2)
            End If
        Else
            If ImportStr(3) = "STEAM & H2O" Then
                VarTray.WaterStrName = ImportStr(2)
            ElseIf InStr(1, ImportStr(3), "VAPOR") > 0 Then
                VarTray.VapProductName = ImportStr(2)
            Else
                VarTray.LiqProductName = ImportStr(2)
            End If
        End If
        VarTray = Nothing
    End Sub


    ''' <summary>
    ''' Stores one rate record on a tray. isMaterial picks liquid or vapour fields, and isReq, then
    ''' isGetStd, then neither picks the to-tray, from-tray or net slot. The net layout reads
    ''' different positions from the other two; for example, net liquid reads MW from field 2,
    ''' density 3, rate 5 and standard volume 6. Each density and rate is multiplied by its CONV_
    ''' factor.
    ''' </summary>
    Private Sub SetLiquidMW(ByVal isMaterial As Boolean, ByVal isReq As Boolean, ByVal isGetStd As Boolean, ByRef CalibTray As TrayPar)
        Dim DensToTray As Double, RateToTray As Double
        'Set the corresponding Variables
        With CalibTray
            If isMaterial Then
                If isReq Or isGetStd Then
                    DensToTray = Val(ImportStr(5)) * CONV_DensSI
                    RateToTray = Val(ImportStr(4)) * CONV_MSI
                    ' Molecular weight is set only while it is still zero, so the first record
                    ' that gives a tray's MW wins.
                    If .LiqMW = 0 Then .LiqMW = Val(ImportStr(3))
                    ' Each to-tray or from-tray record overwrites viscosity and surface tension,
                    ' and ExportErr22 may overwrite them again; whichever runs last is kept.
                    .LiqVisc = Val(ImportStr(6)) * CONV_ViscSI
                    .SurfTen = Val(ImportStr(7)) * CONV_SurfSI
                Else
                    DensToTray = Val(ImportStr(3)) * CONV_DensSI
                    RateToTray = Val(ImportStr(5)) * CONV_MSI
                    If .LiqMW = 0 Then .LiqMW = Val(ImportStr(2))
                    .DryStdLiqRate = Val(ImportStr(6)) * CONV_Vstd
                End If
                If isReq Then
                    .LiqToTrayDens = DensToTray : .LiqToTrayRate = RateToTray
                ElseIf isGetStd Then
                    .LiqFromTrayDens = DensToTray : .LiqFromTrayRate = RateToTray
                Else
                    .LiqNetDens = DensToTray : .LiqNetRate = RateToTray
                End If
            Else
                If isReq Or isGetStd Then
                    DensToTray = Val(ImportStr(6)) * CONV_DensSI
                    RateToTray = Val(ImportStr(5)) * CONV_MSI
                    .VapVisc = Val(ImportStr(7)) * CONV_ViscSI
                    If .VapMW = 0 Then .VapMW = Val(ImportStr(4))
                Else
                    DensToTray = Val(ImportStr(3)) * CONV_DensSI
                    RateToTray = Val(ImportStr(5)) * CONV_MSI
                    .StdVapRate = Val(ImportStr(6)) * CONV_Vstd
                    If .VapMW = 0 Then .VapMW = Val(ImportStr(2))
                End If
                If isReq Then
                    .VapToTrayDens = DensToTray : .VapToTrayRate = RateToTray
                ElseIf isGetStd Then
                    .VapFromTrayDens = DensToTray : .VapFromTrayRate = RateToTray
                Else
                    .VapNetDens = DensToTray : .VapNetRate = RateToTray
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads fields 2 to 6 of the current split line in this order: liquid and vapour thermal
    ''' conductivity, liquid and vapour viscosity, then surface tension, each scaled by its CONV_
    ''' factor. It must run after SplitStrSimulator has split the properties line.
    ''' </summary>
    Private Sub ExportErr22(ByRef ExpTray As TrayPar)
        With ExpTray
            .LiqThCon = Val(ImportStr(2)) * CONV_ThConSI
            .VapThcon = Val(ImportStr(3)) * CONV_ThConSI
            .LiqVisc = Val(ImportStr(4)) * CONV_ViscSI
            .VapVisc = Val(ImportStr(5)) * CONV_ViscSI
            .SurfTen = Val(ImportStr(6)) * CONV_SurfSI
        End With
    End Sub

    ''' <summary>
    ''' Codes 15, 115 and 105 are the ones GetStrAssay returns for the single-ruled (dashed) family
    ''' of headings.
    ''' </summary>
    Private Function isIsoThermCond(ByVal ImportCode As Short) As Boolean
        If ImportCode = 15 Or ImportCode = 115 Or ImportCode = 105 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Codes 16, 116 and 106 come from the double-ruled family.
    ''' </summary>
    Private Function isAdiabThermCond(ByVal ImportCode As Short) As Boolean
        If ImportCode = 16 Or ImportCode = 116 Or ImportCode = 106 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' True for any of the six codes of either family.
    ''' </summary>
    Private Function isThermCond(ByVal ImportCode As Short) As Boolean
        If isIsoThermCond(ImportCode) = True Or isAdiabThermCond(ImportCode) = True Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Reads a simulator output file (PRO/II *.out when isProII, Aspen Plus *.rep otherwise) into
    ''' Case1 through the scanners above. Records, one per line with ";" between fields:
    ''' "Rigorous Data", one line, then "name;trays" starts a tower; "Feed Data By Phase;tray;T;P"
    ''' gives a tray's temperature (Fahrenheit for PRO/II, Celsius for Aspen) and pressure;
    ''' "LIQUID RATES;tray;MW;rate;dens;visc;surften" and "VAPOR RATES;tray;;MW;rate;dens;visc" the
    ''' liquid and vapour leaving a tray; a "kJ/kg" line the transport properties of the last tray
    ''' named (ExportErr22); "LIQUID ASSAY;name;phase;tray;rate;dens;visc;surften;P" a feed and
    ''' "VAPOR ASSAY;name;phase;tray;rate" a product. Sections and tray loads are then worked out
    ''' by SetTrayInfo and SetTrayFlows. Returns False, with no tower kept, when the file holds no
    ''' tower or ends inside a record.
    ''' </summary>
    Public Function ImportSimFile(ByVal strFileName As String, ByVal isProII As Boolean, ByRef Case1 As SimCase) As Boolean
        Dim ImportFile As Short, ImportCode As Short, intTray As Short, j1 As Short
        Dim Twr As MainTwr = Nothing, CurTray As TrayPar = Nothing, SectTray As TwrSection
        Dim dblRate As Double, intStream As Short

        ' With every factor at 1, rates, densities, viscosities, conductivities and surface
        ' tensions are stored in the file's own units.
        CONV_MSI = 1 : CONV_DensSI = 1 : CONV_ViscSI = 1 : CONV_ThConSI = 1 : CONV_SurfSI = 1 : CONV_Vstd = 1
        ' GetStrAssay sets these class fields while scanning, so they are reset for each file.
        isMainTwr = True : isHeatLoss = False
        ' FreeFile gives an unused file number, and the file is opened read-only and shared.
        ImportFile = FreeFile()
        FileOpen(ImportFile, strFileName, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Try
            Do
                ' Each call consumes lines up to the next recognised record. Code 0 and codes with
                ' no Case here are ignored. The loop ends at code 100 (end of file) or on an
                ' exception.
                ImportCode = GetStrAssay(ImportFile, CalibFile)
                Select Case ImportCode
                    Case 11 'tower header
                        ' GetStrAssay read two lines past the header without splitting, so
                        ' CalibFile is split here to get the tower name (field 1) and tray count
                        ' (field 2).
                        SplitStrSimulator(CalibFile)
                        Case1.SetNewTower()
                        ' Tray records that follow attach to this newest tower.
                        Twr = Case1.TowerP(Case1.intNumberOfTowers)
                        Twr.TwrName = ImportStr(1)
                        Twr.isTrayTower = True
                        ' Val reads the tray count. A non-numeric count gives 0 trays, and every
                        ' later tray record for this tower then fails in TrayOfTower.
                        CreateAllMainTrays(CShort(Val(ImportStr(2))), Twr)
                    Case 18 'tray temperature and pressure
                        CurTray = TrayOfTower(Twr, ImportStr(2))
                        ' Pow with 50 converts a Fahrenheit reading to Celsius, and with 1 keeps
                        ' it unchanged. Pressure is stored as read.
                        CurTray.Temperature = Pow(If(isProII, 50, 1), GetValue(ImportStr(3)))
                        CurTray.Pressure = GetValue(ImportStr(4))
                    Case 6, 7 'liquid or vapour leaving the tray
                        CurTray = TrayOfTower(Twr, ImportStr(2))
                        ' Code 6 stores liquid and code 7 vapour, both into the from-tray slot
                        ' (isReq False, isGetStd True). GetStrAssay already split the fields.
                        SetLiquidMW(ImportCode = 6, False, True, CurTray)
                    Case 22 'transport properties of the last tray named
                        ' GetStrAssay returns code 22 without splitting, so the kJ/kg line is
                        ' split here before its fields go into the last tray named.
                        SplitStrSimulator(CalibFile)
                        ExportErr22(CurTray)
                    Case 3, 5 'feed or product
                        ' Here the tray number is field 4, not field 2 as in the tray records, and
                        ' ImportFlowType records the stream name on the tray first.
                        CurTray = TrayOfTower(Twr, ImportStr(4))
                        ImportFlowType(ImportCode = 3, CurTray)
                        dblRate = GetValue(ImportStr(5)) * CONV_MSI
                        intStream = Case1.intFindStream(ImportStr(2), True)
                        With Case1.StreamP(intStream)
                            .StreamPhase = ImportStr(3)
                            .Rate = dblRate
                            If ImportCode = 3 Then
                                ' Feeds carry pressure in field 9 and a density that may use a
                                ' bare exponent, hence FluidDens. The phase text decides between
                                ' vapour and liquid properties and which tray rate the feed sets.
                                .Pressure = GetValue(ImportStr(9))
                                If InStr(1, ImportStr(3), "VAPOR") > 0 Then
                                    .VapDens = FluidDens(ImportStr(6)) * CONV_DensSI : .VapVisc = GetValue(ImportStr(7)) * CONV_ViscSI
                                    CurTray.VapFeedRate1 = dblRate
                                Else
                                    .LiqDens = FluidDens(ImportStr(6)) * CONV_DensSI : .LiqVisc = GetValue(ImportStr(7)) * CONV_ViscSI
                                    .SurfTen = GetValue(ImportStr(8)) * CONV_SurfSI
                                    ' A liquid feed whose name matches the tray's second feed name
                                    ' sets Feed2Rate; any other sets LiqFeedRate.
                                    If Trim(CurTray.Feed2Name) = Trim(ImportStr(2)) Then CurTray.Feed2Rate = dblRate Else CurTray.LiqFeedRate = dblRate
                                End If
                            ElseIf ImportStr(3) = "STEAM & H2O" Then
                                CurTray.WaterStrRate = dblRate
                            ElseIf InStr(1, ImportStr(3), "VAPOR") > 0 Then
                                CurTray.VapProductRate = dblRate
                            Else
                                CurTray.LiqProductRate = dblRate
                            End If
                        End With
                End Select
            Loop Until ImportCode = 100
        Catch ex As Exception
            ' A record cut short: LineInput ran past the end, or a tray record came before its tower.
            FileClose(ImportFile)
            Case1.intNumberOfTowers = 0
            Return False
        End Try
        FileClose(ImportFile)

        ' Sections and flows are worked out only after the whole file is read, because both look
        ' at trays below the current one.
        For intTower As Short = 1 To Case1.intNumberOfTowers
            Twr = Case1.TowerP(intTower)
            ' Sections from the top down; a section whose scan runs off the bottom ends there.
            intTray = 1
            Do While intTray <= Twr.NumberOfTrays
                Twr.SetNewSection()
                SectTray = Twr.SectD(Twr.NumberOfSections)
                ' Every section starts as type 3, the regular tower walk in SetTrayInfo.
                SectTray.intType = 3
                SetTrayInfo(Twr, intTray, SectTray)
                ' A last tray before the start (no break, or a break on the first tray) would
                ' stall the loop. Such a section is stretched to the bottom and marked type 4,
                ' which also ends the loop.
                If SectTray.intLastTray < intTray Then
                    SectTray.intLastTray = Twr.NumberOfTrays
                    SectTray.intType = 4
                End If
                ' The next section begins right below this one; a section ending at tray 3 makes
                ' the next one start at tray 4.
                intTray = SectTray.intLastTray + 1
            Loop
            For j1 = 1 To Twr.NumberOfTrays
                ' Trays are processed from top to bottom, passing the trays above and below.
                ' SetTrayFlows does not read the neighbours passed for tray 1 and for the bottom
                ' tray.
                SetTrayFlows(j1, Twr.NumberOfTrays, Twr.TrayD(j1), Twr.TrayD(j1 - 1), Twr.TrayD(j1 + 1))
            Next j1
        Next intTower
        ' True only when at least one tower header was read.
        Return Case1.intNumberOfTowers > 0
    End Function

    ''' <summary>
    ''' Val reads the leading number, so "7" gives tray 7 and text with no leading number gives 0.
    ''' CShort rounds fractions, so "3.6" becomes 4. Anything outside 1 to NumberOfTrays throws
    ''' InvalidDataException, which the Try in ImportSimFile turns into a False result.
    ''' </summary>
    Private Function TrayOfTower(ByVal Twr As MainTwr, ByVal strTray As String) As TrayPar
        Dim intTray As Short = CShort(Val(strTray))
        If intTray < 1 Or intTray > Twr.NumberOfTrays Then Throw New System.IO.InvalidDataException("Tray " & strTray)
        Return Twr.TrayD(intTray)
    End Function

    ''' <summary>
    ''' The values share numbers with GetStrAssay's return codes, such as 100 for end of file, 11
    ''' for the tower header, and 105, 106, 115 and 116 for the ruled families.
    ''' </summary>
    Private Enum StreamRecordKind
        TrayStart = 1 : TwoTrayProduct = 2 : FeedStream = 3 : EndOfRecords = 4 : PumpAroundIn = 5 : PumpAroundOut = 6
        SideDraw = 7 : SideDrawLine = 8 : ColumnTop = 9 : ColumnBottom = 10 : SectionHeader = 11 : ReboilerSpec = 12
        TrayCountSpec = 13 : CondenserSpec = 14 : LiquidFeedRecord = 15 : LiquidProductRecord = 16 : ProductBlock = 17 : TrayInfo = 18
        PressureSpec = 19 : DiameterSpec = 20 : FeedSpecAlpha = 21 : FeedSpecBeta = 22 : HeatSpecA = 23 : HeatSpecB = 24
        StripSpec = 25 : StreamDefA = 26 : StreamDefB = 27 : HeatStreamRecord = 29 : VapourStreamRecord = 30 : SpecialFeed = 33
        EndMarker = 100 : WaterRecord = 104 : StripFeedRecord = 105 : StripProductRecord = 106 : VapourFeedRecord = 115 : VapourProductRecord = 116
    End Enum
End Class
