Partial Public Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Designer möglich.  Das Bearbeiten mittels Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.xrlSkonto1Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SKONTO1]")})
        Me.xrlSkonto1Data.LocationFloat = New DevExpress.Utils.PointFloat(762.9995!, 415.5!)
        Me.xrlSkonto1Data.Name = "xrlSkonto1Data"
        Me.xrlSkonto1Data.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlSkonto1Data.SizeF = New System.Drawing.SizeF(80.00061!, 23.0!)
        Me.xrlSkonto1Data.Text = "xrlSkonto1Data"
        Me.xrlSkonto1Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlSkontoTage1Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SKONTOTAGE1]")})
        Me.xrlSkontoTage1Data.LocationFloat = New DevExpress.Utils.PointFloat(762.9999!, 392.5001!)
        Me.xrlSkontoTage1Data.Name = "xrlSkontoTage1Data"
        Me.xrlSkontoTage1Data.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlSkontoTage1Data.SizeF = New System.Drawing.SizeF(79.99969!, 23.0!)
        Me.xrlSkontoTage1Data.Text = "xrlSkontoTage1Data"
        Me.xrlSkontoTage1Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlFibuKreditorKontoData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[FIBU_KREDITORKONTO]")})
        Me.xrlFibuKreditorKontoData.LocationFloat = New DevExpress.Utils.PointFloat(762.9995!, 369.5!)
        Me.xrlFibuKreditorKontoData.Name = "xrlFibuKreditorKontoData"
        Me.xrlFibuKreditorKontoData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlFibuKreditorKontoData.SizeF = New System.Drawing.SizeF(237.0!, 23.0!)
        Me.xrlFibuKreditorKontoData.Text = "xrlFibuKreditorKontoData"
        Me.xrlFibuKreditorKontoData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlFibuDebitorKontoData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[FIBU_DEBITORKONTO]")})
        Me.xrlFibuDebitorKontoData.LocationFloat = New DevExpress.Utils.PointFloat(762.9999!, 346.5!)
        Me.xrlFibuDebitorKontoData.Name = "xrlFibuDebitorKontoData"
        Me.xrlFibuDebitorKontoData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlFibuDebitorKontoData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        Me.xrlFibuDebitorKontoData.Text = "xrlFibuDebitorKontoData"
        Me.xrlFibuDebitorKontoData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlNettoTage.LocationFloat = New DevExpress.Utils.PointFloat(599.9984!, 484.5001!)
        Me.xrlNettoTage.Name = "xrlNettoTage"
        Me.xrlNettoTage.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlNettoTage.SizeF = New System.Drawing.SizeF(163.0006!, 23.0!)
        Me.xrlNettoTage.StylePriority.UseBackColor = False
        Me.xrlNettoTage.Text = "Nettotage"
        Me.xrlNettoTage.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlSkonto2.LocationFloat = New DevExpress.Utils.PointFloat(599.9984!, 461.5001!)
        Me.xrlSkonto2.Name = "xrlSkonto2"
        Me.xrlSkonto2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlSkonto2.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlSkonto2.StylePriority.UseBackColor = False
        Me.xrlSkonto2.Text = "Skonto % 2"
        Me.xrlSkonto2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlSkontoTage2.LocationFloat = New DevExpress.Utils.PointFloat(599.9984!, 438.5001!)
        Me.xrlSkontoTage2.Name = "xrlSkontoTage2"
        Me.xrlSkontoTage2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlSkontoTage2.SizeF = New System.Drawing.SizeF(163.0006!, 23.0!)
        Me.xrlSkontoTage2.StylePriority.UseBackColor = False
        Me.xrlSkontoTage2.Text = "Skontotage 2"
        Me.xrlSkontoTage2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlSkonto1.LocationFloat = New DevExpress.Utils.PointFloat(599.9984!, 415.5001!)
        Me.xrlSkonto1.Name = "xrlSkonto1"
        Me.xrlSkonto1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlSkonto1.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlSkonto1.StylePriority.UseBackColor = False
        Me.xrlSkonto1.Text = "Skonto % 1"
        Me.xrlSkonto1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlSkontoTage1.LocationFloat = New DevExpress.Utils.PointFloat(599.9981!, 392.5!)
        Me.xrlSkontoTage1.Name = "xrlSkontoTage1"
        Me.xrlSkontoTage1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlSkontoTage1.SizeF = New System.Drawing.SizeF(163.0007!, 23.0!)
        Me.xrlSkontoTage1.StylePriority.UseBackColor = False
        Me.xrlSkontoTage1.Text = "Skontotage 1"
        Me.xrlSkontoTage1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlFibuKreditorKonto.LocationFloat = New DevExpress.Utils.PointFloat(599.9981!, 369.5!)
        Me.xrlFibuKreditorKonto.Name = "xrlFibuKreditorKonto"
        Me.xrlFibuKreditorKonto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlFibuKreditorKonto.SizeF = New System.Drawing.SizeF(162.9997!, 23.0!)
        Me.xrlFibuKreditorKonto.StylePriority.UseBackColor = False
        Me.xrlFibuKreditorKonto.Text = "FIBU Kreditorkonto"
        Me.xrlFibuKreditorKonto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlFibuDebitorKonto.LocationFloat = New DevExpress.Utils.PointFloat(599.9983!, 346.5!)
        Me.xrlFibuDebitorKonto.Name = "xrlFibuDebitorKonto"
        Me.xrlFibuDebitorKonto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlFibuDebitorKonto.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlFibuDebitorKonto.StylePriority.UseBackColor = False
        Me.xrlFibuDebitorKonto.Text = "FIBU Debitorkonto"
        Me.xrlFibuDebitorKonto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlGebDatumData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[GEBURTSDATUM]")})
        Me.xrlGebDatumData.LocationFloat = New DevExpress.Utils.PointFloat(162.9994!, 530.5002!)
        Me.xrlGebDatumData.Name = "xrlGebDatumData"
        Me.xrlGebDatumData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlGebDatumData.SizeF = New System.Drawing.SizeF(236.9999!, 23.00006!)
        Me.xrlGebDatumData.Text = "xrlGebDatumData"
        Me.xrlGebDatumData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlGebDatumData.TextFormatString = "{0:dd.MM.yyyy}"
        Me.xrlVOIPData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[VOIP]")})
        Me.xrlVOIPData.LocationFloat = New DevExpress.Utils.PointFloat(162.9997!, 507.5002!)
        Me.xrlVOIPData.Name = "xrlVOIPData"
        Me.xrlVOIPData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlVOIPData.SizeF = New System.Drawing.SizeF(236.9999!, 23.00003!)
        Me.xrlVOIPData.Text = "xrlVOIPData"
        Me.xrlVOIPData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlSocialMediaData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SOCIALMEDIA]")})
        Me.xrlSocialMediaData.LocationFloat = New DevExpress.Utils.PointFloat(163.0002!, 484.5002!)
        Me.xrlSocialMediaData.Name = "xrlSocialMediaData"
        Me.xrlSocialMediaData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlSocialMediaData.SizeF = New System.Drawing.SizeF(236.9998!, 23.0!)
        Me.xrlSocialMediaData.Text = "xrlSocialMediaData"
        Me.xrlSocialMediaData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlInternetData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[INTERNET]")})
        Me.xrlInternetData.LocationFloat = New DevExpress.Utils.PointFloat(163.0002!, 461.5002!)
        Me.xrlInternetData.Name = "xrlInternetData"
        Me.xrlInternetData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlInternetData.SizeF = New System.Drawing.SizeF(236.9998!, 22.99997!)
        Me.xrlInternetData.Text = "xrlInternetData"
        Me.xrlInternetData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlGeburtsDatum.LocationFloat = New DevExpress.Utils.PointFloat(0!, 530.5002!)
        Me.xrlGeburtsDatum.Name = "xrlGeburtsDatum"
        Me.xrlGeburtsDatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlGeburtsDatum.SizeF = New System.Drawing.SizeF(162.9994!, 22.99994!)
        Me.xrlGeburtsDatum.StylePriority.UseBackColor = False
        Me.xrlGeburtsDatum.Text = "Geburtsdatum"
        Me.xrlGeburtsDatum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlVOIP.LocationFloat = New DevExpress.Utils.PointFloat(0!, 507.5001!)
        Me.xrlVOIP.Name = "xrlVOIP"
        Me.xrlVOIP.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlVOIP.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlVOIP.StylePriority.UseBackColor = False
        Me.xrlVOIP.Text = "Internet-Telefon"
        Me.xrlVOIP.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlSocialMedia.LocationFloat = New DevExpress.Utils.PointFloat(0!, 484.5001!)
        Me.xrlSocialMedia.Name = "xrlSocialMedia"
        Me.xrlSocialMedia.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlSocialMedia.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlSocialMedia.StylePriority.UseBackColor = False
        Me.xrlSocialMedia.Text = "Socialmedia"
        Me.xrlSocialMedia.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlInternet.LocationFloat = New DevExpress.Utils.PointFloat(0!, 461.5!)
        Me.xrlInternet.Name = "xrlInternet"
        Me.xrlInternet.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlInternet.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlInternet.StylePriority.UseBackColor = False
        Me.xrlInternet.Text = "Homepage"
        Me.xrlInternet.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlNat_LILangData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_NATIONEN_LILANG]")})
        Me.xrlNat_LILangData.LocationFloat = New DevExpress.Utils.PointFloat(243.0006!, 438.5001!)
        Me.xrlNat_LILangData.Name = "xrlNat_LILangData"
        Me.xrlNat_LILangData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlNat_LILangData.SizeF = New System.Drawing.SizeF(156.9994!, 23.0!)
        Me.xrlNat_LILangData.Text = "xrlNat_LILangData"
        Me.xrlNat_LILangData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlNat_LIKurzData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_NATIONEN_LIKURZ_NATIO]")})
        Me.xrlNat_LIKurzData.LocationFloat = New DevExpress.Utils.PointFloat(162.9997!, 438.5!)
        Me.xrlNat_LIKurzData.Name = "xrlNat_LIKurzData"
        Me.xrlNat_LIKurzData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlNat_LIKurzData.SizeF = New System.Drawing.SizeF(80.00078!, 23.0!)
        Me.xrlNat_LIKurzData.Text = "xrlNat_LIKurzData"
        Me.xrlNat_LIKurzData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlORT_LIData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ORT_LI]")})
        Me.xrlORT_LIData.LocationFloat = New DevExpress.Utils.PointFloat(163.0002!, 415.5002!)
        Me.xrlORT_LIData.Name = "xrlORT_LIData"
        Me.xrlORT_LIData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlORT_LIData.SizeF = New System.Drawing.SizeF(236.9998!, 23.0!)
        Me.xrlORT_LIData.Text = "xrlORT_LIData"
        Me.xrlORT_LIData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlPLZ_LIData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PLZ_LI]")})
        Me.xrlPLZ_LIData.LocationFloat = New DevExpress.Utils.PointFloat(163.0002!, 392.5001!)
        Me.xrlPLZ_LIData.Name = "xrlPLZ_LIData"
        Me.xrlPLZ_LIData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlPLZ_LIData.SizeF = New System.Drawing.SizeF(236.9998!, 23.0!)
        Me.xrlPLZ_LIData.Text = "xrlPLZ_LIData"
        Me.xrlPLZ_LIData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlStrasse_LIData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STRASSE_LI]")})
        Me.xrlStrasse_LIData.LocationFloat = New DevExpress.Utils.PointFloat(162.9997!, 369.5001!)
        Me.xrlStrasse_LIData.Name = "xrlStrasse_LIData"
        Me.xrlStrasse_LIData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlStrasse_LIData.SizeF = New System.Drawing.SizeF(236.9998!, 23.0!)
        Me.xrlStrasse_LIData.Text = "xrlStrasse_LIData"
        Me.xrlStrasse_LIData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlGUIDData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[GUID]")})
        Me.xrlGUIDData.LocationFloat = New DevExpress.Utils.PointFloat(163.0002!, 346.5!)
        Me.xrlGUIDData.Name = "xrlGUIDData"
        Me.xrlGUIDData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlGUIDData.SizeF = New System.Drawing.SizeF(236.9998!, 23.0!)
        Me.xrlGUIDData.Text = "xrlGUIDData"
        Me.xrlGUIDData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlNationen_LI.LocationFloat = New DevExpress.Utils.PointFloat(0!, 438.5!)
        Me.xrlNationen_LI.Name = "xrlNationen_LI"
        Me.xrlNationen_LI.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlNationen_LI.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlNationen_LI.StylePriority.UseBackColor = False
        Me.xrlNationen_LI.Text = "Liefer-Nation"
        Me.xrlNationen_LI.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlORT_LI.LocationFloat = New DevExpress.Utils.PointFloat(0!, 415.5!)
        Me.xrlORT_LI.Name = "xrlORT_LI"
        Me.xrlORT_LI.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlORT_LI.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlORT_LI.StylePriority.UseBackColor = False
        Me.xrlORT_LI.Text = "Liefer-Ort"
        Me.xrlORT_LI.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlPLZ_LI.LocationFloat = New DevExpress.Utils.PointFloat(0!, 392.5!)
        Me.xrlPLZ_LI.Name = "xrlPLZ_LI"
        Me.xrlPLZ_LI.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlPLZ_LI.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlPLZ_LI.StylePriority.UseBackColor = False
        Me.xrlPLZ_LI.Text = "Liefer-PLZ"
        Me.xrlPLZ_LI.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlStrasse_LI.LocationFloat = New DevExpress.Utils.PointFloat(0!, 369.5!)
        Me.xrlStrasse_LI.Name = "xrlStrasse_LI"
        Me.xrlStrasse_LI.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlStrasse_LI.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlStrasse_LI.StylePriority.UseBackColor = False
        Me.xrlStrasse_LI.Text = "Liefer-Strasse-Postfach"
        Me.xrlStrasse_LI.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlGUID.LocationFloat = New DevExpress.Utils.PointFloat(0!, 346.5!)
        Me.xrlGUID.Name = "xrlGUID"
        Me.xrlGUID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlGUID.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlGUID.StylePriority.UseBackColor = False
        Me.xrlGUID.Text = "GUID"
        Me.xrlGUID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlBearbData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_ANDERUNG]")})
        Me.xrlBearbData.LocationFloat = New DevExpress.Utils.PointFloat(762.9984!, 301.6249!)
        Me.xrlBearbData.Name = "xrlBearbData"
        Me.xrlBearbData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlBearbData.SizeF = New System.Drawing.SizeF(80.00128!, 23.0!)
        Me.xrlBearbData.Text = "xrlBearbData"
        Me.xrlBearbData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlBearbData.TextFormatString = "{0:dd.MM.yyyy}"
        Me.xrlBenutNameData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[USERS_ANDKURZ]")})
        Me.xrlBenutNameData.LocationFloat = New DevExpress.Utils.PointFloat(762.9998!, 278.625!)
        Me.xrlBenutNameData.Name = "xrlBenutNameData"
        Me.xrlBenutNameData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlBenutNameData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        Me.xrlBenutNameData.Text = "xrlBenutNameData"
        Me.xrlBenutNameData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlErstelData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM]")})
        Me.xrlErstelData.LocationFloat = New DevExpress.Utils.PointFloat(762.9998!, 255.6249!)
        Me.xrlErstelData.Name = "xrlErstelData"
        Me.xrlErstelData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlErstelData.SizeF = New System.Drawing.SizeF(79.99988!, 22.99998!)
        Me.xrlErstelData.Text = "xrlErstelData"
        Me.xrlErstelData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlErstelData.TextFormatString = "{0:dd.MM.yyyy}"
        Me.xrlErstNameData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[USERSKURZ]")})
        Me.xrlErstNameData.LocationFloat = New DevExpress.Utils.PointFloat(762.9988!, 232.6249!)
        Me.xrlErstNameData.Name = "xrlErstNameData"
        Me.xrlErstNameData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlErstNameData.SizeF = New System.Drawing.SizeF(237.001!, 23.0!)
        Me.xrlErstNameData.Text = "xrlErstNameData"
        Me.xrlErstNameData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlBearbeitung.LocationFloat = New DevExpress.Utils.PointFloat(599.9987!, 301.6249!)
        Me.xrlBearbeitung.Name = "xrlBearbeitung"
        Me.xrlBearbeitung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlBearbeitung.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlBearbeitung.StylePriority.UseBackColor = False
        Me.xrlBearbeitung.Text = "lezte Bearbeitung am"
        Me.xrlBearbeitung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlBenutzerName.LocationFloat = New DevExpress.Utils.PointFloat(599.9987!, 278.625!)
        Me.xrlBenutzerName.Name = "xrlBenutzerName"
        Me.xrlBenutzerName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlBenutzerName.SizeF = New System.Drawing.SizeF(162.9999!, 23.0!)
        Me.xrlBenutzerName.StylePriority.UseBackColor = False
        Me.xrlBenutzerName.Text = "letzter Bearbeiter"
        Me.xrlBenutzerName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlErstellung.LocationFloat = New DevExpress.Utils.PointFloat(599.9987!, 255.625!)
        Me.xrlErstellung.Name = "xrlErstellung"
        Me.xrlErstellung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlErstellung.SizeF = New System.Drawing.SizeF(162.9999!, 22.99997!)
        Me.xrlErstellung.StylePriority.UseBackColor = False
        Me.xrlErstellung.Text = "Erstellung"
        Me.xrlErstellung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlErstellerName.LocationFloat = New DevExpress.Utils.PointFloat(599.9987!, 232.6249!)
        Me.xrlErstellerName.Name = "xrlErstellerName"
        Me.xrlErstellerName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlErstellerName.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlErstellerName.StylePriority.UseBackColor = False
        Me.xrlErstellerName.Text = "Ersteller"
        Me.xrlErstellerName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlACLLangData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ACLLANG]")})
        Me.xrlACLLangData.LocationFloat = New DevExpress.Utils.PointFloat(842.9998!, 186.625!)
        Me.xrlACLLangData.Name = "xrlACLLangData"
        Me.xrlACLLangData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlACLLangData.SizeF = New System.Drawing.SizeF(157.0!, 23.0!)
        Me.xrlACLLangData.Text = "xrlACLLangData"
        Me.xrlACLLangData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlACLOrgLangData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ACL_ORGLANG]")})
        Me.xrlACLOrgLangData.LocationFloat = New DevExpress.Utils.PointFloat(842.9998!, 163.625!)
        Me.xrlACLOrgLangData.Name = "xrlACLOrgLangData"
        Me.xrlACLOrgLangData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlACLOrgLangData.SizeF = New System.Drawing.SizeF(157.0!, 23.0!)
        Me.xrlACLOrgLangData.Text = "xrlACLOrgLangData"
        Me.xrlACLOrgLangData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlACLKurzData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ACLKURZ]")})
        Me.xrlACLKurzData.LocationFloat = New DevExpress.Utils.PointFloat(762.9998!, 186.625!)
        Me.xrlACLKurzData.Name = "xrlACLKurzData"
        Me.xrlACLKurzData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlACLKurzData.SizeF = New System.Drawing.SizeF(79.99994!, 23.0!)
        Me.xrlACLKurzData.Text = "xrlACLKurzData"
        Me.xrlACLKurzData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlACL.LocationFloat = New DevExpress.Utils.PointFloat(599.9987!, 186.625!)
        Me.xrlACL.Name = "xrlACL"
        Me.xrlACL.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlACL.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlACL.StylePriority.UseBackColor = False
        Me.xrlACL.Text = "Org.Einheit Ersteller"
        Me.xrlACL.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlACLOrgKurzData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ACL_ORGKURZ]")})
        Me.xrlACLOrgKurzData.LocationFloat = New DevExpress.Utils.PointFloat(762.9998!, 163.625!)
        Me.xrlACLOrgKurzData.Name = "xrlACLOrgKurzData"
        Me.xrlACLOrgKurzData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlACLOrgKurzData.SizeF = New System.Drawing.SizeF(80.0!, 23.0!)
        Me.xrlACLOrgKurzData.Text = "xrlACLOrgKurzData"
        Me.xrlACLOrgKurzData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlACLOrg.LocationFloat = New DevExpress.Utils.PointFloat(599.9987!, 163.625!)
        Me.xrlACLOrg.Name = "xrlACLOrg"
        Me.xrlACLOrg.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlACLOrg.SizeF = New System.Drawing.SizeF(163.0001!, 23.0!)
        Me.xrlACLOrg.StylePriority.UseBackColor = False
        Me.xrlACLOrg.Text = "Org. Einheit verwendbar"
        Me.xrlACLOrg.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlEmailData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[EMAIL]")})
        Me.xrlEmailData.LocationFloat = New DevExpress.Utils.PointFloat(762.9988!, 117.625!)
        Me.xrlEmailData.Name = "xrlEmailData"
        Me.xrlEmailData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlEmailData.SizeF = New System.Drawing.SizeF(237.001!, 23.0!)
        Me.xrlEmailData.Text = "xrlEmailData"
        Me.xrlEmailData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlEmail.LocationFloat = New DevExpress.Utils.PointFloat(599.9989!, 117.625!)
        Me.xrlEmail.Name = "xrlEmail"
        Me.xrlEmail.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlEmail.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlEmail.StylePriority.UseBackColor = False
        Me.xrlEmail.Text = "Email"
        Me.xrlEmail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlMobilData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MOBIL]")})
        Me.xrlMobilData.LocationFloat = New DevExpress.Utils.PointFloat(762.9988!, 94.625!)
        Me.xrlMobilData.Name = "xrlMobilData"
        Me.xrlMobilData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlMobilData.SizeF = New System.Drawing.SizeF(237.001!, 23.0!)
        Me.xrlMobilData.Text = "xrlMobilData"
        Me.xrlMobilData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlMobil.LocationFloat = New DevExpress.Utils.PointFloat(599.9988!, 94.625!)
        Me.xrlMobil.Name = "xrlMobil"
        Me.xrlMobil.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlMobil.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlMobil.StylePriority.UseBackColor = False
        Me.xrlMobil.Text = "Mobil"
        Me.xrlMobil.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlLandLangData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_LANDKREISLANG]")})
        Me.xrlLandLangData.LocationFloat = New DevExpress.Utils.PointFloat(243.0!, 301.6249!)
        Me.xrlLandLangData.Name = "xrlLandLangData"
        Me.xrlLandLangData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlLandLangData.SizeF = New System.Drawing.SizeF(156.9994!, 23.0!)
        Me.xrlLandLangData.Text = "xrlLandLangData"
        Me.xrlLandLangData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlLandNummData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_LANDKREISNUMMER]")})
        Me.xrlLandNummData.LocationFloat = New DevExpress.Utils.PointFloat(162.9996!, 301.6249!)
        Me.xrlLandNummData.Name = "xrlLandNummData"
        Me.xrlLandNummData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlLandNummData.SizeF = New System.Drawing.SizeF(80.00046!, 23.0!)
        Me.xrlLandNummData.Text = "xrlLandNummData"
        Me.xrlLandNummData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlBundesLangData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_BUNDESLANDLANG]")})
        Me.xrlBundesLangData.LocationFloat = New DevExpress.Utils.PointFloat(243.0!, 278.625!)
        Me.xrlBundesLangData.Name = "xrlBundesLangData"
        Me.xrlBundesLangData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlBundesLangData.SizeF = New System.Drawing.SizeF(156.9995!, 23.0!)
        Me.xrlBundesLangData.Text = "xrlBundesLangData"
        Me.xrlBundesLangData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlBundesKurzData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_BUNDESLANDKURZ]")})
        Me.xrlBundesKurzData.LocationFloat = New DevExpress.Utils.PointFloat(162.9996!, 278.625!)
        Me.xrlBundesKurzData.Name = "xrlBundesKurzData"
        Me.xrlBundesKurzData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlBundesKurzData.SizeF = New System.Drawing.SizeF(80.00044!, 23.0!)
        Me.xrlBundesKurzData.Text = "xrlBundesKurzData"
        Me.xrlBundesKurzData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlLandkreis.LocationFloat = New DevExpress.Utils.PointFloat(0!, 301.625!)
        Me.xrlLandkreis.Name = "xrlLandkreis"
        Me.xrlLandkreis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlLandkreis.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlLandkreis.StylePriority.UseBackColor = False
        Me.xrlLandkreis.Text = "Landkreis/Bezirk"
        Me.xrlLandkreis.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlBundesland.LocationFloat = New DevExpress.Utils.PointFloat(0!, 278.625!)
        Me.xrlBundesland.Name = "xrlBundesland"
        Me.xrlBundesland.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlBundesland.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlBundesland.StylePriority.UseBackColor = False
        Me.xrlBundesland.Text = "Bundesland"
        Me.xrlBundesland.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlNatLangData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_NATIONENLANG]")})
        Me.xrlNatLangData.LocationFloat = New DevExpress.Utils.PointFloat(243.0!, 255.6249!)
        Me.xrlNatLangData.Name = "xrlNatLangData"
        Me.xrlNatLangData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlNatLangData.SizeF = New System.Drawing.SizeF(156.9997!, 22.99998!)
        Me.xrlNatLangData.Text = "xrlNatLangData"
        Me.xrlNatLangData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlNatKurzData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_NATIONENKURZ_NATIO]")})
        Me.xrlNatKurzData.LocationFloat = New DevExpress.Utils.PointFloat(163.0!, 255.6249!)
        Me.xrlNatKurzData.Name = "xrlNatKurzData"
        Me.xrlNatKurzData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0!, 0!, 100.0!)
        Me.xrlNatKurzData.SizeF = New System.Drawing.SizeF(80.00002!, 22.99998!)
        Me.xrlNatKurzData.Text = "xrlNatKurzData"
        Me.xrlNatKurzData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrlNationen.LocationFloat = New DevExpress.Utils.PointFloat(0!, 255.625!)

    End Sub

End Class
