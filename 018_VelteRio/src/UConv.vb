Imports AlleRio

Partial Public Class UConv

    ''' <summary>
    ''' These fields feed the public factor properties and several groups in ConvertValue. Some
    ''' groups repeat the same values as literals, so a change here does not reach those
    ''' entries.
    ''' </summary>
    Private _metersPerFoot As Double = 0.3048
    ''' <summary>
    ''' Groups 21 and 67 read this field through MtoInCFac, which returns it unchanged. In group 67,
    ''' unit 3 cubes it, so a change here moves both of those entries.
    ''' </summary>
    Private _metersPerInch As Double = 0.0254
    ''' <summary>
    ''' Group 3 unit 1 and group 28 unit 1 read this field, group 64 divides it by _metersPerFoot,
    ''' and group 68 divides by it through KgHrtoLbHrCFac. Group 3 units 3, 15 and 16 and group 52
    ''' units 1 and 7 are built on the literal 0.45359243 instead, so they do not follow this field.
    ''' </summary>
    Private _kilogramsPerPound As Double = 0.45359239
    ''' <summary>
    ''' This is 60 times group 8 unit 2: 0.00378541178 × 60 = 0.2271247068. Group 9 divides it by
    ''' M2toFt2CFac, giving about 2.4447.
    ''' </summary>
    Private _gallonsPerCubicMeter As Double = 0.2271247068
    Private _poundsPerCubicFoot As Double = 16.0184633678
    ''' <summary>
    ''' This equals 3600 × M3toFt3CFac: 3600 × 0.028316846592 = 101.9406477312. Group 5 units 1 and
    ''' 6 and group 33 units 1 and 6 read it.
    ''' </summary>
    Private _cubicFeetPerCubicMeterHour As Double = 101.9406477312
    ''' <summary>
    ''' Only M3HrtoCFMCFac returns this field. The value is close to 60 × M3toFt3CFac (about
    ''' 1.69901), and groups 5 and 6 repeat 1.699021 as a literal.
    ''' </summary>
    Private _cfmPerCubicMeterHour As Double = 1.699021
    ''' <summary>
    ''' Groups 22, 30, 31 and 32 read this field. It is often divided by 25.4, giving 1.86831 / 25.4
    ''' ≈ 0.073556, and group 32 also divides it by MtoFtCFac, giving about 6.1296.
    ''' </summary>
    Private _auxiliaryFactorA As Double = 1.86831
    ''' <summary>
    ''' Groups 22, 30 and 32 use this field unscaled, each at a different unit index.
    ''' </summary>
    Private _mmHgToKpaFactor As Double = 7.500616827042
    ''' <summary>
    ''' Groups 22 and 30 use this value as it stands. Group 32 divides it by MtoFtCFac: 51.714758 /
    ''' 0.3048 ≈ 169.67.
    ''' </summary>
    Private _auxiliaryFactorB As Double = 51.714758
    Private _kcalToKjFactor As Double = 4.18674
    ''' <summary>
    ''' This must stay equal to the Density default of ConvertValue (62.4), so that group 31
    ''' units 3 and 4 get a ratio of 1 when no density is passed.
    ''' </summary>
    Private _waterDensity As Double = 62.4
    ''' <summary>
    ''' Atan(1) is π/4, so this yields π at full Double precision.
    ''' </summary>
    Private _piValue As Double = System.Math.Atan(1.0) * 4
    Private _cachedSystemNumber As Short

    Private _trayFunc As TrayFunc = New TrayFunc
    ''' <summary>
    ''' Each UConv creates its own frmUnits when it is constructed. WithEvents lets handlers
    ''' declared with Handles UnitsForm receive that form's events.
    ''' </summary>
    Private WithEvents UnitsForm As frmUnits = New frmUnits

    Public Event ChangeUnits As ChangeUnitsEventHandler

    ''' <summary>
    ''' Returns the factor for one unit index within one quantity group (Class_). An unknown
    ''' group, or an unknown unit in a known group, returns 1, which looks the same as a base
    ''' unit; groups 53 and 61 are the exceptions. Only groups 70 and 31 read Density, and its
    ''' default equals _waterDensity.
    ''' </summary>
    Private Function ConvertValue(ByVal Class_ As Short, ByVal Units As Short, Optional ByVal Density As Double = 62.4) As Double
        ' The factor stays 1 when no Case matches.
        Dim mConvFctr As Double = 1

        ' Matching is by exact group number. Groups 2 and 4 share one table, and any group number
        ' not listed, negative ones included, leaves the factor at 1.
        Select Case Class_
            ' Unit 11 is 1609.3472208, and group 14 unit 10 (2589998.477) is roughly the square of
            ' this value.
            Case 16 'Length
                Select Case Units
                    ' Length factors are meters per unit, for example 0.0254 for an inch and
                    ' 0.3048 for a foot.
                    Case 0 'm
                        mConvFctr = 1
                    Case 1
                        mConvFctr = _metersPerFoot
                    Case 2
                        mConvFctr = 0.001
                    Case 3 'in
                        mConvFctr = _metersPerInch
                    Case 4
                        mConvFctr = 1.0E-10
                    Case 5
                        mConvFctr = 1.0E-08
                    Case 6 'micrometer
                        mConvFctr = 1.0E-06
                    Case 7 'centimeter
                        mConvFctr = 0.01
                    Case 8 'decimeter
                        mConvFctr = 0.1
                    Case 9 'kilometer
                        mConvFctr = 1000
                    Case 10 'yard
                        mConvFctr = 0.91440183
                    Case 11 'mile
                        mConvFctr = 1609.3472208
                End Select
            ' Apart from units 0 and 1, the entries come in sets that scale a base factor by 3600,
            ' 60 and 1/24. For base 1000, units 8, 9 and 10 give 3600000, 60000 and 41.667. For
            ' base 907.18486 (unit 13), units 11, 12 and 14 give 3265865.496, 54431.0916 and
            ' 37.799. For base 1016 (unit 19), units 17, 18 and 20 give 3657600, 60960 and 42.333.
            ' For unit 1 the sets are units 15, 16 and 3.
            Case 3 'Mass
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = _kilogramsPerPound
                    Case 2
                        ' 1/24 ≈ 0.0416666667, the same divisor that the unit 10, 14 and 20
                        ' entries use.
                        mConvFctr = 0.0416666667
                    Case 3
                        mConvFctr = 0.0188996845
                    Case 4
                        mConvFctr = 1000
                    Case 5
                        mConvFctr = 453.59243
                    Case 6
                        mConvFctr = 3600
                    Case 7
                        mConvFctr = 60
                    Case 8
                        mConvFctr = 3600000
                    Case 9
                        mConvFctr = 60000
                    Case 10
                        mConvFctr = 41.6666666667
                    Case 11
                        mConvFctr = 3265865.496
                    Case 12
                        mConvFctr = 54431.0916
                    Case 13
                        mConvFctr = 907.18486
                    Case 14
                        mConvFctr = 37.7993691667
                    Case 15
                        mConvFctr = 1632.932748
                    Case 16
                        mConvFctr = 27.2155458
                    Case 17
                        mConvFctr = 3657600
                    Case 18
                        mConvFctr = 60960
                    Case 19
                        mConvFctr = 1016
                    Case 20
                        mConvFctr = 42.333333333
                End Select
            ' Unit 4 is 1000 × 1000. Unit 9 (0.0160184) is close to _poundsPerCubicFoot / 1000,
            ' but it is a separate literal and does not follow that field.
            Case 2, 4
                Select Case Units
                    ' Units 0 and 3 both give 1, and units 8 and 12 both give 0.001.
                    Case 0, 3
                        mConvFctr = 1
                    Case 1
                        mConvFctr = _poundsPerCubicFoot
                    Case 2
                        mConvFctr = 1000
                    Case 4
                        mConvFctr = 1000000
                    Case 5
                        mConvFctr = 2.852988816
                    Case 6
                        mConvFctr = 119.8293199
                    Case 7
                        mConvFctr = 27679.90471
                    Case 8
                        mConvFctr = 0.001
                    Case 9
                        mConvFctr = 0.0160184
                    Case 10
                        mConvFctr = 999.9720008
                    Case 11
                        mConvFctr = 143.9109698493
                    Case 12
                        mConvFctr = 0.001
                End Select
            ' Unit 2 is 1, unit 0 is 3600 times that, and unit 5 is 60 times it. Unit 4 is
            ' M3toFt3CFac. Units 1 and 6 are that value × 3600 through
            ' _cubicFeetPerCubicMeterHour, and unit 3 (1.699021) is close to that value × 60.
            Case 5
                Select Case Units
                    Case 0
                        mConvFctr = 3600
                    ' Units 1 and 6 share one factor.
                    Case 1, 6
                        mConvFctr = _cubicFeetPerCubicMeterHour
                    Case 2
                        mConvFctr = 1
                    Case 3
                        ' This literal equals _cfmPerCubicMeterHour but is not read from it,
                        ' so changing that field leaves this entry unchanged.
                        mConvFctr = 1.699021
                    Case 4
                        mConvFctr = M3toFt3CFac
                    Case 5
                        mConvFctr = 60
                End Select
            ' Indices 4 and 5 have no entry here, so they fall back to the default 1, unlike group
            ' 5, where they give M3toFt3CFac and 60.
            Case 33
                Select Case Units
                    Case 0
                        mConvFctr = 3600
                    Case 1, 6
                        mConvFctr = _cubicFeetPerCubicMeterHour
                    Case 2
                        mConvFctr = 1
                    Case 3
                        ' Groups 5 and 33 share indices 0, 1, 2 and 6 only. Here unit 3 is
                        ' M3toFt3CFac, while in group 5 unit 3 is 1.699021.
                        mConvFctr = M3toFt3CFac
                End Select
            ' Many entries here are scaled copies of one another. Unit 6 is unit 13 × 60 and unit
            ' 12 is unit 13 × 3600 (0.001000028 × 3600 = 3.6001008). Unit 16 is unit 10 × 0.06,
            ' and unit 15 is close to unit 10 × 3.6.
            Case 8
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = _gallonsPerCubicMeter
                    Case 2
                        mConvFctr = 0.00378541178
                    Case 3
                        mConvFctr = 60
                    Case 4
                        mConvFctr = 0.00662451
                    Case 5
                        mConvFctr = 0.158988249
                    Case 6
                        mConvFctr = 0.06000168
                    Case 7
                        mConvFctr = M3toFt3CFac
                    Case 8
                        mConvFctr = 0.0416666667
                    Case 9
                        mConvFctr = 1000
                    Case 10
                        mConvFctr = 28.317017
                    Case 11
                        mConvFctr = 3600
                    Case 12
                        mConvFctr = 3.6001008
                    Case 13
                        mConvFctr = 0.001000028
                    Case 14
                        mConvFctr = 4.1667E-05
                    Case 15
                        mConvFctr = 101.9412612
                    ' Units 20, 21 and 22 step down by a factor of 60 each (11.3468472 →
                    ' 0.18911412 → 0.003151902), and unit 23 is close to unit 22 / 24. Unit 24 is
                    ' 60 × unit 25.
                    Case 16
                        mConvFctr = 1.69902102
                    Case 17
                        mConvFctr = 0.001179875
                    Case 18
                        mConvFctr = 13.6275642
                    Case 19
                        mConvFctr = 0.000157726
                    Case 20
                        mConvFctr = 11.3468472
                    Case 21
                        mConvFctr = 0.18911412
                    Case 22
                        mConvFctr = 0.003151902
                    Case 23
                        mConvFctr = 0.000131329
                    Case 24
                        mConvFctr = 572.3576964
                    Case 25
                        mConvFctr = 9.53929494
                End Select
            ' Unit 3 is about 0.0254² and unit 9 about 0.9144², so these are squares of group 16
            ' length factors. Unit 1 follows _metersPerFoot through M2toFt2CFac, while the others
            ' are literals.
            Case 14
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = M2toFt2CFac
                    Case 2
                        mConvFctr = 1.0E-06
                    Case 3
                        mConvFctr = 0.0006451626
                    Case 4
                        mConvFctr = 0.0001
                    Case 5
                        mConvFctr = 0.01
                    Case 6
                        mConvFctr = 1000000
                    Case 7
                        mConvFctr = 10000
                    Case 8
                        mConvFctr = 4046.872618008
                    Case 9
                        mConvFctr = 0.836130706
                    Case 10
                        mConvFctr = 2589998.4770966
                End Select
            Case 62
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        ' 1 / 0.09290304 ≈ 10.7639. Units 2 and 3 are the reciprocals of group
                        ' 14 units 2 and 3 (1.0E-06 and 0.0006451626), so this group is the
                        ' inverse of group 14 for those units.
                        mConvFctr = 1 / M2toFt2CFac
                    Case 2
                        mConvFctr = 1000000
                    Case 3
                        mConvFctr = 1549.9968535063874
                End Select

            ' Unit 4 (16.6662) is 1000 × unit 0, and unit 2 is the reference with factor 1.
            Case 24

                Select Case Units
                    Case 0
                        mConvFctr = 0.0166662
                    Case 1
                        mConvFctr = 0.012419
                    Case 2
                        mConvFctr = 1
                    Case 3
                        mConvFctr = 0.1490275
                    Case 4
                        mConvFctr = 16.6662
                    Case 5
                        ' Units 5 and 6 are units 1 and 3 divided by 60: 0.012419 / 60 =
                        ' 0.00020698333 and 0.1490275 / 60 = 0.00248379167.
                        mConvFctr = 0.00020698333333333331
                    Case 6
                        mConvFctr = 0.0024837916666666667
                End Select

            Case 18
                Select Case Units
                    Case 0 'm/min
                        mConvFctr = 1
                    Case 1 'ft/min
                        mConvFctr = _metersPerFoot
                    Case 2
                        mConvFctr = 0.016666666666666666
                    Case 3
                        ' 0.3048 / 60 = 0.00508, the unit 1 factor divided by 60, in the same
                        ' way that unit 2 is 1/60.
                        mConvFctr = _metersPerFoot / 60
                End Select

            Case 63
                Select Case Units
                    Case 0 'm^2/h
                        mConvFctr = 1
                    Case 1 'ft^2/h
                        mConvFctr = M2toFt2CFac
                End Select
            ' Unit 0 gives 1000, while every other unit gives about 16.018.
            Case 61
                Select Case Units
                    Case 0
                        mConvFctr = 1000
                    ' Every index other than 0, negative ones included, gets
                    ' _poundsPerCubicFoot, so this group never falls back to the default 1.
                    Case Else
                        mConvFctr = _poundsPerCubicFoot
                End Select
            ' Only two indices are defined. Any other index, including 2, returns 1, the same as
            ' unit 0.
            Case 20
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = 1.219909
                End Select

            Case 9
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        ' 0.2271247068 / 0.09290304 ≈ 2.4447.
                        mConvFctr = _gallonsPerCubicMeter / M2toFt2CFac
                End Select
            Case 66
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        ' 1 / 0.028316846592 ≈ 35.3147.
                        mConvFctr = 1 / M3toFt3CFac
                End Select
            ' Any index other than 0 or 1 returns the default 1.
            Case 10
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = 0.00135623
                End Select
            ' As in the other two-unit groups, indices above 1 return 1.
            Case 71
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = 4.882428
                End Select

            ' Unit 4 (0.0735554) is within rounding of _auxiliaryFactorA / 25.4, but it is a
            ' literal and does not follow that field. Units 1, 3 and 4 are fixed literals, while
            ' unit 2 follows _metersPerFoot.
            Case 23
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = 6.129516687609182
                    Case 2
                        ' 1 / 0.3048 ≈ 3.28084.
                        mConvFctr = 1 / _metersPerFoot
                    Case 3
                        mConvFctr = 0.7501875468867217
                    Case 4
                        mConvFctr = 0.0735554206369339
                End Select
            ' Unit 0 is 0.001 and unit 1 is 0.0254 through MtoInCFac, so unit 1 is 25.4 times unit
            ' 0.
            Case 21
                Select Case Units
                    Case 0
                        mConvFctr = 0.001
                    Case 1
                        mConvFctr = MtoInCFac
                End Select

            Case 12
                Select Case Units
                    ' Each unit takes two adjacent indices that share one factor. Factors give
                    ' the unit in PSI, where PSI is 1; for example, index 0 or 2 yields
                    ' 0.1450376808 per kPa.
                    Case 0, 2 ' kPa
                        mConvFctr = 0.1450376808
                    Case 1, 3 ' PSI
                        mConvFctr = 1
                    Case 4, 5
                        mConvFctr = 0.43346337
                    Case 6, 7
                        mConvFctr = 0.036127168
                    Case 8, 9
                        mConvFctr = 0.0014223294
                    Case 10, 11
                        mConvFctr = 0.49115913
                    Case 12, 13
                        mConvFctr = 0.01933684
                    Case 14, 15
                        mConvFctr = 14.50536698
                    Case 16, 17
                        mConvFctr = 0.01450536698
                    Case 18, 19
                        mConvFctr = 14.224751067
                    Case 20, 21
                        mConvFctr = 14.697236
                End Select

            Case 53
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = 0.001
                    Case 2
                        mConvFctr = 0.006894731
                    Case 3
                        mConvFctr = 0.0980665
                    Case 4
                        mConvFctr = 0.1
                    Case 5
                        mConvFctr = 0.0001333224
                    Case 6
                        mConvFctr = 1.0E-05
                    Case 7
                        mConvFctr = 1.0E-06
                    Case 8
                        mConvFctr = 0.000133322
                    Case 9
                        mConvFctr = 0.101325
                    Case 10
                        mConvFctr = 4.7876E-05
                End Select
                ' Raw factors here are first set in the unit 0 scale and then divided by the
                ' unit 2 factor. That makes unit 2 exactly 1 and puts every other unit
                ' relative to it: unit 9 gives 0.101325 / 0.006894731 ≈ 14.696 and unit 0
                ' about 145.04. An unknown unit index keeps the default 1 but is still
                ' divided, so it returns about 145.04 rather than 1.
                mConvFctr /= 0.006894731
            ' Unit 3 is unit 1 / 25.4, about 0.073556. Units 1, 3, 4 and 5 follow the private
            ' fields, while unit 2 is a fixed literal.
            Case 22
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = _auxiliaryFactorA
                    Case 2
                        mConvFctr = 0.75014154
                    Case 3
                        mConvFctr = _auxiliaryFactorA / 25.4
                    Case 4
                        mConvFctr = _auxiliaryFactorB
                    Case 5
                        mConvFctr = _mmHgToKpaFactor
                End Select
            ' These are the same factors as group 22, but units 3 and 4 are swapped. Group 32
            ' uses yet another order, so a unit index cannot be carried across groups 22, 30
            ' and 32.
            Case 30
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = _auxiliaryFactorA
                    Case 2
                        mConvFctr = 0.75014154
                    Case 3
                        mConvFctr = _auxiliaryFactorB
                    Case 4
                        mConvFctr = _auxiliaryFactorA / 25.4
                    Case 5
                        mConvFctr = _mmHgToKpaFactor
                End Select
            ' Units 1 and 3 divide by MtoFtCFac, so they equal about 169.67 and 6.1296. This group
            ' has no 0.75014154 entry, and index 5 returns 1.
            Case 32
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = _auxiliaryFactorB / MtoFtCFac
                    Case 2
                        mConvFctr = _mmHgToKpaFactor
                    Case 3
                        mConvFctr = _auxiliaryFactorA / MtoFtCFac
                    Case 4
                        mConvFctr = _auxiliaryFactorA / 25.4
                End Select
            Case 70
                Select Case Units
                    Case 0
                        ' Density must be in the same units as _waterDensity. Dividing by 1728
                        ' (cubic inches per cubic foot) gives a per-cubic-inch value, and
                        ' 0.0393700787 is 1/25.4. With the default 62.4, unit 1 gives 0.036111
                        ' and unit 0 gives 0.0014217.
                        mConvFctr = 0.03937007874015748 * Density / 1728
                    Case 1
                        mConvFctr = Density / 1728
                End Select
            Case 31
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = _auxiliaryFactorA / 25.4
                    Case 2
                        mConvFctr = _auxiliaryFactorA
                    Case 3
                        ' Units 3 and 4 are units 1 and 2 scaled by Density / _waterDensity.
                        ' With the default density that ratio is 1, so they match units 1 and
                        ' 2 unless a density is passed; a density of 124.8 doubles both.
                        mConvFctr = _auxiliaryFactorA / 25.4 * (Density / _waterDensity)
                    Case 4
                        mConvFctr = _auxiliaryFactorA * (Density / _waterDensity)
                End Select


            ' Unit 5 is 4.18674 × 1000, and unit 8 repeats unit 1. Unit 9 returns 0 rather than
            ' the default 1, so multiplying by it gives 0 and dividing by it does not give a
            ' finite number.
            Case 25
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = 2.32597
                    Case 2
                        ' 4.18674 equals _kcalToKjFactor but is written as a literal here and
                        ' in group 56, so changing the field does not reach these entries.
                        mConvFctr = 4.18674
                    Case 3
                        mConvFctr = 1000
                    Case 4
                        mConvFctr = 1000000
                    Case 5
                        mConvFctr = 4186.74
                    Case 6
                        mConvFctr = 0.001
                    Case 7
                        mConvFctr = 1.0E-06
                    Case 8
                        mConvFctr = 2.32597
                    Case 9
                        mConvFctr = 0
                End Select
            ' After units 0 to 2, the factors come in sets of four, each divided by 60, then 3600,
            ' then 3600 × 24. For example: 3.6, 0.06, 0.001, 4.16667E-05 (units 3, 8, 9, 10);
            ' 15.072264, 0.2512044, 0.00418674, 0.0001744475 (units 15 to 18); 3.798144 (= 1.05504
            ' × 3.6), 0.0633024, 0.00105504, 4.396E-05 (units 31 to 34). Units 11 to 14 repeat
            ' units 15 to 18 divided by 1000.
            Case 56
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = 1.05504
                    Case 2
                        mConvFctr = 4.18674
                    Case 3
                        mConvFctr = 3.6
                    Case 4
                        mConvFctr = 0.0036
                    Case 5
                        mConvFctr = 6.0E-05
                    Case 6
                        mConvFctr = 1.0E-06
                    Case 7
                        mConvFctr = 4.17E-08
                    Case 8
                        mConvFctr = 0.06
                    Case 9
                        mConvFctr = 0.001
                    Case 10
                        mConvFctr = 4.16667E-05
                    Case 11
                        mConvFctr = 0.0150722645
                    Case 12
                        mConvFctr = 0.0002512044
                    Case 13
                        mConvFctr = 4.1867E-06
                    Case 14
                        mConvFctr = 1.744E-07
                    Case 15
                        mConvFctr = 15.072264
                    Case 16
                        mConvFctr = 0.2512044
                    Case 17
                        mConvFctr = 0.00418674
                    Case 18
                        mConvFctr = 0.0001744475
                    Case 19
                        mConvFctr = 67.481712
                    Case 20
                        mConvFctr = 1.1246952
                    Case 21
                        mConvFctr = 0.01874492
                    Case 22
                        mConvFctr = 0.0007810383
                    Case 23
                        mConvFctr = 0.0006748171
                    Case 24
                        mConvFctr = 1.12469E-05
                    Case 25
                        mConvFctr = 1.874E-07
                    Case 26
                        mConvFctr = 7.8E-09
                    Case 27
                        mConvFctr = 0.004880955
                    Case 28
                        mConvFctr = 8.13492E-05
                    Case 29
                        mConvFctr = 1.3558E-06
                    Case 30
                        mConvFctr = 5.64E-08
                    Case 31
                        mConvFctr = 3.798144
                    Case 32
                        mConvFctr = 0.0633024
                    Case 33
                        mConvFctr = 0.00105504
                    Case 34
                        mConvFctr = 4.396E-05
                    Case 35
                        mConvFctr = 2.68416
                End Select


            ' Unit 3 is 3600, unit 2 is the same literal as group 5 unit 3, and unit 1
            ' (0.0283170167) is close to, but not equal to, M3toFt3CFac.
            Case 6
                Select Case Units
                    Case 0
                        mConvFctr = 1 'm3
                    Case 1
                        mConvFctr = 0.028317016666666663
                    Case 2
                        mConvFctr = 1.699021
                    Case 3
                        mConvFctr = 3600
                    Case 4
                        mConvFctr = 0.947977
                    Case 5
                        mConvFctr = 3412.71676
                    Case 6
                        mConvFctr = 1.607535
                    Case 7
                        mConvFctr = 1.583179
                    Case 8
                        mConvFctr = 1.5772044
                    Case 9
                        mConvFctr = 1.556645
                    Case 10
                        mConvFctr = 1116.3439
                End Select

            ' Unit 5 is 0.45359243 × 3600 and unit 6 is 0.45359243 × 60. Unit 8 is close to
            ' 0.45359243 / 24. Unit 4 is 1/24.
            Case 52
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        ' Units 1 and 7 share this literal, which is not _kilogramsPerPound
                        ' (0.45359239).
                        mConvFctr = 0.45359243
                    Case 2
                        mConvFctr = 3600
                    Case 3
                        mConvFctr = 60
                    Case 4
                        mConvFctr = 0.0416666667
                    Case 5
                        mConvFctr = 1632.932748
                    Case 6
                        mConvFctr = 27.2155458
                    Case 7
                        mConvFctr = 0.45359243
                    Case 8
                        mConvFctr = 0.018899684
                End Select
            ' Units 3, 4 and 5 are 1000 divided by 60, 3600 and 86400. Unit 9 is unit 8 / 24
            ' (0.4134 / 24 = 0.017225).
            Case 27
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = 1000
                    Case 2
                        mConvFctr = 100
                    Case 3
                        mConvFctr = 16.6666666666
                    Case 4
                        mConvFctr = 0.2777777777
                    Case 5
                        mConvFctr = 0.011574074
                    Case 6
                        mConvFctr = 1488.0952380952
                    Case 7
                        mConvFctr = 24.8036378668
                    Case 8
                        mConvFctr = 0.4134
                    Case 9
                        mConvFctr = 0.017225
                    Case 10
                        mConvFctr = 47880
                End Select
            ' Unit 1 is 1000 × unit 0. Index 4 and above return 1.
            Case 26
                Select Case Units
                    Case 0 'm/s^2
                        mConvFctr = 1
                    Case 1
                        mConvFctr = 1000
                    Case 2
                        mConvFctr = 980.665
                    Case 3
                        mConvFctr = 5444.8818897637
                End Select
            ' Units 2 and 4 share the factor 3.6, and unit 5 is 3.6 × 1000. Unit 7 is unit 0 /
            ' 1000, and unit 6 is unit 0 × 0.036 (4.1868 × 0.036 = 0.1507248). Here the kcal-style
            ' factor is 4.1868, not the 4.18674 used in groups 25 and 56.
            Case 54
                Select Case Units
                    Case 0
                        mConvFctr = 4.1868
                    Case 1
                        mConvFctr = 6.23055
                    Case 2
                        mConvFctr = 3.6
                    Case 3
                        mConvFctr = 1
                    Case 4
                        mConvFctr = 3.6
                    Case 5
                        mConvFctr = 3600
                    Case 6
                        mConvFctr = 0.1507248
                    Case 7
                        mConvFctr = 0.0041868
                End Select
            ' 16.0185 is _poundsPerCubicFoot rounded, written as a literal, so it does not follow
            ' that field.
            Case 58
                Select Case Units
                    Case 0
                        mConvFctr = 1

                    Case 1
                        mConvFctr = 16.0185
                End Select


            Case 11
                ' Per the group list these values are temperature offsets. A caller has to add
                ' or subtract them, because multiplying by 273.15 or 32 would not convert a
                ' temperature.
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = 273.15
                    Case 2
                        mConvFctr = 32
                    Case 3
                        mConvFctr = 523.67
                End Select
            Case 55
                ' Factors are seconds per unit.
                Select Case Units
                    Case 0 'h
                        mConvFctr = 3600
                    Case 1 'min
                        mConvFctr = 60
                    Case 2 's
                        mConvFctr = 1
                    Case 3 'day
                        mConvFctr = 86400
                    Case 4 'wk
                        mConvFctr = 604800
                    Case 5 'mon
                        ' A month is 365/12 days (2628000 s = 30.4167 × 86400 s), and a year
                        ' is 365 days; neither allows for leap years.
                        mConvFctr = 2628000
                    Case 6 'y
                        mConvFctr = 31536000
                End Select
            ' Unit 1 gives the same value as group 3 unit 1.
            Case 28
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = _kilogramsPerPound
                End Select
            Case 64
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        ' 0.45359239 / 0.3048 ≈ 1.48816.
                        mConvFctr = _kilogramsPerPound / _metersPerFoot
                End Select

            ' PoundToEuro and USDToEuro are read at each call, so these factors are whatever those
            ' members return at that moment, not values fixed here.
            Case 29
                Select Case Units
                    Case 0 'EURO
                        mConvFctr = 1
                    Case 1 'Pound
                        mConvFctr = PoundToEuro
                    Case 2 'USD
                        mConvFctr = USDToEuro
                End Select
            ' Unit 1 follows _metersPerFoot through M3toFt3CFac, and unit 3 follows
            ' _metersPerInch.
            Case 67
                Select Case Units
                    Case 0
                        mConvFctr = 1 'm3
                    Case 1
                        mConvFctr = M3toFt3CFac 'cu ft
                    Case 2
                        mConvFctr = 1.0E-06 'ml
                    Case 3
                        ' 0.0254³ = 1.6387064E-05.
                        mConvFctr = MtoInCFac ^ 3 'cu inches
                End Select
            ' Units 1 and 2 read the same currency members as group 29 at call time.
            Case 68
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = PoundToEuro
                    Case 2
                        mConvFctr = USDToEuro
                    Case 3
                        ' Units 3 to 5 divide the unit 0 to 2 currency factors by
                        ' KgHrtoLbHrCFac, which multiplies them by about 2.2046.
                        mConvFctr = 1 / KgHrtoLbHrCFac
                    Case 4
                        mConvFctr = PoundToEuro / KgHrtoLbHrCFac
                    Case 5
                        mConvFctr = USDToEuro / KgHrtoLbHrCFac
                End Select

            ' As in group 68, the currency members are read at each call, and unit 0 and unit 3
            ' (about 35.3147) do not depend on them.
            Case 69
                Select Case Units
                    Case 0
                        mConvFctr = 1
                    Case 1
                        mConvFctr = PoundToEuro
                    Case 2
                        mConvFctr = USDToEuro
                    Case 3
                        ' Units 3 to 5 divide the unit 0 to 2 currency factors by M3toFt3CFac,
                        ' which multiplies them by about 35.3147.
                        mConvFctr = 1 / M3toFt3CFac
                    Case 4
                        mConvFctr = PoundToEuro / M3toFt3CFac
                    Case 5
                        mConvFctr = USDToEuro / M3toFt3CFac
                End Select

        End Select


        ' The result depends only on the group, the unit, Density (groups 70 and 31) and the
        ' fields and members read at call time. A caller cannot tell an unmatched group or unit
        ' from a real factor of 1.
        Return mConvFctr

    End Function

    ''' <summary>
    ''' The value is _piValue, which is computed once when the instance is created.
    ''' </summary>
    Public ReadOnly Property Pi() As Double
        Get
            Return _piValue
        End Get
    End Property

    ''' <summary>
    ''' Groups 32 and 23 divide by this value.
    ''' </summary>
    Public ReadOnly Property MtoFtCFac() As Double
        Get
            Return _metersPerFoot
        End Get
    End Property

    ''' <summary>
    ''' Group 21 uses this as a factor directly, and group 67 cubes it.
    ''' </summary>
    Public ReadOnly Property MtoInCFac() As Double
        Get
            Return _metersPerInch
        End Get
    End Property

    Public ReadOnly Property M2toFt2CFac() As Double
        Get
            ' Returns 0.09290304, the square of _metersPerFoot.
            Return _metersPerFoot * _metersPerFoot
        End Get
    End Property

    Public ReadOnly Property M3toFt3CFac() As Double
        Get
            ' Returns 0.028316846592, the cube of _metersPerFoot.
            Return _metersPerFoot * _metersPerFoot * _metersPerFoot
        End Get
    End Property

    ''' <summary>
    ''' This returns the kg-per-lb field unchanged. Group 68 divides currency factors by it, which
    ''' scales them by about 2.2046.
    ''' </summary>
    Public ReadOnly Property KgHrtoLbHrCFac() As Double
        Get
            Return _kilogramsPerPound
        End Get
    End Property

    ''' <summary>
    ''' This returns _gallonsPerCubicMeter, the same field that group 8 unit 1 and group 9 unit 1
    ''' read.
    ''' </summary>
    Public ReadOnly Property M3HrtoGPMCFac() As Double
        Get
            Return _gallonsPerCubicMeter
        End Get
    End Property

    ''' <summary>
    ''' This returns the same field that group 2/4 unit 1 and group 61 read. Group 58 uses a rounded
    ''' literal instead.
    ''' </summary>
    Public ReadOnly Property KgM3toLbFt3CFac() As Double
        Get
            Return _poundsPerCubicFoot
        End Get
    End Property

    ''' <summary>
    ''' This returns 3600 × M3toFt3CFac, stored as a separate field rather than computed from
    ''' _metersPerFoot.
    ''' </summary>
    Public ReadOnly Property M3HtoFt3SCFac() As Double
        Get
            Return _cubicFeetPerCubicMeterHour
        End Get
    End Property

    ''' <summary>
    ''' This is the only reader of _cfmPerCubicMeterHour in this class. Groups 5 and 6 use the same
    ''' number as literals, so they do not follow this field.
    ''' </summary>
    Public ReadOnly Property M3HrtoCFMCFac() As Double
        Get
            Return _cfmPerCubicMeterHour
        End Get
    End Property

End Class
