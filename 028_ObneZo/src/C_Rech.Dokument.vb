' Handles invoice documents for C_Rech. It prices a set of HAB ids into the temp table #VERTPR and
' refreshes an invoice's additional text. It builds the printable invoice report from the default
' layout, a template, or a custom add-on template, and stamps a cancellation text into an already
' rendered document. It merges stored cancellation or invoice PDFs into one export file, runs a
' server-side check before printing, and adds HAB certificates. Database work goes through C_Data
' and user messages through C_MssgBox.
Imports DevExpress.XtraReports.UI
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex
Imports LanreTo
Imports CylaRa

Partial Public Class C_Rech

    ''' <summary>
    ''' Each row of palPreisByRef is read by position: (0) price id, (1) FROM source or empty, (2)
    ''' extra condition, (3) surcharge flag, (4) price, (5) unit id. Base rows go first, in list
    ''' order, and the first row that matches a HAB prices it. Surcharge rows are then added on top.
    ''' The method inserts into #VERTPR without creating it, so the caller must create that temp
    ''' table earlier in the same session.
    ''' </summary>
    Public Shared Sub UpdateVertrag1(ByVal pIstEinheitAls_Verrech As Boolean, ByRef palPreisByRef As ArrayList, ByVal pIdHABsByRef As String)
        Dim strSQL As String = ""

        'pIdhabs als kommaseparierter string wird in temptable #HHAAB übertragen
        strSQL = "SELECT ID INTO #HHAAB FROM Split('" & Replace(pIdHABsByRef, "'", "''") & "') A"
        C_Data.ExecuteSQL(strSQL)
        ' The Try starts only after #HHAAB exists, so the DROP in Finally runs even when a later
        ' statement throws.
        Try

        'für preisabruf hauptkundenId für rechnungsadresse lesen
        Dim lIdTkatAdressRech As Integer = 0

        If palPreisByRef.Count > 0 Then
            ' The billing address comes from the contract header of the first price row only. It
            ' then limits the HAB_RECH_DATA join to that address's billing data.
            strSQL = "SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS FROM VERTRAG_KOPF INNER JOIN VERTRAG_PREIS ON VERTRAG_KOPF.ID = VERTRAG_PREIS.ID_VERTRAG WHERE VERTRAG_PREIS.ID = " & palPreisByRef(0)(0)
            Dim dt As DataTable = C_Data.Table(strSQL)

            If dt.Rows.Count > 0 Then
                ' Prefixing "0" turns an empty or null value into a valid number. For example ""
                ' becomes "0", which is 0, and "57" becomes "057", which is 57.
                lIdTkatAdressRech = CType("0" & dt.Rows(0)(0).ToString, Integer)
            End If
            dt = Nothing
        End If


        'für jede zeile in palpreis
        For I As Integer = 0 To palPreisByRef.Count - 1
            'insert nur einmal
            If Not palPreisByRef(I)(3) = True Then
                'einfache rech
                If palPreisByRef(I)(1) = "" Then

                    ' Commas in the price are replaced with dots so SQL reads 12,5 as 12.5. A null
                    ' price is inserted as 0 and a null unit as NULL. When pIstEinheitAls_Verrech
                    ' is False and a unit is set, only HABs whose billing-data unit equals this
                    ' row's unit are inserted.
                    strSQL = "INSERT INTO #VERTPR (ID_HAB,ID_VERTRAG_PREIS,PREIS,ID_T_ME) SELECT HAB.ID," & palPreisByRef(I)(0) & "," & IIf(IsDBNull(palPreisByRef(I)(4)), 0, palPreisByRef(I)(4).ToString().Replace(",", ".")) & "," & IIf(IsDBNull(palPreisByRef(I)(5)), "NULL", palPreisByRef(I)(5)) & " FROM HAB" & " LEFT JOIN HAB_RECH_DATA HRDME ON HRDME.ID_HAB = HAB.ID AND HRDME.ID_T_KAT_ADRESS = " & lIdTkatAdressRech & " WHERE HAB.ID IN (SELECT ID FROM #HHAAB)" & IIf(pIstEinheitAls_Verrech, "", IIf(IsDBNull(palPreisByRef(I)(5)), "", " AND HRDME.ID_T_ME = " & palPreisByRef(I)(5)))


                Else           'komplexe rech
                    ' Column (1) supplies the whole FROM source, which must expose the alias HAB
                    ' because the join and the WHERE use HAB.ID. Column (2) is wrapped in
                    ' parentheses so an OR inside it cannot escape the surrounding AND.
                    strSQL = "INSERT INTO #VERTPR (ID_HAB,ID_VERTRAG_PREIS,PREIS,ID_T_ME) SELECT HAB.ID," & palPreisByRef(I)(0) & "," & IIf(IsDBNull(palPreisByRef(I)(4)), 0, palPreisByRef(I)(4).ToString().Replace(",", ".")) & "," & IIf(IsDBNull(palPreisByRef(I)(5)), "NULL", palPreisByRef(I)(5)) & " FROM " & palPreisByRef(I)(1) & " LEFT JOIN HAB_RECH_DATA HRDME ON HRDME.ID_HAB = HAB.ID AND HRDME.ID_T_KAT_ADRESS = " & lIdTkatAdressRech & " WHERE HAB.ID IN (SELECT ID FROM #HHAAB)" & IIf(palPreisByRef(I)(2) = "", "", " AND (" & palPreisByRef(I)(2) & ")") & IIf(pIstEinheitAls_Verrech, "", IIf(IsDBNull(palPreisByRef(I)(5)), "", " AND HRDME.ID_T_ME = " & palPreisByRef(I)(5)))

                End If
                ' The DELETE removes the HABs just priced from #HHAAB so later price rows cannot
                ' insert them a second time. The SELECT TOP 1 returns a row only while unpriced
                ' HABs remain, and once none remain the loop stops early.
                strSQL &= vbCr & vbLf & "DELETE FROM #HHAAB WHERE ID IN (SELECT ID_HAB FROM #VERTPR)" & vbCr & vbLf & "SELECT TOP 1 ID FROM #HHAAB"
                If C_Data.Table(strSQL).Rows.Count = 0 Then Exit For
            End If
        Next

        'zuschläge (preis spalten) auf die ermittelten preise addieren
        For I As Integer = 0 To palPreisByRef.Count - 1
            ' Surcharge rows are handled here wherever they sit in the list, after all base prices
            ' exist. Rows with a null amount add nothing.
            If palPreisByRef(I)(3) = True Then
                If Not IsDBNull(palPreisByRef(I)(4)) Then

                    'einfache rech
                    If palPreisByRef(I)(1) = "" Then
                        ' Only HABs already in #VERTPR can be raised, and the same unit filter as
                        ' for base rows applies. For example, a base price of 10.00 and matching
                        ' surcharges of 1.50 and 0.25 give 11.75.
                        strSQL = "UPDATE #VERTPR SET PREIS = PREIS + " & palPreisByRef(I)(4).ToString().Replace(",", ".") & " WHERE ID_HAB IN (SELECT HAB.ID FROM HAB LEFT JOIN HAB_RECH_DATA HRDME ON HRDME.ID_HAB = HAB.ID AND HRDME.ID_T_KAT_ADRESS = " & lIdTkatAdressRech & " WHERE HAB.ID IN (SELECT ID_HAB FROM #VERTPR)" & IIf(pIstEinheitAls_Verrech = False AndAlso Not IsDBNull(palPreisByRef(I)(5)), " AND HRDME.ID_T_ME = " & palPreisByRef(I)(5), "") & ")"
                        C_Data.ExecuteSQL(strSQL)
                    Else 'komplexe rech
                        ' This is the same as the simple update, but the HAB set comes from the
                        ' row's own FROM source and extra condition.
                        strSQL = "UPDATE #VERTPR SET PREIS = PREIS + " & palPreisByRef(I)(4).ToString().Replace(",", ".") & " WHERE ID_HAB IN (SELECT HAB.ID FROM " & palPreisByRef(I)(1) & " LEFT JOIN HAB_RECH_DATA HRDME ON HRDME.ID_HAB = HAB.ID AND HRDME.ID_T_KAT_ADRESS = " & lIdTkatAdressRech & " WHERE HAB.ID IN (SELECT ID_HAB FROM #VERTPR)" & IIf(palPreisByRef(I)(2) = "", "", " AND (" & palPreisByRef(I)(2) & ")") & IIf(pIstEinheitAls_Verrech = False AndAlso Not IsDBNull(palPreisByRef(I)(5)), " AND HRDME.ID_T_ME = " & palPreisByRef(I)(5), "") & ")"
                        C_Data.ExecuteSQL(strSQL)
                    End If

                End If
            End If
        Next

        Finally
            'drop table->
            C_Data.ExecuteSQL("DROP TABLE #HHAAB")
        End Try

    End Sub

    'holt den Aktuellen zusatztext bei weiterfuehrung einer Rechnung
    Public Shared Sub SetZusTextStandard(ByVal pIdRechKopf As Integer, ByVal pIdTkatAdress As Integer, ByVal pZusTextIndex As Integer)

        'update zus texte
        Dim dt As DataTable = C_Data.Table(C_verm.SQL_ZustexfRTF(pZusTextIndex, True, "RECH_KOPF", pIdRechKopf, pIdTkatAdress))

        If dt.Rows.Count > 0 Then
            ' The target columns are chosen by the index, so index 2 updates ZUS_TEXT_RTF2 and
            ' ID_T_ZUSTEXTE2. Only the ID of the first row returned by the text query is used. The
            ' "0" prefix turns, for example, 123 into the literal 0123, which equals 123.
            C_Data.ExecuteSQL(" UPDATE RECH_KOPF Set " & "  RECH_KOPF.ZUS_TEXT_RTF" & pZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH , " & " ID_T_ZUSTEXTE" & pZusTextIndex & " = T_ZUSTEXTE.ID " & " FROM RECH_KOPF LEFT JOIN T_ZUSTEXTE On T_ZUSTEXTE.ID = " & dt.Rows(0)("ID") & " WHERE RECH_KOPF.ID=0" & pIdRechKopf)
        End If
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Three paths exist. An empty or missing template path builds the default report, a file name
    ''' starting with RECUST_ builds a custom add-on report, and any other existing file serves as
    ''' the layout template. Errors on the two template paths show a message and return Nothing.
    ''' Errors on the default path propagate to the caller.
    ''' </summary>
    Public Shared Function CreateRechnungDocument(ByVal pIRechKopf As Integer, ByVal pReportTyp As ReportTyp, Optional ByVal pStrReportTemplatePath As String = "") As DevExpress.XtraReports.UI.XtraReport
        Dim lArTabrowHolz(-1) As XRTableRow
        Dim lArTabrowWaren(-1) As XRTableRow
        Dim lArTabrowZust(-1) As XRTableRow
        Dim lXtraReportClone As DevExpress.XtraReports.UI.XtraReport
        Dim lIAnz As Integer = 0
        Dim lIAnzLknEk As Integer = 0
        ' The invoice language is read once and passed to every row generator, so all tables use
        ' the same language.
        Dim strRechSpr As String = getLanguage(pIRechKopf)
        'report file name; correct -> default
        If pStrReportTemplatePath = "" OrElse IO.File.Exists(pStrReportTemplatePath) = False Then
            ' The default layout is requested by passing an empty path to Get_R_RechSo, along with
            ' the generated wood, goods and wood-surcharge table rows and the two counts.
            lArTabrowHolz = GenTabrowHolz(pIRechKopf, False, lIAnz, strRechSpr)                     'tabrow holz
            lArTabrowWaren = GenTabrowWaren(pIRechKopf, False, lIAnzLknEk, strRechSpr)              'tabrow lohn einkauf(waren)
            lArTabrowZust = GenTabrowHolzZustTable(pIRechKopf, strRechSpr)                          'holzzust table
            lXtraReportClone = C_Reports.Get_R_RechSo("", pIRechKopf, lArTabrowHolz, lArTabrowWaren, lArTabrowZust, pReportTyp, lIAnz, lIAnzLknEk)
            'Pfad übergeben -> neu kreiren 
        ElseIf New IO.FileInfo(pStrReportTemplatePath).Name.ToUpper.StartsWith("RECUST_", StringComparison.CurrentCultureIgnoreCase) Then
            Try
                ' A custom add-on report is built directly from the template and skips the row
                ' generators. Its display name becomes the template file name.
                Dim lXrp As DevExpress.XtraReports.UI.XtraReport = C_Reports.Get_R_CustAddon(pStrReportTemplatePath, pIRechKopf, 0)
                lXrp.DisplayName = IO.Path.GetFileName(pStrReportTemplatePath)
                Return lXrp
            Catch ex As Exception
                C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & "Custom Report aus Vorlage, Vorlage Pfad [" & pStrReportTemplatePath & "]" & vbCrLf & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Errr)
                Return Nothing
            End Try
        Else
            Try
                ' This is the same row generation as the default path, but Get_R_RechSo receives
                ' the template path.
                lArTabrowHolz = GenTabrowHolz(pIRechKopf, False, lIAnz, strRechSpr)                                     'tabrow holz
                lArTabrowWaren = GenTabrowWaren(pIRechKopf, False, lIAnzLknEk, strRechSpr)                              'tabrow lohn einkauf(waren)
                lArTabrowZust = GenTabrowHolzZustTable(pIRechKopf, strRechSpr)                                          'holzzust table
                lXtraReportClone = C_Reports.Get_R_RechSo(pStrReportTemplatePath, pIRechKopf, lArTabrowHolz, lArTabrowWaren, lArTabrowZust, pReportTyp, lIAnz, lIAnzLknEk)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & "Report aus Vorlage, Vorlage Pfad [" & pStrReportTemplatePath & "]" & vbCrLf & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Errr)
                Return Nothing
            End Try
        End If

        Return lXtraReportClone

    End Function

    ''' <summary>
    ''' Replaces the text of every label brick whose Value is "STORNO" with the cancellation text.
    ''' It returns True if at least one such label was found.
    ''' </summary>
    Public Function CreateStornoDocument(ByRef pPsByRef As DevExpress.XtraPrinting.PrintingSystem, ByVal pIdKopf As Integer) As Boolean
        Dim lHasStornoText As Boolean = False
        ' The default text uses today's date in dd.MM.yyyy format. A non-empty first column from
        ' the stored procedure replaces it. If the procedure fails, a message is shown and the
        ' default text is kept.
        Dim lsStr As String = "storniert am " & Date.Now.ToString("dd.MM.yyyy")

        Try
            Dim lStrSql = "cust_wfp_RECH_KOPF_STORNO_TEXT_SEL"
            Dim pa() As SqlParameter = {C_Data.ParBindInt32("pID_RECH_KOPF", pIdKopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
            Dim lDtCheck As DataTable = C_Data.Table(lStrSql, pa)
            If (lDtCheck.Rows.Count > 0) AndAlso (lDtCheck.Rows(0).Item(0).ToString <> "") Then
                lsStr = lDtCheck.Rows(0).Item(0).ToString
            End If
            lDtCheck = Nothing
        Catch ex As Exception
            C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & " cust_wfp_RECH_KOPF_STORNO_TEXT_SEL pID_RECH_KOPF=" & pIdKopf & "  pID_USERS=" & C_SharedData.ID_User & ", pID_ACL=" & C_SharedData.ID_ACL & " )" & vbCrLf & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Errr)
        End Try

        ' Only label bricks that sit directly inside a composite brick on a page are inspected.
        ' Page-info bricks at that level are passed over before the label test.
        For Each lObPage As DevExpress.XtraPrinting.Page In pPsByRef.Document.Pages
            For Each lpageBrick As DevExpress.XtraPrinting.BrickBase In lObPage.InnerBricks
                If TypeOf lpageBrick Is DevExpress.XtraPrinting.CompositeBrick Then
                    For Each lBrick As DevExpress.XtraPrinting.BrickBase In TryCast(lpageBrick, DevExpress.XtraPrinting.CompositeBrick).InnerBricks
                        If TypeOf lBrick Is DevExpress.XtraPrinting.PageInfoTextBrick Then
                        ElseIf TypeOf lBrick Is DevExpress.XtraPrinting.LabelBrick Then
                            Dim lDxBrick As DevExpress.XtraPrinting.LabelBrick = TryCast(lBrick, DevExpress.XtraPrinting.LabelBrick)
                            If lDxBrick.Value = "STORNO" Then
                                lDxBrick.Text = lsStr
                                lHasStornoText = True
                            End If
                        End If
                    Next
                End If
            Next
        Next
        Return lHasStornoText
    End Function

    Public Shared Function ExportDokument(ByVal pIdRechKopf As Integer) As String

        ' Wraps a single invoice id in a list and uses the multi-invoice export.
        Return ExportDokument(New ArrayList() From {pIdRechKopf})
    End Function

    'Ablage Download Rechnungsdokumente -> Temp Path
    Public Shared Function ExportDokument(ByVal pRechKopfArrList As ArrayList) As String
        'Return var
        Dim strRetPath As String = ""

        'export file
        Dim strExportFilePath As String = LanviVo.C_SharedData.WindowsTempPath
        ' The timestamp goes down to ten-thousandths of a second, so exports made within the same
        ' second get distinct file names.
        strExportFilePath = IO.Path.Combine(strExportFilePath, "Export_" & Date.Now.ToString("yyyyMMdd_HHmmss_ffff") & ".pdf")
        '
        Dim lClsOffice As New LanreTo.C_Dok_File_Rech
        '
        Try

            Using dpp As New DevExpress.Pdf.PdfDocumentProcessor
            dpp.CreateEmptyDocument(strExportFilePath)

            'GET FILE FROM DB
            For I As Integer = 0 To pRechKopfArrList.Count - 1
                ' A stored cancellation document is preferred over the invoice document. Ids that
                ' have neither are skipped, so the merged PDF keeps the list order minus those
                ' ids.
                Dim strPath As String = lClsOffice.GetStornoDocument(pRechKopfArrList(I))
                If strPath <> "" Then
                    dpp.AppendDocument(strPath)
                Else
                    strPath = lClsOffice.GetRechDocument(pRechKopfArrList(I))
                    If strPath <> "" Then
                        dpp.AppendDocument(strPath)
                    End If
                End If
            Next

            dpp.SaveDocument(strExportFilePath)
            dpp.CloseDocument()
            End Using

        Catch ex As Exception
            ' On any error the user sees the message and gets an empty string.
            strExportFilePath = ""
            C_MssgBox.ucMssgBox("Fehler: " & ex.Message, ucMssgBoxTyp.Errr)
            Return strRetPath
        End Try

        ' The path is returned only if the file was actually written; otherwise the result is an
        ' empty string.
        If IO.File.Exists(strExportFilePath) Then
            'Return Value
            strRetPath = strExportFilePath
        End If
        Return strRetPath
    End Function

    ''' <summary>
    ''' Returns 1 when printing may continue and -1 when it must stop. The procedure returns rows of
    ''' kind (column 0) and message (column 1). The print type is upper-cased and sent as a
    ''' 12-character NVarChar.
    ''' </summary>
    Public Shared Function CustPrufungBeforePrint(ByVal pIdRechKopf As Integer, ByVal pDruckTyp As String) As Integer
        Dim iRV As Integer = 1
        Dim lStrSQL = "cust_wfp_RECH_DRUCK_PRUF"

        Dim pa() As SqlParameter = {C_Data.ParBindInt32("pID_KOPF", pIdRechKopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("pTYPE", 12, pDruckTyp.ToUpper)}
        Dim lDtCheck As DataTable = C_Data.Table(lStrSQL, pa)

        'ergebnistabelle sollte zwei spalten enthalten
        If lDtCheck.Rows.Count = 0 OrElse lDtCheck.Columns.Count < 2 Then
            'nix tun -> weiter
        Else
            For iLoop As Integer = 0 To lDtCheck.Rows.Count - 1
                ' An empty message is replaced with a note naming the procedure, so the user never
                ' sees a blank box.
                Dim myStr As String = If(Trim(lDtCheck.Rows(iLoop).Item(1).ToString) = "", "leer sp ( cust_wfp_RECH_DRUCK_PRUF  )", lDtCheck.Rows(iLoop).Item(1).ToString)
                ' INFO only informs. FEHLER stops at once. For SICHER, any answer other than Yes
                ' stops. Rows of any other kind are ignored, and the loop stops at the first
                ' stopping row.
                Select Case lDtCheck.Rows(iLoop).Item(0).ToString
                    Case "INFO"
                        C_MssgBox.ucMssgBox(myStr, ucMssgBoxTyp.Info)
                    Case "FEHLER"
                        C_MssgBox.ucMssgBox(myStr, ucMssgBoxTyp.Errr)
                        iRV = -1
                        Exit For
                    Case "SICHER"
                        If C_MssgBox.ucMssgBox(myStr, ucMssgBoxTyp.JaNein) <> MsgBoxResult.Yes Then
                            iRV = -1
                            Exit For
                        End If
                End Select
            Next
        End If

        Return iRV
    End Function

    Public Shared Function Fill_HabZertifikate(ByVal pIDKopf As String) As Boolean
        Dim lBRetV As Boolean = False
        Dim lBAA As Boolean = False
        Dim lBEK As Boolean = False

        ' The id is parsed with the invariant culture, so a non-numeric value throws before any
        ' query runs.
        Dim lIdKopf As Integer = Integer.Parse(pIDKopf, Globalization.CultureInfo.InvariantCulture)

        'Hab Zertifikate nur anreichern wenn Ausgangsrechnung oder Waldbesitzer
        Dim dtDat As DataTable = C_Data.Table("SELECT T_KAT_ADRESS.IST_AUSGANGSRECHNUNG , T_KAT_ADRESS.IST_WALDBESITZER " & " FROM RECH_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " & " WHERE RECH_KOPF.ID =" & lIdKopf.ToString(Globalization.CultureInfo.InvariantCulture))
        If dtDat.Rows.Count > 0 Then
            lBAA = dtDat.Rows(0)("IST_AUSGANGSRECHNUNG")
            lBEK = dtDat.Rows(0)("IST_WALDBESITZER")
        End If
        dtDat = Nothing
        ' Certificates are added only for outgoing invoices or forest-owner addresses. If both
        ' flags are set, the outgoing-invoice (VK) variant wins.
        If lBAA Or lBEK Then 'es gibt hab
            'Liste der Habs holen
            Dim lStrIDHabs As String = ""
            Dim lDt As DataTable = C_Data.Table("select ID_HAB from RECH_HOLZ_HAB where ID_RECH_KOPF =" & lIdKopf.ToString(Globalization.CultureInfo.InvariantCulture))
            For lI As Integer = 0 To lDt.Rows.Count - 1
                ' The HAB ids are joined without a leading comma, for example 4,9,12.
                lStrIDHabs &= If(lStrIDHabs = "", "", ",") & lDt.Rows(lI)("ID_HAB").ToString
            Next
            lDt = Nothing
            'Liste mit Ids an Fill_HabZertifikateVK übergeben
            If lStrIDHabs = "" Then
                'nichts
            ElseIf lBAA Then
                C_hab.Fill_HabZertifikateVK("", "", "", lStrIDHabs, "RECHNUNG")
                lBRetV = True
            ElseIf lBEK Then
                C_hab.Fill_HabZertifikateEK("", "", "", lStrIDHabs, "RECHNUNG")
                lBRetV = True
            End If
        End If

        ' True means one of the fill routines was called. False covers a missing invoice, neither
        ' flag being set, or an invoice without HABs.
        Return lBRetV
    End Function

End Class
