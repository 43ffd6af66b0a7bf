<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_A_HAB_Cursorsteuerung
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_A_HAB_Cursorsteuerung))
        Me.sbSchliessen = New DevExpress.XtraEditors.SimpleButton()
        Me.gcCursor = New DevExpress.XtraGrid.GridControl()
        Me.gvCursor = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.sbBearbeiten = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcCursor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvCursor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sbSchliessen
        '
        Me.sbSchliessen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbSchliessen.Location = New System.Drawing.Point(385, 185)
        Me.sbSchliessen.Margin = New System.Windows.Forms.Padding(0)
        Me.sbSchliessen.Name = "sbSchliessen"
        Me.sbSchliessen.Size = New System.Drawing.Size(75, 23)
        Me.sbSchliessen.TabIndex = 2
        Me.sbSchliessen.Text = "Schließen$"
        '
        'gcCursor
        '
        Me.gcCursor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcCursor.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcCursor.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcCursor.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcCursor.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcCursor.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcCursor.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcCursor.Location = New System.Drawing.Point(0, 0)
        Me.gcCursor.MainView = Me.gvCursor
        Me.gcCursor.Name = "gcCursor"
        Me.gcCursor.Size = New System.Drawing.Size(462, 180)
        Me.gcCursor.TabIndex = 3
        Me.gcCursor.UseEmbeddedNavigator = True
        Me.gcCursor.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvCursor})
        '
        'gvCursor
        '
        Me.gvCursor.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvCursor.GridControl = Me.gcCursor
        Me.gvCursor.Name = "gvCursor"
        Me.gvCursor.OptionsBehavior.Editable = False
        Me.gvCursor.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvCursor.OptionsView.ShowGroupPanel = False
        '
        'sbBearbeiten
        '
        Me.sbBearbeiten.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbBearbeiten.Location = New System.Drawing.Point(5, 185)
        Me.sbBearbeiten.Margin = New System.Windows.Forms.Padding(0)
        Me.sbBearbeiten.Name = "sbBearbeiten"
        Me.sbBearbeiten.Size = New System.Drawing.Size(75, 23)
        Me.sbBearbeiten.TabIndex = 4
        Me.sbBearbeiten.Text = "Bearbeiten$"
        '
        'F_A_HAB_Cursorsteuerung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbSchliessen
        Me.ClientSize = New System.Drawing.Size(463, 212)
        Me.Controls.Add(Me.sbBearbeiten)
        Me.Controls.Add(Me.gcCursor)
        Me.Controls.Add(Me.sbSchliessen)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(479, 251)
        Me.Name = "F_A_HAB_Cursorsteuerung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cursor steuerung$"
        CType(Me.gcCursor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvCursor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sbSchliessen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcCursor As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvCursor As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents sbBearbeiten As DevExpress.XtraEditors.SimpleButton
End Class
