' Manages the ribbon and edit workflow of a transport order form whose contents are spread over
' several tabs, and guards the form against closing with unsaved edits. EnableButtons switches
' between browse mode (True) and edit mode (False): Bearbeiten enters edit mode, and a successful
' Speichern returns to browse mode. The save path checks the input, writes the data for the
' current tab, records a status change and updates the ribbon again. The methods share form-level
' state such as IdTranspAuftrag, IdTranspSub, isSubTransAuft, IdOldTransporter, bolChange and
' bolSaveOK. FormClosing treats an enabled Save button as the sign of unsaved edits.
Imports DevExpress.XtraBars
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports CalneRio
Imports DorlaVex.C_Data
Imports LanviVo.C_Position
Imports CalbeTra.c_format
Imports LanviVo.C_Lock

Partial Class F_BRIRIVO_TA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Umgebung "

    ''' <summary>
    ''' pValue True means browse mode and False means edit mode, so Save, Save-and-close and Cancel
    ''' are always enabled opposite to pValue. Most actions also depend on the selected tab, the
    ''' cancelled checkbox and bolReadonly. For example, with pValue False on the Bilder tab, bbiNeu
    ''' is disabled while bbiBildAdd and bbiBildDel are enabled.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        ucControlsTA.EnableButtons(pValue)
        ucControlsFrei.EnableButtons(pValue)
        ucZert.EnableButtons(pValue)
        ucUnterschrift.EnableButtons(pValue)
        bbiNeu.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And xtcTransAuft.SelectedTabPage Is xtpBilder
        bbiNeu.Visibility = IIf(xtcTransAuft.SelectedTabPage.Name = xtpBilder.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        ' Editing needs a focused picture row on the Bilder tab and is allowed on the listed tabs
        ' only, so on the EUDR tab this button is never enabled.
        bbiBearbeiten.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly _
                                And ((xtcTransAuft.SelectedTabPage Is xtpBilder AndAlso gvBilder.FocusedRowHandle >= 0) Or xtcTransAuft.SelectedTabPage Is xtpTransAuft Or xtcTransAuft.SelectedTabPage Is xtpZert Or xtcTransAuft.SelectedTabPage Is xtpUnterschrift Or xtcTransAuft.SelectedTabPage Is xtpFreidaten)
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue

        bbiLoschen.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And xtcTransAuft.SelectedTabPage Is xtpBilder And gvBilder.FocusedRowHandle >= 0
        bbiLoschen.Visibility = IIf(xtcTransAuft.SelectedTabPage.Name = xtpBilder.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        bbiClose.Enabled = pValue
        ' A sub transport cannot get its own sub transport.
        bbiSubTransport.Enabled = bbiBearbeiten.Enabled And isSubTransAuft = False

        bbiBildDel.Enabled = Not pValue And Not bciStorniert.Checked And xtcTransAuft.SelectedTabPage Is xtpBilder
        bbiBildAdd.Enabled = Not pValue And Not bciStorniert.Checked And xtcTransAuft.SelectedTabPage Is xtpBilder

        ' Bilddateien aus Datenbank exportieren
        bbiBildExport.Enabled = pValue AndAlso gvBilder.FocusedRowHandle >= 0
        ' These buttons copy bbiBearbeiten.Enabled, so they share its tab, cancel and read-only
        ' conditions and must be set after it.
        bbiStorno.Enabled = bbiBearbeiten.Enabled
        bbiSenden.Enabled = bbiBearbeiten.Enabled
        bbiCreateVorlage.Enabled = bbiBearbeiten.Enabled
        bbiCreateLieferschein.Enabled = bbiBearbeiten.Enabled And Not bciStorniert.Checked
        bbiDruck.Enabled = pValue And Not bciStorniert.Checked
        ' These actions need an order that already has a database ID.
        bbiAbfrachtungsmeldung.Enabled = pValue And IdTranspAuftrag <> 0
        bbiAnlieferbestetigung.Enabled = pValue And IdTranspAuftrag <> 0
        bbiNeuAbfOrt.Enabled = pValue And IdTranspAuftrag <> 0
        bbiRouteCalculate.Enabled = pValue And IdTranspAuftrag <> 0
        bbiEUDR_New.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And IdTranspAuftrag <> 0
        bbiEUDR_Add.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And IdTranspAuftrag <> 0
        bbiEUDR_Del.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And IdTranspAuftrag <> 0

        ucEudrData.EnableButtons(pValue)
        ucLogistikStatus.EnableButtons(pValue)
        rpgDokumenten.Visible = xtcTransAuft.SelectedTabPage.Name = xtpTransAuft.Name
        bbiDocNeu.Enabled = bbiBearbeiten.Enabled
        bbiDocOpen.Enabled = pValue
        bbiDocLoschen.Enabled = bbiBearbeiten.Enabled
        bciAbgeschlossen.Enabled = bbiBearbeiten.Enabled
        bciFreigaben.Enabled = bbiBearbeiten.Enabled

        ' Hides every bbi or bsi item in the special group, and the Select Case below shows again
        ' the ones that belong to the current tab. Items with any other name prefix keep their
        ' visibility.
        For intCount As Integer = 0 To rpgSpecialAktionen.ItemLinks.Count - 1 Step 1
            If Microsoft.VisualBasic.Left(rpgSpecialAktionen.ItemLinks.Item(intCount).Item.Name, 3) = "bbi" Then
                CType(rpgSpecialAktionen.ItemLinks.Item(intCount).Item, BarButtonItem).Visibility = BarItemVisibility.Never
            ElseIf Microsoft.VisualBasic.Left(rpgSpecialAktionen.ItemLinks.Item(intCount).Item.Name, 3) = "bsi" Then
                CType(rpgSpecialAktionen.ItemLinks.Item(intCount).Item, BarSubItem).Visibility = BarItemVisibility.Never
            End If
        Next

        Select Case xtcTransAuft.SelectedTabPage.Name
            Case xtpTransAuft.Name, xtpFreidaten.Name
                bbiSenden.Visibility = BarItemVisibility.Always
                bbiStorno.Visibility = BarItemVisibility.Always
                bbiCreateVorlage.Visibility = BarItemVisibility.Always
                bbiCreateLieferschein.Visibility = BarItemVisibility.Always
                bbiDruck.Visibility = BarItemVisibility.Always
                bbiAbfrachtungsmeldung.Visibility = BarItemVisibility.Always
                bbiAnlieferbestetigung.Visibility = BarItemVisibility.Always
                bbiNeuAbfOrt.Visibility = BarItemVisibility.Always
                bbiRouteCalculate.Visibility = BarItemVisibility.Always
                bbiSubTransport.Visibility = BarItemVisibility.Always
                bciFreigaben.Visibility = BarItemVisibility.Always
                bciAbgeschlossen.Visibility = BarItemVisibility.Always

            Case xtpBilder.Name
                bbiBildAdd.Visibility = BarItemVisibility.Always
                bbiBildDel.Visibility = BarItemVisibility.Always
                bbiBildExport.Visibility = BarItemVisibility.Always

        End Select

        bciStorniert.Visibility = BarItemVisibility.Always

        rpgAktionen.Visible = xtcTransAuft.SelectedTabPage.Name = xtpTransAuft.Name Or xtcTransAuft.SelectedTabPage.Name = xtpFreidaten.Name Or xtcTransAuft.SelectedTabPage.Name = xtpBilder.Name Or xtcTransAuft.SelectedTabPage Is xtpZert Or xtcTransAuft.SelectedTabPage.Name = xtpUnterschrift.Name
        rpgDruck.Visible = xtcTransAuft.SelectedTabPage.Name = xtpTransAuft.Name Or xtcTransAuft.SelectedTabPage.Name = xtpFreidaten.Name
        ' On the signature tab Save, Save-and-close and Cancel are hidden, because editing there
        ' goes through ucUnterschrift.ActionEdit and the form never enters its own edit mode.
        bbiSpeichern.Visibility = IIf(xtcTransAuft.SelectedTabPage.Name = xtpUnterschrift.Name, BarItemVisibility.Never, BarItemVisibility.Always)
        bbiSpeichernClose.Visibility = bbiSpeichern.Visibility
        bbiAbbrechen.Visibility = bbiSpeichern.Visibility
        rpgSpecialAktionen.Visible = xtcTransAuft.SelectedTabPage.Name = xtpTransAuft.Name Or xtcTransAuft.SelectedTabPage.Name = xtpFreidaten.Name Or xtcTransAuft.SelectedTabPage.Name = xtpBilder.Name
        rpgEUDR.Visible = xtcTransAuft.SelectedTabPage.Name = xtpEUDR.Name

        ' In edit mode every tab except the selected one is disabled, so the user cannot leave the
        ' page being edited. In browse mode all tabs are enabled again.
        For i As Integer = 0 To xtcTransAuft.TabPages.Count - 1
            If xtcTransAuft.SelectedTabPageIndex <> i Then
                xtcTransAuft.TabPages(i).PageEnabled = pValue
            End If
        Next
        ' Transportauftragsdaten und Fremdhandlingpunkt 13.06.2025
        If xtpTransAuft.PageEnabled Then
            xtpFreidaten.PageEnabled = True
        End If
        If xtpFreidaten.PageEnabled Then
            xtpTransAuft.PageEnabled = True
        End If


    End Sub

    ''' <summary>
    ''' Reloads the order header row through ucControlsTA and derives the form flags and checkbox
    ''' states from its columns.
    ''' </summary>
    Private Sub RefreshData()
        Dim dr As DataRow = ucControlsTA.RefreshData

        ' 17.01.2023 - Subtransportaufträge
        isSubTransAuft = dr("ID_TRANSPORT_ORIG").ToString <> ""
        ' Prefixing "0" makes an empty value parse as 0. For example, "" becomes "0" and gives 0,
        ' while "57" becomes "057" and gives 57.
        IdTranspSub = CInt("0" & dr("ID_TRANSPORT_SUB").ToString)
        ' Locks the delivery confirmation field when a sub transport exists. Saving also skips the
        ' ID_ANLIEFERBESTAETIGUNG update in that case.
        ucControlsTA.uchAnlieferung.ValueLock = IdTranspSub > 0

        ' Each checkbox reflects only whether its date column is set.
        bciStorniert.Checked = Not IsDBNull(dr("DATUM_STORNO"))
        bciFreigaben.Checked = Not IsDBNull(dr("DATUM_FREIGABE"))
        bciAbgeschlossen.Checked = Not IsDBNull(dr("DATUM_ABGESCHLOSSEN"))

        ' Id_Kopf must be set before RefreshData so the free data control loads the current order.
        ucControlsFrei.Id_Kopf = IdTranspAuftrag
        ucControlsFrei.RefreshData()

    End Sub

    ''' <summary>
    ''' Fills the picture status lookup and then the lookups of ucControlsTA. Rows with a NULL
    ''' UNZULASSIG count as allowed through ISNULL.
    ''' </summary>
    Private Sub ValueData()
        Dim sqlString As String

        'Status 
        sqlString = "SELECT T_JALVEVIA_STATUS.ID, T_JALVEVIA_STATUS.LANG" _
                    & " FROM T_JALVEVIA_STATUS" _
                    & " WHERE ISNULL(T_JALVEVIA_STATUS.UNZULASSIG,0) = 0 " _
                    & " ORDER BY T_JALVEVIA_STATUS.LDNR, T_JALVEVIA_STATUS.ID"

        C_Comm.uchSQL(uchStatus, sqlString)


        ucControlsTA.ValueData()


    End Sub

#End Region

#Region " Button-Events "

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        ' Remembers the transporter before editing, so that saving can detect a change of
        ' transporter.
        IdOldTransporter = ucControlsTA.uchTransporteur.ValueID

        If xtcTransAuft.SelectedTabPage.Name = xtpBilder.Name Then
            ' An image still being imported cannot be edited, and the method returns before
            ' entering edit mode.
            If gvBilder.GetFocusedRowCellValue("IMPORT") Then
                C_MssgBox.ucMssgBox("Dieses Bild wird importiert.$", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If
        ElseIf xtcTransAuft.SelectedTabPage.Name = xtpTransAuft.Name Then
            If isSubTransAuft = True Then
                ' Only informs the user; editing a sub transport continues.
                C_MssgBox.Meldung("IN-LG-06", ucMssgBoxTyp.Information, "", "")
            End If
        ElseIf xtcTransAuft.SelectedTabPage Is xtpUnterschrift Then
            ' The signature control runs its own edit, so the form stays in browse mode.
            ucUnterschrift.ActionEdit()
            Exit Sub
        End If


        EnableButtons(False)
        ' Clears the NEW marker so that saving the Bilder tab updates the focused picture instead
        ' of inserting one.
        bbiNeu.Tag = ""
        ucControlsTA.uctTANr.Focus()


    End Sub

    ''' <summary>
    ''' Speichert die Daten des aktuellen Transportauftrages
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim idBilder As Integer
        Dim isNewTransporter As Boolean = False
        ' Any early Exit Sub leaves bolSaveOK False; it becomes True only at the very end.
        bolSaveOK = False
        Select Case xtcTransAuft.SelectedTabPage.Name
            Case xtpTransAuft.Name, xtpFreidaten.Name

                Dim tabPageCurrent As String = xtcTransAuft.SelectedTabPage.Name

                ' Each page is selected before its check. A failed check exits with that page
                ' selected, and the original tab is not restored.
                xtcTransAuft.SelectedTabPage = xtpTransAuft

                If Not ucControlsTA.CheckData Then Exit Sub
                xtcTransAuft.SelectedTabPage = xtpFreidaten
                If Not ucControlsFrei.CheckData Then Exit Sub

                ' Das selektierte Tab wieder auf die ursprüngliche Seite zurückstellen.
                For i As Integer = 0 To xtcTransAuft.TabPages.Count - 1
                    ' The original tab is found again by name after both checks pass.
                    If xtcTransAuft.TabPages(i).Name = tabPageCurrent Then
                        xtcTransAuft.SelectedTabPage = xtcTransAuft.TabPages(i)
                        Exit For
                    End If
                Next

                ' Must be read before SaveData, which assigns the ID of a new order.
                isNewTransporter = IdTranspAuftrag = 0
                Dim idSaved As Integer = ucControlsTA.SaveData()
                ' A result of 0 means the save failed, and nothing after it runs.
                If idSaved = 0 Then
                    Exit Sub
                End If
                IdTranspAuftrag = idSaved
                ' 22.02.2022 - neu
                ucEudrData.ModuleId = IdTranspAuftrag
                ucLogistikStatus.Id_Kopf = IdTranspAuftrag
                ucControlsFrei.Id_Kopf = IdTranspAuftrag
                ucZert.Id_Kopf = IdTranspAuftrag
                ucUnterschrift.Id_Kopf = IdTranspAuftrag
                ucControlsFrei.SaveData()


                If Not IdTranspSub > 0 Then
                    ' Runs only when there is no sub transport. An empty selection is stored as
                    ' NULL.
                    C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET ID_ANLIEFERBESTAETIGUNG = @anlieferung WHERE ID = " & IdTranspAuftrag,
                                      New SqlParameter("@anlieferung", IIf(ucControlsTA.uchAnlieferung.ValueID = "", DBNull.Value, ucControlsTA.uchAnlieferung.ValueID)))
                End If
                ' The check result is read now but used only after the refreshes. A result below 1
                ' skips the status recording, the return to browse mode and the copy prompt.
                Dim result = C_BririvoTransport.CustPrufungOnSave(IdTranspAuftrag)
                RefreshData()
                RefreshStatus()
                ucZert.RefreshGrid()
                ucUnterschrift.RefreshData(0)

                If result < 1 Then
                    Exit Sub
                End If

            Case xtpZert.Name
                ' A failed grid save keeps the form in edit mode.
                If Not ucZert.SaveGrid Then Exit Sub

            Case xtpBilder.Name
                If Not C_Layout.RequiredCheckDX("", gcMainBilder) Then Exit Sub

                ' For a new picture, a row holding only the order, status and date is inserted
                ' first. Its ID comes back through SCOPE_IDENTITY in the same batch, and the
                ' UPDATE below then writes the rest.
                If bbiNeu.Tag = "NEW" Then
                    Dim strSql As String
                    strSql = "INSERT INTO TRANSPORTAUFTRAG_BILDER (ID_TRANSPORTAUFTRAG, ID_T_JALVEVIA_STATUS,DATUM_BILDER)" _
                           & " VALUES(" & IdTranspAuftrag & "," & uchStatus.ValueID & "," _
                           & IIf(ucdDatum.Value = "", "NULL", TransDate_toSQL(ucdDatum.Value)) & ")"
                    idBilder = C_Data.Table(strSql & " SELECT SCOPE_IDENTITY()").Rows(0).Item(0)
                Else
                    idBilder = gvBilder.GetDataRow(gvBilder.FocusedRowHandle).Item("ID").ToString
                End If

                ' The "0" prefix keeps the number unchanged. For example, idBilder 42 gives "WHERE
                ' ID = 042".
                Dim strSave As String = "UPDATE TRANSPORTAUFTRAG_BILDER SET DATUM_BILDER = " & IIf(ucdDatum.Value = "", "NULL", TransDate_toSQL(ucdDatum.Value)) & "," _
                                      & " ID_T_JALVEVIA_STATUS = @status," _
                                      & " BILD_NAME = @bildname," _
                                      & " BILD =@bild" _
                                      & " WHERE ID = 0" & idBilder '0 is dummy
                ' The picture bytes go in as a varbinary parameter, and the file name comes from
                ' peBilder.Tag.
                C_Data.ExecuteSQL(strSave, C_Data.ParBindVarBinary("@bild", peBilder.EditValue),
                                  New SqlParameter("@status", IIf(uchStatus.ValueID = "", DBNull.Value, uchStatus.ValueID)),
                                  New SqlParameter("@bildname", peBilder.Tag.ToString))

                EnableButtons(True)
                RefreshBilder(idBilder)

        End Select
        ' The status code is 10 for a newly created order, 30 for a cancelled order and 20
        ' otherwise. After a Zert or Bilder save, isNewTransporter is still False, so the result
        ' is 20 or 30.
        Dim ChangeStatus As Integer = 20
        If isNewTransporter Then
            ChangeStatus = 10
        Else
            If C_BririvoTransport.IsStorniertTransport(IdTranspAuftrag) Then
                ChangeStatus = 30
            Else
                ChangeStatus = 20
            End If
        End If
        ' An empty IdOldTransporter means no transporter was set before editing, so no comparison
        ' is made.
        If IdOldTransporter <> "" AndAlso ucControlsTA.uchTransporteur.ValueID <> IdOldTransporter Then
            ' Wurde ein bestehender TransportAuftrag verändert, muss 
            ' Wurde der Transporter verändert die alten Routendaten storniert 
            If C_Data.Table("SELECT ID FROM TRANSPORTAUFTRAG WHERE DATUM_SENDEN IS NOT NULL AND ID =" & IdTranspAuftrag).Rows.Count > 0 Then
                ' Neu 11.09.2025   Meldung SI-LG-15
                If C_MssgBox.Meldung("SI-LG-15 {" & Me.Text & "}{" & ucControlsTA.uchTransporteur.ValueCaption & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                    ' IdOldTransporter must hold a numeric ID here, or CInt throws.
                    C_BririvoTransport.save_JALVEVIA_Data_StornoTransporter(Me, IdTranspAuftrag, CInt(IdOldTransporter))
                End If
            End If
        End If
        ' 20.02.2025
        C_BririvoTransport.save_JALVEVIA_Data(Me, IdTranspAuftrag, ChangeStatus)

        'Statusicons updaten
        RefreshStatus()
        ' bolChange is handed to MDIFormClose when the form closes.
        bolChange = True

        EnableButtons(True)

        RefreshCaption()

        ' After the save the user is offered one copy of the order, and the flag is reset so the
        ' offer is not repeated.
        If isNewCopy Then
            If C_MssgBox.Meldung("SI-LG-17", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim idTrans As Integer
                idTrans = C_BririvoTransport.CopyTransport(Me, IdTranspAuftrag)
                If idTrans > 0 Then
                    C_MssgBox.Meldung("IN-LG-09{" & idTrans & "}", ucMssgBoxTyp.Information, "", "")
                End If
            End If
            isNewCopy = False
        End If
        bolSaveOK = True
    End Sub

#End Region

#Region " Control-Events "

    Private Sub F_TransAuft_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' An enabled Save button means the form is still in edit mode with unsaved data.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    ' PerformClick runs the save handler. If the button is still enabled
                    ' afterwards, the save exited early without returning to browse mode, so
                    ' closing is cancelled.
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    ' Cancel is triggered only for an order that already exists in the database.
                    If IdTranspAuftrag <> 0 Then
                        bbiAbbrechen.PerformClick()
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        'Formular schliessen
        ucZert.Close()
        ' The child controls are closed and the form layout is stored before the record lock is
        ' released.
        ucEudrData.Close()
        ucUnterschrift.Close()
        'Position speichern
        SaveFormDX(Me, ucEudrData.Grid)

        ' Modal use skips releasing the lock and the MDI notification. A read-only form releases
        ' no lock.
        If Not bolModal Then
            If Not bolReadonly Then
                LockOff("ID_TRANSPORTAUFTRAG", IdTranspAuftrag)
            End If
            ' 28.12.2020
            C_Mdi.MDIFormClose(Handle, bolChange, IdTranspAuftrag)
        End If

    End Sub

#End Region

End Class
