Imports KGTrayObjects

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

	'========================================================================================
	Private Sub ApplyToPanel(ByRef CurrPanel As Panel)

		'Purpose: To set parameters of the current panel with user input open area.

		With CurrPanel
			'30-April-2008
			.SetOpenAreaM2 = 0.0 ' Added initialization for use with ConvertArea.
			.SetpctCoverage = 0.0 'Added initialization for use with ConvertPctCoverage
			.SetGlobalPitch = 0.0 'Added initialization for use with ConvertPitch.
			.SetRowPitch = 0.0 'Added initialization for use with ConvertPitch

			.SetUnits = 0.0 'Added initialization for use with ConvertPitch.
			.SetUnitsDens = 0.0
			.SetRowPitchFP = 0.0 'Added 09-Jun-2009 for setting valve density
			.SetUnitsFP = 0.0 ' 09-Jun-2009
			.SetUnitsDensFP = 0.0 '09-Jun-2009

			.isUnitsDensOK = True

			' Flags are copied from the current tray so the panel matches its valve type and
			' layout.
			.isFixedValves = isFixedValves()
			.isNetRiseF = isNetRiseF

			.isPitchInRow = isMiniValve() Or intValveTypeNum = 24 Or isFlexiproTray

			.isBiFrac = HasBiFraction

			' A sieve tray keeps its open area once the design is set; every other tray type
			' always has its open area reset to zero here.
			If isSieveTray Then
				' Do nothing if design is set, otherwise...
				If Not isDesignSet Then
					.SetpctOpenArea = 0.0
				End If
			Else
				.SetpctOpenArea = 0.0
			End If

		End With

	End Sub


End Class
End Namespace
