Imports System.Reflection

''' <summary>
''' xUnit creates a new instance for every test, so each test gets its own muzik window, shown in
''' the constructor and disposed afterwards.
''' </summary>
Public Class muzikTest
    Implements IDisposable

    Private ReadOnly pencere As New muzik()

    Public Sub New()
        pencere.Show()
        ' Every test starts only once both WebBrowser1 and sayfa have a loaded document; Bekle
        ' gives up after 30 seconds and returns false, which fails the constructor.
        Assert.True(Bekle(Function() pencere.WebBrowser1.Document IsNot Nothing AndAlso pencere.sayfa.Document IsNot Nothing))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        pencere.Dispose()
    End Sub

    Private Function Sonuçlar() As String()
        ' While WebBrowser1 has no document this returns an empty array instead of throwing, so
        ' Bekle conditions can poll it from the start.
        If pencere.WebBrowser1.Document Is Nothing Then Return {}
        ' Link texts in document order; callers compare either the first entry or the whole
        ' sequence.
        Return pencere.WebBrowser1.Document.Links.Cast(Of HtmlElement)().Select(Function(bağlantı) bağlantı.InnerText).ToArray()
    End Function

    ' Searches with Ara, clicks the first result and waits until the timers' chain has ended.
    Private Sub İlkSonucuSeç(ByVal metin As String, ByVal sonuç As String)
        pencere.şarkı.Text = metin
        pencere.muzik_ara.PerformClick()
        Assert.True(Bekle(Function() Sonuçlar().FirstOrDefault() = sonuç))
        ' The link is clicked through the DOM, as a user would, which starts the timers' chain.
        pencere.WebBrowser1.Document.Links(0).InvokeMember("click")
        ' The steps are awaited in order: bar moves to Top 130, then its value passes 15, then
        ' Timer1, Timer2, Timer4 and Timer5 are all stopped.
        Assert.True(Bekle(Function() pencere.bar.Top = 130))
        Assert.True(Bekle(Function() pencere.bar.Value > 15))
        Assert.True(Bekle(Function() Not (pencere.Timer1.Enabled Or pencere.Timer2.Enabled Or pencere.Timer4.Enabled Or pencere.Timer5.Enabled)))
        Assert.True(pencere.WebBrowser1.Visible)
        ' When the chain has ended, the results page is still there, with title "Test..." and the
        ' same first result.
        Assert.True(Bekle(Function() pencere.WebBrowser1.DocumentTitle = "Test..." AndAlso Sonuçlar().FirstOrDefault() = sonuç))
    End Sub

    Private Function Bağlantılar() As String()
        ' The tests treat a value longer than 75 characters in any of these seven boxes as a
        ' produced download link.
        Return {pencere.TextBox5, pencere.TextBox6, pencere.TextBox7, pencere.TextBox8, pencere.TextBox9, pencere.TextBox10, pencere.TextBox11}.Select(Function(kutu) kutu.Text).ToArray()
    End Function

    <Fact>
    Public Sub AraVeEnterVideolarıListeler()
        pencere.şarkı.Text = "barış"
        pencere.muzik_ara.PerformClick()
        ' The logo is hidden as soon as the search starts, before any results arrive.
        Assert.False(pencere.logo.Visible)
        Assert.True(Bekle(Function() Sonuçlar().SequenceEqual({"Barış Manço - Gülpembe", "Barış Manço - Dağlar Dağlar", "Barış Manço - Arkadaşım Eşşek"})))
        pencere.şarkı.Text = "duman"
        ' OnKeyDown is protected, so it is called through reflection to simulate pressing Enter in
        ' şarkı without real keyboard input.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pencere.şarkı, {New KeyEventArgs(Keys.Enter)})
        Assert.True(Bekle(Function() Sonuçlar().SequenceEqual({"Duman - Bu Akşam", "Duman - Her Şeyi Yak"})))
        Assert.True(pencere.WebBrowser1.Visible)
        ' Each searched term is added to şarkı's items, in the order searched.
        Assert.Equal({"barış", "duman"}, pencere.şarkı.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub SeçilenVideoMp3Olarakİndirilir()
        Dim yol As String = İndirilen("Baris Manco - Gulpembe.mp3")
        İlkSonucuSeç("barış", "Barış Manço - Gülpembe")
        ' TextBox1 receives the watch address of the clicked video.
        Assert.Equal("http://www.youtube.com/watch?v=v0000000020", pencere.TextBox1.Text)
        Assert.Contains(Bağlantılar(), Function(bağlantı) bağlantı.Length > 75)
        Assert.True(Bekle(Function() File.Exists(yol)))
        Assert.Equal(&HFF, File.ReadAllBytes(yol)(0))
        ' On success hata stays at Top 800; the failing conversion moves it to 110.
        Assert.Equal(800, pencere.hata.Top)
        ' The next video picked is converted in its turn, not the one before it again.
        Dim ikinci As String = İndirilen("Duman - Bu Aksam.mp3")
        İlkSonucuSeç("duman", "Duman - Bu Akşam")
        Assert.True(Bekle(Function() File.Exists(ikinci)))
        Assert.Equal(&HFF, File.ReadAllBytes(ikinci)(0))
    End Sub

    <Fact>
    Public Sub DönüştürülemeyenVideoİndirilmez()
        Dim yol As String = İndirilen("Tarkan - Megamix (Bir Saat).mp3")
        İlkSonucuSeç("megamix", "Tarkan - Megamix (Bir Saat)")
        Assert.DoesNotContain(Bağlantılar(), Function(bağlantı) bağlantı.Length > 75)
        Assert.False(File.Exists(yol))
        ' A failed conversion moves hata to Top 110, and no link or file is produced.
        Assert.Equal(110, pencere.hata.Top)
    End Sub

    <Fact>
    Public Sub SıfırlaDönüştürücüyüYenidenYükler()
        ' Button1 must undo this state: results hidden, bar at 55, a URL in sayfa's youtube-url
        ' field.
        pencere.WebBrowser1.Visible = False
        pencere.bar.Value = 55
        pencere.sayfa.Document.GetElementById("youtube-url").SetAttribute("value", "http://www.youtube.com/watch?v=v0000000020")
        pencere.Button1.PerformClick()
        Assert.True(pencere.WebBrowser1.Visible)
        Assert.Equal(15, pencere.bar.Value)
        Assert.Equal(400, pencere.bar.Top)
        Assert.Equal(500, pencere.bilgi.Top)
        ' The field only becomes empty once sayfa has been reloaded, so the wait confirms the
        ' reload.
        Assert.True(Bekle(Function() pencere.sayfa.Document IsNot Nothing AndAlso pencere.sayfa.Document.GetElementById("youtube-url").GetAttribute("value") = ""))
    End Sub
End Class
