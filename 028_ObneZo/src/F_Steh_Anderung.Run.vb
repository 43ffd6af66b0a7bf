' Runs a dialog that changes many stand records at once. It counts the protocol headers behind the
' rows listed in the temp table #tmp_Ander and presets the original ACL when all those headers
' share one. It then fills the lookups and field rules, and restores or asks for the set of fields
' to edit. That field set lives in arlUnlockFileds as integer field numbers, which Run,
' ShowFieldChooser and the saved models all work with. #tmp_Ander must already be filled in the
' database session that C_Data queries, and Serienanderung executes the statements from GenUpdSQL
' after validation and confirmation.
Imports DevExpress.XtraBars
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports WfpLocCore
Imports DorlaVex
Imports ObraBex
Imports CalneRio

Partial Public Class F_Steh_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Deklarations"
    'Anzahl im Protokoll (entspricht Anzahl Aufnahmen zu Bearbeiten)

#End Region

#Region "Start"
    ''' <summary>
    ''' Returns False early, without showing the dialog, when no model is loaded and the user
    ''' cancels the field chooser. Otherwise it returns bolChange after the modal dialog closes,
    ''' which Serienanderung sets once it executes a statement.
    ''' </summary>
    Public Function Run() As Boolean
        Run = False
        'Zähle Anzahl Protokolle (Aufnahmen) 
        CntIDKopf = C_Data.Table("SELECT ID FROM STEH_PROTOKOLL_KOPF WHERE ID IN (SELECT ID_STEH_PROTOKOLL_KOPF FROM STEH_PROTOKOLL WHERE ID IN (Select ID FROM #tmp_Ander))").Rows.Count
        bsiInfo.Caption = C_Loc.MeldungText("IN-HE-08{" & CntIDKopf & "}")
        '--------------------------------------------------------------------------------------------------------------------------------------------------------------   
        'Wenn nur eine ACL in der Aufnahme, ACL Bewirtschafter komplett übernehmen    
        '--------------------------------------------------------------------------------------------------------------------------------------------------------------   
        Dim dtACL As DataTable = C_Data.Table("SELECT ID, KURZ,LANG FROM ACL WHERE ID IN (SELECT ID_ACL_ORG FROM STEH_PROTOKOLL_KOPF WHERE ID IN (SELECT ID_STEH_PROTOKOLL_KOPF FROM STEH_PROTOKOLL WHERE ID IN (Select ID FROM #tmp_Ander)))")
        ' Exactly one ACL means all affected headers share it. With zero or several, only Value is
        ' cleared, and ValueID and ValueLong are left as they are.
        If dtACL.Rows.Count = 1 Then
            Me.uchACLorg.ValueID = dtACL.Rows(0)("ID").ToString
            Me.uchACLorg.Value = dtACL.Rows(0)("KURZ").ToString
            Me.uchACLorg.ValueLong = dtACL.Rows(0)("LANG").ToString
        Else
            Me.uchACLorg.Value = ""
        End If
        dtACL = Nothing
        '-------------------------------------------------------------------
        'Standard-Prozeduren Start-Formular
        '-------------------------------------------------------------------
        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
        Call ValueData()
        Call EnableButtons(True)
        ' Applies the per-field lock and required flags from EINST_FELD_EING_PLICHT before
        ' FillFields and LockFields run.
        Call RefreshEingabePlicht()
        Call FillFields()
        Call LockFields(False)
        'Vorhandenes Modell laden
        Dim bolShowField As Boolean = InitModelle(-1)

        arlUnlockFileds = New ArrayList()
        ' MODEL holds semicolon-separated field numbers, so "3;7;12" becomes 3, 7, 12. Every
        ' segment must parse as an integer, and an empty MODEL leaves the list empty.
        Dim DtUnlockFileds As DataTable = C_Data.Table(C_Uni.StandardModel(strRelation))
        If DtUnlockFileds.Rows.Count > 0 Then
            If DtUnlockFileds.Rows(0)("MODEL").ToString <> "" Then
                Dim arrMODELL() As String = Split(DtUnlockFileds.Rows(0)("MODEL").ToString, ";")
                For lhz As Integer = 0 To UBound(arrMODELL)
                    arlUnlockFileds.Add(Convert.ToInt32(arrMODELL(lhz)))
                Next
            End If
        End If
        DtUnlockFileds = Nothing

        ' With no model loaded, the user must pick fields, and cancelling ends Run with False.
        If bolShowField = False Then
            Dim blnLoad As Boolean = ShowFieldChooser()
            If blnLoad = False Then
                Run = False
                Exit Function
            Else
                'Modell laden
                Dim strNameModel As String = ""
                ' Rebuilds the string from arlUnlockFileds as it stands after the chooser, in list
                ' order, so 3, 7, 12 gives "3;7;12". It must equal a stored MODEL string exactly,
                ' order included.
                For i As Integer = 0 To arlUnlockFileds.Count - 1
                    strNameModel &= IIf(strNameModel = "", "", ";") & arlUnlockFileds(i)
                Next
                'ID_MODELS_RELATION suchen
                Dim intModelID As Integer = 0

                Dim DtRelat As DataTable = C_Data.Table("wfp_MODELS_REL_SEL",
                                                         New SqlParameter() {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                                                                             C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                                                             C_Data.ParBindNVarCh("RELATION", 70, strRelation)})

                ' When several rows match, the last one wins, and the ID text is converted
                ' implicitly to Integer. If the result stays 0, no model is applied.
                For i As Integer = 0 To DtRelat.Rows.Count - 1
                    If strNameModel = DtRelat.Rows(i)("MODEL").ToString Then
                        intModelID = DtRelat.Rows(i)("ID").ToString
                    End If
                Next
                DtRelat = Nothing
                If intModelID <> 0 Then
                    ' Items in bsiModelle are named by model ID, so the matching item is handed to
                    ' Model_Changed as if the user had picked it.
                    For i As Integer = 0 To bsiModelle.ItemLinks.Count - 1
                        If bsiModelle.ItemLinks.Item(i).Item.Name = intModelID.ToString Then
                            Call Model_Changed(bsiModelle.ItemLinks.Item(i), Nothing)
                            Exit For
                        End If
                    Next
                End If
            End If
        End If

        ' Restores the saved position before the modal ShowDialog, and FormClosing saves it again.
        Call C_Position.LoadFormDX(Me)
        Me.ShowDialog()
        Run = bolChange
    End Function

    ''' <summary>
    ''' pValue only governs bbiClose. The four group boxes and both remark fields are enabled in
    ''' every case.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(True, gcProtokolKopf)
        ucrBemerkungIntern.ValueEnabled = True
        ucrBemerkungExtern.ValueEnabled = True
        Call JalviVia.C_Layout.EnabledGroupBoxDX(True, gcZusatzStatistik)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(True, gcK_L_R)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(True, gcProtokol)
        bbiClose.Enabled = pValue
    End Sub

    Private Sub ValueData()
        ' Each lookup lists only entries not flagged UNZULASSIG (null counts as allowed), ordered
        ' by LDNR. The FWJ query also returns _STANDART, with null read as 0.
        C_Comm.uchSQL(uchFWJ, "SELECT T_FWJ.ID, T_FWJ.KURZ, T_FWJ.LANG, ISNULL(T_FWJ.STANDART,0) _STANDART  FROM T_FWJ WHERE ISNULL(T_FWJ.UNZULASSIG,0)=0 ORDER BY T_FWJ.LDNR")
        C_Comm.uchSQL(uchKalamitat, "SELECT T_KALAMITAET.ID, T_KALAMITAET.KURZ,T_KALAMITAET.LANG  FROM T_KALAMITAET WHERE ISNULL(T_KALAMITAET.UNZULASSIG,0)=0 ORDER BY T_KALAMITAET.LDNR")
        C_Comm.uchSQL(uchNA, "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG  FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0)=0 ORDER BY T_NA.LDNR")
    End Sub

    ''' <summary>
    ''' Checks the four group boxes in order and stops at the first that fails, before asking
    ''' anything. Answering No returns False with nothing executed. The result is True only when
    ''' GenUpdSQL yields at least one entry; an empty list still shows the completion message but
    ''' returns False.
    ''' </summary>
    Private Function Serienanderung() As Boolean
        Serienanderung = False
        If C_Layout.RequiredCheckDX("", gcProtokolKopf) = False Then Exit Function
        If C_Layout.RequiredCheckDX("", gcZusatzStatistik) = False Then Exit Function
        If C_Layout.RequiredCheckDX("", gcK_L_R) = False Then Exit Function
        If C_Layout.RequiredCheckDX("", gcProtokol) = False Then Exit Function
        Dim re As MsgBoxResult = C_MssgBox.Meldung("SI-SH-04{" & CntIDKopf & "}", ucMssgBoxTyp.Fragestellung, "", "")
        If re = vbNo Then Exit Function
        Dim Sql_String As ArrayList = GenUpdSQL()
        For i As Integer = 0 To Sql_String.Count - 1
            C_Data.ExecuteSQL(Sql_String(i))
            bolChange = True
            Serienanderung = True
        Next
        Call C_MssgBox.Meldung("IN-SH-02{" & CntIDKopf & "}", ucMssgBoxTyp.Information, "", "")
    End Function

    Private Sub F_Steh_Anderung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call C_Position.SaveFormDX(Me)
    End Sub
#End Region

#Region "Furtkturen/Funktionen"

    Private Sub RefreshEingabePlicht()
        ' Only rows for TREEVIEW 'STEH' apply. FELD names a control, searched through all nested
        ' containers, and the first match is used.
        Dim strSQL As String = "SELECT FELD,EINGABE,PLICHT FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = '" & "STEH" & "'"
        For Each dr As Object In C_Data.Table(strSQL).Rows
            If dr("FELD").ToString <> "" Then
                Dim ctf() As Control = Me.Controls.Find(dr("FELD").ToString, True)
                If ctf.Length <> 0 Then
                    ' Dispatches on the exact runtime type name, so controls of other or derived
                    ' types are skipped. EINGABE false locks the control, and PLICHT sets it as
                    ' required; ucCheckbox gets only the lock.
                    If ctf(0).GetType().Name = "ucDate" Then
                        CType(ctf(0), ucDate).ValueLock = Not dr("EINGABE")
                        CType(ctf(0), ucDate).ValueRequired = CBool(dr("PLICHT"))
                    ElseIf ctf(0).GetType().Name = "ucHelp" Then
                        CType(ctf(0), ucHelp).ValueLock = Not dr("EINGABE")
                        CType(ctf(0), ucHelp).ValueRequired = CBool(dr("PLICHT"))
                    ElseIf ctf(0).GetType().Name = "ucNumber" Then
                        CType(ctf(0), ucNumber).ValueLock = Not dr("EINGABE")
                        CType(ctf(0), ucNumber).ValueRequired = CBool(dr("PLICHT"))
                    ElseIf ctf(0).GetType().Name = "ucText" Then
                        CType(ctf(0), ucText).ValueLock = Not dr("EINGABE")
                        CType(ctf(0), ucText).ValueRequired = CBool(dr("PLICHT"))
                    ElseIf ctf(0).GetType().Name = "ucRTF" Then
                        CType(ctf(0), ucRTF).ValueLock = Not dr("EINGABE")
                        CType(ctf(0), ucRTF).ValueRequired = CBool(dr("PLICHT"))
                    ElseIf ctf(0).GetType().Name = "ucCheckbox" Then
                        CType(ctf(0), ucCheckbox).ValueLock = Not dr("EINGABE")
                    End If
                End If
            End If
        Next
    End Sub

#End Region

#Region "Events"

#Region "Field anwahlen und entfernen"

    Private Sub bbiAuswahlFields_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuswahlFields.ItemClick
        ' The return value is ignored here, and on confirmation the chooser itself reapplies the
        ' field locks.
        ShowFieldChooser()
    End Sub

    Private Sub bbiLoschenAlles_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschenAlles.ItemClick
        ' Calls LockFields with True, unlike the False passed during setup and after the chooser.
        LockFields(True)
    End Sub
#End Region

#Region "Announderung anzeigen und ausführen"

    Private Sub bbiAbfrageAnzeigen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbfrageAnzeigen.ItemClick
        ' Shows only the first element of GenUpdSQL's result, read as a list of statements, and
        ' executes nothing.
        Dim arlSQL As ArrayList = CType(GenUpdSQL()(0), ArrayList)
        Dim strExecuteStatment As String = ""
        For i As Integer = 0 To arlSQL.Count - 1
            ' Each statement gets a trailing CRLF, and another CRLF separates statements, so "A"
            ' and "B" give "A", CRLF, CRLF, "B", CRLF, a blank line between them.
            strExecuteStatment &= IIf(strExecuteStatment = "", "", vbCr & vbLf) & arlSQL(i) & vbCr & vbLf
        Next
        If strExecuteStatment = "" Then
            strExecuteStatment = "Keine Felder."
        End If
        Call C_MssgBox.ucMssgBox(strExecuteStatment, ucMssgBoxTyp.Information, "", "")
    End Sub

    Private Sub bbiSerienAnderung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick
        Call Serienanderung()
    End Sub

    Private Sub bbiAnderungClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAnderungClose.ItemClick
        ' Closes only when Serienanderung returned True, so a failed check, a No answer or an
        ' empty statement list keeps the form open.
        Dim Result As Boolean = Serienanderung()
        If Result Then
            bbiClose.PerformClick()
        End If
    End Sub
#End Region


#End Region

#Region "Custom Layout XML "

    ''' <summary>
    ''' Offers the field numbers in arlUnlockFileds for "STEH" along with the configuration from
    ''' Special_ComboTypFill. Only on confirmation does it return True, reapply field locks and
    ''' enable the group boxes.
    ''' </summary>
    Private Function ShowFieldChooser() As Boolean
        ShowFieldChooser = False
        Dim strXMLFields As CalbeTra.ModuleConfig = Special_ComboTypFill()
        Dim ObjPCtrl As CalneRio.F_ColumnSelect = New CalneRio.F_ColumnSelect
        Dim bolRes As Boolean = ObjPCtrl.Run("STEH", arlUnlockFileds, strXMLFields,
                                             C_Loc.MeldungText("IN-SH-01"), C_Loc.MeldungText("IN-AD-05"))
        If bolRes = True Then
            ShowFieldChooser = True
            LockFields(False)
            EnableButtons(True)
        End If
        ' Disposes the chooser whether or not the user confirmed.
        ObjPCtrl.Dispose()
    End Function

#End Region

End Class
