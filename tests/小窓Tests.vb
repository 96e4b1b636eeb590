Imports ファミコン音楽V2

''' <summary>
''' The small windows that the main window opens: 対応タイトル, 曲順編集方法, メドレーゴエモン, NCF作成,
''' コマンドパッチ and CRC確認 (Form5).
''' </summary>
Public Class 小窓Tests
    Inherits 主画面テスト

    ''' <summary>
    ''' DoEvents lets the newly opened window reach OpenForms. Single fails unless exactly one
    ''' window of that type is open.
    ''' </summary>
    Private Shared Function 開いた(Of T As Form)() As T
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    <Fact>
    Public Sub 対応タイトルはデータベースのタイトルを一度ずつ並べる()
        f.対応タイトルToolStripMenuItem.PerformClick()
        Dim 表 As 対応タイトル = 開いた(Of 対応タイトル)()
        ' Each item shows the platform, with the title in sub-item 1. The medley row is a title of
        ' its own.
        Assert.Equal({"NES サンプル音楽1", "NES サンプル音楽1 「町BGM」メドレー", "NES サンプル音楽2", "FDS サンプル音楽3", "FDS サンプル音楽4"},
                     表.ListView_タイトル.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(1).Text))
    End Sub

    <Fact>
    Public Sub ヘルプは曲順編集方法を開く()
        ' Tab 1 is NSF曲順編集, and its Button1 is the help button.
        f.TabControl1.SelectedIndex = 1
        f.Button1.PerformClick()
        Dim 説明 As String = 開いた(Of 曲順編集方法)().TextBox_説明.Text
        Assert.Contains("使用可能[S-No]", 説明)
        Assert.Contains("(S-No編集)", 説明)
    End Sub

    <Fact>
    Public Sub メドレーゴエモンは町BGMの行からNSFを作る()
        Dim rom As Byte() = File.ReadAllBytes(サンプル("sample1.nes"))
        ' The menu opens the medley window modally. Its answer drops the image and clicks, and the
        ' save dialog and the 完了 box that follow take the next two answers.
        Dim 見出し As List(Of String) = 応答して実行(Sub() f.がんばれゴエモンToolStripMenuItem.PerformClick(),
            Sub(画面)
                Dim m As メドレーゴエモン = CType(画面, メドレーゴエモン)
                ドロップ(m, サンプル("sample1.nes"))
                m.Button_NSF作成.PerformClick()
                ' Closing the medley window ends its modal loop, so the menu click returns.
                m.Close()
            End Sub, 保存(出力), 既定ボタン)
        Assert.Equal({"がんばれゴエモン 「町BGM」", "保存するファイル名を入力して下さい。", "完了"}, 見出し)

        Dim nsf As Byte() = File.ReadAllBytes(Path.Combine(出力, "サンプル音楽1 「町BGM」メドレー.nsf"))
        Assert.Equal(128 + &H1200, nsf.Length)
        ' This is the signature, version 1, 3 songs starting from 1, then LOAD 8000, INIT 9000 and
        ' PLAY 9008 as little-endian words.
        Assert.Equal(New Byte() {&H4E, &H45, &H53, &H4D, &H1A, 1, 3, 1, 0, &H80, 0, &H90, 8, &H90}, nsf.Take(14).ToArray())
        Assert.Equal("サンプル音楽1 「町BGM」メドレー", Text.Encoding.GetEncoding(932).GetString(nsf, 14, 31).TrimEnd(Chr(0)))
        ' No chip, 曲ADDR 801010 and 最大曲No 3.
        Assert.Equal(New Byte() {0, &H80, &H10, &H10, 3}, nsf.Skip(123).Take(5).ToArray())
        ' "C 2000,0,1000" and the medley's own patch, not the normal row's.
        Assert.Equal(rom.Skip(16 + &H2000).Take(&H1000).ToArray(), nsf.Skip(128).Take(&H1000).ToArray())
        ' The patch sits at 1000, where INIT 9000 = LOAD 8000 + 1000 points.
        Assert.Equal(New Byte() {&HAA, &HBD, &H10, &H90}, nsf.Skip(128 + &H1000).Take(4).ToArray())
    End Sub

    <Fact>
    Public Sub メドレーゴエモンは空欄と町BGMのない画像を拒む()
        Dim m As New メドレーゴエモン
        m.Show()
        Dim 見出し As New List(Of String)
        見出し.AddRange(応答して実行(Sub() m.Button_NSF作成.PerformClick()))
        ' sample2 has no 町BGM row and the BIOS is not an NES image, so both give ROMファイルエラー.
        For Each 画像 As String In {"sample2.nes", "disksys.rom"}
            ドロップ(m, サンプル(画像))
            見出し.AddRange(応答して実行(Sub() m.Button_NSF作成.PerformClick()))
        Next
        Assert.Equal({"ファイルエラー", "ROMファイルエラー", "ROMファイルエラー"}, 見出し)
        Assert.Empty(Directory.GetFiles(出力))
    End Sub

    <Fact>
    Public Sub NCF作成はCSVを位置ごとの規則で符号化する()
        Dim csv As String = Path.Combine(出力, "pasofami.csv")
        File.WriteAllBytes(csv, Text.Encoding.ASCII.GetBytes("1,AB,255,xyz" & vbCrLf & "2,C" & vbCrLf))
        f.NCF作成ToolStripMenuItem.PerformClick()
        Dim n As NCF作成 = 開いた(Of NCF作成)()
        ' The button stays off until a CSV is dropped.
        Assert.False(n.Button_変換.Enabled)
        ドロップ(n, csv)
        Assert.True(n.Button_変換.Enabled)
        Assert.Equal({"保存するファイル名を入力して下さい。", "完了"}, 応答して実行(Sub() n.Button_変換.PerformClick(), 保存(出力), 既定ボタン))

        ' The whole output file is compared byte for byte.
        Assert.Equal(New Byte() {&HB8, &HC7, &HB5, &HAB, &HD0, &HA1, &HB1, &HD3, &HB1, &HF0, &H36, &HE0, &H7E, &HA4, &HE4, &HAF, &HCA, &HA8, &H7E},
                     File.ReadAllBytes(Path.Combine(出力, "pasofami.ncf")))
    End Sub

    <Fact>
    Public Sub コマンドパッチ表示は最後の検索のコマンドとパッチを示す()
        ドロップ(f, サンプル("sample2.nes"))
        f.コマンドパッチ表示ToolStripMenuItem.PerformClick()
        Dim 表示 As コマンドパッチ = 開いた(Of コマンドパッチ)()
        ' These are the lines of the last lookup, sample2's two rows.
        Assert.Equal({"C 0,0,4000", "C 4000,4000,1E00"}, 表示.TextBox_コマンド.Lines)
        ' A patch reads start-end[bytes] with the end included: 5E00-5E03 holds 4 bytes and
        ' 5E10-5E1B holds 12.
        Assert.Equal({"5E00-5E03[00 01 03 05]", "5E10-5E1B[AA BD 00 DE 20 00 80 60 20 03 80 60]"}, 表示.TextBox_パッチ.Lines)
    End Sub

    <Fact>
    Public Sub CRC確認はNESをヘッダの後からそれ以外を全体で数える()
        f.CRC確認ToolStripMenuItem.PerformClick()
        Dim 確認 As Form5 = 開いた(Of Form5)()
        ドロップ(確認, サンプル("sample1.nes"))
        ' For an .nes file the CRC leaves out the 16-byte header.
        Assert.Equal({"sample1.nes", "5F5FDF99"}, {確認.TextBox_ファイル名.Text, 確認.TextBox_CRC.Text})
        ドロップ(確認, サンプル("disksys.rom"))
        ' The BIOS is counted whole, which gives the same value CRC計算 gives over all of
        ' disksys.rom.
        Assert.Equal({"disksys.rom", "1C7AE5D5"}, {確認.TextBox_ファイル名.Text, 確認.TextBox_CRC.Text})
    End Sub

End Class
