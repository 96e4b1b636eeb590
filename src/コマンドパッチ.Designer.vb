<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class コマンドパッチ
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_コマンド = New System.Windows.Forms.TextBox()
        Me.TextBox_パッチ = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "コマンド(COM)"
        '
        'TextBox_コマンド
        '
        Me.TextBox_コマンド.Location = New System.Drawing.Point(8, 24)
        Me.TextBox_コマンド.Multiline = True
        Me.TextBox_コマンド.Name = "TextBox_コマンド"
        Me.TextBox_コマンド.ReadOnly = True
        Me.TextBox_コマンド.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_コマンド.Size = New System.Drawing.Size(464, 120)
        Me.TextBox_コマンド.TabIndex = 1
        Me.TextBox_コマンド.WordWrap = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "パッチ(PACH)"
        '
        'TextBox_パッチ
        '
        Me.TextBox_パッチ.Location = New System.Drawing.Point(8, 168)
        Me.TextBox_パッチ.Multiline = True
        Me.TextBox_パッチ.Name = "TextBox_パッチ"
        Me.TextBox_パッチ.ReadOnly = True
        Me.TextBox_パッチ.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_パッチ.Size = New System.Drawing.Size(464, 120)
        Me.TextBox_パッチ.TabIndex = 3
        Me.TextBox_パッチ.WordWrap = False
        '
        'コマンドパッチ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 296)
        Me.Controls.Add(Me.TextBox_パッチ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_コマンド)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "コマンドパッチ"
        Me.Text = "コマンドパッチ表示"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_コマンド As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_パッチ As System.Windows.Forms.TextBox
End Class
