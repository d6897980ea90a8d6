''' <summary>
''' Decodes a string of hex digit pairs into characters, inverting every bit of each byte.
''' HexToString reads two digits at a time and expands each digit to four bits with HexToBin. It
''' then flips each bit, rebuilds the digit with BinToHex and turns the resulting byte into one
''' character.
''' </summary>
Public Class HexBinConvert
    Public Shared Function HexToString(ByVal strHex As String) As String
        Dim i As Integer
        Dim r As String = ""
        ' Step 2 takes one byte per pass. An empty input returns an empty string, and an odd
        ' length makes the final Substring(i, 2) throw.
        For i = 0 To strHex.Length - 1 Step 2
            Dim strh As String = strHex.Substring(i, 2)
            Dim s As String = ""
            For j As Integer = 0 To 1
                Dim b2 As String = HexToBin(strh.Substring(j, 1))
                Dim strbin As String = ""
                For k As Integer = 0 To 3
                    ' Flipping each bit turns a digit d into 15 minus d, so the byte becomes 255
                    ' minus its value. For example, "bd" becomes "42", which is 66, the character
                    ' B.
                    If CDbl(b2.Substring(k, 1)) = 0 Then
                        strbin &= "1"
                    Else
                        strbin &= "0"
                    End If
                Next
                s &= BinToHex(strbin)
            Next
            ' Chr maps values above 127 through the current ANSI code page, so those characters
            ' depend on the system settings.
            r &= Chr(Convert.ToInt32(s, 16))
        Next
        Return r
    End Function

    'hex 2 bin
    Private Shared Function HexToBin(ByVal Hex As String) As String
        ' Only lower-case digits match. Any other character returns Nothing, and the caller's
        ' Substring on that result then throws.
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

    'bin 2 hex
    Private Shared Function BinToHex(ByVal Bin As String) As String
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
