''' <summary>
''' Names the tray host uses with the tray forms.
''' </summary>
Public Module KGTTrayMain

    ''' <summary>
    ''' Downcomer index written with each downcomer's keys in the case file (e.g. DCWT(3)) and read
    ''' back by the host's DcmByTypeStd: 3 centre, 2 off-centre to centre, 4 off-centre to side,
    ''' any other the side downcomer.
    ''' </summary>
    Public Enum DcmID As Short
        Side = 1
        OffCTOC = 2
        Center = 3
        OffCToS = 4
    End Enum

End Module
