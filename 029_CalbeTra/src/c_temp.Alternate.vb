Public Class c_temp
   Public Shared Function writeToTempFile(ByVal str As String) As String
      ' --- Create temp file
      Dim tempFile As String = System.IO.Path.GetTempFileName

      ' GetTempFileName has already created the empty file. Append opens it where CreateNew would
      ' throw, and the seek to the end changes nothing.
      Dim objStream As System.IO.FileStream = New System.IO.FileStream(tempFile, System.IO.FileMode.Append, System.IO.FileAccess.Write)
      ' --- FileMode.CreateNew ist nicht der richtige Modus, denn dort wird nur wirklich
      '     nur eine neue Datei angelegt. Wenn sie schon existiert, gibt es einen Fehler.
      '     Hat man schon zuvor GetTempFileName() aufgerufen, haben wir schon einen Fehler.
      '     FileMode.CreateNew ist also eher für die Inverse Logik, dass etwas falsch war, wenn
      '     es schon existiert.
      Dim objStreamWriter As System.IO.StreamWriter = New System.IO.StreamWriter(objStream)

      objStreamWriter.BaseStream.Seek(0, System.IO.SeekOrigin.End)
      ' Nothing compares equal to "" in VB, so null or empty input leaves an empty file. WriteLine
      ' adds a trailing line break.
      If str <> "" Then objStreamWriter.WriteLine(str)
      objStreamWriter.Flush()
      objStreamWriter.Close()

      ' --- Return result
      Return tempFile
   End Function
End Class
