' These helpers feed DevExpress reports. AddDatatableToReport turns an in-memory DataTable into a
' literal SQL SELECT through GenerateSQLfromDatatable and ConvertToSQL. It then stores that SELECT
' as a named custom query on a SqlDataSource, with an optional master-detail relation.
' FillZustexfRTF loads RTF bytes and replaces text-block tokens from T_TEXTBAUSTEIN. It uses
' either fixed text or the result of a database function called with the record ID. SpecialStrUpd
' replaces session and record tokens in a string.
Imports System.IO
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native

Namespace ReportComm
Friend Class C_ReportHelper
	Private Sub New()
	End Sub


    Public Shared Sub AddDatatableToReport(ByVal PsdsReport As SqlDataSource, ByVal pDt As DataTable, ByVal Name As String)
        ' Empty master values mean that no relation is added.
        AddDatatableToReport(PsdsReport, pDt, Name, "", "", "")
    End Sub

    Public Shared Sub AddDatatableToReport(ByVal PsdsReport As SqlDataSource, ByVal pDtdt As DataTable, ByVal pName As String, ByVal pMasterQuery As String, ByVal pMasterKeyName As String, ByVal pDetailKeyName As String)
        Dim sql As String = GenerateSQLfromDatatable(pDtdt)

        Dim lstq = PsdsReport.Queries.ToList()

        ' Queries are matched by name. An existing query only has its SQL replaced, and no
        ' relation is added for it.
        Dim _Querry = (From q In lstq
                       Where q.Name = pName).FirstOrDefault()

        If _Querry IsNot Nothing Then
            CType(_Querry, CustomSqlQuery).Sql = sql
        Else
            Dim _NewQuery As CustomSqlQuery = New CustomSqlQuery() With {
            .Name = pName,
            .Sql = sql}

            PsdsReport.Queries.Add(_NewQuery)

            ' The expression reads as (pMasterQuery = "") = False, so a relation is added only
            ' when both the master query and the master key are non-empty.
            If pMasterQuery = "" = False AndAlso pMasterKeyName = "" = False Then
                PsdsReport.Relations.Add(pMasterQuery, pName, pMasterKeyName, pDetailKeyName)
            End If
        End If

    End Sub


    Public Shared Function GenerateSQLfromDatatable(ByVal pDt As DataTable) As String
        If pDt.Rows.Count = 0 Then
            Dim listOfNullColumns As List(Of String) = New List(Of String)
            For i = 0 To pDt.Columns.Count - 1
                listOfNullColumns.Add("NULL [" & pDt.Columns(i).ColumnName & "]")
            Next
            ' A table with no rows still yields its column names, so report fields can bind. For
            ' columns A and B the result is " SELECT M.* FROM (SELECT NULL [A] ,NULL [B] WHERE 1 =
            ' 0) M ", which returns zero rows.
            Return " SELECT M.* FROM (SELECT " + String.Join(" ,", listOfNullColumns.ToArray()) + " WHERE 1 = 0) M "
        End If

        Dim listOfSelects As List(Of String) = New List(Of String)

        For rowNo = 0 To pDt.Rows.Count - 1
            Dim listOfColumnNames As List(Of String) = New List(Of String)
            For columnNo = 0 To pDt.Columns.Count - 1
                ' Only the first row carries [column] aliases, because UNION ALL takes its column
                ' names from the first branch. Two rows with Id 1 and 2 give "SELECT 1 [Id] union
                ' all SELECT 2".
                If rowNo = 0 Then
                    ' The .NET type name is passed here, for example Int32, String, Boolean or
                    ' DateTime. ConvertToSQL matches on it in lower case.
                    listOfColumnNames.Add(ConvertToSQL(pDt.Rows(rowNo), pDt.Columns(columnNo).ColumnName, pDt.Columns(columnNo).DataType.Name) & " [" & pDt.Columns(columnNo).ColumnName & "]")
                Else
                    listOfColumnNames.Add(ConvertToSQL(pDt.Rows(rowNo), pDt.Columns(columnNo).ColumnName, pDt.Columns(columnNo).DataType.Name))
                End If

            Next

            listOfSelects.Add("SELECT " + String.Join(" ,", listOfColumnNames.ToArray()))

        Next

        Return " SELECT M.* FROM (" + String.Join(" union all ", listOfSelects.ToArray()) + ") M "

    End Function


    Public Shared Function FillZustexfRTF(ByVal ID As Integer, ByVal obj As Object) As String
        FillZustexfRTF = ""
        ' obj is expected to be RTF bytes or DBNull. The text is set from obj.ToString() first and
        ' is replaced by the loaded RTF when obj is not DBNull.
        Using richServer As New RichEditDocumentServer() With {
            .Text = obj.ToString()
        }
            If Convert.IsDBNull(obj) = False Then
                Using stream As New MemoryStream(CType(obj, Byte()))
                    richServer.Document.LoadDocument(stream, DocumentFormat.Rtf)
                End Using
            End If

            ' When the text is empty, the function returns the "" it was initialised with.
            If richServer.Text <> "" Then
                Dim Tab As DataTable, strScript As String, strTextbaustein As String
                Dim strFunctionargument As String, i As Integer


                'Funktionsaufrufe  Textbausteine
                Tab = DALReport.C_Data.Table("SELECT KURZ, LANG, PACKAGE_AUFRUF" &
                " FROM T_TEXTBAUSTEIN")
                For i = 0 To Tab.Rows.Count - 1
                    ' Only tokens (KURZ) that occur in the document are processed. A token with no
                    ' PACKAGE_AUFRUF is replaced by its LANG text.
                    If richServer.Document.FindAll(Tab.Rows(i)("KURZ").ToString(), SearchOptions.None).Length > 0 Then
                        strTextbaustein = Tab.Rows(i)("PACKAGE_AUFRUF").ToString.Trim
                        If strTextbaustein <> "" Then
                            'Funktionsname extrahieren
                            strScript = ""
                            ' A call of the form "name(args)" is split into the name before the
                            ' first "(" and the argument text inside the final ")". Any other form
                            ' leaves strScript empty.
                            If c_format.InStr(strTextbaustein, "(") <> 0 And c_format.Right(strTextbaustein, 1) = ")" Then
                                strScript = c_format.Mid(strTextbaustein, 1, c_format.InStr(strTextbaustein, "(") - 1)
                                strTextbaustein = c_format.Mid(strTextbaustein, c_format.InStr(strTextbaustein, "(") + 1)
                                strTextbaustein = c_format.Mid(strTextbaustein, 1, strTextbaustein.Length - 1)
                            End If
                            ' The function is executed only if the name resolves to an object in
                            ' sysobjects that is not a procedure. Otherwise the token gets the
                            ' "[Ergebnis ist nicht definiert$]" text.
                            If CInt(DALReport.C_Data.Table(" Select  COUNT(name) " &
                                " FROM dbo.sysobjects " &
                                " WHERE   id = OBJECT_ID(N'" & strScript.Replace("'", "''") & "') " &
                                " AND OBJECTPROPERTY(id, N'IsProcedure') = 0 ").Rows(0)(0)) > 0 Then
                                'execute function
                                Dim arrFunctionargument() As String = strTextbaustein.Split({","}, StringSplitOptions.None)
                                strFunctionargument = ""
                                For a = 0 To arrFunctionargument.Length - 1
                                    strTextbaustein = arrFunctionargument(a).ToString.Trim
                                    ' An argument in single quotes is kept as a string literal,
                                    ' with its inner quotes doubled.
                                    If c_format.Left(strTextbaustein, 1) = "'" And c_format.Right(strTextbaustein, 1) = "'" Then 'String
                                        strTextbaustein = c_format.Mid(strTextbaustein, 2, strTextbaustein.Length - 2)
                                        strFunctionargument = strFunctionargument & If(strFunctionargument = "", "", ",") & "'" & strTextbaustein.Replace("'", "''") & "'"
                                    Else
                                        ' Any argument without quotes is replaced by the record
                                        ' ID, whatever its text. For example, "dbo.f('A', x)" with
                                        ' ID 5 runs " SELECT dbo.f('A',5)".
                                        strFunctionargument = strFunctionargument & If(strFunctionargument = "", "", ",") & ID
                                    End If
                                Next a
                                ' A failing call only marks this token with "Fehler!!!". The rest
                                ' of the document is still processed.
                                Try
                                    strTextbaustein = DALReport.C_Data.Table(" SELECT " & strScript & "(" & strFunctionargument & ")").Rows(0)(0).ToString
                                Catch ex As Exception
                                    strTextbaustein = "Fehler!!!"
                                End Try
                            Else
                                strTextbaustein = "[Ergebnis ist nicht definiert$]"
                            End If
                        Else
                            strTextbaustein = Tab.Rows(i)("LANG").ToString
                        End If
                        ' Every occurrence of the token is replaced, not just the first.
                        richServer.Document.ReplaceAll(Tab.Rows(i)("KURZ").ToString(), strTextbaustein, SearchOptions.None)
                    End If
                Next i
                Tab = Nothing
                Return richServer.Document.GetRtfText(richServer.Document.Range)
            End If
        End Using
    End Function

    Public Shared Function SpecialStrUpd(ByVal pIdAddOn As Integer, ByVal pValue As String, ByVal pId As String) As String
        ' This overload uses readonly, new and delete flags of False and an empty table name.
        Return SpecialStrUpd(pIdAddOn, pValue, False, pId, False, False, "")
    End Function
    Public Shared Function SpecialStrUpd(ByVal pIdAddOn As Integer, ByVal pValue As String,
                                         ByVal pReadOnly As Boolean, ByVal pIRecord As String, ByVal bolNew As Boolean, ByVal bolDelete As Boolean, ByVal strNode As String) As String
        If pValue = "" Then
            Return ""
        Else
            ' String.Replace is case-sensitive, which is why both "@IDs" and "@IDS" are handled.
            ' "&idaddon" is replaced before "&id" so that the shorter token does not consume its
            ' prefix.
            pValue = pValue.Replace("&al", C_RepSharedData.ID_ACL.ToString)
            pValue = pValue.Replace("@ID_ACL", C_RepSharedData.ID_ACL.ToString)
            pValue = pValue.Replace("&user", C_RepSharedData.ID_USER.ToString)
            pValue = pValue.Replace("@ID_USERS", C_RepSharedData.ID_USER.ToString)
            pValue = pValue.Replace("&idaddon", pIdAddOn.ToString)
            pValue = pValue.Replace("@ID_ADDON", pIdAddOn.ToString)
            pValue = pValue.Replace("&id", pIRecord)
            pValue = pValue.Replace("@IDs", pIRecord)
            pValue = pValue.Replace("@IDS", pIRecord)
            ' The connection string and the application path are inserted wrapped in double
            ' quotes.
            pValue = pValue.Replace("&conn", Chr(34) & C_RepSharedData.GetReportConnectionString & Chr(34))
            pValue = pValue.Replace("&apppath", Chr(34) & System.AppDomain.CurrentDomain.BaseDirectory & Chr(34))
            ' The flags are inserted as "1" or "0".
            pValue = pValue.Replace("&readonly", If(pReadOnly, 1, 0))
            pValue = pValue.Replace("&is_delete", If(bolDelete, 1, 0))
            pValue = pValue.Replace("&is_new", If(bolNew, 1, 0))
            pValue = pValue.Replace("&TabName", strNode)
            Return pValue
        End If
    End Function

    Private Shared Function ConvertToSQL(ByVal dr As DataRow, ByVal strFieldName As String, ByVal strFieldType As String) As String
        ' A missing column becomes NULL. A DBNull value becomes NULL, except for boolean types,
        ' which become 0.
        If dr.Table.Columns.Contains(strFieldName) = False Then
            Return "NULL"
        End If
        If DBNull.Value.Equals(dr(strFieldName)) Then
            If strFieldType.ToLower = "bit" Or strFieldType.ToLower = "boolean" Then
                Return "0"
            Else
                Return "NULL"
            End If
        End If
        If String.IsNullOrEmpty(dr(strFieldName).ToString) Then
            Return "NULL"
        End If
        Select Case strFieldType.ToLower
            Case "int", "smallint", "numeric", "float", "decimal", "int64",
                 "int32", "int16", "double", "single"
                ' The decimal comma becomes a dot, so "3,5" becomes 3.5.
                Return dr(strFieldName).ToString.Replace(",", ".")
            Case "date"
                ' The date is formatted as dd.MM.yyyy before c_format converts it to SQL.
                Return c_format.TransDate_toSQL(c_format.to_string(dr(strFieldName), "dd.MM.yyyy"))
            Case "datetime"
                Return c_format.TransDateTime_toSQL(c_format.to_string(dr(strFieldName), "dd.MM.yyyy HH:mm:ss"))
            Case "nvarchar", "string"
                ' A blank string becomes NULL. Other text is quoted, with its single quotes
                ' doubled, so O'Hara becomes 'O''Hara'.
                If dr(strFieldName).ToString.Trim = "" Then
                    Return "NULL"
                End If
                Return "'" & dr(strFieldName).ToString.Replace("'", "''") & "'"
            Case "uniqueidentifier", "guid"
                Return "'" & dr(strFieldName).ToString.Replace("'", "''") & "'"
            Case "bit", "boolean"
                Return If(CBool(dr(strFieldName)), "1", "0")
            Case Else
                ' Types not listed here return their value as is, converted to String by the
                ' function's return type.
                Return dr(strFieldName)
        End Select
    End Function


End Class
End Namespace
