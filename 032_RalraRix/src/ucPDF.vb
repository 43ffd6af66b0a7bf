' Hosts a PDF editor: Run points a dokProcessor at a file and at the viewer pvPdf, builds the side
' panels in Panel2, and each ribbon action then edits the file on disk and reloads the viewer from
' it. Each edit follows the same order: OpenDP closes the viewer and loads the file into a
' PdfDocumentProcessor, the change is applied to that processor, and then Save writes it back and
' reloads the viewer, or Close_DP reloads without writing. The side panels are looked up in Panel2
' by control name, so the ribbon page handler and the edit handlers depend on those four names.
' Annotation edits made in the viewer are first written to the file with SaveDocument and then
' reread through the processor to refresh the annotation list.
Imports DevExpress.Pdf
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports MidetorCommGl

Imports System.IO
Imports DevExpress.XtraPdfViewer

Public Class ucPDF
    ''' <summary>
    ''' Whether the loaded document holds a signed signature field or has been signed here; it
    ''' decides whether bsiSignet is shown.
    ''' </summary>
    Private bolsignature As Boolean = False

    Private ReadOnly Signature As PdfSignature
    ''' <summary>
    ''' Set to True only by signing and by adding or deleting an attachment, and never reset in this
    ''' class; exposed read-only through bolChange.
    ''' </summary>
    Private _bolChange As Boolean = False

    Public ReadOnly Property bolChange As Boolean
        Get
            Return _bolChange
        End Get
    End Property

    ''' <summary>
    ''' Created anew by each Run; every handler below goes through it and so assumes Run has already
    ''' been called.
    ''' </summary>
    Private DokProc As dokProcessor

    ''' <summary>
    ''' Returns False without building any panel when the file cannot be opened, for example after a
    ''' cancelled password prompt, where OpenDP gives Nothing. Otherwise it builds the side panels
    ''' from the opened document, closes the processor and returns True.
    ''' </summary>
    Public Function Run(ByRef pPdfNameByRef As String) As Boolean
        Dim res As Boolean = False

        DokProc = New dokProcessor() With {
            .PdfName = pPdfNameByRef,
            .PdfViewer = pvPdf
        }

        rpSignature.Visible = True
        rpPassword.Visible = True

        bolsignature = False
        ' From here until Close_DP the viewer has no document loaded.
        Dim dp As PdfDocumentProcessor = DokProc.OpenDP

        If IsNothing(dp) Then


        Else
            With dp

                Dim pgCount As Integer = .Document.Pages.Count
                Dim width As Integer
                Dim height As Integer

                ' The first page's trim box sizes the signature panel, so the document needs at
                ' least one page; the values are rounded into Integer, so a width of 595.3 becomes
                ' 595.
                width = .Document.Pages.Item(0).TrimBox.Width
                height = .Document.Pages.Item(0).TrimBox.Height

                Dim t As New ucPDF_Signature() With {
                    .Dock = DockStyle.Fill
                }
                t.Run(width, height)

                ' Only a signature field that actually carries a signature counts, because
                ' FindSignature skips unsigned ones.
                If Not IsNothing(.Document.AcroForm) Then
                    Dim sig As PdfSignatureFormField = FindSignature(.Document.AcroForm.Fields)
                    bolsignature = Not IsNothing(sig)
                End If

                ' All four panels are docked Fill in the same Panel2, so only the one in front is
                ' seen; rcPdf_SelectedPageChanged chooses which.
                Panel2.Controls.Add(t)

                Dim t1 As New ucPDF_Attachment() With {
                    .Dock = DockStyle.Fill
                }
                ' The list binds directly to the processor's attachment collection; the attachment
                ' handlers rebind it after each change.
                t1.lbFileAttachments.DataSource = .Document.FileAttachments
                t1.lbFileAttachments.DisplayMember = "FileName"
                AddHandler t1.OpenAttachment, AddressOf OpenAttachment

                Panel2.Controls.Add(t1)

                Panel2.Controls.Add(New ucPDF_Password() With {
                                    .Dock = DockStyle.Fill
                                    })

                Dim t2 As New ucPDF_Anotation() With {
                    .Dock = DockStyle.Fill
                }
                t2.Run(DokProc)
                AddHandler t2.SelectAnnotation, AddressOf Me.SelectAnnotation
                AddHandler t2.SaveMark, AddressOf Me.SaveMark
                Panel2.Controls.Add(t2)

                bsiSignet.Visibility = IIf(bolsignature, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

            End With
            ' Close_DP reloads the viewer from the file and restores the scroll position; nothing
            ' is written.
            DokProc.Close_DP()

            res = True
        End If

        Return res
    End Function

    Private ReadOnly pgNumber As Integer

    Private topLeftPosition As PdfDocumentPosition
    Private bottomRightPosition As PdfDocumentPosition
    Private teraz As Boolean = False

    ''' <summary>
    ''' Raised by the annotation panel. It stores the area for the next paint, scrolls the area's
    ''' top-left corner into view and forces a repaint, which draws the highlight.
    ''' </summary>
    Private Sub SelectAnnotation(pTopLeftPosition As PdfDocumentPosition, pBottomRightPosition As PdfDocumentPosition)
        topLeftPosition = pTopLeftPosition
        bottomRightPosition = pBottomRightPosition
        pvPdf.EnsureVisibility(pTopLeftPosition)
        teraz = True
        pvPdf.Invalidate(False)
    End Sub

    Private Sub pvPdf_Paint(sender As Object, e As PaintEventArgs) Handles pvPdf.Paint
        ' The highlight is drawn only once, because both positions are cleared after painting and
        ' the next repaint shows the page without it. A paint with an empty clip rectangle is
        ' skipped and keeps the positions.
        If topLeftPosition IsNot Nothing AndAlso bottomRightPosition IsNot Nothing AndAlso e.ClipRectangle.Width <> 0 Then
            Dim topLeftPoint As PointF = pvPdf.GetClientPoint(topLeftPosition)
            Dim bottomRightPoint As PointF = pvPdf.GetClientPoint(bottomRightPosition)

            ' Alpha 128 out of 255 makes the highlight about half transparent, so the page shows
            ' through it.
            Using graphicsCache As New DevExpress.Utils.Drawing.GraphicsCache(e)
                ' Fill the specified region.
                graphicsCache.FillRectangle(Color.FromArgb(128, SystemColors.Highlight), RectangleF.FromLTRB(topLeftPoint.X, topLeftPoint.Y, bottomRightPoint.X, bottomRightPoint.Y))
            End Using

            ' Reset the positions in order to stop highlighting.
            topLeftPosition = Nothing
            bottomRightPosition = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Searches the form fields and their Kids depth-first. It returns the first signature field
    ''' whose Signature is set, or Nothing when there is none, as for a form whose only signature
    ''' field is still unsigned.
    ''' </summary>
    Private Function FindSignature(pFields As Native.PdfInteractiveFormFieldCollection) As PdfSignatureFormField
        Dim aus As PdfSignatureFormField = Nothing

        For i As Integer = 0 To pFields.Count - 1
            ' The exact type name is compared, so a field of a class derived from
            ' PdfSignatureFormField is not matched at this step.
            If pFields(i).GetType().FullName = "DevExpress.Pdf.PdfSignatureFormField" Then
                Dim t1 As PdfSignatureFormField = CType(pFields(i), PdfSignatureFormField)

                If Not IsNothing(t1.Signature) Then
                    aus = t1

                    Exit For
                End If
            End If

            ' A field's Kids are searched even when the field itself is not a signature field.
            If Not IsNothing(pFields.Item(i).Kids) Then
                Dim t As PdfSignatureFormField = FindSignature(pFields(i).Kids)
                If Not IsNothing(t) AndAlso Not IsNothing(t.Signature) Then
                    aus = t

                    Exit For
                End If

            End If
        Next

        Return aus
    End Function

    ''' <summary>
    ''' Selecting a page not listed here leaves Panel2 as it is.
    ''' </summary>
    Private Sub rcPdf_SelectedPageChanged(sender As Object, e As EventArgs) Handles rcPdf.SelectedPageChanged
        Select Case rcPdf.SelectedPage.Name
            Case rpPdf.Name, rpPageMerging.Name
                Panel2.Visible = False
            Case rpComment.Name
                Panel2.Visible = True
                Panel2.Width = 350
                ' Controls.Item finds the panel by its Name, so each panel control must keep
                ' exactly this name.
                Panel2.Controls.Item("ucPDF_Anotation").BringToFront()
            Case rpSignature.Name
                Panel2.Visible = True
                Panel2.Width = 265
                Panel2.Controls.Item("ucPDF_Signature").BringToFront()
            Case rpAttachments.Name
                Panel2.Visible = True
                Panel2.Width = 200
                Panel2.Controls.Item("ucPDF_Attachment").BringToFront()
            Case rpPassword.Name
                Panel2.Visible = True
                Panel2.Width = 265
                Panel2.Controls.Item("ucPDF_Password").BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Signs with the signature prepared in the signature panel. Save(options) opens its own
    ''' processor, writes the file with that signature and reloads the viewer.
    ''' </summary>
    Private Sub bbiSign_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSign.ItemClick
        Dim aktion As ucPDF_Signature = CType(Panel2.Controls.Item("ucPDF_Signature"),
                                              ucPDF_Signature)

        DokProc.Save(New PdfSaveOptions() With {
                    .Signature = aktion.signature
                })

        bolsignature = True
        bsiSignet.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        _bolChange = True
    End Sub

    Private Sub bbiAddFile_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddFile.ItemClick
        Using dlg As New OpenFileDialog()
            If dlg.ShowDialog = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                Dim filePath As String = dlg.FileName

                ' The whole file is read into memory and stored in the PDF. The creation date set
                ' here is part of the key bbiDelFile uses to find this attachment again.
                Dim attachment As New PdfFileAttachment() With {
                        .FileName = Path.GetFileName(filePath),
                        .Data = File.ReadAllBytes(filePath),
                        .CreationDate = DateTime.Now,
                        .Description = "To open the attachment in the Attachments tab, you can either click the 'Open file in its native application' icon or double-click the attachment."
                    }
                Dim dp As PdfDocumentProcessor = DokProc.OpenDP
                dp.AttachFile(attachment)
                ' Rebinding to the processor's collection lists the new attachment before Save
                ' writes the file and reloads the viewer.
                CType(Panel2.Controls.Item("ucPDF_Attachment"), ucPDF_Attachment).lbFileAttachments.DataSource = dp.Document.FileAttachments
                CType(Panel2.Controls.Item("ucPDF_Attachment"), ucPDF_Attachment).lbFileAttachments.DisplayMember = "FileName"
                ' Clearing dp does not release the processor, because Save uses the one that
                ' OpenDP kept in dokProcessor.
                dp = Nothing
                DokProc.Save()
                _bolChange = True
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Does nothing when no attachment is selected.
    ''' </summary>
    Private Sub bbiDelFile_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelFile.ItemClick
        Dim t As ucPDF_Attachment = CType(Panel2.Controls.Item("ucPDF_Attachment"), ucPDF_Attachment)

        If t.lbFileAttachments.SelectedIndex = -1 Then Exit Sub
        Dim attach As PdfFileAttachment = CType(t.lbFileAttachments.SelectedItem, PdfFileAttachment)
        Dim dp As PdfDocumentProcessor = DokProc.OpenDP

        ' Attachments are matched by size, file name and creation date, so every attachment equal
        ' in all three is deleted. The loop runs from the last index down, so a deletion does not
        ' shift indexes not yet visited.
        For i As Integer = dp.Document.FileAttachments.Count - 1 To 0 Step -1
            If dp.Document.FileAttachments.ElementAtOrDefault(i).Size = attach.Size AndAlso dp.Document.FileAttachments.ElementAtOrDefault(i).FileName = attach.FileName AndAlso
                        dp.Document.FileAttachments.ElementAtOrDefault(i).CreationDate = attach.CreationDate Then
                dp.DeleteAttachment(dp.Document.FileAttachments.ElementAtOrDefault(i))
            End If
        Next
        CType(Panel2.Controls.Item("ucPDF_Attachment"), ucPDF_Attachment).lbFileAttachments.DataSource = dp.Document.FileAttachments
        CType(Panel2.Controls.Item("ucPDF_Attachment"), ucPDF_Attachment).lbFileAttachments.DisplayMember = "FileName"
        dp = Nothing
        DokProc.Save()
        _bolChange = True
    End Sub

    Private Sub bbiMerge_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMerge.ItemClick
        Dim fileToMerge As String = ""

        Using dlg As New OpenFileDialog
            dlg.Filter = "PDF Files (*.pdf)|*.pdf"
            dlg.RestoreDirectory = True

            If dlg.ShowDialog() = DialogResult.OK Then fileToMerge = dlg.FileName
        End Using

        ' An empty name means the dialog was cancelled.
        If fileToMerge = "" Then Exit Sub
        Dim dp As PdfDocumentProcessor = DokProc.OpenDP
        ' The pages of the chosen file are appended to the open document, and Save writes the
        ' result over PdfName.
        dp.AppendDocument(fileToMerge)
        DokProc.Save()
    End Sub

    ''' <summary>
    ''' Does nothing when the password panel returns no encryption options.
    ''' </summary>
    Private Sub bbiProtect_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiProtect.ItemClick
        Dim t As ucPDF_Password = CType(Panel2.Controls.Item("ucPDF_Password"), ucPDF_Password)

        Dim Encrypt As PdfEncryptionOptions = t.encrypt
        If Not Encrypt Is Nothing Then
            ' Password is set before saving so that, when Close_DP reloads the encrypted file into
            ' the viewer, the PasswordRequested handler supplies the new user password without
            ' asking.
            DokProc.Password = Encrypt.UserPasswordString
            DokProc.Save(New PdfSaveOptions() With {
                         .EncryptionOptions = Encrypt
                         })

        End If
    End Sub

    Private Sub pvPdf_AnnotationCreating(sender As Object, e As PdfAnnotationCreatingEventArgs) Handles pvPdf.AnnotationCreating
    End Sub

    ''' <summary>
    ''' A newly drawn annotation is saved through SaveMark's viewer-to-file path, and then the
    ''' annotation list is focused.
    ''' </summary>
    Private Sub pvPdf_AnnotationCreated(sender As Object, e As PdfAnnotationCreatedEventArgs) Handles pvPdf.AnnotationCreated
        SaveMark(True, Nothing, Nothing)
        ' pgNumber is the read-only field, which nothing in this class assigns, so page 0 is
        ' passed along with no bounds.
        CType(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation).SetFocusTreelist(pgNumber, Nothing)
    End Sub

    ''' <summary>
    ''' The viewer's edited document is written to the file first, so the processor opened next
    ''' reads the changed annotation and the tree list matches it.
    ''' </summary>
    Private Sub pvPdf_AnnotationChanged(sender As Object, e As PdfAnnotationChangedEventArgs) Handles pvPdf.AnnotationChanged
        pvPdf.SaveDocument(DokProc.PdfName)

        Dim t As ucPDF_Anotation = CType(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation)
        Dim dp As PdfDocumentProcessor = DokProc.OpenDP
        t.UpdateTreeList(dp)
        DokProc.Save()

        With CType(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation)
            ' The list is refocused only when the panel holds a current position, that is, when
            ' its page number is above 0.
            If .ActualPos_PageNummer > 0 Then
                .SetFocusTreelist(.ActualPos_PageNummer, .ActualPos_Bounds)
            End If

        End With
    End Sub

    Private Sub bbiDeleteAnotation_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteAnotation.ItemClick
        Dim pgNumber As Integer = 0

        ' The local pgNumber is passed to DeleteAnnotation1 and then used as the page to search,
        ' so the page searched is whatever value it holds after the call. A result of Nothing
        ' leaves the file untouched.
        Dim t As PdfTextMarkupAnnotationData = CType(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation).DeleteAnnotation1(pgNumber)
        If t IsNot Nothing Then

            Dim dp As PdfDocumentProcessor = DokProc.OpenDP
            ' Bounds serve as the annotation's identity here: every markup annotation on that page
            ' with equal bounds is deleted, walking down from the last index.
            For i As Integer = dp.GetMarkupAnnotationData(pgNumber).Count - 1 To 0 Step -1
                If dp.GetMarkupAnnotationData(pgNumber)(i).Bounds.Equals(t.Bounds) Then
                    dp.DeleteMarkupAnnotation(dp.GetMarkupAnnotationData(pgNumber)(i))
                End If
            Next

            CType(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation).UpdateTreeList(dp)
            DokProc.Save()
        End If
    End Sub

    ''' <summary>
    ''' Called with pIstNew True for a new annotation, in which case the other arguments are
    ''' ignored, or by the annotation panel with an edited annotation to write back. Both paths end
    ''' in Save, which writes the processor's document and reloads the viewer.
    ''' </summary>
    Public Sub SaveMark(pIstNew As Boolean, pPgNumber As Integer, pAnnotation As PdfTextMarkupAnnotationData)
        If pIstNew Then
            ' The viewer's document is written first, so the processor opened next already
            ' contains the new annotation.
            pvPdf.SaveDocument(DokProc.PdfName)
            Dim t As ucPDF_Anotation = CType(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation)
            Dim dp As PdfDocumentProcessor = DokProc.OpenDP
            t.UpdateTreeList(dp)

        Else
            Dim s As PdfTextMarkupAnnotationData = CType(pAnnotation, PdfTextMarkupAnnotationData)

            Dim dp As PdfDocumentProcessor = DokProc.OpenDP
            For i As Integer = dp.GetMarkupAnnotationData(pPgNumber).Count - 1 To 0 Step -1

                ' The stored annotation is found by equal bounds on page pPgNumber. Every
                ' annotation with those bounds receives the copied values, and the bounds
                ' themselves are not copied.
                If dp.GetMarkupAnnotationData(pPgNumber)(i).Bounds.Equals(s.Bounds) Then
                    Dim old As PdfTextMarkupAnnotationData = CType(dp.GetMarkupAnnotationData(pPgNumber)(i), PdfTextMarkupAnnotationData)

                    old.Author = s.Author
                    old.Color = s.Color
                    old.Contents = s.Contents
                    old.CreationDate = s.CreationDate
                    old.ModificationDate = s.ModificationDate
                    old.Name = s.Name
                    old.Opacity = s.Opacity
                    old.Subject = s.Subject

                    old.MarkupType = s.MarkupType

                End If
            Next
            CType(Panel2.Controls.Item("ucPDF_Anotation"), ucPDF_Anotation).UpdateTreeList(dp)

        End If

        DokProc.Save()

    End Sub

    ''' <summary>
    ''' Copies the file on disk, overwriting any file at the target. Because each edit is saved to
    ''' PdfName, the copy holds the last saved state.
    ''' </summary>
    Private Sub bbiSaveAs_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSaveAs.ItemClick
        Dim saveFrom As String
        Using dlg As New SaveFileDialog
            dlg.AddExtension = True
            dlg.DefaultExt = "pdf"
            dlg.ValidateNames = True
            dlg.Filter = "PDF Files (*.pdf)|*.pdf"
            dlg.RestoreDirectory = True
            If dlg.ShowDialog() = DialogResult.OK Then
                saveFrom = dlg.FileName
                File.Copy(DokProc.PdfName, saveFrom, True)
            End If
        End Using
    End Sub

    Private Sub pvPdf_AnnotationGotFocus(sender As Object, e As PdfAnnotationGotFocusEventArgs) Handles pvPdf.AnnotationGotFocus
    End Sub

    Private Sub pvPdf_AnnotationDeleting(sender As Object, e As PdfAnnotationDeletingEventArgs) Handles pvPdf.AnnotationDeleting
        ' The viewer's own deletion is cancelled and replaced by the delete button, so the
        ' annotation is removed through the processor and the tree list is refreshed.
        e.Cancel = True
        bbiDeleteAnotation.PerformClick()
    End Sub

    ''' <summary>
    ''' Raised by the attachment panel. Each attachment that matches by size and file name is
    ''' written into the temp folder and handed to Process.Start; the creation date is not compared
    ''' here.
    ''' </summary>
    Private Sub OpenAttachment(pAttachment As PdfFileAttachment)
        Dim dp As PdfDocumentProcessor = DokProc.OpenDP
        For i As Integer = dp.Document.FileAttachments.Count - 1 To 0 Step -1

            Dim dsize As Integer = dp.Document.FileAttachments.ElementAtOrDefault(i).Size

            If dp.Document.FileAttachments.ElementAtOrDefault(i).Size = pAttachment.Size Then
                If dp.Document.FileAttachments.ElementAtOrDefault(i).FileName = pAttachment.FileName Then
                    ' GetTempPath ends with a separator, so GetDirectoryName yields the temp
                    ' folder itself; for example, C:\Temp\ becomes C:\Temp.
                    Dim sFilePath As String = System.IO.Path.GetTempPath()
                    Dim sTempDir As String = System.IO.Path.GetDirectoryName(sFilePath)
                    Dim sFileName As String =
                            System.IO.Path.Combine(sTempDir,
                                                   System.IO.Path.GetFileName(pAttachment.FileName))

                    ' Only the file-name part of the attachment name is used, and the resolved
                    ' folder must equal the temp folder, so a name that would resolve anywhere
                    ' else is skipped.
                    If Not String.Equals(System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(sFileName)),
                                         System.IO.Path.GetFullPath(sTempDir),
                                         StringComparison.OrdinalIgnoreCase) Then Continue For

                    ' An earlier copy with the same name is replaced.
                    If System.IO.File.Exists(sFileName) Then System.IO.File.Delete(sFileName)

                    Dim oMS As New System.IO.MemoryStream(dp.Document.FileAttachments.ElementAtOrDefault(i).Data)
                    Dim oFS As New System.IO.FileStream(sFileName, IO.FileMode.Create,
                                                        IO.FileAccess.Write)
                    oMS.WriteTo(oFS)
                    oFS.Close()
                    oMS.Close()
                    System.Diagnostics.Process.Start(sFileName)
                End If
            End If
        Next
        CType(Panel2.Controls.Item("ucPDF_Attachment"), ucPDF_Attachment).lbFileAttachments.DataSource = dp.Document.FileAttachments
        CType(Panel2.Controls.Item("ucPDF_Attachment"), ucPDF_Attachment).lbFileAttachments.DisplayMember = "FileName"
        dp = Nothing
        ' Nothing has changed here, so nothing is saved: Close_DP closes the processor and
        ' reloads the viewer that OpenDP closed.
        DokProc.Close_DP()
    End Sub

    Public Class dokProcessor
        Public Password As String
        Public PdfName As String
        Public PdfViewer As PdfViewer

        ''' <summary>
        ''' Holds the processor from the last OpenDP. Save() and Close_DP work on it, so they must
        ''' follow an OpenDP.
        ''' </summary>
        Private documentPocessor As PdfDocumentProcessor
        Private horizontalPosition As Single
        Private verticalPosition As Single

        ''' <summary>
        ''' Closes the viewer's document before loading the file into a new processor, so the file
        ''' can be rewritten. The scroll position is kept for Close_DP to restore. Every caller must
        ''' end with Save or Close_DP, or the viewer stays empty.
        ''' </summary>
        Public Function OpenDP() As PdfDocumentProcessor
            horizontalPosition = PdfViewer.HorizontalScrollPosition
            verticalPosition = PdfViewer.VerticalScrollPosition

            PdfViewer.CloseDocument()
            Dim Processor As New PdfDocumentProcessor()

            AddHandler Processor.PasswordRequested, AddressOf PdfDocumentProcessor_PasswordRequested
            ' The viewer lives across calls, so its handler is removed before being added again;
            ' this keeps it registered once. Each new processor gets its own handler.
            RemoveHandler PdfViewer.PasswordRequested, AddressOf PdfDocumentProcessor_PasswordRequested
            AddHandler PdfViewer.PasswordRequested, AddressOf PdfDocumentProcessor_PasswordRequested

            Dim sg As Boolean = False
            ' If loading fails while a password is stored, the error is shown and Password is
            ' cleared, so the next attempt asks again. If it fails with no password stored,
            ' Nothing is returned. For example, a wrong password shows the error and prompts
            ' again, while cancelling the prompt leaves Password empty and ends the loop.
            While Not sg
                Try
                    Processor.LoadDocument(PdfName)
                    sg = True
                Catch ex As Exception
                    If Password <> "" Then XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                If sg Then Exit While
                If Password = "" Then
                    Processor = Nothing
                    Exit While
                Else
                    Password = ""
                End If
            End While

            ' When loading fails, documentPocessor becomes Nothing as well.
            documentPocessor = Processor
            Return Processor

        End Function


        ''' <summary>
        ''' Asks for a password only when none is stored, and a cancelled dialog passes an empty
        ''' string. A stored password is reused for every later load.
        ''' </summary>
        Private Sub PdfDocumentProcessor_PasswordRequested(sender As Object, e As PdfPasswordRequestedEventArgs)
            If Password = "" Then
                Dim dlg As New F_PDF_Signature_Password("")
                If dlg.ShowDialog = DialogResult.OK Then
                    Password = dlg.Password
                End If
            End If
            e.PasswordString = Password
        End Sub

        ''' <summary>
        ''' Opens its own processor, so it needs no earlier OpenDP. If the file cannot be opened,
        ''' the viewer is reloaded and nothing is written.
        ''' </summary>
        Public Sub Save(pOptions As PdfSaveOptions)
            If OpenDP() Is Nothing Then
                PdfViewer.LoadDocument(PdfName)
                Exit Sub
            End If

            documentPocessor.SaveDocument(PdfName, pOptions)
            Close_DP()
        End Sub

        ''' <summary>
        ''' Writes the processor left by the caller's own OpenDP, so it must follow one.
        ''' </summary>
        Public Sub Save()
            documentPocessor.SaveDocument(PdfName)
            Close_DP()
        End Sub

        ''' <summary>
        ''' Reloading the viewer from the file is what shows a saved change. Restoring the scroll
        ''' position afterwards keeps the user at the same spot.
        ''' </summary>
        Public Sub Close_DP()
            ' The processor's document is closed before the viewer loads the file again.
            documentPocessor.CloseDocument()
            PdfViewer.LoadDocument(PdfName)
            PdfViewer.HorizontalScrollPosition = horizontalPosition
            PdfViewer.VerticalScrollPosition = verticalPosition
        End Sub
    End Class

End Class
