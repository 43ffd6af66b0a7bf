' Manages the T_BEITRAGTYP records on one ribbon form, with a grid listing the rows and a set of
' editor controls showing and editing the focused one. RefreshGrid loads the data, labels the
' columns from the editors' captions and refocuses a chosen ID, and each change of focused row
' copies that row into the editors. New and Edit start an editing state, and bbiNeu.Tag = "NEW"
' tells Save, UniqueNummer and UniqueID whether an insert or an update is under way. Save checks
' the input, writes the row, then reloads the grid on the saved ID, while Cancel, Delete and
' closing the form end or guard that editing state.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex

Partial Public Class F_A_T_BEITRAGTYP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "MailMerge"

#End Region

#Region "Refresh Grid"

    ''' <summary>
    ''' Reloads the grid from midetor_T_BEITRAGTYP_SEL and, when pSelID is not 0, moves the focus
    ''' back to the row whose ID column shows that value.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim intID As Integer
        gcBeitragtyp.DataSource = C_Data.Table("midetor_T_BEITRAGTYP_SEL")

        With gvBeitragtyp
            ' Only the seven known fields stay visible, each captioned with the ValueCaption of
            ' its editor, so grid and editors share labels; any other column the query returns is
            ' hidden.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctLang.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        gvBeitragtyp.ClearGrouping()
        gcBeitragtyp.ForceInitialize()

        gvBeitragtyp.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            ' intID is still 0 here, so the search starts at row handle 0, and Integer.MinValue is
            ' the invalid row handle returned when no row shows pSelID.
            intID = gvBeitragtyp.LocateByDisplayText(intID, gvBeitragtyp.Columns("ID"), pSelID)
            If intID <> Integer.MinValue Then
                gvBeitragtyp.FocusedRowHandle = intID
                ' The handler is called directly with Nothing arguments; it reads only the view's
                ' focused row, so the editors get the located row's values.
                gvBeitragtyp_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' The ID editor stays locked outside new-record mode, and only bbiNeu unlocks it.
        ucnID.ValueLock = True
    End Sub

#End Region

#Region "Navigation"

    Private Sub gvBeitragtyp_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvBeitragtyp.FocusedRowChanged
        Dim r As DataRow = gvBeitragtyp.GetDataRow((gvBeitragtyp.FocusedRowHandle))
        ' A negative handle means no data row is focused, for example an empty grid, so the
        ' editors are cleared instead of read from r.
        If gvBeitragtyp.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccUnzulassig.ValueChecked = False
            uccStandart.ValueChecked = False
        Else
            ucnID.Value = r("ID").ToString
            ucnNummer.Value = r("NUMMER").ToString
            uctKurz.Value = r("KURZ").ToString
            uctLang.Value = r("LANG").ToString
            ucnLDNR.Value = r("LDNR").ToString
            uccUnzulassig.ValueChecked = CBool(r("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(r("STANDART"))
        End If

        ' Each focus change calls EnableButtons(True), the same state that Save and Cancel return
        ' to.
        EnableButtons(True)
    End Sub

#End Region

#Region "Add New"

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        ' The "NEW" tag is what later makes Save insert and makes the uniqueness checks skip
        ' excluding the current row.
        bbiNeu.Tag = "NEW"

        ' Suggests the next ID as the highest existing one plus one, for example IDs 1, 2 and 7
        ' give 8, and 1 when the table is empty and MAX returns NULL.
        Dim SQL As String = " SELECT " _
                                & " CASE" _
                                    & " WHEN  MAX(T_BEITRAGTYP.ID) IS NULL THEN 1" _
                                    & " ELSE MAX(T_BEITRAGTYP.ID)+1" _
                                & " END AS NEW_ID " _
                                & " FROM T_BEITRAGTYP "

        ucnID.Value = C_Data.Table(SQL).Rows(0)("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ' Unlocked so the suggested ID can be overwritten before saving.
        ucnID.ValueLock = False

        ucnID.Focus()
    End Sub

#End Region

#Region "Edit"

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' Clearing the tag makes Save take the update branch for the focused row.
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub

#End Region

#Region "Save"

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Required fields are checked first, then a duplicate NUMMER, then a duplicate ID; each
        ' failure leaves the form in edit mode so the user can correct it.
        If LanviVo.C_Layout.RequiredCheckDX("", gcBeitragsTyp) = False Then Exit Sub
        If UniqueNummer() = True Then
            C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.OK, "", "")
            ucnNummer.Focus()
            Exit Sub
        End If
        If UniqueID() = True Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.OK, "", "")
            ucnID.Focus()
            Exit Sub
        End If

        Dim _ID As Integer

        If bbiNeu.Tag = "NEW" Then
            Dim SQL As String = "midetor_T_BEITRAGTYP_INS"
            ' An empty LDNR is sent as Nothing instead of an empty string, and both check boxes
            ' are sent as decimal 1 or 0.
            Dim pars() As SqlParameter =
                                 {
                                     C_Data.ParBindInt32("ID", ucnID.Value) _
                                   , C_Data.ParBindDec("NUMMER", 5, 0, ucnNummer.Value) _
                                   , C_Data.ParBindNVarCh("KURZ", 5, uctKurz.Value) _
                                   , C_Data.ParBindNVarCh("LANG", 50, uctLang.Value) _
                                   , C_Data.ParBindDec("LDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)) _
                                   , C_Data.ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked = True, 1, 0)) _
                                   , C_Data.ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked = True, 1, 0))
                                 }
            C_Data.Table(SQL, pars)
            _ID = ucnID.Value
        Else
            ' The key comes from the focused grid row, not from the editor, so the update targets
            ' the row that was being edited.
            _ID = gvBeitragtyp.GetDataRow(gvBeitragtyp.FocusedRowHandle)("ID").ToString

            ' Each column name is paired with the editor whose value is written to it, for the row
            ' where ID equals _ID.
            LanviVo.C_Layout.ExecuteFormatSQL("T_BEITRAGTYP", "ID", _ID,
                                    {{"ID", ucnID} _
                                   , {"NUMMER", ucnNummer} _
                                   , {"KURZ", uctKurz} _
                                   , {"LANG", uctLang} _
                                   , {"LDNR", ucnLDNR} _
                                   , {"STANDART", uccStandart} _
                                   , {"UNZULASSIG", uccUnzulassig}
                                    })
        End If

        ' _pokud jde o standardní typ, tak je třeba všechny ostatní nastavit jako nestandartní
        If uccStandart.ValueChecked = True Then
            ' This runs after the row is inserted or updated, so the row saved here keeps
            ' STANDART = 1 and every other row gets 0.
            C_Data.ExecuteSQL("UPDATE T_BEITRAGTYP SET STANDART = 0 WHERE ID <> " & _ID)
        End If

        EnableButtons(True)
        ' Reloading with _ID puts the focus back on the row just saved.
        RefreshGrid(_ID)
    End Sub

#End Region

#Region "Delete"

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The row's ID is read before the row is removed, because the delete call needs it.
        Dim _ID As Integer = gvBeitragtyp.GetDataRow(gvBeitragtyp.FocusedRowHandle)("ID").ToString
        If C_Delete.T_BEITRAGTYP(_ID) = True Then
            gvBeitragtyp.GetFocusedDataRow.Delete()
            ' Lets the grid move its focus off the deleted row before the new focused row is read
            ' below.
            Application.DoEvents()
            With gvBeitragtyp.GetDataRow((gvBeitragtyp.FocusedRowHandle))
                If gvBeitragtyp.FocusedRowHandle < 0 Then
                    ' 0 makes RefreshGrid skip refocusing when no row is left to focus.
                    _ID = 0
                Else
                    _ID = .Item("ID").ToString
                End If
            End With
            RefreshGrid(_ID)
            EnableButtons(True)
        End If
    End Sub

#End Region

#Region "Close Form"

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

#End Region

#Region "Cancel"

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Refills the editors from the focused row, dropping any typed changes, and locks the ID
        ' again in case New had unlocked it.
        gvBeitragtyp_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

#End Region

    Private Sub gvBeitragtyp_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvBeitragtyp.BeforeLeaveRow
        ' The focus may only move to another row while bbiClose is enabled.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_BEITRAGTYP_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button is taken as an edit in progress, so the user is asked whether to
        ' save, discard or stay.
        If bbiSpeichern.Enabled = True Then
            Dim AntW As MsgBoxResult = C_MsgboxMeldung.Show("SI-GL-22")
            Select Case AntW
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If the save stopped at a check, the button is still enabled and the form
                    ' stays open.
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
        ' Runs on every close that is not cancelled, after any save or discard.
        C_Position.SaveFormDX(Me, gcBeitragtyp)
    End Sub

    Private Sub F_A_T_BEITRAGTYP_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

#Region "Unique Nummer"

    ''' <summary>
    ''' Returns True when another row already has the same NUMMER with the same UNZULASSIG flag, so
    ''' one number can exist once among allowed and once among UNZULASSIG rows.
    ''' </summary>
    Private Function UniqueNummer() As Boolean
        UniqueNummer = False
        ' With no number or no focused row the check returns False without querying.
        If ucnNummer.Value = "" Or gvBeitragtyp.FocusedRowHandle < 0 Then Exit Function
        Dim strUnique As String
        If bbiNeu.Tag = "NEW" Then
            strUnique = ""
        Else
            strUnique = " AND T_BEITRAGTYP.ID <> " & gvBeitragtyp.GetDataRow(gvBeitragtyp.FocusedRowHandle)("ID").ToString
        End If
        ' The count becomes the Boolean result: 0 gives False, any other count gives True; in edit
        ' mode the row being edited is left out so it cannot match itself.
        UniqueNummer = C_Data.Table("SELECT COUNT(T_BEITRAGTYP.NUMMER) AS POCET " _
                            & " FROM T_BEITRAGTYP " _
                            & " WHERE T_BEITRAGTYP.NUMMER =" & Val(ucnNummer.Value) _
                            & " AND T_BEITRAGTYP.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked = True, 1, 0) _
                            & strUnique).Rows(0)("POCET")
    End Function

    Private Sub ucnBeitragTypNummer_ValueChanged() Handles ucnNummer.ValueChanged
        ' Warns as soon as the number changes; Save repeats the same check before writing.
        If UniqueNummer() = True Then
            C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.OK, "", "")
            ucnNummer.Focus()
        End If
    End Sub

#End Region

#Region "Unique ID"

    ''' <summary>
    ''' Returns True when the ID in the editor already belongs to a different row, following the
    ''' same empty-input and edit-mode rules as UniqueNummer.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False
        If ucnID.Value = "" Or gvBeitragtyp.FocusedRowHandle < 0 Then Exit Function
        Dim strUnique As String
        If bbiNeu.Tag = "NEW" Then
            strUnique = ""
        Else
            strUnique = " AND T_BEITRAGTYP.ID <> " & gvBeitragtyp.GetDataRow(gvBeitragtyp.FocusedRowHandle)("ID").ToString
        End If
        UniqueID = C_Data.Table("SELECT COUNT(T_BEITRAGTYP.ID) AS POCET " _
                            & " FROM T_BEITRAGTYP " _
                            & " WHERE T_BEITRAGTYP.ID =" & Val(ucnID.Value) _
                            & strUnique).Rows(0)("POCET")
    End Function

    Private Sub ucnBeitragTypID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() = True Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.OK, "", "")
            ucnID.Focus()
        End If
    End Sub

#End Region

#Region "Export"

    ''' <summary>
    ''' One handler serves all seven export buttons and passes the clicked item on with the grid and
    ''' its view.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcBeitragtyp, gvBeitragtyp, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The form's caption is passed with the grid.
        C_PrintXtra.DruckPreview(gcBeitragtyp, Text, 1)
    End Sub

    '---Popup Menu --> ShowPopup ergänzen
    Private Sub rpgExport_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export menu at the current mouse position.
        pmExport.ShowPopup(MousePosition)
    End Sub

#End Region


    Private Sub gvBeitragtyp_DoubleClick(sender As Object, e As EventArgs) Handles gvBeitragtyp.DoubleClick
        ' Double-clicking acts like Edit only while that button is enabled and visible.
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim g As GridView = sender
            Dim p As Point = g.GridControl.PointToClient(MousePosition)
            ' The hit test keeps clicks on headers or empty space from starting an edit.
            If g.CalcHitInfo(p).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvBeitragtyp_RowCountChanged(sender As Object, e As EventArgs) Handles gvBeitragtyp.RowCountChanged
        ' When the row count changes and a data row is focused, the editors are refilled so they
        ' match that row.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvBeitragtyp_FocusedRowChanged(gvBeitragtyp, Nothing)
        End If

    End Sub
End Class
