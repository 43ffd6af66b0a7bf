' Part of the order form that sets up the four goods tabs (KALKUL, ANGEBOT, BESTAT, ABNAHME) and
' mails a stored document for the active one. InitWaren called with an empty type reads the
' AUFTRAG_KOPF_WAREN rows of the current order header. It stores each row's ID in the matching
' IdAuftrag… field, sets the "not needed" check items and selects the price catalog. Called with a
' type code, it builds a ucAuftragArtikel for that tab from the stored ID, so the empty call has
' to run first. bbiEmailWaren_ItemClick maps the selected tab back to the same codes, gathers
' recipients and opens the mail dialog.
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars
Imports CalbeTra
Imports JalviVia
Imports CalneRio

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Variables"

#End Region

    ''' <summary>
    ''' With an empty pTyp this only loads; none of the Select Case codes below equals "", so
    ''' nothing is built. With one of the four codes it only builds. Any other value does nothing at
    ''' all.
    ''' </summary>
    Private Sub InitWaren(pTyp As String)
        Dim intKP_Id As Integer
        If pTyp = "" Then
            ' Laden der Warenkörbe
            IdAuftrag_Kalkul = 0
            IdAuftragAngebot = 0
            IdAuftragBestat = 0
            IdAuftragAbnahme = 0

            intKP_Id = 0
            Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ID,TYP,DATUM_NICHT_NOTIG,ID_T_KAT_PREISE FROM AUFTRAG_KOPF_WAREN WHERE ID_AUFTRAG_KOPF = " & IdAuftragKopf)
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Rows whose TYP is not one of the four codes are skipped. If two rows share a
                ' TYP, the later row's ID and flag win.
                Select Case dt.Rows(i)("TYP").ToString
                    Case "KALKUL"
                        ' The item is checked exactly when DATUM_NICHT_NOTIG holds a date.
                        bciNicht_Notig_Kalkulation.Checked = Not IsDBNull(dt.Rows(i)("DATUM_NICHT_NOTIG"))
                        IdAuftrag_Kalkul = CInt(dt.Rows(i)("ID"))
                    Case "ANGEBOT"
                        bciNicht_Notig_Angebot.Checked = Not IsDBNull(dt.Rows(i)("DATUM_NICHT_NOTIG"))
                        IdAuftragAngebot = CInt(dt.Rows(i)("ID"))
                    Case "BESTAT"
                        bciNicht_Notig_Bestatigung.Checked = Not IsDBNull(dt.Rows(i)("DATUM_NICHT_NOTIG"))
                        IdAuftragBestat = CInt(dt.Rows(i)("ID"))
                    Case "ABNAHME"
                        bciNicht_Notig_Abnahme.Checked = Not IsDBNull(dt.Rows(i)("DATUM_NICHT_NOTIG"))
                        IdAuftragAbnahme = CInt(dt.Rows(i)("ID"))
                End Select
                ' The price catalog comes from the first row only. Prefixing "0" turns a DBNull
                ' (empty string) into 0, and a value 7 into "07", which is 7. With no rows at all
                ' intKP_Id stays 0.
                If i = 0 Then
                    intKP_Id = CInt("0" & dt.Rows(i)("ID_T_KAT_PREISE").ToString)
                End If
            Next
            dt = Nothing
            ' Picks the first catalog item whose ID matches. If none matches, beiKatPreise keeps
            ' its previous EditValue.
            For i As Integer = 0 To ricbKatPreise.Items.Count - 1
                If ricbKatPreise.Items(i).ID = intKP_Id Then
                    beiKatPreise.EditValue = ricbKatPreise.Items(i)
                    Exit For
                End If
            Next
        End If

        ' All four branches run the same sequence. They differ only in the target field, the
        ' tab-specific bbiModel_Spalten_ button, the stored ID and the tab page. The ID and ribbon
        ' references are assigned before Run(bolReadOnly) receives the read-only flag.
        Select Case pTyp
            Case "KALKUL"
                ' Each call creates a new control and replaces the field. Calling twice for one
                ' type leaves the older control on the tab page, and the page then holds two.
                ucKalkul = New ucAuftragArtikel
                ucKalkul.Dock = DockStyle.Fill
                ucKalkul.bbiModel_Spalten = bbiModel_Spalten_KALKUL
                ucKalkul.rc = RibbonControl
                ucKalkul.xtc = xtcAuftrag
                ucKalkul.ID_AUFTRAG_KOPF_WAREN = IdAuftrag_Kalkul
                ucKalkul.Run(bolReadOnly)
                ' bbiModelle, bbiArtSpalten and bbiArtPos are the same ribbon items on every tab;
                ' only the model-column button is per tab. All header buttons route to the one
                ' CustomButtonClick handler, each tagged with its string key.
                ucKalkul.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModel_Spalten_KALKUL, "ART_MODEL_SPALTEN"))
                ucKalkul.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModelle, "ART_MODELLE"))


                ucKalkul.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtSpalten, "ART_SPALTEN"))
                ucKalkul.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtPos, "ART_POS"))
                AddHandler ucKalkul.docArtikel.CustomButtonClick, AddressOf CustomButtonClick


                ' Runs after Run and after the header buttons are in place.
                ucKalkul.InitModelle_Spalten(0)
                ' Each of the two RTF panels gets its own new ucZusTextRTF_edit instance.
                ucKalkul.docZusTextRTF.MaximizedControl = New ucZusTextRTF_edit
                ucKalkul.docZusTextRTF2.MaximizedControl = New ucZusTextRTF_edit
                ucKalkul.docZusTextRTF.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt1Delete, "ZUS1TXTDEL"))
                AddHandler ucKalkul.docZusTextRTF.CustomButtonClick, AddressOf CustomButtonClick
                ucKalkul.docZusTextRTF2.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt2Delete, "ZUS2TXTDEL"))
                AddHandler ucKalkul.docZusTextRTF2.CustomButtonClick, AddressOf CustomButtonClick
                ' The control joins the tab page only after it is fully configured.
                xtpKalkulation.Controls.Add(ucKalkul)

            Case "ANGEBOT"
                ucAngebot = New ucAuftragArtikel
                ucAngebot.Dock = DockStyle.Fill
                ucAngebot.bbiModel_Spalten = bbiModel_Spalten_ANGEBOT
                ucAngebot.rc = RibbonControl
                ucAngebot.xtc = xtcAuftrag
                ucAngebot.ID_AUFTRAG_KOPF_WAREN = IdAuftragAngebot
                ucAngebot.Run(bolReadOnly)
                ucAngebot.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModel_Spalten_ANGEBOT, "ART_MODEL_SPALTEN"))
                ucAngebot.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModelle, "ART_MODELLE"))

                ucAngebot.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtSpalten, "ART_SPALTEN"))
                ucAngebot.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtPos, "ART_POS"))
                AddHandler ucAngebot.docArtikel.CustomButtonClick, AddressOf CustomButtonClick


                ucAngebot.InitModelle_Spalten(0)
                ucAngebot.docZusTextRTF.MaximizedControl = New ucZusTextRTF_edit
                ucAngebot.docZusTextRTF2.MaximizedControl = New ucZusTextRTF_edit
                ucAngebot.docZusTextRTF.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt1Delete, "ZUS1TXTDEL"))
                AddHandler ucAngebot.docZusTextRTF.CustomButtonClick, AddressOf CustomButtonClick
                ucAngebot.docZusTextRTF2.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt2Delete, "ZUS2TXTDEL"))
                AddHandler ucAngebot.docZusTextRTF2.CustomButtonClick, AddressOf CustomButtonClick
                xtpAngebot.Controls.Add(ucAngebot)

            Case "BESTAT"
                ucBestat = New ucAuftragArtikel
                ucBestat.Dock = DockStyle.Fill
                ucBestat.bbiModel_Spalten = bbiModel_Spalten_BESTAT
                ucBestat.rc = RibbonControl
                ucBestat.xtc = xtcAuftrag
                ucBestat.ID_AUFTRAG_KOPF_WAREN = IdAuftragBestat
                ucBestat.Run(bolReadOnly)
                ucBestat.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModel_Spalten_BESTAT, "ART_MODEL_SPALTEN"))
                ucBestat.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModelle, "ART_MODELLE"))

                ucBestat.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtSpalten, "ART_SPALTEN"))
                ucBestat.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtPos, "ART_POS"))
                AddHandler ucBestat.docArtikel.CustomButtonClick, AddressOf CustomButtonClick

                ucBestat.InitModelle_Spalten(0)
                ucBestat.docZusTextRTF.MaximizedControl = New ucZusTextRTF_edit
                ucBestat.docZusTextRTF2.MaximizedControl = New ucZusTextRTF_edit
                ucBestat.docZusTextRTF.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt1Delete, "ZUS1TXTDEL"))
                AddHandler ucBestat.docZusTextRTF.CustomButtonClick, AddressOf CustomButtonClick
                ucBestat.docZusTextRTF2.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt2Delete, "ZUS2TXTDEL"))
                AddHandler ucBestat.docZusTextRTF2.CustomButtonClick, AddressOf CustomButtonClick
                xtpBestatigung.Controls.Add(ucBestat)

            Case "ABNAHME"
                ucAbnahme = New ucAuftragArtikel
                ucAbnahme.Dock = DockStyle.Fill
                ucAbnahme.bbiModel_Spalten = bbiModel_Spalten_ABNAHME
                ucAbnahme.rc = RibbonControl
                ucAbnahme.xtc = xtcAuftrag
                ucAbnahme.ID_AUFTRAG_KOPF_WAREN = IdAuftragAbnahme
                ucAbnahme.Run(bolReadOnly)
                ucAbnahme.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModel_Spalten_ABNAHME, "ART_MODEL_SPALTEN"))
                ucAbnahme.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModelle, "ART_MODELLE"))

                ucAbnahme.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtSpalten, "ART_SPALTEN"))
                ucAbnahme.docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtPos, "ART_POS"))
                AddHandler ucAbnahme.docArtikel.CustomButtonClick, AddressOf CustomButtonClick

                ucAbnahme.InitModelle_Spalten(0)
                ucAbnahme.docZusTextRTF.MaximizedControl = New ucZusTextRTF_edit
                ucAbnahme.docZusTextRTF2.MaximizedControl = New ucZusTextRTF_edit
                ucAbnahme.docZusTextRTF.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt1Delete, "ZUS1TXTDEL"))
                AddHandler ucAbnahme.docZusTextRTF.CustomButtonClick, AddressOf CustomButtonClick
                ucAbnahme.docZusTextRTF2.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt2Delete, "ZUS2TXTDEL"))
                AddHandler ucAbnahme.docZusTextRTF2.CustomButtonClick, AddressOf CustomButtonClick
                xtpAbnahme.Controls.Add(ucAbnahme)

        End Select

    End Sub

    ''' <summary>
    ''' Empty handler; clicking the catalog item has no effect here.
    ''' </summary>
    Private Sub beiKatPreise_ItemClick(sender As Object, e As ItemClickEventArgs) Handles beiKatPreise.ItemClick

    End Sub

    Private Sub bbiEmailWaren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEmailWaren.ItemClick
        Dim Typ As String = ""

        ' Compares by tab page Name. If the selected page is none of the four, Typ stays "" and is
        ' still passed to RestoreDocumentFromDB.
        Select Case xtcAuftrag.SelectedTabPage.Name
            Case xtpKalkulation.Name
                Typ = "KALKUL"
            Case xtpAngebot.Name
                Typ = "ANGEBOT"
            Case xtpBestatigung.Name
                Typ = "BESTAT"
            Case xtpAbnahme.Name
                Typ = "ABNAHME"
        End Select
        Dim MailAddress As String = ""
        Dim MailCC As String = ""
        ' The LEFT JOINs yield one row per contact person of the billing address. Without contacts
        ' there is a single row with ANSP null, and an unknown order header gives no rows.
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ADR.EMAIL,A.EMAIL AS ANSP FROM AUFTRAG_KOPF LEFT JOIN ADR ON ADR.ID = AUFTRAG_KOPF.ID_ADR_RECHNUNG LEFT JOIN ADR_ANSPRECH ON ADR_ANSPRECH.ID_ADR = ADR.ID LEFT JOIN ADR A ON A.ID = ADR_ANSPRECH.ID_ADR_ANSPP WHERE AUFTRAG_KOPF.ID = " & IdAuftragKopf)
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Every row carries the same billing address EMAIL, so overwriting leaves that one
            ' value. With zero rows the address stays "".
            MailAddress = dt.Rows(i)("EMAIL").ToString
            If dt.Rows(i)("ANSP").ToString <> "" Then
                ' ToString turns DBNull into "", so empty contacts are skipped. The rest are
                ' joined with ";", e.g. "a@x", "", "b@y" gives "a@x;b@y".
                MailCC &= IIf(MailCC = "", "", ";") & dt.Rows(i)("ANSP").ToString
            End If
        Next
        dt = Nothing

        ' The returned file name is the only attachment.
        Dim strFileName As String = C_Auftrag.RestoreDocumentFromDB(IdAuftragKopf, Typ)

        Dim c_eMail As New c_eMail
        ' The billing address is the recipient, contacts go to CC, and the subject is always
        ' "Auftrag".
        Dim frmMail As New C_MailData(MailAddress)
        frmMail.MailCC = MailCC
        frmMail.MailSubject = "Auftrag"
        frmMail.AddAttachemnt(strFileName)
        c_eMail.ShowEmail(frmMail)

    End Sub
End Class
