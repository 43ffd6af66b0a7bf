' Handles an import model and model edits in this form. Saving an import model clears that model's
' old rows and rebuilds them from the newline- and tab-separated text in strModels, which lists
' MODELS_IMP_* tables. Small predicates sort the form's context by the leading characters of
' strRelation, and one also checks strModels. The ribbon handlers change the KU_UID or name of the
' model focused in tlModel and then call RefreshGrid with its Tag. Every edit handler first needs
' a focused node, and then either istKombiModel or AllowEditModel to allow the change.
Partial Public Class F_ModelsDX
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub SaveImportModel(ByVal ID_Models As Integer)
        '--Alle Daten zum Model_ID löschen
        If Mid(strRelation, 1, 9) = "IMP_KOPF_" Then
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_IMP_KOPF WHERE ID_MODELS = " & ID_Models)
        Else
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_IMP_T_HABART WHERE ID_MODELS = " & ID_Models)
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_IMP_T_HOZSORTE WHERE ID_MODELS = " & ID_Models)
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_IMP_T_HOZART WHERE ID_MODELS = " & ID_Models)
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_IMP_T_GKL WHERE ID_MODELS = " & ID_Models)
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_IMP_T_STKL WHERE ID_MODELS = " & ID_Models)
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_IMP_JALVEVIA_STKL WHERE ID_MODELS = " & ID_Models)
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_IMP_T_ME WHERE ID_MODELS = " & ID_Models)
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_IMP_T_NA WHERE ID_MODELS = " & ID_Models)
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_IMP_T_KALAMITAET WHERE ID_MODELS = " & ID_Models)
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_IMP_T_RINDENKENNZ WHERE ID_MODELS = " & ID_Models)
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_IMP_T_HOLZSORTE_SAEGE WHERE ID_MODELS = " & ID_Models)
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_IMP_T_HOLZSORTE_IND WHERE ID_MODELS = " & ID_Models)
        End If

        ' A line that equals a table name starts a section, and each later line up to the next
        ' table name is one tab-separated row for it; e.g. "MODELS_IMP_T_GKL" followed by
        ' "A<tab>3" gives VALUES (id,'A',3).
        Dim IMP_TABLE() As String = Split(strModels, vbNewLine)
        Dim Sql_TEXT As String = ""
        Dim CurrentTable As String = ""

        For idx As Integer = 0 To UBound(IMP_TABLE)

            Select Case IMP_TABLE(idx)
                Case "MODELS_IMP_T_HOZSORTE",
                     "MODELS_IMP_T_HOZART",
                     "MODELS_IMP_T_GKL",
                     "MODELS_IMP_T_STKL",
                     "MODELS_IMP_JALVEVIA_STKL",
                     "MODELS_IMP_T_ME",
                     "MODELS_IMP_KOPF",
                     "MODELS_IMP_T_NA",
                     "MODELS_IMP_T_KALAMITAET",
                     "MODELS_IMP_T_RINDENKENNZ",
                     "MODELS_IMP_T_HABART",
                     "MODELS_IMP_T_HOLZSORTE_SAEGE",
                     "MODELS_IMP_T_HOLZSORTE_IND"

                    ' Only the current section changes here. Sql_TEXT still holds the previous
                    ' row's statement, so Continue For is what stops that statement from running a
                    ' second time.
                    CurrentTable = IMP_TABLE(idx)
                    Continue For

                Case Else
                    ' Each case reads fixed field positions, so a row needs at least as many
                    ' tab-separated fields as its table uses. An empty line gives a single empty
                    ' field.
                    Dim IMP_FIELD() As String = Split(IMP_TABLE(idx), vbTab)

                    Select Case CurrentTable
                        Case "MODELS_IMP_T_HABART"
                            ' Text keys are wrapped in quotes with apostrophes doubled; the ID
                            ' field goes through SqlNumber so it is written as an
                            ' invariant-culture number.
                            Sql_TEXT = "INSERT INTO MODELS_IMP_T_HABART (ID_MODELS,HABART,ID_T_HABART) VALUES (" & ID_Models & ",'" & IMP_FIELD(0).Replace("'", "''") & "'," & SqlNumber(IMP_FIELD(1)) & ")"
                        Case "MODELS_IMP_T_HOZSORTE"
                            Sql_TEXT = "INSERT INTO MODELS_IMP_T_HOZSORTE (ID_MODELS,HS,ID_T_HOLZSORTE) VALUES (" & ID_Models & ",'" & IMP_FIELD(0).Replace("'", "''") & "'," & SqlNumber(IMP_FIELD(1)) & ")"
                        Case "MODELS_IMP_T_HOZART"
                            Sql_TEXT = "INSERT INTO MODELS_IMP_T_HOZART (ID_MODELS,HA,ID_T_HOLZART) VALUES (" & ID_Models & ",'" & IMP_FIELD(0).Replace("'", "''") & "'," & SqlNumber(IMP_FIELD(1)) & ")"
                        Case "MODELS_IMP_T_GKL"
                            Sql_TEXT = "INSERT INTO MODELS_IMP_T_GKL (ID_MODELS,GKL,ID_T_GKL) VALUES (" & ID_Models & ",'" & IMP_FIELD(0).Replace("'", "''") & "'," & SqlNumber(IMP_FIELD(1)) & ")"
                        Case "MODELS_IMP_T_STKL"
                            Sql_TEXT = "INSERT INTO MODELS_IMP_T_STKL (ID_MODELS,STKL,ID_T_STKL) VALUES (" & ID_Models & ",'" & IMP_FIELD(0).Replace("'", "''") & "'," & SqlNumber(IMP_FIELD(1)) & ")"
                        Case "MODELS_IMP_JALVEVIA_STKL"
                            ' The four range bounds accept a decimal comma: "12,5" becomes "12.5"
                            ' and SqlNumber returns 12.5. An empty bound is stored as NULL, but
                            ' the STKL ID in field 4 is required.
                            Sql_TEXT = "INSERT INTO MODELS_IMP_JALVEVIA_STKL (ID_MODELS,DM_VON,DM_BIS,ZD_VON,ZD_BIS,ID_T_STKL) VALUES (" & ID_Models & "," & If(IMP_FIELD(0) = "", "NULL", SqlNumber(IMP_FIELD(0).Replace(",", "."))) & "," & If(IMP_FIELD(1) = "", "NULL", SqlNumber(IMP_FIELD(1).Replace(",", "."))) & "," & If(IMP_FIELD(2) = "", "NULL", SqlNumber(IMP_FIELD(2).Replace(",", "."))) & "," & If(IMP_FIELD(3) = "", "NULL", SqlNumber(IMP_FIELD(3).Replace(",", "."))) & "," & SqlNumber(IMP_FIELD(4)) & ")"
                        Case "MODELS_IMP_T_NA"
                            Sql_TEXT = "INSERT INTO MODELS_IMP_T_NA (ID_MODELS,NUTZ,ID_T_NA) VALUES (" & ID_Models & ",'" & IMP_FIELD(0).Replace("'", "''") & "'," & SqlNumber(IMP_FIELD(1)) & ")"
                        Case "MODELS_IMP_T_KALAMITAET"
                            Sql_TEXT = "INSERT INTO MODELS_IMP_T_KALAMITAET (ID_MODELS,KAL,ID_T_KALAMITAET) VALUES (" & ID_Models & ",'" & IMP_FIELD(0).Replace("'", "''") & "'," & SqlNumber(IMP_FIELD(1)) & ")"
                        Case "MODELS_IMP_T_RINDENKENNZ"
                            Sql_TEXT = "INSERT INTO MODELS_IMP_T_RINDENKENNZ (ID_MODELS,ENTR,ID_T_RINDENKENNZ) VALUES (" & ID_Models & ",'" & IMP_FIELD(0).Replace("'", "''") & "'," & SqlNumber(IMP_FIELD(1)) & ")"
                        Case "MODELS_IMP_T_ME"
                            Sql_TEXT = "INSERT INTO MODELS_IMP_T_ME (ID_MODELS,ME,ID_T_ME) VALUES (" & ID_Models & ",'" & IMP_FIELD(0).Replace("'", "''") & "'," & SqlNumber(IMP_FIELD(1)) & ")"
                        Case "MODELS_IMP_KOPF"
                            ' FIXTEXT is optional: an empty third field stores NULL, otherwise a
                            ' quoted string.
                            Sql_TEXT = "INSERT INTO MODELS_IMP_KOPF (ID_MODELS,FELD_XML,FELD_WFP,FIXTEXT) VALUES (" & ID_Models & ",'" & IMP_FIELD(0).Replace("'", "''") & "','" & IMP_FIELD(1).Replace("'", "''") & "'," & IIf(IMP_FIELD(2) = "", "NULL", "'" & IMP_FIELD(2).Replace("'", "''") & "'") & ")"
                        Case "MODELS_IMP_T_HOLZSORTE_SAEGE"
                            ' The target ID is optional here; an empty third field stores NULL.
                            Sql_TEXT = "INSERT INTO MODELS_IMP_T_HOLZSORTE_SAEGE (ID_MODELS,HA,GKL,ID_T_HOLZSORTE) VALUES (" & ID_Models & ",'" & IMP_FIELD(0).Replace("'", "''") & "','" & IMP_FIELD(1).Replace("'", "''") & "'," & If(IMP_FIELD(2) = "", "NULL", SqlNumber(IMP_FIELD(2))) & ")"
                        Case "MODELS_IMP_T_HOLZSORTE_IND"
                            Sql_TEXT = "INSERT INTO MODELS_IMP_T_HOLZSORTE_IND (ID_MODELS,HA,GKL,HS,ID_T_HOLZSORTE) VALUES (" & ID_Models & ",'" & IMP_FIELD(0).Replace("'", "''") & "','" & IMP_FIELD(1).Replace("'", "''") & "','" & IMP_FIELD(2).Replace("'", "''") & "'," & If(IMP_FIELD(3) = "", "NULL", SqlNumber(IMP_FIELD(3))) & ")"
                        Case Else
                            ' Rows under an unknown or missing section name produce no statement,
                            ' and clearing Sql_TEXT stops the previous row's statement from
                            ' running again.
                            Sql_TEXT = ""
                    End Select

            End Select

            ' Statements run one per row, in the order the lines appear in strModels.
            If Sql_TEXT <> "" Then
                DorlaVex.C_Data.ExecuteSQL(Sql_TEXT)
            End If
        Next

    End Sub

    Private Shared Function SqlNumber(ByVal value As String) As String
        ' Float style allows whitespace, a sign, a decimal point and an exponent, so "1e3" gives
        ' "1000". Decimal keeps trailing zeros, so "2.50" stays "2.50". A comma or any other text
        ' throws a FormatException.
        Return Decimal.Parse(value, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Function IsHABGrid() As Boolean
        ' Mid returns at most the first eight characters, so a relation shorter than the prefix
        ' never matches.
        Return Mid(strRelation, 1, 8) = "F_HAB_GC"
    End Function

    Private Function IsWarenGrid() As Boolean
        Return Mid(strRelation, 1, 8) = "F_Waren_"
    End Function


    Private Function IsAbschlag() As Boolean
        ' Both parts must hold: the relation prefix, and strModels starting with one of the three
        ' discount model names.
        Return (Mid(strRelation, 1, 9) = "ABSCHLAG_") AndAlso (Mid(strModels, 1, 13) = "RECH_ABSCHLAG" Or
                                                       Mid(strModels, 1, 16) = "VERTRAG_ABSCHLAG" Or
                                                       Mid(strModels, 1, 16) = "ANGEBOT_ABSCHLAG")
    End Function

    Private Function IsQuasatorGrid() As Boolean
        Return Mid(strRelation, 1, 10) = "F_QUASATOR"
    End Function

    Private Function IsImport() As Boolean
        ' Relations with the "IMP_KOPF_" prefix also count as import, the same prefix
        ' SaveImportModel uses to choose the header table.
        Return Mid(strRelation, 1, 7) = "IMPORT_" Or Mid(strRelation, 1, 9) = "IMP_KOPF_"
    End Function

    '--Modelle der Lager Apps
    Private Function IsBririvoAppKonfig() As Boolean
        ' This is an exact match on the whole relation, unlike the prefix checks above.
        Return strRelation = "BRIRIVO_APP_CONFIG"
    End Function
    '--Modelle Cockpit
    Private Function IsCockpit() As Boolean
        Return strRelation = "VIEW_COCKPIT"
    End Function

    Private Sub bbiKU_UID_Default_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKU_UID_Default.ItemClick

        If tlModel.FocusedNode Is Nothing Then Exit Sub

        ' Prefixing "0" makes an empty Tag convert to 0, and "12" becomes "012", which converts to
        ' 12. OrElse skips AllowEditModel when istKombiModel is set.
        If Not (istKombiModel OrElse AllowEditModel(CInt("0" + tlModel.FocusedNode.Tag.ToString))) Then
            Exit Sub
        End If

        ' Writes strKuUidModels with apostrophes doubled and records the current user and the
        ' server time as the last change.
        DorlaVex.C_Data.ExecuteSQL("UPDATE MODELS SET KU_UID = '" & Replace(strKuUidModels, "'", "''") &
                     "', ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User.ToString &
                     ", DATUM_ANDERUNG = GETDATE()" &
                     " WHERE ID = " & tlModel.FocusedNode.Tag)
        RefreshGrid(tlModel.FocusedNode.Tag)

    End Sub

    Private Sub bbiKU_UID_Null_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKU_UID_Null.ItemClick

        If tlModel.FocusedNode Is Nothing Then Exit Sub

        If Not (istKombiModel OrElse AllowEditModel(CInt("0" + tlModel.FocusedNode.Tag.ToString))) Then
            Exit Sub
        End If

        ' Clears KU_UID and records the user and time in the same way as the default handler.
        DorlaVex.C_Data.ExecuteSQL("UPDATE MODELS SET KU_UID = NULL" &
                        ", ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User.ToString &
                        ", DATUM_ANDERUNG = GETDATE()" &
                        " WHERE ID = " & tlModel.FocusedNode.Tag)

        RefreshGrid(tlModel.FocusedNode.Tag)

    End Sub

    Private Sub bbiKU_UID_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKU_UID.ItemClick

        If tlModel.FocusedNode Is Nothing Then Exit Sub

        If Not (istKombiModel OrElse AllowEditModel(CInt("0" + tlModel.FocusedNode.Tag.ToString))) Then
            Exit Sub
        End If

        Dim strOutput As String = ""
        ' Column 5 of the focused node fills the input box with its starting value.
        strOutput = tlModel.FocusedNode.Item(5).ToString

        Dim frmText As New F_InputBox
        ' The box reopens until the entry is at most 20 characters; cancelling disposes the dialog
        ' and leaves the row unchanged.
        Do
            If Not frmText.Run("", bbiKU_UID.Caption & ":", strOutput, "") Then frmText.Dispose() : Exit Sub
            If Len(strOutput) <= 20 Then
                Exit Do
            Else
                LanviVo.C_MssgBox.Meldung("IN-GL-39{20}", LanviVo.ucMssgBoxTyp.OK, "", "")
            End If
        Loop
        frmText.Dispose()

        ' An empty entry stores NULL instead of an empty string.
        DorlaVex.C_Data.ExecuteSQL("UPDATE MODELS SET KU_UID = " & IIf(strOutput = "", "NULL", "'" & strOutput.Replace("'", "''") & "'") & " ," &
                       " ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User.ToString & "," &
                       " DATUM_ANDERUNG = GETDATE()" &
                       " WHERE ID = " & tlModel.FocusedNode.Tag)

        RefreshGrid(tlModel.FocusedNode.Tag)

    End Sub

    Private Sub tlModel_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tlModel.ShowingEditor
        ' Access to sender is late bound. The S and L cells cannot be edited on nodes whose G
        ' value is true, unless istGlobalModel is set.
        Select Case sender.focusedcolumn.fieldname
            Case "S", "L"
                If sender.focusednode.item("G") AndAlso Not istGlobalModel Then
                    e.Cancel = True
                    Exit Sub
                End If
        End Select
    End Sub
    Private Sub bbiRename_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRename.ItemClick

        If tlModel.FocusedNode Is Nothing Then Exit Sub

        If Not (istKombiModel OrElse AllowEditModel(CInt("0" + tlModel.FocusedNode.Tag.ToString))) Then
            Exit Sub
        End If

        Dim strOutput As String = ""
        strOutput = tlModel.FocusedNode.Item("NAME").ToString

        Dim frmText As New F_InputBox
        Do
            ' The limit of 40 is passed to the dialog and checked again below, which shows
            ' IN-GL-39 for longer names.
            If Not frmText.Run("", ColString("221") & ":", strOutput, "", 40) Then frmText.Dispose() : Exit Sub
            ' An empty name cancels the rename.
            If strOutput = "" Then frmText.Dispose() : Exit Sub
            If Len(strOutput) <= 40 Then
                Exit Do
            Else
                LanviVo.C_MssgBox.Meldung("IN-GL-39{40}", LanviVo.ucMssgBoxTyp.OK, "", "")
            End If
        Loop
        frmText.Dispose()

        ' The check ignores case and runs over every top-level node, including the focused one, so
        ' entering "ALT" for a model named "Alt" is also rejected with FE-GL-57.
        For i As Integer = 0 To tlModel.Nodes.Count - 1
            If CStr(tlModel.Nodes(i).Item("NAME")).ToUpper = strOutput.ToUpper Then
                LanviVo.C_MssgBox.Meldung("FE-GL-57", LanviVo.ucMssgBoxTyp.Warnung, "", "")
                Exit Sub
            End If
        Next i


        ' This update targets strTable, not MODELS. Prefixing the Tag with "0" turns "15" into
        ' "015" and an empty Tag into 0.
        DorlaVex.C_Data.ExecuteSQL("UPDATE " & strTable & " SET NAME = '" & Replace(strOutput, "'", "''") & "', " &
             " DATUM_ANDERUNG = GETDATE()  , " &
             "ID_USERS_ANDERUNG = " & CStr(LanviVo.C_SharedData.ID_User) &
             " WHERE ID = 0" & tlModel.FocusedNode.Tag.ToString)

        RefreshGrid(tlModel.FocusedNode.Tag)

    End Sub

End Class
