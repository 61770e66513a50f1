' Declares the tray's private downcomer, panel and zone fields, each WithEvents so Handles clauses
' in this class can react to their events.
Imports KGTrayObjects

Namespace KGTrayCalcDesign

Partial Public Class TrDTray

#Region "Properties"

    ''' <summary>
    ''' Assigning a new object to a WithEvents field moves its handlers from the old object to the
    ''' new one.
    ''' </summary>
    Private WithEvents ThirdDowncomer2 As Downcomer
    Private WithEvents DcmSix As Downcomer
    Private WithEvents ThirdDowncomer As Downcomer
    Private WithEvents FourthDowncomer As Downcomer
    Private WithEvents ReserveDowncomer As Downcomer
    Private WithEvents FirstPanel2 As Panel
    Private WithEvents SecondPanel2 As Panel
    Private WithEvents ThirdPanel2 As Panel
    Private WithEvents FourthPanel2 As Panel
    Private WithEvents FifthPanel2 As Panel
    Private WithEvents SixthPanel2 As Panel

    Private WithEvents ActiveZone As TrDZone

#End Region

End Class

End Namespace
