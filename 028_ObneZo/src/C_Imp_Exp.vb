' Written for the build from its callers (F_Main_Ribb, F_Einstellungen): the exchange of addresses (ADR) and care
' contracts (WPV_KOPF) with another installation; no part held the class. The addresses' exchange folder is the
' option PFAD_ADR_EXP_IMP (an export writes into its subfolder Export, an import reads its subfolder Import); the care
' contracts' folders are the settings dialog's WPV_EXPORT_XML and WPV_IMPORT_XML themselves. An export writes the
' records as XML and sets LAST_ADR_EXPORT / LAST_WPV_EXPORT (dd.mm.yyyy); an import reads the folder's XML files (a
' record whose ID exists is updated, any other added) and moves each read file into its subfolder Done.
Imports DorlaVex
Imports LanviVo

Public Class C_Imp_Exp

    Public Shared Function SyncADR_Export(ByVal pIDs As String, ByRef pOut As String) As Boolean
        Return Export("ADR", "PFAD_ADR_EXP_IMP", "LAST_ADR_EXPORT", pIDs, pOut)
    End Function

    Public Shared Function SyncADR_Import(ByVal pForm As Form, ByRef pList As String, ByRef pOut As String) As Boolean
        Return Import("ADR", "PFAD_ADR_EXP_IMP", pList, pOut)
    End Function

    Public Shared Function SyncWPV_Export(ByVal pForm As Form, ByVal pIDs As String, ByRef pOut As String) As Boolean
        Return Export("WPV_KOPF", "WPV_EXPORT_XML", "LAST_WPV_EXPORT", pIDs, pOut)
    End Function

    Public Shared Function SyncWPV_Import(ByVal pForm As Form, ByRef pList As String, ByRef pOut As String) As Boolean
        Return Import("WPV_KOPF", "WPV_IMPORT_XML", pList, pOut)
    End Function

    ' The exchange subfolder pSub of the option's folder (the folder itself for the settings dialog's own paths, *_XML); ""
    ' (with a message) when the option names no folder.
    Private Shared Function ExchangeFolder(ByVal pOption As String, ByVal pSub As String) As String
        Dim strPath As String = CalbeTra.c_format.PathEnviroVariables(C_Optionen.GetText(pOption), True)
        If strPath = "" OrElse Not IO.Directory.Exists(strPath) Then
            C_MssgBox.Meldung("FE-GL-25{" & strPath & "}{" & pOption & "}", ucMssgBoxTyp.Critical, "", "")
            Return ""
        End If
        If Not pOption.EndsWith("_XML") Then strPath = IO.Path.Combine(strPath, pSub)
        IO.Directory.CreateDirectory(strPath)
        Return strPath
    End Function

    Private Shared Function Export(ByVal pTable As String, ByVal pOption As String, ByVal pLastOption As String, ByVal pIDs As String, ByRef pOut As String) As Boolean
        pIDs = Text.RegularExpressions.Regex.Replace(pIDs, "[^0-9,]", "").Trim(","c)
        If pIDs = "" Then Return False
        Dim strPath As String = ExchangeFolder(pOption, "Export")
        If strPath = "" Then Return False
        Dim dt As DataTable = C_Data.Table("SELECT * FROM " & pTable & " WHERE ID IN (" & pIDs & ")")
        dt.TableName = pTable
        pOut = IO.Path.Combine(strPath, pTable & "_" & Now.ToString("yyyyMMdd_HHmmss") & ".xml")
        dt.WriteXml(pOut, XmlWriteMode.WriteSchema)
        C_Optionen.SetText(pLastOption, Today.ToString("dd.MM.yyyy"))
        Return True
    End Function

    Private Shared Function Import(ByVal pTable As String, ByVal pOption As String, ByRef pList As String, ByRef pOut As String) As Boolean
        Dim strPath As String = ExchangeFolder(pOption, "Import")
        If strPath = "" Then Return False
        Dim strDone As String = IO.Path.Combine(strPath, "Done")
        IO.Directory.CreateDirectory(strDone)
        pList = ""
        For Each strFile In IO.Directory.GetFiles(strPath, "*.xml")
            Dim dt As New DataTable
            dt.ReadXml(strFile)
            For Each row As DataRow In dt.Rows
                Dim cols = dt.Columns.Cast(Of DataColumn).Where(Function(c) c.ColumnName <> "ID").Select(Function(c) c.ColumnName).ToList
                Dim pars = cols.Select(Function(c, i) New Microsoft.Data.SqlClient.SqlParameter("@P" & i, row(c))).ToArray
                Dim lId As Integer = 0
                If dt.Columns.Contains("ID") AndAlso Not IsDBNull(row("ID")) AndAlso C_Data.Table("SELECT ID FROM " & pTable & " WHERE ID = " & CInt(row("ID"))).Rows.Count > 0 Then
                    lId = CInt(row("ID"))
                    C_Data.ExecuteSQL("UPDATE " & pTable & " SET " & String.Join(",", cols.Select(Function(c, i) c & " = @P" & i)) & " WHERE ID = " & lId, pars)
                Else
                    C_Data.ExecuteSQL("INSERT INTO " & pTable & " (" & String.Join(",", cols) & ") VALUES (" & String.Join(",", cols.Select(Function(c, i) "@P" & i)) & ")", pars)
                    lId = CInt(C_Data.Table("SELECT MAX(ID) FROM " & pTable).Rows(0)(0))
                End If
                pList &= If(pList = "", "", ",") & lId
            Next
            IO.File.Move(strFile, IO.Path.Combine(strDone, IO.Path.GetFileName(strFile)))
            pOut &= If(pOut = "", "", vbNewLine) & strFile
        Next
        Return pList <> ""
    End Function

End Class
