' Keeps the KUNDE and SPEDITEUR PDF documents of a BM_KOPF record. In database mode they are blobs
' in BM_KOPF_DOKUMENTE; in filesystem mode they are files below PathDokInFilesystem, and the
' inherited IsFileSystem flag picks the mode. Each public KUNDE/SPEDITEUR method pair passes its
' type constant to one private worker. GetDirectoryName and FileNameABGESCHL turn that type into a
' subfolder and an ABGESCHL file path. ConvertFile writes stored blobs into that folder tree and
' then nulls them, so the tree must first exist, which CheckAllPath ensures.
Imports LanviVo
Imports CalbeTra
Imports DorlaVex

Public Class C_Dok_File_BM
    Inherits C_Dok_File

    ''' <summary>
    ''' The two values are both the TYP tags and the column prefixes: KUNDE selects KUNDE_DOKUMENT
    ''' and KUNDE_DOKUMENT_FILE, and SPEDITEUR selects the SPEDITEUR_ columns.
    ''' </summary>
    Const KUNDE As String = "KUNDE"
    Const SPEDITER As String = "SPEDITEUR"

    Sub New()
        ' The DOK_IN_FILESYSTEM_BM option is expanded once per instance. GetFilePath and
        ' FileNameABGESCHL use this stored value as is, without trimming it or stripping a
        ' trailing backslash.
        PathDokInFilesystem = c_format.PathEnviroVariables(C_Optionen.GetText("DOK_IN_FILESYSTEM_BM"))
    End Sub

    ''' <summary>
    ''' Any type other than the two constants falls back to "BM", a folder that CheckAllPath does
    ''' not create.
    ''' </summary>
    Private Function GetDirectoryName(ByVal strTyp As String) As String

        Select Case strTyp
            Case KUNDE
                Return "BM_KUNDE"
            Case SPEDITER
                Return "BM_SPED"
            Case Else
                Return "BM"
        End Select

    End Function

    Overrides Sub ConvertFile(ByRef meform As Form)

        ' Export needs filesystem mode, because in database mode there is no target folder to
        ' write blobs into.
        If Not IsFileSystem Then
            C_MssgBox.Meldung("FE-GL-49{" & ColString("2608") & "}", ucMssgBoxTyp.FehlerOK, "", "")
            Exit Sub
        End If

        ' When CheckAllPath returns False the method ends silently here; any message comes from
        ' CheckAllPath or CheckPath.
        If CheckAllPath() Then
            Dim strMainPath As String = c_format.PathEnviroVariables(PathDokInFilesystem).Trim
            ' Removes one trailing backslash so later joins do not double it; "D:\Dok\" becomes
            ' "D:\Dok".
            If Right(strMainPath, 1) = "\" Then strMainPath = Mid(strMainPath, 1, Len(strMainPath) - 1)

            ' The two UNION ALL halves list one row per stored blob and type. A BM_KOPF_DOKUMENTE
            ' row holding both blobs appears twice, once with TYP KUNDE and once with TYP
            ' SPEDITEUR. DIRECT is 'ABGESCHL' in every row, so every file goes to the ABGESCHL
            ' subfolder.
            Dim strSQL As String = String.Format(" SELECT BM_KOPF_DOKUMENTE.ID_BM_KOPF,BM_KOPF_DOKUMENTE.ID, '{0}' TYP," _
                                                 & "BM_KOPF_DOKUMENTE.{0}_DOKUMENT FILENAME, 'ABGESCHL'  AS DIRECT from BM_KOPF INNER JOIN BM_KOPF_DOKUMENTE ON BM_KOPF_DOKUMENTE.ID_BM_KOPF = BM_KOPF.ID " _
                                                 & "WHERE BM_KOPF_DOKUMENTE.{0}_DOKUMENT_FILE IS NOT NULL " _
                                                 & "UNION ALL " _
                                                 & "SELECT BM_KOPF_DOKUMENTE.ID_BM_KOPF,BM_KOPF_DOKUMENTE.ID, '{1}' TYP," _
                                                 & "BM_KOPF_DOKUMENTE.{1}_DOKUMENT FILENAME, 'ABGESCHL' AS DIRECT from BM_KOPF INNER JOIN BM_KOPF_DOKUMENTE ON BM_KOPF_DOKUMENTE.ID_BM_KOPF = BM_KOPF.ID " _
                                                 & "WHERE BM_KOPF_DOKUMENTE.{1}_DOKUMENT_FILE IS NOT NULL", KUNDE, SPEDITER)
            ' Computed once before the loop, so every row exported in this run gets the same
            ' DATUM_FSO_EXPORT value.
            Dim strDate As String = c_format.TransDateTime_toSQL("")

            Dim dt As DataTable = C_Data.Table(strSQL)

            'Keine Daten zum Export?
            If dt.Rows.Count = 0 Then
                ' The loop below then runs zero times, so no wait form is opened.
                C_MssgBox.ucMssgBox("Keine datei für export.$", ucMssgBoxTyp.InformationOK, "", "")
            End If

            For i As Integer = 0 To dt.Rows.Count - 1

                ' The wait form opens on the first row. It closes after the last row or on any
                ' abort, and it is never shown for an empty result.
                If i = 0 Then
                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(meform, GetType(ValvaLia.WaitForm), True, True, False)
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption(ColString("311"))
                End If

                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(ColString("2609") & ":      " & i + 1 & "/" & dt.Rows.Count)

                ' For example, TYP SPEDITEUR with main path "D:\Dok" gives "D:\Dok\BM_SPED\", and
                ' FILENAME "x.pdf" then gives "D:\Dok\BM_SPED\ABGESCHL\x.pdf".
                Dim strPathAll As String = strMainPath & "\" & GetDirectoryName(dt.Rows(i).Item("TYP").ToString) & "\"

                Select Case dt.Rows(i).Item("DIRECT").ToString
                    Case "PROBE", "ABGESCHL"
                        strPathAll &= dt.Rows(i).Item("DIRECT").ToString & "\" & dt.Rows(i).Item("FILENAME").ToString

                        ' An abort here leaves the earlier rows exported and nulled, while this
                        ' row and all later rows keep their blobs for another run.
                        If System.IO.File.Exists(strPathAll) Then
                            'Prüfung auf Dateiname doppelt, Sonderbehandlung nur bei bestimmtem Username und Domain
                            If Environment.UserDomainName = "SELBETRO" AndAlso Environment.UserName = "quaralor" Then
                                System.IO.File.Delete(strPathAll)
                            Else
                                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                                C_MssgBox.ucMssgBox("Im Dateisystem dürfen nicht zwei Dateinamen " _
                                                    & vbCrLf & "[" & strPathAll & "]" & vbCrLf _
                                                    & " mit demselben Dateinamen vorhanden sein." & vbCrLf _
                                                    & "Wenden Sie sich an den Administrator.$", ucMssgBoxTyp.FehlerOK, "", "")
                                Return
                            End If
                        End If
                End Select

                Try
                    ' The blob is read again by ID instead of in the list query, so only one
                    ' document's bytes are held in memory at a time.
                    Dim strCol As String = CType(dt.Rows(i).Item("TYP").ToString, String) & "_DOKUMENT_FILE"
                    Dim _dt As DataTable = C_Data.Table("SELECT " & strCol & " FROM BM_KOPF_DOKUMENTE WHERE ID = " & dt.Rows(i).Item("ID"))
                    Dim MyFile As Byte() = DirectCast(_dt.Rows(0)(0), Byte())
                    ' FileMode.Create truncates an existing file, which can only be present here
                    ' after the special-case delete above.
                    Using MyData As New System.IO.FileStream(strPathAll, System.IO.FileMode.Create)
                        MyData.Write(MyFile, 0, MyFile.Length)
                    End Using
                    ' The blob is nulled only after the write succeeded. If the write throws, the
                    ' row still matches the IS NOT NULL list query on the next run.
                    C_Data.ExecuteSQL("UPDATE BM_KOPF_DOKUMENTE SET " & strCol & " = NULL,DATUM_FSO_EXPORT = " & strDate & " WHERE ID = " & dt.Rows(i).Item("ID"))

                Catch ex As Exception
                    ' Any error stops the whole run, so later rows are not attempted.
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                    C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.FehlerOK, "", "")
                    Exit Sub
                End Try

                If i = dt.Rows.Count - 1 Then
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                End If
            Next

            dt = Nothing
        End If

    End Sub

    Public Function GetKundeFilePath(ByVal ID_KOPF As Integer) As String
        Return GetFilePath(ID_KOPF, KUNDE)
    End Function

    Public Function GetSpediteurFilePath(ByVal ID_KOPF As Integer) As String
        Return GetFilePath(ID_KOPF, SPEDITER)
    End Function

    ''' <summary>
    ''' Builds where a document would be placed, without checking that the file or row exists. For
    ''' example, NAME "A12" with KUNDE gives "Kunde_A12.pdf", while SPEDITEUR gives "A12.pdf";
    ''' without a name or a row the base is "BM".
    ''' </summary>
    Private Function GetFilePath(ByVal ID_KOPF As Integer, ByVal strTyp As String) As String
        Dim strFileName As String = ""
        Dim strResultname As String = "BM"

        ' The literal "0" is prepended to the number, so for ID 42 the condition reads ID =042,
        ' which compares equal to 42.
        Dim dt As DataTable = C_Data.Table(" SELECT NAME FROM BM_KOPF WHERE ID =0" & ID_KOPF)
        If dt.Rows.Count > 0 Then
            If dt.Rows(0).Item("NAME").ToString() <> "" Then
                strResultname = dt.Rows(0).Item("NAME").ToString()
            End If
        End If
        strResultname &= ".pdf"
        dt = Nothing
        Dim sortier As String = IIf(strTyp = KUNDE, "Kunde_", "")
        strResultname = sortier & strResultname

        'Datenbankspeicherung
        If Not IsFileSystem Then
            ' In database mode the name is placed in C_SharedData.WindowsTempPath, or in the
            ' system temp folder when that folder does not exist.
            Dim pdfTempPath = C_SharedData.WindowsTempPath
            If Not System.IO.Directory.Exists(pdfTempPath) Then
                pdfTempPath = System.IO.Path.GetTempPath()
            End If
            strFileName = IO.Path.Combine(pdfTempPath, strResultname)
        Else
            'Filesystem
            strFileName = PathDokInFilesystem & "\" & GetDirectoryName(strTyp) & "\ABGESCHL\" & strResultname
        End If

        Return strFileName
    End Function

    Public Function GetKundeDocument(ByVal ID_KOPF As Integer) As String
        Return GetDocument(ID_KOPF, KUNDE)
    End Function

    Public Function GetSpediteurDocument(ByVal ID_KOPF As Integer) As String
        Return GetDocument(ID_KOPF, SPEDITER)
    End Function

    ''' <summary>
    ''' Returns a readable local file path, or "" when there is no document. In database mode the
    ''' blob is restored to a temp file; in filesystem mode the ABGESCHL file is returned only if it
    ''' exists.
    ''' </summary>
    Private Function GetDocument(ByVal ID_KOPF As Integer, ByVal strTyp As String) As String
        Dim strFileName As String = ""

        If Not IsFileSystem Then
            ' Only the first matching row is used when a head has several document rows.
            Dim dt As DataTable = C_Data.Table(String.Format("SELECT {0}_DOKUMENT_FILE DOKUMENT_FILE , {0}_DOKUMENT DOKUMENT_NAME FROM BM_KOPF_DOKUMENTE WHERE {0}_DOKUMENT IS NOT NULL AND ID_BM_KOPF = " & ID_KOPF, strTyp))
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item("DOKUMENT_FILE")) Then
                strFileName = System.IO.Path.Combine(System.IO.Path.GetTempPath(), dt.Rows(0).Item("DOKUMENT_NAME").ToString)
                ' When RestoreFile reports failure the caller gets "" rather than a path to an
                ' incomplete file.
                If Not RestoreFile(strFileName, CType(dt.Rows(0).Item("DOKUMENT_FILE"), Byte())) Then
                    strFileName = ""
                End If
            End If
            dt = Nothing
        Else
            Dim strDatei As String = FileNameABGESCHL(ID_KOPF, strTyp)
            If System.IO.File.Exists(strDatei) Then
                strFileName = strDatei
            End If
        End If
        Return strFileName
    End Function

    Public Function GetKundeDokumentByte(ByVal ID_KOPF As Integer) As Byte()
        Return GetDokumentByte(ID_KOPF, KUNDE)
    End Function

    Public Function GetSpediteurDokumentByte(ByVal ID_KOPF As Integer) As Byte()
        Return GetDokumentByte(ID_KOPF, SPEDITER)
    End Function

    ''' <summary>
    ''' In database mode the blob comes straight from the column; in filesystem mode the file is
    ''' read, and Nothing is returned when it is absent.
    ''' </summary>
    Private Function GetDokumentByte(ByVal ID_KOPF As Integer, ByVal strTyp As String) As Byte()
        If Not IsFileSystem Then
            Return C_Data.VarBinaryValue("SELECT  " & strTyp & "_DOKUMENT_FILE FROM BM_KOPF_DOKUMENTE WHERE ID_BM_KOPF = " & ID_KOPF)
        Else
            ' FileNameABGESCHL returns "" when no name is stored, and File.Exists("") is False, so
            ' this branch then returns Nothing.
            Dim strFileName As String = FileNameABGESCHL(ID_KOPF, strTyp)
            If System.IO.File.Exists(strFileName) Then
                Return System.IO.File.ReadAllBytes(strFileName)
            Else
                Return Nothing
            End If
        End If

    End Function

    Public Function ExistKundeDokument(ByVal ID_KOPF As Integer) As Boolean
        Return ExistDokument(ID_KOPF, KUNDE)
    End Function

    Public Function ExistSpediteurDokument(ByVal ID_KOPF As Integer) As Boolean
        Return ExistDokument(ID_KOPF, SPEDITER)
    End Function

    Private Function ExistDokument(ByVal ID_KOPF As Integer, ByVal strTyp As String) As Boolean
        If Not IsFileSystem Then
            Dim dt As DataTable = C_Data.Table("SELECT COUNT(ID) EXIST_DOC FROM BM_KOPF_DOKUMENTE WHERE " & strTyp & "_DOKUMENT_FILE IS NOT NULL AND ID_BM_KOPF = " & ID_KOPF)
            ' COUNT always yields exactly one row, so reading row 0 is valid even when no document
            ' exists.
            Return dt.Rows(0).Item("EXIST_DOC") <> 0
        Else
            Return System.IO.File.Exists(FileNameABGESCHL(ID_KOPF, strTyp))
        End If
    End Function

    ''' <summary>
    ''' The LEFT JOIN yields a row with a NULL name for a head without documents, and that NULL
    ''' becomes "". Row 0 is read without a count check, so the BM_KOPF record must exist.
    ''' </summary>
    Private Function FileNameABGESCHL(ByVal ID_KOPF As Integer, ByVal strTyp As String) As String
        Dim strFileName As String

        Dim dt As DataTable = C_Data.Table("SELECT BM_KOPF_DOKUMENTE." & strTyp & "_DOKUMENT DOKUMENT_NAME FROM BM_KOPF LEFT JOIN BM_KOPF_DOKUMENTE ON BM_KOPF_DOKUMENTE.ID_BM_KOPF = BM_KOPF.ID WHERE BM_KOPF.ID = " & ID_KOPF)
        If Not dt.Rows(0).Item("DOKUMENT_NAME").ToString() = "" Then
            strFileName = PathDokInFilesystem & "\" & GetDirectoryName(strTyp) & "\ABGESCHL\" & dt.Rows(0).Item("DOKUMENT_NAME").ToString
        Else
            strFileName = ""
        End If
        dt = Nothing

        Return strFileName

    End Function

    ''' <summary>
    ''' In database mode this returns True at once. In filesystem mode every Exit Function returns
    ''' the Boolean default False.
    ''' </summary>
    Public Function CheckAllPath() As Boolean

        If IsFileSystem Then

            'Dokument Vollpfad aufbauen und prüfen ob PFad vorhanden
            Dim strMainPath As String = c_format.PathEnviroVariables(PathDokInFilesystem).Trim
            If Right(strMainPath, 1) = "\" Then strMainPath = Mid(strMainPath, 1, Len(strMainPath) - 1)

            ' Intersect treats both strings as character sequences, so a single invalid character
            ' anywhere in the path is enough to fail.
            Dim strInvalidChars = New String(System.IO.Path.GetInvalidPathChars)

            ' Enthält der Pfad ungültige Zeichen?
            If strMainPath.Intersect(strInvalidChars).Any() Then
                C_MssgBox.Meldung("FE-GL-25 {" & strMainPath & "}{" & ColString("2608") & "}", ucMssgBoxTyp.FehlerOK, "", "")
                Exit Function
            End If

            'Prüft kompletten Pfad und erstellt den Fehlenden Pfad
            If CheckPath(strMainPath) Then
                Dim listPath As New List(Of String)
                listPath.Add(GetDirectoryName(KUNDE))
                listPath.Add(GetDirectoryName(SPEDITER))
                ' For main path "D:\Dok" this ensures D:\Dok\BM_KUNDE, D:\Dok\BM_KUNDE\PROBE,
                ' D:\Dok\BM_KUNDE\ABGESCHL and the same three under BM_SPED. It stops at the first
                ' failure.
                For i As Integer = 0 To listPath.Count - 1
                    If CheckPath(strMainPath & "\" & listPath(i)) = False Then Exit Function
                    If CheckPath(strMainPath & "\" & listPath(i) & "\PROBE") = False Then Exit Function
                    If CheckPath(strMainPath & "\" & listPath(i) & "\ABGESCHL") = False Then Exit Function
                Next
            Else
                Exit Function
            End If
        End If
        Return True
    End Function

End Class
