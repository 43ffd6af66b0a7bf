' Finds, reads, deletes and migrates the stored documents of an invoice header (RECH_KOPF), which
' are kept either as binary columns of RECH_KOPF_DOKUMENTE or as files under a configured root
' folder, depending on the inherited IsFileSystem flag. Nearly every public accessor branches on
' that flag. In database mode it reads the blob, and path-returning methods write it to the temp
' folder through RestoreFile. In file-system mode the private FileName* helpers build a path of
' the form root\TYP\subfolder\name, which is checked for existence. ConvertFile moves all blobs
' from the database into that folder layout once CheckAllPath has confirmed the folders, and
' clears each blob after writing it.
Partial Public Class C_Dok_File_Rech
    Inherits C_Dok_File
    ''' <summary>
    ''' Resolves environment variables in the configured root folder once at construction; the
    ''' FileName* helpers use PathDokInFilesystem as stored here, without trimming a trailing
    ''' backslash.
    ''' </summary>
    Public Sub New()
        PathDokInFilesystem = CalbeTra.c_format.PathEnviroVariables(LanviVo.C_Optionen.GetText("DOK_IN_FILESYSTEM_RECH"))
    End Sub

    ''' <summary>
    ''' Ist Wiederholungsdruck. 0 -> Nicht Wiederholungsdruck 1-> Wiederholungsdruck, Checkbox für Option anzeigen
    ''' 2-> Wiederholungsdruck, Checkbox für Option anzeigen aber  lock Status, der datei nicht vorhanden ist.)
    ''' </summary>
    Function IsWiederholungsdruck(ByVal ID_RECH_KOPF As Integer) As Byte
        ' A row comes back only when the header has both DATUM_FREIGABE and DATUM_GESPERRT set and
        ' has a document row, so an unreleased or unlocked invoice always yields 0.
        Dim mytab As DataTable = DorlaVex.C_Data.Table("SELECT RECH_KOPF.ID," &
                                 "RECH_KOPF_DOKUMENTE.RECH_DOKUMENT," &
                                 "RECH_KOPF_DOKUMENTE.DRUCK_PRNX_FILE," &
                                 "RECH_KOPF_DOKUMENTE.RECH_DOKUMENT_FILE FROM RECH_KOPF " &
                                 " INNER JOIN RECH_KOPF_DOKUMENTE on RECH_KOPF_DOKUMENTE.ID_RECH_KOPF = RECH_KOPF.ID " &
                                 " WHERE RECH_KOPF.DATUM_FREIGABE IS NOT NULL AND " &
                                 "RECH_KOPF.DATUM_GESPERRT IS NOT NULL AND  " &
                                 "RECH_KOPF.ID = " & CStr(ID_RECH_KOPF))
        If (mytab.Rows.Count = 0) Then
            IsWiederholungsdruck = CByte(0)
        Else
            ' Status 1 is the default for a found row and is lowered to 2 only when the expected
            ' stored copy is missing.
            IsWiederholungsdruck = CByte(1)
            ' In file-system mode only the ABGESCHL file is checked; the .prnx file is not looked
            ' at here.
            If (IsFileSystem) Then
                If Not System.IO.File.Exists(FileNameABGESCHL(ID_RECH_KOPF)) Then
                    LanviVo.C_MssgBox.ucMssgBox("Fehler: Dokument: " & FileNameABGESCHL(ID_RECH_KOPF) & vbNewLine & " existiert nicht. Bitte Administrator kontaktieren.",
                       MsgBoxStyle.Critical)
                    IsWiederholungsdruck = CByte(2)
                End If
            Else
                ' In database mode both the print blob and the invoice blob must be present;
                ' either one being NULL shows the error and gives status 2.
                If IsDBNull(mytab.Rows(0).Item("DRUCK_PRNX_FILE")) Or IsDBNull(mytab.Rows(0).Item("RECH_DOKUMENT_FILE")) Then
                    LanviVo.C_MssgBox.ucMssgBox("Fehler: Dokument: " & CStr(mytab.Rows(0).Item("RECH_DOKUMENT").ToString) & " existiert nicht in Dateibank. Bitte Administrator kontaktieren.",
                         MsgBoxStyle.Critical)
                    IsWiederholungsdruck = CByte(2)
                End If
            End If
        End If
        ' The same status is returned in every branch, and the message box is the only side effect
        ' besides the query.
        mytab = Nothing
    End Function

    ''' <summary>
    ''' Lösschung von Stornodokument.
    ''' </summary>
    Function DeleteStornoDokument(ByVal ID_RECH_KOPF As Integer) As Boolean
        ' The path must be resolved before the UPDATE below, because FileNameSTORNO reads
        ' RECH_STORNO_DOKUMENT, which that UPDATE sets to NULL; resolved afterwards it would be ""
        ' and no file would be deleted.
        Dim filen As String = FileNameSTORNO(ID_RECH_KOPF)
        ' The storno metadata (name, date, user) is cleared in both storage modes, before and
        ' independent of the blob or file removal.
        DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF_DOKUMENTE SET " &
                                 "RECH_STORNO_DOKUMENT = NULL , " &
                                 " DATUM_RECH_STORNO_DOKUMENT = NULL, " &
                                 " ID_USERS_RECH_STORNO_DOKUMENT = NULL " &
                                 " WHERE RECH_KOPF_DOKUMENTE.ID_RECH_KOPF = " & CStr(ID_RECH_KOPF))
        ' Stays True unless the file deletion throws, so a missing file or a database-mode call
        ' still reports success.
        Dim returnvalue As Boolean = True
        If Not IsFileSystem Then
            DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF_DOKUMENTE SET RECH_STORNO_DOKUMENT_FILE = " &
                                         "NULL WHERE ID_RECH_KOPF = " & CStr(ID_RECH_KOPF))

        Else
            ' File.Exists returns False for the empty path FileNameSTORNO gives when no storno
            ' name is recorded, so the delete is skipped in that case.
            If System.IO.File.Exists(filen) Then
                Try
                    System.IO.File.Delete(filen)
                Catch ex As Exception
                    LanviVo.C_MssgBox.ucMssgBox(ex.Message, MsgBoxStyle.Critical)
                    returnvalue = False
                End Try
            End If
        End If
        Return returnvalue
    End Function

    ''' <summary>
    ''' Returns a readable path to the storno document, or "" when there is none or restoring
    ''' failed.
    ''' </summary>
    Function GetStornoDocument(ByVal ID_RECH_KOPF As Integer) As String
        Dim path As String = ""
        If Not IsFileSystem Then
            ' Both the name and the blob must be non-NULL, so a row without either yields no path.
            Dim mytab As DataTable = DorlaVex.C_Data.Table("SELECT RECH_STORNO_DOKUMENT_FILE, RECH_STORNO_DOKUMENT FROM RECH_KOPF_DOKUMENTE WHERE RECH_STORNO_DOKUMENT IS NOT NULL AND RECH_STORNO_DOKUMENT_FILE IS NOT NULL AND ID_RECH_KOPF = " & CStr(ID_RECH_KOPF))

            If mytab.Rows.Count > 0 Then
                Dim filename As String = mytab.Rows(0).Item("RECH_STORNO_DOKUMENT").ToString
                ' The temp copy gets a _STORNO suffix before the extension, e.g. RECH_DOKUMENT
                ' "R1.pdf" becomes %TEMP%\R1_STORNO.pdf, so it does not overwrite a temp copy
                ' written under the same stored name.
                Dim filenameout As String = IO.Path.Combine _
                                                              (System.IO.Path.GetTempPath,
                                                               System.IO.Path.GetFileNameWithoutExtension _
                                                               (filename) & "_STORNO" & System.IO.Path.GetExtension _
                                                                (filename))
                ' The temp path is returned only if RestoreFile reports success; otherwise path
                ' stays "".
                If RestoreFile(filenameout, CType(mytab.Rows(0).Item("RECH_STORNO_DOKUMENT_FILE"), Byte())) Then
                    path = filenameout
                End If
            End If
            mytab = Nothing
        Else
            ' In file-system mode the existing file is returned directly, without a temp copy, so
            ' callers get the stored file itself.
            Dim FN As String = FileNameSTORNO(ID_RECH_KOPF)
            If System.IO.File.Exists(FN) Then
                path = FN
            End If
        End If
        Return path
    End Function

    ''' <summary>
    ''' Returns the raw storno bytes, or Nothing in file-system mode when the file is absent; in
    ''' database mode the result is whatever VarBinaryValue returns for a missing or NULL value.
    ''' </summary>
    Function GetStornoDokumentByte(ByVal ID_RECH_KOPF As Integer) As Byte()
        If Not IsFileSystem Then
            Return DorlaVex.C_Data.VarBinaryValue("SELECT RECH_STORNO_DOKUMENT_FILE FROM RECH_KOPF_DOKUMENTE WHERE ID_RECH_KOPF = " & CStr(ID_RECH_KOPF))
        Else
            Dim FN As String = FileNameSTORNO(ID_RECH_KOPF)
            If System.IO.File.Exists(FN) Then
                Return System.IO.File.ReadAllBytes(FN)
            Else
                Return Nothing
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns a path to the invoice document, or "" when none can be found or restored.
    ''' </summary>
    Function GetRechDocument(ByVal ID_RECH_KOPF As Integer) As String
        Dim path As String = ""
        If Not IsFileSystem Then
            Dim mytab As DataTable = DorlaVex.C_Data.Table("SELECT RECH_DOKUMENT_FILE, RECH_DOKUMENT FROM RECH_KOPF_DOKUMENTE WHERE RECH_DOKUMENT IS NOT NULL AND ID_RECH_KOPF = " & CStr(ID_RECH_KOPF))

            If mytab.Rows.Count > 0 Then
                ' The name filter is in the query, but the blob can still be NULL, so it is
                ' checked before the cast to Byte().
                If Not IsDBNull(mytab.Rows(0).Item("RECH_DOKUMENT_FILE")) Then
                    ' Unlike the storno copy, the temp file keeps the stored name unchanged, e.g.
                    ' "R1.pdf" becomes %TEMP%\R1.pdf.
                    Dim filenameout As String = IO.Path.Combine _
                                                 (System.IO.Path.GetTempPath, CStr(mytab.Rows(0).Item("RECH_DOKUMENT").ToString))
                    If RestoreFile(filenameout, CType(mytab.Rows(0).Item("RECH_DOKUMENT_FILE"), Byte())) Then
                        path = filenameout
                    End If
                End If
            End If
            mytab = Nothing
        Else
            ' The final (ABGESCHL) file takes precedence; the PROBE copy of the same name is used
            ' only when no final file exists.
            Dim FN As String = FileNameABGESCHL(ID_RECH_KOPF)
            If System.IO.File.Exists(FN) Then
                path = FN
            Else
                FN = FileNamePROBE(ID_RECH_KOPF)
                If System.IO.File.Exists(FN) Then
                    path = FN
                End If
            End If
        End If
        Return path
    End Function

    ''' <summary>
    ''' Reads the XRECH document from the database in both storage modes; ConvertFile does not move
    ''' this column, so there is no file-system branch.
    ''' </summary>
    Function GetXRechDocument(ByVal ID_RECH_KOPF As Integer) As String
        Dim path As String = ""
        Dim mytab As DataTable = DorlaVex.C_Data.Table("SELECT XRECH_DOKUMENT_FILE, XRECH_DOKUMENT FROM RECH_KOPF_DOKUMENTE WHERE XRECH_DOKUMENT IS NOT NULL AND ID_RECH_KOPF = " & CStr(ID_RECH_KOPF))

        If mytab.Rows.Count > 0 Then
            If Not IsDBNull(mytab.Rows(0).Item("XRECH_DOKUMENT_FILE")) Then
                Dim filenameout As String = IO.Path.Combine _
                                             (System.IO.Path.GetTempPath, CStr(mytab.Rows(0).Item("XRECH_DOKUMENT").ToString))
                If RestoreFile(filenameout, CType(mytab.Rows(0).Item("XRECH_DOKUMENT_FILE"), Byte())) Then
                    path = filenameout
                End If
            End If
        End If
        mytab = Nothing

        Return path
    End Function

    ''' <summary>
    ''' Same lookup order as GetRechDocument, ABGESCHL before PROBE, but returns bytes instead of a
    ''' path.
    ''' </summary>
    Function GetRechDokumentByte(ByVal ID_RECH_KOPF As Integer) As Byte()
        If Not IsFileSystem Then
            Return DorlaVex.C_Data.VarBinaryValue("SELECT  RECH_DOKUMENT_FILE FROM RECH_KOPF_DOKUMENTE WHERE ID_RECH_KOPF = " & CStr(ID_RECH_KOPF))
        Else
            Dim FN As String = FileNameABGESCHL(ID_RECH_KOPF)
            If System.IO.File.Exists(FN) Then
                Return System.IO.File.ReadAllBytes(FN)
            Else
                FN = FileNamePROBE(ID_RECH_KOPF)
                If System.IO.File.Exists(FN) Then
                    Return System.IO.File.ReadAllBytes(FN)
                Else
                    Return Nothing
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns the storno document if there is one, otherwise the invoice document, so a cancelled
    ''' invoice yields its cancellation.
    ''' </summary>
    Function GetAddressRechDokumentByte(ByVal ID_RECH_KOPF As Integer) As Byte()

        If Not IsFileSystem Then
            ' The CASE picks the storno blob whenever it is non-NULL, matching the file-system
            ' order below.
            Return DorlaVex.C_Data.VarBinaryValue("SELECT  case when RECH_STORNO_DOKUMENT_FILE is not null then " &
                                                    "RECH_STORNO_DOKUMENT_FILE else  RECH_DOKUMENT_FILE  end " &
                                                    "FROM RECH_KOPF_DOKUMENTE WHERE ID_RECH_KOPF = " & CStr(ID_RECH_KOPF))
        Else
            ' File-system order is STORNO, then ABGESCHL, then PROBE, and Nothing when none of the
            ' three exists.
            Dim FN As String = FileNameSTORNO(ID_RECH_KOPF)
            If System.IO.File.Exists(FN) Then
                Return System.IO.File.ReadAllBytes(FN)
            Else
                FN = FileNameABGESCHL(ID_RECH_KOPF)
                If System.IO.File.Exists(FN) Then
                    Return System.IO.File.ReadAllBytes(FN)
                Else
                    FN = FileNamePROBE(ID_RECH_KOPF)
                    If System.IO.File.Exists(FN) Then
                        Return System.IO.File.ReadAllBytes(FN)
                    Else
                        Return Nothing
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns a path to the delivery document (LIEFER), or "" when it is missing or cannot be
    ''' restored.
    ''' </summary>
    Function GetLieferDocument(ByVal ID_RECH_KOPF As Integer) As String
        Dim path As String = ""
        If Not IsFileSystem Then
            ' Both the name and the blob must be non-NULL, so the cast to Byte() below always sees
            ' a value.
            Dim mytab As DataTable = DorlaVex.C_Data.Table("SELECT LIEFER_DOKUMENT_FILE, LIEFER_DOKUMENT FROM RECH_KOPF_DOKUMENTE WHERE LIEFER_DOKUMENT IS NOT NULL AND LIEFER_DOKUMENT_FILE IS NOT NULL AND ID_RECH_KOPF = " & CStr(ID_RECH_KOPF))

            If mytab.Rows.Count > 0 Then
                Dim filenameout As String = IO.Path.Combine _
                                                (System.IO.Path.GetTempPath, CStr(mytab.Rows(0).Item("LIEFER_DOKUMENT").ToString))
                If RestoreFile(filenameout, CType(mytab.Rows(0).Item("LIEFER_DOKUMENT_FILE"), Byte())) Then
                    path = filenameout
                End If
            End If
            mytab = Nothing
        Else
            Dim FN As String = FileNameLIEFER(ID_RECH_KOPF)
            If System.IO.File.Exists(FN) Then
                path = FN
            End If
        End If
        Return path
    End Function

    ''' <summary>
    ''' Returns the delivery document bytes; in file-system mode Nothing when the file is absent.
    ''' </summary>
    Function GetLieferDokumentByte(ByVal ID_RECH_KOPF As Integer) As Byte()
        If Not IsFileSystem Then
            Return DorlaVex.C_Data.VarBinaryValue("SELECT LIEFER_DOKUMENT_FILE FROM RECH_KOPF_DOKUMENTE WHERE ID_RECH_KOPF = " & CStr(ID_RECH_KOPF))
        Else
            Dim FN As String = FileNameLIEFER(ID_RECH_KOPF)
            If System.IO.File.Exists(FN) Then
                Return System.IO.File.ReadAllBytes(FN)

            Else
                Return Nothing
            End If
        End If
    End Function

    ''' <summary>
    ''' Reports whether an invoice document is stored for the header, counting either the PROBE or
    ''' the ABGESCHL copy in file-system mode.
    ''' </summary>
    Function ExistRechDokument(ByVal ID_RECH_KOPF As Integer) As Boolean
        Dim mytab As DataTable
        If Not IsFileSystem Then
            ' COUNT always returns exactly one row, so Rows(0) exists even when no document row
            ' matches.
            mytab = DorlaVex.C_Data.Table("SELECT COUNT(ID) EXIST_DOC FROM RECH_KOPF_DOKUMENTE WHERE RECH_DOKUMENT_FILE IS NOT NULL AND ID_RECH_KOPF = " & CStr(ID_RECH_KOPF))
            ExistRechDokument = mytab.Rows(0).Item("EXIST_DOC") <> 0
        Else
            ' PROBE is checked first here, the reverse of GetRechDocument; either file existing
            ' makes the result True.
            If System.IO.File.Exists(FileNamePROBE(ID_RECH_KOPF)) Then
                mytab = Nothing
                Return True
            Else
                mytab = Nothing
                Return System.IO.File.Exists(FileNameABGESCHL(ID_RECH_KOPF))
            End If
        End If

    End Function

    ''' <summary>
    ''' Migrates every document blob from the database into the folder tree and NULLs each blob once
    ''' its file is written; it runs only in file-system mode and only after the folder check
    ''' succeeds.
    ''' </summary>
    Overrides Sub ConvertFile(ByRef meform As Form)
        If Not IsFileSystem Then
            LanviVo.C_MssgBox.Meldung("FE-GL-49{" & ColString("2608") & "}", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Not CheckAllPath() Then Exit Sub

        ' Trims and drops one trailing backslash so the separators added below are not doubled,
        ' e.g. "D:\Docs\" becomes "D:\Docs".
        Dim Filepath As String = CalbeTra.c_format.PathEnviroVariables(PathDokInFilesystem).Trim
        If Microsoft.VisualBasic.Right(Filepath, 1) = "\" Then
            Filepath = Microsoft.VisualBasic.Mid(Filepath, 1, Len(Filepath) - 1)
        End If
        ' Four UNION ALL branches produce one row per stored blob, with DIRECT naming its kind; a
        ' single RECH_KOPF_DOKUMENTE row can therefore appear up to four times with the same ID.
        Dim strsql As String =
          " SELECT RECH_KOPF_DOKUMENTE.ID_RECH_KOPF,RECH_KOPF_DOKUMENTE.ID," &
          "T_KAT_ADRESS.TYP,RECH_KOPF_DOKUMENTE.RECH_DOKUMENT FILENAME," &
          "(CASE WHEN RECH_KOPF.DATUM_FREIGABE IS NOT NULL AND LEFT(RECH_KOPF_DOKUMENTE.RECH_DOKUMENT,1)<>'~'" &
          " THEN 'ABGESCHL' ELSE 'PROBE' END) AS DIRECT from RECH_KOPF" &
          " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" &
          " INNER JOIN RECH_KOPF_DOKUMENTE ON RECH_KOPF_DOKUMENTE.ID_RECH_KOPF = RECH_KOPF.ID" &
          " WHERE RECH_KOPF_DOKUMENTE.RECH_DOKUMENT_FILE IS NOT NULL" &
          " UNION ALL " &
          "SELECT RECH_KOPF_DOKUMENTE.ID_RECH_KOPF,RECH_KOPF_DOKUMENTE.ID," &
          "T_KAT_ADRESS.TYP,RECH_KOPF_DOKUMENTE.LIEFER_DOKUMENT,'LIEFER' from RECH_KOPF" &
          " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" &
          " INNER JOIN RECH_KOPF_DOKUMENTE ON RECH_KOPF_DOKUMENTE.ID_RECH_KOPF = RECH_KOPF.ID" &
          " WHERE RECH_KOPF_DOKUMENTE.LIEFER_DOKUMENT_FILE IS NOT NULL" &
          " UNION ALL " &
          "SELECT RECH_KOPF_DOKUMENTE.ID_RECH_KOPF,RECH_KOPF_DOKUMENTE.ID," &
          "T_KAT_ADRESS.TYP,RECH_KOPF_DOKUMENTE.RECH_STORNO_DOKUMENT,'STORNO' from RECH_KOPF" &
          " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" &
          " INNER JOIN RECH_KOPF_DOKUMENTE ON RECH_KOPF_DOKUMENTE.ID_RECH_KOPF = RECH_KOPF.ID" &
          " WHERE RECH_KOPF_DOKUMENTE.RECH_STORNO_DOKUMENT_FILE IS NOT NULL" &
          " UNION ALL " &
          "SELECT RECH_KOPF_DOKUMENTE.ID_RECH_KOPF,RECH_KOPF_DOKUMENTE.ID," &
          "T_KAT_ADRESS.TYP,RECH_DOKUMENT,'PRNX' from RECH_KOPF" &
          " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" &
          " INNER JOIN RECH_KOPF_DOKUMENTE ON RECH_KOPF_DOKUMENTE.ID_RECH_KOPF = RECH_KOPF.ID" &
          " WHERE RECH_KOPF_DOKUMENTE.DRUCK_PRNX_FILE IS NOT NULL"
        ' One timestamp is taken for the whole run, so every row exported in this call gets the
        ' same DATUM_FSO_EXPORT.
        Dim SQLNOW As String = CalbeTra.c_format.TransDateTime_toSQL("")


        Dim mytab As DataTable = DorlaVex.C_Data.Table(strsql)
        ' With no rows the message is shown and the loop below does not run, so the wait form is
        ' never opened.
        If mytab.Rows.Count = 0 Then
            LanviVo.C_MssgBox.ucMssgBox("Keine datei für export.$", MsgBoxStyle.Information)
        End If
        For i = 0 To mytab.Rows.Count - 1

            ' The wait form is opened on the first row only and closed after the last row or on
            ' any early exit below.
            If i = 0 Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(meform, GetType(ValvaLia.WaitForm), True, True, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption(CStr(ColString("311")))
            End If
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(ColString("2609") & ":      " & CStr(i + 1) & "/" & mytab.Rows.Count)
            ' Target folder is root\TYP\, e.g. "D:\Docs\K\", with the subfolder added according to
            ' DIRECT.
            Dim Filename As String = Filepath & "\" & mytab.Rows(i).Item("TYP").ToString & "\"
            Select Case mytab.Rows(i).Item("DIRECT").ToString
                Case "PRNX"
                    ' Print files go to ABGESCHL with the invoice name and the extension .prnx,
                    ' e.g. "R1.pdf" becomes D:\Docs\K\ABGESCHL\R1.prnx; an existing one is always
                    ' overwritten.
                    Filename = Filename & "ABGESCHL\" & System.IO.Path.GetFileNameWithoutExtension(mytab.Rows(i).Item("FILENAME").ToString) & ".prnx"
                    If System.IO.File.Exists(Filename) Then System.IO.File.Delete(Filename)
                Case "PROBE",
                    "ABGESCHL",
                    "LIEFER",
                    "STORNO"
                    ' Other kinds go to their own subfolder under the stored name, e.g. STORNO and
                    ' "R1.pdf" give D:\Docs\K\STORNO\R1.pdf.
                    Filename = Filename & mytab.Rows(i).Item("DIRECT").ToString & "\" & mytab.Rows(i).Item("FILENAME").ToString
                    If System.IO.File.Exists(Filename) Then
                        ' An existing file is deleted and overwritten only for one hard-coded
                        ' domain account; for any other user the export stops at this row.
                        If System.Environment.UserDomainName = "EXAMPLEDOMAIN" AndAlso System.Environment.UserName = "devadmin" Then
                            System.IO.File.Delete(Filename)
                        Else
                            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                            LanviVo.C_MssgBox.ucMssgBox("Im Dateisystem dürfen nicht zwei Dateinamen " & vbNewLine &
                            "[" & Filename & "]" & vbNewLine &
                            " mit demselben Dateinamen vorhanden sein." & vbNewLine &
                            "Wenden Sie sich an den Administrator.$", MsgBoxStyle.Critical)
                            ' Rows handled before this one remain exported with their blobs
                            ' NULLed, so running the export again picks up only what is left.
                            Exit Sub
                        End If
                    End If
            End Select

            Try
                Dim filed As String = ""
                ' Maps the kind back to the blob column the row came from; PROBE and ABGESCHL both
                ' come from RECH_DOKUMENT_FILE.
                Select Case mytab.Rows(i).Item("DIRECT").ToString
                    Case "PROBE",
                         "ABGESCHL"
                        filed = "RECH_DOKUMENT_FILE"
                    Case "LIEFER"
                        filed = "LIEFER_DOKUMENT_FILE"
                    Case "STORNO"
                        filed = "RECH_STORNO_DOKUMENT_FILE"
                    Case "PRNX"
                        filed = "DRUCK_PRNX_FILE"
                End Select

                ' Re-reads the single blob by the row ID rather than carrying all blobs in the
                ' first query.
                Dim filebyte() As Byte = DirectCast(DorlaVex.C_Data.Table("SELECT " & filed & " FROM RECH_KOPF_DOKUMENTE WHERE ID = " & mytab.Rows(i).Item("ID")).Rows(0).Item(0), Byte())
                Using Fs As New System.IO.FileStream(Filename, IO.FileMode.Create)
                    Fs.Write(filebyte, 0, filebyte.Length)
                    Fs.Close()
                End Using
                ' The blob is cleared only after the file has been written; if writing throws, the
                ' database still holds the document.
                DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF_DOKUMENTE SET " & filed & " = NULL,DATUM_FSO_EXPORT = " &
                                             SQLNOW & " WHERE ID = " & mytab.Rows(i).Item("ID"))
            Catch ex As Exception
                ' Any failure closes the wait form and aborts the remaining rows.
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                LanviVo.C_MssgBox.ucMssgBox(ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try
            If i = mytab.Rows.Count - 1 Then
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            End If
        Next
        mytab = Nothing

    End Sub

    ''' <summary>
    ''' Builds the storno file path root\TYP\STORNO\name; returns "" when the header is unknown or
    ''' has no storno name.
    ''' </summary>
    Private Function FileNameSTORNO(ByVal ID_RECH_KOPF As Integer) As String
        Dim mytab As DataTable = DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS.TYP," &
                  "RECH_KOPF_DOKUMENTE.RECH_STORNO_DOKUMENT " &
                  "FROM RECH_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " &
                  "LEFT JOIN RECH_KOPF_DOKUMENTE ON RECH_KOPF_DOKUMENTE.ID_RECH_KOPF = RECH_KOPF.ID WHERE RECH_KOPF.ID = " & CStr(ID_RECH_KOPF))
        ' The LEFT JOINs return a row whenever the header exists, even without a document row, so
        ' the empty name check is what catches a missing document.
        If mytab.Rows.Count = 0 OrElse mytab.Rows(0).Item("RECH_STORNO_DOKUMENT").ToString = "" Then
            mytab = Nothing
            Return ""
        End If
        Dim returnvalue As String = PathDokInFilesystem & "\" & mytab.Rows(0).Item("TYP").ToString & "\STORNO\" &
               mytab.Rows(0).Item("RECH_STORNO_DOKUMENT").ToString
        mytab = Nothing
        Return returnvalue
    End Function

    ''' <summary>
    ''' Builds the final invoice path root\TYP\ABGESCHL\name, or "" when no invoice name is
    ''' recorded.
    ''' </summary>
    Private Function FileNameABGESCHL(ByVal ID_RECH_KOPF As Integer) As String
        Dim mytab As DataTable = DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS.TYP," &
                  "RECH_KOPF_DOKUMENTE.RECH_DOKUMENT " &
                  "FROM RECH_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " &
                  "LEFT JOIN RECH_KOPF_DOKUMENTE ON RECH_KOPF_DOKUMENTE.ID_RECH_KOPF = RECH_KOPF.ID WHERE RECH_KOPF.ID = " & CStr(ID_RECH_KOPF))
        If mytab.Rows.Count = 0 OrElse mytab.Rows(0).Item("RECH_DOKUMENT").ToString = "" Then
            mytab = Nothing
            Return ""
        End If
        Dim returnvalue As String = PathDokInFilesystem & "\" & mytab.Rows(0).Item("TYP").ToString & "\ABGESCHL\" &
               mytab.Rows(0).Item("RECH_DOKUMENT").ToString
        mytab = Nothing
        Return returnvalue
    End Function

    ''' <summary>
    ''' Same name as the ABGESCHL path but in the PROBE subfolder; which of the two actually exists
    ''' is decided by the callers.
    ''' </summary>
    Private Function FileNamePROBE(ByVal ID_RECH_KOPF As Integer) As String
        Dim mytab As DataTable = DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS.TYP," &
                  "RECH_KOPF_DOKUMENTE.RECH_DOKUMENT " &
                  "FROM RECH_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " &
                  "LEFT JOIN RECH_KOPF_DOKUMENTE ON RECH_KOPF_DOKUMENTE.ID_RECH_KOPF = RECH_KOPF.ID WHERE RECH_KOPF.ID = " & CStr(ID_RECH_KOPF))
        If mytab.Rows.Count = 0 OrElse mytab.Rows(0).Item("RECH_DOKUMENT").ToString = "" Then
            mytab = Nothing
            Return ""
        End If
        Dim returnvalue As String = PathDokInFilesystem & "\" & mytab.Rows(0).Item("TYP").ToString & "\PROBE\" &
               mytab.Rows(0).Item("RECH_DOKUMENT").ToString
        mytab = Nothing
        Return returnvalue
    End Function

    ''' <summary>
    ''' Builds the delivery document path root\TYP\LIEFER\name, or "" when no delivery name is
    ''' recorded.
    ''' </summary>
    Private Function FileNameLIEFER(ByVal ID_RECH_KOPF As Integer) As String
        Dim mytab As DataTable = DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS.TYP," &
                  "RECH_KOPF_DOKUMENTE.LIEFER_DOKUMENT " &
                  "FROM RECH_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " &
                  "LEFT JOIN RECH_KOPF_DOKUMENTE ON RECH_KOPF_DOKUMENTE.ID_RECH_KOPF = RECH_KOPF.ID WHERE RECH_KOPF.ID = " & CStr(ID_RECH_KOPF))
        If mytab.Rows.Count = 0 OrElse mytab.Rows(0).Item("LIEFER_DOKUMENT").ToString = "" Then
            mytab = Nothing
            Return ""
        End If
        Dim returnvalue As String = PathDokInFilesystem & "\" & mytab.Rows(0).Item("TYP").ToString & "\LIEFER\" &
               mytab.Rows(0).Item("LIEFER_DOKUMENT").ToString
        mytab = Nothing
        Return returnvalue
    End Function

    ''' <summary>
    ''' Builds the print file path in ABGESCHL from the invoice name with its extension replaced,
    ''' e.g. "R1.pdf" becomes root\TYP\ABGESCHL\R1.prnx, matching where ConvertFile writes it.
    ''' </summary>
    Function FileNamePRNX(ByVal ID_RECH_KOPF As Integer) As String
        Dim mytab As DataTable = DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS.TYP," &
                  "RECH_KOPF_DOKUMENTE.RECH_DOKUMENT " &
                  "FROM RECH_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " &
                  "LEFT JOIN RECH_KOPF_DOKUMENTE ON RECH_KOPF_DOKUMENTE.ID_RECH_KOPF = RECH_KOPF.ID WHERE RECH_KOPF.ID = " & CStr(ID_RECH_KOPF))
        If mytab.Rows.Count = 0 OrElse mytab.Rows(0).Item("RECH_DOKUMENT").ToString = "" Then
            mytab = Nothing
            Return ""
        End If
        Dim returnvalue As String = PathDokInFilesystem & "\" & mytab.Rows(0).Item("TYP").ToString & "\ABGESCHL\" &
               System.IO.Path.GetFileNameWithoutExtension(mytab.Rows(0).Item("RECH_DOKUMENT").ToString) & ".prnx"
        mytab = Nothing
        Return returnvalue
    End Function

    ''' <summary>
    ''' Confirms the root folder and, for each address type with IST_RECHNUNG=1, its TYP folder plus
    ''' the PROBE, ABGESCHL, LIEFER and STORNO subfolders; it returns True immediately in database
    ''' mode.
    ''' </summary>
    Function CheckAllPath() As Boolean
        ' Every Exit Function below therefore returns False.
        CheckAllPath = False
        If Not IsFileSystem Then Return True

        Dim Filepath As String = CalbeTra.c_format.PathEnviroVariables(PathDokInFilesystem).Trim
        If Microsoft.VisualBasic.Right(Filepath, 1) = "\" Then
            Filepath = Microsoft.VisualBasic.Mid(Filepath, 1, Len(Filepath) - 1)
        End If
        ' The string is treated as a sequence of characters, so any single character from the
        ' invalid path set fails the check.
        If Filepath.Intersect(System.IO.Path.GetInvalidPathChars).Any Then
            LanviVo.C_MssgBox.Meldung("FE-GL-25 {" & Filepath & "}{" & ColString("2608") & "}", MsgBoxStyle.Critical)
            Exit Function
        End If
        If CheckPath(Filepath) = False Then Exit Function

        Dim mytab As DataTable = DorlaVex.C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE IST_RECHNUNG=1")
        For i = 0 To mytab.Rows.Count - 1
            ' OrElse stops at the first failing folder of a type, and any failure ends the whole
            ' check with False.
            If CheckPath(Filepath & "\" & mytab.Rows(i).Item("TYP").ToString) = False OrElse
           CheckPath(Filepath & "\" & mytab.Rows(i).Item("TYP").ToString & "\PROBE") = False OrElse
           CheckPath(Filepath & "\" & mytab.Rows(i).Item("TYP").ToString & "\ABGESCHL") = False OrElse
           CheckPath(Filepath & "\" & mytab.Rows(i).Item("TYP").ToString & "\LIEFER") = False OrElse
           CheckPath(Filepath & "\" & mytab.Rows(i).Item("TYP").ToString & "\STORNO") = False Then Exit Function
        Next
        mytab = Nothing
        Return True
    End Function
End Class
