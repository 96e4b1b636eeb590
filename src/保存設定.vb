'*****************************************************
'*                        ファミコン音楽 サポートツール   
'*                               保存設定フォーム
'*****************************************************

Public Class 保存設定

    ''' <summary>
    ''' Each setting is pushed into its control here, and setting a Checked or SelectedIndex value
    ''' raises that control's change handler, so the folder controls' enabled state and the
    ''' song-count example label end up matching the stored values.
    ''' </summary>
    Private Sub 保存設定_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The items must be added before SelectedIndex is set below; index 0 ("ALL数") maps to
        ' 曲数2_M = True and index 1 maps to False.
        ComboBox_ファイル語尾_曲数.Items.Add("ALL数")
        ComboBox_ファイル語尾_曲数.Items.Add("BGM数/SE数")

        If My.Settings.保存フォルダ選択_M = True Then
            RadioButton_ファルダ作成時.Checked = True
        Else
            RadioButton_フォルダ指定.Checked = True
        End If

        TextBox_フォルダ名.Text = My.Settings.保存フォルダ名_M
        ' Placing the caret at the end and scrolling to it keeps the tail of a long folder path
        ' visible in the box.
        TextBox_フォルダ名.SelectionStart = TextBox_フォルダ名.Text.Length
        TextBox_フォルダ名.Focus()
        TextBox_フォルダ名.ScrollToCaret() ' 末尾にキャレットを移動

        If My.Settings.保存ファイル名_M = True Then
            RadioButton_file.Checked = True
        Else
            RadioButton_song.Checked = True
        End If

        If My.Settings.ファイル語尾_拡張音源_M = True Then
            CheckBox_ファイル語尾_拡張音源.Checked = True
        Else
            CheckBox_ファイル語尾_拡張音源.Checked = False
        End If
        If My.Settings.ファイル語尾_PCM_M = True Then
            CheckBox_ファイル語尾_PCM.Checked = True
        Else
            CheckBox_ファイル語尾_PCM.Checked = False
        End If
        If My.Settings.ファイル語尾_BGM_M = True Then
            CheckBox_ファイル語尾_BGM.Checked = True
        Else
            CheckBox_ファイル語尾_BGM.Checked = False
        End If
        If My.Settings.ファイル語尾_曲数1_M = True Then
            CheckBox_ファイル語尾_曲数.Checked = True
        Else
            CheckBox_ファイル語尾_曲数.Checked = False
        End If
        If My.Settings.ファイル語尾_曲数2_M = True Then
            ComboBox_ファイル語尾_曲数.SelectedIndex = 0
        Else
            ComboBox_ファイル語尾_曲数.SelectedIndex = 1
        End If

        If My.Settings.コピーライト_M = 0 Then
            RadioButton_CR0.Checked = True
        ElseIf My.Settings.コピーライト_M = 1 Then
            RadioButton_CR1.Checked = True
        ElseIf My.Settings.コピーライト_M = 2 Then
            RadioButton_CR2.Checked = True
        ElseIf My.Settings.コピーライト_M = 3 Then
            RadioButton_CR3.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Copies every control back into My.Settings and then closes; Cancel skips all of this, so
    ''' edits made in the form are discarded there.
    ''' </summary>
    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        If RadioButton_ファルダ作成時.Checked = True Then
            My.Settings.保存フォルダ選択_M = True
        Else
            My.Settings.保存フォルダ選択_M = False
        End If
        ' The folder name is stored even when folder-creation mode is chosen, so a previously
        ' browsed path survives a switch of mode.
        My.Settings.保存フォルダ名_M = TextBox_フォルダ名.Text

        ' This check must come after the mode was written above: choosing a specified folder with
        ' an empty name falls back to folder-creation mode, while the empty name itself is still
        ' stored.
        If RadioButton_フォルダ指定.Checked = True Then
            If TextBox_フォルダ名.Text = "" Then
                My.Settings.保存フォルダ選択_M = True
            End If
        End If

        If RadioButton_file.Checked = True Then
            My.Settings.保存ファイル名_M = True
        Else
            My.Settings.保存ファイル名_M = False
        End If
        If CheckBox_ファイル語尾_拡張音源.Checked = True Then
            My.Settings.ファイル語尾_拡張音源_M = True
        Else
            My.Settings.ファイル語尾_拡張音源_M = False
        End If
        If CheckBox_ファイル語尾_PCM.Checked = True Then
            My.Settings.ファイル語尾_PCM_M = True
        Else
            My.Settings.ファイル語尾_PCM_M = False
        End If
        If CheckBox_ファイル語尾_BGM.Checked = True Then
            My.Settings.ファイル語尾_BGM_M = True
        Else
            My.Settings.ファイル語尾_BGM_M = False
        End If
        If CheckBox_ファイル語尾_曲数.Checked = True Then
            My.Settings.ファイル語尾_曲数1_M = True
        Else
            My.Settings.ファイル語尾_曲数1_M = False
        End If
        ' Index 1 and index -1 (nothing selected) both store False.
        If ComboBox_ファイル語尾_曲数.SelectedIndex = 0 Then
            My.Settings.ファイル語尾_曲数2_M = True
        Else
            My.Settings.ファイル語尾_曲数2_M = False
        End If

        If RadioButton_CR0.Checked = True Then
            My.Settings.コピーライト_M = 0
        ElseIf RadioButton_CR1.Checked = True Then
            My.Settings.コピーライト_M = 1
        ElseIf RadioButton_CR2.Checked = True Then
            My.Settings.コピーライト_M = 2
        ElseIf RadioButton_CR3.Checked = True Then
            My.Settings.コピーライト_M = 3
        End If

        Close()

    End Sub

    Private Sub Button_キャンセル_Click(sender As Object, e As EventArgs) Handles Button_キャンセル.Click
        Close()
    End Sub

    ''' <summary>
    ''' The dialog starts at "C:\" when the box is empty, otherwise at the typed path; on Cancel the
    ''' text box is left unchanged.
    ''' </summary>
    Private Sub Button_フォルダ_Click(sender As Object, e As EventArgs) Handles Button_フォルダ.Click

        Dim fol As New FolderBrowserDialog()

        fol.Description = "作成したNSFを保存するフォルダを指定してください。"
        fol.RootFolder = Environment.SpecialFolder.Desktop

        If TextBox_フォルダ名.Text = "" Then
            fol.SelectedPath = "C:\"
        Else
            fol.SelectedPath = TextBox_フォルダ名.Text
        End If

        fol.ShowNewFolderButton = True

        If fol.ShowDialog(Me) = DialogResult.OK Then

            TextBox_フォルダ名.Text = fol.SelectedPath
            TextBox_フォルダ名.SelectionStart = TextBox_フォルダ名.Text.Length
            TextBox_フォルダ名.Focus()
            TextBox_フォルダ名.ScrollToCaret() ' 末尾にキャレットを移動

        End If

    End Sub

    ''' <summary>
    ''' Each of these two handlers acts only when its own button becomes checked, so the unchecking
    ''' event of the other radio button changes nothing and the newly checked one decides the state.
    ''' </summary>
    Private Sub RadioButton_ファルダ作成時_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_ファルダ作成時.CheckedChanged
        If RadioButton_ファルダ作成時.Checked = True Then
            Button_フォルダ.Enabled = False
            TextBox_フォルダ名.Enabled = False
        End If
    End Sub

    Private Sub RadioButton_フォルダ指定_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_フォルダ指定.CheckedChanged
        If RadioButton_フォルダ指定.Checked = True Then
            Button_フォルダ.Enabled = True
            TextBox_フォルダ名.Enabled = True
        End If
    End Sub

    Private Sub ComboBox_ファイル語尾_曲数_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) _
    Handles ComboBox_ファイル語尾_曲数.DrawItem
        ' An index of -1 means there is no item to draw; skipping it avoids reading Items(-1).
        If e.Index >= 0 Then
            e.DrawBackground()

            ' The text is left-aligned and vertically centred in the item bounds, and Using
            ' disposes the StringFormat and the brush after each item is drawn.
            Using sf As New StringFormat, brush As Brush = New SolidBrush(e.ForeColor)
                sf.Alignment = StringAlignment.Near
                sf.LineAlignment = StringAlignment.Center
                e.Graphics.DrawString( _
                ComboBox_ファイル語尾_曲数.Items(e.Index).ToString, _
                e.Font, _
                brush, _
                New RectangleF(e.Bounds.X, e.Bounds.Y, _
                               e.Bounds.Width, e.Bounds.Height), _
                sf)
            End Using
            e.DrawFocusRectangle()
        End If
    End Sub

    ''' <summary>
    ''' Shows a sample file-name suffix for the chosen format; any index other than 0, including -1,
    ''' shows the BGM/SE example.
    ''' </summary>
    Private Sub ComboBox_ファイル語尾_曲数_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_ファイル語尾_曲数.SelectedIndexChanged
        If ComboBox_ファイル語尾_曲数.SelectedIndex = 0 Then
            Label_語尾_曲数.Text = "(例：ファイル名 [曲数99])"
        Else
            Label_語尾_曲数.Text = "(例：ファイル名 [B50 S49])"
        End If
    End Sub

End Class
