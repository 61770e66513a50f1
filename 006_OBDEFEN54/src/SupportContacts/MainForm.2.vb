' Runs a support-contacts window. The shared GetInstance and SetInstance methods keep one MainForm
' alive and build a new one only when none exists or the last one was disposed. Each region button
' carries its index in Tag, and ShowRegionPanel turns that number into one region panel placed
' over fraAsia's bounds. Territory buttons inside the Asia, Europe and Middle East panels then
' swap the territory list for a country mail panel, while picture clicks and four web buttons send
' URIs to the BrowserShell host form's browser. Close buttons only hide things, so each nested
' panel is reset when its region opens again.
Namespace SupportContacts
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Returns the shared form and creates it lazily: a form that was closed and disposed is
	''' replaced on the next call, while a form that was only hidden is returned as it stands, with
	''' its panels still in the state the user left them.
	''' </summary>
	Public Shared Function GetInstance() As MainForm
		If _activeForm Is Nothing OrElse _activeForm.IsDisposed Then
			' _creatingInstance is True only while the constructor runs from here and goes back to
			' False once it returns.
			_creatingInstance = True
			_activeForm = New MainForm()
			_creatingInstance = False
		End If
		' Uses VB's assignment to the function name as the return value, so the caller gets the
		' same object that is kept in _activeForm.
		GetInstance = _activeForm
	End Function
	''' <summary>
	''' Replaces the shared instance outright, with no dispose of the old one; passing Nothing makes
	''' the next GetInstance call build a fresh form.
	''' </summary>
	Public Shared Sub SetInstance(ByVal Value As MainForm)
		_activeForm = Value
	End Sub
#End Region

	
	''' <summary>
	''' All ten region buttons share this handler, and their Tag picks the case. Every region except
	''' Asia is moved and resized to fraAsia's top, left, width and height, so fraAsia sets the
	''' on-screen frame for them all, and changing its layout moves every region panel with it.
	''' </summary>
	Private Sub ShowRegionPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCountry0.Click, btnCountry1.Click, btnCountry2.Click, btnCountry3.Click, btnCountry4.Click, btnCountry5.Click, btnCountry6.Click, btnCountry7.Click, btnCountry8.Click, btnCountry9.Click
		' CShort turns the Tag object into a number. A Tag holding "3" gives Index 3, an unset Tag
		' (Nothing) converts to 0 and so opens Africa, and non-numeric text throws
		' InvalidCastException. A value outside 0 to 9 matches no case, and nothing changes.
		Dim Index As Short = CShort(CType(sender, Button).Tag)
		
		Select Case Index
			Case 0 'Africa
				With fraAfrica
					' Lower-case member names still bind, because VB resolves names without regard
					' to case.
					.top = fraAsia.top
					.left = fraAsia.left
					.width = fraAsia.width
					.height = fraAsia.height
					.BringToFront()
					.Visible = True
				End With
			Case 1 'Asia
				' Asia stays where it is, since the others copy its bounds. Its five mail panels
				' are hidden first so that it always reopens on the territory list, whatever
				' country was shown before it was closed.
				fraMailAsia.Visible = False
				fraMailJapan.Visible = False
				fraMailSingapore.Visible = False
				fraMailTaiwan.Visible = False
				fraMailKorea.Visible = False
				fraTerAsia.Visible = True
				fraAsia.Visible = True
				' BringToFront is needed as well as Visible, because every region panel occupies
				' the same rectangle and the last one raised covers the rest.
				fraAsia.BringToFront()
				
			Case 2 'Australia
				With fraAustralia
					.top = fraAsia.top
					.left = fraAsia.left
					.width = fraAsia.width
					.height = fraAsia.height
					.BringToFront()
					.Visible = True
				End With
				
			Case 3 'Europe
				' Europe resets the same way: all eight country panels are hidden and fraTerrEur
				' is shown, so a country chosen in an earlier visit does not cover the list.
				fraGermany.Visible = False
				fraBelgium.Visible = False
				fraUK.Visible = False
				fraCentralEurope.Visible = False
				fraRussia.Visible = False
				fraFrance.Visible = False
				fraItaly.Visible = False
				fraSpain.Visible = False
				fraTerrEur.Visible = True
				With fraEurope
					.top = fraAsia.top
					.left = fraAsia.left
					.width = fraAsia.width
					.height = fraAsia.height
					.BringToFront()
					.Visible = True
				End With
				
			Case 4 'India
				With fraIndia
					.top = fraAsia.top
					.left = fraAsia.left
					.width = fraAsia.width
					.height = fraAsia.height
					.BringToFront()
					.Visible = True
				End With
			Case 5 'Israel
				With IsraelGroup
					.top = fraAsia.top
					.left = fraAsia.left
					.width = fraAsia.width
					.height = fraAsia.height
					.BringToFront()
					.Visible = True
				End With
			Case 6 'Latin America
				With fraLatinAm
					.top = fraAsia.top
					.left = fraAsia.left
					.width = fraAsia.width
					.height = fraAsia.height
					.BringToFront()
					.Visible = True
				End With
			Case 7 'Middle East
				' The Middle East has one shared mail panel. Hiding it and showing fraTerr returns
				' the region to its territory buttons.
				fraMiddleEastMail.Visible = False
				fraTerr.Visible = True
				With fraMidEast
					.top = fraAsia.top
					.left = fraAsia.left
					.width = fraAsia.width
					.height = fraAsia.height
					.BringToFront()
					.Visible = True
				End With
			Case 8 'North America
				With fraNorthAm
					.top = fraAsia.top
					.left = fraAsia.left
					.width = fraAsia.width
					.height = fraAsia.height
					.BringToFront()
					.Visible = True
				End With
			Case 9 'Pakistan
				With fraPakistan
					.top = fraAsia.top
					.left = fraAsia.left
					.width = fraAsia.width
					.height = fraAsia.height
					.BringToFront()
					.Visible = True
				End With
		End Select
	End Sub
	
	''' <summary>
	''' Each NavigatePage handler hands a fixed mailto URI to WebBrowser1 on the form that
	''' BrowserShell.BrowserHostForm.GetInstance returns. A handler may serve several pictures: this
	''' one serves two, NavigatePage08 serves three India pictures and NavigatePage18 serves three
	''' UK pictures.
	''' </summary>
	Private Sub NavigatePage01(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailArles1.Click, picMailArles0.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:arles@company.example")
	End Sub
	
	Private Sub NavigatePage02(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailAsia.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:asia@company.example")
	End Sub
	
	Private Sub NavigatePage03(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailAustralia.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:australia@company.example")
	End Sub
	
	Private Sub NavigatePage04(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailBrno.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:brno@company.example")
	End Sub
	
	Private Sub NavigatePage05(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailCanada.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:canada@company.example")
	End Sub
	
	Private Sub NavigatePage06(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailCIS.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:cis@company.example")
	End Sub
	
	Private Sub NavigatePage07(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailGermany.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:germany@company.example")
	End Sub
	
	Private Sub NavigatePage08(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailIndia1.Click, picMailIndia2.Click, picMailIndia0.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:india@company.example")
	End Sub
	
	Private Sub NavigatePage09(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailItaly.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:italy@company.example")
	End Sub
	
	''' <summary>
	''' NavigatePage09 and NavigatePage10 send the same address from two separate Italy pictures.
	''' </summary>
	Private Sub NavigatePage10(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailItaly2.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:italy@company.example")
	End Sub
	
	Private Sub NavigatePage11(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailJapan.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:japan@company.example")
	End Sub
	
	Private Sub NavigatePage12(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailKorea.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:korea@company.example")
	End Sub
	
	Private Sub NavigatePage13(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailSingapore.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:singapore@company.example")
	End Sub
	
	Private Sub NavigatePage14(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailTaiwan.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:taiwan@company.example")
	End Sub
	
	Private Sub NavigatePage15(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailLatinAmerica.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:latinamerica@company.example")
	End Sub
	
	Private Sub NavigatePage16(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailMiddleEast.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:middleeast@company.example")
	End Sub
	
	Private Sub NavigatePage17(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailSpain.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:spain@company.example")
	End Sub
	
	Private Sub NavigatePage18(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailUK0.Click, picMailUK1.Click, picMailUK2.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:uk@company.example")
	End Sub
	
	Private Sub NavigatePage19(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailUS.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:us@company.example")
	End Sub
	
	Private Sub NavigatePage20(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailBelgium.Click
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("mailto:belgium@company.example")
	End Sub
	
	''' <summary>
	''' Fourteen Asian territory buttons map onto four mail panels. Tags 0 and 7 open Korea, 2 opens
	''' Japan and 8 opens Taiwan, and every other tag falls through to Case Else, which opens
	''' Singapore.
	''' </summary>
	Private Sub ShowAsiaMailPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTerAsia10.Click, btnTerAsia9.Click, btnTerAsia8.Click, btnTerAsia7.Click, btnTerAsia6.Click, btnTerAsia4.Click, btnTerAsia3.Click, btnTerAsia2.Click, btnTerAsia1.Click, btnTerAsia0.Click, btnTerAsia5.Click, btnTerAsia13.Click, btnTerAsia12.Click, btnTerAsia11.Click
		Dim Index As Short = CShort(CType(sender, Button).Tag)
		' The territory list is hidden before any mail panel is shown. HideAsiaPanel hides only
		' fraAsia, so ShowRegionPanel case 1 is what brings the list back.
		fraTerAsia.Visible = False
		Select Case Index
			Case 0, 7 'Korea
				fraMailAsia.Visible = False
				fraMailJapan.Visible = False
				fraMailTaiwan.Visible = False
				fraMailKorea.Visible = False
				fraMailSingapore.Visible = False
				fraMailKorea.Visible = True
				' sender is typed Object, so .Text is bound late at run time. The Korea panel's
				' caption becomes the clicked button's label, so Tag 0 and Tag 7 share one panel
				' but show different titles.
				fraMailKorea.Text = sender.Text
				fraMailKorea.BringToFront()
				
			Case 2 'Japan
				fraMailAsia.Visible = False
				fraMailKorea.Visible = False
				fraMailTaiwan.Visible = False
				fraMailSingapore.Visible = False
				fraMailJapan.Visible = True
				fraMailJapan.BringToFront()
				
			Case 8 'Taiwan
				fraMailAsia.Visible = False
				fraMailKorea.Visible = False
				fraMailJapan.Visible = False
				fraMailSingapore.Visible = False
				fraMailTaiwan.Visible = True
				fraMailTaiwan.BringToFront()
				
			' Tag 5, for example, matches no explicit case and lands here. The Singapore panel
			' takes the clicked button's text as its caption, so one panel serves ten territories.
			Case Else 'Singapore
				fraMailAsia.Visible = False
				fraMailKorea.Visible = False
				fraMailJapan.Visible = False
				fraMailTaiwan.Visible = False
				fraMailSingapore.Visible = False
				fraMailSingapore.Visible = True
				fraMailSingapore.Text = sender.Text
				fraMailSingapore.BringToFront()
				
		End Select
	End Sub
	
	''' <summary>
	''' Twenty Europe buttons, with Tags 0 to 19, feed eight country panels. Several tags share a
	''' panel and set only a different caption, and every value from 0 to 19 has a case.
	''' </summary>
	Private Sub ShowEuropeMailPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTerrEur11.Click, btnTerrEur10.Click, btnTerrEur8.Click, btnTerrEur7.Click, btnTerrEur6.Click, btnTerrEur5.Click, btnTerrEur4.Click, btnTerrEur3.Click, btnTerrEur2.Click, btnTerrEur1.Click, btnTerrEur0.Click, btnTerrEur12.Click, btnTerrEur13.Click, btnTerrEur14.Click, btnTerrEur15.Click, btnTerrEur16.Click, btnTerrEur17.Click, btnTerrEur9.Click, btnTerrEur18.Click, btnTerrEur19.Click
		Dim Index As Short = CShort(CType(sender, Button).Tag)
		fraTerrEur.Visible = False
		' Unlike the Asia handler, this one does not hide the other country panels first. It
		' depends on ShowRegionPanel case 3 having hidden them and on fraTerrEur being gone once a
		' country opens.
		Select Case Index
			' Tags 0, 7 and 17 all show fraGermany. Tag 0 copies the button's label into the
			' caption, while 7 and 17 set the fixed title "Germany".
			Case 0 'germany
				fraGermany.Visible = True
				fraGermany.BringToFront()
				fraGermany.Text = sender.Text
				
			Case 1 'Belgium
				fraBelgium.Visible = True
				fraBelgium.BringToFront()
				fraBelgium.Text = "Belgium"
				
			Case 2 'Central Europe
				fraCentralEurope.Visible = True
				fraCentralEurope.BringToFront()
				
			Case 3 'Russia
				fraRussia.Visible = True
				fraRussia.BringToFront()
				
			Case 6 'France
				fraFrance.Visible = True
				fraFrance.BringToFront()
				fraFrance.Text = sender.Text
				
			Case 7 'Germany
				fraGermany.Visible = True
				fraGermany.BringToFront()
				fraGermany.Text = "Germany"
				
			Case 8 'Italy
				fraItaly.Visible = True
				fraItaly.BringToFront()
				fraItaly.Text = "Italy"
				
			' Tags 8 and 11 open the same Italy panel with the same caption.
			Case 11 'HI Italy
				fraItaly.Visible = True
				fraItaly.BringToFront()
				fraItaly.Text = "Italy"
				
			Case 12 'belgium
				fraBelgium.Visible = True
				fraBelgium.BringToFront()
				fraBelgium.Text = "Belgium"
				
			Case 14 'Spain
				fraSpain.Visible = True
				fraSpain.BringToFront()
				fraSpain.Text = "Spain"
				
			Case 15 'Spain Ext
				fraSpain.Visible = True
				fraSpain.BringToFront()
				fraSpain.Text = "Spain & Extensions"
				
			' These six tags share the UK panel, and each sets the caption to the pressed button's
			' label through late binding. Tag 19 uses the same panel with a fixed title instead.
			Case 4, 5, 9, 10, 13, 16 'UK
				fraUK.Visible = True
				fraUK.BringToFront()
				fraUK.Text = sender.Text
				
			Case 17 'Germany
				fraGermany.Visible = True
				fraGermany.BringToFront()
				fraGermany.Text = "Germany"
				
			Case 18 'Belgium
				fraBelgium.Visible = True
				fraBelgium.BringToFront()
				fraBelgium.Text = "Belgium H/I"
				
			Case 19 'UK
				fraUK.Visible = True
				fraUK.BringToFront()
				fraUK.Text = "UK/Ex. UK"
		End Select
	End Sub
	
	''' <summary>
	''' All thirteen Middle East territory buttons show one mail panel. Tag is not read here; only
	''' the caption changes, so the contact shown is the same for every territory.
	''' </summary>
	Private Sub ShowMiddleEastMailPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTerr0.Click, btnTerr1.Click, btnTerr2.Click, btnTerr3.Click, btnTerr4.Click, btnTerr5.Click, btnTerr6.Click, btnTerr7.Click, btnTerr8.Click, btnTerr9.Click, btnTerr10.Click, btnTerr11.Click, btnTerr12.Click
		fraTerr.Visible = False
		fraMiddleEastMail.Visible = True
		fraMiddleEastMail.BringToFront()
		fraMiddleEastMail.Text = sender.Text
	End Sub
	
	''' <summary>
	''' The Hide handlers below only set Visible to False on a region panel. Nested list and mail
	''' panels keep their state until ShowRegionPanel resets them on the next open.
	''' </summary>
	Private Sub HideAsiaPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAsiaClose.Click
		fraAsia.Visible = False
	End Sub
	
	Private Sub HideEuropePanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEuropeClose.Click
		fraEurope.Visible = False
	End Sub
	
	Private Sub HideAfricaPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAfricaClose.Click
		fraAfrica.Visible = False
	End Sub
	
	Private Sub HideAustraliaPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAustraliaClose.Click
		fraAustralia.Visible = False
	End Sub
	
	Private Sub HideIndiaPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIndiaClose.Click
		fraIndia.Visible = False
	End Sub
	
	Private Sub HideIsraelPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIsraelClose.Click
		IsraelGroup.Visible = False
	End Sub
	
	Private Sub HideLatinAmericaPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLatinAmClose.Click
		fraLatinAm.Visible = False
	End Sub
	
	Private Sub HideMidEastPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMidEastClose.Click
		fraMidEast.Visible = False
	End Sub
	
	Private Sub HideNorthAmericaPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNorthAmClose.Click
		fraNorthAm.Visible = False
	End Sub
	
	Private Sub HidePakistanPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPakistanClose.Click
		fraPakistan.Visible = False
	End Sub
	
	''' <summary>
	''' The form is hidden, not closed, so it is not disposed, and GetInstance later returns this
	''' same instance with its controls intact.
	''' </summary>
	Private Sub HideForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAssistanceClose.Click
		Me.Visible = False
	End Sub
	
	''' <summary>
	''' The wait cursor is set only for the length of the Navigate call and is restored right after
	''' it returns. No Try/Finally wraps the call, so an exception from Navigate would skip the
	''' reset and leave the wait cursor in place. The other OpenWaitPage handlers follow the same
	''' pattern with different pages.
	''' </summary>
	Private Sub OpenWaitPage1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProducts.Click
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		' The second argument True is passed on every web-page call here, but never on the mailto
		' calls above.
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("https://www.company.example/products", True)
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	Private Sub OpenWaitPage2(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWebLink.Click
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("https://www.company.example/", True)
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	Private Sub OpenWaitPage3(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContacts.Click
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("https://www.company.example/contacts", True)
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	Private Sub OpenWaitPage4(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSchool.Click
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate("https://www.company.example/school", True)
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
End Class
End Namespace
