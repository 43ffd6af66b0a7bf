' Builds and guards the price calculation grid of this form, a banded grid whose columns are made
' at run time from the rows of dtKa. LoadGrid creates an unbound DataTable with fixed item
' columns, then one group of columns per dtKa row, named by a fixed prefix plus that row's ID. It
' binds the table to gcEdit and arranges the columns into a left band, one band per dtKa row and
' two right bands. abgvEdit_ShowingEditor later splits those field names back into prefix and ID
' to decide whether a cell may be edited.
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports ObneZo.C_Functions
Imports System.Text.RegularExpressions
Imports ObneZo.frmBase
Imports ObneZo.C_ClientServer_Communication
Imports DevExpress.XtraGrid
Imports CalbeTra.C_Functions
Imports CalbeTra
Imports DevExpress.Utils
Imports JalviVia
Imports LanreTo
Imports DorlaVex.C_Data
Imports System.Data.OleDb
Imports System.ComponentModel
Imports DevExpress.XtraTabbedMdi
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_HAB_Preiskalkulation
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Builds the grid's table, binds it to gcEdit and lays out bands, captions, editors and
    ''' summaries. dtKa must already be filled, because its rows decide how many column groups and
    ''' bands exist.
    ''' </summary>
    Private Sub LoadGrid()
        Dim dtK As New DataTable
        dtK.Columns.Add("ID_T_HABART", GetType(Int32))
        dtK.Columns.Add("HABART", GetType(String))
        dtK.Columns.Add("HA", GetType(String))
        dtK.Columns.Add("HS", GetType(String))
        dtK.Columns.Add("GKL", GetType(String))
        dtK.Columns.Add("STKL", GetType(String))
        dtK.Columns.Add("LAENGE", GetType(Decimal))
        dtK.Columns.Add("KUBATUR", GetType(Decimal))


        ' Each dtKa row adds ten columns whose names end in that row's ID, e.g. ID 12 gives
        ' BELEG12, MENGE12, ID_T_ME12 and so on. Every later lookup by column name, here and in
        ' the editor checks, relies on this naming.
        For Each r As DataRow In dtKa.Rows
            dtK.Columns.Add("BELEG" & r("ID").ToString, GetType(Int32))
            dtK.Columns.Add("MENGE" & r("ID").ToString, GetType(Decimal))
            dtK.Columns.Add("ID_T_ME" & r("ID").ToString, GetType(Int32))
            dtK.Columns.Add("PREIS_EINH" & r("ID").ToString, GetType(Decimal))
            dtK.Columns.Add("ALLPREI2" & r("ID").ToString, GetType(Decimal))
            dtK.Columns.Add("ALLPREIS" & r("ID").ToString, GetType(Decimal))
            dtK.Columns.Add("ABSCH_PRE_EIN" & r("ID").ToString, GetType(Decimal))
            dtK.Columns.Add("ABSCH_PREIS" & r("ID").ToString, GetType(Decimal))
            dtK.Columns.Add("ID_T_WAEHRUNG" & r("ID").ToString, GetType(Decimal))
            dtK.Columns.Add("KURS" & r("ID").ToString, GetType(Decimal))
        Next

        dtK.Columns.Add("DBFM0", GetType(Decimal))
        dtK.Columns.Add("DB0", GetType(Decimal))
        dtK.Columns.Add("DBFM1", GetType(Decimal))
        dtK.Columns.Add("DB1", GetType(Decimal))

        ' The table must be bound before gvK.Columns is read, because the view's columns are
        ' created from the bound table's fields.
        gcEdit.DataSource = dtK

        Dim gvK As BandedGridView = DirectCast(gcEdit.MainView, BandedGridView)
        ' Clearing the bands first keeps bands from an earlier load from piling up alongside the
        ' new ones.
        gvK.Bands.Clear()


        ' Left band fixed so the item description columns stay visible while the per-row bands
        ' scroll sideways.
        Dim Band As GridBand = gvK.Bands.AddBand(" ")
        Band.Fixed = FixedStyle.Left
        Band.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center

        ' Grouping by HABART puts the rows under group rows, which have negative row handles, and
        ' ShowingEditor cancels editing on those.
        gvK.Columns("HABART").Group()
        gvK.Columns("HABART").Caption = colString2("431")

        gvK.Columns("HA").OwnerBand = Band
        gvK.Columns("HA").Caption = colString2("487")

        gvK.Columns("HS").OwnerBand = Band
        gvK.Columns("HS").Caption = colString2("491")

        gvK.Columns("GKL").OwnerBand = Band
        gvK.Columns("GKL").Caption = colString2("495")

        gvK.Columns("STKL").OwnerBand = Band
        gvK.Columns("STKL").Caption = colString2("499")

        With gvK.Columns("LAENGE")
            .OwnerBand = Band
            .Caption = colString2("571")
            ' Decimal places come from the LAENGE_DEC app setting, e.g. a setting of 3 gives the
            ' mask "##,##0.000".
            .ColumnEdit = C_GridDX.FormatColNum("##,##0." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0"))
        End With

        gvK.Columns("KUBATUR").OwnerBand = Band
        gvK.Columns("KUBATUR").Caption = colString2("576")

        ' One band per dtKa row, captioned with its LANG text. Rows flagged
        ' IST_PREISKALK_NICHT_ANZEIGEN still get their band and columns, but the band is hidden.
        For i = 0 To dtKa.Rows.Count - 1

            Band = gvK.Bands.AddBand(dtKa.Rows(i)("LANG").ToString)
            Band.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center

            Band.Visible = Not dtKa.Rows(i)("IST_PREISKALK_NICHT_ANZEIGEN")

            With gvK.Columns("BELEG" & dtKa.Rows(i)("ID").ToString)
                .Caption = colString2("1683")
                .OwnerBand = Band

                ' Lookup that shows stored 0 and 1 as nein and ja; null input is allowed, so a
                ' cell with no value stays empty.
                Dim ritm As RepositoryItemLookUpEdit = C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table("SELECT ID,KURZ FROM (SELECT 0 AS ID,'nein' AS KURZ UNION ALL SELECT 1 AS ID,'ja' AS KURZ) TEMP"))
                ritm.AllowNullInput = DefaultBoolean.True
                .ColumnEdit = ritm

                .OptionsColumn.AllowEdit = False

            End With

            With gvK.Columns("MENGE" & dtKa.Rows(i)("ID").ToString)
                .Caption = colString2("575")
                .OwnerBand = Band

                .ColumnEdit = C_GridDX.FormatColNum("#,###,###,##0.00")

                .OptionsColumn.AllowEdit = False
            End With

            ' The unit column is one of only two kinds of column that can be edited; ShowingEditor
            ' applies further row-level checks before the editor opens.
            With gvK.Columns("ID_T_ME" & dtKa.Rows(i)("ID").ToString)
                .OwnerBand = Band
                .Caption = colString2("723")
                .OptionsColumn.AllowEdit = True
                ' The lookup source puts an all-null row first, with LDNR 0, ahead of the units
                ' ordered by LDNR, so the user can clear a unit. Only units with HOLZ = 1 that are
                ' not flagged UNZULASSIG are offered.
                Dim rimt As RepositoryItemLookUpEdit = C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(" SELECT ID,KURZ,LANG FROM ( " &
                                                                                        "SELECT NULL AS ID , NULL AS KURZ, NULL AS LANG , 0 AS LDNR " &
                                                                                        "UNION ALL " &
                                                                                        "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG , T_ME.LDNR " &
                                                                                        "FROM T_ME " &
                                                                                        "WHERE ISNULL(T_ME.UNZULASSIG,0)=0  AND T_ME.HOLZ = 1 " &
                                                                                        ") TEMP ORDER BY TEMP.LDNR"))
                rimt.AllowNullInput = DefaultBoolean.True
                .ColumnEdit = rimt
                ' A changed unit triggers Validating_Einh on each edit, not only when the cell is
                ' left.
                AddHandler rimt.EditValueChanged, AddressOf Validating_Einh
            End With

            With gvK.Columns("PREIS_EINH" & dtKa.Rows(i)("ID").ToString)
                .Caption = colString2("724")
                .OwnerBand = Band

                ' Each band gets its own calc editor instance, and each has Validating_PreisEinh
                ' attached for the entered unit price.
                Dim ritm As RepositoryItemCalcEdit = C_GridDX.FormatColNum("-#,###,###,##0.00")
                AddHandler ritm.Validating, AddressOf Validating_PreisEinh
                .ColumnEdit = ritm

                .OptionsColumn.AllowEdit = True
            End With
            With gvK.Columns("ALLPREI2" & dtKa.Rows(i)("ID").ToString)
                .Caption = colString2("725")
                .OwnerBand = Band
                .ColumnEdit = C_GridDX.FormatColNum("#,###,###,##0.00")
                .OptionsColumn.AllowEdit = False
            End With
            With gvK.Columns("ALLPREIS" & dtKa.Rows(i)("ID").ToString)
                .Caption = colString2("725") & " " & strWahrung
                .OwnerBand = Band
                .ColumnEdit = C_GridDX.FormatColNum("#,###,###,##0.00")
                .OptionsColumn.AllowEdit = False
                .SummaryItem.DisplayFormat = strWahrung & " {0:n2}"
                ' The Custom summary is computed by event code, not by the grid. Its tag holds an
                ' empty string for rows flagged IST_AUSGANGSRECHNUNG and "-" otherwise, the only
                ' per-column marker that code can read.
                .SummaryItem.Tag = IIf(dtKa.Rows(i).Item("IST_AUSGANGSRECHNUNG"), "", "-")
                .SummaryItem.SummaryType = SummaryItemType.Custom
            End With
            ' Hidden, read-only columns that hold values for each band's calculation but are never
            ' shown.
            With gvK.Columns("ABSCH_PRE_EIN" & dtKa.Rows(i)("ID").ToString)
                .Caption = colString2("3462")
                .OwnerBand = Band
                .ColumnEdit = C_GridDX.FormatColNum("-#,###,###,##0.00")
                .OptionsColumn.AllowEdit = False
                .Visible = False
            End With

            With gvK.Columns("ABSCH_PREIS" & dtKa.Rows(i)("ID").ToString)
                .Caption = colString2("3463")
                .OwnerBand = Band
                .ColumnEdit = C_GridDX.FormatColNum("#,###,###,##0.00")
                .OptionsColumn.AllowEdit = False

                .SummaryItem.DisplayFormat = strWahrung & " {0:n2}"
                .SummaryItem.Tag = IIf(dtKa.Rows(i).Item("IST_AUSGANGSRECHNUNG"), "", "-")
                .SummaryItem.SummaryType = SummaryItemType.Custom
            End With

            With gvK.Columns("ID_T_WAEHRUNG" & dtKa.Rows(i)("ID").ToString)
                .OwnerBand = Band
                .OptionsColumn.AllowEdit = False
                .Visible = False
            End With
            With gvK.Columns("KURS" & dtKa.Rows(i)("ID").ToString)
                .OwnerBand = Band
                .OptionsColumn.AllowEdit = False
                .Visible = False
            End With
        Next

        ' Right bands are fixed so the margin columns stay visible next to the scrolling per-row
        ' bands. This band holds the values after the discount.
        Band = gvK.Bands.AddBand("mit Abschlag")
        Band.Fixed = FixedStyle.Right
        Band.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center


        With gvK.Columns("DBFM1")
            .Caption = "DB/Fm"
            .OwnerBand = Band
            .ColumnEdit = C_GridDX.FormatColNum("#,###,###,##0.00")
            .AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
            .OptionsColumn.AllowEdit = False
        End With


        With gvK.Columns("DB1")
            .Caption = "DB"
            .OwnerBand = Band
            .ColumnEdit = C_GridDX.FormatColNum("#,###,###,##0.00")
            .AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
            .OptionsColumn.AllowEdit = False

            .SummaryItem.DisplayFormat = strWahrung & " {0:n2}"
            ' Unlike the per-row price columns, the margin totals use the grid's built-in Sum.
            .SummaryItem.SummaryType = SummaryItemType.Sum
        End With

        ' The caption is two spaces, so it stays distinct from the left band's single-space
        ' caption while both headers look blank.
        Band = gvK.Bands.AddBand("  ")
        Band.Fixed = FixedStyle.Right
        Band.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center

        With gvK.Columns("DBFM0")
            .Caption = "DB/Fm"
            .OwnerBand = Band

            .ColumnEdit = C_GridDX.FormatColNum("#,###,###,##0.00")
            .AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
            .OptionsColumn.AllowEdit = False

        End With


        With gvK.Columns("DB0")
            .Caption = "DB"
            .OwnerBand = Band

            .ColumnEdit = C_GridDX.FormatColNum("#,###,###,##0.00")
            .AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
            .OptionsColumn.AllowEdit = False


            .SummaryItem.DisplayFormat = strWahrung & " {0:n2}"
            .SummaryItem.SummaryType = SummaryItemType.Sum
        End With

    End Sub

    ''' <summary>
    ''' Reloads through RefreshDef each time the user switches tab in xtcMain.
    ''' </summary>
    Private Sub xtcMain_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcMain.SelectedPageChanged
        RefreshDef()
    End Sub

    Private Sub abgvEdit_ShownEditor(sender As Object, e As EventArgs) Handles abgvEdit.ShownEditor

    End Sub

    ''' <summary>
    ''' Decides per cell whether an editor may open. It cancels on negative row handles (group rows)
    ''' and on every column except the ID_T_ME and PREIS_EINH groups, which then face three more
    ''' checks.
    ''' </summary>
    Private Sub abgvEdit_ShowingEditor(sender As Object, e As CancelEventArgs) Handles abgvEdit.ShowingEditor
        If abgvEdit.FocusedRowHandle < 0 Then
            e.Cancel = True
            Exit Sub
        End If


        ' "ID_T_ME" has seven characters, so Mid from position 8 gives the dtKa ID, e.g. ID_T_ME12
        ' gives "12". No other prefix built in LoadGrid starts with these seven characters.
        If Mid(sender.FocusedColumn.FieldName, 1, 7) = "ID_T_ME" Then

            Dim Id As String = Mid(sender.FocusedColumn.FieldName, 8)
            ' Editing is blocked when the ID belongs to a dtKa row and AllowSeeAusgangRechData is
            ' false.
            If dtKa.AsEnumerable().Where(Function(r) r("ID") = CInt(Id)).Any() And Not AllowSeeAusgangRechData Then
                e.Cancel = True
                Exit Sub
            End If

            ' Needs a dtKH row for this ID and the row's ID_T_HABART. An empty ID_T_HABART cell
            ' becomes an IS NULL test, e.g. "ID_T_KAT_ADRESS = 12 AND ID_T_HABART IS NULL",
            ' otherwise "= 5". With no match the cell stays read-only.
            If dtKH.Select("ID_T_KAT_ADRESS = " & Mid(sender.FocusedColumn.FieldName, 8) & " AND ID_T_HABART" & IIf(abgvEdit.GetRowCellValue(abgvEdit.FocusedRowHandle, "ID_T_HABART").ToString = "", " IS NULL", " = " & abgvEdit.GetRowCellValue(abgvEdit.FocusedRowHandle, "ID_T_HABART").ToString)).Length = 0 Then
                e.Cancel = True
                Exit Sub
            End If

            ' A BELEG value of 1, shown as ja, locks this row's unit for that band.
            If abgvEdit.GetRowCellValue(abgvEdit.FocusedRowHandle, "BELEG" & Mid(sender.FocusedColumn.FieldName, 8)).ToString = "1" Then
                e.Cancel = True
                Exit Sub
            End If

        ElseIf Mid(sender.FocusedColumn.FieldName, 1, 10) = "PREIS_EINH" Then
            ' "PREIS_EINH" has ten characters, so the ID starts at position 11, e.g. PREIS_EINH12
            ' gives "12". The checks below match those for the unit column.
            Dim Id As String = Mid(sender.FocusedColumn.FieldName, 11)
            If dtKa.AsEnumerable().Where(Function(r) r("ID") = CInt(Id)).Any() And Not AllowSeeAusgangRechData Then
                e.Cancel = True
                Exit Sub
            End If
            If dtKH.Select("ID_T_KAT_ADRESS = " & Mid(sender.FocusedColumn.FieldName, 11) & " AND ID_T_HABART" & IIf(abgvEdit.GetRowCellValue(abgvEdit.FocusedRowHandle, "ID_T_HABART").ToString = "", " IS NULL", " = " & abgvEdit.GetRowCellValue(abgvEdit.FocusedRowHandle, "ID_T_HABART").ToString)).Length = 0 Then

                e.Cancel = True
                Exit Sub
            End If

            If abgvEdit.GetRowCellValue(abgvEdit.FocusedRowHandle, "BELEG" & Mid(sender.FocusedColumn.FieldName, 11)).ToString = "1" Then
                e.Cancel = True
                Exit Sub
            End If
        Else
            ' Every column outside the two editable groups is closed to editing here, whatever its
            ' own AllowEdit setting says.
            e.Cancel = True
            Exit Sub
        End If

    End Sub


End Class
