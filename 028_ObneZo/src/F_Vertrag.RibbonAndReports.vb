' Handles the ribbon toggles, docked delivery editor and report output of one contract header
' (VERTRAG_KOPF) identified by IdVertragKopf. The closed and ACL toggles write their state
' straight to the database. They use bolLoad as a guard, so a checkbox reverted in code does not
' run the handler's SQL again. InitReportsList scans the print-template folder and builds two
' matching menus, the template selector bsiRepTemplate and the preview drop-down pmReportPreview,
' whose item Tags carry the template file path passed on to c_vertrag.GenerateReport.
' ReportAktualize renders a contract to a PDF in the temp folder and stores its bytes and template
' path on the contract row. InitReportsList reads that path back to list the last-used template
' first.
Imports System.ComponentModel
Imports System.IO
Imports Microsoft.Data.SqlClient
Imports DorlaVex
Imports LanviVo
Imports CalbeTra
Imports MidetorDxCore
Imports JalviVia
Imports ObraBex
Imports LanreTo
Imports ValvaLia
Imports ValvaLia.My.Resources
Imports MidetorSzCore
Imports MidetorUnsCore
Imports CalneRio
Imports CalneRio.c_ip
Imports MidetorNGrep
Imports DevExpress.XtraBars
Imports MidetorSzNG.c_search

Partial Public Class F_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Returns True when no mandatory Incoterm-linked address category lacks an assigned contract;
    ''' otherwise shows the missing category names and returns False. With the INCOTERM_MATRIX
    ''' setting off, IncoMess stays empty and the check passes.
    ''' </summary>
    Private Function CheckIncoterm() As Boolean
        Dim IncoMess As String = ""
        If C_AppSettings.GetAppSettings(Of Boolean)("INCOTERM_MATRIX") Then
            'INCOTERM Generik hier prüfen, ob der zu prüf. Vertrag angelegt ist
            CalneRio.C_Incoterm_Matrix.temp_tbl("#Incoterm")
            ' Lists the categories that the contract's delivery type marks as visible and
            ' mandatory in #Incoterm, minus those already covered by a contract linked through
            ' VERTRAG_KOPF_KV; the LEFT JOIN with A.ID_T_KAT_ADRESS IS NULL keeps only the
            ' uncovered ones, ordered by LDNR.
            Dim dtIncoErr As DataTable = C_Data.Table("SELECT T_KAT_ADRESS.LANG " &
                                                      "FROM VERTRAG_KOPF " &
                                                      "INNER JOIN #Incoterm ON #Incoterm.ID_T_LIEFERART = VERTRAG_KOPF.ID_T_LIEFERART AND #Incoterm.NOT_VISIBLE = 0 AND #Incoterm.PFLICHT = 1 " &
                                                      "INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = #Incoterm.ID_T_KAT_ADRESS " &
                                                      "LEFT JOIN ( " &
                                                      "SELECT VK.ID_T_KAT_ADRESS " &
                                                      "FROM VERTRAG_KOPF_KV " &
                                                      "INNER JOIN VERTRAG_KOPF VK ON VK.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF " &
                                                      "WHERE VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = " & IdVertragKopf & " " &
                                                      "GROUP BY VK.ID_T_KAT_ADRESS) A ON A.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID " &
                                                      "WHERE A.ID_T_KAT_ADRESS IS NULL AND VERTRAG_KOPF.ID = " & IdVertragKopf & " " &
                                                      "ORDER BY T_KAT_ADRESS.LDNR")
            For iRow As Integer = 0 To dtIncoErr.Rows.Count - 1
                ' Joins the names with ", " and skips the separator before the first, so rows "A"
                ' and "B" give "A, B".
                IncoMess = IncoMess & IIf(IncoMess = "", "", ", ") & dtIncoErr.Rows(iRow).Item(0).ToString
            Next
            dtIncoErr = Nothing
            'INCOTERM Generik ende
            Call C_Data.Table("DROP TABLE #Incoterm")
        End If
        ' Assigning to the function name sets the return value: True exactly when no missing
        ' category was collected.
        CheckIncoterm = IncoMess = ""
        If Not CheckIncoterm Then
            C_MssgBox.ucMssgBox($"Zugeordneter [{IncoMess}]-Vertrag fehlt - Freigabe nicht möglich", ucMssgBoxTyp.Info, "", "")
        End If
    End Function

#Region "Ribbon-Panel"
    ''' <summary>
    ''' If CustPrufungVERTRAG_FREIGABE refuses, the checkbox is flipped back with bolLoad set, so
    ''' the CheckedChanged this raises re-enters here and does nothing. Otherwise checking stamps
    ''' the current user and server time as closing data, and unchecking clears both.
    ''' </summary>
    Private Sub bciAbgeschlossen_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles bciAbgeschlossen.CheckedChanged
        If Not bolLoad Then
            If Not CustPrufungVERTRAG_FREIGABE("ABGESCHLOSSEN") Then
                bolLoad = True
                bciAbgeschlossen.Checked = Not bciAbgeschlossen.Checked
                bolLoad = False
            Else

                If bciAbgeschlossen.Checked Then
                    Call C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET ID_USERS_ABGESCHLOSSEN = " & C_SharedData.ID_User & ", DATUM_ABGESCHLOSSEN = GETDATE() WHERE ID = " & IdVertragKopf)
                Else
                    Call C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET ID_USERS_ABGESCHLOSSEN = NULL, DATUM_ABGESCHLOSSEN = NULL WHERE ID = " & IdVertragKopf)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking means the contract has no ACL organisation (ACL_EMPTY = 1); unchecking assigns the
    ''' current user's ACL. When plan rows exist the user must confirm first, and declining reverts
    ''' the checkbox and leaves the database untouched.
    ''' </summary>
    Private Sub bciAlleACL_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciAlleACL.ItemClick
        If Not bolLoad Then
            ' The LEFT JOIN keeps the header row, so an existing contract yields one row; COUNT
            ' over VERTRAG_PLAN.ID skips the NULLs of unmatched joins and gives 0 when the
            ' contract has no plan rows.
            Dim sql = "SELECT COUNT (VERTRAG_PLAN.ID) AS CNT FROM VERTRAG_KOPF " _
                        & " LEFT JOIN VERTRAG_PLAN ON  VERTRAG_PLAN.ID_VERTRAG_MENGEN  " _
                        & " IN (SELECT ID FROM VERTRAG_MENGEN WHERE ID_VERTRAG = " & IdVertragKopf & " ) " _
                        & " WHERE VERTRAG_KOPF.ID = " & IdVertragKopf
            Dim dtTor As DataTable = C_Data.Table(sql)
            If dtTor.Rows.Count <> 0 AndAlso dtTor.Rows(0)("CNT") > 0 Then
                If C_MssgBox.Meldung("SI-VT-02{" & bciAlleACL.Caption & "}", ucMssgBoxTyp.BtnJaNein, "", "") = MsgBoxResult.Yes Then
                    ' Plan quantities are deleted before their plan rows because they point to
                    ' them through ID_VERTRAG_PLAN.
                    sql = "DELETE FROM VERTRAG_PLAN_MENGE WHERE ID_VERTRAG_PLAN IN (SELECT ID FROM VERTRAG_PLAN WHERE ID_VERTRAG_MENGEN IN (SELECT ID FROM VERTRAG_MENGEN WHERE ID_VERTRAG = " & IdVertragKopf & "))"
                    C_Data.ExecuteSQL(sql)
                    sql = "DELETE FROM VERTRAG_PLAN WHERE ID_VERTRAG_MENGEN IN (SELECT ID FROM VERTRAG_MENGEN WHERE ID_VERTRAG = " & IdVertragKopf & ")"
                    C_Data.ExecuteSQL(sql)
                Else
                    bolLoad = True
                    bciAlleACL.Checked = Not bciAlleACL.Checked
                    bolLoad = False
                    Exit Sub
                End If
            End If
            If Not bolLoad Then
                If bciAlleACL.Checked Then
                    sql = "UPDATE VERTRAG_KOPF SET ID_ACL_ORG = NULL, ACL_EMPTY = 1 WHERE ID = " & IdVertragKopf
                Else
                    sql = "UPDATE VERTRAG_KOPF SET ID_ACL_ORG = " & C_SharedData.ID_ACL & ", ACL_EMPTY = 0 WHERE ID = " & IdVertragKopf
                End If
                C_Data.ExecuteSQL(sql)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A Tag of "DISABLE" pins the checkbox on. Users without RAHMENVERTRAG = 1 in USERS have their
    ''' click undone at once. Both branches assign the current user's ACL and set ACL_EMPTY = 0.
    ''' </summary>
    Private Sub bciRahmenVertrag_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciRahmenVertrag.ItemClick
        If bciRahmenVertrag.Tag = "DISABLE" Then
            bciRahmenVertrag.Checked = True
            Exit Sub
        End If

        If C_Data.Table("SELECT ID FROM USERS WHERE RAHMENVERTRAG = 1 AND ID = " & C_SharedData.ID_User).Rows.Count = 0 Then
            bciRahmenVertrag.Checked = Not bciRahmenVertrag.Checked
            Exit Sub
        Else
            Dim sql As String
            Dim bolKunde As Boolean = False
            If bciRahmenVertrag.Checked Then
                sql = "UPDATE VERTRAG_KOPF SET IST_RAHMENVERTRAG = 1," _
                              & "ID_ACL_ORG = " & C_SharedData.ID_ACL & ", " _
                              & "ACL_EMPTY = 0"
                ' The customer is kept only when its ADR row has no ACL organisation; zero rows,
                ' which also covers a contract without a customer, clears ID_ADR_KU and sets
                ' bolKunde so the customer panel reloads after the update.
                If C_Data.Table("SELECT VERTRAG_KOPF.ID FROM VERTRAG_KOPF INNER JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU WHERE ADR.ID_ACL_ORG IS NULL AND VERTRAG_KOPF.ID = " & IdVertragKopf).Rows.Count = 0 Then
                    sql = sql & ",ID_ADR_KU = NULL"
                    bolKunde = True
                End If
                sql = sql & " WHERE ID = " & IdVertragKopf
                ' Unchecks bciAlleACL to match the ACL_EMPTY = 0 written by this update.
                bciAlleACL.Checked = False
            Else
                sql = "UPDATE VERTRAG_KOPF SET IST_RAHMENVERTRAG = 0," _
                      & "ID_ACL_ORG = " & C_SharedData.ID_ACL & ", " _
                      & "ACL_EMPTY = 0" _
                      & " WHERE ID = " & IdVertragKopf
            End If

            ' The update runs before EnableButtons and objKunde.Run, so both read the new
            ' framework flag and the cleared customer.
            Call C_Data.ExecuteSQL(sql)
            Call EnableButtons()
            If bolKunde Then Call objKunde.Run(IdVertragKopf)
        End If
    End Sub
#End Region


#Region "Docking"

    ''' <summary>
    ''' Creates the delivery editor once and reuses it on later clicks. Only when Run returns True
    ''' is the ribbon minimized with its page headers hidden, a system command posted to the dock
    ''' panel's parent window, and the stored layout loaded.
    ''' </summary>
    Private Sub bbiSollmengeLiefer_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSollmengeLiefer.ItemClick
        If docLiefer.MaximizedControl Is Nothing Then
            docLiefer.MaximizedControl = New ucVertragLiefer_edit
        End If
        If CType(docLiefer.MaximizedControl, ucVertragLiefer_edit).Run(IdVertragKopf, typKat, bolReadOnly) Then
            rcVertrag.Minimized = True
            rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide
            DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docLiefer.Control.Parent.Handle, 61488)
            C_Position.LoadUctDX(docLiefer.MaximizedControl)
        End If
    End Sub

    ''' <summary>
    ''' While the editor is still editing, a message is shown and the same system command is posted
    ''' again, keeping the panel open. Otherwise changes refresh the checkboxes and buttons and set
    ''' bolChange, and the ribbon is restored.
    ''' </summary>
    Private Sub docLiefer_Restored(sender As Object, e As EventArgs) Handles docLiefer.Restored
        Dim objEdit As ucVertragLiefer_edit = sender.maximizedcontrol
        If objEdit.IsEditing Then
            LanviVo.C_MssgBox.Meldung("FE-GL-30", LanviVo.ucMssgBoxTyp.Info)
            DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docLiefer.Control.Parent.Handle, 61488)
        Else
            If objEdit.isChanged Then
                RefreshBci()
                EnableButtons()
                bolChange = True
            End If
            objEdit = Nothing
            rcVertrag.Minimized = False
            rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
            ' The layout is saved from sender.maximizedcontrol before that reference is cleared on
            ' the next line; with it cleared, the next open creates a new editor.
            C_Position.SaveUctDX(sender.maximizedcontrol)
            sender.maximizedcontrol = Nothing
            sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.[False]
        End If
    End Sub

#End Region

#Region "Ribbon-Bar"
    ''' <summary>
    ''' Blocked when the form is read-only or the contract is locked (bciGesperrt). Otherwise clears
    ''' customer and language, passes 0 to UpdateAdrZertificate, calls VERTRAG_KOPF_ANDERUNG, then
    ''' reloads the customer and certificate panels from the updated row.
    ''' </summary>
    Private Sub bbiKundeOhne_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKundeOhne.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-HV-05", ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If
        If bciGesperrt.Checked Then
            C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If

        Call C_Data.ExecuteSQL(" UPDATE VERTRAG_KOPF SET ID_ADR_KU = NULL, LANGUAGE = NULL " _
                               & " WHERE VERTRAG_KOPF.ID =" & IdVertragKopf)
        Call c_vertrag.UpdateAdrZertificate(IdVertragKopf, 0)
        Call c_vertrag.VERTRAG_KOPF_ANDERUNG(IdVertragKopf)

        Call objKunde.Run(IdVertragKopf)
        Call objZertInfo.Run(IdVertragKopf)
    End Sub

    ''' <summary>
    ''' A Tag naming an existing file wins. The main preview button without one uses "". Any other
    ''' item passes its Tag unchanged, even when that file is missing. The menus are rebuilt after
    ''' the dialog closes.
    ''' </summary>
    Private Sub bbiRepPreview_ItemClick(sender As Object, e As ItemClickEventArgs)
        Dim RepTemplate = ""
        If e.Item.Tag IsNot Nothing AndAlso File.Exists(e.Item.Tag) Then
            RepTemplate = e.Item.Tag
        ElseIf e.Item.Name = bbiReportPreview.Name Then
            RepTemplate = ""
        Else
            RepTemplate = e.Item.Tag
        End If
        Dim report = c_vertrag.GenerateReport(IdVertragKopf, RepTemplate)
        Dim Frm = New CylaRa.F_R_PrintRibb
        Frm.PrintReport(report)
        Call Frm.ShowDialog()
        Call Frm.Dispose()

        Call InitReportsList()
    End Sub

    ''' <summary>
    ''' Rebuilds the template selector and the preview menu from the template folder and selects the
    ''' preferred template. Runs repeatedly, so old items are detached and cleared first.
    ''' </summary>
    Private Sub InitReportsList()
        ' Detaches DruckTemplate_Changed from the old items before Clear drops their links.
        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf DruckTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()
        Dim ddd = ""
        Dim DefTempEx = True
        ' LAST_TEMPLATE_PATH wins over the category's default template. The "0" prefix leaves the
        ' number's value unchanged, e.g. 42 becomes 042, which SQL Server compares equal to 42.
        Dim dtTempPath As DataTable = C_Data.Table("SELECT " _
                                                   & " ISNULL(VERTRAG_KOPF.LAST_TEMPLATE_PATH,T_KAT_ADRESS.TEMPLATE_PATH_VERTRAG_STANDART) AS TEMPLATE_PATH " _
                                                   & " FROM VERTRAG_KOPF " _
                                                   & " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID= VERTRAG_KOPF.ID_T_KAT_ADRESS" _
                                                   & " WHERE VERTRAG_KOPF.ID=0" & IdVertragKopf)
        ' ddd stays "" unless the stored path is non-empty and the file exists.
        If dtTempPath.Rows.Count > 0 AndAlso dtTempPath.Rows(0)("TEMPLATE_PATH").ToString <> "" Then
            Dim fi = New IO.FileInfo(dtTempPath.Rows(0)("TEMPLATE_PATH").ToString)
            If fi.Exists Then
                ddd = dtTempPath.Rows(0)("TEMPLATE_PATH").ToString
            End If
        End If
        dtTempPath = Nothing

        If Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim di As DirectoryInfo = New DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim files1 As FileInfo() = di.GetFiles("VERTRAG_*.repx")
            Dim files2 As FileInfo() = di.GetFiles("CUST_VERTRAG_*.repx")
            Dim files As List(Of FileInfo) = files1.Union(files2).ToList()

            Dim BarButtonList As New List(Of BarItem)
            ' Without any template file, one default item with an empty Tag is offered; DefTempEx
            ' = False keeps the preview menu from adding a second default.
            If files.Count = 0 Then
                Dim DefaultReporttemplate As New DevExpress.XtraBars.BarButtonItem(rcVertrag.Manager, Me.ColString("1419"), 85)
                DefaultReporttemplate.Name = "bbiR_" & DefaultReporttemplate.Caption
                DefaultReporttemplate.Tag = ""
                AddHandler DefaultReporttemplate.ItemClick, AddressOf DruckTemplate_Changed
                BarButtonList.Add(DefaultReporttemplate)
                DefTempEx = False
            Else
                Dim f As FileInfo
                For Each f In files
                    Dim fnText As String = System.IO.Path.GetFileNameWithoutExtension(f.FullName)
                    ' Removes the CUST_VERTRAG_ prefix before VERTRAG_, so "CUST_VERTRAG_Standard"
                    ' becomes "Standard" rather than "CUST_Standard".
                    fnText = Replace(fnText, "CUST_VERTRAG_", "")
                    fnText = Replace(fnText, "VERTRAG_", "")
                    Dim vReportBI As New DevExpress.XtraBars.BarButtonItem(rcVertrag.Manager, fnText, 85)
                    vReportBI.Name = "bbiR_" & System.IO.Path.GetFileNameWithoutExtension(f.FullName)
                    vReportBI.Tag = f.FullName
                    AddHandler vReportBI.ItemClick, AddressOf DruckTemplate_Changed
                    BarButtonList.Add(vReportBI)
                Next
            End If
            ' The item whose Tag equals ddd gets the sort key "" and comes first; the rest sort by
            ' caption, e.g. Tags for "B" (= ddd) and "A" order as B, A.
            BarButtonList = BarButtonList.OrderBy(Function(x) IIf(x.Tag = ddd, "", x.Caption)).ToList()
            bsiRepTemplate.AddItems(BarButtonList.ToArray)
        End If
        ' The first link, the preferred template after sorting, becomes the current selection.
        If bsiRepTemplate.ItemLinks.Count > 0 Then
            DruckTemplate_Changed(bsiRepTemplate.ItemLinks(0), Nothing)
        End If
        ' The selector is shown only when there is a choice, i.e. more than one template.
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        CalneRio.C_Menu.DisposeItems(pmReportPreview.ItemLinks, AddressOf bbiRepPreview_ItemClick)

        pmReportPreview.ItemLinks.Clear()
        ' Removed before the conditional AddHandler below, so repeated rebuilds never attach the
        ' main button's handler twice.
        RemoveHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        bbiReportPreview.Tag = ""
        ' Mirrors each selector entry in the preview menu, copying its caption and template path.
        For zi As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
            Dim vReportBI As New DevExpress.XtraBars.BarButtonItem(rcVertrag.Manager, bsiRepTemplate.ItemLinks(zi).Caption, 85)
            vReportBI.Tag = bsiRepTemplate.ItemLinks(zi).Item.Tag
            AddHandler vReportBI.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReportPreview.ItemLinks.Add(vReportBI)
        Next
        ' When template files exist, a default entry with an empty Tag is appended so the preview
        ' can also use GenerateReport's "" template.
        If DefTempEx Then
            Dim DefaultReporttemplate As New DevExpress.XtraBars.BarButtonItem(rcVertrag.Manager, Me.ColString("1419"), 85)
            DefaultReporttemplate.Name = "bbiR_" & DefaultReporttemplate.Caption
            DefaultReporttemplate.Tag = ""
            AddHandler DefaultReporttemplate.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReportPreview.ItemLinks.Add(DefaultReporttemplate)
        End If

        ' With several entries the button becomes a drop-down; with one it carries that entry's
        ' Tag and handles clicks itself through bbiRepPreview_ItemClick.
        If pmReportPreview.ItemLinks.Count > 1 Then
            bbiReportPreview.ButtonStyle = BarButtonStyle.DropDown
        Else
            bbiReportPreview.ButtonStyle = BarButtonStyle.Default
            If pmReportPreview.ItemLinks.Count = 1 Then
                bbiReportPreview.Tag = pmReportPreview.ItemLinks(0).Item.Tag
            End If
            AddHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        End If

    End Sub



    ''' <summary>
    ''' Called with e set by a menu click, or by InitReportsList with an item link as sender and e
    ''' Nothing, hence sender.Item. Copying the Tag to bbiAusdruck makes printing use the selected
    ''' template.
    ''' </summary>
    Private Sub DruckTemplate_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If
        bbiAusdruck.Tag = bsiRepTemplate.Tag
    End Sub

    ''' <summary>
    ''' Returns the PDF's full path on success and "" when no report is generated. It returns
    ''' Nothing when the temp folder is unusable, when an old file cannot be deleted, or when no PDF
    ''' exists after export.
    ''' </summary>
    Public Function ReportAktualize(pIdVertragKopf As Integer, pRepTemplatePath As String) As String
        Dim temppath As String = C_SharedData.WindowsTempPath
        If temppath = "" Or Not Directory.Exists(temppath) Then
            C_MssgBox.Meldung("FE-GL-47{" & temppath & "}", ucMssgBoxTyp.Info, "", "")
            Exit Function
        End If
        ' Ensures a trailing backslash so the folder and file name can be concatenated.
        If Strings.Right(temppath, 1) <> "\" Then temppath = temppath & "\"

        Dim sqj As String = " SELECT NUMMER FROM VERTRAG_KOPF WHERE ID =0" & pIdVertragKopf
        Dim dtj As DataTable = C_Data.Table(sqj)
        Dim fname As String
        Dim vrgBez = "Vertrag"
        ' The file name is the contract NUMMER, or "Vertrag" when it is empty, plus ".pdf", with
        ' illegal characters replaced by "_".
        If dtj.Rows.Count > 0 AndAlso dtj.Rows(0)("NUMMER").ToString <> "" Then vrgBez = dtj.Rows(0)("NUMMER").ToString
        fname = vrgBez & ".pdf"

        dtj = Nothing
        fname = c_format.replaceIlegallCharFilename(fname, "_")
        ' An old PDF is deleted before exporting; if it is locked, the error is shown and nothing
        ' is exported.
        If File.Exists(temppath & fname) Then
            Try
                File.Delete(temppath & fname)
            Catch ex As System.Exception
                C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & temppath.ToString & "\" & fname.ToString & vbCrLf & vbCrLf & ex.Message, ucMssgBoxTyp.Info, "", "")
                Exit Function
            End Try
        End If

        ' Using disposes the generated report after export and storage.
        Using report As DevExpress.XtraReports.UI.XtraReport = c_vertrag.GenerateReport(pIdVertragKopf, pRepTemplatePath)
            If report Is Nothing Then Return ""

            report.ExportToPdf(temppath & fname, C_PrintXtra.AddPdfDocumentDescription(vrgBez, "Vertrag", C_SharedData.User_Lang, C_Optionen.GetNumber("PDFQUALITY")))
            If File.Exists(temppath & fname) Then
                Dim fs As New IO.FileStream(temppath & fname, System.IO.FileMode.Open, IO.FileAccess.Read)
                Dim fi As New FileInfo(temppath & fname)
                ' The upper bound Length - 1 sizes the array to exactly the file length, and
                ' ReadExactly fills it fully.
                Dim data(CInt(fs.Length) - 1) As Byte
                Call fs.ReadExactly(data, 0, fs.Length)
                fs.Close()
                ' Stores the file name in DOKUMENT and the bytes in DOKUMENT_FILE.
                ' LAST_TEMPLATE_PATH is NULL for an empty template, otherwise quoted with
                ' apostrophes doubled, e.g. O'Neil becomes 'O''Neil'.
                C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET  DOKUMENT = @DOKUMENT" _
                                  & ", DOKUMENT_FILE = @DOKUMENT_FILE" _
                                  & ", LAST_TEMPLATE_PATH =" & If(pRepTemplatePath = "", "NULL", "'" & Replace(pRepTemplatePath, "'", "''") & "'") _
                                  & " WHERE ID =0" & pIdVertragKopf,
                                  New SqlParameter() {C_Data.ParBindVarBinary("@DOKUMENT_FILE", data), New SqlParameter("@DOKUMENT", fname)})
                Return temppath & fname
            End If
        End Using
    End Function


#End Region

    ''' <summary>
    ''' Opens the goods positions read-only when the form is read-only, the contract is locked, or
    ''' the framework flag is disabled. Only when Run returns True is the article panel reloaded
    ''' with the same read-only flag.
    ''' </summary>
    Private Sub bbiArtPos_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiArtPos.ItemClick
        Dim Frm As New F_Rech_Waren
        If Frm.Run("VERTRAG_KOPF", IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE", False, "") Then
            Call objArtikelEdit.Run("VERTRAG_KOPF", IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE")
        End If
        Call Frm.Dispose()
    End Sub

End Class
