<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class R_AdrDemo
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Overrides Dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Erforderlich für Entwurfs-/Diagrammlayout-Clients
    Private components As System.ComponentModel.IContainer = Nothing

    'Hinweis: Die folgende Prozedur ist für den Entwurfs-/Diagrammlayout-Client erforderlich.
    'Kann mit dem Entwurfs-/Diagrammlayout_Client geändert werden. 
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_AdrDemo))
        Dim XrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim CustomStringConnectionParameters2 As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters()
        Dim StoredProcQuery8 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter8 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery9 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter9 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery10 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter10 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery11 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter11 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery12 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter12 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery13 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter13 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery14 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter14 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery15 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter15 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter16 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery16 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter17 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery17 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter18 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery18 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter19 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery19 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter20 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim MasterDetailInfo1 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo1 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo2 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo2 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo3 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo3 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo4 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo4 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo5 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo5 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo6 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo6 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo7 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo7 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo8 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo8 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo9 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo9 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo10 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo10 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Me.dbAdresse = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrlAdresse = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlName = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlPerson = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlVorname = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlStrasse = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrtAdresse = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrAdrColumnName = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcId = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNummer = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcIdUsers = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcUsersAnderung = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcMatchcode = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcKurzbezeichnung = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtrArdColumnValue = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcIdValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNummerValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcIdUsersValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcUsersAnderungValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcMatchcodeValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcKurzbezeichnungValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtrBlankRow = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcBlankCell = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrlPlz = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlOrt = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlTelefon = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAnrede = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.xrpbWinForstLogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.xrlTitle = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlIxriraAdresse = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.xrlDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrpiDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.xrpbIxriraLogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.phbAdrDemo = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.drbAdrJournal = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbValues = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtDetailAdrJournal = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrAdrJournalColumnValue = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcTimeFromValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcTimeToValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBetreffValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNotizValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrtHeaderAdrJournal = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrAdrJournalColumnName = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcTimeFrom = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcTimeTo = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBetreff = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNotiz = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rfbFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.xrtCount = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrCount = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcBlank = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcCount = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcCountData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.pID_ADRs = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_KLEINKUNDE_VERM = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_USERS = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        CType(Me.xrtAdresse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtDetailAdrJournal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtHeaderAdrJournal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'dbAdresse
        '
        Me.dbAdresse.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlAdresse, Me.xrlName, Me.xrlPerson, Me.xrlVorname, Me.xrlStrasse, Me.xrtAdresse, Me.xrlPlz, Me.xrlOrt, Me.xrlTelefon, Me.xrlAnrede})
        Me.dbAdresse.Font = New DevExpress.Drawing.DXFont("Verdana", 9.75!)
        Me.dbAdresse.HeightF = 220.3748!
        Me.dbAdresse.KeepTogether = True
        Me.dbAdresse.Name = "dbAdresse"
        Me.dbAdresse.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.dbAdresse.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
        Me.dbAdresse.SortFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        Me.dbAdresse.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlAdresse
        '
        Me.xrlAdresse.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlAdresse.BorderColor = System.Drawing.Color.White
        Me.xrlAdresse.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlAdresse.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlAdresse.LocationFloat = New DevExpress.Utils.PointFloat(352.8958!, 49.99997!)
        Me.xrlAdresse.Name = "xrlAdresse"
        Me.xrlAdresse.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 0, 0, 0, 100.0!)
        Me.xrlAdresse.SizeF = New System.Drawing.SizeF(72.0!, 25.0!)
        Me.xrlAdresse.StylePriority.UseBackColor = False
        Me.xrlAdresse.StylePriority.UseBorderColor = False
        Me.xrlAdresse.StylePriority.UseBorders = False
        Me.xrlAdresse.StylePriority.UseFont = False
        Me.xrlAdresse.StylePriority.UsePadding = False
        Me.xrlAdresse.StylePriority.UseTextAlignment = False
        Me.xrlAdresse.Text = "Adresse:"
        Me.xrlAdresse.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlName
        '
        Me.xrlName.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrlName.BorderColor = System.Drawing.Color.White
        Me.xrlName.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrlName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NAME]")})
        Me.xrlName.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!)
        Me.xrlName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.xrlName.LocationFloat = New DevExpress.Utils.PointFloat(107.2708!, 74.99997!)
        Me.xrlName.Name = "xrlName"
        Me.xrlName.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 0, 0, 0, 100.0!)
        Me.xrlName.SizeF = New System.Drawing.SizeF(194.0!, 25.0!)
        Me.xrlName.StylePriority.UseBackColor = False
        Me.xrlName.StylePriority.UseBorderColor = False
        Me.xrlName.StylePriority.UseBorders = False
        Me.xrlName.StylePriority.UseFont = False
        Me.xrlName.StylePriority.UseForeColor = False
        Me.xrlName.StylePriority.UsePadding = False
        Me.xrlName.StylePriority.UseTextAlignment = False
        Me.xrlName.Text = "xrlName"
        Me.xrlName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlPerson
        '
        Me.xrlPerson.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlPerson.BorderColor = System.Drawing.Color.White
        Me.xrlPerson.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlPerson.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlPerson.LocationFloat = New DevExpress.Utils.PointFloat(35.27077!, 49.99997!)
        Me.xrlPerson.Name = "xrlPerson"
        Me.xrlPerson.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 0, 0, 0, 100.0!)
        Me.xrlPerson.SizeF = New System.Drawing.SizeF(72.0!, 25.0!)
        Me.xrlPerson.StylePriority.UseBackColor = False
        Me.xrlPerson.StylePriority.UseBorderColor = False
        Me.xrlPerson.StylePriority.UseBorders = False
        Me.xrlPerson.StylePriority.UseFont = False
        Me.xrlPerson.StylePriority.UsePadding = False
        Me.xrlPerson.StylePriority.UseTextAlignment = False
        Me.xrlPerson.Text = "Person:"
        Me.xrlPerson.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlVorname
        '
        Me.xrlVorname.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrlVorname.BorderColor = System.Drawing.Color.White
        Me.xrlVorname.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrlVorname.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[VORNAME]")})
        Me.xrlVorname.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!)
        Me.xrlVorname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.xrlVorname.LocationFloat = New DevExpress.Utils.PointFloat(107.2708!, 99.99997!)
        Me.xrlVorname.Name = "xrlVorname"
        Me.xrlVorname.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 0, 0, 0, 100.0!)
        Me.xrlVorname.SizeF = New System.Drawing.SizeF(194.0!, 25.0!)
        Me.xrlVorname.StylePriority.UseBackColor = False
        Me.xrlVorname.StylePriority.UseBorderColor = False
        Me.xrlVorname.StylePriority.UseBorders = False
        Me.xrlVorname.StylePriority.UseFont = False
        Me.xrlVorname.StylePriority.UseForeColor = False
        Me.xrlVorname.StylePriority.UsePadding = False
        Me.xrlVorname.StylePriority.UseTextAlignment = False
        Me.xrlVorname.Text = "xrlVorname"
        Me.xrlVorname.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlStrasse
        '
        Me.xrlStrasse.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrlStrasse.BorderColor = System.Drawing.Color.White
        Me.xrlStrasse.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrlStrasse.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STRASSE]")})
        Me.xrlStrasse.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!)
        Me.xrlStrasse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.xrlStrasse.LocationFloat = New DevExpress.Utils.PointFloat(424.8957!, 49.99997!)
        Me.xrlStrasse.Name = "xrlStrasse"
        Me.xrlStrasse.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 0, 0, 0, 100.0!)
        Me.xrlStrasse.SizeF = New System.Drawing.SizeF(194.0!, 25.0!)
        Me.xrlStrasse.StylePriority.UseBackColor = False
        Me.xrlStrasse.StylePriority.UseBorderColor = False
        Me.xrlStrasse.StylePriority.UseBorders = False
        Me.xrlStrasse.StylePriority.UseFont = False
        Me.xrlStrasse.StylePriority.UseForeColor = False
        Me.xrlStrasse.StylePriority.UsePadding = False
        Me.xrlStrasse.StylePriority.UseTextAlignment = False
        Me.xrlStrasse.Text = "xrlStrasse"
        Me.xrlStrasse.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtAdresse
        '
        Me.xrtAdresse.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 141.3748!)
        Me.xrtAdresse.Name = "xrtAdresse"
        Me.xrtAdresse.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrAdrColumnName, Me.xrtrArdColumnValue, Me.xrtrBlankRow})
        Me.xrtAdresse.SizeF = New System.Drawing.SizeF(650.0!, 69.0!)
        Me.xrtAdresse.StylePriority.UseTextAlignment = False
        Me.xrtAdresse.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtrAdrColumnName
        '
        Me.xrtrAdrColumnName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtrAdrColumnName.BorderColor = System.Drawing.Color.White
        Me.xrtrAdrColumnName.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtrAdrColumnName.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcId, Me.xrtcNummer, Me.xrtcIdUsers, Me.xrtcUsersAnderung, Me.xrtcMatchcode, Me.xrtcKurzbezeichnung})
        Me.xrtrAdrColumnName.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtrAdrColumnName.ForeColor = System.Drawing.Color.White
        Me.xrtrAdrColumnName.Name = "xrtrAdrColumnName"
        Me.xrtrAdrColumnName.StylePriority.UseBackColor = False
        Me.xrtrAdrColumnName.StylePriority.UseBorderColor = False
        Me.xrtrAdrColumnName.StylePriority.UseBorders = False
        Me.xrtrAdrColumnName.StylePriority.UseFont = False
        Me.xrtrAdrColumnName.StylePriority.UseForeColor = False
        Me.xrtrAdrColumnName.StylePriority.UseTextAlignment = False
        Me.xrtrAdrColumnName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.xrtrAdrColumnName.Weight = 0.2584269662921348R
        '
        'xrtcId
        '
        Me.xrtcId.BorderColor = System.Drawing.Color.White
        Me.xrtcId.Name = "xrtcId"
        Me.xrtcId.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcId.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcId.StylePriority.UseBorderColor = False
        Me.xrtcId.StylePriority.UsePadding = False
        Me.xrtcId.Text = "ID:"
        Me.xrtcId.Weight = 0.323076911339393R
        '
        'xrtcNummer
        '
        Me.xrtcNummer.Name = "xrtcNummer"
        Me.xrtcNummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcNummer.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcNummer.StylePriority.UsePadding = False
        Me.xrtcNummer.Text = "Nummer:"
        Me.xrtcNummer.Weight = 0.32307691133939304R
        '
        'xrtcIdUsers
        '
        Me.xrtcIdUsers.Name = "xrtcIdUsers"
        Me.xrtcIdUsers.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcIdUsers.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcIdUsers.StylePriority.UsePadding = False
        Me.xrtcIdUsers.Text = "ID Users:"
        Me.xrtcIdUsers.Weight = 0.32307694655198327R
        '
        'xrtcUsersAnderung
        '
        Me.xrtcUsersAnderung.Name = "xrtcUsersAnderung"
        Me.xrtcUsersAnderung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcUsersAnderung.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcUsersAnderung.StylePriority.UsePadding = False
        Me.xrtcUsersAnderung.Text = "Users Anderung:"
        Me.xrtcUsersAnderung.Weight = 0.46153844980093134R
        '
        'xrtcMatchcode
        '
        Me.xrtcMatchcode.Name = "xrtcMatchcode"
        Me.xrtcMatchcode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcMatchcode.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcMatchcode.StylePriority.UsePadding = False
        Me.xrtcMatchcode.Text = "Matchcode:"
        Me.xrtcMatchcode.Weight = 0.7153846740722658R
        '
        'xrtcKurzbezeichnung
        '
        Me.xrtcKurzbezeichnung.Name = "xrtcKurzbezeichnung"
        Me.xrtcKurzbezeichnung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcKurzbezeichnung.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcKurzbezeichnung.StylePriority.UsePadding = False
        Me.xrtcKurzbezeichnung.Text = "Kurzbezeichnung:"
        Me.xrtcKurzbezeichnung.Weight = 0.8538461068960337R
        '
        'xrtrArdColumnValue
        '
        Me.xrtrArdColumnValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrtrArdColumnValue.BorderColor = System.Drawing.Color.White
        Me.xrtrArdColumnValue.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.xrtrArdColumnValue.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcIdValue, Me.xrtcNummerValue, Me.xrtcIdUsersValue, Me.xrtcUsersAnderungValue, Me.xrtcMatchcodeValue, Me.xrtcKurzbezeichnungValue})
        Me.xrtrArdColumnValue.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!)
        Me.xrtrArdColumnValue.Name = "xrtrArdColumnValue"
        Me.xrtrArdColumnValue.StylePriority.UseBackColor = False
        Me.xrtrArdColumnValue.StylePriority.UseBorderColor = False
        Me.xrtrArdColumnValue.StylePriority.UseBorders = False
        Me.xrtrArdColumnValue.StylePriority.UseFont = False
        Me.xrtrArdColumnValue.StylePriority.UseTextAlignment = False
        Me.xrtrArdColumnValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.xrtrArdColumnValue.Weight = 0.2584269662921348R
        '
        'xrtcIdValue
        '
        Me.xrtcIdValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ID]")})
        Me.xrtcIdValue.Name = "xrtcIdValue"
        Me.xrtcIdValue.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcIdValue.Text = "xrtcIdValue"
        Me.xrtcIdValue.Weight = 0.323076911339393R
        '
        'xrtcNummerValue
        '
        Me.xrtcNummerValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        Me.xrtcNummerValue.Name = "xrtcNummerValue"
        Me.xrtcNummerValue.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcNummerValue.Text = "xrtcNummerValue"
        Me.xrtcNummerValue.Weight = 0.32307691133939304R
        '
        'xrtcIdUsersValue
        '
        Me.xrtcIdUsersValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ID_USERS]")})
        Me.xrtcIdUsersValue.Name = "xrtcIdUsersValue"
        Me.xrtcIdUsersValue.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcIdUsersValue.Text = "xrtcIdUsersValue"
        Me.xrtcIdUsersValue.Weight = 0.32307694655198327R
        '
        'xrtcUsersAnderungValue
        '
        Me.xrtcUsersAnderungValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ID_USERS_ANDERUNG]")})
        Me.xrtcUsersAnderungValue.Name = "xrtcUsersAnderungValue"
        Me.xrtcUsersAnderungValue.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcUsersAnderungValue.Text = "xrtcUsersAnderungValue"
        Me.xrtcUsersAnderungValue.Weight = 0.4615384498009314R
        '
        'xrtcMatchcodeValue
        '
        Me.xrtcMatchcodeValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MATCHCODE]")})
        Me.xrtcMatchcodeValue.Name = "xrtcMatchcodeValue"
        Me.xrtcMatchcodeValue.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcMatchcodeValue.Text = "xrtcMatchcodeValue"
        Me.xrtcMatchcodeValue.Weight = 0.7153846740722657R
        '
        'xrtcKurzbezeichnungValue
        '
        Me.xrtcKurzbezeichnungValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KURZBEZEICHNUNG]")})
        Me.xrtcKurzbezeichnungValue.Name = "xrtcKurzbezeichnungValue"
        Me.xrtcKurzbezeichnungValue.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcKurzbezeichnungValue.Text = "xrtcKurzbezeichnungValue"
        Me.xrtcKurzbezeichnungValue.Weight = 0.8538461068960337R
        '
        'xrtrBlankRow
        '
        Me.xrtrBlankRow.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcBlankCell})
        Me.xrtrBlankRow.Name = "xrtrBlankRow"
        Me.xrtrBlankRow.Weight = 0.2584269662921348R
        '
        'xrtcBlankCell
        '
        Me.xrtcBlankCell.Name = "xrtcBlankCell"
        Me.xrtcBlankCell.Weight = 3.0R
        '
        'xrlPlz
        '
        Me.xrlPlz.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrlPlz.BorderColor = System.Drawing.Color.White
        Me.xrlPlz.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrlPlz.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PLZ]")})
        Me.xrlPlz.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!)
        Me.xrlPlz.ForeColor = System.Drawing.SystemColors.WindowText
        Me.xrlPlz.LocationFloat = New DevExpress.Utils.PointFloat(424.8959!, 74.99997!)
        Me.xrlPlz.Name = "xrlPlz"
        Me.xrlPlz.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 0, 0, 0, 100.0!)
        Me.xrlPlz.SizeF = New System.Drawing.SizeF(50.0!, 25.0!)
        Me.xrlPlz.StylePriority.UseBackColor = False
        Me.xrlPlz.StylePriority.UseBorderColor = False
        Me.xrlPlz.StylePriority.UseBorders = False
        Me.xrlPlz.StylePriority.UseFont = False
        Me.xrlPlz.StylePriority.UseForeColor = False
        Me.xrlPlz.StylePriority.UsePadding = False
        Me.xrlPlz.StylePriority.UseTextAlignment = False
        Me.xrlPlz.Text = "xrlPlz"
        Me.xrlPlz.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlOrt
        '
        Me.xrlOrt.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrlOrt.BorderColor = System.Drawing.Color.White
        Me.xrlOrt.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrlOrt.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ORT]")})
        Me.xrlOrt.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!)
        Me.xrlOrt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.xrlOrt.LocationFloat = New DevExpress.Utils.PointFloat(474.8959!, 74.99997!)
        Me.xrlOrt.Name = "xrlOrt"
        Me.xrlOrt.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 0, 0, 0, 100.0!)
        Me.xrlOrt.SizeF = New System.Drawing.SizeF(144.0!, 25.0!)
        Me.xrlOrt.StylePriority.UseBackColor = False
        Me.xrlOrt.StylePriority.UseBorderColor = False
        Me.xrlOrt.StylePriority.UseBorders = False
        Me.xrlOrt.StylePriority.UseFont = False
        Me.xrlOrt.StylePriority.UseForeColor = False
        Me.xrlOrt.StylePriority.UsePadding = False
        Me.xrlOrt.StylePriority.UseTextAlignment = False
        Me.xrlOrt.Text = "xrlOrt"
        Me.xrlOrt.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlTelefon
        '
        Me.xrlTelefon.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrlTelefon.BorderColor = System.Drawing.Color.White
        Me.xrlTelefon.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrlTelefon.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TELEFON]")})
        Me.xrlTelefon.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!)
        Me.xrlTelefon.ForeColor = System.Drawing.SystemColors.WindowText
        Me.xrlTelefon.LocationFloat = New DevExpress.Utils.PointFloat(424.8959!, 99.99997!)
        Me.xrlTelefon.Name = "xrlTelefon"
        Me.xrlTelefon.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 0, 0, 0, 100.0!)
        Me.xrlTelefon.SizeF = New System.Drawing.SizeF(194.0!, 25.0!)
        Me.xrlTelefon.StylePriority.UseBackColor = False
        Me.xrlTelefon.StylePriority.UseBorderColor = False
        Me.xrlTelefon.StylePriority.UseBorders = False
        Me.xrlTelefon.StylePriority.UseFont = False
        Me.xrlTelefon.StylePriority.UseForeColor = False
        Me.xrlTelefon.StylePriority.UsePadding = False
        Me.xrlTelefon.StylePriority.UseTextAlignment = False
        Me.xrlTelefon.Text = "xrlTelefon"
        Me.xrlTelefon.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlAnrede
        '
        Me.xrlAnrede.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrlAnrede.BorderColor = System.Drawing.Color.White
        Me.xrlAnrede.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrlAnrede.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ANREDE]")})
        Me.xrlAnrede.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!)
        Me.xrlAnrede.ForeColor = System.Drawing.SystemColors.WindowText
        Me.xrlAnrede.LocationFloat = New DevExpress.Utils.PointFloat(107.2708!, 47.50001!)
        Me.xrlAnrede.Name = "xrlAnrede"
        Me.xrlAnrede.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 0, 0, 0, 100.0!)
        Me.xrlAnrede.SizeF = New System.Drawing.SizeF(194.0!, 25.0!)
        Me.xrlAnrede.StylePriority.UseBackColor = False
        Me.xrlAnrede.StylePriority.UseBorderColor = False
        Me.xrlAnrede.StylePriority.UseBorders = False
        Me.xrlAnrede.StylePriority.UseFont = False
        Me.xrlAnrede.StylePriority.UseForeColor = False
        Me.xrlAnrede.StylePriority.UsePadding = False
        Me.xrlAnrede.StylePriority.UseTextAlignment = False
        Me.xrlAnrede.Text = "xrlAnrede"
        Me.xrlAnrede.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpbWinForstLogo, Me.xrlTitle, Me.xrlIxriraAdresse, Me.xrLine1, Me.xrlDate, Me.xrpiDate})
        Me.TopMargin.HeightF = 136.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrpbWinForstLogo
        '
        Me.xrpbWinForstLogo.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("xrpbWinForstLogo.ImageSource"))
        Me.xrpbWinForstLogo.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 10.00001!)
        Me.xrpbWinForstLogo.Name = "xrpbWinForstLogo"
        Me.xrpbWinForstLogo.SizeF = New System.Drawing.SizeF(311.4583!, 81.0!)
        Me.xrpbWinForstLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'xrlTitle
        '
        Me.xrlTitle.Font = New DevExpress.Drawing.DXFont("Times New Roman", 18.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlTitle.LocationFloat = New DevExpress.Utils.PointFloat(385.7084!, 10.00001!)
        Me.xrlTitle.Name = "xrlTitle"
        Me.xrlTitle.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTitle.SizeF = New System.Drawing.SizeF(253.4166!, 33.0!)
        Me.xrlTitle.StylePriority.UseFont = False
        Me.xrlTitle.Text = "ADRESSE JOURNAL"
        '
        'xrlIxriraAdresse
        '
        Me.xrlIxriraAdresse.Font = New DevExpress.Drawing.DXFont("Times New Roman", 8.25!, DevExpress.Drawing.DXFontStyle.Italic)
        Me.xrlIxriraAdresse.ForeColor = System.Drawing.Color.Black
        Me.xrlIxriraAdresse.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 103.0!)
        Me.xrlIxriraAdresse.Multiline = True
        Me.xrlIxriraAdresse.Name = "xrlIxriraAdresse"
        Me.xrlIxriraAdresse.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlIxriraAdresse.SizeF = New System.Drawing.SizeF(334.0417!, 32.99999!)
        Me.xrlIxriraAdresse.Text = "Musterstraße 1, A-1000 Musterstadt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tel.: +43 (1) 234 5678 - 100 o" &
    "d. 101  E-Mail: office@company.example"
        Me.xrlIxriraAdresse.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrLine1
        '
        Me.xrLine1.LineWidth = 3.0!
        Me.xrLine1.LocationFloat = New DevExpress.Utils.PointFloat(1.0!, 92.45834!)
        Me.xrLine1.Name = "xrLine1"
        Me.xrLine1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrLine1.SizeF = New System.Drawing.SizeF(648.0!, 8.0!)
        '
        'xrlDate
        '
        Me.xrlDate.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlDate.ForeColor = System.Drawing.Color.Black
        Me.xrlDate.LocationFloat = New DevExpress.Utils.PointFloat(503.0!, 103.0!)
        Me.xrlDate.Name = "xrlDate"
        Me.xrlDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDate.SizeF = New System.Drawing.SizeF(49.0!, 20.0!)
        Me.xrlDate.Text = "Date:"
        Me.xrlDate.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrpiDate
        '
        Me.xrpiDate.LocationFloat = New DevExpress.Utils.PointFloat(552.125!, 103.0!)
        Me.xrpiDate.Name = "xrpiDate"
        Me.xrpiDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.xrpiDate.SizeF = New System.Drawing.SizeF(87.0!, 16.0!)
        Me.xrpiDate.TextFormatString = "{0:d}"
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpbIxriraLogo})
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrpbIxriraLogo
        '
        Me.xrpbIxriraLogo.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("xrpbIxriraLogo.ImageSource"))
        Me.xrpbIxriraLogo.LocationFloat = New DevExpress.Utils.PointFloat(212.5!, 25.0!)
        Me.xrpbIxriraLogo.Name = "xrpbIxriraLogo"
        Me.xrpbIxriraLogo.SizeF = New System.Drawing.SizeF(226.0417!, 49.75!)
        Me.xrpbIxriraLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'phbAdrDemo
        '
        Me.phbAdrDemo.HeightF = 6.250032!
        Me.phbAdrDemo.Name = "phbAdrDemo"
        '
        'drbAdrJournal
        '
        Me.drbAdrJournal.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbValues, Me.rhbHeader, Me.rfbFooter})
        Me.drbAdrJournal.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SELwfp_REP_ADR_JOURNAL_" &
    "SEL"
        Me.drbAdrJournal.DataSource = Me.sdsReport
        Me.drbAdrJournal.Level = 0
        Me.drbAdrJournal.Name = "drbAdrJournal"
        '
        'dbValues
        '
        Me.dbValues.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtDetailAdrJournal})
        Me.dbValues.HeightF = 25.0!
        Me.dbValues.Name = "dbValues"
        '
        'xrtDetailAdrJournal
        '
        Me.xrtDetailAdrJournal.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtDetailAdrJournal.Name = "xrtDetailAdrJournal"
        Me.xrtDetailAdrJournal.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrAdrJournalColumnValue})
        Me.xrtDetailAdrJournal.SizeF = New System.Drawing.SizeF(650.0!, 23.0!)
        '
        'xrtrAdrJournalColumnValue
        '
        Me.xrtrAdrJournalColumnValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrtrAdrJournalColumnValue.BorderColor = System.Drawing.Color.White
        Me.xrtrAdrJournalColumnValue.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtrAdrJournalColumnValue.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcTimeFromValue, Me.xrtcTimeToValue, Me.xrtcBetreffValue, Me.xrtcNotizValue})
        Me.xrtrAdrJournalColumnValue.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!)
        Me.xrtrAdrJournalColumnValue.Name = "xrtrAdrJournalColumnValue"
        Me.xrtrAdrJournalColumnValue.StylePriority.UseBackColor = False
        Me.xrtrAdrJournalColumnValue.StylePriority.UseBorderColor = False
        Me.xrtrAdrJournalColumnValue.StylePriority.UseBorders = False
        Me.xrtrAdrJournalColumnValue.StylePriority.UseFont = False
        Me.xrtrAdrJournalColumnValue.Weight = 0.92R
        '
        'xrtcTimeFromValue
        '
        Me.xrtcTimeFromValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TIME_FROM]")})
        Me.xrtcTimeFromValue.Name = "xrtcTimeFromValue"
        Me.xrtcTimeFromValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 4, 0, 100.0!)
        Me.xrtcTimeFromValue.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcTimeFromValue.StylePriority.UsePadding = False
        Me.xrtcTimeFromValue.StylePriority.UseTextAlignment = False
        Me.xrtcTimeFromValue.Text = "xrtcTimeFromValue"
        Me.xrtcTimeFromValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.xrtcTimeFromValue.Weight = 0.5538461303710938R
        '
        'xrtcTimeToValue
        '
        Me.xrtcTimeToValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TIME_TO]")})
        Me.xrtcTimeToValue.Name = "xrtcTimeToValue"
        Me.xrtcTimeToValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 4, 0, 100.0!)
        Me.xrtcTimeToValue.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcTimeToValue.StylePriority.UsePadding = False
        Me.xrtcTimeToValue.StylePriority.UseTextAlignment = False
        Me.xrtcTimeToValue.Text = "xrtcTimeToValue"
        Me.xrtcTimeToValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.xrtcTimeToValue.Weight = 0.5538461303710936R
        '
        'xrtcBetreffValue
        '
        Me.xrtcBetreffValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BETREFF]")})
        Me.xrtcBetreffValue.Multiline = True
        Me.xrtcBetreffValue.Name = "xrtcBetreffValue"
        Me.xrtcBetreffValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(4, 4, 4, 0, 100.0!)
        Me.xrtcBetreffValue.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBetreffValue.StylePriority.UsePadding = False
        Me.xrtcBetreffValue.StylePriority.UseTextAlignment = False
        Me.xrtcBetreffValue.Text = "xrtcBetreffValue"
        Me.xrtcBetreffValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.xrtcBetreffValue.Weight = 0.9461537992037259R
        '
        'xrtcNotizValue
        '
        Me.xrtcNotizValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NOTIZ]")})
        Me.xrtcNotizValue.Multiline = True
        Me.xrtcNotizValue.Name = "xrtcNotizValue"
        Me.xrtcNotizValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(4, 4, 0, 0, 100.0!)
        Me.xrtcNotizValue.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcNotizValue.StylePriority.UsePadding = False
        Me.xrtcNotizValue.StylePriority.UseTextAlignment = False
        Me.xrtcNotizValue.Text = "xrtcNotizValue"
        Me.xrtcNotizValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNotizValue.Weight = 0.9461539400540866R
        '
        'rhbHeader
        '
        Me.rhbHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtHeaderAdrJournal})
        Me.rhbHeader.HeightF = 25.0!
        Me.rhbHeader.KeepTogether = True
        Me.rhbHeader.Name = "rhbHeader"
        '
        'xrtHeaderAdrJournal
        '
        Me.xrtHeaderAdrJournal.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtHeaderAdrJournal.Name = "xrtHeaderAdrJournal"
        Me.xrtHeaderAdrJournal.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrAdrJournalColumnName})
        Me.xrtHeaderAdrJournal.SizeF = New System.Drawing.SizeF(650.0!, 23.0!)
        '
        'xrtrAdrJournalColumnName
        '
        Me.xrtrAdrJournalColumnName.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcTimeFrom, Me.xrtcTimeTo, Me.xrtcBetreff, Me.xrtcNotiz})
        Me.xrtrAdrJournalColumnName.Name = "xrtrAdrJournalColumnName"
        Me.xrtrAdrJournalColumnName.Weight = 0.92R
        '
        'xrtcTimeFrom
        '
        Me.xrtcTimeFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtcTimeFrom.BorderColor = System.Drawing.Color.White
        Me.xrtcTimeFrom.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtcTimeFrom.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcTimeFrom.ForeColor = System.Drawing.Color.White
        Me.xrtcTimeFrom.Name = "xrtcTimeFrom"
        Me.xrtcTimeFrom.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcTimeFrom.StylePriority.UseBackColor = False
        Me.xrtcTimeFrom.StylePriority.UseBorderColor = False
        Me.xrtcTimeFrom.StylePriority.UseBorders = False
        Me.xrtcTimeFrom.StylePriority.UseFont = False
        Me.xrtcTimeFrom.StylePriority.UseForeColor = False
        Me.xrtcTimeFrom.StylePriority.UseTextAlignment = False
        Me.xrtcTimeFrom.Text = "Time From:"
        Me.xrtcTimeFrom.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.xrtcTimeFrom.Weight = 0.5538461303710938R
        '
        'xrtcTimeTo
        '
        Me.xrtcTimeTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtcTimeTo.BorderColor = System.Drawing.Color.White
        Me.xrtcTimeTo.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtcTimeTo.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcTimeTo.ForeColor = System.Drawing.Color.White
        Me.xrtcTimeTo.Name = "xrtcTimeTo"
        Me.xrtcTimeTo.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtcTimeTo.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcTimeTo.StylePriority.UseBackColor = False
        Me.xrtcTimeTo.StylePriority.UseBorderColor = False
        Me.xrtcTimeTo.StylePriority.UseBorders = False
        Me.xrtcTimeTo.StylePriority.UseFont = False
        Me.xrtcTimeTo.StylePriority.UseForeColor = False
        Me.xrtcTimeTo.StylePriority.UsePadding = False
        Me.xrtcTimeTo.StylePriority.UseTextAlignment = False
        Me.xrtcTimeTo.Text = "Time To:"
        Me.xrtcTimeTo.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.xrtcTimeTo.Weight = 0.5538461303710936R
        '
        'xrtcBetreff
        '
        Me.xrtcBetreff.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtcBetreff.BorderColor = System.Drawing.Color.White
        Me.xrtcBetreff.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtcBetreff.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcBetreff.ForeColor = System.Drawing.Color.White
        Me.xrtcBetreff.Name = "xrtcBetreff"
        Me.xrtcBetreff.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBetreff.StylePriority.UseBackColor = False
        Me.xrtcBetreff.StylePriority.UseBorderColor = False
        Me.xrtcBetreff.StylePriority.UseBorders = False
        Me.xrtcBetreff.StylePriority.UseFont = False
        Me.xrtcBetreff.StylePriority.UseForeColor = False
        Me.xrtcBetreff.StylePriority.UseTextAlignment = False
        Me.xrtcBetreff.Text = "Betreff:"
        Me.xrtcBetreff.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.xrtcBetreff.Weight = 0.9461537992037259R
        '
        'xrtcNotiz
        '
        Me.xrtcNotiz.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtcNotiz.BorderColor = System.Drawing.Color.White
        Me.xrtcNotiz.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtcNotiz.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNotiz.ForeColor = System.Drawing.Color.White
        Me.xrtcNotiz.Name = "xrtcNotiz"
        Me.xrtcNotiz.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcNotiz.StylePriority.UseBackColor = False
        Me.xrtcNotiz.StylePriority.UseBorderColor = False
        Me.xrtcNotiz.StylePriority.UseBorders = False
        Me.xrtcNotiz.StylePriority.UseFont = False
        Me.xrtcNotiz.StylePriority.UseForeColor = False
        Me.xrtcNotiz.StylePriority.UseTextAlignment = False
        Me.xrtcNotiz.Text = "Notiz"
        Me.xrtcNotiz.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.xrtcNotiz.Weight = 0.9461539400540866R
        '
        'rfbFooter
        '
        Me.rfbFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtCount})
        Me.rfbFooter.HeightF = 25.0!
        Me.rfbFooter.Name = "rfbFooter"
        '
        'xrtCount
        '
        Me.xrtCount.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtCount.Name = "xrtCount"
        Me.xrtCount.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrCount})
        Me.xrtCount.SizeF = New System.Drawing.SizeF(650.0!, 23.0!)
        '
        'xrtrCount
        '
        Me.xrtrCount.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcBlank, Me.xrtcCount, Me.xrtcCountData})
        Me.xrtrCount.Name = "xrtrCount"
        Me.xrtrCount.Weight = 1.0R
        '
        'xrtcBlank
        '
        Me.xrtcBlank.Name = "xrtcBlank"
        Me.xrtcBlank.Weight = 4.436307484071418R
        '
        'xrtcCount
        '
        Me.xrtcCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrtcCount.BorderColor = System.Drawing.Color.White
        Me.xrtcCount.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrtcCount.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcCount.Name = "xrtcCount"
        Me.xrtcCount.Padding = New DevExpress.XtraPrinting.PaddingInfo(4, 4, 0, 0, 100.0!)
        Me.xrtcCount.SnapLineMargin = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcCount.StylePriority.UseBackColor = False
        Me.xrtcCount.StylePriority.UseBorderColor = False
        Me.xrtcCount.StylePriority.UseBorders = False
        Me.xrtcCount.StylePriority.UseFont = False
        Me.xrtcCount.StylePriority.UsePadding = False
        Me.xrtcCount.StylePriority.UseTextAlignment = False
        Me.xrtcCount.Text = "Count:"
        Me.xrtcCount.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcCount.Weight = 0.9583080830610307R
        '
        'xrtcCountData
        '
        Me.xrtcCountData.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrtcCountData.BorderColor = System.Drawing.Color.White
        Me.xrtcCountData.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrtcCountData.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.25!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcCountData.Name = "xrtcCountData"
        Me.xrtcCountData.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 4, 0, 0, 100.0!)
        Me.xrtcCountData.StylePriority.UseBackColor = False
        Me.xrtcCountData.StylePriority.UseBorderColor = False
        Me.xrtcCountData.StylePriority.UseBorders = False
        Me.xrtcCountData.StylePriority.UseFont = False
        Me.xrtcCountData.StylePriority.UsePadding = False
        Me.xrtcCountData.StylePriority.UseTextAlignment = False
        XrSummary2.FormatString = "{0:#,#}"
        XrSummary2.Func = DevExpress.XtraReports.UI.SummaryFunc.Count
        XrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.xrtcCountData.Summary = XrSummary2
        Me.xrtcCountData.Text = "xrtcCountData"
        Me.xrtcCountData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcCountData.Weight = 1.085384128630773R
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
        'pID_USERS
        '
        Me.pID_USERS.Description = "ID_USERS"
        Me.pID_USERS.Name = "pID_USERS"
        Me.pID_USERS.Type = GetType(Integer)
        Me.pID_USERS.ValueInfo = "0"
        Me.pID_USERS.Visible = False
        '
        'pID_ACL
        '
        Me.pID_ACL.Description = "ID_ACL"
        Me.pID_ACL.Name = "pID_ACL"
        Me.pID_ACL.Type = GetType(Integer)
        Me.pID_ACL.ValueInfo = "0"
        Me.pID_ACL.Visible = False
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        CustomStringConnectionParameters2.ConnectionString = "xpoprovider=MSSqlServer;data source=sqlserver.example\SQL2016;initial catalog=OBNEZO_2013020" &
    "8_dev;integrated security=True"
        Me.sdsReport.ConnectionParameters = CustomStringConnectionParameters2
        Me.sdsReport.Name = "sdsReport"
        StoredProcQuery8.MetaSerializable = "<Meta X=""20"" Y=""20"" Width=""193"" Height=""421"" />"
        StoredProcQuery8.Name = "wfp_REP_ADR_ANSPRECH_SEL"
        QueryParameter8.Name = "@ID_ADRs"
        QueryParameter8.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter8.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        StoredProcQuery8.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter8})
        StoredProcQuery8.StoredProcName = "wfp_REP_ADR_ANSPRECH_SEL"
        StoredProcQuery9.MetaSerializable = "<Meta X=""233"" Y=""20"" Width=""164"" Height=""401"" />"
        StoredProcQuery9.Name = "wfp_REP_ADR_BANK_SEL"
        QueryParameter9.Name = "@ID_ADRs"
        QueryParameter9.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter9.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        StoredProcQuery9.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter9})
        StoredProcQuery9.StoredProcName = "wfp_REP_ADR_BANK_SEL"
        StoredProcQuery10.MetaSerializable = "<Meta X=""230"" Y=""430"" Width=""196"" Height=""261"" />"
        StoredProcQuery10.Name = "wfp_REP_ADR_BEITRAEGE_SEL"
        QueryParameter10.Name = "@ID_ADRs"
        QueryParameter10.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter10.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        StoredProcQuery10.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter10})
        StoredProcQuery10.StoredProcName = "wfp_REP_ADR_BEITRAEGE_SEL"
        StoredProcQuery11.MetaSerializable = "<Meta X=""440"" Y=""20"" Width=""202"" Height=""121"" />"
        StoredProcQuery11.Name = "wfp_REP_ADR_DOKUMENTE_SEL"
        QueryParameter11.Name = "@ID_ADRs"
        QueryParameter11.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter11.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        StoredProcQuery11.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter11})
        StoredProcQuery11.StoredProcName = "wfp_REP_ADR_DOKUMENTE_SEL"
        StoredProcQuery12.MetaSerializable = "<Meta X=""440"" Y=""160"" Width=""221"" Height=""141"" />"
        StoredProcQuery12.Name = "wfp_REP_ADR_GEBUHREN_FBG_SEL"
        QueryParameter12.Name = "@ID_ADRs"
        QueryParameter12.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter12.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        StoredProcQuery12.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter12})
        StoredProcQuery12.StoredProcName = "wfp_REP_ADR_GEBUHREN_FBG_SEL"
        StoredProcQuery13.MetaSerializable = "<Meta X=""720"" Y=""20"" Width=""218"" Height=""361"" />"
        StoredProcQuery13.Name = "wfp_REP_ADR_GEMARKUNGEN_SEL"
        QueryParameter13.Name = "@ID_ADRs"
        QueryParameter13.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter13.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        StoredProcQuery13.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter13})
        StoredProcQuery13.StoredProcName = "wfp_REP_ADR_GEMARKUNGEN_SEL"
        StoredProcQuery14.MetaSerializable = "<Meta X=""710"" Y=""410"" Width=""186"" Height=""281"" />"
        StoredProcQuery14.Name = "wfp_REP_ADR_JOURNAL_SEL"
        QueryParameter14.Name = "@ID_ADRs"
        QueryParameter14.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter14.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        StoredProcQuery14.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter14})
        StoredProcQuery14.StoredProcName = "wfp_REP_ADR_JOURNAL_SEL"
        StoredProcQuery15.MetaSerializable = "<Meta X=""1040"" Y=""20"" Width=""223"" Height=""3201"" />"
        StoredProcQuery15.Name = "wfp_REP_ADR_SEL"
        QueryParameter15.Name = "@ID_ADRs"
        QueryParameter15.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter15.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        QueryParameter16.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter16.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter16.Value = New DevExpress.DataAccess.Expression("?pID_KLEINKUNDE_VERM", GetType(Integer))
        StoredProcQuery15.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter15, QueryParameter16})
        StoredProcQuery15.StoredProcName = "wfp_REP_ADR_SEL"
        StoredProcQuery16.MetaSerializable = "<Meta X=""1360"" Y=""20"" Width=""197"" Height=""341"" />"
        StoredProcQuery16.Name = "wfp_REP_ADR_QUASATORE_SEL"
        QueryParameter17.Name = "@ID_ADRs"
        QueryParameter17.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter17.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        StoredProcQuery16.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter17})
        StoredProcQuery16.StoredProcName = "wfp_REP_ADR_QUASATORE_SEL"
        StoredProcQuery17.MetaSerializable = "<Meta X=""1570"" Y=""20"" Width=""206"" Height=""621"" />"
        StoredProcQuery17.Name = "wfp_REP_ADR_WB_SEL"
        QueryParameter18.Name = "@ID_ADRs"
        QueryParameter18.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter18.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        StoredProcQuery17.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter18})
        StoredProcQuery17.StoredProcName = "wfp_REP_ADR_WB_SEL"
        StoredProcQuery18.MetaSerializable = "<Meta X=""1810"" Y=""30"" Width=""247"" Height=""241"" />"
        StoredProcQuery18.Name = "wfp_REP_ADR_WFP32_DOCUMENTE_SEL"
        QueryParameter19.Name = "@ID_ADRs"
        QueryParameter19.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter19.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        StoredProcQuery18.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter19})
        StoredProcQuery18.StoredProcName = "wfp_REP_ADR_WFP32_DOCUMENTE_SEL"
        StoredProcQuery19.MetaSerializable = "<Meta X=""1840"" Y=""300"" Width=""163"" Height=""261"" />"
        StoredProcQuery19.Name = "wfp_REP_ADR_ZERT_SEL"
        QueryParameter20.Name = "@ID_ADRs"
        QueryParameter20.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter20.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        StoredProcQuery19.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter20})
        StoredProcQuery19.StoredProcName = "wfp_REP_ADR_ZERT_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {StoredProcQuery8, StoredProcQuery9, StoredProcQuery10, StoredProcQuery11, StoredProcQuery12, StoredProcQuery13, StoredProcQuery14, StoredProcQuery15, StoredProcQuery16, StoredProcQuery17, StoredProcQuery18, StoredProcQuery19})
        MasterDetailInfo1.DetailQueryName = "wfp_REP_ADR_JOURNAL_SEL"
        RelationColumnInfo1.NestedKeyColumn = "ID_ADR"
        RelationColumnInfo1.ParentKeyColumn = "ID"
        MasterDetailInfo1.KeyColumns.Add(RelationColumnInfo1)
        MasterDetailInfo1.MasterQueryName = "wfp_REP_ADR_SEL"
        MasterDetailInfo2.DetailQueryName = "wfp_REP_ADR_GEMARKUNGEN_SEL"
        RelationColumnInfo2.NestedKeyColumn = "ID_ADR"
        RelationColumnInfo2.ParentKeyColumn = "ID"
        MasterDetailInfo2.KeyColumns.Add(RelationColumnInfo2)
        MasterDetailInfo2.MasterQueryName = "wfp_REP_ADR_SEL"
        MasterDetailInfo3.DetailQueryName = "wfp_REP_ADR_GEBUHREN_FBG_SEL"
        RelationColumnInfo3.NestedKeyColumn = "ID_ADR"
        RelationColumnInfo3.ParentKeyColumn = "ID"
        MasterDetailInfo3.KeyColumns.Add(RelationColumnInfo3)
        MasterDetailInfo3.MasterQueryName = "wfp_REP_ADR_SEL"
        MasterDetailInfo4.DetailQueryName = "wfp_REP_ADR_DOKUMENTE_SEL"
        RelationColumnInfo4.NestedKeyColumn = "ID_ADR"
        RelationColumnInfo4.ParentKeyColumn = "ID"
        MasterDetailInfo4.KeyColumns.Add(RelationColumnInfo4)
        MasterDetailInfo4.MasterQueryName = "wfp_REP_ADR_SEL"
        MasterDetailInfo5.DetailQueryName = "wfp_REP_ADR_BEITRAEGE_SEL"
        RelationColumnInfo5.NestedKeyColumn = "ID_ADR"
        RelationColumnInfo5.ParentKeyColumn = "ID"
        MasterDetailInfo5.KeyColumns.Add(RelationColumnInfo5)
        MasterDetailInfo5.MasterQueryName = "wfp_REP_ADR_SEL"
        MasterDetailInfo6.DetailQueryName = "wfp_REP_ADR_BANK_SEL"
        RelationColumnInfo6.NestedKeyColumn = "ID_ADR"
        RelationColumnInfo6.ParentKeyColumn = "ID"
        MasterDetailInfo6.KeyColumns.Add(RelationColumnInfo6)
        MasterDetailInfo6.MasterQueryName = "wfp_REP_ADR_SEL"
        MasterDetailInfo7.DetailQueryName = "wfp_REP_ADR_QUASATORE_SEL"
        RelationColumnInfo7.NestedKeyColumn = "ID_ADR"
        RelationColumnInfo7.ParentKeyColumn = "ID"
        MasterDetailInfo7.KeyColumns.Add(RelationColumnInfo7)
        MasterDetailInfo7.MasterQueryName = "wfp_REP_ADR_SEL"
        MasterDetailInfo8.DetailQueryName = "wfp_REP_ADR_WB_SEL"
        RelationColumnInfo8.NestedKeyColumn = "ID_ADR"
        RelationColumnInfo8.ParentKeyColumn = "ID"
        MasterDetailInfo8.KeyColumns.Add(RelationColumnInfo8)
        MasterDetailInfo8.MasterQueryName = "wfp_REP_ADR_SEL"
        MasterDetailInfo9.DetailQueryName = "wfp_REP_ADR_WFP32_DOCUMENTE_SEL"
        RelationColumnInfo9.NestedKeyColumn = "ID_ADR"
        RelationColumnInfo9.ParentKeyColumn = "ID"
        MasterDetailInfo9.KeyColumns.Add(RelationColumnInfo9)
        MasterDetailInfo9.MasterQueryName = "wfp_REP_ADR_SEL"
        MasterDetailInfo10.DetailQueryName = "wfp_REP_ADR_ZERT_SEL"
        RelationColumnInfo10.NestedKeyColumn = "ID_ADR"
        RelationColumnInfo10.ParentKeyColumn = "ID"
        MasterDetailInfo10.KeyColumns.Add(RelationColumnInfo10)
        MasterDetailInfo10.MasterQueryName = "wfp_REP_ADR_SEL"
        Me.sdsReport.Relations.AddRange(New DevExpress.DataAccess.Sql.MasterDetailInfo() {MasterDetailInfo1, MasterDetailInfo2, MasterDetailInfo3, MasterDetailInfo4, MasterDetailInfo5, MasterDetailInfo6, MasterDetailInfo7, MasterDetailInfo8, MasterDetailInfo9, MasterDetailInfo10})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
        '
        'R_AdrDemo
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.BottomMargin, Me.dbAdresse, Me.TopMargin, Me.phbAdrDemo, Me.drbAdrJournal})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_REP_ADR_SEL"
        Me.DataSource = Me.sdsReport
        Me.Margins = New DevExpress.Drawing.DXMargins(100.0!, 100.0!, 136.0!, 100.0!)
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pID_ADRs, Me.pID_KLEINKUNDE_VERM, Me.pID_USERS, Me.pID_ACL})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "22.1"
        CType(Me.xrtAdresse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtDetailAdrJournal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtHeaderAdrJournal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents dbAdresse As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Private WithEvents xrpbIxriraLogo As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents phbAdrDemo As DevExpress.XtraReports.UI.PageHeaderBand
    Private WithEvents xrlAdresse As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents xrlName As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents xrlPerson As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents xrlVorname As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents xrlStrasse As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents xrtAdresse As DevExpress.XtraReports.UI.XRTable
    Private WithEvents xrtrAdrColumnName As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents xrtcId As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcNummer As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcIdUsers As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcUsersAnderung As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcMatchcode As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcKurzbezeichnung As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtrArdColumnValue As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents xrtcIdValue As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcNummerValue As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcIdUsersValue As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcUsersAnderungValue As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcMatchcodeValue As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcKurzbezeichnungValue As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtrBlankRow As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents xrtcBlankCell As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrlPlz As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents xrlOrt As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents xrlTelefon As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents xrlAnrede As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents xrpbWinForstLogo As DevExpress.XtraReports.UI.XRPictureBox
    Private WithEvents xrlTitle As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents xrlIxriraAdresse As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents xrLine1 As DevExpress.XtraReports.UI.XRLine
    Private WithEvents xrlDate As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents xrpiDate As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents drbAdrJournal As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbValues As DevExpress.XtraReports.UI.DetailBand
    Private WithEvents xrtDetailAdrJournal As DevExpress.XtraReports.UI.XRTable
    Private WithEvents xrtrAdrJournalColumnValue As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents xrtcTimeFromValue As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcTimeToValue As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcBetreffValue As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcNotizValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rhbHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Private WithEvents xrtHeaderAdrJournal As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents xrtrAdrJournalColumnName As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcTimeFrom As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcTimeTo As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcBetreff As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcNotiz As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rfbFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Private WithEvents xrtCount As DevExpress.XtraReports.UI.XRTable
    Private WithEvents xrtrCount As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcBlank As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcCount As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents xrtcCountData As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents pID_ADRs As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_KLEINKUNDE_VERM As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
End Class
