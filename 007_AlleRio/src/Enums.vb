''' <summary>
''' Chevron, grid, CMRC, CDZ and vane-pack devices offered by frmGlobalMenus.intChevDeviceID.
''' Each takes the device ID the chevron tables of QualaNex (clsChev) give the product its menu item
''' names: the same style, blade spacing, passes, stages and material (for example the 3 stage
''' XIV 2.5/2/1.5 item is device 66, the only three-stage device).
''' </summary>
Public Enum DEVICES As Short
    FQB = 76
    DP20_30_40 = 1
    CMWB = 55
    DP14_40_FC = 4
    HCL_10C = 7
    HCL_13 = 8
    HCL_14 = 10
    CP_16N75 = 21
    CP_16N90 = 77
    CT_4 = 22
    CT_10 = 42
    CMS_3 = 41
    CNB_4N = 40
    MC_3_31 = 79
    MC_3_32 = 90
    MC_3_33 = 91
    CPC_1 = 92
    DD_30_1 = 27
    FQB_C = 43
    VNF_1 = 78
    DD_20 = 25
    DD_50 = 23
    DD_29 = 50
    DD_30_2 = 26
    DD_49 = 24
    HCL_35 = 45
    HCL_36 = 46
    HCL_37 = 47
    HCL_56 = 56
    HCL_57 = 57
    HCL_58 = 58
    FG_1 = 120
    FG_2 = 101
    FG_3 = 118
    FG_4 = 100
    FG_5 = 103
    FG_6 = 102
    FG_7 = 123
    FG_8 = 117
    FG_9 = 124
    FG_10 = 115
    FG_17 = 125
    FG_19 = 126
    FG_21 = 110
    FG_24 = 119
    FG_25 = 111
    FG_30 = 121
    FG_31 = 122
    FG_11 = 116
    FGD_25 = 28
    FGD_30 = 29
    FGD_31 = 30
    FGD_35 = 31
    FGD_36 = 32
    FGD_37 = 33
    FGD_40 = 34
    FGD_41 = 35
    FGD_42 = 36
    FGD_43 = 37
    FGD_44 = 52
    FGD_45 = 53
    FGD_48 = 54
    FGD_49 = 112
    HCL_38 = 113
    FG_16 = 38
    FGD_50 = 39
    CMRC_45_30_4 = 60
    CMMC_45_30_5 = 61
    CRPC_45_30_6 = 62
    CRMC_45_30_7 = 63
    CMMC_45_30_9 = 64
    CMMC_45_30_11 = 65
    CMMC_45_30_12 = 66
    CMMC_45_30_13 = 67
    CMMC_45_30_14 = 68
    CMMC_45_30_15 = 69
    CMMC_45_30_17 = 70
    CMMC_45_30_18 = 71
    V_AF_CMRC = 72
    CZ7_45 = 80
    CZ7_60 = 81
    CZ8_45 = 82
    CZ8_60 = 83
    C_AF_CDZ = 84
    A_2000 = 85
    PNA_1 = 86
    CMMC_66M_1_9 = 87
    VNF_3_50 = 200
    VNF_3_70 = 201
End Enum

''' <summary>
''' Packing styles raised by name from frmGlobalMenus (competitor, amine, beta-ring, FM, wire gauze and
''' CMRC lists). Each takes the ID PackSupport gives the packing its menu item names (FLEXIMAX 200 to
''' 700, wire gauze BX, BX HC and AX, BETA RING metal and plastic, CMR ceramic 2 to 7, INTALOX ULTRA N).
''' No file of the repo gives the CMR - AMINE and competitor IDs: the amine sizes are numbered in menu
''' order from 701, in the 701 to 799 range the loadings keep for CMR amine packings, the competitor
''' ones in menu order from 911, an ID no packing uses.
''' </summary>
Public Enum PACKING As Short
    Flexirings = 911
    Koflo_Rings = 912
    PolyPak_2 = 913
    PolyPak_3 = 914
    Pall_Rings = 915
    HC_High_Capacity = 916
    HC_200 = 917
    HC_350 = 918
    HC_Super_X = 919
    HC_Hyperfil = 920
    IMTP = 921
    HITAF = 922
    Intalox_1T = 701
    Intalox_2T = 702
    Intalox_BX = 703
    IMTP_GNS = 704
    Intalox_N = 705
    Hetex = 706
    HiOakMinVari = 707
    Raschig_Super_Ring = 708
    Nor_Pac = 709
    NOR_PAC_125 = 710
    CMR_Mellapak_Plus_752 = 711
    Raschig_Ring_Ceramic = 712
    Raschig_Ring_Metallic = 713
    Wire_Loop = 714
    Saddle_Plastic = 715
    Saddle_Ceramic = 716
    Interlox_Saddle_Plastic = 717
    HC_Varipak_B = 900
    Koflo_BPSF_T_316 = 901
    HC_HYPER_B = 902
    HC_Koflo_B = 903
    Ultres_Type_B = 905
    VSP_Hybrid_2 = 906
    VSP_Hybrid_3 = 907
    FLEXIPAC_HC = 87
    FLEXIPAC_HT = 51
    FLEXIPAC_HEY = 60
    Flexipac_HE = 88
    Wire_Gauze = 37 ' BX: the packing the loadings hold to the BX liquid-load limit
    WoodPak_5 = 62
    WoodPak_8 = 61
    Chevron_CMR = 522
    Chevron_CMM = 523
    Chevron_CRP = 524
    Chevron_CRM = 525
    Intalox_UltraN = 864 ' first INTALOX ULTRA size, as the size menu raises it
End Enum
