' Sizes a mesh pad and computes its separation efficiency for each of five loading columns.
' CalcAllMeshpads first fills in any vapor or liquid property that the loadings do not mark as
' specified. It then runs the MeshPad calculator and copies the pressure drop and capacity back
' into the loadings. The efficiency calculator then runs for the same column, and its particle
' diameter is stored on the MeshPad object. Two indexed properties expose, per column, whether
' viscosity or surface tension was filled in.
Option Strict Off
Option Explicit On

Imports QualaNex
Imports AlleRio
Imports QuanoTro
Imports VelteRio

Public Class MeshSupport
    Private F As New TrayFunc
	Private MySup As UtType
	Private WithEvents mUConv As New UConv
	Public mMeshCalc As New MeshPad

	Private mEfficMain As New clsEffCalc
	
	''' <summary>
	''' Indices run 0 to 6, but CalcAllMeshpads only touches 0 to 4; a flag becomes True when the
	''' value was filled from the TRAY-mode lookup, and only the property setters ever clear it.
	''' </summary>
	Private misLiqViscDefault(6) As Boolean
	Private misSurfTenDefault(6) As Boolean
	
	Public Event DesignUpdate(ByVal intLIndex As Short)
	Public Sub CalcAllMeshpads(ByRef mLoadings As clsLoadings, ByVal isMin As Boolean, ByVal isMax As Boolean)
		
		Dim i As Short
		Dim j As Short
		Dim MP401 As Boolean
        Dim dVal As Double

        With mLoadings
            For i = 0 To 4
                ' Loadings are indexed 0 to 4, while the MeshPad device arrays take j = i + 1, so
                ' loading column 0 uses device slot 1.
                j = i + 1
                ' Columns failing the PACK validity check get no defaults and no results.
                If Not .isValidLoad(i, "PACK") Then GoTo CheckNext

                'Update densities and surface tension if they are not currently specified in mLoadings
                If Not .isVapDensF(i) Then
                    dVal = .VapDensKgM3(i, "PACK")
                    .VapDensKgM3(i, "") = dVal
                End If
                If Not .isVapViscF(i) Then
                    ' Str(i + 1) makes the column number one-based in the message, so index 0 is
                    ' reported as column 1.
                    System.Windows.Forms.MessageBox.Show("Warning: vapor viscosity in column " & Str(i + 1) & " was not specified and is set to 0.02 cP.")
                    .VapViscCP(i) = 0.02
                End If
                If Not .isLiqDensF(i) Then
                    dVal = .LiqDensKgM3(i, "PACK")
                    .LiqDensKgM3(i, "") = dVal
                End If
                If Not .isLiqViscF(i) Then
                    dVal = .LiqVisc(i, "TRAY")
                    .LiqViscCP(i) = dVal
                    misLiqViscDefault(i) = True
                End If
                If Not .isSurfTensionF(i) Then
                    dVal = .SurfTension(i, "TRAY")
                    .SurfTensionDynCm2(i) = dVal
                    misSurfTenDefault(i) = True
                End If

                'call mMeshCalc for each column
                'PACK 401 mode
                MP401 = (.PackMode(i) = EP_PackMode.KoffSeader)
				' Columns whose device ID is not above ZERO keep the filled properties but get no
				' pressure drop, capacity or efficiency results.
				If mMeshCalc.intDeviceIDx(j) > ZERO Then 
					'use selected mesh type for calculations
					mMeshCalc.DefDeviceIDNewX(j, mMeshCalc.intDeviceIDx(j), (mMeshCalc.MeshThicknessMx(j) / mUConv.MtoInCFac))
					mMeshCalc.CalcNew(mLoadings, j, i, isMin, isMax)
					
					'Save the pressure drop for PACK 401
					.DP401InWFt(i) = mMeshCalc.DPInH2O(i)
					
					'Set the mesh PACK 401 capacity
                    If mMeshCalc.isPadSizedOnCapacityLimit(i) Then  'capacity limit because of sizing maximum
                        .PctFlood401ConstLV(i) = mMeshCalc.DefaultMaxAllowablePctFloodX(j)
                    Else
                        .PctFlood401ConstLV(i) = mMeshCalc.PctVapLoadCapacity(i, j)
                    End If
					
					' This must follow CalcNew, because the gas velocity copied below is the
					' design velocity that call produced.
					With mEfficMain.EffPar
						'sets particle size parameters after calculating PACK 401
						mEfficMain.SetMinMaxRateParameters(isMin, isMax)
                        .MistLoadDesign(0) = mLoadings.EntrainedLiquidLoad(i, 1, 1) 'do not apply seader factor to calculate mist load for efficiency calcs
                        .MistLoadMin(0) = mLoadings.EntrainedLiquidLoad(i, mLoadings.rtVapRate(i, True, False), mLoadings.rtLiqRate(i, True, False))
                        .MistLoadMax(0) = mLoadings.EntrainedLiquidLoad(i, mLoadings.rtVapRate(i, False, True), mLoadings.rtLiqRate(i, False, True))
						.intDeviceID(0) = mMeshCalc.intDeviceIDx(j)
						.CorrFactor(0) = mMeshCalc.DefaultCorrectionFactor(j)
						.intBasicStyle(0) = 15
						'Need to use the maximum capacity in the particle size plots
                        .GasVelocityFtS(0) = mMeshCalc.DesignVelocityFtS(i)
					End With
					
					'Calculate the particle diameter at efficiency (for Dual creation)
					mEfficMain.EfficiencyCalc(mLoadings, mMeshCalc, ZERO, i, mEfficMain.EffPar, False, MP401)
                    ' Reads a result that EfficiencyCalc has just filled, so this line must stay
                    ' after that call.
                    mMeshCalc.DiamAt99Mic(i) = mEfficMain.EffPar.PartDiamAtEffMic(3)
					
				End If
CheckNext: 
            Next i
        End With
		
	End Sub
	
    ''' <summary>
    ''' Zero or negative style numbers return an empty string.
    ''' </summary>
    Public Function strMeshStyle(ByVal intStyleNumber As Short) As String
        If intStyleNumber > ZERO Then
            strMeshStyle = Format(intStyleNumber, ZERO)
        Else
            strMeshStyle = ""
        End If
    End Function
	
	''' <summary>
	''' Declared Default, so indexing an instance directly reads or writes this flag.
	''' </summary>
	Default Public Property isLiqViscDefault(ByVal intZ As Short) As Boolean
		Get
			isLiqViscDefault = misLiqViscDefault(intZ)
		End Get
		Set(ByVal Value As Boolean)
            misLiqViscDefault(intZ) = Value
        End Set
	End Property
	
	Public Property isSurfTenDefault(ByVal intZ As Short) As Boolean
		Get
			isSurfTenDefault = misSurfTenDefault(intZ)
		End Get
		Set(ByVal Value As Boolean)
            misSurfTenDefault(intZ) = Value
        End Set
	End Property
	
End Class
