' Maintains the come and go time records of one worker (IdAdrArbeiter) for one booking date
' (Buchungsdatum) through a grid, two time editors and a sum field. RefreshGrid loads the rows,
' the focused-row handler copies the selected row into the editors, and EnableButtons switches the
' form between browse mode (True) and edit mode (False). New or edit enters edit mode. Saving
' validates the editors, inserts a bare row first when bbiNeu.Tag is "NEW", writes both times with
' one UPDATE and reloads the grid on the saved ID. The sum is recomputed whenever a time editor
' loses focus, and closing with pending edits asks whether to save.
Imports System.ComponentModel
Imports System.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports DorlaVex.C_Data
Imports CalbeTra.c_format
Imports ObneZo.c_Lohn
Imports CalneRio

Partial Public Class F_Zeit_Komm_Gehen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pValue True is browse mode: the grid, new, edit, delete, close, export and print are usable.
    ''' New, edit and delete also need bolReadOnly to be False, and edit, delete and info need a
    ''' focused data row. pValue False is edit mode: only save and cancel are enabled, and the
    ''' gcMain input group and the editor buttons become active.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not (bolReadOnly) And pValue
        bbiBearbeiten.Enabled = Not (bolReadOnly) And pValue And gvZeitKommGehen.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvZeitKommGehen.FocusedRowHandle >= 0
        ' bbiClose.Enabled serves as the browse-mode flag that BeforeLeaveRow and both editors'
        ' Enter handlers read, so it must stay equal to pValue.
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        teKommen.Properties.Buttons(0).Visible = Not pValue
        teGehen.Properties.Buttons(0).Visible = Not pValue

        bbiInfo.Enabled = pValue And gvZeitKommGehen.FocusedRowHandle >= 0

        ' In edit mode an empty editor gets a bold label to mark the missing value; in browse mode
        ' both labels are regular.
        If teKommen.EditValue = Nothing And Not pValue Then
            lcKommen.Font = New System.Drawing.Font(lcKommen.Font.FontFamily, lcKommen.Font.Size, FontStyle.Bold)
        Else
            lcKommen.Font = New System.Drawing.Font(lcKommen.Font.FontFamily, lcKommen.Font.Size, FontStyle.Regular)
        End If

        If teGehen.EditValue = Nothing And Not pValue Then
            lcGehen.Font = New System.Drawing.Font(lcGehen.Font.FontFamily, lcGehen.Font.Size, FontStyle.Bold)
        Else
            lcGehen.Font = New System.Drawing.Font(lcGehen.Font.FontFamily, lcGehen.Font.Size, FontStyle.Regular)
        End If

        If pValue Then gvZeitKommGehen.Focus()

    End Sub

    ''' <summary>
    ''' Only KOMMEN, GEHEN and SUMME stay visible; every other column, ID included, is hidden but
    ''' still used below to find the row. SelID 0 means no row should be reselected.
    ''' </summary>
    Private Sub RefreshGrid(SelID As Integer)
        gcZeitKommGehen.DataSource = Table("midetor_ZEIT_KOMM_GEHEN_SEL", {ParBindInt32("ID_ADR", IdAdrArbeiter), ParBindDateTime("DATUM_BUCHUNG", Buchungsdatum)})

        With gvZeitKommGehen
            For c = 0 To .Columns.Count - 1
                Dim SelCase As String = .Columns(c).FieldName

                Select Case SelCase
                    Case "KOMMEN"
                        .Columns(c).Caption = lcKommen.Text
                        ' Each time column gets its own repository editor with teKommen's mask, so
                        ' grid cells and the editor show times alike.
                        .Columns(c).ColumnEdit = FormatTime()
                    Case "GEHEN"
                        .Columns(c).Caption = lcGehen.Text
                        .Columns(c).ColumnEdit = FormatTime()
                    Case "SUMME"
                        .Columns(c).Caption = CStr(ColString("1658")) 'Tagessumme
                    Case Else
                        .Columns(c).Visible = False
                End Select
            Next
        End With

        gvZeitKommGehen.ClearGrouping()
        gcZeitKommGehen.ForceInitialize()

        gvZeitKommGehen.OptionsSelection.EnableAppearanceFocusedCell = False

        ' The search starts at handle 0. When the ID is not found the result is Integer.MinValue
        ' and the focus is left where the reload put it.
        If SelID <> 0 Then
            Dim RowHandle As Integer
            RowHandle = gvZeitKommGehen.LocateByDisplayText(RowHandle, gvZeitKommGehen.Columns("ID"), SelID)
            If RowHandle <> Integer.MinValue Then gvZeitKommGehen.FocusedRowHandle = RowHandle
            If RowHandle <> Integer.MinValue Then gvZeitKommGehen.SelectRow(RowHandle)
        End If

        ' A reload always leaves the form in browse mode.
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Copies the focused row into the editors as two-digit "HH:mm" text. Hour 7 and minute 5 give
    ''' "07" and "05", so "07:05"; hour 14 gives "014", of which the right two characters are "14".
    ''' A database null turns into "" and clears the editor. A negative handle, such as on an empty
    ''' grid, clears all three fields. Cancel and RowCountChanged call this with Nothing, which
    ''' works because only the grid is read.
    ''' </summary>
    Private Sub gvZeitKommGehen_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvZeitKommGehen.FocusedRowChanged
        Dim drMainTable As DataRow = gvZeitKommGehen.GetDataRow(gvZeitKommGehen.FocusedRowHandle)

        If gvZeitKommGehen.FocusedRowHandle < 0 Then
            teKommen.EditValue = Nothing
            teGehen.EditValue = Nothing
            ucnSumme.Value = ""
        Else
            Dim dtZeit As Date
            If drMainTable("KOMMEN").ToString = "" Then
                teKommen.EditValue = Nothing
            Else
                dtZeit = drMainTable("KOMMEN")
                teKommen.EditValue = Strings.Right("0" & dtZeit.TimeOfDay.Hours, 2) + ":" + Strings.Right("0" & dtZeit.TimeOfDay.Minutes, 2)
            End If

            If drMainTable("GEHEN").ToString = "" Then
                teGehen.EditValue = Nothing
            Else
                dtZeit = drMainTable("GEHEN")
                teGehen.EditValue = Strings.Right("0" & dtZeit.TimeOfDay.Hours, 2) + ":" + Strings.Right("0" & dtZeit.TimeOfDay.Minutes, 2)
            End If

            ucnSumme.Value = drMainTable("SUMME").ToString
        End If

        drMainTable = Nothing

        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' The "NEW" tag tells save to insert a row first; both labels turn bold because both editors
    ''' are now empty.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        teKommen.EditValue = Nothing
        teGehen.EditValue = Nothing
        ucnSumme.Value = ""

        lcKommen.Font = New System.Drawing.Font(lcKommen.Font.FontFamily, lcKommen.Font.Size, FontStyle.Bold)
        lcGehen.Font = New System.Drawing.Font(lcGehen.Font.FontFamily, lcGehen.Font.Size, FontStyle.Bold)

        teKommen.Focus()

    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty tag makes save update the focused row instead of inserting one.
        bbiNeu.Tag = ""
        teKommen.Focus()
    End Sub

    ''' <summary>
    ''' Checks run in order (required fields, Kommen, Gehen, non-negative sum). Any failure returns
    ''' with the form still in edit mode, which FormClosing relies on.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim IDRecord As Integer

        If Not LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then Return

        If teKommen.EditValue = Nothing Then
            Call C_MssgBox.Meldung(String.Concat("FE-GL-49{", lcKommen.Text, "}"), ucMssgBoxTyp.Err, "", "")
            teKommen.Focus()
            Exit Sub
        End If

        If teGehen.EditValue = Nothing Then
            Call C_MssgBox.Meldung(String.Concat("FE-GL-49{", lcGehen.Text, "}"), ucMssgBoxTyp.Err, "", "")
            teGehen.Focus()
            Exit Sub
        End If

        Dim dtKommen As Date = New DateTime(Date.Now.Year, 1, 1, teKommen.Time.Hour, teKommen.Time.Minute, 0)
        Dim dtGehen As Date = New DateTime(Date.Now.Year, 1, 1, teGehen.Time.Hour, teGehen.Time.Minute, 0)

        ' An empty sum counts as 0. A Gehen before Kommen, e.g. 17:00 to 08:00, gives -9 and is
        ' rejected with focus on teGehen.
        If If(ucnSumme.Value = "", 0, ucnSumme.Value) < 0 Then
            Call C_MssgBox.Meldung(String.Concat("FE-GL-35{", ucnSumme.ValueCaption, "}"), ucMssgBoxTyp.Err, "", "")
            teGehen.Focus()
            Exit Sub
        End If

        ' The insert procedure only creates the row, and the first column of its first result row
        ' is the new ID; the UPDATE below then writes the times for new and edited rows alike.
        If bbiNeu.Tag = "NEW" Then
            Dim drNewRow As DataRow = Table("midetor_ZEIT_KOMM_GEHEN_INS", {
                                            ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                            ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                            ParBindDateTime("DATUM_BUCHUNG", Buchungsdatum),
                                            ParBindInt32("ID_ADR_ARB", IdAdrArbeiter)}
                                          ).Rows(0)

            IDRecord = CInt(drNewRow(0))
        Else
            IDRecord = CInt(gvZeitKommGehen.GetDataRow(gvZeitKommGehen.FocusedRowHandle).Item("ID").ToString)
        End If

        ' Defaults to the bare booking date and is replaced by the booking day combined with the
        ' editor's hour and minute; 07:30 becomes that day at 07:30:00.
        Dim dtKommenDatum As String = TransDate_toSQL(to_string(Buchungsdatum, "dd.MM.yyyy"))

        If teKommen.Text <> "" AndAlso TransTime_toSQL(teKommen.Text) <> "NULL" AndAlso teKommen.EditValue IsNot Nothing Then
            dtKommenDatum = TransDateTime_toSQL(to_string(New DateTime(Buchungsdatum.Year, Buchungsdatum.Month, Buchungsdatum.Day, CDate(teKommen.EditValue).Hour, CDate(teKommen.EditValue).Minute, 0), "dd.MM.yyyy HH:mm:ss"))
        End If

        Dim dtGehenDatum As String = TransDate_toSQL(to_string(Buchungsdatum, "dd.MM.yyyy"))

        If teGehen.Text <> "" AndAlso TransTime_toSQL(teGehen.Text) <> "NULL" AndAlso teGehen.EditValue IsNot Nothing Then
            dtGehenDatum = TransDateTime_toSQL(to_string(New DateTime(Buchungsdatum.Year, Buchungsdatum.Month, Buchungsdatum.Day, CDate(teGehen.EditValue).Hour, CDate(teGehen.EditValue).Minute, 0), "dd.MM.yyyy HH:mm:ss"))
        End If

        ' Also stamps the change time and user, and the WHERE clause limits the update to the one
        ' record.
        ExecuteSQL("UPDATE ZEIT_KOMM_GEHEN SET " &
                   " DATUM_ANDERUNG = GETDATE() " &
                   " ,ID_USERS_ANDERUNG = " & C_SharedData.ID_User &
                   " , KOMMEN = " & dtKommenDatum &
                   " , GEHEN = " & dtGehenDatum &
                   " WHERE ID = " & IDRecord)

        EnableButtons(True)
        RefreshGrid(IDRecord)
        ' bolChange records that this form changed data.
        bolChange = True

        C_Focus.SetFocus(Me, bbiNeu)
    End Sub

    ''' <summary>
    ''' The focused row is removed from the local table only when ZEIT_KOMM_GEHEN_DEL returns True.
    ''' After that, the row that takes the focus supplies the ID to reselect after the reload, or 0
    ''' when no row remains.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim intID As Integer = CInt(gvZeitKommGehen.GetDataRow(gvZeitKommGehen.FocusedRowHandle).Item("ID").ToString)

        Dim isOK As Boolean = ZEIT_KOMM_GEHEN_DEL(CStr(intID))

        If isOK Then
            gvZeitKommGehen.GetFocusedDataRow().Delete()
            ' Lets the grid move its focus off the deleted row before the focused row is read.
            Application.DoEvents()
            Dim dr As DataRow = gvZeitKommGehen.GetDataRow(gvZeitKommGehen.FocusedRowHandle)

            If gvZeitKommGehen.FocusedRowHandle < 0 Then
                intID = 0
            Else
                intID = CInt(dr.Item("ID").ToString)
            End If
            dr = Nothing

            RefreshGrid(intID)
            EnableButtons(True)
        End If

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Reloading the editors from the focused row drops unsaved input; after a cancelled new
        ' entry the previously focused row shows again.
        gvZeitKommGehen_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    Private Sub gvZeitKommGehen_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvZeitKommGehen.BeforeLeaveRow
        ' In edit mode bbiClose is disabled, so the grid keeps the row being edited focused.
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' With save enabled there are pending edits. Yes runs save, and if save is still enabled
    ''' afterwards a check failed and closing is cancelled. No discards the edits, and Cancel keeps
    ''' the form open. The grid layout is saved only when closing goes ahead.
    ''' </summary>
    Private Sub F_Zeit_Komm_Gehen_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Dim isSave As MsgBoxResult = C_MsgboxMeldung.Show("SI-GL-22")
            Select Case isSave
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

        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcZeitKommGehen})
    End Sub

    ''' <summary>
    ''' All seven export items share this handler; the clicked item is passed on to choose the
    ''' format.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcZeitKommGehen, gvZeitKommGehen, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Call C_PrintXtra.DruckPreview(gcZeitKommGehen, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    ''' <summary>
    ''' Opens editing only when edit is enabled and visible and the click hit a data row, not a
    ''' header or empty area.
    ''' </summary>
    Private Sub gvZeitKommGehen_DoubleClick(sender As Object, e As EventArgs) Handles gvZeitKommGehen.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Dim p As Point = View.GridControl.PointToClient(Control.MousePosition)
            Dim info As GridHitInfo = View.CalcHitInfo(p)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the editors in step with the grid when rows are added or removed while a data row is
    ''' focused.
    ''' </summary>
    Private Sub gvZeitKommGehen_RowCountChanged(sender As Object, e As EventArgs) Handles gvZeitKommGehen.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvZeitKommGehen_FocusedRowChanged(gvZeitKommGehen, Nothing)
    End Sub

    ''' <summary>
    ''' The info form is disposed right after Run returns, and it gets the ID as text together with
    ''' the table name.
    ''' </summary>
    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim DetailInfo As New F_DetailInfo
        Dim IDRecord As Integer = CInt(gvZeitKommGehen.GetDataRow(gvZeitKommGehen.FocusedRowHandle).Item("ID").ToString)
        DetailInfo.Run(CStr(IDRecord), "ZEIT_KOMM_GEHEN")
        DetailInfo.Dispose()
    End Sub

    Private Function FormatTime() As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit

        Dim TimeEdit1 As New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit()
        TimeEdit1.EditMask = teKommen.Properties.EditMask
        Return TimeEdit1

    End Function

    ''' <summary>
    ''' The sum is decimal hours. 08:15 to 16:45 is 8 h 30 min, so 8 + 30/60 = 8.5. Both times are
    ''' placed on January 1 of the current year, so only the time of day counts. If either editor is
    ''' empty, the sum is cleared.
    ''' </summary>
    Private Sub teKommen_LostFocus(sender As Object, e As EventArgs) Handles teKommen.LostFocus
        If teKommen.EditValue = Nothing Then
            lcKommen.Font = New System.Drawing.Font(lcKommen.Font.FontFamily, lcKommen.Font.Size, FontStyle.Bold)
        Else
            lcKommen.Font = New System.Drawing.Font(lcKommen.Font.FontFamily, lcKommen.Font.Size, FontStyle.Regular)
        End If

        If teKommen.EditValue IsNot Nothing And teGehen.EditValue IsNot Nothing Then
            Dim KommenZeit As DateTime = New DateTime(Date.Now.Year, 1, 1, teKommen.Time.Hour, teKommen.Time.Minute, 0)
            Dim GehenZeit As DateTime = New DateTime(Date.Now.Year, 1, 1, teGehen.Time.Hour, teGehen.Time.Minute, 0)
            Dim Zeitdiff As TimeSpan = GehenZeit.Subtract(KommenZeit)

            ucnSumme.Value = Zeitdiff.Hours + (Zeitdiff.Minutes / 60)
        Else
            ucnSumme.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' In browse mode focus is pushed to the label, so the editor cannot be typed into.
    ''' </summary>
    Private Sub teKommen_Enter(sender As Object, e As EventArgs) Handles teKommen.Enter
        If bbiClose.Enabled Then lcKommen.Focus()
    End Sub

    Private Sub teGehen_LostFocus(sender As Object, e As EventArgs) Handles teGehen.LostFocus
        If teGehen.EditValue = Nothing Then
            lcGehen.Font = New System.Drawing.Font(lcGehen.Font.FontFamily, lcGehen.Font.Size, FontStyle.Bold)
        Else
            lcGehen.Font = New System.Drawing.Font(lcGehen.Font.FontFamily, lcGehen.Font.Size, FontStyle.Regular)
        End If

        If teKommen.EditValue IsNot Nothing And teGehen.EditValue IsNot Nothing Then
            Dim KommenZeit As DateTime = New DateTime(Date.Now.Year, 1, 1, teKommen.Time.Hour, teKommen.Time.Minute, 0)
            Dim GehenZeit As DateTime = New DateTime(Date.Now.Year, 1, 1, teGehen.Time.Hour, teGehen.Time.Minute, 0)
            Dim Zeitdiff As TimeSpan = GehenZeit.Subtract(KommenZeit)

            ucnSumme.Value = Zeitdiff.Hours + (Zeitdiff.Minutes / 60)
        Else
            ucnSumme.Value = ""
        End If

    End Sub

    ''' <summary>
    ''' Like teKommen_Enter, this sends focus to lcKommen in browse mode.
    ''' </summary>
    Private Sub teGehen_Enter(sender As Object, e As EventArgs) Handles teGehen.Enter
        If bbiClose.Enabled Then lcKommen.Focus()
    End Sub

    ''' <summary>
    ''' On Enter with the caret at the start, the caret jumps to position 3, past "HH:", for the
    ''' minutes. A second Enter recomputes the sum and moves on to save.
    ''' </summary>
    Private Sub teGehen_KeyDown(sender As Object, e As KeyEventArgs) Handles teGehen.KeyDown
        Select Case e.KeyValue
            Case 13
                If teGehen.SelectionStart = 0 Then
                    teGehen.SelectionStart = 3
                Else
                    teGehen_LostFocus(Nothing, Nothing)
                    C_Focus.SetFocus(Me, bbiSpeichern)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Works like teGehen_KeyDown, but a second Enter moves to teGehen with its caret at the hours.
    ''' </summary>
    Private Sub teKommen_KeyDown(sender As Object, e As KeyEventArgs) Handles teKommen.KeyDown
        Select Case e.KeyValue
            Case 13
                If teKommen.SelectionStart = 0 Then
                    teKommen.SelectionStart = 3
                Else
                    teKommen_LostFocus(Nothing, Nothing)
                    teGehen.Focus()
                    teGehen.SelectionStart = 0

                End If
        End Select

    End Sub

    ''' <summary>
    ''' Focus starts on the new button once the form is visible.
    ''' </summary>
    Private Sub F_Zeit_Komm_Gehen_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call C_Focus.SetFocus(Me, bbiNeu)
    End Sub
End Class
