' Binds the transport-order table dtTA to the gcTransAuft grid and then sets up every column of
' gvTransAuft by its field name: caption from ColString, editor (lookup, number, date or text),
' read-only styling and visibility. The grid is made editable as a whole, and single columns are
' then locked one by one. The shared field TypSource decides which columns show and which stay
' editable, and currentSkin supplies the colour for locked cells. Lookup lists are loaded from the
' database with C_Data.Table each time the method runs. After the columns are set,
' RecalculateRestMenge is called.
Imports DevExpress.Data
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.Utils.Extensions
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraReports.Wizards
Imports DevExpress.XtraReports.Wizards3
Imports DevExpress.XtraRichEdit.Import.OpenXml
Imports DevExpress.XtraTreeList.Translation
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports CalbeTra.C_Skin
Imports DorlaVex.C_Data
Imports CalneRio.Cform_DeveloperController
Imports CalneRio.Cform_DeveloperController.ref_Developer
Imports ObraBex.ControlRefText
Imports DorlaVex

Partial Public Class ucGridTaAssitent
    Inherits XtraUserControl

    ''' <summary>
    ''' Can be called again on the same view, because each pass sets every property it touches
    ''' again. Columns that a Case handles without setting Visible keep whatever visibility they
    ''' already had.
    ''' </summary>
    Sub RefreshTransAuft()
        ' Holds the lookup query for the current column and is overwritten by the next lookup
        ' case.
        Dim sSql As String

        ' The loop below works on the columns the view holds after this binding.
        gcTransAuft.DataSource = dtTA
        ' Edit rights are granted to the view as a whole. Columns are locked one at a time with
        ' AllowEdit and AllowFocus set to False, so a new column stays editable unless its Case
        ' locks it.
        gvTransAuft.OptionsBehavior.Editable = True
        With gvTransAuft
            For i As Integer = 0 To .Columns.Count - 1
                ' Matching is on the exact FieldName string. A renamed field drops into Case Else
                ' and is hidden.
                Select Case .Columns(i).FieldName
                    ' Pattern for read-only columns: no editing, no focus so the cursor skips
                    ' them, and the skin's disabled colour so they look locked.
                    Case "TA_NUMMER"
                        .Columns(i).Caption = ColString("2192")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                    Case "BEREITSMELDUNG_NR"
                        .Columns(i).Caption = ColString("2191")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                    ' ID_VERTRAG_KOPF and VERTRAG_NR share caption 2194 and have opposite
                    ' visibility. With TypSource = "IST_WB" only the read-only VERTRAG_NR shows.
                    ' With any other value, for example "BM", only the editable lookup shows.
                    Case "ID_VERTRAG_KOPF"
                        .Columns(i).Caption = ColString("2194")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Vertrag("WALDB"))
                        .Columns(i).Visible = TypSource <> "IST_WB"
                        ' Keeping ShowInCustomizationForm equal to Visible stops the user from
                        ' bringing back a hidden column through the grid's customization form.
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = .Columns(i).Visible
                    Case "VERTRAG_NR"
                        .Columns(i).Caption = ColString("2194")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                        .Columns(i).Visible = TypSource = "IST_WB"
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = .Columns(i).Visible
                    ' Read-only and shown only when TypSource is exactly "BM". "BM_WERK" does not
                    ' count.
                    Case "GRUPPIERUNG"
                        .Columns(i).Caption = ColString("4214")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                        .Columns(i).Visible = TypSource = "BM"
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = .Columns(i).Visible
                    ' Same paired rule as the contract columns above, switched by "IST_KUNDE": the
                    ' customer lookup shows unless TypSource is "IST_KUNDE", and then the
                    ' read-only number shows instead.
                    Case "ID_VERTRAG_KOPF_KUNDE"
                        .Columns(i).Caption = ColString("3364")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Vertrag("KUNDE"))
                        .Columns(i).Visible = TypSource <> "IST_KUNDE"
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = .Columns(i).Visible
                    Case "VERTRAG_NR_KUNDE"
                        .Columns(i).Caption = ColString("3364")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                        .Columns(i).Visible = TypSource = "IST_KUNDE"
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = .Columns(i).Visible

                    ' The lookup editor is attached in every case. Only for TypSource "BM_WERK" or
                    ' "DC" does the column stay visible and editable, which is why the Then branch
                    ' is empty. For all other sources it is locked and hidden.
                    Case "ID_T_TRANSPORTMITTEL"
                        .Columns(i).Caption = ColString("2209")
                        ' This filter is UNZULASSIG=0 without ISNULL, so rows whose UNZULASSIG is
                        ' NULL are left out. The T_ME, T_HOLZART, T_GKL and T_HOLZSORTE queries
                        ' below treat NULL as 0 and keep them.
                        sSql = " SELECT T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ,T_TRANSPORTMITTEL.LANG FROM T_TRANSPORTMITTEL WHERE T_TRANSPORTMITTEL.UNZULASSIG=0 ORDER BY T_TRANSPORTMITTEL.LDNR  "
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(C_Data.Table(sSql), "KURZ")
                        If TypSource = "BM_WERK" OrElse TypSource = "DC" Then
                        Else
                            .Columns(i).OptionsColumn.AllowEdit = False
                            .Columns(i).OptionsColumn.AllowFocus = False
                            .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                            .Columns(i).Visible = False
                        End If

                    Case "ID_T_ME"
                        .Columns(i).Caption = ColString("511")
                        sSql = " SELECT T_ME.ID, T_ME.KURZ, T_ME.LANG " & _
                                 "  FROM T_ME " & _
                                 " WHERE ISNULL(T_ME.UNZULASSIG, 0) = 0 " & _
                                 " ORDER BY T_ME.LDNR "
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(C_Data.Table(sSql), "KURZ")
                        ' Unit is made visible on every refresh, whatever its earlier state.
                        .Columns(i).Visible = True
                    Case "MENGE"
                        .Columns(i).Caption = ColString("2213")
                        ' Read as a .NET custom numeric format, this shows three decimals with
                        ' group separators. For example 1234.5 becomes 1,234.500, with the
                        ' culture's separators.
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColNum("###,###,###,##0.000")

                    Case "ID_T_HOLZART"
                        .Columns(i).Caption = ColString("487")
                        sSql = " SELECT T_HOLZART.ID, T_HOLZART.KURZ, T_HOLZART.LANG " & _
                                  "  FROM T_HOLZART " & _
                                  " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 " & _
                                  " ORDER BY T_HOLZART.LDNR "
                        ' Wood type, quality class and wood grade lookups pass "LANG", while
                        ' transport means and unit pass "KURZ".
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(C_Data.Table(sSql), "LANG")

                    Case "ID_T_GKL"
                        .Columns(i).Caption = ColString("495")
                        sSql = " SELECT T_GKL.ID, T_GKL.KURZ, T_GKL.LANG " & _
                                   "  FROM T_GKL " & _
                                   " WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 " & _
                                   " ORDER BY T_GKL.LDNR "
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(C_Data.Table(sSql), "LANG")
                    Case "ID_T_HOLZSORTE"
                        .Columns(i).Caption = ColString("2211")
                        sSql = " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG " & _
                                       "  FROM T_HOLZSORTE " & _
                                       " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 " & _
                                       " ORDER BY T_HOLZSORTE.LDNR "
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(C_Data.Table(sSql), "LANG")
                    Case "ID_ADR_TRANSPORTER"
                        .Columns(i).Caption = ColString("2199")
                        ' Every address column follows the same steps: a lookup from
                        ' ValueData_Address with its own first argument, "KURZBEZEICHNUNG" as the
                        ' second argument, then RepositoryCaptionAdr on the editor just assigned.
                        ' That call must come after ColumnEdit is set, because it receives that
                        ' editor.
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(6, True), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(i).ColumnEdit)

                    Case "ID_ADR_FAHRER"
                        .Columns(i).Caption = ColString("2644")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(7), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(i).ColumnEdit)
                    Case "ID_ADR_LIEFERANT"
                        .Columns(i).Caption = ColString("2201")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(3), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(i).ColumnEdit)
                    Case "ID_ADR_SUBLIEFERANT"
                        .Columns(i).Caption = ColString("2202")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(4), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(i).ColumnEdit)
                    Case "ID_ADR_ABHOLADRESSE"
                        .Columns(i).Caption = ColString("2703")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(8, True), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(i).ColumnEdit)
                    Case "ID_ADR_LIEFERUNG"
                        .Columns(i).Caption = ColString("2205")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(12), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(i).ColumnEdit)
                    Case "ID_ADR_EINKAUFER"
                        .Columns(i).Caption = ColString("2200")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(2, False), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(i).ColumnEdit)

                    ' Only the caption is set, so the column keeps its default editor and its
                    ' current visibility.
                    Case "IST_VORFRACHT"
                        .Columns(i).Caption = ColString("2212")
                    Case "DATUM_VON"
                        .Columns(i).Caption = ColString("2206")
                        ' Both date columns get their editor from the same FormatColDateTimePicker
                        ' member of C_GridDX.
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColDateTimePicker

                    Case "DATUM_BIS"
                        .Columns(i).Caption = ColString("2207")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColDateTimePicker

                    Case "ID_ADR_LOGISTIKKOORDINATOR"
                        .Columns(i).Caption = ColString("2203")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(9, False), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(i).ColumnEdit)
                    Case "ID_ADR_LOGISTIKANSPRECHPARTNER"
                        .Columns(i).Caption = ColString("2204")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(10, False), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(i).ColumnEdit)
                    Case "ID_T_ZERT_ART1"
                        .Columns(i).Caption = ColString("2196")
                        ' No ORDER BY, so entries appear in whatever order the database returns.
                        ' As with T_TRANSPORTMITTEL, NULL in UNZULASSIG excludes a row. No second
                        ' argument is passed here.
                        sSql = "SELECT  T_ZERT_ART.ID, T_ZERT_ART.KURZ, T_ZERT_ART.LANG" & _
                             " FROM T_ZERT_ART " & _
                             " WHERE  T_ZERT_ART.UNZULASSIG=0 "
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(C_Data.Table(sSql))
                    Case "PROZENT"
                        .Columns(i).Caption = ColString("2252")
                        ' With "#00" at least two digits are shown and no decimals, so 5 shows as
                        ' 05 and 100 as 100.
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColNum("#00")
                    Case "ID_T_ZERT_ART2"
                        .Columns(i).Caption = ColString("2197")
                        sSql = "SELECT  T_ZERT_ART.ID, T_ZERT_ART.KURZ, T_ZERT_ART.LANG" & _
                             " FROM T_ZERT_ART " & _
                             " WHERE  T_ZERT_ART.UNZULASSIG=0 "
                        ' The same certificate query runs a second time, so ART1 and ART2 each get
                        ' their own table from a separate C_Data.Table call.
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(C_Data.Table(sSql))

                    Case "ID_ADR_KUNDE"
                        .Columns(i).Caption = ColString("2198")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(1, False), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(i).ColumnEdit)

                    Case "ID_ACL_ORG"
                        .Columns(i).Caption = ColString("91")
                        ' The lookup rows come from the SQL text built by
                        ' CalneRio.C_Uni.SQL_ACL_USER_ALL(False), with "KURZ" passed as the second
                        ' argument.
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(C_Data.Table(CalneRio.C_Uni.SQL_ACL_USER_ALL(False)), "KURZ")
                    Case "BEMERKUNG"
                        .Columns(i).Caption = ColString("2214")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColText(2000)
                    Case "BEMERKUNG_INTERN"
                        .Columns(i).Caption = ColString("5204")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColText(2000)
                    Case "ID_ANLIEFERBESTAETIGUNG"
                        .Columns(i).Caption = ColString("2270")
                        ' With ColumnSortMode.Custom the DevExpress grid asks its CustomColumnSort
                        ' event for the order of this column, so sorting depends on a handler for
                        ' that event.
                        .Columns(i).SortMode = ColumnSortMode.Custom

                        ' Locked only for TypSource "DC". For other sources it stays editable.
                        If TypSource = "DC" Then
                            .Columns(i).OptionsColumn.AllowEdit = False
                            .Columns(i).OptionsColumn.AllowFocus = False
                            .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                        End If
                    Case "ID_JALVEVIA_APP_KONFIG_KOPF"
                        .Columns(i).Caption = ColString("3896")
                        ' Shows the model name, aliased as LANG, for each configuration. The INNER
                        ' JOIN leaves out configurations without a matching MODELS row. The order
                        ' puts GLOBAL_MODEL first, then STANDART, then the name.
                        sSql = "SELECT JALVEVIA_APP_KONFIG_KOPF.ID, MODELS.NAME [LANG] " & _
                                             " FROM JALVEVIA_APP_KONFIG_KOPF " & _
                                             " INNER JOIN MODELS " & _
                                             " ON MODELS.ID = JALVEVIA_APP_KONFIG_KOPF.ID_MODELS " & _
                                             " ORDER BY MODELS.GLOBAL_MODEL DESC,MODELS.STANDART DESC, MODELS.NAME "
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(C_Data.Table(sSql), "LANG")
                    ' Every field not listed above is hidden, which keeps extra columns of dtTA
                    ' out of view.
                    Case Else
                        .Columns(i).Visible = False

                End Select
            Next
        End With

        ' Runs only after binding and column setup are done, on every refresh.
        RecalculateRestMenge()

    End Sub

End Class
