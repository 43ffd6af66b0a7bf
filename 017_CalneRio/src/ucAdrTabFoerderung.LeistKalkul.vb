' Fills the lookup editors of the funding tab with SQL, copies the focused funding record into the
' detail editors and loads the service calculation grid that belongs to it. Focusing a row in
' gvFoerderung copies that row's values into the editors. It then calls RefreshGrid_LeistKalkul
' with that row's ID to reload and set up the calculation grid. Edits to the quantity column
' recompute the open amount through valid_All, and the same formula is used in the loading SQL.
' The lookups depend on the shared ACL values IdAclOrg and C_SharedData.ID_ACL, and the grid
' handlers depend on bbiClose and bbiBearbeiten to decide when a row may be left or edited.
Imports DevExpress.Utils
Imports System.ComponentModel
Imports DevExpress.XtraLayout
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports MidetorNGgen

Partial Public Class ucAdrTabFoerderung
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Lists the relation entries for slot POS = 2 of module ADR_FOERDER, skipping those marked
    ''' UNZULASSIG, and returns a _STANDART flag with NULL read as 0; the ACL fragment is placed
    ''' between the WHERE conditions and ORDER BY, so it must continue the condition list.
    ''' </summary>
    Private Sub uchRelTableForder2_ValueDataSource() Handles uchRelTableForder2.ValueDataSource
        Dim pSql As String
        pSql = "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART "
        pSql = pSql & " FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0"
        pSql = pSql & " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR_FOERDER' AND POS = 2) "
        pSql = pSql + C_Selection.ACL("T_RELTABLE", "0" & IdAclOrg)
        pSql = pSql & " ORDER BY T_RELTABLE.LDNR"
        C_Comm.uchSQL(uchRelTableForder2, pSql)
    End Sub
    ''' <summary>
    ''' Same query as the slot 2 lookup but for POS = 1 and without the _STANDART column.
    ''' </summary>
    Private Sub uchRelTableForder1_ValueDataSource() Handles uchRelTableForder1.ValueDataSource
        Dim pSql As String
        pSql = "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG "
        pSql = pSql & " FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0"
        pSql = pSql & " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR_FOERDER' AND POS = 1) "
        pSql = pSql + C_Selection.ACL("T_RELTABLE", "0" & IdAclOrg)
        pSql = pSql & " ORDER BY T_RELTABLE.LDNR"
        C_Comm.uchSQL(uchRelTableForder1, pSql)
    End Sub
    ''' <summary>
    ''' MainFromWhere fills strFROM and strWhere through its reference arguments for the key
    ''' ADR_FORDER_HELP, so the FROM and WHERE parts come entirely from that call; ID stays the
    ''' first column and the others get localized captions from ColString.
    ''' </summary>
    Private Sub uchFoerderstelle_ValueDataSource() Handles uchFoerderstelle.ValueDataSource
        Dim strFROM As String = ""
        Dim strWhere As String = ""
        Call C_Selection.MainFromWhere("ADR_FORDER_HELP", strFROM, strWhere, LanviVo.C_SharedData.ID_ACL)
        Dim pSql As String
        pSql = "SELECT ADR.ID," &
        "ADR.NUMMER AS [" & ColString("1000") & "]," &
        "ADR.KURZBEZEICHNUNG AS [" & ColString("1003") & "]," &
        "ADR.VORNAME AS [" & ColString("1006") & "]," &
        "ADR.NAME AS [" & ColString("1007") & "]," &
        "ADR.STRASSE AS [" & ColString("1008") & "]," &
        "ADR.PLZ AS [" & ColString("1009") & "]," &
        "ADR.ORT AS [" & ColString("1010") & "]" &
        " FROM " & strFROM & " WHERE " & strWhere &
        " ORDER BY ADR.NUMMER,ADR.KURZBEZEICHNUNG"
        C_Comm.uchSQL(uchFoerderstelle, pSql)
    End Sub
    ''' <summary>
    ''' Identical to the funding body lookup except for the selection key ADR_DLFORDER_HELP.
    ''' </summary>
    Private Sub uchDienstleister_ValueDataSource() Handles uchDienstleister.ValueDataSource
        Dim strFROM As String = ""
        Dim strWhere As String = ""
        Call C_Selection.MainFromWhere("ADR_DLFORDER_HELP", strFROM, strWhere, LanviVo.C_SharedData.ID_ACL)
        Dim pSql As String
        pSql = "SELECT ADR.ID," &
        "ADR.NUMMER AS [" & ColString("1000") & "]," &
        "ADR.KURZBEZEICHNUNG AS [" & ColString("1003") & "]," &
        "ADR.VORNAME AS [" & ColString("1006") & "]," &
        "ADR.NAME AS [" & ColString("1007") & "]," &
        "ADR.STRASSE AS [" & ColString("1008") & "]," &
        "ADR.PLZ AS [" & ColString("1009") & "]," &
        "ADR.ORT AS [" & ColString("1010") & "]" &
        " FROM " & strFROM & " WHERE " & strWhere &
        " ORDER BY ADR.NUMMER,ADR.KURZBEZEICHNUNG"
        C_Comm.uchSQL(uchDienstleister, pSql)
    End Sub
    ''' <summary>
    ''' Ctrl opens the address search seeded with the current ValueID, and ValuePressCtrlOK is set
    ''' to "ID" only when Run returns True; otherwise nothing is assigned.
    ''' </summary>
    Private Sub uchFoerderstelle_ValuePressCtrl() Handles uchFoerderstelle.ValuePressCtrl
        With New F_Adresse_Suchen
            If .Run(uchFoerderstelle.ValueID, "ADR_FORDER_HELP", LanviVo.C_SharedData.ID_ACL) Then
                uchFoerderstelle.ValuePressCtrlOK = "ID"
            End If
        End With
    End Sub
    Private Sub uchDienstleister_ValuePressCtrl() Handles uchDienstleister.ValuePressCtrl
        With New F_Adresse_Suchen
            If .Run(uchDienstleister.ValueID, "ADR_DLFORDER_HELP", LanviVo.C_SharedData.ID_ACL) Then
                uchDienstleister.ValuePressCtrlOK = "ID"
            End If
        End With
    End Sub
    ''' <summary>
    ''' Copies the focused funding row into the detail editors; with a negative handle a detached
    ''' NewRow from the grid's DataTable supplies empty values, so the editors are cleared, and this
    ''' needs DataSource to be a DataTable holding every column read below.
    ''' </summary>
    Private Sub gvFoerderung_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvFoerderung.FocusedRowChanged
        Dim pRow As DataRow
        If gvFoerderung.FocusedRowHandle < 0 Then
            pRow = CType(gcFoerderung.DataSource, DataTable).NewRow
        Else
            pRow = gvFoerderung.GetDataRow(gvFoerderung.FocusedRowHandle)
        End If
        ' Förderstelle
        uchFoerderstelle.ValueID = pRow("ID_ADR_FOERDERSTELLE").ToString
        uchFoerderstelle.Value = pRow("ADRFNUMMER").ToString
        uchFoerderstelle.ValueLong = pRow("ADRFKURZBEZEICHNUNG").ToString
        uctZuwendungsbescheid.Value = pRow("ZUWENDUNGSBESCHEID").ToString
        ' Date columns are assigned without ToString, so a DBNull value reaches the date editors
        ' unchanged.
        ucdLaufzeit_Von.Value = pRow("DATUM_VON")
        ucdLaufzeit_Bis.Value = pRow("DATUM_BIS")
        ucnProzentFoerderung.Value = pRow("PROZENT_FOERDERUNG").ToString
        ucnFoerdersummeGesamt.Value = pRow("FOERDERSUMME").ToString
        ' An empty string from a DBNull flag becomes False; any other value is converted to
        ' Boolean, and the same pattern is used for STANDARD and the processing fee flag.
        uccFoerderungFreigabe.ValueChecked = If(pRow("FREIGABE").ToString <> "", CType(pRow("FREIGABE"), Boolean), False)
        uctFoerderungDokument.Value = pRow("DOKUMENT").ToString
        ucdAusstellungsdatum.Value = pRow("DATUM_AUSSTELLUNGS")
        ucrFoerderungBemerkung.Value = pRow("BEMERKUNG").ToString
        uctFoerderungDokument.Value = pRow("DOKUMENT").ToString
        ' Dienstleister
        uchDienstleister.ValueID = pRow("ID_ADR_DIENSTLEISTER").ToString
        uchDienstleister.Value = pRow("ADRDNUMMER").ToString
        uchDienstleister.ValueLong = pRow("ADRDKURZBEZEICHNUNG").ToString
        ucnDienstleisterSatz.Value = pRow("DIENSTLEISTER_SATZ").ToString
        uchFoerderungME.ValueID = pRow("ID_T_ME_DIENSTLEISTER").ToString
        uchFoerderungME.Value = pRow("T_MEKURZ").ToString
        uchFoerderungME.ValueLong = pRow("T_MELANG").ToString
        uchFoerderungMWST.ValueID = pRow("ID_T_MWST_DIENSTLEISTER").ToString
        uchFoerderungMWST.Value = pRow("T_MWSTDKURZ").ToString
        uchFoerderungMWST.ValueLong = pRow("T_MWSTDLANG").ToString
        uccFoerderungStandard.ValueChecked = If(pRow("STANDARD").ToString <> "", CType(pRow("STANDARD"), Boolean), False)

        ' Abwicklungsenteglt
        ucnForderAbWicklProzent.Value = pRow("PROZENT_ABWICKUNGSENTGELT").ToString
        uchForderAbWicklMWST.ValueID = pRow("ID_T_MWST_ABWICKLUNGSENTGELT").ToString
        uchForderAbWicklMWST.Value = pRow("T_MWSTAKURZ").ToString
        uchForderAbWicklMWST.ValueLong = pRow("T_MWSTALANG").ToString
        uccForderAbWickl.ValueChecked = If(pRow("ABWICKLUNGSENTGELT_AUF_NICHT_FOEDERFAEHING").ToString <> "", CType(pRow("ABWICKLUNGSENTGELT_AUF_NICHT_FOEDERFAEHING"), Boolean), False)
        ' The calculation grid is reloaded only after the editors are filled, and the buttons are
        ' enabled last.
        RefreshGrid_LeistKalkul()
        EnableButtons(True)
    End Sub
    ''' <summary>
    ''' A double-click runs the edit button only when editing is enabled and the button is visible,
    ''' and only when the mouse position, converted to grid client coordinates, hits a data row
    ''' rather than a header or empty space.
    ''' </summary>
    Private Sub gvFoerderung_DoubleClick(sender As Object, ByVal e As EventArgs) Handles gvFoerderung.DoubleClick
        If bbiBearbeitenEnabled() And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim gv As GridView = CType(sender, GridView)
            Dim pt As Point = gv.GridControl.PointToClient(Control.MousePosition)
            Dim info As GridHitInfo = gv.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' While bbiClose is disabled the focused funding row cannot be left, so the editors keep
    ''' showing the record they were filled from.
    ''' </summary>
    Private Sub gvFoerderung_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvFoerderung.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' After rows are added, removed or reloaded, the details are re-synced by calling the focus
    ''' handler directly if the focused handle still yields a DataRow; the handler does not read its
    ''' event arguments, so Nothing is accepted.
    ''' </summary>
    Private Sub gvFoerderung_RowCountChanged(sender As Object, e As EventArgs) Handles gvFoerderung.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvFoerderung_FocusedRowChanged(gvFoerderung, Nothing)
        End If
    End Sub

#Region "Leistungskalkulation"
    ''' <summary>
    ''' When an editor closes on a data row or the new item row, a cleared quantity cell is written
    ''' back as 0, so MENGE and MENGE_DAVON_NICHT_FORDERFAHIG do not stay empty after editing.
    ''' </summary>
    Private Sub gvLeistKalkul_HiddenEditor(sender As Object, e As EventArgs) Handles gvLeistKalkul.HiddenEditor
        If gvLeistKalkul.IsNewItemRow(gvLeistKalkul.FocusedRowHandle) OrElse gvLeistKalkul.FocusedRowHandle >= 0 Then
            Select Case gvLeistKalkul.FocusedColumn.FieldName
                Case "MENGE"
                    If gvLeistKalkul.GetFocusedRowCellValue("MENGE").ToString = "" Then
                        gvLeistKalkul.SetFocusedRowCellValue("MENGE", 0)
                    End If
                Case "MENGE_DAVON_NICHT_FORDERFAHIG"
                    If gvLeistKalkul.GetFocusedRowCellValue("MENGE_DAVON_NICHT_FORDERFAHIG").ToString = "" Then
                        gvLeistKalkul.SetFocusedRowCellValue("MENGE_DAVON_NICHT_FORDERFAHIG", 0)
                    End If
            End Select
        End If
    End Sub
    ' Enable-Disable
    Private Sub gvLeistKalkul_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvLeistKalkul.ShowingEditor
        ' Negative handles other than the new item row, such as group rows, are never editable.
        If Not gvLeistKalkul.IsNewItemRow(gvLeistKalkul.FocusedRowHandle) AndAlso gvLeistKalkul.FocusedRowHandle < 0 Then
            e.Cancel = True
        Else
            Select Case gvLeistKalkul.FocusedColumn.FieldName
                Case "MENGE", "ID", "MENGE_DAVON_NICHT_FORDERFAHIG", "BEMERKUNG", "DATUM_VON", "DATUM_BIS"
                    ' These columns open only when the service cell is not Nothing, so a service
                    ' must be chosen first; the service column itself is always editable and every
                    ' other column is read-only.
                    e.Cancel = IsNothing(gvLeistKalkul.GetFocusedRowCellValue("ID_T_FOERDER_LEISTUNGEN"))
                Case "ID_T_FOERDER_LEISTUNGEN"
                Case Else
                    e.Cancel = True
            End Select
        End If
    End Sub
    Private Sub gvLeistKalkul_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvLeistKalkul.CustomDrawCell
        If e.RowHandle >= 0 Then
            Select Case e.Column.FieldName
                Case "MENGE"

            End Select
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Clicking the tab control re-enables the buttons.
    ''' </summary>
    Public Sub xtcFOERDER_Click(sender As Object, e As EventArgs) Handles xtcFOERDER.Click
        EnableButtons(True)
    End Sub
    ''' <summary>
    ''' Callback of the delete button in the ID column; it returns True only after deleting the
    ''' focused data row, which requires the active editor to sit in the calculation grid and the
    ''' view to be editable.
    ''' </summary>
    Private Function DeleteRowClick() As Object
        DeleteRowClick = False
        If CType(Me.ActiveControl.Parent, GridControl).MainView.Name = gvLeistKalkul.Name Then
            If gvLeistKalkul.OptionsBehavior.Editable AndAlso gvLeistKalkul.FocusedRowHandle >= 0 Then
                gvLeistKalkul.DeleteRow(gvLeistKalkul.FocusedRowHandle)
                DeleteRowClick = True
            End If
        End If
    End Function
    ''' <summary>
    ''' Attached to the ValueChanged event of the MENGE editor, so sender is the editor and its
    ''' parent grid is reached late-bound; it recomputes OFFEN the same way as the loading SQL, for
    ''' example MENGE 10 and MENGE_IST 4 give 6, an empty MENGE with MENGE_IST 4 gives -4, and both
    ''' empty give DBNull.
    ''' </summary>
    Private Sub valid_All(sender As Object, e As EventArgs)
        If sender.parent.mainview.name = gvLeistKalkul.Name Then
            Select Case gvLeistKalkul.FocusedColumn.FieldName
                Case "MENGE"
                    Dim pMENGE As String
                    Dim pMENGE_IST As String
                    ' The editor text is read instead of the cell value, because the new quantity
                    ' is not yet committed to the row while the user types.
                    pMENGE = sender.text
                    pMENGE_IST = gvLeistKalkul.GetFocusedRowCellValue("MENGE_IST").ToString
                    If pMENGE = "" AndAlso pMENGE_IST = "" Then
                        ' Inhaltsleerer String  = Null
                        gvLeistKalkul.SetRowCellValue(gvLeistKalkul.FocusedRowHandle, "OFFEN", DBNull.Value)
                    Else
                        If pMENGE = "" Then
                            gvLeistKalkul.SetRowCellValue(gvLeistKalkul.FocusedRowHandle, "OFFEN", -CDec(pMENGE_IST))
                            Exit Sub
                        End If
                        If pMENGE_IST = "" Then
                            gvLeistKalkul.SetRowCellValue(gvLeistKalkul.FocusedRowHandle, "OFFEN", CDec(pMENGE))
                            Exit Sub
                        End If
                        gvLeistKalkul.SetRowCellValue(gvLeistKalkul.FocusedRowHandle, "OFFEN", (CDec(pMENGE) - CDec(pMENGE_IST)))
                    End If
            End Select
        End If

    End Sub
    Private Sub RefreshGrid_LeistKalkul()
        ' Uses the ID of the focused funding row, or 0 when no row is focused; the Object value is
        ' converted to Integer implicitly.
        RefreshGrid_LeistKalkul(If(gvFoerderung.FocusedRowHandle >= 0, gvFoerderung.GetFocusedRowCellValue("ID"), 0))
    End Sub
    Private Sub RefreshGrid_LeistKalkul(pIDAdrFoerder As Integer)
        Dim pSql As String
        ' OFFEN is MENGE minus MENGE_IST with NULL taken as 0, and it is NULL only when both are
        ' NULL; ME comes from the funding record's service provider unit, so every row shows the
        ' same unit.
        pSql = "SELECT K.ID, K.DATUM_VON, K.DATUM_BIS ,K.ID_T_FOERDER_LEISTUNGEN,K.MENGE,T_ME.KURZ ME,K.MENGE_IST,CASE WHEN K.MENGE IS NULL AND K.MENGE_IST IS NULL THEN NULL ELSE ISNULL(K.MENGE,0)-ISNULL(K.MENGE_IST,0) END OFFEN, " &
            "   K.BEMERKUNG
            FROM ADR_FOERDER
            INNER JOIN ADR_FORDER_LEISTUNGSKALKULATION K ON K.ID_ADR_FORDER = ADR_FOERDER.ID
            LEFT JOIN T_ME ON T_ME.ID =  ADR_FOERDER.ID_T_ME_DIENSTLEISTER
            WHERE ADR_FOERDER.ID = " & pIDAdrFoerder
        ' The data source is replaced on every call, and the loop then sets up each column by its
        ' field name.
        gcLeistKalkul.DataSource = C_Data.Table(pSql)
        With gvLeistKalkul
            For Idx01 As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(Idx01).FieldName
                    Case "ID"
                        .Columns(Idx01).Caption = ColString("11")  'Löschen
                        ' The ID column is turned into a delete button that calls DeleteRowClick,
                        ' and it stays focusable and cannot be moved or hidden.
                        .Columns(Idx01).ColumnEdit = C_GridDX.FormatButtonEdit("DELETE", Function() DeleteRowClick())
                        .Columns(Idx01).OptionsColumn.AllowFocus = True
                        .Columns(Idx01).OptionsColumn.TabStop = True
                        .Columns(Idx01).OptionsColumn.AllowMove = False
                        .Columns(Idx01).OptionsColumn.AllowShowHide = False
                    Case "DATUM_VON"
                        .Columns(Idx01).Caption = ColString("3719")  ' "Datum von"
                    Case "DATUM_BIS"
                        .Columns(Idx01).Caption = ColString("3720")  '"Datum bis"
                    Case "ID_T_FOERDER_LEISTUNGEN"
                        .Columns(Idx01).OptionsColumn.AllowMove = False
                        .Columns(Idx01).OptionsColumn.AllowShowHide = False
                        .Columns(Idx01).Caption = ColString("3030")  ' Leistung
                        ' The service lookup is queried again on every refresh and shows "KURZ -
                        ' LANG" ordered by LDNR.
                        .Columns(Idx01).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table("SELECT ID,KURZ+' - '+LANG LANG FROM T_FOERDER_LEISTUNGEN ORDER BY LDNR"))
                    Case "MENGE"
                        .Columns(Idx01).Caption = ColString("3024") ' "Anzahl"
                        .Columns(Idx01).ColumnEdit = C_GridDX.FormatColNum("##,###,##0.00")
                        .Columns(Idx01).OptionsColumn.AllowShowHide = False
                        ' Connects valid_All so that OFFEN follows MENGE while the user types.
                        AddHandler CType(.Columns(Idx01).ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).ValueChanged, AddressOf valid_All
                    Case "ME"
                        .Columns(Idx01).Caption = ColString("344") ' Mengeneinheit
                        C_GridDX.ColumnReadOnly(.Columns(Idx01))
                    Case "MENGE_IST"
                        .Columns(Idx01).Caption = ColString("346")  ' Anzahl erledigt
                        .Columns(Idx01).ColumnEdit = C_GridDX.FormatColNum("##,###,##0.00")
                        C_GridDX.ColumnReadOnly(.Columns(Idx01))
                    Case "OFFEN"
                        .Columns(Idx01).Caption = ColString("3026") ' Anzahl offen
                        .Columns(Idx01).ColumnEdit = C_GridDX.FormatColNum("##,###,##0.00")
                        C_GridDX.ColumnReadOnly(.Columns(Idx01))
                    Case "BEMERKUNG"
                        .Columns(Idx01).Caption = ColString("2986")  '   "Bemerkung"
                        .Columns(Idx01).ColumnEdit = C_GridDX.FormatColText(2000)
                    ' Any column not handled above is hidden and also removed from the
                    ' customization form, so the user cannot show it again.
                    Case Else
                        .Columns(Idx01).Visible = False
                        .Columns(Idx01).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
    End Sub
End Class
