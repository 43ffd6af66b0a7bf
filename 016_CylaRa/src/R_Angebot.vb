' Produces a DevExpress report for one offer (an ANGEBOT_KOPF row). The constructor can swap in a
' saved layout and then fills every typed dataset table. It also computes summary strings and
' expands text-block codes inside two stored RTF texts. Callers build the wood and goods rows
' beforehand and pass them in. At print time, BeforePrint copies those rows into the designed
' tables and recomputes the column widths. Report data is loaded only through the parameterised
' constructor; the parameterless one only prepares empty row arrays and connection strings.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports CylaRa.dsAngebotTableAdapters
Imports System.Math
Imports System.IO
Imports DevExpress.XtraRichEdit
Imports DorlaVex
Imports CalbeTra

Public Class R_Angebot
    ''' <summary>
    ''' Rows for the goods table. Element 0 is the caption row; elements 1 onward become body rows.
    ''' This field is replaced by the caller's array in the parameterised constructor.
    ''' </summary>
    Dim xrtrWAREN() As XRTableRow
    ''' <summary>
    ''' Rows for the wood table, laid out the same way: caption at index 0, body rows after it.
    ''' </summary>
    Dim xrtrHOLZ() As XRTableRow
    ''' <summary>
    ''' Set in FillIDs from the ANGEBOT_WAREN count. When False, the goods section stays hidden even
    ''' if rows were passed in.
    ''' </summary>
    Dim bolArtikel As Boolean = True
    ''' <summary>
    ''' Print type. A value of 1 marks the output as a test print through SetReportCaption; any
    ''' other value clears that label.
    ''' </summary>
    ReadOnly Rtyp As Integer
    ReadOnly IdAngebotKopf As String

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        SetConnStr()

        ' The report name identifies the template.
        Me.Name = "ANGB_Vorlage"
        ' ReDim to -1 gives zero-length arrays, so the Length checks in BeforePrint work before
        ' any rows are assigned.
        ReDim xrtrWAREN(-1)
        ReDim xrtrHOLZ(-1)

    End Sub


    ''' <summary>
    ''' IDs must be the text of one integer offer ID, because every use converts it with CInt, which
    ''' throws on anything else. The two row arrays are stored only after FillIDs has run, and they
    ''' are consumed later in BeforePrint.
    ''' </summary>
    Friend Sub New(ByVal pPathReportTemplate As String, ByVal pAngebotIDs As String, ByRef pXrtrHOLZ() As XRTableRow, ByRef pXrtrWAREN() As XRTableRow, ByVal pRtyp As Integer)
        Me.New()
        IdAngebotKopf = pAngebotIDs
        Rtyp = pRtyp
        ' An empty path or a missing file keeps the designer layout without an error.
        If pPathReportTemplate <> "" Then
            If File.Exists(pPathReportTemplate) Then
                Me.LoadLayout(pPathReportTemplate)
                ' Connection strings are set again after LoadLayout so that the adapters in the
                ' loaded layout also use the "Rep" connection.
                SetConnStr()
            End If
        End If

        SetReportCaption()
        FillIDs(IdAngebotKopf)
        xrtrHOLZ = pXrtrHOLZ
        xrtrWAREN = pXrtrWAREN
    End Sub

    Private Sub SetReportCaption()
        Select Case Rtyp
            Case 1
                xrlTyp.Text = "(Probedruck)"
            Case Else
                xrlTyp.Text = ""
        End Select
    End Sub


    ''' <summary>
    ''' Every table adapter used by FillIDs gets the same connection string. An adapter added later
    ''' must be listed here too, or it keeps its designed connection.
    ''' </summary>
    Private Sub SetConnStr()

        Me.TaWfp_REP_ANGEBOT_KOPF_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.taWfp_REP_ADR_Mandant_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.TaWfp_REP_ADR_Kunde_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.TaCust_wfp_REP_ANGEBOT_KOPF_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.TaWfp_REP_ANGEBOT_ABSCHLAG_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.TaCust_wfp_REP_ANGEBOT_FUSS_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.TaWfp_REP_ANGEBOT_MWST_HOLZ_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.TaWfp_REP_ANGEBOT_MWST_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.TaWfp_REP_ANGEBOT_MWST_WAREN_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
    End Sub

    Private Sub FillTables(ByRef _xrtrHOLZ() As XRTableRow, ByRef _xrtrWAREN() As XRTableRow)
        xrtrHOLZ = _xrtrHOLZ
        xrtrWAREN = _xrtrWAREN
    End Sub

    ''' <summary>
    ''' Attached by InsertTable to both the caption and body tables. It stretches the table to the
    ''' printable width: page width minus left and right margins, less one unit. It also zeroes the
    ''' height of the matching detail band, so the inserted rows decide how tall that band prints.
    ''' The names checked here match the controls looked up in XtraReport1_BeforePrint.
    ''' </summary>
    Private Sub Table_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim table As XRControl = DirectCast(sender, XRTable)

        table.WidthF = (PageWidth - Margins.Left - Margins.Right - 1)
        table.CanShrink = True

        Select Case table.Name
            Case "XrTableWaren"
                dbArtikel.HeightF = 0
            Case "XrTableHolz"
                dbHolz.HeightF = 0
        End Select

    End Sub

    ''' <summary>
    ''' Resolves two addresses, loads all dataset tables for the offer, and then fills the summary
    ''' cells and rich-text fields. The "0" prefix in the WHERE clauses only adds a leading zero to
    ''' the number: for ID 42 the query reads "ID = 042", which still compares as 42.
    ''' </summary>
    Private Sub FillIDs(ByVal IDs As String)
        Dim dtTmp As DataTable
        Dim ID_ADR_ROOT As Integer = 0
        Dim ID_ADR_KU As Integer = 0

        ' Columns come back in the order ACL4, ACL3, ACL2, ACL1, ACL0. A LEFT JOIN with no match
        ' yields NULL, which ToString turns into "".
        dtTmp = C_DATA.Table("SELECT " _
                             & " ACL4.ID_ADR " _
                             & ", ACL3.ID_ADR " _
                             & ", ACL2.ID_ADR" _
                             & ", ACL1.ID_ADR" _
                             & ",  ACL0.ID_ADR " _
                             & "  FROM ACL" _
                             & " LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " _
                             & " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " _
                             & " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " _
                             & " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " _
                             & " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " _
                             & " LEFT JOIN ANGEBOT_KOPF ON ANGEBOT_KOPF.ID_ACL =ACL.ID " _
                             & " WHERE ANGEBOT_KOPF.ID = 0" & CInt(IDs))

        ' The loop walks from the last column backwards, so ACL0's address wins, then ACL1, and so
        ' on. For example, if ACL0 is NULL and ACL1 holds 17, ID_ADR_ROOT becomes 17. If all five
        ' are empty, it stays 0. Rows(0) requires the offer to exist.
        For i = dtTmp.Columns.Count - 1 To 0 Step -1
            If dtTmp.Rows(0).Item(i).ToString <> "" Then
                ID_ADR_ROOT = CInt(dtTmp.Rows(0).Item(i).ToString)
                Exit For
            End If
        Next
        dtTmp = Nothing

        ' With no matching offer, ID_ADR_KU stays 0, and that 0 is passed to the customer-address
        ' fill.
        dtTmp = C_DATA.Table("SELECT ANGEBOT_KOPF.ID_ADR_KU FROM ANGEBOT_KOPF WHERE ANGEBOT_KOPF.ID =0" & CInt(IDs))
        If dtTmp.Rows.Count > 0 Then
            ID_ADR_KU = CInt(dtTmp.Rows(0).Item("ID_ADR_KU"))
        End If
        dtTmp = Nothing

        Me.TaWfp_REP_ANGEBOT_KOPF_SEL.SetCommandTimeout()
        Me.TaWfp_REP_ANGEBOT_KOPF_SEL.Fill(Me.DsAngebot1.wfp_REP_ANGEBOT_KOPF_SEL, CInt(IDs))
        Me.TaWfp_REP_ADR_Kunde_SEL.SetCommandTimeout()
        Me.TaWfp_REP_ADR_Kunde_SEL.Fill(Me.DsAngebot1.wfp_REP_ADR_Kunde_SEL, ID_ADR_KU, 0)
        Me.taWfp_REP_ADR_Mandant_SEL.SetCommandTimeout()
        Me.taWfp_REP_ADR_Mandant_SEL.Fill(Me.DsAngebot1.wfp_REP_ADR_MANDANT_SEL, ID_ADR_ROOT, 0)
        Me.TaCust_wfp_REP_ANGEBOT_KOPF_SEL.SetCommandTimeout()
        Me.TaCust_wfp_REP_ANGEBOT_KOPF_SEL.Fill(Me.DsAngebot1.cust_wfp_REP_ANGEBOT_KOPF_SEL, CInt(IDs))
        Me.TaWfp_REP_ANGEBOT_ABSCHLAG_SEL.SetCommandTimeout()
        Me.TaWfp_REP_ANGEBOT_ABSCHLAG_SEL.Fill(Me.DsAngebot1.wfp_REP_ANGEBOT_ABSCHLAG_SEL, CInt(IDs))
        Me.TaCust_wfp_REP_ANGEBOT_FUSS_SEL.SetCommandTimeout()
        Me.TaCust_wfp_REP_ANGEBOT_FUSS_SEL.Fill(Me.DsAngebot1.cust_wfp_REP_ANGEBOT_FUSS_SEL, CInt(IDs))
        Me.TaWfp_REP_ANGEBOT_MWST_HOLZ_SEL.SetCommandTimeout()
        Me.TaWfp_REP_ANGEBOT_MWST_HOLZ_SEL.Fill(Me.DsAngebot1.wfp_REP_ANGEBOT_MWST_HOLZ_SEL, CInt(IDs))
        Me.TaWfp_REP_ANGEBOT_MWST_SEL.SetCommandTimeout()
        Me.TaWfp_REP_ANGEBOT_MWST_SEL.Fill(Me.DsAngebot1.wfp_REP_ANGEBOT_MWST_SEL, CInt(IDs))
        Me.TaWfp_REP_ANGEBOT_MWST_WAREN_SEL.SetCommandTimeout()
        Me.TaWfp_REP_ANGEBOT_MWST_WAREN_SEL.Fill(Me.DsAngebot1.wfp_REP_ANGEBOT_MWST_WAREN_SEL, CInt(IDs))

        ' SumArticel and the other helpers take the ID as Integer, so IDs is converted implicitly.
        Me.cellSumArtikelVal.Text = SumArticel(IDs)
        bolArtikel = ShowArticelTable(IDs)
        Me.cellSumPriceVal.Text = SumHolzPrice(IDs)

        Me.xrlSumMengenVal.Text = SumHolzMengen(IDs)

        ' The cell Text properties are passed ByRef. VB copies the values written inside the call
        ' back into the properties when the call returns.
        SumHolzStuck_Kub(Me.cellSumStuckVal.Text, Me.cellSumKubVal.Text, IDs)

        Dim _byte As Byte()
        ' A NULL column is expected to come back as Nothing here, which leaves the rich text
        ' empty. Otherwise the bytes are treated as RTF and their text-block codes are expanded.
        _byte = C_DATA.VarBinaryValue("SELECT ANGEBOT_KOPF.ZUS_TEXT_RTF1 AS ZUSTEXT_RTF " & _
                                " FROM ANGEBOT_KOPF " & _
                                " WHERE ANGEBOT_KOPF.ID=0" & CInt(IDs))
        If _byte Is Nothing Then
            xrrtZustext1.Rtf = ""
        Else
            xrrtZustext1.Rtf = FillZustexfRTF(CInt(IDs), _byte, True)
        End If

        Dim _byte2 As Byte()
        _byte2 = C_DATA.VarBinaryValue("SELECT ANGEBOT_KOPF.ZUS_TEXT_RTF2 AS ZUSTEXT_RTF " & _
                                " FROM ANGEBOT_KOPF " & _
                                " WHERE ANGEBOT_KOPF.ID=0" & CInt(IDs))
        If _byte2 Is Nothing Then
            xrrtZustext2.Rtf = ""
        Else
            xrrtZustext2.Rtf = FillZustexfRTF(CInt(IDs), _byte2, True)
        End If

    End Sub

    ''' <summary>
    ''' Runs once per print or preview. Each section is shown only when its array holds a caption
    ''' row plus at least one body row, which is what Length &gt; 1 checks. The goods section also
    ''' needs bolArtikel.
    ''' </summary>
    Private Sub XtraReport1_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.BeforePrint

        ' Both detail bands start at zero height; Table_BeforePrint later zeroes them again for
        ' the tables it handles.
        dbHolz.HeightF = 0
        dbArtikel.HeightF = 0

        If xrtrHOLZ.Length > 1 Then
            Dim _tblC = DirectCast(ghHolz.Controls("XrTableHolzCaption"), XRTable)
            Dim _tblM = DirectCast(dbHolz.Controls("XrTableHolz"), XRTable)
            InsertTable(_tblC, _tblM, xrtrHOLZ)
            drbHolz.Visible = True
        Else
            drbHolz.Visible = False
        End If

        If xrtrWAREN.Length > 1 And bolArtikel Then
            Dim _tblC = DirectCast(ghArtikel.Controls("XrTableWarenCaption"), XRTable)
            Dim _tblM = DirectCast(dbArtikel.Controls("XrTableWaren"), XRTable)
            InsertTable(_tblC, _tblM, xrtrWAREN)
            drbArtikel.Visible = True
        Else
            drbArtikel.Visible = False
        End If

        SetReportCaption()

    End Sub


    ''' <summary>
    ''' Replaces the rows of both tables with the supplied rows and sizes the columns from the
    ''' measured text. Element 0 goes to the caption table, and elements 1..n become body rows
    ''' 0..n-1. The first designed body row is read before clearing, so the template table needs at
    ''' least one row. Its height is reused for every new row.
    ''' </summary>
    Private Sub InsertTable(ByRef tblCaption As XRTable, ByRef tblMain As XRTable, ByRef xrtr() As XRTableRow)

        Dim _h As Integer = CInt(tblMain.Rows(0).HeightF)
        Dim DpI As Integer
        If IsNothing(tblCaption) = False Then
            Dim _h2 As Integer = CInt(tblCaption.Rows(0).HeightF)

            tblCaption.Rows.Clear()
            tblCaption.BeginInit()

            ' Each row keeps its own bold setting but takes the target table's font name and size,
            ' so the measurements below use the font that will print.
            xrtr(0).Font = New System.Drawing.Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold, FontStyle.Bold, FontStyle.Regular))
            tblCaption.Rows.Add(xrtr(0))
            tblCaption.Rows(0).HeightF = _h2
        End If

        tblMain.Rows.Clear()
        tblMain.BeginInit()

        For i = 1 To UBound(xrtr)
            xrtr(i).Font = New System.Drawing.Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(i).Font.Bold, FontStyle.Bold, FontStyle.Regular))
            tblMain.Rows.Add(xrtr(i))
            tblMain.Rows(i - 1).HeightF = _h
        Next

        ' A screen Graphics object measures strings. Its PageUnit is chosen to match the report
        ' unit so that multiplying by DpI gives report units.
        Dim _f As System.Drawing.Graphics = Graphics.FromHwnd(IntPtr.Zero)

        ' Convert the report units to graphics units.
        If (Me.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.HundredthsOfAnInch) Then
            ' MeasureString then returns inches, and multiplying by 100 gives hundredths of an
            ' inch. In the other branch, millimetres times 10 give tenths of a millimetre.
            _f.PageUnit = GraphicsUnit.Inch
            DpI = 100
        Else
            _f.PageUnit = GraphicsUnit.Millimeter
            DpI = 10
        End If

        ' One slot per column of the first body row. The caption row must not have more cells than
        ' that row.
        Dim _wi(tblMain.Rows(0).Cells.Count - 1) As Integer

        If IsNothing(tblCaption) = False Then
            For j = 0 To tblCaption.Rows(0).Cells.Count - 1
                With tblCaption.Rows(0).Cells(j)
                    Dim f As New System.Drawing.Font(tblCaption.Font.Name, tblCaption.Font.Size, If(xrtr(0).Font.Bold, FontStyle.Bold, FontStyle.Regular))

                    ' Calculate the size of the string.
                    Dim stringSize As System.Drawing.SizeF = _f.MeasureString(.Text, f)
                    f.Dispose()

                    ' Convert the string size to the width in report units, and add some margin (6 units).
                    Dim _width As Integer = CInt(Math.Ceiling(stringSize.Width * DpI) + 6)
                    If _width > 0 Then
                        ' Each column keeps the largest width found across the caption row and all
                        ' body rows.
                        If (_wi(j) = 0) OrElse (_width > _wi(j)) Then
                            _wi(j) = _width
                        End If
                    End If
                End With
            Next
        End If

        ' Body row r was built from xrtr(r + 1), so that element's bold flag selects the measuring
        ' font.
        For row = 0 To tblMain.Rows.Count - 1
            For cell = 0 To tblMain.Rows(row).Cells.Count - 1
                With tblMain.Rows(row).Cells(cell)
                    Dim f As New System.Drawing.Font(tblMain.Font.Name, tblMain.Font.Size, If(xrtr(row + 1).Font.Bold, FontStyle.Bold, FontStyle.Regular))

                    ' Calculate the size of the string.
                    Dim stringSize As System.Drawing.SizeF = _f.MeasureString(.Text, f)
                    f.Dispose()

                    ' Convert the string size to the width in report units, and add some margin (6 units).
                    Dim _width As Integer = CInt(Math.Ceiling(stringSize.Width * DpI) + 6)
                    If _width > 0 Then
                        If (_wi(cell) = 0) OrElse (_width > _wi(cell)) Then
                            _wi(cell) = _width
                        End If
                    End If
                End With
            Next
        Next

        ' Cleanup.
        _f.Dispose()

        ' Calculate the percents.
        Dim nonPospercent As Integer = _wi(UBound(_wi) - 3) + _wi(UBound(_wi) - 2) + _wi(UBound(_wi) - 1) + _wi(UBound(_wi) - 0)
        Dim summWi As Integer = 0
        For i = 0 To UBound(_wi) - 4 Step 1
            summWi += _wi(i)
        Next

        ' Calculate & change the widths.
        For i = 0 To UBound(_wi) - 4 Step 1
            ' Example: table width 700 and the last four columns summing to 200 leave 500. Columns
            ' measured at 100 and 150 (sum 250) become Ceiling(100 × 500 / 250) − 1 = 199 and
            ' Ceiling(150 × 500 / 250) − 1 = 299. With exactly four columns this loop does not
            ' run, so summWi is never a divisor.
            _wi(i) = CType(Math.Ceiling(_wi(i) * (tblMain.WidthF - nonPospercent) / summWi) - 1, Integer)
        Next
        ' set width
        For row = 0 To tblMain.Rows.Count - 1
            For cell = 0 To tblMain.Rows(row).Cells.Count - 1
                tblMain.Rows(row).Cells(cell).WidthF = _wi(cell)
            Next
        Next
        ' The caption cells get the same widths as the body cells so the columns line up.
        If IsNothing(tblCaption) = False Then
            For j = 0 To tblCaption.Rows(0).Cells.Count - 1
                tblCaption.Rows(0).Cells(j).WidthF = _wi(j)
            Next
            AddHandler tblCaption.BeforePrint, AddressOf Table_BeforePrint
            tblCaption.AdjustSize()
            tblCaption.EndInit()
        End If
        AddHandler tblMain.BeforePrint, AddressOf Table_BeforePrint
        tblMain.AdjustSize()
        tblMain.EndInit()

    End Sub

    ''' <summary>
    ''' Returns the stored net goods price formatted with "#,##0.00", or "" if the offer row is
    ''' missing.
    ''' </summary>
    Private Function SumArticel(ByVal ID As Integer) As String
        Dim stmp As String = ""
        Dim dt As DataTable = C_DATA.Table("SELECT ANGEBOT_KOPF.NETTOPREIS_WAREN FROM ANGEBOT_KOPF WHERE ID = " & ID)
        If dt.Rows.Count > 0 Then
            stmp = c_format.to_string(dt.Rows(0)(0), "#,##0.00")
        End If
        dt = Nothing

        Return stmp
    End Function


    ''' <summary>
    ''' The goods table is hidden when the offer has no ANGEBOT_WAREN rows. A COUNT query always
    ''' returns exactly one row, so Rows(0) is always present.
    ''' </summary>
    Private Function ShowArticelTable(ByVal ID As Integer) As Boolean
        Dim bolShowArtikelTable As Boolean = True
        If C_DATA.Table("SELECT COUNT(ID) FROM ANGEBOT_WAREN WHERE ID_ANGEBOT_KOPF =0" & ID).Rows(0)(0) = 0 Then
            bolShowArtikelTable = False
        End If

        Return bolShowArtikelTable
    End Function

    ''' <summary>
    ''' Sums the quantities per unit for rows with SUBTOTAL = 0 and joins them with ", ". For
    ''' example, totals of 12.5 and 3 in two units give "12.50 &lt;unit1&gt;, 3.00 &lt;unit2&gt;".
    ''' With no rows the result is "".
    ''' </summary>
    Private Function SumHolzMengen(ByVal ID As Integer) As String
        Dim dt As DataTable = C_DATA.Table("SELECT SUM(ANGEBOT_HOLZ.MENGE) AS MENGE, T_ME.KURZ " _
                                           & " FROM ANGEBOT_HOLZ " _
                                           & " LEFT JOIN T_ME ON T_ME.ID = ANGEBOT_HOLZ.ID_T_ME " _
                                           & " WHERE ID_ANGEBOT_KOPF = 0" & ID _
                                           & " and SUBTOTAL =0 " _
                                           & " GROUP BY T_ME.KURZ ")

        Dim stmp As String = ""
        For i = 0 To dt.Rows.Count - 1
            stmp &= IIf(stmp = "", "", ", ") & c_format.to_string(dt.Rows(i)("MENGE"), "#,##0.00") & " " & dt.Rows(i)("KURZ").ToString
        Next

        Return stmp
    End Function

    ''' <summary>
    ''' When the offer row is missing, the Integer 0 is returned and converted implicitly to the
    ''' string "0".
    ''' </summary>
    Private Function SumHolzPrice(ByVal ID As Integer) As String
        Dim dt As DataTable = C_DATA.Table("SELECT ANGEBOT_KOPF.NETTOPREIS_HOLZ FROM ANGEBOT_KOPF WHERE ID = " & ID)
        If dt.Rows.Count > 0 Then
            Return c_format.to_string(dt.Rows(0)(0), "#,##0.00")
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' SUM without GROUP BY returns one row even when nothing matches. In that case both sums are
    ''' NULL, and ToString turns them into "".
    ''' </summary>
    Private Sub SumHolzStuck_Kub(ByRef STK As String, ByRef Kub As String, ByVal ID As Integer)
        STK = ""
        Kub = ""
        Dim dt As DataTable = C_DATA.Table("SELECT SUM(STK) AS STUCK, SUM(KUBATUR) AS KUB " _
                                           & " FROM HAB " _
                                           & " LEFT JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_HAB = HAB.ID " _
                                           & " WHERE ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF = 0" & ID)
        If dt.Rows.Count > 0 Then
            STK = dt.Rows(0)("STUCK").ToString
            Kub = dt.Rows(0)("KUB").ToString
        End If

    End Sub

    ''' <summary>
    ''' Loads the bytes as RTF and searches the document for each KURZ code from T_TEXTBAUSTEIN.
    ''' Each code found is replaced everywhere. If PACKAGE_AUFRUF is empty, the replacement is the
    ''' LANG text. Otherwise it is the result of calling the named database function. The whole
    ''' document is returned as RTF.
    ''' </summary>
    Private Function FillZustexfRTF(ByVal ID As Integer, ByVal obj As Object, ByVal bolView As Boolean) As String
        Dim ts As New RichEditControl
        ' When obj is DBNull, ToString gives "". That leaves the text empty, so no replacement
        ' runs.
        ts.Text = obj.ToString()

        If Not IsDBNull(obj) Then
            Dim mstream As MemoryStream = New MemoryStream(CType(obj, Byte()))
            ts.Document.LoadDocument(mstream, DocumentFormat.Rtf)
        End If

        If ts.Text <> "" And bolView = True Then
            Dim dt As DataTable = C_DATA.Table("SELECT KURZ,LANG,PACKAGE_AUFRUF FROM T_TEXTBAUSTEIN")
            Dim tmpText As String
            For i = 0 To dt.Rows.Count - 1
                If ts.Document.FindAll(dt.Rows(i)("KURZ").ToString, Nothing).Length > 0 Then
                    tmpText = dt.Rows(i)("PACKAGE_AUFRUF").ToString.Trim

                    If Not tmpText = "" Then

                        Dim Procname As String = ""
                        ' Splits a call such as "fn('DE', x)" into the name "fn" and the arguments
                        ' "'DE', x". Without parentheses Procname stays "". OBJECT_ID of an empty
                        ' name is NULL, so the count is 0 and the "not defined" text is used.
                        If InStr(tmpText, "(") <> 0 And Strings.Right(tmpText, 1) = ")" Then

                            Procname = Mid(tmpText, 1, InStr(tmpText, "(") - 1)
                            tmpText = Mid(tmpText, InStr(tmpText, "(") + 1)
                            tmpText = Mid(tmpText, 1, tmpText.Length - 1)
                        End If

                        ' The named object must exist and must not be a procedure, because it is
                        ' then called inside a SELECT.
                        If C_DATA.Table(" SELECT " & _
                            " COUNT(name) " & _
                            " FROM dbo.sysobjects " & _
                            " WHERE  " & _
                            " id = OBJECT_ID(N'" & Procname & "') " & _
                            " AND OBJECTPROPERTY(id, N'IsProcedure') = 0 ").Rows(0)(0) > 0 Then

                            Dim arrTmp As String() = tmpText.Split(",")
                            Dim paramstr As String = ""
                            For j = 0 To UBound(arrTmp)
                                tmpText = arrTmp(j).ToString.Trim
                                ' Quoted arguments are passed on as quoted strings. Every unquoted
                                ' argument is replaced by the offer ID. With ID 42, "'DE', x"
                                ' becomes "'DE',42", and the query runs SELECT fn('DE',42).
                                If Strings.Left(tmpText, 1) = "'" And Strings.Right(tmpText, 1) = "'" Then
                                    tmpText = Mid(tmpText, 2, tmpText.Length - 2)
                                    paramstr = paramstr & IIf(paramstr = "", "", ",") & "'" & tmpText & "'"
                                Else
                                    paramstr = paramstr & IIf(paramstr = "", "", ",") & ID
                                End If
                            Next
                            ' Any database error puts a visible error marker into the text instead
                            ' of stopping the report.
                            Try
                                tmpText = C_DATA.Table(" SELECT " & Procname & "(" & paramstr & ")").Rows(0)(0).ToString
                            Catch ex As Exception
                                tmpText = "Fehler!!!"
                            End Try
                        Else
                            tmpText = "[Ergebnis ist nicht definiert$]"
                        End If
                    Else
                        tmpText = dt.Rows(i)("LANG").ToString
                    End If
                    ts.Document.ReplaceAll(dt.Rows(i)("KURZ").ToString, tmpText, DevExpress.XtraRichEdit.API.Native.SearchOptions.None)
                End If
            Next
            dt = Nothing
        End If

        ' The text is read out before Dispose, because the control holds the document.
        Dim rtfResult As String = ts.Document.GetRtfText(ts.Document.Range)
        ts.Dispose()
        Return rtfResult
    End Function

End Class
