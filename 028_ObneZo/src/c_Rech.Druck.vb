' Renders an invoice to PDF and files the result. Druck prepares the invoice data, either by
' computing taxes or by negating amounts, and then calls ReportAktualize. ReportAktualize picks a
' target folder and file name, renders a Storno, delivery-note or invoice document, and records
' the file name, user and time in RECH_KOPF_DOKUMENTE. C_Dok_File_Rech.IsFileSystem decides
' whether documents are kept as files or in database columns, and ReportAktualize branches on it
' throughout. The two-argument ReportAktualize chooses a template through getReportVorlage or
' getReportVorlageLieferschein, and the *_SetStandart helpers write column-model strings into
' RECH_KOPF.
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraReports.UI


Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports Microsoft.Data.SqlClient
Imports LanreTo
Imports CylaRa
Imports C_DP = DorlaVex

Partial Public Class C_Rech

    ''' <summary>
    ''' Returns False only when the path check fails. Once that check passes, the result is True
    ''' even if no PDF was produced, so callers cannot use the return value to detect a failed
    ''' export.
    ''' </summary>
    Public Shared Function Druck(ByRef MainForm As Object, ByVal pIdRechKopf As Integer,
                                ByVal pReportTyp As ReportTyp, ByVal pStrRepTemplatatePath As String, Optional bolSpecialMinus As Boolean = False) As Boolean

        ' This check runs before any UPDATE, so a False result leaves the invoice rows untouched.
        If new C_Dok_File_Rech().CheckAllPath() = false Then
            Return False
        end if
        
        Dim objRech As New C_Rech
        Druck = False


        ' With bolSpecialMinus, the head totals and the line tables are sign-flipped in place
        ' before rendering, and MakeTaxes is skipped.
        If bolSpecialMinus = True Then
            ' Multiplies every header amount by -1. For example, NETTOPREIS 100 is stored as -100,
            ' so the rendered report shows negative totals.
            C_DP.C_Data.ExecuteSQL("UPDATE RECH_KOPF Set NETTOPREIS = -1*NETTOPREIS,NETTOPREIS_HOLZ = -1*NETTOPREIS_HOLZ,NETTOPREIS_WAREN = -1*NETTOPREIS_WAREN,NETTOPREIS_ABSCHLAG = -1*NETTOPREIS_ABSCHLAG,RECH_KOPF.SKONTO1_PREIS = -1*SKONTO1_PREIS,RECH_KOPF.SKONTO2_PREIS = -1*SKONTO2_PREIS,BRUTTOPREIS = -1*BRUTTOPREIS,BRUTTOPREIS_SKONTO1 = -1*BRUTTOPREIS_SKONTO1,BRUTTOPREIS_SKONTO2 = -1*BRUTTOPREIS_SKONTO2,SKONTO_GRUND = -1*SKONTO_GRUND FROM RECH_KOPF WHERE RECH_KOPF.ID = " & pIdRechKopf)
            RechMinus(pIdRechKopf)
        Else
            MakeTaxes(pIdRechKopf)
        End If


        ' For a Probedruck with a missing or empty template, only an information message is shown.
        ' Printing still continues with the empty or missing path.
        If pReportTyp = ReportTyp.Probedruck Then
            If pStrRepTemplatatePath = "" OrElse Not System.IO.File.Exists(pStrRepTemplatatePath) Then
                C_MssgBox.Meldung("IN-RE-09", ucMssgBoxTyp.Information, "", "")
            End If
        End If
        ' An empty string means no PDF was written, either because a step was aborted or because
        ' the export did not produce a file.
        Dim StrPdfPath As String = ReportAktualize(pIdRechKopf, pReportTyp, pStrRepTemplatatePath)

        If bolSpecialMinus = True Then RechMinus(pIdRechKopf)

        ' Follow-up work (SaveHAB_RECH_DATA, locking, Create_XRech) happens only when a PDF path
        ' came back.
        If StrPdfPath <> "" Then
            SaveHAB_RECH_DATA(pIdRechKopf)

            If pReportTyp = ReportTyp.Ausdruck Then
                ' When the app setting is on, a final printout stamps the current user and server
                ' time as the lock on the invoice header.
                If C_AppSettings.GetAppSettings(Of Boolean)("RECH_DRUCK_GESPERRT") Then
                    C_DP.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_USERS_GESPERRT = " & LanviVo.C_SharedData.ID_User & ",DATUM_GESPERRT = GETDATE() WHERE RECH_KOPF.ID = " & pIdRechKopf)
                End If
                Create_XRech(MainForm, "", pIdRechKopf, New ArrayList())
            End If
        End If

        Druck = True

    End Function

    ''' <summary>
    ''' Negates the price columns of the holz, waren, mwst and abschlag rows for one invoice. Two
    ''' calls cancel out, which Druck relies on.
    ''' </summary>
    Private Shared Sub RechMinus(ByVal pIdRechKopf As Integer)
        C_DP.C_Data.ExecuteSQL("UPDATE RECH_HOLZ     SET PREIS = -1*PREIS,PREIS_EINH = -1*PREIS_EINH WHERE ID_RECH_KOPF = " & pIdRechKopf)
        C_DP.C_Data.ExecuteSQL("UPDATE RECH_WAREN    SET PREIS = -1*PREIS,PREIS_EINH = -1*PREIS_EINH WHERE ID_RECH_KOPF = " & pIdRechKopf)
        C_DP.C_Data.ExecuteSQL("UPDATE RECH_MWST     SET PREIS = -1*PREIS,PREIS_GRUND= -1*PREIS_GRUND,PREIS_SKONTO=-1*PREIS_SKONTO,PREIS_GRUND_SKONTO=-1*PREIS_GRUND_SKONTO WHERE ID_RECH_KOPF = " & pIdRechKopf)
        C_DP.C_Data.ExecuteSQL("UPDATE RECH_ABSCHLAG SET PREIS = -1*PREIS,PREIS_GRUND= -1*PREIS_GRUND WHERE ID_RECH_KOPF = " & pIdRechKopf)
    End Sub


    ''' <summary>
    ''' Returns the full PDF path on success and "" on any early exit. The template path is also
    ''' stored as the last-used template for the invoice or delivery-note kind.
    ''' </summary>
    Public Shared Function ReportAktualize(ByVal pIdRechKopf As Integer, ByVal pReportTyp As ReportTyp,
                                      ByVal pStrRepTemplatePath As String) As String

        ReportAktualize = ""
        Dim FilterDoc As String = ""
        Dim strPdfPath As String = ""
        Dim strPdfDescription As String = ""
        Dim objFileHandling As New C_Dok_File_Rech

        Dim strSelect As String = "SELECT RECH_KOPF.NUMMER,ADR.NUMMER AS ADRNUMMER,T_KAT_ADRESS.TYP FROM RECH_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS LEFT Join ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU " & "WHERE RECH_KOPF.ID =  " & pIdRechKopf

        Dim mst As System.IO.MemoryStream
        Dim dt As DataTable

        ' Assumes the invoice exists. With no row, Rows(0) throws before any file work begins.
        dt = C_DP.C_Data.Table(strSelect)
        ' The invoice number becomes the PDF document description passed to
        ' AddPdfDocumentDescription.
        strPdfDescription = dt.Rows(0)("NUMMER").ToString()


        ' In database mode, the PDF is first written to the Windows temp folder and later read
        ' back into a VARBINARY column.
        If Not objFileHandling.IsFileSystem Then
            FilterDoc = C_SharedData.WindowsTempPath
            If FilterDoc = "" Or Not System.IO.Directory.Exists(FilterDoc) Then
                C_MssgBox.Meldung("FE-GL-47{" & FilterDoc & "}", ucMssgBoxTyp.Critical, "", "")
                Exit Function
            End If
            ' Guarantees a trailing separator so the file name can be appended directly. For
            ' example, C:\Temp becomes C:\Temp\.
            If Microsoft.VisualBasic.Right(FilterDoc, 1) <> "\" Then
                FilterDoc = FilterDoc & "\"
            End If
        Else
            ' In file-system mode, the folder is <PathDokInFilesystem>\<address TYP>\ plus a
            ' subfolder per report type. Any other report type leaves FilterDoc as "".
            Select Case pReportTyp
                Case ReportTyp.Lieferschein
                    FilterDoc = objFileHandling.PathDokInFilesystem & "\" & dt.Rows(0)("TYP") & "\LIEFER\"

                Case ReportTyp.Storno
                    FilterDoc = objFileHandling.PathDokInFilesystem & "\" & dt.Rows(0)("TYP") & "\STORNO\"

                Case ReportTyp.Ausdruck
                    FilterDoc = objFileHandling.PathDokInFilesystem & "\" & dt.Rows(0)("TYP") & "\ABGESCHL\"

                Case ReportTyp.Probedruck
                    FilterDoc = objFileHandling.PathDokInFilesystem & "\" & dt.Rows(0)("TYP") & "\PROBE\"

            End Select
        End If


        ' File names by type, for invoice number R100 and address number 55: Lieferschein gives
        ' Liefer_R100.pdf, Ausdruck and Storno give R100_55.pdf, and Probedruck gives R100.pdf.
        ' Characters that are illegal in file names become "_".
        Select Case pReportTyp
            Case ReportTyp.Lieferschein
                strPdfPath = FilterDoc & C_format.replaceIlegallCharFilename("Liefer_" & dt.Rows(0)("NUMMER").ToString(), "_") & ".pdf"

            Case ReportTyp.Ausdruck, ReportTyp.Storno
                strPdfPath = FilterDoc & C_format.replaceIlegallCharFilename(dt.Rows(0)("NUMMER").ToString() & "_" & dt.Rows(0)("ADRNUMMER").ToString(), "_") & ".pdf"

            Case ReportTyp.Probedruck
                strPdfPath = FilterDoc & C_format.replaceIlegallCharFilename(dt.Rows(0)("NUMMER").ToString(), "_") & ".pdf"

            ' For other report types, no file name is appended, so strPdfPath is only the folder.
            Case Else
                strPdfPath = FilterDoc

        End Select
        dt = Nothing


        ' The old file is removed first, so the File.Exists check further down only succeeds if
        ' this run's export actually wrote the file. If the delete fails, a message is shown and
        ' "" is returned.
        If IO.File.Exists(strPdfPath) Then
            Try
                System.IO.File.Delete(strPdfPath)
            Catch objErr As Exception
                C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & strPdfPath & vbCrLf & vbCrLf & objErr.Message, ucMssgBoxTyp.Critical, "", "")
                Exit Function
            End Try
        End If
        mst = Nothing


        Select Case pReportTyp

            ' A Storno is built from the saved PRNX of the original print, taken from
            ' RECH_KOPF_DOKUMENTE in database mode or from FileNamePRNX in file-system mode.
            Case ReportTyp.Storno
                Dim PDfData As Byte() = Nothing
                If objFileHandling.IsFileSystem = False Then
                    ' The leading "0" in the SQL text is joined to the id, so id 12 becomes
                    ' ID_RECH_KOPF =012, which SQL Server reads as 12. The same pattern appears in
                    ' the later statements.
                    PDfData = C_DP.C_Data.VarBinaryValue("Select DRUCK_PRNX_FILE FROM RECH_KOPF_DOKUMENTE  WHERE ID_RECH_KOPF =0" & pIdRechKopf)
                Else
                    Dim strFilepath As String = objFileHandling.FileNamePRNX(pIdRechKopf)
                    If System.IO.File.Exists(strFilepath) = True Then
                        PDfData = System.IO.File.ReadAllBytes(strFilepath)
                    End If
                End If
                ' With no stored PRNX, the Storno document is rendered fresh, saved as PRNX to the
                ' same place a later Storno would read from, and then used.
                If PDfData Is Nothing Then
                    'Wenn noch kein Prnx dokument vorhanden ist,dann 
                    mst = New System.IO.MemoryStream()
                    Using doc As XtraReport = CreateRechnungDocument(pIdRechKopf, ReportTyp.Storno, pStrRepTemplatePath)
                        ' If the document cannot be created, the function returns "" without
                        ' exporting anything.
                        If doc Is Nothing Then Exit Function
                        doc.PrintingSystem.SaveDocument(mst)
                    End Using

                    If objFileHandling.IsFileSystem = False Then
                        C_DP.C_Data.ExecuteSQL("UPDATE RECH_KOPF_DOKUMENTE Set DRUCK_PRNX_FILE =@DRUCK_DOKUMENT  WHERE ID_RECH_KOPF =0" & pIdRechKopf, C_DP.C_Data.ParBindVarBinary("@DRUCK_DOKUMENT", mst.ToArray()))
                    Else
                        Dim strFileNamePrnx As String = objFileHandling.FileNamePRNX(pIdRechKopf)
                        Dim imageData As Byte() = mst.ToArray()
                        Dim fs = New System.IO.FileStream(strFileNamePrnx, System.IO.FileMode.Create)
                        fs.Write(imageData, 0, imageData.Length)
                        fs.Close()
                    End If

                    PDfData = mst.ToArray()
                End If

                If PDfData Is Nothing Then Exit Select

                Using PrintSystem As PrintingSystem = New PrintingSystem()
                    PrintSystem.LoadDocument(New System.IO.MemoryStream(PDfData))
                    Dim OBJrECH As New C_Rech
                    ' CreateStornoDocument works on the loaded printing system before it is
                    ' exported to PDF.
                    OBJrECH.CreateStornoDocument(PrintSystem, pIdRechKopf)
                    PrintSystem.ExportToPdf(strPdfPath, C_PrintXtra.AddPdfDocumentDescription(strPdfDescription, "Rechnung", C_SharedData.User_Lang, C_Optionen.GetNumber("PDFQUALITY")))
                End Using
            Case ReportTyp.Lieferschein
                Using reportLieferschein As XtraReport = C_Reports.Get_R_RechLieferschein(pStrRepTemplatePath, pIdRechKopf)
                    reportLieferschein.ExportToPdf(strPdfPath, C_PrintXtra.AddPdfDocumentDescription(strPdfDescription, "Lieferschein", C_SharedData.User_Lang, C_Optionen.GetNumber("PDFQUALITY")))
                End Using

            ' Invoices and Probedruck are exported directly. The PRNX snapshot kept in mst is what
            ' a later Storno loads.
            Case Else
                mst = New System.IO.MemoryStream()
                Using doc As XtraReport = CreateRechnungDocument(pIdRechKopf, pReportTyp, pStrRepTemplatePath)
                    If doc Is Nothing Then Exit Function
                    doc.ExportToPdf(strPdfPath, C_PrintXtra.AddPdfDocumentDescription(strPdfDescription, "Rechnung", C_SharedData.User_Lang, C_Optionen.GetNumber("PDFQUALITY")))
                    doc.PrintingSystem.SaveDocument(mst)

                    ' In file-system mode, only a final printout keeps its PRNX, stored beside the
                    ' PDF with the .prnx extension.
                    If objFileHandling.IsFileSystem AndAlso pReportTyp = ReportTyp.Ausdruck Then
                        Dim StrSavePath As String = System.IO.Path.ChangeExtension(strPdfPath, ".prnx")
                        Dim imageData As Byte() = mst.ToArray()
                        Dim fs = New System.IO.FileStream(StrSavePath, System.IO.FileMode.Create)
                        fs.Write(imageData, 0, imageData.Length)
                        fs.Close()
                    End If
                End Using
        End Select

        ' Only a newly exported file is recorded, because any older file was deleted above.
        If IO.File.Exists(strPdfPath) Then
            strSelect = ""
            'Pfade in der Tabelle aktuallsieren
            Select Case pReportTyp
                Case ReportTyp.Storno
                    strSelect = "UPDATE RECH_KOPF_DOKUMENTE SET  DATUM_RECH_STORNO_DOKUMENT = GETDATE() , ID_USERS_RECH_STORNO_DOKUMENT =" & LanviVo.C_SharedData.ID_User & ", RECH_STORNO_DOKUMENT ='" & IO.Path.GetFileName(strPdfPath).Replace("'", "''") & "' WHERE ID_RECH_KOPF =0" & pIdRechKopf

                Case ReportTyp.Lieferschein
                    ' An empty template path is stored as NULL. Otherwise, single quotes are
                    ' doubled so the path fits inside the SQL literal.
                    strSelect = "UPDATE RECH_KOPF_DOKUMENTE Set  DATUM_LIEFER_DOKUMENT = GETDATE() , ID_USERS_LIEFER_DOKUMENT =" & LanviVo.C_SharedData.ID_User & ", LIEFER_LAST_TEMPLATE_PATH = " & IIf(pStrRepTemplatePath = "", "NULL", "'" & Replace(pStrRepTemplatePath, "'", "''") & "'") & " ," & " LIEFER_DOKUMENT =" & "'" & IO.Path.GetFileName(strPdfPath).Replace("'", "''") & "'" & " WHERE ID_RECH_KOPF =0" & pIdRechKopf

                Case Else
                    strSelect = "UPDATE RECH_KOPF_DOKUMENTE SET  DATUM_RECH_DOKUMENT = GETDATE() , ID_USERS_RECH_DOKUMENT =" & LanviVo.C_SharedData.ID_User & ", RECH_LAST_TEMPLATE_PATH = " & IIf(pStrRepTemplatePath = "", "NULL", "'" & Replace(pStrRepTemplatePath, "'", "''") & "'") & " ," & " RECH_DOKUMENT =" & "'" & IO.Path.GetFileName(strPdfPath).Replace("'", "''") & "'" & " WHERE ID_RECH_KOPF =0" & pIdRechKopf

            End Select

            If strSelect <> "" Then

                ' The RECH_KOPF_DOKUMENTE row is created on first use, so the UPDATE below always
                ' has a row to change.
                If C_DP.C_Data.Table("SELECT COUNT(ID) as CNT FROM RECH_KOPF_DOKUMENTE WHERE  ID_RECH_KOPF =0" & pIdRechKopf).Rows(0)(0) = 0 Then
                    C_DP.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF_DOKUMENTE( ID_RECH_KOPF )  VALUES (" & pIdRechKopf & ") ")
                End If

                C_DP.C_Data.ExecuteSQL(strSelect)

                ' In database mode, the temp PDF is read back and stored in the column that
                ' matches the report type.
                If objFileHandling.IsFileSystem = False Then
                    Dim fs As System.IO.FileStream
                    fs = New System.IO.FileStream(strPdfPath, System.IO.FileMode.Open, IO.FileAccess.Read)
                    Dim fileInf As New System.IO.FileInfo(strPdfPath)


                    ' create a byte array of file stream length
                    Dim bytes((fs.Length) - 1) As Byte
                    'read block of bytes from stream into the byte array
                    fs.ReadExactly(bytes, 0, fs.Length)
                    'close the File Stream
                    fs.Close()


                    Select Case pReportTyp
                        Case ReportTyp.Storno
                            strSelect = "UPDATE RECH_KOPF_DOKUMENTE SET RECH_STORNO_DOKUMENT_FILE = @DOKUMENT_FILE WHERE ID_RECH_KOPF =0" & pIdRechKopf
                        Case ReportTyp.Lieferschein
                            strSelect = "UPDATE RECH_KOPF_DOKUMENTE Set LIEFER_DOKUMENT_FILE = @DOKUMENT_FILE WHERE ID_RECH_KOPF =0" & pIdRechKopf
                        Case Else
                            strSelect = "UPDATE RECH_KOPF_DOKUMENTE SET RECH_DOKUMENT_FILE = @DOKUMENT_FILE WHERE ID_RECH_KOPF =0" & pIdRechKopf
                    End Select

                    C_DP.C_Data.ExecuteSQL(strSelect, C_DP.C_Data.ParBindVarBinary("@DOKUMENT_FILE", bytes))

                    ' For a final printout, the PRNX snapshot is also kept in the database so a
                    ' later Storno can load it.
                    If pReportTyp = ReportTyp.Ausdruck AndAlso mst IsNot Nothing Then
                        C_DP.C_Data.ExecuteSQL("UPDATE RECH_KOPF_DOKUMENTE SET DRUCK_PRNX_FILE =@DRUCK_DOKUMENT  WHERE ID_RECH_KOPF =0" & pIdRechKopf, C_DP.C_Data.ParBindVarBinary("@DRUCK_DOKUMENT", mst.ToArray()))
                    End If
                End If

                Return strPdfPath
            End If

        End If

    End Function
    ''' <summary>
    ''' The derived table MAIN always yields one row, even when the invoice or its document row is
    ''' missing, so Rows(0) is safe to read. The method returns the last-used template if that file
    ''' exists, otherwise the address type's standard template if it exists, otherwise "".
    ''' </summary>
    Public Shared Function getReportVorlage(pIdRechKopf As Integer) As String
        getReportVorlage = ""
        Dim dt As DataTable = C_DP.C_Data.Table(
            "SELECT RECH_DOC.RECH_LAST_TEMPLATE_PATH,   T_KAT_ADRESS.TEMPLATE_PATH_STANDART " &
            " FROM  ( select " & pIdRechKopf & "  as ID ) AS MAIN  LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = MAIN.ID  LEFT JOIN RECH_KOPF_DOKUMENTE RECH_DOC on RECH_DOC.ID_RECH_KOPF = RECH_KOPF.ID  LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " & "")
        If dt.Rows(0)("RECH_LAST_TEMPLATE_PATH").ToString <> "" AndAlso System.IO.File.Exists(dt.Rows(0)("RECH_LAST_TEMPLATE_PATH").ToString()) Then
            getReportVorlage = dt.Rows(0)("RECH_LAST_TEMPLATE_PATH").ToString()
        ElseIf dt.Rows(0)("TEMPLATE_PATH_STANDART").ToString <> "" AndAlso System.IO.File.Exists(dt.Rows(0)("TEMPLATE_PATH_STANDART").ToString()) Then
            getReportVorlage = dt.Rows(0)("TEMPLATE_PATH_STANDART").ToString()
        End If
        dt = Nothing
    End Function

    ''' <summary>
    ''' Same lookup as getReportVorlage, but it uses the delivery-note columns
    ''' LIEFER_LAST_TEMPLATE_PATH and TEMPLATE_PATH_LIEFER_REP_STANDART.
    ''' </summary>
    Public Shared Function getReportVorlageLieferschein(pIdRechKopf As Integer) As String
        getReportVorlageLieferschein = ""
        Dim dt As DataTable = C_DP.C_Data.Table(
            "SELECT RECH_DOC.LIEFER_LAST_TEMPLATE_PATH,   T_KAT_ADRESS.TEMPLATE_PATH_LIEFER_REP_STANDART " &
            " FROM  ( select " & pIdRechKopf & "  as ID ) AS MAIN  LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = MAIN.ID  LEFT JOIN RECH_KOPF_DOKUMENTE RECH_DOC on RECH_DOC.ID_RECH_KOPF = RECH_KOPF.ID  LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " & "")
        If dt.Rows(0)("LIEFER_LAST_TEMPLATE_PATH").ToString <> "" AndAlso System.IO.File.Exists(dt.Rows(0)("LIEFER_LAST_TEMPLATE_PATH").ToString()) Then
            getReportVorlageLieferschein = dt.Rows(0)("LIEFER_LAST_TEMPLATE_PATH").ToString()
        ElseIf dt.Rows(0)("TEMPLATE_PATH_LIEFER_REP_STANDART").ToString <> "" AndAlso System.IO.File.Exists(dt.Rows(0)("TEMPLATE_PATH_LIEFER_REP_STANDART").ToString()) Then
            getReportVorlageLieferschein = dt.Rows(0)("TEMPLATE_PATH_LIEFER_REP_STANDART").ToString()
        End If
        dt = Nothing
    End Function

    ''' <summary>
    ''' The template is chosen by report type: delivery notes use the delivery-note lookup, and
    ''' every other type uses getReportVorlage.
    ''' </summary>
    Public Shared Function ReportAktualize(ByVal pIdRechKopf As Integer, ByVal pReportType As ReportTyp) As String
        Dim strRepLast As String = ""
        If pReportType = ReportTyp.Lieferschein Then
            ' Delivery notes use the template from getReportVorlageLieferschein, which is
            ' recorded in LIEFER_LAST_TEMPLATE_PATH.
            Return ReportAktualize(pIdRechKopf, pReportType, getReportVorlageLieferschein(pIdRechKopf))
        End If
        strRepLast = getReportVorlage(pIdRechKopf)
        Return ReportAktualize(pIdRechKopf, pReportType, strRepLast)
    End Function


    ''' <summary>
    ''' Writes CONFIG_HOLZ in every case, using the built-in default when no standard model row
    ''' exists. Returns True only when a standard model was found.
    ''' </summary>
    Private Shared Function HolzSpalte_SetStandart(ByVal pIdRechKopf As Integer) As Boolean
        HolzSpalte_SetStandart = False
        Dim strTypRech As String = C_DP.C_Data.Table("SELECT TYP FROM RECH_KOPF LEFT JOIN T_KAT_ADRESS ON RECH_KOPF.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID WHERE RECH_KOPF.ID = 0" & pIdRechKopf).Rows(0)("TYP").ToString
        Dim StrStandard As String = CalneRio.C_Uni.StandardModel("VIEW_RECH_HDS_" & strTypRech)
        Dim StandartModelAbrechnen As String = "57;59;60;62|1|0"
        Dim dt As DataTable = C_DP.C_Data.Table(StrStandard)
        If dt.Rows.Count > 0 Then
            Dim arrModelHds() = Split(dt.Rows(0)("MODEL").ToString, "|")
            ' Pads the split result to four elements so indexes 2 and 3 can be read. Padded slots
            ' are Nothing.
            ReDim Preserve arrModelHds(3)
            ' For MODEL "a|b", the padded array is {a, b, Nothing, Nothing}, which yields "b|1|0".
            ' Only padded slots count as missing here; an empty segment such as the third one in
            ' "a|b|" is taken as "".
            Dim strHDS As String = If(IsNothing(arrModelHds(2)) = True, arrModelHds(1), arrModelHds(2))
            Dim strSortOrder As String = If(IsNothing(arrModelHds(3)) = True, "0", arrModelHds(3))
            StandartModelAbrechnen = strHDS & "|" & "1|" & strSortOrder
            HolzSpalte_SetStandart = True
        End If
        dt = Nothing
        C_DP.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET CONFIG_HOLZ = @CONFIG_HOLZ WHERE ID  = " & pIdRechKopf, New SqlParameter("@CONFIG_HOLZ", StandartModelAbrechnen))
    End Function
    ''' <summary>
    ''' Copies the standard MODEL string unchanged into CONFIG_WAREN, or the built-in default if no
    ''' row is found. Returns True only when a standard model was found.
    ''' </summary>
    Private Shared Function ArtikelSpalte_SetStandart(ByVal pIdRechKopf As Integer) As Boolean
        ArtikelSpalte_SetStandart = False
        Dim strTypRech As String = C_DP.C_Data.Table("SELECT TYP FROM RECH_KOPF LEFT JOIN T_KAT_ADRESS ON RECH_KOPF.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID WHERE RECH_KOPF.ID = 0" & pIdRechKopf).Rows(0)("TYP").ToString

        Dim strModelDefault As String = "105;103|0|0"
        ' The view name is "VIEW_RECH_ARTIKEL" followed directly by the address TYP, with no
        ' separator.
        Dim StrStandard As String = CalneRio.C_Uni.StandardModel("VIEW_RECH_ARTIKEL" & strTypRech)
        Dim dt As DataTable = C_DP.C_Data.Table(StrStandard)
        If dt.Rows.Count > 0 Then
            strModelDefault = dt.Rows(0)("MODEL").ToString
            ArtikelSpalte_SetStandart = True
        End If
        dt = Nothing
        C_DP.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET CONFIG_WAREN = @CONFIG_WAREN WHERE ID  = " & pIdRechKopf, New SqlParameter("@CONFIG_WAREN", strModelDefault))
    End Function

End Class
