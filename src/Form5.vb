''' <summary>
''' CRC確認: shows the CRC of a dropped file as the databases hold it, from offset 16 for a .nes
''' as ファイル確認 computes it, else of the whole file.
''' </summary>
Public Class Form5

    Private Sub Form5_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Try
            Dim FullFileName As String = e.Data.GetData(DataFormats.FileDrop)(0)
            Dim ROM_FILE() As Byte = System.IO.File.ReadAllBytes(FullFileName)
            Dim 開始 As Integer = 0
            If System.IO.Path.GetExtension(FullFileName) = ".NES" OrElse System.IO.Path.GetExtension(FullFileName) = ".nes" Then
                開始 = 16
            End If
            TextBox_ファイル名.Text = System.IO.Path.GetFileName(FullFileName)
            TextBox_CRC.Text = CRC計算(ROM_FILE, 開始, ROM_FILE.Length - 1)
        Catch ex As Exception
            MsgBox("エラーが発生したため現在の作業を中止します。[ERR11]", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    Private Sub Form5_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

End Class
