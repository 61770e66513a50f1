Namespace KGTrayObjects
Partial Public Class Downcomer
    ''' <summary>
    ''' intType codes by where the downcomer sits and which panels it joins: 1 side, 2 centre;
    ''' 3 and 5 are the off-centre downcomers whose partners (4 and 6) share their centreline
    ''' holes and take their bottom edge from them.
    ''' </summary>
    Public Enum DcmType As Short
        Side = 1
        Center = 2
        OffCtr_to_Side = 3
        OffCtr_ToExternalStructure = 4
        Side_To_Side = 5
        OffCtr_to_OffCtr = 6
    End Enum
End Class
End Namespace
