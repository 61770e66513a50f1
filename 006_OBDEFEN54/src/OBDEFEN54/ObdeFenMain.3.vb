' Writes one text results file per tower in mSimCase that has trays, asking for a save path
' through the shared save dialog each time. Each section of the tower, and then each of its
' strippers, gets case flags and up to four zones: top, maximum liquid, maximum vapour and bottom
' tray. Each zone is a block of keyed property lines read from tray data, with densities blended
' with feed or pumparound stream values where those apply. kcase and kzone keep counting across
' the whole tower, while kzoneindx restarts for each section.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Namespace OBDEFEN54
Partial Module ObdeFenMain

	Private Sub SaveSimData()
		Dim ktwr As Short
		Dim ksect As Short
		Dim kcase As Short
		Dim ktray As Short
		Dim kdspl As Short
		Dim kstrp As Short
		Dim kzone As Short
		Dim kzoneindx As Short
		Dim kfile As Short
		Dim kstream As Short
		Dim desc As String = ""
		Dim flowrate As Double
		Dim dens As Double
		Dim divratetray As Double
		Dim divdens As Double
		Dim rlquit As Short
		Dim savename As String
		Dim filename As String
		Dim lTray As Boolean
		Dim divratestream As Double
		Dim divdensstream As Double
		Dim pumprate As Double
		Dim pumpdens As Double
		Dim filevar As System.IO.FileStream

		' Towers whose intTrayNum is 0 are skipped without showing a dialog, so a case with no
		' trayed tower writes nothing.
		If mSimCase.intNumberOfTowers > 0 Then
			For ktwr = 1 To mSimCase.intNumberOfTowers
				If mSimCase.TowerP(ktwr).intTrayNum > 0 Then

					With mfrmGlobalMenus.SaveFileDialog1
						.Title = "Save simulation data for tower " & mSimCase.TowerP(ktwr).TwrName
						.FileName = ""
						.DefaultExt = "kgt"
						.InitialDirectory = mTextFilesPath
						.Filter = "EVROVEL-TOWER® Software files (*.kgt)|*.kgt"
						.ShowDialog()
						savename = .FileName
					End With
					' A cancelled dialog leaves FileName empty, so savename becomes "" and only
					' this tower is skipped; the loop goes on to the next tower.
					If Len(savename) <> 0 And Left(savename, 1) <> "*" Then
						' Appends ".kgt" only when the fourth character from the end is not a dot.
						' For example, "run1" becomes "run1.kgt", while "run1.kgt" and "run1.txt"
						' are left unchanged.
						If Left(Right(Trim(savename), 4), 1) <> "." Then
							savename = savename & ".kgt"
						End If
						If MySup.isFile(savename) Then
							rlquit = MsgBox("File exists! Overwrite?", MsgBoxStyle.YesNo)
							' Exit Sub leaves the whole routine, so answering No here also stops
							' saving for every tower that follows.
							If rlquit <> vbYes Then Exit Sub
							rlquit = MsgBox("All files with section data from the overwritten file will be deleted! Overwrite anyway?", MsgBoxStyle.YesNo)
							If rlquit <> vbYes Then Exit Sub
							' Drops the last four characters (the extension) to build the prefix
							' for related files. For example, "C:\d\run1.kgt" gives the pattern
							' "C:\d\run1Twr*.kgs", and every matching file is deleted.
							filename = VB.Left(savename, Len(savename) - 4)
							If Dir(filename & "Twr*.kgs") <> "" Then Kill(filename & "Twr*.kgs")
						End If
					Else
						savename = ""
					End If
					If savename <> "" Then
						' Creates the file, or truncates an existing one, and releases the handle
						' at once, so the FileOpen below is the only writer.
						filevar = System.IO.File.Create(savename)
						filevar.Close()
						kfile = FreeFile()
						FileOpen(kfile, savename, OpenMode.Output)
						Call WriteSimFileHeader(kfile)
						' kcase goes up by one for each section and each stripper. kzoneindx
						' starts at -1 so the first zone written is numbered 0. kzone starts at 1
						' for the tower line itself.
						kcase = 0
						kzoneindx = -1
						kzone = 1
						PrintLine(kfile, "NMTX = " & mSimCase.TowerP(ktwr).TwrName)
						PrintLine(kfile, "NTIX = " & Trim(Str(kzone)))
						PrintLine(kfile, "NTQX = PK")
						For ksect = 1 To mSimCase.TowerP(ktwr).NumberOfSections
							kcase = kcase + 1
							PrintLine(kfile, "NMCX = Section " & Str(ksect))
							PrintLine(kfile, "NCIX = " & Trim(Str(kcase)))
							PrintLine(kfile, "NCQX = PK")
							With mSimCase.TowerP(ktwr).SectD(ksect)
								PrintLine(kfile, "NCTP = " & Trim(Str(.intType)))
								PrintLine(kfile, "NCNT = " & Trim(Str(.intNumberOfTrays)))
								If .isVapFeed Then PrintLine(kfile, "NCVF = " & .VapFeedName)
								If .isLiqFeed Then PrintLine(kfile, "NCLF = " & .LiqFeedName)
								If .isSecondFeed Then PrintLine(kfile, "NCF2 = " & .Feed2Name)
								If .isVapProduct Then PrintLine(kfile, "NCVP = " & .VapProductName)
								If .isLiqProduct Then PrintLine(kfile, "NCLP = " & .LiqProductName)
								If .isStripFeed Then PrintLine(kfile, "NCSF = " & .StripFeedName)
								If .isStripProduct Then PrintLine(kfile, "NCSP = " & .StripProdName)
								If .isPumparoundDown Then PrintLine(kfile, "NCPP = 1")
								If .isPumparoundIn Then PrintLine(kfile, "NCPP = 2")
								If .isPumparoundOut Then PrintLine(kfile, "NCPP = 3")
								If .isHeatStream Then PrintLine(kfile, "NCHS = 1")
								If .isReflux Then PrintLine(kfile, "NCRX = 1")
							End With
							' Zone numbering starts again for each section, but kzone is not
							' reset, so each ZLID in the file stays unique.
							kzoneindx = -1
							Call WriteCaseHeaderInfo(kfile)
							With mSimCase.TowerP(ktwr)
								' The four passes stand for top, maximum-liquid, maximum-vapour
								' and bottom trays. For example, trays 5, 7, 0 and 9 give three
								' zones, numbered 0, 1 and 2, because tray 0 is skipped.
								For kdspl = 1 To 4
									lTray = True
									' pumprate is reset on every pass because only the top pass
									' can set it, and the blend further down must not carry a
									' value over to a later zone.
									pumprate = 0.0#
									Select Case kdspl
										Case 1
											ktray = .SectD(ksect).intFirstTray
											desc = "Top"
										Case 2
											ktray = .SectD(ksect).intTrayWithMaxLiquid
											desc = "Liq. max"
										Case 3
											ktray = .SectD(ksect).intTrayWithMaxVapor
											desc = "Vap. max"
										Case 4
											ktray = .SectD(ksect).intLastTray
											desc = "Bottom"
									End Select
									If ktray = 0 Then lTray = False
									' Sections of type 2 write no zones at all, only their flag
									' lines and $LEND.
									If .SectD(ksect).intType = 2 Then lTray = False
									If lTray Then
										kzone = kzone + 1
										kzoneindx = kzoneindx + 1
										PrintLine(kfile, "ZONE = " & Trim(Str(kzoneindx)))
										PrintLine(kfile, "ZOID = " & desc)
										PrintLine(kfile, "ZLID = " & Trim(Str(kzone)))
										PrintLine(kfile, "ZTBN = " & Trim(Str(ktray)))
										' These defaults hold unless a branch below replaces them.
										' On the tower's last tray, for example, the vapour
										' density stays the tray's own value.
										dens = .TrayD(ktray).VapNetDens
										divdens = .TrayD(ktray).LiqNetDens
										' At the top point the liquid properties come from the
										' tray above (ktray - 1). For tray 1 they come from the
										' liquid feed stream when the section has one, and
										' otherwise from the tray itself.
										If kdspl = 1 Then
											If ktray = 1 Then
												If .SectD(ksect).isLiqFeed Then
													kstream = mSimCase.intFindStream(.SectD(ksect).LiqFeedName, False)
													divdens = mSimCase.StreamP(kstream).LiqDens
													PrintLine(kfile, "XMUL = " & Format(mSimCase.StreamP(kstream).LiqVisc, "0.000000"))
													PrintLine(kfile, "TAUX = " & Format(mSimCase.StreamP(kstream).SurfTen, "0.00000"))
												Else
													PrintLine(kfile, "XMUL = " & Format(.TrayD(ktray).LiqVisc, "0.000000"))
													PrintLine(kfile, "TAUX = " & Format(.TrayD(ktray).SurfTen, "0.00000"))
												End If
											Else
												divdens = .TrayD(ktray - 1).LiqNetDens
												PrintLine(kfile, "XMUL = " & Format(.TrayD(ktray - 1).LiqVisc, "0.000000"))
												PrintLine(kfile, "TAUX = " & Format(.TrayD(ktray - 1).SurfTen, "0.00000"))
											End If
											divratetray = .TrayD(ktray).TopVapLoad
											dens = .TrayD(ktray).VapNetDens
											' WVXX and WLXX use the tray's top loads here; the
											' other three points use the bottom loads.
											PrintLine(kfile, "WVXX = " & Format(.TrayD(ktray).TopVapLoad, "0.000"))
											PrintLine(kfile, "XMUV = " & Format(.TrayD(ktray).VapVisc, "0.000000"))
											PrintLine(kfile, "TEMX = " & Format(.TrayD(ktray).Temperature, "0.0000"))
											PrintLine(kfile, "PRSX = " & Format(.TrayD(ktray).Pressure, "0.00000"))
											flowrate = .TrayD(ktray).TopLiqLoad
											PrintLine(kfile, "WLXX = " & Format(flowrate, "0.000"))
											' Only a pumparound-in section at its top point loads
											' pumpdens and pumprate; they are used by the
											' liquid-density blend after DVXX.
											If .SectD(ksect).isPumparoundIn Then
												pumpdens = .TrayD(ktray).LiqPumpInDens
												pumprate = .TrayD(ktray).LiqPumpInRate
											End If
										Else
											' Away from the top, vapour density and viscosity come
											' from the tray below. On the tower's last tray the
											' tray's own density is kept, and XMUV is written only
											' when a feed stream is found below.
											If ktray < .NumberOfTrays Then
												dens = .TrayD(ktray + 1).VapNetDens
												PrintLine(kfile, "XMUV = " & Format(.TrayD(ktray + 1).VapVisc, "0.000000"))
											End If
											divratetray = .TrayD(ktray).BtmVapLoad
											flowrate = .TrayD(ktray).BtmLiqLoad
											divdens = .TrayD(ktray).LiqNetDens
											PrintLine(kfile, "WVXX = " & Format(divratetray, "0.000"))
											PrintLine(kfile, "WLXX = " & Format(flowrate, "0.000"))
											PrintLine(kfile, "XMUL = " & Format(.TrayD(ktray).LiqVisc, "0.000000"))
											PrintLine(kfile, "TAUX = " & Format(.TrayD(ktray).SurfTen, "0.00000"))
											PrintLine(kfile, "TEMX = " & Format(.TrayD(ktray).Temperature, "0.0000"))
											PrintLine(kfile, "PRSX = " & Format(.TrayD(ktray).Pressure, "0.00000"))
											If divratetray > 0.0# Then
												kstream = 0
												divdensstream = 0.0#
												' The feed stream is picked by priority: vapour feed
												' first, then second feed, then liquid feed. If none
												' applies, kstream stays 0 and dens is left
												' unchanged.
												If .SectD(ksect).isVapFeed Then
													kstream = mSimCase.intFindStream(.SectD(ksect).VapFeedName, False)
												ElseIf .SectD(ksect).isSecondFeed Then
													kstream = mSimCase.intFindStream(.SectD(ksect).Feed2Name, False)
												ElseIf .SectD(ksect).isLiqFeed Then
													kstream = mSimCase.intFindStream(.SectD(ksect).LiqFeedName, False)
												End If
												If kstream > 0 Then
													divdensstream = mSimCase.StreamP(kstream).VapDens
													If ktray = .NumberOfTrays Then
														' On the last tray the stream vapour density is
														' scaled by the ratio of tray pressure to stream
														' pressure, but only when both pressures are
														' positive. For example, 2.0 at a tray pressure of
														' 150 and a stream pressure of 300 gives 1.0.
														If (.TrayD(ktray).Pressure > 0.0# And mSimCase.StreamP(kstream).Pressure > 0.0#) Then divdensstream = divdensstream * .TrayD(ktray).Pressure / mSimCase.StreamP(kstream).Pressure
														PrintLine(kfile, "XMUV = " & Format(mSimCase.StreamP(kstream).VapVisc, "0.000000"))
													End If
												End If
												divratestream = .TrayD(ktray).VapBtmFeedRate1
												divratetray = divratetray - divratestream
												' Mass-weighted blend of the vapour leaving the tray
												' and the feed vapour. For example, a load of 100
												' with a feed of 40 leaves 60 from the tray; with
												' densities 3 and 1.5 this gives (60*3 + 40*1.5)/100
												' = 2.4.
												If divdensstream > 0.0# And divratestream > 0.0# Then dens = (divratetray * dens + divratestream * divdensstream) / (divratetray + divratestream)
											End If
										End If
										' A non-positive density is replaced by the fixed value
										' 1.201 rather than written out.
										If dens > 0.0# Then
											PrintLine(kfile, "DVXX = " & Format(dens, "0.000000"))
										Else
											PrintLine(kfile, "DVXX = 1.201")
										End If
										' Blends the liquid density with the pumparound stream.
										' For example, a load of 50 with a pumparound of 20 leaves
										' 30; with densities 700 and 800 this gives (700*30 +
										' 800*20)/50 = 740. WLXX was already written with the full
										' load.
										If pumprate > 0.0# Then
											flowrate = flowrate - pumprate
											divdens = (divdens * flowrate + pumprate * pumpdens) / (flowrate + pumprate)
										End If
										PrintLine(kfile, "DLXX = " & Format(divdens, "0.00000"))
									End If
								Next kdspl
								' $LEND closes each section block. The closing markers after the
								' stripper loop are written once per tower.
								PrintLine(kfile, "$LEND")
							End With
						Next ksect
						If mSimCase.TowerP(ktwr).NumberOfStrippers > 0 Then
							For kstrp = 1 To mSimCase.TowerP(ktwr).NumberOfStrippers
								' The stripper count line and $TEND come before every stripper's
								' tower-style header.
								PrintLine(kfile, "NTNS = " & Trim(Str(mSimCase.TowerP(ktwr).NumberOfStrippers)))
								PrintLine(kfile, "$TEND")
								' Each stripper takes the next kzone number as its own identifier,
								' just as the tower took 1.
								kzone = kzone + 1
								PrintLine(kfile, "NMTX = " & mSimCase.TowerP(ktwr).StripperD(kstrp).TwrName)
								PrintLine(kfile, "NTIX = " & Trim(Str(kzone)))
								PrintLine(kfile, "NTQX = PK")
								kcase = kcase + 1
								With mSimCase.TowerP(ktwr).StripperD(kstrp)
									PrintLine(kfile, "NMCX = Sec. 1")
									PrintLine(kfile, "NCIX = " & Trim(Str(kcase)))
									PrintLine(kfile, "NCQX = PK")
									' Strippers write fewer flag lines than sections, and their
									' zones get no pumparound blend.
									PrintLine(kfile, "NCTP = " & Trim(Str(.SectD.intType)))
									PrintLine(kfile, "NCNT = " & Trim(Str(.SectD.intNumberOfTrays)))
									If .SectD.isVapFeed Then PrintLine(kfile, "NCVF = " & .SectD.VapFeedName)
									If .SectD.isLiqFeed Then PrintLine(kfile, "NCLF = " & .SectD.LiqFeedName)
									If .SectD.isSecondFeed Then PrintLine(kfile, "NCF2 = " & .SectD.Feed2Name)
									If .SectD.isVapProduct Then PrintLine(kfile, "NCVP = " & .SectD.VapProductName)
									If .SectD.isLiqProduct Then PrintLine(kfile, "NCLP = " & .SectD.LiqProductName)
									kzoneindx = -1
									Call WriteCaseHeaderInfo(kfile)
									For kdspl = 1 To 4
										lTray = True
										Select Case kdspl
											Case 1
												ktray = .SectD.intFirstTray
												desc = "Top"
											Case 2
												ktray = .SectD.intTrayWithMaxLiquid
												desc = "Liq. max"
											Case 3
												ktray = .SectD.intTrayWithMaxVapor
												desc = "Vap. max"
											Case 4
												ktray = .SectD.intLastTray
												desc = "Bottom"
										End Select
										' Stripper points are skipped only when the tray number is
										' 0, because strippers have no section-type check.
										If ktray = 0 Then lTray = False
										If lTray Then
											kzone = kzone + 1
											kzoneindx = kzoneindx + 1
											PrintLine(kfile, "ZONE = " & Trim(Str(kzoneindx)))
											PrintLine(kfile, "ZOID = " & desc)
											PrintLine(kfile, "ZLID = " & Trim(Str(kzone)))
											PrintLine(kfile, "ZTBN = " & Trim(Str(ktray)))
											dens = .TrayD(ktray).VapNetDens
											divdens = .TrayD(ktray).LiqNetDens
											If kdspl = 1 Then
												If ktray = 1 Then
													If .SectD.isLiqFeed Then
														kstream = mSimCase.intFindStream(.SectD.LiqFeedName, False)
														divdens = mSimCase.StreamP(kstream).LiqDens
														' At a stripper's top tray, viscosity and surface
														' tension from the liquid feed stream are used only
														' when positive; otherwise the tray's own values are
														' written.
														If mSimCase.StreamP(kstream).LiqVisc > 0.0# Then
															PrintLine(kfile, "XMUL = " & Format(mSimCase.StreamP(kstream).LiqVisc, "0.000000"))
														Else
															PrintLine(kfile, "XMUL = " & Format(.TrayD(ktray).LiqVisc, "0.000000"))
														End If
														If mSimCase.StreamP(kstream).SurfTen > 0.0# Then
															PrintLine(kfile, "TAUX = " & Format(mSimCase.StreamP(kstream).SurfTen, "0.00000"))
														Else
															PrintLine(kfile, "TAUX = " & Format(.TrayD(ktray).SurfTen, "0.00000"))
														End If
													Else
														PrintLine(kfile, "XMUL = " & Format(.TrayD(ktray).LiqVisc, "0.000000"))
														PrintLine(kfile, "TAUX = " & Format(.TrayD(ktray).SurfTen, "0.00000"))
													End If
												Else
													divdens = .TrayD(ktray - 1).LiqNetDens
													PrintLine(kfile, "XMUL = " & Format(.TrayD(ktray - 1).LiqVisc, "0.000000"))
													PrintLine(kfile, "TAUX = " & Format(.TrayD(ktray - 1).SurfTen, "0.00000"))
												End If
												divratetray = .TrayD(ktray).TopVapLoad
												dens = .TrayD(ktray).VapNetDens
												PrintLine(kfile, "WVXX = " & Format(.TrayD(ktray).TopVapLoad, "0.000"))
												PrintLine(kfile, "XMUV = " & Format(.TrayD(ktray).VapVisc, "0.000000"))
												PrintLine(kfile, "TEMX = " & Format(.TrayD(ktray).Temperature, "0.0000"))
												PrintLine(kfile, "PRSX = " & Format(.TrayD(ktray).Pressure, "0.00000"))
												flowrate = .TrayD(ktray).TopLiqLoad
												PrintLine(kfile, "WLXX = " & Format(flowrate, "0.000"))
											Else
												If ktray < .NumberOfTrays Then
													dens = .TrayD(ktray + 1).VapNetDens
													PrintLine(kfile, "XMUV = " & Format(.TrayD(ktray + 1).VapVisc, "0.000000"))
												End If
												divratetray = .TrayD(ktray).BtmVapLoad
												flowrate = .TrayD(ktray).BtmLiqLoad
												divdens = .TrayD(ktray).LiqNetDens
												PrintLine(kfile, "WVXX = " & Format(divratetray, "0.000"))
												PrintLine(kfile, "WLXX = " & Format(flowrate, "0.000"))
												PrintLine(kfile, "XMUL = " & Format(.TrayD(ktray).LiqVisc, "0.000000"))
												PrintLine(kfile, "TAUX = " & Format(.TrayD(ktray).SurfTen, "0.00000"))
												PrintLine(kfile, "TEMX = " & Format(.TrayD(ktray).Temperature, "0.0000"))
												PrintLine(kfile, "PRSX = " & Format(.TrayD(ktray).Pressure, "0.00000"))
												If divratetray > 0.0# Then
													kstream = 0
													divdensstream = 0.0#
													' Stripper feed lookup checks the vapour feed and
													' then the liquid feed; a second feed is not
													' considered here.
													If .SectD.isVapFeed Then
														kstream = mSimCase.intFindStream(.SectD.VapFeedName, False)
													ElseIf .SectD.isLiqFeed Then
														kstream = mSimCase.intFindStream(.SectD.LiqFeedName, False)
													End If
													If kstream > 0 Then
														divdensstream = mSimCase.StreamP(kstream).VapDens
														If ktray = .NumberOfTrays Then
															If (.TrayD(ktray).Pressure > 0.0# And mSimCase.StreamP(kstream).Pressure > 0.0#) Then divdensstream = divdensstream * .TrayD(ktray).Pressure / mSimCase.StreamP(kstream).Pressure
															PrintLine(kfile, "XMUV = " & Format(mSimCase.StreamP(kstream).VapVisc, "0.000000"))
														End If
													End If
													divratestream = .TrayD(ktray).VapBtmFeedRate1
													divratetray = divratetray - divratestream
													If divdensstream > 0.0# And divratestream > 0.0# Then dens = (divratetray * dens + divratestream * divdensstream) / (divratetray + divratestream)
												End If
											End If
											If dens > 0.0# Then
												PrintLine(kfile, "DVXX = " & Format(dens, "0.000000"))
											Else
												PrintLine(kfile, "DVXX = 1.201")
											End If
											PrintLine(kfile, "DLXX = " & Format(divdens, "0.00000"))
										End If
									Next kdspl
									PrintLine(kfile, "$LEND")
								End With
							Next kstrp
						End If
						' The closing markers are written in this fixed order after all sections
						' and strippers, and then the file is closed before the next tower's
						' dialog opens.
						PrintLine(kfile, "$CEND")
						PrintLine(kfile, "$TEND")
						PrintLine(kfile, "$QEND")
						PrintLine(kfile, "$ENDF")
						FileClose(kfile)
					End If
				End If
			Next ktwr
		End If
	End Sub

End Module
End Namespace
