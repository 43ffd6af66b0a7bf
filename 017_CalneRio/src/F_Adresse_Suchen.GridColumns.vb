' Sets up and serves the address search grid gvAdresse, shown in gcAdresse. SetGridColumns gives
' known fields captions from ColString and hides all other fields. FocusRowID reselects rows from
' a comma-separated list of values in the ID column, so it depends on SetGridColumns keeping that
' column in the grid. The ribbon handlers pass export, print preview and the export popup to
' shared helpers. When the form closes, the column filters and find text are cleared before the
' form and grid are handed to C_Position.SaveFormDX.
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports JalviVia

Partial Public Class F_Adresse_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Spaltenbezeichnungen festlegen, Spalten ausblenden
    ''' </summary>
    Private Sub SetGridColumns()
        ' Captions are looked up in ColString by numeric string keys. The trailing comments show
        ' the text each key is meant to give. Several field names can share one key.
        With gvAdresse
            ' Columns are matched by FieldName, not by position, so the column order from the data
            ' source doesn't matter here.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    ' ID is hidden but never removed, because FocusRowID finds rows through
                    ' gvAdresse.Columns("ID"). AllowMove is switched off for ID and COLOR only.
                    Case "ID"
                        .Columns(i).Caption = ColString.Item("262")
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.AllowMove = False
                    Case "COLOR"
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.AllowMove = False
                    Case "NUMMER"
                        .Columns(i).Caption = ColString.Item("1000") '"Nr."
                    Case "MATCHCODE"
                        .Columns(i).Caption = ColString.Item("1002") '"Suchbegriff"
                    Case "KURZBEZEICHNUNG"
                        .Columns(i).Caption = ColString.Item("1003") '"Adresstyp"
                    Case "ADR_WBFBG_KURZBEZEICHNUNG"
                        .Columns(i).Caption = ColString.Item("44")
                    Case "FIRMA"
                        .Columns(i).Caption = ColString.Item("1004") '"Firma"
                    Case "ANREDE"
                        .Columns(i).Caption = ColString.Item("1005") '"Anrede"
                    Case "VORNAME"
                        .Columns(i).Caption = ColString.Item("1006")
                    Case "NAME"
                        .Columns(i).Caption = ColString.Item("1007") '"Name"
                    Case "ORTTEIL"
                        .Columns(i).Caption = ColString.Item("869") '"Ortsteil"
                    Case "STRASSE"
                        .Columns(i).Caption = ColString.Item("1008") '"Strasse"
                    Case "PLZ"
                        .Columns(i).Caption = ColString.Item("1009") '"Plz"
                    Case "ORT"
                        .Columns(i).Caption = ColString.Item("1010") '"Ort"
                    ' Each of these pairs maps either field name to the same caption, so a data
                    ' source delivering either name gets the same label.
                    Case "T_NATIONENKURZ_NATIO", "NATIONEN"
                        .Columns(i).Caption = ColString.Item("1011") '"Staat"
                    Case "T_BUNDESLANDKURZ", "BUNDESLAND"
                        .Columns(i).Caption = ColString.Item("1012") '"BL"
                    Case "T_LANDKREISNUMMER", "LANDKREIS"
                        .Columns(i).Caption = ColString.Item("1013") '"Landkreis"
                    Case "BEMERKUNG"
                        .Columns(i).Caption = ColString.Item("166") '"Bemerkung"
                    Case "TELEFON"
                        .Columns(i).Caption = ColString.Item("97") '"Telefon"
                    Case "TELEFAX"
                        .Columns(i).Caption = ColString.Item("98") '"Telefax"
                    Case "MOBIL"
                        .Columns(i).Caption = ColString.Item("99") '"Mobil"
                    Case "EMAIL"
                        .Columns(i).Caption = ColString.Item("100") '"Email"
                    Case "ACL_ORGKURZ"
                        .Columns(i).Caption = ColString.Item("91") '"Org"
                    Case "ACLKURZ"
                        .Columns(i).Caption = ColString.Item("90") '"WS"
                    Case "USERSKURZ"
                        .Columns(i).Caption = ColString.Item("60") '"B"
                    Case "DATUM"
                        .Columns(i).Caption = ColString.Item("62") '"Anlage"
                    Case "USERS_ANDKURZ"
                        .Columns(i).Caption = ColString.Item("61") '"G"
                    Case "DATUM_ANDERUNG"
                        .Columns(i).Caption = ColString.Item("63") '"Änderung"
                    Case "GUID"
                        .Columns(i).Caption = ColString.Item("1001") '"Unique-ID"
                    Case "STRASSE_LI"
                        .Columns(i).Caption = ColString.Item("86") '"Li-Strasse"
                    Case "PLZ_LI"
                        .Columns(i).Caption = ColString.Item("87") '"Li-Plz"
                    Case "ORT_LI"
                        .Columns(i).Caption = ColString.Item("88") '"Li-Ort"
                    Case "NATIONEN_LI"
                        .Columns(i).Caption = ColString.Item("89") '"Li-Staat"
                    Case "INTERNET"
                        .Columns(i).Caption = ColString.Item("101") '"Internet"
                    Case "SOCIALMEDIA"
                        .Columns(i).Caption = ColString.Item("102") '"Soziale-Medien"
                    Case "VOIP"
                        .Columns(i).Caption = ColString.Item("103") '"Voip"
                    Case "GEBURTSDATUM"
                        .Columns(i).Caption = ColString.Item("104") '"Geburtsdatum"
                    Case "IST_BANKEINZUG_BEITRAG"
                        .Columns(i).Caption = ColString.Item("106") '"Bankabbuchung"
                    Case "IST_RECHNUNG_BEITRAG"
                        .Columns(i).Caption = ColString.Item("107") '"Rechnung"
                    Case "IST_BANK_EINZUG"
                        .Columns(i).Caption = ColString.Item("108") '"Abbuchung-Bankeinzug"
                    Case "IST_BANK_UEBERW"
                        .Columns(i).Caption = ColString.Item("109") '"Bankbewegung"
                    Case "IST_KLEINMENGEN"
                        .Columns(i).Caption = ColString.Item("110") '"Kleinmengen"
                    Case "NL_GUID_WEBFIRMA"
                        .Columns(i).Caption = ColString.Item("111") '"Webfirma-UID"
                    ' The comments after Case repeat the intended caption and have no effect on
                    ' the match.
                    Case "UNZULASSIG" '"Unzulässig"
                        .Columns(i).Caption = ColString.Item("165") '"Unzulässig"
                    Case "KONTO_DEBITORNUMMER"   '"Debitor"
                        .Columns(i).Caption = ColString.Item("113") '"Debitor"
                    Case "KONTO_KREDITORNUMMER"   '"Kreditor"
                        .Columns(i).Caption = ColString.Item("114") '"Kreditor"
                    Case "FIBU_DEBITORKONTO"    '"Debitor-Konto"
                        .Columns(i).Caption = ColString.Item("115") '"Debitor-Konto"
                    Case "FIBU_KREDITORKONTO"    '"Kreditor-Konto"
                        .Columns(i).Caption = ColString.Item("116") '"Kreditor-Konto"
                    Case "SKONTOTAGE1"    '"Skontotage1"
                        .Columns(i).Caption = ColString.Item("118") '"Skontotage1"
                    Case "SKONTO1"    '"Skonto1"
                        .Columns(i).Caption = ColString.Item("119") '"Skonto1"
                    Case "SKONTOTAGE2"    '"Skontotage2"
                        .Columns(i).Caption = ColString.Item("120") '"Skontotage2"
                    Case "SKONTO2"    '"Skonto2"
                        .Columns(i).Caption = ColString.Item("121") '"Skonto2"
                    Case "NETTOTAGE"    '"Nettotage"
                        .Columns(i).Caption = ColString.Item("122") '"Nettotage"
                    Case "NAMENSZUSATZ" '"Namenszusatz"
                        .Columns(i).Caption = ColString.Item("1764") '"Namenszusatz"
                    ' Any field without its own Case is hidden and also left out of the
                    ' customization form, so the user can't show it. A new data field therefore
                    ' stays invisible until a Case is added above.
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' Fokusierte ROW_ID selektieren
    ''' </summary>
    ''' <param name="pSelId"></param>
    ''' <remarks></remarks>
    Private Sub FocusRowID(ByVal pSelId As String)
        ' An empty value leaves the current selection and focus unchanged.
        If pSelId = "" Then
            Exit Sub
        Else
            ' Clears the old selection from the last index down to the first. GetSelectedRows() is
            ' read again on every pass, and each unselect shortens that array by one, so counting
            ' down keeps i inside it. Counting up would run past the end.
            For i = gvAdresse.SelectedRowsCount - 1 To 0 Step -1
                gvAdresse.UnselectRow(gvAdresse.GetSelectedRows()(i))
            Next
            ' The text is split on commas with no trimming, so every entry must match the ID
            ' column's display text as it stands.
            Dim myArray As String() = Strings.Split(pSelId, ",")
            For i = 0 To UBound(myArray)
                ' LocateByDisplayText searches from row handle 0 for the first row whose displayed
                ' ID equals the entry. It returns Integer.MinValue when nothing matches, and such
                ' entries are skipped without notice. For example, "12,40" with only 12 present
                ' selects and focuses the row for 12 alone.
                Dim rowHandle As Integer = gvAdresse.LocateByDisplayText(0, gvAdresse.Columns("ID"), myArray(i))
                If rowHandle <> Integer.MinValue Then
                    ' Each match is added to the selection, and focus moves with it. With several
                    ' IDs, focus ends on the last ID that was found.
                    gvAdresse.FocusedRowHandle = rowHandle
                    gvAdresse.SelectRow(rowHandle)
                    ' With a single ID the matched row is also scrolled to the top.
                    If UBound(myArray) = 0 Then
                        gvAdresse.TopRowIndex = rowHandle
                        ' Focus is set again after TopRowIndex has changed the scroll position.
                        gvAdresse.FocusedRowHandle = rowHandle
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clearing the column filters and find-panel text first means SaveFormDX receives the grid
    ''' with no filter applied.
    ''' </summary>
    Private Sub F_Adr_Suchen_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        gvAdresse.ClearColumnsFilter()
        gvAdresse.FindFilterText = ""
        C_Position.SaveFormDX(Me, {gcAdresse})
    End Sub

    ''' <summary>
    ''' One handler serves all seven export buttons. The clicked bar item, e.Item, is the only
    ''' argument that differs between them, and it is passed to c_grid.Export together with the grid
    ''' control and its view.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiexportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcAdresse, gvAdresse, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Previews gcAdresse and passes the form's own caption, Text, as the second argument.
        C_PrintXtra.DruckPreview(gcAdresse, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export popup menu at the current mouse position in screen coordinates, from
        ' the caption button of the ribbon group.
        pmExport.ShowPopup(MousePosition)
    End Sub

End Class
