' Loads the planned service amounts of the current funding head into two grids and shows, per
' service area, how much of each amount is still open compared with the summed activity records.
' One SQL query, built from IdFoerderKopf and strMe, feeds both grids. Each grid then walks its
' columns and assigns captions and editors by field name, hiding every field it does not name. The
' first grid is the editable one, with a delete button and change handlers, while the second shows
' the same figures with progress bars for the two completion percentages.
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports CalbeTra
Imports ObraBex.C_CL
Imports ObraBex.C_GridCL
Imports JalviVia.C_GridDX
Imports JalviVia.C_Common
Imports DorlaVex.C_Data
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class F_Foerder
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' IdFoerderKopf, strMe and dtFL must be set before this runs, because the query and the lookup
    ''' editors are built from them.
    ''' </summary>
    Private Sub RefreshGrid_LeistKalkul()
        Dim Sql As String
        ' The derived subquery T sums activity quantities per service area by going from each
        ' record through its measure to its service. Areas without records get NULL there, which
        ' ISNULL turns into 0, so OFFEN1 then equals the planned MENGE. For example, MENGE 40 and
        ' MENGE1 10 give OFFEN1 30 and PERC1 25, and MENGE1 50 gives OFFEN1 -10 while PERC1 is
        ' capped at 100. MENGE 0 gives PERC1 NULL instead of a division by zero. ME is the same
        ' value on every row: strMe with single quotes doubled, or NULL when strMe is empty.
        Sql = "SELECT K.ID,K.ID_T_FORDER_LEISTUNGSBEREICH,K.MENGE,K.MENGE_DAVON_NICHT_FORDERFAHIG, " &
            "CONVERT(NVARCHAR(10), " & IIf(strMe = "", "NULL", "'" & Replace(strMe, "'", "''") & "'") & ") ME" &
            ",ISNULL(K.MENGE,0)-ISNULL(T.MENGE1,0) OFFEN1" &
            ",ISNULL(K.MENGE_DAVON_NICHT_FORDERFAHIG,0)-ISNULL(T.MENGE2,0) OFFEN2" &
            ",K.BEMERKUNG" &
            ",CASE WHEN ISNULL(K.MENGE,0)=0 THEN NULL WHEN  ISNULL(T.MENGE1,0)>ISNULL(K.MENGE,0) THEN 100 ELSE 100*ISNULL(T.MENGE1,0)/ISNULL(K.MENGE,0) END PERC1" &
            ",CASE WHEN ISNULL(K.MENGE_DAVON_NICHT_FORDERFAHIG,0)=0 THEN NULL WHEN ISNULL(T.MENGE2,0)>ISNULL(K.MENGE_DAVON_NICHT_FORDERFAHIG,0) THEN 100 ELSE 100*ISNULL(T.MENGE2,0)/ISNULL(K.MENGE_DAVON_NICHT_FORDERFAHIG,0) END PERC2" &
            " FROM FOERDER_KOPF " &
            " INNER JOIN FORDER_LEISTUNGSKALKULATION K ON K.ID_FORDER_KOPF = FOERDER_KOPF.ID" &
            " LEFT JOIN (SELECT T_FOERDER_LEISTUNGEN.ID_T_FOERDER_LEISTUNGSBEREICH" &
            "			,SUM(FORDER_TATIGKEITSNACHWEIS.MENGE) MENGE1" &
            "			,SUM(FORDER_TATIGKEITSNACHWEIS.MENGE_DAVON_NICHT_FORDERFAHIG) MENGE2" &
            "		FROM FORDER_TATIGKEITSNACHWEIS" &
            "		INNER JOIN T_FOERDER_MASSNAHME on T_FOERDER_MASSNAHME.ID = FORDER_TATIGKEITSNACHWEIS.ID_T_FORDER_MASSNAHME" &
            "		INNER JOIN T_FOERDER_LEISTUNGEN on T_FOERDER_LEISTUNGEN.ID = T_FOERDER_MASSNAHME.ID_T_FOERDER_LEISTUNGEN" &
            "       WHERE FORDER_TATIGKEITSNACHWEIS.ID_FORDER_KOPF = " & IdFoerderKopf &
            "		GROUP BY T_FOERDER_LEISTUNGEN.ID_T_FOERDER_LEISTUNGSBEREICH) T ON T.ID_T_FOERDER_LEISTUNGSBEREICH =  K.ID_T_FORDER_LEISTUNGSBEREICH" &
            " WHERE FOERDER_KOPF.ID = " & IdFoerderKopf

        gcLeistKalkul.DataSource = Table(Sql)
        With gvLeistKalkul
            ' Captions come from ColString2 by number. Any field not named below, including PERC1
            ' and PERC2 in this grid, is hidden and kept out of the customization form, so the
            ' user cannot bring it back.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ColString2("11")
                        ' The ID column becomes a delete button, and focus and tab stop are
                        ' enabled so the button can be reached and clicked inside the grid.
                        .Columns(i).ColumnEdit = FormatButtonEdit("DELETE", Function() DeleteRowClick())
                        .Columns(i).OptionsColumn.AllowFocus = True
                        .Columns(i).OptionsColumn.TabStop = True
                    Case "ID_T_FORDER_LEISTUNGSBEREICH"
                        .Columns(i).Caption = ColString2("3023")
                        .Columns(i).ColumnEdit = FormatLookUpEdit(dtFL)
                        ' Changes to the service area and to MENGE are both routed to
                        ' EditValueChanged, while MENGE_DAVON_NICHT_FORDERFAHIG gets no such
                        ' handler.
                        AddHandler CType(.Columns(i).ColumnEdit, RepositoryItemLookUpEdit).EditValueChanged, AddressOf EditValueChanged
                    Case "MENGE"
                        .Columns(i).Caption = ColString2("3024")
                        .Columns(i).ColumnEdit = FormatColNum("##,###,##0.00")
                        AddHandler CType(.Columns(i).ColumnEdit, RepositoryItemCalcEdit).ValueChanged, AddressOf EditValueChanged
                    Case "MENGE_DAVON_NICHT_FORDERFAHIG"
                        .Columns(i).Caption = ColString2("3025")
                        .Columns(i).ColumnEdit = FormatColNum("##,###,##0.00")
                    Case "ME"
                        .Columns(i).Caption = ColString2("344")
                        ColumnReadOnly(.Columns(i))
                    Case "OFFEN1"
                        .Columns(i).Caption = ColString2("3026")
                        .Columns(i).ColumnEdit = FormatColNum("##,###,##0.00")
                        ColumnReadOnly(.Columns(i))
                    Case "OFFEN2"
                        .Columns(i).Caption = ColString2("3027")
                        .Columns(i).ColumnEdit = FormatColNum("##,###,##0.00")
                        ColumnReadOnly(.Columns(i))
                    Case "BEMERKUNG"
                        .Columns(i).Caption = ColString2("2986")
                        .Columns(i).ColumnEdit = FormatColText(2000)
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        ' The second grid is bound to its own call of Table with the same query. It has no delete
        ' column and no change handlers, hides ID, and shows the two percentages.
        gcTatigLeistKalkul.DataSource = Table(Sql)
        With gvTatigLeistKalkul
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID_T_FORDER_LEISTUNGSBEREICH"
                        .Columns(i).Caption = ColString2("3023")
                        .Columns(i).ColumnEdit = FormatLookUpEdit(dtFL)
                    Case "MENGE"
                        .Columns(i).Caption = ColString2("3024")
                        .Columns(i).ColumnEdit = FormatColNum("##,###,##0.00")
                    Case "MENGE_DAVON_NICHT_FORDERFAHIG"
                        .Columns(i).Caption = ColString2("3025")
                        .Columns(i).ColumnEdit = FormatColNum("##,###,##0.00")
                    Case "ME"
                        .Columns(i).Caption = ColString2("344")
                        ColumnReadOnly(.Columns(i))
                    Case "OFFEN1"
                        .Columns(i).Caption = ColString2("3026")
                        .Columns(i).ColumnEdit = FormatColNum("##,###,##0.00")
                        ColumnReadOnly(.Columns(i))
                    Case "OFFEN2"
                        .Columns(i).Caption = ColString2("3027")
                        .Columns(i).ColumnEdit = FormatColNum("##,###,##0.00")
                        ColumnReadOnly(.Columns(i))
                    Case "BEMERKUNG"
                        .Columns(i).Caption = ColString2("2986")
                        .Columns(i).ColumnEdit = FormatColText(2000)
                    Case "PERC1"
                        .Columns(i).Caption = ColString2("3028")
                        ' PERC1 and PERC2 are shown as segmented progress bars with a percent
                        ' title. The query already caps both values at 100, which matches the
                        ' bar's default maximum.
                        .Columns(i).ColumnEdit = New RepositoryItemProgressBar() With {.ShowTitle = True, .PercentView = True, .ProgressViewStyle = ProgressViewStyle.Broken}
                    Case "PERC2"
                        .Columns(i).Caption = ColString2("3029")
                        .Columns(i).ColumnEdit = New RepositoryItemProgressBar() With {.ShowTitle = True, .PercentView = True, .ProgressViewStyle = ProgressViewStyle.Broken}
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
    End Sub
End Class
