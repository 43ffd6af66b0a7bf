' Fills three tabs of the order form with grids: cost and revenue info, documents, and offers. The
' info grid comes from a stored procedure whose name can be configured, bound by order header ID,
' and gets captions and number, date, currency or percent editors by field name. A draw handler
' then colors the cost and revenue cells. The documents and offers grids come from SQL text
' filtered by the form's IdAuftragKopf, take captions from a localized string collection, hide
' unlisted columns and then focus the row whose ID matches the given selection.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports MidetorLocCore

Partial Public Class F_Auftrag
    Inherits RibbonForm

#Region "Info-Tab"

    ''' <summary>
    ''' Columns exist only after binding, because they are generated from the result's fields, so
    ''' the caption loop must follow the DataSource assignment. Fields not listed keep their default
    ''' caption and editor.
    ''' </summary>
    Private Sub RefreshInfo(pIdAuftragKopf As Integer)
        WaitFormDialog.ShowForm(ParentForm, "Bitte warten ...", "Dateninitialisierung...")
        Dim tmpQuery As String
        ' The option SQLspAuftrag lets the procedure name be configured; empty text falls back to
        ' the default procedure.
        tmpQuery = C_Optionen.GetText("SQLspAuftrag")
        If tmpQuery = "" Then tmpQuery = "midetor_AUFTRAG_KOPF_INFO"

        ' Only one parameter is passed, the order header ID, as a bound Int32.
        gcInfo.DataSource = C_Data.Table(tmpQuery, {C_Data.ParBindInt32("ID_AUFTRAG_KOPF", pIdAuftragKopf)})
        With gvInfo
            ' Matching by FieldName makes the setup independent of the column order the procedure
            ' returns.
            For colRef = 0 To .Columns.Count - 1
                Select Case .Columns(colRef).FieldName
                    Case "Quelle"
                        .Columns(colRef).Caption = "Quelle"
                    Case "Artikel"
                        .Columns(colRef).Caption = "Artikel"
                    Case "DATUM"
                        .Columns(colRef).Caption = "Datum"
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColDate
                    Case "DETAIL"
                        .Columns(colRef).Caption = "Detail"
                    Case "BELEG"
                        .Columns(colRef).Caption = "Beleg"
                    Case "MENGE"
                        .Columns(colRef).Caption = "Menge"
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColNum("0.00")
                    Case "ME"
                        .Columns(colRef).Caption = "Einehit"
                    Case "PREIS_EINH_VERKAUF_NETTO"
                        .Columns(colRef).Caption = "Kosten/Einh."
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColNum("0.00")
                        ' Overriding FormatString after FormatColNum changes only how the value is
                        ' displayed: c2 shows currency with two decimals in the current culture,
                        ' for example 12.5 as 12.50 plus the currency symbol.
                        CType(.Columns(colRef).ColumnEdit, RepositoryItemCalcEdit).DisplayFormat.FormatString = "c2"
                    Case "KOSTEN"
                        .Columns(colRef).Caption = "Kosten"
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColNum("0.00")
                        CType(.Columns(colRef).ColumnEdit, RepositoryItemCalcEdit).DisplayFormat.FormatString = "c2"
                    Case "ERLOS_EINH"
                        .Columns(colRef).Caption = "Erlös/Einh."
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColNum("0.00")
                        CType(.Columns(colRef).ColumnEdit, RepositoryItemCalcEdit).DisplayFormat.FormatString = "c2"
                    Case "ERLOS"
                        .Columns(colRef).Caption = "Erlös"
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColNum("0.00")
                        CType(.Columns(colRef).ColumnEdit, RepositoryItemCalcEdit).DisplayFormat.FormatString = "c2"
                    Case "DB"
                        .Columns(colRef).Caption = "DB-Erwartet"
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColNum("0.00")
                        CType(.Columns(colRef).ColumnEdit, RepositoryItemCalcEdit).DisplayFormat.FormatString = "c2"
                    Case "DB_PERC"
                        .Columns(colRef).Caption = "DB % Erwartet"
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColNum("0")
                        ' The p0 format multiplies by 100 and rounds to whole percent, so a value
                        ' of 0.237 is displayed as 24 %.
                        CType(.Columns(colRef).ColumnEdit, RepositoryItemCalcEdit).DisplayFormat.FormatString = "p0"
                    Case "ERLOS_EINH_TATS"
                        .Columns(colRef).Caption = "Erlös/Einh tats."
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColNum("0.00")
                        CType(.Columns(colRef).ColumnEdit, RepositoryItemCalcEdit).DisplayFormat.FormatString = "c2"
                    Case "ERLOS_TATS"
                        .Columns(colRef).Caption = "Erlös tats."
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColNum("0.00")
                        CType(.Columns(colRef).ColumnEdit, RepositoryItemCalcEdit).DisplayFormat.FormatString = "c2"
                    Case "DB_TATS"
                        .Columns(colRef).Caption = "DB-tats."
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColNum("0.00")
                        CType(.Columns(colRef).ColumnEdit, RepositoryItemCalcEdit).DisplayFormat.FormatString = "c2"
                    Case "DB_PERC_TATS"
                        .Columns(colRef).Caption = "DB % tats."
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColNum("0")
                        CType(.Columns(colRef).ColumnEdit, RepositoryItemCalcEdit).DisplayFormat.FormatString = "p0"
                    Case Else
                End Select
            Next
        End With

        WaitFormDialog.CloseForm()
    End Sub

    ''' <summary>
    ''' Cost columns are painted light green, expected revenue columns pale violet red, and actual
    ''' revenue columns in the skin's ReadOnly color. All other cells keep their normal appearance.
    ''' </summary>
    Private Sub gvInfo_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvInfo.CustomDrawCell
        ' Non-data rows, such as group rows, have negative handles and keep their default look.
        If e.RowHandle < 0 Then Exit Sub
        Dim tmpInfo As GridCellInfo = CType(e.Cell, GridCellInfo)
        Select Case e.Column.FieldName
            Case "PREIS_EINH_VERKAUF_NETTO", "KOSTEN"
                tmpInfo.Appearance.BackColor = Color.LightGreen
            Case "ERLOS_EINH", "ERLOS"
                tmpInfo.Appearance.BackColor = Color.PaleVioletRed
            Case "ERLOS_EINH_TATS", "ERLOS_TATS"
                ' The color is read from the active skin on every draw, so it follows a theme
                ' change.
                tmpInfo.Appearance.BackColor = DevExpress.Skins.CommonSkins.GetSkin(gcInfo.LookAndFeel.ActiveLookAndFeel).Colors.GetColor("ReadOnly")
            Case Else
        End Select
    End Sub

#End Region

#Region "Dokumente-Tab"

    ''' <summary>
    ''' The document list always follows the form's IdAuftragKopf. pSelID only chooses which row to
    ''' focus afterwards.
    ''' </summary>
    Private Sub RefreshDokumente(pSelID As Integer)
        Dim tmpQuery As String

        ' The order ID is appended to the SQL text as an integer, so the query returns ID and
        ' DOKUMENT for that order only.
        tmpQuery = "SELECT AUFTRAG_DOKUMENTE.ID,AUFTRAG_DOKUMENTE.DOKUMENT FROM AUFTRAG_DOKUMENTE WHERE AUFTRAG_DOKUMENTE.ID_AUFTRAG_KOPF = " & IdAuftragKopf
        gcDokumente.DataSource = C_Data.Table(tmpQuery)

        ' Loads the localized caption for the document column under key 27.
        Dim colString2 As Collection = C_Loc.LoadColString(2, "27", "")

        ' MultiSelect lets several documents be marked at once.
        gvDokumente.OptionsSelection.MultiSelect = True
        With gvDokumente
            For colRef = 0 To .Columns.Count - 1
                Select Case .Columns(colRef).FieldName
                    Case "DOKUMENT"
                        .Columns(colRef).Caption = colString2.Item("27")
                    ' The ID column is hidden but stays in the view, so the lookup below can still
                    ' search it.
                    Case Else : .Columns(colRef).Visible = False
                End Select
            Next
        End With

        'Wenn ein Satz markiert werden soll.
        If pSelID = 0 Then Exit Sub
        Dim intFocusedRow As Integer
        ' intFocusedRow is zero on declaration, so the search starts at the first row and compares
        ' the ID column's display text with pSelID. A miss returns Int32.MinValue, and the focus
        ' is then left unchanged.
        intFocusedRow = gvDokumente.LocateByDisplayText(intFocusedRow, gvDokumente.Columns("ID"), pSelID)
        If intFocusedRow <> Int32.MinValue Then
            gvDokumente.FocusedRowHandle = intFocusedRow
        End If
    End Sub

#End Region

#Region "Angebote-Tab"

    ''' <summary>
    ''' Lists the offers belonging to the form's current order, with their status, billing type,
    ''' customer and catalog description resolved through lookup tables.
    ''' </summary>
    Private Sub RefreshAngebote(pSelID As Integer)
        ' LEFT JOINs keep offers that lack a status, billing type, customer or catalog entry, with
        ' those columns left null. The aliases STATUS, RECHNUNGSART and KUNDE are the field names
        ' the caption switch below matches.
        Dim tmpQuery As String = "SELECT" &
            " ANGEBOT_KOPF.ID,T_KAT_ADRESS.BEZEICHNUNG_ANGEBOT," &
            " ANGEBOT_KOPF.NUMMER," &
            " ANGEBOT_KOPF.DATUM_RECH," &
            " ANGEBOT_KOPF.DATUM_VON," &
            " ANGEBOT_KOPF.DATUM_BIS," &
            " T_ANGEBOTSTATUS.LANG STATUS," &
            " T_RECHNUNGSART.LANG RECHNUNGSART," &
            " ADR.KURZBEZEICHNUNG KUNDE," &
            " ANGEBOT_KOPF.NETTOPREIS_ABSCHLAG" &
            " FROM" &
            " ANGEBOT_KOPF " &
            " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS  " &
            " LEFT JOIN T_ANGEBOTSTATUS ON T_ANGEBOTSTATUS.ID = ANGEBOT_KOPF.ID_T_ANGEBOTSTATUS  " &
            " LEFT JOIN T_RECHNUNGSART ON T_RECHNUNGSART.ID = ANGEBOT_KOPF.ID_T_RECHNUNGSART  " &
            " LEFT JOIN ADR ON ADR.ID = ANGEBOT_KOPF.ID_ADR_KU  " &
            " WHERE ANGEBOT_KOPF.ID_AUFTRAG_KOPF = " & IdAuftragKopf

        gcAngebote.DataSource = C_Data.Table(tmpQuery)

        With gvAngebote
            For colRef = 0 To .Columns.Count - 1
                Select Case .Columns(colRef).FieldName
                    Case "BEZEICHNUNG_ANGEBOT"
                        ' Captions come from the localized collection colString2, looked up by
                        ' numeric string keys.
                        .Columns(colRef).Caption = colString2.Item("727")
                    Case "NUMMER"
                        .Columns(colRef).Caption = colString2.Item("1920")
                    Case "DATUM_RECH"
                        .Columns(colRef).Caption = colString2.Item("1919")
                        ' The three date columns share the date editor, so the order date and the
                        ' from and to dates display alike.
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColDate()
                    Case "DATUM_VON"
                        .Columns(colRef).Caption = colString2.Item("1921")
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColDate()
                    Case "DATUM_BIS"
                        .Columns(colRef).Caption = colString2.Item("1922")
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColDate()
                    Case "STATUS"
                        .Columns(colRef).Caption = colString2.Item("1923")
                    Case "RECHNUNGSART"
                        .Columns(colRef).Caption = colString2.Item("1918")
                    Case "KUNDE"
                        .Columns(colRef).Caption = colString2.Item("1911")
                    Case "NETTOPREIS_ABSCHLAG"
                        .Columns(colRef).Caption = colString2.Item("1915")
                        ' The pattern adds group separators and two decimals, for example
                        ' 1234567.5 as 1,234,567.50 under an English culture; the separators
                        ' follow the current culture.
                        .Columns(colRef).ColumnEdit = C_GridDX.FormatColNum("##,###,##0.00")
                    Case Else
                        ' Every unlisted field, including ID, is hidden but stays searchable for
                        ' the focus step.
                        .Columns(colRef).Visible = False
                End Select
            Next
        End With

        'Wenn ein Satz markiert werden soll.
        If pSelID = 0 Then Exit Sub
        Dim intFocusedRow As Integer
        ' Works like the document focus: the search starts at row zero, compares the ID display
        ' text with pSelID, and only a found handle moves the focus.
        intFocusedRow = gvAngebote.LocateByDisplayText(intFocusedRow, gvAngebote.Columns("ID"), pSelID)
        If intFocusedRow <> Int32.MinValue Then
            gvAngebote.FocusedRowHandle = intFocusedRow
        End If
    End Sub

#End Region

End Class
