' Loads one WARENKATALOG record and its joined lookup values into the focused row of gvArtikel
' whenever the edit value of that row's ID_WARENKATALOG cell changes. The editor's new value is
' turned into a numeric ID, C_Data.Table runs the joined query, and the first result row is copied
' cell by cell into the grid. The copy depends on the query's column names and aliases matching
' the grid's field names exactly.
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraNavBar.ViewInfo
Imports DorlaVex
Partial Public Class F_HAB_Rech_Data
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The sender is used through late binding, so it must expose an EditValue property at run
    ''' time.
    ''' </summary>
    Private Sub EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Ignores value changes that arrive while the grid view is not focused, so only edits made
        ' inside gvArtikel fill the row.
        If gvArtikel.IsFocusedView = False Then Exit Sub
        ' Only a change in the ID_WARENKATALOG column starts the lookup. Edits in any other column
        ' pass through with no effect.
        Select Case gvArtikel.FocusedColumn.FieldName
            Case "ID_WARENKATALOG"

                Dim lngId As Long = 0
                ' A missing value becomes 0, and text that cannot be parsed leaves lngId at 0. For
                ' example, an EditValue of 42 gives "42" and then lngId = 42, while Nothing gives
                ' "0" and then 0.
                Long.TryParse(Convert.ToString(IIf(sender.editvalue Is Nothing, 0, sender.editvalue)), lngId)

                Dim DT As System.Data.DataTable
                ' LEFT JOINs keep the record even when a reference ID is empty, so those columns
                ' come back as DBNull. Aliases such as T_KONTO_ERLOS_NR give each joined value the
                ' name of the grid column it fills.
                DT = C_Data.Table("SELECT WARENKATALOG.KURZ,WARENKATALOG.LANG,T_WAREN_GR.LANG AS T_WAREN_GR_LANG, WARENKATALOG.BEZEICHNUNG, WARENKATALOG.BEMERKUNG, WARENKATALOG.BESCHREIBUNG," _
                                & "	T_KLR_KOSTENTRAEGER.NUMMER AS T_KLR_KOSTENTRAEGERNUMMER, T_KLR_TAETIGKEIT.NUMMER AS T_KLR_TAETIGKEIT_NUMMER," _
                                & "T_KLR_KOSTENART.NUMMER AS T_KLR_KOSTENART_NUMMER,T_KLR_ERLOSART.NUMMER AS T_KLR_ERLOSART_NUMMER," _
                                & "T_KONTO_ERLOS.NUMMER AS T_KONTO_ERLOS_NR, T_KONTO_AUFWAND.NUMMER AS T_KONTO_AUFWAND_NR," _
                                & "T_QUASATOR.WO_KURZ,WARENKATALOG.FREITEXT1, WARENKATALOG.FREITEXT2, WARENKATALOG.FREITEXT3, WARENKATALOG.FREITEXT4, WARENKATALOG.FREITEXT5, WARENKATALOG.FREINUM1, WARENKATALOG.FREINUM2, WARENKATALOG.FREIDATUM1,WARENKATALOG.FREIDATUM2, WARENKATALOG.FREIBIT1,WARENKATALOG.FREIBIT2,WARENKATALOG.FREIBIT3,WARENKATALOG.FREIBIT4," _
                                & "WARENKATALOG.GEWICHT_BRUTTO,WARENKATALOG.GEWICHT_TARA,WARENKATALOG.GEWICHT_NETTO" _
                                & " FROM WARENKATALOG" _
                                & " LEFT JOIN T_WAREN_GR ON WARENKATALOG.ID_T_WAREN_GR = T_WAREN_GR.ID" _
                                & " LEFT JOIN T_KONTO T_KONTO_ERLOS ON T_KONTO_ERLOS.ID = WARENKATALOG.ID_T_KONTO_ERLOS" _
                                & " LEFT JOIN T_KONTO T_KONTO_AUFWAND ON T_KONTO_AUFWAND.ID = WARENKATALOG.ID_T_KONTO_AUFWAND" _
                                & " LEFT JOIN T_KLR_KOSTENART ON  T_KLR_KOSTENART.ID = WARENKATALOG.ID_T_KLR_KOSTENART" _
                                & " LEFT JOIN T_KLR_ERLOSART ON  T_KLR_ERLOSART.ID = WARENKATALOG.ID_T_KLR_ERLOSART" _
                                & "		 LEFT JOIN T_KLR_KOSTENTRAEGER ON  T_KLR_KOSTENTRAEGER.ID = WARENKATALOG.ID_T_KLR_KOSTENTRAEGER" _
                                & " LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = WARENKATALOG.ID_T_QUASATOR" _
                                & "		                 LEFT JOIN T_KLR_TAETIGKEIT ON  T_KLR_TAETIGKEIT.ID = WARENKATALOG.ID_T_KLR_TAETIGKEIT" _
                                & " WHERE WARENKATALOG.ID = " & lngId)


                Dim DR As System.Data.DataRow
                ' If no record matches, a new detached row is used instead. All of its fields are
                ' DBNull, so every dependent cell below is cleared rather than left showing the
                ' previous article's data.
                If DT.Rows.Count = 0 Then DR = DT.NewRow Else DR = DT.Rows(0)
                ' Each call writes one result column into the same-named cell of the focused row.
                ' A grid field name that does not match the query would leave that cell unchanged.
                gvArtikel.SetFocusedRowCellValue("KURZ", DR.Item("KURZ"))
                gvArtikel.SetFocusedRowCellValue("LANG", DR.Item("LANG"))
                gvArtikel.SetFocusedRowCellValue("T_WAREN_GR_LANG", DR.Item("T_WAREN_GR_LANG"))

                gvArtikel.SetFocusedRowCellValue("BEZEICHNUNG", DR.Item("BEZEICHNUNG"))
                gvArtikel.SetFocusedRowCellValue("BEMERKUNG", DR.Item("BEMERKUNG"))
                gvArtikel.SetFocusedRowCellValue("BESCHREIBUNG", DR.Item("BESCHREIBUNG"))
                gvArtikel.SetFocusedRowCellValue("T_KLR_KOSTENTRAEGERNUMMER", DR.Item("T_KLR_KOSTENTRAEGERNUMMER"))
                gvArtikel.SetFocusedRowCellValue("T_KLR_TAETIGKEIT_NUMMER", DR.Item("T_KLR_TAETIGKEIT_NUMMER"))
                gvArtikel.SetFocusedRowCellValue("T_KLR_KOSTENART_NUMMER", DR.Item("T_KLR_KOSTENART_NUMMER"))
                gvArtikel.SetFocusedRowCellValue("T_KLR_ERLOSART_NUMMER", DR.Item("T_KLR_ERLOSART_NUMMER"))
                gvArtikel.SetFocusedRowCellValue("T_KONTO_ERLOS_NR", DR.Item("T_KONTO_ERLOS_NR"))
                gvArtikel.SetFocusedRowCellValue("T_KONTO_AUFWAND_NR", DR.Item("T_KONTO_AUFWAND_NR"))
                gvArtikel.SetFocusedRowCellValue("WO_KURZ", DR.Item("WO_KURZ"))
                gvArtikel.SetFocusedRowCellValue("FREITEXT1", DR.Item("FREITEXT1"))
                gvArtikel.SetFocusedRowCellValue("FREITEXT2", DR.Item("FREITEXT2"))
                gvArtikel.SetFocusedRowCellValue("FREITEXT3", DR.Item("FREITEXT3"))
                gvArtikel.SetFocusedRowCellValue("FREITEXT4", DR.Item("FREITEXT4"))
                gvArtikel.SetFocusedRowCellValue("FREITEXT5", DR.Item("FREITEXT5"))
                gvArtikel.SetFocusedRowCellValue("FREINUM1", DR.Item("FREINUM1"))
                gvArtikel.SetFocusedRowCellValue("FREINUM2", DR.Item("FREINUM2"))
                gvArtikel.SetFocusedRowCellValue("FREIDATUM1", DR.Item("FREIDATUM1"))
                gvArtikel.SetFocusedRowCellValue("FREIDATUM2", DR.Item("FREIDATUM2"))
                gvArtikel.SetFocusedRowCellValue("FREIBIT1", DR.Item("FREIBIT1"))
                gvArtikel.SetFocusedRowCellValue("FREIBIT2", DR.Item("FREIBIT2"))
                gvArtikel.SetFocusedRowCellValue("FREIBIT3", DR.Item("FREIBIT3"))
                gvArtikel.SetFocusedRowCellValue("FREIBIT4", DR.Item("FREIBIT4"))
                ' The three weight values are copied as stored and are not recalculated from one
                ' another here.
                gvArtikel.SetFocusedRowCellValue("GEWICHT_BRUTTO", DR.Item("GEWICHT_BRUTTO"))
                gvArtikel.SetFocusedRowCellValue("GEWICHT_TARA", DR.Item("GEWICHT_TARA"))
                gvArtikel.SetFocusedRowCellValue("GEWICHT_NETTO", DR.Item("GEWICHT_NETTO"))
                ' Drops the local reference once all cells are filled. The grid keeps its own
                ' copies of the values.
                DT = Nothing
        End Select

    End Sub

End Class
