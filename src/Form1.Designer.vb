Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents Button5 As System.Windows.Forms.Button
    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。  
    ' コード エディタで変更しないでください。
    Public WithEvents WebClient1 As System.Net.WebClient
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents AxWebBrowser1 As AxSHDocVw.AxWebBrowser
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents min_menu As System.Windows.Forms.ContextMenu
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox5 As System.Windows.Forms.ListBox
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
    Me.WebClient1 = New System.Net.WebClient
    Me.TabControl1 = New System.Windows.Forms.TabControl
    Me.TabPage1 = New System.Windows.Forms.TabPage
    Me.ListBox2 = New System.Windows.Forms.ListBox
    Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
    Me.MenuItem6 = New System.Windows.Forms.MenuItem
    Me.MenuItem10 = New System.Windows.Forms.MenuItem
    Me.MenuItem7 = New System.Windows.Forms.MenuItem
    Me.TabPage5 = New System.Windows.Forms.TabPage
    Me.ListBox4 = New System.Windows.Forms.ListBox
    Me.Button4 = New System.Windows.Forms.Button
    Me.ComboBox3 = New System.Windows.Forms.ComboBox
    Me.Label5 = New System.Windows.Forms.Label
    Me.TabPage2 = New System.Windows.Forms.TabPage
    Me.AxWebBrowser1 = New AxSHDocVw.AxWebBrowser
    Me.TabPage3 = New System.Windows.Forms.TabPage
    Me.ListBox5 = New System.Windows.Forms.ListBox
    Me.Button1 = New System.Windows.Forms.Button
    Me.TabPage4 = New System.Windows.Forms.TabPage
    Me.Button5 = New System.Windows.Forms.Button
    Me.CheckBox8 = New System.Windows.Forms.CheckBox
    Me.CheckBox7 = New System.Windows.Forms.CheckBox
    Me.CheckBox6 = New System.Windows.Forms.CheckBox
    Me.CheckBox5 = New System.Windows.Forms.CheckBox
    Me.CheckBox4 = New System.Windows.Forms.CheckBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.ComboBox2 = New System.Windows.Forms.ComboBox
    Me.Button3 = New System.Windows.Forms.Button
    Me.ComboBox1 = New System.Windows.Forms.ComboBox
    Me.TextBox3 = New System.Windows.Forms.TextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.ListBox3 = New System.Windows.Forms.ListBox
    Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
    Me.MenuItem8 = New System.Windows.Forms.MenuItem
    Me.CheckBox3 = New System.Windows.Forms.CheckBox
    Me.CheckBox1 = New System.Windows.Forms.CheckBox
    Me.CheckBox2 = New System.Windows.Forms.CheckBox
    Me.Button2 = New System.Windows.Forms.Button
    Me.TextBox2 = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.TabPage6 = New System.Windows.Forms.TabPage
    Me.TextBox4 = New System.Windows.Forms.TextBox
    Me.ListBox1 = New System.Windows.Forms.ListBox
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.Splitter1 = New System.Windows.Forms.Splitter
    Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
    Me.MenuItem9 = New System.Windows.Forms.MenuItem
    Me.MenuItem11 = New System.Windows.Forms.MenuItem
    Me.MenuItem2 = New System.Windows.Forms.MenuItem
    Me.MenuItem3 = New System.Windows.Forms.MenuItem
    Me.MenuItem4 = New System.Windows.Forms.MenuItem
    Me.MenuItem12 = New System.Windows.Forms.MenuItem
    Me.MenuItem13 = New System.Windows.Forms.MenuItem
    Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
    Me.min_menu = New System.Windows.Forms.ContextMenu
    Me.MenuItem1 = New System.Windows.Forms.MenuItem
    Me.MenuItem5 = New System.Windows.Forms.MenuItem
    Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
    Me.TabControl1.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.TabPage5.SuspendLayout()
    Me.TabPage2.SuspendLayout()
    CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabPage3.SuspendLayout()
    Me.TabPage4.SuspendLayout()
    Me.TabPage6.SuspendLayout()
    Me.SuspendLayout()
    '
    'WebClient1
    '
    Me.WebClient1.BaseAddress = ""
    Me.WebClient1.CachePolicy = Nothing
    Me.WebClient1.Credentials = Nothing
    Me.WebClient1.Encoding = CType(resources.GetObject("WebClient1.Encoding"), System.Text.Encoding)
    Me.WebClient1.Headers = CType(resources.GetObject("WebClient1.Headers"), System.Net.WebHeaderCollection)
    Me.WebClient1.QueryString = CType(resources.GetObject("WebClient1.QueryString"), System.Collections.Specialized.NameValueCollection)
    Me.WebClient1.UseDefaultCredentials = False
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabPage1)
    Me.TabControl1.Controls.Add(Me.TabPage5)
    Me.TabControl1.Controls.Add(Me.TabPage2)
    Me.TabControl1.Controls.Add(Me.TabPage3)
    Me.TabControl1.Controls.Add(Me.TabPage4)
    Me.TabControl1.Controls.Add(Me.TabPage6)
    Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TabControl1.Location = New System.Drawing.Point(0, 184)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.Size = New System.Drawing.Size(884, 287)
    Me.TabControl1.TabIndex = 4
    '
    'TabPage1
    '
    Me.TabPage1.Controls.Add(Me.ListBox2)
    Me.TabPage1.Location = New System.Drawing.Point(4, 21)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Size = New System.Drawing.Size(876, 262)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "タスク"
    '
    'ListBox2
    '
    Me.ListBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.ListBox2.ContextMenu = Me.ContextMenu1
    Me.ListBox2.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ListBox2.ForeColor = System.Drawing.Color.Lime
    Me.ListBox2.ItemHeight = 12
    Me.ListBox2.Location = New System.Drawing.Point(0, 0)
    Me.ListBox2.Name = "ListBox2"
    Me.ListBox2.Size = New System.Drawing.Size(876, 256)
    Me.ListBox2.TabIndex = 0
    '
    'ContextMenu1
    '
    Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem6, Me.MenuItem10, Me.MenuItem7})
    '
    'MenuItem6
    '
    Me.MenuItem6.Index = 0
    Me.MenuItem6.Text = "タスクから削除"
    '
    'MenuItem10
    '
    Me.MenuItem10.Index = 1
    Me.MenuItem10.Text = "無視datに追加"
    '
    'MenuItem7
    '
    Me.MenuItem7.Index = 2
    Me.MenuItem7.Text = "ビューワーで表示"
    '
    'TabPage5
    '
    Me.TabPage5.Controls.Add(Me.ListBox4)
    Me.TabPage5.Controls.Add(Me.Button4)
    Me.TabPage5.Controls.Add(Me.ComboBox3)
    Me.TabPage5.Controls.Add(Me.Label5)
    Me.TabPage5.Location = New System.Drawing.Point(4, 21)
    Me.TabPage5.Name = "TabPage5"
    Me.TabPage5.Size = New System.Drawing.Size(876, 262)
    Me.TabPage5.TabIndex = 4
    Me.TabPage5.Text = "検索"
    '
    'ListBox4
    '
    Me.ListBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ListBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.ListBox4.ForeColor = System.Drawing.Color.Lime
    Me.ListBox4.ItemHeight = 12
    Me.ListBox4.Location = New System.Drawing.Point(0, 32)
    Me.ListBox4.Name = "ListBox4"
    Me.ListBox4.Size = New System.Drawing.Size(872, 220)
    Me.ListBox4.TabIndex = 3
    '
    'Button4
    '
    Me.Button4.Location = New System.Drawing.Point(352, 8)
    Me.Button4.Name = "Button4"
    Me.Button4.Size = New System.Drawing.Size(48, 24)
    Me.Button4.TabIndex = 2
    Me.Button4.Text = "検索"
    '
    'ComboBox3
    '
    Me.ComboBox3.Location = New System.Drawing.Point(72, 8)
    Me.ComboBox3.Name = "ComboBox3"
    Me.ComboBox3.Size = New System.Drawing.Size(272, 20)
    Me.ComboBox3.TabIndex = 1
    '
    'Label5
    '
    Me.Label5.Location = New System.Drawing.Point(8, 8)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(64, 16)
    Me.Label5.TabIndex = 0
    Me.Label5.Text = "検索ワード"
    '
    'TabPage2
    '
    Me.TabPage2.Controls.Add(Me.AxWebBrowser1)
    Me.TabPage2.Location = New System.Drawing.Point(4, 21)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Size = New System.Drawing.Size(876, 262)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "ビューワー"
    '
    'AxWebBrowser1
    '
    Me.AxWebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.AxWebBrowser1.Enabled = True
    Me.AxWebBrowser1.Location = New System.Drawing.Point(0, 0)
    Me.AxWebBrowser1.OcxState = CType(resources.GetObject("AxWebBrowser1.OcxState"), System.Windows.Forms.AxHost.State)
    Me.AxWebBrowser1.Size = New System.Drawing.Size(876, 262)
    Me.AxWebBrowser1.TabIndex = 1
    '
    'TabPage3
    '
    Me.TabPage3.Controls.Add(Me.ListBox5)
    Me.TabPage3.Controls.Add(Me.Button1)
    Me.TabPage3.Location = New System.Drawing.Point(4, 21)
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.Size = New System.Drawing.Size(876, 262)
    Me.TabPage3.TabIndex = 2
    Me.TabPage3.Text = "ログ"
    '
    'ListBox5
    '
    Me.ListBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ListBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.ListBox5.ForeColor = System.Drawing.Color.Lime
    Me.ListBox5.ItemHeight = 12
    Me.ListBox5.Location = New System.Drawing.Point(0, 40)
    Me.ListBox5.Name = "ListBox5"
    Me.ListBox5.Size = New System.Drawing.Size(880, 220)
    Me.ListBox5.TabIndex = 2
    '
    'Button1
    '
    Me.Button1.Location = New System.Drawing.Point(8, 8)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(80, 24)
    Me.Button1.TabIndex = 1
    Me.Button1.Text = "ログの消去"
    '
    'TabPage4
    '
    Me.TabPage4.Controls.Add(Me.Button5)
    Me.TabPage4.Controls.Add(Me.CheckBox8)
    Me.TabPage4.Controls.Add(Me.CheckBox7)
    Me.TabPage4.Controls.Add(Me.CheckBox6)
    Me.TabPage4.Controls.Add(Me.CheckBox5)
    Me.TabPage4.Controls.Add(Me.CheckBox4)
    Me.TabPage4.Controls.Add(Me.Label4)
    Me.TabPage4.Controls.Add(Me.Label3)
    Me.TabPage4.Controls.Add(Me.ComboBox2)
    Me.TabPage4.Controls.Add(Me.Button3)
    Me.TabPage4.Controls.Add(Me.ComboBox1)
    Me.TabPage4.Controls.Add(Me.TextBox3)
    Me.TabPage4.Controls.Add(Me.Label2)
    Me.TabPage4.Controls.Add(Me.ListBox3)
    Me.TabPage4.Controls.Add(Me.CheckBox3)
    Me.TabPage4.Controls.Add(Me.CheckBox1)
    Me.TabPage4.Controls.Add(Me.CheckBox2)
    Me.TabPage4.Controls.Add(Me.Button2)
    Me.TabPage4.Controls.Add(Me.TextBox2)
    Me.TabPage4.Controls.Add(Me.Label1)
    Me.TabPage4.Location = New System.Drawing.Point(4, 21)
    Me.TabPage4.Name = "TabPage4"
    Me.TabPage4.Size = New System.Drawing.Size(876, 262)
    Me.TabPage4.TabIndex = 3
    Me.TabPage4.Text = "設定"
    '
    'Button5
    '
    Me.Button5.Location = New System.Drawing.Point(8, 230)
    Me.Button5.Name = "Button5"
    Me.Button5.Size = New System.Drawing.Size(264, 25)
    Me.Button5.TabIndex = 22
    Me.Button5.Text = "設定を保存する"
    Me.Button5.UseVisualStyleBackColor = True
    '
    'CheckBox8
    '
    Me.CheckBox8.Enabled = False
    Me.CheckBox8.Location = New System.Drawing.Point(8, 208)
    Me.CheckBox8.Name = "CheckBox8"
    Me.CheckBox8.Size = New System.Drawing.Size(264, 16)
    Me.CheckBox8.TabIndex = 21
    Me.CheckBox8.Text = "ビューワーはHTML形式で開く"
    '
    'CheckBox7
    '
    Me.CheckBox7.Location = New System.Drawing.Point(8, 184)
    Me.CheckBox7.Name = "CheckBox7"
    Me.CheckBox7.Size = New System.Drawing.Size(264, 16)
    Me.CheckBox7.TabIndex = 20
    Me.CheckBox7.Text = "dat落ちしたスレをタスクから自動削除"
    '
    'CheckBox6
    '
    Me.CheckBox6.Location = New System.Drawing.Point(8, 160)
    Me.CheckBox6.Name = "CheckBox6"
    Me.CheckBox6.Size = New System.Drawing.Size(248, 16)
    Me.CheckBox6.TabIndex = 19
    Me.CheckBox6.Text = "VIP内のリンクをタスクに追加"
    '
    'CheckBox5
    '
    Me.CheckBox5.Location = New System.Drawing.Point(8, 136)
    Me.CheckBox5.Name = "CheckBox5"
    Me.CheckBox5.Size = New System.Drawing.Size(240, 16)
    Me.CheckBox5.TabIndex = 18
    Me.CheckBox5.Text = "タスク内のdatを自動取得する"
    '
    'CheckBox4
    '
    Me.CheckBox4.Location = New System.Drawing.Point(8, 112)
    Me.CheckBox4.Name = "CheckBox4"
    Me.CheckBox4.Size = New System.Drawing.Size(216, 16)
    Me.CheckBox4.TabIndex = 17
    Me.CheckBox4.Text = "変換時に色付けをする"
    '
    'Label4
    '
    Me.Label4.Location = New System.Drawing.Point(472, 24)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(32, 16)
    Me.Label4.TabIndex = 16
    Me.Label4.Text = "条件"
    '
    'Label3
    '
    Me.Label3.Location = New System.Drawing.Point(600, 24)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(32, 16)
    Me.Label3.TabIndex = 15
    Me.Label3.Text = "色"
    '
    'ComboBox2
    '
    Me.ComboBox2.Location = New System.Drawing.Point(632, 24)
    Me.ComboBox2.Name = "ComboBox2"
    Me.ComboBox2.Size = New System.Drawing.Size(88, 20)
    Me.ComboBox2.TabIndex = 13
    '
    'Button3
    '
    Me.Button3.Location = New System.Drawing.Point(728, 24)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(128, 24)
    Me.Button3.TabIndex = 14
    Me.Button3.Text = "追加"
    '
    'ComboBox1
    '
    Me.ComboBox1.Items.AddRange(New Object() {"名前", "ID", "メール", "本文"})
    Me.ComboBox1.Location = New System.Drawing.Point(512, 24)
    Me.ComboBox1.Name = "ComboBox1"
    Me.ComboBox1.Size = New System.Drawing.Size(88, 20)
    Me.ComboBox1.TabIndex = 12
    '
    'TextBox3
    '
    Me.TextBox3.Location = New System.Drawing.Point(296, 24)
    Me.TextBox3.Name = "TextBox3"
    Me.TextBox3.Size = New System.Drawing.Size(168, 19)
    Me.TextBox3.TabIndex = 11
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(296, 8)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(192, 16)
    Me.Label2.TabIndex = 10
    Me.Label2.Text = "dat自動変換色付け条件"
    '
    'ListBox3
    '
    Me.ListBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ListBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.ListBox3.ContextMenu = Me.ContextMenu2
    Me.ListBox3.ForeColor = System.Drawing.Color.Lime
    Me.ListBox3.ItemHeight = 12
    Me.ListBox3.Location = New System.Drawing.Point(296, 48)
    Me.ListBox3.Name = "ListBox3"
    Me.ListBox3.Size = New System.Drawing.Size(580, 208)
    Me.ListBox3.TabIndex = 9
    '
    'ContextMenu2
    '
    Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8})
    '
    'MenuItem8
    '
    Me.MenuItem8.Index = 0
    Me.MenuItem8.Text = "削除"
    '
    'CheckBox3
    '
    Me.CheckBox3.Location = New System.Drawing.Point(8, 88)
    Me.CheckBox3.Name = "CheckBox3"
    Me.CheckBox3.Size = New System.Drawing.Size(216, 16)
    Me.CheckBox3.TabIndex = 8
    Me.CheckBox3.Text = "dat取得時に自動HTML変換"
    '
    'CheckBox1
    '
    Me.CheckBox1.Location = New System.Drawing.Point(8, 64)
    Me.CheckBox1.Name = "CheckBox1"
    Me.CheckBox1.Size = New System.Drawing.Size(224, 16)
    Me.CheckBox1.TabIndex = 7
    Me.CheckBox1.Text = "dat取得と同時にsubject.txtも更新する"
    '
    'CheckBox2
    '
    Me.CheckBox2.Location = New System.Drawing.Point(8, 40)
    Me.CheckBox2.Name = "CheckBox2"
    Me.CheckBox2.Size = New System.Drawing.Size(224, 16)
    Me.CheckBox2.TabIndex = 6
    Me.CheckBox2.Text = "datをレスごとに改行する"
    '
    'Button2
    '
    Me.Button2.Location = New System.Drawing.Point(232, 8)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(40, 24)
    Me.Button2.TabIndex = 2
    Me.Button2.Text = "変更"
    '
    'TextBox2
    '
    Me.TextBox2.Location = New System.Drawing.Point(80, 8)
    Me.TextBox2.Name = "TextBox2"
    Me.TextBox2.Size = New System.Drawing.Size(136, 19)
    Me.TextBox2.TabIndex = 1
    Me.TextBox2.Text = "TextBox2"
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(8, 8)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(80, 16)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "取得時間"
    '
    'TabPage6
    '
    Me.TabPage6.Controls.Add(Me.TextBox4)
    Me.TabPage6.Location = New System.Drawing.Point(4, 21)
    Me.TabPage6.Name = "TabPage6"
    Me.TabPage6.Size = New System.Drawing.Size(876, 262)
    Me.TabPage6.TabIndex = 5
    Me.TabPage6.Text = "無視dat"
    '
    'TextBox4
    '
    Me.TextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.TextBox4.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TextBox4.ForeColor = System.Drawing.Color.Lime
    Me.TextBox4.Location = New System.Drawing.Point(0, 0)
    Me.TextBox4.Multiline = True
    Me.TextBox4.Name = "TextBox4"
    Me.TextBox4.Size = New System.Drawing.Size(876, 262)
    Me.TextBox4.TabIndex = 0
    '
    'ListBox1
    '
    Me.ListBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Top
    Me.ListBox1.ForeColor = System.Drawing.Color.Lime
    Me.ListBox1.ItemHeight = 12
    Me.ListBox1.Location = New System.Drawing.Point(0, 0)
    Me.ListBox1.Name = "ListBox1"
    Me.ListBox1.Size = New System.Drawing.Size(884, 184)
    Me.ListBox1.TabIndex = 3
    '
    'Timer1
    '
    Me.Timer1.Interval = 30000
    '
    'Splitter1
    '
    Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
    Me.Splitter1.Location = New System.Drawing.Point(0, 184)
    Me.Splitter1.Name = "Splitter1"
    Me.Splitter1.Size = New System.Drawing.Size(884, 3)
    Me.Splitter1.TabIndex = 7
    Me.Splitter1.TabStop = False
    '
    'MainMenu1
    '
    Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem9, Me.MenuItem2, Me.MenuItem12})
    '
    'MenuItem9
    '
    Me.MenuItem9.Index = 0
    Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem11})
    Me.MenuItem9.Text = "ファイル(&F)"
    '
    'MenuItem11
    '
    Me.MenuItem11.Index = 0
    Me.MenuItem11.Text = "終了(&X)"
    '
    'MenuItem2
    '
    Me.MenuItem2.Index = 1
    Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItem4})
    Me.MenuItem2.Text = "更新(&R)"
    '
    'MenuItem3
    '
    Me.MenuItem3.Index = 0
    Me.MenuItem3.Shortcut = System.Windows.Forms.Shortcut.F1
    Me.MenuItem3.Text = "subject(&S)"
    '
    'MenuItem4
    '
    Me.MenuItem4.Index = 1
    Me.MenuItem4.Shortcut = System.Windows.Forms.Shortcut.F5
    Me.MenuItem4.Text = "dat(&D)"
    '
    'MenuItem12
    '
    Me.MenuItem12.Index = 2
    Me.MenuItem12.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem13})
    Me.MenuItem12.Text = "ヘルプ(&H)"
    '
    'MenuItem13
    '
    Me.MenuItem13.Index = 0
    Me.MenuItem13.Text = "バージョン情報(&A)"
    '
    'ProgressBar1
    '
    Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.ProgressBar1.Location = New System.Drawing.Point(0, 471)
    Me.ProgressBar1.Maximum = 10
    Me.ProgressBar1.Name = "ProgressBar1"
    Me.ProgressBar1.Size = New System.Drawing.Size(884, 16)
    Me.ProgressBar1.TabIndex = 9
    '
    'min_menu
    '
    Me.min_menu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem5})
    '
    'MenuItem1
    '
    Me.MenuItem1.Index = 0
    Me.MenuItem1.Text = "元に戻す"
    '
    'MenuItem5
    '
    Me.MenuItem5.Index = 1
    Me.MenuItem5.Text = "終了"
    '
    'NotifyIcon1
    '
    Me.NotifyIcon1.ContextMenu = Me.min_menu
    Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
    Me.NotifyIcon1.Text = "起動中..."
    Me.NotifyIcon1.Visible = True
    '
    'Form1
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
    Me.ClientSize = New System.Drawing.Size(884, 487)
    Me.Controls.Add(Me.Splitter1)
    Me.Controls.Add(Me.TabControl1)
    Me.Controls.Add(Me.ListBox1)
    Me.Controls.Add(Me.ProgressBar1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Menu = Me.MainMenu1
    Me.Name = "Form1"
    Me.Text = "Manny3"
    Me.TabControl1.ResumeLayout(False)
    Me.TabPage1.ResumeLayout(False)
    Me.TabPage5.ResumeLayout(False)
    Me.TabPage2.ResumeLayout(False)
    CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage3.ResumeLayout(False)
    Me.TabPage4.ResumeLayout(False)
    Me.TabPage4.PerformLayout()
    Me.TabPage6.ResumeLayout(False)
    Me.TabPage6.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

#End Region
End Class
