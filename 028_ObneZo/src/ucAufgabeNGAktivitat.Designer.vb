<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAufgabeNGAktivitat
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
        gcMain = New DevExpress.XtraGrid.GridControl()
        gvMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        colDatum = New DevExpress.XtraGrid.Columns.GridColumn()
        colUser = New DevExpress.XtraGrid.Columns.GridColumn()
        colAction = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(gcMain, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvMain, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' gcMain
        ' 
        gcMain.Dock = DockStyle.Fill
        gcMain.Location = New Point(0, 0)
        gcMain.MainView = gvMain
        gcMain.Name = "gcMain"
        gcMain.Size = New Size(500, 400)
        gcMain.TabIndex = 0
        gcMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvMain})
        ' 
        ' gvMain
        ' 
        gvMain.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        gvMain.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {colDatum, colUser, colAction})
        gvMain.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFullFocus
        gvMain.GridControl = gcMain
        gvMain.Name = "gvMain"
        gvMain.OptionsBehavior.AllowPixelScrolling = DevExpress.Utils.DefaultBoolean.True
        gvMain.OptionsBehavior.Editable = False
        gvMain.OptionsBehavior.ReadOnly = True
        gvMain.OptionsCustomization.AllowGroup = False
        gvMain.OptionsView.ShowGroupPanel = False
        gvMain.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.False
        gvMain.OptionsView.ShowIndicator = False
        gvMain.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.False
        ' 
        ' colDatum
        ' 
        colDatum.Caption = "Datum$"
        colDatum.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        colDatum.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        colDatum.FieldName = "Datum"
        colDatum.Name = "colDatum"
        colDatum.OptionsColumn.AllowFocus = False
        colDatum.OptionsColumn.FixedWidth = True
        colDatum.Visible = True
        colDatum.VisibleIndex = 0
        colDatum.Width = 110
        ' 
        ' colUser
        ' 
        colUser.Caption = "Benutzer$"
        colUser.FieldName = "UserKurz"
        colUser.Name = "colUser"
        colUser.OptionsColumn.AllowFocus = False
        colUser.OptionsColumn.FixedWidth = True
        colUser.Visible = True
        colUser.VisibleIndex = 1
        colUser.Width = 80
        ' 
        ' colAction
        ' 
        colAction.Caption = "Aktion$"
        colAction.FieldName = "Action"
        colAction.Name = "colAction"
        colAction.OptionsColumn.AllowFocus = False
        colAction.Visible = True
        colAction.VisibleIndex = 2
        colAction.Width = 310
        ' 
        ' ucAufgabeNGAktivitat
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(gcMain)
        Name = "ucAufgabeNGAktivitat"
        Size = New Size(500, 400)
        CType(gcMain, ComponentModel.ISupportInitialize).EndInit()
        CType(gvMain, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colDatum As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colUser As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAction As DevExpress.XtraGrid.Columns.GridColumn

End Class
