' Ribbon handlers on the invoice form let the user pick print and delivery-note report templates,
' run a test print, and open the article model editor. InitReportsList and
' InitReportsLieferscheinList build the template submenus from .repx files in the shared template
' folder. They put the stored template first, select one through the matching *_Changed handler,
' and then copy the list into a preview popup menu. The Changed handlers write the chosen template
' path (or "" for default values) into the Tag of the print buttons. bbiAusdruckProbe_ItemClick
' later reads that Tag as its report path, so the template lists must be initialised before
' printing.
Imports DevExpress.XtraBars
Imports System.IO
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore.C_Loc

Partial Public Class F_Rech
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Klassenvariablen"

#End Region
#Region "Druck bzw. Vorlagen"

    ''' <summary>
    ''' Runs a test print of the invoice header IdRechKopf. Nothing happens for ID 0, and a set
    ''' istStorned or isAbchliessen flag stops the print with a message before any database work.
    ''' </summary>
    Private Sub bbiAusdruckProbe_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAusdruckProbe.ItemClick
        If IdRechKopf = 0 Then Exit Sub
        If istStorned Then
            C_MssgBox.Meldung("FE-RE-02{" & vbCrLf & MeldungText("FE-RE-13") & "}", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If isAbchliessen Then
            C_MssgBox.Meldung("FE-RE-06", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If C_Rech.EnableDruck(IdRechKopf) Then
            Dim colAusDruck As Boolean = False
            Dim colKontakt As Integer = 0
            Dim PathPdf As String = ""
            ' CONFIG_HOLZ holds pipe-separated fields, and only fields 1 and 2 are used here.
            Dim DruckDetailsHolz = C_Data.Table("SELECT CONFIG_HOLZ FROM RECH_KOPF WHERE ID = " & IdRechKopf).Rows(0).Item("CONFIG_HOLZ").ToString.Split("|")
            ' ReDim Preserve resizes the array to exactly three slots, so indices 1 and 2 always
            ' exist and extra fields are dropped. Padded slots are Nothing, which is why the next
            ' lines check IsNothing. For example, "x" becomes {"x", Nothing, Nothing}.
            ReDim Preserve DruckDetailsHolz(2)

            If Not IsNothing(DruckDetailsHolz(1)) Then colAusDruck = (DruckDetailsHolz(1).ToString = "1")
            ' The "0" prefix lets an empty field parse as 0 instead of failing: "" becomes "0" and
            ' gives 0, and "12" becomes "012" and gives 12. A non-numeric field still makes CInt
            ' throw.
            If Not IsNothing(DruckDetailsHolz(2)) Then colKontakt = CInt("0" & DruckDetailsHolz(2).ToString)
            ' Both values are written back through SaveCol before the pre-print check and the
            ' print itself.
            C_Rech.SaveCol(IdRechKopf, colAusDruck, colKontakt)

            ' Printing goes on only when the pre-print check in mode "P" returns a non-negative
            ' result.
            If C_Rech.CustPrufungBeforePrint(IdRechKopf, "P") >= 0 Then
                C_Rech.Fill_HabZertifikate(IdRechKopf)

                PathPdf = ""
                ' The Tag holds the template path set by DruckTemplate_Changed, and an empty Tag
                ' leaves PathPdf empty. A path that no longer exists stops the print with a
                ' message naming the path and the button caption, before the wait cursor is shown.
                If bbiAusdruckProbe.Tag <> "" Then
                    If (New FileInfo(bbiAusdruckProbe.Tag)).Exists Then
                        PathPdf = bbiAusdruckProbe.Tag
                    Else
                        C_MssgBox.Meldung("FE-GL-25 {" & bbiAusdruckProbe.Tag & "}{" & bbiAusdruckProbe.Caption & "}", ucMssgBoxTyp.Critical, "", "")
                        Exit Sub
                    End If
                End If
                Dim cPath As New LanreTo.C_Dok_File_Rech
                If cPath.CheckAllPath Then
                    ' Shows any reminder for the invoice's customer address. The "0" prefix turns
                    ' an empty ID into "0".
                    Dim dtAdr = C_Data.Table("SELECT ID_ADR_KU FROM RECH_KOPF WHERE ID = " & IdRechKopf)
                    If dtAdr.Rows.Count > 0 Then
                        CalneRio.C_Adr.ShowErinnerung("0" & dtAdr.Rows(0)(0).ToString)
                    End If
                    dtAdr = Nothing

                    ValvaLia.WaitCursor.Show(Me)
                    ' The follow-up steps (add-on print, caption refresh, abschlag info) run only
                    ' when Druck reports success. The info runs read-only when the form is
                    ' read-only or locked.
                    If C_Rech.Druck(Me, IdRechKopf, C_Rech.ReportTyp.Probedruck, PathPdf, False) Then
                        C_Rech.ExecuteCustomAddOnDruck(Me, IdRechKopf)
                        RefreshCaption()
                        objAbschlagInfo.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked)
                    End If

                    ' The document panel reloads the invoice even when Druck returned False. Only
                    ' if that load succeeds is a system command posted to the panel's parent
                    ' window through the DevExpress form painter.
                    If DirectCast(docpdf.Control, ucRechDocuments).LoadRechnung(IdRechKopf) Then
                        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docpdf.Control.Parent.Handle, 61488)
                    End If
                    ValvaLia.WaitCursor.Close()
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies a chosen print template. It is called as a click handler, with the item in e, and
    ''' also directly by InitReportsList, with a BarItemLink as sender and e = Nothing. sender is
    ''' late-bound, so it must expose an Item. The Tag is copied to both print buttons, so the
    ''' normal print and the test print use the same template.
    ''' </summary>
    Private Sub DruckTemplate_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If

        bbiAusdruck.Tag = bsiRepTemplate.Tag
        bbiAusdruckProbe.Tag = bsiRepTemplate.Tag
    End Sub

    ''' <summary>
    ''' Works like DruckTemplate_Changed for delivery-note templates, but only bbiLieferschein
    ''' receives the Tag.
    ''' </summary>
    Private Sub LieferscheinRepTemplate_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiRepLieferTemplate.Caption = sender.Item.Caption
            bsiRepLieferTemplate.Tag = sender.Item.Tag
            bsiRepLieferTemplate.Name = sender.Item.Name
        Else
            bsiRepLieferTemplate.Caption = e.Item.Caption
            bsiRepLieferTemplate.Tag = e.Item.Tag
            bsiRepLieferTemplate.Name = e.Item.Name
        End If
        bbiLieferschein.Tag = bsiRepLieferTemplate.Tag
    End Sub

    Private Sub InitReportsLieferscheinList()

        Dim GridSet = True
        ' Old links go through DisposeItems together with this handler before Clear, so each
        ' rebuild starts from an empty submenu.
        CalneRio.C_Menu.DisposeItems(bsiRepLieferTemplate.ItemLinks, AddressOf LieferscheinRepTemplate_Changed)

        bsiRepLieferTemplate.ItemLinks.Clear()

        Dim RepPath = C_Rech.getReportVorlageLieferschein(IdRechKopf)
        Dim setDefaultReport As Boolean

        If Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim d As New DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim repListe() As FileInfo = d.GetFiles("RECHLIEFER_*.repx")
            ' A stored path that is empty or missing on disk counts as no preference. If there are
            ' also no RECHLIEFER_ files, one default-values item with an empty Tag is added.
            ' GridSet is then cleared so the preview popup does not get a second default entry.
            If RepPath = "" OrElse Not File.Exists(RepPath) Then
                RepPath = ""
                If repListe.Length = 0 Then
                    Dim NewBarItem = New BarButtonItem(rcRech.Manager, ColString("1419"), 85) ' Report mit Defaultwerten.

                    NewBarItem.Name = "bbiR_" & NewBarItem.Caption
                    NewBarItem.Tag = ""
                    AddHandler NewBarItem.ItemClick, AddressOf LieferscheinRepTemplate_Changed
                    bsiRepLieferTemplate.AddItem(NewBarItem)
                    GridSet = False
                End If
            Else
                ' A stored template that exists is added first, which makes it link 0.
                Dim NewBarItem = New BarButtonItem(rcRech.Manager, Path.GetFileNameWithoutExtension(RepPath), 85)
                NewBarItem.Name = "bbiR_" & NewBarItem.Caption
                NewBarItem.Tag = RepPath
                AddHandler NewBarItem.ItemClick, AddressOf LieferscheinRepTemplate_Changed
                bsiRepLieferTemplate.AddItem(NewBarItem)
            End If

            For Each R In repListe
                ' The stored template is skipped here so it appears only once.
                If RepPath <> R.FullName Then
                    Dim NewBarItem = New BarButtonItem(rcRech.Manager, Path.GetFileNameWithoutExtension(R.FullName), 85)
                    NewBarItem.Name = "bbiR_" & NewBarItem.Caption
                    NewBarItem.Tag = R.FullName
                    AddHandler NewBarItem.ItemClick, AddressOf LieferscheinRepTemplate_Changed
                    bsiRepLieferTemplate.AddItem(NewBarItem)
                End If
            Next

        End If

        ' Selects the link whose Tag equals the stored path, and otherwise the first link. If the
        ' template folder is missing there are no links, nothing is selected, and the buttons keep
        ' their previous Tag.
        If RepPath <> "" Then
            For repIndex As Integer = 0 To bsiRepLieferTemplate.ItemLinks.Count - 1
                If bsiRepLieferTemplate.ItemLinks(repIndex).Item.Tag = RepPath Then
                    LieferscheinRepTemplate_Changed(bsiRepLieferTemplate.ItemLinks(repIndex), Nothing)
                    setDefaultReport = True
                    Exit For
                End If
            Next
        End If

        If Not setDefaultReport And bsiRepLieferTemplate.ItemLinks.Count > 0 Then
            LieferscheinRepTemplate_Changed(bsiRepLieferTemplate.ItemLinks(0), Nothing)
        End If

        ' The submenu is visible only when there is a real choice, that is, two or more links.
        bsiRepLieferTemplate.Visibility = If(bsiRepLieferTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)
        CalneRio.C_Menu.DisposeItems(pmReportLiefer.ItemLinks, AddressOf bbiRepLieferPreview_ItemClick)

        pmReportLiefer.ItemLinks.Clear()

        ' The handler is always removed here and added back only in the single-entry branch below,
        ' so the button never holds it twice across rebuilds.
        RemoveHandler bbiReportLieferPreview.ItemClick, AddressOf bbiRepLieferPreview_ItemClick
        bbiReportLieferPreview.Tag = ""

        For i As Integer = 0 To bsiRepLieferTemplate.ItemLinks.Count - 1
            Dim lBtnItem = New BarButtonItem(rcRech.Manager, bsiRepLieferTemplate.ItemLinks(i).Caption, 85) With {.Tag = bsiRepLieferTemplate.ItemLinks(i).Item.Tag}
            Dim lbartem As BarButtonItem = lBtnItem
            AddHandler lbartem.ItemClick, AddressOf bbiRepLieferPreview_ItemClick
            pmReportLiefer.ItemLinks.Add(lbartem)
        Next

        ' Adds a default-values preview entry unless the only template entry already is that
        ' default. Example: a folder with A and B gives a popup of A, B and the default, 3 entries
        ' in all, so the button becomes a dropdown. A missing folder gives only the default entry,
        ' so the button stays a plain button with Tag "".
        If GridSet Then
            Dim EmptyGrid = New BarButtonItem(rcRech.Manager, ColString("1419"), 85)
            EmptyGrid.Name = "bbiR_" & EmptyGrid.Caption
            EmptyGrid.Tag = ""
            AddHandler EmptyGrid.ItemClick, AddressOf bbiRepLieferPreview_ItemClick
            pmReportLiefer.ItemLinks.Add(EmptyGrid)
        End If

        ' With one entry the plain button takes over that entry's Tag and click handler. With zero
        ' entries its Tag stays "".
        If pmReportLiefer.ItemLinks.Count > 1 Then
            bbiReportLieferPreview.ButtonStyle = BarButtonStyle.DropDown
        Else
            bbiReportLieferPreview.ButtonStyle = BarButtonStyle.Default
            If pmReportLiefer.ItemLinks.Count = 1 Then
                bbiReportLieferPreview.Tag = pmReportLiefer.ItemLinks(0).Item.Tag
            End If
            AddHandler bbiReportLieferPreview.ItemClick, AddressOf bbiRepLieferPreview_ItemClick
        End If

    End Sub

    ''' <summary>
    ''' Follows the same flow for invoice templates, taken from both RECH_ and RECUST_ files.
    ''' Captions drop those prefixes, but Name keeps the full file name: "RECH_Standard.repx" gives
    ''' the caption "Standard" and the Name "bbiR_RECH_Standard". Replace removes the text anywhere
    ''' in the name, not only at the start.
    ''' </summary>
    Private Sub InitReportsList()

        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf DruckTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()

        Dim GridSet As Boolean = True

        Dim RepPath = C_Rech.getReportVorlage(IdRechKopf)
        Dim setDefaultReport As Boolean

        If Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim d As New DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim repListe() As FileInfo = d.GetFiles("RECH_*.repx")
            Dim repListeUST() As FileInfo = d.GetFiles("RECUST_*.repx")
            ' The default-values item is added only when both file lists are empty.
            Dim repCustome = repListe.Union(repListeUST).ToList()
            If RepPath = "" OrElse Not File.Exists(RepPath) Then
                RepPath = ""

                If repCustome.Count = 0 Then
                    Dim NewBarItem = New BarButtonItem(rcRech.Manager, ColString("1419"), 85) ' Report mit Defaultwerten.

                    NewBarItem.Name = "bbiR_" & NewBarItem.Caption
                    NewBarItem.Tag = ""
                    NewBarItem.ImageOptions.SvgImage = MidetorSVGImageGallery.C_ResIconsSVG.GetImageByName("namemanager")

                    AddHandler NewBarItem.ItemClick, AddressOf DruckTemplate_Changed
                    bsiRepTemplate.AddItem(NewBarItem)
                    GridSet = False
                End If
            Else
                Dim pCaption = Path.GetFileNameWithoutExtension(RepPath)
                pCaption = Replace(pCaption, "RECUST_", "")
                pCaption = Replace(pCaption, "RECH_", "")

                Dim NewBarItem = New BarButtonItem(rcRech.Manager, pCaption, 85)
                NewBarItem.Name = "bbiR_" & Path.GetFileNameWithoutExtension(RepPath)
                NewBarItem.Tag = RepPath
                NewBarItem.ImageOptions.SvgImage = MidetorSVGImageGallery.C_ResIconsSVG.GetImageByName("namemanager")
                AddHandler NewBarItem.ItemClick, AddressOf DruckTemplate_Changed
                bsiRepTemplate.AddItem(NewBarItem)
            End If

            For Each R In repCustome
                Dim pCaption = Path.GetFileNameWithoutExtension(R.FullName)
                pCaption = Replace(pCaption, "RECUST_", "")
                pCaption = Replace(pCaption, "RECH_", "")

                If RepPath <> R.FullName Then
                    Dim NewBarItem = New BarButtonItem(rcRech.Manager, pCaption, 85)
                    NewBarItem.Name = "bbiR_" & Path.GetFileNameWithoutExtension(R.FullName)
                    NewBarItem.Tag = R.FullName
                    NewBarItem.ImageOptions.SvgImage = MidetorSVGImageGallery.C_ResIconsSVG.GetImageByName("namemanager")
                    AddHandler NewBarItem.ItemClick, AddressOf DruckTemplate_Changed
                    bsiRepTemplate.AddItem(NewBarItem)
                End If
            Next

        End If

        ' Uses the same selection rule as the delivery-note list: the stored path if it is found,
        ' otherwise link 0.
        If RepPath <> "" Then
            For repIndex As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
                If bsiRepTemplate.ItemLinks(repIndex).Item.Tag = RepPath Then
                    DruckTemplate_Changed(bsiRepTemplate.ItemLinks(repIndex), Nothing)
                    setDefaultReport = True
                    Exit For
                End If
            Next
        End If

        If Not setDefaultReport And bsiRepTemplate.ItemLinks.Count > 0 Then
            DruckTemplate_Changed(bsiRepTemplate.ItemLinks(0), Nothing)
        End If

        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)

        CalneRio.C_Menu.DisposeItems(pmReportPreview.ItemLinks, AddressOf bbiRepPreview_ItemClick)

        pmReportPreview.ItemLinks.Clear()

        RemoveHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        bbiReportPreview.Tag = ""

        ' The preview entries copy the prefix-stripped captions and the full-path Tags from the
        ' submenu.
        For i As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
            Dim lBtnItem = New BarButtonItem(rcRech.Manager, bsiRepTemplate.ItemLinks(i).Caption, 85) With {.Tag = bsiRepTemplate.ItemLinks(i).Item.Tag}
            Dim lbartem As BarButtonItem = lBtnItem
            AddHandler lbartem.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReportPreview.ItemLinks.Add(lbartem)
        Next

        If GridSet Then
            Dim EmptyGrid = New BarButtonItem(rcRech.Manager, ColString("1419"), 85)
            EmptyGrid.Name = "bbiR_" & EmptyGrid.Caption
            EmptyGrid.Tag = ""
            AddHandler EmptyGrid.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReportPreview.ItemLinks.Add(EmptyGrid)
        End If

        If pmReportPreview.ItemLinks.Count > 1 Then
            bbiReportPreview.ButtonStyle = BarButtonStyle.DropDown
        Else
            bbiReportPreview.ButtonStyle = BarButtonStyle.Default
            If pmReportPreview.ItemLinks.Count = 1 Then
                bbiReportPreview.Tag = pmReportPreview.ItemLinks(0).Item.Tag
            End If
            AddHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        End If

    End Sub

    ''' <summary>
    ''' Adds report entries to pm. When any files are given, it first adds an item captioned "RECH-"
    ''' plus the preview button's caption. For print entries it uses the test-print caption when
    ''' pTyp is "PROBEDRUCK" and the normal print caption otherwise.
    ''' </summary>
    Private Sub AddReports(pIsPreview As Boolean, pTyp As String, pm As PopupMenu, pReports() As FileInfo)
        Dim NewBarItem As BarItem
        Dim pRep_No = "RECH-"
        If pReports.Length > 0 Then
            NewBarItem = New BarButtonItem(rcRech.Manager, pRep_No & If(pIsPreview, bbiReportPreview.Caption, If(pTyp = "PROBEDRUCK", bbiAusdruckProbe.Caption, bbiAusdruck.Caption)), 85)
            If pIsPreview Then
                AddHandler NewBarItem.ItemClick, AddressOf bbiRepPreview_ItemClick
                NewBarItem.Name = bbiReportPreview.Name
            End If
            pm.ItemLinks.Add(NewBarItem)
        End If

        For Each R In pReports
            ' The caption is cut from R.ToString by skipping 5 leading characters (the length of
            ' "RECH-") and dropping 5 trailing characters (".repx"). For example,
            ' "RECH-Muster.repx" has 16 characters, so Substring(5, 6) gives "Muster" and the
            ' caption "RECH-Muster". The string must be at least 10 characters long, or Substring
            ' rejects the length.
            NewBarItem = New BarButtonItem(rcRech.Manager, pRep_No & R.ToString.Substring(pRep_No.Length, R.ToString.Length - (5 + pRep_No.Length)), 85)
            NewBarItem.Name = "bbiR_" & NewBarItem.Caption
            ' Only preview entries get a click handler, and no entry gets a Tag.
            If pIsPreview Then
                AddHandler NewBarItem.ItemClick, AddressOf bbiRepPreview_ItemClick
            End If
            pm.ItemLinks.Add(NewBarItem)
        Next
    End Sub

    Private Sub bbiModelle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModelle.ItemClick

        ' Opening the model editor is refused with a message when the form is read-only or locked.
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If bciGesperrt.Checked Then
            C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' IIf evaluates both arms, and the Tag is used as the index only when it is numeric;
        ' otherwise the index is 0.
        Dim pIndex = CInt(IIf(IsNumeric(bbiModel_Spalten.Tag), bbiModel_Spalten.Tag, 0))
        Using model As New CalneRio.F_ModelsDX
            ' The view name is "VIEW_RECH_ARTIKEL" plus KatTyp, so models are kept apart per
            ' KatTyp. Using disposes the dialog once Run returns.
            model.Run("VIEW_RECH_ARTIKEL" & KatTyp, objArtikelEdit.ModelGet, pIndex, Nothing)

        End Using
        ' After the dialog closes, the model columns are set up again with the same pIndex.
        InitModelle_Spalten(pIndex)
    End Sub

#End Region

End Class
