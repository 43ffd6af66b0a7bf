Partial Class F_Bririvo_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    ' The delivery-note page that InitializeComponentPart4 lays out (no other piece declares it).
    Friend WithEvents xtpLieferschein As New DevExpress.XtraTab.XtraTabPage
    Friend WithEvents sccLieferschein As New DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents ucLSgrid As New ucBRIRIVO_AppConfig
    Friend WithEvents NavBarControl1 As New DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents tcLieferschein As New DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpLieferscheinZuschnitt As New DevExpress.XtraTab.XtraTabPage

''' <summary>
''' Required method for Designer support - do not modify
''' the contents of this method with the code editor.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()>
Private Sub InitializeComponentPart4()
        Dim ButtonImageOptions17 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions18 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        'ucTDNWarenOverview
        Me.ucTDNWarenOverview.Name = "ucTDNWarenOverview"
        Me.ucTDNWarenOverview.Size = New System.Drawing.Size(346, 179)
        Me.ucTDNWarenOverview.TabIndex = 11
        '
        'AccordionContentContainer24
        '
        Me.AccordionContentContainer24.Controls.Add(Me.ucTDNEudrDetail)
        Me.AccordionContentContainer24.Name = "AccordionContentContainer24"
        Me.AccordionContentContainer24.Size = New System.Drawing.Size(346, 160)
        Me.AccordionContentContainer24.TabIndex = 8
        '
        'ucTDNEudrDetail
        '
        Me.ucTDNEudrDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTDNEudrDetail.Jalvevia = ""
        Me.ucTDNEudrDetail.FieldType = ""
        Me.ucTDNEudrDetail.GridCaption = ""
        Me.ucTDNEudrDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucTDNEudrDetail.Name = "ucTDNEudrDetail"
        Me.ucTDNEudrDetail.Size = New System.Drawing.Size(346, 160)
        Me.ucTDNEudrDetail.TabIndex = 14
        '
        'AccordionContentContainer25
        '
        Me.AccordionContentContainer25.Controls.Add(Me.ucTDNEudrOverview)
        Me.AccordionContentContainer25.Name = "AccordionContentContainer25"
        Me.AccordionContentContainer25.Size = New System.Drawing.Size(346, 151)
        Me.AccordionContentContainer25.TabIndex = 9
        '
        'ucTDNEudrOverview
        '
        Me.ucTDNEudrOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTDNEudrOverview.Jalvevia = ""
        Me.ucTDNEudrOverview.FieldType = ""
        Me.ucTDNEudrOverview.GridCaption = ""
        Me.ucTDNEudrOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucTDNEudrOverview.Name = "ucTDNEudrOverview"
        Me.ucTDNEudrOverview.Size = New System.Drawing.Size(346, 151)
        Me.ucTDNEudrOverview.TabIndex = 15
        '
        'AccordionContentContainer30
        '
        Me.AccordionContentContainer30.Controls.Add(Me.ucTDNCertDetail)
        Me.AccordionContentContainer30.Name = "AccordionContentContainer30"
        Me.AccordionContentContainer30.Size = New System.Drawing.Size(346, 135)
        Me.AccordionContentContainer30.TabIndex = 11
        '
        'ucTDNCertDetail
        '
        Me.ucTDNCertDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTDNCertDetail.Jalvevia = ""
        Me.ucTDNCertDetail.FieldType = ""
        Me.ucTDNCertDetail.GridCaption = ""
        Me.ucTDNCertDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucTDNCertDetail.Name = "ucTDNCertDetail"
        Me.ucTDNCertDetail.Size = New System.Drawing.Size(346, 135)
        Me.ucTDNCertDetail.TabIndex = 13
        '
        'AccordionContentContainer31
        '
        Me.AccordionContentContainer31.Controls.Add(Me.ucTDNCertDetailOverview)
        Me.AccordionContentContainer31.Name = "AccordionContentContainer31"
        Me.AccordionContentContainer31.Size = New System.Drawing.Size(346, 136)
        Me.AccordionContentContainer31.TabIndex = 12
        '
        'ucTDNCertDetailOverview
        '
        Me.ucTDNCertDetailOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTDNCertDetailOverview.Jalvevia = ""
        Me.ucTDNCertDetailOverview.FieldType = ""
        Me.ucTDNCertDetailOverview.GridCaption = ""
        Me.ucTDNCertDetailOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucTDNCertDetailOverview.Name = "ucTDNCertDetailOverview"
        Me.ucTDNCertDetailOverview.Size = New System.Drawing.Size(346, 136)
        Me.ucTDNCertDetailOverview.TabIndex = 14
        '
        'AccordionControlElement8
        '
        Me.AccordionControlElement8.ContentContainer = Me.AccordionContentContainer8
        Me.AccordionControlElement8.Expanded = True
        Me.AccordionControlElement8.Name = "AccordionControlElement8"
        Me.AccordionControlElement8.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement8.Text = "TDNDetail$"
        '
        'AccordionControlElement9
        '
        Me.AccordionControlElement9.ContentContainer = Me.AccordionContentContainer9
        Me.AccordionControlElement9.Expanded = True
        Me.AccordionControlElement9.Name = "AccordionControlElement9"
        Me.AccordionControlElement9.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement9.Text = "TDNOverview$"
        '
        'AccordionControlElement10
        '
        Me.AccordionControlElement10.ContentContainer = Me.AccordionContentContainer10
        Me.AccordionControlElement10.Name = "AccordionControlElement10"
        Me.AccordionControlElement10.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement10.Text = "TDNProjDetail$"
        '
        'AccordionControlElement11
        '
        Me.AccordionControlElement11.ContentContainer = Me.AccordionContentContainer11
        Me.AccordionControlElement11.Name = "AccordionControlElement11"
        Me.AccordionControlElement11.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement11.Text = "TDNProjOverview$"
        '
        'AccordionControlElement12
        '
        Me.AccordionControlElement12.ContentContainer = Me.AccordionContentContainer12
        Me.AccordionControlElement12.Name = "AccordionControlElement12"
        Me.AccordionControlElement12.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement12.Text = "TDNWarenDetail$"
        '
        'AccordionControlElement13
        '
        Me.AccordionControlElement13.ContentContainer = Me.AccordionContentContainer13
        Me.AccordionControlElement13.Name = "AccordionControlElement13"
        Me.AccordionControlElement13.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement13.Text = "TDNWarenOverview$"
        '
        'AccordionControlElement14
        '
        Me.AccordionControlElement14.ContentContainer = Me.AccordionContentContainer24
        Me.AccordionControlElement14.Name = "AccordionControlElement14"
        Me.AccordionControlElement14.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement14.Text = "TDNEudrDetail$"
        '
        'AccordionControlElement15
        '
        Me.AccordionControlElement15.ContentContainer = Me.AccordionContentContainer25
        Me.AccordionControlElement15.Name = "AccordionControlElement15"
        Me.AccordionControlElement15.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement15.Text = "TDNEudrOverview$"
        '
        'AccordionControlElement32
        '
        Me.AccordionControlElement32.ContentContainer = Me.AccordionContentContainer30
        Me.AccordionControlElement32.Name = "AccordionControlElement32"
        Me.AccordionControlElement32.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement32.Text = "CertDetail$"
        '
        'AccordionControlElement33
        '
        Me.AccordionControlElement33.ContentContainer = Me.AccordionContentContainer31
        Me.AccordionControlElement33.Name = "AccordionControlElement33"
        Me.AccordionControlElement33.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement33.Text = "CertDetailOverview$"
        '
        'ucTDNgrid
        '
        Me.ucTDNgrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ucTDNgrid.Jalvevia = ""
        Me.ucTDNgrid.GridType = ""
        Me.ucTDNgrid.Id_Kopf = 0
        Me.ucTDNgrid.Location = New System.Drawing.Point(5, 5)
        Me.ucTDNgrid.Name = "ucTDNgrid"
        Me.ucTDNgrid.Size = New System.Drawing.Size(815, 580)
        Me.ucTDNgrid.TabIndex = 5
        '
        'xtpSIN
        '
        Me.xtpSIN.Controls.Add(Me.acSIN)
        Me.xtpSIN.Controls.Add(Me.ucSINgrid)
        Me.xtpSIN.Name = "xtpSIN"
        Me.xtpSIN.Size = New System.Drawing.Size(1196, 590)
        Me.xtpSIN.Text = "SIN$"
        '
        'acSIN
        '
        Me.acSIN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.acSIN.Controls.Add(Me.AccordionContentContainer14)
        Me.acSIN.Controls.Add(Me.AccordionContentContainer15)
        Me.acSIN.Controls.Add(Me.AccordionContentContainer26)
        Me.acSIN.Controls.Add(Me.AccordionContentContainer27)
        Me.acSIN.Controls.Add(Me.AccordionContentContainer32)
        Me.acSIN.Controls.Add(Me.AccordionContentContainer33)
        Me.acSIN.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.AccordionControlElement17, Me.AccordionControlElement16, Me.AccordionControlElement18, Me.AccordionControlElement19, Me.AccordionControlElement20, Me.AccordionControlElement21})
        Me.acSIN.ExpandElementMode = DevExpress.XtraBars.Navigation.ExpandElementMode.Single
        Me.acSIN.Location = New System.Drawing.Point(825, 5)
        Me.acSIN.Name = "acSIN"
        Me.acSIN.Size = New System.Drawing.Size(365, 580)
        Me.acSIN.TabIndex = 11
        '
        'AccordionContentContainer14
        '
        Me.AccordionContentContainer14.Controls.Add(Me.ucSINOverview)
        Me.AccordionContentContainer14.Name = "AccordionContentContainer14"
        Me.AccordionContentContainer14.Size = New System.Drawing.Size(346, 280)
        Me.AccordionContentContainer14.TabIndex = 1
        '
        'ucSINOverview
        '
        Me.ucSINOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucSINOverview.Jalvevia = ""
        Me.ucSINOverview.FieldType = ""
        Me.ucSINOverview.GridCaption = ""
        Me.ucSINOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucSINOverview.Name = "ucSINOverview"
        Me.ucSINOverview.Size = New System.Drawing.Size(346, 280)
        Me.ucSINOverview.TabIndex = 10
        '
        'AccordionContentContainer15
        '
        Me.AccordionContentContainer15.Controls.Add(Me.ucSINDetail)
        Me.AccordionContentContainer15.Name = "AccordionContentContainer15"
        Me.AccordionContentContainer15.Size = New System.Drawing.Size(346, 181)
        Me.AccordionContentContainer15.TabIndex = 2
        '
        'ucSINDetail
        '
        Me.ucSINDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucSINDetail.Jalvevia = ""
        Me.ucSINDetail.FieldType = ""
        Me.ucSINDetail.GridCaption = ""
        Me.ucSINDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucSINDetail.Name = "ucSINDetail"
        Me.ucSINDetail.Size = New System.Drawing.Size(346, 181)
        Me.ucSINDetail.TabIndex = 9
        '
        'AccordionContentContainer26
        '
        Me.AccordionContentContainer26.Controls.Add(Me.ucSINEudrDetail)
        Me.AccordionContentContainer26.Name = "AccordionContentContainer26"
        Me.AccordionContentContainer26.Size = New System.Drawing.Size(346, 173)
        Me.AccordionContentContainer26.TabIndex = 4
        '
        'ucSINEudrDetail
        '
        Me.ucSINEudrDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucSINEudrDetail.Jalvevia = ""
        Me.ucSINEudrDetail.FieldType = ""
        Me.ucSINEudrDetail.GridCaption = ""
        Me.ucSINEudrDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucSINEudrDetail.Name = "ucSINEudrDetail"
        Me.ucSINEudrDetail.Size = New System.Drawing.Size(346, 173)
        Me.ucSINEudrDetail.TabIndex = 12
        '
        'AccordionContentContainer27
        '
        Me.AccordionContentContainer27.Controls.Add(Me.ucSINEudrOverview)
        Me.AccordionContentContainer27.Name = "AccordionContentContainer27"
        Me.AccordionContentContainer27.Size = New System.Drawing.Size(346, 154)
        Me.AccordionContentContainer27.TabIndex = 5
        '
        'ucSINEudrOverview
        '
        Me.ucSINEudrOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucSINEudrOverview.Jalvevia = ""
        Me.ucSINEudrOverview.FieldType = ""
        Me.ucSINEudrOverview.GridCaption = ""
        Me.ucSINEudrOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucSINEudrOverview.Name = "ucSINEudrOverview"
        Me.ucSINEudrOverview.Size = New System.Drawing.Size(346, 154)
        Me.ucSINEudrOverview.TabIndex = 13
        '
        'AccordionContentContainer32
        '
        Me.AccordionContentContainer32.Controls.Add(Me.ucSINCertDetail)
        Me.AccordionContentContainer32.Name = "AccordionContentContainer32"
        Me.AccordionContentContainer32.Size = New System.Drawing.Size(346, 165)
        Me.AccordionContentContainer32.TabIndex = 7
        '
        'ucSINCertDetail
        '
        Me.ucSINCertDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucSINCertDetail.Jalvevia = ""
        Me.ucSINCertDetail.FieldType = ""
        Me.ucSINCertDetail.GridCaption = ""
        Me.ucSINCertDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucSINCertDetail.Name = "ucSINCertDetail"
        Me.ucSINCertDetail.Size = New System.Drawing.Size(346, 165)
        Me.ucSINCertDetail.TabIndex = 12
        '
        'AccordionContentContainer33
        '
        Me.AccordionContentContainer33.Controls.Add(Me.ucSINCertDetailOverview)
        Me.AccordionContentContainer33.Name = "AccordionContentContainer33"
        Me.AccordionContentContainer33.Size = New System.Drawing.Size(346, 166)
        Me.AccordionContentContainer33.TabIndex = 8
        '
        'ucSINCertDetailOverview
        '
        Me.ucSINCertDetailOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucSINCertDetailOverview.Jalvevia = ""
        Me.ucSINCertDetailOverview.FieldType = ""
        Me.ucSINCertDetailOverview.GridCaption = ""
        Me.ucSINCertDetailOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucSINCertDetailOverview.Name = "ucSINCertDetailOverview"
        Me.ucSINCertDetailOverview.Size = New System.Drawing.Size(346, 166)
        Me.ucSINCertDetailOverview.TabIndex = 13
        '
        'AccordionControlElement17
        '
        Me.AccordionControlElement17.ContentContainer = Me.AccordionContentContainer15
        Me.AccordionControlElement17.Expanded = True
        Me.AccordionControlElement17.Name = "AccordionControlElement17"
        Me.AccordionControlElement17.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement17.Text = "SINDetail$"
        '
        'AccordionControlElement16
        '
        Me.AccordionControlElement16.ContentContainer = Me.AccordionContentContainer14
        Me.AccordionControlElement16.Expanded = True
        Me.AccordionControlElement16.Name = "AccordionControlElement16"
        Me.AccordionControlElement16.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement16.Text = "SINOverview$"
        '
        'AccordionControlElement18
        '
        Me.AccordionControlElement18.ContentContainer = Me.AccordionContentContainer26
        Me.AccordionControlElement18.Name = "AccordionControlElement18"
        Me.AccordionControlElement18.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement18.Text = "SINEudrDetail$"
        '
        'AccordionControlElement19
        '
        Me.AccordionControlElement19.ContentContainer = Me.AccordionContentContainer27
        Me.AccordionControlElement19.Name = "AccordionControlElement19"
        Me.AccordionControlElement19.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement19.Text = "SINEudrOverview$"
        '
        'AccordionControlElement20
        '
        Me.AccordionControlElement20.ContentContainer = Me.AccordionContentContainer32
        Me.AccordionControlElement20.Name = "AccordionControlElement20"
        Me.AccordionControlElement20.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement20.Text = "CertDetail$"
        '
        'AccordionControlElement21
        '
        Me.AccordionControlElement21.ContentContainer = Me.AccordionContentContainer33
        Me.AccordionControlElement21.Name = "AccordionControlElement21"
        Me.AccordionControlElement21.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement21.Text = "CertDetailOverview$"
        '
        'ucSINgrid
        '
        Me.ucSINgrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ucSINgrid.Jalvevia = ""
        Me.ucSINgrid.GridType = ""
        Me.ucSINgrid.Id_Kopf = 0
        Me.ucSINgrid.Location = New System.Drawing.Point(5, 5)
        Me.ucSINgrid.Name = "ucSINgrid"
        Me.ucSINgrid.Size = New System.Drawing.Size(810, 580)
        Me.ucSINgrid.TabIndex = 8
        '
        'xtpSINFilter
        '
        Me.xtpSINFilter.Controls.Add(Me.ucSINFilterOverview)
        Me.xtpSINFilter.Controls.Add(Me.ucSINgridFilter)
        Me.xtpSINFilter.Name = "xtpSINFilter"
        Me.xtpSINFilter.Size = New System.Drawing.Size(1196, 590)
        Me.xtpSINFilter.Text = "SIN Filter$"
        '
        'ucSINFilterOverview
        '
        Me.ucSINFilterOverview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucSINFilterOverview.Jalvevia = ""
        Me.ucSINFilterOverview.FieldType = ""
        Me.ucSINFilterOverview.GridCaption = ""
        Me.ucSINFilterOverview.Location = New System.Drawing.Point(890, 5)
        Me.ucSINFilterOverview.Name = "ucSINFilterOverview"
        Me.ucSINFilterOverview.Size = New System.Drawing.Size(300, 570)
        Me.ucSINFilterOverview.TabIndex = 1
        '
        'ucSINgridFilter
        '
        Me.ucSINgridFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ucSINgridFilter.Jalvevia = ""
        Me.ucSINgridFilter.GridType = ""
        Me.ucSINgridFilter.Id_Kopf = 0
        Me.ucSINgridFilter.Location = New System.Drawing.Point(5, 5)
        Me.ucSINgridFilter.Name = "ucSINgridFilter"
        Me.ucSINgridFilter.Size = New System.Drawing.Size(880, 570)
        Me.ucSINgridFilter.TabIndex = 0
        '
        'xtpVertrag
        '
        Me.xtpVertrag.Controls.Add(Me.acVertrag)
        Me.xtpVertrag.Controls.Add(Me.ucVertragGrid)
        Me.xtpVertrag.Name = "xtpVertrag"
        Me.xtpVertrag.Size = New System.Drawing.Size(1196, 590)
        Me.xtpVertrag.Text = "Vertrag$"
        '
        'acVertrag
        '
        Me.acVertrag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.acVertrag.Controls.Add(Me.AccordionContentContainer16)
        Me.acVertrag.Controls.Add(Me.AccordionContentContainer17)
        Me.acVertrag.Controls.Add(Me.AccordionContentContainer18)
        Me.acVertrag.Controls.Add(Me.AccordionContentContainer19)
        Me.acVertrag.Controls.Add(Me.AccordionContentContainer20)
        Me.acVertrag.Controls.Add(Me.AccordionContentContainer21)
        Me.acVertrag.Controls.Add(Me.AccordionContentContainer34)
        Me.acVertrag.Controls.Add(Me.AccordionContentContainer35)
        Me.acVertrag.Controls.Add(Me.AccordionContentContainer36)
        Me.acVertrag.Controls.Add(Me.AccordionContentContainer37)
        Me.acVertrag.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.AccordionControlElement22, Me.AccordionControlElement23, Me.AccordionControlElement24, Me.AccordionControlElement25, Me.AccordionControlElement26, Me.AccordionControlElement27, Me.AccordionControlElement34, Me.AccordionControlElement35, Me.AccordionControlElement36, Me.AccordionControlElement37})
        Me.acVertrag.ExpandElementMode = DevExpress.XtraBars.Navigation.ExpandElementMode.Single
        Me.acVertrag.Location = New System.Drawing.Point(825, 5)
        Me.acVertrag.Name = "acVertrag"
        Me.acVertrag.Size = New System.Drawing.Size(365, 580)
        Me.acVertrag.TabIndex = 13
        '
        'AccordionContentContainer16
        '
        Me.AccordionContentContainer16.Controls.Add(Me.ucVertragDetail)
        Me.AccordionContentContainer16.Name = "AccordionContentContainer16"
        Me.AccordionContentContainer16.Size = New System.Drawing.Size(346, 235)
        Me.AccordionContentContainer16.TabIndex = 1
        '
        'ucVertragDetail
        '
        Me.ucVertragDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucVertragDetail.Jalvevia = ""
        Me.ucVertragDetail.FieldType = ""
        Me.ucVertragDetail.GridCaption = ""
        Me.ucVertragDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucVertragDetail.Name = "ucVertragDetail"
        Me.ucVertragDetail.Size = New System.Drawing.Size(346, 235)
        Me.ucVertragDetail.TabIndex = 7
        '
        'AccordionContentContainer17
        '
        Me.AccordionContentContainer17.Controls.Add(Me.ucVertragOverview)
        Me.AccordionContentContainer17.Name = "AccordionContentContainer17"
        Me.AccordionContentContainer17.Size = New System.Drawing.Size(346, 201)
        Me.AccordionContentContainer17.TabIndex = 2
        '
        'ucVertragOverview
        '
        Me.ucVertragOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucVertragOverview.Jalvevia = ""
        Me.ucVertragOverview.FieldType = ""
        Me.ucVertragOverview.GridCaption = ""
        Me.ucVertragOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucVertragOverview.Name = "ucVertragOverview"
        Me.ucVertragOverview.Size = New System.Drawing.Size(346, 201)
        Me.ucVertragOverview.TabIndex = 8
        '
        'AccordionContentContainer18
        '
        Me.AccordionContentContainer18.Controls.Add(Me.ucVertragMengeDetail)
        Me.AccordionContentContainer18.Name = "AccordionContentContainer18"
        Me.AccordionContentContainer18.Size = New System.Drawing.Size(346, 157)
        Me.AccordionContentContainer18.TabIndex = 3
        '
        'ucVertragMengeDetail
        '
        Me.ucVertragMengeDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucVertragMengeDetail.Jalvevia = ""
        Me.ucVertragMengeDetail.FieldType = ""
        Me.ucVertragMengeDetail.GridCaption = ""
        Me.ucVertragMengeDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucVertragMengeDetail.Name = "ucVertragMengeDetail"
        Me.ucVertragMengeDetail.Size = New System.Drawing.Size(346, 157)
        Me.ucVertragMengeDetail.TabIndex = 9
        '
        'AccordionContentContainer19
        '
        Me.AccordionContentContainer19.Controls.Add(Me.ucVertragMengeOverview)
        Me.AccordionContentContainer19.Name = "AccordionContentContainer19"
        Me.AccordionContentContainer19.Size = New System.Drawing.Size(346, 158)
        Me.AccordionContentContainer19.TabIndex = 4
        '
        'ucVertragMengeOverview
        '
        Me.ucVertragMengeOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucVertragMengeOverview.Jalvevia = ""
        Me.ucVertragMengeOverview.FieldType = ""
        Me.ucVertragMengeOverview.GridCaption = ""
        Me.ucVertragMengeOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucVertragMengeOverview.Name = "ucVertragMengeOverview"
        Me.ucVertragMengeOverview.Size = New System.Drawing.Size(346, 158)
        Me.ucVertragMengeOverview.TabIndex = 10
        '
        'AccordionContentContainer20
        '
        Me.AccordionContentContainer20.Controls.Add(Me.ucVertragPreisDetail)
        Me.AccordionContentContainer20.Name = "AccordionContentContainer20"
        Me.AccordionContentContainer20.Size = New System.Drawing.Size(346, 185)
        Me.AccordionContentContainer20.TabIndex = 5
        '
        'ucVertragPreisDetail
        '
        Me.ucVertragPreisDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucVertragPreisDetail.Jalvevia = ""
        Me.ucVertragPreisDetail.FieldType = ""
        Me.ucVertragPreisDetail.GridCaption = ""
        Me.ucVertragPreisDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucVertragPreisDetail.Name = "ucVertragPreisDetail"
        Me.ucVertragPreisDetail.Size = New System.Drawing.Size(346, 185)
        Me.ucVertragPreisDetail.TabIndex = 11
        '
        'AccordionContentContainer21
        '
        Me.AccordionContentContainer21.Controls.Add(Me.ucVertragPreisOverview)
        Me.AccordionContentContainer21.Name = "AccordionContentContainer21"
        Me.AccordionContentContainer21.Size = New System.Drawing.Size(346, 146)
        Me.AccordionContentContainer21.TabIndex = 6
        '
        'ucVertragPreisOverview
        '
        Me.ucVertragPreisOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucVertragPreisOverview.Jalvevia = ""
        Me.ucVertragPreisOverview.FieldType = ""
        Me.ucVertragPreisOverview.GridCaption = ""
        Me.ucVertragPreisOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucVertragPreisOverview.Name = "ucVertragPreisOverview"
        Me.ucVertragPreisOverview.Size = New System.Drawing.Size(346, 146)
        Me.ucVertragPreisOverview.TabIndex = 12
        '
        'AccordionContentContainer34
        '
        Me.AccordionContentContainer34.Controls.Add(Me.ucVertragEudrDetail)
        Me.AccordionContentContainer34.Name = "AccordionContentContainer34"
        Me.AccordionContentContainer34.Size = New System.Drawing.Size(346, 147)
        Me.AccordionContentContainer34.TabIndex = 8
        '
        'ucVertragEudrDetail
        '
        Me.ucVertragEudrDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucVertragEudrDetail.Jalvevia = ""
        Me.ucVertragEudrDetail.FieldType = ""
        Me.ucVertragEudrDetail.GridCaption = ""
        Me.ucVertragEudrDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucVertragEudrDetail.Name = "ucVertragEudrDetail"
        Me.ucVertragEudrDetail.Size = New System.Drawing.Size(346, 147)
        Me.ucVertragEudrDetail.TabIndex = 14
        '
        'AccordionContentContainer35
        '
        Me.AccordionContentContainer35.Controls.Add(Me.ucVertragEudrOverview)
        Me.AccordionContentContainer35.Name = "AccordionContentContainer35"
        Me.AccordionContentContainer35.Size = New System.Drawing.Size(346, 158)
        Me.AccordionContentContainer35.TabIndex = 9
        '
        'ucVertragEudrOverview
        '
        Me.ucVertragEudrOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucVertragEudrOverview.Jalvevia = ""
        Me.ucVertragEudrOverview.FieldType = ""
        Me.ucVertragEudrOverview.GridCaption = ""
        Me.ucVertragEudrOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucVertragEudrOverview.Name = "ucVertragEudrOverview"
        Me.ucVertragEudrOverview.Size = New System.Drawing.Size(346, 158)
        Me.ucVertragEudrOverview.TabIndex = 15
        '
        'AccordionContentContainer36
        '
        Me.AccordionContentContainer36.Controls.Add(Me.ucVertragCertDetail)
        Me.AccordionContentContainer36.Name = "AccordionContentContainer36"
        Me.AccordionContentContainer36.Size = New System.Drawing.Size(346, 129)
        Me.AccordionContentContainer36.TabIndex = 10
        '
        'ucVertragCertDetail
        '
        Me.ucVertragCertDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucVertragCertDetail.Jalvevia = ""
        Me.ucVertragCertDetail.FieldType = ""
        Me.ucVertragCertDetail.GridCaption = ""
        Me.ucVertragCertDetail.Location = New System.Drawing.Point(0, 0)
        Me.ucVertragCertDetail.Name = "ucVertragCertDetail"
        Me.ucVertragCertDetail.Size = New System.Drawing.Size(346, 129)
        Me.ucVertragCertDetail.TabIndex = 16
        '
        'AccordionContentContainer37
        '
        Me.AccordionContentContainer37.Controls.Add(Me.ucVertragCertDetailOverview)
        Me.AccordionContentContainer37.Name = "AccordionContentContainer37"
        Me.AccordionContentContainer37.Size = New System.Drawing.Size(346, 181)
        Me.AccordionContentContainer37.TabIndex = 11
        '
        'ucVertragCertDetailOverview
        '
        Me.ucVertragCertDetailOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucVertragCertDetailOverview.Jalvevia = ""
        Me.ucVertragCertDetailOverview.FieldType = ""
        Me.ucVertragCertDetailOverview.GridCaption = ""
        Me.ucVertragCertDetailOverview.Location = New System.Drawing.Point(0, 0)
        Me.ucVertragCertDetailOverview.Name = "ucVertragCertDetailOverview"
        Me.ucVertragCertDetailOverview.Size = New System.Drawing.Size(346, 181)
        Me.ucVertragCertDetailOverview.TabIndex = 17
        '
        'AccordionControlElement22
        '
        Me.AccordionControlElement22.ContentContainer = Me.AccordionContentContainer16
        Me.AccordionControlElement22.Expanded = True
        Me.AccordionControlElement22.Name = "AccordionControlElement22"
        Me.AccordionControlElement22.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement22.Text = "VertragDetail$"
        '
        'AccordionControlElement23
        '
        Me.AccordionControlElement23.ContentContainer = Me.AccordionContentContainer17
        Me.AccordionControlElement23.Expanded = True
        Me.AccordionControlElement23.Name = "AccordionControlElement23"
        Me.AccordionControlElement23.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement23.Text = "VertragOverview$"
        '
        'AccordionControlElement24
        '
        Me.AccordionControlElement24.ContentContainer = Me.AccordionContentContainer18
        Me.AccordionControlElement24.Name = "AccordionControlElement24"
        Me.AccordionControlElement24.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement24.Text = "VertragMengeDetail$"
        '
        'AccordionControlElement25
        '
        Me.AccordionControlElement25.ContentContainer = Me.AccordionContentContainer19
        Me.AccordionControlElement25.Name = "AccordionControlElement25"
        Me.AccordionControlElement25.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement25.Text = "VertragMengeOverview$"
        '
        'AccordionControlElement26
        '
        Me.AccordionControlElement26.ContentContainer = Me.AccordionContentContainer20
        Me.AccordionControlElement26.Name = "AccordionControlElement26"
        Me.AccordionControlElement26.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement26.Text = "VertragPreisDetail$"
        '
        'AccordionControlElement27
        '
        Me.AccordionControlElement27.ContentContainer = Me.AccordionContentContainer21
        Me.AccordionControlElement27.Name = "AccordionControlElement27"
        Me.AccordionControlElement27.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement27.Text = "VertragPreisOverview$"
        '
        'AccordionControlElement34
        '
        Me.AccordionControlElement34.ContentContainer = Me.AccordionContentContainer34
        Me.AccordionControlElement34.Name = "AccordionControlElement34"
        Me.AccordionControlElement34.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement34.Text = "EudrDetail$"
        '
        'AccordionControlElement35
        '
        Me.AccordionControlElement35.ContentContainer = Me.AccordionContentContainer35
        Me.AccordionControlElement35.Name = "AccordionControlElement35"
        Me.AccordionControlElement35.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement35.Text = "EudrOverview$"
        '
        'AccordionControlElement36
        '
        Me.AccordionControlElement36.ContentContainer = Me.AccordionContentContainer36
        Me.AccordionControlElement36.Name = "AccordionControlElement36"
        Me.AccordionControlElement36.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement36.Text = "CertDetail$"
        '
        'AccordionControlElement37
        '
        Me.AccordionControlElement37.ContentContainer = Me.AccordionContentContainer37
        Me.AccordionControlElement37.Name = "AccordionControlElement37"
        Me.AccordionControlElement37.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement37.Text = "CertDetailOverview$"
        '
        'ucVertragGrid
        '
        Me.ucVertragGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ucVertragGrid.Id_Kopf = 0
        Me.ucVertragGrid.Location = New System.Drawing.Point(5, 5)
        Me.ucVertragGrid.Name = "ucVertragGrid"
        Me.ucVertragGrid.Size = New System.Drawing.Size(805, 580)
        Me.ucVertragGrid.TabIndex = 6
        '
        'xtpEinstelungen
        '
        Me.xtpEinstelungen.Controls.Add(Me.gcMain)
        Me.xtpEinstelungen.Name = "xtpEinstelungen"
        Me.xtpEinstelungen.Size = New System.Drawing.Size(1196, 590)
        Me.xtpEinstelungen.Text = "Allgemein$"
        '
        'gcMain
        '
        Me.gcMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcMain.Controls.Add(Me.gcArtikelSQL)
        Me.gcMain.Controls.Add(Me.gcSet2)
        Me.gcMain.Controls.Add(Me.gcSet1)
        Me.gcMain.Controls.Add(Me.ucnFotoCount)
        Me.gcMain.Controls.Add(Me.uctFilePath)
        Me.gcMain.Location = New System.Drawing.Point(5, 5)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.ShowCaption = False
        Me.gcMain.Size = New System.Drawing.Size(1184, 581)
        Me.gcMain.TabIndex = 0
        Me.gcMain.Text = "GroupControl1"
        '
        'gcArtikelSQL
        '
        Me.gcArtikelSQL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcArtikelSQL.Controls.Add(Me.meSQLArtikel)
        Me.gcArtikelSQL.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("@ID_ACL", True, ButtonImageOptions17, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "@ID_ACL", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("@ID_USERS", True, ButtonImageOptions18, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "@ID_USERS", -1)})
        Me.gcArtikelSQL.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.gcArtikelSQL.Location = New System.Drawing.Point(760, 330)
        Me.gcArtikelSQL.Name = "gcArtikelSQL"
        Me.gcArtikelSQL.Size = New System.Drawing.Size(420, 245)
        Me.gcArtikelSQL.TabIndex = 44
        Me.gcArtikelSQL.Text = "Artikelkatalog aus DB laden$"
        '
        'meSQLArtikel
        '
        Me.meSQLArtikel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meSQLArtikel.Location = New System.Drawing.Point(2, 23)
        Me.meSQLArtikel.Name = "meSQLArtikel"
        Me.meSQLArtikel.Properties.MaxLength = 2000
        Me.meSQLArtikel.Size = New System.Drawing.Size(416, 220)
        Me.meSQLArtikel.TabIndex = 45
        '
        'gcSet2
        '
        Me.gcSet2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcSet2.Controls.Add(Me.uccAbgebrochenOnline)
        Me.gcSet2.Controls.Add(Me.uccUnterbrochenOnline)
        Me.gcSet2.Controls.Add(Me.uccAbgelehntOnline)
        Me.gcSet2.Controls.Add(Me.uccAngenommenOnline)
        Me.gcSet2.Controls.Add(Me.uccStorniertOnline)
        Me.gcSet2.Controls.Add(Me.uccAuftragsendeOnline)
        Me.gcSet2.Controls.Add(Me.uccAmLieferortAngekommenOnline)
        Me.gcSet2.Controls.Add(Me.uccVerlasseRevierOnline)
        Me.gcSet2.Controls.Add(Me.uccLfsErstellenOnline)
        Me.gcSet2.Controls.Add(Me.uccFahreInsRevierOnline)
        Me.gcSet2.Controls.Add(Me.uccAuftragsbeginnOnline)
        Me.gcSet2.Controls.Add(Me.uccUnterschriftOnline)
        Me.gcSet2.Controls.Add(Me.lcOnline)
        Me.gcSet2.Controls.Add(Me.lcStatusAktivieren)
        Me.gcSet2.Controls.Add(Me.uccAuftragsbeginn)
        Me.gcSet2.Controls.Add(Me.lcManuell)
        Me.gcSet2.Controls.Add(Me.uccUnterschrift)
        Me.gcSet2.Controls.Add(Me.uccFahreInsRevier)
        Me.gcSet2.Controls.Add(Me.uccAbgebrochenManuell)
        Me.gcSet2.Controls.Add(Me.uccLfsErstellen)
        Me.gcSet2.Controls.Add(Me.uccUnterbrochenManuell)
        Me.gcSet2.Controls.Add(Me.uccVerlasseRevier)
        Me.gcSet2.Controls.Add(Me.uccAbgelehntManuell)
        Me.gcSet2.Controls.Add(Me.uccAmLieferortAngekommen)
        Me.gcSet2.Controls.Add(Me.uccAngenommenManuell)
        Me.gcSet2.Controls.Add(Me.uccAuftragsende)
        Me.gcSet2.Controls.Add(Me.uccStorniertManuell)
        Me.gcSet2.Controls.Add(Me.uccStorniert)
        Me.gcSet2.Controls.Add(Me.uccAuftragsendeManuell)
        Me.gcSet2.Controls.Add(Me.uccAngenommen)
        Me.gcSet2.Controls.Add(Me.uccAmLieferortAngekommenManuell)
        Me.gcSet2.Controls.Add(Me.uccAbgelehnt)
        Me.gcSet2.Controls.Add(Me.uccVerlasseRevierManuell)
        Me.gcSet2.Controls.Add(Me.uccUnterbrochen)
        Me.gcSet2.Controls.Add(Me.uccLfsErstellenManuell)
        Me.gcSet2.Controls.Add(Me.uccAbgebrochen)
        Me.gcSet2.Controls.Add(Me.uccFahreInsRevierManuell)
        Me.gcSet2.Controls.Add(Me.uccAuftragsbeginnManuell)
        Me.gcSet2.Controls.Add(Me.uccUnterschriftManuell)
        Me.gcSet2.Location = New System.Drawing.Point(760, 55)
        Me.gcSet2.Name = "gcSet2"
        Me.gcSet2.ShowCaption = False
        Me.gcSet2.Size = New System.Drawing.Size(420, 270)
        Me.gcSet2.TabIndex = 0
        Me.gcSet2.Text = "GroupControl1"
        '
        'uccAbgebrochenOnline
        '
        Me.uccAbgebrochenOnline.Location = New System.Drawing.Point(275, 125)
        Me.uccAbgebrochenOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgebrochenOnline.Name = "uccAbgebrochenOnline"
        Me.uccAbgebrochenOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccAbgebrochenOnline.TabIndex = 41
        Me.uccAbgebrochenOnline.ValueAlignRight = True
        Me.uccAbgebrochenOnline.ValueCaption = "Abgebrochen$"
        Me.uccAbgebrochenOnline.ValueLongVisible = False
        Me.uccAbgebrochenOnline.ValueNoCaption = True
        '
        'uccUnterbrochenOnline
        '
        Me.uccUnterbrochenOnline.Location = New System.Drawing.Point(275, 105)
        Me.uccUnterbrochenOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterbrochenOnline.Name = "uccUnterbrochenOnline"
        Me.uccUnterbrochenOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccUnterbrochenOnline.TabIndex = 40
        Me.uccUnterbrochenOnline.ValueAlignRight = True
        Me.uccUnterbrochenOnline.ValueCaption = "Unterbrochen$"
        Me.uccUnterbrochenOnline.ValueLongVisible = False
        Me.uccUnterbrochenOnline.ValueNoCaption = True
        '
        'uccAbgelehntOnline
        '
        Me.uccAbgelehntOnline.Location = New System.Drawing.Point(275, 65)
        Me.uccAbgelehntOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgelehntOnline.Name = "uccAbgelehntOnline"
        Me.uccAbgelehntOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccAbgelehntOnline.TabIndex = 38
        Me.uccAbgelehntOnline.ValueAlignRight = True
        Me.uccAbgelehntOnline.ValueCaption = "Abgelehnt$"
        Me.uccAbgelehntOnline.ValueLongVisible = False
        Me.uccAbgelehntOnline.ValueNoCaption = True
        '
        'uccAngenommenOnline
        '
        Me.uccAngenommenOnline.Location = New System.Drawing.Point(275, 45)
        Me.uccAngenommenOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAngenommenOnline.Name = "uccAngenommenOnline"
        Me.uccAngenommenOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccAngenommenOnline.TabIndex = 37
        Me.uccAngenommenOnline.ValueAlignRight = True
        Me.uccAngenommenOnline.ValueCaption = "Angenommen$"
        Me.uccAngenommenOnline.ValueLongVisible = False
        Me.uccAngenommenOnline.ValueNoCaption = True
        '
        'uccStorniertOnline
        '
        Me.uccStorniertOnline.Location = New System.Drawing.Point(275, 25)
        Me.uccStorniertOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStorniertOnline.Name = "uccStorniertOnline"
        Me.uccStorniertOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccStorniertOnline.TabIndex = 36
        Me.uccStorniertOnline.ValueAlignRight = True
        Me.uccStorniertOnline.ValueCaption = "Storniert$"
        Me.uccStorniertOnline.ValueLongVisible = False
        Me.uccStorniertOnline.ValueNoCaption = True
        '
        'uccAuftragsendeOnline
        '
        Me.uccAuftragsendeOnline.Location = New System.Drawing.Point(275, 245)
        Me.uccAuftragsendeOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsendeOnline.Name = "uccAuftragsendeOnline"
        Me.uccAuftragsendeOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccAuftragsendeOnline.TabIndex = 47
        Me.uccAuftragsendeOnline.ValueAlignRight = True
        Me.uccAuftragsendeOnline.ValueCaption = "Auftragsende$"
        Me.uccAuftragsendeOnline.ValueLongVisible = False
        Me.uccAuftragsendeOnline.ValueNoCaption = True
        '
        'uccAmLieferortAngekommenOnline
        '
        Me.uccAmLieferortAngekommenOnline.Location = New System.Drawing.Point(275, 225)
        Me.uccAmLieferortAngekommenOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAmLieferortAngekommenOnline.Name = "uccAmLieferortAngekommenOnline"
        Me.uccAmLieferortAngekommenOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccAmLieferortAngekommenOnline.TabIndex = 46
        Me.uccAmLieferortAngekommenOnline.ValueAlignRight = True
        Me.uccAmLieferortAngekommenOnline.ValueCaption = "Am Lieferort angekommen$"
        Me.uccAmLieferortAngekommenOnline.ValueLongVisible = False
        Me.uccAmLieferortAngekommenOnline.ValueNoCaption = True
        '
        'uccVerlasseRevierOnline
        '
        Me.uccVerlasseRevierOnline.Location = New System.Drawing.Point(275, 205)
        Me.uccVerlasseRevierOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccVerlasseRevierOnline.Name = "uccVerlasseRevierOnline"
        Me.uccVerlasseRevierOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccVerlasseRevierOnline.TabIndex = 45
        Me.uccVerlasseRevierOnline.ValueAlignRight = True
        Me.uccVerlasseRevierOnline.ValueCaption = "VerlasseRevier$"
        Me.uccVerlasseRevierOnline.ValueLongVisible = False
        Me.uccVerlasseRevierOnline.ValueNoCaption = True
        '
        'uccLfsErstellenOnline
        '
        Me.uccLfsErstellenOnline.Location = New System.Drawing.Point(275, 165)
        Me.uccLfsErstellenOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLfsErstellenOnline.Name = "uccLfsErstellenOnline"
        Me.uccLfsErstellenOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccLfsErstellenOnline.TabIndex = 43
        Me.uccLfsErstellenOnline.ValueAlignRight = True
        Me.uccLfsErstellenOnline.ValueCaption = "LfsErstellen$"
        Me.uccLfsErstellenOnline.ValueLongVisible = False
        Me.uccLfsErstellenOnline.ValueNoCaption = True
        '
        'uccFahreInsRevierOnline
        '
        Me.uccFahreInsRevierOnline.Location = New System.Drawing.Point(275, 145)
        Me.uccFahreInsRevierOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFahreInsRevierOnline.Name = "uccFahreInsRevierOnline"
        Me.uccFahreInsRevierOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccFahreInsRevierOnline.TabIndex = 42
        Me.uccFahreInsRevierOnline.ValueAlignRight = True
        Me.uccFahreInsRevierOnline.ValueCaption = "FahreInsRevier$"
        Me.uccFahreInsRevierOnline.ValueLongVisible = False
        Me.uccFahreInsRevierOnline.ValueNoCaption = True
        '
        'uccAuftragsbeginnOnline
        '
        Me.uccAuftragsbeginnOnline.Location = New System.Drawing.Point(275, 85)
        Me.uccAuftragsbeginnOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsbeginnOnline.Name = "uccAuftragsbeginnOnline"
        Me.uccAuftragsbeginnOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccAuftragsbeginnOnline.TabIndex = 39
        Me.uccAuftragsbeginnOnline.ValueAlignRight = True
        Me.uccAuftragsbeginnOnline.ValueCaption = "Auftragsbeginn$"
        Me.uccAuftragsbeginnOnline.ValueLongVisible = False
        Me.uccAuftragsbeginnOnline.ValueNoCaption = True
        '
        'uccUnterschriftOnline
        '
        Me.uccUnterschriftOnline.Location = New System.Drawing.Point(275, 185)
        Me.uccUnterschriftOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterschriftOnline.Name = "uccUnterschriftOnline"
        Me.uccUnterschriftOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccUnterschriftOnline.TabIndex = 44
        Me.uccUnterschriftOnline.ValueAlignRight = True
        Me.uccUnterschriftOnline.ValueCaption = "Unterschrift$"
        Me.uccUnterschriftOnline.ValueLongVisible = False
        Me.uccUnterschriftOnline.ValueNoCaption = True
        '
        'lcOnline
        '
        Me.lcOnline.Location = New System.Drawing.Point(275, 10)
        Me.lcOnline.Name = "lcOnline"
        Me.lcOnline.Size = New System.Drawing.Size(50, 13)
        Me.lcOnline.TabIndex = 35
        Me.lcOnline.Text = "Online$"
        '
        'lcStatusAktivieren
        '
        Me.lcStatusAktivieren.Location = New System.Drawing.Point(2, 10)
        Me.lcStatusAktivieren.Name = "lcStatusAktivieren"
        Me.lcStatusAktivieren.Size = New System.Drawing.Size(200, 13)
        Me.lcStatusAktivieren.TabIndex = 9
        Me.lcStatusAktivieren.Text = "Bediener darf Status aktivieren$"
        '
        'uccAuftragsbeginn
        '
        Me.uccAuftragsbeginn.Location = New System.Drawing.Point(230, 85)
        Me.uccAuftragsbeginn.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsbeginn.Name = "uccAuftragsbeginn"
        Me.uccAuftragsbeginn.Size = New System.Drawing.Size(20, 20)
        Me.uccAuftragsbeginn.TabIndex = 7
        Me.uccAuftragsbeginn.ValueAlignRight = True
        Me.uccAuftragsbeginn.ValueCaption = "Auftragsbeginn$"
        Me.uccAuftragsbeginn.ValueLongVisible = False
        Me.uccAuftragsbeginn.ValueNoCaption = True
        '
        'lcManuell
        '
        Me.lcManuell.Location = New System.Drawing.Point(225, 10)
        Me.lcManuell.Name = "lcManuell"
        Me.lcManuell.Size = New System.Drawing.Size(50, 13)
        Me.lcManuell.TabIndex = 34
        Me.lcManuell.Text = "Manuell$"
        '
        'uccUnterschrift
        '
        Me.uccUnterschrift.Location = New System.Drawing.Point(230, 185)
        Me.uccUnterschrift.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterschrift.Name = "uccUnterschrift"
        Me.uccUnterschrift.Size = New System.Drawing.Size(20, 20)
        Me.uccUnterschrift.TabIndex = 23
        Me.uccUnterschrift.ValueAlignRight = True
        Me.uccUnterschrift.ValueCaption = "Unterschrift$"
        Me.uccUnterschrift.ValueLongVisible = False
        Me.uccUnterschrift.ValueNoCaption = True
        '
        'uccFahreInsRevier
        '
        Me.uccFahreInsRevier.Location = New System.Drawing.Point(230, 145)
        Me.uccFahreInsRevier.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFahreInsRevier.Name = "uccFahreInsRevier"
        Me.uccFahreInsRevier.Size = New System.Drawing.Size(20, 20)
        Me.uccFahreInsRevier.TabIndex = 25
        Me.uccFahreInsRevier.ValueAlignRight = True
        Me.uccFahreInsRevier.ValueCaption = "FahreInsRevier$"
        Me.uccFahreInsRevier.ValueLongVisible = False
        Me.uccFahreInsRevier.ValueNoCaption = True
        '
        'uccAbgebrochenManuell
        '
        Me.uccAbgebrochenManuell.Location = New System.Drawing.Point(230, 125)
        Me.uccAbgebrochenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgebrochenManuell.Name = "uccAbgebrochenManuell"
        Me.uccAbgebrochenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAbgebrochenManuell.TabIndex = 6
        Me.uccAbgebrochenManuell.ValueAlignRight = True
        Me.uccAbgebrochenManuell.ValueCaption = "Abgebrochen$"
        Me.uccAbgebrochenManuell.ValueLongVisible = False
        Me.uccAbgebrochenManuell.ValueNoCaption = True
        '
        'uccLfsErstellen
        '
        Me.uccLfsErstellen.Location = New System.Drawing.Point(230, 165)
        Me.uccLfsErstellen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLfsErstellen.Name = "uccLfsErstellen"
        Me.uccLfsErstellen.Size = New System.Drawing.Size(20, 20)
        Me.uccLfsErstellen.TabIndex = 24
        Me.uccLfsErstellen.ValueAlignRight = True
        Me.uccLfsErstellen.ValueCaption = "LfsErstellen$"
        Me.uccLfsErstellen.ValueLongVisible = False
        Me.uccLfsErstellen.ValueNoCaption = True
        '
        'uccUnterbrochenManuell
        '
        Me.uccUnterbrochenManuell.Location = New System.Drawing.Point(230, 105)
        Me.uccUnterbrochenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterbrochenManuell.Name = "uccUnterbrochenManuell"
        Me.uccUnterbrochenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccUnterbrochenManuell.TabIndex = 5
        Me.uccUnterbrochenManuell.ValueAlignRight = True
        Me.uccUnterbrochenManuell.ValueCaption = "Unterbrochen$"
        Me.uccUnterbrochenManuell.ValueLongVisible = False
        Me.uccUnterbrochenManuell.ValueNoCaption = True
        '
        'uccVerlasseRevier
        '
        Me.uccVerlasseRevier.Location = New System.Drawing.Point(230, 205)
        Me.uccVerlasseRevier.Margin = New System.Windows.Forms.Padding(0)
        Me.uccVerlasseRevier.Name = "uccVerlasseRevier"
        Me.uccVerlasseRevier.Size = New System.Drawing.Size(20, 20)
        Me.uccVerlasseRevier.TabIndex = 20
        Me.uccVerlasseRevier.ValueAlignRight = True
        Me.uccVerlasseRevier.ValueCaption = "VerlasseRevier$"
        Me.uccVerlasseRevier.ValueLongVisible = False
        Me.uccVerlasseRevier.ValueNoCaption = True
        '
        'uccAbgelehntManuell
        '
        Me.uccAbgelehntManuell.Location = New System.Drawing.Point(230, 65)
        Me.uccAbgelehntManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgelehntManuell.Name = "uccAbgelehntManuell"
        Me.uccAbgelehntManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAbgelehntManuell.TabIndex = 3
        Me.uccAbgelehntManuell.ValueAlignRight = True
        Me.uccAbgelehntManuell.ValueCaption = "Abgelehnt$"
        Me.uccAbgelehntManuell.ValueLongVisible = False
        Me.uccAbgelehntManuell.ValueNoCaption = True
        '
        'uccAmLieferortAngekommen
        '
        Me.uccAmLieferortAngekommen.Location = New System.Drawing.Point(230, 225)
        Me.uccAmLieferortAngekommen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAmLieferortAngekommen.Name = "uccAmLieferortAngekommen"
        Me.uccAmLieferortAngekommen.Size = New System.Drawing.Size(20, 20)
        Me.uccAmLieferortAngekommen.TabIndex = 21
        Me.uccAmLieferortAngekommen.ValueAlignRight = True
        Me.uccAmLieferortAngekommen.ValueCaption = "Am Lieferort angekommen$"
        Me.uccAmLieferortAngekommen.ValueLongVisible = False
        Me.uccAmLieferortAngekommen.ValueNoCaption = True
        '
        'uccAngenommenManuell
        '
        Me.uccAngenommenManuell.Location = New System.Drawing.Point(230, 45)
        Me.uccAngenommenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAngenommenManuell.Name = "uccAngenommenManuell"
        Me.uccAngenommenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAngenommenManuell.TabIndex = 2
        Me.uccAngenommenManuell.ValueAlignRight = True
        Me.uccAngenommenManuell.ValueCaption = "Angenommen$"
        Me.uccAngenommenManuell.ValueLongVisible = False
        Me.uccAngenommenManuell.ValueNoCaption = True
        '
        'uccAuftragsende
        '
        Me.uccAuftragsende.Location = New System.Drawing.Point(230, 245)
        Me.uccAuftragsende.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsende.Name = "uccAuftragsende"
        Me.uccAuftragsende.Size = New System.Drawing.Size(20, 20)
        Me.uccAuftragsende.TabIndex = 22
        Me.uccAuftragsende.ValueAlignRight = True
        Me.uccAuftragsende.ValueCaption = "Auftragsende$"
        Me.uccAuftragsende.ValueLongVisible = False
        Me.uccAuftragsende.ValueNoCaption = True
        '
        'uccStorniertManuell
        '
        Me.uccStorniertManuell.Location = New System.Drawing.Point(230, 25)
        Me.uccStorniertManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStorniertManuell.Name = "uccStorniertManuell"
        Me.uccStorniertManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccStorniertManuell.TabIndex = 1
        Me.uccStorniertManuell.ValueAlignRight = True
        Me.uccStorniertManuell.ValueCaption = "Storniert$"
        Me.uccStorniertManuell.ValueLongVisible = False
        Me.uccStorniertManuell.ValueNoCaption = True
        '
        'uccStorniert
        '
        Me.uccStorniert.Location = New System.Drawing.Point(10, 25)
        Me.uccStorniert.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStorniert.Name = "uccStorniert"
        Me.uccStorniert.Size = New System.Drawing.Size(220, 20)
        Me.uccStorniert.TabIndex = 26
        Me.uccStorniert.ValueAlignRight = True
        Me.uccStorniert.ValueCaption = "Storniert$"
        Me.uccStorniert.ValueLongVisible = False
        Me.uccStorniert.ValueNoCaption = True
        '
        'uccAuftragsendeManuell
        '
        Me.uccAuftragsendeManuell.Location = New System.Drawing.Point(230, 245)
        Me.uccAuftragsendeManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsendeManuell.Name = "uccAuftragsendeManuell"
        Me.uccAuftragsendeManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAuftragsendeManuell.TabIndex = 15
        Me.uccAuftragsendeManuell.ValueAlignRight = True
        Me.uccAuftragsendeManuell.ValueCaption = "Auftragsende$"
        Me.uccAuftragsendeManuell.ValueLongVisible = False
        Me.uccAuftragsendeManuell.ValueNoCaption = True
        '
        'uccAngenommen
        '
        Me.uccAngenommen.Location = New System.Drawing.Point(10, 45)
        Me.uccAngenommen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAngenommen.Name = "uccAngenommen"
        Me.uccAngenommen.Size = New System.Drawing.Size(220, 20)
        Me.uccAngenommen.TabIndex = 32
        Me.uccAngenommen.ValueAlignRight = True
        Me.uccAngenommen.ValueCaption = "Angenommen$"
        Me.uccAngenommen.ValueLongVisible = False
        Me.uccAngenommen.ValueNoCaption = True
        '
        'uccAmLieferortAngekommenManuell
        '
        Me.uccAmLieferortAngekommenManuell.Location = New System.Drawing.Point(230, 225)
        Me.uccAmLieferortAngekommenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAmLieferortAngekommenManuell.Name = "uccAmLieferortAngekommenManuell"
        Me.uccAmLieferortAngekommenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAmLieferortAngekommenManuell.TabIndex = 14
        Me.uccAmLieferortAngekommenManuell.ValueAlignRight = True
        Me.uccAmLieferortAngekommenManuell.ValueCaption = "Am Lieferort angekommen$"
        Me.uccAmLieferortAngekommenManuell.ValueLongVisible = False
        Me.uccAmLieferortAngekommenManuell.ValueNoCaption = True
        '
        'uccAbgelehnt
        '
        Me.uccAbgelehnt.Location = New System.Drawing.Point(10, 65)
        Me.uccAbgelehnt.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgelehnt.Name = "uccAbgelehnt"
        Me.uccAbgelehnt.Size = New System.Drawing.Size(220, 20)
        Me.uccAbgelehnt.TabIndex = 33
        Me.uccAbgelehnt.ValueAlignRight = True
        Me.uccAbgelehnt.ValueCaption = "Abgelehnt$"
        Me.uccAbgelehnt.ValueLongVisible = False
        Me.uccAbgelehnt.ValueNoCaption = True
        '
        'uccVerlasseRevierManuell
        '
        Me.uccVerlasseRevierManuell.Location = New System.Drawing.Point(230, 205)
        Me.uccVerlasseRevierManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccVerlasseRevierManuell.Name = "uccVerlasseRevierManuell"
        Me.uccVerlasseRevierManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccVerlasseRevierManuell.TabIndex = 13
        Me.uccVerlasseRevierManuell.ValueAlignRight = True
        Me.uccVerlasseRevierManuell.ValueCaption = "VerlasseRevier$"
        Me.uccVerlasseRevierManuell.ValueLongVisible = False
        Me.uccVerlasseRevierManuell.ValueNoCaption = True
        '
        'uccUnterbrochen
        '
        Me.uccUnterbrochen.Location = New System.Drawing.Point(10, 105)
        Me.uccUnterbrochen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterbrochen.Name = "uccUnterbrochen"
        Me.uccUnterbrochen.Size = New System.Drawing.Size(220, 20)
        Me.uccUnterbrochen.TabIndex = 29
        Me.uccUnterbrochen.ValueAlignRight = True
        Me.uccUnterbrochen.ValueCaption = "Unterbrochen$"
        Me.uccUnterbrochen.ValueLongVisible = False
        Me.uccUnterbrochen.ValueNoCaption = True
        '
        'uccLfsErstellenManuell
        '
        Me.uccLfsErstellenManuell.Location = New System.Drawing.Point(230, 165)
        Me.uccLfsErstellenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLfsErstellenManuell.Name = "uccLfsErstellenManuell"
        Me.uccLfsErstellenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccLfsErstellenManuell.TabIndex = 12
        Me.uccLfsErstellenManuell.ValueAlignRight = True
        Me.uccLfsErstellenManuell.ValueCaption = "LfsErstellen$"
        Me.uccLfsErstellenManuell.ValueLongVisible = False
        Me.uccLfsErstellenManuell.ValueNoCaption = True
        '
        'uccAbgebrochen
        '
        Me.uccAbgebrochen.Location = New System.Drawing.Point(10, 124)
        Me.uccAbgebrochen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgebrochen.Name = "uccAbgebrochen"
        Me.uccAbgebrochen.Size = New System.Drawing.Size(220, 20)
        Me.uccAbgebrochen.TabIndex = 31
        Me.uccAbgebrochen.ValueAlignRight = True
        Me.uccAbgebrochen.ValueCaption = "Abgebrochen$"
        Me.uccAbgebrochen.ValueLongVisible = False
        Me.uccAbgebrochen.ValueNoCaption = True
        '
        'uccFahreInsRevierManuell
        '
        Me.uccFahreInsRevierManuell.Location = New System.Drawing.Point(230, 145)
        Me.uccFahreInsRevierManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFahreInsRevierManuell.Name = "uccFahreInsRevierManuell"
        Me.uccFahreInsRevierManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccFahreInsRevierManuell.TabIndex = 11
        Me.uccFahreInsRevierManuell.ValueAlignRight = True
        Me.uccFahreInsRevierManuell.ValueCaption = "FahreInsRevier$"
        Me.uccFahreInsRevierManuell.ValueLongVisible = False
        Me.uccFahreInsRevierManuell.ValueNoCaption = True
        '
        'uccAuftragsbeginnManuell
        '
        Me.uccAuftragsbeginnManuell.Location = New System.Drawing.Point(230, 85)
        Me.uccAuftragsbeginnManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsbeginnManuell.Name = "uccAuftragsbeginnManuell"
        Me.uccAuftragsbeginnManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAuftragsbeginnManuell.TabIndex = 8
        Me.uccAuftragsbeginnManuell.ValueAlignRight = True
        Me.uccAuftragsbeginnManuell.ValueCaption = "Auftragsbeginn$"
        Me.uccAuftragsbeginnManuell.ValueLongVisible = False
        Me.uccAuftragsbeginnManuell.ValueNoCaption = True
        '
        'uccUnterschriftManuell
        '
        Me.uccUnterschriftManuell.Location = New System.Drawing.Point(230, 185)
        Me.uccUnterschriftManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterschriftManuell.Name = "uccUnterschriftManuell"
        Me.uccUnterschriftManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccUnterschriftManuell.TabIndex = 10
        Me.uccUnterschriftManuell.ValueAlignRight = True
        Me.uccUnterschriftManuell.ValueCaption = "Unterschrift$"
        Me.uccUnterschriftManuell.ValueLongVisible = False
        Me.uccUnterschriftManuell.ValueNoCaption = True
        '
        'xtpLieferschein
        '
        Me.xtpLieferschein.Controls.Add(Me.sccLieferschein)
        Me.xtpLieferschein.Name = "xtpLieferschein"
        Me.xtpLieferschein.Size = New System.Drawing.Size(1196, 590)
        Me.xtpLieferschein.Text = "Lieferschein$"
        '
        'sccLieferschein
        '
        Me.sccLieferschein.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccLieferschein.Horizontal = False
        Me.sccLieferschein.Location = New System.Drawing.Point(0, 0)
        Me.sccLieferschein.Name = "sccLieferschein"
        Me.sccLieferschein.ShowCloseButton = DevExpress.Utils.DefaultBoolean.[True]
        '
        'sccLieferschein.Panel1
        '
        Me.sccLieferschein.Panel1.Controls.Add(Me.ucLSgrid)
        Me.sccLieferschein.Panel1.Controls.Add(Me.NavBarControl1)
        Me.sccLieferschein.Panel1.Text = "Panel1"
        '
        'sccLieferschein.Panel2
        '
        Me.sccLieferschein.Panel2.Controls.Add(Me.tcLieferschein)
        Me.sccLieferschein.Panel2.ShowCaption = True
        Me.sccLieferschein.Panel2.Text = "Detail$"
        Me.sccLieferschein.Size = New System.Drawing.Size(1196, 590)
        Me.sccLieferschein.SplitterPosition = 461
        Me.sccLieferschein.TabIndex = 1
        Me.sccLieferschein.Text = "SplitContainerControl1"
        '
        'ucLSgrid
        '
        Me.ucLSgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucLSgrid.Location = New System.Drawing.Point(164, 0)
        Me.ucLSgrid.Name = "ucLSgrid"
        Me.ucLSgrid.Size = New System.Drawing.Size(1028, 586)
        Me.ucLSgrid.TabIndex = 2
        '
        'xtpLieferscheinZuschnitt
        '
        Me.xtpLieferscheinZuschnitt.Name = "xtpLieferscheinZuschnitt"
        Me.xtpLieferscheinZuschnitt.Size = New System.Drawing.Size(1196, 590)
        Me.xtpLieferscheinZuschnitt.Text = "Lieferschein KürzenPart2$"
        '
    End Sub

End Class
