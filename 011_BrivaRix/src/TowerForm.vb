Partial Public Class frmTwr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Private container for the form's components, reachable only inside this class.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' ToolTip1 is not WithEvents, so no Handles clause can attach to it. Being Public, it is
    ''' reachable from outside the form as well.
    ''' </summary>
    Public ToolTip1 As ToolTip
    Friend WithEvents cmnuLoadSection As MenuItem

    ''' <summary>
    ''' Shared, so one reference serves every frmTwr in the process. Whatever is stored here
    ''' outlives any single form unless code clears it.
    ''' </summary>
    Private Shared _instance As frmTwr
    ''' <summary>
    ''' Also Shared, so this flag belongs to the type rather than to one form. It starts False until
    ''' code sets it.
    ''' </summary>
    Private Shared _isInitialized As Boolean
    ''' <summary>
    ''' Int16 holds -32768 to 32767, and the field starts at 0. Values that index into the numbered
    ''' control sets above must stay within each set's count.
    ''' </summary>
    Private _sectionIndex As Int16
    Private _trayIndex As Int16
    Private _isDirty As Boolean

    ''' <summary>
    ''' Each event below uses its own delegate type. RaiseEvent on an event with no handler attached
    ''' does nothing, so a missing subscription fails silently, with no error.
    ''' </summary>
    Public Event ExportSimTower As ExportSimTowerEventHandler
    Public Event ShowTower As ShowTowerEventHandler
    Public Event GetTraysInSection As GetTraysInSectionEventHandler
    Public Event ModifyOptions As ModifyOptionsEventHandler
    Public Event DivideSection As DivideSectionEventHandler
    Public Event JoinSections As JoinSectionsEventHandler
    Public Event SetTowerSave As SetTowerSaveEventHandler
    Public Event DisplayCuts As DisplayCutsEventHandler
    Public Event LoadSection As LoadSectionEventHandler
End Class
