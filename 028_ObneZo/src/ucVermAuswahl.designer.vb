<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVermAuswahl
    Inherits ObneZo.BaseWizzardPage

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
        Dim TileItemElement1 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVermAuswahl))
        Dim TileItemElement2 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement3 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Me.tc = New DevExpress.XtraEditors.TileControl()
        Me.tg = New DevExpress.XtraEditors.TileGroup()
        Me.tiHOLZ = New DevExpress.XtraEditors.TileItem()
        Me.tiArtikel = New DevExpress.XtraEditors.TileItem()
        Me.tiMix = New DevExpress.XtraEditors.TileItem()
        Me.SuspendLayout
        '
        'tc
        '
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.Groups.Add(Me.tg)
        Me.tc.ItemCheckMode = DevExpress.XtraEditors.TileItemCheckMode.[Single]
        Me.tc.Location = New System.Drawing.Point(0, 0)
        Me.tc.MaxId = 6
        Me.tc.Name = "tc"
        Me.tc.Size = New System.Drawing.Size(378, 545)
        Me.tc.TabIndex = 0
        Me.tc.Text = "TileControl1"
        '
        'tg
        '
        Me.tg.Items.Add(Me.tiHOLZ)
        Me.tg.Items.Add(Me.tiArtikel)
        Me.tg.Items.Add(Me.tiMix)
        Me.tg.Name = "tg"
        '
        'tiHOLZ
        '
        Me.tiHOLZ.AppearanceItem.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(160,Byte),Integer), CType(CType(2,Byte),Integer))
        Me.tiHOLZ.AppearanceItem.Normal.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(160,Byte),Integer), CType(CType(2,Byte),Integer))
        Me.tiHOLZ.AppearanceItem.Normal.Font = New System.Drawing.Font("Tahoma", 10.25!)
        Me.tiHOLZ.AppearanceItem.Normal.Options.UseBackColor = true
        Me.tiHOLZ.AppearanceItem.Normal.Options.UseFont = true
        TileItemElement1.ImageOptions.Image = CType(resources.GetObject("resource.Image"),System.Drawing.Image)
        TileItemElement1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.TileControlImageToTextAlignment.Right
        TileItemElement1.Text = "Holzangebot"
        TileItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.tiHOLZ.Elements.Add(TileItemElement1)
        Me.tiHOLZ.Id = 0
        Me.tiHOLZ.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.tiHOLZ.Name = "tiHOLZ"
        Me.tiHOLZ.Tag = "1"
        '
        'tiArtikel
        '
        Me.tiArtikel.AppearanceItem.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(171,Byte),Integer), CType(CType(220,Byte),Integer))
        Me.tiArtikel.AppearanceItem.Normal.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(191,Byte),Integer), CType(CType(227,Byte),Integer))
        Me.tiArtikel.AppearanceItem.Normal.Font = New System.Drawing.Font("Tahoma", 10.25!)
        Me.tiArtikel.AppearanceItem.Normal.Options.UseBackColor = true
        Me.tiArtikel.AppearanceItem.Normal.Options.UseFont = true
        TileItemElement2.ImageOptions.Image = CType(resources.GetObject("resource.Image1"),System.Drawing.Image)
        TileItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileItemElement2.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.TileControlImageToTextAlignment.Right
        TileItemElement2.Text = "Artikelangebot"
        TileItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.tiArtikel.Elements.Add(TileItemElement2)
        Me.tiArtikel.Id = 3
        Me.tiArtikel.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.tiArtikel.Name = "tiArtikel"
        Me.tiArtikel.Tag = "2"
        '
        'tiMix
        '
        Me.tiMix.AppearanceItem.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(91,Byte),Integer), CType(CType(177,Byte),Integer), CType(CType(191,Byte),Integer))
        Me.tiMix.AppearanceItem.Normal.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(91,Byte),Integer), CType(CType(177,Byte),Integer), CType(CType(191,Byte),Integer))
        Me.tiMix.AppearanceItem.Normal.Font = New System.Drawing.Font("Tahoma", 10.25!)
        Me.tiMix.AppearanceItem.Normal.Options.UseBackColor = true
        Me.tiMix.AppearanceItem.Normal.Options.UseFont = true
        TileItemElement3.ImageOptions.Image = CType(resources.GetObject("resource.Image2"),System.Drawing.Image)
        TileItemElement3.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.TileControlImageToTextAlignment.Right
        TileItemElement3.Text = "Holz und Atikel"
        TileItemElement3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.tiMix.Elements.Add(TileItemElement3)
        Me.tiMix.Id = 4
        Me.tiMix.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.tiMix.Name = "tiMix"
        Me.tiMix.Tag = "3"
        '
        'ucVermAuswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tc)
        Me.Name = "ucVermAuswahl"
        Me.Size = New System.Drawing.Size(378, 545)
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents tc As DevExpress.XtraEditors.TileControl
    Friend WithEvents tg As DevExpress.XtraEditors.TileGroup
    Friend WithEvents tiHOLZ As DevExpress.XtraEditors.TileItem
    Friend WithEvents tiArtikel As DevExpress.XtraEditors.TileItem
    Friend WithEvents tiMix As DevExpress.XtraEditors.TileItem
End Class
