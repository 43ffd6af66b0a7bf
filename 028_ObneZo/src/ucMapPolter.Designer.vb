<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMapPolter
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        ucMap = New ZenroRa.ucGMap()
        SuspendLayout()
        ' 
        ' ucMap
        ' 
        ucMap.Dock = DockStyle.Fill
        ucMap.Location = New Point(0, 0)
        ucMap.Name = "ucMap"
        ucMap.Size = New Size(500, 500)
        ucMap.TabIndex = 3
        ' 
        ' ucMapPolter
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(ucMap)
        Name = "ucMapPolter"
        Size = New Size(500, 500)
        ResumeLayout(False)
    End Sub

    Friend WithEvents ucMap As ZenroRa.ucGMap
End Class
