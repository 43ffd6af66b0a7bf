<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucText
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
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        txtValueLong = New DevExpress.XtraEditors.LabelControl()
        txtValue = New DevExpress.XtraEditors.TextEdit()
        lbHeader = New DevExpress.XtraEditors.LabelControl()
        DirectCast(txtValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' txtValueLong
        ' 
        txtValueLong.Appearance.Font = New Font("Tahoma", 8.25F, FontStyle.Underline)
        txtValueLong.Appearance.ForeColor = Color.Blue
        txtValueLong.AutoEllipsis = True
        txtValueLong.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        txtValueLong.Location = New Point(170, 0)
        txtValueLong.Margin = New Padding(0)
        txtValueLong.Name = "txtValueLong"
        txtValueLong.Padding = New Padding(3, 0, 0, 0)
        txtValueLong.Size = New Size(165, 20)
        txtValueLong.TabIndex = 8
        ' 
        ' txtValue
        ' 
        txtValue.EditValue = ""
        txtValue.Location = New Point(100, 0)
        txtValue.Margin = New Padding(0)
        txtValue.Name = "txtValue"
        txtValue.Properties.AutoHeight = False
        txtValue.Size = New Size(70, 20)
        txtValue.TabIndex = 7
        ' 
        ' lbHeader
        ' 
        lbHeader.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        lbHeader.Location = New Point(0, 5)
        lbHeader.Margin = New Padding(0)
        lbHeader.Name = "lbHeader"
        lbHeader.Size = New Size(100, 15)
        lbHeader.TabIndex = 6
        lbHeader.Text = "Caption"
        ' 
        ' ucText
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(txtValue)
        Controls.Add(lbHeader)
        Controls.Add(txtValueLong)
        Margin = New Padding(0)
        Name = "ucText"
        Size = New Size(336, 20)
        DirectCast(txtValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents txtValueLong As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtValue As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbHeader As DevExpress.XtraEditors.LabelControl
End Class
