' Declares the form's control fields: three series of numbered labels, a group box, several menu
' items and a context menu, each held WithEvents so that any method with a matching Handles clause
' is wired to that control's events whenever the field is assigned. Option Strict Off allows late
' binding and implicit narrowing conversions in this file, while Option Explicit On still requires
' every variable to be declared. Each field is Nothing until assigned, so touching a control
' before it is created raises a NullReferenceException.
Option Strict Off
Option Explicit On
Namespace App.RevisionViewer
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' The lblUserID series runs from 17 to 26 here. The number is part of each field name, not an
	''' array index, so code cannot loop over these labels by number unless it first gathers them
	''' into its own collection.
	''' </summary>
	Public WithEvents lblUserID17 As System.Windows.Forms.Label
	Public WithEvents lblUserID18 As System.Windows.Forms.Label
	Public WithEvents lblUserID19 As System.Windows.Forms.Label
	Public WithEvents lblUserID20 As System.Windows.Forms.Label
	Public WithEvents lblUserID21 As System.Windows.Forms.Label
	Public WithEvents lblUserID22 As System.Windows.Forms.Label
	Public WithEvents lblUserID23 As System.Windows.Forms.Label
	Public WithEvents lblUserID24 As System.Windows.Forms.Label
	Public WithEvents lblUserID25 As System.Windows.Forms.Label
	Public WithEvents lblUserID26 As System.Windows.Forms.Label
	''' <summary>
	''' lblCreated0 through lblCreated26 are 27 labels, and lblModified below uses the same 0 to 26
	''' numbering.
	''' </summary>
	Public WithEvents lblCreated0 As System.Windows.Forms.Label
	Public WithEvents lblCreated1 As System.Windows.Forms.Label
	Public WithEvents lblCreated2 As System.Windows.Forms.Label
	Public WithEvents lblCreated3 As System.Windows.Forms.Label
	Public WithEvents lblCreated4 As System.Windows.Forms.Label
	Public WithEvents lblCreated5 As System.Windows.Forms.Label
	Public WithEvents lblCreated6 As System.Windows.Forms.Label
	Public WithEvents lblCreated7 As System.Windows.Forms.Label
	Public WithEvents lblCreated8 As System.Windows.Forms.Label
	Public WithEvents lblCreated9 As System.Windows.Forms.Label
	Public WithEvents lblCreated10 As System.Windows.Forms.Label
	Public WithEvents lblCreated11 As System.Windows.Forms.Label
	Public WithEvents lblCreated12 As System.Windows.Forms.Label
	Public WithEvents lblCreated13 As System.Windows.Forms.Label
	Public WithEvents lblCreated14 As System.Windows.Forms.Label
	Public WithEvents lblCreated15 As System.Windows.Forms.Label
	Public WithEvents lblCreated16 As System.Windows.Forms.Label
	Public WithEvents lblCreated17 As System.Windows.Forms.Label
	Public WithEvents lblCreated18 As System.Windows.Forms.Label
	Public WithEvents lblCreated19 As System.Windows.Forms.Label
	Public WithEvents lblCreated20 As System.Windows.Forms.Label
	Public WithEvents lblCreated21 As System.Windows.Forms.Label
	Public WithEvents lblCreated22 As System.Windows.Forms.Label
	Public WithEvents lblCreated23 As System.Windows.Forms.Label
	Public WithEvents lblCreated24 As System.Windows.Forms.Label
	Public WithEvents lblCreated25 As System.Windows.Forms.Label
	Public WithEvents lblCreated26 As System.Windows.Forms.Label
	Public WithEvents lblModified0 As System.Windows.Forms.Label
    Public WithEvents lblModified1 As System.Windows.Forms.Label
	Public WithEvents lblModified2 As System.Windows.Forms.Label
	Public WithEvents lblModified3 As System.Windows.Forms.Label
	Public WithEvents lblModified4 As System.Windows.Forms.Label
	Public WithEvents lblModified5 As System.Windows.Forms.Label
	Public WithEvents lblModified6 As System.Windows.Forms.Label
	Public WithEvents lblModified7 As System.Windows.Forms.Label
	Public WithEvents lblModified8 As System.Windows.Forms.Label
	Public WithEvents lblModified9 As System.Windows.Forms.Label
	Public WithEvents lblModified10 As System.Windows.Forms.Label
	Public WithEvents lblModified11 As System.Windows.Forms.Label
	Public WithEvents lblModified12 As System.Windows.Forms.Label
	Public WithEvents lblModified13 As System.Windows.Forms.Label
	Public WithEvents lblModified14 As System.Windows.Forms.Label
	Public WithEvents lblModified15 As System.Windows.Forms.Label
	Public WithEvents lblModified16 As System.Windows.Forms.Label
	Public WithEvents lblModified17 As System.Windows.Forms.Label
	Public WithEvents lblModified18 As System.Windows.Forms.Label
	Public WithEvents lblModified19 As System.Windows.Forms.Label
	Public WithEvents lblModified20 As System.Windows.Forms.Label
	Public WithEvents lblModified21 As System.Windows.Forms.Label
	Public WithEvents lblModified22 As System.Windows.Forms.Label
	Public WithEvents lblModified23 As System.Windows.Forms.Label
	Public WithEvents lblModified24 As System.Windows.Forms.Label
	Public WithEvents lblModified25 As System.Windows.Forms.Label
	Public WithEvents lblModified26 As System.Windows.Forms.Label
	''' <summary>
	''' A GroupBox only groups the controls placed in its Controls collection, and declaring this
	''' field does not add the box to the form.
	''' </summary>
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Because these menu items are Public and WithEvents, outside code can replace one, and the
    ''' Handles wiring then moves to the new object.
    ''' </summary>
    Public WithEvents fileMenuItem2 As System.Windows.Forms.MenuItem
	Public WithEvents secondaryMenuItem As System.Windows.Forms.MenuItem
	Public WithEvents fileMainMenuItem As System.Windows.Forms.MenuItem
	Public WithEvents optionMainMenuItem As System.Windows.Forms.MenuItem
	Public WithEvents helpMenuItem2 As System.Windows.Forms.MenuItem
	Public WithEvents helpMenuItem5 As System.Windows.Forms.MenuItem
	Public WithEvents helpMainMenuItem As System.Windows.Forms.MenuItem
	''' <summary>
	''' Friend limits optionContextMenu and proMenuItem to the declaring assembly, a narrower scope
	''' than the Public fields above. A ContextMenu appears only when it is shown explicitly or
	''' assigned to a control's ContextMenu property.
	''' </summary>
	Friend WithEvents optionContextMenu As System.Windows.Forms.ContextMenu
	Friend WithEvents proMenuItem As System.Windows.Forms.MenuItem
End Class
End Namespace
