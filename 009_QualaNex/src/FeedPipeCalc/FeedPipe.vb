' Maps pipe sizing inputs to dimensions through fixed lookup tables: inner diameter from a
' schedule key and nominal size, a measured inner diameter back to a nominal size, a fitting
' length, a pipe outside diameter and a flange outside diameter. Every property here is read-only
' and keeps no state of its own. Only the flange lookup reads other members of the instance,
' passing its index argument to them to choose between two flange tables. Tabulated sizes are
' matched by exact equality, so callers must pass the same fractional values the tables use. Sizes
' outside a table fall back either to 0 or to a fitted quadratic, depending on the property.
Imports App.Resources

Namespace FeedPipeCalc
Partial Public Class FeedPipe
	'Ver 4.06.050411

	'* Calculated Properties *
	Public ReadOnly Property DefaultPipeInnerDiaIn(ByVal strSchedule As String, ByVal NominalDiaIn As Double) As Double
        '-- Pipe Schedules 5,10,20,30
		Get
			' The outer Select compares the schedule string with resource strings in order, and
			' the first equal arm picks an inner table. If no arm matches, the Get runs off its
			' end without a Return and Visual Basic yields the Double default, 0. So an unknown
			' schedule and an untabulated size look the same to the caller: both give 0.
			Select Case strSchedule

				' Each Case key is read from resources at run time, so the arm a caller reaches
				' depends on what resource 15341 holds, not on a literal in this file.
				Case StringResources.ReadPackedString(15341)'"STD"
                    '-- STD Schedule 40
					Select Case NominalDiaIn
						' Nominal sizes are matched with exact Double equality. Fractions such as
						' 0.5, 0.75, 1.25 and 2.5 are exact in binary, but a computed value like
						' 0.7499999 would miss every case and return 0.
						Case 0.5 : Return 0.71
						Case 0.75 : Return 0.92
						Case 1 : Return 1.185
						Case 1.25 : Return 1.53
						Case 1.5 : Return 1.77
						Case 2 : Return 2.245
						Case 2.5 : Return 2.709
						Case 3 : Return 3.334
						Case 3.5 : Return 3.834
						Case 4 : Return 4.334  

                        ' The sizes jump from 4 to 5 with no entry between them, so a value such
                        ' as 4.5 reaches Case Else and returns 0.
                        Case 5 : Return 5.345
                        Case 6 : Return 6.407
                        Case 8 : Return 8.407
                        Case 10 : Return 10.482
                        Case 12 : Return 12.438
                        Case 14 : Return 13.688
                        Case 16 : Return 15.67
                        Case 18 : Return 17.67
                        Case 20 : Return 19.624
                        Case 22 : Return 21.624
                        Case 24 : Return 23.564
                        Case 30 : Return 29.5
                        ' Case Else catches any size not listed, including 0 and negative values.
                        Case Else : Return 0
                    End Select

                ' Unlike the table above, this one starts at 0.125. Its values from 0.125 through
                ' 24 are the same bounds ClosestNominalDiaIn uses, so a diameter read from here
                ' maps back one size up there. For example, 1 gives 1.097 here, and
                ' ClosestNominalDiaIn(1.097) returns 1.25.
                Case StringResources.ReadPackedString(15327)'"XS"
                    '-- STD Schedule 80
					Select Case NominalDiaIn
						Case 0.125 : Return 0.307
						Case 0.25 : Return 0.41
						Case 0.375 : Return 0.545
						Case 0.5 : Return 0.674
						Case 0.75 : Return 0.884
						Case 1 : Return 1.097 
						Case 1.25 : Return 1.442
						Case 1.5 : Return 1.682
						Case 2 : Return 2.157
						Case 2.5 : Return 2.635
						Case 3 : Return 3.26
						Case 3.5 : Return 3.76
						Case 4 : Return 4.26

                        Case 5 : Return 5.295
                        Case 6 : Return 6.357
                        Case 8 : Return 8.329
                        Case 10 : Return 10.42
                        Case 12 : Return 12.39
                        Case 14 : Return 13.624
                        Case 16 : Return 15.624
                        Case 18 : Return 17.624
                        Case 20 : Return 19.564
                        Case 22 : Return 21.564
                        Case 24 : Return 23.5
                        Case 30 : Return 29.376
                        Case Else : Return 0
                    End Select

				' This table has no entries below 14, so this key with a small size such as 2
				' returns 0.
				Case StringResources.ReadPackedString(15346)'"XXS"
					Select Case NominalDiaIn
						Case 14 : Return 13.5
						Case 16 : Return 15.5
						Case 18 : Return 17.5
						Case 20 : Return 19.5
						Case 22 : Return 21.5
						Case 24 : Return 23.5
                        Case 26 : Return 25.376
                        Case 28 : Return 27.376
                        Case 30 : Return 29.376
                        Case 32 : Return 31.38
                        Case 34 : Return 33.312
                        Case 36 : Return 35.376
                        Case Else : Return 0
                    End Select

				' Entries begin at 8, both here and in the next table, so smaller nominal sizes
				' return 0 for these keys.
				Case StringResources.ReadPackedString(15351)'"XH"
					Select Case NominalDiaIn 
                        Case 8 : Return 8.125
                        Case 10 : Return 10.25
                        Case 12 : Return 12.25
                        Case 14 : Return 13.376
                        Case 16 : Return 15.376
                        Case 18 : Return 17.376
                        Case 20 : Return 19.25
                        Case 22 : Return 21.25
                        Case 24 : Return 23.25
                        Case 26 : Return 25
                        Case 28 : Return 27.38
                        Case 30 : Return 29
                        Case 32 : Return 31
                        Case 34 : Return 33
                        Case 36 : Return 35
                        Case Else : Return 0
                    End Select

				Case StringResources.ReadPackedString(15356)'"XXH"
					Select Case NominalDiaIn
                        Case 8 : Return 8.071
                        Case 10 : Return 10.136
                        Case 12 : Return 12.09
                        Case 14 : Return 13.25
                        Case 16 : Return 15.25
                        Case 18 : Return 17.124
                        Case 20 : Return 19
                        Case 22 : Return 21
                        Case 24 : Return 22.876
                        ' 26 is absent from this table, so 26 falls to Case Else and returns 0,
                        ' while 24 and 28 are found.
                        Case 28 : Return 26.75
                        Case 30 : Return 28.75
                        Case 32 : Return 30.75
                        Case 34 : Return 32.75
                        Case 36 : Return 34.75
                        Case Else : Return 0
                    End Select

                ' Either of two resource strings selects this table, so a schedule string equal to
                ' either one gets identical results.
                Case StringResources.ReadPackedString(15334), StringResources.ReadPackedString(15361)
				'"80(AMP)","80"
                    '-- STD Schedule 80N
                    '-- Same as 80XS Except
                    '   NominalDiaIn
                    '                                NominalDiaIn
                    '       1/8 through 4           1/8 through 36  
                    Select Case NominalDiaIn
                        ' From 0.125 through 12 these entries equal those under resources 7733 and
                        ' 15302 entry for entry. That table goes on past 12, but this one stops at
                        ' 12, so 14 and larger return 0 here.
                        Case 0.125 : Return 0.269
                        Case 0.25 : Return 0.364
                        Case 0.375 : Return 0.493
                        Case 0.5 : Return 0.622
                        Case 0.75 : Return 0.824
                        Case 1 : Return 1.049
						Case 1.25 : Return 1.38
                        Case 1.5 : Return 1.61
                        Case 2 : Return 2.067
                        Case 2.5 : Return 2.469
                        Case 3 : Return 3.068
                        Case 3.5 : Return 3.548
                        Case 4 : Return 4.026

                        Case 5 : Return 5.047
                        Case 6 : Return 6.065
                        Case 8 : Return 7.981
                        Case 10 : Return 10.02
                        Case 12 : Return 12
                        Case Else : Return 0
                    End Select

                ' This table matches the preceding one from 0.125 through 10. At 12 it returns
                ' 11.938 rather than 12, and it continues up to 36, with gaps.
                Case StringResources.ReadPackedString(15374)'"100"
                    '-- STD Schedule 100
					Select Case NominalDiaIn
                        Case 0.125 : Return 0.269
                        Case 0.25 : Return 0.364
                        Case 0.375 : Return 0.493
                        Case 0.5 : Return 0.622
                        Case 0.75 : Return 0.824
                        Case 1 : Return 1.049
                        Case 1.25 : Return 1.38
                        Case 1.5 : Return 1.61
                        Case 2 : Return 2.067
                        Case 2.5 : Return 2.469
                        Case 3 : Return 3.068
                        Case 3.5 : Return 3.548
                        Case 4 : Return 4.026
                        Case 5 : Return 5.047
                        Case 6 : Return 6.065
                        Case 8 : Return 7.981
                        Case 10 : Return 10.02
                        Case 12 : Return 11.938
                        Case 14 : Return 13.124
                        Case 16 : Return 15
                        Case 18 : Return 16.876
                        Case 20 : Return 18.812
                        ' 22, 26, 28 and 30 are missing here, so those sizes return 0 for this
                        ' key, even though 20 and 24 are found.
                        Case 24 : Return 22.624
                        Case 32 : Return 30.624
                        Case 34 : Return 32.624
                        Case 36 : Return 34.5
                        Case Else : Return 0
                    End Select

                ' This table covers only 8 through 24, so any size outside that span returns 0.
                Case StringResources.ReadPackedString(15379)  '"120"
                    Select Case NominalDiaIn
                        Case 8 : Return 7.813
                        Case 10 : Return 9.75
                        Case 12 : Return 11.626
                        Case 14 : Return 12.812
                        Case 16 : Return 14.688
                        Case 18 : Return 16.5
                        Case 20 : Return 18.376
                        Case 22 : Return 20.25
                        Case 24 : Return 22.062
                        Case Else : Return 0
                    End Select

				' Two resource strings select this table. Through 8 its entries equal those under
				' resources 15404 and 15322. At 10 and 12 they still equal the 15322 table but
				' differ from the 15404 one.
				Case StringResources.ReadPackedString(15384), StringResources.ReadPackedString(15391)'"160"
                    '-- STD Schedule 160       
                    '-- Same as Schedule 40 except:
                    '   NominalDiaIn
                    '                    NominalDiaIn
                    '      1/4 through 6   1/8 through 12
                    Select Case NominalDiaIn
                        Case 0.125 : Return 0.215
                        Case 0.25 : Return 0.302
                        Case 0.375 : Return 0.423
                        Case 0.5 : Return 0.546
                        Case 0.75 : Return 0.742
                        Case 1 : Return 0.957
                        Case 1.25 : Return 1.278
                        Case 1.5 : Return 1.5
                        Case 2 : Return 1.939
                        Case 2.5 : Return 2.323
                        Case 3 : Return 2.9
                        Case 3.5 : Return 3.364
                        Case 4 : Return 3.826

                        Case 5 : Return 4.813
                        Case 6 : Return 5.761
                        Case 8 : Return 7.625
                        Case 10 : Return 9.75
                        Case 12 : Return 11.75
                        Case Else : Return 0
                    End Select

                ' This table shares entries with the one above up to 8, differs from 10 on and
                ' extends to 24. Editing one of these near-duplicate tables does not change the
                ' others.
                Case StringResources.ReadPackedString(15404)
                    '-- Schedule 160 Except
                    '   NominalDiaIn
                    '                    NominalDiaIn
                    '      1/4 through 6   1/8 through 12
                    Select Case NominalDiaIn
                        Case 0.125 : Return 0.215
                        Case 0.25 : Return 0.302
                        Case 0.375 : Return 0.423
                        Case 0.5 : Return 0.546
                        Case 0.75 : Return 0.742
                        Case 1 : Return 0.957
                        Case 1.25 : Return 1.278
                        Case 1.5 : Return 1.5
                        Case 2 : Return 1.939
                        Case 2.5 : Return 2.323
                        Case 3 : Return 2.9
                        Case 3.5 : Return 3.364
                        Case 4 : Return 3.826

                        Case 5 : Return 4.813
                        Case 6 : Return 5.761
                        Case 8 : Return 7.625
                        Case 10 : Return 9.562
                        Case 12 : Return 11.374
                        Case 14 : Return 12.5
                        Case 16 : Return 14.312
                        Case 18 : Return 16.124
                        Case 20 : Return 17.938
                        Case 22 : Return 19.75
                        Case 24 : Return 21.562
                        Case Else : Return 0
                    End Select

                ' Entries begin at 8 and end at 24.
                Case StringResources.ReadPackedString(8111)'"10S"
                    Select Case NominalDiaIn
                        Case 8 : Return 7.437
                        Case 10 : Return 9.312
                        Case 12 : Return 11.062
                        Case 14 : Return 12.124
                        Case 16 : Return 13.938
                        Case 18 : Return 15.688
                        Case 20 : Return 17.438
                        Case 22 : Return 19.25
                        Case 24 : Return 20.938
                        Case Else : Return 0
                    End Select

                ' This table begins at 4, so smaller sizes return 0 for this key.
                Case StringResources.ReadPackedString(15409)'"STD(AMP)"
                    '-- Only for Seamless Carbon Steel Pipe, purchased by Actual Wall Thickness
                    '   NominalDiaIn = Nominal Pipe Diameter
                    '               Includes Cold-drawn NPS 2, 80 and 160
                    Select Case NominalDiaIn
                        Case 4 : Return 3.624
                        Case 5 : Return 4.563
                        Case 6 : Return 5.501
                        Case 8 : Return 7.187
                        Case 10 : Return 9.062
                        Case 12 : Return 10.75
                        Case 14 : Return 11.812
                        Case 16 : Return 13.562
                        Case 18 : Return 15.25
                        Case 20 : Return 17
                        Case 22 : Return 18.75
                        Case 24 : Return 20.376
                        Case Else : Return 0
                    End Select

                ' Only 8 through 24 are listed, so every other size returns 0 here.
                Case StringResources.ReadPackedString(15416)'"40S"
                    '-- Stainless Steel Schedule
                    Select Case NominalDiaIn
                        Case 8 : Return 7.001
                        Case 10 : Return 8.75
                        Case 12 : Return 10.5
                        Case 14 : Return 11.5
                        Case 16 : Return 13.124
                        Case 18 : Return 14.876
                        Case 20 : Return 16.5
                        Case 22 : Return 18.25
                        Case 24 : Return 19.876
                        Case Else : Return 0
                    End Select

				' There is no 3.5 entry even though its neighbours 3 and 4 are present, so 3.5
				' returns 0 for this key.
				Case StringResources.ReadPackedString(15423)'"TSP"
					Select Case NominalDiaIn
                        Case 0.5 : Return 0.466
                        Case 0.75 : Return 0.612
                        Case 1 : Return 0.815
                        Case 1.25 : Return 1.16
                        Case 1.5 : Return 1.338
                        Case 2 : Return 1.687
                        Case 2.5 : Return 2.125
                        Case 3 : Return 2.624
                        Case 4 : Return 3.438
                        Case 5 : Return 4.313
                        Case 6 : Return 5.187
                        Case 8 : Return 6.813
                        Case 10 : Return 8.5
                        Case 12 : Return 10.126
                        Case 14 : Return 11.188
                        Case 16 : Return 12.812
                        Case 18 : Return 14.438
                        Case 20 : Return 16.062
                        Case 22 : Return 17.75
                        Case 24 : Return 19.312
                        Case Else : Return 0
                    End Select

                ' This table and the one under resource 15322 are the only ones holding every
                ' nonzero size that ClosestNominalDiaIn can return. Its 26, 28, 32 and 34 values
                ' (25.25, 27.25, 31.25, 33.25) are the bounds that property uses for those sizes.
                Case StringResources.ReadPackedString(7733), StringResources.ReadPackedString(15302) ' "40", "STR"
                    Select Case NominalDiaIn
                        Case 0.125 : Return 0.269
                        Case 0.25 : Return 0.364
                        Case 0.375 : Return 0.493
                        Case 0.5 : Return 0.622
                        Case 0.75 : Return 0.824
                        Case 1 : Return 1.049
                        Case 1.25 : Return 1.38
                        Case 1.5 : Return 1.61
                        Case 2 : Return 2.067
                        Case 2.5 : Return 2.469
                        Case 3 : Return 3.068
                        Case 3.5 : Return 3.548
                        Case 4 : Return 4.026

                        Case 5 : Return 5.047
                        Case 6 : Return 6.065
                        Case 8 : Return 7.981
                        Case 10 : Return 10.02
                        Case 12 : Return 12
                        Case 14 : Return 13.25
                        Case 16 : Return 15.25
                        Case 18 : Return 17.25
                        Case 20 : Return 19.25
                        Case 22 : Return 21.25
                        Case 24 : Return 23.25
                        Case 26 : Return 25.25
                        Case 28 : Return 27.25
                        Case 30 : Return 29.25
                        Case 32 : Return 31.25
                        Case 34 : Return 33.25
                        Case 36 : Return 35.25
                        Case Else : Return 0
                    End Select

                ' The values equal the table under resources 15384 and 15391 through 12. From 14
                ' to 36 each entry is the nominal size minus one.
                Case StringResources.ReadPackedString(15322)'"160X"
                    Select Case NominalDiaIn
                        Case 0.125 : Return 0.215
                        Case 0.25 : Return 0.302
                        Case 0.375 : Return 0.423
                        Case 0.5 : Return 0.546
                        Case 0.75 : Return 0.742
                        Case 1 : Return 0.957
                        Case 1.25 : Return 1.278
                        Case 1.5 : Return 1.5
                        Case 2 : Return 1.939
                        Case 2.5 : Return 2.323
                        Case 3 : Return 2.9
                        Case 3.5 : Return 3.364
                        Case 4 : Return 3.826
                        Case 5 : Return 4.813
                        Case 6 : Return 5.761
                        Case 8 : Return 7.625
                        Case 10 : Return 9.75
                        Case 12 : Return 11.75
                        Case 14 : Return 13
                        Case 16 : Return 15
                        Case 18 : Return 17
                        Case 20 : Return 19
                        Case 22 : Return 21
                        Case 24 : Return 23
                        Case 26 : Return 25
                        Case 28 : Return 27
                        Case 30 : Return 29
                        Case 32 : Return 31
                        Case 34 : Return 33
                        Case 36 : Return 35
                        Case Else : Return 0
                    End Select

				' The lowest size here is 0.5, and there is no 3.5 entry, so those sizes return 0.
				Case StringResources.ReadPackedString(15430)'"10"
					Select Case NominalDiaIn
                        Case 0.5 : Return 0.252
                        Case 0.75 : Return 0.434
                        Case 1 : Return 0.599
                        Case 1.25 : Return 0.896
                        Case 1.5 : Return 1.1
                        Case 2 : Return 1.503
                        Case 2.5 : Return 1.771
                        Case 3 : Return 2.3
                        Case 4 : Return 3.152
                        Case 5 : Return 4.063
                        Case 6 : Return 4.897
                        Case 8 : Return 6.875
                        Case 10 : Return 8.75
                        Case 12 : Return 10.75
                        Case Else : Return 0
                    End Select

            End Select

		End Get
    End Property

    ''' <summary>
    ''' Reverse lookup from an inner diameter to a nominal size. It returns the nominal of the first
    ''' bound that ActualDiaIn is strictly below. For example, 1.0 is not below 0.884 but is below
    ''' 1.097, so it gives 1; exactly 1.097 gives 1.25, because the comparison is strict.
    ''' </summary>
    Public ReadOnly Property ClosestNominalDiaIn(ByVal ActualDiaIn As Double) As Double
        Get
            ' Cases are tested top to bottom, so the ascending order of the bounds matters.
            ' Placing a larger bound above a smaller one would make the smaller case unreachable.
            Select Case ActualDiaIn
                ' Only an exact 0 gives 0. A negative input passes this case and is caught by the
                ' next one, returning 0.125.
                Case 0 : Return 0
                Case Is < 0.307 : Return 0.125
                Case Is < 0.41 : Return 0.25
                Case Is < 0.545 : Return 0.375
                Case Is < 0.674 : Return 0.5
                Case Is < 0.884 : Return 0.75
                Case Is < 1.097 : Return 1
                Case Is < 1.442 : Return 1.25
                Case Is < 1.682 : Return 1.5
                Case Is < 2.157 : Return 2
                Case Is < 2.635 : Return 2.5
                Case Is < 3.26 : Return 3
                Case Is < 3.76 : Return 3.5
                Case Is < 4.26 : Return 4

                Case Is < 5.295 : Return 5
                Case Is < 6.357 : Return 6
                Case Is < 8.329 : Return 8
                Case Is < 10.42 : Return 10
                Case Is < 12.39 : Return 12
                Case Is < 13.624 : Return 14
                Case Is < 15.624 : Return 16
                Case Is < 17.624 : Return 18
                Case Is < 19.564 : Return 20
                Case Is < 21.564 : Return 22
                Case Is < 23.5 : Return 24
                ' From here on, the bounds for 26, 28, 32 and 34 come from the table under
                ' resources 7733 and 15302, while 30 uses 29.376 from the table under resource
                ' 15327.
                Case Is < 25.25 : Return 26
                Case Is < 27.25 : Return 28
                Case Is < 29.376 : Return 30
                Case Is < 31.25 : Return 32
                Case Is < 33.25 : Return 34
                ' There is no upper limit: any value at or above 33.25 returns 36. NaN fails every
                ' comparison above and also lands here.
                Case Else : Return 36
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Buckets the nominal size using inclusive upper bounds that sit between listed sizes, so an
    ''' untabulated value still gets a length. For example, 7 gives 5.5 and 7.5 gives 6.
    ''' </summary>
    Public ReadOnly Property FittingLengthIn(ByVal NominalDiaIn As Double) As Double
        '-- Tee Dimension Reference: Table A-27.1 Pg 411 Crane "Design of Piping Systems"
        Get
            ' The first matching range wins. Each bound is inclusive, so 0.875 itself gives 1.5
            ' and 0.876 gives 2. Negative inputs fall into the first band.
            Select Case NominalDiaIn
                Case Is <= 0.875 : Return 1.5  'Nominal Size 1/2 or 3/4"
                Case Is <= 1.125 : Return 2 'Nominal Size 1"
                ' This band returns the same 2 as the one above, so 1 and 1.25 get equal lengths.
                ' The bands for 2.5 and 3, 3.5 and 4, and 20 and 22 likewise share values.
                Case Is <= 1.275 : Return 2  'Nominal Size 1-1/4"
                Case Is <= 1.75 : Return 2.5 'Nominal Size 1-1/2"
                Case Is <= 2.25 : Return 3   'Nominal Size 2"
                Case Is <= 2.75 : Return 3.5 'Nominal Size 2-1/2"
                Case Is <= 3.25 : Return 3.5 'Nominal Size 3"
                Case Is <= 3.75 : Return 4 'Nominal Size 3-1/2"
                Case Is <= 4.5 : Return 4 'Nominal Size 4"
                Case Is <= 5.5 : Return 5   'Nominal Size 5"
                Case Is <= 7 : Return 5.5 'Nominal Size 6"
                Case Is <= 9 : Return 6   'Nominal Size 8"
                Case Is <= 11 : Return 7  'Nominal Size 10"
                Case Is <= 13 : Return 8   'Nominal Size 12"
                Case Is <= 15 : Return 13  'Nominal Size 14"
                Case Is <= 17 : Return 14  'Nominal Size 16"
                Case Is <= 19 : Return 15  'Nominal Size 18"
                Case Is <= 21 : Return 20  'Nominal Size 20"
                Case Is <= 23 : Return 20  'Nominal Size 22"
                ' Together with the bands above, this case matches every real number. Only NaN,
                ' which fails every comparison, reaches Case Else and returns 0.
                Case Is > 23 : Return 24  'Nominal Size 24" or larger
                Case Else : Return 0
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Sizes 0.125 through 12 are looked up exactly. From 14 up, the nominal size itself is
    ''' returned. Any other value below 14 goes through the quadratic.
    ''' </summary>
    Public ReadOnly Property PipeODIn(ByVal NominalDiaIn As Double) As Double
        Get
            Select Case NominalDiaIn
                ' This case is tested before the ranges so that 0 yields 0 rather than the
                ' quadratic's constant term, 0.277438.
                Case 0 : Return 0

                Case 0.125 : Return 0.405
                Case 0.25 : Return 0.54
                Case 0.375 : Return 0.675
                Case 0.5 : Return 0.84
                Case 0.75 : Return 1.05
                Case 1 : Return 1.315
                Case 1.25 : Return 1.66
                Case 1.5 : Return 1.9
                Case 2 : Return 2.375

                Case 2.5 : Return 2.875
                Case 3 : Return 3.5
                Case 3.5 : Return 4
                Case 4 : Return 4.5
                Case 5 : Return 5.563
                Case 6 : Return 6.625
                Case 8 : Return 8.625
                Case 10 : Return 10.75
                Case 12 : Return 12.75
                ' Any value of 14 or more, listed or not, is returned unchanged; for example, 15.3
                ' gives 15.3.
                Case Is >= 14 : Return NominalDiaIn
                Case Else
                    ' This branch is reached for untabulated sizes below 14 and for negative
                    ' values. For example, 7 gives -0.002336*49 + 1.067867*7 + 0.277438 =
                    ' 7.638043. Format then rounds that to the pattern in resource 6189, and CDbl
                    ' turns the text back into a Double.
                    Return CDbl(Format(((-0.002336 * NominalDiaIn ^ 2 + 1.067867 * NominalDiaIn + 0.277438)), StringResources.ReadPackedString(6189)))
                    '-- From Curve on Page 227 Crane
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Picks one of two flange tables from the feed pipe type and flange description at index
    ''' intDIndex. It then falls back to a quadratic for sizes that the chosen table does not list.
    ''' </summary>
    Public ReadOnly Property FlangeODIn(ByVal intDIndex As Short, ByVal NominalDiaIn As Double) As Double
        Get
            ' 0 serves as the not-found marker: it stays 0 when no Case matches, and that later
            ' triggers the fallback formula.
            Dim dblF As Double = 0
            Dim blnLinear_Slip_On_150 = False
            ' Both strings must equal their resource values for the first table to be used. And
            ' evaluates both member calls even when the first comparison already failed.
            If Me.strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(15437) And Me.strFlangeDescription(intDIndex) = StringResources.ReadPackedString(15454) Then
                blnLinear_Slip_On_150 = True
            End If
            If blnLinear_Slip_On_150 Then
                ' Neither table has a Case Else, so unmatched sizes such as 22 or 0.25 leave dblF
                ' at 0.
                Select Case NominalDiaIn
                    Case 0.5 : dblF = 3.75
                    Case 0.75 : dblF = 4.625
                    Case 1 : dblF = 4.875
                    Case 1.25 : dblF = 5.25
                    Case 1.5 : dblF = 6.125
                    Case 2 : dblF = 6.5
                    Case 2.5 : dblF = 7.5
                    Case 3 : dblF = 8.25
                    Case 3.5 : dblF = 9
                    Case 4 : dblF = 10
                    Case 5 : dblF = 11
                    Case 6 : dblF = 12.5
                    Case 8 : dblF = 15
                    Case 10 : dblF = 17.5
                    Case 12 : dblF = 20.5
                    Case 14 : dblF = 23
                    Case 16 : dblF = 25.5
                    Case 18 : dblF = 28
                    Case 20 : dblF = 30.5
                    Case 24 : dblF = 36
                End Select
            Else
                ' This table lists the same sizes as the one above, with smaller values at each
                ' size; for example, 4 gives 9 here against 10 there.
                Select Case NominalDiaIn
                    Case 0.5 : dblF = 3.5
                    Case 0.75 : dblF = 3.875
                    Case 1 : dblF = 4.25
                    Case 1.25 : dblF = 4.625
                    Case 1.5 : dblF = 5
                    Case 2 : dblF = 6
                    Case 2.5 : dblF = 7
                    Case 3 : dblF = 7.5
                    Case 3.5 : dblF = 8.5
                    Case 4 : dblF = 9
                    Case 5 : dblF = 10
                    Case 6 : dblF = 11
                    Case 8 : dblF = 13.5
                    Case 10 : dblF = 16
                    Case 12 : dblF = 19
                    Case 14 : dblF = 21
                    Case 16 : dblF = 23.5
                    Case 18 : dblF = 25
                    Case 20 : dblF = 27.5
                    Case 24 : dblF = 32
                End Select
            End If
            ' The fallback is shared by both branches, so an unlisted size gets the same result
            ' whichever table was selected. For example, 22 gives -0.00897692*484 + 1.40696447*22
            ' + 3.1006881 ≈ 29.709 before formatting, which lies between the 20 and 24 entries of
            ' the second table.
            If dblF = 0 Then
                ' A nominal size of 0 is in neither table, so it reaches this line. It returns the
                ' formatted constant term, near 3.1, rather than 0. The precision of every
                ' fallback result follows the format pattern in resource 6189.
                Return CDbl(Format(((-0.00897692 * NominalDiaIn ^ 2 + 1.40696447 * NominalDiaIn + 3.1006881)), StringResources.ReadPackedString(6189)))
            Else
                Return dblF
            End If
        End Get
    End Property

End Class
End Namespace
