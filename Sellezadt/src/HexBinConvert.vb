''' <summary>
''' Turns a string of lowercase hex digit pairs into a string of characters, inverting every bit
''' along the way. Each pair is split into two digits, and HexToBin gives each digit's four bits.
''' Every bit is flipped, BinToHex turns the result back into a digit, and the new pair is read as
''' one number passed to Chr.
''' </summary>
Public Class HexBinConvert

    ''' <summary>
    ''' 16進数の文字列をバイナリ形式に変換する（戻り値は文字列型）
    ''' </summary>
    ''' <param name="strHex">変換元の16進数の文字列</param>
    ''' <returns>変換後のバイナリ</returns>
    Public Shared Function HexToString(ByVal strHex As String) As String
        Dim strBin As String = ""
        Dim strOneChar As String

        ' Reads two characters per step, so the length must be even; an odd length makes Substring
        ' fail on the last step. Example: "3a" becomes 0011 and 1010, flipped to 1100 and 0101,
        ' giving "c5", which is 197 and goes to Chr(197).
        For i As Integer = 0 To strHex.Length - 1 Step 2
            Dim strTwoChar As String = strHex.Substring(i, 2)
            Dim strOneHex As String = ""

            For j As Integer = 0 To strTwoChar.Length - 1

                strOneChar = HexToBin(strTwoChar.Substring(j, 1)) '2進数に変換して取得

                Dim strReverseNum As String = ""

                ' Flipping all four bits maps digit d to 15 − d, so each pair becomes 255 minus
                ' its value.
                For k As Integer = 0 To strOneChar.Length - 1
                    '2進数を反転した値に変換
                    If CDbl(strOneChar.Substring(k, 1)) = 0 Then
                        strReverseNum = strReverseNum & "1"
                    Else
                        strReverseNum = strReverseNum & "0"
                    End If
                Next

                strOneHex = strOneHex & BinToHex(strReverseNum) '2進数を反転した値を16進数に変換する.

            Next

            ' Chr maps values above 127 through the current ANSI code page, so the character
            ' produced for such values depends on system settings.
            strBin = strBin & Chr(Convert.ToInt32(strOneHex, 16)) '2桁ずつ取得した値をひとつのバイナリにする.
        Next

        Return strBin

    End Function

    ''' <summary>
    ''' 1桁の16進数を2進数に変換（戻り値は文字列型で2進数）
    ''' </summary>
    ''' <param name="Hex">16進文字列（0〜f）</param>
    ''' <returns>2進数の4ケタ</returns>
    ''' <remarks>「a」〜「f」をそれぞれ「1010」〜「1111」に変換してもよいが、
    '''          とりあえず最もわかりやすいスタイルで・・・</remarks>
    Private Shared Function HexToBin(ByVal Hex As String) As String
        ' Matches only "0"–"9" and lowercase "a"–"f". Uppercase digits or any other text match no
        ' case, and the function returns Nothing.
        Select Case Hex
            Case "0"
                Return "0000"
            Case "1"
                Return "0001"
            Case "2"
                Return "0010"
            Case "3"
                Return "0011"
            Case "4"
                Return "0100"
            Case "5"
                Return "0101"
            Case "6"
                Return "0110"
            Case "7"
                Return "0111"
            Case "8"
                Return "1000"
            Case "9"
                Return "1001"
            Case "a"
                Return "1010"
            Case "b"
                Return "1011"
            Case "c"
                Return "1100"
            Case "d"
                Return "1101"
            Case "e"
                Return "1110"
            Case "f"
                Return "1111"
        End Select
    End Function

    ''' <summary>
    ''' 1桁の2進数を16進数に変換（戻り値は文字列型で16進数）
    ''' </summary>
    ''' <param name="Bin">2進数の4ケタ</param>
    ''' <returns>16進数（0〜f）</returns>
    Private Shared Function BinToHex(ByVal Bin As String) As String
        ' The inverse of HexToBin for exactly four characters of '0' and '1', returning a
        ' lowercase digit. Any other string returns Nothing.
        Select Case Bin
            Case "0000"
                Return "0"
            Case "0001"
                Return "1"
            Case "0010"
                Return "2"
            Case "0011"
                Return "3"
            Case "0100"
                Return "4"
            Case "0101"
                Return "5"
            Case "0110"
                Return "6"
            Case "0111"
                Return "7"
            Case "1000"
                Return "8"
            Case "1001"
                Return "9"
            Case "1010"
                Return "a"
            Case "1011"
                Return "b"
            Case "1100"
                Return "c"
            Case "1101"
                Return "d"
            Case "1110"
                Return "e"
            Case "1111"
                Return "f"
        End Select
    End Function

End Class
