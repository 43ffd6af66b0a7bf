<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucKopf_info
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
        lcKopf_Info = New DevExpress.XtraEditors.LabelControl()
        lc = New DevExpress.XtraLayout.LayoutControl()
        Root = New DevExpress.XtraLayout.LayoutControlGroup()
        lclabel = New DevExpress.XtraLayout.LayoutControlItem()
        CType(lc, ComponentModel.ISupportInitialize).BeginInit()
        lc.SuspendLayout()
        CType(Root, ComponentModel.ISupportInitialize).BeginInit()
        CType(lclabel, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' lcKopf_Info
        ' 
        lcKopf_Info.AllowHtmlString = True
        lcKopf_Info.Appearance.Options.UseTextOptions = True
        lcKopf_Info.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        lcKopf_Info.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        lcKopf_Info.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        lcKopf_Info.Location = New Point(12, 12)
        lcKopf_Info.Name = "lcKopf_Info"
        lcKopf_Info.Padding = New Padding(10, 0, 0, 5)
        lcKopf_Info.Size = New Size(378, 5)
        lcKopf_Info.StyleController = lc
        lcKopf_Info.TabIndex = 0
        ' 
        ' lc
        ' 
        lc.AllowCustomization = False
        lc.Controls.Add(lcKopf_Info)
        lc.Dock = DockStyle.Fill
        lc.Location = New Point(0, 0)
        lc.Name = "lc"
        lc.Root = Root
        lc.Size = New Size(402, 156)
        lc.TabIndex = 1
        lc.Text = "LayoutControl1"
        ' 
        ' Root
        ' 
        Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        Root.GroupBordersVisible = False
        Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lclabel})
        Root.Name = "Root"
        Root.Size = New Size(402, 156)
        Root.TextVisible = False
        ' 
        ' lclabel
        ' 
        lclabel.Control = lcKopf_Info
        lclabel.Location = New Point(0, 0)
        lclabel.Name = "lclabel"
        lclabel.Size = New Size(382, 136)
        lclabel.TextSize = New Size(0, 0)
        lclabel.TextVisible = False
        ' 
        ' ucKopf_info
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(lc)
        Name = "ucKopf_info"
        Size = New Size(402, 156)
        CType(lc, ComponentModel.ISupportInitialize).EndInit()
        lc.ResumeLayout(False)
        CType(Root, ComponentModel.ISupportInitialize).EndInit()
        CType(lclabel, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents lcKopf_Info As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lc As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lclabel As DevExpress.XtraLayout.LayoutControlItem

End Class
