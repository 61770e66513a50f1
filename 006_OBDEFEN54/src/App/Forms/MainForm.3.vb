' Declares the main form's menu items and two context menus as WithEvents fields, so event
' handlers can bind to them through Handles clauses.
Namespace App.Forms
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Assigning a new object to a WithEvents field moves its Handles bindings from the old object
    ''' to the new one.
    ''' </summary>
    Friend WithEvents MenuItem01 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem02 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem03 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem04 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem05 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem06 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem07 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem08 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem09 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu01 As System.Windows.Forms.ContextMenu
    Friend WithEvents ContextMenu02 As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Public rather than Friend, so code outside the assembly can reach this item.
    ''' </summary>
    Public WithEvents MenuItem52 As System.Windows.Forms.MenuItem
#End Region

End Class
End Namespace
