<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucPathChooser
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        txtValue = New DevExpress.XtraEditors.TextEdit()
        lbHeader = New DevExpress.XtraEditors.LabelControl()
        dlgBrowse = New FolderBrowserDialog()
        CType(txtValue.Properties, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' txtValue
        ' 
        txtValue.Location = New Point(130, 0)
        txtValue.Margin = New Padding(0)
        txtValue.Name = "txtValue"
        txtValue.Size = New Size(230, 20)
        txtValue.TabIndex = 4
        ' 
        ' lbHeader
        ' 
        lbHeader.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        lbHeader.Location = New Point(0, 5)
        lbHeader.Margin = New Padding(0)
        lbHeader.Name = "lbHeader"
        lbHeader.Size = New Size(130, 15)
        lbHeader.TabIndex = 3
        lbHeader.Text = "Caption"
        ' 
        ' dlgBrowse
        ' 
        dlgBrowse.ShowNewFolderButton = False
        ' 
        ' ucPathChooser
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(txtValue)
        Controls.Add(lbHeader)
        Margin = New Padding(0)
        Name = "ucPathChooser"
        Size = New Size(360, 20)
        CType(txtValue.Properties, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents txtValue As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbHeader As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dlgBrowse As FolderBrowserDialog

End Class
