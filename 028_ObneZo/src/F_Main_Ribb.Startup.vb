' Builds and drives the main ribbon window. The constructor runs a fixed sequence: it sets the
' ribbon localizer, builds the designer controls, sets up skins and the AI grid behaviour, and
' creates the auto-refresh manager, then refreshes the form. GetSelectedIDs turns the grid
' selection into a comma-separated ID list. The Activated handler re-checks the calendar reminders
' or refreshes the list. afterLogin fills the status captions from ACL, user, deputy and licence
' data, and nbcSetNodeVariable shows or hides navigation groups by rights.
Imports LanviVo
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.AIIntegration
Imports DevExpress.AIIntegration.WinForms
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Data.SqlClient
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports DevExpress.XtraLayout
Imports DevExpress.DXperience
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit
Imports CalbeTra
Imports DorlaVex
Imports ObneZo.MidetorLocCore
Imports LanreTo
Imports CalneRio

Partial Public Class F_Main_Ribb
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  ''' <summary>
  ''' Declared WithEvents so Handles clauses can bind to it; nbcSetNodeVariable reassigns it to the
  ''' TreeList inside the first navigation group's container.
  ''' </summary>
  Private WithEvents nbc_tl As New DevExpress.XtraTreeList.TreeList ' TreeList for Treeview

  ''' <summary>
  ''' Hidden from designer serialization, so the designer never writes a value for it into generated
  ''' code.
  ''' </summary>
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
  Public Property SlaveForm As Boolean
    Get
      Return bolSlaveForm
    End Get
    Set(value As Boolean)
      ' These four items are disabled on a slave form and enabled otherwise.
      bolSlaveForm = value
      bbiACL.Enabled = Not value
      bsiBenutzer.Enabled = Not value
      bsiVertreter.Enabled = Not value
      bbiMainStart.Enabled = Not value
    End Set
  End Property

#Region " CTOR "

  ''' <summary>
  ''' The localizer is assigned before InitializeComponent so that bar items created there pick up
  ''' the localized texts.
  ''' </summary>
  Public Sub New()
    ' set translate method
    DevExpress.XtraBars.Localization.BarLocalizer.Active = New MidetorRibbonLocalizer

    MidetorLocCore.C_Loc.LoadColString(0, "205,311", "")
    Try
      InitializeComponent()
    Catch ex As Exception
    End Try

    '***** local strings

    AddHandler rcMain.GetController().Changed, AddressOf ChangedController
    ' The submenu side strip uses the system control colour with an alpha of 90, making it
    ' semi-transparent.
    rcMain.GetController().AppearancesBar.SubMenu.SideStrip.BackColor = Color.FromArgb(90, SystemColors.Control)
    SetMenuBackColor()
    ' ips_Init must run before the skin setup and the StyleChanged handler below.
    ips_Init() ' Initialize the PropertyStore object to save the skin name
    InitSkins()
    DevExpress.XtraBars.Helpers.SkinHelper.InitSkinGallery(rgbiSkins, True)
    AddHandler UserLookAndFeel.Default.StyleChanged, AddressOf UserLookAndFeel_StyleChanged
    ' App Settings
    bsiProductVersion.Caption = $"{String.Format(bsiProductVersion.Caption, Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString)} - {C_ConnStr.GetDBName} [{C_ConnStr.GetServerName}]"

    Call C_Position.LoadFormDX(Me)

    '******* merging toolbar and menu items
    rcMain.Toolbar.ItemLinks.Clear() ' Menu anything in toolbar


    ' LoadStringsMain appends the version to Text with &=, so it must run only once per form or
    ' the suffix repeats.
    LoadStringsMain()
    bbiAIAssistant.Visibility = If(C_Rights.IsNodeVisible("HIZ_AI"), BarItemVisibility.Always, BarItemVisibility.Never)
    '***** AI Selektion *****
    bbiSelektionKI.Visibility = If(C_AI_Selektion.IsAvailable(), BarItemVisibility.Always, BarItemVisibility.Never)
    ' The prompt-to-expression behaviour is attached to gvMain only when the HIZ_AI node is not
    ' read-only and the AI switch allows it; it retries up to 3 times at temperature 1.0.
    If Not C_Rights.IsNodeReadOnly("HIZ_AI") AndAlso C_AI.AllowDevexpressAI Then
      gridBM.Attach(Of PromptToExpressionBehavior)(gvMain, Sub(behavior)
                                                             behavior.Properties.RetryAttemptCount = 3
                                                             behavior.Properties.Temperature = 1.0F
                                                           End Sub)
    End If

    ' The splitter handler is invoked once with Nothing arguments to apply the initial layout, so
    ' it must tolerate a null sender and event args.
    sccMain_SplitterMoved(Nothing, Nothing)
    bbiPreviewSpalten.Tag = New MyList("", 0) ' Refresh for Spalten

    '***** Init Default Language *****
    If C_SharedData.ID_User > 0 Then
      Dim sLanguage As String = C_AppSettings.GetAppSettings(Of String)("LANGUAGE")
      Dim sCulture As String = C_AppSettings.GetAppSettings(Of String)("LANGUAGE_CULTURE")
      C_Loc.SetLanguage(sLanguage, sCulture)
    End If

    ' Init Refresh manager for AUTO_REFRESH
    Dim isAutoRefreshActive As Boolean = C_AppSettings.GetAppSettings(Of Boolean)("AUTO_REFRESH")
    Dim autoRefreshIntervalSec As Integer? = C_AppSettings.GetAppSettings(Of Integer?)("AUTO_REFRESH_INTERVAL_SEC")
    ' Auto refresh is active only when AUTO_REFRESH is true and an interval exists; for example,
    ' true with no interval gives inactive with 0, and true with 30 gives active every 30 seconds.
    cl_refreshManager = New C_AutoRefreshManager(bbiAktualisieren, isAutoRefreshActive AndAlso autoRefreshIntervalSec.HasValue, If(autoRefreshIntervalSec.HasValue, autoRefreshIntervalSec.Value, 0))
    AddHandler cl_refreshManager.OnRefreshData, AddressOf OnAutoRefreshData

    ' Runs last, so every control, handler and the refresh manager is already in place.
    RefreshMainForm(True)


  End Sub
#End Region

#Region " _Load LoadStrings"
  Private Sub LoadStringsMain()
    '*********************** strings BarItems of this Form ****************************************
    C_Loc.LoadFormStrings(Me, True)
    ColString = C_Loc.LoadColString(0, "153,157,205,311,213,214,215,154,192,1294,1415,1738,1739,1816,4144,4145,743,2955,4707,4800,5417", "")

    '******* Menu IDs see H_IDs.vb

    Call New C_FormAction(Me).InitCustomActionMenu()


    bsiBenutzerL.Caption = ColString("192") & ":"
    bsiVertreterL.Caption = ColString("154") & ":"

    Text &= String.Format(" v. {0}", System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString)

  End Sub
#End Region

#Region " GetSelectedIDs "
  ''' <summary>
  ''' Returns "" when gcLV is hidden or nothing is selected. Negative row handles are skipped.
  ''' Duplicates are found by wrapping both values in commas: with "3,12" and new ID 2, ",2," is
  ''' absent from ",3,12,", so 2 is appended and is not confused with 12.
  ''' </summary>
  Public Function GetSelectedIDs(ByVal bolOnlyFirst As Boolean) As String
    Dim saReturn As String = ""

    If gcLV.Visible Then
      For i As Integer = 0 To gvMain.SelectedRowsCount - 1
        If gvMain.GetSelectedRows()(i) >= 0 Then
          If InStr(String.Format(",{0},", saReturn), String.Format(",{0},", gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID"))) = 0 Then
            saReturn = saReturn & IIf(saReturn = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID")
            ' With bolOnlyFirst the first ID that gets added is returned at once.
            If bolOnlyFirst Then
              Return saReturn
            End If
          End If
        End If
      Next
    End If
    Return saReturn
  End Function

  Public Function GetSelectedIDs() As String
    Return GetSelectedIDs(False)
  End Function

#End Region

#Region " Ribbon "
#Region " Activate "

  ' Form Activate -> Listview Refresh
  Private Sub F_Main_Ribb_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    Dim sMessage As String = ""
    ' Nothing happens unless MDICloseWithChange returns True; sMessage is then passed to
    ' RefreshListView.
    If c_mdi.MDICloseWithChange(Name, sMessage) Then
      'wenn Kalender aktiv, nachsehen ob Starterinnerungen aktiv sind
      If tlSelNodeKey() = "CALENDAR" Then
        ' ISNULL turns a missing flag into 0. The leading 0 only pads the number, so 0 followed by
        ' 42 gives 042, which equals 42.
        Dim tblInt As DataTable = C_Data.Table($"SELECT  ISNULL(USERS.KALENDAR_REMINDER_START,0) as KALENDAR_REMINDER_START  
                                            FROM USERS 
                                            WHERE ID = 0{C_SharedData.ID_User}")
        If tblInt.Rows.Count > 0 Then
          If tblInt.Rows(0)("KALENDAR_REMINDER_START") = True Then
            InitSchedulerReminder()
          End If
        End If
        tblInt = Nothing
      ElseIf bbiAktualisieren.Enabled AndAlso bbiAktualisieren.Tag IsNot Nothing AndAlso Not bbiAktualisieren.Tag = "" Then
        bbiAktualisieren.PerformClick()
      Else
        RefreshListView(sMessage)
      End If
    End If
  End Sub

  ' Login -> Rights
  Private Sub afterLogin()
    ' Loads the navigation bar first, then fills the ACL, user, deputy, licence and workplace
    ' captions.
    Dim cl_mainTV As New C_Main_TreeView
    cl_mainTV.nbc_Load(nbc)
    Dim bolReadOnly As Boolean = C_Rights.IsNodeReadOnly("")
    Dim bolVisible As Boolean = C_Rights.IsNodeVisible("")

    'Nodes Visible or ReadOnly

    Dim t As DataTable = C_Data.Table("SELECT ACL4.KURZ,ACL3.KURZ,ACL2.KURZ,ACL1.KURZ,ACL0.KURZ " &
                                      "FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " &
                                      "LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
                                      "LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " &
                                      "LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
                                      "LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
                                      "WHERE ACL.ID = " & C_SharedData.ID_ACL)
    ' The caption joins the non-empty KURZ values from ACL4 down to ACL0 with five spaces; for
    ' example, "", "A", "", "B", "" gives "A     B".
    bbiACL.Caption = ""
    For ii As Integer = 0 To t.Columns.Count - 1
      If Not t.Rows(0).Item(ii).ToString = "" Then
        If bbiACL.Caption = "" Then
          bbiACL.Caption = t.Rows(0).Item(ii)
        Else
          bbiACL.Caption &= "     " & t.Rows(0).Item(ii)
        End If
      End If
    Next
    t = Nothing

    ' A missing user row shows "..." instead of a short name.
    t = C_Data.Table("midetor_USERS_SEL", {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)})
    If t.Rows.Count = 0 Then
      bsiBenutzer.Caption = "..."
    Else
      bsiBenutzer.Caption = t.Rows(0).Item("KURZ").ToString
    End If
    t = Nothing

    t = C_Data.Table("midetor_USERS_SEL", {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_USER_VERTRETER)})
    ' Without a deputy row, both the deputy value and its label are hidden; otherwise both are
    ' shown.
    If t.Rows.Count = 0 Then
      bsiVertreter.Caption = "..."
      bsiVertreter.Visibility = BarItemVisibility.Never
      bsiVertreterL.Visibility = BarItemVisibility.Never
    Else
      bsiVertreter.Caption = t.Rows(0).Item("KURZ").ToString
      bsiVertreter.Visibility = BarItemVisibility.Always
      bsiVertreterL.Visibility = BarItemVisibility.Always
    End If
    t = Nothing

    Dim sK1 As String = ""
    Dim sK2 As String = ""
    Dim sK3 As String = ""
    Dim sK4 As String = ""
    Dim Licence As New C_Licence
    Licence.Lizenz("", sK1, sK2, sK3, sK4)

    ' The licence parts are joined with single spaces and empty ones are skipped; for example,
    ' "X", "", "Y", "" gives "X Y".
    bsiLizenz.Caption = sK1 & IIf(sK2 = "", "", " " & sK2) & IIf(sK3 = "", "", " " & sK3) & IIf(sK4 = "", "", " " & sK4)

    sccMain.Text = ArbeitsPlatz_Caption
    ' The workplace caption and a simple border appear only when ArbeitsPlatz_Caption is
    ' non-empty. The caption uses the skin's critical colour, and PerformLayout applies the
    ' change.
    sccMain.ShowCaption = Not ArbeitsPlatz_Caption = ""
    sccMain.BorderStyle = IIf(ArbeitsPlatz_Caption = "", DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, DevExpress.XtraEditors.Controls.BorderStyles.Simple)
    sccMain.AppearanceCaption.ForeColor = DevExpress.Skins.CommonColors.GetCriticalColor(UserLookAndFeel.Default)
    sccMain.PerformLayout()

  End Sub

  Private Sub nbcSetNodeVariable()
    Dim ii As Integer
    ' A group's visibility follows the rights check on its Tag; visible groups with a container
    ' have the nodes of the container's first control, cast to a TreeList, walked recursively.
    For ii = 0 To nbc.Groups.Count - 1
      If C_Rights.IsNodeVisible(CStr(nbc.Groups.Item(ii).Tag)) Then
        nbc.Groups.Item(ii).Visible = True
        If nbc.Groups.Item(ii).ControlContainer IsNot Nothing Then
          Dim nodesTL As DevExpress.XtraTreeList.Nodes.TreeListNodes = CType(CType(nbc.Groups.Item(ii).ControlContainer, DevExpress.XtraNavBar.NavBarControlContainer).Controls.Item(0), DevExpress.XtraTreeList.TreeList).Nodes
          treeviewRecursive(nodesTL)
        End If
      Else
        nbc.Groups.Item(ii).Visible = False
      End If

    Next ii
    ' Group 0's tree list is assigned here whether or not that group is visible.
    nbc_tl = CType(CType(nbc.Groups.Item(0).ControlContainer, DevExpress.XtraNavBar.NavBarControlContainer).Controls.Item(0), DevExpress.XtraTreeList.TreeList)
  End Sub
#End Region

#End Region

End Class
