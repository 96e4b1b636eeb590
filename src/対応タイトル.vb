''' <summary>
''' The table of supported titles: one line per title that the three databases describe, a
''' single row or the first row of a numbered run.
''' </summary>
Public Class 対応タイトル

    Private Sub 対応タイトル_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListView_タイトル.BeginUpdate()
        ListView_タイトル.Items.Clear()
        ' Columns: NES title 8 and number 9; FDS and FDS hacker title 11 and number 12.
        タイトル追加("NES", My.Resources.nsf_21_nes_v2, 8, 9)
        タイトル追加("FDS", My.Resources.nsf_22_fds_v21, 11, 12)
        タイトル追加("FDS", My.Resources.nsf_23_fds_hacker_v2, 11, 12)
        ListView_タイトル.EndUpdate()
    End Sub

    Private Sub タイトル追加(機種 As String, DB As String, タイトル列 As Integer, 番号列 As Integer)
        Dim sr As New System.IO.StringReader(DB)
        Dim 行 As String = sr.ReadLine()
        Do Until 行 Is Nothing
            Dim 列() As String = 行.Split(vbTab)
            ' Rows 2, 3 ... of a numbered run belong to the title of its row 1.
            If 列(番号列) = "" OrElse 列(番号列) = "1" Then
                ListView_タイトル.Items.Add(New ListViewItem(New String() {機種, 列(タイトル列)}))
            End If
            行 = sr.ReadLine()
        Loop
        sr.Close()
    End Sub

End Class
