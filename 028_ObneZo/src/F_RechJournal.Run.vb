' Runs an invoice journal window. RunMDI restores the user's last switch settings, builds the
' navigation tree, sets up the grid footers and the SEPA options, and then shows the form.
' refreshTV builds the tree in three levels: root, invoice address category, then payment method.
' The node Tags it sets are what the rights check and EnableButtons read later: a category ID, an
' "A" list of incoming category IDs, or a payment ID with a "_SEPA" or "_" suffix. EnableButtons
' switches the ribbon between browse mode (True) and edit mode (False), and it allows the SEPA and
' selection actions only on payment-method nodes.
Partial Public Class F_RechJournal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub RunMDI(ByVal pReadonly As Boolean)
        bolReadOnly = pReadonly
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        btsiBelege.Caption = ColString.Item("1493")
        ' bolLoad is True only while the three switches are restored from the user's stored
        ' values, so code that reads it can tell this restore from a user change.
        bolLoad = True
        btsiAusRechnung.Checked = LanviVo.c_LetzteWerte.getBitUser("RJ_AusRechnung", LanviVo.C_SharedData.ID_User)
        btsiAuszahlungFBG.Checked = LanviVo.c_LetzteWerte.getBitUser("RJ_AuszahlungFBG", LanviVo.C_SharedData.ID_User)
        bsiAusfuhrungsdatum.Checked = LanviVo.c_LetzteWerte.getBitUser("RJ_Ausfuhrungsdatum", LanviVo.C_SharedData.ID_User)
        bolLoad = False
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()
        ' The tree is built before EnableButtons, because EnableButtons reads
        ' tlRechJournal.FocusedNode.
        refreshTV()
        ucdAktDatum.Value = Now
        ucdEinzugsdatum.Value = Now
        EnableButtons(True)
        gvJournal.OptionsView.ShowFooter = True
        gvJournal.OptionsView.ColumnAutoWidth = False
        ' Each footer sum is set only when the column does not already sum, so a repeated call
        ' leaves an existing footer alone.
        If gvJournal.Columns("BERAITS_BEZAHLT").SummaryItem.SummaryType <> DevExpress.Data.SummaryItemType.Sum Then
            gvJournal.Columns("BERAITS_BEZAHLT").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            gvJournal.Columns("BERAITS_BEZAHLT").SummaryItem.DisplayFormat = "Summe {0:n2}"
        End If
        If gvJournal.Columns("OFFENER_BETRAG").SummaryItem.SummaryType <> DevExpress.Data.SummaryItemType.Sum Then
            gvJournal.Columns("OFFENER_BETRAG").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            gvJournal.Columns("OFFENER_BETRAG").SummaryItem.DisplayFormat = "Summe {0:n2}"
        End If
        If gvJournal.Columns("BETRAG_BANKEINZUG").SummaryItem.SummaryType <> DevExpress.Data.SummaryItemType.Sum Then
            gvJournal.Columns("BETRAG_BANKEINZUG").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            gvJournal.Columns("BETRAG_BANKEINZUG").SummaryItem.DisplayFormat = "Summe {0:n2}"
        End If
        InitSepaXSDList()
        LoadStandartMandant()
        ' This runs after bsiAusfuhrungsdatum has been restored, so the label matches the saved
        ' switch.
        Ausfuhrungsdatum_Caption()
        AddHandler lbEinzugsdatum.MouseDoubleClick, AddressOf r1
        LanviVo.C_Position.LoadFormDX(Me)
        MyBase.Show()
    End Sub

    Private Sub r1()
        ucdEinzugsdatum.Focus()
        ' DoEvents lets the focus change finish first, so the keystroke goes to the date editor.
        Application.DoEvents()
        SendKeys.Send("^")
    End Sub

    ''' <summary>
    ''' Fits a name to the SEPA character set (letters a-z, digits, / - ? : ( ) . , ' + and space): umlauts and
    ''' ß are written out, every other character becomes a space. For example "Müller, Köln" gives "Mueller, Koeln".
    ''' </summary>
    Private Function checkPatern(pText As String) As String
        ' Umlauts are expanded before the regex runs; otherwise each one would become a single
        ' space, for example "ü" would give " " instead of "ue".
        Dim strText As String = pText.Replace("ä", "ae").Replace("ö", "oe").Replace("ü", "ue").Replace("Ä", "Ae").Replace("Ö", "Oe").Replace("Ü", "Ue").Replace("ß", "ss")
        Return System.Text.RegularExpressions.Regex.Replace(strText, "[^A-Za-z0-9/\-?:().,'+ ]", " ")
    End Function

    ''' <summary>
    ''' With the SEPA execution date switched on, the date editor beside the label gives the execution date: the
    ''' label then reads as the switch does, otherwise it keeps its own text.
    ''' </summary>
    Private Sub Ausfuhrungsdatum_Caption()
        ' The first call stores the label's own text in Tag and later calls never overwrite it, so
        ' switching off restores that text.
        If lbEinzugsdatum.Tag Is Nothing Then lbEinzugsdatum.Tag = lbEinzugsdatum.Text
        lbEinzugsdatum.Text = If(bsiAusfuhrungsdatum.Checked, bsiAusfuhrungsdatum.Caption, lbEinzugsdatum.Tag.ToString)
    End Sub

    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' Editing needs a writable form, browse mode and a focused grid row; a handle below zero
        ' means no data row is focused.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvJournal.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not IsNothing(focusedGv) AndAlso Not focusedGv.FocusedRowHandle < 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        ' Level 2 is a payment-method node (the root is 0 and a category is 1), so Level > 1 means
        ' a payment method is selected.
        bbiAuswahl.Enabled = pValue And tlRechJournal.FocusedNode.Level > 1

        ' AndAlso runs the Split only after the level test passes. A root Tag such as "RECHNUNG"
        ' splits into one element, so index 1 would not exist. A Tag of "5_SEPA" gives "SEPA", and
        ' "5_" gives "".
        bbiSEPA.Enabled = (pValue And tlRechJournal.FocusedNode.Level > 1 AndAlso tlRechJournal.FocusedNode.Tag.split("_")(1) = "SEPA")
        bsiSepaXSD.Enabled = bbiSEPA.Enabled
        ' Marking as paid is not offered on SEPA payment methods.
        bbiBezahltSetzten.Enabled = bbiBearbeiten.Enabled And Not bbiSEPA.Enabled

        ' The SEPA items appear only when the XSD submenu holds entries.
        bsiSepaXSD.Visibility = If(bsiSepaXSD.ItemLinks.Count > 0, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiSEPA.Visibility = bsiSepaXSD.Visibility

        btsiBelege.Enabled = pValue And tlRechJournal.FocusedNode.Level > 1
        JalviVia.C_Layout.EnabledGroupBoxDX(bbiSEPA.Enabled, gcMain)
        gvJournal.OptionsBehavior.Editable = True
    End Sub

    Private Sub refreshTV()
        Dim trnRechnung As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim trnAdressUT As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim trnZahlart As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim x As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim strEingang = ""

        ' Payment methods are read once, keeping only permitted ones in LDNR order, and are reused
        ' for every category and for the incoming group.
        Dim Zahlart As DataTable = DorlaVex.C_Data.Table("SELECT ID,LANG,FUR_AUSGANGSRECHNUNG,FUR_EINGANGSRECHNUNG,IST_SEPA FROM T_ZAHLART WHERE UNZULASSIG = 0 ORDER BY LDNR ")
        'Adresstypen 
        trnRechnung = tlRechJournal.AppendNode(New Object() {ColString.Item("938")}, trnZahlart)
        trnRechnung.HasChildren = True
        trnRechnung.Tag = "RECHNUNG"
        Dim tblUnterTypen As DataTable = DorlaVex.C_Data.Table("SELECT ISNULL(ISNULL(BEZEICHNUNG_RECH,LANG),KURZ) AS LANG,ID,IST_AUSGANGSRECHNUNG, TYP FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
        For j = 0 To tblUnterTypen.Rows.Count - 1
            ' A category whose right "RECHFA_" plus TYP is not visible gets no node and no payment
            ' methods.
            If LanviVo.C_Rights.IsNodeVisible("RECHFA_" & tblUnterTypen.Rows(j).Item("TYP").ToString) Then
                trnAdressUT = tlRechJournal.AppendNode(New Object() {tblUnterTypen.Rows(j).Item("LANG").ToString}, trnRechnung)
                trnAdressUT.HasChildren = True
                trnAdressUT.Tag = tblUnterTypen.Rows(j).Item("ID").ToString

                If tblUnterTypen.Rows(j).Item("IST_AUSGANGSRECHNUNG") = False Then
                    ' For example, visible incoming categories 3 and 7 build "3,7".
                    strEingang &= If(strEingang = "", "", ",") & tblUnterTypen.Rows(j).Item("ID").ToString
                End If

                For i = 0 To Zahlart.Rows.Count - 1
                    ' Outgoing categories get the methods flagged for outgoing invoices and
                    ' incoming categories get those flagged for incoming ones; a method flagged
                    ' for both appears under each.
                    If (tblUnterTypen.Rows(j).Item("IST_AUSGANGSRECHNUNG") = True And Zahlart.Rows(i).Item("FUR_AUSGANGSRECHNUNG") = True) _
                    Or
                       (tblUnterTypen.Rows(j).Item("IST_AUSGANGSRECHNUNG") = False And Zahlart.Rows(i).Item("FUR_EINGANGSRECHNUNG") = True) Then
                        x = tlRechJournal.AppendNode(New Object() {Zahlart.Rows(i).Item("LANG").ToString}, trnAdressUT)
                        x.HasChildren = False
                        x.Tag = Zahlart.Rows(i).Item("ID").ToString & "_" & If(Zahlart.Rows(i).Item("IST_SEPA") = True, "SEPA", "")
                    End If
                Next
            End If
        Next
        tblUnterTypen = Nothing

        If strEingang <> "" Then
            trnAdressUT = tlRechJournal.AppendNode(New Object() {ColString.Item("3840")}, trnRechnung)
            trnAdressUT.HasChildren = True
            ' With the example above, this Tag is "A3,7", and the node lists every method flagged
            ' for incoming invoices.
            trnAdressUT.Tag = "A" & strEingang
            For i = 0 To Zahlart.Rows.Count - 1
                If Zahlart.Rows(i).Item("FUR_EINGANGSRECHNUNG") = True Then
                    x = tlRechJournal.AppendNode(New Object() {Zahlart.Rows(i).Item("LANG").ToString}, trnAdressUT)
                    x.HasChildren = False
                    x.Tag = Zahlart.Rows(i).Item("ID").ToString & "_" & If(Zahlart.Rows(i).Item("IST_SEPA") = True, "SEPA", "")
                End If
            Next
        End If

        ' Icons and the rights check are applied once all nodes exist, and they are looked up by
        ' each node's Tag.
        treeviewRecursive(tlRechJournal.Nodes)
        tlRechJournal.ExpandToLevel(0)
    End Sub

    Private Shared Sub treeviewRecursive(ByRef pTlnByRef As DevExpress.XtraTreeList.Nodes.TreeListNodes)
        Dim i As DevExpress.XtraTreeList.Nodes.TreeListNode
        For Each i In pTlnByRef
            i.ImageIndex = 0
            i.SelectImageIndex = 1
            i.Visible = True
            ' A node's final visibility is the rights answer for its Tag, leaf Tags such as
            ' "5_SEPA" included.
            i.Visible = LanviVo.C_Rights.IsNodeVisible(i.Tag)
            If i.Nodes.Count <> 0 Then
                ' The recursion goes depth-first, so nodes at every level are handled.
                treeviewRecursive(i.Nodes)
            End If
        Next
    End Sub

End Class
