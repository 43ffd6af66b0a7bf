' Builds a DevExpress report for a requested module, saves it as a document in the Windows temp
' folder and returns that file's path. GenerateReportFile names the file, then calls CreateReport.
' CreateReport takes a language ID from the first comma-separated entry of IDs and passes the
' template path, IDs and custom parameter to the builder that matches the module name. Unknown
' module names produce a placeholder report that lists the parameters, so a file is still written.
Imports System.IO
Imports DevExpress.XtraReports.UI
Imports CalbeTra.c_format
Imports LanviVo.C_MssgBox
Imports LanviVo.C_SharedData
Imports CylaRa
Imports WfpNGrep.C_R_Angebot
Imports WfpNGrep.C_R_Auftrag
Imports WfpNGrep.C_R_Rech
Imports WfpNGrep.C_Reports
Imports WfpNGrep.C_R_Vertrag

Public Class C_GenReports
    ''' <summary>
    ''' Returns the saved path, or an empty string when building or saving fails; the error message
    ''' includes the ExeParameter.ToString dump.
    ''' </summary>
    Public Function GenerateReportFile(paramAction As ExeParameter) As String

        ' The name joins the module, the current user ID and a yyyyMMdd_HHmmss timestamp, e.g.
        ' Rep_RECH_<user>_<timestamp>.pnrx, and then passes through setUniqueFileName.
        Dim returnFilePath As String = Path.Combine(WindowsTempPath, $"Rep_{paramAction.ModuleName}_{ID_User}_{Now.ToString("yyyyMMdd_HHmmss")}.pnrx")
        returnFilePath = setUniqueFileName(returnFilePath)
        Try
            ' Any exception from CreateReport, including failed parsing of IDs or CustParam1, is
            ' caught below instead of reaching the caller.
            Dim rep = CreateReport(paramAction)
            rep.SaveDocument(returnFilePath)
            Return returnFilePath
        Catch ex As Exception
            ucMssgBox("Error generate report" & vbCrLf &
                    paramAction.ToString & vbCrLf &
                    vbCrLf & ex.Message, 16, "", "")
            Return ""
        End Try

    End Function
    Private Function CreateReport(paramAction As ExeParameter) As XtraReport

        Dim returnReport As XtraReport = Nothing
        Dim idLanguage As Integer

        ' The first ID also serves as the language ID for the VERTRAG, RECH_LIEFER, RECH, ANGEBOT
        ' and AUFTRAG branches.
        Dim ids As String() = Split(paramAction.IDs, ",")
        If ids.Count > 0 Then
            ' The "0" prefix lets an empty first entry convert to 0, while "12" becomes "012",
            ' which is 12; a non-numeric entry makes the implicit conversion throw.
            idLanguage = "0" & ids(0)
        End If


        Select Case paramAction.ModuleName
            Case "ADR02"
                returnReport = R_Adr02(paramAction.TemplatePath, paramAction.IDs)

            Case "ADR01"
                returnReport = R_AdrDemo(paramAction.TemplatePath, paramAction.IDs)

            Case "WPV01"
                returnReport = R_WPV01(paramAction.TemplatePath, paramAction.IDs)

            Case "HAB"
                returnReport = R_HAB(paramAction.TemplatePath, paramAction.IDs)

            Case "USERS"
                returnReport = R_Users(paramAction.TemplatePath, paramAction.IDs)

            Case "STEH"
                returnReport = R_StehAufnahme(paramAction.TemplatePath, paramAction.IDs)

            Case "STEH_STKL", "STEH_DM"
                returnReport = R_StehSTKL(paramAction.TemplatePath, paramAction.IDs)

            Case "BM_KAUFER"
                returnReport = R_BmKaufer(paramAction.TemplatePath, paramAction.IDs)

            Case "BM_FRACHTER"
                returnReport = R_BmFrachter(paramAction.TemplatePath, paramAction.IDs)
            Case "LOHN_ARB_MONTH"
                ' CustParam1 is read as start|end|flag; without it the range runs from one month
                ' ago to now.
                Dim dateStart As Date = Now.AddMonths(-1)
                Dim dateEnd As Date = Now
                Dim lohnMitarbeiterStHrs As Boolean = False
                Dim params As String() = paramAction.CustParam1.Split("|")
                ' An empty first field keeps the default start, so an empty CustParam1, which
                ' splits into one empty field, keeps both defaults.
                If params.Count > 0 AndAlso params(0) <> "" Then
                    dateStart = Date.ParseExact(params(0), "yyyyMMdd",
                                        System.Globalization.DateTimeFormatInfo.InvariantInfo)
                End If
                ' The end field is parsed whenever it exists, so a value ending in "|" with
                ' nothing after it makes ParseExact throw.
                If params.Count > 1 Then
                    dateEnd = Date.ParseExact(params(1), "yyyyMMdd",
                                        System.Globalization.DateTimeFormatInfo.InvariantInfo)
                End If
                If params.Count > 2 Then
                    ' Only the exact text "1" sets the flag; any other third field leaves it
                    ' False.
                    lohnMitarbeiterStHrs = If(params(2) = "1", True, False)
                End If
                returnReport = R_LohnMitarbeiterMonth(paramAction.TemplatePath, paramAction.IDs, dateStart, dateEnd, lohnMitarbeiterStHrs)

            ' Uses the same start|end parsing and defaults as LOHN_ARB_MONTH, without the flag
            ' field, and does not pass the IDs to its builder.
            Case "LOHN_ARB_ALL"
                Dim dateStart As Date = Now.AddMonths(-1)
                Dim dateEnd As Date = Now
                Dim params As String() = paramAction.CustParam1.Split("|")
                If params.Count > 0 AndAlso params(0) <> "" Then
                    dateStart = Date.ParseExact(params(0), "yyyyMMdd",
                                        System.Globalization.DateTimeFormatInfo.InvariantInfo)
                End If
                If params.Count > 1 Then
                    dateEnd = Date.ParseExact(params(1), "yyyyMMdd",
                                        System.Globalization.DateTimeFormatInfo.InvariantInfo)
                End If

                returnReport = R_LohnMitarbeiterAll(paramAction.TemplatePath, dateStart, dateEnd)


            Case "VERTRAG"
                Dim repVertrag As New C_R_Vertrag
                Dim repVertragLanguage = repVertrag.getLanguage(idLanguage)
                returnReport = R_Vertrag_Selektionen(paramAction.TemplatePath, paramAction.IDs,
                    repVertrag.GenTableSelectionTexts(paramAction.IDs, repVertragLanguage))

            Case "RECH_LIEFER"
                returnReport = R_RechLieferschein(paramAction.TemplatePath, idLanguage)

            Case "RECH" 'Rechnung 
                Dim repRech As New C_R_Rech
                Dim count_holz As Integer = 0
                Dim count_waren As Integer = 0
                Dim rechLanguage = repRech.getLanguage(idLanguage)
                ' Here CustParam1 carries a numeric description ID; an empty value gives 0 through
                ' the "0" prefix.
                Dim idBeschreib As Integer = "0" & paramAction.CustParam1
                ' Both row builders get the same language ID and language object; their counters
                ' start at zero and go to R_RechSo together with the rows.
                Dim TabRowHolz As DevExpress.XtraReports.UI.XRTableRow() = repRech.GenTabrowHolz(idLanguage, False, count_holz, rechLanguage)
                Dim TabRowWaren As DevExpress.XtraReports.UI.XRTableRow() = repRech.GenTabrowWaren(idLanguage, False, count_waren, rechLanguage)
                returnReport = R_RechSo(paramAction.TemplatePath, paramAction.IDs, TabRowHolz, TabRowWaren, idBeschreib, count_holz, count_waren)

            Case "ANGEBOT" 
                Dim repRech As New C_R_Angebot
                ' Unlike RECH, the offer row builders take only the language ID, with no language
                ' object or counters.
                Dim idBeschreib As Integer = "0" & paramAction.CustParam1
                Dim TabRowHolz As DevExpress.XtraReports.UI.XRTableRow() = repRech.GenTabrowHolz(idLanguage, False)
                Dim TabRowWaren As DevExpress.XtraReports.UI.XRTableRow() = repRech.GenTabrowWaren(idLanguage)
                returnReport = R_Angebot(paramAction.TemplatePath, paramAction.IDs, TabRowHolz, TabRowWaren, idBeschreib)

            Case "AUFTRAG" 
                Dim repRech As New C_R_Auftrag
                Dim count_waren As Integer = 0
                ' For orders, CustParam1 is free text that goes to both the row builder and
                ' R_Auftrag, not a number.
                Dim tContent As String = paramAction.CustParam1
                Dim TabRowWaren As DevExpress.XtraReports.UI.XRTableRow() = repRech.GenTabrowWaren(idLanguage, tContent, count_waren)
                returnReport = R_Auftrag(paramAction.TemplatePath, paramAction.IDs, tContent, TabRowWaren, count_waren)
            Case Else
                ' Fallback report that prints the received parameters, so GenerateReportFile still
                ' returns a path.
                returnReport = returnDummReport(paramAction)
        End Select

        Return returnReport


    End Function
    ''' <summary>
    ''' Builds a one-band report whose only label shows the module, template path, IDs and action.
    ''' </summary>
    Private Function returnDummReport(paramAction As ExeParameter)

        Dim rep As New XtraReport With {
            .Name = "EmptyReport"
        }

        Dim det As New DetailBand()
        Dim lab As New XRLabel() With {
            .Text = $"Invalid report parameters
        
                                                    ModuleName:{paramAction.ModuleName}
                                                    TemplatePath:{paramAction.TemplatePath}
                                                    IDs:{paramAction.IDs}
                                                    Action:{paramAction.Action}"
            }
        det.Controls.Add(lab)


        rep.Bands.Add(det)

        Return rep
    End Function
    Public Shared Sub RunRepAdr()
        'Load the report from the .repx file:

        Dim reppath As String = "O:\ObneZo\Templates\ADR02_WB.repx"
        Dim rep As AddressReport = New AddressReport(reppath, "97216")

        ' Unlike GenerateReportFile, this uses a fixed template and ID and saves to the current
        ' user's Downloads folder under the report's name.
        Dim outputpath = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Downloads\" & rep.Name & ".prnx"
        rep.SaveDocument(outputpath)

    End Sub
End Class
