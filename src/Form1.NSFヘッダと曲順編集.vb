Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "NSFヘッダ作成"
    ''' <summary>
    ''' Fills the 128-byte header image NSF_HEAD_DATA: magic and version, song counts, three
    ''' addresses, three text fields, speed, bank values, a chip byte, and four bytes from 曲ADDR and
    ''' 最大曲No. Offsets 120 to 122 are not written here and keep whatever the array already holds.
    ''' CByte throws OverflowException for any value outside 0-255.
    ''' </summary>
    Private Sub NSFヘッダ作成()
        NSF_HEAD_DATA(0) = &H4E 'N
        NSF_HEAD_DATA(1) = &H45 'E
        NSF_HEAD_DATA(2) = &H53 'S
        NSF_HEAD_DATA(3) = &H4D 'M
        NSF_HEAD_DATA(4) = &H1A 'EOF
        NSF_HEAD_DATA(5) = &H1

        Dim 最大曲数 As Integer = ST2_INT1(TextBox_曲数.Text, 0, 2)
        Dim BGM数 As Integer = CInt(TextBox_BGM.Text)
        Dim ALL1 As Integer = 最大曲数 - BGM数
        Dim song As Integer
        Dim start As Integer
        ' If neither radio button is checked, song and start stay 0 and 総曲数_語尾 is left unchanged.
        If RadioButton_ALL.Checked = True Then
            song = 最大曲数
            start = ST2_INT1(TextBox_開始No.Text, 0, 2)
            総曲数_語尾 = 最大曲数
        ElseIf RadioButton_BGM.Checked = True Then
            song = BGM数
            start = ST2_INT1(TextBox_開始No.Text, 0, 2)
            総曲数_語尾 = BGM数
        End If

        ' Byte 6 is the song count and byte 7 the starting song; the ALL option writes the full
        ' total, the BGM option only the BGM count.
        NSF_HEAD_DATA(6) = CByte(song)
        NSF_HEAD_DATA(7) = CByte(start)
        ' Each address box is read as two 2-character slices: the slice at offset 2 goes to the
        ' lower header byte and the slice at offset 0 to the higher one, matching NSF's
        ' low-byte-first word order. For text 8000, the characters 00 land at byte 8 and 80 at
        ' byte 9.
        NSF_HEAD_DATA(8) = CByte(ST2_INT1(TextBox_LOAD.Text, 2, 2))
        NSF_HEAD_DATA(9) = CByte(ST2_INT1(TextBox_LOAD.Text, 0, 2))
        NSF_HEAD_DATA(10) = CByte(ST2_INT1(TextBox_INIT.Text, 2, 2))
        NSF_HEAD_DATA(11) = CByte(ST2_INT1(TextBox_INIT.Text, 0, 2))
        NSF_HEAD_DATA(12) = CByte(ST2_INT1(TextBox_PLAY.Text, 2, 2))
        NSF_HEAD_DATA(13) = CByte(ST2_INT1(TextBox_PLAY.Text, 0, 2))
        Dim buf0() As Byte
        ' Code page 932 is Shift_JIS. ReDim Preserve fixes the array at 31 bytes (indexes 0-30),
        ' so longer text is cut at 31 bytes and shorter text is padded with zero bytes; an empty
        ' title gives 31 zeros at offsets 14-44.
        buf0 = System.Text.Encoding.GetEncoding(932).GetBytes(TextBox_曲名.Text)
        ReDim Preserve buf0(30)
        For st As Integer = 0 To buf0.Length - 1
            NSF_HEAD_DATA(14 + st) = buf0(st)
        Next

        ' The 32nd byte of each text field (45, 77, 109) is set to 0x20 separately rather than
        ' taken from the text.
        NSF_HEAD_DATA(45) = &H20
        Dim buf1() As Byte
        buf1 = System.Text.Encoding.GetEncoding(932).GetBytes(TextBox_アーティスト.Text)
        ReDim Preserve buf1(30)
        For st As Integer = 0 To buf1.Length - 1
            NSF_HEAD_DATA(46 + st) = buf1(st)
        Next

        NSF_HEAD_DATA(77) = &H20
        Dim buf2() As Byte
        buf2 = System.Text.Encoding.GetEncoding(932).GetBytes(TextBox_コピーライト.Text)
        ReDim Preserve buf2(30)
        For st As Integer = 0 To buf2.Length - 1
            NSF_HEAD_DATA(78 + st) = buf2(st)
        Next

        NSF_HEAD_DATA(109) = &H20
        ' NTSC speed is split the same low-byte-first way as the addresses.
        NSF_HEAD_DATA(110) = CByte(ST2_INT1(TextBox_NTSC.Text, 2, 2))
        NSF_HEAD_DATA(111) = CByte(ST2_INT1(TextBox_NTSC.Text, 0, 2))

        ' The eight bank bytes take consecutive 2-character slices of TextBox_BANK in order, 0-1
        ' for byte 112 through 14-15 for byte 119, so the box must hold at least 16 characters.
        NSF_HEAD_DATA(112) = CByte(ST2_INT1(TextBox_BANK.Text, 0, 2))
        NSF_HEAD_DATA(113) = CByte(ST2_INT1(TextBox_BANK.Text, 2, 2))
        NSF_HEAD_DATA(114) = CByte(ST2_INT1(TextBox_BANK.Text, 4, 2))
        NSF_HEAD_DATA(115) = CByte(ST2_INT1(TextBox_BANK.Text, 6, 2))
        NSF_HEAD_DATA(116) = CByte(ST2_INT1(TextBox_BANK.Text, 8, 2))
        NSF_HEAD_DATA(117) = CByte(ST2_INT1(TextBox_BANK.Text, 10, 2))
        NSF_HEAD_DATA(118) = CByte(ST2_INT1(TextBox_BANK.Text, 12, 2))
        NSF_HEAD_DATA(119) = CByte(ST2_INT1(TextBox_BANK.Text, 14, 2))
        NSF_HEAD_DATA(123) = CByte(ST2_INT1(TextBox_CHIP.Text, 0, 2))
        ' 曲ADDR is stored high byte first across bytes 124-126, unlike the little-endian fields
        ' above, and only its low 24 bits are kept.
        NSF_HEAD_DATA(124) = CByte((曲ADDR >> 16) And &HFF)
        NSF_HEAD_DATA(125) = CByte((曲ADDR >> 8) And &HFF)
        NSF_HEAD_DATA(126) = CByte((曲ADDR) And &HFF)
        NSF_HEAD_DATA(127) = 最大曲No
    End Sub
#End Region
#Region "文字数カウント|TextBox_曲名_TextChanged"
    ''' <summary>
    ''' Shows the title's Shift_JIS byte count, which is what the 31-byte header field limits, not
    ''' its character count; a double-byte character adds 2.
    ''' </summary>
    Private Sub TextBox_曲名_TextChanged(sender As Object, e As EventArgs) Handles TextBox_曲名.TextChanged
        Dim EncSjisnoBOM As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim mojino As Integer = EncSjisnoBOM.GetByteCount(TextBox_曲名.Text)
        Label_曲名文字数.Text = "[" & mojino & "]"
    End Sub
#End Region
#Region "文字数カウント|TextBox_アーティスト_TextChanged"
    Private Sub TextBox_アーティスト_TextChanged(sender As Object, e As EventArgs) Handles TextBox_アーティスト.TextChanged
        Dim EncSjisnoBOM As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim mojino As Integer = EncSjisnoBOM.GetByteCount(TextBox_アーティスト.Text)
        Label_アーティスト文字数.Text = "[" & mojino & "]"
    End Sub
#End Region
#Region "文字数カウント|TextBox_コピーライト_TextChanged"
    Private Sub TextBox_コピーライト_TextChanged(sender As Object, e As EventArgs) Handles TextBox_コピーライト.TextChanged
        Dim EncSjisnoBOM As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim mojino As Integer = EncSjisnoBOM.GetByteCount(TextBox_コピーライト.Text)
        Label_コピーライト文字数.Text = "[" & mojino & "]"
    End Sub
#End Region
#Region "曲順を編集 Button_NSF編集_Click()"
    ''' <summary>
    ''' Turns the editor text into the track-order table: each line is a 1-based S-No, stored
    ''' 0-based in NSF_EDIT_FILE at &amp;H80 + SONG_ADDR, with the track count at header byte 6. Any
    ''' invalid line stops with a message before the file image is touched.
    ''' </summary>
    Private Sub Button_NSF編集_Click(sender As Object, e As EventArgs) Handles Button_NSF_E_編集.Click
        Dim line As Integer = RichTextBox_NSF_E.Lines.Length
        ' A RichTextBox's Lines gains a trailing empty entry when the text ends in a newline, so
        ' 256 lines pass only if the last one is empty; in effect at most 255 tracks are accepted,
        ' with or without a final newline.
        If line = 0 Then
            MsgBox("入力されていません。", MsgBoxStyle.Critical, "入力エラー")
            Exit Sub
        ElseIf (line = 256) AndAlso (RichTextBox_NSF_E.Lines(255).Length <> 0) Then
            MsgBox("トラック数が256以上は編集できません。", MsgBoxStyle.Critical, "トラック数エラー1")
            Exit Sub
        ElseIf (line >= 257) Then
            MsgBox("トラック数が256以上は編集できません。", MsgBoxStyle.Critical, "トラック数エラー2")
            Exit Sub
        End If

        Dim エラー As Boolean = False

        Dim sno(255) As Byte
        For st As Integer = 0 To line - 1
            Dim add_char As String = RichTextBox_NSF_E.Lines(st)
            ' Pasted text bypasses the KeyPress filter, so each line is still checked here. The
            ' comparisons and the decrement convert the string to a number: line text 5 becomes
            ' add_char 4 and sno(st) = 4.
            If IsNumeric(add_char) Then
                ' Valid S-No values run from 1 to MAX_SONG_No; 0 is rejected since the table
                ' stores the value minus one.
                If add_char > MAX_SONG_No OrElse (add_char = 0) Then
                    エラー = True
                    MsgBox("トラック" & st + 1 & "が使用可能[S-No]ではありません。" & "(" & "1" & "-" & MAX_SONG_No & "まで)", MsgBoxStyle.Critical, "S-Noエラー")
                    文字検索フォーカス移動(add_char)
                    Exit For
                End If
                add_char -= 1
                sno(st) = add_char
            Else
                ' Only an empty last line (the trailing newline) is allowed, and it is dropped
                ' from the count, so 3 and 7 with a final newline give 2 tracks. An empty line
                ' anywhere else is an error.
                If add_char.Length = 0 Then
                    If (st = line - 1) Then
                        line -= 1
                        Exit For
                    Else
                        エラー = True
                        MsgBox("トラック" & st + 1 & "が入力されていません。", MsgBoxStyle.Critical, "入力エラー")
                        文字検索フォーカス移動(add_char)
                        Exit For
                    End If
                Else
                    エラー = True
                    MsgBox("トラック" & st + 1 & "が数値ではありません。", MsgBoxStyle.Critical, "数値エラー")
                    文字検索フォーカス移動(add_char)
                    Exit For
                End If
            End If
        Next
        If エラー = True Then
            ReDim sno(255)
            Exit Sub
        End If
        ' line is at most 255 here, so CByte cannot overflow.
        NSF_EDIT_FILE(6) = CByte(line)

        ' All 256 table bytes are zeroed first so entries from a longer earlier order do not
        ' survive past the new count.
        For st As Integer = 0 To 255
            NSF_EDIT_FILE(&H80 + SONG_ADDR + st) = 0
        Next
        For st As Integer = 0 To line - 1
            NSF_EDIT_FILE(&H80 + SONG_ADDR + st) = sno(st)
        Next

        SaveFileDialog1.FileName = System.IO.Path.GetFileNameWithoutExtension(NSF_Edit_Name) & " (S-No編集)"
        SaveFileDialog1.Title = "保存するファイル名を入力して下さい。"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.Filter = "nsfファイル(*.nsf)|*.nsf"

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim sFileName As String = SaveFileDialog1.FileName

            ' FileMode.Create replaces an existing file of the chosen name, and the whole
            ' in-memory image is written, not only the changed bytes.
            Using fOut As New System.IO.FileStream(sFileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                fOut.Write(NSF_EDIT_FILE, 0, NSF_EDIT_FILE.Length) ' バイト配列のNSFデータを書き込む
            End Using ' 書き込みに失敗してもFileStreamオブジェクトを閉じる

            MsgBox("出力先：" & SaveFileDialog1.FileName & vbCrLf _
            & vbCrLf & "曲順を編集しました。", MsgBoxStyle.Information, "完了")
        End If
    End Sub
    ''' <summary>
    ''' Selects the first occurrence of the offending line's text in the editor, then refreshes the
    ''' track labels whether or not a match was found.
    ''' </summary>
    Sub 文字検索フォーカス移動(ByVal 検索文字 As String)
        ' Find selects the first match in the whole text, which may be an earlier line holding the
        ' same value.
        ' An empty line has nothing to select, and Mono's Find throws on an empty string.
        Dim start As Integer = If(検索文字 = "", -1, RichTextBox_NSF_E.Find(検索文字))
        If start > -1 Then
            RichTextBox_NSF_E.Select(start, 検索文字.Length)
            RichTextBox_NSF_E.Focus()
        End If
        トラック表示()
    End Sub
#End Region
#Region "曲Noコピー|Button_曲Noコピー_Click"
    Private Sub Button_曲Noコピー_Click(sender As Object, e As EventArgs) Handles Button_NSF_E_曲Noコピー.Click
        ' The confirmation appears only when the editor already holds text; an empty editor is
        ' filled without asking.
        If RichTextBox_NSF_E.Text = "" Then
        ElseIf MsgBox("編集中のデータが削除されますがよろしいですか？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "現在の[S-No]全コピー") = MsgBoxResult.No Then
            Exit Sub
        End If
        RichTextBox_NSF_E.Clear()
        ' With no loaded song list, the editor is left cleared.
        If ListView_NSF_E.Items.Count = 0 Then
            Exit Sub
        End If

        ' Each entry is shown plus one, the reverse of the minus one in Button_NSF編集_Click; every
        ' line ends with CRLF, leaving the trailing empty line that the edit check tolerates.
        For st As Integer = 0 To 現在曲数 - 1
            Dim sno As Byte = NSF_現在_SNo(st) + 1
            RichTextBox_NSF_E.AppendText(sno & vbCrLf)
        Next
        RichTextBox_NSF_E.Select(0, 0)
        RichTextBox_NSF_E.Focus()
        トラック表示()
    End Sub
#End Region
#Region "トラック表示|RichTextBox_EDIT_TextChanged()"
    ''' <summary>
    ''' Counts every line except an empty last one: 3 and 7 with a trailing newline give three Lines
    ''' entries and a count of 2. Empty lines in the middle are still counted.
    ''' </summary>
    Private Sub RichTextBox_EDIT_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox_NSF_E.TextChanged
        Dim Edit_lines As Integer = RichTextBox_NSF_E.Lines.Length
        If Edit_lines = 0 Then
            Exit Sub
        End If

        Dim line_ed As Integer = Edit_lines - 1
        Dim トラックNo As Integer = 0
        For St As Integer = 0 To line_ed
            Dim line_char As String = RichTextBox_NSF_E.Lines(St)
            If (line_char.Length = 0) AndAlso (St = line_ed) Then Exit For
            トラックNo += 1
        Next
        Label_NSF_E_TRACK数.Text = トラックNo
        トラック表示()
    End Sub

    ''' <summary>
    ''' Click and key events move the caret without changing text, so the position labels are
    ''' refreshed here too.
    ''' </summary>
    Private Sub RichTextBox_EDIT_TextChanged2(sender As Object, e As EventArgs) Handles RichTextBox_NSF_E.Click, RichTextBox_NSF_E.KeyUp, RichTextBox_NSF_E.KeyDown
        トラック表示()
    End Sub
    Sub トラック表示()
        If RichTextBox_NSF_E.Text <> "" Then
            Dim str As String = RichTextBox_NSF_E.Text
            Dim select_St As Integer = RichTextBox_NSF_E.SelectionStart 'カレットの位置

            Dim line As Integer = 1
            Dim ix As Integer = 0
            Dim last_ix As Integer = 0
            Do
                ix = str.IndexOf(vbLf, last_ix)
                ' An LF at the caret position itself is not counted, since the caret then sits at
                ' the end of that line.
                If ix < 0 Or (ix >= select_St) Then
                    Exit Do
                End If
                last_ix = ix + 1
                line += 1
            Loop
            Dim トラックNo As String = "-"
            If RichTextBox_NSF_E.Lines(line - 1).Length = 0 Then
                トラックNo = "-"
            Else
                トラックNo = RichTextBox_NSF_E.Lines(line - 1)
            End If

            Label_NSF_E_トラック表示.Text = "トラック : " & line
            Label_SONG_NO表示.Text = "S-No : " & トラックNo
        End If
    End Sub
#End Region
#Region "コピーToolStripMenuItem_Click"
    Private Sub コピーToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles コピーToolStripMenuItem.Click
        If RichTextBox_NSF_E.SelectionLength > 0 Then RichTextBox_NSF_E.Copy()
    End Sub
#End Region
#Region "ペーストToolStripMenuItem_Click"
    Private Sub ペーストToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ペーストToolStripMenuItem.Click
        Dim data As System.Windows.Forms.IDataObject = System.Windows.Forms.Clipboard.GetDataObject()
        If Not data Is Nothing AndAlso data.GetDataPresent(System.Windows.Forms.DataFormats.Text) Then
            RichTextBox_NSF_E.Paste()
        End If
    End Sub
#End Region
#Region "切り取りToolStripMenuItem_Click"
    Private Sub 切り取りToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 切り取りToolStripMenuItem.Click
        If RichTextBox_NSF_E.SelectionLength > 0 Then RichTextBox_NSF_E.Cut()
    End Sub
#End Region
#Region "元に戻すToolStripMenuItem_Click"
    ''' <summary>
    ''' Calling ClearUndo right after Undo allows a single step back; CanUndo stays false afterward
    ''' until the next edit.
    ''' </summary>
    Private Sub 元に戻すToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 元に戻すToolStripMenuItem.Click
        If RichTextBox_NSF_E.CanUndo Then
            RichTextBox_NSF_E.Undo()
            RichTextBox_NSF_E.ClearUndo()
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Only typed characters pass through here; pasted text is not filtered.
    ''' </summary>
    Private Sub RichTextBox_EDIT_KeyPress(sender As Object, e As KeyPressEventArgs) Handles RichTextBox_NSF_E.KeyPress
        '0～9、バックスペース、Enter以外の時は、イベントをキャンセルする
        If (e.KeyChar < "0"c Or "9"c < e.KeyChar) And
           e.KeyChar <> vbBack And e.KeyChar <> vbCr Then
            e.Handled = True
        End If
    End Sub
    Private Sub コマンドパッチ表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles コマンドパッチ表示ToolStripMenuItem.Click
        コマンドパッチ.Show()
    End Sub
    Private Sub NCF作成ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NCF作成ToolStripMenuItem.Click
        NCF作成.Show()
    End Sub
#Region "対応タイトル"
    Private Sub 対応タイトルToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 対応タイトルToolStripMenuItem.Click
        対応タイトル.Show()
    End Sub
#End Region
    Private Sub CRC確認ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CRC確認ToolStripMenuItem.Click
        Form5.Show()
    End Sub
#Region "保存設定"
    Private Sub 保存設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 保存設定ToolStripMenuItem.Click
        Dim 保存設定 As New 保存設定
        保存設定.ShowDialog(Me)
    End Sub
#End Region
#Region "がんばれゴエモン"
    Private Sub がんばれゴエモンToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles がんばれゴエモンToolStripMenuItem.Click
        Dim メドレーゴエモン As New メドレーゴエモン
        メドレーゴエモン.ShowDialog(Me)
    End Sub
#End Region
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        曲順編集方法.Show()
    End Sub
#Region "一括作成"
    ''' <summary>
    ''' The main form is minimized while the modal batch dialog runs; ShowDialog blocks until that
    ''' dialog closes, and the form is then restored to Normal.
    ''' </summary>
    Private Sub 一括作成ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 一括作成ToolStripMenuItem.Click
        Me.WindowState = FormWindowState.Minimized
        Dim 一括作成 As New 一括作成
        Me.Activate()
        一括作成.ShowDialog(Me)
        Me.WindowState = FormWindowState.Normal
    End Sub
#End Region

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
