<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMessageNGAclTree
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        tlAcl = New DevExpress.XtraTreeList.TreeList()
        colCode = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        CType(tlAcl, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' tlAcl
        ' 
        tlAcl.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {colCode})
        tlAcl.Dock = DockStyle.Fill
        tlAcl.KeyFieldName = "Id"
        tlAcl.Location = New Point(0, 0)
        tlAcl.Margin = New Padding(0)
        tlAcl.Name = "tlAcl"
        tlAcl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        tlAcl.OptionsBehavior.Editable = False
        tlAcl.OptionsView.AutoWidth = True
        tlAcl.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.None
        tlAcl.OptionsSelection.EnableAppearanceFocusedCell = False
        tlAcl.OptionsFind.AlwaysVisible = True
        tlAcl.OptionsFind.FindNullPrompt = "Suchen$"
        tlAcl.OptionsFind.ShowCloseButton = False
        tlAcl.OptionsView.CheckBoxStyle = DevExpress.XtraTreeList.DefaultNodeCheckBoxStyle.Check
        tlAcl.OptionsView.ShowColumns = False
        tlAcl.OptionsView.ShowHorzLines = False
        tlAcl.OptionsView.ShowIndicator = False
        tlAcl.OptionsView.ShowVertLines = False
        tlAcl.ParentFieldName = "ParentId"
        tlAcl.Size = New Size(400, 500)
        tlAcl.TabIndex = 0
        ' 
        ' colCode
        ' 
        colCode.Caption = "ACL$"
        colCode.FieldName = "Caption"
        colCode.Name = "colCode"
        colCode.Visible = True
        colCode.VisibleIndex = 0
        colCode.Width = 400
        ' 
        ' ucMessageNGAclTree
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(tlAcl)
        Margin = New Padding(0)
        Name = "ucMessageNGAclTree"
        Size = New Size(400, 500)
        CType(tlAcl, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents tlAcl As DevExpress.XtraTreeList.TreeList
    Friend WithEvents colCode As DevExpress.XtraTreeList.Columns.TreeListColumn
End Class
