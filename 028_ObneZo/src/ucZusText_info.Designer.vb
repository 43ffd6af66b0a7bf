<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucZusText_info
    Inherits DevExpress.XtraEditors.XtraUserControl

    'XtraUserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        lcZusText_Info = New DevExpress.XtraEditors.LabelControl()
        lueModeleZusText = New DevExpress.XtraEditors.LookUpEdit()
        CType(lueModeleZusText.Properties, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' lcZusText_Info
        ' 
        lcZusText_Info.AllowHtmlString = True
        lcZusText_Info.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        lcZusText_Info.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        lcZusText_Info.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        lcZusText_Info.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        lcZusText_Info.Location = New Point(0, 0)
        lcZusText_Info.Name = "lcZusText_Info"
        lcZusText_Info.Padding = New System.Windows.Forms.Padding(10, 0, 0, 5)
        lcZusText_Info.Size = New System.Drawing.Size(360, 150)
        lcZusText_Info.TabIndex = 1
        ' 
        ' lueModeleZusText
        ' 
        lueModeleZusText.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        lueModeleZusText.Location = New Point(0, 151)
        lueModeleZusText.Name = "lueModeleZusText"
        lueModeleZusText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        lueModeleZusText.Size = New System.Drawing.Size(360, 20)
        lueModeleZusText.TabIndex = 2
        ' 
        ' ucZusText_info
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(lueModeleZusText)
        Controls.Add(lcZusText_Info)
        Name = "ucZusText_info"
        Size = New System.Drawing.Size(360, 170)
        CType(lueModeleZusText.Properties, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents lcZusText_Info As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lueModeleZusText As DevExpress.XtraEditors.LookUpEdit

End Class
