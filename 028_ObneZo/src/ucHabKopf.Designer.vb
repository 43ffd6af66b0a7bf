<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHabKopf
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Form überschreibt den Löschvorgang der Komponenten, um die Komponentenliste zu bereinigen.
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
        Me.lcHDS = New CustomLayoutControl()
        Me.ucCtrlKopf3 = New ObneZo.ucHabCtrlKopf3()
        Me.ucCtrlKopfFrei1 = New ObneZo.ucHabCtrlKopfFrei()
        Me.ucCtrlKopfFreiRel = New ObneZo.ucHabCtrlKopfFreiRel()
        Me.ucCtrlKopf2 = New ObneZo.ucHabCtrlKopf2()
        Me.ucCtrlKopf1 = New ObneZo.ucHabCtrlKopf1()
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
        Me.SuspendLayout()
        '
        'lcHDS
        '
        Me.lcHDS.AllowCustomization = False
        Me.lcHDS.Controls.Add(Me.ucCtrlKopf3)
        Me.lcHDS.Controls.Add(Me.ucCtrlKopfFrei1)
        Me.lcHDS.Controls.Add(Me.ucCtrlKopfFreiRel)
        Me.lcHDS.Controls.Add(Me.ucCtrlKopf2)
        Me.lcHDS.Controls.Add(Me.ucCtrlKopf1)
        Me.lcHDS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcHDS.Location = New System.Drawing.Point(0, 0)
        Me.lcHDS.Name = "lcHDS"
        Me.lcHDS.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(723, 250, 650, 400)
        Me.lcHDS.Root = Me.Root
        Me.lcHDS.Size = New System.Drawing.Size(432, 480)
        Me.lcHDS.TabIndex = 2
        Me.lcHDS.Text = "CustomLayoutControl1"
        '
        'ucCtrlKopf3
        '
        Me.ucCtrlKopf3.Location = New System.Drawing.Point(14, 1491)
        Me.ucCtrlKopf3.MinimumSize = New System.Drawing.Size(370, 315)
        Me.ucCtrlKopf3.Name = "ucCtrlKopf3"
        Me.ucCtrlKopf3.Size = New System.Drawing.Size(370, 315)
        Me.ucCtrlKopf3.TabIndex = 6
        '
        'ucCtrlKopfFrei1
        '
        Me.ucCtrlKopfFrei1.Location = New System.Drawing.Point(14, 1127)
        Me.ucCtrlKopfFrei1.MinimumSize = New System.Drawing.Size(370, 315)
        Me.ucCtrlKopfFrei1.Name = "ucCtrlKopfFrei1"
        Me.ucCtrlKopfFrei1.Size = New System.Drawing.Size(370, 315)
        Me.ucCtrlKopfFrei1.TabIndex = 5
        '
        'ucCtrlKopfFreiRel
        '
        Me.ucCtrlKopfFreiRel.Location = New System.Drawing.Point(14, 763)
        Me.ucCtrlKopfFreiRel.MinimumSize = New System.Drawing.Size(370, 315)
        Me.ucCtrlKopfFreiRel.Name = "ucCtrlKopfFreiRel"
        Me.ucCtrlKopfFreiRel.Size = New System.Drawing.Size(370, 315)
        Me.ucCtrlKopfFreiRel.TabIndex = 4
        '
        'ucCtrlKopf2
        '
        Me.ucCtrlKopf2.Location = New System.Drawing.Point(14, 399)
        Me.ucCtrlKopf2.MinimumSize = New System.Drawing.Size(370, 315)
        Me.ucCtrlKopf2.Name = "ucCtrlKopf2"
        Me.ucCtrlKopf2.Size = New System.Drawing.Size(370, 315)
        Me.ucCtrlKopf2.TabIndex = 3
        '
        'ucCtrlKopf1
        '
        Me.ucCtrlKopf1.Location = New System.Drawing.Point(14, 35)
        Me.ucCtrlKopf1.MinimumSize = New System.Drawing.Size(370, 315)
        Me.ucCtrlKopf1.Name = "ucCtrlKopf1"
        Me.ucCtrlKopf1.Size = New System.Drawing.Size(370, 315)
        Me.ucCtrlKopf1.TabIndex = 0
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem2, Me.EmptySpaceItem1, Me.groupFlow})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(415, 1830)
        Me.Root.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(398, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(17, 1830)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 1820)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(398, 10)
        '
        'groupFlow
        '
        Me.groupFlow.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.groupFlow.GroupBordersVisible = False
        Me.groupFlow.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.gr1, Me.gr2, Me.gr3, Me.gr4, Me.gr5})
        Me.groupFlow.LayoutMode = DevExpress.XtraLayout.Utils.LayoutMode.Flow
        Me.groupFlow.Location = New System.Drawing.Point(0, 0)
        Me.groupFlow.Name = "groupFlow"
        Me.groupFlow.Size = New System.Drawing.Size(398, 1820)
        Me.groupFlow.TextVisible = False
        '
        'gr1
        '
        Me.gr1.GroupStyle = DevExpress.Utils.GroupStyle.Light
        Me.gr1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.gr1.Location = New System.Drawing.Point(0, 0)
        Me.gr1.Name = "gr1"
        Me.gr1.Size = New System.Drawing.Size(398, 364)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ucCtrlKopf1
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(374, 319)
        Me.LayoutControlItem1.TextVisible = False
        '
        'gr2
        '
        Me.gr2.GroupStyle = DevExpress.Utils.GroupStyle.Light
        Me.gr2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        Me.gr2.Location = New System.Drawing.Point(0, 364)
        Me.gr2.Name = "gr2"
        Me.gr2.Size = New System.Drawing.Size(398, 364)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ucCtrlKopf2
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(374, 319)
        Me.LayoutControlItem2.TextVisible = False
        '
        'gr3
        '
        Me.gr3.GroupStyle = DevExpress.Utils.GroupStyle.Light
        Me.gr3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3})
        Me.gr3.Location = New System.Drawing.Point(0, 728)
        Me.gr3.Name = "gr3"
        Me.gr3.Size = New System.Drawing.Size(398, 364)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ucCtrlKopfFreiRel
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(374, 319)
        Me.LayoutControlItem3.TextVisible = False
        '
        'gr4
        '
        Me.gr4.GroupStyle = DevExpress.Utils.GroupStyle.Light
        Me.gr4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4})
        Me.gr4.Location = New System.Drawing.Point(0, 1092)
        Me.gr4.Name = "gr4"
        Me.gr4.Size = New System.Drawing.Size(398, 364)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ucCtrlKopfFrei1
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(374, 319)
        Me.LayoutControlItem4.TextVisible = False
        '
        'gr5
        '
        Me.gr5.GroupStyle = DevExpress.Utils.GroupStyle.Light
        Me.gr5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5})
        Me.gr5.Location = New System.Drawing.Point(0, 1456)
        Me.gr5.Name = "gr5"
        Me.gr5.Size = New System.Drawing.Size(398, 364)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ucCtrlKopf3
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(374, 319)
        Me.LayoutControlItem5.TextVisible = False
        '
        'ucHabKopf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.lcHDS)
        Me.Name = "ucHabKopf"
        Me.Size = New System.Drawing.Size(432, 480)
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
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lcHDS As CustomLayoutControl
    Friend WithEvents ucCtrlKopf3 As ObneZo.ucHabCtrlKopf3
    Friend WithEvents ucCtrlKopfFrei1 As ObneZo.ucHabCtrlKopfFrei
    Friend WithEvents ucCtrlKopfFreiRel As ObneZo.ucHabCtrlKopfFreiRel
    Friend WithEvents ucCtrlKopf2 As ObneZo.ucHabCtrlKopf2
    Friend WithEvents ucCtrlKopf1 As ObneZo.ucHabCtrlKopf1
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
