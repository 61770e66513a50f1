' Maps a slot index to one of five numbered controls on several screens, so the rest of the
' LoadingsMain partial class can address those controls as if they were an array. Every property
' reads mGlobalInfo.isLargeFonts each time it is read. When the flag is True it answers from the
' XL field, and otherwise from the standard field. Indices 1 through 4 select the control with
' that suffix; any other value, including 0, negatives and numbers above 4, falls to the control
' with suffix 0. None of the properties keeps state of its own: each returns a live control
' reference that callers read and write directly.
Imports System.Math
Imports Microsoft.VisualBasic.FileIO

Imports EvviVio
Imports AlleVan
Imports BraveLix

Partial Public Class LoadingsMain

#Region "Form controls"

    'Zone names on HPT Tray Results screen
    Private ReadOnly Property txtZoneNameTrayHPT(intIndex As Short) As TextBox
        Get
            ' The flag is read on every get rather than cached, so a caller that stores the
            ' returned TextBox keeps the variant that was active when it was fetched; if
            ' isLargeFonts changes, fetch the control again.
            If mGlobalInfo.isLargeFonts Then
                ' With evaluates mfrmTrayHPTResultsXL once for the whole Select. If that field is
                ' Nothing, the member access in the chosen Case throws NullReferenceException
                ' rather than returning Nothing.
                With mfrmTrayHPTResultsXL
                    ' intIndex is a Short, so an Integer index from the caller is narrowed on the
                    ' way in; a value outside 1 to 4 never raises an error here and is handled by
                    ' Case Else.
                    Select Case intIndex
                        ' The cases from 4 down to 1 never overlap, so their order does not change
                        ' which control is returned.
                        Case 4 : Return .txtZoneName4
                        Case 3 : Return .txtZoneName3
                        Case 2 : Return .txtZoneName2
                        Case 1 : Return .txtZoneName1
                        ' Case Else collects 0 and every out-of-range value: intIndex 7 and
                        ' intIndex -1 both return txtZoneName0, so a wrong index quietly lands on
                        ' the first slot.
                        Case Else : Return .txtZoneName0
                    End Select
                End With
            Else
                ' The standard-size branch mirrors the XL branch control for control. A new slot
                ' needs a Case in both branches, or one variant would route that index to slot 0.
                With mfrmTrayHPTResults
                    Select Case intIndex
                        Case 4 : Return .txtZoneName4
                        Case 3 : Return .txtZoneName3
                        Case 2 : Return .txtZoneName2
                        Case 1 : Return .txtZoneName1
                        Case Else : Return .txtZoneName0
                    End Select
                End With
            End If
        End Get
    End Property

    'Descriptions on Packing screen
    Private ReadOnly Property txtDescriptionPack(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            ' Same selection rule as the zone-name property: with isLargeFonts True and intIndex
            ' 2, the result is mfrmPackingXL.txtDescription2.
            If mGlobalInfo.isLargeFonts Then
                ' The description controls share their names across the packing, mesh and tray
                ' result fields, so each of those properties only decides which pair of fields to
                ' search.
                With mfrmPackingXL
                    Select Case intIndex
                        Case 4 : Return .txtDescription4
                        Case 3 : Return .txtDescription3
                        Case 2 : Return .txtDescription2
                        Case 1 : Return .txtDescription1
                        ' Index 0 and any value above 4 land here, so the slot-0 description
                        ' doubles as the fallback.
                        Case Else : Return .txtDescription0
                    End Select
                End With
            Else
                ' With isLargeFonts False and intIndex 4, this branch returns
                ' mfrmPacking.txtDescription4.
                With mfrmPacking
                    Select Case intIndex
                        Case 4 : Return .txtDescription4
                        Case 3 : Return .txtDescription3
                        Case 2 : Return .txtDescription2
                        Case 1 : Return .txtDescription1
                        Case Else : Return .txtDescription0
                    End Select
                End With
            End If
        End Get
    End Property
    'Descriptions on Mesh screen
    Private ReadOnly Property txtDescriptionMesh(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            ' Mesh descriptions come from mfrmMeshXL or mfrmMesh only, so text written here never
            ' appears on the packing or tray screens even though the control names match.
            If mGlobalInfo.isLargeFonts Then
                With mfrmMeshXL
                    Select Case intIndex
                        Case 4 : Return .txtDescription4
                        Case 3 : Return .txtDescription3
                        Case 2 : Return .txtDescription2
                        Case 1 : Return .txtDescription1
                        ' An index of 5 or more is not rejected; it resolves to txtDescription0
                        ' like index 0 does.
                        Case Else : Return .txtDescription0
                    End Select
                End With
            Else
                ' The branch is picked fresh on each read, so two reads with the same index can
                ' return different TextBoxes if isLargeFonts is toggled in between.
                With mfrmMesh
                    Select Case intIndex
                        Case 4 : Return .txtDescription4
                        Case 3 : Return .txtDescription3
                        Case 2 : Return .txtDescription2
                        Case 1 : Return .txtDescription1
                        Case Else : Return .txtDescription0
                    End Select
                End With
            End If
        End Get
    End Property

    'Descriptions on Tray Results screen
    Private ReadOnly Property txtDescriptionTray(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            ' Reads from the mfrmTrayResults pair, which is separate from the HPT tray results
            ' pair used by txtDescriptionTrayHPT.
            If mGlobalInfo.isLargeFonts Then
                With mfrmTrayResultsXL
                    Select Case intIndex
                        Case 4 : Return .txtDescription4
                        Case 3 : Return .txtDescription3
                        Case 2 : Return .txtDescription2
                        Case 1 : Return .txtDescription1
                        ' For example intIndex 0 and intIndex 9 both return txtDescription0 on the
                        ' tray results screen.
                        Case Else : Return .txtDescription0
                    End Select
                End With
            Else
                ' Keep this Case list aligned with the XL branch above; both must cover the same
                ' four explicit indices for the two font sizes to behave alike.
                With mfrmTrayResults
                    Select Case intIndex
                        Case 4 : Return .txtDescription4
                        Case 3 : Return .txtDescription3
                        Case 2 : Return .txtDescription2
                        Case 1 : Return .txtDescription1
                        Case Else : Return .txtDescription0
                    End Select
                End With
            End If
        End Get
    End Property

    'Descriptions on HPT Tray Results screen
    Private ReadOnly Property txtDescriptionTrayHPT(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            ' HPT descriptions use the mfrmTrayHPTResults pair, the same pair that
            ' txtZoneNameTrayHPT and txtTrayNumberTrayHPT read. The three properties therefore
            ' address controls on one screen variant for a given flag value.
            If mGlobalInfo.isLargeFonts Then
                With mfrmTrayHPTResultsXL
                    Select Case intIndex
                        Case 4 : Return .txtDescription4
                        Case 3 : Return .txtDescription3
                        Case 2 : Return .txtDescription2
                        Case 1 : Return .txtDescription1
                        ' The fallback here matches every other property in the region, so slot 0
                        ' receives writes for any unexpected index.
                        Case Else : Return .txtDescription0
                    End Select
                End With
            Else
                ' Standard-font HPT results: intIndex 3 returns
                ' mfrmTrayHPTResults.txtDescription3.
                With mfrmTrayHPTResults
                    Select Case intIndex
                        Case 4 : Return .txtDescription4
                        Case 3 : Return .txtDescription3
                        Case 2 : Return .txtDescription2
                        Case 1 : Return .txtDescription1
                        Case Else : Return .txtDescription0
                    End Select
                End With
            End If
        End Get
    End Property

    'Tray numbers on Packing screen
    Private ReadOnly Property txtTrayNumberPack(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            ' Tray-number controls on the packing screen follow the same 0 to 4 numbering as the
            ' descriptions there. Calling txtTrayNumberPack(i) and txtDescriptionPack(i) with the
            ' same i reaches controls with the same numeric suffix.
            If mGlobalInfo.isLargeFonts Then
                With mfrmPackingXL
                    Select Case intIndex
                        Case 4 : Return .txtTrayNumber4
                        Case 3 : Return .txtTrayNumber3
                        Case 2 : Return .txtTrayNumber2
                        Case 1 : Return .txtTrayNumber1
                        ' A negative index is not an error; it reaches this Case and returns
                        ' txtTrayNumber0.
                        Case Else : Return .txtTrayNumber0
                    End Select
                End With
            Else
                ' Only the font flag separates this branch from the XL one; the index handling is
                ' identical.
                With mfrmPacking
                    Select Case intIndex
                        Case 4 : Return .txtTrayNumber4
                        Case 3 : Return .txtTrayNumber3
                        Case 2 : Return .txtTrayNumber2
                        Case 1 : Return .txtTrayNumber1
                        Case Else : Return .txtTrayNumber0
                    End Select
                End With
            End If
        End Get
    End Property

    'Tray numbers on Tray Results screen
    Private ReadOnly Property txtTrayNumberTray(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            ' Uses the mfrmTrayResults pair, the same pair txtDescriptionTray reads, so it
            ' addresses the non-HPT tray results screen.
            If mGlobalInfo.isLargeFonts Then
                With mfrmTrayResultsXL
                    Select Case intIndex
                        Case 4 : Return .txtTrayNumber4
                        Case 3 : Return .txtTrayNumber3
                        Case 2 : Return .txtTrayNumber2
                        Case 1 : Return .txtTrayNumber1
                        ' Any index other than 1 to 4 returns txtTrayNumber0, including values a
                        ' caller might read as one past the last slot.
                        Case Else : Return .txtTrayNumber0
                    End Select
                End With
            Else
                ' With isLargeFonts False and intIndex 1, the result is
                ' mfrmTrayResults.txtTrayNumber1.
                With mfrmTrayResults
                    Select Case intIndex
                        Case 4 : Return .txtTrayNumber4
                        Case 3 : Return .txtTrayNumber3
                        Case 2 : Return .txtTrayNumber2
                        Case 1 : Return .txtTrayNumber1
                        Case Else : Return .txtTrayNumber0
                    End Select
                End With
            End If
        End Get
    End Property

    'Tray numbers on HPT Tray Results screen
    Private ReadOnly Property txtTrayNumberTrayHPT(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            ' HPT tray numbers come from mfrmTrayHPTResultsXL or mfrmTrayHPTResults, chosen by the
            ' flag at the time of the call.
            If mGlobalInfo.isLargeFonts Then
                With mfrmTrayHPTResultsXL
                    Select Case intIndex
                        Case 4 : Return .txtTrayNumber4
                        Case 3 : Return .txtTrayNumber3
                        Case 2 : Return .txtTrayNumber2
                        Case 1 : Return .txtTrayNumber1
                        ' Slot 0 is also the fallback, so a caller that loops from 0 to 4 touches
                        ' each of the five controls once.
                        Case Else : Return .txtTrayNumber0
                    End Select
                End With
            Else
                ' If mfrmTrayHPTResults has not been assigned, the member access in the chosen
                ' Case throws rather than yielding Nothing.
                With mfrmTrayHPTResults
                    Select Case intIndex
                        Case 4 : Return .txtTrayNumber4
                        Case 3 : Return .txtTrayNumber3
                        Case 2 : Return .txtTrayNumber2
                        Case 1 : Return .txtTrayNumber1
                        Case Else : Return .txtTrayNumber0
                    End Select
                End With
            End If
        End Get
    End Property

    'Default loadings page form controls
    Private ReadOnly Property txtVaporMassRate(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            ' The properties from here through txtHeader all read the mfrmLoadings pair. They
            ' differ only in which family of controls they return, so with a fixed flag and index
            ' they address controls with the same suffix on the same screen variant.
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        ' The property name says VaporMassRate but the controls are named
                        ' txtVapMassRate; any renamed control must be changed in both branches.
                        Case 4 : Return .txtVapMassRate4
                        Case 3 : Return .txtVapMassRate3
                        Case 2 : Return .txtVapMassRate2
                        Case 1 : Return .txtVapMassRate1
                        ' intIndex 0, or anything outside 1 to 4, returns txtVapMassRate0.
                        Case Else : Return .txtVapMassRate0
                    End Select
                End With
            Else
                ' Standard-size loadings screen: with isLargeFonts False and intIndex 2, this
                ' returns mfrmLoadings.txtVapMassRate2.
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtVapMassRate4
                        Case 3 : Return .txtVapMassRate3
                        Case 2 : Return .txtVapMassRate2
                        Case 1 : Return .txtVapMassRate1
                        Case Else : Return .txtVapMassRate0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the txtVapDensity control for the slot. Selection works exactly as in
    ''' txtVaporMassRate, so both properties reach the same screen variant for the same flag value.
    ''' </summary>
    Private ReadOnly Property txtVaporDensity(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtVapDensity4
                        Case 3 : Return .txtVapDensity3
                        Case 2 : Return .txtVapDensity2
                        Case 1 : Return .txtVapDensity1
                        ' For example intIndex 5 returns txtVapDensity0 rather than raising an
                        ' error.
                        Case Else : Return .txtVapDensity0
                    End Select
                End With
            Else
                ' This branch is used whenever isLargeFonts is False, including before any
                ' large-font setting has been applied to mGlobalInfo.
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtVapDensity4
                        Case 3 : Return .txtVapDensity3
                        Case 2 : Return .txtVapDensity2
                        Case 1 : Return .txtVapDensity1
                        Case Else : Return .txtVapDensity0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the txtVapVolRate control for the slot from the loadings pair chosen by the font
    ''' flag.
    ''' </summary>
    Private ReadOnly Property txtVaporVolumeRate(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtVapVolRate4
                        Case 3 : Return .txtVapVolRate3
                        Case 2 : Return .txtVapVolRate2
                        Case 1 : Return .txtVapVolRate1
                        ' The fallback to slot 0 means an index error shows up as wrong text in
                        ' the first slot, not as an exception.
                        Case Else : Return .txtVapVolRate0
                    End Select
                End With
            Else
                ' With isLargeFonts False and intIndex 4, this returns
                ' mfrmLoadings.txtVapVolRate4.
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtVapVolRate4
                        Case 3 : Return .txtVapVolRate3
                        Case 2 : Return .txtVapVolRate2
                        Case 1 : Return .txtVapVolRate1
                        Case Else : Return .txtVapVolRate0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the txtVapViscosity control for the slot; the flag is read again on this call, not
    ''' reused from an earlier property.
    ''' </summary>
    Private ReadOnly Property txtVaporViscosity(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtVapViscosity4
                        Case 3 : Return .txtVapViscosity3
                        Case 2 : Return .txtVapViscosity2
                        Case 1 : Return .txtVapViscosity1
                        ' Index 0 and every value outside 1 to 4 resolve to txtVapViscosity0.
                        Case Else : Return .txtVapViscosity0
                    End Select
                End With
            Else
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtVapViscosity4
                        Case 3 : Return .txtVapViscosity3
                        Case 2 : Return .txtVapViscosity2
                        Case 1 : Return .txtVapViscosity1
                        Case Else : Return .txtVapViscosity0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the txtVapMin control for the slot. It is paired by suffix with txtVapMax, so the
    ''' same index on both properties reaches the min and max controls of one slot.
    ''' </summary>
    Private ReadOnly Property txtVapMin(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtVapMin4
                        Case 3 : Return .txtVapMin3
                        Case 2 : Return .txtVapMin2
                        Case 1 : Return .txtVapMin1
                        ' A caller passing -1 gets txtVapMin0 here.
                        Case Else : Return .txtVapMin0
                    End Select
                End With
            Else
                ' Standard loadings screen; intIndex 3 returns mfrmLoadings.txtVapMin3.
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtVapMin4
                        Case 3 : Return .txtVapMin3
                        Case 2 : Return .txtVapMin2
                        Case 1 : Return .txtVapMin1
                        Case Else : Return .txtVapMin0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the txtVapMax control for the slot under the same selection rule as txtVapMin.
    ''' </summary>
    Private ReadOnly Property txtVapMax(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtVapMax4
                        Case 3 : Return .txtVapMax3
                        Case 2 : Return .txtVapMax2
                        Case 1 : Return .txtVapMax1
                        ' Out-of-range indices return txtVapMax0, so a min and max pair fetched
                        ' with the same bad index still matches.
                        Case Else : Return .txtVapMax0
                    End Select
                End With
            Else
                ' With isLargeFonts False this reads mfrmLoadings.
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtVapMax4
                        Case 3 : Return .txtVapMax3
                        Case 2 : Return .txtVapMax2
                        Case 1 : Return .txtVapMax1
                        Case Else : Return .txtVapMax0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Liquid-side counterpart of txtVaporMassRate. It returns the txtLiqMassRate control for the
    ''' slot from the same loadings pair.
    ''' </summary>
    Private ReadOnly Property txtLiquidMassRate(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtLiqMassRate4
                        Case 3 : Return .txtLiqMassRate3
                        Case 2 : Return .txtLiqMassRate2
                        Case 1 : Return .txtLiqMassRate1
                        ' Index 0 and any other value outside 1 to 4 return txtLiqMassRate0.
                        Case Else : Return .txtLiqMassRate0
                    End Select
                End With
            Else
                ' With isLargeFonts False and intIndex 1, this returns
                ' mfrmLoadings.txtLiqMassRate1.
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtLiqMassRate4
                        Case 3 : Return .txtLiqMassRate3
                        Case 2 : Return .txtLiqMassRate2
                        Case 1 : Return .txtLiqMassRate1
                        Case Else : Return .txtLiqMassRate0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the txtLiqDensity control for the slot, chosen by the font flag at the time of the
    ''' call.
    ''' </summary>
    Private ReadOnly Property txtLiquidDensity(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtLiqDensity4
                        Case 3 : Return .txtLiqDensity3
                        Case 2 : Return .txtLiqDensity2
                        Case 1 : Return .txtLiqDensity1
                        ' intIndex 6 resolves to txtLiqDensity0.
                        Case Else : Return .txtLiqDensity0
                    End Select
                End With
            Else
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtLiqDensity4
                        Case 3 : Return .txtLiqDensity3
                        Case 2 : Return .txtLiqDensity2
                        Case 1 : Return .txtLiqDensity1
                        Case Else : Return .txtLiqDensity0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the txtLiqVolRate control for the slot from the loadings pair.
    ''' </summary>
    Private ReadOnly Property txtLiquidVolumeRate(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtLiqVolRate4
                        Case 3 : Return .txtLiqVolRate3
                        Case 2 : Return .txtLiqVolRate2
                        Case 1 : Return .txtLiqVolRate1
                        ' The Case Else fallback is shared with every other property here, so slot
                        ' 0 is always the target for an unexpected index.
                        Case Else : Return .txtLiqVolRate0
                    End Select
                End With
            Else
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtLiqVolRate4
                        Case 3 : Return .txtLiqVolRate3
                        Case 2 : Return .txtLiqVolRate2
                        Case 1 : Return .txtLiqVolRate1
                        Case Else : Return .txtLiqVolRate0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the txtLiqViscosity control for the slot; each read repeats the flag check and the
    ''' Select.
    ''' </summary>
    Private ReadOnly Property txtLiquidViscosity(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtLiqViscosity4
                        Case 3 : Return .txtLiqViscosity3
                        Case 2 : Return .txtLiqViscosity2
                        Case 1 : Return .txtLiqViscosity1
                        ' For example intIndex 0 and intIndex 10 both return txtLiqViscosity0.
                        Case Else : Return .txtLiqViscosity0
                    End Select
                End With
            Else
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtLiqViscosity4
                        Case 3 : Return .txtLiqViscosity3
                        Case 2 : Return .txtLiqViscosity2
                        Case 1 : Return .txtLiqViscosity1
                        Case Else : Return .txtLiqViscosity0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the txtLiqMin control for the slot. It is paired by suffix with txtLiqMax in the
    ''' same way the vapor min and max properties are paired.
    ''' </summary>
    Private ReadOnly Property txtLiqMin(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtLiqMin4
                        Case 3 : Return .txtLiqMin3
                        Case 2 : Return .txtLiqMin2
                        Case 1 : Return .txtLiqMin1
                        ' An index outside 1 to 4 gives txtLiqMin0.
                        Case Else : Return .txtLiqMin0
                    End Select
                End With
            Else
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtLiqMin4
                        Case 3 : Return .txtLiqMin3
                        Case 2 : Return .txtLiqMin2
                        Case 1 : Return .txtLiqMin1
                        Case Else : Return .txtLiqMin0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the txtLiqMax control for the slot under the same selection rule as txtLiqMin.
    ''' </summary>
    Private ReadOnly Property txtLiqMax(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtLiqMax4
                        Case 3 : Return .txtLiqMax3
                        Case 2 : Return .txtLiqMax2
                        Case 1 : Return .txtLiqMax1
                        ' A bad index returns txtLiqMax0, matching the fallback of txtLiqMin.
                        Case Else : Return .txtLiqMax0
                    End Select
                End With
            Else
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtLiqMax4
                        Case 3 : Return .txtLiqMax3
                        Case 2 : Return .txtLiqMax2
                        Case 1 : Return .txtLiqMax1
                        Case Else : Return .txtLiqMax0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the txtSurfTension control for the slot from whichever loadings variant the flag
    ''' selects.
    ''' </summary>
    Private ReadOnly Property txtSurfaceTension(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtSurfTension4
                        Case 3 : Return .txtSurfTension3
                        Case 2 : Return .txtSurfTension2
                        Case 1 : Return .txtSurfTension1
                        ' intIndex 0 and any other value not in 1 to 4 return txtSurfTension0.
                        Case Else : Return .txtSurfTension0
                    End Select
                End With
            Else
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtSurfTension4
                        Case 3 : Return .txtSurfTension3
                        Case 2 : Return .txtSurfTension2
                        Case 1 : Return .txtSurfTension1
                        Case Else : Return .txtSurfTension0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the txtLoadInfo control for the slot on the loadings screen.
    ''' </summary>
    Private ReadOnly Property txtLoadInfo(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtLoadInfo4
                        Case 3 : Return .txtLoadInfo3
                        Case 2 : Return .txtLoadInfo2
                        Case 1 : Return .txtLoadInfo1
                        ' Fallback slot for 0 and every out-of-range index.
                        Case Else : Return .txtLoadInfo0
                    End Select
                End With
            Else
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtLoadInfo4
                        Case 3 : Return .txtLoadInfo3
                        Case 2 : Return .txtLoadInfo2
                        Case 1 : Return .txtLoadInfo1
                        Case Else : Return .txtLoadInfo0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the loadings-screen header control for the slot. Header controls with the same names
    ''' also exist on the packing, mesh and tray design pairs, and each of those is reached only
    ''' through its own property.
    ''' </summary>
    Private ReadOnly Property txtHeader(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .txtHeader4
                        Case 3 : Return .txtHeader3
                        Case 2 : Return .txtHeader2
                        Case 1 : Return .txtHeader1
                        ' intIndex 0 and any value outside 1 to 4 return txtHeader0 on the
                        ' loadings screen.
                        Case Else : Return .txtHeader0
                    End Select
                End With
            Else
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .txtHeader4
                        Case 3 : Return .txtHeader3
                        Case 2 : Return .txtHeader2
                        Case 1 : Return .txtHeader1
                        Case Else : Return .txtHeader0
                    End Select
                End With
            End If
        End Get
    End Property

    'Header name on Packing screen
    Private ReadOnly Property txtHeaderPack(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            ' Packing headers use txtHeader0 to txtHeader4 on mfrmPackingXL or mfrmPacking, so a
            ' header shown on several screens is one control per screen and must be set through
            ' each property.
            If mGlobalInfo.isLargeFonts Then
                With mfrmPackingXL
                    Select Case intIndex
                        Case 4 : Return .txtHeader4
                        Case 3 : Return .txtHeader3
                        Case 2 : Return .txtHeader2
                        Case 1 : Return .txtHeader1
                        ' The same slot-0 fallback applies to packing headers.
                        Case Else : Return .txtHeader0
                    End Select
                End With
            Else
                With mfrmPacking
                    Select Case intIndex
                        Case 4 : Return .txtHeader4
                        Case 3 : Return .txtHeader3
                        Case 2 : Return .txtHeader2
                        Case 1 : Return .txtHeader1
                        Case Else : Return .txtHeader0
                    End Select
                End With
            End If
        End Get
    End Property

    'Header name on Mesh screen
    Private ReadOnly Property txtHeaderMesh(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            ' Mesh headers come only from the mfrmMeshXL and mfrmMesh pair.
            If mGlobalInfo.isLargeFonts Then
                With mfrmMeshXL
                    Select Case intIndex
                        Case 4 : Return .txtHeader4
                        Case 3 : Return .txtHeader3
                        Case 2 : Return .txtHeader2
                        Case 1 : Return .txtHeader1
                        ' intIndex 8 returns txtHeader0 on the mesh screen.
                        Case Else : Return .txtHeader0
                    End Select
                End With
            Else
                With mfrmMesh
                    Select Case intIndex
                        Case 4 : Return .txtHeader4
                        Case 3 : Return .txtHeader3
                        Case 2 : Return .txtHeader2
                        Case 1 : Return .txtHeader1
                        Case Else : Return .txtHeader0
                    End Select
                End With
            End If
        End Get
    End Property

    'Header name on Tray screens
    Private ReadOnly Property txtHeaderTray(intIndex As Short) As System.Windows.Forms.TextBox
        Get
            ' Tray headers are read from mfrmTrayDesignXL or mfrmTrayDesign, not from the tray
            ' results pairs that the tray description and tray-number properties use.
            If mGlobalInfo.isLargeFonts Then
                With mfrmTrayDesignXL
                    Select Case intIndex
                        Case 4 : Return .txtHeader4
                        Case 3 : Return .txtHeader3
                        Case 2 : Return .txtHeader2
                        Case 1 : Return .txtHeader1
                        ' Out-of-range indices fall to txtHeader0 on the tray design screen.
                        Case Else : Return .txtHeader0
                    End Select
                End With
            Else
                ' With isLargeFonts False and intIndex 2, this returns mfrmTrayDesign.txtHeader2.
                With mfrmTrayDesign
                    Select Case intIndex
                        Case 4 : Return .txtHeader4
                        Case 3 : Return .txtHeader3
                        Case 2 : Return .txtHeader2
                        Case 1 : Return .txtHeader1
                        Case Else : Return .txtHeader0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns a Button rather than a TextBox; it picks the btnWarning control for the slot from
    ''' the loadings pair by the same flag and index rules.
    ''' </summary>
    Private ReadOnly Property btnWarning(intIndex As Short) As System.Windows.Forms.Button
        Get
            If mGlobalInfo.isLargeFonts Then
                With mfrmLoadingsXL
                    Select Case intIndex
                        Case 4 : Return .btnWarning4
                        Case 3 : Return .btnWarning3
                        Case 2 : Return .btnWarning2
                        Case 1 : Return .btnWarning1
                        ' Index 0 and every value outside 1 to 4 return btnWarning0.
                        Case Else : Return .btnWarning0
                    End Select
                End With
            Else
                ' With isLargeFonts False and intIndex 3, this returns mfrmLoadings.btnWarning3.
                With mfrmLoadings
                    Select Case intIndex
                        Case 4 : Return .btnWarning4
                        Case 3 : Return .btnWarning3
                        Case 2 : Return .btnWarning2
                        Case 1 : Return .btnWarning1
                        Case Else : Return .btnWarning0
                    End Select
                End With
            End If
        End Get
    End Property

    ''' <summary>
    ''' Takes no index because each loadings variant has a single fraWarn GroupBox; there is no
    ''' fallback case, only the choice of variant by the font flag.
    ''' </summary>
    Private ReadOnly Property fraWarn() As GroupBox
        Get
            ' The flag is read on each access, so a stored reference to the frame keeps pointing
            ' at the variant that was active when it was fetched.
            If mGlobalInfo.isLargeFonts Then
                Return mfrmLoadingsXL.fraWarn
            Else
                With mfrmLoadings
                    ' Returns the frame from the standard loadings field when large fonts are off.
                    Return mfrmLoadings.fraWarn
                End With
            End If
        End Get
    End Property

    'Warning buttons on Packing screen
    Private ReadOnly Property btnWarningPack(intIndex As Short) As System.Windows.Forms.Button
        Get
            ' Packing-screen warning buttons follow the same 0 to 4 numbering as the packing
            ' descriptions and tray numbers, so one index reaches controls with the same suffix.
            If mGlobalInfo.isLargeFonts Then
                With mfrmPackingXL
                    Select Case intIndex
                        Case 4 : Return .btnWarning4
                        Case 3 : Return .btnWarning3
                        Case 2 : Return .btnWarning2
                        Case 1 : Return .btnWarning1
                        ' Any index other than 1 to 4 returns btnWarning0 on the packing screen.
                        Case Else : Return .btnWarning0
                    End Select
                End With
            Else
                ' With isLargeFonts False this reads mfrmPacking; intIndex 4 gives
                ' mfrmPacking.btnWarning4.
                With mfrmPacking
                    Select Case intIndex
                        Case 4 : Return .btnWarning4
                        Case 3 : Return .btnWarning3
                        Case 2 : Return .btnWarning2
                        Case 1 : Return .btnWarning1
                        Case Else : Return .btnWarning0
                    End Select
                End With
            End If
        End Get
    End Property

    'Warning buttons on Mesh screen
    Private ReadOnly Property btnWarningMesh(intIndex As Short) As System.Windows.Forms.Button
        Get
            ' Mesh warning buttons come from mfrmMeshXL or mfrmMesh, separate from the packing and
            ' loadings warning buttons that share their names.
            If mGlobalInfo.isLargeFonts Then
                With mfrmMeshXL
                    Select Case intIndex
                        Case 4 : Return .btnWarning4
                        Case 3 : Return .btnWarning3
                        Case 2 : Return .btnWarning2
                        Case 1 : Return .btnWarning1
                        ' intIndex 0 and every out-of-range value return btnWarning0 on the mesh
                        ' screen.
                        Case Else : Return .btnWarning0
                    End Select
                End With
            Else
                ' The standard mesh branch repeats the XL Case list exactly; a slot added to one
                ' must be added to the other.
                With mfrmMesh
                    Select Case intIndex
                        Case 4 : Return .btnWarning4
                        Case 3 : Return .btnWarning3
                        Case 2 : Return .btnWarning2
                        Case 1 : Return .btnWarning1
                        Case Else : Return .btnWarning0
                    End Select
                End With
            End If
        End Get
    End Property

#End Region

End Class
