Partial Public Class frmGlobalMenus
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmnuDranoTo As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFensaVo As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' These events are Public, so any screen holding this form can subscribe with AddHandler
    ''' or through its own WithEvents field. RaiseEvent with no subscriber does nothing, so a
    ''' choice made while no screen is listening is dropped without error. While a screen stays
    ''' subscribed, the form holds a reference to it and keeps calling its handler.
    ''' </summary>
    Public Event SetPackingStyle As SetPackingStyleEventHandler  'event raised when the packing style should be changed
    Public Event SetPackingFactor As SetPackingFactorEventHandler  'event raised when the packing factor should be changed
    Public Event SetChevronDevice As SetChevronDeviceEventHandler  'event raised when the chevron device should be changed
    Public Event SetWashingOption As SetWashingOptionEventHandler  'event raised when the washing option should be changed
    Public Event ShowWashingOption As ShowWashingOptionEventHandler  'event raised when the mesh washing option number is selected

    ''' <summary>
    ''' Each of these is a Short, with range -32768 to 32767, and starts at 0. A read before any
    ''' assignment therefore returns 0, which cannot be told apart from a stored 0. Being
    ''' Private, they are reached only from code in frmGlobalMenus, including its other partial
    ''' files.
    ''' </summary>
    Private mPackingType As Short, mChevronCategory As Short, mStyleFGD As Short

End Class
