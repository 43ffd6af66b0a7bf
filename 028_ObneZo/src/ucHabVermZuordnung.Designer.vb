<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHabVermZuordnung
    Inherits DevExpress.XtraEditors.XtraUserControl

    'ACHTUNG: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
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
        Me.gcVermZuord = New DevExpress.XtraGrid.GridControl()
        Me.gvVermZuord = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.riteHabArt = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.gcVermZuord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvVermZuord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riteHabArt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.gcVermZuord)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(600, 400)
        Me.gcForm.TabIndex = 1
        Me.gcForm.Text = "GroupControl1"
        '
        'gcVermZuord
        '
        Me.gcVermZuord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcVermZuord.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcVermZuord.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcVermZuord.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcVermZuord.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcVermZuord.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcVermZuord.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcVermZuord.Location = New System.Drawing.Point(5, 5)
        Me.gcVermZuord.MainView = Me.gvVermZuord
        Me.gcVermZuord.Name = "gcVermZuord"
        Me.gcVermZuord.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riteHabArt})
        Me.gcVermZuord.Size = New System.Drawing.Size(591, 389)
        Me.gcVermZuord.TabIndex = 3
        Me.gcVermZuord.UseEmbeddedNavigator = True
        Me.gcVermZuord.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVermZuord})
        '
        'gvVermZuord
        '
        Me.gvVermZuord.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvVermZuord.GridControl = Me.gcVermZuord
        Me.gvVermZuord.Name = "gvVermZuord"
        Me.gvVermZuord.OptionsBehavior.Editable = False
        Me.gvVermZuord.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvVermZuord.OptionsView.ShowGroupPanel = False
        '
        'riteHabArt
        '
        Me.riteHabArt.AutoHeight = False
        Me.riteHabArt.MaxLength = 10
        Me.riteHabArt.Name = "riteHabArt"
        '
        'ucHabVermZuordnung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.Name = "ucHabVermZuordnung"
        Me.Size = New System.Drawing.Size(600, 400)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.gcVermZuord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvVermZuord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riteHabArt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcVermZuord As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVermZuord As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents riteHabArt As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
End Class
