' Supports the address form's widget view, in which each document panel shows a compact view of
' one address topic and can be maximized into a full editor control. When a panel is first shown,
' it gets a caption looked up under "F_Adresse" and loses its close button. Maximizing runs
' MaximizedDocumentShow: it builds the editor on the first maximize, or reuses the editor kept in
' MaximizedControl, and passes it the row focused in the compact view. The editor's close button
' goes through OnButtonCloseClick, which restores the panel. Restoring runs MaximizedDocumentHide,
' which refuses while the editor is editing, reloads the compact view through RefreshData when the
' editor reports changes, and then saves the editor's layout.
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Position
Imports ObraBex
Imports MidetorNGgen
Imports MidetorNGgen.Utility

Partial Public Class F_AdresseDM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    '============================================================================================
    '
    '============================================================================================
    '=============================================================================================
    '=============================================================================================


    Private Sub wvAdr_ControlShown(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.DeferredControlLoadEventArgs) _
        Handles wvAdr.ControlShown

        ' Runs as each document's control is loaded; the document's ControlName picks the topic.
        ' The address document is looked up with an empty key, and every other topic uses its own
        ' "xtp" key. Setting AllowClose to False for every known document means a panel can be
        ' maximized or restored but not closed.
        Select Case e.Document.ControlName
            Case docAdr1.ControlName
                objAdr1.Caption = GetCaption("F_Adresse", "")
                docAdr1.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docAnspr.ControlName
                objAnspr.Caption = GetCaption("F_Adresse", "xtpAnsprech")
                docAnspr.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docZuAdr.ControlName
                objZuadr.Caption = GetCaption("F_Adresse", "xtpZugeordAdr")
                docZuAdr.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docBank.ControlName
                objBank.Caption = GetCaption("F_Adresse", "xtpBank")
                docBank.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docKategorie.ControlName
                objKategorie.Caption = GetCaption("F_Adresse", "xtpKategorie")
                docKategorie.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docWB.ControlName
                objWB.Caption = GetCaption("F_Adresse", "xtpWaldb")
                docWB.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docZert.ControlName
                objZert.Caption = GetCaption("F_Adresse", "xtpZert")
                docZert.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docBeitrag.ControlName
                objBeitrag.Caption = GetCaption("F_Adresse", "xtpBeitrage")
                docBeitrag.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docGebuhren.ControlName
                objGebuhren.Caption = GetCaption("F_Adresse", "xtpGebuhren")
                docGebuhren.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docJournal.ControlName
                objJournal.Caption = GetCaption("F_Adresse", "xtpJournal")
                docJournal.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docDokumente.ControlName
                objDokumente.Caption = GetCaption("F_Adresse", "xtpDokumente")
                docDokumente.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docBelege.ControlName
                objBelege.Caption = GetCaption("F_Adresse", "xtpBelege")
                docBelege.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docGemarkung.ControlName
                objGemarkung.Caption = GetCaption("F_Adresse", "xtpGemarkung")
                docGemarkung.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docQuasator.ControlName
                objQuasator.Caption = GetCaption("F_Adresse", "xtpQuasator")
                docQuasator.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docLohn.ControlName
                objLohn.Caption = GetCaption("F_Adresse", "xtpLohn")
                docLohn.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docLager.ControlName
                objLager.Caption = GetCaption("F_Adresse", "xtpLagerplatz")
                docLager.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docFHPmail.ControlName
                objFHPmail.Caption = GetCaption("F_Adresse", "xtpFHPmail")
                docFHPmail.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case docFoerderung.ControlName
                objFoerderung.Caption = GetCaption("F_Adresse", "xtpFoerderung")
                docFoerderung.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False

            Case Else
                C_MssgBox.ucMssgBox("HOHOHO", ucMssgBoxTyp.Information, "", "")

        End Select
    End Sub
    ''' <summary>
    ''' Reloads the compact view of one panel after its maximized editor changed data. The matching
    ''' dtXxx() function is called at each refresh so the view gets the current table, and IdItem
    ''' tells the view which row to focus. For example, restoring docBank after an edit with IdItem
    ''' 42 calls objBank.RefreshData(dtBank(), 42). There is no Case Else, so an unknown ControlName
    ''' does nothing.
    ''' </summary>
    Private Sub RefreshData(pDoc As DevExpress.XtraBars.Docking2010.Views.Widget.Document, IdItem As Integer)
        Select Case pDoc.ControlName
            Case docAdr1.ControlName
                objAdr1.RefreshData(dt1(), IdItem)

            Case docAnspr.ControlName
                objAnspr.RefreshData(dtAnspr(), IdItem)

            Case docZuAdr.ControlName
                objZuadr.RefreshData(dtZuadr(), IdItem)

            Case docBank.ControlName
                objBank.RefreshData(dtBank(), IdItem)

            Case docKategorie.ControlName
                objKategorie.RefreshData(dtKategorie(), IdItem)

            Case docWB.ControlName
                objWB.RefreshData(dtWB(), IdItem)

            Case docZert.ControlName
                objZert.RefreshData(dtZert(), IdItem)

            Case docBeitrag.ControlName
                objBeitrag.RefreshData(dtBeitrag(), IdItem)

            Case docGebuhren.ControlName
                objGebuhren.RefreshData(dtGebuhren(), IdItem)

            Case docJournal.ControlName
                objJournal.RefreshData(dtJournal(), IdItem)

            Case docDokumente.ControlName
                objDokumente.RefreshData(dtDokumente(), IdItem)

            Case docBelege.ControlName
                objBelege.RefreshData(dtBelege(), IdItem)

            Case docGemarkung.ControlName
                objGemarkung.RefreshData(dtGemarkung(), IdItem)

            Case docQuasator.ControlName
                objQuasator.RefreshData(dtQuasator(), IdItem)

            Case docLohn.ControlName
                objLohn.RefreshData(dtLohn(), IdItem)

            Case docLager.ControlName
                objLager.RefreshData(dtLager(), IdItem)

            Case docFHPmail.ControlName
                objFHPmail.RefreshData(dtFHPmail(), IdItem)

            Case docFoerderung.ControlName
                objFoerderung.RefreshData(dtFoerderung(), IdItem)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True once the editor is in place and the ribbon is switched to maximized mode. It
    ''' returns False when AllowMaximized refuses or when no editor control is available.
    ''' pDocumentType is the key that both chooses the editor in C_Adr.GetAdrTabUserControl and is
    ''' stored in the editor's AdrTab.
    ''' </summary>
    Private Function MaximizedDocumentShow(pDoc As DevExpress.XtraBars.Docking2010.Views.Widget.Document,
                                           pDocumentType As String) As Boolean
        ' When maximizing is not allowed, this posts system command 61728 to the panel's window,
        ' the same command OnButtonCloseClick posts. It returns before the wait cursor is shown,
        ' so there is no cursor to close.
        If Not AllowMaximized(pDoc) Then
            DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, pDoc.Control.Parent.Handle, 61728)
            Return False
        End If

        Dim bolMaximized As Boolean = False
        Dim focusID As Integer = 0
        Dim oTabPage As DevExpress.XtraEditors.XtraUserControl = Nothing

        ValvaLia.WaitCursor.Show(Me)

        ' The focused row comes from whichever of the three compact control types the panel holds.
        ' For any other control focusID stays 0, and the editor then receives 0 as its focus.
        If TypeOf pDoc.Control Is ucAdrVerticalGrid Then
            focusID = CType(pDoc.Control, ucAdrVerticalGrid).getFocusedID()
        ElseIf TypeOf pDoc.Control Is ucAdrCardView Then
            focusID = CType(pDoc.Control, ucAdrCardView).getFocusedID()

        ElseIf TypeOf pDoc.Control Is ucAdrDataGrid Then
            focusID = CType(pDoc.Control, ucAdrDataGrid).getFocusedID()
        End If

        ' MaximizedControl is not cleared on restore, so an editor is created only on the first
        ' maximize of a panel and reused afterwards. bolMaximized marks that first time.
        If pDoc.MaximizedControl Is Nothing Then
            bolMaximized = True
            ' The editor's parameters come from the form's current address state (IdAdr,
            ' bolReadOnly, Adr_Categorie) together with the compact view's focus.
            Dim prmDocAuf = C_AdrFormParameter.FillParamters(IdAdr, bolReadOnly, Adr_Categorie, focusID)
            pDoc.MaximizedControl = C_Adr.GetAdrTabUserControl(pDocumentType, prmDocAuf)

        End If

        oTabPage = CType(pDoc.MaximizedControl, DevExpress.XtraEditors.XtraUserControl)
        ' If no editor could be obtained, the wait cursor is closed and the ribbon and dragging
        ' settings are left unchanged.
        If oTabPage Is Nothing Then
            ValvaLia.WaitCursor.Close()
            Return False
        End If

        ' CType throws if the editor does not implement IAdrTabControls. IdAdr and AdrTab are set
        ' on every maximize, not only on creation, so a reused editor follows the address the form
        ' currently shows.
        Dim oMyTabPage As IAdrTabControls = CType(oTabPage, IAdrTabControls)
        oMyTabPage.IdAdr = Me.IdAdr
        oMyTabPage.AdrTab = pDocumentType

        If bolMaximized Then
            oMyTabPage.Run()
            ' The handler is added only when the editor is newly created. This attaches it once
            ' per editor, and a reused editor keeps its existing handler.
            AddHandler oMyTabPage.OnButtonCloseClick, AddressOf OnButtonCloseClick
        Else
            ' A reused editor is reloaded at the compact view's focused row. An editor still in
            ' edit mode is left as it is so its pending input is not replaced.
            If Not oMyTabPage.IsEditMode Then
                ' Nach Maximieren wieder aktualisieren
                oMyTabPage.RefreshData(focusID)
            End If
        End If

        ' While a panel is maximized the ribbon stays minimized with its page headers shown and no
        ' expand button. MaximizedDocumentHide reverses these three settings on restore.
        rcAdr.Minimized = True
        rcAdr.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        rcAdr.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]

        ' Dragging is turned off while the panel is maximized and turned back on in
        ' MaximizedDocumentHide.
        pDoc.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.[False]

        ValvaLia.WaitCursor.Close()

        Return True
    End Function
    ''' <summary>
    ''' Returns True only when the editor reports changed data; in that case the compact view has
    ''' already been refreshed here.
    ''' </summary>
    Private Function MaximizedDocumentHide(pDoc As DevExpress.XtraBars.Docking2010.Views.Widget.Document) As Boolean

        Dim oTabPage As DevExpress.XtraEditors.XtraUserControl = CType(pDoc.MaximizedControl, DevExpress.XtraEditors.XtraUserControl)
        ' Returning Nothing from a Boolean function yields False, so a panel that was never given
        ' an editor restores without a refresh or a layout save.
        If oTabPage Is Nothing Then Return Nothing

        '   Wenn gerade editiert wird, muss erst gespeichert werden
        If CType(oTabPage, IAdrTabControls).IsEditMode Then
            ' Shows message "FE-GL-30", posts system command 61488 to the panel's window, and
            ' returns False. The editor, its data and the ribbon's maximized settings are all left
            ' untouched.
            Meldung("FE-GL-30", ucMssgBoxTyp.Critical, "", "")
            DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, pDoc.Control.Parent.Handle, 61488)
            Return False
        End If

        '   Immer Daten und Position merken
        Dim focusID As Integer = 0
        Dim oMyTabPage As IAdrTabControls = CType(oTabPage, IAdrTabControls)
        ' The editor's current row becomes the focus handed to RefreshData, so the compact view
        ' lands on the row the user last worked on.
        focusID = oMyTabPage.IdItem

        ' Wurden Daten geändert, muss nach dem Restore sie aktualisiert werden
        Dim bolDataChanged As Boolean = oMyTabPage.IsChanged

        If bolDataChanged Then
            ' This refresh runs before the layout save and before the ribbon is restored.
            RefreshData(pDoc, focusID)
        End If

        ' The editor's layout is saved on every restore that gets this far, whether or not data
        ' changed.
        SaveUctDX(oTabPage)

        pDoc.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.[True]

        rcAdr.Minimized = False
        rcAdr.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
        rcAdr.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[True]

        Return bolDataChanged
    End Function
    Private Sub OnButtonCloseClick()
        ' The close button of a maximized editor restores its panel, as the restore button does.
        ' The editor the button was clicked in holds the focus.
        For Each pDoc As DevExpress.XtraBars.Docking2010.Views.Widget.Document In wvAdr.Documents
            ' ContainsFocus is what tells the panel whose editor raised the click. Exit For stops
            ' after the first match, so at most one panel is restored per click.
            If pDoc.MaximizedControl IsNot Nothing AndAlso pDoc.MaximizedControl.ContainsFocus Then
                DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, pDoc.Control.Parent.Handle, 61728)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each Maximized handler passes its own fixed key to MaximizedDocumentShow. The key is handed
    ''' as written to GetAdrTabUserControl and stored in the editor's AdrTab.
    ''' </summary>
    Private Sub docWB_Maximized(sender As Object, e As EventArgs) Handles docWB.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "WB")
    End Sub

    ''' <summary>
    ''' Each Restored handler calls MaximizedDocumentHide, which handles the edit-mode check, the
    ''' refresh and the layout save for the panel.
    ''' </summary>
    Private Sub docWB_Restored(sender As Object, e As EventArgs) Handles docWB.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub

    Private Sub docBank_Maximized(sender As Object, e As EventArgs) Handles docBank.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Bank")
    End Sub

    Private Sub docBank_Restored(sender As Object, e As EventArgs) Handles docBank.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub

    ''' <summary>
    ''' The address document uses the key "Adr", while its compact view is objAdr1 and its data
    ''' comes from dt1() in RefreshData.
    ''' </summary>
    Private Sub docAdr1_Maximized(sender As Object, e As EventArgs) Handles docAdr1.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Adr")
    End Sub

    Private Sub docAdr1_Restored(sender As Object, e As EventArgs) Handles docAdr1.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub

    Private Sub docJournal_Maximized(sender As Object, e As EventArgs) Handles docJournal.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Journal")
    End Sub

    Private Sub docJournal_Restored(sender As Object, e As EventArgs) Handles docJournal.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub
    ''' <summary>
    ''' The contact-person panel passes "Anspr", matching docAnspr, objAnspr and dtAnspr.
    ''' </summary>
    Private Sub docAnspr_Maximized(sender As Object, e As EventArgs) Handles docAnspr.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Anspr")
    End Sub

    Private Sub docAnspr_Restored(sender As Object, e As EventArgs) Handles docAnspr.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub

    Private Sub docBeitrag_Maximized(sender As Object, e As EventArgs) Handles docBeitrag.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Beitrag")
    End Sub

    Private Sub docBeitrag_Restored(sender As Object, e As EventArgs) Handles docBeitrag.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub

    ''' <summary>
    ''' "Belege" is passed as written; the editor stores the same string in AdrTab.
    ''' </summary>
    Private Sub docBelege_Maximized(sender As Object, e As EventArgs) Handles docBelege.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Belege")
    End Sub

    Private Sub docBelege_Restored(sender As Object, e As EventArgs) Handles docBelege.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub
    Private Sub docDokumente_Maximized(sender As Object, e As EventArgs) Handles docDokumente.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Dokumente")
    End Sub

    Private Sub docDokumente_Restored(sender As Object, e As EventArgs) Handles docDokumente.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub

    Private Sub docFoerderung_Maximized(sender As Object, e As EventArgs) Handles docFoerderung.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Foerderung")
    End Sub

    Private Sub docFoerderung_Restored(sender As Object, e As EventArgs) Handles docFoerderung.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub
    ''' <summary>
    ''' The fees panel passes "Gebuhren", spelled as in docGebuhren, objGebuhren and dtGebuhren.
    ''' </summary>
    Private Sub docGebuhren_Maximized(sender As Object, e As EventArgs) Handles docGebuhren.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Gebuhren")
    End Sub

    Private Sub docGebuhren_Restored(sender As Object, e As EventArgs) Handles docGebuhren.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub

    Private Sub docGemarkung_Maximized(sender As Object, e As EventArgs) Handles docGemarkung.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Gemarkung")
    End Sub

    Private Sub docGemarkung_Restored(sender As Object, e As EventArgs) Handles docGemarkung.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub

    Private Sub docKategorie_Maximized(sender As Object, e As EventArgs) Handles docKategorie.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Kategorie")
    End Sub

    Private Sub docKategorie_Restored(sender As Object, e As EventArgs) Handles docKategorie.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub

    Private Sub docLager_Maximized(sender As Object, e As EventArgs) Handles docLager.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Lager")
    End Sub

    Private Sub docLager_Restored(sender As Object, e As EventArgs) Handles docLager.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub
    ''' <summary>
    ''' "FHPmail" is passed with the same casing as docFHPmail and objFHPmail.
    ''' </summary>
    Private Sub docFHPmail_Maximized(sender As Object, e As EventArgs) Handles docFHPmail.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "FHPmail")
    End Sub

    Private Sub docFHPmail_Restored(sender As Object, e As EventArgs) Handles docFHPmail.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub

    Private Sub docLohn_Maximized(sender As Object, e As EventArgs) Handles docLohn.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Lohn")
    End Sub

    Private Sub docLohn_Restored(sender As Object, e As EventArgs) Handles docLohn.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub

    ''' <summary>
    ''' The Quasator panel follows the same pattern: "Quasator" selects its editor, and RefreshData
    ''' reloads objQuasator from dtQuasator().
    ''' </summary>
    Private Sub docQuasator_Maximized(sender As Object, e As EventArgs) Handles docQuasator.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Quasator")
    End Sub

    Private Sub docQuasator_Restored(sender As Object, e As EventArgs) Handles docQuasator.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub

    Private Sub docZert_Maximized(sender As Object, e As EventArgs) Handles docZert.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "Zert")
    End Sub

    Private Sub docZert_Restored(sender As Object, e As EventArgs) Handles docZert.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub

    ''' <summary>
    ''' "ZuAdr" selects the editor for docZuAdr, whose compact view is objZuadr.
    ''' </summary>
    Private Sub docZuAdr_Maximized(sender As Object, e As EventArgs) Handles docZuAdr.Maximized
        MaximizedDocumentShow(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document), "ZuAdr")
    End Sub

    Private Sub docZuAdr_Restored(sender As Object, e As EventArgs) Handles docZuAdr.Restored
        Dim bolNeedRefresh As Boolean? = MaximizedDocumentHide(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document))

    End Sub
End Class
