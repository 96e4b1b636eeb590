''' <summary>
''' Routines that both NSF builders, Form1 and 一括作成, run on the database columns: the CRC that
''' identifies an image, hex fields, and the commands and patches that assemble the NSF data.
''' </summary>
Public Module NSF共通

    ''' <summary>
    ''' Commands (C/X pieces) and patches of Form1's last lookup, in the order they are run.
    ''' </summary>
    Public COM() As String
    Public PACH() As String

    Private CRC_TABLE() As UInteger

    ''' <summary>
    ''' CRC-32 (reflected, polynomial EDB88320, as zip uses) of data(first) through data(last), last
    ''' included, as 8 upper-case hex digits.
    ''' </summary>
    Public Function CRC計算(data() As Byte, first As Integer, last As Integer) As String
        If CRC_TABLE Is Nothing Then
            Dim table(255) As UInteger
            For n As Integer = 0 To 255
                Dim c As UInteger = CUInt(n)
                For k As Integer = 0 To 7
                    If (c And 1UI) <> 0 Then
                        c = &HEDB88320UI Xor (c >> 1)
                    Else
                        c >>= 1
                    End If
                Next
                table(n) = c
            Next
            CRC_TABLE = table
        End If

        Dim crc As UInteger = &HFFFFFFFFUI
        For i As Integer = first To last
            crc = CRC_TABLE(CInt((crc Xor data(i)) And &HFFUI)) Xor (crc >> 8)
        Next
        Return (crc Xor &HFFFFFFFFUI).ToString("X8")
    End Function

    ''' <summary>
    ''' The hex number in text.Substring(start, length): ("F020", 2, 2) gives &amp;H20.
    ''' </summary>
    Public Function ST2_INT1(text As String, start As Integer, length As Integer) As Integer
        Return Convert.ToInt32(text.Substring(start, length), 16)
    End Function

    ''' <summary>
    ''' Runs one piece of a command column. "C s,d,n" copies n bytes from prg(s) to data(d), "X s,d,n"
    ''' does the same from chr; the numbers are hex. Any other piece, empty or Nothing included, does
    ''' nothing.
    ''' </summary>
    Public Sub コマンド実行(command As String, data() As Byte, prg() As Byte, chr() As Byte)
        If command = "" Then Exit Sub

        Dim source() As Byte
        If command.StartsWith("C") Then
            source = prg
        ElseIf command.StartsWith("X") Then
            source = chr
        Else
            Exit Sub
        End If

        Dim 値() As String = command.Substring(1).Split(","c)
        Array.Copy(source, Convert.ToInt32(Trim(値(0)), 16), data, Convert.ToInt32(Trim(値(1)), 16), Convert.ToInt32(Trim(値(2)), 16))
    End Sub

    ''' <summary>
    ''' Runs one patch "SSSS-EEEE[hh hh ...]": the bracketed hex bytes go to data(SSSS) through
    ''' data(EEEE).
    ''' </summary>
    Public Sub パッチ実行(patch As String, data() As Byte)
        Dim 範囲() As String = patch.Substring(0, patch.IndexOf("["c)).Split("-"c)
        Dim 開始 As Integer = Convert.ToInt32(範囲(0), 16)
        Dim 終了 As Integer = Convert.ToInt32(範囲(1), 16)
        Dim 中身 As String = patch.Substring(patch.IndexOf("["c) + 1).TrimEnd("]"c)
        Dim バイト() As String = 中身.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

        For i As Integer = 0 To 終了 - 開始
            data(開始 + i) = Convert.ToByte(バイト(i), 16)
        Next
    End Sub

End Module
