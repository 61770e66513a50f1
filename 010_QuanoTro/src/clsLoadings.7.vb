#Region " Imports"

Imports System.IO
Imports AlleRio47.clsEnums
Imports VelteRio
Imports System.Math
Imports AlleRio47.clsTypes
Imports AlleRio47.clsFileDefinitions
Imports AlleRio47.clsInterfaceDefinitions

#End Region


Partial Public Class clsLoadings


    '-----------------------------------------------------------------------------------
#Region " Units, Labels"

    'The following object contains all the unit conversion routine,
    'multiplication factors, and other unit conversion data.
    'UConv = UnitConverter; stores all unit conversion routines and factors.
    Private m_ucUnitConverter As UConv

#End Region

#Region " Fields "

    'loadings for each heat transfer index
    Private aryLdgs() As LoadingRecord

    'flags: T/F is the loading calculated for the index
    Private m_isGasInRateF() As Boolean
    ''' <summary>
    ''' Each flag array must cover every index passed to it. The getters do not check the index.
    ''' Only the setters of isGasInRateF and isGasInDryRateF ignore a negative index; the others
    ''' throw on it.
    ''' </summary>
    Private m_isGasInDryRateF() As Boolean
    Private m_isGasInVolRateF() As Boolean
    Private m_isGasInDryVolRateF() As Boolean
    Private m_isGasInStdRateF() As Boolean
    Private m_isGasInDryStdRateF() As Boolean
    Private m_isGasOutRateF() As Boolean
    Private m_isLiqOutRateF() As Boolean
    Private m_isLiqInRateF() As Boolean

    ''' <summary>
    ''' These are single values for the whole bed, not per-index arrays. Every setter that writes
    ''' one of them replaces the value for all indexes at once.
    ''' </summary>
    Private VapVolRateInFt3S As Double
    Private VapDensityInLbFt3 As Double
    Private VapMassRateOutKgS As Double
    Private VapDensityOutKgM3 As Double
    Private LiqInRateMassKgS As Double
    Private LiqInDensKgM3 As Double
    Private LiqOutRateMassKgS As Double
    Private LiqOutDensKgM3 As Double
    Private LiqInViscosityCp As Double
    Private LiqOutViscosityCp As Double
    Private HTUCalcM As Double

#End Region

#Region " Tray Triggers: PDrop "

    '-- Chapter 5.0--
    '  Tray: Triggers--

    ''' <summary>
    ''' Maximum Tower Pressure Drop per Tray, included for backward compatibility with KG3.0
    ''' </summary>   
    ''' <value></value>   
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' Measurement Units...: MilliMeters Water (mm H2O), set tray min/max to good column operations value
    ''' </history>
    ''' 
    Public Property DPTrayMax(ByVal intLIndex As Short) As Double
        Get
            Return aryLdgs(intLIndex).DPTrayMaxMA / m_ucUnitConverter.TrayPDropConversionFactor
        End Get
        Set(ByVal Value As Double)
            aryLdgs(intLIndex).DPTrayMaxMA = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the stored value with no unit conversion.
    ''' </summary>
    Public Property DPTrayMaxM(ByVal intLIndex As Short) As Double
        Get
            Return aryLdgs(intLIndex).DPTrayMaxMA
        End Get
        Set(ByVal Value As Double)
            aryLdgs(intLIndex).DPTrayMaxMA = Value
        End Set
    End Property
    ''' <summary>
    ''' Minimum Tower Pressure Drop per Tray, included for backward compatibility with KG3.0.  
    ''' </summary>
    ''' <value></value>   
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' Measurement Units...: MilliMeters Water (mm H2O), set tray min/max to good column operations value
    ''' </history>
    ''' 
    Public Property DPTrayMin(ByVal intLIndex As Short) As Double
        Get
            Return aryLdgs(intLIndex).DPTrayMinMA / m_ucUnitConverter.TrayPDropConversionFactor
        End Get
        Set(ByVal Value As Double)
            aryLdgs(intLIndex).DPTrayMinMA = Value
        End Set
    End Property

    ''' <summary>
    ''' There is no getter. The stored minimum is read through DPTrayMin, which divides it by
    ''' TrayPDropConversionFactor.
    ''' </summary>
    Public WriteOnly Property DPTrayMinM(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            aryLdgs(intLIndex).DPTrayMinMA = Value
        End Set
    End Property

    ''' <summary>  
    ''' TrayPctDcmFloodDesP: Percent Design Flood for Downcomer (Not used OBDEFEN)   
    ''' </summary>
    ''' <value></value> 
    ''' <remarks></remarks>
    ''' <history>
    '''   28 Aug 08
    ''' </history>
    Public Property PctDcmFloodDes(ByVal intLIndex As Short) As Double
        Get
            ' The percent-of-flood values carry no unit conversion and are stored and returned as
            ' given.
            Return aryLdgs(intLIndex).PctDcmFloodDesPA
        End Get
        Set(ByVal Value As Double)
            aryLdgs(intLIndex).PctDcmFloodDesPA = Value
        End Set
    End Property
    ''' <summary>
    ''' Downcomer Percent Design Flood Lower Limit
    ''' </summary>
    ''' <value></value> 
    ''' <remarks></remarks>
    ''' <history>
    '''   28 Aug 08
    ''' </history>
    Public Property PctDcmFloodMin(ByVal intLIndex As Short) As Double
        Get
            Return aryLdgs(intLIndex).PctDcmFloodMinPA
        End Get
        Set(ByVal Value As Double)
            aryLdgs(intLIndex).PctDcmFloodMinPA = Value
        End Set
    End Property

    Public Property PctDcmFloodMax(ByVal intLIndex As Short) As Double
        Get
            Return aryLdgs(intLIndex).PctDcmFloodMaxPA
        End Get
        Set(ByVal Value As Double)
            aryLdgs(intLIndex).PctDcmFloodMaxPA = Value
        End Set
    End Property

    ''' <summary>  
    ''' Jet Flood Parameter; vapor/(liquid rate factor)**.5.  The vapor and liquid 
    ''' rate factors have mulitiplication constants as 1.0 and 22 for SI, and 0.3333
    ''' and 0.1502 for Metric.
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    '''   25 Aug 08
    ''' </history>
    Public Property PctJetFloodDes(ByVal intLIndex As Short) As Double
        Get
            Return aryLdgs(intLIndex).PctJetFloodDesPA
        End Get
        Set(ByVal Value As Double)
            aryLdgs(intLIndex).PctJetFloodDesPA = Value
        End Set
    End Property
    ''' <summary>
    ''' Jet Flood Point Lower Limit
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    '''  1 Oct 08
    ''' </history>
    Public Property PctJetFloodMin(ByVal intLIndex As Short) As Double
        Get
            Return aryLdgs(intLIndex).PctJetFloodMinPA
        End Get
        Set(ByVal Value As Double)
            aryLdgs(intLIndex).PctJetFloodMinPA = Value
        End Set
    End Property

    ''' <summary>
    ''' Jet Flood Point Upper Limit
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    '''  23 Sep 08
    ''' </history>
    Public Property PctJetFloodMax(ByVal intLIndex As Short) As Double
        Get
            Return aryLdgs(intLIndex).PctJetFloodMaxPA
        End Get
        Set(ByVal Value As Double)
            aryLdgs(intLIndex).PctJetFloodMaxPA = Value
        End Set
    End Property

#End Region

#Region " Liquid Loadings "

    ''' <summary>
    ''' Liquid Rate leaving the bottom of a bed for the entire column in Pounds Mass/Hr
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    '''   09 Nov 09
    ''' </history>
    Public Property LiqOutRateLbHr(ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' This getter reads through LiqOutRateKgHr, so it gets the same flag-dependent
            ' scaling.
            Return LiqOutRateKgHr(isMin, isMax) / m_ucUnitConverter.KgHrtoLbHrCFac
        End Get
        Set(ByVal Value As Double)
            ' The rate is written only while the flag at the first tray index is False. Once a
            ' positive rate has been set through LiqOutRateKgHr the flag is True, and this setter
            ' leaves the stored rate alone. It never changes the flag itself. CLng widens the
            ' index to Long, which is then narrowed back to the Short parameter, so an index above
            ' 32767 would raise OverflowException.
            If isLiqOutRateF(CLng(Trays.frstTrayIdx)) = False Then
                LiqOutRateMassKgS = Value * m_ucUnitConverter.KgHrtoLbHrCFac

            End If
        End Set
    End Property

    ''' <summary>
    ''' Liquid Rate leaving the bottom of a bed for the entire column in the selected mass rate units
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    '''   09 Nov 09
    ''' </history>
    Public Property LiqOutRate(ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            Return Me.LiqOutRateKgHr(isMin, isMax) / m_ucUnitConverter.MassRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Writing through LiqOutRateKgHr applies its positive/zero flag rule before the event
            ' is raised, so handlers see the new flag. The display value is multiplied by
            ' MassRateConversionFactor here and divided by it in the getter, so they round-trip.
            ' With a factor of 2, entering 50 stores 100, and reading with the flag off returns
            ' 50.
            Me.LiqOutRateKgHr(isMin, isMax) = Value * m_ucUnitConverter.MassRateConversionFactor
            RaiseEvent UpdateAndCalculate(Columns.notRsrvd)
        End Set
    End Property

    ''' <summary>
    ''' Liquid Rate leaving the bottom of a bed in Kg/Hr
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    '''   06 Aug 08
    ''' </history>
    Public Property LiqOutRateKgHr(ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            '' calculate the liquid loading if flag is on
            If isLiqOutRateF(CLng(Trays.frstTrayIdx)) = True Then
                Return LiqOutRateMassKgS * rtLiqRate(intHTIndexBottom(CLng(Trays.frstTrayIdx)),
                   isMin, isMax)
            Else
                Return LiqOutRateMassKgS
            End If
        End Get
        Set(ByVal Value As Double)
            ' The value is stored before the flag is decided, so even a zero or negative entry
            ' replaces the old rate. Only a value above zero sets the flag True. Zero, negative
            ' numbers and NaN all leave it False, because a comparison with NaN is False.
            LiqOutRateMassKgS = Value
            If Value > 0 Then
                isLiqOutRateF(Trays.frstTrayIdx) = True
            Else
                ''the liquid loading zero 
                ''if the user enters a value then but the flag is on, it 
                ''requests the loading cell from the database
                isLiqOutRateF(Trays.frstTrayIdx) = False
            End If

        End Set
    End Property

    ''' <summary>
    ''' No bound check on the index. A negative or out-of-range index throws here, unlike the two
    ''' gas-in flag setters, which ignore a negative index.
    ''' </summary>
    Public Property isLiqOutRateF(ByVal intHIndex As Short) As Boolean
        Get
            Return m_isLiqOutRateF(intHIndex)
        End Get
        Set(ByVal value As Boolean)

            m_isLiqOutRateF(intHIndex) = value

        End Set
    End Property


    ''' <summary>
    ''' Liquid Rate Entering the top of the bed measured in lb/hr 
    ''' Raised in SDSI from the legacy systems Lb/hr to Kg/hr
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    '''   09 Nov 09
    ''' </history>
    Public Property LiqInRate(ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            Return LiqInRateKgHr(isMin, isMax) / m_ucUnitConverter.MassRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' The setter of LiqInRateKgHr does not use isMin or isMax, so the arguments passed
            ' here do not change what is stored.
            LiqInRateKgHr(False, False) = Value * m_ucUnitConverter.MassRateConversionFactor
            RaiseEvent UpdateAndCalculate(Columns.notRsrvd)

        End Set
    End Property

    ''' <summary>
    ''' Liquid Rate Entering the Top of the bed in lb/hr 
    ''' </summary>   
    ''' <remarks></remarks>
    Public Property LiqInRateLbHr(ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            Return LiqInRateKgHr(isMin, isMax) / m_ucUnitConverter.KgHrtoLbHrCFac
        End Get
        Set(ByVal Value As Double)
            ' Same rule as LiqOutRateLbHr: this setter writes only while the first-tray flag is
            ' False, and never changes the flag.
            If isLiqInRateF(CLng(Trays.frstTrayIdx)) = False Then
                LiqInRateMassKgS = Value * m_ucUnitConverter.KgHrtoLbHrCFac
            End If
        End Set
    End Property

    ''' <summary>
    ''' Liquid Rate Entering the Top of the Bed in Kg/hr
    ''' </summary>   
    ''' <remarks></remarks>
    Public Property LiqInRateKgHr(ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            '' calculate the liquid loading if flag is on
            If isLiqInRateF(CLng(Trays.frstTrayIdx)) = True Then
                ' Liquid enters at the top, so the scaling factor is taken at intHTIndexTop rather
                ' than at the bottom index used for the leaving liquid.
                Return LiqInRateMassKgS * rtLiqRate(intHTIndexTop(CLng(Trays.frstTrayIdx)),
                   isMin, isMax)
            Else
                Return LiqInRateMassKgS

            End If
        End Get
        Set(ByVal Value As Double)
            ' Same order and rule as LiqOutRateKgHr: store first, then set the flag True only when
            ' the value is above zero.
            LiqInRateMassKgS = Value
            If Value > 0 Then
                isLiqInRateF(CLng(Trays.frstTrayIdx)) = True
            Else
                ''the liquid loading zero 
                ''if the user enters a value then but the flag is on, it 
                ''requests the loading cell from the database
                isLiqInRateF(CLng(Trays.frstTrayIdx)) = False
            End If

        End Set
    End Property


    'isLiqInRateF : T/F is liquid load calculated for the Bed
    Public Property isLiqInRateF(ByVal intHIndex As Short) As Boolean
        Get
            Return m_isLiqInRateF(intHIndex)
        End Get
        Set(ByVal value As Boolean)
            m_isLiqInRateF(intHIndex) = value

        End Set
    End Property

#End Region

#Region " Vapor Loadings "

    '-- Chapter 7.0--' VAPOR LOADINGS -----------------------------------------

    'This should not be confused with the vapor state loading.  Is it the
    'loading variables in the database with the phyical state of vapor loading
    ' refer to 3.5.8.3.1 for the database variables and the variables name
    ''' <summary>
    ''' Vapor Volume Rate Entering the Bottom of the Bed in Ft3/s
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    '''   25 Sep 09
    ''' </history>
    Public Property GasInVolRateFt3S() As Double
        Get
            Return VapVolRateInFt3S
        End Get
        Set(ByVal Value As Double)
            VapVolRateInFt3S = Value
        End Set
    End Property

    Public Property GasInDensLbFt3() As Double
        Get
            Return VapDensityInLbFt3
        End Get
        Set(ByVal Value As Double)
            VapDensityInLbFt3 = Value
        End Set
    End Property

    ''' <summary>Vapor Density Leaving the Top of the Bed in Kg/M3</summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' 27 Aug 09    Replaces VaporVelOutFtS
    ''' </history>
    Public ReadOnly Property GasOutDensKgM3() As Double
        Get
            ' Read-only. In this file the value is written only through the GasOutDensLbFt3
            ' setter.
            Return VapDensityOutKgM3
        End Get
    End Property

    Public ReadOnly Property GasOutDens() As Double
        Get
            ' Display units are the stored kg/m3 divided by VapDensityConversionFactor. With a
            ' factor of 2, a stored 4 shows as 2.
            Return VapDensityOutKgM3 / m_ucUnitConverter.VapDensityConversionFactor
        End Get
    End Property

    ''' <summary>Vapor Density Leaving the Top of the Bed in Lb/Ft3</summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' 31 Aug 09    Replaces VaporDensityOutLbFt3
    ''' </history>
    Public Property GasOutDensLbFt3() As Double
        Get
            ' The density is kept in kg/m3. The getter divides by KgM3toLbFt3CFac and the setter
            ' multiplies by it, so a value set here reads back the same, apart from floating-point
            ' rounding.
            Return VapDensityOutKgM3 / m_ucUnitConverter.KgM3toLbFt3CFac
        End Get
        Set(ByVal Value As Double)
            VapDensityOutKgM3 = Value * m_ucUnitConverter.KgM3toLbFt3CFac
        End Set
    End Property

    ''' <summary>
    ''' Gas Short On Vapor Loading, the Low Density ( Mist ) or High Vapor Velocity
    ''' Orifice Regime</summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' 27 Aug 09    Does not have "F" suffix because it never existed in the 
    '''              legacy systems.  
    ''' </history>
    Public Property isGasInRateF(ByVal intHIndex As Short) As Boolean
        Get
            Return m_isGasInRateF(intHIndex)
        End Get
        Set(ByVal value As Boolean)
            ' A negative index is dropped silently, but the getter would still throw for the same
            ' index.
            If intHIndex >= 0 Then
                m_isGasInRateF(intHIndex) = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gas Short On Vapor Loading, the Low Density ( Mist ) or High Vapor Velocity
    ''' Orifice Regime</summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' 27 Aug 09    Does not have "F" suffix because it never existed in the 
    '''              legacy systems.  
    ''' </history>
    Public Property isGasInDryRateF(ByVal intHIndex As Short) As Boolean
        Get
            Return m_isGasInDryRateF(intHIndex)
        End Get
        Set(ByVal value As Boolean)

            ' A negative index is dropped silently, as in isGasInRateF.
            If intHIndex >= 0 Then
                m_isGasInDryRateF(intHIndex) = value
            End If
        End Set
    End Property

    'isGasInVolRateF : T/F is vapor loading computed Vap Velocity that enters the bed
    ''' <summary>
    ''' Vapor Vol Rate Entering the Top of the Bed
    ''' Raised in SDSI from the legacy areas of Ft3/s to M3/s
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' 27 Aug 09    Added t/f calculated inforamtion. 
    ''' </history>
    Public Property isGasInVolRateF(ByVal intHIndex As Short) As Boolean
        Get
            Return m_isGasInVolRateF(intHIndex)
        End Get
        Set(ByVal value As Boolean)

            m_isGasInVolRateF(intHIndex) = value

        End Set
    End Property

    ''' <summary>
    ''' Gas Short On Vapor Loading, the Low Density ( Mist ) or High Vapor Velocity
    ''' Orifice Regime</summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' 29 Sep 09    Does not have "F" suffix because it never existed in the 
    '''              legacy systems.  
    ''' </history>
    Public Property isGasInDryVolRateF(ByVal intHIndex As Short) As Boolean
        Get
            Return m_isGasInDryVolRateF(intHIndex)
        End Get
        Set(ByVal value As Boolean)
            m_isGasInDryVolRateF(intHIndex) = value
        End Set
    End Property


    ''' <summary>
    ''' Short On Vapor Loading, Velocity Entering, the High Density Mist
    ''' Orifice Regime
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' 26 Aug 09    Does not have "F" suffix because it never existed in the 
    '''              legacy systems.  
    ''' </history>
    Public Property isGasInStdRateF(ByVal intHIndex As Short) As Boolean
        Get
            Return m_isGasInStdRateF(intHIndex)
        End Get
        Set(ByVal value As Boolean)

            m_isGasInStdRateF(intHIndex) = value

        End Set
    End Property

    ''' <summary>
    ''' Short On Vapor Velocity Flag, Flag used in Higher Density Mist ( Short on Vapor )
    ''' Orifice Regime.  Short on Vapor velocity flag tag "CVV" is used primarly used 
    ''' in pre 205 A Premetric obdefen calculations.  This legacy variable has been 
    ''' continually passed forward to the present day.  The database column name does 
    ''' not have a leading "F".  
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' 29 Sep 09    Does not have "F" suffix because it never existed in the 
    '''              legacy systems.  
    ''' </history>
    Public Property isGasInDryStdRateF(ByVal intHIndex As Short) As Boolean
        Get
            Return m_isGasInDryStdRateF(intHIndex)
        End Get
        Set(ByVal value As Boolean)
            m_isGasInDryStdRateF(intHIndex) = value
        End Set
    End Property


    Public Property GasOutRate(ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            Return GasOutRateKgHr(isMin, isMax) / m_ucUnitConverter.MassRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Goes through GasOutRateKgHr so that its flag rule applies before UpdateAndCalculate
            ' is raised.
            GasOutRateKgHr(isMin, isMax) = Value * m_ucUnitConverter.MassRateConversionFactor
            RaiseEvent UpdateAndCalculate(Columns.notRsrvd)
        End Set
    End Property

    ''' <summary>
    ''' Vapor Mass Rate Leaving the Top of the Bed in Pounds Mass/hr
    ''' </summary>   
    Public Property GasOutRateLbHr(ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            Return GasOutRateKgHr(isMin, isMax) / m_ucUnitConverter.KgHrtoLbHrCFac
        End Get
        Set(ByVal Value As Double)
            ' Written only while the first-tray flag is False, so a rate set through
            ' GasOutRateKgHr is kept. This setter does not change the flag.
            If isGasOutRateF(CLng(Trays.frstTrayIdx)) = False Then
                VapMassRateOutKgS = Value * m_ucUnitConverter.KgHrtoLbHrCFac
            End If
        End Set
    End Property


    ''' <summary>
    ''' Vapor Mass Rate Leaving the Top of the Bed in Kg/Hr
    ''' </summary>   
    Public Property GasOutRateKgHr(ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ''calculates the vapor loading if flag is true
            If isGasOutRateF(CLng(Trays.frstTrayIdx)) = True Then
                ' The leaving gas is scaled at the top index with rtVapRate. When the flag is
                ' False, the stored rate is returned as is.
                Return VapMassRateOutKgS * rtVapRate(intHTIndexTop(CLng(Trays.frstTrayIdx)),
                   isMin, isMax)

            Else
                Return VapMassRateOutKgS

            End If
        End Get
        Set(ByVal Value As Double)
            VapMassRateOutKgS = Value
            'set the flag to indicate the value is from the input screens or KG3.0 input file
            If Value > 0 Then
                isGasOutRateF(CLng(Trays.frstTrayIdx)) = True
            Else
                'the vapor loading zero 
                'if the user enters a value then but the flag is on, it 
                'requests the loading cell from the database
                isGasOutRateF(CLng(Trays.frstTrayIdx)) = False
            End If

        End Set
    End Property


    ''' <summary>
    ''' The units cancel to a volume per second: lb/hr ÷ lb/ft3 gives ft3/hr, and dividing by 3600
    ''' gives ft3/s. For example, 36000 lb/hr at 0.1 lb/ft3 is 360000 ft3/hr, which is 100 ft3/s.
    ''' The rate is always read with isMin and isMax False. A zero density gives Infinity, or NaN
    ''' when the rate is also zero, because Double division does not throw.
    ''' </summary>
    Public ReadOnly Property GasOutVolRateFt3S() As Double
        Get
            'Read only variables has calulations based on 
            'accurate flow rates and densities
            'These are good values
            Return GasOutRateLbHr(False, False) / GasOutDensLbFt3 / 3600
        End Get
    End Property
    ''' <summary>
    ''' Vapor Rate Leaving the Top of the Bed Material Balance
    ''' </summary>   
    Public Property isGasOutRateF(ByVal intHIndex As Short) As Boolean

        Get
            Return m_isGasOutRateF(intHIndex)
        End Get
        Set(ByVal value As Boolean)

            m_isGasOutRateF(intHIndex) = value

        End Set
    End Property

#End Region

#Region " Temperature, Pressure, Density Loadings "

    ''' <summary>Liquid temperature leaving the bottom of a bed in Fahrenheit</summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' [SRSI]     09 Nov 09  Code Reformatted.  Aligned as part of the awarded SRSI design. 
    '''                       Ranges are taken from names consistant with ASME Nomentclature 
    '''                       as much as possible.
    ''' </history>
    ''' 
    Public Property LiqOutTempF() As Double
        Get
            Return Me.LiqTemperatureF(intHTIndexBottom(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)

            ' Writes only when no liquid-out temperature has been entered (isLiqOutTempF False),
            ' so an entered value is never overwritten. The Fahrenheit value is converted to
            ' Celsius before storing, for example 212 F becomes (212 - 32) / 1.8 = 100 C. LiqTempC
            ' is written directly, so the entered flag is not changed and no event is raised.
            If isLiqOutTempF = False Then
                aryLdgs(intHTIndexBottom(CLng(Trays.frstTrayIdx))).LiqTempC = (Value - 32) / 1.8
            End If
        End Set
    End Property

    ''' <summary>Liquid Temperaturre out of a Bed in Celsius</summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' [SRSI]    27 Aug 09 Use 'getter' and 'setter' partial propertys to transition
    '''                     the underlying database to the RAEDME "C" scale and the 
    '''                     actual piece of data returned. 
    ''' </history>
    ''' 
    Public Property LiqOutTempC() As Double
        Get
            Return Me.LiqTemperatureC(intHTIndexBottom(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            Me.LiqTemperatureC(intHTIndexBottom(CLng(Trays.frstTrayIdx))) = Value
        End Set
    End Property


    ''' <summary>Liquid Temperaturre out of a Bed</summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' [SRSI]    27 Aug 09 Use 'getter' and 'setter' partial propertys to transition
    '''                     the underlying database to the RAEDME "C" scale and the 
    '''                     actual piece of data returned. 
    ''' </history>
    ''' 
    Public Property LiqOutTemp() As Double
        Get
            Return Me.LiqTemperature(intHTIndexBottom(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            ' A display value of exactly 0 is taken as "clear the entry". The entered flag is set
            ' False and UpdateAndCalculate is raised, while the stored temperature is left as it
            ' was. Any other value goes through LiqTemperature. A temperature of 0 in the display
            ' units therefore cannot be stored through this setter.
            If Value = 0 Then
                aryLdgs(intHTIndexBottom(CLng(Trays.frstTrayIdx))).LiqTempTF = False

                RaiseEvent UpdateAndCalculate(Columns.notRsrvd)
            Else
                Me.LiqTemperature(intHTIndexBottom(CLng(Trays.frstTrayIdx))) = Value
            End If

        End Set
    End Property

    ''' <summary>
    ''' Liquid Phase Exit Stream Mass Density; based upon the leaving stream temperature, 
    ''' molar fractions for each of the leaving streams and the heat of mixing calculation 
    ''' enhance by 2007 article on mixing ( hydrocarbon processing).
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    '''   27 Aug 08
    ''' </history>
    Public ReadOnly Property LiqOutDens() As Double
        Get
            Return LiqOutDensLbFt3 * m_ucUnitConverter.KgM3toLbFt3CFac / m_ucUnitConverter.LiqDensityConversionFactor
        End Get
    End Property

    Public Property LiqOutDensLbFt3() As Double
        Get
            Return LiqOutDensKgM3
        End Get
        Set(ByVal Value As Double)
            LiqOutDensKgM3 = Value
        End Set
    End Property

    ''' <summary>
    ''' Flag used in the CRITIC and KTOWER trays calculation to set if the input 
    ''' temperature of the liquid loading is the the molten salt temperature.  Used in 
    ''' the preproccessing to determine if an iteration is needed to find the leaving 
    ''' temperature of the liquid loading based on the leaving vapor temperature.  
    ''' NOT UPDATED WITH EVENT FLAGS SINCE IT CONTAINS ONLY A SINGLE COLUMN
    ''' </summary>
    ''' <remarks>NOT UPDATED WITH EVENT FLAG</remarks>
    Public ReadOnly Property isLiqOutTempF() As Boolean
        Get
            ' Reads the entered flag at the bottom index, the same record the LiqOutTemp*
            ' properties write. LiqOutTempF uses it to decide whether to write.
            Return isLiqTemperatureF(intHTIndexBottom(CLng(Trays.frstTrayIdx)))
        End Get

    End Property


    Public Property LiqOutViscCp() As Double
        Get
            Return LiqOutViscosityCp
        End Get
        Set(ByVal Value As Double)
            LiqOutViscosityCp = Value
        End Set
    End Property


    Public Property LiqInViscCp() As Double
        Get
            Return LiqInViscosityCp
        End Get
        Set(ByVal Value As Double)
            LiqInViscosityCp = Value
        End Set
    End Property

    ''' <summary>
    ''' Mass Density of Liquid Entering the Top of the Bed
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' [SRSI]    17 Sep 09 Overrides Legacy behavior
    ''' </history>
    Public ReadOnly Property LiqInDens() As Double
        Get
            Return LiqInDensLbFt3 * m_ucUnitConverter.KgM3toLbFt3CFac / m_ucUnitConverter.LiqDensityConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Mass Density of Liquid Entering the Top of the Bed in Pounds/Foot3
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history> 
    ''' [SRSI]    27 Aug 09 Use 'getter' and 'setter' partial properties to transition
    '''                      the underlying database to the RAEDME "English" scale and the 
    '''                      actual piece of data returned. 
    ''' </history>
    ''' 
    Public Property LiqInDensLbFt3() As Double
        Get
            Return LiqInDensKgM3
        End Get
        Set(ByVal Value As Double)
            LiqInDensKgM3 = Value

        End Set
    End Property

    ''' <summary>
    ''' Temperature of the Liquid Entering the Top of the Bed in Fahrenheit.  
    ''' Enters on the distributor above.  
    ''' 
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' [SRSI]    27 Aug 09 Suffix "F" (Fahrenheit) added to the Partial Property Variable          
    ''' [SRSI]    09 Nov 09 Aligned with design for Software Requirements Systems Interface
    '''                     RADME = "English" scale
    ''' </history>
    ''' 
    Public Property LiqInTempF() As Double
        Get
            Return LiqTemperatureF(intHTIndexTop(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            ' Same guard as LiqOutTempF, at the top index. For example, 68 F is stored as (68 -
            ' 32) / 1.8 = 20 C, and only while no temperature has been entered.
            If isLiqInTempF = False Then
                aryLdgs(intHTIndexTop(CLng(Trays.frstTrayIdx))).LiqTempC = (Value - 32) / 1.8
            End If
        End Set
    End Property

    ''' <summary>Liquid Temperaturre Entering the Top of the Bed in C</summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' 09 Nov 09 Aligned with Design for Software Requirement Systems Interface
    '''                     RADME = True 
    ''' </history>
    Public Property LiqInTempC() As Double
        Get
            Return LiqTemperatureC(intHTIndexTop(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            LiqTemperatureC(intHTIndexTop(CLng(Trays.frstTrayIdx))) = Value
        End Set
    End Property

    Public Property LiqInTemp() As Double
        Get
            Return LiqTemperature(intHTIndexTop(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            ' Same zero rule as LiqOutTemp, at the top index: 0 clears the entered flag and raises
            ' the event, and the stored temperature is left unchanged.
            If Value = 0 Then
                aryLdgs(intHTIndexTop(CLng(Trays.frstTrayIdx))).LiqTempTF = False
                RaiseEvent UpdateAndCalculate(Columns.notRsrvd)

            Else
                Me.LiqTemperature(intHTIndexTop(CLng(Trays.frstTrayIdx))) = Value
            End If

        End Set
    End Property

    ''' <summary>
    ''' Flag used in the CRITIC and KTOWER trays calculation to set if the input 
    ''' temperature of the liquid loading is the the molten salt temperature.  Used in 
    ''' the preproccessing to determine if an iteration is needed to find the leaving 
    ''' temperature of the liquid loading based on the leaving vapor temperature.  
    ''' NOT UPDATED WITH EVENT FLAG
    ''' </summary>
    ''' <remarks>NOT UPDATED WITH EVENT FLAGS</remarks>
    Public ReadOnly Property isLiqInTempF() As Boolean
        Get
            Return isLiqTemperatureF(intHTIndexTop(CLng(Trays.frstTrayIdx)))
        End Get
    End Property


#End Region

#Region " LayerDensity "

    ''' <summary>
    ''' Vapor Temperature Entering the Bottom of the Bed
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' 09 Nov 09 Aligned with Design for Software Requirement Systems Interface
    '''                     RADME "C" scale = True 
    ''' </history>
    ''' 
    Public Property TempGasIn() As Double
        Get
            Return VapTemperature(intHTIndexBottom(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            ' Unlike TempGasOut, this setter has no zero rule, so a 0 is passed straight to
            ' VapTemperature.
            VapTemperature(intHTIndexBottom(CLng(Trays.frstTrayIdx))) = Value
        End Set
    End Property

    ''' <summary>
    ''' Vapor Temperature Entering the Bottom of the Bed in Fahrenheit
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' [SRSI]    27 Aug 09 Suffix "F" (Fahrenheit) added to the Partial Property Variable          
    ''' [SRSI]    27 Aug 09 Use 'getter' and 'setter' partial propertys to transition
    '''                     the underlying database to the RAEDME "C" scale and the 
    '''                     actual piece of data returned. 
    ''' </history>
    ''' 
    Public Property TempGasInF() As Double
        Get
            Return VapTemperatureF(intHTIndexBottom(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            VapTemperatureF(intHTIndexBottom(CLng(Trays.frstTrayIdx))) = Value
        End Set
    End Property

    ''' <summary>
    ''' Vapor Temperature Entering the Bottom of the Bed in Kelvin
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' [SRSI]    27 Aug 09 Suffix "K" (Kelvin) added to the Partial Property Variable          
    ''' </history>
    ''' 
    Public Property TempGasInK() As Double
        Get
            Return VapTemperatureK(intHTIndexBottom(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            VapTemperatureK(intHTIndexBottom(CLng(Trays.frstTrayIdx))) = Value

        End Set
    End Property

    ''' <summary>
    ''' Vapor Temperature Entering the Bottom of the Bed in Celsius
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' [SRSI]    27 Aug 09 Suffix "C" (Celsius) added to the Partial Property Variable          
    ''' </history>
    ''' 
    Public Property TempGasInC() As Double
        Get
            Return VapTemperatureC(intHTIndexBottom(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            VapTemperatureC(intHTIndexBottom(CLng(Trays.frstTrayIdx))) = Value

        End Set
    End Property

    ''' <summary>
    ''' Flag used in the CRITIC and KTOWER trays calculation to set if the input 
    ''' temperature of the vapor loading entering the bed is entered.  Used in 
    ''' the preproccessing to determine if an iteration is needed to find the leaving 
    ''' temperature of the liquid loading based on the leaving vapor temperature.  
    ''' NOT UPDATED WITH EVENT FLAG
    ''' </summary>
    ''' <remarks>NOT UPDATED WITH EVENT FLAG</remarks>
    Public ReadOnly Property isTempGasInF() As Boolean
        Get
            ' Reads GasTempTF straight from the record at the bottom index. TempGasOut and
            ' isTempGasOutF use the same field at the top index.
            Return aryLdgs(intHTIndexBottom(CLng(Trays.frstTrayIdx))).GasTempTF
        End Get

    End Property

    Public Property TempGasOut() As Double
        Get
            Return VapTemperature(intHTIndexTop(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            ' A display value of 0 clears GasTempTF at the top index and raises UpdateAndCalculate
            ' without touching the stored temperature. Any other value goes through
            ' VapTemperature.
            If Value = 0 Then
                aryLdgs(intHTIndexTop(CLng(Trays.frstTrayIdx))).GasTempTF = False

                RaiseEvent UpdateAndCalculate(Columns.notRsrvd)
            Else
                Me.VapTemperature(intHTIndexTop(CLng(Trays.frstTrayIdx))) = Value
            End If
        End Set
    End Property

    'TempGasOutC : Vapor Temperature Leaving top of Bed in C
    Public Property TempGasOutC() As Double
        Get
            Return VapTemperatureC(intHTIndexTop(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            VapTemperatureC(intHTIndexTop(CLng(Trays.frstTrayIdx))) = Value
        End Set
    End Property

    ''' <summary>
    ''' Vapor Temperature Leaving the Top of the Bed Bed 
    ''' ( does not enter the top of the tray above) in Fahreneheit. We interface 
    ''' TF = (TC*1.8 + 32), SECTNO = TOPTRAY, property TEMP_GAOUT.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ''' <history>
    '''   Aug 09 Replaces TEMP_GAOUT (F)
    ''' </history>
    ''' 
    Public Property TempGasOutF() As Double
        Get
            Return VapTemperatureF(intHTIndexTop(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            ' Writes only while no gas-out temperature is entered, converting F to C. For example,
            ' 32 F is stored as 0 C. GasTempC is written directly, so GasTempTF stays as it was.
            If isTempGasOutF = False Then
                aryLdgs(intHTIndexTop(CLng(Trays.frstTrayIdx))).GasTempC = (Value - 32) / 1.8
            End If
        End Set
    End Property

    ''' <summary>
    ''' Flag used in the CRITIC and KTOWER trays calculation to set if the input 
    ''' temperature of the vapor loading is greater than the molten salt temperature.  
    ''' Used in the preproccessing to determine if an iteration is needed to find the 
    ''' leaving temperature of the liquid loading based on the leaving vapor temperature.  
    ''' </summary>
    ''' <remarks>NOT UPDATED WITH EVENT FLAG</remarks>
    Public ReadOnly Property isTempGasOutF() As Boolean
        Get
            Return aryLdgs(intHTIndexTop(CLng(Trays.frstTrayIdx))).GasTempTF
        End Get
    End Property


    Public Property HumidityGasIn() As Double
        Get
            ' Gas enters at the bottom, so the humidity is read at the bottom index with
            ' HTEnums.l1top as the second argument.
            Return Humidity(intHTIndexBottom(CLng(Trays.frstTrayIdx)), HTEnums.l1top)
        End Get
        Set(ByVal Value As Double)
            Humidity(intHTIndexBottom(CLng(Trays.frstTrayIdx)), HTEnums.l1top) = Value
        End Set
    End Property
    ''' <summary>
    ''' Write-only, and it goes through HumiditySet rather than the Humidity indexer that
    ''' HumidityGasIn uses.
    ''' </summary>
    Public WriteOnly Property SetHumidityGasIn() As Double
        Set(ByVal Value As Double)
            HumiditySet(intHTIndexBottom(CLng(Trays.frstTrayIdx))) = Value
        End Set
    End Property
    ''' <summary>
    ''' Flag used in the CRITIC and KTOWER trays calculation to set if the input 
    ''' humidity of the vapor loading is from a circuit module and the not manually 
    ''' entered value.
    ''' NOT UPDATED WITH EVENT FLAG
    ''' </summary>
    ''' <remarks>NOT UPDATED WITH EVENT FLAG</remarks>
    Public ReadOnly Property isHumidityGasInF() As Boolean
        Get
            Return aryLdgs(intHTIndexBottom(CLng(Trays.frstTrayIdx))).GasHumidTF
        End Get
    End Property

#End Region

#Region " Gas Inlet Pressures "

    ''' <summary>
    ''' Absolute Gas Pressure at the bottom of the bed above the tray L1
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' [SRSI]     09 Nov 09  Code Reformatted.  Aligned as part of the awarded SRSI design. 
    '''                       The values are always absolute pressure. Ranges are
    '''                       taken from names consistant with ASME Nomentclature 
    '''                       as much as possible.
    ''' </history>
    ''' 
    Public Property GasInPress() As Double
        Get
            ' Gas inlet pressure is held at the bottom index, and the outlet pressure at the top
            ' index.
            Return Me.Pressure(intHTIndexBottom(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            Me.Pressure(intHTIndexBottom(CLng(Trays.frstTrayIdx))) = Value
        End Set
    End Property

    ''' <summary>
    ''' Absolute Gas Pressure at the bottom of the bed above the tray L1
    ''' in Pounds/inch2
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' [SRSI]     09 Nov 09  Code Reformatted.  Aligned as part of the awarded SRSI design. 
    '''                       The values are always absolute pressure. Ranges are
    '''                       taken from names consistant with ASME Nomentclature 
    '''                       as much as possible.
    ''' </history>
    Public ReadOnly Property GasInPressPsia() As Double
        Get
            ''The Leading Interface has the Variable Set as "Psia"
            Return PressurePsia(intHTIndexBottom(CLng(Trays.frstTrayIdx)))
        End Get
    End Property

    ''' <summary>
    ''' Absolute Gas Pressure at the bottom of the bed above the tray L1
    ''' in KiloPascal (kpa)
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' [SRSI]     09 Nov 09  Code Reformatted.  Aligned as part of the awarded SRSI design. 
    '''                       The values are always absolute pressure. Ranges are
    '''                       taken from names consistant with ASME Nomentclature 
    '''                       as much as possible.
    ''' </history>
    ''' 
    Public Property GasInPressKPa() As Double
        Get
            ' The setter converts kPa to psia before storing, because the stored pressure is in
            ' psia. For example, 101.325 kPa × 0.1450376808 gives about 14.696 psia. The getter
            ' reads back through PressureKPa.
            Return PressureKPa(intHTIndexBottom(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            ''Database is to be manipulated in Psia
            PressurePsia(intHTIndexBottom(CLng(Trays.frstTrayIdx))) = Value * 0.1450376808
        End Set
    End Property

    ''' <summary>
    ''' Absolute Gas Pressure at the top of the bed
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' [SRSI]     09 Nov 09  Code Reformatted.  Aligned as part of the awarded SRSI design. 
    '''                       The values are always absolute pressure. Ranges are
    '''                       taken from names consistant with ASME Nomentclature 
    '''                       as much as possible.
    ''' </history>
    ''' 
    Public Property GasOutPress() As Double
        Get
            Return Me.Pressure(intHTIndexTop(CLng(Trays.frstTrayIdx)))
        End Get
        Set(ByVal Value As Double)
            Me.Pressure(intHTIndexTop(CLng(Trays.frstTrayIdx))) = Value
        End Set
    End Property

    ''' <summary>
    ''' Absolute Gas Pressure at the top of the bed
    ''' in Pounds/inch2
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    ''' [SRSI]     09 Nov 09  Code Reformatted.  Aligned as part of the awarded SRSI design. 
    '''                       The values are always absolute pressure. Ranges are
    '''                       taken from names consistant with ASME Nomentclature 
    '''                       as much as possible.
    ''' </history>
    Public Property GasOutPressPsia() As Double
        Get
            ''The Leading Interface has the Variable Set as "Psia"
            Return aryLdgs(intHTIndexTop(CLng(Trays.frstTrayIdx))).GasOutPressPsiaDP
        End Get
        Set(ByVal Value As Double)
            Me.PressurePsia(intHTIndexTop(CLng(Trays.frstTrayIdx))) = Value
        End Set
    End Property

#End Region

#Region " Height Measures "

    ''' <summary>
    ''' Calculated Height of Transfer Unit (HTU), added for debugging and engineering 
    ''' applications.  The KG137 value can be entered by the user is a non-Zero number 
    ''' is entered.  If it has a value of zero (default) then HTUCalc method is executed
    ''' </summary>
    ''' <value></value>   
    ''' <remarks></remarks>
    ''' <history>
    '''   03 Oct 08
    ''' </history>
    Public Property HTUCalcFt() As Double
        Get
            ' The HTU is kept in metres. The Ft getter divides by MtoFtCFac and the setter
            ' multiplies by it, so they round-trip. HTUCalc gives the same metres divided by
            ' HeightConversionFactor.
            Return HTUCalcM / m_ucUnitConverter.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            HTUCalcM = Value * m_ucUnitConverter.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property HTUCalc() As Double
        Get
            Return HTUCalcM / m_ucUnitConverter.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Gets/Sets the HTU when value is entered by the user
    ''' </summary>   
    ''' <remarks></remarks>
    Public Property HTUGasUserFt(ByVal intLIndex As Short) As Double
        Get
            ' Writing through HTUGasUserM applies its user-entered flag rule, but unlike
            ' HTUGasUser no event is raised.
            Return HTUGasUserM(intLIndex) / m_ucUnitConverter.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            HTUGasUserM(intLIndex) = Value * m_ucUnitConverter.MtoFtCFac
        End Set
    End Property
    ''' <summary>
    ''' Gets/Sets the HTU when value is entered by the user
    ''' </summary>   
    ''' <remarks></remarks>
    Public Property HTUGasUser(ByVal intLIndex As Short) As Double
        Get
            Return HTUGasUserM(intLIndex) / m_ucUnitConverter.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' The display value is multiplied by HeightConversionFactor and then flagged by
            ' HTUGasUserM before the event is raised. With a factor of 0.5, entering 4 stores 2,
            ' and reading returns 4.
            HTUGasUserM(intLIndex) = Value * m_ucUnitConverter.HeightConversionFactor
            RaiseEvent UpdateAndCalculate(Columns.notRsrvd)
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the HTU when value is entered by the user
    ''' </summary>   
    ''' <remarks></remarks>
    Public Property HTUGasUserM(ByVal intLIndex As Short) As Double
        Get
            Return aryLdgs(intLIndex).dblPackHt
        End Get
        Set(ByVal Value As Double)
            ' The height is stored before the flag is set, so a zero also replaces the previous
            ' entry. A negative value or NaN is stored too, and is flagged as calculated, because
            ' only a value above zero counts as entered.
            aryLdgs(intLIndex).dblPackHt = Value
            If Value > 0 Then
                'to indicate the value has been entered by the user
                aryLdgs(intLIndex).HTCalcF = True
            Else
                'set the flag to indicate the value is calculated by ObdeFen KG138 function
                aryLdgs(intLIndex).HTCalcF = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets flag observer, calculated or user wntered HTU
    ''' </summary>   
    ''' <remarks></remarks>
    Public Property isHTUGasF(ByVal intLIndex As Short) As Boolean
        Get
            Return aryLdgs(intLIndex).HTCalcF
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

#End Region

End Class
