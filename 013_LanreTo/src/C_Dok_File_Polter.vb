' Keeps the documents attached to POLTER records, either as blobs in POLTER_DOKUMENTE or as files
' below PathDokInFilesystem, with an optional subfolder taken from ACL.VERZEICHNIS through
' HAB_KOPF. SavePolter and ConvertFile both name files as NAME_NUMMER_GUID_original. In filesystem
' mode they store only that name in DOKUMENT, and FileNamePOLTER later rebuilds the full path from
' it. DeleteDocument removes the file before the row, and ConvertFile writes each file before
' clearing its blob.
Imports LanviVo
Imports CalbeTra
Imports DorlaVex

Public Class C_Dok_File_Polter
    Inherits C_Dok_File

    Sub New()
        ' The DOK_IN_FILESYSTEM_POLTER option is expanded once here. The methods below trim it and
        ' strip a trailing backslash again before use.
        PathDokInFilesystem = c_format.PathEnviroVariables(C_Optionen.GetText("DOK_IN_FILESYSTEM_POLTER"))
    End Sub

    Overrides Sub ConvertFile(ByRef meform As Form)

        If Not IsFileSystem Then
            C_MssgBox.Meldung("FE-GL-49{" & ColString("2608") & "}", ucMssgBoxTyp.FehlerOK, "", "")
            Exit Sub
        End If

        ' Only the main folder is checked here; the VERZEICHNIS subfolders are created per row
        ' inside the loop.
        If Not CheckAllPath() Then
            Exit Sub
        End If

        Dim strMainPath As String = c_format.PathEnviroVariables(PathDokInFilesystem).Trim
        If Right(strMainPath, 1) = "\" Then strMainPath = Mid(strMainPath, 1, Len(strMainPath) - 1)

        ' The inner joins skip any document whose POLTER, HAB_KOPF or ACL record is missing, so
        ' such blobs are never exported.
        Dim dt As DataTable = C_Data.Table("SELECT POLTER_DOKUMENTE.ID, POLTER_DOKUMENTE.DOKUMENT FILENAME, " _
                                           & "ACL.VERZEICHNIS, POLTER.NUMMER, POLTER.GUID, HAB_KOPF.NAME  " _
                                           & "FROM POLTER_DOKUMENTE  " _
                                           & "INNER JOIN POLTER ON POLTER.ID = POLTER_DOKUMENTE.ID_POLTER  " _
                                           & "INNER JOIN HAB_KOPF ON HAB_KOPF.ID = POLTER.ID_HAB_KOPF  " _
                                           & "INNER JOIN ACL On ACL.ID = HAB_KOPF.ID_ACL  " _
                                           & "WHERE POLTER_DOKUMENTE.DOKUMENT_FILE IS NOT NULL")

        'Keine Daten zum Export?
        If dt.Rows.Count = 0 Then
            C_MssgBox.ucMssgBox("Keine datei für export.$", ucMssgBoxTyp.InformationOK, "", "")
        End If

        ' The wait form opens on the first row and closes after the last row or on any abort.
        For i As Integer = 0 To dt.Rows.Count - 1

            If i = 0 Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(meform, GetType(ValvaLia.WaitForm), True, True, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption(ColString("311"))
            End If

            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(ColString("2609") & ":      " & i + 1 & "/" & dt.Rows.Count)

            ' An empty VERZEICHNIS places the file directly in the main folder.
            Dim strSubPath As String = strMainPath
            If dt.Rows(i).Item("VERZEICHNIS").ToString <> "" Then
                ' When the subfolder cannot be made, the export stops and the row keeps its blob.
                If CheckPath(strMainPath & "\" & dt.Rows(i).Item("VERZEICHNIS").ToString) Then
                    strSubPath += "\" & dt.Rows(i).Item("VERZEICHNIS").ToString
                Else
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                    Exit Sub
                End If
            End If

            ' For example, NAME "H1", NUMMER "7" and GUID "abc" give the prefix "H1_7_abc".
            Dim strPre As String = dt.Rows(i).Item("NAME").ToString & "_" & dt.Rows(i).Item("NUMMER").ToString & "_" & dt.Rows(i).Item("GUID").ToString
            Dim strPath As String = dt.Rows(i).Item("FILENAME")
            ' A FILENAME that already starts with the prefix keeps its name, so names made by
            ' SavePolter are not prefixed twice; "plan.pdf" becomes "H1_7_abc_plan.pdf".
            If Mid(dt.Rows(i).Item("FILENAME").ToString, 1, Len(strPre)) = strPre Then
                strSubPath &= "\" & dt.Rows(i).Item("FILENAME")
            Else
                strPath = strPre & "_" & dt.Rows(i).Item("FILENAME").ToString
                strSubPath &= "\" & strPath
            End If

            Try
                Dim _dt As DataTable = C_Data.Table("SELECT DOKUMENT_FILE FROM POLTER_DOKUMENTE WHERE ID = " & dt.Rows(i).Item("ID"))
                Dim MyFile As Byte() = DirectCast(_dt.Rows(0)(0), Byte())
                Dim MyData As New System.IO.FileStream(strSubPath, System.IO.FileMode.Create)
                MyData.Write(MyFile, 0, MyFile.Length)
                MyData.Close()
                ' DOKUMENT is rewritten to the prefixed name so that FileNamePOLTER can find the
                ' exported file. The blob is cleared only after the write succeeded.
                C_Data.ExecuteSQL("UPDATE POLTER_DOKUMENTE SET DOKUMENT_FILE = NULL, DOKUMENT = @DOKUMENT WHERE ID = " & dt.Rows(i).Item("ID"),
                                  C_Data.ParBindNVarCh("DOKUMENT", 1000, strPath))

            Catch ex As Exception
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.FehlerOK, "", "")
                Exit Sub
            End Try

            If i = dt.Rows.Count - 1 Then
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            End If
        Next

        dt = Nothing

    End Sub

    ''' <summary>
    ''' Every Exit Function returns the Boolean default False; database mode returns True without
    ''' checks.
    ''' </summary>
    Public Function CheckAllPath() As Boolean

        If IsFileSystem Then

            'Dokument Vollpfad aufbauen und prüfen ob PFad vorhanden
            Dim strMainPath As String = c_format.PathEnviroVariables(PathDokInFilesystem).Trim
            If Right(strMainPath, 1) = "\" Then strMainPath = Mid(strMainPath, 1, Len(strMainPath) - 1)

            Dim strInvalidChars = New String(System.IO.Path.GetInvalidPathChars)

            ' Enthält der Pfad ungültige Zeichen?
            If strMainPath.Intersect(strInvalidChars).Any() Then
                C_MssgBox.Meldung("FE-GL-25 {" & strMainPath & "}{" & ColString("2608") & "}", ucMssgBoxTyp.FehlerOK, "", "")
                Exit Function
            End If

            'Prüft kompletten Pfad und erstellt den Fehlenden Pfad
            If Not CheckPath(strMainPath) Then
                Exit Function
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' In filesystem mode Nothing is returned both for an empty stored name and for a missing file.
    ''' </summary>
    Public Function GetDocumentByte(ByVal ID As Integer) As Byte()

        If Not IsFileSystem Then
            Return C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM POLTER_DOKUMENTE WHERE ID = " & ID)

        Else
            Dim strDatei As String = FileNamePOLTER(ID)
            If strDatei <> "" Then
                If System.IO.File.Exists(strDatei) Then
                    Return System.IO.File.ReadAllBytes(strDatei)
                End If
            End If
            Return Nothing

        End If
    End Function

    ''' <summary>
    ''' Row 0 is read without a count check, so the document and its POLTER, HAB_KOPF and ACL chain
    ''' must exist. An empty DOKUMENT yields "".
    ''' </summary>
    Private Function FileNamePOLTER(ByVal ID As Integer) As String
        Dim strFileName As String

        Dim dt As DataTable = C_Data.Table("SELECT POLTER_DOKUMENTE.DOKUMENT, ACL.VERZEICHNIS" _
                                               & " FROM POLTER_DOKUMENTE " _
                                               & " INNER JOIN POLTER ON POLTER.ID = POLTER_DOKUMENTE.ID_POLTER " _
                                               & " INNER JOIN HAB_KOPF ON HAB_KOPF.ID = POLTER.ID_HAB_KOPF " _
                                               & " INNER JOIN ACL On ACL.ID = HAB_KOPF.ID_ACL " _
                                               & " WHERE POLTER_DOKUMENTE.ID = " & ID)

        If dt.Rows(0).Item("DOKUMENT").ToString <> "" Then
            Dim strResult As String = c_format.PathEnviroVariables(PathDokInFilesystem).Trim
            If Right(strResult, 1) = "\" Then strResult = Mid(strResult, 1, Len(strResult) - 1)
            ' For example, main "D:\Pol", VERZEICHNIS "A" and DOKUMENT "H1_7_abc_plan.pdf" give
            ' "D:\Pol\A\H1_7_abc_plan.pdf"; an empty VERZEICHNIS drops the "\A".
            strFileName = strResult & IIf(dt.Rows(0).Item("VERZEICHNIS").ToString = "", "", "\" & dt.Rows(0).Item("VERZEICHNIS").ToString) _
                    & "\" & dt.Rows(0).Item("DOKUMENT").ToString
        Else
            strFileName = ""
        End If
        dt = Nothing

        Return strFileName

    End Function


    ''' <summary>
    ''' Returns True only when the row delete committed. If the file delete fails, the method
    ''' returns False before the database is touched.
    ''' </summary>
    Public Function DeleteDocument(ByVal ID As Integer) As Boolean

        Dim IsOK As Boolean = False

        If IsFileSystem Then
            'Filesystem

            Dim strFilename As String = FileNamePOLTER(ID)
            If System.IO.File.Exists(strFilename) Then
                Try
                    System.IO.File.Delete(strFilename)
                Catch ex As Exception
                    C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.FehlerOK, "", "")
                    Exit Function
                End Try
            End If
        End If

        ' The row delete runs in its own transaction, and on any error it is rolled back.
        C_Data.BeginTransaction()
        Try
            C_Data.ExecuteSQL("DELETE FROM POLTER_DOKUMENTE WHERE POLTER_DOKUMENTE.ID = " & ID)
            C_Data.Commit()
            IsOK = True
        Catch ex As Exception
            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.FehlerOK, "", "")
            C_Data.Rollback()
        End Try

        Return IsOK

    End Function


    ''' <summary>
    ''' Returns True when the document is stored or was already recorded. It returns False when the
    ''' size check fails, when the subfolder cannot be made, when the user declines overwriting, or
    ''' when the insert fails.
    ''' </summary>
    Public Function SavePolter(ByVal ID As Integer, ByVal fullfileName As String, ByVal fromImport As Boolean) As Boolean
        Dim valid As Boolean = False

        ' Read data from Polter.
        Dim dt As DataTable = C_Data.Table("SELECT ACL.VERZEICHNIS, POLTER.NUMMER, POLTER.GUID, HAB_KOPF.NAME " _
                                           & " FROM POLTER " _
                                           & " INNER JOIN HAB_KOPF ON HAB_KOPF.ID = POLTER.ID_HAB_KOPF " _
                                           & " INNER JOIN ACL On ACL.ID = HAB_KOPF.ID_ACL " _
                                           & " WHERE POLTER.ID = " & ID)

        ' Row 0 is read without a count check, so the POLTER record and its HAB_KOPF and ACL rows
        ' must exist.
        Dim strFileName As String = dt.Rows(0).Item("NAME").ToString & "_" & dt.Rows(0).Item("NUMMER").ToString & "_" & dt.Rows(0).Item("GUID").ToString & "_" & IO.Path.GetFileName(fullfileName)
        Dim strDirectory As String = dt.Rows(0).Item("VERZEICHNIS").ToString
        dt = Nothing

        strFileName = c_format.replaceIlegallCharFilename(strFileName, "_")

        ' Duplicates are detected by POLTER and final file name. Single quotes are doubled, so
        ' "a'b" becomes 'a''b' inside the literal.
        Dim alreadyExist As Boolean = C_Data.Table("SELECT ID FROM POLTER_DOKUMENTE WHERE ID_POLTER = " & ID & " AND DOKUMENT = '" & strFileName.Replace("'", "''") & "'").Rows.Count > 0

        If Not IsFileSystem Then

            ' An existing row counts as success, and the file's bytes are not stored again.
            If alreadyExist Then
                valid = True
            Else
                ' When C_File.CheckFileSize rejects the file, nothing is stored and the method
                ' returns False.
                If C_File.CheckFileSize(fullfileName) Then
                    Dim MyData As New System.IO.FileStream(fullfileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    ' The array has Length elements, indexed 0 to Length - 1.
                    Dim MyFile(CInt(MyData.Length) - 1) As Byte
                    MyData.Read(MyFile, 0, MyData.Length)
                    MyData.Close()

                    C_Data.ExecuteSQL("INSERT INTO POLTER_DOKUMENTE (ID_POLTER, DOKUMENT, DOKUMENT_FILE) VALUES " _
                                      & "(" & ID & ", '" & strFileName.Replace("'", "''") & "', @DOKUMENT_FILE)",
                                      C_Data.ParBindVarBinary("DOKUMENT_FILE", MyFile))
                    valid = True
                End If
            End If

        Else
            'Filesystem

            Dim strMainPath As String = c_format.PathEnviroVariables(PathDokInFilesystem).Trim
            If Right(strMainPath, 1) = "\" Then strMainPath = Mid(strMainPath, 1, Len(strMainPath) - 1)

            Dim strActPath As String = strMainPath
            If strDirectory <> "" Then
                If CheckPath(strMainPath & "\" & strDirectory) = True Then
                    strActPath += "\" & strDirectory
                Else
                    Exit Function
                End If
            End If
            strActPath += "\" & strFileName


            ' An existing file is kept and never overwritten, whether the user confirms or the
            ' call comes from an import; only the database row is then ensured.
            If System.IO.File.Exists(strActPath) Then
                If Not fromImport = True Then
                    If C_MssgBox.Meldung("SI-AD-02{" & System.IO.Path.GetFileName(strActPath) & "}", ucMssgBoxTyp.WarnungF5F8, "", "") = vbNo Then
                        Exit Function
                    End If
                End If
            Else
                ' The copy is made only when no file of that name exists, so File.Copy is never
                ' asked to overwrite.
                System.IO.File.Copy(fullfileName, strActPath)
                ' The attributes are reset to Normal, which clears any attributes such as
                ' read-only carried over from the source file.
                System.IO.File.SetAttributes(strActPath, IO.FileAttributes.Normal)
            End If

            ' An existing row means the file on disk was already recorded, so no second row is
            ' added.
            If alreadyExist Then
                valid = True
            Else
                ' When the insert throws, the copied file stays on disk and the method returns
                ' False.
                Try
                    C_Data.ExecuteSQL("INSERT INTO POLTER_DOKUMENTE (ID_POLTER, DOKUMENT) VALUES " _
                                  & "(" & ID & ", '" & strFileName.Replace("'", "''") & "')")
                    valid = True
                Catch ex As Exception

                End Try
            End If
        End If

        Return valid

    End Function
End Class
