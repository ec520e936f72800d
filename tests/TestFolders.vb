Imports System.Drawing
Imports System.IO

''' <summary>
''' Temporary folders, images and checksums for the tests. Each test makes its own folder.
''' </summary>
Friend Module TestFolders

    Friend Function NewFolder() As String
        Dim strPath As String = Path.Combine(Path.GetTempPath(), "numren-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strPath)
        Return strPath
    End Function

    ''' <summary>Writes a plain image of the given size; the format follows the extension.</summary>
    Friend Sub MakeImage(strFile As String, intWidth As Integer, intHeight As Integer)
        Directory.CreateDirectory(Path.GetDirectoryName(strFile))
        Using myBitmap As New Bitmap(intWidth, intHeight)
            Using g As Graphics = Graphics.FromImage(myBitmap)
                g.Clear(Color.SteelBlue)
            End Using
            If UCase(Path.GetExtension(strFile)) = ".PNG" Then
                myBitmap.Save(strFile, Imaging.ImageFormat.Png)
            Else
                myBitmap.Save(strFile, Imaging.ImageFormat.Jpeg)
            End If
        End Using
    End Sub

    Friend Sub MakeText(strFile As String, strText As String)
        Directory.CreateDirectory(Path.GetDirectoryName(strFile))
        File.WriteAllText(strFile, strText)
    End Sub

    ''' <summary>The names of the files directly in a folder, sorted.</summary>
    Friend Function NamesIn(strFolder As String) As String()
        Dim myNames = Directory.GetFiles(strFolder).Select(Function(f) Path.GetFileName(f)).ToArray()
        Array.Sort(myNames, StringComparer.Ordinal)
        Return myNames
    End Function

    Friend Function Md5Of(strFile As String) As String
        Using md5 = Security.Cryptography.MD5.Create(), myStream = File.OpenRead(strFile)
            Return BitConverter.ToString(md5.ComputeHash(myStream)).Replace("-", "").ToLower()
        End Using
    End Function

End Module
