' Opens the contract form for one contract header, either as a modal dialog or as a modeless
' window. Run locks the record when it is opened modally for editing, and sets the form-wide flags
' (bolReadOnly, bolNew, bolChange, and the Tag "ENABLE"/"DISABLE" on bciRahmenVertrag). It then
' builds the detail user controls and panel header buttons, sets captions, and shows the form.
' EnableButtons reapplies the same flags to the ribbon and the text panels. CustomButtonClick
' routes every panel header button, by its tag, to a ribbon item or to a clear action.
Imports DevExpress.AIIntegration
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraRichEdit.Layout
Imports DevExpress.XtraRichEdit.Model
Imports LanviVo.C_Position
Imports LanviVo.C_SharedData
Imports CalbeTra.C_SharedData
Imports JalviVia
Imports JalviVia.C_Print
Imports DorlaVex.C_Data
Imports MidetorLocCore.C_Loc
Imports LanreTo
Imports LanreTo.C_Version
Imports CalneRio
Imports CalneRio.C_FormAction
Imports CalneRio.C_SharedData
Imports JaldeRio.C_Version

Partial Public Class F_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Id 0 means a new contract; pReadOnly is only a request, because a failed lock can also force
    ''' read-only mode.
    ''' </summary>
    Private Sub Run(pIdVertragKopf As Integer, pReadOnly As Boolean, pTyp As String, _Modal As Boolean)

        bolLoad = True
        IdVertragKopf = pIdVertragKopf
        bolReadOnly = pReadOnly
        typKat = pTyp

        ' A lock is taken only for an existing contract opened modally and editable. If another
        ' session holds the lock, LockOn returns False and the form falls back to read-only
        ' instead of failing.
        If IdVertragKopf > 0 And _Modal Then
            If pReadOnly = False Then
                If LanviVo.C_Lock.LockOn("ID_VERTRAG_KOPF", IdVertragKopf) = False Then
                    bolReadOnly = True
                End If
            End If
        End If
        If IdVertragKopf = 0 Then
            bolNew = True
        End If
        ' Signatures are checked only for stored contracts, since a new one (id 0) has none yet.
        If IdVertragKopf <> 0 Then CheckUnterschriften("OPEN")

        ' The delivery-plan button is gated by a rights node built from the type, e.g. type "H"
        ' checks node "LIEFERPLAN_H".
        bbiSollmengeLiefer.Enabled = LanviVo.C_Rights.IsNodeVisible("LIEFERPLAN_" & typKat)


        objKunde = New ucVertragKunde
        objKopfInfo = New ucVertragKopf_info
        objZusTextRTF1Info = New ucVertragZusTextRTF_info
        objZusTextRTF2Info = New ucVertragZusTextRTF_info
        objAbschlagInfo = New ucVertragAbschlag_info
        ' The name includes the type, so each contract type has its own control name.
        objMengenInfo = New ucVertragMengen_info With {.Name = "ucVertragMengen_info_" & typKat}
        objPreisInfo = New ucVertragPreis_info
        objLiefer = New XtraUserControl With {.Visible = False}
        objArtikelEdit = New ucArtikel_edit
        objZertInfo = New ucVertragZert_info
        objZugeord = New ucVertragZugeord_info

        objEUDR = New CalneRio.ucEUDRGrid
        ' The EUDR grid is bound to the contract before RefreshBci and the header query run.
        objEUDR.Init(IdVertragKopf, "VERTRAG")

        RefreshBci()

        'Rahmenvertrag? Der nicht enthaltene Vertrag muss disabled werden
        Dim dt = Table("SELECT ISNULL(ACL_EMPTY,0) AS ACL_EMPTY,IST_RAHMENVERTRAG,ID_ACL_ORG FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = " & IdVertragKopf)
        If dt.Rows.Count > 0 Then
            ' ISNULL in the query maps a missing ACL_EMPTY to 0, so a NULL leaves bciAlleACL
            ' unchecked.
            bciAlleACL.Checked = dt.Rows(0)("ACL_EMPTY") <> 0
            bciRahmenVertrag.Checked = CBool(dt.Rows(0)("IST_RAHMENVERTRAG"))
        End If

        If bciRahmenVertrag.Checked = True Then
            ' The ids are compared as strings, so a NULL ID_ACL_ORG (empty text) never matches the
            ' user's ACL.
            If dt.Rows(0)("ID_ACL_ORG").ToString <> LanviVo.C_SharedData.ID_ACL.ToString Then
                ' A framework contract from another ACL stays editable only for users with
                ' RAHMENVERTRAG = 1.
                If Table("SELECT ID FROM USERS WHERE RAHMENVERTRAG = 1 AND ID = " & LanviVo.C_SharedData.ID_User).Rows.Count = 0 Then
                    ' "DISABLE" is the form-wide flag that later makes the text panels, Abschlag,
                    ' articles and clear buttons read-only, and that suppresses the custom ribbon
                    ' action and the mail module.
                    bciRahmenVertrag.Tag = "DISABLE"
                    rpgAuswahlen.Visible = False
                    ' Every special action except the delivery-plan button is hidden. That button
                    ' keeps the rights-based state set earlier.
                    For i = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
                        If rpgSpecialAktionen.ItemLinks(i).Item.Name <> bbiSollmengeLiefer.Name Then
                            rpgSpecialAktionen.ItemLinks(i).Visible = False
                        End If
                    Next
                    rpgInternet.Visible = False
                    rpgUnterschrift.Visible = False
                    rpgExport.Visible = False
                    rpgInfo.Visible = False

                Else
                    bciRahmenVertrag.Tag = "ENABLE"
                End If
            Else
                bciRahmenVertrag.Tag = "ENABLE"
            End If
        Else
            bciRahmenVertrag.Tag = "ENABLE"
        End If
        dt = Nothing

        LoadFormStrings(Me, True)


        docKunde.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiKunde, "KUNDE"))
        AddHandler docKunde.CustomButtonClick, AddressOf CustomButtonClick

        objKunde.Run(IdVertragKopf)
        objKopfInfo.Run(IdVertragKopf)

        ' The same editability rule is used throughout: a panel is writable only when the form is
        ' not read-only, bciGesperrt is unchecked and the tag is not "DISABLE".
        objZusTextRTF1Info.Run(IdVertragKopf, (bolReadOnly Or bciGesperrt.Checked) Or bciRahmenVertrag.Tag = "DISABLE", 1)
        objZusTextRTF2Info.Run(IdVertragKopf, (bolReadOnly Or bciGesperrt.Checked) Or bciRahmenVertrag.Tag = "DISABLE", 2)

        objAbschlagInfo.Run(IdVertragKopf, (bolReadOnly Or bciGesperrt.Checked) Or bciRahmenVertrag.Tag = "DISABLE")

        objMengenInfo.Run(IdVertragKopf)
        objPreisInfo.Run(IdVertragKopf)
        objArtikelEdit.Run("VERTRAG_KOPF", IdVertragKopf, (bolReadOnly Or bciGesperrt.Checked) Or bciRahmenVertrag.Tag = "DISABLE")
        objZertInfo.Run(IdVertragKopf)


        'Boxen füllen
        Dim bciTrash As New BarButtonItem With {.Tag = ""}
        bciTrash.Caption = ColString("4070")
        ' The trash button must be disabled both on the bar item and on the header button built
        ' from it, because each carries its own Enabled state.
        bciTrash.Enabled = Not ((bolReadOnly Or bciGesperrt.Checked) Or bciRahmenVertrag.Tag = "DISABLE")
        bciTrash.ImageOptions.ImageKey = "actions_trash"
        ' The header tag "CLEAR_RTF1" selects the clear branch in CustomButtonClick.
        Dim btnClear1 = c_docManager.newCustomHeaderBtn(bciTrash, "CLEAR_RTF1")
        btnClear1.Enabled = bciTrash.Enabled
        ' This is the only header button on this panel, which is why EnableButtons can reach it as
        ' index 0.
        docZUSTEXT_RTF1.CustomHeaderButtons.Add(btnClear1)
        AddHandler docZUSTEXT_RTF1.CustomButtonClick, AddressOf CustomButtonClick

        Dim bciTrash2 As New BarButtonItem With {.Tag = ""}
        bciTrash2.Caption = ColString("4070")
        bciTrash2.Enabled = Not ((bolReadOnly Or bciGesperrt.Checked) Or bciRahmenVertrag.Tag = "DISABLE")
        bciTrash2.ImageOptions.ImageKey = "actions_trash"
        Dim btnClear2 = c_docManager.newCustomHeaderBtn(bciTrash2, "CLEAR_RTF2")
        btnClear2.Enabled = bciTrash2.Enabled
        docZUSTEXT_RTF2.CustomHeaderButtons.Add(btnClear2)
        AddHandler docZUSTEXT_RTF2.CustomButtonClick, AddressOf CustomButtonClick

        ' The assignment panel is offered only when the app setting is on and the contract's
        ' address category is a forest owner. The join must return exactly one row.
        If C_AppSettings.GetAppSettings(Of Boolean)("INCOTERM_MATRIX") AndAlso Table("SELECT VERTRAG_KOPF.ID FROM VERTRAG_KOPF INNER JOIN T_KAT_ADRESS On T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS WHERE (T_KAT_ADRESS.IST_WALDBESITZER = 1 ) AND VERTRAG_KOPF.ID = " & IdVertragKopf).Rows.Count = 1 Then
            bbiZugeord.Visibility = BarItemVisibility.Always
            bbiZugeord.Caption = ColString("2139")
            docZugeord.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZugeord, "ZUGEORD"))
            AddHandler docZugeord.CustomButtonClick, AddressOf CustomButtonClick
        Else
            bbiZugeord.Visibility = BarItemVisibility.Never
        End If

        ' The control is told whether the assignment button is shown, so its behaviour follows the
        ' same condition.
        objZugeord.Run(IdVertragKopf, bbiZugeord.Visibility = BarItemVisibility.Always)
        bbiZugeord.Caption = ColString("2139")


        docARTIKEL.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModel_Spalten, "ART_MODEL_SPALTEN"))
        docARTIKEL.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModelle, "ART_MODELLE"))
        docARTIKEL.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtSpalten, "ART_SPALTEN"))
        docARTIKEL.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtPos, "ART_POS"))
        AddHandler docARTIKEL.CustomButtonClick, AddressOf CustomButtonClick

        docEUDR.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiEUDR_New, "EUDR_CREATE"))
        docEUDR.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiEUDR_Add, "EUDR_ADD"))
        docEUDR.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiEUDR_Del, "EUDR_DEL"))
        AddHandler docEUDR.CustomButtonClick, AddressOf CustomButtonClick

        ' A new contract starts as changed, so it counts as unsaved until stored.
        bolChange = bolNew
        objPDF = New ucVertragPDF
        objPDF.Zoom("VERTRAG")

        docPDF.Caption = ColString("814")
        If objPDF.PDFLoad(IdVertragKopf) Then
            ' With "ID=0" prefixed, id 12 becomes "ID=012", which SQL reads as 12.
            Dim dtDok = Table("SELECT DOKUMENT FROM VERTRAG_KOPF WHERE ID=0" & IdVertragKopf)
            If dtDok.Rows.Count > 0 Then
                ' When a PDF loads, the panel caption shows the stored document name instead of
                ' the default caption.
                docPDF.Caption = dtDok.Rows(0)("DOKUMENT")
            End If
            dtDok = Nothing
        End If

        objPDF.rcPdf.Visible = False

        docVertragKopf.Caption = ColString("797")
        docAbschlag.Caption = ColString("800")
        docPreis.Caption = ColString("799")
        docMengen.Caption = ColString("798")
        docKunde.Caption = ColString("796")
        docLiefer.Caption = ColString("894")

        docZert.Caption = ColString("24")
        docZugeord.Caption = ColString("2138")

        docEUDR.Caption = ColString("4595")

        docZUSTEXT_RTF1.Caption = ColString("1146")
        docZUSTEXT_RTF2.Caption = ColString("1147")

        RefreshCaption()

        ' bolLoad stays true for the whole load and is cleared only here, before the action menu,
        ' reports, widget layout and grid layout are set up.
        bolLoad = False

        Dim clA As C_FormAction = New C_FormAction(Me)
        clA.InitCustomActionMenu()

        InitModelle_Spalten(0)

        'Rahmenvertrag?
        If bciRahmenVertrag.Tag = "ENABLE" Then
            ' The delegate is passed rather than the id, so the action reads IdVertragKopf when it
            ' runs. Framework contracts disabled for this user get no such action.
            clA.CustomRibbonAction("HOLZVERTRAG", (New Func(Of String)(AddressOf GetSelectedIDs)))
        End If

        'Dynamische Reports-Menus erstellen
        InitReportsList()

        EnableButtons()

        ExecuteCustomAddon("OPEN")

        clVW = New C_WidgetView(wvVertrag)
        clVW.LoadConfiguration(Name)

        ' The EUDR grid is passed separately to layout loading, because it lives in a control
        ' built at runtime.
        LoadFormDX(Me, {objEUDR.Grid})

        objAbschlagInfo.gvMain.BestFitColumns()
        objArtikelEdit.gvMain.BestFitColumns()
        objZugeord.gvZugeord.BestFitColumns()
        objPreisInfo.gvPreise.BestFitColumns()

        ' ShowDialog blocks until the form closes. Show returns at once.
        If _Modal Then
            ShowDialog()
        Else
            Show()
        End If

    End Sub


    ''' <summary>
    ''' This can be called again after a flag changes, and it brings the controls back in line with
    ''' bolReadOnly, bciGesperrt and the framework flag.
    ''' </summary>
    Private Sub EnableButtons()

        ' Only the lock toggle stays usable when bciGesperrt is checked, so a locked contract can
        ' still be unlocked unless the whole form is read-only.
        bciGesperrt.Enabled = bolReadOnly = False

        bciFreigaben.Enabled = (bolReadOnly Or bciGesperrt.Checked) = False
        bciAbgeschlossen.Enabled = (bolReadOnly Or bciGesperrt.Checked) = False

        ' The all-ACL option is also blocked for framework contracts.
        bciAlleACL.Enabled = (bolReadOnly Or bciGesperrt.Checked) = False AndAlso bciRahmenVertrag.Checked = False
        bciRahmenVertrag.Enabled = (bolReadOnly Or bciGesperrt.Checked) = False

        ' The panel may have no control attached, so it is checked before the cast.
        If Not docZUSTEXT_RTF1.Control Is Nothing Then
            CType(docZUSTEXT_RTF1.Control, ucVertragZusTextRTF_info).SetReadOnly((bolReadOnly Or bciGesperrt.Checked))
            ' Index 0 is the trash button that Run added as this panel's only header button. The
            ' text control itself is set read-only without the "DISABLE" term, while the button
            ' includes it.
            CType(docZUSTEXT_RTF1.CustomHeaderButtons(0), CustomHeaderButton).Enabled = Not ((bolReadOnly Or bciGesperrt.Checked) Or bciRahmenVertrag.Tag = "DISABLE")
        End If

        If Not docZUSTEXT_RTF2.Control Is Nothing Then
            CType(docZUSTEXT_RTF2.Control, ucVertragZusTextRTF_info).SetReadOnly((bolReadOnly Or bciGesperrt.Checked))
            CType(docZUSTEXT_RTF2.CustomHeaderButtons(0), CustomHeaderButton).Enabled = Not ((bolReadOnly Or bciGesperrt.Checked) Or bciRahmenVertrag.Tag = "DISABLE")
        End If

        rpgVersandmodul.Visible = C_VersandMail.IsModuleVisible AndAlso bciRahmenVertrag.Tag = "ENABLE"
        ' Mail sending needs a stored contract; id 0 disables both buttons.
        bbiVersandMailDruck.Enabled = IdVertragKopf > 0
        bbiVersandMailDruckBckg.Enabled = IdVertragKopf > 0

    End Sub


    Function GetSelectedIDs() As String
        ' The Integer id is converted to text implicitly, e.g. 42 becomes "42".
        Return IdVertragKopf
    End Function

    ''' <summary>
    ''' Add-ons run only for stored contracts. For id 0 nothing runs and the result is True.
    ''' </summary>
    Private Function ExecuteCustomAddon(pAction As String) As Boolean
        Dim bolRet As Boolean = True
        If IdVertragKopf <> 0 Then
            Dim clA As C_FormAction = New C_FormAction(Me)
            Dim p As FormActionParameter = FormActionParameter.FillParamters("VERTRAG_KOPF", IdVertragKopf, Nothing)
            bolRet = clA.ExecuteCustomAddOn(Me.Name, pAction, p)
        End If
        Return bolRet
    End Function

    Private Sub CustomButtonClick(sender As Object, e As ButtonEventArgs)
        ' Header buttons carry a tag string set in Run. Most tags forward to the matching ribbon
        ' item, so header and ribbon share one code path.
        Select Case e.Button.Properties.Tag
            Case "KUNDE"
                bbiKunde.PerformClick()
            Case "ZUGEORD"
                bbiZugeord.PerformClick()
            Case "ART_POS"
                bbiArtPos.PerformClick()
            Case "ART_SPALTEN"
                bbiArtSpalten.PerformClick()
            Case "ART_MODELLE"
                bbiModelle.PerformClick()
            Case "ART_MODEL_SPALTEN"
                bbiModel_Spalten.PerformClick()
            Case "EUDR_DEL"
                bbiEUDR_Del.PerformClick()
            Case "EUDR_ADD"
                bbiEUDR_Add.PerformClick()
            Case "EUDR_CREATE"
                bbiEUDR_New.PerformClick()
            Case "CLEAR_RTF1"
                ' Clearing removes both the template reference and the RTF text. The contract is
                ' then marked as changed, and the panel is reloaded with the same editability rule
                ' used in Run.
                ExecuteSQL(" UPDATE VERTRAG_KOPF SET ID_T_ZUSTEXTE1 = NULL,ZUS_TEXT_RTF1 = NULL WHERE ID = " & IdVertragKopf)
                c_vertrag.VERTRAG_KOPF_ANDERUNG(IdVertragKopf)
                objZusTextRTF1Info.Run(IdVertragKopf, (bolReadOnly Or bciGesperrt.Checked) Or bciRahmenVertrag.Tag = "DISABLE", 1)
            Case "CLEAR_RTF2"
                ExecuteSQL(" UPDATE VERTRAG_KOPF SET ID_T_ZUSTEXTE2 = NULL,ZUS_TEXT_RTF2 = NULL WHERE ID = " & IdVertragKopf)
                c_vertrag.VERTRAG_KOPF_ANDERUNG(IdVertragKopf)
                objZusTextRTF2Info.Run(IdVertragKopf, (bolReadOnly Or bciGesperrt.Checked) Or bciRahmenVertrag.Tag = "DISABLE", 2)
        End Select

    End Sub

End Class
