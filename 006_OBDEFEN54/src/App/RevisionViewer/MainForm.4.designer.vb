Namespace App.RevisionViewer
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents _menuItem52 As System.Windows.Forms.MenuItem
    Public WithEvents _newCaseItem As System.Windows.Forms.MenuItem
    Public WithEvents _importItem As System.Windows.Forms.MenuItem
    Public WithEvents _propertyItem As System.Windows.Forms.MenuItem
    Public WithEvents _exitItem As System.Windows.Forms.MenuItem
    Public WithEvents _helpContentsItem As System.Windows.Forms.MenuItem
    Public WithEvents _officesItem As System.Windows.Forms.MenuItem
    Public WithEvents _assistanceItem As System.Windows.Forms.MenuItem
    Public WithEvents _aboutItem As System.Windows.Forms.MenuItem
    Friend WithEvents _importSimFileItem As System.Windows.Forms.MenuItem
    Friend WithEvents _loadContextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _deleteContextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _optionsLabel As System.Windows.Forms.Label
    Friend WithEvents _tab20Label As System.Windows.Forms.Label
    Friend WithEvents _menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents _licenseItem As System.Windows.Forms.MenuItem
    Friend WithEvents _schoolItem As System.Windows.Forms.MenuItem
    Friend WithEvents _webSiteItem As System.Windows.Forms.MenuItem
    Public WithEvents _preferencesItem As System.Windows.Forms.MenuItem

End Class
End Namespace
