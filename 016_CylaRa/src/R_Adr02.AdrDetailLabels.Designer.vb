Partial Public Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

    ' NOTE: The following procedure is required by the Designer
    ' It can be modified using the Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        '
        'xrlSkontoTage1Data
        '
        Me.xrlSkontoTage1Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlFibuKreditorKontoData
        '
        Me.xrlFibuKreditorKontoData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.FIBU_KREDITORKONTO")})
        Me.xrlFibuKreditorKontoData.LocationFloat = New DevExpress.Utils.PointFloat(762.9995!, 369.5!)
        Me.xrlFibuKreditorKontoData.Name = "xrlFibuKreditorKontoData"
        Me.xrlFibuKreditorKontoData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFibuKreditorKontoData.SizeF = New System.Drawing.SizeF(237.0!, 23.0!)
        Me.xrlFibuKreditorKontoData.Text = "xrlFibuKreditorKontoData"
        '
        'xrlFibuDebitorKontoData
        '
        Me.xrlFibuDebitorKontoData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.FIBU_DEBITORKONTO")})
        Me.xrlFibuDebitorKontoData.LocationFloat = New DevExpress.Utils.PointFloat(762.9999!, 346.5!)
        Me.xrlFibuDebitorKontoData.Name = "xrlFibuDebitorKontoData"
        Me.xrlFibuDebitorKontoData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFibuDebitorKontoData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        Me.xrlFibuDebitorKontoData.Text = "xrlFibuDebitorKontoData"
        '
        'xrlNettoTage
        '
        Me.xrlNettoTage.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlNettoTage.LocationFloat = New DevExpress.Utils.PointFloat(599.9984!, 484.5001!)
        Me.xrlNettoTage.Name = "xrlNettoTage"
        Me.xrlNettoTage.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNettoTage.SizeF = New System.Drawing.SizeF(163.0006!, 23.0!)
        Me.xrlNettoTage.StylePriority.UseBackColor = False
        Me.xrlNettoTage.Text = "Nettotage"
        '
        'xrlSkonto2
        '
        Me.xrlSkonto2.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlSkonto2.LocationFloat = New DevExpress.Utils.PointFloat(599.9984!, 461.5001!)
        Me.xrlSkonto2.Name = "xrlSkonto2"
        Me.xrlSkonto2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkonto2.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlSkonto2.StylePriority.UseBackColor = False
        Me.xrlSkonto2.Text = "Skonto % 2"
        '
        'xrlSkontoTage2
        '
        Me.xrlSkontoTage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlSkontoTage2.LocationFloat = New DevExpress.Utils.PointFloat(599.9984!, 438.5001!)
        Me.xrlSkontoTage2.Name = "xrlSkontoTage2"
        Me.xrlSkontoTage2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkontoTage2.SizeF = New System.Drawing.SizeF(163.0006!, 23.0!)
        Me.xrlSkontoTage2.StylePriority.UseBackColor = False
        Me.xrlSkontoTage2.Text = "Skontotage 2"
        '
        'xrlSkonto1
        '
        Me.xrlSkonto1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlSkonto1.LocationFloat = New DevExpress.Utils.PointFloat(599.9984!, 415.5001!)
        Me.xrlSkonto1.Name = "xrlSkonto1"
        Me.xrlSkonto1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkonto1.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlSkonto1.StylePriority.UseBackColor = False
        Me.xrlSkonto1.Text = "Skonto % 1"
        '
        'xrlSkontoTage1
        '
        Me.xrlSkontoTage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlSkontoTage1.LocationFloat = New DevExpress.Utils.PointFloat(599.9981!, 392.5!)
        Me.xrlSkontoTage1.Name = "xrlSkontoTage1"
        Me.xrlSkontoTage1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkontoTage1.SizeF = New System.Drawing.SizeF(163.0007!, 23.0!)
        Me.xrlSkontoTage1.StylePriority.UseBackColor = False
        Me.xrlSkontoTage1.Text = "Skontotage 1"
        '
        'xrlFibuKreditorKonto
        '
        Me.xrlFibuKreditorKonto.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlFibuKreditorKonto.LocationFloat = New DevExpress.Utils.PointFloat(599.9981!, 369.5!)
        Me.xrlFibuKreditorKonto.Name = "xrlFibuKreditorKonto"
        Me.xrlFibuKreditorKonto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFibuKreditorKonto.SizeF = New System.Drawing.SizeF(162.9997!, 23.0!)
        Me.xrlFibuKreditorKonto.StylePriority.UseBackColor = False
        Me.xrlFibuKreditorKonto.Text = "FIBU Kreditorkonto"
        '
        'xrlFibuDebitorKonto
        '
        Me.xrlFibuDebitorKonto.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlFibuDebitorKonto.LocationFloat = New DevExpress.Utils.PointFloat(599.9983!, 346.5!)
        Me.xrlFibuDebitorKonto.Name = "xrlFibuDebitorKonto"
        Me.xrlFibuDebitorKonto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFibuDebitorKonto.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlFibuDebitorKonto.StylePriority.UseBackColor = False
        Me.xrlFibuDebitorKonto.Text = "FIBU Debitorkonto"
        '
        'xrlGebDatumData
        '
        Me.xrlGebDatumData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.GEBURTSDATUM", "{0:dd.MM.yyyy}")})
        Me.xrlGebDatumData.LocationFloat = New DevExpress.Utils.PointFloat(162.9994!, 530.5002!)
        Me.xrlGebDatumData.Name = "xrlGebDatumData"
        Me.xrlGebDatumData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlGebDatumData.SizeF = New System.Drawing.SizeF(236.9999!, 23.00006!)
        Me.xrlGebDatumData.Text = "xrlGebDatumData"
        '
        'xrlVOIPData
        '
        Me.xrlVOIPData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.VOIP")})
        Me.xrlVOIPData.LocationFloat = New DevExpress.Utils.PointFloat(162.9997!, 507.5002!)
        Me.xrlVOIPData.Name = "xrlVOIPData"
        Me.xrlVOIPData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlVOIPData.SizeF = New System.Drawing.SizeF(236.9999!, 23.00003!)
        Me.xrlVOIPData.Text = "xrlVOIPData"
        '
        'xrlSocialMediaData
        '
        Me.xrlSocialMediaData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.SOCIALMEDIA")})
        Me.xrlSocialMediaData.LocationFloat = New DevExpress.Utils.PointFloat(163.0002!, 484.5002!)
        Me.xrlSocialMediaData.Name = "xrlSocialMediaData"
        Me.xrlSocialMediaData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSocialMediaData.SizeF = New System.Drawing.SizeF(236.9998!, 23.0!)
        Me.xrlSocialMediaData.Text = "xrlSocialMediaData"
        '
        'xrlInternetData
        '
        Me.xrlInternetData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.INTERNET")})
        Me.xrlInternetData.LocationFloat = New DevExpress.Utils.PointFloat(163.0002!, 461.5002!)
        Me.xrlInternetData.Name = "xrlInternetData"
        Me.xrlInternetData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlInternetData.SizeF = New System.Drawing.SizeF(236.9998!, 22.99997!)
        Me.xrlInternetData.Text = "xrlInternetData"
        '
        'xrlGeburtsDatum
        '
        Me.xrlGeburtsDatum.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlGeburtsDatum.LocationFloat = New DevExpress.Utils.PointFloat(0!, 530.5002!)
        Me.xrlGeburtsDatum.Name = "xrlGeburtsDatum"
        Me.xrlGeburtsDatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlGeburtsDatum.SizeF = New System.Drawing.SizeF(162.9994!, 22.99994!)
        Me.xrlGeburtsDatum.StylePriority.UseBackColor = False
        Me.xrlGeburtsDatum.Text = "Geburtsdatum"
        '
        'xrlVOIP
        '
        Me.xrlVOIP.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlVOIP.LocationFloat = New DevExpress.Utils.PointFloat(0!, 507.5001!)
        Me.xrlVOIP.Name = "xrlVOIP"
        Me.xrlVOIP.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlVOIP.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlVOIP.StylePriority.UseBackColor = False
        Me.xrlVOIP.Text = "Internet-Telefon"
        '
        'xrlSocialMedia
        '
        Me.xrlSocialMedia.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlSocialMedia.LocationFloat = New DevExpress.Utils.PointFloat(0!, 484.5001!)
        Me.xrlSocialMedia.Name = "xrlSocialMedia"
        Me.xrlSocialMedia.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSocialMedia.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlSocialMedia.StylePriority.UseBackColor = False
        Me.xrlSocialMedia.Text = "Socialmedia"
        '
        'xrlInternet
        '
        Me.xrlInternet.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlInternet.LocationFloat = New DevExpress.Utils.PointFloat(0!, 461.5!)
        Me.xrlInternet.Name = "xrlInternet"
        Me.xrlInternet.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlInternet.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlInternet.StylePriority.UseBackColor = False
        Me.xrlInternet.Text = "Homepage"
        '
        'xrlNat_LILangData
        '
        Me.xrlNat_LILangData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.T_NATIONEN_LILANG")})
        Me.xrlNat_LILangData.LocationFloat = New DevExpress.Utils.PointFloat(243.0006!, 438.5001!)
        Me.xrlNat_LILangData.Name = "xrlNat_LILangData"
        Me.xrlNat_LILangData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNat_LILangData.SizeF = New System.Drawing.SizeF(156.9994!, 23.0!)
        Me.xrlNat_LILangData.Text = "xrlNat_LILangData"
        '
        'xrlNat_LIKurzData
        '
        Me.xrlNat_LIKurzData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.T_NATIONEN_LIKURZ_NATIO")})
        Me.xrlNat_LIKurzData.LocationFloat = New DevExpress.Utils.PointFloat(162.9997!, 438.5!)
        Me.xrlNat_LIKurzData.Name = "xrlNat_LIKurzData"
        Me.xrlNat_LIKurzData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNat_LIKurzData.SizeF = New System.Drawing.SizeF(80.00078!, 23.0!)
        Me.xrlNat_LIKurzData.Text = "xrlNat_LIKurzData"
        '
        'xrlORT_LIData
        '
        Me.xrlORT_LIData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.ORT_LI")})
        Me.xrlORT_LIData.LocationFloat = New DevExpress.Utils.PointFloat(163.0002!, 415.5002!)
        Me.xrlORT_LIData.Name = "xrlORT_LIData"
        Me.xrlORT_LIData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlORT_LIData.SizeF = New System.Drawing.SizeF(236.9998!, 23.0!)
        Me.xrlORT_LIData.Text = "xrlORT_LIData"
        '
        'xrlPLZ_LIData
        '
        Me.xrlPLZ_LIData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.PLZ_LI")})
        Me.xrlPLZ_LIData.LocationFloat = New DevExpress.Utils.PointFloat(163.0002!, 392.5001!)
        Me.xrlPLZ_LIData.Name = "xrlPLZ_LIData"
        Me.xrlPLZ_LIData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlPLZ_LIData.SizeF = New System.Drawing.SizeF(236.9998!, 23.0!)
        Me.xrlPLZ_LIData.Text = "xrlPLZ_LIData"
        '
        'xrlStrasse_LIData
        '
        Me.xrlStrasse_LIData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.STRASSE_LI")})
        Me.xrlStrasse_LIData.LocationFloat = New DevExpress.Utils.PointFloat(162.9997!, 369.5001!)
        Me.xrlStrasse_LIData.Name = "xrlStrasse_LIData"
        Me.xrlStrasse_LIData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlStrasse_LIData.SizeF = New System.Drawing.SizeF(236.9998!, 23.0!)
        Me.xrlStrasse_LIData.Text = "xrlStrasse_LIData"
        '
        'xrlGUIDData
        '
        Me.xrlGUIDData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.GUID")})
        Me.xrlGUIDData.LocationFloat = New DevExpress.Utils.PointFloat(163.0002!, 346.5!)
        Me.xrlGUIDData.Name = "xrlGUIDData"
        Me.xrlGUIDData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlGUIDData.SizeF = New System.Drawing.SizeF(236.9998!, 23.0!)
        Me.xrlGUIDData.Text = "xrlGUIDData"
        '
        'xrlNationen_LI
        '
        Me.xrlNationen_LI.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlNationen_LI.LocationFloat = New DevExpress.Utils.PointFloat(0!, 438.5!)
        Me.xrlNationen_LI.Name = "xrlNationen_LI"
        Me.xrlNationen_LI.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNationen_LI.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlNationen_LI.StylePriority.UseBackColor = False
        Me.xrlNationen_LI.Text = "Liefer-Nation"
        '
        'xrlORT_LI
        '
        Me.xrlORT_LI.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlORT_LI.LocationFloat = New DevExpress.Utils.PointFloat(0!, 415.5!)
        Me.xrlORT_LI.Name = "xrlORT_LI"
        Me.xrlORT_LI.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlORT_LI.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlORT_LI.StylePriority.UseBackColor = False
        Me.xrlORT_LI.Text = "Liefer-Ort"
        '
        'xrlPLZ_LI
        '
        Me.xrlPLZ_LI.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlPLZ_LI.LocationFloat = New DevExpress.Utils.PointFloat(0!, 392.5!)
        Me.xrlPLZ_LI.Name = "xrlPLZ_LI"
        Me.xrlPLZ_LI.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlPLZ_LI.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlPLZ_LI.StylePriority.UseBackColor = False
        Me.xrlPLZ_LI.Text = "Liefer-PLZ"
        '
        'xrlStrasse_LI
        '
        Me.xrlStrasse_LI.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlStrasse_LI.LocationFloat = New DevExpress.Utils.PointFloat(0!, 369.5!)
        Me.xrlStrasse_LI.Name = "xrlStrasse_LI"
        Me.xrlStrasse_LI.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlStrasse_LI.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlStrasse_LI.StylePriority.UseBackColor = False
        Me.xrlStrasse_LI.Text = "Liefer-Strasse-Postfach"
        '
        'xrlGUID
        '
        Me.xrlGUID.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlGUID.LocationFloat = New DevExpress.Utils.PointFloat(0!, 346.5!)
        Me.xrlGUID.Name = "xrlGUID"
        Me.xrlGUID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlGUID.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlGUID.StylePriority.UseBackColor = False
        Me.xrlGUID.Text = "GUID"
        '
        'xrlBearbData
        '
        Me.xrlBearbData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.DATUM_ANDERUNG", "{0:dd.MM.yyyy}")})
        Me.xrlBearbData.LocationFloat = New DevExpress.Utils.PointFloat(762.9984!, 301.6249!)
        Me.xrlBearbData.Name = "xrlBearbData"
        Me.xrlBearbData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBearbData.SizeF = New System.Drawing.SizeF(80.00128!, 23.0!)
        Me.xrlBearbData.Text = "xrlBearbData"
        '
        'xrlBenutNameData
        '
        Me.xrlBenutNameData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.USERS_ANDKURZ")})
        Me.xrlBenutNameData.LocationFloat = New DevExpress.Utils.PointFloat(762.9998!, 278.625!)
        Me.xrlBenutNameData.Name = "xrlBenutNameData"
        Me.xrlBenutNameData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBenutNameData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        Me.xrlBenutNameData.Text = "xrlBenutNameData"
        '
        'xrlErstelData
        '
        Me.xrlErstelData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.DATUM", "{0:dd.MM.yyyy}")})
        Me.xrlErstelData.LocationFloat = New DevExpress.Utils.PointFloat(762.9998!, 255.6249!)
        Me.xrlErstelData.Name = "xrlErstelData"
        Me.xrlErstelData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlErstelData.SizeF = New System.Drawing.SizeF(79.99988!, 22.99998!)
        Me.xrlErstelData.Text = "xrlErstelData"
        '
        'xrlErstNameData
        '
        Me.xrlErstNameData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.USERSKURZ")})
        Me.xrlErstNameData.LocationFloat = New DevExpress.Utils.PointFloat(762.9988!, 232.6249!)
        Me.xrlErstNameData.Name = "xrlErstNameData"
        Me.xrlErstNameData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlErstNameData.SizeF = New System.Drawing.SizeF(237.001!, 23.0!)
        Me.xrlErstNameData.Text = "xrlErstNameData"
        '
        'xrlBearbeitung
        '
        Me.xrlBearbeitung.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlBearbeitung.LocationFloat = New DevExpress.Utils.PointFloat(599.9987!, 301.6249!)
        Me.xrlBearbeitung.Name = "xrlBearbeitung"
        Me.xrlBearbeitung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBearbeitung.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlBearbeitung.StylePriority.UseBackColor = False
        Me.xrlBearbeitung.Text = "lezte Bearbeitung am"
        '
        'xrlBenutzerName
        '
        Me.xrlBenutzerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlBenutzerName.LocationFloat = New DevExpress.Utils.PointFloat(599.9987!, 278.625!)
        Me.xrlBenutzerName.Name = "xrlBenutzerName"
        Me.xrlBenutzerName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBenutzerName.SizeF = New System.Drawing.SizeF(162.9999!, 23.0!)
        Me.xrlBenutzerName.StylePriority.UseBackColor = False
        Me.xrlBenutzerName.Text = "letzter Bearbeiter"
        '
        'xrlErstellung
        '
        Me.xrlErstellung.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlErstellung.LocationFloat = New DevExpress.Utils.PointFloat(599.9987!, 255.625!)
        Me.xrlErstellung.Name = "xrlErstellung"
        Me.xrlErstellung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlErstellung.SizeF = New System.Drawing.SizeF(162.9999!, 22.99997!)
        Me.xrlErstellung.StylePriority.UseBackColor = False
        Me.xrlErstellung.Text = "Erstellung"
        '
        'xrlErstellerName
        '
        Me.xrlErstellerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlErstellerName.LocationFloat = New DevExpress.Utils.PointFloat(599.9987!, 232.6249!)
        Me.xrlErstellerName.Name = "xrlErstellerName"
        Me.xrlErstellerName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlErstellerName.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlErstellerName.StylePriority.UseBackColor = False
        Me.xrlErstellerName.Text = "Ersteller"
        '
        'xrlACLLangData
        '
        Me.xrlACLLangData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.ACLLANG")})
        Me.xrlACLLangData.LocationFloat = New DevExpress.Utils.PointFloat(842.9998!, 186.625!)
        Me.xrlACLLangData.Name = "xrlACLLangData"
        Me.xrlACLLangData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlACLLangData.SizeF = New System.Drawing.SizeF(157.0!, 23.0!)
        Me.xrlACLLangData.Text = "xrlACLLangData"
        '
        'xrlACLOrgLangData
        '
        Me.xrlACLOrgLangData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.ACL_ORGLANG")})
        Me.xrlACLOrgLangData.LocationFloat = New DevExpress.Utils.PointFloat(842.9998!, 163.625!)
        Me.xrlACLOrgLangData.Name = "xrlACLOrgLangData"
        Me.xrlACLOrgLangData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlACLOrgLangData.SizeF = New System.Drawing.SizeF(157.0!, 23.0!)
        Me.xrlACLOrgLangData.Text = "xrlACLOrgLangData"
        '
        'xrlACLKurzData
        '
        Me.xrlACLKurzData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.ACLKURZ")})
        Me.xrlACLKurzData.LocationFloat = New DevExpress.Utils.PointFloat(762.9998!, 186.625!)
        Me.xrlACLKurzData.Name = "xrlACLKurzData"
        Me.xrlACLKurzData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlACLKurzData.SizeF = New System.Drawing.SizeF(79.99994!, 23.0!)
        Me.xrlACLKurzData.Text = "xrlACLKurzData"
        '
        'xrlACL
        '
        Me.xrlACL.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlACL.LocationFloat = New DevExpress.Utils.PointFloat(599.9987!, 186.625!)
        Me.xrlACL.Name = "xrlACL"
        Me.xrlACL.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlACL.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlACL.StylePriority.UseBackColor = False
        Me.xrlACL.Text = "Org.Einheit Ersteller"
        '
        'xrlACLOrgKurzData
        '
        Me.xrlACLOrgKurzData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.ACL_ORGKURZ")})
        Me.xrlACLOrgKurzData.LocationFloat = New DevExpress.Utils.PointFloat(762.9998!, 163.625!)
        Me.xrlACLOrgKurzData.Name = "xrlACLOrgKurzData"
        Me.xrlACLOrgKurzData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlACLOrgKurzData.SizeF = New System.Drawing.SizeF(80.0!, 23.0!)
        Me.xrlACLOrgKurzData.Text = "xrlACLOrgKurzData"
        '
        'xrlACLOrg
        '
        Me.xrlACLOrg.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlACLOrg.LocationFloat = New DevExpress.Utils.PointFloat(599.9987!, 163.625!)
        Me.xrlACLOrg.Name = "xrlACLOrg"
        Me.xrlACLOrg.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlACLOrg.SizeF = New System.Drawing.SizeF(163.0001!, 23.0!)
        Me.xrlACLOrg.StylePriority.UseBackColor = False
        Me.xrlACLOrg.Text = "Org. Einheit verwendbar"
        '
        'xrlEmailData
        '
        Me.xrlEmailData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.EMAIL")})
        Me.xrlEmailData.LocationFloat = New DevExpress.Utils.PointFloat(762.9988!, 117.625!)
        Me.xrlEmailData.Name = "xrlEmailData"
        Me.xrlEmailData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlEmailData.SizeF = New System.Drawing.SizeF(237.001!, 23.0!)
        Me.xrlEmailData.Text = "xrlEmailData"
        '
        'xrlEmail
        '
        Me.xrlEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlEmail.LocationFloat = New DevExpress.Utils.PointFloat(599.9989!, 117.625!)
        Me.xrlEmail.Name = "xrlEmail"
        Me.xrlEmail.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlEmail.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlEmail.StylePriority.UseBackColor = False
        Me.xrlEmail.Text = "Email"
        '
        'xrlMobilData
        '
        Me.xrlMobilData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.MOBIL")})
        Me.xrlMobilData.LocationFloat = New DevExpress.Utils.PointFloat(762.9988!, 94.625!)
        Me.xrlMobilData.Name = "xrlMobilData"
        Me.xrlMobilData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMobilData.SizeF = New System.Drawing.SizeF(237.001!, 23.0!)
        Me.xrlMobilData.Text = "xrlMobilData"
        '
        'xrlMobil
        '
        Me.xrlMobil.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlMobil.LocationFloat = New DevExpress.Utils.PointFloat(599.9988!, 94.625!)
        Me.xrlMobil.Name = "xrlMobil"
        Me.xrlMobil.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMobil.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlMobil.StylePriority.UseBackColor = False
        Me.xrlMobil.Text = "Mobil"
        '
        'xrlLandLangData
        '
        Me.xrlLandLangData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.T_LANDKREISLANG")})
        Me.xrlLandLangData.LocationFloat = New DevExpress.Utils.PointFloat(243.0!, 301.6249!)
        Me.xrlLandLangData.Name = "xrlLandLangData"
        Me.xrlLandLangData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLandLangData.SizeF = New System.Drawing.SizeF(156.9994!, 23.0!)
        Me.xrlLandLangData.Text = "xrlLandLangData"
        '
        'xrlLandNummData
        '
        Me.xrlLandNummData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.T_LANDKREISNUMMER")})
        Me.xrlLandNummData.LocationFloat = New DevExpress.Utils.PointFloat(162.9996!, 301.6249!)
        Me.xrlLandNummData.Name = "xrlLandNummData"
        Me.xrlLandNummData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLandNummData.SizeF = New System.Drawing.SizeF(80.00046!, 23.0!)
        Me.xrlLandNummData.Text = "xrlLandNummData"
        '
        'xrlBundesLangData
        '
        Me.xrlBundesLangData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.T_BUNDESLANDLANG")})
        Me.xrlBundesLangData.LocationFloat = New DevExpress.Utils.PointFloat(243.0!, 278.625!)
        Me.xrlBundesLangData.Name = "xrlBundesLangData"
        Me.xrlBundesLangData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBundesLangData.SizeF = New System.Drawing.SizeF(156.9995!, 23.0!)
        Me.xrlBundesLangData.Text = "xrlBundesLangData"
        '
        'xrlBundesKurzData
        '
        Me.xrlBundesKurzData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.T_BUNDESLANDKURZ")})
        Me.xrlBundesKurzData.LocationFloat = New DevExpress.Utils.PointFloat(162.9996!, 278.625!)
        Me.xrlBundesKurzData.Name = "xrlBundesKurzData"
        Me.xrlBundesKurzData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBundesKurzData.SizeF = New System.Drawing.SizeF(80.00044!, 23.0!)
        Me.xrlBundesKurzData.Text = "xrlBundesKurzData"
        '
        'xrlLandkreis
        '
        Me.xrlLandkreis.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlLandkreis.LocationFloat = New DevExpress.Utils.PointFloat(0!, 301.625!)
        Me.xrlLandkreis.Name = "xrlLandkreis"
        Me.xrlLandkreis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLandkreis.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlLandkreis.StylePriority.UseBackColor = False
        Me.xrlLandkreis.Text = "Landkreis/Bezirk"
        '
        'xrlBundesland
        '
        Me.xrlBundesland.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlBundesland.LocationFloat = New DevExpress.Utils.PointFloat(0!, 278.625!)
        Me.xrlBundesland.Name = "xrlBundesland"
        Me.xrlBundesland.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBundesland.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlBundesland.StylePriority.UseBackColor = False
        Me.xrlBundesland.Text = "Bundesland"
        '
        'xrlNatLangData
        '
        Me.xrlNatLangData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.T_NATIONENLANG")})
        Me.xrlNatLangData.LocationFloat = New DevExpress.Utils.PointFloat(243.0!, 255.6249!)
        Me.xrlNatLangData.Name = "xrlNatLangData"
        Me.xrlNatLangData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNatLangData.SizeF = New System.Drawing.SizeF(156.9997!, 22.99998!)
        Me.xrlNatLangData.Text = "xrlNatLangData"
        '
        'xrlNatKurzData
        '
        Me.xrlNatKurzData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.T_NATIONENKURZ_NATIO")})
        Me.xrlNatKurzData.LocationFloat = New DevExpress.Utils.PointFloat(163.0!, 255.6249!)
        Me.xrlNatKurzData.Name = "xrlNatKurzData"
        Me.xrlNatKurzData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNatKurzData.SizeF = New System.Drawing.SizeF(80.00002!, 22.99998!)
        Me.xrlNatKurzData.Text = "xrlNatKurzData"
        '
        'xrlNationen
        '
        Me.xrlNationen.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlNationen.LocationFloat = New DevExpress.Utils.PointFloat(0!, 255.625!)
        Me.xrlNationen.Name = "xrlNationen"
        Me.xrlNationen.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNationen.SizeF = New System.Drawing.SizeF(162.9996!, 22.99998!)
        Me.xrlNationen.StylePriority.UseBackColor = False
        Me.xrlNationen.Text = "Nation"
        '
        'xrlStrasseData
        '
        Me.xrlStrasseData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.STRASSE")})
        Me.xrlStrasseData.LocationFloat = New DevExpress.Utils.PointFloat(162.9996!, 186.625!)
        Me.xrlStrasseData.Name = "xrlStrasseData"
        Me.xrlStrasseData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlStrasseData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        Me.xrlStrasseData.Text = "xrlStrasseData"
        '
        'xrlStrasse
        '
        Me.xrlStrasse.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlStrasse.LocationFloat = New DevExpress.Utils.PointFloat(0!, 186.625!)
        Me.xrlStrasse.Name = "xrlStrasse"
        Me.xrlStrasse.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlStrasse.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlStrasse.StylePriority.UseBackColor = False
        Me.xrlStrasse.Text = "Strasse"
        '
        'xrlORTData
        '
        Me.xrlORTData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.ORT")})
        Me.xrlORTData.LocationFloat = New DevExpress.Utils.PointFloat(162.9996!, 232.6249!)
        Me.xrlORTData.Name = "xrlORTData"
        Me.xrlORTData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlORTData.SizeF = New System.Drawing.SizeF(237.0003!, 22.99998!)
        Me.xrlORTData.Text = "xrlORTData"
        '
        'xrlPLZData
        '
        Me.xrlPLZData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.PLZ")})
        Me.xrlPLZData.LocationFloat = New DevExpress.Utils.PointFloat(163.0!, 209.625!)
        Me.xrlPLZData.Name = "xrlPLZData"
        Me.xrlPLZData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlPLZData.SizeF = New System.Drawing.SizeF(80.00044!, 23.0!)
        Me.xrlPLZData.Text = "xrlPLZData"
        '
        'xrlORT
        '
        Me.xrlORT.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlORT.LocationFloat = New DevExpress.Utils.PointFloat(0!, 232.625!)
        Me.xrlORT.Name = "xrlORT"
        Me.xrlORT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlORT.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlORT.StylePriority.UseBackColor = False
        Me.xrlORT.Text = "ORT"
        '
        'xrlPLZ
        '
        Me.xrlPLZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlPLZ.LocationFloat = New DevExpress.Utils.PointFloat(0!, 209.625!)
        Me.xrlPLZ.Name = "xrlPLZ"
        Me.xrlPLZ.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlPLZ.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlPLZ.StylePriority.UseBackColor = False
        Me.xrlPLZ.Text = "PLZ"
        '
        'xrlNameData
        '
        Me.xrlNameData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.NAME")})
        Me.xrlNameData.LocationFloat = New DevExpress.Utils.PointFloat(162.9996!, 163.625!)
        Me.xrlNameData.Name = "xrlNameData"
        Me.xrlNameData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNameData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        Me.xrlNameData.Text = "xrlNameData"
        '
        'xrlVornameData
        '
        Me.xrlVornameData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.VORNAME")})
        Me.xrlVornameData.LocationFloat = New DevExpress.Utils.PointFloat(162.9996!, 140.625!)
        Me.xrlVornameData.Name = "xrlVornameData"
        Me.xrlVornameData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlVornameData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        Me.xrlVornameData.Text = "xrlVornameData"
        '
        'xrlName
        '
        Me.xrlName.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlName.LocationFloat = New DevExpress.Utils.PointFloat(0!, 163.625!)
        Me.xrlName.Name = "xrlName"
        Me.xrlName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlName.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlName.StylePriority.UseBackColor = False
        Me.xrlName.Text = "Name"
        '
        'xrlVorname
        '
        Me.xrlVorname.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlVorname.LocationFloat = New DevExpress.Utils.PointFloat(0!, 140.625!)
        Me.xrlVorname.Name = "xrlVorname"
        Me.xrlVorname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlVorname.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlVorname.StylePriority.UseBackColor = False
        Me.xrlVorname.Text = "Vorname"
        '
        'xrlAnredeData
        '
        Me.xrlAnredeData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.ANREDE")})
        Me.xrlAnredeData.LocationFloat = New DevExpress.Utils.PointFloat(162.9996!, 117.625!)
        Me.xrlAnredeData.Name = "xrlAnredeData"
        Me.xrlAnredeData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAnredeData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        Me.xrlAnredeData.Text = "xrlAnredeData"
        '
        'xrlAnrede
        '
        Me.xrlAnrede.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlAnrede.LocationFloat = New DevExpress.Utils.PointFloat(0!, 117.625!)

    End Sub

End Class
