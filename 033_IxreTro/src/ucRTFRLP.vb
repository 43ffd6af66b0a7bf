''' <summary>
''' A user control that wraps a RichTextBox with a toolstrip for bold and italic, font size, font
''' and color dialogs, clipboard actions, file loading, printing and zoom, plus a Cut/Copy/Paste
''' context menu. Moving the selection sets the Bold and Italic buttons and the size combo from the
''' selected font, and the formatting handlers read those button states back to build the new font.
''' Read-only mode comes only from ValueEnabled through IsReadOnlyMode, which the key handlers, the
''' toolbar and the context menu check before cutting, pasting or typing. A Tab press either raises
''' ValuePressTab, or moves focus and sets bolPressTab so that Validating may then move focus to a
''' control named "bSpeichern" on the top-level form.
''' </summary>
Public Class ucRTFRLP

#Region "Constructor & custom contextmenu"
    ''' <summary>
    ''' Scratch field that the bold, italic and size handlers overwrite with each font they build
    ''' before assigning it to the selection.
    ''' </summary>
    Dim font1 As Font

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Runs after InitializeComponent so that richTextBox already exists when the menu is
        ' attached to it.
        ExtendWithContextMenu()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub ExtendWithContextMenu()

        ' The items must stay in the order Cut, Copy, Paste, because ContextMenuOpening enables
        ' them by index 0, 1 and 2; inserting or reordering items would enable the wrong entries.
        Dim cmsRRTF As New ContextMenuStrip
        cmsRRTF.Items.Add(New ToolStripMenuItem("Ausschneiden", Nothing, Sub(sender As Object, e As EventArgs) richTextBox.Cut()))
        cmsRRTF.Items.Add(New ToolStripMenuItem("Kopieren", Nothing, Sub(sender As Object, e As EventArgs) richTextBox.Copy()))
        cmsRRTF.Items.Add(New ToolStripMenuItem("Einfügen", Nothing, Sub(sender As Object, e As EventArgs) richTextBox.Paste()))
        cmsRRTF.RenderMode = ToolStripRenderMode.System
        AddHandler cmsRRTF.Opening, AddressOf Me.ContextMenuOpening
        richTextBox.ContextMenuStrip = cmsRRTF

    End Sub

    Public Sub ContextMenuOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Runs on every opening, so the entries follow the current selection and clipboard; for
        ' example, with text selected and ValueEnabled False, Cut and Paste are disabled but Copy
        ' stays enabled.
        Dim value As Boolean = String.IsNullOrEmpty(richTextBox.SelectedText)

        ' Disable specific menu entries:
        ' enable cut and copy only if text is selected, paste only if data is available in clipboard.
        richTextBox.ContextMenuStrip.Items.Item(0).Enabled = (Not value AndAlso Not Me.IsReadOnlyMode())
        richTextBox.ContextMenuStrip.Items.Item(1).Enabled = (Not value)
        ' GetText only sees the text format, so a clipboard holding only an image leaves Paste
        ' disabled.
        Dim value2 As Boolean = String.IsNullOrEmpty(Clipboard.GetText())
        richTextBox.ContextMenuStrip.Items.Item(2).Enabled = (Not value2 AndAlso Not Me.IsReadOnlyMode())

    End Sub

#End Region

#Region "Toolstrip - Logik"

    Private Sub tsb_Bold_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsb_Bold.Click
        ' RichTextBox returns Nothing for SelectionFont when the selection mixes fonts, so the
        ' click then changes nothing.
        If richTextBox.SelectionFont Is Nothing Then Exit Sub
        ' The new style is built only from the two button states and replaces the whole style, so
        ' underline or strikeout on the selection is dropped; name and size are kept.
        If tsb_Bold.CheckState = CheckState.Checked Then

            If tsb_Italic.CheckState = CheckState.Checked Then

                font1 = New Font(richTextBox.SelectionFont.Name, Single.Parse(richTextBox.SelectionFont.Size), FontStyle.Bold Or FontStyle.Italic)
                richTextBox.SelectionFont = font1
            Else
                Me.font1 = New Font(richTextBox.SelectionFont.Name, Single.Parse(richTextBox.SelectionFont.Size), FontStyle.Bold)
                richTextBox.SelectionFont = font1
            End If

        Else
            If tsb_Italic.CheckState = CheckState.Checked Then
                font1 = New Font(richTextBox.SelectionFont.Name, Single.Parse(richTextBox.SelectionFont.Size), FontStyle.Italic)
                richTextBox.SelectionFont = font1
            Else
                font1 = New Font(richTextBox.SelectionFont.Name, Single.Parse(richTextBox.SelectionFont.Size), FontStyle.Regular)
                richTextBox.SelectionFont = font1
            End If
        End If

    End Sub

    Private Sub tsb_Italic_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsb_Italic.Click
        ' Mirror of the Bold handler: the style comes from both button states, and a mixed-font
        ' selection is left unchanged.
        If richTextBox.SelectionFont Is Nothing Then Exit Sub
        If tsb_Italic.CheckState = CheckState.Checked Then

            If tsb_Bold.CheckState = CheckState.Checked Then

                font1 = New Font(richTextBox.SelectionFont.Name, Single.Parse(richTextBox.SelectionFont.Size), FontStyle.Bold Or FontStyle.Italic)
                richTextBox.SelectionFont = font1
            Else
                font1 = New Font(richTextBox.SelectionFont.Name, Single.Parse(richTextBox.SelectionFont.Size), FontStyle.Italic)
                richTextBox.SelectionFont = font1
            End If

        Else
            If tsb_Bold.CheckState = CheckState.Checked Then
                font1 = New Font(richTextBox.SelectionFont.Name, Single.Parse(richTextBox.SelectionFont.Size), FontStyle.Bold)
                richTextBox.SelectionFont = font1
            Else
                Me.font1 = New Font(richTextBox.SelectionFont.Name, Single.Parse(richTextBox.SelectionFont.Size), FontStyle.Regular)
                richTextBox.SelectionFont = font1

            End If
        End If

    End Sub

    Private Sub tsb_Cut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsb_Cut.Click
        ' Cut and paste are blocked in read-only mode, while copy below is always allowed.
        If IsReadOnlyMode() Then
            Exit Sub
        End If
        Me.richTextBox.Cut()

    End Sub

    Private Sub tsb_Copy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsb_Copy.Click
        Me.richTextBox.Copy()

    End Sub

    Private Sub tsb_Paste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsb_Paste.Click
        If IsReadOnlyMode() Then
            Exit Sub
        End If
        Me.richTextBox.Paste()

    End Sub

    ''' <summary>
    ''' The style follows both buttons: each checked button adds Bold or Italic, so both checked
    ''' gives Bold Or Italic and neither gives Regular. The size always comes from the combo text.
    ''' </summary>
    Private Sub ToolStripComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tscb_FontSize.SelectedIndexChanged
        If richTextBox.SelectionFont Is Nothing Then Exit Sub

        Dim st As FontStyle = FontStyle.Regular
        If tsb_Bold.CheckState = CheckState.Checked Then
            st = st Or FontStyle.Bold
        End If
        If tsb_Italic.CheckState = CheckState.Checked Then
            st = st Or FontStyle.Italic
        End If
        ' UInt32.Parse accepts only whole numbers, so combo text such as "10.5" or an empty text
        ' throws a FormatException; with "12" and Bold checked the selection becomes the same font
        ' name at 12 points, bold.
        font1 = New Font(richTextBox.SelectionFont.Name, UInt32.Parse(tscb_FontSize.Text), st)

        Me.richTextBox.SelectionFont = font1

    End Sub

    Private Sub tsb_FontDialog_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles tsb_FontDialog.Click

        If Font_dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The dialog's font replaces name, size and style of the selection at once.
            richTextBox.SelectionFont = Font_dialog.Font
        End If

    End Sub

    Private Sub tsb_ForeColorDialog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsb_ForeColorDialog.Click

        If Color_Dialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Rebuilding the color from its ARGB value assigns a color with the same components
            ' but without a known-color name; focus then returns to the text box after the dialog.
            richTextBox.SelectionColor = Color.FromArgb(Color_Dialog.Color.ToArgb)
            richTextBox.Focus()
            richTextBox.Select()
        End If
    End Sub

    Private Sub tsb_BackColorDialog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsb_BackColorDialog.Click

        If Color_Dialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            richTextBox.SelectionBackColor = Color.FromArgb(Color_Dialog.Color.ToArgb)
            richTextBox.Select()
        End If
    End Sub

    Private Sub tsb_Open_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsb_Open.Click

        File_Dialog.Filter = "Rich Text Format (*.rtf) |*.rtf|Plain text (*.txt) |*.txt"
        File_Dialog.InitialDirectory = "C:\"
        File_Dialog.Title = "Open File"
        If File_Dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ' LoadFile with RichText throws when the file is not valid RTF, so the catch
                ' retries it as plain text; this happens even when the user picked the .txt
                ' filter, and a failure of the plain-text load is not caught.
                richTextBox.LoadFile(File_Dialog.FileName, RichTextBoxStreamType.RichText)
            Catch ex As Exception
                richTextBox.LoadFile(File_Dialog.FileName, RichTextBoxStreamType.PlainText)
            End Try
        End If

    End Sub

    Private Sub tsb_Print_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsb_Print.Click

        ' Only a confirmation is shown; Print sends the document to the default printer without a
        ' print dialog.
        Dim result As DialogResult = MessageBox.Show("Print?", "Print text", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If result = Windows.Forms.DialogResult.Yes Then

            doc_Print.Print()
        End If
    End Sub

    Private Sub tsb_ZoomPlus_Click(sender As Object, e As EventArgs) Handles tsb_ZoomPlus.Click
        ' Zoom moves in whole steps; starting from 1 it goes 2, 3 … 11, and at 11 further clicks
        ' do nothing.
        If (richTextBox.ZoomFactor < 11) Then
            richTextBox.ZoomFactor += 1
        End If
    End Sub

    Private Sub doc_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles doc_Print.PrintPage
        ' Only the plain Text is drawn, in the control's base font and in black, clipped to a
        ' rectangle the size of the control; HasMorePages is never set, so at most one page is
        ' printed and selection formatting and colors are lost.
        Using printFont As New Font(richTextBox.Font.Name, richTextBox.Font.Size)
            e.Graphics.DrawString(richTextBox.Text, printFont, Brushes.Black, New RectangleF(0, 0, richTextBox.Width, richTextBox.Height))
        End Using
    End Sub

    Private Sub tsb_ZoomMinus_Click(sender As Object, e As EventArgs) Handles tsb_ZoomMinus.Click
        If (richTextBox.ZoomFactor > 1) Then
            ' Stops at 1, so zooming out never goes below the normal size.
            richTextBox.ZoomFactor -= 1
        End If
    End Sub

#End Region

#Region "Property"

    <System.ComponentModel.DefaultValueAttribute("")> _
    Public Property Value() As [String]
        Get

            ' Works on plain Text, so setting Value replaces all content and drops any rich
            ' formatting.
            Return richTextBox.Text
        End Get
        Set(ByVal value As String)

            Me.richTextBox.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Raised for every TextChanged of the inner box, including changes made through Value.
    ''' </summary>
    Public Event Text_Changed()

    <DebuggerBrowsable(DebuggerBrowsableState.Collapsed)> _
    Public Property ValueMaxLenght() As Integer
        Get
            Return CInt(richTextBox.MaxLength)
        End Get
        Set(ByVal value As Integer)
            richTextBox.MaxLength = CInt(value)
        End Set
    End Property

    <System.ComponentModel.DefaultValueAttribute(False)> _
    Public Property ValueLock() As Boolean
        Get
            Return Me.richTextBox.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            Me.richTextBox.ReadOnly = value
            ' Locking sets the box's ReadOnly flag and greys its background; it does not affect
            ' IsReadOnlyMode, which follows ValueEnabled only.
            Me.richTextBox.BackColor = CType(IIf(Me.richTextBox.ReadOnly, Drawing.SystemColors.Control, Drawing.SystemColors.Window), Drawing.Color)
        End Set
    End Property

    <System.ComponentModel.DefaultValueAttribute(False)> _
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal value As Boolean)
            _ValueRequired = value
        End Set
    End Property
    Dim _ValueRequired As Boolean


    <System.ComponentModel.DefaultValueAttribute(True)> _
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            _ValueEnabled = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to True; setting it False makes IsReadOnlyMode True, which blocks typing, deleting,
    ''' cutting and pasting but not the formatting buttons.
    ''' </summary>
    Dim _ValueEnabled As Boolean = True


#End Region

#Region "RT - Logik"

    Private Sub richTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles richTextBox.KeyPress

        Select Case e.KeyChar

            ' Suppressing the carriage return keeps Enter from inserting a line break.
            Case Chr(13)
                ' eat the enter key
                e.Handled = True

            ' No action here, so Ctrl+C still copies even in read-only mode.
            Case Chr(3)
                ' Ctrl+C

            Case Chr(24)
                ' Ctrl+X
                ' If readonly, disallow cut
                If IsReadOnlyMode() Then
                    e.Handled = True
                End If

            Case Chr(22)
                ' Ctrl+V
                ' If readonly, disallow paste
                If IsReadOnlyMode() Then
                    e.Handled = True
                End If
            Case Else
                ' If readonly, disallow other input too
                If IsReadOnlyMode() Then
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub richTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles richTextBox.KeyDown

        ' delete
        If e.KeyValue = Keys.Delete OrElse e.KeyValue = Keys.Back Then
            ' If readonly, disallow delete and backspace
            If IsReadOnlyMode() Then
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.X AndAlso e.Control Then
            ' If readonly, disallow cut
            If IsReadOnlyMode() Then
                e.Handled = True
            End If
        ElseIf (e.KeyCode = Keys.V AndAlso e.Control) Or (e.KeyCode = Keys.Insert AndAlso e.Shift) Then

            ' Handle paste as plain text
            ' Ctrl+V or Shift+Insert
            Dim d As IDataObject = Clipboard.GetDataObject()
            If Not (d Is Nothing) Then
                Dim str As String = CType(d.GetData(DataFormats.Text), String)
                If Not String.IsNullOrEmpty(str) Then
                    'Update rich text box
                    If Not IsReadOnlyMode() Then
                        richTextBox.Paste(DataFormats.GetFormat(DataFormats.Text))
                    End If
                End If
            End If

            ' Suppress this key
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Set when Tab moved focus through the base handler; reset on Enter and GotFocus and after
    ''' Validating has acted on it.
    ''' </summary>
    Dim bolPressTab As Boolean = False

    Private Sub richTextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles richTextBox.Enter
        bolPressTab = False
    End Sub

#End Region

#Region "Events"

    Public Event ValuePressTab()

    Private Function IsReadOnlyMode() As Boolean

        ' Only ValueEnabled decides read-only mode; the box's ReadOnly flag set by ValueLock is
        ' not consulted.
        If Me._ValueEnabled = False Then
            Return True
        End If
        Return False
    End Function

    Private Sub richTextBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles richTextBox.GotFocus

        bolPressTab = False
    End Sub

    Private Sub richTextBox_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles richTextBox.SelectionChanged

        ' Keeping the buttons in step with the selection is what lets the Bold and Italic handlers
        ' build the style from the button states; a mixed-font selection unchecks both and leaves
        ' the size text as it was.
        If (Not richTextBox.SelectionFont Is Nothing AndAlso richTextBox.SelectionFont.Bold) Then

            tsb_Bold.CheckState = CheckState.Checked

        Else
            tsb_Bold.CheckState = CheckState.Unchecked
        End If

        If Not richTextBox.SelectionFont Is Nothing AndAlso richTextBox.SelectionFont.Italic Then

            tsb_Italic.CheckState = CheckState.Checked

        Else
            tsb_Italic.CheckState = CheckState.Unchecked

        End If

        If Not richTextBox.SelectionFont Is Nothing Then
            tscb_FontSize.Text = richTextBox.SelectionFont.Size.ToString
        End If
    End Sub
   

    Private Sub richTextBox_TextChanged(sender As Object, e As EventArgs) Handles richTextBox.TextChanged

        RaiseEvent Text_Changed()

    End Sub

    Protected Overrides Function ProcessTabKey(pForward As Boolean) As Boolean


        ' The cast requires that the third parent of richTextBox is a ucRTFRLP, otherwise it
        ' throws. ValuePressTabEvent is the delegate VB generates behind the ValuePressTab event,
        ' and it is Nothing while no handler is attached.
        If Not DirectCast(Me.richTextBox.Parent.Parent.Parent, ucRTFRLP).ValuePressTabEvent Is Nothing Then
            ' With a listener, the Tab is reported to the listener and consumed, and focus stays
            ' here.
            RaiseEvent ValuePressTab()
            ProcessTabKey = True
        Else
            ' Without a listener, the base moves focus, False is returned regardless, and the flag
            ' tells the following Validating to run SetFocusOnSpeichern.
            MyBase.ProcessTabKey(pForward)
            ProcessTabKey = False
            bolPressTab = True

        End If

    End Function

    Private Sub richTextBox_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles richTextBox.Validating

        ' Validating runs as focus leaves the box, after ProcessTabKey has set the flag.
        If bolPressTab = True Then
            SetFocusOnSpeichern(Me.richTextBox.TopLevelControl)

            bolPressTab = False
        End If
    End Sub

    Private Sub SetFocusOnSpeichern(ByRef pFrm As Object)

        ' Searches the whole form recursively by name; the method stops if the button is missing
        ' or disabled.
        If pFrm.Controls.Find("bSpeichern", True).Length = 0 Then
            Exit Sub
        End If
        If pFrm.Controls.Find("bSpeichern", True)(0).Enabled = False Then
            Exit Sub
        End If

        ' Walks down the ActiveControl chain through nested containers. A control without an
        ' ActiveControl property, such as a plain TextBox, ends the method without moving focus.
        ' So the button receives focus only when the chain ends on a container whose own
        ' ActiveControl is Nothing.
        Dim ctl As Object = pFrm.ActiveControl
        Do
            If ctl.GetType().GetProperty("ActiveControl") Is Nothing Then
                Exit Sub
            End If
            If IsNothing(ctl.activecontrol) Then
                Exit Do
            End If
            ctl = ctl.activecontrol
        Loop

        Select Case ctl.GetType().Name
            ' Matched by exact type name, so when focus lands in one of these six input controls
            ' it stays there; a subclass with another name is not matched.
            Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox"
                Exit Sub
        End Select

        pFrm.Controls.Find("bSpeichern", True)(0).Focus()
    End Sub


#End Region

End Class
