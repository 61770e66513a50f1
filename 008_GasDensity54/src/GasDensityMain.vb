Option Strict Off
Option Explicit On


''' <summary>
''' Runs the gas density window for the loadings window: takes a load's temperature, pressure,
''' compressibility, humidity and gas composition, shows them on frmGasDensity, works out the
''' vapour density with clsGasCalc's model choice and hands it back when the window closes.
''' </summary>
Public Class GasDensityMain

    Public Event ActivateHelp(ByVal intCode As Short)
    Public Event CloseGasDensity(ByVal isApply As Boolean, ByVal GasDensityKgM3 As Double)
    Public Event ChangeUnits()

    Private WithEvents mfrm As frmGasDensity
    Private WithEvents mUConv As VelteRio.UConv
    Private mGasCalc As clsGasCalc
    Private mQuote As AlleRio.Quote
    Private misA4Paper As Boolean
    Private mstrKGDesignPath As String

    Private Const cintLastGas As Short = 18
    Private Const cdRGas As Double = 8314.46        'J/(kmol K)
    Private Const cdPaPerPsi As Double = 6894.757
    Private Const cdWaterMolWt As Double = 18.016

    Private mintLoadIndex As Short
    Private mintModel As Short           'cboCalcModel: 0 ideal gas, 1 cubic equation, 2 steam table, 3 natural gas
    Private mintMode As Short = 1        'composition as 1 mole fractions, 2 weight fractions, 3 dry mass rates
    Private mintGasRow As Short
    Private mintError As Short
    Private mTempC As Double
    Private mPressPsia As Double
    Private mZ As Double = 1
    Private mHumidity As Double
    Private mstrGasName(cintLastGas) As String
    Private mMolWt(cintLastGas) As Double
    Private mFraction(cintLastGas) As Double
    Private mGasDensityKgM3 As Double

    Public Sub New()
        mUConv = New VelteRio.UConv
        mGasCalc = New clsGasCalc
    End Sub

    Public Sub ActivateGasDensity(ByVal pQuote As AlleRio.Quote, ByVal isA4Paper As Boolean, ByVal strKGDesignPath As String, ByVal isShow As Boolean)
        mQuote = pQuote
        misA4Paper = isA4Paper
        mstrKGDesignPath = strKGDesignPath
        OpenForm()
        If isShow Then mfrm.Show()
    End Sub

    ''' <summary>Takes load intLIndex into the window and works out its gas density.</summary>
    Public Sub CalculateGasDensity(ByVal intLIndex As Short, ByVal Loading As QuanoTro.clsLoadings)
        Dim g As Short
        mintLoadIndex = intLIndex
        With Loading
            mTempC = .VapTemperatureC(intLIndex)
            mPressPsia = .PressurePsia(intLIndex)
            mZ = .CompressibilityFactor(intLIndex)
            If .isHumidityF(intLIndex) Then mHumidity = .Humidity(intLIndex, "PACK") Else mHumidity = 0
            If .intGasDensMethod >= 0 And .intGasDensMethod <= 3 Then mintModel = .intGasDensMethod
            If .intFractionType(intLIndex, 0) > 0 Then mintMode = .intFractionType(intLIndex, 0)
            For g = 0 To cintLastGas
                mstrGasName(g) = .strGasName(g)
                mMolWt(g) = .GasMW(g)
                mFraction(g) = .GasFraction(intLIndex, g)
            Next g
        End With
        OpenForm()
        mfrm.cboCalcModel.SelectedIndex = mintModel
        Calculate()
        mfrm.Show()
        mfrm.Activate()
    End Sub

    ''' <summary>Writes the window's inputs and the density into load intLIndex.</summary>
    Public Sub LoadGasDensityParameters(ByVal intLIndex As Short, ByVal Loading As QuanoTro.clsLoadings)
        Dim g As Short
        With Loading
            .VapTemperatureC(intLIndex) = mTempC
            .PressurePsia(intLIndex) = mPressPsia
            .CompressibilityFactor(intLIndex) = mZ
            .HumiditySet(intLIndex) = mHumidity
            .intGasDensMethod = mintModel
            For g = 0 To cintLastGas
                .strGasName(g) = mstrGasName(g)
                .GasMW(g) = mMolWt(g)
                .GasFraction(intLIndex, g) = mFraction(g)
                .intFractionType(intLIndex, g) = mintMode
            Next g
            If mGasDensityKgM3 > 0 Then .VapDensKgM3(intLIndex, "PACK") = mGasDensityKgM3
        End With
    End Sub

    Public Sub ResetUnits()
        If Not mfrm Is Nothing Then ShowValues()
    End Sub

    Private Sub OpenForm()
        If mfrm Is Nothing OrElse mfrm.IsDisposed Then
            mfrm = New frmGasDensity
            mfrm.cboCalcModel.SelectedIndex = mintModel
        End If
    End Sub

#Region " Calculation "

    ''' <summary>
    ''' Molecular weight of the dry gas from the composition rows that have both a fraction and a
    ''' molecular weight; 0 when there are none.
    ''' </summary>
    Private ReadOnly Property DryMolWt() As Double
        Get
            Dim g As Short
            Dim dSum, dMoles As Double
            For g = 0 To cintLastGas
                If mMolWt(g) > 0 And mFraction(g) > 0 Then
                    If mintMode = 1 Then
                        dSum = dSum + mFraction(g) * mMolWt(g)
                        dMoles = dMoles + mFraction(g)
                    Else
                        'weight fractions and dry mass rates: mass over moles
                        dSum = dSum + mFraction(g)
                        dMoles = dMoles + mFraction(g) / mMolWt(g)
                    End If
                End If
            Next g
            If dMoles > 0 Then Return dSum / dMoles
            Return 0
        End Get
    End Property

    ''' <summary>Molecular weight of the gas with its humidity (kg water per kg dry gas).</summary>
    Private ReadOnly Property TotalMolWt() As Double
        Get
            If DryMolWt() <= 0 Then Return 0
            Return (1 + mHumidity) / (1 / DryMolWt() + mHumidity / cdWaterMolWt)
        End Get
    End Property

    Private Sub Calculate()
        Dim TempK As Double = mTempC + 273.15
        mintError = 0
        mGasDensityKgM3 = 0
        Select Case mintModel
            Case 0
                'ideal gas law with the compressibility factor: rho = P MW / (Z R T)
                If TempK > 0 And mPressPsia > 0 And TotalMolWt() > 0 And mZ > 0 Then
                    mGasDensityKgM3 = mPressPsia * cdPaPerPsi * TotalMolWt() / (mZ * cdRGas * TempK)
                End If
            Case 2
                'steam (water vapour) density from clsGasCalc's steam equation, in C and Pa
                If TempK > 0 And mPressPsia > 0 Then mGasDensityKgM3 = mGasCalc.GasDensKgM3(mTempC, mPressPsia * cdPaPerPsi)
            Case 3
                mGasDensityKgM3 = mGasCalc.NaturalGasDensityKgM3(TempK, mPressPsia * cdPaPerPsi / 100000, mintError)
                If mintError <> 0 Then mGasDensityKgM3 = 0
        End Select
        ShowValues()
    End Sub

#End Region

#Region " Display "

    Private Function Ctl(ByVal strName As String, ByVal g As Short) As Object
        Return CallByName(mfrm, strName & g, CallType.Get)
    End Function

    Private Property TemperatureDisplay() As Double
        Get
            Select Case mUConv.intCurrentTemperatureUnitID
                Case 1 : Return 32 + mTempC * 1.8
                Case 2 : Return mTempC + 273.16
                Case Else : Return mTempC
            End Select
        End Get
        Set(ByVal Value As Double)
            Select Case mUConv.intCurrentTemperatureUnitID
                Case 1 : mTempC = (Value - 32) / 1.8
                Case 2 : mTempC = Value - 273.16
                Case Else : mTempC = Value
            End Select
        End Set
    End Property

    'same absolute/gauge rule as clsLoadings.Pressure; the factor is psi per shown unit
    Private Property PressureDisplay() As Double
        Get
            Select Case mUConv.intCurrentPressureUnitID
                Case 0, 1, 4, 6, 8, 10, 12, 14, 16, 18, 20
                    Return mPressPsia / mUConv.PressureConversionFactor
                Case Else
                    Return (mPressPsia - 14.7) / mUConv.PressureConversionFactor
            End Select
        End Get
        Set(ByVal Value As Double)
            Select Case mUConv.intCurrentPressureUnitID
                Case 0, 1, 4, 6, 8, 10, 12, 14, 16, 18, 20
                    mPressPsia = Value * mUConv.PressureConversionFactor
                Case Else
                    mPressPsia = Value * mUConv.PressureConversionFactor + 14.7
            End Select
        End Set
    End Property

    Private Sub ShowValues()
        Dim g As Short
        If mfrm Is Nothing Then Exit Sub
        With mfrm
            .lblTempUnit.Text = mUConv.strCurUnitName(11)
            .lblPressUnit.Text = mUConv.strCurUnitName(12)
            .lblVDensUnit.Text = mUConv.strCurUnitName(4)
            .txtTemperature.Text = Format(TemperatureDisplay, "0.00")
            .txtPressure.Text = Format(PressureDisplay, "0.000")
            .txtCompressFact.Text = Format(mZ, "0.0000")
            .txtHumidity.Text = Format(mHumidity, "0.0000")
            .lblTotalMolWt.Text = Format(TotalMolWt(), "0.000")
            .txtDensity.Text = Format(mGasDensityKgM3 / mUConv.VapDensityConversionFactor, "0.0000")
            .lblMessage.Visible = (mintError <> 0)
            .optMoleFrac.Checked = (mintMode = 1)
            .optWeightFrac.Checked = (mintMode = 2)
            .optDryRate.Checked = (mintMode = 3)
            For g = 0 To cintLastGas
                Ctl("lblGasName", g).Text = mstrGasName(g)
                If mMolWt(g) > 0 Then Ctl("lblMolWeight", g).Text = Format(mMolWt(g), "0.000") Else Ctl("lblMolWeight", g).Text = ""
                Ctl("txtMoleFrac", g).Text = ""
                Ctl("txtWeightFrac", g).Text = ""
                Ctl("txtDryRate", g).Text = ""
                If mFraction(g) > 0 Then
                    Select Case mintMode
                        Case 1 : Ctl("txtMoleFrac", g).Text = Format(mFraction(g), "0.0000")
                        Case 2 : Ctl("txtWeightFrac", g).Text = Format(mFraction(g), "0.0000")
                        Case 3 : Ctl("txtDryRate", g).Text = Format(mFraction(g) / mUConv.MassRateConversionFactor, "0.00")
                    End Select
                End If
            Next g
        End With
    End Sub

#End Region

#Region " Form events "

    Private Sub mfrm_InputFieldAction(ByVal intActionCode As Short, ByVal intFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short) Handles mfrm.InputFieldAction
        Dim strTxt As String
        ' 71 leaving the box, 72 key press (13 is Enter), 73 key down
        If intActionCode = 73 Or (intActionCode = 72 And KeyCode <> 13) Then Exit Sub
        Select Case intFieldCode
            Case 27 : strTxt = mfrm.txtTemperature.Text
            Case 28 : strTxt = mfrm.txtPressure.Text
            Case 72 : strTxt = mfrm.txtCompressFact.Text
            Case 71 : strTxt = mfrm.txtHumidity.Text
            Case 73 : strTxt = Ctl("txtDryRate", intIndex).Text
            Case 74 : strTxt = Ctl("txtMoleFrac", intIndex).Text
            Case 75 : strTxt = Ctl("txtWeightFrac", intIndex).Text
            Case Else : Exit Sub
        End Select
        ' An entry that is not a number is not taken; the box shows the value again.
        If Trim(strTxt) = "" Or Not IsNumeric(strTxt) Then
            If intFieldCode >= 73 Then mFraction(intIndex) = 0
            ShowValues()
            Exit Sub
        End If
        Select Case intFieldCode
            Case 27 : TemperatureDisplay = CDbl(strTxt)
            Case 28 : PressureDisplay = CDbl(strTxt)
            Case 72 : mZ = CDbl(strTxt)
            Case 71 : mHumidity = CDbl(strTxt)
            Case 73 : mintMode = 3 : mFraction(intIndex) = CDbl(strTxt) * mUConv.MassRateConversionFactor
            Case 74 : mintMode = 1 : mFraction(intIndex) = CDbl(strTxt)
            Case 75 : mintMode = 2 : mFraction(intIndex) = CDbl(strTxt)
        End Select
        Calculate()
    End Sub

    Private Sub mfrm_SelectionChange(ByVal intCode As Short, ByVal intNewValue As Short) Handles mfrm.SelectionChange
        Select Case intCode
            Case 125
                If intNewValue >= 0 Then mintModel = intNewValue
                Calculate()
            Case 126
                If mfrm.lstGasNames.SelectedIndex >= 0 Then
                    mstrGasName(mintGasRow) = mfrm.lstGasNames.Text
                    mMolWt(mintGasRow) = 0
                End If
                mfrm.lstGasNames.Visible = False
                mfrm.fraUGas.Visible = False
                Calculate()
        End Select
    End Sub

    Private Sub mfrm_SetGasIndex(ByVal intIndex As Short, ByVal isRightButton As Boolean) Handles mfrm.SetGasIndex
        mintGasRow = intIndex
        If isRightButton Then
            mfrm.fraDelete.Visible = True
        Else
            mfrm.txtUserGasName.Text = mstrGasName(intIndex)
            mfrm.mskUserGasMW.Text = If(mMolWt(intIndex) > 0, CStr(mMolWt(intIndex)), "")
            mfrm.fraUGas.Visible = True
            mfrm.lstGasNames.Visible = True
            ' The frame is last in the form's control order, behind the composition grid.
            mfrm.fraUGas.BringToFront()
            mfrm.lstGasNames.BringToFront()
        End If
    End Sub

    Private Sub mfrm_SetUserGas() Handles mfrm.SetUserGas
        If Trim(mfrm.txtUserGasName.Text) <> "" And Val(mfrm.mskUserGasMW.Text) > 0 Then
            mstrGasName(mintGasRow) = Trim(mfrm.txtUserGasName.Text)
            mMolWt(mintGasRow) = Val(mfrm.mskUserGasMW.Text)
            mfrm.fraUGas.Visible = False
            mfrm.lstGasNames.Visible = False
            Calculate()
        End If
    End Sub

    Private Sub mfrm_DeleteGas() Handles mfrm.DeleteGas
        mstrGasName(mintGasRow) = ""
        mMolWt(mintGasRow) = 0
        mFraction(mintGasRow) = 0
        mfrm.fraDelete.Visible = False
        Calculate()
    End Sub

    Private Sub mfrm_OptChange(ByVal intCode As Short, ByVal intNewValue As Short) Handles mfrm.OptChange
        If intCode = 127 Then
            If (intNewValue = 1 And mfrm.optMoleFrac.Checked) Or (intNewValue = 2 And mfrm.optWeightFrac.Checked) _
               Or (intNewValue = 3 And mfrm.optDryRate.Checked) Then
                If mintMode <> intNewValue Then
                    mintMode = intNewValue
                    Calculate()
                End If
            End If
        End If
    End Sub

    Private Sub mfrm_UpdateUnits(ByVal intCode As Short) Handles mfrm.UpdateUnits
        ' Custom (9) opens the units form; its Set-Up raises ChangeUnits below.
        If intCode = 9 Then
            mUConv.ActivateCustomUnitsForm("PACK")
            Exit Sub
        End If
        mUConv.UpdateUnitsForCase(intCode, "PACK")
        mUConv_ChangeUnits()
    End Sub

    Private Sub mUConv_ChangeUnits() Handles mUConv.ChangeUnits
        ShowValues()
        RaiseEvent ChangeUnits()
    End Sub

    Private Sub mfrm_ActivateHelp(ByVal intCode As Short) Handles mfrm.ActivateHelp
        RaiseEvent ActivateHelp(intCode)
    End Sub

    Private Sub mfrm_CloseGasDensModule() Handles mfrm.CloseGasDensModule
        ' Closing raises this a second time after the button or menu: only a shown window is
        ' handed back.
        If mfrm.Visible Then
            mfrm.Hide()
            RaiseEvent CloseGasDensity(False, mGasDensityKgM3)
        End If
    End Sub

#End Region

End Class
