' Copies values from the XML DataSet dsXML into database columns, following the mapping rows in
' dtFeld, and then builds UPDATE statements from them. Each mapping row gets its value from a
' named XML table at a row position the caller supplies, from a fixed value, or from the HAB_KOPF
' name. SavedtFeld decides whether the value is kept, and kept values go to UpdSQL. A second pass
' reads alSQL as (table, column, value) entries, builds one SET clause per target table, adds each
' UPDATE to alRet and then clears alSQL.
Imports ObneZo.frmWorkFL
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraPrinting.Native
Imports ObneZo.My.Resources
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.Office.DigitalSignatures
Imports System.Data.OleDb
Imports DevExpress.XtraBars.Docking.Helpers

Partial Public Class C_Imp



    ''' <summary>
    ''' Each pos parameter selects a row in its XML table, and -1 means that table has no row for
    ''' this call, so its fields stay empty. The ID parameters become the WHERE keys. alRet is
    ''' shared across calls and collects the finished statements.
    ''' </summary>
    Sub SavedtFeld_Wfp(ByVal ID_HAB_KOPF As Integer, ByVal ID_HAB_LOS_KOPF As Integer, ByVal ID_POLTER As Integer, ByVal ID_HAB As Integer, ByVal PosLos As Integer, ByVal posRUNDHOLZ As Integer, ByVal posSCHICHT As Integer, ByVal posMANTELVERMESSUNG As Integer, ByVal posSUMMEN As Integer, ByVal posGEWICHT As Integer, ByRef alRet As ArrayList)

        Dim maxRows As Integer = alSQL.Count


        For i As Integer = 0 To dtFeld.Rows.Count - 1

            ' The value starts empty, so a field whose position is -1 still reaches SavedtFeld
            ' with an empty string.
            Dim strVal As String = ""
            Select Case dtFeld.Rows(i).Item("TABLE_XML")
                Case "HAB"
                    ' HAB always reads row 0, so only the first HAB record is ever used.
                    strVal = dsXML.Tables.Item(dtFeld.Rows(i).Item("TABLE_XML")).Rows(0)(dtFeld.Rows(i).Item("FIELD_XML")).ToString
                Case "LOS"
                    ' The value is a row index, so PosLos = 2 reads the third LOS row.
                    If Not PosLos = -1 Then
                        strVal = dsXML.Tables.Item(dtFeld.Rows(i).Item("TABLE_XML")).Rows(PosLos)(dtFeld.Rows(i).Item("FIELD_XML")).ToString
                    End If
                Case "RUNDHOLZ"
                    If Not posRUNDHOLZ = -1 Then
                        strVal = dsXML.Tables.Item(dtFeld.Rows(i).Item("TABLE_XML")).Rows(posRUNDHOLZ)(dtFeld.Rows(i).Item("FIELD_XML")).ToString
                    End If
                Case "SCHICHT"
                    If Not posSCHICHT = -1 Then
                        strVal = dsXML.Tables.Item(dtFeld.Rows(i).Item("TABLE_XML")).Rows(posSCHICHT)(dtFeld.Rows(i).Item("FIELD_XML")).ToString
                    End If
                Case "MANTELVERMESSUNG"
                    If Not posMANTELVERMESSUNG = -1 Then
                        strVal = dsXML.Tables.Item(dtFeld.Rows(i).Item("TABLE_XML")).Rows(posMANTELVERMESSUNG)(dtFeld.Rows(i).Item("FIELD_XML")).ToString
                    End If
                Case "SUMMEN"

                    If Not posSUMMEN = -1 Then
                        strVal = dsXML.Tables.Item(dtFeld.Rows(i).Item("TABLE_XML")).Rows(posSUMMEN)(dtFeld.Rows(i).Item("FIELD_XML")).ToString
                    End If
                Case "GEWICHT"

                    If Not posGEWICHT = -1 Then
                        strVal = dsXML.Tables.Item(dtFeld.Rows(i).Item("TABLE_XML")).Rows(posGEWICHT)(dtFeld.Rows(i).Item("FIELD_XML")).ToString
                    End If
                Case Else

                    ' A FIXVALUE row with an empty FIELD_XML takes its constant from the mapping
                    ' row's own FIXVALUE column.
                    If dtFeld.Rows(i).Item("TABLE_XML") = "FIXVALUE" AndAlso dtFeld.Rows(i).Item("FIELD_XML") = "" Then
                        strVal = dtFeld.Rows(i).Item("FIXVALUE").ToString
                    ElseIf dtFeld.Rows(i).Item("TABLE_XML") = "Ziel-HAB-Name" AndAlso dtFeld.Rows(i).Item("FIELD_XML") = "" Then
                        ' The target header's name is read from the database, and Rows(0) requires
                        ' that HAB_KOPF record to exist.
                        strVal = DorlaVex.C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & ID_HAB_KOPF).Rows(0).Item(0).ToString
                    Else
                        ' Any other table name reads row 0 of the XML table with that name, so
                        ' that table must exist in dsXML.
                        strVal = dsXML.Tables.Item(dtFeld.Rows(i).Item("TABLE_XML")).Rows(0)(dtFeld.Rows(i).Item("FIELD_XML")).ToString
                    End If

            End Select

            ' Only when SavedtFeld returns True is the value passed to UpdSQL with the target
            ' table and column.
            If SavedtFeld(0, 0, ID_HAB_KOPF, ID_HAB_LOS_KOPF, ID_POLTER, ID_HAB, strVal, dtFeld.Rows(i).Item("FIELD_WFP"), dtFeld.Rows(i).Item("TABLE_WFP")) Then UpdSQL(dtFeld.Rows(i).Item("TABLE_WFP"), dtFeld.Rows(i).Item("FIELD_WFP"), strVal)
        Next

        Dim hab_kopf As String = ""
        Dim hab_kopf_def As String = ""
        Dim hab_los_kopf As String = ""
        Dim hab_zusatz As String = ""
        Dim polter As String = ""
        Dim hab As String = ""

        ' Entries for tables not listed here are dropped. Values are joined exactly as stored, so
        ' any quoting must already be in element 2. For example, HAB_KOPF entries (NAME, 'A') and
        ' (NR, 5) give the clause "NAME  = 'A',NR  = 5".
        For i As Integer = 0 To alSQL.Count - 1

            Select Case alSQL(i)(0)
                Case "HAB_KOPF"
                    hab_kopf = hab_kopf & IIf(hab_kopf = "", "", ",") & alSQL(i)(1) & "  = " & alSQL(i)(2)
                Case "HAB_KOPF_DEF"
                    hab_kopf_def = hab_kopf_def & IIf(hab_kopf_def = "", "", ",") & alSQL(i)(1) & "  = " & alSQL(i)(2)
                Case "HAB_LOS_KOPF"
                    hab_los_kopf = hab_los_kopf & IIf(hab_los_kopf = "", "", ",") & alSQL(i)(1) & "  = " & alSQL(i)(2)
                Case "HAB_ZUSATZ"
                    hab_zusatz = hab_zusatz & IIf(hab_zusatz = "", "", ",") & alSQL(i)(1) & "  = " & alSQL(i)(2)
                Case "POLTER"
                    polter = polter & IIf(polter = "", "", ",") & alSQL(i)(1) & "  = " & alSQL(i)(2)
                Case "HAB"
                    hab = hab & IIf(hab = "", "", ",") & alSQL(i)(1) & "  = " & alSQL(i)(2)
            End Select
        Next


        ' HAB_KOPF and HAB_KOPF_DEF are keyed by ID_HAB_KOPF, and HAB and HAB_ZUSATZ by ID_HAB.
        ' Contains compares the whole statement text, so an identical statement from a repeated
        ' call is added only once.
        If Not hab_kopf = "" Then If Not alRet.Contains("UPDATE HAB_KOPF SET " & hab_kopf & " WHERE ID = " & ID_HAB_KOPF) Then alRet.Add("UPDATE HAB_KOPF SET " & hab_kopf & " WHERE ID = " & ID_HAB_KOPF)
        If Not hab_kopf_def = "" Then If Not alRet.Contains("UPDATE HAB_KOPF_DEF SET " & hab_kopf_def & " WHERE ID_HAB_KOPF = " & ID_HAB_KOPF) Then alRet.Add("UPDATE HAB_KOPF_DEF SET " & hab_kopf_def & " WHERE ID_HAB_KOPF = " & ID_HAB_KOPF)

        If Not hab_los_kopf = "" Then If Not alRet.Contains("UPDATE HAB_LOS_KOPF SET " & hab_los_kopf & " WHERE ID = " & ID_HAB_LOS_KOPF) Then alRet.Add("UPDATE HAB_LOS_KOPF SET " & hab_los_kopf & " WHERE ID = " & ID_HAB_LOS_KOPF)

        If Not hab_zusatz = "" Then If Not alRet.Contains("UPDATE HAB_ZUSATZ SET " & hab_zusatz & " WHERE ID_HAB = " & ID_HAB) Then alRet.Add("UPDATE HAB_ZUSATZ SET " & hab_zusatz & " WHERE ID_HAB = " & ID_HAB)

        If Not polter = "" Then If Not alRet.Contains("UPDATE POLTER SET " & polter & " WHERE ID = " & ID_POLTER) Then alRet.Add("UPDATE POLTER SET " & polter & " WHERE ID = " & ID_POLTER)

        If Not hab = "" Then If Not alRet.Contains("UPDATE HAB SET " & hab & " WHERE ID = " & ID_HAB) Then alRet.Add("UPDATE HAB SET " & hab & " WHERE ID = " & ID_HAB)

        ' Clearing alSQL keeps this call's assignments out of the next call's statements.
        alSQL = New ArrayList

    End Sub

End Class
