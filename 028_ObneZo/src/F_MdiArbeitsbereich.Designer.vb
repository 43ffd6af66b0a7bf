<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_MdiArbeitsbereich
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Die Komponenten-Designer-Anforderung benötigt das folgende Element nicht.
    'Kann mit dem Komponenten-Designer geändert werden.
    'Direktes Ändern mit dem Code-Editor ist nicht möglich.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Komponenten-Designer erforderlich.
    'Das Bearbeiten ist mit dem Komponenten-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MdiArbeitsbereich))
        Me.xtmm = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager(Me.components)
        CType(Me.xtmm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xtmm
        '
        Me.xtmm.ClosePageButtonShowMode = DevExpress.XtraTab.ClosePageButtonShowMode.InAllTabPageHeaders
        Me.xtmm.FloatOnDrag = DevExpress.Utils.DefaultBoolean.True
        Me.xtmm.FloatPageDragMode = DevExpress.XtraTabbedMdi.FloatPageDragMode.FullWindow
        Me.xtmm.MdiParent = Me
        '
        'F_MdiArbeitsbereich
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "F_MdiArbeitsbereich"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "F_MdiArbeitsbereich"
        CType(Me.xtmm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents xtmm As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
End Class
