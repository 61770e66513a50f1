' For every tower in the simulation case that has trays, this asks the user for a report file and
' writes a plain-text summary of that tower. The summary lists each section's settings and up to
' four representative trays with their loads, densities, viscosities, surface tension, temperature
' and pressure, then repeats the same layout for each side stripper. Control runs dialog, then
' overwrite checks, then opening the file by number, then header, sections, strippers and trailer
' lines, and finally closing the file. The counters j, TotalSectNum and Towerc are shared by
' sections and strippers, so numbering continues through the whole tower.
Option Strict Off
Option Explicit On

Imports BrivaRix

Namespace App.Shell
Partial Module AppGlobals
	
	Private Sub ExportTowerReport()
		Dim myFileD As System.IO.FileStream
		Dim i, j, jj As Short
		Dim Filename As String
		Dim myFile, j2 As Short
		Dim StrSymb As String = ""
		Dim myTray As Short
		Dim n As Short
		Dim Answer As Short
		Dim tempWork, PumpInDens As Double
		Dim parVapDens, parVapLoad, parLiqDens, parLiqLoad As Double
		Dim sectD As TwrSection
		Dim VapBtmFeedRate, FeedVapDens As Double
		Dim Towerc, TotalSectNum As Short
		Dim StrRec As Boolean
		Dim myMainTwr As MainTwr
		Dim myStripper As Stripper
		Dim ii As Short
		Dim Strm As Short

		' With no towers defined the routine writes nothing and shows no dialog.
		If _simCase.intNumberOfTowers > 0 Then
			For j2 = 1 To _simCase.intNumberOfTowers
				' Towers without trays are skipped before any dialog appears, so the user is only
				' prompted for towers that can produce tray data.
				If _simCase.TowerP(j2).intTrayNum <= 0 Then Continue For
				' The save dialog is shared through _globalMenus, so its title, name, extension,
				' folder and filter are all reset for each tower.
				Dim F1 = _globalMenus.SaveFileDialog1
				F1.Title = StringTable.ResourceStrings.GetString(30670) & _simCase.TowerP(j2).TwrName
				F1.FileName = ""
				F1.DefaultExt = StringTable.ResourceStrings.GetString(28974)
				F1.InitialDirectory = SimDirectory
				F1.Filter = StringTable.ResourceStrings.GetString(30736)
				F1.ShowDialog()
				Filename = F1.FileName
				' An empty name, or one starting with the given resource string, is treated as a
				' cancelled dialog and leads to the Continue For below.
				If Len(Filename) = 0 Or Left(Filename, 1) = StringTable.ResourceStrings.GetString(29114) Then
					Filename = ""
				Else
					' When the character four places from the end differs from the resource
					' string, another resource string is appended to the name.
					If Left(Right(Trim(Filename), 4), 1) <> StringTable.ResourceStrings.GetString(30816) Then Filename = Filename & StringTable.ResourceStrings.GetString(30822)
					If _utilities.isFile(Filename) Then
						Answer = MsgBox(StringTable.ResourceStrings.GetString(30834), vbYesNo)
						' Declining either overwrite prompt leaves the whole tower loop, so any
						' later towers get no report either.
						If Answer <> vbYes Then Exit For
						Answer = MsgBox(StringTable.ResourceStrings.GetString(30884), vbYesNo)
						If Answer <> vbYes Then Exit For
						' The companion file's path is the chosen name minus its last four
						' characters plus a resource suffix, and it is deleted before the report
						' is rewritten.
						Dim ThePath As String = Left(Filename, Len(Filename) - 4)
						Kill(ThePath & StringTable.ResourceStrings.GetString(28878))
					End If
				End If
				' Only the local reference is cleared; the dialog itself stays owned by
				' _globalMenus.
				F1 = Nothing
                
				If Filename = "" Then Continue For

				'Open main summary text file

				myFileD = System.IO.File.Create(Filename)
				myFileD.Close()
				myFile = FreeFile()
				FileOpen(myFile, Filename, OpenMode.Output)
                
				'Write file head

				WriteDateHeader(myFile)

				' j starts at -1 so the first recorded tray gets global index 0; it grows across
				' every section and stripper of this tower.
				TotalSectNum = 0
				j = -1
				' Towerc numbers the main tower as 1, and each stripper increments it.
				Towerc = 1

				'Do each section

				WriteLine(myFile, StringTable.ResourceStrings.GetString(31064) & _simCase.TowerP(j2).TwrName)
				' The main tower's number is always written as 1, matching the starting value of
				' Towerc.
				WriteLine(myFile, StringTable.ResourceStrings.GetString(31082) & Trim(Str(1S)))
				WriteLine(myFile, StringTable.ResourceStrings.GetString(31100))
				For i = 1 To _simCase.TowerP(j2).NumberOfSections
					' TotalSectNum counts main sections here and also strippers further down, so
					' stripper sections continue the numbering.
					TotalSectNum = TotalSectNum + 1S
					WriteLine(myFile, StringTable.ResourceStrings.GetString(31122) & Str(i))
					WriteLine(myFile, StringTable.ResourceStrings.GetString(31156) & Trim(Str(TotalSectNum)))
					WriteLine(myFile, StringTable.ResourceStrings.GetString(31174))
					' The type, tray count and each flagged feed, product, pumparound, heat and
					' reflux entry come from this section record; unflagged entries write no line.
					sectD = _simCase.TowerP(j2).SectD(i)
					WriteLine(myFile, StringTable.ResourceStrings.GetString(31196) & Trim(Str(sectD.intType)))
					WriteLine(myFile, StringTable.ResourceStrings.GetString(31214) & Trim(Str(sectD.intNumberOfTrays)))
					If sectD.isVapFeed Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31232) & sectD.VapFeedName)
					If sectD.isLiqFeed Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31250) & sectD.LiqFeedName)
					If sectD.isSecondFeed Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31268) & sectD.Feed2Name)
					If sectD.isVapProduct Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31286) & sectD.VapProductName)
					If sectD.isLiqProduct Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31304) & sectD.LiqProductName)
					If sectD.isStripFeed Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31322) & sectD.StripFeedName)
					If sectD.isStripProduct Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31340) & sectD.StripProdName)
					If sectD.isPumparoundDown Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31358))
					If sectD.isPumparoundIn Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31378))
					If sectD.isPumparoundOut Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31398))
					If sectD.isHeatStream Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31418))
					If sectD.isReflux Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31438))

					sectD = Nothing

					'Write Each Tray

					myTray = -1

					' Unit settings are written once per section, just before that section's tray
					' blocks.
					WriteUnitSettings(myFile)

					myMainTwr = _simCase.TowerP(j2)

					' Each pass selects one candidate tray: 1 is the first tray, 2 the tray with
					' most liquid, 3 the tray with most vapor, 4 the last tray. A tray appearing
					' in several roles is written once per role.
					For jj = 1 To 4
						StrRec = True
						' tempWork is reset on every pass, so pumparound blending can only come
						' from the first-tray case below.
						tempWork = 0

						Select Case jj
							Case 1
								n = myMainTwr.SectD(i).intFirstTray
								StrSymb = StringTable.ResourceStrings.GetString(31844)
							Case 2
								n = myMainTwr.SectD(i).intTrayWithMaxLiquid
								StrSymb = StringTable.ResourceStrings.GetString(31788)
							Case 3
								n = myMainTwr.SectD(i).intTrayWithMaxVapor
								StrSymb = StringTable.ResourceStrings.GetString(31808)
							Case 4
								n = myMainTwr.SectD(i).intLastTray
								StrSymb = StringTable.ResourceStrings.GetString(31828)
						End Select
						' A tray number of 0 means no tray is set for that role, so no block is
						' written; sections of type 2 get no tray blocks at all.
						If n = 0 Then StrRec = False
						If myMainTwr.SectD(i).intType = 2 Then StrRec = False

						If StrRec Then
							' j is the running index across the whole tower, while myTray restarts
							' at 0 for each section and is at most 3.
							j = j + 1S
							myTray = myTray + 1S
							WriteLine(myFile, StringTable.ResourceStrings.GetString(31458) & Trim(Str(myTray)))
							WriteLine(myFile, StringTable.ResourceStrings.GetString(31476) & StrSymb)
							WriteLine(myFile, StringTable.ResourceStrings.GetString(31494) & Trim(Str(j)))
							WriteLine(myFile, StringTable.ResourceStrings.GetString(31512) & Trim(Str(n)))
							' The tray's own net densities are the defaults; the branches below
							' may replace them with neighbouring-tray or feed values.
							parVapDens = myMainTwr.TrayD(n).VapNetDens
							parLiqDens = myMainTwr.TrayD(n).LiqNetDens
							' The first tray is reported at its top: liquid arrives from the tray
							' above (n - 1), and vapor and liquid loads are the top loads.
							If jj = 1 Then
								' Tray 1 has no tray above it, so the liquid properties come from
								' the section's liquid feed stream when there is one, and
								' otherwise from tray 1 itself.
								If n = 1 Then
									If myMainTwr.SectD(i).isLiqFeed Then
										Strm = _simCase.intFindStream(myMainTwr.SectD(i).LiqFeedName, False)
										parLiqDens = _simCase.StreamP(Strm).LiqDens
										WriteLine(myFile, StringTable.ResourceStrings.GetString(31530) & Format(_simCase.StreamP(Strm).LiqVisc, StringTable.ResourceStrings.GetString(31548)))
										WriteLine(myFile, StringTable.ResourceStrings.GetString(31568) & Format(_simCase.StreamP(Strm).SurfTen, StringTable.ResourceStrings.GetString(31586)))
									Else
										WriteLine(myFile, StringTable.ResourceStrings.GetString(31530) & Format(myMainTwr.TrayD(n).LiqVisc, StringTable.ResourceStrings.GetString(31548)))
										WriteLine(myFile, StringTable.ResourceStrings.GetString(31568) & Format(myMainTwr.TrayD(n).SurfTen, StringTable.ResourceStrings.GetString(31586)))
									End If
								Else
									parLiqDens = myMainTwr.TrayD(n - 1S).LiqNetDens
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31530) & Format(myMainTwr.TrayD(n - 1S).LiqVisc, StringTable.ResourceStrings.GetString(31548)))
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31568) & Format(myMainTwr.TrayD(n - 1S).SurfTen, StringTable.ResourceStrings.GetString(31586)))
								End If
								parVapLoad = myMainTwr.TrayD(n).TopVapLoad
								parVapDens = myMainTwr.TrayD(n).VapNetDens
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31604) & Format(myMainTwr.TrayD(n).TopVapLoad, StringTable.ResourceStrings.GetString(31622)))
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31636) & Format(myMainTwr.TrayD(n).VapVisc, StringTable.ResourceStrings.GetString(31548)))
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31654) & Format(myMainTwr.TrayD(n).Temperature, StringTable.ResourceStrings.GetString(31672)))
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31688) & Format(myMainTwr.TrayD(n).Pressure, StringTable.ResourceStrings.GetString(31586)))
								parLiqLoad = myMainTwr.TrayD(n).TopLiqLoad
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31706) & Format(parLiqLoad, StringTable.ResourceStrings.GetString(31622)))
								' For a pumparound-in section the pump-in density and rate are
								' kept, and the liquid density is blended with them after the tray
								' block is written.
								If myMainTwr.SectD(i).isPumparoundIn Then
									PumpInDens = myMainTwr.TrayD(n).LiqPumpInDens
									tempWork = myMainTwr.TrayD(n).LiqPumpInRate
								End If
							Else
								' Other roles are reported at the bottom of the tray: vapor comes
								' from the tray below (n + 1), which exists only when n is not the
								' tower's last tray.
								If n < myMainTwr.NumberOfTrays Then
									parVapDens = myMainTwr.TrayD(n + 1S).VapNetDens
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31636) & Format(myMainTwr.TrayD(n + 1S).VapVisc, StringTable.ResourceStrings.GetString(31548)))
								End If
								parVapLoad = myMainTwr.TrayD(n).BtmVapLoad
								parLiqLoad = myMainTwr.TrayD(n).BtmLiqLoad
								parLiqDens = myMainTwr.TrayD(n).LiqNetDens
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31604) & Format(parVapLoad, StringTable.ResourceStrings.GetString(31622)))
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31706) & Format(parLiqLoad, StringTable.ResourceStrings.GetString(31622)))
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31530) & Format(myMainTwr.TrayD(n).LiqVisc, StringTable.ResourceStrings.GetString(31548)))
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31568) & Format(myMainTwr.TrayD(n).SurfTen, StringTable.ResourceStrings.GetString(31586)))
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31654) & Format(myMainTwr.TrayD(n).Temperature, StringTable.ResourceStrings.GetString(31672)))
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31688) & Format(myMainTwr.TrayD(n).Pressure, StringTable.ResourceStrings.GetString(31586)))
								' With upward vapor flow, a feed stream is chosen in the order
								' vapor feed, second feed, liquid feed, and its vapor density is
								' blended into the reported density.
								If parVapLoad > 0 Then
									Strm = 0
									FeedVapDens = 0
									If myMainTwr.SectD(i).isVapFeed Then
										Strm = _simCase.intFindStream(myMainTwr.SectD(i).VapFeedName, False)
									ElseIf myMainTwr.SectD(i).isSecondFeed Then
										Strm = _simCase.intFindStream(myMainTwr.SectD(i).Feed2Name, False)
									ElseIf myMainTwr.SectD(i).isLiqFeed Then
										Strm = _simCase.intFindStream(myMainTwr.SectD(i).LiqFeedName, False)
									End If
									If Strm > 0 Then
										FeedVapDens = _simCase.StreamP(Strm).VapDens
										If n = myMainTwr.NumberOfTrays Then
											' On the last tray, the feed vapor density is scaled
											' by tray pressure over stream pressure, e.g. 2.0 at
											' 100 becomes 2.2 at 110; it is skipped when either
											' pressure is not positive.
											If myMainTwr.TrayD(n).Pressure > 0 And _simCase.StreamP(Strm).Pressure > 0 Then FeedVapDens = FeedVapDens * myMainTwr.TrayD(n).Pressure / _simCase.StreamP(Strm).Pressure
											WriteLine(myFile, StringTable.ResourceStrings.GetString(31636) & Format(_simCase.StreamP(Strm).VapVisc, StringTable.ResourceStrings.GetString(31548)))
										End If
									End If
									' The feed rate is removed from the load, and a rate-weighted
									' average follows: load 100, feed 30, tray density 3, feed
									' density 2.2 gives (70*3 + 30*2.2)/100 = 2.76. The reduced
									' load affects only this density, since the load was already
									' written.
									VapBtmFeedRate = myMainTwr.TrayD(n).VapBtmFeedRate1
									parVapLoad = parVapLoad - VapBtmFeedRate
									If FeedVapDens > 0 And VapBtmFeedRate > 0 Then parVapDens = (parVapLoad * parVapDens + VapBtmFeedRate * FeedVapDens) / (parVapLoad + VapBtmFeedRate)
								End If
							End If
							' A density that is not positive writes a fixed resource line instead
							' of a formatted number.
							If parVapDens > 0 Then
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31724) & Format(parVapDens, StringTable.ResourceStrings.GetString(31548)))
							Else
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31742))
							End If
							' The pump-in liquid is split out of the load and density is weighted
							' by rate: load 50, pump-in 20, densities 0.8 and 0.7 give (30*0.8 +
							' 20*0.7)/50 = 0.76.
							If tempWork > 0 Then
								parLiqLoad = parLiqLoad - tempWork
								parLiqDens = (parLiqDens * parLiqLoad + tempWork * PumpInDens) / (parLiqLoad + tempWork)
							End If
							WriteLine(myFile, StringTable.ResourceStrings.GetString(31770) & Format(parLiqDens, StringTable.ResourceStrings.GetString(31586)))
						End If
					Next jj

					' Each section ends with this marker line, whether or not any tray blocks were
					' written.
					WriteLine(myFile, StringTable.ResourceStrings.GetString(31854))
					myMainTwr = Nothing
				Next i

				' Strippers are appended after all main sections in the same file, each laid out
				' like one more section of a separate tower.
				If _simCase.TowerP(j2).NumberOfStrippers > 0 Then
					For ii = 1 To _simCase.TowerP(j2).NumberOfStrippers
						' The total stripper count is written on every iteration, not the current
						' stripper's index.
						WriteLine(myFile, StringTable.ResourceStrings.GetString(31868) & Trim(Str(_simCase.TowerP(j2).NumberOfStrippers)))
						WriteLine(myFile, StringTable.ResourceStrings.GetString(31886))
						' Strippers are numbered 2, 3 and so on after the main tower's 1.
						Towerc = Towerc + 1S
						WriteLine(myFile, StringTable.ResourceStrings.GetString(31064) & _simCase.TowerP(j2).StripperD(ii).TwrName)
						WriteLine(myFile, StringTable.ResourceStrings.GetString(31082) & Trim(Str(Towerc)))
						WriteLine(myFile, StringTable.ResourceStrings.GetString(31100))
						TotalSectNum = TotalSectNum + 1S
						' Each stripper has a single section record, not an indexed list, and only
						' its feed and product flags are listed.
						myStripper = _simCase.TowerP(j2).StripperD(ii)
						WriteLine(myFile, StringTable.ResourceStrings.GetString(31900))
						WriteLine(myFile, StringTable.ResourceStrings.GetString(31156) & Trim(Str(TotalSectNum)))
						WriteLine(myFile, StringTable.ResourceStrings.GetString(31174))
						WriteLine(myFile, StringTable.ResourceStrings.GetString(31196) & Trim(Str(myStripper.SectD.intType)))
						WriteLine(myFile, StringTable.ResourceStrings.GetString(31214) & Trim(Str(myStripper.SectD.intNumberOfTrays)))
						If myStripper.SectD.isVapFeed Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31232) & myStripper.SectD.VapFeedName)
						If myStripper.SectD.isLiqFeed Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31250) & myStripper.SectD.LiqFeedName)
						If myStripper.SectD.isSecondFeed Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31268) & myStripper.SectD.Feed2Name)
						If myStripper.SectD.isVapProduct Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31286) & myStripper.SectD.VapProductName)
						If myStripper.SectD.isLiqProduct Then WriteLine(myFile, StringTable.ResourceStrings.GetString(31304) & myStripper.SectD.LiqProductName)

						'Write Each Tray

						myTray = -1

						WriteUnitSettings(myFile)

						' The same four tray roles are used here, but with no type-2 exclusion and
						' no pumparound blending.
						For jj = 1 To 4
							StrRec = True

							Select Case jj
								Case 1
									n = myStripper.SectD.intFirstTray
									StrSymb = StringTable.ResourceStrings.GetString(31844)
								Case 2
									n = myStripper.SectD.intTrayWithMaxLiquid
									StrSymb = StringTable.ResourceStrings.GetString(31788)
								Case 3
									n = myStripper.SectD.intTrayWithMaxVapor
									StrSymb = StringTable.ResourceStrings.GetString(31808)
								Case 4
									n = myStripper.SectD.intLastTray
									StrSymb = StringTable.ResourceStrings.GetString(31828)
							End Select
							If n = 0 Then StrRec = False

							If StrRec Then
								j = j + 1S
								myTray = myTray + 1S
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31458) & Trim(Str(myTray)))
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31476) & StrSymb)
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31494) & Trim(Str(j)))
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31512) & Trim(Str(n)))
								parVapDens = myStripper.TrayD(n).VapNetDens
								parLiqDens = myStripper.TrayD(n).LiqNetDens
								If jj = 1 Then
									If n = 1 Then
										' Unlike the main tower, a liquid-feed viscosity or
										' surface tension that is not positive falls back to tray
										' 1's own value.
										If myStripper.SectD.isLiqFeed Then
											Strm = _simCase.intFindStream(myStripper.SectD.LiqFeedName, False)
											parLiqDens = _simCase.StreamP(Strm).LiqDens
											If _simCase.StreamP(Strm).LiqVisc > 0 Then
												WriteLine(myFile, StringTable.ResourceStrings.GetString(31530) & Format(_simCase.StreamP(Strm).LiqVisc, StringTable.ResourceStrings.GetString(31548)))
											Else
												WriteLine(myFile, StringTable.ResourceStrings.GetString(31530) & Format(myStripper.TrayD(n).LiqVisc, StringTable.ResourceStrings.GetString(31548)))
											End If
											If _simCase.StreamP(Strm).SurfTen > 0 Then
												WriteLine(myFile, StringTable.ResourceStrings.GetString(31568) & Format(_simCase.StreamP(Strm).SurfTen, StringTable.ResourceStrings.GetString(31586)))
											Else
												WriteLine(myFile, StringTable.ResourceStrings.GetString(31568) & Format(myStripper.TrayD(n).SurfTen, StringTable.ResourceStrings.GetString(31586)))
											End If
										Else
											WriteLine(myFile, StringTable.ResourceStrings.GetString(31530) & Format(myStripper.TrayD(n).LiqVisc, StringTable.ResourceStrings.GetString(31548)))
											WriteLine(myFile, StringTable.ResourceStrings.GetString(31568) & Format(myStripper.TrayD(n).SurfTen, StringTable.ResourceStrings.GetString(31586)))
										End If
									Else
										parLiqDens = myStripper.TrayD(n - 1S).LiqNetDens
										WriteLine(myFile, StringTable.ResourceStrings.GetString(31530) & Format(myStripper.TrayD(n - 1S).LiqVisc, StringTable.ResourceStrings.GetString(31548)))
										WriteLine(myFile, StringTable.ResourceStrings.GetString(31568) & Format(myStripper.TrayD(n - 1S).SurfTen, StringTable.ResourceStrings.GetString(31586)))
									End If
									parVapLoad = myStripper.TrayD(n).TopVapLoad
									parVapDens = myStripper.TrayD(n).VapNetDens
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31604) & Format(myStripper.TrayD(n).TopVapLoad, StringTable.ResourceStrings.GetString(31622)))
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31636) & Format(myStripper.TrayD(n).VapVisc, StringTable.ResourceStrings.GetString(31548)))
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31654) & Format(myStripper.TrayD(n).Temperature, StringTable.ResourceStrings.GetString(31672)))
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31688) & Format(myStripper.TrayD(n).Pressure, StringTable.ResourceStrings.GetString(31586)))
									parLiqLoad = myStripper.TrayD(n).TopLiqLoad
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31706) & Format(parLiqLoad, StringTable.ResourceStrings.GetString(31622)))
								Else
									If n < myStripper.NumberOfTrays Then
										parVapDens = myStripper.TrayD(n + 1S).VapNetDens
										WriteLine(myFile, StringTable.ResourceStrings.GetString(31636) & Format(myStripper.TrayD(n + 1S).VapVisc, StringTable.ResourceStrings.GetString(31548)))
									End If
									parVapLoad = myStripper.TrayD(n).BtmVapLoad
									parLiqLoad = myStripper.TrayD(n).BtmLiqLoad
									parLiqDens = myStripper.TrayD(n).LiqNetDens
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31604) & Format(parVapLoad, StringTable.ResourceStrings.GetString(31622)))
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31706) & Format(parLiqLoad, StringTable.ResourceStrings.GetString(31622)))
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31530) & Format(myStripper.TrayD(n).LiqVisc, StringTable.ResourceStrings.GetString(31548)))
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31568) & Format(myStripper.TrayD(n).SurfTen, StringTable.ResourceStrings.GetString(31586)))
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31654) & Format(myStripper.TrayD(n).Temperature, StringTable.ResourceStrings.GetString(31672)))
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31688) & Format(myStripper.TrayD(n).Pressure, StringTable.ResourceStrings.GetString(31586)))
									' The feed choice here checks only the vapor feed and then the
									' liquid feed; the pressure scaling and weighted blend match
									' the main-tower case.
									If parVapLoad > 0 Then
										Strm = 0
										FeedVapDens = 0
										If myStripper.SectD.isVapFeed Then
											Strm = _simCase.intFindStream(myStripper.SectD.VapFeedName, False)
										ElseIf myStripper.SectD.isLiqFeed Then
											Strm = _simCase.intFindStream(myStripper.SectD.LiqFeedName, False)
										End If
										If Strm > 0 Then
											FeedVapDens = _simCase.StreamP(Strm).VapDens
											If n = myStripper.NumberOfTrays Then
												If myStripper.TrayD(n).Pressure > 0 And _simCase.StreamP(Strm).Pressure > 0 Then FeedVapDens = FeedVapDens * myStripper.TrayD(n).Pressure / _simCase.StreamP(Strm).Pressure
												WriteLine(myFile, StringTable.ResourceStrings.GetString(31636) & Format(_simCase.StreamP(Strm).VapVisc, StringTable.ResourceStrings.GetString(31548)))
											End If
										End If
										VapBtmFeedRate = myStripper.TrayD(n).VapBtmFeedRate1
										parVapLoad = parVapLoad - VapBtmFeedRate
										If FeedVapDens > 0 And VapBtmFeedRate > 0 Then parVapDens = (parVapLoad * parVapDens + VapBtmFeedRate * FeedVapDens) / (parVapLoad + VapBtmFeedRate)
									End If
								End If
								If parVapDens > 0 Then
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31724) & Format(parVapDens, StringTable.ResourceStrings.GetString(31548)))
								Else
									WriteLine(myFile, StringTable.ResourceStrings.GetString(31742))
								End If
								' The liquid density is written as computed above, with no
								' pumparound adjustment for strippers.
								WriteLine(myFile, StringTable.ResourceStrings.GetString(31770) & Format(parLiqDens, StringTable.ResourceStrings.GetString(31586)))
							End If
						Next jj
                        
						' Same end marker as for a main section, closing this stripper's block.
						WriteLine(myFile, StringTable.ResourceStrings.GetString(31854))
						myStripper = Nothing
					Next ii
				End If

				' These trailer lines come after all sections and strippers, once per tower file.
				WriteLine(myFile, StringTable.ResourceStrings.GetString(31930))
				WriteLine(myFile, StringTable.ResourceStrings.GetString(31886))
				WriteLine(myFile, StringTable.ResourceStrings.GetString(31944))
				WriteLine(myFile, StringTable.ResourceStrings.GetString(31958))

				' Each tower's report file is closed before the next tower's dialog opens.
				FileClose(myFile)
			Next j2
		End If
	End Sub
End Module
End Namespace
