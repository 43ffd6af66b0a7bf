<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucVertragKunde
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        lcHtmlInfo = New DevExpress.XtraEditors.LabelControl()
        lc = New DevExpress.XtraLayout.LayoutControl()
        Root = New DevExpress.XtraLayout.LayoutControlGroup()
        lclabel = New DevExpress.XtraLayout.LayoutControlItem()
        CType(lc, System.ComponentModel.ISupportInitialize).BeginInit()
        lc.SuspendLayout()
        CType(Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(lclabel, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' lcHtmlInfo
        ' 
        lcHtmlInfo.AllowHtmlString = True
        lcHtmlInfo.Appearance.Options.UseTextOptions = True
        lcHtmlInfo.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        lcHtmlInfo.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        lcHtmlInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        lcHtmlInfo.Location = New Point(12, 12)
        lcHtmlInfo.Name = "lcHtmlInfo"
        lcHtmlInfo.Padding = New Padding(10, 0, 0, 5)
        lcHtmlInfo.Size = New Size(378, 5)
        lcHtmlInfo.StyleController = lc
        lcHtmlInfo.TabIndex = 0
        ' 
        ' lc
        ' 
        lc.AllowCustomization = False
        lc.Controls.Add(lcHtmlInfo)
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
        lclabel.Control = lcHtmlInfo
        lclabel.Location = New Point(0, 0)
        lclabel.Name = "lclabel"
        lclabel.Size = New Size(382, 136)
        lclabel.TextSize = New Size(0, 0)
        lclabel.TextVisible = False
        ' 
        ' ucVertragKunde
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(lc)
        Name = "ucVertragKunde"
        Size = New Size(402, 156)
        CType(lc, System.ComponentModel.ISupportInitialize).EndInit()
        lc.ResumeLayout(False)
        CType(Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(lclabel, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents lcHtmlInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lc As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lclabel As DevExpress.XtraLayout.LayoutControlItem

End Class
