Partial Public Class frmGlobalMenus
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Every field here is WithEvents, so a Handles clause follows whatever instance the field
    ''' holds. Assigning a new MenuItem moves those handlers to it and drops them from the old item.
    ''' Because the fields are Public, other forms can read or replace them too, and renaming one
    ''' breaks every Handles clause and outside reference that names it.
    ''' </summary>
    Public WithEvents cmnuII3V3 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Like cmnuII3V3, these fields are declared without New, so each holds Nothing until some code
    ''' assigns a MenuItem. Reading Text or calling PerformClick on one before then throws
    ''' NullReferenceException, while any Handles clause naming it just stays idle.
    ''' </summary>
    Public WithEvents cmnuVVIII As System.Windows.Forms.MenuItem
    Public WithEvents cmnuXII As System.Windows.Forms.MenuItem
    Public WithEvents cmnuXXVII As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' These declarations do not link items to a parent. Blank lines and shared prefixes group them
    ''' only visually, and the real nesting comes from whichever MenuItems collection each item is
    ''' added to.
    ''' </summary>
    Public WithEvents cmnuKGHMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuHI3 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuHI4 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuI4H0 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuI4H1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuHIV As System.Windows.Forms.MenuItem
    Public WithEvents cmnuHV As System.Windows.Forms.MenuItem
    Public WithEvents cmnuHVIII As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' A MenuItem belongs to only one menu at a time in Windows Forms, so adding one of these items
    ''' to a second menu's MenuItems detaches it from the first.
    ''' </summary>
    Public WithEvents cmnuBrentMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC0 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCeilMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuHeilMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC3 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC4 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC5 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuMuntMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC6 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC7 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC8 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC9 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC10 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC11 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC12 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC13 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC14 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuUOPMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC15 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuC16 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' cmnu23S0 through cmnu23S12 are thirteen separate fields, not an array, so code cannot loop
    ''' over them by index. Adding another step needs its own declaration and its own wiring.
    ''' </summary>
    Public WithEvents cmnuStage23Main As System.Windows.Forms.MenuItem
    Public WithEvents cmnu23S0 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu23S1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu23S2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu23S3 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu23S4 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu23S5 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu23S6 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu23S7 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu23S8 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu23S9 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu23S10 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu23S11 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu23S12 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFGDMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFGD1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFGD8 As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' These use the older ContextMenu and MenuItem types, not ContextMenuStrip. Their items cannot
    ''' be placed in a ToolStrip-based menu without first converting them to ToolStripMenuItem.
    ''' </summary>
    Public WithEvents cmnuProductsVMain As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' These items sit after cmnuProductsVMain, but they appear when that context menu opens only
    ''' if code adds them to its MenuItems.
    ''' </summary>
    Public WithEvents cmnu2VI4 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu2VII2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu2VVIII As System.Windows.Forms.MenuItem
    Public WithEvents cmnu2XII As System.Windows.Forms.MenuItem
    Public WithEvents cmnu2XVII As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' A ContextMenu shows nothing on its own. It opens when assigned to a control's ContextMenu
    ''' property and the user right-clicks, or when Show is called with a control and a point
    ''' relative to that control.
    ''' </summary>
    Public WithEvents cmnuProductsHMain As System.Windows.Forms.ContextMenu
    Public WithEvents cmnu1HI3 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu1HIV As System.Windows.Forms.MenuItem
    Public WithEvents cmnu1HV As System.Windows.Forms.MenuItem
    Public WithEvents cmnu1HVIII As System.Windows.Forms.MenuItem

    Public WithEvents cmnuProductsCMain As System.Windows.Forms.ContextMenu
    Public WithEvents cmnu2CB As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Because the class is Partial, every other part of frmGlobalMenus can use cmnuCA0 and the
    ''' fields above directly. Declaring the same name again in any part fails to compile.
    ''' </summary>
    Public WithEvents cmnuCA0 As System.Windows.Forms.MenuItem

End Class
