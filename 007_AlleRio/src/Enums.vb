''' <summary>
''' Chevron, grid, CMRC, CDZ and vane-pack devices offered by frmGlobalMenus.intChevDeviceID.
''' No file of the repo gives their codes, so they are numbered in menu order from 1.
''' </summary>
Public Enum DEVICES As Short
    FQB = 1
    DP20_30_40 = 2
    CMWB = 3
    DP14_40_FC = 4
    HCL_10C = 5
    HCL_13 = 6
    HCL_14 = 7
    CP_16N75 = 8
    CP_16N90 = 9
    CT_4 = 10
    CT_10 = 11
    CMS_3 = 12
    CNB_4N = 13
    MC_3_31 = 14
    MC_3_32 = 15
    MC_3_33 = 16
    CPC_1 = 17
    DD_30_1 = 18
    FQB_C = 19
    VNF_1 = 20
    DD_20 = 21
    DD_50 = 22
    DD_29 = 23
    DD_30_2 = 24
    DD_49 = 25
    HCL_35 = 26
    HCL_36 = 27
    HCL_37 = 28
    HCL_56 = 29
    HCL_57 = 30
    HCL_58 = 31
    FG_1 = 32
    FG_2 = 33
    FG_3 = 34
    FG_4 = 35
    FG_5 = 36
    FG_6 = 37
    FG_7 = 38
    FG_8 = 39
    FG_9 = 40
    FG_10 = 41
    FG_17 = 42
    FG_19 = 43
    FG_21 = 44
    FG_24 = 45
    FG_25 = 46
    FG_30 = 47
    FG_31 = 48
    FG_11 = 49
    FGD_25 = 50
    FGD_30 = 51
    FGD_31 = 52
    FGD_35 = 53
    FGD_36 = 54
    FGD_37 = 55
    FGD_40 = 56
    FGD_41 = 57
    FGD_42 = 58
    FGD_43 = 59
    FGD_44 = 60
    FGD_45 = 61
    FGD_48 = 62
    FGD_49 = 63
    HCL_38 = 64
    FG_16 = 65
    FGD_50 = 66
    CMRC_45_30_4 = 67
    CMMC_45_30_5 = 68
    CRPC_45_30_6 = 69
    CRMC_45_30_7 = 70
    CMMC_45_30_9 = 71
    CMMC_45_30_11 = 72
    CMMC_45_30_12 = 73
    CMMC_45_30_13 = 74
    CMMC_45_30_14 = 75
    CMMC_45_30_15 = 76
    CMMC_45_30_17 = 77
    CMMC_45_30_18 = 78
    V_AF_CMRC = 79
    CZ7_45 = 80
    CZ7_60 = 81
    CZ8_45 = 82
    CZ8_60 = 83
    C_AF_CDZ = 84
    A_2000 = 85
    PNA_1 = 86
    CMMC_66M_1_9 = 87
    VNF_3_50 = 88
    VNF_3_70 = 89
End Enum

''' <summary>
''' Packing styles raised by name from frmGlobalMenus (competitor, amine, beta-ring, FM, wire gauze and
''' CMRC lists). Wire_Gauze and Intalox_UltraN take the IDs the program uses for them elsewhere; no file
''' of the repo gives the others, so they are numbered in menu order from 901, above the highest literal
''' packing ID the menus raise (864), so no two packings share an ID.
''' </summary>
Public Enum PACKING As Short
    Flexirings = 901
    Koflo_Rings = 902
    PolyPak_2 = 903
    PolyPak_3 = 904
    Pall_Rings = 905
    HC_High_Capacity = 906
    HC_200 = 907
    HC_350 = 908
    HC_Super_X = 909
    HC_Hyperfil = 910
    IMTP = 911
    HITAF = 912
    Intalox_1T = 913
    Intalox_2T = 914
    Intalox_BX = 915
    IMTP_GNS = 916
    Intalox_N = 917
    Hetex = 918
    HiOakMinVari = 919
    Raschig_Super_Ring = 920
    Nor_Pac = 921
    NOR_PAC_125 = 922
    CMR_Mellapak_Plus_752 = 923
    Raschig_Ring_Ceramic = 924
    Raschig_Ring_Metallic = 925
    Wire_Loop = 926
    Saddle_Plastic = 927
    Saddle_Ceramic = 928
    Interlox_Saddle_Plastic = 929
    HC_Varipak_B = 930
    Koflo_BPSF_T_316 = 931
    HC_HYPER_B = 932
    HC_Koflo_B = 933
    Ultres_Type_B = 934
    VSP_Hybrid_2 = 935
    VSP_Hybrid_3 = 936
    FLEXIPAC_HC = 937
    FLEXIPAC_HT = 938
    FLEXIPAC_HEY = 939
    Flexipac_HE = 940
    Wire_Gauze = 37 ' BX: the packing the loadings hold to the BX liquid-load limit
    WoodPak_5 = 942
    WoodPak_8 = 943
    Chevron_CMR = 944
    Chevron_CMM = 945
    Chevron_CRP = 946
    Chevron_CRM = 947
    Intalox_UltraN = 864 ' first INTALOX ULTRA size, as the size menu raises it
End Enum
