' Computes a file's MD5 checksum as lowercase hexadecimal text, which the copy routines record in
' the log and use as their success signal.
Imports System.IO
Imports System.Security.Cryptography


Module modMD5

    '参考文献
    ' http://www.atmarkit.co.jp/fdotnet/securitytips/075md5sum/md5sum.html

    Private Function getMd5Hash_stream(input As Stream) As String

        Dim hash As Byte()

        '計算する
        Using md5 As New MD5CryptoServiceProvider
            hash = md5.ComputeHash(input)
        End Using

        'byte配列を16進数[0-9a-f]の文字列に変換
        Dim strBuf As New System.Text.StringBuilder()
        For i As Integer = 0 To hash.Length - 1
            ' Each byte becomes two lowercase hex digits, e.g. 10 gives "0a", so the 16-byte
            ' digest yields 32 characters.
            strBuf.Append(hash(i).ToString("X2").ToLower())
        Next

        getMd5Hash_stream = strBuf.ToString()

    End Function

    Public Function getMd5Hash_File(target As String) As String
        Using myStream As Stream = File.OpenRead(target)
            getMd5Hash_File = getMd5Hash_stream(myStream)
        End Using
    End Function

End Module
