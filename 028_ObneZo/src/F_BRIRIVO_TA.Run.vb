' Opens a transport order form either as a modeless window (RunMDI) or as a modal dialog
' (RunModal), with both entry points going through one private Run routine. Run first stores the
' id, read-only, modal and edit-mode flags in form fields, then passes the id to the embedded
' controls, loads and refreshes the data, restores the layout and finally shows the form. In modal
' mode it first tries to lock the record, and if the lock fails the form opens read-only. RunModal
' returns bolChange once ShowDialog has returned.
Partial Public Class F_BRIRIVO_TA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Gives the current id as text and is passed as the callback to CustomRibbonAction at the end
    ''' of Run.
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return CStr(IdTranspAuftrag)
    End Function

    Public Sub RunMDI(pIdTranspAuftrag As Integer, pReadOnly As Boolean, pInEditMode As Boolean)
        Me.Run(pIdTranspAuftrag, pReadOnly, False, pInEditMode)
    End Sub

    Public Function RunModal(pIdTranspAuftrag As Integer, pReadOnly As Boolean) As Object
        Me.Run(pIdTranspAuftrag, pReadOnly, True, False)
        Return Me.bolChange
    End Function

    Private Sub Run(pIdTranspAuftrag As Integer, pReadOnly As Boolean, pRunModal As Boolean, pInEditMode As Boolean)
        ' Only modal runs with an existing id try to lock; id 0 and MDI runs skip locking and keep
        ' the caller's read-only choice.
        If pRunModal = True AndAlso pIdTranspAuftrag > 0 Then
            If LanviVo.C_Lock.LockOn("ID_TRANSPORTAUFTRAG", pIdTranspAuftrag) = False Then
                pReadOnly = True
            End If
        End If
        bolReadonly = pReadOnly
        IdTranspAuftrag = pIdTranspAuftrag
        bolModal = pRunModal
        isNewCopy = pInEditMode
        ucLogistikStatus.Id_Kopf = IdTranspAuftrag
        ucLogistikStatus.TableName = SoltaRo.JalveviaType.Transport.Table
        ucEudrData.Init(IdTranspAuftrag, "TRANSPORTAUFTRAG")
        ucZert.Init(IdTranspAuftrag, SoltaRo.JalveviaType.Transport.Table)
        ucUnterschrift.Init(IdTranspAuftrag, SoltaRo.JalveviaType.Transport.Table)

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        ucControlsTA.Init(IdTranspAuftrag, False)
        ucControlsFrei.Init(IdTranspAuftrag)
        Dim FormAction As New CalneRio.C_FormAction(Me)
        FormAction.InitCustomActionMenu()
        Call Me.ValueData()
        Call Me.RefreshData()
        RefreshBilder(0)
        RefreshStatus()
        RefreshLieferschein(0)
        ' Edit mode keeps the buttons disabled; otherwise they are enabled only for a stored id,
        ' so id 0 leaves them disabled.
        If pInEditMode Then
            EnableButtons(False)
        Else
            EnableButtons(IdTranspAuftrag <> 0)
        End If
        ' With id 0 the cursor goes to the number field for entry; otherwise focus goes to the
        ' ribbon.
        If IdTranspAuftrag = 0 Then
            ucControlsTA.uctTANr.Focus()
        Else
            rcTransAuft.Focus()
        End If
        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {ucEudrData.Grid})
        InitReportsList()
        RefreshCaption()
        FormAction.CustomRibbonAction("BRIRIVO_TA", AddressOf GetSelectedIDs)

        If bolModal = True Then
            Me.MinimizeBox = False
            Me.ShowDialog()
        Else
            Me.Show()
        End If
    End Sub

    Private Sub RefreshCaption()
        Me.Text = Me.ColString("2179") & " " & Me.ucControlsTA.uctTANr.Value
    End Sub
End Class
