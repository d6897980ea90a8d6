Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

''' <summary>
''' Encrypts and decrypts whole files with Rijndael, building both the key and the IV from one text
''' key through ResizeBytesArray, so Encryption and Decryption make matching transforms from the
''' same string. Encryption reads the source into memory and writes the cipher text to
''' outFolderPath\FileName. Decryption streams the cipher text back through a CryptoStream into a
''' file of the given name. Errors never reach callers: both methods set MainForm.CopyErrorFlag, and
''' only Encryption shows a message. A path of "Nothing" skips all work.
''' </summary>
Public Class Crypto

    '----------------------------------------------------------------------------------------
    '関数名：Encryption
    '概  要：指定されたファイルの暗号化を行う
    '引  数：暗号化ファイルパス、出力フォルダパス、出力ファイル名、暗号化キー（任意）
    '戻り値：なし
    '----------------------------------------------------------------------------------------
    Public Shared Sub Encryption(ByVal encFilePath As String, ByVal outFolderPath As String,
             ByVal FileName As String, ByVal key As String, Optional ByVal CursorChange As Boolean = True)

        ' "Nothing" is the text marker for no file, so the call does nothing and leaves the error
        ' flag alone.
        If encFilePath <> "Nothing" Then

            '暗号化パスを分解する(引数に「,true」が入る場合があるため)
            Dim i As Integer = encFilePath.LastIndexOf(",true")

            ' The cut is at the last ",true", so "C:\img\a.png,true" becomes "C:\img\a.png". A
            ' path without that suffix is used as it is.
            If i > -1 Then
                encFilePath = encFilePath.Remove(i)
            End If

            Try
                'FileStreamオブジェクトを作成する
                Dim fs As New System.IO.FileStream(encFilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                'ファイルの内容をすべて読み込む
                Dim bytes As Byte()
                ' An empty file gives an upper bound of -1, which makes a zero-length array.
                ReDim bytes(CInt(fs.Length - 1))
                fs.Read(bytes, 0, bytes.Length)
                'Streamを閉じる
                fs.Close()

                'AES暗号化のインスタンスを作成
                Dim aes As New RijndaelManaged()
                Dim bsKey As Byte() = System.Text.Encoding.UTF8.GetBytes(key)

                ' Both target lengths are the algorithm's defaults, and both are shaped from the
                ' same key bytes. Decryption must repeat these exact steps to read the output.
                aes.Key = ResizeBytesArray(bsKey, aes.Key.Length)
                aes.IV = ResizeBytesArray(bsKey, aes.IV.Length)

                'ファイルを暗号化して書き込むためのFileStreamを作成する
                Dim outStream As New System.IO.FileStream(outFolderPath + "\" + FileName,
                    System.IO.FileMode.Create, System.IO.FileAccess.Write)
                '暗号化してStreamに書き込む（アウトストリームに上書きしている）
                Dim encryptor As System.Security.Cryptography.ICryptoTransform = aes.CreateEncryptor()
                Dim cs As New System.Security.Cryptography.CryptoStream(outStream, encryptor, System.Security.Cryptography.CryptoStreamMode.Write)
                cs.Write(bytes, 0, bytes.Length)
                ' Closing the CryptoStream first writes the final padded block. Closing only
                ' outStream would leave the file short.
                cs.Close()
                outStream.Close()
            Catch ex As Exception
                ' Any failure, not only a missing file, lands here and shows the same message. The
                ' normal arrow cursor is shown while the box is up.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                MessageBox.Show("指定ファイルが存在しません" & vbCrLf & "ファイルパス：" & encFilePath, "暗号化エラー",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                'CursorChange判定をtrue→処理が全て終了した時カーソルを戻す
                'false→暗号化途中（複数暗号化するプロジェクトファイル等）の時カーソルを戻さない
                If CursorChange = True Then
                    ' Puts the wait cursor back so a caller encrypting several files keeps showing
                    ' it after the message.
                    Windows.Forms.Cursor.Current = Cursors.WaitCursor
                End If
                ' Callers check this flag after a run instead of catching exceptions.
                MainForm.CopyErrorFlag = True
            End Try
        End If
    End Sub

    '----------------------------------------------------------------------------------------
    '関数名：Decryption
    ' 概 要：指定されたファイルの復号化を行う
    ' 引 数：暗号化ファイルパス、出力フォルダパス、出力ファイル名、暗号化キー（任意）
    ' 戻り値：なし
    '------------------------------------------------------------------------------------------
    Public Shared Sub Decryption(ByVal decFilePath As String, ByVal outFolderPath As String,
                                 ByVal FileName As String, ByVal key As String)

        If decFilePath <> "Nothing" Then

            Try
                'AES暗号化のインスタンスを作成
                Dim aes As New RijndaelManaged()
                Dim bsKey As Byte() = System.Text.Encoding.UTF8.GetBytes(key)

                ' This is the same derivation as in Encryption, so a file decrypts only with the
                ' key string it was encrypted with.
                aes.Key = ResizeBytesArray(bsKey, aes.Key.Length)
                aes.IV = ResizeBytesArray(bsKey, aes.IV.Length)

                '暗号化されたファイルを読み込むためのFileStreamを作成する
                Using inFs As New System.IO.FileStream(decFilePath, System.IO.FileMode.Open,
                                                         System.IO.FileAccess.Read)
                    '復号化して読み込むためのStreamを作成する
                    Dim decryptor As System.Security.Cryptography.ICryptoTransform = aes.CreateDecryptor()
                    Using cs As New System.Security.Cryptography.CryptoStream(inFs, decryptor,
                                                                                System.Security.Cryptography.CryptoStreamMode.Read)

                        '復号化したファイルを書き込むためのFileStreamを作成する
                        Using outStream As New System.IO.FileStream(outFolderPath + "\" + FileName,
                                System.IO.FileMode.Create, System.IO.FileAccess.Write)

                            'ファイルの内容を読み込む
                            Dim bytes(255) As Byte
                            Dim len As Integer
                            ' Reads through the CryptoStream 256 bytes at a time. A Read that
                            ' returns 0 marks the end, after the decryptor has removed the
                            ' padding.
                            Do
                                len = cs.Read(bytes, 0, bytes.Length)
                                If len > 0 Then
                                    outStream.Write(bytes, 0, len)
                                End If
                            Loop While len > 0

                        End Using
                    End Using
                End Using
            Catch ex As Exception
                ' Failures are silent here: only the flag is set, and the caller decides what to
                ' report.
                MainForm.CopyErrorFlag = True
            End Try
        End If
    End Sub

    '----------------------------------------------------------------------------------------
    '関数名：ResizeBytesArray
    ' 概要 ：指定されたバイト配列のサイズをnewSizeに変更して返す
    ' 引数 ：Byte(), Integer 
    ' 戻り値：Byte()
    '----------------------------------------------------------------------------------------
    Private Shared Function ResizeBytesArray(ByVal bytes As Byte(), ByVal newSize As Integer) As Byte()

        ' Every element starts at 0, which is what pads a short input.
        Dim newBytes(newSize - 1) As Byte
        ' A short input is copied and zero-padded. With a 3-byte key and newSize 16, bytes 0 to 2
        ' are copied and 3 to 15 stay 0.
        If bytes.Length <= newSize Then
            Dim i As Integer
            '長さが足りるときは先頭からそのまま写すだけでいい
            For i = 0 To bytes.Length - 1
                newBytes(i) = bytes(i)
            Next i
            'それ以降は初期値の0のままなので何もしない
        Else
            '循環的にXORしていく
            Dim j As Integer = 0
            Dim i As Integer
            For i = 0 To bytes.Length - 1
                ' A long input wraps around and is XORed in. With 20 bytes and newSize 16, input
                ' bytes 16 to 19 are XORed into positions 0 to 3.
                newBytes(j) = newBytes(j) Xor bytes(i)
                j += 1
                If j >= newBytes.Length Then
                    j = 0
                End If
            Next i
        End If

        Return newBytes
    End Function
End Class
