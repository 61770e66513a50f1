Partial Public Class clsLoadings

    ''' <summary>
    ''' The per-zone record. The files of this class name it udtLoadingData, tLoadingPara,
    ''' clsEloading, LoadingRecord, LoadingInfo, ZoneProperties, PackingVariables and
    ''' cedcef882293eb22a8244e9f89c37f2cc too (Import aliases in QuanoTro.vbproj), and all their
    ''' arrays are this one array (see New). A field kept under two names has one Property
    ''' below pointing the second name at it.
    ''' </summary>
    Public Structure sRecord

        Public c03499a2b0ac69f80a04ac62bb967334e As Boolean
        Public c09d49c4566bb15f05b4c9dfeefcb8a18 As Double
        Public c10bf5a7db18c6f66f5744178bcafa660 As Boolean
        Public c11960c131f614ac1c645bbead2f47bf1 As Double
        Public c137ca54f38d05fd0f5e130fedb53fb10 As Double
        Public c1772084f2cd9797ff5b617c9a7adc51c As Double
        Public c1c5da6f4da8a7c58cb8f882b57b2731c As Boolean
        Public c2134f438d4335a4fcc318fce964d214b As Double
        Public c361726037eba118a72391bb906fe90d0 As Double
        Public c39657667654d34e231dc28f0ea561409 As Boolean
        Public c44c19a0de36b37db2b3aa6c26c55c7ce As Double
        Public c49e0e5d692505f284fba5cbff39d1e51 As Double
        Public c5bc5b50a994c436ae9bbd8daa6aab02a As Double
        Public c606b97d4e9b9eb61b363849a47ee77ce As Double
        Public c7421bb7dfb14b379f911c611faa71848 As Boolean
        Public c7a6cc4c91b8d87ff7cc05ca5090f93a1 As Double
        Public c7c16815e7746c9a93712c0d4a5fb8957 As Short
        Public c82135d58e872bd81f3a11db5f8cab839 As Boolean
        Public c85482930651cc28ccd677998222bcc1d As Boolean
        Public c8872e82d09852c25c60f807c3a50e37d As Short
        Public c887cb43e6b15ebcd550df2af17e34897 As Boolean
        Public c8f8a9c77f073a341ad42ca16bd7bb05e As Double
        Public c975e1fe42bd51322dfbca1b58bcc2dfb As Double
        Public c9e16ecf25769c95ec9943c1a80ad72e7 As Short
        Public c9effa185039c3f7be75a67585d6d6c31 As Double
        Public ca40247663fabe4feadba9fe21b9515e4 As Double
        Public cab2d9db1699de9157e7361314c5c8fd0 As Double
        Public cb1928c33717abe555287f34fd963d763 As Double
        Public cb1ac23d5fb1c82b5866585f81730209f As Boolean
        Public cb6c57a072ac047530a2ff96aa7e87ec2 As Short
        Public cb7e858e94d4f427e9c1575a0d0ccabdf As Boolean
        Public cbaad80b3f9bf7efdd58dd3bf0f55ce1e As Double
        Public cc84b3138b4067b3da37484e34383ecbd As Boolean
        Public ce4a0afc7af3bdbcf11c742c7d46b71a3 As Double
        Public ce59f1f139da581c8c416029366c4e13b As Boolean
        Public ce856cff7958a0918a7520a093a3c497f As Double
        Public cee596eda6a3e71b1af31307b61254205 As Double
        Public cf53d8497a0512c9a563f9950a29de3ea As Double
        Public cf66fc9decac9b50703c287154258a64d As Boolean
        Public cfa27e0990fd5b25bf87c93248e7f2816 As Short
        Public cfb0528f145126e9e61eacd91e70ddc4a As Double
        Public cfd54c45fdc5e34145f03b4420eb86b34 As Short
        Public mbContSurfTen As Boolean
        Public mbDispSurfTen As Boolean
        Public mbIsLiqVolRateOpen As Boolean
        Public mbIsVapVolRateOpen As Boolean
        Public mbLiqViscopen As Boolean
        Public mbSurfTen As Boolean
        Public mbVapViscopen As Boolean
        Public mblnLTemp As Boolean
        Public mblnPres As Boolean
        Public mblnVTemp As Boolean
        Public mdContSurfTenDynCm2 As Double
        Public mdDispSurfTenDynCm2 As Double
        Public mdLiqTemp As Double
        Public mdLiqVisc As Double
        Public mdLiqVolRateM3Hr As Double
        Public mdOilVisc As Double
        Public mdPressure As Double
        Public mdSurfTenDynCm2 As Double
        Public mdVapTemp As Double
        Public mdVapVisc As Double
        Public mdVapVolRateM3Hr As Double
        Public mintLiqVolRateUnits As Short
        Public mstrLineDesc As String
        Public mstrTrayBedNo As String
        Public booAreaDeg As Boolean
        Public booAreaSetF As Boolean
        Public booElliDeg As Boolean
        Public booHmidFixed As Boolean
        Public booIWLiqF As Boolean
        Public booManningF As Boolean
        Public booMinLiqHCF As Boolean
        Public booMinLiqVCF As Boolean
        Public booNoOfLayersF As Boolean
        Public booPackThicknessF As Boolean
        Public booPackingHtF As Boolean
        Public booResTimeF As Boolean
        Public booTwrAreaF As Boolean
        Public booTwrDiaF As Boolean
        Public booVLRateRev As Boolean
        Public booWidthMeas As Boolean
        Public dblEndDeg As Double
        Public dblHmid As Double
        Public dblNoOfLayers As Double
        Public dblPackThickness As Double
        Public dblPackingHt As Double
        Public dblStartDeg As Double
        Public dblTwrArea As Double
        Public dblTwrDia As Double
        Public dblWidth As Double
        Public intAreaCalcType As Short
        Public mblHeightSet As Boolean
        Public mblIsRectangularAreaF As Boolean
        Public mblLiquidLoadSet As Boolean
        Public mblMistEntrained As Boolean
        Public mblMistLoadSet As Boolean
        Public mblPadAngleSet As Boolean
        Public mblPctMistEntrained As Boolean
        Public mblWidthSet As Boolean
        Public mglgEntrainedLiquidLoad As Double
        Public mglgHeight As Double
        Public mglgLength As Double
        Public mglgLiquidLoad As Double
        Public mglgMistEntrained As Double
        Public mglgMistLoad As Double
        Public mglgPadAngle As Double
        Public mglgWidth As Double
        Public mintAreaType As Short
        Public DPTrayMaxMA As Double
        Public DPTrayMinMA As Double
        Public HTCalcF As Boolean
        Public PctDcmFloodDesPA As Double
        Public PctDcmFloodMaxPA As Double
        Public PctDcmFloodMinPA As Double
        Public PctJetFloodDesPA As Double
        Public PctJetFloodMaxPA As Double
        Public PctJetFloodMinPA As Double
        Public dblPackHt As Double
        Public boolCalcButtonPressed As Boolean
        Public boolGasScreen3 As Boolean
        Public boolHoldIterations As Boolean
        Public boolHoleAreaDisable As Boolean
        Public boolOverideDiaFlood As Boolean
        Public boolTrayTypeUser As Boolean
        Public boolValveDisable As Boolean
        Public dblBoilPointF As Double
        Public dblDeratingFactor As Double
        Public dblEquipmentAreaM2 As Double
        Public dblEquipmentDiaM As Double
        Public dblEquipmentLengthM As Double
        Public dblEquipmentVolumeM3 As Double
        Public dblFeedTempF As Double
        Public dblFlowrateGPM As Double
        Public dblGasDynPressureNewton_M2 As Double
        Public dblGasFraction As Double()
        Public dblGasInRateKgHr As Double
        Public dblGasInTempC As Double
        Public dblGasOutRateKgHr As Double
        Public dblGasOutTempC As Double
        Public dblGasQFLimitingCriteria As Double
        Public dblGasQGLimitingCriteria As Double
        Public dblGasQLiqF As Double
        Public dblGasQLiqG As Double
        Public dblGasQLiqOverallLimitingCriteria As Double
        Public dblGasStaPressureNewton_M2 As Double
        Public dblGasVelocityMSec As Double
        Public dblInletMomentum As Double
        Public dblLiqDensityHarmonicAvgKgM3 As Double
        Public dblLiqInRateKgHr As Double
        Public dblLiqInTempC As Double
        Public dblLiqMassFlowrateKgHrSpec As Double
        Public dblLiqOutRateKgHr As Double
        Public dblLiqOutTempC As Double
        Public dblLiqVelocityMSec As Double
        Public dblMaxDeratingAllowed As Double
        Public dblOutletMomentum As Double
        Public dblPctMinLoadVap As Double
        Public dblPressureDropNewton_M2 As Double
        Public dblResidenceTimeSec As Double
        Public dblSeparationEfficiency As Double
        Public dblSurfTensionNm As Double
        Public dblSystemFactor As Double
        Public dblTrayLayoutD As Double
        Public dblTrayLayoutS As Double
        Public dblTrayLayoutT As Double
        Public dblVapCpCv As Double
        Public dblVapMassFlowrateKgHrSpec As Double
        Public dblVapMassFlowrateKgSec As Double
        Public dblVapMolecularWeightKgKgMole As Double
        Public dblVolLiqFlowrateGPMSpec As Double
        Public dblVolLiqFlowrateM3HrSpec As Double
        Public dblVolLiqFlowrateM3Sec As Double
        Public intFractionType As Short()
        Public intGasQLimitingCriteria As Short
        Public intPackingTypeCode As Short
        Public intSortOrder As Short
        Public intTrayOrientation As Short
        Public intTrayTypeCode As Short
        Public isDeratingFactorUser As Boolean
        Public isFeedTempUser As Boolean
        Public isFlowrateGpmUser As Boolean
        Public isGasPropsUser2 As Boolean
        Public isHTDataUser As Boolean
        Public isHTScreen As Boolean
        Public isHoleAreaUser As Boolean
        Public isLiqDensityHarmonicAvgUser As Boolean
        Public isLiqPropScreen3 As Boolean
        Public isMaxDeratingAllowedUser As Boolean
        Public isPackingSizeUser As Boolean
        Public isPackingTypeUser As Boolean
        Public isPctMinLoadVapUser As Boolean
        Public isSystemFactorUser As Boolean
        Public isVapCpCvUser As Boolean
        Public isVapMolecularWeightAndGammaGcD As Boolean
        Public isVapMolecularWeightKgKgMoleUser As Boolean
        Public isVolLiqFlowrateGPMSpec As Boolean
        Public isVolLiqFlowrateM3HrSpec As Boolean
        Public isVolLiqFlowrateM3SecUser As Boolean
        Public isVolLiqLoadUser As Boolean
        Public strComment As String
        Public strDesignName As String
        Public strHTMessage As String
        Public strLiqDensityCalcMessage As String
        Public strSurfTensionCalcMessage As String
        Public CompressibilityFactor As Double
        Public PctLiqHoldup As Double
        Public PctMaxLoadLiq As Double
        Public PctMaxLoadVap As Double
        Public PctMinLoadLiq As Double
        Public SafetyFactor As Double
        Public SupportRingWdtM As Double
        Public bPossibleMax As Boolean
        Public bphiMaxLoadLiq As Boolean
        Public bphiMaxLoadVap As Boolean
        Public bphiMinLoadLiq As Boolean
        Public is401BModel As Boolean
        Public isBilinearModel As Boolean
        Public isHighPerformance As Boolean
        Public isTwoStage As Boolean
        Public bLiqDensF As Boolean
        Public bPreFlashF As Boolean
        Public bSpecGravityContF As Boolean
        Public bSpecGravityDispF As Boolean
        Public bVapDensF As Boolean
        Public dLiqDensKgM3 As Double
        Public dPreFlashLiqDensKgM3 As Double
        Public dSpecGravityCont As Double
        Public dSpecGravityDisp As Double
        Public dVapDensKgM3 As Double
        Public iLiqDensUnitcode As Short
        Public iVapDensUnitcode As Short
        Public intZoneNo As Short
        Public strZoneName As String
        Public QRequiredMMKcalHr As Double
        Public TraySpacingAboveM As Double
        Public TraySpacingM As Double
        Public intQRates As Short
        Public intTrayType As Short
        Public isDesRating As Boolean
        Public isMaxRating As Boolean
        Public isMinRating As Boolean
        Public isTraySpacingF As Boolean
        Public strSavedDesignName As String
        Public GasTempTF As Boolean
        Public GasTempC As Double
        Public GasHumidTF As Boolean
        Public GasOutPressPsiaDP As Double
        Public LiqTempTF As Boolean
        Public LiqTempC As Double
        Public dVapStdRateNM3Hr As Double
        Public bVapStdRateF As Boolean
        Public dVapDryStdRateNM3Hr As Double
        Public bVapDryStdRateF As Boolean
        Public dWaterMassRateKgHr As Double
        Public bWaterMassRateF As Boolean
        Public dInletNozzleDiaM As Double
        Public dOutletNozzleDiaM As Double
        Public intAreaElementCount As Short
        Public bDemisterOverLimit As Boolean
        Public intEffProcessType As Short
        Public strGraphTitle As String
        Public isEffModel As Boolean
        Public dDropDiaMic() As Double
        Public dInletCumWt() As Double

        Public Property c6c836cbf21b91db970e08dbd403f12cd As Boolean
            Get
                Return bPreFlashF
            End Get
            Set(ByVal Value As Boolean)
                bPreFlashF = Value
            End Set
        End Property
        Public Property ce97e92ebd62f5b2ab981e9677d27710d As Boolean
            Get
                Return mbIsVapVolRateOpen
            End Get
            Set(ByVal Value As Boolean)
                mbIsVapVolRateOpen = Value
            End Set
        End Property
        Public Property cef87da2a696a675d5a3ac602fa64162f As Double
            Get
                Return mdVapVolRateM3Hr
            End Get
            Set(ByVal Value As Double)
                mdVapVolRateM3Hr = Value
            End Set
        End Property
        Public Property mglgTowerArea As Double
            Get
                Return dblTwrArea
            End Get
            Set(ByVal Value As Double)
                dblTwrArea = Value
            End Set
        End Property
        Public Property mblTowerAreaSet As Boolean
            Get
                Return booTwrAreaF
            End Get
            Set(ByVal Value As Boolean)
                booTwrAreaF = Value
            End Set
        End Property
        Public Property booPressureF As Boolean
            Get
                Return mblnPres
            End Get
            Set(ByVal Value As Boolean)
                mblnPres = Value
            End Set
        End Property
        Public Property pctMinLoadVap As Double
            Get
                Return dblPctMinLoadVap
            End Get
            Set(ByVal Value As Double)
                dblPctMinLoadVap = Value
            End Set
        End Property
        Public Property isPctMinLoadVapF As Boolean
            Get
                Return isPctMinLoadVapUser
            End Get
            Set(ByVal Value As Boolean)
                isPctMinLoadVapUser = Value
            End Set
        End Property
        Public Property isPctMinLoadLiqF As Boolean
            Get
                Return bphiMinLoadLiq
            End Get
            Set(ByVal Value As Boolean)
                bphiMinLoadLiq = Value
            End Set
        End Property
        Public Property isPctMaxLoadVapF As Boolean
            Get
                Return bphiMaxLoadVap
            End Get
            Set(ByVal Value As Boolean)
                bphiMaxLoadVap = Value
            End Set
        End Property
        Public Property isPctMaxLoadLiqF As Boolean
            Get
                Return bphiMaxLoadLiq
            End Get
            Set(ByVal Value As Boolean)
                bphiMaxLoadLiq = Value
            End Set
        End Property
        Public Property SystemFactor As Double
            Get
                Return dblSystemFactor
            End Get
            Set(ByVal Value As Double)
                dblSystemFactor = Value
            End Set
        End Property
        Public Property isSystemFactorF As Boolean
            Get
                Return isSystemFactorUser
            End Get
            Set(ByVal Value As Boolean)
                isSystemFactorUser = Value
            End Set
        End Property
        Public Property mintSortOrder As Short
            Get
                Return intSortOrder
            End Get
            Set(ByVal Value As Short)
                intSortOrder = Value
            End Set
        End Property
        Public Property mstrZoneName As String
            Get
                Return strZoneName
            End Get
            Set(ByVal Value As String)
                strZoneName = Value
            End Set
        End Property
        Public Property intPackingID As Short
            Get
                Return c8872e82d09852c25c60f807c3a50e37d
            End Get
            Set(ByVal Value As Short)
                c8872e82d09852c25c60f807c3a50e37d = Value
            End Set
        End Property
        Public Property intVarType As Short
            Get
                Return c8872e82d09852c25c60f807c3a50e37d
            End Get
            Set(ByVal Value As Short)
                c8872e82d09852c25c60f807c3a50e37d = Value
            End Set
        End Property
        Public Property intPackID As Short
            Get
                Return c8872e82d09852c25c60f807c3a50e37d
            End Get
            Set(ByVal Value As Short)
                c8872e82d09852c25c60f807c3a50e37d = Value
            End Set
        End Property
        Public Property DiameterM As Double
            Get
                Return dblTwrDia
            End Get
            Set(ByVal Value As Double)
                dblTwrDia = Value
            End Set
        End Property
        Public Property LiqDensityKgM3 As Double
            Get
                Return dLiqDensKgM3
            End Get
            Set(ByVal Value As Double)
                dLiqDensKgM3 = Value
            End Set
        End Property
        Public Property dblLiqDensityKgM3 As Double
            Get
                Return dLiqDensKgM3
            End Get
            Set(ByVal Value As Double)
                dLiqDensKgM3 = Value
            End Set
        End Property
        Public Property isLiqDensityUser As Boolean
            Get
                Return bLiqDensF
            End Get
            Set(ByVal Value As Boolean)
                bLiqDensF = Value
            End Set
        End Property
        Public Property dLiqMassRateKgHr As Double
            Get
                Return c7a6cc4c91b8d87ff7cc05ca5090f93a1
            End Get
            Set(ByVal Value As Double)
                c7a6cc4c91b8d87ff7cc05ca5090f93a1 = Value
            End Set
        End Property
        Public Property dblLiqMassFlowrateKgHr As Double
            Get
                Return c7a6cc4c91b8d87ff7cc05ca5090f93a1
            End Get
            Set(ByVal Value As Double)
                c7a6cc4c91b8d87ff7cc05ca5090f93a1 = Value
            End Set
        End Property
        Public Property bLiqMassRateF As Boolean
            Get
                Return cf66fc9decac9b50703c287154258a64d
            End Get
            Set(ByVal Value As Boolean)
                cf66fc9decac9b50703c287154258a64d = Value
            End Set
        End Property
        Public Property isLiqMassFlowrateKgHrUser As Boolean
            Get
                Return cf66fc9decac9b50703c287154258a64d
            End Get
            Set(ByVal Value As Boolean)
                cf66fc9decac9b50703c287154258a64d = Value
            End Set
        End Property
        Public Property dLiqVolRateM3Hr As Double
            Get
                Return mdLiqVolRateM3Hr
            End Get
            Set(ByVal Value As Double)
                mdLiqVolRateM3Hr = Value
            End Set
        End Property
        Public Property dblVolLiqFlowrateM3Hr As Double
            Get
                Return mdLiqVolRateM3Hr
            End Get
            Set(ByVal Value As Double)
                mdLiqVolRateM3Hr = Value
            End Set
        End Property
        Public Property bLiqVolRateF As Boolean
            Get
                Return mbIsLiqVolRateOpen
            End Get
            Set(ByVal Value As Boolean)
                mbIsLiqVolRateOpen = Value
            End Set
        End Property
        Public Property isVolLiqFlowrateM3HrUser As Boolean
            Get
                Return mbIsLiqVolRateOpen
            End Get
            Set(ByVal Value As Boolean)
                mbIsLiqVolRateOpen = Value
            End Set
        End Property
        Public Property dblVapDensityKgM3 As Double
            Get
                Return dVapDensKgM3
            End Get
            Set(ByVal Value As Double)
                dVapDensKgM3 = Value
            End Set
        End Property
        Public Property isVapDensityUser As Boolean
            Get
                Return bVapDensF
            End Get
            Set(ByVal Value As Boolean)
                bVapDensF = Value
            End Set
        End Property
        Public Property dblVapMassFlowrateKgHr As Double
            Get
                Return c606b97d4e9b9eb61b363849a47ee77ce
            End Get
            Set(ByVal Value As Double)
                c606b97d4e9b9eb61b363849a47ee77ce = Value
            End Set
        End Property
        Public Property isVapMassFlowrateKgHrUser As Boolean
            Get
                Return c887cb43e6b15ebcd550df2af17e34897
            End Get
            Set(ByVal Value As Boolean)
                c887cb43e6b15ebcd550df2af17e34897 = Value
            End Set
        End Property
        Public Property dblTemperatureC As Double
            Get
                Return mdVapTemp
            End Get
            Set(ByVal Value As Double)
                mdVapTemp = Value
            End Set
        End Property
        Public Property isTemperatureUser As Boolean
            Get
                Return mblnVTemp
            End Get
            Set(ByVal Value As Boolean)
                mblnVTemp = Value
            End Set
        End Property
        Public Property dblLiqViscosityCP As Double
            Get
                Return mdLiqVisc
            End Get
            Set(ByVal Value As Double)
                mdLiqVisc = Value
            End Set
        End Property
        Public Property isLiqViscosityCpUser As Boolean
            Get
                Return mbLiqViscopen
            End Get
            Set(ByVal Value As Boolean)
                mbLiqViscopen = Value
            End Set
        End Property
        Public Property dblLiqSurfTensionDynePerCm As Double
            Get
                Return mdSurfTenDynCm2
            End Get
            Set(ByVal Value As Double)
                mdSurfTenDynCm2 = Value
            End Set
        End Property
        Public Property isLiqSurfTensionDynePerCmUser As Boolean
            Get
                Return mbSurfTen
            End Get
            Set(ByVal Value As Boolean)
                mbSurfTen = Value
            End Set
        End Property
        Public Property isSurfTensionUser As Boolean
            Get
                Return mbSurfTen
            End Get
            Set(ByVal Value As Boolean)
                mbSurfTen = Value
            End Set
        End Property
        Public Property dblLiqLoad As Double
            Get
                Return mglgLiquidLoad
            End Get
            Set(ByVal Value As Double)
                mglgLiquidLoad = Value
            End Set
        End Property
        Public Property isLiqLoadUser As Boolean
            Get
                Return mblLiquidLoadSet
            End Get
            Set(ByVal Value As Boolean)
                mblLiquidLoadSet = Value
            End Set
        End Property
        Public Property booLiqLoadF As Boolean
            Get
                Return mblLiquidLoadSet
            End Get
            Set(ByVal Value As Boolean)
                mblLiquidLoadSet = Value
            End Set
        End Property

        Public Sub r_Init()
            ReDim dblGasFraction(19)
            ReDim intFractionType(19)
            ReDim dDropDiaMic(20)
            ReDim dInletCumWt(20)
        End Sub

    End Structure

End Class
