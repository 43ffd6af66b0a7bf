' Event handlers for a ribbon form that maintains T_ZUSTEXTE records, each with rich text, module
' flags and linked address categories. Focusing a grid row copies that row into the editors, the
' RTF box and the category checklist. New or Edit puts the form into edit mode, and Save writes it
' back. bbiNeu.Tag holds "NEW" while a record is being created; Save, UniqueID and UniqueKurz read
' it to decide between insert and update and whether to exclude the focused row from duplicate
' checks. Save and Delete both end with RefreshGrid and set bolChange.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports System.IO
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports LanreToLib
Imports JaldeRio
Imports WfpNGgenServices

Partial Public Class F_A_T_ZUSTEXTE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub gvZusText_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvZusText.FocusedRowChanged
        Dim Row As DataRow = gvZusText.GetDataRow(gvZusText.FocusedRowHandle)
        Dim xx As String
        ' A negative handle means no data row is focused, so the editors are cleared instead of
        ' read.
        If gvZusText.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
            recRich.Text = ""
        Else
            ucnID.Value = Row("ID").ToString
            uctNummer.Value = Row("NUMMER").ToString
            uctKurz.Value = Row("KURZ").ToString
            uctLang.Value = Row("LANG").ToString
            ucnLDNR.Value = Row("LDNR").ToString
            uccUnzulassig.ValueChecked = CBool(Row("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(Row("STANDART"))
            uchACL.ValueID = Row("ID_ACL").ToString
            uchACL.Value = Row("ACL_KURZ").ToString
            uchACL.ValueLong = Row("ACL_LANG").ToString
            uccFurZustext1.ValueChecked = CBool(Row("FUR_ZUSTEXT_1"))
            uccFurZustext2.ValueChecked = CBool(Row("FUR_ZUSTEXT_2"))
            uccGlobal.ValueChecked = CBool(Row("GLOBAL_MODEL"))
            xx = ""
            ' Only one module is shown, and the first true flag in this order wins. A row with
            ' both IST_BM and IST_RECHNUNG set shows IST_BM.
            If CBool(Row("IST_AUFTRAG_ABNAHME")) Then xx = "IST_AUFTRAG_ABNAHME" : GoTo Zustext_Label
            If CBool(Row("IST_AUFTRAG_ANGEBOT")) Then xx = "IST_AUFTRAG_ANGEBOT" : GoTo Zustext_Label
            If CBool(Row("IST_AUFTRAG_BESTAT")) Then xx = "IST_AUFTRAG_BESTAT" : GoTo Zustext_Label
            If CBool(Row("IST_AUFTRAG_KALKUL")) Then xx = "IST_AUFTRAG_KALKUL" : GoTo Zustext_Label
            If CBool(Row("IST_BM")) Then xx = "IST_BM" : GoTo Zustext_Label
            If CBool(Row("IST_RECHNUNG")) Then xx = "IST_RECHNUNG" : GoTo Zustext_Label
            If CBool(Row("IST_VERTRAG")) Then xx = "IST_VERTRAG" : GoTo Zustext_Label
            If CBool(Row("IST_ANGEBOT")) Then xx = "IST_ANGEBOT" : GoTo Zustext_Label
Zustext_Label:
            If xx = "" Then
                uchModule.Value = ""
            Else
                ' The module editor takes ID and Tag from the alModul entry whose Name equals the
                ' chosen flag column; if several entries match, the last one wins.
                For i = 0 To alModul.Count - 1
                    If alModul(i).Name = xx Then
                        uchModule.ValueID = CStr(alModul(i).ID)
                        uchModule.Value = alModul(i).Tag
                    End If
                Next
            End If

            ' The edits are batched between BeginUpdate and EndUpdate. A DBNull column yields ""
            ' through ToString and clears the editor; otherwise the bytes are loaded as RTF,
            ' replacing the text just set.
            recRich.Document.BeginUpdate()
            recRich.Text = Row("ZUSTEXT_RICH").ToString
            If Not IsDBNull(Row("ZUSTEXT_RICH")) Then
                Dim zdoc As New MemoryStream(CType(Row("ZUSTEXT_RICH"), Byte()))
                recRich.Document.LoadDocument(zdoc, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
            End If
            recRich.Document.EndUpdate()
            FillTextBausteine()
        End If
        Row = Nothing
        Lock_AdrKategorie()

        ' The linked categories are read from TSP_ZUSTEXTE_KAT_ADR, and each checklist item whose
        ' ID matches a row is checked; this loop never unchecks items.
        If ucnID.Value <> "" Then
            Dim i, j As Integer
            Dim dt As DataTable = C_Data.Table("SELECT ID_T_KAT_ADRESS FROM TSP_ZUSTEXTE_KAT_ADR WHERE ID_T_ZUSTEXTE = @p_id", New Microsoft.Data.SqlClient.SqlParameter() {New Microsoft.Data.SqlClient.SqlParameter("@p_id", ucnID.Value)})
            For i = 0 To dt.Rows.Count - 1
                For j = 0 To clbc.ItemCount - 1
                    If clbc.Items(j).Value.ID = dt.Rows(i)("ID_T_KAT_ADRESS") Then clbc.Items(j).CheckState = CheckState.Checked
                Next
            Next
            dt = Nothing
        End If

        FillTextBausteine()
        EnableButtons(True)

    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        ' The next ID is one above the current maximum, or 1 when the table is empty; a maximum of
        ' 17 gives 18.
        Dim sreader As String = "SELECT CASE WHEN MAX(T_ZUSTEXTE.ID) IS NULL THEN 1 ELSE MAX(T_ZUSTEXTE.ID) + 1 END AS NEW_ID FROM T_ZUSTEXTE"
        Dim dt As DataTable
        dt = C_Data.Table(sreader)
        ucnID.Value = CStr(dt.Rows(0)("NEW_ID"))
        Lock_AdrKategorie()
        recRich.Text = ""
        FillTextBausteine()
        ' Only in create mode is the ID unlocked for typing; Cancel locks it again.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        FillTextBausteine()
        ' Clearing the tag makes Save update the focused row rather than insert.
        bbiNeu.Tag = ""
        uctNummer.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            Dim sreader As String
            ' At least one of the two FUR_ZUSTEXT boxes must be checked before saving.
            If Not uccFurZustext1.ValueChecked And Not uccFurZustext2.ValueChecked Then
                C_MssgBox.Meldung("FE-GL-35{" & uccFurZustext1.ValueCaption & "/" & uccFurZustext2.ValueCaption & "}", ucMssgBoxTyp.MsgIcon_Exclamation, "", "")
                uccFurZustext1.Focus()
                Return
            End If
            ' UniqueID and UniqueKurz return True when a clash exists, so True aborts the save.
            If UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.MsgIcon_Exclamation, "", "")
                ucnID.Focus()
                Return
            End If
            If UniqueKurz() Then
                C_MssgBox.Meldung("FE-SD-01{" & uctKurz.ValueCaption & "}", ucMssgBoxTyp.MsgIcon_Exclamation, "", "")
                uctKurz.Focus()
                Return
            End If
            Dim ID_T_ZUSTEXT As Integer
            Dim stream As MemoryStream
            Dim ndt As DataTable
            ' A new record is first created through wfp_T_ZUSTEXTE_INS with ID, KURZ and user; the
            ' UPDATE below then fills every other column for that ID.
            If CStr(bbiNeu.Tag) = "NEW" Then
                Dim pars(2) As Microsoft.Data.SqlClient.SqlParameter
                pars(0) = C_Data.ParBindInt32("ID", ucnID.Value)
                pars(1) = C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value)
                pars(2) = C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
                sreader = "wfp_T_ZUSTEXTE_INS"
                C_Data.Table(sreader, pars)
                ID_T_ZUSTEXT = CInt(ucnID.Value)
            Else
                ' When editing, the key is the focused row's stored ID. The UPDATE sets ID to
                ' @p_id, so an ID changed in ucnID is applied to the row found by its old ID.
                ID_T_ZUSTEXT = CInt(gvZusText.GetDataRow(gvZusText.FocusedRowHandle)("ID").ToString)
            End If
            stream = New MemoryStream
            recRich.Document.SaveDocument(stream, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
            ' Empty text fields become DBNull. LDNR is parsed in the current culture, so "1,5"
            ' means 1.5 under a comma-decimal culture.
            Dim updPars As Microsoft.Data.SqlClient.SqlParameter() = {
                C_Data.ParBindVarBinary("@p_ric", stream.ToArray()),
                New Microsoft.Data.SqlClient.SqlParameter("@p_id", CInt(ucnID.Value)),
                New Microsoft.Data.SqlClient.SqlParameter("@p_nummer", If(uctNummer.Value = "", CObj(DBNull.Value), CObj(uctNummer.Value))),
                New Microsoft.Data.SqlClient.SqlParameter("@p_kurz", If(uctKurz.Value = "", CObj(DBNull.Value), CObj(uctKurz.Value))),
                New Microsoft.Data.SqlClient.SqlParameter("@p_lang", If(uctLang.Value = "", CObj(DBNull.Value), CObj(uctLang.Value))),
                New Microsoft.Data.SqlClient.SqlParameter("@p_ldnr", If(ucnLDNR.Value = "", CObj(DBNull.Value), CObj(Decimal.Parse(ucnLDNR.Value, System.Globalization.CultureInfo.CurrentCulture)))),
                New Microsoft.Data.SqlClient.SqlParameter("@p_acl", If(uchACL.ValueID = "", CObj(DBNull.Value), CObj(CInt(uchACL.ValueID))))}
            ' Check boxes and CheckModul results are inlined as 0 or 1. The WHERE prefixes "0" to
            ' the ID, so 42 becomes "= 042", which SQL Server reads as numeric 42.
            C_Data.ExecuteSQL(" UPDATE T_ZUSTEXTE SET   T_ZUSTEXTE.ID = @p_id, T_ZUSTEXTE.ID_USERS_ANDERUNG =" & C_SharedData.ID_User & ", T_ZUSTEXTE.DATUM_ANDERUNG = GETDATE(), T_ZUSTEXTE.NUMMER = @p_nummer," & " T_ZUSTEXTE.KURZ = @p_kurz," & " T_ZUSTEXTE.LANG = @p_lang," & " T_ZUSTEXTE.LDNR = @p_ldnr," & " T_ZUSTEXTE.ID_ACL = @p_acl," & " T_ZUSTEXTE.STANDART =" & CStr(IIf(uccStandart.ValueChecked, 1, 0)) & "," & " T_ZUSTEXTE.FUR_ZUSTEXT_1 =" & CStr(IIf(uccFurZustext1.ValueChecked, 1, 0)) & "," & " T_ZUSTEXTE.FUR_ZUSTEXT_2 =" & CStr(IIf(uccFurZustext2.ValueChecked, 1, 0)) & "," & " T_ZUSTEXTE.GLOBAL_MODEL =" & CStr(IIf(uccGlobal.ValueChecked, 1, 0)) & "," & " T_ZUSTEXTE.IST_VERTRAG =" & CStr(IIf(CheckModul("IST_VERTRAG"), 1, 0)) & "," & " T_ZUSTEXTE.IST_RECHNUNG =" & CStr(IIf(CheckModul("IST_RECHNUNG"), 1, 0)) & "," & " T_ZUSTEXTE.IST_ANGEBOT =" & CStr(IIf(CheckModul("IST_ANGEBOT"), 1, 0)) & "," & " T_ZUSTEXTE.IST_BM =" & CStr(IIf(CheckModul("IST_BM"), 1, 0)) & "," & " T_ZUSTEXTE.IST_AUFTRAG_KALKUL =" & CStr(IIf(CheckModul("IST_AUFTRAG_KALKUL"), 1, 0)) & "," & " T_ZUSTEXTE.IST_AUFTRAG_ABNAHME =" & CStr(IIf(CheckModul("IST_AUFTRAG_ABNAHME"), 1, 0)) & "," & " T_ZUSTEXTE.IST_AUFTRAG_ANGEBOT =" & CStr(IIf(CheckModul("IST_AUFTRAG_ANGEBOT"), 1, 0)) & "," & " T_ZUSTEXTE.IST_AUFTRAG_BESTAT =" & CStr(IIf(CheckModul("IST_AUFTRAG_BESTAT"), 1, 0)) & "," & " T_ZUSTEXTE.UNZULASSIG =" & CStr(IIf(uccUnzulassig.ValueChecked, 1, 0)) & "," & " T_ZUSTEXTE.ZUSTEXT_RICH = @p_ric " & " WHERE T_ZUSTEXTE.ID = 0" & CStr(ID_T_ZUSTEXT), updPars)
            ' The category links are synchronised against the stored rows. ndt starts with every
            ' stored link; each checked item removes its match from ndt, or is inserted if none
            ' exists. Rows still left are links that were unchecked, and they are deleted by their
            ' own ID. Stored {3,5} with {5,7} checked inserts 7 and deletes the link to 3.
            ndt = C_Data.Table("SELECT ID,ID_T_KAT_ADRESS FROM TSP_ZUSTEXTE_KAT_ADR WHERE ID_T_ZUSTEXTE = " & CStr(ID_T_ZUSTEXT))
            Dim i, r As Integer
            Dim cha As Boolean
            For i = 0 To clbc.ItemCount - 1
                If clbc.Items(i).CheckState = CheckState.Checked Then
                    cha = False
                    ' The loop walks backwards so that removing a row from the in-memory table
                    ' does not skip the next one; this does not touch the database.
                    For r = ndt.Rows.Count - 1 To 0 Step -1
                        If ndt.Rows(r)("ID_T_KAT_ADRESS") = clbc.Items(i).Value.ID Then ndt.Rows.Remove(ndt.Rows(r)) : cha = True
                    Next
                    If Not cha Then C_Data.ExecuteSQL("INSERT INTO TSP_ZUSTEXTE_KAT_ADR (ID_T_ZUSTEXTE,ID_T_KAT_ADRESS) VALUES (" & CStr(ID_T_ZUSTEXT) & "," & clbc.Items(i).Value.ID & ")")
                End If
            Next
            For r = 0 To ndt.Rows.Count - 1
                C_Data.ExecuteSQL("DELETE FROM TSP_ZUSTEXTE_KAT_ADR WHERE ID = " & ndt.Rows(r)("ID"))
            Next
            ' Marking this text as STANDART clears the flag on other texts that share its first
            ' checked module (tested in this order, which differs from the display order), at
            ' least one address category and the FUR_ZUSTEXT selection.
            If uccStandart.ValueChecked Then
                Dim xx As String = ""
                If CheckModul("IST_RECHNUNG") Then
                    xx = " ISNULL(IST_RECHNUNG,0) = 1 "
                ElseIf CheckModul("IST_VERTRAG") Then
                    xx = " ISNULL(IST_VERTRAG,0) = 1 "
                ElseIf CheckModul("IST_ANGEBOT") Then
                    xx = " ISNULL(IST_ANGEBOT,0) = 1 "
                ElseIf CheckModul("IST_BM") Then
                    xx = " ISNULL(IST_BM,0) = 1 "
                ElseIf CheckModul("IST_AUFTRAG_KALKUL") Then
                    xx = " ISNULL(IST_AUFTRAG_KALKUL,0) = 1 "
                ElseIf CheckModul("IST_AUFTRAG_ABNAHME") Then
                    xx = " ISNULL(IST_AUFTRAG_ABNAHME,0) = 1 "
                ElseIf CheckModul("IST_AUFTRAG_ANGEBOT") Then
                    xx = " ISNULL(IST_AUFTRAG_ANGEBOT,0) = 1 "
                ElseIf CheckModul("IST_AUFTRAG_BESTAT") Then
                    xx = " ISNULL(IST_AUFTRAG_BESTAT,0) = 1 "
                End If
                ' The self-join returns every text linked to any category of this one. If this
                ' text has no categories, the subquery is empty and no other row is cleared.
                xx = xx & If(xx = "", "", " AND ") & " T_ZUSTEXTE.ID IN (SELECT B.ID_T_ZUSTEXTE FROM TSP_ZUSTEXTE_KAT_ADR LEFT JOIN TSP_ZUSTEXTE_KAT_ADR B ON B.ID_T_KAT_ADRESS = TSP_ZUSTEXTE_KAT_ADR.ID_T_KAT_ADRESS WHERE TSP_ZUSTEXTE_KAT_ADR.ID_T_ZUSTEXTE = " & ID_T_ZUSTEXT & ")"

                ' Both boxes checked matches texts with either flag; one box checked matches only
                ' that flag, and the inner If then always yields "1".
                If uccFurZustext1.ValueChecked And uccFurZustext2.ValueChecked Then
                    xx = xx & If(xx = "", "", " AND ") & " ( FUR_ZUSTEXT_1 =1 OR FUR_ZUSTEXT_2 = 1 ) "
                ElseIf uccFurZustext1.ValueChecked Then
                    xx = xx & If(xx = "", "", " AND ") & " FUR_ZUSTEXT_1 =" & If(uccFurZustext1.ValueChecked, "1", "0")
                ElseIf uccFurZustext2.ValueChecked Then
                    xx = xx & If(xx = "", "", " AND ") & " FUR_ZUSTEXT_2 =" & If(uccFurZustext2.ValueChecked, "1", "0")
                End If

                ' Example for ID 42 with IST_RECHNUNG and only FUR_ZUSTEXT_1: WHERE ID <> 42 AND
                ' ISNULL(IST_RECHNUNG,0) = 1 AND T_ZUSTEXTE.ID IN (...) AND FUR_ZUSTEXT_1 =1.
                C_Data.ExecuteSQL("UPDATE T_ZUSTEXTE SET STANDART = 0 WHERE ID <> " & ID_T_ZUSTEXT & If(xx = "", "", " AND ") & xx)

            End If

            bolChange = True
            EnableButtons(True)
            RefreshGrid(ID_T_ZUSTEXT)
        End If
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim ID_T_ZUSTEXT As Integer
        Dim Row As DataRow
        ' The ID is taken before the delete, because the focused row changes afterwards.
        ID_T_ZUSTEXT = CInt(gvZusText.GetDataRow(gvZusText.FocusedRowHandle)("ID").ToString)
        If C_Delete.T_ZUSTEXTE(CStr(ID_T_ZUSTEXT)) Then
            bolChange = True
            ' The local row is removed only when C_Delete.T_ZUSTEXTE reports success. DoEvents
            ' lets the grid move focus, and the newly focused row's ID, or 0 when none is left, is
            ' passed to RefreshGrid.
            gvZusText.GetFocusedDataRow().Delete()
            Application.DoEvents()
            Row = gvZusText.GetDataRow(gvZusText.FocusedRowHandle)
            If gvZusText.FocusedRowHandle < 0 Then
                ID_T_ZUSTEXT = 0
            Else
                ID_T_ZUSTEXT = CInt(Row("ID").ToString)
            End If
            Row = Nothing
            RefreshGrid(ID_T_ZUSTEXT)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' The focused row is reloaded to discard the edits; the handler uses neither sender nor e,
        ' so passing Nothing is enough.
        gvZusText_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToRTF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        ' One handler serves all seven export buttons; the clicked item is passed on so
        ' c_grid.Export can tell the format.
        c_grid.Export(gcZusText, gvZusText, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Call C_PrintXtra.DruckPreview(gcZusText, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvZustext_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvZusText.BeforeLeaveRow
        ' Leaving the focused row is allowed only while bbiClose is enabled, so grid navigation
        ' follows that button's enabled state.
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' Returns True when another row already uses the entered ID. An empty ID or no focused row
    ''' returns False. When editing, the focused row's ID is excluded: editing row 42 and keeping 42
    ''' counts 0 rows, giving False.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim uni As Boolean = False
        Dim sreader As String, stest As String
        If ucnID.Value = "" Or gvZusText.FocusedRowHandle < 0 Then Return False
        If CStr(bbiNeu.Tag) = "NEW" Then
            stest = ""
        Else
            stest = " AND T_ZUSTEXTE.ID <> " & gvZusText.GetDataRow(gvZusText.FocusedRowHandle)("ID").ToString
        End If
        sreader = "SELECT COUNT(T_ZUSTEXTE.ID) AS POCET " & " FROM T_ZUSTEXTE " & " WHERE T_ZUSTEXTE.ID = @p_id" & stest
        uni = CBool(C_Data.Table(sreader, New Microsoft.Data.SqlClient.SqlParameter() {New Microsoft.Data.SqlClient.SqlParameter("@p_id", CStr(ucnID.Value))}).Rows(0)("POCET"))
        Return uni
    End Function
    ''' <summary>
    ''' Works like UniqueID for KURZ, but counts only rows where UNZULASSIG is 0 or NULL. Single
    ''' quotes are doubled, so O'Neil is searched as 'O''Neil'.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        Dim uni As Boolean = False
        Dim sreader As String, stest As String
        If uctKurz.Value = "" Or gvZusText.FocusedRowHandle < 0 Then Return False
        If CStr(bbiNeu.Tag) = "NEW" Then
            stest = ""
        Else
            stest = " AND T_ZUSTEXTE.ID <> " & gvZusText.GetDataRow(gvZusText.FocusedRowHandle)("ID").ToString
        End If
        sreader = "SELECT COUNT(T_ZUSTEXTE.ID) AS POCET " & " FROM T_ZUSTEXTE " & " WHERE ISNULL(T_ZUSTEXTE.UNZULASSIG,0)=0 AND  T_ZUSTEXTE.KURZ = '" & Replace(uctKurz.Value, "'", "''") & "'" & stest
        uni = CBool(C_Data.Table(sreader).Rows(0)("POCET"))
        Return uni
    End Function

    ''' <summary>
    ''' Checks for a duplicate ID on every change, warning before Save is pressed; Save runs the
    ''' same check again.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.MsgIcon_Exclamation, "", "")
            ucnID.Focus()
        End If
    End Sub
End Class
