Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

''' <summary>
''' Encrypts a plain file from MainForm.TempFolderPath into MainForm.LocalAppFolderPath under the
''' same name, and decrypts a file from a given folder back into TempFolderPath. Both directions
''' build the Rijndael Key and IV from the UTF-8 bytes of the same key string through
''' ResizeBytesArray, so a file only decrypts with the string it was encrypted with. Callers must
''' read or delete the plain copy in TempFolderPath themselves.
''' </summary>
Public Class Crypto

    Public Shared Sub Encryption(ByVal fileName As String, ByVal key As String)

        'バイト型の配列用意
        Dim plainBytes() As Byte

        '変数fsとtsdeclare
        Dim fs As System.IO.FileStream
        Dim ts As System.Security.Cryptography.CryptoStream

        '読み込み変数
        fs = New FileStream(MainForm.TempFolderPath & "\" & fileName, FileMode.Open, FileAccess.Read)
        ' The whole source file is held in memory before the encrypted copy is written.
        ReDim plainBytes(fs.Length - 1)
        fs.Read(plainBytes, 0, plainBytes.Length)
        fs.Close()

        'RijndeaelManagedオブジェクト作成
        Dim rijndael As New RijndaelManaged()
        Dim tmpKeyBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(key)

        '結局どういうことなの
        rijndael.Key() = ResizeBytesArray(tmpKeyBytes, rijndael.KeySize \ 8)
        ' The IV is folded from the same key bytes to the block size (16 bytes for the default
        ' 128-bit block), so Encryption and Decryption derive identical values.
        rijndael.IV() = ResizeBytesArray(tmpKeyBytes, rijndael.BlockSize \ 8)

        '書き込み変数
        fs = New FileStream(MainForm.LocalAppFolderPath & "\" & fileName, FileMode.Create, FileAccess.Write)

        Dim encryptor As System.Security.Cryptography.ICryptoTransform = rijndael.CreateEncryptor()

        ts = New CryptoStream(fs, encryptor, CryptoStreamMode.Write)

        ts.Write(plainBytes, 0, plainBytes.Length)
        ' Closing the CryptoStream writes the final padded block, so it must come before fs.Close.
        ts.Close()
        fs.Close()

    End Sub

    Public Shared Sub Decryption(ByVal decFolderPath As String, ByVal fileName As String, ByVal key As String)

        'バイト型の配列用意
        Dim plainBytes() As Byte

        Dim rijndael As New RijndaelManaged()
        Dim tmpKeyBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(key)

        '結局どういうことなの
        rijndael.Key() = ResizeBytesArray(tmpKeyBytes, rijndael.KeySize \ 8)
        rijndael.IV() = ResizeBytesArray(tmpKeyBytes, rijndael.BlockSize \ 8)

        '読み込むファイルを作成し、CryptoStreamのオブジェクトを作成
        Using fs As FileStream = New FileStream(decFolderPath & "\" & fileName, FileMode.Open, FileAccess.Read)

            Dim tf As ICryptoTransform = rijndael.CreateDecryptor

            Using cs As CryptoStream = New CryptoStream(fs, tf, CryptoStreamMode.Read)

                '書き込むファイルを作成
                Using fsout As FileStream = New FileStream(MainForm.TempFolderPath & "\" & fileName, FileMode.Create, FileAccess.Write)

                    Dim readLen As Integer

                    ReDim plainBytes(255)

                    Do

                        ' A read may return fewer than 256 bytes, so only readLen bytes are
                        ' written; 0 ends the loop.
                        readLen = cs.Read(plainBytes, 0, plainBytes.Length)

                        If readLen > 0 Then
                            fsout.Write(plainBytes, 0, readLen)
                        End If

                    Loop While readLen > 0

                End Using
            End Using
        End Using

    End Sub

    Private Shared Function ResizeBytesArray(ByVal bytes() As Byte, ByVal newSize As Integer) As Byte()
        'newSizeのバイト配列を作成する
        Dim newBytes As Byte() = New Byte(newSize - 1) {}

        'もし、newSize以上の長さである時
        '長い部分を繰り返しnewBytesにXORする
        Dim i, j, r As Integer
        ' A key no longer than newSize is copied to the front, and the remaining bytes stay zero.
        If bytes.Length <= newSize Then
            '新しい配列にコピー
            For i = 0 To bytes.Length - 1
                newBytes(i) = bytes(i)
            Next i
        Else
            r = 0
            'XORする
            For j = 0 To bytes.Length - 1
                ' Longer keys wrap around: with 20 bytes and newSize 16, bytes 16 to 19 are XORed
                ' into positions 0 to 3.
                newBytes(r) = _
                    newBytes(r) Xor bytes(j)
                r = r + 1
                If r >= newBytes.Length Then
                    r = 0
                End If
            Next j
        End If

        Return newBytes
    End Function
End Class
