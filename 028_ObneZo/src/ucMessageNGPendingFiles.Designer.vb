<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucMessageNGPendingFiles
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        htmlPanel = New DevExpress.XtraEditors.HtmlContentControl()
        CType(htmlPanel, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' htmlPanel
        ' 
        htmlPanel.AutoScroll = False
        htmlPanel.Dock = DockStyle.Fill
        htmlPanel.Location = New Point(0, 0)
        htmlPanel.Margin = New Padding(0)
        htmlPanel.Name = "htmlPanel"
        htmlPanel.Size = New Size(600, 32)
        htmlPanel.TabIndex = 0
        ' 
        ' ucMessageNGPendingFiles
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(htmlPanel)
        Margin = New Padding(0)
        Name = "ucMessageNGPendingFiles"
        Size = New Size(600, 32)
        CType(htmlPanel, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents htmlPanel As DevExpress.XtraEditors.HtmlContentControl
End Class
