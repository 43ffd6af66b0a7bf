' Runs a scheduled-task editor form in which a grid lists the tasks and a detail panel shows the
' focused row's SQL command, its first, last and next run times, an interval split into days,
' hours and minutes, and two flags. Ribbon buttons switch between browse and edit mode through
' EnableButtons, and bbiNeu.Tag set to "NEW" tells Save to insert a record rather than update the
' focused one. Saving inserts through a stored procedure when needed, then writes every field with
' one UPDATE and refreshes the grid with that ID. Several handlers test bbiClose.Enabled to decide
' whether the form is in browse mode. Edits to the first run or the interval recompute the
' displayed next run.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraPrinting

Imports DorlaVex.C_Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit
Imports LanviVo.C_PropDefaults
Imports LanviVo
Imports JalviVia
Imports WfpLocCore

Imports LanviVo.C_Layout
Imports LanviVo.C_Constants
Imports CalbeTra.c_format
Imports CalbeTra.c_format.enumDateInputFormat


Partial Public Class F_A_GEPLANTE_AUFGABEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Form/Grid"

    ''' <summary>
    ''' Fills the detail panel from the focused row, or clears it when the handle is negative (no
    ''' row). Cancel also calls it directly with Nothing arguments, so it must not use sender or e.
    ''' </summary>
    Private Sub gvGepAufgaben_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvGepAufgaben.FocusedRowChanged

        Dim dr As System.Data.DataRow = gvGepAufgaben.GetDataRow(gvGepAufgaben.FocusedRowHandle)
        If gvGepAufgaben.FocusedRowHandle < 0 Then
            ucrSQL.Value = ""

            deErste.EditValue = Nothing
            teErste.EditValue = Nothing

            deLetzte.EditValue = Nothing
            teLetzte.EditValue = Nothing

            deNachste.EditValue = Nothing
            teNachste.EditValue = Nothing

            ucnTage.Value = ""
            ucnStunden.Value = ""
            ucnMinuten.Value = ""
            ucnLDNR.Value = ""
            uccUnzulassig.ValueChecked = False
            uccOhneTran.ValueChecked = False
            ucrFehler.Value = ""

            ' Both editors were just cleared, so the first-run label always ends up bold here,
            ' marking the required value as missing.
            If deErste.EditValue = Nothing OrElse teErste.EditValue = Nothing Then
                lcErste.Font = New Font(lcErste.Font.FontFamily, lcErste.Font.Size, FontStyle.Bold)
            Else
                lcErste.Font = New Font(lcErste.Font.FontFamily, lcErste.Font.Size, FontStyle.Regular)
            End If
            ucrFehler.Value = ""
        Else

            ucrSQL.Value = CType(dr.Item("SQL_COMMAND"), String)
            Dim dateValue As DateTime
            ' DBNull.ToString() returns an empty string, so a NULL date column clears both editors
            ' instead of failing the cast below.
            If dr.Item("ERSTE_AUSFUHRUNG").ToString() = "" Then
                deErste.EditValue = Nothing
                teErste.EditValue = Nothing
            Else
                dateValue = dr.Item("ERSTE_AUSFUHRUNG")
                deErste.EditValue = dateValue.Date
                ' The time text is built from unpadded numbers, e.g. 09:05 becomes "9:5", which
                ' the time editor parses back as 9:05.
                teErste.EditValue = dateValue.TimeOfDay.Hours & ":" & dateValue.TimeOfDay.Minutes
            End If


            If dr.Item("LETZTE_AUSFUHRUNG").ToString() = "" Then
                deLetzte.EditValue = Nothing
                teLetzte.EditValue = Nothing
            Else
                dateValue = dr.Item("LETZTE_AUSFUHRUNG")
                deLetzte.EditValue = dateValue.Date
                teLetzte.EditValue = dateValue.TimeOfDay.Hours & ":" & dateValue.TimeOfDay.Minutes
            End If
            ' MINUTEN is read as text of the form "days / hours / minutes"; e.g. "1 / 2 / 30"
            ' gives 1, 2 and 30. Text with fewer than three slash-separated parts throws on the
            ' missing index.
            ucnTage.Value = dr.Item("MINUTEN").ToString().Split("/")(0).Trim()
            ucnStunden.Value = dr.Item("MINUTEN").ToString().Split("/")(1).Trim()
            ucnMinuten.Value = dr.Item("MINUTEN").ToString().Split("/")(2).Trim()

            If dr.Item("NACHSTE_AUSFUHRUNG").ToString() = "" Then
                deNachste.EditValue = Nothing
                teNachste.EditValue = Nothing
            Else
                dateValue = dr.Item("NACHSTE_AUSFUHRUNG")
                deNachste.EditValue = dateValue.Date
                teNachste.EditValue = dateValue.TimeOfDay.Hours & ":" & dateValue.TimeOfDay.Minutes
            End If

            ucnLDNR.Value = dr.Item("LDNR").ToString()
            uccUnzulassig.ValueChecked = CType(dr.Item("UNZULASSIG"), Boolean)
            uccOhneTran.ValueChecked = CType(dr.Item("OHNE_TRANS"), Boolean)

            ' A bold first-run label flags that the required first run is incomplete.
            If deErste.EditValue = Nothing OrElse teErste.EditValue = Nothing Then
                lcErste.Font = New Font(lcErste.Font.FontFamily, lcErste.Font.Size, FontStyle.Bold)
            Else
                lcErste.Font = New Font(lcErste.Font.FontFamily, lcErste.Font.Size, FontStyle.Regular)
            End If

            ' With a first run but no last run, the first run is shown as the next run, overriding
            ' the stored NACHSTE_AUSFUHRUNG.
            If deErste.EditValue <> Nothing And teErste.EditValue <> Nothing And deLetzte.EditValue = Nothing Then
                deNachste.EditValue = deErste.EditValue
                teNachste.EditValue = teErste.EditValue
            End If

            ucrFehler.Value = dr.Item("FEHLER").ToString()

            ' All three status texts are loaded in one call, keyed "952", "629" and "630". The
            ' branches below test for a missing last run first, then CHKFEHLER = 1 for the error
            ' state, and otherwise show success.
            Dim p_str_MSSG = C_Loc.LoadColString(0, "952,629,630", "") '952      'Noch nicht ausgeführt
            If dr.Item("LETZTE_AUSFUHRUNG").ToString() = "" Then
                Dim myImage = DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/remove_16x16.png")
                peStatus.Image = myImage
                lcStatusValue.Text = CStr(p_str_MSSG.Item("952"))
            ElseIf dr.Item("CHKFEHLER") = 1 Then
                Dim myImage = DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/cancel_16x16.png")
                peStatus.Image = myImage
                lcStatusValue.Text = CStr(p_str_MSSG.Item("630"))
            Else
                'Ausgeführt
                Dim myImage = DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/apply_16x16.png")
                peStatus.Image = myImage
                lcStatusValue.Text = CStr(p_str_MSSG.Item("629"))
            End If

        End If
        dr = Nothing

        ' Each row change, including the call from Cancel, returns the form to browse mode.
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Enters edit mode with an empty panel. The "NEW" tag is what Save checks to choose insert
    ''' over update.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        ucrSQL.Value = ""

        deErste.EditValue = Nothing
        teErste.EditValue = Nothing

        deLetzte.EditValue = Nothing
        teLetzte.EditValue = Nothing

        deNachste.EditValue = Nothing
        teNachste.EditValue = Nothing

        ucnTage.Value = ""
        ucnStunden.Value = ""
        ucnMinuten.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccOhneTran.ValueChecked = False

        peStatus.Image = Nothing
        lcStatusValue.Text = ""

        ucrFehler.Value = ""

        ucrSQL.Focus()
        If deErste.EditValue = Nothing OrElse teErste.EditValue = Nothing Then
            lcErste.Font = New Font(lcErste.Font.FontFamily, lcErste.Font.Size, FontStyle.Bold)
        Else
            lcErste.Font = New Font(lcErste.Font.FontFamily, lcErste.Font.Size, FontStyle.Regular)
        End If


    End Sub

    ''' <summary>
    ''' Keeps the loaded values and clears the tag, so Save updates the row whose ID is focused in
    ''' the grid.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""

        ucrSQL.Focus()

    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Generic required-field check over the detail panel. The first-run check below adds the
        ' date and time pair.
        If Not RequiredCheckDX("", gcMain) Then Exit Sub

        ' Date and time are both required. Focus goes to the empty one, with the date checked
        ' first.
        If deErste.EditValue = Nothing OrElse teErste.EditValue = Nothing Then
            C_MssgBox.Meldung("FE-GL-49{" & lcErste.Text & "}", ucMssgBoxTyp.Error, "", "")
            If deErste.EditValue = Nothing Then
                deErste.Focus()
            Else
                teErste.Focus()
            End If
            Exit Sub
        End If

        Dim p_ID As Int32
        ' Combines the date part with the editor's hour and minute and drops seconds, e.g. 03.04.
        ' plus 14:30 gives 03.04. 14:30. The value is only used for the insert parameter.
        Dim datumErste As DateTime = deErste.DateTime()
        datumErste = datumErste.AddHours(teErste.Time.Hour)
        datumErste = datumErste.AddMinutes(teErste.Time.Minute)

        If bbiNeu.Tag = "NEW" Then
            Dim myPar() As Microsoft.Data.SqlClient.SqlParameter = {
                ParBindInt32("ID_USERS", C_SharedData.ID_User),
                ParBindNVarCh("SQL_COMMAND", ucrSQL.ValueMaxLenght, ucrSQL.Value.Replace("'", "''")),
                ParBindDate("ERSTE_AUSFUHRUNG", datumErste)
            }
            ' The insert procedure returns the new ID in the first cell of its first row. New and
            ' edited records then share the same UPDATE below, which writes every field.
            Dim dtID As System.Data.DataTable = Table("wfp_GEPLANTE_AUFGABEN_INS", myPar)
            p_ID = CInt(dtID.Rows(0).Item(0))
        Else
            Dim dr = gvGepAufgaben.GetDataRow(gvGepAufgaben.FocusedRowHandle)
            p_ID = CInt(dr.Item("ID").ToString())
        End If

        ' The interval is stored as total minutes, days*1440 + hours*60 + minutes, with empty
        ' fields counting as 0; e.g. 1/2/30 gives 1440+120+30 = 1590. The first run is rebuilt in
        ' SQL as the cast date plus the time expression. LDNR is formatted with the invariant
        ' culture so the decimal separator is always '.'.
        Dim p_Update_Zeile As String =
                    "UPDATE GEPLANTE_AUFGABEN " &
                    "SET  DATUM_ANDERUNG = GETDATE() " &
                    ", ID_USERS_ANDERUNG = '" & C_SharedData.ID_User & "'" &
                    ", SQL_COMMAND = " & If(ucrSQL.Value = "", "NULL", String.Concat("'", ucrSQL.Value.Replace("'", "''"), "'")) &
                    ", ERSTE_AUSFUHRUNG = CAST( " & TransDate_toSQL(to_string(deErste.DateTime, "dd.MM.yyyy")) & " AS datetime) " &
                    IIf(TransTime_toSQL(teErste.Text) = "NULL", "", " + " & TransTime_toSQL(teErste.Text)) & "," &
                    " MINUTES = " & (If(ucnTage.Value <> "", CDbl(ucnTage.Value) * 1440, 0) + If(ucnStunden.Value <> "", CDbl(ucnStunden.Value) * 60, 0)) + If(ucnMinuten.Value <> "", CDbl(ucnMinuten.Value), 0) & "," &
                    " LDNR = " & If(ucnLDNR.Value = "", "NULL", CDec(ucnLDNR.Value).ToString(System.Globalization.CultureInfo.InvariantCulture)) & "," &
                    " UNZULASSIG = " & If(uccUnzulassig.ValueChecked, 1, 0) & "," &
                    " OHNE_TRANS = " & If(uccOhneTran.ValueChecked, 1, 0) &
                    " WHERE ID = " & p_ID
        ExecuteSQL(p_Update_Zeile)

        ' Reloads the grid, passing the ID of the record just written.
        RefreshGrid(p_ID)

        EnableButtons(True)
        gvGepAufgaben.Focus()

    End Sub

    ''' <summary>
    ''' C_Delete.GEPLANTE_AUFGABEN returns True only when the delete went ahead. The local row is
    ''' then removed, and DoEvents lets the grid settle its new focus before the next focused row is
    ''' read. The ID becomes 0 when no row remains.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim dr = gvGepAufgaben.GetDataRow(gvGepAufgaben.FocusedRowHandle)
        Dim p_ID As Integer = CInt(dr.Item("ID").ToString())

        If C_Delete.GEPLANTE_AUFGABEN(CStr(p_ID)) Then

            gvGepAufgaben.GetFocusedDataRow.Delete()
            System.Windows.Forms.Application.DoEvents()

            dr = gvGepAufgaben.GetDataRow(gvGepAufgaben.FocusedRowHandle)
            If gvGepAufgaben.FocusedRowHandle < 0 Then
                p_ID = 0
            Else
                p_ID = CInt(dr.Item("ID").ToString())
            End If
            dr = Nothing

            RefreshGrid(p_ID)
            EnableButtons(True)

        End If
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Discards edits, including an unsaved new record, by reloading the panel from the focused
        ' row.
        gvGepAufgaben_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
        gvGepAufgaben.Focus()
    End Sub

    Private Sub gvGepAufgaben_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvGepAufgaben.BeforeLeaveRow
        ' While editing, bbiClose is disabled, so the grid cannot move to another row until Save
        ' or Cancel.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_GEPLANTE_AUFGABEN_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Save enabled means edit mode with possibly unsaved changes.
        If bbiSpeichern.Enabled Then
            Dim messageResult = C_MsgboxMeldung.Show("SI-GL-22")
            Select Case messageResult
                Case MsgBoxResult.Yes
                    ' Save exits early on a failed check and leaves the buttons unchanged, so Save
                    ' still being enabled means the save failed and the form stays open.
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        ' Bleiben
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No : bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    ' Bleiben
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' Reached only when the form really closes, so the grid layout is stored on every close.
        C_Position.SaveFormDX(Me, {gcGepAufgaben})

    End Sub

    Private Sub F_A_GEPLANTE_AUFGABEN_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub


#Region "Drucken/Export"

    ''' <summary>
    ''' One handler serves every export button. The clicked item is the only thing passed that tells
    ''' the formats apart.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick
        c_grid.Export(gcGepAufgaben, gvGepAufgaben, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcGepAufgaben, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export popup menu at the mouse position.
        pmExport.ShowPopup(MousePosition)
    End Sub

#End Region

    Private Sub gvGepAufgaben_DoubleClick(sender As Object, e As EventArgs) Handles gvGepAufgaben.DoubleClick
        ' Double-click starts editing only when the Edit button is usable and visible.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then

            Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

            Dim C As Point = gv.GridControl.PointToClient(MousePosition)
            Dim H = gv.CalcHitInfo(C)

            ' Clicks on headers or empty grid space are ignored; only a hit on a data row opens
            ' the editor.
            If H.InRow Then
                bbiBearbeiten.PerformClick()
            End If

        End If
    End Sub
#End Region

    ''' <summary>
    ''' In browse mode the first-run editors cannot take focus, which is sent to the label instead.
    ''' In edit mode they remain editable.
    ''' </summary>
    Private Sub deErste_Enter(sender As Object, e As EventArgs) Handles deErste.Enter
        If bbiClose.Enabled Then
            lcErste.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the bold required-marker, and while there is no last run, mirrors the first run
    ''' into the next-run fields, as the row loader does.
    ''' </summary>
    Private Sub deErste_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles deErste.LostFocus
        If deErste.EditValue = Nothing OrElse teErste.EditValue = Nothing Then
            lcErste.Font = New Font(lcErste.Font.FontFamily, lcErste.Font.Size, FontStyle.Bold)
        Else
            lcErste.Font = New Font(lcErste.Font.FontFamily, lcErste.Font.Size, FontStyle.Regular)
        End If

        If deErste.EditValue <> Nothing And teErste.EditValue <> Nothing And deLetzte.EditValue = Nothing Then
            deNachste.Text = deErste.Text
            teNachste.EditValue = teErste.EditValue

        End If
    End Sub

    Private Sub teErste_Enter(sender As Object, e As EventArgs) Handles teErste.Enter
        If bbiClose.Enabled Then
            lcErste.Focus()
        End If
    End Sub
    Private Sub teErste_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles teErste.LostFocus
        If deErste.EditValue = Nothing OrElse teErste.EditValue = Nothing Then
            lcErste.Font = New Font(lcErste.Font.FontFamily, lcErste.Font.Size, FontStyle.Bold)
        Else
            lcErste.Font = New Font(lcErste.Font.FontFamily, lcErste.Font.Size, FontStyle.Regular)
        End If
        ' Pending messages are processed before the editor texts are copied into the next-run
        ' fields.
        Application.DoEvents()
        If deErste.EditValue <> Nothing And teErste.EditValue <> Nothing And deLetzte.EditValue = Nothing Then
            deNachste.Text = deErste.Text
            teNachste.EditValue = teErste.Text

        End If

    End Sub
    ''' <summary>
    ''' The last-run editor is display-only and hands focus to the label in every mode, as do the
    ''' next-run editors below.
    ''' </summary>
    Private Sub deLetzte_Enter(sender As Object, e As EventArgs) Handles deLetzte.Enter
        lcErste.Focus()
    End Sub

    Private Sub deNachste_Enter(sender As Object, e As EventArgs) Handles deNachste.Enter
        lcErste.Focus()
    End Sub

    Private Sub teLetzte_Enter(sender As Object, e As EventArgs) Handles teLetzte.Enter
        lcErste.Focus()
    End Sub

    Private Sub teNachste_Enter(sender As Object, e As EventArgs) Handles teNachste.Enter
        lcErste.Focus()
    End Sub

    ''' <summary>
    ''' When a last run exists, next run = last run + interval. Minutes and hours are added to the
    ''' time, any midnight wrap is carried into the date, and then days are added; e.g. last run
    ''' 23:30 with 2 hours gives 01:30, the time's day differs, so the date gains 1. Without a last
    ''' run nothing changes.
    ''' </summary>
    Private Sub ucnMinutes_ValueChanged() Handles ucnTage.ValueChanged, ucnStunden.ValueChanged, ucnMinuten.ValueChanged
        If deLetzte.EditValue <> Nothing Then
            Dim dateLeaveControll = teLetzte.Time
            deNachste.EditValue = deLetzte.EditValue
            teNachste.EditValue = teLetzte.EditValue
            If ucnMinuten.Value <> "" AndAlso CDbl(ucnMinuten.Value) <> 0 Then
                teNachste.Time = teNachste.Time.AddMinutes(ucnMinuten.Value)
            End If
            If ucnStunden.Value <> "" AndAlso CDbl(ucnStunden.Value) <> 0 Then
                teNachste.Time = teNachste.Time.AddHours(ucnStunden.Value)
            End If

            ' teNachste started from the same value as teLetzte, so the difference in days between
            ' their dates is exactly the rollover caused by the added hours and minutes.
            If dateLeaveControll.Day <> teNachste.Time.Day Then
                deNachste.DateTime = deNachste.DateTime.AddDays((teNachste.Time.Date - dateLeaveControll.Date).Days)
            End If
            If ucnTage.Value <> "" AndAlso CDbl(ucnTage.Value) <> 0 Then
                deNachste.DateTime = deNachste.DateTime.AddDays(ucnTage.Value)
            End If
        End If
    End Sub

#Region "Prüfen"
    Private Sub bbiAbfragePrufen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbfragePrufen.ItemClick
        CheckSyntax(True)
    End Sub
#End Region

End Class
