Imports System.Windows
Imports DevExpress.XtraEditors
Imports DevExpress.XtraVerticalGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DetailInfo
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DetailInfo))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.sbSchliessen = New DevExpress.XtraEditors.SimpleButton()
        Me.xtcInfo = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpDetail = New DevExpress.XtraTab.XtraTabPage()
        Me.vgcDetail = New DevExpress.XtraVerticalGrid.VGridControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.xtcInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcInfo.SuspendLayout()
        Me.xtpDetail.SuspendLayout()
        CType(Me.vgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.sbSchliessen)
        Me.GroupControl1.Location = New System.Drawing.Point(5, 142)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(417, 35)
        Me.GroupControl1.TabIndex = 12
        '
        'sbSchliessen
        '
        Me.sbSchliessen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbSchliessen.Location = New System.Drawing.Point(337, 5)
        Me.sbSchliessen.Name = "sbSchliessen"
        Me.sbSchliessen.Size = New System.Drawing.Size(75, 23)
        Me.sbSchliessen.TabIndex = 7
        Me.sbSchliessen.Text = "Schliessen$"
        '
        'xtcInfo
        '
        Me.xtcInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
            Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.xtcInfo.HeaderButtons = DevExpress.XtraTab.TabButtons.None
        Me.xtcInfo.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.xtcInfo.Location = New System.Drawing.Point(5, 5)
        Me.xtcInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.xtcInfo.Name = "xtcInfo"
        Me.xtcInfo.SelectedTabPage = Me.xtpDetail
        Me.xtcInfo.Size = New System.Drawing.Size(423, 133)
        Me.xtcInfo.TabIndex = 13
        Me.xtcInfo.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpDetail})
        '
        'xtpDetail
        '
        Me.xtpDetail.Controls.Add(Me.vgcDetail)
        Me.xtpDetail.Name = "xtpDetail"
        Me.xtpDetail.Size = New System.Drawing.Size(421, 104)
        Me.xtpDetail.Text = "Detail$"
        '
        'vgcDetail
        '
        Me.vgcDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vgcDetail.LayoutStyle = DevExpress.XtraVerticalGrid.LayoutViewStyle.BandsView
        Me.vgcDetail.Location = New System.Drawing.Point(0, 0)
        Me.vgcDetail.Name = "vgcDetail"
        Me.vgcDetail.OptionsBehavior.Editable = False
        Me.vgcDetail.OptionsView.AutoScaleBands = True
        Me.vgcDetail.OptionsView.ShowButtons = False
        Me.vgcDetail.RecordWidth = 120
        Me.vgcDetail.RowHeaderWidth = 80
        Me.vgcDetail.ShowButtonMode = DevExpress.XtraVerticalGrid.ShowButtonModeEnum.ShowForFocusedRow
        Me.vgcDetail.Size = New System.Drawing.Size(421, 104)
        Me.vgcDetail.TabIndex = 0
        '
        'F_DetailInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 180)
        Me.Controls.Add(Me.xtcInfo)
        Me.Controls.Add(Me.GroupControl1)
        Me.IconOptions.Icon = CType(resources.GetObject("F_DetailInfo.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(431, 210)
        Me.Name = "F_DetailInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Detail Info$"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.xtcInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcInfo.ResumeLayout(False)
        Me.xtpDetail.ResumeLayout(False)
        CType(Me.vgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sbSchliessen As DevExpress.XtraEditors.SimpleButton
    Public WithEvents xtcInfo As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents vgcDetail As DevExpress.XtraVerticalGrid.VGridControl

End Class
