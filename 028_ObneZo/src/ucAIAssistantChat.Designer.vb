<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucAIAssistantChat
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container
        tablePanel = New DevExpress.Utils.Layout.TablePanel
        typingBox = New DevExpress.XtraEditors.HtmlContentControl
        messageEdit = New DevExpress.XtraEditors.MemoEdit
        gridControl = New DevExpress.XtraGrid.GridControl
        messagesItemsView = New DevExpress.XtraGrid.Views.Items.ItemsView
        colUserName = New DevExpress.XtraGrid.Columns.GridColumn
        colAvatar = New DevExpress.XtraGrid.Columns.GridColumn
        colText = New DevExpress.XtraGrid.Columns.GridColumn
        colStatusText = New DevExpress.XtraGrid.Columns.GridColumn
        messageMenuPopup = New DevExpress.XtraEditors.HtmlContentPopup(components)
        CType(tablePanel, ComponentModel.ISupportInitialize).BeginInit()
        tablePanel.SuspendLayout()
        CType(typingBox, ComponentModel.ISupportInitialize).BeginInit()
        typingBox.SuspendLayout()
        CType(messageEdit.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(gridControl, ComponentModel.ISupportInitialize).BeginInit()
        CType(messagesItemsView, ComponentModel.ISupportInitialize).BeginInit()
        CType(messageMenuPopup, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' tablePanel
        ' 
        tablePanel.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F)})
        tablePanel.Controls.Add(typingBox)
        tablePanel.Controls.Add(gridControl)
        tablePanel.Dock = DockStyle.Fill
        tablePanel.Location = New Point(0, 0)
        tablePanel.Margin = New Padding(0)
        tablePanel.Name = "tablePanel"
        tablePanel.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1F)})
        tablePanel.Size = New Size(430, 600)
        tablePanel.TabIndex = 1
        ' 
        ' typingBox
        ' 
        typingBox.AutoScroll = False
        tablePanel.SetColumn(typingBox, 0)
        typingBox.Controls.Add(messageEdit)
        typingBox.Dock = DockStyle.Fill
        typingBox.Location = New Point(0, 540)
        typingBox.Margin = New Padding(0)
        typingBox.Name = "typingBox"
        tablePanel.SetRow(typingBox, 1)
        typingBox.Size = New Size(430, 60)
        typingBox.TabIndex = 4
        ' 
        ' messageEdit
        ' 
        messageEdit.Location = New Point(149, 3)
        messageEdit.Name = "messageEdit"
        messageEdit.Properties.Appearance.Font = New Font("Tahoma", 10.25F)
        messageEdit.Properties.Appearance.Options.UseFont = True
        messageEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        messageEdit.Properties.NullValuePrompt = "Type your message here..."
        messageEdit.Properties.ScrollBars = ScrollBars.None
        messageEdit.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
        messageEdit.Size = New Size(100, 96)
        messageEdit.TabIndex = 0
        ' 
        ' gridControl
        ' 
        tablePanel.SetColumn(gridControl, 0)
        gridControl.Dock = DockStyle.Fill
        gridControl.Location = New Point(0, 0)
        gridControl.MainView = messagesItemsView
        gridControl.Margin = New Padding(0)
        gridControl.Name = "gridControl"
        tablePanel.SetRow(gridControl, 0)
        gridControl.Size = New Size(430, 540)
        gridControl.TabIndex = 0
        gridControl.ViewCollection.AddRange(New [DevExpress].XtraGrid.Views.Base.BaseView() {messagesItemsView})
        ' 
        ' messagesItemsView
        ' 
        messagesItemsView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        messagesItemsView.Columns.AddRange(New [DevExpress].XtraGrid.Columns.GridColumn() {colUserName, colAvatar, colText, colStatusText})
        messagesItemsView.GridControl = gridControl
        messagesItemsView.Name = "messagesItemsView"
        messagesItemsView.OptionsSelection.AllowContentSelection = DevExpress.Utils.DefaultBoolean.True
        ' 
        ' colUserName
        ' 
        colUserName.FieldName = "Owner.UserName"
        colUserName.Name = "colUserName"
        colUserName.Visible = True
        colUserName.VisibleIndex = 0
        ' 
        ' colAvatar
        ' 
        colAvatar.FieldName = "Owner.Avatar"
        colAvatar.Name = "colAvatar"
        colAvatar.Visible = True
        colAvatar.VisibleIndex = 1
        ' 
        ' colText
        ' 
        colText.FieldName = "Text"
        colText.Name = "colText"
        colText.Visible = True
        colText.VisibleIndex = 2
        ' 
        ' colStatusText
        ' 
        colStatusText.FieldName = "StatusText"
        colStatusText.Name = "colStatusText"
        colStatusText.Visible = True
        colStatusText.VisibleIndex = 3
        ' 
        ' messageMenuPopup
        ' 
        messageMenuPopup.ContainerControl = Me
        messageMenuPopup.HideOnElementClick = DevExpress.Utils.DefaultBoolean.[True]
        messageMenuPopup.UseDirectXPaint = DevExpress.Utils.DefaultBoolean.[True]
        ' 
        ' ucAIAssistantChat
        ' 
        AutoScaleDimensions = New SizeF(96F, 96F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Controls.Add(tablePanel)
        Margin = New Padding(0)
        Name = "ucAIAssistantChat"
        Size = New Size(430, 600)
        CType(tablePanel, ComponentModel.ISupportInitialize).EndInit()
        tablePanel.ResumeLayout(False)
        CType(typingBox, ComponentModel.ISupportInitialize).EndInit()
        typingBox.ResumeLayout(False)
        CType(messageEdit.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(gridControl, ComponentModel.ISupportInitialize).EndInit()
        CType(messagesItemsView, ComponentModel.ISupportInitialize).EndInit()
        CType(messageMenuPopup, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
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
