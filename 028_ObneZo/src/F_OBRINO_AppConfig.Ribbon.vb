' Manages the application configurations in an MDI ribbon form: the header record in
' OBRINO_APP_KONFIG, five tab controls that validate and save their own data, and a grid of users
' assigned through OBRINO_APP_KONFIG_USERS. The enabled state of bbiSpeichern marks edit mode;
' RefreshUsersGrid and F_FormClosing branch on it, so EnableButtons must run before the grid is
' rebuilt. Saving first validates every tab, then writes the header, passes the ID to each tab
' control, and finally merges the checked users. Closing offers to save pending edits and reports
' bolChange to the MDI parent.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports ValvaLia
Imports DorlaVex
Imports CalneRio

Partial Public Class F_OBRINO_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Declaration"

#End Region

    ''' <summary>
    ''' Rebuilds the user grid for one configuration. In edit mode a LEFT JOIN lists every permitted
    ''' user with an app user name plus any user already assigned, so boxes can be ticked; otherwise
    ''' an INNER JOIN lists only assigned users.
    ''' </summary>
    Private Sub RefreshUsersGrid(ID_Config As Integer)
        Dim where As String =
            "WHERE (isnull(USERS.UNZULASSIG,0) =0 AND  USERS.APP_USERNAME IS NOT NULL ) OR  OBRINO_APP_KONFIG_USERS.ID IS NOT NULL"
        ' The literal 0 before ID_Config keeps the SQL valid when the ID is 0: 42 becomes 042,
        ' which SQL Server reads as 42. CHCK sorts assigned users to the top.
        Dim dtUsers = C_Data.Table($"
            SELECT USERS.ID 
            ,CAST(CASE WHEN OBRINO_APP_KONFIG_USERS.ID IS NULL THEN 0 ELSE 1 END AS BIT) CHCK
            ,USERS.KURZ,USERS.LANG, USERS.APP_USERNAME 
            FROM USERS
            {If(bbiSpeichern.Enabled, "LEFT ", "INNER ")} JOIN OBRINO_APP_KONFIG_USERS ON OBRINO_APP_KONFIG_USERS.ID_OBRINO_APP_KONFIG = 0{ID_Config} AND OBRINO_APP_KONFIG_USERS.ID_USERS =USERS.ID
            {If(bbiSpeichern.Enabled, where, "")}
            ORDER BY CHCK DESC, USERS.KURZ")

        'Datasource an Grid anbinden
        gcUsers.DataSource = dtUsers
        'Grid Initialisieren
        With gvUsers
            ' Only CHCK stays editable and is pinned left; columns without a caption here, such as
            ' ID, are hidden and also kept out of the customization form.
            For i = 0 To CInt(.Columns.Count - 1)
                .Columns(i).OptionsColumn.AllowEdit = False
                Select Case .Columns(i).FieldName
                    Case "CHCK"
                        .Columns(i).Caption = ColString("327")
                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).Fixed = FixedStyle.Left
                    Case "KURZ"
                        .Columns(i).Caption = ColString("135")
                    Case "LANG"
                        .Columns(i).Caption = ColString("136")
                    Case "APP_USERNAME"
                        .Columns(i).Caption = ColString("2922")
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        gvUsers.ClearGrouping()
        gcUsers.ForceInitialize()
        gvUsers.OptionsSelection.EnableAppearanceFocusedCell = False

    End Sub

    ''' <summary>
    ''' In edit mode asks whether to save. Yes runs the save, and if bbiSpeichern is still enabled
    ''' afterwards the save stopped early, so the close is cancelled. No discards the edits, and
    ''' Cancel keeps the form open.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing

        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If

                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()

                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub

            End Select
        End If

        ' Layout is stored and the MDI parent told whether anything was saved, only once closing
        ' goes ahead.
        C_Position.SaveFormDX(Me, {gcUsers})
        c_mdi.MDIFormClose(Me.Handle, bolChange, 0)
    End Sub

#Region "Ribbon"

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub


    ''' <summary>
    ''' Validates the header and every tab, checks the name is unique, writes the header row, lets
    ''' each tab save, then syncs user assignments and reloads the configuration.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        Dim ID_AppKonfig As Integer = GetConfigurationID()
        Dim activeTab As String = xtcMain.SelectedTabPage.Name
        If C_Layout.RequiredCheckDX("", gcKopf, True, xtpConfig) = False Then Exit Sub

        ' Each tab is selected before its check so that a failing tab is the one left on screen;
        ' the original tab is restored only when all pass.
        xtcMain.SelectedTabPage = xtpHE
        If ucHE.ValidData = False Then Exit Sub
        xtcMain.SelectedTabPage = xtpPFLEGE
        If ucPFLEGE.ValidData = False Then Exit Sub
        xtcMain.SelectedTabPage = xtpPFLANZ
        If ucPFLANZ.ValidData = False Then Exit Sub
        xtcMain.SelectedTabPage = xtpKAEF
        If ucKAEF.ValidData = False Then Exit Sub
        xtcMain.SelectedTabPage = xtpSONST
        If ucSONST.ValidData = False Then Exit Sub

        For i = 0 To xtcMain.TabPages.Count - 1
            If xtcMain.TabPages(i).Name = activeTab Then
                xtcMain.SelectedTabPage = xtcMain.TabPages(i)
                Exit For
            End If
        Next

        WaitCursor.Show(Me)
        ' Moving focus off the grid and closing the editor commits a pending CHCK edit into the
        ' DataTable before it is read below.
        rcData.Focus()

        'Speichern
        gvUsers.UpdateCurrentRow()
        gvUsers.CloseEditor()

        ' Counts other configurations with the same name; for an existing record its own row is
        ' excluded by ID, so keeping the name unchanged is not a clash.
        If C_Data.Table("SELECT COUNT(TBL.NAME) AS CNT " &
                       " FROM OBRINO_APP_KONFIG  TBL" &
                       " WHERE TBL.NAME =" & uctName.Value.ToSQL &
                       If(ID_AppKonfig = 0, "", " AND TBL.ID <> " & ID_AppKonfig)).Rows(0).Item(0) > 0 Then
            ' The wait cursor must be closed on this early exit, since it was shown above.
            WaitCursor.Close()
            C_MssgBox.Meldung("FE-SD-01{" & uctName.ValueCaption & "}", ucMssgBoxTyp.Error, "", "")
            uctName.Focus()
            Exit Sub
        End If

        ' The creation columns ID_ACL, ID_USERS and DATUM are named only when ID_AppKonfig is 0;
        ' the change user and change date are written on every save. An empty colour is stored as
        ' DBNull.
        C_Layout.ExecuteFormatSQL("OBRINO_APP_KONFIG", "ID", ID_AppKonfig,
                                                     {
                                                     {If(ID_AppKonfig = 0, "ID_ACL", ""), C_SharedData.ID_ACL},
                                                     {If(ID_AppKonfig = 0, "ID_USERS", ""), C_SharedData.ID_User},
                                                     {If(ID_AppKonfig = 0, "DATUM", ""), "GETDATE()"},
                                                     {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                     {"DATUM_ANDERUNG", "GETDATE()"},
                                                     {"NAME", uctName},
                                                     {"FARBE_HAUPT", If(Not cpeFarbeHaupt.Color.IsEmpty, ColorToHEX(cpeFarbeHaupt.Color), DBNull.Value)}
                                                      })

        'Saving Tabs
        ucHE.Id_AppKonfig = ID_AppKonfig
        ucPFLEGE.Id_AppKonfig = ID_AppKonfig
        ucPFLANZ.Id_AppKonfig = ID_AppKonfig
        ucKAEF.Id_AppKonfig = ID_AppKonfig
        ucSONST.Id_AppKonfig = ID_AppKonfig

        ucHE.SaveData()
        ucPFLEGE.SaveData()
        ucPFLANZ.SaveData()
        ucKAEF.SaveData()
        ucSONST.SaveData()

        ' An empty grid or no ticked user removes every assignment of this configuration.
        If CType(gcUsers.DataSource, System.Data.DataTable).Rows.Count = 0 Then
            C_Data.ExecuteSQL("DELETE FROM OBRINO_APP_KONFIG_USERS WHERE ID_OBRINO_APP_KONFIG=" & ID_AppKonfig)
        Else
            Dim ids As New List(Of String)
            For Each dataRow As System.Data.DataRow In CType(gcUsers.DataSource, System.Data.DataTable).Rows

                ' Only rows with CHCK set are collected, including rows hidden by a grid filter.
                If dataRow.Item("CHCK") Then
                    ids.Add(dataRow.Item("ID"))
                End If
            Next

            If ids.Count = 0 Then
                C_Data.ExecuteSQL("DELETE FROM OBRINO_APP_KONFIG_USERS WHERE ID_OBRINO_APP_KONFIG=" & ID_AppKonfig)
            Else
                ' Moves any existing assignment row of the ticked users to this configuration. The
                ' leading 0 joins onto the first ID: users 5 and 7 give IN (05,7).
                C_Data.ExecuteSQL("UPDATE OBRINO_APP_KONFIG_USERS" &
                         " SET  ID_OBRINO_APP_KONFIG=" & ID_AppKonfig &
                         " WHERE ID_USERS IN (0" & Join(ids.ToArray, ",") & ")")

                'NOCH NICHT ZUGEWIESENE Hinzufügen
                Dim idsToMerge As String = ""
                ' Builds the MERGE source as one SELECT per user; IDs 5 and 7 with configuration
                ' 12 give SELECT 12 ID_KOPF, 5 ID_USERS union all SELECT 12 ID_KOPF, 7 ID_USERS.
                For i = 0 To ids.Count - 1
                    idsToMerge &= If(idsToMerge = "", "", " union all") &
                        $" SELECT {ID_AppKonfig} ID_KOPF , {ids(i)} ID_USERS  "
                Next

                'SQL-CMND:
                C_Data.ExecuteSQL(" WITH T AS ( SELECT  ID_OBRINO_APP_KONFIG ID_KOPF , ID_USERS " &
                                      " FROM OBRINO_APP_KONFIG_USERS WHERE ID_OBRINO_APP_KONFIG=0" & ID_AppKonfig & " ) " &
                                        " MERGE T AS target " &
                                        "USING ( " & idsToMerge & " ) AS Source  " &
                                        " ON (target.ID_KOPF = Source.ID_KOPF AND target.ID_USERS = Source.ID_USERS ) " &
                                        " WHEN NOT MATCHED BY target THEN " &
                                        " INSERT ( ID_KOPF , ID_USERS ) " &
                                        "VALUES ( ID_KOPF, ID_USERS ) " &
                                        " WHEN NOT MATCHED BY Source " &
                                        " THEN   DELETE; ")
            End If
        End If

        WaitCursor.Close()
        EnableButtons(True)
        InitConfiguration(ID_AppKonfig)

        ' Passed to the MDI parent on close so it knows data changed.
        bolChange = True
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Editing requires a selected configuration; ID 0 means none.
        If GetConfigurationID() = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Error, "", "")
            Exit Sub
        End If

        EnableButtons(False)
        bbiNeu.Tag = ""

        ' Rebuilt after EnableButtons so the query sees the edit-mode state of bbiSpeichern and
        ' offers all users.
        RefreshUsersGrid(GetConfigurationID())

    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        InitConfiguration(0)

        ' Default name is a caption plus the number of entries in bsiConfig, e.g. three links give
        ' the caption followed by 3.
        uctName.Value = ColString("4293") & " " & bsiConfig.ItemLinks.Count
        xtcMain.SelectedTabPage = xtpConfig
        uctName.Focus()

    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim ID_Config As Integer = GetConfigurationID()
        If ID_Config = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Error, "", "")
            Exit Sub
        End If

        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then

            Try
                ' Deletion runs through a stored procedure; on error its message is shown and the
                ' form stays as it was.
                C_Data.ExecuteSQL("wfp_OBRINO_APP_KONFIG_DEL",
                                  {
                                      C_Data.ParBindInt32("ID", ID_Config)
                                  })
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Error, "", "")
                Exit Sub
            End Try

            EnableButtons(True)
            InitConfiguration(0)
            EnableButtons(True)

        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)

        ' Reloads the stored configuration, dropping unsaved input.
        RefreshData(GetConfigurationID())

    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        ' bbiBearbeiten being enabled means the save left edit mode, so only a completed save
        ' closes the form.
        If bbiBearbeiten.Enabled Then bbiClose.PerformClick()
    End Sub
#End Region

#Region "Save & Load"

    ''' <summary>
    ''' Formats the colour as #RRGGBB, e.g. R=255, G=128, B=0 gives #FF8000. On an exception the
    ''' text NULL is returned.
    ''' </summary>
    Private Function ColorToHEX(c As System.Drawing.Color) As String
        Dim result As String
        Try
            result = "#" & c.R.ToString("X2") & c.G.ToString("X2") & c.B.ToString("X2")
        Catch ex As Exception
            result = "NULL"
        End Try
        Return result
    End Function

#End Region

#Region "Misc"

    Private ReadOnly Property ConfigurationIDText As String
        Get
            ' Same ID as GetConfigurationID, as text; 0 gives "0".
            Return CStr(GetConfigurationID())
        End Get
    End Property

#End Region

End Class
