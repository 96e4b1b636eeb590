<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 保存設定
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(保存設定))
        Me.RadioButton_file = New System.Windows.Forms.RadioButton()
        Me.RadioButton_song = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_語尾_曲数 = New System.Windows.Forms.Label()
        Me.ComboBox_ファイル語尾_曲数 = New System.Windows.Forms.ComboBox()
        Me.CheckBox_ファイル語尾_PCM = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ファイル語尾_拡張音源 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ファイル語尾_曲数 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ファイル語尾_BGM = New System.Windows.Forms.CheckBox()
        Me.TextBox_フォルダ名 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button_フォルダ = New System.Windows.Forms.Button()
        Me.RadioButton_フォルダ指定 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_ファルダ作成時 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_CR2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_CR3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_CR1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_CR0 = New System.Windows.Forms.RadioButton()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_キャンセル = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioButton_file
        '
        Me.RadioButton_file.AutoSize = True
        Me.RadioButton_file.Checked = True
        Me.RadioButton_file.Location = New System.Drawing.Point(6, 24)
        Me.RadioButton_file.Name = "RadioButton_file"
        Me.RadioButton_file.Size = New System.Drawing.Size(123, 16)
        Me.RadioButton_file.TabIndex = 0
        Me.RadioButton_file.TabStop = True
        Me.RadioButton_file.Text = "ROMファイル名と同じ"
        Me.RadioButton_file.UseVisualStyleBackColor = True
        '
        'RadioButton_song
        '
        Me.RadioButton_song.AutoSize = True
        Me.RadioButton_song.Location = New System.Drawing.Point(135, 24)
        Me.RadioButton_song.Name = "RadioButton_song"
        Me.RadioButton_song.Size = New System.Drawing.Size(87, 16)
        Me.RadioButton_song.TabIndex = 0
        Me.RadioButton_song.Text = "タイトルと同じ"
        Me.RadioButton_song.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_語尾_曲数)
        Me.GroupBox1.Controls.Add(Me.ComboBox_ファイル語尾_曲数)
        Me.GroupBox1.Controls.Add(Me.CheckBox_ファイル語尾_PCM)
        Me.GroupBox1.Controls.Add(Me.CheckBox_ファイル語尾_拡張音源)
        Me.GroupBox1.Controls.Add(Me.CheckBox_ファイル語尾_曲数)
        Me.GroupBox1.Controls.Add(Me.CheckBox_ファイル語尾_BGM)
        Me.GroupBox1.Controls.Add(Me.RadioButton_file)
        Me.GroupBox1.Controls.Add(Me.RadioButton_song)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 108)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(475, 169)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "作成ファイル名"
        '
        'Label_語尾_曲数
        '
        Me.Label_語尾_曲数.AutoSize = True
        Me.Label_語尾_曲数.Location = New System.Drawing.Point(299, 142)
        Me.Label_語尾_曲数.Name = "Label_語尾_曲数"
        Me.Label_語尾_曲数.Size = New System.Drawing.Size(125, 12)
        Me.Label_語尾_曲数.TabIndex = 7
        Me.Label_語尾_曲数.Text = "(例：ファイル名 [曲数99])"
        '
        'ComboBox_ファイル語尾_曲数
        '
        Me.ComboBox_ファイル語尾_曲数.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox_ファイル語尾_曲数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ファイル語尾_曲数.FormattingEnabled = True
        Me.ComboBox_ファイル語尾_曲数.Location = New System.Drawing.Point(194, 139)
        Me.ComboBox_ファイル語尾_曲数.Name = "ComboBox_ファイル語尾_曲数"
        Me.ComboBox_ファイル語尾_曲数.Size = New System.Drawing.Size(99, 20)
        Me.ComboBox_ファイル語尾_曲数.TabIndex = 6
        '
        'CheckBox_ファイル語尾_PCM
        '
        Me.CheckBox_ファイル語尾_PCM.AutoSize = True
        Me.CheckBox_ファイル語尾_PCM.Location = New System.Drawing.Point(6, 73)
        Me.CheckBox_ファイル語尾_PCM.Name = "CheckBox_ファイル語尾_PCM"
        Me.CheckBox_ファイル語尾_PCM.Size = New System.Drawing.Size(439, 28)
        Me.CheckBox_ファイル語尾_PCM.TabIndex = 5
        Me.CheckBox_ファイル語尾_PCM.Text = "PCMを使用している場合、ファイル名の語尾にPCMを追加する (例：ファイル名 [PCM B])" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※B：BGM S：SE V：VOICE"
        Me.CheckBox_ファイル語尾_PCM.UseVisualStyleBackColor = True
        '
        'CheckBox_ファイル語尾_拡張音源
        '
        Me.CheckBox_ファイル語尾_拡張音源.AutoSize = True
        Me.CheckBox_ファイル語尾_拡張音源.Location = New System.Drawing.Point(6, 51)
        Me.CheckBox_ファイル語尾_拡張音源.Name = "CheckBox_ファイル語尾_拡張音源"
        Me.CheckBox_ファイル語尾_拡張音源.Size = New System.Drawing.Size(469, 16)
        Me.CheckBox_ファイル語尾_拡張音源.TabIndex = 3
        Me.CheckBox_ファイル語尾_拡張音源.Text = "拡張音源を使用している場合、ファイル名の語尾に音源名を追加する (例：ファイル名" & _
    " [VRC7])"
        Me.CheckBox_ファイル語尾_拡張音源.UseVisualStyleBackColor = True
        '
        'CheckBox_ファイル語尾_曲数
        '
        Me.CheckBox_ファイル語尾_曲数.AutoSize = True
        Me.CheckBox_ファイル語尾_曲数.Location = New System.Drawing.Point(6, 141)
        Me.CheckBox_ファイル語尾_曲数.Name = "CheckBox_ファイル語尾_曲数"
        Me.CheckBox_ファイル語尾_曲数.Size = New System.Drawing.Size(189, 16)
        Me.CheckBox_ファイル語尾_曲数.TabIndex = 2
        Me.CheckBox_ファイル語尾_曲数.Text = "ファイル名の語尾に曲数を追加する"
        Me.CheckBox_ファイル語尾_曲数.UseVisualStyleBackColor = True
        '
        'CheckBox_ファイル語尾_BGM
        '
        Me.CheckBox_ファイル語尾_BGM.AutoSize = True
        Me.CheckBox_ファイル語尾_BGM.Location = New System.Drawing.Point(6, 107)
        Me.CheckBox_ファイル語尾_BGM.Name = "CheckBox_ファイル語尾_BGM"
        Me.CheckBox_ファイル語尾_BGM.Size = New System.Drawing.Size(313, 28)
        Me.CheckBox_ファイル語尾_BGM.TabIndex = 1
        Me.CheckBox_ファイル語尾_BGM.Text = "ファイル名の語尾に「BGM]を追加する (例：ファイル名 [BGM])" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※BGM選択時のみ有効"
        Me.CheckBox_ファイル語尾_BGM.UseVisualStyleBackColor = True
        '
        'TextBox_フォルダ名
        '
        Me.TextBox_フォルダ名.Enabled = False
        Me.TextBox_フォルダ名.Location = New System.Drawing.Point(73, 62)
        Me.TextBox_フォルダ名.Name = "TextBox_フォルダ名"
        Me.TextBox_フォルダ名.Size = New System.Drawing.Size(315, 19)
        Me.TextBox_フォルダ名.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "保存フォルダ"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button_フォルダ)
        Me.GroupBox2.Controls.Add(Me.RadioButton_フォルダ指定)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.RadioButton_ファルダ作成時)
        Me.GroupBox2.Controls.Add(Me.TextBox_フォルダ名)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(475, 90)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "保存フォルダ"
        '
        'Button_フォルダ
        '
        Me.Button_フォルダ.Enabled = False
        Me.Button_フォルダ.Location = New System.Drawing.Point(394, 60)
        Me.Button_フォルダ.Name = "Button_フォルダ"
        Me.Button_フォルダ.Size = New System.Drawing.Size(75, 23)
        Me.Button_フォルダ.TabIndex = 4
        Me.Button_フォルダ.Text = "フォルダ参照"
        Me.Button_フォルダ.UseVisualStyleBackColor = True
        '
        'RadioButton_フォルダ指定
        '
        Me.RadioButton_フォルダ指定.AutoSize = True
        Me.RadioButton_フォルダ指定.Location = New System.Drawing.Point(6, 40)
        Me.RadioButton_フォルダ指定.Name = "RadioButton_フォルダ指定"
        Me.RadioButton_フォルダ指定.Size = New System.Drawing.Size(409, 16)
        Me.RadioButton_フォルダ指定.TabIndex = 1
        Me.RadioButton_フォルダ指定.Text = "フォルダを指定する (注意：同じファイルが存在する場合は自動的に上書きをします)"
        Me.RadioButton_フォルダ指定.UseVisualStyleBackColor = True
        '
        'RadioButton_ファルダ作成時
        '
        Me.RadioButton_ファルダ作成時.AutoSize = True
        Me.RadioButton_ファルダ作成時.Checked = True
        Me.RadioButton_ファルダ作成時.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton_ファルダ作成時.Name = "RadioButton_ファルダ作成時"
        Me.RadioButton_ファルダ作成時.Size = New System.Drawing.Size(155, 16)
        Me.RadioButton_ファルダ作成時.TabIndex = 0
        Me.RadioButton_ファルダ作成時.TabStop = True
        Me.RadioButton_ファルダ作成時.Text = "作成時にフォルダを選択する"
        Me.RadioButton_ファルダ作成時.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton_CR2)
        Me.GroupBox3.Controls.Add(Me.RadioButton_CR3)
        Me.GroupBox3.Controls.Add(Me.RadioButton_CR1)
        Me.GroupBox3.Controls.Add(Me.RadioButton_CR0)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 283)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(475, 62)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "NSFヘッダ情報 コピーライト"
        '
        'RadioButton_CR2
        '
        Me.RadioButton_CR2.AutoSize = True
        Me.RadioButton_CR2.Location = New System.Drawing.Point(6, 40)
        Me.RadioButton_CR2.Name = "RadioButton_CR2"
        Me.RadioButton_CR2.Size = New System.Drawing.Size(158, 16)
        Me.RadioButton_CR2.TabIndex = 0
        Me.RadioButton_CR2.Text = "(C) YYYY/MM/DD メーカー"
        Me.RadioButton_CR2.UseVisualStyleBackColor = True
        '
        'RadioButton_CR3
        '
        Me.RadioButton_CR3.AutoSize = True
        Me.RadioButton_CR3.Location = New System.Drawing.Point(170, 40)
        Me.RadioButton_CR3.Name = "RadioButton_CR3"
        Me.RadioButton_CR3.Size = New System.Drawing.Size(112, 16)
        Me.RadioButton_CR3.TabIndex = 0
        Me.RadioButton_CR3.Text = "(C) YYYY メーカー"
        Me.RadioButton_CR3.UseVisualStyleBackColor = True
        '
        'RadioButton_CR1
        '
        Me.RadioButton_CR1.AutoSize = True
        Me.RadioButton_CR1.Location = New System.Drawing.Point(170, 18)
        Me.RadioButton_CR1.Name = "RadioButton_CR1"
        Me.RadioButton_CR1.Size = New System.Drawing.Size(92, 16)
        Me.RadioButton_CR1.TabIndex = 0
        Me.RadioButton_CR1.Text = "YYYY メーカー"
        Me.RadioButton_CR1.UseVisualStyleBackColor = True
        '
        'RadioButton_CR0
        '
        Me.RadioButton_CR0.AutoSize = True
        Me.RadioButton_CR0.Checked = True
        Me.RadioButton_CR0.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton_CR0.Name = "RadioButton_CR0"
        Me.RadioButton_CR0.Size = New System.Drawing.Size(138, 16)
        Me.RadioButton_CR0.TabIndex = 0
        Me.RadioButton_CR0.TabStop = True
        Me.RadioButton_CR0.Text = "YYYY/MM/DD メーカー"
        Me.RadioButton_CR0.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(281, 351)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(100, 23)
        Me.Button_OK.TabIndex = 7
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_キャンセル
        '
        Me.Button_キャンセル.Location = New System.Drawing.Point(387, 351)
        Me.Button_キャンセル.Name = "Button_キャンセル"
        Me.Button_キャンセル.Size = New System.Drawing.Size(100, 23)
        Me.Button_キャンセル.TabIndex = 8
        Me.Button_キャンセル.Text = "キャンセル"
        Me.Button_キャンセル.UseVisualStyleBackColor = True
        '
        '保存設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 386)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_キャンセル)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "保存設定"
        Me.Text = "保存設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadioButton_file As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_song As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_フォルダ名 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_フォルダ As System.Windows.Forms.Button
    Friend WithEvents RadioButton_フォルダ指定 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ファルダ作成時 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_CR2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_CR3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_CR1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_CR0 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox_ファイル語尾_曲数 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ファイル語尾_BGM As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ファイル語尾_拡張音源 As System.Windows.Forms.CheckBox
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_キャンセル As System.Windows.Forms.Button
    Friend WithEvents CheckBox_ファイル語尾_PCM As System.Windows.Forms.CheckBox
    Friend WithEvents Label_語尾_曲数 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_ファイル語尾_曲数 As System.Windows.Forms.ComboBox
End Class
