' Handles the ribbon toolbar of the measure form. Each button handler asks getMainSelectedPage
' which main tab is active and passes the action to that tab's routines for new, edit, save,
' cancel, delete, print and documents. Changing the tab reloads the report list and map image and
' sets bolReadOnly from the rights node of that tab. On the header tab, saving first validates the
' fields, sub-grids and executors. It then inserts the header if IdOBRINO_Kopf is 0, updates its
' columns, hands the ID to every sub-grid and saves the grids and executors. Successful saves and
' deletes set bolChange, and EnableButtons switches between the editing and viewing button states.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports ObraBex
Imports LanviVo
Imports ValvaLia
Imports MidetorComm_GL_Dx_Core
Imports DorlaVex
Imports ObneZo.ucdbGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI
Imports CalneRio
Imports MidetorNGrep
Imports DorlaVex.C_Data
Imports LanviVo.C_Layout
Imports CylaRa

Partial Public Class F_OBRINO_Massnahme
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Runs on every main-tab switch, so the report list, the map and the read-only flag always
    ''' follow the visible page.
    ''' </summary>
    Private Sub xtcMain_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcMain.SelectedPageChanged
        If xtcMain.SelectedTabPage Is Nothing Then Exit Sub
        Call InitReportsList()
        Call RefreshMapImage()
        ' Only the five listed pages reassign bolReadOnly; any other page keeps the value left by
        ' the previous page.
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name : bolReadOnly = C_Rights.IsNodeReadOnly("OBRINO_TAB_MASSNAHME")
            Case xtpMainAusschreibung.Name : bolReadOnly = C_Rights.IsNodeReadOnly("OBRINO_TAB_AUSSCHREIBUNG")
            Case xtpMainArbeitsauftrag.Name : bolReadOnly = C_Rights.IsNodeReadOnly("OBRINO_TAB_ARBEITSAUFTRAG")
            Case xtpMainAuftrag.Name : bolReadOnly = C_Rights.IsNodeReadOnly("OBRINO_TAB_AUFTRAG")
            Case xtpMainVollzug.Name : bolReadOnly = C_Rights.IsNodeReadOnly("OBRINO_TAB_VOLLZUG")
        End Select
        ' The buttons are reset only while Save is disabled, so an edit that is in progress keeps
        ' its button state across a tab switch.
        If bbiSpeichern.Enabled = False Then Call EnableButtons(True)
    End Sub

    Private Sub F_StehProtokol_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' A new record (IdOBRINO_Kopf = 0) starts with the cursor in the name field, because the
        ' name is needed for the first save.
        If IdOBRINO_Kopf = 0 Then uctName.Focus()
        ' Calls the resize handler directly with empty arguments so the layout is computed once
        ' the form is actually visible.
        Call F_OBRINO_Massnahme_Resize(Nothing, Nothing)
    End Sub

#Region "Toolbar"

#Region "Haupt"

    ''' <summary>
    ''' Only three pages support New. The Auftrag page handles its own state, so its StartEdit
    ''' result does not switch the buttons, and on other pages the click does nothing.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Select Case getMainSelectedPage()
            Case xtpMainArbeitsauftrag.Name : If ArbeitsAuftrag_StartEdit(True) Then Call EnableButtons(False)
            Case xtpMainVollzug.Name : If Vollzug_StartEdit(True) Then Call EnableButtons(False)
            Case xtpMainAuftrag.Name : Call Auftrag_StartEdit(True)
        End Select
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim rowDeleted As Boolean = False
        Select Case getMainSelectedPage()
            ' The buttons are reset for Arbeitsauftrag whether or not the delete succeeded.
            Case xtpMainArbeitsauftrag.Name : rowDeleted = ArbeitsAuftrag_Delete() : Call EnableButtons(True)
            Case xtpMainAuftrag.Name : rowDeleted = Auftrag_Delete()
        End Select
        ' bolChange is raised only when a row was really removed, so a cancelled delete does not
        ' mark the form as changed.
        If rowDeleted Then bolChange = True
    End Sub

    ''' <summary>
    ''' Serves the report preview items: the item's Tag carries the template path, and the check
    ''' procedure must allow printing for the active page.
    ''' </summary>
    Private Sub bbiRepPreview_ItemClick(sender As Object, e As ItemClickEventArgs)
        Dim ok As Boolean = True
        Select Case getMainSelectedPage()
            ' The Ausschreibung page has no print check, so ok stays True there.
            Case xtpMainMassnahme.Name : ok = CustPrufungBeforePrint(idOBRINO_Kopf, "Maßnahme")
            Case xtpMainArbeitsauftrag.Name : ok = CustPrufungBeforePrint(idOBRINO_Kopf, "Arbeitsauftrag")
            Case xtpMainAuftrag.Name : ok = CustPrufungBeforePrint(idOBRINO_Kopf, "Auftrag")
            Case xtpMainVollzug.Name : ok = CustPrufungBeforePrint(idOBRINO_Kopf, "Vollzug")
        End Select

        If ok Then
            Dim rpt As New XtraReport
            Dim itemid As Integer = 0
            ' Only the Arbeitsauftrag page passes a selected item ID; all other pages report with
            ' item 0.
            If getMainSelectedPage() = xtpMainArbeitsauftrag.Name Then itemid = ArbeitsAuftrag_ItemID()
            ' A Tag that names an existing file is used directly as the report template.
            If Not e.Item.Tag Is Nothing AndAlso System.IO.File.Exists(CType(e.Item.Tag, String)) Then
                rpt = GenerateReport(idOBRINO_Kopf, itemid, CType(e.Item, BarItem).Tag)
            Else
                ' The main preview button always requests the default template by passing an empty
                ' path.
                If e.Item.Name = bbiReportPreview.Name Then
                    rpt = GenerateReport(idOBRINO_Kopf, itemid, "")
                Else
                    ' Any other Tag text is passed on, and GenerateReport blanks it if no such
                    ' file exists.
                    rpt = GenerateReport(idOBRINO_Kopf, itemid, e.Item.Tag.ToString())
                End If
            End If
            Dim repPreview As New F_R_PrintRibb()
            repPreview.PrintReport(rpt)
            ' The preview is modal. After it closes, the form disposes it and rebuilds the report
            ' list.
            repPreview.ShowDialog()
            repPreview.Dispose()
            Call InitReportsList()
        End If
    End Sub

    ''' <summary>
    ''' Calls the custom check procedure with header, user, ACL and print type. Each result row
    ''' holds a kind in column 0 and a message in column 1, and the rows are processed in order
    ''' until one denies printing.
    ''' </summary>
    Private Function CustPrufungBeforePrint(pIdKopf As Integer, pDruckTyp As String) As Boolean
        Dim ok As Boolean = True
        Dim ProzedurName As String = "cust_midetor_OBRINO_DRUCK_PRUF"
        Dim dt As DataTable
        Dim aParam() As Microsoft.Data.SqlClient.SqlParameter = {
             ParBindInt32("pID_KOPF", pIdKopf),
             ParBindInt32("pID_USERS", ID_User),
             ParBindInt32("pID_ACL", ID_ACL),
             ParBindNVarCh("pTYPE", 50, pDruckTyp)
        }

        dt = Table(ProzedurName, aParam)
        ' An empty result, or one with fewer than two columns, means there are no checks, so
        ' printing is allowed.
        If dt.Rows.Count <> 0 AndAlso dt.Columns.Count >= 2 Then
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim msg As String = dt.Rows(i)(1).ToString()
                ' A blank message is replaced by a placeholder naming the procedure, so the user
                ' never sees an empty box.
                If Trim(dt.Rows(i)(1).ToString) = "" Then msg = "leer sp ( cust_midetor_OBRINO_DRUCK_PRUF  )"
                Select Case dt.Rows(i)(0).ToString()
                    ' INFO only informs the user, and processing continues with the next row.
                    Case "INFO" : C_MssgBox.ucMssgBox(msg, ucMssgBoxTyp.Info)
                    ' FEHLER shows the message, forbids printing and stops processing.
                    Case "FEHLER" : Call C_MssgBox.ucMssgBox(msg, ucMssgBoxTyp.Exclamation) : ok = False : Exit For
                    ' SICHER asks a question, and any answer except Yes forbids printing. Example:
                    ' rows (INFO,"a"),(SICHER,"b") answered No show both messages and return
                    ' False. Unknown kinds are ignored.
                    Case "SICHER" : If C_MssgBox.ucMssgBox(msg, ucMssgBoxTyp.Question) <> MsgBoxResult.Yes Then ok = False : Exit For
                End Select
            Next
        End If
        Return ok
    End Function

    ''' <summary>
    ''' ClassSpezifischer Bericht
    ''' </summary>
    Public Function GenerateReport(ID_Kopf As Integer, ID_Item As Integer, ByRef strTemplate As String) As XtraReport
        ' "OBRINO" stays the class type for the Maßnahme and Auftrag tabs.
        Dim classType As String = "OBRINO"
        ' The class type follows the active main page. Maßnahme and Auftrag keep "OBRINO".
        Select Case getMainSelectedPage()
            Case xtpMainArbeitsauftrag.Name : classType = "AA"
            Case xtpMainAusschreibung.Name : classType = "AS"
            Case xtpMainVollzug.Name : classType = "VV"
        End Select
        ' Because strTemplate is ByRef, a path to a missing file is also cleared in the caller's
        ' variable. C_OBRINO then receives "" and uses its default.
        If strTemplate <> "" AndAlso Not System.IO.File.Exists(strTemplate) Then strTemplate = ""
        Return C_OBRINO.GenerateReport(ID_Kopf, ID_Item, strTemplate, classType)
    End Function

    ''' <summary>
    ''' Works only on an editable view and otherwise returns False. A negative focused handle has no
    ''' data row to delete, so the pending edit is cancelled instead; both branches return True.
    ''' </summary>
    Private Function Delete_GridRow(gv As GridView)
        Dim bolReturn As Object = False
        If gv.OptionsBehavior.Editable Then
            If gv.FocusedRowHandle < 0 Then
                gv.CloseEditor()
                gv.CancelUpdateCurrentRow()
                bolReturn = True
            Else
                gv.DeleteRow(gv.FocusedRowHandle)
                bolReturn = True
            End If
        End If
        Return bolReturn
    End Function

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim _id As Integer
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ' Within the Maßnahme page, the inner tab decides what is saved.
                Select Case xtcOBRINO.SelectedTabPage.Name
                    Case xtpKopf.Name
                        '### Check Ob alle Pflichtfelder ausgefüllt sind
                        If Not RequiredCheckDX("", gcControlsKopf) OrElse
                           Not RequiredCheckDX("", gcControlsKopfFrei) Then Exit Sub
                        ' A True result from UniqueName stops the save with FE-MP-01 and puts the
                        ' focus back on the name.
                        If UniqueName() Then C_MssgBox.Meldung("FE-MP-01", ucMssgBoxTyp.Exclamation) : uctName.Focus() : Exit Sub
                        ' The dates are compared only when both are filled. Example: begin 10.05
                        ' and end 01.05 give FE-GL-43 with both captions, and the focus moves to
                        ' the begin date.
                        If ucdDatumBegin.Value <> "" And ucdDatumEnd.Value <> "" Then If ucdDatumBegin.ValueDate > ucdDatumEnd.ValueDate Then C_MssgBox.Meldung("FE-GL-43{" & ucdDatumBegin.ValueCaption & "}{" & ucdDatumEnd.ValueCaption & "}", ucMssgBoxTyp.Exclamation) : ucdDatumBegin.Focus() : Exit Sub

                        ' All sub-grids are validated before anything is written, so a failing
                        ' grid leaves the database untouched.
                        If Not ucGridGefahrdung.ValidData Then Exit Sub
                        If Not ucGridZugeordVertrag.ValidData Then Exit Sub
                        If Not ucGridSchutzobjekt.ValidData Then Exit Sub
                        If Not ucGridVerfahren.ValidData Then Exit Sub
                        If Not ucGridWerkzeug.ValidData Then Exit Sub


                        ' Commits the cell being edited into the data source, so the validation
                        ' below and Save_Ausfuhrende both see the typed value.
                        gvAusfuhrendeData.CloseEditor()
                        gvAusfuhrendeData.UpdateCurrentRow()
                        For i = 0 To gvAusfuhrendeData.RowCount - 1
                            Dim rHandle As Integer = gvAusfuhrendeData.GetRowHandle(i)
                            ' Rows without a DataRow, such as group rows, are skipped.
                            If gvAusfuhrendeData.GetDataRow(rHandle) Is Nothing Then Continue For
                            ' The first invalid executor row aborts the whole save, before the
                            ' header is written.
                            If Not ValidRow_Ausfuhrende(rHandle) Then C_MssgBox.Meldung("FE-G1-39{" & gcAufuhrende.Text & vbNewLine & "}", ucMssgBoxTyp.Exclamation) : Exit Sub
                        Next

                        ' A new header is inserted first to get its ID. The following update, the
                        ' grid Id_Kopf assignments and all grid saves depend on IdOBRINO_Kopf being
                        ' set.
                        If IdOBRINO_Kopf = 0 Then
                            Dim procName As String = "midetor_OBRINO_KOPF_INS"
                            Dim param() As Microsoft.Data.SqlClient.SqlParameter = {
                                ParBindNVarCh("pNAME", uctName.ValueMaxLenght, uctName.Value),
                                ParBindInt32("pID_T_OBRINO_MASSNAHMEN", uchMassnahme.ValueID),
                                ParBindInt32("pID_ACL", ID_ACL),
                                ParBindInt32("pID_USER", ID_User)
                            }
                            ' The first column of the first row returned by the insert procedure
                            ' is taken as the new header ID.
                            _id = Table(procName, param).Rows(0)(0)
                            IdOBRINO_Kopf = _id
                        End If

                        ' Writes every header column for row IdOBRINO_Kopf. The change date is
                        ' passed as the GETDATE() expression, so it is set by the server.
                        Call ExecuteFormatSQL("OBRINO_KOPF", "ID", IdOBRINO_Kopf,
                        {{"ID_USERS_ANDERUNG", ID_User},
                         {"DATUM_ANDERUNG", "GETDATE()"},
                         {"ID_ACL_ORG", uchAclOrg},
                         {"ID_T_FWJ", uchFWJ},
                         {"ID_T_OBRINO_MASSNAHMEN", uchMassnahme},
                         {"ID_T_OBRINO_DRINGLICHKEIT", uchDringlichkeit},
                         {"ID_T_OBRINO_MERKMAL", uchMerkmal},
                         {"ID_T_OBRINO_SCHAEDLING", uchSchaedling},
                         {"ID_ADR_EINSATZLEITER", uchAdrEinsatzleiter},
                         {"ID_ADR_WALDBESITZER", uchAdrWB},
                         {"ID_ADR_ANSPP", uchAdrAnspp},
                         {"NAME", uctName},
                         {"DATUM_BEGINN", ucdDatumBegin},
                         {"DATUM_ENDE", ucdDatumEnd},
                         {"DATUM_TURNUS", ucdDatumTurnus},
                         {"FOERDERUNG", uccForderung},
                         {"FOERDER_NUMMER", uctForderungNr},
                         {"VERKEHRSSICHERUNG", uccVerkehrssicher},
                         {"AUSFALLGEFAEHRDUNG", uccAusfallgefaehr},
                         {"ZUFAELLIGES_EREIGNIS", uccZE},
                         {"BETEILIGUNG_UNB", uccBeteiligung},
                         {"BEMERKUNG", ucrBemerkung},
                         {"GEFAHRENLAGE", ucrGefahrenlage},
                         {"FREIDATUM1", ucdFreiDatum1},
                         {"FREIDATUM2", ucdFreiDatum2},
                         {"FREIDATUM3", ucdFreiDatum3},
                         {"FREITEXT1", uctFreiText1},
                         {"FREITEXT2", uctFreiText2},
                         {"FREITEXT3", uctFreiText3},
                         {"FREINUM1", ucnFreiNum1},
                         {"FREINUM2", ucnFreiNum2},
                         {"FREINUM3", ucnFreiNum3},
                         {"FREIBIT1", uccFreiBit1},
                         {"FREIBIT2", uccFreiBit2},
                         {"FREIBIT3", uccFreiBit3}
                        })
                        ' Each sub-grid needs the header ID before SaveGrid, otherwise its rows
                        ' would not be tied to the header.
                        ucGridGefahrdung.Id_Kopf = IdOBRINO_Kopf
                        ucGridZugeordVertrag.Id_Kopf = IdOBRINO_Kopf
                        ucGridSchutzobjekt.Id_Kopf = IdOBRINO_Kopf
                        ucGridVerfahren.Id_Kopf = IdOBRINO_Kopf
                        ucGridWerkzeug.Id_Kopf = IdOBRINO_Kopf

                        'Grid Flächen aktualisieren
                        ucFlache.Id_Kopf = IdOBRINO_Kopf
                        ' The leading "0" turns an empty selection into "0"; for example, ValueID
                        ' 12 gives "012".
                        ucFlache.Id_AclOrg = "0" & uchAclOrg.ValueID


                        ucGridGefahrdung.SaveGrid
                        ucGridZugeordVertrag.SaveGrid
                        ucGridSchutzobjekt.SaveGrid
                        ucGridVerfahren.SaveGrid
                        ucGridWerkzeug.SaveGrid

                        ' Ausführende
                        Call Save_Ausfuhrende()


                        '### Grid auf lesemodus wechseln nur bei den Teilgridanpassungen im Kopf zB
                        Call RefreshKopf()
                        ' Reloads the header, executors and tables from the database, so the form
                        ' shows the stored state.
                        Call RefreshKopf_Ausfuhrende()
                        Call RefreshKopf_Table()


                    Case xtpPlan.Name
                        ' The plan data is reloaded only after a successful save; a failure exits
                        ' before the add-on and before bolChange.
                        If Not OBRINO_Plan_SaveData() Then Exit Sub
                        Call OBRINO_Plan_RefreshData()
                    ' The Fläche tab saves nothing here; it only returns to viewing mode and
                    ' focuses the Edit button.
                    Case xtpFlache.Name
                        Call EnableButtons(True)
                        Call C_Focus.SetFocus(Me, bbiBearbeiten)
                End Select
            Case xtpMainArbeitsauftrag.Name
                ' ArbeitsAuftrag_SaveData returns the header ID, and 0 means the save failed.
                Dim _idOBRINO_Kopf As Integer = ArbeitsAuftrag_SaveData()
                If _idOBRINO_Kopf = 0 Then Exit Sub
                Call ArbeitsAuftrag_RefreshData(_idOBRINO_Kopf)
            Case xtpMainVollzug.Name
                ' For Vollzug, a result of 0 likewise means the save failed.
                If Vollzug_SaveData() = 0 Then Exit Sub
        End Select

        ' The SAVE add-on is reached only when no check above exited. Pages without their own case
        ' reach it directly.
        Call ExecuteCustomAddon("SAVE")

        bolChange = True
        Call EnableButtons(True)
    End Sub

    Private Sub Save_Ausfuhrende()
        ' MERGE cannot be built with an empty source, so an empty grid is handled by deleting all
        ' executors of the header directly.
        ' Rows hidden by a grid filter are read too; rows deleted in the grid are left out.
        Dim rows() As DataRow = CType(gcAusfuhrendeData.DataSource, DataTable).Select()
        ' Example: with header 15 and no rows, the delete condition reads "= 015", which still
        ' compares as 15.
        If rows.Length = 0 Then
            Table("DELETE FROM OBRINO_KOPF_AUSFUEHRENDE WHERE ID_OBRINO_KOPF = 0" & IdOBRINO_Kopf)
            Exit Sub
        End If

        Dim strSQL As New List(Of String)
        ' Each grid row becomes a SELECT of literal values. A missing ID becomes 0, which matches
        ' no stored row, so the row is inserted. Example: a remark of it's is written as 'it''s'.
        For Each r As DataRow In rows
            strSQL.Add(
                                            "SELECT " & SqlNumber(r("ID"), "0") & " ID," &
                                                       IdOBRINO_Kopf & " ID_OBRINO_KOPF," &
                                                       SqlNumber(r("ID_ADR_AUSFUEHRENDE"), "NULL") & " ID_ADR_AUSFUEHRENDE," &
                                                       If(r("BEMERKUNG").ToString() = "", "NULL", "'" & Replace(r("BEMERKUNG").ToString(), "'", "''") & "'") & " BEMERKUNG," &
                                                       String.Format("{0} ID_USERS, {0} ID_USERS_ANDERUNG, {1} DATUM, {1} DATUM_ANDERUNG   ", ID_User, "GETDATE()")
                                        )
        Next

        If strSQL.Count > 0 Then
            Dim strArray As String = String.Join(" UNION ALL ", strSQL.ToList())
            ' The CTE limits the merge target to this header, so WHEN NOT MATCHED BY SOURCE
            ' deletes only this header's executors that are missing from the grid. Matched rows
            ' update the address, remark, change user and change date, but keep the creating user
            ' and date.
            Dim strSQLMerge As String = " WITH T AS ( SELECT  ID, ID_OBRINO_KOPF,  ID_ADR_AUSFUEHRENDE ,BEMERKUNG ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG  FROM OBRINO_KOPF_AUSFUEHRENDE WHERE ID_OBRINO_KOPF=0" & CStr(IdOBRINO_Kopf) & " ) " &
                                           " MERGE T AS target" &
                                           " USING ( " & strArray &
                                           " ) AS Source " &
                                           "  ON (target.ID_OBRINO_KOPF = Source.ID_OBRINO_KOPF AND target.ID = Source.ID ) " &
                                           " WHEN NOT MATCHED BY target" &
                                           " THEN " &
                                           " INSERT ( ID_OBRINO_KOPF , ID_ADR_AUSFUEHRENDE, BEMERKUNG  ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG )" &
                                           " VALUES ( ID_OBRINO_KOPF , ID_ADR_AUSFUEHRENDE, BEMERKUNG  ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG  ) " &
                                           " WHEN MATCHED " &
                                           " THEN " &
                                           " UPDATE SET target.ID_ADR_AUSFUEHRENDE = Source.ID_ADR_AUSFUEHRENDE , target.BEMERKUNG = Source.BEMERKUNG ," &
                                                        "target.ID_USERS_ANDERUNG = " & ID_User & ", target.DATUM_ANDERUNG = GETDATE() " &
                                           " WHEN NOT MATCHED BY Source " &
                                           " THEN " &
                                           "  DELETE; "

            Call ExecuteSQL(strSQLMerge)
        End If
    End Sub

    ''' <summary>
    ''' Nothing, DBNull and empty text yield emptyText. Any other value is formatted as a decimal in
    ''' invariant culture, so 3.5 becomes "3.5", never "3,5". Non-numeric text makes
    ''' Convert.ToDecimal throw.
    ''' </summary>
    Private Shared Function SqlNumber(value As Object, emptyText As String) As String
        If value Is Nothing OrElse IsDBNull(value) OrElse value.ToString() = "" Then Return emptyText
        Return Convert.ToDecimal(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ' The Maßnahme page always enters edit mode without a StartEdit check.
                Call EnableButtons(False)
                If xtcOBRINO.SelectedTabPage.Name = xtpKopf.Name Then uctName.Focus()
            Case xtpMainArbeitsauftrag.Name : If ArbeitsAuftrag_StartEdit(False) Then Call EnableButtons(False)
            Case xtpMainVollzug.Name : If Vollzug_StartEdit(False) Then Call EnableButtons(False)
            Case xtpMainAuftrag.Name : Call Auftrag_StartEdit(False)
            ' Pages without edit support leave before the EDIT add-on runs.
            Case Else : Exit Sub
        End Select
        ' The EDIT add-on runs only when Save ended up enabled, that is, only when edit mode was
        ' really entered.
        If bbiSpeichern.Enabled Then Call ExecuteCustomAddon("EDIT")
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' A record that was never saved has nothing to reload, so cancelling closes the form.
        If IdOBRINO_Kopf = 0 Then Call EnableButtons(True) : Me.Close() : Exit Sub
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                Select Case xtcOBRINO.SelectedTabPage.Name
                    ' Reloading from the database discards the unsaved header, executor and table
                    ' edits.
                    Case xtpKopf.Name : Call RefreshKopf() : Call RefreshKopf_Ausfuhrende() : Call RefreshKopf_Table()
                    Case xtpPlan.Name : Call OBRINO_Plan_RefreshData()
                End Select
            Case xtpMainArbeitsauftrag.Name : Call ArbeitsAuftrag_CancelSave()
            Case xtpMainVollzug.Name : Call Vollzug_CancelSave()
        End Select
        ' The buttons return to viewing mode on every page, including pages that had nothing to
        ' undo.
        Call EnableButtons(True)

    End Sub

    Private Sub bbiFreiText_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiFreiText.ItemClick
        '#### Status der Checkbox aus USER holen
        Dim bolCheck As Boolean = False
        ' ISNULL maps a missing flag to 0. The "0" prefix keeps the query valid even when ID_User
        ' is 0.
        Dim dt As DataTable = Table("SELECT ISNULL(USERS.GLOBAL_MODEL,0) AS GLOBAL_MODEL FROM USERS WHERE ID=0" & ID_User)
        If dt.Rows.Count > 0 Then
            bolCheck = dt.Rows(0).Item("GLOBAL_MODEL")
        End If
        dt = Nothing


        ' Users without GLOBAL_MODEL get FE-MP-05 and cannot open the selection dialog.
        If Not bolCheck Then C_MssgBox.Meldung("FE-MP-05", ucMssgBoxTyp.Exclamation) : Exit Sub
        Dim ff As New F_A_T_OBRINO_FREI_MEHRFACHAUSWAHL()
        Dim bolRun As Boolean = ff.Run(False, Id_MassnahmeTyp) ' 0 = OBRINO
        ff.Dispose()
        If bolRun Then
            ' The plan data is reloaded only when the dialog reports that it applied a change.
            Call OBRINO_Plan_RefreshData()
        End If


    End Sub

    Private Sub bbiDocNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        ' Read-only pages block new documents, while the open handler below has no such check.
        If bolReadOnly = True Then C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Exclamation) : Exit Sub
        Select Case getMainSelectedPage()
            ' Vollzug_Init(False) may return Nothing, and in that case the click does nothing.
            Case xtpMainVollzug.Name : Dim ucVoll As ucOBRINO_Vollzug = Vollzug_Init(False) : If ucVoll IsNot Nothing Then ucVoll.ucDokumente.DocNeu()
            ' The first control of the Arbeitsauftrag page must be a ucOBRINO_Arbeitsauftrag, or
            ' CType throws.
            Case xtpMainArbeitsauftrag.Name : CType(xtpMainArbeitsauftrag.Controls(0), ucOBRINO_Arbeitsauftrag).ucDokumente.DocNeu()
            ' Every other page uses the document control that belongs to the form itself.
            Case Else : ucDokumente.DocNeu()
        End Select
    End Sub

    Private Sub bbiDocOpen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        Select Case getMainSelectedPage()
            ' Vollzug and Arbeitsauftrag open documents through their own page controls, with the
            ' same rules as in bbiDocNeu.
            Case xtpMainVollzug.Name : Dim ucVoll As ucOBRINO_Vollzug = Vollzug_Init(False) : If ucVoll IsNot Nothing Then ucVoll.ucDokumente.DocOpen()
            Case xtpMainArbeitsauftrag.Name : CType(xtpMainArbeitsauftrag.Controls(0), ucOBRINO_Arbeitsauftrag).ucDokumente.DocOpen()
            Case Else : ucDokumente.DocOpen()
        End Select
    End Sub

#End Region

#End Region

End Class
