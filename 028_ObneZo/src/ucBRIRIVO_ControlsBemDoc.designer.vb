<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBRIRIVO_ControlsBemDoc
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
        xtcData = New DevExpress.XtraTab.XtraTabControl()
        xtpBemerkung = New DevExpress.XtraTab.XtraTabPage()
        gcControlsBem = New DevExpress.XtraEditors.GroupControl()
        ucrBemerkungIntern = New ObraBex.ucRTF()
        ucrBemerkungExtern = New ObraBex.ucRTF()
        xtpKopfDoc = New DevExpress.XtraTab.XtraTabPage()
        sccKopfDoc = New DevExpress.XtraEditors.SplitContainerControl()
        gcDoc = New DevExpress.XtraGrid.GridControl()
        gvDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        peDoc = New DevExpress.XtraEditors.PictureEdit()
        CType(xtcData, ComponentModel.ISupportInitialize).BeginInit()
        xtcData.SuspendLayout()
        xtpBemerkung.SuspendLayout()
        CType(gcControlsBem, ComponentModel.ISupportInitialize).BeginInit()
        gcControlsBem.SuspendLayout()
        xtpKopfDoc.SuspendLayout()
        CType(sccKopfDoc, ComponentModel.ISupportInitialize).BeginInit()
        CType(sccKopfDoc.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        sccKopfDoc.Panel1.SuspendLayout()
        CType(sccKopfDoc.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        sccKopfDoc.Panel2.SuspendLayout()
        sccKopfDoc.SuspendLayout()
        CType(gcDoc, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvDoc, ComponentModel.ISupportInitialize).BeginInit()
        CType(peDoc.Properties, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' xtcData
        ' 
        xtcData.Dock = DockStyle.Fill
        xtcData.Location = New Point(0, 0)
        xtcData.Name = "xtcData"
        xtcData.SelectedTabPage = xtpBemerkung
        xtcData.Size = New Size(640, 260)
        xtcData.TabIndex = 23
        xtcData.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpBemerkung, xtpKopfDoc})
        ' 
        ' xtpBemerkung
        ' 
        xtpBemerkung.Controls.Add(gcControlsBem)
        xtpBemerkung.Name = "xtpBemerkung"
        xtpBemerkung.Size = New Size(638, 235)
        xtpBemerkung.Text = "Bemerkung$"
        ' 
        ' gcControlsBem
        ' 
        gcControlsBem.Controls.Add(ucrBemerkungIntern)
        gcControlsBem.Controls.Add(ucrBemerkungExtern)
        gcControlsBem.Dock = DockStyle.Fill
        gcControlsBem.Location = New Point(0, 0)
        gcControlsBem.Name = "gcControlsBem"
        gcControlsBem.ShowCaption = False
        gcControlsBem.Size = New Size(638, 235)
        gcControlsBem.TabIndex = 4
        gcControlsBem.Text = "GroupControl1"
        ' 
        ' ucrBemerkungIntern
        ' 
        ucrBemerkungIntern.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ucrBemerkungIntern.Location = New Point(5, 120)
        ucrBemerkungIntern.Margin = New Padding(0)
        ucrBemerkungIntern.Name = "ucrBemerkungIntern"
        ucrBemerkungIntern.Size = New Size(629, 110)
        ucrBemerkungIntern.TabIndex = 21
        ucrBemerkungIntern.ValueCaption = "Bemerkung intern$"
        ucrBemerkungIntern.ValueMaxLenght = 2000
        ' 
        ' ucrBemerkungExtern
        ' 
        ucrBemerkungExtern.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ucrBemerkungExtern.Location = New Point(5, 5)
        ucrBemerkungExtern.Margin = New Padding(0)
        ucrBemerkungExtern.Name = "ucrBemerkungExtern"
        ucrBemerkungExtern.Size = New Size(629, 110)
        ucrBemerkungExtern.TabIndex = 20
        ucrBemerkungExtern.ValueCaption = "Bemerkung extern$"
        ucrBemerkungExtern.ValueMaxLenght = 2000
        ' 
        ' xtpKopfDoc
        ' 
        xtpKopfDoc.Controls.Add(sccKopfDoc)
        xtpKopfDoc.Name = "xtpKopfDoc"
        xtpKopfDoc.Size = New Size(638, 275)
        xtpKopfDoc.Text = "Dokumente$"
        ' 
        ' sccKopfDoc
        ' 
        sccKopfDoc.Dock = DockStyle.Fill
        sccKopfDoc.Location = New Point(0, 0)
        sccKopfDoc.Name = "sccKopfDoc"
        sccKopfDoc.Panel1.Controls.Add(gcDoc)
        sccKopfDoc.Panel1.Text = "Panel1"
        sccKopfDoc.Panel2.Controls.Add(peDoc)
        sccKopfDoc.Panel2.Text = "Panel2"
        sccKopfDoc.Size = New Size(638, 275)
        sccKopfDoc.SplitterPosition = 362
        sccKopfDoc.TabIndex = 4
        sccKopfDoc.Text = "SplitContainerControl1"
        ' 
        ' gcDoc
        ' 
        gcDoc.AllowDrop = True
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
        gcDoc.Size = New Size(362, 275)
        gcDoc.TabIndex = 2
        gcDoc.UseEmbeddedNavigator = True
        gcDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvDoc})
        ' 
        ' gvDoc
        ' 
        gvDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        gvDoc.GridControl = gcDoc
        gvDoc.Name = "gvDoc"
        gvDoc.OptionsBehavior.Editable = False
        gvDoc.OptionsCustomization.AllowGroup = False
        gvDoc.OptionsCustomization.AllowQuickHideColumns = False
        gvDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        gvDoc.OptionsView.ShowGroupPanel = False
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
        peDoc.Size = New Size(266, 275)
        peDoc.TabIndex = 31
        ' 
        ' ucBRIRIVO_ControlsBemDoc
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(xtcData)
        Name = "ucBRIRIVO_ControlsBemDoc"
        Size = New Size(640, 260)
        CType(xtcData, ComponentModel.ISupportInitialize).EndInit()
        xtcData.ResumeLayout(False)
        xtpBemerkung.ResumeLayout(False)
        CType(gcControlsBem, ComponentModel.ISupportInitialize).EndInit()
        gcControlsBem.ResumeLayout(False)
        xtpKopfDoc.ResumeLayout(False)
        CType(sccKopfDoc.Panel1, ComponentModel.ISupportInitialize).EndInit()
        sccKopfDoc.Panel1.ResumeLayout(False)
        CType(sccKopfDoc.Panel2, ComponentModel.ISupportInitialize).EndInit()
        sccKopfDoc.Panel2.ResumeLayout(False)
        CType(sccKopfDoc, ComponentModel.ISupportInitialize).EndInit()
        sccKopfDoc.ResumeLayout(False)
        CType(gcDoc, ComponentModel.ISupportInitialize).EndInit()
        CType(gvDoc, ComponentModel.ISupportInitialize).EndInit()
        CType(peDoc.Properties, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents xtcData As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpBemerkung As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcControlsBem As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrBemerkungIntern As ObraBex.ucRTF
    Friend WithEvents ucrBemerkungExtern As ObraBex.ucRTF
    Friend WithEvents xtpKopfDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents sccKopfDoc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcDoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents peDoc As DevExpress.XtraEditors.PictureEdit
End Class
