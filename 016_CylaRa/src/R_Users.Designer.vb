<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class R_Users
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim QRCodeGenerator1 As DevExpress.XtraPrinting.BarCode.QRCodeGenerator = New DevExpress.XtraPrinting.BarCode.QRCodeGenerator()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.xrpiPage = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.piDatum = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrcQRApp = New DevExpress.XtraReports.UI.XRBarCode()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlUserName = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlUserKurz = New DevExpress.XtraReports.UI.XRLabel()
        Me.DsUsers1 = New CylaRa.dsUsers()
        Me.TaWfp_REP_USERS_SEL = New CylaRa.dsUsersTableAdapters.taWfp_REP_USERS_SEL()
        Me.TaCust_wfp_REP_USERS_SEL = New CylaRa.dsUsersTableAdapters.taCust_wfp_REP_USERS_SEL()
        Me.TaWfp_REP_ADR_Mandant_SEL = New CylaRa.dsUsersTableAdapters.taWfp_REP_ADR_Mandant_SEL()
        CType(Me.DsUsers1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'TopMargin
        '
        Me.TopMargin.Name = "TopMargin"
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpiPage, Me.piDatum})
        Me.BottomMargin.Name = "BottomMargin"
        '
        'xrpiPage
        '
        Me.xrpiPage.LocationFloat = New DevExpress.Utils.PointFloat(517.0!, 9.999974!)
        Me.xrpiPage.Name = "xrpiPage"
        Me.xrpiPage.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiPage.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.xrpiPage.StylePriority.UseTextAlignment = False
        Me.xrpiPage.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'piDatum
        '
        Me.piDatum.LocationFloat = New DevExpress.Utils.PointFloat(5.0!, 9.999999!)
        Me.piDatum.Name = "piDatum"
        Me.piDatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.piDatum.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.piDatum.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.piDatum.TextFormatString = "{0:dd/MM/yyyy}"
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrcQRApp, Me.XrLabel2, Me.XrLabel1, Me.xrlUserName, Me.xrlUserKurz})
        Me.Detail.HeightF = 214.5833!
        Me.Detail.Name = "Detail"
        '
        'xrcQRApp
        '
        Me.xrcQRApp.AutoModule = True
        Me.xrcQRApp.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[APP_SERVICE_URL]+';'+[APP_USERNAME]")})
        Me.xrcQRApp.LocationFloat = New DevExpress.Utils.PointFloat(312.5!, 10.00001!)
        Me.xrcQRApp.Name = "xrcQRApp"
        Me.xrcQRApp.Padding = New DevExpress.XtraPrinting.PaddingInfo(10, 10, 0, 0, 100.0!)
        Me.xrcQRApp.SizeF = New System.Drawing.SizeF(258.6667!, 162.5!)
        QRCodeGenerator1.CompactionMode = DevExpress.XtraPrinting.BarCode.QRCodeCompactionMode.Byte
        Me.xrcQRApp.Symbology = QRCodeGenerator1
        '
        'XrLabel2
        '
        Me.XrLabel2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[LANG]")})
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(121.4583!, 33.00001!)
        Me.XrLabel2.Multiline = True
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(151.0417!, 23.0!)
        Me.XrLabel2.Text = "XrLabel2"
        '
        'XrLabel1
        '
        Me.XrLabel1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KURZ]")})
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(121.4583!, 10.00001!)
        Me.XrLabel1.Multiline = True
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(151.0417!, 23.0!)
        Me.XrLabel1.Text = "XrLabel1"
        '
        'xrlUserName
        '
        Me.xrlUserName.LocationFloat = New DevExpress.Utils.PointFloat(9.999974!, 33.00001!)
        Me.xrlUserName.Multiline = True
        Me.xrlUserName.Name = "xrlUserName"
        Me.xrlUserName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlUserName.SizeF = New System.Drawing.SizeF(111.4583!, 23.0!)
        Me.xrlUserName.Text = "Benutzername"
        '
        'xrlUserKurz
        '
        Me.xrlUserKurz.LocationFloat = New DevExpress.Utils.PointFloat(9.999974!, 10.00001!)
        Me.xrlUserKurz.Multiline = True
        Me.xrlUserKurz.Name = "xrlUserKurz"
        Me.xrlUserKurz.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlUserKurz.SizeF = New System.Drawing.SizeF(111.4583!, 23.0!)
        Me.xrlUserKurz.Text = "Benutzer"
        '
        'DsUsers1
        '
        Me.DsUsers1.DataSetName = "dsUsers"
        Me.DsUsers1.EnforceConstraints = False
        Me.DsUsers1.Locale = New System.Globalization.CultureInfo("de")
        Me.DsUsers1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TaWfp_REP_USERS_SEL
        '
        Me.TaWfp_REP_USERS_SEL.ClearBeforeFill = True
        '
        'TaCust_wfp_REP_USERS_SEL
        '
        Me.TaCust_wfp_REP_USERS_SEL.ClearBeforeFill = True
        '
        'TaWfp_REP_ADR_Mandant_SEL
        '
        Me.TaWfp_REP_ADR_Mandant_SEL.ClearBeforeFill = True
        '
        'R_Users
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.TopMargin, Me.BottomMargin, Me.Detail})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.DsUsers1})
        Me.DataAdapter = Me.TaWfp_REP_USERS_SEL
        Me.DataMember = "wfp_REP_USERS_SEL"
        Me.DataSource = Me.DsUsers1
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.Version = "20.1"
        CType(Me.DsUsers1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents DsUsers1 As CylaRa.dsUsers
    Friend WithEvents TaWfp_REP_USERS_SEL As CylaRa.dsUsersTableAdapters.taWfp_REP_USERS_SEL
    Friend WithEvents TaCust_wfp_REP_USERS_SEL As CylaRa.dsUsersTableAdapters.taCust_wfp_REP_USERS_SEL
    Friend WithEvents TaWfp_REP_ADR_Mandant_SEL As CylaRa.dsUsersTableAdapters.taWfp_REP_ADR_Mandant_SEL
    Friend WithEvents xrcQRApp As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlUserName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlUserKurz As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents piDatum As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents xrpiPage As DevExpress.XtraReports.UI.XRPageInfo
End Class
