' Keeps the order detail panel and the position grid of this user control in step with the
' selected order and with contract and customer choices. When the order changes, the header
' lookups and free fields are unlocked, reloaded from the order and its free-field row, copied
' into the controls, and locked again wherever a value was taken over. AllowEditColumns decides
' which address, price, unit and contract cells stay editable; the cell painter and the contract
' lookup both use it. The contract and customer editors hand lookup and validation to c_hab, then
' fill the address columns of each grid row by its address category. The shared flag bolEditMode
' decides whether the loaded order values overwrite what the controls show.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports LanviVo
Imports CalbeTra
Imports JalviVia.C_GridDX
Imports ObraBex
Imports DorlaVex
Imports MidetorGIS.MidetorGMap
Imports ObneZo.ObneZoAuftrag
Imports LanreTo.C_AppSettings
Imports CalneRio.Tools
Imports MidetorNGgen
Imports JaldeRio
Imports MidetorNGgenControl
Imports MidetorNGrep.CreateReports

Imports ReportWKL101 = MidetorNGrep.WKL101
Imports JalviVia
Imports WfpNGgen


Partial Public Class ucBRIRIVO_ControlsLSCHDetail
    Inherits XtraUserControl


    Private Sub uchDetailAuftrag_ValueChanged() Handles uchDetailAuftrag.ValueChanged

        ' Everything is unlocked first, so that switching to another order, or to none, does not
        ' keep locks set for the previous order; CopyFromAuftrag sets them again for fields that
        ' get a value.
        uchNA.ValueLock = False
        uchKalamitat.ValueLock = False
        uchGemarkung.ValueLock = False
        uchQuasator.ValueLock = False
        UnlockGroupBoxControl(gcDetailFreiControls)


        ' With an empty order ID nothing is loaded, so the fields stay unlocked and keep their
        ' current content.
        If uchDetailAuftrag.ValueID <> "" Then
            ' The inner join to AUFTRAG_KOPF_FREE means an order with no free-field row returns no
            ' rows, and nothing is copied. The ID is built as "0" followed by CLng(Val(...)): for
            ' example "123" gives 0123, and a non-numeric ID gives 00. The TOP 1 subquery limits
            ' the quasator join to one assignment row, so the order yields at most one result row.
            Dim dt As DataTable = C_Data.Table("SELECT " & _
                                               " AUFTRAG_KOPF.ID_T_NA,T_NA.KURZ AS T_NA_KURZ,T_NA.LANG AS T_NA_LANG," & _
                                               "  AUFTRAG_KOPF.ID_T_KALAMITAET,T_KALAMITAET.KURZ AS T_KALAMITAET_KURZ,T_KALAMITAET.LANG AS T_KALAMITAET_LANG," & _
                                               "  AUFTRAG_KOPF.ID_T_GEMARKUNG, T_GEMARKUNG.GEM_KURZ AS GEMARKUNG_KURZ, " _
                                                & " T_GEMARKUNG.GEM_LANG GEMARKUNG_LANG," _
                                                & "  " _
                                               & " AUFTRAG_WO.ID_T_QUASATOR, T_QUASATOR.WO_KURZ, T_QUASATOR.WO_LANG," _
                                               & "  " _
                                               & " AKF.FREIDATUM1, AKF.FREIDATUM2,AKF.FREIDATUM3, AKF.FREIDATUM4, AKF.FREIDATUM5," _
                                               & " AKF.FREITEXT1,AKF.FREITEXT2,AKF.FREITEXT3,AKF.FREITEXT4, AKF.FREITEXT5," _
                                               & " AKF.FREINUM1, AKF.FREINUM2, AKF.FREINUM3, AKF.FREINUM4, AKF.FREINUM5," _
                                               & " AKF.ID_T_RELTABLE1, T_RELTABLE1.KURZ AS T_RELTABLE1_KURZ, T_RELTABLE1.LANG AS T_RELTABLE1_LANG," _
                                               & " " _
                                               & " AKF.ID_T_RELTABLE2, T_RELTABLE2.KURZ AS T_RELTABLE2_KURZ, T_RELTABLE2.LANG AS T_RELTABLE2_LANG," _
                                               & " " _
                                               & " AKF.ID_T_RELTABLE3, T_RELTABLE3.KURZ AS T_RELTABLE3_KURZ, T_RELTABLE3.LANG AS T_RELTABLE3_LANG," _
                                               & " " _
                                               & " AKF.ID_T_RELTABLE4, T_RELTABLE4.KURZ AS T_RELTABLE4_KURZ, T_RELTABLE4.LANG AS T_RELTABLE4_LANG," _
                                               & " " _
                                               & " AKF.ID_T_RELTABLE5,T_RELTABLE5.KURZ AS T_RELTABLE5_KURZ, T_RELTABLE5.LANG AS T_RELTABLE5_LANG " _
                                               & " FROM AUFTRAG_KOPF " _
                                               & " INNER JOIN AUFTRAG_KOPF_FREE AKF ON AKF.ID_AUFTRAG_KOPF =  AUFTRAG_KOPF.ID " _
                                               & " LEFT JOIN T_NA ON T_NA.ID = AUFTRAG_KOPF.ID_T_NA " _
                                               & " LEFT JOIN T_KALAMITAET ON T_KALAMITAET.ID = AUFTRAG_KOPF.ID_T_KALAMITAET " _
                                               & " LEFT JOIN T_GEMARKUNG ON T_GEMARKUNG.ID = AUFTRAG_KOPF.ID_T_GEMARKUNG " _
                                               & " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = AKF.ID_T_RELTABLE1 " _
                                               & " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = AKF.ID_T_RELTABLE2 " _
                                               & " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = AKF.ID_T_RELTABLE3 " _
                                               & " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = AKF.ID_T_RELTABLE4 " _
                                               & " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = AKF.ID_T_RELTABLE5 " _
                                                & " LEFT JOIN (SELECT TOP 1 ID_AUFTRAG_KOPF,ID_T_QUASATOR FROM AUFTRAG_T_QUASATOR WHERE ID_AUFTRAG_KOPF =0" & CLng(Val(uchDetailAuftrag.ValueID)) & " ) AUFTRAG_WO on AUFTRAG_WO.ID_AUFTRAG_KOPF= AUFTRAG_KOPF.ID " _
                                                & " LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = AUFTRAG_WO.ID_T_QUASATOR " _
                                               & " WHERE AUFTRAG_KOPF.ID= 0" & CLng(Val(uchDetailAuftrag.ValueID)))
            ' Only the first row is read; lookup columns from LEFT JOINs that found nothing come
            ' back as DBNull.
            If dt.Rows.Count > 0 Then
                ' DBNull.ToString gives an empty string, so a NULL foreign key is skipped by
                ' CopyFromAuftrag and that control stays unlocked.
                CopyFromAuftrag(uchNA, dt.Rows(0).Item("ID_T_NA").ToString, dt.Rows(0).Item("T_NA_KURZ").ToString, dt.Rows(0).Item("T_NA_LANG").ToString)

                CopyFromAuftrag(uchKalamitat, dt.Rows(0).Item("ID_T_KALAMITAET").ToString, dt.Rows(0).Item("T_KALAMITAET_KURZ").ToString, dt.Rows(0).Item("T_KALAMITAET_LANG").ToString)
                CopyFromAuftrag(uchQuasator, dt.Rows(0).Item("ID_T_QUASATOR").ToString, dt.Rows(0).Item("WO_KURZ").ToString, dt.Rows(0).Item("WO_LANG").ToString)
                CopyFromAuftrag(uchGemarkung, dt.Rows(0).Item("ID_T_GEMARKUNG").ToString, dt.Rows(0).Item("GEMARKUNG_KURZ").ToString, dt.Rows(0).Item("GEMARKUNG_LANG").ToString)


                ' Free fields pass the raw column value to the late-bound overload; a NULL column
                ' becomes an empty string there and is skipped.
                CopyFromAuftrag(ucdFreiDatum1, dt.Rows(0).Item("FREIDATUM1"))
                CopyFromAuftrag(ucdFreiDatum2, dt.Rows(0).Item("FREIDATUM2"))
                CopyFromAuftrag(ucdFreiDatum3, dt.Rows(0).Item("FREIDATUM3"))
                CopyFromAuftrag(ucdFreiDatum4, dt.Rows(0).Item("FREIDATUM4"))
                CopyFromAuftrag(ucdFreiDatum5, dt.Rows(0).Item("FREIDATUM5"))

                CopyFromAuftrag(uctFreiText1, dt.Rows(0).Item("FREITEXT1"))
                CopyFromAuftrag(uctFreiText2, dt.Rows(0).Item("FREITEXT2"))
                CopyFromAuftrag(uctFreiText3, dt.Rows(0).Item("FREITEXT3"))
                CopyFromAuftrag(uctFreiText4, dt.Rows(0).Item("FREITEXT4"))
                CopyFromAuftrag(uctFreiText5, dt.Rows(0).Item("FREITEXT5"))

                CopyFromAuftrag(ucnFreiNum1, dt.Rows(0).Item("FREINUM1"))
                CopyFromAuftrag(ucnFreiNum2, dt.Rows(0).Item("FREINUM2"))
                CopyFromAuftrag(ucnFreiNum3, dt.Rows(0).Item("FREINUM3"))
                CopyFromAuftrag(ucnFreiNum4, dt.Rows(0).Item("FREINUM4"))
                CopyFromAuftrag(ucnFreiNum5, dt.Rows(0).Item("FREINUM5"))
                ' relTables
                CopyFromAuftrag(uchRelTable1, dt.Rows(0).Item("ID_T_RELTABLE1").ToString, dt.Rows(0).Item("T_RELTABLE1_KURZ").ToString, dt.Rows(0).Item("T_RELTABLE1_LANG").ToString)
                CopyFromAuftrag(uchRelTable2, dt.Rows(0).Item("ID_T_RELTABLE2").ToString, dt.Rows(0).Item("T_RELTABLE2_KURZ").ToString, dt.Rows(0).Item("T_RELTABLE2_LANG").ToString)
                CopyFromAuftrag(uchRelTable3, dt.Rows(0).Item("ID_T_RELTABLE3").ToString, dt.Rows(0).Item("T_RELTABLE3_KURZ").ToString, dt.Rows(0).Item("T_RELTABLE3_LANG").ToString)
                CopyFromAuftrag(uchRelTable4, dt.Rows(0).Item("ID_T_RELTABLE4").ToString, dt.Rows(0).Item("T_RELTABLE4_KURZ").ToString, dt.Rows(0).Item("T_RELTABLE4_LANG").ToString)
                CopyFromAuftrag(uchRelTable5, dt.Rows(0).Item("ID_T_RELTABLE5").ToString, dt.Rows(0).Item("T_RELTABLE5_KURZ").ToString, dt.Rows(0).Item("T_RELTABLE5_LANG").ToString)

            End If
            dt = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Unlocks every supported input control inside the group control, including those nested in
    ''' panels or other containers.
    ''' </summary>
    Private Sub UnlockGroupBoxControl(gc As DevExpress.XtraEditors.GroupControl)
        UnlockGroupBoxControlRecursive(gc.Controls)
    End Sub
    ''' <summary>
    ''' Works late-bound on Object, so Controls and ValueLock are looked up at run time. Children
    ''' are walked before the control itself is checked. The match uses the exact runtime type name,
    ''' so a derived control with a different class name is not unlocked.
    ''' </summary>
    Private Shared Sub UnlockGroupBoxControlRecursive(ctrlCol As Control.ControlCollection)
        For Each ctr As Object In ctrlCol
            If ctr.Controls.count <> 0 Then UnlockGroupBoxControlRecursive(ctr.Controls)
            Select Case ctr.GetType.Name
                Case "ucDate", "ucDateGALBEVIK", "ucNumber", "ucNumberGALBEVIK", "ucText", "ucTextGALBEVIK", "ucRTF", "ucRTFRLP", "ucHelp", "ucHelpGALBEVIK", "ucCheckbox", "ucCheckboxGALBEVIK"
                    ctr.ValueLock = False
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Takes a lookup value over from the order only when its ID is not empty. ID, short and long
    ''' text are written only in edit mode. ValueCheck runs in both modes and updates the displayed
    ''' value from the ID. The control is locked only if it shows a value afterwards, so an ID that
    ''' ValueCheck cannot resolve leaves the field editable.
    ''' </summary>
    Private Sub CopyFromAuftrag(uch As ucHelp, valueID As String, valuekurz As String, valueLong As String)
        If valueID <> "" Then
            If bolEditMode Then
                uch.ValueID = valueID
                uch.Value = valuekurz
                uch.ValueLong = valueLong
            End If
            uch.ValueCheck()
            If uch.Value <> "" Then uch.ValueLock = True
        End If
    End Sub
    ''' <summary>
    ''' Overload for date, text and number controls, resolved late-bound. The value is written only
    ''' in edit mode, but the lock is set whenever the control ends up with a non-empty value.
    ''' Outside edit mode, that means a control that already shows content is locked once the order
    ''' has that field filled.
    ''' </summary>
    Private Sub CopyFromAuftrag(uchControl As Object, value As Object)
        If value.ToString <> "" Then
            If bolEditMode Then uchControl.Value = value
            If uchControl.Value <> "" Then
                uchControl.ValueLock = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the grid's built-in context menu entries through AllMenuInVisible.
    ''' </summary>
    Private Sub gvVermData_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvVermData.PopupMenuShowing
        AllMenuInVisible(e)
    End Sub

    ''' <summary>
    ''' Only data rows are painted, since group and other special rows have negative handles. Four
    ''' columns get DisabledColor as background when AllowEditColumns refuses editing, so the user
    ''' sees which values are fixed.
    ''' </summary>
    Private Sub gvVermData_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvVermData.CustomDrawCell
        If e.RowHandle >= 0 Then
            Select Case e.Column.FieldName
                Case "ADR_NUMMER", "PREIS_EINH", "T_ME_ID", "VERTRAG_KOPF_NUMMER"
                    If AllowEditColumns(e.Column.FieldName, e.RowHandle) = False Then CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).Appearance.BackColor = DisabledColor
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Negative handles are never editable. PREIS_EINH and T_ME_ID first need the PREISE_EDIT app
    ''' setting. Each of the four columns then stays editable only while its AUFTRAG_ counterpart in
    ''' the row is empty. For example, PREIS_EINH with PREISE_EDIT on and AUFTRAG_PREIS_EINH = 12.5
    ''' returns False. Any other column name returns True.
    ''' </summary>
    Private Function AllowEditColumns(strColumnName As String, rHandle As Integer) As Boolean
        ' Reads a cell of the same row as text; a DBNull cell becomes an empty string and so
        ' counts as "not set by the order".
        Dim RowObject = Function(strField As String) gvVermData.GetRowCellValue(rHandle, strField).ToString

        If rHandle < 0 Then
            AllowEditColumns = False
        Else
            AllowEditColumns = True
            If AllowEditColumns Then
                Select Case strColumnName
                    Case "PREIS_EINH", "T_ME_ID"
                        AllowEditColumns = GetAppSettings(Of Boolean)("PREISE_EDIT")
                End Select
            End If
            If AllowEditColumns Then
                Select Case strColumnName
                    Case "ADR_NUMMER"
                        AllowEditColumns = RowObject("AUFTRAG_ADR_ID") = ""
                    Case "PREIS_EINH"
                        AllowEditColumns = RowObject("AUFTRAG_PREIS_EINH") = ""
                    Case "T_ME_ID"
                        AllowEditColumns = RowObject("AUFTRAG_T_ME_ID") = ""
                    Case "VERTRAG_KOPF_NUMMER"
                        AllowEditColumns = RowObject("AUFTRAG_VERTRAG_KOPF_ID") = ""
                End Select
            End If
        End If
    End Function

    ''' <summary>
    ''' A double-click runs the same code as releasing the Ctrl key, so both open the contract
    ''' lookup.
    ''' </summary>
    Private Sub riceVertrag_DoubleClick(sender As Object, e As EventArgs) Handles riceVertrag.DoubleClick
        riceVertrag_KeyUp(sender, New KeyEventArgs(Keys.ControlKey))
    End Sub

    Private Sub riceVertrag_KeyUp(sender As Object, e As KeyEventArgs) Handles riceVertrag.KeyUp
        ' c_hab shows the contract lookup and returns the chosen contract ID; 0 means nothing was
        ' chosen, and the grid is left as it is.
        Dim selID As Integer = c_hab.RechData_GridVertragHelp(Me.ParentForm, LanviVo.C_SharedData.ID_ACL, sender, e)
        If selID <> 0 Then
            ' Loads the contract's billing entries with their address and address category,
            ' ordered by entry ID.
            Dim dt As DataTable = C_Data.Table("SELECT VERTRAG_ABRECH.ID_ADR, VERTRAG_ABRECH.ID_T_KAT_ADRESS " _
                                               & ",ADR.KURZBEZEICHNUNG, ADR.NUMMER " _
                                               & " FROM VERTRAG_ABRECH" _
                                               & " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_ABRECH.ID_T_KAT_ADRESS" _
                                               & " LEFT JOIN ADR ON ADR.ID = VERTRAG_ABRECH.ID_ADR" _
                                               & " WHERE ID_VERTRAG_KOPF = " & selID & " ORDER BY VERTRAG_ABRECH.ID")

            If dt.Rows.Count > 0 Then
                ' Goes over data rows only; rows whose address column is locked by the order are
                ' skipped.
                For i As Integer = 0 To gvVermData.DataRowCount - 1
                    If AllowEditColumns("ADR_NUMMER", i) Then
                        ' The row's address category is matched against the billing entries.
                        ' Because of the ORDER BY, the entry with the lowest ID wins when a
                        ' category appears more than once.
                        Dim katAdressID As Integer = CInt(gvVermData.GetDataRow(i).Item("T_KAT_ADRESS_ID").ToString)
                        Dim r As DataRow = (From row In dt Select row Where row("ID_T_KAT_ADRESS").ToString = katAdressID.ToString).FirstOrDefault
                        If r IsNot Nothing Then
                            ' A billing entry without an address leaves the row's address columns
                            ' unchanged.
                            If r("ID_ADR").ToString <> "" Then
                                gvVermData.SetRowCellValue(i, "ADR_ID", r("ID_ADR"))
                                gvVermData.SetRowCellValue(i, "ADR_NUMMER", r("NUMMER").ToString)
                                gvVermData.SetRowCellValue(i, "KURZBEZEICHNUNG", r("KURZBEZEICHNUNG").ToString)


                            End If

                        End If
                    End If
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' c_hab validates the typed contract; a failed check cancels the event, so focus stays in the
    ''' editor.
    ''' </summary>
    Private Sub riceVertrag_Validating(sender As Object, e As CancelEventArgs) Handles riceVertrag.Validating
        e.Cancel = Not c_hab.RechData_GridVertrag_Validating("LIEFERSCHEIN", LanviVo.C_SharedData.ID_ACL, 0, sender)

        ' The follow-up runs only when the INCOTERM_MATRIX setting is on, validation passed, the
        ' editor sits in gcVermData, and the focused row is flagged IST_WALDBESITZER.
        If (
                GetAppSettings(Of Boolean)("INCOTERM_MATRIX") AndAlso Not e.Cancel AndAlso sender.parent.name = gcVermData.Name AndAlso CType(gvVermData.GetFocusedRowCellValue("IST_WALDBESITZER"), Boolean)) Then
            ' Prefixing "0" turns an empty cell into 0 and leaves a number intact; for example,
            ' "45" becomes "045", which converts to 45.
            Dim VertragID As Integer = ("0" & gvVermData.GetFocusedRowCellValue("VERTRAG_KOPF_ID").ToString)
            ' The first part of the union takes, per address category, the open contract
            ' (released, not closed, within the ACL filter) linked to the chosen contract through
            ' VERTRAG_KOPF_KV. A category counts only when exactly one such contract exists, so
            ' MAX simply returns it. The second part adds the chosen contract itself. Each result
            ' carries its number and customer address.
            Dim dtR As DataTable = C_Data.Table("SELECT A.ID_T_KAT_ADRESS,A.ID_VERTRAG_KOPF,VERTRAG_KOPF.NUMMER VKNR,ADR.ID AS ADR_ID,ADR.NUMMER AS ADR_NUMMER,ADR.KURZBEZEICHNUNG" & _
                         " FROM (SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,MAX(VERTRAG_KOPF.ID) ID_VERTRAG_KOPF FROM VERTRAG_KOPF_KV" & _
                         " INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL " & C_Selection.ACL("VERTRAG_KOPF", LanviVo.C_SharedData.ID_ACL) & _
                         " WHERE VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = " & VertragID & _
                         " GROUP BY VERTRAG_KOPF.ID_T_KAT_ADRESS HAVING COUNT(VERTRAG_KOPF.ID_T_KAT_ADRESS) = 1" & _
                         " UNION ALL" & _
                         " SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,VERTRAG_KOPF.ID" & _
                         " FROM VERTRAG_KOPF" & _
                         " WHERE VERTRAG_KOPF.ID = 0" & VertragID & _
                         ") A LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = A.ID_VERTRAG_KOPF" & _
                         " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU")
            Dim gi As DevExpress.XtraGrid.Views.Grid.GridView = Nothing
            gi = gvVermData
            ' Incoterm_Visible gets the contract ID and the grid's data source before the loop
            ' below reads IS_VISIBLE.
            c_hab.Incoterm_Visible(VertragID, gcVermData.DataSource)
            ' With no contract ID, the rows are not touched.
            If VertragID <> 0 Then
                For i As Integer = 0 To gi.RowCount - 1
                    Dim dtFound() As DataRow = Nothing
                    ' Rows with IS_VISIBLE = 2 are not searched, so their contract and address
                    ' columns are always cleared.
                    If gi.GetRowCellValue(i, "IS_VISIBLE") = 2 Then
                        dtFound = Nothing
                    Else
                        ' Finds result rows for the row's address category; only the first match
                        ' is used.
                        dtFound = dtR.Select("ID_T_KAT_ADRESS = " & gi.GetRowCellValue(i, "T_KAT_ADRESS_ID"))
                    End If
                    ' Without a match, all five contract and address columns are set to DBNull, so
                    ' values from a previous contract do not remain.
                    If dtFound Is Nothing OrElse dtFound.Length = 0 Then
                        gi.SetRowCellValue(i, "VERTRAG_KOPF_ID", DBNull.Value)
                        gi.SetRowCellValue(i, "VERTRAG_KOPF_NUMMER", DBNull.Value)
                        gi.SetRowCellValue(i, "ADR_ID", DBNull.Value)
                        gi.SetRowCellValue(i, "ADR_NUMMER", DBNull.Value)
                        gi.SetRowCellValue(i, "KURZBEZEICHNUNG", DBNull.Value)
                    Else
                        gi.SetRowCellValue(i, "VERTRAG_KOPF_ID", dtFound(0).Item("ID_VERTRAG_KOPF"))
                        gi.SetRowCellValue(i, "VERTRAG_KOPF_NUMMER", dtFound(0).Item("VKNR"))
                        gi.SetRowCellValue(i, "ADR_ID", dtFound(0).Item("ADR_ID"))
                        gi.SetRowCellValue(i, "ADR_NUMMER", dtFound(0).Item("ADR_NUMMER"))
                        gi.SetRowCellValue(i, "KURZBEZEICHNUNG", dtFound(0).Item("KURZBEZEICHNUNG"))
                    End If
                Next

            End If

        End If
    End Sub

    ''' <summary>
    ''' Customer validation is done entirely by c_hab; a failure keeps focus in the editor.
    ''' </summary>
    Private Sub riceKunde_Validating(sender As Object, e As CancelEventArgs) Handles riceKunde.Validating
        e.Cancel = Not c_hab.RechData_GridKunde_Validating("LIEFERSCHEIN", LanviVo.C_SharedData.ID_ACL, sender)
    End Sub

    ''' <summary>
    ''' A double-click opens the customer lookup through the same path as the Ctrl key release.
    ''' </summary>
    Private Sub riceKunde_DoubleClick(sender As Object, e As EventArgs) Handles riceKunde.DoubleClick
        riceKunde_KeyUp(sender, New KeyEventArgs(Keys.ControlKey))

    End Sub

    ''' <summary>
    ''' c_hab handles the key event and fills the customer cell in the grid.
    ''' </summary>
    Private Sub riceKunde_KeyUp(sender As Object, e As KeyEventArgs) Handles riceKunde.KeyUp
        c_hab.RechData_GridKundeHelp("LIEFERSCHEIN", LanviVo.C_SharedData.ID_ACL, sender, e)

    End Sub

    ''' <summary>
    ''' Passes a click on the tab control on to whoever handles XtraTabClick.
    ''' </summary>
    Private Sub xtcDetailData_Click(sender As Object, e As EventArgs) Handles xtcDetailData.Click
        RaiseEvent XtraTabClick()

    End Sub
End Class
