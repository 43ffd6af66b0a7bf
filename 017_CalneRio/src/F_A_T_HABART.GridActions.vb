' Maintains rows of the T_HABART table through a DevExpress grid and a panel of edit controls on a
' ribbon form. RefreshGrid loads the rows, labels the visible columns and refocuses a chosen ID,
' and every focus change copies the focused row into the edit controls. The New, Edit, Save,
' Cancel and Delete handlers share bbiNeu.Tag as a mode flag: "NEW" makes the next save an insert,
' and an empty tag makes it an update of the focused row. EnableButtons switches between browsing
' and editing, and the enabled state of bbiClose and bbiSpeichern is what row leaving and form
' closing test.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex

Partial Public Class F_A_T_HABART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Grid"
    ''' <summary>
    ''' RefreshGrid()
    ''' </summary>
    '''     H-GBA-DP-001 - Data provising (4-Nachlaufperiode)
    '''     H-GBA-DP-004 - Audit trail of each  created or updated data set  exist(4-Nachlaufperiode)
    '''     H-GBA-CS-001 - Bezüge zwischen den Tabellen erstellen(3-System)
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim rowHandel As Integer
        ' Each refresh rebinds the grid to a fresh result of wfp_T_HABART_SEL and then reapplies
        ' captions and visibility to its columns.
        gcHabart.DataSource = C_Data.Table("wfp_T_HABART_SEL")
        With gvHabart
            For i = 0 To .Columns.Count - 1
                ' Captions come from the matching edit control's ValueCaption, so the grid and the
                ' edit panel show the same label. Any field not listed here is hidden. DATENIMPORT
                ' is the only column whose visibility is forced on.
                Select Case .Columns(i).FieldName
                    Case "ID" : .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER" : .Columns(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ" : .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG" : .Columns(i).Caption = uctLang.ValueCaption
                    Case "LDNR" : .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART" : .Columns(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case "DATENIMPORT" : .Columns(i).Caption = uccDatenimport.ValueCaption : .Columns(i).Visible = True
                    Case Else : .Columns(i).Visible = False
                End Select
            Next
        End With
        gvHabart.ClearGrouping()
        gcHabart.ForceInitialize()
        gvHabart.OptionsSelection.EnableAppearanceFocusedCell = False
        ' A pSelID of 0 skips reselection. Otherwise the row whose displayed ID matches is
        ' focused, and Integer.MinValue means no row matched. The focus handler is then called
        ' directly, so the edit controls are refilled even when the focused handle did not change.
        If pSelID <> 0 Then
            rowHandel = gvHabart.LocateByDisplayText(rowHandel, gvHabart.Columns("ID"), pSelID)
            If Not rowHandel = Integer.MinValue Then
                gvHabart.FocusedRowHandle = rowHandel
                gvHabart_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID control is locked after every refresh; only the New handler unlocks it.
        ucnID.ValueLock = True
    End Sub
    Private Sub gvHabart_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvHabart.FocusedRowChanged
        ' A negative handle means no data row is focused, as in an empty grid, and all edit
        ' controls are cleared. Neither argument is read, which is why other handlers call this
        ' with Nothing.
        Dim rowActual As System.Data.DataRow = gvHabart.GetDataRow(gvHabart.FocusedRowHandle)
        If gvHabart.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
            uccDatenimport.ValueChecked = False
        Else
            ucnID.Value = rowActual("ID").ToString
            ucnNummer.Value = rowActual("NUMMER").ToString
            uctKurz.Value = rowActual("KURZ").ToString
            uctLang.Value = rowActual("LANG").ToString
            ucnLDNR.Value = rowActual("LDNR").ToString
            ' The checkbox states are assigned directly from the row values, so a stored 1 becomes
            ' checked and a 0 unchecked.
            uccUnzulassig.ValueChecked = rowActual("UNZULASSIG")
            uccStandart.ValueChecked = rowActual("STANDART")
            uccDatenimport.ValueChecked = rowActual("DATENIMPORT")
        End If
        rowActual = Nothing
        ' Every row change leaves the form in browse state.
        EnableButtons(True)
    End Sub
#End Region

#Region "Neu"
    ''' <summary>
    ''' Neu
    ''' </summary>
    '''     H-GBA-DP-003 Data verification at the Backend(4-Nachlaufperiode)
    '''     H-GBA-CS-002a - Constraints mit notwendiger Parametereingabe ( required) im FE gewährleisten (3-System)
    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim SQL As String
        ' This enters insert mode: the buttons go to edit state, the tag marks "NEW", and the
        ' controls are cleared apart from a proposed ID.
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        ' The proposed ID is the highest ID plus one, for example 42 when the highest is 41. An
        ' empty table gives 1.
        SQL = " SELECT " & _
              " CASE WHEN  MAX(T_HABART.ID) IS NULL THEN 1 ELSE MAX(T_HABART.ID)+1 END AS NEW_ID  " & _
              "FROM T_HABART "
        ucnID.Value = C_Data.Table(SQL).Rows(0)("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        uccDatenimport.ValueChecked = False

        ' The ID stays editable so the user can overwrite it. ucnID_ValueChanged warns right away
        ' if the typed ID is already in use.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub
#End Region
#Region "Bearbeiten"
    ''' <summary>
    ''' Bearbeiten
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' Clearing the tag makes Save update the focused row. The ID stays locked, so the key
        ' cannot change.
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub
#End Region
#Region "Speichern"
    ''' <summary>
    ''' Speichern
    ''' </summary>
    '''     H-GBA-BI-007 - DB-Operationen nur über Prozeduren (3-System)
    '''     H-GBA-DP-002 - Data verification on SQL level by procedure(4-Nachlaufperiode)
    '''     H-GBA-DL-001 - Insert operation(4-Nachlaufperiode)
    '''     H-GBA-DL-002a - Update mit Historisierung - Anwendung für Tabellen mit größere Anforderungen an Update-Transparenz und -Nachvollziehbarkeit (3-System)
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim ID As Integer   'ID zur Grid aktualisierung
        ' Nothing is written unless the required-field check on gcMain passes. Each uniqueness
        ' check then aborts the save with focus on the conflicting control, which leaves Save
        ' enabled.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            If UniqueKurz() Then
                C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Critical, "", "")
                uctKurz.Focus()
                Exit Sub
            End If
            If UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
                ucnID.Focus()
                Exit Sub
            End If
            If bbiNeu.Tag = "NEW" Then
                ' An insert goes through wfp_T_HABART_INS. An empty LDNR is sent as Nothing, and
                ' the checkboxes are sent as decimal 1 or 0.
                C_Data.Table("wfp_T_HABART_INS", _
                             C_Data.ParBindInt32("ID", ucnID.Value), _
                             C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value), _
                             C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value), _
                             C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value), _
                             C_Data.ParBindDec("LDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)), _
                             C_Data.ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked, 1, 0)), _
                             C_Data.ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked, 1, 0)))

                ID = ucnID.Value
            Else
                ' In update mode the key comes from the focused row. Row leaving is blocked
                ' outside browse state, so this is still the row that was being edited.
                ID = gvHabart.GetDataRow(gvHabart.FocusedRowHandle)("ID").ToString
            End If
            'Uptade
            LanviVo.C_Layout.ExecuteFormatSQL("T_HABART", "ID", ID, _
                                      {{"ID", ucnID},
                                      {"NUMMER", ucnNummer},
                                      {"KURZ", uctKurz.Value},
                                      {"LANG", uctLang},
                                      {"LDNR", ucnLDNR},
                                      {"STANDART", uccStandart},
                                      {"UNZULASSIG", uccUnzulassig},
                                      {"DATENIMPORT", uccDatenimport}
                                      })

            ' At most one row keeps STANDART set. Saving ID 7 as standard runs "UPDATE T_HABART
            ' SET STANDART = 0 WHERE ID <> 7".
            If uccStandart.ValueChecked Then
                C_Data.ExecuteSQL("UPDATE T_HABART SET STANDART = 0 WHERE ID <> " & ID)
            End If
            ' The buttons return to browse state before the reload, then RefreshGrid refocuses the
            ' saved row.
            EnableButtons(True)
            bbiNeu.Tag = ""
            RefreshGrid(ID)
        End If
    End Sub
#End Region
#Region "Löschen"
    ''' <summary>
    ''' DeleteRecord
    ''' </summary>
    '''     H-GBA-BI-007 - DB-Operationen nur über Prozeduren (3-System)
    '''     H-GBA-CS-003a - Delete mit Restriktion auf Verwendung implementieren (DB-Dependance-Check) (3-System)
    '''     H-GBA-DL-004:Gravierende oder irreversible Aktionen im GUI absichern  ( 4-Nachlaufperiode)
    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim ID As Integer
        ID = gvHabart.GetDataRow(gvHabart.FocusedRowHandle)("ID").ToString
        ' The focused row is removed from the grid only when C_Delete.T_HABART returns True.
        If C_Delete.T_HABART(ID) Then
            gvHabart.GetFocusedDataRow.Delete()
            ' DoEvents lets the grid process the removal first. The ID of the row that then has
            ' focus, or 0 when none does, is used to refocus after the reload.
            Application.DoEvents()
            Dim rowActual As System.Data.DataRow = gvHabart.GetDataRow(gvHabart.FocusedRowHandle)
            If gvHabart.FocusedRowHandle < 0 Then
                ID = 0
            Else
                ID = rowActual("ID").ToString
            End If
            rowActual = Nothing
            RefreshGrid(ID)
            EnableButtons(True)
        End If
    End Sub
#End Region
#Region "Close"
    ''' <summary>
    ''' Close
    ''' </summary>
    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Close raises FormClosing, which deals with any unsaved edits.
        Close()
    End Sub
#End Region
#Region "Abbrechen"
    ''' <summary>
    ''' Abbrechen
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Edits are discarded by leaving insert mode and reloading the controls from the focused
        ' row. The ID is then relocked and the form returns to browse state.
        bbiNeu.Tag = ""
        gvHabart_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub
#End Region
#Region "Form"
    Private Sub gvHabart_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvHabart.BeforeLeaveRow
        ' Leaving the focused row is allowed only while bbiClose is enabled. This keeps the row
        ' that an update will target fixed while the form is not browsing.
        e.Allow = bbiClose.Enabled

    End Sub

    Private Sub F_A_T_HABART_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button marks pending edits. After Yes, a Save button that is still
        ' enabled means the save aborted, so closing is cancelled. No discards the edits through
        ' the Cancel handler.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case Windows.Forms.DialogResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case Windows.Forms.DialogResult.No
                    bbiAbbrechen.PerformClick()
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The grid layout is saved only when the close actually goes ahead.
        C_Position.SaveFormDX(Me, {gcHabart})
    End Sub
#End Region
#Region "Unique Kurz"
    ''' <summary>
    ''' Returns True when another row already has the same KURZ together with the same UNZULASSIG
    ''' value. The count converts to Boolean, so any count above 0 means a clash. In update mode the
    ''' focused row is excluded. The check is skipped when KURZ is empty or no row is focused.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        Dim SQL As String
        Dim Filter As String
        UniqueKurz = False
        If Not (uctKurz.Value = "" Or gvHabart.FocusedRowHandle < 0) Then     'F_A_T_HABART
            If bbiNeu.Tag = "NEW" Then
                Filter = ""
            Else
                Filter = " AND T_HABART.ID <> " & gvHabart.GetDataRow(gvHabart.FocusedRowHandle)("ID").ToString
            End If
            SQL = "SELECT COUNT(T_HABART.KURZ) AS POCET " & _
                  " FROM T_HABART " & _
                  " WHERE T_HABART.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "' AND T_HABART.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) & Filter
            UniqueKurz = C_Data.Table(SQL).Rows(0)("POCET")
        End If
    End Function
    Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged
        ' The check runs on every value change so a clash is reported while typing. Save repeats
        ' it.
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Critical, "", "")
            uctKurz.Focus()
        End If
    End Sub
#End Region
#Region "Unique ID"
    ''' <summary>
    ''' Returns True when another row already uses the entered ID, with the same skip rules as
    ''' UniqueKurz. In update mode the focused row is excluded.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim SQL As String
        Dim Filter As String
        UniqueID = False
        If Not (ucnID.Value = "" Or gvHabart.FocusedRowHandle < 0) Then     'F_A_T_HABART
            If bbiNeu.Tag = "NEW" Then  'insert
                Filter = ""
            Else                        'update
                Filter = " AND T_HABART.ID <> " & gvHabart.GetDataRow(gvHabart.FocusedRowHandle)("ID").ToString
            End If
            SQL = "SELECT COUNT(T_HABART.ID) AS POCET " & _
                  " FROM T_HABART " & _
                  " WHERE T_HABART.ID =" & CLng(ucnID.Value) & Filter
            UniqueID = C_Data.Table(SQL).Rows(0)("POCET")
        End If
    End Function
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        ' This warns as soon as an unlocked ID collides with an existing row.
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
        End If
    End Sub
#End Region
#Region "Export"
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick,
                                                                                              bbiExportToMHT.ItemClick,
                                                                                              bbiExportToPDF.ItemClick,
                                                                                              bbiExportToRTF.ItemClick,
                                                                                              bbiExportToText.ItemClick,
                                                                                              bbiExportToXLS.ItemClick,
                                                                                              bbiExportToXLSX.ItemClick
        ' The seven export buttons share this handler. The clicked item is passed along with the
        ' grid and is the only thing that differs between them.
        c_grid.Export(gcHabart, gvHabart, e.Item)
    End Sub
#End Region
#Region "Preview"
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The preview is printed in portrait and is given the form's caption.
        C_PrintXtra.DruckPreview(gcHabart, Text, ucPrintOrientation.Portrait)
    End Sub
#End Region
#Region "Export Popup"
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export popup at the current cursor position.
        pmExport.ShowPopup(MousePosition)
    End Sub
#End Region
#Region "DoubleClick"
    Private Sub gvHabart_DoubleClick(sender As Object, e As System.EventArgs) Handles gvHabart.DoubleClick
        ' A double-click starts editing only when the Edit button is enabled and visible. Clicks
        ' that do not land in a row, such as on headers or empty space, do nothing.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = CType(sender, GridView)
            Dim clientPosition As Point = view.GridControl.PointToClient(MousePosition)
            Dim ghi As GridHitInfo = view.CalcHitInfo(clientPosition)
            If ghi.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub
#End Region
#Region "gvHabart:RowCountChanged"
    Private Sub gvHabart_RowCountChanged(sender As Object, e As System.EventArgs) Handles gvHabart.RowCountChanged
        ' When the row count changes and a data row is still focused, the edit controls are
        ' refilled from it. The sender is used late-bound.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvHabart_FocusedRowChanged(gvHabart, Nothing)
        End If
    End Sub
#End Region
End Class
