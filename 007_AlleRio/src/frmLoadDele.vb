''' <summary>
''' A dialog that asks the user for a start and end value, or for an open KGDS workbook, and reports
''' the choice to its caller through the ReturnFromLoadDele event. The caller opens it with one of
''' the Open methods or with GetKGDSSheetNames, which set the caption and which labels or frame are
''' visible, then show it modally. OK reads that visible layout to decide what to raise, and Cancel
''' raises empty strings. DefInstance keeps one shared instance, creating a new one when none exists
''' or the old one is disposed.
''' </summary>
Public Class frmLoadDele
    Private Shared m_vb6FormDefInstance As frmLoadDele
    Private Shared m_InitializingDefInstance As Boolean
    Private MySup As UtType
    Public Shadows Event ReturnFromLoadDele(ByVal strFrom As String, ByVal strTo As String)

    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            ' Only a form built by DefInstance, or a start-up form, becomes the shared instance;
            ' other New calls leave it alone.
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Shared Property DefInstance() As frmLoadDele
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' This flag tells the constructor to register itself as the shared instance.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmLoadDele()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmLoadDele)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Handlers can treat two empty strings as a cancel.
        RaiseEvent ReturnFromLoadDele("", "")
        Me.Close()
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' KGDS mode is recognised only by the frame's visibility, so each Open method must hide
        ' the frame again.
        If fraKGDS.Visible = True Then
            RaiseEvent ReturnFromLoadDele("KGDS", cboKGDSSheets.Text)
            ' Hiding rather than closing lets ShowDialog return while the form stays usable
            ' through DefInstance.
            Me.Hide()
            Exit Sub
        End If
        RaiseEvent ReturnFromLoadDele(medStart.Text, medEnd.Text)
        Me.Hide()
    End Sub

    Public Sub OpenForDeleting()
        Me.Text = "Delete Loads"
        fraKGDS.Visible = False
        lblBottom.Visible = False : lblThrough.Visible = True : lblTop.Visible = False
        Me.ShowDialog()
    End Sub
    Public Sub OpenForOBDEFEN()
        Me.Text = "Select loads for export (max.5)"
        fraKGDS.Visible = False
        lblBottom.Visible = False : lblThrough.Visible = True : lblTop.Visible = False
        Me.ShowDialog()
    End Sub
    Public Sub OpenForDHMT()
        Me.Text = "Select zones for DHMT calculations"
        fraKGDS.Visible = False
        lblBottom.Visible = True : lblThrough.Visible = False : lblTop.Visible = True
        ' Default zones: 1 and 2.
        medStart.Text = "1" : medEnd.Text = "2"
        Me.ShowDialog()
    End Sub
    Public Sub GetKGDSSheetNames()
        Dim intPos As Short, I As Short
        Dim strName As String, objxls As Object

        On Error GoTo NoExcelSheet
        ' If no Excel object can be created, control jumps to the message and no dialog appears.
        objxls = CreateObject("Excel.Sheet")
        cboKGDSSheets.Items.Clear()

        ' Checks every workbook open in that Excel application and keeps those whose names contain
        ' "KGDS".
        For I = 1 To objxls.Application.Workbooks.Count
            strName = objxls.Application.Workbooks(I).Name
            intPos = InStr(strName, "KGDS")
            If intPos > 0 Then cboKGDSSheets.Items.Add(strName)
        Next
        If cboKGDSSheets.Items.Count = 0 Then
            lblKGDSTitle.Text = "No open KGDS sheet with enabled editing found."
            cboKGDSSheets.Visible = False
        Else
            If cboKGDSSheets.Items.Count = 1 Then
                lblKGDSTitle.Text = "Confirm KGDS Sheet for export."
            Else
                lblKGDSTitle.Text = "Select KGDS Sheet for export:"
            End If
            cboKGDSSheets.Visible = True : cboKGDSSheets.SelectedIndex = 0
        End If
        ' The frame is shown even with no matches, so OK can still raise "KGDS" with an empty
        ' sheet name.
        fraKGDS.Visible = True
        fraKGDS.BringToFront()
        Me.Text = "Select KGDS Sheet for export"
        On Error Resume Next
        Me.ShowDialog()
        ' This runs after the dialog returns, and any errors from here on are ignored.
        objxls.close()
        Exit Sub
NoExcelSheet:
        MsgBox("No open Excel sheet found.")
        On Error Resume Next
    End Sub
End Class
