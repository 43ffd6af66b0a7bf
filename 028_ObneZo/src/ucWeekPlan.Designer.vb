<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucWeekPlan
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
        Me.ListBoxControl1 = New DevExpress.XtraEditors.ListBoxControl()
        Me.ListBoxControl2 = New DevExpress.XtraEditors.ListBoxControl()
        Me.ListBoxControl3 = New DevExpress.XtraEditors.ListBoxControl()
        Me.ListBoxControl4 = New DevExpress.XtraEditors.ListBoxControl()
        Me.ListBoxControl5 = New DevExpress.XtraEditors.ListBoxControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.ListBoxControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListBoxControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListBoxControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListBoxControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListBoxControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBoxControl1
        '
        Me.ListBoxControl1.AllowDrop = True
        Me.ListBoxControl1.Appearance.Options.UseTextOptions = True
        Me.ListBoxControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ListBoxControl1.ItemHeight = 18
        Me.ListBoxControl1.Location = New System.Drawing.Point(200, 0)
        Me.ListBoxControl1.Name = "ListBoxControl1"
        Me.ListBoxControl1.ShowFocusRect = True
        Me.ListBoxControl1.Size = New System.Drawing.Size(150, 28)
        Me.ListBoxControl1.TabIndex = 308
        '
        'ListBoxControl2
        '
        Me.ListBoxControl2.AllowDrop = True
        Me.ListBoxControl2.Appearance.Options.UseTextOptions = True
        Me.ListBoxControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ListBoxControl2.ItemHeight = 18
        Me.ListBoxControl2.Location = New System.Drawing.Point(350, 0)
        Me.ListBoxControl2.Name = "ListBoxControl2"
        Me.ListBoxControl2.Size = New System.Drawing.Size(150, 28)
        Me.ListBoxControl2.TabIndex = 310
        '
        'ListBoxControl3
        '
        Me.ListBoxControl3.AllowDrop = True
        Me.ListBoxControl3.Appearance.Options.UseTextOptions = True
        Me.ListBoxControl3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ListBoxControl3.ItemHeight = 18
        Me.ListBoxControl3.Location = New System.Drawing.Point(500, 0)
        Me.ListBoxControl3.Name = "ListBoxControl3"
        Me.ListBoxControl3.Size = New System.Drawing.Size(150, 28)
        Me.ListBoxControl3.TabIndex = 311
        '
        'ListBoxControl4
        '
        Me.ListBoxControl4.AllowDrop = True
        Me.ListBoxControl4.Appearance.Options.UseTextOptions = True
        Me.ListBoxControl4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ListBoxControl4.ItemHeight = 18
        Me.ListBoxControl4.Location = New System.Drawing.Point(650, 0)
        Me.ListBoxControl4.Name = "ListBoxControl4"
        Me.ListBoxControl4.Size = New System.Drawing.Size(150, 28)
        Me.ListBoxControl4.TabIndex = 312
        '
        'ListBoxControl5
        '
        Me.ListBoxControl5.AllowDrop = True
        Me.ListBoxControl5.Appearance.Options.UseTextOptions = True
        Me.ListBoxControl5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ListBoxControl5.ItemHeight = 18
        Me.ListBoxControl5.Location = New System.Drawing.Point(800, 0)
        Me.ListBoxControl5.Name = "ListBoxControl5"
        Me.ListBoxControl5.Size = New System.Drawing.Size(150, 28)
        Me.ListBoxControl5.TabIndex = 313
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.LineVisible = True
        Me.LabelControl1.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(200, 28)
        Me.LabelControl1.TabIndex = 314
        Me.LabelControl1.Text = "LabelControl1"
        '
        'ucWeekPlan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.ListBoxControl5)
        Me.Controls.Add(Me.ListBoxControl4)
        Me.Controls.Add(Me.ListBoxControl3)
        Me.Controls.Add(Me.ListBoxControl2)
        Me.Controls.Add(Me.ListBoxControl1)
        Me.Name = "ucWeekPlan"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(950, 28)
        CType(Me.ListBoxControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListBoxControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListBoxControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListBoxControl4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListBoxControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListBoxControl1 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents ListBoxControl2 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents ListBoxControl3 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents ListBoxControl4 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents ListBoxControl5 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl

End Class
