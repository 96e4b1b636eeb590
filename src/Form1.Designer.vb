Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TextBox_曲数 = New System.Windows.Forms.TextBox()
        Me.TextBox_開始No = New System.Windows.Forms.TextBox()
        Me.TextBox_LOAD = New System.Windows.Forms.TextBox()
        Me.TextBox_PLAY = New System.Windows.Forms.TextBox()
        Me.TextBox_INIT = New System.Windows.Forms.TextBox()
        Me.TextBox_SIZE = New System.Windows.Forms.TextBox()
        Me.TextBox_NTSC = New System.Windows.Forms.TextBox()
        Me.TextBox_CHIP = New System.Windows.Forms.TextBox()
        Me.TextBox_BANK = New System.Windows.Forms.TextBox()
        Me.Button_NSF作成 = New System.Windows.Forms.Button()
        Me.TextBox_ROMファイル = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox_曲名 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox_コメント = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.保存設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.対応タイトルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.メドレーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.がんばれゴエモンToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.一括作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NCF作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.コマンドパッチ表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CRC確認ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox_アーティスト = New System.Windows.Forms.TextBox()
        Me.TextBox_コピーライト = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox_BGM = New System.Windows.Forms.TextBox()
        Me.TextBox_SE = New System.Windows.Forms.TextBox()
        Me.RadioButton_BGM = New System.Windows.Forms.RadioButton()
        Me.RadioButton_ALL = New System.Windows.Forms.RadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_曲名文字数 = New System.Windows.Forms.Label()
        Me.Label_アーティスト文字数 = New System.Windows.Forms.Label()
        Me.Label_コピーライト文字数 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBox_拡張音源 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label_SONG_NO表示 = New System.Windows.Forms.Label()
        Me.Label_NSF_E_トラック表示 = New System.Windows.Forms.Label()
        Me.Label_現在トラック数 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label_NSF_E_TRACK数 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label_NSF_E_使用できる曲No = New System.Windows.Forms.Label()
        Me.Button_NSF_E_クリア = New System.Windows.Forms.Button()
        Me.Button_NSF_E_曲Noコピー = New System.Windows.Forms.Button()
        Me.Button_NSF_E_編集 = New System.Windows.Forms.Button()
        Me.RichTextBox_NSF_E = New System.Windows.Forms.RichTextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.切り取りToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ペーストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.元に戻すToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListView_NSF_E = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TextBox_NSF_E_ファイル = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox_曲数
        '
        Me.TextBox_曲数.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_曲数.Location = New System.Drawing.Point(7, 53)
        Me.TextBox_曲数.Name = "TextBox_曲数"
        Me.TextBox_曲数.ReadOnly = True
        Me.TextBox_曲数.Size = New System.Drawing.Size(40, 19)
        Me.TextBox_曲数.TabIndex = 50
        Me.TextBox_曲数.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_開始No
        '
        Me.TextBox_開始No.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_開始No.Location = New System.Drawing.Point(53, 53)
        Me.TextBox_開始No.Name = "TextBox_開始No"
        Me.TextBox_開始No.ReadOnly = True
        Me.TextBox_開始No.Size = New System.Drawing.Size(40, 19)
        Me.TextBox_開始No.TabIndex = 50
        Me.TextBox_開始No.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_LOAD
        '
        Me.TextBox_LOAD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_LOAD.Location = New System.Drawing.Point(99, 53)
        Me.TextBox_LOAD.Name = "TextBox_LOAD"
        Me.TextBox_LOAD.ReadOnly = True
        Me.TextBox_LOAD.Size = New System.Drawing.Size(40, 19)
        Me.TextBox_LOAD.TabIndex = 50
        Me.TextBox_LOAD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_PLAY
        '
        Me.TextBox_PLAY.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_PLAY.Location = New System.Drawing.Point(191, 53)
        Me.TextBox_PLAY.Name = "TextBox_PLAY"
        Me.TextBox_PLAY.ReadOnly = True
        Me.TextBox_PLAY.Size = New System.Drawing.Size(40, 19)
        Me.TextBox_PLAY.TabIndex = 50
        Me.TextBox_PLAY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_INIT
        '
        Me.TextBox_INIT.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_INIT.Location = New System.Drawing.Point(145, 53)
        Me.TextBox_INIT.Name = "TextBox_INIT"
        Me.TextBox_INIT.ReadOnly = True
        Me.TextBox_INIT.Size = New System.Drawing.Size(40, 19)
        Me.TextBox_INIT.TabIndex = 50
        Me.TextBox_INIT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_SIZE
        '
        Me.TextBox_SIZE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_SIZE.Location = New System.Drawing.Point(237, 53)
        Me.TextBox_SIZE.Name = "TextBox_SIZE"
        Me.TextBox_SIZE.ReadOnly = True
        Me.TextBox_SIZE.Size = New System.Drawing.Size(40, 19)
        Me.TextBox_SIZE.TabIndex = 50
        Me.TextBox_SIZE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_NTSC
        '
        Me.TextBox_NTSC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_NTSC.Location = New System.Drawing.Point(283, 53)
        Me.TextBox_NTSC.Name = "TextBox_NTSC"
        Me.TextBox_NTSC.ReadOnly = True
        Me.TextBox_NTSC.Size = New System.Drawing.Size(40, 19)
        Me.TextBox_NTSC.TabIndex = 50
        Me.TextBox_NTSC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_CHIP
        '
        Me.TextBox_CHIP.Location = New System.Drawing.Point(329, 53)
        Me.TextBox_CHIP.Name = "TextBox_CHIP"
        Me.TextBox_CHIP.ReadOnly = True
        Me.TextBox_CHIP.Size = New System.Drawing.Size(40, 19)
        Me.TextBox_CHIP.TabIndex = 50
        Me.TextBox_CHIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_BANK
        '
        Me.TextBox_BANK.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_BANK.Location = New System.Drawing.Point(7, 90)
        Me.TextBox_BANK.Name = "TextBox_BANK"
        Me.TextBox_BANK.ReadOnly = True
        Me.TextBox_BANK.Size = New System.Drawing.Size(132, 19)
        Me.TextBox_BANK.TabIndex = 50
        Me.TextBox_BANK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_NSF作成
        '
        Me.Button_NSF作成.Enabled = False
        Me.Button_NSF作成.Location = New System.Drawing.Point(305, 190)
        Me.Button_NSF作成.Name = "Button_NSF作成"
        Me.Button_NSF作成.Size = New System.Drawing.Size(64, 23)
        Me.Button_NSF作成.TabIndex = 1
        Me.Button_NSF作成.Text = "NSF作成"
        Me.Button_NSF作成.UseVisualStyleBackColor = True
        '
        'TextBox_ROMファイル
        '
        Me.TextBox_ROMファイル.Location = New System.Drawing.Point(99, 12)
        Me.TextBox_ROMファイル.Name = "TextBox_ROMファイル"
        Me.TextBox_ROMファイル.ReadOnly = True
        Me.TextBox_ROMファイル.Size = New System.Drawing.Size(270, 19)
        Me.TextBox_ROMファイル.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "曲数"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(52, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "開始No"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(105, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "LOAD"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(150, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "INIT"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(195, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "PLAY"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(242, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "SIZE"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(288, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "NTSC"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(334, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "CHIP"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(57, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "BANK"
        '
        'TextBox_曲名
        '
        Me.TextBox_曲名.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_曲名.Location = New System.Drawing.Point(99, 115)
        Me.TextBox_曲名.MaxLength = 100
        Me.TextBox_曲名.Name = "TextBox_曲名"
        Me.TextBox_曲名.Size = New System.Drawing.Size(247, 19)
        Me.TextBox_曲名.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 114)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "タイトル"
        '
        'TextBox_コメント
        '
        Me.TextBox_コメント.Location = New System.Drawing.Point(7, 192)
        Me.TextBox_コメント.Name = "TextBox_コメント"
        Me.TextBox_コメント.ReadOnly = True
        Me.TextBox_コメント.Size = New System.Drawing.Size(198, 19)
        Me.TextBox_コメント.TabIndex = 50
        Me.TextBox_コメント.Text = "ROMファイルをD&Dしてください。"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.保存設定ToolStripMenuItem, Me.対応タイトルToolStripMenuItem, Me.メドレーToolStripMenuItem, Me.一括作成ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(386, 24)
        Me.MenuStrip1.TabIndex = 11
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '保存設定ToolStripMenuItem
        '
        Me.保存設定ToolStripMenuItem.Name = "保存設定ToolStripMenuItem"
        Me.保存設定ToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.保存設定ToolStripMenuItem.Text = "保存設定"
        '
        '対応タイトルToolStripMenuItem
        '
        Me.対応タイトルToolStripMenuItem.Name = "対応タイトルToolStripMenuItem"
        Me.対応タイトルToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.対応タイトルToolStripMenuItem.Text = "対応タイトル"
        '
        'メドレーToolStripMenuItem
        '
        Me.メドレーToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.がんばれゴエモンToolStripMenuItem, Me.NCF作成ToolStripMenuItem, Me.コマンドパッチ表示ToolStripMenuItem, Me.CRC確認ToolStripMenuItem})
        Me.メドレーToolStripMenuItem.Name = "メドレーToolStripMenuItem"
        Me.メドレーToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.メドレーToolStripMenuItem.Text = "オプション"
        '
        'がんばれゴエモンToolStripMenuItem
        '
        Me.がんばれゴエモンToolStripMenuItem.Image = CType(resources.GetObject("がんばれゴエモンToolStripMenuItem.Image"), System.Drawing.Image)
        Me.がんばれゴエモンToolStripMenuItem.Name = "がんばれゴエモンToolStripMenuItem"
        Me.がんばれゴエモンToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.がんばれゴエモンToolStripMenuItem.Text = "がんばれゴエモン 「町BGM」"
        '
        'NCF作成ToolStripMenuItem
        '
        Me.NCF作成ToolStripMenuItem.Name = "NCF作成ToolStripMenuItem"
        Me.NCF作成ToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.NCF作成ToolStripMenuItem.Text = "NCF作成"
        '
        'コマンドパッチ表示ToolStripMenuItem
        '
        Me.コマンドパッチ表示ToolStripMenuItem.Name = "コマンドパッチ表示ToolStripMenuItem"
        Me.コマンドパッチ表示ToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.コマンドパッチ表示ToolStripMenuItem.Text = "コマンドパッチ表示"
        '
        'CRC確認ToolStripMenuItem
        '
        Me.CRC確認ToolStripMenuItem.Name = "CRC確認ToolStripMenuItem"
        Me.CRC確認ToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CRC確認ToolStripMenuItem.Text = "CRC確認"
        '
        '一括作成ToolStripMenuItem
        '
        Me.一括作成ToolStripMenuItem.Name = "一括作成ToolStripMenuItem"
        Me.一括作成ToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.一括作成ToolStripMenuItem.Text = "一括作成"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 12)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "ROMファイル"
        '
        'TextBox_アーティスト
        '
        Me.TextBox_アーティスト.Location = New System.Drawing.Point(99, 140)
        Me.TextBox_アーティスト.Name = "TextBox_アーティスト"
        Me.TextBox_アーティスト.Size = New System.Drawing.Size(247, 19)
        Me.TextBox_アーティスト.TabIndex = 3
        '
        'TextBox_コピーライト
        '
        Me.TextBox_コピーライト.Location = New System.Drawing.Point(99, 165)
        Me.TextBox_コピーライト.Name = "TextBox_コピーライト"
        Me.TextBox_コピーライト.Size = New System.Drawing.Size(247, 19)
        Me.TextBox_コピーライト.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 139)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 12)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "アーティスト"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 164)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 12)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "コピーライト"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(154, 75)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 12)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "BGM"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(202, 75)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "SE"
        '
        'TextBox_BGM
        '
        Me.TextBox_BGM.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_BGM.Location = New System.Drawing.Point(145, 90)
        Me.TextBox_BGM.Name = "TextBox_BGM"
        Me.TextBox_BGM.ReadOnly = True
        Me.TextBox_BGM.Size = New System.Drawing.Size(40, 19)
        Me.TextBox_BGM.TabIndex = 50
        Me.TextBox_BGM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_SE
        '
        Me.TextBox_SE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_SE.Location = New System.Drawing.Point(191, 90)
        Me.TextBox_SE.Name = "TextBox_SE"
        Me.TextBox_SE.ReadOnly = True
        Me.TextBox_SE.Size = New System.Drawing.Size(40, 19)
        Me.TextBox_SE.TabIndex = 50
        Me.TextBox_SE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton_BGM
        '
        Me.RadioButton_BGM.AutoSize = True
        Me.RadioButton_BGM.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton_BGM.Location = New System.Drawing.Point(45, 9)
        Me.RadioButton_BGM.Name = "RadioButton_BGM"
        Me.RadioButton_BGM.Size = New System.Drawing.Size(41, 16)
        Me.RadioButton_BGM.TabIndex = 17
        Me.RadioButton_BGM.Text = "BGM"
        Me.RadioButton_BGM.UseVisualStyleBackColor = True
        '
        'RadioButton_ALL
        '
        Me.RadioButton_ALL.AutoSize = True
        Me.RadioButton_ALL.Checked = True
        Me.RadioButton_ALL.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton_ALL.Location = New System.Drawing.Point(4, 9)
        Me.RadioButton_ALL.Name = "RadioButton_ALL"
        Me.RadioButton_ALL.Size = New System.Drawing.Size(41, 16)
        Me.RadioButton_ALL.TabIndex = 17
        Me.RadioButton_ALL.TabStop = True
        Me.RadioButton_ALL.Text = "ALL"
        Me.RadioButton_ALL.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(31, 126)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 9)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "[半角30まで]"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(31, 151)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 9)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "[半角30まで]"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(31, 176)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 9)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "[半角30まで]"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_ALL)
        Me.GroupBox1.Controls.Add(Me.RadioButton_BGM)
        Me.GroupBox1.Location = New System.Drawing.Point(211, 185)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(88, 29)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        '
        'Label_曲名文字数
        '
        Me.Label_曲名文字数.AutoSize = True
        Me.Label_曲名文字数.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_曲名文字数.Location = New System.Drawing.Point(348, 120)
        Me.Label_曲名文字数.Name = "Label_曲名文字数"
        Me.Label_曲名文字数.Size = New System.Drawing.Size(29, 11)
        Me.Label_曲名文字数.TabIndex = 7
        Me.Label_曲名文字数.Text = "[00]"
        '
        'Label_アーティスト文字数
        '
        Me.Label_アーティスト文字数.AutoSize = True
        Me.Label_アーティスト文字数.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_アーティスト文字数.Location = New System.Drawing.Point(348, 145)
        Me.Label_アーティスト文字数.Name = "Label_アーティスト文字数"
        Me.Label_アーティスト文字数.Size = New System.Drawing.Size(29, 11)
        Me.Label_アーティスト文字数.TabIndex = 7
        Me.Label_アーティスト文字数.Text = "[00]"
        '
        'Label_コピーライト文字数
        '
        Me.Label_コピーライト文字数.AutoSize = True
        Me.Label_コピーライト文字数.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_コピーライト文字数.Location = New System.Drawing.Point(348, 170)
        Me.Label_コピーライト文字数.Name = "Label_コピーライト文字数"
        Me.Label_コピーライト文字数.Size = New System.Drawing.Size(29, 11)
        Me.Label_コピーライト文字数.TabIndex = 7
        Me.Label_コピーライト文字数.Text = "[00]"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(388, 436)
        Me.TabControl1.TabIndex = 52
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TextBox_拡張音源)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.TextBox_曲数)
        Me.TabPage1.Controls.Add(Me.TextBox_SE)
        Me.TabPage1.Controls.Add(Me.TextBox_BANK)
        Me.TabPage1.Controls.Add(Me.TextBox_BGM)
        Me.TabPage1.Controls.Add(Me.TextBox_開始No)
        Me.TabPage1.Controls.Add(Me.TextBox_コピーライト)
        Me.TabPage1.Controls.Add(Me.TextBox_LOAD)
        Me.TabPage1.Controls.Add(Me.TextBox_アーティスト)
        Me.TabPage1.Controls.Add(Me.TextBox_PLAY)
        Me.TabPage1.Controls.Add(Me.TextBox_INIT)
        Me.TabPage1.Controls.Add(Me.TextBox_コメント)
        Me.TabPage1.Controls.Add(Me.TextBox_SIZE)
        Me.TabPage1.Controls.Add(Me.TextBox_曲名)
        Me.TabPage1.Controls.Add(Me.TextBox_NTSC)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.TextBox_CHIP)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Button_NSF作成)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.TextBox_ROMファイル)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label_コピーライト文字数)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label_アーティスト文字数)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label_曲名文字数)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(380, 410)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "NSF作成"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TextBox_拡張音源
        '
        Me.TextBox_拡張音源.Location = New System.Drawing.Point(237, 90)
        Me.TextBox_拡張音源.Name = "TextBox_拡張音源"
        Me.TextBox_拡張音源.ReadOnly = True
        Me.TextBox_拡張音源.Size = New System.Drawing.Size(132, 19)
        Me.TextBox_拡張音源.TabIndex = 52
        Me.TextBox_拡張音源.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(276, 75)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 12)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "拡張音源"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.Label_現在トラック数)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.Button_NSF_E_クリア)
        Me.TabPage2.Controls.Add(Me.Button_NSF_E_曲Noコピー)
        Me.TabPage2.Controls.Add(Me.Button_NSF_E_編集)
        Me.TabPage2.Controls.Add(Me.RichTextBox_NSF_E)
        Me.TabPage2.Controls.Add(Me.ListView_NSF_E)
        Me.TabPage2.Controls.Add(Me.TextBox_NSF_E_ファイル)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(380, 410)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "NSF曲順編集"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(264, 227)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 23)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "ヘルプ"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label_SONG_NO表示)
        Me.GroupBox4.Controls.Add(Me.Label_NSF_E_トラック表示)
        Me.GroupBox4.Location = New System.Drawing.Point(264, 132)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(108, 50)
        Me.GroupBox4.TabIndex = 26
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "カーソル"
        '
        'Label_SONG_NO表示
        '
        Me.Label_SONG_NO表示.AutoSize = True
        Me.Label_SONG_NO表示.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_SONG_NO表示.Location = New System.Drawing.Point(33, 31)
        Me.Label_SONG_NO表示.Name = "Label_SONG_NO表示"
        Me.Label_SONG_NO表示.Size = New System.Drawing.Size(53, 12)
        Me.Label_SONG_NO表示.TabIndex = 24
        Me.Label_SONG_NO表示.Text = "S-No : -"
        '
        'Label_NSF_E_トラック表示
        '
        Me.Label_NSF_E_トラック表示.AutoSize = True
        Me.Label_NSF_E_トラック表示.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_NSF_E_トラック表示.Location = New System.Drawing.Point(9, 15)
        Me.Label_NSF_E_トラック表示.Name = "Label_NSF_E_トラック表示"
        Me.Label_NSF_E_トラック表示.Size = New System.Drawing.Size(77, 12)
        Me.Label_NSF_E_トラック表示.TabIndex = 24
        Me.Label_NSF_E_トラック表示.Text = "トラック : -"
        '
        'Label_現在トラック数
        '
        Me.Label_現在トラック数.AutoSize = True
        Me.Label_現在トラック数.Location = New System.Drawing.Point(61, 39)
        Me.Label_現在トラック数.Name = "Label_現在トラック数"
        Me.Label_現在トラック数.Size = New System.Drawing.Size(60, 12)
        Me.Label_現在トラック数.TabIndex = 25
        Me.Label_現在トラック数.Text = "トラック数：-"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label_NSF_E_TRACK数)
        Me.GroupBox3.Location = New System.Drawing.Point(264, 188)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(108, 33)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "編集中のトラック数"
        '
        'Label_NSF_E_TRACK数
        '
        Me.Label_NSF_E_TRACK数.AutoSize = True
        Me.Label_NSF_E_TRACK数.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_NSF_E_TRACK数.Location = New System.Drawing.Point(47, 15)
        Me.Label_NSF_E_TRACK数.Name = "Label_NSF_E_TRACK数"
        Me.Label_NSF_E_TRACK数.Size = New System.Drawing.Size(11, 12)
        Me.Label_NSF_E_TRACK数.TabIndex = 13
        Me.Label_NSF_E_TRACK数.Text = "0"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label_NSF_E_使用できる曲No)
        Me.GroupBox2.Location = New System.Drawing.Point(264, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(108, 33)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "使用可能[S-No]"
        '
        'Label_NSF_E_使用できる曲No
        '
        Me.Label_NSF_E_使用できる曲No.AutoSize = True
        Me.Label_NSF_E_使用できる曲No.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_NSF_E_使用できる曲No.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_NSF_E_使用できる曲No.Location = New System.Drawing.Point(35, 15)
        Me.Label_NSF_E_使用できる曲No.Name = "Label_NSF_E_使用できる曲No"
        Me.Label_NSF_E_使用できる曲No.Size = New System.Drawing.Size(31, 12)
        Me.Label_NSF_E_使用できる曲No.TabIndex = 16
        Me.Label_NSF_E_使用できる曲No.Text = "0 - 0"
        '
        'Button_NSF_E_クリア
        '
        Me.Button_NSF_E_クリア.Location = New System.Drawing.Point(264, 331)
        Me.Button_NSF_E_クリア.Name = "Button_NSF_E_クリア"
        Me.Button_NSF_E_クリア.Size = New System.Drawing.Size(110, 23)
        Me.Button_NSF_E_クリア.TabIndex = 20
        Me.Button_NSF_E_クリア.Text = "編集ボックス クリア"
        Me.Button_NSF_E_クリア.UseVisualStyleBackColor = True
        '
        'Button_NSF_E_曲Noコピー
        '
        Me.Button_NSF_E_曲Noコピー.Location = New System.Drawing.Point(126, 222)
        Me.Button_NSF_E_曲Noコピー.Name = "Button_NSF_E_曲Noコピー"
        Me.Button_NSF_E_曲Noコピー.Size = New System.Drawing.Size(29, 23)
        Me.Button_NSF_E_曲Noコピー.TabIndex = 19
        Me.Button_NSF_E_曲Noコピー.Text = "→"
        Me.Button_NSF_E_曲Noコピー.UseVisualStyleBackColor = True
        '
        'Button_NSF_E_編集
        '
        Me.Button_NSF_E_編集.Enabled = False
        Me.Button_NSF_E_編集.Location = New System.Drawing.Point(264, 377)
        Me.Button_NSF_E_編集.Name = "Button_NSF_E_編集"
        Me.Button_NSF_E_編集.Size = New System.Drawing.Size(110, 23)
        Me.Button_NSF_E_編集.TabIndex = 18
        Me.Button_NSF_E_編集.Text = "編集"
        Me.Button_NSF_E_編集.UseVisualStyleBackColor = True
        '
        'RichTextBox_NSF_E
        '
        Me.RichTextBox_NSF_E.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RichTextBox_NSF_E.Location = New System.Drawing.Point(161, 54)
        Me.RichTextBox_NSF_E.Name = "RichTextBox_NSF_E"
        Me.RichTextBox_NSF_E.Size = New System.Drawing.Size(97, 348)
        Me.RichTextBox_NSF_E.TabIndex = 17
        Me.RichTextBox_NSF_E.Text = ""
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピーToolStripMenuItem, Me.切り取りToolStripMenuItem, Me.ペーストToolStripMenuItem, Me.元に戻すToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(118, 92)
        '
        'コピーToolStripMenuItem
        '
        Me.コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        Me.コピーToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.コピーToolStripMenuItem.Text = "コピー"
        '
        '切り取りToolStripMenuItem
        '
        Me.切り取りToolStripMenuItem.Name = "切り取りToolStripMenuItem"
        Me.切り取りToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.切り取りToolStripMenuItem.Text = "切り取り"
        '
        'ペーストToolStripMenuItem
        '
        Me.ペーストToolStripMenuItem.Name = "ペーストToolStripMenuItem"
        Me.ペーストToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.ペーストToolStripMenuItem.Text = "貼り付け"
        '
        '元に戻すToolStripMenuItem
        '
        Me.元に戻すToolStripMenuItem.Name = "元に戻すToolStripMenuItem"
        Me.元に戻すToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.元に戻すToolStripMenuItem.Text = "元に戻す"
        '
        'ListView_NSF_E
        '
        Me.ListView_NSF_E.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView_NSF_E.FullRowSelect = True
        Me.ListView_NSF_E.GridLines = True
        Me.ListView_NSF_E.HideSelection = False
        Me.ListView_NSF_E.Location = New System.Drawing.Point(8, 54)
        Me.ListView_NSF_E.MultiSelect = False
        Me.ListView_NSF_E.Name = "ListView_NSF_E"
        Me.ListView_NSF_E.Size = New System.Drawing.Size(112, 348)
        Me.ListView_NSF_E.TabIndex = 15
        Me.ListView_NSF_E.UseCompatibleStateImageBehavior = False
        Me.ListView_NSF_E.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "トラック"
        Me.ColumnHeader1.Width = 44
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "S-No"
        Me.ColumnHeader2.Width = 44
        '
        'TextBox_NSF_E_ファイル
        '
        Me.TextBox_NSF_E_ファイル.Location = New System.Drawing.Point(83, 12)
        Me.TextBox_NSF_E_ファイル.Name = "TextBox_NSF_E_ファイル"
        Me.TextBox_NSF_E_ファイル.ReadOnly = True
        Me.TextBox_NSF_E_ファイル.Size = New System.Drawing.Size(286, 19)
        Me.TextBox_NSF_E_ファイル.TabIndex = 14
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(166, 39)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(87, 12)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "曲順編集ボックス"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(8, 39)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "現在曲順"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(6, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 12)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "NSFファイル"
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 461)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "ファミコン音楽V2 [v20220606]"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
