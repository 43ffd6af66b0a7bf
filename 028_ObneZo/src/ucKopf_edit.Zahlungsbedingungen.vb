' Manages the attachment grid and the payment-term fields of an invoice header editor. Attachments
' are rows in RECH_KOPF_ANHANGE: picked files go through DokumenteSave, stored bytes are written
' to the Windows temp folder to be opened, and rows are deleted inside a transaction. Each
' payment-term date picker turns its date into a day count from the invoice date, then fill_Tag
' looks up a matching T_NETTOTAGE row and Locked_Skonto sets which fields are editable. That order
' matters because the lock rules read the Tag that fill_Tag has just set. Clearing the terms
' writes NULLs to every header ID in alID and raises the change flags.
Imports C_Layout = LanviVo.C_Layout
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting.Native
Imports Microsoft.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO
Imports LanviVo
Imports JalviVia
Imports DorlaVex
Imports CalneRio

Partial Public Class ucKopf_edit
    Inherits BaseWizzardPage

#Region "Variabelen"

#End Region

#Region "Drag und Drop"

    ''' <summary>
    ''' Drops are accepted only while the new-document button is visible and enabled, so the grid
    ''' follows the same rule as the toolbar. A KeyState of 2 is the right mouse button alone, which
    ''' gives Move instead of Copy.
    ''' </summary>
    Private Sub gcDokumente_DragEnter(sender As Object, e As DragEventArgs) Handles gcKopfDoc.DragEnter
        If bbiDocNeu.Visibility = BarItemVisibility.Always AndAlso bbiDocNeu.Enabled Then
            If e.KeyState = 2 Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.Copy
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

#End Region

#Region "Dokumente"

    Private Sub bbiDocNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocNeu.ItemClick

        Dim dlg As New OpenFileDialog
        Dim intID As Integer
        dlg.Multiselect = True
        If dlg.ShowDialog = vbOK Then
            ' Each selected file is saved in turn, so intID ends up holding the ID of the last
            ' file saved, and only that ID is passed to RefreshRechDoc.
            For intI As Integer = 0 To dlg.FileNames.Length - 1
                intID = DokumenteSave(dlg.FileNames(intI))
            Next
            RefreshRechDoc(intID)
            EnableButtons(True)
            bolChange = True
        End If

    End Sub

    Private Sub bbiDocOpen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocOpen.ItemClick

        ' A negative row handle means no data row has focus, for example in an empty grid, so the
        ' method shows an error and reads nothing.
        If gvKopfDoc.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical)
            Exit Sub
        End If
        Dim lngID As Integer = CInt(gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle).Item("ID"))
        Dim strFile As String = C_SharedData.WindowsTempPath
        Dim bDoc As Byte()
        ' If the stored content is Nothing, the method ends without any message.
        bDoc = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM RECH_KOPF_ANHANGE WHERE ID = " & lngID)
        If bDoc IsNot Nothing Then 'Prüfung bDoc notwendig
            Dim dtDoc As DataTable = C_Data.Table("SELECT DOKUMENT FROM RECH_KOPF_ANHANGE WHERE ID = " & lngID)
            ' The temp file takes the name stored in DOKUMENT, so it keeps its original extension
            ' for C_PrintXtra.OpenFile.
            Dim strFilePath As String = IO.Path.Combine(strFile, dtDoc.Rows(0).Item("DOKUMENT").ToString)
            Try
                If IO.File.Exists(strFilePath) Then IO.File.Delete(strFilePath)
                Using fsNewFile As New System.IO.FileStream(strFilePath, IO.FileMode.Create, IO.FileAccess.Write)
                    fsNewFile.Write(bDoc, 0, bDoc.Length)
                End Using
                C_PrintXtra.OpenFile(strFilePath)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-66{" & strFilePath & "}{" & vbCrLf & ex.ToString & "}", ucMssgBoxTyp.Critical)
            End Try
        End If
    End Sub

    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocLoschen.ItemClick

        If gvKopfDoc.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical)
            Exit Sub
        End If
        If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo) = vbYes Then
            Dim lngID As Integer = CInt(gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle).Item("ID"))
            ' The delete runs in its own transaction, and Rollback is called after the error
            ' message if the delete or the commit throws.
            C_Data.BeginTransaction()
            Try
                C_Data.ExecuteSQL("DELETE FROM RECH_KOPF_ANHANGE WHERE ID = @ID", C_Data.ParBindInt32("ID", lngID))
                C_Data.Commit()
                ' The grid row is removed only after the commit succeeds, so the view never drops
                ' a row that is still in the database.
                gvKopfDoc.GetFocusedDataRow.Delete()
                Application.DoEvents()
                ' The handler is called directly with Nothing arguments after DoEvents lets the
                ' grid process the deletion, so the button state follows the newly focused row.
                gvKopfDoc_FocusedRowChanged(Nothing, Nothing)
                bolChange = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical)
                C_Data.Rollback()
            End Try
        End If

    End Sub

#End Region

#Region "Zahlungsbedingungen"

    Private Sub Locked_Skonto()

        ' For a cancellation only the net-days field is editable, and it becomes required. Every
        ' other term field is locked.
        If bolStorno Then
            ucnNettoTage.ValueLock = False
            ucnNettoTage.ValueRequired = True
            ucdDatumNetto.ValueLock = True
            ucnSkontoTage1.ValueLock = True
            ucnSkontoTage2.ValueLock = True
            ucdDatumSkonto1.ValueLock = True
            ucdDatumSkonto2.ValueLock = True
            ucnSkonto1.ValueLock = True
            ' The discount percentage is cleared only when no T_NETTOTAGE row matched, which is
            ' when Tag is empty.
            If ucnSkonto1.ValueLock AndAlso ucnNettoTage.Tag = "" Then ucnSkonto1.Value = ""
            ucnSkonto2.ValueLock = True
            If ucnSkonto2.ValueLock AndAlso ucnNettoTage.Tag = "" Then ucnSkonto2.Value = ""
        Else
            ' The toggle chooses the input mode. When it is checked, the day counts are locked and
            ' the dates are editable; when it is unchecked, the reverse holds.
            ucnNettoTage.ValueLock = btsiZahlugszielDatum.Checked
            ucdDatumNetto.ValueLock = Not btsiZahlugszielDatum.Checked
            ucnSkontoTage1.ValueLock = btsiZahlugszielDatum.Checked
            ucnSkontoTage2.ValueLock = btsiZahlugszielDatum.Checked
            ucdDatumSkonto1.ValueLock = Not btsiZahlugszielDatum.Checked
            ucdDatumSkonto2.ValueLock = Not btsiZahlugszielDatum.Checked
            ' A percentage is editable only when no catalog row matched and its discount days are
            ' filled in. Example: Tag "" and SkontoTage1 "14" give ValueLock False. Tag "5" locks
            ' the field but keeps its value.
            ucnSkonto1.ValueLock = (ucnNettoTage.Tag <> "") OrElse ucnSkontoTage1.Value = ""
            If ucnSkonto1.ValueLock AndAlso ucnNettoTage.Tag = "" Then ucnSkonto1.Value = ""
            ucnSkonto2.ValueLock = (ucnNettoTage.Tag <> "") OrElse ucnSkontoTage2.Value = ""
            If ucnSkonto2.ValueLock AndAlso ucnNettoTage.Tag = "" Then ucnSkonto2.Value = ""
        End If

    End Sub

    Private Sub fill_Tag()

        Dim dt As DataTable
        ' An empty field adds IS NULL to the query, so it matches only rows where that column is
        ' NULL. A decimal comma becomes a dot, so "2,5" is sent as 2.5.
        dt = C_Data.Table("SELECT ID,LANG FROM T_NETTOTAGE " &
                          "WHERE UNZULASSIG = 0 AND " &
                          "NETTOTAGE" & IIf(ucnNettoTage.Value = "", " IS NULL", " = " & ucnNettoTage.Value) & " AND " &
                          "SKONTOTAGE1" & IIf(ucnSkontoTage1.Value = "", " IS NULL", " = " & ucnSkontoTage1.Value) & " AND " &
                          "SKONTOTAGE2" & IIf(ucnSkontoTage2.Value = "", " IS NULL", " = " & ucnSkontoTage2.Value) & " AND " &
                          "SKONTO1" & IIf(ucnSkonto1.Value = "", " IS NULL", " = " & ucnSkonto1.Value.Replace(",", ".")) & " AND " &
                          "SKONTO2" & IIf(ucnSkonto2.Value = "", " IS NULL", " = " & ucnSkonto2.Value.Replace(",", ".")))
        ' With no match, both Tag and the long text are cleared, and Locked_Skonto treats that as
        ' free entry.
        If dt.Rows.Count = 0 Then
            ucnNettoTage.Tag = ""
            ucnNettoTageLong.Text = ""
        ElseIf dt.Rows.Count = 1 OrElse ucnNettoTage.Tag = "" Then
            ucnNettoTage.Tag = dt.Rows(0).Item("ID").ToString
            ucnNettoTageLong.Text = dt.Rows(0).Item("LANG").ToString
        Else
            ' When several rows match, the current Tag is kept if it is still among them;
            ' otherwise the first row replaces it.
            Dim bolExist As Boolean = False
            For intI As Integer = 0 To dt.Rows.Count - 1
                If ucnNettoTage.Tag = dt.Rows(intI).Item("ID") Then
                    bolExist = True
                    ucnNettoTageLong.Text = dt.Rows(intI).Item("LANG").ToString
                End If
            Next

            If bolExist = False Then
                ucnNettoTage.Tag = dt.Rows(0).Item("ID").ToString
                ucnNettoTageLong.Text = dt.Rows(0).Item("LANG").ToString
            End If
        End If
        dt = Nothing

    End Sub

    ''' <summary>
    ''' The net days are the difference from the invoice date. For example, invoice date 1 March and
    ''' net date 31 March give 30. If either date is empty, the day count is cleared.
    ''' </summary>
    Private Sub ucdDatumNetto_ValueChanged() Handles ucdDatumNetto.ValueChanged

        If ucdDatumNetto.Value <> "" And ucdDatumRech.Value <> "" Then
            ucnNettoTage.Value = DateDiff(DateInterval.Day, ucdDatumRech.ValueDate, ucdDatumNetto.ValueDate)
        Else
            ucnNettoTage.Value = ""
        End If
        fill_Tag()
        Locked_Skonto()

    End Sub

    ''' <summary>
    ''' Works like the net-date handler, for the first discount period.
    ''' </summary>
    Private Sub ucdDatumSkonto1_ValueChanged() Handles ucdDatumSkonto1.ValueChanged

        If ucdDatumSkonto1.Value <> "" And ucdDatumRech.Value <> "" Then
            ucnSkontoTage1.Value = DateDiff(DateInterval.Day, ucdDatumRech.ValueDate, ucdDatumSkonto1.ValueDate)
        Else
            ucnSkontoTage1.Value = ""
        End If
        fill_Tag()
        Locked_Skonto()

    End Sub

    ''' <summary>
    ''' Works like the net-date handler, for the second discount period.
    ''' </summary>
    Private Sub ucdDatumSkonto2_ValueChanged() Handles ucdDatumSkonto2.ValueChanged

        If ucdDatumSkonto2.Value <> "" And ucdDatumRech.Value <> "" Then
            ucnSkontoTage2.Value = DateDiff(DateInterval.Day, ucdDatumRech.ValueDate, ucdDatumSkonto2.ValueDate)
        Else
            ucnSkontoTage2.Value = ""
        End If
        fill_Tag()
        Locked_Skonto()

    End Sub

    ''' <summary>
    ''' Kurs gets an address query over all IDs in alID, or over ID_RechKopf alone when alID is
    ''' empty, together with the currency ID and the delivery date. The invoice date is used when
    ''' the delivery date is empty.
    ''' </summary>
    Private Sub uchWahrung_ValueChanged() Handles uchWahrung.ValueChanged
        'Spezial bei mehreren Rechungen

        ucnKurs.Value = c_verm.Kurs("SELECT ID_T_KAT_ADRESS FROM RECH_KOPF WHERE ID IN (" &
                                    IIf(alID.Count = 0, ID_RechKopf, Join(alID.ToArray, ",")) & ")",
                                    uchWahrung.ValueID,
                                    IIf(ucdDatumLiefer.Value = "", ucdDatumRech.Value, ucdDatumLiefer.Value))

    End Sub

#End Region

#Region "External Addons"

    ''' <summary>
    ''' Returns False without calling the add-on while ID_RechKopf is 0. Otherwise it passes the
    ''' form name, the action and the RECH_KOPF ID.
    ''' </summary>
    Private Function ExecuteCustomAddon(pAction As String) As Boolean
        ExecuteCustomAddon = False
        If Me.ID_RechKopf = 0 Then Return False
        ExecuteCustomAddon = (New C_FormAction(Me)).ExecuteCustomAddOn(Me.Name, pAction,
                                                                        FormActionParameter.FillParamters("RECH_KOPF", Me.ID_RechKopf))
    End Function

#End Region

    Private Sub uchZahlart_ValueChanged() Handles uchZahlart.ValueChanged
    End Sub

    Private Sub bbiZahlungsbedingungenLeeren_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZahlungsbedingungenLeeren.ItemClick

        ucnNettoTage.Value = ""
        ucdDatumNetto.Value = ""
        ucnSkontoTage1.Value = ""
        ucdDatumSkonto1.Value = ""
        ucnSkontoTage2.Value = ""
        ucdDatumSkonto2.Value = ""
        ucnSkonto1.Value = ""
        ucnSkonto2.Value = ""

        'neu für mehrere Rechnungen
        For intI As Integer = 0 To alID.Count - 1
            ' Each header in alID gets every payment-term column set to NULL, plus the changing
            ' user and change date. If alID is empty, nothing is written to the database and only
            ' the fields on screen are cleared.
            C_Layout.ExecuteFormatSQL("RECH_KOPF", "ID", alID(intI),
                 {{"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
                 {"ID_T_NETTOTAGE", DBNull.Value}, {"NETTOTAGE", DBNull.Value}, {"SKONTOTAGE1", DBNull.Value},
                  {"SKONTOTAGE2", DBNull.Value}, {"SKONTO1", DBNull.Value}, {"SKONTO2", DBNull.Value}})
        Next
        ' Both flags are set after the database writes, so the page counts as changed and can move
        ' on.
        bolChange = True
        bolWeiter = True
        EnableButtons(True)

        C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Information)

    End Sub

    Private Sub uchFiskalvertretung_ValueChanged() Handles uchFiskalvertretung.ValueChanged

    End Sub

    Private Sub uchACL_ValueChanged() Handles uchACL.ValueChanged

        ' A change to the ACL field triggers the validation of the fiscal representation field.
        uchFiskalvertretung.ValueCheck()

    End Sub

End Class
