' Loads one user's layout settings as a one-row-per-match DataTable and, depending on the mode,
' replaces the font and size columns with a preset or default values. The query starts from a
' derived table holding only the given ID and left-joins the user and layout tables, so a row
' comes back even when neither record exists. Modes 1 to 3 take sizes from the matching
' C_AppSettings appearance preset, mode 4 takes the built-in defaults, and any other mode leaves
' the stored columns as read.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraNavBar
Imports Newtonsoft.Json
Imports MidetorAI
Imports CalbeTra
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports GalleZa
Imports LanreTo
Imports CalneRio
Imports OpenAI
Imports JaldeRio
Imports DevExpress.XtraPdfViewer

Partial Public Class C_Main_TreeView
  Private ReadOnly lKategoryType As New List(Of KategoryAddress)
  Private ReadOnly lTreeNodes As New List(Of MyList)
  Public Shared Function LoadAppAppearanceSettings(IdUsers As Integer, Mode As Integer) As DataTable

    ' A negative Mode reads the stored MODE column, with null becoming 0; any other Mode is
    ' written into the select list as a constant and overrides it. Both arguments are concatenated
    ' into the SQL text.
    Dim dtSet As DataTable = C_Data.Table(" Select ISNULL(USERS.ID,0) ID ,    " &
                                   If(Mode < 0, " ISNULL(USERS_LAYOUT.MODE,0) ", Mode) & " MODE " &
                                   " ,USERS_LAYOUT.GRID_FONT " &
                                   " , USERS_LAYOUT.GRID_FONTSIZE " &
                                   " ,ISNULL(USERS_LAYOUT.GRID_RADIAL_MENU,0) GRID_RADIAL_MENU  " &
                                   " ,ISNULL(USERS_LAYOUT.GRID_CUST_FIND_PANEL,0) GRID_CUST_FIND_PANEL  " &
                                   " ,ISNULL(USERS_LAYOUT.GRID_COLUMN_ADVANCED,0) GRID_COLUMN_ADVANCED  " &
                                   " ,USERS_LAYOUT.TREEVIEW_FONT " &
                                   " ,USERS_LAYOUT.TREEVIEW_FONTSIZE " &
                                   " ,USERS_LAYOUT.NAVBAR_FONT " &
                                   " , USERS_LAYOUT.NAVBAR_FONTSIZE  " &
                                   " , CAST(USERS_LAYOUT.NAVBAR_ICONSIZE as int) NAVBAR_ICONSIZE " &
                                   " ,USERS_LAYOUT.RIBBON_FONT " &
                                   " , USERS_LAYOUT.RIBBON_FONTSIZE " &
                                   " ,USERS_LAYOUT.RIBBON_STYLE " &
                                   " ,USERS_LAYOUT.RIBBON_CMD_LAYOUT " &
                                   " ,USERS_LAYOUT.RIBBON_QUICK_LOCATION " &
                                   " ,ISNULL(USERS_LAYOUT.RIBBON_MINIMIZED,0) RIBBON_MINIMIZED " &
                                   " ,USERS_LAYOUT.DEFAULT_FONTSIZE " &
                                   " FROM (Select " & IdUsers & " As ID) KOPF" &
                                   " LEFT JOIN USERS On USERS.ID = KOPF.ID" &
                                   " LEFT JOIN USERS_LAYOUT  On isnull(USERS_LAYOUT.ID_USERS,0) = isnull(USERS.ID,0)  ")

    ' These defaults are what mode 4 writes, since Case 4 changes nothing and leaves err False.
    Dim tscale As Decimal = 12
    Dim tsTree As Decimal = 12
    Dim pictscale As Decimal = 24

    Dim sFontName As String = WindowsFormsSettings.DefaultFont.Name

    Dim err As Boolean = False
    ' Prefixing "0" turns a null or empty MODE into 0, which falls to Case Else, while "2" becomes
    ' "02" and parses as 2. Only the first row is read, even if the join yields more.
    Select Case CInt("0" + dtSet.Rows(0).Item("MODE").ToString)
      Case 1
        With C_AppSettings.AppearanceCompressed
          tscale = .FontSize
          tsTree = .FontSizeSmall
          pictscale = .IconSize
        End With
      Case 2
        With C_AppSettings.AppearanceNormal
          tscale = .FontSize
          tsTree = .FontSizeSmall
          pictscale = .IconSize
        End With
      Case 3
        With C_AppSettings.AppearanceLarge
          tscale = .FontSize
          tsTree = .FontSizeSmall
          pictscale = .IconSize
        End With

      Case 4
      Case Else
        err = True
    End Select
    If Not err Then
      With dtSet.Rows(0)
        ' The navbar gets the main font size and the icon size; the grid, tree view and ribbon all
        ' share the smaller size. Every section uses the default WinForms font name.
        .Item("NAVBAR_FONTSIZE") = tscale
        .Item("NAVBAR_ICONSIZE") = pictscale
        .Item("NAVBAR_FONT") = sFontName

        .Item("GRID_FONTSIZE") = tsTree
        .Item("GRID_FONT") = sFontName
        .Item("TREEVIEW_FONTSIZE") = tsTree
        .Item("TREEVIEW_FONT") = sFontName
        .Item("RIBBON_FONTSIZE") = tsTree
        .Item("RIBBON_FONT") = sFontName
      End With
    End If

    Return dtSet

  End Function

End Class
