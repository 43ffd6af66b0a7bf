' Shows a modal editor for one custom menu group, identified by a group tag, and tells the caller
' whether anything changed. Run stores the action and tag, loads the form strings and the custom
' action menu, and fills the controls from the CUSTOM_MENU row through RefreshData. It then
' switches the form to browse mode with EnableButtons(True), restores the layout and blocks on
' ShowDialog. The name and the current strGroupTag are copied back to the ByRef arguments only
' when bolChange is set after the dialog closes.
Partial Public Class F_MenuNBG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMenuDx As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' Returns bolChange; when it is False, pGroupTagByRef and pNameByRef keep the values the
    ''' caller passed in.
    ''' </summary>
    Public Function Run(ByVal pAction As String, ByRef pGroupTagByRef As String, ByRef pNameByRef As String) As Boolean
        strAction = pAction
        strGroupTag = pGroupTagByRef
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()
        RefreshData()
        EnableButtons(True)
        LanviVo.C_Position.LoadFormDX(Me)
        Me.ShowDialog()
        If bolChange Then
            pNameByRef = uctName.Value
            pGroupTagByRef = strGroupTag
        End If
        Return bolChange
    End Function

    ''' <summary>
    ''' True means browse mode: gcMain is disabled, edit and close are enabled, and save, cancel and
    ''' the image buttons are disabled. False inverts all of this, and the tile buttons also need
    ''' uccForTile to be checked.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, Me.gcMain)
        bbiBearbeiten.Enabled = Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value
        sbGroup16Add.Enabled = Not Value
        sbGroup16Del.Enabled = Not Value
        sbGroup32Add.Enabled = Not Value
        sbGroup32Del.Enabled = Not Value
        sbTileAdd.Enabled = Not Value And uccForTile.ValueChecked
        sbTileDel.Enabled = Not Value And uccForTile.ValueChecked
        If Value Then
            gcMain.Focus()
        End If
    End Sub

    Private Sub RefreshData()
        Dim dt As DataTable
        ' Single quotes in the tag are doubled before it goes into the SQL literal, so O'Neil
        ' becomes O''Neil; only the first returned row is used.
        dt = DorlaVex.C_Data.Table("SELECT ID , TEXT ,FUR_TILE, NAME_IMG_16,IMG_16,NAME_IMG_32,IMG_32,NAME_IMG_128,IMG_128,COLOR, LIZENZ_ANZAHL   FROM CUSTOM_MENU WHERE GROUP_TAG='" & Replace(strGroupTag, "'", "''") & "'")
        If dt.Rows.Count > 0 Then
            uctName.Value = dt.Rows(0)("TEXT").ToString()
            ucnLizenzAnzahl.Value = dt.Rows(0)("LIZENZ_ANZAHL").ToString()
            uctImageGroup16.Value = dt.Rows(0)("NAME_IMG_16").ToString
            uctImageGroup32.Value = dt.Rows(0)("NAME_IMG_32").ToString
            uctImageTile.Value = dt.Rows(0)("NAME_IMG_128").ToString
            uccForTile.ValueChecked = CBool(dt.Rows(0)("FUR_TILE"))
            uccForTile_ValueChanged()
            ' COLOR holds R,G,B, so "51,102,153" splits into three parts and gives
            ' FromArgb(51,102,153); any other part count leaves the colour unchanged.
            If dt.Rows(0)("COLOR").ToString <> "" Then
                Dim arrColor() As String
                arrColor = Split(dt.Rows(0)("COLOR").ToString, ",")
                If arrColor.Length = 3 Then
                    cpeFarbe.Color = Color.FromArgb(CInt(arrColor(0)), CInt(arrColor(1)), CInt(arrColor(2)))
                End If
            Else
                cpeFarbe.Color = Color.FromArgb(51, 102, 153)
            End If
            ' An image is shown only when its name is non-empty and its blob is not DBNull;
            ' otherwise the picture edit keeps its earlier value.
            If uctImageTile.Value <> "" Then
                If Not IsDBNull(dt.Rows(0)("IMG_128")) Then
                    peImgTile.EditValue = dt.Rows(0)("IMG_128")
                End If
            End If
            If uctImageGroup32.Value <> "" Then
                If Not IsDBNull(dt.Rows(0)("IMG_32")) Then
                    peImgGr32.EditValue = dt.Rows(0)("IMG_32")
                End If
            End If

            If uctImageGroup16.Value <> "" Then
                If Not IsDBNull(dt.Rows(0)("IMG_16")) Then
                    peImgGr16.EditValue = dt.Rows(0)("IMG_16")
                End If
            End If
        Else
            ' With no row for the tag, every field is cleared and the colour falls back to the
            ' same default 51,102,153.
            uctName.Value = ""
            ucnLizenzAnzahl.Value = ""
            uctImageGroup16.Value = ""
            uctImageGroup32.Value = ""
            uctImageTile.Value = ""
            uccForTile.ValueChecked = False
            uccForTile_ValueChanged()
            peImgGr32.EditValue = Nothing
            peImgGr16.EditValue = Nothing
            peImgTile.EditValue = Nothing
            cpeFarbe.Color = Color.FromArgb(51, 102, 153)
        End If
        dt = Nothing
    End Sub

End Class
