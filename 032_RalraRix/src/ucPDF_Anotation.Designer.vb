<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPDF_Anotation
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

        Me.components = New System.ComponentModel.Container()
        Me.annotationsSplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.panelAnnotationsHeader = New DevExpress.XtraEditors.PanelControl()
        Me.labelAnnotationList = New DevExpress.XtraEditors.LabelControl()
        Me.treeList = New DevExpress.XtraTreeList.TreeList()
        Me.titleColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.propertyGridControl = New DevExpress.XtraVerticalGrid.PropertyGridControl()
        Me.barManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.deleteAnnotationItem = New DevExpress.XtraBars.BarButtonItem()
        Me.barAndDockingController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        CType(Me.annotationsSplitContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.annotationsSplitContainerControl.SuspendLayout()
        CType(Me.panelAnnotationsHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAnnotationsHeader.SuspendLayout()
        CType(Me.treeList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.propertyGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barAndDockingController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'annotationsSplitContainerControl
        '
        Me.annotationsSplitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.annotationsSplitContainerControl.Horizontal = False
        Me.annotationsSplitContainerControl.Location = New System.Drawing.Point(0, 0)
        Me.annotationsSplitContainerControl.Margin = New System.Windows.Forms.Padding(2)
        Me.annotationsSplitContainerControl.Name = "annotationsSplitContainerControl"
        '
        'annotationsSplitContainerControl.Panel1
        '
        Me.annotationsSplitContainerControl.Panel1.Controls.Add(Me.panelAnnotationsHeader)
        Me.annotationsSplitContainerControl.Panel1.Controls.Add(Me.treeList)
        Me.annotationsSplitContainerControl.Panel1.Text = "Panel1"
        '
        'annotationsSplitContainerControl.Panel2
        '
        Me.annotationsSplitContainerControl.Panel2.Controls.Add(Me.propertyGridControl)
        Me.annotationsSplitContainerControl.Panel2.Text = "Panel2"
        Me.annotationsSplitContainerControl.Size = New System.Drawing.Size(350, 509)
        Me.annotationsSplitContainerControl.SplitterPosition = 277
        Me.annotationsSplitContainerControl.TabIndex = 1
        Me.annotationsSplitContainerControl.Text = "splitContainerControl1"
        '
        'panelAnnotationsHeader
        '
        Me.panelAnnotationsHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAnnotationsHeader.Controls.Add(Me.labelAnnotationList)
        Me.panelAnnotationsHeader.Location = New System.Drawing.Point(0, -1)
        Me.panelAnnotationsHeader.Margin = New System.Windows.Forms.Padding(2)
        Me.panelAnnotationsHeader.Name = "panelAnnotationsHeader"
        Me.panelAnnotationsHeader.Size = New System.Drawing.Size(350, 15)
        Me.panelAnnotationsHeader.TabIndex = 9
        '
        'labelAnnotationList
        '
        Me.labelAnnotationList.Location = New System.Drawing.Point(5, 1)
        Me.labelAnnotationList.Margin = New System.Windows.Forms.Padding(2)
        Me.labelAnnotationList.Name = "labelAnnotationList"
        Me.labelAnnotationList.Size = New System.Drawing.Size(124, 13)
        Me.labelAnnotationList.TabIndex = 0
        Me.labelAnnotationList.Text = "Text markup annotations:"
        '
        'treeList
        '
        Me.treeList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treeList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.treeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.titleColumn})
        Me.treeList.Cursor = System.Windows.Forms.Cursors.Default
        Me.treeList.FixedLineWidth = 1
        Me.treeList.KeyFieldName = "Id"
        Me.treeList.Location = New System.Drawing.Point(0, 15)
        Me.treeList.Margin = New System.Windows.Forms.Padding(2)
        Me.treeList.MinWidth = 16
        Me.treeList.Name = "treeList"
        Me.treeList.OptionsBehavior.Editable = False
        Me.treeList.OptionsClipboard.AllowCopy = DevExpress.Utils.DefaultBoolean.[False]
        Me.treeList.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.treeList.OptionsSelection.KeepSelectedOnClick = False
        Me.treeList.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.None
        Me.treeList.OptionsView.ShowColumns = False
        Me.treeList.OptionsView.ShowHorzLines = False
        Me.treeList.OptionsView.ShowIndicator = False
        Me.treeList.OptionsView.ShowVertLines = False
        Me.treeList.ParentFieldName = "PageNumber"
        Me.treeList.Size = New System.Drawing.Size(346, 263)
        Me.treeList.TabIndex = 0
        Me.treeList.TreeLevelWidth = 12
        '
        'titleColumn
        '
        Me.titleColumn.Caption = "titleColumn"
        Me.titleColumn.FieldName = "Title"
        Me.titleColumn.MinWidth = 16
        Me.titleColumn.Name = "titleColumn"
        Me.titleColumn.Visible = True
        Me.titleColumn.VisibleIndex = 0
        Me.titleColumn.Width = 50
        '
        'propertyGridControl
        '
        Me.propertyGridControl.BandsInterval = 1
        Me.propertyGridControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.propertyGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.propertyGridControl.Location = New System.Drawing.Point(0, 0)
        Me.propertyGridControl.Margin = New System.Windows.Forms.Padding(2)
        Me.propertyGridControl.Name = "propertyGridControl"
        Me.propertyGridControl.OptionsView.FixedLineWidth = 1
        Me.propertyGridControl.Size = New System.Drawing.Size(350, 222)
        Me.propertyGridControl.TabIndex = 0
        '
        'barManager
        '
        Me.barManager.DockControls.Add(Me.barDockControlTop)
        Me.barManager.DockControls.Add(Me.barDockControlBottom)
        Me.barManager.DockControls.Add(Me.barDockControlLeft)
        Me.barManager.DockControls.Add(Me.barDockControlRight)
        Me.barManager.Form = Me
        Me.barManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.deleteAnnotationItem})
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.barManager
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(350, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 509)
        Me.barDockControlBottom.Manager = Me.barManager
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(350, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.barManager
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 509)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(350, 0)
        Me.barDockControlRight.Manager = Me.barManager
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 509)
        '
        'deleteAnnotationItem
        '
        Me.deleteAnnotationItem.Caption = "Delete current annotation"
        Me.deleteAnnotationItem.Id = 0
        Me.deleteAnnotationItem.Name = "deleteAnnotationItem"
        '
        'ucPDF_Anotation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.annotationsSplitContainerControl)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ucPDF_Anotation"
        Me.Size = New System.Drawing.Size(350, 509)
        CType(Me.annotationsSplitContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.annotationsSplitContainerControl.ResumeLayout(False)
        CType(Me.panelAnnotationsHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAnnotationsHeader.ResumeLayout(False)
        Me.panelAnnotationsHeader.PerformLayout()
        CType(Me.treeList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.propertyGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barAndDockingController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents annotationsSplitContainerControl As DevExpress.XtraEditors.SplitContainerControl
    Private WithEvents panelAnnotationsHeader As DevExpress.XtraEditors.PanelControl
    Private WithEvents labelAnnotationList As DevExpress.XtraEditors.LabelControl
    Private WithEvents treeList As DevExpress.XtraTreeList.TreeList
    Private WithEvents titleColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private WithEvents barManager As DevExpress.XtraBars.BarManager
    Private WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Private WithEvents deleteAnnotationItem As DevExpress.XtraBars.BarButtonItem
    Private WithEvents barAndDockingController As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents propertyGridControl As DevExpress.XtraVerticalGrid.PropertyGridControl

End Class
