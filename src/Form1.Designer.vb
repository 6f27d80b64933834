Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label62 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel20 As Panel
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label65 As Label
    Friend WithEvents Label74 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents pnlRetension As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Label50 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents MaskedTextBox4 As MaskedTextBox
    Friend WithEvents MaskedTextBox5 As MaskedTextBox
    Friend WithEvents Button22 As Button
    Friend WithEvents Label70 As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents Label72 As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents Label75 As Label
    Friend WithEvents Button25 As Button
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Label52 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents btnMenu As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents Button17 As Button
    Friend WithEvents Button24 As Button
    Friend WithEvents Button26 As Button
    Friend WithEvents Button27 As Button
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents Button28 As Button
    Friend WithEvents TitleLabel As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Button30 As Button
    Friend WithEvents Button29 As Button
    Friend WithEvents Label36 As Label
    Friend WithEvents lblversion As Label
    Friend WithEvents BGWgettime As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button31 As Button
    Friend WithEvents Button34 As Button
    Friend WithEvents Button33 As Button

    Private Sub InitializeComponent()
        Me.TitleLabel = New Label()
        Me.ListBox1 = New ListBox()
        Me.ListBox2 = New ListBox()
        Me.Panel2 = New Panel()
        Me.CheckBox1 = New CheckBox()
        Me.pnlCorrectedTime = New Panel()
        Me.Label8 = New Label()
        Me.pnlDVRTime = New Panel()
        Me.TextBox16 = New TextBox()
        Me.TextBox18 = New TextBox()
        Me.TextBox19 = New TextBox()
        Me.TextBox20 = New TextBox()
        Me.Label64 = New Label()
        Me.Label67 = New Label()
        Me.pnlFootageTime = New Panel()
        Me.Label9 = New Label()
        Me.pnlStorage = New Panel()
        Me.TextBox2 = New TextBox()
        Me.TextBox5 = New TextBox()
        Me.TextBox6 = New TextBox()
        Me.TextBox7 = New TextBox()
        Me.ComboBox1 = New ComboBox()
        Me.ComboBox2 = New ComboBox()
        Me.Label48 = New Label()
        Me.Label60 = New Label()
        Me.Label61 = New Label()
        Me.Label62 = New Label()
        Me.Label30 = New Label()
        Me.PnlAbout = New Panel()
        Me.Button14 = New Button()
        Me.ComboBox5 = New ComboBox()
        Me.pnlRetension = New Panel()
        Me.ComboBox3 = New ComboBox()
        Me.ComboBox4 = New ComboBox()
        Me.Label50 = New Label()
        Me.Label58 = New Label()
        Me.Label59 = New Label()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Dock = DockStyle.Top
        Me.TitleLabel.Size = New Size(420, 24)
        Me.TitleLabel.Text = "DVR Time Calculator"
        '
        'ListBox1
        '
        Me.ListBox1.Location = New Point(12, 36)
        Me.ListBox1.DrawMode = DrawMode.OwnerDrawVariable
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.Size = New Size(190, 120)
        '
        'ListBox2
        '
        Me.ListBox2.Location = New Point(218, 36)
        Me.ListBox2.DrawMode = DrawMode.OwnerDrawVariable
        Me.ListBox2.HorizontalScrollbar = True
        Me.ListBox2.Size = New Size(190, 120)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Location = New Point(0, 24)
        Me.Panel2.Size = New Size(420, 276)
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New Point(12, 12)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Text = "Check for updates on startup"
        '
        'pnlCorrectedTime
        '
        Me.pnlCorrectedTime.Controls.Add(Me.Label8)
        Me.pnlCorrectedTime.Location = New Point(0, 24)
        Me.pnlCorrectedTime.Size = New Size(420, 276)
        '
        'Label8
        '
        Me.Label8.Location = New Point(12, 12)
        '
        'pnlDVRTime
        '
        Me.pnlDVRTime.Controls.Add(Me.TextBox16)
        Me.pnlDVRTime.Controls.Add(Me.TextBox18)
        Me.pnlDVRTime.Controls.Add(Me.TextBox19)
        Me.pnlDVRTime.Controls.Add(Me.TextBox20)
        Me.pnlDVRTime.Controls.Add(Me.Label64)
        Me.pnlDVRTime.Controls.Add(Me.Label67)
        Me.pnlDVRTime.Location = New Point(0, 24)
        Me.pnlDVRTime.Size = New Size(420, 276)
        '
        'TextBox16
        '
        Me.TextBox16.Location = New Point(12, 12)
        Me.TextBox16.Size = New Size(40, 20)
        '
        'TextBox18
        '
        Me.TextBox18.Location = New Point(58, 12)
        Me.TextBox18.Size = New Size(40, 20)
        '
        'TextBox19
        '
        Me.TextBox19.Location = New Point(104, 12)
        Me.TextBox19.Size = New Size(40, 20)
        '
        'TextBox20
        '
        Me.TextBox20.Location = New Point(150, 12)
        Me.TextBox20.Size = New Size(40, 20)
        '
        'Label64
        '
        Me.Label64.Location = New Point(12, 44)
        '
        'Label67
        '
        Me.Label67.Location = New Point(12, 72)
        '
        'pnlFootageTime
        '
        Me.pnlFootageTime.Controls.Add(Me.Label9)
        Me.pnlFootageTime.Location = New Point(0, 24)
        Me.pnlFootageTime.Size = New Size(420, 276)
        '
        'Label9
        '
        Me.Label9.Location = New Point(12, 12)
        '
        'pnlStorage
        '
        Me.pnlStorage.Controls.Add(Me.TextBox2)
        Me.pnlStorage.Controls.Add(Me.TextBox5)
        Me.pnlStorage.Controls.Add(Me.TextBox6)
        Me.pnlStorage.Controls.Add(Me.TextBox7)
        Me.pnlStorage.Controls.Add(Me.ComboBox1)
        Me.pnlStorage.Controls.Add(Me.ComboBox2)
        Me.pnlStorage.Controls.Add(Me.Label48)
        Me.pnlStorage.Controls.Add(Me.Label60)
        Me.pnlStorage.Controls.Add(Me.Label61)
        Me.pnlStorage.Controls.Add(Me.Label62)
        Me.pnlStorage.Controls.Add(Me.Label30)
        Me.pnlStorage.Location = New Point(0, 24)
        Me.pnlStorage.Size = New Size(420, 276)
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Point(12, 12)
        Me.TextBox2.Size = New Size(40, 20)
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Point(58, 12)
        Me.TextBox5.Size = New Size(40, 20)
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Point(104, 12)
        Me.TextBox6.Size = New Size(40, 20)
        '
        'TextBox7
        '
        Me.TextBox7.Location = New Point(150, 12)
        Me.TextBox7.Size = New Size(40, 20)
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New Point(12, 44)
        Me.ComboBox1.DrawMode = DrawMode.OwnerDrawFixed
        Me.ComboBox1.Items.AddRange(New Object() {"1", "2"})
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New Point(150, 44)
        Me.ComboBox2.DrawMode = DrawMode.OwnerDrawFixed
        Me.ComboBox2.Items.AddRange(New Object() {"1", "2", "3", "4"})
        '
        'Label48
        '
        Me.Label48.Location = New Point(12, 80)
        '
        'Label60
        '
        Me.Label60.Location = New Point(12, 104)
        '
        'Label61
        '
        Me.Label61.Location = New Point(12, 128)
        '
        'Label62
        '
        Me.Label62.Location = New Point(12, 152)
        '
        'Label30
        '
        Me.Label30.Location = New Point(12, 176)
        '
        'PnlAbout
        '
        Me.PnlAbout.Controls.Add(Me.Button14)
        Me.PnlAbout.Controls.Add(Me.ComboBox5)
        Me.PnlAbout.Location = New Point(0, 24)
        Me.PnlAbout.Size = New Size(420, 276)
        '
        'Button14
        '
        Me.Button14.Location = New Point(12, 12)
        '
        'ComboBox5
        '
        Me.ComboBox5.Location = New Point(12, 44)
        Me.ComboBox5.DrawMode = DrawMode.OwnerDrawFixed
        Me.ComboBox5.Items.AddRange(New Object() {"pool.ntp.org", "time.nist.gov", "time.windows.com"})
        Me.ComboBox5.Size = New Size(200, 21)
        '
        'pnlRetension
        '
        Me.pnlRetension.Controls.Add(Me.ComboBox3)
        Me.pnlRetension.Controls.Add(Me.ComboBox4)
        Me.pnlRetension.Controls.Add(Me.Label50)
        Me.pnlRetension.Controls.Add(Me.Label58)
        Me.pnlRetension.Controls.Add(Me.Label59)
        Me.pnlRetension.Location = New Point(0, 24)
        Me.pnlRetension.Size = New Size(420, 276)
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New Point(12, 12)
        Me.ComboBox3.DrawMode = DrawMode.OwnerDrawFixed
        Me.ComboBox3.Items.AddRange(New Object() {"1"})
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New Point(150, 12)
        Me.ComboBox4.DrawMode = DrawMode.OwnerDrawFixed
        Me.ComboBox4.Items.AddRange(New Object() {"1"})
        '
        'Label50
        '
        Me.Label50.Location = New Point(12, 44)
        '
        'Label58
        '
        Me.Label58.Location = New Point(12, 68)
        '
        'Label59
        '
        Me.Label59.Location = New Point(12, 92)
        '
        'Form1
        '
        Me.ClientSize = New Size(420, 300)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlCorrectedTime)
        Me.Controls.Add(Me.pnlDVRTime)
        Me.Controls.Add(Me.pnlFootageTime)
        Me.Controls.Add(Me.pnlStorage)
        Me.Controls.Add(Me.PnlAbout)
        Me.Controls.Add(Me.pnlRetension)
        Me.ResumeLayout(False)
    End Sub

End Class
