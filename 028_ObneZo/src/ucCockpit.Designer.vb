<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCockpit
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
        Me.dcCockpit = New DevExpress.XtraBars.Docking2010.DocumentManager(Me.components)
        Me.wwCockpit = New DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView(Me.components)
        Me.ColumnDefinition1 = New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition()
        Me.ColumnDefinition2 = New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition()
        Me.ColumnDefinition3 = New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition()
        Me.ColumnDefinition4 = New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition()
        Me.RowDefinition1 = New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition()
        Me.RowDefinition2 = New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition()
        Me.RowDefinition3 = New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition()
        Me.RowDefinition4 = New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition()
        CType(Me.dcCockpit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wwCockpit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnDefinition1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnDefinition2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnDefinition3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnDefinition4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowDefinition1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowDefinition2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowDefinition3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowDefinition4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dcCockpit
        '
        Me.dcCockpit.ContainerControl = Me
        Me.dcCockpit.ShowThumbnailsInTaskBar = DevExpress.Utils.DefaultBoolean.[False]
        Me.dcCockpit.View = Me.wwCockpit
        Me.dcCockpit.ViewCollection.AddRange(New DevExpress.XtraBars.Docking2010.Views.BaseView() {Me.wwCockpit})
        '
        'wwCockpit
        '
        Me.wwCockpit.Columns.AddRange(New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition() {Me.ColumnDefinition1, Me.ColumnDefinition2, Me.ColumnDefinition3, Me.ColumnDefinition4})
        Me.wwCockpit.FreeLayoutProperties.ItemDragStyle = DevExpress.XtraBars.Docking2010.Views.Widget.ItemDragStyle.Outline
        Me.wwCockpit.LayoutMode = DevExpress.XtraBars.Docking2010.Views.Widget.LayoutMode.FreeLayout
        Me.wwCockpit.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.wwCockpit.Rows.AddRange(New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition() {Me.RowDefinition1, Me.RowDefinition2, Me.RowDefinition3, Me.RowDefinition4})
        '
        'ucCockpit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "ucCockpit"
        Me.Size = New System.Drawing.Size(718, 519)
        CType(Me.dcCockpit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wwCockpit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnDefinition1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnDefinition2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnDefinition3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnDefinition4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowDefinition1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowDefinition2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowDefinition3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowDefinition4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dcCockpit As DevExpress.XtraBars.Docking2010.DocumentManager
    Friend WithEvents wwCockpit As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView
    Friend WithEvents ColumnDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition3 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition4 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents RowDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition3 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition4 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition

End Class
