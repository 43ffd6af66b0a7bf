<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAIChat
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
        Me.tablePanel = New DevExpress.Utils.Layout.TablePanel()
        Me.typingBox = New DevExpress.XtraEditors.HtmlContentControl()
        Me.messageEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.gridControl = New DevExpress.XtraGrid.GridControl()
        Me.messagesItemsView = New DevExpress.XtraGrid.Views.Items.ItemsView()
        Me.colUserName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAvatar = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colText = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStatusText = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.messageMenuPopup = New DevExpress.XtraEditors.HtmlContentPopup(Me.components)
        CType(Me.tablePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tablePanel.SuspendLayout()
        CType(Me.typingBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.typingBox.SuspendLayout()
        CType(Me.messageEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.messagesItemsView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.messageMenuPopup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tablePanel
        '
        Me.tablePanel.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!)})
        Me.tablePanel.Controls.Add(Me.typingBox)
        Me.tablePanel.Controls.Add(Me.gridControl)
        Me.tablePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tablePanel.Location = New System.Drawing.Point(0, 0)
        Me.tablePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.tablePanel.Name = "tablePanel"
        Me.tablePanel.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1.0!)})
        Me.tablePanel.Size = New System.Drawing.Size(430, 600)
        Me.tablePanel.TabIndex = 1
        '
        'typingBox
        '
        Me.typingBox.AutoScroll = False
        Me.tablePanel.SetColumn(Me.typingBox, 0)
        Me.typingBox.Controls.Add(Me.messageEdit)
        Me.typingBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.typingBox.Location = New System.Drawing.Point(0, 540)
        Me.typingBox.Margin = New System.Windows.Forms.Padding(0)
        Me.typingBox.Name = "typingBox"
        Me.tablePanel.SetRow(Me.typingBox, 1)
        Me.typingBox.Size = New System.Drawing.Size(430, 60)
        Me.typingBox.TabIndex = 4
        '
        'messageEdit
        '
        Me.messageEdit.Location = New System.Drawing.Point(149, 3)
        Me.messageEdit.Name = "messageEdit"
        Me.messageEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 10.25!)
        Me.messageEdit.Properties.Appearance.Options.UseFont = True
        Me.messageEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.messageEdit.Properties.NullValuePrompt = "Type your message here..."
        Me.messageEdit.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.messageEdit.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.messageEdit.Size = New System.Drawing.Size(100, 96)
        Me.messageEdit.TabIndex = 0
        '
        'gridControl
        '
        Me.tablePanel.SetColumn(Me.gridControl, 0)
        Me.gridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridControl.Location = New System.Drawing.Point(0, 0)
        Me.gridControl.MainView = Me.messagesItemsView
        Me.gridControl.Margin = New System.Windows.Forms.Padding(0)
        Me.gridControl.Name = "gridControl"
        Me.tablePanel.SetRow(Me.gridControl, 0)
        Me.gridControl.Size = New System.Drawing.Size(430, 540)
        Me.gridControl.TabIndex = 0
        Me.gridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.messagesItemsView})
        '
        'messagesItemsView
        '
        Me.messagesItemsView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.messagesItemsView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colUserName, Me.colAvatar, Me.colText, Me.colStatusText})
        Me.messagesItemsView.GridControl = Me.gridControl
        Me.messagesItemsView.Name = "messagesItemsView"
        Me.messagesItemsView.OptionsSelection.AllowContentSelection = DevExpress.Utils.DefaultBoolean.[True]
        '
        'colUserName
        '
        Me.colUserName.FieldName = "Owner.UserName"
        Me.colUserName.Name = "colUserName"
        Me.colUserName.Visible = True
        Me.colUserName.VisibleIndex = 0
        '
        'colAvatar
        '
        Me.colAvatar.FieldName = "Owner.Avatar"
        Me.colAvatar.Name = "colAvatar"
        Me.colAvatar.Visible = True
        Me.colAvatar.VisibleIndex = 1
        '
        'colText
        '
        Me.colText.FieldName = "Text"
        Me.colText.Name = "colText"
        Me.colText.Visible = True
        Me.colText.VisibleIndex = 2
        '
        'colStatusText
        '
        Me.colStatusText.FieldName = "StatusText"
        Me.colStatusText.Name = "colStatusText"
        Me.colStatusText.Visible = True
        Me.colStatusText.VisibleIndex = 3
        '
        'messageMenuPopup
        '
        Me.messageMenuPopup.ContainerControl = Me
        Me.messageMenuPopup.HideOnElementClick = DevExpress.Utils.DefaultBoolean.[True]
        Me.messageMenuPopup.UseDirectXPaint = DevExpress.Utils.DefaultBoolean.[True]
        '
        'ChatControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.tablePanel)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ChatControl"
        Me.Size = New System.Drawing.Size(430, 600)
        CType(Me.tablePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tablePanel.ResumeLayout(False)
        CType(Me.typingBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.typingBox.ResumeLayout(False)
        CType(Me.messageEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.messagesItemsView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.messageMenuPopup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tablePanel As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents gridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents messagesItemsView As DevExpress.XtraGrid.Views.Items.ItemsView
    Friend WithEvents colUserName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAvatar As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colText As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStatusText As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents typingBox As DevExpress.XtraEditors.HtmlContentControl
    Friend WithEvents messageEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents messageMenuPopup As DevExpress.XtraEditors.HtmlContentPopup

End Class
