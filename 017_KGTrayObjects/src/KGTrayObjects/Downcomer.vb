' Models one downcomer: it stores the dimensions a user enters and derives the rest from tower
' diameter, layout type (intType) and tray-kind flags. Most inputs are a ValFieldPair whose bFld
' marks an entered value. Getters return that value when it is flagged and otherwise fall back
' through derived formulas, fixed defaults, or values stored by the Set... write-only properties,
' many of which skip the write when a value was entered. Values live in metres; wrapper properties
' convert through objUCV, and display-unit setters raise update events for listeners. intType, the
' tray flags and tower diameter should be set before derived values are read.
Option Strict On
Option Explicit On

Namespace KGTrayObjects
Public Class Downcomer
#Region " Events "
    ''' <summary>
    ''' Raised by display-unit setters after a geometry input changes, so listeners can recompute.
    ''' TopWdt, BtmWdt and ReceiveWdt skip it when intType is 4 or 6.
    ''' </summary>
    Public Event TrayGeomUpdate()
    ''' <summary>
    ''' The metre-level setters raise these value events with the new metre value. Their
    ''' display-unit wrappers then also raise TrayGeomUpdate or EscAreaUpdate, so one edit through a
    ''' wrapper can raise two events, the specific one first.
    ''' </summary>
    Public Event WeirHtUpdate(ByVal WeirHtVal As Double)
    ''' <summary>
    ''' Raised only when a positive clearance is stored through ClearanceM.
    ''' </summary>
    Public Event ClearanceUpdate(ByVal ClrVal As Double)
    ''' <summary>
    ''' Carries the value stored by DcmEscVelocMS, despite the parameter name, and is raised only
    ''' for positive velocities.
    ''' </summary>
    Public Event VelocityUDUpdate(ByVal ClrVal As Double)
    Public Event InlWeirHtUpdate(ByVal HtVal As Double)
    Public Event RadiusUpdate(ByVal RadVal As Double)
    ''' <summary>
    ''' Raised when a top weir length or a top-weir blocking percentage is stored, since either one
    ''' fixes the other through TopChordLgtM.
    ''' </summary>
    Public Event WeirLgtUpdate()
    Public Event DCLgtUpdate(ByVal HtVal As Double)
    ''' <summary>
    ''' Raised by setters of quantities that feed the escape area: clearance, weir height, bottom
    ''' effective chord, bottom blocking, velocity, Nye insert height and net length.
    ''' </summary>
    Public Event EscAreaUpdate()
    ''' <summary>
    ''' Raised by the intSFType setter; SetintSFType and DeleteDesignParameters change the SF type
    ''' without raising it.
    ''' </summary>
    Public Event SFTypeUpdate()
#End Region
#Region " Objects "
    ''' <summary>
    ''' Unit converter. Metres are obtained by multiplying a foot or inch value by MtoFtCFac or
    ''' MtoInCFac, and a display value by LengthConversionFactor, HeightConversionFactor,
    ''' AreaConversionFactor and the like; the reverse conversions divide by the same factor.
    ''' </summary>
    Private objUCV As New VelteRio.UConv
    ''' <summary>
    ''' Geometry helper whose segment, chord and circle functions receive metre values here. Several
    ''' results below are formed as the difference of two segment calls taken at a near and a far
    ''' distance.
    ''' </summary>
    Private objTF As New AlleRio.TrayFunc
#End Region
#Region " Tray Geometry "
    ''' <summary>
    ''' When False the downcomer is treated as boxed, so BoxLgtM and ChordalLossM drive lengths and
    ''' areas. isNoBoxx ignores this field for intType 1, and DeleteDesignParameters sets it back to
    ''' True.
    ''' </summary>
    Private m_bNoBoxx As Boolean
    ''' <summary>
    ''' Layout code that the geometry branches test against the values 1 to 6. Reading or writing it
    ''' through intType raises no event.
    ''' </summary>
    Private m_intType As Short
    ''' <summary>
    ''' Tower diameter in metres, written only through TwrDiaM. Segment and chord calculations scale
    ''' with it, as do the 20% default top width, the diverging-pan spacing and the calculated chord
    ''' count.
    ''' </summary>
    Private m_dblTwrDia As Double
    Private m_dblManholeDia As Double
    Private m_dblRingWdt As Double
    ''' <summary>
    ''' Envelope width in metres. When positive it shrinks the diameter used for no-box net areas
    ''' through EnvelopeDiaM, and it takes the place of the gap width in GapOrEnvelopeWdtM.
    ''' </summary>
    Private m_dblEnvelopeWdt As Double
    Private m_dblSPDistBelow As Double
    ''' <summary>
    ''' Each ValFieldPair pairs a stored metre value with bFld, which is True when the user entered
    ''' the value. A positive value passed to the metre setter sets bFld; zero or less clears it.
    ''' </summary>
    Private m_valTopWdt As ValFieldPair
    ''' <summary>
    ''' Flat-form top width. When its flag is set it takes precedence and TopWdtM is converted from
    ''' it. Entering either top-width form clears the other form's flag, so at most one of them is
    ''' flagged.
    ''' </summary>
    Private m_valTopFltWdt As ValFieldPair
    Private m_valKBack As ValFieldPair
    Private m_valBtmWdt As ValFieldPair
    Private m_valBtmFltWdt As ValFieldPair
    ''' <summary>
    ''' Marks a bottom width stored by BtmWdtFtSet. BtmWdtM then returns m_valBtmWdt.val even though
    ''' bFld is False, so a saved value behaves like an entered one without blocking later saves.
    ''' </summary>
    Private m_bBtmWdtSet As Boolean
    Private m_dblTopOffcCtoCDist As Double
    Private m_dblOffcOffsetToW As Double
    Private m_valChordalLoss As ValFieldPair
    Private m_valTopWeirLgt As ValFieldPair
    Private m_valPctBlTopWeir As ValFieldPair
    Private m_valRad As ValFieldPair
    Private m_valReceiveWdt As ValFieldPair
    Private m_valSFrRecWdt As ValFieldPair
    Private m_valCalcdClr As ValFieldPair
    Private m_valBtmEChLgt As ValFieldPair
    ''' <summary>
    ''' Saved-value flags for the bottom effective chord length and the top weir length, set by
    ''' BtmEfChordLgtFt and SetTopWeirLgt. Their getters prefer the stored value when either this
    ''' flag or bFld is True.
    ''' </summary>
    Private m_bBtmCLLgtSet As Boolean
    Private m_bTopWeirLgtSet As Boolean
    Private m_valPctBlBtmChord As ValFieldPair
    Private m_valWeirHt As ValFieldPair
    'SEAL PANS
    Private m_valSPWeirHt As ValFieldPair
    ''' <summary>
    ''' Seal pan dam height. It is unflagged by isSealPanDamSet False and cleared by
    ''' DeleteDesignParameters.
    ''' </summary>
    Private m_valSPDHeight As ValFieldPair
    ''' <summary>
    ''' Seal pan vertical and horizontal clearances. When not entered, each takes a default derived
    ''' from the downcomer clearance.
    ''' </summary>
    Private m_valSPCEV As ValFieldPair
    Private m_valSPCEH As ValFieldPair
    ''' <summary>
    ''' Seal pan spacing, bottom width, submerged length and total open length follow the same
    ''' entered-or-default pattern in their properties.
    ''' </summary>
    Private m_valSPS As ValFieldPair
    Private m_valSPWdtBtm As ValFieldPair
    Private m_valSPLSub As ValFieldPair
    Private m_valSPOpenL As ValFieldPair
    ''' <summary>
    ''' Diverging pan width and length are plain metre values with no entered flag.
    ''' </summary>
    Private m_dblDivergingPanWdt As Double
    Private m_dblDivergingPanLgt As Double
    Private m_valDivergingPanOCDistance As ValFieldPair
    ''' <summary>
    ''' The dam and diverging flags take effect only through isSealPanDam and isDivergingPan, which
    ''' also require isSealPan.
    ''' </summary>
    Private m_bSPDamSet As Boolean
    Private m_bDivSPSet As Boolean
    Private m_dblHtOverSPLipCurrent As Double
    Private m_strTrayAbove As String = ""
    '   COMMON
    Private m_valInlWeirHt As ValFieldPair
    Private m_valSmpDepth As ValFieldPair
    Private m_valClearance As ValFieldPair
    Private m_valFWClr As ValFieldPair
    ''' <summary>
    ''' Saved-value flag for the front-wall clearance. With it or bFld set, FWClearanceM returns the
    ''' stored clearance, and FWAreaM2 is computed from that clearance instead of read from
    ''' m_dblFWAreaSaved.
    ''' </summary>
    Private m_bFWClrSet As Boolean
    ''' <summary>
    ''' Front-wall area used when no clearance is entered or saved. FWAreaM2 stores zero for
    ''' non-positive input.
    ''' </summary>
    Private m_dblFWAreaSaved As Double
    Private m_valGWdt As ValFieldPair
    Private m_valGLgt As ValFieldPair
    Private m_valGArea As ValFieldPair
    ''' <summary>
    ''' Saved-value flag for the gap area, set by SetGapAreaM2. GapAreaM2 uses it only after an
    ''' entered area and an entered gap width.
    ''' </summary>
    Private m_bGAreaSet As Boolean
    Private m_bGWsetGood As Boolean
    Private m_bCLHolesLow As Boolean
    Private m_bCLHolesHigh As Boolean
    Private m_bMetDefaultUnits As Boolean
    Private m_valCentHoleDia As ValFieldPair
    Private m_bCenterHoleDia19Mm As Boolean
    Private m_bCenterHoleDia13Mm As Boolean
    ''' <summary>
    ''' Reference clearance in inches. ClearanceM falls back to it when no positive clearance is
    ''' stored, and setting ClearanceM to zero also zeroes it.
    ''' </summary>
    Private m_dblRefClrIn As Double
    ''' <summary>
    ''' Straight length, defaulting to 0.16 m when not entered.
    ''' </summary>
    Private m_valStraightLgt As ValFieldPair
    ''' <summary>
    ''' Entered net downcomer length above. When flagged it also stands in for the length below.
    ''' </summary>
    Private m_valDCLgtAbove As ValFieldPair
    ''' <summary>
    ''' Tray spacings are kept in inches and converted to metres by SpacingAboveM and SpacingBelowM.
    ''' </summary>
    Private m_dblSpacingAboveIn As Double
    Private m_dblSpacingBelowIn As Double
    ''' <summary>
    ''' Nye flag. It zeroes radius, sump depth and inlet weir height, and routes receive width and
    ''' plate height through the Nye insert values.
    ''' </summary>
    Private m_bNyeTrays As Boolean
    Private m_valNIHeight As ValFieldPair
    Private m_valNIWidth As ValFieldPair
    ''' <summary>
    ''' Escape velocity, an alternative entry to clearance: entering one clears the other's flag.
    ''' </summary>
    Private m_valVeloc As ValFieldPair
    ''' <summary>
    ''' Explicit chord count, used while m_bNumberOfChordsSet is True; otherwise intNumberOfChords
    ''' calls CalcNumberOfChords.
    ''' </summary>
    Private m_intNumberOfChords As Short
    Private m_intNumberOfPanOpenings As Short
    Private m_intSPLocationID As Short
    Private m_bNumberOfChordsSet As Boolean
    Private m_intNumberOfNotches As Short
    ''' <summary>
    ''' Notch count supplied from outside through intNoOfNotchesCalc. intNumberOfNotches falls back
    ''' to it when a notched weir has no entered count.
    ''' </summary>
    Private m_intNoOfNotchesCalc As Short
    Private m_bNumberOfNotchesSet As Boolean
    ''' <summary>
    ''' Notched-weir switch; intNumberOfNotches returns 0 while it is False.
    ''' </summary>
    Private m_bNotchedWeir As Boolean
    Private m_bSFrTrays As Boolean
    Private m_bProValveTrays As Boolean
    ''' <summary>
    ''' SF type code. intSFType ignores it unless m_bSFrTrays is True and m_bSFTypeSet marks it as
    ''' assigned.
    ''' </summary>
    Private m_intSFType As Short
    Private m_bSFTypeSet As Boolean
    Private m_bIsPlateInDC As Boolean 'tray panel in downcomer
    Private m_bPrecalcd As Boolean
    Private m_bBubbleCaps As Boolean
    ''' <summary>
    ''' Tray-kind flags set by the owner. Kittel and disc-and-donut switch chord and area formulas
    ''' to circle or polygon forms, and baffle trays relax the top-width and kick-back limits.
    ''' </summary>
    Private m_bKittel As Boolean
    Private m_bDiscAndDonut As Boolean
    Private m_bBaffle As Boolean
    Private m_bIsSealPan As Boolean
    Private m_bStraightBar As Boolean
    ''' <summary>
    ''' Nominal bubble-cap size in inches, read only by WeirHtM to pick a default weir height.
    ''' </summary>
    Private m_dblNominalCapSizeIn As Double
    Private m_dblMinBtmAreaSFFt2 As Double
    Private m_dblHoleOffset As Double
    ''' <summary>
    ''' Support pipe diameter. For non-type-1 Kittel and disc-and-donut layouts it is subtracted as
    ''' a circle from the net areas.
    ''' </summary>
    Private m_valSupportPipeDia As ValFieldPair
    Private m_valTopNetArea As ValFieldPair
    Private m_valTopGrossArea As ValFieldPair
    Private m_bTopGrossAreaSet As Boolean
    ''' <summary>
    ''' Bottom net area; m_bBtmAreaSet marks a value saved through SetBtmAreaM2.
    ''' </summary>
    Private m_valBtmArea As ValFieldPair
    Private m_bBtmAreaSet As Boolean
    ''' <summary>
    ''' Entered opening area; without it OpeningAreaM2 uses the calculated square-foot area.
    ''' </summary>
    Private m_valOpArea As ValFieldPair
    ''' <summary>
    ''' Calculated opening area in square feet, converted to square metres by OpeningAreaM2 when no
    ''' area is entered.
    ''' </summary>
    Private m_dblOpAreaCalcFt2 As Double
    ''' <summary>
    ''' Curtain area. When not entered it is derived from spacing, weir height, truss depth and top
    ''' weir length.
    ''' </summary>
    Private m_valCrtnArea As ValFieldPair
    Private m_valTBDepth As ValFieldPair
    Private m_valEscArea As ValFieldPair
    Private m_dblLiqRateGPM As Double 'Design LIQ RATE IN GAL/Min
    Private m_dblOrificeAreaFt2 As Double 'SQ FT
    Private m_dblRequiredOrificeAreaFt2 As Double 'SQ FT
    ''' <summary>
    ''' Clamping bar width in metres. BtmExtraAreaForStraightBarsM2 subtracts it twice, together
    ''' with HoleOffsetM, from the chord length.
    ''' </summary>
    Private m_dblClampingBarWdt As Double
    ''' <summary>
    ''' Plate height, honoured only when a plate sits in the downcomer.
    ''' </summary>
    Private m_valPlateHgt As ValFieldPair
    Private m_bPlateHgtSet As Boolean
    ''' <summary>
    ''' Number of centreline holes, kept as a Double and multiplied by the hole area in
    ''' CLHolesAreaM2.
    ''' </summary>
    Private m_dblNoOfCLHoles As Double
    Private m_bNoOfCLHolesSet As Boolean
    ''' <summary>
    ''' Distance passed as the third argument to the objTF segment functions; it stays 0 until
    ''' WallDistanceM is set.
    ''' </summary>
    Private m_dblWallDistance As Double
    Private m_bAntiJumpBaffles As Boolean
#End Region
    ''' <summary>
    ''' Clears the saved-value flags so that a new object derives its values rather than using
    ''' stored ones. The other fields start at their type defaults of 0 or False.
    ''' </summary>
    Public Sub New()
        m_valSFrRecWdt.bFld = False
        m_bSFTypeSet = False
        m_bBtmCLLgtSet = False
        m_bTopWeirLgtSet = False
        m_bBtmWdtSet = False
        m_bIsPlateInDC = False
        m_bTopGrossAreaSet = False
        m_bBtmAreaSet = False
        m_bGAreaSet = False
    End Sub
#Region "Properties"
    ''' <summary>
    ''' Setting the type raises no event of its own, although strDCName, isNoBoxx and most geometry
    ''' branches read it.
    ''' </summary>
    Public Property intType() As Short
        Get
            intType = m_intType
        End Get
        Set(ByVal Value As Short)
            m_intType = Value
        End Set
    End Property
    ''' <summary>
    ''' Picks the display name by looking up modKG.KGStr1 with a fixed index per type. Types 3 and 4
    ''' share one index, and types outside 1 to 4 use a fourth.
    ''' </summary>
    Public ReadOnly Property strDCName() As String
        Get
            Select Case intType
                Case 1
                    strDCName = modKG.KGStr1(510)
                Case 2
                    strDCName = modKG.KGStr1(2880)
                Case 3, 4
                    strDCName = modKG.KGStr1(5002)
                Case Else
                    strDCName = modKG.KGStr1(5014)
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Returns the point-form top width. When the flat width was entered, it is converted through
    ''' objTF using the chord count: SideWidthToPoints with the tower diameter for type 1,
    ''' WidthToPoints otherwise. Otherwise the stored point value is returned, whether or not it was
    ''' entered.
    ''' </summary>
    Public Property TopWdtM() As Double
        Get
            If isTopWdtFlatF Then
                If (intType = 1) Then
                    TopWdtM = objTF.SideWidthToPoints(m_valTopFltWdt.val, m_dblTwrDia, intNumberOfChords)
                Else
                    TopWdtM = objTF.WidthToPoints(m_valTopFltWdt.val, intNumberOfChords)
                End If
            Else
                TopWdtM = m_valTopWdt.val
            End If
        End Get
        Set(ByVal Value As Double)
            ' A positive value marks the point width as entered and drops the flat-width flag.
            ' Zero or less only unflags it, leaving the value in the field.
            m_valTopWdt.val = Value
            If Value > 0 Then
                m_valTopWdt.bFld = True
                m_valTopFltWdt.bFld = False
            Else
                m_valTopWdt.bFld = False 'not initialized
            End If
        End Set
    End Property
    Public ReadOnly Property TopWdtFt() As Double
        Get
            TopWdtFt = TopWdtM / objUCV.MtoFtCFac
        End Get
    End Property
    ''' <summary>
    ''' Converts the metre top width to inches. The setter stores a saved inch value converted to
    ''' metres, leaves bFld False, and skips the write when a width was entered.
    ''' </summary>
    Public Property TopWdtIn() As Double
        Get
            TopWdtIn = TopWdtM / objUCV.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            If Not m_valTopWdt.bFld Then
                m_valTopWdt.val = Value * objUCV.MtoInCFac
            End If
        End Set
    End Property
    Public Property TopWdt() As Double
        Get
            TopWdt = TopWdtM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            TopWdtM = Value * objUCV.LengthConversionFactor
            ' For baffle and Kittel trays, a non-positive width or one reaching the tower diameter
            ' resets to the full diameter, unflagged. For other trays the limit is half the
            ' diameter and the fallback is 20% of it: a 2 m tower with 1.2 m entered ends with 0.4
            ' m, unflagged.
            If (m_bBaffle Or m_bKittel) Then
                If Value <= 0 Or m_valTopWdt.val >= m_dblTwrDia Then
                    m_valTopWdt.val = m_dblTwrDia
                    m_valTopWdt.bFld = False 'not entered yet
                End If
            ElseIf Value <= 0 Or m_valTopWdt.val >= m_dblTwrDia / 2 Then
                m_valTopWdt.val = m_dblTwrDia * 0.2
                m_valTopWdt.bFld = False 'not entered yet
            End If
            If Not (m_intType = 4) And Not (m_intType = 6) Then
                RaiseEvent TrayGeomUpdate()
            End If
        End Set
    End Property
    Public ReadOnly Property isTopWdtF() As Boolean
        Get
            isTopWdtF = m_valTopWdt.bFld
        End Get
    End Property
    ''' <summary>
    ''' Display wrapper for the flat top width. After storing it, a non-positive value or one
    ''' reaching the tower diameter resets the point-width field to the tower diameter and unflags
    ''' it.
    ''' </summary>
    Public Property TopWdtFlat() As Double
        Get
            TopWdtFlat = TopWdtFlatM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            TopWdtFlatM = Value * objUCV.LengthConversionFactor
            If Value <= 0 Or m_valTopFltWdt.val >= m_dblTwrDia Then
                m_valTopWdt.val = m_dblTwrDia
                m_valTopWdt.bFld = False 'not entered yet
            End If
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Returns the flat-form top width: the entered flat value, or else the point width converted
    ''' with SideWidthToFlats for type 1 or WidthToFlats otherwise. TopWdtM reads the flat field
    ''' only when it is flagged, so the two getters cannot call each other in a loop.
    ''' </summary>
    Public Property TopWdtFlatM() As Double
        Get
            If (isTopWdtFlatF) Then
                TopWdtFlatM = m_valTopFltWdt.val
            ElseIf (intType = 1) Then
                TopWdtFlatM = objTF.SideWidthToFlats(m_valTopWdt.val, m_dblTwrDia, intNumberOfChords)
            Else
                TopWdtFlatM = objTF.WidthToFlats(m_valTopWdt.val, intNumberOfChords)
            End If
        End Get
        Set(ByVal Value As Double)
            m_valTopFltWdt.val = Value
            If Value > 0 Then
                m_valTopFltWdt.bFld = True
                m_valTopWdt.bFld = False
            Else
                m_valTopFltWdt.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property isTopWdtFlatF() As Boolean
        Get
            isTopWdtFlatF = m_valTopFltWdt.bFld
        End Get
    End Property
    ''' <summary>
    ''' Display wrapper. Unless the tray is a baffle tray, a stored kick-back reaching the point top
    ''' width is discarded as not entered.
    ''' </summary>
    Public Property KickBack() As Double
        Get
            KickBack = KickBackM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            KickBackM = Value * objUCV.LengthConversionFactor
            If Not m_bBaffle And m_valKBack.val >= TopWdtM Then
                m_valKBack.val = 0 'not entered yet
                m_valKBack.bFld = False
            End If
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Kick-back is the width lost from top to bottom. It is the stored value when entered or for
    ''' baffle trays. Otherwise it is top minus bottom width, in flat form if the flat top width was
    ''' entered and in point form if not.
    ''' </summary>
    Public Property KickBackM() As Double
        Get
            Dim kb As Double
            If (m_valKBack.bFld Or m_bBaffle) Then
                kb = m_valKBack.val
            Else
                If isTopWdtFlatF Then
                    kb = TopWdtFlatM - BtmWdtFlatM
                Else
                    kb = TopWdtM - BtmWdtM
                End If
                ' Non-type-1 layouts halve the difference: top 0.6 m and bottom 0.5 m give 0.05 m,
                ' where type 1 keeps 0.1 m. BtmWdtM reads KickBackM only when it is entered, so
                ' this derivation does not recurse.
                If (m_intType <> 1) Then
                    kb = kb * 0.5
                End If
            End If
            KickBackM = kb
        End Get
        Set(ByVal Value As Double)
            ' Entering a kick-back clears the entered bottom width, so BtmWdtM is then derived
            ' from top width minus kick-back.
            If Value > 0 Then
                m_valKBack.val = Value
                m_valKBack.bFld = True
                m_valBtmWdt.bFld = False
            Else
                m_valKBack.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property KickBackFt() As Double
        Get
            KickBackFt = KickBackM / objUCV.MtoFtCFac
        End Get
    End Property
    ''' <summary>
    ''' The setter stores a saved inch value only when no kick-back was entered, and does not flag
    ''' it. KickBackM therefore ignores it unless the tray is a baffle tray or the flag gets set
    ''' elsewhere.
    ''' </summary>
    Public Property KickBackIn() As Double
        Get
            KickBackIn = KickBackM / objUCV.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            If Not m_valKBack.bFld Then
                m_valKBack.val = Value * objUCV.MtoInCFac
            End If
        End Set
    End Property
    ''' <summary>
    ''' Unlike KickBackIn, these optional setters store and flag the value unconditionally,
    ''' including zero or negative values, and leave the bottom-width flag untouched.
    ''' </summary>
    Public WriteOnly Property KickBackOptIn() As Double
        Set(ByVal Value As Double)
            m_valKBack.val = Value * objUCV.MtoInCFac
            m_valKBack.bFld = True
        End Set
    End Property
    Public WriteOnly Property KickBackOptM() As Double
        Set(ByVal Value As Double)
            m_valKBack.val = Value
            m_valKBack.bFld = True
        End Set
    End Property
    Public ReadOnly Property isKickBackF() As Boolean
        Get
            isKickBackF = m_valKBack.bFld
        End Get
    End Property
    ''' <summary>
    ''' Bottom width is resolved in priority order: an entered or saved point width; an entered flat
    ''' width converted to points; top width minus kick-back; fixed reductions for Nye trays; and
    ''' finally the top width itself. Kick-back is taken once for type 1 and twice otherwise, using
    ''' the flat forms if the flat top was entered.
    ''' </summary>
    Public Property BtmWdtM() As Double
        Get
            If m_valBtmWdt.bFld Or m_bBtmWdtSet Then
                BtmWdtM = m_valBtmWdt.val
            ElseIf isBtmWdtFlatF Then
                If (intType = 1) Then
                    BtmWdtM = objTF.SideWidthToPoints(m_valBtmFltWdt.val, m_dblTwrDia, intNumberOfChords)
                Else
                    BtmWdtM = objTF.WidthToPoints(m_valBtmFltWdt.val, intNumberOfChords)
                End If
            ElseIf isKickBackF Then
                If (m_intType = 1) Then
                    If isTopWdtFlatF Then
                        BtmWdtM = objTF.SideWidthToPoints(m_valTopFltWdt.val - KickBackM, m_dblTwrDia, intNumberOfChords)
                    Else
                        BtmWdtM = TopWdtM - KickBackM
                    End If
                ElseIf isTopWdtFlatF Then
                    BtmWdtM = objTF.WidthToPoints(m_valTopFltWdt.val - (2 * KickBackM), intNumberOfChords)
                Else
                    ' For example, type 2 with a 0.6 m top and a 0.05 m kick-back entered gives
                    ' 0.6 − 0.1 = 0.5 m.
                    BtmWdtM = TopWdtM - (2 * KickBackM)
                End If
            ElseIf m_bNyeTrays Then
                If m_intType = 1 Then
                    BtmWdtM = TopWdtM - 0.018
                Else
                    BtmWdtM = TopWdtM - 0.036
                End If
            Else
                BtmWdtM = TopWdtM
            End If
        End Get
        Set(ByVal Value As Double)
            ' A positive bottom width becomes the entered dimension and clears the kick-back and
            ' flat-bottom flags, so those are derived from it. Zero also drops the saved-width
            ' flag.
            m_valBtmWdt.val = Value
            If Value > 0 Then
                m_valBtmWdt.bFld = True
                m_valKBack.bFld = False 'not defined yet
                m_valBtmFltWdt.bFld = False 'not defined yet
            Else
                m_valBtmWdt.bFld = False 'not defined yet
                m_bBtmWdtSet = False
            End If
        End Set
    End Property
    Public ReadOnly Property BtmWdtFt() As Double
        Get
            BtmWdtFt = BtmWdtM / objUCV.MtoFtCFac
        End Get
    End Property
    Public ReadOnly Property BtmWdtIn() As Double
        Get
            BtmWdtIn = BtmWdtM / objUCV.MtoInCFac
        End Get
    End Property
    ''' <summary>
    ''' After storing, a bottom width wider than the point top width is discarded unless the tray is
    ''' Kittel, which leaves BtmWdtM to derive the width.
    ''' </summary>
    Public Property BtmWdt() As Double
        Get
            BtmWdt = BtmWdtM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            BtmWdtM = Value * objUCV.LengthConversionFactor
            If m_valBtmWdt.val > TopWdtM And Not m_bKittel Then
                m_valBtmWdt.val = 0 'Not defined yet
                m_valBtmWdt.bFld = False 'Not defined yet
                m_bBtmWdtSet = False
            End If
            If Not (m_intType = 4) And Not (m_intType = 6) Then
                RaiseEvent TrayGeomUpdate()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stores a saved width given in feet, but only when neither bottom width nor kick-back was
    ''' entered. Zero just clears the saved flag and keeps the old value in the field.
    ''' </summary>
    Public WriteOnly Property BtmWdtFtSet() As Double
        Set(ByVal Value As Double)
            If Value = 0 Then
                m_bBtmWdtSet = False
            ElseIf Not m_valBtmWdt.bFld And Not m_valKBack.bFld Then
                m_valBtmWdt.val = Value * objUCV.MtoFtCFac
                m_bBtmWdtSet = True
            End If
        End Set
    End Property
    Public ReadOnly Property isBtmWdtF() As Boolean
        Get
            isBtmWdtF = m_valBtmWdt.bFld
        End Get
    End Property
    Public Property BtmWdtFlat() As Double
        Get
            BtmWdtFlat = BtmWdtFlatM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            BtmWdtFlatM = Value * objUCV.LengthConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Flat-form bottom width, resolved like BtmWdtM: an entered flat value, an entered point width
    ''' converted, flat top minus kick-back (once for type 1, twice otherwise), or else the flat top
    ''' width. A saved point width from m_bBtmWdtSet is not considered here.
    ''' </summary>
    Public Property BtmWdtFlatM() As Double
        Get
            If m_valBtmFltWdt.bFld Then
                BtmWdtFlatM = m_valBtmFltWdt.val
            ElseIf m_valBtmWdt.bFld Then
                If (intType = 1) Then
                    BtmWdtFlatM = objTF.SideWidthToFlats(m_valBtmWdt.val, m_dblTwrDia, intNumberOfChords)
                Else
                    BtmWdtFlatM = objTF.WidthToFlats(m_valBtmWdt.val, intNumberOfChords)
                End If
            ElseIf isKickBackF Then
                If (m_intType = 1) Then
                    BtmWdtFlatM = TopWdtFlatM - KickBackM
                Else
                    BtmWdtFlatM = TopWdtFlatM - (2 * KickBackM)
                End If
            Else
                BtmWdtFlatM = TopWdtFlatM
            End If
        End Get
        Set(ByVal Value As Double)
            ' Entering a flat bottom width clears the kick-back and point-bottom flags. Zero
            ' clears its own flag and the saved-width flag.
            m_valBtmFltWdt.val = Value
            If Value > 0 Then
                m_valBtmFltWdt.bFld = True
                m_valKBack.bFld = False
                m_valBtmWdt.bFld = False
            Else
                m_valBtmFltWdt.bFld = False
                m_bBtmWdtSet = False
            End If
        End Set
    End Property
    Public ReadOnly Property isBtmWdtFlatF() As Boolean
        Get
            isBtmWdtFlatF = m_valBtmFltWdt.bFld
        End Get
    End Property
    ''' <summary>
    ''' Returns half the diameter for type 2 and 0 for type 1, whose case is empty and leaves the
    ''' default. Other types get TopOffcCtoWDistM, which is half the diameter minus
    ''' TopOffcCtoCDistM.
    ''' </summary>
    Public ReadOnly Property TopCtoWDistM() As Double
        Get
            Select Case m_intType
                Case 2
                    TopCtoWDistM = m_dblTwrDia / 2.0#
                Case 1
                Case Else
                    TopCtoWDistM = TopOffcCtoWDistM
            End Select
        End Get
    End Property
    Public ReadOnly Property TopCtoWDistFt() As Double
        Get
            TopCtoWDistFt = TopCtoWDistM / objUCV.MtoFtCFac
        End Get
    End Property
    ''' <summary>
    ''' Same as the top value, but for the Case Else types it is shifted by OffcOffsetToWM: a 4 m
    ''' diameter, a 1 m centre offset and a 0.05 m OffcOffsetToW give 0.95 m.
    ''' </summary>
    Public ReadOnly Property BtmCtoWDistM() As Double
        Get
            Select Case m_intType
                Case 2
                    BtmCtoWDistM = m_dblTwrDia / 2.0#
                Case 1
                Case Else
                    BtmCtoWDistM = TopOffcCtoWDistM - OffcOffsetToWM
            End Select
        End Get
    End Property
    Public ReadOnly Property BtmCtoWDistFt() As Double
        Get
            BtmCtoWDistFt = BtmCtoWDistM / objUCV.MtoFtCFac
        End Get
    End Property
    ''' <summary>
    ''' Edge distance of the top opening: 0 for type 1; for type 2, the diameter less the width
    ''' split evenly; otherwise the centre distance less half the width. For example, TopCtoWDistM
    ''' 1.0 m and a 0.5 m top width give 0.75 m.
    ''' </summary>
    Public ReadOnly Property TopEtoWDistM() As Double
        Get
            Select Case m_intType
                Case 1
                    TopEtoWDistM = 0.0#
                Case 2
                    TopEtoWDistM = (m_dblTwrDia - TopWdtM) / 2
                Case Else
                    TopEtoWDistM = TopCtoWDistM - (TopWdtM / 2.0#)
            End Select
        End Get
    End Property
    Public ReadOnly Property TopEtoWDistFt() As Double
        Get
            TopEtoWDistFt = TopEtoWDistM / objUCV.MtoFtCFac
        End Get
    End Property
    ''' <summary>
    ''' Bottom edge distance follows the same pattern, using BtmWdtM and BtmCtoWDistM.
    ''' </summary>
    Public ReadOnly Property BtmEtoWDistM() As Double
        Get
            Select Case m_intType
                Case 1
                    BtmEtoWDistM = 0.0#
                Case 2
                    BtmEtoWDistM = (m_dblTwrDia - BtmWdtM) / 2.0#
                Case Else
                    BtmEtoWDistM = BtmCtoWDistM - (BtmWdtM / 2.0#)
            End Select
        End Get
    End Property
    Public ReadOnly Property BtmEtoWDistFt() As Double
        Get
            BtmEtoWDistFt = BtmEtoWDistM / objUCV.MtoFtCFac
        End Get
    End Property
    ''' <summary>
    ''' Receive edge distance pairs BtmCtoWDistM with ReceiveWdtM.
    ''' </summary>
    Public ReadOnly Property RecEtoWDistM() As Double
        Get
            Select Case m_intType
                Case 1
                    RecEtoWDistM = 0.0#
                Case 2
                    RecEtoWDistM = (m_dblTwrDia - ReceiveWdtM) / 2.0#
                Case Else
                    RecEtoWDistM = BtmCtoWDistM - (ReceiveWdtM / 2.0#)
            End Select
        End Get
    End Property
    Public ReadOnly Property RecEtoWDistFt() As Double
        Get
            RecEtoWDistFt = RecEtoWDistM / objUCV.MtoFtCFac
        End Get
    End Property
    ''' <summary>
    ''' Gross top area: an entered or saved value first. Kittel and disc-and-donut trays reuse the
    ''' net area, and type 1 takes the segment area at the top width. Other types subtract the
    ''' segment area at the near edge from the one at the far edge, so segment areas of 0.9 m² and
    ''' 0.3 m² give 0.6 m².
    ''' </summary>
    Public Property TopGrossAreaM2() As Double
        Get
            If m_valTopGrossArea.bFld Or m_bTopGrossAreaSet Then
                TopGrossAreaM2 = m_valTopGrossArea.val
            ElseIf (m_bKittel Or m_bDiscAndDonut) Then
                TopGrossAreaM2 = TopNetAreaM2
            ElseIf m_intType = 1 Then
                TopGrossAreaM2 = objTF.SgmAreaCalc(m_dblTwrDia, TopWdtM, WallDistanceM)
            Else
                TopGrossAreaM2 = _
                    objTF.SgmAreaCalc(m_dblTwrDia, (TopEtoWDistM + TopWdtM), WallDistanceM) _
                    - objTF.SgmAreaCalc(m_dblTwrDia, TopEtoWDistM, WallDistanceM)
            End If
        End Get
        Set(ByVal Value As Double)
            ' An entered gross area smaller than the net area is raised to the net area, keeping
            ' the entered gross at least equal to net.
            m_valTopGrossArea.val = Value
            If Value > 0 Then
                If m_valTopGrossArea.val < TopNetAreaM2 Then
                    m_valTopGrossArea.val = TopNetAreaM2
                End If
                m_valTopGrossArea.bFld = True
            Else
                m_valTopGrossArea.bFld = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Bottom gross area uses the same segment rule with the bottom width and edge distance; it has
    ''' no entered-value or Kittel case.
    ''' </summary>
    Public ReadOnly Property BtmGrossAreaM2() As Double
        Get
            If (m_intType = 1) Then
                BtmGrossAreaM2 = objTF.SgmAreaCalc(m_dblTwrDia, BtmWdtM, WallDistanceM)
            Else
                BtmGrossAreaM2 = objTF.SgmAreaCalc(m_dblTwrDia, BtmEtoWDistM + BtmWdtM, WallDistanceM) _
                    - objTF.SgmAreaCalc(m_dblTwrDia, BtmEtoWDistM, WallDistanceM)
            End If
        End Get
    End Property
    Public Property TopGrossArea() As Double
        Get
            TopGrossArea = TopGrossAreaM2 / objUCV.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            TopGrossAreaM2 = Value * objUCV.AreaConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    Public ReadOnly Property TopGrossAreaSqFt() As Double
        Get
            TopGrossAreaSqFt = TopGrossAreaM2 / objUCV.M2toFt2CFac
        End Get
    End Property
    ''' <summary>
    ''' Stores a saved gross area in square metres when none was entered. Zero only clears the saved
    ''' flag.
    ''' </summary>
    Public WriteOnly Property SetTopGrossArea() As Double
        Set(ByVal Value As Double)
            If Value = 0.0# Then
                m_bTopGrossAreaSet = False
            ElseIf Not m_valTopGrossArea.bFld Then
                m_valTopGrossArea.val = Value
                m_bTopGrossAreaSet = True
            End If
        End Set
    End Property
    Public ReadOnly Property isTopGrossAreaF() As Boolean
        Get
            isTopGrossAreaF = m_valTopGrossArea.bFld
        End Get
    End Property
    Public ReadOnly Property isTopNetAreaF() As Boolean
        Get
            isTopNetAreaF = m_valTopNetArea.bFld
        End Get
    End Property
    Public ReadOnly Property isBtmAreaF() As Boolean
        Get
            isBtmAreaF = m_valBtmArea.bFld
        End Get
    End Property
#Region " Top weir length"
    Public Property TopWeirLgt() As Double
        Get
            TopWeirLgt = TopWeirLgtM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            TopWeirLgtM = Value * objUCV.LengthConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Top weir length is the entered or saved value. Otherwise it is the top chord length reduced
    ''' by the blocking percentage: a 1.2 m chord with 25% blocked gives 0.9 m.
    ''' </summary>
    Public Property TopWeirLgtM() As Double
        Get
            If (m_valTopWeirLgt.bFld Or m_bTopWeirLgtSet) Then
                TopWeirLgtM = m_valTopWeirLgt.val
            Else
                TopWeirLgtM = TopChordLgtM * (100 - PctBlTopWeir) / 100.0#
            End If
        End Get
        Set(ByVal Value As Double)
            ' Entering a length clears the percentage flag, because PctBlTopWeir then derives the
            ' percentage from this length. A non-positive value clears the length flag without
            ' touching the stored value.
            If Value > 0 Then
                m_valTopWeirLgt.val = Value
                m_valTopWeirLgt.bFld = True
                m_valPctBlTopWeir.bFld = False
                RaiseEvent WeirLgtUpdate()
            Else
                m_valTopWeirLgt.bFld = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Saves a length when none was entered. Zero clears the saved flag and leaves the value.
    ''' </summary>
    Public WriteOnly Property SetTopWeirLgt() As Double
        Set(ByVal Value As Double)
            If Value = 0.0# Then
                m_bTopWeirLgtSet = False
            ElseIf Not m_valTopWeirLgt.bFld Then
                m_valTopWeirLgt.val = Value
                m_bTopWeirLgtSet = True
            End If
        End Set
    End Property
    Public ReadOnly Property TopWeirLgtFt() As Double
        Get
            TopWeirLgtFt = TopWeirLgtM / objUCV.MtoFtCFac
        End Get
    End Property
    Public ReadOnly Property isTopWeirLgtF() As Boolean
        Get
            isTopWeirLgtF = m_valTopWeirLgt.bFld
        End Get
    End Property
    ''' <summary>
    ''' Top chord length. Types 4 and 6 take the segment length at the near edge. Kittel and
    ''' disc-and-donut trays use a circle or polygon perimeter. Other types take the segment length
    ''' at the far edge of the top width.
    ''' </summary>
    Public ReadOnly Property TopChordLgtM() As Double
        Get
            Dim cnum1 As Double
            If (m_intType = 4 Or m_intType = 6) Then
                TopChordLgtM = objTF.SgmLgtCalc(m_dblTwrDia, TopEtoWDistM, WallDistanceM)
            ElseIf (m_bKittel Or m_bDiscAndDonut) Then
                ' For Kittel type 1, the perimeter lies on a circle whose diameter is the tower
                ' less twice the top width; for other types the top width itself is the diameter.
                ' Disc-and-donut or a zero chord count uses π·d. Otherwise it is n times
                ' objTF.ChordLgt at angle 2π/n, so 8 chords each span π/4.
                If (m_intType = 1) Then
                    If (intNumberOfChords = 0 Or m_bDiscAndDonut) Then
                        TopChordLgtM = objUCV.Pi * (m_dblTwrDia - (2 * TopWdtM))
                    Else
                        cnum1 = 2 * objUCV.Pi / intNumberOfChords
                        TopChordLgtM = intNumberOfChords * objTF.ChordLgt(m_dblTwrDia - (2 * TopWdtM), cnum1)
                    End If
                ElseIf (intNumberOfChords = 0 Or m_bDiscAndDonut) Then
                    TopChordLgtM = objUCV.Pi * TopWdtM
                Else
                    cnum1 = 2 * objUCV.Pi / intNumberOfChords
                    TopChordLgtM = intNumberOfChords * objTF.ChordLgt(TopWdtM, cnum1)
                End If
            Else
                TopChordLgtM = objTF.SgmLgtCalc(m_dblTwrDia, TopEtoWDistM + TopWdtM, WallDistanceM)
            End If
        End Get
    End Property
    ''' <summary>
    ''' For boxed types 3 and 5, the shorter chord at the near edge is used and BoxLgtM then trims
    ''' it; other cases use the full top chord.
    ''' </summary>
    Public ReadOnly Property SmallerTopChordLgtM() As Double
        Get
            If (Not isNoBoxx) And (m_intType = 3 Or m_intType = 5) Then
                SmallerTopChordLgtM = objTF.SgmLgtCalc(m_dblTwrDia, TopEtoWDistM, WallDistanceM)
            Else
                SmallerTopChordLgtM = TopChordLgtM
            End If
        End Get
    End Property
    Public ReadOnly Property TopChordLgt() As Double
        Get
            TopChordLgt = TopChordLgtM / objUCV.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property BtmChordLgt() As Double
        Get
            BtmChordLgt = BtmChordLgtM / objUCV.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property BtmChordLgtIn() As Double
        Get
            BtmChordLgtIn = BtmChordLgtM / objUCV.MtoInCFac
        End Get
    End Property
    ''' <summary>
    ''' Bottom chord length mirrors TopChordLgtM with the bottom width, with two differences:
    ''' disc-and-donut still uses the polygon when chords exist, and straight clamping bars reuse
    ''' the top chord length.
    ''' </summary>
    Public ReadOnly Property BtmChordLgtM() As Double
        Get
            If (m_bKittel Or m_bDiscAndDonut) Then
                Dim cnum1 As Double
                If (m_intType = 1) Then
                    If (intNumberOfChords = 0) Then
                        BtmChordLgtM = objUCV.Pi * (m_dblTwrDia - (2 * BtmWdtM))
                    Else
                        cnum1 = 2 * objUCV.Pi / intNumberOfChords
                        BtmChordLgtM = intNumberOfChords * objTF.ChordLgt(m_dblTwrDia - (2 * BtmWdtM), cnum1)
                    End If
                ElseIf (intNumberOfChords = 0) Then
                    BtmChordLgtM = objUCV.Pi * BtmWdtM
                Else
                    cnum1 = 2 * objUCV.Pi / intNumberOfChords
                    BtmChordLgtM = intNumberOfChords * objTF.ChordLgt(BtmWdtM, cnum1)
                End If
            ElseIf isClampingBarStraight Then
                BtmChordLgtM = TopChordLgtM
            ElseIf (m_intType = 4 Or m_intType = 6) Then
                BtmChordLgtM = objTF.SgmLgtCalc(m_dblTwrDia, BtmEtoWDistM, WallDistanceM)
            Else
                BtmChordLgtM = objTF.SgmLgtCalc(m_dblTwrDia, BtmEtoWDistM + BtmWdtM, WallDistanceM)
            End If
        End Get
    End Property
#End Region
#Region " Downcomer Radius "
    ''' <summary>
    ''' Radius is forced to 0 for Nye, SF and plate-in-downcomer layouts, whatever was entered.
    ''' Otherwise the stored value is returned, flagged or not.
    ''' </summary>
    Public Property RadiusM() As Double
        Get
            If (m_bNyeTrays Or m_bSFrTrays Or isPlateinDC) Then
                RadiusM = 0.0#
            Else
                RadiusM = m_valRad.val
            End If
        End Get
        Set(ByVal Value As Double)
            ' The setter stores the value even when it is zero or negative, and raises
            ' RadiusUpdate in both cases.
            If Value > 0 Then
                m_valRad.bFld = True
            Else
                m_valRad.bFld = False
            End If
            m_valRad.val = Value
            RaiseEvent RadiusUpdate(m_valRad.val)
        End Set
    End Property
    Public ReadOnly Property RadiusIn() As Double
        Get
            RadiusIn = RadiusM / objUCV.MtoInCFac
        End Get
    End Property
    Public Property Radius() As Double
        Get
            Radius = RadiusM / objUCV.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            RadiusM = Value * objUCV.SmallDimConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Saves a radius while none is entered, without flagging it.
    ''' </summary>
    Public WriteOnly Property SetRadius() As Double
        Set(ByVal Value As Double)
            If Not m_valRad.bFld Then
                m_valRad.val = Value
            End If
        End Set
    End Property
    Public ReadOnly Property isRadiusF() As Boolean
        Get
            isRadiusF = m_valRad.bFld
        End Get
    End Property
#End Region
#Region " Vertical Sump Depth "
    ''' <summary>
    ''' Sump depth is 0 for Nye, SF and plate-in-downcomer layouts. Otherwise it is the stored
    ''' value, whether entered or saved through SetSmpDepthM.
    ''' </summary>
    Public Property SmpDepthM() As Double 'sump hgt
        Get
            If (m_bNyeTrays Or m_bSFrTrays Or isPlateinDC) Then
                SmpDepthM = 0.0#
            Else
                SmpDepthM = m_valSmpDepth.val
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valSmpDepth.val = Value
                m_valSmpDepth.bFld = True
            Else
                ' Removing a previously positive sump depth also clears an entered receive width,
                ' so ReceiveWdtM falls back to its derived value. Here the stored value is zeroed,
                ' not just unflagged.
                If (m_valSmpDepth.val > 0) AndAlso (m_valReceiveWdt.bFld) Then
                    ReceiveWdtM = 0.0#
                End If
                m_valSmpDepth.val = 0.0#
                m_valSmpDepth.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property SmpDepthIn() As Double
        Get
            SmpDepthIn = SmpDepthM / objUCV.MtoInCFac
        End Get
    End Property
    Public WriteOnly Property SetSmpDepthM() As Double
        Set(ByVal Value As Double)
            If Not m_valSmpDepth.bFld Then m_valSmpDepth.val = Value
        End Set
    End Property
    Public Property SmpDepth() As Double 'sump hgt
        Get
            SmpDepth = SmpDepthM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            SmpDepthM = Value * objUCV.HeightConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Nye trays report no entered sump depth, regardless of the flag.
    ''' </summary>
    Public ReadOnly Property isSmpDepthF() As Boolean
        Get
            If m_bNyeTrays Then
                isSmpDepthF = False
            Else
                isSmpDepthF = m_valSmpDepth.bFld
            End If
        End Get
    End Property
#End Region
#Region " Inlet weir Height"
    ''' <summary>
    ''' Inlet weir height is 0 for Nye and Kittel trays. SF types 3 and 4 use an entered or positive
    ''' stored value, else 0 for ProValve trays or 0.019 m. SF type 6 (isSFTrays3T) uses the entered
    ''' value, else 0.01 m for type 1 and 0.015 m otherwise. Other trays return the stored value.
    ''' </summary>
    Public Property InlWeirHtM() As Double
        Get
            If (m_bNyeTrays Or m_bKittel) Then
                InlWeirHtM = 0.0#
            ElseIf (isSFType3 Or isSFType4) Then
                If (m_valInlWeirHt.bFld) Or (m_valInlWeirHt.val > 0) Then
                    InlWeirHtM = m_valInlWeirHt.val
                ElseIf (m_bProValveTrays) Then
                    InlWeirHtM = 0.0#
                Else
                    InlWeirHtM = 0.019
                End If
            ElseIf isSFTrays3T Then
                If (m_valInlWeirHt.bFld) Then
                    InlWeirHtM = m_valInlWeirHt.val
                ElseIf (intType = 1) Then
                    InlWeirHtM = 0.01
                Else
                    InlWeirHtM = 0.015
                End If
            Else
                InlWeirHtM = m_valInlWeirHt.val
            End If
        End Get
        Set(ByVal Value As Double)
            ' The flag follows the sign, the value is stored as given, and InlWeirHtUpdate is
            ' raised in both cases.
            If (Value > 0) Then
                m_valInlWeirHt.bFld = True
            Else
                m_valInlWeirHt.bFld = False
            End If
            m_valInlWeirHt.val = Value
            RaiseEvent InlWeirHtUpdate(m_valInlWeirHt.val)
        End Set
    End Property
    Public ReadOnly Property InlWeirHtIn() As Double
        Get
            InlWeirHtIn = InlWeirHtM / objUCV.MtoInCFac
        End Get
    End Property
    Public Property InlWeirHt() As Double
        Get
            InlWeirHt = InlWeirHtM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            InlWeirHtM = Value * objUCV.HeightConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Saves a height when none is entered, clamping negatives to 0.
    ''' </summary>
    Public WriteOnly Property SetInlWeirHtM() As Double
        Set(ByVal Value As Double)
            If Not m_valInlWeirHt.bFld Then
                If (Value > 0) Then
                    m_valInlWeirHt.val = Value
                Else
                    m_valInlWeirHt.val = 0.0#
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' The flag is writable directly, so callers can mark the stored height as entered or not
    ''' without changing it.
    ''' </summary>
    Public Property isInlWeirHtF() As Boolean
        Get
            isInlWeirHtF = m_valInlWeirHt.bFld
        End Get
        Set(ByVal Value As Boolean)
            m_valInlWeirHt.bFld = Value
        End Set
    End Property
#End Region
#Region " Receive Width "
    ''' <summary>
    ''' Receive width, in priority order. With a plate in the downcomer, SF 3T uses the entered or
    ''' SF receive width, SF 3, 4 and MF use the SF width, and others get 0. Otherwise: the entered
    ''' width; a flagged SF width; the top width when a sump or inlet weir exists on non-SF trays;
    ''' the Nye insert width; the bottom width plus radius when the radius exceeds 1 inch; or else
    ''' the bottom width.
    ''' </summary>
    Public Property ReceiveWdtM() As Double
        Get
            If isPlateinDC Then
                If (isSFTrays3T) Then
                    If isReceiveWdtF Then
                        ReceiveWdtM = m_valReceiveWdt.val
                    Else
                        ReceiveWdtM = SFrReceiveWdtM
                    End If
                ElseIf (isSFType3 Or isSFType4 Or isSFTraysWithMF) Then
                    ReceiveWdtM = SFrReceiveWdtM
                Else
                    ReceiveWdtM = 0.0#
                End If
            ElseIf (isReceiveWdtF) Then
                ReceiveWdtM = m_valReceiveWdt.val
            ElseIf (m_valSFrRecWdt.bFld) Then
                ReceiveWdtM = SFrReceiveWdtM
            ElseIf ((SmpDepth > 0 Or InlWeirHt > 0) And Not (m_bSFrTrays)) Then
                ' if either the inlet weir height or the sump height is entered then
                ' set the receive width to the top width
                ReceiveWdtM = TopWdtM
            ElseIf (m_bNyeTrays) Then
                ReceiveWdtM = NyeInsertWdtM
            ElseIf (RadiusIn > 1) Then
                If (m_intType = 1) Then
                    ReceiveWdtM = BtmWdtM + RadiusM
                Else
                    ' For example, type 2 with a 0.4 m bottom width and a 0.05 m radius gives 0.5
                    ' m; type 1 would add the radius once and give 0.45 m.
                    ReceiveWdtM = BtmWdtM + 2 * RadiusM
                End If
            Else
                ReceiveWdtM = BtmWdtM
            End If
        End Get
        Set(ByVal Value As Double)
            ' For types 4 and 6, a positive value is stored without being flagged, so the getter
            ' keeps deriving the width unless the flag was already set.
            m_valReceiveWdt.val = Value
            If Value > 0 Then
                If Not (m_intType = 4) And Not (m_intType = 6) Then
                    m_valReceiveWdt.bFld = True
                End If
            Else
                m_valReceiveWdt.bFld = False
            End If
        End Set
    End Property
    Public Property ReceiveWdt() As Double
        Get
            ReceiveWdt = ReceiveWdtM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            ReceiveWdtM = Value * objUCV.LengthConversionFactor
            If Not (m_intType = 4) And Not (m_intType = 6) Then
                RaiseEvent TrayGeomUpdate()
            End If
        End Set
    End Property
    Public ReadOnly Property ReceiveWdtFt() As Double
        Get
            ReceiveWdtFt = ReceiveWdtM / objUCV.MtoFtCFac
        End Get
    End Property
    ''' <summary>
    ''' SF receive width, forced to 0 for SF type 2. The setter flags positive values so that
    ''' ReceiveWdtM can prefer them.
    ''' </summary>
    Public Property SFrReceiveWdtM() As Double
        Get
            If (isSFType2) Then
                SFrReceiveWdtM = 0.0#
            Else
                SFrReceiveWdtM = m_valSFrRecWdt.val
            End If
        End Get
        Set(ByVal Value As Double)
            m_valSFrRecWdt.val = Value
            If Value > 0 Then
                m_valSFrRecWdt.bFld = True
            Else
                m_valSFrRecWdt.bFld = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reading this property has a side effect: for Nye, SF 3, SF 4 and MF trays it clears the
    ''' entered flag on the receive width, so a width entered earlier stays unflagged after the tray
    ''' kind changes.
    ''' </summary>
    Public ReadOnly Property isReceiveWdtF() As Boolean
        Get
            If m_bNyeTrays Or isSFType3 Or isSFType4 Or isSFTraysWithMF Then
                isReceiveWdtF = False
                m_valReceiveWdt.bFld = False
            Else
                isReceiveWdtF = m_valReceiveWdt.bFld
            End If
        End Get
    End Property
    ''' <summary>
    ''' Unflags the SF receive width without clearing its value.
    ''' </summary>
    Public Sub ResetSFrReceiveWdt()
        m_valSFrRecWdt.bFld = False
    End Sub
    ''' <summary>
    ''' Receive area. Type 1 takes the segment area at the receive width. Straight clamping bars
    ''' take the top net area less twice BtmExtraAreaForStraightBarsM2. Other types take the segment
    ''' strip between RecEtoWDistM and that distance plus the receive width.
    ''' </summary>
    Public ReadOnly Property ReceiveAreaM2() As Double
        Get
            If (m_intType = 1) Then
                ReceiveAreaM2 = objTF.SgmAreaCalc(m_dblTwrDia, ReceiveWdtM, WallDistanceM)
            ElseIf isClampingBarStraight Then
                ReceiveAreaM2 = TopNetAreaM2 - (2.0# * BtmExtraAreaForStraightBarsM2)
            Else
                ReceiveAreaM2 = _
                    objTF.SgmAreaCalc(m_dblTwrDia, (RecEtoWDistM + ReceiveWdtM), WallDistanceM) - _
                    objTF.SgmAreaCalc(m_dblTwrDia, RecEtoWDistM, WallDistanceM)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Half the top-to-bottom width difference, times the segment length less twice the clamping
    ''' bar width plus hole offset. Types 3 and 5 measure the segment at the far edge of the top
    ''' width, others at the near edge. For example, widths of 0.6 and 0.5 m, a 1.2 m segment, a
    ''' 0.03 m bar and a 0.02 m offset give 0.05 × 1.1 = 0.055 m².
    ''' </summary>
    Public ReadOnly Property BtmExtraAreaForStraightBarsM2() As Double
        Get
            'Area below the weir to accomodate straight bar downcomer design
            If ((intType = 3) Or (intType = 5)) Then
                BtmExtraAreaForStraightBarsM2 = _
                    (TopWdtM - BtmWdtM) / 2.0# * _
                    (objTF.SgmLgtCalc(m_dblTwrDia, (TopEtoWDistM + TopWdtM), WallDistanceM) - _
                     2.0# * (m_dblClampingBarWdt + HoleOffsetM))
            Else
                BtmExtraAreaForStraightBarsM2 = _
                    (TopWdtM - BtmWdtM) / 2.0# * _
                    (objTF.SgmLgtCalc(m_dblTwrDia, TopEtoWDistM, WallDistanceM) - _
                     2.0# * (m_dblClampingBarWdt + HoleOffsetM))
            End If
        End Get
    End Property
    ''' <summary>
    ''' Tower diameter less the envelope width on both sides: 3.0 m with 0.05 m gives 2.9 m. No-box
    ''' net areas use it.
    ''' </summary>
    Private ReadOnly Property EnvelopeDiaM() As Double
        Get
            EnvelopeDiaM = m_dblTwrDia - 2 * m_dblEnvelopeWdt
        End Get
    End Property
    Public ReadOnly Property ReceiveArea() As Double
        Get
            ReceiveArea = ReceiveAreaM2 / objUCV.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property ReceiveAreaSqFt() As Double
        Get
            ReceiveAreaSqFt = ReceiveAreaM2 / objUCV.M2toFt2CFac
        End Get
    End Property
#End Region
#Region " Bottom Effective Chord Length "
    Public Property BtmEfChordLgt() As Double
        Get
            BtmEfChordLgt = BtmEfChordLgtM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            BtmEfChordLgtM = Value * objUCV.LengthConversionFactor
            RaiseEvent EscAreaUpdate()
        End Set
    End Property
    ''' <summary>
    ''' The foot setter saves the value as metres and sets the saved flag, but only when neither the
    ''' length nor the bottom blocking percentage was entered. In that case a non-positive value
    ''' clears the saved flag instead.
    ''' </summary>
    Public Property BtmEfChordLgtFt() As Double
        Get
            BtmEfChordLgtFt = BtmEfChordLgtM / objUCV.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            If Not m_valBtmEChLgt.bFld And Not m_valPctBlBtmChord.bFld Then
                If Value > 0 Then
                    m_valBtmEChLgt.val = Value * objUCV.MtoFtCFac
                    m_bBtmCLLgtSet = True
                Else
                    m_bBtmCLLgtSet = False
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Bottom effective chord length: the entered or saved value; the bottom chord for Kittel and
    ''' disc-and-donut trays; otherwise a no-box segment length or a box length, each reduced by
    ''' PctBlBtmChord.
    ''' </summary>
    Public Property BtmEfChordLgtM() As Double
        Get
            If (m_valBtmEChLgt.bFld Or m_bBtmCLLgtSet) Then
                BtmEfChordLgtM = m_valBtmEChLgt.val
            ElseIf (m_bKittel Or m_bDiscAndDonut) Then
                BtmEfChordLgtM = BtmChordLgtM
            Else
                ' The radius counts as an allowance when it is at least 1 inch; smaller radii
                ' count as 0.
                Dim CLPLgtMod, cGAFac As Double
                If (RadiusIn < 1) Then
                    cGAFac = 0
                Else
                    cGAFac = RadiusM
                End If
                ' Without a box, types 1, 3 and 5 take the chord at the far edge of the bottom
                ' width plus the radius, and others take it at the near edge minus the radius.
                ' Straight clamping bars use the top far or near edge instead. The chord is then
                ' scaled by (100 − percent blocked)/100.
                If (isNoBoxx) Then
                    If ((intType = 1) Or (intType = 3) Or (intType = 5)) Then
                        If isClampingBarStraight Then
                            CLPLgtMod = TopEtoWDistM + TopWdtM
                        Else
                            CLPLgtMod = BtmEtoWDistM + BtmWdtM + cGAFac
                        End If
                    ElseIf isClampingBarStraight Then
                        CLPLgtMod = TopEtoWDistM
                    Else
                        CLPLgtMod = BtmEtoWDistM - cGAFac
                    End If
                    BtmEfChordLgtM = objTF.SgmLgtCalc(m_dblTwrDia, CLPLgtMod, WallDistanceM) * _
                                 (100.0# - PctBlBtmChord) / 100.0#
                Else
                    ' With a box, the box length is scaled by the open percentage; type 2 then
                    ' adds one bottom width, and types 3 and 5 add two. For example, a 1.0 m box,
                    ' 10% blocked, type 2 and a 0.3 m bottom give 0.9 + 0.3 = 1.2 m.
                    Select Case intType
                        Case 2
                            BtmEfChordLgtM = BoxLgtM * (100.0# - PctBlBtmChord) / 100.0# + BtmWdtM
                        Case 3, 5
                            BtmEfChordLgtM = BoxLgtM * (100.0# - PctBlBtmChord) / 100.0# + 2 * BtmWdtM
                        Case Else
                            BtmEfChordLgtM = BoxLgtM * (100.0# - PctBlBtmChord) / 100.0#
                    End Select
                End If
            End If
        End Get
        Set(ByVal Value As Double)
            ' Entering a length clears the blocking-percentage flag, and PctBlBtmChordRelative
            ' then derives the percentage from the length. Zero clears both the entered and saved
            ' length flags.
            m_valBtmEChLgt.val = Value
            If Value > 0 Then
                m_valBtmEChLgt.bFld = True
                m_valPctBlBtmChord.bFld = False
            Else
                m_valBtmEChLgt.bFld = False
                m_bBtmCLLgtSet = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Without a box, the chord at the middle of the bottom width; with one, the box length.
    ''' </summary>
    Public ReadOnly Property CenterlineEfChordLgtM() As Double 'Center of the tray segment
        Get
            If (isNoBoxx) Then
                CenterlineEfChordLgtM = objTF.SgmLgtCalc(m_dblTwrDia, _
                    (BtmEtoWDistM + (BtmWdtM / 2.0#)), WallDistanceM)
            Else
                CenterlineEfChordLgtM = BoxLgtM
            End If
        End Get
    End Property
    ''' <summary>
    ''' Receiving chord. Types 4 and 6 use the bottom near edge. Kittel and disc-and-donut trays use
    ''' the bottom-width perimeter as in BtmChordLgtM. Other types use the chord at the bottom edge
    ''' distance plus the receive width.
    ''' </summary>
    Public ReadOnly Property ReceiveChordLgtM() As Double
        Get
            Dim cnum1, rcvlgt As Double
            If (m_intType = 4 Or m_intType = 6) Then
                rcvlgt = objTF.SgmLgtCalc(m_dblTwrDia, BtmEtoWDistM, WallDistanceM)
            ElseIf (m_bKittel Or m_bDiscAndDonut) Then
                If (m_intType = 1) Then
                    If (intNumberOfChords = 0) Then
                        rcvlgt = objUCV.Pi * (m_dblTwrDia - (2 * BtmWdtM))
                    Else
                        cnum1 = 2 * objUCV.Pi / intNumberOfChords
                        rcvlgt = intNumberOfChords * objTF.ChordLgt(m_dblTwrDia - (2 * BtmWdtM), cnum1)
                    End If
                ElseIf (intNumberOfChords = 0) Then
                    rcvlgt = objUCV.Pi * BtmWdtM
                Else
                    cnum1 = 2 * objUCV.Pi / intNumberOfChords
                    rcvlgt = intNumberOfChords * objTF.ChordLgt(BtmWdtM, cnum1)
                End If
            Else
                rcvlgt = objTF.SgmLgtCalc(m_dblTwrDia, _
                                   (BtmEtoWDistM + ReceiveWdtM), WallDistanceM)
            End If
            ReceiveChordLgtM = rcvlgt
        End Get
    End Property
    Public ReadOnly Property isBtmEfChordLgtF() As Boolean
        Get
            isBtmEfChordLgtF = m_valBtmEChLgt.bFld
        End Get
    End Property
#End Region
#Region " Downcomer Clearance "
    Public Property Clearance() As Double
        Get
            Clearance = ClearanceM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            ClearanceM = Value * objUCV.HeightConversionFactor
            RaiseEvent EscAreaUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Clearance is the stored value when positive, whether entered or saved; otherwise it is
    ''' RefClearanceIn converted from inches to metres.
    ''' </summary>
    Public Property ClearanceM() As Double
        Get
            If (m_valClearance.val > 0) Then
                ClearanceM = m_valClearance.val
            Else
                ClearanceM = RefClearanceIn * objUCV.MtoInCFac
            End If
        End Get
        Set(ByVal Value As Double)
            ' Entering a clearance clears the velocity flag, matching DcmEscVelocMS, which clears
            ' this flag in turn. Zero also zeroes the stored value and the reference clearance, so
            ' the getter then returns 0.
            If Value > 0 Then
                m_valClearance.bFld = True
                m_valVeloc.bFld = False
                m_valClearance.val = Value
                RaiseEvent ClearanceUpdate(Value)
            Else
                m_valClearance.bFld = False
                m_valClearance.val = 0.0#
                RefClearanceIn = 0.0#
            End If
        End Set
    End Property
    ''' <summary>
    ''' The inch setter saves a value when no clearance was entered. Because the getter tests the
    ''' value rather than the flag, a saved value takes effect immediately.
    ''' </summary>
    Public Property ClearanceIn() As Double
        Get
            ClearanceIn = ClearanceM / objUCV.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            If Not m_valClearance.bFld Then
                m_valClearance.val = Value * objUCV.MtoInCFac
            End If
        End Set
    End Property
    Public WriteOnly Property SetClearance() As Double
        Set(ByVal Value As Double)
            If Not m_valClearance.bFld Then m_valClearance.val = Value
        End Set
    End Property
    ''' <summary>
    ''' The flag can be set directly; ClearanceM reads the stored value regardless of it.
    ''' </summary>
    Public Property isClearanceF() As Boolean
        Get
            isClearanceF = m_valClearance.bFld
        End Get
        Set(ByVal Value As Boolean)
            m_valClearance.bFld = Value
        End Set
    End Property
    Public Property RefClearanceIn() As Double
        Get
            RefClearanceIn = m_dblRefClrIn
        End Get
        Set(ByVal Value As Double)
            m_dblRefClrIn = Value
        End Set
    End Property
#End Region
#Region " Downcomer Weir Height "
    Public Property WeirHt() As Double
        Get
            WeirHt = WeirHtM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            WeirHtM = Value * objUCV.HeightConversionFactor
            RaiseEvent EscAreaUpdate()
        End Set
    End Property
    ''' <summary>
    ''' For bubble-cap trays without an entered weir height, the default depends on cap size. Under
    ''' 2.5 in gives 1.75 in, under 3.6 in gives 2.25 in, under 4.5 in gives 2.5 in, and larger caps
    ''' give 2.75 in, so a 3 in cap yields 2.25 in, converted to metres. Other trays return the
    ''' stored value.
    ''' </summary>
    Public Property WeirHtM() As Double
        Get
            If (m_bBubbleCaps And Not m_valWeirHt.bFld) Then
                If m_dblNominalCapSizeIn < 2.5 Then
                    WeirHtM = 1.75 * objUCV.MtoInCFac
                ElseIf m_dblNominalCapSizeIn < 3.6 Then
                    WeirHtM = 2.25 * objUCV.MtoInCFac
                ElseIf m_dblNominalCapSizeIn < 4.5 Then
                    WeirHtM = 2.5 * objUCV.MtoInCFac
                Else
                    WeirHtM = 2.75 * objUCV.MtoInCFac
                End If
            Else
                WeirHtM = m_valWeirHt.val
            End If
        End Get
        Set(ByVal Value As Double)
            ' Stores any value, flags positive ones, and raises WeirHtUpdate each time.
            If Value > 0 Then
                m_valWeirHt.bFld = True
            Else
                m_valWeirHt.bFld = False
            End If
            m_valWeirHt.val = Value
            RaiseEvent WeirHtUpdate(m_valWeirHt.val)
        End Set
    End Property
    Public ReadOnly Property WeirHtIn() As Double
        Get
            WeirHtIn = WeirHtM / objUCV.MtoInCFac
        End Get
    End Property
    Public WriteOnly Property SetWeirHtM() As Double
        Set(ByVal Value As Double)
            If Not m_valWeirHt.bFld Then m_valWeirHt.val = Value
        End Set
    End Property
    ''' <summary>
    ''' SetWeirHtM and SetWeirHtIn respect the entered flag, whereas this one writes whenever the
    ''' stored value is exactly 0, even if it is flagged.
    ''' </summary>
    Public WriteOnly Property SetZeroWeirHtM() As Double
        Set(ByVal Value As Double)
            If m_valWeirHt.val = 0 Then m_valWeirHt.val = Value
        End Set
    End Property
    Public WriteOnly Property SetWeirHtIn() As Double
        Set(ByVal Value As Double)
            If Not m_valWeirHt.bFld Then m_valWeirHt.val = Value * objUCV.MtoInCFac
        End Set
    End Property
    Public Property isWeirHtF() As Boolean
        Get
            isWeirHtF = m_valWeirHt.bFld
        End Get
        Set(ByVal Value As Boolean)
            m_valWeirHt.bFld = Value
        End Set
    End Property
#End Region
#Region " Higher Level Distance Variables "
    Public ReadOnly Property SpacingAbove() As Double
        Get
            SpacingAbove = SpacingAboveM / objUCV.HeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property SpacingAboveM() As Double
        Get
            SpacingAboveM = SpacingAboveIn * objUCV.MtoInCFac
        End Get
    End Property
    Public Property SpacingAboveIn() As Double
        Get
            SpacingAboveIn = m_dblSpacingAboveIn
        End Get
        Set(ByVal Value As Double)
            m_dblSpacingAboveIn = Value
        End Set
    End Property
    Public ReadOnly Property SpacingBelowM() As Double
        Get
            SpacingBelowM = SpacingBelowIn * objUCV.MtoInCFac
        End Get
    End Property
    Public Property SpacingBelowIn() As Double
        Get
            SpacingBelowIn = m_dblSpacingBelowIn
        End Get
        Set(ByVal Value As Double)
            m_dblSpacingBelowIn = Value
        End Set
    End Property
#End Region
#Region " Downcomer Area "
    Public Property EscArea() As Double
        Get
            EscArea = EscAreaM2 / objUCV.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            EscAreaM2 = Value * objUCV.AreaConversionFactor
            RaiseEvent EscAreaUpdate()
        End Set
    End Property
    ''' <summary>
    ''' The square-foot setter saves the area in square metres when none is entered, storing 0 for
    ''' non-positive input.
    ''' </summary>
    Public Property EscAreaSqFt() As Double
        Get
            EscAreaSqFt = EscAreaM2 / objUCV.M2toFt2CFac
        End Get
        Set(ByVal Value As Double)
            If Not m_valEscArea.bFld Then
                If (Value <= 0.0#) Then
                    m_valEscArea.val = 0.0#
                Else
                    m_valEscArea.val = Value * objUCV.M2toFt2CFac
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' For Kittel trays the escape area is computed as bottom effective chord times clearance,
    ''' ignoring any stored area: 1.2 m × 0.05 m = 0.06 m². Other trays return the stored area.
    ''' </summary>
    Public Property EscAreaM2() As Double
        Get
            If (m_bKittel) Then
                EscAreaM2 = BtmEfChordLgtM * ClearanceM
            Else
                EscAreaM2 = m_valEscArea.val
            End If
        End Get
        Set(ByVal Value As Double)
            m_valEscArea.val = Value
            If Value > 0 Then
                m_valEscArea.bFld = True
            Else
                m_valEscArea.bFld = False
            End If
        End Set
    End Property
    Public WriteOnly Property SetEscAreaM2() As Double
        Set(ByVal Value As Double)
            If Not m_valEscArea.bFld Then
                If (Value <= 0.0#) Then
                    m_valEscArea.val = 0.0#
                Else
                    m_valEscArea.val = Value
                End If
            End If
        End Set
    End Property
    Public ReadOnly Property isEscAreaF() As Boolean
        Get
            isEscAreaF = m_valEscArea.bFld
        End Get
    End Property
#End Region
#Region " Percent Blocking "
    ''' <summary>
    ''' Top-weir blocking percentage. It is the entered percentage, or, when a weir length was
    ''' entered and the chord is positive, the share of the chord not covered by it: 0.9 m of 1.2 m
    ''' gives 25%. Negatives are floored to 0, and nothing entered gives 0.
    ''' </summary>
    Public Property PctBlTopWeir() As Double
        Get
            Dim BlWkr As Double
            BlWkr = 0.0#
            If m_valPctBlTopWeir.bFld Then
                BlWkr = m_valPctBlTopWeir.val
            ElseIf m_valTopWeirLgt.bFld Then
                If TopChordLgtM > 0.0# Then
                    BlWkr = (1.0# - (m_valTopWeirLgt.val / TopChordLgtM)) * 100
                End If
            End If
            If BlWkr < 0.0# Then BlWkr = 0.0#
            PctBlTopWeir = BlWkr
        End Get
        Set(ByVal Value As Double)
            PctBlTopWeirSet = Value
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' A positive percentage is stored only when no weir length was entered, because an entered
    ''' length takes precedence. Zero or less clears the flag.
    ''' </summary>
    Public WriteOnly Property PctBlTopWeirSet() As Double
        Set(ByVal Value As Double)
            If Value > 0 Then
                If Not m_valTopWeirLgt.bFld Then
                    m_valPctBlTopWeir.val = Value
                    m_valPctBlTopWeir.bFld = True
                    RaiseEvent WeirLgtUpdate()
                End If
            Else
                m_valPctBlTopWeir.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property ispctBlTopWeirF() As Boolean
        Get
            ispctBlTopWeirF = m_valPctBlTopWeir.bFld
        End Get
    End Property
#End Region
#Region " Percent Blockage of Btm Chord Lgth"
    ''' <summary>
    ''' Returns the relative percentage floored at 0. The setter treats 0 specially: for SF 3T or MF
    ''' trays it asks a yes/no question taken from KGStr1(37), where Yes clears the percentage and
    ''' No records an entered 0 percent. For other trays, 0 changes nothing. Nonzero values clear
    ''' the length flag first so that the percentage can be stored.
    ''' </summary>
    Public Property PctBlBtmChord() As Double
        Get
            If (PctBlBtmChordRelative > 0) Then
                PctBlBtmChord = PctBlBtmChordRelative
            Else
                PctBlBtmChord = 0.0#
            End If
        End Get
        Set(ByVal Value As Double)
            If Value = 0 Then
                If (isSFTrays3T Or isSFTraysWithMF) Then
                    If (MsgBox(KGStr1(37), MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                        PctBlBtmChordSet = 0.0#
                    Else
                        m_valBtmEChLgt.bFld = False
                        m_valPctBlBtmChord.bFld = True
                        m_valPctBlBtmChord.val = 0
                    End If
                End If
            Else
                m_valBtmEChLgt.bFld = False
                PctBlBtmChordSet = Value
            End If
            RaiseEvent EscAreaUpdate()
        End Set
    End Property
    ''' <summary>
    ''' The percentage is the entered value, or the stored value when the bottom chord is 0.
    ''' Otherwise it is derived from an entered or saved effective length, measured against the
    ''' bottom chord without a box or the box length with one: 0.8 m against 1.0 m gives 20%. It is
    ''' 0 when no length was set.
    ''' </summary>
    Public ReadOnly Property PctBlBtmChordRelative() As Double
        Get
            If (m_valPctBlBtmChord.bFld) Or BtmChordLgtM = 0 Then
                PctBlBtmChordRelative = m_valPctBlBtmChord.val
            ElseIf (isNoBoxx) Then
                If m_valBtmEChLgt.bFld Or m_bBtmCLLgtSet Then '  bottom effective length was set
                    PctBlBtmChordRelative = (1.0# - (m_valBtmEChLgt.val / BtmChordLgtM)) * 100
                Else
                    PctBlBtmChordRelative = 0
                End If
            ElseIf m_valBtmEChLgt.bFld Or m_bBtmCLLgtSet Then '  bottom effective length was set
                PctBlBtmChordRelative = (1.0# - (m_valBtmEChLgt.val / BoxLgtM)) * 100
            Else
                PctBlBtmChordRelative = 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Positive values are stored only when no effective length was entered. Negatives record an
    ''' entered 0 percent, and zero clears the entry.
    ''' </summary>
    Public WriteOnly Property PctBlBtmChordSet() As Double
        Set(ByVal Value As Double)
            If Value > 0 Then
                If Not m_valBtmEChLgt.bFld Then
                    m_valPctBlBtmChord.val = Value
                    m_valPctBlBtmChord.bFld = True
                End If
            ElseIf Value < 0.0# Then
                m_valPctBlBtmChord.bFld = True
                m_valPctBlBtmChord.val = 0.0#
            Else
                m_valPctBlBtmChord.bFld = False
                m_valPctBlBtmChord.val = 0.0#
            End If
        End Set
    End Property
    Public Property ispctBlBtmChordF() As Boolean
        Get
            ispctBlBtmChordF = m_valPctBlBtmChord.bFld
        End Get
        Set(ByVal Value As Boolean)
            m_valPctBlBtmChord.bFld = Value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Top net area: the entered value; circle-based areas for Kittel and disc-and-donut trays; for
    ''' no-box layouts, the segment area on the envelope-reduced diameter with distances moved
    ''' inward by the envelope width; for boxed layouts, box length times top width.
    ''' </summary>
    Public Property TopNetAreaM2() As Double
        Get
            Dim cLan, tna As Double
            If (m_valTopNetArea.bFld) Then
                tna = m_valTopNetArea.val
            ElseIf (m_bKittel Or m_bDiscAndDonut) Then
                ' Kittel type 1 takes the ring between the tower and a circle of diameter tower
                ' less twice the width, then adds n segment areas whose width objTF derives from
                ' the per-chord length. Other types take the disc of the top width less the
                ' support pipe, then subtract those n segments.
                If (m_intType = 1) Then
                    tna = objTF.CircleAreaCalc(m_dblTwrDia) - _
                            objTF.CircleAreaCalc(m_dblTwrDia - (2 * TopWdtM))
                    If (intNumberOfChords > 0) Then
                        cLan = objTF.SgmWdtCalc(m_dblTwrDia - (2 * TopWdtM), TopChordLgtM / intNumberOfChords)
                        tna += intNumberOfChords * _
                                objTF.SgmAreaCalc(m_dblTwrDia - (2 * TopWdtM), cLan, 0.0#)
                    End If
                Else
                    tna = objTF.CircleAreaCalc(TopWdtM) - objTF.CircleAreaCalc(SupportPipeDiaM)
                    If (intNumberOfChords > 0) Then
                        cLan = objTF.SgmWdtCalc(TopWdtM, TopChordLgtM / intNumberOfChords)
                        tna -= intNumberOfChords * _
                               objTF.SgmAreaCalc(TopWdtM, cLan, 0.0#)
                    End If
                End If
            ElseIf (isNoBoxx) Then
                If (m_intType = 1) Then
                    tna = objTF.SgmAreaCalc(EnvelopeDiaM, _
                            TopWdtM - m_dblEnvelopeWdt, WallDistanceM)
                Else
                    tna = objTF.SgmAreaCalc(EnvelopeDiaM, _
                            TopEtoWDistM + TopWdtM - m_dblEnvelopeWdt, WallDistanceM) - _
                           objTF.SgmAreaCalc(EnvelopeDiaM, _
                           TopEtoWDistM - m_dblEnvelopeWdt, WallDistanceM)
                End If
            Else
                ' For example, a 1.0 m box length and a 0.4 m top width give 0.4 m².
                tna = BoxLgtM * TopWdtM
            End If
            TopNetAreaM2 = tna
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valTopNetArea.bFld = True
                m_valTopNetArea.val = Value
                ' An entered net area larger than the current gross area is also copied into the
                ' gross-area field, leaving that field's flag unchanged.
                If (Value > TopGrossAreaM2) Then m_valTopGrossArea.val = Value
            Else
                m_valTopNetArea.bFld = False
            End If
        End Set
    End Property
    Public Property TopNetArea() As Double
        Get
            TopNetArea = TopNetAreaM2 / objUCV.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            TopNetAreaM2 = Value * objUCV.AreaConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    Public ReadOnly Property TopNetAreaSqFt() As Double
        Get
            TopNetAreaSqFt = TopNetAreaM2 / objUCV.M2toFt2CFac
        End Get
    End Property
    ''' <summary>
    ''' Bottom net area: an entered or saved value; for no-box layouts, the Kittel and
    ''' disc-and-donut circle formulas with the bottom width, or the envelope segment strip; for
    ''' boxed layouts, box length times bottom width. Unlike the top area, the Kittel formulas apply
    ''' here only when no box is used.
    ''' </summary>
    Public Property BtmNetAreaM2() As Double
        Get
            Dim bna As Double
            If (m_valBtmArea.bFld Or m_bBtmAreaSet) Then
                bna = m_valBtmArea.val
            ElseIf isNoBoxx Then
                If (m_bKittel Or m_bDiscAndDonut) Then
                    Dim nxt As Double
                    If (m_intType = 1) Then
                        bna = objTF.CircleAreaCalc(m_dblTwrDia) - _
                                objTF.CircleAreaCalc(m_dblTwrDia - (2 * BtmWdtM))
                        If (intNumberOfChords > 0) Then
                            nxt = objTF.SgmWdtCalc(m_dblTwrDia - (2 * BtmWdtM), BtmChordLgtM / intNumberOfChords)
                            bna += intNumberOfChords * _
                                    objTF.SgmAreaCalc(m_dblTwrDia - (2 * BtmWdtM), nxt, 0.0#)
                        End If
                    Else
                        bna = objTF.CircleAreaCalc(BtmWdtM) - objTF.CircleAreaCalc(SupportPipeDiaM)
                        If (intNumberOfChords > 0) Then
                            nxt = objTF.SgmWdtCalc(BtmWdtM, BtmChordLgtM / intNumberOfChords)
                            bna -= intNumberOfChords * _
                                    objTF.SgmAreaCalc(BtmWdtM, nxt, 0.0#)
                        End If
                    End If
                ElseIf (m_intType = 1) Then
                    bna = objTF.SgmAreaCalc(EnvelopeDiaM, BtmWdtM - m_dblEnvelopeWdt, WallDistanceM)
                Else
                    bna = objTF.SgmAreaCalc(EnvelopeDiaM, BtmEtoWDistM - m_dblEnvelopeWdt + BtmWdtM, _
                              WallDistanceM) - objTF.SgmAreaCalc(EnvelopeDiaM, BtmEtoWDistM - m_dblEnvelopeWdt, WallDistanceM)
                End If
            Else
                bna = BoxLgtM * BtmWdtM
            End If
            BtmNetAreaM2 = bna
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valBtmArea.bFld = True
                m_valBtmArea.val = Value
            Else
                m_valBtmArea.bFld = False
                m_bBtmAreaSet = False
            End If
        End Set
    End Property
    Public Property BtmNetArea() As Double
        Get
            BtmNetArea = BtmNetAreaM2 / objUCV.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            BtmNetAreaM2 = Value * objUCV.AreaConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    Public WriteOnly Property SetBtmAreaM2() As Double
        Set(ByVal Value As Double)
            If Value = 0.0# Then
                m_bBtmAreaSet = False
            ElseIf Not m_valBtmArea.bFld Then
                m_valBtmArea.val = Value
                m_bBtmAreaSet = True
            End If
        End Set
    End Property
    Public ReadOnly Property BtmNetAreaSqFt() As Double
        Get
            BtmNetAreaSqFt = BtmNetAreaM2 / objUCV.M2toFt2CFac
        End Get
    End Property
    ''' <summary>
    ''' Shifted area is top net less bottom net in square feet, floored at 0. SF type 2 instead uses
    ''' half the top net area for type 1 and a quarter otherwise, so a 2 ft² top gives 1 or 0.5 ft².
    ''' </summary>
    Public ReadOnly Property ShiftedAreaSqFt() As Double
        Get
            Dim sa As Double
            sa = TopNetAreaSqFt - BtmNetAreaSqFt
            If sa < 0.0# Then sa = 0.0#
            If (isSFType2) Then
                If (m_intType = 1) Then
                    sa = 0.5 * TopNetAreaSqFt
                Else
                    sa = 0.25 * TopNetAreaSqFt
                End If
            End If
            ShiftedAreaSqFt = sa
        End Get
    End Property
    ''' <summary>
    ''' Write-only inputs from the owner. They store metres directly and raise no events.
    ''' </summary>
    Public WriteOnly Property TwrDiaM() As Double
        Set(ByVal Value As Double)
            m_dblTwrDia = Value
        End Set
    End Property
    Public WriteOnly Property RingWdtM() As Double
        Set(ByVal Value As Double)
            m_dblRingWdt = Value
        End Set
    End Property
    Public WriteOnly Property EnvelopeWdtM() As Double
        Set(ByVal Value As Double)
            m_dblEnvelopeWdt = Value
        End Set
    End Property
    Public WriteOnly Property ManholeDia() As Double
        Set(ByVal Value As Double)
            m_dblManholeDia = Value
        End Set
    End Property
    Public WriteOnly Property isNyeTrays() As Boolean
        Set(ByVal Value As Boolean)
            m_bNyeTrays = Value
        End Set
    End Property
    ''' <summary>
    ''' Nye insert height returns the stored value whether or not it was entered. PlateHtM uses it
    ''' for Nye trays.
    ''' </summary>
    Public Property NyeInsertHtM() As Double
        Get
            NyeInsertHtM = m_valNIHeight.val
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valNIHeight.bFld = True
                m_valNIHeight.val = Value
            Else
                m_valNIHeight.bFld = False
            End If
        End Set
    End Property
    Public Property NyeInsertHtIn() As Double
        Get
            NyeInsertHtIn = NyeInsertHtM / objUCV.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            If Not m_valNIHeight.bFld Then m_valNIHeight.val = Value * objUCV.MtoInCFac
        End Set
    End Property
    Public Property NyeInsertHt() As Double
        Get
            NyeInsertHt = NyeInsertHtM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            NyeInsertHtM = Value * objUCV.HeightConversionFactor
            RaiseEvent EscAreaUpdate()
        End Set
    End Property
    Public ReadOnly Property isNyeInsertHtF() As Boolean
        Get
            isNyeInsertHtF = m_valNIHeight.bFld
        End Get
    End Property
    Public ReadOnly Property NyeInsertWdtIn() As Double
        Get
            NyeInsertWdtIn = NyeInsertWdtM / objUCV.MtoInCFac
        End Get
    End Property
    ''' <summary>
    ''' Nye insert width defaults to the bottom width. ReceiveWdtM uses it for Nye trays.
    ''' </summary>
    Public Property NyeInsertWdtM() As Double
        Get
            If m_valNIWidth.bFld Then
                NyeInsertWdtM = m_valNIWidth.val
            Else
                NyeInsertWdtM = BtmWdtM
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valNIWidth.bFld = True
                m_valNIWidth.val = Value
            Else
                m_valNIWidth.bFld = False
            End If
        End Set
    End Property
    Public Property NyeInsertWdt() As Double
        Get
            NyeInsertWdt = NyeInsertWdtM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            NyeInsertWdtM = Value * objUCV.LengthConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    Public ReadOnly Property isNyeInsertWdtF() As Boolean
        Get
            isNyeInsertWdtF = m_valNIWidth.bFld
        End Get
    End Property
#Region " Velocity Up Downcomer "
    ''' <summary>
    ''' Escape velocity in feet per second, converted from the stored metre value regardless of its
    ''' flag.
    ''' </summary>
    Public ReadOnly Property DcmEscVelocFpS() As Double
        Get
            DcmEscVelocFpS = m_valVeloc.val / objUCV.MtoFtCFac
        End Get
    End Property
    ''' <summary>
    ''' Entering a velocity clears the clearance flag, mirroring ClearanceM. Non-positive values
    ''' clear only the velocity flag and keep the value.
    ''' </summary>
    Public Property DcmEscVelocMS() As Double
        Get
            DcmEscVelocMS = m_valVeloc.val
        End Get
        Set(ByVal Value As Double)
            If (Value > 0.0#) Then
                m_valVeloc.bFld = True
                m_valClearance.bFld = False
                m_valVeloc.val = Value
                RaiseEvent VelocityUDUpdate(m_valVeloc.val)
            Else
                m_valVeloc.bFld = False
            End If
        End Set
    End Property
    Public Property DcmEscVeloc() As Double
        Get
            DcmEscVeloc = DcmEscVelocMS / objUCV.VelocityConversionFactor
        End Get
        Set(ByVal Value As Double)
            DcmEscVelocMS = Value * objUCV.VelocityConversionFactor
            RaiseEvent EscAreaUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Saves a velocity when none was entered. It then flags the velocity as entered whenever
    ''' clearance is not entered, even if the value was not written.
    ''' </summary>
    Public WriteOnly Property SetDcmEscVeloc() As Double
        Set(ByVal Value As Double)
            If Not m_valVeloc.bFld Then m_valVeloc.val = Value
            If Not m_valClearance.bFld Then m_valVeloc.bFld = True
        End Set
    End Property
    Public Property isDcmEscVelocF() As Boolean
        Get
            isDcmEscVelocF = m_valVeloc.bFld
        End Get
        Set(ByVal Value As Boolean)
            m_valVeloc.bFld = Value
        End Set
    End Property
#End Region
#End Region
    Public WriteOnly Property isSFrTrays() As Boolean
        Set(ByVal Value As Boolean)
            m_bSFrTrays = Value
        End Set
    End Property
    Public WriteOnly Property isProValveTrays() As Boolean
        Set(ByVal Value As Boolean)
            m_bProValveTrays = Value
        End Set
    End Property
    ''' <summary>
    ''' SF type applies only to SF trays. Other trays report 0, and an SF tray whose type was never
    ''' assigned reports 3, so the SF type 3 rules for receive width and inlet weir height apply
    ''' until a type is set.
    ''' </summary>
    Public Property intSFType() As Short
        Get
            If (m_bSFrTrays) Then
                If (m_bSFTypeSet) Then
                    intSFType = m_intSFType
                Else
                    'most likely
                    intSFType = 3
                End If
            Else
                intSFType = 0
            End If
        End Get
        Set(ByVal Value As Short)
            m_intSFType = Value
            m_bSFTypeSet = True
            RaiseEvent SFTypeUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Types 5 and 7 form the group this property reports; receive width and bottom blocking logic
    ''' test it.
    ''' </summary>
    Public ReadOnly Property isSFTraysWithMF() As Boolean
        Get
            isSFTraysWithMF = False
            If (intSFType = 5) Or (isSFTypeTriton) Then
                isSFTraysWithMF = True
            End If
        End Get
    End Property
    Public ReadOnly Property isSFTrays3T() As Boolean
        Get
            isSFTrays3T = False
            If (intSFType = 6) Then
                isSFTrays3T = True
            End If
        End Get
    End Property
    Public ReadOnly Property isSFType2() As Boolean
        Get
            isSFType2 = False
            If (intSFType = 2) Then isSFType2 = True
        End Get
    End Property
    Public ReadOnly Property isSFType3() As Boolean
        Get
            isSFType3 = False
            If (intSFType = 3) Then isSFType3 = True
        End Get
    End Property
    Public ReadOnly Property isSFType4() As Boolean
        Get
            isSFType4 = False
            If (intSFType = 4) Then isSFType4 = True
        End Get
    End Property
    Public ReadOnly Property isSFTypeTriton() As Boolean
        Get
            isSFTypeTriton = False
            If (intSFType = 7) Then isSFTypeTriton = True
        End Get
    End Property
    ''' <summary>
    ''' Assigns the SF type without raising SFTypeUpdate.
    ''' </summary>
    Public WriteOnly Property SetintSFType() As Short
        Set(ByVal Value As Short)
            m_intSFType = Value
            m_bSFTypeSet = True
        End Set
    End Property
#Region " Clamping Bar Width "
    Public Property ClampingBarWdtM() As Double
        Get
            ClampingBarWdtM = m_dblClampingBarWdt
        End Get
        Set(ByVal Value As Double)
            m_dblClampingBarWdt = Value
        End Set
    End Property
#End Region
#Region " Straight Bar Length "
    Public Property StraightLgt() As Double
        Get
            StraightLgt = StraightLgtM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            StraightLgtM = Value * objUCV.HeightConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Straight length defaults to 0.16 m until a positive value is entered.
    ''' </summary>
    Public Property StraightLgtM() As Double
        Get
            If (m_valStraightLgt.bFld) Then
                StraightLgtM = m_valStraightLgt.val
            Else
                StraightLgtM = 0.16
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valStraightLgt.bFld = True
                m_valStraightLgt.val = Value
            Else
                m_valStraightLgt.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property StraightLgtIn() As Double
        Get
            StraightLgtIn = StraightLgtM / objUCV.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property isStraightLgtF() As Boolean
        Get
            isStraightLgtF = m_valStraightLgt.bFld
        End Get
    End Property
#End Region
#Region " Downcomer Net Length "
    Public Property DcmNetLgtAbove() As Double
        Get
            DcmNetLgtAbove = DcmNetLgtAboveM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            DcmNetLgtAboveM = Value * objUCV.HeightConversionFactor
            RaiseEvent EscAreaUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Net downcomer length above is the entered value, or else the spacing above less the plate
    ''' height: 24 in spacing with a 4 in plate gives 20 in. PlateHtM reads this property only when
    ''' it is entered, so the two do not recurse.
    ''' </summary>
    Public Property DcmNetLgtAboveM() As Double
        Get
            If m_valDCLgtAbove.bFld Then
                DcmNetLgtAboveM = m_valDCLgtAbove.val
            Else
                DcmNetLgtAboveM = SpacingAboveM - PlateHtM
            End If
        End Get
        Set(ByVal Value As Double)
            ' Entering a net length unflags an entered plate height, because PlateHtM is then
            ' derived as spacing minus this length.
            If Value > 0.0# Then
                m_valDCLgtAbove.bFld = True
                m_valPlateHgt.bFld = False
                m_valDCLgtAbove.val = Value
                RaiseEvent DCLgtUpdate(Value)
            Else
                m_valDCLgtAbove.bFld = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Saves a net length when none is entered.
    ''' </summary>
    Public WriteOnly Property SetTotalLgtM() As Double
        Set(ByVal Value As Double)
            If Not m_valDCLgtAbove.bFld Then m_valDCLgtAbove.val = Value
        End Set
    End Property
    Public ReadOnly Property DcmNetLgtAboveIn() As Double
        Get
            DcmNetLgtAboveIn = DcmNetLgtAboveM / objUCV.MtoInCFac
        End Get
    End Property
    Public Property isDcmNetLgtF() As Boolean
        Get
            isDcmNetLgtF = m_valDCLgtAbove.bFld
        End Get
        Set(ByVal Value As Boolean)
            m_valDCLgtAbove.bFld = Value
        End Set
    End Property
    Public ReadOnly Property DcmNetLgtAbovePlusWeirIn() As Double
        Get
            DcmNetLgtAbovePlusWeirIn = DcmNetLgtAboveIn + WeirHtIn
        End Get
    End Property
    Public ReadOnly Property DcmNetLgtBelow() As Double
        Get
            DcmNetLgtBelow = DcmNetLgtBelowM / objUCV.HeightConversionFactor
        End Get
    End Property
#End Region
    ''' <summary>
    ''' The length below uses the entered net length above when there is one; otherwise it is the
    ''' spacing below less the plate height.
    ''' </summary>
    Public ReadOnly Property DcmNetLgtBelowM() As Double
        Get
            If m_valDCLgtAbove.bFld Then
                DcmNetLgtBelowM = m_valDCLgtAbove.val
            Else
                DcmNetLgtBelowM = SpacingBelowM - PlateHtM
            End If
        End Get
    End Property
    Public ReadOnly Property DcmNetLgtBelowIn() As Double
        Get
            DcmNetLgtBelowIn = DcmNetLgtBelowM / objUCV.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property DcmNetLgtBelowPlusWeirIn() As Double
        Get
            DcmNetLgtBelowPlusWeirIn = DcmNetLgtBelowIn + WeirHtIn
        End Get
    End Property
    ''' <summary>
    ''' Plate-in-downcomer flag. It zeroes radius and sump depth, gates entered plate heights, and
    ''' routes receive width through the SF rules.
    ''' </summary>
    Public Property isPlateinDC() As Boolean
        Get
            isPlateinDC = m_bIsPlateInDC
        End Get
        Set(ByVal Value As Boolean)
            m_bIsPlateInDC = Value
        End Set
    End Property
    ''' <summary>
    ''' Tray-kind setters store flags without raising events.
    ''' </summary>
    Public WriteOnly Property isBubbleCapTray() As Boolean
        Set(ByVal Value As Boolean)
            m_bBubbleCaps = Value
        End Set
    End Property
    Public WriteOnly Property isKittelTray() As Boolean
        Set(ByVal Value As Boolean)
            m_bKittel = Value
        End Set
    End Property
    Public WriteOnly Property isDiscAndDonutTray1() As Boolean
        Set(ByVal Value As Boolean)
            m_bDiscAndDonut = Value
        End Set
    End Property
    Public WriteOnly Property isBaffleTray() As Boolean
        Set(ByVal Value As Boolean)
            m_bBaffle = Value
        End Set
    End Property
    Public WriteOnly Property NominalCapSizeIn() As Double
        Set(ByVal Value As Double)
            m_dblNominalCapSizeIn = Value
        End Set
    End Property
    Public Property LiqRateGPM() As Double 'Design LIQ RATE IN GAL/Min
        Get
            LiqRateGPM = m_dblLiqRateGPM
        End Get
        Set(ByVal Value As Double)
            m_dblLiqRateGPM = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting the required area also resets the current orifice area to it; OrificeAreaFt2 can
    ''' then be changed independently.
    ''' </summary>
    Public Property RequiredOrificeAreaFt2() As Double 'SQ FT
        Get
            RequiredOrificeAreaFt2 = m_dblRequiredOrificeAreaFt2
        End Get
        Set(ByVal Value As Double)
            m_dblRequiredOrificeAreaFt2 = Value
            m_dblOrificeAreaFt2 = Value
        End Set
    End Property
    Public Property OrificeAreaFt2() As Double 'SQ FT
        Get
            OrificeAreaFt2 = m_dblOrificeAreaFt2
        End Get
        Set(ByVal Value As Double)
            m_dblOrificeAreaFt2 = Value
        End Set
    End Property
    ''' <summary>
    ''' True when a weir length or blocking percentage was entered and the resulting weir is shorter
    ''' than the top chord.
    ''' </summary>
    Public ReadOnly Property isWeirBlock() As Boolean
        Get
            isWeirBlock = False
            If (isTopWeirLgtF Or ispctBlTopWeirF) Then
                If (TopWeirLgtM < TopChordLgtM) Then
                    isWeirBlock = True
                End If
            End If
        End Get
    End Property
#Region " Support Pipe Diameter "
    ''' <summary>
    ''' Returns the stored diameter whether or not it is flagged.
    ''' </summary>
    Public Property SupportPipeDiaM() As Double
        Get
            SupportPipeDiaM = m_valSupportPipeDia.val
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valSupportPipeDia.bFld = True
                m_valSupportPipeDia.val = Value
            Else
                m_valSupportPipeDia.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property SupportPipeDiaFt() As Double
        Get
            SupportPipeDiaFt = SupportPipeDiaM / objUCV.MtoFtCFac
        End Get
    End Property
    Public ReadOnly Property SupportPipeDiaIn() As Double
        Get
            SupportPipeDiaIn = SupportPipeDiaM / objUCV.MtoInCFac
        End Get
    End Property
    ''' <summary>
    ''' The display form uses TwrDiaConversionFactor rather than the length factor.
    ''' </summary>
    Public Property SupportPipeDia() As Double
        Get
            SupportPipeDia = SupportPipeDiaM / objUCV.TwrDiaConversionFactor
        End Get
        Set(ByVal Value As Double)
            SupportPipeDiaM = Value * objUCV.TwrDiaConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    Public ReadOnly Property isSupportPipeDiaF() As Boolean
        Get
            isSupportPipeDiaF = m_valSupportPipeDia.bFld
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Clears the design inputs, largely by passing 0 to the metre setters, which unflag entered
    ''' values; a few fields are written directly instead.
    ''' </summary>
    Public Sub DeleteDesignParameters()
        Me.TopWdtM = 0.0#
        Me.KickBackM = 0.0#
        Me.BtmWdtM = 0.0#
        Me.TopWeirLgtM = 0.0#
        Me.PctBlTopWeirSet = 0.0#
        Me.RadiusM = 0.0#
        Me.ReceiveWdtM = 0.0#
        Me.BtmEfChordLgtM = 0.0#
        Me.PctBlBtmChordSet = 0.0#
        Me.WeirHtM = 0.0#
        Me.InlWeirHtM = 0.0#
        Me.SmpDepthM = 0.0#
        Me.ClearanceM = 0.0#
        m_valClearance.val = 0.0#
        Me.TopGrossAreaM2 = 0.0#
        Me.TopNetAreaM2 = 0.0#
        Me.BtmNetAreaM2 = 0.0#
        Me.EscAreaM2 = 0.0#
        Me.NyeInsertHtM = 0.0#
        Me.NyeInsertWdtM = 0.0#
        Me.StraightLgtM = 0.0#
        ' SF type fields are reset directly, so SFTypeUpdate is not raised.
        Me.m_intSFType = 0
        Me.m_bSFTypeSet = False
        Me.SupportPipeDiaM = 0.0#
        Me.DcmEscVelocMS = 0.0#
        Me.DcmNetLgtAboveM = 0.0#
        ' Passing 0 counts as a set chord count, because the setter flags values of 0 or more.
        ' Afterwards intNumberOfChords reports 0 rather than calling CalcNumberOfChords; a
        ' negative value restores the calculation.
        Me.intNumberOfChordsSet = 0
        m_dblNoOfCLHoles = 0.0#
        Me.TopOffcCtoCDistM = 0.0#
        Me.OffcOffsetToWM = 0.0#
        Me.GapLgtM = 0.0#
        Me.GapAreaM2 = 0.0#
        Me.ChordalLossM = 0.0#
        ' Returns the downcomer to no-box mode.
        m_bNoBoxx = True
        Me.PlateHtM = 0.0#
        Me.FWClearanceM = 0.0#
        Me.GapWdtM = 0.0#
        Me.CenterHoleDiaM = 0.0#
        Me.OpeningAreaM2 = 0.0#
        Me.CurtainAreaM2 = 0.0#
        Me.TrussDepthM = 0.0#
        Me.SealPanWeirHtM = 0.0#
        Me.SealPanClearanceVertM = 0.0#
        Me.SealPanClearanceHorizM = 0.0#
        Me.SealPanSpacingM = 0.0#
        Me.SealPanBtmWdtM = 0.0#
        Me.SealPanSubmergedLgtM = 0.0#
        Me.SealPanTotalOpenLgtM = 0.0#
        ' Dam height and the dam and seal-pan flags are cleared. isSealPanDamSet False also
        ' unflags the total open length.
        m_valSPDHeight.val = 0.0#
        m_valSPDHeight.bFld = False
        Me.isSealPanDamSet = False
        m_bIsSealPan = False
    End Sub
    ''' <summary>
    ''' Stores the count and flags it for values of 0 or more; negatives return to the calculated
    ''' count.
    ''' </summary>
    Public WriteOnly Property intNumberOfChordsSet() As Short
        Set(ByVal Value As Short)
            m_intNumberOfChords = Value
            If Value >= 0 Then
                m_bNumberOfChordsSet = True
            Else
                m_bNumberOfChordsSet = False
            End If
        End Set
    End Property
#Region " Number of Chords "
    Public Property intNumberOfChords() As Short
        Get
            If (m_bNumberOfChordsSet) Then
                intNumberOfChords = m_intNumberOfChords
            Else
                intNumberOfChords = CalcNumberOfChords()
            End If
        End Get
        Set(ByVal Value As Short)
            intNumberOfChordsSet = Value
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Finds the smallest i from 4 to 400 for which objTF.ChordLgt of the tower diameter at angle
    ''' 2π/i drops below the manhole diameter less 0.0254 m. If none qualifies, the loop ends with i
    ''' at 401, and that value is returned.
    ''' </summary>
    Private Function CalcNumberOfChords() As Short
        Dim chordLength As Double
        Dim i As Short
        For i = 4 To 400
            Dim cnum1 As Double = 2 * objUCV.Pi / i
            chordLength = objTF.ChordLgt(m_dblTwrDia, cnum1)
            If chordLength < m_dblManholeDia - 0.0254 Then
                Exit For
            End If
        Next
        CalcNumberOfChords = i
    End Function
#End Region
    Public ReadOnly Property isNumberOfChordsF() As Boolean
        Get
            isNumberOfChordsF = m_bNumberOfChordsSet
        End Get
    End Property
    Public Property intSPLocationID() As Short
        Get
            intSPLocationID = m_intSPLocationID
        End Get
        Set(ByVal Value As Short)
            m_intSPLocationID = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns 3 while no positive count is stored.
    ''' </summary>
    Public Property intNumberOfPanOpenings() As Short
        Get
            If (m_intNumberOfPanOpenings > 0) Then
                intNumberOfPanOpenings = m_intNumberOfPanOpenings
            Else
                intNumberOfPanOpenings = 3 'not entered yet
            End If
        End Get
        Set(ByVal Value As Short)
            m_intNumberOfPanOpenings = Value
        End Set
    End Property
    ''' <summary>
    ''' Only positive counts set the flag. Zero or negative stores the value and leaves the flag as
    ''' it was.
    ''' </summary>
    Public WriteOnly Property intNumberOfNotchesSet() As Short
        Set(ByVal Value As Short)
            m_intNumberOfNotches = Value
            If (Value > 0) Then
                m_bNumberOfNotchesSet = True
            End If
        End Set
    End Property
#Region "Number of Notches"
    ''' <summary>
    ''' The count is 0 unless the weir is notched; then it is the set count, or the calculated one
    ''' from intNoOfNotchesCalc.
    ''' </summary>
    Public Property intNumberOfNotches() As Short
        Get
            If (m_bNotchedWeir) Then
                If (m_bNumberOfNotchesSet) Then
                    intNumberOfNotches = m_intNumberOfNotches
                Else
                    intNumberOfNotches = intNoOfNotchesCalc
                End If
            Else
                intNumberOfNotches = 0
            End If
        End Get
        Set(ByVal Value As Short)
            ' Setting any count marks the weir as notched. A zero asks a yes/no question taken
            ' from KGStr1(94): No turns notching off, and Yes switches to the calculated count.
            m_bNotchedWeir = True
            If (Value = 0) Then
                If (MsgBox(KGStr1(94), MsgBoxStyle.YesNo) = MsgBoxResult.No) Then
                    m_bNotchedWeir = False
                Else
                    m_bNumberOfNotchesSet = False
                End If
            Else
                intNumberOfNotchesSet = Value
            End If
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
#End Region
    Public Property intNoOfNotchesCalc() As Short
        Get
            intNoOfNotchesCalc = m_intNoOfNotchesCalc
        End Get
        Set(ByVal Value As Short)
            m_intNoOfNotchesCalc = Value
        End Set
    End Property
    Public ReadOnly Property isNumberOfNotchesF() As Boolean
        Get
            isNumberOfNotchesF = m_bNumberOfNotchesSet
        End Get
    End Property
    Public Property isNotchedWeir() As Boolean
        Get
            isNotchedWeir = m_bNotchedWeir
        End Get
        Set(ByVal Value As Boolean)
            m_bNotchedWeir = Value
        End Set
    End Property
    ''' <summary>
    ''' Half the diameter less the centre offset: a 4 m tower with a 1 m offset gives 1 m.
    ''' </summary>
    Public ReadOnly Property TopOffcCtoWDistM() As Double
        Get
            Return m_dblTwrDia / 2.0# - TopOffcCtoCDistM
        End Get
    End Property
    Public Property TopOffcCtoCDist() As Double
        Get
            TopOffcCtoCDist = TopOffcCtoCDistM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            m_dblTopOffcCtoCDist = Value * objUCV.LengthConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' The metre setter ignores zero and negatives, while the display setter above writes the field
    ''' without that check.
    ''' </summary>
    Public Property TopOffcCtoCDistM() As Double
        Get
            TopOffcCtoCDistM = m_dblTopOffcCtoCDist
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then m_dblTopOffcCtoCDist = Value
        End Set
    End Property
    Public ReadOnly Property TopOffcCtoCDistIn() As Double
        Get
            TopOffcCtoCDistIn = TopOffcCtoCDistM / objUCV.MtoInCFac
        End Get
    End Property
    Public Property OffcOffsetToWM() As Double
        Get
            OffcOffsetToWM = m_dblOffcOffsetToW
        End Get
        Set(ByVal Value As Double)
            m_dblOffcOffsetToW = Value
        End Set
    End Property
    Public Property OffcOffsetToW() As Double
        Get
            OffcOffsetToW = m_dblOffcOffsetToW / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            m_dblOffcOffsetToW = Value * objUCV.LengthConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Warns when the offset exceeds half the top-to-bottom width difference: top 0.6 m and bottom
    ''' 0.4 m allow at most 0.1 m.
    ''' </summary>
    Public ReadOnly Property isOffsetWarning() As Boolean
        Get
            If (m_dblOffcOffsetToW > (TopWdtM - BtmWdtM) / 2.0#) Then
                isOffsetWarning = True
            Else
                isOffsetWarning = False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Chordal loss is 0 without a box (including type 1), or the entered value when there is one.
    ''' Otherwise it is half the difference between the top chord and a chord on a circle shrunk by
    ''' ring width plus a margin, 0.04 m for type 2 and 0.025 m for types 3 to 6, with distances
    ''' moved inward by the same amount. Types 3 and 5 start from the near-edge chord; unlisted
    ''' types give 0.
    ''' </summary>
    Public Property ChordalLossM() As Double
        Get
            Dim smallChordLgt As Double
            Select Case True
                Case isNoBoxx
                    ChordalLossM = 0.0#
                Case m_valChordalLoss.bFld
                    ChordalLossM = m_valChordalLoss.val
                Case Else
                    Select Case intType
                        Case 1
                            ChordalLossM = 0.0#
                        Case 2
                            ' For example, a 2.0 m top chord and a 1.8 m inset chord give 0.1 m
                            ' per side.
                            ChordalLossM = (TopChordLgtM - _
                                objTF.SgmLgtCalc(m_dblTwrDia - (2.0# * (m_dblRingWdt + 0.04)), _
                                (TopEtoWDistM - (m_dblRingWdt + 0.04)), _
                                WallDistanceM - (m_dblRingWdt + 0.04))) _
                                / 2.0#
                        Case 4, 6
                            ChordalLossM = (TopChordLgtM - _
                                    objTF.SgmLgtCalc(m_dblTwrDia - (2.0# * (m_dblRingWdt + 0.025)), _
                                    (TopEtoWDistM - (m_dblRingWdt + 0.025)), _
                                    WallDistanceM - (m_dblRingWdt + 0.025))) _
                                     / 2.0#
                        Case 3, 5
                            smallChordLgt = objTF.SgmLgtCalc(m_dblTwrDia, TopEtoWDistM, WallDistanceM)
                            ChordalLossM = (smallChordLgt - _
                                    objTF.SgmLgtCalc(m_dblTwrDia - (2.0# * (m_dblRingWdt + 0.025)), _
                                    (TopEtoWDistM - (m_dblRingWdt + 0.025)), _
                                    WallDistanceM - (m_dblRingWdt + 0.025))) _
                                     / 2.0#
                    End Select
            End Select
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valChordalLoss.bFld = True
                m_valChordalLoss.val = Value
            Else
                m_valChordalLoss.bFld = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' The display setter also switches box mode: a positive loss enables the box. Zero asks a
    ''' yes/no question taken from KGStr1(205), where Yes keeps the box and No removes it.
    ''' </summary>
    Public Property ChordalLoss() As Double
        Get
            ChordalLoss = ChordalLossM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            m_valChordalLoss.val = Value * objUCV.LengthConversionFactor
            If Value > 0 Then
                m_valChordalLoss.bFld = True
                m_bNoBoxx = False
            Else
                m_valChordalLoss.bFld = False
                If (MsgBox(KGStr1(205), MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then 'Yes was chosen
                    m_bNoBoxx = False
                Else
                    m_bNoBoxx = True
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Box length is the smaller top chord less the loss at both ends: 2.0 m − 2 × 0.1 m = 1.8 m.
    ''' </summary>
    Public ReadOnly Property BoxLgtM() As Double
        Get
            BoxLgtM = SmallerTopChordLgtM - 2.0# * ChordalLossM
        End Get
    End Property
    Public ReadOnly Property BoxLgt() As Double
        Get
            BoxLgt = BoxLgtM / objUCV.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property isChordalLossF() As Boolean
        Get
            isChordalLossF = m_valChordalLoss.bFld
        End Get
    End Property
    ''' <summary>
    ''' Returns True for type 1 whatever m_bNoBoxx holds.
    ''' </summary>
    Public Property isNoBoxx() As Boolean
        Get
            If (intType = 1) Then
                isNoBoxx = True
            Else
                isNoBoxx = m_bNoBoxx
            End If
        End Get
        Set(ByVal Value As Boolean)
            m_bNoBoxx = Value
        End Set
    End Property
    Public Property PlateHt() As Double
        Get
            PlateHt = PlateHtM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            PlateHtM = Value * objUCV.HeightConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
#Region " Maximum Plate Height "
    ''' <summary>
    ''' An entered or saved plate height applies only with a plate in the downcomer. For
    ''' plate-in-downcomer or Nye trays, the default is the Nye insert height, 6 in for SF type 2,
    ''' spacing above less an entered net length, 0.057 m for SF 3T, or else 4 in. Other trays get
    ''' 0.
    ''' </summary>
    Public Property PlateHtM() As Double
        Get
            If (m_valPlateHgt.bFld Or m_bPlateHgtSet) And (isPlateinDC) Then
                PlateHtM = m_valPlateHgt.val
            ElseIf (isPlateinDC Or m_bNyeTrays) Then
                If (m_bNyeTrays) Then
                    PlateHtM = NyeInsertHtM
                ElseIf (isSFType2) Then
                    PlateHtM = 6 * objUCV.MtoInCFac
                ElseIf (isDcmNetLgtF) Then
                    PlateHtM = SpacingAboveM - DcmNetLgtAboveM
                ElseIf isSFTrays3T Then
                    PlateHtM = 0.057
                Else
                    PlateHtM = 4 * objUCV.MtoInCFac
                End If
            Else
                PlateHtM = 0.0#
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valPlateHgt.bFld = True
                m_valPlateHgt.val = Value
            Else
                m_valPlateHgt.bFld = False
                m_bPlateHgtSet = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Saves a plate height and sets the saved flag, regardless of any entered value.
    ''' </summary>
    Public WriteOnly Property SetPlateHtM() As Double
        Set(ByVal Value As Double)
            m_valPlateHgt.val = Value
            m_bPlateHgtSet = True
        End Set
    End Property
#End Region
    Public ReadOnly Property PlateHtIn() As Double
        Get
            PlateHtIn = PlateHtM / objUCV.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property isPlateHtF() As Boolean
        Get
            isPlateHtF = m_valPlateHgt.bFld
        End Get
    End Property
#Region " Front/Back Wall Clearance "
    Public Property FWClearance() As Double
        Get
            FWClearance = FWClearanceM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' A zero entry asks a yes/no question taken from KGStr1(226): Yes clears the entry,
            ' and No records an entered clearance of 0.
            If (Value = 0.0#) Then
                If (MsgBox(KGStr1(226), MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                    FWClearanceM = 0
                Else
                    m_valFWClr.bFld = True
                    m_valFWClr.val = 0.0#
                End If
            Else
                FWClearanceM = Value * objUCV.HeightConversionFactor
            End If
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Front-wall clearance is the entered or saved value. Otherwise it is the saved front-wall
    ''' area spread over the bottom effective chord less twice the envelope width, so 0.06 m² over
    ''' 1.2 − 0.1 m gives about 0.055 m. It is 0 when the chord is not positive.
    ''' </summary>
    Public Property FWClearanceM() As Double
        Get
            If (m_valFWClr.bFld Or m_bFWClrSet) Then
                FWClearanceM = m_valFWClr.val
            ElseIf BtmEfChordLgtM > 0 Then
                FWClearanceM = FWAreaM2 / (BtmEfChordLgtM - 2 * m_dblEnvelopeWdt)
            Else
                FWClearanceM = 0.0#
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valFWClr.bFld = True
                m_valFWClr.val = Value
            Else
                m_valFWClr.bFld = False
                m_bFWClrSet = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Restores a saved clearance as entered, including 0.
    ''' </summary>
    Public WriteOnly Property FWClearanceMSaved() As Double
        Set(ByVal Value As Double)
            m_valFWClr.bFld = True
            m_valFWClr.val = Value
        End Set
    End Property
    ''' <summary>
    ''' Saves positive clearances and sets the saved flag; zero or negatives are ignored.
    ''' </summary>
    Public WriteOnly Property SetFWClearanceM() As Double
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valFWClr.val = Value
                m_bFWClrSet = True
            End If
        End Set
    End Property
#End Region
    Public ReadOnly Property FWArea() As Double
        Get
            FWArea = FWAreaM2 / objUCV.AreaConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' With a clearance entered or saved, the area is clearance times bottom effective chord;
    ''' otherwise it is the stored area. FWClearanceM reads this only in its derived branch, so the
    ''' two do not recurse.
    ''' </summary>
    Public Property FWAreaM2() As Double
        Get
            If m_valFWClr.bFld Or m_bFWClrSet Then
                FWAreaM2 = FWClearanceM * BtmEfChordLgtM
            Else
                FWAreaM2 = m_dblFWAreaSaved
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_dblFWAreaSaved = Value
            Else
                m_dblFWAreaSaved = 0.0#
            End If
        End Set
    End Property
    Public Property isFWClearanceF() As Boolean
        Get
            isFWClearanceF = m_valFWClr.bFld
        End Get
        Set(ByVal Value As Boolean)
            m_valFWClr.bFld = Value
        End Set
    End Property
    ''' <summary>
    ''' Stores the hole count. Negatives unset the flag, and 0 asks the KGStr1(226) question, where
    ''' Yes treats the count as not set.
    ''' </summary>
    Public Property NoOfCLHoles() As Double
        Get
            NoOfCLHoles = m_dblNoOfCLHoles
        End Get
        Set(ByVal Value As Double)
            m_dblNoOfCLHoles = Value
            If (Value < 0.0#) Then
                m_bNoOfCLHolesSet = False
            Else
                m_bNoOfCLHolesSet = True
                If (Value = 0.0#) Then
                    If (MsgBox(KGStr1(226), MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                        m_bNoOfCLHolesSet = False
                    End If
                End If
            End If
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Loads a count as set, clamping negatives to 0.
    ''' </summary>
    Public WriteOnly Property NoOfCLHolesSaved() As Double
        Set(ByVal Value As Double)
            m_bNoOfCLHolesSet = True
            If (Value < 0.0#) Then
                m_dblNoOfCLHoles = 0.0#
            Else
                m_dblNoOfCLHoles = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Writes a count when none is set.
    ''' </summary>
    Public WriteOnly Property NoOfCLHolesSet() As Double
        Set(ByVal Value As Double)
            If Not (isNoOfCLHolesF) Then m_dblNoOfCLHoles = Value
        End Set
    End Property
    Public Property isNoOfCLHolesF() As Boolean
        Get
            isNoOfCLHolesF = m_bNoOfCLHolesSet
        End Get
        Set(ByVal Value As Boolean)
            m_bNoOfCLHolesSet = Value
        End Set
    End Property
#Region " Gap Width "
    Public Property GapWdt() As Double
        Get
            GapWdt = GapWdtM / objUCV.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            GapWdtM = Value * objUCV.SmallDimConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Envelope width when it is positive, otherwise the gap width.
    ''' </summary>
    Public ReadOnly Property GapOrEnvelopeWdtM() As Double
        Get
            If m_dblEnvelopeWdt > 0.0# Then
                GapOrEnvelopeWdtM = m_dblEnvelopeWdt
            Else
                GapOrEnvelopeWdtM = GapWdtM
            End If
        End Get
    End Property
    Public ReadOnly Property GapOrEnvelopeWdtIn() As Double
        Get
            GapOrEnvelopeWdtIn = GapOrEnvelopeWdtM / objUCV.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property GapWdtIn() As Double
        Get
            GapWdtIn = GapWdtM / objUCV.MtoInCFac
        End Get
    End Property
    ''' <summary>
    ''' Gap width is entered, or else an entered or saved gap area divided by the gap length when
    ''' the length is positive, or else 0.
    ''' </summary>
    Public Property GapWdtM() As Double
        Get
            If (m_valGWdt.bFld) Then
                GapWdtM = m_valGWdt.val
            ElseIf (GapLgtM > 0.0#) And (isGapAreaF Or m_bGAreaSet) Then
                GapWdtM = GapAreaM2 / GapLgtM
            Else
                GapWdtM = 0.0#
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0.0# Then
                m_valGWdt.bFld = True
                m_valGWdt.val = Value
            Else
                m_valGWdt.bFld = False
            End If
        End Set
    End Property
    Public Property isGapWdtF() As Boolean
        Get
            isGapWdtF = m_valGWdt.bFld
        End Get
        Set(ByVal Value As Boolean)
            m_valGWdt.bFld = Value
        End Set
    End Property
#End Region
#Region " Centerhole Diameter "
    Public Property CenterHoleDia() As Double
        Get
            CenterHoleDia = CenterHoleDiaM / objUCV.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            CenterHoleDiaM = Value * objUCV.SmallDimConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Centre hole diameter: the entered value, else 0.019 m or 0.013 m when those flags are set
    ''' (the 19 mm flag is checked first), else 0.025 m.
    ''' </summary>
    Public Property CenterHoleDiaM() As Double
        Get
            If (m_valCentHoleDia.bFld) Then
                CenterHoleDiaM = m_valCentHoleDia.val
            ElseIf (isCenterHoleDia19Mm) Then
                CenterHoleDiaM = 0.019
            ElseIf (isCenterHoleDia13Mm) Then
                CenterHoleDiaM = 0.013
            Else
                CenterHoleDiaM = 0.025
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valCentHoleDia.bFld = True
                m_valCentHoleDia.val = Value
            Else
                m_valCentHoleDia.bFld = False
            End If
        End Set
    End Property
#Region " Centerhole Diameter = 19 and 13 mm"
    Public Property isCenterHoleDiaF() As Boolean
        Get
            isCenterHoleDiaF = m_valCentHoleDia.bFld
        End Get
        Set(ByVal Value As Boolean)
            m_valCentHoleDia.bFld = Value
        End Set
    End Property
    Public Property isCenterHoleDia19Mm() As Boolean
        Get
            isCenterHoleDia19Mm = m_bCenterHoleDia19Mm
        End Get
        Set(ByVal Value As Boolean)
            m_bCenterHoleDia19Mm = Value
        End Set
    End Property
    Public Property isCenterHoleDia13Mm() As Boolean
        Get
            isCenterHoleDia13Mm = m_bCenterHoleDia13Mm
        End Get
        Set(ByVal Value As Boolean)
            m_bCenterHoleDia13Mm = Value
        End Set
    End Property
#End Region
#End Region
    ''' <summary>
    ''' Circle area π·d²/4: 0.025 m gives about 0.00049 m².
    ''' </summary>
    Public ReadOnly Property CenterHoleAreaM2() As Double
        Get
            CenterHoleAreaM2 = objUCV.Pi * CenterHoleDiaM * CenterHoleDiaM / 4
        End Get
    End Property
#Region " Gap Center Length"
    Public Property GapLgt() As Double
        Get
            GapLgt = GapLgtM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            GapLgtM = Value * objUCV.LengthConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Gap length is entered, or else an entered area over an entered width, or else the stored
    ''' value. The three gap getters call each other only through branches that return stored
    ''' values, so they do not loop.
    ''' </summary>
    Public Property GapLgtM() As Double
        Get
            If (m_valGLgt.bFld) Then
                GapLgtM = m_valGLgt.val
            ElseIf (isGapAreaF) And (isGapWdtF) Then
                GapLgtM = GapAreaM2 / GapWdtM
            Else
                GapLgtM = m_valGLgt.val
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valGLgt.bFld = True
                m_valGLgt.val = Value
            Else
                m_valGLgt.bFld = False
            End If
        End Set
    End Property
    Public WriteOnly Property SetGapLgtM() As Double
        Set(ByVal Value As Double)
            If Not isGapLgtF Then m_valGLgt.val = Value
        End Set
    End Property
    Public Property isGapLgtF() As Boolean
        Get
            isGapLgtF = m_valGLgt.bFld
        End Get
        Set(ByVal Value As Boolean)
            m_valGLgt.bFld = Value
        End Set
    End Property
#End Region
#Region " Gap Area "
    Public Property GapArea() As Double
        Get
            GapArea = GapAreaM2 / objUCV.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            GapAreaM2 = Value * objUCV.AreaConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Gap area is entered, or else width times length when the width is entered, or else the saved
    ''' value, or else 0.
    ''' </summary>
    Public Property GapAreaM2() As Double
        Get
            If m_valGArea.bFld Then
                GapAreaM2 = m_valGArea.val
            ElseIf (isGapWdtF) Then
                GapAreaM2 = GapWdtM * GapLgtM
            ElseIf m_bGAreaSet Then
                GapAreaM2 = m_valGArea.val
            Else
                GapAreaM2 = 0.0#
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valGArea.bFld = True
                m_valGArea.val = Value
            Else
                m_valGArea.bFld = False
            End If
        End Set
    End Property
    Public WriteOnly Property SetGapAreaM2() As Double
        Set(ByVal Value As Double)
            If Not m_valGArea.bFld Then
                m_valGArea.val = Value
                m_bGAreaSet = True
            End If
        End Set
    End Property
#End Region
    Public ReadOnly Property CLHolesArea() As Double
        Get
            CLHolesArea = CLHolesAreaM2 / objUCV.AreaConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Count times the centre-hole area: 10 holes of 0.025 m give about 0.0049 m².
    ''' </summary>
    Public ReadOnly Property CLHolesAreaM2() As Double
        Get
            CLHolesAreaM2 = NoOfCLHoles * objTF.CircleAreaCalc(CenterHoleDiaM)
        End Get
    End Property
    Public ReadOnly Property GapOrCLHolesArea1Side() As Double
        Get
            GapOrCLHolesArea1Side = GapOrCLHolesArea1SideM2 / objUCV.AreaConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Type 1 uses the gap area; other types halve the centre-hole area to get one side.
    ''' </summary>
    Public ReadOnly Property GapOrCLHolesArea1SideM2() As Double
        Get
            If (intType = 1) Then
                GapOrCLHolesArea1SideM2 = GapAreaM2
            Else
                GapOrCLHolesArea1SideM2 = CLHolesAreaM2 / 2.0#
            End If
        End Get
    End Property
    Public Property isGapAreaF() As Boolean
        Get
            isGapAreaF = m_valGArea.bFld
        End Get
        Set(ByVal Value As Boolean)
            m_valGArea.bFld = Value
        End Set
    End Property
    Public Property isCLHolesLow() As Boolean
        Get
            isCLHolesLow = m_bCLHolesLow
        End Get
        Set(ByVal Value As Boolean)
            m_bCLHolesLow = Value
        End Set
    End Property
    Public Property isCLHolesHigh() As Boolean
        Get
            isCLHolesHigh = m_bCLHolesHigh
        End Get
        Set(ByVal Value As Boolean)
            m_bCLHolesHigh = Value
        End Set
    End Property
    Public Property isGapWdtCorrected() As Boolean
        Get
            isGapWdtCorrected = m_bGWsetGood
        End Get
        Set(ByVal Value As Boolean)
            m_bGWsetGood = Value
        End Set
    End Property
    Public WriteOnly Property isMetricDefaultUnits() As Boolean
        Set(ByVal Value As Boolean)
            m_bMetDefaultUnits = Value
        End Set
    End Property
#Region " Opening Area "
    Public Property OpeningArea() As Double
        Get
            OpeningArea = OpeningAreaM2 / objUCV.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            OpeningAreaM2 = Value * objUCV.AreaConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Opening area is the entered value, or else the calculated square-foot value converted to
    ''' square metres.
    ''' </summary>
    Public Property OpeningAreaM2() As Double
        Get
            If m_valOpArea.bFld Then
                OpeningAreaM2 = m_valOpArea.val
            Else
                OpeningAreaM2 = m_dblOpAreaCalcFt2 * objUCV.M2toFt2CFac
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valOpArea.bFld = True
                m_valOpArea.val = Value
            Else
                m_valOpArea.bFld = False
            End If
        End Set
    End Property
    Public Property OpeningAreaCalcFt2() As Double
        Get
            OpeningAreaCalcFt2 = m_dblOpAreaCalcFt2
        End Get
        Set(ByVal Value As Double)
            m_dblOpAreaCalcFt2 = Value
        End Set
    End Property
    Public ReadOnly Property isOpeningAreaF() As Boolean
        Get
            isOpeningAreaF = m_valOpArea.bFld
        End Get
    End Property
#End Region
#Region " Curtain Area "
    Public Property CurtainArea() As Double
        Get
            CurtainArea = CurtainAreaM2 / objUCV.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            CurtainAreaM2 = Value * objUCV.AreaConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Curtain area defaults to (spacing above − weir height − truss depth) × top weir length: (0.6
    ''' − 0.05 − 0.075) m × 1.0 m = 0.475 m².
    ''' </summary>
    Public Property CurtainAreaM2() As Double
        Get
            If (isCurtainAreaF) Then
                CurtainAreaM2 = m_valCrtnArea.val
            Else
                CurtainAreaM2 = (SpacingAboveM - WeirHtM - TrussDepthM) _
                        * TopWeirLgtM
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valCrtnArea.bFld = True
                m_valCrtnArea.val = Value
            Else
                m_valCrtnArea.bFld = False
            End If
        End Set
    End Property
#End Region
    Public ReadOnly Property CurtainAreaFt2() As Double
        Get
            CurtainAreaFt2 = CurtainAreaM2 / objUCV.M2toFt2CFac
        End Get
    End Property
    Public ReadOnly Property isCurtainAreaF() As Boolean
        Get
            isCurtainAreaF = m_valCrtnArea.bFld
        End Get
    End Property
#Region " Truss Depth "
    Public Property TrussDepth() As Double
        Get
            TrussDepth = TrussDepthM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            TrussDepthM = Value * objUCV.HeightConversionFactor
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property
    ''' <summary>
    ''' Truss depth defaults to 0.075 m.
    ''' </summary>
    Public Property TrussDepthM() As Double
        Get
            If (isTrussDepthF) Then
                TrussDepthM = m_valTBDepth.val
            Else
                TrussDepthM = 0.075
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valTBDepth.bFld = True
                m_valTBDepth.val = Value
            Else
                m_valTBDepth.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property TrussDepthIn() As Double
        Get
            TrussDepthIn = TrussDepthM / objUCV.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property isTrussDepthF() As Boolean
        Get
            isTrussDepthF = m_valTBDepth.bFld
        End Get
    End Property
#End Region
#Region " Sealpan Weir Height "
    Public Property SealPanWeirHt() As Double
        Get
            SealPanWeirHt = SealPanWeirHtM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            SealPanWeirHtM = Value * objUCV.HeightConversionFactor
        End Set
    End Property
    ''' <summary>
    ''' Seal pan weir height is the entered value. Otherwise, with metric defaults, it is the
    ''' vertical clearance plus 0.025 m with a floor of 0.1 m; without them it is the vertical
    ''' clearance in inches plus 1, with a floor of 4 in. So 2 in of clearance gives 4 in, and 3.5
    ''' in gives 4.5 in.
    ''' </summary>
    Public Property SealPanWeirHtM() As Double
        Get
            Dim mn, cl1pt1m As Double
            If (m_valSPWeirHt.bFld) Then
                SealPanWeirHtM = m_valSPWeirHt.val
            ElseIf (m_bMetDefaultUnits) Then
                cl1pt1m = SealPanClearanceVertM + 0.025
                If (cl1pt1m < 0.1) Then cl1pt1m = 0.1
                SealPanWeirHtM = cl1pt1m
            Else
                mn = SealPanClearanceVertIn + 1
                If mn < 4 Then mn = 4
                SealPanWeirHtM = mn * objUCV.MtoInCFac
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valSPWeirHt.bFld = True
                m_valSPWeirHt.val = Value
            Else
                m_valSPWeirHt.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property SealPanWeirHtIn() As Double
        Get
            SealPanWeirHtIn = SealPanWeirHtM / objUCV.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property isSealPanWeirHtF() As Boolean
        Get
            isSealPanWeirHtF = m_valSPWeirHt.bFld
        End Get
    End Property
#End Region
    Public ReadOnly Property SealPanWeirLgt() As Double
        Get
            SealPanWeirLgt = SealPanWeirLgtM / objUCV.LengthConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Seal pan weir length is the segment chord at the pan bottom width plus horizontal clearance
    ''' for type 1. Types 4 and 6 measure from the centre distance minus half the pan width and the
    ''' clearance, and other types from the centre distance plus those amounts.
    ''' </summary>
    Public ReadOnly Property SealPanWeirLgtM() As Double
        Get
            If (intType = 1) Then
                SealPanWeirLgtM = objTF.SgmLgtCalc(m_dblTwrDia, (SealPanBtmWdtM _
                            + SealPanClearanceHorizM), WallDistanceM)
            ElseIf ((intType = 4) Or (intType = 6)) Then
                SealPanWeirLgtM = objTF.SgmLgtCalc(m_dblTwrDia, (TopCtoWDistM - (SealPanBtmWdtM / 2.0#) - SealPanClearanceHorizM), WallDistanceM)
            Else
                SealPanWeirLgtM = objTF.SgmLgtCalc(m_dblTwrDia, (TopCtoWDistM + (SealPanBtmWdtM / 2.0#) + SealPanClearanceHorizM), WallDistanceM)
            End If
        End Get
    End Property
    Public ReadOnly Property SealPanWeirLgtIn() As Double
        Get
            SealPanWeirLgtIn = SealPanWeirLgtM / objUCV.MtoInCFac
        End Get
    End Property
#Region " Sealpan Clearance Vert"
    Public Property SealPanClearanceVert() As Double
        Get
            SealPanClearanceVert = SealPanClearanceVertM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            SealPanClearanceVertM = Value * objUCV.HeightConversionFactor
        End Set
    End Property
    ''' <summary>
    ''' Vertical clearance defaults to the downcomer clearance plus 0.013 m with metric defaults, or
    ''' plus 0.5 in otherwise; the horizontal clearance builds on it.
    ''' </summary>
    Public Property SealPanClearanceVertM() As Double
        Get
            If (m_valSPCEV.bFld) Then
                SealPanClearanceVertM = m_valSPCEV.val
            ElseIf (m_bMetDefaultUnits) Then
                SealPanClearanceVertM = ClearanceM + 0.013
            Else
                SealPanClearanceVertM = (ClearanceIn + 0.5) * objUCV.MtoInCFac
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valSPCEV.bFld = True
                m_valSPCEV.val = Value
            Else
                m_valSPCEV.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property SealPanClearanceVertIn() As Double
        Get
            SealPanClearanceVertIn = SealPanClearanceVertM / objUCV.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property isSealPanClearanceVertF() As Boolean
        Get
            isSealPanClearanceVertF = m_valSPCEV.bFld
        End Get
    End Property
#End Region
#Region " Sealpan Clearance Horiz"
    ''' <summary>
    ''' The display form uses HeightConversionFactor, as the vertical one does.
    ''' </summary>
    Public Property SealPanClearanceHoriz() As Double
        Get
            SealPanClearanceHoriz = SealPanClearanceHorizM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            SealPanClearanceHorizM = Value * objUCV.HeightConversionFactor
        End Set
    End Property
    ''' <summary>
    ''' Horizontal clearance defaults to the vertical clearance plus 0.019 m or 0.75 in. An
    ''' unentered chain therefore runs from clearance to vertical to horizontal clearance and on to
    ''' the weir length.
    ''' </summary>
    Public Property SealPanClearanceHorizM() As Double
        Get
            If (m_valSPCEH.bFld) Then
                SealPanClearanceHorizM = m_valSPCEH.val
            ElseIf (m_bMetDefaultUnits) Then
                SealPanClearanceHorizM = SealPanClearanceVertM + 0.019
            Else
                SealPanClearanceHorizM = (SealPanClearanceVertIn + 0.75) _
                        * objUCV.MtoInCFac
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valSPCEH.bFld = True
                m_valSPCEH.val = Value
            Else
                m_valSPCEH.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property SealPanClearanceHorizIn() As Double
        Get
            SealPanClearanceHorizIn = SealPanClearanceHorizM / objUCV.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property isSealPanClearanceHorizF() As Boolean
        Get
            isSealPanClearanceHorizF = m_valSPCEH.bFld
        End Get
    End Property
#End Region
    Public Property HtOverSPLipCurrentM() As Double
        Get
            HtOverSPLipCurrentM = m_dblHtOverSPLipCurrent
        End Get
        Set(ByVal Value As Double)
            m_dblHtOverSPLipCurrent = Value
        End Set
    End Property
#Region " Sealpan Spacing "
    Public Property SealPanSpacing() As Double
        Get
            SealPanSpacing = SealPanSpacingM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            SealPanSpacingM = Value * objUCV.HeightConversionFactor
        End Set
    End Property
    ''' <summary>
    ''' Seal pan spacing defaults to the spacing above plus 0.15 m, or plus 6 in without metric
    ''' defaults.
    ''' </summary>
    Public Property SealPanSpacingM() As Double
        Get
            If (m_valSPS.bFld) Then
                SealPanSpacingM = m_valSPS.val
            ElseIf (m_bMetDefaultUnits) Then
                SealPanSpacingM = SpacingAboveM + 0.15
            Else
                SealPanSpacingM = (SpacingAboveIn + 6) * objUCV.MtoInCFac '6 inches
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valSPS.bFld = True
                m_valSPS.val = Value
            Else
                m_valSPS.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property SealPanSpacingIn() As Double
        Get
            SealPanSpacingIn = SealPanSpacingM / objUCV.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property isSealPanSpacingF() As Boolean
        Get
            isSealPanSpacingF = m_valSPS.bFld
        End Get
    End Property
#End Region
#Region " Sealpan Bottom Width "
    Public Property SealPanBtmWdt() As Double
        Get
            SealPanBtmWdt = SealPanBtmWdtM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            SealPanBtmWdtM = Value * objUCV.LengthConversionFactor
        End Set
    End Property
    ''' <summary>
    ''' Pan bottom width defaults to the downcomer bottom width.
    ''' </summary>
    Public Property SealPanBtmWdtM() As Double
        Get
            If (m_valSPWdtBtm.bFld) Then
                SealPanBtmWdtM = m_valSPWdtBtm.val
            Else
                SealPanBtmWdtM = BtmWdtM
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valSPWdtBtm.bFld = True
                m_valSPWdtBtm.val = Value
            Else
                m_valSPWdtBtm.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property SealPanBtmWdtIn() As Double
        Get
            SealPanBtmWdtIn = SealPanBtmWdtM / objUCV.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property isSealPanBtmWdtF() As Boolean
        Get
            isSealPanBtmWdtF = m_valSPWdtBtm.bFld
        End Get
    End Property
#End Region
#Region " Sealpan Submergence Length"
    Public Property SealPanSubmergedLgt() As Double
        Get
            SealPanSubmergedLgt = SealPanSubmergedLgtM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            Me.SealPanSubmergedLgtM = Value * objUCV.LengthConversionFactor
        End Set
    End Property
    ''' <summary>
    ''' Submerged length follows SealPanWeirLgtM without the horizontal clearance.
    ''' </summary>
    Public Property SealPanSubmergedLgtM() As Double
        Get
            If (m_valSPLSub.bFld) Then
                SealPanSubmergedLgtM = m_valSPLSub.val
            ElseIf (intType = 1) Then
                SealPanSubmergedLgtM = objTF.SgmLgtCalc(m_dblTwrDia, SealPanBtmWdtM, WallDistanceM)
            ElseIf ((intType = 4) Or (intType = 6)) Then
                SealPanSubmergedLgtM = objTF.SgmLgtCalc(m_dblTwrDia, (TopCtoWDistM - (SealPanBtmWdtM / 2.0#)), WallDistanceM)
            Else
                SealPanSubmergedLgtM = objTF.SgmLgtCalc(m_dblTwrDia, (TopCtoWDistM + (SealPanBtmWdtM / 2.0#)), WallDistanceM)
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valSPLSub.bFld = True
                m_valSPLSub.val = Value
            Else
                m_valSPLSub.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property SealPanSubmergedLgtIn() As Double
        Get
            SealPanSubmergedLgtIn = SealPanSubmergedLgtM / objUCV.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property isSealPanSubmergedLgtF() As Boolean
        Get
            isSealPanSubmergedLgtF = m_valSPLSub.bFld
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Turning the dam off also unflags the dam height and the total open length.
    ''' </summary>
    Public WriteOnly Property isSealPanDamSet() As Boolean
        Set(ByVal Value As Boolean)
            m_bSPDamSet = Value
            If Value = False Then
                m_valSPDHeight.bFld = False
                m_valSPOpenL.bFld = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' A dam counts only when the downcomer is a seal pan; the setter just records the dam flag.
    ''' </summary>
    Public Property isSealPanDam() As Boolean
        Get
            isSealPanDam = isSealPan And m_bSPDamSet
        End Get
        Set(ByVal Value As Boolean)
            isSealPanDamSet = Value
        End Set
    End Property
    ''' <summary>
    ''' A diverging pan counts only when there is an active dam.
    ''' </summary>
    Public Property isDivergingPan() As Boolean
        Get
            isDivergingPan = isSealPanDam And m_bDivSPSet
        End Get
        Set(ByVal Value As Boolean)
            m_bDivSPSet = Value
        End Set
    End Property
#Region " Sealpan Total Open Length "
    Public Property SealPanTotalOpenLgt() As Double
        Get
            SealPanTotalOpenLgt = SealPanTotalOpenLgtM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            SealPanTotalOpenLgtM = Value * objUCV.LengthConversionFactor
        End Set
    End Property
    ''' <summary>
    ''' Total open length defaults to the seal pan weir length.
    ''' </summary>
    Public Property SealPanTotalOpenLgtM() As Double
        Get
            If (m_valSPOpenL.bFld) Then
                SealPanTotalOpenLgtM = m_valSPOpenL.val
            Else
                SealPanTotalOpenLgtM = SealPanWeirLgtM
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valSPOpenL.bFld = True
                m_valSPOpenL.val = Value
            Else
                m_valSPOpenL.bFld = False
            End If
        End Set
    End Property
    Public ReadOnly Property SealPanTotalOpenLgtIn() As Double
        Get
            SealPanTotalOpenLgtIn = SealPanTotalOpenLgtM / objUCV.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property isSealPanTotalOpenLgtF() As Boolean
        Get
            isSealPanTotalOpenLgtF = m_valSPOpenL.bFld
        End Get
    End Property
#End Region
#Region " SealPan Dam Height "
    ''' <summary>
    ''' Default property, so the object can be indexed with a liquid height. The setter ignores that
    ''' argument and stores the display height converted to metres.
    ''' </summary>
    Default Public Property SealPanDamHt(ByVal MaxLiqHtM As Double) As Double
        Get
            SealPanDamHt = SealPanDamHtM(MaxLiqHtM) / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            If Value > 0.0# Then
                m_valSPDHeight.bFld = True
                m_valSPDHeight.val = Value * objUCV.HeightConversionFactor
            Else
                m_valSPDHeight.bFld = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Dam height is the entered value. Otherwise it is the metric recommendation when the current
    ''' height unit id is 0 or 2, or else the inch recommendation converted to metres.
    ''' </summary>
    Public Property SealPanDamHtM(ByVal MaxLiqHtM As Double) As Double
        Get
            If (m_valSPDHeight.bFld) Then
                SealPanDamHtM = m_valSPDHeight.val
            ElseIf (objUCV.intCurrentHeightUnitID = 0) Or (objUCV.intCurrentHeightUnitID = 2) Then
                SealPanDamHtM = RecommendedSealPanDamHtM(MaxLiqHtM)
            Else
                SealPanDamHtM = RecommendedSealPanDamHtIn(MaxLiqHtM) * objUCV.MtoInCFac
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valSPDHeight.bFld = True
                m_valSPDHeight.val = Value
            Else
                m_valSPDHeight.bFld = False
            End If
        End Set
    End Property
#End Region
#Region " Recommended SealPan Dam Height "
    ''' <summary>
    ''' Returns the recommendation in display units, choosing the metric or inch rounding by unit id
    ''' as SealPanDamHtM does.
    ''' </summary>
    Public ReadOnly Property RecommendedSealPanDamHt(ByVal MaxLiqHtM As Double) As Double
        Get
            If (objUCV.intCurrentHeightUnitID = 0) Or (objUCV.intCurrentHeightUnitID = 2) Then
                RecommendedSealPanDamHt = RecommendedSealPanDamHtM(MaxLiqHtM) / objUCV.HeightConversionFactor
            Else
                RecommendedSealPanDamHt = RecommendedSealPanDamHtIn(MaxLiqHtM) * objUCV.MtoInCFac / objUCV.HeightConversionFactor
            End If
        End Get
    End Property
    ''' <summary>
    ''' Adds 0.025 m to the liquid height and rounds up to the next centimetre by truncating after
    ''' adding 0.99. So 0.1 m becomes 12.5 cm, then 13.49, then 0.13 m; fractions below 0.01 cm
    ''' round down.
    ''' </summary>
    Public ReadOnly Property RecommendedSealPanDamHtM(ByVal MaxLiqHtM As Double) As Double
        Get
            Dim ek As Double
            ek = (MaxLiqHtM + 0.025) * 100.0#
            RecommendedSealPanDamHtM = Fix(ek + 0.99) / 100.0#
        End Get
    End Property
    ''' <summary>
    ''' The inch form rounds (height + 0.025 m) up to a half inch the same way: 4.3 in becomes 8.6 +
    ''' 0.99, truncated to 9, giving 4.5 in.
    ''' </summary>
    Public ReadOnly Property RecommendedSealPanDamHtIn(ByVal MaxLiqHtM As Double) As Double
        Get
            RecommendedSealPanDamHtIn = Fix(2.0# * ((MaxLiqHtM + 0.025) / objUCV.MtoInCFac) + 0.99) / 2.0#
        End Get
    End Property
#End Region
    Public ReadOnly Property isSealPanDamHtF() As Boolean
        Get
            isSealPanDamHtF = m_valSPDHeight.bFld
        End Get
    End Property
#Region " Sealpan Dam Setback "
    Public Property SealPanDistBelow() As Double
        Get
            SealPanDistBelow = SealPanDistBelowM / objUCV.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            SealPanDistBelowM = Value * objUCV.HeightConversionFactor
        End Set
    End Property
    Public Property SealPanDistBelowM() As Double
        Get
            SealPanDistBelowM = m_dblSPDistBelow
        End Get
        Set(ByVal Value As Double)
            m_dblSPDistBelow = Value
        End Set
    End Property
#End Region
    Public Property DivergingPanWdt() As Double
        Get
            DivergingPanWdt = DivergingPanWdtM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            DivergingPanWdtM = Value * objUCV.LengthConversionFactor
        End Set
    End Property
    Public Property DivergingPanWdtM() As Double
        Get
            DivergingPanWdtM = m_dblDivergingPanWdt
        End Get
        Set(ByVal Value As Double)
            m_dblDivergingPanWdt = Value
        End Set
    End Property
    Public Property DivergingPanLgt() As Double
        Get
            DivergingPanLgt = DivergingPanLgtM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            Me.DivergingPanLgtM = Value * objUCV.LengthConversionFactor
        End Set
    End Property
    Public Property DivergingPanLgtM() As Double
        Get
            DivergingPanLgtM = m_dblDivergingPanLgt
        End Get
        Set(ByVal Value As Double)
            m_dblDivergingPanLgt = Value
        End Set
    End Property
    Public Property DivergingPanOCDistance() As Double
        Get
            DivergingPanOCDistance = DivergingPanOCDistanceM / objUCV.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            Me.DivergingPanOCDistanceM = Value * objUCV.LengthConversionFactor
        End Set
    End Property
    ''' <summary>
    ''' Centre-to-centre distance defaults to 20% of the tower diameter, clamped to the min and max.
    ''' The min is applied first, so if it exceeds the max, the max wins. A 3 m tower gives 0.6 m
    ''' when that lies within the limits.
    ''' </summary>
    Public Property DivergingPanOCDistanceM() As Double
        Get
            Dim ek As Double
            If (m_valDivergingPanOCDistance.bFld) Then
                DivergingPanOCDistanceM = m_valDivergingPanOCDistance.val
            Else
                ek = m_dblTwrDia * 0.2
                If (ek < DivergingPanOCDistanceMinM) Then ek = DivergingPanOCDistanceMinM
                If (ek > DivergingPanOCDistanceMaxM) Then ek = DivergingPanOCDistanceMaxM
                DivergingPanOCDistanceM = ek
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                m_valDivergingPanOCDistance.bFld = True
                m_valDivergingPanOCDistance.val = Value
            Else
                m_valDivergingPanOCDistance.bFld = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' The minimum is the total open length plus the pan width plus 0.025 m.
    ''' </summary>
    Public ReadOnly Property DivergingPanOCDistanceMinM() As Double
        Get
            DivergingPanOCDistanceMinM = SealPanTotalOpenLgtM + DivergingPanWdtM + 0.025
        End Get
    End Property
    ''' <summary>
    ''' The maximum is half the submerged length less a quarter of the open length, the pan width
    ''' and 0.05 m.
    ''' </summary>
    Public ReadOnly Property DivergingPanOCDistanceMaxM() As Double
        Get
            DivergingPanOCDistanceMaxM = (0.5 * SealPanSubmergedLgtM) - (0.25 * SealPanTotalOpenLgtM) - DivergingPanWdtM - 0.05
        End Get
    End Property
    Public ReadOnly Property isDivergingPanOCDistanceF() As Boolean
        Get
            isDivergingPanOCDistanceF = m_valDivergingPanOCDistance.bFld
        End Get
    End Property
    Public Property strTrayAbove() As String
        Get
            strTrayAbove = m_strTrayAbove
        End Get
        Set(ByVal Value As String)
            m_strTrayAbove = Value
        End Set
    End Property
    ''' <summary>
    ''' Crest height in inches is 0.093 × (gpm per foot of length)^(2/3), with the metre length
    ''' converted to feet; 100 gpm over 1 ft gives about 0.093 × 21.5 ≈ 2.0 in. A zero or negative
    ''' length gives 0.
    ''' </summary>
    Public ReadOnly Property HtOverSealPanLipIn(ByVal SPLiqRateGPM As Double, ByVal EffLgtM As Double) As Double
        Get
            If (EffLgtM > 0.0#) Then
                HtOverSealPanLipIn = 0.093 * (SPLiqRateGPM / (EffLgtM / objUCV.MtoFtCFac)) ^ (2.0# / 3.0#)
            Else
                HtOverSealPanLipIn = 0.0#
            End If
        End Get
    End Property
    Public ReadOnly Property HtOverSealPanLipM(ByVal SPLiqRateGPM As Double, ByVal EffLgtM As Double) As Double
        Get
            HtOverSealPanLipM = HtOverSealPanLipIn(SPLiqRateGPM, EffLgtM) * objUCV.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property HtOverSealPanLip(ByVal SPLiqRateGPM As Double, ByVal EffLgtM As Double) As Double
        Get
            HtOverSealPanLip = HtOverSealPanLipM(SPLiqRateGPM, EffLgtM) / objUCV.HeightConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' The smaller of the horizontal and vertical seal pan clearances.
    ''' </summary>
    Public ReadOnly Property SealPanMinClearanceM() As Double
        Get
            If (SealPanClearanceHorizM < SealPanClearanceVertM) Then
                SealPanMinClearanceM = SealPanClearanceHorizM
            Else
                SealPanMinClearanceM = SealPanClearanceVertM
            End If
        End Get
    End Property
    Private ReadOnly Property LiqRateM3Hr() As Double
        Get
            LiqRateM3Hr = LiqRateGPM * objUCV.M3HrtoGPMCFac / 3600
        End Get
    End Property
    Public Property isSealPan() As Boolean
        Get
            isSealPan = m_bIsSealPan
        End Get
        Set(ByVal Value As Boolean)
            m_bIsSealPan = Value
        End Set
    End Property
    Public Property MinBtmAreaSFFt2() As Double
        Get
            MinBtmAreaSFFt2 = m_dblMinBtmAreaSFFt2
        End Get
        Set(ByVal Value As Double)
            m_dblMinBtmAreaSFFt2 = Value
        End Set
    End Property
    ''' <summary>
    ''' Straight clamping bars change the bottom chord, receive area and effective chord
    ''' calculations.
    ''' </summary>
    Public Property isClampingBarStraight() As Boolean
        Get
            isClampingBarStraight = m_bStraightBar
        End Get
        Set(ByVal Value As Boolean)
            m_bStraightBar = Value
        End Set
    End Property
    Public Property HoleOffsetM() As Double
        Get
            HoleOffsetM = m_dblHoleOffset
        End Get
        Set(ByVal Value As Double)
            m_dblHoleOffset = Value
        End Set
    End Property
    ''' <summary>
    ''' Distance passed to the objTF segment functions as their third argument. ChordalLossM reduces
    ''' it by ring width plus a margin.
    ''' </summary>
    Public Property WallDistanceM() As Double
        Get
            WallDistanceM = m_dblWallDistance
        End Get
        Set(ByVal Value As Double)
            m_dblWallDistance = Value
        End Set
    End Property
    Public Property isBtmEfChordLgtSet() As Boolean
        Get
            isBtmEfChordLgtSet = m_bBtmCLLgtSet
        End Get
        Set(ByVal Value As Boolean)
            m_bBtmCLLgtSet = Value
        End Set
    End Property
    Public Property isAntiJumpBaffles() As Boolean
        Get
            isAntiJumpBaffles = m_bAntiJumpBaffles
        End Get
        Set(ByVal Value As Boolean)
            m_bAntiJumpBaffles = Value
        End Set
    End Property
    ''' <summary>
    ''' A value with its entered flag. Because it is a Structure, the code updates its fields in
    ''' place on the member variables; a copy taken into a local variable would not write back.
    ''' </summary>
    Private Structure ValFieldPair
        Dim val As Double
        Dim bFld As Boolean
    End Structure
End Class
End Namespace
