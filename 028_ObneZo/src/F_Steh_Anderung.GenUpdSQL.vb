' Builds batch UPDATE statements for STEH_PROTOKOLL and its header table STEH_PROTOKOLL_KOPF from
' the editors on this form, and handles the ribbon buttons. FillFields registers each unlocked
' editor in arlFields as {control, tab caption, qualified column, numeric key}, and
' arlUnlockFileds holds the keys the user has ticked. GenUpdSQL walks arlFields, keeps only ticked
' entries, turns each editor value into a SQL assignment, and groups the assignments by table.
' Both statements restrict their rows through the temp table #tmp_Ander, which must exist on the
' same connection when they run. Models hands the ticked key list to the model dialog.
Imports DevExpress.XtraEditors.Filtering.Templates
Imports WfpAI.AI_TRIGGER
Imports CalbeTra.c_format
Imports ObraBex.c_DlgMessage
Imports ObraBex.c_Help
Imports ObraBex.ucText
Imports ObraBex.ucUseData
Imports GalleZa.c_GeoBase
Imports GalleZa.c_GeoGlobal
Imports GalleZa.F_GeoCreateElements
Imports GalleZa.F_NewTableElement
Partial Public Class F_Steh_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Erzeugt das Update Statement für alle angehakten Felder
    ''' </summary>
    Private Function GenUpdSQL() As ArrayList
        ' Assignments for STEH_PROTOKOLL; each piece is prefixed with a comma, so the string
        ' starts with a leading comma once it is non-empty.
        Dim lcSets As String = ""
        ' Assignments for STEH_PROTOKOLL_KOPF, built with the same leading-comma scheme as lcSets.
        Dim lcSetsKopf As String = ""
        ' Item(3) of each entry is the numeric key that FillFields assigned, and it is compared
        ' with the ticked keys in arlUnlockFileds.
        For intI As Integer = 0 To arlFields.Count - 1
            'nur angehakte Felder übernehmen
            If arlUnlockFileds.IndexOf(arlFields(intI).Item(3)) <> -1 Then
                Dim lcWert As String = ""
                ' The value is formatted according to the runtime type name of the editor in
                ' Item(0), and Item(2) supplies the qualified column name.
                Select Case arlFields(intI).Item(0).GetType().FullName
                    Case "ObraBex.ucText"
                        If arlFields.Item(intI).Item(0).Value.ToString = "" Then   'Null - Textfelder setzen
                            lcWert = arlFields.Item(intI).Item(2) & " = NULL"
                        Else
                            ' Single quotes are doubled so the text stays inside one SQL string
                            ' literal, e.g. O'Brien becomes 'O''Brien'.
                            lcWert = arlFields.Item(intI).Item(2) & " = '" & arlFields(intI).Item(0).Value.Replace("'", "''") & "'"
                        End If
                    Case "ObraBex.ucRTF"
                        ' IIf evaluates both branches, so Value.Replace runs even when the value
                        ' is empty.
                        lcWert = arlFields.Item(intI).Item(2) & " = " & IIf(arlFields.Item(intI).Item(0).Value.ToString = "", "NULL", "'" & arlFields(intI).Item(0).Value.Replace("'", "''") & "'")

                    Case "ObraBex.ucHelp"
                        ' ValueID is inserted without quotes, so it has to be a numeric key.
                        lcWert = arlFields.Item(intI).Item(2) & " = " & IIf(arlFields.Item(intI).Item(0).ValueID.ToString = "", "NULL", arlFields.Item(intI).Item(0).ValueID)
                    Case "ObraBex.ucDate"
                        lcWert = arlFields.Item(intI).Item(2) & " = " & IIf(arlFields.Item(intI).Item(0).Value.ToString = "", "NULL", CalbeTra.c_format.TransDate_toSQL(arlFields.Item(intI).Item(0).Value))
                    Case "ObraBex.ucCheckbox"
                        lcWert = arlFields.Item(intI).Item(2) & " = " & IIf(arlFields.Item(intI).Item(0).ValueChecked, 1, 0)
                    Case "ObraBex.ucNumber"
                        If arlFields.Item(intI).Item(0).Value.ToString = "" Then   'Null - Textfelder setzen
                            lcWert = arlFields.Item(intI).Item(2) & " = NULL"
                        Else
                            ' Decimal commas become dots for SQL, e.g. "12,5" becomes 12.5.
                            lcWert = arlFields.Item(intI).Item(2) & " = " & Replace(CStr(arlFields.Item(intI).Item(0).Value), ",", ".")
                        End If

                    Case "DevExpress.XtraEditors.ToggleSwitch"
                        lcWert = arlFields.Item(intI).Item(2) & " = " & IIf(arlFields(intI).Item(0).ison, 1, 0)

                    Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                        ' This branch stores only the item's ID, with no "column =" prefix.
                        lcWert = arlFields.Item(intI).Item(0).value.ID

                    Case Else
                        MsgBox("Error")
                End Select

                'zusammensetzen je Tabelle
                If arlFields.Item(intI).Item(2).ToString.StartsWith("STEH_PROTOKOLL_KOPF.") Then
                    lcSetsKopf &= "," & lcWert
                ElseIf arlFields.Item(intI).Item(2).ToString.StartsWith("STEH_PROTOKOLL.") Then
                    lcSets &= "," & lcWert
                End If
            End If
        Next

        'UpdateStatement zusammensetzen
        Dim arlSQL As New ArrayList
        If lcSetsKopf <> "" Then
            ' The header update also records the current user and GETDATE(). Its comma list is
            ' appended after those two columns, so the leading comma of lcSetsKopf is kept. Only
            ' headers referenced by protocol rows listed in #tmp_Ander are changed.
            arlSQL.Add(vbCrLf + "UPDATE STEH_PROTOKOLL_KOPF Set STEH_PROTOKOLL_KOPF.ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User & ",STEH_PROTOKOLL_KOPF.DATUM_ANDERUNG = GETDATE() " & lcSetsKopf & vbCrLf & " WHERE STEH_PROTOKOLL_KOPF.ID IN (SELECT ID_STEH_PROTOKOLL_KOPF FROM STEH_PROTOKOLL WHERE ID IN (Select ID FROM #tmp_Ander))")
        End If
        If lcSets <> "" Then
            ' Mid(...,2) removes the leading comma, e.g. ",A = 1,B = 2" becomes "A = 1,B = 2".
            arlSQL.Add(vbCrLf + "UPDATE STEH_PROTOKOLL SET " & Mid(lcSets, 2) & " WHERE ID IN (SELECT ID FROM #tmp_Ander)  ")
        End If

        ' The list holds zero, one or two statements, with the header update always first when
        ' present.
        Return arlSQL

    End Function
    ''' <summary>
    ''' Converts a raw value to a SQL literal by its runtime type name. Any type not listed falls
    ''' through to "NULL", and a Nothing argument fails on GetType.
    ''' </summary>
    Private Function FormatSQLfield(pObj As Object) As String
        Dim strFeldInhalt As String = "NULL"

        Select Case pObj.GetType.Name
            Case "String"
                ' An empty string becomes NULL. Otherwise the value is quoted with its single
                ' quotes doubled.
                strFeldInhalt = IIf(pObj.ToString = "", "NULL", String.Format("'{0}'", Replace(CStr(pObj), "'", "''")))

            Case "DateTime"
                If pObj.ToString = "" Then
                    strFeldInhalt = "NULL"
                Else
                    ' The date is first rendered as dd.MM.yyyy text, which is the form
                    ' TransDate_toSQL receives here; the time of day is dropped.
                    strFeldInhalt = CalbeTra.c_format.TransDate_toSQL(CalbeTra.c_format.to_string(pObj, "dd.MM.yyyy"))
                End If

            Case "Int32", "Int64"
                strFeldInhalt = IIf(pObj.ToString = "", "NULL", pObj)

            Case "Decimal", "Double"
                ' A culture using decimal commas yields e.g. "3,75", which becomes 3.75.
                strFeldInhalt = IIf(pObj.ToString = "", "NULL", pObj.ToString.Replace(",", "."))

            Case "Boolean"
                strFeldInhalt = IIf(pObj = True, 1, 0)

            Case "DBNull"
                strFeldInhalt = "NULL"
        End Select

        Return strFeldInhalt
    End Function
    ''' <summary>
    ''' Registers only editors whose ValueLock is False. The fourth element is the key that ties an
    ''' entry to arlUnlockFileds, and the third gives the table-qualified column that decides which
    ''' UPDATE the value goes into.
    ''' </summary>
    Private Sub FillFields()
        'Kopfinfo
        If ucdProtokoll.ValueLock = False Then arlFields.Add(New Object() {ucdProtokoll, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.DATUM", 5})
        If uchFWJ.ValueLock = False Then arlFields.Add(New Object() {uchFWJ, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_FWJ", 85})
        If uctZusatzText.ValueLock = False Then arlFields.Add(New Object() {uctZusatzText, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ZUSATZTEXT", 11})
        If uchAuftragKopf.ValueLock = False Then arlFields.Add(New Object() {uchAuftragKopf, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_AUFTRAG_KOPF", 67})
        If uchWaldbesitzer.ValueLock = False Then arlFields.Add(New Object() {uchWaldbesitzer, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_ADR_WB", 14})
        If uchQuasator.ValueLock = False Then arlFields.Add(New Object() {uchQuasator, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_QUASATOR", 87})
        If uchGemarkung.ValueLock = False Then arlFields.Add(New Object() {uchGemarkung, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_GEMARKUNG", 90})
        If ucrBemerkungIntern.ValueLock = False Then arlFields.Add(New Object() {ucrBemerkungIntern, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.BEMERKUNG_INTERN", 12})
        If ucrBemerkungExtern.ValueLock = False Then arlFields.Add(New Object() {ucrBemerkungExtern, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.BEMERKUNG_EXTERN", 97})
        If uchRelTable1.ValueLock = False Then arlFields.Add(New Object() {uchRelTable1, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE1", 15})
        If uchRelTable2.ValueLock = False Then arlFields.Add(New Object() {uchRelTable2, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE2", 17})
        If uchRelTable3.ValueLock = False Then arlFields.Add(New Object() {uchRelTable3, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE3", 19})
        If uchRelTable4.ValueLock = False Then arlFields.Add(New Object() {uchRelTable4, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE4", 21})
        If uchRelTable5.ValueLock = False Then arlFields.Add(New Object() {uchRelTable5, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE5", 23})
        If uchRelTable6.ValueLock = False Then arlFields.Add(New Object() {uchRelTable6, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE6", 25})
        If uchRelTable7.ValueLock = False Then arlFields.Add(New Object() {uchRelTable7, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE7", 27})
        If uchRelTable8.ValueLock = False Then arlFields.Add(New Object() {uchRelTable8, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE8", 29})
        If uchRelTable9.ValueLock = False Then arlFields.Add(New Object() {uchRelTable9, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE9", 31})
        If uchRelTable10.ValueLock = False Then arlFields.Add(New Object() {uchRelTable10, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE10", 33})
        If uchRelTable11.ValueLock = False Then arlFields.Add(New Object() {uchRelTable11, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE11", 35})
        If uchRelTable12.ValueLock = False Then arlFields.Add(New Object() {uchRelTable12, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE12", 37})
        If uchRelTable13.ValueLock = False Then arlFields.Add(New Object() {uchRelTable13, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE13", 39})
        If uchRelTable14.ValueLock = False Then arlFields.Add(New Object() {uchRelTable14, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE14", 41})
        If uchRelTable15.ValueLock = False Then arlFields.Add(New Object() {uchRelTable15, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE15", 43})
        If uchRelTable16.ValueLock = False Then arlFields.Add(New Object() {uchRelTable16, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_RELTABLE16", 45})
        If uchProjekt.ValueLock = False Then arlFields.Add(New Object() {uchProjekt, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_KLR_PROJEKT", 49})
        If uchBetriebsNr.ValueLock = False Then arlFields.Add(New Object() {uchBetriebsNr, xtpStehProtokollKopf.Text, "STEH_PROTOKOLL_KOPF.ID_T_KLR_BETRIEBSNR", 51})

        'Stammdaten
        If uchNA.ValueLock = False Then arlFields.Add(New Object() {uchNA, xtpStamm.Text, "STEH_PROTOKOLL.ID_T_NA", 59})
        If uchKalamitat.ValueLock = False Then arlFields.Add(New Object() {uchKalamitat, xtpStamm.Text, "STEH_PROTOKOLL.ID_T_KALAMITAET", 60})
        If uctParzelle.ValueLock = False Then arlFields.Add(New Object() {uctParzelle, xtpStamm.Text, "STEH_PROTOKOLL.PARZELLE", 61})

    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
    Private Sub bbiHIZ_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHIZ.ItemClick
        ' Opens F_IZ_Ribb with the key "ANDERUNG_STEH" and disposes it once RunMDI returns.
        Dim frm As New F_IZ_Ribb
        frm.RunMDI("ANDERUNG_STEH", 0, False, "")
        frm.Dispose()
    End Sub
    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        Modelle_Show()
    End Sub
    Private Sub Modelle_Show()

        ' The model number is read from the bar item's Name when it is numeric, and defaults to 0
        ' otherwise.
        Dim lintModell As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        Dim FModels As New CalneRio.F_ModelsDX
        ' The dialog gets strRelation, the ticked key list from Models and the current model
        ' number. InitModelle is then called with lintModell.
        FModels.Run(strRelation, Models(), lintModell)
        FModels.Dispose()

        InitModelle(lintModell)


    End Sub
    ''' <summary>
    ''' Joins the ticked keys with semicolons, e.g. {5, 61, 85} becomes "5;61;85". An empty list
    ''' gives an empty string.
    ''' </summary>
    Private Function Models() As String
        Dim lcSets As String = ""
        For intI As Integer = 0 To arlUnlockFileds.Count - 1
            lcSets &= IIf(lcSets = "", "", ";") & arlUnlockFileds.Item(intI)
        Next
        Return lcSets
    End Function

End Class
