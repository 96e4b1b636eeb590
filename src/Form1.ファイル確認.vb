' Sorts the file bytes already loaded into ROM_FILE by extension and fills the form's state from
' them. iNES images are checked and split into PRG_ROM and CHR_ROM, then looked up by CRC. Disk
' images are copied into PRG_ROM, typed by exact length and matched by ID, version and developer
' bytes, with per-side CRCs as a fallback. NSF files are checked and their track table listed for
' editing, and any other file is taken as a whole BIOS image identified by CRC and handed to
' DISK_BIOS.
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Sub ファイル確認()

        ' Only exact ".NES" or ".nes" lands here. An iNES file whose bytes 6 and 7 are &H40 and
        ' &H10, or an extension like ".Nes", drops to the final Else and is checked by whole-file
        ' CRC as a BIOS image. A file shorter than 8 bytes stays here and is refused below.
        If (Path.GetExtension(FullFileName) = ".NES" OrElse Path.GetExtension(FullFileName) = ".nes") AndAlso (ROM_FILE.Length < 8 OrElse ROM_FILE(6) <> &H40 OrElse ROM_FILE(7) <> &H10) Then
            ' Tab 0 holds the NSF creation fields; only the NSF branch below selects tab 1
            ' instead.
            TabControl1.SelectedIndex = 0

            NSF_Creat_Name = FullFileName
            TextBox_ROMファイル.Text = Path.GetFileName(NSF_Creat_Name)

            'PRG-ROMエリアの確保
            Dim PRG_ROM_片手 As Integer
            Dim CHR_ROM_片手 As Integer

            'NES拡張子別ROM_FILE取得
            If ROM_FILE.Length >= 16 Then
                ' Bytes 0 to 3 must be "NES" plus &H1A. Byte 4 counts 16 KB PRG banks and byte 5
                ' counts 8 KB CHR banks. For example, 2 and 1 give 32768 and 8192, so the file
                ' must be exactly 16 + 40960 = 40976 bytes; any trainer or trailing data is
                ' refused.
                If ROM_FILE(0) = &H4E AndAlso ROM_FILE(1) = &H45 AndAlso ROM_FILE(2) = &H53 AndAlso ROM_FILE(3) = &H1A _
                    Then

                    'ROM_FILE.Length = 16 + PRG_ROM_片手 + （CHR_ROM_片手）
                    Dim Temp_ROM_FILE_LENGTH As Integer = ROM_FILE.Length - 16

                    'PRG-ROMサイズ
                    PRG_ROM_片手 = ROM_FILE(4) * &H4000
                    'CHR-ROMサイズ
                    CHR_ROM_片手 = ROM_FILE(5) * &H2000

                    ReDim PRG_ROM(PRG_ROM_片手 - 1)
                    ' This gives CHR_ROM one spare element. It is resized exactly below only when
                    ' the CHR size is nonzero, so a ROM with no CHR keeps a single-element array.
                    ReDim CHR_ROM(CHR_ROM_片手)

                    ' A size mismatch resets the creation fields and shows the refusal in red,
                    ' like the two header failures below.
                    If Temp_ROM_FILE_LENGTH <> PRG_ROM_片手 + CHR_ROM_片手 Then

                        初期化_NSF_CREAT()

                        TextBox_コメント.ForeColor = Color.Red
                        TextBox_コメント.Text = "このROMファイルは対応していません。"
                        Exit Sub
                    End If
                Else
                    'エラー
                    初期化_NSF_CREAT()

                    TextBox_コメント.ForeColor = Color.Red
                    TextBox_コメント.Text = "このROMファイルは対応していません。"
                    Exit Sub
                End If
            Else
                'エラー
                初期化_NSF_CREAT()

                TextBox_コメント.ForeColor = Color.Red
                TextBox_コメント.Text = "このROMファイルは対応していません。"
                Exit Sub
            End If

            'PRG-ROM取得
            For i As Integer = 0 To PRG_ROM_片手 - 1
                ' PRG data starts right after the 16-byte header; the exact length check above
                ' keeps every index in range.
                PRG_ROM(i) = ROM_FILE(i + 16)
            Next

            If CHR_ROM_片手 <> 0 Then
                ReDim CHR_ROM(CHR_ROM_片手 - 1)

                For i As Integer = 0 To CHR_ROM_片手 - 1
                    ' CHR data follows immediately after the PRG block.
                    CHR_ROM(i) = ROM_FILE(i + 16 + PRG_ROM_片手)
                Next
            End If

            ' The CRC skips the header and covers PRG plus CHR, so header edits do not change the
            ' value stored before the database lookup.
            CRC = CRC計算(ROM_FILE, 16, ROM_FILE.Length - 1)

            データベース_NES()

        ElseIf Path.GetExtension(FullFileName) = ".FDS" OrElse Path.GetExtension(FullFileName) = ".fds" Then

            TabControl1.SelectedIndex = 0
            NSF_Creat_Name = FullFileName
            TextBox_ROMファイル.Text = Path.GetFileName(NSF_Creat_Name)

            Dim Temp_ROM_FILE_LENGTH As Integer
            '片面[65516] [&HFFEC]
            '両面[131016] [&H1FFE8]
            '2枚両面[262016] [&H3FFD0]
            If ROM_FILE.Length = 65516 OrElse ROM_FILE.Length = 131016 OrElse ROM_FILE.Length = 262016 Then
                ' The accepted lengths are a 16-byte header plus 65500 bytes per side: 65516 is
                ' one side, 131016 is two sides and 262016 is four sides. The header is dropped so
                ' PRG_ROM holds only side data.
                Temp_ROM_FILE_LENGTH = ROM_FILE.Length - 16

                'PRG-ROMエリアの確保
                ReDim PRG_ROM(Temp_ROM_FILE_LENGTH - 1)
                ReDim CHR_ROM(0)

                'PRG-ROM取得
                For i As Integer = 0 To Temp_ROM_FILE_LENGTH - 1
                    PRG_ROM(i) = ROM_FILE(i + 16)
                Next

                '無変換FDS
            ElseIf ROM_FILE.Length = 65500 OrElse ROM_FILE.Length = 131000 OrElse ROM_FILE.Length = 262000 Then

                ' Headerless images are exactly 65500 bytes per side and are copied whole.
                Temp_ROM_FILE_LENGTH = ROM_FILE.Length

                'PRG-ROMエリアの確保
                ReDim PRG_ROM(Temp_ROM_FILE_LENGTH - 1)
                ReDim CHR_ROM(0)

                'PRG-ROM取得
                For i As Integer = 0 To Temp_ROM_FILE_LENGTH - 1
                    PRG_ROM(i) = ROM_FILE(i)
                Next

            Else

                初期化_NSF_CREAT()

                TextBox_コメント.ForeColor = Color.Red
                TextBox_コメント.Text = "FDSファイルが破損しています。"
                Exit Sub

            End If

            ' FDS_TYPE is chosen from the same lengths, and its text decides below how many side
            ' CRCs are computed.
            If ROM_FILE.Length = 65516 OrElse ROM_FILE.Length = 65500 Then
                '片面FDS
                FDS_TYPE = "片面"
            ElseIf ROM_FILE.Length = 131016 OrElse ROM_FILE.Length = 131000 Then
                '両面FDS
                FDS_TYPE = "両面"
            ElseIf ROM_FILE.Length = 262016 OrElse ROM_FILE.Length = 262000 Then
                '2枚(4面)FDS
                FDS_TYPE = "２枚両面"
            End If

            'ID取得
            Dim FDS_ID_Byte(3) As Byte
            ' Bytes 16 to 19 of the side data are decoded as code page 932 text, with trailing
            ' spaces and NULs trimmed. Bytes 20 and 55 give the version and developer values.
            For i As Integer = 16 To 19
                FDS_ID_Byte(i - 16) = PRG_ROM(i)
            Next
            FDS_ID = RTrim(System.Text.Encoding.GetEncoding(932).GetString(FDS_ID_Byte)).TrimEnd(Chr(0))

            'バージョン取得
            FDS_VER = PRG_ROM(20)

            'デベロッパー取得
            FDS_DEV = PRG_ROM(55)

            データベース_FDS()

            ' Only when FDS_TF is False after the lookup are per-side CRCs computed and passed on.
            If FDS_TF = False Then
                'ハッカー系の可能性

                Dim CRC_RET1 As String = ""
                Dim CRC_RET2 As String = ""
                Dim CRC_RET3 As String = ""
                Dim CRC_RET4 As String = ""

                If FDS_TYPE = "片面" Then
                    ' Each side's CRC skips that side's first 58 bytes. Side n covers offsets
                    ' 65500*(n-1)+58 to 65500*n-1; for example, side 2 spans 65558 to 130999.
                    ' Sides that do not exist are passed as "-".
                    CRC_RET1 = CRC計算(PRG_ROM, 58, PRG_ROM.Length - 1)

                    CRC_RET2 = "-"
                    CRC_RET3 = "-"
                    CRC_RET4 = "-"
                ElseIf FDS_TYPE = "両面" Then
                    CRC_RET1 = CRC計算(PRG_ROM, 58, 65500 - 1)
                    CRC_RET2 = CRC計算(PRG_ROM, 65500 + 58, PRG_ROM.Length - 1)

                    CRC_RET3 = "-"
                    CRC_RET4 = "-"
                ElseIf FDS_TYPE = "２枚両面" Then
                    CRC_RET1 = CRC計算(PRG_ROM, 58, 65500 - 1)
                    CRC_RET2 = CRC計算(PRG_ROM, 65500 + 58, 65500 * 2 - 1)

                    CRC_RET3 = CRC計算(PRG_ROM, 65500 * 2 + 58, 65500 * 3 - 1)
                    CRC_RET4 = CRC計算(PRG_ROM, 65500 * 3 + 58, PRG_ROM.Length - 1)
                End If

                データベース_FDS_HACKER(CRC_RET1, CRC_RET2, CRC_RET3, CRC_RET4)
            End If

        ElseIf Path.GetExtension(FullFileName) = ".NSF" OrElse Path.GetExtension(FullFileName) = ".nsf" Then
            TabControl1.SelectedIndex = 1

            ' An NSF needs at least the 128-byte header, starting with "NESM" and &H1A.
            If ROM_FILE.Length < 128 OrElse
                ROM_FILE(0) <> &H4E OrElse
                ROM_FILE(1) <> &H45 OrElse
                ROM_FILE(2) <> &H53 OrElse
                ROM_FILE(3) <> &H4D OrElse
                ROM_FILE(4) <> &H1A Then

                MsgBox("ファイル：" & Path.GetFileName(FullFileName) & vbNewLine & vbNewLine & "このファイルはNSFファイルではありません。", MsgBoxStyle.Critical, "NSFファイルエラー1")
                初期化_NSF_EDIT()
                Exit Sub

            End If

            ' Bytes 124 to 127 carry the song table data this editor needs. If they are all zero,
            ' or the top nibble of byte 124 is not 8, the file is refused.
            If ROM_FILE(124) = 0 AndAlso
                ROM_FILE(125) = 0 AndAlso
                ROM_FILE(126) = 0 AndAlso
                ROM_FILE(127) = 0 Then

                MsgBox("ファイル：" & Path.GetFileName(FullFileName) & vbNewLine & vbNewLine & "このNSFファイルは「ファミコン音楽V2」で作成したものではないため" & vbNewLine & "曲順変更はできません。", MsgBoxStyle.Critical, "NSFファイルエラー2")
                初期化_NSF_EDIT()
                Exit Sub

            End If

            If ((ROM_FILE(124) >> 4) And &HF) <> &H8 Then

                MsgBox("ファイル：" & Path.GetFileName(FullFileName) & vbNewLine & vbNewLine & "このNSFファイルは「ファミコン音楽V2」で作成したものではないため" & vbNewLine & "曲順変更はできません。", MsgBoxStyle.Critical, "NSFファイルエラー3")
                初期化_NSF_EDIT()
                Exit Sub

            End If

            初期化_NSF_EDIT()

            NSF_Edit_Name = FullFileName
            TextBox_NSF_E_ファイル.Text = Path.GetFileName(NSF_Edit_Name)

            ' The clone keeps the edit copy alive after ROM_FILE is shrunk at the end of this
            ' method.
            NSF_EDIT_FILE = CType(ROM_FILE.Clone(), Byte())

            現在曲数 = NSF_EDIT_FILE(6)
            ' Byte 6 of the header is the track count.
            Label_現在トラック数.Text = "トラック数：" & 現在曲数

            Dim HEX1 As Integer = NSF_EDIT_FILE(124)
            Dim HEX2 As Integer = NSF_EDIT_FILE(125)
            Dim HEX3 As Integer = NSF_EDIT_FILE(126)
            ' The low nibble of byte 124 and bytes 125 and 126 form a 20-bit offset. For example,
            ' &H81, &H23, &H45 give &H12345.
            SONG_ADDR = ((HEX1 And &HF) << 16) + (HEX2 << 8) + HEX3

            'ソングデータNo領域があるか確認
            If NSF_EDIT_FILE.Length < (SONG_ADDR) + 256 + 128 Then

                ' The 256-byte song table starts at file offset 128 + SONG_ADDR and must fit
                ' inside the file.
                MsgBox("ファイル：" & Path.GetFileName(FullFileName) & vbNewLine & vbNewLine & "ソングデータの領域確保ができません。", MsgBoxStyle.Critical, "NSFファイルエラー3")
                初期化_NSF_EDIT()
                Exit Sub

            End If

            MAX_SONG_No = NSF_EDIT_FILE(127)
            ' Byte 127 is the highest usable song number, shown as a range starting at 1.
            Label_NSF_E_使用できる曲No.Text = "1 - " & MAX_SONG_No

            Dim 現在SNo As Integer
            Dim 現在MSNo As Integer
            For i As Integer = 0 To 現在曲数 - 1
                現在SNo = i + 1
                現在MSNo = NSF_EDIT_FILE(128 + SONG_ADDR + i)
                ' The table stores zero-based song numbers. These are kept raw in NSF_現在_SNo but
                ' shown one-based, so an entry of 0 lists as track 1 playing song 1.
                NSF_現在_SNo(i) = CType(現在MSNo, Byte)
                現在MSNo = 現在MSNo + 1

                ' Both integers are converted to text implicitly to form the list item's columns.
                Dim item_SubItem() As String = {現在SNo, 現在MSNo}
                ListView_NSF_E.Items.Add(New ListViewItem(item_SubItem))
            Next

            ' Editing is enabled only after every check and the table read have succeeded.
            Button_NSF_E_編集.Enabled = True
        Else

            TabControl1.SelectedIndex = 0
            NSF_Creat_Name = FullFileName
            TextBox_ROMファイル.Text = Path.GetFileName(NSF_Creat_Name)

            'PRG-ROMエリアの確保
            Dim PRG_ROM_RET As Integer = ROM_FILE.Length
            ' The whole file, with no header skipped, becomes PRG_ROM, and CHR_ROM is left with a
            ' single element.
            ReDim PRG_ROM(PRG_ROM_RET - 1)
            ReDim CHR_ROM(0)

            'PRG-ROM取得
            For i As Integer = 0 To PRG_ROM_RET - 1
                PRG_ROM(i) = ROM_FILE(i)
            Next

            ' The CRC covers the entire file and must equal one of three fixed values. Each value
            ' picks the variant label passed to DISK_BIOS; any other value is refused.
            CRC = CRC計算(ROM_FILE, 0, ROM_FILE.Length - 1)

            If CRC = "1C7AE5D5" Then
                DISK_BIOS("前期")
            ElseIf CRC = "5E607DCF" Then
                DISK_BIOS("後期")
            ElseIf CRC = "4DF24A6C" Then
                DISK_BIOS("ツインファミコン")
            Else

                初期化_NSF_CREAT()

                TextBox_コメント.ForeColor = Color.Red
                TextBox_コメント.Text = "このROMファイルは対応していません。"
            End If
        End If

        ' This releases the loaded bytes. Branches that exit early above skip this step and keep
        ' ROM_FILE.
        ReDim ROM_FILE(0)

    End Sub

    ''' <summary>
    ''' Fills every NSF creation field with fixed values, and D_VER changes only the title. The
    ''' buffer size of &amp;H1000 matches the SIZE text "1000", and the address and size fields are
    ''' hex text.
    ''' </summary>
    Sub DISK_BIOS(D_VER As String)

        ReDim NSF_PASTE_DATA(&H1000 - 1)

        TextBox_曲数.Text = "03"
        TextBox_BGM.Text = "1"
        TextBox_SE.Text = "2"
        TextBox_開始No.Text = "01"
        TextBox_LOAD.Text = "F000"
        TextBox_INIT.Text = "F020"
        TextBox_PLAY.Text = "F000"
        TextBox_SIZE.Text = "1000"
        TextBox_NTSC.Text = "411A"
        TextBox_CHIP.Text = "04"
        TextBox_BANK.Text = "0000000000000000"
        TextBox_拡張音源.Text = "RP2C33"
        TextBox_曲名.Text = "ディスクシステムBIOS [" & D_VER & "]"
        TextBox_アーティスト.Text = "<?>"
        拡張音源_語尾 = ""
        PCM_語尾 = ""
        Dim TMP_年月日_D As String = "1986/02/21"
        If My.Settings.コピーライト_M = 0 Then
            TMP_年月日_D = "1986/02/21"
        ElseIf My.Settings.コピーライト_M = 1 Then
            TMP_年月日_D = "1986"
        ElseIf My.Settings.コピーライト_M = 2 Then
            TMP_年月日_D = "(C) 1986/02/21"
        ElseIf My.Settings.コピーライト_M = 3 Then
            TMP_年月日_D = "(C) 1986"
        End If
        TextBox_コピーライト.Text = TMP_年月日_D & " 任天堂"

        曲ADDR = Convert.ToInt32("800060", 16)

        最大曲No = CType(Convert.ToInt32("03", 16), Byte)

        ' The three tracks split into 1 BGM and 2 SE, the same numbers as the BGM and SE text
        ' fields above.
        DB_ALL曲数_INT = 3
        DB_BGM曲数_INT = 1
        DB_SE曲数_INT = 2

        ' COM and PACH are reset to one entry each. The PACH entry is an address range followed by
        ' bracketed hex bytes.
        ReDim COM(0)
        ReDim PACH(0)

        COM(0) = "C 1E30,E30,1D0"
        PACH(0) = "0000-006F[A5 01 C9 02 F0 04 20 5C FF 60 A5 00 F0 0E A5 01 85 E1 20 5C FF A5 E4 F0 01 60 C6 00 60 FF FF FF AA BD 60 F0 48 A9 C0 8D 17 40 68 AA BD 40 F0 85 01 85 E1 BD 50 F0 85 00 60 FF FF FF FF FF FF FF 04 01 02 FF FF FF FF FF FF FF FF FF FF FF FF FF 00 00 05 FF FF FF FF FF FF FF FF FF FF FF FF FF 00 01 02 FF FF FF FF FF FF FF FF FF FF FF FF FF]"

        ' Creation is enabled only once all fields are filled, and the prompt appears in blue
        ' rather than the red used for refusals.
        Button_NSF作成.Enabled = True
        TextBox_コメント.Text = "[NSF作成]をクリックしてください。"
        TextBox_コメント.ForeColor = Color.Blue

    End Sub

End Class
