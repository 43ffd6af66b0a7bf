<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_PlanKafer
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
        Me.xsc = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.gcMainPlan = New DevExpress.XtraEditors.GroupControl()
        Me.scGrid = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ucGridMaterial = New ObneZo.ucOBRINO_GridMaterial()
        Me.ucGridHolzlisten = New ObneZo.ucOBRINO_GridHolzlisten()
        Me.ucGridSortiment = New ObneZo.ucOBRINO_GridSortiment()
        Me.gcControlsKafer1 = New DevExpress.XtraEditors.GroupControl()
        Me.ucrKaferBemerkung = New ObraBex.ucRTF()
        Me.uchKaferBehandlung = New ObraBex.ucHelp()
        Me.uchKaferBefallsKat = New ObraBex.ucHelp()
        Me.ucGridFreiText = New ObneZo.ucOBRINO_GridFreiText()
        Me.gcControlsKafer2 = New DevExpress.XtraEditors.GroupControl()
        Me.lcIst = New DevExpress.XtraEditors.LabelControl()
        Me.lcSoll = New DevExpress.XtraEditors.LabelControl()
        Me.ucrKaferNotice = New ObraBex.ucRTF()
        Me.ucnKaferAufwandIst = New ObraBex.ucNumber()
        Me.ucnKaferAufwandSoll = New ObraBex.ucNumber()
        Me.ucnKaferFlacheIst = New ObraBex.ucNumber()
        Me.ucnKaferFlacheSoll = New ObraBex.ucNumber()
        Me.ucnKaferMasseIst = New ObraBex.ucNumber()
        Me.ucnKaferMasseSoll = New ObraBex.ucNumber()
        Me.xsc.SuspendLayout()
        CType(Me.gcMainPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMainPlan.SuspendLayout()
        CType(Me.scGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scGrid.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scGrid.Panel1.SuspendLayout()
        CType(Me.scGrid.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scGrid.Panel2.SuspendLayout()
        Me.scGrid.SuspendLayout()
        CType(Me.gcControlsKafer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControlsKafer1.SuspendLayout()
        CType(Me.gcControlsKafer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControlsKafer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'xsc
        '
        Me.xsc.Controls.Add(Me.gcMainPlan)
        Me.xsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xsc.Location = New System.Drawing.Point(0, 0)
        Me.xsc.Name = "xsc"
        Me.xsc.Size = New System.Drawing.Size(820, 750)
        Me.xsc.TabIndex = 7
        '
        'gcMainPlan
        '
        Me.gcMainPlan.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcMainPlan.Controls.Add(Me.scGrid)
        Me.gcMainPlan.Controls.Add(Me.gcControlsKafer1)
        Me.gcMainPlan.Controls.Add(Me.ucGridFreiText)
        Me.gcMainPlan.Controls.Add(Me.gcControlsKafer2)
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
        Me.scGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scGrid.Horizontal = False
        Me.scGrid.IsSplitterFixed = True
        Me.scGrid.Location = New System.Drawing.Point(5, 340)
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
        Me.scGrid.Size = New System.Drawing.Size(809, 404)
        Me.scGrid.SplitterPosition = 177
        Me.scGrid.TabIndex = 4
        '
        'ucGridMaterial
        '
        Me.ucGridMaterial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridMaterial.GridCaptionShow = True
        Me.ucGridMaterial.Location = New System.Drawing.Point(0, 0)
        Me.ucGridMaterial.Name = "ucGridMaterial"
        Me.ucGridMaterial.Size = New System.Drawing.Size(809, 177)
        Me.ucGridMaterial.TabIndex = 4
        '
        'ucGridHolzlisten
        '
        Me.ucGridHolzlisten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridHolzlisten.GridCaptionShow = True
        Me.ucGridHolzlisten.Location = New System.Drawing.Point(0, 0)
        Me.ucGridHolzlisten.Name = "ucGridHolzlisten"
        Me.ucGridHolzlisten.Size = New System.Drawing.Size(809, 217)
        Me.ucGridHolzlisten.TabIndex = 6
        '
        'ucGridSortiment
        '
        Me.ucGridSortiment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridSortiment.GridCaptionShow = True
        Me.ucGridSortiment.Location = New System.Drawing.Point(0, 0)
        Me.ucGridSortiment.Name = "ucGridSortiment"
        Me.ucGridSortiment.Size = New System.Drawing.Size(809, 217)
        Me.ucGridSortiment.TabIndex = 5
        '
        'gcControlsKafer1
        '
        Me.gcControlsKafer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControlsKafer1.Controls.Add(Me.ucrKaferBemerkung)
        Me.gcControlsKafer1.Controls.Add(Me.uchKaferBehandlung)
        Me.gcControlsKafer1.Controls.Add(Me.uchKaferBefallsKat)
        Me.gcControlsKafer1.Location = New System.Drawing.Point(5, 5)
        Me.gcControlsKafer1.Name = "gcControlsKafer1"
        Me.gcControlsKafer1.ShowCaption = False
        Me.gcControlsKafer1.Size = New System.Drawing.Size(809, 80)
        Me.gcControlsKafer1.TabIndex = 1
        Me.gcControlsKafer1.Text = "GroupControl1"
        '
        'ucrKaferBemerkung
        '
        Me.ucrKaferBemerkung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrKaferBemerkung.Location = New System.Drawing.Point(355, 5)
        Me.ucrKaferBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrKaferBemerkung.Name = "ucrKaferBemerkung"
        Me.ucrKaferBemerkung.Size = New System.Drawing.Size(444, 70)
        Me.ucrKaferBemerkung.TabIndex = 2
        Me.ucrKaferBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrKaferBemerkung.ValueMaxLenght = 500
        '
        'uchKaferBehandlung
        '
        Me.uchKaferBehandlung.Location = New System.Drawing.Point(10, 30)
        Me.uchKaferBehandlung.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKaferBehandlung.Name = "uchKaferBehandlung"
        Me.uchKaferBehandlung.Size = New System.Drawing.Size(340, 20)
        Me.uchKaferBehandlung.TabIndex = 1
        Me.uchKaferBehandlung.ValueCaption = "Behandlungsm.$"
        '
        'uchKaferBefallsKat
        '
        Me.uchKaferBefallsKat.Location = New System.Drawing.Point(10, 10)
        Me.uchKaferBefallsKat.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKaferBefallsKat.Name = "uchKaferBefallsKat"
        Me.uchKaferBefallsKat.Size = New System.Drawing.Size(340, 20)
        Me.uchKaferBefallsKat.TabIndex = 0
        Me.uchKaferBefallsKat.ValueCaption = "Befallskategorie$"
        '
        'ucGridFreiText
        '
        Me.ucGridFreiText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucGridFreiText.Location = New System.Drawing.Point(5, 90)
        Me.ucGridFreiText.Name = "ucGridFreiText"
        Me.ucGridFreiText.Size = New System.Drawing.Size(809, 150)
        Me.ucGridFreiText.TabIndex = 2
        '
        'gcControlsKafer2
        '
        Me.gcControlsKafer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControlsKafer2.Controls.Add(Me.lcIst)
        Me.gcControlsKafer2.Controls.Add(Me.lcSoll)
        Me.gcControlsKafer2.Controls.Add(Me.ucrKaferNotice)
        Me.gcControlsKafer2.Controls.Add(Me.ucnKaferAufwandIst)
        Me.gcControlsKafer2.Controls.Add(Me.ucnKaferAufwandSoll)
        Me.gcControlsKafer2.Controls.Add(Me.ucnKaferFlacheIst)
        Me.gcControlsKafer2.Controls.Add(Me.ucnKaferFlacheSoll)
        Me.gcControlsKafer2.Controls.Add(Me.ucnKaferMasseIst)
        Me.gcControlsKafer2.Controls.Add(Me.ucnKaferMasseSoll)
        Me.gcControlsKafer2.Location = New System.Drawing.Point(5, 245)
        Me.gcControlsKafer2.Name = "gcControlsKafer2"
        Me.gcControlsKafer2.ShowCaption = False
        Me.gcControlsKafer2.Size = New System.Drawing.Size(809, 90)
        Me.gcControlsKafer2.TabIndex = 3
        Me.gcControlsKafer2.Text = "GroupControl1"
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
        'ucrKaferNotice
        '
        Me.ucrKaferNotice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrKaferNotice.Location = New System.Drawing.Point(360, 5)
        Me.ucrKaferNotice.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrKaferNotice.Name = "ucrKaferNotice"
        Me.ucrKaferNotice.Size = New System.Drawing.Size(444, 80)
        Me.ucrKaferNotice.TabIndex = 6
        Me.ucrKaferNotice.ValueCaption = "Notice$"
        Me.ucrKaferNotice.ValueMaxLenght = 500
        '
        'ucnKaferAufwandIst
        '
        Me.ucnKaferAufwandIst.Location = New System.Drawing.Point(190, 65)
        Me.ucnKaferAufwandIst.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnKaferAufwandIst.Name = "ucnKaferAufwandIst"
        Me.ucnKaferAufwandIst.Size = New System.Drawing.Size(70, 20)
        Me.ucnKaferAufwandIst.TabIndex = 5
        Me.ucnKaferAufwandIst.TabStop = False
        Me.ucnKaferAufwandIst.ValueCaption = "Aufwand Ist$"
        Me.ucnKaferAufwandIst.ValueCaptionVisible = False
        Me.ucnKaferAufwandIst.ValueDecimal = 2
        Me.ucnKaferAufwandIst.ValueLock = True
        Me.ucnKaferAufwandIst.ValueLongVisible = False
        Me.ucnKaferAufwandIst.ValueSize = 9
        Me.ucnKaferAufwandIst.ValueWidth = 70
        '
        'ucnKaferAufwandSoll
        '
        Me.ucnKaferAufwandSoll.Location = New System.Drawing.Point(10, 65)
        Me.ucnKaferAufwandSoll.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnKaferAufwandSoll.Name = "ucnKaferAufwandSoll"
        Me.ucnKaferAufwandSoll.Size = New System.Drawing.Size(170, 20)
        Me.ucnKaferAufwandSoll.TabIndex = 4
        Me.ucnKaferAufwandSoll.ValueCaption = "Aufwand Soll$"
        Me.ucnKaferAufwandSoll.ValueDecimal = 2
        Me.ucnKaferAufwandSoll.ValueLongVisible = False
        Me.ucnKaferAufwandSoll.ValueSize = 9
        '
        'ucnKaferFlacheIst
        '
        Me.ucnKaferFlacheIst.Location = New System.Drawing.Point(190, 45)
        Me.ucnKaferFlacheIst.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnKaferFlacheIst.Name = "ucnKaferFlacheIst"
        Me.ucnKaferFlacheIst.Size = New System.Drawing.Size(70, 20)
        Me.ucnKaferFlacheIst.TabIndex = 3
        Me.ucnKaferFlacheIst.TabStop = False
        Me.ucnKaferFlacheIst.ValueCaption = "Fläche Ist$"
        Me.ucnKaferFlacheIst.ValueCaptionVisible = False
        Me.ucnKaferFlacheIst.ValueDecimal = 4
        Me.ucnKaferFlacheIst.ValueLock = True
        Me.ucnKaferFlacheIst.ValueLongVisible = False
        Me.ucnKaferFlacheIst.ValueSize = 8
        Me.ucnKaferFlacheIst.ValueWidth = 70
        '
        'ucnKaferFlacheSoll
        '
        Me.ucnKaferFlacheSoll.Location = New System.Drawing.Point(10, 45)
        Me.ucnKaferFlacheSoll.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnKaferFlacheSoll.Name = "ucnKaferFlacheSoll"
        Me.ucnKaferFlacheSoll.Size = New System.Drawing.Size(170, 20)
        Me.ucnKaferFlacheSoll.TabIndex = 2
        Me.ucnKaferFlacheSoll.ValueCaption = "Fläche Soll$"
        Me.ucnKaferFlacheSoll.ValueDecimal = 4
        Me.ucnKaferFlacheSoll.ValueLongVisible = False
        Me.ucnKaferFlacheSoll.ValueSize = 8
        '
        'ucnKaferMasseIst
        '
        Me.ucnKaferMasseIst.Location = New System.Drawing.Point(190, 25)
        Me.ucnKaferMasseIst.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnKaferMasseIst.Name = "ucnKaferMasseIst"
        Me.ucnKaferMasseIst.Size = New System.Drawing.Size(70, 20)
        Me.ucnKaferMasseIst.TabIndex = 1
        Me.ucnKaferMasseIst.TabStop = False
        Me.ucnKaferMasseIst.ValueCaption = "Masse Ist$"
        Me.ucnKaferMasseIst.ValueCaptionVisible = False
        Me.ucnKaferMasseIst.ValueDecimal = 2
        Me.ucnKaferMasseIst.ValueLock = True
        Me.ucnKaferMasseIst.ValueLongVisible = False
        Me.ucnKaferMasseIst.ValueSize = 9
        Me.ucnKaferMasseIst.ValueWidth = 70
        '
        'ucnKaferMasseSoll
        '
        Me.ucnKaferMasseSoll.Location = New System.Drawing.Point(10, 25)
        Me.ucnKaferMasseSoll.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnKaferMasseSoll.Name = "ucnKaferMasseSoll"
        Me.ucnKaferMasseSoll.Size = New System.Drawing.Size(170, 20)
        Me.ucnKaferMasseSoll.TabIndex = 0
        Me.ucnKaferMasseSoll.ValueCaption = "Masse Soll$"
        Me.ucnKaferMasseSoll.ValueDecimal = 2
        Me.ucnKaferMasseSoll.ValueLongVisible = False
        Me.ucnKaferMasseSoll.ValueSize = 9
        '
        'ucOBRINO_PlanKafer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xsc)
        Me.Name = "ucOBRINO_PlanKafer"
        Me.Size = New System.Drawing.Size(820, 750)
        Me.xsc.ResumeLayout(False)
        CType(Me.gcMainPlan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMainPlan.ResumeLayout(False)
        CType(Me.scGrid.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scGrid.Panel1.ResumeLayout(False)
        CType(Me.scGrid.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scGrid.Panel2.ResumeLayout(False)
        CType(Me.scGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scGrid.ResumeLayout(False)
        CType(Me.gcControlsKafer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControlsKafer1.ResumeLayout(False)
        CType(Me.gcControlsKafer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControlsKafer2.ResumeLayout(False)
        Me.gcControlsKafer2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ucGridFreiText As ucOBRINO_GridFreiText
    Friend WithEvents gcControlsKafer1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrKaferBemerkung As ObraBex.ucRTF
    Friend WithEvents uchKaferBehandlung As ObraBex.ucHelp
    Friend WithEvents uchKaferBefallsKat As ObraBex.ucHelp
    Friend WithEvents gcControlsKafer2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrKaferNotice As ObraBex.ucRTF
    Friend WithEvents ucnKaferAufwandIst As ObraBex.ucNumber
    Friend WithEvents ucnKaferAufwandSoll As ObraBex.ucNumber
    Friend WithEvents ucnKaferFlacheIst As ObraBex.ucNumber
    Friend WithEvents ucnKaferFlacheSoll As ObraBex.ucNumber
    Friend WithEvents ucnKaferMasseIst As ObraBex.ucNumber
    Friend WithEvents ucnKaferMasseSoll As ObraBex.ucNumber
    Friend WithEvents ucGridMaterial As ucOBRINO_GridMaterial
    Friend WithEvents lcIst As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcSoll As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucGridSortiment As ucOBRINO_GridSortiment
    Friend WithEvents ucGridHolzlisten As ObneZo.ucOBRINO_GridHolzlisten
    Friend WithEvents xsc As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents gcMainPlan As DevExpress.XtraEditors.GroupControl
    Friend WithEvents scGrid As DevExpress.XtraEditors.SplitContainerControl
End Class
