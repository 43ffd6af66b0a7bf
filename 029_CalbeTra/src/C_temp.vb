' Writes a string and a line break to a new temporary file and returns its path; an empty string
' leaves the file empty, and nothing here deletes the file.
Imports System.IO

Public Class c_temp
    Public Shared Function writeToTempFile(ByVal str As String) As String

        Dim tFile As String = System.IO.Path.GetTempFileName
        Dim fs As New System.IO.FileStream(tFile, FileMode.Append, FileAccess.Write)
        Dim tWriter As New System.IO.StreamWriter(fs)

        tWriter.BaseStream.Seek(0, SeekOrigin.End)
        If str <> "" Then tWriter.WriteLine(str)

        tWriter.Flush()
        tWriter.Close()
        Return tFile

    End Function
End Class
