Imports ファミコン音楽V2

''' <summary>
''' 一括作成: every image below a folder becomes an NSF in an empty folder.
''' </summary>
Public Class 一括作成Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new object for each test, so each test gets its own temporary folder, and
    ''' Dispose deletes it.
    ''' </summary>
    Private ReadOnly 作業 As String = 作業フォルダ()

    Public Sub Dispose() Implements IDisposable.Dispose
        全部閉じる()
        Directory.Delete(作業, True)
    End Sub

    ''' <summary>
    ''' Returns the full path. CreateDirectory also succeeds when the folder already exists.
    ''' </summary>
    Private Function フォルダ(名前 As String) As String
        Return Directory.CreateDirectory(Path.Combine(作業, 名前)).FullName
    End Function

    Private Shared Function 一覧(リスト As ListView) As String()
        Return リスト.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub 一括作成は既知の画像ごとにNSFを作り不一致と重複を一覧する()
        ' Form1's own NSFs of the samples, to compare with.
        Dim 単体 As String = フォルダ("単体")
        設定初期化(単体)
        Dim f As Form1 = 起動()
        Dim 元 As String = フォルダ("元")
        Dim 画像 As String() = {"a\sample1.nes", "a\sample3.fds", "b\sample2.nes", "b\sample4.fds", "b\disksys.rom"}
        For Each p As String In 画像
            ' The listed paths use backslashes, which are turned into the platform's separator.
            Dim 置き場 As String = Path.Combine(元, p.Replace("\", Path.DirectorySeparatorChar))
            Directory.CreateDirectory(Path.GetDirectoryName(置き場))
            File.Copy(サンプル(Path.GetFileName(p)), 置き場)
            ドロップ(f, 置き場)
            f.Button_NSF作成.PerformClick()
        Next
        Directory.CreateDirectory(Path.Combine(元, "c"))
        ' This is a byte-identical copy of sample1, which the batch lists as a duplicate.
        File.Copy(サンプル("sample1.nes"), Path.Combine(元, "c", "コピー.nes"))
        Dim rom As Byte() = File.ReadAllBytes(サンプル("sample2.nes"))
        ' Byte 20 lies past the 16-byte header, so the CRC changes and no row matches.
        rom(20) = CByte(rom(20) Xor 1)
        File.WriteAllBytes(Path.Combine(元, "c", "不明.nes"), rom)
        Dim 先 As String = フォルダ("先")

        Dim ログ As String() = Nothing, 不一致 As String() = Nothing, 重複 As String() = Nothing
        Dim 写し As New List(Of String)
        応答して実行(Sub() f.一括作成ToolStripMenuItem.PerformClick(),
                Sub(画面)
                    Dim b As 一括作成 = CType(画面, 一括作成)
                    ドロップ(b.TextBox_フォルダ元, 元)
                    b.TextBox_フォルダ先.Text = 先
                    ' Files are named by the database title rather than the file name, with the
                    ' three tags ticked next.
                    b.RadioButton_データベース名.Checked = True
                    b.CheckBox_ファイル語尾_拡張音源.Checked = True
                    b.CheckBox_ファイル語尾_PCM.Checked = True
                    b.CheckBox_ファイル語尾_曲数.Checked = True
                    b.Button_一括作成.PerformClick()
                    ログ = 一覧(b.ListView_ログ)
                    不一致 = 一覧(b.ListView_DB不一致)
                    重複 = 一覧(b.ListView_重複)
                    ' The three copy items copy the log, the mismatch list and the duplicate list.
                    For Each 項目 As ToolStripMenuItem In {b.ログコピークリップボードToolStripMenuItem, b.コピークリップボードToolStripMenuItem, b.コピークリップボードToolStripMenuItem1}
                        項目.PerformClick()
                        写し.Add(Clipboard.GetText())
                    Next
                    ' Closing the modal window lets the menu click return.
                    b.Close()
                End Sub)

        ' Seven files: sample1, sample2, コピー and 不明 are NES, plus two FDS and one BIOS. The
        ' duplicate and the mismatch are both NES, which leaves 2 NES made.
        Assert.Equal({"総ファイル数   : 7", "NESファイル数  : 4", "FDSファイル数  : 2", "BIOSファイル数 : 1", "",
                      "作成OK       : NES 2 / FDS 2 / BIOS 1 合計5", "作成NG",
                      "  DB不一致   : NES 1 / FDS 0 / BIOS 0 合計1", "  重複       : NES 1 / FDS 0 / BIOS 0 合計1"}, ログ)
        Assert.Equal({"\c\不明.nes"}, 不一致)
        Assert.Single(重複)
        ' Which of the two identical files counts as the duplicate depends on the order in which
        ' they are found.
        Assert.Contains(重複(0), {"\a\sample1.nes", "\c\コピー.nes"})
        ' Each copy ends with CRLF. The two lists put a heading and a blank line before the entry.
        Assert.Equal({String.Join(vbCrLf, ログ) & vbCrLf, "データベース不一致ファイル" & vbCrLf & vbCrLf & 不一致(0) & vbCrLf, "重複ファイル" & vbCrLf & vbCrLf & 重複(0) & vbCrLf}, 写し)

        ' Named by the title and the tags chosen; the bytes are those Form1 makes.
        Dim 名前 As String() = {"サンプル音楽1 [VRC6][PCM B][曲数3]", "サンプル音楽3 [PWM B][曲数3]", "サンプル音楽2 [PCM SV][曲数4]", "サンプル音楽4 [PCM V][曲数2]", "ディスクシステムBIOS [前期][曲数3]"}
        Assert.Equal(名前.Select(Function(n) n & ".nsf").OrderBy(Function(n) n, StringComparer.Ordinal), Directory.GetFiles(先).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n, StringComparer.Ordinal))
        For i As Integer = 0 To 画像.Length - 1
            ' 画像 and 名前 share one order, so each batch file is compared with Form1's NSF of the
            ' same image.
            Assert.Equal(File.ReadAllBytes(Path.Combine(単体, Path.GetFileNameWithoutExtension(画像(i)) & ".nsf")), File.ReadAllBytes(Path.Combine(先, 名前(i) & ".nsf")))
        Next
    End Sub

    <Fact>
    Public Sub 空欄とないフォルダとファイルのある作成先は拒まれる()
        Dim b As New 一括作成
        ' The window is shown without a modal loop, so each error box is the only modal window and
        ' is closed unanswered.
        b.Show()
        Dim 元 As String = フォルダ("元")
        Dim 先 As String = フォルダ("先")
        File.Copy(サンプル("disksys.rom"), Path.Combine(元, "disksys.rom"))
        Dim 見出し As New List(Of String)
        ' The cases are an empty source, an empty destination, a missing source, a missing
        ' destination, and a destination that already holds a file.
        For Each 例 In {("", 先), (元, ""), (Path.Combine(作業, "ない"), 先), (元, Path.Combine(作業, "ない")), (元, 元)}
            b.TextBox_フォルダ元.Text = 例.Item1
            b.TextBox_フォルダ先.Text = 例.Item2
            見出し.AddRange(応答して実行(Sub() b.Button_一括作成.PerformClick()))
        Next
        Assert.Equal({"作成元フォルダエラー1", "作成先フォルダエラー1", "作成元フォルダエラー2", "作成先フォルダエラー2", "作成先フォルダエラー3"}, 見出し)
        ' No rejected run wrote into 先.
        Assert.Empty(Directory.GetFiles(先))
    End Sub

End Class
