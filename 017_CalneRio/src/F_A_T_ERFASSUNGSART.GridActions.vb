' Maintains the rows of T_ERFASSUNGSART through a grid that lists the rows and a set of editor
' controls that show the focused row. The grid is loaded from a stored procedure, and each focus
' change copies the focused row into the editors. Ribbon buttons move the form between browsing
' and editing; EnableButtons(False) starts an edit, and bbiNeu.Tag = "NEW" marks it as an insert.
' Save, cancel and delete clear that tag and call EnableButtons(True), and save and delete reload
' the grid focused on the affected ID. Closing the form while editing asks whether to save first.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports System.Windows.Forms
Imports LanviVo
Imports JalviVia
Imports DorlaVex.C_Data
Imports ObraBex
Imports ValvaLia
Imports DorlaVex


Partial Public Class F_A_T_ERFASSUNGSART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Rebinds the grid to fresh stored-procedure data and captions the known columns with the
    ''' matching editors' captions, so the grid and the editors share labels. Every other column is
    ''' hidden from the view and from the customization form. With pSelID = 0 the grid keeps its own
    ''' focus; otherwise the row whose ID text matches pSelID is focused and loaded into the
    ''' editors.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim Z As Integer
        gcErfassungsart.DataSource = Table("wfp_T_ERFASSUNGSART_SEL")
        With gvErfassungsart
            For Ci As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(Ci).FieldName
                    Case "ID"
                        .Columns(Ci).Caption = Me.ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(Ci).Caption = Me.ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns(Ci).Caption = Me.uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(Ci).Caption = Me.uctLang.ValueCaption
                    Case "EINZELSTAMM_CALC"
                        .Columns(Ci).Caption = Me.uccEinzelstammCalc.ValueCaption
                    Case "T_ME_KURZ"
                        .Columns(Ci).Caption = Me.uchMEStandard.ValueCaption
                    Case "TYP"
                        .Columns(Ci).Caption = Me.uchTyp.ValueCaption
                    Case "LDNR"
                        .Columns(Ci).Caption = Me.ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(Ci).Caption = Me.uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(Ci).Caption = Me.uccUnzulassig.ValueCaption
                    ' Columns such as ID_T_ME_STANDARD and T_ME_LANG fall here and are hidden, yet
                    ' FocusedRowChanged still reads them from the row, so they must remain in the
                    ' result set.
                    Case Else
                        .Columns(Ci).Visible = False
                        .Columns(Ci).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        gvErfassungsart.ClearGrouping()
        ' Builds the grid's rows now, so that LocateByDisplayText below can search them
        ' immediately after the rebind.
        gcErfassungsart.ForceInitialize()
        gvErfassungsart.OptionsSelection.EnableAppearanceFocusedCell = False
        If pSelID <> 0 Then
            ' Z is 0 here, so the search starts at the first row; when no row shows that ID text,
            ' the call returns Integer.MinValue, the grid's invalid row handle.
            Z = gvErfassungsart.LocateByDisplayText(Z, gvErfassungsart.Columns("ID"), pSelID)
            If Z <> Integer.MinValue Then
                gvErfassungsart.FocusedRowHandle = Z
                ' The handler is called directly with Nothing arguments because it ignores both;
                ' this refreshes the editors even when setting FocusedRowHandle does not raise the
                ' event, as when that row already had focus.
                gvErfassungsart_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID editor is locked after every reload; only bbiNeu unlocks it.
        Me.ucnID.ValueLock = True
    End Sub


    ''' <summary>
    ''' Copies the focused row into the editors, and clears them all when the handle is negative (no
    ''' data row). row is read before the test and is Nothing for a negative handle, so it is used
    ''' only in the Else branch. The handler always ends with EnableButtons(True), so refocusing a
    ''' row also returns the form to browse mode.
    ''' </summary>
    Private Sub gvErfassungsart_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvErfassungsart.FocusedRowChanged
        Dim row As DataRow = gvErfassungsart.GetDataRow(gvErfassungsart.FocusedRowHandle)
        If gvErfassungsart.FocusedRowHandle < 0 Then
            Me.ucnID.Value = ""
            Me.ucnNummer.Value = ""
            Me.uctKurz.Value = ""
            Me.uctLang.Value = ""
            Me.uccEinzelstammCalc.ValueChecked = False
            Me.uchMEStandard.ValueID = ""
            Me.uchMEStandard.Value = ""
            Me.uchMEStandard.ValueLong = ""
            Me.uchTyp.ValueID = ""
            Me.uchTyp.Value = ""
            Me.uchTyp.ValueLong = ""
            Me.ucnLDNR.Value = ""
            Me.uccStandart.ValueChecked = False
            Me.uccUnzulassig.ValueChecked = False

        Else
            Me.ucnID.Value = row("ID").ToString
            Me.ucnNummer.Value = row("NUMMER").ToString
            Me.uctKurz.Value = row("KURZ").ToString
            Me.uctLang.Value = row("LANG").ToString
            Me.uccEinzelstammCalc.ValueChecked = row("EINZELSTAMM_CALC")
            Me.uchMEStandard.ValueID = row("ID_T_ME_STANDARD").ToString
            Me.uchMEStandard.Value = row("T_ME_KURZ").ToString
            Me.uchMEStandard.ValueLong = row("T_ME_LANG").ToString
            ' The TYP code serves as both the ID and the short value; the long text comes from the
            ' Select below.
            Me.uchTyp.ValueID = row("TYP").ToString

            Me.uchTyp.Value = row("TYP").ToString
            ' A code not listed here keeps the ValueLong left over from the previously shown row.
            Select Case Me.uchTyp.Value
                Case "ALLGEM"
                    Me.uchTyp.ValueLong = "Algemein"
                Case "EINZEL"
                    Me.uchTyp.ValueLong = "Einzelstammverfahren"
                Case "HOEHEN"
                    Me.uchTyp.ValueLong = "Höhenvermessung"
                Case "MANTEL"
                    Me.uchTyp.ValueLong = "Mantelvermessung"
                Case "SCHICHT"
                    Me.uchTyp.ValueLong = "Schichtholz"
                Case "SUMMEN"
                    Me.uchTyp.ValueLong = "Summen"
            End Select
            Me.ucnLDNR.Value = row("LDNR").ToString
            Me.uccUnzulassig.ValueChecked = CBool(row("UNZULASSIG"))
            Me.uccStandart.ValueChecked = CBool(row("STANDART"))
        End If

        EnableButtons(True)
    End Sub


    ''' <summary>
    ''' Starts an insert by clearing the editors and proposing the next ID as MAX(ID)+1, or 1 when
    ''' the table is empty. For example, existing IDs 3 and 7 give 8. The ID editor is unlocked so
    ''' the proposal can be overridden; ucnID_ValueChanged and the save both check its uniqueness.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        Dim cmd As String = " SELECT  CASE WHEN  MAX(T_ERFASSUNGSART.ID) IS NULL THEN 1 ELSE MAX(T_ERFASSUNGSART.ID)+1 END AS NEW_ID  FROM T_ERFASSUNGSART "
        Me.ucnID.Value = Table(cmd).Rows(0).Item("NEW_ID")
        Me.ucnNummer.Value = ""
        Me.uctKurz.Value = ""
        Me.uctLang.Value = ""
        Me.uccEinzelstammCalc.ValueChecked = False
        Me.uchMEStandard.ValueID = ""
        Me.uchMEStandard.Value = ""
        Me.uchMEStandard.ValueLong = ""
        Me.uchTyp.ValueID = ""
        Me.uchTyp.Value = ""
        Me.uchTyp.ValueLong = ""
        Me.ucnLDNR.Value = ""
        Me.uccUnzulassig.ValueChecked = False
        Me.uccStandart.ValueChecked = False
        Me.ucnID.ValueLock = False
        Me.ucnID.Focus()

    End Sub

    ''' <summary>
    ''' Editing keeps the current editor values; clearing the tag sends the save down the update
    ''' path, keyed on the focused row's ID.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        Me.ucnNummer.Focus()
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: required fields in gcMain, then KURZ uniqueness, then ID
    ''' uniqueness. A failure shows a message, focuses the control and returns without calling
    ''' EnableButtons(True). FormClosing reads bbiSpeichern.Enabled after PerformClick to detect
    ''' exactly that outcome.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If LanviVo.C_Layout.RequiredCheckDX(String.Empty, gcMain) Then
            If UniqueKurz() Then
                C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Hinweis, "", "")
                Me.uctKurz.Focus()
                Exit Sub
            End If
            If UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Hinweis, "", "")
                Me.ucnID.Focus()
                Exit Sub
            End If
            Dim StrId As Integer

            If bbiNeu.Tag = "NEW" Then
                Dim cmd As String = "wfp_T_ERFASSUNGSART_INS"
                ' Checkbox states become 0/1 decimals, and an empty LDNR is passed as Nothing
                ' rather than a number.
                Dim parrm As SqlParameter() = {ParBindInt32("ID", Me.ucnID.Value),
                                             ParBindDec("NUMMER", Me.ucnNummer.ValueSize, 0, Me.ucnNummer.Value),
                                             ParBindNVarCh("KURZ", Me.uctKurz.ValueMaxLenght, Me.uctKurz.Value),
                                             ParBindNVarCh("LANG", Me.uctLang.ValueMaxLenght, Me.uctLang.Value),
                                             ParBindDec("EINZELSTAMM_CALC", 1, 0, IIf(Me.uccEinzelstammCalc.ValueChecked = True, 1, 0)),
                                             ParBindNVarCh("TYP", 10, Me.uchTyp.ValueID),
                                             ParBindDec("LDNR", 10, 0, IIf(Me.ucnLDNR.Value = "", Nothing, Me.ucnLDNR.Value)),
                                             ParBindDec("STANDART", 1, 0, IIf(Me.uccStandart.ValueChecked = True, 1, 0)),
                                             ParBindDec("UNZULASSIG", 1, 0, IIf(Me.uccUnzulassig.ValueChecked = True, 1, 0))}

                ' The insert creates the row under the entered ID, so ExecuteFormatSQL below can
                ' address it by that ID.
                Table(cmd, parrm)
                StrId = Me.ucnID.Value
            Else
                ' For an update the key comes from the focused grid row, not from the ID editor.
                StrId = gvErfassungsart.GetDataRow(gvErfassungsart.FocusedRowHandle).Item("ID").ToString
            End If

            ' On both paths, every editor's current value is written to the row whose ID is StrId.
            ' Some pairs pass the control itself and others pass its Value, exactly as listed.
            LanviVo.C_Layout.ExecuteFormatSQL("T_ERFASSUNGSART", "ID", StrId,
                             New Object(,) {
                             {"ID", Me.ucnID},
                             {"NUMMER", Me.ucnNummer},
                             {"KURZ", Me.uctKurz.Value},
                             {"LANG", Me.uctLang},
                             {"EINZELSTAMM_CALC", Me.uccEinzelstammCalc},
                             {"ID_T_ME_STANDARD", Me.uchMEStandard},
                             {"TYP", Me.uchTyp.Value},
                             {"LDNR", Me.ucnLDNR},
                             {"STANDART", Me.uccStandart},
                             {"UNZULASSIG", Me.uccUnzulassig}
                        })


            ' Keeps the STANDART flag on one row at most. For example, saving row 4 as standard
            ' while row 2 holds the flag sets row 2 back to 0.
            If Me.uccStandart.ValueChecked Then ExecuteSQL("UPDATE T_ERFASSUNGSART SET STANDART = 0 WHERE ID <> " & StrId)
            bbiNeu.Tag = ""

            EnableButtons(True)
            ' Reloads the grid and refocuses the row just saved, which also reloads the editors
            ' from the stored values.
            RefreshGrid(StrId)
        End If
    End Sub

    ''' <summary>
    ''' C_Delete.T_ERFASSUNGSART decides on and performs the deletion. Only when it returns True is
    ''' the row also removed from the bound table, which makes the grid move focus. DoEvents lets
    ''' the grid process that change before the newly focused row is read. After the reload, that
    ''' row's ID is refocused, or nothing when no row remains.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim StrId As Integer = gvErfassungsart.GetDataRow(gvErfassungsart.FocusedRowHandle).Item("ID").ToString
        If C_Delete.T_ERFASSUNGSART(StrId) = True Then
            gvErfassungsart.GetFocusedDataRow.Delete()
            Application.DoEvents()
            Dim row As DataRow = gvErfassungsart.GetDataRow(gvErfassungsart.FocusedRowHandle)
            If gvErfassungsart.FocusedRowHandle < 0 Then
                StrId = 0
            Else
                StrId = row("ID").ToString
            End If
            RefreshGrid(StrId)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discards the edit by reloading the editors from the focused row, or clearing them when no
    ''' row has focus, and relocks the ID editor.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        gvErfassungsart_FocusedRowChanged(Nothing, Nothing)
        Me.ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Focus may leave the current row only while bbiClose is enabled, which ties grid navigation
    ''' to the button state.
    ''' </summary>
    Private Sub gvErfassungsart_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvErfassungsart.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub


    ''' <summary>
    ''' Runs only while saving is possible. Yes triggers the save and keeps the form open if the
    ''' save did not complete; No runs the cancel logic; Cancel keeps the form open. The grid layout
    ''' and form position are stored only when the close goes ahead.
    ''' </summary>
    Private Sub F_A_T_ERFASSUNGSART_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled = True Then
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
        C_Position.SaveFormDX(Me, Me.gcErfassungsart)

    End Sub
    ''' <summary>
    ''' Returns True when another row already has this KURZ with the same UNZULASSIG flag, so the
    ''' same KURZ may exist once as allowed and once as not allowed. An empty KURZ or no focused row
    ''' skips the query and returns False. During an edit the focused row is excluded from the
    ''' count; for a new row every row counts. Single quotes are doubled so the value stays a SQL
    ''' string literal.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        Dim result As Boolean = False
        If Not (Me.uctKurz.Value = "" Or gvErfassungsart.FocusedRowHandle < 0) Then
            Dim where As String
            If bbiNeu.Tag = "NEW" Then
                where = ""
            Else
                where = " AND T_ERFASSUNGSART.ID <> " + gvErfassungsart.GetDataRow(gvErfassungsart.FocusedRowHandle).Item("ID").ToString
            End If
            ' The count is converted to Boolean, so any count above zero means the value is
            ' already taken.
            result = Table("SELECT COUNT(T_ERFASSUNGSART.KURZ) AS POCET " & _
                           " FROM T_ERFASSUNGSART " & _
                           " WHERE T_ERFASSUNGSART.KURZ ='" & Replace(Me.uctKurz.Value, "'", "''") & "' AND T_ERFASSUNGSART.UNZULASSIG = " & IIf(Me.uccUnzulassig.ValueChecked, 1, 0) & where).Rows(0).Item("POCET")
        End If
        Return result
    End Function


    ''' <summary>
    ''' Gives immediate feedback while typing; the save repeats the same check before writing.
    ''' </summary>
    Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Hinweis, "", "")
            Me.uctKurz.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as UniqueKurz for the ID, except the value goes into the query as a
    ''' CLng number without quotes and UNZULASSIG is ignored.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim result As Boolean = False
        If Not (Me.ucnID.Value = "" Or gvErfassungsart.FocusedRowHandle < 0) Then
            Dim where As String
            If bbiNeu.Tag = "NEW" Then
                where = ""
            Else
                where = " AND T_ERFASSUNGSART.ID <> " + gvErfassungsart.GetDataRow(gvErfassungsart.FocusedRowHandle).Item("ID").ToString
            End If
            result = Table("SELECT COUNT(T_ERFASSUNGSART.ID) AS POCET " & _
                           " FROM T_ERFASSUNGSART " &
                           " WHERE T_ERFASSUNGSART.ID =" & CLng(Me.ucnID.Value) & where).Rows(0).Item("POCET")
        End If
        Return result


    End Function


    ''' <summary>
    ''' Warns as soon as an already used ID is entered; the save blocks it again.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Hinweis, "", "")
            Me.ucnID.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A single handler serves every export button; the clicked item is passed on so c_grid.Export
    ''' can act on the chosen button.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToXLSX.ItemClick, bbiExportToXLS.ItemClick,
        bbiExportToRTF.ItemClick, bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToText.ItemClick
        c_grid.Export(Me.gcErfassungsart, Me.gvErfassungsart, e.Item)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Opens a print preview of the grid, titled with the form's caption.
        C_PrintXtra.DruckPreview(Me.gcErfassungsart, Me.Text, 1)
    End Sub
    ''' <summary>
    ''' The export group's caption button opens the export menu at the cursor.
    ''' </summary>
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(System.Windows.Forms.Control.MousePosition)
    End Sub

    ''' <summary>
    ''' A double-click acts like the edit button, but only while that button is enabled and always
    ''' visible, and only when the click lands on a data row rather than a header or empty area.
    ''' </summary>
    Private Sub gvErfassungsart_DoubleClick(sender As Object, e As EventArgs) Handles gvErfassungsart.DoubleClick
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = BarItemVisibility.Always Then

            With CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
                Dim pos As Point = .GridControl.PointToClient(MousePosition)

                If .CalcHitInfo(pos).InRow Then
                    bbiBearbeiten.PerformClick()

                End If

            End With
        End If

    End Sub

    Private Sub gvErfassungsart_RowCountChanged(sender As Object, e As EventArgs) Handles gvErfassungsart.RowCountChanged
        ' After filtering, deleting or reloading changes the row count, the editors are refreshed
        ' if a data row still has focus.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvErfassungsart_FocusedRowChanged(gvErfassungsart, Nothing)
    End Sub

End Class
