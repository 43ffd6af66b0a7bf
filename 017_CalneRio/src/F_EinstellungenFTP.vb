' Edits the FTP connection settings kept in one EINST_FTP row, chosen by a property name and,
' optionally, a user id. Run loads the row into the controls, shows the form modally and returns
' whether anything was written. EnableButtons switches the form between a read-only view and an
' edit mode. Saving first checks required fields and tests the connection with CheckFTP, then
' writes and reloads. ID_Item, set by RefreshData, links the loaded row to saving and to the
' deactivate toggle; copying fills the controls from another row but leaves ID_Item alone, so a
' later save writes into the current row.
Imports LanviVo
Imports MidetorLocCore

Public Class F_EinstellungenFTP
    Private strPropertyName As String
    Private ID_User As Integer
    ''' <summary>
    ''' Stays 0 when no row matches, and EnableButtons then keeps the deactivate toggle disabled.
    ''' </summary>
    Private ID_Item As Integer = 0
    ''' <summary>
    ''' Set by a save or a deactivate toggle and returned by Run once the dialog closes.
    ''' </summary>
    Private bolChange As Boolean

    ''' <summary>
    ''' Both fields must be set before RefreshData, because its query uses them. Edit mode is
    ''' entered by clicking the edit button after the data is loaded, so the enabled controls show
    ''' the stored values. ShowDialog blocks until the form closes.
    ''' </summary>
    Public Overloads Function Run(ByVal _strPropertyName As String,
                                  _ID_User As Integer,
                                  isEditMode As Boolean) As Boolean

        strPropertyName = _strPropertyName
        ID_User = _ID_User
        uctUserPsw.valuePasswordChar = "*"

        C_Loc.LoadFormStrings(Me, True)
        Dim ca = New C_FormAction(Me)
        ca.InitCustomActionMenu()

        'Daten anzeigen
        RefreshData()

        EnableButtons(True)

        If isEditMode Then
            bbiBearbeiten.PerformClick()
        End If

        C_Position.LoadFormDX(Me)
        MyBase.ShowDialog()

        Return bolChange

    End Function

    ''' <summary>
    ''' A user id of 0 drops the user filter from the queries and stores an empty ID_USERS on save.
    ''' </summary>
    Public Overloads Function Run(ByVal _strPropertyName As String,
                                  isEditMode As Boolean) As Boolean

        Return Run(_strPropertyName, 0, isEditMode)

    End Function

    ''' <summary>
    ''' True gives view mode: the group box is locked and only edit and close are active. False
    ''' gives edit mode, the inverse. The deactivate toggle works only in view mode and only for a
    ''' row that exists.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not (Value), gcMain)
        bbiBearbeiten.Enabled = Value
        bbiSpeichern.Enabled = Not (Value)
        bbiAbbrechen.Enabled = Not (Value)
        bbiClose.Enabled = Value
        bciDeactive.Enabled = bbiBearbeiten.Enabled And ID_Item > 0

        If Value Then
            gcMain.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Controls are cleared first, so when no row matches the form shows empty values and an
    ''' unchecked toggle. If several rows match, only the first is used.
    ''' </summary>
    Private Sub RefreshData()

        'Items löschen
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        bciDeactive.Checked = False

        'Menudetail füllen
        Dim dtMenuDetail As DataTable = DorlaVex.C_Data.Table("SELECT EINST_FTP.ID, EINST_FTP.URL_PATH, EINST_FTP.USERNAME, EINST_FTP.PASSWORD " &
                                                                       ", EINST_FTP.DIRECTORY " &
                                                                       ", ISNULL(EINST_FTP.USE_SSL,0) AS USE_SSL " &
                                                                       ", ISNULL(EINST_FTP.PASSIVE_MODE,0) AS PASSIVE_MODE " &
                                                                       ", ISNULL(EINST_FTP.USE_SFTP,0) AS USE_SFTP " &
                                                                       ", ISNULL(EINST_FTP.UNZULASSIG,0) AS UNZULASSIG " &
                                                                " FROM EINST_FTP " &
                                                                " WHERE EINST_FTP.PROPERTY_NAME='" & Replace(strPropertyName, "'", "''") & "'" &
                                                                      If(ID_User <> 0, " AND EINST_FTP.ID_USERS =0" & CStr(ID_User), ""))

        ' ISNULL turns missing flags into 0, so CBool never gets DBNull. With ID_User 15 the
        ' filter reads "ID_USERS =015", which SQL takes as 15.
        If dtMenuDetail.Rows.Count > 0 Then
            ' ID_Item changes only when a row is found; otherwise it keeps its previous value.
            ID_Item = CInt(dtMenuDetail.Rows(0)("ID"))
            uctUrl.Value = dtMenuDetail.Rows(0)("URL_PATH").ToString
            uctUserName.Value = dtMenuDetail.Rows(0)("USERNAME").ToString
            uctUserPsw.Value = dtMenuDetail.Rows(0)("PASSWORD").ToString
            uctFtpDir.Value = dtMenuDetail.Rows(0)("DIRECTORY").ToString
            uccPassiveMode.ValueChecked = CBool(dtMenuDetail.Rows(0)("PASSIVE_MODE"))
            uccSSL.ValueChecked = CBool(dtMenuDetail.Rows(0)("USE_SSL"))
            uccSFTP.ValueChecked = CBool(dtMenuDetail.Rows(0)("USE_SFTP"))
            bciDeactive.Checked = CBool(dtMenuDetail.Rows(0)("UNZULASSIG"))
        End If
        dtMenuDetail = Nothing
    End Sub

    ''' <summary>
    ''' If the required check or the live connection test fails, the form stays in edit mode and
    ''' keeps the entered values.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        If Not LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then Exit Sub
        If CheckFTP() = False Then Exit Sub

        LanviVo.C_Layout.ExecuteFormatSQL("EINST_FTP", "ID", ID_Item, {{"PROPERTY_NAME", strPropertyName}, {"ID_USERS", If(ID_User <> 0, CObj(ID_User), "")},
                                                               {"URL_PATH", uctUrl}, {"USERNAME", uctUserName}, {"PASSWORD", uctUserPsw},
                                                               {"DIRECTORY", uctFtpDir}, {"PASSIVE_MODE", uccPassiveMode}, {"USE_SSL", uccSSL},
                                                               {"USE_SFTP", uccSFTP}})

        ' Reloading shows the stored values and refreshes ID_Item from the database.
        bolChange = True
        RefreshData()
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Cancel throws away the edits by reloading the stored row.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        RefreshData()
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Pairs with LoadFormDX in Run.
    ''' </summary>
    Private Sub F_MainMenu_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        gcMain.Focus()
        uctUrl.Focus()
    End Sub

    ''' <summary>
    ''' Tests the entered settings without saving. A message is shown only on success, because
    ''' CheckFTP reports its own errors.
    ''' </summary>
    Private Sub bbiAbfragePrufen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbfragePrufen.ItemClick

        If CheckFTP() Then
            C_MssgBox.Meldung("IN-GL-44", ucMssgBoxTyp.Information, "", "")
        End If

    End Sub

    ''' <summary>
    ''' Uses the current control values, not the saved ones. It tries to download a test file into
    ''' the Windows temp path, then checks the directory if one is entered. It returns True only
    ''' when every step passes; each failure shows a message and jumps to PrepareExit with False.
    ''' </summary>
    Private Function CheckFTP() As Boolean

        Dim bolOK As Boolean = False

        Dim cFTP As New CalbeTra.FtpClient(uctUrl.Value, uctUserName.Value, uctUserPsw.Value, uccPassiveMode.ValueChecked)
        cFTP.UseSFTP = uccSFTP.ValueChecked
        cFTP.UseSsl = uccSSL.ValueChecked
        cFTP.DebugMode = True

        ' Called before every test, so each test starts from the reset state and not from one left
        ' by RemoveCertificateCheck in an earlier call.
        C_WebService.ResetCertifikateCheck()

        'Testdatei downloaden
        If Not cFTP.CheckAccessFTP(C_SharedData.WindowsTempPath) Then


            ' A certificate failure is recognised by its English or its German error text. Any
            ' other text goes to the plain error branch.
            If cFTP.ErrorFTP.Contains("certificate is invalid according to the validation procedure") OrElse cFTP.ErrorFTP.Contains("Das Remotezertifikat ist laut Validierungsverfahren ungültig") Then

                If C_MssgBox.Meldung("SI-GL-27", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then

                    ' On a successful retry the check is not reset here, so it stays removed after
                    ' CheckFTP returns True.
                    C_WebService.RemoveCertificateCheck()

                    If Not cFTP.CheckAccessFTP(C_SharedData.WindowsTempPath) Then
                        C_MssgBox.Meldung("FE-G1-32{" & cFTP.ErrorFTP & "}", ucMssgBoxTyp.Fehler, "", "")
                        GoTo PrepareExit
                    End If
                Else
                    ' The user declined the retry, so the check is restored before returning
                    ' False.
                    C_WebService.ResetCertifikateCheck()
                    GoTo PrepareExit
                End If

            Else
                C_MssgBox.Meldung("FE-G1-32{" & cFTP.ErrorFTP & "}", ucMssgBoxTyp.Fehler, "", "")
                GoTo PrepareExit

            End If

        End If

        'Verzeichnis vorhanden
        If uctFtpDir.Value <> "" Then
            If Not cFTP.DirectoryExists(uctFtpDir.Value) Then
                ' The error names the missing directory ahead of the client's error text.
                C_MssgBox.Meldung("FE-G1-32{ Verzeichnis [" & uctFtpDir.Value & "] " & vbNewLine & cFTP.ErrorFTP & "}", ucMssgBoxTyp.Fehler, "", "")
                GoTo PrepareExit
            End If
        End If

        bolOK = True

PrepareExit:
        Return bolOK

    End Function

    ''' <summary>
    ''' Writes at once, outside edit mode, and is enabled only when ID_Item &gt; 0. For ID_Item 42
    ''' the filter reads "WHERE ID=042".
    ''' </summary>
    Private Sub bciDeactive_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciDeactive.ItemClick

        DorlaVex.C_Data.ExecuteSQL("UPDATE EINST_FTP SET UNZULASSIG =" & If(bciDeactive.Checked, "1", "0") & " WHERE ID=0" & CStr(ID_Item))
        bolChange = True

    End Sub

    ''' <summary>
    ''' Lets the user pick another EINST_FTP row from a grid. The rows shown have a different
    ''' property name and the same user filter. Three property names are swapped for localized
    ''' captions (keys 1424, 1869 and 3526), and the column headers use the control captions.
    ''' </summary>
    Private Sub bbiKopieren_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKopieren.ItemClick

        Dim collReplaceText As Collection = C_Loc.LoadColString(1, "327,3526,1869,1424", "")

        'SQL Statement
        Dim strSql As String = "SELECT EINST_FTP.ID " &
                               " , CASE WHEN EINST_FTP.PROPERTY_NAME='PFAD_MOBILNG'  THEN '" & Replace(CStr(collReplaceText("1424")), "'", "''") & "' " &
                                    " WHEN EINST_FTP.PROPERTY_NAME='PFAD_STEH'  THEN '" & Replace(CStr(collReplaceText("1869")), "'", "''") & "' " &
                                    " WHEN EINST_FTP.PROPERTY_NAME='PFAD_STEH_STAMMDATEN'  THEN '" & Replace(CStr(collReplaceText("3526")), "'", "''") & "' " &
                               " ELSE EINST_FTP.PROPERTY_NAME END [FTP] " &
                               " , EINST_FTP.URL_PATH [" & uctUrl.ValueCaption & "]" &
                               " , EINST_FTP.USERNAME [" & uctUserName.ValueCaption & "]" &
                               " FROM EINST_FTP " &
                               " WHERE EINST_FTP.PROPERTY_NAME <> '" & Replace(strPropertyName, "'", "''") & "'" &
                               If(ID_User <> 0, " AND EINST_FTP.ID_USERS =0" & CStr(ID_User), "")

        'Auswahl aus Grid
        Dim idMitarbeiter As String = ""
        ' The selection is used only when the grid returns True with a numeric id.
        If C_Position.GridHelp(Me, CStr(collReplaceText("327")), idMitarbeiter, strSql) AndAlso (idMitarbeiter <> "") AndAlso IsNumeric(idMitarbeiter) Then

            Dim dtMenuDetail As DataTable = DorlaVex.C_Data.Table("SELECT EINST_FTP.ID, EINST_FTP.URL_PATH, EINST_FTP.USERNAME, EINST_FTP.PASSWORD " &
                                                                           ", EINST_FTP.DIRECTORY " &
                                                                           ", ISNULL(EINST_FTP.USE_SSL,0) AS USE_SSL " &
                                                                           ", ISNULL(EINST_FTP.PASSIVE_MODE,0) AS PASSIVE_MODE " &
                                                                           ", ISNULL(EINST_FTP.USE_SFTP,0) AS USE_SFTP " &
                                                                           ", ISNULL(EINST_FTP.UNZULASSIG,0) AS UNZULASSIG " &
                                                                    " FROM EINST_FTP " &
                                                                    " WHERE EINST_FTP.ID = 0" & idMitarbeiter)

            If dtMenuDetail.Rows.Count > 0 Then
                ' Switches to edit mode if the form is in view mode, so the copied values can then
                ' be saved or cancelled.
                If bbiBearbeiten.Enabled Then
                    EnableButtons(False)
                End If

                uctUrl.Value = dtMenuDetail.Rows(0)("URL_PATH").ToString
                uctUserName.Value = dtMenuDetail.Rows(0)("USERNAME").ToString
                uctUserPsw.Value = dtMenuDetail.Rows(0)("PASSWORD").ToString
                uctFtpDir.Value = dtMenuDetail.Rows(0)("DIRECTORY").ToString
                uccPassiveMode.ValueChecked = CBool(dtMenuDetail.Rows(0)("PASSIVE_MODE"))
                uccSSL.ValueChecked = CBool(dtMenuDetail.Rows(0)("USE_SSL"))
                uccSFTP.ValueChecked = CBool(dtMenuDetail.Rows(0)("USE_SFTP"))
                ' The deactivate state of the source row is not copied.
                bciDeactive.Checked = False

                uctUrl.Focus()

            End If

            dtMenuDetail = Nothing

        End If
    End Sub

End Class
