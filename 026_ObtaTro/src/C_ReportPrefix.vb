Imports System.IO

Public Class C_ReportPrefix
    Public Const repPrefix_Vertag = "VERTRAG_"              'offen
    Public Const repPrefix_VertagCust = "CUST_VERTRAG_"     'offen
    Public Const repPrefix_Auftrag = "AUFTRAG_"             'offen
    Public Const repPrefix_Angebot = "ANGB_"                'offen
    Public Const repPrefix_Rech = "RECH_"                   'offen
    Public Const repPrefix_RechCust = "RECUST_"             'offen

    Public Const repPrefix_RechLieferschein = "RECHLIEFER_"
    Public Const repPrefix_Hab = "HAB_"
    Public Const repPrefix_HabCust = "CUST_HAB_"            'offen

    Public Const repPrefix_BMKunde = "BMKAUFER_"
    Public Const repPrefix_BMKundeCust = "CUST_BMKAUFER_"   'verwalten über Customize WpCustomReport und postfix frachter,kunde

    Public Const repPrefix_BMSpediteur = "BMSPEDIT_"
    Public Const repPrefix_BMSpediteurCust = "CUST_BMSPEDIT_"  'verwalten über Customize WpCustomReport und postfix frachter,kunde
    Public Const repPrefix_WPV01 = "WPV01"
    Public Const repPrefix_ADR01 = "ADR01"
    Public Const repPrefix_ADR02 = "ADR02"
    Public Const repPrefix_ADRCust = "ADRCUST"
    Public Const repPrefix_Users = "USERS"
    Public Const repPrefix_StehAufnahme = "STEH_AUFNAHME"
    Public Const repPrefix_StehDM = "STEH_DM"
    Public Const repPrefix_StehSTKL = "STEH_STKL"
    Public Const repPrefix_CustNode = "CN"                  '   Der Prefix wird für den Customer Wurzelelement verwendet
    Public Const repPrefix_CustAddOn = "CUST_ADDON"                '   Der Prefix wird für ComboList von Customize per Mand/Akl laden
    Public Const repPrefix_LohnArbeiterAll = "ARBEIT01"                '   Der Prefix wird für LeistungsbeiAllen
    Public Const repPrefix_LohnArbeiterMonth = "ARBEIT02"                '   Der Prefix wird für LeistungsbeiAllen
    Public Const repPrefix_FoerderLeistung = "FORDER_LEIST"                '   Der Prefix wird für Arbeitsleistung im Förderlohnbereich
    Public Const repPrefix_FoerderTatigkeit = "FORDER_TATIG"                '   Der Prefix wird für Tätigkeiten im Förderlohnbereich
    Public Const repPrefix_Betriebswerk = "FBW"                '   Der Prefix wird für Betriebsmittelanforderung
    Public Const repPrefix_MassnahmeOBRINO = "OBRINO"                '   Der Prefix wird für Maßnahmen im Förderbereich

    Public Const repPrefix_LogistikTransport = "BRIRIVO_TA"      ' Der Prefix wird für Transportauftrag 
    Public Const repPrefix_LogistikLieferschein = "BRIRIVO_LI"      ' Der Prefix wird für Lieferschein
    Public Const repPrefix_LogistikBereitstellung = "BRIRIVO_BM"      ' Der Prefix wird für Bereitstellung
    Public Const repPrefix_LogistikAnlieferung = "BRIRIVO_AN"      ' Der Prefix wird für Anlieferung
    Public Const repPrefix_LogistikAnnahmeschein = "BRIRIVO_ANH"      ' Der Prefix wird für Annahmeschein


    Public Shared Function GetReportPrefixList() As List(Of String)
        Dim mListResult As New List(Of String)
        mListResult.AddRange({repPrefix_Vertag, repPrefix_VertagCust, repPrefix_Auftrag, repPrefix_Angebot, repPrefix_Rech, repPrefix_RechCust,
                              repPrefix_RechLieferschein, repPrefix_Hab, repPrefix_HabCust, repPrefix_BMKunde, repPrefix_BMKundeCust, repPrefix_BMSpediteur, repPrefix_BMSpediteurCust,
                              repPrefix_WPV01, repPrefix_ADR01, repPrefix_ADR02, repPrefix_ADRCust, repPrefix_Users, repPrefix_StehAufnahme, repPrefix_StehDM, repPrefix_StehSTKL, repPrefix_CustNode, repPrefix_CustAddOn, repPrefix_LogistikTransport, repPrefix_LogistikLieferschein, repPrefix_LogistikBereitstellung, repPrefix_LogistikAnnahmeschein, repPrefix_LogistikAnlieferung,
                              repPrefix_FoerderLeistung,
                              repPrefix_FoerderTatigkeit,
                             repPrefix_LohnArbeiterAll,
                             repPrefix_LohnArbeiterMonth,
                              repPrefix_Betriebswerk,
                              repPrefix_MassnahmeOBRINO})
        Return mListResult
    End Function
    Public Shared Function GetReportPrefix(pFilePath As String) As String
        Dim mListReportPrefix As List(Of String) = GetReportPrefixList()
        Dim mResult As String = ""

        For i = 0 To mListReportPrefix.Count - 1
            If Path.GetFileNameWithoutExtension(pFilePath).ToUpper.StartsWith(mListReportPrefix(i)) Then
                If mListReportPrefix(i).EndsWith("_"c) Then
                    mResult = mListReportPrefix(i).Substring(0, mListReportPrefix(i).Length - 1).ToUpper
                Else
                    mResult = mListReportPrefix(i)
                End If

                Exit For
            End If
        Next
        Return mResult
    End Function
End Class
