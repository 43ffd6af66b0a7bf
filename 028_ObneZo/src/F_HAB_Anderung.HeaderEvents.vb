' Handles the header fields, ribbon buttons and helper routines of a form that changes a batch of
' HAB rows at once, where the batch is the set of IDs in the temp table #tmp_Ander. The lot and
' Polter lookups are tied to IDHabKopf_ifOnlyOne: a value typed there that does not exist is
' created through a stored procedure after a Yes/No prompt and stamped with today's date. Linked
' numeric fields are clamped and kept complementary. runCustProc gathers the results of a custom
' check procedure into one message and returns whether any row blocked the action.
' RefreshEingabeKopfLos locks the lot input controls according to the standard HAB_LOS model
' string.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTab
Imports WfpAI
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports LanreTo
Imports WfpNGgen
Imports CylaRa
Imports SqlClient = Microsoft.Data.SqlClient

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Felder"

#End Region
#Region "Events"

    Private Sub xtcHabdaten_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles xtcHabdaten.SelectedPageChanged
        PerformLayoutChanges()
    End Sub

#End Region
#Region "Buttons"

    Private Sub bbiVertagPreis_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVertagPreis.ItemClick
        ' The filter passes the whole batch in #tmp_Ander to SetVertragArray. The vermarktung view
        ' is reloaded only when that call reports success.
        If c_hab.SetVertragArray(Me, "HAB.ID IN (SELECT ID FROM #tmp_Ander) ", 0, "SERIENANDERUNG") Then
            RefreshHabVermarktung()
        End If
    End Sub

#End Region
#Region "Header"
#Region "LosKopf"

    Private Sub uchLosKopf_ValuePressCtrl() Handles uchLosKopf.ValuePressCtrl
        Dim strID As String = ""
        Dim strSQL As String = "SELECT HAB_LOS_KOPF.ID, HAB_LOS_KOPF.LOSNR FROM HAB_LOS_KOPF WHERE HAB_LOS_KOPF.ID_HAB_KOPF = " & IDHabKopf_ifOnlyOne & " ORDER BY HAB_LOS_KOPF.LOSNR"
        ' GridHelp returns the chosen lot's ID through strID. The second query turns that ID back
        ' into its LOSNR, because the field holds the lot number, not the ID.
        If C_Position.GridHelp(Me, uchLosKopf.ValueCaption, strID, strSQL) Then
            uchLosKopf.Value = C_Data.Table("SELECT HAB_LOS_KOPF.LOSNR FROM HAB_LOS_KOPF WHERE HAB_LOS_KOPF.ID_HAB_KOPF = " & IDHabKopf_ifOnlyOne & " AND HAB_LOS_KOPF.ID = " & strID).Rows(0)(0).ToString
        End If
    End Sub

    Private Sub uchLosKopf_ValueChanged() Handles uchLosKopf.ValueChanged
        ' A cleared field needs no lookup or creation.
        If uchLosKopf.Value = "" Then
            Exit Sub
        End If
        ' With IDHabKopf_ifOnlyOne at 0 there is no header to attach a lot to, so the entry is
        ' rejected.
        If IDHabKopf_ifOnlyOne = 0 Then
            uchLosKopf.ValueCancel()
        Else
            ' Single quotes are doubled so the number can sit inside a SQL literal. For example, a
            ' typed value of A'1 is sent as 'A''1'.
            Dim dtLosKopf As DataTable = C_Data.Table("SELECT ID FROM HAB_LOS_KOPF WHERE HAB_LOS_KOPF.ID_HAB_KOPF = " & IDHabKopf_ifOnlyOne & " AND HAB_LOS_KOPF.LOSNR = '" & uchLosKopf.Value.Replace("'", "''") & "'")
            If dtLosKopf.Rows.Count = 0 Then
                ' The lot number is unknown for this header. Answering No rejects the entry;
                ' answering Yes falls through and creates the lot.
                If C_MssgBox.Meldung("SI-HE-02{" & uchLosKopf.ValueCaption & "}", ucMssgBoxTyp.YesNo, "", "") = vbNo Then
                    uchLosKopf.ValueCancel()
                    Exit Sub
                End If
                Dim pstrSP As String = "wfp_HAB_LOS_KOPF_INS"
                Dim pColPar() As SqlClient.SqlParameter = {C_Data.ParBindInt32("ID_HAB_KOPF", IDHabKopf_ifOnlyOne),
                                                         C_Data.ParBindNVarCh("LOSNR", 20, uchLosKopf.Value),
                                                         C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                         C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)}
                ' The insert procedure is read as a table, and the first cell of its first row is
                ' taken as the new lot's ID. This assumes the procedure returns at least one row.
                Dim intID As Integer = C_Data.Table(pstrSP, pColPar).Rows(0)(0)
                ' The new lot gets today's date (without a time part) as DATUM_LOS in a separate
                ' update after the insert.
                C_Layout.ExecuteFormatSQL("HAB_LOS_KOPF", "ID", intID, {{"DATUM_LOS", Today.Date}})
            End If
        End If
    End Sub

#End Region
#Region "Polter"

    Private Sub uchPolter_ValuePressCtrl() Handles uchPolter.ValuePressCtrl
        Dim strID As String = ""
        Dim strSQL As String = "SELECT POLTER.ID, POLTER.NUMMER FROM POLTER WHERE POLTER.ID_HAB_KOPF = " & IDHabKopf_ifOnlyOne & " ORDER BY POLTER.NUMMER"
        ' Same pattern as the lot lookup: the picked ID is turned back into the Polter NUMMER
        ' shown in the field.
        If C_Position.GridHelp(Me, uchPolter.ValueCaption, strID, strSQL) Then
            uchPolter.Value = C_Data.Table("SELECT POLTER.NUMMER FROM POLTER WHERE POLTER.ID_HAB_KOPF = " & IDHabKopf_ifOnlyOne & " AND POLTER.ID = " & strID).Rows(0)(0).ToString
        End If
    End Sub

    Private Sub uchPolter_ValueChanged() Handles uchPolter.ValueChanged
        If uchPolter.Value = "" Then
            Exit Sub
        End If
        ' Polter entries also need a nonzero IDHabKopf_ifOnlyOne. Otherwise the value is
        ' cancelled.
        If IDHabKopf_ifOnlyOne = 0 Then
            uchPolter.ValueCancel()
        Else
            Dim dtLosKopf As DataTable = C_Data.Table("Select POLTER.ID FROM POLTER WHERE ID_HAB_KOPF = " & IDHabKopf_ifOnlyOne & " And NUMMER = '" & uchPolter.Value.Replace("'", "''") & "'")
            ' An unknown NUMMER is created only after the user confirms. The new row gets today's
            ' date in DATUM_POLTER.
            If dtLosKopf.Rows.Count = 0 Then
                If C_MssgBox.Meldung("SI-HE-02{" & uchPolter.ValueCaption & "}", ucMssgBoxTyp.YesNo, "", "") = vbNo Then
                    uchPolter.ValueCancel()
                    Exit Sub
                End If
                Dim pstrSP As String = "wfp_HAB_POLTER_INS"
                Dim pColPar() As SqlClient.SqlParameter = {C_Data.ParBindNVarCh("NUMMER", 20, uchPolter.Value),
                                                         C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                         C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User),
                                                         C_Data.ParBindInt32("ID_HAB_KOPF", IDHabKopf_ifOnlyOne)}
                Dim intID As Integer = C_Data.Table(pstrSP, pColPar).Rows(0)(0)
                C_Layout.ExecuteFormatSQL("POLTER", "ID", intID, {{"DATUM_POLTER", Today.Date}})
            End If
        End If
    End Sub

#End Region
#Region "Holzart_Kopf"

    Private Sub uchHolzart_ValueChanged() Handles uchHolzart.ValueChanged
    End Sub

#End Region
#Region "Rindenkennzeichen"

    ''' <summary>
    ''' Lists permitted bark codes for the current capture type, ordered by LDNR.
    ''' </summary>
    Private Sub uchRindenkennz_ValueDataSource() Handles uchRindenkennz.ValueDataSource
        Dim strSQL As String = " SELECT T_RINDENKENNZ.ID, T_RINDENKENNZ.KURZ,T_RINDENKENNZ.LANG " _
                             & "  FROM T_RINDENKENNZ " _
                             & " LEFT JOIN TSP_ERFASSART_RINDENKZ ON ID_T_RINDENKENNZ = T_RINDENKENNZ.ID" _
                             & " WHERE ISNULL(T_RINDENKENNZ.UNZULASSIG, 0) = 0 And ID_T_ERFASSUNGSART = 0" & uchErfassungsart.ValueID _
                             & " ORDER BY T_RINDENKENNZ.LDNR "
        C_Comm.uchSQL(uchRindenkennz, strSQL)
    End Sub

    Private Sub uchRindenkennz_ValueChanged() Handles uchRindenkennz.ValueChanged
    End Sub

#End Region
#Region "Sonstiges"

    Private Sub ucnDm_ValueChanged() Handles ucnDm.ValueChanged
        ' An empty value is left alone because CDbl would fail on it. Anything above 200 is cut
        ' back to 200.
        If ucnDm.Value <> "" Then
            If CDbl(ucnDm.Value) > 200 Then
                ucnDm.Value = 200
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dry share and water content are kept summing to 100, and clearing one clears the other. For
    ''' example, entering 35 here sets the water content to 65; entering 120 clamps this field to
    ''' 100 and sets the water content to 0.
    ''' </summary>
    Private Sub ucnTrocken_ValueChanged() Handles ucnTrocken.ValueChanged
        If ucnTrocken.Value = "" Then
            ucnWasserGehalt.Value = ""
        Else
            If CDbl(ucnTrocken.Value) > 100 Then
                ucnTrocken.Value = 100
                ucnWasserGehalt.Value = 0
            Else
                ucnWasserGehalt.Value = 100 - CDbl(ucnTrocken.Value)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the dry-share handler. For example, a water content of 40 sets the dry share to
    ''' 60. If the assignments raise each other's handlers, the values already agree, so no new
    ''' numbers result.
    ''' </summary>
    Private Sub ucWasserGehalt_ValueChanged() Handles ucnWasserGehalt.ValueChanged
        If ucnWasserGehalt.Value = "" Then
            ucnTrocken.Value = ""
        Else
            If CDbl(ucnWasserGehalt.Value) > 100 Then
                ucnWasserGehalt.Value = 100
                ucnTrocken.Value = 0
            Else
                ucnTrocken.Value = 100 - CDbl(ucnWasserGehalt.Value)
            End If
        End If
    End Sub

#Region "Rindenbeschaffenheit"
    Private Sub cbeRindeWert_KeyUp(sender As Object, e As KeyEventArgs) Handles cbeRindeWert.KeyUp
        ' Releasing the Ctrl key opens the dropdown list.
        If e.KeyCode = Keys.ControlKey Then
            cbeRindeWert.ShowPopup()
        End If
    End Sub
    Private Sub cbeLaenge_KeyUp(sender As Object, e As KeyEventArgs) Handles cbeLaenge.KeyUp
        If e.KeyCode = Keys.ControlKey Then
            cbeLaenge.ShowPopup()
        End If
    End Sub
    Private Sub cbeDM_KeyUp(sender As Object, e As KeyEventArgs) Handles cbeDM.KeyUp
        If e.KeyCode = Keys.ControlKey Then
            cbeDM.ShowPopup()
        End If
    End Sub

    Private Sub cbeRindeWert_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbeRindeWert.SelectedIndexChanged
        ' With nothing selected the percent switch is turned off.
        If cbeRindeWert.SelectedItem Is Nothing Then
            tsRindeProzent.IsOn = False
            Exit Sub
        End If

        Dim selectedValue As Integer = CType(cbeRindeWert.SelectedItem, MyList).ID

        ' Only items with ID 1 or 3 switch the percent toggle on.
        If selectedValue = 1 OrElse selectedValue = 3 Then
            tsRindeProzent.IsOn = True
        Else
            tsRindeProzent.IsOn = False
        End If
    End Sub

    Private Sub tsRindeProzent_Toggled(sender As Object, e As EventArgs) Handles tsRindeProzent.Toggled
        If cbeRindeWert.SelectedItem Is Nothing Then
            Exit Sub
        End If
        ' Keeps the combo consistent with the switch. Turning the switch on while an item other
        ' than ID 1 or 3 is selected moves the selection to index 1. Turning it off while ID 1 or
        ' 3 is selected moves it to index 0. The empty Case 1 and Case 3 leave those selections
        ' unchanged.
        If tsRindeProzent.IsOn Then
            Select Case CType(cbeRindeWert.SelectedItem, MyList).ID
                Case 1
                Case 3
                Case Else
                    cbeRindeWert.SelectedIndex = 1
            End Select
        Else
            Select Case CType(cbeRindeWert.SelectedItem, MyList).ID
                Case 1, 3
                    cbeRindeWert.SelectedIndex = 0
            End Select
        End If
    End Sub
#End Region
#End Region
#End Region
#Region "Methoden"

    ''' <summary>
    ''' Runs cust_wfp_HAB_LOS_FREIGABE_GESPERRT_PRUEF once per row of IdTable and reads only the
    ''' first result row each time. A MSG_TYPE of FEHLER or SICHER adds an error line and makes the
    ''' function return False; INFO adds an info line only. An empty IdTable returns True without
    ''' showing a message.
    ''' </summary>
    Private Function runCustProc(strTab As String, pButton As String, IdTable As DataTable) As Boolean
        Dim rcBool As Boolean = True
        Dim MeldungFEHLER As String = ""
        Dim MeldungINFO As String = ""
        Dim strButton As String
        Dim strLosTab As String = "0"
        For i As Integer = 0 To IdTable.Rows.Count - 1
            Select Case strTab
                Case "HAB_LOS_KOPF"
                    ' For HAB_LOS_KOPF the lot ID is prefixed with "0": an empty ID stays "0" (no
                    ' lot), while 12 becomes "012". For every other table strLosTab stays "0" for
                    ' all rows.
                    strLosTab = "0" & IdTable.Rows(i)("ID_LOS_KOPF").ToString
            End Select
            Dim strSQLcust = "cust_wfp_HAB_LOS_FREIGABE_GESPERRT_PRUEF"
            Dim pColPar() As SqlClient.SqlParameter = {
                C_Data.ParBindInt32("pID_HAB_KOPF", IdTable.Rows(i)("ID_HAB_KOPF").ToString),
                C_Data.ParBindInt32("pID_LOS_KOPF", IIf(strLosTab = "0", Nothing, strLosTab)),
                C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                C_Data.ParBindNVarCh("pHabTable", 50, strTab),
                C_Data.ParBindNVarCh("pButton", 25, pButton)}
            Dim dtCust As DataTable = C_Data.Table(strSQLcust, pColPar)

            Dim strSQLName As String = "SELECT HAB_KOPF.NAME FROM HAB_KOPF WHERE HAB_KOPF.ID = " & IdTable.Rows(i)("ID_HAB_KOPF").ToString
            Dim strSQLNameLos As String = "SELECT HAB_LOS_KOPF.LOSNR NAME FROM HAB_LOS_KOPF WHERE ID = " & strLosTab
            ' The name line uses the lot number when a lot is present, and the header name
            ' otherwise. The caption at 253 switches the same way.
            Dim DtName As DataTable = C_Data.Table(IIf(strLosTab = "0", strSQLName, strSQLNameLos))
            Dim strName As String = ""
            Dim strCaption As String = uctName.ValueCaption
            If DtName.Rows.Count > 0 Then
                strName = DtName.Rows(0)("NAME").ToString & ": "
            End If
            If strLosTab <> "0" Then
                strCaption = uctLosNr.ValueCaption
            End If
            If dtCust.Rows.Count > 0 Then
                Select Case dtCust.Rows(0)("MSG_TYPE").ToString
                    Case "FEHLER", "SICHER"
                        MeldungFEHLER = MeldungFEHLER & strCaption & " " & strName & dtCust.Rows(0)("MSG_TEXT").ToString & vbNewLine
                        rcBool = False
                    Case "INFO"
                        MeldungINFO = MeldungINFO & strCaption & " " & strName & dtCust.Rows(0)("MSG_TEXT").ToString & vbNewLine
                End Select
            End If
            dtCust = Nothing
        Next i
        ' GESPERRT and ABGESCHLOSSEN use their own button captions in the message. Any other
        ' button text falls back to the release caption.
        Select Case pButton
            Case "GESPERRT"
                strButton = bciGesperrtKopf.Caption
            Case "ABGESCHLOSSEN"
                strButton = bciAbgeschlossen.Caption
            Case Else
                strButton = bciFreigabenKopf.Caption
        End Select
        ' Errors take precedence. The collected info lines are shown only when no row produced an
        ' error.
        If MeldungFEHLER.Length > 0 Then
            C_MssgBox.Meldung("FE-GL-31{" & strButton & "}{" & vbNewLine & vbNewLine & MeldungFEHLER & "}", ucMssgBoxTyp.Critical, "", "")
        ElseIf MeldungINFO.Length > 0 Then
            C_MssgBox.ucMssgBox(ColString("3524") & " " & strButton & vbNewLine & vbNewLine & MeldungINFO, ucMssgBoxTyp.Information, "", "")
        End If
        Return rcBool
    End Function

    Private Sub xtcHAB_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles xtcHAB.SelectedPageChanged
        EnableButtons(True)
    End Sub

    Private Sub RefreshEingabeKopfLos()
        ' Lot controls are locked by name according to the standard HAB_LOS model, a
        ' semicolon-separated list.
        C_Controls.RefreshEingabePlicht(Controls, "HAB_LOS_POLTER")

        '   Daten aus Models holen, separieren, checken und per
        '           (1) setzen auf Readonly
        Dim DTWidths As DataTable = C_Data.Table("SELECT MODEL FROM MODELS WHERE RELATION = 'HAB_LOS' AND STANDART = 1")
        ' Without a standard model nothing is locked, and BolGesperrtLos and BolFreigabenLos are
        ' not touched.
        If DTWidths.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim strWidthVert() As String = Split(DTWidths.Rows(0)("MODEL").ToString, ";")
        Dim ArrCtrl As New ArrayList
        For A As Integer = 0 To gcHABLos.Controls.Count - 1
            ArrCtrl.Add(gcHABLos.Controls(A).Name)
        Next A
        For A As Integer = 0 To gcLosRel.Controls.Count - 1
            ArrCtrl.Add(gcLosRel.Controls(A).Name)
        Next A
        For A As Integer = 0 To gcLosFrei.Controls.Count - 1
            ArrCtrl.Add(gcLosFrei.Controls(A).Name)
        Next A

        For A As Integer = 0 To ArrCtrl.Count - 1
            ' The lot number and lot date controls are never locked here.
            If ArrCtrl(A) = "uctLosNr" Or ArrCtrl(A) = "ucdLos" Then
                Continue For
            End If

            Dim cCtrl As Control() = Controls.Find(ArrCtrl(A), True)
            ' When a collected name equals a model entry plus "Los", the control named by the
            ' entry itself is locked instead. For example, the model entry uctName and the control
            ' uctNameLos lead to uctName being locked, not uctNameLos. Every other collected
            ' control is locked under its own name.
            For B As Integer = 0 To UBound(strWidthVert)
                If ArrCtrl(A) = strWidthVert(B) & "Los" Then
                    cCtrl = Controls.Find(strWidthVert(B), True)
                End If
            Next B
            'Vert-Liste hat Vorrang!
            If cCtrl.Length = 0 Then
                Continue For
            End If

            ' Only the first match is used. Control types other than the six listed are left
            ' editable.
            Select Case cCtrl(0).GetType.Name
                Case "ucDate"
                    DirectCast(cCtrl(0), ucDate).ValueLock = True
                Case "ucHelp"
                    DirectCast(cCtrl(0), ucHelp).ValueLock = True
                Case "ucNumber"
                    DirectCast(cCtrl(0), ucNumber).ValueLock = True
                Case "ucText"
                    DirectCast(cCtrl(0), ucText).ValueLock = True
                Case "ucRTF"
                    DirectCast(cCtrl(0), ucRTF).ValueLock = True
                Case "ucCheckbox"
                    DirectCast(cCtrl(0), ucCheckbox).ValueLock = True
            End Select
        Next A
        ' A model entry containing a button name turns on the matching lot flag. These flags are
        ' only ever set to True here, never reset.
        For A As Integer = 0 To UBound(strWidthVert)
            If strWidthVert(A).Contains("bciGesperrt") Then
                BolGesperrtLos = True
            ElseIf strWidthVert(A).Contains("bciFreigaben") Then
                BolFreigabenLos = True
            End If
        Next A
    End Sub

    Private Sub bciFreigabenKopf_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciFreigabenKopf.ItemClick
        ' The ribbon check states are copied into form fields when clicked.
        isFreigabenChecked = bciFreigabenKopf.Checked
    End Sub

    Private Sub bciGesperrtKopf_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciGesperrtKopf.ItemClick
        isGesperrtChecked = bciGesperrtKopf.Checked
    End Sub

    Private Sub bciAbgeschlossen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciAbgeschlossen.ItemClick
        isAbgeschlossenChecked = bciAbgeschlossen.Checked
    End Sub

    Private Sub uchMassnahme_ValueDataSource() Handles uchMassnahme.ValueDataSource
        Dim strSQL As String = ""
        ' Without an order, every released measure allowed by the ACL is offered. The ACL is taken
        ' from uchACL, or from the user's ACL when uchACL is empty.
        If uchAuftrag_Kopf.ValueID = "" Then
            strSQL = "SELECT OBRINO_KOPF.ID , OBRINO_KOPF.NAME KURZ,OBRINO_KOPF.BEMERKUNG LANG " _
                   & " FROM OBRINO_KOPF " _
                   & " left join T_OBRINO_MASSNAHMEN on T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN" _
                   & " WHERE OBRINO_KOPF.DATUM_FREIGABE IS NOT NULL " & C_Selection.ACL("OBRINO_KOPF", If(uchACL.ValueID = "", C_SharedData.ID_ACL, uchACL.ValueID)) & " ORDER BY T_OBRINO_MASSNAHMEN.LANG, OBRINO_KOPF.NAME "
        Else
            strSQL = "SELECT OBRINO_KOPF.ID , OBRINO_KOPF.NAME KURZ,OBRINO_KOPF.BEMERKUNG LANG " _
                   & " FROM OBRINO_KOPF INNER JOIN AUFTRAG_OBRINO_MASSNAHME On AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF = OBRINO_KOPF.ID" _
                   & " left join T_OBRINO_MASSNAHMEN on T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN" _
                   & " WHERE AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID _
                   & " AND OBRINO_KOPF.DATUM_FREIGABE IS NOT NULL " _
                   & " ORDER BY T_OBRINO_MASSNAHMEN.LANG, OBRINO_KOPF.NAME "
        End If
        C_Comm.uchSQL(uchMassnahme, strSQL)
    End Sub

    Private Sub bbiHabZertFill_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHabZertFill.ItemClick
        Dim iCounter As Integer = 0
        Dim dtHab As DataTable = C_Data.Table("SELECT ID,ID_HAB_KOPF FROM HAB WHERE HAB.ID IN (SELECT ID FROM #tmp_Ander)")
        For A As Integer = 0 To dtHab.Rows.Count - 1
            ' The wait form is shown on the first row and closed on the last, so an empty batch
            ' shows none. Its description is set once and always reads 1/N.
            If A = 0 Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(bbiHabZertFill.Caption & "   ... " & A + 1 & "/" & dtHab.Rows.Count)
            End If
            ' A certificate counts as filled only when the custom check for that HAB row passes
            ' and Fill_HabZertifikateByID also reports success.
            If c_hab.runCustProc(CInt(dtHab.Rows(A)("ID_HAB_KOPF")), "HAB", "BEFUELLEZERT", CInt(dtHab.Rows(A)("ID")), False, "") Then
                If c_hab.Fill_HabZertifikateByID(CInt(dtHab.Rows(A)("ID")), "SERIENANDERUNG") Then
                    iCounter += 1
                End If
            End If
            If A = dtHab.Rows.Count - 1 Then
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            End If
        Next A
        dtHab = Nothing
        ' The message reports how many of the selected rows were actually filled, which can be
        ' fewer than the batch size.
        C_MssgBox.Meldung("IN-G1-20{" & iCounter & "}", ucMssgBoxTyp.Information, "", "")
    End Sub

#End Region
End Class
