<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_AufgabeNGView
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AufgabeNGView))
        Me.navigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.npLogo = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.ucLogo = New ObneZo.ucAufgabeNGLogo()
        Me.npList = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.ucList = New ObneZo.ucAufgabeNGList()
        CType(Me.navigationFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navigationFrame.SuspendLayout()
        Me.npLogo.SuspendLayout()
        Me.npList.SuspendLayout()
        Me.SuspendLayout()
        '
        'navigationFrame
        '
        Me.navigationFrame.Controls.Add(Me.npLogo)
        Me.navigationFrame.Controls.Add(Me.npList)
        Me.navigationFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navigationFrame.Location = New System.Drawing.Point(0, 0)
        Me.navigationFrame.Name = "navigationFrame"
        Me.navigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.npLogo, Me.npList})
        Me.navigationFrame.SelectedPage = Me.npLogo
        Me.navigationFrame.Size = New System.Drawing.Size(1000, 640)
        Me.navigationFrame.TabIndex = 0
        '
        'npLogo
        '
        Me.npLogo.Controls.Add(Me.ucLogo)
        Me.npLogo.Name = "npLogo"
        Me.npLogo.Size = New System.Drawing.Size(1000, 640)
        '
        'ucLogo
        '
        Me.ucLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucLogo.Location = New System.Drawing.Point(0, 0)
        Me.ucLogo.Name = "ucLogo"
        Me.ucLogo.Size = New System.Drawing.Size(1000, 640)
        Me.ucLogo.TabIndex = 0
        '
        'npList
        '
        Me.npList.Controls.Add(Me.ucList)
        Me.npList.Name = "npList"
        Me.npList.Size = New System.Drawing.Size(1000, 640)
        '
        'ucList
        '
        Me.ucList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucList.Location = New System.Drawing.Point(0, 0)
        Me.ucList.Name = "ucList"
        Me.ucList.Size = New System.Drawing.Size(1000, 640)
        Me.ucList.TabIndex = 0
        '
        'F_AufgabeNGView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Controls.Add(Me.navigationFrame)
        Me.IconOptions.Image = CType(resources.GetObject("F_AufgabeNGView.IconOptions.Image"), System.Drawing.Image)
        Me.MinimumSize = New System.Drawing.Size(640, 400)
        Me.Name = "F_AufgabeNGView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aufgabenliste$"
        CType(Me.navigationFrame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navigationFrame.ResumeLayout(False)
        Me.npLogo.ResumeLayout(False)
        Me.npList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents navigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents npLogo As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents ucLogo As ucAufgabeNGLogo
    Friend WithEvents npList As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents ucList As ucAufgabeNGList

End Class
