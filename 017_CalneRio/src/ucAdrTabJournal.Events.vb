' Handles the events of a journal tab: a master grid of journal entries whose detail view lists
' attached documents, date and time editors, and a toolbar. Opening a message file or an
' attachment reads its bytes from the database, writes them to the Windows temp folder and opens
' the copy; attachment copies are also recorded in alOpenFile. Adding or deleting an attachment
' writes to ADR_JOURNAL_DOKUMENTE, sets _IsChanged and calls RefreshData to reload the grid. When
' bbiSpeichern is disabled, the date and time editors hand focus to their layout items, and the
' grid only lets the focused row change while bbiClose is enabled.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports CalbeTra.c_format
Imports JalviVia.C_PrintXtra
Imports DorlaVex.C_Data
Imports LanviVo.C_MssgBox
Imports LanviVo.C_SharedData
Imports LanviVo.c_grid
Imports CalneRio.C_Adr
Imports LanreTo
Imports LanviVo
Imports JalviVia
Imports DevExpress.XtraBars

Partial Public Class ucAdrTabJournal
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

#Region "Declarations"


    Private Sub gvJournal_RowCountChanged(sender As Object, e As EventArgs) Handles gvJournal.RowCountChanged
        ' The sender is late bound, so it must be a view that exposes GetDataRow and
        ' FocusedRowHandle. If a data row is still focused after a reload, the focused-row handler
        ' runs again with a Nothing event argument, so that handler must not read e.
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            gvJournal_FocusedRowChanged(gvJournal, Nothing)
        End If
    End Sub

    Private Sub gvJournal_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvJournal.BeforeLeaveRow
        ' Whatever disables bbiClose also pins the grid to its current journal row, because
        ' leaving the row is refused.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub gcJournal_DoubleClick(sender As Object, e As EventArgs) Handles gcJournal.DoubleClick
        Dim gc As DevExpress.XtraGrid.GridControl = CType(sender, DevExpress.XtraGrid.GridControl)

        ' Views(0) is the journal view. If it has focus, the entry's stored message file is
        ' opened; otherwise the click came from a detail view and opens that attachment.
        If gc.Views(0).IsFocusedView = True Then
            Dim vdtDoc As DataTable

            If gvJournal.GetDataRow(gvJournal.FocusedRowHandle) Is Nothing Then Exit Sub
            vdtDoc = Table("SELECT FILE_MSG , FILE_NAME_MSG FROM ADR_JOURNAL WHERE ID = " & gvJournal.GetDataRow(gvJournal.FocusedRowHandle)("ID").ToString)
            If vdtDoc.Rows.Count <> 0 Then
                ' A DBNull value converts to an empty string, so an entry without a stored file
                ' exits here, before the Byte() cast that DBNull could not satisfy.
                If vdtDoc.Rows(0)("FILE_MSG").ToString = "" Then
                    Exit Sub
                End If

                Dim rawData As Byte() = CType(vdtDoc.Rows(0)("FILE_MSG"), Byte())

                If Not rawData Is Nothing Then
                    '1. freien Temp-Pfad ermitteln
                    Dim vstrPath As String = C_SharedData.WindowsTempPath
                    ' Or evaluates both sides, and Directory.Exists on an empty path simply
                    ' returns False. The path is passed inside the braces of the message code.
                    If vstrPath = "" Or Not IO.Directory.Exists(vstrPath) Then
                        C_MssgBox.Meldung("FE-GL-47{" & vstrPath & "}")
                        Exit Sub
                    End If

                    '1.2 Endenbackslash entfernen (ab VS2005SP1 müssen Ordnernamen ohne \ angegeben werden)
                    If Microsoft.VisualBasic.Right(vstrPath, 1) = "\" Then
                        ' For example, "C:\Temp\" becomes "C:\Temp", so the "\" added when the
                        ' file name is built gives a single separator.
                        vstrPath = vstrPath.Substring(0, vstrPath.Length - 1)
                    End If

                    '2. Datei anlegen (mit Dateiname und -endung aus Datenbank, mit id vorweg in freiem Temp-Pfad)
                    Dim vstrFilenameComplete As String = ""
                    ' Without a stored name, the file is called mail<ID>.msg; ID 123 gives
                    ' "<temp>\mail123.msg". Otherwise FileInfo.Name keeps only the file part of
                    ' the stored name, so the copy always lands in the temp folder.
                    If vdtDoc.Rows(0)("FILE_NAME_MSG").ToString = "" Then
                        vstrFilenameComplete = vstrPath & "\mail" & gvJournal.GetDataRow(gvJournal.FocusedRowHandle)("ID").ToString & ".msg"
                    Else
                        Dim f As New System.IO.FileInfo(vdtDoc.Rows(0)("FILE_NAME_MSG").ToString())
                        vstrFilenameComplete = vstrPath & "\" & f.Name
                    End If

                    Try
                        ' A leftover copy with the same name is deleted first. If that copy is
                        ' still locked, Delete throws, and the catch shows the path and the error
                        ' text.
                        If System.IO.File.Exists(vstrFilenameComplete) Then System.IO.File.Delete(vstrFilenameComplete)

                        Dim newFile As New System.IO.FileStream(vstrFilenameComplete, IO.FileMode.Create, IO.FileAccess.Write)
                        newFile.Write(rawData, 0, rawData.Length)
                        ' The stream must be closed before OpenFile so that the bytes are flushed
                        ' and the handle is released for the program that opens the file.
                        newFile.Close() ' WICHTIG!
                        ' Unlike OpenJournalDokumente, this path does not add the message copy to
                        ' alOpenFile.
                        OpenFile(vstrFilenameComplete)

                    Catch ex As Exception
                        C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & vstrFilenameComplete.ToString & vbCrLf & vbCrLf & ex.Message)
                    End Try

                End If

            End If
        Else
            Dim vintIDAdrJournalDokumente As Integer
            Dim gvdetailView As GridView = gc.FocusedView
            With gvdetailView
                If .FocusedRowHandle >= 0 Then
                    ' GetRow is late bound and indexed by "ID". The ID of the focused detail row
                    ' is the attachment's key in ADR_JOURNAL_DOKUMENTE.
                    vintIDAdrJournalDokumente = .GetRow(.FocusedRowHandle)("ID")
                    OpenJournalDokumente(vintIDAdrJournalDokumente)
                End If
            End With

        End If


    End Sub

    Private Sub deBis_EditValueChanged(sender As Object, e As EventArgs) Handles deTo.EditValueChanged
        ' Clearing the end date clears and disables its time editor, so no time can remain without
        ' a date; choosing a date enables the time editor again.
        If deTo.Text = "" Then
            teTimeTo.EditValue = Nothing
            teTimeTo.Enabled = False
            teTimeTo.Text = ""
        Else
            teTimeTo.Enabled = True
        End If
    End Sub

    Private Sub deVon_EditValueChanged(sender As Object, e As EventArgs) Handles deFrom.EditValueChanged
        ' Same rule for the start date. Here only EditValue is reset, not Text.
        If deFrom.Text = "" Then
            teTimeFrom.EditValue = Nothing
            teTimeFrom.Enabled = False
        Else
            teTimeFrom.Enabled = True

        End If
    End Sub
    Private Sub deZeit_EditValueChanged(sender As Object, e As EventArgs) Handles deTimeRemember.EditValueChanged
        ' Same rule for the reminder date and its time editor.
        If deTimeRemember.Text = "" Then
            teTimeRemember.EditValue = Nothing
            teTimeRemember.Enabled = False
        Else
            teTimeRemember.Enabled = True

        End If
    End Sub

    Private Sub deVon_Enter(sender As Object, e As EventArgs) Handles deFrom.Enter
        ' With bbiSpeichern disabled (not editing), entering any of these date or time editors
        ' moves focus to the matching layout item, so the values cannot be typed over. The next
        ' five handlers follow the same pattern.
        If Me.bbiSpeichern.Enabled = False Then
            lcTimeFrom.Focus()
        End If
    End Sub
    Private Sub teTimeFrom_Enter(sender As Object, e As EventArgs) Handles teTimeFrom.Enter
        If Me.bbiSpeichern.Enabled = False Then
            lcTimeFrom.Focus()
        End If
    End Sub
    Private Sub deBis_Enter(sender As Object, e As EventArgs) Handles deTo.Enter
        If Me.bbiSpeichern.Enabled = False Then
            lcTimeTo.Focus()
        End If
    End Sub
    Private Sub teTimeTo_Enter(sender As Object, e As EventArgs) Handles teTimeTo.Enter
        If Me.bbiSpeichern.Enabled = False Then
            lcTimeTo.Focus()
        End If
    End Sub
    Private Sub deZeit_Enter(sender As Object, e As EventArgs) Handles deTimeRemember.Enter
        ' The reminder date and time redirect to lcTimeRemember.
        If Me.bbiSpeichern.Enabled = False Then
            lcTimeRemember.Focus()
        End If
    End Sub
    Private Sub teTimeRemember_Enter(sender As Object, e As EventArgs) Handles teTimeRemember.Enter
        If Me.bbiSpeichern.Enabled = False Then
            lcTimeRemember.Focus()
        End If
    End Sub

    Private Sub OpenJournalDokumente(pIdAdrJournalDokumente As Integer)
        ' The bytes and the name are fetched by document ID in two separate queries. If no bytes
        ' come back, message FE-AD-21 is shown and nothing is written.
        Dim rawData As Byte() = VarBinaryValue("SELECT DOKUMENT FROM ADR_JOURNAL_DOKUMENTE WHERE ID = " & pIdAdrJournalDokumente)

        If Not rawData Is Nothing Then
            '1. freien Temp-Pfad ermitteln
            Dim vstrPath As String = C_SharedData.WindowsTempPath
            If vstrPath = "" Or Not IO.Directory.Exists(vstrPath) Then
                C_MssgBox.Meldung("FE-GL-47{" & vstrPath & "}")
                Exit Sub
            End If

            '1.2 Endenbackslash entfernen (ab VS2005SP1 müssen Ordnernamen ohne \ angegeben werden)
            If Microsoft.VisualBasic.Right(vstrPath, 1) = "\" Then
                vstrPath = vstrPath.Substring(0, vstrPath.Length - 1)
            End If

            '2. Datei anlegen (mit Dateiname und -endung aus Datenbank, mit id vorweg in freiem Temp-Pfad)
            Dim vdtDoc As DataTable = Table("SELECT DOKUMENTE_NAME FROM ADR_JOURNAL_DOKUMENTE WHERE ID = " & pIdAdrJournalDokumente)
            ' Rows(0) expects the row to exist. DOKUMENTE_NAME is appended to the temp path as it
            ' stands, whereas the message branch reduces it through FileInfo.Name.
            Dim vstrFilenameComplete As String = vstrPath & "\" & vdtDoc.Rows(0)("DOKUMENTE_NAME").ToString
            Try
                If System.IO.File.Exists(vstrFilenameComplete) Then System.IO.File.Delete(vstrFilenameComplete)

                Dim newFile As New System.IO.FileStream(vstrFilenameComplete, IO.FileMode.Create, IO.FileAccess.Write)
                ' UBound is Length - 1, so the last array byte is skipped. bbiDocNeu stores arrays
                ' one byte longer than the file, so a 100-byte file is stored as 101 bytes, UBound
                ' gives 100, and exactly 100 bytes are written back.
                newFile.Write(rawData, 0, UBound(rawData))
                newFile.Close() ' WICHTIG!

                Dim f As New System.IO.FileInfo(vstrFilenameComplete)
                'wird nicht zerstört, später löschen
                For i As Integer = alOpenFile.Count - 1 To 0 Step -1
                    If alOpenFile(i)(0) = vstrFilenameComplete Then
                        alOpenFile.Remove(alOpenFile(i))
                    End If
                Next
                ' The entry layout is path, last write time taken right after writing (formatted
                ' "dd.MM.yyyy HH:mm:ss"), document ID, and the tag "ADR_JOURNAL_DOCUMENT".
                ' bbiDocLoschen matches on element 2.
                alOpenFile.Add({vstrFilenameComplete, to_string(f.LastWriteTime, "dd.MM.yyyy HH:mm:ss"), pIdAdrJournalDokumente, "ADR_JOURNAL_DOCUMENT"})
                JalviVia.C_PrintXtra.OpenFile(vstrFilenameComplete)
            Catch ex As Exception
                C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & vstrFilenameComplete.ToString & vbCrLf & vbCrLf & ex.Message)
            End Try
        Else
            C_MssgBox.Meldung("FE-AD-21")
        End If

    End Sub

    ''' <summary>
    ''' Asks a yes/no question, then runs midetor_ADR_JOURNAL_DOKUMENTE_DEL with the document ID and
    ''' the current user. It returns True only when the user confirmed and the procedure raised no
    ''' exception; errors are shown under FE-GL-34 and yield False.
    ''' </summary>
    Private Function ADR_JOURNAL_DOK(pIdAdrJournalDokumente As Integer) As Boolean

        Dim vblnRet As Boolean = False

        If Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
            Try
                ExecuteSQL("midetor_ADR_JOURNAL_DOKUMENTE_DEL",
                ParBindInt32("ID", pIdAdrJournalDokumente),
                 ParBindInt32("ID_USERS", C_SharedData.ID_User))
                vblnRet = True
            Catch ex As Exception
                Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}")
            End Try
        End If

        Return vblnRet
    End Function

    ''' <summary>
    ''' Same confirm-then-delete pattern as ADR_JOURNAL_DOK, applied to a journal entry through
    ''' midetor_ADR_JOURNAL_DEL.
    ''' </summary>
    Private Function ADR_JOURNAL(pIdAdrJournal As Integer) As Boolean

        Dim vblnRet As Boolean = False

        If Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
            Try
                ExecuteSQL("midetor_ADR_JOURNAL_DEL",
                ParBindInt32("ID", pIdAdrJournal),
                 ParBindInt32("ID_USERS", C_SharedData.ID_User))
                vblnRet = True
            Catch ex As Exception
                Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}")
            End Try
        End If

        Return vblnRet
    End Function

    ''' <summary>
    ''' Returns the attachment view of a journal row, or Nothing for a negative row handle or when
    ''' the relation named by ColString("426") is not found. Callers also treat a Nothing from
    ''' GetDetailView as "no detail to act on".
    ''' </summary>
    Private Function getDetailView(rowHandle As Integer) As GridView
        If rowHandle < 0 Then
            Return Nothing
        End If
        Dim relationIndex As Integer = -1
        relationIndex = gvJournal.GetRelationIndex(rowHandle, ColString("426"))
        If relationIndex < 0 Then
            Return Nothing
        End If
        Return CType(gvJournal.GetDetailView(rowHandle, relationIndex), GridView)
    End Function


#End Region

#Region "Button-Bar"

#Region "Standard"
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ActionEdit(True)
    End Sub
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' PerformClick runs the save handler before the check below. If bbiSpeichern is still
        ' enabled afterwards, the save is treated as not completed and the control stays open.
        bbiSpeichern.PerformClick()

        If (Not bbiSpeichern.Enabled) Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
    End Sub
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' A subscribed host decides how to close. Otherwise the containing form closes, and
        ' FindForm? skips this when the control sits on no form.
        If OnButtonCloseClickEvent IsNot Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            FindForm?.Close()
        End If
    End Sub
#End Region

#Region "Export, Drucken"
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick,
                            bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        ' One handler serves every export button; C_grid.Export receives e.Item to know which
        ' format was clicked.
        C_grid.Export(gcJournal, gcJournal.MainView, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcJournal, Me.Text & "      ", 1)
    End Sub
#End Region

#Region "Info"
    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        ' A new alert form is created per click, shown for the address module key "ADR" and IdAdr,
        ' and disposed once RunInForm returns.
        Dim frmAlert As New F_Alert
        frmAlert.RunInForm("ADR", IdAdr)
        frmAlert.Dispose()
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        RunAdrInfo(IdAdr, AdrTab, gvJournal)
    End Sub


    Private Sub bbiDocNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        ' Read-only mode and a missing journal row are rejected with messages before the
        ' multi-select file dialog opens. Each chosen file becomes its own attachment row.
        If IsReadOnly Then
            Meldung("FE-G1-25")
            Return
        End If
        If gvJournal.FocusedRowHandle < 0 Then
            Meldung("FE-GL-01")
            Exit Sub
        Else

            Dim idDokument As Integer

            Dim ofd As New OpenFileDialog With {
                    .Multiselect = True
                    }

            If ofd.ShowDialog() = DialogResult.OK Then

                ' Prefixing "0" means an empty ID converts to 0 instead of failing. "0" & "57"
                ' gives "057", which converts to the Integer 57.
                idDokument = "0" & gvJournal.GetDataRow(gvJournal.FocusedRowHandle)("ID").ToString()

                For i As Integer = 0 To ofd.FileNames.Length - 1

                    Dim vfiStream As New IO.FileStream(ofd.FileNames(i), IO.FileMode.Open, IO.FileAccess.Read)
                    Dim fi As New System.IO.FileInfo(ofd.FileNames(i))

                    ' The buffer is one byte longer than the file, and only the first Length bytes
                    ' are filled, so the extra byte stays 0. ReadExactly throws if the file yields
                    ' fewer bytes than requested.
                    Dim DocLen As Integer = CInt(vfiStream.Length) + 1
                    Dim DocByte(DocLen - 1) As Byte

                    vfiStream.ReadExactly(DocByte, 0, vfiStream.Length)
                    vfiStream.Close()

                    ' Apostrophes in the file name are doubled for the SQL literal. The content
                    ' goes in as the @DOKUMENT parameter, and both user columns and both dates get
                    ' the current user and GETDATE().
                    ExecuteSQL("INSERT INTO ADR_JOURNAL_DOKUMENTE (ID_ADR_JOURNAL, DOKUMENTE_NAME,ID_USERS, ID_USERS_ANDERUNG,DATUM, DATUM_ANDERUNG, DOKUMENT) VALUES(" & idDokument & ", '" & fi.Name.ToString.Replace("'", "''") & "'," _
                                & ID_User & " , " & ID_User & " , GETDATE() , GETDATE() ,  @DOKUMENT)", ParBindVarBinary("DOKUMENT", DocByte))

                Next

                ' The parent journal row's change user and date are updated once, after all files
                ' are inserted.
                ExecuteSQL(" UPDATE ADR_JOURNAL SET ID_USERS_ANDERUNG =" & ID_User _
                & " , DATUM_ANDERUNG = GETDATE() WHERE ID = " & idDokument)


                C_MssgBox.Meldung("IN-AD-03", ucMssgBoxTyp.Information)

                _IsChanged = True
                ' _IsChanged flags the tab as modified before the grid is reloaded with the
                ' journal ID.
                RefreshData(idDokument)
            End If

        End If
    End Sub

    Private Sub bbiDocOpen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        'Daten anzeigen
        If gvJournal.FocusedRowHandle < 0 Then
            Meldung("FE-GL-01")
            Exit Sub
        Else
            Dim gv As GridView = getDetailView(gvJournal.FocusedRowHandle)
            If gv Is Nothing = False Then
                If gv.FocusedRowHandle < 0 Then
                    Meldung("FE-GL-01")
                    Exit Sub
                Else
                    ' The "0" prefix turns an empty ID into "0". The comparison with 0 converts
                    ' the string to a number, so such a row is skipped.
                    Dim vintId As String = "0" & gv.GetDataRow(gv.FocusedRowHandle)("ID").ToString()
                    If vintId > 0 Then


                        OpenJournalDokumente(vintId)
                    End If
                End If
            End If

        End If
    End Sub

    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocLoschen.ItemClick

        If IsReadOnly Then
            Meldung("FE-G1-25")
            Return
        End If

        If gvJournal.FocusedRowHandle < 0 Then
            Meldung("FE-GL-01")
            Exit Sub
        Else
            Dim gv As GridView = getDetailView(gvJournal.FocusedRowHandle)
            If gv Is Nothing = False Then
                If gv.FocusedRowHandle < 0 Then
                    Meldung("FE-GL-01")
                    Exit Sub
                Else
                    Dim vintAdrJournalID As Integer
                    Dim vstrDokuemntID As String
                    vintAdrJournalID = "0" & gvJournal.GetDataRow(gvJournal.FocusedRowHandle)("ID").ToString()
                    vstrDokuemntID = "0" & gv.GetDataRow(gv.FocusedRowHandle)("ID").ToString()
                    ' The string ID converts implicitly to the Integer parameter. Nothing is
                    ' removed or refreshed unless the deletion was confirmed and succeeded.
                    If ADR_JOURNAL_DOK(vstrDokuemntID) Then
                        'wird nicht zerstört, später löschen
                        For i As Integer = alOpenFile.Count - 1 To 0 Step -1
                            ' Element 2 holds the document ID recorded by OpenJournalDokumente.
                            ' The late-bound comparison matches the stored Integer against this
                            ' string.
                            If alOpenFile(i)(2) = vstrDokuemntID Then
                                alOpenFile.Remove(alOpenFile(i))
                            End If
                        Next

                        Dim vDataRow As DataRow = gv.GetDataRow(gv.FocusedRowHandle)
                        If gv.FocusedRowHandle < 0 Then
                            vstrDokuemntID = 0
                        Else
                            vstrDokuemntID = vDataRow("ID").ToString
                        End If
                        vDataRow = Nothing

                        ' Buttons are re-enabled before the grid reloads with the parent journal
                        ' ID.
                        EnableButtons(True)
                        RefreshData(vintAdrJournalID)

                        _IsChanged = True
                    End If

                End If
            End If

        End If

    End Sub
    Private Sub bbiErinnTermin_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiErinnTermin.ItemClick
        'Geplanten Job Termin, Erinnerung
        Dim vstrIDRestore As String = ""
        Dim vstrParameter As String = ""
        ' An empty bbiNeu.Tag means browse mode, and only the focused row's ID is passed.
        ' Otherwise IdAdrJournal is passed together with the current editor values, giving
        ' "ID||*||from date||*||from time||*||to date||*||to time||*||subject||*||note".
        If bbiNeu.Tag = "" Then
            If gvJournal.FocusedRowHandle >= 0 Then
                vstrIDRestore = gvJournal.GetDataRow(gvJournal.FocusedRowHandle)("ID").ToString
            End If
        Else
            vstrParameter = deFrom.Text & "||*||" & teTimeFrom.Text & "||*||" & deTo.Text & "||*||" & teTimeTo.Text & "||*||" & uctBetreff.Value & "||*||" & ucrNotiz.Value
            vstrIDRestore = IdAdrJournal
        End If
        ' With no row and no journal ID, no scheduler is opened.
        If vstrIDRestore = "" Then
            Exit Sub
        End If

        vstrParameter = vstrIDRestore & IIf(vstrParameter = "", "", "||*||" & vstrParameter)
        c_mdiRun.RunF_Scheduler("ADR_JOURNAL", vstrParameter)

    End Sub
    Private Sub bbiAnruf_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAnruf.ItemClick
        ' Starts a phone call for the current address, with the parent form as owner.
        C_Adr.PhoneCall(ParentForm, IdAdr)
    End Sub



    Private Sub bbiEmailImport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmailImport.ItemClick
        If IsReadOnly Then
            Meldung("FE-G1-25")
            Return
        End If
        ' The import form runs for IdAdr and is disposed afterwards. RefreshData(0) then reloads
        ' the grid whether or not anything was imported.
        Dim frm = New F_OutlookImport()
        frm.Run(IdAdr)
        frm.Dispose()
        RefreshData(0)
    End Sub

#End Region

#End Region



End Class
