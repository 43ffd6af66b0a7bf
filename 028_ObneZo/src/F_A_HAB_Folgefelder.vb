' Lists every capture type not flagged UNZULASSIG, in LDNR order, beside the standard model linked
' to it, and lets the user edit that link. Run restores the saved form position, sets up the
' action menu, loads localized strings, fills the grid and shows the form modally. The FormClosing
' handler saves the position again. A double-click or the edit button opens F_A_Cursor for the
' focused row. When that reports success, the grid is reloaded and the edited row is focused
' again.
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio
Imports DorlaVex.C_Data
Imports C_DACHAB = CalneRio.C_FormAction

Public Class F_A_HAB_Folgefelder
    ''' <summary>
    ''' Prefix for the MODELS.RELATION key; the type ID is appended, so type 7 gives
    ''' "FOLGE_FELDER_HAB_7".
    ''' </summary>
    Private Const Relation As String = "FOLGE_FELDER_HAB_"
    Public Sub Run()
        C_Position.LoadFormDX(Me)
        ' neu rein
        Dim DAC As C_DACHAB = New C_DACHAB(Me)
        DAC.InitCustomActionMenu

        LoadFormStrings(Me)
        ValueData()

        RefreshHab()

        ShowDialog()
    End Sub

    Private Sub F_GlobalPathSettings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub ValueData()
     
    End Sub
    ''' <summary>
    ''' SelID defaults to 0 (Nothing for Integer), so a plain reload keeps no selection.
    ''' </summary>
    Private Sub RefreshHab(Optional SelID As Integer = Nothing)
        gcFolge.DataSource = Table("SELECT T_ERFASSUNGSART.ID," &
                                   "T_ERFASSUNGSART.KURZ," &
                                   "T_ERFASSUNGSART.LANG," &
                                   "MODELS.NAME, " &
                                   "MODELS.ID AS ID_MODELS " &
                                   "FROM T_ERFASSUNGSART " &
                                   "LEFT JOIN MODELS " &
                                   "ON MODELS.RELATION = '" & Relation & "' +CAST(T_ERFASSUNGSART.ID AS nvarchar) " &
                                   "AND MODELS.STANDART = 1 " &
                                   "WHERE ISNULL(T_ERFASSUNGSART.UNZULASSIG,0)=0 " &
                                   "ORDER BY T_ERFASSUNGSART.LDNR")

        Dim Columns = C_Loc.LoadColString(0, "485,486,591", "")

        With gvFolge
            ' Only KURZ, LANG and NAME stay visible; ID and ID_MODELS are hidden but still read
            ' from the row by the edit handler.
            For C As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(C).FieldName
                    Case "KURZ"
                        .Columns(C).Caption = Columns.Item("485")
                    Case "LANG"
                        .Columns(C).Caption = Columns.Item("486")
                    Case "NAME"
                        .Columns(C).Caption = Columns.Item("591")
                    Case Else
                        .Columns(C).Visible = False
                End Select
            Next
        End With
        gvFolge.ClearGrouping()
        gcFolge.ForceInitialize()
        gvFolge.OptionsSelection.EnableAppearanceFocusedCell = False

        If SelID <> 0 Then
            Dim Row As Integer = gvFolge.LocateByDisplayText(0, gvFolge.Columns("ID"), SelID)
            ' Integer.MinValue is treated as the not-found result, for example when the ID is no
            ' longer listed.
            If Row <> Integer.MinValue Then
                gvFolge.FocusedRowHandle = Row
            End If
        End If
    End Sub

    Private Sub gvFolge_DoubleClick(sender As Object, e As EventArgs) Handles gvFolge.DoubleClick
        sbBearbeiten.PerformClick()
    End Sub

    Private Sub sbBearbeiten_Click(sender As Object, e As EventArgs) Handles sbBearbeiten.Click
        ' Negative handles, meaning no row or a group row, are ignored.
        If gvFolge.FocusedRowHandle >= 0 Then
            With F_A_Cursor
                ' A type without a standard model passes an empty model ID string.
                If .run(Relation & gvFolge.GetDataRow(gvFolge.FocusedRowHandle)("ID"), gvFolge.GetDataRow(gvFolge.FocusedRowHandle)("ID_MODELS").ToString) Then
                    RefreshHab(gvFolge.GetDataRow(gvFolge.FocusedRowHandle)("ID"))
                End If
                ' The dialog is disposed whether or not the edit succeeded.
                .Dispose()
            End With
        End If
    End Sub
End Class
