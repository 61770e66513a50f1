' Holds a set of calculated results, such as rates, backups, flood percentages, froth values and
' pass flags, each in its own private field. Values entered through the In-suffixed setters are
' multiplied by cUC.MtoInCFac before storage. Getters then return the stored figure directly (the
' M-suffixed ones), divide it by MtoInCFac to give the entry back, or divide it by
' cUC.HeightConversionFactor; the velocity reading divides by LiqLoadConversionFactor instead.
' Several entries are write-only and several readings read-only, so a value can be seen only in
' the scales its accessors offer. Percentages, densities and flags are stored exactly as set, and
' setting a percentage never updates its matching flag. ResetResults zeros a chosen subset of
' fields, clearing the two 85 backups only when isDesign is True.
Imports VelteRio
Namespace KGTrayObjects

    Public Class wDcmRes
        ''' <summary>
        ''' Created with each instance and used by every scaled accessor. Its factors are read on
        ''' each get or set rather than cached, so every reading is computed from what the object
        ''' reports at that moment.
        ''' </summary>
        Private cUC As New UConv

        ' Liquid properties, all by design as rates in SI units
        Private cLiqRateGPM As Double
        ''' <summary>
        ''' Stored as given. Neither this nor rtLiqRate passes through cUC, and ResetResults leaves
        ''' both unchanged.
        ''' </summary>
        Public Property LiqRateGPM() As Double
            Get
                LiqRateGPM = cLiqRateGPM
            End Get
            Set(ByVal value As Double)
                cLiqRateGPM = value
            End Set
        End Property

        Private crtLiqRate As Double
        Public Property rtLiqRate() As Double
            Get
                rtLiqRate = crtLiqRate
            End Get
            Set(ByVal value As Double)
                crtLiqRate = value
            End Set
        End Property

#Region "-----[ Distributor Backup ]-----------"
        ' Bucket cutoff
        Private cBackupFinal As Double
        ''' <summary>
        ''' Divides the stored value by cUC.HeightConversionFactor. If that factor is 0, Double
        ''' division returns Infinity or NaN rather than throwing.
        ''' </summary>
        Public ReadOnly Property BackupFinal() As Double
            Get
                BackupFinal = cBackupFinal / cUC.HeightConversionFactor
            End Get
        End Property
        ''' <summary>
        ''' The only read-write accessor for cBackupFinal: the setter multiplies by MtoInCFac and
        ''' the getter divides by it, so a round trip returns the entry. Example: setting 10 stores
        ''' 10 × MtoInCFac. BackupInFinal then reads 10 back within floating-point rounding,
        ''' BackupMFinal reads 10 × MtoInCFac, and BackupFinal reads 10 × MtoInCFac ÷
        ''' HeightConversionFactor.
        ''' </summary>
        Public Property BackupInFinal() As Double
            Get
                BackupInFinal = cBackupFinal / cUC.MtoInCFac
            End Get
            Set(ByVal value As Double)
                cBackupFinal = value * cUC.MtoInCFac
            End Set
        End Property

        ''' <summary>
        ''' Set and read as given. Nothing in this class fills it from cBackupFinal, and
        ''' ResetResults does not clear it.
        ''' </summary>
        Private cStrBackupFinalX As String
        Public Property strBackupFinalX() As String
            Get
                strBackupFinalX = cStrBackupFinalX
            End Get
            Set(ByVal value As String)
                cStrBackupFinalX = value
            End Set
        End Property

        ''' <summary>
        ''' ResetResults does not clear this, so it keeps the last value until a caller sets it
        ''' again.
        ''' </summary>
        Private cIsFinalBackupOK As Boolean
        Public Property isFinalBackupOK() As Boolean
            Get
                isFinalBackupOK = cIsFinalBackupOK
            End Get
            Set(ByVal value As Boolean)
                cIsFinalBackupOK = value
            End Set
        End Property

        '  Backup
        Private cBackupMFinal As Double
        ''' <summary>
        ''' Returns cBackupFinal unscaled, the same field that BackupInFinal writes.
        ''' </summary>
        Public ReadOnly Property BackupMFinal() As Double
            Get
                BackupMFinal = cBackupFinal
            End Get
        End Property
        ''' <summary>
        ''' Written only through Backup85In. Backup85 and Backup85M are two readings of the same
        ''' stored product.
        ''' </summary>
        Private c85Backup As Double
        Public ReadOnly Property Backup85() As Double
            Get
                Backup85 = c85Backup / cUC.HeightConversionFactor
            End Get
        End Property
        Public ReadOnly Property Backup85M() As Double
            Get
                Backup85M = c85Backup
            End Get
        End Property
        ''' <summary>
        ''' Write-only, so the entered value cannot be read back directly. Only its stored and
        ''' height-scaled forms are exposed.
        ''' </summary>
        Public WriteOnly Property Backup85In() As Double
            Set(ByVal value As Double)
                c85Backup = value * cUC.MtoInCFac
            End Set
        End Property
#End Region

#Region "-----[ Backup-TR101 ]-----------"

        ''' <summary>
        ''' Follows the same write, scale and read pattern as c85Backup. ResetResults clears it only
        ''' when isDesign is True.
        ''' </summary>
        Private c85BackupTR101 As Double
        Public ReadOnly Property Backup85TR101() As Double
            Get
                Backup85TR101 = c85BackupTR101 / cUC.HeightConversionFactor
            End Get
        End Property
        Public WriteOnly Property Backup85TR101In() As Double
            Set(ByVal value As Double)
                c85BackupTR101 = value * cUC.MtoInCFac
            End Set

        End Property
#End Region

#Region "-----[ Backup-TR123 ]-----------"

        ''' <summary>
        ''' Same write, scale and read pattern. ResetResults never clears it, so a value set here
        ''' survives every reset.
        ''' </summary>
        Private c85BackupTR123 As Double
        Public ReadOnly Property Backup85TR123() As Double
            Get
                Backup85TR123 = c85BackupTR123 / cUC.HeightConversionFactor
            End Get
        End Property
        Public WriteOnly Property Backup85TR123In() As Double
            Set(ByVal value As Double)
                c85BackupTR123 = value * cUC.MtoInCFac
            End Set
        End Property
#End Region

#Region "-----[ Solved for KGDC2 ]-----------"
        ''' <summary>
        ''' A separate field from c85BackupTR101. It is scaled by MtoInCFac on write and by
        ''' HeightConversionFactor on read, and ResetResults does not clear it.
        ''' </summary>
        Private cBackupTR101 As Double
        Public WriteOnly Property BackupInTR101() As Double
            Set(ByVal value As Double)
                cBackupTR101 = value * cUC.MtoInCFac
            End Set
        End Property
        Public ReadOnly Property BackupTR101() As Double
            Get
                BackupTR101 = cBackupTR101 / cUC.HeightConversionFactor
            End Get
        End Property

        ''' <summary>
        ''' Unlike BackupInTR101, this accessor has a getter that divides by MtoInCFac and so gives
        ''' the entry back. ResetResults zeros it.
        ''' </summary>
        Private cBackupTR123 As Double
        Public Property BackupInTR123() As Double
            Get
                BackupInTR123 = cBackupTR123 / cUC.MtoInCFac
            End Get
            Set(ByVal value As Double)
                cBackupTR123 = value * cUC.MtoInCFac
            End Set
        End Property
        Public ReadOnly Property BackupTR123() As Double
            Get
                BackupTR123 = cBackupTR123 / cUC.HeightConversionFactor
            End Get
        End Property
#End Region

#Region "-----[ Results ]-----------"

        ''' <summary>
        ''' Plain stored results with no scaling, held in whatever scale the caller writes.
        ''' </summary>
        Private cPctBackup As Double
        Public Property pctBackup() As Double
            Get
                pctBackup = cPctBackup
            End Get
            Set(ByVal value As Double)
                cPctBackup = value
            End Set
        End Property

        Private cPctBackupNorPro As Double
        Public Property pctBackupNorPro() As Double
            Get
                pctBackupNorPro = cPctBackupNorPro
            End Get
            Set(ByVal value As Double)
                cPctBackupNorPro = value
            End Set
        End Property
#End Region

#Region "-----[ DC Chokeflood-TR123 ]-----------"

        Private cPctDcmChokeFloodTR123 As Double
        Public Property pctDcmChokeFloodTR123() As Double
            Get
                pctDcmChokeFloodTR123 = cPctDcmChokeFloodTR123
            End Get
            Set(ByVal value As Double)
                cPctDcmChokeFloodTR123 = value
            End Set
        End Property
        ''' <summary>
        ''' The percentage and this flag are separate fields. Setting pctDcmChokeFloodTR123 does not
        ''' update the flag, and ResetResults zeros the percentage but leaves the flag.
        ''' </summary>
        Private cIsChokeFloodTR123OK As Boolean
        Public Property isChokeFloodTR123OK() As Boolean
            Get
                isChokeFloodTR123OK = cIsChokeFloodTR123OK
            End Get
            Set(ByVal value As Boolean)
                cIsChokeFloodTR123OK = value
            End Set
        End Property
#End Region

#Region "-----[ Nye Insert ]-----------"

        ' Height
        Private cNyeInsertHt As Double

        Public ReadOnly Property NyeInsertHt() As Double
            Get
                NyeInsertHt = cNyeInsertHt / cUC.HeightConversionFactor
            End Get
        End Property
        Public ReadOnly Property NyeInsertHtM() As Double
            Get
                NyeInsertHtM = cNyeInsertHt
            End Get
        End Property
        ''' <summary>
        ''' Keeps the raw entry alongside the scaled cNyeInsertHt. NyeInsertHtIn can then return
        ''' exactly what was set instead of recomputing it by division.
        ''' </summary>
        Private cNyeInsertHtIn As Double

        Public Property NyeInsertHtIn() As Double
            Get
                NyeInsertHtIn = cNyeInsertHtIn
            End Get
            Set(ByVal value As Double)
                ' cNyeInsertHt is written only here, so it always equals cNyeInsertHtIn ×
                ' MtoInCFac.
                cNyeInsertHtIn = value
                cNyeInsertHt = cNyeInsertHtIn * cUC.MtoInCFac
            End Set
        End Property
#End Region

#Region "-----[ DC Chokeflood ]-----------"

        Private cDcmVelocity As Double


        ''' <summary>
        ''' Divides by cUC.LiqLoadConversionFactor, not the height factor the other readings use. A
        ''' zero factor gives Infinity or NaN.
        ''' </summary>
        Public ReadOnly Property DcmVelocity() As Double
            Get
                DcmVelocity = cDcmVelocity / cUC.LiqLoadConversionFactor
            End Get
        End Property
        Private cDcmVelocityM3HRM2 As Double
        ''' <summary>
        ''' Reads and writes cDcmVelocity unscaled. This is the stored form, and DcmVelocity is the
        ''' converted reading of it.
        ''' </summary>
        Public Property DcmVelocityM3HRM2() As Double

            Get
                DcmVelocityM3HRM2 = cDcmVelocity
            End Get
            Set(ByVal value As Double)
                cDcmVelocity = value
            End Set
        End Property
#End Region

#Region "-----[ Backup-BU4900 ]-----------"

        ''' <summary>
        ''' Entered through a write-only In setter scaled by MtoInCFac. ResetResults leaves it
        ''' unchanged.
        ''' </summary>
        Private cBackupBU4900 As Double
        Public ReadOnly Property BackupBU4900() As Double
            Get
                BackupBU4900 = cBackupBU4900 / cUC.HeightConversionFactor
            End Get
        End Property
        Public WriteOnly Property BackupBU4900In() As Double
            Set(ByVal value As Double)
                cBackupBU4900 = value * cUC.MtoInCFac
            End Set
        End Property
#End Region

#Region "-----[ Liquid Volume ]-----------"

        ''' <summary>
        ''' Stored as given and not cleared by ResetResults.
        ''' </summary>
        Private cLiqVolume As Double
        Public Property LiqVolume() As Double

            Get
                LiqVolume = cLiqVolume
            End Get
            Set(ByVal value As Double)
                cLiqVolume = value
            End Set
        End Property
#End Region

#Region "-----[ Residence Time ]-----------"

        ''' <summary>
        ''' FldTR64, FldAer and the other Fld values are plain stored numbers. Of them, only
        ''' FldBELLAVIA is zeroed by ResetResults.
        ''' </summary>
        Private cFldTR64 As Double
        Public Property FldTR64() As Double
            Get
                FldTR64 = cFldTR64
            End Get
            Set(ByVal value As Double)
                cFldTR64 = value
            End Set
        End Property

        Private cPctDCChokeFloodKGDC1 As Double
        Public Property PctDCChokeFloodKGDC1() As Double
            Get
                PctDCChokeFloodKGDC1 = cPctDCChokeFloodKGDC1
            End Get
            Set(ByVal value As Double)
                cPctDCChokeFloodKGDC1 = value
            End Set
        End Property
        Private cPctDCChokeFloodNewSF As Double
        Public Property PctDCChokeFloodNewSF() As Double
            Get
                PctDCChokeFloodNewSF = cPctDCChokeFloodNewSF
            End Get
            Set(ByVal value As Double)
                cPctDCChokeFloodNewSF = value
            End Set
        End Property
#End Region

#Region "-----[ Summary Residence Time ]-----------"

        Private cFldAer As Double
        Public Property FldAer() As Double
            Get
                FldAer = cFldAer
            End Get
            Set(ByVal value As Double)
                cFldAer = value
            End Set
        End Property

        Private cFldBELLAVIA As Double
        Public Property FldBELLAVIA() As Double
            Get
                FldBELLAVIA = cFldBELLAVIA
            End Get
            Set(ByVal value As Double)
                cFldBELLAVIA = value
            End Set
        End Property

        Private cPctDcmFldNorPro As Double
        Public Property PctDcmFldNorPro() As Double
            Get
                PctDcmFldNorPro = cPctDcmFldNorPro
            End Get
            Set(ByVal value As Double)
                cPctDcmFldNorPro = value
            End Set
        End Property
        Private cResidenceTime As Double
        Public Property ResidenceTime() As Double
            Get
                ResidenceTime = cResidenceTime
            End Get
            Set(ByVal value As Double)
                cResidenceTime = value
            End Set
        End Property
        Private cResidenceTimeMax As Double
        Public Property ResidenceTimeMax() As Double
            Get
                ResidenceTimeMax = cResidenceTimeMax
            End Get
            Set(ByVal value As Double)
                cResidenceTimeMax = value
            End Set
        End Property
#End Region

#Region "-----[ New Aeration Factor Calculation ]-----------"

        ''' <summary>
        ''' Stored as given. Nothing here derives it from the froth densities, and ResetResults
        ''' leaves it unchanged.
        ''' </summary>
        Private cAerationFact As Double
        Public Property AerationFact() As Double
            Get
                AerationFact = cAerationFact
            End Get
            Set(ByVal value As Double)
                cAerationFact = value
            End Set
        End Property
#End Region

#Region "-----[ Change DC Flood calculations - Results  New JV from Rev. 1 ]-----------"
        Private cPctVolume As Double
        Public Property pctVolume() As Double
            Get
                pctVolume = cPctVolume
            End Get
            Set(ByVal value As Double)
                cPctVolume = value
            End Set
        End Property

        Private cPctDcmChokeFloodSF As Double
        Public Property pctDcmChokeFloodSF() As Double
            Get
                pctDcmChokeFloodSF = cPctDcmChokeFloodSF
            End Get
            Set(ByVal value As Double)
                cPctDcmChokeFloodSF = value
            End Set
        End Property
        Private cIsDcmChokeFloodSFOK As Boolean
        Public Property isDcmChokeFloodSFOK() As Boolean
            Get
                isDcmChokeFloodSFOK = cIsDcmChokeFloodSFOK
            End Get
            Set(ByVal value As Boolean)
                cIsDcmChokeFloodSFOK = value
            End Set
        End Property

        Private cPctDcmAerFloodTR123 As Double
        Public Property pctDcmAerFloodTR123() As Double
            Get
                pctDcmAerFloodTR123 = cPctDcmAerFloodTR123
            End Get
            Set(ByVal value As Double)
                cPctDcmAerFloodTR123 = value
            End Set
        End Property
        Private cIsDcmAerFloodTR123OK As Boolean
        Public Property isDcmAerFloodTR123OK() As Boolean
            Get
                isDcmAerFloodTR123OK = cIsDcmAerFloodTR123OK
            End Get
            Set(ByVal value As Boolean)
                cIsDcmAerFloodTR123OK = value
            End Set
        End Property
        Private cPctDcmAerFloodSF As Double
        Public Property pctDcmAerFloodSF() As Double
            Get
                pctDcmAerFloodSF = cPctDcmAerFloodSF
            End Get
            Set(ByVal value As Double)
                cPctDcmAerFloodSF = value
            End Set
        End Property
        Private cIsDcmAerFloodSFOK As Boolean
        Public Property isDcmAerFloodSFOK() As Boolean
            Get
                isDcmAerFloodSFOK = cIsDcmAerFloodSFOK
            End Get
            Set(ByVal value As Boolean)
                cIsDcmAerFloodSFOK = value
            End Set
        End Property
        ''' <summary>
        ''' The two froth densities are stored as given. The total height is scaled like the
        ''' backups: it is entered through TotalFrothHtInFinalX and read through TotalFrothHtFinal
        ''' or TotalFrothHtMFinal.
        ''' </summary>
        Private cAvgFrothDensFinal As Double
        Private cBtmFrothDensFinal As Double
        Private cTotalFrothHtFinal As Double
        Public Property AvgFrothDensFinal() As Double
            Get
                AvgFrothDensFinal = cAvgFrothDensFinal
            End Get
            Set(ByVal value As Double)
                cAvgFrothDensFinal = value
            End Set
        End Property

        Public Property BtmFrothDensFinal() As Double
            Get
                BtmFrothDensFinal = cBtmFrothDensFinal
            End Get
            Set(ByVal value As Double)
                cBtmFrothDensFinal = value
            End Set
        End Property


        Public ReadOnly Property TotalFrothHtFinal() As Double
            Get
                TotalFrothHtFinal = cTotalFrothHtFinal / cUC.HeightConversionFactor
            End Get
        End Property
        Public ReadOnly Property TotalFrothHtMFinal() As Double
            Get
                TotalFrothHtMFinal = cTotalFrothHtFinal
            End Get
        End Property
        ''' <summary>
        ''' Text kept beside the froth height. It is not derived from cTotalFrothHtFinal and is not
        ''' cleared by ResetResults.
        ''' </summary>
        Private cStrTotalFrothHtX As String
        Public Property strTotalFrothHtX() As String
            Get
                strTotalFrothHtX = cStrTotalFrothHtX
            End Get
            Set(ByVal value As String)
                cStrTotalFrothHtX = value
            End Set
        End Property
        ''' <summary>
        ''' Write-only. The entry is multiplied by MtoInCFac and cannot be read back in its entered
        ''' scale, only as the stored product or that product divided by HeightConversionFactor.
        ''' </summary>
        Public WriteOnly Property TotalFrothHtInFinalX() As Double
            Set(ByVal value As Double)
                cTotalFrothHtFinal = value * cUC.MtoInCFac
            End Set
        End Property

        ''' <summary>
        ''' ResetResults does not clear this, so the last verdict stays until it is set again.
        ''' </summary>
        Private cIsFinalResultSFTROK As Boolean
        Public Property isFinalResultSFTROK() As Boolean
            Get
                isFinalResultSFTROK = cIsFinalResultSFTROK
            End Get
            Set(ByVal value As Boolean)
                cIsFinalResultSFTROK = value
            End Set
        End Property
#End Region
#Region "ResetResults new 10.0"
        ''' <summary>
        ''' Zeros results by writing 0 through the public setters. Each In setter stores 0 ×
        ''' MtoInCFac, which is 0 for any finite factor, so the raw and scaled readings both become
        ''' 0. Each assignment writes a different field, so their order has no effect. Fields it
        ''' never assigns keep what they held: every pass flag, both text fields, the liquid rates,
        ''' LiqVolume, FldTR64, FldAer, AerationFact, pctVolume, pctBackupNorPro, and the backups
        ''' entered through Backup85TR123In, BackupInTR101 and BackupBU4900In.
        ''' </summary>
        Public Sub ResetResults(ByVal isDesign As Boolean)

            'Distributor Backup setting
            If isDesign Then
                ' 85% == 863
                Me.Backup85In = 0#
                ' Like Backup85In above, this is cleared only when isDesign is True. When isDesign
                ' is False, both 85 backups keep their values.
                Backup85TR101In = 0#
            End If

            ' New SF result
            Me.AvgFrothDensFinal = 0#
            ' Backup new in TR123 and new finals
            Me.BackupInFinal = 0#

            Me.BackupInTR123 = 0#


            ' New SF result
            Me.BtmFrothDensFinal = 0#

            ' Clears cDcmVelocity, so DcmVelocity reads 0 as well.
            Me.DcmVelocityM3HRM2 = 0#
            Me.FldBELLAVIA = 0#
            ' This setter clears both the raw entry and the scaled height in one call.
            Me.NyeInsertHtIn = 0#
            Me.pctBackup = 0#
            Me.PctDCChokeFloodKGDC1 = 0#
            Me.PctDCChokeFloodNewSF = 0#
            Me.pctDcmAerFloodTR123 = 0#
            Me.pctDcmAerFloodSF = 0#
            Me.pctDcmChokeFloodSF = 0#
            Me.pctDcmChokeFloodTR123 = 0#
            Me.PctDcmFldNorPro = 0#
            Me.ResidenceTime = 0#
            Me.ResidenceTimeMax = 0#
            ' Zeros cTotalFrothHtFinal, so both total froth height readings return 0, while
            ' strTotalFrothHtX keeps its text.
            Me.TotalFrothHtInFinalX = 0#

        End Sub
#End Region

    End Class
End Namespace
