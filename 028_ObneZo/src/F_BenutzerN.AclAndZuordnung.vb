' Manages the ACL tree, the module-rights tree and several settings tabs of a user editing form.
' SaveAcl and SaveRW walk their trees depth-first and write each node's state to TSP_USERS_ACL or
' USERS_TREEVIEW for the user in pIdUsers. pIdUsers is concatenated into most SQL statements here.
' The cell-change handlers keep the R, W and WEB flags consistent before they are saved. Ribbon
' handlers switch between viewing and editing through EnableButtons, and after a successful copy
' operation they reload only the views that operation touched.
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DorlaVex
Imports LanviVo

Partial Public Class F_BenutzerN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Recursively inserts an ACL row for each checked node whose id is not already in arrID. The
    ''' id is everything after the tag's first character, so a tag "X17" yields 17. A matched arrID
    ''' entry, compared on its element (1), is removed and never inserted. Afterwards arrID holds
    ''' only the entries that no checked node matched.
    ''' </summary>
    Private Sub SaveAcl(ByRef tln As TreeListNodes, ByRef arrID As ArrayList)
        For i As Integer = 0 To tln.Count - 1
            If tln.Item(i).Checked Then
                Dim ID_ACL As Integer = CInt(Mid(tln.Item(i).Tag, 2))
                Dim bolFound As Boolean = False
                For H = 0 To arrID.Count - 1
                    If arrID(H)(1) = ID_ACL Then
                        bolFound = True
                        arrID.Remove(arrID(H))
                        ' Leaving the loop right after Remove is required, because the loop bound
                        ' was fixed before the list shrank and the shifted indices would otherwise
                        ' run past the end.
                        Exit For
                    End If
                Next
                If bolFound = False Then
                    C_Data.ExecuteSQL("INSERT INTO TSP_USERS_ACL (ID_USERS,ID_ACL) VALUES (" & pIdUsers & "," & ID_ACL & ")")
                End If
            End If

            ' Children are visited whether or not the parent is checked, so a checked child under
            ' an unchecked parent is still saved.
            If tln.Item(i).Nodes.Count <> 0 Then
                SaveAcl(tln.Item(i).Nodes, arrID)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Recursively issues at most one statement per node against USERS_TREEVIEW. A node in its
    ''' baseline state has its stored row deleted. Otherwise the code inserts a row when ID is 0 or
    ''' updates it when the flags differ from OLD. Only deviations from the baseline are therefore
    ''' kept in the table.
    ''' </summary>
    Private Sub SaveRW(ByRef tln As TreeListNodes)
        For i As Integer = 0 To tln.Count - 1


            Dim strSql As String = ""
            Dim bolCurr As Boolean
            ' Cockpit nodes (tag beginning with the eight characters "COCKPIT_" or equal to
            ' "GR_COCKPIT") have "no read, no write" as baseline and ignore WEB. Every other
            ' node's baseline is read only, with W and WEB off.
            If Mid(tln.Item(i).Tag, 1, 8) = "COCKPIT_" Or tln.Item(i).Tag = "GR_COCKPIT" Then
                bolCurr = tln.Item(i)("R") = False And tln.Item(i)("W") = False
            Else
                bolCurr = tln.Item(i)("R") = True And tln.Item(i)("W") = False And tln.Item(i)("WEB") = False
            End If

            If bolCurr Then

                ' An ID of 0 means no row exists yet, so a baseline node without a row needs no
                ' statement.
                If tln.Item(i)("ID") <> 0 Then

                    strSql = String.Format("DELETE FROM USERS_TREEVIEW WHERE ID = {0}", tln.Item(i)("ID"))
                End If

            Else
                If tln.Item(i)("ID") = 0 Then

                    ' Nodes with an empty tag are never inserted, though they still pass their
                    ' children on below.
                    If tln.Item(i).Tag <> "" Then

                        strSql = String.Format("INSERT INTO USERS_TREEVIEW (ID_USERS,TREEVIEW,LESEN,SCHREIBEN,WEB) VALUES ({0},'{1}',{2},{3},{4})", pIdUsers, tln.Item(i).Tag, If(tln.Item(i)("R") = True, 1, 0), If(tln.Item(i)("W") = True, 1, 0), If(tln.Item(i)("WEB") = True, 1, 0))
                    End If
                Else
                    ' OLD is compared with the three flags joined as digits. For example, R on, W
                    ' off and WEB on gives "101", and no UPDATE runs when OLD is already "101".
                    If tln.Item(i)("OLD") <> If(CBool(tln.Item(i)("R")), 1, 0) & If(CBool(tln.Item(i)("W")), 1, 0) & If(CBool(tln.Item(i)("WEB")), 1, 0) Then

                        strSql = String.Format("UPDATE USERS_TREEVIEW SET LESEN = {0},SCHREIBEN={1}, WEB={2} WHERE ID = {3}", If(tln.Item(i)("R") = True, 1, 0), If(tln.Item(i)("W") = True, 1, 0), If(tln.Item(i)("WEB") = True, 1, 0), tln.Item(i)("ID"))
                    End If

                End If
            End If
            ' An empty strSql means the node needs no change.
            If strSql <> "" Then

                C_Data.ExecuteSQL(strSql)
            End If
            If tln.Item(i).Nodes.Count <> 0 Then
                SaveRW(tln.Item(i).Nodes)
            End If
        Next


    End Sub


    ''' <summary>
    ''' For each ACL row, the CASE picks the highest-numbered non-null ID_ACL_n column, and only
    ''' ACLs referenced that way are listed. Sorting by LEN(ACL) before ACL puts "9" ahead of "10".
    ''' </summary>
    Private Sub uchACL_ValueDataSource() Handles uchACL.ValueDataSource
        Dim strSql As String = "SELECT ID,ACL,KURZ FROM ACL WHERE ID IN (SELECT CASE " &
                                " WHEN ID_ACL_4 IS NOT NULL THEN ID_ACL_4" &
                                " WHEN ID_ACL_3 IS NOT NULL THEN ID_ACL_3" &
                                " WHEN ID_ACL_2 IS NOT NULL THEN ID_ACL_2" &
                                " WHEN ID_ACL_1 IS NOT NULL THEN ID_ACL_1" &
                                " WHEN ID_ACL_0 IS NOT NULL THEN ID_ACL_0" &
                                " ELSE NULL END" & vbTab & " FROM ACL) ORDER BY LEN(ACL),ACL"

        C_Comm.uchSQL(Me.uchACL, strSql)

    End Sub

    Private Sub uchACL_ValueChanged() Handles uchACL.ValueChanged
        ' Changing the selected ACL rebuilds the ACL tree.
        Load_tlacl()
    End Sub

    Private Sub uchLetzteACL_ValueDataSource() Handles uchLetzteACL.ValueDataSource
        ' Lists the permitted ACLs (UNZULASSIG = 0) assigned to the user whose KURZ equals the
        ' deputy field, or the user's own short name when no deputy is entered. Single quotes are
        ' doubled to keep the SQL literal intact.
        Dim strSql As String = "SELECT ID, ACL AS NUMMER, KURZ AS SHORT, LANG AS LONG_ FROM ACL" &
                              " WHERE ID IN (SELECT ACL.ID FROM ACL INNER JOIN" &
                              " TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE" &
                              " ACL.UNZULASSIG = 0 AND   TSP_USERS_ACL.ID_USERS IN" &
                              " (SELECT ID FROM USERS WHERE KURZ = '" & Replace(If(uchVertreter.Value = "", uctKurz.Value, uchVertreter.Value), "'", "''") & "')) ORDER BY ACL"

        C_Comm.uchSQL(Me.uchLetzteACL, strSql)


    End Sub

    Private Sub tlACL_NodeCellStyle(sender As Object, e As GetCustomNodeCellStyleEventArgs) Handles tlACL.NodeCellStyle
        ' Checked ACL nodes are shown bold.
        e.Appearance.FontStyleDelta = If(e.Node.Checked, FontStyle.Bold, FontStyle.Regular)
    End Sub


    Private Sub tlACL_BeforeCheckNode(sender As Object, e As CheckNodeEventArgs) Handles tlACL.BeforeCheckNode
        ' Check boxes in the ACL tree can be toggled only while bbiSpeichern is enabled.
        e.CanCheck = bbiSpeichern.Enabled
    End Sub

    Private Sub sbExpand_Click(sender As System.Object, e As System.EventArgs) Handles sbExpand.Click
        Me.tlACL.ExpandAll()
    End Sub

    Private Sub sbCollapse_Click(sender As System.Object, e As System.EventArgs) Handles sbCollapse.Click
        Me.tlACL.CollapseAll()
    End Sub

    Private Sub tl_NodeCellStyle(sender As Object, e As GetCustomNodeCellStyleEventArgs) Handles tlModule.NodeCellStyle

        ' In the module tree, nodes with children are shown bold, which marks them as groups.
        e.Appearance.FontStyleDelta = If(e.Node.HasChildren, FontStyle.Bold, FontStyle.Regular)
    End Sub

    Private Sub tl_CellValueChanging(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles tlModule.CellValueChanging
        ' The new value is written to the focused cell at once, so the flags adjusted below work
        ' against the current state.
        Me.tlModule.SetFocusedValue(CBool(e.Value))

        ' Granting write implies read.
        If e.Column.Name = "W" And e.Value = True Then

            e.Node("R") = True
        End If

        ' Revoking read also revokes write and web access. The ADR_TAB_ADRESSE1 node is left
        ' alone, and its R cell is read-only anyway (see the editor handler below).
        If e.Column.Name = "R" And e.Value = False Then
            If e.Node.Tag <> "ADR_TAB_ADRESSE1" Then

                e.Node("W") = False
                e.Node("WEB") = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Only the R cell of ADR_TAB_ADRESSE1 gets a read-only editor. The else branch resets the
    ''' flag, because the same editor instance can be handed out for other cells, and without the
    ''' reset the read-only state would stick.
    ''' </summary>
    Private Sub tl_CustomNodeCellEditForEditing(sender As Object, e As GetCustomNodeCellEditEventArgs) Handles tlModule.CustomNodeCellEditForEditing
        If e.Node.Tag = "ADR_TAB_ADRESSE1" AndAlso e.Column.FieldName = "R" Then
            CType(e.RepositoryItem, DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit).ReadOnly = True
        Else
            CType(e.RepositoryItem, DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit).ReadOnly = False
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles sbAlleLesen.Click
        ' False here yields read access everywhere with write and web access cleared.
        Dim blnAlle As Boolean = False
        CheckAll(blnAlle, tlModule.Nodes)
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles sbAlleSchreiben.Click
        ' True here grants read, write and web access on every node.
        Dim blnAlle As Boolean = True
        CheckAll(blnAlle, tlModule.Nodes)
    End Sub

    ''' <summary>
    ''' Sets R on every node, and W and WEB to Value, visiting children before their parent. Value
    ''' is only read, never changed.
    ''' </summary>
    Private Sub CheckAll(ByRef Value As Boolean, ByRef tln As TreeListNodes)

        For L = 0 To tln.Count - 1
            If tln(L).Nodes.Count <> 0 Then
                CheckAll(Value, tln(L).Nodes)
            End If
            tln(L)("R") = True
            tln(L)("W") = Value
            tln(L)("WEB") = Value
        Next
    End Sub

    Private Sub SimpleButton4_Click(sender As System.Object, e As System.EventArgs) Handles sbExpandRight.Click
        tlModule.ExpandAll()
    End Sub

    Private Sub SimpleButton3_Click(sender As System.Object, e As System.EventArgs) Handles sbCollapseRight.Click
        tlModule.CollapseAll()
    End Sub

    Private Sub sbFTP_MobilNG_Click(sender As System.Object, e As System.EventArgs) Handles sbFTP_MobilNG.Click
        Dim Ansicht As New CalneRio.F_EinstellungenFTP
        ' Opens the FTP settings dialog for PFAD_MOBILNG; the field is refreshed only when Run
        ' returns True. The dialog is disposed either way.
        If Ansicht.Run("PFAD_MOBILNG", pIdUsers, Me.bbiSpeichern.Enabled) Then
            Dim Tabelle As DataTable
            ' The leading "0" keeps the SQL valid: with pIdUsers 42 the filter reads "=042", which
            ' is 42, and with an empty id it reads "=0".
            Tabelle = C_Data.Table(" SELECT ID, URL_PATH FROM EINST_FTP WHERE ID_USERS =0" & pIdUsers & "  AND ISNULL(UNZULASSIG,0) = 0 AND PROPERTY_NAME ='PFAD_MOBILNG'")
            ' The checkbox shows whether an active path row exists, and the text box shows that
            ' path or stays empty.
            If Tabelle.Rows.Count > 0 Then
                Me.uctFTP_MobilNG.Value = Tabelle.Rows(0)("URL_PATH").ToString
                Me.uccFTP_MobilNG.ValueChecked = True
            Else
                Me.uctFTP_MobilNG.Value = ""
                Me.uccFTP_MobilNG.ValueChecked = False
            End If
            Tabelle = Nothing
        End If
        Ansicht.Dispose()
    End Sub

    Private Sub sbFTP_Steh_Click(sender As System.Object, e As System.EventArgs) Handles sbFTP_Steh.Click
        Dim Ansicht As New CalneRio.F_EinstellungenFTP
        ' Same flow as the MobilNG button, for PFAD_STEH.
        If Ansicht.Run("PFAD_STEH", pIdUsers, Me.bbiSpeichern.Enabled) Then
            Dim Tabelle As DataTable
            Tabelle = C_Data.Table(" SELECT ID, URL_PATH FROM EINST_FTP WHERE ID_USERS =0" & pIdUsers & "  AND ISNULL(UNZULASSIG,0) = 0 AND PROPERTY_NAME ='PFAD_STEH'")
            If Tabelle.Rows.Count > 0 Then
                Me.uctFTP_Steh.Value = Tabelle.Rows(0)("URL_PATH").ToString
                Me.uccFTP_Steh.ValueChecked = True
            Else
                Me.uctFTP_Steh.Value = ""
                Me.uccFTP_Steh.ValueChecked = False
            End If
            Tabelle = Nothing
        End If
        Ansicht.Dispose()
    End Sub

    Private Sub sbFTP_StehStammdaten_Click(sender As System.Object, e As System.EventArgs) Handles sbFTP_StehStammdaten.Click
        Dim Ansicht As New CalneRio.F_EinstellungenFTP
        ' Same flow as the MobilNG button, for PFAD_STEH_STAMMDATEN.
        If Ansicht.Run("PFAD_STEH_STAMMDATEN", pIdUsers, Me.bbiSpeichern.Enabled) Then
            Dim Tabelle As DataTable
            Tabelle = C_Data.Table(" SELECT ID, URL_PATH FROM EINST_FTP WHERE ID_USERS =0" & pIdUsers & "  AND ISNULL(UNZULASSIG,0) = 0 AND PROPERTY_NAME ='PFAD_STEH_STAMMDATEN'")
            If Tabelle.Rows.Count > 0 Then
                Me.uctFTP_StehStammdaten.Value = Tabelle.Rows(0)("URL_PATH").ToString
                Me.uccFTP_StehStammdaten.ValueChecked = True
            Else
                Me.uctFTP_StehStammdaten.Value = ""
                Me.uccFTP_StehStammdaten.ValueChecked = False
            End If
            Tabelle = Nothing
        End If
        Ansicht.Dispose()
    End Sub
    Private Sub uccAutomatisch_JALVEVIA_ValueChanged() Handles uccAutomatisch_JALVEVIA.ValueChanged

        ' Toggling automatic mode always clears the interval and mode, then locks both while the
        ' box is unchecked.
        Me.ucnAutomatischInterval_JALVEVIA.Value = ""
        Me.uchModus_JALVEVIA.Value = ""

        Me.ucnAutomatischInterval_JALVEVIA.ValueLock = Not uccAutomatisch_JALVEVIA.ValueChecked
        Me.uchModus_JALVEVIA.ValueLock = Not uccAutomatisch_JALVEVIA.ValueChecked

    End Sub


    Private Sub uccAutomatisch_MobilNG_ValueChanged() Handles uccAutomatisch_MobilNG.ValueChanged

        ' Unlike the JALVEVIA handler, this one only locks the interval and keeps its value.
        Me.ucnAutomatischInterval_MobilNG.ValueLock = Not uccAutomatisch_MobilNG.ValueChecked

    End Sub
    ''' <summary>
    ''' Locks the interval while automatic mode is off, keeping its value.
    ''' </summary>
    Private Sub uccAutomatisch_Steh_ValueChanged() Handles uccAutomatisch_Steh.ValueChanged

        Me.ucnAutomatischInterval_Steh.ValueLock = Not uccAutomatisch_Steh.ValueChecked


    End Sub

    ''' <summary>
    ''' Locks the interval while automatic mode is off, keeping its value.
    ''' </summary>
    Private Sub uccAutomatisch_StehStammdaten_ValueChanged() Handles uccAutomatisch_StehStammdaten.ValueChanged

        Me.ucnAutomatischInterval_StehStammdaten.ValueLock = Not uccAutomatisch_StehStammdaten.ValueChecked

    End Sub
    Private Sub sbLeitungRegistrieren_Click(sender As System.Object, e As System.EventArgs) Handles sbLeitungRegistrieren.Click
        Dim ms As ucMssgBoxTyp
        ms = ucMssgBoxTyp.Information

        ' The button only shows an information message and performs no registration.
        C_MssgBox.ucMssgBox("In entwicklung", ms, "", "")
    End Sub

    Private Sub xtcBenutzer_SelectedPageChanging(sender As Object, e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles xtcBenutzer.SelectedPageChanging
        ' The scheduler tab is confirmed once, on first entry after loading. Tag works as a
        ' "loaded" flag, so answering Yes loads the scheduler and suppresses the question next
        ' time. Any other answer cancels the tab switch.
        If e.Page.Name = xtpScheduler.Name And bolLoad Then
            If xtpScheduler.Tag = False Then
                If C_MssgBox.Meldung("SI-G1-05", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                    xtpScheduler.Tag = True
                    RefreshScheduler()
                Else
                    e.Cancel = True
                End If
            End If
        End If

    End Sub

    Private Sub xtcBenutzer_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcBenutzer.SelectedPageChanged
        ' Passing the negation of bbiSpeichern.Enabled reapplies the current mode to the new tab,
        ' since edit mode is entered with EnableButtons(False) and left with EnableButtons(True).
        EnableButtons(Not Me.bbiSpeichern.Enabled)
    End Sub

    ''' <summary>
    ''' Both checkboxes trigger this handler, but only the SMTP checkbox decides the lock.
    ''' </summary>
    Private Sub uccMail_ValueChanged() Handles uccMailOutlook.ValueChanged, uccMailSmtp.ValueChanged
        ' Wenn ein Mail Client aktiv ist, dann den Benutzernamen sperren
        ' da keine Anmeldung ueber SMTP bei dieser Variante vorhanden ist
        uctMailOutlook.ValueLock = uccMailSmtp.ValueChecked
    End Sub

    Private Sub bbiEmailSignature_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmailSignature.ItemClick
        Dim MailText As New CalneRio.F_EinstellungenMailText
        ' The signature editor receives the form's read-only flag, so it follows the form's
        ' access.
        MailText.Run("USER_SIGNATURE", Me.bolReadOnly, pIdUsers)
        MailText.Dispose()

    End Sub


    ''' <summary>
    ''' Only the chosen file path is stored; the certificate file is not read here.
    ''' </summary>
    Private Sub sbChooseCerticate_Click(sender As System.Object, e As System.EventArgs) Handles sbChooseCerticate.Click
        Dim dlgDatei As New System.Windows.Forms.OpenFileDialog
        dlgDatei.Filter = "Certificate (*.p12)|*.p12|pfx  (*.pfx)|*.pfx|All files (*.*)|*.*"
        If dlgDatei.ShowDialog = DialogResult.OK Then
            uctBEVCertificate.Value = dlgDatei.FileName
        End If
    End Sub

    ''' <summary>
    ''' Builds one literal SELECT per web firm row (id plus escaped name) joined with UNION ALL. Two
    ''' rows give "SELECT 5 AS [ID], 'A' AS [...] UNION ALL SELECT 8 ..." wrapped and ordered by the
    ''' first column. The picked value is written back only when GridHelp returns True.
    ''' </summary>
    Private Sub ucnNL_WebFirmaID_ValuePressCtrl() Handles ucnNL_WebFirmaID.ValuePressCtrl

        Dim Tabelle As DataTable = NL_WebFirma_GetDataTable()
        If Tabelle Is Nothing Then Exit Sub

        Dim Wert As String = ""
        Dim SQL As String = ""
        For I As Integer = 0 To Tabelle.Rows.Count - 1
            Dim arrFeld As New List(Of String) From {Tabelle.Rows(I)("ID").ToString & " AS [ID] ", "'" & Replace(Tabelle.Rows(I)("LANG").ToString, "'", "''") & "' AS [" & ColString("1880") & "] "}
            SQL &= If(SQL = "", "", " UNION ALL ") & " SELECT " & String.Join(",", arrFeld)
        Next
        If SQL <> "" Then
            SQL = " SELECT DATA.* FROM ( " & SQL & " )  DATA ORDER BY 1 "
        End If

        If C_Position.GridHelp(Me, Me.ucnNL_WebFirmaID.ValueCaption, Wert, SQL) Then
            Me.ucnNL_WebFirmaID.Value = Wert
        End If

    End Sub

    Private Sub sbNL_Sync_Click(sender As System.Object, e As System.EventArgs) Handles sbNL_Sync.Click

        ' Nothing happens unless at least one sync option is checked and the connection is valid.
        If Not (uccNL_Adressen.ValueChecked Or uccNL_Vertrage.ValueChecked Or uccNL_Stammdaten.ValueChecked) Then Exit Sub
        Dim NL As New CalneRio.C_NetLogistik(Me)
        If Not NL.ValidConnection Then Exit Sub
        NL.SyncStammdaten(uccNL_Adressen.ValueChecked, uccNL_Vertrage.ValueChecked, uccNL_Stammdaten.ValueChecked)
    End Sub

    ''' <summary>
    ''' Returns Nothing when username or password is missing, the connection is invalid, no table
    ''' comes back, or the table is empty. A message is shown for the missing-credentials and
    ''' empty-table cases, and callers only test for Nothing.
    ''' </summary>
    Private Function NL_WebFirma_GetDataTable() As DataTable
        If uctNL_Psw.Value = "" Or uctNL_Username.Value = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & uctNL_Username.ValueCaption & " , " & uctNL_Psw.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
            Return Nothing
        End If

        Dim NL As New CalneRio.C_NetLogistik(Me)
        If Not NL.ValidConnection(False) Then Return Nothing

        Dim Tabelle As DataTable = NL.GetWebFirma(uctNL_Username.Value, uctNL_Psw.Value)
        If Tabelle Is Nothing Then Return Nothing
        If Tabelle.Rows.Count = 0 Then
            C_MssgBox.Meldung("FE-WS-10", ucMssgBoxTyp.Critical, "", "")
            Return Nothing
        Else
            Return Tabelle
        End If

    End Function

    ''' <summary>
    ''' Returns True when no web firm id is entered, when the stored credentials and id are
    ''' unchanged, or when the user declines the check. Otherwise the id must appear in the list
    ''' returned for the entered credentials.
    ''' </summary>
    Private Function NL_WebFirmaCheck() As Boolean


        If ucnNL_WebFirmaID.Value = "" Then Return True
        ' Selecting pIdUsers as a one-row KOPF table and left-joining USERS guarantees that
        ' Rows(0) exists even without a USERS row. The missing values then read as empty strings.
        Dim DtRow As DataRow = C_Data.Table(" Select  USERS.NL_BENUTZERNAME  ,USERS.NL_PASSWORT  ,USERS.NL_WEBFIRMA_ID  FROM (Select " & pIdUsers & " As ID) KOPF LEFT JOIN USERS On USERS.ID = KOPF.ID").Rows(0)


        ' Keine Abfrage, wenn die Daten so übereinstimmen
        If DtRow("NL_BENUTZERNAME").ToString = uctNL_Username.Value AndAlso
            DtRow("NL_PASSWORT").ToString = uctNL_Psw.Value AndAlso
            DtRow("NL_WEBFIRMA_ID").ToString = ucnNL_WebFirmaID.Value Then Return True


        If C_MssgBox.Meldung("SI-G1-12", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then Return True

        ' Überprüfen, ob Zugangsdaten zu verfügnung stehen
        Dim Tabelle As DataTable = NL_WebFirma_GetDataTable()
        If Tabelle Is Nothing Then
            C_MssgBox.Meldung("FE-GL-35{" & ucnNL_WebFirmaID.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        ' Überprüfen, ob hinterlegter Wert vorhanden ist. Die Änderung muss aktiv bestätigt werden
        For I As Integer = 0 To Tabelle.Rows.Count - 1
            ' The first matching id accepts the entry.
            If Tabelle.Rows(I)("ID") = "0" & ucnNL_WebFirmaID.Value Then Return True
        Next

        C_MssgBox.Meldung("FE-GL-35{" & ucnNL_WebFirmaID.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
        Return False

    End Function

    ''' <summary>
    ''' Focuses a main control of the active tab, then switches the form into edit mode.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        ' Das aktive Tabblatt bestimmen

        Dim xtpName As String = Me.xtcBenutzer.SelectedTabPage.Name

        Select Case xtpName
            Case xtpBenutzer.Name
                uctKurz.Focus()
            Case xtpRechte.Name
                gcModule.Focus()
            Case xtpTAPI.Name
                uchLeitung.Focus()
            Case xtpEmailEinstelungen.Name
                gcEmail.Focus()
        End Select

        EnableButtons(False)

    End Sub
    ''' <summary>
    ''' Cancelling discards edits by reloading every tab from the database before returning to view
    ''' mode.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        RefreshBenutzer()
        ucAppAussehen.RefreshUserLayout()
        Load_RW()
        Load_tlacl()
        RefreshTapi()
        RefreshScheduler()
        RefreshMailGlobal()

        EnableButtons(True)

    End Sub

    Private Sub bbiZugeordnet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZugeordnet.ItemClick

        Dim BenutzerZuordnung As New F_BenutzerN_Copy
        ' Views are reloaded only when the copy dialog reports success; the ACL tree is not
        ' reloaded here.
        Dim x As Boolean = BenutzerZuordnung.Run(Me.pIdUsers)
        BenutzerZuordnung.Dispose()

        If x Then
            RefreshBenutzer()
            ucAppAussehen.RefreshUserLayout()
            Load_RW()

        End If
    End Sub
    Private Sub sbRechteZuordnung_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRechteZuordnung.ItemClick
        ' Each copy action below reloads only the views its data affects, and only when the copy
        ' reports success.
        If C_Users.CopyUsersRights(Me, Me.pIdUsers) Then
            RefreshBenutzer()
            ucAppAussehen.RefreshUserLayout()
            Load_RW()

        End If
    End Sub

    Private Sub bbiAclZuordnung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAclZuordnung.ItemClick
        If C_Users.CopyUsersACL(Me, Me.pIdUsers) Then
            Load_tlacl()

        End If
    End Sub

    Private Sub bbiPfadangabenZuorden_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPfadangabenZuorden.ItemClick

        If C_Users.CopyUsersPfadangaben(Me, Me.pIdUsers) Then
            RefreshBenutzer()
            ucAppAussehen.RefreshUserLayout()

        End If

    End Sub

    Private Sub bbiAppearanceZuordnung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAppearanceZuordnung.ItemClick

        If C_Users.CopyUsersAppearance(Me, Me.pIdUsers) Then
            RefreshBenutzer()
            ucAppAussehen.RefreshUserLayout()

        End If
    End Sub

    Private Sub bbiModeleZuordnung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModeleZuordnung.ItemClick
        Dim IdUsersSource As String = ""

        ' Stops when no source user is chosen or the chosen id is empty.
        If Not ChooseUser(IdUsersSource) Then Exit Sub
        If IdUsersSource = "" Then Exit Sub

        'Gibt es in der Quelle Objekte, welche bereits angelegt sind

        Dim strSql As String = "SELECT  MODELS.ID, MODELS.NAME, MODELS.RELATION  FROM MODELS   WHERE MODELS.ID_USERS = {0} AND MODELS.ID_ACL IS NULL  AND MODELS.GLOBAL_MODEL = 0  AND ( MODELS.RELATION like 'VIEW_%' or MODELS.RELATION like 'SEL_%' ) "

        ' The LEFT JOIN with "S.ID IS NOT NULL" keeps only target models that have a source model
        ' with the same name and relation. Any such row triggers the overwrite question.
        strSql = "SELECT M.ID  FROM (" & String.Format(strSql, pIdUsers) & ") M " &
                    " LEFT JOIN (" & String.Format(strSql, IdUsersSource) & ")  S" &
                    " ON S.RELATION= M.RELATION AND S.NAME = M.NAME " &
                    " WHERE S.ID IS NOT NULL "

        Dim DtDst As DataTable = C_Data.Table(strSql)
        If DtDst.Rows.Count > 0 Then
            If C_MssgBox.Meldung("SI-G1-10", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then Exit Sub
        End If

        ' CInt requires the chosen source id to be numeric.
        If C_Users.CopyUsersModels(Me, Me.pIdUsers, CInt(IdUsersSource)) Then
            RefreshBenutzer()
            Load_tlacl()
        End If


    End Sub

    Private Sub bbiWebBenutzer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWebBenutzer.ItemClick
        ' In read-only mode the web user dialog is refused with a message.
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim Benutzer As New CalneRio.F_WEB_Benutzer
        Benutzer.Run(Me.bolReadOnly, Me.pIdUsers, False)
        Benutzer.Dispose()
    End Sub

End Class
