' Holds one set of tray design values: dimensions, areas, counts, a velocity and option flags,
' each kept in a private field and exposed through a read/write property. Callers fill the object
' through the setters and read it back through the getters. Only the InlWeirHtM setter changes
' what it is given: it stores zero for any value not above zero. DeleteDesignParameters returns
' most values to zero or False so the instance can be reused, and its isNew argument decides
' whether isNoBox ends up True or False. Nothing here derives one value from another, so keeping
' related values consistent is left to the callers that fill the object.
Imports KGTrayObjects

Namespace KGTrayObjects

''' <summary>
''' No constructor is declared, so a new instance starts with every numeric field at zero, every
''' Boolean False and strTrayAbove empty. For the fields that DeleteDesignParameters(False) touches,
''' that is the same state the method leaves behind.
''' </summary>
Public Class DcmDesign

    ''' <summary>
    ''' Starts False on a new instance and changes only through the isNoBox setter or
    ''' DeleteDesignParameters, which sets it from its isNew argument.
    ''' </summary>
    Private cisNoBox As Boolean
    ''' <summary>
    ''' DeleteDesignParameters does not touch this field, so the type code survives a reset.
    ''' </summary>
    Private cintType As Short
    Private cTopWdtM As Double
    Private cTopWdtFlatM As Double
    Private cKickBackM As Double
    Private cBtmWdtM As Double
    Private cBtmWdtFlatM As Double
    Private cTopWeirLgtM As Double
    Private cPctBlTopWeir As Double
    Private cRadiusM As Double
    Private cReceiveWdtM As Double
    Private cBtmEfChordLgtM As Double
    Private cPctBlBtmChord As Double
    Private cWeirHtM As Double
    Private cInlWeirHtM As Double
    Private cSmpDepthM As Double
    Private cClearanceM As Double
    Private cTopNetAreaM2 As Double
    Private cTopGrossAreaM2 As Double
    Private cBtmNetAreaM2 As Double
    Private cEscAreaM2 As Double
    Private cNyeInsertHtM As Double
    Private cNyeInsertWdtM As Double
    Private cStraightLgtM As Double
    ''' <summary>
    ''' Backs the property intSFType, whose name differs from this field; search for both names when
    ''' tracing writes, because DeleteDesignParameters assigns the field directly.
    ''' </summary>
    Private cSFType As Short
    ''' <summary>
    ''' Backs the property SupportPipeDiaM, whose name does not match this field.
    ''' </summary>
    Private cSulzerSupportPipeDiaM As Double
    ''' <summary>
    ''' Backs DcmEscVelocMS; the property adds a prefix that the field lacks.
    ''' </summary>
    Private cEscVelocMS As Double
    ''' <summary>
    ''' Backs DcmNetLgtM; the property adds a prefix that the field lacks.
    ''' </summary>
    Private cNetLgtM As Double
    Private cNumberOfChords As Short
    Private cSPLocationID As Short
    Private cNumberOfPanOpenings As Short
    ''' <summary>
    ''' Unlike the Short counts elsewhere in the class, this count is held as a Double, so a
    ''' fractional value is stored as given.
    ''' </summary>
    Private cNumOfCLHoles As Double     'added
    Private cTopOffcCtoCDistM As Double     'added
    Private cOffcOffsetToWM As Double    'added
    Private cGapLgtM As Double          'added
    Private cGapAreaM2 As Double        'added
    Private cChordalLossM As Double     'added
    Private cPlateHtM As Double 'added
    Private cFWClearanceM As Double 'added
    Private cGapWdtM As Double  'added
    Private cCenterHoleDiaM As Double   'added
    Private cOpeningAreaM2 As Double    'added
    Private cCurtainAreaM2 As Double    'added
    Private cTrussDepthM As Double      'added
    Private cSpare1 As Double
    Private cSpare2 As Double

    'Seal Pan
    Private cSealPanWeirHtM As Double 'added
    Private cSealPanClearanceVertM As Double  'added
    Private cSealPanClearanceHorizM As Double 'added
    Private cSealPanSpacingM As Double  'added
    ''' <summary>
    ''' Initialised to an empty string rather than Nothing, so code reading strTrayAbove on a fresh
    ''' instance can call string members without a Nothing check. DeleteDesignParameters never
    ''' resets it.
    ''' </summary>
    Private cTrayAbove As String = ""   'added
    ''' <summary>
    ''' DeleteDesignParameters does not reset this distance, so it carries over into the next design
    ''' unless a caller overwrites it.
    ''' </summary>
    Private cSealPanDistBelowM As Double  'added
    Private cDivergingPanWdtM As Double 'added
    Private cDivergingPanOCDistanceM As Double    'added
    Private cDivergingPanLgtM As Double 'added
    Private cSealPanBtmWdtM As Double   'added
    Private cSealPanSubmergedLgtM As Double   'added
    Private cSealPanTotalOpenLgtM As Double   'added
    Private cSealPanDamHtM As Double    'added
    Private cisSealPanDam As Boolean    'added
    Private cisDivergingPan As Boolean  'added
    Private cisSealPan As Boolean       'added
    ''' <summary>
    ''' DeleteDesignParameters resets neither this count nor cisNotchedWeir, so notch settings
    ''' outlive a reset.
    ''' </summary>
    Private cNumberOfNotches As Short   'added
    Private cisNotchedWeir As Boolean   'added

    ''' <summary>
    ''' Starts False and is returned to False by DeleteDesignParameters through the field, not the
    ''' property.
    ''' </summary>
    Private cisAntiJumpBaffles As Boolean   'added

    'End Seal Pan

    Public Sub DeleteDesignParameters(ByVal isNew As Boolean)

        ' Most values are reset through their public properties, so each setter's rule applies
        ' during the reset. InlWeirHtM, for example, reaches zero through its else branch.
        ' intType, strTrayAbove, SealPanDistBelowM, intNumberOfNotches and isNotchedWeir are left
        ' alone and keep whatever a caller last set.
        TopWdtM = 0.0#
        TopWdtFlatM = 0.0#
        KickBackM = 0.0#
        BtmWdtM = 0.0#
        BtmWdtFlatM = 0.0#
        TopWeirLgtM = 0.0#
        PctBlTopWeir = 0.0#
        RadiusM = 0.0#
        ReceiveWdtM = 0.0#
        BtmEfChordLgtM = 0.0#
        PctBlBtmChord = 0.0#
        WeirHtM = 0.0#
        InlWeirHtM = 0.0#
        SmpDepthM = 0.0#
        ClearanceM = 0.0#
        TopGrossAreaM2 = 0.0#
        TopNetAreaM2 = 0.0#
        BtmNetAreaM2 = 0.0#
        EscAreaM2 = 0.0#
        NyeInsertHtM = 0.0#
        NyeInsertWdtM = 0.0#
        StraightLgtM = 0.0#
        ' Written through the field rather than intSFType; the setter only copies its value, so
        ' the result is the same.
        cSFType = 0
        SupportPipeDiaM = 0.0#
        DcmEscVelocMS = 0.0#
        DcmNetLgtM = 0.0#
        intNumberOfChords = 0
        intSPLocationID = 0
        intNumberOfPanOpenings = 0
        NumOfCLHoles = 0.0#
        TopOffcCtoCDistM = 0.0#
        OffcOffsetToWM = 0.0#
        GapLgtM = 0.0#
        GapAreaM2 = 0.0#
        ChordalLossM = 0.0#

        ' A reset for a new design leaves isNoBox True, and a reset of an existing design leaves
        ' it False. The flag's value after this call depends only on the argument, never on its
        ' previous value.
        If isNew Then
            cisNoBox = True            'added
        Else
            cisNoBox = False            'added
        End If


        ' These values sit between the isNoBox step and the seal pan block, but their order does
        ' not matter, since no setter reads another field.
        PlateHtM = 0.0#             'added
        FWClearanceM = 0.0# 'added
        GapWdtM = 0.0#              'added
        CenterHoleDiaM = 0.0#       'added
        OpeningAreaM2 = 0.0#        'added
        CurtainAreaM2 = 0.0#        'added
        TrussDepthM = 0.0#          'added


        'Seal Pan
        SealPanWeirHtM = 0.0#           'added
        SealPanClearanceVertM = 0.0#    'added
        SealPanClearanceHorizM = 0.0#   'added
        SealPanSpacingM = 0.0#          'added
        SealPanBtmWdtM = 0.0#           'added
        SealPanSubmergedLgtM = 0.0#     'added
        SealPanTotalOpenLgtM = 0.0#     'added
        SealPanDamHtM = 0.0#            'added
        DivergingPanWdtM = 0.0#         'added
        DivergingPanLgtM = 0.0#         'added
        DivergingPanOCDistanceM = 0.0#  'added
        isSealPanDam = False
        isDivergingPan = False      'added
        ' isSealPan and isAntiJumpBaffles are cleared through their fields, while isSealPanDam and
        ' isDivergingPan go through their properties. All four setters only store, so both routes
        ' give False.
        cisSealPan = False
        cisAntiJumpBaffles = False
        'End Seal Pan


    End Sub

        '**********************************
        ' GET and SET  routines for
        ' PRIVATE member variables
        '
        '**********************************

    Public Property intType() As Short
        Get
            ' Each getter returns by assigning to the property name, the older Visual Basic form
            ' of Return. Apart from InlWeirHtM, every setter copies its value unchanged, with no
            ' sign or range check.
            intType = cintType
        End Get
        Set(ByVal Value As Short)
            cintType = Value
        End Set
    End Property

    ''' <summary>
    ''' Negative or zero widths are stored as given, so any validation of this dimension has to
    ''' happen before the setter is called.
    ''' </summary>
    Public Property TopWdtM() As Double
        Get
            TopWdtM = cTopWdtM
        End Get
        Set(ByVal Value As Double)
            cTopWdtM = Value
        End Set
    End Property


    Public Property TopWdtFlatM() As Double
        Get
            TopWdtFlatM = cTopWdtFlatM
        End Get
        Set(ByVal Value As Double)
            cTopWdtFlatM = Value
        End Set
    End Property


    Public Property KickBackM() As Double
        Get
            KickBackM = cKickBackM
        End Get
        Set(ByVal Value As Double)
            cKickBackM = Value
        End Set
    End Property

    Public Property BtmWdtM() As Double
        Get
            BtmWdtM = cBtmWdtM
        End Get
        Set(ByVal Value As Double)
            cBtmWdtM = Value
        End Set
    End Property


    Public Property BtmWdtFlatM() As Double
        Get
            BtmWdtFlatM = cBtmWdtFlatM
        End Get
        Set(ByVal Value As Double)
            cBtmWdtFlatM = Value
        End Set
    End Property


    Public Property TopWeirLgtM() As Double
        Get
            TopWeirLgtM = cTopWeirLgtM
        End Get
        Set(ByVal Value As Double)
            cTopWeirLgtM = Value
        End Set
    End Property


    ''' <summary>
    ''' No range is enforced, so whatever scale a caller uses for this percentage (fraction or whole
    ''' percent) is kept exactly as supplied.
    ''' </summary>
    Public Property PctBlTopWeir() As Double
        Get
            PctBlTopWeir = cPctBlTopWeir
        End Get
        Set(ByVal Value As Double)
            cPctBlTopWeir = Value
        End Set
    End Property


    Public Property RadiusM() As Double
        Get
            RadiusM = cRadiusM
        End Get
        Set(ByVal Value As Double)
            cRadiusM = Value
        End Set
    End Property


    Public Property ReceiveWdtM() As Double
        Get
            ReceiveWdtM = cReceiveWdtM
        End Get
        Set(ByVal Value As Double)
            cReceiveWdtM = Value
        End Set
    End Property


    Public Property BtmEfChordLgtM() As Double
        Get
            BtmEfChordLgtM = cBtmEfChordLgtM
        End Get
        Set(ByVal Value As Double)
            cBtmEfChordLgtM = Value
        End Set
    End Property


    Public Property PctBlBtmChord() As Double
        Get
            PctBlBtmChord = cPctBlBtmChord
        End Get
        Set(ByVal Value As Double)
            cPctBlBtmChord = Value
        End Set
    End Property


    Public Property WeirHtM() As Double
        Get
            WeirHtM = cWeirHtM
        End Get
        Set(ByVal Value As Double)
            cWeirHtM = Value
        End Set
    End Property


    ''' <summary>
    ''' This is the only setter in the class that alters its input.
    ''' </summary>
    Public Property InlWeirHtM() As Double
        Get
            InlWeirHtM = cInlWeirHtM
        End Get
        Set(ByVal Value As Double)
            ' Any value not greater than zero is stored as zero. For example, -0.02 becomes 0.0,
            ' 0.0 stays 0.0 and 0.075 stays 0.075. NaN also fails the comparison, so it is stored
            ' as zero.
            If Value > 0.0# Then
                cInlWeirHtM = Value
            Else
                cInlWeirHtM = 0.0
            End If
        End Set
    End Property


    Public Property SmpDepthM() As Double
        Get
            SmpDepthM = cSmpDepthM
        End Get
        Set(ByVal Value As Double)
            cSmpDepthM = Value
        End Set
    End Property


    Public Property ClearanceM() As Double
        Get
            ClearanceM = cClearanceM
        End Get
        Set(ByVal Value As Double)
            cClearanceM = Value
        End Set
    End Property


    ''' <summary>
    ''' Net and gross top areas are stored independently; nothing here checks that the net value
    ''' stays at or below the gross value.
    ''' </summary>
    Public Property TopNetAreaM2() As Double
        Get
            TopNetAreaM2 = cTopNetAreaM2
        End Get
        Set(ByVal Value As Double)
            cTopNetAreaM2 = Value
        End Set
    End Property


    Public Property TopGrossAreaM2() As Double
        Get
            TopGrossAreaM2 = cTopGrossAreaM2
        End Get
        Set(ByVal Value As Double)
            cTopGrossAreaM2 = Value
        End Set
    End Property


    ''' <summary>
    ''' Like the other areas, this is a stored value set by a caller, not computed from any width or
    ''' length held in this object.
    ''' </summary>
    Public Property BtmNetAreaM2() As Double
        Get
            BtmNetAreaM2 = cBtmNetAreaM2
        End Get
        Set(ByVal Value As Double)
            cBtmNetAreaM2 = Value
        End Set
    End Property


    Public Property EscAreaM2() As Double
        Get
            EscAreaM2 = cEscAreaM2
        End Get
        Set(ByVal Value As Double)
            cEscAreaM2 = Value
        End Set
    End Property


    Public Property NyeInsertHtM() As Double
        Get
            NyeInsertHtM = cNyeInsertHtM
        End Get
        Set(ByVal Value As Double)
            cNyeInsertHtM = Value
        End Set
    End Property


    Public Property NyeInsertWdtM() As Double
        Get
            NyeInsertWdtM = cNyeInsertWdtM
        End Get
        Set(ByVal Value As Double)
            cNyeInsertWdtM = Value
        End Set
    End Property


    Public Property StraightLgtM() As Double
        Get
            StraightLgtM = cStraightLgtM
        End Get
        Set(ByVal Value As Double)
            cStraightLgtM = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns and sets cSFType; the property and field names differ.
    ''' </summary>
    Public Property intSFType() As Short
        Get
            intSFType = cSFType
        End Get
        Set(ByVal Value As Short)
            cSFType = Value
        End Set
    End Property


    ''' <summary>
    ''' Reads and writes cSulzerSupportPipeDiaM, so the property and field names do not match.
    ''' </summary>
    Public Property SupportPipeDiaM() As Double
        Get
            SupportPipeDiaM = cSulzerSupportPipeDiaM
        End Get
        Set(ByVal Value As Double)
            cSulzerSupportPipeDiaM = Value
        End Set
    End Property


    ''' <summary>
    ''' Stored as given; nothing here derives it from EscAreaM2 or any other field.
    ''' </summary>
    Public Property DcmEscVelocMS() As Double
        Get
            DcmEscVelocMS = cEscVelocMS
        End Get
        Set(ByVal Value As Double)
            cEscVelocMS = Value
        End Set
    End Property


    Public Property DcmNetLgtM() As Double
        Get
            DcmNetLgtM = cNetLgtM
        End Get
        Set(ByVal Value As Double)
            cNetLgtM = Value
        End Set
    End Property


    ''' <summary>
    ''' The setter takes a Short, so callers passing a wider integer type rely on the language's
    ''' conversion, which throws OverflowException above 32767 under default overflow checking.
    ''' </summary>
    Public Property intNumberOfChords() As Short
        Get
            intNumberOfChords = cNumberOfChords
        End Get
        Set(ByVal Value As Short)
            cNumberOfChords = Value
        End Set
    End Property

    ''' <summary>
    ''' Only a stored identifier; nothing in this class checks it against any list of locations.
    ''' </summary>
    Public Property intSPLocationID() As Short
        Get
            intSPLocationID = cSPLocationID
        End Get
        Set(ByVal Value As Short)
            cSPLocationID = Value
        End Set
    End Property

    ''' <summary>
    ''' Reset to zero by DeleteDesignParameters along with the other Short counts except intType and
    ''' intNumberOfNotches.
    ''' </summary>
    Public Property intNumberOfPanOpenings() As Short
        Get
            intNumberOfPanOpenings = cNumberOfPanOpenings
        End Get
        Set(ByVal Value As Short)
            cNumberOfPanOpenings = Value
        End Set
    End Property

    ''' <summary>
    ''' Takes and returns a Double, so values such as 2.5 are kept rather than rounded.
    ''' </summary>
    Public Property NumOfCLHoles() As Double        'added
        Get
            NumOfCLHoles = cNumOfCLHoles
        End Get
        Set(ByVal Value As Double)
            cNumOfCLHoles = Value
        End Set
    End Property

    Public Property TopOffcCtoCDistM() As Double        'added
        Get
            TopOffcCtoCDistM = cTopOffcCtoCDistM
        End Get
        Set(ByVal Value As Double)
            cTopOffcCtoCDistM = Value
        End Set
    End Property

    Public Property OffcOffsetToWM() As Double          'added
        Get
            OffcOffsetToWM = cOffcOffsetToWM
        End Get
        Set(ByVal Value As Double)
            cOffcOffsetToWM = Value
        End Set
    End Property

    Public Property GapLgtM() As Double         'added
        Get
            GapLgtM = cGapLgtM
        End Get
        Set(ByVal Value As Double)
            cGapLgtM = Value
        End Set
    End Property

    Public Property GapAreaM2() As Double            'added
        Get
            GapAreaM2 = cGapAreaM2
        End Get
        Set(ByVal Value As Double)
            cGapAreaM2 = Value
        End Set
    End Property

    Public Property ChordalLossM() As Double        'added
        Get
            ChordalLossM = cChordalLossM
        End Get
        Set(ByVal Value As Double)
            cChordalLossM = Value
        End Set
    End Property

    ''' <summary>
    ''' DeleteDesignParameters overwrites this flag from its isNew argument, so a value set here
    ''' lasts only until the next reset.
    ''' </summary>
    Public Property isNoBox() As Boolean        'added
        Get
            isNoBox = cisNoBox
        End Get
        Set(ByVal Value As Boolean)
            cisNoBox = Value
        End Set
    End Property

    Public Property PlateHtM() As Double        'added
        Get
            PlateHtM = cPlateHtM
        End Get
        Set(ByVal Value As Double)
            cPlateHtM = Value
        End Set
    End Property

    Public Property FWClearanceM() As Double        'added
        Get
            FWClearanceM = cFWClearanceM
        End Get
        Set(ByVal Value As Double)
            cFWClearanceM = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored independently of GapLgtM and GapAreaM2; changing one does not update the others.
    ''' </summary>
    Public Property GapWdtM() As Double             'added
        Get
            GapWdtM = cGapWdtM
        End Get
        Set(ByVal Value As Double)
            cGapWdtM = Value
        End Set
    End Property

    Public Property CenterHoleDiaM() As Double          'added
        Get
            CenterHoleDiaM = cCenterHoleDiaM
        End Get
        Set(ByVal Value As Double)
            cCenterHoleDiaM = Value
        End Set
    End Property

    ''' <summary>
    ''' Opening and curtain areas are plain stored values with no relation enforced between them.
    ''' </summary>
    Public Property OpeningAreaM2() As Double       'added
        Get
            OpeningAreaM2 = cOpeningAreaM2
        End Get
        Set(ByVal Value As Double)
            cOpeningAreaM2 = Value
        End Set
    End Property

    Public Property CurtainAreaM2() As Double       'added
        Get
            CurtainAreaM2 = cCurtainAreaM2
        End Get
        Set(ByVal Value As Double)
            cCurtainAreaM2 = Value
        End Set
    End Property

    Public Property TrussDepthM() As Double         'added
        Get
            TrussDepthM = cTrussDepthM
        End Get
        Set(ByVal Value As Double)
            cTrussDepthM = Value
        End Set
    End Property

    'Seal Pan
    Public Property SealPanWeirHtM() As Double      'added
        Get
            SealPanWeirHtM = cSealPanWeirHtM
        End Get
        Set(ByVal Value As Double)
            cSealPanWeirHtM = Value
        End Set
    End Property

    Public Property SealPanClearanceVertM() As Double   'added
        Get
            SealPanClearanceVertM = cSealPanClearanceVertM
        End Get
        Set(ByVal Value As Double)
            cSealPanClearanceVertM = Value
        End Set
    End Property

    Public Property SealPanClearanceHorizM() As Double      'added
        Get
            SealPanClearanceHorizM = cSealPanClearanceHorizM
        End Get
        Set(ByVal Value As Double)
            cSealPanClearanceHorizM = Value
        End Set
    End Property

    ''' <summary>
    ''' Spacing and the two clearances above are kept as separate values with no check tying them
    ''' together.
    ''' </summary>
    Public Property SealPanSpacingM() As Double             'added
        Get
            SealPanSpacingM = cSealPanSpacingM
        End Get
        Set(ByVal Value As Double)
            cSealPanSpacingM = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing stops a caller from assigning Nothing, after which the getter returns Nothing
    ''' instead of the initial empty string.
    ''' </summary>
    Public Property strTrayAbove() As String        'added
        Get
            strTrayAbove = cTrayAbove
        End Get
        Set(ByVal Value As String)
            cTrayAbove = Value
        End Set
    End Property

    ''' <summary>
    ''' Not cleared by DeleteDesignParameters, unlike the other seal pan dimensions around it.
    ''' </summary>
    Public Property SealPanDistBelowM() As Double   'added
        Get
            SealPanDistBelowM = cSealPanDistBelowM
        End Get
        Set(ByVal Value As Double)
            cSealPanDistBelowM = Value
        End Set
    End Property

    Public Property DivergingPanWdtM() As Double    'added
        Get
            DivergingPanWdtM = cDivergingPanWdtM
        End Get
        Set(ByVal Value As Double)
            cDivergingPanWdtM = Value
        End Set
    End Property

    Public Property DivergingPanOCDistanceM() As Double     'added
        Get
            DivergingPanOCDistanceM = cDivergingPanOCDistanceM
        End Get
        Set(ByVal Value As Double)
            cDivergingPanOCDistanceM = Value
        End Set
    End Property

    Public Property DivergingPanLgtM() As Double        'added
        Get
            DivergingPanLgtM = cDivergingPanLgtM
        End Get
        Set(ByVal Value As Double)
            cDivergingPanLgtM = Value
        End Set
    End Property

    ''' <summary>
    ''' Reset to zero with the other seal pan values; it is not checked against any other width.
    ''' </summary>
    Public Property SealPanBtmWdtM() As Double          'added
        Get
            SealPanBtmWdtM = cSealPanBtmWdtM
        End Get
        Set(ByVal Value As Double)
            cSealPanBtmWdtM = Value
        End Set
    End Property

    Public Property SealPanSubmergedLgtM() As Double    'added
        Get
            SealPanSubmergedLgtM = cSealPanSubmergedLgtM
        End Get
        Set(ByVal Value As Double)
            cSealPanSubmergedLgtM = Value
        End Set
    End Property

    Public Property SealPanTotalOpenLgtM() As Double    'added
        Get
            SealPanTotalOpenLgtM = cSealPanTotalOpenLgtM
        End Get
        Set(ByVal Value As Double)
            cSealPanTotalOpenLgtM = Value
        End Set
    End Property

    ''' <summary>
    ''' This height is stored whether or not isSealPanDam is True, and clearing the flag does not
    ''' zero it.
    ''' </summary>
    Public Property SealPanDamHtM() As Double          'added
        Get
            SealPanDamHtM = cSealPanDamHtM
        End Get
        Set(ByVal Value As Double)
            cSealPanDamHtM = Value
        End Set
    End Property

    ''' <summary>
    ''' Only a flag. Setting it False leaves SealPanDamHtM unchanged, so callers must check the flag
    ''' before using the height.
    ''' </summary>
    Public Property isSealPanDam() As Boolean       'added
        Get
            isSealPanDam = cisSealPanDam
        End Get
        Set(ByVal Value As Boolean)
            cisSealPanDam = Value
        End Set
    End Property

    ''' <summary>
    ''' Like the dam flag, this is independent of DivergingPanWdtM, DivergingPanLgtM and
    ''' DivergingPanOCDistanceM, which keep their values when it changes.
    ''' </summary>
    Public Property isDivergingPan() As Boolean     'added
        Get
            isDivergingPan = cisDivergingPan
        End Get
        Set(ByVal Value As Boolean)
            cisDivergingPan = Value
        End Set
    End Property

    ''' <summary>
    ''' Set False by DeleteDesignParameters through its field, together with the other seal pan
    ''' flags.
    ''' </summary>
    Public Property isSealPan() As Boolean      'added
        Get
            isSealPan = cisSealPan
        End Get
        Set(ByVal Value As Boolean)
            cisSealPan = Value
        End Set
    End Property

    'End Seal Pan

    'Notched Weir
    Public Property intNumberOfNotches() As Short       'added
        Get
            ' Neither this count nor isNotchedWeir is cleared by DeleteDesignParameters, so both
            ' persist across a reset.
            intNumberOfNotches = cNumberOfNotches
        End Get
        Set(ByVal Value As Short)
            cNumberOfNotches = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept separately from intNumberOfNotches; a True flag with zero notches, or the reverse, is
    ''' stored without complaint.
    ''' </summary>
    Public Property isNotchedWeir() As Boolean      'added
        Get
            isNotchedWeir = cisNotchedWeir
        End Get
        Set(ByVal Value As Boolean)
            cisNotchedWeir = Value
        End Set
    End Property


    'Anti-Jump Baffles
    Public Property isAntiJumpBaffles() As Boolean      'added
        Get
            ' DeleteDesignParameters returns this to False by writing cisAntiJumpBaffles directly;
            ' this setter does the same simple store.
            isAntiJumpBaffles = cisAntiJumpBaffles
        End Get
        Set(ByVal Value As Boolean)
            cisAntiJumpBaffles = Value
        End Set
    End Property

End Class
End Namespace
