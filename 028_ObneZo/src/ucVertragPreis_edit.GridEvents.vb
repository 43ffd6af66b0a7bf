' Partial class logic for the price grid gvPreis of the contract price editor. In browse mode,
' moving the focused row copies that row's fields into the editor controls, stores its
' SELEKTION_NG text in selectTag and splits it into the quick-selection fields. EnableButtons
' switches between browse mode (True) and edit mode (False), and its bbiClose state decides in
' BeforeLeaveRow whether the focus may leave the row. The column header menu hides sort, group and
' layout items, and for tagged bands it adds check, uncheck, delete and change items that
' LvOpenForm dispatches by their tag prefix.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.BandedGrid.ViewInfo
Imports DevExpress.XtraBars
Imports System.ComponentModel.Design
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports LanviVo
Imports ValvaLia

Partial Public Class ucVertragPreis_edit
    Inherits ObneZo.ucBaseVertragPreis_Edit

    ''' <summary>
    ''' Widens pDtGrid with every non-ID column of pDtAbrech and fills those columns by matching ID.
    ''' For example, grid rows with IDs 5 and 7 and an abrech table holding only ID 5: row 5 gets
    ''' the abrech values and row 7 keeps DBNull in the added columns.
    ''' </summary>
    Private Sub MergeAbrechColumns(pDtGrid As DataTable, pDtAbrech As DataTable)
        'Spalten aus pDtAbrech in pDtGrid hinzufügen (falls noch nicht vorhanden)
        For Each lDc As DataColumn In pDtAbrech.Columns
            ' Columns already present keep their existing type, and ID is never added twice
            ' because it is the join key.
            If lDc.ColumnName <> "ID" AndAlso Not pDtGrid.Columns.Contains(lDc.ColumnName) Then
                pDtGrid.Columns.Add(lDc.ColumnName, lDc.DataType)
            End If
        Next

        ' ID -> DataRow aus pDtAbrech aufbauen
        Dim abrchById As New Dictionary(Of Integer, DataRow)
        ' If pDtAbrech has the same ID twice, the later row overwrites the earlier one, so the
        ' last occurrence wins.
        For Each abrRow As DataRow In pDtAbrech.Rows
            abrchById(CInt(abrRow("ID"))) = abrRow
        Next

        For Each gridRow As DataRow In pDtGrid.Rows
            Dim src As DataRow = Nothing
            ' Grid rows without an ID, such as unsaved rows, and IDs missing from pDtAbrech are
            ' skipped, so their values stay untouched.
            If Not IsDBNull(gridRow("ID")) AndAlso abrchById.TryGetValue(CInt(gridRow("ID")), src) Then
                For Each lDc As DataColumn In pDtAbrech.Columns
                    If lDc.ColumnName <> "ID" Then
                        gridRow(lDc.ColumnName) = src(lDc.ColumnName)
                    End If
                Next
            End If
        Next

    End Sub
    ''' <summary>
    ''' Reads a fixed-width day.month.year string: day from characters 1-2, month from 4-5 and year
    ''' from 7-10. Empty input, any other length, or non-numeric parts return Nothing. Out-of-range
    ''' day or month values are rolled over by DateSerial rather than rejected.
    ''' </summary>
    Private Function convToDate(ByVal Value As String) As Date?
        convToDate = Nothing
        If Value <> "" Then
            If Len(Value) = 10 Then
                Try
                    convToDate = DateSerial(CInt(Mid(Value, 7, 4)), CInt(Mid(Value, 4, 2)), CInt(Mid(Value, 1, 2)))
                Catch ex As Exception

                End Try
            End If
        End If
    End Function

    Private Sub gvPreis_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvPreis.FocusedRowChanged
        ' While btsiEdit is checked the editor controls are not refreshed, so moving through the
        ' grid does not overwrite values being edited.
        If Not btsiEdit.Checked Then
            Dim row As DataRow
            row = gvPreis.GetDataRow(gvPreis.FocusedRowHandle)

            ' A negative handle means no data row is focused (empty grid or a special row). In
            ' that case the fields are cleared instead of reading from row, which would be
            ' Nothing.
            If gvPreis.FocusedRowHandle < 0 Then
                uctBezeichnung.Value = ""
                uccSelektion.ValueChecked = False
                uchMe.ValueID = ""
                uchMe.Value = ""
                uchMe.ValueLong = ""
                uchMwst.Value = ""
                ucnPreis.Value = ""
                Me.selectTag = ""
                uccZuAbschlag.ValueChecked = False
                uccNichtDrucken.ValueChecked = False
                ucrArtikelBeschreibung.Value = ""

                JalviVia.C_Layout.ClearGroupBoxControlsValue(gcAushaltungskriterien)
            Else
                uctBezeichnung.Value = row.Item("BEZEICHNUNG").ToString
                uccSelektion.ValueChecked = False
                uchMe.ValueID = row.Item("ID_T_ME").ToString
                uchMe.Value = row.Item("T_ME_KURZ").ToString
                uchMe.ValueLong = row.Item("T_ME_LANG").ToString
                uchMwst.ValueID = row.Item("ID_T_MWST").ToString
                uchMwst.Value = row.Item("T_MWST_KURZ").ToString
                ucnPreis.Value = c_format.to_string(row.Item("PREIS"), "0.00")
                ' selectTag must be set before schnellSelektion_Get below, which parses it into
                ' the quick-selection controls.
                Me.selectTag = row.Item("SELEKTION_NG").ToString
                uccZuAbschlag.ValueChecked = CBool(row.Item("IST_ZU_ABSCHLAG"))
                uccNichtDrucken.ValueChecked = CBool(row.Item("NICHT_DRUCKEN"))

                ucnZopfMin.Value = row.Item("ZOPF_MIN").ToString
                ucnZopfMax.Value = row.Item("ZOPF_MAX").ToString
                ucnStockMax.Value = row.Item("STOCK_MAX").ToString
                ucnUbermass.Value = row.Item("UBERMASS").ToString
                uctFreitext1.Value = row.Item("FREITEXT1").ToString
                ucrArtikelBeschreibung.Value = row.Item("ARTIKEL_BESCHREIBUNG").ToString
            End If
            row = Nothing

            schnellSelektion_Get()
            ' Puts the form back into browse mode, which enables the row buttons only when the
            ' newly focused row has an ID.
            EnableButtons(True)
        End If

    End Sub

    ''' <summary>
    ''' Splits selectTag at ";", hands the parts and ten empty strings to
    ''' c_vertrag.IsQuickSelection, and copies those strings into the quick-selection controls
    ''' afterwards.
    ''' </summary>
    Private Sub schnellSelektion_Get()
        Dim tmpSelect() As String

        Dim lHolzart As String = ""
        Dim lHolzsorte As String = ""
        Dim lGkl As String = ""
        Dim lStkl As String = ""
        Dim lLaengeVon As String = ""
        Dim lLaengeBis As String = ""
        Dim lAbfuhrOrt As String = ""
        Dim lListedatumBis As String = ""
        Dim lPolterdatumBis As String = ""
        Dim lLosdatumBis As String = ""

        tmpSelect = Split(selectTag, ";")

        c_vertrag.IsQuickSelection(tmpSelect, lHolzart, lHolzsorte, lGkl, lStkl, lLaengeVon, lLaengeBis, lAbfuhrOrt, lListedatumBis, lPolterdatumBis, lLosdatumBis)

        uctHolzart.Value = lHolzart
        uctHolzsorte.Value = lHolzsorte
        uctGkl.Value = lGkl
        uctStkl.Value = lStkl
        ' The lengths are stored with "." as separator. It is swapped for the second character of
        ' zero formatted as "0.0", so with a comma culture "2.5" is shown as "2,5".
        ucnLaengeVon.Value = lLaengeVon.Replace(".", Mid(c_format.to_string(0, "0.0"), 2, 1))
        ucnLaengeBis.Value = lLaengeBis.Replace(".", Mid(c_format.to_string(0, "0.0"), 2, 1))
        uctAbfOrtName.Value = lAbfuhrOrt


        ' A value in the "from" length makes the "to" length required, and the label is bolded
        ' while a required value is still empty. The "from" requirement on the next step depends
        ' on the "to" value already set here.
        ucnLaengeBis.ValueRequired = (ucnLaengeVon.Value <> "" Or defaultBisPflicht)
        If ucnLaengeBis.ValueRequired And ucnLaengeBis.Value = "" Then
            lcLangeBis.Font = New System.Drawing.Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Bold)
        Else
            lcLangeBis.Font = New System.Drawing.Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Regular)
        End If
        ucnLaengeVon.ValueRequired = (ucnLaengeBis.Value <> "" Or defaultVonPflicht)

        ucdListendatumBis.Value = lListedatumBis
        ucdPolterdatumBis.Value = lPolterdatumBis
        ucdLosdatumBis.Value = lLosdatumBis

        ' Split of an empty tag yields one empty element, so the selection box stays unchecked
        ' unless the first segment has text.
        If UBound(tmpSelect) >= 0 Then
            uccSelektion.ValueChecked = (tmpSelect(0) <> "")
        Else
            uccSelektion.ValueChecked = False
        End If

    End Sub

    Private Sub gvPreis_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvPreis.BeforeLeaveRow
        ' Edit mode disables bbiClose, which locks the focus on the current row unless the
        ' btsiEdit toggle is checked.
        e.Allow = bbiClose.Enabled Or btsiEdit.Checked
    End Sub

    Private Sub gvPreis_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvPreis.PopupMenuShowing
        Select Case e.MenuType
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column
                Dim menu As GridViewColumnMenu
                menu = e.Menu
                For row As Integer = 0 To menu.Items.Count - 1
                    Dim tmpCommand As Object
                    tmpCommand = menu.Items(row).Tag

                    ' The Tag of each built-in menu item holds its GridStringId, and that is how
                    ' these sort, group, remove, best-fit and column-edit commands are found and
                    ' hidden.
                    If tmpCommand = GridStringId.MenuColumnSort OrElse
                            tmpCommand = GridStringId.MenuColumnSortAscending OrElse
                            tmpCommand = GridStringId.MenuColumnRemoveColumn OrElse
                            tmpCommand = GridStringId.MenuColumnSortDescending OrElse
                            tmpCommand = GridStringId.MenuColumnGroup OrElse
                            tmpCommand = GridStringId.MenuColumnGroupBox OrElse
                            tmpCommand = GridStringId.MenuColumnBestFit OrElse
                            tmpCommand = GridStringId.MenuColumnColumnEdit Then

                        menu.Items(row).Visible = False     ' Versteckt das Menüelement
                    Else
                        menu.Items(row).Visible = True
                    End If
                Next

                ' The extra items only apply to banded headers. bbiAKCheck mirrors bbiBearbeiten,
                ' so they appear only in browse mode on a row with an ID.
                If e.HitInfo.GetType.Name = "BandedGridHitInfo" Then
                    Dim lActionCheck As String
                    Dim lFunctionAttr As String = ""

                    If bbiAKCheck.Enabled Then
                        lActionCheck = ""
                        ' A click on a band header uses the band's Tag and its name from the third
                        ' character on. A click on a column looks up the band "gb" plus the field
                        ' name from the sixth character: for field "ABCDE42" that is band "gb42"
                        ' with attribute "42".
                        If e.HitInfo.Column Is Nothing Then
                            lActionCheck = CStr(CType(e.HitInfo, BandedGridHitInfo).Band?.Tag)
                            lFunctionAttr = Mid(CType(e.HitInfo, BandedGridHitInfo).Band?.Name, 3)
                        ElseIf Not IsNothing(gvPreis.Bands("gb" & Mid(e.HitInfo.Column.FieldName, 6))) Then
                            lActionCheck = gvPreis.Bands("gb" & Mid(e.HitInfo.Column.FieldName, 6)).Tag
                            lFunctionAttr = Mid(e.HitInfo.Column.FieldName, 6)
                        End If

                        If lActionCheck <> "" Then
                            ' Band Tag "0" enables only Check and "1" enables only Uncheck. Every
                            ' item's Tag is the command word plus the attribute, which LvOpenForm
                            ' later splits apart.
                            e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem(bbiAKCheck.Caption, AddressOf LvOpenForm, ImageCollection1.Images(0)) With {.Tag = "CHECK" & lFunctionAttr, .Enabled = (lActionCheck = "0")})
                            e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem(bbiAKUnCheck.Caption, AddressOf LvOpenForm, ImageCollection1.Images(1)) With {.Tag = "UNCHECK" & lFunctionAttr, .Enabled = (lActionCheck = "1")})
                            e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem(bbiAKloschen.Caption, AddressOf LvOpenForm, bbiAKloschen.ImageOptions.Image) With {.Tag = "DELETE" & lFunctionAttr})
                            e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem(bbiAKAdrandern.Caption, AddressOf LvOpenForm, bbiAKAdrandern.ImageOptions.Image) With {.Tag = "ANDER" & lFunctionAttr})
                        End If
                    End If
                End If

            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Summary
                Dim menu As GridViewFooterMenu
                menu = e.Menu
                For row As Integer = 0 To menu.Items.Count - 1
                    menu.Items(row).Visible = False     ' Versteckt das Menüelement
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Dispatches by tag prefix and uses the rest as the VERTRAG_ABRECH ID. "CHECK42", "UNCHECK42",
    ''' "DELETE42" and "ANDER42" all yield "42", because each Mid start is the prefix length plus
    ''' one. "UNCHECK" never matches the CHECK test, since its first five characters are "UNCHE".
    ''' </summary>
    Private Sub LvOpenForm(sender As Object, e As EventArgs)
        If Mid(sender.tag, 1, 5) = "CHECK" Then
            C_Data.ExecuteSQL("UPDATE VERTRAG_ABRECH SET IST_PREIS = " & 1 & " WHERE ID = " & Mid(sender.tag, 6))
            ' IST_PREIS changes only in the table, so AKDienstleistung is called afterwards.
            AKDienstleistung()
        Else
            If Mid(sender.tag, 1, 7) = "UNCHECK" Then
                C_Data.ExecuteSQL("UPDATE VERTRAG_ABRECH SET IST_PREIS = " & 0 & " WHERE ID = " & Mid(sender.tag, 8))
                AKDienstleistung()
            Else
                If Mid(sender.tag, 1, 6) = "DELETE" Then
                    AKloschen(Mid(sender.tag, 7))
                Else
                    If Mid(sender.tag, 1, 5) = "ANDER" Then
                        Call AKAdrandern(Mid(sender.tag, 6))
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub valuedata()


        ' Fills the unit lookup with units whose UNZULASSIG is null or 0 and whose HOLZ flag is 1,
        ' ordered by LDNR.
        C_Comm.uchSQL(Me.uchMe, "Select T_ME.ID, T_ME.KURZ, T_ME.LANG  FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG, 0)=0 And ISNULL(T_ME.HOLZ,0)=1 ORDER BY T_ME.LDNR")

    End Sub

    ''' <summary>
    ''' pValue True is browse mode and False is edit mode. The gcMain editors are enabled only while
    ''' editing. Save and cancel work the other way round from the row buttons.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcMain)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        Dim lId As Object = gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID")
        ' A focused row without an ID, such as no row or an unsaved one, disables every button
        ' that acts on an existing record.
        Dim bolRowHasID As Boolean = lId IsNot Nothing AndAlso Not IsDBNull(lId)
        bbiBearbeiten.Enabled = ((Not bolReadOnly) And pValue And bolRowHasID)
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = ((Not bolReadOnly) And pValue And bolRowHasID)
        bbiKopieren.Enabled = ((Not bolReadOnly) And pValue And bolRowHasID)
        bbiUp.Enabled = ((Not bolReadOnly) And pValue And bolRowHasID)
        bbiDown.Enabled = ((Not bolReadOnly) And pValue And bolRowHasID)
        btsiEdit.Enabled = ((Not bolReadOnly) And pValue And bolRowHasID)
        bbiSerienAnderung.Enabled = ((Not bolReadOnly) And pValue And bolRowHasID)

        sbSelektion.Enabled = (Not pValue Or bolRowHasID)

        With gvPreis
            If gvPreis.IsFindPanelVisible Then
                Dim lcFind() As Control
                ' The find panel's inner editor is located by control name and disabled while
                ' editing, so searching cannot move the row during an edit.
                lcFind = gvPreis.GridControl.Controls.Find("FindControlCore", True)
                If UBound(lcFind) >= 0 Then
                    lcFind(0).Enabled = pValue AndAlso Not btsiEdit.Checked
                End If
            End If
        End With
        ' These also gate the banded header menu items added in gvPreis_PopupMenuShowing.
        bbiAKhinzufügen.Enabled = bbiBearbeiten.Enabled
        bbiAKloschen.Enabled = bbiBearbeiten.Enabled
        bbiAKAdrandern.Enabled = bbiBearbeiten.Enabled
        bbiAKCheck.Enabled = bbiBearbeiten.Enabled
        bbiAKUnCheck.Enabled = bbiBearbeiten.Enabled
        bbiSelektVonMengenCopy.Enabled = bbiNeu.Enabled

        ' bbiClose also drives gvPreis_BeforeLeaveRow, so disabling it here is what pins the
        ' focused row during editing.
        bbiClose.Enabled = pValue
        bbiWeiter.Enabled = pValue
    End Sub


    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' The "New" tag marks a new record, as opposed to the "SPEICHERN" tag set for editing an
        ' existing one.
        bbiNeu.Tag = "New"

        Me.btsiEdit.Enabled = False
        EnableButtons(False)

        uctBezeichnung.Value = ""
        ucnPreis.Value = ""
        Me.selectTag = ""
        uccSelektion.ValueChecked = False
        ucrArtikelBeschreibung.Value = ""

        ' Only the fields set above and the gcAushaltungskriterien group are cleared. Unit and VAT
        ' keep the values of the last focused row.
        Call JalviVia.C_Layout.ClearGroupBoxControlsValue(gcAushaltungskriterien)

        If Not bolNew Then
            C_Focus.SetFocus(Me, uctBezeichnung)
        End If
    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' Clearing the New marker tells an editing session apart from creating a new record.
        bbiNeu.Tag = ""
        bbiSpeichern.Tag = "SPEICHERN"

        uctBezeichnung.Focus()
    End Sub

    ''' <summary>
    ''' Trims the text and removes spaces on either side of commas. For example "a ,  b" becomes "a
    ''' , b", then "a ,b" in the first loop, and "a,b" in the second. Each loop repeats because runs
    ''' of several spaces need several passes.
    ''' </summary>
    Private Function StrIns(ByVal pValue As String) As String
        pValue = Trim(pValue)
        Do While (InStr(pValue, ", ") <> 0)
            pValue = Replace(pValue, ", ", ",")
        Loop
        Do While (InStr(pValue, " ,") <> 0)
            pValue = Replace(pValue, " ,", ",")
        Loop
        StrIns = pValue
    End Function

End Class
