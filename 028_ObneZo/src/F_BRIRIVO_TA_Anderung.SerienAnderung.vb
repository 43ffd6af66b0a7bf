' Runs a batch change over the transport orders whose IDs are in the temp table #tmp_Ander. The
' user unlocks chosen fields and enters values, and the form executes the update statements that
' GenUpdSQL builds from them. Each order is then passed to CustUpdOnSerienanderung and
' CustPrufungOnSave. Orders that pass the check are saved through save_JALVEVIA_Data with status
' 20, or 30 when cancelled, and optionally flagged for sending. The shared lists arlFields and
' arlUnlockFileds decide which controls are editable: ShowFieldChooser lets the user choose them
' and LockFields applies the result.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports LanviVo
Imports CalbeTra
Imports RalraRix
Imports ObraBex
Imports DorlaVex
Imports MidetorFirm
Imports MidetorLocCore
Imports ObneZo.fn_val
Imports CalneRio
Imports SoltaRo

Partial Public Class F_BRIRIVO_TA_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Edit Combobox"
    ''' <summary>
    ''' Supplies the address lookup rows for the creator field, restricted by the ACL returned from
    ''' GetAclID.
    ''' </summary>
    Private Sub uchAdrErsteller_ValueDataSource() Handles uchAdrErsteller.ValueDataSource

        Dim strTable, strWhere As String

        ' MainFromWhere fills strTable and strWhere for the ADR_JALVEVIA_5_HELP selection, so the
        ' query below uses the same source and filter as the search dialog.
        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_5_HELP", strTable, strWhere, GetAclID)

        ' The WHERE keyword is only appended when a filter came back, so an empty filter lists
        ' every row of the source.
        LanviVo.C_Comm.uchSQL(uchAdrErsteller, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strTable & IIf(strWhere = "", "", " WHERE " & strWhere))

    End Sub

    ''' <summary>
    ''' Ctrl-press opens the full address search. Setting ValuePressCtrlOK to "ID" happens only when
    ''' the dialog returns True, so a cancelled search leaves the field as it was.
    ''' </summary>
    Private Sub uchAdrErsteller_ValuePressCtrl() Handles uchAdrErsteller.ValuePressCtrl

        Dim myform As New F_Adresse_Suchen

        If myform.Run(uchAdrErsteller.ValueID, "ADR_JALVEVIA_5_HELP", GetAclID) Then uchAdrErsteller.ValuePressCtrlOK = "ID"

        ' The dialog is disposed whether or not a selection was made.
        myform.Dispose()

    End Sub

    ''' <summary>
    ''' Wood types are offered only if they are not marked UNZULASSIG and are linked to the
    ''' currently selected Holzsorte, ordered by LDNR.
    ''' </summary>
    Private Sub uchHolzart_ValueDataSource() Handles uchHolzart.ValueDataSource

        Dim strWhere As String = ""
        Dim strSQL As String = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG   FROM T_HOLZART  LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 {0}  ORDER BY T_HOLZART.LDNR "

        ' The literal 0 is prefixed so an empty Holzsorte ID still yields valid SQL ("= 0",
        ' matching nothing). An ID of 12 gives "= 012", which SQL reads as 12.
        strWhere = " AND ID_T_HOLZSORTE = 0" & uchHolzsorte.ValueID

        LanviVo.C_Comm.uchSQL(uchHolzart, String.Format(strSQL, strWhere))

    End Sub

    ''' <summary>
    ''' Same pattern as the wood-type source, but for the GKL table through TSP_HS_GKL, also
    ''' filtered by the selected Holzsorte.
    ''' </summary>
    Private Sub uchGkl_ValueDataSource() Handles uchGKL.ValueDataSource

        Dim strWhere As String = ""
        Dim strSQL As String = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG   FROM T_GKL  LEFT JOIN TSP_HS_GKL ON ID_T_GKL = T_GKL.ID WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 {0}  ORDER BY T_GKL.LDNR "

        strWhere = " AND ID_T_HOLZSORTE = 0" & uchHolzsorte.ValueID

        LanviVo.C_Comm.uchSQL(uchGKL, String.Format(strSQL, strWhere))

    End Sub

    ''' <summary>
    ''' Refreshes the ACL, contract and Holzsorte header fields from the orders in #tmp_Ander. A
    ''' value is shown only when all selected orders share it.
    ''' </summary>
    Sub ValueDataRelated()
        Dim Data As DataTable

        ' Only fields that are locked (not being changed) or still empty are overwritten, so a
        ' value the user is entering is kept.
        If uchACLOrg.ValueLock Or uchACLOrg.Value = "" Then
            Data = C_Data.Table("SELECT DISTINCT TRANSPORTAUFTRAG.ID_ACL_ORG,ACL.KURZ, ACL.LANG FROM TRANSPORTAUFTRAG LEFT JOIN ACL ON ACL.ID = TRANSPORTAUFTRAG.ID_ACL_ORG WHERE TRANSPORTAUFTRAG.ID IN (SELECT ID FROM #tmp_Ander)")
            ' Exactly one distinct value across the orders is displayed. Zero or several distinct
            ' values clear the field, so no single value is shown for a mixed selection.
            If Data.Rows.Count = 1 Then
                uchACLOrg.ValueID = Data.Rows(0)("ID_ACL_ORG").ToString
                uchACLOrg.Value = Data.Rows(0)("KURZ").ToString
                uchACLOrg.ValueLong = Data.Rows(0)("LANG").ToString
            Else
                uchACLOrg.ValueID = ""
                uchACLOrg.Value = ""
                uchACLOrg.ValueLong = ""
            End If
            Data = Nothing
        End If

        If uchVertragKV.ValueLock Or uchVertragKV.Value = "" Then
            Data = C_Data.Table("SELECT DISTINCT TRANSPORTAUFTRAG.ID_VERTRAG_KOPF,VERTRAG_KOPF.NUMMER FROM TRANSPORTAUFTRAG LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = TRANSPORTAUFTRAG.ID_VERTRAG_KOPF WHERE TRANSPORTAUFTRAG.ID IN (SELECT ID FROM #tmp_Ander)")
            ' Only ID and number are set here; ValueLong is left untouched when one contract
            ' matches, but cleared otherwise.
            If Data.Rows.Count = 1 Then
                uchVertragKV.ValueID = Data.Rows(0)("ID_VERTRAG_KOPF").ToString
                uchVertragKV.Value = Data.Rows(0)("NUMMER").ToString
            Else
                uchVertragKV.ValueID = ""
                uchVertragKV.Value = ""
                uchVertragKV.ValueLong = ""
            End If
            Data = Nothing
        End If

        If uchHolzsorte.ValueLock Or uchHolzsorte.Value = "" Then
            Data = C_Data.Table("SELECT DISTINCT TRANSPORTAUFTRAG.ID_T_HOLZSORTE,T_HOLZSORTE.KURZ, T_HOLZSORTE.LANG FROM TRANSPORTAUFTRAG LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = TRANSPORTAUFTRAG.ID_T_HOLZSORTE WHERE TRANSPORTAUFTRAG.ID IN (SELECT ID FROM #tmp_Ander)")
            If Data.Rows.Count = 1 Then
                uchHolzsorte.ValueID = Data.Rows(0)("ID_T_HOLZSORTE").ToString
                uchHolzsorte.Value = Data.Rows(0)("KURZ").ToString
                uchHolzsorte.ValueLong = Data.Rows(0)("LANG").ToString
            Else
                uchHolzsorte.ValueID = ""
                uchHolzsorte.Value = ""
                uchHolzsorte.ValueLong = ""
            End If
            Data = Nothing
        End If

        ' GKL and wood type are revalidated last because their lookups filter on
        ' uchHolzsorte.ValueID, which may just have changed.
        uchGKL.ValueCheck()
        uchHolzart.ValueCheck()

    End Sub

#End Region

    ''' <summary>
    ''' Passes the form to C_Position.SaveFormDX on every close.
    ''' </summary>
    Private Sub F_Anderung_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub bbiAuswahlFields_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahlFields.ItemClick

        ShowFieldChooser()

    End Sub

    ''' <summary>
    ''' Clears all field values and re-applies the locks from the current unlock list without
    ''' opening the chooser.
    ''' </summary>
    Private Sub bbiLoschenAlles_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschenAlles.ItemClick

        LockFields(True)

    End Sub

    ''' <summary>
    ''' Shows the generated update statements without running them.
    ''' </summary>
    Private Sub bbiAbfrageAnzeigen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbfrageAnzeigen.ItemClick

        Dim arlSQL As ArrayList
        Dim i As Integer
        Dim strSQL As String

        arlSQL = GenUpdSQL()

        strSQL = ""

        ' Each statement is followed by a line break, and a further break is inserted before every
        ' statement after the first, so statements appear separated by a blank line.
        For i = 0 To arlSQL.Count - 1
            strSQL = strSQL & IIf(strSQL = "", "", vbCrLf) & arlSQL.Item(i) & vbCrLf
        Next

        If strSQL = "" Then strSQL = "Keine Felder."

        C_MssgBox.ucMssgBox(strSQL, ucMssgBoxTyp.Information, "", "")

    End Sub

    Private Sub bbiSerienAnderung_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick

        DoSerienAnderung(False)

    End Sub

    Private Sub bbiSerienAnderungSend_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienAnderungSend.ItemClick

        DoSerienAnderung(True)

    End Sub

    ''' <summary>
    ''' Returns False only when a required-field check fails. Otherwise it runs the updates,
    ''' post-processes every order in #tmp_Ander and reports how many orders were changed.
    ''' </summary>
    Private Function DoSerienAnderung(bolSend As Boolean) As Boolean

        Dim arlSQL As ArrayList
        Dim i As Integer
        Dim intRecords As Integer = -1
        Dim MsgAskCarrierChange As MsgBoxResult = MsgBoxResult.Ignore
        Dim TaOrgAll As DataTable = Nothing
        Dim intStatus As Integer

        If Not C_Layout.RequiredCheckDX("", gcKopf1) Then DoSerienAnderung = False : Exit Function
        If Not C_Layout.RequiredCheckDX("", gcKopf2) Then DoSerienAnderung = False : Exit Function

        ' GenUpdSQL builds the statement list; an empty list skips all updates and all
        ' post-processing.
        arlSQL = GenUpdSQL()

        For i = 0 To arlSQL.Count - 1
            ' The original transporter of every order is read once, before the first statement
            ' runs. That is why the load sits inside the loop ahead of ExecuteSQL: it is needed
            ' later to detect a carrier change. Missing transporters are read as 0.
            If Not uchTransporteur.ValueLock AndAlso IsNothing(TaOrgAll) Then TaOrgAll = C_Data.Table("SELECT TRANSPORTAUFTRAG.ID,ISNULL(TRANSPORTAUFTRAG.ID_ADR_TRANSPORTER,0) AS ID_ADR_TRANSPORTER FROM TRANSPORTAUFTRAG WHERE ID IN (SELECT ID FROM #tmp_Ander)")
            C_Data.ExecuteSQL(arlSQL.Item(i))
            ' intRecords stays -1 until the first statement that updates TRANSPORTAUFTRAG. The
            ' count is then taken once, as the number of distinct IDs in the temp table.
            If intRecords = -1 AndAlso InStr(arlSQL.Item(i).ToString.ToUpper, "UPDATE TRANSPORTAUFTRAG ") <> 0 Then
                intRecords = C_Data.Table("SELECT COUNT(DISTINCT ID) FROM TRANSPORTAUFTRAG WHERE ID IN (SELECT ID FROM #tmp_Ander)").Rows(0).Item(0)
            End If
        Next

        If arlSQL.Count > 0 Then

            ' bolChange is set whenever at least one statement was executed.
            bolChange = True

            Dim TaAll As DataTable

            TaAll = C_Data.Table("SELECT ID FROM #tmp_Ander")

            For i = 0 To TaAll.Rows.Count - 1

                Dim intTaID As Integer

                intTaID = TaAll.Rows(i).Item("ID")

                'Anlegen der Sendepositionen
                C_LogistikJALVEVIA_Comm.CustUpdOnSerienanderung(intTaID, JalveviaType.Transport.Table)

                Dim Pruef As Integer
                Dim AID_ADR_TRANSPORTER As String

                ' Pruef of 1 or more lets the order be saved; a lower value skips the order
                ' entirely, including the carrier-change handling.
                Pruef = C_BririvoTransport.CustPrufungOnSave(intTaID)

                AID_ADR_TRANSPORTER = ""
                ' Looks up the pre-update transporter for this order. An order not found in
                ' TaOrgAll yields 0, which becomes the string "0".
                If Not uchTransporteur.ValueLock Then AID_ADR_TRANSPORTER = TaOrgAll.AsEnumerable.Where(Function(Row) Row.Field(Of Integer)("ID") = intTaID).Select(Function(Row) Row.Field(Of Integer)("ID_ADR_TRANSPORTER")).FirstOrDefault

                If Pruef >= 1 Then
                    intStatus = 20
                    ' Cancelled orders are saved with status 30 and all others with 20.
                    If C_BririvoTransport.IsStorniertTransport(intTaID) Then
                        intStatus = 30
                    Else
                        intStatus = 20
                    End If

                    If Not uchTransporteur.ValueLock Then
                        ' Returns a row only if the order had a non-zero transporter before the
                        ' update, now has a different one, and was already sent (DATUM_SENDEN
                        ' set). Example: old transporter 5 and new 7 on a sent order gives one
                        ' row; an old value of 0 never does.
                        Dim TaAlt As DataTable = C_Data.Table("SELECT ID FROM TRANSPORTAUFTRAG WHERE '" & AID_ADR_TRANSPORTER & "' <> '0' AND ID_ADR_TRANSPORTER <>  " & AID_ADR_TRANSPORTER & " AND DATUM_SENDEN IS NOT NULL AND ID =" & intTaID) 'Kein '0' bei ID_ADR_TRANSPORTER
                        If TaAlt.Rows.Count > 0 Then 'geändert
                            ' Ignore means the user has not been asked yet. The first answer is
                            ' reused for every later order in this run, so the question appears at
                            ' most once.
                            If MsgAskCarrierChange = MsgBoxResult.Ignore Then
                                If C_MssgBox.Meldung("SI-LG-15 {" & ColString.Item("2179") & "}{" & uchTransporteur.ValueCaption & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                                    MsgAskCarrierChange = MsgBoxResult.Yes
                                Else
                                    MsgAskCarrierChange = MsgBoxResult.No
                                End If
                            End If
                            If MsgAskCarrierChange = MsgBoxResult.Yes Then
                                'Storno negativ befüllen
                                C_BririvoTransport.save_JALVEVIA_Data_StornoTransporter(Me, intTaID, AID_ADR_TRANSPORTER)
                            End If
                        End If
                    End If

                    ' Every order that passed the check is saved with its status. bolSend comes
                    ' from the button used, so the plain change button passes False and the Send
                    ' button passes True.
                    C_BririvoTransport.save_JALVEVIA_Data(Me, intTaID, intStatus, bolSend)

                End If

            Next

            TaAll = Nothing

        End If

        ' When no TRANSPORTAUFTRAG update ran, the message reports 0 instead of the sentinel -1.
        If intRecords = -1 Then intRecords = 0
        C_MssgBox.Meldung("IN-G1-20{" & intRecords & "}", ucMssgBoxTyp.Information, "", "")

        ' Header fields are refreshed from the now-updated orders.
        ValueDataRelated()

        DoSerienAnderung = True

    End Function

    ''' <summary>
    ''' Returns True only when the user confirms the column dialog. On confirmation, locks are
    ''' re-applied without clearing values and the buttons are enabled.
    ''' </summary>
    Private Function ShowFieldChooser() As Boolean

        ShowFieldChooser = False

        Dim myModConfig As CalbeTra.ModuleConfig = Special_ComboTypFill()

        Dim myFrm As New CalneRio.F_ColumnSelect
        Dim strMssg As String = C_Loc.MeldungText("IN-AD-05")

        ' The dialog receives arlUnlockFileds together with the field list built by
        ' Special_ComboTypFill.
        If myFrm.Run("TRANS_AUF", arlUnlockFileds, myModConfig, C_Loc.MeldungText("IN-G1-19"), strMssg) Then
            ShowFieldChooser = True
            LockFields(False)
            EnableButtons(True)
        End If

        myFrm.Dispose()

    End Function

    ''' <summary>
    ''' Builds the column list for the chooser from arlFields. Each entry holds the control at index
    ''' 0, its group at index 1 and its numeric field ID at index 3.
    ''' </summary>
    Private Function Special_ComboTypFill() As CalbeTra.ModuleConfig
        Special_ComboTypFill = New CalbeTra.ModuleConfig()

        Special_ComboTypFill.ModuleTag = "TRANS_AUF"

        For x = 0 To arlFields.Count - 1
            Select Case arlFields(x)(0).GetType.FullName
                ' For these input controls, the column caption comes from ValueCaption.
                Case "ObraBex.ucText",
                     "ObraBex.ucRTF",
                     "ObraBex.ucHelp",
                     "ObraBex.ucDate",
                     "ObraBex.ucCheckbox",
                     "ObraBex.ucNumber"
                    Special_ComboTypFill.AddColumn(New CalbeTra.ModuleConfigColumn(CInt(arlFields(x)(3)), CStr(arlFields(x)(0).ValueCaption)) With {.Group = CStr(arlFields(x)(1))})
                ' Time editors produce no column, so they cannot be chosen directly.
                Case "DevExpress.XtraEditors.TimeEdit"
                Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                    ' Checklist items take their caption from the name of the object stored in
                    ' Value, resolved at run time.
                    Special_ComboTypFill.AddColumn(New CalbeTra.ModuleConfigColumn(CInt(arlFields(x)(3)), CStr(CType(arlFields(x)(0), DevExpress.XtraEditors.Controls.CheckedListBoxItem).Value.name)) With {.Group = CStr(arlFields(x)(1))})
                Case "System.Data.DataRow"
                    ' Data rows take their caption from the T_KAT_ADRESS_LANG column.
                    Special_ComboTypFill.AddColumn(New CalbeTra.ModuleConfigColumn(CInt(arlFields(x)(3)), CStr(CType(arlFields(x)(0), DataRow).Item("T_KAT_ADRESS_LANG"))) With {.Group = CStr(arlFields(x)(1))})
                Case Else
                    MsgBox("ERROR")
            End Select
        Next

    End Function

    ''' <summary>
    ''' Applies lock state to every field in arlFields and clears values when pClear is True. A
    ''' field stays editable only if its ID (index 3) is in arlUnlockFileds.
    ''' </summary>
    Private Sub LockFields(ByVal pClear As Boolean)

        Dim i As Integer
        Dim bolLock As Boolean

        For i = 0 To arlFields.Count - 1

            bolLock = Not arlUnlockFileds.IndexOf(arlFields(i)(3)) <> -1

            Select Case arlFields(i)(0).GetType.FullName

                Case "ObraBex.ucText"
                    With CType(arlFields(i)(0), ObraBex.ucText)
                        .ValueLock = bolLock
                        If pClear Then .Value = ""
                    End With
                Case "ObraBex.ucNumber"
                    With CType(arlFields(i)(0), ObraBex.ucNumber)
                        .ValueLock = bolLock
                        If pClear Then .Value = ""
                    End With
                Case "ObraBex.ucRTF"
                    With CType(arlFields(i)(0), ObraBex.ucRTF)
                        .ValueLock = bolLock
                        If pClear Then .Value = ""
                    End With
                Case "ObraBex.ucHelp"
                    With CType(arlFields(i)(0), ObraBex.ucHelp)
                        .ValueLock = bolLock
                        If pClear Then .Value = ""
                    End With
                Case "ObraBex.ucDate"
                    With CType(arlFields(i)(0), ObraBex.ucDate)
                        .ValueLock = bolLock
                        If pClear Then .Value = ""
                    End With
                Case "ObraBex.ucCheckbox"
                    With CType(arlFields(i)(0), ObraBex.ucCheckbox)
                        .ValueLock = bolLock
                        ' Checkboxes are cleared by unchecking rather than by emptying a value.
                        If pClear Then .ValueChecked = False
                    End With
                Case "DevExpress.XtraEditors.TimeEdit"
                    ' DevExpress editors have no ValueLock, so locking disables the control
                    ' instead.
                    With CType(arlFields(i)(0), DevExpress.XtraEditors.TimeEdit)
                        .Enabled = Not bolLock
                        If pClear Then .EditValue = Nothing
                    End With
                Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                    With CType(arlFields(i)(0), DevExpress.XtraEditors.Controls.CheckedListBoxItem)
                        .Enabled = Not bolLock
                        If pClear Then .CheckState = CheckState.Unchecked
                    End With
                ' Data rows carry their lock state in a VALUE_LOCK column, and clearing resets
                ' ID_T_HABART to DBNull.
                Case "System.Data.DataRow"
                    With CType(arlFields(i)(0), DataRow)
                        .SetField("VALUE_LOCK", bolLock)
                        If pClear Then .SetField("ID_T_HABART", DBNull.Value)
                    End With
                Case Else
                    MsgBox("ERROR")
            End Select

        Next

        ' Latitude and longitude are locked only together. If either is unlocked, both become
        ' unlocked: lat unlocked (False) and long locked (True) gives False And True = False for
        ' both.
        uctGeoPositionLong.ValueLock = (uctGeoPositionLat.ValueLock And uctGeoPositionLong.ValueLock)
        uctGeoPositionLat.ValueLock = uctGeoPositionLong.ValueLock

        ' Each time editor follows the lock of its date field. This runs even when pClear is
        ' False, so every call resets the times.
        teDatumVon.Enabled = Not ucdAbfuhrVon.ValueLock
        ' An enabled start time defaults to midnight at the start of tomorrow.
        If Not teDatumVon.Enabled Then teDatumVon.EditValue = Nothing Else teDatumVon.EditValue = DateTime.Now.Date.AddDays(+1)

        teDatumBis.Enabled = Not ucdAbfuhrBis.ValueLock
        ' An enabled end time defaults to one minute before tomorrow's midnight, the last minute
        ' of the current day.
        If Not teDatumBis.Enabled Then teDatumBis.EditValue = Nothing Else teDatumBis.EditValue = DateTime.Now.Date.AddDays(+1).AddMinutes(-1)

    End Sub

End Class
