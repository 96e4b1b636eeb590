''' <summary>
''' Dialog of the オプション menu that makes the 町BGM medley NSF from the game's dropped .nes image.
''' The medley is the NES database row whose CRC column equals the image's and whose title holds
''' 「町BGM」. The image's normal row stands before it, so NSF作成 keeps using that one.
''' </summary>
Public Class メドレーゴエモン

    Dim FullFileName As String      'ファイルパス格納用
    Dim ROM_FILE() As Byte          'NESファイル格納用

    Private Sub メドレーゴエモン_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Try
            FullFileName = e.Data.GetData(DataFormats.FileDrop)(0)
            ファイル読込()
        Catch ex As Exception
            MsgBox("エラーが発生したため現在の作業を中止します。[ERR11]", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    Private Sub メドレーゴエモン_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    '--ファイル読み込み
    Public Sub ファイル読込()
        ROM_FILE = System.IO.File.ReadAllBytes(FullFileName)
        TextBox1.Text = System.IO.Path.GetFileName(FullFileName)
    End Sub

    Private Sub Button_NSF作成_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NSF作成.Click
        If TextBox1.Text = "" Then
            MsgBox("作成元NESファイルをセットしてください。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ファイルエラー")
            Exit Sub
        End If

        ' The iNES check of ファイル確認: the header, then exactly header + PRG + CHR bytes. The CRC
        ' leaves the header out, as there.
        Dim 列() As String = Nothing
        If ROM_FILE.Length >= 16 AndAlso ROM_FILE(0) = &H4E AndAlso ROM_FILE(1) = &H45 AndAlso ROM_FILE(2) = &H53 AndAlso ROM_FILE(3) = &H1A _
            AndAlso ROM_FILE.Length - 16 = ROM_FILE(4) * &H4000 + ROM_FILE(5) * &H2000 Then
            列 = メドレー検索(CRC計算(ROM_FILE, 16, ROM_FILE.Length - 1))
        End If
        If 列 Is Nothing Then
            MsgBox("このROMファイルは対応していません。", MsgBoxStyle.Exclamation, "ROMファイルエラー")
            Exit Sub
        End If

        Dim PRG_ROM(ROM_FILE(4) * &H4000 - 1) As Byte
        Dim CHR_ROM(ROM_FILE.Length - 16 - PRG_ROM.Length - 1) As Byte
        Array.Copy(ROM_FILE, 16, PRG_ROM, 0, PRG_ROM.Length)
        Array.Copy(ROM_FILE, 16 + PRG_ROM.Length, CHR_ROM, 0, CHR_ROM.Length)

        ' As Button_NSF作成_Click: a zeroed buffer of the row's SIZE, its commands, then its patch.
        ' The command column splits before each C or X that has a space on both sides.
        Dim NSF_PASTE_DATA(Convert.ToInt32(列(16), 16) - 1) As Byte
        For Each コマンド As String In System.Text.RegularExpressions.Regex.Split(列(10), "(?<=[ 　])(?=[CX][ 　])")
            コマンド実行(Trim(コマンド), NSF_PASTE_DATA, PRG_ROM, CHR_ROM)
        Next
        If 列(22) <> "" Then
            パッチ実行(列(22), NSF_PASTE_DATA)
        End If

        ' The header as NSFヘッダ作成 builds it: all songs, artist <?>, copyright by コピーライト_M.
        Dim NSF_HEAD_DATA(127) As Byte
        NSF_HEAD_DATA(0) = &H4E 'N
        NSF_HEAD_DATA(1) = &H45 'E
        NSF_HEAD_DATA(2) = &H53 'S
        NSF_HEAD_DATA(3) = &H4D 'M
        NSF_HEAD_DATA(4) = &H1A 'EOF
        NSF_HEAD_DATA(5) = &H1
        NSF_HEAD_DATA(6) = CByte(ST2_INT1(列(11), 0, 2))
        NSF_HEAD_DATA(7) = CByte(ST2_INT1(列(12), 0, 2))
        For i As Integer = 0 To 2
            ' LOAD, INIT and PLAY, low byte first.
            NSF_HEAD_DATA(8 + i * 2) = CByte(ST2_INT1(列(13 + i), 2, 2))
            NSF_HEAD_DATA(9 + i * 2) = CByte(ST2_INT1(列(13 + i), 0, 2))
        Next

        Dim コピーライト As String = 列(4)
        If My.Settings.コピーライト_M = 1 Then
            コピーライト = 列(4).Substring(0, 4)
        ElseIf My.Settings.コピーライト_M = 2 Then
            コピーライト = "(C) " & 列(4)
        ElseIf My.Settings.コピーライト_M = 3 Then
            コピーライト = "(C) " & 列(4).Substring(0, 4)
        End If
        文字列設定(NSF_HEAD_DATA, 14, 列(8))
        文字列設定(NSF_HEAD_DATA, 46, "<?>")
        文字列設定(NSF_HEAD_DATA, 78, コピーライト & " " & 列(5))

        NSF_HEAD_DATA(110) = CByte(ST2_INT1(列(17), 2, 2))
        NSF_HEAD_DATA(111) = CByte(ST2_INT1(列(17), 0, 2))
        Dim BANK As String = 列(19)
        If BANK = "" Then BANK = "0000000000000000"
        For i As Integer = 0 To 7
            NSF_HEAD_DATA(112 + i) = CByte(ST2_INT1(BANK, i * 2, 2))
        Next
        NSF_HEAD_DATA(123) = CByte(ST2_INT1(列(18), 0, 2))
        Dim 曲ADDR As Integer = Convert.ToInt32(列(20), 16)
        NSF_HEAD_DATA(124) = CByte((曲ADDR >> 16) And &HFF)
        NSF_HEAD_DATA(125) = CByte((曲ADDR >> 8) And &HFF)
        NSF_HEAD_DATA(126) = CByte(曲ADDR And &HFF)
        NSF_HEAD_DATA(127) = CByte(Convert.ToInt32(列(21), 16))

        SaveFileDialog1.FileName = 列(8)
        SaveFileDialog1.Title = "保存するファイル名を入力して下さい。"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.Filter = "nsfファイル(*.nsf)|*.nsf"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim NSF_CREAT_FILE(NSF_PASTE_DATA.Length + 128 - 1) As Byte
            Array.Copy(NSF_HEAD_DATA, 0, NSF_CREAT_FILE, 0, 128)
            Array.Copy(NSF_PASTE_DATA, 0, NSF_CREAT_FILE, 128, NSF_PASTE_DATA.Length)
            System.IO.File.WriteAllBytes(SaveFileDialog1.FileName, NSF_CREAT_FILE)

            MsgBox("出力先：" & SaveFileDialog1.FileName & vbNewLine & vbNewLine & "NSFファイルを作成しました。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "完了")
        End If
    End Sub

    ''' <summary>
    ''' The NES database row of the medley, or Nothing.
    ''' </summary>
    Private Function メドレー検索(CRC As String) As String()
        Dim sr As New System.IO.StringReader(My.Resources.nsf_21_nes_v2)
        Dim 行 As String = sr.ReadLine()
        Do Until 行 Is Nothing
            Dim 列() As String = 行.Split(vbTab)
            If 列(1) = CRC AndAlso 列(8).Contains("町BGM") Then
                Return 列
            End If
            行 = sr.ReadLine()
        Loop
        Return Nothing
    End Function

    ''' <summary>
    ''' A 31-byte Shift_JIS field, cut or zero-padded, closed by a space.
    ''' </summary>
    Private Sub 文字列設定(NSF_HEAD_DATA() As Byte, 位置 As Integer, 文字列 As String)
        Dim buf() As Byte = System.Text.Encoding.GetEncoding(932).GetBytes(文字列)
        ReDim Preserve buf(30)
        Array.Copy(buf, 0, NSF_HEAD_DATA, 位置, 31)
        NSF_HEAD_DATA(位置 + 31) = &H20
    End Sub

End Class
