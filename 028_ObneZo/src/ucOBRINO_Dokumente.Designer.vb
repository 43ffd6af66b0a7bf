<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_Dokumente
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        sccDoc = New DevExpress.XtraEditors.SplitContainerControl()
        gcDoc = New DevExpress.XtraGrid.GridControl()
        gvDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        peDoc = New DevExpress.XtraEditors.PictureEdit()
        CType(sccDoc, ComponentModel.ISupportInitialize).BeginInit()
        CType(sccDoc.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        sccDoc.Panel1.SuspendLayout()
        CType(sccDoc.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        sccDoc.Panel2.SuspendLayout()
        sccDoc.SuspendLayout()
        CType(gcDoc, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvDoc, ComponentModel.ISupportInitialize).BeginInit()
        CType(GridView5, ComponentModel.ISupportInitialize).BeginInit()
        CType(peDoc.Properties, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' sccDoc
        ' 
        sccDoc.Dock = DockStyle.Fill
        sccDoc.Location = New Point(0, 0)
        sccDoc.Name = "sccDoc"
        ' 
        ' sccDoc.Panel1
        ' 
        sccDoc.Panel1.Controls.Add(gcDoc)
        sccDoc.Panel1.Text = "Panel1"
        ' 
        ' sccDoc.Panel2
        ' 
        sccDoc.Panel2.Controls.Add(peDoc)
        sccDoc.Panel2.Text = "Panel2"
        sccDoc.Size = New Size(625, 495)
        sccDoc.SplitterPosition = 250
        sccDoc.TabIndex = 5
        sccDoc.Text = "SplitContainerControl1"
        ' 
        ' gcDoc
        ' 
        gcDoc.Cursor = Cursors.Default
        gcDoc.Dock = DockStyle.Fill
        gcDoc.EmbeddedNavigator.Buttons.Append.Visible = False
        gcDoc.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcDoc.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcDoc.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcDoc.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcDoc.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcDoc.Location = New Point(0, 0)
        gcDoc.MainView = gvDoc
        gcDoc.Name = "gcDoc"
        gcDoc.Size = New Size(250, 495)
        gcDoc.TabIndex = 2
        gcDoc.UseEmbeddedNavigator = True
        gcDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvDoc, GridView5})
        ' 
        ' gvDoc
        ' 
        gvDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvDoc.GridControl = gcDoc
        gvDoc.Name = "gvDoc"
        gvDoc.OptionsBehavior.Editable = False
        gvDoc.OptionsCustomization.AllowGroup = False
        gvDoc.OptionsCustomization.AllowQuickHideColumns = False
        gvDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        gvDoc.OptionsView.ShowGroupPanel = False
        ' 
        ' GridView5
        ' 
        GridView5.GridControl = gcDoc
        GridView5.Name = "GridView5"
        ' 
        ' peDoc
        ' 
        peDoc.Dock = DockStyle.Fill
        peDoc.Location = New Point(0, 0)
        peDoc.Name = "peDoc"
        peDoc.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        peDoc.Properties.ReadOnly = True
        peDoc.Properties.ShowScrollBars = True
        peDoc.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.True
        peDoc.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        peDoc.Size = New Size(365, 495)
        peDoc.TabIndex = 31
        ' 
        ' ucOBRINO_Dokumente
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(sccDoc)
        Name = "ucOBRINO_Dokumente"
        Size = New Size(625, 495)
        CType(sccDoc.Panel1, ComponentModel.ISupportInitialize).EndInit()
        sccDoc.Panel1.ResumeLayout(False)
        CType(sccDoc.Panel2, ComponentModel.ISupportInitialize).EndInit()
        sccDoc.Panel2.ResumeLayout(False)
        CType(sccDoc, ComponentModel.ISupportInitialize).EndInit()
        sccDoc.ResumeLayout(False)
        CType(gcDoc, ComponentModel.ISupportInitialize).EndInit()
        CType(gvDoc, ComponentModel.ISupportInitialize).EndInit()
        CType(GridView5, ComponentModel.ISupportInitialize).EndInit()
        CType(peDoc.Properties, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents sccDoc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcDoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents peDoc As DevExpress.XtraEditors.PictureEdit

End Class
