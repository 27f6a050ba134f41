<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class muzik
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(muzik))
        Me.muzik_ara = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.sayfa = New System.Windows.Forms.WebBrowser()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.bilgi = New System.Windows.Forms.Label()
        Me.bar = New System.Windows.Forms.ProgressBar()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.logo = New System.Windows.Forms.PictureBox()
        Me.hata = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mp3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.iletişim = New System.Windows.Forms.ToolStripMenuItem()
        Me.şarkı = New System.Windows.Forms.ComboBox()
        Me.başlık = New System.Windows.Forms.TextBox()
        CType(Me.logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'muzik_ara
        '
        Me.muzik_ara.BackColor = System.Drawing.Color.DarkOrange
        Me.muzik_ara.BackgroundImage = CType(resources.GetObject("muzik_ara.BackgroundImage"), System.Drawing.Image)
        Me.muzik_ara.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.muzik_ara.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.muzik_ara.ForeColor = System.Drawing.Color.White
        Me.muzik_ara.Location = New System.Drawing.Point(388, 34)
        Me.muzik_ara.Name = "muzik_ara"
        Me.muzik_ara.Size = New System.Drawing.Size(80, 28)
        Me.muzik_ara.TabIndex = 17
        Me.muzik_ara.Text = "Ara"
        Me.muzik_ara.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(11, 281)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(354, 20)
        Me.TextBox1.TabIndex = 14
        '
        'WebBrowser1
        '
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 66)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(472, 178)
        Me.WebBrowser1.TabIndex = 13
        Me.WebBrowser1.Url = New System.Uri("http://www.site.example/youtube/test", System.UriKind.Absolute)
        '
        'sayfa
        '
        Me.sayfa.IsWebBrowserContextMenuEnabled = False
        Me.sayfa.Location = New System.Drawing.Point(496, 250)
        Me.sayfa.MinimumSize = New System.Drawing.Size(20, 20)
        Me.sayfa.Name = "sayfa"
        Me.sayfa.ScriptErrorsSuppressed = True
        Me.sayfa.ScrollBarsEnabled = False
        Me.sayfa.Size = New System.Drawing.Size(258, 69)
        Me.sayfa.TabIndex = 18
        Me.sayfa.Url = New System.Uri("http://www.youtube-mp3.org/tr", System.UriKind.Absolute)
        Me.sayfa.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 5000
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(382, 279)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(36, 30)
        Me.Button1.TabIndex = 19
        Me.Button1.UseVisualStyleBackColor = True
        '
        'bilgi
        '
        Me.bilgi.AutoSize = True
        Me.bilgi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.bilgi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bilgi.Location = New System.Drawing.Point(104, 318)
        Me.bilgi.Name = "bilgi"
        Me.bilgi.Size = New System.Drawing.Size(267, 20)
        Me.bilgi.TabIndex = 20
        Me.bilgi.Text = "İndirme Bağlantısı Hazırlanıyor..."
        '
        'bar
        '
        Me.bar.BackColor = System.Drawing.Color.Gray
        Me.bar.ForeColor = System.Drawing.Color.Cyan
        Me.bar.Location = New System.Drawing.Point(108, 341)
        Me.bar.Name = "bar"
        Me.bar.Size = New System.Drawing.Size(257, 23)
        Me.bar.TabIndex = 21
        Me.bar.Value = 15
        '
        'Timer3
        '
        Me.Timer3.Interval = 700
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(546, 198)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(100, 20)
        Me.TextBox10.TabIndex = 22
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(546, 224)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(100, 20)
        Me.TextBox11.TabIndex = 23
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(546, 67)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(100, 20)
        Me.TextBox5.TabIndex = 25
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(546, 93)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(100, 20)
        Me.TextBox6.TabIndex = 24
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(546, 146)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(100, 20)
        Me.TextBox8.TabIndex = 26
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(546, 120)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(100, 20)
        Me.TextBox7.TabIndex = 27
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(546, 172)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(100, 20)
        Me.TextBox9.TabIndex = 29
        '
        'Timer4
        '
        Me.Timer4.Interval = 1500
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Location = New System.Drawing.Point(662, 57)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.ScriptErrorsSuppressed = True
        Me.WebBrowser2.Size = New System.Drawing.Size(93, 115)
        Me.WebBrowser2.TabIndex = 30
        Me.WebBrowser2.Url = New System.Uri("http://site.example/yt-mp3/mp3.html", System.UriKind.Absolute)
        '
        'Timer5
        '
        Me.Timer5.Interval = 4000
        '
        'logo
        '
        Me.logo.Image = CType(resources.GetObject("logo.Image"), System.Drawing.Image)
        Me.logo.Location = New System.Drawing.Point(12, 184)
        Me.logo.Name = "logo"
        Me.logo.Size = New System.Drawing.Size(471, 177)
        Me.logo.TabIndex = 31
        Me.logo.TabStop = False
        '
        'hata
        '
        Me.hata.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.hata.ForeColor = System.Drawing.Color.Red
        Me.hata.Location = New System.Drawing.Point(2, 394)
        Me.hata.Name = "hata"
        Me.hata.Size = New System.Drawing.Size(460, 47)
        Me.hata.TabIndex = 32
        Me.hata.Text = "Bir hata oluştu. Bu mp3 indirilemedi. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lütfen başka m" & _
            "p3 deneyiniz . . ."
        Me.hata.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mp3, Me.iletişim})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(474, 24)
        Me.MenuStrip1.TabIndex = 33
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mp3
        '
        Me.mp3.Name = "mp3"
        Me.mp3.Size = New System.Drawing.Size(69, 20)
        Me.mp3.Text = "Hakkında"
        '
        'iletişim
        '
        Me.iletişim.Name = "iletişim"
        Me.iletişim.Size = New System.Drawing.Size(57, 20)
        Me.iletişim.Text = "İletişim"
        '
        'şarkı
        '
        Me.şarkı.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.şarkı.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.şarkı.FormattingEnabled = True
        Me.şarkı.Location = New System.Drawing.Point(3, 36)
        Me.şarkı.Name = "şarkı"
        Me.şarkı.Size = New System.Drawing.Size(379, 24)
        Me.şarkı.TabIndex = 34
        Me.şarkı.Text = "tarkan"
        '
        'başlık
        '
        Me.başlık.Location = New System.Drawing.Point(12, 370)
        Me.başlık.Name = "başlık"
        Me.başlık.Size = New System.Drawing.Size(450, 20)
        Me.başlık.TabIndex = 35
        '
        'muzik
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 253)
        Me.Controls.Add(Me.başlık)
        Me.Controls.Add(Me.şarkı)
        Me.Controls.Add(Me.hata)
        Me.Controls.Add(Me.logo)
        Me.Controls.Add(Me.WebBrowser2)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.bar)
        Me.Controls.Add(Me.bilgi)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.sayfa)
        Me.Controls.Add(Me.muzik_ara)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "muzik"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MP3 İNDİRMECE 1.1"
        CType(Me.logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents muzik_ara As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents sayfa As System.Windows.Forms.WebBrowser
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents bilgi As System.Windows.Forms.Label
    Friend WithEvents bar As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents logo As System.Windows.Forms.PictureBox
    Friend WithEvents hata As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mp3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents iletişim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents şarkı As System.Windows.Forms.ComboBox
    Friend WithEvents başlık As System.Windows.Forms.TextBox

End Class
