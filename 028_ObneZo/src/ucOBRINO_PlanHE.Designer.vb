<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_PlanHE
    Inherits ucOBRINO_PlanBase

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
        Me.gcControlsHE1 = New DevExpress.XtraEditors.GroupControl()
        Me.ucrHEAusschBestand = New ObraBex.ucRTF()
        Me.uchHERuckeart = New ObraBex.ucHelp()
        Me.uctHeBestockZiel = New ObraBex.ucText()
        Me.uctHeBestand = New ObraBex.ucText()
        Me.ucrHeBemerkung = New ObraBex.ucRTF()
        Me.uchHeNA = New ObraBex.ucHelp()
        Me.xsc = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.gcMainPlan = New DevExpress.XtraEditors.GroupControl()
        Me.scGrid = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ucGridMaterial = New ucOBRINO_GridMaterial()
        Me.ucGridHolzlisten = New ucOBRINO_GridHolzlisten()
        Me.ucGridSortiment = New ucOBRINO_GridSortiment()
        Me.ucGridFreiText = New ucOBRINO_GridFreiText()
        Me.gcControlsHE2 = New DevExpress.XtraEditors.GroupControl()
        Me.lcIst = New DevExpress.XtraEditors.LabelControl()
        Me.lcSoll = New DevExpress.XtraEditors.LabelControl()
        Me.ucnHeEingriff = New ObraBex.ucNumber()
        Me.ucnHeEinreihung = New ObraBex.ucNumber()
        Me.ucrHeNotice = New ObraBex.ucRTF()
        Me.ucnHeAufwandIst = New ObraBex.ucNumber()
        Me.ucnHeAufwandSoll = New ObraBex.ucNumber()
        Me.ucnHeFlacheIst = New ObraBex.ucNumber()
        Me.ucnHeFlacheSoll = New ObraBex.ucNumber()
        Me.ucnHeMasseIst = New ObraBex.ucNumber()
        Me.ucnHeMasseSoll = New ObraBex.ucNumber()
        DirectCast(Me.gcControlsHE1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControlsHE1.SuspendLayout()
        Me.xsc.SuspendLayout()
        DirectCast(Me.gcMainPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMainPlan.SuspendLayout()
        DirectCast(Me.scGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.scGrid.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scGrid.Panel1.SuspendLayout()
        DirectCast(Me.scGrid.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scGrid.Panel2.SuspendLayout()
        Me.scGrid.SuspendLayout()
        DirectCast(Me.gcControlsHE2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControlsHE2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcControlsHE1
        '
        Me.gcControlsHE1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControlsHE1.Controls.Add(Me.ucrHEAusschBestand)
        Me.gcControlsHE1.Controls.Add(Me.uchHERuckeart)
        Me.gcControlsHE1.Controls.Add(Me.uctHeBestockZiel)
        Me.gcControlsHE1.Controls.Add(Me.uctHeBestand)
        Me.gcControlsHE1.Controls.Add(Me.ucrHeBemerkung)
        Me.gcControlsHE1.Controls.Add(Me.uchHeNA)
        Me.gcControlsHE1.Location = New System.Drawing.Point(3, 3)
        Me.gcControlsHE1.Name = "gcControlsHE1"
        Me.gcControlsHE1.ShowCaption = False
        Me.gcControlsHE1.Size = New System.Drawing.Size(811, 140)
        Me.gcControlsHE1.TabIndex = 2
        Me.gcControlsHE1.Text = "GroupControl1"
        '
        'ucrHEAusschBestand
        '
        Me.ucrHEAusschBestand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrHEAusschBestand.Location = New System.Drawing.Point(350, 55)
        Me.ucrHEAusschBestand.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrHEAusschBestand.Name = "ucrHEAusschBestand"
        Me.ucrHEAusschBestand.Size = New System.Drawing.Size(454, 80)
        Me.ucrHEAusschBestand.TabIndex = 5
        Me.ucrHEAusschBestand.ValueCaption = "Ausscheidender Bestand$"
        Me.ucrHEAusschBestand.ValueMaxLenght = 500
        '
        'uchHERuckeart
        '
        Me.uchHERuckeart.Location = New System.Drawing.Point(360, 10)
        Me.uchHERuckeart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchHERuckeart.Name = "uchHERuckeart"
        Me.uchHERuckeart.Size = New System.Drawing.Size(340, 20)
        Me.uchHERuckeart.TabIndex = 2
        Me.uchHERuckeart.ValueCaption = "Rückeart$"
        '
        'uctHeBestockZiel
        '
        Me.uctHeBestockZiel.Location = New System.Drawing.Point(10, 30)
        Me.uctHeBestockZiel.Margin = New System.Windows.Forms.Padding(0)
        Me.uctHeBestockZiel.Name = "uctHeBestockZiel"
        Me.uctHeBestockZiel.Size = New System.Drawing.Size(340, 20)
        Me.uctHeBestockZiel.TabIndex = 1
        Me.uctHeBestockZiel.ValueCaption = "Bestockungsziel$"
        Me.uctHeBestockZiel.ValueMaxLenght = 50
        Me.uctHeBestockZiel.ValueSizeLong = True
        '
        'uctHeBestand
        '
        Me.uctHeBestand.Location = New System.Drawing.Point(360, 30)
        Me.uctHeBestand.Margin = New System.Windows.Forms.Padding(0)
        Me.uctHeBestand.Name = "uctHeBestand"
        Me.uctHeBestand.Size = New System.Drawing.Size(340, 20)
        Me.uctHeBestand.TabIndex = 3
        Me.uctHeBestand.ValueCaption = "Bestand$"
        Me.uctHeBestand.ValueMaxLenght = 50
        Me.uctHeBestand.ValueSizeLong = True
        '
        'ucrHeBemerkung
        '
        Me.ucrHeBemerkung.Location = New System.Drawing.Point(10, 55)
        Me.ucrHeBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrHeBemerkung.Name = "ucrHeBemerkung"
        Me.ucrHeBemerkung.Size = New System.Drawing.Size(336, 80)
        Me.ucrHeBemerkung.TabIndex = 4
        Me.ucrHeBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrHeBemerkung.ValueMaxLenght = 500
        '
        'uchHeNA
        '
        Me.uchHeNA.Location = New System.Drawing.Point(10, 10)
        Me.uchHeNA.Margin = New System.Windows.Forms.Padding(0)
        Me.uchHeNA.Name = "uchHeNA"
        Me.uchHeNA.Size = New System.Drawing.Size(340, 20)
        Me.uchHeNA.TabIndex = 0
        Me.uchHeNA.ValueCaption = "NA$"
        '
        'xsc
        '
        Me.xsc.AutoScrollMinSize = New System.Drawing.Size(780, 720)
        Me.xsc.Controls.Add(Me.gcMainPlan)
        Me.xsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xsc.Location = New System.Drawing.Point(0, 0)
        Me.xsc.Name = "xsc"
        Me.xsc.Size = New System.Drawing.Size(820, 750)
        Me.xsc.TabIndex = 5
        '
        'gcMainPlan
        '
        Me.gcMainPlan.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcMainPlan.Controls.Add(Me.scGrid)
        Me.gcMainPlan.Controls.Add(Me.gcControlsHE1)
        Me.gcMainPlan.Controls.Add(Me.ucGridFreiText)
        Me.gcMainPlan.Controls.Add(Me.gcControlsHE2)
        Me.gcMainPlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMainPlan.Location = New System.Drawing.Point(0, 0)
        Me.gcMainPlan.Name = "gcMainPlan"
        Me.gcMainPlan.ShowCaption = False
        Me.gcMainPlan.Size = New System.Drawing.Size(820, 750)
        Me.gcMainPlan.TabIndex = 5
        Me.gcMainPlan.Text = "GroupControl1"
        '
        'scGrid
        '
        Me.scGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scGrid.Horizontal = False
        Me.scGrid.IsSplitterFixed = True
        Me.scGrid.Location = New System.Drawing.Point(5, 395)
        Me.scGrid.Name = "scGrid"
        '
        'scGrid.Panel1
        '
        Me.scGrid.Panel1.Controls.Add(Me.ucGridMaterial)
        Me.scGrid.Panel1.Text = "Panel1"
        '
        'scGrid.Panel2
        '
        Me.scGrid.Panel2.Controls.Add(Me.ucGridHolzlisten)
        Me.scGrid.Panel2.Controls.Add(Me.ucGridSortiment)
        Me.scGrid.Panel2.Text = "Panel2"
        Me.scGrid.Size = New System.Drawing.Size(809, 349)
        Me.scGrid.SplitterPosition = 168
        Me.scGrid.TabIndex = 3
        '
        'ucGridMaterial
        '
        Me.ucGridMaterial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridMaterial.GridCaptionShow = True
        Me.ucGridMaterial.Location = New System.Drawing.Point(0, 0)
        Me.ucGridMaterial.Name = "ucGridMaterial"
        Me.ucGridMaterial.Size = New System.Drawing.Size(809, 168)
        Me.ucGridMaterial.TabIndex = 2
        '
        'ucGridHolzlisten
        '
        Me.ucGridHolzlisten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridHolzlisten.GridCaptionShow = True
        Me.ucGridHolzlisten.Location = New System.Drawing.Point(0, 0)
        Me.ucGridHolzlisten.Name = "ucGridHolzlisten"
        Me.ucGridHolzlisten.Size = New System.Drawing.Size(809, 171)
        Me.ucGridHolzlisten.TabIndex = 4
        '
        'ucGridSortiment
        '
        Me.ucGridSortiment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridSortiment.GridCaptionShow = True
        Me.ucGridSortiment.Location = New System.Drawing.Point(0, 0)
        Me.ucGridSortiment.Name = "ucGridSortiment"
        Me.ucGridSortiment.Size = New System.Drawing.Size(809, 171)
        Me.ucGridSortiment.TabIndex = 3
        '
        'ucGridFreiText
        '
        Me.ucGridFreiText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucGridFreiText.Location = New System.Drawing.Point(5, 150)
        Me.ucGridFreiText.Name = "ucGridFreiText"
        Me.ucGridFreiText.Size = New System.Drawing.Size(809, 150)
        Me.ucGridFreiText.TabIndex = 0
        '
        'gcControlsHE2
        '
        Me.gcControlsHE2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControlsHE2.Controls.Add(Me.lcIst)
        Me.gcControlsHE2.Controls.Add(Me.lcSoll)
        Me.gcControlsHE2.Controls.Add(Me.ucnHeEingriff)
        Me.gcControlsHE2.Controls.Add(Me.ucnHeEinreihung)
        Me.gcControlsHE2.Controls.Add(Me.ucrHeNotice)
        Me.gcControlsHE2.Controls.Add(Me.ucnHeAufwandIst)
        Me.gcControlsHE2.Controls.Add(Me.ucnHeAufwandSoll)
        Me.gcControlsHE2.Controls.Add(Me.ucnHeFlacheIst)
        Me.gcControlsHE2.Controls.Add(Me.ucnHeFlacheSoll)
        Me.gcControlsHE2.Controls.Add(Me.ucnHeMasseIst)
        Me.gcControlsHE2.Controls.Add(Me.ucnHeMasseSoll)
        Me.gcControlsHE2.Location = New System.Drawing.Point(5, 305)
        Me.gcControlsHE2.Name = "gcControlsHE2"
        Me.gcControlsHE2.ShowCaption = False
        Me.gcControlsHE2.Size = New System.Drawing.Size(809, 85)
        Me.gcControlsHE2.TabIndex = 1
        Me.gcControlsHE2.Text = "GroupControl1"
        '
        'lcIst
        '
        Me.lcIst.Location = New System.Drawing.Point(190, 5)
        Me.lcIst.Name = "lcIst"
        Me.lcIst.Size = New System.Drawing.Size(19, 13)
        Me.lcIst.TabIndex = 10
        Me.lcIst.Text = "Ist$"
        '
        'lcSoll
        '
        Me.lcSoll.Location = New System.Drawing.Point(115, 5)
        Me.lcSoll.Name = "lcSoll"
        Me.lcSoll.Size = New System.Drawing.Size(22, 13)
        Me.lcSoll.TabIndex = 9
        Me.lcSoll.Text = "Soll$"
        '
        'ucnHeEingriff
        '
        Me.ucnHeEingriff.Location = New System.Drawing.Point(270, 40)
        Me.ucnHeEingriff.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnHeEingriff.Name = "ucnHeEingriff"
        Me.ucnHeEingriff.Size = New System.Drawing.Size(170, 20)
        Me.ucnHeEingriff.TabIndex = 4
        Me.ucnHeEingriff.ValueCaption = "Eingriffshäuftigkeit$"
        Me.ucnHeEingriff.ValueDecimal = 2
        Me.ucnHeEingriff.ValueLongVisible = False
        Me.ucnHeEingriff.ValueSize = 6
        '
        'ucnHeEinreihung
        '
        Me.ucnHeEinreihung.Location = New System.Drawing.Point(270, 20)
        Me.ucnHeEinreihung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnHeEinreihung.Name = "ucnHeEinreihung"
        Me.ucnHeEinreihung.Size = New System.Drawing.Size(170, 20)
        Me.ucnHeEinreihung.TabIndex = 3
        Me.ucnHeEinreihung.ValueCaption = "Einreihungsquote$"
        Me.ucnHeEinreihung.ValueDecimal = 2
        Me.ucnHeEinreihung.ValueLongVisible = False
        Me.ucnHeEinreihung.ValueSize = 5
        '
        'ucrHeNotice
        '
        Me.ucrHeNotice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrHeNotice.Location = New System.Drawing.Point(445, 5)
        Me.ucrHeNotice.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrHeNotice.Name = "ucrHeNotice"
        Me.ucrHeNotice.Size = New System.Drawing.Size(359, 75)
        Me.ucrHeNotice.TabIndex = 5
        Me.ucrHeNotice.ValueCaption = "Notice$"
        Me.ucrHeNotice.ValueMaxLenght = 500
        '
        'ucnHeAufwandIst
        '
        Me.ucnHeAufwandIst.Location = New System.Drawing.Point(185, 60)
        Me.ucnHeAufwandIst.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnHeAufwandIst.Name = "ucnHeAufwandIst"
        Me.ucnHeAufwandIst.Size = New System.Drawing.Size(70, 20)
        Me.ucnHeAufwandIst.TabIndex = 7
        Me.ucnHeAufwandIst.TabStop = False
        Me.ucnHeAufwandIst.ValueCaption = "Aufwand Ist$"
        Me.ucnHeAufwandIst.ValueCaptionVisible = False
        Me.ucnHeAufwandIst.ValueDecimal = 2
        Me.ucnHeAufwandIst.ValueLock = True
        Me.ucnHeAufwandIst.ValueLongVisible = False
        Me.ucnHeAufwandIst.ValueSize = 9
        Me.ucnHeAufwandIst.ValueWidth = 70
        '
        'ucnHeAufwandSoll
        '
        Me.ucnHeAufwandSoll.Location = New System.Drawing.Point(10, 60)
        Me.ucnHeAufwandSoll.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnHeAufwandSoll.Name = "ucnHeAufwandSoll"
        Me.ucnHeAufwandSoll.Size = New System.Drawing.Size(170, 20)
        Me.ucnHeAufwandSoll.TabIndex = 2
        Me.ucnHeAufwandSoll.ValueCaption = "Aufwand Soll$"
        Me.ucnHeAufwandSoll.ValueDecimal = 2
        Me.ucnHeAufwandSoll.ValueLongVisible = False
        Me.ucnHeAufwandSoll.ValueSize = 9
        '
        'ucnHeFlacheIst
        '
        Me.ucnHeFlacheIst.Location = New System.Drawing.Point(185, 40)
        Me.ucnHeFlacheIst.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnHeFlacheIst.Name = "ucnHeFlacheIst"
        Me.ucnHeFlacheIst.Size = New System.Drawing.Size(70, 20)
        Me.ucnHeFlacheIst.TabIndex = 4
        Me.ucnHeFlacheIst.TabStop = False
        Me.ucnHeFlacheIst.ValueCaption = "Fläche Ist$"
        Me.ucnHeFlacheIst.ValueCaptionVisible = False
        Me.ucnHeFlacheIst.ValueDecimal = 4
        Me.ucnHeFlacheIst.ValueLock = True
        Me.ucnHeFlacheIst.ValueLongVisible = False
        Me.ucnHeFlacheIst.ValueSize = 8
        Me.ucnHeFlacheIst.ValueWidth = 70
        '
        'ucnHeFlacheSoll
        '
        Me.ucnHeFlacheSoll.Location = New System.Drawing.Point(10, 40)
        Me.ucnHeFlacheSoll.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnHeFlacheSoll.Name = "ucnHeFlacheSoll"
        Me.ucnHeFlacheSoll.Size = New System.Drawing.Size(170, 20)
        Me.ucnHeFlacheSoll.TabIndex = 1
        Me.ucnHeFlacheSoll.ValueCaption = "Fläche Soll$"
        Me.ucnHeFlacheSoll.ValueDecimal = 4
        Me.ucnHeFlacheSoll.ValueLongVisible = False
        Me.ucnHeFlacheSoll.ValueSize = 8
        '
        'ucnHeMasseIst
        '
        Me.ucnHeMasseIst.Location = New System.Drawing.Point(185, 20)
        Me.ucnHeMasseIst.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnHeMasseIst.Name = "ucnHeMasseIst"
        Me.ucnHeMasseIst.Size = New System.Drawing.Size(70, 20)
        Me.ucnHeMasseIst.TabIndex = 2
        Me.ucnHeMasseIst.TabStop = False
        Me.ucnHeMasseIst.ValueCaption = "Masse Ist$"
        Me.ucnHeMasseIst.ValueCaptionVisible = False
        Me.ucnHeMasseIst.ValueDecimal = 2
        Me.ucnHeMasseIst.ValueLock = True
        Me.ucnHeMasseIst.ValueLongVisible = False
        Me.ucnHeMasseIst.ValueSize = 9
        Me.ucnHeMasseIst.ValueWidth = 70
        '
        'ucnHeMasseSoll
        '
        Me.ucnHeMasseSoll.Location = New System.Drawing.Point(10, 20)
        Me.ucnHeMasseSoll.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnHeMasseSoll.Name = "ucnHeMasseSoll"
        Me.ucnHeMasseSoll.Size = New System.Drawing.Size(170, 20)
        Me.ucnHeMasseSoll.TabIndex = 0
        Me.ucnHeMasseSoll.ValueCaption = "Masse Soll$"
        Me.ucnHeMasseSoll.ValueDecimal = 2
        Me.ucnHeMasseSoll.ValueLongVisible = False
        Me.ucnHeMasseSoll.ValueSize = 9
        '
        'ucOBRINO_PlanHE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xsc)
        Me.Name = "ucOBRINO_PlanHE"
        Me.Size = New System.Drawing.Size(820, 750)
        DirectCast(Me.gcControlsHE1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControlsHE1.ResumeLayout(False)
        Me.xsc.ResumeLayout(False)
        DirectCast(Me.gcMainPlan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMainPlan.ResumeLayout(False)
        DirectCast(Me.scGrid.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scGrid.Panel1.ResumeLayout(False)
        DirectCast(Me.scGrid.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scGrid.Panel2.ResumeLayout(False)
        DirectCast(Me.scGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scGrid.ResumeLayout(False)
        DirectCast(Me.gcControlsHE2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControlsHE2.ResumeLayout(False)
        Me.gcControlsHE2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcControlsHE1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctHeBestockZiel As ObraBex.ucText
    Friend WithEvents uctHeBestand As ObraBex.ucText
    Friend WithEvents ucrHeBemerkung As ObraBex.ucRTF
    Friend WithEvents uchHeNA As ObraBex.ucHelp
    Friend WithEvents gcControlsHE2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnHeEingriff As ObraBex.ucNumber
    Friend WithEvents ucnHeEinreihung As ObraBex.ucNumber
    Friend WithEvents ucrHeNotice As ObraBex.ucRTF
    Friend WithEvents ucnHeAufwandIst As ObraBex.ucNumber
    Friend WithEvents ucnHeAufwandSoll As ObraBex.ucNumber
    Friend WithEvents ucnHeFlacheIst As ObraBex.ucNumber
    Friend WithEvents ucnHeFlacheSoll As ObraBex.ucNumber
    Friend WithEvents ucnHeMasseIst As ObraBex.ucNumber
    Friend WithEvents ucnHeMasseSoll As ObraBex.ucNumber
    Friend WithEvents ucrHEAusschBestand As ObraBex.ucRTF
    Friend WithEvents uchHERuckeart As ObraBex.ucHelp
    Friend WithEvents lcIst As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcSoll As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucGridFreiText As ucOBRINO_GridFreiText
    Friend WithEvents ucGridMaterial As ucOBRINO_GridMaterial
    Friend WithEvents ucGridSortiment As ucOBRINO_GridSortiment
    Friend WithEvents ucGridHolzlisten As ucOBRINO_GridHolzlisten
    Friend WithEvents xsc As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents gcMainPlan As DevExpress.XtraEditors.GroupControl
    Friend WithEvents scGrid As DevExpress.XtraEditors.SplitContainerControl

End Class
