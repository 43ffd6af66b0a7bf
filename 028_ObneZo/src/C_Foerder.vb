' Deletes funding header records together with their dependent rows, exports a funding report as a
' PDF into the Windows temp folder, and picks the report template to use. DruckReport calls
' GenerateReport, which may clear the template path it is given, and only for report type
' FORDER_LEIST stores the PDF bytes and that template path in FOERDER_KOPF.
' GetDefaultReportTemplate later reads that stored path back. All members are shared, and all
' database work goes through C_Data.
Imports DevExpress.XtraReports.UI
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports JaldeRio
Imports MidetorNGrep


''' <summary>
''' Holds only shared members; the private constructor keeps it from being instantiated.
''' </summary>
Public Class C_Foerder


  Private Sub New()
    ' to make this class uninstanciable: declare the constructor as Private
  End Sub


  ''' <summary>
  ''' Takes a comma-separated list of header IDs and returns True only if the last deletion that ran
  ''' was committed. A refused deletion or an error stops the loop and returns False, but deletions
  ''' already committed for earlier IDs stay in place.
  ''' </summary>
  Public Shared Function Delete(IDs As String) As Boolean
    Delete = False
    Dim strNummer As String = ""
    Dim arIDs() As String = Split(IDs, ",")
    Dim intID As Integer
    Dim dtNummer As DataTable
    For i As Integer = 0 To arIDs.Length - 1
      ' Prefixing "0" turns an empty entry into "0", so blanks in the list, as in "5,,7", give 0
      ' and are skipped.
      intID = 0 & Trim(arIDs(i))
      If intID = 0 Then Continue For
      '--------------------------------------------
      strNummer = "  select RECH_WAREN_FORDER_TATIGKEITSNACHWEIS.ID 
                        FROM RECH_WAREN_FORDER_TATIGKEITSNACHWEIS
                            INNER JOIN FORDER_TATIGKEITSNACHWEIS ON FORDER_TATIGKEITSNACHWEIS.ID = RECH_WAREN_FORDER_TATIGKEITSNACHWEIS.ID_FORDER_TATIGKEITSNACHWEIS
                            WHERE FORDER_TATIGKEITSNACHWEIS.ID_FORDER_KOPF = 0" & intID
      ' Stops the whole loop as soon as any activity record of this header is referenced by an
      ' invoice row.
      If C_Data.Table(strNummer).Rows.Count > 0 Then
        C_MssgBox.Meldung("FE-FD-01", ucMssgBoxTyp.MB_ICO_STP, "", "")
        Delete = False
        Exit For
      End If

      dtNummer = C_Data.Table("SELECT NUMMER FROM FOERDER_KOPF WHERE ID = " & intID)
      If dtNummer.Rows.Count = 1 Then strNummer = dtNummer.Rows(0).Item("NUMMER").ToString() Else strNummer = ""
      dtNummer = Nothing

      ' Answering No skips only this ID and moves on to the next one.
      If C_MssgBox.Meldung("SI-GL-11{" & strNummer & "}", ucMssgBoxTyp.MB_ICO_FRG, "", "") = MsgBoxResult.No Then Continue For

      C_Data.BeginTransaction()
      Try

        ' Runs as one batch inside the transaction. The two subquery deletes must come before
        ' FORDER_TATIGKEITSNACHWEIS is emptied, because afterwards their subqueries would find no
        ' IDs.
        C_Data.Table("DELETE FROM FORDER_DOKUMENTE WHERE ID_FORDER_KOPF = " & intID & vbCrLf &
                     "DELETE FROM ALERT WHERE ID_FOERDER_KOPF = " & intID & vbCrLf &
                     "DELETE FROM FORDER_LEISTUNGSKALKULATION WHERE ID_FORDER_KOPF = " & intID & vbCrLf &
                     "DELETE FROM FORDER_TATIGKEITSNACHWEIS_T_GEMARKUNG WHERE ID_FORDER_TATIGKEITSNACHWEIS IN (SELECT ID FROM FORDER_TATIGKEITSNACHWEIS WHERE ID_FORDER_KOPF = " & intID & ")" & vbCrLf &
                     "DELETE FROM FORDER_TATIGKEITSNACHWEIS_T_QUASATOR   WHERE ID_FORDER_TATIGKEITSNACHWEIS IN (SELECT ID FROM FORDER_TATIGKEITSNACHWEIS WHERE ID_FORDER_KOPF = " & intID & ")" & vbCrLf &
                     "DELETE FROM FORDER_TATIGKEITSNACHWEIS WHERE ID_FORDER_KOPF = " & intID & vbCrLf &
                     "DELETE FROM FOERDER_KOPF WHERE ID = " & intID)

        C_Data.Commit()
        Delete = True
      Catch ex As Exception
        C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.MB_ICO_STP, "", "")
        C_Data.Rollback()
        Delete = False
        Exit For
      End Try
    Next

  End Function

  ''' <summary>
  ''' Returns the full PDF path, or "" if the temp folder is unusable, an old file cannot be
  ''' removed, or the export produced no file.
  ''' </summary>
  Public Shared Function DruckReport(ID_Kopf As Integer, strRepTyp As String, strTemplate As String) As String
    DruckReport = ""
    Dim strDir As String = LanviVo.C_SharedData.WindowsTempPath
    Dim pdfFile As String = ""

    If strDir = "" Or Not IO.Directory.Exists(strDir) Then C_MssgBox.Meldung("FE-GL-47{" & strDir & "}", ucMssgBoxTyp.MB_ICO_STP, "", "") : Exit Function

    ' Ensures that the directory and file name join into a valid path.
    If Strings.Right(strDir, 1) <> "\" Then strDir = strDir & "\"
    Dim strSQL As String = " SELECT NUMMER FROM FOERDER_KOPF WHERE ID =0" & ID_Kopf
    Dim Dok_Name As String = "FOERDER"

    Dim dtTemp As DataTable = DorlaVex.C_Data.Table(strSQL)
    If dtTemp.Rows.Count > 0 Then
      If dtTemp.Rows(0).Item("NUMMER").ToString <> "" Then
        Dok_Name = CStr(dtTemp.Rows(0).Item("NUMMER").ToString)
      End If
    End If
    ' The name is NUMMER, or "FOERDER" if NUMMER is missing or empty, plus a yyyyMMdd_HHmmss
    ' stamp, for example FOERDER_<stamp>.pdf.
    pdfFile = Dok_Name & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".pdf"
    dtTemp = Nothing
    pdfFile = CalbeTra.c_format.replaceIlegallCharFilename(pdfFile, "_")

    ' An older file with the same name is removed first; if that fails, the function exits and
    ' returns "".
    If IO.File.Exists(strDir & pdfFile) Then
      Try
        IO.File.Delete(strDir & pdfFile)
      Catch ex As Exception
        LanviVo.C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & strDir.ToString & "\" & pdfFile.ToString & vbCrLf & vbCrLf & ex.Message, ucMssgBoxTyp.MB_ICO_STP, "", "")
        Exit Function
      End Try
    End If

    ' strTemplate is passed ByRef, so a template path whose file does not exist comes back as ""
    ' and is then stored as NULL below.
    Dim PDFReport As XtraReport = GenerateReport(ID_Kopf, strRepTyp, strTemplate)
    PDFReport.ExportToPdf(strDir & pdfFile, JalviVia.C_PrintXtra.AddPdfDocumentDescription(Dok_Name, "FOERDER_KOPF", LanviVo.C_SharedData.User_Lang, CType(C_Optionen.GetNumber("PDFQUALITY"), DevExpress.XtraPrinting.PdfJpegImageQuality)))


    If IO.File.Exists(strDir & pdfFile) Then
      If strRepTyp = "FORDER_LEIST" Then

        Dim fStream As New IO.FileStream(strDir & pdfFile, IO.FileMode.Open, IO.FileAccess.Read)
        Dim InfoFile As New IO.FileInfo(strDir & pdfFile)
        ' VB arrays take an upper bound, so a 1000-byte file gives indices 0 to 999.
        Dim FileBinär(CInt(fStream.Length) - 1) As Byte
        fStream.ReadExactly(FileBinär, 0, CInt(fStream.Length))
        fStream.Close()

        DorlaVex.C_Data.ExecuteSQL("UPDATE FOERDER_KOPF SET  DOKUMENT_NAME = @DOKUMENT_NAME ,DOKUMENT_LAST_TEMPLATE_PATH = @DOKUMENT_LAST_TEMPLATE_PATH ,DOKUMENT_FILE = @DOKUMENT_FILE WHERE ID =0" & ID_Kopf,
                                     C_Data.ParBindVarBinary("@DOKUMENT_FILE", FileBinär),
                                     New SqlParameter("@DOKUMENT_NAME", pdfFile),
                                     New SqlParameter("@DOKUMENT_LAST_TEMPLATE_PATH", If(strTemplate = "", CObj(DBNull.Value), CObj(strTemplate))))
      End If
      DruckReport = strDir & pdfFile
    Else
      DruckReport = ""
    End If

  End Function

  ''' <summary>
  ''' Falls back in order: this record's last template, then the template of the highest ID that has
  ''' one, then the project path. Each candidate is used only if its file exists.
  ''' </summary>
  Public Shared Function GetDefaultReportTemplate(ID_Kopf As Integer) As String

    Dim ProjektPath As String = ""

    Dim dtTemp As DataTable = DorlaVex.C_Data.Table("SELECT DOKUMENT_LAST_TEMPLATE_PATH FROM FOERDER_KOPF WHERE DOKUMENT_LAST_TEMPLATE_PATH IS NOT NULL AND ID=0" & ID_Kopf)
    If dtTemp.Rows.Count > 0 AndAlso IO.File.Exists(dtTemp.Rows(0).Item("DOKUMENT_LAST_TEMPLATE_PATH").ToString) Then
      Return dtTemp.Rows(0).Item("DOKUMENT_LAST_TEMPLATE_PATH").ToString
    End If

    dtTemp = Nothing

    Dim dtTemp_Max As DataTable = DorlaVex.C_Data.Table("SELECT DOKUMENT_LAST_TEMPLATE_PATH FROM FOERDER_KOPF WHERE ID IN ( SELECT MAX(ID) FROM FOERDER_KOPF WHERE DOKUMENT_LAST_TEMPLATE_PATH IS NOT NULL ) ")
    If dtTemp_Max.Rows.Count > 0 AndAlso IO.File.Exists(dtTemp_Max.Rows(0).Item("DOKUMENT_LAST_TEMPLATE_PATH").ToString) Then
      Return dtTemp_Max.Rows(0).Item("DOKUMENT_LAST_TEMPLATE_PATH").ToString
    End If

    dtTemp_Max = Nothing

    ' if not set use the template from project
    If IO.File.Exists(ProjektPath) Then
      Return ProjektPath
    Else
      Return ""
    End If

  End Function

  ''' <summary>
  ''' Clears a template path that names no existing file, so the caller sees the template actually
  ''' used and the report is built without it.
  ''' </summary>
  Public Shared Function GenerateReport(ID_Kopf As Integer, strRepTyp As String, ByRef strTemplate As String) As DevExpress.XtraReports.UI.XtraReport
    ' check if strTemplate not equal but not files
    If strTemplate <> "" AndAlso IO.File.Exists(strTemplate) = False Then
      strTemplate = ""
    End If

    Return MidetorNGrep.C_Reports.Get_R_Foerder(strTemplate, CStr(ID_Kopf), strRepTyp)

  End Function

End Class
