<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Main
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim TileItemElement1 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Main))
        Dim TileItemElement2 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement3 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement4 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Me.tcMain = New DevExpress.XtraEditors.TileControl()
        Me.tgMain = New DevExpress.XtraEditors.TileGroup()
        Me.tiADR = New DevExpress.XtraEditors.TileItem()
        Me.tiWPV = New DevExpress.XtraEditors.TileItem()
        Me.tiQuasator = New DevExpress.XtraEditors.TileItem()
        Me.tiGemarkung = New DevExpress.XtraEditors.TileItem()
        Me.sbInfo = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'tcMain
        '
        Me.tcMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcMain.BackColor = System.Drawing.SystemColors.Control
        Me.tcMain.ColumnCount = 2
        Me.tcMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.tcMain.DragSize = New System.Drawing.Size(0, 0)
        Me.tcMain.Groups.Add(Me.tgMain)
        Me.tcMain.Location = New System.Drawing.Point(0, 0)
        Me.tcMain.MaxId = 4
        Me.tcMain.Name = "tcMain"
        Me.tcMain.Size = New System.Drawing.Size(360, 339)
        Me.tcMain.TabIndex = 6
        Me.tcMain.Text = "TileControl"
        '
        'tgMain
        '
        Me.tgMain.Items.Add(Me.tiADR)
        Me.tgMain.Items.Add(Me.tiWPV)
        Me.tgMain.Items.Add(Me.tiQuasator)
        Me.tgMain.Items.Add(Me.tiGemarkung)
        Me.tgMain.Name = "tgMain"
        Me.tgMain.Text = "TileGroup"
        '
        'tiADR
        '
        Me.tiADR.AppearanceItem.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.tiADR.AppearanceItem.Normal.Options.UseBackColor = True
        TileItemElement1.Image = CType(resources.GetObject("TileItemElement5.Image"), System.Drawing.Image)
        TileItemElement1.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ShrinkToFit
        TileItemElement1.Text = "Adressen"
        Me.tiADR.Elements.Add(TileItemElement1)
        Me.tiADR.Id = 0
        Me.tiADR.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.tiADR.Name = "tiADR"
        '
        'tiWPV
        '
        Me.tiWPV.AppearanceItem.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(29, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tiWPV.AppearanceItem.Normal.Options.UseBackColor = True
        TileItemElement2.Image = CType(resources.GetObject("TileItemElement6.Image"), System.Drawing.Image)
        TileItemElement2.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ShrinkToFit
        TileItemElement2.Text = "Waldpflegeverträge"
        Me.tiWPV.Elements.Add(TileItemElement2)
        Me.tiWPV.Id = 1
        Me.tiWPV.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.tiWPV.Name = "tiWPV"
        '
        'tiQuasator
        '
        Me.tiQuasator.AppearanceItem.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.tiQuasator.AppearanceItem.Normal.Options.UseBackColor = True
        TileItemElement3.Image = CType(resources.GetObject("TileItemElement7.Image"), System.Drawing.Image)
        TileItemElement3.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ShrinkToFit
        TileItemElement3.Text = "Quasatore"
        Me.tiQuasator.Elements.Add(TileItemElement3)
        Me.tiQuasator.Id = 2
        Me.tiQuasator.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.tiQuasator.Name = "tiQuasator"
        Me.tiQuasator.RowCount = 2
        '
        'tiGemarkung
        '
        Me.tiGemarkung.AppearanceItem.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.tiGemarkung.AppearanceItem.Normal.Options.UseBackColor = True
        TileItemElement4.Image = CType(resources.GetObject("TileItemElement8.Image"), System.Drawing.Image)
        TileItemElement4.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ShrinkToFit
        TileItemElement4.Text = "Gemarkungen"
        Me.tiGemarkung.Elements.Add(TileItemElement4)
        Me.tiGemarkung.Id = 3
        Me.tiGemarkung.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.tiGemarkung.Name = "tiGemarkung"
        Me.tiGemarkung.RowCount = 2
        '
        'sbInfo
        '
        Me.sbInfo.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.sbInfo.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.sbInfo.Appearance.Options.UseBackColor = True
        Me.sbInfo.AppearanceHovered.BackColor = System.Drawing.Color.Transparent
        Me.sbInfo.AppearanceHovered.BackColor2 = System.Drawing.Color.Transparent
        Me.sbInfo.AppearanceHovered.Options.UseBackColor = True
        Me.sbInfo.AppearancePressed.BackColor = System.Drawing.Color.Transparent
        Me.sbInfo.AppearancePressed.BackColor2 = System.Drawing.Color.Transparent
        Me.sbInfo.AppearancePressed.Options.UseBackColor = True
        Me.sbInfo.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.sbInfo.Image = CType(resources.GetObject("sbInfo.Image"), System.Drawing.Image)
        Me.sbInfo.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.sbInfo.Location = New System.Drawing.Point(300, 305)
        Me.sbInfo.Name = "sbInfo"
        Me.sbInfo.Size = New System.Drawing.Size(50, 30)
        Me.sbInfo.TabIndex = 7
        Me.sbInfo.ToolTip = "Info"
        '
        'F_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 339)
        Me.Controls.Add(Me.sbInfo)
        Me.Controls.Add(Me.tcMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ObneZo GIS"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tcMain As DevExpress.XtraEditors.TileControl
    Friend WithEvents tgMain As DevExpress.XtraEditors.TileGroup
    Friend WithEvents tiADR As DevExpress.XtraEditors.TileItem
    Friend WithEvents tiWPV As DevExpress.XtraEditors.TileItem
    Friend WithEvents tiQuasator As DevExpress.XtraEditors.TileItem
    Friend WithEvents tiGemarkung As DevExpress.XtraEditors.TileItem
    Friend WithEvents sbInfo As DevExpress.XtraEditors.SimpleButton
End Class
