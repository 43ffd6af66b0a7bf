<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_PlanPflege
    Inherits ObneZo.ucOBRINO_PlanBase

    'UserControl overrides dispose to clean up the component list.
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
        Me.gcMainPlan = New DevExpress.XtraEditors.GroupControl()
        Me.scGrid = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ucGridMaterial = New ObneZo.ucOBRINO_GridMaterial()
        Me.ucGridHolzlisten = New ObneZo.ucOBRINO_GridHolzlisten()
        Me.ucGridSortiment = New ObneZo.ucOBRINO_GridSortiment()
        Me.gcControlsPflege1 = New DevExpress.XtraEditors.GroupControl()
        Me.ucnPflegepfade = New ObraBex.ucNumber()
        Me.ucnAlterKultur = New ObraBex.ucNumber()
        Me.uchPflegeHA5 = New ObraBex.ucHelp()
        Me.uchPflegeHA4 = New ObraBex.ucHelp()
        Me.uchPflegeHA3 = New ObraBex.ucHelp()
        Me.uchPflegeHA2 = New ObraBex.ucHelp()
        Me.uchPflegeHA1 = New ObraBex.ucHelp()
        Me.uctPflegeArt = New ObraBex.ucText()
        Me.uctPflegeBestockZiel = New ObraBex.ucText()
        Me.uctPflegeBestand = New ObraBex.ucText()
        Me.ucrPflegeBemerkung = New ObraBex.ucRTF()
        Me.uchPflegeNA = New ObraBex.ucHelp()
        Me.ucGridFreiText = New ObneZo.ucOBRINO_GridFreiText()
        Me.gcControlsPflege2 = New DevExpress.XtraEditors.GroupControl()
        Me.lcIst = New DevExpress.XtraEditors.LabelControl()
        Me.lcSoll = New DevExpress.XtraEditors.LabelControl()
        Me.ucrPflegeNotice = New ObraBex.ucRTF()
        Me.ucnPflegeAufwandIst = New ObraBex.ucNumber()
        Me.ucnPflegeAufwandSoll = New ObraBex.ucNumber()
        Me.ucnPflegeFlacheIst = New ObraBex.ucNumber()
        Me.ucnPflegeFlacheSoll = New ObraBex.ucNumber()
        Me.ucnPflegeMasseIst = New ObraBex.ucNumber()
        Me.ucnPflegeMasseSoll = New ObraBex.ucNumber()
        Me.xsc = New DevExpress.XtraEditors.XtraScrollableControl()
        CType(Me.gcMainPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMainPlan.SuspendLayout()
        CType(Me.scGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scGrid.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scGrid.Panel1.SuspendLayout()
        CType(Me.scGrid.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scGrid.Panel2.SuspendLayout()
        Me.scGrid.SuspendLayout()
        CType(Me.gcControlsPflege1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControlsPflege1.SuspendLayout()
        CType(Me.gcControlsPflege2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControlsPflege2.SuspendLayout()
        Me.xsc.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcMainPlan
        '
        Me.gcMainPlan.Controls.Add(Me.scGrid)
        Me.gcMainPlan.Controls.Add(Me.gcControlsPflege1)
        Me.gcMainPlan.Controls.Add(Me.ucGridFreiText)
        Me.gcMainPlan.Controls.Add(Me.gcControlsPflege2)
        Me.gcMainPlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMainPlan.Location = New System.Drawing.Point(0, 0)
        Me.gcMainPlan.Name = "gcMainPlan"
        Me.gcMainPlan.ShowCaption = False
        Me.gcMainPlan.Size = New System.Drawing.Size(820, 750)
        Me.gcMainPlan.TabIndex = 0
        Me.gcMainPlan.Text = "GroupControl1"
        '
        'scGrid
        '
        Me.scGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.scGrid.Horizontal = False
        Me.scGrid.IsSplitterFixed = True
        Me.scGrid.Location = New System.Drawing.Point(5, 435)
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
        Me.scGrid.Size = New System.Drawing.Size(809, 309)
        Me.scGrid.SplitterPosition = 145
        Me.scGrid.TabIndex = 3
        '
        'ucGridMaterial
        '
        Me.ucGridMaterial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridMaterial.GridCaptionShow = True
        Me.ucGridMaterial.Location = New System.Drawing.Point(0, 0)
        Me.ucGridMaterial.Name = "ucGridMaterial"
        Me.ucGridMaterial.Size = New System.Drawing.Size(809, 145)
        Me.ucGridMaterial.TabIndex = 3
        '
        'ucGridHolzlisten
        '
        Me.ucGridHolzlisten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridHolzlisten.GridCaptionShow = True
        Me.ucGridHolzlisten.Location = New System.Drawing.Point(0, 0)
        Me.ucGridHolzlisten.Name = "ucGridHolzlisten"
        Me.ucGridHolzlisten.Size = New System.Drawing.Size(809, 154)
        Me.ucGridHolzlisten.TabIndex = 5
        '
        'ucGridSortiment
        '
        Me.ucGridSortiment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridSortiment.GridCaptionShow = True
        Me.ucGridSortiment.Location = New System.Drawing.Point(0, 0)
        Me.ucGridSortiment.Name = "ucGridSortiment"
        Me.ucGridSortiment.Size = New System.Drawing.Size(809, 154)
        Me.ucGridSortiment.TabIndex = 4
        '
        'gcControlsPflege1
        '
        Me.gcControlsPflege1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControlsPflege1.Controls.Add(Me.ucnPflegepfade)
        Me.gcControlsPflege1.Controls.Add(Me.ucnAlterKultur)
        Me.gcControlsPflege1.Controls.Add(Me.uchPflegeHA5)
        Me.gcControlsPflege1.Controls.Add(Me.uchPflegeHA4)
        Me.gcControlsPflege1.Controls.Add(Me.uchPflegeHA3)
        Me.gcControlsPflege1.Controls.Add(Me.uchPflegeHA2)
        Me.gcControlsPflege1.Controls.Add(Me.uchPflegeHA1)
        Me.gcControlsPflege1.Controls.Add(Me.uctPflegeArt)
        Me.gcControlsPflege1.Controls.Add(Me.uctPflegeBestockZiel)
        Me.gcControlsPflege1.Controls.Add(Me.uctPflegeBestand)
        Me.gcControlsPflege1.Controls.Add(Me.ucrPflegeBemerkung)
        Me.gcControlsPflege1.Controls.Add(Me.uchPflegeNA)
        Me.gcControlsPflege1.Location = New System.Drawing.Point(5, 5)
        Me.gcControlsPflege1.Name = "gcControlsPflege1"
        Me.gcControlsPflege1.ShowCaption = False
        Me.gcControlsPflege1.Size = New System.Drawing.Size(810, 175)
        Me.gcControlsPflege1.TabIndex = 0
        Me.gcControlsPflege1.Text = "GroupControl1"
        '
        'ucnPflegepfade
        '
        Me.ucnPflegepfade.Location = New System.Drawing.Point(360, 70)
        Me.ucnPflegepfade.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnPflegepfade.Name = "ucnPflegepfade"
        Me.ucnPflegepfade.Size = New System.Drawing.Size(170, 20)
        Me.ucnPflegepfade.TabIndex = 10
        Me.ucnPflegepfade.ValueCaption = "Pflegepfade (lfm)$"
        Me.ucnPflegepfade.ValueLongVisible = False
        '
        'ucnAlterKultur
        '
        Me.ucnAlterKultur.Location = New System.Drawing.Point(360, 50)
        Me.ucnAlterKultur.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnAlterKultur.Name = "ucnAlterKultur"
        Me.ucnAlterKultur.Size = New System.Drawing.Size(170, 20)
        Me.ucnAlterKultur.TabIndex = 9
        Me.ucnAlterKultur.ValueCaption = "Alter der Kultur (J)$"
        Me.ucnAlterKultur.ValueDecimal = 1
        Me.ucnAlterKultur.ValueLongVisible = False
        '
        'uchPflegeHA5
        '
        Me.uchPflegeHA5.Location = New System.Drawing.Point(11, 150)
        Me.uchPflegeHA5.Margin = New System.Windows.Forms.Padding(0)
        Me.uchPflegeHA5.Name = "uchPflegeHA5"
        Me.uchPflegeHA5.Size = New System.Drawing.Size(340, 20)
        Me.uchPflegeHA5.TabIndex = 7
        Me.uchPflegeHA5.ValueCaption = "Hirachie 5$"
        '
        'uchPflegeHA4
        '
        Me.uchPflegeHA4.Location = New System.Drawing.Point(11, 130)
        Me.uchPflegeHA4.Margin = New System.Windows.Forms.Padding(0)
        Me.uchPflegeHA4.Name = "uchPflegeHA4"
        Me.uchPflegeHA4.Size = New System.Drawing.Size(340, 20)
        Me.uchPflegeHA4.TabIndex = 6
        Me.uchPflegeHA4.ValueCaption = "Hirachie 4$"
        '
        'uchPflegeHA3
        '
        Me.uchPflegeHA3.Location = New System.Drawing.Point(11, 110)
        Me.uchPflegeHA3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchPflegeHA3.Name = "uchPflegeHA3"
        Me.uchPflegeHA3.Size = New System.Drawing.Size(340, 20)
        Me.uchPflegeHA3.TabIndex = 5
        Me.uchPflegeHA3.ValueCaption = "Hirachie 3$"
        '
        'uchPflegeHA2
        '
        Me.uchPflegeHA2.Location = New System.Drawing.Point(11, 90)
        Me.uchPflegeHA2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchPflegeHA2.Name = "uchPflegeHA2"
        Me.uchPflegeHA2.Size = New System.Drawing.Size(340, 20)
        Me.uchPflegeHA2.TabIndex = 4
        Me.uchPflegeHA2.ValueCaption = "Hirachie 2$"
        '
        'uchPflegeHA1
        '
        Me.uchPflegeHA1.Location = New System.Drawing.Point(11, 70)
        Me.uchPflegeHA1.Margin = New System.Windows.Forms.Padding(0)
        Me.uchPflegeHA1.Name = "uchPflegeHA1"
        Me.uchPflegeHA1.Size = New System.Drawing.Size(340, 20)
        Me.uchPflegeHA1.TabIndex = 3
        Me.uchPflegeHA1.ValueCaption = "Hirachie 1$"
        '
        'uctPflegeArt
        '
        Me.uctPflegeArt.Location = New System.Drawing.Point(11, 50)
        Me.uctPflegeArt.Margin = New System.Windows.Forms.Padding(0)
        Me.uctPflegeArt.Name = "uctPflegeArt"
        Me.uctPflegeArt.Size = New System.Drawing.Size(340, 20)
        Me.uctPflegeArt.TabIndex = 2
        Me.uctPflegeArt.ValueCaption = "Art der Plfege$"
        Me.uctPflegeArt.ValueMaxLenght = 50
        Me.uctPflegeArt.ValueSizeLong = True
        '
        'uctPflegeBestockZiel
        '
        Me.uctPflegeBestockZiel.Location = New System.Drawing.Point(360, 30)
        Me.uctPflegeBestockZiel.Margin = New System.Windows.Forms.Padding(0)
        Me.uctPflegeBestockZiel.Name = "uctPflegeBestockZiel"
        Me.uctPflegeBestockZiel.Size = New System.Drawing.Size(340, 20)
        Me.uctPflegeBestockZiel.TabIndex = 8
        Me.uctPflegeBestockZiel.ValueCaption = "Bestockungsziel$"
        Me.uctPflegeBestockZiel.ValueMaxLenght = 50
        Me.uctPflegeBestockZiel.ValueSizeLong = True
        '
        'uctPflegeBestand
        '
        Me.uctPflegeBestand.Location = New System.Drawing.Point(10, 30)
        Me.uctPflegeBestand.Margin = New System.Windows.Forms.Padding(0)
        Me.uctPflegeBestand.Name = "uctPflegeBestand"
        Me.uctPflegeBestand.Size = New System.Drawing.Size(340, 20)
        Me.uctPflegeBestand.TabIndex = 1
        Me.uctPflegeBestand.ValueCaption = "Bestand$"
        Me.uctPflegeBestand.ValueMaxLenght = 50
        Me.uctPflegeBestand.ValueSizeLong = True
        '
        'ucrPflegeBemerkung
        '
        Me.ucrPflegeBemerkung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrPflegeBemerkung.Location = New System.Drawing.Point(360, 95)
        Me.ucrPflegeBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrPflegeBemerkung.Name = "ucrPflegeBemerkung"
        Me.ucrPflegeBemerkung.Size = New System.Drawing.Size(445, 75)
        Me.ucrPflegeBemerkung.TabIndex = 11
        Me.ucrPflegeBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrPflegeBemerkung.ValueMaxLenght = 500
        '
        'uchPflegeNA
        '
        Me.uchPflegeNA.Location = New System.Drawing.Point(10, 10)
        Me.uchPflegeNA.Margin = New System.Windows.Forms.Padding(0)
        Me.uchPflegeNA.Name = "uchPflegeNA"
        Me.uchPflegeNA.Size = New System.Drawing.Size(340, 20)
        Me.uchPflegeNA.TabIndex = 0
        Me.uchPflegeNA.ValueCaption = "NA$"
        '
        'ucGridFreiText
        '
        Me.ucGridFreiText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucGridFreiText.Location = New System.Drawing.Point(5, 185)
        Me.ucGridFreiText.Name = "ucGridFreiText"
        Me.ucGridFreiText.Size = New System.Drawing.Size(810, 150)
        Me.ucGridFreiText.TabIndex = 1
        '
        'gcControlsPflege2
        '
        Me.gcControlsPflege2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControlsPflege2.Controls.Add(Me.lcIst)
        Me.gcControlsPflege2.Controls.Add(Me.lcSoll)
        Me.gcControlsPflege2.Controls.Add(Me.ucrPflegeNotice)
        Me.gcControlsPflege2.Controls.Add(Me.ucnPflegeAufwandIst)
        Me.gcControlsPflege2.Controls.Add(Me.ucnPflegeAufwandSoll)
        Me.gcControlsPflege2.Controls.Add(Me.ucnPflegeFlacheIst)
        Me.gcControlsPflege2.Controls.Add(Me.ucnPflegeFlacheSoll)
        Me.gcControlsPflege2.Controls.Add(Me.ucnPflegeMasseIst)
        Me.gcControlsPflege2.Controls.Add(Me.ucnPflegeMasseSoll)
        Me.gcControlsPflege2.Location = New System.Drawing.Point(5, 340)
        Me.gcControlsPflege2.Name = "gcControlsPflege2"
        Me.gcControlsPflege2.ShowCaption = False
        Me.gcControlsPflege2.Size = New System.Drawing.Size(810, 90)
        Me.gcControlsPflege2.TabIndex = 2
        Me.gcControlsPflege2.Text = "GroupControl1"
        '
        'lcIst
        '
        Me.lcIst.Location = New System.Drawing.Point(190, 10)
        Me.lcIst.Name = "lcIst"
        Me.lcIst.Size = New System.Drawing.Size(19, 13)
        Me.lcIst.TabIndex = 12
        Me.lcIst.Text = "Ist$"
        '
        'lcSoll
        '
        Me.lcSoll.Location = New System.Drawing.Point(115, 10)
        Me.lcSoll.Name = "lcSoll"
        Me.lcSoll.Size = New System.Drawing.Size(22, 13)
        Me.lcSoll.TabIndex = 11
        Me.lcSoll.Text = "Soll$"
        '
        'ucrPflegeNotice
        '
        Me.ucrPflegeNotice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrPflegeNotice.Location = New System.Drawing.Point(360, 5)
        Me.ucrPflegeNotice.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrPflegeNotice.Name = "ucrPflegeNotice"
        Me.ucrPflegeNotice.Size = New System.Drawing.Size(445, 80)
        Me.ucrPflegeNotice.TabIndex = 6
        Me.ucrPflegeNotice.ValueCaption = "Notice$"
        Me.ucrPflegeNotice.ValueMaxLenght = 500
        '
        'ucnPflegeAufwandIst
        '
        Me.ucnPflegeAufwandIst.Location = New System.Drawing.Point(190, 65)
        Me.ucnPflegeAufwandIst.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnPflegeAufwandIst.Name = "ucnPflegeAufwandIst"
        Me.ucnPflegeAufwandIst.Size = New System.Drawing.Size(70, 20)
        Me.ucnPflegeAufwandIst.TabIndex = 5
        Me.ucnPflegeAufwandIst.TabStop = False
        Me.ucnPflegeAufwandIst.ValueCaption = "Aufwand Ist$"
        Me.ucnPflegeAufwandIst.ValueCaptionVisible = False
        Me.ucnPflegeAufwandIst.ValueDecimal = 2
        Me.ucnPflegeAufwandIst.ValueLock = True
        Me.ucnPflegeAufwandIst.ValueLongVisible = False
        Me.ucnPflegeAufwandIst.ValueSize = 9
        Me.ucnPflegeAufwandIst.ValueWidth = 70
        '
        'ucnPflegeAufwandSoll
        '
        Me.ucnPflegeAufwandSoll.Location = New System.Drawing.Point(10, 65)
        Me.ucnPflegeAufwandSoll.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnPflegeAufwandSoll.Name = "ucnPflegeAufwandSoll"
        Me.ucnPflegeAufwandSoll.Size = New System.Drawing.Size(170, 20)
        Me.ucnPflegeAufwandSoll.TabIndex = 2
        Me.ucnPflegeAufwandSoll.ValueCaption = "Aufwand Soll$"
        Me.ucnPflegeAufwandSoll.ValueDecimal = 2
        Me.ucnPflegeAufwandSoll.ValueLongVisible = False
        Me.ucnPflegeAufwandSoll.ValueSize = 9
        '
        'ucnPflegeFlacheIst
        '
        Me.ucnPflegeFlacheIst.Location = New System.Drawing.Point(190, 45)
        Me.ucnPflegeFlacheIst.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnPflegeFlacheIst.Name = "ucnPflegeFlacheIst"
        Me.ucnPflegeFlacheIst.Size = New System.Drawing.Size(70, 20)
        Me.ucnPflegeFlacheIst.TabIndex = 4
        Me.ucnPflegeFlacheIst.TabStop = False
        Me.ucnPflegeFlacheIst.ValueCaption = "Fläche Ist$"
        Me.ucnPflegeFlacheIst.ValueCaptionVisible = False
        Me.ucnPflegeFlacheIst.ValueDecimal = 4
        Me.ucnPflegeFlacheIst.ValueLock = True
        Me.ucnPflegeFlacheIst.ValueLongVisible = False
        Me.ucnPflegeFlacheIst.ValueSize = 8
        Me.ucnPflegeFlacheIst.ValueWidth = 70
        '
        'ucnPflegeFlacheSoll
        '
        Me.ucnPflegeFlacheSoll.Location = New System.Drawing.Point(10, 45)
        Me.ucnPflegeFlacheSoll.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnPflegeFlacheSoll.Name = "ucnPflegeFlacheSoll"
        Me.ucnPflegeFlacheSoll.Size = New System.Drawing.Size(170, 20)
        Me.ucnPflegeFlacheSoll.TabIndex = 1
        Me.ucnPflegeFlacheSoll.ValueCaption = "Fläche Soll$"
        Me.ucnPflegeFlacheSoll.ValueDecimal = 4
        Me.ucnPflegeFlacheSoll.ValueLongVisible = False
        Me.ucnPflegeFlacheSoll.ValueSize = 8
        '
        'ucnPflegeMasseIst
        '
        Me.ucnPflegeMasseIst.Location = New System.Drawing.Point(190, 25)
        Me.ucnPflegeMasseIst.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnPflegeMasseIst.Name = "ucnPflegeMasseIst"
        Me.ucnPflegeMasseIst.Size = New System.Drawing.Size(70, 20)
        Me.ucnPflegeMasseIst.TabIndex = 3
        Me.ucnPflegeMasseIst.TabStop = False
        Me.ucnPflegeMasseIst.ValueCaption = "Masse Ist$"
        Me.ucnPflegeMasseIst.ValueCaptionVisible = False
        Me.ucnPflegeMasseIst.ValueDecimal = 2
        Me.ucnPflegeMasseIst.ValueLock = True
        Me.ucnPflegeMasseIst.ValueLongVisible = False
        Me.ucnPflegeMasseIst.ValueSize = 9
        Me.ucnPflegeMasseIst.ValueWidth = 70
        '
        'ucnPflegeMasseSoll
        '
        Me.ucnPflegeMasseSoll.Location = New System.Drawing.Point(10, 25)
        Me.ucnPflegeMasseSoll.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnPflegeMasseSoll.Name = "ucnPflegeMasseSoll"
        Me.ucnPflegeMasseSoll.Size = New System.Drawing.Size(170, 20)
        Me.ucnPflegeMasseSoll.TabIndex = 0
        Me.ucnPflegeMasseSoll.ValueCaption = "Masse Soll$"
        Me.ucnPflegeMasseSoll.ValueDecimal = 2
        Me.ucnPflegeMasseSoll.ValueLongVisible = False
        Me.ucnPflegeMasseSoll.ValueSize = 9
        '
        'xsc
        '
        Me.xsc.Controls.Add(Me.gcMainPlan)
        Me.xsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xsc.Location = New System.Drawing.Point(0, 0)
        Me.xsc.Name = "xsc"
        Me.xsc.Size = New System.Drawing.Size(820, 750)
        Me.xsc.TabIndex = 1
        '
        'ucOBRINO_PlanPflege
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xsc)
        Me.Name = "ucOBRINO_PlanPflege"
        Me.Size = New System.Drawing.Size(820, 750)
        CType(Me.gcMainPlan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMainPlan.ResumeLayout(False)
        CType(Me.scGrid.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scGrid.Panel1.ResumeLayout(False)
        CType(Me.scGrid.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scGrid.Panel2.ResumeLayout(False)
        CType(Me.scGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scGrid.ResumeLayout(False)
        CType(Me.gcControlsPflege1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControlsPflege1.ResumeLayout(False)
        CType(Me.gcControlsPflege2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControlsPflege2.ResumeLayout(False)
        Me.gcControlsPflege2.PerformLayout()
        Me.xsc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ucGridFreiText As ucOBRINO_GridFreiText
    Friend WithEvents gcControlsPflege1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchPflegeHA5 As ObraBex.ucHelp
    Friend WithEvents uchPflegeHA4 As ObraBex.ucHelp
    Friend WithEvents uchPflegeHA3 As ObraBex.ucHelp
    Friend WithEvents uchPflegeHA2 As ObraBex.ucHelp
    Friend WithEvents uchPflegeHA1 As ObraBex.ucHelp
    Friend WithEvents uctPflegeArt As ObraBex.ucText
    Friend WithEvents uctPflegeBestockZiel As ObraBex.ucText
    Friend WithEvents uctPflegeBestand As ObraBex.ucText
    Friend WithEvents ucrPflegeBemerkung As ObraBex.ucRTF
    Friend WithEvents uchPflegeNA As ObraBex.ucHelp
    Friend WithEvents gcControlsPflege2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrPflegeNotice As ObraBex.ucRTF
    Friend WithEvents ucnPflegeAufwandIst As ObraBex.ucNumber
    Friend WithEvents ucnPflegeAufwandSoll As ObraBex.ucNumber
    Friend WithEvents ucnPflegeFlacheIst As ObraBex.ucNumber
    Friend WithEvents ucnPflegeFlacheSoll As ObraBex.ucNumber
    Friend WithEvents ucnPflegeMasseIst As ObraBex.ucNumber
    Friend WithEvents ucnPflegeMasseSoll As ObraBex.ucNumber
    Friend WithEvents ucGridMaterial As ucOBRINO_GridMaterial
    Friend WithEvents lcIst As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcSoll As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnPflegepfade As ObraBex.ucNumber
    Friend WithEvents ucnAlterKultur As ObraBex.ucNumber
    Friend WithEvents ucGridSortiment As ucOBRINO_GridSortiment
    Friend WithEvents ucGridHolzlisten As ucOBRINO_GridHolzlisten
    Friend WithEvents gcMainPlan As DevExpress.XtraEditors.GroupControl
    Friend WithEvents scGrid As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents xsc As DevExpress.XtraEditors.XtraScrollableControl
End Class
