' A window whose handlers do no work of their own. Each click, key or focus change becomes a
' raised event, and the event's subscribers do the real work. Text-box handlers all raise
' LoadFieldAction with four arguments: an action code (73 from KeyDown, 72 from KeyPress, 71 from
' Leave), a field-group code, the control's Tag as the row index, and the key value, or 0.
' Row-based controls share one handler per kind, so each control's Tag must hold a number that
' converts to Short.
Option Strict Off
Option Explicit On

Imports System.Math
Imports DalroTia.modLoadings54
Imports DalroTia.modloadlimits50

Partial Public Class frmLoadsKGT50
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns one shared instance per process and builds a new one when none exists or the cached
    ''' one has been disposed, so a closed form reopens as a fresh object.
    ''' </summary>
    Public Shared Property DefInstance() As frmLoadsKGT50
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is true only while the constructor runs, so code reached during
                ' construction can tell it is building the default instance.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmLoadsKGT50()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set
            ' Assigning Nothing clears the cache, so the next Get constructs a new form.
            m_vb6FormDefInstance = Value
        End Set
    End Property


    Friend Sub cmdPacking_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPacking.Click

        ' RaiseEvent runs subscribers synchronously, so the wait cursor shows for exactly as long
        ' as they take before it is reset below.
        Me.Cursor = Cursors.WaitCursor
        RaiseEvent ActivatePackings()
        Me.Cursor = Cursors.Default
    End Sub

    Friend Sub cmdTrays_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrays.Click
        Me.Cursor = Cursors.WaitCursor
        RaiseEvent ActivateTrays(False) 'Retrobath=false.
        Me.Cursor = Cursors.Default
    End Sub

    Friend Sub cmdDemister_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDemister.Click
        Me.Cursor = Cursors.WaitCursor
        RaiseEvent ActivateMeshpad()
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub btnWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWarning0.Click, btnWarning1.Click, btnWarning2.Click, btnWarning3.Click, btnWarning4.Click
        ' Str turns the numeric Tag into text, and for a non-negative number that text starts with
        ' a space, for example 3 becomes " 3".
        RaiseEvent MenuClick(162, Str(CType(eventSender, Button).Tag)) 'Field level: show warning.
    End Sub

    Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
        ' Only hides the warning frame; whatever it shows is left in place for the next time it is
        ' made visible.
        Me.fraWarn.Visible = False
    End Sub

    Private Sub frmLoadingsMILATRA40_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Places the form at the top-left corner of the screen, or of its parent when it has one.
        Me.Top = 0
        Me.Left = 0
    End Sub

    ' === ROUTINES FOR CALLING UID METHODS ===
    Friend Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        RaiseEvent CloseApplication(False)
    End Sub


    '=== HEADER SCREEN ===
    Private Sub txtHeader_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtHeader0.KeyDown, txtHeader1.KeyDown, txtHeader2.KeyDown, txtHeader3.KeyDown, txtHeader4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Field group 93 covers the five header boxes, and the Tag tells subscribers which of them
        ' raised the key.
        RaiseEvent LoadFieldAction(73, 93, CType(CType(eventSender, TextBox).Tag, Short), KeyCode)
    End Sub

    Private Sub txtHeader_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHeader0.KeyPress, txtHeader1.KeyPress, txtHeader2.KeyPress, txtHeader3.KeyPress, txtHeader4.KeyPress
        ' Asc gives the character code of the typed key, so subscribers get a Short in the same
        ' form for every KeyPress group.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 93, CType(CType(eventSender, TextBox).Tag, Short), KeyAscii)
    End Sub

    Private Sub txtHeader_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHeader0.Leave, txtHeader1.Leave, txtHeader2.Leave, txtHeader3.Leave, txtHeader4.Leave
        ' Leave carries no key, so 0 fills the last argument.
        RaiseEvent LoadFieldAction(71, 93, CType(CType(eventSender, TextBox).Tag, Short), 0)
    End Sub

    Private Sub txtSystemFactor_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSystemFactor.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The system factor has a single box, so its index is fixed at 0 instead of being read
        ' from a Tag.
        RaiseEvent LoadFieldAction(73, 16, 0, KeyCode)
    End Sub

    Private Sub txtSystemFactor_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSystemFactor.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 16, 0, KeyAscii)
    End Sub

    Private Sub txtSystemFactor_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSystemFactor.Leave
        RaiseEvent LoadFieldAction(71, 16, 0, 0)
    End Sub

    Private Sub mnuCopyLoads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyLoads.Click
        ' Copy and delete share one event and are told apart only by the code, 22 for copy and 23
        ' for delete.
        RaiseEvent EditLoads(22)
    End Sub


    Private Sub mnuDeleteLoads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteLoads.Click
        RaiseEvent EditLoads(23)
    End Sub

    Private Sub btnGasDensCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGasDensCalc0.Click, btnGasDensCalc1.Click, btnGasDensCalc2.Click, btnGasDensCalc3.Click, btnGasDensCalc4.Click
        ' Five buttons share this handler, and the Tag index tells subscribers which one was
        ' clicked.
        RaiseEvent CalculateGasDensity(CShort(CType(sender, Button).Tag))
    End Sub

    Private Sub cmdComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdComment.Click
        RaiseEvent DisplayComment()
    End Sub

    'Zone-name text box handlers.
    Private Sub ZoneName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Enter, txtZoneName1.Enter, txtZoneName2.Enter, txtZoneName3.Enter, txtZoneName4.Enter
        ' Zone-name and description boxes in the same row raise SetCursor with the same Tag, so
        ' entering either box reports the same row.
        RaiseEvent SetCursor(CType(CType(eventSender, TextBox).Tag, Short))
    End Sub

    Private Sub ZoneName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtZoneName0.KeyDown, txtZoneName1.KeyDown, txtZoneName2.KeyDown, txtZoneName3.KeyDown, txtZoneName4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Field group 1 marks zone-name boxes; the action codes 73, 72 and 71 follow the same
        ' pattern as the header boxes.
        RaiseEvent LoadFieldAction(73, 1, CType(CType(eventSender, TextBox).Tag, Short), KeyCode)
    End Sub

    Private Sub ZoneName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZoneName0.KeyPress, txtZoneName1.KeyPress, txtZoneName2.KeyPress, txtZoneName3.KeyPress, txtZoneName4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 1, CType(CType(eventSender, TextBox).Tag, Short), KeyAscii)
    End Sub

    Private Sub ZoneName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Leave, txtZoneName1.Leave, txtZoneName2.Leave, txtZoneName3.Leave, txtZoneName4.Leave
        RaiseEvent LoadFieldAction(71, 1, CType(CType(eventSender, TextBox).Tag, Short), 0)
    End Sub

    'Description text box handlers.
    Private Sub Description_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Enter, txtDescription1.Enter, txtDescription2.Enter, txtDescription3.Enter, txtDescription4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, TextBox).Tag, Short))
    End Sub

    Private Sub Description_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDescription0.KeyDown, txtDescription1.KeyDown, txtDescription2.KeyDown, txtDescription3.KeyDown, txtDescription4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Field group 2 marks description boxes, keeping their key and leave traffic apart from
        ' the zone-name boxes in the same row.
        RaiseEvent LoadFieldAction(73, 2, CType(CType(eventSender, TextBox).Tag, Short), KeyCode)
    End Sub

    Private Sub Description_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription0.KeyPress, txtDescription1.KeyPress, txtDescription2.KeyPress, txtDescription3.KeyPress, txtDescription4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 2, CType(CType(eventSender, TextBox).Tag, Short), KeyAscii)
    End Sub

    Private Sub Description_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Leave, txtDescription1.Leave, txtDescription2.Leave, txtDescription3.Leave, txtDescription4.Leave
        RaiseEvent LoadFieldAction(71, 2, CType(CType(eventSender, TextBox).Tag, Short), 0)
    End Sub

End Class
