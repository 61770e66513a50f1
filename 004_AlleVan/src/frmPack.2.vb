' Declares, as one part of the partial form class frmPack, the public WithEvents fields that hold
' its menu items, a group box, buttons and text boxes, so that any code in the class can reach
' these controls and, through Handles clauses, their events.
Partial Public Class frmPack
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because each field is WithEvents, assigning a different control to it moves every
    ''' Handles-bound handler from the old control to the new one, and setting it to Nothing leaves
    ''' those handlers attached to no control; being Public, any code holding a form reference can
    ''' do this.
    ''' </summary>
    Public WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Public WithEvents fraMinMax As System.Windows.Forms.GroupBox
    Public WithEvents btnMax As System.Windows.Forms.Button
    Public WithEvents btnDes As System.Windows.Forms.Button
    Public WithEvents btnMin As System.Windows.Forms.Button
    Public WithEvents mnuWindowMain As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The three text boxes are numbered 1 to 3 only through their field names; the leading
    ''' underscore is part of each name and must be kept when referring to them.
    ''' </summary>
    Public WithEvents _mskZone_1 As System.Windows.Forms.TextBox
    Public WithEvents _mskZone_2 As System.Windows.Forms.TextBox
    Public WithEvents _mskZone_3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The C0 group declares 22 buttons numbered 0 through 21, listed out of numeric order; field
    ''' declaration order sets neither layout nor tab order, so reordering these lines changes
    ''' nothing at run time.
    ''' </summary>
    Public WithEvents btnC0Picture0 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture19 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture15 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture18 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture2 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture17 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture16 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture14 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture13 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture12 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture11 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture10 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture1 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture9 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture8 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture7 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture6 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture5 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture4 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture21 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture20 As System.Windows.Forms.Button
    Public WithEvents btnC0Picture3 As System.Windows.Forms.Button
    ''' <summary>
    ''' The C1 group declares 19 buttons numbered up to 21 but without 0, 4 or 14, so a loop over 0
    ''' to 21 would not find a C1 field for every number.
    ''' </summary>
    Public WithEvents btnC1Picture21 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture20 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture3 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture19 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture15 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture18 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture2 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture17 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture16 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture7 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture6 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture13 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture10 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture8 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture11 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture12 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture9 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture5 As System.Windows.Forms.Button
    Public WithEvents btnC1Picture1 As System.Windows.Forms.Button
End Class
