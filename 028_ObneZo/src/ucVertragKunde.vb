' Builds a formatted customer block for one contract and shows it in the lcHtmlInfo control. Run
' stores the contract ID in a field and then calls htmlKunde, which reads that field. htmlKunde
' runs its queries through C_Data in order: first an organisation address picked from the
' contract's ACL chain, then the contract customer's address with nation name and account numbers.
' It then joins both into markup using <br>, <b> and <u> tags, and only the first row of each
' result is used.
Imports DorlaVex
Imports MidetorLocCore

Public Class ucVertragKunde


    ''' <summary>
    ''' Set by Run before htmlKunde reads it; htmlKunde has no parameter of its own.
    ''' </summary>
    Private ID_Vertrag_Kopf As Integer

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
    End Sub

    ' <summary>'
    ' Kunden / Adressinfo auslesen und als HTML string zurueckliefern
    ' </summary)>'
    ' <param name="_ID_Vertrag_Kopf">'
    ' </param>
    Public Sub Run(_ID_Vertrag_Kopf As Integer)
        ID_Vertrag_Kopf = _ID_Vertrag_Kopf
        lcHtmlInfo.Text = htmlKunde()
    End Sub

    Private Function htmlKunde() As String
        Dim rc As String = ""
        Dim dt As DataTable
        Dim ID_Check As Integer

        ' Result columns run ACL4 first and ACL0 last, which the backward loop below relies on.
        dt = C_Data.Table("SELECT  " &
                                                            "ACL4.ID_ADR , " &
                                                            "ACL3.ID_ADR , " &
                                                            "ACL2.ID_ADR, " &
                                                            "ACL1.ID_ADR,  " &
                                                            "ACL0.ID_ADR " &
                                                            "FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " &
                                                            "LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
                                                            "LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " &
                                                            "LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
                                                            "LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
                                                            "LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID_ACL_ORG = ACL.ID " &
                                                            "WHERE VERTRAG_KOPF.ID = 0" & CStr(ID_Vertrag_Kopf))

        Dim html_org As String = ""
        If dt.Rows.Count > 0 Then
            ' Walks from the last column (ACL0) to the first (ACL4) and keeps the first non-empty
            ' address ID. For example, with ACL0 empty and ACL1 = 17, ID_Check becomes 17; if all
            ' are empty it stays 0.
            For i As Integer = dt.Columns.Count - 1 To 0 Step -1
                If dt.Rows(0)(i).ToString <> "" Then
                    ID_Check = CInt(dt.Rows(0)(i).ToString)
                    Exit For
                End If
            Next
            dt = C_Data.Table("SELECT NAME, STRASSE, PLZ,ORT FROM ADR " &
                                                                " WHERE ID = 0" & CStr(ID_Check))

            ' If this lookup finds nothing, html_org stays empty and only the customer block is
            ' shown.
            If dt.Rows.Count > 0 Then
                ' Ends in <br>, so together with the <br> added at the end there is a blank line
                ' above the customer.
                html_org = String.Format("<size=-1><u>{0} * {1} * {2} {3}</u></size><br>", dt.Rows(0)("NAME"), dt.Rows(0)("STRASSE"), dt.Rows(0)("PLZ"), dt.Rows(0)("ORT"))
            End If
        End If

        dt = C_Data.Table("SELECT FIRMA,NUMMER,ANREDE,VORNAME,NAME, STRASSE ,PLZ,ORT, T_NATIONEN.LANG AS T_NATIONEN_LANG , ADR.FIBU_DEBITORKONTO,ADR. FIBU_KREDITORKONTO " &
                                                                " FROM ADR " &
                                                                " LEFT JOIN T_NATIONEN ON T_NATIONEN.ID =  ADR.ID_T_NATIONEN " &
                                                                " WHERE ADR.ID IN (SELECT ID_ADR_KU FROM VERTRAG_KOPF WHERE ID = " & CStr(ID_Vertrag_Kopf) & ")")
        If dt.Rows.Count > 0 Then
            ' Supplies the labels keyed "115" and "116" for the debtor and creditor account
            ' numbers.
            Dim dic As Collection = C_LOC.LoadColString(1, "115,116", "")

            Dim info As New List(Of String) From {
                If(dt.Rows(0)("FIBU_DEBITORKONTO").ToString = "", "", String.Format("{0} : {1}", dic.Item("115"), dt.Rows(0)("FIBU_DEBITORKONTO").ToString)),
                If(dt.Rows(0)("FIBU_KREDITORKONTO").ToString = "", "", String.Format("{0} : {1}", dic.Item("116"), dt.Rows(0)("FIBU_KREDITORKONTO").ToString))
            }
            ' Empty entries are dropped, so with debtor 4711 and no creditor, nn becomes NUMMER
            ' followed by " ( label : 4711 )".
            Dim sinfo As String = String.Join(" | ", info.Where(Function(s) Not String.IsNullOrEmpty(s)))

            Dim nn = dt.Rows(0)("NUMMER").ToString() & If(sinfo.Trim = "", "", String.Format(" ( {0} )", sinfo))

            info.Clear()
            info.Add(nn)
            info.Add(dt.Rows(0)("ANREDE").ToString)
            info.Add(String.Join(" ", {dt.Rows(0)("VORNAME").ToString, dt.Rows(0)("NAME").ToString}.Where(Function(s) Not String.IsNullOrEmpty(s))))
            info.Add(dt.Rows(0)("FIRMA").ToString)
            ' Joined with "<br>", this gives two breaks after the last name line and so a blank
            ' line before the address.
            info.Add("<br>")
            Dim firma = String.Join("<br>", info.Where(Function(s) Not String.IsNullOrEmpty(s)))

            info.Clear()
            info.Add(dt.Rows(0)("STRASSE").ToString)
            info.Add(String.Join(" ", {dt.Rows(0)("PLZ").ToString, dt.Rows(0)("ORT").ToString}.Where(Function(s) Not String.IsNullOrEmpty(s))))
            info.Add(dt.Rows(0)("T_NATIONEN_LANG").ToString)
            Dim adr = String.Join("<br>", info.Where(Function(s) Not String.IsNullOrEmpty(s)))

            ' rc stays empty when the contract has no customer row, even if an organisation line
            ' was found.
            rc = String.Format("{0}<br><b>{1}</b>{2}", html_org, firma, adr)
        End If
        Return rc
    End Function

End Class
