''' <summary>
''' A window that searches for a song in one browser (WebBrowser1), lets the user open a result, and
''' then passes that result's address to a second, hidden browser (sayfa) that holds a conversion
''' form. A search sets arandi. The next top-level load of the results page makes every link open in
''' place and sets linkDegisti. The load after that takes the chosen page's address, shows progress
''' and starts a chain of timers: Timer1 fills and submits the form, Timer2 hides the progress,
''' Timer4 reads links 1 to 7, and Timer5 clicks one of them or shows the error label.
''' </summary>
Public Class muzik
    ''' <summary>
    ''' Set after a search starts, so that the next matching page load is handled as the results
    ''' page.
    ''' </summary>
    Dim arandi As Boolean = False
    ''' <summary>
    ''' Set once the results page's links were rewritten, so that the next matching load is handled
    ''' as the page the user chose.
    ''' </summary>
    Dim linkDegisti As Boolean = False
    Private Sub muzik_ara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles muzik_ara.Click
            ' Escaping keeps the whole query in one path segment; for example "a b" is sent as
            ' "a%20b".
            WebBrowser1.Navigate("http://www.site.example/youtube/test/search/" & Uri.EscapeDataString(şarkı.Text))
            arandi = True
            şarkı.Items.Add(şarkı.Text)
            logo.Visible = False
    End Sub
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        On Error Resume Next

        ' Any page whose title is not "Test..." hides the browser; DocumentTitleChanged does the
        ' same when the title changes later.
        If WebBrowser1.DocumentTitle <> "Test..." Then WebBrowser1.Visible = False

            ' DocumentCompleted also fires for frames, so only the load of the browser's own
            ' address moves the state forward.
            If WebBrowser1.Url.AbsoluteUri = e.Url.AbsoluteUri Then
                If arandi Then
                arandi = False
                
                Dim links As HtmlElementCollection = WebBrowser1.Document.GetElementsByTagName("a")
                For Each link As HtmlElement In links
                    ' With target "_self", a clicked result loads in this browser rather than a
                    ' new window, so this handler sees that load.
                    link.SetAttribute("target", "_self")
                Next
                linkDegisti = True
                ElseIf linkDegisti Then
                    linkDegisti = False
                    
                    ' TextBox1 carries the chosen address until Timer1 types it into the form.
                    TextBox1.Text = WebBrowser1.Url.AbsoluteUri
                    WebBrowser1.Visible = False
                    sayfa.Visible = False
                    Timer3.Enabled = True
                    ' Moves the status label and bar into view at 100 and 130, and the error label
                    ' down to 800.
                    bilgi.Top = "100"
                    bar.Top = "130"
                    hata.Top = "800"
                    ' The converter's form is loaded again: after a conversion the hidden page shows
                    ' its result instead.
                    sayfa.Navigate("http://www.youtube-mp3.org/tr")
                    ' Timer1 fills the form one interval later; nothing here waits for sayfa to
                    ' finish loading.
                    Timer1.Enabled = True

                ' The search page is loaded again with arandi set, so its links are rewritten and
                ' another result can be chosen.
                WebBrowser1.Navigate("http://www.site.example/youtube/test/search/" & Uri.EscapeDataString(şarkı.Text))
                arandi = True
                End If
            End If

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        sayfa.AllowNavigation = True
        ' A missing "youtube-url" or "submit" element raises an error that is skipped but leaves
        ' Err.Number set, which the next line checks.
        sayfa.Document.GetElementById("youtube-url").SetAttribute("value", TextBox1.Text)
        sayfa.Document.GetElementById("submit").InvokeMember("click")
        ' Without the converter's form nothing was submitted: the window is reset as Button1 does and
        ' the error shown, instead of reading the links of that page.
        If Err.Number <> 0 Then Timer3.Enabled = False : Button1_Click(sender, e) : hata.Top = "110" : Timer1.Enabled = False : Exit Sub
        ' Each timer in the chain turns itself off, so the chain runs once for each chosen page.
        Timer2.Enabled = True
        Timer1.Enabled = False
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        On Error Resume Next
        ' Stops the progress timer and moves the bar and label out of sight, with the bar reset to
        ' 15.
        Timer3.Enabled = False
        bar.Top = "500"
        bar.Value = "15"
        bilgi.Top = "600"
        WebBrowser1.Visible = False
        Timer4.Enabled = True
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' Resets the window: reloads the form hidden, shows the results browser and moves the progress
    ''' controls away. Timer1 also calls it on failure.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        sayfa.Visible = False
        sayfa.Navigate("http://www.youtube-mp3.org/tr")
        WebBrowser1.Visible = True
        bar.Top = "400"
        bar.Value = "15"
        bilgi.Top = "500"
    End Sub


    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        On Error Resume Next
        ' Each tick adds 10. A value above the bar's Maximum throws, and the error is skipped;
        ' with a Maximum of 100 the bar goes 15, 25 … 95 and then stays there.
        bar.Value = bar.Value + 10
    End Sub

    Private Sub WebBrowser1_DocumentTitleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebBrowser1.DocumentTitleChanged
        On Error Resume Next
        If WebBrowser1.DocumentTitle = "Test..." Then Exit Sub
        WebBrowser1.Visible = False

    End Sub

    Private Sub muzik_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        ' Ends the whole application when this window closes, not only this form.
        Application.Exit()
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        On Error Resume Next
        ' Link 0 is skipped. The boxes are emptied first: a missing index raises an error that is
        ' skipped, so that box stays empty instead of keeping a link of an earlier page.
        TextBox5.Text = "" : TextBox6.Text = "" : TextBox7.Text = "" : TextBox8.Text = "" : TextBox9.Text = "" : TextBox10.Text = "" : TextBox11.Text = ""
        TextBox5.Text = sayfa.Document.Links(1).GetAttribute("href")
        TextBox6.Text = sayfa.Document.Links(2).GetAttribute("href")
        TextBox7.Text = sayfa.Document.Links(3).GetAttribute("href")
        TextBox8.Text = sayfa.Document.Links(4).GetAttribute("href")
        TextBox9.Text = sayfa.Document.Links(5).GetAttribute("href")
        TextBox10.Text = sayfa.Document.Links(6).GetAttribute("href")
        TextBox11.Text = sayfa.Document.Links(7).GetAttribute("href")
        On Error Resume Next
        Timer4.Enabled = False
        Timer5.Enabled = True
    End Sub

    Private Sub sayfa_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles sayfa.DocumentCompleted
        On Error Resume Next
        ' Each load of sayfa fills the boxes as well, but without emptying them first.
        TextBox5.Text = sayfa.Document.Links(1).GetAttribute("href")
        TextBox6.Text = sayfa.Document.Links(2).GetAttribute("href")
        TextBox7.Text = sayfa.Document.Links(3).GetAttribute("href")
        TextBox8.Text = sayfa.Document.Links(4).GetAttribute("href")
        TextBox9.Text = sayfa.Document.Links(5).GetAttribute("href")
        TextBox10.Text = sayfa.Document.Links(6).GetAttribute("href")
        TextBox11.Text = sayfa.Document.Links(7).GetAttribute("href")
    End Sub

    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        On Error Resume Next
        ' Boxes 5 to 11 are tested in order, and the first one longer than 75 characters picks the
        ' link that is clicked. If TextBox5 has 40 characters and TextBox6 has 90, link 2 is
        ' clicked. When none qualifies, the error label is moved into view.
        If TextBox5.Text.Length > 75 Then : sayfa.Document.Links(1).InvokeMember("click")
        ElseIf TextBox6.Text.Length > 75 Then : sayfa.Document.Links(2).InvokeMember("click")
        ElseIf TextBox7.Text.Length > 75 Then : sayfa.Document.Links(3).InvokeMember("click")
        ElseIf TextBox8.Text.Length > 75 Then : sayfa.Document.Links(4).InvokeMember("click")
        ElseIf TextBox9.Text.Length > 75 Then : sayfa.Document.Links(5).InvokeMember("click")
        ElseIf TextBox10.Text.Length > 75 Then : sayfa.Document.Links(6).InvokeMember("click")
        ElseIf TextBox11.Text.Length > 75 Then : sayfa.Document.Links(7).InvokeMember("click")
        Else : hata.Top = "110" : End If
        ' The results browser is shown again in every case.
        WebBrowser1.Visible = True
        Timer5.Enabled = False
    End Sub

    Private Sub iletişim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iletişim.Click
        On Error Resume Next
        ' The address is opened with the system's default handler.
        Process.Start("https://www.facebook.com/pages/contact-page/100000000000000")
    End Sub

    Private Sub mp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mp3.Click
        On Error Resume Next
        hakkında.Show()
    End Sub

    Private Sub şarkı_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles şarkı.KeyDown
        On Error Resume Next
        ' Enter starts the same search as the search button.
        If e.KeyCode = Keys.Enter Then WebBrowser1.Navigate("http://www.site.example/youtube/test/search/" & Uri.EscapeDataString(şarkı.Text)) : arandi = True : şarkı.Items.Add(şarkı.Text) : logo.Visible = False
    End Sub

    Private Sub muzik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

    End Sub

    Private Sub AyarlarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        test.Show()
    End Sub


    Private Sub şarkı_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles şarkı.SelectedIndexChanged

    End Sub
End Class
