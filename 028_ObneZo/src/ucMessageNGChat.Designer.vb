<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMessageNGChat
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.toolbarPanel = New DevExpress.XtraEditors.HtmlContentControl()
        Me.gcMessages = New DevExpress.XtraGrid.GridControl()
        Me.ivMessages = New DevExpress.XtraGrid.Views.Items.ItemsView()
        Me.colUserName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAvatar = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colText = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStatusText = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInitials = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ucTyping = New ObneZo.ucMessageNGTypingBox()
        CType(Me.toolbarPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ivMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'toolbarPanel
        '
        Me.toolbarPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.toolbarPanel.Location = New System.Drawing.Point(0, 0)
        Me.toolbarPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.toolbarPanel.Name = "toolbarPanel"
        Me.toolbarPanel.Size = New System.Drawing.Size(600, 49)
        Me.toolbarPanel.TabIndex = 0
        '
        'gcMessages
        '
        Me.gcMessages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMessages.Location = New System.Drawing.Point(0, 49)
        Me.gcMessages.MainView = Me.ivMessages
        Me.gcMessages.Margin = New System.Windows.Forms.Padding(0)
        Me.gcMessages.Name = "gcMessages"
        Me.gcMessages.Size = New System.Drawing.Size(600, 491)
        Me.gcMessages.TabIndex = 1
        Me.gcMessages.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ivMessages})
        '
        'ivMessages
        '
        Me.ivMessages.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ivMessages.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colUserName, Me.colAvatar, Me.colText, Me.colStatusText, Me.colInitials})
        Me.ivMessages.GridControl = Me.gcMessages
        Me.ivMessages.Name = "ivMessages"
        Me.ivMessages.OptionsSelection.AllowContentSelection = DevExpress.Utils.DefaultBoolean.True
        '
        'colUserName
        '
        Me.colUserName.FieldName = "UserName"
        Me.colUserName.Name = "colUserName"
        Me.colUserName.Visible = True
        Me.colUserName.VisibleIndex = 0
        '
        'colAvatar
        '
        Me.colAvatar.FieldName = "Avatar"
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
        'colInitials
        '
        Me.colInitials.FieldName = "Initials"
        Me.colInitials.Name = "colInitials"
        Me.colInitials.Visible = True
        Me.colInitials.VisibleIndex = 4
        '
        'ucTyping
        '
        Me.ucTyping.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ucTyping.Location = New System.Drawing.Point(0, 540)
        Me.ucTyping.Margin = New System.Windows.Forms.Padding(0)
        Me.ucTyping.Name = "ucTyping"
        Me.ucTyping.Size = New System.Drawing.Size(600, 60)
        Me.ucTyping.TabIndex = 2
        '
        'ucMessageNGChat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcMessages)
        Me.Controls.Add(Me.ucTyping)
        Me.Controls.Add(Me.toolbarPanel)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucMessageNGChat"
        Me.Size = New System.Drawing.Size(600, 600)
        CType(Me.toolbarPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcMessages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ivMessages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents toolbarPanel As DevExpress.XtraEditors.HtmlContentControl
    Friend WithEvents gcMessages As DevExpress.XtraGrid.GridControl
    Friend WithEvents ivMessages As DevExpress.XtraGrid.Views.Items.ItemsView
    Friend WithEvents colUserName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAvatar As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colText As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStatusText As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInitials As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ucTyping As ucMessageNGTypingBox
End Class
