<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Holz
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Holz))
        Me.xtcMain = New JalviVia.MyTabControl()
        Me.xtpKopfdaten = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpLosdaten = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpPolterdaten = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpHabdaten = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpJalveviaDaten = New DevExpress.XtraTab.XtraTabPage()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'xtcMain
        '
        Me.xtcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcMain.HeaderButtons = DevExpress.XtraTab.TabButtons.None
        Me.xtcMain.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.xtcMain.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.xtcMain.Location = New System.Drawing.Point(0, 0)
        Me.xtcMain.Margin = New System.Windows.Forms.Padding(0)
        Me.xtcMain.Name = "xtcMain"
        Me.xtcMain.SelectedTabPage = Me.xtpKopfdaten
        Me.xtcMain.Size = New System.Drawing.Size(900, 925)
        Me.xtcMain.TabIndex = 0
        Me.xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpKopfdaten, Me.xtpLosdaten, Me.xtpPolterdaten, Me.xtpHabdaten, Me.xtpJalveviaDaten})
        '
        'xtpKopfdaten
        '
        Me.xtpKopfdaten.Name = "xtpKopfdaten"
        Me.xtpKopfdaten.Size = New System.Drawing.Size(821, 923)
        Me.xtpKopfdaten.Text = "Kopfdaten$"
        '
        'xtpLosdaten
        '
        Me.xtpLosdaten.Name = "xtpLosdaten"
        Me.xtpLosdaten.Size = New System.Drawing.Size(821, 923)
        Me.xtpLosdaten.Text = "Losdaten$"
        '
        'xtpPolterdaten
        '
        Me.xtpPolterdaten.Name = "xtpPolterdaten"
        Me.xtpPolterdaten.Size = New System.Drawing.Size(821, 923)
        Me.xtpPolterdaten.Text = "Polterdaten$"
        '
        'xtpHabdaten
        '
        Me.xtpHabdaten.Name = "xtpHabdaten"
        Me.xtpHabdaten.Size = New System.Drawing.Size(821, 923)
        Me.xtpHabdaten.Text = "Habdaten$"
        '
        'xtpJalveviaDaten
        '
        Me.xtpJalveviaDaten.Name = "xtpJalveviaDaten"
        Me.xtpJalveviaDaten.Size = New System.Drawing.Size(821, 923)
        Me.xtpJalveviaDaten.Text = "JalveviaDaten$"
        '
        'F_Holz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 925)
        Me.Controls.Add(Me.xtcMain)
        Me.IconOptions.Icon = CType(resources.GetObject("F_Holz.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(500, 600)
        Me.Name = "F_Holz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "HAB$"
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents xtpKopfdaten As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpLosdaten As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpHabdaten As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpJalveviaDaten As DevExpress.XtraTab.XtraTabPage
    Public WithEvents xtcMain As JalviVia.MyTabControl
    Friend WithEvents xtpPolterdaten As DevExpress.XtraTab.XtraTabPage
End Class
