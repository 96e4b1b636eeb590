<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5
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
        Me.TextBox_ファイル名 = New System.Windows.Forms.TextBox()
        Me.TextBox_CRC = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ファイル"
        '
        'TextBox_ファイル名
        '
        Me.TextBox_ファイル名.Location = New System.Drawing.Point(66, 6)
        Me.TextBox_ファイル名.Name = "TextBox_ファイル名"
        Me.TextBox_ファイル名.ReadOnly = True
        Me.TextBox_ファイル名.Size = New System.Drawing.Size(291, 19)
        Me.TextBox_ファイル名.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "CRC"
        '
        'TextBox_CRC
        '
        Me.TextBox_CRC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_CRC.Location = New System.Drawing.Point(66, 31)
        Me.TextBox_CRC.Name = "TextBox_CRC"
        Me.TextBox_CRC.ReadOnly = True
        Me.TextBox_CRC.Size = New System.Drawing.Size(80, 19)
        Me.TextBox_CRC.TabIndex = 3
        Me.TextBox_CRC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Form5
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(369, 60)
        Me.Controls.Add(Me.TextBox_CRC)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_ファイル名)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form5"
        Me.Text = "CRC確認"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ファイル名 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_CRC As System.Windows.Forms.TextBox
End Class
