Imports Utils = DevExpress.Utils
Imports XtraEditors = DevExpress.XtraEditors
Imports Grid = DevExpress.XtraGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAIChatFile
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Das Designer wird für die Desktopanwendung benötigt.
    'Sie kann mit dem Designer bearbeitet werden.
    'Die Bearbeitung mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'The component designer requires this procedure
    'Verkleinern der Komponenten über die Komponentenentwurfsoberfläche.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        tablePanel = New Utils.Layout.TablePanel()
        typingBox = New XtraEditors.HtmlContentControl()
        messageEdit = New XtraEditors.MemoEdit()
        gridControl = New Grid.GridControl()
        messagesItemsView = New Grid.Views.Items.ItemsView()
        colUserName = New Grid.Columns.GridColumn()
        colAvatar = New Grid.Columns.GridColumn()
        colText = New Grid.Columns.GridColumn()
        colStatusText = New Grid.Columns.GridColumn()
        messageMenuPopup = New XtraEditors.HtmlContentPopup(components)
        CType(tablePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        tablePanel.SuspendLayout()
        CType(typingBox, System.ComponentModel.ISupportInitialize).BeginInit()
        typingBox.SuspendLayout()
        CType(messageEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(messagesItemsView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(messageMenuPopup, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' tablePanel
        ' 
        tablePanel.Columns.AddRange(New Utils.Layout.TablePanelColumn() {New Utils.Layout.TablePanelColumn(Utils.Layout.TablePanelEntityStyle.Relative, 1F)})
        tablePanel.Controls.Add(typingBox)
        tablePanel.Controls.Add(gridControl)
        tablePanel.Dock = DockStyle.Fill
        tablePanel.Location = New Point(0, 0)
        tablePanel.Margin = New Padding(0)
        tablePanel.Name = "tablePanel"
        tablePanel.Rows.AddRange(New Utils.Layout.TablePanelRow() {New Utils.Layout.TablePanelRow(Utils.Layout.TablePanelEntityStyle.Relative, 1F), New Utils.Layout.TablePanelRow(Utils.Layout.TablePanelEntityStyle.AutoSize, 1F)})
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
        messageEdit.Properties.BorderStyle = XtraEditors.Controls.BorderStyles.NoBorder
        messageEdit.Properties.NullValuePrompt = "Type your message here..."
        messageEdit.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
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
        gridControl.ViewCollection.AddRange(New Grid.Views.Base.BaseView() {messagesItemsView})
        ' 
        ' messagesItemsView
        ' 
        messagesItemsView.BorderStyle = XtraEditors.Controls.BorderStyles.NoBorder
        messagesItemsView.Columns.AddRange(New Grid.Columns.GridColumn() {colUserName, colAvatar, colText, colStatusText})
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
        messageMenuPopup.HideOnElementClick = DevExpress.Utils.DefaultBoolean.True
        messageMenuPopup.UseDirectXPaint = DevExpress.Utils.DefaultBoolean.True
        ' 
        ' ucAIChatFile
        ' 
        AutoScaleDimensions = New SizeF(96F, 96F)
        AutoScaleMode = AutoScaleMode.Dpi
        Controls.Add(tablePanel)
        Margin = New Padding(0)
        Name = "ucAIChatFile"
        Size = New Size(430, 600)
        CType(tablePanel, System.ComponentModel.ISupportInitialize).EndInit()
        tablePanel.ResumeLayout(False)
        CType(typingBox, System.ComponentModel.ISupportInitialize).EndInit()
        typingBox.ResumeLayout(False)
        CType(messageEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(messagesItemsView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(messageMenuPopup, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents tablePanel As Utils.Layout.TablePanel
    Friend WithEvents gridControl As Grid.GridControl
    Friend WithEvents messagesItemsView As Grid.Views.Items.ItemsView
    Friend WithEvents colUserName As Grid.Columns.GridColumn
    Friend WithEvents colAvatar As Grid.Columns.GridColumn
    Friend WithEvents colText As Grid.Columns.GridColumn
    Friend WithEvents colStatusText As Grid.Columns.GridColumn
    Friend WithEvents typingBox As XtraEditors.HtmlContentControl
    Friend WithEvents messageEdit As XtraEditors.MemoEdit
    Friend WithEvents messageMenuPopup As XtraEditors.HtmlContentPopup
End Class
