Partial Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim CustomStringConnectionParameters1 As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters()
        Dim StoredProcQuery1 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter1 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery2 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter2 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery3 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter3 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery4 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter4 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery5 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter5 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery6 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter6 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery7 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter7 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery8 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim StoredProcQuery9 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter8 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter9 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Me.XrTableCell66.StylePriority.UseBorders = False
        Me.XrTableCell66.StylePriority.UseFont = False
        Me.XrTableCell66.Text = "St"
        Me.XrTableCell66.Weight = 0.36069225172108865R
        Me.XrTableCell66.WordWrap = False
        '
        'XrTableCell67
        '
        Me.XrTableCell67.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell67.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell67.Name = "XrTableCell67"
        Me.XrTableCell67.StylePriority.UseBorders = False
        Me.XrTableCell67.StylePriority.UseFont = False
        Me.XrTableCell67.Text = "V (fm)"
        Me.XrTableCell67.Weight = 0.6393077482789113R
        Me.XrTableCell67.WordWrap = False
        '
        'XrTableCell68
        '
        Me.XrTableCell68.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell68.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell68.Name = "XrTableCell68"
        Me.XrTableCell68.StylePriority.UseBorders = False
        Me.XrTableCell68.StylePriority.UseFont = False
        Me.XrTableCell68.Text = "St"
        Me.XrTableCell68.Weight = 0.36069225172108865R
        Me.XrTableCell68.WordWrap = False
        '
        'XrTableCell69
        '
        Me.XrTableCell69.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell69.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell69.Name = "XrTableCell69"
        Me.XrTableCell69.StylePriority.UseBorders = False
        Me.XrTableCell69.StylePriority.UseFont = False
        Me.XrTableCell69.Text = "V (fm)"
        Me.XrTableCell69.Weight = 0.6393077482789113R
        Me.XrTableCell69.WordWrap = False
        '
        'XrTableCell70
        '
        Me.XrTableCell70.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell70.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell70.Name = "XrTableCell70"
        Me.XrTableCell70.StylePriority.UseBorders = False
        Me.XrTableCell70.StylePriority.UseFont = False
        Me.XrTableCell70.Text = "St"
        Me.XrTableCell70.Weight = 0.36069225172108865R
        Me.XrTableCell70.WordWrap = False
        '
        'XrTableCell71
        '
        Me.XrTableCell71.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell71.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell71.Name = "XrTableCell71"
        Me.XrTableCell71.StylePriority.UseBorders = False
        Me.XrTableCell71.StylePriority.UseFont = False
        Me.XrTableCell71.Text = "V (fm)"
        Me.XrTableCell71.Weight = 0.6393077482789113R
        Me.XrTableCell71.WordWrap = False
        '
        'XrTableCell72
        '
        Me.XrTableCell72.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell72.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell72.Name = "XrTableCell72"
        Me.XrTableCell72.StylePriority.UseBorders = False
        Me.XrTableCell72.StylePriority.UseFont = False
        Me.XrTableCell72.Text = "St"
        Me.XrTableCell72.Weight = 0.36069225172108865R
        Me.XrTableCell72.WordWrap = False
        '
        'XrTableCell73
        '
        Me.XrTableCell73.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell73.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell73.Name = "XrTableCell73"
        Me.XrTableCell73.StylePriority.UseBorders = False
        Me.XrTableCell73.StylePriority.UseFont = False
        Me.XrTableCell73.Text = "V (fm)"
        Me.XrTableCell73.Weight = 0.6393077482789113R
        Me.XrTableCell73.WordWrap = False
        '
        'xrtCaption2
        '
        Me.xrtCaption2.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtCaption2.LocationFloat = New DevExpress.Utils.PointFloat(1119.0!, 0.0!)
        Me.xrtCaption2.Name = "xrtCaption2"
        Me.xrtCaption2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtCaption2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow8, Me.XrTableRow7, Me.XrTableRow9, Me.XrTableRow10})
        Me.xrtCaption2.SizeF = New System.Drawing.SizeF(1119.0!, 74.99999!)
        Me.xrtCaption2.StylePriority.UseFont = False
        Me.xrtCaption2.StylePriority.UsePadding = False
        Me.xrtCaption2.StylePriority.UseTextAlignment = False
        Me.xrtCaption2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow8
        '
        Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell223, Me.XrTableCell236, Me.XrTableCell237})
        Me.XrTableRow8.Name = "XrTableRow8"
        Me.XrTableRow8.Weight = 0.7999999984215047R
        '
        'XrTableCell223
        '
        Me.XrTableCell223.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top
        Me.XrTableCell223.Name = "XrTableCell223"
        Me.XrTableCell223.StylePriority.UseBorders = False
        Me.XrTableCell223.Weight = 1.2716073498724572R
        '
        'XrTableCell236
        '
        Me.XrTableCell236.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell236.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell236.Name = "XrTableCell236"
        Me.XrTableCell236.StylePriority.UseBorders = False
        Me.XrTableCell236.StylePriority.UseFont = False
        Me.XrTableCell236.Text = "Stufe"
        Me.XrTableCell236.Weight = 12.000008184426806R
        '
        'XrTableCell237
        '
        Me.XrTableCell237.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrTableCell237.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell237.Name = "XrTableCell237"
        Me.XrTableCell237.StyleName = "repStyle_BcgColor"
        Me.XrTableCell237.StylePriority.UseBorders = False
        Me.XrTableCell237.StylePriority.UseFont = False
        Me.XrTableCell237.Text = "Total"
        Me.XrTableCell237.Weight = 3.538444078201819R
        '
        'XrTableRow7
        '
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell195, Me.XrTableCell196, Me.XrTableCell197, Me.XrTableCell198, Me.XrTableCell199, Me.XrTableCell200, Me.XrTableCell201, Me.XrTableCell202, Me.XrTableCell203, Me.XrTableCell204, Me.XrTableCell205, Me.XrTableCell206, Me.XrTableCell207, Me.XrTableCell209})
        Me.XrTableRow7.Name = "XrTableRow7"
        Me.XrTableRow7.Weight = 0.7999999984215047R
        '
        'XrTableCell195
        '
        Me.XrTableCell195.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell195.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell195.Name = "XrTableCell195"
        Me.XrTableCell195.StylePriority.UseBorders = False
        Me.XrTableCell195.StylePriority.UseFont = False
        Me.XrTableCell195.Text = "Baumart"
        Me.XrTableCell195.Weight = 1.2716073498724572R
        '
        'XrTableCell196
        '
        Me.XrTableCell196.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell196.Name = "XrTableCell196"
        Me.XrTableCell196.StylePriority.UseBorders = False
        Me.XrTableCell196.Text = "13"
        Me.XrTableCell196.Weight = 1.0R
        '
        'XrTableCell197
        '
        Me.XrTableCell197.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell197.Name = "XrTableCell197"
        Me.XrTableCell197.StylePriority.UseBorders = False
        Me.XrTableCell197.Text = "14"
        Me.XrTableCell197.Weight = 1.0R
        '
        'XrTableCell198
        '
        Me.XrTableCell198.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell198.Name = "XrTableCell198"
        Me.XrTableCell198.StylePriority.UseBorders = False
        Me.XrTableCell198.Text = "15"
        Me.XrTableCell198.Weight = 1.0R
        '
        'XrTableCell199
        '
        Me.XrTableCell199.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell199.Name = "XrTableCell199"
        Me.XrTableCell199.StylePriority.UseBorders = False
        Me.XrTableCell199.Text = "16"
        Me.XrTableCell199.Weight = 1.0R
        '
        'XrTableCell200
        '
        Me.XrTableCell200.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell200.Name = "XrTableCell200"
        Me.XrTableCell200.StylePriority.UseBorders = False
        Me.XrTableCell200.Text = "17"
        Me.XrTableCell200.Weight = 1.0R
        '
        'XrTableCell201
        '
        Me.XrTableCell201.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell201.Name = "XrTableCell201"
        Me.XrTableCell201.StylePriority.UseBorders = False
        Me.XrTableCell201.Text = "18"
        Me.XrTableCell201.Weight = 1.0R
        '
        'XrTableCell202
        '
        Me.XrTableCell202.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell202.Name = "XrTableCell202"
        Me.XrTableCell202.StylePriority.UseBorders = False
        Me.XrTableCell202.Text = "19"
        Me.XrTableCell202.Weight = 1.0R
        '
        'XrTableCell203
        '
        Me.XrTableCell203.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell203.Name = "XrTableCell203"
        Me.XrTableCell203.StylePriority.UseBorders = False
        Me.XrTableCell203.Text = "20"
        Me.XrTableCell203.Weight = 1.0R
        '
        'XrTableCell204
        '
        Me.XrTableCell204.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell204.Name = "XrTableCell204"
        Me.XrTableCell204.StylePriority.UseBorders = False
        Me.XrTableCell204.Text = "21"
        Me.XrTableCell204.Weight = 1.0R
        '
        'XrTableCell205
        '
        Me.XrTableCell205.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell205.Name = "XrTableCell205"
        Me.XrTableCell205.StylePriority.UseBorders = False
        Me.XrTableCell205.Text = "22"
        Me.XrTableCell205.Weight = 1.0R
        '
        'XrTableCell206
        '
        Me.XrTableCell206.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell206.Name = "XrTableCell206"
        Me.XrTableCell206.StylePriority.UseBorders = False
        Me.XrTableCell206.Text = "23"
        Me.XrTableCell206.Weight = 1.0R
        '
        'XrTableCell207
        '
        Me.XrTableCell207.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell207.Name = "XrTableCell207"
        Me.XrTableCell207.StylePriority.UseBorders = False
        Me.XrTableCell207.Text = "24"
        Me.XrTableCell207.Weight = 1.0R
        '
        'XrTableCell209
        '
        Me.XrTableCell209.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell209.Name = "XrTableCell209"
        Me.XrTableCell209.StyleName = "repStyle_BcgColor"
        Me.XrTableCell209.StylePriority.UseBorders = False
        Me.XrTableCell209.Text = "1-24"
        Me.XrTableCell209.Weight = 3.538452262628625R
        '
        'XrTableRow9
        '
        Me.XrTableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell251, Me.XrTableCell252, Me.XrTableCell253, Me.XrTableCell254, Me.XrTableCell255, Me.XrTableCell256, Me.XrTableCell257, Me.XrTableCell258, Me.XrTableCell259, Me.XrTableCell260, Me.XrTableCell261, Me.XrTableCell262, Me.XrTableCell263, Me.XrTableCell265})
        Me.XrTableRow9.Name = "XrTableRow9"
        Me.XrTableRow9.Weight = 0.6000000319319142R
        '
        'XrTableCell251
        '
        Me.XrTableCell251.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell251.Name = "XrTableCell251"
        Me.XrTableCell251.StylePriority.UseBorders = False
        Me.XrTableCell251.Weight = 1.2716073498724572R
        '
        'XrTableCell252
        '
        Me.XrTableCell252.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell252.Name = "XrTableCell252"
        Me.XrTableCell252.StylePriority.UseBorders = False
        Me.XrTableCell252.Text = "66 cm"
        Me.XrTableCell252.Weight = 1.0R
        '
        'XrTableCell253
        '
        Me.XrTableCell253.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell253.Name = "XrTableCell253"
        Me.XrTableCell253.StylePriority.UseBorders = False
        Me.XrTableCell253.Text = "70 cm"
        Me.XrTableCell253.Weight = 1.0R
        '
        'XrTableCell254
        '
        Me.XrTableCell254.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell254.Name = "XrTableCell254"
        Me.XrTableCell254.StylePriority.UseBorders = False
        Me.XrTableCell254.Text = "74 cm"
        Me.XrTableCell254.Weight = 1.0R
        '
        'XrTableCell255
        '
        Me.XrTableCell255.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell255.Name = "XrTableCell255"
        Me.XrTableCell255.StylePriority.UseBorders = False
        Me.XrTableCell255.Text = "78 cm"
        Me.XrTableCell255.Weight = 1.0R
        '
        'XrTableCell256
        '
        Me.XrTableCell256.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell256.Name = "XrTableCell256"
        Me.XrTableCell256.StylePriority.UseBorders = False
        Me.XrTableCell256.Text = "82 cm"
        Me.XrTableCell256.Weight = 1.0R
        '
        'XrTableCell257
        '
        Me.XrTableCell257.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell257.Name = "XrTableCell257"
        Me.XrTableCell257.StylePriority.UseBorders = False
        Me.XrTableCell257.Text = "86 cm"
        Me.XrTableCell257.Weight = 1.0R
        '
        'XrTableCell258
        '
        Me.XrTableCell258.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell258.Name = "XrTableCell258"
        Me.XrTableCell258.StylePriority.UseBorders = False
        Me.XrTableCell258.Text = "90 cm"
        Me.XrTableCell258.Weight = 1.0R
        '
        'XrTableCell259
        '
        Me.XrTableCell259.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell259.Name = "XrTableCell259"
        Me.XrTableCell259.StylePriority.UseBorders = False
        Me.XrTableCell259.Text = "94 cm"
        Me.XrTableCell259.Weight = 1.0R
        '
        'XrTableCell260
        '
        Me.XrTableCell260.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell260.Name = "XrTableCell260"
        Me.XrTableCell260.StylePriority.UseBorders = False
        Me.XrTableCell260.Text = "98 cm"
        Me.XrTableCell260.Weight = 1.0R
        '
        'XrTableCell261
        '
        Me.XrTableCell261.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell261.Name = "XrTableCell261"
        Me.XrTableCell261.StylePriority.UseBorders = False
        Me.XrTableCell261.Text = "102 cm"
        Me.XrTableCell261.Weight = 1.0R
        '
        'XrTableCell262
        '
        Me.XrTableCell262.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell262.Name = "XrTableCell262"
        Me.XrTableCell262.StylePriority.UseBorders = False
        Me.XrTableCell262.Text = "106 cm"
        Me.XrTableCell262.Weight = 1.0R
        '
        'XrTableCell263
        '
        Me.XrTableCell263.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell263.Name = "XrTableCell263"
        Me.XrTableCell263.StylePriority.UseBorders = False
        Me.XrTableCell263.Text = "110 cm"
        Me.XrTableCell263.Weight = 1.0R
        '
        'XrTableCell265
        '
        Me.XrTableCell265.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell265.Name = "XrTableCell265"
        Me.XrTableCell265.StyleName = "repStyle_BcgColor"
        Me.XrTableCell265.StylePriority.UseBorders = False
        Me.XrTableCell265.Text = "16-120 cm"
        Me.XrTableCell265.Weight = 3.538452262628625R
        '
        'XrTableRow10
        '
        Me.XrTableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell279, Me.XrTableCell108, Me.XrTableCell280, Me.XrTableCell109, Me.XrTableCell281, Me.XrTableCell187, Me.XrTableCell282, Me.XrTableCell188, Me.XrTableCell283, Me.XrTableCell189, Me.XrTableCell284, Me.XrTableCell190, Me.XrTableCell285, Me.XrTableCell191, Me.XrTableCell286, Me.XrTableCell192, Me.XrTableCell287, Me.XrTableCell193, Me.XrTableCell288, Me.XrTableCell194, Me.XrTableCell289, Me.XrTableCell208, Me.XrTableCell290, Me.XrTableCell210, Me.XrTableCell291, Me.XrTableCell106, Me.XrTableCell1, Me.XrTableCell107, Me.XrTableCell293})
        Me.XrTableRow10.Name = "XrTableRow10"
        Me.XrTableRow10.Weight = 0.7999999949025058R
        '
        'XrTableCell279
        '
        Me.XrTableCell279.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell279.Name = "XrTableCell279"
        Me.XrTableCell279.StylePriority.UseBorders = False
        Me.XrTableCell279.Weight = 1.2716073498724572R
        '
        'XrTableCell108
        '
        Me.XrTableCell108.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell108.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell108.Name = "XrTableCell108"
        Me.XrTableCell108.StylePriority.UseBorders = False
        Me.XrTableCell108.StylePriority.UseFont = False
        Me.XrTableCell108.Text = "St"
        Me.XrTableCell108.Weight = 0.3668370869329759R
        Me.XrTableCell108.WordWrap = False
        '
        'XrTableCell280
        '
        Me.XrTableCell280.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell280.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell280.Name = "XrTableCell280"
        Me.XrTableCell280.StylePriority.UseBorders = False
        Me.XrTableCell280.StylePriority.UseFont = False
        Me.XrTableCell280.Text = "V (Fm)"
        Me.XrTableCell280.Weight = 0.6331629130670241R
        Me.XrTableCell280.WordWrap = False
        '
        'XrTableCell109
        '
        Me.XrTableCell109.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell109.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell109.Name = "XrTableCell109"
        Me.XrTableCell109.StylePriority.UseBorders = False
        Me.XrTableCell109.StylePriority.UseFont = False
        Me.XrTableCell109.Text = "St"
        Me.XrTableCell109.Weight = 0.3668370869329759R
        Me.XrTableCell109.WordWrap = False
        '
        'XrTableCell281
        '
        Me.XrTableCell281.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell281.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell281.Name = "XrTableCell281"
        Me.XrTableCell281.StylePriority.UseBorders = False
        Me.XrTableCell281.StylePriority.UseFont = False
        Me.XrTableCell281.Text = "V (Fm)"
        Me.XrTableCell281.Weight = 0.6331629130670241R
        Me.XrTableCell281.WordWrap = False
        '
        'XrTableCell187
        '
        Me.XrTableCell187.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell187.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell187.Name = "XrTableCell187"
        Me.XrTableCell187.StylePriority.UseBorders = False
        Me.XrTableCell187.StylePriority.UseFont = False
        Me.XrTableCell187.Text = "St"
        Me.XrTableCell187.Weight = 0.3668370869329759R
        Me.XrTableCell187.WordWrap = False
        '
        'XrTableCell282
        '
        Me.XrTableCell282.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell282.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell282.Name = "XrTableCell282"
        Me.XrTableCell282.StylePriority.UseBorders = False
        Me.XrTableCell282.StylePriority.UseFont = False
        Me.XrTableCell282.Text = "V (Fm)"
        Me.XrTableCell282.Weight = 0.6331629130670241R
        Me.XrTableCell282.WordWrap = False
        '
        'XrTableCell188
        '
        Me.XrTableCell188.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell188.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell188.Name = "XrTableCell188"
        Me.XrTableCell188.StylePriority.UseBorders = False
        Me.XrTableCell188.StylePriority.UseFont = False
        Me.XrTableCell188.Text = "St"
        Me.XrTableCell188.Weight = 0.3668370869329759R
        Me.XrTableCell188.WordWrap = False
        '
        'XrTableCell283
        '
        Me.XrTableCell283.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell283.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell283.Name = "XrTableCell283"
        Me.XrTableCell283.StylePriority.UseBorders = False
        Me.XrTableCell283.StylePriority.UseFont = False
        Me.XrTableCell283.Text = "V (Fm)"
        Me.XrTableCell283.Weight = 0.6331629130670241R
        Me.XrTableCell283.WordWrap = False
        '
        'XrTableCell189
        '
        Me.XrTableCell189.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell189.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell189.Name = "XrTableCell189"
        Me.XrTableCell189.StylePriority.UseBorders = False
        Me.XrTableCell189.StylePriority.UseFont = False
        Me.XrTableCell189.Text = "St"
        Me.XrTableCell189.Weight = 0.3668370869329759R
        Me.XrTableCell189.WordWrap = False
        '
        'XrTableCell284
        '
        Me.XrTableCell284.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell284.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell284.Name = "XrTableCell284"
        Me.XrTableCell284.StylePriority.UseBorders = False
        Me.XrTableCell284.StylePriority.UseFont = False
        Me.XrTableCell284.Text = "V (Fm)"
        Me.XrTableCell284.Weight = 0.6331629130670241R
        Me.XrTableCell284.WordWrap = False
        '
        'XrTableCell190
        '
        Me.XrTableCell190.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell190.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell190.Name = "XrTableCell190"
        Me.XrTableCell190.StylePriority.UseBorders = False
        Me.XrTableCell190.StylePriority.UseFont = False
        Me.XrTableCell190.Text = "St"
        Me.XrTableCell190.Weight = 0.3668370869329759R
        Me.XrTableCell190.WordWrap = False
        '
        'XrTableCell285
        '
        Me.XrTableCell285.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell285.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell285.Name = "XrTableCell285"
        Me.XrTableCell285.StylePriority.UseBorders = False
        Me.XrTableCell285.StylePriority.UseFont = False
        Me.XrTableCell285.Text = "V (Fm)"
        Me.XrTableCell285.Weight = 0.6331629130670241R
        Me.XrTableCell285.WordWrap = False
        '
        'XrTableCell191
        '
        Me.XrTableCell191.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell191.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell191.Name = "XrTableCell191"
        Me.XrTableCell191.StylePriority.UseBorders = False
        Me.XrTableCell191.StylePriority.UseFont = False
        Me.XrTableCell191.Text = "St"
        Me.XrTableCell191.Weight = 0.3668370869329759R
        Me.XrTableCell191.WordWrap = False
        '
        'XrTableCell286
        '
        Me.XrTableCell286.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell286.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell286.Name = "XrTableCell286"
        Me.XrTableCell286.StylePriority.UseBorders = False
        Me.XrTableCell286.StylePriority.UseFont = False
        Me.XrTableCell286.Text = "V (Fm)"
        Me.XrTableCell286.Weight = 0.6331629130670241R
        Me.XrTableCell286.WordWrap = False
        '
        'XrTableCell192
        '
        Me.XrTableCell192.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell192.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell192.Name = "XrTableCell192"
        Me.XrTableCell192.StylePriority.UseBorders = False
        Me.XrTableCell192.StylePriority.UseFont = False
        Me.XrTableCell192.Text = "St"
        Me.XrTableCell192.Weight = 0.3668370869329759R
        Me.XrTableCell192.WordWrap = False
        '
        'XrTableCell287
        '
        Me.XrTableCell287.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell287.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell287.Name = "XrTableCell287"
        Me.XrTableCell287.StylePriority.UseBorders = False
        Me.XrTableCell287.StylePriority.UseFont = False
        Me.XrTableCell287.Text = "V (Fm)"
        Me.XrTableCell287.Weight = 0.6331629130670241R
        Me.XrTableCell287.WordWrap = False
        '
        'XrTableCell193
        '
        Me.XrTableCell193.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell193.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell193.Name = "XrTableCell193"
        Me.XrTableCell193.StylePriority.UseBorders = False
        Me.XrTableCell193.StylePriority.UseFont = False
        Me.XrTableCell193.Text = "St"
        Me.XrTableCell193.Weight = 0.3668370869329759R
        Me.XrTableCell193.WordWrap = False
        '
        'XrTableCell288
        '
        Me.XrTableCell288.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell288.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell288.Name = "XrTableCell288"
        Me.XrTableCell288.StylePriority.UseBorders = False
        Me.XrTableCell288.StylePriority.UseFont = False
        Me.XrTableCell288.Text = "V (Fm)"
        Me.XrTableCell288.Weight = 0.6331629130670241R
        Me.XrTableCell288.WordWrap = False
        '
        'XrTableCell194
        '
        Me.XrTableCell194.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell194.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell194.Name = "XrTableCell194"
        Me.XrTableCell194.StylePriority.UseBorders = False
        Me.XrTableCell194.StylePriority.UseFont = False
        Me.XrTableCell194.Text = "St"
        Me.XrTableCell194.Weight = 0.3668370869329759R
        Me.XrTableCell194.WordWrap = False
        '
        'XrTableCell289
        '
        Me.XrTableCell289.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell289.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell289.Name = "XrTableCell289"
        Me.XrTableCell289.StylePriority.UseBorders = False
        Me.XrTableCell289.StylePriority.UseFont = False
        Me.XrTableCell289.Text = "V (Fm)"
        Me.XrTableCell289.Weight = 0.6331629130670241R
        Me.XrTableCell289.WordWrap = False
        '
        'XrTableCell208
        '
        Me.XrTableCell208.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell208.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell208.Name = "XrTableCell208"
        Me.XrTableCell208.StylePriority.UseBorders = False
        Me.XrTableCell208.StylePriority.UseFont = False
        Me.XrTableCell208.Text = "St"
        Me.XrTableCell208.Weight = 0.3668370869329759R
        Me.XrTableCell208.WordWrap = False
        '
        'XrTableCell290
        '
        Me.XrTableCell290.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell290.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell290.Name = "XrTableCell290"
        Me.XrTableCell290.StylePriority.UseBorders = False
        Me.XrTableCell290.StylePriority.UseFont = False
        Me.XrTableCell290.Text = "V (Fm)"
        Me.XrTableCell290.Weight = 0.6331629130670241R
        Me.XrTableCell290.WordWrap = False
        '
        'XrTableCell210
        '
        Me.XrTableCell210.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell210.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell210.Name = "XrTableCell210"
        Me.XrTableCell210.StylePriority.UseBorders = False
        Me.XrTableCell210.StylePriority.UseFont = False
        Me.XrTableCell210.Text = "St"
        Me.XrTableCell210.Weight = 0.3668370869329759R
        Me.XrTableCell210.WordWrap = False
        '
        'XrTableCell291
        '
        Me.XrTableCell291.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell291.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell291.Name = "XrTableCell291"
        Me.XrTableCell291.StylePriority.UseBorders = False
        Me.XrTableCell291.StylePriority.UseFont = False
        Me.XrTableCell291.Text = "V (Fm)"
        Me.XrTableCell291.Weight = 0.6331629130670241R
        Me.XrTableCell291.WordWrap = False
        '
        'XrTableCell106
        '
        Me.XrTableCell106.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell106.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell106.Name = "XrTableCell106"
        Me.XrTableCell106.StyleName = "repStyle_BcgColor"
        Me.XrTableCell106.StylePriority.UseBorders = False
        Me.XrTableCell106.StylePriority.UseFont = False
        Me.XrTableCell106.Text = "St"
        Me.XrTableCell106.Weight = 0.8846130656571563R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell1.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.StyleName = "repStyle_BcgColor"
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.StylePriority.UseFont = False
        Me.XrTableCell1.Text = "V (Fm)"
        Me.XrTableCell1.Weight = 0.8846130656571563R
        '
        'XrTableCell107
        '
        Me.XrTableCell107.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell107.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell107.Name = "XrTableCell107"
        Me.XrTableCell107.StyleName = "repStyle_BcgColor"
        Me.XrTableCell107.StylePriority.UseBorders = False
        Me.XrTableCell107.StylePriority.UseFont = False
        Me.XrTableCell107.Text = "ø V"
        Me.XrTableCell107.Weight = 0.8846130656571563R
        '
        'XrTableCell293
        '
        Me.XrTableCell293.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell293.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell293.Name = "XrTableCell293"
        Me.XrTableCell293.StyleName = "repStyle_BcgColor"
        Me.XrTableCell293.StylePriority.UseBorders = False
        Me.XrTableCell293.StylePriority.UseFont = False
        Me.XrTableCell293.Text = "ø DM"
        Me.XrTableCell293.Weight = 0.8846130656571563R
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        CustomStringConnectionParameters1.ConnectionString = "data source=dbserver.example\SQL2016;initial catalog=OBNEZO_20130208_dev;integrated secur" & _
        "ity=True"
        Me.sdsReport.ConnectionParameters = CustomStringConnectionParameters1
        Me.sdsReport.Name = "sdsReport"
        StoredProcQuery1.MetaSerializable = "<Meta X=""20"" Y=""20"" Width=""229"" Height=""1121"" />"
        StoredProcQuery1.Name = "wfp_REP_STEH_PROTOKOLL_DM_SEL"
        QueryParameter1.Name = "@IDs"
        QueryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter1.Value = New DevExpress.DataAccess.Expression("?pID_KOPFs", GetType(String))
        StoredProcQuery1.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter1})
        StoredProcQuery1.StoredProcName = "wfp_REP_STEH_PROTOKOLL_DM_SEL"
        StoredProcQuery2.MetaSerializable = "<Meta X=""269"" Y=""20"" Width=""277"" Height=""2221"" />"
        StoredProcQuery2.Name = "wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        QueryParameter2.Name = "@IDs"
        QueryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter2.Value = New DevExpress.DataAccess.Expression("?pID_KOPFs", GetType(String))
        StoredProcQuery2.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter2})
        StoredProcQuery2.StoredProcName = "wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        StoredProcQuery3.MetaSerializable = "<Meta X=""566"" Y=""20"" Width=""239"" Height=""1521"" />"
        StoredProcQuery3.Name = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        QueryParameter3.Name = "@IDs"
        QueryParameter3.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter3.Value = New DevExpress.DataAccess.Expression("?pID_KOPFs", GetType(String))
        StoredProcQuery3.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter3})
        StoredProcQuery3.StoredProcName = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        StoredProcQuery4.MetaSerializable = "<Meta X=""1040"" Y=""720"" Width=""204"" Height=""201"" />"
        StoredProcQuery4.Name = "wfp_REP_STEH_PROTOKOLL_SEL"
        QueryParameter4.Name = "@IDs"
        QueryParameter4.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter4.Value = New DevExpress.DataAccess.Expression("?pID_KOPFs", GetType(String))
        StoredProcQuery4.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter4})
        StoredProcQuery4.StoredProcName = "wfp_REP_STEH_PROTOKOLL_SEL"
        StoredProcQuery5.MetaSerializable = "<Meta X=""1049"" Y=""20"" Width=""238"" Height=""361"" />"
        StoredProcQuery5.Name = "wfp_REP_STEH_PROTOKOLL_STKL_SEL"
        QueryParameter5.Name = "@IDs"
        QueryParameter5.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter5.Value = New DevExpress.DataAccess.Expression("?pID_KOPFs", GetType(String))
        StoredProcQuery5.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter5})
        StoredProcQuery5.StoredProcName = "wfp_REP_STEH_PROTOKOLL_STKL_SEL"
        StoredProcQuery6.MetaSerializable = "<Meta X=""800"" Y=""80"" Width=""286"" Height=""701"" />"
        StoredProcQuery6.Name = "wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL"
        QueryParameter6.Name = "@IDs"
        QueryParameter6.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter6.Value = New DevExpress.DataAccess.Expression("?pID_KOPFs", GetType(String))
        StoredProcQuery6.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter6})
        StoredProcQuery6.StoredProcName = "wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL"
        StoredProcQuery7.MetaSerializable = "<Meta X=""1040"" Y=""400"" Width=""252"" Height=""281"" />"
        StoredProcQuery7.Name = "wfp_REP_STEH_PROTOKOLL_SUMME_SEL"
        QueryParameter7.Name = "@IDs"
        QueryParameter7.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter7.Value = New DevExpress.DataAccess.Expression("?pID_KOPFs", GetType(String))
        StoredProcQuery7.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter7})
        StoredProcQuery7.StoredProcName = "wfp_REP_STEH_PROTOKOLL_SUMME_SEL"
        StoredProcQuery8.MetaSerializable = "<Meta X=""1885"" Y=""20"" Width=""212"" Height=""321"" />"
        StoredProcQuery8.Name = "wfp_TSP_STEH_HS_VERT_GR_SEL"
        StoredProcQuery8.StoredProcName = "wfp_TSP_STEH_HS_VERT_GR_SEL"
        StoredProcQuery9.Name = "wfp_REP_ADR_MANDANT_SEL"
        QueryParameter8.Name = "@ID_ADRs"
        QueryParameter8.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter8.Value = New DevExpress.DataAccess.Expression("?pID_AdrMandant", GetType(String))
        QueryParameter9.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter9.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter9.Value = New DevExpress.DataAccess.Expression("0", GetType(Integer))
        StoredProcQuery9.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter8, QueryParameter9})
        StoredProcQuery9.StoredProcName = "wfp_REP_ADR_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {StoredProcQuery1, StoredProcQuery2, StoredProcQuery3, StoredProcQuery4, StoredProcQuery5, StoredProcQuery6, StoredProcQuery7, StoredProcQuery8, StoredProcQuery9})
    End Sub

End Class
