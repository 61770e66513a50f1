' Holds, in one part of a partial form class, the Public WithEvents fields for two numbered series
' of text boxes plus a label, a panel and a button; since the class is Partial, every other part
' of it uses these fields directly.
Partial Public Class frmTrayDesignXL
    Inherits System.Windows.Forms.Form

#Region "Auto-Generated Control Declarations"
    ''' <summary>
    ''' Because each field is WithEvents, Handles clauses bind to whatever control the field
    ''' currently holds, so assigning a new TextBox moves those handlers to it and assigning Nothing
    ''' detaches them.
    ''' </summary>
    Public WithEvents txtDcmCenter21 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter20 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter19 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter18 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter17 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter16 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter15 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter14 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter13 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter12 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter11 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter10 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter9 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter8 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter7 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter6 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter5 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Field order has no effect on behavior, so 3 coming before 4, with 0 through 2 after, changes
    ''' nothing; only the number in each name identifies a box.
    ''' </summary>
    Public WithEvents txtDcmCenter3 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter4 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter0 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter1 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter2 As System.Windows.Forms.TextBox
    Public WithEvents lblCenter As System.Windows.Forms.Label
    Public WithEvents fraCntr As System.Windows.Forms.Panel
    ''' <summary>
    ''' A Handles cmdSketch.Click clause follows whichever Button this field holds at the time.
    ''' </summary>
    Public WithEvents cmdSketch As System.Windows.Forms.Button
    ''' <summary>
    ''' The side boxes are numbered separately from the center boxes, so a shared number such as 21
    ''' implies no link between txtDcmSide21 and txtDcmCenter21.
    ''' </summary>
    Public WithEvents txtDcmSide22 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide21 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide20 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide19 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide18 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide17 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide16 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide15 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide14 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide13 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide12 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide11 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide10 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide9 As System.Windows.Forms.TextBox
#End Region

End Class
