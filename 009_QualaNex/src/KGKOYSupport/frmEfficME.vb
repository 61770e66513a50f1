Option Strict Off
Option Explicit On

Namespace KGKOYSupport
''' <summary>
''' Efficiency window driven by QualaNex.clsEffCalc: header, droplet size table (diameter, inlet
''' cumulative weight, efficiency, outlet weight), parametric gas velocities, graph limits and
''' options, Design/Min/Max rate buttons. It only reports user actions through its events; the
''' controller fills and reads the controls. Field codes as clsEffCalc reads them: 71 committed
''' edit, 72 key press, 73 navigation key; values 13 diameter, 79 cumulative weight, 80 max x,
''' 81 min y, 94 graph points, 82 curve velocity, 120 graph title.
''' </summary>
Public Class frmEfficME
    Inherits System.Windows.Forms.Form

    Public Event PrintEffReport(ByVal isPreview As Boolean)
    Public Event OptChange(ByVal intIndex As Short, ByVal intIndex2 As Short)
    Public Event RefreshParamFrame()
    Public Event DisplayGraph(ByVal intGraphType As Short)
    Public Event ExitEfficiency(ByVal isSaveChanges As Boolean)
    Public Event LoadFieldAction(ByVal intFieldIndex As Short, ByVal intValueIndex As Short, ByVal intGridIndex As Short, ByVal intGrid2ndIndex As Short)

    Public fraHeader As New GroupBox
    Public txtQuote As New TextBox, txtCustomer As New TextBox, txtDate As New TextBox, txtRevision As New TextBox
    Public txtUserID As New TextBox, txtTower As New TextBox, txtCase As New TextBox
    Public pnlHeader As New Panel
    Public lblFolder As New Label, lblDocument As New Label, lblUserIDP As New Label, lblCustomerP As New Label
    Public lblVesselName As New Label, lblCaseNameP As New Label
    Public lblZone As New Label, lblOptName As New Label, lblStyle As New Label, lblPrintName As New Label
    Public lblElimType As New Label, lblProcess As New Label, cboProcessStyle As New ComboBox
    Public lblGraphType As New Label, txtGraphTitle As New TextBox
    Public optEfficiency As New RadioButton, optCombinedZones As New RadioButton
    Public optCombinedMinMax As New RadioButton, optParametric As New RadioButton
    Public fraEffResults As New GroupBox
    Public lblCalcEff As New Label, lblOutletWt As New Label, lblPct3 As New Label, lblPct4 As New Label
    Public lblMistLoadUnit As New Label, lblMistLoadUnit2 As New Label
    Public lblTable(19) As Label, txtDropDiameter(19) As TextBox, txtCumWeight(19) As TextBox
    Public txtEfficiency(19) As TextBox, txtOutletWeight(19) As TextBox
    Public txtDropDiameter0 As TextBox, txtCumWeight0 As TextBox
    Public fraParametric As New GroupBox
    Public cboCurves As New ComboBox, lblVelocUnit As New Label, lblVelocUnit2 As New Label
    Public lblCurveNo(10) As Label, txtCurVel(10) As TextBox, txtCurVel0 As TextBox
    Public btnOKGraph As New Button
    Public fraGraphLimits As New GroupBox
    Public txtMaxX As New TextBox, txtMinY As New TextBox, txtGraphPoints As New TextBox
    Public fraMinMax As New GroupBox
    Public btnDes As New Button, btnMin As New Button, btnMax As New Button
    Public cmdGraph As New Button, cmdPrint As New Button, cmdClose As New Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim intCnt As Short
        Me.SuspendLayout()
        Me.Text = "Efficiency"
        Me.ClientSize = New System.Drawing.Size(760, 640)
        Me.StartPosition = FormStartPosition.Manual

        Place(fraHeader, Me, 8, 4, 744, 48, "")
        Dim headerBoxes() As TextBox = {txtQuote, txtCustomer, txtDate, txtRevision, txtUserID, txtTower, txtCase}
        For intCnt = 0 To 6
            Place(headerBoxes(intCnt), fraHeader, 6 + intCnt * 105, 18, 100, 20, "")
            headerBoxes(intCnt).ReadOnly = True
        Next
        Place(pnlHeader, Me, 8, 4, 744, 48, "")
        pnlHeader.Visible = False
        Dim headerLabels() As Label = {lblFolder, lblDocument, lblUserIDP, lblCustomerP, lblVesselName, lblCaseNameP}
        For intCnt = 0 To 5
            Place(headerLabels(intCnt), pnlHeader, 6 + intCnt * 122, 16, 118, 20, "")
        Next

        Place(lblOptName, Me, 8, 58, 90, 18, "")
        Place(lblZone, Me, 100, 58, 160, 18, "")
        Place(lblElimType, Me, 270, 58, 90, 18, "Eliminator:")
        Place(lblStyle, Me, 360, 58, 160, 18, "")
        Place(lblPrintName, Me, 530, 58, 220, 18, "")
        Place(lblProcess, Me, 8, 82, 90, 18, "Process:")
        Place(cboProcessStyle, Me, 100, 80, 250, 21, "")
        cboProcessStyle.DropDownStyle = ComboBoxStyle.DropDownList

        Place(fraEffResults, Me, 8, 108, 420, 520, "")
        Place(lblMistLoadUnit, fraEffResults, 6, 12, 200, 16, "")
        Place(lblMistLoadUnit2, fraEffResults, 210, 12, 200, 16, "")
        Place(lblCalcEff, fraEffResults, 206, 30, 96, 16, "Efficiency")
        Place(lblOutletWt, fraEffResults, 306, 30, 96, 16, "Outlet cum. wt")
        Place(lblPct3, fraEffResults, 206, 46, 96, 16, "%")
        Place(lblPct4, fraEffResults, 306, 46, 96, 16, "%")
        For intCnt = 0 To 19
            lblTable(intCnt) = New Label
            txtDropDiameter(intCnt) = New TextBox
            txtCumWeight(intCnt) = New TextBox
            txtEfficiency(intCnt) = New TextBox
            txtOutletWeight(intCnt) = New TextBox
            Place(lblTable(intCnt), fraEffResults, 6, 66 + intCnt * 22, 30, 20, CStr(intCnt + 1))
            Place(txtDropDiameter(intCnt), fraEffResults, 40, 64 + intCnt * 22, 80, 20, "")
            Place(txtCumWeight(intCnt), fraEffResults, 124, 64 + intCnt * 22, 80, 20, "")
            Place(txtEfficiency(intCnt), fraEffResults, 210, 64 + intCnt * 22, 90, 20, "")
            Place(txtOutletWeight(intCnt), fraEffResults, 306, 64 + intCnt * 22, 90, 20, "")
            txtEfficiency(intCnt).ReadOnly = True
            txtOutletWeight(intCnt).ReadOnly = True
            Hook(txtDropDiameter(intCnt), 13, intCnt)
            Hook(txtCumWeight(intCnt), 79, intCnt)
        Next
        txtDropDiameter0 = txtDropDiameter(0)
        txtCumWeight0 = txtCumWeight(0)

        Place(lblGraphType, Me, 440, 108, 300, 16, "Graph type")
        Place(optEfficiency, Me, 440, 126, 150, 20, "Efficiency")
        Place(optCombinedZones, Me, 440, 148, 150, 20, "Combined zones")
        Place(optCombinedMinMax, Me, 596, 126, 150, 20, "Combined min/max")
        Place(optParametric, Me, 596, 148, 150, 20, "Parametric")
        optEfficiency.Checked = True
        AddHandler optEfficiency.CheckedChanged, AddressOf GraphOption_CheckedChanged
        AddHandler optCombinedZones.CheckedChanged, AddressOf GraphOption_CheckedChanged
        AddHandler optCombinedMinMax.CheckedChanged, AddressOf GraphOption_CheckedChanged
        AddHandler optParametric.CheckedChanged, AddressOf GraphOption_CheckedChanged
        Place(txtGraphTitle, Me, 440, 172, 310, 20, "")
        Hook(txtGraphTitle, 120, 0)

        Place(fraGraphLimits, Me, 440, 196, 310, 70, "")
        Place(txtMaxX, fraGraphLimits, 6, 16, 90, 20, "")
        Place(txtMinY, fraGraphLimits, 106, 16, 90, 20, "")
        Place(txtGraphPoints, fraGraphLimits, 206, 16, 90, 20, "")
        Hook(txtMaxX, 80, 0)
        Hook(txtMinY, 81, 0)
        Hook(txtGraphPoints, 94, 0)

        Place(fraParametric, Me, 440, 270, 310, 290, "")
        fraParametric.Visible = False
        Place(cboCurves, fraParametric, 6, 14, 90, 21, "")
        cboCurves.DropDownStyle = ComboBoxStyle.DropDownList
        For intCnt = 1 To 10
            cboCurves.Items.Add(CStr(intCnt))
        Next
        AddHandler cboCurves.SelectedIndexChanged, AddressOf cboCurves_SelectedIndexChanged
        Place(lblVelocUnit, fraParametric, 104, 16, 90, 16, "")
        Place(lblVelocUnit2, fraParametric, 200, 16, 90, 16, "")
        For intCnt = 0 To 10
            lblCurveNo(intCnt) = New Label
            txtCurVel(intCnt) = New TextBox
            Place(lblCurveNo(intCnt), fraParametric, 6, 42 + intCnt * 20, 40, 18, CStr(intCnt))
            Place(txtCurVel(intCnt), fraParametric, 50, 40 + intCnt * 20, 90, 18, "")
            Hook(txtCurVel(intCnt), 82, intCnt)
        Next
        txtCurVel0 = txtCurVel(0)
        Place(btnOKGraph, fraParametric, 200, 256, 90, 24, "OK")
        AddHandler btnOKGraph.Click, AddressOf cmdGraph_Click

        Place(fraMinMax, Me, 440, 566, 310, 40, "")
        fraMinMax.Visible = False
        Place(btnDes, fraMinMax, 6, 12, 90, 24, "Design")
        Place(btnMin, fraMinMax, 106, 12, 90, 24, "Min")
        Place(btnMax, fraMinMax, 206, 12, 90, 24, "Max")
        AddHandler btnDes.Click, Sub() RaiseEvent OptChange(104, 0)
        AddHandler btnMin.Click, Sub() RaiseEvent OptChange(105, 0)
        AddHandler btnMax.Click, Sub() RaiseEvent OptChange(106, 0)

        Place(cmdGraph, Me, 440, 610, 96, 24, "Graph")
        Place(cmdPrint, Me, 548, 610, 96, 24, "Print")
        Place(cmdClose, Me, 656, 610, 96, 24, "Close")
        AddHandler cmdGraph.Click, AddressOf cmdGraph_Click
        AddHandler cmdPrint.Click, Sub() RaiseEvent PrintEffReport(False)
        AddHandler cmdClose.Click, Sub() RaiseEvent ExitEfficiency(False)
        AddHandler cboProcessStyle.SelectedIndexChanged, Sub() RaiseEvent OptChange(128, CShort(cboProcessStyle.SelectedIndex))
        Me.ResumeLayout(False)
    End Sub

    Private Sub Place(ByVal ctl As Control, ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal strText As String)
        ctl.SetBounds(x, y, w, h)
        ctl.Text = strText
        parent.Controls.Add(ctl)
    End Sub

    ''' <summary>A text box reports its edits (71), key presses (72) and navigation keys (73).</summary>
    Private Sub Hook(ByVal txt As TextBox, ByVal intValueIndex As Short, ByVal intGridIndex As Short)
        AddHandler txt.Leave, Sub() RaiseEvent LoadFieldAction(71, intValueIndex, intGridIndex, 0)
        AddHandler txt.KeyPress, Sub(sender As Object, e As KeyPressEventArgs) RaiseEvent LoadFieldAction(72, intValueIndex, intGridIndex, CShort(AscW(e.KeyChar)))
        AddHandler txt.KeyDown, Sub(sender As Object, e As KeyEventArgs) RaiseEvent LoadFieldAction(73, intValueIndex, intGridIndex, CShort(e.KeyCode))
    End Sub

    ''' <summary>Graph types: 130 efficiency, 131 combined zones, 174 combined min/max, 132 parametric.</summary>
    Private Function intGraphType() As Short
        If optCombinedZones.Checked Then Return 131
        If optCombinedMinMax.Checked Then Return 174
        If optParametric.Checked Then Return 132
        Return 130
    End Function

    Private Sub GraphOption_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        If sender Is optParametric Then
            RaiseEvent RefreshParamFrame()
        Else
            fraParametric.Visible = False
            RaiseEvent OptChange(intGraphType(), 0)
        End If
    End Sub

    Private Sub cboCurves_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent OptChange(129, CShort(cboCurves.SelectedIndex + 1))
    End Sub

    Private Sub cmdGraph_Click(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent DisplayGraph(intGraphType())
    End Sub

    Private Sub frmEfficME_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        RaiseEvent ExitEfficiency(True)
    End Sub
End Class
End Namespace
