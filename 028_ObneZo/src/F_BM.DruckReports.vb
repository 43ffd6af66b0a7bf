' Handles printing of the Kunde and Spediteur reports for the form's current record, and builds
' the Spediteur template menus. Both print handlers follow one pattern. They check the record id
' and the document paths, and validate the chosen template from the print button's Tag. Then they
' either offer to close the record first, while the close button is visible, or regenerate the
' report, lock the record and reload the PDF view. The template menus feed the print handlers
' through that Tag. The _Changed handlers copy the picked template's file path into the print
' button's Tag, and InitSpediteurReportList rebuilds the Spediteur submenu and preview popup from
' the template directory.
Imports DevExpress.Skins.XtraForm
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports LanviVo
Imports ValvaLia
Imports LanreTo
Imports CalneRio

Partial Public Class F_BM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The print button's Tag holds the full path of the selected template file, or is empty when
    ''' none is set. An empty path is passed on to ReportAktualize as it is.
    ''' </summary>
    Private Sub bbiAusdruckKunde_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDruckKunde.ItemClick

        ' A zero IdBM_Kopf means no record is loaded, so the click does nothing.
        If IdBM_Kopf <> 0 Then
            If Not c_BM.EnableDruck(IdBM_Kopf) Then Return
            Dim objC_Dok_Pfade = New C_Dok_File_BM()
            If Not objC_Dok_Pfade.CheckAllPath Then Return

            Dim strReportPath As String = ""
            ' If a template path is set but its file no longer exists, the method shows FE-GL-25
            ' with the path and the button caption and stops, rather than generating from a
            ' missing file.
            If bbiDruckKunde.Tag <> "" Then
                Dim objNFileInfo As System.IO.FileInfo = New System.IO.FileInfo(bbiDruckKunde.Tag)
                If Not objNFileInfo.Exists Then
                    C_MssgBox.Meldung("FE-GL-25 {" & bbiDruckKunde.Tag & "}{" & bbiDruckKunde.Caption & "}", ucMssgBoxTyp.tcInfo, "", "")
                    Return
                End If
                strReportPath = bbiDruckKunde.Tag

            End If


            ' While the close button is visible, the user picks between closing first (Yes),
            ' showing without closing (No) or cancelling. Cancel matches no Case, falls through
            ' the Select and does nothing.
            If bbiAbschliessen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then

                ' The button texts are set on the shared message box before the call, so they
                ' apply to this SI-BM-02 prompt.
                C_MssgBox.textYes = ColString("1282")
                C_MssgBox.textNo = ColString("4151")
                C_MssgBox.textCancel = ColString("157")

                Select Case C_MssgBox.Meldung("SI-BM-02", ucMssgBoxTyp.tcYesNoCancel, "", "")
                    Case MsgBoxResult.Yes
                        bbiAbschliessen.PerformClick()
                        ' The document is loaded only if the close handler run by PerformClick has
                        ' hidden the button. If the button is still visible, the method just
                        ' returns.
                        If bbiAbschliessen.Visibility <> DevExpress.XtraBars.BarItemVisibility.Always Then
                            WaitCursor.Show(Me)
                            CType(docPDF.Control, ucBMDocuments).LoadKundeDocument(IdBM_Kopf)
                            ' 61488 is posted to the window that hosts the PDF panel after the
                            ' document has loaded. Each path that shows a document ends with this
                            ' same call.
                            FormPainter.PostSysCommand(Me, docPDF.Control.Parent.Handle, 61488)
                            WaitCursor.Close()
                        End If
                        Return
                    Case MsgBoxResult.No
                        ' No calls nurDrucken before showing the document; the Spediteur handler
                        ' does not make this call.
                        nurDrucken()
                        WaitCursor.Show(Me)
                        CType(docPDF.Control, ucBMDocuments).LoadKundeDocument(IdBM_Kopf)
                        FormPainter.PostSysCommand(Me, docPDF.Control.Parent.Handle, 61488)
                        WaitCursor.Close()
                        Return

                End Select
            Else
                ' A report is generated when the record is unlocked, or when it is locked but has
                ' no Kunde document yet. A locked record that already has a document is only shown
                ' again.
                If bciGesperrt.Checked = False Or
                   c_BM.ExistDocument(IdBM_Kopf, c_BM.ReportTyp.Kunde) = False Then
                    ' A negative result from the pre-print check cancels the whole print.
                    If c_BM.CustPrufungBeforePrint(IdBM_Kopf, c_BM.ReportTyp.Kunde) < 0 Then
                        Return
                    End If

                    ' If BM_DRUCK_PRUFUNG is non-zero and the record is unlocked, an existing
                    ' Spediteur document can be regenerated along with this one. This happens only
                    ' if the user agrees and its own check is not negative.
                    Dim bolDruckZusatz As Boolean = (C_Optionen.GetNumber("BM_DRUCK_PRUFUNG") <> 0)
                    Dim bolPrufungOK As Boolean = False
                    If bolDruckZusatz AndAlso bciGesperrt.Checked = False Then
                        If c_BM.ExistDocument(IdBM_Kopf, c_BM.ReportTyp.Spediteur) Then
                            If C_MssgBox.Meldung("SI-BM-03{" & ColString("2036") & "}", ucMssgBoxTyp.tcYesNo, "", "") = MsgBoxResult.Yes Then
                                If c_BM.CustPrufungBeforePrint(IdBM_Kopf, c_BM.ReportTyp.Spediteur) >= 0 Then bolPrufungOK = True
                            End If
                        End If
                    End If

                    ' The Kunde report is built before the optional Spediteur one. An empty
                    ' returned path means no document was produced, and the record then stays
                    ' unlocked.
                    Dim strDocPath As String = c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Kunde, strReportPath)
                    If bolPrufungOK Then
                        Dim strReportSpeditor = ""
                        ' The Spediteur template is taken from that button's Tag only if its file
                        ' exists. Otherwise the overload without a path is used, instead of
                        ' aborting as for the main template.
                        If (bbiDruckSpediteur.Tag <> "") Then
                            Dim objNFileInfo As System.IO.FileInfo = New System.IO.FileInfo(bbiDruckSpediteur.Tag)
                            If (objNFileInfo.Exists) Then
                                strReportSpeditor = bbiDruckSpediteur.Tag
                            End If

                        End If
                        If strReportSpeditor <> "" Then
                            c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Spediteur, strReportSpeditor)
                        Else
                            c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Spediteur)
                        End If


                    End If
                    ' The checkbox is checked first, so the Run call below always gets True as its
                    ' read-only flag, whatever bolReadOnly holds.
                    If strDocPath <> "" Then

                        bciGesperrt.Checked = True
                        c_BM.SaveHAB_RECH_DATA(IdBM_Kopf)
                        objPDFDocuments.LoadDocuments(IdBM_Kopf)
                        objHolzBMinfo.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)

                    End If
                End If

                'bei kleiner Netzgeschwindigkeit und großen PDF-Dateien muss unbedingt erst das Report generiert werden
                'dann der Behälter über das Pdf-Document aktualisiert,da ansonsten das Report immer auf das aktuell geöffnete pdf- Dokument zugreift und das neue Report nicht gefunden wird. 
                CType(docPDF.Control, ucBMDocuments).LoadKundeDocument(IdBM_Kopf)
                FormPainter.PostSysCommand(Me, docPDF.Control.Parent.Handle, 61488)


            End If


        End If
    End Sub

    ''' <summary>
    ''' Mirrors the Kunde handler with the report types swapped. It checks and generates the
    ''' Spediteur report first, optionally regenerates the Kunde report, and shows the result with
    ''' LoadFrachterDocument.
    ''' </summary>
    Private Sub bbiDruckSpediteur_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDruckSpediteur.ItemClick

        If IdBM_Kopf <> 0 Then
            If Not c_BM.EnableDruck(IdBM_Kopf) Then Return
            Dim objC_Dok_Pfade As C_Dok_File_BM = New C_Dok_File_BM()
            If Not objC_Dok_Pfade.CheckAllPath Then Return


            Dim strReportPath As String = ""
            If bbiDruckSpediteur.Tag <> "" Then
                Dim objNFileInfo As System.IO.FileInfo = New System.IO.FileInfo(bbiDruckSpediteur.Tag)
                If Not objNFileInfo.Exists Then
                    C_MssgBox.Meldung("FE-GL-25 {" & bbiDruckSpediteur.Tag & "}{" & bbiDruckSpediteur.Caption & "}", ucMssgBoxTyp.tcInfo, "", "")
                    Return
                End If
                strReportPath = bbiDruckSpediteur.Tag
            End If

            If bbiAbschliessen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then

                C_MssgBox.textYes = ColString("1282")
                C_MssgBox.textNo = ColString("4151")
                C_MssgBox.textCancel = ColString("157")

                Select Case C_MssgBox.Meldung("SI-BM-02", ucMssgBoxTyp.tcYesNoCancel, "", "")
                    Case MsgBoxResult.Yes
                        bbiAbschliessen.PerformClick()
                        If bbiAbschliessen.Visibility <> DevExpress.XtraBars.BarItemVisibility.Always Then
                            WaitCursor.Show(Me)
                            CType(docPDF.Control, ucBMDocuments).LoadFrachterDocument(IdBM_Kopf)
                            FormPainter.PostSysCommand(Me, docPDF.Control.Parent.Handle, 61488)
                            WaitCursor.Close()
                        End If
                        Return
                    ' Unlike the Kunde handler, No shows the Spediteur document without calling
                    ' nurDrucken.
                    Case MsgBoxResult.No
                        WaitCursor.Show(Me)
                        CType(docPDF.Control, ucBMDocuments).LoadFrachterDocument(IdBM_Kopf)
                        FormPainter.PostSysCommand(Me, docPDF.Control.Parent.Handle, 61488)
                        WaitCursor.Close()
                        Return
                End Select
            Else
                If bciGesperrt.Checked = False Or
                    c_BM.ExistDocument(IdBM_Kopf, c_BM.ReportTyp.Spediteur) = False Then
                    If c_BM.CustPrufungBeforePrint(IdBM_Kopf, c_BM.ReportTyp.Spediteur) < 0 Then
                        Return
                    End If

                    Dim bolDruckZusatz As Boolean = (C_Optionen.GetNumber("BM_DRUCK_PRUFUNG") <> 0)
                    Dim bolPrufungOK As Boolean = False
                    If bolDruckZusatz AndAlso bciGesperrt.Checked = False Then
                        If c_BM.ExistDocument(IdBM_Kopf, c_BM.ReportTyp.Kunde) Then
                            ' The prompt names the other report through ColString("1862"), where
                            ' the Kunde handler uses "2036".
                            If C_MssgBox.Meldung("SI-BM-03{" & ColString("1862") & "}", ucMssgBoxTyp.tcYesNo, "", "") = MsgBoxResult.Yes Then
                                If c_BM.CustPrufungBeforePrint(IdBM_Kopf, c_BM.ReportTyp.Kunde) >= 0 Then bolPrufungOK = True
                            End If
                        End If
                    End If

                    Dim strDocPath As String = c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Spediteur, strReportPath)
                    If bolPrufungOK Then
                        Dim strReportkunde = ""
                        ' Same fallback as in the Kunde handler: a missing Kunde template file
                        ' silently switches to the overload without a path.
                        If (bbiDruckKunde.Tag <> "") Then
                            Dim objNFileInfo As System.IO.FileInfo = New System.IO.FileInfo(bbiDruckKunde.Tag)
                            If (objNFileInfo.Exists) Then
                                strReportkunde = bbiDruckKunde.Tag
                            End If

                        End If
                        If strReportkunde <> "" Then
                            c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Kunde, strReportkunde)
                        Else
                            c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Kunde)
                        End If


                    End If
                    If strDocPath <> "" Then
                        bciGesperrt.Checked = True
                        c_BM.SaveHAB_RECH_DATA(IdBM_Kopf)
                        objPDFDocuments.LoadDocuments(IdBM_Kopf)

                        objHolzBMinfo.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)

                    End If
                End If
                ' Locked records with an existing document also reach this line, so a second click
                ' just shows the document again.
                CType(docPDF.Control, ucBMDocuments).LoadFrachterDocument(IdBM_Kopf)
                FormPainter.PostSysCommand(Me, docPDF.Control.Parent.Handle, 61488)
            End If


        End If

    End Sub

    ''' <summary>
    ''' Called in two ways. As an ItemClick handler, e carries the clicked item. When called
    ''' directly, sender is a BarItemLink and e is Nothing, so sender.Item is resolved at run time.
    ''' In both cases the submenu takes the picked item's caption, tag and name, and the path goes
    ''' into bbiDruckKunde.Tag, which the print handler reads.
    ''' </summary>
    Private Sub KundeRepTemplate_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiRepKundeTemplate.Caption = sender.Item.Caption
            bsiRepKundeTemplate.Tag = sender.Item.Tag
            bsiRepKundeTemplate.Name = sender.Item.Name
        Else
            bsiRepKundeTemplate.Caption = e.Item.Caption
            bsiRepKundeTemplate.Tag = e.Item.Tag
            bsiRepKundeTemplate.Name = e.Item.Name

        End If
        bbiDruckKunde.Tag = bsiRepKundeTemplate.Tag

    End Sub
    ''' <summary>
    ''' Same as KundeRepTemplate_Changed, for the Spediteur submenu. InitSpediteurReportList calls
    ''' it with the first link and Nothing to preselect a template.
    ''' </summary>
    Private Sub SpediteurRepTemplate_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiRepSpediteurTemplate.Caption = sender.Item.Caption
            bsiRepSpediteurTemplate.Tag = sender.Item.Tag
            bsiRepSpediteurTemplate.Name = sender.Item.Name
        Else
            bsiRepSpediteurTemplate.Caption = e.Item.Caption
            bsiRepSpediteurTemplate.Tag = e.Item.Tag
            bsiRepSpediteurTemplate.Name = e.Item.Name

        End If
        bbiDruckSpediteur.Tag = bsiRepSpediteurTemplate.Tag

    End Sub

    ''' <summary>
    ''' Rebuilds the Spediteur template submenu and the preview popup. Old items and their handlers
    ''' are disposed and cleared first, so repeated calls do not stack entries.
    ''' </summary>
    Private Sub InitSpediteurReportList()
        CalneRio.C_Menu.DisposeItems(bsiRepSpediteurTemplate.ItemLinks, AddressOf Me.SpediteurRepTemplate_Changed)

        bsiRepSpediteurTemplate.ItemLinks.Clear()

        ' Reports holen für CmbBox
        Dim czi As String = C_Optionen.GetText("PFAD_BM_SPEDITEUR_VORLAGEN")
        ' Becomes False only when the directory holds no template files. It decides whether the
        ' preview popup gets an extra ColString("1419") entry with an empty path.
        Dim bolHasDefault As Boolean = True

        ' The configured template path is kept only if its file exists; an empty czi matches no
        ' file below.
        If czi <> "" Then
            If New System.IO.FileInfo(czi).Exists = False Then
                czi = ""
            End If
        End If
        If System.IO.Directory.Exists(C_SharedData.PathPrintTempLates) Then

            Dim lstRepBarbuttons As New List(Of DevExpress.XtraBars.BarItem)
            Dim objDir As IO.DirectoryInfo = New IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            ' Standard and CUST_ templates are collected separately. The BMSPEDIT_ pattern needs
            ' the name to start with BMSPEDIT_, so it does not pick up CUST_ files.
            Dim lstDYDocList As IO.FileInfo() = objDir.GetFiles("BMSPEDIT_*.repx")
            Dim lstCustdocList As IO.FileInfo() = objDir.GetFiles("CUST_BMSPEDIT_*.repx")
            Dim lstFileList As List(Of IO.FileInfo) = lstDYDocList.Union(lstCustdocList).ToList()
            ' With no template files, a single entry with an empty Tag is offered, so printing
            ' calls ReportAktualize with an empty path.
            If lstFileList.Count = 0 Then

                Dim Neu As New DevExpress.XtraBars.BarButtonItem(
                        Me.rcBM.Manager,
                        ColString("1419"),
                        85
                            )
                Neu.Name = "bbiR_" & Neu.Caption
                Neu.Tag = ""
                AddHandler Neu.ItemClick, AddressOf Me.SpediteurRepTemplate_Changed

                lstRepBarbuttons.Add(Neu)
                bolHasDefault = False

            Else
                For Each file As IO.FileInfo In lstFileList
                    Dim strItemName As String = IO.Path.GetFileNameWithoutExtension(file.FullName)
                    ' CUST_BMSPEDIT_ must be removed before BMSPEDIT_. In the other order,
                    ' CUST_BMSPEDIT_Lager would become CUST_Lager instead of Lager.
                    strItemName = Replace(strItemName, "CUST_BMSPEDIT_", "")
                    strItemName = Replace(strItemName, "BMSPEDIT_", "") ' Bei FoxPro Reports wird auschließlich das Prefix BMSPEDIT verwendet.
                    ' The file named by the PFAD_BM_SPEDITEUR_VORLAGEN option is left out of the
                    ' list.
                    If czi <> file.FullName Then
                        Dim Neu As New DevExpress.XtraBars.BarButtonItem(
                            Me.rcBM.Manager,
                            strItemName,
                            85
                                )
                        ' Name keeps the prefix while Caption drops it. A standard file and a
                        ' CUST_ file with the same suffix therefore get equal captions but
                        ' distinct names.
                        Neu.Name = "bbiR_" & IO.Path.GetFileNameWithoutExtension(file.FullName)
                        Neu.Tag = file.FullName
                        AddHandler Neu.ItemClick, AddressOf Me.SpediteurRepTemplate_Changed
                        lstRepBarbuttons.Add(Neu)
                    End If

                Next
            End If
            ' The sort order by caption decides which template is preselected, because the first
            ' link is passed to SpediteurRepTemplate_Changed below.
            Dim sortList = lstRepBarbuttons.OrderBy(Function(x) x.Caption).ToList()

            bsiRepSpediteurTemplate.AddItems(sortList.ToArray)
        End If

        ' If the directory is missing, no links exist and bbiDruckSpediteur.Tag keeps the value it
        ' had before.
        If bsiRepSpediteurTemplate.ItemLinks.Count > 0 Then
            SpediteurRepTemplate_Changed(bsiRepSpediteurTemplate.ItemLinks.Item(0), Nothing)
        End If
        ' The submenu is shown only when there is a choice, that is, two or more entries.
        bsiRepSpediteurTemplate.Visibility =
                    If(bsiRepSpediteurTemplate.ItemLinks.Count > 1, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)


        CalneRio.C_Menu.DisposeItems(pmReportSpediteur.ItemLinks, AddressOf Me.bbiRepSpediteurPreview_ItemClick)

        pmReportSpediteur.ItemLinks.Clear()
        ' The direct handler is always removed and added back only in the non-dropdown case, so
        ' repeated calls do not attach it twice.
        RemoveHandler bbiReportSpediteurPreview.ItemClick, AddressOf Me.bbiRepSpediteurPreview_ItemClick
        bbiReportSpediteurPreview.Tag = ""
        ' Each preview entry copies its caption and template path from the matching submenu link.
        For i As Integer = 0 To bsiRepSpediteurTemplate.ItemLinks.Count - 1
            Dim Neu1 As New DevExpress.XtraBars.BarButtonItem(
                            Me.rcBM.Manager,
                            bsiRepSpediteurTemplate.ItemLinks.Item(i).Caption,
                            85
                                )
            Neu1.Tag = bsiRepSpediteurTemplate.ItemLinks.Item(i).Item.Tag
            AddHandler Neu1.ItemClick, AddressOf Me.bbiRepSpediteurPreview_ItemClick
            pmReportSpediteur.ItemLinks.Add(Neu1)
        Next
        ' Example: two template files give two entries plus this one, three in all, so the button
        ' becomes a dropdown. No files give only the single no-template entry, and a missing
        ' directory gives only this entry.
        If bolHasDefault Then

            Dim Neu1 As New DevExpress.XtraBars.BarButtonItem(
                           Me.rcBM.Manager,
                           ColString("1419"),
                           85
                               )
            Neu1.Name = "bbiR_" & Neu1.Caption
            Neu1.Tag = ""
            AddHandler Neu1.ItemClick, AddressOf Me.bbiRepSpediteurPreview_ItemClick
            pmReportSpediteur.ItemLinks.Add(Neu1)
        End If
        If pmReportSpediteur.ItemLinks.Count > 1 Then
            bbiReportSpediteurPreview.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown

        Else
            bbiReportSpediteurPreview.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Default


            ' With exactly one entry, the button itself carries that entry's path and handles the
            ' click directly. With a dropdown, clicks go through the popup items instead.
            If pmReportSpediteur.ItemLinks.Count = 1 Then

                bbiReportSpediteurPreview.Tag = pmReportSpediteur.ItemLinks.Item(0).Item.Tag
            End If
            AddHandler bbiReportSpediteurPreview.ItemClick, AddressOf Me.bbiRepSpediteurPreview_ItemClick

        End If
    End Sub

End Class
