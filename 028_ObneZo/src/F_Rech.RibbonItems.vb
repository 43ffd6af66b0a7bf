' Extends the invoice editing form with its ribbon button handlers, all keyed on the current
' invoice header `IdRechKopf`. They pick the column model for the article grid, lock and unlock
' the invoice, and delete down payments and additional texts. They also view and print the
' generated PDFs, send, and build XRechnung XML. Most editing handlers first check `bolReadOnly`
' and the lock check item `bciGesperrt`, then write to the database. Afterwards they rerun the
' affected info controls and `RefreshCaption` so the form shows the new state.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports DorlaVex
Imports LanviVo
Imports CalneRio
Imports ValvaLia

Partial Public Class F_Rech
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Public"

    ''' <summary>
    ''' Chooses the article grid's column model and passes its definition string to
    ''' `objArtikelEdit.ModelSet`. With `pIdModel` 0, the stored `CONFIG_WAREN` of the invoice is
    ''' tried first, then the standard model for the relation. A stored config that equals the
    ''' standard model's text adopts that model's ID. A stored config that differs keeps `pIdModel`
    ''' at 0 and is applied as raw text.
    ''' </summary>
    Private Sub InitModelle_Spalten(Optional pIdModel As Integer = 0)
        Dim strSQL As String = ""
        Dim dt As DataTable
        If pIdModel = 0 Then
            strSQL = C_Data.Table("SELECT CONFIG_WAREN FROM RECH_KOPF WHERE ID  = " & IdRechKopf).Rows(0).Item("CONFIG_WAREN").ToString
            ' A stored config starting with "|" counts as no stored model, so the standard model
            ' is used instead.
            If Mid(strSQL, 1, 1) = "|" Then
                strSQL = ""
            End If
            dt = C_Data.Table(C_Uni.StandardModel("VIEW_RECH_ARTIKEL" & KatTyp))
            If dt.Rows.Count <> 0 Then
                If strSQL = "" Then
                    pIdModel = dt.Rows(0).Item("ID")
                    strSQL = dt.Rows(0).Item("MODEL").ToString
                Else
                    If strSQL = dt.Rows(0).Item("MODEL").ToString Then
                        pIdModel = dt.Rows(0).Item("ID")
                    End If
                End If
            End If
            dt = Nothing
        End If
        If strSQL = "" Then
            ' Fallback definition used when neither the invoice nor a standard model supplies one.
            strSQL = "105;103|0|0"
        End If
        bbiModel_Spalten.Caption = ColString("214")
        bbiModel_Spalten.Tag = ""
        Dim dtModelle_Spalten As DataTable = C_Data.Table("wfp_MODELS_REL_SEL", C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("RELATION", 70, "VIEW_RECH_ARTIKEL" & KatTyp))
        For i As Integer = 0 To dtModelle_Spalten.Rows.Count - 1
            ' Matches by `MODEL` text when no ID is known, otherwise by ID. The loop does not stop
            ' early, so the last matching row sets the caption and tag. With no match, the default
            ' caption from `ColString("214")` and an empty tag remain.
            If IIf(pIdModel = 0, dtModelle_Spalten.Rows(i).Item("MODEL").ToString = strSQL, dtModelle_Spalten.Rows(i).Item("ID").ToString = pIdModel) Then
                bbiModel_Spalten.Caption = dtModelle_Spalten.Rows(i).Item("NAME").ToString
                bbiModel_Spalten.Tag = dtModelle_Spalten.Rows(i).Item("ID").ToString
            End If
        Next
        dtModelle_Spalten = Nothing
        SetCaptionArt()
        If pIdModel <> 0 Then
            ' A known ID reloads the definition from `MODELS`, replacing the text found above
            ' before it reaches `ModelSet`.
            strSQL = C_Data.Table("SELECT MODEL FROM MODELS WHERE ID = " & pIdModel).Rows(0).Item(0).ToString
        End If
        objArtikelEdit.ModelSet(strSQL)
    End Sub
    Private Sub bbiModel_Spalten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModel_Spalten.ItemClick
        ' Builds the picker list as a `UNION ALL` of literal rows. Row ID 0 carries the default
        ' caption and stands for "no model". Single quotes in names are doubled so they stay
        ' inside the SQL string literals.
        Dim strSQL As String = "SELECT 0 AS ID,'" & ColString("214").ToString.Replace("'", "''") & "' AS SHORT"
        Dim dtModelle_Spalten As DataTable = C_Data.Table("wfp_MODELS_REL_SEL", C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("RELATION", 70, "VIEW_RECH_ARTIKEL" & KatTyp))
        For i As Integer = 0 To dtModelle_Spalten.Rows.Count - 1
            strSQL &= " UNION ALL SELECT " & dtModelle_Spalten.Rows(i).Item("ID") & ",'" & dtModelle_Spalten.Rows(i).Item("NAME").ToString.Replace("'", "''") & "'"
        Next
        dtModelle_Spalten = Nothing
        strSQL = "SELECT ID,SHORT FROM (" & strSQL & ") A"

        ' The current tag becomes the preselected ID. An empty tag gives "0", which is 0, and tag
        ' "17" gives "017", which is 17. After `GridHelp` the code treats `Start` as the chosen
        ' ID.
        Dim Start As Integer = "0" & bbiModel_Spalten.Tag
        If C_Position.GridHelp(Me, "", Start, strSQL) Then
            ' The read-only and lock checks run only after a selection, so the user is told after
            ' picking.
            If bolReadOnly Then
                C_MssgBox.Meldung("FE-G1-25")
                Exit Sub
            End If
            If bciGesperrt.Checked Then
                C_MssgBox.Meldung("FE-HV-03")
                Exit Sub
            End If
            ' The ID 0 row resets to the default caption and an empty model definition.
            If Start = 0 Then
                bbiModel_Spalten.Caption = ColString("214")
                bbiModel_Spalten.Tag = ""
                objArtikelEdit.ModelSet("")
                SetCaptionArt()
                Exit Sub
            End If

            Dim dt As DataTable = C_Data.Table("SELECT ID,NAME,MODEL FROM MODELS WHERE ID = " & Start)
            bbiModel_Spalten.Caption = dt.Rows(0).Item("NAME").ToString
            bbiModel_Spalten.Tag = dt.Rows(0).Item("ID").ToString

            SetCaptionArt()
            objArtikelEdit.ModelSet(dt.Rows(0).Item("MODEL").ToString)
            dt = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Copies the ribbon button caption onto the `docArtikel` header button tagged
    ''' `ART_MODEL_SPALTEN`. Every caption change in this file calls it so both places stay equal.
    ''' </summary>
    Private Sub SetCaptionArt()
        For i As Integer = 0 To Me.docArtikel.CustomHeaderButtons.Count - 1
            If Me.docArtikel.CustomHeaderButtons(i).Properties.Tag = "ART_MODEL_SPALTEN" Then
                Me.docArtikel.CustomHeaderButtons(i).Properties.Caption = bbiModel_Spalten.Caption
            End If
        Next
    End Sub
    Private Sub bbiKLRSaldo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKLRSaldo.ItemClick
        Dim objKLR As New F_Rech_KLR
        If objKLR.Run(IdRechKopf, bolReadOnly) Then
            RefreshCaption()
        End If
    End Sub
    Private Sub bbiAbschlagszahlung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbschlagszahlung.ItemClick
        ' A locked invoice is passed as read-only too. After a change, the article editor is
        ' reloaded, `MakeTaxes` recomputes taxes, and the down-payment info is redrawn.
        ' `RefreshCaption` runs both before and after the tax recalculation.
        If F_Abschlagszahlung.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked, "") Then
            objArtikelEdit.Run("RECH_KOPF", IdRechKopf, bolReadOnly Or bciGesperrt.Checked)
            RefreshCaption()
            C_Rech.MakeTaxes(IdRechKopf)
            objAbschlagInfo.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked)
            RefreshCaption()
        End If
    End Sub
    Private Sub bbiAutomAbrech_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAutomAbrech.ItemClick
        If C_Rech.RunAutomAbrech(IdRechKopf) Then
            bolChange = True
        End If
    End Sub
    Private Sub bbiEditDocument_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditDocument.ItemClick
        Dim clFile As New LanreTo.C_Dok_File_Rech
        Dim pPath As String = ""
        Dim docByte As Byte() = Nothing
        ' Only the invoice, cancellation and delivery note tabs are handled here. Any other
        ' selected tab leaves `docByte` as Nothing and ends in the error message.
        Select Case objPDFDocuments.xtcPdfDocuments.SelectedTabPage.Name
            Case objPDFDocuments.xtpDocRechnung.Name
                docByte = clFile.GetRechDokumentByte(IdRechKopf)
                pPath = clFile.GetRechDocument(IdRechKopf)
            Case objPDFDocuments.xtpDocStorno.Name
                docByte = clFile.GetStornoDokumentByte(IdRechKopf)
                pPath = clFile.GetStornoDocument(IdRechKopf)
            Case objPDFDocuments.xtpDocLieferschein.Name
                docByte = clFile.GetLieferDokumentByte(IdRechKopf)
                pPath = clFile.GetLieferDocument(IdRechKopf)
        End Select
        If docByte Is Nothing Then
            C_MssgBox.ucMssgBox("Keine datei.$", LanviVo.ucMssgBoxTyp.CriticalError)
            Exit Sub
        End If
        Dim myForm As New DevExpress.XtraEditors.XtraForm
        myForm.StartPosition = FormStartPosition.CenterScreen
        myForm.Icon = Icon
        myForm.MinimizeBox = False
        myForm.MaximizeBox = True
        ' The viewer control loads from a file path, so the bytes are first written to a fresh
        ' temp file.
        Dim TheFileName As String = System.IO.Path.GetTempFileName()
        Dim WriteData As New System.IO.MemoryStream(docByte)
        Dim WriteStream As New System.IO.FileStream(TheFileName, IO.FileMode.Create, System.IO.FileAccess.Write)
        WriteData.WriteTo(WriteStream)
        WriteStream.Close()
        WriteData.Close()
        Dim myUcPDF As New ucPDF
        Dim pdfByte As Byte() = Nothing
        ' If loading fails, the control, the temp file and the form are released before leaving.
        If Not myUcPDF.Run(TheFileName, pdfByte) Then
            myUcPDF.Dispose()
            IO.File.Delete(TheFileName)
            myForm.Dispose()
            Exit Sub
        End If
        myForm.Controls.Add(myUcPDF)
        ' `pPath` is used only for the window title.
        myForm.Text = IO.Path.GetFileName(pPath)
        Dim ctl As Control = myForm.Controls(0)
        myForm.Width = 900
        myForm.Height = 900
        myForm.MinimumSize = myForm.Size
        ctl.Dock = DockStyle.Fill
        ctl = Nothing
        myForm.ShowDialog()
        myUcPDF.Dispose()
        myForm.Dispose()
        ' The temp file is deleted only after the modal dialog has closed and the viewer has been
        ' disposed.
        IO.File.Delete(TheFileName)
        If myUcPDF.bolChange Then
        End If
    End Sub
    Private Sub bciGesperrt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciGesperrt.ItemClick
        ' By the time this runs, the check item has already toggled. Each rejected case sets it
        ' back with `bolLoad` raised and shows a message. A cancelled invoice cannot be unlocked,
        ' so it is forced back to checked.
        If istStorned And bciGesperrt.Checked = False Then
            bolLoad = True
            bciGesperrt.Checked = True
            bolLoad = False
            C_MssgBox.Meldung("FE-G1-37")
            Exit Sub
        End If
        If bolReadOnly Then
            bolLoad = True
            bciGesperrt.Checked = Not bciGesperrt.Checked
            bolLoad = False
            C_MssgBox.Meldung("FE-G1-25")
            Exit Sub
        End If
        ' The right to lock manually is checked for the deputy user when `ID_USER_VERTRETER` is
        ' non-zero, otherwise for the logged-in user. The lock itself is stored under
        ' `C_SharedData.ID_User`.
        If C_Data.Table("SELECT ID FROM USERS WHERE MANUELLE_RECHNUNGSSPEREE = 1 AND ID = " & IIf(C_SharedData.ID_USER_VERTRETER = 0, C_SharedData.ID_User, C_SharedData.ID_USER_VERTRETER)).Rows.Count = 0 Then
            bolLoad = True
            bciGesperrt.Checked = Not bciGesperrt.Checked
            bolLoad = False
            C_MssgBox.Meldung("FE-G1-38")
            Exit Sub
        End If
        Dim comm As String
        If bciGesperrt.Checked Then
            comm = "UPDATE RECH_KOPF SET ID_USERS_GESPERRT = " & C_SharedData.ID_User & ", DATUM_GESPERRT = GETDATE() WHERE RECH_KOPF.ID = " & IdRechKopf
        Else
            comm = "UPDATE RECH_KOPF SET ID_USERS_GESPERRT = NULL, DATUM_GESPERRT = NULL WHERE RECH_KOPF.ID = " & IdRechKopf
        End If
        ' Persists the new lock state, then redraws the down-payment info and button states with
        ' the new read-only combination.
        C_Data.ExecuteSQL(comm)
        objAbschlagInfo.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked)
        EnableButtons()
    End Sub
    ''' <summary>
    ''' Handles both send buttons. The third argument is True only when the background variant was
    ''' clicked.
    ''' </summary>
    Private Sub bbiVersandMailDruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVersandMailDruck.ItemClick, bbiVersandMailDruckBckg.ItemClick
        If IdRechKopf > 0 Then
            Dim clClass As New C_VersandMail(Me)
            Call clClass.AddDataForSend(IdRechKopf, "F_Rech", e.Item Is bbiVersandMailDruckBckg)
        End If
    End Sub
    Private Sub wvRechnung_QueryMaximizedControl(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs) Handles wvRechnung.QueryMaximizedControl
    End Sub
    Private Sub bbiSchnelldruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSchnelldruck.ItemClick
        ' An invoice not yet finalized is finalized first. This refreshes caption, header info and
        ' loaded PDFs so the print uses the new document. If finalizing fails, nothing is printed.
        If Not isAbchliessen Then
            If C_Rech.Abschliessen(Me, IdRechKopf, bbiAusdruck.Tag, False) Then
                isAbchliessen = True
                RefreshCaption()
                objKopfInfo.Run(IdRechKopf)
                objPDFDocuments.LoadDocuments(IdRechKopf)
            Else
                Exit Sub
            End If
        End If
        Dim dok As ucRechDocuments = CType(docpdf.Control, ucRechDocuments)
        ' Prints the PDF on the selected tab with fresh default printer settings, but only when
        ' that viewer has a document open. This list, unlike the edit handler, also includes the
        ' general document tab.
        Select Case objPDFDocuments.xtcPdfDocuments.SelectedTabPage.Name
            Case objPDFDocuments.xtpDocRechnung.Name
                If dok.ucDocRechnung.pvPdf.IsDocumentOpened Then
                    dok.ucDocRechnung.pvPdf.Print(New DevExpress.Pdf.PdfPrinterSettings(New System.Drawing.Printing.PrinterSettings()))
                End If
            Case objPDFDocuments.xtpDocLieferschein.Name
                If dok.ucDocLieferschein.pvPdf.IsDocumentOpened Then
                    dok.ucDocLieferschein.pvPdf.Print(New DevExpress.Pdf.PdfPrinterSettings(New System.Drawing.Printing.PrinterSettings()))
                End If
            Case objPDFDocuments.xtpDocStorno.Name
                If dok.ucDocStorno.pvPdf.IsDocumentOpened Then
                    dok.ucDocStorno.pvPdf.Print(New DevExpress.Pdf.PdfPrinterSettings(New System.Drawing.Printing.PrinterSettings()))
                End If
            Case objPDFDocuments.xtpDocument.Name
                If dok.ucDocument.pvPdf.IsDocumentOpened Then
                    dok.ucDocument.pvPdf.Print(New DevExpress.Pdf.PdfPrinterSettings(New System.Drawing.Printing.PrinterSettings()))
                End If
        End Select
        dok = Nothing
    End Sub

    Private Sub bbiAbschlagDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbschlagDelete.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25")
            Exit Sub
        End If
        If bciGesperrt.Checked Then
            C_MssgBox.Meldung("FE-HV-03")
            Exit Sub
        End If
        ' Both deletes go in one batch. The `RECH_ABSCHLAG_HAB` rows are found through a subquery
        ' on `RECH_ABSCHLAG`, so they must go first. Deleting the parent rows first would leave
        ' the subquery empty.
        Dim comm = "DELETE FROM RECH_ABSCHLAG_HAB WHERE ID_RECH_ABSCHLAG IN (SELECT ID FROM RECH_ABSCHLAG WHERE ID_RECH_KOPF = " & IdRechKopf & ")" & vbCrLf & "DELETE FROM RECH_ABSCHLAG WHERE ID_RECH_KOPF = " & IdRechKopf
        C_Data.ExecuteSQL(comm)
        ' Removing down payments changes the totals, so taxes are recalculated before the info
        ' control and caption are refreshed.
        C_Rech.MakeTaxes(IdRechKopf)
        objAbschlagInfo.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked)
        RefreshCaption()
    End Sub
    Private Sub bbiZusTxt1Delete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZusTxt1Delete.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25")
            Exit Sub
        End If
        If bciGesperrt.Checked Then
            C_MssgBox.Meldung("FE-HV-03")
            Exit Sub
        End If
        ' Clears slot 1 by removing both the text reference and its RTF content, then redraws that
        ' slot's control.
        C_Data.ExecuteSQL(" UPDATE RECH_KOPF SET ID_T_ZUSTEXTE1  = NULL,ZUS_TEXT_RTF1 = NULL WHERE RECH_KOPF.ID = " & IdRechKopf)
        objZusTextRTF1Info.Run(IdRechKopf, "RECH_KOPF", 1, bolReadOnly Or bciGesperrt.Checked)
    End Sub
    Private Sub bbiZusTxt2Delete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZusTxt2Delete.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25")
            Exit Sub
        End If
        If bciGesperrt.Checked Then
            C_MssgBox.Meldung("FE-HV-03")
            Exit Sub
        End If
        ' Same as above for slot 2.
        C_Data.ExecuteSQL(" UPDATE RECH_KOPF SET ID_T_ZUSTEXTE2  = NULL,ZUS_TEXT_RTF2 = NULL WHERE RECH_KOPF.ID = " & IdRechKopf)
        objZusTextRTF2Info.Run(IdRechKopf, "RECH_KOPF", 2, bolReadOnly Or bciGesperrt.Checked)

    End Sub
    Private Sub bbiFenster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFensterEinstellen.ItemClick
        Dim myForm As New F_WidgetView_Document
        ' The layout is saved only when the settings dialog reports a change.
        If myForm.Run(clVW) Then
            C_Position.SaveWidgetView(Me.Name, wvRechnung)
        End If
        myForm.Dispose()
    End Sub

    Private Sub bbiAlert_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim myForm As New CalneRio.F_Alert
        myForm.RunInForm("RECH_KOPF", IdRechKopf)
        myForm.Dispose()
    End Sub


    Private Sub bbiXRechnung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiXRechnung.ItemClick
        Dim pathList As New ArrayList
        Dim tmppath As String = ""
        tmppath = LanviVo.C_SharedData.WindowsTempPath
        'XRechnung Anhaenge
        Dim myXRechnung As New RalnoZo.Gen("NG", C_SharedData.User_Kurz, "")
        ' Only attachments flagged `EMAIL_VERSAND = 1` are embedded. Each is written into the
        ' Windows temp folder under its stored name.
        Dim dt As DataTable = C_Data.Table("SELECT ID,DOKUMENT FROM RECH_KOPF_ANHANGE WHERE EMAIL_VERSAND = 1 AND ID_RECH_KOPF = " & IdRechKopf)
        For i As Integer = 0 To dt.Rows.Count - 1

            Dim filepath As String = IO.Path.Combine(tmppath, dt.Rows(i).Item("DOKUMENT").ToString)
            ' Files with an unrecognised MIME type are skipped without a message.
            If myXRechnung.GetMimeType(filepath) <> "" Then
                Dim fileContent As Byte() = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM RECH_KOPF_ANHANGE WHERE ID = " & dt.Rows(i).Item("ID"))
                If fileContent IsNot Nothing Then
                    Try
                        ' An existing file of the same name is replaced. A write failure is
                        ' reported, and that file is left out of `pathList` while the loop
                        ' continues.
                        If IO.File.Exists(filepath) Then
                            IO.File.Delete(filepath)
                        End If
                        Dim WriteStream As New IO.FileStream(filepath, IO.FileMode.Create, IO.FileAccess.Write)
                        WriteStream.Write(fileContent, 0, fileContent.Length)
                        WriteStream.Close()
                        pathList.Add(filepath)
                    Catch ex As Exception
                        C_MssgBox.Meldung("FE-GL-66{" & filepath & "}{" & vbNewLine & ex.ToString & "}")
                    End Try
                End If
            End If
        Next
        dt = Nothing


        Dim pXmlFilePath As String = ""
        ' `Create_XRech` returns the generated XML path through `pXmlFilePath`. Saving to the file
        ' system is optional. If the user cancels, the file stays where it was created.
        If C_Rech.Create_XRech(Me, pXmlFilePath, IdRechKopf, pathList) Then
            Dim dialog As New SaveFileDialog() With {
                    .Filter = "Xml|*.xml",
                    .FileName = IO.Path.GetFileName(pXmlFilePath),
                    .Title = "Wollen Sie die XRechnung zusätzlich im Dateisystem speichern?"
            }
            If dialog.ShowDialog() = DialogResult.OK Then
                Dim fileName As String = dialog.FileName
                ' The XML is moved, not copied. An existing target is deleted first, and errors
                ' from either step are shown with the source path.
                If IO.File.Exists(fileName) Then
                    Try
                        IO.File.Delete(fileName)
                        IO.File.Move(pXmlFilePath, fileName)
                    Catch ex As Exception
                        C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & vbNewLine & "Path: " & pXmlFilePath & vbNewLine & vbNewLine & ex.Message, LanviVo.ucMssgBoxTyp.CriticalError)
                    End Try
                Else
                    IO.File.Move(pXmlFilePath, fileName)
                End If
            End If
        End If

    End Sub

    Private Sub bciGesperrt_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciGesperrt.CheckedChanged
    End Sub

    Private Sub bbiZusTableHolz_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZusTableHolz.ItemClick
        Dim myForm As New F_VermHolzZustTable
        ' The dialog is disposed before its result is used. Grid and caption refresh only when it
        ' reports a change.
        Dim bol As Boolean = myForm.Run(IdRechKopf, bolReadOnly, "RECH_HDS")
        myForm.Dispose()
        If bol Then
            objHolzCustom.RefreshGrid()
            RefreshCaption()
        End If
    End Sub

    Private Sub tgsHolzZusTabelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgsHolzZusTabelle.ItemClick
        ' Flips `IST_HOLZ_CUST`: 1 becomes 0 and anything else becomes 1. The literal "=0"
        ' followed by the ID gives, for example, "=042", which SQL Server reads as 42.
        C_Data.ExecuteSQL("UPDATE RECH_KOPF SET IST_HOLZ_CUST = CASE WHEN IST_HOLZ_CUST =1 THEN 0 ELSE 1 END WHERE ID =0" & IdRechKopf)
    End Sub

    Private Sub tgsEldat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgsEldat.ItemClick
        ' Same toggle and ID concatenation for the `IST_ELDAT_ERHALTEN` flag.
        C_Data.ExecuteSQL("UPDATE RECH_KOPF SET IST_ELDAT_ERHALTEN = CASE WHEN IST_ELDAT_ERHALTEN =1 THEN 0 ELSE 1 END WHERE ID =0" & IdRechKopf)
    End Sub

#End Region

End Class
