''' <summary>
''' Converts between numbers and hexadecimal text, and slices strings by Shift-JIS byte counts. Each
''' numeric GetHexString overload passes the value's BitConverter bytes to the byte-array overload,
''' which writes the most significant byte first, and GetSingleFromHexString reads such text back
''' into a Single. LenB, MidB, LeftB and RightB encode to Shift-JIS, count or cut bytes, and decode
''' the result. LeftB is built on the three-argument MidB.
''' </summary>
Module modConvert

    '/* 名前 */GetSingleFromHexString
    '/* 機能 */ 16進数文字列からSingleに変換する
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*----------------------------------------------------------------------*/
    Function GetSingleFromHexString(ByVal str As String) As Single
        Dim temp As Single
        ' The text is parsed as a hex Long, its eight bytes are taken, and the first four are
        ' reinterpreted as a Single, so only the low 32 bits count on little-endian machines:
        ' "3F800000" gives 1.0, the reverse of GetHexString(1.0F).
        temp = BitConverter.ToSingle(BitConverter.GetBytes(CLng("&H" & str)), 0)
        Return temp
    End Function

    '/* 名前 */
    '/* 機能 */ 16進数文字列を返す
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Function GetHexString(ByVal val As Single) As String

        Return GetHexString(BitConverter.GetBytes(val))
    End Function

    '/* 名前 */
    '/* 機能 */ 16進数文字列を返す
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Function GetHexString(ByVal val As Double) As String

        Return GetHexString(BitConverter.GetBytes(val))
    End Function

    '/* 名前 */
    '/* 機能 */ 16進数文字列を返す
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Function GetHexString(ByVal val As Short) As String

        Return GetHexString(BitConverter.GetBytes(val))
    End Function

    '/* 名前 */
    '/* 機能 */ 16進数文字列を返す
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Function GetHexString(ByVal val As Integer) As String

        Return GetHexString(BitConverter.GetBytes(val))
    End Function

    '/* 名前 */
    '/* 機能 */ 16進数文字列を返す
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Function GetHexString(ByVal val As Long) As String

        Return GetHexString(BitConverter.GetBytes(val))
    End Function

    '/* 名前 */
    '/* 機能 */ 16進数文字列を返す
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Function GetHexString(ByVal val() As Byte) As String
        Dim Index As Short
        Dim str As String = ""
        ' Each byte is put in front of the text built so far, so the array is written in reverse:
        ' Integer 1 has bytes 01 00 00 00 and gives "00000001", and an empty array gives an empty
        ' string.
        For Index = 0 To val.Length - 1
            str = val(Index).ToString("X2") + str
        Next
        Return str
    End Function

    '/* 名前 */
    '/* 機能 */ 機能
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Function GetByteString(ByVal val As String) As Byte()
        Dim Index As Short
        ' Odd-length text gets a leading zero so it splits into whole pairs: "ABC" becomes "0ABC"
        ' and yields {&H0A, &HBC}. Pairs are read left to right, the opposite byte order to
        ' GetHexString, and an empty string gives an empty array.
        If val.Length Mod 2 Then
            val = "0" + val
        End If
        Dim bytes(val.Length / 2 - 1) As Byte
        For Index = 0 To val.Length / 2 - 1
            bytes(Index) = CByte("&h" & val.Substring((Index * 2), 2))
        Next
        Return bytes
    End Function

    '/* 名前 */LenB
    '/* 機能 */
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Function LenB(ByVal str As String) As Integer
        ' Counts bytes, not characters: each half-width character takes one byte and each
        ' full-width character two, so two ASCII letters plus one full-width letter give 4.
        Return System.Text.Encoding.GetEncoding("Shift-JIS").GetByteCount(str)
    End Function

    '/* 名前 */MidB
    '/* 機能 */
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Function MidB(ByVal str As String, ByVal start As Integer) As String
        Dim ts As System.Text.Encoding
        ts = System.Text.Encoding.GetEncoding("Shift-JIS")
        Dim bytes() As Byte = ts.GetBytes(str)
        ' The start is a 1-based byte position, and all bytes from there to the end are returned:
        ' "ABCDE" with start 2 gives "BCDE". Because positions are in bytes, a start may fall
        ' inside a two-byte character.
        Return ts.GetString(bytes, start - 1, bytes.Length - start + 1)
    End Function

    '/* 名前 */MidB
    '/* 機能 */
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Function MidB(ByVal str As String, ByVal start As Integer, ByVal size As Integer) As String
        Dim ts As System.Text.Encoding
        ts = System.Text.Encoding.GetEncoding("Shift-JIS")
        Dim bytes() As Byte = ts.GetBytes(str)
        ' A size reaching past the end is cut back to the rest from start: "ABCDE", start 2,
        ' size 10 gives "BCDE", and start 4, size 3 gives "DE".
        If bytes.Length - start + 1 < size Then size = bytes.Length - start + 1
        ' As in the two-argument form, start is a 1-based byte position, so start 1 reads from the
        ' first byte.
        Return ts.GetString(bytes, start - 1, size)
    End Function

    '/* 名前 */LeftB
    '/* 機能 */
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Function LeftB(ByVal str As String, ByVal size As Integer) As String
        ' The length is clamped by MidB, so LeftB("ABC", 5) returns "ABC".
        Return MidB(str, 1, size)
    End Function

    '/* 名前 */RightB
    '/* 機能 */
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Function RightB(ByVal str As String, ByVal size As Integer) As String
        Dim ts As System.Text.Encoding
        ts = System.Text.Encoding.GetEncoding("Shift-JIS")
        Dim bytes() As Byte = ts.GetBytes(str)
        ' Takes the last size bytes: "ABCDE" with 2 gives "DE". Unlike LeftB there is no clamp, so
        ' a size above the byte count gives a negative index and GetString throws.
        Return ts.GetString(bytes, bytes.Length - size, size)
    End Function

End Module
