' Drives a dialog that applies catalog changes to the comma-separated item IDs passed to Run, with
' a banded grid of purchase and sale adjustments per price category. Run fills the lookup editors,
' builds the grid, unlocks fields and shows the field chooser. Only if the chooser is confirmed is
' the form shown modally, with its saved position loaded; closing saves that position again.
' Inside each band, EditValueChanged keeps at most one of percentage, absolute and value filled
' per row by clearing the other two.
Imports System.Windows.Forms
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports MidetorLocCore

Partial Public Class F_Warenkatalog_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns bolChange as it stands once the modal dialog has closed, or at once if the field
    ''' chooser was cancelled and the form never opened.
    ''' </summary>
    Public Overloads Function Run(pSelIDs As String) As Boolean

        SelIDs = pSelIDs

        ' The count is the number of comma-separated parts, so "12,15,20" gives 3; an empty string
        ' still gives 1, because Split returns one empty element.
        bsiInfo.Caption = C_Loc.MeldungText("IN-AD-04" + "{" & SelIDs.Split(",").Length & "}")

        C_Loc.LoadFormStrings(Me, True)
        Dim fa As New C_FormAction(Me)
        fa.InitCustomActionMenu()

        rgNettoBrutto.Properties.Items.Item(0).Description = CStr(ColString("823"))
        rgNettoBrutto.Properties.Items.Item(1).Description = CStr(ColString("824"))

        ' Lookup editors are filled before the grid and before FillFields, so FillFields runs
        ' against populated lists.
        ValueData()

        RefreshGrid()

        EnableButtons(True)

        FillFields()
        LockFields(False)

        ' The chooser result gates the whole dialog: a cancel skips LoadFormDX and ShowDialog, so
        ' the form is never displayed.
        If ShowFieldChooser() Then
            C_Position.LoadFormDX(Me)
            ShowDialog()
        End If

        Return bolChange
    End Function

    Private Sub RefreshGrid()

        ' Every adjustment column is a typed NULL decimal, so each price category row starts
        ' empty; rows flagged UNZULASSIG are left out, and the rest are ordered by LDNR.
        Dim sSQL =
                "SELECT T_KAT_PREISE.ID,T_KAT_PREISE.KURZ,T_KAT_PREISE.LANG," &
                "CAST(NULL as decimal) EINKAUF_PERC, " &
                "CAST(NULL as decimal) EINKAUF_ABSL, " &
                "CAST(NULL as decimal) EINKAUF_WERT," &
                "CAST(NULL as decimal) VERKAUF_PERC, " &
                "CAST(NULL as decimal) VERKAUF_ABSL, " &
                "CAST(NULL as decimal) VERKAUF_WERT " &
                "FROM T_KAT_PREISE WHERE ISNULL(T_KAT_PREISE.UNZULASSIG, 0) = 0 ORDER BY LDNR"
        ' The view's columns come from this query's aliases, so every Columns("...") lookup below
        ' needs a matching name in the SELECT.
        gcEinhPreise.DataSource = C_Data.Table(sSQL)

        ' BandGrid View Einheitenpreise ===============================================================================================================================================================
        abgvEinhPreise.Bands.Clear()


        Dim gbPreiseKurz As GridBand = abgvEinhPreise.Bands.AddBand(CStr(ColString("1074")))
        gbPreiseKurz.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center

        abgvEinhPreise.Columns("KURZ").OwnerBand = gbPreiseKurz
        abgvEinhPreise.Columns("KURZ").Caption = CStr(ColString("1075"))
        abgvEinhPreise.Columns("KURZ").OptionsColumn.AllowEdit = False
        ' The key and text columns are read-only and skipped by focus; the skin's disabled-control
        ' colour marks them as not editable.
        abgvEinhPreise.Columns("KURZ").AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
        abgvEinhPreise.Columns("KURZ").OptionsColumn.AllowFocus = False

        abgvEinhPreise.Columns("LANG").OwnerBand = gbPreiseKurz
        abgvEinhPreise.Columns("LANG").Caption = CStr(ColString("1076"))
        abgvEinhPreise.Columns("LANG").OptionsColumn.AllowEdit = False
        abgvEinhPreise.Columns("LANG").AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
        abgvEinhPreise.Columns("LANG").OptionsColumn.AllowFocus = False

        '' Einkauf
        Dim gbEink As GridBand = abgvEinhPreise.Bands.AddBand(CStr(ColString("1077")))
        gbEink.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center

        abgvEinhPreise.Columns("EINKAUF_PERC").OwnerBand = gbEink
        ' The same captions (816/817/818) are reused under the purchase and sale bands, so only
        ' the band header tells the two groups apart.
        abgvEinhPreise.Columns("EINKAUF_PERC").Caption = CStr(ColString("816"))
        abgvEinhPreise.Columns("EINKAUF_PERC").ColumnEdit =
                         C_GridDX.FormatColNum("-##,###,##0.00")

        ' Each adjustment editor raises EditValueChanged, which enforces one filled field per band
        ' in the focused row.
        AddHandler DirectCast(abgvEinhPreise.Columns("EINKAUF_PERC").ColumnEdit, RepositoryItemCalcEdit).ValueChanged, AddressOf EditValueChanged

        abgvEinhPreise.Columns("EINKAUF_ABSL").OwnerBand = gbEink
        abgvEinhPreise.Columns("EINKAUF_ABSL").Caption = CStr(ColString("817"))
        abgvEinhPreise.Columns("EINKAUF_ABSL").ColumnEdit =
                         C_GridDX.FormatColNum("-##,###,##0.00")

        AddHandler DirectCast(abgvEinhPreise.Columns("EINKAUF_ABSL").ColumnEdit, RepositoryItemCalcEdit).ValueChanged, AddressOf EditValueChanged

        abgvEinhPreise.Columns("EINKAUF_WERT").OwnerBand = gbEink
        abgvEinhPreise.Columns("EINKAUF_WERT").Caption = CStr(ColString("818"))
        abgvEinhPreise.Columns("EINKAUF_WERT").ColumnEdit =
                         C_GridDX.FormatColNum("-##,###,##0.00")

        AddHandler DirectCast(abgvEinhPreise.Columns("EINKAUF_WERT").ColumnEdit, RepositoryItemCalcEdit).ValueChanged, AddressOf EditValueChanged

        '' Verkauf
        Dim gbVerk As GridBand = abgvEinhPreise.Bands.AddBand(CStr(ColString("1080")))
        gbVerk.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center

        abgvEinhPreise.Columns("VERKAUF_PERC").OwnerBand = gbVerk
        abgvEinhPreise.Columns("VERKAUF_PERC").Caption = CStr(ColString("816"))
        abgvEinhPreise.Columns("VERKAUF_PERC").ColumnEdit =
                      C_GridDX.FormatColNum("-##,###,##0.00")

        AddHandler DirectCast(abgvEinhPreise.Columns("VERKAUF_PERC").ColumnEdit, RepositoryItemCalcEdit).ValueChanged, AddressOf EditValueChanged

        abgvEinhPreise.Columns("VERKAUF_ABSL").OwnerBand = gbVerk
        abgvEinhPreise.Columns("VERKAUF_ABSL").Caption = CStr(ColString("817"))
        abgvEinhPreise.Columns("VERKAUF_ABSL").ColumnEdit =
                         C_GridDX.FormatColNum("-##,###,##0.00")

        AddHandler DirectCast(abgvEinhPreise.Columns("VERKAUF_ABSL").ColumnEdit, RepositoryItemCalcEdit).ValueChanged, AddressOf EditValueChanged

        abgvEinhPreise.Columns("VERKAUF_WERT").OwnerBand = gbVerk
        abgvEinhPreise.Columns("VERKAUF_WERT").Caption = CStr(ColString("818"))
        abgvEinhPreise.Columns("VERKAUF_WERT").ColumnEdit =
                         C_GridDX.FormatColNum("-##,###,##0.00")

        AddHandler DirectCast(abgvEinhPreise.Columns("VERKAUF_WERT").ColumnEdit, RepositoryItemCalcEdit).ValueChanged, AddressOf EditValueChanged

        ' ID stays in the data source for later use but is hidden from the user.
        abgvEinhPreise.Columns("ID").Visible = False
    End Sub

    ''' <summary>
    ''' Works out the edited column from the grid's focused column, not from the sender, so it
    ''' relies on focus being on the cell being edited.
    ''' </summary>
    Private Sub EditValueChanged(sender As Object, e As EventArgs)
        Dim value As String = ""
        If DirectCast(CObj(e), ChangingEventArgs).NewValue IsNot Nothing Then
            value = DirectCast(CObj(e), ChangingEventArgs).NewValue.ToString()
        End If
        ' A null or empty new value clears nothing, so deleting an entry leaves the sibling fields
        ' as they are.
        If value <> "" Then
            Dim focusedColumn = abgvEinhPreise.FocusedColumn.FieldName
            ' Example: typing 5 into EINKAUF_PERC nulls EINKAUF_ABSL and EINKAUF_WERT in that row,
            ' while the VERKAUF fields stay as they were.
            Select Case focusedColumn
                Case "EINKAUF_PERC"
                    abgvEinhPreise.SetFocusedRowCellValue("EINKAUF_ABSL", DBNull.Value)
                    abgvEinhPreise.SetFocusedRowCellValue("EINKAUF_WERT", DBNull.Value)
                Case "EINKAUF_ABSL"
                    abgvEinhPreise.SetFocusedRowCellValue("EINKAUF_PERC", DBNull.Value)
                    abgvEinhPreise.SetFocusedRowCellValue("EINKAUF_WERT", DBNull.Value)
                Case "EINKAUF_WERT"
                    abgvEinhPreise.SetFocusedRowCellValue("EINKAUF_PERC", DBNull.Value)
                    abgvEinhPreise.SetFocusedRowCellValue("EINKAUF_ABSL", DBNull.Value)
                Case "VERKAUF_PERC"
                    abgvEinhPreise.SetFocusedRowCellValue("VERKAUF_ABSL", DBNull.Value)
                    abgvEinhPreise.SetFocusedRowCellValue("VERKAUF_WERT", DBNull.Value)
                Case "VERKAUF_ABSL"
                    abgvEinhPreise.SetFocusedRowCellValue("VERKAUF_PERC", DBNull.Value)
                    abgvEinhPreise.SetFocusedRowCellValue("VERKAUF_WERT", DBNull.Value)
                Case "VERKAUF_WERT"
                    abgvEinhPreise.SetFocusedRowCellValue("VERKAUF_ABSL", DBNull.Value)
                    abgvEinhPreise.SetFocusedRowCellValue("VERKAUF_PERC", DBNull.Value)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Only the close item follows the flag.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        bbiClose.Enabled = pValue
    End Sub

    ''' <summary>
    ''' Turns filtering, sorting, quick-hide, grouping and column moving on or off together for the
    ''' given view.
    ''' </summary>
    Private Sub EnableGrid(gv As GridView, value As Boolean)
        gv.OptionsCustomization.AllowFilter = value
        gv.OptionsCustomization.AllowSort = value
        gv.OptionsCustomization.AllowQuickHideColumns = value
        gv.OptionsCustomization.AllowGroup = value
        gv.OptionsCustomization.AllowColumnMoving = value
    End Sub

    ''' <summary>
    ''' Each lookup gets an ID plus a code or short text and a long text, and rows flagged
    ''' UNZULASSIG are left out.
    ''' </summary>
    Private Sub ValueData()
        C_Comm.uchSQL(uchEinheit, "SELECT T_ME.ID,T_ME.KURZ, T_ME.LANG FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0) = 0 ORDER BY LDNR")
        C_Comm.uchSQL(uchMwst, "SELECT T_MWST.ID, T_MWST.KURZ, T_MWST.LANG FROM T_MWST WHERE ISNULL(T_MWST.UNZULASSIG,0) = 0 ORDER BY LDNR")
        C_Comm.uchSQL(uchWarenGr, "SELECT T_WAREN_GR.ID,T_WAREN_GR.NUMMER, T_WAREN_GR.LANG FROM T_WAREN_GR WHERE ISNULL(T_WAREN_GR.UNZULASSIG,0) = 0 ORDER BY LDNR")
        ' Cost and revenue types also return _STANDART, with NULL read as 0, so a default entry
        ' can be found in the result.
        Dim sSQL As String = "SELECT T_KLR_KOSTENART.ID, T_KLR_KOSTENART.NUMMER,T_KLR_KOSTENART.LANG, ISNULL(T_KLR_KOSTENART.STANDART,0) _STANDART FROM T_KLR_KOSTENART WHERE  ISNULL(T_KLR_KOSTENART.UNZULASSIG,0) = 0 ORDER BY T_KLR_KOSTENART.LDNR, T_KLR_KOSTENART.NUMMER"
        C_Comm.uchSQL(uchKostenArt, sSQL)
        C_Comm.uchSQL(uchErlosArt, "SELECT T_KLR_ERLOSART.ID, T_KLR_ERLOSART.NUMMER,T_KLR_ERLOSART.LANG ,ISNULL(T_KLR_ERLOSART.STANDART,0) _STANDART FROM T_KLR_ERLOSART WHERE ISNULL(T_KLR_ERLOSART.UNZULASSIG,0)=0 ORDER BY T_KLR_ERLOSART.LDNR")
        C_Comm.uchSQL(uchACLorg, C_Uni.SQL_ACL_USER_ALL(False))
        C_Comm.uchSQL(uchAdrKat, " SELECT T_KAT_ADRESS.ID, T_KAT_ADRESS.KURZ,   T_KAT_ADRESS.LANG   FROM T_KAT_ADRESS  WHERE ISNULL(T_KAT_ADRESS.UNZULASSIG,0) = 0  ORDER BY T_KAT_ADRESS.LDNR ")
        ' The decimal-places list has no table behind it: a literal UNION gives IDs 0 to 4, each
        ' with a matching text.
        C_Comm.uchSQL(uchKommastellen, "SELECT 0 AS ID,'0' AS NUMMER UNION ALL SELECT 1 ,'1' UNION ALL SELECT 2 ,'2' UNION ALL SELECT 3 ,'3' UNION ALL SELECT 4 ,'4'")
    End Sub

    ''' <summary>
    ''' Pairs with LoadFormDX in Run, so the window's layout is stored on every close path.
    ''' </summary>
    Private Sub F_Warenkatalog_Anderung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Reopens the chooser from the ribbon; its result is ignored here because the form is already
    ''' open.
    ''' </summary>
    Private Sub bbiAuswahlFields_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuswahlFields.ItemClick
        ShowFieldChooser()
    End Sub

    ''' <summary>
    ''' Returns True only when the chooser is confirmed; in that case fields are unlocked and
    ''' buttons enabled again.
    ''' </summary>
    Private Function ShowFieldChooser() As Boolean

        Dim bolOK As Boolean = False

        Dim oModConfig As ModuleConfig = Special_ComboTypFill()

        Dim dlg As New F_ColumnSelect
        Dim strMessage As String = C_Loc.MeldungText("IN-AD-05")

        ' arlUnlockFileds is passed to the dialog as the selection for the "WARENKATALOG" context,
        ' together with the module configuration and the two message texts.
        If dlg.Run("WARENKATALOG", arlUnlockFileds, oModConfig, C_Loc.MeldungText("IN-G1-19"), strMessage) Then

            bolOK = True

            LockFields(False)

            EnableButtons(True)
        End If

        ' The chooser is disposed whether it was confirmed or cancelled.
        dlg.Dispose()

        Return bolOK   '<--------------------------------------------------------------------- Function verlassen

    End Function

End Class
