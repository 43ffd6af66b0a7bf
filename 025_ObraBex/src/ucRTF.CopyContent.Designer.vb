<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucRTF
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.gcValue = New DevExpress.XtraEditors.GroupControl()
        Me.txtValue = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.gcValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcValue.SuspendLayout()
        CType(Me.txtValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcValue
        '
        Me.gcValue.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcValue.Controls.Add(Me.txtValue)
        Me.gcValue.Location = New System.Drawing.Point(0, 0)
        Me.gcValue.Name = "gcValue"
        Me.gcValue.ShowCaption = False
        Me.gcValue.Size = New System.Drawing.Size(340, 135)
        Me.gcValue.TabIndex = 0
        '
        'txtValue
        '
        Me.txtValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtValue.Location = New System.Drawing.Point(0, 0)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(340, 135)
        Me.txtValue.TabIndex = 0
        '
        'ucRTF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcValue)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucRTF"
        Me.Size = New System.Drawing.Size(340, 135)
        CType(Me.gcValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcValue.ResumeLayout(False)
        CType(Me.txtValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
