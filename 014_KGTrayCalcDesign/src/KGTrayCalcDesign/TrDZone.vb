' TrDZone holds the input settings of one tray design zone and combines the per-downcomer
' hydraulic results into zone-wide figures. Every combining property follows the same pattern. It
' starts from the _dcm1Res value. It folds in _dcm3Res when intPasses is 2, 4 or 6, _dcm2Res when
' intPasses is above 2, and _dcmDefaultRes when intPasses is above 4. Numeric results keep the
' largest value, and boolean checks are true only if every included holder reports true. intPasses
' should therefore be set before any result is read, and the result holders need to be filled
' first, because they start out as freshly created default objects.
#Region "Imports"
Imports KGTrayObjects
Imports VelteRio
#End Region

Namespace KGTrayCalcDesign
Partial Public Class TrDZone

#Region " Events, Properties, Functions"

    Public Event UpdHydraulics As UpdHydraulicsEventHandler

    ''' <summary>
    ''' The constructor body runs after the field initializers, including the string-table read for
    ''' _resourceText. It clears the distribution warning through the property and gives the status
    ''' text a non-Nothing value, so string operations on it do not fail on a new instance.
    ''' </summary>
    Public Sub New()
        isDistributionWarning = False
        _statusText = ""
    End Sub

    ''' <summary>
    ''' The pass count decides which downcomer results every combining property includes. With 1
    ''' pass only dcm1 is used; 2 adds dcm3; 3 uses dcm1 and dcm2; 4 uses dcm1, dcm3 and dcm2; 5
    ''' uses dcm1, dcm2 and default; 6 uses all four. At 0 or below only dcm1 counts, and at 7 or
    ''' more dcm1, dcm2 and default are used without dcm3.
    ''' </summary>
    Public Property intPasses() As Short
        Get
            intPasses = _passCount
        End Get
        Set(ByVal Value As Short)
            _passCount = Value

        End Set
    End Property

    ''' <summary>
    ''' SurfTen and the write-only SetSurfTen both store into _surfTension, so whichever is assigned
    ''' last wins.
    ''' </summary>
    Public Property SurfTen() As Double
        Get
            SurfTen = _surfTension

        End Get
        Set(ByVal Value As Double)
            _surfTension = Value

        End Set
    End Property

    Public WriteOnly Property SetSurfTen() As Double
        Set(ByVal Value As Double)
            _surfTension = Value

        End Set
    End Property

    ''' <summary>
    ''' The flag is kept in a Double field. Setting True stores CDbl(True), which is -1, and setting
    ''' False stores 0. Reading uses CBool, so any nonzero value in the field reads back as True.
    ''' </summary>
    Public Property isConstLiq As Boolean
        Get
            isConstLiq = CBool(_constLiquidFlag)
        End Get
        Set(ByVal Value As Boolean)
            _constLiquidFlag = CDbl(Value)

        End Set
    End Property

    ''' <summary>
    ''' The getter substitutes 1 whenever the stored factor is zero or negative. An unset zone
    ''' (field default 0) therefore reports 1. The setter stores the raw value, so a value of -2 is
    ''' kept internally but still reads as 1.
    ''' </summary>
    Public Property SystemFactor() As Double
        Get
            If _systemFactor > 0 Then
                SystemFactor = _systemFactor
            Else
                SystemFactor = 1
            End If
        End Get
        Set(ByVal Value As Double)
            _systemFactor = Value
        End Set
    End Property

    Public Property isDistributionWarning As Boolean
        Get
            isDistributionWarning = _distributionWarningFlag
        End Get
        Set(ByVal Value As Boolean)
            _distributionWarningFlag = Value
        End Set
    End Property

    Public Property isLiquidTightConstruction As Boolean
        Get
            isLiquidTightConstruction = _liquidTightFlag
        End Get
        Set(ByVal Value As Boolean)
            _liquidTightFlag = Value
        End Set
    End Property

    ''' <summary>
    ''' This gives the highest choke-flood percentage among the included downcomers. For example,
    ''' with 4 passes and dcm1=60, dcm3=72, dcm2=65, the value starts at 60, rises to 72 at the dcm3
    ''' step, and stays 72 at the dcm2 step. The default holder is skipped because 4 is not above 4.
    ''' A tie keeps the earlier value, and comparisons are strict less-than.
    ''' </summary>
    Public ReadOnly Property PctDCChokeFloodKGDC1() As Double
        Get
            PctDCChokeFloodKGDC1 = _dcm1Res.PctDCChokeFloodKGDC1
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If PctDCChokeFloodKGDC1 < _dcm3Res.PctDCChokeFloodKGDC1 Then PctDCChokeFloodKGDC1 = _dcm3Res.PctDCChokeFloodKGDC1
            End If
            If intPasses > 2 Then
                If PctDCChokeFloodKGDC1 < _dcm2Res.PctDCChokeFloodKGDC1 Then PctDCChokeFloodKGDC1 = _dcm2Res.PctDCChokeFloodKGDC1
            End If
            If intPasses > 4 Then
                If PctDCChokeFloodKGDC1 < _dcmDefaultRes.PctDCChokeFloodKGDC1 Then PctDCChokeFloodKGDC1 = _dcmDefaultRes.PctDCChokeFloodKGDC1
            End If

        End Get
    End Property

    ''' <summary>
    ''' This reads the same PctDCChokeFloodKGDC1 field of each holder with the same pass rules, so
    ''' it returns the same number as PctDCChokeFloodKGDC1. isPctDcmFldOK is built on this property.
    ''' </summary>
    Public ReadOnly Property pctDcmFld() As Double
        Get
            pctDcmFld = _dcm1Res.PctDCChokeFloodKGDC1
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If pctDcmFld < _dcm3Res.PctDCChokeFloodKGDC1 Then pctDcmFld = _dcm3Res.PctDCChokeFloodKGDC1
            End If
            If intPasses > 2 Then
                If pctDcmFld < _dcm2Res.PctDCChokeFloodKGDC1 Then pctDcmFld = _dcm2Res.PctDCChokeFloodKGDC1
            End If
            If intPasses > 4 Then
                If pctDcmFld < _dcmDefaultRes.PctDCChokeFloodKGDC1 Then pctDcmFld = _dcmDefaultRes.PctDCChokeFloodKGDC1
            End If

        End Get
    End Property

    ''' <summary>
    ''' The check fails only when the combined flood percentage is strictly above 85, so exactly 85
    ''' still passes.
    ''' </summary>
    Public ReadOnly Property isPctDcmFldOK As Boolean
        Get
            If Me.pctDcmFld > 85 Then
                Return False
            Else
                Return True
            End If


        End Get
    End Property

    ''' <summary>
    ''' Same maximum-over-included-downcomers rule, applied to each holder's PctDCChokeFloodNewSF
    ''' value.
    ''' </summary>
    Public ReadOnly Property PctDCChokeFloodNewSF() As Double
        Get
            PctDCChokeFloodNewSF = _dcm1Res.PctDCChokeFloodNewSF
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If PctDCChokeFloodNewSF < _dcm3Res.PctDCChokeFloodNewSF Then PctDCChokeFloodNewSF = _dcm3Res.PctDCChokeFloodNewSF
            End If
            If intPasses > 2 Then
                If PctDCChokeFloodNewSF < _dcm2Res.PctDCChokeFloodNewSF Then PctDCChokeFloodNewSF = _dcm2Res.PctDCChokeFloodNewSF
            End If
            If intPasses > 4 Then
                If PctDCChokeFloodNewSF < _dcmDefaultRes.PctDCChokeFloodNewSF Then PctDCChokeFloodNewSF = _dcmDefaultRes.PctDCChokeFloodNewSF
            End If

        End Get
    End Property

    ''' <summary>
    ''' The maximum of the FldTR64 values over the downcomers that the pass count includes.
    ''' </summary>
    Public ReadOnly Property pctDcmFldTR64() As Double
        Get
            pctDcmFldTR64 = _dcm1Res.FldTR64
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If pctDcmFldTR64 < _dcm3Res.FldTR64 Then pctDcmFldTR64 = _dcm3Res.FldTR64
            End If
            If intPasses > 2 Then
                If pctDcmFldTR64 < _dcm2Res.FldTR64 Then pctDcmFldTR64 = _dcm2Res.FldTR64
            End If
            If intPasses > 4 Then
                If pctDcmFldTR64 < _dcmDefaultRes.FldTR64 Then pctDcmFldTR64 = _dcmDefaultRes.FldTR64
            End If

        End Get
    End Property

    ''' <summary>
    ''' Starts from dcm1's flag and can only be switched to False by an included holder. For
    ''' example, with 3 passes, dcm1 True and dcm2 False give False, while dcm3's flag is ignored
    ''' because 3 is not 2, 4 or 6.
    ''' </summary>
    Public ReadOnly Property isDcmAerFloodTR123OK() As Boolean
        Get
            isDcmAerFloodTR123OK = _dcm1Res.isDcmAerFloodTR123OK
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If Not _dcm3Res.isDcmAerFloodTR123OK Then isDcmAerFloodTR123OK = False
            End If
            If intPasses > 2 Then
                If Not _dcm2Res.isDcmAerFloodTR123OK Then isDcmAerFloodTR123OK = False
            End If
            If intPasses > 4 Then
                If Not _dcmDefaultRes.isDcmAerFloodTR123OK Then isDcmAerFloodTR123OK = False
            End If

        End Get
    End Property

    ''' <summary>
    ''' The highest pctDcmAerFloodTR123 across the included downcomers, paired with the
    ''' isDcmAerFloodTR123OK check above.
    ''' </summary>
    Public ReadOnly Property pctDcmAerFloodTR123() As Double
        Get
            pctDcmAerFloodTR123 = _dcm1Res.pctDcmAerFloodTR123
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If pctDcmAerFloodTR123 < _dcm3Res.pctDcmAerFloodTR123 Then pctDcmAerFloodTR123 = _dcm3Res.pctDcmAerFloodTR123
            End If
            If intPasses > 2 Then
                If pctDcmAerFloodTR123 < _dcm2Res.pctDcmAerFloodTR123 Then pctDcmAerFloodTR123 = _dcm2Res.pctDcmAerFloodTR123
            End If
            If intPasses > 4 Then
                If pctDcmAerFloodTR123 < _dcmDefaultRes.pctDcmAerFloodTR123 Then pctDcmAerFloodTR123 = _dcmDefaultRes.pctDcmAerFloodTR123
            End If

        End Get
    End Property

    ''' <summary>
    ''' The largest pctDcmChokeFloodSF among the downcomers selected by the pass count.
    ''' </summary>
    Public ReadOnly Property pctDcmChokeFloodSF() As Double
        Get
            pctDcmChokeFloodSF = _dcm1Res.pctDcmChokeFloodSF
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If pctDcmChokeFloodSF < _dcm3Res.pctDcmChokeFloodSF Then pctDcmChokeFloodSF = _dcm3Res.pctDcmChokeFloodSF
            End If
            If intPasses > 2 Then
                If pctDcmChokeFloodSF < _dcm2Res.pctDcmChokeFloodSF Then pctDcmChokeFloodSF = _dcm2Res.pctDcmChokeFloodSF
            End If
            If intPasses > 4 Then
                If pctDcmChokeFloodSF < _dcmDefaultRes.pctDcmChokeFloodSF Then pctDcmChokeFloodSF = _dcmDefaultRes.pctDcmChokeFloodSF
            End If

        End Get
    End Property

    ''' <summary>
    ''' True only if every included downcomer reports isDcmChokeFloodSFOK. With 1 pass, the result
    ''' is simply dcm1's flag.
    ''' </summary>
    Public ReadOnly Property isDcmChokeFloodSFOK() As Boolean
        Get
            isDcmChokeFloodSFOK = _dcm1Res.isDcmChokeFloodSFOK
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If Not _dcm3Res.isDcmChokeFloodSFOK Then isDcmChokeFloodSFOK = False
            End If
            If intPasses > 2 Then
                If Not _dcm2Res.isDcmChokeFloodSFOK Then isDcmChokeFloodSFOK = False
            End If
            If intPasses > 4 Then
                If Not _dcmDefaultRes.isDcmChokeFloodSFOK Then isDcmChokeFloodSFOK = False
            End If

        End Get
    End Property

    ''' <summary>
    ''' The maximum pctDcmAerFloodSF over the included downcomers, using the same selection rules as
    ''' the other result properties.
    ''' </summary>
    Public ReadOnly Property pctDcmAerFloodSF() As Double
        Get
            pctDcmAerFloodSF = _dcm1Res.pctDcmAerFloodSF
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If pctDcmAerFloodSF < _dcm3Res.pctDcmAerFloodSF Then pctDcmAerFloodSF = _dcm3Res.pctDcmAerFloodSF
            End If
            If intPasses > 2 Then
                If pctDcmAerFloodSF < _dcm2Res.pctDcmAerFloodSF Then pctDcmAerFloodSF = _dcm2Res.pctDcmAerFloodSF
            End If
            If intPasses > 4 Then
                If pctDcmAerFloodSF < _dcmDefaultRes.pctDcmAerFloodSF Then pctDcmAerFloodSF = _dcmDefaultRes.pctDcmAerFloodSF
            End If

        End Get
    End Property

    ''' <summary>
    ''' A logical AND of isDcmAerFloodSFOK across the selected holders. One failing included
    ''' downcomer makes the whole zone fail.
    ''' </summary>
    Public ReadOnly Property isDcmAerFloodSFOK() As Boolean
        Get
            isDcmAerFloodSFOK = _dcm1Res.isDcmAerFloodSFOK
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If Not _dcm3Res.isDcmAerFloodSFOK Then isDcmAerFloodSFOK = False
            End If
            If intPasses > 2 Then
                If Not _dcm2Res.isDcmAerFloodSFOK Then isDcmAerFloodSFOK = False
            End If
            If intPasses > 4 Then
                If Not _dcmDefaultRes.isDcmAerFloodSFOK Then isDcmAerFloodSFOK = False
            End If

        End Get
    End Property

    ''' <summary>
    ''' The zone passes the final backup check only when each included downcomer passes its own
    ''' isFinalBackupOK.
    ''' </summary>
    Public ReadOnly Property isFinalBackupOK() As Boolean
        Get
            isFinalBackupOK = _dcm1Res.isFinalBackupOK
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If Not _dcm3Res.isFinalBackupOK Then isFinalBackupOK = False
            End If
            If intPasses > 2 Then
                If Not _dcm2Res.isFinalBackupOK Then isFinalBackupOK = False
            End If
            If intPasses > 4 Then
                If Not _dcmDefaultRes.isFinalBackupOK Then isFinalBackupOK = False
            End If

        End Get
    End Property

    ''' <summary>
    ''' The worst-case BackupMFinal is built in a local variable and then assigned once. BackupFinal
    ''' derives from this value.
    ''' </summary>
    Public ReadOnly Property BackupMFinal() As Double
        Get
            Dim tBkupM85 As Double

            tBkupM85 = _dcm1Res.BackupMFinal
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If tBkupM85 < _dcm3Res.BackupMFinal Then tBkupM85 = _dcm3Res.BackupMFinal
            End If
            If intPasses > 2 Then
                If tBkupM85 < _dcm2Res.BackupMFinal Then tBkupM85 = _dcm2Res.BackupMFinal
            End If
            If intPasses > 4 Then
                If tBkupM85 < _dcmDefaultRes.BackupMFinal Then tBkupM85 = _dcmDefaultRes.BackupMFinal
            End If

            BackupMFinal = tBkupM85

        End Get
    End Property

    ''' <summary>
    ''' Converts the largest downcomer backup by dividing by the height conversion factor. Because
    ''' this is Double division, a zero factor would give Infinity or NaN rather than raise an
    ''' exception.
    ''' </summary>
    Public ReadOnly Property BackupFinal() As Double
        Get
            BackupFinal = BackupMFinal / _unitConversion.HeightConversionFactor

        End Get
    End Property

    ''' <summary>
    ''' The largest Backup85 among the downcomers that the pass count includes, accumulated in a
    ''' local variable.
    ''' </summary>
    Public ReadOnly Property Backup85() As Double
        Get
            Dim tBkup85 As Double
            tBkup85 = _dcm1Res.Backup85

            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If tBkup85 < _dcm3Res.Backup85 Then tBkup85 = _dcm3Res.Backup85
            End If
            If intPasses > 2 Then
                If tBkup85 < _dcm2Res.Backup85 Then tBkup85 = _dcm2Res.Backup85
            End If
            If intPasses > 4 Then
                If tBkup85 < _dcmDefaultRes.Backup85 Then tBkup85 = _dcmDefaultRes.Backup85
            End If

            Backup85 = tBkup85

        End Get
    End Property

    ''' <summary>
    ''' Reports the worst downcomer backup percentage. isPctBackupOK checks this value against its
    ''' limits.
    ''' </summary>
    Public ReadOnly Property PctBackup() As Double 'Pct backing up in the downcomer
        Get
            PctBackup = _dcm1Res.pctBackup
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If PctBackup < _dcm3Res.pctBackup Then PctBackup = _dcm3Res.pctBackup
            End If
            If intPasses > 2 Then
                If PctBackup < _dcm2Res.pctBackup Then PctBackup = _dcm2Res.pctBackup
            End If
            If intPasses > 4 Then
                If PctBackup < _dcmDefaultRes.pctBackup Then PctBackup = _dcmDefaultRes.pctBackup
            End If

        End Get
    End Property

    ''' <summary>
    ''' The limits depend on the version flag and on the liquid-vapour density difference. The
    ''' density threshold is 30 scaled by KgM3toLbFt3CFac. In the preferred version, anything above
    ''' 40 fails, and a small density difference tightens the limit to 33. Otherwise the limits are
    ''' 45 and 40. For example, a preferred-version check with PctBackup 35 passes at a large
    ''' density difference but fails at a small one. Both limit tests can run, and either one can
    ''' set the result to False.
    ''' </summary>
    Public ReadOnly Property isPctBackupOK(ByVal isPrefVersion As Boolean) As Boolean
        Get
            isPctBackupOK = True
            If isPrefVersion Then
                If PctBackup > 40 Then
                    isPctBackupOK = False
                End If
                If LiqDensKgM3 - VapDensKgM3 < 30 * _unitConversion.KgM3toLbFt3CFac Then
                    If PctBackup > 33 Then
                        isPctBackupOK = False
                    End If

                End If
            Else
                If PctBackup > 45 Then
                    isPctBackupOK = False
                End If
                If LiqDensKgM3 - VapDensKgM3 < 30 * _unitConversion.KgM3toLbFt3CFac Then
                    If PctBackup > 40 Then
                        isPctBackupOK = False
                    End If

                End If

            End If

        End Get
    End Property

    ''' <summary>
    ''' The maximum pctBackupNorPro across the included downcomer results.
    ''' </summary>
    Public ReadOnly Property PctBackupNorPro() As Double
        Get
            PctBackupNorPro = _dcm1Res.pctBackupNorPro
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If PctBackupNorPro < _dcm3Res.pctBackupNorPro Then PctBackupNorPro = _dcm3Res.pctBackupNorPro
            End If
            If intPasses > 2 Then
                If PctBackupNorPro < _dcm2Res.pctBackupNorPro Then PctBackupNorPro = _dcm2Res.pctBackupNorPro
            End If
            If intPasses > 4 Then
                If PctBackupNorPro < _dcmDefaultRes.pctBackupNorPro Then PctBackupNorPro = _dcmDefaultRes.pctBackupNorPro
            End If

        End Get
    End Property

    ''' <summary>
    ''' The largest PctDcmFldNorPro among the selected downcomers, using the same pass-count
    ''' selection as the other properties.
    ''' </summary>
    Public ReadOnly Property pctDcmFldNorPro() As Double
        Get
            pctDcmFldNorPro = _dcm1Res.PctDcmFldNorPro
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If pctDcmFldNorPro < _dcm3Res.PctDcmFldNorPro Then pctDcmFldNorPro = _dcm3Res.PctDcmFldNorPro
            End If
            If intPasses > 2 Then
                If pctDcmFldNorPro < _dcm2Res.PctDcmFldNorPro Then pctDcmFldNorPro = _dcm2Res.PctDcmFldNorPro
            End If
            If intPasses > 4 Then
                If pctDcmFldNorPro < _dcmDefaultRes.PctDcmFldNorPro Then pctDcmFldNorPro = _dcmDefaultRes.PctDcmFldNorPro
            End If

        End Get
    End Property

    ''' <summary>
    ''' The worst-case BackupBU4900 over the included downcomers, collected in a local variable
    ''' before being returned.
    ''' </summary>
    Public ReadOnly Property BackupBU4900() As Double
        Get
            Dim xBU4900 As Double
            xBU4900 = _dcm1Res.BackupBU4900
            If intPasses = 2 Or intPasses = 4 Or intPasses = 6 Then
                If xBU4900 < _dcm3Res.BackupBU4900 Then xBU4900 = _dcm3Res.BackupBU4900
            End If
            If intPasses > 2 Then
                If xBU4900 < _dcm2Res.BackupBU4900 Then xBU4900 = _dcm2Res.BackupBU4900
            End If
            If intPasses > 4 Then
                If xBU4900 < _dcmDefaultRes.BackupBU4900 Then xBU4900 = _dcmDefaultRes.BackupBU4900
            End If

            BackupBU4900 = xBU4900

        End Get
    End Property

#End Region

#Region " Class Level Declarations"

    ''' <summary>
    ''' A single conversion helper owned by this zone. It supplies the height factor for BackupFinal
    ''' and the density factor for isPctBackupOK.
    ''' </summary>
    Dim _unitConversion As New UConv
    ''' <summary>
    ''' This defaults to 0, so until a pass count is set, every combined result reflects dcm1 alone.
    ''' </summary>
    Dim _passCount As Short
    Dim _surfTension As Double
    ''' <summary>
    ''' This starts at 0, which the SystemFactor getter reports as 1.
    ''' </summary>
    Dim _systemFactor As Double
    ''' <summary>
    ''' Holds the constant-liquid flag as -1 or 0, through the conversions in isConstLiq.
    ''' </summary>
    Dim _constLiquidFlag As Double
    Dim _distributionWarningFlag As Boolean
    Dim _liquidTightFlag As Boolean
    Dim _hydraulicValue01 As Double
    Dim _hydraulicValue02 As Double
    Dim _hydraulicValue03 As Double
    Dim _hydraulicValue04 As Double
    Dim _cFactorFtS As Double
    Dim _hydraulicValue06 As Double
    Dim _annularFFactorMs As Double
    Dim _hydraulicValue08 As Double
    Dim _btmChordLoadValue As Double
    Dim _hydraulicValue10 As Double
    Dim _hydraulicValue11 As Double
    Dim _hydraulicValue12 As Double
    Dim _hydraulicValue13 As Double
    Dim _clearLiqHtM As Double
    Dim _clearLiqHtM15 As Double
    Dim _clearLiqHtM35 As Double
    Dim _hydraulicValue17 As Double
    Dim _hydraulicValue18 As Double
    Dim _hydraulicValue19 As Double
    Dim _csWeepUFFtSValue As Double
    Dim _csWeepUF15FtSValue As Double
    Dim _csWeepUF35FtSValue As Double
    Dim _hydraulicValue23 As Double
    Dim _dcInletVelocityMs As Double
    Dim _hydraulicValue25 As Double
    Dim _hydraulicValue26 As Double
    Dim _hydraulicValue27 As Double
    Dim _hydraulicValue28 As Double
    Dim _hydraulicValue29 As Double
    Dim _hydraulicValue30 As Double
    Dim _hydraulicValue31 As Double
    Dim _hydraulicValue32 As Double
    Dim _hydraulicValue33 As Double
    Dim _hydraulicValue34 As Double
    Dim _hydraulicValue35 As Double
    Dim _hydraulicValue36 As Double
    Dim _hydraulicValue37 As Double
    Dim _hydraulicValue38 As Double
    Dim _hydraulicValue39 As Double
    Dim _hydraulicValue40 As Double
    Dim _hydraulicValue41 As Double
    Dim _hydraulicValue42 As Double
    Dim _flag01 As Boolean
    Dim _statusText As String
    ''' <summary>
    ''' Loaded from string table entry 4948 when each instance is created, before the constructor
    ''' body runs.
    ''' </summary>
    Dim _resourceText As String = TrayCalcResources.StringTable.ReadString(4948)
    Dim _textValue03 As String
    Dim _textValue04 As String
    Dim _hydraulicValue43 As Double
    Dim _hydraulicValue44 As Double
    Dim _hydraulicValue45 As Double
    Dim _hydraulicValue46 As Double
    Dim _hydraulicValue47 As Double
    Dim _hydraulicValue48 As Double
    Dim _hydraulicValue49 As Double
    Dim _hydraulicValue50 As Double
    Dim _hydraulicValue51 As Double
    Dim _hydraulicValue52 As Double
    Dim _hydraulicValue53 As Double
    Dim _hydraulicValue54 As Double
    Dim _hydraulicValue55 As Double
    Dim _hydraulicValue56 As Double
    Dim _hydraulicValue57 As Double
    Dim _hydraulicValue58 As Double
    Dim _hydraulicValue59 As Double
    Dim _hydraulicValue60 As Double
    Dim _hydraulicValue61 As Double
    Dim _hydraulicValue62 As Double
    Dim _hydraulicValue63 As Double
    Dim _hydraulicValue64 As Double
    Dim _hydraulicValue65 As Double
    Dim _hydraulicValue66 As Double
    Dim _hydraulicValue67 As Double
    Dim _hydraulicValue68 As Double
    Dim _hydraulicValue69 As Double
    Dim _globalDpBaffleTrays As Double
    Dim _hydraulicValue71 As Double
    Dim _hydraulicValue72 As Double
    Dim _hydraulicValue73 As Double
    Dim _hydraulicValue74 As Double
    Dim _hydraulicValue75 As Double
    Dim _hydraulicValue76 As Double
    Dim _hydraulicValue77 As Double
    Dim _distributionError As Boolean
    Dim _flag03 As Boolean
    ''' <summary>
    ''' One result object per panel, six in all, each created with the zone so that none is Nothing.
    ''' </summary>
    Dim _firstPanel As New wPnlRes
    Dim _secondPanel As New wPnlRes
    Dim _thirdPanel As New wPnlRes
    Dim _fourthPanel As New wPnlRes
    Dim _fifthPanel As New wPnlRes
    Dim _sixthPanel As New wPnlRes
    ''' <summary>
    ''' These are the four downcomer result holders that every combining property reads. dcm1 is
    ''' always included, and dcm3, dcm2 and default are included by pass count. Each is created with
    ''' the zone and is never Nothing, but until it is filled, its values are the defaults of
    ''' wDcmRes.
    ''' </summary>
    Dim _dcm1Res As New wDcmRes
    Dim _dcm3Res As New wDcmRes
    Dim _dcm2Res As New wDcmRes
    Dim _dcmDefaultRes As New wDcmRes

#End Region

End Class
End Namespace
