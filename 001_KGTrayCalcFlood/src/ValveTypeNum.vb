''' <summary>
''' Valve type codes as wTray.intValveTypeNum holds them, for the names fldMain compares with.
''' The numbers follow the codes the other parts test for the same valves: DualFlow 43 (no outlet
''' weir needed, as in PDrMain and FldBaffle); BiFlux 6 (the type FldBlow and FldBELLAVIA scale);
''' VG, SVG, SVG2 and Universal3 are the VG family 7, 8, 36 and 9 whose jet-flood coefficients
''' FldSFNew holds (9 the universal one); MightyPac and BallastShort1_Retainer are the mini valves
''' 5 and 23 that are always tested together. The remaining names match no code the program
''' tests, so they get numbers outside its list and no tray takes them.
''' </summary>
Public Enum ValveTypeNum As Short
    MightyPac = 5
    BiFlux = 6
    VG = 7
    SVG = 8
    Universal3 = 9
    BallastShort1_Retainer = 23
    SVG2 = 36
    DualFlow = 43
    BallastShort2_NewSawtooth = 101
    XStreamJV = 102
    Universal = 103
    Universal2 = 104
    Precision_MP = 105
    JetTrays = 106
    Ballast_V1 = 107
    Ballast_V2 = 108
    Ballast_V3 = 109
    Ballast_V3M = 110
End Enum
