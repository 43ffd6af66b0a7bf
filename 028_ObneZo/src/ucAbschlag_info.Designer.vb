Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAbschlag_info
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.lueModeleAbschlag = New DevExpress.XtraEditors.LookUpEdit()
        Me.gcAbschlag = New DevExpress.XtraGrid.GridControl()
        Me.gvAbschlag = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.lueModeleAbschlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcAbschlag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAbschlag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lueModeleAbschlag
        '
        Me.lueModeleAbschlag.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lueModeleAbschlag.Location = New System.Drawing.Point(0, 170)
        Me.lueModeleAbschlag.Name = "lueModeleAbschlag"
        Me.lueModeleAbschlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueModeleAbschlag.Size = New System.Drawing.Size(345, 20)
        Me.lueModeleAbschlag.TabIndex = 4
        '
        'gcAbschlag
        '
        Me.gcAbschlag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAbschlag.Location = New System.Drawing.Point(0, 0)
        Me.gcAbschlag.MainView = Me.gvAbschlag
        Me.gcAbschlag.Name = "gcAbschlag"
        Me.gcAbschlag.Size = New System.Drawing.Size(345, 170)
        Me.gcAbschlag.TabIndex = 5
        Me.gcAbschlag.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAbschlag})
        '
        'gvAbschlag
        '
        Me.gvAbschlag.GridControl = Me.gcAbschlag
        Me.gvAbschlag.Name = "gvAbschlag"
        Me.gvAbschlag.OptionsBehavior.Editable = False
        Me.gvAbschlag.OptionsCustomization.AllowColumnMoving = False
        Me.gvAbschlag.OptionsCustomization.AllowFilter = False
        Me.gvAbschlag.OptionsCustomization.AllowGroup = False
        Me.gvAbschlag.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvAbschlag.OptionsCustomization.AllowSort = False
        Me.gvAbschlag.OptionsView.ColumnAutoWidth = False
        Me.gvAbschlag.OptionsView.ShowGroupPanel = False
        '
        'ucAbschlag_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcAbschlag)
        Me.Controls.Add(Me.lueModeleAbschlag)
        Me.Name = "ucAbschlag_info"
        Me.Size = New System.Drawing.Size(345, 190)
        CType(Me.lueModeleAbschlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAbschlag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAbschlag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lueModeleAbschlag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents gcAbschlag As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAbschlag As DevExpress.XtraGrid.Views.Grid.GridView
End Class
