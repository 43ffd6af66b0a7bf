' Shows a modal dialog for creating a chat group or editing an existing one. The shared RunNew and
' RunEdit entry points build the form, call Run to fill it and show it, then return the new chat
' id or the outcome of the edit. Edits to the name field and to the member selection both go
' through UpdateState, which enables Save and refreshes the member count. Save, Leave and Delete
' each call C_MessageNG, record a result and close through CloseByAction. That path skips the
' discard-changes prompt that FormClosing shows for any other way of closing.
Option Explicit On
Option Strict On

Imports LanviVo
Imports MidetorLocCore
Imports MidetorSVGImageGallery
Imports DevExpress.Utils.Svg

Public Class F_MessageNGGruppe

    ''' <summary>
    ''' Format string for the member label; the {0} placeholder receives the selected member count.
    ''' </summary>
    Private _txtMembers As String = "Mitglieder: Sie + {0}$"
    Private _txtTitleEdit As String = "Mitglieder$"
    Private _txtLeaveConfirm As String = "Gruppe ""{0}"" verlassen?$"
    Private _txtDeleteConfirm As String = "Gruppe ""{0}"" mit allen Nachrichten für alle Mitglieder löschen?$"
    Private _txtChanged As String = "Änderungen verwerfen?$"

    Private _group As MessageNGGroupItem
    Private _idChat As Integer
    Private _result As MessageNGGroupResult = MessageNGGroupResult.None
    ''' <summary>
    ''' Member ids selected when the dialog opened; IsChanged compares the current selection against
    ''' this set.
    ''' </summary>
    Private _initialIds As New HashSet(Of Integer)
    Private _isClosingByAction As Boolean
    ''' <summary>
    ''' Starts True so UpdateState does nothing while Run is still filling the controls.
    ''' </summary>
    Private _isLoading As Boolean = True

    ' ==== Factory ====
    Public Shared Function RunNew(pOwner As IWin32Window) As Integer
        Using f As New F_MessageNGGruppe()
            f.Run(pOwner, Nothing)
            ' _idChat stays 0 unless Save created a group, so 0 means the dialog closed without
            ' creating anything.
            Return f._idChat
        End Using
    End Function

    Public Shared Function RunEdit(pOwner As IWin32Window, pIdChat As Integer) As MessageNGGroupResult
        ' A group that can no longer be loaded is reported as Deleted without showing the form.
        Dim group = C_MessageNG.LoadGroup(pIdChat)
        If group Is Nothing Then Return MessageNGGroupResult.Deleted
        Using f As New F_MessageNGGruppe()
            f.Run(pOwner, group)
            Return f._result
        End Using
    End Function

    Private Sub Run(pOwner As IWin32Window, pGroup As MessageNGGroupItem)
        Call C_Loc.LoadFormStrings(Me, False)
        Me.CancelButton = btnClose
        _group = pGroup

        If IsNew Then
            ucMembers.SetUsers(C_MessageNG.LoadUserItems())
        Else
            titleLabel.Text = _txtTitleEdit
            Me.Text = _txtTitleEdit
            teName.EditValue = _group.Name
            btnLeave.Visible = Not _group.IsCreator
            btnDelete.Visible = _group.IsCreator
            ucMembers.SetUsers(C_MessageNG.LoadGroupUserItems(_group))
        End If

        ' The snapshot is taken after SetUsers so members who are already selected form the
        ' baseline. Only after this is _isLoading cleared and the state computed.
        _initialIds = New HashSet(Of Integer)(ucMembers.SelectedUserIds)
        _isLoading = False
        UpdateState()
        C_Position.LoadFormDX(Me)
        Me.ShowDialog(pOwner)
    End Sub

    Private Shared Function GetImage(pName As String) As SvgImage
        Return C_ResIconsSVG.GetImageByName(pName)
    End Function

    ' ==== UI ====
    Private ReadOnly Property IsNew As Boolean
        Get
            Return _group Is Nothing
        End Get
    End Property

    Private Sub F_MessageNGGruppe_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If IsNew Then teName.Focus()
    End Sub

    Private ReadOnly Property GroupName As String
        Get
            Return If(teName.EditValue, "").ToString().Trim()
        End Get
    End Property

    Private ReadOnly Property IsChanged As Boolean
        Get
            If IsNew Then
                Return GroupName <> "" OrElse ucMembers.SelectedCount > 0
            End If
            ' SetEquals ignores order. For example, a baseline of {3,5} against a selection of
            ' {5,3} is unchanged, while a selection of {3} counts as changed.
            Return GroupName <> If(_group.Name, "") OrElse Not _initialIds.SetEquals(ucMembers.SelectedUserIds)
        End Get
    End Property

    Private Sub UpdateState()
        If _isLoading Then Return
        ' With two members selected, the label reads "Mitglieder: Sie + 2".
        lblMembers.Text = String.Format(_txtMembers, ucMembers.SelectedCount)
        If IsNew Then
            ' A new group needs a name and at least one member; an edit needs a name and some
            ' actual difference from the loaded state.
            btnSave.Enabled = (GroupName <> "" AndAlso ucMembers.SelectedCount > 0)
        Else
            btnSave.Enabled = (GroupName <> "" AndAlso IsChanged)
        End If
    End Sub

    Private Sub ucMembers_SelectionChanged(sender As Object) Handles ucMembers.SelectionChanged
        UpdateState()
    End Sub

    Private Sub teName_EditValueChanged(sender As Object, e As EventArgs) Handles teName.EditValueChanged
        UpdateState()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Save()
    End Sub

    Private Sub teName_KeyDown(sender As Object, e As KeyEventArgs) Handles teName.KeyDown
        ' Enter saves only when Save is enabled. Suppressing the key press keeps it from reaching
        ' the editor.
        If e.KeyCode = Keys.Enter AndAlso btnSave.Enabled Then
            e.SuppressKeyPress = True
            Save()
        End If
    End Sub

    Private Sub Save()
        ' Save checks its own conditions again instead of relying on the Save button's enabled
        ' state.
        If GroupName = "" Then
            C_MssgBox.Meldung("FE-GL-49{" + lblName.Text + "}", LanviVo.ucMssgBoxTyp.mCritical, "", "")
            teName.Focus()
            Return
        End If

        Dim errText As String = ""
        If IsNew Then
            If ucMembers.SelectedCount = 0 Then
                C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.mCritical, "", "")
                Return
            End If
            _idChat = C_MessageNG.CreateGroup(GroupName, ucMembers.SelectedUserIds, errText)
            ' CreateGroup returning 0 is treated as failure, and errText is shown in the error
            ' message.
            If _idChat = 0 Then
                ShowError(errText, "FE-G1-14")
                Return
            End If
        Else
            If Not C_MessageNG.UpdateGroup(_group, GroupName, ucMembers.SelectedUserIds, errText) Then
                ShowError(errText, "FE-G1-14")
                Return
            End If
            ' _result is set only after a successful update, so a failed save leaves it at None.
            _result = MessageNGGroupResult.Changed
        End If
        CloseByAction()
    End Sub

    Private Sub btnLeave_Click(sender As Object, e As EventArgs) Handles btnLeave.Click
        ' Only a Yes answer continues; any other answer returns without calling LeaveGroup.
        If C_MssgBox.ucMssgBox(String.Format(_txtLeaveConfirm, _group.Name),
                     LanviVo.ucMssgBoxTyp.mOkCancel, "", "") <> MsgBoxResult.Yes Then Return
        Dim errText As String = ""
        If Not C_MessageNG.LeaveGroup(_group, errText) Then
            ShowError(errText, "FE-G1-14")
            Return
        End If
        _result = MessageNGGroupResult.Left
        CloseByAction()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If C_MssgBox.ucMssgBox(String.Format(_txtDeleteConfirm, _group.Name),
                     LanviVo.ucMssgBoxTyp.mOkCancel, "", "") <> MsgBoxResult.Yes Then Return
        Dim errText As String = ""
        If Not C_MessageNG.DeleteGroup(_group, errText) Then
            ShowError(errText, "FE-GL-34")
            Return
        End If
        _result = MessageNGGroupResult.Deleted
        CloseByAction()
    End Sub

    ''' <summary>
    ''' The error text is placed on a new line inside the braces that follow the message code.
    ''' </summary>
    Private Sub ShowError(pErrText As String, Optional pMeldung As String = "FE-G1-14")
        C_MssgBox.Meldung(pMeldung + "{" + vbCrLf + pErrText + "}", LanviVo.ucMssgBoxTyp.mCritical, "", "")
    End Sub

    Private Sub CloseByAction()
        ' Set before Close so that FormClosing skips the discard-changes prompt after a completed
        ' action.
        _isClosingByAction = True
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub F_MessageNGGruppe_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing with Close, Escape or the window button asks for confirmation only when
        ' IsChanged reports changes. Any answer other than Yes cancels the close, and the position
        ' is then not saved.
        If Not _isClosingByAction AndAlso IsChanged AndAlso
           C_MssgBox.ucMssgBox(_txtChanged, LanviVo.ucMssgBoxTyp.mOkCancel, "", "") <> MsgBoxResult.Yes Then
            e.Cancel = True
            Return
        End If
        Call C_Position.SaveFormDX(Me)
    End Sub

End Class
