Option Strict Off
Option Explicit On


''' <summary>
''' Mesh area estimate for one loading zone: a small window shows the zone's area type, diameter
''' and area elements, and the area TrayFunc.TwrAreaCalc gives for them. Editing the diameter
''' updates the estimate; OK or closing the window raises AreaExit, after which the host asks
''' isAreaChange and, if the user agrees, ApplyChanges stores the diameter in the loadings.
''' </summary>
Public Class AreaCalc
    Private WithEvents mfrmArea As System.Windows.Forms.Form
    Private WithEvents txtDiameter As System.Windows.Forms.TextBox
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private lblAreaType As System.Windows.Forms.Label
    Private lblElements As System.Windows.Forms.Label
    Private lblArea As System.Windows.Forms.Label
    Private mUConv As New UConv
    Private mintAreaType As Short
    Private mintElements As Short
    Private mWidthM As Double
    Private mDiaM As Double
    Private mAreaM2 As Double

    Public Event AreaExit(ByVal isClosed As Boolean)

    Public Sub InitializeAreaForm()
        mfrmArea = New System.Windows.Forms.Form With {.Text = "Mesh Area Estimate", .ClientSize = New System.Drawing.Size(300, 150), .FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False}
        lblAreaType = New System.Windows.Forms.Label With {.Location = New System.Drawing.Point(10, 10), .Size = New System.Drawing.Size(280, 18)}
        lblElements = New System.Windows.Forms.Label With {.Location = New System.Drawing.Point(10, 32), .Size = New System.Drawing.Size(280, 18)}
        mfrmArea.Controls.Add(New System.Windows.Forms.Label With {.Text = "Diameter", .Location = New System.Drawing.Point(10, 58), .Size = New System.Drawing.Size(120, 18)})
        txtDiameter = New System.Windows.Forms.TextBox With {.Location = New System.Drawing.Point(140, 56), .Size = New System.Drawing.Size(100, 20)}
        lblArea = New System.Windows.Forms.Label With {.Location = New System.Drawing.Point(10, 86), .Size = New System.Drawing.Size(280, 18)}
        btnOK = New System.Windows.Forms.Button With {.Text = "OK", .Location = New System.Drawing.Point(210, 115), .Size = New System.Drawing.Size(80, 26)}
        mfrmArea.Controls.AddRange(New System.Windows.Forms.Control() {lblAreaType, lblElements, txtDiameter, lblArea, btnOK})
    End Sub

    ''' <summary>
    ''' Loads zone intZone from mLoading (unless isKeepEntries keeps what was entered) and shows the
    ''' estimate.
    ''' </summary>
    Public Sub UpdateAreaForm(ByVal intZone As Short, ByVal isKeepEntries As Boolean, ByVal mLoading As clsLoadings)
        If Not isKeepEntries Then
            mintAreaType = mLoading.intAreaType(intZone)
            mintElements = mLoading.intAreaElements(intZone)
            mWidthM = mLoading.WidthM(intZone)
            mDiaM = mLoading.TwrDiaM(intZone, "")
        End If
        CalcArea()
        mfrmArea.Show()
        mfrmArea.BringToFront()
    End Sub

    Private Sub CalcArea()
        If mintElements < 1 Then mintElements = 1
        mAreaM2 = AlleRio.TrayFunc.TwrAreaCalc(mintAreaType, mDiaM, mWidthM, 0, 0, mintElements, False, False, False)
        lblAreaType.Text = "Area type " & mintAreaType
        lblElements.Text = "Area elements " & mintElements
        txtDiameter.Text = Format(mDiaM / mUConv.TwrDiaConversionFactor, "0.000")
        lblArea.Text = "Area " & Format(mAreaM2 / mUConv.AreaConversionFactor, "0.000")
    End Sub

    Private Sub txtDiameter_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtDiameter.Leave
        If Val(txtDiameter.Text) > 0 Then mDiaM = Val(txtDiameter.Text) * mUConv.TwrDiaConversionFactor
        CalcArea()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        mfrmArea.Hide()
        RaiseEvent AreaExit(False)
    End Sub

    Private Sub mfrmArea_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles mfrmArea.FormClosed
        RaiseEvent AreaExit(True)
    End Sub

    Public Function isAreaChange(ByVal mLoading As clsLoadings, ByVal intLIndex As Short) As Boolean
        Return mDiaM <> mLoading.TwrDiaM(intLIndex, "")
    End Function

    Public Sub ApplyChanges(ByVal mLoading As clsLoadings, ByVal intLIndex As Short)
        mLoading.TwrDiaM(intLIndex, "") = mDiaM
    End Sub
End Class
