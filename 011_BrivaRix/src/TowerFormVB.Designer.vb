Partial Class frmTwr
    Inherits System.Windows.Forms.Form

    Public Sub New()
        If _instance Is Nothing Then
            If _isInitialized Then
                _instance = Me
            Else
                Try
                    If System.Reflection.Assembly.GetExecutingAssembly().EntryPoint.DeclaringType Is Me.GetType() Then
                        _instance = Me
                    End If
                Catch
                End Try
            End If
        End If

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _isDirty = False
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents btnMainSelection23 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection22 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection21 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection20 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection19 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection18 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection17 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection16 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection15 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection14 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection13 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection12 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection11 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection9 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection8 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection7 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection6 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection5 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection4 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection3 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection2 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection1 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection0 As System.Windows.Forms.Button
    Public WithEvents picSpace30 As System.Windows.Forms.PictureBox
    Public WithEvents lblTower30 As System.Windows.Forms.Label
    Public WithEvents lblTower29 As System.Windows.Forms.Label
    Public WithEvents lblTower28 As System.Windows.Forms.Label
    Public WithEvents lblTower27 As System.Windows.Forms.Label
    Public WithEvents lblTower26 As System.Windows.Forms.Label
    Public WithEvents lblTower25 As System.Windows.Forms.Label
    Public WithEvents lblTower24 As System.Windows.Forms.Label
    Public WithEvents lblTower23 As System.Windows.Forms.Label
    Public WithEvents lblTower22 As System.Windows.Forms.Label
End Class
