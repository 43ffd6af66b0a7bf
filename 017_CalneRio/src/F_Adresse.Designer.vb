<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Adresse
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Adresse))
        Me.xtcMain = New JalviVia.MyTabControl()
        Me.xtpAdresse = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpAnsprech = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpZugeordAdr = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpBank = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpKategorie = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpWaldb = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpZert = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpEUDR = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpBeitrage = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpGebuhren = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpJournal = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpDokumente = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpBelege = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpGemarkung = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpQuasator = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpLohn = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpLagerplatz = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpFoerderung = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpFHPmail = New DevExpress.XtraTab.XtraTabPage()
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
        Me.xtcMain.SelectedTabPage = Me.xtpAdresse
        Me.xtcMain.Size = New System.Drawing.Size(900, 925)
        Me.xtcMain.TabIndex = 0
        Me.xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpAdresse, Me.xtpAnsprech, Me.xtpZugeordAdr, Me.xtpBank, Me.xtpKategorie, Me.xtpWaldb, Me.xtpZert, Me.xtpEUDR, Me.xtpBeitrage, Me.xtpGebuhren, Me.xtpJournal, Me.xtpDokumente, Me.xtpBelege, Me.xtpGemarkung, Me.xtpQuasator, Me.xtpLohn, Me.xtpFHPmail, Me.xtpLagerplatz, Me.xtpFoerderung})
        '
        'xtpAdresse
        '
        Me.xtpAdresse.Name = "xtpAdresse"
        Me.xtpAdresse.Size = New System.Drawing.Size(767, 923)
        Me.xtpAdresse.Text = "&Adresse$"
        '
        'xtpAnsprech
        '
        Me.xtpAnsprech.Name = "xtpAnsprech"
        Me.xtpAnsprech.Size = New System.Drawing.Size(767, 923)
        Me.xtpAnsprech.Text = "Ansprech&partner$"
        '
        'xtpZugeordAdr
        '
        Me.xtpZugeordAdr.Name = "xtpZugeordAdr"
        Me.xtpZugeordAdr.Size = New System.Drawing.Size(767, 923)
        Me.xtpZugeordAdr.Text = "Zugeordnete Adressen$"
        '
        'xtpBank
        '
        Me.xtpBank.Name = "xtpBank"
        Me.xtpBank.Size = New System.Drawing.Size(767, 923)
        Me.xtpBank.Text = "&Bankverbindungen$"
        '
        'xtpKategorie
        '
        Me.xtpKategorie.Name = "xtpKategorie"
        Me.xtpKategorie.Size = New System.Drawing.Size(767, 923)
        Me.xtpKategorie.Text = "&Kategorien$"
        '
        'xtpWaldb
        '
        Me.xtpWaldb.Name = "xtpWaldb"
        Me.xtpWaldb.Size = New System.Drawing.Size(767, 923)
        Me.xtpWaldb.Text = "&Waldbesitzer$"
        '
        'xtpZert
        '
        Me.xtpZert.Name = "xtpZert"
        Me.xtpZert.Size = New System.Drawing.Size(767, 923)
        Me.xtpZert.Text = "&Zertifizierungen$"
        '
        'xtpEUDR
        '
        Me.xtpEUDR.Name = "xtpEUDR"
        Me.xtpEUDR.Size = New System.Drawing.Size(767, 923)
        Me.xtpEUDR.Text = "EUDR$"
        '
        'xtpBeitrage
        '
        Me.xtpBeitrage.Name = "xtpBeitrage"
        Me.xtpBeitrage.Size = New System.Drawing.Size(767, 923)
        Me.xtpBeitrage.Text = "&Beiträge$"
        '
        'xtpGebuhren
        '
        Me.xtpGebuhren.Name = "xtpGebuhren"
        Me.xtpGebuhren.Size = New System.Drawing.Size(767, 923)
        Me.xtpGebuhren.Text = "&Gebühren$"
        '
        'xtpJournal
        '
        Me.xtpJournal.Name = "xtpJournal"
        Me.xtpJournal.Size = New System.Drawing.Size(767, 923)
        Me.xtpJournal.Text = "&Journal$"
        '
        'xtpDokumente
        '
        Me.xtpDokumente.Name = "xtpDokumente"
        Me.xtpDokumente.Size = New System.Drawing.Size(767, 923)
        Me.xtpDokumente.Text = "&Dokumente$"
        '
        'xtpBelege
        '
        Me.xtpBelege.Name = "xtpBelege"
        Me.xtpBelege.Size = New System.Drawing.Size(767, 923)
        Me.xtpBelege.Text = "Be&lege$"
        '
        'xtpGemarkung
        '
        Me.xtpGemarkung.Name = "xtpGemarkung"
        Me.xtpGemarkung.Size = New System.Drawing.Size(767, 923)
        Me.xtpGemarkung.Text = "Gemarkung$"
        '
        'xtpQuasator
        '
        Me.xtpQuasator.Name = "xtpQuasator"
        Me.xtpQuasator.Size = New System.Drawing.Size(767, 923)
        Me.xtpQuasator.Text = "Quasator$"
        '
        'xtpLohn
        '
        Me.xtpLohn.Name = "xtpLohn"
        Me.xtpLohn.Size = New System.Drawing.Size(767, 923)
        Me.xtpLohn.Text = "Lohn$"
        '
        'xtpLagerplatz
        '
        Me.xtpLagerplatz.Name = "xtpLagerplatz"
        Me.xtpLagerplatz.Size = New System.Drawing.Size(767, 923)
        Me.xtpLagerplatz.Text = "Lagerplatz$"
        '
        'xtpFoerderung
        '
        Me.xtpFoerderung.Name = "xtpFoerderung"
        Me.xtpFoerderung.Size = New System.Drawing.Size(767, 923)
        Me.xtpFoerderung.Text = "Förderung$"
        '
        'xtpFHPmail
        '
        Me.xtpFHPmail.Name = "xtpFHPmail"
        Me.xtpFHPmail.Size = New System.Drawing.Size(0, 0)
        Me.xtpFHPmail.Text = "Alias$"
        '
        'F_Adresse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 925)
        Me.Controls.Add(Me.xtcMain)
        Me.IconOptions.Icon = CType(resources.GetObject("F_Adresse.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(900, 955)
        Me.Name = "F_Adresse"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Adresse$"
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xtpAdresse As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpAnsprech As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpBank As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpKategorie As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpWaldb As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpZert As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpBeitrage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpDokumente As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpGebuhren As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpGemarkung As DevExpress.XtraTab.XtraTabPage
    Public WithEvents xtpJournal As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpQuasator As DevExpress.XtraTab.XtraTabPage
    Public WithEvents xtcMain As JalviVia.MyTabControl
    Public WithEvents xtpBelege As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpZugeordAdr As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpLohn As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpLagerplatz As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpFoerderung As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpEUDR As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpFHPmail As DevExpress.XtraTab.XtraTabPage
End Class
