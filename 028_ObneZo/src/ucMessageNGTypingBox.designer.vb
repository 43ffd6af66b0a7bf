<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMessageNGTypingBox
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        ucPending = New ucMessageNGPendingFiles()
        typingBox = New DevExpress.XtraEditors.HtmlContentControl()
        messageEdit = New DevExpress.XtraEditors.MemoEdit()
        CType(typingBox, ComponentModel.ISupportInitialize).BeginInit()
        typingBox.SuspendLayout()
        CType(messageEdit.Properties, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' ucPending
        ' 
        ucPending.Dock = DockStyle.Top
        ucPending.Location = New Drawing.Point(0, 0)
        ucPending.Margin = New Padding(0)
        ucPending.Name = "ucPending"
        ucPending.Size = New Drawing.Size(600, 32)
        ucPending.TabIndex = 1
        ucPending.Visible = False
        ' 
        ' typingBox
        ' 
        typingBox.AutoScroll = False
        typingBox.Controls.Add(messageEdit)
        typingBox.Dock = DockStyle.Fill
        typingBox.Location = New Drawing.Point(0, 32)
        typingBox.Margin = New Padding(0)
        typingBox.Name = "typingBox"
        typingBox.Size = New Drawing.Size(600, 60)
        typingBox.TabIndex = 0
        ' 
        ' messageEdit
        ' 
        messageEdit.Location = New Drawing.Point(60, 8)
        messageEdit.Name = "messageEdit"
        messageEdit.Properties.Appearance.Font = New Drawing.Font("Segoe UI", 10F)
        messageEdit.Properties.Appearance.Options.UseFont = True
        messageEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        messageEdit.Properties.MaxLength = 4000
        messageEdit.Properties.NullValuePrompt = "Nachricht schreiben …$"
        messageEdit.Properties.ScrollBars = ScrollBars.None
        messageEdit.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        messageEdit.Size = New Drawing.Size(400, 24)
        messageEdit.TabIndex = 0
        ' 
        ' ucMessageNGTypingBox
        ' 
        AutoScaleDimensions = New Drawing.SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(typingBox)
        Controls.Add(ucPending)
        Margin = New Padding(0)
        Name = "ucMessageNGTypingBox"
        Size = New Drawing.Size(600, 60)
        CType(typingBox, ComponentModel.ISupportInitialize).EndInit()
        typingBox.ResumeLayout(False)
        CType(messageEdit.Properties, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents ucPending As ucMessageNGPendingFiles
    Friend WithEvents typingBox As DevExpress.XtraEditors.HtmlContentControl
    Friend WithEvents messageEdit As DevExpress.XtraEditors.MemoEdit
End Class
