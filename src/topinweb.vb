''' <summary>
''' Runs a search inside the embedded browser. The typed query is rewritten from Turkish letters to
''' ASCII, put into the page's "q" field and submitted by clicking image inputs. A one-shot timer
''' then copies the text of fifty fixed link positions into the result list. Picking a list entry
''' clicks the link at the same position, so the position tables in Timer1_Tick and
''' liste_SelectedIndexChanged must stay in step. Each click on the list locks it behind a countdown
''' that Timer3 keeps in Label12's text, while the other handlers reset the browser, open other
''' windows, repaint an advertisement control and end the program on close.
''' </summary>
Public Class topinweb
    ''' <summary>
    ''' Holds the query only while Button1_Click rewrites it; no other method reads it.
    ''' </summary>
    Dim degistir As String
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' If the page has no document yet or no "q" element, the failing step is skipped and the
        ' later steps, including the history entry and the timer start, still run.
        On Error Resume Next
        degistir = ara2.Text
        ' Each Replace maps one Turkish letter to its ASCII look-alike, upper and lower case
        ' separately, so "Şişe Ğı" becomes "Sise Gi"; dotless ı goes to i and dotted İ goes to I.
        degistir = Replace(degistir, "ş", "s")
        degistir = Replace(degistir, "Ş", "S")
        degistir = Replace(degistir, "ğ", "g")
        degistir = Replace(degistir, "Ğ", "G")
        degistir = Replace(degistir, "ö", "o")
        degistir = Replace(degistir, "Ö", "O")
        degistir = Replace(degistir, "ü", "u")
        degistir = Replace(degistir, "Ü", "U")
        degistir = Replace(degistir, "ç", "c")
        degistir = Replace(degistir, "Ç", "C")
        degistir = Replace(degistir, "ı", "i")
        degistir = Replace(degistir, "İ", "I")
        ara.Text = degistir
        ' The page receives the cleaned text from ara, not the raw text from ara2.
        web.Document.GetElementById("q").SetAttribute("value", ara.Text)
        ' Every input of type "image" is clicked, so a page with two image buttons gets two
        ' clicks.
        For Each elem As HtmlElement In web.Document.GetElementsByTagName("input")
            If elem.GetAttribute("type") = "image" Then
                elem.InvokeMember("click")
            End If
        Next
        ' The raw query, with its Turkish letters, goes into ara2's history on every search,
        ' repeats included.
        ara2.Items.Add(ara2.Text)
        ' The results are read on Timer1's next tick rather than here, so the submitted page has
        ' one timer interval to load before its links are read.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' A link index past the end throws while the argument is being evaluated, so under Resume
        ' Next that Add is skipped and the list gets shorter; the tick still reaches the line that
        ' stops the timer.
        On Error Resume Next
        ' Clearing first rebuilds the list from scratch on each tick instead of appending to the
        ' previous page's entries.
        liste.Items.Clear()
        ' The positions step by four from 1, with wider gaps at 41 to 46, 78 to 83 and 83 to 91.
        ' liste_SelectedIndexChanged clicks the same fifty positions in the same order, so list
        ' index k must match the k-th position here.
        liste.Items.Add(web.Document.Links(1).InnerText)
        liste.Items.Add(web.Document.Links(5).InnerText)
        liste.Items.Add(web.Document.Links(9).InnerText)
        liste.Items.Add(web.Document.Links(13).InnerText)
        liste.Items.Add(web.Document.Links(17).InnerText)
        liste.Items.Add(web.Document.Links(21).InnerText)
        liste.Items.Add(web.Document.Links(25).InnerText)
        liste.Items.Add(web.Document.Links(29).InnerText)
        liste.Items.Add(web.Document.Links(33).InnerText)
        liste.Items.Add(web.Document.Links(37).InnerText)
        liste.Items.Add(web.Document.Links(41).InnerText)
        liste.Items.Add(web.Document.Links(46).InnerText)
        liste.Items.Add(web.Document.Links(50).InnerText)
        liste.Items.Add(web.Document.Links(54).InnerText)
        liste.Items.Add(web.Document.Links(58).InnerText)

        liste.Items.Add(web.Document.Links(62).InnerText)
        liste.Items.Add(web.Document.Links(66).InnerText)
        liste.Items.Add(web.Document.Links(70).InnerText)
        liste.Items.Add(web.Document.Links(74).InnerText)
        liste.Items.Add(web.Document.Links(78).InnerText)
        liste.Items.Add(web.Document.Links(83).InnerText)
        liste.Items.Add(web.Document.Links(91).InnerText)
        liste.Items.Add(web.Document.Links(95).InnerText)
        liste.Items.Add(web.Document.Links(99).InnerText)
        liste.Items.Add(web.Document.Links(103).InnerText)
        liste.Items.Add(web.Document.Links(107).InnerText)
        liste.Items.Add(web.Document.Links(111).InnerText)
        liste.Items.Add(web.Document.Links(115).InnerText)
        liste.Items.Add(web.Document.Links(119).InnerText)
        liste.Items.Add(web.Document.Links(123).InnerText)
        liste.Items.Add(web.Document.Links(127).InnerText)
        liste.Items.Add(web.Document.Links(131).InnerText)
        liste.Items.Add(web.Document.Links(135).InnerText)
        liste.Items.Add(web.Document.Links(139).InnerText)
        liste.Items.Add(web.Document.Links(143).InnerText)
        liste.Items.Add(web.Document.Links(147).InnerText)
        liste.Items.Add(web.Document.Links(151).InnerText)
        liste.Items.Add(web.Document.Links(155).InnerText)
        liste.Items.Add(web.Document.Links(159).InnerText)
        liste.Items.Add(web.Document.Links(163).InnerText)
        liste.Items.Add(web.Document.Links(167).InnerText)
        liste.Items.Add(web.Document.Links(171).InnerText)
        liste.Items.Add(web.Document.Links(175).InnerText)
        liste.Items.Add(web.Document.Links(179).InnerText)
        liste.Items.Add(web.Document.Links(183).InnerText)
        liste.Items.Add(web.Document.Links(187).InnerText)
        liste.Items.Add(web.Document.Links(191).InnerText)
        liste.Items.Add(web.Document.Links(195).InnerText)
        liste.Items.Add(web.Document.Links(199).InnerText)
        liste.Items.Add(web.Document.Links(203).InnerText)
        For i As Integer = 0 To liste.Items.Count - 1
            ' The test compares the item's text, and Exit For means only the first "Top 100" entry
            ' is handled.
            If liste.Items(i) = "Top 100" Then
                ' Setting SelectedIndex raises SelectedIndexChanged, which clicks the link at this
                ' item's position in the page.
                liste.SelectedIndex = i
                ' The two RemoveAt calls drop the last two entries of the list, not the matched
                ' one, so a full list of 50 ends at 48.
                liste.Items.RemoveAt(liste.Items.Count - 1)
                liste.Items.RemoveAt(liste.Items.Count - 1)
                Exit For
            End If
        Next
        ' The count is taken after the "Top 100" trimming, so it equals what the list holds.
        Label4.Text = "Toplam Sonuç: " & liste.Items.Count
        ' Turning the timer off here makes Timer1 a one-shot reader; Button1_Click and liste_Click
        ' turn it back on.
        Timer1.Enabled = False
    End Sub

    Private Sub liste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles liste.Click
        On Error Resume Next
        ' The list stays disabled until Timer3 counts Label12 down to zero, so a second pick
        ' cannot follow straight after the first.
        liste.Enabled = False
        Timer3.Enabled = True
        Label1.Visible = True
        Label12.Visible = True
        Label2.Visible = True
        ' Entries reading ">>" or "<<" restart Timer1, so the list is rebuilt from the page the
        ' browser shows after the matching link was clicked.
        If liste.Text = ">>" Or liste.Text = "<<" Then
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub liste_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles liste.SelectedIndexChanged
        On Error Resume Next
        ' SelectedIndex is an Integer compared with a string, and VB converts the string, so "0"
        ' matches index 0. With no selection the index is -1 and no branch runs.
        If liste.SelectedIndex = "0" Then
            web.Document.Links(1).InvokeMember("click")
        End If
        If liste.SelectedIndex = "1" Then
            web.Document.Links(5).InvokeMember("click")
        End If
        If liste.SelectedIndex = "2" Then
            web.Document.Links(9).InvokeMember("click")
        End If
        If liste.SelectedIndex = "3" Then
            web.Document.Links(13).InvokeMember("click")
        End If
        If liste.SelectedIndex = "4" Then
            web.Document.Links(17).InvokeMember("click")
        End If
        If liste.SelectedIndex = "5" Then
            web.Document.Links(21).InvokeMember("click")
        End If
        If liste.SelectedIndex = "6" Then
            web.Document.Links(25).InvokeMember("click")
        End If
        If liste.SelectedIndex = "7" Then
            web.Document.Links(29).InvokeMember("click")
        End If
        If liste.SelectedIndex = "8" Then
            web.Document.Links(33).InvokeMember("click")
        End If
        If liste.SelectedIndex = "9" Then
            web.Document.Links(37).InvokeMember("click")
        End If
        If liste.SelectedIndex = "10" Then
            web.Document.Links(41).InvokeMember("click")
        End If
        If liste.SelectedIndex = "11" Then
            web.Document.Links(46).InvokeMember("click")
        End If
        If liste.SelectedIndex = "12" Then
            web.Document.Links(50).InvokeMember("click")
        End If
        If liste.SelectedIndex = "13" Then
            web.Document.Links(54).InvokeMember("click")
        End If
        If liste.SelectedIndex = "14" Then
            web.Document.Links(58).InvokeMember("click")
        End If
        If liste.SelectedIndex = "15" Then
            web.Document.Links(62).InvokeMember("click")
        End If
        If liste.SelectedIndex = "16" Then
            web.Document.Links(66).InvokeMember("click")
        End If
        If liste.SelectedIndex = "17" Then
            web.Document.Links(70).InvokeMember("click")
        End If
        If liste.SelectedIndex = "18" Then
            web.Document.Links(74).InvokeMember("click")
        End If
        If liste.SelectedIndex = "19" Then
            web.Document.Links(78).InvokeMember("click")
        End If
        If liste.SelectedIndex = "20" Then
            ' Indexes 20 and 21 map to positions 83 and 91, the widest gap in the table, which
            ' mirrors Timer1_Tick.
            web.Document.Links(83).InvokeMember("click")
        End If
        If liste.SelectedIndex = "21" Then
            web.Document.Links(91).InvokeMember("click")
        End If
        If liste.SelectedIndex = "22" Then
            web.Document.Links(95).InvokeMember("click")
        End If
        If liste.SelectedIndex = "23" Then
            web.Document.Links(99).InvokeMember("click")
        End If
        If liste.SelectedIndex = "24" Then
            web.Document.Links(103).InvokeMember("click")
        End If
        If liste.SelectedIndex = "25" Then
            web.Document.Links(107).InvokeMember("click")
        End If
        If liste.SelectedIndex = "26" Then
            web.Document.Links(111).InvokeMember("click")
        End If
        If liste.SelectedIndex = "27" Then
            web.Document.Links(115).InvokeMember("click")
        End If
        If liste.SelectedIndex = "28" Then
            web.Document.Links(119).InvokeMember("click")
        End If
        If liste.SelectedIndex = "29" Then
            web.Document.Links(123).InvokeMember("click")
        End If
        If liste.SelectedIndex = "30" Then
            web.Document.Links(127).InvokeMember("click")
        End If
        If liste.SelectedIndex = "31" Then
            web.Document.Links(131).InvokeMember("click")
        End If
        If liste.SelectedIndex = "32" Then
            web.Document.Links(135).InvokeMember("click")
        End If
        If liste.SelectedIndex = "33" Then
            web.Document.Links(139).InvokeMember("click")
        End If
        If liste.SelectedIndex = "34" Then
            web.Document.Links(143).InvokeMember("click")
        End If
        If liste.SelectedIndex = "35" Then
            web.Document.Links(147).InvokeMember("click")
        End If
        If liste.SelectedIndex = "36" Then
            web.Document.Links(151).InvokeMember("click")
        End If
        If liste.SelectedIndex = "37" Then
            web.Document.Links(155).InvokeMember("click")
        End If
        If liste.SelectedIndex = "38" Then
            web.Document.Links(159).InvokeMember("click")
        End If
        If liste.SelectedIndex = "39" Then
            web.Document.Links(163).InvokeMember("click")
        End If
        If liste.SelectedIndex = "40" Then
            web.Document.Links(167).InvokeMember("click")
        End If
        If liste.SelectedIndex = "41" Then
            web.Document.Links(171).InvokeMember("click")
        End If
        If liste.SelectedIndex = "42" Then
            web.Document.Links(175).InvokeMember("click")
        End If
        If liste.SelectedIndex = "43" Then
            web.Document.Links(179).InvokeMember("click")
        End If
        If liste.SelectedIndex = "44" Then
            web.Document.Links(183).InvokeMember("click")
        End If
        If liste.SelectedIndex = "45" Then
            web.Document.Links(187).InvokeMember("click")
        End If
        If liste.SelectedIndex = "46" Then
            web.Document.Links(191).InvokeMember("click")
        End If
        If liste.SelectedIndex = "47" Then
            web.Document.Links(195).InvokeMember("click")
        End If
        If liste.SelectedIndex = "48" Then
            web.Document.Links(199).InvokeMember("click")
        End If
        If liste.SelectedIndex = "49" Then
            web.Document.Links(203).InvokeMember("click")
        End If

    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Label12's text is the counter itself: it is converted to a number, decreased by one and
        ' written back, so a count starting at "30" reaches "0" after thirty ticks.
        Label12.Text = Label12.Text - 1
        If Label12.Text = "0" Then
            liste.Enabled = True
            Label1.Visible = False
            Label12.Visible = False
            Label2.Visible = False
            ' Resetting the text to "30" prepares the next countdown that liste_Click starts, and
            ' Timer3 then stops itself.
            Label12.Text = "30"
            Timer3.Enabled = False
        End If
    End Sub

    Private Sub topinweb_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Application.Exit ends the whole program, including other forms such as hakkında, not
        ' only this window.
        Application.Exit()
    End Sub

    Private Sub mp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mp3.Click
        On Error Resume Next
        ' Show opens hakkında without blocking, so this form stays usable.
        hakkında.Show()
    End Sub

    Private Sub iletişim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iletişim.Click
        On Error Resume Next
        Dim link As String = "https://contact.example/pages/app-page/100000000000000"
        ' Process.Start passes the address to the system's default handler; if that fails, Resume
        ' Next discards the error and nothing happens.
        System.Diagnostics.Process.Start(link)
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Refresh makes reklam repaint on every Timer2 tick.
        reklam.Refresh()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Navigate loads the page asynchronously, so the message box can appear before the page is
        ' ready.
        web.Navigate("http://www.topinweb.com")
        MsgBox("Yenileme başarılı! Yeniden kelime girerek arama yapınız!")
        ' Only the two texts and the result entries are cleared; ara2 keeps its history of earlier
        ' searches.
        ara.Text = ""
        ara2.Text = ""
        liste.Items.Clear()
    End Sub
End Class
