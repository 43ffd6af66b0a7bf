' Part of a ribbon form that edits a group of HAB records whose IDs are listed in the temp table
' #tmp_Ander. RefreshHabVermarktung fills the invoicing grid gvDef_Stamm with one row per
' invoicing category, showing a customer, price, unit, contract, VAT rate and invoice number only
' where every selected record agrees. RefreshVermZuord fills gvVermZuord with one row per
' category. In gvVermZuord, the VALUE_LOCK column drives both greyed drawing and refused editing.
' The remaining handlers make changes in one selection control re-check the controls that depend
' on it, and hide invoicing rows whose IS_VISIBLE is not 1.
Imports DevExpress.Map
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia
Imports CalbeTra
Imports System.IO
Imports System.ComponentModel
Imports GalleZa

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick


        Me.Close()


    End Sub


#Region "Rechnung"


    ''' <summary>
    ''' Shown values come from subquery D, built per category from HAB_RECH_DATA. A field is filled
    ''' only if T.CNT is 0, meaning no selected HAB lacks invoice data, and MIN equals MAX after
    ''' ISNULL(…,0). Example: three records priced 10, 10 and 10 give PREIS_EINH 10. If one is 12
    ''' instead, PREIS_EINH is NULL and PREIS_EINH_ reads "10;12".
    ''' </summary>
    Private Sub RefreshHabVermarktung()

        ' When AUSGANGSRECHNUNG_DEAKTIVE is off, every row gets IS_VISIBLE 1. When it is on,
        ' categories with IST_AUSGANGSRECHNUNG = 1 get 0, and gvVerm_CustomRowFilter hides them.
        Dim bolAUSGANGSRECHNUNG As Boolean = Not LanreTo.C_AppSettings.GetAppSettings(Of Boolean)("AUSGANGSRECHNUNG_DEAKTIVE")


        ' strSQL is reused further down for the lookup queries of the unit and VAT columns, so the
        ' main query text is not kept after binding.
        Dim strSQL As String
        Dim strWhere As String


        ' Substituted into every {0} of the query. It refers to HAB.ID, so each place it lands
        ' must have the table visible under the name HAB. #tmp_Ander must exist and be filled when
        ' the query runs.
        strWhere = "HAB.ID IN ( SELECT ID FROM #tmp_Ander ) "

        ' STUFF(… FOR XML PATH('')) joins the distinct values with ';', writes '[leer]' for
        ' missing ones and drops the leading separator. Subquery R shows RECH_KOPFNUMMER only when
        ' all selected records map to one single, non-empty, non-cancelled invoice number for the
        ' category. The outer LEFT JOINs keep every category with IST_RECHNUNG = 1 and UNZULASSIG
        ' = 0, even one with no data, whose cells then stay NULL.
        strSQL =
        String.Format("SELECT  T_KAT_ADRESS.LANG, " & _
               " ADR.ID AS ADR_ID," & _
               " ADR.NUMMER AS ADR_NUMMER," & _
               " ADR.KURZBEZEICHNUNG AS KURZBEZEICHNUNG," & _
               " D.PREIS_EINH, T_ME.ID AS T_ME_ID," & _
               " VERTRAG_KOPF.ID AS VERTRAG_KOPF_ID," & _
               " VERTRAG_KOPF.NUMMER AS VERTRAG_KOPF_NUMMER," & _
               " T_MWST.ID AS T_MWST_ID," & _
               " T_KAT_ADRESS.TYP AS TYP," & _
               " T_KAT_ADRESS.ID AS T_KAT_ADRESS_ID," & _
               "R.RECH_KOPFNUMMER,UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_KUNDE,'Einzel')) AS UPD_RECH_KUNDE,UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_PREIS,'Einzel')) AS UPD_RECH_PREIS,UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_MWST,'Einzel')) AS UPD_RECH_MWST," & _
               "D.ID_ADR_,D.PREIS_EINH_,D.T_ME_ID_,D.ID_VERTRAG_KOPF_,D.ID_T_MWST_," & _
               "R.RECH_KOPFNUMMER_" & _
               If(bolAUSGANGSRECHNUNG,
                  ", 1 ",
                  ", CASE WHEN ISNULL(T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,0)  = 1 THEN 0 ELSE 1 END ") & " IS_VISIBLE ,T_KAT_ADRESS.IST_WALDBESITZER,CAST(NULL AS int) ID_VERTRAG_KOPF_KV,CAST(0 AS int) INCOTERM" & _
                  " FROM T_KAT_ADRESS " & _
               "LEFT JOIN " & _
               "(SELECT HAB_RECH_DATA.ID_T_KAT_ADRESS," & _
                "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(HAB_RECH_DATA.ID_ADR,0)) = MAX(ISNULL(HAB_RECH_DATA.ID_ADR,0)) THEN MIN(HAB_RECH_DATA.ID_ADR) ELSE NULL END) AS ID_ADR," & _
               "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(HAB_RECH_DATA.PREIS_EINH,0)) = MAX(ISNULL(HAB_RECH_DATA.PREIS_EINH,0)) THEN MIN(HAB_RECH_DATA.PREIS_EINH) ELSE NULL END) AS PREIS_EINH," & _
               "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(HAB_RECH_DATA.ID_T_ME,0)) = MAX(ISNULL(HAB_RECH_DATA.ID_T_ME,0)) THEN MIN(HAB_RECH_DATA.ID_T_ME) ELSE NULL END) AS T_ME_ID," & _
               "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(HAB_RECH_DATA.ID_VERTRAG_KOPF,0)) = MAX(ISNULL(HAB_RECH_DATA.ID_VERTRAG_KOPF,0)) THEN MIN(HAB_RECH_DATA.ID_VERTRAG_KOPF) ELSE NULL END) AS ID_VERTRAG_KOPF," & _
               "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(HAB_RECH_DATA.ID_T_MWST,0)) = MAX(ISNULL(HAB_RECH_DATA.ID_T_MWST,0)) THEN MIN(HAB_RECH_DATA.ID_T_MWST) ELSE NULL END) AS ID_T_MWST," & _
                "STUFF((SELECT ';', ISNULL(ADR.NUMMER,'[leer]') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN ADR ON ADR.ID = HRD.ID_ADR WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY ADR.NUMMER FOR XML PATH('')),1,1,'') AS ID_ADR_ ," & _
                "STUFF((SELECT ';', ISNULL(convert(nvarchar,HRD.PREIS_EINH),'[leer]') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY HRD.PREIS_EINH ORDER BY HRD.PREIS_EINH FOR XML PATH('')),1,1,'') AS PREIS_EINH_ ," & _
                "STUFF((SELECT ';', ISNULL(T_ME.KURZ,'[leer]') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN T_ME ON T_ME.ID = HRD.ID_T_ME WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY T_ME.KURZ,T_ME.LDNR ORDER BY T_ME.LDNR FOR XML PATH('')),1,1,'') AS T_ME_ID_ ," & _
                "STUFF((SELECT ';', ISNULL(VERTRAG_KOPF.NUMMER,'[leer]') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = HRD.ID_VERTRAG_KOPF WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY VERTRAG_KOPF.NUMMER ORDER BY VERTRAG_KOPF.NUMMER FOR XML PATH('')),1,1,'') AS ID_VERTRAG_KOPF_ ," & _
                "STUFF((SELECT ';', ISNULL(T_MWST.KURZ,'[leer]') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN T_MWST ON T_MWST.ID = HRD.ID_T_MWST WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY T_MWST.KURZ,T_MWST.LDNR ORDER BY T_MWST.LDNR FOR XML PATH('')),1,1,'') AS ID_T_MWST_" & _
                " FROM HAB INNER JOIN (SELECT COUNT(*) AS CNT FROM HAB LEFT JOIN HAB_RECH_DATA ON  HAB_RECH_DATA.ID_HAB = HAB.ID WHERE HAB_RECH_DATA.ID IS NULL AND {0}) T ON 1=1 INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID WHERE {0} GROUP BY HAB_RECH_DATA.ID_T_KAT_ADRESS,T.CNT) D ON D.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID LEFT JOIN ADR ON ADR.ID = D.ID_ADR" & _
                   " LEFT JOIN T_ME ON T_ME.ID = D.T_ME_ID" & _
                   " LEFT JOIN T_MWST ON T_MWST.ID = D.ID_T_MWST" & _
                   " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = D.ID_VERTRAG_KOPF" & _
                   " LEFT JOIN " & _
                   "(SELECT A1.ID_T_KAT_ADRESS,(CASE WHEN MIN(ISNULL(A1.RECH_KOPFNUMMER,'[leer]')) <> '[leer]' AND MIN(ISNULL(A1.RECH_KOPFNUMMER,'[leer]')) = MAX(ISNULL(A1.RECH_KOPFNUMMER,'[leer]')) THEN MIN(ISNULL(A1.RECH_KOPFNUMMER,'[leer]')) ELSE NULL END) AS RECH_KOPFNUMMER ," & _
                   "STUFF((SELECT ';', ISNULL(RECH_KOPF.NUMMER,'[leer]') FROM HAB LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL AND RECH_KOPF.ID_T_KAT_ADRESS = A1.ID_T_KAT_ADRESS WHERE {0} GROUP BY RECH_KOPF.NUMMER ORDER BY RECH_KOPF.NUMMER FOR XML PATH('')),1,1,'') AS RECH_KOPFNUMMER_ " & _
                   "FROM (SELECT RECH_KOPF.ID_T_KAT_ADRESS,ISNULL(RECH_KOPF.NUMMER,'[leer]') AS RECH_KOPFNUMMER FROM HAB LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL WHERE {0} GROUP BY RECH_KOPF.ID_T_KAT_ADRESS,ISNULL(RECH_KOPF.NUMMER,'[leer]')) A1 GROUP BY A1.ID_T_KAT_ADRESS) R ON R.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" & _
               " WHERE T_KAT_ADRESS.UNZULASSIG = 0 AND T_KAT_ADRESS.IST_RECHNUNG = 1 ORDER BY T_KAT_ADRESS.LDNR", strWhere)


        ' Grid columns are generated from the returned table. The loop below configures the ones
        ' the user sees.
        gcDef_Stamm.DataSource = DorlaVex.C_Data.Table(strSQL)

        With gvDef_Stamm

            ' Columns without a case, such as the IDs, the ';' lists, UPD_RECH_* and IS_VISIBLE,
            ' are hidden but stay in the data source for the row filter and other code.
            For i = 0 To .Columns.Count - 1

                Select Case .Columns(i).FieldName

                    Case "LANG"

                        .Columns(i).Caption = ColString("727") 'Debitor

                        C_GridDX.ColumnDisabled(.Columns(i))


                    Case "ADR_NUMMER"

                        .Columns(i).Caption = ColString("728") 'Kunde

                        .Columns(i).OptionsColumn.AllowEdit = True

                        ' The customer number is edited through riceKunde instead of a plain text
                        ' box.
                        .Columns(i).ColumnEdit = riceKunde


                    Case "KURZBEZEICHNUNG"

                        .Columns(i).Caption = " "

                        C_GridDX.ColumnDisabled(.Columns(i))


                    Case "PREIS_EINH"

                        .Columns(i).Caption = ColString("724") 'Preis

                        .Columns(i).OptionsColumn.AllowEdit = True

                        ' Two fixed decimals with grouping. For example, 1234.5 displays as
                        ' 1,234.50, with separators depending on the culture.
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("##,###,##0.00")

                    Case "T_ME_ID"

                        .Columns(i).Caption = ColString("723") 'Einheit

                        .Columns(i).OptionsColumn.AllowEdit = True

                        ' A leading all-NULL row with LDNR 0 gives the lookup an empty choice
                        ' ahead of the real entries. Only units with HOLZ = 1 that are not marked
                        ' UNZULASSIG are offered.
                        strSQL = " SELECT ID,KURZ,LANG" &
                                     " FROM ( SELECT NULL AS ID , NULL AS KURZ, NULL AS LANG , 0 AS LDNR" &
                                           " UNION ALL" &
                                           " SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG , T_ME.LDNR FROM T_ME" &
                                           " WHERE ISNULL(T_ME.UNZULASSIG,0)=0  AND T_ME.HOLZ = 1" &
                                           " ) TEMP" &
                               " ORDER BY TEMP.LDNR"

                        Dim Edit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(strSQL))

                        ' Lets the user clear the unit back to NULL instead of being forced to
                        ' pick one.
                        Edit.AllowNullInput = DevExpress.Utils.DefaultBoolean.True

                        .Columns(i).ColumnEdit = Edit

                    Case "VERTRAG_KOPF_NUMMER"

                        .Columns(i).Caption = ColString("729") 'Vertrag

                        .Columns(i).OptionsColumn.AllowEdit = True

                        .Columns(i).ColumnEdit = riceVertrag

                    Case "T_MWST_ID"

                        .Columns(i).Caption = ColString("726") 'MwSt

                        .Columns(i).OptionsColumn.AllowEdit = True

                        ' Here the empty row has LDNR NULL. In SQL Server, ascending ORDER BY
                        ' places NULL first, so the empty choice still leads the list.
                        strSQL = " SELECT ID,KURZ,LANG" &
                                     " FROM ( SELECT NULL AS ID , NULL AS KURZ, NULL AS LANG , NULL AS LDNR" &
                                           " UNION ALL" &
                                           " SELECT T_MWST.ID, T_MWST.KURZ,T_MWST.LANG , T_MWST.LDNR FROM T_MWST" &
                                           " WHERE ISNULL(T_MWST.UNZULASSIG,0)=0" &
                                           " ) TEMP" &
                               " ORDER BY TEMP.LDNR"

                        Dim Edit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(strSQL))

                        ' As for the unit, the VAT rate may be cleared to NULL.
                        Edit.AllowNullInput = DevExpress.Utils.DefaultBoolean.True

                        .Columns(i).ColumnEdit = Edit
                    Case "RECH_KOPFNUMMER"
                        ' Read-only, because the invoice number is only reported here; it is
                        ' filled only when a single invoice applies.
                        .Columns(i).Caption = ColString("1112")

                        C_GridDX.ColumnDisabled(.Columns(i))

                    Case Else

                        .Columns(i).Visible = False

                End Select

            Next

        End With

        ' Runs after captions and editors are set, so widths fit the final display text.
        gvDef_Stamm.BestFitColumns()

    End Sub

    ''' <summary>
    ''' VALUE_LOCK starts as 0 on every row. The draw and editor handlers below only act on rows
    ''' where it is True. ID_T_HABART starts as NULL, so no type is preselected.
    ''' </summary>
    Private Sub RefreshVermZuord()

        Dim strSQL As String

        strSQL = "SELECT ISNULL(T_KAT_ADRESS.BEZEICHNUNG_RECH,T_KAT_ADRESS.LANG) AS T_KAT_ADRESS_LANG " &
            ",NULL AS ID_T_HABART" &
            ",T_KAT_ADRESS.ID AS ID_T_KAT_ADRESS" &
            ",CAST (0 AS BIT) AS VALUE_LOCK " &
            "  FROM T_KAT_ADRESS " &
            " WHERE ISNULL(T_KAT_ADRESS.IST_RECHNUNG,0) = 1 And ISNULL(T_KAT_ADRESS.UNZULASSIG,0) = 0"


        gcVermZuord.DataSource = DorlaVex.C_Data.Table(strSQL)

        With gvVermZuord

            For i = 0 To .Columns.Count - 1

                Select Case .Columns(i).FieldName

                    Case "T_KAT_ADRESS_LANG"

                        .Columns(i).Caption = ColString("727")

                        .Columns(i).OptionsColumn.AllowEdit = False


                    Case "ID_T_HABART"

                        .Columns(i).Caption = ColString("431")

                        ' Lookup columns are captioned from ColString inside the SQL itself. The
                        ' ID 0 row with NULL LDNR sorts first and serves as the empty choice.
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table("SELECT A.ID,A.KURZ AS '" & ColString("431") & "',A.LANG AS '" & ColString("442") & "' FROM (SELECT 0 AS ID, NULL AS KURZ, NULL AS LANG ,NULL AS LDNR UNION ALL SELECT ID,KURZ,LANG,LDNR FROM T_HABART WHERE ISNULL(UNZULASSIG,0) = 0) A ORDER BY LDNR"))

                        .Columns(i).OptionsColumn.AllowEdit = True

                    Case Else

                        .Columns(i).Visible = False

                End Select

            Next

        End With

        ' Forces the grid to initialize now, so the following view options apply before the grid
        ' is first shown.
        gcVermZuord.ForceInitialize()

        gvVermZuord.OptionsBehavior.Editable = True

        gvVermZuord.OptionsSelection.EnableAppearanceFocusedCell = True

    End Sub

    Private Sub gvVermZuord_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvVermZuord.CustomDrawCell

        ' Locked rows are painted with the skin's disabled colours, so they look the same as
        ' disabled controls elsewhere.
        If gvVermZuord.GetRowCellValue(e.RowHandle, "VALUE_LOCK") = True Then

            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo = DirectCast(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo)
            info.Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
            info.Appearance.ForeColor = currentSkin.Colors.GetColor(CommonColors.DisabledText)

        End If

    End Sub

    Private Sub gvVermZuord_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvVermZuord.ShowingEditor

        ' Pairs with the drawing above: a locked row is not only grey but also refuses to open an
        ' editor on any of its cells.
        If gvVermZuord.GetFocusedRowCellValue("VALUE_LOCK") = True Then e.Cancel = True

    End Sub

    Private Sub bbiHIZ_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHIZ.ItemClick
        Dim objIZ_Ribb As New F_IZ_Ribb

        ' bolRech chooses which of the two keys is passed to RunMDI. ValueDataRelated is then
        ' called from this handler.
        objIZ_Ribb.RunMDI(IIf(bolRech, "RECHANDR_HDS", "ANDERUNG_HDS"), 0, False, "")

        Call ValueDataRelated()
    End Sub
#End Region

    ''' <summary>
    ''' The kind of wood narrows the valid values of these three controls, so each re-checks its
    ''' current value.
    ''' </summary>
    Private Sub uchHolzsorte_ValueChanged() Handles uchHolzsorte.ValueChanged

        uchStkl.ValueCheck()

        uchHolzart.ValueCheck()

        uchGkl.ValueCheck()
    End Sub

    Private Sub uchErfassungsart_ValueChanged() Handles uchErfassungsart.ValueChanged

        ' Holzsorte is checked first, ahead of the three controls that follow it in
        ' uchHolzsorte_ValueChanged.
        uchHolzsorte.ValueCheck()

        uchStkl.ValueCheck()

        uchHolzart.ValueCheck()

        uchGkl.ValueCheck()

    End Sub
    Private Sub uchStkl_ValueChanged() Handles uchStkl.ValueChanged


    End Sub

    Private Sub uchACL_ValueChanged() Handles uchACL.ValueChanged

        ' Only Auftrag_Kopf is re-checked here. Its own ValueChanged handler below re-checks five
        ' more controls.
        uchAuftrag_Kopf.ValueCheck()

    End Sub

    Private Sub uchAuftrag_Kopf_ValueChanged() Handles uchAuftrag_Kopf.ValueChanged

        uchBetriebsNrHab.ValueCheck()

        uchProjektHab.ValueCheck()

        uchKostentrager.ValueCheck()

        uchErlosgruppe.ValueCheck()

        uchMassnahme.ValueCheck()

    End Sub
    Private Sub gvRech_Def_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvDef_Stamm.PopupMenuShowing

        ' Suppresses every context menu entry of the invoicing grid, although the handler name
        ' refers to a different grid.
        C_GridDX.AllMenuInVisible(e)
    End Sub

    Private Sub gvVerm_CustomRowFilter(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs) Handles gvDef_Stamm.CustomRowFilter

        Dim view As GridView = TryCast(sender, GridView)

        ' e.ListSourceRow indexes the bound DataView, so the test reads IS_VISIBLE from the
        ' underlying data even though that column is hidden. Setting Handled makes the grid keep
        ' this decision instead of applying its own filter.
        If Not Convert.ToInt32(TryCast(view.DataSource, DataView)(e.ListSourceRow)("IS_VISIBLE")) = 1 Then
            e.Visible = False
            e.Handled = True
        End If
    End Sub


End Class
