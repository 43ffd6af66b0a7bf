' Saves, cancels, deletes, copies and reorders the quantity lines of one contract by writing
' straight to VERTRAG_MENGEN and then reloading the grid through RefreshGrid. The order of the
' lines lives in the ORDNUNG column, which every save, delete, copy and move rewrites from grid or
' data-source positions. bbiNeu.Tag, which the run part also uses, tells save whether to insert or
' update. EnableButtons(True) has to run before RefreshGrid so that BeforeLeaveRow lets the focus
' move. Each data change calls VERTRAG_KOPF_ANDERUNG and sets bolChange, which IsChanged reports,
' and uctHa_ValueChanged tidies the uctHolzart entry as it is typed.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DorlaVex
Imports LanviVo
Imports ValvaLia
Imports ObraBex
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.DXMenu
Imports DevExpress.XtraSpellChecker
Imports DevExpress.Data.ChartRange
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraEditors.Controls

Partial Public Class ucVertragMengen_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' This runs before the required check, so the check sees whatever it produces.
        AutoGenerateBezeichnung()
        If C_Layout.RequiredCheckDX("", gcMain) Then

            ' Each filled quick-selection field adds one part of three "|"-separated fields, and
            ' the parts are joined with ";". For example, uctHolzart "FI" and uctGkl "2" give
            ' "57|8|FI;60|8|2". schnellSelektion_Get splits this format back into the fields.
            Dim strTag As String = ""
            If uctHolzart.Value <> "" Then
                strTag = strTag & IIf(strTag = "", "", ";") & "57|8|" & StrIns(uctHolzart.Value)
            End If
            If uctHolzsorte.Value <> "" Then
                strTag = strTag & IIf(strTag = "", "", ";") & "59|8|" & StrIns(uctHolzsorte.Value)
            End If
            If uctGkl.Value <> "" Then
                strTag = strTag & IIf(strTag = "", "", ";") & "60|8|" & StrIns(uctGkl.Value)
            End If
            If uctStkl.Value <> "" Then
                strTag = strTag & IIf(strTag = "", "", ";") & "62|8|" & StrIns(uctStkl.Value)
            End If
            If ucnLaengeVon.Value <> "" Then
                ' Lengths are stored with "." as the decimal separator. schnellSelektion_Get turns
                ' it back into the local separator when the line is shown.
                strTag = strTag & IIf(strTag = "", "", ";") & "64|4|" & StrIns(ucnLaengeVon.Value.Replace(",", "."))
            End If
            If ucnLaengeBis.Value <> "" Then
                strTag = strTag & IIf(strTag = "", "", ";") & "64|5|" & StrIns(ucnLaengeBis.Value.Replace(",", "."))
            End If
            If uctAbfOrtName.Value <> "" Then
                strTag = strTag & IIf(strTag = "", "", ";") & "388|8|" & StrIns(uctAbfOrtName.Value)
            End If
            ' If no quick field is filled, selectTag keeps the value it already held, such as the
            ' one loaded from the focused line.
            If strTag <> "" Then
                selectTag = strTag
            End If

            If selectTag = "" Then
                ' Bitte wählen Sie mindestens ein Selektionskriterium aus
                C_MssgBox.Meldung("FE-GL-36", ucMssgBoxTyp.OK, "", "")
                ' The selection is opened so a criterion can be chosen, and nothing is saved.
                sbSelektion.PerformClick()
                Return
            End If

            ' Prüfung auf die Zahl 0 bei Ganglänge Von
            If ucnLaengeVon.Value <> "" Then
                ' A length of zero is rejected. An empty field skips this check.
                If ucnLaengeVon.Value = 0 Then
                    ' Wert {0} muss größer als 0 sein. 
                    C_MssgBox.Meldung("FE-GL-49" & "{" & ucnLaengeVon.ValueCaption & "}", ucMssgBoxTyp.OK, "", "")
                    ucnLaengeVon.Focus()
                    Return
                End If
            End If
            ' Prüfung auf die Zahl 0 bei Ganglänge Bis
            If ucnLaengeBis.Value <> "" Then
                If ucnLaengeBis.Value = 0 Then
                    ' Wert {0} muss größer als 0 sein. 
                    C_MssgBox.Meldung("FE-GL-49" & "{" & ucnLaengeBis.ValueCaption & "}", ucMssgBoxTyp.OK, "", "")
                    ucnLaengeBis.Focus()
                    Return
                End If
            End If
            ' Skalar prüfen 
            If ucnLaengeVon.Value <> "" AndAlso ucnLaengeBis.Value <> "" Then
                ' The values are compared as numbers in the current culture. With 2,5 and 10 the
                ' order holds, even though "10" sorts before "2,5" as text.
                If CDbl(ucnLaengeBis.Value) < CDbl(ucnLaengeVon.Value) Then
                    ' {0} bis muss größer oder gleich {1} von sein 
                    C_MssgBox.Meldung("FE-GL-35" & "{" & ucnLaengeBis.ValueCaption & "}", ucMssgBoxTyp.OK, "", "")
                    ucnLaengeBis.Focus()
                    Return
                End If
            End If

            uccSelektion.ValueChecked = True

            ' Neuer ID Kopf bekommen
            Dim idVertragMengen As Integer
            ' An insert takes two steps. The procedure creates the row and returns its ID in the
            ' first cell, and the UPDATE below fills every field.
            If bbiNeu.Tag = "NEW" Then
                ' ID erzeugen in der DB (Kopfdatensatz wird "nur" angelegt hier und danach nur noch geupdatet
                ' Aufruf der SP
                Dim strSql As String = "midetor_VERTRAG_MENGEN_INS"
                Dim PArray() As SqlParameter = {
                    C_Data.ParBindInt32("pIdVertragKopf", IdVertragKopf)
                    }
                Dim DT As DataTable = C_Data.Table(strSql, PArray)
                idVertragMengen = DT.Rows(0).Item(0)
            Else
                ' On edit, the ID comes from the focused row, which BeforeLeaveRow kept fixed
                ' while editing.
                idVertragMengen = CInt(gvMengen.GetDataRow(gvMengen.FocusedRowHandle)("ID").ToString)
            End If
            ' ORDNUNG starts at 1. A new line goes after the last row, for example 4 when three
            ' rows are shown, or 1 when the only row has an empty ID. An edited line gets its
            ' data-source index plus one.
            Dim StrUpdate As String = "UPDATE VERTRAG_MENGEN SET ORDNUNG = " & (If(bbiNeu.Tag = "NEW", If(gvMengen.RowCount = 1 And gvMengen.GetDataRow(0)("ID").ToString = "", "1", gvMengen.RowCount + 1), gvMengen.GetFocusedDataSourceRowIndex + 1)) & ","
            ' Text values are quoted with single quotes doubled, MENGE gets "." as its separator,
            ' and empty lookups or an empty description become NULL.
            StrUpdate = StrUpdate & "BEZEICHNUNG = '" & Replace(uctBezeichnung.Value, "'", "''") & "',"
            StrUpdate = StrUpdate & "SELEKTION_NG  = '" & selectTag.Replace("'", "''") & "',"
            StrUpdate = StrUpdate & "MENGE = " & Replace(ucnMenge.Value, ",", ".") & ","
            StrUpdate = StrUpdate & "ID_T_ME = " & IIf(uchMe.ValueID = "", "NULL", uchMe.ValueID)
            StrUpdate = StrUpdate & ", ID_T_HABART = " & IIf(uchHabArt.ValueID = "", "NULL", uchHabArt.ValueID)
            StrUpdate = StrUpdate & ", ID_T_RELTABLE1 = " & IIf(uchReltable1.ValueID = "", "NULL", uchReltable1.ValueID)
            StrUpdate = StrUpdate & "," & "ARTIKEL_BESCHREIBUNG = " & IIf(ucrArtikelBeschreibung.Value = "", "NULL", "'" & ucrArtikelBeschreibung.Value.Replace("'", "''") & "'")
            StrUpdate = StrUpdate & " WHERE ID = " & idVertragMengen
            C_Data.ExecuteSQL(StrUpdate)

            VERTRAG_KOPF_ANDERUNG()

            ' This is cleared before RefreshGrid, which would otherwise move the focus past the
            ' last row instead of keeping it on the saved line.
            bbiNeu.Tag = ""

            'Auswahlhäkchen überprüfen
            If uccAllAus.ValueChecked Then uccAllAus.ValueChecked = False

            'Buttons enablen
            EnableButtons(True)
            ' EnableButtons(True) above re-enables bbiClose first. BeforeLeaveRow blocks focus
            ' changes while bbiClose is disabled, so without that call the saved row could not be
            ' focused.
            RefreshGrid(idVertragMengen)
            bolChange = True

            'Focus setzen
            C_Focus.SetFocus(Me, bbiNeu)
        End If

    End Sub

    ''' <summary>
    ''' Nothing is written. The fields are reloaded from the row that is still focused, which
    ''' discards the typed values.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        'Tag löschen
        bbiNeu.Tag = ""

        ' KopfDaten anzeigen
        gvMengen_FocusedRowChanged(Nothing, Nothing)

        'Auswahlhäkchen überprüfen
        If uccAllAus.ValueChecked Then uccAllAus.ValueChecked = False

        'Buttons enablen
        EnableButtons(True)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' All selected lines are deleted in one call that takes a comma list of their IDs, for
        ' example "12,15".
        Dim rowHandles = gvMengen.GetSelectedRows
        Dim IDs As String = ""
        For Each rowHandle In rowHandles
            IDs = IDs & IIf(IDs = "", "", ",") & gvMengen.GetRowCellValue(rowHandle, "ID")
        Next
        If IDs = "" Then
            ' Es ist nichts selektiert worden
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
            Return
        End If

        If c_vertrag.deleteMengen(IDs) Then
            Dim ID As Integer
            ' With more than one row, the grid removes the selected rows itself and DoEvents lets
            ' it settle its focus, whose ID is kept for refocusing. Deleting the only row leaves
            ' 0, so RefreshGrid locates nothing.
            If gvMengen.RowCount > 1 Then
                gvMengen.DeleteSelectedRows()
                Application.DoEvents()
                Dim rw As DataRow = gvMengen.GetDataRow(gvMengen.FocusedRowHandle)
                If gvMengen.FocusedRowHandle < 0 Then
                    ID = 0
                Else
                    ID = CInt(rw.Item("ID").ToString)
                End If
                rw = Nothing
            Else
                ID = 0
            End If

            WaitCursor.Show(Me)
            'Buttons enablen
            EnableButtons(True)
            RefreshGrid(ID)
            bolChange = True
            ' The lines after the first deleted one are renumbered by grid position. For example,
            ' deleting the second of five rows gives row_index 2, and after the reload the rows at
            ' positions 2 to 4 get ORDNUNG 2, 3 and 4.
            Dim row_index As Integer = rowHandles(0) + 1
            Dim row_handle_count As Integer
            ' A null ID in the first row means the reload returned no real line, and -1 makes the
            ' loop run zero times.
            If IsDBNull(gvMengen.GetRowCellValue(0, "ID")) Then
                row_handle_count = -1
            Else
                row_handle_count = gvMengen.RowCount
            End If
            For index As Integer = row_index To row_handle_count
                C_Data.ExecuteSQL("UPDATE VERTRAG_MENGEN SET ORDNUNG = " & index & " WHERE ID = " & gvMengen.GetDataRow(index - 1)("ID").ToString)
            Next
            VERTRAG_KOPF_ANDERUNG()
            ' The grid is reloaded again so it shows the new ORDNUNG values.
            RefreshGrid(ID)
            WaitCursor.Close()

        End If

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Posts system command 61728 through the form painter to the window that holds this
        ' widget's document.
        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(MyBase.ParentForm, CType(CType(MyBase.Parent, Docking2010.Views.Widget.WidgetContainer).Document, Docking2010.Views.BaseDocument).Control.Parent.Handle, 61728)
    End Sub

    Private Sub bbiUp_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiUp.ItemClick
        ' Only rows from the second data-source position onward can move up. After the swap the
        ' focused row is still the moved line, so its ID lets RefreshGrid focus it at its new
        ' place.
        If gvMengen.GetFocusedDataSourceRowIndex >= 1 Then
            If MovePositionRow(True) Then
                VERTRAG_KOPF_ANDERUNG()
                RefreshGrid(CInt(gvMengen.GetDataRow(gvMengen.FocusedRowHandle)("ID")))
                bolChange = True
            End If
        End If
    End Sub

    Private Sub bbiDown_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDown.ItemClick
        ' The last data-source row cannot move down.
        If gvMengen.GetFocusedDataSourceRowIndex <> gvMengen.RowCount - 1 Then
            If MovePositionRow(False) Then
                VERTRAG_KOPF_ANDERUNG()
                RefreshGrid(CInt(gvMengen.GetDataRow(gvMengen.FocusedRowHandle)("ID")))
                bolChange = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swaps ORDNUNG with the neighbouring row of the underlying DataTable, going by data-source
    ''' index rather than visible order. Returns False when there is no table or no neighbour, and
    ''' True once the three updates have run.
    ''' </summary>
    Private Function MovePositionRow(moveUp As Boolean) As Boolean
        Dim fromIndex As Integer = gvMengen.GetFocusedDataSourceRowIndex()
        Dim dt As DataTable = Nothing
        If TypeOf gcMengen.DataSource Is DataView Then
            dt = CType(gcMengen.DataSource, DataView).Table
        ElseIf TypeOf gcMengen.DataSource Is DataTable Then
            dt = CType(gcMengen.DataSource, DataTable)
        End If
        If dt Is Nothing Then Return False
        If moveUp = True Then
            If fromIndex < 1 Then Return False
        Else
            If fromIndex >= dt.Rows.Count - 1 Then Return False
        End If
        Dim toIndex As Integer
        If moveUp = True Then
            toIndex = fromIndex - 1
        Else
            toIndex = fromIndex + 1
        End If
        Dim dr_fromIndex As DataRow = dt.Rows(fromIndex)
        Dim dr_toIndex As DataRow = dt.Rows(toIndex)
        Dim id_fromIndex = dr_fromIndex.Item("ID")
        Dim id_toIndex = dr_toIndex.Item("ID")
        ' The moving row is cleared first, so no step leaves both rows with the same ORDNUNG. For
        ' example, moving index 2 up gives the neighbour 3 and the moved row 2.
        C_Data.ExecuteSQL("UPDATE VERTRAG_MENGEN SET ORDNUNG = NULL WHERE ID = " & id_fromIndex)
        C_Data.ExecuteSQL("UPDATE VERTRAG_MENGEN SET ORDNUNG = " & fromIndex + 1 & " WHERE ID = " & id_toIndex)
        C_Data.ExecuteSQL("UPDATE VERTRAG_MENGEN SET ORDNUNG = " & toIndex + 1 & " WHERE ID = " & id_fromIndex)
        bolChange = True
        Return bolChange
    End Function

    Private Sub bbiKopieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKopieren.ItemClick
        ' Copying needs a focused row with an ID. An empty grid or a row without an ID does
        ' nothing.
        If gvMengen.RowCount < 1 Then Return
        If gvMengen.GetRowCellValue(gvMengen.FocusedRowHandle, "ID").ToString = "" Then
            Return
        End If
        Dim id_vertrag_mengen As Integer
        Dim rowHandles = gvMengen.GetSelectedRows
        Dim IDs As String = ""
        For Each selRowHandle In rowHandles
            IDs = IDs & IIf(IDs = "", "", ",") & gvMengen.GetRowCellValue(selRowHandle, "ID")
        Next
        If IDs = "" Then
            ' Es ist nichts selektiert worden
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
            Return
        End If
        Dim strSql As String
        ' Reading the rows in ORDNUNG order keeps the copies in the same relative order as the
        ' originals.
        strSql = "SELECT * FROM VERTRAG_MENGEN WHERE ID IN (" & IDs & ") ORDER BY ORDNUNG"

        IDs = ""
        Dim DT = C_Data.Table(strSql)
        For index As Integer = 0 To DT.Rows.Count - 1
            ' ID erzeugen in der DB (Kopfdatensatz wird "nur" angelegt hier und danach nur geupdatet
            ' Aufruf der SP
            Dim pStrSql As String = "midetor_VERTRAG_MENGEN_INS"
            Dim pPArray() As SqlParameter = {
                C_Data.ParBindInt32("pIdVertragKopf", IdVertragKopf)
                }
            Dim pDT As DataTable = C_Data.Table(pStrSql, pPArray)
            id_vertrag_mengen = pDT.Rows(0).Item(0)
            ' Each copy is placed after the contract's current highest ORDNUNG, so the copies are
            ' appended one by one. MENGE is written in the invariant culture so its decimal point
            ' is "." and empty values become NULL.
            C_Data.ExecuteSQL("UPDATE VERTRAG_MENGEN SET ORDNUNG = (SELECT MAX(ORDNUNG)+1 FROM VERTRAG_MENGEN WHERE ID_VERTRAG = " & IdVertragKopf & "),BEZEICHNUNG = " &
                              IIf(DT.Rows(index)("BEZEICHNUNG").ToString = "", "NULL", " '" & Replace(DT.Rows(index)("BEZEICHNUNG").ToString, "'", "''") & "' ") & "," &
                              "SELEKTION_NG  = " & IIf(DT.Rows(index)("SELEKTION_NG").ToString = "", "NULL", " '" & Replace(DT.Rows(index)("SELEKTION_NG").ToString, "'", "''") & "' ") & "," &
                              "MENGE = " & IIf(DT.Rows(index)("MENGE").ToString = "", "NULL", Convert.ToString(DT.Rows(index)("MENGE"), System.Globalization.CultureInfo.InvariantCulture)) & "," &
                              "ID_T_ME = " & IIf(DT.Rows(index)("ID_T_ME").ToString = "", "NULL", DT.Rows(index)("ID_T_ME")) &
                              ", ID_T_RELTABLE1 = " & IIf(DT.Rows(index)("ID_T_RELTABLE1").ToString = "", "NULL", DT.Rows(index)("ID_T_RELTABLE1")) &
                              ", ID_T_HABART = " & IIf(DT.Rows(index)("ID_T_HABART").ToString = "", "NULL", DT.Rows(index)("ID_T_HABART")) &
                              ", ARTIKEL_BESCHREIBUNG = " & IIf(DT.Rows(index)("ARTIKEL_BESCHREIBUNG").ToString = "", "NULL", " '" & Replace(DT.Rows(index)("ARTIKEL_BESCHREIBUNG").ToString, "'", "''") & "' ") &
                              " WHERE ID = " & id_vertrag_mengen)
            ' The new IDs are collected so the copies can be selected again after the reload.
            IDs = IDs & IIf(IDs = "", "", ",") & id_vertrag_mengen
        Next
        DT = Nothing
        VERTRAG_KOPF_ANDERUNG()
        RefreshGrid(id_vertrag_mengen)

        ' Aufgrund des Sortierproblems beim Kopieren lade die kopieren Reihen selektiert
        Dim rowHandle As Integer
        Dim newSelected_rowHandles(IDs.Split(",").GetUpperBound(0)) As Integer
        For index As Integer = IDs.Split(",").GetLowerBound(0) To IDs.Split(",").GetUpperBound(0)
            ' Each search starts at the handle of the previous hit. The found handles are then
            ' selected in place of row 0.
            rowHandle = gvMengen.LocateByDisplayText(rowHandle, gvMengen.Columns("ID"), CInt(IDs.Split(",")(index)))
            newSelected_rowHandles(index) = rowHandle
        Next
        gvMengen.UnselectRow(0)
        For Each rowhandle In newSelected_rowHandles
            gvMengen.SelectRow(rowhandle)
        Next
        bolChange = True
    End Sub

    ''' <summary>
    ''' Normalises the comma list typed into uctHolzart. Later duplicates are dropped, ignoring case
    ''' and surrounding spaces. Each remaining entry is looked up among the permitted T_HOLZART
    ''' rows, and the value is rebuilt from the stored KURZ values joined with ", ", so unknown
    ''' entries vanish. For example, "fi, FI ,xx" becomes "FI" when only FI exists.
    ''' </summary>
    Private Sub uctHa_ValueChanged() Handles uctHolzart.ValueChanged
        If Not uctHolzart.Value = "" Then
            'Prüfung auf doppelte Einträge
            Dim StrKurz As String = ""
            Dim Kurz As String() = Split(uctHolzart.Value, ",")

            For i As Integer = 0 To UBound(Kurz) - 1
                For j As Integer = i + 1 To UBound(Kurz)
                    If Kurz(i) = "" OrElse Kurz(j) = "" Then
                        Continue For
                    End If
                    If UCase(Kurz(i).Replace("'", "''").Trim) = UCase(Kurz(j).Replace("'", "''").Trim) Then
                        Kurz(j) = ""
                    End If
                Next
            Next

            For j As Integer = 0 To UBound(Kurz)
                If Kurz(j) = "" Then
                    Continue For
                Else
                    ' The entry is matched in upper case, with quotes doubled for the SQL literal.
                    Dim dt_Holzart As DataTable = C_Data.Table("SELECT KURZ FROM T_HOLZART WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 AND UPPER(KURZ) =  '" & UCase(Kurz(j).Replace("'", "''").Trim) & "'")

                    If dt_Holzart.Rows.Count > 0 Then
                        StrKurz = StrKurz & IIf(StrKurz = "", "", ", ") & dt_Holzart.Rows(0).Item("KURZ")
                    End If
                    dt_Holzart = Nothing
                End If
            Next
            uctHolzart.Value = StrKurz
        End If
    End Sub
End Class
