' Implements the order form's ribbon actions (cancel, close, save and close, info, edit), opens
' stored order and journal documents from the database, and wires three address pickers. The
' selected tab page decides what Cancel, Info and Edit act on. The code treats an enabled save
' button as edit mode: closing is refused in that state, and save-and-close only closes once the
' edit button is enabled again. To open a document, its bytes are written into the Windows temp
' path, checked with IsPathInside, and recorded in the shared alOpenFile list before the file is
' opened.
Imports ObneZo.c_mdiRun
Imports System.IO
Imports DevExpress.Data.Utils
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraLayout.Helpers
Imports MidetorAI
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports CalneRio
Imports MidetorNGgen

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Cancel leaves edit mode first, before any tab-specific reload runs.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)

        ' An order ID of zero means the order was never saved, so there is no stored state to
        ' reload and the form simply closes.
        If IdAuftragKopf = 0 Then
            Me.Close()
            Exit Sub
        End If
        Dim strTabName As String

        ' Select Case True runs only the first branch whose condition is true, so the name of the
        ' selected tab page acts as the dispatch key.
        strTabName = DirectCast(xtcAuftrag.SelectedTabPage, System.Windows.Forms.Control).Name
        Select Case True
            ' The documents tab has nothing to reload on cancel.
            Case strTabName = xtpDokumente.Name
            ' The "NEW" tag on bbiNeu marks a journal entry that was created but never saved;
            ' cancel deletes it through ID_Journal.
            Case strTabName = xtpJournale.Name
                'Wurde ein Eintrag erzeugt, aber nicht geschrieben, so wird dieser wieder gelöscht
                If bbiNeu.Tag = "NEW" Then DeleteJournal(ID_Journal)
                gvJournal_FocusedRowChanged(Nothing, Nothing)
            ' The HAB tab reloads the head, the HAB data and the marketing data together.
            Case strTabName = xtpHab.Name
                RefreshKopf()
                RefreshHab()
                RefreshAuftragVermarktung()
            ' Every other tab reloads only the order head.
            Case Else
                RefreshKopf()
        End Select

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing runs in a fixed order: the CLOSE addon, then saving the layout, then releasing the
    ''' lock, then notifying the MDI parent.
    ''' </summary>
    Private Sub F_Auftrag_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the order is still in edit mode.
        If bbiSpeichern.Enabled Then
            Call C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Exclamation, "", "")
            ' Cancelling the close and returning early skips the unlock and the MDI notification,
            ' so the order stays locked and registered.
            e.Cancel = True
            Return
        End If
        ExecuteCustomAddon("CLOSE")
        ' The form position is saved together with the layouts of the listed grids, including the
        ' grid inside ucEudrData.
        C_Position.SaveFormDX(Me, {gcInfo, gcAbrechnung, gcHabdaten, gcDef_Stamm, ucEudrData.Grid})
        ' The record lock is only held for an existing order opened writable.
        If Not bolReadOnly AndAlso IdAuftragKopf <> 0 Then
            C_Lock.LockOff("ID_AUFTRAG_KOPF", IdAuftragKopf)
        End If
        ' The MDI parent receives the window handle, the change flag and the order ID.
        c_mdi.MDIFormClose(Me.Handle, bolChange, IdAuftragKopf)
    End Sub

    ''' <summary>
    ''' Shown fires after the form is first displayed, so a new order starts edit mode automatically
    ''' only once, when it opens.
    ''' </summary>
    Private Sub F_Auftrag_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' A new order opens directly in edit mode.
        If IdAuftragKopf = 0 AndAlso bbiBearbeiten.Enabled Then bbiBearbeiten.PerformClick()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' PerformClick runs the save handler synchronously, so the check that follows sees the
        ' button state left by the save.
        bbiSpeichern.PerformClick()
        'Close nur aufrufen, wenn der Edit/Save Modus verlassen wurde
        If bbiBearbeiten.Enabled Then bbiClose.PerformClick()
    End Sub


    ''' <summary>
    ''' Works in two passes over the selected tab: first it checks that a record exists, then it
    ''' opens F_DetailInfo with that record's ID and table name. For example, on the quote tab with
    ''' IdAuftragAngebot = 0, FE-GL-01 is shown and no dialog opens.
    ''' </summary>
    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim ok As Boolean = True
        Select Case True
            Case DirectCast(xtcAuftrag.SelectedTabPage, System.Windows.Forms.Control).Name = xtpKalkulation.Name
                ok = IdAuftrag_Kalkul <> 0
            Case DirectCast(xtcAuftrag.SelectedTabPage, System.Windows.Forms.Control).Name = xtpAngebot.Name
                ok = IdAuftragAngebot <> 0
            Case DirectCast(xtcAuftrag.SelectedTabPage, System.Windows.Forms.Control).Name = xtpBestatigung.Name
                ok = IdAuftragBestat <> 0
            Case DirectCast(xtcAuftrag.SelectedTabPage, System.Windows.Forms.Control).Name = xtpAbnahme.Name
                ok = IdAuftragAbnahme <> 0
            Case DirectCast(xtcAuftrag.SelectedTabPage, System.Windows.Forms.Control).Name = xtpDokumente.Name
                ok = gvDokumente.FocusedRowHandle >= 0
            Case DirectCast(xtcAuftrag.SelectedTabPage, System.Windows.Forms.Control).Name = xtpJournale.Name
                ok = gvJournal.FocusedRowHandle >= 0
        End Select
        ' Tabs that are not listed keep ok = True and fall through to the order-head record.
        If Not ok Then
            C_MssgBox.Meldung("FE-GL-01", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
            Exit Sub
        End If
        ' A new detail dialog is created for each click and disposed once Run returns.
        Dim frm As New F_DetailInfo

        With DirectCast(xtcAuftrag.SelectedTabPage, System.Windows.Forms.Control)
            Select Case True
                Case .Name = xtpKalkulation.Name
                    frm.Run(CStr(IdAuftrag_Kalkul), "AUFTRAG_KOPF_WAREN")
                Case .Name = xtpAngebot.Name
                    frm.Run(CStr(IdAuftragAngebot), "AUFTRAG_KOPF_WAREN")
                Case .Name = xtpBestatigung.Name
                    frm.Run(CStr(IdAuftragBestat), "AUFTRAG_KOPF_WAREN")
                Case .Name = xtpAbnahme.Name
                    frm.Run(CStr(IdAuftragAbnahme), "AUFTRAG_KOPF_WAREN")
                Case .Name = xtpJournale.Name
                    ' On the journal and document tabs, the ID comes from the focused grid row
                    ' rather than from a form field.
                    frm.Run(CStr(gvJournal.GetFocusedRowCellValue("ID")), "AUFTRAG_JOURNAL")
                Case .Name = xtpDokumente.Name
                    frm.Run(CStr(gvDokumente.GetFocusedRowCellValue("ID")), "AUFTRAG_DOKUMENTE")
                Case Else
                    ' All remaining tabs show the order head itself under the table name
                    ' AUFTRAG_KOPF.
                    frm.Run(IdAuftragKopf, "AUFTRAG_KOPF")
            End Select
        End With
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' On the quote, billing and document tabs, Edit opens the focused record in its own form
    ''' instead of switching this form into edit mode. Only the remaining tabs enter edit mode.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Select Case True

            Case DirectCast(xtcAuftrag.SelectedTabPage, System.Windows.Forms.Control).Name = xtpAngegote.Name
                If gvAngebote.FocusedRowHandle >= 0 Then
                    Dim dtFrmType As DataTable
                    Dim strBV As String
                    strBV = ""
                    ' The quote's address type selects the form variant. For example, a TYP value
                    ' of X gives "ANGEBOTFA_X". If the join finds no row, strBV stays empty and
                    ' nothing opens.
                    dtFrmType = C_Data.Table("SELECT T_KAT_ADRESS.TYP FROM ANGEBOT_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS WHERE ANGEBOT_KOPF.ID = " & gvAngebote.GetFocusedRowCellValue("ID"))
                    If dtFrmType.Rows.Count > 0 Then strBV = "ANGEBOTFA_" & dtFrmType.Rows(0)("TYP").ToString
                    dtFrmType = Nothing
                    If strBV <> "" Then RunF_Angebot(Me, gvAngebote.GetFocusedRowCellValue("ID"), strBV)
                Else
                    C_MssgBox.Meldung("FE-GL-50", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
                End If
            Case DirectCast(xtcAuftrag.SelectedTabPage, System.Windows.Forms.Control).Name = xtpAbrechnung.Name
                If gvAbrechnung.FocusedRowHandle >= 0 Then
                    ' Invoices always open with the RECHFA_KUNDE variant.
                    RunF_Rech(Me, gvAbrechnung.GetFocusedRowCellValue("ID"), "RECHFA_KUNDE")
                Else
                    C_MssgBox.Meldung("FE-GL-50", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
                End If
            Case DirectCast(xtcAuftrag.SelectedTabPage, System.Windows.Forms.Control).Name = xtpDokumente.Name
                If gvDokumente.FocusedRowHandle >= 0 Then
                    ' On the documents tab, Edit means opening the stored file.
                    OpenAuftragDok()
                Else
                    C_MssgBox.Meldung("FE-GL-01", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
                End If

            Case Else
                ' On the journal tab, a focused master row is required. If a detail view has
                ' focus, its attached document is opened instead of entering edit mode.
                If DirectCast(xtcAuftrag.SelectedTabPage, System.Windows.Forms.Control).Name = xtpJournale.Name Then
                    If gvJournal.FocusedRowHandle < 0 Then
                        C_MssgBox.Meldung("FE-GL-01", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
                        Exit Sub
                    End If


                    Dim view As GridView = DirectCast(gcJournal.FocusedView, GridView)
                    ' Views(0) is the grid's main view, so any other focused view is a detail
                    ' view.
                    If view IsNot gcJournal.Views(0) Then
                        If DirectCast(gcJournal.FocusedView, GridView).FocusedRowHandle < 0 Then
                            C_MssgBox.Meldung("FE-GL-01", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
                            Exit Sub
                        Else
                            OpenJournalDok()
                            Exit Sub
                        End If
                    End If
                End If

                ' Clearing the tag stops a later Cancel from deleting an existing journal entry as
                ' if it were new.
                bbiNeu.Tag = "" 'Neu-Flag löschen

                EnableButtons(False)
                ' The EDIT addon runs only if EnableButtons actually switched the form into edit
                ' mode, which is checked through the save button.
                If bbiSpeichern.Enabled Then ExecuteCustomAddon("EDIT")


                If DirectCast(xtcAuftrag.SelectedTabPage, System.Windows.Forms.Control).Name = xtpJournale.Name Then
                    ' Remembers which journal entry is being edited, for use by later journal
                    ' actions such as the delete on cancel.
                    ID_Journal = gvJournal.GetFocusedRowCellValue("ID")
                    C_Focus.SetFocus(Me, teTimeFrom)
                Else
                    C_Focus.SetFocus(Me, uctAufragsNummer)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Returns True when AUFTRAG_WAREN has at least one row with the same head ID and TYP as the
    ''' given AUFTRAG_KOPF_WAREN row.
    ''' </summary>
    Private Function ExistArtikel(pID_AUFTRAG_KOPF_WAREN As Integer) As Boolean
        Dim strSQL As String
        Dim dt As DataTable
        strSQL = "SELECT AUFTRAG_WAREN.ID FROM AUFTRAG_KOPF_WAREN INNER JOIN AUFTRAG_WAREN ON AUFTRAG_WAREN.ID_AUFTRAG_KOPF = AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF AND AUFTRAG_KOPF_WAREN.TYP = AUFTRAG_WAREN.TYP WHERE AUFTRAG_KOPF_WAREN.ID = " & pID_AUFTRAG_KOPF_WAREN
        dt = C_Data.Table(strSQL)
        Return dt.Rows.Count > 0
    End Function
    ''' <summary>
    ''' Loads the focused document's bytes, then its file name and IST_ZIP flag. The bytes are
    ''' written either as a single temp file or as a zip that is extracted into a folder, and the
    ''' resulting file is opened.
    ''' </summary>
    Private Sub OpenAuftragDok()
        Dim DocBytes As Byte()
        DocBytes = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM AUFTRAG_DOKUMENTE WHERE ID = " & gvDokumente.GetFocusedRowCellValue("ID"))
        ' If no bytes are stored, the method returns without a message.
        If DocBytes Is Nothing Then Exit Sub
        Dim strFileName As String = ""
        ' Pfad zur temporären Datei erstellen
        Dim tempFilePath As String


        '2023-01-04 ZIP Handling
        Dim tmpDt As DataTable
        Dim isDocReadOnly As Boolean
        ' The second query supplies the stored file name and the zip flag.
        tmpDt = C_Data.Table("SELECT DOKUMENT, IST_ZIP FROM  AUFTRAG_DOKUMENTE DOC WHERE ID=0" & gvDokumente.GetFocusedRowCellValue("ID").ToString)
        If tmpDt.Rows.Count = 0 Then Exit Sub

        strFileName = tmpDt.Rows(0).Item("DOKUMENT").ToString

        ' The IST_ZIP value stored here chooses between the single-file branch and the zip branch.
        isDocReadOnly = tmpDt.Rows(0).Item("IST_ZIP")

        tmpDt = Nothing
        Dim winPath As String
        '2025-12-07 WINDOWS TEMP
        winPath = C_SharedData.WindowsTempPath
        ' An empty or missing temp path stops the method with FE-GL-47, which names the path.
        If winPath = "" Or Not IO.Directory.Exists(winPath) Then
            C_MssgBox.Meldung("FE-GL-47{" & winPath & "}", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
            Exit Sub
        End If

        'Der Pfad für ist mit c:\temp nicht abgeschlossen
        If Strings.Right(winPath, 1) = "\" Then winPath = winPath.Substring(0, winPath.Length - 1)
        'Ein Dokument
        If Not isDocReadOnly Then

            ' The stored name is combined with the temp folder; the trailing backslash was trimmed
            ' above so later concatenations get exactly one separator. A rooted name or one
            ' containing .. could resolve outside the folder, and IsPathInside rejects that with
            ' FE-GL-66.
            tempFilePath = Path.Combine(winPath, strFileName)
            If Not IsPathInside(winPath, tempFilePath) Then
                C_MssgBox.Meldung("FE-GL-66{" & tempFilePath & "}{}", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
                Exit Sub
            End If
            Try
                ' An existing temp copy is deleted and then recreated with FileMode.Create, so the
                ' newest bytes from the database are always written.
                If IO.File.Exists(tempFilePath) Then IO.File.Delete(tempFilePath)

                ' Datenstrom zur Datei erstellen und in die Datei schreiben
                Using fsDoc As New FileStream(tempFilePath, FileMode.Create, FileAccess.Write)
                    fsDoc.Write(DocBytes, 0, DocBytes.Length)
                End Using

                'alOpenFile ist ein Module Level ArrayListe mir allen geöffneten Dateien _
                'Sie wird benötigt, um zu Prüfen ob eine Datei bereits geöffnet ist.
                'Um die Datei zu öffnen wird immer die aktuellste Datei geöffnet. Dies wurde
                'so festgelegt um Probem bei Dokumenten-replace-aktionen zu vermeiden.
                'Die Replace Aktion wird über den Rechtsklick im Dok-Preview ausgelöst
                For intx As Integer = alOpenFile.Count - 1 To 0 Step -1
                    ' The backwards loop removes every earlier entry for this path without
                    ' skipping elements when Remove shifts the list, so each path appears once.
                    If alOpenFile(intx)(0) = tempFilePath Then
                        alOpenFile.Remove(alOpenFile(intx))
                    End If
                Next
                ' FileInfo is read after the write, so the recorded timestamp is this write's
                ' time. The path, timestamp, document ID and type DOCUMENT are stored together.
                Dim fi As FileInfo = New FileInfo(tempFilePath)
                'alOpenFile enthält neu auch Id und type
                alOpenFile.Add(New Object() {tempFilePath, c_format.to_string(fi.LastWriteTime, "dd.MM.yyyy HH:mm:ss"), gvDokumente.GetFocusedRowCellValue("ID"), "DOCUMENT"})
                C_PrintXtra.OpenFile(tempFilePath)
            Catch ex As Exception
                ' Any I/O or open failure is reported as FE-GL-66, with the path and the full
                ' exception text.
                C_MssgBox.Meldung("FE-GL-66{" & tempFilePath & "}{" & vbCrLf & ex.ToString & "}", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
            End Try
        Else
            'ZIP Dokument
            Dim tempZipFilePath As String
            Dim tempDirectory As String
            ' The zip file and the extraction folder are named after the file name without its
            ' extension. For example, plan.pdf gives temp\plan.zip and the folder temp\plan, and
            ' the file opened is temp\plan\plan.pdf. A name with no dot, such as plan, gives
            ' plan.zip and the folder plan.
            If strFileName.Contains(".") Then
                tempZipFilePath = winPath + "\" + strFileName.Substring(0, strFileName.LastIndexOf(".")) + ".zip"
                tempDirectory = winPath + "\" + strFileName.Substring(0, strFileName.LastIndexOf("."))
            Else
                tempZipFilePath = winPath + "\" + strFileName + ".zip"
                tempDirectory = winPath + "\" + strFileName
            End If

            ' Three checks: the zip and the folder must lie inside the temp path, and the file to
            ' open must lie inside the folder.
            If Not IsPathInside(winPath, tempZipFilePath) OrElse Not IsPathInside(winPath, tempDirectory) OrElse Not IsPathInside(tempDirectory, tempDirectory + "\" + strFileName) Then
                C_MssgBox.Meldung("FE-GL-66{" & tempDirectory + "\" + strFileName & "}{}", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
                Exit Sub
            End If

            Try

                ' Earlier extraction results are removed first, because extracting onto files that
                ' already exist throws.
                If IO.Directory.Exists(tempDirectory) Then IO.Directory.Delete(tempDirectory, True)
                If IO.File.Exists(tempZipFilePath) Then IO.File.Delete(tempZipFilePath)

                Using fsZip As New FileStream(tempZipFilePath, FileMode.Create, FileAccess.Write)
                    fsZip.Write(DocBytes, 0, DocBytes.Length)
                End Using

                ' The archive is expected to contain a file named like the stored document name at
                ' its root; that file is the one opened.
                System.IO.Compression.ZipFile.ExtractToDirectory(tempZipFilePath, tempDirectory)


                Dim fi As FileInfo = New FileInfo(tempDirectory + "\" + strFileName)
                For i As Integer = alOpenFile.Count - 1 To 0 Step -1
                    If alOpenFile(i)(0) = tempDirectory + "\" + strFileName Then
                        alOpenFile.Remove(alOpenFile(i))
                    End If
                Next
                ' Extracted files are registered with the same DOCUMENT type as single files.
                alOpenFile.Add(New Object() {tempDirectory + "\" + strFileName, c_format.to_string(fi.LastWriteTime, "dd.MM.yyyy HH:mm:ss"), gvDokumente.GetFocusedRowCellValue("ID"), "DOCUMENT"})
                C_PrintXtra.OpenFile(tempDirectory + "\" + strFileName)

            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-66{" & tempDirectory + "\" + strFileName & "}{" & vbCrLf & ex.ToString & "}", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Opens the document attached to the focused row of the journal's detail view, following the
    ''' same temp-file pattern. Unlike OpenAuftragDok, missing bytes produce the FE-AD-21 message.
    ''' </summary>
    Private Sub OpenJournalDok()
        Dim DocBytes As Byte()
        DocBytes = C_Data.VarBinaryValue("SELECT DOKUMENT FROM AUFTRAG_JOURNAL_DOKUMENTE WHERE ID = " & DirectCast(gcJournal.FocusedView, DevExpress.XtraGrid.Views.Grid.GridView).GetFocusedRowCellValue("ID"))
        If DocBytes Is Nothing Then
            C_MssgBox.Meldung("FE-AD-21", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
            Exit Sub
        End If
        ' Pfad zur temporären Datei erstellen

        Dim winPath As String
        '2025-12-07 WINDOWS TEMP
        winPath = C_SharedData.WindowsTempPath
        If winPath = "" Or Not IO.Directory.Exists(winPath) Then
            C_MssgBox.Meldung("FE-GL-47{" & winPath & "}", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
            Exit Sub
        End If


        'Der Pfad für ist mit c:\temp nicht abgeschlossen
        If Strings.Right(winPath, 1) = "\" Then winPath = winPath.Substring(0, winPath.Length - 1)


        ' The file name comes from the detail row's DOKUMENTE_NAME column and is joined by
        ' concatenation; the containment check below guards the result.
        Dim tempFilePath As String = winPath & "\" & DirectCast(gcJournal.FocusedView, DevExpress.XtraGrid.Views.Grid.GridView).GetFocusedRowCellValue("DOKUMENTE_NAME").ToString

        If Not IsPathInside(winPath, tempFilePath) Then
            C_MssgBox.Meldung("FE-GL-66{" & tempFilePath & "}{}", C_Comm.EnumMssgBoxTyp.IC_MSSGBOX_CRITICAL, "", "")
            Exit Sub
        End If



        Try
            ' Deleting and then creating the file replaces any earlier copy with the stored bytes.
            If IO.File.Exists(tempFilePath) Then IO.File.Delete(tempFilePath)

            ' Datenstrom zur Datei erstellen und in die Datei schreiben
            Using fsDoc As New FileStream(tempFilePath, FileMode.Create, FileAccess.Write)
                fsDoc.Write(DocBytes, 0, DocBytes.Length)
            End Using


            Dim fi As FileInfo = New FileInfo(tempFilePath)
            ' Removes all earlier entries for this path before the fresh entry is added.
            For i As Integer = alOpenFile.Count - 1 To 0 Step -1
                If alOpenFile(i)(0) = tempFilePath Then
                    alOpenFile.Remove(alOpenFile(i))
                End If
            Next
            'alOpenFile enthält neu Id und type
            alOpenFile.Add(New Object() {tempFilePath, c_format.to_string(fi.LastWriteTime, "dd.MM.yyyy HH:mm:ss"), DirectCast(gcJournal.FocusedView, DevExpress.XtraGrid.Views.Grid.GridView).GetFocusedRowCellValue("ID"), "JOURNAL"})
            C_PrintXtra.OpenFile(tempFilePath)

        Catch ex As Exception
            ' Errors here show only the exception message, in a plain message box.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' GetFullPath resolves relative and .. segments, and a separator is appended to the base. For
    ''' example, base C:\temp becomes C:\temp\, so C:\temp2\a.pdf does not match, while
    ''' C:\temp\x\..\a.pdf resolves to C:\temp\a.pdf and does. The comparison ignores case, and any
    ''' path that makes GetFullPath throw counts as outside.
    ''' </summary>
    Private Shared Function IsPathInside(basePath As String, candidatePath As String) As Boolean
        Try
            Dim fullBase As String = Path.GetFullPath(basePath).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            Dim fullCandidate As String = Path.GetFullPath(candidatePath)
            Return fullCandidate.StartsWith(fullBase, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' An empty ID clears the label. Otherwise the label shows the address's short name, read from
    ''' the first row of the lookup.
    ''' </summary>
    Private Sub uchAftraggeber_ValueChanged() Handles uchAftraggeber.ValueChanged
        If uchAftraggeber.ValueID = "" Then
            lcAftraggeber.Text = ""
            Exit Sub
        Else
            Dim dt As DataTable
            dt = C_Data.Table("Select KURZBEZEICHNUNG FROM ADR WHERE ID = " & uchAftraggeber.ValueID)
            lcAftraggeber.Text = dt.Rows(0)(0).ToString
            dt = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Builds the picker's lookup query from the ADR_WALDB_KUNDE_HELP selection filtered by the
    ''' user's ACL. A WHERE clause is added only when the selection returns a condition.
    ''' </summary>
    Private Sub uchAftraggeber_ValueDataSource() Handles uchAftraggeber.ValueDataSource
        Dim strMainFrom As String = ""
        Dim strMainWhere As String = ""
        C_Selection.MainFromWhere("ADR_WALDB_KUNDE_HELP", strMainFrom, strMainWhere, C_SharedData.ID_ACL)
        C_Comm.uchSQL(uchAftraggeber, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG " &
                         "FROM " & strMainFrom &
                         IIf(strMainWhere = "", "", " WHERE " & strMainWhere))
    End Sub

    ''' <summary>
    ''' Opens the address search. Only when it returns True is ValuePressCtrlOK set to "ID", which
    ''' accepts the chosen address.
    ''' </summary>
    Private Sub uchAftraggeber_ValuePressCtrl() Handles uchAftraggeber.ValuePressCtrl
        Dim frm As New F_Adresse_Suchen
        If frm.Run(uchAftraggeber.ValueID, "ADR_WALDB_KUNDE_HELP", C_SharedData.ID_ACL) Then
            uchAftraggeber.ValuePressCtrlOK = "ID"
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Clicking the label opens the selected address, but only when an ID is set.
    ''' </summary>
    Private Sub lcAftraggeber_Click(sender As Object, e As EventArgs) Handles lcAftraggeber.Click
        If uchAftraggeber.ValueID <> "" Then
            RunF_Adr(Me, uchAftraggeber.ValueID, "")
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as the client picker, applied to the contact person field.
    ''' </summary>
    Private Sub uchAnsprechperson_ValueChanged() Handles uchAnsprechperson.ValueChanged
        If uchAnsprechperson.ValueID = "" Then
            lcAnsprechperson.Text = ""
            Exit Sub
        Else
            Dim dt As DataTable
            dt = C_Data.Table("Select KURZBEZEICHNUNG FROM ADR WHERE ID = " & uchAnsprechperson.ValueID)
            lcAnsprechperson.Text = dt.Rows(0)(0).ToString
            dt = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The contact person search uses the ADR_WALDB_KUNDE_ANSPP_HELP selection, not the client
    ''' selection.
    ''' </summary>
    Private Sub uchAnsprechperson_ValuePressCtrl() Handles uchAnsprechperson.ValuePressCtrl
        Dim frm As New F_Adresse_Suchen

        If frm.Run(uchAnsprechperson.ValueID, "ADR_WALDB_KUNDE_ANSPP_HELP", C_SharedData.ID_ACL) Then
            uchAnsprechperson.ValuePressCtrlOK = "ID"
        End If
        frm.Dispose()
    End Sub

    Private Sub lcAnsprechperson_Click(sender As Object, e As EventArgs) Handles lcAnsprechperson.Click
        If uchAnsprechperson.ValueID <> "" Then
            RunF_Adr(Me, uchAnsprechperson.ValueID, "")
        End If
    End Sub

    ''' <summary>
    ''' The lookup list for the contact person is built from the ANSPP selection, with the same
    ''' optional WHERE handling.
    ''' </summary>
    Private Sub uchAnsprechperson_ValueDataSource() Handles uchAnsprechperson.ValueDataSource
        Dim strMainFrom As String = ""
        Dim strMainWhere As String = ""
        C_Selection.MainFromWhere("ADR_WALDB_KUNDE_ANSPP_HELP", strMainFrom, strMainWhere, C_SharedData.ID_ACL)
        C_Comm.uchSQL(uchAnsprechperson, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG " &
                         "FROM " & strMainFrom &
                         IIf(strMainWhere = "", "", " WHERE " & strMainWhere))
    End Sub

    ''' <summary>
    ''' Shows the short name of the billing address, or clears the label when no ID is set.
    ''' </summary>
    Private Sub uchRechnungAn_ValueChanged() Handles uchRechnungAn.ValueChanged
        If uchRechnungAn.ValueID = "" Then
            lcRechnungAn.Text = ""
            Exit Sub
        Else
            Dim dt As DataTable
            dt = C_Data.Table("Select KURZBEZEICHNUNG FROM ADR WHERE ID = " & uchRechnungAn.ValueID)
            lcRechnungAn.Text = dt.Rows(0)(0).ToString
            dt = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The billing address picker uses the same client selection as the client picker.
    ''' </summary>
    Private Sub uchRechnungAn_ValueDataSource() Handles uchRechnungAn.ValueDataSource
        Dim strMainFrom As String = ""
        Dim strMainWhere As String = ""
        C_Selection.MainFromWhere("ADR_WALDB_KUNDE_HELP", strMainFrom, strMainWhere, C_SharedData.ID_ACL)
        C_Comm.uchSQL(uchRechnungAn, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG " &
                         "FROM " & strMainFrom &
                         IIf(strMainWhere = "", "", " WHERE " & strMainWhere))
    End Sub

    ''' <summary>
    ''' The search dialog result sets ValuePressCtrlOK only when a billing address is confirmed.
    ''' </summary>
    Private Sub uchRechnungAn_ValuePressCtrl() Handles uchRechnungAn.ValuePressCtrl
        Dim frm As New F_Adresse_Suchen
        If frm.Run(uchRechnungAn.ValueID, "ADR_WALDB_KUNDE_HELP", C_SharedData.ID_ACL) Then
            uchRechnungAn.ValuePressCtrlOK = "ID"
        End If
        frm.Dispose()
    End Sub

End Class
