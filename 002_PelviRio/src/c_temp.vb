' Writes a string plus a line break into a new, empty temporary file and returns the file's path;
' an empty string leaves the file empty.
Imports System.IO
Public Class c_temp
    Public Shared Function writeToTempFile(ByVal str As String) As String
        Dim tmp As String = Path.GetTempFileName
        Dim fileStr As New FileStream(tmp, FileMode.Append, FileAccess.Write)
        Dim sw As New StreamWriter(fileStr)
        sw.BaseStream.Seek(0, SeekOrigin.End)
        If str <> "" Then
            sw.WriteLine(str)
        End If
        sw.Flush()
        sw.Close()
        Return tmp
    End Function

End Class
