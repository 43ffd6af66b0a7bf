' Shows a modal DevExpress prompt with a label, a text box and accept and cancel buttons, and
' hands back the typed text through a ByRef argument. The Show overloads fill in an empty title
' and -1 coordinates, and all of them end at the five-argument version. That version rebuilds the
' shared form through InitializeComponent, fills it in and blocks on ShowDialog. The button
' handlers end the dialog by setting the form's DialogResult, which becomes Show's return value.
Imports DevExpress.XtraEditors

Public Class C_XtraInputBox
    ''' <summary>
    ''' All fields are shared, so only one prompt can be open at a time.
    ''' </summary>
    Private Shared xForm As DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' WithEvents lets the Shared handlers below attach through their Handles clauses.
    ''' </summary>
    Private Shared WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Private Shared txtResults As DevExpress.XtraEditors.TextEdit
    Private Shared lblPrompt As DevExpress.XtraEditors.LabelControl
    Private Shared WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton


    Private Shared Sub InitializeComponent()

        xForm = New DevExpress.XtraEditors.XtraForm
        txtResults = New TextEdit
        cmdAccept = New SimpleButton
        lblPrompt = New LabelControl
        cmdCancel = New SimpleButton

        CType(txtResults.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        xForm.SuspendLayout()
        '
        'txtResults
        '
        txtResults.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Left) Or AnchorStyles.Right), AnchorStyles)
        txtResults.Location = New System.Drawing.Point(12, 31)
        txtResults.Name = "txtResults"
        txtResults.Size = New System.Drawing.Size(375, 20)
        txtResults.TabIndex = 0
        txtResults.Text = String.Empty
        '
        'cmdAccept
        '
        cmdAccept.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Right), AnchorStyles)
        cmdAccept.Location = New System.Drawing.Point(231, 57)
        cmdAccept.Name = "cmdAccept"
        cmdAccept.Size = New System.Drawing.Size(75, 23)
        cmdAccept.TabIndex = 1
        cmdAccept.Text = DevExpress.XtraEditors.Controls.Localizer.Active.GetLocalizedString(CType(66, DevExpress.XtraEditors.Controls.StringId))
        AddHandler cmdAccept.Click, AddressOf cmdAccept_Click
        '
        'lblPrompt
        '
        lblPrompt.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        lblPrompt.Location = New System.Drawing.Point(12, 12)
        lblPrompt.Name = "lblPrompt"
        lblPrompt.Size = New System.Drawing.Size(42, 13)
        lblPrompt.TabIndex = 2
        lblPrompt.Text = "prompt"
        '
        'cmdCancel
        '
        cmdCancel.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Right), AnchorStyles)
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.Location = New System.Drawing.Point(312, 57)
        cmdCancel.Name = "cmdCancel"
        cmdCancel.Size = New System.Drawing.Size(75, 23)
        cmdCancel.TabIndex = 3
        cmdCancel.Text = DevExpress.XtraEditors.Controls.Localizer.Active.GetLocalizedString(CType(67, DevExpress.XtraEditors.Controls.StringId))
        '
        'XtraInputBox
        '
        xForm.AcceptButton = cmdAccept
        xForm.CancelButton = cmdCancel
        xForm.ClientSize = New System.Drawing.Size(399, 91)
        xForm.Controls.Add(lblPrompt)
        xForm.Controls.Add(cmdCancel)
        xForm.Controls.Add(cmdAccept)
        xForm.Controls.Add(txtResults)
        xForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        xForm.HelpButton = False
        xForm.MaximizeBox = False
        xForm.MinimizeBox = False
        xForm.Name = "XtraInputBox"
        xForm.ShowInTaskbar = False
        xForm.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(txtResults.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        xForm.ResumeLayout(False)
        xForm.PerformLayout()

    End Sub


    ''' <summary>
    ''' Builds the shared controls, but Show rebuilds them on every call, so no instance is needed
    ''' to prompt.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Setting DialogResult on the modal form closes it and makes ShowDialog return OK. Pressing
    ''' Enter also reaches here because this button is the form's AcceptButton.
    ''' </summary>
    Private Shared Sub cmdAccept_Click(sender As Object, e As EventArgs) Handles cmdAccept.Click
        xForm.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Pressing Esc reaches here because this button is the form's CancelButton.
    ''' </summary>
    Private Shared Sub cmdCancel_click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        xForm.DialogResult = DialogResult.Cancel
    End Sub

    Public Shared Function Show(pPrompt As String, ByRef pDefaultResponseByRef As String) As DialogResult
        Return Show(pPrompt, String.Empty, pDefaultResponseByRef)
    End Function

    Public Shared Function Show(pPrompt As String, pTitle As String, ByRef pDefaultResponseByRef As String) As DialogResult
        ' Omitted coordinates are passed on as -1.
        Return Show(pPrompt, pTitle, pDefaultResponseByRef, -1)
    End Function

    Public Shared Function Show(pPrompt As String, pTitle As String, ByRef pDefaulResponseByRef As String, pXPos As Integer) As DialogResult
        Return Show(pPrompt, pTitle, pDefaulResponseByRef, pXPos, -1)
    End Function

    ''' <summary>
    ''' Every call rebuilds the shared form and controls, so no text or position carries over from
    ''' an earlier call.
    ''' </summary>
    Public Shared Function Show(pPrompt As String, pTitle As String, ByRef pDefaultResponseByRef As String, pXPos As Integer, pYPos As Integer) As DialogResult

        InitializeComponent()
        Dim Response As DialogResult

        'Set dialog attributes
        lblPrompt.Text = pPrompt
        xForm.Text = pTitle
        xForm.Top = pXPos
        xForm.Left = pYPos

        txtResults.Text = pDefaultResponseByRef

        'Show dialog
        Response = xForm.ShowDialog()

        ' The caller's string is replaced only on OK; on Cancel or closing the window it keeps the
        ' value it came in with.
        If Response = DialogResult.OK Then
            pDefaultResponseByRef = txtResults.Text
        End If

        'Return result
        Return Response
    End Function
End Class
