<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AI_QueryResult
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        gcResult = New DevExpress.XtraGrid.GridControl()
        gvResult = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(gcResult, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvResult, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' gcResult
        ' 
        gcResult.Dock = DockStyle.Fill
        gcResult.Location = New Point(0, 0)
        gcResult.MainView = gvResult
        gcResult.Name = "gcResult"
        gcResult.Size = New Size(784, 461)
        gcResult.TabIndex = 0
        gcResult.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvResult})
        ' 
        ' gvResult
        ' 
        gvResult.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvResult.GridControl = gcResult
        gvResult.Name = "gvResult"
        gvResult.OptionsBehavior.AllowIncrementalSearch = True
        gvResult.OptionsBehavior.Editable = False
        gvResult.OptionsBehavior.ReadOnly = True
        gvResult.OptionsFind.AlwaysVisible = True
        gvResult.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        gvResult.OptionsSelection.EnableAppearanceFocusedCell = False
        gvResult.OptionsView.ShowAutoFilterRow = True
        gvResult.OptionsView.ShowGroupPanel = False
        ' 
        ' F_AI_QueryResult
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(784, 461)
        Controls.Add(gcResult)
        IconOptions.Image = My.Resources.Images.NG1
        KeyPreview = True
        MinimizeBox = False
        MinimumSize = New Size(400, 300)
        Name = "F_AI_QueryResult"
        StartPosition = FormStartPosition.CenterParent
        Text = "Abfrageergebnis$"
        CType(gcResult, ComponentModel.ISupportInitialize).EndInit()
        CType(gvResult, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents gcResult As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvResult As DevExpress.XtraGrid.Views.Grid.GridView
End Class
