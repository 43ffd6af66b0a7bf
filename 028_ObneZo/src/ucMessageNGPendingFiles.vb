' Collects files waiting to be attached to a message and shows them as removable chips in an HTML
' panel. Files come in through the file dialog, the clipboard or drag-and-drop onto registered
' controls, and every path passes through AddFiles, which is gated by AllowAdd. All state lives in
' the _files list; each change goes through Changed, which redraws the panel, resizes the control
' and raises FilesChanged.
Imports DevExpress.Utils.Html
Imports System.IO
Imports LanviVo
Imports LanviVo.C_SharedData
Imports LanreTo

Public Class ucMessageNGPendingFiles

    Public Event FilesChanged(sender As Object)

    ''' <summary>
    ''' Exposed directly by Files; edits made through that property skip Changed, so neither the
    ''' view nor FilesChanged follows them.
    ''' </summary>
    Private ReadOnly _files As New List(Of MessageNGPendingFile)
    Private _AllowAdd As Boolean = True

    Public Sub New()
        InitializeComponent()
        htmlPanel.HtmlImages = C_MessageNGTemplates.Images
        htmlPanel.UseDirectXPaint = DevExpress.Utils.DefaultBoolean.True
        UpdateView()
    End Sub

    <ComponentModel.DefaultValue(True)>
    Public Property AllowAdd As Boolean
        Get
            Return _AllowAdd
        End Get
        Set
            _AllowAdd = Value
        End Set
    End Property

    Public ReadOnly Property Files As IList(Of MessageNGPendingFile)
        Get
            Return _files
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return _files.Count
        End Get
    End Property

    ''' <summary>
    ''' Shows the dialog owned by the containing form and does nothing when AllowAdd is off or the
    ''' dialog is cancelled.
    ''' </summary>
    Public Sub SelectFiles()
        If AllowAdd Then
            Using f As New OpenFileDialog() With {.Multiselect = True}
                If f.ShowDialog(FindForm()) <> DialogResult.OK Then Return
                AddFiles(f.FileNames)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Keeps only paths that exist and pass C_File.CheckFileSize, and does not check for
    ''' duplicates, so the same path can be added twice. Changed runs at most once per batch, and
    ''' only if something was added.
    ''' </summary>
    Public Sub AddFiles(pFiles As IEnumerable(Of String))
        If AllowAdd Then
            Dim lChanged As Boolean = False
            For Each f In pFiles.Where(Function(x) File.Exists(x))
                Dim lPath As String = f
                If C_File.CheckFileSize(lPath) Then
                    _files.Add(New MessageNGPendingFile With {
                        .Name = Path.GetFileName(f),
                        .FilePath = lPath
                    })
                    lChanged = True
                End If
            Next
            If lChanged Then Changed()
        End If
    End Sub

    ''' <summary>
    ''' Returns True whenever a file list or image was found, even if AddFiles then rejected it. It
    ''' also returns True after an error has been shown, and returns False when adding is off or the
    ''' clipboard holds nothing usable.
    ''' </summary>
    Public Function PasteFromClipboard() As Boolean
        If Not AllowAdd Then Return False
        Try
            If Clipboard.ContainsFileDropList() Then
                AddFiles(Clipboard.GetFileDropList().Cast(Of String))
                Return True
            ElseIf Clipboard.ContainsImage() Then
                Using lImage = Clipboard.GetImage()
                    If lImage Is Nothing Then Return False
                    Dim lDir As String = IO.Path.Combine(WindowsTempPath, "MessageNG_Paste")
                    IO.Directory.CreateDirectory(lDir)
                    ' The millisecond timestamp plus the first 8 hex digits of a fresh GUID keep
                    ' names distinct even for two pastes within the same millisecond.
                    Dim lFile As String = IO.Path.Combine(lDir, "Bild_" & Now.ToString("yyyyMMdd_HHmmss_fff") & "_" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".png")
                    lImage.Save(lFile, Imaging.ImageFormat.Png)
                    AddFiles({lFile})
                End Using
                Return True
            End If
        Catch ex As Exception
            C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Fehler, "", "")
            Return True
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Each given control accepts dropped files; the drop handlers share this control's list and
    ''' AllowAdd.
    ''' </summary>
    Public Sub EnableDrop(ParamArray pControls As Control())
        For Each c In pControls
            c.AllowDrop = True
            AddHandler c.DragEnter, AddressOf Target_DragEnter
            AddHandler c.DragDrop, AddressOf Target_DragDrop
        Next
    End Sub

    Private Sub Target_DragEnter(sender As Object, e As DragEventArgs)
        e.Effect = If(AllowAdd AndAlso e.Data.GetDataPresent(DataFormats.FileDrop), DragDropEffects.Copy, DragDropEffects.None)
    End Sub

    Private Sub Target_DragDrop(sender As Object, e As DragEventArgs)
        Dim lFiles = TryCast(e.Data.GetData(DataFormats.FileDrop), String())
        ' AllowAdd is not checked here, but AddFiles checks it again before adding.
        If lFiles IsNot Nothing Then AddFiles(lFiles)
    End Sub

    Public Sub Clear()
        ' The early return keeps FilesChanged from firing when there was nothing to clear.
        If _files.Count = 0 Then Return
        _files.Clear()
        Changed()
    End Sub

    Private Sub Changed()
        UpdateView()
        RaiseEvent FilesChanged(Me)
    End Sub

    Private Sub UpdateView()
        ' The control is hidden while the list is empty, and the template is rendered only when
        ' there is something to show.
        Visible = _files.Count > 0
        If _files.Count = 0 Then Return
        C_MessageNGTemplates.Apply(htmlPanel.HtmlTemplate, C_MessageNGTemplates.GetPendingHtml(_files), ".pending { padding: 4px 16px 4px 16px; background-color: @Control; }
.attachments { display: flex; flex-direction: row; flex-wrap: wrap; }
.att {
    display: flex; flex-direction: row; align-items: center;
    max-width: 260px;
    padding: 4px 4px 4px 8px;
    margin: 4px 8px 0px 0px;
    border-radius: 6px;
    border: solid 1px @WindowText/0.2;
    background-color: @Window;
    color: @WindowText;
}
.attIcon { width: 20px; height: 20px; min-width: 20px; margin-right: 6px; }
.attName { font-size: 12px; overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap; }
.remove { width: 12px; height: 12px; min-width: 12px; padding: 4px; margin-left: 4px; opacity: 0.5; }
.remove:hover { border-radius: 4px; background-color: @Control; opacity: 1; }")
        UpdateHeight()
    End Sub

    Private Sub UpdateHeight()
        Dim lHeight = htmlPanel.GetContentSize().Height
        ' Setting Height raises Resize, which calls back here; the inequality test ends that loop
        ' once the height matches. A zero content height is ignored.
        If lHeight > 0 AndAlso lHeight <> Height Then Height = lHeight
    End Sub

    Private Sub ucMessageNGPendingFiles_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If _files.Count > 0 Then UpdateHeight()
    End Sub

    Private Sub htmlPanel_ElementMouseClick(sender As Object, e As DxHtmlElementMouseEventArgs) Handles htmlPanel.ElementMouseClick
        Dim lId As String = e.ElementId
        Dim lIndex As Integer
        ' Remove buttons carry ids like "rem_2", and the part after "rem_" is read as a position
        ' in _files, so "rem_2" drops the third file. Ids that don't parse or fall out of range
        ' are ignored.
        If lId IsNot Nothing AndAlso lId.StartsWith("rem_") AndAlso Integer.TryParse(lId.Substring(4), lIndex) AndAlso lIndex >= 0 AndAlso lIndex < _files.Count Then
            _files.RemoveAt(lIndex)
            Changed()
        End If
    End Sub
End Class
