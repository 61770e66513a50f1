' Modal dialog that collects a load range to copy or delete and reports it through the
' ReturnFromCopy event. OpenForCopy or OpenForDelete sets the mode and shows the matching frame
' before blocking in ShowDialog. OK raises the event with arguments chosen by that mode. Cancel
' hides the form without raising it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Public Class frmCVEditLoads

    '------------------------------------------------------------
    '   Form: frmCVEditLoads()
    '
    '   Copy and Delete Loads
    '------------------------------------------------------------

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmCVEditLoads
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmCVEditLoads
        Get
            ' A disposed instance is replaced, so callers of DefInstance always get a live form.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmCVEditLoads()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmCVEditLoads)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    '
    ' Variables
    '

    Dim mintCallCode As Short

    '------------------------------------------------
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click

        'Set values to null and Hide Form
        txtCopyFrom.Text = CStr(Nothing)
        ' Only these two boxes are cleared; the other text boxes keep their values for the next
        ' open.
        txtDelFrom.Text = CStr(Nothing)
        Me.Hide()

    End Sub
    '------------------------------------------------
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click

        ' The mode code is set only by the two Open methods; any other value matches no case, so
        ' OK just hides.
        Select Case mintCallCode

            Case 22 'Copy Loads

                RaiseEvent ReturnFromCopy(txtSource.Text, txtCopyFrom.Text, txtCopyTo.Text)

            Case 23 'Delete Loads

                ' Delete reuses the copy event: the range fills the first two arguments and the
                ' third is an empty string.
                RaiseEvent ReturnFromCopy(txtDelFrom.Text, txtDelTo.Text, "")

        End Select

        Me.Hide()

    End Sub
    '------------------------------------------------------------
    '   SUBROUTINes: OpenForCopy()
    '                OpenForDelete()
    '------------------------------------------------------------
    Public Sub OpenForCopy()

        fraCopy.Visible = True : fraDelete.Visible = False
        Me.Text = "COPY LOADS"
        ' This must be set before ShowDialog, because the call blocks until Hide and cmdOK_Click
        ' reads the mode.
        mintCallCode = 22
        ShowDialog()
    End Sub
    Public Sub OpenForDelete()

        fraCopy.Visible = False : fraDelete.Visible = True
        Me.Text = "DELETE LOADS"
        mintCallCode = 23
        ShowDialog()
    End Sub
    '------------------------------------------------
    Private Sub frmCVEditLoads_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Top = 80 : Me.Left = 100

    End Sub

#Region "DECLARE EVENT ReturnFromCopy"

    ''' <summary>
    ''' Both modes raise this one event, so receivers must read the arguments according to the mode
    ''' they opened.
    ''' </summary>
    Public Event ReturnFromCopy(ByVal strField1 As String, ByVal strField2 As String, ByVal strField3 As String)

#End Region

End Class
