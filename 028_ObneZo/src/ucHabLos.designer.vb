<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHabLos
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        lcHDS = New CustomLayoutControl()
        ucCtrlLos3 = New ucHabCtrlLos3()
        ucCtrlLosFrei1 = New ucHabCtrlLosFrei()
        ucCtrlLosFreiRel = New ucHabCtrlLosFreiRel()
        ucCtrlLos2 = New ucHabCtrlLos2()
        ucCtrlLos1 = New ucHabCtrlLos1()
        Root = New DevExpress.XtraLayout.LayoutControlGroup()
        EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        groupFlow = New DevExpress.XtraLayout.LayoutControlGroup()
        gr1 = New DevExpress.XtraLayout.LayoutControlGroup()
        LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        gr2 = New DevExpress.XtraLayout.LayoutControlGroup()
        LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        gr3 = New DevExpress.XtraLayout.LayoutControlGroup()
        LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        gr4 = New DevExpress.XtraLayout.LayoutControlGroup()
        LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        gr5 = New DevExpress.XtraLayout.LayoutControlGroup()
        LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(lcHDS, ComponentModel.ISupportInitialize).BeginInit()
        lcHDS.SuspendLayout()
        CType(Root, ComponentModel.ISupportInitialize).BeginInit()
        CType(EmptySpaceItem2, ComponentModel.ISupportInitialize).BeginInit()
        CType(EmptySpaceItem1, ComponentModel.ISupportInitialize).BeginInit()
        CType(groupFlow, ComponentModel.ISupportInitialize).BeginInit()
        CType(gr1, ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem1, ComponentModel.ISupportInitialize).BeginInit()
        CType(gr2, ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem2, ComponentModel.ISupportInitialize).BeginInit()
        CType(gr3, ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem3, ComponentModel.ISupportInitialize).BeginInit()
        CType(gr4, ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem4, ComponentModel.ISupportInitialize).BeginInit()
        CType(gr5, ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem5, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' lcHDS
        ' 
        lcHDS.AllowCustomization = False
        lcHDS.Controls.Add(ucCtrlLos3)
        lcHDS.Controls.Add(ucCtrlLosFrei1)
        lcHDS.Controls.Add(ucCtrlLosFreiRel)
        lcHDS.Controls.Add(ucCtrlLos2)
        lcHDS.Controls.Add(ucCtrlLos1)
        lcHDS.Dock = DockStyle.Fill
        lcHDS.Location = New Point(0, 0)
        lcHDS.Name = "lcHDS"
        lcHDS.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New Rectangle(723, 250, 650, 400)
        lcHDS.Root = Root
        lcHDS.Size = New Size(440, 415)
        lcHDS.TabIndex = 1
        lcHDS.Text = "CustomLayoutControl1"
        ' 
        ' ucCtrlLos3
        ' 
        ucCtrlLos3.Location = New Point(14, 1491)
        ucCtrlLos3.MinimumSize = New Size(370, 315)
        ucCtrlLos3.Name = "ucCtrlLos3"
        ucCtrlLos3.Size = New Size(370, 315)
        ucCtrlLos3.TabIndex = 6
        ' 
        ' ucCtrlLosFrei1
        ' 
        ucCtrlLosFrei1.Location = New Point(14, 1127)
        ucCtrlLosFrei1.MinimumSize = New Size(370, 315)
        ucCtrlLosFrei1.Name = "ucCtrlLosFrei1"
        ucCtrlLosFrei1.Size = New Size(370, 315)
        ucCtrlLosFrei1.TabIndex = 5
        ' 
        ' ucCtrlLosFreiRel
        ' 
        ucCtrlLosFreiRel.Location = New Point(14, 763)
        ucCtrlLosFreiRel.MinimumSize = New Size(370, 315)
        ucCtrlLosFreiRel.Name = "ucCtrlLosFreiRel"
        ucCtrlLosFreiRel.Size = New Size(370, 315)
        ucCtrlLosFreiRel.TabIndex = 4
        ' 
        ' ucCtrlLos2
        ' 
        ucCtrlLos2.Location = New Point(14, 399)
        ucCtrlLos2.MinimumSize = New Size(370, 315)
        ucCtrlLos2.Name = "ucCtrlLos2"
        ucCtrlLos2.Size = New Size(370, 315)
        ucCtrlLos2.TabIndex = 3
        ' 
        ' ucCtrlLos1
        ' 
        ucCtrlLos1.Location = New Point(14, 35)
        ucCtrlLos1.MinimumSize = New Size(370, 315)
        ucCtrlLos1.Name = "ucCtrlLos1"
        ucCtrlLos1.Size = New Size(370, 315)
        ucCtrlLos1.TabIndex = 0
        ' 
        ' Root
        ' 
        Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Root.GroupBordersVisible = False
        Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {EmptySpaceItem2, EmptySpaceItem1, groupFlow})
        Root.Name = "Root"
        Root.Size = New Size(423, 1830)
        Root.TextVisible = False
        ' 
        ' EmptySpaceItem2
        ' 
        EmptySpaceItem2.Location = New Point(398, 0)
        EmptySpaceItem2.Name = "EmptySpaceItem2"
        EmptySpaceItem2.Size = New Size(25, 1830)
        ' 
        ' EmptySpaceItem1
        ' 
        EmptySpaceItem1.Location = New Point(0, 1820)
        EmptySpaceItem1.Name = "EmptySpaceItem1"
        EmptySpaceItem1.Size = New Size(398, 10)
        ' 
        ' groupFlow
        ' 
        groupFlow.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        groupFlow.GroupBordersVisible = False
        groupFlow.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {gr1, gr2, gr3, gr4, gr5})
        groupFlow.LayoutMode = DevExpress.XtraLayout.Utils.LayoutMode.Flow
        groupFlow.Location = New Point(0, 0)
        groupFlow.Name = "groupFlow"
        groupFlow.Size = New Size(398, 1820)
        groupFlow.TextVisible = False
        ' 
        ' gr1
        ' 
        gr1.GroupStyle = DevExpress.Utils.GroupStyle.Light
        gr1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {LayoutControlItem1})
        gr1.Location = New Point(0, 0)
        gr1.Name = "gr1"
        gr1.Size = New Size(398, 364)
        ' 
        ' LayoutControlItem1
        ' 
        LayoutControlItem1.Control = ucCtrlLos1
        LayoutControlItem1.Location = New Point(0, 0)
        LayoutControlItem1.Name = "LayoutControlItem1"
        LayoutControlItem1.Size = New Size(374, 319)
        LayoutControlItem1.TextVisible = False
        ' 
        ' gr2
        ' 
        gr2.GroupStyle = DevExpress.Utils.GroupStyle.Light
        gr2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {LayoutControlItem2})
        gr2.Location = New Point(0, 364)
        gr2.Name = "gr2"
        gr2.Size = New Size(398, 364)
        ' 
        ' LayoutControlItem2
        ' 
        LayoutControlItem2.Control = ucCtrlLos2
        LayoutControlItem2.Location = New Point(0, 0)
        LayoutControlItem2.Name = "LayoutControlItem2"
        LayoutControlItem2.Size = New Size(374, 319)
        LayoutControlItem2.TextVisible = False
        ' 
        ' gr3
        ' 
        gr3.GroupStyle = DevExpress.Utils.GroupStyle.Light
        gr3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {LayoutControlItem3})
        gr3.Location = New Point(0, 728)
        gr3.Name = "gr3"
        gr3.Size = New Size(398, 364)
        ' 
        ' LayoutControlItem3
        ' 
        LayoutControlItem3.Control = ucCtrlLosFreiRel
        LayoutControlItem3.Location = New Point(0, 0)
        LayoutControlItem3.Name = "LayoutControlItem3"
        LayoutControlItem3.Size = New Size(374, 319)
        LayoutControlItem3.TextVisible = False
        ' 
        ' gr4
        ' 
        gr4.GroupStyle = DevExpress.Utils.GroupStyle.Light
        gr4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {LayoutControlItem4})
        gr4.Location = New Point(0, 1092)
        gr4.Name = "gr4"
        gr4.Size = New Size(398, 364)
        ' 
        ' LayoutControlItem4
        ' 
        LayoutControlItem4.Control = ucCtrlLosFrei1
        LayoutControlItem4.Location = New Point(0, 0)
        LayoutControlItem4.Name = "LayoutControlItem4"
        LayoutControlItem4.Size = New Size(374, 319)
        LayoutControlItem4.TextVisible = False
        ' 
        ' gr5
        ' 
        gr5.GroupStyle = DevExpress.Utils.GroupStyle.Light
        gr5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {LayoutControlItem5})
        gr5.Location = New Point(0, 1456)
        gr5.Name = "gr5"
        gr5.Size = New Size(398, 364)
        ' 
        ' LayoutControlItem5
        ' 
        LayoutControlItem5.Control = ucCtrlLos3
        LayoutControlItem5.Location = New Point(0, 0)
        LayoutControlItem5.Name = "LayoutControlItem5"
        LayoutControlItem5.Size = New Size(374, 319)
        LayoutControlItem5.TextVisible = False
        ' 
        ' ucHabLos
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(lcHDS)
        Name = "ucHabLos"
        Size = New Size(440, 415)
        CType(lcHDS, ComponentModel.ISupportInitialize).EndInit()
        lcHDS.ResumeLayout(False)
        CType(Root, ComponentModel.ISupportInitialize).EndInit()
        CType(EmptySpaceItem2, ComponentModel.ISupportInitialize).EndInit()
        CType(EmptySpaceItem1, ComponentModel.ISupportInitialize).EndInit()
        CType(groupFlow, ComponentModel.ISupportInitialize).EndInit()
        CType(gr1, ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem1, ComponentModel.ISupportInitialize).EndInit()
        CType(gr2, ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem2, ComponentModel.ISupportInitialize).EndInit()
        CType(gr3, ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem3, ComponentModel.ISupportInitialize).EndInit()
        CType(gr4, ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem4, ComponentModel.ISupportInitialize).EndInit()
        CType(gr5, ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem5, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents lcHDS As CustomLayoutControl
    Friend WithEvents ucCtrlLos3 As ucHabCtrlLos3
    Friend WithEvents ucCtrlLosFrei1 As ucHabCtrlLosFrei
    Friend WithEvents ucCtrlLosFreiRel As ucHabCtrlLosFreiRel
    Friend WithEvents ucCtrlLos2 As ucHabCtrlLos2
    Friend WithEvents ucCtrlLos1 As ucHabCtrlLos1
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents groupFlow As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents gr1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gr2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gr3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gr4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gr5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem

End Class
