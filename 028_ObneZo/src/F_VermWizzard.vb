' Runs a modal multi-step wizard whose model and first page are chosen from the node string given
' to Run. After the dialog closes, it hands back a header id and whether the wizard finished.
' AddPageToWizard wraps each page control in a layout control on a new navigation page, records it
' in arrPages and selects it. Each change of selected page rebuilds the header buttons and the
' step list, and page completion events feed chosen values back to the model. Next either moves to
' an existing later page or makes the model produce further steps. Closing an unfinished wizard
' that already has a header id asks whether to delete it, or keeps the form open.
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraLayout
Imports LanviVo
Imports WfpLocCore

Public Class F_VermWizzard
    Private SelectedNode As String
    ''' <summary>
    ''' Picks the delete routine in the closing handler; it stays empty for LOSVORGABE, so no case
    ''' there matches.
    ''' </summary>
    Private strTable As String
    Private selectedControl As BaseWizzardPage = Nothing
    ''' <summary>
    ''' Set only by Copy before Run; zero starts the quote and invoice branches with their normal
    ''' selection page, nonzero with the COPY_ variant.
    ''' </summary>
    Private IdKopfCopySource As Integer

    Private wizardModel As C_WizardBase

    ''' <summary>
    ''' Localized texts are loaded once by numeric key and later read with the same keys as strings.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(1, "7,728,753,754,2473,2628,2629,1926,1241,1842,2647", "")

    ''' <summary>
    ''' Each entry is an Object array of page, page control and UcName; GetControlByPage matches
    ''' entries by page Name.
    ''' </summary>
    Private ReadOnly arrPages As New ArrayList

    Public ReadOnly Property CurrentControl As BaseWizzardPage
        Get
            Return selectedControl
        End Get
    End Property

    ''' <summary>
    ''' Stores the source id first because Run passes it into the quote and invoice model
    ''' constructors.
    ''' </summary>
    Public Function Copy(ByRef pIdKopfByRef As Integer, ByVal pIdKopf_Source As Integer, ByVal pSelNode As String) As Boolean
        IdKopfCopySource = pIdKopf_Source
        Copy = Run(pIdKopfByRef, pSelNode)
    End Function

    ''' <summary>
    ''' Returns False without showing the form if the model is already finished after setup;
    ''' otherwise shows it modally and returns Finished once it closes.
    ''' </summary>
    Public Function Run(ByRef pIdKopfByRef As Integer, ByVal pSelNode As String) As Boolean

        labelInfo.BackColor = JalviVia.C_GridDX.ReadOnlyColor()

        nbBack.Caption = ColString.Item("753")
        nbNext.Caption = ColString.Item("754")

        SelectedNode = pSelNode

        If SelectedNode = "LOSVORGABE" Then
            Me.Text = ColString.Item("2647").ToString.Replace(vbCrLf, " ")
            strTable = ""
            wizardModel = New C_WizardLosVorgabe(Me)
            AddPageToWizard(New ucVermAuswahl(SelectedNode, "", 1), C_Loc.MeldungText("IN-G1-08{}"))
        ElseIf Strings.Left(SelectedNode, 9) = "ANGEBOTFA" Then
            Me.Text = ColString.Item("7") & " " & ColString.Item("1926")
            strTable = "ANGEBOT_KOPF"
            wizardModel = New C_WizardAngebot(Me, Mid(SelectedNode, 11), IdKopfCopySource)
            If IdKopfCopySource = 0 Then
                AddPageToWizard(New ucVermAuswahl("ANGEBOT_KOPF", Mid(SelectedNode, 11), 1), C_Loc.MeldungText("IN-G1-08{" & ColString.Item("2628") & "}"))
            Else
                AddPageToWizard(New ucVermAuswahl("COPY_ANGEBOT_KOPF", Mid(SelectedNode, 11), 1), C_Loc.MeldungText("IN-G1-08{" & ColString.Item("2628") & "}"))
            End If

        ElseIf Strings.Left(SelectedNode, 6) = "RECHFA" Then
            Me.Text = ColString.Item("7") & " " & ColString.Item("1241")
            strTable = "RECH_KOPF"
            wizardModel = New C_WizardRechnung(Me, Mid(SelectedNode, 8), IdKopfCopySource)
            If IdKopfCopySource = 0 Then
                AddPageToWizard(New ucVermAuswahl("RECH_KOPF", Mid(SelectedNode, 8), 1), C_Loc.MeldungText("IN-G1-08{" & ColString.Item("2473") & "}"))
            Else
                AddPageToWizard(New ucVermAuswahl("COPY_RECH_KOPF", Mid(SelectedNode, 8), 1), C_Loc.MeldungText("IN-G1-08{" & ColString.Item("2473") & "}"))
            End If

        ElseIf SelectedNode = "BM" Then
            Me.Text = ColString.Item("7") & " " & ColString.Item("1842")
            strTable = "BM_KOPF"
            wizardModel = New C_WizardBM(Me)
            wizardModel.StartWizard()

        ElseIf SelectedNode.StartsWith("CHANGE_KUNDE") Then
            ' Node suffix maps to 1 for RECH, 2 for ANGEBOT and 0 for any other CHANGE_KUNDE
            ' variant; the caller's IdKopf goes into the model.
            Dim retAction1 As Integer = 0
            If SelectedNode = "CHANGE_KUNDE_RECH" Then retAction1 = 1
            If SelectedNode = "CHANGE_KUNDE_ANGEBOT" Then retAction1 = 2
            Me.Text = ColString.Item("7") & " " & ColString.Item("728")
            strTable = "CHANGE_KUNDE"
            wizardModel = New C_WizardChangeKunde(Me) With {.IdKopf = pIdKopfByRef, .retAction1 = retAction1}
            wizardModel.StartWizard()
        End If

        If wizardModel.Finished Then
            Return False
        End If


        ' Restores the stored window position; the closing handler saves it again.
        C_Position.LoadFormDX(Me)
        Me.ShowDialog()

        ' Read after the dialog closes, so it reflects any clearing the closing handler did after
        ' a delete.
        pIdKopfByRef = wizardModel.IdKopf

        Return wizardModel.Finished
    End Function

    ''' <summary>
    ''' Only pages holding exactly one child, the layout control made by AddPageToWizard, replace
    ''' selectedControl; otherwise the previous control stays selected.
    ''' </summary>
    Private Sub nfWizzard_SelectedPageChanged(ByVal sender As Object, ByVal e As SelectedPageChangedEventArgs) Handles nfWizzard.SelectedPageChanged
        If e.Page IsNot Nothing Then
            If CType(e.Page, NavigationPage).Controls.Count = 1 Then
                selectedControl = GetControlByPage(CType(e.Page, NavigationPage))
            End If

            If SelectedNode <> "LOSVORGABE" Then gcMain.Text = e.Page.Caption
        End If
        ' While a selection control is shown, earlier pages are locked; e.g. with three pages,
        ' pages 0 and 1 are both disabled.
        If SelectedNode <> "LOSVORGABE" Then
            If nfWizzard.Pages.Count > 1 Then
                If TypeOf selectedControl Is ucVermAuswahl Then
                    nfWizzard.Pages(0).Enabled = False
                End If
            End If

            If nfWizzard.Pages.Count > 2 Then
                If TypeOf selectedControl Is ucVermAuswahl Then
                    nfWizzard.Pages(1).Enabled = False
                End If
            End If
        End If


        ' Header buttons are rebuilt for the current page, so after Back or Next between
        ' existing pages they match that page.
        If selectedControl IsNot Nothing Then
            AddButons(selectedControl)
        Else
            gcMain.CustomHeaderButtons.Clear()
        End If

        ' Back is hidden on the first page only.
        nbBack.Visible = (nfWizzard.SelectedPageIndex > 0)

        SetInfo()
    End Sub

    Public Sub AddPageToWizard(ByVal pUcCntrl As BaseWizzardPage, ByVal pCaption As String)
        AddPageToWizard(pUcCntrl, pCaption, False)
    End Sub

    ''' <summary>
    ''' The page starts with Next allowed only when it is view-only; otherwise the page itself must
    ''' set CanNext.
    ''' </summary>
    Public Sub AddPageToWizard(ByVal pUcCntrl As BaseWizzardPage, ByVal pCaption As String, ByVal pViewOnly As Boolean)
        pUcCntrl.CanNext = pViewOnly

        AddHandler pUcCntrl.WizzardStepCompleted, AddressOf StepCompleted

        ' The page count at insert time becomes the name, e.g. the third page gets "2", which
        ' GetControlByPage compares against.
        Dim np As New NavigationPage() With {.Name = CStr(nfWizzard.Pages.Count)}
        pUcCntrl.Dock = DockStyle.Fill

        pUcCntrl.Page = np
        arrPages.Add(New Object() {np, pUcCntrl, pUcCntrl.UcName})
        Dim lc As New LayoutControl() With {.Dock = DockStyle.Fill}
        Dim lci = lc.AddItem(pCaption, pUcCntrl)
        lci.TextVisible = False
        np.Controls.Add(lc)

        ' LOSVORGABE takes the caption from the control; other nodes use pCaption until
        ' StepCompleted replaces it with the control caption.
        If SelectedNode = "LOSVORGABE" Then
            np.Caption = pUcCntrl.Caption
        Else
            np.Caption = pCaption
        End If
        nfWizzard.Pages.Add(np)
        ' The newly added page always becomes the selected one.
        nfWizzard.SelectedPageIndex = nfWizzard.Pages.Count - 1

        gcMain.Text = pCaption
        Call AddButons(pUcCntrl)

        pUcCntrl.OnAddCotrolToWizard()
    End Sub

    ''' <summary>
    ''' Clears existing buttons, then lets the model add the buttons it wants for this control.
    ''' </summary>
    Private Sub AddButons(ByVal ucCntrl As BaseWizzardPage)
        gcMain.CustomHeaderButtons.Clear()
        wizardModel.AddButons(gcMain, ucCntrl)
    End Sub

    ''' <summary>
    ''' Linear search over arrPages; returns Nothing when no entry has the page's name.
    ''' </summary>
    Private Function GetControlByPage(ByVal p As NavigationPage) As BaseWizzardPage
        Dim c As BaseWizzardPage = Nothing
        For i = 0 To arrPages.Count - 1
            If p.Name = CType(CType(arrPages(i), Object)(0), NavigationPage).Name Then
                c = CType(CType(arrPages(i), Object)(1), BaseWizzardPage)
                Exit For
            End If

        Next
        Return c
    End Function

    ''' <summary>
    ''' Does nothing when isComplete is False. ReturnValue goes through CInt or CDbl, so a
    ''' non-numeric value throws for the AUSWAHL pages.
    ''' </summary>
    Private Sub StepCompleted(ByVal uc As BaseWizzardPage, ByVal isComplete As Boolean)
        Dim retVal As String = uc.ReturnValue
        If isComplete Then
            If uc.UcName = "AUSWAHL_TYP" Then
                wizardModel.retAction1 = CInt(retVal)
            ElseIf uc.UcName = "AUSWAHL_START" Then
                ' True only when the value equals 1, e.g. "1" gives True and "2" gives False.
                wizardModel.StartOverAddress = (CDbl(retVal) = 1)
            End If

            If SelectedNode <> "LOSVORGABE" Then uc.Page.Caption = uc.Caption
            SetInfo()

            ' Matches on the control's Name, not UcName; these edit pages advance by simulating a
            ' Next click unless IsGoNextStepWizard is set.
            Select Case uc.Name
                Case "ucKopf_edit"
                    If DirectCast(uc, ucKopf_edit).IsGoNextStepWizard = False Then
                        nbNext_ElementClick(Nothing, Nothing)
                    End If
                Case "ucAngebotKopf_edit"
                    If DirectCast(uc, ucAngebotKopf_edit).IsGoNextStepWizard = False Then
                        nbNext_ElementClick(Nothing, Nothing)
                    End If
                Case "ucKopfBM_edit"
                    If DirectCast(uc, ucKopfBM_edit).IsGoNextStepWizard = False Then
                        nbNext_ElementClick(Nothing, Nothing)
                    End If
            End Select
        End If
    End Sub

    Private Sub GoBack()
        If nfWizzard.SelectedPageIndex > 0 Then
            nfWizzard.SelectedPageIndex = nfWizzard.SelectedPageIndex - 1
        End If
    End Sub

    ''' <summary>
    ''' Moves to an existing later page if there is one. On the last page it makes the model build
    ''' further steps.
    ''' </summary>
    Private Sub GoNext()
        If nfWizzard.Pages.Count > nfWizzard.SelectedPageIndex + 1 Then
            nfWizzard.SelectedPageIndex = nfWizzard.SelectedPageIndex + 1
        Else
            ' A blocked page gets one chance through OnButtonNextClick to allow Next; if it still
            ' refuses, or no control is selected, nothing advances.
            If CanNext() = False Then
                If selectedControl IsNot Nothing Then
                    selectedControl.OnButtonNextClick()
                    If CanNext() = False Then Exit Sub
                Else
                    Exit Sub
                End If
            End If
            ' NextStep is repeated until it reports True, so one Next click can run several model
            ' steps.
            Dim finished As Boolean = wizardModel.NextStep()
            While finished = False
                finished = wizardModel.NextStep()
            End While
        End If
    End Sub

    ''' <summary>
    ''' With no selected control, Next is allowed.
    ''' </summary>
    Private Function CanNext() As Boolean
        Dim res As Boolean = True
        If selectedControl IsNot Nothing Then
            res = selectedControl.CanNext
        End If
        Return res
    End Function

    Private Sub nbNext_ElementClick(sender As Object, e As NavElementEventArgs) Handles nbNext.ElementClick
        ' Next stays disabled while GoNext builds pages, so repeated clicks cannot start
        ' overlapping steps.
        nbNext.Enabled = False
        GoNext()
        nbNext.Enabled = True
    End Sub

    Private Sub nbBack_ElementClick(sender As Object, e As NavElementEventArgs) Handles nbBack.ElementClick
        GoBack()
    End Sub

    ''' <summary>
    ''' Builds DevExpress label markup listing the steps. LOSVORGABE lists pages up to the current
    ''' one; other nodes list all pages and highlight the current one.
    ''' </summary>
    Private Sub SetInfo()
        labelInfo.Text = ""
        Dim s As String = ""
        If SelectedNode = "LOSVORGABE" Then
            For i = 0 To nfWizzard.SelectedPageIndex
                If i = nfWizzard.SelectedPageIndex Then
                    s &= "<size=11>" & ColString.Item("2629") & " " & (i + 1) & "</size> " & "<br>" & "<b>" & nfWizzard.Pages(i).Caption & "</b>" & "<br>" & "<br>"
                Else
                    s &= "<size=11>" & ColString.Item("2629") & " " & (i + 1) & "</size> " & "<br>" & "<b>" & nfWizzard.Pages(i).Caption & "</b>" & "<br>" & "<br>"
                End If
            Next
        Else
            Dim markColor As Color = DevExpress.Skins.CommonColors.GetWarningColor(DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveLookAndFeel)

            For i = 0 To nfWizzard.Pages.Count - 1
                Dim h As String = nfWizzard.Pages(i).Caption
                ' An empty page caption falls back to the caption of the page's control.
                If h = "" Then
                    h = GetControlByPage(CType(nfWizzard.Pages.Item(i), NavigationPage)).Caption
                End If

                If i = nfWizzard.SelectedPageIndex Then
                    ' The skin warning color is written as "R, G, B" inside the color tag.
                    s &= "<size=11>" & "<color=" & markColor.R & ", " & markColor.G & ", " & markColor.B & ">" & ColString.Item("2629") & " " & (i + 1) & "</size> " & "<br>" & "<b>" & h & "</b>" & "</color>" & "<br>" & "<br>"
                Else
                    s &= "<size=11>" & ColString.Item("2629") & " " & (i + 1) & "</size> " & "<br>" & "<b>" & h & "</b>" & "<br>" & "<br>"
                End If
            Next
        End If

        labelInfo.Text = s
    End Sub

    Private Sub nfWizzard_PageAdded(sender As Object, e As NavigationPageEventArgs) Handles nfWizzard.PageAdded
        SetInfo()
    End Sub

    Private Sub nfWizzard_PageRemoved(sender As Object, e As NavigationPageEventArgs) Handles nfWizzard.PageRemoved
    End Sub

    ''' <summary>
    ''' With an unfinished wizard and a nonzero IdKopf, Yes deletes the header through the matching
    ''' routine and clears the id on success, while No cancels the close.
    ''' </summary>
    Private Sub F_VermWizzard_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If wizardModel.Finished = False Then
            If wizardModel.IdKopf <> 0 Then

                Select Case strTable
                    Case "ANGEBOT_KOPF"
                        If C_MssgBox.Meldung("SI-AN-02{}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                            If C_Angebot.delete(wizardModel.IdKopf, False) = True Then
                                wizardModel.IdKopf = Nothing
                            End If
                        Else
                            e.Cancel = True
                        End If
                    Case "RECH_KOPF"
                        If C_MssgBox.Meldung("SI-RE-02{}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                            If C_Rech.delete(Me, wizardModel.IdKopf, False) = True Then
                                wizardModel.IdKopf = Nothing
                            End If
                        Else
                            e.Cancel = True
                        End If
                    ' Changing the customer deletes nothing and never cancels closing.
                    Case "CHANGE_KUNDE"
                    Case "BM_KOPF"
                        If C_MssgBox.Meldung("SI-BM-01{}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                            If c_BM.delete(wizardModel.IdKopf, False) = True Then
                                wizardModel.IdKopf = Nothing
                            End If
                        Else
                            e.Cancel = True
                        End If
                End Select
            End If
        End If

        ' Position is saved on every close attempt, including a cancelled one.
        C_Position.SaveFormDX(Me)
    End Sub

    ''' <summary>
    ''' Forwards the button's Tag to the model only when the current page is not in edit mode;
    ''' otherwise a stop message is shown.
    ''' </summary>
    Private Sub gcMain_CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles gcMain.CustomButtonClick
        If TypeOf e.Button Is DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton Then
            Dim b As DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton = CType(e.Button, DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton)

            Dim state As Boolean = True
            If ((CurrentControl) IsNot Nothing) Then
                state = CurrentControl.InEditMode = False
            End If

            If state = True Then
                wizardModel.OnCustomButtonClick(CStr(b.Tag))
            Else
                C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Stop, "", "")
            End If
        End If
    End Sub
End Class
