' Handles the ribbon buttons and dock documents of the contract form for article column models,
' certificates, assignments, EUDR relations and signatures. Each editing handler first refuses
' when bolReadOnly is set or bciGesperrt is checked, then calls a helper object and, on success,
' refreshes the form through RefreshBci and EnableButtons. The grid's column model is held in
' bbiModel_Spalten: Caption shows the model name, Tag holds the model ID as text or an empty
' string, and SetCaptionArt copies the caption to the docARTIKEL header. Maximizing docARTIKEL or
' docZert collapses rcVertrag and blocks dragging, and restoring undoes both.
Imports DevExpress.Skins.XtraForm
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraBars.Ribbon
Imports LanviVo
Imports DorlaVex
Imports CalneRio

Partial Public Class F_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Declarations "

    'Unter-Manager


#End Region

#Region " Button - Events "

#Region "___Artikel"

    ''' <summary>
    ''' The model is reapplied only when OnSpaltenShow returns True; the literal 0 selects the
    ''' Integer overload, which falls back to the contract's stored or standard model.
    ''' </summary>
    Private Sub bbiArtSpalten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiArtSpalten.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", vbCritical, "", "")
            Exit Sub
        ElseIf bciGesperrt.Checked Then
            C_MssgBox.Meldung("FE-HV-03", vbCritical, "", "")
            Exit Sub
        End If
        If objArtikelEdit.OnSpaltenShow() Then
            InitModelle_Spalten(0)
        End If
    End Sub
    ''' <summary>
    ''' Matches pDefaultModel against the MODEL column of the models that wfp_MODELS_REL_SEL returns
    ''' for this user, ACL and relation; the last matching row wins, and with no match the button
    ''' keeps text 214 and an empty Tag. Returns True only if the Tag differs from the one before
    ''' the call, e.g. "12" before and "" after. Unlike the Integer overload it does not call
    ''' ModelSet.
    ''' </summary>
    Private Function InitModelle_Spalten(ByVal pDefaultModel As String) As Boolean
        Dim idTag As String = IIf(IsNothing(bbiModel_Spalten.Tag), "", bbiModel_Spalten.Tag)
        bbiModel_Spalten.Caption = ColString.Item("214")
        bbiModel_Spalten.Tag = ""
        Dim dt As DataTable = C_Data.Table("wfp_MODELS_REL_SEL", {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("RELATION", 70, "VIEW_VERTRAG_ARTIKEL" & typKat)})
        For i As Integer = 0 To dt.Rows.Count - 1
            If dt.Rows(i).Item("MODEL").ToString = pDefaultModel Then
                bbiModel_Spalten.Caption = dt.Rows(i).Item("NAME").ToString
                bbiModel_Spalten.Tag = dt.Rows(i).Item("ID").ToString
            End If
        Next
        dt = Nothing
        InitModelle_Spalten = bbiModel_Spalten.Tag <> idTag
        SetCaptionArt()
    End Function
    ''' <summary>
    ''' A nonzero pIdModel is matched by ID. With 0, the contract's CONFIG_WAREN is compared with
    ''' the first standard model row. Example: an empty config and a standard row with ID 7 give
    ''' pIdModel 7, and a config equal to the standard MODEL also gives 7. A config "Y" that differs
    ''' leaves pIdModel 0, so the button is matched by MODEL text "Y" and "Y" goes to ModelSet.
    ''' </summary>
    Private Sub InitModelle_Spalten(ByVal pIdModel As Integer)
        Dim dt As DataTable
        Dim strModel As String = ""
        If pIdModel = 0 Then
            'Standard 
            dt = C_Data.Table("SELECT CONFIG_WAREN FROM VERTRAG_KOPF WHERE ID  = " & CStr(IdVertragKopf))
            If dt.Rows.Count > 0 Then
                strModel = dt.Rows(0).Item("CONFIG_WAREN").ToString()
            End If
            dt = Nothing

            dt = C_Data.Table(C_Uni.StandardModel("VIEW_VERTRAG_ARTIKEL" & typKat))
            If dt.Rows.Count <> 0 Then
                If strModel = "" Then
                    'Das 1te,keine Config vorhanden
                    pIdModel = dt.Rows(0).Item("ID")
                    strModel = dt.Rows(0).Item("MODEL").ToString
                ElseIf strModel = dt.Rows(0).Item("MODEL").ToString Then
                    pIdModel = dt.Rows(0).Item("ID")
                End If
            End If
            dt = Nothing
        End If
        ' The button is reset before matching, so a model this user cannot see leaves the default
        ' caption and an empty Tag.
        bbiModel_Spalten.Caption = ColString.Item("214")
        bbiModel_Spalten.Tag = ""
        Dim dtR As DataTable = C_Data.Table("wfp_MODELS_REL_SEL", {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("RELATION", 70, "VIEW_VERTRAG_ARTIKEL" & typKat)})
        For i As Integer = 0 To dtR.Rows.Count - 1
            ' IIf evaluates both comparisons on every row, and pIdModel decides which one counts;
            ' the ID column is compared as text with the integer.
            If IIf(pIdModel = 0, dtR.Rows(i).Item("MODEL").ToString = strModel, dtR.Rows(i).Item("ID").ToString = pIdModel) Then
                bbiModel_Spalten.Caption = dtR.Rows(i).Item("NAME").ToString
                bbiModel_Spalten.Tag = dtR.Rows(i).Item("ID").ToString
            End If
        Next
        dtR = Nothing
        SetCaptionArt()

        ' The model text is read again from MODELS by ID, so a row for that ID must exist; with
        ' pIdModel 0 the CONFIG_WAREN text is used unchanged.
        If pIdModel <> 0 Then
            strModel = C_Data.Table("SELECT MODEL FROM MODELS WHERE ID = " & CStr(pIdModel)).Rows(0).Item(0).ToString()
        End If
        objArtikelEdit.ModelSet(strModel)

    End Sub
    Private Sub bbiModelle_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        Dim cIdModel As Integer

        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", vbCritical, "", "")
            Exit Sub
        ElseIf bciGesperrt.Checked Then
            C_MssgBox.Meldung("FE-HV-03", vbCritical, "", "")
            Exit Sub
        End If
        ' An empty or non-numeric Tag means no model is selected and is passed as 0.
        cIdModel = IIf(IsNumeric(bbiModel_Spalten.Tag), bbiModel_Spalten.Tag, 0)

        Dim frm As New F_ModelsDX
        ' The dialog receives the relation, the grid's current model from ModelGet and the
        ' selected ID; afterwards the Integer overload reloads the button and grid, using the
        ' contract config when cIdModel is 0.
        frm.Run("VIEW_VERTRAG_ARTIKEL" & typKat, objArtikelEdit.ModelGet, cIdModel, Nothing)
        frm.Dispose()
        InitModelle_Spalten(cIdModel)
    End Sub
    Private Sub bbiModel_Spalten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModel_Spalten.ItemClick
        ' The pick list starts with a row of ID 0 labelled with text 214, meaning no model; single
        ' quotes in names are doubled so they stay valid SQL literals.
        Dim strSql As String = "SELECT 0 AS ID,'" & ColString.Item("214").ToString.Replace("'", "''") & "' AS SHORT"
        Dim dt As DataTable = C_Data.Table("wfp_MODELS_REL_SEL", {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("RELATION", 70, "VIEW_VERTRAG_ARTIKEL" & typKat)})
        For i As Integer = 0 To dt.Rows.Count - 1
            strSql = strSql & " UNION ALL SELECT " & dt.Rows(i).Item("ID") & ",'" & dt.Rows(i).Item("NAME").ToString.Replace("'", "''") & "'"
        Next
        dt = Nothing
        strSql = "SELECT ID,SHORT FROM (" & strSql & ") A"
        ' The "0" prefix turns an empty Tag into 0 and "15" into "015", which is 15, so the
        ' conversion always gets digits.
        Dim id As Integer = "0" & bbiModel_Spalten.Tag
        If C_Position.GridHelp(Me, "", id, strSql) Then
            ' The read-only and lock checks run after the pick, so a refused change still shows
            ' the list but applies nothing.
            If bolReadOnly Then
                C_MssgBox.Meldung("FE-G1-25", vbCritical, "", "")
                Exit Sub
            ElseIf bciGesperrt.Checked Then
                C_MssgBox.Meldung("FE-HV-03", vbCritical, "", "")
                Exit Sub
            End If
            ' ID 0 clears the grid model by passing an empty string to ModelSet; any other ID
            ' loads name and model text from MODELS.
            If id = 0 Then
                bbiModel_Spalten.Caption = ColString.Item("214")
                bbiModel_Spalten.Tag = ""
                objArtikelEdit.ModelSet("")
                SetCaptionArt()
            Else
                dt = C_Data.Table("SELECT ID,NAME,MODEL FROM MODELS WHERE ID = " & id)
                bbiModel_Spalten.Caption = dt.Rows(0).Item("NAME").ToString
                bbiModel_Spalten.Tag = dt.Rows(0).Item("ID").ToString
                SetCaptionArt()
                objArtikelEdit.ModelSet(dt.Rows(0).Item("MODEL").ToString())
                dt = Nothing
            End If

        End If
    End Sub


    ''' <summary>
    ''' Every docARTIKEL header button tagged ART_MODEL_SPALTEN gets the caption of
    ''' bbiModel_Spalten.
    ''' </summary>
    Private Sub SetCaptionArt()
        For i As Integer = 0 To docARTIKEL.CustomHeaderButtons.Count - 1
            If docARTIKEL.CustomHeaderButtons(i).Properties.Tag = "ART_MODEL_SPALTEN" Then
                docARTIKEL.CustomHeaderButtons(i).Properties.Caption = bbiModel_Spalten.Caption
            End If
        Next
    End Sub


    Private Sub docArtikel_Maximized(ByVal sender As Object, ByVal e As EventArgs) Handles docARTIKEL.Maximized
        rcVertrag.Minimized = True
        rcVertrag.ShowPageHeadersMode = ShowPageHeadersMode.Show
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub

    Private Sub docArtikel_Restored(ByVal sender As Object, ByVal e As EventArgs) Handles docARTIKEL.Restored
        RefreshBci()
        EnableButtons()

        rcVertrag.Minimized = False
        rcVertrag.ShowPageHeadersMode = ShowPageHeadersMode.Default
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub


#End Region

#Region "___ZERT"

    ''' <summary>
    ''' The edit control is created on the first maximize and reused after that.
    ''' </summary>
    Private Sub docZert_Maximized(ByVal sender As Object, ByVal e As EventArgs) Handles docZert.Maximized
        Dim doc As Document = CType(sender, Document)
        If doc.MaximizedControl Is Nothing Then
            doc.MaximizedControl = New ucVertragZert_edit
        End If

        doc = Nothing
        Dim bol As Boolean = CType(CType(sender, Document).MaximizedControl, ucVertragZert_edit).IsEditing

        ' The editor opens read-only when the form is read-only, the contract is locked, or
        ' bciRahmenVertrag has the Tag DISABLE.
        CType(CType(sender, Document).MaximizedControl, ucVertragZert_edit).Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE", False)

        rcVertrag.Minimized = True
        rcVertrag.ShowPageHeadersMode = ShowPageHeadersMode.Show

        ' This LoadUctDX call pairs with SaveUctDX in docZert_Restored, and both receive the
        ' maximized control.
        C_Position.LoadUctDX(sender.maximizedcontrol)
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub

    Private Sub docZert_Restored(ByVal sender As Object, ByVal e As EventArgs) Handles docZert.Restored

        Dim bolChanged As Boolean
        ' A restore during editing is refused: a message appears and a system command is posted to
        ' the document's parent window, while the ribbon and dragging reset below still runs.
        If CType(CType(sender, Document).MaximizedControl, ucVertragZert_edit).IsEditing Then
            C_MssgBox.Meldung("FE-GL-30", vbCritical, "", "")
            FormPainter.PostSysCommand(Me, docZert.Control.Parent.Handle, 61488)
        Else
            bolChanged = CType(CType(sender, Document).MaximizedControl, ucVertragZert_edit).IsChanged
            ' Only a change reloads the info control and sets bolChange; with no change and an
            ' unsaved contract (IdVertragKopf 0) the whole form closes.
            If bolChanged Then
                RefreshBci()
                EnableButtons()
                CType(CType(sender, Document).Control, ucVertragZert_info).Run(IdVertragKopf)
                bolChange = True
            Else
                If IdVertragKopf = 0 Then
                    Me.Close()
                End If
            End If
        End If

        rcVertrag.Minimized = False
        rcVertrag.ShowPageHeadersMode = ShowPageHeadersMode.Default

        C_Position.SaveUctDX(sender.maximizedcontrol)
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

#End Region

#Region "___Zuordnung"
    ''' <summary>
    ''' Read-only uses message FE-HV-05 here, not FE-G1-25. After the KVIZ assignment form is
    ''' started, objZugeord is run again for the contract.
    ''' </summary>
    Private Sub bbiZugeord_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZugeord.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-HV-05", vbCritical, "", "")
            Exit Sub
        End If
        If bciGesperrt.Checked Then
            C_MssgBox.Meldung("FE-HV-03", vbCritical, "", "")
            Exit Sub
        End If


        Dim frm As New F_IZ_Ribb

        frm.RunMDI("KVIZ", IdVertragKopf, False, "")

        objZugeord.Run(IdVertragKopf, True)
    End Sub
#End Region

#Region "___Relation EUDR"
    Private Sub bbiEUDR_New_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_New.ItemClick
        ' New does nothing for a contract without an ID, and a nonzero return from the helper
        ' counts as success.
        If IdVertragKopf <> 0 Then
            If bolReadOnly Then
                C_MssgBox.Meldung("FE-G1-25", vbCritical, "", "")
                Exit Sub
            ElseIf bciGesperrt.Checked Then
                C_MssgBox.Meldung("FE-HV-03", vbCritical, "", "")
                Exit Sub
            End If
            If objEUDR.RelationEUDR_CreateAdd() <> 0 Then
                RefreshBci()
                EnableButtons()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Add follows the same rules as New: no action without a contract ID, and refresh only on a
    ''' nonzero return.
    ''' </summary>
    Private Sub bbiEUDR_Add_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Add.ItemClick
        If IdVertragKopf <> 0 Then
            If bolReadOnly Then
                C_MssgBox.Meldung("FE-G1-25", vbCritical, "", "")
                Exit Sub
            ElseIf bciGesperrt.Checked Then
                C_MssgBox.Meldung("FE-HV-03", vbCritical, "", "")
                Exit Sub
            End If
            If objEUDR.RelationEUDR_Add() <> 0 Then
                RefreshBci()
                EnableButtons()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike New and Add, Remove is not guarded by IdVertragKopf, and it reports success as a
    ''' Boolean.
    ''' </summary>
    Private Sub bbiEUDR_Del_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Del.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", vbCritical, "", "")
            Exit Sub
        ElseIf bciGesperrt.Checked Then
            C_MssgBox.Meldung("FE-HV-03", vbCritical, "", "")
            Exit Sub
        End If
        If objEUDR.RelationEUDR_Remove() Then
            RefreshBci()
            EnableButtons()
        End If
    End Sub


#End Region

#Region "___UNTERSCHRIFT"
    ''' <summary>
    ''' Serves both signature items. The first statement inverts Checked again, undoing the toggle
    ''' from the click, so the check state comes only from the database after the dialog. U1U2 is 1
    ''' or 2 depending on the clicked item and tells F_VertragUnterschrift which signature to edit.
    ''' </summary>
    Private Sub bciUnterschrift_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciUnterschrift.ItemClick, bciUnterschrift2.ItemClick
        '---------------------------------------------------------------------------
        'Unterschriften
        CType(e.Item, DevExpress.XtraBars.BarCheckItem).Checked = Not CType(e.Item, DevExpress.XtraBars.BarCheckItem).Checked
        ' With the action UNTERSCHRIFT, CheckUnterschriften skips its release checks and returns
        ' the result of CustPrufungVERTRAG_Unterschrift.
        If Not CheckUnterschriften("UNTERSCHRIFT") Then Exit Sub
        Dim U1U2 As Integer = 0
        If e.Item.Name = bciUnterschrift.Name Then
            U1U2 = 1
        ElseIf e.Item.Name = bciUnterschrift2.Name Then
            U1U2 = 2
        End If

        Dim frm As New F_VertragUnterschrift
        If frm.Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE", U1U2) Then

            ' The "0" prefix makes ID 42 read as 042, which is still 42.
            Dim dt As DataTable = C_Data.Table("SELECT UNTERSCHRIFT, UNTERSCHRIFT_2 FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = 0" & CStr(IdVertragKopf))
            ' A signature counts as present only if its byte array is longer than 3 bytes; NULL or
            ' a missing row leaves the item unchecked.
            bciUnterschrift.Checked = dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item("UNTERSCHRIFT")) AndAlso CType(dt.Rows(0).Item("UNTERSCHRIFT"), Byte()).Length() > 3
            bciUnterschrift2.Checked = dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item("UNTERSCHRIFT_2")) AndAlso CType(dt.Rows(0).Item("UNTERSCHRIFT_2"), Byte()).Length() > 3
            dt = Nothing
            RefreshCaption()
            c_vertrag.VERTRAG_KOPF_ANDERUNG(IdVertragKopf)

        End If
        frm.Dispose()

    End Sub
    ''' <summary>
    ''' For FREIGABE, each signature flagged as mandatory for release needs both image and
    ''' description. The first one missing shows FE-VT-06 with the signer's short name in braces and
    ''' returns False. A missing contract row returns True without the custom check. Other actions
    ''' go straight to CustPrufungVERTRAG_Unterschrift.
    ''' </summary>
    Private Function CheckUnterschriften(ByVal pACTION As String) As Boolean
        '---------------------------------------------------------------------------------

        If pACTION = "FREIGABE" Then
            Dim dtUnterschrift As DataTable
            Dim Sql As String = " SELECT VK.UNTERSCHRIFT,VK.UNTERSCHRIFT_2, VK.UNTERSCHRIFT_BEZEICHNUNG,VK.UNTERSCHRIFT_2_BEZEICHNUNG " _
                            & " ,VK.UNTERSCHRIFT_FREIGABE_MANDATORY , VK.UNTERSCHRIFT_2_FREIGABE_MANDATORY " _
                            & " ,U1.KURZ U1_KURZ , U2.KURZ U2_KURZ " _
                            & " FROM VERTRAG_KOPF VK " _
                            & " LEFT JOIN USERS U1 ON U1.ID = VK.ID_USERS_UNTERSCHRIFT" _
                            & " LEFT JOIN USERS U2 ON U2.ID = VK.ID_USERS_UNTERSCHRIFT_2" _
                            & " WHERE VK.ID = 0" & CStr(IdVertragKopf)
            dtUnterschrift = C_Data.Table(Sql)
            If dtUnterschrift.Rows.Count = 0 Then
                Return True
            End If
            ' Or evaluates both IsDBNull calls, and a NULL in either one fails the check.
            If dtUnterschrift.Rows(0).Item("UNTERSCHRIFT_FREIGABE_MANDATORY") AndAlso (IsDBNull(dtUnterschrift.Rows(0).Item("UNTERSCHRIFT")) Or IsDBNull(dtUnterschrift.Rows(0).Item("UNTERSCHRIFT_BEZEICHNUNG"))) Then
                C_MssgBox.Meldung("FE-VT-06{" & dtUnterschrift.Rows(0).Item("U1_KURZ").ToString & "}", vbCritical, "", "")
                Return False
            End If
            If dtUnterschrift.Rows(0).Item("UNTERSCHRIFT_2_FREIGABE_MANDATORY") AndAlso (IsDBNull(dtUnterschrift.Rows(0).Item("UNTERSCHRIFT_2")) Or IsDBNull(dtUnterschrift.Rows(0).Item("UNTERSCHRIFT_2_BEZEICHNUNG"))) Then
                C_MssgBox.Meldung("FE-VT-06{" & dtUnterschrift.Rows(0).Item("U2_KURZ").ToString & "}", vbCritical, "", "")
                Return False

            End If
            dtUnterschrift = Nothing

        End If


        Return CustPrufungVERTRAG_Unterschrift(pACTION)


    End Function

    ''' <summary>
    ''' Reads only the first row of cust_wfp_VERTRAG_FREIGABE_PRUF, and only when it has at least
    ''' two columns: column 0 is a code and column 1 a message. INFO informs and keeps True, FEHLER
    ''' shows an error and returns False, and SICHER returns True only on Yes. Other codes or an
    ''' empty result keep True, and an empty message is replaced by placeholder text.
    ''' </summary>
    Private Function CustPrufungVERTRAG_FREIGABE(ByVal pButton As String) As Boolean
        '---------------------------------------------------------------------------------
        Dim bolRet As Boolean = True
        Dim dt As DataTable
        Dim STPname As String = "cust_wfp_VERTRAG_FREIGABE_PRUF"
        dt = C_Data.Table(STPname, {C_Data.ParBindInt32("pID_VERTRAG_KOPF", IdVertragKopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("pButton", 25, pButton)})
        If dt.Rows.Count() <> 0 Then
            If dt.Columns.Count >= 2 Then
                Select Case dt.Rows(0).Item(0).ToString
                    Case "INFO"
                        If Trim(dt.Rows(0).Item(1).ToString) = "" Then
                            C_MssgBox.ucMssgBox("leer sp ( CustPrufungVERTRAG_FREIGABE  )", vbInformation, "", "")
                        Else
                            C_MssgBox.ucMssgBox(dt.Rows(0).Item(1).ToString, vbInformation, "", "")
                        End If
                    Case "FEHLER"
                        If Trim(dt.Rows(0).Item(1).ToString) = "" Then
                            C_MssgBox.ucMssgBox("leer sp  ( CustPrufungVERTRAG_FREIGABE )", vbCritical, "", "")
                        Else
                            C_MssgBox.ucMssgBox(dt.Rows(0).Item(1).ToString, vbCritical, "", "")
                        End If
                        bolRet = False
                    Case "SICHER"
                        If Trim(dt.Rows(0).Item(1).ToString) = "" Then
                            bolRet = C_MssgBox.ucMssgBox("leer sp  (CustPrufungVERTRAG_FREIGABE )", vbYesNo, "", "") = vbYes
                        Else
                            bolRet = C_MssgBox.ucMssgBox(dt.Rows(0).Item(1).ToString, vbYesNo, "", "") = vbYes
                        End If
                End Select
            End If
        End If

        ' Except for the GESPERRT button, the lock item is realigned with DATUM_GESPERRT. It is
        ' flipped when it disagrees with the column, e.g. unchecked while a lock date exists.
        If pButton <> "GESPERRT" Then
            Dim dtl As DataTable = C_Data.Table("SELECT DATUM_GESPERRT FROM VERTRAG_KOPF WHERE ID = " & CStr(IdVertragKopf))
            If bciGesperrt.Checked = IsDBNull(dtl.Rows(0).Item("DATUM_GESPERRT")) Then
                Dim bol As Boolean = bolLoad
                ' bolLoad is True during the flip and then restored; objAbschlagInfo is then run
                ' again with the new lock state.
                bolLoad = True
                bciGesperrt.Checked = Not bciGesperrt.Checked
                bolLoad = bol
                objAbschlagInfo.Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE")
                EnableButtons()
            End If
            dtl = Nothing
        End If
        Return bolRet
    End Function

#End Region

#End Region

End Class
