' A chat message entry control that combines an HTML-templated box, a message editor and a
' pending-files panel. A send is requested by the send button or by Enter without Shift, and only
' when there is non-blank text or at least one pending file. The control's height is the last
' measured content height of the box, plus the pending panel's height while it holds files. It is
' recomputed whenever the editor's height changes, the file set changes or the panel resizes.
Imports System.ComponentModel
Imports DevExpress.Utils.Html
Imports DevExpress.XtraEditors.Controls

Public Class ucMessageNGTypingBox

    Public Event SendRequested(sender As Object)

    ''' <summary>
    ''' Last positive content height of the typing box; the control's height is built from it.
    ''' </summary>
    Private _editHeight As Integer = 60

    Public Sub New()
        InitializeComponent()

        C_MessageNGTemplates.Apply(
            typingBox.HtmlTemplate, C_MessageNGTemplates.TYPING_HTML,
            ".typingBox { padding: 0px 16px 16px 16px; background-color: @Control; }" & vbCrLf &
            ".container {" & vbCrLf &
            "    background-color: @Window;" & vbCrLf &
            "    color: @WindowText;" & vbCrLf &
            "    display: flex;" & vbCrLf &
            "    flex-direction: row;" & vbCrLf &
            "    align-items: center;" & vbCrLf &
            "    padding: 4px 8px;" & vbCrLf &
            "    border-style: solid;" & vbCrLf &
            "    border-color: @WindowText/0.2;" & vbCrLf &
            "    border-width: 1px;" & vbCrLf &
            "    border-radius: 8px 8px 0px 8px;" & vbCrLf &
            "}" & vbCrLf &
            ".message { max-height: 120px; flex-grow: 1; margin: 0 4px; }" & vbCrLf &
            ".separator { width: 1px; height: 32px; background-color: @WindowText/0.1; margin: 4px 8px; }" & vbCrLf &
            ".button { width: 20px; height: 20px; padding: 6px; opacity: 0.5; }" & vbCrLf &
            ".button:hover { border-radius: 4px; background-color: @Control; opacity: 1; }" & vbCrLf &
            ".button:disabled { opacity: 0.25; background-color: #00000000; }"
        )

        typingBox.HtmlImages = C_MessageNGTemplates.Images
        typingBox.UseDirectXPaint = DevExpress.Utils.DefaultBoolean.True

        ucPending.EnableDrop(typingBox, ucPending, messageEdit)

        ' Auto-height lets the editor grow with its text, and its HeightChanged event drives the
        ' control's own resizing.
        Dim content As IAutoHeightControlEx = messageEdit
        If content IsNot Nothing Then
            content.AutoHeightEnabled = True
            AddHandler content.HeightChanged, AddressOf MessageEdit_HeightChanged
        End If

    End Sub

    Public ReadOnly Property MessageText As String
        Get
            ' EditValue is Nothing after Clear, so it falls back to an empty string.
            Return If(messageEdit.EditValue, "").ToString()
        End Get
    End Property

    Public ReadOnly Property Files As IList(Of MessageNGPendingFile)
        Get
            Return ucPending.Files
        End Get
    End Property

    Public ReadOnly Property HasContent As Boolean
        Get
            ' Whitespace-only text counts as empty, so "   " with no files gives False.
            Return MessageText.Trim <> "" OrElse ucPending.Count > 0
        End Get
    End Property

    <DefaultValue(True)>
    Public Property AllowAdd As Boolean
        Get
            Return ucPending.AllowAdd
        End Get
        Set(value As Boolean)
            ucPending.AllowAdd = value
        End Set
    End Property

    Public Sub Clear()
        messageEdit.EditValue = Nothing
        ucPending.Clear()
    End Sub

    Public Sub FocusEditor()
        messageEdit.Focus()
    End Sub

    Public Sub EnableDrop(ParamArray pControls() As Control)
        ucPending.EnableDrop(pControls)
    End Sub

    Private Sub typingBox_ElementMouseClick(sender As Object, e As DxHtmlElementMouseEventArgs) Handles typingBox.ElementMouseClick
        Select Case e.ElementId
            Case "btnSend"
                RequestSend()
            Case "btnAttach"
                ucPending.SelectFiles()
        End Select
    End Sub

    Private Sub messageEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles messageEdit.KeyDown
        ' Plain Enter sends and is swallowed so no newline is typed; Shift+Enter passes through to
        ' the editor.
        If e.KeyCode = Keys.Enter AndAlso Not e.Shift Then
            e.SuppressKeyPress = True
            e.Handled = True
            RequestSend()
        ElseIf e.KeyCode = Keys.V AndAlso e.Control Then
            ' The key is suppressed only when the pending panel took the paste, so the editor
            ' doesn't also handle it.
            If ucPending.PasteFromClipboard() Then
                e.SuppressKeyPress = True
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub RequestSend()
        If HasContent Then
            RaiseEvent SendRequested(Me)
        End If
    End Sub

    Private Sub MessageEdit_HeightChanged(sender As Object, e As EventArgs)
        ' Measures the whole HTML box content rather than the editor, and keeps the old value when
        ' this returns 0.
        Dim editHeight = typingBox.GetContentSize().Height
        If editHeight > 0 Then
            _editHeight = editHeight
        End If
        UpdateHeight()
    End Sub

    Private Sub ucPending_FilesChanged(sender As Object) Handles ucPending.FilesChanged
        UpdateHeight()
    End Sub

    Private Sub ucPending_Resize(sender As Object, e As EventArgs) Handles ucPending.Resize
        UpdateHeight()
    End Sub

    Private Sub UpdateHeight()
        ' With _editHeight 60 and a panel of height 80 holding two files, this gives 140; with no
        ' files it gives 60 whatever the panel's height.
        Dim newHeight As Integer = _editHeight + (If(ucPending.Count > 0, ucPending.Height, 0))
        ' Assigning only on change avoids needless relayout.
        If newHeight <> Me.Height Then
            Me.Height = newHeight
        End If
    End Sub

End Class
