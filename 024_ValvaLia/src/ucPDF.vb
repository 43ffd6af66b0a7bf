' Hosts a PDF viewer with a ribbon and a side panel for comments, signatures, attachments and
' password protection, and edits the document through a short-lived DevExpress
' PdfDocumentProcessor. Edits follow one cycle in the nested dokProcessor. OpenDP empties the
' viewer and loads a processor from the file path or the byte array. The handler changes the
' document, then Save or Close_DP writes it back to the path and reloads the viewer at its former
' scroll position. Run must be called first: it creates the dokProcessor, builds the four
' side-panel controls and sets which ribbon items show. Later handlers find those controls by name
' in Panel2.
Imports DevExpress.Pdf
Imports DevExpress.Pdf.Native
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPdfViewer
Imports System.IO
Imports ValvaLia.ucPDF_Attachment

Public Class ucPDF

    ''' <summary>
    ''' Owns the load/edit/save cycle for one document, which is either PdfName, a file that edits
    ''' are written back to, or objFile, bytes used only when PdfName is empty.
    ''' </summary>
    Public Class dokProcessor
        ''' <summary>
        ''' Cached answer for every PasswordRequested; while it is empty, the next request shows the
        ''' password dialog.
        ''' </summary>
        Public Password As String = ""
        Public PdfName As String = ""
        Public PdfViewer As PdfViewer
        Private _dp As PdfDocumentProcessor
        Public objFile() As Byte

        ''' <summary>
        ''' Saved by OpenDP and restored by Close_DP, so a reload leaves the viewer where the user
        ''' was.
        ''' </summary>
        Private horizontalPosition As Single
        Private verticalPosition As Single

        ''' <summary>
        ''' Returns a freshly loaded processor and keeps it in _dp for Save(). Returns Nothing when
        ''' loading fails while no password is cached. Every caller must finish with Save or
        ''' Close_DP, because only those put the document back into the viewer.
        ''' </summary>
        Public Function OpenDP() As PdfDocumentProcessor

            horizontalPosition = PdfViewer.HorizontalScrollPosition
            verticalPosition = PdfViewer.VerticalScrollPosition

            ' The viewer stays empty until Close_DP refills it, so the processor holds the only
            ' open copy while an edit runs.
            PdfViewer.CloseDocument()

            Dim lDP As New PdfDocumentProcessor
            AddHandler lDP.PasswordRequested, AddressOf PdfDocumentProcessor_PasswordRequested
            ' Removing before adding keeps the long-lived viewer from gaining one more handler on
            ' each call; the processor is new each time and needs no removal.
            RemoveHandler PdfViewer.PasswordRequested, AddressOf PdfDocumentProcessor_PasswordRequested
            AddHandler PdfViewer.PasswordRequested, AddressOf PdfDocumentProcessor_PasswordRequested

            Dim okay As Boolean = False
            ' Trace: a wrong password typed in the dialog fails, the error is shown, Password is
            ' cleared and the retry asks again. A cancelled dialog leaves Password empty, so the
            ' failure exits with Nothing and no message.
            While Not okay
                Try
                    If PdfName = "" Then
                        If objFile IsNot Nothing Then
                            lDP.LoadDocument(New MemoryStream(objFile))
                        Else
                            ' With neither a path nor bytes the processor has no document; Run
                            ' checks Document Is Nothing for this case.
                            lDP.CloseDocument()
                        End If
                    Else
                        lDP.LoadDocument(PdfName)
                    End If
                    okay = True
                Catch ex As Exception
                    If Password <> "" Then
                        XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End Try
                If okay Then Exit While
                If Password = "" Then
                    lDP = Nothing
                    Exit While
                Else
                    Password = ""
                End If
            End While
            _dp = lDP
            Return lDP
        End Function
        ''' <summary>
        ''' Shared by the processor and the viewer. It asks only when nothing is cached, and a
        ''' cancelled dialog hands back an empty string.
        ''' </summary>
        Private Sub PdfDocumentProcessor_PasswordRequested(sender As Object, e As PdfPasswordRequestedEventArgs)
            If Password = "" Then
                Dim f As New F_PDF_Signature_Password("")
                If f.ShowDialog() = DialogResult.OK Then
                    Password = f.Password
                End If
            End If
            e.PasswordString = Password
        End Sub
        ''' <summary>
        ''' Loads the document again from its source and writes it to PdfName with the given options
        ''' (signature or encryption). The result therefore holds only changes already on disk, not
        ''' edits made on an earlier _dp.
        ''' </summary>
        Public Sub Save(o As DevExpress.Pdf.PdfSaveOptions)
            If OpenDP() IsNot Nothing Then _dp.SaveDocument(PdfName, o)
            Close_DP()
        End Sub
        ''' <summary>
        ''' Writes the processor from the latest OpenDP to PdfName, so it belongs in the same cycle
        ''' as that OpenDP. With no path nothing is written, and Close_DP shows objFile again.
        ''' </summary>
        Public Sub Save()
            If PdfName <> "" Then
                _dp.SaveDocument(PdfName)
            End If
            Close_DP()
        End Sub

        ''' <summary>
        ''' Ends a cycle: closes the processor, reloads the viewer from the same source and restores
        ''' the scroll positions OpenDP saved.
        ''' </summary>
        Public Sub Close_DP()
            If _dp IsNot Nothing Then _dp.CloseDocument()
            If PdfName = "" Then
                If objFile IsNot Nothing Then
                    PdfViewer.LoadDocument(New MemoryStream(objFile))
                Else
                    PdfViewer.CloseDocument()
                End If
            Else
                PdfViewer.LoadDocument(PdfName)
            End If
            PdfViewer.HorizontalScrollPosition = horizontalPosition
            PdfViewer.VerticalScrollPosition = verticalPosition
        End Sub
    End Class
    ''' <summary>
    ''' True when the loaded document carries a signed signature field, or after signing here; it
    ''' drives bsiSignet's visibility.
    ''' </summary>
    Dim bolsignature As Boolean = False
    ''' <summary>
    ''' Set after signing and after adding or deleting an attachment; callers read it through
    ''' bolChange.
    ''' </summary>
    Dim _bolChange As Boolean = False

    Dim DokProc As dokProcessor

    ''' <summary>File name offered when the shown document is saved (the program's document panels set it).</summary>
    Public Property docName As String = ""

    Private zoomKey As String = ""
    ''' <summary>
    ''' Shared by all instances, so a panel kind's zoom mode carries over to later panels for the
    ''' life of the process.
    ''' </summary>
    Private Shared ReadOnly zoomModes As New Dictionary(Of String, PdfZoomMode)

    ''' <summary>
    ''' Gives each kind of panel (pKey) its own zoom mode for the session: the one it had when its
    ''' last panel went, fit to width the first time.
    ''' </summary>
    Public Sub Zoom(pKey As String)
        zoomKey = pKey
        Dim mode As PdfZoomMode
        pvPdf.ZoomMode = If(zoomModes.TryGetValue(pKey, mode), mode, PdfZoomMode.FitToWidth)
    End Sub

    Public Sub ShowRibbonBar(pVisible As Boolean)
        rcPdf.Visible = pVisible
    End Sub

    Private Sub ucPDF_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Stored only when Zoom was called, so panels without a key leave the table untouched.
        If zoomKey <> "" Then zoomModes(zoomKey) = pvPdf.ZoomMode
    End Sub

    Public ReadOnly Property bolChange() As Boolean
        Get
            Return _bolChange
        End Get
    End Property
    ''' <summary>
    ''' Shows the document from the path, which wins when both are given, or from the bytes, and
    ''' builds the side panel. Returns False with an empty viewer when neither is given or loading
    ''' yields nothing. The ByRef arguments are only read.
    ''' </summary>
    Public Function Run(ByRef pPdfNameByRef As String, ByRef objFile() As Byte) As Boolean
        Dim bolOK As Boolean = False
        ' The ribbon starts hidden; ShowRibbonBar is how the caller turns it on.
        rcPdf.Visible = False
        If pPdfNameByRef = "" AndAlso objFile Is Nothing Then
            pvPdf.CloseDocument()
            pvPdf.Refresh()
            Return False
        End If
        DokProc = New dokProcessor With {
            .PdfName = pPdfNameByRef,
            .PdfViewer = pvPdf,
            .objFile = objFile
        }

        rpSignature.Visible = False
        rpPassword.Visible = False
        bolsignature = False

        Dim lpdf As PdfDocumentProcessor = DokProc.OpenDP
        If lpdf Is Nothing Then
            Return False
        End If
        If lpdf.Document Is Nothing Then
            pvPdf.CloseDocument()
            pvPdf.Refresh()
            Return False
        End If

        With lpdf
            Dim pagecount As Integer = .Document.Pages.Count
            ' The first page's trim box is rounded to whole points and handed to the signature
            ' control; for example 595.28 × 841.89 becomes 595 × 842. This needs at least one
            ' page.
            Dim pagewidth As Integer = Math.Round(.Document.Pages(0).TrimBox.Width)
            Dim pageheigth As Integer = Math.Round(.Document.Pages(0).TrimBox.Height)

            Dim ucpdfSignet As New ucPDF_Signature With {
                .Dock = DockStyle.Fill
            }
            ucpdfSignet.Run(pagewidth, pageheigth)
            ' AcroForm is Nothing for a document without a form; bolsignature then stays False.
            If Not IsNothing(.Document.AcroForm) Then
                Dim Signature As PdfSignatureFormField = FindSignature(.Document.AcroForm.Fields)
                bolsignature = (IsNothing(Signature) = False)
            End If
            ' Later code finds these controls by the names ucPDF_Signature, ucPDF_Attachment,
            ' ucPDF_Password and ucPDF_Anotation. The tab switch skips a control it can't find,
            ' but the button handlers need it to be present.
            Panel2.Controls.Add(ucpdfSignet)
            Dim ucattacment As New ucPDF_Attachment With {
                .Dock = DockStyle.Fill
            }
            ' Bound to this processor's collection; every attachment change binds it again to the
            ' collection of the processor that made the change.
            ucattacment.lbFileAttachments.DataSource = .Document.FileAttachments
            ucattacment.lbFileAttachments.DisplayMember = "FileName"
            AddHandler ucattacment.OpenAttachment, AddressOf Me.OpenAttachment
            Panel2.Controls.Add(ucattacment)
            Dim ucPass As New ucPDF_Password With {
                .Dock = DockStyle.Fill
            }
            Panel2.Controls.Add(ucPass)
            Dim _ucanota As New ucPDF_Anotation With {
                .Dock = DockStyle.Fill
            }
            _ucanota.Run(DokProc)
            AddHandler _ucanota.SelectAnnotation, AddressOf Me.SelectAnnotation
            AddHandler _ucanota.SaveMark, AddressOf Me.SaveMark
            Panel2.Controls.Add(_ucanota)
            bsiSignet.Visibility = IIf(bolsignature, BarItemVisibility.Always, BarItemVisibility.Never)
        End With
        ' Until this call the viewer is empty, because OpenDP closed it.
        DokProc.Close_DP()

        Return True
    End Function

    ''' <summary>
    ''' A one-shot highlight rectangle in document coordinates, set by SelectAnnotation and cleared
    ''' by the next paint.
    ''' </summary>
    Private _topLeft As PdfDocumentPosition
    Private _bottomRight As PdfDocumentPosition
    Private Sub SelectAnnotation(pTopLeft As PdfDocumentPosition, pBottomRight As PdfDocumentPosition)
        _topLeft = pTopLeft
        _bottomRight = pBottomRight
        pvPdf.EnsureVisibility(pTopLeft)
        teraz = True
        pvPdf.Invalidate(False)
    End Sub
    Private Sub pvPdf_Paint(sender As Object, e As PaintEventArgs) Handles pvPdf.Paint
        If _topLeft Is Nothing Then Exit Sub
        If _bottomRight Is Nothing Then Exit Sub

        If e.ClipRectangle.Width = 0 Then Exit Sub

        ' Converted to client pixels on each paint, so the rectangle follows the current scroll
        ' and zoom.
        Dim topLeftClientPosition As PointF = pvPdf.GetClientPoint(_topLeft)
        Dim bottomRightClientPosition As PointF = pvPdf.GetClientPoint(_bottomRight)
        Using cache As New DevExpress.Utils.Drawing.GraphicsCache(e)
            ' An alpha of 128 out of 255 draws the system highlight colour at about half opacity
            ' over the page.
            cache.FillRectangle(System.Drawing.Color.FromArgb(128, System.Drawing.SystemColors.Highlight), System.Drawing.RectangleF.FromLTRB(topLeftClientPosition.X, topLeftClientPosition.Y, bottomRightClientPosition.X, bottomRightClientPosition.Y))
        End Using
        ' Cleared after drawing, so the highlight lasts only until the viewer's next repaint.
        _topLeft = Nothing
        _bottomRight = Nothing
    End Sub
    ''' <summary>
    ''' Depth-first search that returns the first signature field holding an actual signature,
    ''' looking into each field's Kids, or Nothing when there is none.
    ''' </summary>
    Private Shared Function FindSignature(pFields As PdfInteractiveFormFieldCollection) As PdfSignatureFormField
        Dim Signature As PdfSignatureFormField = Nothing
        For i = 0 To pFields.Count - 1
            ' Exact full-name test, so only fields of exactly this class match, not derived types.
            If pFields(i).GetType().FullName = "DevExpress.Pdf.PdfSignatureFormField" Then
                Dim sign As PdfSignatureFormField = pFields(i)
                If Not IsNothing(sign.Signature) Then
                    Signature = pFields(i)
                    Exit For
                End If
            End If
            ' Kids are searched even when the parent is a signature field without a signature.
            If Not IsNothing(pFields(i).Kids) Then
                Dim lSig As PdfSignatureFormField = FindSignature(pFields(i).Kids)
                If Not IsNothing(lSig) Then
                    If Not IsNothing(lSig.Signature) Then
                        Signature = lSig
                        Exit For
                    End If
                End If
            End If
        Next

        Return Signature
    End Function
    Private Sub rcPdf_SelectedPageChanged(sender As Object, e As EventArgs) Handles rcPdf.SelectedPageChanged

        ' Panel widths by tab: comments 350, signature and password 265, attachments 200. The main
        ' and page-merging tabs hide the panel.
        Select Case rcPdf.SelectedPage.Name
            Case rpPdf.Name, rpPageMerging.Name
                Me.Panel2.Visible = False
            Case rpComment.Name
                Me.Panel2.Visible = True
                Panel2.Width = 350
                Dim lContr As Control = Panel2.Controls("ucPDF_Anotation")
                If lContr IsNot Nothing Then
                    lContr.BringToFront()
                End If
            Case rpSignature.Name
                Me.Panel2.Visible = True
                Panel2.Width = 265
                Dim lContr As Control = Panel2.Controls("ucPDF_Signature")
                If lContr IsNot Nothing Then
                    lContr.BringToFront()
                End If
            Case rpAttachments.Name
                Me.Panel2.Visible = True
                Panel2.Width = 200
                Dim lContr As Control = Panel2.Controls("ucPDF_Attachment")
                If lContr IsNot Nothing Then
                    lContr.BringToFront()
                End If
            Case rpPassword.Name
                Me.Panel2.Visible = True
                Panel2.Width = 265
                Dim lContr As Control = Panel2.Controls("ucPDF_Password")
                If lContr IsNot Nothing Then
                    lContr.BringToFront()
                End If
        End Select
    End Sub
    Private Sub bbiSign_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSign.ItemClick
        ' Save(options) reloads from disk, so the signature covers the file as last saved.
        DokProc.Save(New PdfSaveOptions With {
                    .Signature = CType(Panel2.Controls.Item("ucPDF_Signature"), ucPDF_Signature).signature
                    })
        bolsignature = True
        bsiSignet.Visibility = BarItemVisibility.Always
        _bolChange = True
    End Sub
    Private Sub bbiAddFile_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddFile.ItemClick
        Using f As New OpenFileDialog
            If f.ShowDialog() = DialogResult.OK Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Dim fileName As String = f.FileName
                ' Built from the file's bytes with its bare file name and the current time; the
                ' description text travels inside the PDF.
                Dim lFile As New PdfFileAttachment With {
                    .FileName = Path.GetFileName(fileName),
                    .Data = File.ReadAllBytes(fileName),
                    .CreationDate = Date.Now,
                    .Description = "To open the attachment in the Attachments tab, you can either click the 'Open file in its native application' icon or double-click the attachment."
                }
                ' Attach on a fresh processor, point the list at that processor's collection, then
                ' let Save write the file and reload the viewer.
                Dim form As PdfDocumentProcessor = DokProc.OpenDP
                form.AttachFile(lFile)
                Dim ucpdfAttachment As ucPDF_Attachment = CType(Panel2.Controls.Item("ucPDF_Attachment"), ucPDF_Attachment)
                ucpdfAttachment.lbFileAttachments.DataSource = form.Document.FileAttachments
                ucpdfAttachment.lbFileAttachments.DisplayMember = "FileName"
                form = Nothing
                DokProc.Save()
                _bolChange = True
            End If
        End Using
    End Sub
    Private Sub bbiDelFile_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDelFile.ItemClick
        Dim ucpdfAttachment As ucPDF_Attachment = CType(Panel2.Controls.Item("ucPDF_Attachment"), ucPDF_Attachment)
        ' SelectedIndex is -1 when no attachment is selected.
        If ucpdfAttachment.lbFileAttachments.SelectedIndex = -1 Then Exit Sub

        Dim lItem As PdfFileAttachment = CType(ucpdfAttachment.lbFileAttachments.SelectedItem, PdfFileAttachment)
        Dim form As PdfDocumentProcessor = DokProc.OpenDP
        ' The list item comes from an earlier processor and is not the same object, so attachments
        ' are matched by size, name and creation date. Walking backwards keeps deletions from
        ' shifting indexes not yet checked, and every match is removed.
        For i As Integer = form.Document.FileAttachments.Count - 1 To 0 Step -1
            If form.Document.FileAttachments(i).Size = lItem.Size Then
                If form.Document.FileAttachments(i).FileName = lItem.FileName Then
                    If form.Document.FileAttachments(i).CreationDate = lItem.CreationDate Then
                        form.DeleteAttachment(form.Document.FileAttachments(i))
                    End If
                End If
            End If
        Next
        ucpdfAttachment = CType(Panel2.Controls.Item("ucPDF_Attachment"), ucPDF_Attachment)
        ucpdfAttachment.lbFileAttachments.DataSource = form.Document.FileAttachments

        ucpdfAttachment.lbFileAttachments.DisplayMember = "FileName"
        form = Nothing
        DokProc.Save()
        _bolChange = True
    End Sub
    Private Sub bbiMerge_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiMerge.ItemClick
        Dim file As String = ""
        Using file_open As New OpenFileDialog
            file_open.Filter = "PDF Files (*.pdf)|*.pdf"
            file_open.RestoreDirectory = True
            If file_open.ShowDialog() = DialogResult.OK Then
                file = file_open.FileName
            End If
        End Using
        If file <> "" Then
            ' Appends the chosen file's pages after the current last page, then writes and
            ' reloads.
            DokProc.OpenDP.AppendDocument(file)
            DokProc.Save()
        End If
    End Sub
    Dim teraz As Boolean = False
    Private Sub bbiProtect_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiProtect.ItemClick
        Dim encrypt As PdfEncryptionOptions = CType(Panel2.Controls.Item("ucPDF_Password"), ucPDF_Password).encrypt
        ' Nothing is saved when the password control returns no options.
        If encrypt IsNot Nothing Then
            ' Cached before saving, so Close_DP and later OpenDP calls reopen the encrypted file
            ' without a prompt.
            DokProc.Password = encrypt.UserPasswordString
            DokProc.Save(New PdfSaveOptions With {.EncryptionOptions = encrypt})
        End If
    End Sub
    Private Sub pvPdf_AnnotationCreating(sender As Object, e As PdfAnnotationCreatingEventArgs) Handles pvPdf.AnnotationCreating
    End Sub
    Private Sub pvPdf_AnnotationCreated(sender As Object, e As PdfAnnotationCreatedEventArgs) Handles pvPdf.AnnotationCreated
        ' A new annotation exists only in the viewer, so SaveMark(True, …) writes the viewer's
        ' document to PdfName before the list reads it.
        SaveMark(True, 0, Nothing)
        DirectCast(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation).SetFocusTreelist(_pageNumber, Nothing)
    End Sub
    Private Sub pvPdf_AnnotationChanged(sender As Object, e As PdfAnnotationChangedEventArgs) Handles pvPdf.AnnotationChanged
        ' Written first because OpenDP loads from the file and would otherwise miss the change.
        ' Save then reloads the viewer, and the list's focus is set again afterwards.
        pvPdf.SaveDocument(DokProc.PdfName)
        Dim ucPDF_Anotation As ucPDF_Anotation = DirectCast(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation)
        Dim _dp As PdfDocumentProcessor = DokProc.OpenDP
        ucPDF_Anotation.UpdateTreeList(_dp)
        DokProc.Save()
        With DirectCast(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation)
            ' Focus is restored only when a remembered page number is above zero.
            If .ActualPos_PageNummer > 0 Then
                .SetFocusTreelist(.ActualPos_PageNummer, .ActualPos_Bounds)
            End If
        End With

    End Sub
    Private Sub bbiDeleteAnotation_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDeleteAnotation.ItemClick
        Dim pPAgenummer As Integer = 0
        ' Returns the annotation chosen in the list, or Nothing when none is chosen. The page
        ' searched is pPAgenummer's value after the call.
        Dim anno As PdfTextMarkupAnnotationData = DirectCast(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation).DeleteAnnotation1(pPAgenummer)
        If anno Is Nothing Then Exit Sub
        Dim _dp As PdfDocumentProcessor = DokProc.OpenDP
        ' Bounds serve as identity: every markup annotation on that page with equal bounds is
        ' deleted. The loop walks backwards and queries the list again at each step, because
        ' deleting changes it.
        For idata As Integer = _dp.GetMarkupAnnotationData(pPAgenummer).Count - 1 To 0 Step -1
            If _dp.GetMarkupAnnotationData(pPAgenummer)(idata).Bounds.Equals(anno.Bounds) Then
                _dp.DeleteMarkupAnnotation(_dp.GetMarkupAnnotationData(pPAgenummer)(idata))
            End If
        Next
        DirectCast(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation).UpdateTreeList(_dp)
        DokProc.Save()
    End Sub

    Dim _pageNumber As Integer
    ''' <summary>
    ''' Two paths. A new annotation is copied from the viewer into the file. An edited one, passed
    ''' in from the list, has its properties copied onto the stored annotation with the same bounds.
    ''' Both end with Save.
    ''' </summary>
    Public Sub SaveMark(pIstNeue As Boolean, pPageNumber As Integer, pAnnotation As PdfTextMarkupAnnotationData)
        If pIstNeue Then
            ' The viewer holds the new annotation; writing it to PdfName lets the following OpenDP
            ' read it.
            pvPdf.SaveDocument(DokProc.PdfName)
            DirectCast(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation).UpdateTreeList(DokProc.OpenDP)
        Else
            Dim oldAnno As PdfTextMarkupAnnotationData = DirectCast(pAnnotation, PdfTextMarkupAnnotationData)
            Dim _dp As PdfDocumentProcessor = DokProc.OpenDP
            For idata As Integer = _dp.GetMarkupAnnotationData(pPageNumber).Count - 1 To 0 Step -1
                If _dp.GetMarkupAnnotationData(pPageNumber)(idata).Bounds.Equals(oldAnno.Bounds) Then
                    ' Every property listed here is copied except Bounds, which stays the key that
                    ' found the target.
                    With DirectCast(_dp.GetMarkupAnnotationData(pPageNumber)(idata), PdfTextMarkupAnnotationData)
                        .Author = oldAnno.Author
                        .Color = oldAnno.Color
                        .Contents = oldAnno.Contents
                        .CreationDate = oldAnno.CreationDate
                        .ModificationDate = oldAnno.ModificationDate
                        .Name = oldAnno.Name
                        .Opacity = oldAnno.Opacity
                        .Subject = oldAnno.Subject
                        .MarkupType = oldAnno.MarkupType
                    End With
                End If
            Next
            DirectCast(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation).UpdateTreeList(_dp)
        End If
        ' Writes whichever processor was opened last in this call and reloads the viewer.
        DokProc.Save()
    End Sub
    Private Sub bbiSaveAs_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSaveAs.ItemClick
        Dim outputFilePath As String
        Using saveFileDialog1 As New SaveFileDialog
            saveFileDialog1.AddExtension = True
            saveFileDialog1.DefaultExt = "pdf"
            saveFileDialog1.ValidateNames = True
            saveFileDialog1.Filter = "PDF Files (*.pdf)|*.pdf"
            saveFileDialog1.RestoreDirectory = True
            saveFileDialog1.FileName = docName
            If (saveFileDialog1.ShowDialog() = DialogResult.OK) Then
                outputFilePath = saveFileDialog1.FileName
                ' Copies the file on disk, so the copy holds every edit already saved; an existing
                ' target is overwritten.
                File.Copy(DokProc.PdfName, outputFilePath, True)
            End If
        End Using
    End Sub

    Private Sub pvPdf_AnnotationGotFocus(sender As Object, e As PdfAnnotationGotFocusEventArgs) Handles pvPdf.AnnotationGotFocus
    End Sub

    Private Sub pvPdf_AnnotationDeleting(sender As Object, e As PdfAnnotationDeletingEventArgs) Handles pvPdf.AnnotationDeleting
        ' The viewer's own deletion is cancelled and routed through the delete button, so the
        ' annotation is removed from the file through a processor and the list is refreshed.
        e.Cancel = True
        bbiDeleteAnotation.PerformClick()
    End Sub

    ''' <summary>
    ''' Writes each attachment matching by size and file name to the temp folder under its own name,
    ''' opens it with its associated program, then ends the cycle without saving.
    ''' </summary>
    Private Sub OpenAttachment(pAttachmnt As PdfFileAttachment)
        Dim form As PdfDocumentProcessor = DokProc.OpenDP
        For i As Integer = form.Document.FileAttachments.Count - 1 To 0 Step -1
            Dim ss As Long = form.Document.FileAttachments(i).Size
            If form.Document.FileAttachments(i).Size = pAttachmnt.Size Then
                If form.Document.FileAttachments(i).FileName = pAttachmnt.FileName Then
                    ' GetDirectoryName drops the temp path's trailing separator, and "\" puts one
                    ' back: "…\Temp\" becomes "…\Temp", which gives "…\Temp\report.docx". A file
                    ' already there with that name is replaced.
                    Dim fileName_neu As String = System.IO.Path.GetDirectoryName(IO.Path.GetTempPath) & "\" & IO.Path.GetFileName(pAttachmnt.FileName)
                    If IO.File.Exists(fileName_neu) Then IO.File.Delete(fileName_neu)
                    Dim ms As New MemoryStream(form.Document.FileAttachments(i).Data)
                    Dim fs As New FileStream(fileName_neu, FileMode.Create, System.IO.FileAccess.Write)
                    ms.WriteTo(fs)
                    fs.Close()
                    ms.Close()
                    Dim info As New System.Diagnostics.ProcessStartInfo(fileName_neu)
                    ' Shell execution with the open verb lets Windows pick the program registered
                    ' for the file type.
                    info.UseShellExecute = True
                    info.Verb = "open"

                    System.Diagnostics.Process.Start(info)
                End If
            End If
        Next

        Dim ucpdfAttachment As ucPDF_Attachment = CType(Panel2.Controls.Item("ucPDF_Attachment"), ucPDF_Attachment)
        ucpdfAttachment.lbFileAttachments.DataSource = form.Document.FileAttachments
        ucpdfAttachment.lbFileAttachments.DisplayMember = "FileName"
        form = Nothing
        ' Close_DP, not Save, because opening an attachment changes nothing in the document.
        DokProc.Close_DP()
    End Sub
End Class
