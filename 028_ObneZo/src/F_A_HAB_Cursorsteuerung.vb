' Lets the user pick a capture type from a grid and edit its standard cursor model. Run prepares
' the form, fills the grid with RefreshHab and shows it modally; the grid layout is restored
' before showing and saved on closing. Editing, by button or double-click, passes the row's
' relation key and model ID to F_A_HAB_Cursor, then reloads the grid if that returns True.
Imports DevExpress.XtraEditors


Public Class F_A_HAB_Cursorsteuerung
    ''' <summary>
    ''' Must match the 'CURSOR_HAB_' literal in RefreshHab's SQL, so the key sent for editing is the
    ''' one the join uses.
    ''' </summary>
    Const Relation As String = "CURSOR_HAB_"
#Region "Run standart"
    Public Sub Run()
        Dim pFS As New CalneRio.C_FormAction(Me)
        pFS.InitCustomActionMenu()
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        ValueData()
        ' 0 skips reselection after loading.
        RefreshHab(0)
        LanviVo.C_Position.LoadFormDX(Me, gcCursor)
        Me.ShowDialog()
    End Sub

    Private Sub F_GlobalPathSettings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        LanviVo.C_Position.SaveFormDX(Me, gcCursor)
    End Sub

#End Region

#Region "Form"
    Private Sub ValueData()

    End Sub
#End Region

#Region "Funktionen"
    Private Sub RefreshHab(pSelID As Integer)
        Dim iRow As Integer

        ' The left join keeps types without a standard model, whose NAME and ID_MODELS are then
        ' null.
        gcCursor.DataSource = DorlaVex.C_Data.Table("SELECT T_ERFASSUNGSART.ID,T_ERFASSUNGSART.KURZ,T_ERFASSUNGSART.LANG,MODELS.NAME, MODELS.ID AS ID_MODELS " &
            "FROM T_ERFASSUNGSART LEFT JOIN MODELS ON MODELS.RELATION = 'CURSOR_HAB_' +CAST(T_ERFASSUNGSART.ID AS nvarchar) AND MODELS.STANDART = 1 " &
            "WHERE ISNULL(T_ERFASSUNGSART.UNZULASSIG,0)=0 " &
            "ORDER BY T_ERFASSUNGSART.LDNR")

        Dim pColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "485,486,591", "")
        With gvCursor
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "KURZ"
                        .Columns(i).Caption = pColString("485")
                    Case "LANG"
                        .Columns(i).Caption = pColString("486")
                    Case "NAME"
                        .Columns(i).Caption = pColString("591")
                    Case Else
                        ' This hides ID and ID_MODELS, which the edit and reselect steps still
                        ' read from the data row.
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gvCursor.ClearGrouping()
        gcCursor.ForceInitialize()
        gvCursor.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            ' iRow is still 0, so the search starts at the first row; Integer.MinValue means no
            ' match.
            iRow = gvCursor.LocateByDisplayText(iRow, gvCursor.Columns("ID"), CStr(pSelID))
            If iRow <> Integer.MinValue Then gvCursor.FocusedRowHandle = iRow
        End If

    End Sub

    Private Sub gvCursor_DoubleClick(sender As Object, e As EventArgs) Handles gvCursor.DoubleClick
        sbBearbeiten.PerformClick()
    End Sub

#End Region

    Private Sub sbBearbeiten_Click(sender As Object, e As EventArgs) Handles sbBearbeiten.Click
        ' Negative handles are not data rows, so nothing opens.
        If gvCursor.FocusedRowHandle >= 0 Then
            ' ID 3 gives key "CURSOR_HAB_3"; a null ID_MODELS becomes an empty string through
            ' ToString.
            If F_A_HAB_Cursor.Run(Relation & gvCursor.GetDataRow(gvCursor.FocusedRowHandle)("ID"), gvCursor.GetDataRow(gvCursor.FocusedRowHandle)("ID_MODELS").ToString) Then
                RefreshHab(gvCursor.GetDataRow(gvCursor.FocusedRowHandle)("ID"))
            End If
            ' This runs whether or not the edit returned True.
            F_A_HAB_Cursor.Dispose()
        End If
    End Sub


End Class
