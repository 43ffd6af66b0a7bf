' Copies chosen groups of settings, picked with five check controls, from one source user onto
' several target users selected in a grid. Run shows the source user's name, loads the user grid,
' restores the saved layout, clears any selection and opens the form modally. The save button
' stages the selected user IDs in a temporary table. If models are to be copied, it asks before
' models with the same name would clash. It then passes the option flags to C_Users.RunActionCopy
' and drops the temporary table whatever the result.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports ObraBex
Imports LanviVo
Imports WfpLocCore
Imports DorlaVex
Imports CalneRio


Public Class F_BenutzerN_Copy
    ''' <summary>
    ''' Source user's ID, set by Run and used for the name label, the model clash query and the copy
    ''' call.
    ''' </summary>
    Dim IdSource As Integer
    ''' <summary>
    ''' Value that Run returns; it becomes True only after a successful copy, so closing the form
    ''' any other way returns False.
    ''' </summary>
    Dim bolChange As Boolean
    ''' <summary>
    ''' Column captions under the keys "13", "135" and "136", loaded once when the form object is
    ''' created.
    ''' </summary>
    ReadOnly ColString As Collection = C_Loc.LoadColString(2, "13,135,136", "")

    Public Function Run(pIdSource As Integer) As Boolean
        IdSource = pIdSource
        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
        ' ISNULL falls back to the short name when the long name is NULL; Rows(0) expects a user
        ' row with this ID.
        uctBenutzer.Value = C_Data.Table("SELECT ISNULL(LANG,KURZ) KURZ FROM USERS WHERE ID = " & IdSource).Rows(0)("KURZ").ToString
        ' The CASE inverts UNZULASSIG, so a stored 1 shows as False and a 0 as True, cast to bit
        ' so the grid shows a check box.
        gcMain.DataSource = C_Data.Table("SELECT USERS.ID,USERS.KURZ,USERS.LANG,CAST(CASE WHEN USERS.UNZULASSIG = 1 THEN 0 ELSE 1 END as bit) UNZULASSIG FROM USERS WHERE USERS.ID <> 0" & IdSource)

        With gvMain
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "KURZ"
                        .Columns(i).Caption = ColString("135")
                    Case "LANG"
                        .Columns(i).Caption = ColString("136")
                    Case "UNZULASSIG"
                        .Columns(i).Caption = ColString("13")
                    ' Other columns, ID included, stay in the data source for the save step but
                    ' are hidden.
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})
        ' Clearing runs after the layout is loaded, so the dialog starts with no target users
        ' selected.
        gvMain.BeginSelection()
        ' Runs backwards and calls GetSelectedRows again on each pass, because each UnselectRow
        ' shortens that array; with three selected rows, indices 2, 1 and 0 each still exist when
        ' read.
        For i As Integer = gvMain.SelectedRowsCount - 1 To 0 Step -1
            gvMain.UnselectRow(gvMain.GetSelectedRows()(i))
        Next
        gvMain.EndSelection()
        bolChange = False
        ' ShowDialog blocks until the form closes, so bolChange holds the outcome when it is
        ' returned.
        ShowDialog()
        Return bolChange
    End Function

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Pairs with LoadFormDX in Run, so the grid layout is kept for the next opening.
    ''' </summary>
    Private Sub F_BenutzerN_Copy_FormClosing(sender As Object, e As Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})
    End Sub

    Private Sub F_BenutzerN_Copy_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' With all five options off there is nothing to copy.
        If Not uccAclZuordnung.ValueChecked AndAlso Not uccModeleZuordnung.ValueChecked AndAlso Not uccPfadangabenZuorden.ValueChecked AndAlso Not uccRechteZuordnung.ValueChecked AndAlso Not uccAppearanceZuordnung.ValueChecked Then
            C_MssgBox.Meldung("FE-GL-35{" & uccAppearanceZuordnung.ValueCaption & "}", ucMssgBoxTyp.Warning, "", "")
            uccRechteZuordnung.Focus()
            Exit Sub
        End If

        If gvMain.SelectedRowsCount = 0 Then
            C_MssgBox.Meldung("IN-BR-01", ucMssgBoxTyp.Warning, "", "")
            Exit Sub
        End If

        ' The model query below reads the target IDs from #tmp_Sel_User, filled here from the
        ' hidden ID of each selected row.
        Call C_Users.TempTableCreate()

        For i As Integer = 0 To gvMain.SelectedRowsCount - 1
            Call C_Users.TempTableAddRow(CInt(gvMain.GetRowCellValue(gvMain.GetSelectedRows()(i), "ID")))
        Next

        If uccModeleZuordnung.ValueChecked Then
            Dim BaseQuery As String = "SELECT  MODELS.ID, MODELS.NAME, MODELS.RELATION " _
                                      & " FROM MODELS  " _
                                      & " WHERE MODELS.ID_USERS IN ({0})" _
                                      & " AND MODELS.ID_ACL IS NULL " _
                                      & " AND MODELS.GLOBAL_MODEL = 0 " _
                                      & " AND ( MODELS.RELATION like 'VIEW_%' or MODELS.RELATION like 'SEL_%' ) "

            Dim SourceModels = String.Format(BaseQuery, "SELECT ID FROM #tmp_Sel_User")

            ' The LEFT JOIN with S.ID IS NOT NULL keeps only target models whose NAME and RELATION
            ' match a source model. For example, a target's SEL_ model named like one of the
            ' source's yields one row.
            Dim QueryMatch = "SELECT M.ID " _
                             & " FROM (" & SourceModels & ") M " _
                             & " LEFT JOIN (" & String.Format(BaseQuery, IdSource) & ") " _
                             & " S ON S.RELATION= M.RELATION AND S.NAME = M.NAME " _
                             & " WHERE S.ID IS NOT NULL "

            Dim tblTest As DataTable = C_Data.Table(QueryMatch)

            If tblTest.Rows.Count > 0 Then
                ' Answering No does not cancel. Only the model option is switched off, and the
                ' other chosen options are still copied.
                If C_MssgBox.Meldung("SI-G1-10", ucMssgBoxTyp.YesNo, "", "") <> vbYes Then
                    uccModeleZuordnung.ValueChecked = False
                End If
            End If
        End If

        ' Both branches drop the temporary table. On failure the form stays open for another
        ' attempt.
        If C_Users.RunActionCopy(IdSource,
                uccRechteZuordnung.ValueChecked,
                uccPfadangabenZuorden.ValueChecked,
                uccAclZuordnung.ValueChecked,
                uccModeleZuordnung.ValueChecked,
                uccAppearanceZuordnung.ValueChecked) Then
            Call C_Users.TempTableDrop()
            C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Information, "", "")
            bolChange = True
            Me.Close()
        Else
            Call C_Users.TempTableDrop()
            Exit Sub
        End If
    End Sub

End Class
