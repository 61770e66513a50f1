' A Windows Forms assistance screen that routes the user from a world region to a contact panel
' and then to a mail or web address. A region button either shows a country panel directly or
' opens a territory chooser. A territory button hides its chooser and shows the shared mail panel
' for that territory, often retitled with the button's caption. Panels for one region are stacked
' in one spot by copying fraAsia's bounds. Every mail and web action goes through the browser
' control on frmWeb's shared instance, so this form holds no navigation state of its own.
Namespace OBDEFEN54
Partial Friend Class frmAssist
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Single shared instance. A new form is built when none exists or the previous one was
    ''' disposed. Assigning the setter replaces it, and assigning Nothing makes the next read build
    ''' a fresh form.
    ''' </summary>
    Public Shared Property DefInstance() As frmAssist
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is True only while the constructor runs, and it is cleared right after.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmAssist()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmAssist)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' One handler serves all ten region buttons. The case is chosen by each button's Tag, not by
    ''' its name, so renumbering a Tag changes which panel it opens. A Tag outside 0 to 9 matches no
    ''' case and the click does nothing.
    ''' </summary>
    Private Sub btnCountry_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCountry9.Click, btnCountry8.Click, btnCountry7.Click, btnCountry6.Click, btnCountry5.Click, btnCountry4.Click, btnCountry3.Click, btnCountry2.Click, btnCountry1.Click, btnCountry0.Click
        ' Tag is an Object and is converted to Short implicitly. A Tag of 4 on btnCountry4 opens
        ' the India panel.
        Dim Index As Short = CType(eventSender, System.Windows.Forms.Button).Tag
        Dim gb As System.Windows.Forms.GroupBox
        Select Case Index

            Case 0 'Africa --> Asia => Country
                gb = fraAfrica
                ' The panel takes fraAsia's Top, Left, Width and Height. Every region panel
                ' therefore appears in the same rectangle, and BringToFront puts it above
                ' whichever one was shown before. If fraAsia is moved or resized in the designer,
                ' all these panels follow it.
                gb.Top = fraAsia.Top : gb.Left = fraAsia.Left : gb.Width = fraAsia.Width : gb.Height = fraAsia.Height
                gb.BringToFront()
                gb.Visible = True
                ' Only the local reference is dropped; the panel itself stays on the form.
                gb = Nothing

            ' fraAsia is not repositioned because it is the reference rectangle. Its mail panels
            ' are hidden first so the territory chooser is the only content showing each time the
            ' region is opened.
            Case 1 'Asia => assistance
                fraMailAsia.Visible = False
                fraMailJapan.Visible = False
                fraMailSingapore.Visible = False
                fraMailTaiwan.Visible = False
                fraMailKorea.Visible = False
                ' This shows the chooser, whose buttons are handled by btnTerAsia_Click.
                fraTerAsia.Visible = True 'Terr Asia
                fraAsia.Visible = True
                fraAsia.BringToFront()

            Case 2 'Australia --> Asia => Country
                gb = fraAustralia
                gb.Top = fraAsia.Top : gb.Left = fraAsia.Left : gb.Width = fraAsia.Width : gb.Height = fraAsia.Height
                gb.BringToFront()
                gb.Visible = True
                gb = Nothing

            ' All eight country panels are hidden before the territory chooser is shown. This way
            ' a panel left visible from an earlier visit cannot cover the chooser, since
            ' btnTerrEur_Click never hides them itself.
            Case 3 'Belgium --> asistence
                fraGermany.Visible = False
                fraBelgium.Visible = False
                fraUK.Visible = False
                fraCentralEurope.Visible = False
                fraRussia.Visible = False
                fraFrance.Visible = False
                fraItaly.Visible = False
                fraSpain.Visible = False
                fraTerrEur.Visible = True 'Terr Europe East
                gb = fraEurope
                gb.Top = fraAsia.Top : gb.Left = fraAsia.Left : gb.Width = fraAsia.Width : gb.Height = fraAsia.Height
                gb.BringToFront()
                gb.Visible = True
                gb = Nothing

            Case 4 'India --> Asia => Country
                gb = fraIndia
                gb.Top = fraAsia.Top : gb.Left = fraAsia.Left : gb.Width = fraAsia.Width : gb.Height = fraAsia.Height
                gb.BringToFront()
                gb.Visible = True
                gb = Nothing

            Case 5 'Israel --> Asia = country
                gb = fraIsrael
                gb.Top = fraAsia.Top : gb.Left = fraAsia.Left : gb.Width = fraAsia.Width : gb.Height = fraAsia.Height
                gb.BringToFront()
                gb.Visible = True
                gb = Nothing
            Case 6 'Latin America --> Asia = country
                gb = fraLatinAm
                gb.Top = fraAsia.Top : gb.Left = fraAsia.Left : gb.Width = fraAsia.Width : gb.Height = fraAsia.Height
                gb.BringToFront()
                gb.Visible = True
                gb = Nothing

            ' The mail panel is hidden and the territory list shown, so that btnTerr_Click starts
            ' from a clean state on every visit.
            Case 7 'Middle East --> Asia = Terr
                fraMiddleEastMail.Visible = False
                fraTerr.Visible = True 'Terr Middle East
                gb = fraMidEast
                gb.Top = fraAsia.Top : gb.Left = fraAsia.Left : gb.Width = fraAsia.Width : gb.Height = fraAsia.Height
                gb.BringToFront()
                gb.Visible = True
                gb = Nothing

            Case 8 'North America --> Asia = country
                gb = fraNorthAm
                gb.Top = fraAsia.Top : gb.Left = fraAsia.Left : gb.Width = fraAsia.Width : gb.Height = fraAsia.Height
                gb.BringToFront()
                gb.Visible = True
                gb = Nothing

            Case 9 'Pakistan --> ASia = country
                gb = fraPakistan
                gb.Top = fraAsia.Top : gb.Left = fraAsia.Left : gb.Width = fraAsia.Width : gb.Height = fraAsia.Height
                gb.BringToFront()
                gb.Visible = True
                gb = Nothing

        End Select
    End Sub
	''' <summary>
	''' Both picture boxes share one mailto target. As in the handlers below, the address is passed
	''' to frmWeb's browser control rather than opened here.
	''' </summary>
	Private Sub picMailArles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailArles1.Click, picMailArles0.Click
        ' frmWeb.DefInstance is read on each click, so the browser of whatever instance frmWeb
        ' currently holds is used.
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerArles@vendor.example")
    End Sub
    Private Sub picMailAsia_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailAsia.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerAsia@vendor.example")
    End Sub
    Private Sub picMailAustralia_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailAustralia.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerAustralia@vendor.example")
    End Sub
    Private Sub picMailBrno_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailBrno.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerCentralEurope@vendor.example")
    End Sub
    Private Sub picMailCanada_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailCanada.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerCanada@vendor.example")
    End Sub
    Private Sub picMailCIS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailCIS.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerCIS@vendor.example")
    End Sub
    Private Sub picMailGermany_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailGermany.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerGermany@vendor.example")
    End Sub
    Private Sub picMailIndia_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailIndia0.Click, picMailIndia1.Click, picMailIndia2.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerIndia@vendor.example")
    End Sub
    Private Sub picMailItaly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailItaly.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerItaly@vendor.example")
    End Sub
    ''' <summary>
    ''' Same target as picMailItaly_Click; a second picture box on another panel reuses the address.
    ''' </summary>
    Private Sub picMailItaly2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMailItaly2.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerItaly@vendor.example")
    End Sub
    Private Sub picMailJapan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailJapan.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerJapan@vendor.example")
    End Sub
    Private Sub picMailKorea_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailKorea.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerKorea@vendor.example")
    End Sub
    Private Sub picMailSingapore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailSingapore.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerSingapore@vendor.example")
    End Sub
    Private Sub picMailTaiwan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailTaiwan.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerTaiwan@vendor.example")
    End Sub
    Private Sub picMailLatinAmerica_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailLatinAmerica.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerLatinAmerica@vendor.example")
    End Sub
    Private Sub picMailMiddleEast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailMiddleEast.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerMiddleEast@vendor.example")
    End Sub
    Private Sub picMailSpain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailSpain.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerSpain@vendor.example")
    End Sub
    Private Sub picMailUK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailUK2.Click, picMailUK1.Click, picMailUK0.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerUK@vendor.example")
    End Sub
    Private Sub picMailUS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMailUS.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerUS@vendor.example")
    End Sub
    Private Sub picMailBelgium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMailBelgium.Click
        frmWeb.DefInstance.WebBrowser1.Navigate("mailto:TowerBelgium@vendor.example")
    End Sub
    'Terr Asia
    Private Sub btnTerAsia_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTerAsia13.Click, btnTerAsia12.Click, btnTerAsia11.Click, btnTerAsia10.Click, btnTerAsia9.Click, btnTerAsia8.Click, btnTerAsia7.Click, btnTerAsia6.Click, btnTerAsia5.Click, btnTerAsia4.Click, btnTerAsia3.Click, btnTerAsia2.Click, btnTerAsia1.Click, btnTerAsia0.Click
        ' The Tag picks the panel, and the chooser is hidden before any case runs. Every click
        ' therefore leaves only the selected mail panel showing.
        Dim Index As Short = CType(eventSender, System.Windows.Forms.Button).Tag
        fraTerAsia.Visible = False
        Select Case Index

            Case 2 'Japan
                fraMailAsia.Visible = False
                fraMailKorea.Visible = False
                fraMailTaiwan.Visible = False
                fraMailSingapore.Visible = False
                fraMailJapan.Visible = True 'flag Asia terr
                fraMailJapan.BringToFront()
            Case 8 'Taiwan
                fraMailAsia.Visible = False
                fraMailKorea.Visible = False
                fraMailJapan.Visible = False
                fraMailSingapore.Visible = False
                fraMailTaiwan.Visible = True 'flag Asia terr
                fraMailTaiwan.BringToFront()
            ' Tags 0 and 7 share the Korea panel. Its caption is replaced by the clicked button's
            ' text, so one panel serves two territories. The panel is hidden with the others and
            ' then shown again, which only resets its visibility.
            Case 0, 7  'South Korea --> SIngapore/Malaysia
                fraMailAsia.Visible = False
                fraMailJapan.Visible = False
                fraMailTaiwan.Visible = False
                fraMailKorea.Visible = False
                fraMailSingapore.Visible = False
                fraMailKorea.Visible = True 'flag Asia terr
                ' eventSender is an Object, so .Text is resolved late-bound at run time from the
                ' clicked button.
                fraMailKorea.Text = eventSender.Text
                fraMailKorea.BringToFront()
            ' Every Tag not listed above (1, 3 to 6 and 9 to 13 for the fourteen buttons) falls
            ' here. They all share the Singapore panel, retitled with the button caption, so
            ' adding a button with a new Tag lands here by default.
            Case Else
                fraMailAsia.Visible = False
                fraMailKorea.Visible = False
                fraMailJapan.Visible = False
                fraMailTaiwan.Visible = False
                fraMailSingapore.Visible = False
                fraMailSingapore.Visible = True 'flag Asia terr
                fraMailSingapore.Text = eventSender.Text
                fraMailSingapore.BringToFront()
        End Select
    End Sub
    'Terr Europe
    Private Sub btnTerrEur_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTerrEur19.Click, btnTerrEur18.Click, btnTerrEur17.Click, btnTerrEur16.Click, btnTerrEur15.Click, btnTerrEur14.Click, btnTerrEur13.Click, btnTerrEur12.Click, btnTerrEur11.Click, btnTerrEur10.Click, btnTerrEur9.Click, btnTerrEur8.Click, btnTerrEur7.Click, btnTerrEur6.Click, btnTerrEur5.Click, btnTerrEur4.Click, btnTerrEur3.Click, btnTerrEur2.Click, btnTerrEur1.Click, btnTerrEur0.Click
        ' Twenty buttons map onto eight panels. Several panels are shared, and their caption is
        ' either a fixed name or the button's text. For example, Tag 18 shows fraBelgium titled
        ' "The Netherlands", and Tag 9 shows fraUK titled with the button's caption.
        Dim Index As Short = CType(eventSender, System.Windows.Forms.Button).Tag
        ' Other country panels are not hidden here. btnCountry_Click case 3 hides them all before
        ' showing this chooser, which keeps only one visible.
        fraTerrEur.Visible = False
        Select Case Index

            ' Tag 0 keeps the button's caption on the Germany panel, while Tags 7 and 17 set fixed
            ' titles on the same panel.
            Case 0
                fraGermany.Visible = True
                fraGermany.BringToFront()
                fraGermany.Text = eventSender.Text
            Case Is = 7
                fraGermany.Visible = True
                fraGermany.BringToFront()
                fraGermany.Text = "Germany"

            Case Is = 17
                fraGermany.Visible = True
                fraGermany.BringToFront()
                fraGermany.Text = "Switzerland"
            Case Is = 1
                fraBelgium.Visible = True
                fraBelgium.BringToFront()
                fraBelgium.Text = "Belgium"
            Case Is = 19
                fraUK.Visible = True
                fraUK.BringToFront()
                fraUK.Text = "United Kingdom"


            ' These six Tags all share the UK panel, each titled with its own button caption.
            Case 4, 5, 9, 10, 13, 16
                fraUK.Visible = True
                fraUK.BringToFront()
                fraUK.Text = eventSender.Text
            ' Tags 2 and 3 leave the panel caption unchanged because each of those panels serves a
            ' single button.
            Case Is = 2
                fraCentralEurope.Visible = True
                fraCentralEurope.BringToFront()
            Case Is = 3
                fraRussia.Visible = True
                fraRussia.BringToFront()
            Case Is = 6
                fraFrance.Visible = True
                fraFrance.BringToFront()
                fraFrance.Text = eventSender.Text
            Case Is = 8
                fraItaly.Visible = True
                fraItaly.BringToFront()
                ' Tags 8 and 11 share fraItaly. The caption must be reset on each click, or the
                ' title from the previous visit would remain.
                fraItaly.Text = "Greece"
            Case Is = 11
                fraItaly.Visible = True
                fraItaly.BringToFront()
                fraItaly.Text = "Italy"
            Case Is = 12
                fraBelgium.Visible = True
                fraBelgium.BringToFront()
                fraBelgium.Text = "Luxembourg"
            Case Is = 18
                fraBelgium.Visible = True
                fraBelgium.BringToFront()
                fraBelgium.Text = "The Netherlands"
            Case Is = 14
                fraSpain.Visible = True
                fraSpain.BringToFront()
                fraSpain.Text = "Portugal"
            Case Is = 15
                fraSpain.Visible = True
                fraSpain.BringToFront()
                fraSpain.Text = "Spain"
        End Select
    End Sub

    'Terr Middle East
    Private Sub btnTerr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTerr12.Click, btnTerr11.Click, btnTerr10.Click, btnTerr9.Click, btnTerr8.Click, btnTerr7.Click, btnTerr6.Click, btnTerr5.Click, btnTerr4.Click, btnTerr3.Click, btnTerr2.Click, btnTerr1.Click, btnTerr0.Click
        ' All thirteen buttons share one mail panel, retitled with the clicked button's caption.
        ' Their Tags are never read.
        fraTerr.Visible = False
        fraMiddleEastMail.Visible = True
        fraMiddleEastMail.BringToFront()
        fraMiddleEastMail.Text = eventSender.Text

    End Sub

    ''' <summary>
    ''' Only fraAsia is hidden. Its inner chooser and mail panels keep their state until
    ''' btnCountry_Click case 1 resets them on the next opening.
    ''' </summary>
    Private Sub cmdAsiaClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAsiaClose.Click
        fraAsia.Visible = False
    End Sub

    ''' <summary>
    ''' The country panels inside fraEurope stay as they were; btnCountry_Click case 3 hides them
    ''' when the region is reopened.
    ''' </summary>
    Private Sub cmdEuropeClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEuropeClose.Click
        fraEurope.Visible = False
    End Sub

    Private Sub cmdAfricaClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAfricaClose.Click
        fraAfrica.Visible = False
    End Sub

    Private Sub cmdAustraliaClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAustraliaClose.Click
        fraAustralia.Visible = False
    End Sub

    Private Sub cmdIndiaClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIndiaClose.Click
        fraIndia.Visible = False
    End Sub

    Private Sub cmdIsraelClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIsraelClose.Click
        fraIsrael.Visible = False
    End Sub

    Private Sub cmdLatinAmClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLatinAmClose.Click
        fraLatinAm.Visible = False
    End Sub

    ''' <summary>
    ''' fraMiddleEastMail and fraTerr keep their visibility until btnCountry_Click case 7 resets
    ''' them.
    ''' </summary>
    Private Sub cmdMidEastClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMidEastClose.Click
        fraMidEast.Visible = False
    End Sub

    Private Sub cmdNorthAmClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNorthAmClose.Click
        fraNorthAm.Visible = False
    End Sub

    Private Sub cmdPakistanClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPakistanClose.Click
        fraPakistan.Visible = False
    End Sub

    ''' <summary>
    ''' The form is hidden, not closed, so it is not disposed. DefInstance keeps returning this same
    ''' instance, with whatever panels were left open.
    ''' </summary>
    Private Sub cmdAssistanceClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAssistanceClose.Click
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Navigate with True asks the browser control to open the page in a new window.
    ''' </summary>
    Private Sub cmdProducts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnProducts.Click

        ' The wait cursor is restored as soon as Navigate returns. Because WebBrowser navigation
        ' runs asynchronously, the cursor only changes while the request starts, not while the
        ' page loads.
        Me.Cursor = Cursors.WaitCursor
        frmWeb.DefInstance.WebBrowser1.Navigate("http://www.vendor.example/products-overview", True)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same pattern as cmdProducts_Click, with a different page.
    ''' </summary>
    Private Sub cmdWebLink_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWebLink.Click

        Me.Cursor = Cursors.WaitCursor
        frmWeb.DefInstance.WebBrowser1.Navigate("http://www.vendor.example", True)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same pattern as cmdProducts_Click; contact pages open in a new browser window as well.
    ''' </summary>
    Private Sub cmdContacts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContacts.Click

        Me.Cursor = Cursors.WaitCursor
        frmWeb.DefInstance.WebBrowser1.Navigate("http://www.vendor.example/contact", True)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same pattern as the other web buttons. The cursor is reset right after Navigate, which does
    ''' not wait for the page to finish loading.
    ''' </summary>
    Private Sub btnSchool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSchool.Click

        Me.Cursor = Cursors.WaitCursor
        frmWeb.DefInstance.WebBrowser1.Navigate("http://www.vendor.example/mass-transfer-school", True)
        Me.Cursor = Cursors.Default

    End Sub
End Class
End Namespace
