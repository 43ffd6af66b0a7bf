<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucOBRINO_AppConfig
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.tlData = New DevExpress.XtraTreeList.TreeList()
        Me.colID = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colDetail = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colOverview = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colField = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colDATATYPE = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colBEZEICHNUNG = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colDEFAULT_VALUE = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colREADONLY = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colMANDATORY = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colUSER_EDIT = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colIST_FILTER = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colSQL = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ucFieldDetail = New ObneZo.ucOBRINO_AppConfigFields()
        Me.ucFieldOverview = New ObneZo.ucOBRINO_AppConfigFields()
        Me.gcMassnahme = New DevExpress.XtraEditors.GroupControl()
        Me.lcObrinoFarbeHaupt = New DevExpress.XtraEditors.LabelControl()
        Me.cpeObrinoFarbeHaupt = New DevExpress.XtraEditors.ColorPickEdit()
        Me.uctObrinoName = New ObraBex.ucText()
        Me.uccObrinoAktiv = New ObraBex.ucCheckbox()
        CType(Me.tlData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcMassnahme, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMassnahme.SuspendLayout()
        CType(Me.cpeObrinoFarbeHaupt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlData
        '
        Me.tlData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlData.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.colID, Me.colDetail, Me.colOverview, Me.colField, Me.colDATATYPE, Me.colBEZEICHNUNG, Me.colDEFAULT_VALUE, Me.colREADONLY, Me.colMANDATORY, Me.colUSER_EDIT, Me.colIST_FILTER, Me.colSQL})
        Me.tlData.Cursor = System.Windows.Forms.Cursors.Default
        Me.tlData.Location = New System.Drawing.Point(5, 65)
        Me.tlData.Name = "tlData"
        Me.tlData.OptionsCustomization.AllowColumnMoving = False
        Me.tlData.OptionsCustomization.AllowQuickHideColumns = False
        Me.tlData.OptionsFind.AlwaysVisible = True
        Me.tlData.OptionsLayout.AddNewColumns = False
        Me.tlData.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tlData.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.tlData.OptionsView.AutoWidth = False
        Me.tlData.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.None
        Me.tlData.OptionsView.ShowFilterPanelMode = DevExpress.XtraTreeList.ShowFilterPanelMode.Never
        Me.tlData.OptionsView.ShowIndicator = False
        Me.tlData.OptionsView.ShowVertLines = False
        Me.tlData.ParentFieldName = "PARENTID"
        Me.tlData.Size = New System.Drawing.Size(220, 330)
        Me.tlData.TabIndex = 8
        '
        'colID
        '
        Me.colID.Caption = "ID$"
        Me.colID.FieldName = "ID"
        Me.colID.Name = "colID"
        '
        'colDetail
        '
        Me.colDetail.Caption = "Aktiv$"
        Me.colDetail.FieldName = "IS_DETAIL"
        Me.colDetail.Name = "colDetail"
        Me.colDetail.Visible = True
        Me.colDetail.VisibleIndex = 0
        '
        'colOverview
        '
        Me.colOverview.Caption = "In Übersicht$"
        Me.colOverview.FieldName = "IS_OVERVIEW"
        Me.colOverview.Name = "colOverview"
        Me.colOverview.Visible = True
        Me.colOverview.VisibleIndex = 1
        '
        'colField
        '
        Me.colField.Caption = "Field$"
        Me.colField.FieldName = "FELD_NAME"
        Me.colField.Name = "colField"
        Me.colField.Visible = True
        Me.colField.VisibleIndex = 2
        '
        'colDATATYPE
        '
        Me.colDATATYPE.Caption = "DATATYPE$"
        Me.colDATATYPE.FieldName = "DATATYPE"
        Me.colDATATYPE.Name = "colDATATYPE"
        Me.colDATATYPE.Visible = True
        Me.colDATATYPE.VisibleIndex = 3
        '
        'colBEZEICHNUNG
        '
        Me.colBEZEICHNUNG.Caption = "Alias$"
        Me.colBEZEICHNUNG.FieldName = "BEZEICHNUNG"
        Me.colBEZEICHNUNG.Name = "colBEZEICHNUNG"
        Me.colBEZEICHNUNG.Visible = True
        Me.colBEZEICHNUNG.VisibleIndex = 4
        '
        'colDEFAULT_VALUE
        '
        Me.colDEFAULT_VALUE.Caption = "DEFAULT_VALUE$"
        Me.colDEFAULT_VALUE.FieldName = "DEFAULT_VALUE"
        Me.colDEFAULT_VALUE.Name = "colDEFAULT_VALUE"
        Me.colDEFAULT_VALUE.Visible = True
        Me.colDEFAULT_VALUE.VisibleIndex = 5
        '
        'colREADONLY
        '
        Me.colREADONLY.Caption = "READONLY$"
        Me.colREADONLY.FieldName = "READONLY"
        Me.colREADONLY.Name = "colREADONLY"
        Me.colREADONLY.Visible = True
        Me.colREADONLY.VisibleIndex = 6
        '
        'colMANDATORY
        '
        Me.colMANDATORY.Caption = "MANDATORY$"
        Me.colMANDATORY.FieldName = "MANDATORY"
        Me.colMANDATORY.Name = "colMANDATORY"
        Me.colMANDATORY.Visible = True
        Me.colMANDATORY.VisibleIndex = 7
        '
        'colUSER_EDIT
        '
        Me.colUSER_EDIT.Caption = "USER_EDIT$"
        Me.colUSER_EDIT.FieldName = "USER_EDIT"
        Me.colUSER_EDIT.Name = "colUSER_EDIT"
        Me.colUSER_EDIT.Visible = True
        Me.colUSER_EDIT.VisibleIndex = 8
        '
        'colIST_FILTER
        '
        Me.colIST_FILTER.Caption = "IST_FILTER$"
        Me.colIST_FILTER.FieldName = "IST_FILTER"
        Me.colIST_FILTER.Name = "colIST_FILTER"
        Me.colIST_FILTER.Visible = True
        Me.colIST_FILTER.VisibleIndex = 9
        '
        'colSQL
        '
        Me.colSQL.Caption = "Auswahl$"
        Me.colSQL.FieldName = "SQL"
        Me.colSQL.Name = "colSQL"
        Me.colSQL.Visible = True
        Me.colSQL.VisibleIndex = 10
        '
        'ucFieldDetail
        '
        Me.ucFieldDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucFieldDetail.FieldType = ""
        Me.ucFieldDetail.Id_ObrinoItem = 0
        Me.ucFieldDetail.Location = New System.Drawing.Point(230, 65)
        Me.ucFieldDetail.Name = "ucFieldDetail"
        Me.ucFieldDetail.Size = New System.Drawing.Size(260, 330)
        Me.ucFieldDetail.TabIndex = 9
        '
        'ucFieldOverview
        '
        Me.ucFieldOverview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucFieldOverview.FieldType = ""
        Me.ucFieldOverview.Id_ObrinoItem = 0
        Me.ucFieldOverview.Location = New System.Drawing.Point(495, 65)
        Me.ucFieldOverview.Name = "ucFieldOverview"
        Me.ucFieldOverview.Size = New System.Drawing.Size(260, 330)
        Me.ucFieldOverview.TabIndex = 10
        '
        'gcMassnahme
        '
        Me.gcMassnahme.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcMassnahme.Controls.Add(Me.lcObrinoFarbeHaupt)
        Me.gcMassnahme.Controls.Add(Me.cpeObrinoFarbeHaupt)
        Me.gcMassnahme.Controls.Add(Me.uctObrinoName)
        Me.gcMassnahme.Controls.Add(Me.uccObrinoAktiv)
        Me.gcMassnahme.Location = New System.Drawing.Point(5, 5)
        Me.gcMassnahme.Name = "gcMassnahme"
        Me.gcMassnahme.ShowCaption = False
        Me.gcMassnahme.Size = New System.Drawing.Size(750, 55)
        Me.gcMassnahme.TabIndex = 11
        Me.gcMassnahme.Text = "GroupControl1"
        '
        'lcObrinoFarbeHaupt
        '
        Me.lcObrinoFarbeHaupt.Location = New System.Drawing.Point(390, 35)
        Me.lcObrinoFarbeHaupt.Name = "lcObrinoFarbeHaupt"
        Me.lcObrinoFarbeHaupt.Size = New System.Drawing.Size(61, 13)
        Me.lcObrinoFarbeHaupt.TabIndex = 44
        Me.lcObrinoFarbeHaupt.Text = "Hauptfarbe$"
        '
        'cpeObrinoFarbeHaupt
        '
        Me.cpeObrinoFarbeHaupt.EditValue = System.Drawing.Color.Empty
        Me.cpeObrinoFarbeHaupt.Location = New System.Drawing.Point(490, 30)
        Me.cpeObrinoFarbeHaupt.Name = "cpeObrinoFarbeHaupt"
        Me.cpeObrinoFarbeHaupt.Properties.AutomaticColor = System.Drawing.Color.Black
        Me.cpeObrinoFarbeHaupt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cpeObrinoFarbeHaupt.Properties.ColorDialogType = DevExpress.XtraEditors.Popup.ColorDialogType.Advanced
        Me.cpeObrinoFarbeHaupt.Properties.NullColor = System.Drawing.Color.Empty
        Me.cpeObrinoFarbeHaupt.Size = New System.Drawing.Size(235, 20)
        Me.cpeObrinoFarbeHaupt.TabIndex = 43
        '
        'uctObrinoName
        '
        Me.uctObrinoName.Location = New System.Drawing.Point(10, 30)
        Me.uctObrinoName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctObrinoName.Name = "uctObrinoName"
        Me.uctObrinoName.Size = New System.Drawing.Size(340, 20)
        Me.uctObrinoName.TabIndex = 42
        Me.uctObrinoName.ValueCaption = "Name$"
        Me.uctObrinoName.ValueMaxLenght = 50
        Me.uctObrinoName.ValueRequired = True
        Me.uctObrinoName.ValueSizeLong = True
        '
        'uccObrinoAktiv
        '
        Me.uccObrinoAktiv.Location = New System.Drawing.Point(10, 10)
        Me.uccObrinoAktiv.Margin = New System.Windows.Forms.Padding(0)
        Me.uccObrinoAktiv.Name = "uccObrinoAktiv"
        Me.uccObrinoAktiv.Size = New System.Drawing.Size(340, 20)
        Me.uccObrinoAktiv.TabIndex = 0
        Me.uccObrinoAktiv.ValueCaption = "Aktiv$"
        '
        'ucOBRINO_AppConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcMassnahme)
        Me.Controls.Add(Me.ucFieldOverview)
        Me.Controls.Add(Me.ucFieldDetail)
        Me.Controls.Add(Me.tlData)
        Me.Name = "ucOBRINO_AppConfig"
        Me.Size = New System.Drawing.Size(760, 405)
        CType(Me.tlData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcMassnahme, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMassnahme.ResumeLayout(False)
        Me.gcMassnahme.PerformLayout()
        CType(Me.cpeObrinoFarbeHaupt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlData As DevExpress.XtraTreeList.TreeList
    Friend WithEvents colDetail As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colID As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colOverview As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colField As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colDATATYPE As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colBEZEICHNUNG As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colDEFAULT_VALUE As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colREADONLY As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colMANDATORY As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colUSER_EDIT As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colIST_FILTER As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ucFieldDetail As ucOBRINO_AppConfigFields
    Friend WithEvents ucFieldOverview As ucOBRINO_AppConfigFields
    Friend WithEvents gcMassnahme As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccObrinoAktiv As ObraBex.ucCheckbox
    Friend WithEvents lcObrinoFarbeHaupt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cpeObrinoFarbeHaupt As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents uctObrinoName As ObraBex.ucText
    Friend WithEvents colSQL As DevExpress.XtraTreeList.Columns.TreeListColumn

End Class
