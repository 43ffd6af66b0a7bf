<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAufgabeNGGrid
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
    Me.gcMain = New DevExpress.XtraGrid.GridControl()
    Me.gvMain = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.colAction = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.colStatus = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.riStatus = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
    Me.svgStatus = New DevExpress.Utils.SvgImageCollection(Me.components)
    Me.colPriority = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.riPriority = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
    Me.svgPriority = New DevExpress.Utils.SvgImageCollection(Me.components)
    Me.colTitle = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.colUserAufgabe = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.colUser = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.colDatum = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.colDatumVon = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.colDatumBis = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.colModule = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.riModule = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
    Me.colMessageCount = New DevExpress.XtraGrid.Columns.GridColumn()
    CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gvMain, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.riStatus, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.svgStatus, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.riPriority, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.svgPriority, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.riModule, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'gcMain
    '
    Me.gcMain.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gcMain.Location = New System.Drawing.Point(0, 0)
    Me.gcMain.MainView = Me.gvMain
    Me.gcMain.Name = "gcMain"
    Me.gcMain.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riPriority, Me.riStatus, Me.riModule})
    Me.gcMain.Size = New System.Drawing.Size(800, 450)
    Me.gcMain.TabIndex = 0
    Me.gcMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMain})
    '
    'gvMain
    '
    Me.gvMain.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.gvMain.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAction, Me.colStatus, Me.colPriority, Me.colTitle, Me.colUserAufgabe, Me.colUser, Me.colDatum, Me.colDatumVon, Me.colDatumBis, Me.colModule, Me.colMessageCount})
    Me.gvMain.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFullFocus
    Me.gvMain.GridControl = Me.gcMain
    Me.gvMain.Name = "gvMain"
    Me.gvMain.OptionsBehavior.AllowPixelScrolling = DevExpress.Utils.DefaultBoolean.True
    Me.gvMain.OptionsBehavior.Editable = False
    Me.gvMain.OptionsBehavior.ReadOnly = True
    Me.gvMain.OptionsFind.AlwaysVisible = True
    Me.gvMain.OptionsView.GroupDrawMode = DevExpress.XtraGrid.Views.Grid.GroupDrawMode.Office
    Me.gvMain.OptionsView.ShowAutoFilterRow = True
    Me.gvMain.OptionsView.ShowGroupedColumns = True
    Me.gvMain.OptionsView.ShowGroupPanel = False
    Me.gvMain.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.False
    Me.gvMain.OptionsView.ShowIndicator = False
    Me.gvMain.OptionsView.ShowPreview = True
    Me.gvMain.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.False
    Me.gvMain.PreviewFieldName = "Description"
    '
    'colAction
    '
    Me.colAction.Caption = "Aktionen$"
    Me.colAction.FieldName = "colAction"
    Me.colAction.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
    Me.colAction.Name = "colAction"
    Me.colAction.OptionsColumn.AllowEdit = False
    Me.colAction.OptionsColumn.AllowFocus = False
    Me.colAction.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
    Me.colAction.OptionsColumn.AllowMove = False
    Me.colAction.OptionsColumn.AllowSize = False
    Me.colAction.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.colAction.OptionsColumn.FixedWidth = True
    Me.colAction.OptionsFilter.AllowFilter = False
    Me.colAction.UnboundDataType = GetType(String)
    Me.colAction.Visible = True
    Me.colAction.VisibleIndex = 0
    Me.colAction.Width = 64
    '
    'colStatus
    '
    Me.colStatus.Caption = "Status$"
    Me.colStatus.ColumnEdit = Me.riStatus
    Me.colStatus.FieldName = "StatusId"
    Me.colStatus.Name = "colStatus"
    Me.colStatus.OptionsColumn.AllowFocus = False
    Me.colStatus.Visible = True
    Me.colStatus.VisibleIndex = 1
    Me.colStatus.Width = 73
    '
    'riStatus
    '
    Me.riStatus.AutoHeight = False
    Me.riStatus.Name = "riStatus"
    Me.riStatus.SmallImages = Me.svgStatus
    '
    'colPriority
    '
    Me.colPriority.Caption = "Priorität$"
    Me.colPriority.ColumnEdit = Me.riPriority
    Me.colPriority.FieldName = "PriorityId"
    Me.colPriority.Name = "colPriority"
    Me.colPriority.OptionsColumn.AllowFocus = False
    Me.colPriority.Visible = True
    Me.colPriority.VisibleIndex = 2
    Me.colPriority.Width = 62
    '
    'riPriority
    '
    Me.riPriority.AutoHeight = False
    Me.riPriority.Name = "riPriority"
    Me.riPriority.SmallImages = Me.svgPriority
    '
    'colTitle
    '
    Me.colTitle.Caption = "Titel$"
    Me.colTitle.FieldName = "Title"
    Me.colTitle.Name = "colTitle"
    Me.colTitle.OptionsColumn.AllowFocus = False
    Me.colTitle.Visible = True
    Me.colTitle.VisibleIndex = 3
    Me.colTitle.Width = 177
    '
    'colUserAufgabe
    '
    Me.colUserAufgabe.Caption = "Zugeordnet$"
    Me.colUserAufgabe.FieldName = "UserAufgabeKurz"
    Me.colUserAufgabe.Name = "colUserAufgabe"
    Me.colUserAufgabe.OptionsColumn.AllowFocus = False
    Me.colUserAufgabe.Visible = True
    Me.colUserAufgabe.VisibleIndex = 4
    Me.colUserAufgabe.Width = 55
    '
    'colUser
    '
    Me.colUser.Caption = "Erstellt von$"
    Me.colUser.FieldName = "UserKurz"
    Me.colUser.Name = "colUser"
    Me.colUser.OptionsColumn.AllowFocus = False
    Me.colUser.Visible = True
    Me.colUser.VisibleIndex = 5
    Me.colUser.Width = 55
    '
    'colDatum
    '
    Me.colDatum.Caption = "Datum$"
    Me.colDatum.DisplayFormat.FormatString = "dd.MM.yyyy"
    Me.colDatum.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
    Me.colDatum.FieldName = "Datum"
    Me.colDatum.Name = "colDatum"
    Me.colDatum.OptionsColumn.AllowFocus = False
    Me.colDatum.Visible = True
    Me.colDatum.VisibleIndex = 6
    Me.colDatum.Width = 48
    '
    'colDatumVon
    '
    Me.colDatumVon.Caption = "Von$"
    Me.colDatumVon.DisplayFormat.FormatString = "dd.MM.yyyy"
    Me.colDatumVon.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
    Me.colDatumVon.FieldName = "DatumVon"
    Me.colDatumVon.Name = "colDatumVon"
    Me.colDatumVon.OptionsColumn.AllowFocus = False
    Me.colDatumVon.Visible = True
    Me.colDatumVon.VisibleIndex = 7
    Me.colDatumVon.Width = 48
    '
    'colDatumBis
    '
    Me.colDatumBis.Caption = "Bis$"
    Me.colDatumBis.DisplayFormat.FormatString = "dd.MM.yyyy"
    Me.colDatumBis.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
    Me.colDatumBis.FieldName = "DatumBis"
    Me.colDatumBis.Name = "colDatumBis"
    Me.colDatumBis.OptionsColumn.AllowFocus = False
    Me.colDatumBis.Visible = True
    Me.colDatumBis.VisibleIndex = 8
    Me.colDatumBis.Width = 48
    '
    'colModule
    '
    Me.colModule.Caption = "Datensatz$"
    Me.colModule.ColumnEdit = Me.riModule
    Me.colModule.FieldName = "ModuleCaption"
    Me.colModule.Name = "colModule"
    Me.colModule.OptionsColumn.AllowFocus = False
    Me.colModule.Visible = True
    Me.colModule.VisibleIndex = 9
    Me.colModule.Width = 100
    '
    'riModule
    '
    Me.riModule.AutoHeight = False
    Me.riModule.Name = "riModule"
    Me.riModule.SingleClick = True
    '
    'colMessageCount
    '
    Me.colMessageCount.Caption = "Nachrichten$"
    Me.colMessageCount.FieldName = "MessageCount"
    Me.colMessageCount.Name = "colMessageCount"
    Me.colMessageCount.OptionsColumn.AllowFocus = False
    Me.colMessageCount.Visible = True
    Me.colMessageCount.VisibleIndex = 10
    Me.colMessageCount.Width = 68
    '
    'ucAufgabeNGGrid
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.gcMain)
    Me.Name = "ucAufgabeNGGrid"
    Me.Size = New System.Drawing.Size(800, 450)
    CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvMain, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.riStatus, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.svgStatus, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.riPriority, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.svgPriority, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.riModule, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
  Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents colPriority As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents colStatus As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents colTitle As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents colUserAufgabe As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents colUser As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents colDatum As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents colDatumVon As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents colDatumBis As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents colModule As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents colMessageCount As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents riPriority As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
  Friend WithEvents riStatus As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
  Friend WithEvents colAction As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents svgPriority As DevExpress.Utils.SvgImageCollection
  Friend WithEvents svgStatus As DevExpress.Utils.SvgImageCollection
  Friend WithEvents riModule As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
End Class
