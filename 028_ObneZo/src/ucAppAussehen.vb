' Edits the appearance settings of one user, or of the default layout when the user id is 0. Run
' loads the localized strings, sets up the font-size trackbar, fills every lookup combo through
' ValueData, then copies the stored settings into the editors through RefreshUserLayout. SaveData
' writes the editors back to USERS_LAYOUT. IdUsers, colString and bolChange are shared by all of
' these: the Localize_ helpers and the font caption read colString, and bolChange turns True after
' a save. Changing the mode combo reloads the font fields for that mode and locks or unlocks the
' font group boxes.
Imports DevExpress.XtraGrid.Views.Base

Public Class ucAppAussehen
    ''' <summary>
    ''' A value of 0 selects the default layout row, the one whose ID_USERS is NULL in SaveData.
    ''' </summary>
    Dim IdUsers As Integer
    ''' <summary>
    ''' Only SaveData sets this to True, and nothing shown resets it.
    ''' </summary>
    Dim bolChange As Boolean = False

    ' propertys VIEW
    Private colString As Collection

    Public Function Run(ByVal pIdUsers As Integer) As Boolean

        ' Passing 0 keeps the id already held, for example one set through SetUserID.
        If Not pIdUsers = 0 Then IdUsers = pIdUsers

        '######
        '##### Localize Data
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        ' colString must be loaded before ValueData and RefreshUserLayout run, because the
        ' Localize_ functions and SetFontCaptionValue read from it. Any new colString lookup needs
        ' its id added to this list and to the one in RefreshUserLayout.
        colString = MidetorLocCore.C_Loc.LoadColString(1, "4498,4499,4648,4649,4650,4651,4493", "")
        '######
        '##### Setup Data
        With trcDefaultFontSize.Properties
            ' The trackbar holds the font size times four, so 24..100 covers 6 to 25 points in
            ' quarter-point steps; a value of 33 stands for 8.25.
            .Maximum = 100
            .Minimum = 24
            .SmallChange = 1
            .LargeChange = 4
            .TickFrequency = 4
        End With

        '######
        '##### Refresh Data
        ValueData()
        RefreshUserLayout()

        ' Run does not save anything itself, so this is True only if SaveData already succeeded on
        ' this instance.
        Return bolChange
    End Function

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property SetUserID As Integer
        Set(value As Integer)
            IdUsers = value
        End Set
    End Property
    Sub EnableButtons(ByVal pValue As Boolean)
        ' True makes the page read-only: the group box is disabled and the trackbar is locked.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcAppearance)
        trcDefaultFontSize.ReadOnly = pValue
    End Sub

    Sub RefreshUserLayout()
        ' The licence-only dialog refreshes this page without Run: its strings are loaded here then.
        If colString Is Nothing Then colString = MidetorLocCore.C_Loc.LoadColString(1, "4498,4499,4648,4649,4650,4651,4493", "")
        ' Reads the stored settings of IdUsers and overwrites every editor, including mode, ribbon
        ' and grid options.
        RefreshUserLayout(True, False)
    End Sub
    Sub PreloadDefaultLayout()
        ' Same as a full refresh, but it reads the settings stored under id 0 instead of the
        ' current user.
        RefreshUserLayout(True, True)
    End Sub
    ''' <summary>
    ''' isRefresh True loads the stored row and fills all editors. False comes from a mode change:
    ''' it asks for the row of the currently selected mode and refreshes only the font fields and
    ''' lock state, keeping the user's other unsaved choices. Each path reads Rows(0), so the query
    ''' has to return at least one row.
    ''' </summary>
    Private Sub RefreshUserLayout(isRefresh As Boolean, isPreload As Boolean)
        '####
        '#### Data
        Dim row As DataRow = Nothing
        If isRefresh Then
            If isPreload Then
                row = C_Main_TreeView.LoadAppAppearanceSettings(0).Rows(0)
            Else
                row = C_Main_TreeView.LoadAppAppearanceSettings(IdUsers).Rows(0)
            End If

        Else
            ' The "0" prefix turns an empty ValueID into 0 and leaves digits unchanged, for
            ' example "4" becomes "04", which is 4.
            row = C_Main_TreeView.LoadAppAppearanceSettings(IdUsers, CInt("0" & uchMode.ValueID)).Rows(0)
        End If


        '####
        '#### Checkbox
        If isRefresh Then
            uchMode.ValueID = CInt("0" & row("MODE").ToString)
            uchMode.Value = getApperanceModeValue(CInt("0" & row("MODE").ToString))

            ' Ribbon style lookup rows use the enum name as both ID and text, so the raw column
            ' value serves for both properties.
            uchRibbonStyle.ValueID = row("RIBBON_STYLE").ToString
            uchRibbonStyle.Value = row("RIBBON_STYLE").ToString

            uchRibbonCmdLayout.ValueID = row("RIBBON_CMD_LAYOUT").ToString
            ' The string overload looks up the enum member by name and falls back to the stored
            ' text if no member matches.
            uchRibbonCmdLayout.Value = Localize_CommandLayout(row("RIBBON_CMD_LAYOUT").ToString)

            uchRibbonToolbarLoc.ValueID = row("RIBBON_QUICK_LOCATION").ToString
            uchRibbonToolbarLoc.Value = Localize_QuickAccessToolbar(row("RIBBON_QUICK_LOCATION").ToString)


            ' A NULL column shows as unchecked.
            uccGridCustomFindpanel.ValueChecked = If(IsDBNull(row("GRID_CUST_FIND_PANEL")), False, row("GRID_CUST_FIND_PANEL"))
            uccRadialMenu.ValueChecked = If(IsDBNull(row("GRID_RADIAL_MENU")), False, row("GRID_RADIAL_MENU"))
            uccColumnChooserAdvanced.ValueChecked = If(IsDBNull(row("GRID_COLUMN_ADVANCED")), False, row("GRID_COLUMN_ADVANCED"))

        End If

        ' Mode 0 unlocks the font group boxes below, and every other mode locks them. Mode 4
        ' derives all fonts from the default font size.
        Dim bolMin As Boolean = CInt("0" & row("MODE").ToString) = 0
        Dim bolCustom As Boolean = CInt("0" & row("MODE").ToString) = 4

        ' A missing or zero size falls back to 8.25, which puts the trackbar at 33 and the caption
        ' at "8.25".
        Dim decValue As Decimal = "0" & row("DEFAULT_FONTSIZE").ToString
        If decValue = 0 Then decValue = 8.25
        trcDefaultFontSize.Value = Convert.ToInt32(decValue * 4)
        SetFontCaptionValue(decValue)

        '####
        '#### FontSize - FontFamily
        If bolCustom Then
            ' These writes change only the loaded DataRow so the combos show the derived values.
            ' SaveData writes font columns only in mode 0, so they do not reach the database.
            row("GRID_FONTSIZE") = decValue
            row("GRID_FONT") = DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont.Name

            row("TREEVIEW_FONTSIZE") = decValue
            row("TREEVIEW_FONT") = row("GRID_FONT")

            row("NAVBAR_FONTSIZE") = decValue
            row("NAVBAR_FONT") = row("GRID_FONT")

            row("RIBBON_FONTSIZE") = decValue
            row("RIBBON_FONT") = row("GRID_FONT")
        End If

        ' Font and size lookups use the same text for ID and KURZ, so ValueID and Value get the
        ' same string.
        uchGridSize.ValueID = row("GRID_FONTSIZE").ToString
        uchGridSize.Value = row("GRID_FONTSIZE").ToString
        uchGridFont.ValueID = row("GRID_FONT").ToString
        uchGridFont.Value = row("GRID_FONT").ToString

        uchTreeViewSize.ValueID = row("TREEVIEW_FONTSIZE").ToString
        uchTreeViewSize.Value = row("TREEVIEW_FONTSIZE").ToString
        uchTreeViewFont.ValueID = row("TREEVIEW_FONT").ToString
        uchTreeViewFont.Value = row("TREEVIEW_FONT").ToString

        uchNavBarSize.ValueID = row("NAVBAR_FONTSIZE").ToString
        uchNavBarSize.Value = row("NAVBAR_FONTSIZE").ToString
        uchNavBarFont.ValueID = row("NAVBAR_FONT").ToString
        uchNavBarFont.Value = row("NAVBAR_FONT").ToString
        uchNavBarImageSize.ValueID = row("NAVBAR_ICONSIZE").ToString
        uchNavBarImageSize.Value = row("NAVBAR_ICONSIZE").ToString


        uchRibbonSize.ValueID = row("RIBBON_FONTSIZE").ToString
        uchRibbonSize.Value = row("RIBBON_FONTSIZE").ToString
        uchRibbonFont.ValueID = row("RIBBON_FONT").ToString
        uchRibbonFont.Value = row("RIBBON_FONT").ToString

        uccRibbonMinimized.ValueChecked = If(IsDBNull(row("RIBBON_MINIMIZED")), False, row("RIBBON_MINIMIZED"))

        '####
        '#### Enable GroupControls
        JalviVia.C_Layout.LockedGroupBoxDX(Not bolMin, gcGrid)
        ' LockedGroupBoxDX gets Not bolMin, so only mode 0 leaves the grid, ribbon, navbar and
        ' treeview groups editable.
        JalviVia.C_Layout.LockedGroupBoxDX(Not bolMin, gcRibbon)
        JalviVia.C_Layout.LockedGroupBoxDX(Not bolMin, gcNavBar)
        JalviVia.C_Layout.LockedGroupBoxDX(Not bolMin, gcTreeview)

    End Sub

    ''' <summary>
    ''' Each block builds a query of literal rows joined with UNION ALL, one per option, and hands
    ''' it to uchSQL for its combo. For two enum members the text is " SELECT 'A' ID, 'A' KURZ
    ''' UNION ALL  SELECT 'B' ID, 'B' KURZ ". An empty option list leaves the combo untouched. The
    ''' command layout and toolbar blocks call Localize_, so colString must be loaded first.
    ''' </summary>
    Public Sub ValueData()
        '####
        '#### RibbonStyle
        Dim strSQL As String = ""
        '#### make sql
        For Each item As DevExpress.XtraBars.Ribbon.RibbonControlStyle In [Enum].GetValues(GetType(DevExpress.XtraBars.Ribbon.RibbonControlStyle))
            strSQL &= If(strSQL = "", "", " UNION ALL ") &
                    " SELECT '" & item.ToString & "' ID, '" &
                              item.ToString & "' KURZ "
        Next
        '#### set data
        If Not strSQL = "" Then
            LanviVo.C_Comm.uchSQL(uchRibbonStyle, strSQL)
        End If

        '####
        '#### CommandLayout
        strSQL = ""
        '#### make sql
        For Each item As DevExpress.XtraBars.Ribbon.CommandLayout In [Enum].GetValues(GetType(DevExpress.XtraBars.Ribbon.CommandLayout))
            ' item is typed as the enum, so the enum overload runs and returns the localized text
            ' for KURZ, while ID keeps the enum name that is stored in the database.
            strSQL &= If(strSQL = "", "", " UNION ALL ") &
                    " SELECT '" & item.ToString & "' ID, '" &
                              Localize_CommandLayout(item) & "' KURZ "
        Next
        '#### set data
        If Not strSQL = "" Then
            LanviVo.C_Comm.uchSQL(uchRibbonCmdLayout, strSQL)
        End If

        '####
        '#### QuickAccessToolbar
        strSQL = ""
        '#### make sql
        For Each item As DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation In [Enum].GetValues(GetType(DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation))
            strSQL &= If(strSQL = "", "", " UNION ALL ") &
                    " SELECT '" & item.ToString & "' ID, '" &
                              Localize_QuickAccessToolbar(item) & "' KURZ "
        Next
        '#### set data
        If Not strSQL = "" Then
            LanviVo.C_Comm.uchSQL(uchRibbonToolbarLoc, strSQL)
        End If

        '####
        '#### Font
        strSQL = ""
        ' Builds one query of all installed font families and shares it between the four font
        ' combos.
        Using fontCollection As New Text.InstalledFontCollection()
            For Each item As FontFamily In fontCollection.Families
                strSQL &= If(strSQL = "", "", " UNION ALL ") &
                        " Select '" & item.Name & "' ID, '" &
                              item.Name & "' KURZ "
            Next
        End Using
        If Not strSQL = "" Then
            LanviVo.C_Comm.uchSQL(uchGridFont, strSQL)
            LanviVo.C_Comm.uchSQL(uchRibbonFont, strSQL)
            LanviVo.C_Comm.uchSQL(uchTreeViewFont, strSQL)
            LanviVo.C_Comm.uchSQL(uchNavBarFont, strSQL)
        End If

        '####
        '#### Size
        strSQL = ""
        ' Sizes 6 to 25 match the range the trackbar covers.
        For item As Integer = 6 To 25
            strSQL &= If(strSQL = "", "", " UNION ALL ") &
                    " SELECT '" & item & "' ID, '" &
                          item & "' KURZ "
        Next
        If Not strSQL = "" Then
            LanviVo.C_Comm.uchSQL(uchGridSize, strSQL)
            LanviVo.C_Comm.uchSQL(uchRibbonSize, strSQL)
            LanviVo.C_Comm.uchSQL(uchTreeViewSize, strSQL)
            LanviVo.C_Comm.uchSQL(uchNavBarSize, strSQL)
        End If
        '####
        '#### IconSize
        strSQL = ""
        ' Unlike the other lookups, these IDs are unquoted numbers.
        For Each item As Integer In New List(Of Integer) From {16, 24, 32, 48}
            strSQL &= If(strSQL = "", "", " UNION ALL ") &
                    " Select " & item & " ID, " &
                               item & " KURZ "
        Next
        If Not strSQL = "" Then
            LanviVo.C_Comm.uchSQL(uchNavBarImageSize, strSQL)
        End If

        '#### 
        '#### AppearanceMode
        strSQL = ""
        ' The rows follow the order of getApperanceMode, which also sets the order of the combo.
        For Each item As LanreTo.C_SettingsAppearance In getApperanceMode()
            strSQL &= If(strSQL = "", "", " UNION ALL ") &
                    " SELECT '" & item.Id & "' ID, '" &
                              item.Name & "' KURZ "
        Next
        '#### set data
        If Not strSQL = "" Then
            LanviVo.C_Comm.uchSQL(uchMode, strSQL)
        End If
    End Sub

    ''' <summary>
    ''' Nothing is written unless RequiredCheckDX passes for the whole appearance group. If the row
    ''' for the user does not exist yet, it is inserted first, then the general columns are updated,
    ''' then the font columns in mode 0 only.
    ''' </summary>
    Public Sub SaveData()
        If LanviVo.C_Layout.RequiredCheckDX("", gcAppearance) Then
            ' Id 0 matches the default row by IS NULL, since an "= 0" comparison would not find
            ' it.
            Dim strWhere As String = If(IdUsers = 0, " USERS_LAYOUT.ID_USERS is NULL ", " USERS_LAYOUT.ID_USERS = " & IdUsers)

            ' The left join inserts a row only when none exists for this user, so repeated saves
            ' never add a second row.
            If Not IdUsers = 0 Then
                DorlaVex.C_Data.ExecuteSQL(String.Format("INSERT INTO USERS_LAYOUT (ID_USERS)
                SELECT  MAIN.ID 
                    FROM  (SELECT {0} ID) MAIN
                    left join USERS_LAYOUT on USERS_LAYOUT.ID_USERS = MAIN.ID
                    where USERS_LAYOUT.ID is null", IdUsers))
            Else
                ' Same insert-if-missing pattern for the default row, matched on a NULL ID_USERS.
                DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_LAYOUT (ID_USERS)
                    SELECT  MAIN.ID 
                    FROM  ( SELECT NULL as ID ) MAIN
                    left join USERS_LAYOUT on USERS_LAYOUT.ID_USERS is null
                    where USERS_LAYOUT.ID is null")
            End If

            ' Converts back from quarter points; with the range set in Run, this lies between 6
            ' and 25.
            Dim decValue As Decimal = trcDefaultFontSize.Value / 4D


            ' Decimal commas are replaced by dots and single quotes are doubled so the values form
            ' valid SQL literals. The ribbon fields check Value for emptiness but store ValueID,
            ' which is the enum name and not the localized text.
            DorlaVex.C_Data.ExecuteSQL("UPDATE USERS_LAYOUT SET" &
                              "   MODE = " & If(uchMode.ValueID = "", "0", Replace(uchMode.ValueID, ",", ".")) &
                              " ,RIBBON_STYLE = " & If(uchRibbonStyle.Value = "", "NULL", "'" & Replace(uchRibbonStyle.ValueID, "'", "''") & "'") &
                              " ,RIBBON_CMD_LAYOUT = " & If(uchRibbonCmdLayout.Value = "", "NULL", "'" & Replace(uchRibbonCmdLayout.ValueID, "'", "''") & "'") &
                              " ,RIBBON_QUICK_LOCATION = " & If(uchRibbonToolbarLoc.Value = "", "NULL", "'" & Replace(uchRibbonToolbarLoc.ValueID, "'", "''") & "'") &
                              " ,GRID_RADIAL_MENU= " & If(uccRadialMenu.ValueChecked, 1, 0) &
                              " ,GRID_CUST_FIND_PANEL= " & If(uccGridCustomFindpanel.ValueChecked, 1, 0) &
                              " ,GRID_COLUMN_ADVANCED= " & If(uccColumnChooserAdvanced.ValueChecked, 1, 0) &
                              " ,DEFAULT_FONTSIZE = " & If(decValue = 0, "NULL", decValue.ToString.Replace(",", ".")) &
                              " WHERE " & strWhere)
            ' Font columns are saved only in mode 0; in any other mode the stored fonts stay as
            ' they were.
            If CInt("0" & uchMode.ValueID) = 0 Then
                DorlaVex.C_Data.ExecuteSQL("UPDATE USERS_LAYOUT SET" &
                              "   GRID_FONT = " & If(uchGridFont.Value = "", "NULL", "'" & Replace(uchGridFont.Value, "'", "''") & "'") &
                              " ,GRID_FONTSIZE = " & If(uchGridSize.Value = "", "NULL", Replace(uchGridSize.Value, ",", ".")) &
                              " ,TREEVIEW_FONT = " & If(uchTreeViewFont.Value = "", "NULL", "'" & Replace(uchTreeViewFont.Value, "'", "''") & "'") &
                              " ,TREEVIEW_FONTSIZE = " & If(uchTreeViewSize.Value = "", "NULL", Replace(uchTreeViewSize.Value, ",", ".")) &
                              " ,NAVBAR_FONT = " & If(uchNavBarFont.Value = "", "NULL", "'" & Replace(uchNavBarFont.Value, "'", "''") & "'") &
                              " ,NAVBAR_FONTSIZE = " & If(uchNavBarSize.Value = "", "NULL", Replace(uchNavBarSize.Value, ",", ".")) &
                              " ,NAVBAR_ICONSIZE = " & If(uchNavBarImageSize.Value = "", "NULL", Replace(uchNavBarImageSize.Value, ",", ".")) &
                              " ,RIBBON_FONT = " & If(uchRibbonFont.Value = "", "NULL", "'" & Replace(uchRibbonFont.Value, "'", "''") & "'") &
                              " ,RIBBON_FONTSIZE = " & If(uchRibbonSize.Value = "", "NULL", Replace(uchRibbonSize.Value, ",", ".")) &
                              " ,RIBBON_MINIMIZED= " & If(uccRibbonMinimized.ValueChecked, 1, 0) &
                              " WHERE  " & strWhere)
            End If
            ' Run returns this flag to tell the caller that settings were written.
            bolChange = True
        End If
    End Sub


#Region "Enum-StringValue"
    'ToolString to localize
    Private Function Localize_CommandLayout(stringValue As String) As String
        ' Maps a stored enum name to its localized text, matching on the exact member name.
        For Each item As DevExpress.XtraBars.Ribbon.CommandLayout In [Enum].GetValues(GetType(DevExpress.XtraBars.Ribbon.CommandLayout))
            If item.ToString = stringValue Then
                Return Localize_CommandLayout(item)
            End If
        Next
        Return stringValue
    End Function
    'Enum to localize
    Private Function Localize_CommandLayout(item As DevExpress.XtraBars.Ribbon.CommandLayout) As String
        ' Members without a localized entry fall back to their enum name.
        Select Case item
            Case DevExpress.XtraBars.Ribbon.CommandLayout.Classic
                Return colString("4498")
            Case DevExpress.XtraBars.Ribbon.CommandLayout.Simplified
                Return colString("4499")
            Case Else
                Return item.ToString
        End Select
    End Function

    'ToolString to localize
    Private Function Localize_QuickAccessToolbar(stringValue As String) As String
        For Each item As DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation In [Enum].GetValues(GetType(DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation))
            If item.ToString = stringValue Then
                Return Localize_QuickAccessToolbar(item)
            End If
        Next
        Return stringValue
    End Function
    'Enum to localize
    Private Function Localize_QuickAccessToolbar(item As DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation) As String
        ' Each known location reads its text from colString, so the keys used here must be among
        ' those loaded in Run and RefreshUserLayout.
        Select Case item
            Case DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Above
                Return colString("4649")
            Case DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Default
                Return colString("4648")
            Case DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Below
                Return colString("4650")
            Case DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Hidden
                Return colString("4651")

            Case Else
                Return item.ToString

        End Select
    End Function

#End Region

#Region "AppearanceMode"
    ''' <summary>
    ''' Three modes come from C_AppSettings, plus id 4 and id 0, which are defined here; ValueData
    ''' and getApperanceMode(modeID) both rely on this list.
    ''' </summary>
    Private Function getApperanceMode() As List(Of LanreTo.C_SettingsAppearance)
        Return New List(Of LanreTo.C_SettingsAppearance) From {
            LanreTo.C_AppSettings.AppearanceCompressed,
            LanreTo.C_AppSettings.AppearanceNormal,
            LanreTo.C_AppSettings.AppearanceLarge,
            New LanreTo.C_SettingsAppearance With {.Id = 4, .Name = "App-Zoom"},
            New LanreTo.C_SettingsAppearance With {.Id = 0, .Name = "Erweiterte"}
        }
    End Function
    ''' <summary>
    ''' Returns the first entry with a matching id; an unknown id falls back to mode 0.
    ''' </summary>
    Private Function getApperanceMode(modeID As Integer) As LanreTo.C_SettingsAppearance
        For Each item As LanreTo.C_SettingsAppearance In getApperanceMode()
            If modeID = item.Id Then Return item
        Next
        Return New LanreTo.C_SettingsAppearance With {.Id = 0, .Name = "Erweiterte"}
    End Function
    Private Function getApperanceModeValue(modeID As Integer) As String
        Return getApperanceMode(modeID).Name
    End Function
#End Region

    Private Sub OnMode_ValueChanged()

    End Sub

    ''' <summary>
    ''' Reloads the font fields for the newly selected mode without touching the other editors.
    ''' </summary>
    Private Sub uchMode_ValueChanged() Handles uchMode.ValueChanged
        RefreshUserLayout(False, False)
    End Sub

    Private Sub trcDefaultFontSize_EditValueChanged(sender As Object, e As EventArgs) Handles trcDefaultFontSize.EditValueChanged
        ' Dividing by 4D keeps quarter points, so 33 gives 8.25 rather than an integer result.
        Dim decValue As Decimal = trcDefaultFontSize.Value / 4D

        SetFontCaptionValue(decValue)
    End Sub

    Private Sub SetFontCaptionValue(dValue As Decimal)
        ' The "0.##" format drops trailing zeros: 8.25 stays "8.25", 8.5 shows "8.5" and 9 shows
        ' "9".
        lcDefaultFontSize.Text = $"{colString("4493")} : {dValue.ToString("0.##")}"
    End Sub

End Class
