' Binds one task record to the edit form's editors, reads them back into a new item, and tracks
' unsaved edits. FillFields copies the record into the controls and ReadFields builds a candidate
' from them. Edit handlers call UpdateMode, which compares the two through HasChanges to set the
' title marker and enable buttons. While FillFields or ShowModuleCaption write to the controls,
' the shared _isLoading flag suppresses the handlers. SaveItem validates the candidate, stores it,
' and then reloads fields and tabs, while a timer polls a change stamp to refresh the message tab.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports LanviVo
Imports MidetorLocCore

Partial Public Class F_AufgabeNGEdit
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Sprache laden"

    Private Sub LoadStrings()
        ' Loads every needed localized text in one call as a collection keyed by text id; the
        ' assignments below look each one up by its id string.
        colString = C_Loc.LoadColString(0, "9,11,12,60,62,147,1294,1295,1111,187,4805,5432,5431,5428,5429,5433,4501,4658,4561,4560,5430,4661,4659,5434,5435,5436", "")
        titleLabel.Text = CStr(colString("4560"))
        btnSave.ToolTip = CStr(colString("9"))
        btnDelete.ToolTip = CStr(colString("11"))
        btnClose.ToolTip = CStr(colString("12"))
        teTitle.Properties.AdvancedModeOptions.Label = CStr(colString("4658"))
        icbStatus.Properties.AdvancedModeOptions.Label = CStr(colString("5428"))
        icbPriority.Properties.AdvancedModeOptions.Label = CStr(colString("5429"))
        tsPrivate.Properties.OffText = CStr(colString("1295"))
        tsPrivate.Properties.OnText = CStr(colString("1294"))
        lueUserAufgabe.Properties.AdvancedModeOptions.Label = CStr(colString("5430"))
        teUser.Properties.AdvancedModeOptions.Label = CStr(colString("60"))
        teDatum.Properties.AdvancedModeOptions.Label = CStr(colString("62"))
        deDatumVon.Properties.AdvancedModeOptions.Label = CStr(colString("5431"))
        deDatumBis.Properties.AdvancedModeOptions.Label = CStr(colString("5432"))
        teDatumFinish.Properties.AdvancedModeOptions.Label = CStr(colString("4661"))
        hleModule.Properties.AdvancedModeOptions.Label = CStr(colString("147"))
        meDescription.Properties.AdvancedModeOptions.Label = CStr(colString("4659"))
        tnpNotizen.Caption = CStr(colString("5436"))
        tnpDokumente.Caption = CStr(colString("1111"))
        tnpNachrichten.Caption = CStr(colString("4501"))
        tnpAktivitat.Caption = CStr(colString("5435"))
        lciPrivate.Text = CStr(colString("5434"))
    End Sub

    Private Sub FillLookups(pStatus As List(Of AufgabeNGLookupItem), pPriority As List(Of AufgabeNGLookupItem))
        ' Items flagged Unzulassig are left out of the status and priority choices.
        C_AufgabeNGImages.FillImageComboBox(icbStatus.Properties, svgStatus, pStatus.Where(Function(x) Not x.Unzulassig))
        C_AufgabeNGImages.FillImageComboBox(icbPriority.Properties, svgPriority, pPriority.Where(Function(x) Not x.Unzulassig))
        lueUserAufgabe.Properties.DataSource = C_AufgabeNG.LoadUsers
    End Sub

#End Region

#Region "Felder befüllen"

    Private Sub FillFields()
        ' Raising _isLoading keeps the EditValueChanged and Toggled handlers from reacting to
        ' these assignments, so loading neither marks the form dirty nor lets tsPrivate_Toggled
        ' overwrite the assigned user.
        _isLoading = True
        Try
            teTitle.EditValue = _item.Title
            icbStatus.EditValue = _item.StatusId
            icbPriority.EditValue = _item.PriorityId
            tsPrivate.IsOn = (_item.UserAufgabeId = C_SharedData.ID_User)
            lueUserAufgabe.EditValue = _item.UserAufgabeId
            UpdateUserAufgabeEnabled()
            teUser.EditValue = _item.UserKurz
            teDatum.EditValue = FormatDate(_item.Datum)
            deDatumVon.EditValue = _item.DatumVon
            deDatumBis.EditValue = _item.DatumBis
            teDatumFinish.EditValue = FormatDate(_item.DatumFinish)
            meDescription.EditValue = _item.Description
        Finally
            _isLoading = False
        End Try
        ' Called after the Try block because ShowModuleCaption manages _isLoading itself and would
        ' clear the flag early if nested inside it.
        ShowModuleCaption()
    End Sub

    Private Function ReadFields() As AufgabeNGItem
        ' Fields the form cannot edit are copied from _item, so the result is a full record that
        ' can be saved or compared. Text is trimmed with blanks turned into Nothing, and dates
        ' lose their time part. A missing user becomes 0 through GetValueOrDefault.
        Return New AufgabeNGItem() With {
            .Id = _item.Id,
            .Datum = _item.Datum,
            .DatumFinish = _item.DatumFinish,
            .UserId = _item.UserId,
            .UserKurz = _item.UserKurz,
            .ModuleName = _item.ModuleName,
            .ModuleId = _item.ModuleId,
            .ModuleCaption = _item.ModuleCaption,
            .MessageCount = _item.MessageCount,
            .MessageUnreadCount = _item.MessageUnreadCount,
            .SourceMessageId = _item.SourceMessageId,
            .Title = EmptyToNothing(teTitle.EditValue),
            .Description = EmptyToNothing(meDescription.EditValue),
            .StatusId = ToInt(icbStatus.EditValue),
            .PriorityId = ToInt(icbPriority.EditValue),
            .UserAufgabeId = ToInt(lueUserAufgabe.EditValue).GetValueOrDefault,
            .DatumVon = ToDate(deDatumVon.EditValue),
            .DatumBis = ToDate(deDatumBis.EditValue)
        }
    End Function

    Private Function HasChanges() As Boolean
        If _item Is Nothing OrElse _isDeleted Then Return False
        Dim neu = ReadFields()
        ' Both sides are normalized the way ReadFields normalizes them: text through
        ' EmptyToNothing and stored dates cut to .Date. Without this, a stored title with trailing
        ' spaces or a date with a time part would always count as changed. No item, or a deleted
        ' one, reports no changes, so closing after a delete asks nothing.
        Return neu.Title <> EmptyToNothing(_item.Title) OrElse
               neu.Description <> EmptyToNothing(_item.Description) OrElse
               Not Nullable.Equals(neu.StatusId, _item.StatusId) OrElse
               Not Nullable.Equals(neu.PriorityId, _item.PriorityId) OrElse
               neu.UserAufgabeId <> _item.UserAufgabeId OrElse
               Not Nullable.Equals(neu.DatumVon, _item.DatumVon?.Date) OrElse
               Not Nullable.Equals(neu.DatumBis, _item.DatumBis?.Date)
    End Function

    Private Shared Function FormatDate(pDate As DateTime?) As String
        ' Returns Nothing for a missing date so the read-only field shows empty. Otherwise the
        ' date is formatted as two-digit day and month plus four-digit year, separated by dots.
        If pDate Is Nothing Then Return Nothing
        Return pDate.Value.ToString("dd.MM.yyyy")
    End Function

    Private Shared Function EmptyToNothing(pValue As Object) As String
        ' Nothing, DBNull and whitespace-only input all end up as Nothing, so "  " and an empty
        ' editor compare equal.
        Dim pText As String = If(pValue Is Nothing OrElse IsDBNull(pValue), "", pValue.ToString.Trim)
        If pText = "" Then Return Nothing
        Return pText
    End Function

    Private Shared Function ToInt(pValue As Object) As Integer?
        ' Any value IsNumeric rejects, for example an empty string, becomes Nothing rather than
        ' throwing in CInt.
        If pValue Is Nothing OrElse IsDBNull(pValue) OrElse Not IsNumeric(pValue) Then Return Nothing
        Return CInt(pValue)
    End Function

    Private Shared Function ToDate(pValue As Object) As DateTime?
        ' Only real DateTime values are accepted, and the time of day is dropped, so a value at
        ' 10:30 and one at midnight on the same day are equal.
        If pValue Is Nothing OrElse IsDBNull(pValue) OrElse Not TypeOf pValue Is DateTime Then Return Nothing
        Return CType(pValue, DateTime).Date
    End Function

#End Region

#Region "Edit-Handler"

    Private Sub Field_EditValueChanged(sender As Object, e As EventArgs) Handles teTitle.EditValueChanged,
                                                                                 icbStatus.EditValueChanged,
                                                                                 icbPriority.EditValueChanged,
                                                                                 lueUserAufgabe.EditValueChanged,
                                                                                 deDatumVon.EditValueChanged,
                                                                                 deDatumBis.EditValueChanged,
                                                                                 meDescription.EditValueChanged
        ' Skips control writes made during loading, so only user edits clear errors and refresh
        ' the mode.
        If _isLoading Then Return
        Dim pControl = TryCast(sender, Control)
        If pControl IsNot Nothing Then _errorProvider.SetError(pControl, "")
        ' The error on the end date is about its order relative to the start date, so changing the
        ' start date also clears it.
        If sender Is deDatumVon Then _errorProvider.SetError(deDatumBis, "")
        UpdateMode()
    End Sub

    Private Sub tsPrivate_Toggled(sender As Object, e As EventArgs) Handles tsPrivate.Toggled
        If _isLoading Then Return
        ' Switching private on assigns the current user. Switching it off clears the lookup only
        ' if it still holds the current user, so a different user chosen earlier is kept.
        If tsPrivate.IsOn Then
            lueUserAufgabe.EditValue = C_SharedData.ID_User
        ElseIf Object.Equals(lueUserAufgabe.EditValue, C_SharedData.ID_User) Then
            lueUserAufgabe.EditValue = Nothing
        End If
        UpdateUserAufgabeEnabled()
    End Sub

    Private Sub UpdateUserAufgabeEnabled()
        ' While private is on, the user lookup is locked and any error shown on it is cleared,
        ' since its value is fixed.
        lueUserAufgabe.Enabled = Not tsPrivate.IsOn
        If tsPrivate.IsOn Then _errorProvider.SetError(lueUserAufgabe, "")
    End Sub

    Private Sub hleModule_OpenLink(sender As Object, e As OpenLinkEventArgs) Handles hleModule.OpenLink
        ' The default link handling is suppressed. The caption is refreshed only when OpenModule
        ' reports success.
        e.Handled = True
        If _item IsNot Nothing AndAlso _item.IsModule AndAlso C_AufgabeNG.OpenModule(_item) Then
            ShowModuleCaption()
        End If
    End Sub

    Private Sub ShowModuleCaption()
        _isLoading = True
        Try
            If _item.IsModule Then
                ' Falls back to the module name when no caption is stored. Items without a module
                ' get an empty, disabled link.
                hleModule.EditValue = If(String.IsNullOrEmpty(_item.ModuleCaption), _item.ModuleName, _item.ModuleCaption)
                hleModule.Enabled = True
            Else
                hleModule.EditValue = Nothing
                hleModule.Enabled = False
            End If
        Finally
            _isLoading = False
        End Try
    End Sub

#End Region

#Region "FormModus"

    Private Sub UpdateMode()
        Dim pIsChanged = HasChanges()
        ' Example: an existing item with Id 42 and unsaved edits gets the text for key 4560, then
        ' " #42 *". A new item uses the text for key 4561 instead.
        Dim pTitle As String = If(IsNew, CStr(colString("4561")), $"{colString("4560")} #{_item.Id}")
        If pIsChanged Then pTitle &= " *"
        titleLabel.Text = pTitle
        Text = pTitle
        ' A new item can always be saved. An existing one can be saved only when it differs from
        ' the stored record.
        btnSave.Enabled = If(IsNew, True, pIsChanged)
        btnDelete.Enabled = Not IsNew
        ' These tabs are keyed by the item Id, so they stay disabled until a new item has been
        ' saved once.
        tnpNotizen.PageEnabled = Not IsNew
        tnpDokumente.PageEnabled = Not IsNew
        tnpAktivitat.PageEnabled = Not IsNew
    End Sub

#End Region

#Region "Tabs"

    Private Sub LoadTabs()
        ucNotizen.LoadData(_item.Id, 0)
        ucDokumente.LoadData(_item.Id, 0)
        ucAktivitat.LoadData(_item.Id)
        LoadChat()
    End Sub

    Private Sub SubTab_Changed(sender As Object, e As EventArgs) Handles ucNotizen.NotizenChanged,
                                                                         ucDokumente.DokumenteChanged
        ' Notes and documents changes appear in the activity list, so it is reloaded after either
        ' one changes.
        ucAktivitat.LoadData(_item.Id)
    End Sub

#Region "Nachrichten Tab"

    Private Sub LoadChat()
        _chat = C_MessageNG.LoadAufgabeChat(_item.Id)
        ' A task without a chat gets a disabled message tab. If that tab is open, the view falls
        ' back to notes, because a disabled page cannot stay selected with nothing to show.
        tnpNachrichten.PageEnabled = (_chat IsNot Nothing)
        UpdateChatCaption()
        If tabPane.SelectedPage Is tnpNachrichten Then
            If _chat Is Nothing Then
                tabPane.SelectedPage = tnpNotizen
            Else
                ShowChat()
            End If
        End If
    End Sub

    Private Sub ShowChat()
        ucChat.ShowChat(_chat)
        ' Stores the change stamp that matches what is now shown. The timer reloads only when the
        ' server stamp differs from it.
        _chatStamp = C_MessageNG.GetAufgabeChangeStamp(_item.Id)
        UpdateChatCaption()
    End Sub

    Private Sub UpdateChatCaption()
        Dim pUnread = If(_chat Is Nothing, 0, _chat.UnreadCount)
        tnpNachrichten.Caption = If(pUnread > 0, $"{_captionNachrichten}  ({pUnread})", _captionNachrichten)
    End Sub

    Private Sub tabPane_SelectedPageChanged(sender As Object, e As DevExpress.XtraBars.Navigation.SelectedPageChangedEventArgs) Handles tabPane.SelectedPageChanged
        ' Polling runs only while the message tab is visible and a chat exists. Any other page
        ' stops the timer.
        If e.Page Is tnpNachrichten AndAlso _chat IsNot Nothing Then
            ShowChat()
            _chatTimer.Start()
        Else
            _chatTimer.Stop()
        End If
    End Sub

    Private Sub _chatTimer_Tick(sender As Object, e As EventArgs) Handles _chatTimer.Tick
        If WindowState = FormWindowState.Minimized OrElse _chat Is Nothing Then Return
        ' The timer is stopped while the server is queried so ticks cannot overlap. A failed query
        ' is ignored and polling simply continues.
        _chatTimer.Stop()
        Try
            If C_MessageNG.GetAufgabeChangeStamp(_item.Id) <> _chatStamp Then LoadChat()
        Catch ex As Exception
        Finally
            ' Restarts only if the form is still open, visible and on the message tab with a chat.
            ' Otherwise polling stays stopped until the tab is selected again.
            If Not IsDisposed AndAlso Visible AndAlso _chat IsNot Nothing AndAlso tabPane.SelectedPage Is tnpNachrichten Then _chatTimer.Start()
        End Try
    End Sub

    Private Sub ucChat_RefreshRequested(sender As Object) Handles ucChat.RefreshRequested
        LoadChat()
    End Sub

    Private Sub ucChat_ChatChanged(sender As Object, pChat As MessageNGChatItem) Handles ucChat.ChatChanged
        _isChanged = True
        ' Taking the stamp after a change made in this form keeps the next poll from reloading
        ' that same change. _isChanged records that data was modified.
        _chatStamp = C_MessageNG.GetAufgabeChangeStamp(_item.Id)
        UpdateChatCaption()
    End Sub

#End Region

#End Region

#Region "CRUD"

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveItem()
    End Sub

    Private Function SaveItem() As Boolean
        Dim pItem As AufgabeNGItem = ReadFields()
        ' Saving stops if validation fails. Save returns Nothing on failure and may fill pError,
        ' which is shown only when it is non-empty.
        If Not ShowValidation(pItem) Then Return False
        Dim pError As String = ""
        Dim pSaved = C_AufgabeNG.Save(pItem, pError)
        If pSaved Is Nothing Then
            If pError <> "" Then C_MssgBox.Meldung("FE-G1-14{" & vbNewLine & pError & "}", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If
        ' The saved record replaces _item, so the refilled fields match it and HasChanges becomes
        ' false. A newly created item now has the Id the tabs need.
        _item = pSaved
        _isChanged = True
        FillFields()
        UpdateMode()
        LoadTabs()
        Return True
    End Function

    Private Function ShowValidation(pItem As AufgabeNGItem) As Boolean
        ' Old markers are cleared first, so only the fields failing this validation are flagged.
        _errorProvider.ClearErrors()
        Dim pErrors = C_AufgabeNG.Validate(pItem)
        If pErrors.Count = 0 Then Return True
        For Each pField In pErrors
            Dim pControl = GetEditor(pField)
            ' The end-date field gets its own order message. Every other field gets a localized
            ' message that names the editor's label.
            Dim pErrorText = If(pField = AufgabeNGField.DatumBis,
                                "Bis darf nicht vor Von liegen$",
                                C_Loc.MeldungText("FE-GL-49{" & pControl.Properties.AdvancedModeOptions.Label & "}"))
            _errorProvider.SetError(pControl, pErrorText, ErrorType.Critical)
        Next
        ' Focus goes to the first reported field. A message box is shown only when that first
        ' field is not the end date.
        Dim pFocus = GetEditor(pErrors(0))
        pFocus.Focus()
        If pErrors(0) <> AufgabeNGField.DatumBis Then C_MssgBox.Meldung("FE-GL-49{" & pFocus.Properties.AdvancedModeOptions.Label & "}", ucMssgBoxTyp.Critical, "", "")
        Return False
    End Function

    Private Function GetEditor(pField As AufgabeNGField) As TextEdit
        Select Case pField
            Case AufgabeNGField.Title : Return teTitle
            Case AufgabeNGField.Status : Return icbStatus
            Case AufgabeNGField.Priority : Return icbPriority
            Case AufgabeNGField.UserAufgabe : Return lueUserAufgabe
            ' Every field not listed above, including DatumBis, maps to the end-date editor.
            Case Else : Return deDatumBis
        End Select
    End Function

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If IsNew Then Return
        ' Deletion runs only if the user answers Yes. On success, _isDeleted keeps FormClosing
        ' from asking about unsaved edits.
        If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then Return
        Dim pError As String = ""
        If C_AufgabeNG.Delete(_item, pError) Then
            _isChanged = True
            _isDeleted = True
            Close()
        ElseIf pError <> "" Then
            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & pError & "}", ucMssgBoxTyp.Critical, "", "")
        End If
    End Sub

#End Region

#Region "Dialogfunktionen"

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub F_AufgabeNGEdit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' With unsaved edits, the close is cancelled unless the user answers Yes. Only a close
        ' that goes ahead stops polling and stores the window position.
        If HasChanges() AndAlso
           C_MssgBox.Meldung("SI-GL-22", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then
            e.Cancel = True
        Else
            _chatTimer.Stop()
            C_Position.SaveFormDX(Me)
        End If
    End Sub

    Private Sub F_AufgabeNGEdit_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The error provider and timer are disposed only after the form has actually closed,
        ' because a cancelled FormClosing leaves both in use.
        _errorProvider.Dispose()
        _chatTimer.Dispose()
    End Sub

#End Region

End Class
