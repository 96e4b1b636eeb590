Imports ファミコン音楽V2

''' <summary>
''' The NSF曲順編集 tab: an NSF made by this program, dropped on the main window, gets a new track
''' order saved into a copy.
''' </summary>
Public Class 曲順編集Tests
    Inherits 主画面テスト

    ''' <summary>
    ''' The NSF that Form1 made from disksys.rom, saved in 出力.
    ''' </summary>
    Private ReadOnly 元NSF As String

    ''' <summary>
    ''' The base constructor has already reset the settings and shown Form1. Dropping the new NSF
    ''' switches Form1 to the NSF曲順編集 tab.
    ''' </summary>
    Public Sub New()
        ドロップ(f, サンプル("disksys.rom"))
        f.Button_NSF作成.PerformClick()
        元NSF = Path.Combine(出力, "disksys.nsf")
        ドロップ(f, 元NSF)
    End Sub

    ''' <summary>
    ''' Fills the order box, clicks 編集, and answers the modal windows it opens in order.
    ''' </summary>
    Private Function 編集(曲順 As String, ParamArray 応答() As Action(Of Form)) As List(Of String)
        f.RichTextBox_NSF_E.Text = 曲順
        Return 応答して実行(Sub() f.Button_NSF_E_編集.PerformClick(), 応答)
    End Function

    <Fact>
    Public Sub 作成したNSFの曲順を編集してコピーに保存する()
        Assert.Equal(1, f.TabControl1.SelectedIndex)
        Assert.Equal("disksys.nsf", f.TextBox_NSF_E_ファイル.Text)
        ' Each row pairs a track with its 1-based S-No.
        Assert.Equal({"1 1", "2 2", "3 3"}, f.ListView_NSF_E.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(1).Text))
        Assert.Equal("1 - 3", f.Label_NSF_E_使用できる曲No.Text)
        Assert.Equal("トラック数：3", f.Label_現在トラック数.Text)

        ' Copies every S-No into the box, one per line, with a newline at the end.
        f.Button_NSF_E_曲Noコピー.PerformClick()
        Assert.Equal({"1", "2", "3", ""}, f.RichTextBox_NSF_E.Lines)
        Assert.Equal("3", f.Label_NSF_E_TRACK数.Text)

        ' The order is track 3, then track 1. The suggested name carries (S-No編集), so the source
        ' file is left as it was.
        Assert.Equal({"保存するファイル名を入力して下さい。", "完了"}, 編集("3" & vbLf & "1" & vbLf, 保存(出力)))
        Assert.Equal("2", f.Label_NSF_E_TRACK数.Text)
        Dim 元 As Byte() = File.ReadAllBytes(元NSF)
        Dim 編集後 As Byte() = File.ReadAllBytes(Path.Combine(出力, "disksys (S-No編集).nsf"))
        ' The track count at byte 6 and the 0-based S-Nos at 曲ADDR (60) are all that change.
        Assert.Equal(2, 編集後(6))
        ' The entries are 0-based: S-No 3 becomes 2 and S-No 1 becomes 0.
        Assert.Equal(New Byte() {2, 0}, 編集後.Skip(&H80 + &H60).Take(2).ToArray())
        ' The rest of the 256-byte table, 2 + 254 bytes, is cleared.
        Assert.True(編集後.Skip(&H80 + &H62).Take(254).All(Function(b) b = 0))
        編集後(6) = 3
        ' Putting back the count and the table must give the original bytes, which shows that
        ' nothing else changed.
        Array.Copy(元, &H80 + &H60, 編集後, &H80 + &H60, 256)
        Assert.Equal(元, 編集後)
    End Sub

    <Fact>
    Public Sub 空の欄と数でない行と範囲外のSNoは拒まれる()
        ' An empty box.
        Assert.Equal({"入力エラー"}, 編集(""))
        Assert.Equal({"数値エラー"}, 編集("1" & vbLf & "x"))
        ' 4 and 0 both fall outside the range 1 - 3.
        Assert.Equal({"S-Noエラー"}, 編集("4"))
        Assert.Equal({"S-Noエラー"}, 編集("0"))
        ' An empty line between numbers is refused, while a trailing newline, as in the first
        ' test, is accepted.
        Assert.Equal({"入力エラー"}, 編集("1" & vbLf & vbLf & "2"))
        ' Only the source NSF remains, since no refused edit saved a file.
        Assert.Equal({"disksys.nsf"}, Directory.GetFiles(出力).Select(Function(p) Path.GetFileName(p)))
    End Sub

    <Fact>
    Public Sub このプログラムで作っていないNSFは拒まれる()
        Dim nsf As Byte() = File.ReadAllBytes(元NSF)
        Dim 別 As String = Path.Combine(出力, "別.nsf")
        ' Changing byte 0 breaks the NSF signature. Zeroing bytes 124-127, or setting byte 124 to
        ' 40, alters the 曲ADDR and 最大曲No bytes this program writes.
        For Each 例 In {(0, &H58, "NSFファイルエラー1"), (124, 0, "NSFファイルエラー2"), (124, &H40, "NSFファイルエラー3")}
            Dim data As Byte() = CType(nsf.Clone(), Byte())
            data(例.Item1) = CByte(例.Item2)
            ' In the zero case all four bytes 124-127 are cleared.
            If 例.Item2 = 0 Then Array.Clear(data, 124, 4)
            File.WriteAllBytes(別, data)
            Assert.Equal({例.Item3}, 応答して実行(Sub() ドロップ(f, 別)))
            ' A refused NSF leaves the list empty and the edit button off.
            Assert.Equal(0, f.ListView_NSF_E.Items.Count)
            Assert.False(f.Button_NSF_E_編集.Enabled)
        Next
    End Sub

    <Fact>
    Public Sub 編集ボックスはEnterで次の行に進み文字は拒む()
        ' Enter (CR) is not marked handled, so the box moves to the next line. A letter is marked
        ' handled, so it never appears.
        For Each 例 In {(ChrW(13), False), ("x"c, True)}
            Dim e As New KeyPressEventArgs(例.Item1)
            イベント(f.RichTextBox_NSF_E, "OnKeyPress", e)
            Assert.Equal(例.Item2, e.Handled)
        Next
    End Sub

    <Fact>
    Public Sub 右クリックメニューとカーソル表示()
        Dim 欄 As RichTextBox = f.RichTextBox_NSF_E
        欄.Text = "1" & vbLf & "2" & vbLf & "3"
        欄.Select(2, 1)
        イベント(欄, "OnClick", EventArgs.Empty)
        Assert.Equal("トラック : 2", f.Label_NSF_E_トラック表示.Text)
        Assert.Equal("S-No : 2", f.Label_SONG_NO表示.Text)

        f.コピーToolStripMenuItem.PerformClick()
        Assert.Equal("2", Clipboard.GetText())
        f.切り取りToolStripMenuItem.PerformClick()
        ' Cutting the 2 leaves an empty second line.
        Assert.Equal("1" & vbLf & vbLf & "3", 欄.Text)
        ' Text copied in another program; Mono cannot undo its paste of the RTF that 切り取り leaves.
        Clipboard.SetText("4")
        欄.Select(欄.TextLength, 0)
        f.ペーストToolStripMenuItem.PerformClick()
        ' The pasted 4 goes in at the caret, which is at the end of the text.
        Assert.Equal("1" & vbLf & vbLf & "34", 欄.Text)
        f.元に戻すToolStripMenuItem.PerformClick()
        ' Undo removes only the paste.
        Assert.Equal("1" & vbLf & vbLf & "3", 欄.Text)

        f.Button_NSF_E_クリア.PerformClick()
        Assert.Equal("", 欄.Text)
        ' Clearing also resets the track display to -.
        Assert.Equal("トラック : -", f.Label_NSF_E_トラック表示.Text)
    End Sub

End Class
