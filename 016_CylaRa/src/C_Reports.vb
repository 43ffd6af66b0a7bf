' Builds DevExpress XtraReport objects for the application's printable documents and decides, per
' template, whether an in-process report class or an external legacy report executable produces
' them. Each Get_R_ factory first copies user, access list and language into shared report data,
' then checks whether the template parses as XML. An XML template, an empty path or a missing file
' leads to the matching R_ class. Any other existing file goes to ReportExe_GenReport, which
' starts the executable, reads the produced document's path from its standard output and loads
' that document into an empty report. Custom add-on reports are looked up in CUSTOM_RIBBON_ADDONS
' and then printed or opened in the designer, with the template storage root moved and reset
' around them.
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraReports.Configuration
Imports DevExpress.XtraReports.UI
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports ObtaTro

''' <summary>
''' All members are Shared except FillZustexfRTF, so a caller needs an instance only for the RTF
''' text-block substitution.
''' </summary>
Public Class C_Reports
    ''' <summary>
    ''' Alle Report- Aufrufe enthalten als 1.Par. den relativen Pfad- Name des entsprechenden 
    ''' Berichts- Templates (*.repx).
    ''' Geführt wird die Liste der Berichte durch die Anwender (und soll auch so bleiben)
    ''' Alle autom. erzeugten Variablen (Berichts- Dateinamen; Selektions- Strings) werden
    ''' rein rechnerisch erzeugt; werden also nicht im Berichts- Template erfaßt!!!
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Sub FillReportVaribles()
        ' Every Get_R_ factory calls this before building a report, either directly or through the
        ' overload it delegates to, so report code reading ObtaTro.C_RepSharedData sees the
        ' current session's user, access list and language.
        ObtaTro.C_RepSharedData.ID_USER = C_SharedData.ID_User
        ObtaTro.C_RepSharedData.ID_ACL = C_SharedData.ID_ACL

        ObtaTro.C_RepSharedData.Language = C_Loc.Language
    End Sub

    Public Shared Sub RunReportExe()
        ' The executable's path comes from the options table. If no file exists there, a message
        ' is shown and nothing is started.
        Dim appPath = C_Optionen.GetText("PFAD_OLD_DX_REPORT_EXE")
        If Not File.Exists(appPath) Then
            C_MssgBox.Meldung("FE-GL-25{" & appPath & "}{ObneZo_Reports.exe}", ucMssgBoxTyp.Information, "", "")
            Return
        End If

        Dim aktreport As New XtraReport
        ' This uses the same &conn &user &al prefix as ReportExe_GenReport, passed through
        ' C_Comm.SpecialStrUpd, but ends in CONVERTOR instead of a PNRX report request.
        Dim arguments As String = C_Comm.SpecialStrUpd("&conn &user &al CONVERTOR")
        Dim processStartInfo As New ProcessStartInfo
        processStartInfo.FileName = appPath
        processStartInfo.Arguments = arguments
        ' Redirecting standard output requires UseShellExecute to be False, and CreateNoWindow
        ' keeps the child's console hidden.
        processStartInfo.RedirectStandardOutput = True
        processStartInfo.UseShellExecute = False
        processStartInfo.CreateNoWindow = True

        Using process As Process = Process.Start(processStartInfo)
            Using reader = process.StandardOutput
                ' Asynchron lesen, sonst blockt der Reader, siehe https://www.howtodoinjava.com/csharp/process/

                Dim kReportPath = reader.ReadToEnd()
                ' The output is read to the end before waiting, so the child cannot stall on a
                ' full output pipe while this thread waits for it to exit.
                process.WaitForExit()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' This is the legacy route for templates that exist but are not XML. It returns a report
    ''' holding the document the executable wrote, or Nothing after a message when the executable is
    ''' missing, exits with a nonzero code or names a file that does not exist.
    ''' </summary>
    Public Shared Function ReportExe_GenReport(pReportModule As String, pPathReportTemplate As String, pIDs As String, Optional pCustParam1 As String = "") As XtraReport
        Dim appPath = C_Optionen.GetText("PFAD_OLD_DX_REPORT_EXE")
        If Not File.Exists(appPath) Then
            C_MssgBox.Meldung("FE-GL-25{" & appPath & "}{ObneZo_Reports.exe}", ucMssgBoxTyp.Information, "", "")
            Return Nothing
        End If

        Dim aktreport As New XtraReport
        ' Only the template's file name is passed, quoted, and its directory is dropped. For
        ' example, module HAB, template C:\T\Hab.repx, IDs 12,13 and no custom parameter give
        ' PNRX HAB "Hab.repx" 12,13. A custom parameter is appended after a space only when it is
        ' non-empty.
        Dim parameter As String = $" PNRX {pReportModule} ""{Path.GetFileName(pPathReportTemplate)}"" {pIDs}" & If(pCustParam1 = "", "", " " & pCustParam1)
        ' The parameter string already starts with a space, so it joins the prefix as a separate
        ' argument.
        Dim arguments As String = C_Comm.SpecialStrUpd("&conn &user &al" & parameter)
        Dim processStartInfo As New ProcessStartInfo
        processStartInfo.FileName = appPath
        processStartInfo.Arguments = arguments
        processStartInfo.RedirectStandardOutput = True
        processStartInfo.UseShellExecute = False
        processStartInfo.CreateNoWindow = True

        Using process As Process = Process.Start(processStartInfo)
            Using reader = process.StandardOutput
                ' Asynchron lesen, sonst blockt der Reader, siehe https://www.howtodoinjava.com/csharp/process/

                Dim resultText = reader.ReadToEnd()
                process.WaitForExit()
                ' Exit code 0 is treated as success, and the trimmed standard output must be the
                ' full path of the generated document file.
                If process.ExitCode = 0 Then
                    Dim kReportPath = resultText.Trim()
                    If Not File.Exists(kReportPath) Then
                        C_MssgBox.ucMssgBox("Bericht konnte nicht erstellt werden", ucMssgBoxTyp.Achtung, "", "")
                        Return Nothing
                    End If
                    ' The finished document is loaded into the empty report's printing system, so
                    ' callers get a ready document without running CreateDocument on the report.
                    aktreport.PrintingSystem.LoadDocument(kReportPath)
                Else
                    ' Any nonzero exit code ends here with a generic message and no report.
                    C_MssgBox.ucMssgBox("Unbehandelter Fehler beim Erstellen des Berichts", ucMssgBoxTyp.Achtung, "", "")
                    Return Nothing
                End If
            End Using
        End Using

        Return aktreport

    End Function

    Public Shared Function Get_R_Auftrag(ByVal PathReportTemplate As String, _
                                         ByVal _ID As String, _strRepType As String, _
                                         ByRef _xrtrWAREN() As XRTableRow, _
                                         ByVal _FixColWaren As Integer) As XtraReport
        FillReportVaribles()
        ' bIsNewX starts True, so an empty path or a nonexistent file still uses the in-process
        ' class. Only an existing file that fails to parse as XML switches to the executable. This
        ' pattern repeats in most factories below.
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_Auftrag(PathReportTemplate, _ID, _strRepType, _xrtrWAREN, _FixColWaren)
        Else
            ' The report type string becomes the executable's custom parameter. The row arrays and
            ' the fixed column count are used only by the in-process class.
            Return ReportExe_GenReport("AUFTRAG", PathReportTemplate, _ID, _strRepType)
        End If


    End Function

    Public Shared Function Get_R_Angebot(ByVal PathReportTemplate As String, _
                                        ByVal Angebot_IDs As String, _
                                        ByRef _xrtrHOLZ() As XRTableRow, _
                                        ByRef _xrtrWAREN() As XRTableRow, _
                                        ByVal _Rtyp As Integer, _
                                        ByVal _FixColHolz As Integer, _
                                        ByVal _FixColWaren As Integer) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_Angebot(PathReportTemplate, Angebot_IDs, _xrtrHOLZ, _xrtrWAREN, _Rtyp, _FixColHolz, _FixColWaren)
        Else
            ' The Integer _Rtyp is converted to text as the custom parameter. The wood and goods
            ' row arrays and column counts do not reach the legacy route.
            Return ReportExe_GenReport("ANGEBOT", PathReportTemplate, Angebot_IDs, _Rtyp)
        End If

    End Function

    Public Shared Function Get_R_HAB(ByVal PathReportTemplate As String, _
                                       ByVal Kopf_IDs As String) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_HAB(PathReportTemplate, Kopf_IDs)
        Else
            ' Only the header IDs are passed, with no custom parameter.
            Return ReportExe_GenReport("HAB", PathReportTemplate, Kopf_IDs)
        End If

    End Function


    Public Shared Function Get_R_Foerder(ByVal PathReportTemplate As String, ByVal ID_Kopf As String, strReportTyp As String) As XtraReport
        FillReportVaribles()
        ' This report has no legacy route, and CInt throws for an empty or non-numeric ID_Kopf.
        Return New R_Foerder(PathReportTemplate, CInt(ID_Kopf), strReportTyp)
    End Function


    Public Shared Function Get_R_EUDR(ByVal PathReportTemplate As String, ByVal ID_Kopf As Integer) As XtraReport
        FillReportVaribles()
        ' Like R_Foerder, the EUDR report has no legacy route.
        Return New R_EUDR(PathReportTemplate, ID_Kopf)
    End Function


    Public Shared Function Get_R_Users(ByVal PathReportTemplate As String, _
                                      ByVal Kopf_IDs As String) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_Users(PathReportTemplate, Kopf_IDs)
        Else
            ' Only the IDs reach the legacy route, under the module token USERS.
            Return ReportExe_GenReport("USERS", PathReportTemplate, Kopf_IDs)
        End If

    End Function

    Public Shared Function Get_R_Vertrag_Selektionen(ByVal PathReportTemplate As String, _
                                        ByVal Vertrag_IDs As String, dtSelectionTexts As DataTable) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_Vertrag_Selektionen(PathReportTemplate, Vertrag_IDs, dtSelectionTexts)
        Else
            ' dtSelectionTexts is used only by the in-process report. The executable receives just
            ' the contract IDs under module token VERTRAG.
            Return ReportExe_GenReport("VERTRAG", PathReportTemplate, Vertrag_IDs)
        End If

    End Function

    Public Shared Function Get_R_WPV01(ByVal PathReportTemplate As String, _
                                          ByVal Kopf_IDs As String) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_WPV01(PathReportTemplate, Kopf_IDs)
        Else
            ' The legacy route receives only the header IDs, under module token WPV01.
            Return ReportExe_GenReport("WPV01", PathReportTemplate, Kopf_IDs)
        End If

    End Function

    Public Shared Function Get_R_RechSo(ByVal PathReportTemplate As String, _
                                         ByVal Rech_ID As String, _
                                         ByRef _xrtrHOLZ() As XRTableRow, _
                                         ByRef _xrtrWAREN() As XRTableRow, _
                                         ByVal _Rtyp As Integer, _
                                         ByVal _FixColHolz As Integer, _
                                         ByVal _FixColWaren As Integer) As XtraReport
        ' This overload delegates with Nothing as the _xrtrHOLZCust argument, so both overloads
        ' share one code path.
        Return Get_R_RechSo(PathReportTemplate, _
                     Rech_ID, _
                     _xrtrHOLZ, _
                     _xrtrWAREN, Nothing, _
                     _Rtyp, _
                     _FixColHolz, _
                     _FixColWaren)
    End Function

    Public Shared Function Get_R_RechSo(ByVal PathReportTemplate As String, _
                                         ByVal Rech_ID As String, _
                                         ByRef _xrtrHOLZ() As XRTableRow, _
                                         ByRef _xrtrWAREN() As XRTableRow, _
                                         ByRef _xrtrHOLZCust() As XRTableRow, _
                                         ByVal _Rtyp As Integer, _
                                         ByVal _FixColHolz As Integer, _
                                         ByVal _FixColWaren As Integer) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_RechSo(PathReportTemplate, Rech_ID, _xrtrHOLZ, _xrtrWAREN, _xrtrHOLZCust, _Rtyp, _FixColHolz, _FixColWaren)
        Else
            ' _xrtrHOLZCust and the row arrays are used only in-process. The legacy route gets the
            ' invoice ID and _Rtyp.
            Return ReportExe_GenReport("RECH", PathReportTemplate, Rech_ID, _Rtyp)
        End If
    End Function

    Public Shared Function Get_R_RechLieferschein(ByVal PathReportTemplate As String, _
                                         ByVal ID_Kopf As Integer) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_RechLieferschein(PathReportTemplate, ID_Kopf)
        Else
            ' The Integer ID_Kopf is converted implicitly to the String pIDs argument.
            Return ReportExe_GenReport("RECH_LIEFER", PathReportTemplate, ID_Kopf)
        End If
    End Function


    Public Shared Function Get_R_BmKaufer(ByVal PathReportTemplate As String, _
                                         ByVal ID_Kopf As String) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_BmKaufer(PathReportTemplate, ID_Kopf)
        Else
            ' Module token BM_KAUFER selects this report in the executable.
            Return ReportExe_GenReport("BM_KAUFER", PathReportTemplate, ID_Kopf)
        End If
    End Function

    Public Shared Function Get_R_BmFrachter(ByVal PathReportTemplate As String, _
                                         ByVal ID_Kopf As String) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_BmFrachter(PathReportTemplate, ID_Kopf)
        Else
            ' Module token BM_FRACHTER selects this report in the executable.
            Return ReportExe_GenReport("BM_FRACHTER", PathReportTemplate, ID_Kopf)
        End If
    End Function

    Public Shared Function Get_R_CustTvNode(ByVal PathReportTemplate As String, _strNODE_TAG As String, _strSelIds As String) As XtraReport
        FillReportVaribles()
        ' This report has no legacy route, and the node tag and selected IDs go straight to the
        ' report class.
        Return New R_CustTvNode(PathReportTemplate, _strNODE_TAG, _strSelIds)
    End Function

    Public Shared Function Get_R_CustAddon(ByVal PathReportTemplate As String, _
                                              ByVal ID_Kopf As String, _
                                              ByVal ID_AddOn As Integer) As XtraReport
        ' These shorter overloads supply an empty item ID list and an empty parameter dictionary.
        ' The full overload then returns the report without an explicit CreateDocument call.
        Return Get_R_CustAddon(PathReportTemplate, ID_Kopf, ID_AddOn, "", New Dictionary(Of String, Object)())
    End Function

    Public Shared Function Get_R_CustAddon(ByVal PathReportTemplate As String, _
                                          ByVal ID_Kopf As String, _
                                          ByVal ID_AddOn As Integer, _
                                          ByVal Ids_Items As String) As XtraReport
        Return Get_R_CustAddon(PathReportTemplate, ID_Kopf, ID_AddOn, Ids_Items, New Dictionary(Of String, Object)())
    End Function

    Public Shared Function Get_R_CustAddon(ByVal PathReportTemplate As String, _
                                          ByVal ID_Kopf As String, _
                                          ByVal ID_AddOn As Integer, _
                                          ByVal Ids_Items As String, _
                                          colParametrs As Dictionary(Of String, Object)) As XtraReport
        FillReportVaribles()
        ' CInt throws for an empty or non-numeric ID_Kopf string.
        Dim report = New R_CustAddon(PathReportTemplate, CInt(ID_Kopf), ID_AddOn, False)
        Dim createDocument As Boolean = False

        If Ids_Items <> "" Then
            report.FillAddOnSelIds(Ids_Items)
            createDocument = True
        End If

        If colParametrs.Count > 0 Then
            report.FillAddCustomParameters(colParametrs)
            createDocument = True
        End If

        ' The document is regenerated only when item IDs or custom parameters were applied, so the
        ' output reflects them. CustomReportAddOn calls CreateDocument itself afterwards.
        If createDocument Then
            report.CreateDocument()
        End If

        Return report

    End Function

    Public Shared Function Get_R_OBRINO_Massnahme(ByVal PathReportTemplate As String, _
                                         ByVal ID_Kopf As Integer, _
                                         ByVal ID_Item As Integer, _
                                         strReportTyp As String) As XtraReport
        FillReportVaribles()
        ' This report has no legacy route and goes straight to the in-process class.
        Return New R_OBRINO_Massnahme(PathReportTemplate, ID_Kopf, ID_Item, strReportTyp)
    End Function

    Public Shared Function Get_R_FBW_Betriebswerk(ByVal PathReportTemplate As String, _
                                         ByVal ID_Kopf As Integer, _
                                         ByVal ID_T_Quasator As Integer) As XtraReport
        FillReportVaribles()
        ' This report has no legacy route and goes straight to the in-process class.
        Return New R_FBW_Betriebswerk(PathReportTemplate, ID_Kopf, ID_T_Quasator)
    End Function


    Public Shared Function Get_R_LohnMitarbeiterMonth(ByVal PathReportTemplate As String, _
                                         ByVal _strIDs As String, _
                                         ByVal _dFrom As DateTime,
                                         ByVal _dTo As DateTime,
                                         ByVal bolAbschliesen As Boolean) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_LohnMitarbeiterMonth(PathReportTemplate, _strIDs, _dFrom, _dTo, bolAbschliesen)
        Else
            ' The legacy route expects both dates as yyyyMMdd and the close flag as 1 or 0, joined
            ' by |, in one custom parameter.
            Dim strParams = $"{_dFrom:yyyyMMdd}|{_dTo:yyyyMMdd}|{If(bolAbschliesen, "1", "0")}"
            Return ReportExe_GenReport("LOHN_ARB_MONTH", PathReportTemplate, _strIDs, strParams)
        End If
    End Function

    Public Shared Function Get_R_LohnMitarbeiterAll(ByVal PathReportTemplate As String, _
                                         ByVal _dFrom As DateTime,
                                         ByVal _dTo As DateTime) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_LohnMitarbeiterAll(PathReportTemplate, _dFrom, _dTo)
        Else
            Dim strParams = $"{_dFrom:yyyyMMdd}|{_dTo:yyyyMMdd}"
            ' This report has no ID list, so 0 is passed as pIDs and converted to the text 0.
            Return ReportExe_GenReport("LOHN_ARB_ALL", PathReportTemplate, 0, strParams)
        End If
    End Function

    Public Shared Function Get_R_Adr02(ByVal PathReportTemplate As String, _
                                       ByVal Adr_IDs As String) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_Adr02(PathReportTemplate, Adr_IDs)
        Else
            Return ReportExe_GenReport("ADR02", PathReportTemplate, Adr_IDs)
        End If
    End Function

    Public Shared Function Get_R_AdrDemo(ByVal PathReportTemplate As String, _
                                     ByVal Adr_IDs As String) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_AdrDemo(PathReportTemplate, Adr_IDs)
        Else
            ' This factory uses the module token ADR01 for the executable.
            Return ReportExe_GenReport("ADR01", PathReportTemplate, Adr_IDs)
        End If
    End Function

    Public Shared Function Get_R_StehAufnahme(ByVal PathReportTemplate As String, _
                                      ByVal IDs As String) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_StehAufnahme(PathReportTemplate, IDs)
        Else
            ' Module token STEH selects this report in the executable.
            Return ReportExe_GenReport("STEH", PathReportTemplate, IDs)
        End If
    End Function

    Public Shared Function Get_R_StehSTKL(ByVal PathReportTemplate As String, _
                                  ByVal IDs As String) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_StehSTKL(PathReportTemplate, IDs)
        Else
            ' Module token STEH_STKL selects this report in the executable.
            Return ReportExe_GenReport("STEH_STKL", PathReportTemplate, IDs)
        End If
    End Function

    Public Shared Function Get_R_StehDM(ByVal PathReportTemplate As String, _
                                  ByVal IDs As String) As XtraReport
        FillReportVaribles()
        Dim bIsNewX As Boolean = True
        If Not PathReportTemplate = "" Then
            If File.Exists(PathReportTemplate) Then
                bIsNewX = IsNewXmlTemplate(PathReportTemplate)
            End If
        End If
        If bIsNewX Then
            Return New R_StehDM(PathReportTemplate, IDs)
        Else
            ' Module token STEH_DM selects this report in the executable.
            Return ReportExe_GenReport("STEH_DM", PathReportTemplate, IDs)
        End If
    End Function

    ''' <summary>
    ''' Returns True only if the whole file loads as an XML document, and the loaded document is
    ''' discarded. Any exception, including read errors, yields False, which sends the caller to the
    ''' legacy executable.
    ''' </summary>
    Public Shared Function IsNewXmlTemplate(PathReportTemplate As String) As Boolean
        Try
            Dim xmldoc As System.Xml.Linq.XDocument = System.Xml.Linq.XDocument.Load(PathReportTemplate)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prefixes the Rep connection string with XpoProvider=MSSqlServer; unless it already contains
    ''' XpoProvider. For example, Data Source=x;… becomes XpoProvider=MSSqlServer;Data Source=x;….
    ''' </summary>
    Public Shared Function ConnectionString() As String
        Dim csN As String = C_ConnStr.ConnStrObneZo("Rep")
        If InStr(csN, "XpoProvider") = 0 Then
            csN = "XpoProvider=MSSqlServer;" & csN
        End If

        Return csN
    End Function

    ''' <summary>
    ''' Resets the template storage root to the shared print template folder. CustomReportAddOn
    ''' moves this root to an add-on's folder, and this call moves it back.
    ''' </summary>
    Public Shared Sub SetStorageOptions(bolDefalutReportType As Boolean)
        ' Definiere den Pfad des Report- Templates- Storage
        Settings.Default.StorageOptions.RootDirectory = C_SharedData.PathPrintTempLates
    End Sub

    ''' <summary>
    ''' PrintCustomReportAddOn:
    ''' Erstellung eines Standardberichts auf Basis des (durch den Botton) definierten @AddOnId
    ''' </summary>
    ''' <param name="IdAddon"></param>
    ''' <param name="IdsRecord"></param>
    ''' <remarks></remarks>
    Public Shared Sub PrintCustomReportAddOn(IdAddon As Int32, ByVal IdsRecord As String)
        ' Nothing means the add-on lookup or load failed, and a message has already been shown.
        Dim aktreport As XtraReport = CustomReportAddOn(IdAddon, IdsRecord)
        If aktreport Is Nothing Then
            Exit Sub
        End If

        ' The dialog is modal, so Dispose runs only after the user closes it.
        Dim printform As New F_R_PrintRibb With {.IsCustomReport = True}
        printform.PrintReport(aktreport)
        printform.ShowDialog()
        printform.Dispose()

    End Sub

    Public Shared Sub EditCustomReportAddOn(IdAddon As Int32)
        ' Passing 0 as the record list gives ID_Kopf 0, so the designer opens the layout without a
        ' specific record.
        Dim aktreport As XtraReport = CustomReportAddOn(IdAddon, "0")
        If aktreport Is Nothing Then
            Exit Sub
        End If

        ' This undoes the add-on folder root set inside CustomReportAddOn before the designer
        ' opens.
        SetStorageOptions(False)

        Dim designTool As DevExpress.XtraReports.UI.ReportDesignTool = New DevExpress.XtraReports.UI.ReportDesignTool(aktreport)

        ' Custom SQL im Abfrage- Assistenten erlauben
        Dim controller As DevExpress.XtraReports.UserDesigner.XRDesignMdiController = designTool.DesignRibbonForm.DesignMdiController
        ' The handler must be attached before ShowRibbonDesignerDialog, because the design panel
        ' loads during that call.
        AddHandler controller.DesignPanelLoaded, Sub(s, e) controller.SqlWizardSettings.EnableCustomSql = True

        designTool.ShowRibbonDesignerDialog()
        designTool.Dispose()

        ' After the designer closes, the storage root is set back to the default folder.
        SetStorageOptions(True)
    End Sub


    ''' <summary>
    ''' Returns the add-on's saved layout with a generated document, or the built-in default report
    ''' when IdAddon is 0. It returns Nothing after a message when a nonzero add-on has no usable
    ''' file or fails to load.
    ''' </summary>
    Private Shared Function CustomReportAddOn(IdAddon As Int32, ByVal IdsRecord As String) As XtraReport
        Dim aktreport As XtraReport = Nothing
        Dim strModParam As String = ""
        Dim strLocalFileName As String = ""

        Dim arrIds = Split(IdsRecord, ",")
        ' Only the first comma-separated ID is used, and prefixing 0 makes an empty list convert
        ' to 0. For example, 17,18 gives 017, which becomes 17. A non-numeric first entry throws
        ' on conversion.
        Dim ID_Kopf As Integer = "0" & arrIds(0)

        If IdAddon <> 0 Then
            ' standardfall: We used an saved ReportLayout via the wpf- ribbon 
            Dim dtCustomRibbon = C_Data.Table("SELECT COMMAND,COMMAND_PARAM,SQL_COMMAND FROM CUSTOM_RIBBON_ADDONS WHERE ID = 0" & IdAddon)
            If dtCustomRibbon.Rows.Count > 0 Then
                strLocalFileName = dtCustomRibbon.Rows(0)("COMMAND").ToString
                strModParam = dtCustomRibbon.Rows(0)("COMMAND_PARAM").ToString
            Else
                ' With no row, strLocalFileName stays empty, which leads to the missing-file
                ' branch below.
                C_MssgBox.Meldung("FE-GL-35{Ungültige Berichtsdefinition- addOn Id [" & IdAddon & "]}", ucMssgBoxTyp.Achtung, "", "")
            End If
            dtCustomRibbon = Nothing
        End If


        ' retrieve the current report (addon/default)
        aktreport = Get_R_CustAddon("", ID_Kopf, IdAddon)

        ' A default report has already been built with an empty path. For IdAddon 0 without a
        ' file, that default is kept, while a nonzero add-on without an existing file returns
        ' Nothing.
        If strLocalFileName = "" Or Not File.Exists(strLocalFileName) Then

            If IdAddon <> 0 Then
                C_MssgBox.Meldung("FE-GL-47{" & strLocalFileName & "}", ucMssgBoxTyp.Achtung, "", "")
                Return Nothing
            End If
        Else
            ' The storage root points at the add-on's own folder before loading, and it stays
            ' there until SetStorageOptions resets it.
            Settings.Default.StorageOptions.RootDirectory = Path.GetDirectoryName(strLocalFileName)
            Try
                ' the first load in reportdesigner must be successful
                ' after that, the current report can handle the path.
                aktreport = Get_R_CustAddon(strLocalFileName, ID_Kopf, IdAddon)
                ' The file name, without folder, becomes the report's display name.
                aktreport.DisplayName = Path.GetFileName(strLocalFileName)
            Catch ex As Exception
                C_MssgBox.ucMssgBox("Fehler: Load Custom Reports AddOn Id [" & IdAddon & "]" & vbCrLf & vbCrLf & ex.ToString, ucMssgBoxTyp.Achtung, "", "")
                Return Nothing
            End Try
        End If

        ' Both routes reach this point, so the default report and a loaded add-on layout each get
        ' a generated document.
        aktreport.CreateDocument()

        Return aktreport

    End Function

    ''' <summary>
    ''' Only the first command becomes the select command and receives the shared timeout. An empty
    ''' array leaves the adapter unchanged.
    ''' </summary>
    Public Shared Sub AdapterSetCommandTimeout(_adapter As SqlDataAdapter, _commandCollection() As SqlCommand)
        If _commandCollection.Length > 0 Then
            _adapter.SelectCommand = _commandCollection(0)
            _adapter.SelectCommand.CommandTimeout = C_Data.SQLCommandTimeOut
        End If
    End Sub

    ''' <summary>
    ''' Loads RTF content from a byte array and replaces each text-block short code found in it with
    ''' its long text or with the result of a database function called for ID. It returns the
    ''' resulting RTF, or an empty string when the content has no text.
    ''' </summary>
    Public Function FillZustexfRTF(ByVal ID As Integer, ByVal obj As Object) As String
        FillZustexfRTF = ""
        Using rtf As New DevExpress.XtraRichEdit.RichEditControl
            ' Text is set first so that a DBNull value leaves the control empty, since
            ' DBNull.ToString gives an empty string, and the function returns early. A byte array
            ' replaces this text when loaded below.
            rtf.Text = obj.ToString
            If Not IsDBNull(obj) Then
                ' Any non-null value that is not a Byte array throws on the cast.
                Using MS As New System.IO.MemoryStream(CType(obj, Byte()))
                    rtf.Document.LoadDocument(MS, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
                End Using
            End If
            If rtf.Text = "" Then Exit Function

            ' All text blocks are read on every call, but only short codes that actually occur in
            ' the document are processed.
            Dim TB As DataTable = C_Data.Table("SELECT KURZ, LANG, PACKAGE_AUFRUF FROM T_TEXTBAUSTEIN")
            For i As Integer = 0 To TB.Rows.Count - 1
                If rtf.Document.FindAll(TB.Rows(i).Item("KURZ").ToString, DevExpress.XtraRichEdit.API.Native.SearchOptions.None).Length > 0 Then
                    Dim strFunc As String = TB.Rows(i).Item("PACKAGE_AUFRUF").ToString.Trim
                    If strFunc <> "" Then
                        Dim strPackage As String = ""
                        ' Splits a call such as dbo.fnX('A',ID) into the name dbo.fnX and the
                        ' argument text 'A',ID. Without parentheses, strPackage stays empty and no
                        ' object is found below.
                        If InStr(strFunc, "(") <> 0 And Right(strFunc, 1) = ")" Then
                            strPackage = Mid(strFunc, 1, InStr(strFunc, "(") - 1)
                            strFunc = Mid(strFunc, InStr(strFunc, "(") + 1)
                            strFunc = Mid(strFunc, 1, strFunc.Length - 1)
                        End If
                        ' The function is called only if the named object exists and is not a
                        ' stored procedure. Otherwise a fixed placeholder text is inserted.
                        If C_Data.Table(" Select  COUNT(name)  " & _
                             "FROM dbo.sysobjects  " & _
                             "WHERE   id = OBJECT_ID(N'" & strPackage.Replace("'", "''") & "')  " & _
                            "AND OBJECTPROPERTY(id, N'IsProcedure') = 0 ").Rows(0)(0) > 0 Then
                            ' Arguments are split on every comma, so a comma inside a quoted
                            ' literal splits it into separate arguments.
                            Dim Parameter() As String = strFunc.Split(",")
                            Dim strParam As String = ""
                            For l As Integer = 0 To UBound(Parameter)
                                strFunc = Parameter(l).ToString.Trim
                                ' A quoted literal is kept and its inner quotes re-escaped, while
                                ' any other token is replaced by ID. For example, 'A',X with ID 42
                                ' becomes 'A',42.
                                If Left(strFunc, 1) = "'" And Right(strFunc, 1) = "'" Then
                                    strFunc = Mid(strFunc, 2, strFunc.Length - 2)
                                    strParam &= IIf(strParam = "", "", ",") & "'" & strFunc.Replace("'", "''") & "'"
                                Else
                                    strParam &= IIf(strParam = "", "", ",") & ID
                                End If
                            Next
                            Try
                                ' The first column of the first row becomes the replacement text,
                                ' and any database error inserts the text Fehler!!! instead.
                                strFunc = C_Data.Table(" SELECT " & strPackage & "(" & strParam & ")").Rows(0)(0).ToString
                            Catch ex As Exception
                                strFunc = "Fehler!!!"
                            End Try
                        Else
                            strFunc = "[Ergebnis ist nicht definiert$]"
                        End If
                    Else
                        ' A block with no function call is replaced by its LANG text.
                        strFunc = TB.Rows(i).Item("LANG").ToString
                    End If
                    ' Every occurrence of the short code is replaced, not just the first one.
                    rtf.Document.ReplaceAll(TB.Rows(i).Item("KURZ").ToString, strFunc, DevExpress.XtraRichEdit.API.Native.SearchOptions.None)
                End If
            Next
            TB = Nothing
            ' The whole document range is returned as RTF text, including all replacements.
            FillZustexfRTF = rtf.Document.GetRtfText(rtf.Document.Range)
        End Using
    End Function

End Class
