''' <summary>
''' Shows the commands (COM) and patches (PACH) of Form1's last lookup, one per line.
''' </summary>
Public Class コマンドパッチ

    ' Activated refreshes an open window when it is shown again after another lookup.
    Private Sub コマンドパッチ_Load(sender As Object, e As EventArgs) Handles MyBase.Load, MyBase.Activated
        TextBox_コマンド.Text = 行連結(COM)
        TextBox_パッチ.Text = 行連結(PACH)
    End Sub

    ''' <summary>
    ''' The filled entries, one per line; a cleared lookup leaves Nothing entries, which are skipped.
    ''' </summary>
    Private Function 行連結(一覧() As String) As String
        If 一覧 Is Nothing Then Return ""
        Return String.Join(vbCrLf, 一覧.Where(Function(s) s <> ""))
    End Function

End Class
