' Handles the toolbar buttons of an editor for a contract's rail price lines, stored as rows of
' VERTRAG_PREIS_BAHN. EnableButtons switches between browse mode (grid buttons active) and edit
' mode (input group active, only Save and Cancel). New and Edit enter edit mode, and bbiNeu.Tag =
' "New" tells Save whether to insert a row first or update the focused one. Save, Delete, Up and
' Down write to the database, call VERTRAG_KOPF_ANDERUNG, refresh the grid on a chosen ID and set
' bolChange. The position column ORDNUNG is kept as the 1-based grid position.
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports ValvaLia
Imports CalbeTra
Imports ObneZo.c_vertrag
Imports DevExpress.XtraBars.Docking2010.Views

Partial Public Class ucVertragPreisBahn_edit
    Inherits ucBaseVertragPreis_Edit

    ''' <summary>
    ''' pValue True means browse mode and False means edit mode. Buttons that act on a row need a
    ''' non-null ID in the focused row, so a placeholder row without an ID disables them, and
    ''' bolReadOnly blocks every changing action.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        ' The input group is enabled exactly when the grid buttons are not.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcMain)

        bbiNeu.Enabled = (Not bolReadOnly) And pValue
        bbiBearbeiten.Enabled = (Not bolReadOnly) And pValue And Not IsDBNull(gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID"))
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = (Not bolReadOnly And pValue And Not IsDBNull(gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID")))
        bbiKopieren.Enabled = (Not bolReadOnly) And pValue And Not IsDBNull(gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID"))
        bbiUp.Enabled = (Not bolReadOnly And pValue And Not IsDBNull(gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID")))
        bbiDown.Enabled = (Not bolReadOnly And pValue And Not IsDBNull(gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID")))
        btsiEdit.Enabled = (Not bolReadOnly And pValue And Not IsDBNull(gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID")))
        bbiSerienAnderung.Enabled = (Not bolReadOnly And pValue And Not IsDBNull(gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID")))
        bbiClose.Enabled = pValue
        bbiWeiter.Enabled = pValue
    End Sub


    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim dt As DataTable

        ' Save reads this marker to insert a new row instead of updating the focused one.
        bbiNeu.Tag = "New"
        EnableButtons(False)
        uctBezeichnung.Value = ""
        ucnPreis.Value = ""

        uchBahnhof.ValueID = ""
        uchBahnhof.Value = ""
        uchBahnhof.ValueLong = ""

        ucdDatumGultigBis.Value = ""


        ' Preselects a unit: only units that are not marked as disallowed and have TRANSP = 1,
        ' with STANDART ones first and then by LDNR, and the first row is taken.
        dt = DorlaVex.C_Data.Table("Select T_ME.ID, T_ME.KURZ, T_ME.LANG " & _
                                " FROM T_ME " & _
                                "WHERE ISNULL(T_ME.UNZULASSIG, 0)=0 And ISNULL(T_ME.TRANSP,0)=1 " & _
                                "ORDER BY T_ME.STANDART desc, T_ME.LDNR")

        'sollte immer einen Eintrag geben, da sonst konnte kein Vertrag angelegt werden
        If dt.Rows.Count > 0 Then

            uchMe.ValueID = dt.Rows(0)("ID").ToString()
            uchMe.Value = dt.Rows(0)("KURZ").ToString()
            uchMe.ValueLong = dt.Rows(0)("LANG").ToString()

        End If
        dt = Nothing

        ' Moves the km range to follow the previous one with the same width. The width gains 1
        ' when the range starts at 1. Example: 1–50 gives a width of 50, so the new range is
        ' 51–101; 51–100 gives a width of 49, so the new range is 101–150.
        If Not ucnKMVon.Value = "" And Not ucnKmBis.Value = "" Then
            Dim KmDiffernz As Decimal = c_format.to_decimal(ucnKmBis.Value) - c_format.to_decimal(ucnKMVon.Value) + If(c_format.to_decimal(ucnKMVon.Value) = 1, 1, 0)
            ucnKMVon.Value = c_format.to_decimal(ucnKmBis.Value) + 1
            ucnKmBis.Value = c_format.to_decimal(ucnKMVon.Value) + KmDiffernz
        End If

        ' Called directly so the logic tied to the km-to value also runs for the values set above.
        ucnKmBis_ValueChanged()

        ' The description field gets focus only when the control is not in its bolNew state.
        If Not bolNew Then C_Focus.SetFocus(Me, uctBezeichnung)

    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        bbiSpeichern.Tag = "SPEICHERN"
        uctBezeichnung.Focus()

    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim _ID As Integer

        ' The description is generated before the required-field check, so a generated text counts
        ' as filled in.
        AutoGenerateBezeichnung()
        If LanviVo.C_Layout.RequiredCheckDX("", Me.gcMain) Then
            ' This tag is cleared as soon as the required check passes, even if the km check below
            ' then stops the save.
            bbiSpeichern.Tag = ""

            If Not ucnKMVon.Value = "" And Not ucnKmBis.Value = "" Then
                ' A reversed range, for example 100 to 50, is rejected with the message naming the
                ' km-to field.
                If c_format.to_decimal(ucnKmBis.Value) < c_format.to_decimal(ucnKMVon.Value) Then
                    LanviVo.C_MssgBox.Meldung("FE-GL-35{" & ucnKmBis.ValueCaption & "}")
                    ucnKmBis.Focus()
                    Exit Sub
                End If
            End If

            If bbiNeu.Tag = "New" Then
                ' Inserts a row with only the contract ID and reads back its identity through
                ' OUTPUT INSERTED into a table variable. The full UPDATE below then fills in the
                ' fields for new and edited rows alike.
                _ID = DorlaVex.C_Data.Table("declare @ID_NEW table (ID int)  " &
                                         "INSERT INTO VERTRAG_PREIS_BAHN (ID_VERTRAG) OUTPUT INSERTED.ID into @ID_NEW VALUES ( " & IdVertragKopf & ") " &
                                         " SELECT ID FROM @ID_NEW ").Rows(0)(0)

            Else
                _ID = CType(gvPreis.GetDataRow(gvPreis.FocusedRowHandle)("ID").ToString, Integer)
            End If

            ' Computes ORDNUNG. For a new line it is 1 when the grid holds only a row without an
            ' ID, otherwise RowCount + 1 (3 rows give 4). For an edit it is the focused
            ' data-source index + 1. Empty inputs are written as NULL.
            DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN Set ORDNUNG = " & If(bbiNeu.Tag = "New", If(gvPreis.RowCount = 1 And gvPreis.GetDataRow(0)("ID").ToString = "", "1", gvPreis.RowCount + 1), gvPreis.GetFocusedDataSourceRowIndex() + 1) & "," &
                                    "BEZEICHNUNG = '" & Replace(uctBezeichnung.Value, "'", "''") & "'," &
                                    "ID_T_ME = " & If(uchMe.ValueID = "", "NULL", SqlId(uchMe.ValueID)) & "," &
                                    "ID_T_TRANSPORTMITTEL = " & If(uchTransportmittel.ValueID = "", "NULL", SqlId(uchTransportmittel.ValueID)) & "," &
                                    "KM_VON = " & If(ucnKMVon.Value = "", "NULL", SqlZahl(ucnKMVon.Value)) & "," &
                                    "KM_BIS = " & If(ucnKmBis.Value = "", "NULL", SqlZahl(ucnKmBis.Value)) & "," &
                                    "ID_T_BAHN_STATION = " & If(uchBahnhof.ValueID = "", "NULL", SqlId(uchBahnhof.ValueID)) & "," &
                                    "DATUM_GUELTIG_BIS = " & If(Not ucdDatumGultigBis.Value = "", c_format.TransDate_toSQL(ucdDatumGultigBis.Value), "NULL") & "," &
                                    "NICHT_DRUCKEN = " & If(uccNichtDrucken.ValueChecked, 1, 0) & "," &
                                    "PREIS = " & If(ucnPreis.Value = "", "NULL", SqlZahl(ucnPreis.Value)) &
                                    " WHERE ID = " & _ID)

            VERTRAG_KOPF_ANDERUNG()

            bbiNeu.Tag = ""
            EnableButtons(True)
            ' Refreshes the grid and refocuses the saved row by its ID.
            RefreshGrid(_ID)
            bolChange = True
            C_Focus.SetFocus(Me, bbiNeu)

        End If
    End Sub

    ''' <summary>
    ''' Formats with the invariant culture so the SQL literal always uses a dot as the decimal
    ''' separator. For example, a value that parses to 12.5 is written as 12.5 whatever the UI
    ''' culture.
    ''' </summary>
    Private Shared Function SqlZahl(ByVal pValue As String) As String
        Return CDec(c_format.to_decimal(pValue)).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Shared Function SqlId(ByVal pValue As String) As String
        ' CInt throws on text that is not a whole number.
        Return CInt(pValue).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        ' Reloading from the focused row discards the unsaved input.
        gvPreis_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim Zeile() As Integer
        Dim idList As String
        Dim _ID As Integer

        Zeile = gvPreis.GetSelectedRows
        idList = ""
        For Each i As Integer In Zeile
            ' Builds a comma-separated ID list of all selected rows, for example "7,9".
            idList = idList & (If(idList = "", "", ",") & gvPreis.GetRowCellValue(i, "ID"))

        Next
        If idList = "" Then
            LanviVo.C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        ' The grid is changed and renumbered only when the delete call returns True.
        If c_vertrag.deletePreiseBahn(idList) Then

            ' With more than one row, the selected rows are also removed from the view and the row
            ' that then has focus decides the ID to refocus. Otherwise 0 is used.
            If gvPreis.RowCount > 1 Then
                gvPreis.DeleteSelectedRows()
                Application.DoEvents()

                With gvPreis.GetDataRow(gvPreis.FocusedRowHandle)
                    If gvPreis.FocusedRowHandle < 0 Then
                        _ID = 0
                    Else
                        _ID = CType(.Item("ID").ToString, Integer)
                    End If
                End With

            Else
                _ID = 0
            End If

            EnableButtons(True)
            RefreshGrid(_ID)
            bolChange = True
            WaitCursor.Show(Me)
            ' Renumbers ORDNUNG from the first selected row's position to the end of the refreshed
            ' grid. Example: deleting the row at index 1 and leaving 4 rows sets positions 2–4 on
            ' indexes 1–3. If the first row has no ID, the upper bound is -1 and nothing runs.
            For iZiel As Integer = Zeile(0) + 1 To If(IsDBNull(gvPreis.GetRowCellValue(0, "ID")), -1, gvPreis.RowCount)
                DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN SET ORDNUNG = " & iZiel & " WHERE ID = " & gvPreis.GetDataRow(iZiel - 1)("ID").ToString)
            Next

            VERTRAG_KOPF_ANDERUNG()

            RefreshGrid(_ID)
            WaitCursor.Close()
        End If

    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Posts a system command to the parent form for the window that hosts this widget's
        ' docking document.
        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me.ParentForm, CType(CType(Me.Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document, BaseDocument).Control.Parent.Handle, 61728)
    End Sub

    Private Sub bbiUp_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiUp.ItemClick
        If gvPreis.GetFocusedDataSourceRowIndex() >= 1 Then
            ' The 0-based index of the focused row equals its 1-based position after moving up one
            ' place.
            Dim AltID As String = gvPreis.GetFocusedDataSourceRowIndex()

            ' The moving row's ORDNUNG is set to NULL first, so the two rows never carry the same
            ' position at once. Example: index 2 (position 3) gives the row above position 3 and
            ' this row position 2.
            DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN SET ORDNUNG = NULL WHERE ID = " & gvPreis.GetDataRow(gvPreis.FocusedRowHandle).Item("ID"))
            DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN SET ORDNUNG = " & gvPreis.GetFocusedDataSourceRowIndex() + 1 & " WHERE ID = " & gvPreis.GetDataRow(gvPreis.GetRowHandle(gvPreis.GetFocusedDataSourceRowIndex() - 1)).Item("ID"))
            DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN SET ORDNUNG = " & AltID & " WHERE ID = " & gvPreis.GetDataRow(gvPreis.FocusedRowHandle).Item("ID"))

            VERTRAG_KOPF_ANDERUNG()

            RefreshGrid(gvPreis.GetDataRow(gvPreis.FocusedRowHandle).Item("ID"))
            bolChange = True

        End If

    End Sub

    Private Sub bbiDown_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiDown.ItemClick
        If gvPreis.FocusedRowHandle >= 0 Then

            ' The last row cannot move down.
            If Not gvPreis.GetFocusedDataSourceRowIndex() = gvPreis.RowCount - 1 Then

                ' After moving down, the row's new 1-based position is its index + 2. Example:
                ' index 0 gives the row below position 1 and this row position 2.
                Dim AltID As String = gvPreis.GetFocusedDataSourceRowIndex() + 2

                DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN SET ORDNUNG = NULL WHERE ID = " & gvPreis.GetDataRow(gvPreis.FocusedRowHandle).Item("ID"))
                DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN SET ORDNUNG = " & gvPreis.GetFocusedDataSourceRowIndex() + 1 & " WHERE ID = " & gvPreis.GetDataRow(gvPreis.GetRowHandle(gvPreis.GetFocusedDataSourceRowIndex() + 1)).Item("ID"))
                DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN SET ORDNUNG = " & AltID & " WHERE ID = " & gvPreis.GetDataRow(gvPreis.FocusedRowHandle).Item("ID"))

                VERTRAG_KOPF_ANDERUNG()

                RefreshGrid(gvPreis.GetDataRow(gvPreis.FocusedRowHandle).Item("ID"))
                bolChange = True

            End If
        End If

    End Sub

End Class
