<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPathChooser
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        txtValue = New DevExpress.XtraEditors.TextEdit()
        lbHeader = New DevExpress.XtraEditors.LabelControl()
        dlgBrowse = New System.Windows.Forms.FolderBrowserDialog()
        CType(txtValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' txtValue
        ' 
        txtValue.Location = New System.Drawing.Point(130, 0)
        txtValue.Margin = New System.Windows.Forms.Padding(0)
        txtValue.Name = "txtValue"
        txtValue.Size = New System.Drawing.Size(230, 20)
        txtValue.TabIndex = 4
        ' 
        ' lbHeader
        ' 
        lbHeader.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        lbHeader.Location = New System.Drawing.Point(0, 5)
        lbHeader.Margin = New System.Windows.Forms.Padding(0)
        lbHeader.Name = "lbHeader"
        lbHeader.Size = New System.Drawing.Size(130, 15)
        lbHeader.TabIndex = 3
        lbHeader.Text = "Caption"
        ' 
        ' dlgBrowse
        ' 
        dlgBrowse.ShowNewFolderButton = False
        ' 
        ' ucPathChooser
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(6.0F, 13.0F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Controls.Add(txtValue)
        Controls.Add(lbHeader)
        Margin = New System.Windows.Forms.Padding(0)
        Name = "ucPathChooser"
        Size = New System.Drawing.Size(360, 20)
        CType(txtValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

End Class
