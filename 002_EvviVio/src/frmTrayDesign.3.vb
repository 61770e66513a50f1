Partial Public Class frmTrayDesign
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Lazily created shared form. Every caller gets the same form until it is disposed or replaced.
  ''' </summary>
  Public Shared Property DefInstance() As frmTrayDesign
    Get
      ' A disposed form cannot be shown again. Once the shared form is closed and disposed, the
      ' next access builds a fresh one instead of returning it.
      If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
        ' The flag is raised for the duration of the constructor call below and cleared once it
        ' returns.
        m_InitializingDefInstance = True
        m_vb6FormDefInstance = New frmTrayDesign()
        m_InitializingDefInstance = False
      End If
      ' Assigning to the property name sets the value the Get returns.
      DefInstance = m_vb6FormDefInstance
    End Get
    Set
      ' Setting Nothing makes the next Get create a new form. Any form set here is returned until
      ' it is disposed.
      m_vb6FormDefInstance = Value
    End Set
  End Property
  ''' <summary>
  ''' Activate Report (Summary) Form
  ''' </summary>
  Public Event ActivateReport As ActivateReportEventHandler
  ''' <summary>
  ''' Activate Help Form
  ''' </summary>
  Public Event ActivateHelp As ActivateHelpEventHandler
  ''' <summary>
  ''' Activate Loading Table form
  ''' </summary>
  Public Event ActivateLoadings As ActivateLoadingsEventHandler
  ''' <summary>
  ''' Activate Packing table
  ''' </summary>
  Public Event ActivatePackings As ActivatePackingsEventHandler
  ''' <summary>
  ''' Activate the meshpad data table form
  ''' </summary>
  Public Event ActivateMeshpad As ActivateMeshpadEventHandler
  ''' <summary>
  ''' Activate Tray Configuration table
  ''' </summary>
  Public Event ActivateTrays As ActivateTraysEventHandler
  ''' <summary>
  '''  To close application
  ''' </summary>
  Public Event CloseApplication As CloseApplicationEventHandler
  ''' <summary>
  ''' Call back event from extern DLL to display comment 
  ''' </summary>
  Public Event DisplayComment As DisplayCommentEventHandler
  ''' <summary>
  ''' Load loadings according to loading category
  ''' </summary>
  Public Event LoadFieldAction As LoadFieldActionEventHandler
  ''' <summary>
  ''' Event to call variable CmdOption or ResultOption
  ''' </summary>
  Public Event MenuClick As MenuClickEventHandler
  ''' <summary>
  ''' Event to change only the display 
  ''' </summary>
  Public Event OptChange As OptChangeEventHandler
  ''' <summary>
  ''' Print screen to excel file
  ''' </summary>
  Public Event PrintReport As PrintReportEventHandler
  ''' <summary>
  ''' Callback event to set cursor
  ''' </summary>
  Public Event SetCursor As SetCursorEventHandler
  ''' <summary>
  ''' Update selected layout property
  ''' </summary>
  Public Event UpdateProperty As UpdatePropertyEventHandler
  ''' <summary>
  ''' UpdateUnit
  ''' </summary>
  Public Event UpdateUnits As UpdateUnitsEventHandler
  ''' <summary>
  ''' Erase trays 
  ''' </summary>
  Public Event EraseTrays As EraseTraysEventHandler
  ''' <summary>
  ''' Display net rise field
  ''' </summary>
  Public Event ActivateNetRiseField As ActivateNetRiseFieldEventHandler
  Public Event DisplayPicture As DisplayPictureEventHandler
  ''' <summary>
  ''' Display operating condition field
  ''' </summary>
  Public Event ActivateOCPosition As ActivateOCPositionEventHandler
  ''' <summary>
  ''' Event to ask for Tray Details (Configuration)
  ''' </summary>
  Public Event ActivateTrayDetails As ActivateTrayDetailsEventHandler
  ''' <summary>
  ''' Test DLL
  ''' </summary>
  Public Event TestDLL As TestDLLEventHandler
  ''' <summary>
  ''' Event to copy input data from dcm file to ini file
  ''' </summary>
  Public Event InputFromDcm As InputFromDcmEventHandler
End Class
