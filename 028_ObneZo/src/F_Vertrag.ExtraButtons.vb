' Ribbon button handlers and helpers for the contract form, all keyed by the current contract id
' IdVertragKopf. One function runs a signature check procedure and turns its reply into a message
' and a go/no-go result. RefreshBci reads the contract header and sets the status check items. The
' price update handler reads one of those items, bciGesperrt, to block locked contracts. Other
' handlers start mail dispatch, save the widget layout and open alerts for the contract.
Imports DevExpress.XtraBars
Imports LanviVo
Imports DorlaVex
Imports CalneRio

Partial Public Class F_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Sends contract id, user, ACL and action to the procedure. Column 0 of the first row picks
    ''' the outcome and column 1 holds the message. INFO shows the message and returns True. FEHLER
    ''' shows an error and returns False. SICHER asks the user and returns True only on Yes. An
    ''' empty table, fewer than two columns or any other code returns True without a message.
    ''' </summary>
    Private Function CustPrufungVERTRAG_Unterschrift(ByVal pACTION As String) As Boolean
        Dim strSP As String = "cust_midetor_VERTRAG_UNTERSCHRIFT_PRUF"
        Dim dTab As DataTable
        Dim sPars(3) As Microsoft.Data.SqlClient.SqlParameter
        Dim strM As String

        sPars(0) = DorlaVex.C_Data.ParBindInt32("pID_VERTRAG_KOPF", IdVertragKopf)
        sPars(1) = DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User)
        sPars(2) = DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)
        sPars(3) = DorlaVex.C_Data.ParBindNVarCh("pACTION ", 25, pACTION)

        dTab = DorlaVex.C_Data.Table(strSP, sPars)
        If dTab.Rows.Count <> 0 AndAlso dTab.Columns.Count >= 2 Then
            Select Case dTab.Rows(0)(0).ToString
                Case "INFO"
                    ' A blank message is replaced by a text naming the procedure, so the dialog is
                    ' never empty.
                    strM = If(Trim(dTab.Rows(0)(1).ToString) = "", $"leer sp (  {strSP}  )", dTab.Rows(0)(1).ToString)
                    LanviVo.C_MssgBox.ucMssgBox(strM, LanviVo.ucMssgBoxTyp.ucMB_Info, "", "")
                Case "FEHLER"
                    strM = If(Trim(dTab.Rows(0)(1).ToString) = "", $"leer sp (  {strSP}  )", dTab.Rows(0)(1).ToString)
                    LanviVo.C_MssgBox.ucMssgBox(strM, LanviVo.ucMssgBoxTyp.ucMB_Fehler, "", "")
                    Return False
                Case "SICHER"
                    strM = If(Trim(dTab.Rows(0)(1).ToString) = "", $"leer sp (  {strSP}  )", dTab.Rows(0)(1).ToString)
                    Dim IsYes As Integer = LanviVo.C_MssgBox.ucMssgBox(strM, LanviVo.ucMssgBoxTyp.ucMB_Sicher, "", "")
                    Return If(IsYes = MsgBoxResult.Yes, True, False)
            End Select
        End If
        Return True
    End Function


    ''' <summary>
    ''' Refuses to run on a read-only form or a locked contract. The lock state comes from
    ''' bciGesperrt as last set by RefreshBci.
    ''' </summary>
    Private Sub bbiHRDPreisUpdate_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHRDPreisUpdate.ItemClick

        If bolReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-HV-05", LanviVo.ucMssgBoxTyp.ucMB_Fehler, "", "")
            Return
        End If
        If bciGesperrt.Checked Then
            LanviVo.C_MssgBox.Meldung("FE-HV-03", LanviVo.ucMssgBoxTyp.ucMB_Fehler, "", "")
            Return
        End If

        ' Quantities and the SQL update run only when c_hab.SetVertragArray returns True.
        If c_hab.SetVertragArray(Me, "HAB_RECH_DATA.ID_VERTRAG_KOPF = " & IdVertragKopf, 0, "VERTRAG") Then
            ' Starts as "1", is passed to UpdateVertrag_Menge and is then written into the SQL as
            ' text.
            Dim nMENGEN = "1"
            C_Rech.UpdateVertrag_Menge(IdVertragKopf, "HAB.ID = HAB_RECH_DATA.ID_HAB", nMENGEN)

            ' The LEFT JOIN with WHERE R.ID_HAB IS NULL keeps only this contract's rows that have
            ' no non-cancelled invoice for the same address and HAB. Rows already invoiced keep
            ' their quantity link.
            C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA SET HAB_RECH_DATA.ID_VERTRAG_MENGEN = " &
                              nMENGEN & " FROM HAB_RECH_DATA INNER JOIN HAB ON HAB.ID = HAB_RECH_DATA.ID_HAB " &
                              "LEFT JOIN " &
                              "(SELECT RECH_KOPF.ID_T_KAT_ADRESS,RECH_HOLZ_HAB.ID_HAB FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON" &
                              " RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF WHERE RECH_KOPF.DATUM_STORNO IS NULL GROUP BY " &
                              "RECH_KOPF.ID_T_KAT_ADRESS,RECH_HOLZ_HAB.ID_HAB) R ON R.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS " &
                              "AND R.ID_HAB = HAB_RECH_DATA.ID_HAB WHERE R.ID_HAB IS NULL AND " &
                              "HAB_RECH_DATA.ID_VERTRAG_KOPF = " & IdVertragKopf)
        End If

    End Sub

    ''' <summary>
    ''' Both dispatch buttons share this handler. Background mode is chosen only when the clicked
    ''' item is bbiVersandMailDruckBckg, and nothing happens while the contract id is not positive.
    ''' </summary>
    Private Sub bbiVersandMailDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVersandMailDruck.ItemClick, bbiVersandMailDruckBckg.ItemClick
        If IdVertragKopf > 0 Then
            Dim clVersand As New C_VersandMail(Me)
            Dim bBckg As Boolean = (e.Item Is bbiVersandMailDruckBckg)

            Call clVersand.AddDataForSend(CStr(IdVertragKopf), "F_Vertrag", bBckg)
        End If
    End Sub

    Private Sub bbiFenster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiFensterEinstellen.ItemClick

        Using clFm As New F_WidgetView_Document
            ' The layout is saved under the form name only when the dialog returns True.
            If clFm.Run(clVW) Then
                C_Position.SaveWidgetView(Me.Name, wvVertrag)
            End If
        End Using
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlert.ItemClick
        Using clFa As New F_Alert
            clFa.RunInForm("VERTRAG_KOPF", IdVertragKopf)
        End Using
    End Sub

    Private Sub rcVertrag_Click(sender As Object, e As EventArgs) Handles rcVertrag.Click

    End Sub

    ''' <summary>
    ''' Each check item is checked only when the header row exists and its column is not null. The
    ''' signature items also need a blob longer than 3 bytes, so a 3-byte value leaves the item
    ''' unchecked.
    ''' </summary>
    Private Sub RefreshBci()

        Dim dTab = C_Data.Table("SELECT DATUM_GESPERRT, DATUM_FREIGABE, DATUM_ABGESCHLOSSEN, VERTRAG_KOPF.UNTERSCHRIFT,VERTRAG_KOPF.UNTERSCHRIFT_2 FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = " & IdVertragKopf)
        bciGesperrt.Checked = (dTab.Rows.Count > 0 AndAlso Not (IsDBNull(dTab.Rows(0)("DATUM_GESPERRT"))))
        bciFreigaben.Checked = (dTab.Rows.Count > 0 AndAlso Not (IsDBNull(dTab.Rows(0)("DATUM_FREIGABE"))))
        bciAbgeschlossen.Checked = (dTab.Rows.Count > 0 AndAlso Not (IsDBNull(dTab.Rows(0)("DATUM_ABGESCHLOSSEN"))))
        bciUnterschrift.Checked = (dTab.Rows.Count > 0 AndAlso Not (IsDBNull(dTab.Rows(0)("UNTERSCHRIFT"))) AndAlso CType(dTab.Rows(0)("UNTERSCHRIFT"), Byte()).Length > 3)
        bciUnterschrift2.Checked = (dTab.Rows.Count > 0 AndAlso Not (IsDBNull(dTab.Rows(0)("UNTERSCHRIFT_2"))) AndAlso CType(dTab.Rows(0)("UNTERSCHRIFT_2"), Byte()).Length > 3)

        dTab = Nothing
    End Sub
End Class
