Imports System.Reflection

''' <summary>
''' xUnit creates a new instance for every test, so each test gets its own topinweb window.
''' </summary>
Public Class topinwebTest
    Implements IDisposable

    Private ReadOnly pencere As New topinweb()

    Public Sub New()
        pencere.Show()
        ' The page in web counts as ready only once it contains the element with id "q".
        Assert.True(Bekle(Function() pencere.web.Document IsNot Nothing AndAlso pencere.web.Document.GetElementById("q") IsNot Nothing))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        pencere.Dispose()
    End Sub

    Private Function Ara(ByVal metin As String) As String()
        pencere.ara2.Text = metin
        pencere.Button1.PerformClick()
        ' Timer1 runs while a search is in progress, so the list is read only after it has
        ' stopped.
        Assert.True(Bekle(Function() Not pencere.Timer1.Enabled))
        Return pencere.liste.Items.Cast(Of String)().ToArray()
    End Function

    ' A click on the list: the selection first, then Click, as the mouse does.
    Private Sub Seç(ByVal sıra As Integer)
        pencere.liste.SelectedIndex = sıra
        ' OnClick is protected and is called through reflection after SelectedIndex is set,
        ' because the handler reads the selection.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pencere.liste, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub AramaBulunanŞarkılarıListeler()
        Assert.Equal({"Gülpembe", "Dağlar Dağlar", "Arkadaşım Eşşek"}, Ara("barış"))
        ' ara holds the term without Turkish letters: "barış" becomes "baris".
        Assert.Equal("baris", pencere.ara.Text)
        Assert.Equal("Toplam Sonuç: 3", pencere.Label4.Text)
        Assert.Contains("barış", pencere.ara2.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub SeçilenŞarkıİndirilirVeListeSayaçBitinceAçılır()
        Dim yol As String = İndirilen("Tarkan - Kis Gunesi.mp3")
        ' Entry 11 of the "tarkan" results is "Kış Güneşi"; the saved file name uses "Kis Gunesi".
        Assert.Equal("Kış Güneşi", Ara("tarkan")(11))
        ' Timer3 drives the countdown; a 10 ms interval lets it finish within the test.
        pencere.Timer3.Interval = 10
        Seç(11)
        Assert.False(pencere.liste.Enabled)
        Assert.True(pencere.Label12.Visible)
        Assert.True(Bekle(Function() File.Exists(yol)))
        Assert.True(Bekle(Function() pencere.liste.Enabled))
        ' After the countdown, Label12 is reset to "30" and hidden, and the list is enabled again.
        Assert.Equal("30", pencere.Label12.Text)
        Assert.False(pencere.Label12.Visible)
    End Sub

    <Fact>
    Public Sub İleriVeGeriSonrakiVeÖncekiSayfayıOkur()
        Dim ilk As String() = Ara("e")
        Assert.Equal(21, ilk.Length)
        ' A full page of "e" results is 20 songs plus ">>" as entry 20.
        Assert.Equal(">>", ilk(20))
        pencere.Timer3.Interval = 10
        Seç(20)
        Assert.True(Bekle(Function() Not pencere.Timer1.Enabled))
        ' On the next page, "<<" is entry 0 and 13 results are counted.
        Assert.Equal("<<", pencere.liste.Items(0))
        Assert.Equal("Toplam Sonuç: 13", pencere.Label4.Text)
        ' The countdown disables the list, so the next click waits for it to be enabled again.
        Assert.True(Bekle(Function() pencere.liste.Enabled))
        Seç(0)
        Assert.True(Bekle(Function() Not pencere.Timer1.Enabled))
        Assert.Equal(ilk, pencere.liste.Items.Cast(Of String)().ToArray())
    End Sub

    <Fact>
    Public Sub BulunamayanAramaTop100eGiderVeToplamListeyiSayar()
        ' A search with no match lists only "Top 100", and web navigates to /top100.
        Assert.Equal({"Top 100"}, Ara("zzz"))
        Assert.Equal("Toplam Sonuç: 1", pencere.Label4.Text)
        Assert.True(Bekle(Function() pencere.web.Url.AbsolutePath = "/top100"))
    End Sub

    <Fact>
    Public Sub F5AnaSayfayıYükleyipAramayıSiler()
        Ara("tarkan")
        Dim mesaj As Form = Nothing
        ' Button2 shows a modal message box; this timer keeps ticking in the box's loop and closes
        ' it, or PerformClick would not return.
        Dim kapatıcı As New Timer() With {.Interval = 200, .Enabled = True}
        AddHandler kapatıcı.Tick, Sub()
                                      mesaj = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name.Contains("MessageBox"))
                                      If mesaj IsNot Nothing Then mesaj.Close()
                                  End Sub
        pencere.Button2.PerformClick()
        kapatıcı.Dispose()
        ' A non-null mesaj proves a message box was shown.
        Assert.NotNull(mesaj)
        Assert.Equal("", pencere.ara.Text)
        Assert.Equal("", pencere.ara2.Text)
        Assert.Empty(pencere.liste.Items)
        Assert.True(Bekle(Function() pencere.web.Document IsNot Nothing AndAlso pencere.web.Document.GetElementById("q") IsNot Nothing))
    End Sub

    <Fact>
    Public Sub ReklamTimer2İleYenilenir()
        Assert.True(Bekle(Function() pencere.reklam.Document IsNot Nothing))
        Dim ilk As String = pencere.reklam.Document.Links(0).InnerText
        ' The ad refreshes every 20000 ms by default; 100 ms makes a refresh happen during the
        ' test.
        Assert.Equal(20000, pencere.Timer2.Interval)
        pencere.Timer2.Interval = 100
        Assert.True(Bekle(Function() pencere.reklam.Document IsNot Nothing AndAlso pencere.reklam.Document.Links(0).InnerText <> ilk))
    End Sub
End Class
