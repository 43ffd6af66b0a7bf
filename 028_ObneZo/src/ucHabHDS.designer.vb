Partial Class ucHabHDS
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Die Designerunterstützung ist erforderlich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lcHDS = New ObneZo.CustomLayoutControl()
        Me.ucCtrlFrei2 = New ObneZo.ucHabCtrlHabFrei()
        Me.ucCtrlFrei1 = New ObneZo.ucHabCtrlHabFreiRel()
        Me.ucCtrlHab4 = New ObneZo.ucHabCtrlHab4()
        Me.ucCtrlHab3 = New ObneZo.ucHabCtrlHab3()
        Me.ucCtrlHab2 = New ObneZo.ucHabCtrlHab2()
        Me.ucCtrlHab1 = New ObneZo.ucHabCtrlHab1()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.groupFlow = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.gr1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gr2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gr3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gr4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gr5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gr6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.lcHDS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcHDS.SuspendLayout()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.groupFlow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gr1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gr2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gr3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gr4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gr5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gr6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lcHDS
        '
        Me.lcHDS.AllowCustomization = False
        Me.lcHDS.Controls.Add(Me.ucCtrlFrei2)
        Me.lcHDS.Controls.Add(Me.ucCtrlFrei1)
        Me.lcHDS.Controls.Add(Me.ucCtrlHab4)
        Me.lcHDS.Controls.Add(Me.ucCtrlHab3)
        Me.lcHDS.Controls.Add(Me.ucCtrlHab2)
        Me.lcHDS.Controls.Add(Me.ucCtrlHab1)
        Me.lcHDS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcHDS.Location = New System.Drawing.Point(0, 0)
        Me.lcHDS.Name = "lcHDS"
        Me.lcHDS.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(723, 250, 650, 400))
        Me.lcHDS.Root = Me.Root
        Me.lcHDS.Size = New System.Drawing.Size(490, 515)
        Me.lcHDS.TabIndex = 0
        Me.lcHDS.Text = "CustomLayoutControl1"
        '
        'ucCtrlFrei2
        '
        Me.ucCtrlFrei2.Location = New System.Drawing.Point(14, 1855)
        Me.ucCtrlFrei2.MinimumSize = New System.Drawing.Size(370, 315)
        Me.ucCtrlFrei2.Name = "ucCtrlFrei2"
        Me.ucCtrlFrei2.Size = New System.Drawing.Size(370, 315)
        Me.ucCtrlFrei2.TabIndex = 7
        '
        'ucCtrlFrei1
        '
        Me.ucCtrlFrei1.Location = New System.Drawing.Point(14, 1491)
        Me.ucCtrlFrei1.MinimumSize = New System.Drawing.Size(370, 315)
        Me.ucCtrlFrei1.Name = "ucCtrlFrei1"
        Me.ucCtrlFrei1.Size = New System.Drawing.Size(370, 315)
        Me.ucCtrlFrei1.TabIndex = 6
        '
        'ucCtrlHab4
        '
        Me.ucCtrlHab4.Location = New System.Drawing.Point(14, 1127)
        Me.ucCtrlHab4.MinimumSize = New System.Drawing.Size(370, 315)
        Me.ucCtrlHab4.Name = "ucCtrlHab4"
        Me.ucCtrlHab4.Size = New System.Drawing.Size(370, 315)
        Me.ucCtrlHab4.TabIndex = 5
        '
        'ucCtrlHab3
        '
        Me.ucCtrlHab3.Location = New System.Drawing.Point(14, 763)
        Me.ucCtrlHab3.MinimumSize = New System.Drawing.Size(370, 315)
        Me.ucCtrlHab3.Name = "ucCtrlHab3"
        Me.ucCtrlHab3.Size = New System.Drawing.Size(370, 315)
        Me.ucCtrlHab3.TabIndex = 4
        '
        'ucCtrlHab2
        '
        Me.ucCtrlHab2.Location = New System.Drawing.Point(14, 399)
        Me.ucCtrlHab2.MinimumSize = New System.Drawing.Size(370, 315)
        Me.ucCtrlHab2.Name = "ucCtrlHab2"
        Me.ucCtrlHab2.Size = New System.Drawing.Size(370, 315)
        Me.ucCtrlHab2.TabIndex = 3
        '
        'ucCtrlHab1
        '
        Me.ucCtrlHab1.Location = New System.Drawing.Point(14, 35)
        Me.ucCtrlHab1.MinimumSize = New System.Drawing.Size(370, 315)
        Me.ucCtrlHab1.Name = "ucCtrlHab1"
        Me.ucCtrlHab1.Size = New System.Drawing.Size(370, 315)
        Me.ucCtrlHab1.TabIndex = 0
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem2, Me.EmptySpaceItem1, Me.groupFlow})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(473, 2194)
        Me.Root.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(422, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(51, 2194)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 2184)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(422, 10)
        '
        'groupFlow
        '
        Me.groupFlow.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.groupFlow.GroupBordersVisible = False
        Me.groupFlow.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.gr1, Me.gr2, Me.gr3, Me.gr4, Me.gr5, Me.gr6})
        Me.groupFlow.LayoutMode = DevExpress.XtraLayout.Utils.LayoutMode.Flow
        Me.groupFlow.Location = New System.Drawing.Point(0, 0)
        Me.groupFlow.Name = "groupFlow"
        Me.groupFlow.Size = New System.Drawing.Size(422, 2184)
        Me.groupFlow.TextVisible = False
        '
        'gr1
        '
        Me.gr1.GroupStyle = CType(2, DevExpress.Utils.GroupStyle)
        Me.gr1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.gr1.Location = New System.Drawing.Point(0, 0)
        Me.gr1.Name = "gr1"
        Me.gr1.Size = New System.Drawing.Size(398, 364)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ucCtrlHab1
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(374, 319)
        Me.LayoutControlItem1.TextVisible = False
        '
        'gr2
        '
        Me.gr2.GroupStyle = CType(2, DevExpress.Utils.GroupStyle)
        Me.gr2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        Me.gr2.Location = New System.Drawing.Point(0, 364)
        Me.gr2.Name = "gr2"
        Me.gr2.Size = New System.Drawing.Size(398, 364)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ucCtrlHab2
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(374, 319)
        Me.LayoutControlItem2.TextVisible = False
        '
        'gr3
        '
        Me.gr3.GroupStyle = CType(2, DevExpress.Utils.GroupStyle)
        Me.gr3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3})
        Me.gr3.Location = New System.Drawing.Point(0, 728)
        Me.gr3.Name = "gr3"
        Me.gr3.Size = New System.Drawing.Size(398, 364)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ucCtrlHab3
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(374, 319)
        Me.LayoutControlItem3.TextVisible = False
        '
        'gr4
        '
        Me.gr4.GroupStyle = CType(2, DevExpress.Utils.GroupStyle)
        Me.gr4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4})
        Me.gr4.Location = New System.Drawing.Point(0, 1092)
        Me.gr4.Name = "gr4"
        Me.gr4.Size = New System.Drawing.Size(398, 364)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ucCtrlHab4
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(374, 319)
        Me.LayoutControlItem4.TextVisible = False
        '
        'gr5
        '
        Me.gr5.GroupStyle = CType(2, DevExpress.Utils.GroupStyle)
        Me.gr5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5})
        Me.gr5.Location = New System.Drawing.Point(0, 1456)
        Me.gr5.Name = "gr5"
        Me.gr5.Size = New System.Drawing.Size(398, 364)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ucCtrlFrei1
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(374, 319)
        Me.LayoutControlItem5.TextVisible = False
        '
        'gr6
        '
        Me.gr6.GroupStyle = CType(2, DevExpress.Utils.GroupStyle)
        Me.gr6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6})
        Me.gr6.Location = New System.Drawing.Point(0, 1820)
        Me.gr6.Name = "gr6"
        Me.gr6.Size = New System.Drawing.Size(398, 364)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ucCtrlFrei2
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(374, 319)
        Me.LayoutControlItem6.TextVisible = False
        '
        'ucHabHDS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lcHDS)
        Me.Name = "ucHabHDS"
        Me.Size = New System.Drawing.Size(490, 515)
        CType(Me.lcHDS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcHDS.ResumeLayout(False)
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.groupFlow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gr1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gr3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gr4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gr5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gr6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lcHDS As CustomLayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ucCtrlHab1 As ucHabCtrlHab1
    Friend WithEvents ucCtrlHab3 As ucHabCtrlHab3
    Friend WithEvents ucCtrlHab2 As ucHabCtrlHab2
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ucCtrlHab4 As ucHabCtrlHab4
    Friend WithEvents gr1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gr2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gr3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucCtrlFrei1 As ucHabCtrlHabFreiRel
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucCtrlFrei2 As ucHabCtrlHabFrei
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gr4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents gr5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents gr6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents groupFlow As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents uchHabart As ObraBex.WfpHelpEdit
End Class
