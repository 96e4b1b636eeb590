''' <summary>
''' Turns a dropped CSV file into an NCF file by shifting every byte by a fixed offset. When a file
''' is dropped on the form, its extension is checked and the whole file is read into CSV_FILE. Its
''' path is then shown in TextBox1, which also enables the convert button. Clicking that button asks
''' for a save name, fills NCF_FILE byte for byte from CSV_FILE, and writes it out. Both handlers
''' share these byte arrays, so a conversion works on whatever file was last loaded.
''' </summary>
Public Class NCF作成

    '--------------------------------------
    'NCF作成　Ver 1.0.1
    '                                2022/05/06
    '--------------------------------------
    Dim FullFileName As String      'ファイルパス格納用
    Dim CSV_FILE() As Byte          'BINファイル格納用
    Dim NCF_FILE() As Byte          'NCF格納用

    Private Sub NCF作成_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        'BINファイル用
        'ドロップされたもの（ファイル）オブジェクトの配列を取得
        Try
            ' Only the first of several dropped files is used; any exception here or in the read
            ' it triggers ends in the ERR11 message.
            FullFileName = e.Data.GetData(DataFormats.FileDrop)(0)
            拡張子判定()
        Catch ex As Exception
            MsgBox("エラーが発生したため現在の作業を中止します。[ERR11]", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' A copy effect is offered only for dropped files, so other dragged data is refused.
    ''' </summary>
    Private Sub NCF作成_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        'BINファイル用
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    '-ファイル拡張子判定
    Public Sub 拡張子判定()
        ' The comparison is case-sensitive, so only an all-upper or all-lower extension passes;
        ' any other file is ignored with no message.
        If System.IO.Path.GetExtension(FullFileName) = ".CSV" OrElse System.IO.Path.GetExtension(FullFileName) = ".csv" Then  '拡張子判定
            ファイル読込()
        End If
    End Sub

    '--ファイル読み込み
    Public Sub ファイル読込()
        Dim bf_f As New System.IO.FileStream(FullFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        ' The array is sized to the file's byte length, so an empty file gives an empty array.
        ReDim CSV_FILE(CInt(bf_f.Length - 1))   '再定義（バイナリファイルサイズ分）
        Dim binR = New System.IO.BinaryReader(bf_f)
        binR.Read(CSV_FILE, 0, CSV_FILE.Length)   '一気にBINファイル全体を読み込む
        binR.Close()
        bf_f.Close()
        ' The convert handler checks this text box, so a conversion is possible only after a
        ' successful load.
        TextBox1.Text = FullFileName
        Button_変換.Enabled = True
    End Sub

    Private Sub Button_変換_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_変換.Click
        If TextBox1.Text = "" Then
            MsgBox("作成元CVSファイルをセットしてください。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ファイルエラー")
            Exit Sub
        End If
        ' The output has exactly as many bytes as the input; LINE_COUNTER holds that byte count,
        ' not a number of text lines.
        ReDim NCF_FILE(CSV_FILE.Length - 1)       'NCFのサイズ設定
        Dim LINE_COUNTER As Integer = CSV_FILE.Length    '行数

        SaveFileDialog1.FileName = "pasofami"
        'はじめのファイル名を指定する
        'タイトルを設定する
        SaveFileDialog1.Title = "保存するファイル名を入力して下さい。"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.Filter = "NCFファイル(*.ncf)|*.ncf"
        ' If the dialog is cancelled, nothing is converted or written.
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Each byte gets one of sixteen fixed offsets, chosen by its index mod 16, so the
            ' "row" labels below name positions in a repeating 16-byte cycle. The sum is masked to
            ' 8 bits: for example, input 200 at index 0 gives 200+135=335, and 335 And 255 = 79.
            For O_COUNTER As Integer = 0 To LINE_COUNTER - 1
                If O_COUNTER Mod 16 = 0 Then '1行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 135) And 255)
                ElseIf O_COUNTER Mod 16 = 1 Then    '2行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 155) And 255)
                ElseIf O_COUNTER Mod 16 = 2 Then    '3行目                        
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 116) And 255)
                ElseIf O_COUNTER Mod 16 = 3 Then    '4行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 105) And 255)
                ElseIf O_COUNTER Mod 16 = 4 Then    '5行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 164) And 255)
                ElseIf O_COUNTER Mod 16 = 5 Then    '6行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 111) And 255)
                ElseIf O_COUNTER Mod 16 = 6 Then    '7行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 124) And 255)
                ElseIf O_COUNTER Mod 16 = 7 Then    '8行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 158) And 255)
                ElseIf O_COUNTER Mod 16 = 8 Then    '9行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 133) And 255)
                ElseIf O_COUNTER Mod 16 = 9 Then    '10行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 120) And 255)
                ElseIf O_COUNTER Mod 16 = 10 Then   '11行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 189) And 255)
                ElseIf O_COUNTER Mod 16 = 11 Then   '12行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 102) And 255)
                ElseIf O_COUNTER Mod 16 = 12 Then   '13行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 113) And 255)
                ElseIf O_COUNTER Mod 16 = 13 Then   '14行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 154) And 255)
                ElseIf O_COUNTER Mod 16 = 14 Then   '15行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 178) And 255)
                ElseIf O_COUNTER Mod 16 = 15 Then   '16行目
                    NCF_FILE(O_COUNTER) = CByte((CSV_FILE(O_COUNTER) + 131) And 255)
                End If
            Next

            'NCFファイル書き込み
            Dim filename3 As String = SaveFileDialog1.FileName
            ' FileMode.Create replaces any existing file with the chosen name.
            Dim bf1_f3 As New System.IO.FileStream(filename3, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            bf1_f3.Write(NCF_FILE, 0, NCF_FILE.Length)
            bf1_f3.Close()

            MsgBox("出力先：" & SaveFileDialog1.FileName & vbNewLine & vbNewLine & "NCFファイルを作成しました。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "完了")

        End If
    End Sub

End Class
