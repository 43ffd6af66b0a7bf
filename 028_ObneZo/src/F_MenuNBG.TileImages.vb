' Handles saving, cancelling and image picking on a ribbon form that edits a custom menu group.
' Save branches on strAction. For a new group it works out the next GROUP_TAG, inserts the row,
' writes images and colour to it by its returned identity, adds access rows, then switches to edit
' mode. For an existing group it updates the row found by strGroupTag. The three image pickers
' load a file, check its exact pixel size and put its bytes into a picture editor, from which save
' binds them as binary parameters.
Imports DorlaVex.C_Data
Imports DevExpress.XtraBars
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports ObraBex
Imports DorlaVex

Partial Public Class F_MenuNBG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' If the required-field check fails, the save stops here, before any SQL runs.
        If C_Layout.RequiredCheckDX("", gcMain) = False Then Exit Sub
        Dim strSQL As String
        Dim strLastTag As String
        Dim intIdent As Integer

        Select Case strAction
            Case "NEW_GROUP"
                ' The LIKE pattern 'CG__' matches CG followed by exactly two characters. NODE_TAG
                ' IS NULL limits the search to group rows. With no match, MAX yields NULL, whose
                ' ToString is empty.
                strLastTag = Table(" SELECT MAX(GROUP_TAG) FROM CUSTOM_MENU WHERE GROUP_TAG like 'CG__' AND  NODE_TAG IS NULL")(0)(0).ToString
                If strLastTag = "" Then
                    strLastTag = "01"
                Else
                    ' Late-bound arithmetic gives the next tag. For example, "CG07" gives "07",
                    ' then 8, then "08", so the new tag is "CG08". "CG09" gives 10, which gets no
                    ' leading zero, so the tag is "CG10".
                    strLastTag = strLastTag.Substring(2, 2)
                    strLastTag = strLastTag + 1
                    If strLastTag < 10 Then strLastTag = "0" & strLastTag
                End If
                strGroupTag = "CG" & strLastTag
                ' A comma in the licence count becomes a dot so SQL reads it as a decimal: "2,5"
                ' becomes 2.5. An empty count is stored as NULL. SCOPE_IDENTITY in the same batch
                ' returns the new row's ID, which Table hands back as the first cell.
                strSQL = "INSERT INTO CUSTOM_MENU (NODE_TAG,GROUP_TAG,TEXT,LIZENZ_ANZAHL) VALUES (NULL,'" & strGroupTag & "','" & Replace(uctName.Value, "'", "''") & "'," & If(ucnLizenzAnzahl.Value = "", "NULL", ucnLizenzAnzahl.Value.Replace(",", ".")) & ")    SELECT SCOPE_IDENTITY()"
                intIdent = Table(strSQL).Rows(0)(0)

                ' Image names are stored as file names only, and an empty name is stored as NULL.
                ' The image bytes go in as parameters rather than as text.
                strSQL = " UPDATE CUSTOM_MENU SET " & " NAME_IMG_16=" & IIf(uctImageGroup16.Value = "", "NULL", "'" & Replace(uctImageGroup16.Value, "'", "''") & "'") & "," & " NAME_IMG_32=" & IIf(uctImageGroup32.Value = "", "NULL", "'" & Replace(uctImageGroup32.Value, "'", "''") & "'") & "," & " NAME_IMG_128=" & IIf(uctImageTile.Value = "", "NULL", "'" & Replace(uctImageTile.Value, "'", "''") & "'") & "," & " IMG_128 = @logo128, " & " IMG_16 = @logo16, " & " IMG_32 = @logo32, " & " COLOR="
                Dim colour As String
                ' The colour is saved as an "R,G,B" string, so pure red becomes '255,0,0'. An
                ' empty colour is saved as NULL.
                If Not cpeFarbe.Color.IsEmpty Then colour = "'" & cpeFarbe.Color.R & "," & cpeFarbe.Color.G & "," & cpeFarbe.Color.B & "'" Else colour = "NULL"
                ' The WHERE clause joins "0" to the identity as text, so ID 42 becomes "ID =042",
                ' which SQL reads as 42.
                ExecuteSQL(strSQL & colour & "," & " FUR_TILE=" & IIf(uccForTile.ValueChecked = True, 1, 0) & " WHERE ID =0" & intIdent, ParBindVarBinary("@logo128", peImgTile.EditValue), ParBindVarBinary("@logo16", peImgGr16.EditValue), ParBindVarBinary("@logo32", peImgGr32.EditValue))

                C_Rights.IsNodeReadOnly("")
                C_Rights.IsNodeVisible("")
                ' Switching to EDIT_GROUP makes a second save update this same row instead of
                ' inserting another group.
                strAction = "EDIT_GROUP"

                ' Adds an access row for the new group tag, with LESEN and SCHREIBEN set to 1 for
                ' indices 0 to 4.
                C_Layout.ExecuteFormatSQL("ACL_TREEVIEW",
                                          "ID",
                                          0,
                                          {{"TREEVIEW", strGroupTag}, {"LESEN_0", 1}, {"SCHREIBEN_0", 1}, {"LESEN_1", 1}, {"SCHREIBEN_1", 1}, {"LESEN_2", 1}, {"SCHREIBEN_2", 1}, {"LESEN_3", 1}, {"SCHREIBEN_3", 1}, {"LESEN_4", 1}, {"SCHREIBEN_4", 1}})

                ' Gives the current user read and write rows for the new group.
                C_Layout.ExecuteFormatSQL("USERS_TREEVIEW",
                                          "ID",
                                          0,
                                          {{"TREEVIEW", strGroupTag}, {"LESEN", 1}, {"SCHREIBEN", 1}, {"ID_USERS", C_SharedData.ID_User}})

            ' Relies on strGroupTag already naming the group. The row is found by that tag
            ' together with NODE_TAG IS NULL. Unlike the insert branch, the text is updated here.
            Case "EDIT_GROUP"
                strSQL = " UPDATE CUSTOM_MENU SET TEXT ='" & Replace(uctName.Value, "'", "''") & "', NAME_IMG_16=" & IIf(uctImageGroup16.Value = "", "NULL", "'" & Replace(uctImageGroup16.Value, "'", "''") & "'") & "," & " NAME_IMG_32=" & IIf(uctImageGroup32.Value = "", "NULL", "'" & Replace(uctImageGroup32.Value, "'", "''") & "'") & "," & " NAME_IMG_128=" & IIf(uctImageTile.Value = "", "NULL", "'" & Replace(uctImageTile.Value, "'", "''") & "'") & "," & " LIZENZ_ANZAHL =" & If(ucnLizenzAnzahl.Value = "", "NULL", ucnLizenzAnzahl.Value.Replace(",", ".")) & "," & " IMG_128 = @logo128, " & " IMG_16 = @logo16, " & " IMG_32 = @logo32, " & " COLOR="
                Dim colour As String
                If Not cpeFarbe.Color.IsEmpty Then colour = "'" & cpeFarbe.Color.R & "," & cpeFarbe.Color.G & "," & cpeFarbe.Color.B & "'" Else colour = "NULL"
                ExecuteSQL(strSQL & colour & "," & " FUR_TILE=" & IIf(uccForTile.ValueChecked = True, 1, 0) & " WHERE GROUP_TAG ='" & strGroupTag & "' AND NODE_TAG IS NULL ", ParBindVarBinary("@logo128", peImgTile.EditValue), ParBindVarBinary("@logo16", peImgGr16.EditValue), ParBindVarBinary("@logo32", peImgGr32.EditValue))
            ' Any other action leaves without re-enabling buttons or setting bolChange.
            Case Else
                Exit Sub
        End Select
        EnableButtons(True)
        ' bolChange is True after a save and is cleared again on cancel.
        bolChange = True
    End Sub
    ''' <summary>
    ''' Cancel drops the change flag and reloads the data, throwing away unsaved edits, then leaves
    ''' edit mode.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bolChange = False
        RefreshData()
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Stores the form's position when it closes.
    ''' </summary>
    Private Sub F_MainMenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

#Region "TileImage"
    Private Sub sbTile_Click(sender As Object, e As EventArgs) Handles sbTileAdd.Click
        ofdImage.FileName = ""
        ofdImage.Title = ColString("1279")
        ofdImage.Filter = "Alle|*.bmp;*.jpg;*.gif;*.png|" & "Bitmap|*.bmp|" & "Jpeg|*.jpg|" & "GIF|*.gif|" & "PNG|*.png"
        If ofdImage.ShowDialog() = DialogResult.OK Then
            uctImageTile.Value = ofdImage.FileName

            ' The stream stays open while the image is in use, because Image.FromStream needs it.
            ' That is why the conversion below sits inside both Using blocks.
            Using fs = New IO.FileStream(uctImageTile.Value, IO.FileMode.Open, IO.FileAccess.Read)
            Using img = Image.FromStream(fs)

            ' A wrong size on either side rejects the file, so 128 by 64 fails. The message gets
            ' the actual width and height, and both the name and the picture are cleared. Exit Sub
            ' still disposes both Using objects.
            If Not img.Width = 128 Or Not img.Height = 128 Then
                C_MssgBox.Meldung("FE-G1-04{" & img.Width & "}{" & img.Height & "}", ucMssgBoxTyp.Wichtig, "", "")
                uctImageTile.Value = ""
                peImgTile.EditValue = Nothing
                Exit Sub
            End If

            Dim fi = New IO.FileInfo(uctImageTile.Value)
            uctImageTile.Value = fi.Name
            ' RawFormat keeps the file's own encoding, such as PNG or JPEG, rather than converting
            ' it.
            Dim ba As Byte() = DevExpress.XtraEditors.Controls.ByteImageConverter.ToByteArray(img, img.RawFormat)
            peImgTile.EditValue = ba
            End Using
            End Using
        End If
    End Sub
#End Region

#Region "Group16"
    Private Sub sbGroup16_Click(sender As Object, e As EventArgs) Handles sbGroup16Add.Click
        ofdImage.FileName = ""
        ofdImage.Title = ColString("1280")
        ofdImage.Filter = "Alle|*.bmp;*.jpg;*.gif;*.png|" & "Bitmap|*.bmp|" & "Jpeg|*.jpg|" & "GIF|*.gif|" & "PNG|*.png"
        If ofdImage.ShowDialog() = DialogResult.OK Then
            uctImageGroup16.Value = ofdImage.FileName

            Using fs = New IO.FileStream(uctImageGroup16.Value, IO.FileMode.Open, IO.FileAccess.Read)
            Using img = Image.FromStream(fs)

            If Not img.Width = 16 Or Not img.Height = 16 Then
                C_MssgBox.Meldung("FE-G1-04{" & img.Width & "}{" & img.Height & "}", ucMssgBoxTyp.Wichtig, "", "")
                uctImageGroup16.Value = ""
                peImgGr16.EditValue = Nothing
                Exit Sub
            End If

            Dim fi = New IO.FileInfo(uctImageGroup16.Value)
            uctImageGroup16.Value = fi.Name
            Dim ba As Byte() = DevExpress.XtraEditors.Controls.ByteImageConverter.ToByteArray(img, img.RawFormat)
            peImgGr16.EditValue = ba
            End Using
            End Using
        End If
    End Sub
#End Region

#Region "Group32"
    Private Sub sbGroup32_Click(sender As Object, e As EventArgs) Handles sbGroup32Add.Click
        ofdImage.FileName = ""
        ofdImage.Title = ColString("1281")
        ofdImage.Filter = "Alle|*.bmp;*.jpg;*.gif;*.png|" & "Bitmap|*.bmp|" & "Jpeg|*.jpg|" & "GIF|*.gif|" & "PNG|*.png"
        If ofdImage.ShowDialog() = DialogResult.OK Then
            uctImageGroup32.Value = ofdImage.FileName

            Using fs = New IO.FileStream(uctImageGroup32.Value, IO.FileMode.Open, IO.FileAccess.Read)
            Using img = Image.FromStream(fs)

            If Not img.Width = 32 Or Not img.Height = 32 Then
                C_MssgBox.Meldung("FE-G1-04{" & img.Width & "}{" & img.Height & "}", ucMssgBoxTyp.Wichtig, "", "")
                uctImageGroup32.Value = ""
                peImgGr32.EditValue = Nothing
                Exit Sub
            End If

            Dim fi = New IO.FileInfo(uctImageGroup32.Value)
            uctImageGroup32.Value = fi.Name
            Dim ba As Byte() = DevExpress.XtraEditors.Controls.ByteImageConverter.ToByteArray(img, img.RawFormat)
            peImgGr32.EditValue = ba
            End Using
            End Using
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The colour picker and the tile image buttons are usable only while the tile box is checked.
    ''' Save still writes COLOR and FUR_TILE whatever the box's state.
    ''' </summary>
    Private Sub uccForTile_ValueChanged() Handles uccForTile.ValueChanged
        If uccForTile.ValueChecked = True Then
            cpeFarbe.Enabled = True
            sbTileAdd.Enabled = True
            sbTileDel.Enabled = True
        Else
            cpeFarbe.Enabled = False
            sbTileAdd.Enabled = False
            sbTileDel.Enabled = False
        End If
    End Sub

#Region "Ribbonleiste"
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Entering edit mode disables the normal buttons, then moves focus through the grid to the
    ''' name field.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        gcMain.Focus()
        uctName.Focus()
    End Sub
#End Region

    ''' <summary>
    ''' Clearing both the name and the bytes makes the next save write NULL for NAME_IMG_16.
    ''' </summary>
    Private Sub sbGroup16Del_Click(sender As Object, e As EventArgs) Handles sbGroup16Del.Click
        uctImageGroup16.Value = ""
        peImgGr16.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' Clears the tile image, so the next save writes NULL for NAME_IMG_128.
    ''' </summary>
    Private Sub sbTileDel_Click(sender As Object, e As EventArgs) Handles sbTileDel.Click
        uctImageTile.Value = ""
        peImgTile.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' Clears the 32-pixel image, so the next save writes NULL for NAME_IMG_32.
    ''' </summary>
    Private Sub sbGroup32Del_Click(sender As Object, e As EventArgs) Handles sbGroup32Del.Click
        uctImageGroup32.Value = ""
        peImgGr32.EditValue = Nothing
    End Sub
End Class
