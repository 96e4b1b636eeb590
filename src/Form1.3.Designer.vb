Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ペーストToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RichTextBox_NSF_E As System.Windows.Forms.RichTextBox
    Friend WithEvents 切り取りToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 元に戻すToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label_NSF_E_トラック表示 As System.Windows.Forms.Label
    Friend WithEvents Label_現在トラック数 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_SONG_NO表示 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox_拡張音源 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents 一括作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NCF作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents コマンドパッチ表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CRC確認ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
