' Builds the report for a template file by testing its upper-cased file name against known
' prefixes in a fixed order and passing the path and a numeric ID to the matching report class.
' The first matching branch wins, and when no report is chosen the R_CustAddon report is used. The
' second overload wraps the first and swaps in user and ACL ids in C_RepSharedData only while the
' report is built.
Imports DevExpress.XtraReports.UI
Imports System.IO
Imports ObtaTro.DxReport
Imports ObtaTro.DALReport

Public Class C_Rep

    ''' <summary>
    ''' Rückgabe Report für Template, Template Names enthält Kürzel vom Ursprung nur maßgebend ist der Name des DX-Reports
    ''' </summary>
    ''' <param name="pPathReportTemplate"></param>
    ''' <param name="pID"></param>
    ''' <returns></returns>
    Public Shared Function GetReportByTemplate(pPathReportTemplate As String, pID As String) As XtraReport
        Dim mReportPrefix As String = C_ReportPrefix.GetReportPrefix(pPathReportTemplate).ToUpper
        ' Uses the file name with its extension, upper-cased so the prefix tests ignore case; for
        ' example a path ending in hab_2.repx becomes HAB_2.REPX and matches HAB_.
        Dim mFileName As String = Path.GetFileName(pPathReportTemplate).ToUpper
        Dim v_Rep As XtraReport = Nothing
        ' Prepending "0" turns an empty or Nothing ID into 0 and leaves a number unchanged, e.g.
        ' "42" becomes "042" and so 42; non-numeric text makes the conversion throw.
        Dim mID As Integer = CInt("0" & pID)
        If mFileName.StartsWith("BRIRIVO_TA") Then
            v_Rep = New R_BririvoTA(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith("BRIRIVO_LI") Then
            v_Rep = New R_BririvoLI(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith("BRIRIVO_BM") Then
            v_Rep = New R_BririvoBM(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith("BRIRIVO_ANH") Then
            v_Rep = New R_LgsaANH(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith("BRIRIVO_AN") Then
            v_Rep = New R_BririvoAN(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_RechLieferschein) Then
            v_Rep = New R_RechLieferschein(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_Hab) Then
            v_Rep = New R_HAB(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_BMKunde) Then
            v_Rep = New R_BmKaufer(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_BMSpediteur) Then
            v_Rep = New R_BmFrachter(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_WPV01) Then
            v_Rep = New R_WPV01(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_ADR01) Then
            v_Rep = New R_Adr02(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_ADR02) Then
            v_Rep = New R_AdrDemo(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_Users) Then
            v_Rep = New R_Users(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_StehAufnahme) Then
            v_Rep = New R_StehAufnahme(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_StehDM) Then
            v_Rep = New R_StehDM(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_StehSTKL) Then
            v_Rep = New R_StehSTKL(pPathReportTemplate, mID)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_FoerderLeistung) Then
            ' Both Foerder prefixes share R_Foerder, which receives the matched prefix as a third
            ' argument.
            v_Rep = New R_Foerder(pPathReportTemplate, mID, C_ReportPrefix.repPrefix_FoerderLeistung)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_FoerderTatigkeit) Then
            v_Rep = New R_Foerder(pPathReportTemplate, mID, C_ReportPrefix.repPrefix_FoerderTatigkeit)
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_Betriebswerk) Then
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_MassnahmeOBRINO) Then
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_Vertag) Then
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_Auftrag) Then
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_Angebot) Then
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_Rech) Then
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_LohnArbeiterAll) Then
        ElseIf mFileName.StartsWith(C_ReportPrefix.repPrefix_LohnArbeiterMonth) Then
        End If

        ' Reached with Nothing when no prefix matched or the matched branch creates no report, as
        ' for VERTRAG_, RECH_ or ARBEIT01 names; these get R_CustAddon with 0 and False.
        If v_Rep Is Nothing Then
            v_Rep = New R_CustAddon(pPathReportTemplate, mID, 0, False)
        End If
        Return v_Rep
    End Function

    Public Shared Function GetReportByTemplate(pPathReportTemplate As String, pID As String, pIDAcl As Integer, pIDUser As Integer) As XtraReport
        ' Saves the shared ids first so the Finally block can put them back.
        Dim sSAVE_ID_USER As Integer = C_RepSharedData.ID_USER, sSAVE_ID_ACL As Integer = C_RepSharedData.ID_ACL
        ' A value of 0 or less keeps the current shared id, e.g. pIDUser = 0 with ID_USER = 7
        ' builds the report under user 7.
        C_RepSharedData.ID_USER = If(pIDUser > 0, pIDUser, C_RepSharedData.ID_USER)
        C_RepSharedData.ID_ACL = If(pIDAcl > 0, pIDAcl, C_RepSharedData.ID_ACL)
        Dim v_Rep As XtraReport = Nothing
        Try
            v_Rep = GetReportByTemplate(pPathReportTemplate, pID)
        Finally
            C_RepSharedData.ID_USER = sSAVE_ID_USER
            C_RepSharedData.ID_ACL = sSAVE_ID_ACL
        End Try
        Return v_Rep
    End Function

End Class
