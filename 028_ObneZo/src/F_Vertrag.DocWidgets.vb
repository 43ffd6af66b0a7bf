' Drives the contract form's widget view: it supplies the control for each widget document, swaps
' in an editor control when a document is maximized and reacts when it is restored. It also
' handles form closing and printing. Each maximize handler creates its editor once and keeps it on
' the document, so the editor's IsEditing and bolChange flags survive until restore. Closing reads
' those same editors to block the close while an edit is open. Printing builds the report, appends
' the stored attachments marked for printing, saves the merged PDF back to the contract record and
' shows it in the PDF document.
Imports System.IO
Imports DevExpress.Pdf
Imports DevExpress.XtraEditors
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio


Partial Public Class F_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Form Methoden"
    Private Sub F_Vertrag_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' AndAlso binds tighter than OrElse, so each line is its own null-check-and-test pair.
        ' MaximizedControl stays Nothing until that document is first maximized, so a document
        ' that was never opened cannot block the close.
        If Not IsNothing(docVertragKopf.MaximizedControl) AndAlso CType(docVertragKopf.MaximizedControl, ucVertragKopf_edit).IsEditing OrElse
           Not IsNothing(docZUSTEXT_RTF1.MaximizedControl) AndAlso CType(docZUSTEXT_RTF1.MaximizedControl, ucVertragZusTextRTF_edit).IsEditing OrElse
           Not IsNothing(docZUSTEXT_RTF2.MaximizedControl) AndAlso CType(docZUSTEXT_RTF2.MaximizedControl, ucVertragZusTextRTF_edit).IsEditing OrElse
           Not IsNothing(docAbschlag.MaximizedControl) AndAlso CType(docAbschlag.MaximizedControl, ucVertragAbschlag_edit).IsEditing OrElse
           Not IsNothing(docMengen.MaximizedControl) AndAlso CType(docMengen.MaximizedControl, ucVertragMengen_edit).IsEditing OrElse
           Not IsNothing(docLiefer.MaximizedControl) AndAlso CType(docLiefer.MaximizedControl, ucVertragLiefer_edit).IsEditing OrElse
           Not IsNothing(docZert.MaximizedControl) AndAlso CType(docZert.MaximizedControl, ucVertragZert_edit).IsEditing OrElse
           Not IsNothing(docPreis.MaximizedControl) AndAlso CType(docPreis.MaximizedControl, ucBaseVertragPreis_Edit).IsEditing Then
            Call C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Exclamation, "", "")

            ' Cancelling here returns before anything is disposed or unlocked, so the form stays
            ' fully usable.
            e.Cancel = True
            Return
        End If

        ' New contracts skip CloseKopf. Existing ones may still veto the close, and a successful
        ' CloseKopf marks the form as changed for the MDI notification.
        If Not bolNew Then
            If Not CloseKopf() Then
                e.Cancel = True
                Return
            Else
                bolChange = True
            End If
        End If

        ' Config, addon and grid layout are saved before the disposals below, because SaveFormDX
        ' still reads objEUDR.Grid.
        objPreisInfo.SaveConfig()
        ExecuteCustomAddon("CLOSE")
        C_Position.SaveFormDX(Me, objEUDR.Grid)
        objKunde.Dispose()
        objKopfInfo.Dispose()
        objZusTextRTF1Info.Dispose()
        objZusTextRTF2Info.Dispose()
        objAbschlagInfo.Dispose()
        objZugeord.Dispose()
        objPDF.Dispose()
        dmVertrag.Dispose()

        ' The record lock on the contract head is released only for forms not opened read-only.
        If Not bolReadOnly Then
            C_Lock.LockOff("ID_VERTRAG_KOPF", IdVertragKopf)
        End If

        ' Passes the window handle, change flag and contract id to the MDI host as the last step.
        c_mdi.MDIFormClose(Me.Handle, bolChange, IdVertragKopf)
    End Sub

    ''' <summary>
    ''' Funktion zum Schliessen der Vertragskopfdaten
    ''' </summary>
    ''' <returns>False = Fehler </returns>
    Private Function CloseKopf() As Boolean
        ' Returns True unless the user declines the question, so a contract with a nonzero id
        ' always closes without asking.
        Dim retVal As Boolean = True
        Dim strErr As String = ""

        ' An id of 0 is the only case shown that yields an error text and so triggers the question
        ' below.
        If IdVertragKopf = 0 Then
            strErr = C_Loc.MeldungText("FE-VT-01")
        End If

        If strErr <> "" Then
            ' Yes deletes by the current id and lets the close go on; any other answer cancels the
            ' close through the False result.
            If C_MssgBox.Meldung("SI-VT-01{" & strErr & vbCrLf & "}", ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then
                c_vertrag.delete(IdVertragKopf, False)
            Else
                retVal = False
            End If
        End If

        Return retVal
    End Function
#End Region


#Region "Form WorkerView"

    ''' <summary>
    ''' The widget view asks for a control per document, and the document's Tag selects it. A tag
    ''' not listed leaves e.Control unset, so tags in the designer must match these strings exactly.
    ''' </summary>
    Private Sub wvVertrag_QueryControl(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs) Handles wvVertrag.QueryControl
        Select Case e.Document.Tag
            Case "KOPF" : e.Control = objKopfInfo
            Case "KUNDE" : e.Control = objKunde
            Case "ABSCHLAG" : e.Control = objAbschlagInfo
            Case "MENGEN" : e.Control = objMengenInfo
            Case "PREIS" : e.Control = objPreisInfo
            Case "ARTIKEL" : e.Control = objArtikelEdit
            Case "ZERT" : e.Control = objZertInfo
            Case "PDF" : e.Control = objPDF
            Case "ZUSTEXT_RTF1" : e.Control = objZusTextRTF1Info
            Case "ZUSTEXT_RTF2" : e.Control = objZusTextRTF2Info
            Case "LIEFER" : e.Control = objLiefer
            Case "ZUGEORD" : e.Control = objZugeord
            Case "EUDR" : e.Control = objEUDR
        End Select
    End Sub
#End Region


#Region "Bci events"
    Private Sub bbiAusdruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAusdruck.ItemClick
        ' Printing needs a saved contract; id 0 does nothing.
        If IdVertragKopf = 0 Then Return

        Dim strRep As String = ""
        ' The button Tag may hold a report file path. An empty Tag passes "" to ReportAktualize,
        ' while a Tag naming a missing file shows a message and stops printing.
        If bbiAusdruck.Tag <> "" Then
            If New FileInfo(bbiAusdruck.Tag).Exists Then
                strRep = bbiAusdruck.Tag
            Else
                C_MssgBox.Meldung("FE-GL-25 {" & bbiAusdruck.Tag & "}{" & bbiAusdruck.Caption & "}", ucMssgBoxTyp.Exclamation, "", "")
                Exit Sub
            End If
        End If

        ' ReportAktualize returns the path of the generated report file; an empty result skips
        ' merging, saving and display.
        Dim strReport As String = ReportAktualize(IdVertragKopf, strRep)

        Dim bolDialog As Boolean = False
        If strReport <> "" Then
            ' Only attachments flagged PDF_DRUCKEN = 1 are appended, in ORDNUNG order, after the
            ' report's own pages.
            Dim dt1 As DataTable = C_Data.Table("SELECT ID,DOKUMENT FROM VERTRAG_KOPF_DOKUMENTE WHERE PDF_DRUCKEN = 1 AND ID_VERTRAG_KOPF = " & IdVertragKopf & " ORDER BY ORDNUNG")
            If dt1.Rows.Count > 0 Then
                Using processor As New PdfDocumentProcessor
                    processor.LoadDocument(strReport)
                    Dim strPdf As String
                    Dim bytPdf() As Byte
                    For i = 0 To dt1.Rows.Count - 1
                        ' Each attachment is written to the temp folder under its stored file
                        ' name, replacing any file already there, so the processor can append it
                        ' from disk.
                        strPdf = Path.Combine(Path.GetTempPath(), dt1.Rows(i)("DOKUMENT").ToString)
                        bytPdf = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM VERTRAG_KOPF_DOKUMENTE WHERE ID = " & dt1.Rows(i)("ID"))
                        Try
                            If File.Exists(strPdf) Then
                                File.Delete(strPdf)
                            End If
                            Using exportStream = New FileStream(strPdf, FileMode.Create)
                                exportStream.Write(bytPdf, 0, bytPdf.Length)
                            End Using
                        Catch ex As Exception
                            C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & strPdf & vbCrLf & vbCrLf & ex.Message, ucMssgBoxTyp.Exclamation, "", "")
                            ' A failed write clears strPdf, so that attachment is skipped and the
                            ' loop moves on to the next one.
                            strPdf = ""
                        End Try

                        If strPdf <> "" Then
                            Try
                                ' The temp copy is deleted right after appending. If appending
                                ' fails, an error box is shown and that temp file is left in
                                ' place.
                                processor.AppendDocument(strPdf)
                                File.Delete(strPdf)
                            Catch ex As Exception
                                XtraMessageBox.Show($"{DateTime.Now:T} Error:{ex.Message} -> {strPdf}" & Environment.NewLine, "Fehlermeldung", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                        End If
                    Next
                    ' The merged result overwrites the report file. bolDialog becomes True
                    ' whenever at least one attachment row existed, even if every append failed.
                    processor.SaveDocument(strReport)
                    bolDialog = True
                End Using
            End If
            dt1 = Nothing

            If bolDialog Then
                Dim exportStream = New FileStream(strReport, FileMode.Open, FileAccess.Read)
                ' VB array bounds are inclusive, so Length - 1 as upper bound gives exactly Length
                ' bytes. For example, a 1000-byte file gives bytPdf(0 To 999).
                Dim bytPdf(exportStream.Length - 1) As Byte
                exportStream.ReadExactly(bytPdf, 0, exportStream.Length)
                exportStream.Close()
                ' The merged PDF bytes and its file name are stored on the contract head, and the
                ' PRINT addon runs only after this update.
                C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET  DOKUMENT = @DOKUMENT, DOKUMENT_FILE = @DOKUMENT_FILE WHERE ID = " & IdVertragKopf, C_Data.ParBindVarBinary("@DOKUMENT_FILE", bytPdf), New SqlParameter("@DOKUMENT", Path.GetFileName(strReport)))
                ExecuteCustomAddon("PRINT")
            End If

            ' The report is shown even when no attachments were merged. The caption keeps the text
            ' after the last backslash, so "C:\Temp\V12.pdf" becomes "V12.pdf".
            CType(docPDF.Control, ucVertragPDF).PDFfile = strReport
            docPDF.Caption = strReport.Substring(strReport.LastIndexOf("\") + 1)

            ' Posts system command &HF030 to the PDF document's parent window, the same call the
            ' restore handlers use on their own documents.
            DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docPDF.Control.Parent.Handle, &HF030)
        End If
    End Sub
#End Region


#Region "docWidget events"

    ''' <summary>
    ''' Maximizing the PDF collapses the form ribbon, shows the PDF control's own ribbon and locks
    ''' dragging. The Restored handler undoes each of these steps. sender is Object, so the
    ''' Properties access is late bound.
    ''' </summary>
    Private Sub docPdf_Maximized(ByVal sender As Object, ByVal e As EventArgs) Handles docPDF.Maximized
        rcVertrag.Minimized = True
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucVertragPDF).rcPdf.Visible = True
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub

    Private Sub docPdf_Restored(ByVal sender As Object, ByVal e As EventArgs) Handles docPDF.Restored
        rcVertrag.Minimized = False
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucVertragPDF).rcPdf.Visible = False
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

    ''' <summary>
    ''' The editor is created only on the first maximize and then reused, which keeps its edit state
    ''' between maximize and restore.
    ''' </summary>
    Private Sub docVertragKopf_Maximized(ByVal sender As Object, ByVal e As EventArgs) Handles docVertragKopf.Maximized
        Dim setEdit As Boolean
        With CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)
            If .MaximizedControl Is Nothing Then
                .MaximizedControl = New ucVertragKopf_edit
            End If
        End With

        ' Or does not short-circuit, so the editor's IsEditing is read even for new contracts. A
        ' new contract or an unfinished edit reopens the editor in edit mode.
        If bolNew Or CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragKopf_edit).IsEditing Then
            setEdit = True
        End If

        ' BeginUpdate/EndUpdate bracket the editor load and the ribbon changes so the document is
        ' updated as one step.
        CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).BeginUpdate()
        ' The read-only flag combines the form's read-only mode, the locked checkbox and a
        ' Rahmenvertrag button tagged "DISABLE". The same expression is passed to every editor and
        ' info control in this file.
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragKopf_edit).Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE", setEdit, typKat, 0)
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragKopf_edit).PerformLayout()
        rcVertrag.Minimized = True
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).EndUpdate()
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub

    Private Sub docVertragKopf_Restored(ByVal sender As Object, ByVal e As EventArgs) Handles docVertragKopf.Restored
        ' Restore assumes the editor exists, which holds because Maximized always creates it
        ' first.
        Dim uct As ucVertragKopf_edit = CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragKopf_edit)

        With uct
            ' While still editing, the user is warned and the system command is posted to the head
            ' document's parent window instead of accepting the restore.
            If .IsEditing Then
                Call C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Exclamation, "", "")
                DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docVertragKopf.Control.Parent.Handle, &HF030)
            Else
                If .bolChange Then
                    ' A saved new contract returns its id through GetNewID; for example, 0 becomes
                    ' the new id. Caption, partner, customer and both additional texts are then
                    ' reloaded for that id.
                    If IdVertragKopf <> .GetNewID Then
                        IdVertragKopf = .GetNewID
                        RefreshCaption()

                        ' [TFS 4978] - neu laden bei neuen Vertrag
                        c_vertrag.ShowPartner("", IdVertragKopf, typKat, 0)

                        CType(docKunde.Control, ucVertragKunde).Run(IdVertragKopf)

                        objZusTextRTF1Info.Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE", 1)
                        objZusTextRTF2Info.Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE", 2)
                    End If
                    ' After any saved change the head info control and ribbon state are refreshed,
                    ' and bolNew is cleared so FormClosing will run CloseKopf later.
                    CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucVertragKopf_info).Run(IdVertragKopf)
                    RefreshBci()
                    EnableButtons()
                    bolChange = True
                    bolNew = False

                ElseIf IdVertragKopf = 0 Then
                    ' Restoring an unsaved new contract with no changes asks the question. Yes
                    ' closes the form, which runs FormClosing, and No posts the system command
                    ' again.
                    If C_MssgBox.Meldung("SI-VT-01{}", ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then
                        Me.Close()
                    Else
                        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docVertragKopf.Control.Parent.Handle, &HF030)
                    End If
                End If
            End If

            ' Closing() runs on the editor in every branch, including the still-editing one.
            .Closing()

        End With

        rcVertrag.Minimized = False
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

    Private Sub docZUSTEXT_RTF1_Maximized(ByVal sender As Object, ByVal e As EventArgs) Handles docZUSTEXT_RTF1.Maximized
        Dim setEdit As Boolean
        With CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)
            If .MaximizedControl Is Nothing Then
                .MaximizedControl = New ucVertragZusTextRTF_edit
            End If
        End With

        ' Unlike the head editor, these text editors reopen in edit mode only when an edit is
        ' still open, not merely because the contract is new.
        If CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragZusTextRTF_edit).IsEditing Then
            setEdit = True
        End If

        ' The last argument picks which additional text is edited: 1 here, 2 for the second text
        ' document.
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragZusTextRTF_edit).Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE", setEdit, 1)
        rcVertrag.Minimized = True
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub

    Private Sub docZUSTEXT_RTF1_Restored(ByVal sender As Object, ByVal e As EventArgs) Handles docZUSTEXT_RTF1.Restored
        With CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragZusTextRTF_edit)
            If .IsEditing Then
                Call C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Exclamation, "", "")
                DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docZUSTEXT_RTF1.Control.Parent.Handle, &HF030)
            Else
                ' A saved change refreshes ribbon state and the matching info control with the
                ' same text number.
                If .bolChange Then
                    RefreshBci()
                    EnableButtons()
                    CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucVertragZusTextRTF_info).Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE", 1)
                    bolChange = True

                ElseIf IdVertragKopf = 0 Then
                    ' Unlike the head document, an unchanged restore with id 0 closes the form
                    ' without asking.
                    Me.Close()
                End If
            End If
        End With
        rcVertrag.Minimized = False
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

    Private Sub docZUSTEXT_RTF2_Maximized(ByVal sender As Object, ByVal e As EventArgs) Handles docZUSTEXT_RTF2.Maximized
        Dim setEdit As Boolean
        With CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)
            If .MaximizedControl Is Nothing Then
                .MaximizedControl = New ucVertragZusTextRTF_edit
            End If
        End With

        If CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragZusTextRTF_edit).IsEditing Then
            setEdit = True
        End If

        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragZusTextRTF_edit).Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE", setEdit, 2)

        rcVertrag.Minimized = True
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub

    Private Sub docZUSTEXT_RTF2_Restored(ByVal sender As Object, ByVal e As EventArgs) Handles docZUSTEXT_RTF2.Restored
        With CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragZusTextRTF_edit)
            If .IsEditing Then
                Call C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Exclamation, "", "")
                DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docZUSTEXT_RTF2.Control.Parent.Handle, &HF030)
            Else
                If .bolChange Then
                    RefreshBci()
                    EnableButtons()
                    CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucVertragZusTextRTF_info).Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE", 2)
                    bolChange = True

                ElseIf IdVertragKopf = 0 Then
                    ' Same as the first text: an unchanged restore with no contract id closes the
                    ' form directly.
                    Me.Close()
                End If
            End If
        End With
        rcVertrag.Minimized = False
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

    Private Sub docAbschlag_Maximized(ByVal sender As Object, ByVal e As EventArgs) Handles docAbschlag.Maximized
        Dim setEdit As Boolean
        With CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)
            If .MaximizedControl Is Nothing Then
                .MaximizedControl = New ucVertragAbschlag_edit
            End If
        End With

        If CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragAbschlag_edit).IsEditing Then
            setEdit = True
        End If

        ' The discount editor gets no text number; otherwise the lazy creation and edit-mode rule
        ' match the text documents.
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragAbschlag_edit).Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE", setEdit)
        rcVertrag.Minimized = True
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        ' The editor's saved layout is loaded after Run, on the late-bound maximized control.
        C_Position.LoadUctDX(sender.maximizedcontrol)
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub
#End Region


End Class
