' Hosts two ucUnterschrift controls in a modal dialog, one on each tab page, and returns whether
' anything was changed. Run initialises both controls with the same Id and their slot numbers 1
' and 2, subscribes to their custom actions, opens the requested tab and blocks in ShowDialog
' until the form closes. The ribbon buttons always act on the control of the selected tab.
' EnableButtons switches between a view mode and an edit mode, and the form refuses to close while
' edit mode is active.
Imports DevExpress.XtraBars
Imports LanviVo
Imports MidetorLocCore

Public Class F_VertragUnterschrift
    Private Id As Integer
    Private colString As Collection
    ''' <summary>
    ''' Set by save, add, delete and the UNTERSCHRIFT_COPY action, and returned by Run once the
    ''' dialog closes.
    ''' </summary>
    Private bolChange As Boolean = False
    ''' <summary>
    ''' Gates the edit button, and through it the add and delete buttons, so a read-only dialog can
    ''' only be viewed.
    ''' </summary>
    Private bolReadOnly As Boolean = False

    ''' <summary>
    ''' pUnterschriftField values 1 and 2 pick the tab, and any other value keeps the tab that is
    ''' already selected. The handlers are attached before ShowDialog, which returns only when the
    ''' form closes.
    ''' </summary>
    Public Function Run(ByRef pId As Integer, pReadOnly As Boolean, pUnterschriftField As Integer) As Boolean
        bolReadOnly = pReadOnly
        Id = pId

        colString = C_Loc.LoadColString(1, "2169", "")
        C_Loc.LoadFormStrings(Me, True)

        ucUnterschrift1.Run(Id, 1)
        ucUnterschrift2.Run(Id, 2)
        AddHandler ucUnterschrift1.OnCustomAction, AddressOf DataActionExecute
        AddHandler ucUnterschrift2.OnCustomAction, AddressOf DataActionExecute

        If pUnterschriftField = 1 Then
            xtcMain.SelectedTabPage = xtpUnterschrift1
        ElseIf pUnterschriftField = 2 Then

            xtcMain.SelectedTabPage = xtpUnterschrift2
        End If

        EnableButtons(True)
        RefreshData()

        C_Position.LoadFormDX(Me)

        Me.ShowDialog()

        Return bolChange

    End Function

    ''' <summary>
    ''' Only UNTERSCHRIFT_COPY is handled, and other action names are ignored. Both controls are
    ''' reloaded because the action may affect either slot.
    ''' </summary>
    Private Sub DataActionExecute(pFieldId As Integer, pActionName As String)
        Select Case pActionName
            Case "UNTERSCHRIFT_COPY"
                bolChange = True
                RefreshData()
                EnableButtons(True)

        End Select
    End Sub

    ''' <summary>
    ''' True means view mode and False means edit mode. For example, in read-only view mode edit,
    ''' add and delete are disabled, Close is enabled, and Save and Cancel are disabled. In edit
    ''' mode every tab except the selected one is disabled, so the user cannot switch controls in
    ''' the middle of an edit.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiClose.Enabled = pValue

        bbiUnterschriftAuswahl.Enabled = bbiBearbeiten.Enabled
        bbiUnterschriftDel.Enabled = bbiBearbeiten.Enabled

        ucUnterschrift1.EnableButtons(pValue)
        ucUnterschrift2.EnableButtons(pValue)

        Dim StrSelectetName = xtcMain.SelectedTabPage.Name
        For i = 0 To xtcMain.TabPages.Count - 1

            If xtcMain.SelectedTabPageIndex <> i Then
                xtcMain.TabPages(i).PageEnabled = pValue
            End If
        Next
        If pValue Then
            rc.Focus()
        End If

    End Sub

    Private Sub RefreshData()
        ucUnterschrift1.RefreshData()
        ucUnterschrift2.RefreshData()

    End Sub

    ''' <summary>
    ''' If validation fails the method returns early, so the form stays in edit mode and bolChange
    ''' is left unchanged.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Select Case xtcMain.SelectedTabPage.Name
            Case xtpUnterschrift1.Name
                If Not ucUnterschrift1.ValidData Then
                    Exit Sub
                End If
                ucUnterschrift1.SaveData()
            Case xtpUnterschrift2.Name
                If Not ucUnterschrift2.ValidData Then
                    Exit Sub
                End If
                ucUnterschrift2.SaveData()
        End Select

        bolChange = True
        RefreshData()
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Discards the edit by reloading both controls from their data, then returns to view mode.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        RefreshData()
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' An enabled Save button means edit mode is active, so the close is cancelled until the user
    ''' saves or cancels. The form position is stored only when the close goes ahead.
    ''' </summary>
    Private Sub F_Unterschrift_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If bbiSpeichern.Enabled Then
            e.Cancel = True
        Else
            C_Position.SaveFormDX(Me)
        End If


    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Select Case xtcMain.SelectedTabPage.Name
            Case xtpUnterschrift1.Name
                ucUnterschrift1.StartEdit()
            Case xtpUnterschrift2.Name
                ucUnterschrift2.StartEdit()
        End Select

        EnableButtons(False)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unlike delete, this handler leaves the button state as it is.
    ''' </summary>
    Private Sub bbiUnterschriftAuswahl_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiUnterschriftAuswahl.ItemClick
        Select Case xtcMain.SelectedTabPage.Name
            Case xtpUnterschrift1.Name
                ucUnterschrift1.UnterschriftAdd()
            Case xtpUnterschrift2.Name
                ucUnterschrift2.UnterschriftAdd()
        End Select
        bolChange = True
        RefreshData()
    End Sub

    Private Sub bbiUnterschriftDel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiUnterschriftDel.ItemClick
        Select Case xtcMain.SelectedTabPage.Name
            Case xtpUnterschrift1.Name
                ucUnterschrift1.UnterschriftDel()
            Case xtpUnterschrift2.Name
                ucUnterschrift2.UnterschriftDel()
        End Select
        bolChange = True
        RefreshData()
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' The button state is reapplied only in view mode, so an edit in progress keeps its locked
    ''' tabs.
    ''' </summary>
    Private Sub xtcMain_Click(sender As Object, e As EventArgs) Handles xtcMain.Click
        If bbiSpeichern.Enabled = False Then
            EnableButtons(True)
        End If
    End Sub

End Class
