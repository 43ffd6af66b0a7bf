' Wires the docked widget documents of the offer form to their content and edit controls and keeps
' the ribbon in step with them. QueryControl hands each document its info control by tag. The
' Maximized handlers create an edit control once, run it with the offer id and the combined
' read-only flag, show the ribbon page headers and allow dragging. The Restored handlers undo
' that, and when the edit control reports changes they refresh the info view and set bolChange.
' Shared state throughout is IdAngebotKopf, bolReadOnly, bciGesperrt.Checked and bolChange.
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.Skins.XtraForm
Imports LanviVo
Imports DorlaVex
Imports CalbeTra
Imports CalneRio

Partial Public Class F_Angebot
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Declarations"

#End Region

    ''' <summary>
    ''' Updates ribbon items and the two rich-text info controls from the current offer id and lock
    ''' state; it needs to run again whenever IdAngebotKopf, bolReadOnly or bciGesperrt change.
    ''' </summary>
    Private Sub EnableButtons()

        ' The mail ribbon group follows the module setting, while its buttons below need a saved
        ' offer: an IdAngebotKopf of 0 disables both.
        rpgVersandmodul.Visible = C_VersandMail.IsModuleVisible

        'Versand Email mit Ansicht
        bbiVersandMailDruck.Enabled = (IdAngebotKopf > 0)

        'Versand Email im Hintergrund
        bbiVersandMailDruckBckg.Enabled = (IdAngebotKopf > 0)

        'Zusatztext RTF1
        If Not IsNothing(docZusTextRTF.Control) Then
            ' Read-only is the OR of the form-wide flag and the lock checkbox, so either one alone
            ' locks the text; the Control guard skips documents whose control has not been created
            ' yet.
            DirectCast(docZusTextRTF.Control, ucZusTextRTF_info).SetReadOnly(bolReadOnly Or bciGesperrt.Checked)
        End If

        'Zusatztext RTF2
        If Not IsNothing(docZusTextRTF2.Control) Then
            DirectCast(docZusTextRTF2.Control, ucZusTextRTF_info).SetReadOnly(bolReadOnly Or bciGesperrt.Checked)
        End If

        '....Report Templates
        bsiRepTemplate.Enabled = Not bciGesperrt.Checked

    End Sub

    ''' <summary>
    ''' Supplies the content control for each widget document on demand by matching the document
    ''' Tag; a tag with no match leaves e.Control unset.
    ''' </summary>
    Private Sub wvRechnung_QueryControl(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs) Handles wvRechnung.QueryControl

        ' Tag is compared as Object, so each If below uses late-bound equality against the string;
        ' the first match assigns the control and returns.
        Dim objTag As Object = e.Document.Tag

        If objTag = "KUNDE" Then
            e.Control = objKunde
            Return
        End If

        '-------------------------------------------------------------------------

        If objTag = "ABSCHLAG" Then

            e.Control = objAbschlagInfo
            Return

        End If

        '-------------------------------------------------------------------------

        If objTag = "KOPF" Then
            e.Control = objKopfInfo

            Return
        End If

        '-------------------------------------------------------------------------

        If objTag = "VERTRAG" Then
            e.Control = objVertragInfo

            Return
        End If

        '-------------------------------------------------------------------------

        If objTag = "ARTIKEL" Then

            e.Control = objArtikelEdit

            Return
        End If

        '-------------------------------------------------------------------------

        If objTag = "HOLZ" Then
            e.Control = objHolzInfo


            Return
        End If

        '-------------------------------------------------------------------------

        If objTag = "PDF" Then
            e.Control = objPDFDocuments

            Return
        End If
        '-------------------------------------------------------------------------

        If objTag = "ZUSTEXT_RTF1" Then
            e.Control = objZusTextRTF1Info
            Return
        End If


        '-------------------------------------------------------------------------

        If objTag = "ZUSTEXT_RTF2" Then
            e.Control = objZusTextRTF2Info

            Return
        End If

        '-------------------------------------------------------------------------

    End Sub

#Region ". . ... Methode:   DockPanel_Kopf_Maximized "

    ''' <summary>
    ''' Opens the header document in its maximized edit view, keeping one ucAngebotKopf_edit per
    ''' document across maximize/restore cycles.
    ''' </summary>
    Private Sub docKopf_Maximized(sender As Object, e As System.EventArgs) Handles docKopf.Maximized

        Dim bolEdit As Boolean

        With DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)


            ' The edit control is created only on the first maximize; later maximizes reuse it,
            ' which is why IsEditing can already be True below.
            If .MaximizedControl Is Nothing Then

                .MaximizedControl = New ucAngebotKopf_edit

            End If

        End With


        With DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucAngebotKopf_edit)

            ' bolEdit is True only when the reused control is still mid-edit from an earlier
            ' maximize, and it is passed on to Run.
            If .IsEditing Then
                bolEdit = True

            End If

            ' Same read-only rule as EnableButtons: form read-only OR locked checkbox.
            .Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked, bolEdit, False)

        End With

        ' While a document is maximized the ribbon is minimized but its page headers are shown;
        ' the Restored handlers reverse both settings.
        rcAngebot.Minimized = True
        rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show

        ' sender is Object, so Properties is reached late-bound; dragging is enabled only while
        ' maximized and switched off again on restore.
        sender.Properties.AllowDragging = DefaultBoolean.True

    End Sub

#End Region

#Region ". . ... Methode:   DockPanel_Kopf_Restored "

    ''' <summary>
    ''' Handles leaving the maximized header view: an open edit blocks the normal refresh, otherwise
    ''' changes are pushed into taxes, the info control and the wood info.
    ''' </summary>
    Private Sub docKopf_Restored(sender As Object, e As System.EventArgs) Handles docKopf.Restored

        Dim uct As ucAngebotKopf_edit

        uct = DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucAngebotKopf_edit)

        ' While editing, message FE-GL-30 is shown and a system command is posted to the parent
        ' window of the info control; nothing is refreshed in this branch, so the edit control
        ' keeps its pending state as MaximizedControl.
        If uct.IsEditing Then

            C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.PromtWarningCancel, "", "")
            FormPainter.PostSysCommand(Me, docKopf.Control.Parent.Handle, 61488)

        Else

            If uct.IsChanged Then

                ' Taxes are recalculated before the info control reloads, so the reloaded view
                ' shows the recalculated figures.
                C_Angebot.MakeTaxes(IdAngebotKopf)

                DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucAngebotKopf_info).Run(IdAngebotKopf)
                bolChange = True

                ' The wood info is rerun because a header change can affect it; it uses the same
                ' read-only rule as the rest of the form.
                objHolzInfo.Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)

            End If

        End If

        ' Only the local reference is dropped; the edit control stays attached to the document as
        ' MaximizedControl for the next maximize.
        uct = Nothing

        ' Ribbon and dragging are reset in both branches, including the still-editing one.
        rcAngebot.Minimized = False
        rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide

        sender.Properties.AllowDragging = DefaultBoolean.False

    End Sub

#End Region

#Region ". . ... Methode:   DockPanel_ZusTextRTF2_Maximized "

    ''' <summary>
    ''' Same maximize pattern as the header document, for the second rich-text block.
    ''' </summary>
    Private Sub docZusTextRTF2_Maximized(sender As Object, e As System.EventArgs) Handles docZusTextRTF2.Maximized

        Dim bolEdit As Boolean

        With DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)

            If .MaximizedControl Is Nothing Then

                .MaximizedControl = New ucZusTextRTF_edit

            End If

        End With


        With DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit)

            If .IsEditing Then
                bolEdit = True

            End If

            ' The table name ANGEBOT_KOPF and the number 2 must match the values used for the info
            ' control in the Restored handler, or the two views load different text.
            .Run(IdAngebotKopf, "ANGEBOT_KOPF", 2, bolReadOnly Or bciGesperrt.Checked, bolEdit)

        End With

        rcAngebot.Minimized = True
        rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show

        sender.Properties.AllowDragging = DefaultBoolean.True

    End Sub

#End Region

#Region ". . ... Methode:   DockPanel_ZusTextRTF2_Restored "

    ''' <summary>
    ''' On restore, an open edit triggers the FE-GL-30 message and the posted command; otherwise the
    ''' info control reloads only when the edit control's bolChange is set.
    ''' </summary>
    Private Sub docZusTextRTF2_Restored(sender As Object, e As System.EventArgs) Handles docZusTextRTF2.Restored

        Dim uct As ucZusTextRTF_edit

        uct = DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit)

        If uct.IsEditing Then

            C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.PromtWarningCancel, "", "")
            FormPainter.PostSysCommand(Me, docZusTextRTF2.Control.Parent.Handle, 61488)

        Else

            ' This control reports changes through its bolChange field, unlike the header
            ' control's IsChanged.
            If uct.bolChange Then

                DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucZusTextRTF_info).Run(IdAngebotKopf, "ANGEBOT_KOPF", 2, bolReadOnly Or bciGesperrt.Checked)
                bolChange = True

            End If

        End If

        uct = Nothing

        rcAngebot.Minimized = False
        rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide

        sender.Properties.AllowDragging = DefaultBoolean.False

    End Sub

#End Region


#Region ". . ... Methode:   DockPanel_Abschlag_Maximized "

    ''' <summary>
    ''' Maximize handler for the down-payment document; it also calls C_Position.LoadUctDX on the
    ''' edit control, which its Restored handler pairs with SaveUctDX.
    ''' </summary>
    Private Sub docAbschlag_Maximized(sender As Object, e As System.EventArgs) Handles docAbschlag.Maximized

        Dim bolEdit As Boolean

        With DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)

            If .MaximizedControl Is Nothing Then

                .MaximizedControl = New ucAngebotAbschlag_edit

            End If

        End With


        ' Reads the field docAbschlag instead of sender; both refer to the same document because
        ' this handler only handles docAbschlag.Maximized.
        With DirectCast(docAbschlag.MaximizedControl, ucAngebotAbschlag_edit)

            If .IsEditing Then
                bolEdit = True

            End If

            .Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked, bolEdit)


        End With

        rcAngebot.Minimized = True
        rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show

        ' sender is Object, so maximizedcontrol is resolved late-bound and is case-insensitive.
        C_Position.LoadUctDX(sender.maximizedcontrol)

        sender.Properties.AllowDragging = DefaultBoolean.True

    End Sub

#End Region

#Region ". . ... Methode:   DockPanel_Abschlag_Restored "

    ''' <summary>
    ''' Restore for the down payment: an open edit blocks it with FE-GL-30; on change it
    ''' recalculates taxes, reloads the info and refreshes the form caption; with no change and no
    ''' saved offer it closes the form.
    ''' </summary>
    Private Sub docAbschlag_Restored(sender As Object, e As System.EventArgs) Handles docAbschlag.Restored

        Dim uct As ucAngebotAbschlag_edit

        uct = DirectCast(docAbschlag.MaximizedControl, ucAngebotAbschlag_edit)

        If uct.IsEditing Then

            C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.PromtWarningCancel)
            FormPainter.PostSysCommand(Me, docAbschlag.Control.Parent.Handle, 61488)

        Else

            If uct.bolChange Then

                C_Angebot.MakeTaxes(IdAngebotKopf)

                DirectCast(docAbschlag.Control, ucAngebotAbschlag_info).Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)

                RefreshCaption()

                bolChange = True

            Else

                ' With no changes and IdAngebotKopf still 0 there is no offer record behind the
                ' form, so it closes.
                If IdAngebotKopf = 0 Then

                    Me.Close()

                End If

            End If

        End If

        rcAngebot.Minimized = False
        rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide

        ' Runs in every branch, including after Me.Close() was requested above, and after the
        ' ribbon is restored.
        C_Position.SaveUctDX(sender.maximizedcontrol)

        sender.Properties.AllowDragging = DefaultBoolean.False


    End Sub

#End Region

#Region ". . ... Methode:   RefreshCaption "

    ''' <summary>
    ''' Rebuilds the window title, the article document caption and the visibility of the finish
    ''' button from the offer header row.
    ''' </summary>
    Private Sub RefreshCaption()

        Dim T As DataTable


        ' The id is appended after a literal 0, so an id of 42 gives ID= 042 and an id of 0 gives
        ' ID= 00; both parse as the same number.
        T = C_Data.Table(" SELECT ANGEBOT_KOPF.NUMMER," &
            "ANGEBOT_KOPF.NETTOPREIS_WAREN," &
            "T_KAT_ADRESS.LANG," &
            "ANGEBOT_KOPF.DATUM_FREIGABE," &
            "ANGEBOT_KOPF.NETTOPREIS, ANGEBOT_KOPF.NETTOPREIS_ABSCHLAG FROM ANGEBOT_KOPF " &
            " LEFT JOIN T_KAT_ADRESS" &
            " ON T_KAT_ADRESS.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS " &
            " WHERE ANGEBOT_KOPF.ID= 0" & IdAngebotKopf)


        ' No row means the offer is not saved yet, so the title falls back to the address
        ' description looked up by KatTyp, with single quotes doubled for the SQL literal.
        If T.Rows.Count = 0 Then

            Me.Text = ColString("1926") & " (" & C_Data.Table("SELECT LANG FROM T_KAT_ADRESS WHERE TYP ='" & Replace(KatTyp, "'", "''") & "'").Rows(0).Item(0).ToString & ")"

            DirectCast(docArtikel, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Caption = ColString("1940")
            bbiAbschliessen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        Else

            ' Title form: text 1926, address description in brackets, two spaces, then the offer
            ' number.
            Me.Text = ColString("1926") & " (" & T.Rows(0).Item("LANG").ToString & ")  " & T.Rows(0).Item("NUMMER").ToString

            ' When NETTOPREIS_WAREN has a value, e.g. 1234.5, the caption gets 7 spaces, text 1941
            ' and the amount formatted with #,##0.00; a DBNull amount leaves only text 1940.
            DirectCast(docArtikel, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Caption = ColString("1940") & If(IsDBNull(T.Rows(0).Item("NETTOPREIS_WAREN")), "", Space(7) & ColString("1941") & c_format.to_string(T.Rows(0).Item("NETTOPREIS_WAREN"), "#,##0.00"))

            ' IIf evaluates both branches and returns Object; the button stays visible (Always)
            ' while DATUM_FREIGABE is DBNull and is hidden (Never) once it is set.
            bbiAbschliessen.Visibility = IIf(IsDBNull(T.Rows(0).Item("DATUM_FREIGABE")), DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        End If

        T = Nothing

    End Sub

#End Region

    ''' <summary>
    ''' Routes a custom document header button to the ribbon item that already implements the
    ''' action, using the button's Tag; PerformClick raises that item's click handler, so logic
    ''' lives in one place.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.ButtonEventArgs)

        ' Tag is Object, so the comparisons are late-bound; a tag with no match does nothing.
        Dim strTyp As Object = e.Button.Properties.Tag

        If strTyp = "KUNDE" Then
            bbiKunde.PerformClick()
            Return
        End If

        '-------------------------------------------------------------------------

        If strTyp = "HIZ" Then
            bbiHIZ.PerformClick()
            Return
        End If

        '-------------------------------------------------------------------------

        If strTyp = "ART_POS" Then
            bbiArtPos.PerformClick()
            Return
        End If

        '-------------------------------------------------------------------------

        If strTyp = "ART_SPALTEN" Then
            bbiArtSpalten.PerformClick()
            Return
        End If

        '-------------------------------------------------------------------------

        If strTyp = "ART_MODELLE" Then
            bbiModelle.PerformClick()
            Return
        End If

        '-------------------------------------------------------------------------

        If strTyp = "ART_MODEL_SPALTEN" Then
            bbiModel_Spalten.PerformClick()
            Return
        End If

        '-------------------------------------------------------------------------

        If strTyp = "VERTRAG" Then
            bbiVertrag.PerformClick()
            Return
        End If

        '-------------------------------------------------------------------------

        If strTyp = "PREISE" Then
            bbiPreise.PerformClick()
            Return
        End If


        ' The three delete tags map to separate ribbon items for the down payment and for each
        ' rich-text block.
        If strTyp = "ABSCHLAG_DEL" Then

            bbiAbschlagDelete.PerformClick()

            Return

        End If

        '-------------------------------------------------------------------------

        If strTyp = "ZUS1TXTDEL" Then

            bbiZusTxt1Delete.PerformClick()

            Exit Sub

        End If

        '-------------------------------------------------------------------------

        If strTyp = "ZUS2TXTDEL" Then
            bbiZusTxt2Delete.PerformClick()
            Exit Sub
        End If
        '-------------------------------------------------------------------------


    End Sub

    Private Sub F_Rech_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Opens the detail-info form for this header record and disposes it as soon as Run returns.
    ''' </summary>
    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick

        Dim F As F_DetailInfo


        F = New F_DetailInfo
        F.Run(IdAngebotKopf, "ANGEBOT_KOPF")
        F.Dispose()

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()

    End Sub


    ''' <summary>
    ''' The maximize/restore handlers for the customer, PDF and article documents only switch the
    ''' ribbon and dragging, because their controls have no separate edit view.
    ''' </summary>
    Private Sub docKunde_Maximized(sender As Object, e As System.EventArgs) Handles docKunde.Maximized
        rcAngebot.Minimized = True
        rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show

        sender.Properties.AllowDragging = DefaultBoolean.True

    End Sub
    ''' <summary>
    ''' The PDF document shows its own ribbon bar only while maximized; the Restored handler hides
    ''' it again.
    ''' </summary>
    Private Sub docPdf_Maximized(sender As Object, e As System.EventArgs) Handles docPDF.Maximized

        ' BeginUpdate/EndUpdate bracket the ribbon and control changes so the document applies
        ' them as one update.
        docPDF.BeginUpdate()

        rcAngebot.Minimized = True
        rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        DirectCast(DirectCast(sender, Views.Widget.Document).Control, ucAngebotDocuments).ShowRibbonBar(True)

        DirectCast(DirectCast(sender, Views.Widget.Document).Control, ucAngebotDocuments).ucDocAngebot.Update()

        docPDF.EndUpdate()

        sender.Properties.AllowDragging = DefaultBoolean.True

    End Sub
    Private Sub docArtikel_Maximized(sender As Object, e As System.EventArgs) Handles docArtikel.Maximized
        rcAngebot.Minimized = True
        rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show

        sender.Properties.AllowDragging = DefaultBoolean.True


    End Sub
    Private Sub docKunde_Restored(sender As Object, e As System.EventArgs) Handles docKunde.Restored
        rcAngebot.Minimized = False
        rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide

        sender.Properties.AllowDragging = DefaultBoolean.False


    End Sub
    Private Sub docPdf_Restored(sender As Object, e As System.EventArgs) Handles docPDF.Restored

        rcAngebot.Minimized = False
        rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide
        DirectCast(DirectCast(sender, Views.Widget.Document).Control, ucAngebotDocuments).ShowRibbonBar(False)

        sender.Properties.AllowDragging = DefaultBoolean.False

    End Sub
    Private Sub docArtikel_Restored(sender As Object, e As System.EventArgs) Handles docArtikel.Restored
        rcAngebot.Minimized = False
        rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide

        sender.Properties.AllowDragging = DefaultBoolean.False
    End Sub

    Private Sub bbiEmail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmail.ItemClick

        C_Angebot.Email(IdAngebotKopf)

    End Sub

    ''' <summary>
    ''' Maximize handler for the wood document: creates and runs the edit control, hides the header
    ''' buttons and loads the stored position data like the down-payment handler.
    ''' </summary>
    Private Sub docHolz_Maximized(sender As Object, e As System.EventArgs) Handles docHolz.Maximized

        Dim c As Integer
        Dim doc As DevExpress.XtraBars.Docking2010.Views.Widget.Document

        Dim bolEdit As Boolean

        doc = DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)

        With doc

            If .MaximizedControl Is Nothing Then

                .MaximizedControl = New ucAngebotHolz_edit

            End If

        End With


        With DirectCast(docHolz.MaximizedControl, ucAngebotHolz_edit)

            If .IsEditing Then
                bolEdit = True

            End If

            ' The third argument is passed as the constant False here.
            .Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked, False)

        End With

        rcAngebot.Minimized = True
        rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show

        ' Every custom header button of the wood document is hidden while it is maximized.
        For c = 0 To docHolz.CustomHeaderButtons.Count - 1

            docHolz.CustomHeaderButtons(c).Properties.Visible = False

        Next

        C_Position.LoadUctDX(sender.maximizedcontrol)

        sender.Properties.AllowDragging = DefaultBoolean.True

    End Sub


End Class
