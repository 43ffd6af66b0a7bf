Imports LanviVo

Partial Public Class F_ADR_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The statements of the mass change (shown by bbiAbfrageAnzeigen, run by bbiAnderung): for each table, one UPDATE
    ''' of the unlocked fields of arlFields over the selected addresses (SelIDs); an unlocked category or group item adds
    ''' it to the addresses that lack it when checked and removes it when unchecked. Certificates, fees and charges have
    ''' their own grids and are saved there. The caller runs each string, so the values are SQL literals made by
    ''' FormatSQLfield, as the form's other statements are.
    ''' </summary>
    Private Function GenUpdSQL() As ArrayList
        Dim Sqls As New ArrayList
        Dim Sets As New Dictionary(Of String, String)
        Dim Ids As String = String.Join(",", (From s In Split(SelIDs, ",") Where s.Trim <> "" Select CStr(CInt(s))).ToArray)
        If Ids = "" Then Return Sqls

        For i = 0 To arlFields.Count - 1
            If arlUnlockFileds.IndexOf(arlFields(i)(3)) = -1 Then Continue For
            Dim Field As String = arlFields(i)(2)
            Dim Table As String = Split(Field, ".")(0)
            Dim Value As String
            Select Case arlFields(i)(0).GetType.FullName
                Case "ObraBex.ucText", "ObraBex.ucRTF"
                    Value = FormatSQLfield(arlFields(i)(0).Value.ToString)
                Case "ObraBex.ucHelp"
                    Value = IIf(arlFields(i)(0).ValueID.ToString = "", "NULL", CStr(Val(arlFields(i)(0).ValueID)))
                Case "ObraBex.ucDate"
                    Value = IIf(arlFields(i)(0).Value.ToString = "", "NULL", CalbeTra.c_format.TransDate_toSQL(arlFields(i)(0).Value))
                Case "ObraBex.ucCheckbox"
                    Value = IIf(arlFields(i)(0).ValueChecked, "1", "0")
                Case "ObraBex.ucNumber"
                    Value = IIf(arlFields(i)(0).Value.ToString = "", "NULL", CStr(Val(Replace(arlFields(i)(0).Value, ",", "."))).Replace(",", "."))
                Case "DevExpress.XtraEditors.ColorPickEdit"
                    Dim ce As DevExpress.XtraEditors.ColorPickEdit = arlFields(i)(0)
                    Value = If(ce.Color.IsEmpty, "NULL", "'" + ColorToHEX(ce.Color) + "'")
                Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                    Dim itm As DevExpress.XtraEditors.Controls.CheckedListBoxItem = arlFields(i)(0)
                    Dim IdItem As Integer = CType(itm.Value, CalbeTra.MyList).ID
                    Dim Col As String = IIf(Table = "ADR_KAT", "ID_T_KAT_ADRESS", "ID_T_GR_ADRESS")
                    If itm.CheckState = CheckState.Checked Then
                        Sqls.Add("INSERT INTO " & Table & " (ID_ADR, " & Col & ", ID_USERS, DATUM) SELECT ADR.ID, " & IdItem & ", " & C_SharedData.ID_User &
                                 ", GETDATE() FROM ADR WHERE ADR.ID IN (" & Ids & ") AND NOT EXISTS (SELECT 1 FROM " & Table & " T WHERE T.ID_ADR = ADR.ID AND T." & Col & " = " & IdItem & ")")
                    Else
                        Sqls.Add("DELETE FROM " & Table & " WHERE " & Col & " = " & IdItem & " AND ID_ADR IN (" & Ids & ")")
                    End If
                    Continue For
                Case Else
                    Continue For
            End Select
            If Table = "ADR_ZERT" OrElse Table = "ADR_BEITRAEGE" Then Continue For
            Sets(Table) = If(Sets.ContainsKey(Table), Sets(Table) & ", ", "") & Field & " = " & Value
        Next

        For Each t In Sets
            If t.Key = "ADR" Then
                Sqls.Insert(0, "UPDATE ADR SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ", DATUM_ANDERUNG = GETDATE(), " & t.Value & " WHERE ADR.ID IN (" & Ids & ")")
            Else
                Sqls.Insert(0, "UPDATE " & t.Key & " SET " & t.Value & " WHERE " & t.Key & ".ID_ADR IN (" & Ids & ")")
            End If
        Next
        Return Sqls
    End Function

End Class
