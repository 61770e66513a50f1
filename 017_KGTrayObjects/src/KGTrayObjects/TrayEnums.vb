Namespace KGTrayObjects
''' <summary>
''' The position type each of the tray's six downcomers takes in Downcomer.intType.
''' </summary>
Public Enum eTRDownCmr As Short
    Side = 1
    Center = 2
    OffSideToCenter = 3
    OffSideToSide = 4
    OffCenterToCenter = 5
    OffCenterToSide = 6
End Enum
''' <summary>
''' The tag each of the tray's six panels takes in Panel.intType, in the order they are created.
''' </summary>
Public Enum enumPanels As Short
    PnA = 1
    PnB = 2
    PnC = 3
    PnD = 4
    PnE = 5
    PnF = 6
End Enum
End Namespace
