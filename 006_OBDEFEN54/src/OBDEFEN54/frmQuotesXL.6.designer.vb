Namespace OBDEFEN54
Partial Class frmQuotesXL
	Inherits System.Windows.Forms.Form

    Friend WithEvents MenuItem17 As MenuItem
    Friend WithEvents MenuItem18 As MenuItem
    Friend WithEvents MenuItem19 As MenuItem
    Friend WithEvents MenuItem20 As MenuItem
    Friend WithEvents MenuItem21 As MenuItem
    Friend WithEvents MenuItem22 As MenuItem
    Friend WithEvents cmnuSimTwr As ContextMenu
    Friend WithEvents cmnuSimSections As ContextMenu
    Friend WithEvents MenuItem23 As MenuItem
    Friend WithEvents MenuItem24 As MenuItem
    Friend WithEvents MenuItem25 As MenuItem
    Friend WithEvents MenuItem26 As MenuItem
    Friend WithEvents MenuItem27 As MenuItem
    Friend WithEvents MenuItem28 As MenuItem
    Friend WithEvents MenuItem29 As MenuItem
    Friend WithEvents MenuItem30 As MenuItem
    Friend WithEvents MenuItem31 As MenuItem
    Friend WithEvents MenuItem32 As MenuItem
    Friend WithEvents MenuItem33 As MenuItem
    Friend WithEvents MenuItem34 As MenuItem
    Friend WithEvents MenuItem35 As MenuItem
    Friend WithEvents MenuItem36 As MenuItem
    Friend WithEvents MenuItem37 As MenuItem
    Friend WithEvents MenuItem38 As MenuItem
    Friend WithEvents MenuItem39 As MenuItem
    Friend WithEvents MenuItem40 As MenuItem
    Friend WithEvents MenuItem41 As MenuItem
    Friend WithEvents MenuItem42 As MenuItem
    Friend WithEvents MenuItem43 As MenuItem
    Friend WithEvents MenuItem44 As MenuItem
    Friend WithEvents MenuItem45 As MenuItem
    Friend WithEvents MenuItem46 As MenuItem
    Friend WithEvents MenuItem47 As MenuItem
    Friend WithEvents MenuItem48 As MenuItem
    Friend WithEvents MenuItem49 As MenuItem
    Friend WithEvents MenuItem50 As MenuItem
    Friend WithEvents MenuItem51 As MenuItem
    Friend WithEvents MenuItem52 As MenuItem

    Public WithEvents mnuNewCase As MenuItem
    Public WithEvents mnuImport As MenuItem
    Public WithEvents mnuProperty As MenuItem
    Public WithEvents mnuExit As MenuItem
    Public WithEvents mnuHelpContents As MenuItem
    Public WithEvents mnuOffices As MenuItem
    Public WithEvents mnuAssistance As MenuItem
    Public WithEvents mnuAbout As MenuItem
    Friend WithEvents mnuImportSimFile As MenuItem
    Friend WithEvents cmnuLoad As MenuItem
    Friend WithEvents cmnuDelete As MenuItem
    Friend WithEvents txtOptions As Label
    Friend WithEvents Tab20 As Label
    Friend WithEvents MenuItem1 As MenuItem
    Friend WithEvents mnuLicense As MenuItem
    Friend WithEvents mnuSchool As MenuItem
    Friend WithEvents mnuKGWebSite As MenuItem
    Public WithEvents mnuPreferences As MenuItem
End Class
End Namespace
