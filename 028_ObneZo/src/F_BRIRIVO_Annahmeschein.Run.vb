' Opens an Annahmeschein record in this form, either as a non-blocking window through RunMDI or as
' a dialog through RunModal, with both routed into Run. Run stores the id, read-only and modal
' flags in the form's fields, hands the id to each child control, then loads data, grids, status,
' images and reports. It sets buttons, focus and caption and registers a ribbon action before
' showing the form. RunModal reads bolChange only after the dialog has closed.
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo.C_Position

Partial Public Class F_BRIRIVO_Annahmeschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Properties"

#End Region

#Region "Online Hilfe + Action"

    Public Function GetSelectedIDs() As String
        GetSelectedIDs = IdAnnahmeSchein
    End Function

#End Region

#Region "Events"

    Public Sub RunMDI(pIdAnnahmeSchein As Integer, pReadOnly As Boolean, pIntEditMode As Boolean)
        Me.Run(pIdAnnahmeSchein, pReadOnly, False, pIntEditMode)
    End Sub
    Public Function RunModal(pIdAnnahmeSchein As Integer, pReadoOly As Boolean)
        Me.Run(pIdAnnahmeSchein, pReadoOly, True, False)
        ' Run blocks in ShowDialog, so bolChange holds whatever the form set before it closed.
        Return bolChange
    End Function

    Private Sub Run(pIdAnnahmeSchein As Integer, pReadOnly As Boolean, pRunModal As Boolean, pIntEditMode As Boolean)
        ' Locking is tried only for modal runs of an existing record, so id 0 is never locked; a
        ' failed lock forces read-only.
        If pRunModal = True AndAlso pIdAnnahmeSchein > 0 Then
            Dim bolLock As Boolean = LanviVo.C_Lock.LockOn("ID_ANNAHMESCHEIN", pIdAnnahmeSchein)
            If bolLock = False Then pReadOnly = True
        End If

        bolReadonly = pReadOnly
        Me.IdAnnahmeSchein = pIdAnnahmeSchein
        bolModal = pRunModal

        Me.ucLogistikStatus.Id_Kopf = Me.IdAnnahmeSchein
        Me.ucLogistikStatus.TableName = SoltaRo.JalveviaType.Annahmeschein.Table

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Me.ucControlsAN.Init(Me.IdAnnahmeSchein, False)
        Me.ucControlsDetail.Init(Me.IdAnnahmeSchein, False)
        Me.ucEudrData.Init(Me.IdAnnahmeSchein, "ANNAHMESCHEIN")
        Me.ucZert.Init(Me.IdAnnahmeSchein, SoltaRo.JalveviaType.Annahmeschein.Table)

        Dim C_Action As New CalneRio.C_FormAction(Me)
        C_Action.InitCustomActionMenu()

        Me.ValueData()
        Me.RefreshData()
        Me.RefreshGrid(0)
        Me.RefreshStatus()
        Me.RefreshBilder(0)
        Me.InitReportsList()

        ' Edit mode always disables the buttons; otherwise an unsaved record with id 0 gets them
        ' disabled.
        If pIntEditMode = True Then
            Me.EnableButtons(False)
        Else
            Me.EnableButtons(Me.IdAnnahmeSchein <> 0)
        End If

        If Me.IdAnnahmeSchein = 0 Then
            Me.ActiveControl = Me.ucControlsAN.uchTA
        Else
            Me.rcAN.Focus()
        End If

        LoadFormDX(Me,
                   New DevExpress.XtraGrid.GridControl() {
                   Me.ucEudrData.Grid,
                   Me.ucControlsDetail.gcDetailData
                   })

        ' Must follow data loading, because the caption reads the number shown in ucControlsAN.
        Me.RefreshCaption()

        C_Action.CustomRibbonAction("BRIRIVO_AN", AddressOf Me.GetSelectedIDs)

        If bolModal Then
            Me.MinimizeBox = False
            Me.ShowDialog()
        Else
            Me.Show()
        End If
    End Sub

    ''' <summary>
    ''' Refresh caption
    ''' </summary>
    Private Sub RefreshCaption()
        Me.Text = Me.ColString("2705") & " " & Me.ucControlsAN.uctANNr.Value
    End Sub
#End Region

End Class
