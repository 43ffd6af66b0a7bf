' Drives two grids on this form, the activity records (gvTatigkeit) and the cost calculation
' (gvLeistKalkul), plus the edit command for the active tab. RefreshGrid_Tatigkeit loads the
' activity rows for IdFoerderKopf, sets up the columns and attaches EditValueChanged to the MENGE
' editor. EditValueChanged fills dependent cells: on gvLeistKalkul it works out OFFEN1/OFFEN2 from
' the per-area sums in dtFTN, and on gvTatigkeit it derives service, area and eligibility from the
' chosen measure. bbiBearbeiten_ItemClick must run before those edits, because it loads dtFTN. The
' shared fields strMe and IdFoerderKopf feed several of these queries and cells.
Imports MidetorAI
Imports DevExpress.XtraPrinting.Export.Pdf
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports DevExpress.AIIntegration.WinForms.RichEditChat
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid.Columns
Imports Microsoft.Extensions.AI
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DorlaVex
Imports JalviVia
Imports LanviVo

Partial Public Class F_Foerder
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads dtTatigkeitData and rebinds gcTatigkeit, then refocuses the row whose ID equals
    ''' pSelId. A value of 0 leaves the focus wherever the rebinding put it.
    ''' </summary>
    Private Sub RefreshGrid_Tatigkeit(ByVal pSelId As Integer)
        Dim iRowHandle As Integer

        Dim strSQLTatigkeit As String

        ' MENGE depends on FORDERFAEHIG: with 1 it is MENGE, with 0 it is
        ' MENGE_DAVON_NICHT_FORDERFAHIG, otherwise NULL. For example, FORDERFAEHIG=0, MENGE=10 and
        ' MENGE_DAVON_NICHT_FORDERFAHIG=4 show 4. ME is strMe put in as a literal with quotes
        ' doubled, or NULL when strMe is empty.
        strSQLTatigkeit = "SELECT FORDER_TATIGKEITSNACHWEIS.ID,FORDER_TATIGKEITSNACHWEIS.ID_T_FORDER_MASSNAHME,T_FOERDER_MASSNAHME.ID_T_FOERDER_LEISTUNGEN,T_FOERDER_LEISTUNGEN.ID_T_FOERDER_LEISTUNGSBEREICH," &
                        "(CASE FORDER_TATIGKEITSNACHWEIS.FORDERFAEHIG WHEN 1 THEN FORDER_TATIGKEITSNACHWEIS.MENGE WHEN 0 THEN FORDER_TATIGKEITSNACHWEIS.MENGE_DAVON_NICHT_FORDERFAHIG ELSE NULL END) " &
                        " MENGE," & IIf(strMe = "", "NULL", "'" & Replace(strMe, "'", "''") & "'") & " ME" &
                        ",FORDER_TATIGKEITSNACHWEIS.FORDERFAEHIG" &
                        ",FORDER_TATIGKEITSNACHWEIS.LEISTUNGSDATUM" &
                        ",FORDER_TATIGKEITSNACHWEIS.BEMERKUNG" &
                        " FROM FORDER_TATIGKEITSNACHWEIS" &
                        " LEFT JOIN T_FOERDER_MASSNAHME ON T_FOERDER_MASSNAHME.ID = FORDER_TATIGKEITSNACHWEIS.ID_T_FORDER_MASSNAHME" &
                        " LEFT JOIN T_FOERDER_LEISTUNGEN ON T_FOERDER_LEISTUNGEN.ID = T_FOERDER_MASSNAHME.ID_T_FOERDER_LEISTUNGEN" &
                        " WHERE FORDER_TATIGKEITSNACHWEIS.ID_FORDER_KOPF = " & IdFoerderKopf

        dtTatigkeitData = C_Data.Table(strSQLTatigkeit)

        gcTatigkeit.DataSource = dtTatigkeitData
        ' Captions come from ColString2 by key, and each known field gets its own editor. Derived
        ' columns such as service and area are made read-only because EditValueChanged sets them.
        For i As Integer = 0 To gvTatigkeit.Columns.Count - 1
            Select Case gvTatigkeit.Columns(i).FieldName
                Case "ID_T_FORDER_MASSNAHME"
                    gvTatigkeit.Columns(i).Caption = ColString2("341")
                    gvTatigkeit.Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table("SELECT T_FOERDER_MASSNAHME.ID,T_FOERDER_MASSNAHME.KURZ+' - '+T_FOERDER_MASSNAHME.LANG LANG FROM T_FOERDER_MASSNAHME"))
                Case "ID_T_FOERDER_LEISTUNGEN"
                    gvTatigkeit.Columns(i).Caption = ColString2("3030")
                    gvTatigkeit.Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table("SELECT ID,KURZ+' - '+LANG LANG FROM T_FOERDER_LEISTUNGEN"))
                    C_GridDX.ColumnReadOnly(gvTatigkeit.Columns(i))
                Case "ID_T_FOERDER_LEISTUNGSBEREICH"
                    gvTatigkeit.Columns(i).Caption = ColString2("3023")
                    gvTatigkeit.Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table("SELECT ID,NUMMER+' - '+LANG LANG FROM T_FOERDER_LEISTUNGSBEREICH"))
                    C_GridDX.ColumnReadOnly(gvTatigkeit.Columns(i))
                Case "MENGE"
                    gvTatigkeit.Columns(i).Caption = ColString2("3024")
                    gvTatigkeit.Columns(i).ColumnEdit = C_GridDX.FormatColNum("##,###,##0.00")
                    ' The editor returned by FormatColNum is cast to RepositoryItemCalcEdit, so it
                    ' must be one or the cast throws. Its ValueChanged sends MENGE edits to
                    ' EditValueChanged.
                    AddHandler CType(gvTatigkeit.Columns(i).ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).ValueChanged, AddressOf EditValueChanged
                Case "FORDERFAEHIG"
                    gvTatigkeit.Columns(i).Caption = ColString2("3031")
                Case "ME"
                    gvTatigkeit.Columns(i).Caption = ColString2("344")
                    C_GridDX.ColumnReadOnly(gvTatigkeit.Columns(i))
                Case "LEISTUNGSDATUM"
                    gvTatigkeit.Columns(i).Caption = ColString2("3032")
                    gvTatigkeit.Columns(i).ColumnEdit = C_GridDX.FormatColDate()
                Case "BEMERKUNG"
                    gvTatigkeit.Columns(i).Caption = ColString2("2986")
                    gvTatigkeit.Columns(i).ColumnEdit = C_GridDX.FormatColText(2000)
                ' Any column not listed, such as ID, is hidden and kept out of the customization
                ' form. It stays bound, so the lookup below can still use it.
                Case Else
                    gvTatigkeit.Columns(i).Visible = False
                    gvTatigkeit.Columns(i).OptionsColumn.ShowInCustomizationForm = False
            End Select
        Next

        If pSelId <> 0 Then
            ' iRowHandle has not been assigned yet, so it is 0 and the search starts at the first
            ' row. The ID is matched by its display text.
            iRowHandle = gvTatigkeit.LocateByDisplayText(iRowHandle, gvTatigkeit.Columns("ID"), pSelId)
            If iRowHandle <> DevExpress.XtraGrid.GridControl.InvalidRowHandle Then
                gvTatigkeit.FocusedRowHandle = iRowHandle
            End If
        End If
    End Sub

    ''' <summary>
    ''' The handler is late-bound: it finds the grid through the editor's parent control and that
    ''' control's main view name, then branches on the focused column.
    ''' </summary>
    Private Sub EditValueChanged(sender As Object, e As EventArgs)
        Select Case sender.parent.mainview.name

            Case gvLeistKalkul.Name
                Select Case gvLeistKalkul.FocusedColumn.FieldName

                    ' Picks the dtFTN row for the chosen area, and the last match wins.
                    ' OFFEN1/OFFEN2 become the row's MENGE minus the stored sums. For example,
                    ' MENGE 100 and MENGE1 30 give OFFEN1 70. With no match, or a NULL sum that
                    ' turns into "", 0 is subtracted. An empty MENGE clears both cells.
                    Case "ID_T_FORDER_LEISTUNGSBEREICH"
                        Dim strMenge1 As String = ""
                        Dim strMenge2 As String = ""
                        For i As Integer = 0 To dtFTN.Rows.Count - 1
                            ' A Nothing edit value is compared as "" so that it matches areas
                            ' whose ID text is empty.
                            If dtFTN.Rows(i).Item("ID_T_FOERDER_LEISTUNGSBEREICH").ToString = If(sender.editvalue Is Nothing, "", sender.editvalue.ToString) Then
                                strMenge1 = dtFTN.Rows(i).Item("MENGE1").ToString
                                strMenge2 = dtFTN.Rows(i).Item("MENGE2").ToString
                            End If
                        Next
                        If gvLeistKalkul.GetFocusedRowCellValue("MENGE").ToString = "" Then
                            gvLeistKalkul.SetFocusedRowCellValue("OFFEN1", DBNull.Value)
                            gvLeistKalkul.SetFocusedRowCellValue("OFFEN2", DBNull.Value)
                        Else
                            gvLeistKalkul.SetFocusedRowCellValue("OFFEN1", gvLeistKalkul.GetFocusedRowCellValue("MENGE") - IIf(strMenge1 = "", 0, strMenge1))
                            gvLeistKalkul.SetFocusedRowCellValue("OFFEN2", gvLeistKalkul.GetFocusedRowCellValue("MENGE") - IIf(strMenge2 = "", 0, strMenge2))
                        End If
                        gvLeistKalkul.SetFocusedRowCellValue("ME", IIf(strMe = "", DBNull.Value, strMe))
                    ' Same lookup, but keyed on the row's current area, and the new quantity comes
                    ' from the editor rather than the cell. That cell has not been committed yet
                    ' while ValueChanged is firing.
                    Case "MENGE"
                        Dim strMenge1 As String = ""
                        Dim strMenge2 As String = ""
                        For i As Integer = 0 To dtFTN.Rows.Count - 1
                            If dtFTN.Rows(i).Item("ID_T_FOERDER_LEISTUNGSBEREICH").ToString = gvLeistKalkul.GetFocusedRowCellValue("ID_T_FORDER_LEISTUNGSBEREICH").ToString Then
                                strMenge1 = dtFTN.Rows(i).Item("MENGE1").ToString
                                strMenge2 = dtFTN.Rows(i).Item("MENGE2").ToString
                            End If
                        Next
                        ' A Nothing or DBNull quantity counts as 0. For example, a new value of 50
                        ' with MENGE2 "12" gives OFFEN2 38. The string sums are converted to
                        ' numbers through late binding.
                        gvLeistKalkul.SetFocusedRowCellValue("OFFEN1", If(sender.editvalue Is Nothing OrElse IsDBNull(sender.Editvalue), 0, sender.editvalue) - IIf(strMenge1 = "", 0, strMenge1))
                        gvLeistKalkul.SetFocusedRowCellValue("OFFEN2", If(sender.editvalue Is Nothing OrElse IsDBNull(sender.Editvalue), 0, sender.editvalue) - IIf(strMenge2 = "", 0, strMenge2))

                End Select
            Case gvTatigkeit.Name
                Select Case gvTatigkeit.FocusedColumn.FieldName
                    Case "ID_T_FORDER_MASSNAHME"
                        ' The ID is appended after a literal "0", so 15 becomes "015", which SQL
                        ' reads as 15. A null value gives "00", which matches no measure. Because
                        ' of the INNER JOIN, a measure without a service also returns no row.
                        Dim dtM As DataTable = C_Data.Table("SELECT T_FOERDER_MASSNAHME.FOERDERFAHIG,T_FOERDER_MASSNAHME.ID_T_FOERDER_LEISTUNGEN,T_FOERDER_LEISTUNGEN.ID_T_FOERDER_LEISTUNGSBEREICH FROM T_FOERDER_MASSNAHME INNER JOIN T_FOERDER_LEISTUNGEN ON T_FOERDER_LEISTUNGEN.ID = T_FOERDER_MASSNAHME.ID_T_FOERDER_LEISTUNGEN WHERE T_FOERDER_MASSNAHME.ID = 0" & If(sender.editvalue Is Nothing OrElse IsDBNull(sender.Editvalue), 0, sender.editvalue))
                        ' With no row, service, area and eligibility are cleared. Otherwise they
                        ' are copied from the measure, and FOERDERFAHIG is mapped to 1 or 0.
                        If dtM.Rows.Count = 0 Then
                            gvTatigkeit.SetFocusedRowCellValue("ID_T_FOERDER_LEISTUNGEN", DBNull.Value)
                            gvTatigkeit.SetFocusedRowCellValue("ID_T_FOERDER_LEISTUNGSBEREICH", DBNull.Value)
                            gvTatigkeit.SetFocusedRowCellValue("FORDERFAEHIG", DBNull.Value)
                        Else
                            gvTatigkeit.SetFocusedRowCellValue("ID_T_FOERDER_LEISTUNGEN", dtM.Rows(0).Item("ID_T_FOERDER_LEISTUNGEN"))
                            gvTatigkeit.SetFocusedRowCellValue("ID_T_FOERDER_LEISTUNGSBEREICH", dtM.Rows(0).Item("ID_T_FOERDER_LEISTUNGSBEREICH"))
                            gvTatigkeit.SetFocusedRowCellValue("FORDERFAEHIG", IIf(dtM.Rows(0).Item("FOERDERFAHIG"), 1, 0))
                        End If
                        dtM = Nothing
                        gvTatigkeit.SetFocusedRowCellValue("ME", If(strMe <> "", strMe, DBNull.Value))

                    Case "FORDERFAEHIG"
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only after deleting the focused row of gvLeistKalkul. It returns False for
    ''' other grids, for a read-only view, and for negative row handles. The parent of the active
    ''' control must be a GridControl or the cast throws.
    ''' </summary>
    Private Function DeleteRowClick()
        DeleteRowClick = False
        Select Case CType(ActiveControl.Parent, DevExpress.XtraGrid.GridControl).MainView.Name
            Case (gvLeistKalkul.Name)
                With gvLeistKalkul
                    If .OptionsBehavior.Editable = False Then Exit Function
                    If .FocusedRowHandle < 0 Then Exit Function
                    .DeleteRow(.FocusedRowHandle)
                End With
                DeleteRowClick = True
        End Select
    End Function

    ''' <summary>
    ''' Runs the tab's runCustProc checks first, and any False result stops before edit mode starts.
    ''' The documents tab opens the focused document instead and never disables the buttons.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Dim SelTabPage As String

        ' Clears the save error flag and bbiNeu.Tag so that this edit session starts with a clean
        ' state.
        bolSpeichernErr = False

        bbiNeu.Tag = ""

        SelTabPage = xtc.SelectedTabPage.Name
        Select Case SelTabPage
            Case xtpLeistungskalkulation.Name
                ' The calculation tab is checked once with ID 0 and then for each row ID. The
                ' first refusal aborts the whole edit.
                If Not runCustProc("LEISTUNGSKALKULATION", "BEARBEITEN", 0) Then
                    Exit Sub
                End If
                For i As Integer = 0 To gvLeistKalkul.RowCount - 1
                    If Not runCustProc("LEISTUNGSKALKULATION", "BEARBEITEN", gvLeistKalkul.GetRowCellValue(i, "ID")) Then
                        Exit Sub
                    End If
                Next
            Case xtpTatigkeitsnachweis.Name
                If Not runCustProc("TATIGKEITSNACHWEIS", "BEARBEITEN", gvTatigkeit.GetFocusedRowCellValue("ID")) Then
                    Exit Sub
                End If
            Case xtpDokumente.Name
                If Not gvDokumente.FocusedRowHandle >= 0 Then
                    Exit Sub
                End If
                If Not runCustProc("DOKUMENTE", "BEARBEITEN", gvDokumente.GetFocusedRowCellValue("ID")) Then
                    Exit Sub
                End If
                OpenDokumente(gvDokumente.GetFocusedRowCellValue("ID"))
                Exit Sub
        End Select

        EnableButtons(False)
        ' Loads the per-area sums of eligible and non-eligible quantity for this head record.
        ' EditValueChanged reads this table, so it has to be filled before any cell edit on
        ' gvLeistKalkul.
        dtFTN = C_Data.Table("SELECT T_FOERDER_LEISTUNGEN.ID_T_FOERDER_LEISTUNGSBEREICH,SUM(FORDER_TATIGKEITSNACHWEIS.MENGE) MENGE1,SUM(FORDER_TATIGKEITSNACHWEIS.MENGE_DAVON_NICHT_FORDERFAHIG) MENGE2 FROM FORDER_TATIGKEITSNACHWEIS INNER JOIN T_FOERDER_MASSNAHME on T_FOERDER_MASSNAHME.ID = FORDER_TATIGKEITSNACHWEIS.ID_T_FORDER_MASSNAHME INNER JOIN T_FOERDER_LEISTUNGEN on T_FOERDER_LEISTUNGEN.ID = T_FOERDER_MASSNAHME.ID_T_FOERDER_LEISTUNGEN WHERE FORDER_TATIGKEITSNACHWEIS.ID_FORDER_KOPF = " & IdFoerderKopf & " GROUP BY T_FOERDER_LEISTUNGEN.ID_T_FOERDER_LEISTUNGSBEREICH")
        Select Case xtc.SelectedTabPage.Name
            Case xtpLeistungskalkulation.Name
                ' For a new record, fills the category from the first default category not marked
                ' UNZULASSIG, and the organisation from C_SharedData.ID_ACL. Each is set only if
                ' its query returns a row.
                If bolNew Then
                    Dim dtK As DataTable = C_Data.Table("SELECT ID ID_T_FOERDER_KATEGORIE,T_FOERDER_KATEGORIE.KURZ T_FOERDER_KATEGORIEKURZ,T_FOERDER_KATEGORIE.LANG T_FOERDER_KATEGORIELANG FROM T_FOERDER_KATEGORIE WHERE STANDART = 1 AND UNZULASSIG=0")
                    If dtK.Rows.Count > 0 Then
                        uchKategorie.ValueID = dtK.Rows(0).Item("ID_T_FOERDER_KATEGORIE").ToString
                        uchKategorie.Value = dtK.Rows(0).Item("T_FOERDER_KATEGORIEKURZ").ToString
                        uchKategorie.ValueLong = dtK.Rows(0).Item("T_FOERDER_KATEGORIELANG").ToString
                    End If
                    dtK = Nothing
                    Dim dtAO As DataTable = C_Data.Table("SELECT ACL.ID ID_ACL_ORG,ACL.KURZ ACLKURZ,ACL.LANG ACLLANG FROM ACL WHERE ID = " & C_SharedData.ID_ACL)
                    If dtAO.Rows.Count > 0 Then
                        uchACLOrg.ValueID = dtAO.Rows(0).Item("ID_ACL_ORG").ToString
                        uchACLOrg.Value = dtAO.Rows(0).Item("ACLKURZ").ToString
                        uchACLOrg.ValueLong = dtAO.Rows(0).Item("ACLLANG").ToString
                    End If
                    dtAO = Nothing
                End If
                uctNummer.Focus()
            Case xtpTatigkeitsnachweis.Name
                ' SELECT INTO fails if #FT already exists, so the table is dropped first. The
                ' focused row is then copied into it with the same "0" prefix, so an empty ID
                ' copies nothing.
                C_Data.ExecuteSQL("if object_id('tempdb..#FT') is not null drop table #FT")
                C_Data.ExecuteSQL("SELECT ID,ID_T_FORDER_MASSNAHME,ID_USERS_ANDERUNG,DATUM_ANDERUNG,MENGE,MENGE_DAVON_NICHT_FORDERFAHIG,LEISTUNGSDATUM,BEMERKUNG,FORDERFAEHIG INTO #FT FROM FORDER_TATIGKEITSNACHWEIS WHERE ID = 0" & Convert.ToString(gvTatigkeit.GetFocusedRowCellValue("ID")))
                ' Puts the cursor on the measure column and opens its editor. Choosing a measure
                ' there triggers the derivation in EditValueChanged.
                gvTatigkeit.FocusedColumn = gvTatigkeit.Columns("ID_T_FORDER_MASSNAHME")
                gvTatigkeit.ShowEditor()
            Case xtpDokumente.Name
        End Select

    End Sub

End Class
