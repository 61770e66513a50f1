' Works out the tray's floor-panel coverage percentage, which is either a stored user override or
' the lowest coverage among up to six panels. The setter records the override through
' pctCoverageFPSet and then calls PropagateDesignChange. ispctCoverageFPF decides which of the two
' values the getter returns, and it ignores the override for competitor designs.
Imports System.ComponentModel
Imports System.Windows
Imports KGTrayObjects
Imports VelteRio
Imports AlleRio

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Internal Declarations "

    ''' <summary>
    ''' Holds the override. HasCoverage records whether CoverageValue should be used at all.
    ''' </summary>
    Private Structure CoverageState
        Public CoverageValue As Double
        Public HasCoverage As Boolean
    End Structure
#End Region


    '=== Methods invoked by UI ;their host objects need conversion ===================================='

    Public Property pctCoverageFP() As Double
        Get
            ' When an override is active it wins over every panel's own value.
            If Me.ispctCoverageFPF Then
                Return Me._coverageState.CoverageValue
            End If

            ' FirstPanel2 is read whatever _panelCount is. Each later panel counts only when
            ' _panelCount exceeds its position, so with three panels at 80, 75 and 90 the result
            ' is 75.
            Dim lowestCoverage As Double
            lowestCoverage = Me.FirstPanel2.pctCoverageFP
            If Me._panelCount > 1 AndAlso
                lowestCoverage > Me.SecondPanel2.pctCoverageFP Then
                'Requirement was that the lowest available was applied to all
                lowestCoverage = Me.SecondPanel2.pctCoverageFP
            End If

            'Requirement was that the lowest available was applied to all
            If Me._panelCount > 2 AndAlso
                lowestCoverage > Me.ThirdPanel2.pctCoverageFP Then
                lowestCoverage = Me.ThirdPanel2.pctCoverageFP
            End If
            If Me._panelCount > 3 AndAlso
                lowestCoverage > Me.FourthPanel2.pctCoverageFP Then
                lowestCoverage = Me.FourthPanel2.pctCoverageFP
            End If
            If Me._panelCount > 4 AndAlso
                lowestCoverage > Me.FifthPanel2.pctCoverageFP Then
                lowestCoverage = Me.FifthPanel2.pctCoverageFP
            End If

            'Requirement was that the lowest available was applied to all
            If _panelCount > 5 AndAlso
                lowestCoverage > Me.SixthPanel2.pctCoverageFP Then
                lowestCoverage = Me.SixthPanel2.pctCoverageFP
            End If
            Return lowestCoverage

        End Get

        Set(ByVal Value As Double)
            'THIS ACCOUNTS FOR USER INPUT OVERRIDES OF PRESELECTED RATIOS
            Me.pctCoverageFPSet = Value
            ' The override is stored before the change is propagated.
            PropagateDesignChange(6, 1, False, False)
        End Set
    End Property

    Public WriteOnly Property pctCoverageFPSet() As Double
        Set(ByVal value As Double)
            Me._coverageState.CoverageValue = value


            ' A zero or negative value switches the override off, but the value itself stays
            ' stored. The getter then falls back to the panel minimum.
            If value > 0 Then
                Me._coverageState.HasCoverage = True
            Else : Me._coverageState.HasCoverage = False
            End If
        End Set
    End Property

    Public ReadOnly Property ispctCoverageFPF() As Boolean
        Get
            ' A competitor design never uses the override, even when one is stored.
            If Me.isCompetitorDesign = True Then Return False
            Return _coverageState.HasCoverage
        End Get
    End Property

#Region "Declarations - Changes to TrayPartCode"

    ''' <summary>
    ''' Three parameterless delegate types, declared without events in this file.
    ''' </summary>
    Public Delegate Sub DesignUpdateEventHandler()
    Public Delegate Sub SelectLoadingEventHandler()
    Public Delegate Sub SetSelectedZoneEventHandler()

#End Region


End Class
End Namespace
