' Shows the customer and the company address of a document header as HTML markup. Run takes a
' header ID and a table name and looks up the customer address ID, a small-customer ID for
' invoices, and the company address from the ACL hierarchy. It stores these in fields. htmlKunde
' then reads those fields, builds the markup and sets KundeName as a side effect, so KundeName is
' filled only after a Run whose address query returned a row.
Imports DorlaVex
Imports WfpLocCore

Public Class ucKunde

    ''' <summary>
    ''' Header row ID passed to Run; it is used only in the lookup queries.
    ''' </summary>
    Private IdKopf As Integer
    Private strTable As String
    ''' <summary>
    ''' Customer address ID; it is 0 when the header has none, and htmlKunde then queries ADR with
    ''' ID 0.
    ''' </summary>
    Private IdAdr As Integer
    ''' <summary>
    ''' Set only in the RECH_KOPF branch; any non-zero value makes htmlKunde read the name from
    ''' KLEINKUNDE_VERM instead of ADR. The other branches leave it as it was.
    ''' </summary>
    Private IdKK_Verm As Integer
    ''' <summary>
    ''' Company address found through the ACL joins; it keeps its previous value if no ACL level has
    ''' an address.
    ''' </summary>
    Private IdAdrMandant As Integer
    ''' <summary>
    ''' Filled by htmlKunde with first name and name joined by a space; it stays unchanged when no
    ''' address row is found.
    ''' </summary>
    Private _kundeName As String
    Public ReadOnly Property KundeName As String
        Get
            Return _kundeName
        End Get
    End Property

    ''' <summary>
    ''' Looks up the IDs for the given header table and then renders the markup, which must come
    ''' last because htmlKunde reads IdAdr, IdKK_Verm and IdAdrMandant. Table names other than the
    ''' three handled skip the lookup, so the markup uses whatever the fields already hold.
    ''' </summary>
    Public Sub Run(ByVal pIdKopf As Integer, ByVal pTable As String)
        IdKopf = pIdKopf
        strTable = pTable
        Select Case strTable
            Case "RECH_KOPF"
                ' The ID is written with a leading 0, so IdKopf 15 becomes 015 in the WHERE
                ' clause. The SELECT order matters, because the loop below reads the ACL addresses
                ' by column position, with ACL0 last.
                Dim dtIdAdr As DataTable = C_Data.Table("" _
                & "SELECT RECH_KOPF.ID_ADR_KU,RECH_KOPF.ID_KLEINKUNDE_VERM , ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR  " _
                & " FROM ACL " _
                & "LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " _
                & " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " _
                & " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " _
                & " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " _
                & " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " _
                & " LEFT JOIN RECH_KOPF ON RECH_KOPF.ID_ACL =ACL.ID " _
                & " WHERE RECH_KOPF.ID = 0" + IdKopf.ToString())
                If dtIdAdr.Rows.Count > 0 Then
                    ' The 0 prefix turns an empty or NULL value into 0 and leaves numbers intact;
                    ' for example "42" becomes "042" and converts to 42.
                    IdAdr = CInt("0" & dtIdAdr.Rows(0).Item("ID_ADR_KU").ToString())
                    IdKK_Verm = CInt("0" & dtIdAdr.Rows(0).Item("ID_KLEINKUNDE_VERM").ToString())
                    Dim nCol As Integer
                    ' Scanning from the last column back makes ACL0 win over ACL1 through ACL4;
                    ' the first non-empty ID_ADR becomes the company address. If all of them are
                    ' empty, IdAdrMandant keeps its current value.
                    For nCol = dtIdAdr.Columns.Count - 1 To 2 Step -1
                        If dtIdAdr.Rows(0).Item(nCol).ToString() <> "" Then
                            IdAdrMandant = CInt(dtIdAdr.Rows(0).Item(nCol).ToString())
                            Exit For
                        End If
                    Next
                End If
            Case "ANGEBOT_KOPF"
                Dim dtIdAdr As DataTable = C_Data.Table("" _
                & "SELECT ANGEBOT_KOPF.ID_ADR_KU,  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR  " _
                & " FROM ACL " _
                & "LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " _
                & " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " _
                & " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " _
                & " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " _
                & " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " _
                & " LEFT JOIN ANGEBOT_KOPF ON ANGEBOT_KOPF.ID_ACL =ACL.ID " _
                & " WHERE ANGEBOT_KOPF.ID = 0" + IdKopf.ToString())

                If dtIdAdr.Rows.Count > 0 Then
                    IdAdr = CInt("0" & dtIdAdr.Rows(0).Item("ID_ADR_KU").ToString())
                    Dim nCol As Integer
                    ' Same backward scan as for invoices, but it stops at column 1 because this
                    ' query has no small-customer column; columns 5 down to 1 hold ACL0 through
                    ' ACL4.
                    For nCol = dtIdAdr.Columns.Count - 1 To 1 Step -1
                        If dtIdAdr.Rows(0).Item(nCol).ToString() <> "" Then
                            IdAdrMandant = CInt(dtIdAdr.Rows(0).Item(nCol).ToString())
                            Exit For
                        End If
                    Next
                End If
            Case "BM_KOPF"
                Dim dtIdAdr As DataTable = C_Data.Table("" _
                & "SELECT BM_KOPF.ID_ADR_KU,  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR  " _
                & " FROM ACL " _
                & "LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " _
                & " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " _
                & " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " _
                & " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " _
                & " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " _
                & " LEFT JOIN BM_KOPF ON BM_KOPF.ID_ACL =ACL.ID " _
                & " WHERE BM_KOPF.ID = 0" + IdKopf.ToString())
                If dtIdAdr.Rows.Count > 0 Then
                    IdAdr = CInt("0" & dtIdAdr.Rows(0).Item("ID_ADR_KU").ToString())
                    Dim nCol As Integer
                    ' As for ANGEBOT_KOPF, columns 5 down to 1 are ACL0 to ACL4, so the top ACL
                    ' level with an address wins.
                    For nCol = dtIdAdr.Columns.Count - 1 To 1 Step -1
                        If dtIdAdr.Rows(0).Item(nCol).ToString() <> "" Then
                            IdAdrMandant = CInt(dtIdAdr.Rows(0).Item(nCol).ToString())
                            Exit For
                        End If
                    Next
                End If


        End Select
        '"Debitor:115 , Kreditor:116
        lcHtmlInfo.Text = htmlKunde()

    End Sub
    ''' <summary>
    ''' Builds the markup in three parts: a small underlined company line, a bold name block and an
    ''' address block. It returns an empty string if the customer query finds no row.
    ''' </summary>
    Private Function htmlKunde() As String
        Dim strAdrInfo As String = ""
        ' Localized labels 115 and 116 are read by key below when account numbers are shown.
        Dim dicLoc As Collection = C_Loc.LoadColString(1, "115,116", "")
        Dim strMandant As String = ""
        Dim SQL As String = "SELECT NAME,STRASSE,PLZ,ORT FROM ADR  WHERE ID = 0" + IdAdrMandant.ToString()
        Dim dtmandant As DataTable = C_Data.Table(SQL)
        If dtmandant.Rows.Count > 0 Then
            ' Produces, for example, Name * Street * 12345 City in a smaller underlined font,
            ' ending with a line break.
            strMandant = $"<size=-1><u>{dtmandant.Rows(0).Item("NAME")} * {dtmandant.Rows(0).Item("STRASSE")} * {dtmandant.Rows(0).Item("PLZ")} {dtmandant.Rows(0).Item("ORT")}</u></size><br>"
        End If
        If IdKK_Verm = 0 Then
            SQL = "SELECT  FIRMA,NUMMER,ANREDE,VORNAME,NAME, STRASSE ,PLZ,ORT, T_NATIONEN.LANG AS T_NATIONEN_LANG , ADR.FIBU_DEBITORKONTO,ADR. FIBU_KREDITORKONTO " _
        & " FROM ADR " _
        & " LEFT JOIN T_NATIONEN ON T_NATIONEN.ID =  ADR.ID_T_NATIONEN " _
        & " WHERE ADR.ID =0" + IdAdr.ToString()
        Else
            ' Small-customer rows have no company, number or account columns, so NULL columns with
            ' the same names are selected. The code below then reads both queries alike, and
            ' ToString on those NULLs gives empty strings.
            SQL = "SELECT NULL AS FIRMA,NULL NUMMER,ANREDE,VORNAME,NAME, STRASSE ,PLZ,ORT, T_NATIONEN.LANG AS T_NATIONEN_LANG , CONVERT(NVARCHAR(50), NULL) FIBU_DEBITORKONTO , CONVERT(NVARCHAR(50), NULL) FIBU_KREDITORKONTO " _
        & " FROM KLEINKUNDE_VERM LEFT JOIN T_NATIONEN ON T_NATIONEN.ID =  KLEINKUNDE_VERM.ID_T_NATIONEN " _
        & " WHERE KLEINKUNDE_VERM.ID = " + IdKK_Verm.ToString()
        End If
        Dim dtAdr As DataTable = C_Data.Table(SQL)
        If dtAdr.Rows.Count > 0 Then

            Dim strFIBU As String = ""
            Dim lstString As New List(Of String)
            '"Debitor:115 , Kreditor:116
            lstString.Add(If(dtAdr.Rows(0).Item("FIBU_DEBITORKONTO").ToString = "", "", $"{dicLoc("115")} : {dtAdr.Rows(0).Item("FIBU_DEBITORKONTO").ToString}"))
            lstString.Add(If(dtAdr.Rows(0).Item("FIBU_KREDITORKONTO").ToString = "", "", $"{dicLoc("116")} : {dtAdr.Rows(0).Item("FIBU_KREDITORKONTO").ToString}"))
            ' Empty entries are dropped before joining, so with only a debtor account the result
            ' is "label 115 : 10001" with no separator; with both accounts they are joined by " |
            ' ".
            strFIBU = String.Join(" | ", lstString.Where(Function(s) Not String.IsNullOrEmpty(s)))

            lstString.Clear()
            ' The account text follows the customer number in parentheses, and only when at least
            ' one account exists.
            lstString.Add(dtAdr.Rows(0).Item("NUMMER").ToString & If(strFIBU.Trim = "", "", $" ( {strFIBU} )"))
            lstString.Add(dtAdr.Rows(0).Item("ANREDE").ToString)
            lstString.Add(String.Join(" ", {dtAdr.Rows(0).Item("VORNAME").ToString, dtAdr.Rows(0).Item("NAME").ToString}.Where(Function(s) Not String.IsNullOrEmpty(s))))
            lstString.Add(dtAdr.Rows(0).Item("FIRMA").ToString)
            ' This literal entry survives the empty filter, so the join ends the name block with
            ' two line breaks and leaves a blank line before the address.
            lstString.Add("<br>")
            Dim strName As String = String.Join("<br>", lstString.Where(Function(s) Not String.IsNullOrEmpty(s)))

            lstString.Clear()
            lstString.Add(dtAdr.Rows(0).Item("STRASSE").ToString)
            lstString.Add(String.Join(" ", {dtAdr.Rows(0).Item("PLZ").ToString, dtAdr.Rows(0).Item("ORT").ToString}.Where(Function(s) Not String.IsNullOrEmpty(s))))
            lstString.Add(dtAdr.Rows(0).Item("T_NATIONEN_LANG").ToString)
            ' Street, postal code with city, and country each go on their own line; missing parts
            ' leave no empty line.
            Dim strADR As String = String.Join("<br>", lstString.Where(Function(s) Not String.IsNullOrEmpty(s)))

            ' strMandant already ends in a line break, so the extra br puts a blank line between
            ' the company line and the customer.
            strAdrInfo = $"{strMandant}<br><b>{strName}</b>{strADR}"
            ' KundeName is set only here, from first name and name, without salutation or company.
            _kundeName = String.Join(" ", {dtAdr.Rows(0).Item("VORNAME").ToString, dtAdr.Rows(0).Item("NAME").ToString}.Where(Function(s) Not String.IsNullOrEmpty(s)))

        End If
        Return strAdrInfo
    End Function
End Class
