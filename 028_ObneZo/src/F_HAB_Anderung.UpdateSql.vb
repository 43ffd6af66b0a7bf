' Builds the SQL statements for a bulk edit of every HAB row whose ID is in the temp table
' #tmp_Ander. GenUpdSQL walks arlFields and keeps only the fields unlocked in arlUnlockFileds. It
' turns each editor's current value into a "column = expression" fragment according to the
' editor's runtime type, and files that fragment, by the table prefix of its target column, into a
' buffer for that table. After the loop, each non-empty buffer becomes one or more UPDATE, INSERT,
' DELETE or exec strings in a fixed table order. #tmp_Ander must already be filled on the same
' connection, because both the lookups made here and the emitted statements read it. ToSqlNumber
' turns the numeric input into invariant decimal text for these strings.
Imports CalbeTra.GlobalConst
Imports DevExpress.XtraEditors.Mask.MaskSettings
Imports DevExpress.Data.Linq.Helpers
Imports System.Data.SqlClient
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.Office.History
Imports ObneZo.LanreToFormCore
Imports LanviVo
Imports CalbeTra
Imports ObraBex
Imports ObneZo.DataAccessLayer
Imports DevExpress.Export.Xl
Imports LanreTo
Imports System.Windows.Forms
Imports DorlaVex
Imports WfpCommDXCore
Imports DevExpress.XtraRichEdit.Layout

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns the statements in execution order without running them. pCheckByRef decides whether
    ''' runCustProc may veto status-date changes. ExistNull comes back True when at least one
    ''' fragment sets a column to NULL.
    ''' </summary>
    Private Function GenUpdSQL(ByRef pCheckByRef As Boolean, ByRef ExistNull As Boolean) As ArrayList

        ' Commits any pending cell edit in gvDef_Stamm, so the CalbeTra.MyList branch below reads
        ' committed values through GetDataRow.
        gvDef_Stamm.CloseEditor()

        Dim sql As String
        Dim dt As DataTable
        Dim i As Integer
        ' True when at least one selected HAB row has an T_ERFASSUNGSART whose TYP is MANTEL or
        ' HOEHEN. In that case five HAB columns get a guard below, and the final HAB UPDATE
        ' switches to the join form that can see TYP.
        Dim isHabData As Boolean = C_Data.Table("SELECT TOP 1 HAB.ID FROM HAB INNER JOIN #tmp_Ander ON #tmp_Ander.ID = HAB.ID INNER JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART AND T_ERFASSUNGSART.TYP IN ('MANTEL','HOEHEN')").Rows.Count > 0
        Dim sqlHabKopf As String
        Dim sqlHabKopfDef As String
        Dim sqlHabKatAdressHabart As String
        ' 2 x n array of pairs: row 0 holds ID_T_KAT_ADRESS and row 1 holds ID_T_HABART. The
        ' single starting column holds Nothing, which VB compares equal to "", so (0,0) = "" means
        ' that no pair has been recorded yet.
        Dim sqlCheckUpd(1, 0) As String
        ' Collects the fragments of HRD_ fields together with the category number taken from the
        ' column name. They are grouped per category after the loop.
        Dim listHRD As New List(Of MyList)
        Dim sqlHabLosKopf As String
        Dim sqlPoltJob As String
        Dim sqlPolter As String
        Dim sqlPolterFree As String
        Dim PolterHasGeoPos As Boolean
        Dim sqlHab As String
        Dim sqlHabZusatz As String


        sqlHabKopf = ""
        sqlHabKopfDef = ""
        sqlHabKatAdressHabart = ""
        sqlHabLosKopf = ""
        sqlPoltJob = ""
        sqlPolter = ""
        sqlPolterFree = ""
        PolterHasGeoPos = False
        sqlHab = ""
        sqlHabZusatz = ""
        ' Only ever switched to True from here on, so a single NULL fragment is enough to report
        ' True.
        ExistNull = False

        ' Slot 0 holds the editor, slot 2 holds the qualified target column and slot 3 holds the
        ' key looked up in arlUnlockFileds. Fields whose key is absent produce nothing at all.
        For i = 0 To arlFields.Count - 1
            If arlUnlockFileds.IndexOf(arlFields(i)(3)) <> -1 Then

                Dim tmpValSQL As String = ""

                ' Dispatches on the control's runtime type name. The member calls that follow
                ' (Value, ValueID, ValueChecked, ison) are late-bound, so each branch relies on
                ' that type exposing the member.
                Select Case arlFields(i)(0).GetType().FullName
                    Case "ObraBex.ucText"
                        ' An empty text clears the column to NULL instead of writing an empty
                        ' string.
                        If arlFields(i)(0).Value.ToString() = "" Then
                            tmpValSQL = arlFields(i)(2) & " = NULL"
                            ExistNull = True
                        Else
                            Select Case arlFields(i)(2)
                                Case "HAB.ID_LOS_KOPF"
                                    ' A lot number is resolved to its ID within the header
                                    ' IDHabKopf_ifOnlyOne. When no lot matches, the scalar
                                    ' subquery yields NULL, which clears the link.
                                    tmpValSQL = arlFields(i)(2) & " = " & "(SELECT TOP 1 ID FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = " & IDHabKopf_ifOnlyOne & " AND LOSNR = '" & arlFields(i)(0).Value.Replace("'", "''") & "')"
                                Case "HAB.ID_POLTER"
                                    ' Same lookup as for lots, but by POLTER.NUMMER within that
                                    ' header.
                                    tmpValSQL = arlFields(i)(2) & " = " & "(Select TOP 1 ID FROM POLTER       WHERE ID_HAB_KOPF = " & IDHabKopf_ifOnlyOne & " And NUMMER = '" & arlFields(i)(0).Value.Replace("'", "''") & "')"
                                Case Else
                                    tmpValSQL = arlFields(i)(2) & " = '" & arlFields(i)(0).Value.Replace("'", "''") & "'"
                            End Select
                        End If

                    Case "ObraBex.ucRTF"
                        ' RTF text is quoted with its single quotes doubled; an empty value
                        ' becomes NULL. IIf evaluates both branches, so Replace also runs on the
                        ' empty value.
                        tmpValSQL = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).Value.ToString() = "", "NULL", "'" & arlFields(i)(0).Value.Replace("'", "''") & "'")
                        ExistNull = IIf(arlFields(i)(0).Value.ToString() = "", True, ExistNull)

                    Case "ObraBex.ucHelp"
                        ' The help editor's ValueID is written unquoted, as a numeric key; an
                        ' empty ID becomes NULL.
                        tmpValSQL = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).ValueID.ToString() = "", "NULL", arlFields(i)(0).ValueID)
                        ExistNull = IIf(arlFields(i)(0).ValueID.ToString() = "", True, ExistNull)

                    Case "ObraBex.ucDate"
                        ' Dates are formatted through c_format.TransDate_toSQL; an empty value
                        ' becomes NULL.
                        tmpValSQL = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).Value.ToString() = "", "NULL", CalbeTra.c_format.TransDate_toSQL(arlFields(i)(0).Value))
                        ExistNull = IIf(arlFields(i)(0).Value.ToString() = "", True, ExistNull)

                    Case "ObraBex.ucCheckbox"
                        ' Checkboxes always write 1 or 0 and never NULL, so they never set
                        ' ExistNull.
                        tmpValSQL = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).ValueChecked, 1, 0)

                    Case "ObraBex.ucNumber"
                        If arlFields(i)(0).Value.ToString() = "" Then
                            tmpValSQL = arlFields(i)(2) & " = NULL"
                            ExistNull = True
                        Else
                            Select Case arlFields(i)(2)
                                ' The mode comes from cbeRindeWert: IDs 0 and 1 set the value, 2
                                ' adds to the stored value, and 3 scales it by a percentage.
                                Case "HAB.RINDE_WERT"
                                    Dim tmpValue As String = ""
                                    Select Case CType(cbeRindeWert.SelectedItem, MyList).ID
                                        Case 0, 1
                                            tmpValue = ToSqlNumber(arlFields(i)(0).Value)
                                        Case 2
                                            tmpValue = "HAB.RINDE_WERT + " & ToSqlNumber(arlFields(i)(0).Value)
                                        Case 3
                                            tmpValue = "HAB.RINDE_WERT*(1+" & ToSqlNumber(arlFields(i)(0).Value) & "/100)"
                                    End Select
                                    ' A result outside 0..99.99 is stored as 0, not clamped. For
                                    ' example, stored 10 with mode 3 and input 5 gives
                                    ' 10*(1+5/100) = 10.5, while input 120 in mode 0 gives 0.
                                    tmpValSQL = "HAB.RINDE_WERT = CASE WHEN " & tmpValue & " BETWEEN 0 AND 99.99 THEN " & tmpValue & " ELSE 0 END"

                                ' LAENGE and DM number their modes differently from RINDE_WERT: 0
                                ' sets, 1 adds and 2 applies a percentage. The mode is read from
                                ' cbeLaenge or cbeDM.
                                Case "HAB.LAENGE", "HAB.DM"
                                    Dim tmpValSQL_Base As String = ""
                                    Dim tmpOperationnID As Integer = -1
                                    Select Case arlFields(i)(2)
                                        Case "HAB.LAENGE"
                                            tmpOperationnID = CType(cbeLaenge.SelectedItem, MyList).ID
                                        Case "HAB.DM"
                                            tmpOperationnID = CType(cbeDM.SelectedItem, MyList).ID
                                    End Select
                                    Select Case tmpOperationnID
                                        Case 0
                                            tmpValSQL_Base = ToSqlNumber(arlFields(i)(0).Value)
                                        Case 1
                                            tmpValSQL_Base = ToSqlNumber(arlFields(i)(0).Value) & "+" & arlFields(i)(2)
                                        Case 2
                                            tmpValSQL_Base = arlFields(i)(2) & "*(1+" & ToSqlNumber(arlFields(i)(0).Value) & "/100)"
                                    End Select
                                    Select Case arlFields(i)(2)
                                        Case "HAB.LAENGE"
                                            ' LAENGE is clamped to 2..25. For example, a stored 24
                                            ' plus an added 3 gives 27, which is stored as 25.
                                            tmpValSQL = arlFields(i)(2) & " = CASE WHEN " & tmpValSQL_Base & " < 2 THEN 2 " &
                                                                                            "WHEN " & tmpValSQL_Base & " > 25 THEN 25 " &
                                                                                            "ELSE " & tmpValSQL_Base & " END"
                                        Case "HAB.DM"
                                            ' DM is clamped to 0..200. For example, a stored 50
                                            ' with +10 percent gives 50*(1+10/100) = 55.
                                            tmpValSQL = arlFields(i)(2) & " = CASE WHEN " & tmpValSQL_Base & " < 0 THEN 0 " &
                                                                                           "WHEN " & tmpValSQL_Base & " > 200 THEN 200 " &
                                                                                           "ELSE " & tmpValSQL_Base & " END"
                                    End Select

                                Case Else
                                    ' Every other number is normalised through ToSqlNumber, so
                                    ' "1,5" is written as 1.5.
                                    tmpValSQL = arlFields(i)(2) & " = " & ToSqlNumber(arlFields(i)(0).Value)
                            End Select
                        End If

                    Case "DevExpress.XtraEditors.ToggleSwitch"
                        ' ToggleSwitch writes 1 or 0 from IsOn.
                        tmpValSQL = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).ison, 1, 0)

                    Case "DevExpress.XtraBars.BarCheckItem"
                        ' Freigaben and Gesperrt items are recognised by their caption, and the
                        ' Abgeschlossen item by its name. The matching form flag decides whether
                        ' the date and user columns are stamped (this branch) or cleared (the Else
                        ' branch).
                        If (arlFields(i)(0).Caption = "Freigaben" AndAlso isFreigabenChecked) Or (arlFields(i)(0).Caption = "Gesperrt" AndAlso isGesperrtChecked) Or (arlFields(i)(0).name = bciAbgeschlossen.Name AndAlso isAbgeschlossenChecked) Then
                            Select Case arlFields(i)(2)
                                Case "HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN"
                                    ' One fragment sets two columns: the date and the ID of the
                                    ' current user.
                                    tmpValSQL = arlFields(i)(2) & " = GETDATE(), " & "ID_USERS_ABGESCHLOSSEN" & " = " & C_SharedData.ID_User
                                    ' The distinct header IDs are always queried, even when
                                    ' pCheckByRef is False. When runCustProc returns False, the
                                    ' fragment is emptied and the HAB_KOPF_DEF routing below skips
                                    ' it.
                                    dt = C_Data.Table("SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)")
                                    If pCheckByRef AndAlso Not runCustProc("HAB_KOPF", "ABGESCHLOSSEN", dt) Then
                                        tmpValSQL = ""
                                    End If
                                Case "HAB_KOPF_DEF.DATUM_FREIGABE"
                                    tmpValSQL = arlFields(i)(2) & " = GETDATE(), " & "ID_USERS_FREIGABE" & " = " & C_SharedData.ID_User
                                    dt = C_Data.Table("SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)")
                                    If pCheckByRef AndAlso Not runCustProc("HAB_KOPF", "FREIGABEN", dt) Then
                                        tmpValSQL = ""
                                    End If
                                Case "HAB_KOPF_DEF.DATUM_GESPERRT"
                                    tmpValSQL = arlFields(i)(2) & " = GETDATE(), " & "ID_USERS_GESPERRT" & " = " & C_SharedData.ID_User
                                    dt = C_Data.Table("SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)")
                                    If pCheckByRef AndAlso Not runCustProc("HAB_KOPF", "GESPERRT", dt) Then
                                        tmpValSQL = ""
                                    End If
                                Case "HAB_LOS_KOPF.DATUM_FREIGABE"
                                    tmpValSQL = arlFields(i)(2) & " = GETDATE(), " & "ID_USERS_FREIGABE" & " = " & C_SharedData.ID_User
                                    ' The LEFT JOIN keeps HAB rows without a lot, which appear
                                    ' with a NULL ID_LOS_KOPF in the table handed to runCustProc.
                                    dt = C_Data.Table("SELECT DISTINCT HAB.ID_HAB_KOPF, HAB_LOS_KOPF.ID AS ID_LOS_KOPF FROM HAB LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF WHERE HAB.ID IN (Select ID FROM #tmp_Ander)")
                                    If pCheckByRef AndAlso Not runCustProc("HAB_LOS_KOPF", "FREIGABEN", dt) Then
                                        tmpValSQL = ""
                                    End If
                                Case "HAB_LOS_KOPF.DATUM_GESPERRT"
                                    tmpValSQL = arlFields(i)(2) & " = GETDATE(), " & "ID_USERS_GESPERRT" & " = " & C_SharedData.ID_User
                                    dt = C_Data.Table("SELECT DISTINCT HAB.ID_HAB_KOPF, HAB_LOS_KOPF.ID AS ID_LOS_KOPF FROM HAB LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF WHERE HAB.ID IN (Select ID FROM #tmp_Ander)")
                                    If pCheckByRef AndAlso Not runCustProc("HAB_LOS_KOPF", "GESPERRT", dt) Then
                                        tmpValSQL = ""
                                    End If
                            End Select
                        Else
                            ' Clearing calls runCustProc with the same action codes as setting, so
                            ' the same check governs both directions.
                            Select Case arlFields(i)(2)
                                Case "HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN"
                                    tmpValSQL = arlFields(i)(2) & " = NULL, " & "ID_USERS_ABGESCHLOSSEN" & " = NULL"
                                    dt = C_Data.Table("SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)")
                                    If pCheckByRef AndAlso Not runCustProc("HAB_KOPF", "ABGESCHLOSSEN", dt) Then
                                        tmpValSQL = ""
                                    End If
                                Case "HAB_KOPF_DEF.DATUM_FREIGABE"
                                    tmpValSQL = arlFields(i)(2) & " = NULL, " & "ID_USERS_FREIGABE" & " = NULL"
                                    dt = C_Data.Table("SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)")
                                    If pCheckByRef AndAlso Not runCustProc("HAB_KOPF", "FREIGABEN", dt) Then
                                        tmpValSQL = ""
                                    End If
                                Case "HAB_KOPF_DEF.DATUM_GESPERRT"
                                    tmpValSQL = arlFields(i)(2) & " = NULL, " & "ID_USERS_GESPERRT" & " = NULL"
                                    dt = C_Data.Table("SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)")
                                    If pCheckByRef AndAlso Not runCustProc("HAB_KOPF", "GESPERRT", dt) Then
                                        tmpValSQL = ""
                                    End If
                                Case "HAB_LOS_KOPF.DATUM_FREIGABE"
                                    tmpValSQL = arlFields(i)(2) & " = NULL, " & "ID_USERS_FREIGABE" & " = NULL"
                                    dt = C_Data.Table("SELECT DISTINCT HAB.ID_HAB_KOPF, HAB_LOS_KOPF.ID AS ID_LOS_KOPF FROM HAB LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF WHERE HAB.ID IN (Select ID FROM #tmp_Ander)")
                                    If pCheckByRef AndAlso Not runCustProc("HAB_LOS_KOPF", "FREIGABEN", dt) Then
                                        tmpValSQL = ""
                                    End If
                                Case "HAB_LOS_KOPF.DATUM_GESPERRT"
                                    tmpValSQL = arlFields(i)(2) & " = NULL, " & "ID_USERS_GESPERRT" & " = NULL"
                                    dt = C_Data.Table("SELECT DISTINCT HAB.ID_HAB_KOPF, HAB_LOS_KOPF.ID AS ID_LOS_KOPF FROM HAB LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF WHERE HAB.ID IN (Select ID FROM #tmp_Ander)")
                                    If pCheckByRef AndAlso Not runCustProc("HAB_LOS_KOPF", "GESPERRT", dt) Then
                                        tmpValSQL = ""
                                    End If
                            End Select
                        End If

                    Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                        ' The fragment here is the bare ID from the item's value, not a column
                        ' assignment. It is routed unchanged by whichever prefix the column name
                        ' matches.
                        tmpValSQL = arlFields(i)(0).value.ID

                    Case "System.Data.DataRow"
                        ' Encodes the pair as "category;habart", for example "5;3". The
                        ' HAB_KOPF_KAT_ADRESS_HABART routing splits it on ";".
                        tmpValSQL = arlFields(i)(0)("ID_T_KAT_ADRESS") & ";" & arlFields(i)(0)("ID_T_HABART").ToString

                    Case "CalbeTra.MyList"

                        Dim tmpRowHandle As Integer
                        Dim tmpDefWith As New DefWith

                        ' tmpRowHandle starts at 0, so the search begins at the first grid row.
                        ' LocateByDisplayText returns Integer.MinValue, the invalid row handle,
                        ' when no row's T_KAT_ADRESS_ID shows the item's ID.
                        tmpDefWith.myBV = arlFields(i)(0)
                        tmpRowHandle = gvDef_Stamm.LocateByDisplayText(tmpRowHandle, gvDef_Stamm.Columns("T_KAT_ADRESS_ID"), tmpDefWith.myBV.ID)

                        If tmpRowHandle <> Integer.MinValue Then
                            ' Only these five tags produce a fragment; any other tag leaves
                            ' tmpValSQL empty. TagParent supplies the table prefix, which then
                            ' decides the routing.
                            Select Case tmpDefWith.myBV.Tag
                                Case "ID_ADR", "PREIS_EINH", "ID_T_ME", "ID_VERTRAG_KOPF", "ID_T_MWST"

                                    Select Case tmpDefWith.myBV.Tag
                                        Case "ID_ADR"
                                            ' Grid values are taken as text with commas turned
                                            ' into dots, so a culture-formatted "12,50" becomes
                                            ' the literal 12.50. An empty cell becomes NULL.
                                            tmpValSQL = tmpDefWith.myBV.TagParent & "." & tmpDefWith.myBV.Tag & " = " & If(gvDef_Stamm.GetDataRow(tmpRowHandle)("ADR_ID").ToString = "", "NULL", Replace(gvDef_Stamm.GetDataRow(tmpRowHandle)("ADR_ID").ToString(), ",", "."))

                                        Case "PREIS_EINH"
                                            tmpValSQL = tmpDefWith.myBV.TagParent & "." & tmpDefWith.myBV.Tag & " = " & If(gvDef_Stamm.GetDataRow(tmpRowHandle)("PREIS_EINH").ToString = "", "NULL", Replace(gvDef_Stamm.GetDataRow(tmpRowHandle)("PREIS_EINH").ToString(), ",", "."))

                                        Case "ID_T_ME"
                                            ' With no unit but with a contract set, the fragment
                                            ' assigns HAB.ID_T_ME, which keeps the row's current
                                            ' unit.
                                            If gvDef_Stamm.GetDataRow(tmpRowHandle)("T_ME_ID").ToString = "" AndAlso gvDef_Stamm.GetDataRow(tmpRowHandle)("VERTRAG_KOPF_ID").ToString <> "" Then
                                                tmpValSQL = tmpDefWith.myBV.TagParent & "." & tmpDefWith.myBV.Tag & " = HAB.ID_T_ME"
                                            Else
                                                tmpValSQL = tmpDefWith.myBV.TagParent & "." & tmpDefWith.myBV.Tag & " = " & If(gvDef_Stamm.GetDataRow(tmpRowHandle)("T_ME_ID").ToString = "", "NULL", Replace(gvDef_Stamm.GetDataRow(tmpRowHandle)("T_ME_ID").ToString(), ",", "."))
                                            End If
                                            ' Clears the unit in the grid row after the fragment
                                            ' is built, so a later call reads the cell as empty.
                                            gvDef_Stamm.SetRowCellValue(tmpRowHandle, "T_ME_ID", DBNull.Value)

                                        Case "ID_VERTRAG_KOPF"
                                            tmpValSQL = tmpDefWith.myBV.TagParent & "." & tmpDefWith.myBV.Tag & " = " & If(gvDef_Stamm.GetDataRow(tmpRowHandle)("VERTRAG_KOPF_ID").ToString = "", "NULL", Replace(gvDef_Stamm.GetDataRow(tmpRowHandle)("VERTRAG_KOPF_ID").ToString(), ",", "."))
                                            Dim tmpModVeKo_ID As Boolean = False
                                            ' Checks whether any entry in listLockHabRechData
                                            ' passes tmpDefWith.HasLockID. If one does and the row
                                            ' has an address, the same fragment also sets ID_ADR
                                            ' beside the contract.
                                            If listLockHabRechData.Count > 0 AndAlso listLockHabRechData.Select(Function(rd As MyList) rd).Where(AddressOf tmpDefWith.HasLockID).Any Then
                                                tmpModVeKo_ID = True
                                            End If

                                            If tmpModVeKo_ID = True AndAlso gvDef_Stamm.GetDataRow(tmpRowHandle)("ADR_ID").ToString <> "" Then
                                                tmpValSQL &= ", " & tmpDefWith.myBV.TagParent & ".ID_ADR = " & gvDef_Stamm.GetDataRow(tmpRowHandle)("ADR_ID").ToString()
                                            End If

                                        Case "ID_T_MWST"
                                            tmpValSQL = tmpDefWith.myBV.TagParent & "." & tmpDefWith.myBV.Tag & " = " & If(gvDef_Stamm.GetDataRow(tmpRowHandle)("T_MWST_ID").ToString = "", "NULL", Replace(gvDef_Stamm.GetDataRow(tmpRowHandle)("T_MWST_ID").ToString(), ",", "."))
                                    End Select
                            End Select
                        End If
                    Case Else
                        ' Any other control type shows a message and leaves tmpValSQL empty, but
                        ' the routing below still runs with that empty fragment.
                        MsgBox("Error")
                End Select


                ' These buffers start each fragment with a comma, because their UPDATE statements
                ' already begin with the user and date assignments. Buffers used as a bare SET
                ' list or IN list add the separator only between items.
                If arlFields(i)(2).ToString.StartsWith("HAB_KOPF.") Then
                    sqlHabKopf = sqlHabKopf & "," & tmpValSQL
                ElseIf arlFields(i)(2).ToString.StartsWith("HAB_KOPF_DEF.") Then
                    ' Empty fragments, such as those vetoed by runCustProc, are skipped.
                    If tmpValSQL <> "" Then sqlHabKopfDef = sqlHabKopfDef & IIf(sqlHabKopfDef = "", "", ",") & tmpValSQL
                ElseIf arlFields(i)(2).ToString.StartsWith("HAB_KOPF_KAT_ADRESS_HABART.") Then

                    ' A pair is recorded only when a habart is present and not "0". The category
                    ' still joins the IN list below, so an existing link with that category can
                    ' later end up deleted.
                    If tmpValSQL.Split(";")(1) <> "" And tmpValSQL.Split(";")(1) <> "0" Then

                        ' The first pair fills column 0; each further pair grows the second
                        ' dimension, the only one ReDim Preserve may change. For example, "5;3"
                        ' then "7;2" give {{5,7},{3,2}}.
                        If sqlCheckUpd(0, 0) <> "" Then
                            ReDim Preserve sqlCheckUpd(1, UBound(sqlCheckUpd, 2) + 1)
                        End If
                        sqlCheckUpd(0, UBound(sqlCheckUpd, 2)) = tmpValSQL.Split(";")(0)
                        sqlCheckUpd(1, UBound(sqlCheckUpd, 2)) = tmpValSQL.Split(";")(1)
                    End If
                    sqlHabKatAdressHabart = sqlHabKatAdressHabart & If(sqlHabKatAdressHabart = "", "", ",") & tmpValSQL.Split(";")(0)

                ElseIf arlFields(i)(2).ToString.StartsWith("HRD_") Then
                    If tmpValSQL <> "" Then
                        ' Takes the category number from the column name, for example "HRD_12.X"
                        ' gives "12.X", then "12" and finally 12. Prefixing "0" makes an empty
                        ' number parse as 0.
                        Dim tmpHRDKAT As String = Replace(arlFields(i)(2).ToString, "HRD_", "")
                        tmpHRDKAT = Strings.Left(tmpHRDKAT, tmpHRDKAT.IndexOf("."))
                        ' Built with the fragment as Name and the category as ID; the grouping
                        ' after the loop reads exactly those two members.
                        listHRD.Add(New MyList(tmpValSQL, CInt("0" & tmpHRDKAT)))
                    End If

                ElseIf arlFields(i)(2).ToString.StartsWith("HAB_LOS_KOPF.") AndAlso tmpValSQL <> "" Then
                    sqlHabLosKopf = sqlHabLosKopf & "," & tmpValSQL

                ElseIf arlFields(i)(2).ToString.StartsWith("POLTER.") Then
                    sqlPoltJob = sqlPoltJob & "," & tmpValSQL

                ElseIf arlFields(i)(2).ToString.StartsWith("POLTER_FREE.") Then
                    sqlPolterFree = sqlPolterFree & If(sqlPolterFree = "", "", ",") & tmpValSQL

                ElseIf arlFields(i)(2).ToString.StartsWith("GEO_POS_POLTER.") Then
                    ' These fields contribute no fragment; they only signal that the coordinates
                    ' in uctGeoPositionLat and uctGeoPositionLong must be written or removed.
                    PolterHasGeoPos = True

                ElseIf arlFields(i)(2).ToString.StartsWith("HAB.") Then
                    ' Splits at "=" into the target and the expression. Rows whose TYP is MANTEL
                    ' or HOEHEN keep their current value, and all other rows, including rows with
                    ' no T_ERFASSUNGSART, get the new one. This depends on the join-form UPDATE
                    ' HAB below.
                    If isHabData = True Then
                        Select Case arlFields(i)(2)
                            Case "HAB.ID_T_HOLZSORTE", "HAB.ID_T_HOLZART", "HAB.ID_T_GKL", "HAB.ID_T_STKL", "HAB.LAENGE"
                                Dim t() As String = Split(tmpValSQL, "=")
                                tmpValSQL = t(0) & "= CASE WHEN T_ERFASSUNGSART.TYP IN ('MANTEL','HOEHEN') THEN " & arlFields(i)(2) & " ELSE " & t(1) & " END"
                        End Select
                    End If
                    sqlHab = sqlHab & "," & tmpValSQL

                ElseIf arlFields(i)(2).ToString.StartsWith("HAB_ZUSATZ.") Then
                    sqlHabZusatz = sqlHabZusatz & IIf(sqlHabZusatz = "", "", ",") & tmpValSQL
                End If

            End If
        Next

        ' Assigning to the function name sets the return value. Statements are added in the order
        ' in which they must run.
        GenUpdSQL = New ArrayList

        ' The header gets a change stamp whenever the header, its def or its category links
        ' change, even when sqlHabKopf itself is empty.
        If sqlHabKopf <> "" Or sqlHabKopfDef <> "" Or sqlHabKatAdressHabart <> "" Then
            GenUpdSQL.Add(vbCrLf & "UPDATE HAB_KOPF Set HAB_KOPF.ID_USERS_ANDERUNG = " & C_SharedData.ID_User & "," &
                                                       "HAB_KOPF.DATUM_ANDERUNG = GETDATE() " &
                                                       sqlHabKopf & vbCrLf &
                                                       " WHERE HAB_KOPF.ID IN (SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander))")
        End If

        If sqlHabKopfDef <> "" Then
            ' Updates every HAB_KOPF_DEF row whose header is referenced by at least one selected
            ' HAB row.
            GenUpdSQL.Add(vbCrLf & "UPDATE HAB_KOPF_DEF Set " & sqlHabKopfDef &
                                   " WHERE ID_HAB_KOPF In (SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander) ) ")
        End If

        If sqlHabKatAdressHabart <> "" Then

            Dim arlHabKatAdressHabartUsed As New ArrayList
            Dim tmp_sql As String

            ' Finds the existing link rows of the affected headers for every category in the list,
            ' including those without a new habart.
            tmp_sql = "SELECT ID FROM HAB_KOPF_KAT_ADRESS_HABART" &
                     " WHERE ID_HAB_KOPF IN (SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander))" &
                     " AND ID_T_KAT_ADRESS IN (" & sqlHabKatAdressHabart & ")"

            With C_Data.Table(tmp_sql)
                For i = 0 To .Rows.Count - 1
                    If Not IsDBNull(.Rows(i)("ID")) Then arlHabKatAdressHabartUsed.Add(.Rows(i)("ID"))
                Next
            End With

            ' For each header and each pair, an existing row is reused while any remain; otherwise
            ' a new row is inserted. The rows come from one pool in query order, not matched by
            ' header or category. For example, with 2 headers, 1 pair and 1 existing row, the
            ' first header gets an UPDATE and the second an INSERT.
            If sqlCheckUpd(0, 0) <> "" Then
                With C_Data.Table("SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)")
                    For i2 = 0 To .Rows.Count - 1
                        'Wenn das Flag gesetzt wurde
                        For i = 0 To UBound(sqlCheckUpd, 2)
                            'Wenn noch kein Satz vorhanden ist dann Insert mit dem jeweils selben KatTyp und Adrart
                            If arlHabKatAdressHabartUsed.Count = 0 Then
                                tmp_sql = "INSERT INTO HAB_KOPF_KAT_ADRESS_HABART (ID_HAB_KOPF,ID_T_KAT_ADRESS,ID_T_HABART)" &
                                          " VALUES (" & .Rows(i2)("ID_HAB_KOPF") & "," & sqlCheckUpd(0, i) & "," & sqlCheckUpd(1, i) & ")"
                                GenUpdSQL.Add(vbCrLf & tmp_sql)
                            Else
                                'Wenn schon Einträge vorhanden sind, so wird Hab_Kopf_Kat_Adress_Habart update ansonst Insert
                                tmp_sql = "UPDATE HAB_KOPF_KAT_ADRESS_HABART SET" &
                                          " ID_HAB_KOPF = " & .Rows(i2)("ID_HAB_KOPF") & "," &
                                          "ID_T_KAT_ADRESS = " & sqlCheckUpd(0, i) & "," &
                                          "ID_T_HABART = " & sqlCheckUpd(1, i) &
                                          " WHERE HAB_KOPF_KAT_ADRESS_HABART.ID = " & arlHabKatAdressHabartUsed(0)
                                GenUpdSQL.Add(vbCrLf & tmp_sql)
                                ' Removes the row just reused, so the next pair takes the next one
                                ' and only unused rows remain for deletion.
                                arlHabKatAdressHabartUsed.Remove(arlHabKatAdressHabartUsed(0))
                            End If

                        Next
                    Next
                End With
            End If

            ' Existing link rows that no pair reused are deleted through the stored procedure, one
            ' call per ID.
            For i = 0 To arlHabKatAdressHabartUsed.Count - 1
                GenUpdSQL.Add("" & vbCrLf & "exec wfp_HAB_KOPF_KAT_ADRESS_HABART_DEL @ID = " & arlHabKatAdressHabartUsed(i))
            Next

        End If

        If listHRD.Count > 0 Then

            ' Groups the HRD fragments by category, so each category gets one INSERT and one
            ' UPDATE with its fragments joined by " ,".
            Dim listKatAdr = (From g In listHRD
                              Group g By vKatId = g.ID Into dataList = Group, Count()
                              Select AdrKatID = vKatId, sqlUpd = dataList.ToList()).ToList()

            For iKatAdr = 0 To listKatAdr.Count - 1

                Dim tmpKatAdrID As Integer = listKatAdr(iKatAdr).AdrKatID
                Dim tmpSqlAdd As String = ""
                For iHRD = 0 To listKatAdr(iKatAdr).sqlUpd.Count - 1
                    tmpSqlAdd &= If(tmpSqlAdd = "", "", " ,") & listKatAdr(iKatAdr).sqlUpd(iHRD).Name
                Next
                ' Creates the missing HAB_RECH_DATA row of this category for every selected HAB
                ' row that has none yet. It must precede the UPDATE, so that newly created rows
                ' receive the values too.
                GenUpdSQL.Add(vbCrLf & " INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG) SELECT HAB.ID," & tmpKatAdrID &
                              "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & " FROM HAB LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID " &
                              "AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & tmpKatAdrID & " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB FROM " &
                              "RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF WHERE RECH_KOPF.DATUM_STORNO IS NULL AND " &
                              "RECH_KOPF.ID_T_KAT_ADRESS = " & tmpKatAdrID & " GROUP BY RECH_HOLZ_HAB.ID_HAB) R ON R.ID_HAB = HAB_RECH_DATA.ID_HAB " &
                              "WHERE HAB_RECH_DATA.ID Is NULL AND R.ID_HAB IS NULL AND  HAB.ID IN ( SELECT ID FROM #tmp_Ander ) " &
                             "")

                ' Sets the fragments and the change stamp on this category's rows, skipping HAB
                ' rows found on a RECH_KOPF of this category with no DATUM_STORNO. OUTPUT collects
                ' the changed IDs, and the trailing SELECT returns them as a result set.
                GenUpdSQL.Add(vbCrLf & " DECLARE @IDS_CHANGED TABLE (ID INT)  " &
                              "UPDATE HAB_RECH_DATA SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",DATUM_ANDERUNG = GETDATE(), " & tmpSqlAdd & " OUTPUT INSERTED.ID INTO @IDS_CHANGED " &
                              "  FROM HAB LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID " &
                              "AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & tmpKatAdrID & " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB FROM " &
                              "RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF WHERE RECH_KOPF.DATUM_STORNO IS NULL AND " &
                              "RECH_KOPF.ID_T_KAT_ADRESS = " & tmpKatAdrID & " GROUP BY RECH_HOLZ_HAB.ID_HAB) R ON R.ID_HAB = HAB_RECH_DATA.ID_HAB " &
                              "WHERE R.ID_HAB IS NULL AND HAB.ID IN ( SELECT ID FROM #tmp_Ander )  SELECT ID FROM @IDS_CHANGED " &
                             "")
            Next

        End If

        If sqlHabLosKopf <> "" Then
            ' Targets the lot headers referenced by selected HAB rows. A NULL lot link from the
            ' LEFT JOIN matches nothing in the IN list.
            GenUpdSQL.Add(vbCrLf & "UPDATE HAB_LOS_KOPF Set HAB_LOS_KOPF.ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ", HAB_LOS_KOPF.DATUM_ANDERUNG = GETDATE() " & sqlHabLosKopf & " WHERE ID In (SELECT DISTINCT HAB_LOS_KOPF.ID AS ID_LOS_KOPF FROM HAB LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF WHERE HAB.ID IN (Select ID FROM #tmp_Ander))")
        End If

        ' POLTER is stamped when only free fields or only the geo position change, as well as for
        ' its own fields.
        If sqlPoltJob <> "" Or PolterHasGeoPos = True Or sqlPolterFree <> "" Then
            GenUpdSQL.Add(vbCrLf & "UPDATE POLTER Set POLTER.ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",POLTER.DATUM_ANDERUNG = GETDATE() " & sqlPoltJob & " WHERE ID In (Select DISTINCT ID_POLTER FROM HAB WHERE HAB.ID In (Select ID FROM #tmp_Ander))  ")
        End If

        If sqlPolterFree <> "" Then
            ' POLTER_FREE rows are keyed by ID_POLTER, not by their own ID.
            GenUpdSQL.Add(vbCrLf & "UPDATE POLTER_FREE SET  " & sqlPolterFree & " WHERE ID_POLTER In (Select DISTINCT ID_POLTER FROM HAB WHERE HAB.ID In (Select ID FROM #tmp_Ander))  ")
        End If

        If PolterHasGeoPos Then
            ' A point is written only when both coordinates are filled; otherwise the polters' geo
            ' positions are removed.
            If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
                Dim tmpGeoEdit As New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
                ' The point is built from the WGS84 coordinates in the SRID held in the option
                ' STANDART_SRID, and GetSQL_Geometry_Point renders it as SQL text.
                Dim tmpGeoPosition As New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))

                ' Polters that already have a geo row get that row updated in place.
                sql = "UPDATE GEO_POSITION Set DATUM_ANDERUNG =GETDATE(), ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ", GEO = " & tmpGeoPosition.GetSQL_Geometry_Point(New GalleZa.GeoPoint(CStr(tmpGeoEdit.Latitude), CStr(tmpGeoEdit.Longitude))) & " WHERE ID In (Select ID_GEO_POSITION FROM POLTER WHERE ID In (Select DISTINCT ID_POLTER FROM HAB WHERE ID In (Select ID FROM #tmp_Ander)) And ID_GEO_POSITION Is Not NULL)"
                GenUpdSQL.Add(vbCrLf & sql)
                ' Polters without a geo row are found now, when the statements are generated, not
                ' when they run.
                sql = "Select ID FROM POLTER WHERE ID In (Select DISTINCT ID_POLTER FROM HAB WHERE ID In (Select ID FROM #tmp_Ander)) And ID_GEO_POSITION Is NULL"
                With C_Data.Table(sql)
                    For i = 0 To .Rows.Count - 1
                        ' INSERT and link share one string, so SCOPE_IDENTITY in the same batch
                        ' returns the row that was just inserted.
                        sql = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG, ID_USERS, DATUM, DATUM_ANDERUNG, GEO)  VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE() , GETDATE() , " & tmpGeoPosition.GetSQL_Geometry_Point(New GalleZa.GeoPoint(CStr(tmpGeoEdit.Latitude), CStr(tmpGeoEdit.Longitude))) & ")  UPDATE POLTER Set ID_GEO_POSITION = (Select SCOPE_IDENTITY()) WHERE ID = " & .Rows(i)("ID")
                        GenUpdSQL.Add(vbCrLf & sql)
                    Next
                End With

            Else
                Dim sql_IDS_GeoPosToDel As String = ""
                ' The geo IDs are collected before the UPDATE below, because after it the POLTER
                ' rows no longer point to them.
                With C_Data.Table("SELECT ID_GEO_POSITION FROM POLTER WHERE ID IN (SELECT DISTINCT ID_POLTER FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)) AND ID_GEO_POSITION IS NOT NULL")
                    For i = 0 To .Rows.Count - 1
                        sql_IDS_GeoPosToDel &= If(sql_IDS_GeoPosToDel = "", "", ",") & .Rows(i)("ID_GEO_POSITION")
                    Next
                End With
                sql = " UPDATE POLTER SET ID_GEO_POSITION = NULL WHERE ID IN (SELECT DISTINCT ID_POLTER FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander))"
                If sql_IDS_GeoPosToDel <> "" Then
                    sql &= " DELETE FROM GEO_POSITION WHERE ID IN (" & sql_IDS_GeoPosToDel & ")"
                End If
                ' Detaches the links first and then deletes the collected rows; when no polter had
                ' a position, only the detach runs.
                GenUpdSQL.Add(sql)
            End If

        End If

        ' HAB is stamped even when only HAB_ZUSATZ changes.
        If sqlHab <> "" Or sqlHabZusatz <> "" Then
            If isHabData = True Then
                ' The join form makes T_ERFASSUNGSART.TYP visible to the CASE guards added while
                ' routing HAB fields. The LEFT JOIN still updates rows without an erfassungsart.
                GenUpdSQL.Add(vbCrLf & "UPDATE HAB SET HAB.ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ", HAB.DATUM_ANDERUNG = GETDATE() " & sqlHab & " " &
                          "FROM HAB INNER JOIN #tmp_Ander ON #tmp_Ander.ID = HAB.ID " &
                          "LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART")
            Else
                GenUpdSQL.Add(vbCrLf & "UPDATE HAB SET HAB.ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ", HAB.DATUM_ANDERUNG = GETDATE() " & sqlHab & " WHERE ID IN (SELECT ID FROM #tmp_Ander)  ")

            End If
        End If

        If sqlHabZusatz <> "" Then
            ' HAB_ZUSATZ rows are matched by ID_HAB.
            GenUpdSQL.Add(vbCrLf & "UPDATE HAB_ZUSATZ SET " & sqlHabZusatz & " WHERE ID_HAB In (SELECT ID FROM #tmp_Ander) ")
        End If

    End Function

    ''' <summary>
    ''' Accepts a comma or a dot as the decimal mark and returns invariant text, for example "1,5"
    ''' gives "1.5" and "1e3" gives "1000". Text with thousands separators such as "1.234,5" turns
    ''' into "1.234.5", which fails to parse and throws FormatException.
    ''' </summary>
    Private Shared Function ToSqlNumber(ByVal pValue As Object) As String
        Dim tmpNumber As Decimal = Decimal.Parse(Replace(CStr(pValue), ",", "."), NumberStyles.Float, CultureInfo.InvariantCulture)
        Return tmpNumber.ToString(CultureInfo.InvariantCulture)
    End Function

End Class
