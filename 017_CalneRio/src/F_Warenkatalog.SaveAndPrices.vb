' Saves a catalog item and its per-unit price rows, and keeps each net/gross price pair in step
' while the user edits. Saving checks that the number is unique and inserts an empty record first
' when IdWarenKatalog is 0. It then writes every form field to that row and syncs the price grid,
' updating, inserting or deleting rows, before reloading the grid. In the price grid,
' rgNettoBrutto picks which side is typed in. EnableCellsNettoBrutto locks the other side, and
' HiddenEditor and calculateAllFields fill it through calculateNettoBrutto from the selected VAT
' rate.
Imports DevExpress.Data
Imports DevExpress.RichEdit.Commands.CopyAndPaste
Imports DevExpress.Skins
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit.Layout
Imports DevExpress.XtraScheduler.Native
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports LanreTo
Imports WfpNGgen
Imports CylaRa


Partial Public Class F_Warenkatalog
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim strSQL As String
        Dim DT As DataTable
        Dim strList As String
        Dim i As Integer

        ' Nothing is written unless the required-field check on gcMain returns True.
        If LanviVo.C_Layout.RequiredCheckDX("", Me.gcMain) Then
            ' The number must be unique among other records; excluding the own ID lets an existing
            ' record be saved with its unchanged number.
            strSQL = "SELECT NUMMER FROM WARENKATALOG WHERE NUMMER=" & ucnNummer.Value.ToString & " AND ID <> " & IdWarenKatalog
            ' With the option set to "ACL" and an organisation chosen, uniqueness is only checked
            ' within that organisation, so the same number may exist under another one.
            If C_Optionen.GetText("ARTIKEL_NR_UNQ_OVER") = "ACL" Then
                If uchACLorg.ValueID <> "" Then
                    strSQL = strSQL & " AND ID_ACL_ORG = " & uchACLorg.ValueID
                End If
            End If
            DT = C_Data.Table(strSQL)
            ' A duplicate stops the save before any insert or update, so neither the item nor its
            ' prices change.
            If DT.Rows.Count > 0 Then
                C_MssgBox.Meldung("FE-GL-02")
                Me.ucnNummer.Focus()
                Return
            End If
            CheckEinheitEqual()

            ' A new record is first inserted through the stored procedure only to obtain its ID,
            ' which it returns in the first cell. The update below then writes all fields to that
            ' row, so both paths share one update.
            If IdWarenKatalog = 0 Then
                Dim paramsINS As Microsoft.Data.SqlClient.SqlParameter() =
                    {C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                    C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                    C_Data.ParBindInt32("ID_USERS_AND", C_SharedData.ID_User),
                    C_Data.ParBindDec("NUMMER", 10, 0, ucnNummer.Value)}
                IdWarenKatalog = C_Data.Table("wfp_WARENKATALOG_INS", paramsINS).Rows(0)(0)
                c_mdiRun.ChangeID_Warenkat(IdWarenKatalog)
            End If

            ' IST_NETTO stores 1 for index 0 and for any index other than 1, matching the net
            ' columns being editable in that mode. KOMMASTELLEN prefixes "0" so a value such as
            ' "2" becomes "02" and converts to 2; an empty selection stores DBNull.
            LanviVo.C_Layout.ExecuteFormatSQL("WARENKATALOG", "ID", IdWarenKatalog,
                    {{"NUMMER", ucnNummer},
                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                    {"DATUM_ANDERUNG", "GETDATE()"},
                    {"ID_T_WAREN_GR", uchWarenGr},
                    {"LANG", uctLang},
                    {"KURZ", uctKurz},
                    {"BEZEICHNUNG", uctBezeichnung},
                    {"BEMERKUNG", ucrBemerkung},
                    {"BESCHREIBUNG", ucrBeschreibung},
                    {"ID_ACL_ORG", uchACLorg},
                    {"IST_ABSCHLAGSZAHLUNG", uccAbschlagszahlung},
                    {"ID_T_MWST", uchMwst},
                    {"ID_ADR_LIEF", uchLieferant},
                    {"ID_ADR_KU", uchKunde},
                    {"ID_T_KONTO_ERLOS", uchKontoErlos},
                    {"ID_T_KONTO_AUFWAND", uchKontoAufwand},
                    {"FREITEXT1", uctFreitext1},
                    {"FREITEXT2", uctFreitext2},
                    {"FREITEXT3", uctFreitext3},
                    {"FREITEXT4", uctFreitext4},
                    {"FREITEXT5", uctFreitext5},
                    {"FREINUM1", ucnFreinummer1},
                    {"FREINUM2", ucnFreinummer2},
                    {"FREIBIT1", uccFreiBit1},
                    {"FREIBIT2", uccFreiBit2},
                    {"FREIBIT3", uccFreiBit3},
                    {"FREIBIT4", uccFreiBit4},
                    {"FREIDATUM1", ucdFreiDatum1},
                    {"FREIDATUM2", ucdFreiDatum2},
                    {"ID_T_QUASATOR", uchQuasator},
                    {"ID_T_KAT_ADRESS", uchAdrKat},
                    {"GEWICHT_BRUTTO", ucGewicht_Brutto},
                    {"GEWICHT_TARA", ucGewicht_Tara},
                    {"GEWICHT_NETTO", ucGewicht_Netto},
                    {"FAKTURA", uccFaktura},
                    {"UNZULASSIG", uccUnzulassig},
                    {"IST_MWST_SATZ_ERZWINGEN", uccMWST_Satz_Erzwingen},
                    {"IST_NETTO", If(Me.rgNettoBrutto.SelectedIndex = 1, 0, 1)},
                    {"ID_T_ME", uchEinheit},
                    {"ID_T_KLR_KOSTENART", uchKostenArt},
                    {"ID_T_KLR_ERLOSART", uchErlosArt},
                    {"ID_T_KLR_KOSTENTRAEGER", uchKostenTraeger},
                    {"ID_T_KLR_TAETIGKEIT", uchTaetigKeit},
                    {"KOMMASTELLEN", If(uchKommastellen.Value <> "", CObj(CInt("0" & uchKommastellen.Value)), DBNull.Value)}})

            strList = ""
            ' Each grid row is one price unit. A row whose four price cells are all empty is
            ' removed if it already has a stored price row, and skipped otherwise. A row with any
            ' price is updated when it has a stored ID, or inserted with ID 0 and linked to the
            ' unit and this item.
            For i = 0 To abgvEinhPreise.RowCount - 1 Step 1
                If abgvEinhPreise.GetRowCellValue(i, "PREIS_EINH_EINKAUF_NETTO").ToString = "" _
                    And abgvEinhPreise.GetRowCellValue(i, "PREIS_EINH_EINKAUF_BRUTTO").ToString = "" _
                    And abgvEinhPreise.GetRowCellValue(i, "PREIS_EINH_VERKAUF_NETTO").ToString = "" _
                    And abgvEinhPreise.GetRowCellValue(i, "PREIS_EINH_VERKAUF_BRUTTO").ToString = "" _
                    Then
                    If abgvEinhPreise.GetRowCellValue(i, "WARENKATALOG_PREISE_ID").ToString <> "" Then
                        ' IDs are collected into a comma list, e.g. 5 and 9 give "5, 9", so all
                        ' empty rows are deleted in one statement after the loop.
                        strList &= If(strList <> "", ", ", "") & abgvEinhPreise.GetRowCellValue(i, "WARENKATALOG_PREISE_ID")
                    End If
                Else
                    If abgvEinhPreise.GetRowCellValue(i, "WARENKATALOG_PREISE_ID").ToString <> "" Then
                        ' Only the side being typed is saved and the derived side is stored as
                        ' DBNull. Index 0 keeps the net columns, index 1 keeps the gross columns,
                        ' and any other index keeps both.
                        LanviVo.C_Layout.ExecuteFormatSQL("WARENKATALOG_PREISE", "ID", abgvEinhPreise.GetRowCellValue(i, "WARENKATALOG_PREISE_ID"),
                              {{"PREIS_EINH_EINKAUF_NETTO", If(Me.rgNettoBrutto.SelectedIndex <> 1, abgvEinhPreise.GetRowCellValue(i, "PREIS_EINH_EINKAUF_NETTO"), DBNull.Value)},
                              {"PREIS_EINH_EINKAUF_BRUTTO", If(Me.rgNettoBrutto.SelectedIndex <> 0, abgvEinhPreise.GetRowCellValue(i, "PREIS_EINH_EINKAUF_BRUTTO"), DBNull.Value)},
                              {"PREIS_EINH_VERKAUF_NETTO", If(Me.rgNettoBrutto.SelectedIndex <> 1, abgvEinhPreise.GetRowCellValue(i, "PREIS_EINH_VERKAUF_NETTO"), DBNull.Value)},
                              {"PREIS_EINH_VERKAUF_BRUTTO", If(Me.rgNettoBrutto.SelectedIndex <> 0, abgvEinhPreise.GetRowCellValue(i, "PREIS_EINH_VERKAUF_BRUTTO"), DBNull.Value)}})
                    Else
                        LanviVo.C_Layout.ExecuteFormatSQL("WARENKATALOG_PREISE", "ID", 0,
                              {{"ID_T_KAT_PREISE", abgvEinhPreise.GetRowCellValue(i, "ID")},
                              {"ID_WARENKATALOG", IdWarenKatalog},
                              {"PREIS_EINH_EINKAUF_NETTO", If(Me.rgNettoBrutto.SelectedIndex <> 1, abgvEinhPreise.GetRowCellValue(i, "PREIS_EINH_EINKAUF_NETTO"), DBNull.Value)},
                              {"PREIS_EINH_EINKAUF_BRUTTO", If(Me.rgNettoBrutto.SelectedIndex <> 0, abgvEinhPreise.GetRowCellValue(i, "PREIS_EINH_EINKAUF_BRUTTO"), DBNull.Value)},
                              {"PREIS_EINH_VERKAUF_NETTO", If(Me.rgNettoBrutto.SelectedIndex <> 1, abgvEinhPreise.GetRowCellValue(i, "PREIS_EINH_VERKAUF_NETTO"), DBNull.Value)},
                              {"PREIS_EINH_VERKAUF_BRUTTO", If(Me.rgNettoBrutto.SelectedIndex <> 0, abgvEinhPreise.GetRowCellValue(i, "PREIS_EINH_VERKAUF_BRUTTO"), DBNull.Value)}})
                    End If
                End If
            Next
            If strList <> "" Then
                strSQL = "DELETE FROM WARENKATALOG_PREISE WHERE ID IN ( " & strList & ")"
                C_Data.ExecuteSQL(strSQL)
            End If

            ' Reloading fills WARENKATALOG_PREISE_ID for newly inserted rows. Without it, a second
            ' save would insert them again instead of updating them.
            RefreshGrid(IdWarenKatalog)
            RefreshCaption()

            bolChange = True
            EnableButtons(True)
        End If

    End Sub

    ''' <summary>
    ''' Cancel on an unsaved new record closes the form, as there is nothing to reload. Otherwise it
    ''' discards the edits by reloading the record and its prices.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Me.EnableButtons(True)
        If Me.IdWarenKatalog = 0 Then
            Me.Close()
            Exit Sub
        End If

        Me.RefreshData(Me.IdWarenKatalog)
        RefreshGrid(Me.IdWarenKatalog)

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub F_Warenkatalog_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Pending window messages are processed first so the form is fully drawn before focus is
        ' set.
        Application.DoEvents()

        If Me.IdWarenKatalog <> 0 Then
            Me.rcWarenkatalog.Focus()
            Me.Focus()
        Else
            Me.ucnNummer.Focus()
        End If
    End Sub

    Private Sub uchWarenGr_ValueChanged() Handles uchWarenGr.ValueChanged
        ' Clearing the goods group leaves the unit untouched.
        If uchWarenGr.ValueID = "" Then
            Exit Sub
        End If
        ' The group's default unit is copied into uchEinheit. Because of the LEFT JOIN, a group
        ' without a unit still returns a row, and the unit fields then become empty strings.
        Dim dt As DataTable = C_Data.Table("SELECT T_WAREN_GR.ID_T_ME, T_ME.KURZ AS T_ME_KURZ, T_ME.LANG AS T_ME_LANG FROM T_WAREN_GR LEFT JOIN T_ME ON T_WAREN_GR.ID_T_ME = T_ME.ID WHERE T_WAREN_GR.ID = " & uchWarenGr.ValueID)
        If dt.Rows.Count <> 0 Then
            With dt.Rows(0)
                uchEinheit.ValueID = .Item("ID_T_ME").ToString
                uchEinheit.Value = .Item("T_ME_KURZ").ToString
                uchEinheit.ValueLong = .Item("T_ME_LANG").ToString
            End With
        End If

    End Sub

    Private Sub bbiNew_ItemClick(sender As Object, e As ItemClickEventArgs)
        c_mdiRun.RunF_Warenkat(Me, 0, 0)
    End Sub

    ''' <summary>
    ''' The form closes and a new one opens with record ID 0, while the current ID goes in as the
    ''' third argument.
    ''' </summary>
    Private Sub bbiNeuUndKopie_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeuUndKopie.ItemClick
        Me.Close()
        c_mdiRun.RunF_Warenkat(Me, 0, Me.IdWarenKatalog)
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
        ' The detail form runs modally for this record and is disposed right after.
        With New F_DetailInfo
            .Run(Me.IdWarenKatalog, "WARENKATALOG")
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Value True makes the net columns editable and focusable and the gross columns read-only, and
    ''' False does the reverse. Read-only cells get the skin's disabled colour, so exactly one
    ''' column of each purchase and sale pair is typed in.
    ''' </summary>
    Private Sub EnableCellsNettoBrutto(Value As Boolean)
        Dim SkinColors As SkinColors = currentSkin.Colors

        With abgvEinhPreise
            .Columns("PREIS_EINH_EINKAUF_NETTO").OptionsColumn.AllowEdit = Value
            .Columns("PREIS_EINH_EINKAUF_BRUTTO").OptionsColumn.AllowEdit = Not Value
            .Columns("PREIS_EINH_VERKAUF_NETTO").OptionsColumn.AllowEdit = Value
            .Columns("PREIS_EINH_VERKAUF_BRUTTO").OptionsColumn.AllowEdit = Not Value

            .Columns("PREIS_EINH_EINKAUF_NETTO").OptionsColumn.AllowFocus = Value
            .Columns("PREIS_EINH_EINKAUF_BRUTTO").OptionsColumn.AllowFocus = Not Value
            .Columns("PREIS_EINH_VERKAUF_NETTO").OptionsColumn.AllowFocus = Value
            .Columns("PREIS_EINH_VERKAUF_BRUTTO").OptionsColumn.AllowFocus = Not Value

            .Columns("PREIS_EINH_EINKAUF_NETTO").AppearanceCell.BackColor = If(Value, SkinColors.GetColor(CommonColors.Window), SkinColors.GetColor(CommonColors.DisabledControl))
            .Columns("PREIS_EINH_EINKAUF_BRUTTO").AppearanceCell.BackColor = If(Not Value, SkinColors.GetColor(CommonColors.Window), SkinColors.GetColor(CommonColors.DisabledControl))
            .Columns("PREIS_EINH_VERKAUF_NETTO").AppearanceCell.BackColor = If(Value, SkinColors.GetColor(CommonColors.Window), SkinColors.GetColor(CommonColors.DisabledControl))
            .Columns("PREIS_EINH_VERKAUF_BRUTTO").AppearanceCell.BackColor = If(Not Value, SkinColors.GetColor(CommonColors.Window), SkinColors.GetColor(CommonColors.DisabledControl))

        End With
    End Sub

    ''' <summary>
    ''' Converts one price using the selected VAT percent. In net mode (index 0) it multiplies, e.g.
    ''' 100 at 19 percent gives 100 * 119 / 100 = 119. In gross mode it divides, so 119 gives 100.
    ''' With no VAT selected it returns -1, and that value is written into the paired cell.
    ''' </summary>
    Private Function calculateNettoBrutto(pValue As Decimal) As Decimal
        Dim DT As DataTable
        If uchMwst.Value = "" Then
            calculateNettoBrutto = -1
        Else
            DT = C_Data.Table("SELECT PROZENT FROM T_MWST WHERE ID = " & uchMwst.ValueID)
            If Me.rgNettoBrutto.SelectedIndex = 0 Then
                calculateNettoBrutto = pValue * ((DT.Rows(0).Item("PROZENT") + 100) / 100)
            Else
                calculateNettoBrutto = pValue / ((DT.Rows(0).Item("PROZENT") + 100) / 100)
            End If
        End If
    End Function

    Private Sub calculateAllFields()
        Dim i As Integer
        Dim c As Integer
        Dim grv As BandedGridView = Me.abgvEinhPreise

        ' Grid columns 3 to 6 are taken by position, and only the editable ones are used as
        ' sources. The paired cell is the next column in net mode and the previous one otherwise,
        ' so this relies on each net column sitting directly before its gross column.
        For c = 3 To 6
            If grv.Columns(c).OptionsColumn.AllowEdit = True Then
                For i = 0 To grv.RowCount - 1
                    ' An empty source clears the paired cell instead of converting.
                    If grv.GetRowCellValue(i, grv.Columns(c)).ToString = "" Then
                        grv.SetRowCellValue(i, grv.Columns(c + If(Me.rgNettoBrutto.SelectedIndex = 0, 1, -1)), Nothing)
                    Else
                        grv.SetRowCellValue(i, grv.Columns(c + If(Me.rgNettoBrutto.SelectedIndex = 0, 1, -1)), calculateNettoBrutto(grv.GetRowCellValue(i, grv.Columns(c))))
                    End If
                Next
            End If
        Next c
    End Sub

    ''' <summary>
    ''' Ignored while the form is loading. Switching modes only changes which columns are editable
    ''' and does not recompute existing values.
    ''' </summary>
    Private Sub rgNettoBrutto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgNettoBrutto.SelectedIndexChanged
        If bolLoad = True Then
            Exit Sub
        End If

        EnableCellsNettoBrutto(Me.rgNettoBrutto.SelectedIndex = 0)
    End Sub

    ''' <summary>
    ''' Runs each time a cell editor closes, so the paired cell of the edited column is refreshed at
    ''' once, using the same neighbouring-column offset as calculateAllFields.
    ''' </summary>
    Private Sub abgvEinhPreise_HiddenEditor(sender As Object, e As EventArgs) Handles abgvEinhPreise.HiddenEditor
        Dim grv As BandedGridView = Me.abgvEinhPreise


        ' An empty edited cell clears its partner, so no stale derived price remains.
        If grv.GetFocusedRowCellValue(grv.FocusedColumn).ToString = "" Then
            grv.SetRowCellValue(grv.FocusedRowHandle, grv.Columns(grv.FocusedColumn.ColumnHandle + If(Me.rgNettoBrutto.SelectedIndex = 0, 1, -1)), Nothing)
        Else
            grv.SetRowCellValue(grv.FocusedRowHandle, grv.Columns(grv.FocusedColumn.ColumnHandle + If(Me.rgNettoBrutto.SelectedIndex = 0, 1, -1)), calculateNettoBrutto(grv.GetFocusedRowCellValue(grv.FocusedColumn)))
        End If
    End Sub

    Private Sub abgvEinhPreise_PopupMenuShowing(sender As Object, e As Grid.PopupMenuShowingEventArgs) Handles abgvEinhPreise.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub

    ''' <summary>
    ''' A new VAT rate changes every derived price, so all editable columns are converted again.
    ''' </summary>
    Private Sub uchMwst_ValueChanged() Handles uchMwst.ValueChanged
        calculateAllFields()

    End Sub

    ''' <summary>
    ''' MainFromWhere fills s with the FROM part and t with the filter for supplier addresses. The
    ''' WHERE keyword is added only when a filter came back.
    ''' </summary>
    Private Sub uchLieferant_ValueDataSource() Handles uchLieferant.ValueDataSource

        Dim s As String = ""
        Dim t As String = ""

        C_Selection.MainFromWhere("ADR_LIEFR_HELP", s, t, C_SharedData.ID_ACL)
        C_Comm.uchSQL(uchLieferant, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & s & IIf(t = "", "", " WHERE " & t))
    End Sub

    ''' <summary>
    ''' When the search dialog returns True, ValuePressCtrlOK is set to "ID".
    ''' </summary>
    Private Sub uchLieferant_ValuePressCtrl() Handles uchLieferant.ValuePressCtrl
        With New F_Adresse_Suchen
            If .Run(uchLieferant.ValueID, "ADR_LIEFR_HELP", C_SharedData.ID_ACL) Then
                uchLieferant.ValuePressCtrlOK = "ID"
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same lookup as for suppliers, using the customer selection.
    ''' </summary>
    Private Sub uchKunde_ValueDataSource() Handles uchKunde.ValueDataSource
        Dim s As String = ""
        Dim t As String = ""

        C_Selection.MainFromWhere("ADR_KUNDE_HELP", s, t, C_SharedData.ID_ACL)
        C_Comm.uchSQL(uchKunde, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & s & IIf(t = "", "", " WHERE " & t))
    End Sub

    ''' <summary>
    ''' When the customer search dialog returns True, ValuePressCtrlOK is set to "ID".
    ''' </summary>
    Private Sub uchKunde_ValuePressCtrl() Handles uchKunde.ValuePressCtrl
        With New F_Adresse_Suchen
            If .Run(uchKunde.ValueID, "ADR_KUNDE_HELP", C_SharedData.ID_ACL) Then
                uchKunde.ValuePressCtrlOK = "ID"
            End If
            .Dispose()
        End With
    End Sub

    Private Sub uchKostenTraeger_ValueDataSource() Handles uchKostenTraeger.ValueDataSource
        ' Cost units without an ACL are always listed. Mid from position 6 drops the first five
        ' characters of the ACL condition so the rest can follow the OR.
        Dim s As String = "SELECT T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER, T_KLR_KOSTENTRAEGER.LANG AS KURZ FROM T_KLR_KOSTENTRAEGER WHERE T_KLR_KOSTENTRAEGER.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_KOSTENTRAEGER", C_SharedData.ID_ACL), 6) & " ORDER BY T_KLR_KOSTENTRAEGER.NUMMER"
        C_Comm.uchSQL(uchKostenTraeger, s)
    End Sub

End Class
