' Maps an outlet index to the matching control on the packing, mesh or tray-results form, so
' callers can read or write a per-outlet field through one call instead of naming each numbered
' control. Every accessor reads mGlobalInfo.isLargeFonts on each call and picks the XL variant of
' its form when the flag is True, otherwise the standard variant. The accessors only return
' references and change no state. The chosen form field must hold a created form before any
' accessor runs, because member access inside a With block on Nothing raises a
' NullReferenceException. Indexes outside the listed cases fall to Case Else, which returns one
' fixed control per accessor. Option Strict Off lets callers pass a wider integer type that is
' narrowed to Short at run time.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports AlleRio
Imports EvviVio
Imports AlleVan
Imports BraveLix

Partial Public Class LoadingsMain
#Region " Main form control references "

    ''' <summary>
    ''' Returns the diameter TextBox for one outlet from whichever packing form matches the font
    ''' setting. For example, intIndex 3 with isLargeFonts True yields mfrmPackingXL.txtDiameter3,
    ''' and the same index with the flag False yields mfrmPacking.txtDiameter3. Because the flag is
    ''' read on every call, two calls with the same index can return controls on different forms if
    ''' the flag changes between them.
    ''' </summary>
    Private Function txtDiameterPack(ByVal intIndex As Short) As TextBox
        'Purpose: Sets the frmPack or frmPackXL reference to the diameter text box of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            ' The With target is evaluated once, so every case below reads from the same form
            ' instance; mfrmPackingXL must already reference a created form.
            With mfrmPackingXL
                ' The cases run from 4 down to 1, but each is a distinct constant, so the order
                ' does not change which control is returned.
                Select Case intIndex
                    Case 4
                        Return .txtDiameter4
                    Case 3
                        Return .txtDiameter3
                    Case 2
                        Return .txtDiameter2
                    Case 1
                        Return .txtDiameter1
                    Case Else
                        ' Catches 0 and every value not listed above, so intIndex 7 or -1 returns
                        ' txtDiameter0 rather than raising an error.
                        Return .txtDiameter0
                End Select
            End With
        Else
            ' The standard-size branch uses the same control names as the XL branch, so a caller
            ' gets the equivalent field whichever layout is active.
            With mfrmPacking
                Select Case intIndex
                    Case 4
                        Return .txtDiameter4
                    Case 3
                        Return .txtDiameter3
                    Case 2
                        Return .txtDiameter2
                    Case 1
                        Return .txtDiameter1
                    Case Else
                        Return .txtDiameter0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Same lookup as txtDiameterPack, but against the mesh forms (mfrmMesh or mfrmMeshXL) rather
    ''' than the packing forms; the packing and mesh diameter boxes are separate controls even
    ''' though both are named txtDiameterN.
    ''' </summary>
    Private Function txtDiameterMesh(ByVal intIndex As Short) As TextBox
        'Purpose: Sets the frmMesh or frmMeshXL reference to the diameter text box of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            ' mfrmMeshXL is read only when isLargeFonts is True, so the standard mesh form need
            ' not exist in that mode, and the reverse.
            With mfrmMeshXL
                Select Case intIndex
                    Case 4
                        Return .txtDiameter4
                    Case 3
                        Return .txtDiameter3
                    Case 2
                        Return .txtDiameter2
                    Case 1
                        Return .txtDiameter1
                    Case Else
                        ' Any unlisted index, including negative values, resolves to txtDiameter0
                        ' on the XL mesh form.
                        Return .txtDiameter0
                End Select
            End With
        Else
            ' Standard mesh form branch, taken whenever isLargeFonts is False.
            With mfrmMesh
                Select Case intIndex
                    Case 4
                        Return .txtDiameter4
                    Case 3
                        Return .txtDiameter3
                    Case 2
                        Return .txtDiameter2
                    Case 1
                        Return .txtDiameter1
                    Case Else
                        ' Outlet 0 doubles as the fallback here too, so an out-of-range index
                        ' writes into the outlet 0 diameter box.
                        Return .txtDiameter0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the mesh area TextBox for the outlet; for example, intIndex 2 gives txtArea2 on
    ''' mfrmMeshXL when isLargeFonts is True, and on mfrmMesh otherwise.
    ''' </summary>
    Private Function txtAreaMesh(ByVal intIndex As Short) As TextBox
        'Purpose: Sets the frmMesh or frmMeshXL reference to the area text box of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 4
                        Return .txtArea4
                    Case 3
                        Return .txtArea3
                    Case 2
                        Return .txtArea2
                    Case 1
                        Return .txtArea1
                    Case Else
                        ' Index 0 and any index above 4 or below 1 land here and return txtArea0.
                        Return .txtArea0
                End Select
            End With
        Else
            ' The standard mesh form supplies the same txtArea0 through txtArea4 set as the XL
            ' form.
            With mfrmMesh
                Select Case intIndex
                    Case 4
                        Return .txtArea4
                    Case 3
                        Return .txtArea3
                    Case 2
                        Return .txtArea2
                    Case 1
                        Return .txtArea1
                    Case Else
                        Return .txtArea0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Resolves the mesh thickness box; the controls are named txtMeshThkN on both mesh forms, so
    ''' intIndex 1 maps to txtMeshThk1 in either layout.
    ''' </summary>
    Private Function txtMeshThickness(ByVal intIndex As Short) As TextBox
        'Purpose: Sets the frmMesh or frmMeshXL reference to the mesh thickness text box of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 4
                        Return .txtMeshThk4
                    Case 3
                        Return .txtMeshThk3
                    Case 2
                        Return .txtMeshThk2
                    Case 1
                        Return .txtMeshThk1
                    Case Else
                        ' Unlisted indexes fall back to txtMeshThk0 rather than failing.
                        Return .txtMeshThk0
                End Select
            End With
        Else
            ' Branch for the standard mesh form; it has the same five-outlet layout as the XL
            ' form.
            With mfrmMesh
                Select Case intIndex
                    Case 4
                        Return .txtMeshThk4
                    Case 3
                        Return .txtMeshThk3
                    Case 2
                        Return .txtMeshThk2
                    Case 1
                        Return .txtMeshThk1
                    Case Else
                        Return .txtMeshThk0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Resolves the percent-entrainment TextBox on the active mesh form; intIndex 4 gives
    ''' txtPctEntrainment4, and 5 falls through to txtPctEntrainment0.
    ''' </summary>
    Private Function txtPctEntrainment(ByVal intIndex As Short) As TextBox
        'Purpose: Sets the frmMesh or frmMeshXL reference to the pctentrainment text box of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 4
                        Return .txtPctEntrainment4
                    Case 3
                        Return .txtPctEntrainment3
                    Case 2
                        Return .txtPctEntrainment2
                    Case 1
                        Return .txtPctEntrainment1
                    Case Else
                        ' Fallback for 0 and out-of-range indexes on the XL mesh form.
                        Return .txtPctEntrainment0
                End Select
            End With
        Else
            ' Standard mesh form branch; its txtPctEntrainmentN controls are distinct from the
            ' txtEntrainmentN controls returned by txtEntrainment.
            With mfrmMesh
                Select Case intIndex
                    Case 4
                        Return .txtPctEntrainment4
                    Case 3
                        Return .txtPctEntrainment3
                    Case 2
                        Return .txtPctEntrainment2
                    Case 1
                        Return .txtPctEntrainment1
                    Case Else
                        Return .txtPctEntrainment0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the entrainment TextBox (txtEntrainmentN), a different control from the
    ''' percent-entrainment box in txtPctEntrainment, chosen on the mesh form that matches
    ''' isLargeFonts.
    ''' </summary>
    Private Function txtEntrainment(ByVal intIndex As Short) As TextBox
        'Purpose: Sets the frmMesh or frmMeshXL reference to the entrainment text box of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 4
                        Return .txtEntrainment4
                    Case 3
                        Return .txtEntrainment3
                    Case 2
                        Return .txtEntrainment2
                    Case 1
                        Return .txtEntrainment1
                    Case Else
                        ' An index outside 1 to 4 returns txtEntrainment0 on the XL form.
                        Return .txtEntrainment0
                End Select
            End With
        Else
            ' Standard mesh form branch with the same index-to-control mapping.
            With mfrmMesh
                Select Case intIndex
                    Case 4
                        Return .txtEntrainment4
                    Case 3
                        Return .txtEntrainment3
                    Case 2
                        Return .txtEntrainment2
                    Case 1
                        Return .txtEntrainment1
                    Case Else
                        Return .txtEntrainment0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the number-of-layers TextBox from the packing form in use; for example, intIndex 1
    ''' with isLargeFonts False gives mfrmPacking.txtLayers1.
    ''' </summary>
    Private Function txtLayers(ByVal intIndex As Short) As TextBox
        'Purpose: Sets the frmPack or frmPackXL reference to the number of layers text box of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmPackingXL
                Select Case intIndex
                    Case 4
                        Return .txtLayers4
                    Case 3
                        Return .txtLayers3
                    Case 2
                        Return .txtLayers2
                    Case 1
                        Return .txtLayers1
                    Case Else
                        ' 0 and any unlisted index map to txtLayers0.
                        Return .txtLayers0
                End Select
            End With
        Else
            ' Standard packing form, used when isLargeFonts is False.
            With mfrmPacking
                Select Case intIndex
                    Case 4
                        Return .txtLayers4
                    Case 3
                        Return .txtLayers3
                    Case 2
                        Return .txtLayers2
                    Case 1
                        Return .txtLayers1
                    Case Else
                        Return .txtLayers0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Resolves the packing height TextBox (txtPackHeightN) for an outlet on mfrmPackingXL or
    ''' mfrmPacking according to the font flag.
    ''' </summary>
    Private Function txtPackHeight(ByVal intIndex As Short) As TextBox
        'Purpose: Sets the frmPack or frmPackXL reference to the height text box of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmPackingXL
                Select Case intIndex
                    Case 4
                        Return .txtPackHeight4
                    Case 3
                        Return .txtPackHeight3
                    Case 2
                        Return .txtPackHeight2
                    Case 1
                        Return .txtPackHeight1
                    Case Else
                        ' Out-of-range indexes return txtPackHeight0 instead of raising an error.
                        Return .txtPackHeight0
                End Select
            End With
        Else
            ' Standard packing form branch; it mirrors the XL mapping.
            With mfrmPacking
                Select Case intIndex
                    Case 4
                        Return .txtPackHeight4
                    Case 3
                        Return .txtPackHeight3
                    Case 2
                        Return .txtPackHeight2
                    Case 1
                        Return .txtPackHeight1
                    Case Else
                        Return .txtPackHeight0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the capacity TextBox on the packing form. The mesh forms expose capacity as a Label
    ''' through lblCapacityMesh instead, so the two are not interchangeable.
    ''' </summary>
    Private Function txtCapacity(ByVal intIndex As Short) As TextBox
        'Purpose: Sets the frmPack or frmPackXL reference to the capacity text box of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmPackingXL
                Select Case intIndex
                    Case 4
                        Return .txtCapacity4
                    Case 3
                        Return .txtCapacity3
                    Case 2
                        Return .txtCapacity2
                    Case 1
                        Return .txtCapacity1
                    Case Else
                        ' Fallback to txtCapacity0 for index 0 and every unlisted value.
                        Return .txtCapacity0
                End Select
            End With
        Else
            ' Standard packing form branch.
            With mfrmPacking
                Select Case intIndex
                    Case 4
                        Return .txtCapacity4
                    Case 3
                        Return .txtCapacity3
                    Case 2
                        Return .txtCapacity2
                    Case 1
                        Return .txtCapacity1
                    Case Else
                        Return .txtCapacity0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the capacity Label on the active mesh form; its return type is Label, so callers can
    ''' set its text but cannot treat it as an input box.
    ''' </summary>
    Private Function lblCapacityMesh(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmMesh or frmMeshXL reference to the capacity label of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 4
                        Return .lblCapacity4
                    Case 3
                        Return .lblCapacity3
                    Case 2
                        Return .lblCapacity2
                    Case 1
                        Return .lblCapacity1
                    Case Else
                        ' Any index other than 1 to 4 returns lblCapacity0.
                        Return .lblCapacity0
                End Select
            End With
        Else
            ' Standard mesh form branch with the same lblCapacityN mapping.
            With mfrmMesh
                Select Case intIndex
                    Case 4
                        Return .lblCapacity4
                    Case 3
                        Return .lblCapacity3
                    Case 2
                        Return .lblCapacity2
                    Case 1
                        Return .lblCapacity1
                    Case Else
                        Return .lblCapacity0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Resolves the droplet size Label for an outlet on mfrmMeshXL or mfrmMesh; intIndex 2 gives
    ''' lblDropletSize2.
    ''' </summary>
    Private Function lblDropletSize(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmMesh or frmMeshXL reference to the Dp label of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 4
                        Return .lblDropletSize4
                    Case 3
                        Return .lblDropletSize3
                    Case 2
                        Return .lblDropletSize2
                    Case 1
                        Return .lblDropletSize1
                    Case Else
                        ' Unlisted indexes return lblDropletSize0.
                        Return .lblDropletSize0
                End Select
            End With
        Else
            ' Standard mesh form branch.
            With mfrmMesh
                Select Case intIndex
                    Case 4
                        Return .lblDropletSize4
                    Case 3
                        Return .lblDropletSize3
                    Case 2
                        Return .lblDropletSize2
                    Case 1
                        Return .lblDropletSize1
                    Case Else
                        Return .lblDropletSize0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the velocity Label for the outlet on the mesh form chosen by isLargeFonts.
    ''' </summary>
    Private Function lblVelocity(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmMesh or frmMeshXL reference to the velocity label of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 4
                        Return .lblVelocity4
                    Case 3
                        Return .lblVelocity3
                    Case 2
                        Return .lblVelocity2
                    Case 1
                        Return .lblVelocity1
                    Case Else
                        ' 0 and any out-of-range value resolve to lblVelocity0.
                        Return .lblVelocity0
                End Select
            End With
        Else
            ' Standard mesh form branch.
            With mfrmMesh
                Select Case intIndex
                    Case 4
                        Return .lblVelocity4
                    Case 3
                        Return .lblVelocity3
                    Case 2
                        Return .lblVelocity2
                    Case 1
                        Return .lblVelocity1
                    Case Else
                        Return .lblVelocity0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the system limit TextBox on the packing form in use; for example, intIndex 4 with
    ''' isLargeFonts True gives mfrmPackingXL.txtSystemLimit4.
    ''' </summary>
    Private Function txtSystemLimit(ByVal intIndex As Short) As TextBox
        'Purpose: Sets the frmPack or frmPackXL reference to the system limit text box of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmPackingXL
                Select Case intIndex
                    Case 4
                        Return .txtSystemLimit4
                    Case 3
                        Return .txtSystemLimit3
                    Case 2
                        Return .txtSystemLimit2
                    Case 1
                        Return .txtSystemLimit1
                    Case Else
                        ' Fallback to txtSystemLimit0 for index 0 and every unlisted index.
                        Return .txtSystemLimit0
                End Select
            End With
        Else
            ' Standard packing form branch.
            With mfrmPacking
                Select Case intIndex
                    Case 4
                        Return .txtSystemLimit4
                    Case 3
                        Return .txtSystemLimit3
                    Case 2
                        Return .txtSystemLimit2
                    Case 1
                        Return .txtSystemLimit1
                    Case Else
                        Return .txtSystemLimit0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns a Label even though the packing form's controls are named txtFFactorN; for example,
    ''' intIndex 3 gives txtFFactor3 on the packing form chosen by isLargeFonts.
    ''' </summary>
    Private Function txtFFactor(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmPack or frmPackXL reference to the F factor label of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmPackingXL
                Select Case intIndex
                    Case 4
                        Return .txtFFactor4
                    Case 3
                        Return .txtFFactor3
                    Case 2
                        Return .txtFFactor2
                    Case 1
                        Return .txtFFactor1
                    Case Else
                        ' Index 0 and unlisted values return txtFFactor0.
                        Return .txtFFactor0
                End Select
            End With
        Else
            ' Standard packing form branch with the same txtFFactorN names.
            With mfrmPacking
                Select Case intIndex
                    Case 4
                        Return .txtFFactor4
                    Case 3
                        Return .txtFFactor3
                    Case 2
                        Return .txtFFactor2
                    Case 1
                        Return .txtFFactor1
                    Case Else
                        Return .txtFFactor0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Mesh counterpart of txtFFactor: it returns lblFFactorN from mfrmMeshXL or mfrmMesh, so mesh
    ''' and packing F factor results appear in different controls.
    ''' </summary>
    Private Function txtFFactorMesh(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmMesh or frmMeshXL reference to the F Factor label of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 4
                        Return .lblFFactor4
                    Case 3
                        Return .lblFFactor3
                    Case 2
                        Return .lblFFactor2
                    Case 1
                        Return .lblFFactor1
                    Case Else
                        ' Unlisted indexes resolve to lblFFactor0 on the XL mesh form.
                        Return .lblFFactor0
                End Select
            End With
        Else
            ' Standard mesh form branch.
            With mfrmMesh
                Select Case intIndex
                    Case 4
                        Return .lblFFactor4
                    Case 3
                        Return .lblFFactor3
                    Case 2
                        Return .lblFFactor2
                    Case 1
                        Return .lblFFactor1
                    Case Else
                        Return .lblFFactor0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the lblCFactorN Label from the mesh form; lblCFactorTray returns controls with the
    ''' same names from the tray-results forms, so the form field, not the control name, decides
    ''' which result is shown.
    ''' </summary>
    Private Function txtCFactorMesh(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmMesh or frmMeshXL reference to the C Factor label of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 4
                        Return .lblCFactor4
                    Case 3
                        Return .lblCFactor3
                    Case 2
                        Return .lblCFactor2
                    Case 1
                        Return .lblCFactor1
                    Case Else
                        ' 0 and every out-of-range index map to lblCFactor0.
                        Return .lblCFactor0
                End Select
            End With
        Else
            ' Standard mesh form branch.
            With mfrmMesh
                Select Case intIndex
                    Case 4
                        Return .lblCFactor4
                    Case 3
                        Return .lblCFactor3
                    Case 2
                        Return .lblCFactor2
                    Case 1
                        Return .lblCFactor1
                    Case Else
                        Return .lblCFactor0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the packing C factor as a Label, though its controls are named txtCFactorN; intIndex
    ''' 1 gives txtCFactor1 on the chosen packing form.
    ''' </summary>
    Private Function txtCFactor(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmPack or frmPackXL reference to the C Factor label of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmPackingXL
                Select Case intIndex
                    Case 4
                        Return .txtCFactor4
                    Case 3
                        Return .txtCFactor3
                    Case 2
                        Return .txtCFactor2
                    Case 1
                        Return .txtCFactor1
                    Case Else
                        ' Fallback to txtCFactor0.
                        Return .txtCFactor0
                End Select
            End With
        Else
            ' Standard packing form branch.
            With mfrmPacking
                Select Case intIndex
                    Case 4
                        Return .txtCFactor4
                    Case 3
                        Return .txtCFactor3
                    Case 2
                        Return .txtCFactor2
                    Case 1
                        Return .txtCFactor1
                    Case Else
                        Return .txtCFactor0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the liquid load Label (named txtLiquidLoadN) for an outlet on mfrmPackingXL or
    ''' mfrmPacking.
    ''' </summary>
    Private Function txtLiquidLoad(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmPack or frmPackXL reference to the liquid load label of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmPackingXL
                Select Case intIndex
                    Case 4
                        Return .txtLiquidLoad4
                    Case 3
                        Return .txtLiquidLoad3
                    Case 2
                        Return .txtLiquidLoad2
                    Case 1
                        Return .txtLiquidLoad1
                    Case Else
                        ' Any index not listed returns txtLiquidLoad0.
                        Return .txtLiquidLoad0
                End Select
            End With
        Else
            ' Standard packing form branch.
            With mfrmPacking
                Select Case intIndex
                    Case 4
                        Return .txtLiquidLoad4
                    Case 3
                        Return .txtLiquidLoad3
                    Case 2
                        Return .txtLiquidLoad2
                    Case 1
                        Return .txtLiquidLoad1
                    Case Else
                        Return .txtLiquidLoad0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the K max Label for an outlet on the mesh form chosen by isLargeFonts; intIndex 4
    ''' gives lblKMax4.
    ''' </summary>
    Private Function lblKMax(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmMesh or frmMeshXL reference to the K Max label of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 4
                        Return .lblKMax4
                    Case 3
                        Return .lblKMax3
                    Case 2
                        Return .lblKMax2
                    Case 1
                        Return .lblKMax1
                    Case Else
                        ' 0 and unlisted values return lblKMax0.
                        Return .lblKMax0
                End Select
            End With
        Else
            ' Standard mesh form branch.
            With mfrmMesh
                Select Case intIndex
                    Case 4
                        Return .lblKMax4
                    Case 3
                        Return .lblKMax3
                    Case 2
                        Return .lblKMax2
                    Case 1
                        Return .lblKMax1
                    Case Else
                        Return .lblKMax0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Packing pressure drop accessor: it returns txtPressureDropN as a Label from the packing
    ''' form, while lblPressureDropMesh returns the mesh form's lblPressureDropN.
    ''' </summary>
    Private Function txtPressureDrop(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmPack or frmPackXL reference to the pressure drop label of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmPackingXL
                Select Case intIndex
                    Case 4
                        Return .txtPressureDrop4
                    Case 3
                        Return .txtPressureDrop3
                    Case 2
                        Return .txtPressureDrop2
                    Case 1
                        Return .txtPressureDrop1
                    Case Else
                        ' Fallback to txtPressureDrop0 for 0 and out-of-range indexes.
                        Return .txtPressureDrop0
                End Select
            End With
        Else
            ' Standard packing form branch.
            With mfrmPacking
                Select Case intIndex
                    Case 4
                        Return .txtPressureDrop4
                    Case 3
                        Return .txtPressureDrop3
                    Case 2
                        Return .txtPressureDrop2
                    Case 1
                        Return .txtPressureDrop1
                    Case Else
                        Return .txtPressureDrop0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the mesh pressure drop Label (lblPressureDropN) from mfrmMeshXL or mfrmMesh
    ''' according to the font flag.
    ''' </summary>
    Private Function lblPressureDropMesh(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmMesh or frmMeshXL reference to the pressure drop label of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 4
                        Return .lblPressureDrop4
                    Case 3
                        Return .lblPressureDrop3
                    Case 2
                        Return .lblPressureDrop2
                    Case 1
                        Return .lblPressureDrop1
                    Case Else
                        ' Unlisted indexes return lblPressureDrop0.
                        Return .lblPressureDrop0
                End Select
            End With
        Else
            ' Standard mesh form branch.
            With mfrmMesh
                Select Case intIndex
                    Case 4
                        Return .lblPressureDrop4
                    Case 3
                        Return .lblPressureDrop3
                    Case 2
                        Return .lblPressureDrop2
                    Case 1
                        Return .lblPressureDrop1
                    Case Else
                        Return .lblPressureDrop0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Unlike the outlet accessors, this index selects among the units labels 0 through 7 and lists
    ''' them in ascending order; any other index returns a fixed label chosen per form, so 8, 9 or
    ''' -1 land on the last entry.
    ''' </summary>
    Private Function lblPackUnits(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmPack or frmPackXL reference to the Units label of the specified outlet of the specified fractionator(s) on the ONE form
        If mGlobalInfo.isLargeFonts Then
            With mfrmPackingXL
                Select Case intIndex
                    Case 0
                        Return .lblUnits0
                    Case 1
                        Return .lblUnits1
                    Case 2
                        Return .lblUnits2
                    Case 3
                        Return .lblUnits3
                    Case 4
                        Return .lblUnits4
                    Case 5
                        Return .lblUnits5
                    Case 6
                        Return .lblUnits6
                    Case 7
                        Return .lblUnits7
                    ' On the XL packing form the fallback is lblUnits8, so intIndex 8 with
                    ' isLargeFonts True returns lblUnits8.
                    Case Else
                        Return .lblUnits8
                End Select
            End With
        Else
            ' The standard packing form lists the same cases 0 to 7, but its fallback control
            ' differs from the XL branch.
            With mfrmPacking
                Select Case intIndex
                    Case 0
                        Return .lblUnits0
                    Case 1
                        Return .lblUnits1
                    Case 2
                        Return .lblUnits2
                    Case 3
                        Return .lblUnits3
                    Case 4
                        Return .lblUnits4
                    Case 5
                        Return .lblUnits5
                    Case 6
                        Return .lblUnits6
                    Case 7
                        Return .lblUnits7
                    Case Else
                        ' Here the fallback is lblTotalDPUnits, so intIndex 8 returns lblUnits8 on
                        ' the XL form but lblTotalDPUnits on the standard form.
                        Return .lblTotalDPUnits
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Mesh units accessor: it covers indexes 0 to 8 explicitly, one more than lblPackUnits, and
    ''' sends every other value to lblUnits9.
    ''' </summary>
    Private Function lblMeshUnits(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmMesh or frmMeshXL reference to the Units label of the specified outlet of the specified fractionator(s) on the ONE form
        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 0
                        Return .lblUnits0
                    Case 1
                        Return .lblUnits1
                    Case 2
                        Return .lblUnits2
                    Case 3
                        Return .lblUnits3
                    Case 4
                        Return .lblUnits4
                    Case 5
                        Return .lblUnits5
                    Case 6
                        Return .lblUnits6
                    Case 7
                        Return .lblUnits7
                    Case 8
                        Return .lblUnits8
                    Case Else
                        ' Index 9 and any unlisted value, including negatives, return lblUnits9 on
                        ' the XL mesh form.
                        Return .lblUnits9
                End Select
            End With
        Else
            ' The standard mesh form uses the same ten-label mapping, including the lblUnits9
            ' fallback, so both layouts agree for every index.
            With mfrmMesh
                Select Case intIndex
                    Case 0
                        Return .lblUnits0
                    Case 1
                        Return .lblUnits1
                    Case 2
                        Return .lblUnits2
                    Case 3
                        Return .lblUnits3
                    Case 4
                        Return .lblUnits4
                    Case 5
                        Return .lblUnits5
                    Case 6
                        Return .lblUnits6
                    Case 7
                        Return .lblUnits7
                    Case 8
                        Return .lblUnits8
                    Case Else
                        Return .lblUnits9
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the downcomer backup Label for an outlet from mfrmTrayResultsXL or mfrmTrayResults,
    ''' the third form pair in this set; intIndex 2 gives lblDcmBackup2.
    ''' </summary>
    Private Function lblDcmBackup(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmTrayResults or frmTrayResultsXL reference to the backup label of the specified outlet of the specified fractionator(s) on the ONE form


        If mGlobalInfo.isLargeFonts Then
            ' mfrmTrayResultsXL must be created before this accessor runs with isLargeFonts True.
            With mfrmTrayResultsXL
                Select Case intIndex
                    Case 4
                        Return .lblDcmBackup4
                    Case 3
                        Return .lblDcmBackup3
                    Case 2
                        Return .lblDcmBackup2
                    Case 1
                        Return .lblDcmBackup1
                    Case Else
                        ' 0 and unlisted indexes return lblDcmBackup0.
                        Return .lblDcmBackup0
                End Select
            End With
        Else
            ' Standard tray-results form branch.
            With mfrmTrayResults
                Select Case intIndex
                    Case 4
                        Return .lblDcmBackup4
                    Case 3
                        Return .lblDcmBackup3
                    Case 2
                        Return .lblDcmBackup2
                    Case 1
                        Return .lblDcmBackup1
                    Case Else
                        Return .lblDcmBackup0
                End Select
            End With
        End If
    End Function


    ''' <summary>
    ''' Returns the blow rating Label for an outlet on the tray-results form selected by
    ''' isLargeFonts.
    ''' </summary>
    Private Function lblBlowRating(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmTrayResults or frmTrayResultsXL reference to the blow rating label of the specified outlet of the specified fractionator(s) on the ONE form


        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayResultsXL
                Select Case intIndex
                    Case 4
                        Return .lblBlowRating4
                    Case 3
                        Return .lblBlowRating3
                    Case 2
                        Return .lblBlowRating2
                    Case 1
                        Return .lblBlowRating1
                    Case Else
                        ' An out-of-range index falls back to lblBlowRating0.
                        Return .lblBlowRating0
                End Select
            End With
        Else
            ' Standard tray-results form branch with the same mapping.
            With mfrmTrayResults
                Select Case intIndex
                    Case 4
                        Return .lblBlowRating4
                    Case 3
                        Return .lblBlowRating3
                    Case 2
                        Return .lblBlowRating2
                    Case 1
                        Return .lblBlowRating1
                    Case Else
                        Return .lblBlowRating0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Resolves the crest Label (lblCrestN) for an outlet on the active tray-results form; intIndex
    ''' 4 gives lblCrest4.
    ''' </summary>
    Private Function lblCrest(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmTrayResults or frmTrayResultsXL reference to the crest label of the specified outlet of the specified fractionator(s) on the ONE form


        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayResultsXL
                Select Case intIndex
                    Case 4
                        Return .lblCrest4
                    Case 3
                        Return .lblCrest3
                    Case 2
                        Return .lblCrest2
                    Case 1
                        Return .lblCrest1
                    Case Else
                        ' Index 0 and every unlisted value return lblCrest0.
                        Return .lblCrest0
                End Select
            End With
        Else
            ' Standard tray-results form branch.
            With mfrmTrayResults
                Select Case intIndex
                    Case 4
                        Return .lblCrest4
                    Case 3
                        Return .lblCrest3
                    Case 2
                        Return .lblCrest2
                    Case 1
                        Return .lblCrest1
                    Case Else
                        Return .lblCrest0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Tray-results counterpart of txtCFactorMesh: it uses the same lblCFactorN names but reads
    ''' them from mfrmTrayResultsXL or mfrmTrayResults, so calling the wrong accessor would update
    ''' the mesh form instead.
    ''' </summary>
    Private Function lblCFactorTray(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmTrayResults or frmTrayResultsXL reference to the C-Factor label of the specified outlet of the specified fractionator(s) on the ONE form


        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayResultsXL
                Select Case intIndex
                    Case 4
                        Return .lblCFactor4
                    Case 3
                        Return .lblCFactor3
                    Case 2
                        Return .lblCFactor2
                    Case 1
                        Return .lblCFactor1
                    Case Else
                        ' Unlisted indexes return lblCFactor0 on the XL tray-results form.
                        Return .lblCFactor0
                End Select
            End With
        Else
            ' Standard tray-results form branch.
            With mfrmTrayResults
                Select Case intIndex
                    Case 4
                        Return .lblCFactor4
                    Case 3
                        Return .lblCFactor3
                    Case 2
                        Return .lblCFactor2
                    Case 1
                        Return .lblCFactor1
                    Case Else
                        Return .lblCFactor0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns the downcomer flood Label for an outlet on the tray-results form chosen by the font
    ''' flag; for example, intIndex 1 with isLargeFonts False gives mfrmTrayResults.lblDcmFlood1.
    ''' </summary>
    Private Function lblDcmFlood(ByVal intIndex As Short) As Label
        'Purpose: Sets the frmTrayResults or frmTrayResultsXL reference to the downcomer flood label of the specified outlet of the specified fractionator(s) on the ONE form

        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayResultsXL
                Select Case intIndex
                    Case 4
                        Return .lblDcmFlood4
                    Case 3
                        Return .lblDcmFlood3
                    Case 2
                        Return .lblDcmFlood2
                    Case 1
                        Return .lblDcmFlood1
                    Case Else
                        ' 0 and out-of-range indexes resolve to lblDcmFlood0.
                        Return .lblDcmFlood0
                End Select
            End With
        Else
            ' Standard tray-results form branch; like every accessor here, it returns the control
            ' without changing its contents.
            With mfrmTrayResults
                Select Case intIndex
                    Case 4
                        Return .lblDcmFlood4
                    Case 3
                        Return .lblDcmFlood3
                    Case 2
                        Return .lblDcmFlood2
                    Case 1
                        Return .lblDcmFlood1
                    Case Else
                        Return .lblDcmFlood0
                End Select
            End With
        End If
    End Function

#End Region

#Region " Major Section Properties "

#End Region
End Class
