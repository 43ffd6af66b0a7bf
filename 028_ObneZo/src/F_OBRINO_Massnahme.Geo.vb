' Routes ribbon clicks for area and geo-reference actions to whichever main tab is selected, and
' keeps the form's splitters proportioned on resize. Each geo button reads the selected tab's name
' through getMainSelectedPage. On the Massnahme tab it calls ucFlache directly. On the
' Arbeitsauftrag and Vollzug tabs it passes its own Name to that tab's action handler. The sum
' buttons choose a basis code from the tab, ask C_OBRINO for a total for IdOBRINO_Kopf, and either
' report a zero result or write a positive total through OBRINO_Plan_SetFlache.
Partial Public Class F_OBRINO_Massnahme
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Geo-Referenzierung Import
    ''' </summary>
    Private Sub bbiImportGeo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiImportGeo.ItemClick

        ' mPage holds the selected tab's Name, or "" when no tab is selected, so with no tab or
        ' any unlisted tab (such as Auftrag) no branch runs and the click does nothing.
        Dim mPage As String = getMainSelectedPage()

        If mPage = xtpMainMassnahme.Name Then

            ' On the Massnahme tab the area user control performs the import itself, without going
            ' through an action dispatcher.
            ucFlache.ImportGeoFile()
        ElseIf mPage = xtpMainArbeitsauftrag.Name Then
            ' The button's own Name is the action key, so the Arbeitsauftrag handler picks its
            ' work by which button was pressed; renaming the ribbon item changes that key.
            ArbeitsAuftrag_ActionFlache(bbiImportGeo.Name)
        ElseIf mPage = xtpMainVollzug.Name Then
            Vollzug_ActionFlache(bbiImportGeo.Name)
        End If

    End Sub

    ''' <summary>
    ''' Uses the same tab dispatch as the import button, with this button's Name as the key for the
    ''' Arbeitsauftrag and Vollzug handlers.
    ''' </summary>
    Private Sub bbiSucheWOGemarkung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSucheWOGemarkung.ItemClick

        Dim mPage As String = getMainSelectedPage()

        If mPage = xtpMainMassnahme.Name Then


        ucFlache.WOGem_Search()
        ElseIf mPage = xtpMainArbeitsauftrag.Name Then
        ArbeitsAuftrag_ActionFlache(bbiSucheWOGemarkung.Name)
        ElseIf mPage = xtpMainVollzug.Name Then
            Vollzug_ActionFlache(bbiSucheWOGemarkung.Name)
        End If

    End Sub


    ''' <summary>
    ''' Same dispatch again; on Massnahme the copy is done by ucFlache.CopyWOtoFlache.
    ''' </summary>
    Private Sub bbiGeoFromQuasator_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGeoFromQuasator.ItemClick
        Dim mPage As String = getMainSelectedPage()

        If mPage = xtpMainMassnahme.Name Then


        ucFlache.CopyWOtoFlache()
        ElseIf mPage = xtpMainArbeitsauftrag.Name Then
        ArbeitsAuftrag_ActionFlache(bbiGeoFromQuasator.Name)
        ElseIf mPage = xtpMainVollzug.Name Then
            Vollzug_ActionFlache(bbiGeoFromQuasator.Name)
        End If

    End Sub

    Private Sub bbiGeoBeschreibung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGeoBeschreibung.ItemClick
        Dim mPage As String = getMainSelectedPage()

        If mPage = xtpMainMassnahme.Name Then

            ucFlache.Geo_SetBeschreibungText()
        ElseIf mPage = xtpMainArbeitsauftrag.Name Then
            ArbeitsAuftrag_ActionFlache(bbiGeoBeschreibung.Name)
        ElseIf mPage = xtpMainVollzug.Name Then
            Vollzug_ActionFlache(bbiGeoBeschreibung.Name)
        End If

    End Sub

    ''' <summary>
    ''' The five sum buttons share one shape: pick the basis code from the tab, get a Decimal total
    ''' from C_OBRINO, then act on its sign.
    ''' </summary>
    Private Sub bbiSumEinsatzflache_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSumEinsatzflache.ItemClick

        Dim BB As String

        ' The Vollzug tab sums with "VV"; every other tab, including Massnahme, Arbeitsauftrag and
        ' Auftrag, sums with "OBRINO".
        If getMainSelectedPage() = xtpMainVollzug.Name Then
            BB = "VV"
        Else
            BB = "OBRINO"
        End If

        ' The total is taken for the header held in IdOBRINO_Kopf, so that field must be set before
        ' any sum button is used.
        Dim mFlacheSum As Decimal = C_OBRINO.FlacheSumTotal(Me, BB, IdOBRINO_Kopf)

        ' Example: a total of 0 shows information message FE-MP-03 and leaves the plan area as it
        ' was; a total of 12.5 is written through OBRINO_Plan_SetFlache; a negative total lands in
        ' the empty branch, so neither happens.
        If mFlacheSum = 0 Then
            LanviVo.C_MssgBox.Meldung("FE-MP-03", LanviVo.ucMssgBoxTyp.Informations, "", "")
        ElseIf mFlacheSum < 0 Then

        Else
            OBRINO_Plan_SetFlache(mFlacheSum)
        End If

    End Sub
    ''' <summary>
    ''' Differs from the plain total only in calling FlacheSumQuasatorOverlap; the tab rule, header
    ''' id and result handling are the same.
    ''' </summary>
    Private Sub bbiSchnittsumWO_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSchnittsumWO.ItemClick

        Dim BB As String

        If getMainSelectedPage() = xtpMainVollzug.Name Then
            BB = "VV"
        Else
            BB = "OBRINO"
        End If

        Dim mFlacheSum As Decimal = C_OBRINO.FlacheSumQuasatorOverlap(Me, BB, IdOBRINO_Kopf)

        If mFlacheSum = 0 Then
            LanviVo.C_MssgBox.Meldung("FE-MP-03", LanviVo.ucMssgBoxTyp.Informations, "", "")
        ElseIf mFlacheSum < 0 Then

        Else
            OBRINO_Plan_SetFlache(mFlacheSum)
        End If

    End Sub
    ''' <summary>
    ''' Same as the other sum buttons, using FlacheSumGemarkungOverlap.
    ''' </summary>
    Private Sub bbiSchnittsumGem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSchnittsumGem.ItemClick

        Dim BB As String

        If getMainSelectedPage() = xtpMainVollzug.Name Then
            BB = "VV"
        Else
            BB = "OBRINO"
        End If

        Dim mFlacheSum As Decimal = C_OBRINO.FlacheSumGemarkungOverlap(Me, BB, IdOBRINO_Kopf)

        If mFlacheSum = 0 Then
            LanviVo.C_MssgBox.Meldung("FE-MP-03", LanviVo.ucMssgBoxTyp.Informations, "", "")
        ElseIf mFlacheSum < 0 Then

        Else
            OBRINO_Plan_SetFlache(mFlacheSum)
        End If

    End Sub
    ''' <summary>
    ''' Same as the other sum buttons, using FlacheSumQuasator.
    ''' </summary>
    Private Sub bbiSumWO_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSumWO.ItemClick

        Dim BB As String

        If getMainSelectedPage() = xtpMainVollzug.Name Then
            BB = "VV"
        Else
            BB = "OBRINO"
        End If

        Dim mFlacheSum As Decimal = C_OBRINO.FlacheSumQuasator(Me, BB, IdOBRINO_Kopf)

        If mFlacheSum = 0 Then
            LanviVo.C_MssgBox.Meldung("FE-MP-03", LanviVo.ucMssgBoxTyp.Informations, "", "")
        ElseIf mFlacheSum < 0 Then

        Else
            OBRINO_Plan_SetFlache(mFlacheSum)
        End If

    End Sub
    ''' <summary>
    ''' Same as the other sum buttons, using FlacheSumGemarkung.
    ''' </summary>
    Private Sub bbiSumGem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSumGem.ItemClick

        Dim BB As String

        If getMainSelectedPage() = xtpMainVollzug.Name Then
            BB = "VV"
        Else
            BB = "OBRINO"
        End If

        Dim mFlacheSum As Decimal = C_OBRINO.FlacheSumGemarkung(Me, BB, IdOBRINO_Kopf)

        If mFlacheSum = 0 Then
            LanviVo.C_MssgBox.Meldung("FE-MP-03", LanviVo.ucMssgBoxTyp.Informations, "", "")
        ElseIf mFlacheSum < 0 Then

        Else
            OBRINO_Plan_SetFlache(mFlacheSum)
        End If

    End Sub

    ''' <summary>
    ''' Recomputed on every resize so the splitters keep proportions rather than fixed pixel
    ''' offsets. Example: a 900-pixel-wide SplitContainerControl2 gets its splitter at 300, and CInt
    ''' rounds half values to even, so a height of 601 puts the first splitter at 300.
    ''' </summary>
    Private Sub F_OBRINO_Massnahme_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        SplitContainerControl1.SplitterPosition = CInt(SplitContainerControl1.Height / 2)
        SplitContainerControl2.SplitterPosition = CInt(SplitContainerControl2.Width / 3)
        SplitContainerControl3.SplitterPosition = CInt(SplitContainerControl3.Width / 3)
        SplitContainerControl4.SplitterPosition = CInt(SplitContainerControl4.Width / 2)
        SplitContainerControl5.SplitterPosition = CInt(SplitContainerControl5.Width / 2)
    End Sub

    Private Sub bbiNeuVollzug_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeuVollzug.ItemClick
        If getMainSelectedPage() = xtpMainVollzug.Name Then

            ' Buttons are disabled only when Vollzug_StartEdit returns True, so a refused start
            ' leaves them usable.
            If Vollzug_StartEdit(True) = True Then EnableButtons(False)

        End If
    End Sub
    Private Sub bbiAddAuftrag_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddAuftrag.ItemClick
        ' Acts only while the Auftrag tab is selected; on any other tab the click is ignored.
        If getMainSelectedPage() = xtpMainAuftrag.Name Then
            Auftrag_Action(bbiAddAuftrag.Name)
        End If

    End Sub


    ''' <summary>
    ''' Returns "" instead of Nothing when no tab page is selected, so callers can compare the
    ''' result with tab names directly.
    ''' </summary>
    Private Function getMainSelectedPage() As String
        getMainSelectedPage = ""

        If xtcMain.SelectedTabPage Is Nothing Then
            getMainSelectedPage = ""
        Else
            getMainSelectedPage = xtcMain.SelectedTabPage?.Name
        End If

    End Function

End Class
