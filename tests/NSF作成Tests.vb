Imports ファミコン音楽V2

''' <summary>
''' The NSF作成 tab: an image dropped on the main window is looked up and NSF作成 writes the NSF.
''' </summary>
Public Class NSF作成Tests
    Inherits 主画面テスト

    ''' <summary>Drops the image, clicks NSF作成 and reads the NSF it saved under the image's name.</summary>
    Private Function 作成(画像 As String) As Byte()
        ドロップ(f, 画像)
        ' A dropped image that matches no row leaves this button disabled, so the check stops here
        ' before any file is read.
        Assert.True(f.Button_NSF作成.Enabled)
        f.Button_NSF作成.PerformClick()
        Assert.Equal("NSFファイルを作成しました。", f.TextBox_コメント.Text)
        ' With 保存ファイル名_M True, as 設定初期化 sets it, the NSF is named after the image: disksys.rom
        ' gives disksys.nsf in 出力.
        Return File.ReadAllBytes(Path.Combine(出力, Path.GetFileNameWithoutExtension(画像) & ".nsf"))
    End Function

    Private Shared Function 範囲(data As Byte(), 開始 As Integer, 長さ As Integer) As Byte()
        Return data.Skip(開始).Take(長さ).ToArray()
    End Function

    ''' <summary>
    ''' Each NSF text field is 32 bytes, at 14, 46 and 78. Only the first 31 are read, in code page
    ''' 932 (Shift_JIS), and the NUL padding is trimmed, so a short title compares equal to its
    ''' plain string.
    ''' </summary>
    Private Shared Function 文字列(nsf As Byte(), 位置 As Integer) As String
        Return Text.Encoding.GetEncoding(932).GetString(範囲(nsf, 位置, 31)).TrimEnd(Chr(0))
    End Function

    ''' <summary>Bytes 6 to 13, 123 to 127 and the size of the file, against the row.</summary>
    Private Shared Sub ヘッダ確認(nsf As Byte(), 曲数 As Integer, LOAD As Integer, INIT As Integer, PLAY As Integer, CHIP As Integer, 曲ADDR As Integer, 最大曲No As Integer, SIZE As Integer)
        ' The first 8 bytes are the NSF signature, version 1, the song count and starting song 1.
        ' LOAD, INIT and PLAY then follow as little-endian 16-bit words.
        Assert.Equal(New Byte() {&H4E, &H45, &H53, &H4D, &H1A, 1, CByte(曲数), 1}, 範囲(nsf, 0, 8))
        Assert.Equal(New Integer() {LOAD, INIT, PLAY}, {BitConverter.ToUInt16(nsf, 8), BitConverter.ToUInt16(nsf, 10), BitConverter.ToUInt16(nsf, 12)})
        ' &H411A is 16666, the NTSC play period in microseconds as the NSF standard gives it.
        Assert.Equal(&H411A, BitConverter.ToUInt16(nsf, 110))
        ' No bank switching is set, so the eight bank bytes are zero, as the BANK field
        ' "0000000000000000" shows.
        Assert.Equal(New Byte(7) {}, 範囲(nsf, 112, 8))
        ' Byte 123 is the expansion-chip field. Bytes 124-126 hold 曲ADDR high byte first, so
        ' &H802410 gives 80 24 10, and byte 127 holds 最大曲No. In every sample 最大曲No is one more
        ' than the largest song-table entry: 0, 2, 4 gives 5.
        Assert.Equal(New Byte() {CByte(CHIP), CByte(曲ADDR >> 16), CByte((曲ADDR >> 8) And &HFF), CByte(曲ADDR And &HFF), CByte(最大曲No)}, 範囲(nsf, 123, 5))
        ' SIZE counts only the data after the 128-byte header.
        Assert.Equal(128 + SIZE, nsf.Length)
    End Sub

    <Fact>
    Public Sub BIOS画像をドロップしてNSF作成するとNSFができる()
        Dim bios As Byte() = File.ReadAllBytes(サンプル("disksys.rom"))
        Dim nsf As Byte() = 作成(サンプル("disksys.rom"))

        ヘッダ確認(nsf, 3, &HF000, &HF020, &HF000, 4, &H800060, 3, &H1000)
        Assert.Equal("ディスクシステムBIOS [前期]", 文字列(nsf, 14))
        ' The BIOS row gives no artist, and the field holds <?>.
        Assert.Equal("<?>", 文字列(nsf, 46))
        Assert.Equal("1986/02/21 任天堂", 文字列(nsf, 78))
        ' The patch at 0000-006F, then zeros, then the last 1D0 bytes of the BIOS at E30.
        Assert.Equal(New Byte() {&HA5, 1, &HC9, 2}, 範囲(nsf, 128, 4))
        ' 曲ADDR &H800060 puts the song table at data offset 60: the 0-based songs 0, 1 and 2, then
        ' FF.
        Assert.Equal(New Byte() {0, 1, 2, &HFF}, 範囲(nsf, 128 + &H60, 4))
        ' Nothing is written between the patch and E30.
        Assert.True(範囲(nsf, 128 + &H70, &HE30 - &H70).All(Function(b) b = 0))
        ' 1E30 + 1D0 = 2000, the end of the 8 KiB BIOS, and E30 + 1D0 = 1000, the SIZE, so this
        ' copy fills the data to its end.
        Assert.Equal(範囲(bios, &H1E30, &H1D0), 範囲(nsf, 128 + &HE30, &H1D0))
    End Sub

    <Fact>
    Public Sub NES画像は1行の記述から作成される()
        Dim rom As Byte() = File.ReadAllBytes(サンプル("sample1.nes"))
        Dim nsf As Byte() = 作成(サンプル("sample1.nes"))

        ' The main window's fields show the matched row, in the same hex and text forms the header
        ' is built from.
        Assert.Equal({"03", "01", "8000", "A400", "A408", "2800", "411A", "01", "0000000000000000", "VRC6", "2", "1"},
                     {f.TextBox_曲数.Text, f.TextBox_開始No.Text, f.TextBox_LOAD.Text, f.TextBox_INIT.Text, f.TextBox_PLAY.Text, f.TextBox_SIZE.Text,
                      f.TextBox_NTSC.Text, f.TextBox_CHIP.Text, f.TextBox_BANK.Text, f.TextBox_拡張音源.Text, f.TextBox_BGM.Text, f.TextBox_SE.Text})
        ヘッダ確認(nsf, 3, &H8000, &HA400, &HA408, 1, &H802410, 5, &H2800)
        Assert.Equal("サンプル音楽1", 文字列(nsf, 14))
        Assert.Equal("1987/04/01 サンプル工房", 文字列(nsf, 78))
        ' "C 0,0,2000 X 0,2000,400": PRG, then CHR, then the patch with the song table at 2410.
        Assert.Equal(範囲(rom, 16, &H2000), 範囲(nsf, 128, &H2000))
        ' X reads from CHR, which in this image begins 4000 bytes after PRG, and puts 400 bytes at
        ' 2000.
        Assert.Equal(範囲(rom, 16 + &H4000, &H400), 範囲(nsf, 128 + &H2000, &H400))
        Assert.Equal(New Byte() {&HAA, &HBD, &H10, &HA4}, 範囲(nsf, 128 + &H2400, 4))
        ' Three 0-based songs, 0, 2 and 4, then a zero.
        Assert.Equal(New Byte() {0, 2, 4, 0}, 範囲(nsf, 128 + &H2410, 4))
    End Sub

    <Fact>
    Public Sub NES画像は番号付きの連続行から作成される()
        Dim rom As Byte() = File.ReadAllBytes(サンプル("sample2.nes"))
        Dim nsf As Byte() = 作成(サンプル("sample2.nes"))

        ヘッダ確認(nsf, 4, &H8000, &HDE10, &HDE18, 0, &H805E00, 6, &H6000)
        Assert.Equal("サンプル音楽2", 文字列(nsf, 14))
        ' Row 1 copies PRG 0-3FFF and patches the song table, row 2 copies the rest and the code.
        Assert.Equal(範囲(rom, 16, &H5E00), 範囲(nsf, 128, &H5E00))
        Assert.Equal(New Byte() {0, 1, 3, 5}, 範囲(nsf, 128 + &H5E00, 4))
        Assert.Equal(New Byte() {&HAA, &HBD, 0, &HDE}, 範囲(nsf, 128 + &H5E10, 4))
        ' COM and PACH keep the lookup's commands and patches, with both rows' commands in row
        ' order.
        Assert.Equal({"C 0,0,4000", "C 4000,4000,1E00"}, COM)
        Assert.Equal(2, PACH.Length)
    End Sub

    <Fact>
    Public Sub FDS画像はIDで作成される()
        Dim fds As Byte() = File.ReadAllBytes(サンプル("sample3.fds"))
        Dim nsf As Byte() = 作成(サンプル("sample3.fds"))

        ' The FDS sound chip is shown as RP2C33, and CHIP 4 is the FDS bit of the expansion-chip
        ' field.
        Assert.Equal("RP2C33", f.TextBox_拡張音源.Text)
        ヘッダ確認(nsf, 3, &H6000, &H7000, &H7008, 4, &H801010, 4, &H1200)
        Assert.Equal("サンプル音楽3", 文字列(nsf, 14))
        Assert.Equal("1988/03/04 サンプル工房", 文字列(nsf, 78))
        ' "C 100,0,1000" counts from the disk side, after the 16-byte header.
        Assert.Equal(範囲(fds, 16 + &H100, &H1000), 範囲(nsf, 128, &H1000))
        ' 曲ADDR 801010 puts the table at 1010, just past the 1000 copied bytes.
        Assert.Equal(New Byte() {0, 1, 3, 0}, 範囲(nsf, 128 + &H1010, 4))
    End Sub

    <Fact>
    Public Sub ID不明のFDS画像は面のCRCで作成される()
        Dim fds As Byte() = File.ReadAllBytes(サンプル("sample4.fds"))
        Dim nsf As Byte() = 作成(サンプル("sample4.fds"))

        ヘッダ確認(nsf, 2, &H6000, &H6800, &H6808, 4, &H800810, 2, &HA00)
        Assert.Equal("サンプル音楽4", 文字列(nsf, 14))
        Assert.Equal("1990/07/07 サンプル改造", 文字列(nsf, 78))
        ' Here the expected bytes are taken at 200 of the file as it stands, with no 16 added.
        Assert.Equal(範囲(fds, &H200, &H800), 範囲(nsf, 128, &H800))
        ' There are two songs, 0 and 1, and a zero ends the table, which gives 最大曲No 2.
        Assert.Equal(New Byte() {0, 1, 0}, 範囲(nsf, 128 + &H810, 3))
    End Sub

    <Fact>
    Public Sub 記述のない画像と壊れたFDSは作成できない()
        Dim 不明 As String = Path.Combine(出力, "不明.nes")
        Dim rom As Byte() = File.ReadAllBytes(サンプル("sample1.nes"))
        ' Flipping one byte changes the image's CRC, so no row matches it.
        rom(100) = CByte(rom(100) Xor &HFF)
        File.WriteAllBytes(不明, rom)
        Dim 不明FDS As String = Path.Combine(出力, "不明.fds")
        Dim fds As Byte() = File.ReadAllBytes(サンプル("sample4.fds"))
        ' The same is done to sample4, which is found only by the CRC of its disk side.
        fds(1000) = CByte(fds(1000) Xor &HFF)
        File.WriteAllBytes(不明FDS, fds)
        Dim 壊れた As String = Path.Combine(出力, "壊れた.fds")
        ' A thousand zero bytes do not form a readable FDS image.
        File.WriteAllBytes(壊れた, New Byte(999) {})

        For Each 画像 As String In {不明, 不明FDS, 壊れた}
            ドロップ(f, サンプル("sample1.nes"))
            ' Dropping sample1 first enables the button and fills the title, so the next drop can
            ' be seen to disable and clear them.
            Assert.True(f.Button_NSF作成.Enabled)
            ドロップ(f, 画像)
            Assert.False(f.Button_NSF作成.Enabled)
            Assert.Equal("", f.TextBox_曲名.Text)
            ' Only the zeroed file is reported as broken. The two altered images are reported as
            ' unsupported.
            Assert.Equal(If(画像 = 壊れた, "FDSファイルが破損しています。", "このROMファイルは対応していません。"), f.TextBox_コメント.Text)
        Next
    End Sub

    <Fact>
    Public Sub 保存設定は今の設定を示しOKで保存しキャンセルで捨てる()
        設定.コピーライト_M = 2
        設定.ファイル語尾_曲数2_M = False
        ' This collects what the dialog shows on opening, before the answer changes anything.
        Dim 表示 As New List(Of Object)
        応答して実行(Sub() f.保存設定ToolStripMenuItem.PerformClick(),
                Sub(画面)
                    Dim s As 保存設定 = CType(画面, 保存設定)
                    表示.AddRange({s.RadioButton_フォルダ指定.Checked, s.TextBox_フォルダ名.Text, s.RadioButton_file.Checked, s.RadioButton_CR2.Checked, s.ComboBox_ファイル語尾_曲数.SelectedIndex})
                    s.RadioButton_ファルダ作成時.Checked = True
                    s.RadioButton_song.Checked = True
                    s.CheckBox_ファイル語尾_PCM.Checked = True
                    s.RadioButton_CR3.Checked = True
                    s.Button_OK.PerformClick()
                End Sub)
        Assert.Equal({True, 出力, True, True, 1}, 表示)
        Assert.Equal({True, False, True, 3}, {設定.保存フォルダ選択_M, 設定.保存ファイル名_M, 設定.ファイル語尾_PCM_M, 設定.コピーライト_M})

        応答して実行(Sub() f.保存設定ToolStripMenuItem.PerformClick(),
                Sub(画面)
                    Dim s As 保存設定 = CType(画面, 保存設定)
                    s.RadioButton_CR0.Checked = True
                    s.CheckBox_ファイル語尾_PCM.Checked = False
                    s.Button_キャンセル.PerformClick()
                End Sub)
        ' Cancel leaves the values that OK stored.
        Assert.Equal({True, 3}, {設定.ファイル語尾_PCM_M, 設定.コピーライト_M})
    End Sub

    <Fact>
    Public Sub 名前と語尾は保存設定に従う()
        設定.保存ファイル名_M = False
        設定.ファイル語尾_拡張音源_M = True
        設定.ファイル語尾_PCM_M = True
        設定.ファイル語尾_曲数1_M = True
        ドロップ(f, サンプル("sample1.nes"))
        ' 保存ファイル名_M True names the file by the image, as 作成 relies on, so this click with False
        ' makes the title-named file. Both 曲数 options on give the tag [曲数3].
        f.Button_NSF作成.PerformClick()

        設定.保存ファイル名_M = True
        設定.ファイル語尾_BGM_M = True
        設定.ファイル語尾_曲数2_M = False
        f.RadioButton_BGM.Checked = True
        ' BGM mode with 曲数2_M off tags only the BGM count, [B2], and writes 2 as the song count.
        f.Button_NSF作成.PerformClick()
        f.RadioButton_ALL.Checked = True
        ' ALL mode tags both counts, [B2 S1], taken from the BGM 2 and SE 1 fields.
        f.Button_NSF作成.PerformClick()

        ' An ordinal sort puts the Latin-named files before the Japanese one.
        Assert.Equal({"sample1 [VRC6][PCM B][B2 S1].nsf", "sample1 [VRC6][PCM B][BGM][B2].nsf", "サンプル音楽1 [VRC6][PCM B][曲数3].nsf"},
                     Directory.GetFiles(出力).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n, StringComparer.Ordinal))
        ' BGM writes the BGM count as the number of songs.
        Assert.Equal(2, File.ReadAllBytes(Path.Combine(出力, "sample1 [VRC6][PCM B][BGM][B2].nsf"))(6))
    End Sub

    <Fact>
    Public Sub コピーライトは保存設定の形式で書かれる()
        For Each 例 In {("sample1.nes", "1987/04/01", "サンプル工房"), ("sample2.nes", "1988/12/24", "サンプル工房"), ("sample3.fds", "1988/03/04", "サンプル工房"),
                        ("sample4.fds", "1990/07/07", "サンプル改造"), ("disksys.rom", "1986/02/21", "任天堂")}
            Dim 年 As String = 例.Item2.Substring(0, 4)
            ' Modes 0 to 3 give the full date, the year, (C) with the date, and (C) with the year.
            ' For example, mode 3 for sample1 gives "(C) 1987 サンプル工房".
            Dim 期待 As String() = {例.Item2, 年, "(C) " & 例.Item2, "(C) " & 年}
            For モード As Integer = 0 To 3
                設定.コピーライト_M = モード
                ドロップ(f, サンプル(例.Item1))
                ' Each drop refreshes the field, so the mode set just before it is the one
                ' applied.
                Assert.Equal(期待(モード) & " " & 例.Item3, f.TextBox_コピーライト.Text)
            Next
        Next
    End Sub

    <Fact>
    Public Sub 保存先は指定フォルダか作成時に選ぶ()
        設定.保存フォルダ名_M = Path.Combine(出力, "ない")
        ドロップ(f, サンプル("sample3.fds"))
        ' The set folder does not exist. The error box is the only modal window, and with no
        ' answer given it is closed.
        Assert.Equal({"保存フォルダエラー"}, 応答して実行(Sub() f.Button_NSF作成.PerformClick()))

        Dim 選択先 As String = 作業フォルダ()
        設定.保存フォルダ選択_M = True
        ' With 保存フォルダ選択_M True the save dialog opens. 保存 keeps the name it suggests, which is the
        ' image's name, and saves into 選択先.
        Assert.Equal({"保存するファイル名を入力して下さい。"}, 応答して実行(Sub() f.Button_NSF作成.PerformClick(), 保存(選択先)))
        Assert.Equal({"sample3.nsf"}, Directory.GetFiles(選択先).Select(Function(p) Path.GetFileName(p)))
        ' The failed first click wrote nothing.
        Assert.Empty(Directory.GetFiles(出力))
        ' 選択先 lies outside 出力, so Dispose would not remove it.
        Directory.Delete(選択先, True)
    End Sub

End Class
