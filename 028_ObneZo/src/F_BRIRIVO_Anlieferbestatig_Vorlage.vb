Public Class F_BRIRIVO_Anlieferbestatig_Vorlage

    Private bolReadonly As Boolean
    Private ID_Kopf As Integer
    Private bolChange As Boolean    'wird bei einer Änderung auf True gestellt und in die MDIParentForm für die Aktualisierung zurückgegeben
    Private bolLoad As Boolean = True
    Private bolSaveOK As Boolean

    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "192, 344, 601, 823, 824, 951, 1419, 1668, 1684, 1695, 1699, 1700, 2249, 2250", "")


    ''' <summary>
    ''' The integer ID is returned as text for the ribbon action registered in Run.
    ''' </summary>
    Public Function GetSelectedIDs() As String
        'wird für QuickAufruf in MDIParentForm benötigt!
        Return ID_Kopf
    End Function

    Public Function Run(ByVal pIDKopf As Integer, ByVal pReadonly As Boolean) As Boolean

        bolReadonly = pReadonly

        'Werte:
        ID_Kopf = pIDKopf

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        'Steuerelemente anzeigen:
        ucControlsALB.Init(ID_Kopf, True)
        ucControlsFrei.Init(ID_Kopf)

        'ribbion control
        Dim cFA As New CalneRio.C_FormAction(Me)
        cFA.InitCustomActionMenu()
        'ausgeben der Daten
        ValueData()
        RefreshData()

        'EnableButtons
        EnableButtons(ID_Kopf <> 0)

        'setzen des Focus in das erste oder das Steuerelement
        If ID_Kopf = 0 Then
            ucControlsALB.uctNummer.Focus()
        Else
            rcTA.Focus()
        End If

        'Form-Position laden:
        LanviVo.C_Position.LoadFormDX(Me)

        bolLoad = False

        'Rufs aus der Suchmaske aktivieren

        cFA.CustomRibbonAction("BRIRIVO_AN", AddressOf GetSelectedIDs)

        ' The dialog blocks until it is closed. The caller then gets whether anything was saved.
        Me.ShowDialog()
        Return bolChange

    End Function


#Region "FUNKTIONEN"

    Private Sub EnableButtons(ByVal Value As Boolean)

        'Btn Enabled / Disabled
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, Me.gcMain)
        Me.ucControlsALB.EnableButtons(Value)
        Me.ucControlsFrei.EnableButtons(Value)

        ' In read-only mode, edit stays disabled, so the record cannot leave view mode.
        Me.bbiBearbeiten.Enabled = Value And Not bolReadonly
        Me.bbiSpeichern.Enabled = Not Value
        Me.bbiSpeichernClose.Enabled = Not Value
        Me.bbiAbbrechen.Enabled = Not Value
        Me.bbiClose.Enabled = Value

        If Value = True Then rcTA.Focus()

    End Sub

    Private Sub RefreshData()

        Me.ucControlsALB.RefreshData()
        ' The free-data control reads its ID when refreshing, so the ID is set first.
        Me.ucControlsFrei.Id_Kopf = ID_Kopf
        Me.ucControlsFrei.RefreshData()
        RequiredFields(Me.ucControlsALB.gcControls1)
        RequiredFields(Me.ucControlsALB.gcControls2)
        RequiredFields(Me.ucControlsFrei.gcControlsKopfFrei)

    End Sub

    Private Sub ValueData()

        Me.ucControlsALB.ValueData()

    End Sub

#End Region

#Region "BUTTONS"

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)
        ucControlsALB.uctNummer.Focus()

    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' The flag is reset first, so save-and-close only closes after this save reaches its end.
        bolSaveOK = False

        If LanviVo.C_Layout.RequiredCheckDX("", Me.gcMain) = False _
        OrElse ucControlsALB.CheckData = False _
        OrElse ucControlsFrei.CheckData = False Then Exit Sub

        'speichern der Datan
        ID_Kopf = ucControlsALB.SaveData()
        ucControlsFrei.Id_Kopf = ID_Kopf
        ucControlsFrei.SaveData()

        RefreshData()

        bolChange = True

        'enabled buttons nach dem speichern
        EnableButtons(True)

        bolSaveOK = True

    End Sub

    Private Sub F_TransAuft_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' After a cancel on a new record, the save button is already disabled, so that close skips
        ' this prompt.
        If bbiSpeichern.Enabled Then 'gibt es daten zum speichern?

            Select Case CalneRio.C_MsgboxMeldung.Show("SI-GL-22")

                Case MsgBoxResult.Yes
                    ' Saving only re-enables view mode when it succeeds, so a save button that is
                    ' still enabled means validation failed. The close is then cancelled.
                    bbiSpeichern.PerformClick()

                    'wenn das speichern nicht möglich ist (weil fehlerhaft) Abbruch
                    If bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If

                Case MsgBoxResult.No
                    'wenn es ein neuer Datensatz war muss er wieder entsperrt und gelöscht werden (Kopf und Pos)
                    'wenn es ein vorhandener Datensatz war dann die Originaldata wieder einsetzen
                    If ID_Kopf <> 0 Then bbiAbbrechen.PerformClick() 'wenn neu, abbrechen mit close ausgelöst

                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub

            End Select

        End If

        'Form-Position speichern:
        LanviVo.C_Position.SaveFormDX(Me)

        'Speziell im Link geöffneten Datensatz freigeben
        If bolReadonly = False Then LanviVo.C_Lock.LockOff("ID_ANLIEFERBESTAETIGUNG", ID_Kopf)

        CalbeTra.c_mdi.MDIFormClose(Me.Handle, bolChange, ID_Kopf)

    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        If ID_Kopf = 0 Then 'Neu

            EnableButtons(True)
            bbiClose.PerformClick()


        Else 'bei Abbruch werden die Daten wieder zurückgestellt!

            RefreshData()
            EnableButtons(True)

        End If


    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()

    End Sub

    Private Sub F_TransAuft_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'wenn neu, soll sofort der Bearbeitungsmodus aktiviert werden!
        If ID_Kopf = 0 AndAlso bbiBearbeiten.Enabled = True Then
            bbiBearbeiten.PerformClick()
        End If
    End Sub

    Private Sub bbiKoordinaten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        Me.ucControlsALB.ShowCoordinate()

    End Sub

    Public Sub xtcAdr_Click(sender As Object, e As EventArgs)

        If bbiSpeichern.Enabled = False Then EnableButtons(True)

    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick

        Dim cForm As New CalneRio.F_DetailInfo

        cForm.Run(ID_Kopf.ToString, "ANLIEFERBESTAETIGUNG")
        cForm.Dispose()

    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick

        'speichern des Records!
        bbiSpeichern.PerformClick()

        ' When validation fails, the flag stays False and the window stays open.
        If bolSaveOK = True Then
            'Funktion des Close-Button
            bbiClose.PerformClick()
        End If

    End Sub

    Private Sub RequiredFields(gc As DevExpress.XtraEditors.GroupControl)
        RequiredFieldsRecursive(gc.Controls)
    End Sub

    Private Sub RequiredFieldsRecursive(ctrlCol As Control.ControlCollection)
        For Each ctrl As Object In ctrlCol
            'recusive Aufruf falls Untercontrols vorhanden
            If ctrl.Controls.count <> 0 Then RequiredFieldsRecursive(ctrl.Controls)
            'Feldtypen die nicht Required Pflichtfeld Forderung haben (define RTF & Help)
            Select Case ctrl.GetType.Name
                ' Controls are matched by exact type name, so a subclass with a different name
                ' keeps its ValueRequired. Members are accessed late-bound through Object.
                Case "ucDate", "ucDateGALBEVIK", "ucNumber", "ucNumberGALBEVIK", "ucText", "ucTextGALBEVIK", "ucRTF", "ucRTFRLP", "ucHelp", "ucHelpGALBEVIK"
                    ctrl.ValueRequired = False
            End Select
        Next
        ' This must follow the loop, because the loop clears ValueRequired on every matching
        ' editor, including these fields. It also runs again at each level of the recursion.
        ucControlsALB.uctNummer.ValueRequired = True
        ucControlsALB.uctNummer.ValueLock = False
        ucControlsALB.uchBM.ValueLock = True

        ucControlsALB.uchACLOrg.ValueRequired = True
        ucControlsALB.uchACLOrg.ValueLock = False


    End Sub

#End Region

End Class
