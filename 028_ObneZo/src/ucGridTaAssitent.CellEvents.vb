' Handles cell events of the gvTransAuft grid view on this control. For the
' ID_ANLIEFERBESTAETIGUNG column it builds a new lookup editor for each cell from the table
' returned by ValueDataTable_Anlieferung, and routes that editor's selection, extra button and
' popup events to the handlers declared above. When other cells change, CellValueChanged reads the
' ADR and VERTRAG_KOPF tables to fill flag and address columns. Each SetRowCellValue it calls
' raises CellValueChanged again for the written column, so writes chain through the cases. The
' shared bolload flag stops the group propagation of the confirmation value while the code itself
' is writing that column.
Imports DevExpress.Skins
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DorlaVex

Partial Public Class ucGridTaAssitent
    Inherits XtraUserControl

    Partial Private Sub OnAnlieferung_AuswahlClick(sender As Object, ev As ButtonPressedEventArgs, dtAuswahl As DataTable, cellArgs As CustomRowCellEditEventArgs)
    End Sub

    Partial Private Sub OnAnlieferung_BeforePopup(sender As Object, ev As EventArgs, auswahlButton As EditorButton)
    End Sub

    Partial Private Sub OnAnlieferung_PopupClosed(sender As Object, ev As ClosedEventArgs, auswahlButton As EditorButton)
    End Sub

    ''' <summary>
    ''' Supplies a per-cell editor for the delivery confirmation column. Because a new
    ''' RepositoryItemLookUpEdit is created on each call, its list always reflects the row's current
    ''' data.
    ''' </summary>
    Private Sub gvTransAuft_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles gvTransAuft.CustomRowCellEdit

        ' Negative handles belong to group rows and the new-item row. Those get the default
        ' editor.
        If e.RowHandle >= 0 Then

            ' Änderung 2024-11-14
            ' --------------------------

            If e.Column.FieldName = "ID_ANLIEFERBESTAETIGUNG" Then

                Dim I_ID_ADR_Anlieferung As String = gvTransAuft.GetRowCellValue(e.RowHandle, "ID_ADR_LIEFERUNG").ToString


                ' Alle Anlieferadressen laden, anhand des Standards Projekttyp (TERMIN oder AUFTRAG) und Source = "ADR_LIEFERUNG.ID"

                Dim dt_all_Anlieferbestätigungen As DataTable = Me.ValueDataTable_Anlieferung(e.RowHandle, "DATA_SOURCE", gvTransAuft.GetDataRow(e.RowHandle))

                Dim riAnlieferung As RepositoryItemLookUpEdit

                ' Captions are set on the DataTable columns before the table is bound, so the
                ' lookup columns created from it can show the localized ColString texts. Columns
                ' not listed here keep their own names.
                For i As Integer = 0 To dt_all_Anlieferbestätigungen.Columns.Count - 1
                    With dt_all_Anlieferbestätigungen.Columns(i)
                        Select Case dt_all_Anlieferbestätigungen.Columns(i).ColumnName
                            Case "NUMMER"
                                .Caption = ColString("2270")
                            Case "IST_ZUGEORGNET"
                                .Caption = ColString("2287")
                            Case "DATUM_FREIGABE"
                                .Caption = ColString("2243")
                            Case "VERTRAG_KOPF_NUMMER"
                                .Caption = ColString("2194")
                            Case "VERTRAG_KOPF_KUNDEF_NUMMER"
                                .Caption = ColString("3364")
                            Case "BER_NR"
                                .Caption = ColString("2191")
                            Case "DATUM_VON"
                                .Caption = ColString("2229")
                            Case "DATUM_BIS"
                                .Caption = ColString("2230")
                            Case "ADR_KUNDE_KURZBEZEICHNUNG"
                                .Caption = ColString("2198")
                            Case "ADR_LIEFERUNG_KURZBEZEICHNUNG"
                                .Caption = ColString("2205")
                            Case "ADR_EINKAUFER_KURZBEZEICHNUNG"
                                .Caption = ColString("2200")
                            Case "ADR_LIEFERANT_KURZBEZEICHNUNG"
                                .Caption = ColString("2201")
                            Case "ADR_SUBLIEFERANT_KURZBEZEICHNUNG"
                                .Caption = ColString("2202")
                            Case "ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG"
                                .Caption = ColString("2203")
                            Case "ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG"
                                .Caption = ColString("2204")
                            Case "T_HOLZART_KURZ"
                                .Caption = ColString("487")
                            Case "T_HOLZSORTE_KURZ"
                                .Caption = ColString("2211")
                            Case "T_GKL_KURZ"
                                .Caption = ColString("495")
                            Case "BEMERKUNG"
                                .Caption = ColString("2214")
                        End Select
                    End With
                Next


                'Hier wird die Kombobox (im Repository) dynamisch angepasst und mit neue Datei setzen

                riAnlieferung = New RepositoryItemLookUpEdit() With {
                    .PopupWidthMode = PopupWidthMode.UseEditorWidth,
                    .PopupFilterMode = PopupFilterMode.StartsWith,
                    .ValueMember = "ID",
                    .DisplayMember = "NUMMER",
                    .NullText = "",
                    .DataSource = dt_all_Anlieferbestätigungen
                }

                ' Creates one lookup column per column of the bound table. This has to happen
                ' after DataSource is set, or there would be no columns to hide below.
                riAnlieferung.PopulateColumns()

                For j As Integer = 0 To riAnlieferung.Columns.Count - 1
                    Dim fieldName As String = riAnlieferung.Columns(j).FieldName
                    ' Hides every column whose name starts with "ID", which includes the
                    ' ValueMember column "ID". The user sees NUMMER and the descriptive fields but
                    ' never the keys.
                    If riAnlieferung.Columns(j).FieldName.StartsWith("ID") Then
                        riAnlieferung.Columns(j).Visible = False
                    End If
                Next

                ' The popup is three quarters of the control's width: a control 800 pixels wide
                ' gives a popup 600 pixels wide.
                riAnlieferung.PopupWidth = CInt(Me.Width * 0.75)
                riAnlieferung.PopupWidthMode = PopupWidthMode.UseEditorWidth
                riAnlieferung.BestFitMode = BestFitMode.BestFit

                ' A freshly created lookup item has only its dropdown button, so this holds on
                ' each call. The "..." button is added only when there are candidates to choose
                ' from.
                If dt_all_Anlieferbestätigungen.Rows.Count > 0 AndAlso riAnlieferung.Buttons.Count = 1 Then
                    Dim btnAuswahl As New EditorButton() With {
                        .Caption = "...",
                        .Kind = ButtonPredefines.Glyph,
                        .Tag = "AUSWAHL_FORM",
                        .Width = 40,
                        .IsDefaultButton = False
                    }
                    ' The lambda captures the candidate table and this cell's event args. A click
                    ' on the button therefore works on the same rows and cell the editor was built
                    ' for.
                    AddHandler riAnlieferung.ButtonClick, Sub(s, ev) OnAnlieferung_AuswahlClick(s, ev, dt_all_Anlieferbestätigungen, e)
                    riAnlieferung.Buttons.Add(btnAuswahl)
                    AddHandler riAnlieferung.BeforePopup, Sub(s, ev) OnAnlieferung_BeforePopup(s, ev, btnAuswahl)
                    AddHandler riAnlieferung.Closed, Sub(s, ev) OnAnlieferung_PopupClosed(s, ev, btnAuswahl)
                End If

                ' The row handle comes from the event args captured when the editor was built. The
                ' chosen value is written to that row, not to whatever row is focused later.
                AddHandler riAnlieferung.EditValueChanged, Sub(s, ev) OnAnlieferung_Changed(s, e.RowHandle)

                e.RepositoryItem = riAnlieferung

            End If
        End If


    End Sub

    ''' <summary>
    ''' Returns the IST_LOGISTIKKOORDINATOR flag of one ADR row. A null flag reads as 0 through
    ''' isnull, and a missing row gives False. The "0" prefix keeps the SQL well formed: ID 42
    ''' becomes "ID =042", and ID 0 becomes "ID =00".
    ''' </summary>
    Private Function CheckAdr_Logistikkoordinateor(Id_Adr As Integer) As Boolean

        Dim _Adr_Logkoord As Boolean = False

        ' Load Tabelle ADR , mit Spalte IST_LOGISTIKKOORDINATOR

        Dim Adr_Logistikkoordinator As DataTable = C_Data.Table("SELECT isnull(ADR.IST_LOGISTIKKOORDINATOR,0) as IST_LOGISTIKKOORDINATOR FROM ADR WHERE ID =0" & Id_Adr.ToString)

        If Adr_Logistikkoordinator.Rows.Count > 0 Then

            ' The database value is converted to Boolean by implicit conversion, so 0 gives False
            ' and any nonzero value gives True.
            _Adr_Logkoord = Adr_Logistikkoordinator.Rows(0)("IST_LOGISTIKKOORDINATOR") 'IST_LOGISTIKKOORDINATOR

        End If
        Adr_Logistikkoordinator = Nothing


        Return _Adr_Logkoord


    End Function

    ''' <summary>
    ''' Same lookup as CheckAdr_Logistikkoordinateor, but for the IST_ANLIEFERBESTAETIGUNG flag. It
    ''' returns False when no ADR row matches.
    ''' </summary>
    Private Function CheckAdr_Anlieferung(Id_Adr As Integer) As Boolean

        Dim _Adr_Anlieferung As Boolean = False

        ' Load Tabelle ADR , mit Spalte IST_ANLIEFERBESTAETIGUNG


        Dim Adr_Anlieferung As DataTable = C_Data.Table("SELECT isnull(ADR.IST_ANLIEFERBESTAETIGUNG,0) as IST_ANLIEFERBESTAETIGUNG FROM ADR WHERE ID =0" & Id_Adr.ToString)

        If Adr_Anlieferung.Rows.Count > 0 Then

            _Adr_Anlieferung = Adr_Anlieferung.Rows(0)("IST_ANLIEFERBESTAETIGUNG") 'IST_ANLIEFERBESTAETIGUNG

        Else

            Adr_Anlieferung = Nothing

            Return False
        End If


        Return _Adr_Anlieferung


    End Function

    ''' <summary>
    ''' Writes the lookup's selected ID back into the grid row, then closes the in-place editor.
    ''' That commit raises CellValueChanged for ID_ANLIEFERBESTAETIGUNG, which starts the group
    ''' propagation.
    ''' </summary>
    Private Sub OnAnlieferung_Changed(sender As Object, rowHande As Integer)

        Dim ID_ANLIEFERBESTAETIGUNG As Object = CType(sender, LookUpEdit).EditValue

        Me.gvTransAuft.SetRowCellValue(rowHande, "ID_ANLIEFERBESTAETIGUNG", ID_ANLIEFERBESTAETIGUNG)

        gvTransAuft.CloseEditor()


    End Sub


    ''' <summary>
    ''' Greys the confirmation cell with the skin's disabled-control color when the row's delivery
    ''' address does not take delivery confirmations. The cell stays editable; only its look
    ''' changes.
    ''' </summary>
    Private Sub gvTransAuft_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles gvTransAuft.RowCellStyle

        If e.Column.FieldName = "ID_ANLIEFERBESTAETIGUNG" Then

            If gvTransAuft.GetRowCellValue(e.RowHandle, "IST_ANLIEFERUNG") = False Then

                e.Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)

            End If

        End If

    End Sub

    'Änderung 02.12.2024 Change Lieferadresse_Value --> Alle Anlieferbestätigungen darauf Zugeordnet werden! 
    Private Sub gvTransAuft_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvTransAuft.CellValueChanged

        Dim bmBOOL As Boolean

        ' Each case writes dependent columns with SetRowCellValue. Those writes re-enter this
        ' handler for the written column.
        Select Case e.Column.FieldName

            Case "ID_ADR_LIEFERANT"

                ' The string is converted implicitly to the Integer parameter: "42" becomes
                ' "0042", which is 42. An empty value becomes "00", which is 0.
                bmBOOL = CheckAdr_Logistikkoordinateor("00" & e.Value.ToString) ' Also TeilID

                gvTransAuft.SetRowCellValue(e.RowHandle, "IST_LOGISTIKKOORDINATOR", bmBOOL)

                ' When the supplier is flagged as a logistics coordinator, it is also copied in as
                ' the row's coordinator.
                If e.Value.ToString <> "" And bmBOOL = True Then
                    gvTransAuft.SetRowCellValue(e.RowHandle, "ID_ADR_LOGISTIKKOORDINATOR", e.Value)
                End If


                ' In mode 3 the supplier becomes the pickup address, but only when no pickup
                ' address is set yet. UpdateCurrentRow commits the row at once.
                If prefillAbholadresse_JALVEVIA_Typ = 3 Then

                    If e.Value.ToString <> "" Then
                        Dim Abholadresse_JALVEVIA = gvTransAuft.GetRowCellValue(e.RowHandle, "ID_ADR_ABHOLADRESSE")
                        If Abholadresse_JALVEVIA Is Nothing OrElse Abholadresse_JALVEVIA.ToString() = "" Then
                            gvTransAuft.SetRowCellValue(e.RowHandle, "ID_ADR_ABHOLADRESSE", e.Value)
                            gvTransAuft.UpdateCurrentRow()
                        End If
                    End If

                End If

            Case "ID_ADR_SUBLIEFERANT"

                ' Mode 4 does the same prefill as mode 3, but from the sub-supplier column.
                If prefillAbholadresse_JALVEVIA_Typ = 4 Then
                    If e.Value.ToString <> "" Then
                        Dim Abholadresse_JALVEVIA = gvTransAuft.GetRowCellValue(e.RowHandle, "ID_ADR_ABHOLADRESSE")
                        If Abholadresse_JALVEVIA Is Nothing OrElse Abholadresse_JALVEVIA.ToString() = "" Then
                            gvTransAuft.SetRowCellValue(e.RowHandle, "ID_ADR_ABHOLADRESSE", e.Value)
                            gvTransAuft.UpdateCurrentRow()
                        End If
                    End If
                End If

            Case "DATUM_BIS", "DATUM_VON"

                ' In assistant mode for customer or IST_WB sources, a date change re-reads whether
                ' the row's delivery address takes confirmations. If it does not, any chosen
                ' confirmation is cleared.
                If IsAssistent Then

                    Select Case Me.TypSource

                        Case "IST_KUNDE", "IST_WB"


                            bmBOOL = CheckAdr_Anlieferung("0" & gvTransAuft.GetRowCellValue(e.RowHandle, "ID_ADR_LIEFERUNG").ToString) ' Also TeilID

                            gvTransAuft.SetRowCellValue(e.RowHandle, "IST_ANLIEFERUNG", bmBOOL)

                            If bmBOOL = False Then
                                gvTransAuft.SetRowCellValue(e.RowHandle, "ID_ANLIEFERBESTAETIGUNG", DBNull.Value)
                            End If

                    End Select


                End If


            Case "ID_ADR_LIEFERUNG"

                ' For every source except "DC", a new delivery address refreshes IST_ANLIEFERUNG.
                ' A confirmation that no longer applies is cleared.
                If TypSource <> "DC" Then

                    bmBOOL = CheckAdr_Anlieferung("0" & e.Value.ToString) ' Also TeilID
                    gvTransAuft.SetRowCellValue(e.RowHandle, "IST_ANLIEFERUNG", bmBOOL)
                    If bmBOOL = False Then
                        gvTransAuft.SetRowCellValue(e.RowHandle, "ID_ANLIEFERBESTAETIGUNG", DBNull.Value)
                    End If

                End If


            Case "ID_ANLIEFERBESTAETIGUNG"

                ' Wert änderung weiter geben.

                If bolload = True Then
                    ' A write made while bolload is set comes from this handler itself.
                    ' Propagating it again would clear or overwrite rows in a loop.
                    Exit Select
                End If

                bolload = True

                Dim gruppieService As String

                gruppieService = gvTransAuft.GetRowCellValue(e.RowHandle, "GRUPPIERUNG").ToString
                ' InStr returns the 1-based dash position, and any nonzero position counts as
                ' True. Mid then keeps the text up to and including the first dash: "A12-3" has
                ' its dash at 4, so the key is "A12-". A value with no dash is compared whole.
                If InStr(gruppieService, "-") Then
                    gruppieService = Mid(gruppieService, 1, InStr(gruppieService, "-"))

                End If

                ' Loops over data-row handles 0 to DataRowCount-1. Rows with an empty GRUPPIERUNG
                ' lose the confirmation if they hold the same ID. Rows in the same group take the
                ' new ID, and rows in other groups holding it are cleared, so one confirmation
                ' stays with one group.
                For idx = 0 To gvTransAuft.DataRowCount - 1
                    If idx <> e.RowHandle Then

                        If gvTransAuft.GetRowCellValue(idx, "GRUPPIERUNG").ToString = "" Then ' Muss gleich bleiben / parent

                            If gvTransAuft.GetDataRow(idx)("ID_ANLIEFERBESTAETIGUNG").ToString = e.Value.ToString Then
                                'Töten
                                gvTransAuft.SetRowCellValue(idx, "ID_ANLIEFERBESTAETIGUNG", DBNull.Value)
                            End If
                        Else
                            ' The row key is built the same way as the key above.
                            Dim rowGruppe As String = gvTransAuft.GetRowCellValue(idx, "GRUPPIERUNG").ToString
                            If InStr(rowGruppe, "-") Then rowGruppe = Mid(rowGruppe, 1, InStr(rowGruppe, "-"))
                            If rowGruppe = gruppieService Then
                                gvTransAuft.SetRowCellValue(idx, "ID_ANLIEFERBESTAETIGUNG", e.Value)
                            Else
                                If gvTransAuft.GetDataRow(idx)("ID_ANLIEFERBESTAETIGUNG").ToString = e.Value.ToString Then
                                    'Töten 
                                    gvTransAuft.SetRowCellValue(idx, "ID_ANLIEFERBESTAETIGUNG", DBNull.Value)
                                End If
                            End If
                        End If

                    End If
                Next
                bolload = False

            Case "ID_VERTRAG_KOPF"

                ' A new contract header makes the chosen contract quantity invalid, so it is
                ' cleared before the header's customer address is pulled in.
                gvTransAuft.SetRowCellValue(e.RowHandle, "ID_VERTRAG_MENGEN", DBNull.Value)

                OnBM_Vertrag_Changed(e.Value.ToString, True, e.RowHandle)

            Case "ID_VERTRAG_KOPF_KUNDE"

                OnBM_Vertrag_Changed(e.Value.ToString, False, e.RowHandle)

        End Select


        ' After any change except to the confirmation itself, the candidate list is queried again
        ' in VALUE_CHANGED mode. bolload is set so the writes below do not trigger the group
        ' propagation.
        If e.Column.FieldName <> "ID_ANLIEFERBESTAETIGUNG" Then
            If e.RowHandle >= 0 Then


                Me.bolload = True

                'Hier wird mit der Änderung ID_ANLIEFERBESTAETIGUNG geprüft, ob die jenigen Werte der ID as erstelle beim Laden der Grid changed

                Dim dt As DataTable = Me.ValueDataTable_Anlieferung(e.RowHandle, "VALUE_CHANGED", gvTransAuft.GetDataRow(e.RowHandle), e.Column.FieldName)

                ' If no candidate is left, the row's confirmation is cleared.
                If dt.Rows.Count = 0 Then
                    ' Wenn ZwischenTabelle nicht mehr existiert dann löschen ANLIEFERBESTAETIGUNG MUß aber mit Eigene ID GEPRÜFT WHREN
                    gvTransAuft.SetRowCellValue(e.RowHandle, "ID_ANLIEFERBESTAETIGUNG", DBNull.Value)

                Else

                    Dim Compare_OriginalValue = gvTransAuft.GetDataRow(e.RowHandle)("ID_ANLIEFERBESTAETIGUNG")
                    Dim Compare_ChangingValue = dt.Rows(0)("ID")
                    ' DBNull becomes 0 on both sides so the two can be compared. For example, a
                    ' current DBNull against a first candidate of 17 compares 0 with 17, and 17 is
                    ' written. A DBNull candidate is written back as DBNull.
                    Compare_OriginalValue = If(IsDBNull(Compare_OriginalValue), 0, Compare_OriginalValue)
                    Compare_ChangingValue = If(IsDBNull(Compare_ChangingValue), 0, Compare_ChangingValue)

                    If Compare_OriginalValue <> Compare_ChangingValue Then

                        gvTransAuft.SetRowCellValue(e.RowHandle, "ID_ANLIEFERBESTAETIGUNG", If(Compare_ChangingValue = 0, DBNull.Value, Compare_ChangingValue))


                    End If

                End If

                Me.bolload = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Copies a contract header's customer address into the row. For isWB it goes to supplier (mode
    ''' 3) or sub-supplier; otherwise it goes to customer and delivery address. Those writes then
    ''' run the matching CellValueChanged cases.
    ''' </summary>
    Private Sub OnBM_Vertrag_Changed(VertragId As String, isWB As Boolean, gridRowHandle As Integer)

        Dim dt_Data As DataTable

        Dim vertragNr As Long
        ' If parsing fails, vertragNr stays 0, so the query asks for "ID =00".
        Long.TryParse(VertragId, vertragNr)

        dt_Data = C_Data.Table("SELECT ID_ADR_KU from VERTRAG_KOPF where ID_ADR_KU IS NOT NULL AND ID =0" & vertragNr.ToString)

        If dt_Data.Rows.Count > 0 Then

            If isWB Then

                If Me.prefillAbholadresse_JALVEVIA_Typ = 3 Then
                    ' In mode 3, setting the supplier also fires the ID_ADR_LIEFERANT case, which
                    ' can prefill the pickup address.
                    gvTransAuft.SetRowCellValue(gridRowHandle, "ID_ADR_LIEFERANT", dt_Data.Rows(0)("ID_ADR_KU"))
                Else
                    gvTransAuft.SetRowCellValue(gridRowHandle, "ID_ADR_SUBLIEFERANT", dt_Data.Rows(0)("ID_ADR_KU"))
                End If

            Else
                gvTransAuft.SetRowCellValue(gridRowHandle, "ID_ADR_KUNDE", dt_Data.Rows(0)("ID_ADR_KU"))
                ' Setting the delivery address fires the ID_ADR_LIEFERUNG case, which refreshes
                ' IST_ANLIEFERUNG for the row.
                gvTransAuft.SetRowCellValue(gridRowHandle, "ID_ADR_LIEFERUNG", dt_Data.Rows(0)("ID_ADR_KU"))
            End If

        End If

        dt_Data = Nothing

    End Sub

End Class
