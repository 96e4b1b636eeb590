' Looks up the ROM that is currently loaded in a tab-separated database held as an embedded
' resource, and copies the matching row's NSF header values into the form. The method reads the
' resource one line at a time and keeps only rows whose ID, TYPE, VER and DEV columns fit the
' FDS_ID, FDS_TYPE, FDS_VER and FDS_DEV fields. A row with a device code must also match a name
' decoded from PRG_ROM. A row with an empty version column is used alone. A row with a version
' number starts a group of following rows numbered 1, 2, 3…, whose comments and file paths are
' added to the COM and PACH arrays. On a match the method sets FDS_TF, fills the text boxes, the
' radio buttons and the form-level fields, and enables Button_NSF作成.
Imports System.IO
Imports System.Text
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' FDS_ID, FDS_TYPE, FDS_VER, FDS_DEV and PRG_ROM must be set before this is called. A matching
    ''' GFJE row on device "2" reads PRG_ROM up to index 41353, a GFJE row on another device reads
    ''' up to 33161, and a GFUE row reads up to 41706.
    ''' </summary>
    Public Sub データベース_FDS()

        ' Each line of the resource is one database row, and the same reader is shared with the
        ' group loop further down.
        Dim textstr As StringReader = New StringReader(My.Resources.nsf_22_fds_v21)
        Dim ReadStr As String
        ReadStr = textstr.ReadLine

        ' Both arrays start again with one slot on every call, so entries from an earlier lookup
        ' do not carry over. If nothing is stored, slot 0 stays Nothing.
        ReDim COM(0)
        ReDim PACH(0)

        Do While Not IsNothing(ReadStr)
            Dim SPLITS() As String
            ' Every row needs at least 26 tab-separated columns. With fewer, the index reads below
            ' throw IndexOutOfRangeException.
            SPLITS = ReadStr.Split(vbTab)

            Dim input1 As String = SPLITS(0)  '---UID
            Dim inputID As String = SPLITS(1) 'FDSならID 
            Dim inputVER As String = SPLITS(2) 'FDSならVERSION
            Dim inputDEV As String = SPLITS(3) 'FDSならDEVICE
            Dim inputCODE As String = SPLITS(4) 'FDSならGAIDコード （例:.*.）
            Dim inputTYPE As String = SPLITS(5) 'FDS または -
            Dim inputMAKER As String = SPLITS(6) 'メーカー
            Dim inputDATE As String = SPLITS(7) '作成日
            Dim inputBGM As String = SPLITS(8) 'BGM曲数
            Dim inputPCM As String = SPLITS(9) 'PCMの位置
            Dim inputEX As String = SPLITS(10) '拡張音源の種類
            Dim inputTITLE As String = SPLITS(11) 'タイトル
            Dim inputVERSION As String = SPLITS(12) 'バージョン(Rev 1000等)
            Dim inputCOM As String = SPLITS(13) '備考
            Dim inputALL100 As String = SPLITS(14) '全曲数
            Dim inputstart As String = SPLITS(15) '開始No
            Dim inputLOAD As String = SPLITS(16) 'LOADアドレス
            Dim inputINIT As String = SPLITS(17) 'INITアドレス
            Dim inputPLAY As String = SPLITS(18) 'PLAYアドレス
            Dim inputSIZE As String = SPLITS(19) 'SIZEアドレス
            Dim inputNTSC As String = SPLITS(20) 'NTSC 
            Dim inputCHIP As String = SPLITS(21) 'CHIP
            Dim inputBANK As String = SPLITS(22) 'BANK
            Dim inputADDR As String = SPLITS(23) 'プレイ時間選択アドレス
            Dim inputMAX As String = SPLITS(24) '最大曲数
            Dim inputPACH As String = SPLITS(25) 'ファイルパス
            
            '-------------ファイル選択した機種の場合
            If inputID = FDS_ID Then
                ' ID and TYPE must be equal exactly. VER and DEV also accept the wildcard "ALL".
                If inputTYPE = FDS_TYPE Then
                    '---- 検索に引っかかった場合
                    If inputVER = "ALL" Or inputVER = FDS_VER Then
                        If inputDEV = "ALL" Or inputDEV = FDS_DEV Then
                            Dim read_deveice As String = ""

                            '--------------- デバイス名取得
                            If inputCODE <> "-" Then
                                ' Seven bytes (indices 0 to 6) are copied from a fixed offset in
                                ' PRG_ROM. Which offset is used depends on the ID column and, for
                                ' GFJE, on the DEV column.
                                Dim data(6) As Byte
                                If inputID = "GFJE" Then
                                    If inputDEV = "2" Then
                                        For I = 41347 To 41353
                                            data(I - 41347) = PRG_ROM(I)
                                        Next
                                    Else
                                        For I = 33155 To 33161
                                            data(I - 33155) = PRG_ROM(I)
                                        Next
                                    End If
                                    Dim ENCODE As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
                                    ' The bytes are decoded with code page 932 (Shift_JIS).
                                    ' Trailing spaces are removed first, then trailing NUL
                                    ' characters.
                                    read_deveice = RTrim(ENCODE.GetString(data)).TrimEnd(Chr(0))
                                ElseIf inputID = "GFUE" Then
                                    For I = 41700 To 41706
                                        data(I - 41700) = PRG_ROM(I)
                                    Next
                                    Dim ENCODE As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
                                    read_deveice = RTrim(ENCODE.GetString(data)).TrimEnd(Chr(0))

                                End If
                            End If
                            ' A code of "-" matches without looking at the ROM. Otherwise the
                            ' decoded name must equal the code exactly. For an ID other than GFJE
                            ' or GFUE, read_deveice stays "", so only an empty code column could
                            ' match.
                            If inputCODE = "-" Or inputCODE = read_deveice Then

                                ' FDS_TF stays True on every Exit Sub below. It is reset to False
                                ' only when the whole resource has been scanned without a match.
                                FDS_TF = True
                                ' An empty version column means a single-row entry, handled here.
                                ' A non-empty one leads to the group handling further down.
                                If inputVERSION = "" Then
                                    ' SIZE is hexadecimal, so "4000" gives 16384 and
                                    ' NSF_PASTE_DATA gets indices 0 to 16383. A value that is not
                                    ' hex throws FormatException.
                                    Dim BYTE_ARRAY_F_BIN_INT As Integer = Convert.ToInt32(inputSIZE, 16)
                                    ReDim NSF_PASTE_DATA(BYTE_ARRAY_F_BIN_INT - 1)
                                    TextBox_曲数.Text = inputALL100
                                    TextBox_開始No.Text = inputstart
                                    TextBox_LOAD.Text = inputLOAD
                                    TextBox_INIT.Text = inputINIT
                                    TextBox_PLAY.Text = inputPLAY
                                    TextBox_SIZE.Text = inputSIZE
                                    TextBox_NTSC.Text = inputNTSC
                                    TextBox_CHIP.Text = inputCHIP
                                    ' CHIP is compared as a two-character hex string. Any other
                                    ' value, including "03", shows "-" and leaves the expansion
                                    ' suffix empty.
                                    If inputCHIP = "01" Then
                                        TextBox_拡張音源.Text = "VRC6"
                                        拡張音源_語尾 = "VRC6"
                                    ElseIf inputCHIP = "02" Then
                                        TextBox_拡張音源.Text = "VRC7"
                                        拡張音源_語尾 = "VRC7"
                                    ElseIf inputCHIP = "04" Then
                                        TextBox_拡張音源.Text = "RP2C33"
                                        ' Only for RP2C33 does column 9 choose the PWM suffix, and
                                        ' any value not listed gives an empty suffix.
                                        If inputPCM = "B" Then
                                            拡張音源_語尾 = "PWM B"
                                        ElseIf inputPCM = "S" Then
                                            拡張音源_語尾 = "PWM S"
                                        ElseIf inputPCM = "V" Then
                                            拡張音源_語尾 = "PWM V"
                                        ElseIf inputPCM = "B/S" Then
                                            拡張音源_語尾 = "PWM BS"
                                        ElseIf inputPCM = "B/V" Then
                                            拡張音源_語尾 = "PWM BV"
                                        ElseIf inputPCM = "S/V" Then
                                            拡張音源_語尾 = "PWM SV"
                                        Else
                                            拡張音源_語尾 = ""
                                        End If
                                    ElseIf inputCHIP = "08" Then
                                        TextBox_拡張音源.Text = "MMC5"
                                        拡張音源_語尾 = "MMC5"
                                    ElseIf inputCHIP = "10" Then
                                        TextBox_拡張音源.Text = "NAMCOT N16x"
                                        拡張音源_語尾 = "N16x"
                                    ElseIf inputCHIP = "20" Then
                                        TextBox_拡張音源.Text = "Sunsoft 5B"
                                        拡張音源_語尾 = "SUN5B"
                                    Else
                                        TextBox_拡張音源.Text = "-"
                                        拡張音源_語尾 = ""
                                    End If
                                    ' Column 10 chooses the PCM suffix whatever the CHIP value is.
                                    ' Values not listed give an empty suffix.
                                    If inputEX = "B" Then
                                        PCM_語尾 = "PCM B"
                                    ElseIf inputEX = "S" Then
                                        PCM_語尾 = "PCM S"
                                    ElseIf inputEX = "V" Then
                                        PCM_語尾 = "PCM V"
                                    ElseIf inputEX = "B/S" Then
                                        PCM_語尾 = "PCM BS"
                                    ElseIf inputEX = "B/V" Then
                                        PCM_語尾 = "PCM BV"
                                    ElseIf inputEX = "S/V" Then
                                        PCM_語尾 = "PCM SV"
                                    Else
                                        PCM_語尾 = ""
                                    End If

                                    TextBox_曲名.Text = inputTITLE
                                    ' The database has no artist column, so a fixed placeholder is
                                    ' shown.
                                    TextBox_アーティスト.Text = "<?>"
                                    Dim コピー文字 As String
                                    コピー文字 = inputMAKER
                                    If My.Settings.コピーライト_M = 0 Then
                                        コピー文字 = inputMAKER
                                    ElseIf My.Settings.コピーライト_M = 1 Then
                                        コピー文字 = inputMAKER.Substring(0, 4)
                                    ElseIf My.Settings.コピーライト_M = 2 Then
                                        コピー文字 = "(C) " & inputMAKER
                                    ElseIf My.Settings.コピーライト_M = 3 Then
                                        コピー文字 = "(C) " & inputMAKER.Substring(0, 4)
                                    End If
                                    ' The creation date follows the maker text after one space.
                                    TextBox_コピーライト.Text = コピー文字 & " " & inputDATE
                                    ' An empty BANK column becomes sixteen zeros.
                                    If inputBANK = "" Then
                                        TextBox_BANK.Text = "0000000000000000"
                                    Else
                                        TextBox_BANK.Text = inputBANK
                                    End If
                                    曲ADDR = Convert.ToInt32(inputADDR, 16)
                                    最大曲No = CByte(Convert.ToInt32(inputMAX, 16))  '"9f"→　159

                                    ' The max-song value just above is stored as a Byte, so a hex
                                    ' value above FF makes CByte throw OverflowException.
                                    Dim BGM_INT As Integer
                                    Dim 全曲数_INT As Integer
                                    Dim SE_INT As Integer
                                    ' Both counts are hexadecimal. For example, a total of "20"
                                    ' (32) with BGM "1A" (26) gives SE 6, shown in decimal.
                                    BGM_INT = Convert.ToInt32(inputBGM, 16)
                                    全曲数_INT = Convert.ToInt32(inputALL100, 16)
                                    SE_INT = 全曲数_INT - BGM_INT
                                    TextBox_BGM.Text = CStr(BGM_INT)
                                    TextBox_SE.Text = CStr(SE_INT)
                                    ' The counts are also kept in form-level fields, so they
                                    ' outlive this call.
                                    DB_ALL曲数_INT = 全曲数_INT
                                    DB_BGM曲数_INT = BGM_INT
                                    DB_SE曲数_INT = SE_INT
                                    ' With no BGM tracks the BGM option is disabled, and a BGM
                                    ' selection is moved to ALL so that a disabled button is not
                                    ' left checked.
                                    If BGM_INT = 0 Then
                                        RadioButton_ALL.Enabled = True
                                        RadioButton_BGM.Enabled = False
                                        If RadioButton_BGM.Checked = True Then
                                            RadioButton_ALL.Checked = True
                                        End If
                                    Else
                                        RadioButton_ALL.Enabled = True
                                        RadioButton_BGM.Enabled = True
                                    End If


                                    ' A single-row entry stores its path only in slot 0. An empty
                                    ' path leaves PACH(0) as Nothing.
                                    If inputPACH <> "" Then
                                        ReDim Preserve PACH(0)
                                        PACH(0) = inputPACH
                                    End If

                                    ' Splits the remarks column at a "C" or "X" that has a
                                    ' half-width or full-width space on each side. Each
                                    ' three-character window is tested, and each segment is
                                    ' trimmed.
                                    Dim KAZU As Integer
                                    KAZU = inputCOM.Length
                                    Dim S As Integer
                                    S = 0
                                    Dim KM As Integer
                                    KM = 0
                                    Dim I2 As Integer
                                    For I2 = 0 To KAZU - 3
                                        If inputCOM.Substring(I2, 3) = " C " Or inputCOM.Substring(I2, 3) = "　C　" Or inputCOM.Substring(I2, 3) = "　C " Or inputCOM.Substring(I2, 3) = " C　" Or
                                            inputCOM.Substring(I2, 3) = " X " Or inputCOM.Substring(I2, 3) = "　X　" Or inputCOM.Substring(I2, 3) = "　X " Or inputCOM.Substring(I2, 3) = " X　" Then
                                            ReDim Preserve COM(KM)
                                            ' A segment ends at the space before the marker, and S
                                            ' moves onto the marker letter, so the letter starts
                                            ' the next segment. For "ab C cd", COM(0) is "ab" and
                                            ' COM(1) is "C cd".
                                            COM(KM) = Trim(inputCOM.Substring(S, I2 - S + 1))
                                            KM = KM + 1
                                            S = I2 + 1
                                        End If
                                        ' At the last window, everything from S to the end is
                                        ' stored. KM is not incremented here because no further
                                        ' rows follow. Remarks shorter than three characters skip
                                        ' the loop, and COM(0) stays Nothing.
                                        If KAZU - 3 = I2 Then
                                            ReDim Preserve COM(KM)
                                            COM(KM) = Trim(inputCOM.Substring(S, I2 - S + 3))

                                        End If
                                    Next

                                    ' The reader is closed before each early return, and so is
                                    ' left open by none of them.
                                    textstr.Close()

                                    ' The enabled button and the blue prompt tell the user the
                                    ' lookup succeeded.
                                    Button_NSF作成.Enabled = True
                                    TextBox_コメント.ForeColor = Color.Blue
                                    TextBox_コメント.Text = "[NSF作成]をクリックしてください。"
                                    Exit Sub
                                End If

                                ' In a group, the header fields come only from the first matching
                                ' row. Later rows add only comments and paths.
                                Dim NSF_PASTE_DATA_COUNT As Integer = Convert.ToInt32(inputSIZE, 16)
                                ReDim NSF_PASTE_DATA(NSF_PASTE_DATA_COUNT - 1)
                                TextBox_曲数.Text = inputALL100
                                TextBox_開始No.Text = inputstart
                                TextBox_LOAD.Text = inputLOAD
                                TextBox_INIT.Text = inputINIT
                                TextBox_PLAY.Text = inputPLAY
                                TextBox_SIZE.Text = inputSIZE
                                TextBox_NTSC.Text = inputNTSC
                                TextBox_CHIP.Text = inputCHIP
                                If inputCHIP = "01" Then
                                    TextBox_拡張音源.Text = "VRC6"
                                    拡張音源_語尾 = "VRC6"
                                ElseIf inputCHIP = "02" Then
                                    TextBox_拡張音源.Text = "VRC7"
                                    拡張音源_語尾 = "VRC7"
                                ElseIf inputCHIP = "04" Then
                                    TextBox_拡張音源.Text = "RP2C33"
                                    If inputPCM = "B" Then
                                        拡張音源_語尾 = "PWM B"
                                    ElseIf inputPCM = "S" Then
                                        拡張音源_語尾 = "PWM S"
                                    ElseIf inputPCM = "V" Then
                                        拡張音源_語尾 = "PWM V"
                                    ElseIf inputPCM = "B/S" Then
                                        拡張音源_語尾 = "PWM BS"
                                    ElseIf inputPCM = "B/V" Then
                                        拡張音源_語尾 = "PWM BV"
                                    ElseIf inputPCM = "S/V" Then
                                        拡張音源_語尾 = "PWM SV"
                                    Else
                                        拡張音源_語尾 = ""
                                    End If
                                ElseIf inputCHIP = "08" Then
                                    TextBox_拡張音源.Text = "MMC5"
                                    拡張音源_語尾 = "MMC5"
                                ElseIf inputCHIP = "10" Then
                                    TextBox_拡張音源.Text = "NAMCOT N16x"
                                    拡張音源_語尾 = "N16x"
                                ElseIf inputCHIP = "20" Then
                                    TextBox_拡張音源.Text = "Sunsoft 5B"
                                    拡張音源_語尾 = "SUN5B"
                                Else
                                    TextBox_拡張音源.Text = "-"
                                    拡張音源_語尾 = ""
                                End If
                                If inputEX = "B" Then
                                    PCM_語尾 = "PCM B"
                                ElseIf inputEX = "S" Then
                                    PCM_語尾 = "PCM S"
                                ElseIf inputEX = "V" Then
                                    PCM_語尾 = "PCM V"
                                ElseIf inputEX = "B/S" Then
                                    PCM_語尾 = "PCM BS"
                                ElseIf inputEX = "B/V" Then
                                    PCM_語尾 = "PCM BV"
                                ElseIf inputEX = "S/V" Then
                                    PCM_語尾 = "PCM SV"
                                Else
                                    PCM_語尾 = ""
                                End If

                                TextBox_曲名.Text = inputTITLE
                                TextBox_アーティスト.Text = "<?>"
                                Dim 複数コピー文字 As String
                                複数コピー文字 = inputMAKER
                                If My.Settings.コピーライト_M = 0 Then
                                    複数コピー文字 = inputMAKER
                                ElseIf My.Settings.コピーライト_M = 1 Then
                                    複数コピー文字 = inputMAKER.Substring(0, 4)
                                ElseIf My.Settings.コピーライト_M = 2 Then
                                    複数コピー文字 = "(C) " & inputMAKER
                                ElseIf My.Settings.コピーライト_M = 3 Then
                                    複数コピー文字 = "(C) " & inputMAKER.Substring(0, 4)
                                End If
                                TextBox_コピーライト.Text = 複数コピー文字 & " " & inputDATE
                                If inputBANK = "" Then
                                    TextBox_BANK.Text = "0000000000000000"
                                Else
                                    TextBox_BANK.Text = inputBANK
                                End If
                                曲ADDR = Convert.ToInt32(inputADDR, 16)
                                最大曲No = CByte(Convert.ToInt32(inputMAX, 16))  '"9f"→　159

                                Dim 複数BGM_INT As Integer
                                Dim 複数全曲数_INT As Integer
                                Dim 複数SE_INT As Integer
                                複数BGM_INT = Convert.ToInt32(inputBGM, 16)
                                複数全曲数_INT = Convert.ToInt32(inputALL100, 16)
                                複数SE_INT = 複数全曲数_INT - 複数BGM_INT
                                TextBox_BGM.Text = CStr(複数BGM_INT)
                                TextBox_SE.Text = CStr(複数SE_INT)
                                DB_ALL曲数_INT = 複数全曲数_INT
                                DB_BGM曲数_INT = 複数BGM_INT
                                DB_SE曲数_INT = 複数SE_INT
                                If 複数BGM_INT = 0 Then
                                    RadioButton_ALL.Enabled = True
                                    RadioButton_BGM.Enabled = False
                                    If RadioButton_BGM.Checked = True Then
                                        RadioButton_ALL.Checked = True
                                    End If
                                Else
                                    RadioButton_ALL.Enabled = True
                                    RadioButton_BGM.Enabled = True
                                End If

                                ' 曲_INT is the song number the next row must carry. COUNT_INT and
                                ' COUNT3_INT are the next free indices in COM and PACH, and they
                                ' carry on across all rows of the group.
                                Dim 曲_INT As Integer = 1
                                Dim COUNT_INT As Integer = 0
                                Dim COUNT3_INT As Integer = 0
                                Do
                                    ' An empty version in a later row becomes "0". That never
                                    ' equals 曲_INT, which is at least 1, so such a row ends the
                                    ' group.
                                    If inputVERSION = "" Then
                                        inputVERSION = 0
                                    End If
                                    ' Group rows must be numbered 1, 2, 3… in order. If the first
                                    ' matching row carries "2", the test fails at once and the
                                    ' method exits with the header filled but COM and PACH only
                                    ' reset. A version that is not numeric makes CDbl throw
                                    ' InvalidCastException.
                                    If 曲_INT = CDbl(inputVERSION) Then
                                        '----------（１）コメント格納
                                        Dim KAZU As Integer
                                        KAZU = inputCOM.Length
                                        Dim S As Integer
                                        S = 0
                                        Dim I2 As Integer
                                        ' Unlike the single-row path, the tail segment here also
                                        ' advances COUNT_INT, so the next row's segments are
                                        ' appended after it. For example, row 1 "a C b" fills
                                        ' COM(0) with "a" and COM(1) with "C b", and row 2 starts
                                        ' at COM(2).
                                        If inputCOM.Length <> 0 Then
                                            For I2 = 0 To KAZU - 3
                                                If inputCOM.Substring(I2, 3) = " C " Or inputCOM.Substring(I2, 3) = "　C　" Or inputCOM.Substring(I2, 3) = "　C " Or inputCOM.Substring(I2, 3) = " C　" Or
                                                    inputCOM.Substring(I2, 3) = " X " Or inputCOM.Substring(I2, 3) = "　X　" Or inputCOM.Substring(I2, 3) = "　X " Or inputCOM.Substring(I2, 3) = " X　" Then
                                                    ReDim Preserve COM(COUNT_INT)
                                                    COM(COUNT_INT) = Trim(inputCOM.Substring(S, I2 - S + 1))
                                                    COUNT_INT = COUNT_INT + 1
                                                    S = I2 + 1
                                                End If
                                                If KAZU - 3 = I2 Then
                                                    ReDim Preserve COM(COUNT_INT)
                                                    COM(COUNT_INT) = Trim(inputCOM.Substring(S, I2 - S + 3))
                                                    COUNT_INT = COUNT_INT + 1
                                                End If
                                            Next

                                        End If

                                        '----------（１）ファイルパスがある場合
                                        If inputPACH <> "" Then
                                            ' Only rows that have a path add a PACH entry, so PACH
                                            ' indices need not line up with song numbers.
                                            ReDim Preserve PACH(COUNT3_INT)
                                            PACH(COUNT3_INT) = inputPACH
                                            COUNT3_INT = COUNT3_INT + 1
                                        End If
                                        曲_INT = 曲_INT + 1
                                        ' Reaching the end of the resource right after a group row
                                        ' also counts as success.
                                        ReadStr = textstr.ReadLine
                                        If IsNothing(ReadStr) Then
                                            Button_NSF作成.Enabled = True
                                            TextBox_コメント.ForeColor = Color.Blue
                                            TextBox_コメント.Text = "[NSF作成]をクリックしてください。"
                                            textstr.Close()
                                            Exit Sub
                                        End If
                                        ' The next row is parsed into the same variables without
                                        ' checking ID, TYPE, VER, DEV or CODE again. Only its
                                        ' version number decides whether it belongs to the group.
                                        SPLITS = ReadStr.Split(vbTab)

                                        Dim input1b As String = SPLITS(0)  '---UID
                                        inputID = SPLITS(1) 'FDSならID 
                                        inputVER = SPLITS(2) 'FDSならVERSION
                                        inputDEV = SPLITS(3) 'FDSならDEVICE
                                        inputCODE = SPLITS(4) 'FDSならGAIDコード （例:.*.）
                                        inputTYPE = SPLITS(5) 'FDS または -
                                        inputMAKER = SPLITS(6) 'メーカー
                                        inputDATE = SPLITS(7) '作成日
                                        inputBGM = SPLITS(8) 'BGM曲数
                                        inputPCM = SPLITS(9) 'PCMの位置
                                        inputEX = SPLITS(10) '拡張音源の種類
                                        inputTITLE = SPLITS(11) 'タイトル
                                        inputVERSION = SPLITS(12) 'バージョン(Rev 1000等)
                                        inputCOM = SPLITS(13) '備考
                                        inputALL100 = SPLITS(14) '全曲数
                                        inputstart = SPLITS(15) '開始No
                                        inputLOAD = SPLITS(16) 'LOADアドレス
                                        inputINIT = SPLITS(17) 'INITアドレス
                                        inputPLAY = SPLITS(18) 'PLAYアドレス
                                        inputSIZE = SPLITS(19) 'SIZEアドレス
                                        inputNTSC = SPLITS(20) 'NTSC
                                        inputCHIP = SPLITS(21) 'CHIP
                                        inputBANK = SPLITS(22) 'BANK
                                        inputADDR = SPLITS(23) 'プレイ時間選択アドレス
                                        inputMAX = SPLITS(24) '最大曲数

                                        inputPACH = SPLITS(25) 'ファイルパス

                                    Else
                                        ' The first row whose number breaks the sequence ends the
                                        ' group. That row is not processed, and scanning stops.
                                        Button_NSF作成.Enabled = True
                                        TextBox_コメント.ForeColor = Color.Blue
                                        TextBox_コメント.Text = "[NSF作成]をクリックしてください。"
                                        textstr.Close()
                                        Exit Sub
                                    End If

                                Loop

                            End If
                        End If
                    End If
                End If
            End If

            ' Rows that fail any filter are skipped.
            ReadStr = textstr.ReadLine
        Loop

        ' This line is reached only when no row matched. The form fields and the arrays keep
        ' whatever they held before, apart from the reset of COM and PACH.
        FDS_TF = False
        textstr.Close()

    End Sub
End Class
