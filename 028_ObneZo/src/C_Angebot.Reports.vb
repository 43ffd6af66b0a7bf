' Builds the PDF document for an offer header record, writes it to the Windows temp folder and
' stores it in ANGEBOT_KOPF_DOKUMENTE, together with the user, the timestamp and the template path
' that was used. The overload without a template path reuses the last stored template path and
' then calls the full ReportAktualize. That method gets its XtraReport from CreateAngebotDocument,
' which builds the table rows and falls back to the layout for an empty path when the template is
' missing. ArtikelSpalte separately keeps the column selection string in
' ANGEBOT_KOPF.CONFIG_WAREN.
Imports LanviVo
Imports DorlaVex
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports MidetorNGgen
Imports DevExpress.XtraReports.UI
Imports System.IO

Partial Public Class C_Angebot

    ''' <summary>
    ''' Report kinds passed through to report creation. In this code only Ausdruck changes
    ''' behaviour: it also stores the printing-system document as DRUCK_PRNX_FILE.
    ''' </summary>
    Public Enum ReportTyp
        Probedruck = 1
        Ausdruck = 2
        Storno = 3
        Preview = 4
    End Enum

    ''' <summary>
    ''' Returns the full path of the written PDF, or "" when the temp folder is missing, the old
    ''' file can't be deleted, no report is produced or the export leaves no file.
    ''' </summary>
    Public Shared Function ReportAktualize(ByVal parentFrm As Form, ByVal ID_ANGEBOT_Kopf As Int32, ByVal rTyp As ReportTyp, ByVal strRepTemplatePath As String) As String
        Dim strReturn As String = ""
        '########### 10.1.2024 Laden des Path von Screenbereinigung bei Windows Temp
        Dim Path As String = C_SharedData.WindowsTempPath
        Dim strDOK As String = ""
        If Path = "" Or System.IO.Directory.Exists(Path) = False Then
            C_MssgBox.Meldung("FE-GL-47{" & Path & "}", ucMssgBoxTyp.Kritisch, "", "")
            Return strReturn
        End If
        If Right(Path, 1) <> "\" Then Path = Path & ("\")
        ' The "=0" prefix makes the literal "=042" for ID 42, which SQL reads as the number 42.
        Dim ReportFilter As String = " SELECT NUMMER FROM ANGEBOT_KOPF WHERE ID =0" & ID_ANGEBOT_Kopf
        Dim nrString As String = "Angebot"
        Dim strFile As String
        Dim ms As MemoryStream
        Dim dt As DataTable = C_Data.Table(ReportFilter)
        If dt.Rows.Count > 0 Then
            ' An empty or missing NUMMER keeps the default name, so the file becomes
            ' "Angebot.pdf".
            If dt.Rows(0)("NUMMER").ToString <> "" Then nrString = dt.Rows(0)("NUMMER").ToString
        End If
        strDOK = nrString & ".pdf"
        dt = Nothing
        ' Runs after the ".pdf" extension is appended, so the number and the extension are cleaned
        ' together before the name is combined with the folder.
        strDOK = C_Format.replaceIlegallCharFilename(strDOK, "_")


        strFile = IO.Path.Combine(Path, strDOK)
        ' Any earlier export with the same name is deleted first. If the delete fails, the user is
        ' told and "" is returned before the wait cursor is shown.
        If IO.File.Exists(strFile) = True Then
            Try
                IO.File.Delete(strFile)
            Catch ex As Exception
                Call C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & vbNewLine & "Path: " & Path.ToString & "\" & strDOK.ToString & vbNewLine & vbNewLine & ex.Message, ucMssgBoxTyp.Kritisch, "", "")
                Return strReturn
            End Try
        End If

        WaitCursor.Show(parentFrm)

        ms = Nothing
        ms = New MemoryStream
        Using report As XtraReport = CreateAngebotDocument(ID_ANGEBOT_Kopf, rTyp, strRepTemplatePath)
            ' CreateAngebotDocument returns Nothing after reporting a template error, so the wait
            ' cursor must be closed here before leaving.
            If report Is Nothing Then
                WaitCursor.Close()
                Return strReturn
            End If
            report.ExportToPdf(strFile, C_PrintXtra.AddPdfDocumentDescription(nrString, "Angebot", C_SharedData.User_Lang, C_Optionen.GetNumber("PDFQUALITY")))
            ' The same report is kept in memory in the printing-system format. It is used only for
            ' the Ausdruck update further down.
            report.PrintingSystem.SaveDocument(ms)
            If (File.Exists(strFile)) Then
                ' The exported PDF is read back from disk so that its exact bytes can be bound as
                ' the @DOKUMENT_FILE parameter.
                Dim fs As New FileStream(strFile, FileMode.Open, FileAccess.Read)
                Dim fi As New FileInfo(strFile)
                Dim num As Int32 = CInt(fs.Length)
                Dim data() As Byte = New Byte(num - 1) {}
                fs.ReadExactly(data, 0, fs.Length)
                fs.Close()
                ReportFilter = ""
                ' An empty template path is saved as NULL. Quotes are doubled in the path and in
                ' the file name because both are concatenated into the SQL.
                ReportFilter = "UPDATE ANGEBOT_KOPF_DOKUMENTE SET " &
                                      " DATUM_ANGEBOT_DOKUMENT = GETDATE() , ID_USERS_ANGEBOT_DOKUMENT =" & C_SharedData.ID_User & ", " &
                                      "ANGEBOT_LAST_TEMPLATE_PATH = " & IIf(strRepTemplatePath = "", "NULL", "'" & Replace(strRepTemplatePath, "'", "''") & "'") & " ," &
                                      " ANGEBOT_DOKUMENT ='" & strDOK.Replace("'", "''") & "'," &
                                      " ANGEBOT_DOKUMENT_FILE = @DOKUMENT_FILE" &
                                      " WHERE ID_ANGEBOT_KOPF =0" & ID_ANGEBOT_Kopf
                If ReportFilter <> "" Then
                    ' The UPDATE only changes existing rows. When the count is 0, a bare row
                    ' holding just ID_ANGEBOT_KOPF is inserted first so the update has a target.
                    If C_Data.Table("SELECT COUNT(ID) as CNT FROM ANGEBOT_KOPF_DOKUMENTE WHERE  ID_ANGEBOT_KOPF =0" & ID_ANGEBOT_Kopf).Rows(0)(0) = 0 Then
                        C_Data.ExecuteSQL("INSERT INTO ANGEBOT_KOPF_DOKUMENTE( ID_ANGEBOT_KOPF )  VALUES (" & ID_ANGEBOT_Kopf & ") ")
                    End If
                    C_Data.ExecuteSQL(ReportFilter, {C_Data.ParBindVarBinary("@DOKUMENT_FILE", data)})
                    'Ausdruck 
                    If rTyp = ReportTyp.Ausdruck Then
                        If ms IsNot Nothing Then
                            C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF_DOKUMENTE SET DRUCK_PRNX_FILE =@DRUCK_DOKUMENT  WHERE ID_ANGEBOT_KOPF =0" & ID_ANGEBOT_Kopf,
                                   {C_Data.ParBindVarBinary("@DRUCK_DOKUMENT", ms.ToArray)})
                        End If
                    End If
                Else
                    strFile = ""
                End If

            Else
                strFile = ""
            End If
        End Using
        WaitCursor.Close()
        ' strFile may have been reset to "" above, so callers should test for an empty result.
        strReturn = strFile
        Return strReturn
    End Function

    ''' <summary>
    ''' Builds the wood rows and the goods rows before choosing the template. The row arrays and
    ''' their counters go to Get_R_Angebot unchanged in both branches.
    ''' </summary>
    Public Shared Function CreateAngebotDocument(ByVal ID_ANGEBOT_Kopf As Int32, ByVal rTyp As ReportTyp, ByVal strReportTemplatePath As String) As DevExpress.XtraReports.UI.XtraReport
        Dim nTabHoz As Integer = 0
        Dim nTabWaren As Integer = 0
        Dim Tab1() As DevExpress.XtraReports.UI.XRTableRow = GenTabrowHolz(ID_ANGEBOT_Kopf, False, nTabHoz)
        Dim Tab2() As DevExpress.XtraReports.UI.XRTableRow = GenTabrowWaren(ID_ANGEBOT_Kopf, nTabWaren)

        ' An empty path or a file that no longer exists both fall back to the call with "". That
        ' call has no Try, so its exceptions reach the caller.
        If strReportTemplatePath = "" OrElse Not System.IO.File.Exists(strReportTemplatePath) Then
            Return MidetorNGrep.C_Reports.Get_R_Angebot("", ID_ANGEBOT_Kopf, Tab1, Tab2, rTyp, nTabHoz, nTabWaren)
        Else
            Try
                Return MidetorNGrep.C_Reports.Get_R_Angebot(strReportTemplatePath, ID_ANGEBOT_Kopf, Tab1, Tab2, rTyp, nTabHoz, nTabWaren)
            Catch ex As Exception
                ' Only failures from a user template are caught. They are shown with the template
                ' path, and Nothing is returned.
                C_MssgBox.Meldung("FE-G1-14{" & vbNewLine & "Report aus Vorlage, Vorlage Pfad [" & strReportTemplatePath & "]" & vbNewLine & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Kritisch, "", "")
                Return Nothing
            End Try

        End If

    End Function

    ''' <summary>
    ''' Walks every page's composite bricks and rewrites each label brick whose value is "STORNO" to
    ''' "storniert am" plus today's date (dd.MM.yyyy). It returns True if at least one label was
    ''' changed. Page-number bricks are skipped.
    ''' </summary>
    Private Shared Function CreateStornoDocument(ByRef ps As DevExpress.XtraPrinting.PrintingSystem) As Boolean
        CreateStornoDocument = False
        For Each page As DevExpress.XtraPrinting.Page In ps.Document.Pages
            For Each br As DevExpress.XtraPrinting.Brick In page.InnerBricks

                If TypeOf br Is DevExpress.XtraPrinting.CompositeBrick Then
                    For Each innerBr As DevExpress.XtraPrinting.BrickBase In TryCast(br, DevExpress.XtraPrinting.CompositeBrick).InnerBricks
                        If Not (TypeOf innerBr Is DevExpress.XtraPrinting.PageInfoTextBrick) AndAlso TypeOf innerBr Is DevExpress.XtraPrinting.LabelBrick Then
                            Dim tx As DevExpress.XtraPrinting.LabelBrick = TryCast(innerBr, DevExpress.XtraPrinting.LabelBrick)

                            If tx.Value = "STORNO" Then
                                tx.Text = "storniert am " & Date.Now.ToString("dd.MM.yyyy")
                                CreateStornoDocument = True

                            End If

                        End If
                    Next
                End If
            Next
        Next
    End Function


    Public Shared Function ReportAktualize(ByVal parentFrm As Form, ByVal ID_ANGEBOT_Kopf As Int32, ByVal rTyp As ReportTyp) As String
        Dim strTemplatePath As String = ""
        ' Only a non-NULL stored path is considered. It is used only if the file still exists,
        ' otherwise "" is passed on.
        Dim dt As DataTable = C_Data.Table("SELECT ANGEBOT_LAST_TEMPLATE_PATH FROM ANGEBOT_KOPF_DOKUMENTE WHERE ANGEBOT_LAST_TEMPLATE_PATH IS NOT NULL AND ID_ANGEBOT_KOPF =0" & ID_ANGEBOT_Kopf)
        If dt.Rows.Count > 0 Then
            If System.IO.File.Exists(dt.Rows(0)("ANGEBOT_LAST_TEMPLATE_PATH").ToString) Then
                strTemplatePath = dt.Rows(0)("ANGEBOT_LAST_TEMPLATE_PATH").ToString
            End If
        End If
        dt = Nothing
        ReportAktualize = C_Angebot.ReportAktualize(parentFrm, ID_ANGEBOT_Kopf, rTyp, strTemplatePath)
    End Function


    ''' <summary>
    ''' Laden der Artikel Spalten welche in  in KopfTabObjekt Angezeigt werden sollen
    ''' </summary>
    Public Shared Function ArtikelSpalte(ByRef ID_ANGEBOT_Kopf As Int32, ByVal KatTyp As String, ByVal addCaption As String) As Boolean
        ' Returns True only when a selection was written to ANGEBOT_KOPF. This happens either from
        ' the standard configuration or from a confirmed dialog with at least one column.
        ArtikelSpalte = False
        Dim ConfigString As String = ""
        '1. Versuch Config aus ANGEBOT_KOPF laden --> Wenn Selection vorhanden 
        ConfigString = C_Data.Table("SELECT CONFIG_WAREN FROM ANGEBOT_KOPF WHERE ID  = " & ID_ANGEBOT_Kopf).Rows(0)(0).ToString
        If ConfigString = "" Then
            '2. Versuch Selection aus Standard Konfiguration
            Dim dt As DataTable = C_Data.Table(CalneRio.C_Uni.StandardModel("VIEW_ANGEBOT_ARTIKEL" & KatTyp))
            '4. Selection gefunden --> Eintragen in ANGEBOT_KOPF
            If dt.Rows.Count > 0 Then
                ConfigString = dt.Rows(0)(0).ToString
                C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET CONFIG_WAREN = '" & ConfigString.Replace("'", "''") & "' WHERE ID  = " & ID_ANGEBOT_Kopf)
                ' When a standard configuration is found, it is saved and the method returns at
                ' once, so the dialog is not shown.
                Return True
            End If
            dt = Nothing
        End If
        ' The layout is "columns|x|y". The columns before the first "|" are separated by ";", and
        ' only that first part is edited below.
        If ConfigString = "" Then ConfigString = "105;103|0|0"
        '3. Versuch -->  Selection über dialog ermitteln 
        '########## Parameter-Array aufbereiten 
        Dim ModulConfigID As String = "ANGEBOTFADOC"
        Dim ConfigArray() As String = Split(ConfigString, "|")
        Dim MC As ModuleConfig = C_Gen.FillModuleColumns(ModulConfigID, "")
        '######### Filter ermitteln   
        Dim ColumnArray() As String = Split(ConfigArray(0), ";")
        Dim SelFields As New ArrayList
        For i As Int32 = 0 To UBound(ColumnArray)
            ' Every entry must be an integer, because Convert.ToInt32 throws for text such as ""
            ' that comes from ";;".
            SelFields.Add(Convert.ToInt32(ColumnArray(i)))
        Next
        Dim frmColSel As New CalneRio.F_ColumnSelect
        If frmColSel.Run(ModulConfigID, SelFields, MC, addCaption, "") Then
            '####### Felder neu zusammenfügen
            ConfigArray(0) = ""
            For i As Int32 = 0 To SelFields.Count - 1
                ' Rebuilds the list in the dialog's order. For example, [105, 103] becomes
                ' "105;103", and joining it with the untouched parts gives "105;103|0|0".
                ConfigArray(0) = ConfigArray(0) & IIf(ConfigArray(0) = "", "", ";") & SelFields(i)
            Next
            If ConfigArray(0) <> "" Then
                C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET CONFIG_WAREN = '" & Join(ConfigArray, "|").Replace("'", "''") & "'  WHERE ID  = " & ID_ANGEBOT_Kopf)
                ArtikelSpalte = True
            End If
        End If
        ' Disposed on both paths, whether the dialog was confirmed or cancelled.
        frmColSel.Dispose()
    End Function

End Class
