Partial Public Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Hinweis:  Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Me.xrtcGemarkOrtsData.Name = "xrtcGemarkOrtsData"
        Me.xrtcGemarkOrtsData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcGemarkOrtsData.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkOrtsData.Text = "xrtcGemarkOrtsData"
        Me.xrtcGemarkOrtsData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkOrtsData.Weight = 0.5999999993429698R
        '
        'xrtcGemarkHektData
        '
        Me.xrtcGemarkHektData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HEKTAR]")})
        Me.xrtcGemarkHektData.Multiline = True
        Me.xrtcGemarkHektData.Name = "xrtcGemarkHektData"
        Me.xrtcGemarkHektData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcGemarkHektData.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkHektData.Text = "xrtcGemarkHektData"
        Me.xrtcGemarkHektData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcGemarkHektData.Weight = 0.2999999993429696R
        '
        'rhbGemark
        '
        Me.rhbGemark.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlGemark})
        Me.rhbGemark.HeightF = 58.0!
        Me.rhbGemark.Name = "rhbGemark"
        Me.rhbGemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(0!, 0!, 0!, 0!, 100.0!)
        Me.rhbGemark.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlGemark
        '
        Me.xrlGemark.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlGemark.Name = "xrlGemark"
        Me.xrlGemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlGemark.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlGemark.StylePriority.UseFont = False
        Me.xrlGemark.Text = "Gemarkungen"
        Me.xrlGemark.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ghbGemark
        '
        Me.ghbGemark.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtGemark})
        Me.ghbGemark.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbGemark.HeightF = 25.0!
        Me.ghbGemark.Name = "ghbGemark"
        Me.ghbGemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(0!, 0!, 0!, 0!, 100.0!)
        Me.ghbGemark.RepeatEveryPage = True
        Me.ghbGemark.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtGemark
        '
        Me.xrtGemark.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtGemark.Name = "xrtGemark"
        Me.xrtGemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(1.0!, 1.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtGemark.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrGemark})
        Me.xrtGemark.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtGemark.StylePriority.UseBackColor = False
        Me.xrtGemark.StylePriority.UseBorderColor = False
        Me.xrtGemark.StylePriority.UseBorders = False
        Me.xrtGemark.StylePriority.UseForeColor = False
        Me.xrtGemark.StylePriority.UsePadding = False
        Me.xrtGemark.StylePriority.UseTextAlignment = False
        Me.xrtGemark.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrGemark
        '
        Me.xrtrGemark.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcGemarkOrg, Me.xrtcGemark, Me.xrtcGemarkFlurstuck, Me.xrtcGemarkGemeinde, Me.xrtcGemarkOrtsname, Me.xrtcGemarkHektar})
        Me.xrtrGemark.Name = "xrtrGemark"
        Me.xrtrGemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(0!, 0!, 0!, 0!, 100.0!)
        Me.xrtrGemark.StylePriority.UseBackColor = False
        Me.xrtrGemark.StylePriority.UseFont = False
        Me.xrtrGemark.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrGemark.Weight = 1.0R
        '
        'xrtcGemarkOrg
        '
        Me.xrtcGemarkOrg.Name = "xrtcGemarkOrg"
        Me.xrtcGemarkOrg.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcGemarkOrg.StylePriority.UseBackColor = False
        Me.xrtcGemarkOrg.StylePriority.UseBorderColor = False
        Me.xrtcGemarkOrg.Text = "Org.Einheit"
        Me.xrtcGemarkOrg.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcGemarkOrg.Weight = 0.30000002670288095R
        '
        'xrtcGemark
        '
        Me.xrtcGemark.Multiline = True
        Me.xrtcGemark.Name = "xrtcGemark"
        Me.xrtcGemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcGemark.StylePriority.UseBackColor = False
        Me.xrtcGemark.StylePriority.UseBorderColor = False
        Me.xrtcGemark.Text = "Gemarkung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.xrtcGemark.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcGemark.Weight = 0.7020000038146971R
        '
        'xrtcGemarkFlurstuck
        '
        Me.xrtcGemarkFlurstuck.Multiline = True
        Me.xrtcGemarkFlurstuck.Name = "xrtcGemarkFlurstuck"
        Me.xrtcGemarkFlurstuck.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcGemarkFlurstuck.Text = "Flurstück" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.xrtcGemarkFlurstuck.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcGemarkFlurstuck.Weight = 0.49800000762939445R
        '
        'xrtcGemarkGemeinde
        '
        Me.xrtcGemarkGemeinde.Multiline = True
        Me.xrtcGemarkGemeinde.Name = "xrtcGemarkGemeinde"
        Me.xrtcGemarkGemeinde.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcGemarkGemeinde.StylePriority.UseBackColor = False
        Me.xrtcGemarkGemeinde.StylePriority.UseBorderColor = False
        Me.xrtcGemarkGemeinde.Text = "Gemeinde" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.xrtcGemarkGemeinde.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcGemarkGemeinde.Weight = 0.5999999618530274R
        '
        'xrtcGemarkOrtsname
        '
        Me.xrtcGemarkOrtsname.Multiline = True
        Me.xrtcGemarkOrtsname.Name = "xrtcGemarkOrtsname"
        Me.xrtcGemarkOrtsname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcGemarkOrtsname.Text = "Ortsname" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.xrtcGemarkOrtsname.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcGemarkOrtsname.Weight = 0.6000000228881834R
        '
        'xrtcGemarkHektar
        '
        Me.xrtcGemarkHektar.Multiline = True
        Me.xrtcGemarkHektar.Name = "xrtcGemarkHektar"
        Me.xrtcGemarkHektar.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcGemarkHektar.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkHektar.Text = "Hektar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.xrtcGemarkHektar.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcGemarkHektar.Weight = 0.29999997711181636R
        '
        'pID_ADRs
        '
        Me.pID_ADRs.Description = "ID_ADRs"
        Me.pID_ADRs.Name = "pID_ADRs"
        Me.pID_ADRs.Visible = False
        '
        'pID_KLEINKUNDE_VERM
        '
        Me.pID_KLEINKUNDE_VERM.Description = "ID_KLEINKUNDE_VERM"
        Me.pID_KLEINKUNDE_VERM.Name = "pID_KLEINKUNDE_VERM"
        Me.pID_KLEINKUNDE_VERM.Type = GetType(Integer)
        Me.pID_KLEINKUNDE_VERM.ValueInfo = "0"
        Me.pID_KLEINKUNDE_VERM.Visible = False
        '
        'pID_ACL
        '
        Me.pID_ACL.Description = "ID_ACL"
        Me.pID_ACL.Name = "pID_ACL"
        Me.pID_ACL.Type = GetType(Integer)
        Me.pID_ACL.ValueInfo = "0"
        Me.pID_ACL.Visible = False
        '
        'pID_USERS
        '
        Me.pID_USERS.Description = "ID_USERS"
        Me.pID_USERS.Name = "pID_USERS"
        Me.pID_USERS.Type = GetType(Integer)
        Me.pID_USERS.ValueInfo = "0"
        Me.pID_USERS.Visible = False
        '
        'R_Adr02
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbAdr, Me.TopMargin, Me.BottomMargin, Me.drbAnspp, Me.drbBank, Me.drbZertif, Me.drbBeitr, Me.drbGebuh, Me.drbJour, Me.drbDokum, Me.drbBelege, Me.drbWald, Me.drbGemark})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_REP_ADR_SEL"
        Me.DataSource = Me.sdsReport
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!)
        Me.Landscape = True
        Me.Margins = New DevExpress.Drawing.DXMargins(51.0!, 49.0!, 134.0!, 100.0!)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pID_ADRs, Me.pID_KLEINKUNDE_VERM, Me.pID_ACL, Me.pID_USERS})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "22.1"
        CType(Me.xrtAnspData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtAnsp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtBankData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtBank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtZertifData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtZertif, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtBeitrData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtBeitr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtGebuhData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtGebuh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtJourData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtJour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtDokumData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtDokum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtBelegeData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtBelege, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtWO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtGemarkData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtGemark, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

End Class
