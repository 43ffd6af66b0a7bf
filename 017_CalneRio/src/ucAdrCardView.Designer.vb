<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAdrCardView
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
        Me.gc = New DevExpress.XtraGrid.GridControl()
        Me.cv = New DevExpress.XtraGrid.Views.Card.CardView()
        CType(Me.gc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gc
        '
        Me.gc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gc.Location = New System.Drawing.Point(0, 0)
        Me.gc.MainView = Me.cv
        Me.gc.Margin = New System.Windows.Forms.Padding(0)
        Me.gc.Name = "gc"
        Me.gc.Size = New System.Drawing.Size(494, 343)
        Me.gc.TabIndex = 0
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.cv})
        '
        'cv
        '
        Me.cv.Appearance.FieldValue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cv.Appearance.FieldValue.Options.UseFont = True
        Me.cv.GridControl = Me.gc
        Me.cv.MaximumCardColumns = 1
        Me.cv.MaximumCardRows = 1
        Me.cv.Name = "cv"
        Me.cv.OptionsBehavior.Editable = False
        Me.cv.OptionsFilter.AllowFilterEditor = False
        Me.cv.OptionsFind.AllowFindPanel = False
        Me.cv.OptionsView.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowForFocusedRow
        Me.cv.OptionsView.ShowCardExpandButton = False
        Me.cv.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto
        '
        'ucAdrCardView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gc)
        Me.Name = "ucAdrCardView"
        Me.Size = New System.Drawing.Size(494, 343)
        CType(Me.gc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gc As DevExpress.XtraGrid.GridControl
    Friend WithEvents cv As DevExpress.XtraGrid.Views.Card.CardView
End Class
