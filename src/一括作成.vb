''' <summary>
''' Converts every .nes, .fds and .rom file under a chosen folder into an .nsf file in an empty
''' output folder, and reports which files were created, rejected or duplicated. The click handler
''' drives one file at a time through ROM読込, a size and header check, and a lookup in tab-separated
''' tables held in resources (or DISK_BIOS_一括 for BIOS images); a hit fills class fields with header
''' text, song counts, tags, commands and patches. COM_PACH then runs those commands and patches
''' into PASTE_DATA_一括 and builds the 128-byte header, and the handler names and writes the file.
''' All per-file results live in shared class fields, so the order read, look up, COM_PACH, name,
''' write must be kept.
''' </summary>
Public Class 一括作成
    Dim FOL_DIR元 As String
    Dim FOL_DIR先 As String
    ''' <summary>
    ''' Every file under the source folder, subfolders included, in the order GetFiles returns; the
    ''' main loop walks it by position.
    ''' </summary>
    Dim ALL_DIR_FNAME() As String
    ''' <summary>
    ''' ALL_FILE_COUNT bounds the main loop and the progress bar; the three per-type counts are only
    ''' written to the log and come from extension patterns, which Windows matches without regard to
    ''' letter case.
    ''' </summary>
    Dim ALL_FILE_COUNT As Integer
    Dim NES_FILE_COUNT As Integer
    Dim FDS_FILE_COUNT As Integer
    Dim BIOS_FILE_COUNT As Integer

    ''' <summary>
    ''' Text returned by CRC計算 for the current file: for .nes the bytes after the 16-byte header,
    ''' for .rom the whole file. Both the .nes table and the BIOS branch compare it by plain string
    ''' equality, so the table's CRC text must have exactly the same form and letter case.
    ''' </summary>
    Dim CRC_一括 As String
    ''' <summary>
    ''' Set True by whichever lookup found a row for the current file; at most one can be true per
    ''' file, since only one extension branch runs, and any of them makes the loop build and write
    ''' an .nsf. The loop resets all three before each file so a previous file's match cannot carry
    ''' over.
    ''' </summary>
    Dim DB一致_NES_一括 As Boolean
    Dim DB一致_FDS_一括 As Boolean
    Dim DB一致_BIOS_一括 As Boolean
    ''' <summary>
    ''' Set when the current file is rejected, either by its own size or header or because no table
    ''' row matched; each lookup sets its flag itself on a miss. Each true flag adds the file to the
    ''' DB不一致 list.
    ''' </summary>
    Dim 作成NG_NES_一括 As Boolean
    Dim 作成NG_FDS_一括 As Boolean
    Dim 作成NG_BIOS_一括 As Boolean
    ''' <summary>
    ''' True when the name built for the current file already exists in the destination; the file is
    ''' then listed under 重複 instead of written.
    ''' </summary>
    Dim 重複ファイル_一括 As Boolean

    ''' <summary>
    ''' Whole contents of the file being processed, replaced on every ROM読込 call; every size check
    ''' and the .nes and BIOS CRCs read from it.
    ''' </summary>
    Dim ROMFILE_一括() As Byte
    ''' <summary>
    ''' Working image passed to コマンド実行. For .nes it holds the PRG bytes after the header; for .fds
    ''' and .rom it holds the header-free image, so FDS offsets such as 16–19 for the ID are
    ''' relative to the image whether or not the file had a header.
    ''' </summary>
    Dim PRG_ROM_一括() As Byte
    ''' <summary>
    ''' CHR bytes of a .nes file. It is left as a one-byte array when a .nes has no CHR and for .fds
    ''' and .rom, so it is always an allocated array when handed on.
    ''' </summary>
    Dim CHR_ROM_一括() As Byte
    ''' <summary>
    ''' Command strings split from the matched row's COM column, one per segment between " C " or "
    ''' X " separators. Each lookup resets it to one unset slot before filling it, and COM_PACH
    ''' passes every slot, in order, to コマンド実行.
    ''' </summary>
    Dim COM_一括() As String
    ''' <summary>
    ''' Patch strings, one per table row of the matched entry that has a patch; slot 0 left unset
    ''' means there are no patches, which COM_PACH tests before applying any.
    ''' </summary>
    Dim PACH_一括() As String

    ''' <summary>
    ''' Header of the output file, rewritten in place by NSFヘッダ作成_一括 for each output. It is never
    ''' cleared, and that method never writes bytes 49–76 or 120–122, so those keep their initial
    ''' zero in every file.
    ''' </summary>
    Dim NSF_HEAD_DATA_一括(128 - 1) As Byte
    ''' <summary>
    ''' Data part of the output, sized from the matched row's SIZE column read as hex ("1000" gives
    ''' 4096 bytes) and then filled by the commands and patches; the written file is the header
    ''' followed by this array.
    ''' </summary>
    Dim PASTE_DATA_一括() As Byte
    Dim NSF_CREAT_FILE_一括() As Byte

    ''' <summary>
    ''' Layout label taken from the FDS image size; the FDS table requires its type column to equal
    ''' it, and it sets how many side CRCs the fallback lookup computes.
    ''' </summary>
    Dim FDS_TYPE_一括 As String
    ''' <summary>
    ''' Identity read from the disk image and compared with the FDS table: ID from image offsets
    ''' 16–19, version from offset 20 and device from offset 55.
    ''' </summary>
    Dim FDS_ID_一括 As String
    Dim FDS_VER_一括 As String
    Dim FDS_DEV_一括 As String

    ''' <summary>
    ''' Header values as text, copied from the matched row or set to fixed values for BIOS.
    ''' NSFヘッダ作成_一括 turns LOAD, INIT, PLAY, NTSC, BANK and CHIP into header bytes; the title also
    ''' supplies the output name when that option is chosen.
    ''' </summary>
    Dim H_TITLE_STR_一括 As String
    Dim H_CR_STR_一括 As String
    Dim H_曲数_STR_一括 As String
    Dim H_開始曲No_STR_一括 As String
    Dim H_LOAD_STR_一括 As String
    Dim H_INIT_STR_一括 As String
    Dim H_PLAY_STR_一括 As String
    Dim H_SIZE_STR_一括 As String
    Dim H_NTSC_STR_一括 As String
    Dim H_CHIP_STR_一括 As String
    Dim H_BANK_STR_一括 As String
    ''' <summary>
    ''' Tag text added to the file name when its box is checked; an empty value means no tag. For
    ''' .nes it comes from the CHIP code, for .fds from a separate column mapped to "PWM" labels.
    ''' </summary>
    Dim 拡張音源_一括 As String
    Dim PCM_一括 As String

    ''' <summary>
    ''' Address read as hex from the matched row and written high byte first into header bytes
    ''' 124–126.
    ''' </summary>
    Dim 曲ADDR_INT_一括 As Integer
    ''' <summary>
    ''' Written to header byte 127. Being a Byte, a table value above FF overflows when assigned.
    ''' </summary>
    Dim 最大曲No_一括 As Byte
    ''' <summary>
    ''' Song counts parsed as hex: ALL from the count column, BGM from the BGM column, SE as their
    ''' difference. Example: "20" and "1A" give 32, 26 and 6.
    ''' </summary>
    Dim DB_ALL曲数_INT_一括 As Integer
    Dim DB_BGM曲数_INT_一括 As Integer
    Dim DB_SE曲数_INT_一括 As Integer
    ''' <summary>
    ''' Count actually written to header byte 6, set by NSFヘッダ作成_一括; the "[曲数N]" name suffix reads
    ''' it, so naming must come after COM_PACH.
    ''' </summary>
    Dim 総曲数_一括 As Integer

    ''' <summary>
    ''' Index 0 produces the "[曲数N]" suffix and index 1 the BGM/SE form; the click handler and the
    ''' label handler both rely on this order.
    ''' </summary>
    Private Sub 一括作成_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox_ファイル語尾_曲数.Items.Add("ALL数")
        ComboBox_ファイル語尾_曲数.Items.Add("BGM数/SE数")
        ComboBox_ファイル語尾_曲数.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Starts the dialog at the folder already typed, or at the C: root when the box is empty; on
    ''' OK the caret is put at the end and scrolled to so the tail of a long path stays visible.
    ''' </summary>
    Private Sub Button_参照元_Click(sender As Object, e As EventArgs) Handles Button_参照元.Click
        Dim FBD As New FolderBrowserDialog
        FBD.Description = "NES/FDSファイルがあるフォルダを指定してください。"
        FBD.RootFolder = Environment.SpecialFolder.Desktop
        If TextBox_フォルダ元.Text = "" Then
            FBD.SelectedPath = "C:\"
        Else
            FBD.SelectedPath = TextBox_フォルダ元.Text
        End If
        FBD.ShowNewFolderButton = True
        If FBD.ShowDialog(Me) = DialogResult.OK Then
            TextBox_フォルダ元.Text = FBD.SelectedPath
            TextBox_フォルダ元.SelectionStart = TextBox_フォルダ元.Text.Length
            TextBox_フォルダ元.Focus()
            TextBox_フォルダ元.ScrollToCaret()
        End If
    End Sub

    ''' <summary>
    ''' Only the first dropped item is used. A dropped folder is taken as it is; a dropped file puts
    ''' its containing folder in the box, so dropping any ROM selects the folder it sits in.
    ''' </summary>
    Private Sub フォルダ元_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_フォルダ元.DragDrop
        Dim get_FullPath As String = e.Data.GetData(DataFormats.FileDrop)(0)    '最初の1つ
        If System.IO.Directory.Exists(get_FullPath) Then
            TextBox_フォルダ元.Text = get_FullPath
        Else
            TextBox_フォルダ元.Text = System.IO.Path.GetDirectoryName(get_FullPath)
        End If
    End Sub
    ''' <summary>
    ''' The copy effect is allowed only for file-drop data; for anything else the effect stays None
    ''' and no DragDrop follows.
    ''' </summary>
    Public Sub フォルダ元_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_フォルダ元.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Same dialog handling as the source button, for the output folder; the click handler later
    ''' rejects this folder if it holds any file at its top level.
    ''' </summary>
    Private Sub Button_参照先_Click(sender As Object, e As EventArgs) Handles Button_参照先.Click
        Dim FBD As New FolderBrowserDialog
        FBD.Description = "作成ファイルを保存する空のフォルダを指定してください。"
        FBD.RootFolder = Environment.SpecialFolder.Desktop
        If TextBox_フォルダ先.Text = "" Then
            FBD.SelectedPath = "C:\"
        Else
            FBD.SelectedPath = TextBox_フォルダ先.Text
        End If
        FBD.ShowNewFolderButton = True
        If FBD.ShowDialog(Me) = DialogResult.OK Then
            TextBox_フォルダ先.Text = FBD.SelectedPath
            TextBox_フォルダ先.SelectionStart = TextBox_フォルダ先.Text.Length
            TextBox_フォルダ先.Focus()
            TextBox_フォルダ先.ScrollToCaret()
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the source box: first item only, a folder kept as it is, a file replaced by its
    ''' folder.
    ''' </summary>
    Private Sub フォルダ先_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_フォルダ先.DragDrop
        Dim get_FullPath As String = e.Data.GetData(DataFormats.FileDrop)(0)    '最初の1つ
        If System.IO.Directory.Exists(get_FullPath) Then
            TextBox_フォルダ先.Text = get_FullPath
        Else
            TextBox_フォルダ先.Text = System.IO.Path.GetDirectoryName(get_FullPath)
        End If
    End Sub
    Public Sub フォルダ先_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_フォルダ先.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    ''' <summary>
    ''' Loads the whole file into ROMFILE_一括, replacing the previous file's bytes. DoEvents first
    ''' lets the form repaint between files. An empty file gives a zero-length array, which every
    ''' branch then rejects by size.
    ''' </summary>
    Public Sub ROM読込(ByVal f As String)
        My.Application.DoEvents()
        Dim fs1 As New System.IO.FileStream(f, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        '読み込むデータを入れる配列を作成する
        ReDim ROMFILE_一括(fs1.Length - 1)
        Dim br1 As New System.IO.BinaryReader(fs1)
        ' The array is sized from the stream, so the later checks can treat its Length as the file
        ' size.
        br1.Read(ROMFILE_一括, 0, ROMFILE_一括.Length)
        br1.Close()
        fs1.Close()
    End Sub
    ''' <summary>
    ''' Validates both folders, then handles every source file in turn: read, check, look up, build,
    ''' then write or record as rejected or duplicate. The input group is disabled for the run, and
    ''' the log, rejected and duplicate lists are rebuilt from scratch on each click.
    ''' </summary>
    Private Sub Button_一括作成_Click(sender As Object, e As EventArgs) Handles Button_一括作成.Click

        If TextBox_フォルダ元.Text = "" Then
            MsgBox("「作成元フォルダ」を指定してください。", MsgBoxStyle.Exclamation, "作成元フォルダエラー1")
            Exit Sub
        End If
        If TextBox_フォルダ先.Text = "" Then
            MsgBox("「作成先フォルダ」を指定してください。", MsgBoxStyle.Exclamation, "作成先フォルダエラー1")
            Exit Sub
        End If
        FOL_DIR元 = TextBox_フォルダ元.Text
        FOL_DIR先 = TextBox_フォルダ先.Text
        If System.IO.Directory.Exists(FOL_DIR元) = False Then
            MsgBox("「作成元フォルダ」が存在しません。", MsgBoxStyle.Exclamation, "作成元フォルダエラー2")
            Exit Sub
        End If
        If System.IO.Directory.Exists(FOL_DIR先) = False Then
            MsgBox("「作成先フォルダ」が存在しません。", MsgBoxStyle.Exclamation, "作成先フォルダエラー2")
            Exit Sub
        End If
        ' Only files directly in the destination count, so a destination that holds only
        ' subfolders passes.
        Dim f_COUNT As Integer = 0
        f_COUNT = System.IO.Directory.GetFiles(FOL_DIR先).Length
        If f_COUNT > 0 Then
            MsgBox("「作成先フォルダ」にファイルが存在します。" & vbCrLf & "「作成先フォルダ」のファイルを移動または削除するか「空のフォルダ」を指定してください", MsgBoxStyle.Exclamation, "作成先フォルダエラー3")
            Exit Sub
        End If

        ' The list is taken once; the loop and the progress bar both run over ALL_FILE_COUNT
        ' entries of it.
        ALL_DIR_FNAME = System.IO.Directory.GetFiles(FOL_DIR元, "*", System.IO.SearchOption.AllDirectories)
        ALL_FILE_COUNT = System.IO.Directory.GetFiles(FOL_DIR元, "*", System.IO.SearchOption.AllDirectories).Length
        NES_FILE_COUNT = System.IO.Directory.GetFiles(FOL_DIR元, "*.nes", System.IO.SearchOption.AllDirectories).Length
        FDS_FILE_COUNT = System.IO.Directory.GetFiles(FOL_DIR元, "*.fds", System.IO.SearchOption.AllDirectories).Length
        BIOS_FILE_COUNT = System.IO.Directory.GetFiles(FOL_DIR元, "*.rom", System.IO.SearchOption.AllDirectories).Length

        Dim FLG1 As Boolean = False
        ' Result lists start with one empty slot. Each hit grows a list with ReDim Preserve to
        ' exactly its counter's size, so the first entry overwrites slot 0, and the counters, not
        ' the array lengths, tell whether a list holds anything.
        Dim 作成NG_NES_一括_フルパス(0) As String
        Dim 作成NG_FDS_一括_フルパス(0) As String
        Dim 作成NG_BIOS_一括_フルパス(0) As String
        Dim 重複ファイル_NES_一括_フルパス(0) As String
        Dim 重複ファイル_FDS_一括_フルパス(0) As String
        Dim 重複ファイル_BIOS_一括_フルパス(0) As String


        プログレスバー設定1(0, ALL_FILE_COUNT)
        Dim 作成OK_NES_COUNT As Integer = 0
        Dim 作成OK_FDS_COUNT As Integer = 0
        Dim 作成OK_BIOS_COUNT As Integer = 0
        Dim 作成NG_NES_COUNT As Integer = 0
        Dim 作成NG_FDS_COUNT As Integer = 0
        Dim 作成NG_BIOS_COUNT As Integer = 0
        Dim 重複ファイル_NES_COUNT As Integer = 0
        Dim 重複ファイル_FDS_COUNT As Integer = 0
        Dim 重複ファイル_BIOS_COUNT As Integer = 0
        GroupBox_一括作成.Enabled = False
        ListView_ログ.Items.Clear()
        ListView_DB不一致.Items.Clear()
        ListView_重複.Items.Clear()
        TabControl1.SelectedIndex = 0

        ' These lines are followed by a working line that the summary code removes once the loop
        ' ends.
        LIST_MSG(ListView_ログ, "総ファイル数   : " & ALL_FILE_COUNT)
        LIST_MSG(ListView_ログ, "NESファイル数  : " & NES_FILE_COUNT)
        LIST_MSG(ListView_ログ, "FDSファイル数  : " & FDS_FILE_COUNT)
        LIST_MSG(ListView_ログ, "BIOSファイル数 : " & BIOS_FILE_COUNT)
        LIST_MSG(ListView_ログ, "")
        LIST_MSG(ListView_ログ, "作成中・・・")
        ' The loop runs on the UI thread, so DoEvents lets the log paint before it starts.
        My.Application.DoEvents()
        For FILE_COUNT As Integer = 0 To ALL_FILE_COUNT - 1
            ' FLG1 marks a file rejected by its own size or header and keeps its lookup from
            ' running; the flags below are cleared so each file starts fresh.
            FLG1 = False

            DB一致_NES_一括 = False
            DB一致_FDS_一括 = False
            DB一致_BIOS_一括 = False

            作成NG_NES_一括 = False
            作成NG_FDS_一括 = False
            作成NG_BIOS_一括 = False

            重複ファイル_一括 = False

            ' D_NAME is only the immediate parent folder's name, so the lists show "\parent\file"
            ' rather than the full path; a file directly in the source folder shows that folder's
            ' own name.
            Dim F_NAME As String = System.IO.Path.GetFileName(ALL_DIR_FNAME(FILE_COUNT))
            Dim D_NAME As String = System.IO.Path.GetFileName(System.IO.Path.GetDirectoryName(ALL_DIR_FNAME(FILE_COUNT)))
            Dim E_NAME As String = System.IO.Path.GetExtension(ALL_DIR_FNAME(FILE_COUNT))

            ' The extension must be one of the two spellings exactly. A mixed-case extension such
            ' as .Nes takes none of the branches and is neither created nor listed, though it is
            ' included in the type counts logged above.
            If E_NAME = ".NES" OrElse E_NAME = ".nes" Then
                'NESファイル

                ROM読込(ALL_DIR_FNAME(FILE_COUNT))   'ROMファイル読み込み

                Dim PRG_ROM_SIZE As Integer
                Dim CHR_ROM_SIZE As Integer
                ' Files shorter than the 16-byte header are rejected before any header byte is
                ' read.
                If ROMFILE_一括.Length >= 16 Then
                    'ファイルサイズが16バイト以上の場合

                    If ROMFILE_一括(0) = &H4E AndAlso ROMFILE_一括(1) = &H45 AndAlso ROMFILE_一括(2) = &H53 AndAlso ROMFILE_一括(3) = &H1A Then
                        '文字列 NES を含む 先頭4バイト目は&H1A固定

                        Dim ROM_FILE_DATA_SIZE As Integer = ROMFILE_一括.Length - 16
                        ' Header byte 4 counts PRG in 16 KB units and byte 5 counts CHR in 8 KB
                        ' units. Example: 2 and 1 give 32768 + 8192 = 40960 data bytes, so only a
                        ' 40976-byte file passes the size check below.
                        PRG_ROM_SIZE = ROMFILE_一括(4) * 16384  ' 16384=16KB 【&H4000】
                        CHR_ROM_SIZE = ROMFILE_一括(5) * 8192   ' 8192 = 8kB 【&H2000】
                        ReDim PRG_ROM_一括(PRG_ROM_SIZE - 1)
                        ' One byte more than the CHR size, so a CHR count of zero still leaves a
                        ' one-byte array; the array is cut to the exact size below when CHR is
                        ' present.
                        ReDim CHR_ROM_一括(CHR_ROM_SIZE)

                        'ヘッダ情報の場所からデータ容量が計算値と一致しない場合はファイル判定エラー
                        If ROM_FILE_DATA_SIZE <> PRG_ROM_SIZE + CHR_ROM_SIZE Then
                            FLG1 = True : 作成NG_NES_一括 = True
                        End If

                    Else
                        FLG1 = True : 作成NG_NES_一括 = True

                    End If

                Else
                    FLG1 = True : 作成NG_NES_一括 = True

                End If
                If FLG1 = False Then

                    ' Bytes from offset 16 are split into PRG followed by CHR; the exact size
                    ' check above keeps both copies inside the file.
                    For PRG_ROM_COUNT As Integer = 0 To PRG_ROM_SIZE - 1
                        PRG_ROM_一括(PRG_ROM_COUNT) = ROMFILE_一括(PRG_ROM_COUNT + 16)
                    Next

                    If CHR_ROM_SIZE <> 0 Then
                        ReDim CHR_ROM_一括(CHR_ROM_SIZE - 1)
                        For CHR_ROM_COUNT As Integer = 0 To CHR_ROM_SIZE - 1
                            CHR_ROM_一括(CHR_ROM_COUNT) = ROMFILE_一括(CHR_ROM_COUNT + 16 + PRG_ROM_SIZE)
                        Next
                    End If

                    ' The CRC covers everything after the header, so files that differ only in
                    ' header bytes find the same row. データベース_NES_一括 then sets either the match
                    ' flag or the NG flag for this file.
                    CRC_一括 = CRC計算(ROMFILE_一括, 16, ROMFILE_一括.Length - 1)
                    データベース_NES_一括()
                End If

            ElseIf E_NAME = ".FDS" OrElse E_NAME = ".fds" Then
                'FDSファイル

                ROM読込(ALL_DIR_FNAME(FILE_COUNT)) 'ROMファイル読み込み

                Dim PRG_ROM_SIZE As Integer
                ' Only six exact sizes are accepted, and each headered size is the headerless one
                ' plus 16 (65516 = 65500 + 16, 131016 = 131000 + 16, 262016 = 262000 + 16). Either
                ' way PRG_ROM_一括 ends up holding the same header-free image.
                If ROMFILE_一括.Length = 65516 OrElse ROMFILE_一括.Length = 131016 OrElse ROMFILE_一括.Length = 262016 Then
                    'ヘッダありの場合
                    PRG_ROM_SIZE = ROMFILE_一括.Length - 16
                    ReDim PRG_ROM_一括(PRG_ROM_SIZE - 1)
                    ReDim CHR_ROM_一括(0)
                    For PRG_ROM_COUNT As Integer = 0 To PRG_ROM_SIZE - 1
                        PRG_ROM_一括(PRG_ROM_COUNT) = ROMFILE_一括(PRG_ROM_COUNT + 16)
                    Next
                ElseIf ROMFILE_一括.Length = 65500 OrElse ROMFILE_一括.Length = 131000 OrElse ROMFILE_一括.Length = 262000 Then
                    'ヘッダなしの場合
                    'FDSファイルは最後にタイトル文字列が追加されている場合がある
                    PRG_ROM_SIZE = ROMFILE_一括.Length
                    ReDim PRG_ROM_一括(PRG_ROM_SIZE - 1)
                    ReDim CHR_ROM_一括(0)
                    For PRG_ROM_COUNT As Integer = 0 To PRG_ROM_SIZE - 1
                        PRG_ROM_一括(PRG_ROM_COUNT) = ROMFILE_一括(PRG_ROM_COUNT)
                    Next

                Else
                    FLG1 = True : 作成NG_FDS_一括 = True
                End If



                If FLG1 = False Then
                    ' The size also gives the layout label, which the FDS table row must match and
                    ' which sets how many side CRCs the fallback computes.
                    If ROMFILE_一括.Length = 65516 OrElse ROMFILE_一括.Length = 65500 Then
                        FDS_TYPE_一括 = "片面"
                    ElseIf ROMFILE_一括.Length = 131016 OrElse ROMFILE_一括.Length = 131000 Then
                        FDS_TYPE_一括 = "両面"
                    ElseIf ROMFILE_一括.Length = 262016 OrElse ROMFILE_一括.Length = 262000 Then
                        FDS_TYPE_一括 = "２枚両面"
                    End If

                    ' ID, version and device are read from fixed image offsets; the ID is decoded
                    ' with code page 932 and trailing spaces and nulls are trimmed, so padded IDs
                    ' compare equal to the table text.
                    Dim FDS_ID_Byte(4 - 1) As Byte
                    For COUNT2 As Integer = 16 To 19
                        FDS_ID_Byte(COUNT2 - 16) = PRG_ROM_一括(COUNT2)
                    Next
                    FDS_ID_一括 = RTrim(System.Text.Encoding.GetEncoding(932).GetString(FDS_ID_Byte)).TrimEnd(vbNullChar)   '末尾の半角空白とnull文字を削除
                    ' Assigning a Byte to a String gives its decimal text, so version 1 becomes
                    ' "1"; table version and device values must be written the same way to match.
                    FDS_VER_一括 = PRG_ROM_一括(20)
                    FDS_DEV_一括 = PRG_ROM_一括(55)

                    データベース_FDS_一括()

                    ' データベース_FDS_一括 sets the NG flag on its miss; the flag is cleared below so
                    ' that only the fallback decides, and the fallback sets it again if it finds
                    ' nothing either.
                    If DB一致_FDS_一括 = False Then
                        '通常のFDSデータベースに存在しない場合、FDSHACKERデータベースを検索
                        作成NG_FDS_一括 = False
                        Dim CRC1A As String = ""
                        Dim CRC1B As String = ""
                        Dim CRC2A As String = ""
                        Dim CRC2B As String = ""
                        ' One CRC per 65500-byte side, each skipping the first 58 bytes of its
                        ' side: 58–65499, 65558–130999, 131058–196499 and 196558 to the end. Sides
                        ' the layout lacks are passed as "-", which the table row must also hold
                        ' in those columns.
                        If FDS_TYPE_一括 = "片面" Then
                            CRC1A = CRC計算(PRG_ROM_一括, 58, PRG_ROM_一括.Length - 1)
                            CRC1B = "-"
                            CRC2A = "-"
                            CRC2B = "-"
                        ElseIf FDS_TYPE_一括 = "両面" Then
                            CRC1A = CRC計算(PRG_ROM_一括, 58, 65499)
                            CRC1B = CRC計算(PRG_ROM_一括, 65558, PRG_ROM_一括.Length - 1)
                            CRC2A = "-"
                            CRC2B = "-"
                        ElseIf FDS_TYPE_一括 = "２枚両面" Then
                            CRC1A = CRC計算(PRG_ROM_一括, 58, 65499)
                            CRC1B = CRC計算(PRG_ROM_一括, 65558, 130999)
                            CRC2A = CRC計算(PRG_ROM_一括, 131058, 196499)
                            CRC2B = CRC計算(PRG_ROM_一括, 196558, PRG_ROM_一括.Length - 1)
                        End If

                        データベース_FDS_HACKER_一括(CRC1A, CRC1B, CRC2A, CRC2B)

                    End If
                End If

            ElseIf E_NAME = ".ROM" OrElse E_NAME = ".rom" Then
                'BIOSファイル

                ROM読込(ALL_DIR_FNAME(FILE_COUNT)) 'ROMファイル読み込み
                ' Only an 8192-byte (&H2000) file is considered. Its CRC over the whole file must
                ' equal one of three fixed values, each mapped to the label DISK_BIOS_一括 puts in
                ' the title; any other size or CRC marks the file NG.
                If ROMFILE_一括.Length = &H2000 Then
                    'BIOSファイルは8KB
                    Dim PRG_ROM_SIZE As Integer = ROMFILE_一括.Length
                    ReDim PRG_ROM_一括(PRG_ROM_SIZE - 1)
                    ReDim CHR_ROM_一括(0)
                    For PRG_ROM_COUNT As Integer = 0 To PRG_ROM_SIZE - 1
                        PRG_ROM_一括(PRG_ROM_COUNT) = ROMFILE_一括(PRG_ROM_COUNT)
                    Next

                    CRC_一括 = CRC計算(ROMFILE_一括, 0, ROMFILE_一括.Length - 1)

                    If CRC_一括 = "1C7AE5D5" Then
                        DISK_BIOS_一括("前期")
                    ElseIf CRC_一括 = "5E607DCF" Then
                        DISK_BIOS_一括("後期")
                    ElseIf CRC_一括 = "4DF24A6C" Then
                        DISK_BIOS_一括("ツインファミコン")
                    Else
                        FLG1 = True : 作成NG_BIOS_一括 = True
                    End If

                Else
                    FLG1 = True : 作成NG_BIOS_一括 = True
                End If
            End If

            ' Any match produces output. COM_PACH must run first: it fills PASTE_DATA_一括 and the
            ' header and sets 総曲数_一括, which the name suffix below reads.
            If DB一致_NES_一括 OrElse DB一致_FDS_一括 OrElse DB一致_BIOS_一括 Then
                COM_PACH()  'コマンド処理と上書き処理

                'NSFヘッダーデータとPASTE_DATAを新たな配列NSF_CREAT_FILE()に連結する
                ReDim NSF_CREAT_FILE_一括(PASTE_DATA_一括.Length + 128 - 1)
                Array.Copy(NSF_HEAD_DATA_一括, 0, NSF_CREAT_FILE_一括, 0, 128)
                Array.Copy(PASTE_DATA_一括, 0, NSF_CREAT_FILE_一括, 128, PASTE_DATA_一括.Length)

                Dim CRET_F_NAME As String
                ' The base name is either the source file name without its extension or the title
                ' from the matched row.
                If RadioButton_ファイル名.Checked Then
                    CRET_F_NAME = System.IO.Path.GetFileNameWithoutExtension(ALL_DIR_FNAME(FILE_COUNT))
                Else
                    CRET_F_NAME = H_TITLE_STR_一括
                End If

                ' Each optional tag is joined directly when the name already ends in "]" and after
                ' a space otherwise, so "Title [VRC6]" plus a PCM tag becomes "Title [VRC6][PCM
                ' B]".
                If CheckBox_ファイル語尾_拡張音源.Checked AndAlso 拡張音源_一括 <> "" Then
                    If CRET_F_NAME.EndsWith("]") = True Then
                        CRET_F_NAME = CRET_F_NAME & "[" & 拡張音源_一括 & "]"
                    Else
                        CRET_F_NAME = CRET_F_NAME & " [" & 拡張音源_一括 & "]"
                    End If
                End If

                If CheckBox_ファイル語尾_PCM.Checked AndAlso PCM_一括 <> "" Then
                    If CRET_F_NAME.EndsWith("]") = True Then
                        CRET_F_NAME = CRET_F_NAME & "[" & PCM_一括 & "]"
                    Else
                        CRET_F_NAME = CRET_F_NAME & " [" & PCM_一括 & "]"
                    End If
                End If

                ' The [BGM] tag needs both BGM mode and its box; the box is disabled outside BGM
                ' mode by RadioButton_BGM_CheckedChanged, but its checked state is tested here
                ' together with the mode.
                If (RadioButton_BGM.Checked AndAlso CheckBox_ファイル語尾_BGM.Checked) Then
                    If CRET_F_NAME.EndsWith("]") = True Then
                        CRET_F_NAME = CRET_F_NAME & "[BGM]"
                    Else
                        CRET_F_NAME = CRET_F_NAME & " [BGM]"
                    End If
                End If

                ' Example with 32 songs of which 26 are BGM: index 0 gives "[曲数26]" in BGM mode or
                ' "[曲数32]" in ALL mode, taken from 総曲数_一括; index 1 gives "[B26 S6]", or "[B26]" in
                ' BGM mode with the BGM tag on.
                If CheckBox_ファイル語尾_曲数.Checked Then
                    Dim BUF As String
                    If ComboBox_ファイル語尾_曲数.SelectedIndex = 0 Then
                        BUF = "[曲数" & 総曲数_一括 & "]"
                    Else
                        ' In BGM mode with the BGM tag box checked, only the BGM count is shown,
                        ' or "[B0 Sn]" when the title has no BGM.
                        If (RadioButton_BGM.Checked AndAlso CheckBox_ファイル語尾_BGM.Checked) Then
                            If DB_BGM曲数_INT_一括 = 0 Then
                                BUF = "[B0 S" & DB_SE曲数_INT_一括 & "]"
                            Else
                                BUF = "[B" & DB_BGM曲数_INT_一括 & "]"
                            End If
                        Else
                            BUF = "[B" & DB_BGM曲数_INT_一括 & " S" & DB_SE曲数_INT_一括 & "]"
                        End If
                    End If
                    If CRET_F_NAME.EndsWith("]") = True Then
                        CRET_F_NAME = CRET_F_NAME & BUF
                    Else
                        CRET_F_NAME = CRET_F_NAME & " " & BUF
                    End If
                End If

                ' Duplicates are detected by name only: the new name, without extension, is
                ' compared, ignoring case as Windows does, with each file already in the
                ' destination. The destination was empty at the start, so a hit means an earlier
                ' file in this run produced the same name.
                ' The later file is then listed instead of written.
                Dim 重複ファイル_COUNT As Integer = 0
                重複ファイル_COUNT = System.IO.Directory.GetFiles(FOL_DIR先, "*", System.IO.SearchOption.TopDirectoryOnly).Length
                If 重複ファイル_COUNT > 0 Then
                    Dim ALL_DIR_FNAME1() As String = System.IO.Directory.GetFiles(FOL_DIR先, "*", System.IO.SearchOption.AllDirectories)
                    For FILE_COUNT1 As Integer = 0 To 重複ファイル_COUNT - 1
                        Dim F_NAME1 As String = System.IO.Path.GetFileNameWithoutExtension(ALL_DIR_FNAME1(FILE_COUNT1))
                        If String.Equals(F_NAME1, CRET_F_NAME, StringComparison.OrdinalIgnoreCase) Then
                            重複ファイル_一括 = True
                        End If
                    Next
                End If

                ' The new file is written with FileMode.Create; the success counter is chosen by
                ' which lookup matched, with BIOS as the remaining case.
                If 重複ファイル_一括 = False Then
                    Dim CREATE_NSF_FILE As String = FOL_DIR先 & "\" & CRET_F_NAME & ".nsf"
                    Dim fs1 As System.IO.FileStream = New System.IO.FileStream(CREATE_NSF_FILE, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                    fs1.Write(NSF_CREAT_FILE_一括, 0, NSF_CREAT_FILE_一括.Length)
                    fs1.Close()
                    If DB一致_NES_一括 = True Then
                        作成OK_NES_COUNT = 作成OK_NES_COUNT + 1
                    ElseIf DB一致_FDS_一括 = True Then
                        作成OK_FDS_COUNT = 作成OK_FDS_COUNT + 1
                    Else
                        作成OK_BIOS_COUNT = 作成OK_BIOS_COUNT + 1
                    End If
                Else
                    ' Duplicates are recorded by source kind, in the same "\parent\file" form as
                    ' the rejected lists.
                    If DB一致_NES_一括 = True Then
                        重複ファイル_NES_COUNT = 重複ファイル_NES_COUNT + 1
                        ReDim Preserve 重複ファイル_NES_一括_フルパス(重複ファイル_NES_COUNT - 1)
                        重複ファイル_NES_一括_フルパス(重複ファイル_NES_COUNT - 1) = "\" & D_NAME & "\" & F_NAME
                    End If
                    If DB一致_FDS_一括 = True Then
                        重複ファイル_FDS_COUNT = 重複ファイル_FDS_COUNT + 1
                        ReDim Preserve 重複ファイル_FDS_一括_フルパス(重複ファイル_FDS_COUNT - 1)
                        重複ファイル_FDS_一括_フルパス(重複ファイル_FDS_COUNT - 1) = "\" & D_NAME & "\" & F_NAME
                    End If
                    If DB一致_BIOS_一括 = True Then
                        重複ファイル_BIOS_COUNT = 重複ファイル_BIOS_COUNT + 1
                        ReDim Preserve 重複ファイル_BIOS_一括_フルパス(重複ファイル_BIOS_COUNT - 1)
                        重複ファイル_BIOS_一括_フルパス(重複ファイル_BIOS_COUNT - 1) = "\" & D_NAME & "\" & F_NAME
                    End If
                End If

            End If

            ' Runs for every file, matched or not; the flags stay false for files with other
            ' extensions, so those are passed over with nothing but a progress step.
            If 作成NG_NES_一括 = True Then
                作成NG_NES_COUNT = 作成NG_NES_COUNT + 1
                ReDim Preserve 作成NG_NES_一括_フルパス(作成NG_NES_COUNT - 1)
                作成NG_NES_一括_フルパス(作成NG_NES_COUNT - 1) = "\" & D_NAME & "\" & F_NAME
            End If
            If 作成NG_FDS_一括 = True Then
                作成NG_FDS_COUNT = 作成NG_FDS_COUNT + 1
                ReDim Preserve 作成NG_FDS_一括_フルパス(作成NG_FDS_COUNT - 1)
                作成NG_FDS_一括_フルパス(作成NG_FDS_COUNT - 1) = "\" & D_NAME & "\" & F_NAME
            End If
            If 作成NG_BIOS_一括 = True Then
                作成NG_BIOS_COUNT = 作成NG_BIOS_COUNT + 1
                ReDim Preserve 作成NG_BIOS_一括_フルパス(作成NG_BIOS_COUNT - 1)
                作成NG_BIOS_一括_フルパス(作成NG_BIOS_COUNT - 1) = "\" & D_NAME & "\" & F_NAME
            End If

            プログレスバー設定2(1)   'ProgressBar +1
        Next
        プログレスバー設定3()        'ProgressBar0
        ' Removes the last log line, the working line added before the loop, so the summary
        ' follows the counts; the log always holds at least six lines by then, so the index is
        ' never negative.
        Dim I As Integer = ListView_ログ.Items.Count() - 1
        Dim LV1 As ListViewItem = ListView_ログ.Items(I)
        ListView_ログ.Items.Remove(LV1)

        ' Each file with a recognised extension lands in exactly one of created, DB不一致 or 重複,
        ' because a match clears NG and a duplicate is never written.
        LIST_MSG(ListView_ログ, "作成OK       : NES " & 作成OK_NES_COUNT & " / FDS " & 作成OK_FDS_COUNT & " / BIOS " & 作成OK_BIOS_COUNT & " 合計" & 作成OK_NES_COUNT + 作成OK_FDS_COUNT + 作成OK_BIOS_COUNT)
        LIST_MSG(ListView_ログ, "作成NG")
        LIST_MSG(ListView_ログ, "  DB不一致   : NES " & 作成NG_NES_COUNT & " / FDS " & 作成NG_FDS_COUNT & " / BIOS " & 作成NG_BIOS_COUNT & " 合計" & 作成NG_NES_COUNT + 作成NG_FDS_COUNT + 作成NG_BIOS_COUNT)
        LIST_MSG(ListView_ログ, "  重複       : NES " & 重複ファイル_NES_COUNT & " / FDS " & 重複ファイル_FDS_COUNT & " / BIOS " & 重複ファイル_BIOS_COUNT & " 合計" & 重複ファイル_NES_COUNT + 重複ファイル_FDS_COUNT + 重複ファイル_BIOS_COUNT)

        ' BeginUpdate and EndUpdate hold repainting while the lists are filled; entries appear
        ' grouped as .nes, then .fds, then BIOS, each group in processing order.
        ListView_DB不一致.BeginUpdate()
        If 作成NG_NES_COUNT = 0 AndAlso 作成NG_FDS_COUNT = 0 AndAlso 作成NG_BIOS_COUNT = 0 Then
            LIST_MSG(ListView_DB不一致, "データベース不一致ファイルはありません")
        End If
        If 作成NG_NES_COUNT > 0 Then
            For COUNT As Integer = 0 To 作成NG_NES_COUNT - 1
                LIST_MSG(ListView_DB不一致, 作成NG_NES_一括_フルパス(COUNT))
            Next
        End If
        If 作成NG_FDS_COUNT > 0 Then
            For COUNT As Integer = 0 To 作成NG_FDS_COUNT - 1
                LIST_MSG(ListView_DB不一致, 作成NG_FDS_一括_フルパス(COUNT))
            Next
        End If
        If 作成NG_BIOS_COUNT > 0 Then
            For COUNT As Integer = 0 To 作成NG_BIOS_COUNT - 1
                LIST_MSG(ListView_DB不一致, 作成NG_BIOS_一括_フルパス(COUNT))
            Next
        End If
        ListView_DB不一致.EndUpdate()

        ListView_重複.BeginUpdate()
        If 重複ファイル_NES_COUNT = 0 AndAlso 重複ファイル_FDS_COUNT = 0 AndAlso 重複ファイル_BIOS_COUNT = 0 Then
            LIST_MSG(ListView_重複, "重複ファイルはありません")
        End If
        If 重複ファイル_NES_COUNT > 0 Then
            For COUNT As Integer = 0 To 重複ファイル_NES_COUNT - 1
                LIST_MSG(ListView_重複, 重複ファイル_NES_一括_フルパス(COUNT))
            Next
        End If

        If 重複ファイル_FDS_COUNT > 0 Then
            For COUNT As Integer = 0 To 重複ファイル_FDS_COUNT - 1
                LIST_MSG(ListView_重複, 重複ファイル_FDS_一括_フルパス(COUNT))
            Next
        End If
        If 重複ファイル_BIOS_COUNT > 0 Then
            For COUNT As Integer = 0 To 重複ファイル_BIOS_COUNT - 1
                LIST_MSG(ListView_重複, 重複ファイル_BIOS_一括_フルパス(COUNT))
            Next
        End If
        ListView_重複.EndUpdate()

        GroupBox_一括作成.Enabled = True
    End Sub


    ''' <summary>
    ''' Scans the tab-separated .nes table from resources line by line for a row whose CRC column
    ''' equals CRC_一括. On a hit it sets the match flag, fills the header strings, counts, tags,
    ''' commands and patches, and returns at once; if the table ends without a hit it clears the
    ''' match flag and sets 作成NG_NES_一括. Every line must hold at least 23 tab-separated fields, or
    ''' indexing fields throws.
    ''' </summary>
    Public Sub データベース_NES_一括()

        Dim stReader As New System.IO.StringReader(My.Resources.nsf_21_nes_v2)
        Dim stBuffer As String = stReader.ReadLine()
        Const splitter As Char = ControlChars.Tab   'タブ区切り

        'COM_一括(0)のサイズ定義
        ReDim COM_一括(0)
        'PACH_一括(0)のサイズ定義
        ReDim PACH_一括(0)

        Dim BUF1 As String
        Dim BUF2 As String
        Dim BUF3 As String
        Dim BUF4 As String
        Dim BUF5 As String
        Dim BUF6 As String
        Dim BUF7 As String
        Dim BUF8 As String
        Dim BUF9 As String
        Dim BUF10 As String
        Dim BUF11 As String
        Dim BUF12 As String
        Dim BUF13 As String
        Dim BUF14 As String
        Dim BUF15 As String
        Dim BUF16 As String
        Dim BUF17 As String
        Dim BUF18 As String
        Dim BUF19 As String
        Dim BUF20 As String
        Dim BUF21 As String
        Dim BUF22 As String
        Dim BUF23 As String

        Do Until stBuffer Is Nothing
            Dim fields() As String = stBuffer.Split(splitter)
            BUF1 = fields(0)    'No
            BUF2 = fields(1)    'CRC
            BUF3 = fields(2)    '未使用1
            BUF4 = fields(3)    '未使用2
            BUF5 = fields(4)    'CR
            BUF6 = fields(5)    'メーカー
            BUF7 = fields(6)    'BGM
            BUF8 = fields(7)    'PCM
            BUF9 = fields(8)    'データベースタイトル
            BUF10 = fields(9)   '上書き処理数
            BUF11 = fields(10)  'リセット後のCOM
            BUF12 = fields(11)  '曲数 10進数
            BUF13 = fields(12)  '開始曲No 10進数
            BUF14 = fields(13)  'LOAD 16進数(ビックリマーク除く)
            BUF15 = fields(14)  'INIT 16進数(ビックリマーク除く)
            BUF16 = fields(15)  'PLAY 16進数(ビックリマーク除く)
            BUF17 = fields(16)  'SIZE 16進数(ビックリマーク除く)
            BUF18 = fields(17)  'NTSC 16進数(ビックリマーク除く)
            BUF19 = fields(18)  'CHIP 16進数
            BUF20 = fields(19)  'BANK 16進数
            BUF21 = fields(20)  '曲ADDR 曲データ先頭ADDR 16進数
            BUF22 = fields(21)  '最大曲No 16進数
            BUF23 = fields(22)  'ファイルパッチ

            ' An empty 上書き処理数 column means the entry is this one row; any value means the entry
            ' continues over the rows that follow.
            If BUF2 = CRC_一括 Then
                DB一致_NES_一括 = True
                If BUF10 = "" Then
                    ' The data part is sized from the SIZE column read as hex.
                    ReDim PASTE_DATA_一括(Convert.ToInt32(BUF17, 16) - 1)

                    H_TITLE_STR_一括 = BUF9 'タイトル
                    If RadioButton_コピーライト1.Checked Then
                        H_CR_STR_一括 = BUF5
                    ElseIf RadioButton_コピーライト2.Checked Then
                        H_CR_STR_一括 = BUF5.Substring(0, 4)
                    ElseIf RadioButton_コピーライト3.Checked Then
                        H_CR_STR_一括 = "(C) " & BUF5
                    ElseIf RadioButton_コピーライト4.Checked Then
                        H_CR_STR_一括 = "(C) " & BUF5.Substring(0, 4)
                    End If
                    H_CR_STR_一括 = H_CR_STR_一括 & " " & BUF6 'コピーライト
                    H_曲数_STR_一括 = BUF12    '曲数
                    H_開始曲No_STR_一括 = BUF13    '開始曲
                    H_LOAD_STR_一括 = BUF14    'LOAD
                    H_INIT_STR_一括 = BUF15
                    H_PLAY_STR_一括 = BUF16
                    H_SIZE_STR_一括 = BUF17
                    H_NTSC_STR_一括 = BUF18
                    H_CHIP_STR_一括 = BUF19
                    ' An empty BANK column becomes sixteen zeros, which gives zero in all eight
                    ' bank bytes of the header.
                    If BUF20 = "" Then
                        H_BANK_STR_一括 = "0000000000000000"
                    Else
                        H_BANK_STR_一括 = BUF20
                    End If

                    '曲ADDRG
                    曲ADDR_INT_一括 = Convert.ToInt32(BUF21, 16)
                    '最大曲No
                    最大曲No_一括 = System.Convert.ToInt32(BUF22, 16)

                    'DB曲数
                    DB_ALL曲数_INT_一括 = System.Convert.ToInt32(BUF12, 16)
                    'BGM数
                    DB_BGM曲数_INT_一括 = System.Convert.ToInt32(BUF7, 16)
                    'SE数
                    DB_SE曲数_INT_一括 = DB_ALL曲数_INT_一括 - DB_BGM曲数_INT_一括

                    ' CHIP code to name tag; any code not listed, including combinations, gives no
                    ' tag, though the code still goes into header byte 123.
                    If BUF19 = "01" Then
                        拡張音源_一括 = "VRC6"
                    ElseIf BUF19 = "02" Then
                        拡張音源_一括 = "VRC7"
                    ElseIf BUF19 = "08" Then
                        拡張音源_一括 = "MMC5"
                    ElseIf BUF19 = "10" Then
                        拡張音源_一括 = "N16X"
                    ElseIf BUF19 = "20" Then
                        拡張音源_一括 = "SUN5B"
                    Else
                        拡張音源_一括 = ""
                    End If

                    ' PCM column to name tag; the slash forms become two letters, e.g. "B/S" to
                    ' "PCM BS".
                    If BUF8 = "B" Then
                        PCM_一括 = "PCM B"
                    ElseIf BUF8 = "S" Then
                        PCM_一括 = "PCM S"
                    ElseIf BUF8 = "V" Then
                        PCM_一括 = "PCM V"
                    ElseIf BUF8 = "B/S" Then
                        PCM_一括 = "PCM BS"
                    ElseIf BUF8 = "B/V" Then
                        PCM_一括 = "PCM BV"
                    ElseIf BUF8 = "S/V" Then
                        PCM_一括 = "PCM SV"
                    Else
                        PCM_一括 = ""
                    End If

                    ' A one-row entry has at most one patch, kept in slot 0.
                    If BUF23 <> "" Then
                        ReDim Preserve PACH_一括(1 - 1)
                        PACH_一括(0) = BUF23
                    End If

                    ' Splits the COM column at " C " or " X ", with either space ASCII or
                    ' full-width, using a three-character window; a segment ends at the window's
                    ' first space and the next begins at its letter. Example: "C 100 C 200"
                    ' matches at index 5, giving "C 100", and the last window takes the rest, "C
                    ' 200". A column shorter than three characters gives no segment and leaves the
                    ' single unset slot.
                    Dim COM_LENGTH As Integer = BUF11.Length
                    Dim RangeBegin_INT As Integer = 0  '取得開始No
                    Dim COUNT_COM As Integer = 0

                    For Len_COUNT As Integer = 0 To COM_LENGTH - 3
                        If BUF11.Substring(Len_COUNT, 3) = " C " OrElse
                            BUF11.Substring(Len_COUNT, 3) = "　C　" OrElse
                            BUF11.Substring(Len_COUNT, 3) = "　C " OrElse
                            BUF11.Substring(Len_COUNT, 3) = " C　" OrElse
                            BUF11.Substring(Len_COUNT, 3) = " X " OrElse
                            BUF11.Substring(Len_COUNT, 3) = "　X　" OrElse
                            BUF11.Substring(Len_COUNT, 3) = "　X " OrElse
                            BUF11.Substring(Len_COUNT, 3) = " X　" Then
                            ReDim Preserve COM_一括(COUNT_COM)
                            COM_一括(COUNT_COM) = Trim(BUF11.Substring(RangeBegin_INT, Len_COUNT - RangeBegin_INT + 1))
                            COUNT_COM += 1
                            RangeBegin_INT = Len_COUNT + 1
                        End If
                        If COM_LENGTH - 3 = Len_COUNT Then
                            ReDim Preserve COM_一括(COUNT_COM)
                            COM_一括(COUNT_COM) = Trim(BUF11.Substring(RangeBegin_INT, Len_COUNT - RangeBegin_INT + 3))
                        End If
                    Next
                    ' Returning on the first hit means later rows with the same CRC are never
                    ' read.
                    stReader.Close()
                    Exit Sub
                Else
                    ' In a multi-row entry the header values come from the first row only; the
                    ' loop below reads just the command and patch columns of the following rows.
                    ReDim PASTE_DATA_一括(Convert.ToInt32(BUF17, 16) - 1)

                    H_TITLE_STR_一括 = BUF9 'タイトル
                    If RadioButton_コピーライト1.Checked Then
                        H_CR_STR_一括 = BUF5
                    ElseIf RadioButton_コピーライト2.Checked Then
                        H_CR_STR_一括 = BUF5.Substring(0, 4)
                    ElseIf RadioButton_コピーライト3.Checked Then
                        H_CR_STR_一括 = "(C) " & BUF5
                    ElseIf RadioButton_コピーライト4.Checked Then
                        H_CR_STR_一括 = "(C) " & BUF5.Substring(0, 4)
                    End If
                    H_CR_STR_一括 = H_CR_STR_一括 & " " & BUF6 'コピーライト
                    H_曲数_STR_一括 = BUF12    '曲数
                    H_開始曲No_STR_一括 = BUF13    '開始曲
                    H_LOAD_STR_一括 = BUF14    'LOAD
                    H_INIT_STR_一括 = BUF15
                    H_PLAY_STR_一括 = BUF16
                    H_SIZE_STR_一括 = BUF17
                    H_NTSC_STR_一括 = BUF18
                    H_CHIP_STR_一括 = BUF19
                    If BUF20 = "" Then
                        H_BANK_STR_一括 = "0000000000000000"
                    Else
                        H_BANK_STR_一括 = BUF20
                    End If

                    '曲ADDRG
                    曲ADDR_INT_一括 = Convert.ToInt32(BUF21, 16)
                    '最大曲No
                    最大曲No_一括 = System.Convert.ToInt32(BUF22, 16)

                    'DB曲数
                    DB_ALL曲数_INT_一括 = System.Convert.ToInt32(BUF12, 16)
                    'BGM数
                    DB_BGM曲数_INT_一括 = System.Convert.ToInt32(BUF7, 16)
                    'SE数
                    DB_SE曲数_INT_一括 = DB_ALL曲数_INT_一括 - DB_BGM曲数_INT_一括

                    If BUF19 = "01" Then
                        拡張音源_一括 = "VRC6"
                    ElseIf BUF19 = "02" Then
                        拡張音源_一括 = "VRC7"
                    ElseIf BUF19 = "08" Then
                        拡張音源_一括 = "MMC5"
                    ElseIf BUF19 = "10" Then
                        拡張音源_一括 = "N16X"
                    ElseIf BUF19 = "20" Then
                        拡張音源_一括 = "SUN5B"
                    Else
                        拡張音源_一括 = ""
                    End If

                    If BUF8 = "B" Then
                        PCM_一括 = "PCM B"
                    ElseIf BUF8 = "S" Then
                        PCM_一括 = "PCM S"
                    ElseIf BUF8 = "V" Then
                        PCM_一括 = "PCM V"
                    ElseIf BUF8 = "B/S" Then
                        PCM_一括 = "PCM BS"
                    ElseIf BUF8 = "B/V" Then
                        PCM_一括 = "PCM BV"
                    ElseIf BUF8 = "S/V" Then
                        PCM_一括 = "PCM SV"
                    Else
                        PCM_一括 = ""
                    End If

                    'パッチ数を数えるカウンタと配列を定義
                    Dim PACH_COUNT As Integer = 1
                    '初期化
                    Dim COUNT_COM As Integer = 0
                    Dim COUNT_PACH As Integer = 0
                    ' Collects rows while each row's 上書き処理数 equals the running count 1, 2, 3…;
                    ' following rows are taken by that number alone and their CRC is not compared.
                    ' Example: rows numbered 1 and 2 followed by a row with an empty value: both
                    ' are used, then the empty value becomes 0, differs from 3, and the search
                    ' ends. The end of the table also ends it.
                    Do Until False
                        ' PACH_COUNT is compared with the string through implicit numeric
                        ' conversion, which an empty string cannot take, so an empty value is
                        ' replaced by 0 first.
                        If BUF10 = "" Then BUF10 = 0
                        'ファイル上書き用データ数が一致しない場合は、データベース検索処理を終了する（同じCRC計算のため）
                        If PACH_COUNT <> BUF10 Then
                            stReader.Close()
                            Exit Sub
                        End If

                        ' Unlike the one-row case, the counter also advances after the last
                        ' segment, so each row's commands are appended after the previous row's.
                        Dim COM_LENGTH As Integer = BUF11.Length
                        Dim RangeBegin_INT As Integer = 0  '取得開始No
                        If BUF11.Length <> 0 Then
                            For Len_COUNT As Integer = 0 To COM_LENGTH - 3
                                If BUF11.Substring(Len_COUNT, 3) = " C " OrElse
                                    BUF11.Substring(Len_COUNT, 3) = "　C　" OrElse
                                    BUF11.Substring(Len_COUNT, 3) = "　C " OrElse
                                    BUF11.Substring(Len_COUNT, 3) = " C　" OrElse
                                    BUF11.Substring(Len_COUNT, 3) = " X " OrElse
                                    BUF11.Substring(Len_COUNT, 3) = "　X　" OrElse
                                    BUF11.Substring(Len_COUNT, 3) = "　X " OrElse
                                    BUF11.Substring(Len_COUNT, 3) = " X　" Then
                                    ReDim Preserve COM_一括(COUNT_COM)
                                    COM_一括(COUNT_COM) = Trim(BUF11.Substring(RangeBegin_INT, Len_COUNT - RangeBegin_INT + 1))
                                    COUNT_COM += 1
                                    RangeBegin_INT = Len_COUNT + 1
                                End If
                                If COM_LENGTH - 3 = Len_COUNT Then
                                    ReDim Preserve COM_一括(COUNT_COM)
                                    COM_一括(COUNT_COM) = Trim(BUF11.Substring(RangeBegin_INT, Len_COUNT - RangeBegin_INT + 3))
                                    COUNT_COM += 1
                                End If
                            Next
                        End If


                        ' Only rows that carry a patch add an entry, so PACH_一括 holds the patches
                        ' in row order with no gaps.
                        If BUF23 <> "" Then
                            ReDim Preserve PACH_一括(COUNT_PACH)
                            PACH_一括(COUNT_PACH) = BUF23
                            COUNT_PACH += 1
                        End If

                        PACH_COUNT += 1
                        stBuffer = stReader.ReadLine
                        ' Running out of lines after a matched entry still counts as a match; the
                        ' match flag set above stays true.
                        If stBuffer Is Nothing Then
                            stReader.Close()
                            Exit Sub
                        End If

                        Dim fields1() As String = stBuffer.Split(splitter)
                        BUF1 = fields1(0)    'No
                        BUF2 = fields1(1)    'CRC
                        BUF3 = fields1(2)    '未使用1
                        BUF4 = fields1(3)    '未使用2
                        BUF5 = fields1(4)    'CR
                        BUF6 = fields1(5)    'メーカー
                        BUF7 = fields1(6)    'BGM
                        BUF8 = fields1(7)    'PCM
                        BUF9 = fields1(8)    'データベースタイトル
                        BUF10 = fields1(9)   '上書き処理数
                        BUF11 = fields1(10)  'リセット後のCOM
                        BUF12 = fields1(11)  '曲数 10進数
                        BUF13 = fields1(12)  '開始曲No 10進数
                        BUF14 = fields1(13)  'LOAD 16進数(ビックリマーク除く)
                        BUF15 = fields1(14)  'INIT 16進数(ビックリマーク除く)
                        BUF16 = fields1(15)  'PLAY 16進数(ビックリマーク除く)
                        BUF17 = fields1(16)  'SIZE 16進数(ビックリマーク除く)
                        BUF18 = fields1(17)  'NTSC 16進数(ビックリマーク除く)
                        BUF19 = fields1(18)  'CHIP 16進数
                        BUF20 = fields1(19)  'BANK 16進数
                        BUF21 = fields1(20)  '曲ADDR 曲データ先頭ADDR 16進数
                        BUF22 = fields1(21)  '最大曲No 16進数
                        BUF23 = fields1(22)  'ファイルパッチ
                    Loop

                End If
            End If

            stBuffer = stReader.ReadLine()
        Loop

        stReader.Close()

        ' Reached only when no line matched: the match flag is cleared and the file is marked NG.
        DB一致_NES_一括 = False
        作成NG_NES_一括 = True

    End Sub
    ''' <summary>
    ''' Looks up the FDS table by disk ID, layout label, version and device, where the version and
    ''' device columns may hold "ALL" to match any value. Rows have 26 columns with title, counts,
    ''' COM, SIZE and patch at other positions than in the .nes table, and the sound tag becomes a
    ''' "PWM" label. Hit, miss and multi-row handling follow the .nes lookup.
    ''' </summary>
    Public Sub データベース_FDS_一括()

        Dim stReader As New System.IO.StringReader(My.Resources.nsf_22_fds_v21)
        Dim stBuffer As String = stReader.ReadLine()
        Const splitter As Char = ControlChars.Tab   'タブ区切り

        'COM_一括(0)のサイズ定義
        ReDim COM_一括(0)
        'PACH_一括(0)のサイズ定義
        ReDim PACH_一括(0)

        Dim BUF1 As String
        Dim BUF2 As String  'FDS ID
        Dim BUF3 As String  'FDS VER
        Dim BUF4 As String  'FDS DEV
        Dim BUF5 As String
        Dim BUF6 As String
        Dim BUF7 As String  'CR
        Dim BUF8 As String  'メーカー
        Dim BUF9 As String
        Dim BUF10 As String
        Dim BUF11 As String
        Dim BUF12 As String
        Dim BUF13 As String
        Dim BUF14 As String
        Dim BUF15 As String
        Dim BUF16 As String
        Dim BUF17 As String
        Dim BUF18 As String
        Dim BUF19 As String
        Dim BUF20 As String
        Dim BUF21 As String
        Dim BUF22 As String
        Dim BUF23 As String
        Dim BUF24 As String
        Dim BUF25 As String
        Dim BUF26 As String

        Do Until stBuffer Is Nothing
            Dim fields() As String = stBuffer.Split(splitter)
            BUF1 = fields(0)    'No
            BUF2 = fields(1)    'FDS ID
            BUF3 = fields(2)    'FDS VER
            BUF4 = fields(3)    'FDS DEV
            BUF5 = fields(4)
            BUF6 = fields(5)
            BUF7 = fields(6)    'CR
            BUF8 = fields(7)    'メーカー
            BUF9 = fields(8)
            BUF10 = fields(9)
            BUF11 = fields(10)
            BUF12 = fields(11)
            BUF13 = fields(12)
            BUF14 = fields(13)
            BUF15 = fields(14)
            BUF16 = fields(15)
            BUF17 = fields(16)
            BUF18 = fields(17)
            BUF19 = fields(18)
            BUF20 = fields(19)
            BUF21 = fields(20)
            BUF22 = fields(21)
            BUF23 = fields(22)
            BUF24 = fields(23)
            BUF25 = fields(24)
            BUF26 = fields(25)

            If BUF2 = FDS_ID_一括 AndAlso BUF6 = FDS_TYPE_一括 Then
                If BUF3 = "ALL" OrElse BUF3 = FDS_VER_一括 Then
                    If BUF4 = "ALL" OrElse BUF4 = FDS_DEV_一括 Then
                        'FDS_ID_Byteの値から正しい解析データを取得する
                        Dim BUF4_DATA As String = ""
                        ' A BUF5 other than "-" asks for an extra check against seven bytes read
                        ' from the image. For ID "GFJE" they come from &HA183 when the row's BUF4
                        ' is "2" and from &H8183 otherwise; for "GFUE" from &HA2E4. Any other ID
                        ' leaves the text empty, so such a row matches only if BUF5 is empty too.
                        If BUF5 <> "-" Then
                            Dim FDS_ID_Byte(7 - 1) As Byte
                            If BUF2 = "GFJE" Then
                                If BUF4 = "2" Then
                                    For COUNT2 As Integer = &HA183 To &HA189
                                        FDS_ID_Byte(COUNT2 - &HA183) = PRG_ROM_一括(COUNT2)
                                    Next
                                Else
                                    For COUNT2 As Integer = &H8183 To &H8189
                                        FDS_ID_Byte(COUNT2 - &H8183) = PRG_ROM_一括(COUNT2)
                                    Next
                                End If
                                BUF4_DATA = System.Text.Encoding.GetEncoding(932).GetString(FDS_ID_Byte)
                                BUF4_DATA = RTrim(BUF4_DATA).TrimEnd(vbNullChar)   '末尾の半角空白とnull文字を削除
                            ElseIf BUF2 = "GFUE" Then
                                For COUNT2 As Integer = &HA2E4 To &HA2EA
                                    FDS_ID_Byte(COUNT2 - &HA2E4) = PRG_ROM_一括(COUNT2)
                                Next
                                BUF4_DATA = System.Text.Encoding.GetEncoding(932).GetString(FDS_ID_Byte)
                                BUF4_DATA = RTrim(BUF4_DATA).TrimEnd(vbNullChar)   '末尾の半角空白とnull文字を削除
                            End If
                        End If
                        ' A row with "-" skips the extra check; otherwise the trimmed image text
                        ' must equal BUF5 exactly.
                        If BUF5 = "-" OrElse BUF5 = BUF4_DATA Then
                            DB一致_FDS_一括 = True
                            If BUF13 = "" Then
                                ReDim PASTE_DATA_一括(Convert.ToInt32(BUF20, 16) - 1)

                                H_TITLE_STR_一括 = BUF12 'タイトル
                                If RadioButton_コピーライト1.Checked Then
                                    H_CR_STR_一括 = BUF7
                                ElseIf RadioButton_コピーライト2.Checked Then
                                    H_CR_STR_一括 = BUF7.Substring(0, 4)
                                ElseIf RadioButton_コピーライト3.Checked Then
                                    H_CR_STR_一括 = "(C) " & BUF7
                                ElseIf RadioButton_コピーライト4.Checked Then
                                    H_CR_STR_一括 = "(C) " & BUF7.Substring(0, 4)
                                End If
                                H_CR_STR_一括 = H_CR_STR_一括 & " " & BUF8 'コピーライト
                                H_曲数_STR_一括 = BUF15    '曲数
                                H_開始曲No_STR_一括 = BUF16    '開始曲
                                H_LOAD_STR_一括 = BUF17    'LOAD
                                H_INIT_STR_一括 = BUF18
                                H_PLAY_STR_一括 = BUF19
                                H_SIZE_STR_一括 = BUF20
                                H_NTSC_STR_一括 = BUF21
                                H_CHIP_STR_一括 = BUF22
                                If BUF23 = "" Then
                                    H_BANK_STR_一括 = "0000000000000000"
                                Else
                                    H_BANK_STR_一括 = BUF23
                                End If
                                '曲ADDRG
                                曲ADDR_INT_一括 = Convert.ToInt32(BUF24, 16)
                                '最大曲No
                                最大曲No_一括 = System.Convert.ToInt32(BUF25, 16)

                                'DB曲数
                                DB_ALL曲数_INT_一括 = System.Convert.ToInt32(BUF15, 16)
                                'BGM数
                                DB_BGM曲数_INT_一括 = System.Convert.ToInt32(BUF9, 16)
                                'SE数
                                DB_SE曲数_INT_一括 = DB_ALL曲数_INT_一括 - DB_BGM曲数_INT_一括

                                ' BUF10 gives the sound tag in "PWM" form and BUF11 the PCM tag,
                                ' using the same letter codes as the .nes table.
                                If BUF10 = "B" Then
                                    拡張音源_一括 = "PWM B"
                                ElseIf BUF10 = "S" Then
                                    拡張音源_一括 = "PWM S"
                                ElseIf BUF10 = "V" Then
                                    拡張音源_一括 = "PWM V"
                                ElseIf BUF10 = "B/S" Then
                                    拡張音源_一括 = "PWM BS"
                                ElseIf BUF10 = "B/V" Then
                                    拡張音源_一括 = "PWM BV"
                                ElseIf BUF10 = "S/V" Then
                                    拡張音源_一括 = "PWM SV"
                                Else
                                    拡張音源_一括 = ""
                                End If

                                If BUF11 = "B" Then
                                    PCM_一括 = "PCM B"
                                ElseIf BUF11 = "S" Then
                                    PCM_一括 = "PCM S"
                                ElseIf BUF11 = "V" Then
                                    PCM_一括 = "PCM V"
                                ElseIf BUF11 = "B/S" Then
                                    PCM_一括 = "PCM BS"
                                ElseIf BUF11 = "B/V" Then
                                    PCM_一括 = "PCM BV"
                                ElseIf BUF11 = "S/V" Then
                                    PCM_一括 = "PCM SV"
                                Else
                                    PCM_一括 = ""
                                End If

                                If BUF26 <> "" Then
                                    ReDim Preserve PACH_一括(1 - 1)
                                    PACH_一括(0) = BUF26
                                End If

                                Dim COM_LENGTH As Integer = BUF14.Length
                                Dim RangeBegin_INT As Integer = 0  '取得開始No
                                Dim COUNT_COM As Integer = 0

                                For Len_COUNT As Integer = 0 To COM_LENGTH - 3
                                    If BUF14.Substring(Len_COUNT, 3) = " C " OrElse
                                        BUF14.Substring(Len_COUNT, 3) = "　C　" OrElse
                                        BUF14.Substring(Len_COUNT, 3) = "　C " OrElse
                                        BUF14.Substring(Len_COUNT, 3) = " C　" OrElse
                                        BUF14.Substring(Len_COUNT, 3) = " X " OrElse
                                        BUF14.Substring(Len_COUNT, 3) = "　X　" OrElse
                                        BUF14.Substring(Len_COUNT, 3) = "　X " OrElse
                                        BUF14.Substring(Len_COUNT, 3) = " X　" Then
                                        ReDim Preserve COM_一括(COUNT_COM)
                                        COM_一括(COUNT_COM) = Trim(BUF14.Substring(RangeBegin_INT, Len_COUNT - RangeBegin_INT + 1))
                                        COUNT_COM += 1
                                        RangeBegin_INT = Len_COUNT + 1
                                    End If
                                    If COM_LENGTH - 3 = Len_COUNT Then
                                        ReDim Preserve COM_一括(COUNT_COM)
                                        COM_一括(COUNT_COM) = Trim(BUF14.Substring(RangeBegin_INT, Len_COUNT - RangeBegin_INT + 3))
                                    End If
                                Next
                                stReader.Close()
                                Exit Sub
                            Else

                                ReDim PASTE_DATA_一括(Convert.ToInt32(BUF20, 16) - 1)

                                H_TITLE_STR_一括 = BUF12 'タイトル
                                If RadioButton_コピーライト1.Checked Then
                                    H_CR_STR_一括 = BUF7
                                ElseIf RadioButton_コピーライト2.Checked Then
                                    H_CR_STR_一括 = BUF7.Substring(0, 4)
                                ElseIf RadioButton_コピーライト3.Checked Then
                                    H_CR_STR_一括 = "(C) " & BUF7
                                ElseIf RadioButton_コピーライト4.Checked Then
                                    H_CR_STR_一括 = "(C) " & BUF7.Substring(0, 4)
                                End If
                                H_CR_STR_一括 = H_CR_STR_一括 & " " & BUF8 'コピーライト
                                H_曲数_STR_一括 = BUF15    '曲数
                                H_開始曲No_STR_一括 = BUF16    '開始曲
                                H_LOAD_STR_一括 = BUF17    'LOAD
                                H_INIT_STR_一括 = BUF18
                                H_PLAY_STR_一括 = BUF19
                                H_SIZE_STR_一括 = BUF20
                                H_NTSC_STR_一括 = BUF21
                                H_CHIP_STR_一括 = BUF22
                                If BUF23 = "" Then
                                    H_BANK_STR_一括 = "0000000000000000"
                                Else
                                    H_BANK_STR_一括 = BUF23
                                End If
                                '曲ADDRG
                                曲ADDR_INT_一括 = Convert.ToInt32(BUF24, 16)
                                '最大曲No
                                最大曲No_一括 = System.Convert.ToInt32(BUF25, 16)

                                'DB曲数
                                DB_ALL曲数_INT_一括 = System.Convert.ToInt32(BUF15, 16)
                                'BGM数
                                DB_BGM曲数_INT_一括 = System.Convert.ToInt32(BUF9, 16)
                                'SE数
                                DB_SE曲数_INT_一括 = DB_ALL曲数_INT_一括 - DB_BGM曲数_INT_一括

                                If BUF10 = "B" Then
                                    拡張音源_一括 = "PWM B"
                                ElseIf BUF10 = "S" Then
                                    拡張音源_一括 = "PWM S"
                                ElseIf BUF10 = "V" Then
                                    拡張音源_一括 = "PWM V"
                                ElseIf BUF10 = "B/S" Then
                                    拡張音源_一括 = "PWM BS"
                                ElseIf BUF10 = "B/V" Then
                                    拡張音源_一括 = "PWM BV"
                                ElseIf BUF10 = "S/V" Then
                                    拡張音源_一括 = "PWM SV"
                                Else
                                    拡張音源_一括 = ""
                                End If

                                If BUF11 = "B" Then
                                    PCM_一括 = "PCM B"
                                ElseIf BUF11 = "S" Then
                                    PCM_一括 = "PCM S"
                                ElseIf BUF11 = "V" Then
                                    PCM_一括 = "PCM V"
                                ElseIf BUF11 = "B/S" Then
                                    PCM_一括 = "PCM BS"
                                ElseIf BUF11 = "B/V" Then
                                    PCM_一括 = "PCM BV"
                                ElseIf BUF11 = "S/V" Then
                                    PCM_一括 = "PCM SV"
                                Else
                                    PCM_一括 = ""
                                End If

                                'パッチ数を数えるカウンタと配列を定義
                                Dim PACH_COUNT As Integer = 1
                                '初期化
                                Dim COUNT_COM As Integer = 0
                                Dim COUNT_PACH As Integer = 0

                                ' Same row-collection loop as in the .nes lookup, here driven by
                                ' BUF13, with commands from BUF14 and patches from BUF26.
                                Do Until False

                                    If BUF13 = "" Then BUF13 = 0
                                    'ファイル上書き用データ数が一致しない場合は、データベース検索処理を終了する（同じCRC計算のため）
                                    If PACH_COUNT <> BUF13 Then
                                        stReader.Close()
                                        Exit Sub
                                    End If

                                    Dim COM_LENGTH As Integer = BUF14.Length
                                    Dim RangeBegin_INT As Integer = 0  '取得開始No
                                    If BUF14.Length <> 0 Then
                                        For Len_COUNT As Integer = 0 To COM_LENGTH - 3
                                            If BUF14.Substring(Len_COUNT, 3) = " C " OrElse
                                                BUF14.Substring(Len_COUNT, 3) = "　C　" OrElse
                                                BUF14.Substring(Len_COUNT, 3) = "　C " OrElse
                                                BUF14.Substring(Len_COUNT, 3) = " C　" OrElse
                                                BUF14.Substring(Len_COUNT, 3) = " X " OrElse
                                                BUF14.Substring(Len_COUNT, 3) = "　X　" OrElse
                                                BUF14.Substring(Len_COUNT, 3) = "　X " OrElse
                                                BUF14.Substring(Len_COUNT, 3) = " X　" Then
                                                ReDim Preserve COM_一括(COUNT_COM)
                                                COM_一括(COUNT_COM) = Trim(BUF14.Substring(RangeBegin_INT, Len_COUNT - RangeBegin_INT + 1))
                                                COUNT_COM += 1
                                                RangeBegin_INT = Len_COUNT + 1
                                            End If
                                            If COM_LENGTH - 3 = Len_COUNT Then
                                                ReDim Preserve COM_一括(COUNT_COM)
                                                COM_一括(COUNT_COM) = Trim(BUF14.Substring(RangeBegin_INT, Len_COUNT - RangeBegin_INT + 3))
                                                COUNT_COM += 1
                                            End If
                                        Next
                                    End If

                                    If BUF26 <> "" Then
                                        ReDim Preserve PACH_一括(COUNT_PACH)
                                        PACH_一括(COUNT_PACH) = BUF26
                                        COUNT_PACH += 1
                                    End If

                                    PACH_COUNT += 1
                                    stBuffer = stReader.ReadLine
                                    If stBuffer Is Nothing Then
                                        stReader.Close()
                                        Exit Sub
                                    End If

                                    Dim fields1() As String = stBuffer.Split(splitter)
                                    BUF1 = fields1(0)    'No
                                    BUF2 = fields1(1)    'FDS ID
                                    BUF3 = fields1(2)    'FDS VER
                                    BUF4 = fields1(3)    'FDS DEV
                                    BUF5 = fields1(4)
                                    BUF6 = fields1(5)
                                    BUF7 = fields1(6)    'CR
                                    BUF8 = fields1(7)    'メーカー
                                    BUF9 = fields1(8)
                                    BUF10 = fields1(9)
                                    BUF11 = fields1(10)
                                    BUF12 = fields1(11)
                                    BUF13 = fields1(12)
                                    BUF14 = fields1(13)
                                    BUF15 = fields1(14)
                                    BUF16 = fields1(15)
                                    BUF17 = fields1(16)
                                    BUF18 = fields1(17)
                                    BUF19 = fields1(18)
                                    BUF20 = fields1(19)
                                    BUF21 = fields1(20)
                                    BUF22 = fields1(21)
                                    BUF23 = fields1(22)
                                    BUF24 = fields1(23)
                                    BUF25 = fields1(24)
                                    BUF26 = fields1(25)
                                Loop


                            End If
                        End If
                    End If
                End If
            End If

            stBuffer = stReader.ReadLine()
        Loop

        ' Reached only after every line failed to match.
        DB一致_FDS_一括 = False

        作成NG_FDS_一括 = True

        stReader.Close()
    End Sub

    ''' <summary>
    ''' Fallback FDS lookup by four side CRCs; a row matches only when all four columns equal the
    ''' computed values, "-" included. From BUF6 on, columns carry the same meaning as in the FDS
    ''' table, and hit, miss and multi-row handling are the same.
    ''' </summary>
    Public Sub データベース_FDS_HACKER_一括(CRC1A As String, CRC1B As String, CRC2A As String, CRC2B As String)

        Dim stReader As New System.IO.StringReader(My.Resources.nsf_23_fds_hacker_v2)
        Dim stBuffer As String = stReader.ReadLine()
        Const splitter As Char = ControlChars.Tab   'タブ区切り

        'COM_一括(0)のサイズ定義
        ReDim COM_一括(0)
        'PACH_一括(0)のサイズ定義
        ReDim PACH_一括(0)

        Dim BUF1 As String
        Dim BUF2 As String  'CRC1A
        Dim BUF3 As String  'CRC1B
        Dim BUF4 As String  'CRC2A
        Dim BUF5 As String  'CRC2B
        Dim BUF6 As String
        Dim BUF7 As String
        Dim BUF8 As String
        Dim BUF9 As String
        Dim BUF10 As String
        Dim BUF11 As String
        Dim BUF12 As String
        Dim BUF13 As String
        Dim BUF14 As String
        Dim BUF15 As String
        Dim BUF16 As String
        Dim BUF17 As String
        Dim BUF18 As String
        Dim BUF19 As String
        Dim BUF20 As String
        Dim BUF21 As String
        Dim BUF22 As String
        Dim BUF23 As String
        Dim BUF24 As String
        Dim BUF25 As String
        Dim BUF26 As String

        Do Until stBuffer Is Nothing
            Dim fields() As String = stBuffer.Split(splitter)
            BUF1 = fields(0)    'No
            BUF2 = fields(1)    'CRC1A
            BUF3 = fields(2)    'CRC1B
            BUF4 = fields(3)    'CRC2A
            BUF5 = fields(4)    'CRC2B
            BUF6 = fields(5)
            BUF7 = fields(6)
            BUF8 = fields(7)
            BUF9 = fields(8)
            BUF10 = fields(9)
            BUF11 = fields(10)
            BUF12 = fields(11)
            BUF13 = fields(12)
            BUF14 = fields(13)
            BUF15 = fields(14)
            BUF16 = fields(15)
            BUF17 = fields(16)
            BUF18 = fields(17)
            BUF19 = fields(18)
            BUF20 = fields(19)
            BUF21 = fields(20)
            BUF22 = fields(21)
            BUF23 = fields(22)
            BUF24 = fields(23)
            BUF25 = fields(24)
            BUF26 = fields(25)
            ' Plain text equality on all four values, so a one-side image needs "-" in the last
            ' three columns.
            If BUF2 = CRC1A AndAlso BUF3 = CRC1B AndAlso BUF4 = CRC2A AndAlso BUF5 = CRC2B Then
                DB一致_FDS_一括 = True
                If BUF13 = "" Then
                    ReDim PASTE_DATA_一括(Convert.ToInt32(BUF20, 16) - 1)

                    H_TITLE_STR_一括 = BUF12 'タイトル
                    If RadioButton_コピーライト1.Checked Then
                        H_CR_STR_一括 = BUF7
                    ElseIf RadioButton_コピーライト2.Checked Then
                        H_CR_STR_一括 = BUF7.Substring(0, 4)
                    ElseIf RadioButton_コピーライト3.Checked Then
                        H_CR_STR_一括 = "(C) " & BUF7
                    ElseIf RadioButton_コピーライト4.Checked Then
                        H_CR_STR_一括 = "(C) " & BUF7.Substring(0, 4)
                    End If
                    H_CR_STR_一括 = H_CR_STR_一括 & " " & BUF8 'コピーライト
                    H_曲数_STR_一括 = BUF15    '曲数
                    H_開始曲No_STR_一括 = BUF16    '開始曲
                    H_LOAD_STR_一括 = BUF17    'LOAD
                    H_INIT_STR_一括 = BUF18
                    H_PLAY_STR_一括 = BUF19
                    H_SIZE_STR_一括 = BUF20
                    H_NTSC_STR_一括 = BUF21
                    H_CHIP_STR_一括 = BUF22
                    If BUF23 = "" Then
                        H_BANK_STR_一括 = "0000000000000000"
                    Else
                        H_BANK_STR_一括 = BUF23
                    End If

                    '曲ADDRG
                    曲ADDR_INT_一括 = Convert.ToInt32(BUF24, 16)
                    '最大曲No
                    最大曲No_一括 = System.Convert.ToInt32(BUF25, 16)

                    'DB曲数
                    DB_ALL曲数_INT_一括 = System.Convert.ToInt32(BUF15, 16)
                    'BGM数
                    DB_BGM曲数_INT_一括 = System.Convert.ToInt32(BUF9, 16)
                    'SE数
                    DB_SE曲数_INT_一括 = DB_ALL曲数_INT_一括 - DB_BGM曲数_INT_一括

                    If BUF10 = "B" Then
                        拡張音源_一括 = "PWM B"
                    ElseIf BUF10 = "S" Then
                        拡張音源_一括 = "PWM S"
                    ElseIf BUF10 = "V" Then
                        拡張音源_一括 = "PWM V"
                    ElseIf BUF10 = "B/S" Then
                        拡張音源_一括 = "PWM BS"
                    ElseIf BUF10 = "B/V" Then
                        拡張音源_一括 = "PWM BV"
                    ElseIf BUF10 = "S/V" Then
                        拡張音源_一括 = "PWM SV"
                    Else
                        拡張音源_一括 = ""
                    End If

                    If BUF11 = "B" Then
                        PCM_一括 = "PCM B"
                    ElseIf BUF11 = "S" Then
                        PCM_一括 = "PCM S"
                    ElseIf BUF11 = "V" Then
                        PCM_一括 = "PCM V"
                    ElseIf BUF11 = "B/S" Then
                        PCM_一括 = "PCM BS"
                    ElseIf BUF11 = "B/V" Then
                        PCM_一括 = "PCM BV"
                    ElseIf BUF11 = "S/V" Then
                        PCM_一括 = "PCM SV"
                    Else
                        PCM_一括 = ""
                    End If

                    If BUF26 <> "" Then
                        ReDim Preserve PACH_一括(1 - 1)
                        PACH_一括(0) = BUF26
                    End If

                    Dim COM_LENGTH As Integer = BUF14.Length
                    Dim RangeBegin_INT As Integer = 0  '取得開始No
                    Dim COUNT_COM As Integer = 0

                    For Len_COUNT As Integer = 0 To COM_LENGTH - 3
                        If BUF14.Substring(Len_COUNT, 3) = " C " OrElse
                            BUF14.Substring(Len_COUNT, 3) = "　C　" OrElse
                            BUF14.Substring(Len_COUNT, 3) = "　C " OrElse
                            BUF14.Substring(Len_COUNT, 3) = " C　" OrElse
                            BUF14.Substring(Len_COUNT, 3) = " X " OrElse
                            BUF14.Substring(Len_COUNT, 3) = "　X　" OrElse
                            BUF14.Substring(Len_COUNT, 3) = "　X " OrElse
                            BUF14.Substring(Len_COUNT, 3) = " X　" Then
                            ReDim Preserve COM_一括(COUNT_COM)
                            COM_一括(COUNT_COM) = Trim(BUF14.Substring(RangeBegin_INT, Len_COUNT - RangeBegin_INT + 1))
                            COUNT_COM += 1
                            RangeBegin_INT = Len_COUNT + 1
                        End If
                        If COM_LENGTH - 3 = Len_COUNT Then
                            ReDim Preserve COM_一括(COUNT_COM)
                            COM_一括(COUNT_COM) = Trim(BUF14.Substring(RangeBegin_INT, Len_COUNT - RangeBegin_INT + 3))
                        End If
                    Next
                    stReader.Close()
                    Exit Sub
                Else
                    ReDim PASTE_DATA_一括(Convert.ToInt32(BUF20, 16) - 1)

                    H_TITLE_STR_一括 = BUF12 'タイトル
                    If RadioButton_コピーライト1.Checked Then
                        H_CR_STR_一括 = BUF7
                    ElseIf RadioButton_コピーライト2.Checked Then
                        H_CR_STR_一括 = BUF7.Substring(0, 4)
                    ElseIf RadioButton_コピーライト3.Checked Then
                        H_CR_STR_一括 = "(C) " & BUF7
                    ElseIf RadioButton_コピーライト4.Checked Then
                        H_CR_STR_一括 = "(C) " & BUF7.Substring(0, 4)
                    End If
                    H_CR_STR_一括 = H_CR_STR_一括 & " " & BUF8 'コピーライト
                    H_曲数_STR_一括 = BUF15    '曲数
                    H_開始曲No_STR_一括 = BUF16    '開始曲
                    H_LOAD_STR_一括 = BUF17    'LOAD
                    H_INIT_STR_一括 = BUF18
                    H_PLAY_STR_一括 = BUF19
                    H_SIZE_STR_一括 = BUF20
                    H_NTSC_STR_一括 = BUF21
                    H_CHIP_STR_一括 = BUF22
                    If BUF23 = "" Then
                        H_BANK_STR_一括 = "0000000000000000"
                    Else
                        H_BANK_STR_一括 = BUF23
                    End If

                    '曲ADDRG
                    曲ADDR_INT_一括 = Convert.ToInt32(BUF24, 16)
                    '最大曲No
                    最大曲No_一括 = System.Convert.ToInt32(BUF25, 16)

                    'DB曲数
                    DB_ALL曲数_INT_一括 = System.Convert.ToInt32(BUF15, 16)
                    'BGM数
                    DB_BGM曲数_INT_一括 = System.Convert.ToInt32(BUF9, 16)
                    'SE数
                    DB_SE曲数_INT_一括 = DB_ALL曲数_INT_一括 - DB_BGM曲数_INT_一括

                    If BUF10 = "B" Then
                        拡張音源_一括 = "PWM B"
                    ElseIf BUF10 = "S" Then
                        拡張音源_一括 = "PWM S"
                    ElseIf BUF10 = "V" Then
                        拡張音源_一括 = "PWM V"
                    ElseIf BUF10 = "B/S" Then
                        拡張音源_一括 = "PWM BS"
                    ElseIf BUF10 = "B/V" Then
                        拡張音源_一括 = "PWM BV"
                    ElseIf BUF10 = "S/V" Then
                        拡張音源_一括 = "PWM SV"
                    Else
                        拡張音源_一括 = ""
                    End If

                    If BUF11 = "B" Then
                        PCM_一括 = "PCM B"
                    ElseIf BUF11 = "S" Then
                        PCM_一括 = "PCM S"
                    ElseIf BUF11 = "V" Then
                        PCM_一括 = "PCM V"
                    ElseIf BUF11 = "B/S" Then
                        PCM_一括 = "PCM BS"
                    ElseIf BUF11 = "B/V" Then
                        PCM_一括 = "PCM BV"
                    ElseIf BUF11 = "S/V" Then
                        PCM_一括 = "PCM SV"
                    Else
                        PCM_一括 = ""
                    End If

                    'パッチ数を数えるカウンタと配列を定義
                    Dim PACH_COUNT As Integer = 1
                    '初期化
                    Dim COUNT_COM As Integer = 0
                    Dim COUNT_PACH As Integer = 0
                    ' Same continuation loop as the other lookups, driven by BUF13.
                    Do Until False
                        If BUF13 = "" Then BUF13 = 0
                        'ファイル上書き用データ数が一致しない場合は、データベース検索処理を終了する（同じCRC計算のため）
                        If PACH_COUNT <> BUF13 Then
                            stReader.Close()
                            Exit Sub
                        End If

                        Dim COM_LENGTH As Integer = BUF14.Length
                        Dim RangeBegin_INT As Integer = 0  '取得開始No
                        If BUF14.Length <> 0 Then
                            For Len_COUNT As Integer = 0 To COM_LENGTH - 3
                                If BUF14.Substring(Len_COUNT, 3) = " C " OrElse
                                    BUF14.Substring(Len_COUNT, 3) = "　C　" OrElse
                                    BUF14.Substring(Len_COUNT, 3) = "　C " OrElse
                                    BUF14.Substring(Len_COUNT, 3) = " C　" OrElse
                                    BUF14.Substring(Len_COUNT, 3) = " X " OrElse
                                    BUF14.Substring(Len_COUNT, 3) = "　X　" OrElse
                                    BUF14.Substring(Len_COUNT, 3) = "　X " OrElse
                                    BUF14.Substring(Len_COUNT, 3) = " X　" Then
                                    ReDim Preserve COM_一括(COUNT_COM)
                                    COM_一括(COUNT_COM) = Trim(BUF14.Substring(RangeBegin_INT, Len_COUNT - RangeBegin_INT + 1))
                                    COUNT_COM += 1
                                    RangeBegin_INT = Len_COUNT + 1
                                End If
                                If COM_LENGTH - 3 = Len_COUNT Then
                                    ReDim Preserve COM_一括(COUNT_COM)
                                    COM_一括(COUNT_COM) = Trim(BUF14.Substring(RangeBegin_INT, Len_COUNT - RangeBegin_INT + 3))
                                    COUNT_COM += 1
                                End If
                            Next
                        End If


                        If BUF26 <> "" Then
                            ReDim Preserve PACH_一括(COUNT_PACH)
                            PACH_一括(COUNT_PACH) = BUF26
                            COUNT_PACH += 1
                        End If

                        PACH_COUNT += 1
                        stBuffer = stReader.ReadLine
                        If stBuffer Is Nothing Then
                            stReader.Close()
                            Exit Sub
                        End If

                        Dim fields1() As String = stBuffer.Split(splitter)
                        BUF1 = fields1(0)    'No
                        BUF2 = fields1(1)    'CRC1A
                        BUF3 = fields1(2)    'CRC1B
                        BUF4 = fields1(3)    'CRC2A
                        BUF5 = fields1(4)    'CRC2B
                        BUF6 = fields1(5)
                        BUF7 = fields1(6)
                        BUF8 = fields1(7)
                        BUF9 = fields1(8)
                        BUF10 = fields1(9)
                        BUF11 = fields1(10)
                        BUF12 = fields1(11)
                        BUF13 = fields1(12)
                        BUF14 = fields1(13)
                        BUF15 = fields1(14)
                        BUF16 = fields1(15)
                        BUF17 = fields1(16)
                        BUF18 = fields1(17)
                        BUF19 = fields1(18)
                        BUF20 = fields1(19)
                        BUF21 = fields1(20)
                        BUF22 = fields1(21)
                        BUF23 = fields1(22)
                        BUF24 = fields1(23)
                        BUF25 = fields1(24)
                        BUF26 = fields1(25)
                    Loop

                End If
            End If

            stBuffer = stReader.ReadLine()
        Loop

        DB一致_FDS_一括 = False

        作成NG_FDS_一括 = True
        stReader.Close()
    End Sub

    ''' <summary>
    ''' Fills the same fields a table hit would, with fixed values for a recognised BIOS image;
    ''' D_VER only changes the title. The data part is 4096 bytes, matching SIZE "1000", and one
    ''' command and one patch are preset so COM_PACH processes them like table data.
    ''' </summary>
    Public Sub DISK_BIOS_一括(D_VER As String)
        DB一致_BIOS_一括 = True

        ReDim PASTE_DATA_一括(4096 - 1)

        H_TITLE_STR_一括 = "ディスクシステムBIOS [" & D_VER & "]" 'タイトル
        If RadioButton_コピーライト1.Checked Then
            H_CR_STR_一括 = "1986/02/21"
        ElseIf RadioButton_コピーライト2.Checked Then
            H_CR_STR_一括 = "1986"
        ElseIf RadioButton_コピーライト3.Checked Then
            H_CR_STR_一括 = "(C) 1986/02/21"
        ElseIf RadioButton_コピーライト4.Checked Then
            H_CR_STR_一括 = "(C) 1986"
        End If
        H_CR_STR_一括 = H_CR_STR_一括 & " 任天堂" 'コピーライト

        ' Three songs, one BGM and two SE, so the header count is 1 in BGM mode and 3 in ALL mode.
        H_曲数_STR_一括 = "03"   '曲数
        H_開始曲No_STR_一括 = "01"   '開始曲
        H_LOAD_STR_一括 = "F000"   'LOAD
        H_INIT_STR_一括 = "F020"
        H_PLAY_STR_一括 = "F000"
        H_SIZE_STR_一括 = "1000"
        H_NTSC_STR_一括 = "411A"
        H_CHIP_STR_一括 = "04"
        H_BANK_STR_一括 = "0000000000000000"

        拡張音源_一括 = ""
        PCM_一括 = ""


        '曲ADDRG
        曲ADDR_INT_一括 = Convert.ToInt32("800060", 16)
        '最大曲No
        最大曲No_一括 = System.Convert.ToInt32("03", 16)

        'DB曲数
        DB_ALL曲数_INT_一括 = 3
        'BGM数
        DB_BGM曲数_INT_一括 = 1
        'SE数
        DB_SE曲数_INT_一括 = 2

        'COM_一括(0)のサイズ定義
        ReDim COM_一括(0)
        'PACH_一括(0)のサイズ定義
        ReDim PACH_一括(0)

        ' The command and patch are literal strings in the same forms the tables use; their
        ' meaning lies with コマンド実行 and パッチ実行.
        COM_一括(0) = "C 1E30,E30,1D0"

        PACH_一括(0) = "0000-006F[A5 01 C9 02 F0 04 20 5C FF 60 A5 00 F0 0E A5 01 85 E1 20 5C FF A5 E4 F0 01 60 C6 00 60 FF FF FF AA BD 60 F0 48 A9 C0 8D 17 40 68 AA BD 40 F0 85 01 85 E1 BD 50 F0 85 00 60 FF FF FF FF FF FF FF 04 01 02 FF FF FF FF FF FF FF FF FF FF FF FF FF 00 00 05 FF FF FF FF FF FF FF FF FF FF FF FF FF 00 01 02 FF FF FF FF FF FF FF FF FF FF FF FF FF]"

    End Sub

    ''' <summary>
    ''' Runs every entry of COM_一括 in order against the data and ROM arrays, then every patch, then
    ''' builds the header. An unset slot 0 compares equal to "" in VB, so an entry with no patches
    ''' skips the patch loop.
    ''' </summary>
    Public Sub COM_PACH()

        'コマンドが複数の場合は、それを考慮する
        For COM_COUNT As Integer = 0 To COM_一括.Length - 1
            コマンド実行(COM_一括(COM_COUNT), PASTE_DATA_一括, PRG_ROM_一括, CHR_ROM_一括)
        Next

        Dim PACH_LENGTH As Integer = PACH_一括.Length

        If PACH_一括(0) <> "" Then
            For PACH_COUNT As Integer = 0 To PACH_LENGTH - 1
                パッチ実行(PACH_一括(PACH_COUNT), PASTE_DATA_一括)
            Next
        End If

        NSFヘッダ作成_一括()

    End Sub
    Private Sub NSFヘッダ作成_一括()
        NSF_HEAD_DATA_一括(0) = &H4E  'N
        NSF_HEAD_DATA_一括(1) = &H45  'E
        NSF_HEAD_DATA_一括(2) = &H53  'S
        NSF_HEAD_DATA_一括(3) = &H4D  'M
        NSF_HEAD_DATA_一括(4) = &H1A
        NSF_HEAD_DATA_一括(5) = &H1

        Dim ALL曲数 As Integer
        Dim 開始曲No As Integer
        ' With neither mode selected both values stay 0. In BGM mode a title with no BGM falls
        ' back to the full count.
        If RadioButton_ALL.Checked Then
            'ALLの場合
            ALL曲数 = DB_ALL曲数_INT_一括   'ALLの場合、全曲数を設定
            開始曲No = ST2_INT1(H_開始曲No_STR_一括, 0, 2)  'データベースの開始曲No
        ElseIf RadioButton_BGM.Checked Then
            'BGMの場合
            If DB_BGM曲数_INT_一括 = 0 Then
                ALL曲数 = DB_ALL曲数_INT_一括   'BGMの曲数が0の場合は、ALL曲数を設定
            Else
                ALL曲数 = DB_BGM曲数_INT_一括   'BGMの曲数が0以外の場合は、BGM曲数を設定
            End If
            開始曲No = ST2_INT1(H_開始曲No_STR_一括, 0, 2)  'データベースの開始曲No
        End If
        総曲数_一括 = ALL曲数

        NSF_HEAD_DATA_一括(6) = ALL曲数                'フル 曲数 2進数
        NSF_HEAD_DATA_一括(7) = 開始曲No                'フル 開始曲No 2進数
        ' Each four-character address is split with the characters at offset 2 going to the low
        ' byte and offset 0 to the high byte; e.g. BIOS INIT "F020" puts "20" in byte 10 and "F0"
        ' in byte 11.
        NSF_HEAD_DATA_一括(8) = ST2_INT1(H_LOAD_STR_一括, 2, 2)  '  LOAD ADDR ロー    2進数
        NSF_HEAD_DATA_一括(9) = ST2_INT1(H_LOAD_STR_一括, 0, 2)  '       ADDR ハイ    2進数
        NSF_HEAD_DATA_一括(10) = ST2_INT1(H_INIT_STR_一括, 2, 2)  '  INIT ADDR ロー    2進数
        NSF_HEAD_DATA_一括(11) = ST2_INT1(H_INIT_STR_一括, 0, 2)  '       ADDR ハイ    2進数
        NSF_HEAD_DATA_一括(12) = ST2_INT1(H_PLAY_STR_一括, 2, 2)  '  PLAY ADDR ロー    2進数
        NSF_HEAD_DATA_一括(13) = ST2_INT1(H_PLAY_STR_一括, 0, 2)  '       ADDR ハイ    2進数

        ' The title is encoded with code page 932, then cut or zero-padded to 31 bytes at offsets
        ' 14–44; a cut can fall inside a two-byte character.
        Dim str2bytes() As Byte = System.Text.Encoding.GetEncoding(932).GetBytes(H_TITLE_STR_一括)
        ReDim Preserve str2bytes(31 - 1)
        For COUNT As Integer = 0 To str2bytes.Length - 1
            NSF_HEAD_DATA_一括(14 + COUNT) = str2bytes(COUNT)
        Next

        ' Bytes 45 and 77 are fixed spaces and the artist field gets three fixed bytes at 46–48;
        ' bytes 49–76 are never written.
        NSF_HEAD_DATA_一括(14 + 31) = &H20
        NSF_HEAD_DATA_一括(14 + 31 + 1) = &H3C  'アーティスト
        NSF_HEAD_DATA_一括(14 + 31 + 2) = &H3F
        NSF_HEAD_DATA_一括(14 + 31 + 3) = &H3E
        NSF_HEAD_DATA_一括(77) = &H20

        Dim str2bytes2() As Byte = System.Text.Encoding.GetEncoding(932).GetBytes(H_CR_STR_一括)
        ReDim Preserve str2bytes2(31 - 1)
        For COUNT As Integer = 0 To str2bytes2.Length - 1
            NSF_HEAD_DATA_一括(78 + COUNT) = str2bytes2(COUNT)
        Next

        NSF_HEAD_DATA_一括(109) = &H20
        NSF_HEAD_DATA_一括(110) = ST2_INT1(H_NTSC_STR_一括, 2, 2)  'NTSC ロー 2進数
        NSF_HEAD_DATA_一括(111) = ST2_INT1(H_NTSC_STR_一括, 0, 2)  'NTSC ハイ 2進数

        ' Sixteen characters give eight bank bytes in order, two characters each.
        NSF_HEAD_DATA_一括(112) = ST2_INT1(H_BANK_STR_一括, 0, 2)  '      BANK 2進数
        NSF_HEAD_DATA_一括(113) = ST2_INT1(H_BANK_STR_一括, 2, 2)  '      BANK 2進数
        NSF_HEAD_DATA_一括(114) = ST2_INT1(H_BANK_STR_一括, 4, 2)  '      BANK 2進数
        NSF_HEAD_DATA_一括(115) = ST2_INT1(H_BANK_STR_一括, 6, 2)  '      BANK 2進数
        NSF_HEAD_DATA_一括(116) = ST2_INT1(H_BANK_STR_一括, 8, 2)  '      BANK 2進数
        NSF_HEAD_DATA_一括(117) = ST2_INT1(H_BANK_STR_一括, 10, 2)  '      BANK 2進数
        NSF_HEAD_DATA_一括(118) = ST2_INT1(H_BANK_STR_一括, 12, 2)  '      BANK 2進数
        NSF_HEAD_DATA_一括(119) = ST2_INT1(H_BANK_STR_一括, 14, 2)  '      BANK 2進数

        NSF_HEAD_DATA_一括(123) = ST2_INT1(H_CHIP_STR_一括, 0, 2)  'CHIP 2進数
        ' The 24-bit song-data address goes high byte first into 124–126, then the maximum song
        ' number into 127; e.g. the BIOS value &H800060 gives 80, 00 and 60.
        NSF_HEAD_DATA_一括(124) = (曲ADDR_INT_一括 >> 16) And &HFF
        NSF_HEAD_DATA_一括(125) = (曲ADDR_INT_一括 >> 8) And &HFF
        NSF_HEAD_DATA_一括(126) = (曲ADDR_INT_一括) And &HFF
        NSF_HEAD_DATA_一括(127) = 最大曲No_一括

    End Sub

    ''' <summary>
    ''' Adds one single-column row and scrolls it into view; used for the log and both result lists.
    ''' </summary>
    Public Sub LIST_MSG(ByVal LISTV As ListView, ByVal MSG As String)
        Dim Lvw_arr(0) As String
        Lvw_arr(0) = MSG
        LISTV.Items.Add(New ListViewItem(Lvw_arr))
        LISTV.EnsureVisible(LISTV.Items.Count - 1)
    End Sub

    ''' <summary>
    ''' Range runs from 0 to the file count with one step per file, so the bar is full exactly when
    ''' the loop ends.
    ''' </summary>
    Public Sub プログレスバー設定1(ByVal 下限 As Integer, ByVal 上限 As Integer)
        ProgressBar1.Value = 0
        ProgressBar1.Minimum = 下限
        ProgressBar1.Maximum = 上限
    End Sub
    ''' <summary>
    ''' The loop runs on the UI thread, so DoEvents after each step keeps the form painting and the
    ''' log updating.
    ''' </summary>
    Public Sub プログレスバー設定2(ByVal 進捗量 As Integer)
        ProgressBar1.Step = 進捗量
        ProgressBar1.PerformStep()
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Public Sub プログレスバー設定3()
        ProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Rounds half away from zero: 1 of 8 gives 12.5, then 13. A limit of zero makes the quotient
    ''' non-finite, and its conversion to Integer throws.
    ''' </summary>
    Public Function パーセント(ByVal 進歩 As Integer, ByVal 上限 As Integer) As Integer
        Dim P1 As Integer
        P1 = Math.Round(100 * (進歩 / 上限), MidpointRounding.AwayFromZero)
        Return P1
    End Function

    Private Sub ログコピークリップボードToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ログコピークリップボードToolStripMenuItem.Click
        リストコピー(ListView_ログ, 1)
    End Sub

    Private Sub コピークリップボードToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles コピークリップボードToolStripMenuItem.Click
        リストコピー(ListView_DB不一致, 2)
    End Sub

    Private Sub コピークリップボードToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles コピークリップボードToolStripMenuItem1.Click
        リストコピー(ListView_重複, 3)
    End Sub

    ''' <summary>
    ''' Copies the list's texts, one per line, to the clipboard, with a heading and a blank line for
    ''' L_No 2 and 3. An empty list leaves the clipboard untouched; otherwise each item adds a line
    ''' break, so the text passed to SetText is never empty.
    ''' </summary>
    Public Sub リストコピー(ByVal listV As System.Windows.Forms.ListView, ByVal L_No As Integer)
        '基本のクリップボードデータ
        If listV.Items.Count <> 0 Then
            Dim lineLog As String = "" 'ログ1行の文字列

            Dim allLogs As String = ""   'ログの全文字列
            If L_No = 2 Then
                allLogs = "データベース不一致ファイル" & vbCrLf & vbCrLf
            ElseIf L_No = 3 Then
                allLogs = "重複ファイル" & vbCrLf & vbCrLf
            Else
                allLogs = ""
            End If

            'データをセットする
            For Each lvitem As ListViewItem In listV.Items
                'ログ1行を取得
                lineLog = lvitem.SubItems(0).Text & vbCrLf

                allLogs &= lineLog
            Next

            Clipboard.SetText(allLogs)

        End If
    End Sub

    ''' <summary>
    ''' The BGM tag box is usable only in BGM mode.
    ''' </summary>
    Private Sub RadioButton_BGM_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_BGM.CheckedChanged
        If RadioButton_BGM.Checked Then
            CheckBox_ファイル語尾_BGM.Enabled = True
        Else
            CheckBox_ファイル語尾_BGM.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Draws each item left-aligned and centred vertically; index -1, passed when there is no item
    ''' to draw, is skipped.
    ''' </summary>
    Private Sub ComboBox_ファイル語尾_曲数_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles ComboBox_ファイル語尾_曲数.DrawItem
        If e.Index >= 0 Then
            e.DrawBackground()
            Using brush As Brush = New SolidBrush(e.ForeColor), sf As New StringFormat
                sf.Alignment = StringAlignment.Near
                sf.LineAlignment = StringAlignment.Center
                e.Graphics.DrawString(ComboBox_ファイル語尾_曲数.Items(e.Index).ToString(), e.Font, brush, e.Bounds, sf)
            End Using
            e.DrawFocusRectangle()
        End If
    End Sub

    ''' <summary>
    ''' Shows an example of the suffix style chosen, in the same order as the items added on load.
    ''' </summary>
    Private Sub ComboBox_ファイル語尾_曲数_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_ファイル語尾_曲数.SelectedIndexChanged
        If ComboBox_ファイル語尾_曲数.SelectedIndex = 0 Then
            Label_語尾_曲数.Text = "(例：ファイル名 [曲数99])"
        Else
            Label_語尾_曲数.Text = "(例：ファイル名 [B50 S49])"
        End If
    End Sub
End Class
