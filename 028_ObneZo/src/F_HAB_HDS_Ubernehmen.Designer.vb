<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_HAB_HDS_Ubernehmen
    Inherits DevExpress.XtraEditors.XtraForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_HAB_HDS_Ubernehmen))
        Me.gcHabdaten = New DevExpress.XtraGrid.GridControl()
        Me.gvHabdaten = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.uchPolter = New ObraBex.ucHelp()
        Me.uchLosKopf = New ObraBex.ucHelp()
        Me.gcZiel = New DevExpress.XtraEditors.GroupControl()
        Me.sbImport = New DevExpress.XtraEditors.SimpleButton()
        Me.sbUbernehmen = New DevExpress.XtraEditors.SimpleButton()
        Me.sbAbbrechen = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcHabdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvHabdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcZiel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcZiel.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcHabdaten
        '
        Me.gcHabdaten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcHabdaten.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcHabdaten.Location = New System.Drawing.Point(5, 5)
        Me.gcHabdaten.MainView = Me.gvHabdaten
        Me.gcHabdaten.Name = "gcHabdaten"
        Me.gcHabdaten.Size = New System.Drawing.Size(1010, 415)
        Me.gcHabdaten.TabIndex = 2
        Me.gcHabdaten.UseEmbeddedNavigator = True
        Me.gcHabdaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHabdaten})
        '
        'gvHabdaten
        '
        Me.gvHabdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvHabdaten.GridControl = Me.gcHabdaten
        Me.gvHabdaten.Name = "gvHabdaten"
        Me.gvHabdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvHabdaten.OptionsView.ShowGroupPanel = False
        '
        'uchPolter
        '
        Me.uchPolter.Location = New System.Drawing.Point(10, 50)
        Me.uchPolter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchPolter.Name = "uchPolter"
        Me.uchPolter.Size = New System.Drawing.Size(340, 20)
        Me.uchPolter.TabIndex = 4
        Me.uchPolter.ValueCaption = "Polter$"
        '
        'uchLosKopf
        '
        Me.uchLosKopf.Location = New System.Drawing.Point(10, 30)
        Me.uchLosKopf.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLosKopf.Name = "uchLosKopf"
        Me.uchLosKopf.Size = New System.Drawing.Size(340, 20)
        Me.uchLosKopf.TabIndex = 3
        Me.uchLosKopf.ValueCaption = "Los$"
        '
        'gcZiel
        '
        Me.gcZiel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcZiel.Controls.Add(Me.uchPolter)
        Me.gcZiel.Controls.Add(Me.uchLosKopf)
        Me.gcZiel.Location = New System.Drawing.Point(5, 425)
        Me.gcZiel.Name = "gcZiel"
        Me.gcZiel.Size = New System.Drawing.Size(370, 75)
        Me.gcZiel.TabIndex = 5
        Me.gcZiel.Text = "Ziel$"
        '
        'sbImport
        '
        Me.sbImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbImport.Location = New System.Drawing.Point(760, 510)
        Me.sbImport.Name = "sbImport"
        Me.sbImport.Size = New System.Drawing.Size(75, 23)
        Me.sbImport.TabIndex = 9
        Me.sbImport.Text = "Import$"
        '
        'sbUbernehmen
        '
        Me.sbUbernehmen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbUbernehmen.Location = New System.Drawing.Point(845, 510)
        Me.sbUbernehmen.Name = "sbUbernehmen"
        Me.sbUbernehmen.Size = New System.Drawing.Size(80, 23)
        Me.sbUbernehmen.TabIndex = 10
        Me.sbUbernehmen.Text = "Übernehmen$"
        '
        'sbAbbrechen
        '
        Me.sbAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbAbbrechen.Location = New System.Drawing.Point(930, 510)
        Me.sbAbbrechen.Name = "sbAbbrechen"
        Me.sbAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.sbAbbrechen.TabIndex = 11
        Me.sbAbbrechen.Text = "Abbrechen$"
        '
        'F_HAB_HDS_Ubernehmen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbAbbrechen
        Me.ClientSize = New System.Drawing.Size(1019, 548)
        Me.Controls.Add(Me.sbAbbrechen)
        Me.Controls.Add(Me.sbUbernehmen)
        Me.Controls.Add(Me.sbImport)
        Me.Controls.Add(Me.gcZiel)
        Me.Controls.Add(Me.gcHabdaten)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1019, 578)
        Me.Name = "F_HAB_HDS_Ubernehmen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HDS übernehmen$"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.gcHabdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHabdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcZiel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcZiel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcHabdaten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHabdaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uchPolter As ObraBex.ucHelp
    Friend WithEvents uchLosKopf As ObraBex.ucHelp
    Friend WithEvents gcZiel As DevExpress.XtraEditors.GroupControl

    Friend WithEvents sbImport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbUbernehmen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAbbrechen As DevExpress.XtraEditors.SimpleButton

End Class
