' Shows a modal grid of capture types, each with the name of its standard model, and lets the user
' edit the model behind the selected type. Run sets up the action menu and localized strings,
' fills the grid through RefreshHab, restores the saved grid layout and then shows the dialog;
' closing saves the layout again. Editing, by button or double-click, opens F_A_Cursor and reloads
' the grid when it returns True.
Imports GalleZa

Public Class F_A_HAB_CursorsteuerungN

    ''' <summary>
    ''' Must stay equal to the 'CURSOR_HAB_' literal in RefreshHab's query, or edited models won't
    ''' join back to their rows.
    ''' </summary>
    Private Const Relation As String = "CURSOR_HAB_"

    Public Sub Run()

        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()

        Call MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Call ValueData()
        ' Passing 0 loads the grid without focusing any particular row.
        Call RefreshHab(0)
        Call LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {Me.gcCursor})
        Me.ShowDialog()

    End Sub

    Private Sub F_GlobalPathSettings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Call LanviVo.C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {Me.gcCursor})

    End Sub

    Private Sub ValueData()


    End Sub

    Private Sub RefreshHab(ByVal pSelID As Integer)

        Dim RowIndex As Integer

        ' Hides types flagged UNZULASSIG; the left join keeps types without a standard model,
        ' leaving NAME and ID_MODELS null.
        gcCursor.DataSource = DorlaVex.C_Data.Table("SELECT T_ERFASSUNGSART.ID,T_ERFASSUNGSART.KURZ,T_ERFASSUNGSART.LANG,MODELS.NAME, MODELS.ID AS ID_MODELS FROM T_ERFASSUNGSART LEFT JOIN MODELS ON MODELS.RELATION = 'CURSOR_HAB_' +CAST(T_ERFASSUNGSART.ID AS nvarchar) AND MODELS.STANDART = 1 WHERE ISNULL(T_ERFASSUNGSART.UNZULASSIG,0)=0 ORDER BY T_ERFASSUNGSART.LDNR")

        Dim col As Collection = MidetorLocCore.C_Loc.LoadColString(0, "485,486,591", "")

        With gvCursor
            ' Only KURZ, LANG and NAME stay visible; every other column, including ID, is hidden.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "KURZ"
                        .Columns(i).Caption = col("485")
                    Case "LANG"
                        .Columns(i).Caption = col("486")
                    Case "NAME"
                        .Columns(i).Caption = col("591")
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next i
        End With

        gvCursor.ClearGrouping()
        gcCursor.ForceInitialize()

        gvCursor.OptionsSelection.EnableAppearanceFocusedCell = False

        ' For an Integer, 0 equals Nothing, so a zero ID never refocuses.
        If pSelID <> Nothing Then
            RowIndex = gvCursor.LocateByDisplayText(RowIndex, gvCursor.Columns("ID"), pSelID)
            ' Integer.MinValue means no row showed that ID.
            If RowIndex <> Integer.MinValue Then
                gvCursor.FocusedRowHandle = RowIndex
            End If
        End If

    End Sub

    Private Sub gvCursor_DoubleClick(sender As Object, e As EventArgs) Handles gvCursor.DoubleClick

        bbiBearbeiten.PerformClick()

    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As EventArgs) Handles bbiBearbeiten.ItemClick

        ' Negative handles are non-data rows and are skipped.
        If gvCursor.FocusedRowHandle >= 0 Then

            ' ID 7 passes "CURSOR_HAB_7"; a null ID_MODELS becomes an empty string.
            If F_A_Cursor.run(Relation & gvCursor.GetDataRow(gvCursor.FocusedRowHandle)("ID"), gvCursor.GetDataRow(gvCursor.FocusedRowHandle)("ID_MODELS").ToString) Then Call RefreshHab(gvCursor.GetDataRow(gvCursor.FocusedRowHandle)("ID"))
            F_A_Cursor.Dispose()

        End If

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()

    End Sub

End Class
