' Loads a NES, NSF, FDS or ROM image into the byte array ROM_FILE and then hands it to ファイル確認. The
' image can come from a file dropped on the form or from an open-file dialog. Both paths first set
' FullFileName and then call ファイル読込 before ファイル確認, because the reader opens whatever path that
' field holds at the time. On load, the form ends the program unless the OS language code read
' through WMI is 1041. Its height then follows the selected tab.
Imports System.IO
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim FullFileName As String
    Dim NSF_Creat_Name As String
    Dim NSF_Edit_Name As String

    Dim ROM_FILE() As Byte

    Dim NSF_PASTE_DATA() As Byte
    Dim NSF_HEAD_DATA(0 To 127) As Byte
    Dim NSF_CREAT_FILE() As Byte

    Dim 曲ADDR As Integer
    Dim 最大曲No As Byte
    Dim 拡張音源_語尾 As String
    Dim PCM_語尾 As String

    Dim 総曲数_語尾 As Integer

    Dim PRG_ROM() As Byte
    Dim CHR_ROM() As Byte
    Dim CRC As String
    Dim FDS_TYPE As String
    Dim FDS_ID As String
    Dim FDS_VER As String
    Dim FDS_DEV As String

    Dim FDS_TF As Boolean

    Dim NSF_EDIT_FILE() As Byte
    ''' <summary>
    ''' Holds 256 entries, indices 0 to 255, one for each possible Byte value.
    ''' </summary>
    Dim NSF_現在_SNo(0 To 255) As Byte

    Dim MAX_SONG_No As Byte
    Dim SONG_ADDR As Integer
    Dim 現在曲数 As Byte

    Dim DB_ALL曲数_INT As Integer
    Dim DB_BGM曲数_INT As Integer
    Dim DB_SE曲数_INT As Integer

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '----システムのOSのlocal情報取得----
        Dim mc As ManagementClass = New ManagementClass("Win32_OperatingSystem")
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        Dim sLanguageCode As String = ""
        ' If several instances are returned, the value from the last one enumerated is the one
        ' that is kept.
        For Each mo As ManagementObject In moc
            sLanguageCode = CType(mo.Item("OSLanguage"), String)
            mo.Dispose()
        Next
        moc.Dispose()
        mc.Dispose()
        '日本語じゃない時起動しない
        If (sLanguageCode <> "1041") Then
            MsgBox("I'm sorry. This tool is only Japan.", vbCritical, "no support")
            End
        End If

        ' Matches the compact size that TAB uses for tab 0, so the form opens in the first tab's
        ' layout.
        Me.Size = New Size(402, 314)

    End Sub

    'タブ選択の処理
    Private Sub TAB(sender As Object, e As EventArgs) Handles TabControl1.Selected


        ' Tab 0 gets the short 314-pixel height and any other tab index gets 500, while the width
        ' stays at 402.
        If Me.TabControl1.SelectedIndex = 0 Then

            Me.Size = New Size(402, 314)

        Else

            Me.Size = New Size(402, 500)

        End If


    End Sub

    'テキストボックスへのドラッグアンドドロップ処理
    Private Sub Form1_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop

        ' Only the first path in the dropped list is used. Any exception here, including one
        ' raised while reading the file, is caught and reported as ERR11. A mixed-case extension
        ' such as .Nes matches none of the compared strings, so that file is ignored.
        Try
            'ファイル名
            Me.FullFileName = CType(e.Data.GetData(DataFormats.FileDrop)(0), String)

            拡張子判定()

        Catch ex As Exception

            MsgBox("エラーが発生したため現在の作業を中止します。[ERR11]", vbCritical, "エラー")

        End Try

    End Sub

    'ドラッグされたデータの種類 をチェックし、
    'オブジェクトにドラッグされたデータを受け入れるかどうかを調べる
    Private Sub Form1_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter

        'ドラッグされているデータがファイルの場合はコピーしるし
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Without this the effect stays None, and the form never receives DragDrop.
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    '拡張子判定
    Public Sub 拡張子判定()

        'ROM拡張子の時
        If Path.GetExtension(Me.FullFileName) = ".NES" _
        OrElse Path.GetExtension(Me.FullFileName) = ".nes" _
        OrElse Path.GetExtension(Me.FullFileName) = ".NSF" _
        OrElse Path.GetExtension(Me.FullFileName) = ".nsf" _
        OrElse Path.GetExtension(Me.FullFileName) = ".FDS" _
        OrElse Path.GetExtension(Me.FullFileName) = ".fds" _
        OrElse Path.GetExtension(Me.FullFileName) = ".ROM" _
        OrElse Path.GetExtension(Me.FullFileName) = ".rom" _
        Then

            ファイル読込()

            'ノーマルNES判別
            ファイル確認()

        End If

    End Sub

    '----------------------
    'ファイル選択ボタン-----
    '----------------------
    Private Sub Button_参照_Click(sender As Object, e As EventArgs)

        ' Exceptions from reading or checking the file end here: the message is shown and
        ' 初期化_NSF_CREAT runs.
        Try

            Dim ofd As New OpenFileDialog()

            ofd.FileName = ""
            ofd.InitialDirectory = ""
            ' The filter offers .nes, .fds and .rom only. An .nsf file can still be dropped onto
            ' the form.
            ofd.Filter = "ROMファイル(*.nes/*.fds/*.rom)|*.nes;*.fds;*.rom"
            ofd.FilterIndex = 1
            ofd.Title = "ROMファイルを選択してください"
            ofd.RestoreDirectory = True
            ofd.CheckFileExists = True
            ofd.CheckPathExists = True


            ' Cancelling leaves FullFileName and ROM_FILE unchanged.
            If ofd.ShowDialog() = DialogResult.OK Then
                '選択された時

                'ファイル名とパス設定
                Me.FullFileName = ofd.FileName

                'ファイル選択されたときの処理

                'ファイル読込
                ファイル読込()

                'ノーマルNES判別
                ファイル確認()

            Else
                'キャンセルされた時

                '特に何もしない

            End If

        Catch ex As Exception

            MsgBox("エラーが発生したため現在の作業を中止します。", vbCritical, "エラー")
            初期化_NSF_CREAT()

        End Try

    End Sub

    'ファイル読み込みコマンド
    Public Sub ファイル読込()

        ' Opening fails if the path is missing or unreadable, and the exception then goes to the
        ' caller's Try block.
        Dim FS As New FileStream(FullFileName, FileMode.Open, FileAccess.Read)

        ' The upper bound is Length minus one, so the array holds exactly Length bytes; a
        ' 40976-byte file gives indices 0 to 40975. CInt throws OverflowException for lengths
        ' beyond the Integer range.
        ReDim ROM_FILE(CInt(FS.Length - 1))
        Dim br As New BinaryReader(FS)
        ' Reads from offset 0 into ROM_FILE, replacing whatever the previous file left there.
        br.Read(ROM_FILE, 0, ROM_FILE.Length)
        br.Close()
        FS.Close()

    End Sub


End Class
