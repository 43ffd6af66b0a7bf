Imports DevExpress.XtraBars

Imports LanviVo
Imports CalbeTra
Imports GalleZa
Imports LanreTo

Partial Public Class F_BRIRIVO_Anlieferbestatig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "REPORTS VORBEREITEN"
    ''' <summary>
    ''' Rebuilds bsiRepTemplate and pmReport from scratch. If the folder is missing, both stay
    ''' empty: nothing is selected, the preview button keeps Default style and an empty Tag.
    ''' </summary>
    Private Sub InitReportsList()
        Dim bLaoded As Boolean

        'MENÜLISTE LEEREN
        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf RepTemplate_Changed)

        ' Links are cleared after DisposeItems so the rebuild starts from an empty list.
        bsiRepTemplate.ItemLinks.Clear()

        'Prüfen, ob bereits zu dieser AnlieferBestaetigung eine Vorlage definiert ist (oder versuchen, eine zu greifen)
        Dim sReport As String = C_BririvoAnlieferbestatig.ReportTemplateAnlieferung(IdAnlieferBestaetig)

        ' Each menu entry keeps its full template path in Tag, which later lookups compare against
        ' sReport.
        If IO.Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim DirInfo As New IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            ' Only files named BRIRIVO_AN_*.repx count as delivery templates.
            Dim aInfoAnlieferbest As IO.FileInfo() = DirInfo.GetFiles("BRIRIVO_AN_*.repx")
            Dim bbi0 As BarItem

            'Prüfen ob vorlage aus BririvoVor übernommen werden kann
            If sReport = "" OrElse Not IO.File.Exists(sReport) Then
                sReport = ""
                If aInfoAnlieferbest.Length = 0 Then
                    '-- KEINE BERICHTSDEFINITION VORHANDEN
                    bbi0 = New BarButtonItem(rcTA.Manager, ColString.Item("1419"), 85)
                    bbi0.Name = "bbiR_" & bbi0.Caption
                    bbi0.Tag = ""
                    AddHandler bbi0.ItemClick, AddressOf RepTemplate_Changed
                    bsiRepTemplate.AddItem(bbi0)
                End If
            Else
                '-- Report zu Beginn als Standard 
                bbi0 = New BarButtonItem(rcTA.Manager, IO.Path.GetFileNameWithoutExtension(sReport), 85)
                bbi0.Name = "bbiR_" & bbi0.Caption
                bbi0.Tag = sReport
                AddHandler bbi0.ItemClick, AddressOf RepTemplate_Changed
                bsiRepTemplate.AddItem(bbi0)
            End If

            For Each fInfo As IO.FileInfo In aInfoAnlieferbest
                ' Skips the file equal to the stored path, so the default is not listed twice.
                If sReport <> fInfo.FullName Then
                    Dim bbi As BarItem = New BarButtonItem(rcTA.Manager, IO.Path.GetFileNameWithoutExtension(fInfo.FullName), 85)
                    bbi.Name = "bbiR_" & bbi.Caption
                    bbi.Tag = fInfo.FullName
                    AddHandler bbi.ItemClick, AddressOf RepTemplate_Changed
                    bsiRepTemplate.AddItem(bbi)
                End If
            Next
        End If

        'ANZHANDLUNG DES STANDARDS
        If sReport <> "" Then
            'DASS STANDARD IN DEN AUSDRUCKEN EINGEFÜLLEN UND DIESEN MARKIEREN
            For i As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
                If bsiRepTemplate.ItemLinks(i).Item.Tag = sReport Then
                    ' Calls the selection handler directly, with the link as sender and no event
                    ' args, to mark the default as chosen.
                    RepTemplate_Changed(bsiRepTemplate.ItemLinks(i), Nothing)
                    bLaoded = True
                    Exit For
                End If
            Next
        End If

        ' Falls der Standardreport nicht gefunden wurde, erste Vorlage auswählen
        If Not bLaoded And bsiRepTemplate.ItemLinks.Count > 0 Then
            ' Fallback when no default was found. With only the placeholder, the placeholder
            ' itself is selected.
            RepTemplate_Changed(bsiRepTemplate.ItemLinks(0), Nothing)
        End If

        'MEHRERE VORLAGEN = DROPDOWN-BTN
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)

        '-- REPORTSLISTE / POPUP-MENÜ LEEREN
        CalneRio.C_Menu.DisposeItems(pmReport.ItemLinks, AddressOf bbiRepPreview_ItemClick)

        pmReport.ItemLinks.Clear()
        ' Detached first, so repeated rebuilds never stack this handler. It is attached again only
        ' in the single-or-empty case below.
        RemoveHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        bbiReportPreview.Tag = ""

        '-- DIE LIST AUS DEM RIBBON-OBJ. KOPIEREN
        For i As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
            ' Each popup entry copies caption and Tag, so popup and ribbon menu point to the same
            ' paths.
            Dim b As New BarButtonItem(rcTA.Manager, bsiRepTemplate.ItemLinks(i).Caption, 85)
            b.Tag = bsiRepTemplate.ItemLinks(i).Item.Tag
            AddHandler b.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReport.ItemLinks.Add(b)
        Next

        'VORSCHAUBUTTON ANPASSEN
        If bsiRepTemplate.ItemLinks.Count > 1 Then
            ' With two or more templates, the button gets no click handler or Tag. Only the popup
            ' entries carry bbiRepPreview_ItemClick.
            bbiReportPreview.ButtonStyle = BarButtonStyle.DropDown
        Else
            bbiReportPreview.ButtonStyle = BarButtonStyle.Default
            ' Tag is set only for exactly one template. With zero, it stays the empty string set
            ' above.
            If bsiRepTemplate.ItemLinks.Count = 1 Then bbiReportPreview.Tag = bsiRepTemplate.ItemLinks(0).Item.Tag
            AddHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        End If
    End Sub
#End Region

    Private Sub bbiCreateVorlage_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCreateVorlage.ItemClick
        ' A result above zero is the only case that shows the information message.
        If C_BririvoAnlieferbestatig.CreateAnlieferungVorlage(IdAnlieferBestaetig) > 0 Then
            C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Information, "", "")
        End If
    End Sub

    Private Sub bbiEUDR_New_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_New.ItemClick
        ' An id of 0 means there is no delivery confirmation to attach a new EUDR relation to, so
        ' a critical message is shown instead.
        If IdAnlieferBestaetig = 0 Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        If IdAnlieferBestaetig <> 0 Then
            ucEudrData.RelationEUDR_CreateAdd()
        End If
    End Sub
    Private Sub bbiEUDR_Add_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_Add.ItemClick
        ' With id 0, this does nothing and gives no message.
        If IdAnlieferBestaetig <> 0 Then
            ucEudrData.RelationEUDR_Add()
        End If
    End Sub
    Private Sub bbiEUDR_Del_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_Del.ItemClick
        ' Runs without checking IdAnlieferBestaetig, unlike the create and add handlers.
        ucEudrData.RelationEUDR_Remove()
    End Sub


    Private Sub bbiDocNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        ' Document actions are carried out entirely by ucControlsALB.
        ucControlsALB.OnDocAdd()
    End Sub
    Private Sub bbiDocOpen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        ucControlsALB.OnDocOpen()
    End Sub

    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        ucControlsALB.OnDocDel()
    End Sub
End Class
