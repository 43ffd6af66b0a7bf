' Imports contract data from an XML file into the database. The XML is loaded once into a DataSet.
' CheckTbl validates its short codes against lookup tables, and Run writes one contract's header,
' prices, quantities, certificates and surcharges. FillTbl fills the shared lookup tables dtHA,
' dtHS, dtGKL, dtSTKL, dtME and dtAbschTyp, and both CheckTbl and Run call it first, so each works
' from a fresh copy for the given ID_MODELS. CheckTabele translates comma-separated codes through
' those tables and collects the codes it cannot match; CheckTbl stores those codes as model
' aliases, while Run puts the translations into its SQL. Header fields are updated at once, while
' child-table inserts are queued and sent in batches by RunSQL.
Imports System.IO
Imports System.Globalization
Imports LanviVo
Imports CalbeTra
Imports DorlaVex

Partial Public Class C_ImpVertrag
    Inherits ImportType

    ''' <summary>
    ''' Set by the constructor to the file name without its directory; Run has a parameter of the
    ''' same name that shadows it.
    ''' </summary>
    Private ReadOnly FileName As String
    ''' <summary>
    ''' Filled once from the XML file by the constructor and read by Run and CheckTbl; each table
    ''' holds rows for possibly several contracts, told apart by Vertrag_Id.
    ''' </summary>
    Private ReadOnly _dsVertrag As DataSet

    ''' <summary>
    ''' Lookup tables rebuilt by FillTbl: column 0 is the code CheckTabele matches, column 1 the
    ''' KURZ it substitutes.
    ''' </summary>
    Private dtHA As DataTable
    Private dtHS As DataTable
    Private dtGKL As DataTable
    Private dtSTKL As DataTable
    Private dtME As DataTable
    ''' <summary>
    ''' Maps MENGE_AUS text to a surcharge type ID; used only by the VERTRAG_ABSCHLAG part of Run.
    ''' </summary>
    Private dtAbschTyp As DataTable

    ''' <summary>
    ''' Identifies this importer to RunCustomImportAddOn at the end of Run.
    ''' </summary>
    Public Overrides ReadOnly Property AddOnId() As Integer
        Get
            Return 100006
        End Get
    End Property

    ''' <summary>
    ''' Needs an existing VERTRAG_KOPF row with ID IdVertragKopf, since the header is written with
    ''' UPDATE; Vertrag_ID selects which rows of each XML table belong to this contract. Returns
    ''' True whenever it completes, and errors surface as exceptions rather than a False result.
    ''' </summary>
    Public Function Run(ByVal IdVertragKopf As Integer, ByVal Vertrag_ID As Integer, ByVal ID_MODELS As Integer, ByVal FileName As String) As Boolean

        ' Empties the id list that is filled per header row below and handed on at the end, so ids
        ' from an earlier call are not passed along.
        ClearIds_List()

        Dim bReturn As Boolean = False

        Dim sSQL As String

        ' Reloads the lookup tables for ID_MODELS; every CheckTabele call below relies on them.
        FillTbl(ID_MODELS)

        ' Records the import under the caller's file name and reads the new row's ID back through
        ' OUTPUT INSERTED.ID; quotes are doubled so the name fits inside a SQL literal.
        Dim ID_IMPORT_FILES As Integer = CInt(DorlaVex.C_Data.Table("INSERT INTO IMPORT_FILES (ID_ACL,ID_USERS,FILE_NAME,TYPE) " & _
                                            " OUTPUT INSERTED.ID  " & _
                                            " VALUES (" & LanviVo.C_SharedData.ID_ACL & "," & LanviVo.C_SharedData.ID_User &
                                            ",'" & Replace(FileName, "'", "''") & "','VERTRAG')").Rows(0)(0))

        Dim sSQLG As String
        ' Collects the INSERT statements of all child tables; they run together through RunSQL
        ' only after every table has been read.
        Dim aSQLG As New ArrayList
        ' Reused for the ';'-separated selection lists of each child table.
        Dim arrLBData() As String

        ' VERTRAG_KOPF is read without a Contains check, so the file must provide it; the other
        ' tables are optional.
        With _dsVertrag.Tables("VERTRAG_KOPF")
            For i As Integer = 0 To .Rows.Count - 1
                ' The comparison is late-bound, so a string cell such as "12" matches the integer
                ' 12.
                If .Rows(i).Item("Vertrag_Id") = Vertrag_ID Then

                    ' Holds 'COLUMN = value' pieces for one UPDATE; null cells and columns not
                    ' named in the Select Case leave the stored header value as it is.
                    Dim aFields As New ArrayList

                    ' Kept outside the column loop because the point can only be built once all
                    ' three parts have been seen.
                    Dim GEO_LATITUDE As String = ""
                    Dim GEO_LONGITUDE As String = ""
                    Dim GEO_SRID As String = ""

                    For iC As Integer = 0 To .Columns.Count - 1
                        If IsDBNull(.Rows(i).Item(iC)) = False Then
                            Select Case .Columns.Item(iC).ColumnName
                                ' These columns are matched but add no assignment, so the import
                                ' never changes them.
                                Case "TYP", "NUMMER", "KUNDE"
                                Case "VERTRAG_NR_EXTERN", "RAHMENVERTRAG", "BEMERKUNG_EXTERN", "BEMERKUNG_INTERN", "PLZ_ES", "ORT_ES", "LANGUAGE", "CONFIG_WAREN", "CONFIG_WAREN_2", "GUID"
                                    ' Text columns are quoted with embedded quotes doubled.
                                    aFields.Add(.Columns.Item(iC).ColumnName & " = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "'")
                                Case "DATUM_VERTRAG", "DATUM_LIEFER_VON", "DATUM_LIEFER_BIS"
                                    ' Date cells go through c_format.TransDate_toSQL, and its
                                    ' result is inserted without added quotes.
                                    aFields.Add(.Columns.Item(iC).ColumnName & " = " & c_format.TransDate_toSQL(.Rows(i).Item(iC)))
                                Case "SKONTO1", "SKONTO2", "NETTOTAGE", "SKONTOTAGE1", "SKONTOTAGE2", "KURS"
                                    ' SqlNum parses text with the invariant culture, so '2.5'
                                    ' works but '2,5' throws a FormatException and ends the
                                    ' import.
                                    aFields.Add(.Columns.Item(iC).ColumnName & " = " & SqlNum(.Rows(i).Item(iC)))
                                Case "ACL_EMPTY", "IST_EINHEIT_ALS_VERRECH", "IST_RAHMENVERTRAG"
                                    aFields.Add(.Columns.Item(iC).ColumnName & " = " & SqlNum(.Rows(i).Item(iC)))
                                Case "RECHNUNGSART_NUMMER"
                                    ' Short codes become foreign keys through subqueries; an
                                    ' unknown code makes the subquery return NULL, which clears
                                    ' the link instead of failing, and TOP 1 picks one row if
                                    ' several match.
                                    aFields.Add("ID_T_RECHNUNGSART = (SELECT TOP 1 ID FROM T_RECHNUNGSART WHERE NUMMER = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "')")
                                Case "LIEFERART_KURZ"
                                    aFields.Add("ID_T_LIEFERART = (SELECT TOP 1 ID FROM T_LIEFERART WHERE KURZ = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "')")
                                Case "T_HABART_KURZ"
                                    aFields.Add("ID_T_HABART = (SELECT TOP 1 ID FROM T_HABART WHERE KURZ = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "')")
                                Case "ADR_ANSPP_KU_KURZ"
                                    aFields.Add("ID_ADR_ANSPP_KU = (SELECT TOP 1 ID FROM ADR WHERE KURZBEZEICHNUNG = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "')")
                                Case "ADR_ANSPP_WB_KURZ"
                                    aFields.Add("ID_ADR_ANSPP_WB = (SELECT TOP 1 ID FROM ADR WHERE KURZBEZEICHNUNG = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "')")
                                Case "T_ERFUELLUNGSORT_TYP_KURZ"
                                    aFields.Add("ID_T_ERFUELLUNGSORT_TYP = (SELECT TOP 1 ID FROM T_ERFUELLUNGSORT_TYP WHERE KURZ = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "')")
                                Case "ADR_ES_KURZBEZEICHNUNG"
                                    aFields.Add("ID_ADR_ES = (SELECT TOP 1 ID FROM ADR WHERE KURZBEZEICHNUNG = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "')")
                                Case "T_NATIONENKURZ_NATIO"
                                    aFields.Add("ID_T_NATIONEN_ES = (SELECT TOP 1 ID FROM T_NATIONEN WHERE KURZ_NATIO = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "')")
                                Case "T_BUNDESLANDKURZ"
                                    aFields.Add("ID_T_BUNDESLAND_ES = (SELECT TOP 1 ID FROM T_BUNDESLAND WHERE KURZ = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "')")
                                Case "T_WAEHRUNG_KURZ"
                                    aFields.Add("ID_T_WAEHRUNG = (SELECT TOP 1 ID FROM T_WAEHRUNG WHERE KURZ = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "')")
                                Case "T_MEKURZ"
                                    ' The transport unit goes through dtME rather than a subquery,
                                    ' so model aliases apply; CheckTabele returns the ID of the
                                    ' last matched code or the text NULL. Example: 'kg' found in a
                                    ' row whose third column is 7 gives ID_T_ME_TRANSPORT = 7.
                                    aFields.Add("ID_T_ME_TRANSPORT = " & CheckTabele(CStr(.Rows(i).Item(iC).ToString), dtME, ""))
                                Case "T_TRANSPORTMITTELKURZ"
                                    aFields.Add("ID_T_TRANSPORTMITTEL = (SELECT TOP 1 ID FROM T_TRANSPORTMITTEL WHERE KURZ = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "')")

                                    'GEO_POSITION
                                Case "LATITUDE"
                                    ' Kept as text; commas are turned into dots below before
                                    ' SqlNum parses them.
                                    GEO_LATITUDE = .Rows(i).Item(iC).ToString
                                Case "LONGITUDE"
                                    GEO_LONGITUDE = .Rows(i).Item(iC).ToString
                                Case "SRID"
                                    GEO_SRID = .Rows(i).Item(iC).ToString
                            End Select
                        End If
                    Next

                    ' A point is created only when all three parts are present; otherwise
                    ' ID_GEO_POSITION_ES keeps its stored value.
                    If GEO_LONGITUDE <> "" AndAlso GEO_LATITUDE <> "" AndAlso GEO_SRID <> "" Then
                        ' The point text puts longitude first. Example: LONGITUDE '16,37',
                        ' LATITUDE '48,2' and SRID '5' give POINT (16.37 48.2) with SRID 5.
                        sSQLG = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO) " &
                                " OUTPUT INSERTED.ID " &
                                " VALUES (" & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & ",GETDATE(),GETDATE(),geometry::STGeomFromText('POINT (" &
                                SqlNum(GEO_LONGITUDE.ToString.Replace(",", ".")) & " " &
                                SqlNum(GEO_LATITUDE.ToString.Replace(",", ".")) & ")', " & SqlNum(GEO_SRID) & ")) "

                        ' The GEO_POSITION row is inserted right away so that its ID can go into
                        ' the same UPDATE.
                        aFields.Add("ID_GEO_POSITION_ES = " & DorlaVex.C_Data.Table(sSQLG).Rows(0)(0))
                    End If

                    ' Skips the UPDATE when nothing was collected, because an empty SET clause is
                    ' not valid SQL.
                    If aFields.Count <> 0 Then
                        ' Unlike the child rows, the header update runs immediately rather than
                        ' being queued.
                        sSQL = "UPDATE VERTRAG_KOPF SET " & Join(aFields.ToArray, ",") & " WHERE ID = " & IdVertragKopf
                        DorlaVex.C_Data.ExecuteSQL(sSQL)
                    End If

                    ' Added once per matching header row, so duplicate header rows for one
                    ' Vertrag_Id add the id more than once.
                    AddIds_List(IdVertragKopf)

                End If
            Next
        End With

        If _dsVertrag.Tables.Contains("VERTRAG_PREIS") Then
            With _dsVertrag.Tables("VERTRAG_PREIS")
                For i As Integer = 0 To .Rows.Count - 1
                    If .Rows(i).Item("Vertrag_Id") = Vertrag_ID Then
                        ' The column and value lists both start with the link to the header, and
                        ' each recognised non-null column appends to both, which keeps them in the
                        ' same order.
                        Dim sFields As String = "ID_VERTRAG"
                        Dim sValues As String = IdVertragKopf
                        For iC As Integer = 0 To .Columns.Count - 1
                            If IsDBNull(.Rows(i).Item(iC)) = False Then
                                Select Case .Columns.Item(iC).ColumnName
                                    Case "ORDNUNG", "PREIS", "SUMPREIS", "ZOPF_MIN", "ZOPF_MAX", "STOCK_MAX", "UBERMASS"
                                        sFields = sFields & "," & .Columns.Item(iC).ColumnName
                                        sValues = sValues & "," & SqlNum(.Rows(i).Item(iC))
                                    Case "FREITEXT1", "ARTIKEL_BESCHREIBUNG", "GUID"
                                        sFields = sFields & "," & .Columns.Item(iC).ColumnName
                                        sValues = sValues & ",'" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "'"
                                    Case "BEZEICHNUNG"
                                        sFields = sFields & "," & .Columns.Item(iC).ColumnName
                                        sValues = sValues & ",'" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "'"
                                    Case "IST_ZU_ABSCHLAG", "NICHT_DRUCKEN"
                                        sFields = sFields & "," & .Columns.Item(iC).ColumnName
                                        sValues = sValues & "," & SqlNum(.Rows(i).Item(iC))
                                    Case "T_ME_KURZ"
                                        sFields = sFields & ",ID_T_ME"
                                        ' Only the returned ID is used; the argument is a
                                        ' temporary, so the translated text is discarded, and an
                                        ' unmatched unit inserts NULL.
                                        sValues = sValues & "," & CheckTabele(CStr(.Rows(i).Item(iC).ToString), dtME, "")
                                    Case "T_MWST_KURZ"
                                        sFields = sFields & ",ID_T_MWST"
                                        ' An unknown VAT code yields NULL from the subquery.
                                        sValues = sValues & ",(SELECT TOP 1 ID FROM T_MWST WHERE KURZ = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "')"

                                    ' The value is a ';'-separated list of 'code|second|values'
                                    ' entries; in entries with exactly three fields whose first
                                    ' field is 57, 59, 60, 62 or 68, the third field is translated
                                    ' through the matching lookup table before the list is stored.
                                    Case "SELEKTION_NG"
                                        sFields = sFields & "," & .Columns.Item(iC).ColumnName
                                        arrLBData = Split(.Rows(i).Item("SELEKTION_NG").ToString, ";")
                                        ' Called with the split array before translation; the loop
                                        ' below works on whatever the array holds afterwards.
                                        c_vertrag.IsQuickSelection(arrLBData)
                                        For j As Integer = 0 To UBound(arrLBData)
                                            If Trim(arrLBData(j)) <> "" Then
                                                Dim arrLBData_A() As String = Split(arrLBData(j), "|")
                                                If UBound(arrLBData_A) = 2 Then
                                                    Select Case arrLBData_A(0)
                                                        ' arrLBData_A(2) is an array element passed ByRef,
                                                        ' so CheckTabele rewrites it in place with the
                                                        ' translated codes joined by ', ', and unmatched
                                                        ' codes drop out. Example: third field 'ab' with a
                                                        ' dtHA row ('ab','AB') becomes 'AB'.
                                                        Case "57" : CheckTabele(arrLBData_A(2), dtHA, "")
                                                        Case "59" : CheckTabele(arrLBData_A(2), dtHS, "")
                                                        Case "60" : CheckTabele(arrLBData_A(2), dtGKL, "")
                                                        Case "62" : CheckTabele(arrLBData_A(2), dtSTKL, "")
                                                        Case "68" : CheckTabele(arrLBData_A(2), dtME, "")
                                                    End Select
                                                End If
                                                ' Rebuilds the entry from its first three fields
                                                ' only. Example: '57|x|ab|z' becomes '57|x|ab'
                                                ' without translation, because only exact
                                                ' three-field entries reach the Select Case; entries
                                                ' with fewer fields stay unchanged.
                                                If UBound(arrLBData_A) >= 2 Then arrLBData(j) = arrLBData_A(0) & "|" & arrLBData_A(1) & "|" & arrLBData_A(2)
                                            End If
                                        Next
                                        ' Rejoined with ';' so empty entries keep their place,
                                        ' then quoted as one text value.
                                        sValues = sValues & ",'" & Join(arrLBData, ";").Replace("'", "''") & "'"
                                End Select
                            End If
                        Next

                        ' Queued rather than executed, so a parse error in a later row stops the
                        ' import before any child row is written.
                        aSQLG.Add("INSERT INTO VERTRAG_PREIS (" & sFields & ") VALUES (" & sValues & ")")
                    End If
                Next
            End With
        End If

        ' Follows the same pattern as VERTRAG_PREIS, with fewer columns.
        If _dsVertrag.Tables.Contains("VERTRAG_MENGEN") Then
            With _dsVertrag.Tables("VERTRAG_MENGEN")
                For i As Integer = 0 To .Rows.Count - 1
                    If .Rows(i).Item("Vertrag_Id") = Vertrag_ID Then
                        Dim sFields As String = "ID_VERTRAG"
                        Dim sValues As String = IdVertragKopf
                        For iC As Integer = 0 To .Columns.Count - 1
                            If IsDBNull(.Rows(i).Item(iC)) = False Then
                                Select Case .Columns.Item(iC).ColumnName
                                    Case "ORDNUNG", "MENGE"
                                        sFields = sFields & "," & .Columns.Item(iC).ColumnName
                                        sValues = sValues & "," & SqlNum(.Rows(i).Item(iC))
                                    Case "GUID"
                                        sFields = sFields & "," & .Columns.Item(iC).ColumnName
                                        sValues = sValues & ",'" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "'"
                                    Case "BEZEICHNUNG"
                                        sFields = sFields & "," & .Columns.Item(iC).ColumnName
                                        sValues = sValues & ",'" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "'"
                                    Case "T_ME_KURZ"
                                        sFields = sFields & ",ID_T_ME"
                                        sValues = sValues & "," & CheckTabele(CStr(.Rows(i).Item(iC).ToString), dtME, "")
                                    ' Translated exactly as SELEKTION_NG in VERTRAG_PREIS,
                                    ' including the IsQuickSelection call.
                                    Case "SELEKTION_NG"
                                        sFields = sFields & "," & .Columns.Item(iC).ColumnName
                                        arrLBData = Split(.Rows(i).Item("SELEKTION_NG").ToString, ";")
                                        c_vertrag.IsQuickSelection(arrLBData)
                                        For j As Integer = 0 To UBound(arrLBData)
                                            If Trim(arrLBData(j)) <> "" Then
                                                Dim arrLBData_A() As String = Split(arrLBData(j), "|")
                                                If UBound(arrLBData_A) = 2 Then
                                                    Select Case arrLBData_A(0)
                                                        Case "57" : CheckTabele(arrLBData_A(2), dtHA, "")
                                                        Case "59" : CheckTabele(arrLBData_A(2), dtHS, "")
                                                        Case "60" : CheckTabele(arrLBData_A(2), dtGKL, "")
                                                        Case "62" : CheckTabele(arrLBData_A(2), dtSTKL, "")
                                                        Case "68" : CheckTabele(arrLBData_A(2), dtME, "")
                                                    End Select
                                                End If
                                                If UBound(arrLBData_A) >= 2 Then arrLBData(j) = arrLBData_A(0) & "|" & arrLBData_A(1) & "|" & arrLBData_A(2)
                                            End If
                                        Next
                                        sValues = sValues & ",'" & Join(arrLBData, ";").Replace("'", "''") & "'"
                                End Select
                            End If
                        Next

                        ' Queued with the other child inserts.
                        aSQLG.Add("INSERT INTO VERTRAG_MENGEN (" & sFields & ") VALUES (" & sValues & ")")
                    End If
                Next
            End With
        End If

        If _dsVertrag.Tables.Contains("VERTRAG_ZERT") Then
            With _dsVertrag.Tables("VERTRAG_ZERT")
                For i As Integer = 0 To .Rows.Count - 1
                    ' Rows are skipped unless the table has ADR_KURZ, ZERT_ART_KURZ and NUMMER
                    ' columns, since the certificate is found by all three together.
                    If .Rows(i).Item("Vertrag_Id") = Vertrag_ID AndAlso .Columns.Contains("ADR_KURZ") AndAlso .Columns.Contains("ZERT_ART_KURZ") AndAlso .Columns.Contains("NUMMER") Then

                        ' INSERT … SELECT adds nothing when no certificate matches, so an unknown
                        ' certificate is passed over without error; TOP 1 keeps it to one row if
                        ' several match, and PROZENT is NULL when the column is absent or empty.
                        sSQLG = "INSERT INTO VERTRAG_ZERT (ID_VERTRAG_KOPF,ID_ADR_ZERT,PROZENT) " &
                            "SELECT TOP 1 " & IdVertragKopf & ",ADR_ZERT.ID," &
                            If(.Columns.Contains("PROZENT") AndAlso .Rows(i).Item("PROZENT").ToString <> "", SqlNum(.Rows(i).Item("PROZENT")), "NULL") & " " &
                            "FROM ADR_ZERT LEFT JOIN ADR ON ADR.ID = ADR_ZERT.ID_ADR LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART WHERE " &
                            "ADR.KURZBEZEICHNUNG = '" & .Rows(i).Item("ADR_KURZ").ToString.Replace("'", "''") & "' AND " &
                            "T_ZERT_ART.KURZ = '" & .Rows(i).Item("ZERT_ART_KURZ").ToString.Replace("'", "''") & "' AND " &
                            "ADR_ZERT.NUMMER = '" & .Rows(i).Item("NUMMER").ToString.Replace("'", "''") & "'"
                        aSQLG.Add(sSQLG)

                    End If
                Next
            End With
        End If

        If _dsVertrag.Tables.Contains("VERTRAG_ABSCHLAG") Then
            With _dsVertrag.Tables("VERTRAG_ABSCHLAG")
                For i As Integer = 0 To .Rows.Count - 1
                    ' Rows without a MENGE_AUS column cannot be given a type and are skipped.
                    If .Rows(i).Item("Vertrag_Id") = Vertrag_ID AndAlso .Columns.Contains("MENGE_AUS") Then

                        ' Zero means no dtAbschTyp row has this MENGE_AUS text, and the surcharge
                        ' row is then left out.
                        Dim ID_T_ABSCHLAG_TYP As Integer = 0
                        For ii As Integer = 0 To dtAbschTyp.Rows.Count - 1
                            If dtAbschTyp.Rows(ii).Item(0).ToString = .Rows(i).Item("MENGE_AUS").ToString Then
                                ID_T_ABSCHLAG_TYP = CInt(dtAbschTyp.Rows(ii).Item(1))
                            End If
                        Next

                        If ID_T_ABSCHLAG_TYP <> 0 Then

                            ' Both keys lead the column list, ahead of the optional columns.
                            Dim sFields As String = "ID_VERTRAG_KOPF,ID_T_ABSCHLAG_TYP"
                            Dim sValues As String = IdVertragKopf & "," & ID_T_ABSCHLAG_TYP
                            For iC As Integer = 0 To .Columns.Count - 1
                                If IsDBNull(.Rows(i).Item(iC)) = False Then
                                    Select Case .Columns.Item(iC).ColumnName
                                        ' LINE is stored as a number while WERT_LINE below is
                                        ' stored as text.
                                        Case "WERT", "BASISWERT_VON", "BASISWERT_BIS", "LINE"
                                            sFields = sFields & "," & .Columns.Item(iC).ColumnName
                                            sValues = sValues & "," & SqlNum(.Rows(i).Item(iC))
                                        Case "BEZEICHNUNG", "WERT_LINE"
                                            sFields = sFields & "," & .Columns.Item(iC).ColumnName
                                            sValues = sValues & ",'" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "'"
                                        ' Any non-null value writes 1 regardless of the cell's
                                        ' content, so '0' in the file also stores 1.
                                        Case "MWST_WIE_HOLZ", "SKONTO", "WHEN_0_UNTERDRUCK", "ERLOESRELEVANT"
                                            sFields = sFields & "," & .Columns.Item(iC).ColumnName
                                            sValues = sValues & ",1"
                                        Case "T_MWST_KURZ"
                                            sFields = sFields & ",ID_T_MWST"
                                            sValues = sValues & ",(SELECT TOP 1 ID FROM T_MWST WHERE KURZ = '" & .Rows(i).Item(iC).ToString.Replace("'", "''") & "')"
                                        ' Translated like SELEKTION_NG but without the
                                        ' IsQuickSelection call.
                                        Case "SUBSET_DEF"
                                            sFields = sFields & "," & .Columns.Item(iC).ColumnName
                                            arrLBData = Split(.Rows(i).Item("SUBSET_DEF").ToString, ";")
                                            For j As Integer = 0 To UBound(arrLBData)
                                                If Trim(arrLBData(j)) <> "" Then
                                                    Dim arrLBData_A() As String = Split(arrLBData(j), "|")
                                                    If UBound(arrLBData_A) = 2 Then
                                                        Select Case arrLBData_A(0)
                                                            Case "57" : CheckTabele(arrLBData_A(2), dtHA, "")
                                                            Case "59" : CheckTabele(arrLBData_A(2), dtHS, "")
                                                            Case "60" : CheckTabele(arrLBData_A(2), dtGKL, "")
                                                            Case "62" : CheckTabele(arrLBData_A(2), dtSTKL, "")
                                                            Case "68" : CheckTabele(arrLBData_A(2), dtME, "")
                                                        End Select
                                                    End If
                                                    If UBound(arrLBData_A) >= 2 Then arrLBData(j) = arrLBData_A(0) & "|" & arrLBData_A(1) & "|" & arrLBData_A(2)
                                                End If
                                            Next
                                            sValues = sValues & ",'" & Join(arrLBData, ";").Replace("'", "''") & "'"
                                    End Select
                                End If
                            Next

                            ' Queued with the other child inserts.
                            aSQLG.Add("INSERT INTO VERTRAG_ABSCHLAG (" & sFields & ") VALUES (" & sValues & ")")
                        End If
                    End If
                Next
            End With
        End If

        ' The guard means RunSQL never gets an empty list.
        If aSQLG.Count <> 0 Then RunSQL(aSQLG)

        ' Runs only after all data has been written, passing AddOnId and the header ids gathered
        ' above.
        C_ImportType.RunCustomImportAddOn(AddOnId, Ids_List)

        bReturn = True

        Return bReturn

    End Function

    ''' <summary>
    ''' Sends the statements in batches of up to 100, joined by newlines into one command. Example:
    ''' 250 statements go out as 100, 100 and 50, and before the last batch the buffer is shrunk so
    ''' leftovers from the previous batch are not sent again.
    ''' </summary>
    Private Shared Sub RunSQL(al As ArrayList)
        Dim s(99) As String
        Dim z As Integer = 0
        For i As Integer = 0 To al.Count - 1
            s(z) = al(i)
            ' On the last statement the buffer is cut to the filled slots, which also makes the
            ' following check true and flushes the partial batch.
            If i = al.Count - 1 Then ReDim Preserve s(z)
            If z = UBound(s) Then
                DorlaVex.C_Data.ExecuteSQL(Join(s, vbNewLine))
                ' Slots are overwritten from the start, and a batch is sent only after all 100
                ' slots are written again.
                z = 0
            Else
                z += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True only when every lookup table is fully mapped and every code in the file is
    ''' found. If a table already holds an alias with no KURZ, it returns False at once. Otherwise
    ''' each unmatched code is stored as a new alias for ID_MODELS and False is returned.
    ''' </summary>
    Public Function CheckTbl(ByVal ID_MODELS As Integer) As Boolean

        Dim bReturn As Boolean = True


        FillTbl(ID_MODELS)

        ' CheckTabele2 fails when any row's KURZ column is empty, which for alias rows means the
        ' alias is not yet linked to a master entry.
        If CheckTabele2(dtHA) = False OrElse CheckTabele2(dtHS) = False OrElse _
                    CheckTabele2(dtGKL) = False OrElse CheckTabele2(dtSTKL) = False OrElse _
                    CheckTabele2(dtME) = False Then
            bReturn = False
        Else
            Dim arrLBData_A() As String
            ' Each one collects, comma-separated and without duplicates, the codes that
            ' CheckTabele could not find in its table.
            Dim uHA As String = ""
            Dim uHS As String = ""
            Dim uGKL As String = ""
            Dim uSTKL As String = ""
            Dim uME As String = ""

            ' Only the header's unit is checked; Run resolves the other header codes with SQL
            ' subqueries instead.
            With _dsVertrag.Tables("VERTRAG_KOPF")
                For i As Integer = 0 To .Rows.Count - 1
                    If .Columns.Contains("T_MEKURZ") AndAlso .Rows(i).Item("T_MEKURZ").ToString <> "" Then
                        ' The value passed is a temporary, so only uME carries results out.
                        CheckTabele(.Rows(i).Item("T_MEKURZ").ToString, dtME, uME)
                    End If
                Next
            End With

            If _dsVertrag.Tables.Contains("VERTRAG_PREIS") Then
                With _dsVertrag.Tables("VERTRAG_PREIS")
                    For i As Integer = 0 To .Rows.Count - 1
                        If .Columns.Contains("T_ME_KURZ") AndAlso .Rows(i).Item("T_ME_KURZ").ToString <> "" Then
                            CheckTabele(.Rows(i).Item("T_ME_KURZ").ToString, dtME, uME)
                        End If
                        ' Same entry format as in Run: only entries with exactly three '|' fields
                        ' are checked, and their third field may hold several comma-separated
                        ' codes.
                        If .Columns.Contains("SELEKTION_NG") AndAlso .Rows(i).Item("SELEKTION_NG").ToString <> "" Then
                            arrLBData_A = Split(.Rows(i).Item("SELEKTION_NG").ToString, ";")
                            For j As Integer = 0 To UBound(arrLBData_A)
                                If Trim(arrLBData_A(j)) <> "" Then
                                    Dim arrLBData_B() As String = Split(arrLBData_A(j), "|")
                                    If UBound(arrLBData_B) = 2 Then
                                        If arrLBData_B(0) = "57" Then
                                            CheckTabele(arrLBData_B(2), dtHA, uHA)
                                        ElseIf arrLBData_B(0) = "59" Then
                                            CheckTabele(arrLBData_B(2), dtHS, uHS)
                                        ElseIf arrLBData_B(0) = "60" Then
                                            CheckTabele(arrLBData_B(2), dtGKL, uGKL)
                                        ElseIf arrLBData_B(0) = "62" Then
                                            CheckTabele(arrLBData_B(2), dtSTKL, uSTKL)
                                        ElseIf arrLBData_B(0) = "68" Then
                                            CheckTabele(arrLBData_B(2), dtME, uME)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next
                End With
            End If

            If _dsVertrag.Tables.Contains("VERTRAG_MENGEN") Then
                With _dsVertrag.Tables("VERTRAG_MENGEN")
                    For i As Integer = 0 To .Rows.Count - 1
                        If .Columns.Contains("T_ME_KURZ") AndAlso .Rows(i).Item("T_ME_KURZ").ToString <> "" Then
                            CheckTabele(.Rows(i).Item("T_ME_KURZ").ToString, dtME, uME)
                        End If
                        ' Checked the same way as SELEKTION_NG in VERTRAG_PREIS.
                        If .Columns.Contains("SELEKTION_NG") AndAlso .Rows(i).Item("SELEKTION_NG").ToString <> "" Then
                            arrLBData_A = Split(.Rows(i).Item("SELEKTION_NG").ToString, ";")
                            For j As Integer = 0 To UBound(arrLBData_A)
                                If Trim(arrLBData_A(j)) <> "" Then
                                    Dim arrLBData_B() As String = Split(arrLBData_A(j), "|")
                                    If UBound(arrLBData_B) = 2 Then
                                        If arrLBData_B(0) = "57" Then
                                            CheckTabele(arrLBData_B(2), dtHA, uHA)
                                        ElseIf arrLBData_B(0) = "59" Then
                                            CheckTabele(arrLBData_B(2), dtHS, uHS)
                                        ElseIf arrLBData_B(0) = "60" Then
                                            CheckTabele(arrLBData_B(2), dtGKL, uGKL)
                                        ElseIf arrLBData_B(0) = "62" Then
                                            CheckTabele(arrLBData_B(2), dtSTKL, uSTKL)
                                        ElseIf arrLBData_B(0) = "68" Then
                                            CheckTabele(arrLBData_B(2), dtME, uME)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next
                End With
            End If

            If _dsVertrag.Tables.Contains("VERTRAG_ABSCHLAG") Then
                With _dsVertrag.Tables("VERTRAG_ABSCHLAG")
                    For i As Integer = 0 To .Rows.Count - 1
                        ' SUBSET_DEF entries use the same format and codes as SELEKTION_NG.
                        If .Columns.Contains("SUBSET_DEF") AndAlso .Rows(i).Item("SUBSET_DEF").ToString <> "" Then
                            arrLBData_A = Split(.Rows(i).Item("SUBSET_DEF").ToString, ";")
                            For j As Integer = 0 To UBound(arrLBData_A)
                                If Trim(arrLBData_A(j)) <> "" Then
                                    Dim arrLBData_B As String() = Split(arrLBData_A(j), "|")
                                    If UBound(arrLBData_B) = 2 Then
                                        If arrLBData_B(0) = "57" Then
                                            CheckTabele(arrLBData_B(2), dtHA, uHA)
                                        ElseIf arrLBData_B(0) = "59" Then
                                            CheckTabele(arrLBData_B(2), dtHS, uHS)
                                        ElseIf arrLBData_B(0) = "60" Then
                                            CheckTabele(arrLBData_B(2), dtGKL, uGKL)
                                        ElseIf arrLBData_B(0) = "62" Then
                                            CheckTabele(arrLBData_B(2), dtSTKL, uSTKL)
                                        ElseIf arrLBData_B(0) = "68" Then
                                            CheckTabele(arrLBData_B(2), dtME, uME)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next
                End With
            End If

            ' Each unmatched code is inserted as an alias row holding only ID_MODELS and the code.
            ' While that row's ID_T_HOLZART links to no T_HOLZART row, FillTbl returns it with an
            ' empty KURZ and CheckTabele2 fails.
            If uHA <> "" Then
                bReturn = False
                Dim arrUUHA As String() = Split(uHA, ",")
                For x As Integer = 0 To UBound(arrUUHA)
                    DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_HOZART (ID_MODELS,HA) VALUES (" & ID_MODELS & ",'" & arrUUHA(x).Replace("'", "''") & "')")
                Next
            End If

            ' Same handling for the dtHS codes.
            If uHS <> "" Then
                bReturn = False
                Dim arrUUHS As String() = Split(uHS, ",")
                For x As Integer = 0 To UBound(arrUUHS)
                    DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_HOZSORTE (ID_MODELS,HS) VALUES (" & ID_MODELS & ",'" & arrUUHS(x).Replace("'", "''") & "')")
                Next
            End If

            ' Same handling for the dtGKL codes.
            If uGKL <> "" Then
                bReturn = False
                Dim arrUUGKL As String() = Split(uGKL, ",")
                For x As Integer = 0 To UBound(arrUUGKL)
                    DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_GKL (ID_MODELS,GKL) VALUES (" & ID_MODELS & ",'" & arrUUGKL(x).Replace("'", "''") & "')")
                Next
            End If

            ' Same handling for the dtSTKL codes.
            If uSTKL <> "" Then
                bReturn = False
                Dim arrUUSTKL As String() = Split(uSTKL, ",")
                For x As Integer = 0 To UBound(arrUUSTKL)
                    DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_STKL (ID_MODELS,STKL) VALUES (" & ID_MODELS & ",'" & arrUUSTKL(x).Replace("'", "''") & "')")
                Next
            End If

            ' Same handling for units.
            If uME <> "" Then
                bReturn = False
                Dim arrUUME As String() = Split(uME, ",")
                For x As Integer = 0 To UBound(arrUUME)
                    DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS_IMP_T_ME (ID_MODELS,ME) VALUES (" & ID_MODELS & ",'" & arrUUME(x).Replace("'", "''") & "')")
                Next
            End If
        End If

        Return bReturn

    End Function

    ''' <summary>
    ''' Each table joins the permitted master rows, mapped to themselves, with this model's alias
    ''' rows mapped to the KURZ they link to; an alias linked to nothing has NULL in column 1. UNION
    ''' ALL keeps duplicates, and CheckTabele uses the first row that matches.
    ''' </summary>
    Private Sub FillTbl(ByVal ID_MODELS As Integer)
        dtHA = DorlaVex.C_Data.Table("Select KURZ,KURZ FROM T_HOLZART WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL " &
                                                    "Select MODELS_IMP_T_HOZART.HA,T_HOLZART.KURZ FROM MODELS_IMP_T_HOZART " &
                                                    "LEFT JOIN T_HOLZART ON T_HOLZART.ID = MODELS_IMP_T_HOZART.ID_T_HOLZART " &
                                                    "WHERE MODELS_IMP_T_HOZART.ID_MODELS = " & ID_MODELS)
        dtHS = DorlaVex.C_Data.Table("Select KURZ,KURZ FROM T_HOLZSORTE WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL " &
                                                    "Select MODELS_IMP_T_HOZSORTE.HS,T_HOLZSORTE.KURZ FROM MODELS_IMP_T_HOZSORTE " &
                                                    "LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = MODELS_IMP_T_HOZSORTE.ID_T_HOLZSORTE " &
                                                    "WHERE MODELS_IMP_T_HOZSORTE.ID_MODELS = " & ID_MODELS)

        dtGKL = DorlaVex.C_Data.Table("Select KURZ,KURZ FROM T_GKL WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL " &
                                                    "Select MODELS_IMP_T_GKL.GKL,T_GKL.KURZ FROM MODELS_IMP_T_GKL " &
                                                    "LEFT JOIN T_GKL ON T_GKL.ID = MODELS_IMP_T_GKL.ID_T_GKL " &
                                                    "WHERE MODELS_IMP_T_GKL.ID_MODELS = " & ID_MODELS)

        dtSTKL = DorlaVex.C_Data.Table("Select KURZ,KURZ FROM T_STKL WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL " &
                                                    "Select MODELS_IMP_T_STKL.STKL,T_STKL.KURZ FROM MODELS_IMP_T_STKL " &
                                                    "LEFT JOIN T_STKL ON T_STKL.ID = MODELS_IMP_T_STKL.ID_T_STKL " &
                                                    "WHERE MODELS_IMP_T_STKL.ID_MODELS = " & ID_MODELS)
        ' dtME carries a third column with the unit ID, which is what lets CheckTabele return an
        ' ID; for alias rows it is the stored ID_T_ME.
        dtME = DorlaVex.C_Data.Table("Select KURZ,KURZ,ID FROM T_ME WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL " &
                                                   "Select MODELS_IMP_T_ME.ME,T_ME.KURZ,MODELS_IMP_T_ME.ID_T_ME FROM MODELS_IMP_T_ME " &
                                                   "LEFT JOIN T_ME ON T_ME.ID = MODELS_IMP_T_ME.ID_T_ME " &
                                                   "WHERE MODELS_IMP_T_ME.ID_MODELS = " & ID_MODELS)

        ' Keeps the smallest permitted ID for each MENGE_AUS value, so each value appears once.
        dtAbschTyp = DorlaVex.C_Data.Table("SELECT MENGE_AUS,MIN(ID) ID FROM T_ABSCHLAG_TYP WHERE UNZULASSIG = 0 GROUP BY MENGE_AUS")
    End Sub

    ''' <summary>
    ''' Translates strValue, a comma-separated list of codes, in place: each trimmed non-empty code
    ''' is matched against column 0 ignoring case, and the matching column-1 values are joined with
    ''' ', '. Codes not found go to errValue unless already listed. Returns the column-2 ID of the
    ''' last matched code if the table has a third column, else the text NULL. Example: 'ab, zz'
    ''' with only a row ('ab','AB',4) sets strValue to 'AB', adds zz to errValue and returns '4'.
    ''' </summary>
    Private Function CheckTabele(ByRef strValue As String, ByVal dtvalue As DataTable, ByRef errValue As String) As String

        Dim arrLBData_A As String() = Split(strValue, ",")
        ' Cleared before the loop, so unmatched codes are left out of the result.
        strValue = ""
        Dim ID_T_ME = "NULL"
        For j As Integer = 0 To UBound(arrLBData_A)
            arrLBData_A(j) = Trim(arrLBData_A(j))
            If arrLBData_A(j) <> "" Then

                ' Codes already in errValue are neither searched nor added to strValue; the
                ' surrounding commas keep 'a' from matching inside 'ab'.
                If errValue = "" OrElse InStr("," & errValue & ",", "," & arrLBData_A(j) & ",") = 0 Then
                    Dim bFound As Boolean = False
                    For dt As Integer = 0 To dtvalue.Rows.Count - 1
                        ' EmptyStr only changes empty text, which cannot reach this point, so the
                        ' code is compared as it is; the first matching row wins.
                        If dtvalue.Rows(dt).Item(0).ToString.Equals(EmptyStr(arrLBData_A(j)), StringComparison.CurrentCultureIgnoreCase) Then
                            strValue = strValue & IIf(strValue = "", "", ", ") & dtvalue.Rows(dt).Item(1).ToString
                            ' Of the tables FillTbl builds, only dtME has a third column.
                            If dtvalue.Columns.Count >= 3 Then ID_T_ME = CStr(dtvalue.Rows(dt).Item(2).ToString)

                            bFound = True
                            Exit For
                        End If
                    Next
                    If bFound = False Then
                        errValue = errValue & IIf(errValue = "", "", ",") & arrLBData_A(j)
                    End If
                End If
            End If
        Next

        Return ID_T_ME

    End Function

    ''' <summary>
    ''' Returns False if any row's column 1 is empty or null; for the tables from FillTbl, that is
    ''' an alias with no linked master entry or a master row with an empty KURZ.
    ''' </summary>
    Private Function CheckTabele2(dtvalue As DataTable) As Boolean
        Dim bReturn As Boolean = True
        For dt As Integer = 0 To dtvalue.Rows.Count - 1
            If dtvalue.Rows(dt).Item(1).ToString = "" Then
                bReturn = False
            End If
        Next
        Return bReturn
    End Function

    ''' <summary>
    ''' Gives callers read access to the tables loaded from the file.
    ''' </summary>
    Public ReadOnly Property dsVertrag() As System.Data.DataSet
        Get
            Return _dsVertrag
        End Get
    End Property

    ''' <summary>
    ''' Loads the whole XML file into _dsVertrag with its table layout inferred, so cell values
    ''' reach Run as text. The stream is closed in Finally even if ReadXml throws, and the exception
    ''' still reaches the caller.
    ''' </summary>
    Public Sub New(ByVal pFileName As String)

        FileName = Path.GetFileName(pFileName)

        _dsVertrag = New System.Data.DataSet
        Dim myFileStream As New System.IO.FileStream(pFileName, IO.FileMode.Open, IO.FileAccess.Read)
        Try
            _dsVertrag.ReadXml(myFileStream)
        Finally
            myFileStream.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Makes both ',' and '.' into the current decimal separator, taken as the second character of
    ''' c_format.to_string(0, "0.0"), then converts with CDec, and any failure gives 0. Example:
    ''' with ',' as the separator, '1.5' becomes '1,5' and returns 1.5.
    ''' </summary>
    Private Shared Function Num(ByVal Value As String) As Decimal
        Dim DC As String = Mid(c_format.to_string(0, "0.0"), 2, 1)
        Select Case DC
            Case "."
                Value = Value.Replace(",", ".")
            Case ","
                Value = Value.Replace(".", ",")
        End Select
        Try
            Return CDec(Value)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Splits day.month.year text on '.' and passes the parts to DateSerial as year, month, day.
    ''' Missing parts or non-numeric text return Nothing; out-of-range values roll over as
    ''' DateSerial does, so month 13 becomes January of the next year.
    ''' </summary>
    Private Shared Function Dat1(ByVal Value As String) As Date?

        Dim ADate() As String = Split(Value, ".")
        Try
            Return DateSerial(CInt(ADate(2)), CInt(ADate(1)), CInt(ADate(0)))
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Maps empty text to two double-quote characters, and Nothing too, since VB compares it equal
    ''' to ""; other values come back unchanged.
    ''' </summary>
    Private Shared Function EmptyStr(ByVal Value As Object) As String
        If Value = "" Then
            Return Chr(34) & Chr(34)
        Else
            Return Value
        End If
    End Function

    ''' <summary>
    ''' Builds a culture-independent number for SQL. Strings are trimmed and parsed with the
    ''' invariant culture, which accepts a sign, a '.' decimal point and an exponent but no
    ''' thousands separator; other values are converted directly. Example: ' 2.50 ' gives '2.50',
    ''' and '2,5' throws a FormatException.
    ''' </summary>
    Private Shared Function SqlNum(ByVal Value As Object) As String
        Dim d As Decimal
        If TypeOf Value Is String Then
            d = Decimal.Parse(CStr(Value).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture)
        Else
            d = Convert.ToDecimal(Value, CultureInfo.InvariantCulture)
        End If
        Return d.ToString(CultureInfo.InvariantCulture)
    End Function

End Class
