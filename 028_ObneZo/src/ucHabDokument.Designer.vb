<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHabDokument
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.sccKopfDoc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcDoc = New DevExpress.XtraGrid.GridControl()
        Me.gvDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.peDoc = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.sccKopfDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccKopfDoc.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccKopfDoc.Panel1.SuspendLayout()
        CType(Me.sccKopfDoc.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccKopfDoc.Panel2.SuspendLayout()
        Me.sccKopfDoc.SuspendLayout()
        CType(Me.gcDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.sccKopfDoc)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(700, 450)
        Me.gcForm.TabIndex = 0
        Me.gcForm.Text = "GroupControl1"
        '
        'sccKopfDoc
        '
        Me.sccKopfDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccKopfDoc.Location = New System.Drawing.Point(0, 0)
        Me.sccKopfDoc.Name = "sccKopfDoc"
        Me.sccKopfDoc.Padding = New System.Windows.Forms.Padding(5)
        '
        'sccKopfDoc.Panel1
        '
        Me.sccKopfDoc.Panel1.Controls.Add(Me.gcDoc)
        Me.sccKopfDoc.Panel1.MinSize = 150
        Me.sccKopfDoc.Panel1.Text = "Panel1"
        '
        'sccKopfDoc.Panel2
        '
        Me.sccKopfDoc.Panel2.Controls.Add(Me.peDoc)
        Me.sccKopfDoc.Panel2.MinSize = 150
        Me.sccKopfDoc.Panel2.Text = "Panel2"
        Me.sccKopfDoc.Size = New System.Drawing.Size(700, 450)
        Me.sccKopfDoc.SplitterPosition = 362
        Me.sccKopfDoc.TabIndex = 4
        Me.sccKopfDoc.Text = "SplitContainerControl1"
        '
        'gcDoc
        '
        Me.gcDoc.AllowDrop = True
        Me.gcDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDoc.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcDoc.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcDoc.Location = New System.Drawing.Point(0, 0)
        Me.gcDoc.MainView = Me.gvDoc
        Me.gcDoc.Name = "gcDoc"
        Me.gcDoc.Size = New System.Drawing.Size(362, 440)
        Me.gcDoc.TabIndex = 2
        Me.gcDoc.UseEmbeddedNavigator = True
        Me.gcDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDoc})
        '
        'gvDoc
        '
        Me.gvDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvDoc.GridControl = Me.gcDoc
        Me.gvDoc.Name = "gvDoc"
        Me.gvDoc.OptionsBehavior.Editable = False
        Me.gvDoc.OptionsCustomization.AllowGroup = False
        Me.gvDoc.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvDoc.OptionsView.ShowGroupPanel = False
        '
        'peDoc
        '
        Me.peDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.peDoc.Location = New System.Drawing.Point(0, 0)
        Me.peDoc.Name = "peDoc"
        Me.peDoc.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.peDoc.Properties.ReadOnly = True
        Me.peDoc.Properties.ShowScrollBars = True
        Me.peDoc.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[True]
        Me.peDoc.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peDoc.Size = New System.Drawing.Size(318, 440)
        Me.peDoc.TabIndex = 31
        '
        'ucHabDokument
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.Name = "ucHabDokument"
        Me.Size = New System.Drawing.Size(700, 450)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.sccKopfDoc.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.Panel1.ResumeLayout(False)
        CType(Me.sccKopfDoc.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.Panel2.ResumeLayout(False)
        CType(Me.sccKopfDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.ResumeLayout(False)
        CType(Me.gcDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sccKopfDoc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcDoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents peDoc As DevExpress.XtraEditors.PictureEdit

End Class
