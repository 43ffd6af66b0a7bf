' Creates a fresh temp file, writes the given text plus a line break unless the text is empty, and
' returns the file's path.
Imports System.IO

Public Class c_temp

  Public Shared Function writeToTempFile(pString As String) As String
    Dim TempFile As String = Path.GetTempFileName()
    Dim fs As New FileStream(TempFile, FileMode.Append, FileAccess.Write)
    Dim sw As New StreamWriter(fs)
    sw.BaseStream.Seek(0, SeekOrigin.End)
    If pString <> "" Then
      sw.WriteLine(pString)
    End If
    sw.Flush()
    sw.Close()
    Return TempFile
  End Function
End Class
