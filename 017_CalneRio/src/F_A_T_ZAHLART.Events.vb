' Maintains a table of payment types through a ribbon form that shows the rows in a grid and a set
' of editors for the focused row. RefreshGrid loads the rows, and gvZahlart_FocusedRowChanged
' copies the focused row into the editors. The New, Edit, Save and Cancel buttons move the form in
' and out of edit mode. The New button's Tag holds "NEW" while a new row is being entered, and
' save, cancel and the two duplicate checks all read it. Saving validates, writes the row, may
' clear the default flag on other rows, then reloads the grid and refocuses the saved row.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports System.Windows.Forms
Imports LanviVo
Imports JalviVia
Imports DorlaVex


Partial Public Class F_A_T_ZAHLART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Help Functions"
    ''' <summary>
    ''' Reloads the grid from the stored procedure and refocuses the row whose ID equals pSelID.
    ''' Passing 0 leaves focus wherever the grid puts it.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim intRowHandle As Integer

        'Grid füllen
        gcZahlart.DataSource = C_Data.Table("wfp_T_ZAHLART_SEL")

        'Grid aufmachen
        With gvZahlart
            ' Each known column takes its header text from the matching editor's caption, so grid
            ' and form use the same labels. Any other column the procedure returns is hidden.
            For intGridCyc As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(intGridCyc).FieldName
                    Case "ID" : .Columns.Item(intGridCyc).Caption = ucnID.ValueCaption
                    Case "NUMMER" : .Columns.Item(intGridCyc).Caption = ucnNummer.ValueCaption
                    Case "KURZ" : .Columns.Item(intGridCyc).Caption = uctKurz.ValueCaption
                    Case "LANG" : .Columns.Item(intGridCyc).Caption = uctLang.ValueCaption
                    Case "LDNR" : .Columns.Item(intGridCyc).Caption = ucnLDNR.ValueCaption
                    Case "STANDART" : .Columns.Item(intGridCyc).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns.Item(intGridCyc).Caption = uccUnzulassig.ValueCaption
                    Case "FUR_AUSGANGSRECHNUNG" : .Columns.Item(intGridCyc).Caption = uccAusRech.ValueCaption
                    Case "FUR_EINGANGSRECHNUNG" : .Columns.Item(intGridCyc).Caption = uccEinRech.ValueCaption
                    Case "IST_SEPA" : .Columns.Item(intGridCyc).Caption = uccIstSepa.ValueCaption
                    Case Else : .Columns.Item(intGridCyc).Visible = False
                End Select
            Next

            'Gruppierung aufheben
            gvZahlart.ClearGrouping()

            gcZahlart.ForceInitialize()

            gvZahlart.OptionsSelection.EnableAppearanceFocusedCell = False

            ' The Integer is tested as a Boolean, so only a nonzero ID is searched for. The search
            ' starts from row handle 0, the default value of intRowHandle.
            If pSelID Then
                intRowHandle = .LocateByDisplayText(intRowHandle, .Columns.Item("ID"), pSelID)
                ' Integer.MinValue is the result compared against for "not found". In that case
                ' focus and the editors stay unchanged.
                If intRowHandle <> Integer.MinValue Then
                    .FocusedRowHandle = intRowHandle
                    ' Called directly so the editors show the located row as soon as the grid is
                    ' rebuilt.
                    gvZahlart_FocusedRowChanged(Nothing, Nothing)
                End If
            End If
        End With

        ' The ID editor stays locked outside insert mode. Only the New button unlocks it.
        ucnID.ValueLock = True
    End Sub
#End Region


#Region "Grid Events"
    Private Sub gvZahlart_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvZahlart.FocusedRowChanged
        Dim drCurRow As DataRow
        drCurRow = gvZahlart.GetDataRow(gvZahlart.FocusedRowHandle)

        ' A negative handle means no data row is focused, for example when the grid is empty. In
        ' that case drCurRow is Nothing and is not read, and the editors are cleared instead.
        If gvZahlart.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
            uccAusRech.ValueChecked = False
            uccEinRech.ValueChecked = False
            uccIstSepa.ValueChecked = False
        Else
            ucnID.Value = drCurRow("ID").ToString()
            ucnNummer.Value = drCurRow("NUMMER").ToString()
            uctKurz.Value = drCurRow("KURZ").ToString()
            uctLang.Value = drCurRow("LANG").ToString()
            ucnLDNR.Value = drCurRow("LDNR").ToString()
            ' CBool assumes these flag columns are not DBNull for a stored row.
            uccUnzulassig.ValueChecked = CBool(drCurRow("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(drCurRow("STANDART"))
            uccAusRech.ValueChecked = CBool(drCurRow("FUR_AUSGANGSRECHNUNG"))
            uccEinRech.ValueChecked = CBool(drCurRow("FUR_EINGANGSRECHNUNG"))
            uccIstSepa.ValueChecked = CBool(drCurRow("IST_SEPA"))
        End If
        drCurRow = Nothing

        EnableButtons(True)
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim strSQLCmd As String

        ' Edit mode is entered before the editors are filled.
        EnableButtons(False)

        ' The Tag is set before the ID is assigned. The ID editor's ValueChanged check therefore
        ' runs in insert mode and does not exclude the focused row.
        bbiNeu.Tag = "NEW"

        'Neue ID übergeben  
        strSQLCmd = " SELECT CASE WHEN MAX(T_ZAHLART.ID) IS NULL THEN 1 ELSE MAX(T_ZAHLART.ID) + 1 END AS NEW_ID FROM T_ZAHLART "

        ucnID.Value = C_Data.Table(strSQLCmd).Rows(0).Item("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        uccAusRech.ValueChecked = False
        uccEinRech.ValueChecked = False
        uccIstSepa.ValueChecked = False

        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)

        bbiNeu.Tag = "" ' Tag bei bearbeiten leer, aktueller Datensatz wird für UniqueKurz ausgelassen 

        ucnNummer.Focus()
    End Sub

    ''' <summary>
    ''' Checks run in this order: required fields, duplicate Kurz, duplicate ID, then at least one
    ''' invoice direction. Any failure returns with edit mode still active. FormClosing relies on
    ''' this when it tests whether Save is still enabled after clicking it.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim intNewID As Integer

        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then

            If UniqueKurz() Then
                C_MssgBox.Meldung("FE-GL-05")
                uctKurz.Focus()
            Else

                If UniqueID() Then
                    C_MssgBox.Meldung("FE-GL-03")
                    ucnID.Focus()
                Else
                    If Not uccAusRech.ValueChecked AndAlso Not uccEinRech.ValueChecked Then
                        C_MssgBox.ucMssgBox($"Feld {uccAusRech.ValueCaption} oder Feld {uccEinRech.ValueCaption} muss ausgefüllt sein.")
                        Exit Sub
                    End If
                    ' Tag "NEW" marks insert mode. It is set by bbiNeu and cleared by
                    ' bbiBearbeiten, save and cancel, and the save and both unique checks read it.
                    If bbiNeu.Tag = "NEW" Then
                        ' Insert path. An empty LDNR is bound as Nothing, and each checkbox is
                        ' bound as the decimal text "1" or "0".
                        C_Data.Table("wfp_T_ZAHLART_INS",
                            C_Data.ParBindInt32("ID", ucnID.Value),
                            C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value),
                            C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value),
                            C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value),
                            C_Data.ParBindDec("LDNR", 10, 0, CStr(IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value))),
                            C_Data.ParBindDec("STANDART", 1, 0, CStr(IIf(uccStandart.ValueChecked, 1, 0))),
                            C_Data.ParBindDec("UNZULASSIG", 1, 0, CStr(IIf(uccUnzulassig.ValueChecked, 1, 0))),
                            C_Data.ParBindDec("FUR_AUSGANGSRECHNUNG", 1, 0, CStr(IIf(uccAusRech.ValueChecked, 1, 0))),
                            C_Data.ParBindDec("FUR_EINGANGSRECHNUNG", 1, 0, CStr(IIf(uccEinRech.ValueChecked, 1, 0))),
                            C_Data.ParBindDec("IST_SEPA", 1, 0, CStr(IIf(uccIstSepa.ValueChecked, 1, 0)))
                        )
                        intNewID = ucnID.Value
                    Else
                        ' Update path. The key is the ID of the focused grid row, which stays the
                        ' key even though the ID column is also in the list of columns written.
                        intNewID = CInt(gvZahlart.GetDataRow(gvZahlart.FocusedRowHandle).Item("ID").ToString)
                        LanviVo.C_Layout.ExecuteFormatSQL("T_ZAHLART", "ID", intNewID,
                             New Object(,) {
                                {"ID", ucnID},
                                {"NUMMER", ucnNummer},
                                {"KURZ", uctKurz.Value},
                                {"LANG", uctLang},
                                {"LDNR", ucnLDNR},
                                {"STANDART", uccStandart},
                                {"UNZULASSIG", uccUnzulassig},
                                {"FUR_AUSGANGSRECHNUNG", uccAusRech},
                                {"FUR_EINGANGSRECHNUNG", uccEinRech},
                                {"IST_SEPA", uccIstSepa}
                            }
                        )
                    End If

                    ' When the saved row is the default, the default flag is cleared on the other
                    ' rows. Only rows with the same invoice direction are affected.
                    If uccStandart.ValueChecked Then
                        Dim strViewer As String = ""

                        If Not (uccAusRech.ValueChecked And uccEinRech.ValueChecked) Then
                            If uccAusRech.ValueChecked Then
                                strViewer = " AND ISNULL(FUR_AUSGANGSRECHNUNG,0)=" & If(uccAusRech.ValueChecked, "1", "0")
                            ElseIf uccEinRech.ValueChecked Then
                                strViewer = " AND  ISNULL(FUR_EINGANGSRECHNUNG,0)= " & If(uccEinRech.ValueChecked, "1", "0")
                            End If
                        End If
                        ' The "0" prefix is joined to the ID. For ID 5 the clause reads "ID <>
                        ' 05", which SQL Server evaluates as 5.
                        C_Data.ExecuteSQL("UPDATE T_ZAHLART Set STANDART = 0 WHERE ID <> 0" & intNewID & strViewer)
                    End If
                    ' The Tag is cleared before the refresh, so the following editor refill runs
                    ' outside insert mode.
                    bbiNeu.Tag = ""
                    EnableButtons(True)
                    RefreshGrid(intNewID)
                End If
            End If
        End If
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim intNewID As Integer = CInt(gvZahlart.GetDataRow(gvZahlart.FocusedRowHandle).Item("ID").ToString)

        ' The local grid row is removed only when the delete routine returns True.
        If C_Delete.T_ZAHLART(intNewID) Then
            ' Aktuelle Datenzeile löschen
            gvZahlart.GetFocusedDataRow().Delete()
            ' Damit die Zeile weg ist
            Application.DoEvents()

            Dim drCurRow As DataRow
            drCurRow = gvZahlart.GetDataRow(gvZahlart.FocusedRowHandle)

            ' After deletion the focus falls to a neighbouring row if one exists. If none does, 0
            ' makes RefreshGrid skip reselection.
            If gvZahlart.FocusedRowHandle < 0 Then
                intNewID = 0
            Else
                intNewID = CInt(drCurRow.Item("ID").ToString)
            End If
            drCurRow = Nothing

            RefreshGrid(intNewID)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Discards the edits by refilling the editors from the focused row and relocking the ID.
        bbiNeu.Tag = ""
        gvZahlart_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub gvZahlart_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvZahlart.BeforeLeaveRow
        ' Blocks moving to another row while the Close button is disabled. Without this, the focus
        ' change would overwrite the editors through FocusedRowChanged in the middle of an edit.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_ZAHLART_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button is taken as unsaved edits. Yes tries to save and keeps the form
        ' open if validation left Save enabled. No cancels the edit. Cancel keeps the form open.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' Reached only when the form really closes. The grid layout and form position are stored.
        C_Position.SaveFormDX(Me, gcZahlart)
    End Sub
#End Region

#Region "Check Funktionen"

#Region "Kurz"
    ''' <summary>
    ''' Returns True when a duplicate exists. It is skipped, returning False, when Kurz is empty or
    ''' no row is focused, and that includes a new entry in an empty grid.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        Dim strSQLCmd As String
        UniqueKurz = False
        If Not (Me.uctKurz.Value = "" Or gvZahlart.FocusedRowHandle < 0) Then

            Dim strTestID As String

            ' Bei Bearbeiten den aktuellen Datensatz aus Test entfernen
            If bbiNeu.Tag = "NEW" Then
                strTestID = ""
            Else
                strTestID = " And T_ZAHLART.ID <> " & gvZahlart.GetDataRow(gvZahlart.FocusedRowHandle).Item("ID").ToString
            End If

            ' A duplicate means the same KURZ with the same Unzulässig and invoice-direction
            ' flags. For example, an existing "BAR" for outgoing invoices does not block a new
            ' "BAR" for incoming invoices only. Single quotes are doubled, so a'b is sent as a''b.
            strSQLCmd = "SELECT COUNT(T_ZAHLART.KURZ) As POCET FROM T_ZAHLART " &
                "WHERE T_ZAHLART.KURZ = '" & Replace(uctKurz.Value, "'", "''") & "'" &
                " AND T_ZAHLART.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) &
                " AND T_ZAHLART.FUR_AUSGANGSRECHNUNG = " & IIf(uccAusRech.ValueChecked, 1, 0) &
                " AND T_ZAHLART.FUR_EINGANGSRECHNUNG = " & IIf(uccEinRech.ValueChecked, 1, 0) & strTestID

            ' CBool turns any count above zero into True.
            Return CBool(C_Data.Table(strSQLCmd).Rows(0).Item("POCET"))

        End If
    End Function

    ''' <summary>
    ''' Runs the same check as Save while typing, and returns focus to Kurz on a duplicate.
    ''' </summary>
    Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05")
            uctKurz.Focus()
        End If
    End Sub
#End Region

#Region "ID"
    ''' <summary>
    ''' Same pattern as UniqueKurz, keyed on ID. The ID text is placed in the SQL unquoted as a
    ''' number.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False
        Dim strSQLCmd As String

        If Not (ucnID.Value = "" Or gvZahlart.FocusedRowHandle < 0) Then

            Dim strTestID As String

            ' Bei Bearbeiten den aktuellen Datensatz aus Test entfernen
            If bbiNeu.Tag = "NEW" Then
                strTestID = ""
            Else
                strTestID = " AND T_ZAHLART.ID <> " & gvZahlart.GetDataRow(gvZahlart.FocusedRowHandle).Item("ID").ToString
            End If

            strSQLCmd = "SELECT COUNT(T_ZAHLART.ID) AS POCET " &
                " FROM T_ZAHLART " &
                " WHERE T_ZAHLART.ID =" & ucnID.Value & strTestID

            Return CBool(C_Data.Table(strSQLCmd).Rows(0).Item("POCET"))
        End If

    End Function

    ''' <summary>
    ''' Also fires when the New button assigns the proposed ID. In that case the check finds no row
    ''' with that ID.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03")
            ucnID.Focus()
        End If
    End Sub
#End Region

#End Region

#Region "Unterprogramme"

#Region "Export"
    ''' <summary>
    ''' One handler serves all seven export buttons. The clicked item in e.Item selects the format.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcZahlart, gvZahlart, e.Item)
    End Sub

#Region "Print/Preview"
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcZahlart, Text, 1)
    End Sub
#End Region
#End Region

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export menu at the mouse cursor.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    ''' <summary>
    ''' A double-click acts as Edit only when that button is enabled and visible. The hit test
    ''' ignores clicks on headers or on empty grid space.
    ''' </summary>
    Private Sub gvZahlart_DoubleClick(sender As Object, e As EventArgs) Handles gvZahlart.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim pt As Point
            Dim gv As GridView = CType(sender, GridView)
            pt = gv.GridControl.PointToClient(MousePosition)
            If gv.CalcHitInfo(pt).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refills the editors whenever the row count changes and the focused handle still maps to a
    ''' data row. The sender is used late-bound here.
    ''' </summary>
    Private Sub gvZahlart_RowCountChanged(sender As Object, e As EventArgs) Handles gvZahlart.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvZahlart_FocusedRowChanged(gvZahlart, Nothing)
        End If
    End Sub

#End Region

End Class
