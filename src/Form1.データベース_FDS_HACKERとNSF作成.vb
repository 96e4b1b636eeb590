' Looks up the loaded ROM's four checksum strings in a tab-separated table stored as a resource
' and, on a match, fills the NSF creation tab. The matching row supplies the header fields, the
' song counts and the expansion-audio and PCM tags, along with the command and patch lists held in
' the shared COM and PACH arrays. It also allocates the shared NSF_PASTE_DATA buffer. The button
' handler depends on that lookup having run first. It feeds COM and PACH into コマンド実行 and パッチ実行,
' prefixes the 128-byte header from NSFヘッダ作成, builds a file name from the settings and tags, and
' writes the .nsf file. Two further routines reset the creation tab and the edit tab.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans the table from the top and stops at the first row whose fields 1 to 4 equal CRC1A,
    ''' CRC1B, CRC2A and CRC2B. If the row's field 12 is empty, the entry is that row alone.
    ''' Otherwise the entry runs over that row and the rows that follow it. If no row matches, the
    ''' creation tab is cleared and a red not-supported message is shown.
    ''' </summary>
    Public Sub データベース_FDS_HACKER(CRC1A As String, CRC1B As String, CRC2A As String, CRC2B As String)

        Dim SR As StringReader
        Dim B As String
        ' Each line of the resource is one table row whose fields are separated by tab characters.
        SR = New StringReader(My.Resources.nsf_23_fds_hacker_v2)
        B = SR.ReadLine

        ' Clears the results of any earlier lookup, so COM and PACH each start with one element
        ' that holds Nothing.
        ReDim COM(0)
        ReDim PACH(0)

        ' Rows that do not match fall through to the ReadLine at the bottom of the loop. ReadLine
        ' returns Nothing at the end of the text, and that ends the search.
        Do Until IsNothing(B)
            ' Every row needs at least 26 fields (indexes 0 to 25); a shorter row makes the W(n)
            ' reads below throw.
            Dim W() As String = B.Split(ControlChars.Tab)

            Dim HACK As String = W(0)
            Dim CRC1A_W As String = W(1)
            Dim CRC1B_W As String = W(2)
            Dim CRC2A_W As String = W(3)
            Dim CRC2B_W As String = W(4)
            Dim VER As String = W(5)

            Dim 発売年月_W As String = W(6)
            Dim アーティスト_W As String = W(7)
            Dim BGM_W As String = W(8)
            Dim 拡張音源_W As String = W(9)
            Dim PCM_W As String = W(10)
            Dim 曲名_W As String = W(11)

            Dim 追加コマンド_W As String = W(12)
            Dim コマンド_W As String = W(13)

            Dim 総曲数_W As String = W(14)
            Dim 開始No_W As String = W(15)
            Dim LOAD_W As String = W(16)
            Dim INITIALIZE_W As String = W(17)
            Dim PLAY_W As String = W(18)
            Dim SIZE_W As String = W(19)
            Dim NTSC_W As String = W(20)
            Dim CHIP_W As String = W(21)
            Dim BANK_W As String = W(22)
            Dim 曲ADDR_W As String = W(23)
            Dim 曲MAX_W As String = W(24)

            Dim パッチコマンド_W As String = W(25)

            ' All four checksum fields must match as strings, and they are checked one after
            ' another.
            If CRC1A_W = CRC1A Then
                If CRC1B_W = CRC1B Then
                    If CRC2A_W = CRC2A Then
                        If CRC2B_W = CRC2B Then


                            ' An empty field 12 marks a single-row entry. A non-empty value is
                            ' that row's sequence number within a multi-row entry.
                            If 追加コマンド_W = "" Then

                                ' SIZE_W is hex text giving the byte count. For example, "8000"
                                ' gives 32768 bytes, indexes 0 to 32767. Text that is not hex
                                ' makes Convert throw.
                                ReDim NSF_PASTE_DATA(Convert.ToInt32(SIZE_W, 16) - 1)

                                ' These header fields are shown exactly as stored, still as hex
                                ' text; nothing is converted here.
                                TextBox_曲数.Text = 総曲数_W
                                TextBox_開始No.Text = 開始No_W
                                TextBox_LOAD.Text = LOAD_W
                                TextBox_INIT.Text = INITIALIZE_W
                                TextBox_PLAY.Text = PLAY_W
                                TextBox_SIZE.Text = SIZE_W
                                TextBox_NTSC.Text = NTSC_W
                                TextBox_CHIP.Text = CHIP_W


                                ' Maps the CHIP byte to a display name and to the 拡張音源_語尾 tag that
                                ' the button handler appends to the file name. Only these six
                                ' single-chip values are recognised, so a combined value such as
                                ' "03" falls to the final Else branch.
                                If CHIP_W = "01" Then
                                    TextBox_拡張音源.Text = "VRC6"
                                    拡張音源_語尾 = "VRC6"


                                ElseIf CHIP_W = "02" Then
                                    TextBox_拡張音源.Text = "VRC7"
                                    拡張音源_語尾 = "VRC7"


                                ElseIf CHIP_W = "04" Then
                                    TextBox_拡張音源.Text = "RP2C33"
                                    ' For RP2C33 the tag comes from field 9 rather than from the
                                    ' chip name. For example, "B/S" becomes "PWM BS", and any
                                    ' other value leaves no tag.
                                    If 拡張音源_W = "B" Then
                                        拡張音源_語尾 = "PWM B"
                                    ElseIf 拡張音源_W = "S" Then
                                        拡張音源_語尾 = "PWM S"
                                    ElseIf 拡張音源_W = "V" Then
                                        拡張音源_語尾 = "PWM V"
                                    ElseIf 拡張音源_W = "B/S" Then
                                        拡張音源_語尾 = "PWM BS"
                                    ElseIf 拡張音源_W = "B/V" Then
                                        拡張音源_語尾 = "PWM BV"
                                    ElseIf 拡張音源_W = "S/V" Then
                                        拡張音源_語尾 = "PWM SV"
                                    Else
                                        拡張音源_語尾 = ""
                                    End If

                                ElseIf CHIP_W = "08" Then
                                    TextBox_拡張音源.Text = "MMC5"
                                    拡張音源_語尾 = "MMC5"

                                ElseIf CHIP_W = "10" Then
                                    TextBox_拡張音源.Text = "NAMCOT N16x"
                                    拡張音源_語尾 = "N16x"

                                ElseIf CHIP_W = "20" Then
                                    TextBox_拡張音源.Text = "Sunsoft 5B"
                                    拡張音源_語尾 = "SUN5B"

                                Else
                                    ' An unrecognised CHIP shows "-" and clears the tag, so no
                                    ' expansion suffix is added to the file name.
                                    TextBox_拡張音源.Text = "-"
                                    拡張音源_語尾 = ""

                                End If

                                ' Builds the PCM tag from field 10 using the same B/S/V
                                ' combinations; any other value, including empty, gives no tag.
                                If PCM_W = "B" Then
                                    PCM_語尾 = "PCM B"
                                ElseIf PCM_W = "S" Then
                                    PCM_語尾 = "PCM S"
                                ElseIf PCM_W = "V" Then
                                    PCM_語尾 = "PCM V"
                                ElseIf PCM_W = "B/S" Then
                                    PCM_語尾 = "PCM BS"
                                ElseIf PCM_W = "B/V" Then
                                    PCM_語尾 = "PCM BV"
                                ElseIf PCM_W = "S/V" Then
                                    PCM_語尾 = "PCM SV"
                                Else
                                    PCM_語尾 = ""
                                End If

                                TextBox_曲名.Text = 曲名_W

                                TextBox_アーティスト.Text = "<?>"

                                Dim COPY_W As String = 発売年月_W

                                If My.Settings.コピーライト_M = 0 Then
                                    COPY_W = 発売年月_W
                                ElseIf My.Settings.コピーライト_M = 1 Then
                                    COPY_W = 発売年月_W.Substring(0, 4)
                                ElseIf My.Settings.コピーライト_M = 2 Then
                                    COPY_W = "(C) " & 発売年月_W
                                ElseIf My.Settings.コピーライト_M = 3 Then
                                    COPY_W = "(C) " & 発売年月_W.Substring(0, 4)
                                End If

                                TextBox_コピーライト.Text = COPY_W & " " & アーティスト_W


                                ' An empty BANK field is shown as sixteen zero digits; otherwise
                                ' the stored text is shown as it is.
                                If BANK_W = "" Then
                                    TextBox_BANK.Text = "0000000000000000"
                                Else
                                    TextBox_BANK.Text = BANK_W
                                End If


                                ' 曲ADDR
                                曲ADDR = Convert.ToInt32(曲ADDR_W, 16)

                                ' 最大曲No
                                最大曲No = Convert.ToInt32(曲MAX_W, 16)


                                ' The BGM and total counts are stored as hex and shown in decimal.
                                ' For example, a total of "1A" with a BGM value of "14" shows BGM
                                ' 20 and SE 6, while the song-count box still shows "1A".
                                Dim bgm_w2 As Integer = Convert.ToInt32(BGM_W, 16)

                                Dim all_w2 As Integer = Convert.ToInt32(総曲数_W, 16)

                                ' The SE count is whatever remains after the BGM songs; it goes
                                ' negative if the stored BGM count exceeds the total.
                                Dim se_w2 As Integer = all_w2 - bgm_w2

                                TextBox_BGM.Text = bgm_w2
                                TextBox_SE.Text = se_w2

                                ' The three counts are kept as integers for the count suffix that
                                ' the button handler adds to the file name.
                                DB_ALL曲数_INT = all_w2
                                DB_BGM曲数_INT = bgm_w2
                                DB_SE曲数_INT = se_w2

                                ' With no BGM songs the BGM choice is disabled, and a checked BGM
                                ' button moves to ALL, so the count suffix never reports a
                                ' BGM-only file with zero songs by accident.
                                If bgm_w2 = 0 Then
                                    RadioButton_ALL.Enabled = True
                                    RadioButton_BGM.Enabled = False
                                    If RadioButton_BGM.Checked = True Then
                                        RadioButton_ALL.Checked = True
                                    End If
                                Else
                                    RadioButton_ALL.Enabled = True
                                    RadioButton_BGM.Enabled = True
                                End If

                                ' A single-row entry holds at most one patch command, stored in
                                ' PACH(0).
                                If パッチコマンド_W <> "" Then
                                    ReDim Preserve PACH(0)
                                    PACH(0) = パッチコマンド_W
                                End If


                                ' Splits the command field into separate commands. A command ends
                                ' at the space just before a "C" or "X" that stands alone between
                                ' spaces.
                                Dim コマンド長 As Integer = コマンド_W.Length
                                Dim 開始位置 As Integer = 0
                                Dim COM番号 As Integer = 0

                                For k As Integer = 0 To コマンド長 - 3
                                    Dim 三文字 As String = コマンド_W.Substring(k, 3)

                                    ' Both half-width and full-width spaces are accepted on either
                                    ' side of the letter, giving the eight three-character
                                    ' patterns tested here.
                                    If 三文字 = " C " Or 三文字 = "　C　" Or 三文字 = "　C " Or 三文字 = " C　" Or 三文字 = " X " Or _
                                        三文字 = "　X　" Or 三文字 = "　X " Or 三文字 = " X　" Then

                                        ReDim Preserve COM(COM番号)
                                        ' The piece includes the separating space at index k,
                                        ' which Trim removes. The next piece starts at k + 1, so
                                        ' every command after the first begins with its C or X.
                                        ' For example, "A 1 C 2" splits at k = 3 into "A 1" and "C
                                        ' 2".
                                        COM(COM番号) = Trim(コマンド_W.Substring(開始位置, k - 開始位置 + 1))
                                        COM番号 += 1
                                        開始位置 = k + 1

                                    End If
                                    ' The last possible window reaches the end of the string, so
                                    ' the remaining text from 開始位置 to the end becomes the final
                                    ' command. A field shorter than three characters never enters
                                    ' the loop, which leaves COM with its single Nothing element.
                                    If コマンド長 - 3 = k Then
                                        ReDim Preserve COM(COM番号)
                                        COM(COM番号) = Trim(コマンド_W.Substring(開始位置, k - 開始位置 + 3))

                                    End If
                                Next


                                ' Exit Sub stops the scan, so only the first matching row is ever
                                ' used.
                                SR.Close()
                                Button_NSF作成.Enabled = True
                                TextBox_コメント.ForeColor = Color.Blue
                                TextBox_コメント.Text = "[NSF作成]をクリックしてください。"

                                Exit Sub

                            Else

                                ' Multi-row entry: the header, tags, counts and radio buttons come
                                ' only from this first row; the rows that follow contribute only
                                ' commands and patches.
                                ReDim NSF_PASTE_DATA(Convert.ToInt32(SIZE_W, 16) - 1)

                                TextBox_曲数.Text = 総曲数_W
                                TextBox_開始No.Text = 開始No_W
                                TextBox_LOAD.Text = LOAD_W
                                TextBox_INIT.Text = INITIALIZE_W
                                TextBox_PLAY.Text = PLAY_W
                                TextBox_SIZE.Text = SIZE_W
                                TextBox_NTSC.Text = NTSC_W
                                TextBox_CHIP.Text = CHIP_W


                                If CHIP_W = "01" Then
                                    TextBox_拡張音源.Text = "VRC6"
                                    拡張音源_語尾 = "VRC6"


                                ElseIf CHIP_W = "02" Then
                                    TextBox_拡張音源.Text = "VRC7"
                                    拡張音源_語尾 = "VRC7"


                                ElseIf CHIP_W = "04" Then
                                    TextBox_拡張音源.Text = "RP2C33"
                                    If 拡張音源_W = "B" Then
                                        拡張音源_語尾 = "PWM B"
                                    ElseIf 拡張音源_W = "S" Then
                                        拡張音源_語尾 = "PWM S"
                                    ElseIf 拡張音源_W = "V" Then
                                        拡張音源_語尾 = "PWM V"
                                    ElseIf 拡張音源_W = "B/S" Then
                                        拡張音源_語尾 = "PWM BS"
                                    ElseIf 拡張音源_W = "B/V" Then
                                        拡張音源_語尾 = "PWM BV"
                                    ElseIf 拡張音源_W = "S/V" Then
                                        拡張音源_語尾 = "PWM SV"
                                    Else
                                        拡張音源_語尾 = ""
                                    End If

                                ElseIf CHIP_W = "08" Then
                                    TextBox_拡張音源.Text = "MMC5"
                                    拡張音源_語尾 = "MMC5"

                                ElseIf CHIP_W = "10" Then
                                    TextBox_拡張音源.Text = "NAMCOT N16x"
                                    拡張音源_語尾 = "N16x"

                                ElseIf CHIP_W = "20" Then
                                    TextBox_拡張音源.Text = "Sunsoft 5B"
                                    拡張音源_語尾 = "SUN5B"

                                Else
                                    TextBox_拡張音源.Text = "-"
                                    拡張音源_語尾 = ""

                                End If

                                If PCM_W = "B" Then
                                    PCM_語尾 = "PCM B"
                                ElseIf PCM_W = "S" Then
                                    PCM_語尾 = "PCM S"
                                ElseIf PCM_W = "V" Then
                                    PCM_語尾 = "PCM V"
                                ElseIf PCM_W = "B/S" Then
                                    PCM_語尾 = "PCM BS"
                                ElseIf PCM_W = "B/V" Then
                                    PCM_語尾 = "PCM BV"
                                ElseIf PCM_W = "S/V" Then
                                    PCM_語尾 = "PCM SV"
                                Else
                                    PCM_語尾 = ""
                                End If

                                TextBox_曲名.Text = 曲名_W

                                TextBox_アーティスト.Text = "<?>"

                                Dim COPY_W As String = 発売年月_W

                                If My.Settings.コピーライト_M = 0 Then
                                    COPY_W = 発売年月_W
                                ElseIf My.Settings.コピーライト_M = 1 Then
                                    COPY_W = 発売年月_W.Substring(0, 4)
                                ElseIf My.Settings.コピーライト_M = 2 Then
                                    COPY_W = "(C) " & 発売年月_W
                                ElseIf My.Settings.コピーライト_M = 3 Then
                                    COPY_W = "(C) " & 発売年月_W.Substring(0, 4)
                                End If

                                TextBox_コピーライト.Text = COPY_W & " " & アーティスト_W


                                If BANK_W = "" Then
                                    TextBox_BANK.Text = "0000000000000000"
                                Else
                                    TextBox_BANK.Text = BANK_W
                                End If


                                ' 曲ADDR
                                曲ADDR = Convert.ToInt32(曲ADDR_W, 16)

                                ' 最大曲No
                                最大曲No = Convert.ToInt32(曲MAX_W, 16)


                                Dim bgm_w2 As Integer = Convert.ToInt32(BGM_W, 16)

                                Dim all_w2 As Integer = Convert.ToInt32(総曲数_W, 16)

                                Dim se_w2 As Integer = all_w2 - bgm_w2

                                TextBox_BGM.Text = bgm_w2
                                TextBox_SE.Text = se_w2

                                DB_ALL曲数_INT = all_w2
                                DB_BGM曲数_INT = bgm_w2
                                DB_SE曲数_INT = se_w2

                                If bgm_w2 = 0 Then
                                    RadioButton_ALL.Enabled = True
                                    RadioButton_BGM.Enabled = False
                                    If RadioButton_BGM.Checked = True Then
                                        RadioButton_ALL.Checked = True
                                    End If
                                Else
                                    RadioButton_ALL.Enabled = True
                                    RadioButton_BGM.Enabled = True
                                End If


                                ' COM_NO is the sequence number expected on the current row and
                                ' starts at 1. COM_NO2 and PAATH_NO2 are the next free slots in
                                ' COM and PACH, and both carry on across rows so that each row's
                                ' commands and patches are appended after the previous row's.
                                Dim COM_NO As Integer = 1
                                Dim COM_NO2 As Integer = 0
                                Dim PAATH_NO2 As Integer = 0
                                Do
                                    ' An empty sequence field on a later row becomes 0, which can
                                    ' never equal COM_NO (always at least 1), so that row ends the
                                    ' entry.
                                    If 追加コマンド_W = "" Then
                                        追加コマンド_W = 0
                                    End If

                                    ' The string field is compared with the Integer counter
                                    ' numerically. The first row must therefore carry 1, the next
                                    ' 2, and so on; a first row numbered anything else yields no
                                    ' commands at all.
                                    If COM_NO = 追加コマンド_W Then

                                        Dim コマンド長 As Integer = コマンド_W.Length
                                        Dim 開始位置 As Integer = 0
                                        If コマンド_W.Length <> 0 Then


                                            ' Uses the same splitting rule as the single-row
                                            ' branch, but writes into COM starting at COM_NO2
                                            ' instead of 0.
                                            For k As Integer = 0 To コマンド長 - 3
                                                Dim 三文字 As String = コマンド_W.Substring(k, 3)

                                                If 三文字 = " C " Or 三文字 = "　C　" Or 三文字 = "　C " Or 三文字 = " C　" Or 三文字 = " X " Or _
                                                    三文字 = "　X　" Or 三文字 = "　X " Or 三文字 = " X　" Then


                                                    ReDim Preserve COM(COM_NO2)
                                                    COM(COM_NO2) = Trim(コマンド_W.Substring(開始位置, k - 開始位置 + 1))
                                                    COM_NO2 += 1
                                                    開始位置 = k + 1

                                                End If

                                                If コマンド長 - 3 = k Then
                                                    ReDim Preserve COM(COM_NO2)
                                                    COM(COM_NO2) = Trim(コマンド_W.Substring(開始位置, k - 開始位置 + 3))
                                                    ' Unlike the single-row branch, the counter also
                                                    ' advances after the final piece, so the next row's
                                                    ' first command lands in a new slot.
                                                    COM_NO2 += 1

                                                End If

                                            Next

                                        End If

                                        ' Each row may add one patch. If no row has one, PACH(0)
                                        ' stays Nothing and the button handler skips patching.
                                        If パッチコマンド_W <> "" Then
                                            ReDim Preserve PACH(PAATH_NO2)
                                            PACH(PAATH_NO2) = パッチコマンド_W
                                            PAATH_NO2 += 1
                                        End If

                                        COM_NO += 1


                                    Else
                                        ' The first row whose number breaks the sequence ends the
                                        ' entry. Its own fields are not used, and whether it
                                        ' belongs to another ROM does not matter.
                                        Button_NSF作成.Enabled = True
                                        TextBox_コメント.ForeColor = Color.Blue
                                        TextBox_コメント.Text = "[NSF作成]をクリックしてください。"
                                        SR.Close()

                                        Exit Sub


                                    End If

                                    ' Reaching the end of the table also ends the entry, with the
                                    ' same completion message.
                                    B = SR.ReadLine

                                    If IsNothing(B) Then

                                        Button_NSF作成.Enabled = True
                                        TextBox_コメント.ForeColor = Color.Blue
                                        TextBox_コメント.Text = "[NSF作成]をクリックしてください。"
                                        SR.Close()

                                        Exit Sub

                                    End If

                                    ' Every field of the continuation row is reloaded, but only
                                    ' fields 12, 13 and 25 are used; its checksum fields are never
                                    ' compared.
                                    W = B.Split(ControlChars.Tab)

                                    HACK = W(0)
                                    CRC1A_W = W(1)
                                    CRC1B_W = W(2)
                                    CRC2A_W = W(3)
                                    CRC2B_W = W(4)
                                    VER = W(5)

                                    発売年月_W = W(6)
                                    アーティスト_W = W(7)
                                    BGM_W = W(8)
                                    拡張音源_W = W(9)
                                    PCM_W = W(10)
                                    曲名_W = W(11)

                                    追加コマンド_W = W(12)
                                    コマンド_W = W(13)

                                    総曲数_W = W(14)
                                    開始No_W = W(15)
                                    LOAD_W = W(16)
                                    INITIALIZE_W = W(17)
                                    PLAY_W = W(18)
                                    SIZE_W = W(19)
                                    NTSC_W = W(20)
                                    CHIP_W = W(21)
                                    BANK_W = W(22)
                                    曲ADDR_W = W(23)
                                    曲MAX_W = W(24)

                                    パッチコマンド_W = W(25)


                                Loop

                            End If


                        End If

                    End If

                End If

            End If
            ' Moves to the next row once the current one has failed the checksum match.
            B = SR.ReadLine

        Loop
        ' Reached only when no row matched: the reader is closed, the creation tab is reset, and
        ' the error message is shown after the reset so the reset does not clear it.
        SR.Close()

        Call 初期化_NSF_CREAT()

        TextBox_コメント.ForeColor = Color.Red
        TextBox_コメント.Text = "このROMファイルは対応していません。"


    End Sub


    ''' <summary>
    ''' Empties every field on the creation tab and disables the create button, so no file can be
    ''' built until a lookup succeeds again.
    ''' </summary>
    Public Sub 初期化_NSF_CREAT()
        TextBox_曲数.Text = ""
        TextBox_開始No.Text = ""
        TextBox_LOAD.Text = ""
        TextBox_INIT.Text = ""
        TextBox_PLAY.Text = ""
        TextBox_SIZE.Text = ""
        TextBox_NTSC.Text = ""
        TextBox_CHIP.Text = ""
        TextBox_BANK.Text = ""
        TextBox_拡張音源.Text = ""
        TextBox_曲名.Text = ""
        TextBox_アーティスト.Text = ""
        TextBox_コピーライト.Text = ""
        TextBox_BGM.Text = ""
        TextBox_SE.Text = ""

        ' The message box is put back to black because the lookup and the button handler colour it
        ' blue or red.
        TextBox_コメント.ForeColor = Color.Black
        TextBox_コメント.Text = ""
        Button_NSF作成.Enabled = False


    End Sub

    ''' <summary>
    ''' Empties the NSF edit tab: the file name, the track list, the text view and the track and
    ''' song-number labels. It also disables the edit button.
    ''' </summary>
    Public Sub 初期化_NSF_EDIT()
        TextBox_NSF_E_ファイル.Text = ""
        ListView_NSF_E.Items.Clear()
        RichTextBox_NSF_E.Clear()
        Label_NSF_E_TRACK数.Text = "0"
        Label_NSF_E_使用できる曲No.Text = "0 - 0"
        Label_NSF_E_トラック表示.Text = "トラック : -"
        Label_SONG_NO表示.Text = "S-No : -"
        Button_NSF_E_編集.Enabled = False


    End Sub

    ''' <summary>
    ''' Clears only the text view and the track labels; the list, the file name and the edit
    ''' button's state are left as they are.
    ''' </summary>
    Private Sub Button_クリア_Click(sender As Object, e As EventArgs) Handles Button_NSF_E_クリア.Click
        RichTextBox_NSF_E.Clear()
        Label_NSF_E_TRACK数.Text = 0
        Label_NSF_E_トラック表示.Text = "トラック : -"
        Label_SONG_NO表示.Text = "S-No : -"

    End Sub

    ''' <summary>
    ''' Builds and saves the NSF file from the state left by データベース_FDS_HACKER: COM, PACH,
    ''' NSF_PASTE_DATA, the tag strings and the song counts.
    ''' </summary>
    Private Sub Button_NSF作成_Click(sender As Object, e As EventArgs) Handles Button_NSF作成.Click
        ' Either ALL or BGM must be checked; with neither, a red prompt is shown and nothing is
        ' built.
        If RadioButton_ALL.Checked = False Then
            If RadioButton_BGM.Checked = False Then
                TextBox_コメント.Text = "ALL/BGMを選択してください。"
                TextBox_コメント.ForeColor = Color.Red
                Exit Sub

            End If
        End If


        ' Runs the commands in table order against the shared buffer. COM always has at least one
        ' element, so コマンド実行 is called at least once. The buffer is not reallocated here, so each
        ' click starts from whatever the buffer currently holds.
        For i As Integer = 0 To COM.Length - 1
            コマンド実行(COM(i), NSF_PASTE_DATA, PRG_ROM, CHR_ROM)
        Next

        Dim パッチの数 As Integer = PACH.Length

        ' In VB a Nothing string compares equal to "", so when no patch was collected this check
        ' is False and パッチ実行 is never called.
        If PACH(0) <> "" Then
            For i As Integer = 0 To パッチの数 - 1
                パッチ実行(PACH(i), NSF_PASTE_DATA)
            Next

        End If

        ' NSFヘッダ作成 must run first, because its NSF_HEAD_DATA supplies the 128 header bytes copied
        ' below, and it needs at least that many.
        Call NSFヘッダ作成()

        ' The output is the 128-byte NSF header followed by the data buffer. For example, a SIZE
        ' of "8000" gives a file of 32768 + 128 = 32896 bytes.
        ReDim NSF_CREAT_FILE(NSF_PASTE_DATA.Length + 128 - 1)
        Array.Copy(NSF_HEAD_DATA, 0, NSF_CREAT_FILE, 0, 128)
        Array.Copy(NSF_PASTE_DATA, 0, NSF_CREAT_FILE, 128, NSF_PASTE_DATA.Length)

        Dim SAVE_NAME As String
        ' The base name is either the source file name without its extension or the song title
        ' typed in the box, depending on the setting.
        If My.Settings.保存ファイル名_M = True Then
            SAVE_NAME = System.IO.Path.GetFileNameWithoutExtension(NSF_Creat_Name)
        Else
            SAVE_NAME = TextBox_曲名.Text
        End If

        ' Tags are appended in a fixed order: expansion, PCM, BGM and then count. A space is
        ' inserted only when the name does not already end in "]". For example, "Title" with VRC6
        ' and PCM B becomes "Title [VRC6][PCM B]".
        If My.Settings.ファイル語尾_拡張音源_M = True Then
            If 拡張音源_語尾 <> "" Then
                If SAVE_NAME.EndsWith("]") Then
                    SAVE_NAME = SAVE_NAME & "[" & 拡張音源_語尾 & "]"
                Else
                    SAVE_NAME = SAVE_NAME & " " & "[" & 拡張音源_語尾 & "]"
                End If
            End If
        End If
        If My.Settings.ファイル語尾_PCM_M = True Then
            If PCM_語尾 <> "" Then
                If SAVE_NAME.EndsWith("]") Then
                    SAVE_NAME = SAVE_NAME & "[" & PCM_語尾 & "]"
                Else
                    SAVE_NAME = SAVE_NAME & " " & "[" & PCM_語尾 & "]"
                End If
            End If
        End If

        ' The BGM tag is added only when the BGM choice is checked and the matching setting is on.
        If RadioButton_BGM.Checked = True Then
            If My.Settings.ファイル語尾_BGM_M = True Then
                If SAVE_NAME.EndsWith("]") Then
                    SAVE_NAME = SAVE_NAME & "[" & "BGM" & "]"
                Else
                    SAVE_NAME = SAVE_NAME & " " & "[" & "BGM" & "]"
                End If
            End If
        End If

        ' Unless the alternative count format is selected, the count tag comes from the integers
        ' saved by the lookup. For example, with 20 BGM and 6 SE songs, ALL gives "[B20 S6]" and
        ' BGM gives "[B20]". The "[B0 S…]" form covers BGM being checked while the BGM count is
        ' zero.
        If My.Settings.ファイル語尾_曲数1_M = True Then
            Dim SAVE_NAME_曲数 As String
            If My.Settings.ファイル語尾_曲数2_M = True Then
                SAVE_NAME_曲数 = "[" & "曲数" & 総曲数_語尾 & "]"
            Else
                If RadioButton_BGM.Checked = True Then
                    If DB_BGM曲数_INT = 0 Then
                        SAVE_NAME_曲数 = "[" & "B0 S" & DB_SE曲数_INT & "]"
                    Else
                        SAVE_NAME_曲数 = "[" & "B" & DB_BGM曲数_INT & "]"
                    End If

                Else
                    SAVE_NAME_曲数 = "[" & "B" & DB_BGM曲数_INT & " S" & DB_SE曲数_INT & "]"
                End If

            End If

            If SAVE_NAME.EndsWith("]") Then
                SAVE_NAME = SAVE_NAME & SAVE_NAME_曲数
            Else
                SAVE_NAME = SAVE_NAME & " " & SAVE_NAME_曲数
            End If

        End If

        ' In dialog mode the user picks the path, with the built name offered as the default;
        ' cancelling writes nothing and leaves the message unchanged.
        If My.Settings.保存フォルダ選択_M = True Then
            SaveFileDialog1.FileName = SAVE_NAME
            SaveFileDialog1.Title = "保存するファイル名を入力して下さい。"
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.Filter = "nsfファイル(*.nsf)|*.nsf"

            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim FILENAME_C As String = SaveFileDialog1.FileName

                ' FileMode.Create replaces an existing file of the same name without asking.
                Dim F_W As New System.IO.FileStream(FILENAME_C, _
                IO.FileMode.Create, IO.FileAccess.Write)

                F_W.Write(NSF_CREAT_FILE, 0, NSF_CREAT_FILE.Length)

                F_W.Close()

                TextBox_コメント.Text = "NSFファイルを作成しました。"
                TextBox_コメント.ForeColor = Color.Blue

            End If

        Else
            ' The title check runs only when the title is the source of the name. It looks at the
            ' box, not at SAVE_NAME, so tags alone do not satisfy it.
            If My.Settings.保存ファイル名_M = False Then
                If TextBox_曲名.Text = "" Then

                    MsgBox("曲名を入力してください。", MsgBoxStyle.Exclamation, "曲名エラー")
                    Exit Sub


                End If

            End If

            ' In fixed-folder mode the file goes to the configured folder as the built name plus
            ' ".nsf", again replacing any existing file.
            If System.IO.Directory.Exists(My.Settings.保存フォルダ名_M) = True Then
                Dim FILENAME_C As String = My.Settings.保存フォルダ名_M & "\" & SAVE_NAME & ".nsf"

                Dim F_W As New System.IO.FileStream(FILENAME_C, _
            IO.FileMode.Create, IO.FileAccess.Write)

                F_W.Write(NSF_CREAT_FILE, 0, NSF_CREAT_FILE.Length)

                F_W.Close()

                TextBox_コメント.Text = "NSFファイルを作成しました。"
                TextBox_コメント.ForeColor = Color.Blue


            Else
                ' A missing folder shows a warning naming the folder, and no file is written.
                MsgBox("保存フォルダ：" & "「" & My.Settings.保存フォルダ名_M & "」" & vbCrLf & vbCrLf & _
                   "保存フォルダが存在しません。" & vbCrLf & _
                   "「保存設定」で保存フォルダを再設定してください。", MsgBoxStyle.Exclamation, "保存フォルダエラー")

            End If

        End If

    End Sub
End Class
