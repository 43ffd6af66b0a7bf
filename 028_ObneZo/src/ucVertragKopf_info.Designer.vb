<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucVertragKopf_info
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
        LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        lc = New DevExpress.XtraLayout.LayoutControl()
        Root = New DevExpress.XtraLayout.LayoutControlGroup()
        lcLabel = New DevExpress.XtraLayout.LayoutControlItem()
        CType(lc, ComponentModel.ISupportInitialize).BeginInit()
        lc.SuspendLayout()
        CType(Root, ComponentModel.ISupportInitialize).BeginInit()
        CType(lcLabel, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' LabelControl1
        ' 
        LabelControl1.AllowHtmlString = True
        LabelControl1.Appearance.Options.UseTextOptions = True
        LabelControl1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        LabelControl1.Location = New Point(12, 12)
        LabelControl1.Name = "LabelControl1"
        LabelControl1.Padding = New Padding(10, 0, 0, 5)
        LabelControl1.Size = New Size(426, 5)
        LabelControl1.StyleController = lc
        LabelControl1.TabIndex = 1
        ' 
        ' lc
        ' 
        lc.AllowCustomization = False
        lc.Controls.Add(LabelControl1)
        lc.Dock = DockStyle.Fill
        lc.Location = New Point(0, 0)
        lc.Name = "lc"
        lc.Root = Root
        lc.Size = New Size(450, 218)
        lc.TabIndex = 2
        lc.Text = "LayoutControl1"
        ' 
        ' Root
        ' 
        Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        Root.GroupBordersVisible = False
        Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lcLabel})
        Root.Name = "Root"
        Root.Size = New Size(450, 218)
        Root.TextVisible = False
        ' 
        ' lcLabel
        ' 
        lcLabel.Control = LabelControl1
        lcLabel.Location = New Point(0, 0)
        lcLabel.Name = "lcLabel"
        lcLabel.Size = New Size(430, 198)
        lcLabel.TextSize = New Size(0, 0)
        lcLabel.TextVisible = False
        ' 
        ' ucVertragKopf_info
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(lc)
        Name = "ucVertragKopf_info"
        Size = New Size(450, 218)
        CType(lc, ComponentModel.ISupportInitialize).EndInit()
        lc.ResumeLayout(False)
        CType(Root, ComponentModel.ISupportInitialize).EndInit()
        CType(lcLabel, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lc As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lcLabel As DevExpress.XtraLayout.LayoutControlItem

End Class
