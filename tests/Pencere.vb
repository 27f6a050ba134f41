' The windows are driven on the test's own thread, one test at a time: Mono's Windows Forms keeps a
' message queue per thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Pencere
    ' Runs the message loop until the condition holds or the time is up.
    Function Bekle(ByVal koşul As Func(Of Boolean), Optional ByVal saniye As Integer = 30) As Boolean
        Dim son As Date = Now.AddSeconds(saniye)
        Do Until koşul() OrElse Now > son
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return koşul()
    End Function

    ' Where the web engine saves what it downloads; the file is removed first.
    Function İndirilen(ByVal ad As String) As String
        Dim yol As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads", ad)
        File.Delete(yol)
        Return yol
    End Function
End Module

Public Class HakkındaTest
    <Fact>
    Public Sub HakkındaMenüsüHakkındaPenceresiniAçar()
        For Each pencere As Form In {New topinweb(), New muzik()}
            pencere.Show()
            pencere.Controls.OfType(Of MenuStrip)().Single().Items("mp3").PerformClick()
            Dim hakkında As hakkında = Application.OpenForms.OfType(Of hakkında)().Single()
            Assert.Equal("Hakkında", hakkında.Text)
            Assert.Equal("MP3INDIRMECE " & GetType(topinweb).Assembly.GetName().Version.ToString(), hakkında.Label1.Text)
            hakkında.Dispose()
            pencere.Dispose()
        Next
    End Sub
End Class
