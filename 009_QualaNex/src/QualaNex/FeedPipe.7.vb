' Exposes FeedPipe values kept in the _pipes array, indexed by pipe (intDIndex) and usually by
' split (intSplitIndex), and converts between stored base units and display units through
' _unitConverter factors. Several numeric inputs come in pairs with an is...F flag: storing a
' positive value sets the flag and zero or a negative value clears it, so the flag records whether
' a usable value was entered. Display-unit setters and most option setters raise UpdateValues
' after storing, while the WriteOnly ...Set and ...Calc variants store without raising it. Orifice
' hole geometry is derived read-only from the hole diameter and the pipe bore at the restriction.
Imports App.Resources

Namespace QualaNex
Partial Public Class FeedPipe

#Region "A. Variable Definition"
#End Region

#Region "Properties"

#Region "Pipe Wall Thk"
    ''' <summary>
    ''' Raw stored wall thickness; the setter keeps isPipeWallthkF in step with the value but raises
    ''' no UpdateValues.
    ''' </summary>
    Property PipeWallThkM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return _pipes(intDIndex).pipeWallThkValues(intSplitIndex)
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).pipeWallThkValues(intSplitIndex) = value
            If value > 0 Then
                isPipeWallthkF(intDIndex, intSplitIndex) = True
            Else
                isPipeWallthkF(intDIndex, intSplitIndex) = False
            End If
        End Set
    End Property
    Property isPipeWallthkF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Return _pipes(intDIndex).pipeWallThkSet(intSplitIndex)
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).pipeWallThkSet(intSplitIndex) = value
        End Set
    End Property
#End Region

#Region "Orifice Thickness"
    ''' <summary>
    ''' Display-unit view of OrificeThkM: reads divide and writes multiply by
    ''' SmallDimConversionFactor, so a write followed by a read returns the same number.
    ''' </summary>
    Property OrificeThk(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return OrificeThkM(intDIndex, intSplitIndex) / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal value As Double)
            OrificeThkM(intDIndex, intSplitIndex) = value * _unitConverter.SmallDimConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property
    ''' <summary>
    ''' The getter falls back to the companion split at 3 - intSplitIndex when this split holds 0
    ''' and the companion is positive, which pairs split 1 with split 2. Example: split 1 = 0 and
    ''' split 2 = 0.005 gives 0.005 for split 1.
    ''' </summary>
    Property OrificeThkM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            OrificeThkM = _pipes(intDIndex).orificeThkValues(intSplitIndex)
            If _pipes(intDIndex).orificeThkValues(intSplitIndex) = 0 And _pipes(intDIndex).orificeThkValues(3 - intSplitIndex) > 0 Then
                OrificeThkM = _pipes(intDIndex).orificeThkValues(3 - intSplitIndex)
            End If
        End Get
        Set(ByVal value As Double)
            ' Only this split is written, so a split set to 0 goes on reading the companion's
            ' thickness through the getter.
            _pipes(intDIndex).orificeThkValues(intSplitIndex) = value
            If value > 0 Then
                isOrificeThkF(intDIndex, intSplitIndex) = True
            Else
                isOrificeThkF(intDIndex, intSplitIndex) = False
            End If
        End Set
    End Property
    Property isOrificeThkF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Return _pipes(intDIndex).orificeThkSet(intSplitIndex)
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).orificeThkSet(intSplitIndex) = value
        End Set
    End Property
#End Region


#Region "Properties: Sign Convention Downstream of zero reference"

    ''' <summary>
    ''' Stored in mmHg, but reads return 0 unless isFittingDownstream is set for this split, so the
    ''' stored figure only counts downstream of the zero reference.
    ''' </summary>
    Property DPAfterMmHg(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            If Me.isFittingDownstream(intDIndex, intSplitIndex) Then
                Return _pipes(intDIndex).dpAfterMmHgValues(intSplitIndex)
            Else
                Return 0.0#
            End If
        End Get
        Set(ByVal value As Double)
            ' The setter stores unconditionally, so a value entered while the fitting is upstream
            ' reappears if the flag is turned on later.
            _pipes(intDIndex).dpAfterMmHgValues(intSplitIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' Writes go straight to the field after scaling by IntPDropConversionFactor, but reads pass
    ''' through DPAfterMmHg and so also report 0 when the fitting is not downstream.
    ''' </summary>
    Property DPAfter(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return DPAfterMmHg(intDIndex, intSplitIndex) / _unitConverter.IntPDropConversionFactor
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).dpAfterMmHgValues(intSplitIndex) = value * _unitConverter.IntPDropConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Same downstream-gated mmHg value divided by mmHgtoPsiaCFac.
    ''' </summary>
    ReadOnly Property DPAfterPsia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return DPAfterMmHg(intDIndex, intSplitIndex) / _unitConverter.mmHgtoPsiaCFac
        End Get
    End Property

    Property isFittingDownstream(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Return _pipes(intDIndex).fittingDownstreamValues(intSplitIndex)
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).fittingDownstreamValues(intSplitIndex) = value
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Same storage as isFittingDownstream without raising UpdateValues.
    ''' </summary>
    WriteOnly Property isFittingDownstreamSet(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Set(ByVal value As Boolean)
            _pipes(intDIndex).fittingDownstreamValues(intSplitIndex) = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Hydraulic diameter 4A/P of the hole wrapped on the pipe wall, 0 when HoleHgtIn is not
    ''' positive (which also prevents using a zero periphery). Example: HoleDiaIn 2 and HoleHgtIn
    ''' 2.094 give A = 3.290 and P = 6.431, so 4A/P = 2.046; equal diameter and height give back the
    ''' diameter.
    ''' </summary>
    ReadOnly Property OrificeHydrDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            If Me.HoleHgtIn(intDIndex, intSplitIndex) > 0 Then
                Return 4 * Me.HoleWrapAreaIn2(intDIndex, intSplitIndex) / Me.HoleWrapPeripheryIn(intDIndex, intSplitIndex)
            Else
                Return 0D
            End If
        End Get
    End Property

    ''' <summary>
    ''' Treats the wrapped hole as an ellipse with axes HoleDiaIn and HoleHgtIn and uses the
    ''' perimeter estimate pi times the mean of the two axes.
    ''' </summary>
    ReadOnly Property HoleWrapPeripheryIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return _unitConverter.Pi * (HoleDiaIn(intDIndex, intSplitIndex) + HoleHgtIn(intDIndex, intSplitIndex)) / 2
        End Get
    End Property

    ''' <summary>
    ''' Area of the flat circular hole, pi d squared over 4, without the wrap correction.
    ''' </summary>
    Private ReadOnly Property HoleAreaIn2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return Math.Pow(HoleDiaIn(intDIndex, intSplitIndex), 2) * _unitConverter.Pi / 4
        End Get
    End Property

    ''' <summary>
    ''' Ellipse area pi times diameter times height over 4, matching the periphery estimate above.
    ''' </summary>
    ReadOnly Property HoleWrapAreaIn2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return HoleDiaIn(intDIndex, intSplitIndex) * HoleHgtIn(intDIndex, intSplitIndex) * _unitConverter.Pi / 4
        End Get
    End Property

    ''' <summary>
    ''' Arc length along a bore of diameter ID for a chord equal to the hole diameter: the chord
    ''' subtends 2 asin(d/ID), and radius ID/2 times that angle gives ID times asin(d/ID). Example:
    ''' ID 4, d 2 gives 4 times 0.5236 = 2.094. Math.Asin returns NaN when d exceeds ID.
    ''' </summary>
    Private ReadOnly Property HoleHgtIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            If Me.PipeIDAtRestrictionIn(intDIndex, intSplitIndex) > 0 Then
                Return Me.PipeIDAtRestrictionIn(intDIndex, intSplitIndex) * Math.Asin(HoleDiaIn(intDIndex, intSplitIndex) / Me.PipeIDAtRestrictionIn(intDIndex, intSplitIndex))
            Else
                Return 0D
            End If
        End Get
    End Property

    ''' <summary>
    ''' Per-pipe vapor density stored in kg/m3 with no split index.
    ''' </summary>
    Property VapDensInTowerKgM3(ByVal intDIndex As Short) As Double
        Get
            Return Me._pipes(intDIndex).vapDensInTower
        End Get
        Set(ByVal value As Double)
            Me._pipes(intDIndex).vapDensInTower = value
        End Set
    End Property

    ''' <summary>
    ''' Display-unit view dividing by VapDensityConversionFactor; the setter writes through
    ''' VapDensInTowerKgM3 and then raises UpdateValues.
    ''' </summary>
    Property VapDensInTower(ByVal intDIndex As Short) As Double
        Get
            Return Me._pipes(intDIndex).vapDensInTower / Me._unitConverter.VapDensityConversionFactor
        End Get
        Set(ByVal value As Double)
            VapDensInTowerKgM3(intDIndex) = value * Me._unitConverter.VapDensityConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

#Region "Discharged Coefficient"

    ''' <summary>
    ''' The getter returns the stored coefficient whether it was entered or calculated; the setter
    ''' goes through DischargedCoefficientSet, so an entered value also updates the flag.
    ''' </summary>
    Property DischargedCoefficient(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return _pipes(intDIndex).dischargedCoefficientValues(intSplitIndex)
        End Get
        Set(ByVal value As Double)
            DischargedCoefficientSet(intDIndex, intSplitIndex) = value
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Stores a calculated coefficient without touching isDischargedCoefficientF or raising
    ''' UpdateValues, so a computed value leaves the entered/not-entered state unchanged.
    ''' </summary>
    WriteOnly Property DischargedCoefficientCalc(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Set(ByVal value As Double)
            _pipes(intDIndex).dischargedCoefficientValues(intSplitIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the coefficient and marks it entered when positive; zero or a negative value clears
    ''' the flag.
    ''' </summary>
    WriteOnly Property DischargedCoefficientSet(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Set(ByVal value As Double)
            _pipes(intDIndex).dischargedCoefficientValues(intSplitIndex) = value
            If value > 0 Then
                isDischargedCoefficientF(intDIndex, intSplitIndex) = True
            Else
                isDischargedCoefficientF(intDIndex, intSplitIndex) = False
            End If
        End Set

    End Property

    Property isDischargedCoefficientF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Return _pipes(intDIndex).dischargedCoefficientSet(intSplitIndex)
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).dischargedCoefficientSet(intSplitIndex) = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Plain per-split pressure drop in psia with companion min and max slots below; none of the
    ''' three setters raises UpdateValues.
    ''' </summary>
    Property RestrictionDPPsia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return _pipes(intDIndex).restrictionDPPsiaValues(intSplitIndex)
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).restrictionDPPsiaValues(intSplitIndex) = value
        End Set
    End Property

    Property RestrictionDPPsiaMin(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return _pipes(intDIndex).restrictionDPPsiaMinValues(intSplitIndex)
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).restrictionDPPsiaMinValues(intSplitIndex) = value
        End Set
    End Property

    Property RestrictionDPPsiaMax(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return _pipes(intDIndex).restrictionDPPsiaMaxValues(intSplitIndex)
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).restrictionDPPsiaMaxValues(intSplitIndex) = value
        End Set
    End Property

#Region "Orifice Diameter"
    ''' <summary>
    ''' Display-unit view of OrificeDiaM using HeightConversionFactor; writing here sets
    ''' isOrificeDiaF through OrificeDiaM.
    ''' </summary>
    Property OrificeDia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return OrificeDiaM(intDIndex, intSplitIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal value As Double)
            OrificeDiaM(intDIndex, intSplitIndex) = value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property
    ''' <summary>
    ''' Inch view of the same stored diameter. The setter only writes while isOrificeDiaF is False
    ''' and bypasses the flag, so a calculated diameter never overwrites an entered one and never
    ''' marks itself as entered.
    ''' </summary>
    Property OrificeDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return OrificeDiaM(intDIndex, intSplitIndex) / _unitConverter.MtoInCFac
        End Get
        Set(ByVal value As Double)
            If Me.isOrificeDiaF(intDIndex, intSplitIndex) = False Then
                _pipes(intDIndex).orificeDiaMValues(intSplitIndex) = value * _unitConverter.MtoInCFac
            End If
        End Set
    End Property
    ''' <summary>
    ''' Only a positive stored value is returned; otherwise the getter leaves the Double default, so
    ''' zero or negative storage reads as 0.
    ''' </summary>
    Property OrificeDiaM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            If Me._pipes(intDIndex).orificeDiaMValues(intSplitIndex) > 0 Then
                OrificeDiaM = Me._pipes(intDIndex).orificeDiaMValues(intSplitIndex)
            End If
        End Get
        Set(ByVal value As Double)
            _pipes(intDIndex).orificeDiaMValues(intSplitIndex) = value
            If value > 0 Then
                isOrificeDiaF(intDIndex, intSplitIndex) = True
            Else
                isOrificeDiaF(intDIndex, intSplitIndex) = False
            End If
        End Set
    End Property
    Property isOrificeDiaF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Return _pipes(intDIndex).orificeDiaSet(intSplitIndex)
        End Get
        Set(ByVal value As Boolean)
            _pipes(intDIndex).orificeDiaSet(intSplitIndex) = value
        End Set
    End Property
    ''' <summary>
    ''' Volumetric flow in ft3/s divided by the bore area in ft2, with the diameter converted from
    ''' inches by /12. Example: 100 gpm through 2 in gives 0.2228 ft3/s over 0.02182 ft2, about
    ''' 10.21 ft/s. A zero diameter divides by zero.
    ''' </summary>
    ReadOnly Property OrificeVelocityFtS(ByVal FlowToSectionGpm As Double, ByVal OrificeDiaIn As Double) As Double
        Get
            '1 ft^3 = 7.48052 gal (U.S.)
            Return FlowToSectionGpm / 7.48052 / 60 / (_unitConverter.Pi / 4 * (OrificeDiaIn / 12) ^ 2)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Per-pipe option; isElbowRadiusShort depends on it, so changing it can change that reading.
    ''' </summary>
    Property isPurchasedFittings(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._pipes(intDIndex).purchasedFittings
        End Get
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).purchasedFittings = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Same storage as isPurchasedFittings without raising UpdateValues.
    ''' </summary>
    WriteOnly Property isPurchasedFittingsSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).purchasedFittings = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads False unless isPurchasedFittings is set, although the stored flag is kept and returns
    ''' when purchased fittings are turned back on.
    ''' </summary>
    Property isElbowRadiusShort(ByVal intDIndex As Short) As Boolean
        Get
            If Me.isPurchasedFittings(intDIndex) Then
                Return Me._pipes(intDIndex).elbowRadiusShort
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).elbowRadiusShort = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    WriteOnly Property isElbowRadiusShortSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).elbowRadiusShort = Value
        End Set
    End Property

    Property isElbowOffCenter(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._pipes(intDIndex).elbowOffCenter
        End Get
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).elbowOffCenter = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    WriteOnly Property isElbowOffCenterSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).elbowOffCenter = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter routes through isStraightPipeOffCenterSet and then raises UpdateValues, giving
    ''' the same result as writing the field directly.
    ''' </summary>
    Property isStraightPipeOffCenter(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._pipes(intDIndex).straightPipeOffCenter
        End Get
        Set(ByVal Value As Boolean)
            Me.isStraightPipeOffCenterSet(intDIndex) = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    WriteOnly Property isStraightPipeOffCenterSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).straightPipeOffCenter = Value
        End Set
    End Property

    Property isElbowInsideCL(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._pipes(intDIndex).elbowInsideCL
        End Get
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).elbowInsideCL = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    WriteOnly Property isElbowInsideCLSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).elbowInsideCL = Value
        End Set
    End Property

    Property isLateralOffCL(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._pipes(intDIndex).lateralOffCL
        End Get
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).lateralOffCL = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    WriteOnly Property isLateralOffCLSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).lateralOffCL = Value
        End Set
    End Property

    Property isTPipeOffPositionNear(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._pipes(intDIndex).tPipeOffPositionNear
        End Get
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).tPipeOffPositionNear = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    WriteOnly Property isTPipeOffPositionNearSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).tPipeOffPositionNear = Value
        End Set
    End Property

    ''' <summary>
    ''' This flag and isTroughHWByOthers store without raising UpdateValues, even from their public
    ''' setters.
    ''' </summary>
    Property isTroughConstructionNotes(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._pipes(intDIndex).troughConstructionNotes
        End Get
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).troughConstructionNotes = Value
        End Set
    End Property

    Property isTroughHWByOthers(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._pipes(intDIndex).troughHWByOthers
        End Get
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).troughHWByOthers = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads False for slotted pipes or when the split has no holes. For split 0 a False entry
    ''' still reads True when splits 1 and 2 both have downtubes.
    ''' </summary>
    Property isDowntubesThere(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            If Me.isSlots(intDIndex) = False And intNumOfHolesOrSlots(intDIndex, intSplitIndex) > 0 Then
                isDowntubesThere = _pipes(intDIndex).downtubesValues(intSplitIndex)
                If _pipes(intDIndex).downtubesValues(intSplitIndex) = False And intSplitIndex = 0 Then
                    isDowntubesThere = _pipes(intDIndex).downtubesValues(1) And _pipes(intDIndex).downtubesValues(2)
                End If
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            ' Acts only on a real change, so repeated writes of the same value raise no
            ' UpdateValues. Turning downtubes on first resets the nominal downtube diameter to 0
            ' before storing the flag.
            If _pipes(intDIndex).downtubesValues(intSplitIndex) <> Value Then
                If Value = True Then
                    DowntubesNominalDiaInSet(intDIndex, intSplitIndex) = 0
                End If
                isDowntubesSet(intDIndex, intSplitIndex) = Value
                RaiseEvent UpdateValues()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Split 0 drives splits 1 and 2: True turns both on only when both were off, keeping an
    ''' existing one-sided choice, and False turns both off. Writes to split 1 or 2 affect only
    ''' themselves.
    ''' </summary>
    WriteOnly Property isDowntubesSet(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).downtubesValues(intSplitIndex) = Value
            If intSplitIndex = 0 Then
                If Value = True Then
                    If (Me._pipes(intDIndex).downtubesValues(1) = False And Me._pipes(intDIndex).downtubesValues(2) = False) Then
                        Me._pipes(intDIndex).downtubesValues(1) = True
                        Me._pipes(intDIndex).downtubesValues(2) = True
                    End If
                Else
                    Me._pipes(intDIndex).downtubesValues(1) = False
                    Me._pipes(intDIndex).downtubesValues(2) = False
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' For certain feed pipe types read from strFeedPipeType, combined with isRODesign for one of
    ''' them, the getter returns False whatever is stored; otherwise it returns the stored slots
    ''' flag. isDowntubesThere relies on this reading.
    ''' </summary>
    Property isSlots(ByVal intDIndex As Short) As Boolean
        Get
            If Me.strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(16435) Or Me.strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(5334) Or Me.strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(15280) And Me.isRODesign(intDIndex) Then
                Return False
            Else
                Return Me._pipes(intDIndex).slots
            End If

        End Get
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).slots = Value
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Same storage as isSlots without raising UpdateValues.
    ''' </summary>
    WriteOnly Property isSlotsSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            Me._pipes(intDIndex).slots = Value
        End Set
    End Property


#End Region

End Class
End Namespace
