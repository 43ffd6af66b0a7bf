<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_A_HAB_Folgefelder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_A_HAB_Folgefelder))
        sbSchliessen = New DevExpress.XtraEditors.SimpleButton()
        sbBearbeiten = New DevExpress.XtraEditors.SimpleButton()
        gcFolge = New DevExpress.XtraGrid.GridControl()
        gvFolge = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(gcFolge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gvFolge, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' sbSchliessen
        ' 
        sbSchliessen.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        sbSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        sbSchliessen.Location = New System.Drawing.Point(385, 185)
        sbSchliessen.Margin = New System.Windows.Forms.Padding(0)
        sbSchliessen.Name = "sbSchliessen"
        sbSchliessen.Size = New System.Drawing.Size(75, 23)
        sbSchliessen.TabIndex = 2
        sbSchliessen.Text = "Schließen$"
        ' 
        ' sbBearbeiten
        ' 
        sbBearbeiten.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        sbBearbeiten.Location = New System.Drawing.Point(5, 185)
        sbBearbeiten.Margin = New System.Windows.Forms.Padding(0)
        sbBearbeiten.Name = "sbBearbeiten"
        sbBearbeiten.Size = New System.Drawing.Size(75, 23)
        sbBearbeiten.TabIndex = 4
        sbBearbeiten.Text = "Bearbeiten$"
        ' 
        ' gcFolge
        ' 
        gcFolge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        gcFolge.EmbeddedNavigator.Buttons.Append.Visible = False
        gcFolge.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcFolge.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcFolge.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcFolge.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcFolge.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcFolge.Location = New System.Drawing.Point(0, 0)
        gcFolge.MainView = gvFolge
        gcFolge.Name = "gcFolge"
        gcFolge.Size = New System.Drawing.Size(462, 180)
        gcFolge.TabIndex = 3
        gcFolge.UseEmbeddedNavigator = True
        gcFolge.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvFolge})
        ' 
        ' gvFolge
        ' 
        gvFolge.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvFolge.GridControl = gcFolge
        gvFolge.Name = "gvFolge"
        gvFolge.OptionsBehavior.Editable = False
        gvFolge.OptionsSelection.EnableAppearanceFocusedCell = False
        gvFolge.OptionsView.ShowGroupPanel = False
        ' 
        ' F_A_HAB_Folgefelder
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        CancelButton = sbSchliessen
        ClientSize = New System.Drawing.Size(463, 212)
        Controls.Add(gcFolge)
        Controls.Add(sbBearbeiten)
        Controls.Add(sbSchliessen)
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        MinimizeBox = False
        MinimumSize = New System.Drawing.Size(479, 251)
        Name = "F_A_HAB_Folgefelder"
        StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Text = "Folge Felder$"
        CType(gcFolge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvFolge, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents sbSchliessen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbBearbeiten As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcFolge As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFolge As DevExpress.XtraGrid.Views.Grid.GridView
End Class
