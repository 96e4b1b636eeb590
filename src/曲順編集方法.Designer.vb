<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 曲順編集方法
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox_説明 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TextBox_説明
        '
        Me.TextBox_説明.Location = New System.Drawing.Point(8, 8)
        Me.TextBox_説明.Multiline = True
        Me.TextBox_説明.Name = "TextBox_説明"
        Me.TextBox_説明.ReadOnly = True
        Me.TextBox_説明.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_説明.Size = New System.Drawing.Size(424, 296)
        Me.TextBox_説明.TabIndex = 0
        Me.TextBox_説明.TabStop = False
        Me.TextBox_説明.Text = "1. このツールで作成したNSFファイルをウィンドウにドラッグアンドドロップします。" & vbCrLf & _
            "   それ以外のNSFファイルは曲順変更できません。" & vbCrLf & _
            "2. 「現在曲順」に今のトラックとS-No、「使用可能[S-No]」に使えるS-Noの範囲が表示されます。" & vbCrLf & _
            "3. [→]で現在曲順を曲順編集ボックスにコピーします。" & vbCrLf & _
            "4. 曲順編集ボックスに1行に1つずつS-Noを入力します。1行目がトラック1になります。" & vbCrLf & _
            "   入力できるのは数字だけで、S-Noは使用可能[S-No]の範囲で指定します。" & vbCrLf & _
            "   「カーソル」にカーソル位置のトラックとS-No、「編集中のトラック数」に行数が表示されます。" & vbCrLf & _
            "5. [編集]で編集した曲順のNSFファイルを「(元のファイル名) (S-No編集).nsf」として保存します。" & vbCrLf & _
            "   元のファイルは変更されません。" & vbCrLf & _
            "6. [編集ボックス クリア]で曲順編集ボックスを空にします。" & vbCrLf & _
            "7. 曲順編集ボックスの右クリックメニューでコピー、切り取り、貼り付け、元に戻すができます。"
        '
        '曲順編集方法
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 312)
        Me.Controls.Add(Me.TextBox_説明)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "曲順編集方法"
        Me.Text = "曲順編集方法"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_説明 As System.Windows.Forms.TextBox
End Class
