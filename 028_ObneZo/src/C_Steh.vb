' Written for the build from its callers (F_Main_Ribb, C_Main_TreeView, C_Automat, C_Imp_Steh, F_Steh_Imp): the
' standing-timber protocols (STEH_PROTOKOLL_KOPF with its rows in STEH_PROTOKOLL); no part held the class.
Imports DorlaVex
Imports LanviVo

Public Class C_Steh

    ''' <summary>
    ''' The protocol head with this number. pMode 2 only looks: its ID, 0 when there is none. pMode 1 makes a new
    ''' head when the number is free and gives its ID; a number in use gives the existing head's ID negated.
    ''' </summary>
    Public Shared Function existFileInMDB(ByVal pNummer As String, ByVal pMode As Integer) As Integer
        Dim dt As DataTable = C_Data.Table("SELECT ID FROM STEH_PROTOKOLL_KOPF WHERE NUMMER = @NUMMER", {C_Data.ParBindNVarCh("NUMMER", 12, pNummer)})
        If dt.Rows.Count > 0 Then Return If(pMode = 1, -CInt(dt.Rows(0)("ID")), CInt(dt.Rows(0)("ID")))
        If pMode <> 1 Then Return 0
        C_Data.ExecuteSQL("INSERT INTO STEH_PROTOKOLL_KOPF (NUMMER, ID_ACL, ID_USERS, DATUM) VALUES (@NUMMER, @ID_ACL, @ID_USERS, GETDATE())",
                          {C_Data.ParBindNVarCh("NUMMER", 12, pNummer), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)})
        Return existFileInMDB(pNummer, 2)
    End Function

    ''' <summary>
    ''' Imports one recorded protocol file (the selected row of the STEHIMPAPR list); True when it was read in.
    ''' </summary>
    Public Shared Function Import(ByVal pForm As Form, ByVal pFileName As String) As Boolean
        Dim clImportSteh As New C_Imp_Steh(pForm)
        Dim ok As Boolean = clImportSteh.RunImport(False, pFileName)
        If Not ok AndAlso clImportSteh.GetErrorMessage <> "" Then C_MssgBox.ucMssgBox(clImportSteh.GetErrorMessage, ucMssgBoxTyp.Critical, "", "")
        Return ok
    End Function

    ''' <summary>
    ''' The exchange with the recording program. STEHIMPAPR imports every protocol file (.WFP) of the user's
    ''' import folder (USERS.PFAD_STEH); STEHEXPREC writes the code tables the recorder needs (tree species,
    ''' diameter steps, use types, calamities) as XML into that folder. Errors go to pErrTxt, and are shown
    ''' when pShowMsg is set.
    ''' </summary>
    Public Shared Function Winrec_Steh(ByVal pForm As Form, ByVal pMode As String, Optional ByVal pShowMsg As Boolean = True, Optional ByRef pErrTxt As String = "") As Boolean
        pErrTxt = ""
        Dim dtPath As DataTable = C_Data.Table("SELECT PFAD_STEH FROM USERS WHERE ID = @ID", {C_Data.ParBindInt32("ID", C_SharedData.ID_User)})
        Dim strPath As String = If(dtPath.Rows.Count = 0, "", CalbeTra.c_format.PathEnviroVariables(dtPath.Rows(0)(0).ToString, True))
        If strPath = "" OrElse Not IO.Directory.Exists(strPath) Then
            pErrTxt = C_Loc.MeldungText("FE-GL-25{" & strPath & "}{PFAD_STEH}")
        ElseIf pMode = "STEHIMPAPR" Then
            For Each strFile In IO.Directory.GetFiles(strPath, "*.WFP")
                Dim clImportSteh As New C_Imp_Steh(pForm)
                If Not clImportSteh.RunImport(pForm Is Nothing, strFile) AndAlso clImportSteh.GetErrorMessage <> "" Then pErrTxt &= clImportSteh.GetErrorMessage & vbNewLine
            Next
        ElseIf pMode = "STEHEXPREC" Then
            Dim ds As New DataSet("WINREC")
            For Each strTable In {"T_HOLZART", "T_STEH_BHD_STUFEN", "T_NA", "T_KALAMITAET"}
                Dim dt As DataTable = C_Data.Table("SELECT * FROM " & strTable)
                dt.TableName = strTable
                ds.Tables.Add(dt)
            Next
            ds.WriteXml(IO.Path.Combine(strPath, "STAMMDATEN.XML"), XmlWriteMode.WriteSchema)
        End If
        If pErrTxt <> "" AndAlso pShowMsg Then C_MssgBox.ucMssgBox(pErrTxt, ucMssgBoxTyp.Critical, "", "")
        Return pErrTxt = ""
    End Function

    ''' <summary>
    ''' Deletes the protocols of the comma-separated head IDs with their rows, after the user confirms.
    ''' </summary>
    Public Shared Function Delete(ByVal SelID As String) As Boolean
        SelID = Text.RegularExpressions.Regex.Replace(SelID, "[^0-9,]", "")
        If SelID.Trim(","c) = "" Then Return False
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then Return False
        C_Data.ExecuteSQL("DELETE FROM STEH_PROTOKOLL WHERE ID_STEH_PROTOKOLL_KOPF IN (" & SelID.Trim(","c) & ")")
        C_Data.ExecuteSQL("DELETE FROM STEH_PROTOKOLL_KOPF WHERE ID IN (" & SelID.Trim(","c) & ")")
        Return True
    End Function

    ''' <summary>
    ''' The serial changes of the protocol list: action 1 moves the rows of the chosen protocols to another
    ''' protocol (asked by number), 2 copies each protocol with its rows under a new number, 3 deletes them.
    ''' </summary>
    Public Shared Function AnderungHDS(ByVal parentForm As Form, ByVal SelID As String, ByVal action As Integer) As Boolean
        SelID = Text.RegularExpressions.Regex.Replace(SelID, "[^0-9,]", "").Trim(","c)
        If SelID = "" Then Return False
        Select Case action
            Case 1
                Dim strNummer As String = DevExpress.XtraEditors.XtraInputBox.Show(parentForm, "Protokoll-Nr", "Protokoll-Nr", "")
                If strNummer Is Nothing OrElse strNummer.Trim = "" Then Return False
                Dim idZiel As Integer = existFileInMDB(strNummer.Trim, 2)
                If idZiel = 0 Then
                    C_MssgBox.ucMssgBox("Protokoll-Nr " & strNummer, ucMssgBoxTyp.Critical, "", "")
                    Return False
                End If
                C_Data.ExecuteSQL("UPDATE STEH_PROTOKOLL SET ID_STEH_PROTOKOLL_KOPF = @ID WHERE ID_STEH_PROTOKOLL_KOPF IN (" & SelID & ") AND ID_STEH_PROTOKOLL_KOPF <> @ID", C_Data.ParBindInt32("ID", idZiel))
            Case 2
                For Each strId In SelID.Split(","c)
                    Dim dtKopf As DataTable = C_Data.Table("SELECT * FROM STEH_PROTOKOLL_KOPF WHERE ID = " & CInt(strId))
                    If dtKopf.Rows.Count = 0 Then Continue For
                    Dim idNeu As Integer = existFileInMDB(Left("K" & dtKopf.Rows(0)("NUMMER").ToString, 12), 1)
                    If idNeu < 0 Then Continue For
                    CopyRow("STEH_PROTOKOLL_KOPF", dtKopf.Rows(0), "ID", idNeu)
                    For Each row As DataRow In C_Data.Table("SELECT * FROM STEH_PROTOKOLL WHERE ID_STEH_PROTOKOLL_KOPF = " & CInt(strId)).Rows
                        CopyRow("STEH_PROTOKOLL", row, "ID_STEH_PROTOKOLL_KOPF", idNeu)
                    Next
                Next
            Case 3
                Return Delete(SelID)
            Case Else
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' The serial change of protocol rows (ribbon "Serienänderung" on the STEH node): the user picks the rows in the
    ''' selection list (ANDERUNG2_STEH, into #tmp_Ander), then sets the new values in F_Steh_Anderung.
    ''' </summary>
    Public Shared Function Anderung(ByVal CaptionOfHiz As String) As Boolean
        C_Data.ExecuteSQL("CREATE TABLE #tmp_Ander (ID int PRIMARY KEY)")
        Try
            Dim frmIZ As New F_IZ_Ribb
            If Not frmIZ.RunMDI("ANDERUNG2_STEH", 0, False, CaptionOfHiz) Then Return False
            Dim frm As New F_Steh_Anderung
            Anderung = frm.Run()
            frm.Dispose()
        Finally
            C_Data.ExecuteSQL("DROP TABLE #tmp_Ander")
        End Try
    End Function

    ' Copies a row's values: for the head (pKeyColumn ID) onto the new head's row, for a protocol row as a new row
    ' of the new head (pKeyColumn its head column).
    Private Shared Sub CopyRow(ByVal pTable As String, ByVal pRow As DataRow, ByVal pKeyColumn As String, ByVal pKey As Integer)
        Dim cols As New List(Of String)
        Dim pars As New List(Of Microsoft.Data.SqlClient.SqlParameter)
        For Each col As DataColumn In pRow.Table.Columns
            If col.ColumnName = "ID" OrElse col.ColumnName = pKeyColumn OrElse col.ColumnName = "NUMMER" AndAlso pKeyColumn = "ID" Then Continue For
            cols.Add(col.ColumnName)
            pars.Add(New Microsoft.Data.SqlClient.SqlParameter("@P" & pars.Count, pRow(col)))
        Next
        If pKeyColumn = "ID" Then
            If cols.Count = 0 Then Exit Sub
            C_Data.ExecuteSQL("UPDATE " & pTable & " SET " & String.Join(",", cols.Select(Function(c, i) c & " = @P" & i)) & " WHERE ID = " & pKey, pars.ToArray)
        Else
            C_Data.ExecuteSQL("INSERT INTO " & pTable & " (" & pKeyColumn & If(cols.Count = 0, "", "," & String.Join(",", cols)) & ") VALUES (" & pKey &
                              If(cols.Count = 0, "", "," & String.Join(",", cols.Select(Function(c, i) "@P" & i))) & ")", pars.ToArray)
        End If
    End Sub

End Class
