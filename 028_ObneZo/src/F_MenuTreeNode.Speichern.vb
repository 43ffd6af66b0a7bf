' Edits one entry of the CUSTOM_MENU table, which is a menu node with its command, parameters,
' working directory, tile image, colour and optional SQL command. RefreshData loads the row for
' the selected tree node's tag into the controls. EnableButtons switches between a read-only view
' and edit mode. The save handler inserts a new row when strAction is NEW_NODE or NEW_SUBNODE and
' then updates every column. The cancel handler reloads from the database, and the remaining
' handlers test-run the command or pick a 128×128 tile image.
Imports DevExpress.XtraBars.Ribbon
Imports LanviVo
Imports WfpLocCore.C_Loc
Imports JalviVia.C_Layout
Imports DorlaVex.C_Data
Partial Public Class F_MenuTreeNode
    Inherits RibbonForm

    ''' <summary>
    ''' Value True means view mode, where only Bearbeiten and Close are enabled; False means edit
    ''' mode, where the inputs and the save and cancel buttons are enabled and Bearbeiten and Close
    ''' are disabled.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcMain)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcVerzeichnisse)
        bbiAbfragePrufen.Enabled = Not Value
        bbiBearbeiten.Enabled = Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        sbChooseExe.Enabled = Not Value
        sbChooseDir.Enabled = Not Value
        cmbParameters.Enabled = Not Value
        bbiClose.Enabled = Value
        ' The tile image buttons also need the for-tile box checked, so in edit mode with tiles
        ' off they stay disabled.
        sbTileAdd.Enabled = Not Value And uccForTile.ValueChecked
        sbTileDel.Enabled = Not Value And uccForTile.ValueChecked
        ' Read-only is cleared first so BackColor gives the editable colour, which is then reused
        ' as the read-only colour so the box looks the same in both modes.
        tbParameter.Properties.ReadOnly = False
        Dim tmpBackColor As Color = tbParameter.BackColor
        tbParameter.Properties.ReadOnly = Value
        tbParameter.Properties.AllowFocused = Not Value
        tbParameter.Properties.AppearanceReadOnly.BackColor = tmpBackColor
        ' In view mode focus moves to the group, away from the parameter box that just lost
        ' AllowFocused.
        If Value Then
            gcMain.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Fills the controls from the CUSTOM_MENU row whose NODE_TAG equals the selected node's tag,
    ''' or clears them when there is no such row.
    ''' </summary>
    Private Sub RefreshData()

        ' With no node selected the condition 1<>1 matches nothing, so the Else branch clears the
        ' form.
        Dim StrSql As String = "SELECT ID,NODE_TAG , FORM_NAME , TEXT,COMMAND,COMMAND_PARAM, WORKING_DIRECTORY,  FUR_TILE, MULTISELECT , NAME_IMG_128,IMG_128,COLOR,SQL_COMMAND, WAIT_FOR_EXIT , REFRESH_DATA ,LDNR   FROM CUSTOM_MENU WHERE " & If(Me.tlNode Is Nothing, " 1<>1", "NODE_TAG='" & tlNode.Tag & "'")

        ' Tag, module-form and image values are reset up front because the found-row branch does
        ' not set all of them in every case.
        Me.uctTagName.Value = ""
        Me.uchModuleForm.Value = ""
        Me.uchModuleForm.ValueID = ""
        Me.uchModuleForm.ValueLong = ""
        Me.peImgTile.EditValue = Nothing


        Dim dtb As DataTable = Table(StrSql)
        If dtb.Rows.Count > 0 Then
            Me.uctName.Value = dtb.Rows(0)("TEXT").ToString()
            Me.uctCommand.Value = dtb.Rows(0)("COMMAND").ToString()
            Me.tbParameter.Text = dtb.Rows(0)("COMMAND_PARAM").ToString()
            Me.uctWorkingDir.Value = dtb.Rows(0)("WORKING_DIRECTORY").ToString()
            Me.uctTagName.Value = dtb.Rows(0)("NODE_TAG").ToString()
            Me.uctImageTile.Value = dtb.Rows(0)("NAME_IMG_128").ToString()
            Me.uccAllowMultiSelect.ValueChecked = If(CBool(dtb.Rows(0)("MULTISELECT")), True, False)
            Me.uccWaitProcess.ValueChecked = If(CBool(dtb.Rows(0)("WAIT_FOR_EXIT")), True, False)
            Me.uccRefreshData.ValueChecked = If(CBool(dtb.Rows(0)("REFRESH_DATA")), True, False)
            Me.ucnLDNR.Value = dtb.Rows(0)("LDNR").ToString()
            Me.uccForTile.ValueChecked = If(CBool(dtb.Rows(0)("FUR_TILE")), True, False)
            ' COLOR is stored as "R,G,B", the same format the save writes; a value without exactly
            ' three parts leaves the colour picker unchanged, and an empty value gets the default
            ' 255,204,102.
            If dtb.Rows(0)("COLOR").ToString() <> "" Then
                Dim tmpAr() As String = Split(dtb.Rows(0)("COLOR").ToString(), ",")
                If tmpAr.Length = 3 Then
                    cpeFarbe.Color = Color.FromArgb(tmpAr(0), tmpAr(1), tmpAr(2))
                End If
            Else
                cpeFarbe.Color = Color.FromArgb(255, 204, 102)
            End If
            ' The image is only shown when a file name is stored and IMG_128 is not DBNull.
            If Me.uctImageTile.Value <> "" Then
                If Not IsDBNull(dtb.Rows(0)("IMG_128")) Then
                    peImgTile.EditValue = dtb.Rows(0)("IMG_128")
                End If
            End If

            Me.meSQLCommand.Text = dtb.Rows(0)("SQL_COMMAND").ToString()

            ' FORM_NAME holds a module ID. It is looked up in the module data source, whose KURZ,
            ' ID and LANG columns fill the module chooser; with no match the chooser stays empty.
            If dtb.Rows(0)("FORM_NAME").ToString <> "" Then

                Dim FORM_NAME As String = dtb.Rows(0)("FORM_NAME").ToString

                StrSql = Modul_ValueDataSource_SQL()
                If StrSql <> "" Then
                    Dim dtbT As DataTable = Table(StrSql)
                    For i As Integer = 0 To dtbT.Rows.Count - 1
                        If dtbT.Rows(i)("ID").ToString = FORM_NAME Then
                            Me.uchModuleForm.Value = dtbT.Rows(i)("KURZ").ToString()
                            Me.uchModuleForm.ValueID = dtbT.Rows(i)("ID").ToString()
                            Me.uchModuleForm.ValueLong = dtbT.Rows(i)("LANG").ToString()

                            Exit For
                        End If
                    Next
                    dtbT = Nothing
                End If
            End If
        Else
            Me.uctName.Value = ""
            Me.uctCommand.Value = ""
            Me.tbParameter.Text = ""
            Me.uctWorkingDir.Value = ""
            Me.uctImageTile.Value = ""
            Me.ucnLDNR.Value = ""
            Me.uccWaitProcess.ValueChecked = False
            Me.uccRefreshData.ValueChecked = False
            Me.uccForTile.ValueChecked = False
            Me.uccAllowMultiSelect.ValueChecked = False
            cpeFarbe.Color = Color.FromArgb(255, 204, 102)
            Me.meSQLCommand.Text = ""

        End If

        ' The directories option is derived from the data: it is checked exactly when an SQL
        ' command exists, and the SQL box is read-only when empty.
        Me.uccVerzeichnisse.ValueChecked = Me.meSQLCommand.Text <> ""
        dtb = Nothing
        Me.meSQLCommand.ReadOnly = (Me.meSQLCommand.Text = "")
        ' The change handlers are called directly so they run against the values just loaded.
        uccWaitProcess_ValueChanged()
        uccVerzeichnisse_ValueChanged()
        uccForTile_ValueChanged()

    End Sub

    ''' <summary>
    ''' Saves the form. New nodes are first inserted with a few columns, then one UPDATE writes
    ''' every column for both new and existing rows.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Required fields in both groups and, if present, the SQL command's syntax must pass
        ' before anything is written.
        If Not C_Layout.RequiredCheckDX("", Me.gcMain) Then Exit Sub
        If Not C_Layout.RequiredCheckDX("", Me.gcVerzeichnisse) Then Exit Sub

        If Me.meSQLCommand.Text <> "" Then
            If Not CheckSyntax() Then Exit Sub
        End If

        Dim InsertNodeTag As Integer = 0

        If strAction = "NEW_SUBNODE" Then
            ' LIKE 'CN___' plus the parent tag matches tags of the form CN + two characters +
            ' underscore + parent tag, and MAX picks the highest existing child.
            Dim tmpNr As String = Table(" SELECT  MAX(NODE_TAG) FROM CUSTOM_MENU WHERE GROUP_TAG ='" & strGroupTag & "' AND NODE_TAG LIKE 'CN___" & tlNode.Tag & "'")(0)(0).ToString
            If tmpNr = "" Then
                tmpNr = "01"
            Else
                ' Characters 2–3 are the running number, so with a maximum of CN07_X this gives
                ' "07", then 8, padded to "08", and the new tag is CN08_X; with no children it
                ' starts at "01".
                tmpNr = tmpNr.Substring(2, 2)
                tmpNr = CDbl(tmpNr) + 1
                If CDbl(tmpNr) < 10 Then tmpNr = "0" & tmpNr
            End If

            ' Stays the literal NULL in the SQL when the parent tag has no row.
            Dim ParentID As String = "NULL"

            Dim dtbTmp As DataTable = Table("SELECT ID FROM CUSTOM_MENU WHERE NODE_TAG = '" & tlNode.Tag & "'")
            If dtbTmp.Rows.Count > 0 Then ParentID = CType(dtbTmp.Rows(0).Item(0), String)
            dtbTmp = Nothing
            strNodeTag = "CN" & tmpNr & "_" & tlNode.Tag
            ' The trailing SELECT SCOPE_IDENTITY returns the identity of the new row. Its ID then
            ' selects the row for the full UPDATE below.
            InsertNodeTag = Table("INSERT INTO CUSTOM_MENU (NODE_TAG,GROUP_TAG,ID_PARENT,TEXT,COMMAND,COMMAND_PARAM)  VALUES " &
                               "('" & strNodeTag & "','" & strGroupTag & "'," & ParentID & ",'" & Replace(Me.uctName.Value, "'", "''") & "'," &
                               IIf(Me.uctCommand.Value = "", "NULL", "'" & Replace(uctCommand.Value, "'", "''") & "'") & "," & IIf(Me.tbParameter.Text = "", "NULL", "'" & Replace(Me.tbParameter.Text, "'", "''") & "'") & ")" &
                               "  SELECT SCOPE_IDENTITY() ").Rows(0)(0)
            ' After inserting, the action becomes EDIT_NODE so a further save updates this row
            ' instead of inserting a second one.
            AddRights(strNodeTag)
            strAction = "EDIT_NODE"
        ElseIf strAction = "NEW_NODE" Then
            ' Same numbering as for sub-nodes, but root nodes are suffixed with the group tag, get
            ' IS_ROOT=1 and have no parent.
            Dim tmpNr As String = Table(" SELECT MAX(NODE_TAG) FROM CUSTOM_MENU WHERE GROUP_TAG ='" & strGroupTag & "' AND NODE_TAG LIKE  'CN___" & strGroupTag & "' ")(0)(0).ToString
            If tmpNr = "" Then
                tmpNr = "01"
            Else
                tmpNr = tmpNr.Substring(2, 2)
                tmpNr = CDbl(tmpNr) + 1
                If CDbl(tmpNr) < 10 Then tmpNr = "0" & tmpNr
            End If
            strNodeTag = "CN" & tmpNr & "_" & strGroupTag
            InsertNodeTag = Table("INSERT INTO CUSTOM_MENU (NODE_TAG,GROUP_TAG,ID_PARENT,TEXT,IS_ROOT,COMMAND,COMMAND_PARAM)  VALUES " &
               "('" & strNodeTag & "','" & strGroupTag & "',NULL,'" & Replace(Me.uctName.Value, "'", "''") & "',1," &
               IIf(Me.uctCommand.Value = "", "NULL", "'" & Replace(uctCommand.Value, "'", "''") & "'") & "," & IIf(Me.tbParameter.Text = "", "NULL", "'" & Replace(Me.tbParameter.Text, "'", "''") & "'") & ")" &
               "  SELECT SCOPE_IDENTITY() ").Rows(0)(0)

            AddRights(strNodeTag)
            strAction = "EDIT_NODE"

        ElseIf strAction <> "EDIT_NODE" Then
            ' Any action other than the two new-node actions and EDIT_NODE saves nothing.
            Exit Sub
        End If

        Dim whereClause As String = " 1=0 "
        ' InsertNodeTag is only non-zero right after an insert, so an edit finds its row by group
        ' and node tag, and a new row by its ID.
        If InsertNodeTag = 0 Then
            whereClause = " CUSTOM_MENU.GROUP_TAG ='" & strGroupTag & "' AND CUSTOM_MENU.NODE_TAG ='" & strNodeTag & "'"
        Else
            ' The leading 0 keeps the number unchanged as a numeric literal, for example ID 57
            ' gives "CUSTOM_MENU.ID = 057".
            whereClause = " CUSTOM_MENU.ID = 0" & InsertNodeTag
        End If

        ' Empty text fields are written as NULL, the colour as "R,G,B", flags as 1/0, and the
        ' image as a binary parameter that is DBNull when no image is set. SQL_COMMAND is always
        ' cleared here.
        ExecuteSQL(" UPDATE CUSTOM_MENU Set  TEXT ='" & Replace(Me.uctName.Value, "'", "''") & "', COMMAND =" & IIf(Me.uctCommand.Value = "", "NULL", "'" & Replace(Me.uctCommand.Value, "'", "''") & "'") & "," &
                  " COMMAND_PARAM =" & IIf(Me.tbParameter.Text = "", "NULL", "'" & Replace(Me.tbParameter.Text, "'", "''") & "'") & "," &
               " WORKING_DIRECTORY=" & IIf(Me.uctWorkingDir.Value = "", "NULL", "'" & Replace(Me.uctWorkingDir.Value, "'", "''") & "'") & "," &
               " NAME_IMG_128=" & IIf(Me.uctImageTile.Value = "", "NULL", "'" & Replace(Me.uctImageTile.Value, "'", "''") & "'") & "," &
               " FORM_NAME =" & If(Me.uchModuleForm.Value = "", "NULL", "'" & Replace(Me.uchModuleForm.Value, "'", "''") & "'") & "," &
               " COLOR=" & If(cpeFarbe.Color.IsEmpty, "NULL", "'" & Me.cpeFarbe.Color.R & "," & Me.cpeFarbe.Color.G & "," & Me.cpeFarbe.Color.B & "'") & "," &
               " IMG_128 = @logo, " &
               " FUR_TILE=" & IIf(uccForTile.ValueChecked, 1, 0) &
                       " ,MULTISELECT=" & IIf(uccAllowMultiSelect.ValueChecked, 1, 0) &
                  " ,WAIT_FOR_EXIT=" & IIf(uccWaitProcess.ValueChecked, 1, 0) &
                  " ,REFRESH_DATA=" & IIf(uccRefreshData.ValueChecked, 1, 0) &
                  " ,LDNR=" & If(ucnLDNR.Value = "", "NULL", ucnLDNR.Value) &
               ",SQL_COMMAND = NULL " &
               " WHERE  " & whereClause,
                   DorlaVex.C_Data.ParBindVarBinary("@logo", If(Me.peImgTile.EditValue IsNot Nothing, peImgTile.EditValue, DBNull.Value)))

        ' The SQL command is written separately through an NVARCHAR parameter, so clearing the
        ' text in the form leaves the column NULL.
        If Me.meSQLCommand.Text <> "" Then ExecuteSQL(" UPDATE CUSTOM_MENU SET SQL_COMMAND = @SQLCMD  WHERE  " & whereClause, DorlaVex.C_Data.ParBindNVarCh("@SQLCMD", meSQLCommand.Text.Length, meSQLCommand.Text))

        ' Marks that data changed; the cancel handler resets it to False.
        bolChange = True

        Me.uctTagName.Value = strNodeTag
        EnableButtons(True)

    End Sub
    ''' <summary>
    ''' Gives the new node tag read and write access on ACL_TREEVIEW for levels 0 to 4, and a
    ''' USERS_TREEVIEW entry for the current user.
    ''' </summary>
    Private Sub AddRights(newNodeTag As String)

        C_Layout.ExecuteFormatSQL("ACL_TREEVIEW", "ID", "", {{"TREEVIEW", newNodeTag}, {"LESEN_0", 1}, {"SCHREIBEN_0", 1}, {"LESEN_1", 1}, {"SCHREIBEN_1", 1}, {"LESEN_2", 1}, {"SCHREIBEN_2", 1}, {"LESEN_3", 1}, {"SCHREIBEN_3", 1}, {"LESEN_4", 1}, {"SCHREIBEN_4", 1}})
        C_Layout.ExecuteFormatSQL("USERS_TREEVIEW", "ID", "", {{"TREEVIEW", newNodeTag}, {"LESEN", 1}, {"SCHREIBEN", 1}, {"ID_USERS", C_SharedData.ID_User}})

        C_Rights.IsNodeReadOnly("")
        C_Rights.IsNodeVisible("")
    End Sub
    ''' <summary>
    ''' Discards unsaved edits by reloading the stored row and returning to view mode.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bolChange = False
        RefreshData()
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Passes the form to C_Position.SaveFormDX on every close.
    ''' </summary>
    Private Sub F_MainMenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

    ''' <summary>
    ''' Test-runs the configured command with its parameters and reports any start failure in a
    ''' message box.
    ''' </summary>
    Private Sub bbiCheckAction_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCheckAction.ItemClick
        If uctCommand.Value = "" Then Exit Sub

        ' The parameters shown in the error message are the raw text, not this converted value.
        Dim Parameter As String = C_Comm.SpecialStrUpd(Me.tbParameter.Text)
        Try
            Dim p As New Process
            p.StartInfo.FileName = Me.uctCommand.Value
            If Parameter <> "" Then p.StartInfo.Arguments = Parameter

            ' If the path cannot be parsed, FileInfo throws, fileIsExec stays False, and the
            ' command goes through the shell branch.
            Dim fileIsExec As Boolean = False
            Try
                Dim tmpFI As New IO.FileInfo(uctCommand.Value)
                Dim tmpExist As Boolean = tmpFI.Exists
                fileIsExec = tmpFI.Extension.ToLower = ".exe"
            Catch ex As Exception
            End Try
            ' An .exe is started directly in the configured working directory, and the wait option
            ' decides whether this handler blocks until the process ends.
            If fileIsExec Then
                p.StartInfo.UseShellExecute = False
                p.StartInfo.RedirectStandardOutput = True
                p.StartInfo.WorkingDirectory = Me.uctWorkingDir.Value
                p.Start()
                ' Standard output is redirected, so it is read asynchronously here and is not
                ' shown anywhere.
                p.BeginOutputReadLine()
                If uccWaitProcess.ValueChecked Then p.WaitForExit()
                p.Close()
            Else
                ' Anything else is opened through the shell with the "open" verb, so a document
                ' starts in its associated program; no working directory is set on this path.
                Dim ProcessInfo As New ProcessStartInfo With {
          .FileName = uctCommand.Value,
          .UseShellExecute = True,
          .Verb = "open"
        }
                If Parameter <> "" Then ProcessInfo.Arguments = Parameter
                Process.Start(ProcessInfo)
            End If
        Catch ex As Exception
            ' Curly braces in the command and parameters are shown as square brackets in the error
            ' text.
            Dim tmpCMD As String = Replace(Replace(uctCommand.Value, "{", "["), "}", "]")
            Dim tmpParam As String = Replace(Replace(tbParameter.Text, "{", "["), "}", "]")
            C_MssgBox.ucMssgBox(lcCommand.Text & ":" & vbCrLf & tmpCMD & vbCrLf & IIf(tmpParam <> "", lcParameter.Text & ":" & vbCrLf & tmpParam & vbCrLf, "") & vbCrLf & vbCrLf & ex.ToString, ucMssgBoxTyp.Critical, "", "")
        End Try
    End Sub

#Region "BildTile"
    ''' <summary>
    ''' Loads a tile image that must be exactly 128×128; only the file name and the image bytes are
    ''' kept, and both are stored on save.
    ''' </summary>
    Private Sub sbTile_Click(sender As Object, e As EventArgs) Handles sbTileAdd.Click
        ' The dialog title is the localized string 1279.
        Dim dctLocalize As Collection = LoadColString(0, "1279", "")
        ofdImage.FileName = ""
        ofdImage.Title = dctLocalize("1279")
        ofdImage.Filter = "Alle|*.bmp;*.jpg;*.gif;*.png|Bitmap|*.bmp|Jpeg|*.jpg|GIF|*.gif|PNG|*.png"

        If ofdImage.ShowDialog = DialogResult.OK Then
            uctImageTile.Value = ofdImage.FileName
            ' The file is read fully into memory before decoding, so the image does not hold the
            ' file open.
            Using fs As New IO.MemoryStream(IO.File.ReadAllBytes(uctImageTile.Value))
            Using imgBild1 As Image = Image.FromStream(fs)
            ' A wrong size shows error FE-G1-04 with the actual width and height and clears both
            ' the name and the image.
            If imgBild1.Width <> 128 Or imgBild1.Height <> 128 Then
                C_MssgBox.Meldung("FE-G1-04{" & imgBild1.Width & "}{" & imgBild1.Height & "}", ucMssgBoxTyp.Critical, "", "")
                uctImageTile.Value = ""
                peImgTile.EditValue = Nothing
                Exit Sub
            End If
            ' The full path is replaced by the bare file name, which is what NAME_IMG_128
            ' receives.
            Dim tmpFI As New IO.FileInfo(uctImageTile.Value)
            uctImageTile.Value = tmpFI.Name

            ' The bytes keep the image's original format, and this byte array is what the save
            ' binds to @logo.
            Dim ImgBer As Byte() = DevExpress.XtraEditors.Controls.ByteImageConverter.ToByteArray(imgBild1, imgBild1.RawFormat)
            peImgTile.EditValue = ImgBer
            End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Clearing both values makes the next save write NULL for NAME_IMG_128 and IMG_128.
    ''' </summary>
    Private Sub sbTileDel_Click(sender As Object, e As EventArgs) Handles sbTileDel.Click
        uctImageTile.Value = ""
        peImgTile.EditValue = Nothing
    End Sub
#End Region

End Class
