' Looks up the loaded ROM in a tab-separated NES database stored as a resource. When a line's CRC
' field equals the form's CRC, it fills the form's text boxes and the shared COM, PACH,
' NSF_PASTE_DATA and song-count fields that NSF creation reads later. A line with an empty number
' field is a complete entry by itself. A numbered line starts a group, and the lines after it,
' numbered 2, 3 and so on, add their COM pieces and PACH values to the same arrays. On a match the
' [NSF作成] button is enabled with a blue prompt; if no line matches, 初期化_NSF_CREAT runs and a red
' unsupported message is shown.
Option Strict Off
Option Explicit On
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Only the first line whose CRC matches is used, because both match branches leave the Sub
    ''' before the outer loop reads further.
    ''' </summary>
    Sub データベース_NES()


        ' Each line of the resource is one record, and its fields are separated by tabs.
        Dim sr As New StringReader(My.Resources.nsf_21_nes_v2) '全部入り
        Dim NSF_DB As String

        Dim NSF_DB_ARR() As String

        Dim III As Integer

        Dim ALL_COM_LENG As Integer
        Dim COMMA_COUNTER As Integer
        Dim COM_First As Integer

        ' The first record is read before the loop so that an empty resource skips straight to the
        ' unsupported path.
        NSF_DB = sr.ReadLine

        ' Both shared arrays are cut back to one element, so results from an earlier lookup never
        ' carry over into this one.
        ReDim COM(0)
        ReDim PACH(0)


        Dim DB_コピーライト As String
        Dim DB_コピーライト_GET As String
        Dim DB_ALL曲数 As String
        Dim DB_CHIP As String
        Dim DB_PCM As String
        Dim DB_NSF番号 As String
        Dim DB_COM As String
        Dim DB_PACH As String
        Dim DB_CRC As String


        Do Until IsNothing(NSF_DB)

            NSF_DB_ARR = NSF_DB.Split(vbTab)

            ' Every record needs at least 23 tab fields, since index 22 is read for every line,
            ' including lines that do not match.
            DB_CRC = NSF_DB_ARR(1)

            DB_コピーライト = NSF_DB_ARR(4)

            '2回目以降
            DB_コピーライト_GET = NSF_DB_ARR(5)

            DB_ALL曲数 = NSF_DB_ARR(6)

            DB_PCM = NSF_DB_ARR(7)

            DB_NSF番号 = NSF_DB_ARR(9)

            DB_COM = NSF_DB_ARR(10)

            DB_PACH = NSF_DB_ARR(22)

            ' The match is an exact string comparison, so the CRC field must be written in the
            ' same form as the form's CRC value.
            If DB_CRC = CRC Then
                ' An empty number marks a single-line entry. Any other value sends the record to
                ' the grouped branch below.
                If DB_NSF番号 = "" Then

                    ' Field 16 is the NSF size in hex. For example, "4000" gives 16384, so the
                    ' buffer gets indices 0 to 16383.
                    ReDim NSF_PASTE_DATA(Convert.ToInt32(NSF_DB_ARR(16), 16) - 1) 'NSF_サイズ分の幅を作る

                    TextBox_曲数.Text = NSF_DB_ARR(11)
                    TextBox_開始No.Text = NSF_DB_ARR(12)
                    TextBox_LOAD.Text = NSF_DB_ARR(13)
                    TextBox_INIT.Text = NSF_DB_ARR(14)
                    TextBox_PLAY.Text = NSF_DB_ARR(15)
                    TextBox_SIZE.Text = NSF_DB_ARR(16)
                    TextBox_NTSC.Text = NSF_DB_ARR(17)
                    TextBox_CHIP.Text = NSF_DB_ARR(18)

                    DB_CHIP = NSF_DB_ARR(18)


                    ' Field 18 is compared as an exact two-character string. A value that combines
                    ' several chips, such as "03", falls through to "-" with no suffix.
                    If DB_CHIP = "01" Then
                        Me.TextBox_拡張音源.Text = "VRC6"
                        拡張音源_語尾 = "VRC6"
                    ElseIf DB_CHIP = "02" Then
                        Me.TextBox_拡張音源.Text = "VRC7"
                        拡張音源_語尾 = "VRC7"
                    ElseIf DB_CHIP = "04" Then
                        Me.TextBox_拡張音源.Text = "RP2C33"
                        拡張音源_語尾 = "RP2C33"
                    ElseIf DB_CHIP = "08" Then
                        Me.TextBox_拡張音源.Text = "MMC5"
                        拡張音源_語尾 = "MMC5"
                    ElseIf DB_CHIP = "10" Then
                        Me.TextBox_拡張音源.Text = "NAMCOT N16x"
                        拡張音源_語尾 = "N16x"
                    ElseIf DB_CHIP = "20" Then
                        Me.TextBox_拡張音源.Text = "Sunsoft 5B"
                        拡張音源_語尾 = "SUN5B"
                    Else
                        Me.TextBox_拡張音源.Text = "-"
                        拡張音源_語尾 = ""
                    End If

                    DB_PCM = NSF_DB_ARR(7)


                    ' The PCM field becomes a filename suffix. Slash pairs lose the slash, so
                    ' "B/S" becomes "PCM BS".
                    If DB_PCM = "B" Then
                        PCM_語尾 = "PCM B"
                    ElseIf DB_PCM = "S" Then
                        PCM_語尾 = "PCM S"
                    ElseIf DB_PCM = "V" Then
                        PCM_語尾 = "PCM V"
                    ElseIf DB_PCM = "B/S" Then
                        PCM_語尾 = "PCM BS"
                    ElseIf DB_PCM = "B/V" Then
                        PCM_語尾 = "PCM BV"
                    ElseIf DB_PCM = "S/V" Then
                        PCM_語尾 = "PCM SV"
                    Else
                        PCM_語尾 = ""
                    End If

                    TextBox_曲名.Text = NSF_DB_ARR(8)

                    TextBox_アーティスト.Text = "<?>"

                    DB_コピーライト_GET = DB_コピーライト  '念のため！

                    ' Mode 1 and mode 3 take the first four characters of field 4, so a field
                    ' shorter than four characters throws here. A mode outside 0 to 3 keeps the
                    ' value preset just above.
                    If My.Settings.コピーライト_M = 0 Then
                        DB_コピーライト_GET = DB_コピーライト
                    ElseIf My.Settings.コピーライト_M = 1 Then
                        DB_コピーライト_GET = DB_コピーライト.Substring(0, 4)
                    ElseIf My.Settings.コピーライト_M = 2 Then
                        DB_コピーライト_GET = "(C) " & DB_コピーライト
                    ElseIf My.Settings.コピーライト_M = 3 Then
                        DB_コピーライト_GET = "(C) " & DB_コピーライト.Substring(0, 4)
                    End If

                    TextBox_コピーライト.Text = DB_コピーライト_GET & " " & NSF_DB_ARR(5)

                    ' An empty bank field becomes sixteen zeros, so the BANK box is never left
                    ' blank.
                    If NSF_DB_ARR(19) = "" Then
                        TextBox_BANK.Text = "0000000000000000"
                    Else
                        TextBox_BANK.Text = NSF_DB_ARR(19)
                    End If

                    曲ADDR = Convert.ToInt32(NSF_DB_ARR(20), 16)
                    最大曲No = CByte(Convert.ToInt32(NSF_DB_ARR(21), 16))

                    ' Fields 6 and 11 are hex counts. For example, an ALL of "20" (32) and a BGM
                    ' of "18" (24) give SE = 8. The BGM and SE boxes show these counts in decimal,
                    ' while the 曲数 box shows field 11 as raw hex.
                    Dim BGM_INT As Integer
                    Dim ALL_INT As Integer
                    Dim SE_INT As Integer

                    BGM_INT = Convert.ToInt32(NSF_DB_ARR(6), 16)
                    ALL_INT = Convert.ToInt32(NSF_DB_ARR(11), 16)

                    SE_INT = ALL_INT - BGM_INT

                    Me.TextBox_BGM.Text = BGM_INT
                    Me.TextBox_SE.Text = SE_INT

                    DB_ALL曲数_INT = ALL_INT
                    DB_BGM曲数_INT = BGM_INT
                    DB_SE曲数_INT = SE_INT


                    ' With no BGM tracks, BGM mode cannot be chosen, and a checked BGM button is
                    ' moved to ALL so that no disabled option stays selected.
                    If BGM_INT = 0 Then
                        Me.RadioButton_ALL.Enabled = True
                        Me.RadioButton_BGM.Enabled = False
                        If Me.RadioButton_BGM.Checked = True Then
                            Me.RadioButton_ALL.Checked = True
                        End If
                    Else
                        Me.RadioButton_ALL.Enabled = True
                        Me.RadioButton_BGM.Enabled = True
                    End If


                    ' When the patch field is empty, PACH(0) keeps the empty element left by the
                    ' ReDim at the start.
                    If DB_PACH <> "" Then
                        ReDim Preserve PACH(0)
                        PACH(0) = DB_PACH
                    End If

                    ALL_COM_LENG = DB_COM.Length
                    COMMA_COUNTER = 0

                    COM_First = 0


                    ' Every 3-character window is tested. A string shorter than 3 characters runs
                    ' no pass, which leaves COM with its single empty element.
                    For III = 0 To ALL_COM_LENG - 3

                        ' A separator is a C or X with a half-width or full-width space on each
                        ' side.
                        If DB_COM.Substring(III, 3) = " C " Or DB_COM.Substring(III, 3) = "　C　" Or
                                    DB_COM.Substring(III, 3) = "　C " Or DB_COM.Substring(III, 3) = " C　" Or
                                    DB_COM.Substring(III, 3) = " X " Or DB_COM.Substring(III, 3) = "　X　" Or
                                    DB_COM.Substring(III, 3) = "　X " Or DB_COM.Substring(III, 3) = " X　" Then

                            ReDim Preserve COM(COMMA_COUNTER) 'COMの値を再宣言しています。
                            ' The piece runs from COM_First through the space before the marker.
                            ' Since COM_First then moves onto the marker letter, every piece after
                            ' the first starts with C or X. For example, "A1 C B2" gives "A1"
                            ' here.
                            COM(COMMA_COUNTER) = Trim(DB_COM.Substring(COM_First, III - COM_First + 1))

                            COMMA_COUNTER = COMMA_COUNTER + 1
                            COM_First = III + 1

                        End If

                        ' At the last window the rest of the string is taken. Continuing the
                        ' example, III = 4 and COM_First = 3 take four characters, giving "C B2".
                        If ALL_COM_LENG - 3 = III Then  '最後の1個　auやJVなど
                            ReDim Preserve COM(COMMA_COUNTER) 'COMの値を再宣言しています。
                            COM(COMMA_COUNTER) = Trim(DB_COM.Substring(COM_First, III - COM_First + 3))
                        End If


                    Next


                    ' The reader is closed on every early exit, because the End of the Sub is not
                    ' reached.
                    sr.Close()

                    Me.Button_NSF作成.Enabled = True
                    TextBox_コメント.ForeColor = Color.Blue
                    TextBox_コメント.Text = "[NSF作成]をクリックしてください。"


                    Exit Sub

                Else

                    ' This branch fills the form exactly as the single-line branch does, and then
                    ' gathers the rest of the group.
                    ReDim NSF_PASTE_DATA(Convert.ToInt32(NSF_DB_ARR(16), 16) - 1) 'NSF_サイズ分の幅を作る

                    TextBox_曲数.Text = NSF_DB_ARR(11)
                    TextBox_開始No.Text = NSF_DB_ARR(12)
                    TextBox_LOAD.Text = NSF_DB_ARR(13)
                    TextBox_INIT.Text = NSF_DB_ARR(14)
                    TextBox_PLAY.Text = NSF_DB_ARR(15)
                    TextBox_SIZE.Text = NSF_DB_ARR(16)
                    TextBox_NTSC.Text = NSF_DB_ARR(17)
                    TextBox_CHIP.Text = NSF_DB_ARR(18)

                    DB_CHIP = NSF_DB_ARR(18)

                    If DB_CHIP = "01" Then
                        Me.TextBox_拡張音源.Text = "VRC6"
                        拡張音源_語尾 = "VRC6"
                    ElseIf DB_CHIP = "02" Then
                        Me.TextBox_拡張音源.Text = "VRC7"
                        拡張音源_語尾 = "VRC7"
                    ElseIf DB_CHIP = "04" Then
                        Me.TextBox_拡張音源.Text = "RP2C33"
                        拡張音源_語尾 = "RP2C33"
                    ElseIf DB_CHIP = "08" Then
                        Me.TextBox_拡張音源.Text = "MMC5"
                        拡張音源_語尾 = "MMC5"
                    ElseIf DB_CHIP = "10" Then
                        Me.TextBox_拡張音源.Text = "NAMCOT N16x"
                        拡張音源_語尾 = "N16x"
                    ElseIf DB_CHIP = "20" Then
                        Me.TextBox_拡張音源.Text = "Sunsoft 5B"
                        拡張音源_語尾 = "SUN5B"
                    Else
                        Me.TextBox_拡張音源.Text = "-"
                        拡張音源_語尾 = ""
                    End If

                    DB_PCM = NSF_DB_ARR(7)

                    If DB_PCM = "B" Then
                        PCM_語尾 = "PCM B"
                    ElseIf DB_PCM = "S" Then
                        PCM_語尾 = "PCM S"
                    ElseIf DB_PCM = "V" Then
                        PCM_語尾 = "PCM V"
                    ElseIf DB_PCM = "B/S" Then
                        PCM_語尾 = "PCM BS"
                    ElseIf DB_PCM = "B/V" Then
                        PCM_語尾 = "PCM BV"
                    ElseIf DB_PCM = "S/V" Then
                        PCM_語尾 = "PCM SV"
                    Else
                        PCM_語尾 = ""
                    End If


                    TextBox_曲名.Text = NSF_DB_ARR(8)

                    TextBox_アーティスト.Text = "<?>"

                    DB_コピーライト_GET = DB_コピーライト  '念のため！

                    If My.Settings.コピーライト_M = 0 Then
                        DB_コピーライト_GET = DB_コピーライト
                    ElseIf My.Settings.コピーライト_M = 1 Then
                        DB_コピーライト_GET = DB_コピーライト.Substring(0, 4)
                    ElseIf My.Settings.コピーライト_M = 2 Then
                        DB_コピーライト_GET = "(C) " & DB_コピーライト
                    ElseIf My.Settings.コピーライト_M = 3 Then
                        DB_コピーライト_GET = "(C) " & DB_コピーライト.Substring(0, 4)
                    End If

                    TextBox_コピーライト.Text = DB_コピーライト_GET & " " & NSF_DB_ARR(5)

                    If NSF_DB_ARR(19) = "" Then
                        TextBox_BANK.Text = "0000000000000000"
                    Else
                        TextBox_BANK.Text = NSF_DB_ARR(19)
                    End If

                    曲ADDR = Convert.ToInt32(NSF_DB_ARR(20), 16)
                    最大曲No = CByte(Convert.ToInt32(NSF_DB_ARR(21), 16))

                    Dim BGM_INT As Integer
                    Dim ALL_INT As Integer
                    Dim SE_INT As Integer

                    BGM_INT = Convert.ToInt32(NSF_DB_ARR(6), 16)
                    ALL_INT = Convert.ToInt32(NSF_DB_ARR(11), 16)

                    SE_INT = ALL_INT - BGM_INT

                    Me.TextBox_BGM.Text = BGM_INT
                    Me.TextBox_SE.Text = SE_INT

                    DB_ALL曲数_INT = ALL_INT
                    DB_BGM曲数_INT = BGM_INT
                    DB_SE曲数_INT = SE_INT

                    If BGM_INT = 0 Then
                        Me.RadioButton_ALL.Enabled = True
                        Me.RadioButton_BGM.Enabled = False

                        If Me.RadioButton_BGM.Checked = True Then
                            Me.RadioButton_ALL.Checked = True
                        End If

                    Else
                        Me.RadioButton_ALL.Enabled = True
                        Me.RadioButton_BGM.Enabled = True
                    End If


                    ' COMMA_COUNTER is not reset per line, so the COM pieces of all lines in the
                    ' group go one after another into one array, starting at index 0.
                    COMMA_COUNTER = 0

                    Dim NSF_COUNTER As Integer
                    Dim NSF_PACH_COUNTER As Integer

                    NSF_COUNTER = 1
                    NSF_PACH_COUNTER = 0

                    Do

                        ' An unnumbered line turns into "0", which never equals a counter of 1 or
                        ' more, so such a line ends the group.
                        If DB_NSF番号 = "" Then
                            DB_NSF番号 = "0"
                        End If

                        ' With Option Strict Off the number field is converted to a number for
                        ' this comparison. For example, lines numbered 1, 2, 3 followed by another
                        ' title's 1 stop at the fourth line, where the counter is 4.
                        If NSF_COUNTER <> DB_NSF番号 Then   'もし次の曲が違った場合はこのタイトルがNSF化出来るROMか不明のため終了

                            Button_NSF作成.Enabled = True
                            TextBox_コメント.ForeColor = Color.Blue
                            TextBox_コメント.Text = "[NSF作成]をクリックしてください。"

                            sr.Close()

                            Exit Sub

                        End If


                        ALL_COM_LENG = DB_COM.Length

                        COM_First = 0

                        ' An empty comment field adds no pieces, and the next line's pieces go to
                        ' the same index.
                        If ALL_COM_LENG <> 0 Then


                            For III = 0 To ALL_COM_LENG - 3

                                If DB_COM.Substring(III, 3) = " C " Or DB_COM.Substring(III, 3) = "　C　" Or
                                            DB_COM.Substring(III, 3) = "　C " Or DB_COM.Substring(III, 3) = " C　" Or
                                            DB_COM.Substring(III, 3) = " X " Or DB_COM.Substring(III, 3) = "　X　" Or
                                            DB_COM.Substring(III, 3) = "　X " Or DB_COM.Substring(III, 3) = " X　" Then

                                    ReDim Preserve COM(COMMA_COUNTER) 'COMの値を再宣言しています。

                                    COM(COMMA_COUNTER) = Trim(DB_COM.Substring(COM_First, III - COM_First + 1))

                                    COMMA_COUNTER = COMMA_COUNTER + 1
                                    COM_First = III + 1

                                End If


                                If ALL_COM_LENG - 3 = III Then  '最後の1個　auやJVなど
                                    ReDim Preserve COM(COMMA_COUNTER) 'COMの値を再宣言しています。
                                    COM(COMMA_COUNTER) = Trim(DB_COM.Substring(COM_First, III - COM_First + 3))

                                    ' Unlike the single-line branch, the counter moves past the
                                    ' last piece here so that the next line's pieces are appended
                                    ' after it.
                                    COMMA_COUNTER = COMMA_COUNTER + 1
                                End If


                            Next

                        End If


                        ' Only non-empty patches are stored, packed in group order. If there are
                        ' none, PACH keeps its single empty element.
                        If DB_PACH <> "" Then
                            ReDim Preserve PACH(NSF_PACH_COUNTER)
                            PACH(NSF_PACH_COUNTER) = DB_PACH
                            NSF_PACH_COUNTER = NSF_PACH_COUNTER + 1
                        End If

                        NSF_COUNTER = NSF_COUNTER + 1

                        ' The next line joins the group by its number alone. Its CRC field is read
                        ' but not compared.
                        NSF_DB = sr.ReadLine

                        ' Reaching the end of the data in the middle of a group still counts as a
                        ' successful lookup.
                        If IsNothing(NSF_DB) Then
                            Me.Button_NSF作成.Enabled = True
                            TextBox_コメント.ForeColor = Color.Blue
                            TextBox_コメント.Text = "[NSF作成]をクリックしてください。"
                            sr.Close()

                            Exit Sub
                        End If

                        NSF_DB_ARR = NSF_DB.Split(vbTab)

                        DB_CRC = NSF_DB_ARR(1)

                        DB_コピーライト = NSF_DB_ARR(4)

                        '2回目以降
                        DB_コピーライト_GET = NSF_DB_ARR(5)

                        DB_ALL曲数 = NSF_DB_ARR(6)

                        DB_PCM = NSF_DB_ARR(7)

                        DB_NSF番号 = NSF_DB_ARR(9)

                        DB_COM = NSF_DB_ARR(10)

                        DB_PACH = NSF_DB_ARR(22)

                    Loop

                End If

            End If

            ' This is reached only for lines whose CRC does not match.
            NSF_DB = sr.ReadLine

        Loop

        ' No line matched, so the NSF creation state is reset before the unsupported message is
        ' shown.
        sr.Close()

        初期化_NSF_CREAT()

        TextBox_コメント.ForeColor = Color.Red
        TextBox_コメント.Text = "このROMファイルは対応していません。"

    End Sub


End Class
