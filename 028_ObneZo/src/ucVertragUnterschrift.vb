' A user control that shows and edits one numbered signature slot on a contract header row in
' VERTRAG_KOPF. Run stores the contract id and slot number, loads the users allowed to sign that
' slot, localises the form and calls RefreshData, which reads the slot's columns into the controls
' and returns to read mode. StartEdit switches to edit mode; the caller then uses ValidData and
' SaveData to check and write signer, release flag, image, caption and change date.
' UnterschriftAdd, UnterschriftDel and the confirm checkbox write to the database at once. All SQL
' column names for the slot come from GetColumnName.
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraEditors.Repository
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports WfpCommGeoCore
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports LanreTo

Public Class ucVertragUnterschrift

    Private IdVertragKopf As Integer
    ''' <summary>
    ''' Slot number: 1 selects the unsuffixed columns, any other value selects numbered variants
    ''' built in GetColumnName.
    ''' </summary>
    Private UnterschriftField As Integer
    ''' <summary>
    ''' Signer id as last loaded from the database; SaveData compares it with the picked user to
    ''' detect a change of signer.
    ''' </summary>
    Private IdUserUnterschrift As Integer
    ''' <summary>
    ''' When set, LockControls locks the signer and release controls.
    ''' </summary>
    Private IsSystem As Boolean
    Private colString As Collection
    ''' <summary>
    ''' True while EnableButtons(False) has put the control into edit mode; LockControls reads it.
    ''' </summary>
    Private isEditMode As Boolean
    ''' <summary>
    ''' Ids from VERTRAG_UNTERSCHRIFT_USERS for this slot; an empty list means no restriction at
    ''' all.
    ''' </summary>
    Private listAllowedUser As List(Of Integer) = New List(Of Integer)

    ''' <summary>
    ''' Raised after the current user's stored signature has been copied into the slot.
    ''' </summary>
    Public Event OnCustomAction As DataAction

    ''' <summary>
    ''' Run the modul
    ''' </summary>
    ''' <param name="_IdVertragKopf"></param>
    Public Sub Run(_IdVertragKopf As Integer, _UnterschriftField As Integer)


        IdVertragKopf = _IdVertragKopf
        UnterschriftField = _UnterschriftField

        IdUserUnterschrift = 0
        Dim dtTemp As DataTable

        ' Slot 1 filters on the UNTERSCHRIFT flag; any other slot number filters on
        ' UNTERSCHRIFT_2.
        dtTemp = C_Data.Table($"SELECT VS.ID_USERS  from VERTRAG_UNTERSCHRIFT_USERS VS  where VS.ID_VERTRAG_KOPF = {_IdVertragKopf} AND {If(UnterschriftField = 1, " UNTERSCHRIFT ", " UNTERSCHRIFT_2 ")} = 1 ")
        For iRow = 0 To dtTemp.Rows.Count - 1
            listAllowedUser.Add(dtTemp.Rows(iRow)("ID_USERS"))
        Next


        dtTemp = Nothing



        xtcMain.ShowTabHeader = DevExpress.Utils.DefaultBoolean.True

        C_Loc.LoadFormStrings(Me, "ucVertragUnterschrift")
        ' Keys 2169 and 4856 are read later by ValidData and RefreshData.
        colString = C_Loc.LoadColString(1, "2169,4856")


        ucUnterschrift.Run()


        EnableButtons(True)

        RefreshData()

    End Sub


    ''' <summary>
    ''' Value True means read mode and False edit mode, so isEditMode is its inverse.
    ''' </summary>
    Public Sub EnableButtons(Value As Boolean)

        isEditMode = Not Value

        ' Enables the whole form only in edit mode; the branch below then overrides the caption
        ' and confirm groups by permission.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcForm)


        If Value Then
            ucUnterschrift.EnableUnterschrift(False)
            xtcMain.SelectedTabPage = xtpModeRead

        Else
            If AllowEditUnterschrift() Then
                JalviVia.C_Layout.EnabledGroupBoxDX(True, gcBezeichnung)
                JalviVia.C_Layout.EnabledGroupBoxDX(True, gcConfirm)

                ucUnterschrift.EnableUnterschrift(True)
                xtcMain.SelectedTabPage = xtpModeEdit
            Else
                JalviVia.C_Layout.EnabledGroupBoxDX(False, gcBezeichnung)
                JalviVia.C_Layout.EnabledGroupBoxDX(False, gcConfirm)

                ucUnterschrift.EnableUnterschrift(False)
                xtcMain.SelectedTabPage = xtpModeRead
            End If
        End If


    End Sub


    ''' <summary>
    ''' Expects a VERTRAG_KOPF row for IdVertragKopf; with none, Rows(0) throws.
    ''' </summary>
    Public Sub RefreshData()

        ucUnterschrift.ClearUnterschrift()
        peUnterschrift.EditValue = Nothing


        Dim dtTemp As DataTable

        ' USERS_U resolves the stored signer; USERS_A resolves the current user for the confirm
        ' label, falling back from LANG to KURZ.
        dtTemp = C_Data.Table($"SELECT {GetColumnName("UNTERSCHRIFT")} UNTERSCHRIFT, {GetColumnName("UNTERSCHRIFT_BEZEICHNUNG")}  UNTERSCHRIFT_BEZEICHNUNG " +
                              $", {GetColumnName("ID_USERS_UNTERSCHRIFT")} ID_USERS_UNTERSCHRIFT " +
                              $", {GetColumnName("DATUM_ANDERUNG_UNTERSCHRIFT")} DATUM_ANDERUNG_UNTERSCHRIFT " +
                              $", {GetColumnName("UNTERSCHRIFT_FREIGABE_MANDATORY")} UNTERSCHRIFT_FREIGABE_MANDATORY " +
                              $", {GetColumnName("UNTERSCHRIFT_SYSTEM")} UNTERSCHRIFT_SYSTEM " +
                              " , USERS_U.KURZ USERS_U_KURZ , USERS_U.LANG USERS_U_LANG  , ISNULL(USERS_A.LANG,USERS_A.KURZ) USERS_A_LANG " +
                              " FROM VERTRAG_KOPF " +
                              $" LEFT JOIN USERS USERS_U ON USERS_U.ID = {GetColumnName("ID_USERS_UNTERSCHRIFT")} " +
                              $" LEFT JOIN USERS USERS_A ON USERS_A.ID = {C_SharedData.ID_User} " +
                              " WHERE VERTRAG_KOPF.ID =" + CStr(IdVertragKopf)
                              )

        ' Prefixing "0" turns a NULL (empty string) into 0, e.g. "" becomes "0" and "57" becomes
        ' "057", which is 57.
        IdUserUnterschrift = CInt("0" & dtTemp.Rows(0)("ID_USERS_UNTERSCHRIFT").ToString())

        IsSystem = If(IsDBNull(dtTemp.Rows(0)("UNTERSCHRIFT_SYSTEM")), False, CBool(dtTemp.Rows(0)("UNTERSCHRIFT_SYSTEM")))
        lcBenutzerConfirm.Text = colString("4856") & $" ({dtTemp.Rows(0)("USERS_A_LANG").ToString()})"

        uchBenutzer.ValueID = dtTemp.Rows(0)("ID_USERS_UNTERSCHRIFT").ToString()
        uchBenutzer.Value = dtTemp.Rows(0)("USERS_U_KURZ").ToString()
        uchBenutzer.ValueLong = dtTemp.Rows(0)("USERS_U_LANG").ToString()


        uccFreigabe.ValueChecked = If(IsDBNull(dtTemp.Rows(0)("UNTERSCHRIFT_FREIGABE_MANDATORY")), False, CBool(dtTemp.Rows(0)("UNTERSCHRIFT_FREIGABE_MANDATORY")))


        ' The confirm box counts as ticked whenever a change date is stored.
        uccBenutzerConfirm.ValueChecked = If(IsDBNull(dtTemp.Rows(0)("DATUM_ANDERUNG_UNTERSCHRIFT")), False, True)


        uctBezeichnung.Value = dtTemp.Rows(0)("UNTERSCHRIFT_BEZEICHNUNG").ToString()

        ' A failure while assigning the stored bytes is swallowed and leaves the picture empty.
        Try
            If Not IsDBNull(dtTemp.Rows(0)("UNTERSCHRIFT")) Then

                peUnterschrift.EditValue = dtTemp.Rows(0)("UNTERSCHRIFT")
            End If
        Catch ex As Exception

        End Try
        uctBezeichnung.Value = dtTemp.Rows(0)("UNTERSCHRIFT_BEZEICHNUNG").ToString()

        ' LockControls still sees the mode from before this refresh, since EnableButtons resets it
        ' only afterwards.
        LockControls()
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' System signatures lock signer and release; in edit mode the caption is locked for users not
    ''' allowed to sign.
    ''' </summary>
    Private Sub LockControls()

        uchBenutzer.ValueLock = IsSystem
        uccFreigabe.ValueLock = IsSystem

        If isEditMode Then
            uctBezeichnung.ValueLock = Not AllowEditUnterschrift()
            ucUnterschrift.EnableUnterschrift(AllowEditUnterschrift)

        Else
            uctBezeichnung.ValueLock = False
        End If

    End Sub


    ''' <summary>
    ''' E.g. with the list {4, 9}, user 9 gets True and user 5 False; with an empty list every user
    ''' gets True.
    ''' </summary>
    Public Function AllowEditUnterschrift() As Boolean
        If (listAllowedUser.Count = 0 OrElse listAllowedUser.Contains(C_SharedData.ID_User)) Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Allowed users start from an empty drawing pad; the function always returns True.
    ''' </summary>
    Public Function StartEdit() As Boolean

        If AllowEditUnterschrift() Then
            ucUnterschrift.ClearUnterschrift()
        End If

        EnableButtons(False)

        Return True
    End Function


    ''' <summary>
    ''' Users without permission always pass, because nothing of theirs beyond signer and release is
    ''' saved.
    ''' </summary>
    Public Function ValidData() As Boolean
        If AllowEditUnterschrift() Then
            If Not uccBenutzerConfirm.ValueChecked Then
                C_MssgBox.ucMssgBox("Bestätigen Sie Ihre Benutzerkennung", ucMssgBoxTyp.Fehler, "", "")
                Return False
            End If

            If Not LanviVo.C_Layout.RequiredCheckDX("", gcBezeichnung) Then
                Return False
            End If

            Dim unterschrift As Byte() = Me.ucUnterschrift.GetUnterschrift()

            ' Three bytes or fewer count as no signature; the user must confirm saving without
            ' one, otherwise the edit tab is shown again.
            If IsNothing(unterschrift) OrElse unterschrift.Length <= 3 Then
                If C_MssgBox.Meldung("SI-G1-08{" & colString("2169") & "}", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then
                    xtcMain.SelectedTabPage = xtpModeEdit
                    Return False
                End If
            End If

        End If

        Return True
    End Function

    Public Function SaveData() As Boolean

        ' This runs first, so a changed user wipes the previous image, caption, date and user before the writes below.
        If IdUserUnterschrift <> CInt("0" & uchBenutzer.ValueID) Then
            C_Data.ExecuteSQL($"UPDATE VERTRAG_KOPF SET {GetColumnName("UNTERSCHRIFT")} = NULL, {GetColumnName("UNTERSCHRIFT_BEZEICHNUNG")} = NULL , " +
                              $" {GetColumnName("DATUM_ANDERUNG_UNTERSCHRIFT")} = NULL, {GetColumnName("ID_USERS_UNTERSCHRIFT")} = NULL " +
                              " WHERE ID = " + CStr(IdVertragKopf))

        End If

        ' Stores the current user as signer, not the id picked in uchBenutzer.
        C_Data.Table("UPDATE VERTRAG_KOPF SET " +
                     $" {GetColumnName("ID_USERS_UNTERSCHRIFT")} = {C_SharedData.ID_User} " +
                      $",{GetColumnName("UNTERSCHRIFT_FREIGABE_MANDATORY")} = {If(uccFreigabe.ValueChecked, 1, 0)} " +
                     " WHERE ID =" + CStr(IdVertragKopf))


        ' Image, date and caption are written only for allowed users.
        If AllowEditUnterschrift() Then

            Dim unterschrift As Byte() = Me.ucUnterschrift.GetUnterschrift()
            ' Same three-byte threshold as ValidData; anything shorter stores NULL.
            If Not IsNothing(unterschrift) AndAlso unterschrift.Length > 3 Then
                C_Data.ExecuteSQL($"UPDATE VERTRAG_KOPF Set {GetColumnName("UNTERSCHRIFT")} = @Unt WHERE ID = " & CStr(IdVertragKopf), New SqlParameter() {C_Data.ParBindVarBinary("@Unt", unterschrift)})
            Else
                C_Data.ExecuteSQL($"UPDATE VERTRAG_KOPF SET {GetColumnName("UNTERSCHRIFT")} = NULL WHERE ID = " & CStr(IdVertragKopf))
            End If
            ' Single quotes in the caption are doubled for the SQL literal; an empty caption is
            ' stored as NULL.
            C_Data.Table("UPDATE VERTRAG_KOPF SET " +
                         $" {GetColumnName("DATUM_ANDERUNG_UNTERSCHRIFT")} = GETDATE()" +
                          $",{GetColumnName("UNTERSCHRIFT_BEZEICHNUNG")} = {If(uctBezeichnung.Value = "", "NULL", "N'" & uctBezeichnung.Value.Replace("'", "''") & "'")} " +
                         " WHERE ID =" + CStr(IdVertragKopf))

        End If

        ' Reloads the row so the controls show what was actually written and return to read mode.
        RefreshData()
        Return True

    End Function

    ''' <summary>
    ''' Loads an image or PDF from disk and stores it as the slot's signature straight away,
    ''' stamping the change date; returns False if the dialog is cancelled or the user is not
    ''' allowed.
    ''' </summary>
    Public Function UnterschriftAdd() As Boolean


        If Not AllowEditUnterschrift() Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Fehler, "", "")
            Return False
        End If


        Dim openFileDialog As New OpenFileDialog()

        openFileDialog.Filter = "Image files (*.jpg, *.jpeg, *.jpe, *.jfif, *.png, *.gif) | *.jpg; *.jpeg; *.jpe; *.jfif; *.png; *.gif | PDF files (*.pdf) | *.pdf"

        If openFileDialog.ShowDialog() = DialogResult.OK Then

            Dim fsFilestream As New FileStream(openFileDialog.FileName, FileMode.Open, FileAccess.Read)
            Dim brBin As New BinaryReader(fsFilestream)
            Dim fiFile As New FileInfo(openFileDialog.FileName)
            Dim btImage(CInt(fiFile.Length)) As Byte

            btImage = brBin.ReadBytes(CInt((fiFile.Length)))
            brBin.Close()

            fsFilestream.Close()

            If fiFile.Extension.ToLower = ".pdf" Then
                ' For PDF files the stored bytes are whatever c_convertFile.ToImage returns for
                ' the file.
                btImage = c_convertFile.ToImage(openFileDialog.FileName, btImage)
            End If


            ' Only image and date are written; signer and caption keep their current values.
            C_Data.ExecuteSQL($"UPDATE VERTRAG_KOPF SET {GetColumnName("UNTERSCHRIFT")} = @Unt, {GetColumnName("DATUM_ANDERUNG_UNTERSCHRIFT")} = GETDATE() WHERE ID = " & CStr(IdVertragKopf), New SqlParameter() {C_Data.ParBindVarBinary("@Unt", btImage)})
            RefreshData()

            EnableButtons(True)


            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Clears image, caption, date and signer of the slot in one statement for allowed users, then
    ''' reloads.
    ''' </summary>
    Public Function UnterschriftDel() As Boolean

        If Not AllowEditUnterschrift() Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Fehler, "", "")
            Return False
        End If


        C_Data.ExecuteSQL($"UPDATE VERTRAG_KOPF SET {GetColumnName("UNTERSCHRIFT")} = NULL, {GetColumnName("UNTERSCHRIFT_BEZEICHNUNG")} = NULL, " +
                          $" {GetColumnName("DATUM_ANDERUNG_UNTERSCHRIFT")} = NULL, {GetColumnName("ID_USERS_UNTERSCHRIFT")} = null WHERE ID = " + CStr(IdVertragKopf))
        RefreshData()
        Return True
    End Function

    ''' <summary>
    ''' E.g. slot 1 with "UNTERSCHRIFT_SYSTEM" gives VERTRAG_KOPF.UNTERSCHRIFT_SYSTEM; slot 2 gives
    ''' VERTRAG_KOPF.UNTERSCHRIFT_2_SYSTEM, and "ID_USERS_UNTERSCHRIFT" gives
    ''' VERTRAG_KOPF.ID_USERS_UNTERSCHRIFT_2.
    ''' </summary>
    Private Function GetColumnName(colName As String) As String

        Dim ColumnName As String = ""

        Select Case colName
            Case "UNTERSCHRIFT_FREIGABE_MANDATORY"
                ColumnName = If(UnterschriftField = 1, colName, $"UNTERSCHRIFT_{UnterschriftField}_FREIGABE_MANDATORY")
            Case "UNTERSCHRIFT_SYSTEM"
                ColumnName = If(UnterschriftField = 1, colName, $"UNTERSCHRIFT_{UnterschriftField}_SYSTEM")
            Case "UNTERSCHRIFT_BEZEICHNUNG"
                ColumnName = If(UnterschriftField = 1, colName, $"UNTERSCHRIFT_{UnterschriftField}_BEZEICHNUNG")
            Case Else
                ColumnName = If(UnterschriftField = 1, colName, colName + $"_{UnterschriftField}")
        End Select

        ' The table prefix keeps names unambiguous in queries that also join USERS, which has
        ' UNTERSCHRIFT columns of its own.
        Return "VERTRAG_KOPF." + ColumnName
    End Function


    ''' <summary>
    ''' Supplies the signer lookup: users with UNZULASSIG = 0, narrowed to the allowed list when
    ''' there is one.
    ''' </summary>
    Private Sub uchBenutzer_ValueDataSource() Handles uchBenutzer.ValueDataSource

        Dim SQLCmd As String = "SELECT ID,KURZ,LANG FROM USERS "
        Dim WhereCmd = " UNZULASSIG = 0"

        If listAllowedUser.Count > 0 Then
            Dim ids = ""
            For i = 0 To listAllowedUser.Count - 1
                ids = ids & If(ids = "", "", ",") & listAllowedUser(i)
            Next

            ' The literal 0 is glued to the list, e.g. ids "4,9" gives IN (04,9), where 04 reads
            ' as 4.
            WhereCmd = WhereCmd & $" AND ID IN (0{ids})"

        End If

        SQLCmd &= $"WHERE " & WhereCmd & " ORDER BY KURZ "
        C_Comm.uchSQL(uchBenutzer, SQLCmd)

    End Sub

    ''' <summary>
    ''' A new signer invalidates the drawn signature and caption, so both are cleared and locks are
    ''' recomputed.
    ''' </summary>
    Private Sub uchBenutzer_ValueChanged() Handles uchBenutzer.ValueChanged
        LockControls()
        ucUnterschrift.ClearUnterschrift()
        uctBezeichnung.Value = ""
    End Sub

    ''' <summary>
    ''' Ticking confirm offers to copy the current user's stored signature and caption into the
    ''' slot, written to the database at once.
    ''' </summary>
    Private Sub uccBenutzerConfirm_ValueChanged() Handles uccBenutzerConfirm.ValueChanged
        If uccBenutzerConfirm.ValueChecked Then
            ' Only users who have a stored signature get the offer.
            Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT UNTERSCHRIFT  , UNTERSCHRIFT_BEZEICHNUNG FROM USERS WHERE UNTERSCHRIFT IS NOT NULL AND ID =" & LanviVo.C_SharedData.ID_User)
            If (dt.Rows.Count > 0) Then
                If C_MssgBox.ucMssgBox("Wollen Sie die hinterlegte Unterschrift laden?", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
                    C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET " +
                         $" {GetColumnName("DATUM_ANDERUNG_UNTERSCHRIFT")} = GETDATE()" +
                         $",{GetColumnName("UNTERSCHRIFT_BEZEICHNUNG")} = USERS.UNTERSCHRIFT_BEZEICHNUNG " +
                         $",{GetColumnName("UNTERSCHRIFT")} = USERS.UNTERSCHRIFT " +
                         " FROM VERTRAG_KOPF  LEFT JOIN USERS ON USERS.ID =" & C_SharedData.ID_User & " WHERE VERTRAG_KOPF.ID =" & CStr(IdVertragKopf))
                    RaiseEvent OnCustomAction(UnterschriftField, "UNTERSCHRIFT_COPY")
                End If
            End If

        End If
    End Sub

End Class
