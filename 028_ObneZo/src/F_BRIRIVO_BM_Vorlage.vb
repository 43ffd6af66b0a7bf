''' <summary>
''' Shows one record in a modal dialog for viewing or editing, built from two user controls: one for
''' the main fields and one for the free fields, whose head ID is set from this form. Run loads the
''' data, switches between view mode and edit mode through EnableButtons, then blocks in ShowDialog
''' and reports whether anything was saved. Save writes the main control first, because its returned
''' ID is the key the free-field control is saved under. On closing, unsaved edits can be saved,
''' discarded or kept open, and the record lock is released unless the form was read-only.
''' </summary>
Public Class F_BRIRIVO_BM_Vorlage
    Private bolReadonly As Boolean
    Private ID_BereitsMeldung As Integer
    Private bolChange As Boolean


    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "344,823,824,951,1668,1684,1688,1695,1699,1700,192,1419,2249,2250", "")

    ''' <summary>
    ''' Used as the callback for the custom ribbon action, so the action always gets the current
    ''' record ID as text, including a newly saved one.
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return ID_BereitsMeldung
    End Function

    Public Function Run(ByVal _ID_BereitsMeldung As Integer, _bolReadonly As Boolean) As Boolean

        bolReadonly = _bolReadonly
        ID_BereitsMeldung = _ID_BereitsMeldung

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim CAM As New CalneRio.C_FormAction(Me)
        CAM.InitCustomActionMenu()

        ucControlsBM.Init(ID_BereitsMeldung, True)
        ucControlsFrei.Init(ID_BereitsMeldung)
        ucControlsBM.ValueData()
        RefreshData()

        ' A zero ID means a new record, so the form opens straight in edit mode. Any other ID
        ' opens in view mode.
        EnableButtons(ID_BereitsMeldung <> 0)

        If ID_BereitsMeldung <> 0 Then
            ucControlsBM.uctNummer.Focus()
        Else
            rcBereitsMeldung.Focus()
        End If

        LanviVo.C_Position.LoadFormDX(Me)

        CAM.CustomRibbonAction("BRIRIVO_BM", AddressOf GetSelectedIDs)

        ShowDialog()

        Return bolChange
    End Function

    ''' <summary>
    ''' Value True is view mode and False is edit mode. Editing is offered only in view mode on a
    ''' form that is not read-only, and the save and cancel buttons are enabled only while editing.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)
        ucControlsBM.EnableButtons(Value)
        ucControlsFrei.EnableButtons(Value)

        bbiBearbeiten.Enabled = ((Value) And Not (bolReadonly))
        bbiSpeichern.Enabled = Not (Value)
        bbiSpeichernClose.Enabled = Not (Value)
        bbiAbbrechen.Enabled = Not (Value)
        bbiClose.Enabled = Value

        If Value Then ' Set focus back on the ribbon, value is true when the form is not in editing mode
            rcBereitsMeldung.Focus()
        End If

    End Sub
    Private Sub RefreshData()

        ucControlsBM.RefreshData()
        ucControlsFrei.Id_Kopf = ID_BereitsMeldung
        ucControlsFrei.RefreshData()

        ' Runs after every reload, so the required flags set by the controls' own loading are
        ' overridden each time.
        RequiredFields(ucControlsBM.gcControls1)
        RequiredFields(ucControlsBM.gcControls2)
        RequiredFields(ucControlsFrei.gcControlsKopfFrei)

    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ucControlsBM.uctNummer.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If ucControlsBM.CheckData AndAlso ucControlsFrei.CheckData Then
            ' SaveData on the main control returns the record ID, which for a new record replaces
            ' zero before the free fields are keyed to it.
            ID_BereitsMeldung = ucControlsBM.SaveData()
            ucControlsFrei.Id_Kopf = ID_BereitsMeldung
            ucControlsFrei.SaveData()
            RefreshData()
            bolChange = True
            EnableButtons(True)
        End If

    End Sub

    Private Sub F_BRIRIVO_BM_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button means the form is still in edit mode with possibly unsaved
        ' changes.
        Select Case bbiSpeichern.Enabled
            Case True
                Select Case LanviVo.C_MssgBox.Meldung("SI-GL-22", LanviVo.ucMssgBoxTyp.YesNoCancel, "", "")
                    Case MsgBoxResult.Yes
                        bbiSpeichern.PerformClick()
                        ' If the save button is still enabled after the click, validation failed
                        ' and the mode did not change, so closing is cancelled to keep the input.
                        If (bbiSpeichern.Enabled) Then
                            e.Cancel = True : Exit Sub
                        End If
                    Case MsgBoxResult.No
                        ' Cancelling a new record would call Close again from inside this handler,
                        ' so only existing records are reverted.
                        If Not ID_BereitsMeldung = 0 Then bbiAbbrechen.PerformClick()
                    Case MsgBoxResult.Cancel
                        e.Cancel = True : Exit Sub
                End Select
        End Select
        LanviVo.C_Position.SaveFormDX(Me)
        If Not bolReadonly Then LanviVo.C_Lock.LockOff("ID_BEREITSMELDUNG", ID_BereitsMeldung)
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Cancelling a new record leaves nothing to show, so the form closes. An existing record
        ' is reloaded instead, which discards the edits.
        If ID_BereitsMeldung = 0 Then
            EnableButtons(True)
            bbiClose.PerformClick()
        Else
            RefreshData()
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub F_BRIRIVO_BM_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If ID_BereitsMeldung = 0 Then
            If bbiBearbeiten.Enabled Then bbiBearbeiten.PerformClick()
        End If
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        ' Editing is enabled again only when the save succeeded and the form is not read-only, so
        ' the form closes only in that case.
        If (bbiBearbeiten.Enabled) Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim frmDetailinfo = New CalneRio.F_DetailInfo
        frmDetailinfo.Run(ID_BereitsMeldung, "BEREITSMELDUNG")
        frmDetailinfo.Dispose()
    End Sub

    Private Sub bbiNeuAbfOrt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If ucControlsBM.uchLieferant.ValueID = "" Then
            LanviVo.C_MssgBox.Meldung("FE-GL-49{" + ucControlsBM.uchLieferant.ValueCaption + "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
        Else
            ' The "0 &" prefix makes the ID a string, for example "15" becomes "015".
            CalneRio.C_Adr.RunAdrFormTab(Me, 0 & ucControlsBM.uchLieferant.ValueID, LanviVo.C_Rights.IsNodeReadOnly("ADR"), "Lager", 0, "NEW")
        End If
    End Sub
    Private Sub RequiredFields(gc As DevExpress.XtraEditors.GroupControl)
        RequiredFieldsRecursive(gc.Controls)
    End Sub
    ''' <summary>
    ''' Walks the controls depth first and clears the required flag on every input control whose
    ''' type name is listed. It then marks the number and ACL fields as required and editable again,
    ''' so these two stay mandatory.
    ''' </summary>
    Private Sub RequiredFieldsRecursive(ctrlCol As Control.ControlCollection)
        For Each ctrl In ctrlCol
            If ctrl.Controls.count <> 0 Then RequiredFieldsRecursive(ctrl.Controls)
            Select Case ctrl.GetType.Name
                Case "ucDate", "ucDateGALBEVIK",
                     "ucNumber", "ucNumberGALBEVIK",
                     "ucText", "ucTextGALBEVIK",
                     "ucRTF", "ucRTFRLP",
                     "ucHelp", "ucHelpGALBEVIK"
                    ctrl.ValueRequired = False
            End Select
        Next
        ucControlsBM.uctNummer.ValueRequired = True
        ucControlsBM.uctNummer.ValueLock = False
        ucControlsBM.uchACLOrg.ValueRequired = True
        ucControlsBM.uchACLOrg.ValueLock = False
    End Sub

End Class
