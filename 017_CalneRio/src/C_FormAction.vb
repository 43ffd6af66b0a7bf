' Extends a DevExpress form or user control with extra ribbon items, add-on execution and
' localization menus. Both InitCustomActionMenu and CustomRibbonAction first find the
' RibbonControl of the wrapped object. InitCustomActionMenu adds hidden F1, F2 and Shift+F1
' shortcut buttons, a handler for the ribbon's right-click menu, and tooltip, string and help
' callbacks on input controls. CustomRibbonAction adds buttons that come from rows in
' CUSTOM_RIBBON_ADDONS. A button click and ExecuteCustomAddOn both lead to StartCustomAddon, which
' records the selected IDs and then runs a report, a process and/or a SQL command; {{column}}
' placeholders are filled from the selected grid rows.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports System.Text.RegularExpressions
Imports LanviVo
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports CylaRa
Imports CyvaTra

Imports System.Security.Cryptography

Partial Public Class C_FormAction

#Region "Konstanten"
    ''' <summary>
    ''' ExecuteCustomAddOn compares these action codes to choose a RUN_* flag column. Any other
    ''' string selects no add-on at all.
    ''' </summary>
    Public Const ActionOpen As String = "OPEN"
    Public Const ActionEdit As String = "EDIT"
    Public Const ActionSave As String = "SAVE"
    Public Const ActionDelete As String = "DELETE"
    Public Const ActionClose As String = "CLOSE"
    Public Const ActionPrint As String = "PRINT"

#End Region

#Region "Members"
    ''' <summary>
    ''' Held as Object, so members such as Name, ribbon and Controls are resolved by late binding at
    ''' run time.
    ''' </summary>
    Private fForm As Object
    ''' <summary>
    ''' Used as the form key in the CUSTOM_RIBBON_ADDONS filters and in generated button names. It
    ''' can still be assigned because the constructors are the only places that set it.
    ''' </summary>
    Private ReadOnly fFormName As String = ""
#End Region

#Region "Events"
    ''' <summary>
    ''' Shared by all instances. InitCustomActionMenu adds the Shift+F1 button only if this is set
    ''' before it runs, and the click passes the wrapped form to it.
    ''' </summary>
    Public Shared Property AIAssistantLauncher As Action(Of Object)

    ''' <summary>
    ''' Receives the add-on ID. It is raised only when the add-on row has REFRESH_DATA set.
    ''' </summary>
    Public Delegate Sub AddonExecuted(ByVal AddonID As Integer)
    ''' <summary>
    ''' Raised after a waited-for exe/bat exits, or after an add-on's SQL commits, so the host can
    ''' reload its data.
    ''' </summary>
    Public Event ActionAfterAddonExecuted As AddonExecuted

    ''' <summary>
    ''' Shared hook taking two strings and a cancellation token and returning a task of
    ''' C_AdrPrefillResult; nothing in this class calls it.
    ''' </summary>
    Public Shared Property AIAdrPrefillProvider As Func(Of String, String, Threading.CancellationToken, Threading.Tasks.Task(Of C_AdrPrefillResult))
    Public Shared Property AIAdrPrefillAvailable As Func(Of Boolean)
#End Region

#Region "Constructors"
    ''' <summary>
    ''' The form key comes from the object's Name property when it has one. Otherwise it stays an
    ''' empty string.
    ''' </summary>
    Public Sub New(ByRef objForm As Object)

        fForm = objForm

        fFormName = ""
        ' Checked by reflection first, because the late-bound fForm.Name would throw on an object
        ' without that property.
        If HasObjectProperty(fForm, "Name") Then
            fFormName = fForm.Name
        End If

    End Sub

    ''' <summary>
    ''' An explicit name replaces the control's own Name as the key in all add-on queries.
    ''' </summary>
    Public Sub New(ByRef objForm As Object, ByVal pFormName As String)

        fForm = objForm
        fFormName = pFormName
    End Sub
#End Region

#Region "Custom AddOns"

    ''' <summary>
    ''' Must run after the form's controls exist, because both the ribbon search and the callback
    ''' wiring walk the current control tree. Nothing happens when fForm is Nothing.
    ''' </summary>
    Public Sub InitCustomActionMenu()

        '------------------------------------------------------------------
        'SteuerElement: RibbonControl suchen
        '------------------------------------------------------------------
        If fForm IsNot Nothing Then

            Dim rc As RibbonControl = Nothing

            ' Only the direct base type is compared by name, so a class two levels below
            ' RibbonForm or XtraForm matches none of these branches and gets no ribbon items.
            If fForm.GetType.BaseType.Name = "RibbonForm" Then

                ' A RibbonForm is expected to expose a member named ribbon; it is read by late
                ' binding.
                rc = CType(fForm.ribbon, DevExpress.XtraBars.Ribbon.RibbonControl)

            ElseIf fForm.GetType.BaseType.Name = "XtraUserControl" Then

                Dim userControl As DevExpress.XtraEditors.XtraUserControl

                userControl = CType(fForm, DevExpress.XtraEditors.XtraUserControl)

                'z.B der Count von den ObjectPanels
                For Each objControl As Object In userControl.Controls
                    ' Only the user control's direct children are searched, and the first
                    ' RibbonControl found is used.
                    If TypeOf objControl Is RibbonControl Then
                        rc = CType(objControl, RibbonControl)
                        Exit For
                    End If
                Next
                ' A user control with no ribbon of its own borrows the first ribbon found anywhere
                ' on its parent form. See GetAllControls for the order of that search.
                If rc Is Nothing Then
                    If userControl.ParentForm IsNot Nothing Then
                        Dim RiboonControls As List(Of System.Windows.Forms.Control) = GetAllControls(userControl.ParentForm, GetType(RibbonControl)).ToList
                        If RiboonControls.Count > 0 Then
                            rc = CType(RiboonControls(0), RibbonControl)
                        End If
                        RiboonControls = Nothing
                    End If
                End If
                userControl = Nothing
            ElseIf fForm.GetType.BaseType.Name = "XtraForm" Then
                Dim RiboonControls As List(Of System.Windows.Forms.Control) = GetAllControls(fForm, GetType(RibbonControl)).ToList
                If RiboonControls.Count > 0 Then
                    rc = CType(RiboonControls(0), RibbonControl)
                End If
                RiboonControls = Nothing
            End If

            If rc IsNot Nothing Then
                ' This lets the ribbon's right-click menu offer the tooltip and string editors for
                ' the item under the mouse.
                AddHandler rc.ShowCustomizationMenu, AddressOf RightClickRibbonMenu
                'wenn es eine Hilfesystemdatei gibt oder eine Einstellung beim server, dann wird der zugriff auf die Hilfe hinzugefügt
                Dim strPathHelpfile As String = IO.Path.Combine(C_XML.IniXmlConfigKey("PathObneZoHelpDoc", C_SharedData.IniFilePath), "ObneZoHelpDoc.exe")
                Dim objServerHelfe As String = C_Optionen.GetText("HELP_URL")
                ' The help button is added when either the local help executable exists or the
                ' HELP_URL option is non-empty. Or evaluates both checks.
                If IO.File.Exists(strPathHelpfile) Or objServerHelfe <> "" Then
                    InitObneZoHelpSystem(fForm, rc)
                End If

                ' The F2 link-opening button is added to every ribbon that is found.
                InitOpenURLSystem(fForm, rc)

                If AIAssistantLauncher IsNot Nothing Then
                    InitAIAssistantSystem(fForm, rc)
                End If

            End If

            '------------------------------------------------------------------
            'Custom AddOns suchen und einbinden
            '------------------------------------------------------------------
            Dim obj As System.Windows.Forms.Control
            ' Only top-level controls are passed in here; ucToolTip itself descends into
            ' containers that are not known input controls.
            For Each obj In fForm.Controls
                ucToolTip(obj)
            Next

        End If
    End Sub


    ''' <summary>
    ''' Adds one button per matching CUSTOM_RIBBON_ADDONS row to the first ribbon page, placed just
    ''' before the group named rpgClose. If that group is missing, no buttons are added.
    ''' functionGetId is stored in each click handler and only called at click time.
    ''' </summary>
    Public Sub CustomRibbonAction(ByVal strNodeTag As String, ByVal functionGetId As Func(Of String), ByVal GV As Views.Grid.GridView)

        Dim rc As RibbonControl = Nothing
        Dim OrigFormName As String

        ' Tries the bytes as a raster image first and as SVG only if that throws. If both fail, it
        ' returns Nothing with isSvg already True, so the caller sets SvgImage to Nothing.
        Dim ByteToImage = Function(objImage As Byte(), ByRef isSvg As Boolean) As Object
                              Try
                                  Return Image.FromStream(New IO.MemoryStream(objImage))
                              Catch ex As Exception
                                  isSvg = True
                                  Try
                                      Return DevExpress.XtraEditors.Controls.SvgImageBinaryConverter.FromByteArray(objImage)
                                  Catch exSvg As Exception
                                  End Try
                              End Try
                              Return Nothing
                          End Function

        OrigFormName = fFormName

        ' Unlike InitCustomActionMenu, the user-control branch here uses TypeOf and has no
        ' fallback to the parent form's ribbon.
        If fForm.GetType.BaseType.Name = "RibbonForm" Then

            rc = CType(fForm.ribbon, DevExpress.XtraBars.Ribbon.RibbonControl)

        ElseIf TypeOf fForm Is XtraUserControl Then

            Dim userControl As DevExpress.XtraEditors.XtraUserControl

            userControl = CType(fForm, DevExpress.XtraEditors.XtraUserControl)

            'z.B der Count von den ObjectPanels
            For Each objControl As Object In userControl.Controls
                If TypeOf objControl Is RibbonControl Then
                    rc = CType(objControl, RibbonControl)
                    Exit For
                End If
            Next
            userControl = Nothing
        ElseIf fForm.GetType.BaseType.Name = "XtraForm" Then
            Dim RiboonControls As List(Of System.Windows.Forms.Control) = GetAllControls(fForm, GetType(RibbonControl)).ToList
            If RiboonControls.Count > 0 Then
                rc = CType(RiboonControls(0), RibbonControl)
            End If
            RiboonControls = Nothing
        End If


        If rc IsNot Nothing Then


            Dim CustGroupExist As Boolean = False
            'wenn mehr als eine Page existiert ist die Wahrscheinlichkeit dener butten
            'in verschidene Pages zu verteilen, das Programm speichert allerdings ohne die
            'Seite nur die Outtonposition des Strings | ID , Spalten, Reihe, DOUBLE_ROW, STAT_SIZE, CUST_SIZE
            If rc.Pages.Count > 0 Then
                '------------------------------------------------------------------
                'Eigenen Button hinzufügen
                '------------------------------------------------------------------
                'Update from 1.2.27 - Bestehende Group CustAddons übernehmen
                C_Menu.RemoveCustomGroups(rc)

                ' Caption for add-on rows whose GROUP_NAME is empty.
                Dim objLoc As Collection = C_Loc.LoadColString(0, "1803", "")


                'Gibt Care das Gruppe mit RpgSIClose Wird als letztes Eingefügt
                Dim intRpgClose As Integer = rc.Pages(0).Groups.Count - 1

                ' Walks the page-0 groups from the last to the first. If rpgClose is found, its
                ' index becomes the insert position. If not, the counter ends at -1,
                ' CustGroupExist stays False and nothing is added.
                Do While intRpgClose >= 0
                    If rc.Pages(0).Groups(intRpgClose).Name = "rpgClose" Then
                        CustGroupExist = True
                        Exit Do
                    End If
                    intRpgClose -= 1
                Loop

                ' Keyed by the GROUP_NAME text, so all rows with the same group name share one
                ' ribbon group.
                Dim groups As New Dictionary(Of String, RibbonPageGroup)

                Dim AddGroup As Func(Of String, RibbonPageGroup) =
                        Function(grCaption As String) As RibbonPageGroup

                            Dim rpgName As String
                            ' The suffix is the insert position at the time of the call. It is
                            ' computed even when the group already exists and is then not used.
                            rpgName = "rpgCustGroup_" & intRpgClose

                            If Not groups.ContainsKey(grCaption) Then

                                Dim grCustAddon As New DevExpress.XtraBars.Ribbon.RibbonPageGroup With {
                                    .Name = rpgName,
                                    .Text = If(grCaption = "", objLoc("1803"), grCaption),
                                    .ShowCaptionButton = False
                                }


                                ' Inserts the new group in front of rpgClose and then moves the
                                ' insert point up by one. Example: with groups A, B and rpgClose
                                ' at index 2, group X goes in at 2 and the counter becomes 3;
                                ' group Y then goes in at 3, so the order is A, B, X, Y, rpgClose.
                                rc.Pages(0).Groups.Insert(intRpgClose, grCustAddon)
                                intRpgClose += 1

                                groups.Add(grCaption, grCustAddon)
                                Return grCustAddon
                            Else
                                Return groups(grCaption)
                            End If
                        End Function
                If CustGroupExist Then

                    ' Single quotes are doubled so the tag can be placed inside a SQL string
                    ' literal.
                    Dim strNodeTagSql As String = Replace(strNodeTag, "'", "''")
                    ' A row with a NULL NODE_TAG compares equal to any tag because ISNULL
                    ' substitutes the tag itself. An empty tag is searched as 'ALL'. The column is
                    ' upper-cased but the tag is not.
                    Dim strWhere As String = String.Format(" AND UPPER(ISNULL(CRA.NODE_TAG,'{0}'))= '{0}'", If(strNodeTagSql = "", "ALL", strNodeTagSql))

                    ' For these two form keys the filter is built differently: only rows with no
                    ' tag, or with exactly this tag, match. An empty tag is not replaced by 'ALL'
                    ' here.
                    If OrigFormName.ToUpper = "F_Adresse".ToUpper OrElse OrigFormName.ToUpper = "F_HAB" Then
                        strWhere = " AND ( CRA.NODE_TAG IS NULL OR CRA.NODE_TAG = '" & strNodeTagSql & "' )  "
                    End If

                    ' Only rows flagged IST_BUTTON are loaded. A NULL FORM_NAME matches every
                    ' form. Sorting by GROUP_NAME keeps each group's buttons together in row
                    ' order.
                    Dim tbCustomRibbon As DataTable = C_Data.Table(String.Format("SELECT CRA.ID, CRA.TEXT, CRA.GROUP_NAME, CRA.IST_CONTEXT_MENU ,CRA.IMG_16, CRA.IMG_32 ,CRA.TOOLTIP_HEADER " &
                                                                                 " ,CRA.TOOLTIP_BODY  ,CRA.TOOLTIP_FOOTER   " &
                                                                                 "FROM CUSTOM_RIBBON_ADDONS CRA " &
                                                                                 " INNER JOIN CONTROLS ON CONTROLS.ID = CRA.ID_CONTROLS " &
                                                                                 " INNER JOIN STRINGS ON STRINGS.ID = CONTROLS.ID_STRINGS" &
                                                                                 " WHERE ISNULL(CRA.IST_BUTTON,0) = 1 AND UPPER(ISNULL(CONTROLS.FORM_NAME,'{0}'))= '{0}' " &
                                                                                 " {1}", Replace(OrigFormName.ToUpper, "'", "''"), strWhere) &
                                                                                 " ORDER BY CRA.GROUP_NAME ")


                    If tbCustomRibbon.Rows.Count > 0 Then
                        For indx = 0 To tbCustomRibbon.Rows.Count - 1
                            Dim rpgr As RibbonPageGroup = AddGroup(tbCustomRibbon.Rows(indx).Item("GROUP_NAME").ToString)

                            ' The row index makes the name unique within one call for this form.
                            Dim bbiCustBtn As New DevExpress.XtraBars.BarButtonItem() With {
                                .Name = "bbiCustBtn_" & OrigFormName & "_" & indx
                            }
                            bbiCustBtn.Caption = tbCustomRibbon.Rows(indx).Item("TEXT").ToString
                            ' Example: add-on ID 7 gets bar item Id 10007.
                            bbiCustBtn.Id = 10000 + tbCustomRibbon.Rows(indx).Item("ID")
                            ' The click handler reads the add-on ID back from this Tag when the
                            ' button is clicked.
                            bbiCustBtn.Tag = New CustomRibbonBtnSettings() With {.Id = tbCustomRibbon.Rows(indx).Item("ID"),
                                                                                 .GroupName = tbCustomRibbon.Rows(indx).Item("GROUP_NAME").ToString,
                                                                                 .IsContextMenu = tbCustomRibbon.Rows(indx).Item("IST_CONTEXT_MENU")}

                            ' A NULL image column leaves the button without that glyph.
                            If Not IsDBNull(tbCustomRibbon.Rows(indx).Item("IMG_16")) Then
                                Dim isSvg16 As Boolean = False
                                Dim imgResult = ByteToImage(CType(tbCustomRibbon.Rows(indx).Item("IMG_16"), Byte()), isSvg16)

                                If Not isSvg16 Then
                                    bbiCustBtn.Glyph = DirectCast(imgResult, Image)
                                Else
                                    bbiCustBtn.ImageOptions.SvgImage = DirectCast(imgResult, DevExpress.Utils.Svg.SvgImage)
                                End If
                            End If
                            If Not IsDBNull(tbCustomRibbon.Rows(indx).Item("IMG_32")) Then
                                Dim isSvg32 As Boolean = False
                                Dim imgResult = ByteToImage(CType(tbCustomRibbon.Rows(indx).Item("IMG_32"), Byte()), isSvg32)

                                If Not isSvg32 Then
                                    bbiCustBtn.LargeGlyph = DirectCast(imgResult, Image)
                                Else
                                    ' When both images turn out to be SVG, the 32-pixel one
                                    ' overwrites the 16-pixel one, because the button has only one
                                    ' SvgImage.
                                    bbiCustBtn.ImageOptions.SvgImage = DirectCast(imgResult, DevExpress.Utils.Svg.SvgImage)
                                End If
                            End If

                            bbiCustBtn.SuperTip = C_Loc.SetToolTip(tbCustomRibbon.Rows(indx).Item("TOOLTIP_HEADER").ToString,
                                                                   tbCustomRibbon.Rows(indx).Item("TOOLTIP_BODY").ToString,
                                                                   tbCustomRibbon.Rows(indx).Item("TOOLTIP_FOOTER").ToString)

                            ' The lambda reads the Tag and calls functionGetId only when clicked,
                            ' so the IDs passed to the add-on reflect the selection at that
                            ' moment.
                            AddHandler bbiCustBtn.ItemClick, Function() CustomRibbonButtonClick(CType(bbiCustBtn.Tag, CustomRibbonBtnSettings).Id, functionGetId, GV)


                            rpgr.ItemLinks.Add(bbiCustBtn)
                        Next
                    End If
                    tbCustomRibbon = Nothing
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Gathers name/caption pairs from text-bearing controls under ControlParent and from the first
    ''' ribbon it finds. Each "$" found in those texts is removed, and the owner's name is added to
    ''' a local list. The captions are read after the "$" has been removed.
    ''' </summary>
    Private Function GetUnlocalizedStrings(ControlParent As System.Windows.Forms.Control) As ArrayList

        Dim RibbonButtons As New ArrayList
        Dim UnlocObjects As New ArrayList

        Dim CtlWithText As New List(Of System.Windows.Forms.Control)
        ' GetAllControls matches exact types only, so subclasses of these controls are not
        ' collected.
        CtlWithText.AddRange(GetAllControls(ControlParent, GetType(ucText)))
        CtlWithText.AddRange(GetAllControls(ControlParent, GetType(ucNumber)))
        CtlWithText.AddRange(GetAllControls(ControlParent, GetType(ucHelp)))
        CtlWithText.AddRange(GetAllControls(ControlParent, GetType(ucDate)))
        CtlWithText.AddRange(GetAllControls(ControlParent, GetType(ucCheckbox)))
        CtlWithText.AddRange(GetAllControls(ControlParent, GetType(ucRTF)))
        CtlWithText.AddRange(GetAllControls(ControlParent, GetType(DevExpress.XtraEditors.SimpleButton)))
        CtlWithText.AddRange(GetAllControls(ControlParent, GetType(DevExpress.XtraEditors.GroupControl)))
        CtlWithText.AddRange(GetAllControls(ControlParent, GetType(DevExpress.XtraTab.XtraTabPage)))
        CtlWithText.AddRange(GetAllControls(ControlParent, GetType(DevExpress.XtraEditors.LabelControl)))

        Dim lstNameOfControlsWithDeactivatedLocalication As New List(Of String)
        Dim lstNameOfControlsWithoutText As New List(Of String)

        ' The container's own Text gets the same "$" stripping, but it is not added to the
        ' returned pairs.
        If HasObjectProperty(ControlParent, "Text") Then
            If InStr(ControlParent.Text, "$") > 0 Then
                ControlParent.Text = Replace(ControlParent.Text, "$", "")
                lstNameOfControlsWithDeactivatedLocalication.Add(ControlParent.Name)
            End If
        End If

        For Each c As System.Windows.Forms.Control In CtlWithText
            ' Controls whose parent's type name starts with WfpControlLib are skipped entirely.
            If CType(c.Parent, Object) Is Nothing OrElse Not CType(c.Parent, Object).GetType.FullName.StartsWith("WfpControlLib") Then
                Dim cLabel As Object = c
                ' Caption wins over ValueCaption, and ValueCaption wins over Text. Controls with
                ' none of these are only noted by name.
                If HasObjectProperty(c, "Caption") Then
                    If InStr(cLabel.Caption, "$") > 0 Then
                        cLabel.Caption = Replace(cLabel.Caption, "$", "")
                        lstNameOfControlsWithDeactivatedLocalication.Add(c.Name)
                    End If
                    UnlocObjects.Add(New Object() {c.Name, cLabel.Caption})
                ElseIf HasObjectProperty(c, "ValueCaption") Then
                    If InStr(cLabel.ValueCaption, "$") > 0 Then
                        cLabel.ValueCaption = Replace(cLabel.ValueCaption, "$", "")
                        lstNameOfControlsWithDeactivatedLocalication.Add(c.Name)
                    End If
                    UnlocObjects.Add(New Object() {c.Name, cLabel.ValueCaption})
                ElseIf HasObjectProperty(c, "Text") Then
                    If InStr(cLabel.Text, "$") > 0 Then
                        lstNameOfControlsWithDeactivatedLocalication.Add(c.Name)
                        cLabel.Text = Replace(cLabel.Text, "$", "")
                    End If
                    UnlocObjects.Add(New Object() {c.Name, cLabel.Text})
                Else
                    lstNameOfControlsWithoutText.Add(c.Name)

                End If

            End If
        Next


        ' Only the first ribbon found is scanned, covering its items, pages and page groups.
        Dim RibbonControls As List(Of System.Windows.Forms.Control) = GetAllControls(ControlParent, GetType(RibbonControl)).ToList
        If RibbonControls.Count > 0 Then
            Dim objRib As Ribbon.RibbonControl = CType(RibbonControls(0), Ribbon.RibbonControl)

            For intBarItemCount = 0 To objRib.Items.Count - 1
                ' Bar items with an empty Name are left unchanged.
                If objRib.Items(intBarItemCount).Name <> "" Then

                    If InStr(objRib.Items(intBarItemCount).Caption, "$") > 0 Then
                        objRib.Items(intBarItemCount).Caption = Replace(objRib.Items(intBarItemCount).Caption, "$", "")
                        lstNameOfControlsWithDeactivatedLocalication.Add(objRib.Items(intBarItemCount).Name)
                    End If

                End If
            Next

            For intPageCount = 0 To objRib.Pages.Count - 1
                If InStr(objRib.Pages(intPageCount).Text, "$") > 0 Then
                    objRib.Pages(intPageCount).Text = Replace(objRib.Pages(intPageCount).Text, "$", "")
                    lstNameOfControlsWithDeactivatedLocalication.Add(objRib.Pages(intPageCount).Name)
                End If

                For intGroupCount = 0 To objRib.Pages(intPageCount).Groups.Count - 1
                    If InStr(objRib.Pages(intPageCount).Groups(intGroupCount).Text, "$") > 0 Then
                        objRib.Pages(intPageCount).Groups(intGroupCount).Text = Replace(objRib.Pages(intPageCount).Groups(intGroupCount).Text, "$", "")
                        lstNameOfControlsWithDeactivatedLocalication.Add(objRib.Pages(intPageCount).Groups(intGroupCount).Name)
                    End If

                Next

            Next
        End If
        RibbonControls = Nothing


        Dim lstUnLocId As New List(Of String)
        Dim lstNameUnLocId As New List(Of String)

        For i = 0 To UnlocObjects.Count - 1
            lstUnLocId.Add("(" & 99999999999999 & ",'" & UnlocObjects(i)(1) & "', 43 )")
            lstNameUnLocId.Add("(" & (4214 + i + 1) & ",'" & "F_OBRINO_Massnahme" & "','" & UnlocObjects(i)(0) & "', " & (3033 + i + 1) & " )")
        Next

        Dim st = Join(lstUnLocId.ToArray, ",")
        Dim st1 = Join(lstNameUnLocId.ToArray, ",")


        ' Each entry is a two-element Object array: control name, then its caption after "$"
        ' removal.
        Return UnlocObjects
    End Function

    Public Sub CustomRibbonAction(ByVal strNodeTag As String, ByVal functionGetId As Func(Of String))
        ' No grid is passed, so {{column}} placeholders in the add-on's command, parameters and
        ' SQL stay unreplaced.
        CustomRibbonAction(strNodeTag, functionGetId, Nothing)
    End Sub

    '''<summary>Suchen nach CustomRibbonCommandos</summary>
    Private Function CustomRibbonButtonClick(ByVal ID As Integer, ByVal GetIdsFunction As Func(Of String)) As Object
        ' Used when no grid is available; a Nothing grid skips placeholder parsing in
        ' StartCustomAddon.
        Return CustomRibbonButtonClick(ID, GetIdsFunction, Nothing)
    End Function

    ''' <summary>
    ''' Runs every add-on of this form whose RUN_* flag matches pAction, one after another. It
    ''' returns True when at least one was found, so the caller can tell an add-on handled the
    ''' action. An unknown action yields the always-false filter 1=2 and returns False.
    ''' </summary>
    Public Function ExecuteCustomAddOn(pFormName As String, pAction As String, ByVal pValues As FormActionParameter) As Boolean
        'Ersetzungen werden in der Datenbank durchgeführt
        Dim cStrAction As String

        Select Case pAction
            Case ActionOpen
                cStrAction = " ISNULL(RUN_OPEN,0) =1 "
            Case ActionEdit
                cStrAction = " ISNULL(RUN_EDIT,0) =1 "
            Case ActionSave
                cStrAction = " ISNULL(RUN_SAVE,0) =1 "
            Case ActionDelete
                cStrAction = " ISNULL(RUN_DELETE,0) =1 "
            Case ActionClose
                cStrAction = " ISNULL(RUN_CLOSE,0) =1 "
            Case ActionPrint
                cStrAction = " ISNULL(RUN_PRINT,0) =1 "
            Case Else
                cStrAction = " 1=2 "
        End Select


        Dim tblAddOnCommand As DataTable = C_Data.Table(String.Format("SELECT CUSTOM_RIBBON_ADDONS.ID, CUSTOM_RIBBON_ADDONS.COMMAND_PARAM " &
                                                                      " FROM CUSTOM_RIBBON_ADDONS " &
                                                                      " INNER JOIN CONTROLS ON CONTROLS.ID = CUSTOM_RIBBON_ADDONS.ID_CONTROLS " &
                                                                      " WHERE UPPER(ISNULL(CONTROLS.FORM_NAME,'{0}'))= '{0}' AND " & cStrAction, Replace(pFormName.ToUpper, "'", "''")))


        Dim IDAddon As Integer
        Dim myParams As String

        If tblAddOnCommand.Rows.Count = 0 Then
            'Wenn kein AddOn für die aktion gesetzt wurde, normal weitermachen
            Return False
        Else
            For i = 0 To tblAddOnCommand.Rows.Count - 1
                ' Prefixing "0" turns an empty value into 0 and leaves "12" as "012", which
                ' converts to 12.
                IDAddon = CInt("0" & tblAddOnCommand.Rows(i).Item("ID").ToString)
                'Parameter
                myParams = tblAddOnCommand.Rows(i).Item("COMMAND_PARAM").ToString
                ' The fifth argument is True only for OPEN with no header ID ("0" or empty); the
                ' sixth is True for DELETE. The substituted string is passed on as the process
                ' parameter and replaces the stored COMMAND_PARAM, but only when it is non-empty.
                myParams = C_Comm.SpecialStrUpd(IDAddon, myParams, False, pValues.IDs_Kopf, pAction = ActionOpen And (pValues.IDs_Kopf = "0" Or pValues.IDs_Kopf = ""), pAction = ActionDelete, pValues.Tag, 0)
                'AddOn starten
                StartCustomAddon(IDAddon, pValues.IDs_Kopf, pValues.Grid, pValues.Tag, myParams)
            Next
            Return True
        End If
    End Function

    '''<summary>Suchen nach CustomRibbonCommandos</summary>
    Private Function CustomRibbonButtonClick(ByVal ID As Integer, ByVal GetIdsFunction As Func(Of String), gv As Views.Grid.GridView) As Object
        ' The IDs are fetched at click time, and the add-on runs with an empty node tag.
        Dim strIDs As String
        strIDs = GetIdsFunction.Invoke()

        ' Always returns Nothing.
        Return StartCustomAddon(ID, strIDs, gv, "")
    End Function

    'Gets the values for any addon action
    Private Function StartCustomAddon(ID_Addon As Integer, strIDs As String, gvGridview As Views.Grid.GridView, NodeTag As String) As Object
        ' Without a parameter override, the row's COMMAND_PARAM is used.
        Return StartCustomAddon(ID_Addon, strIDs, gvGridview, NodeTag, "")
    End Function

    ''' <summary>
    ''' Reads the add-on row, stores the selected IDs, optionally asks for confirmation, and then
    ''' runs a report or a command. Independently of that, it then runs the SQL command if there is
    ''' one. It returns Nothing on every path.
    ''' </summary>
    Private Function StartCustomAddon(pID_Addon As Integer, pIDs As String, pGridview As Views.Grid.GridView, pNodeTag As String, pExeParameter As String) As Object
        Dim AddOnCommand As String = ""
        Dim AddOnWorking As String = ""
        Dim AddOnParameter As String = ""
        Dim AddOnSql As String = ""

        Dim isFileExeOrBat As Boolean = False

        Dim boWaitForExit As Boolean = False
        Dim boIstReport As Boolean = False
        Dim boRefreshData As Boolean = False
        Dim boShowMsgStart As Boolean = False
        Dim strAddOnMessage As String = ""

        ' The "0" prefix keeps the literal numeric: ID 15 becomes 015. An unknown ID returns no
        ' row, so everything keeps its empty or False default and only the ID storage happens.
        Dim tbAddOn As DataTable = C_Data.Table("SELECT TEXT, COMMAND,COMMAND_PARAM,SQL_COMMAND, ISNULL(IST_REPORT,0) AS IST_REPORT , WORKING_DIRECTORY," &
                                                "  ISNULL(WAIT_FOR_EXIT,0) AS WAIT_FOR_EXIT, ISNULL(REFRESH_DATA,0) REFRESH_DATA  " &
                                                "   , ISNULL(SHOW_MSG_START,0) SHOW_MSG_START" &
                                                " FROM CUSTOM_RIBBON_ADDONS WHERE ID = 0" & pID_Addon)

        If tbAddOn.Rows.Count > 0 Then
            AddOnCommand = tbAddOn.Rows(0).Item("COMMAND").ToString
            AddOnParameter = tbAddOn.Rows(0).Item("COMMAND_PARAM").ToString
            AddOnSql = tbAddOn.Rows(0).Item("SQL_COMMAND").ToString
            AddOnWorking = tbAddOn.Rows(0).Item("WORKING_DIRECTORY").ToString
            boWaitForExit = CBool(tbAddOn.Rows(0).Item("WAIT_FOR_EXIT"))
            boIstReport = CBool(tbAddOn.Rows(0).Item("IST_REPORT"))
            boRefreshData = CBool(tbAddOn.Rows(0).Item("REFRESH_DATA"))
            boShowMsgStart = CBool(tbAddOn.Rows(0).Item("SHOW_MSG_START"))
            strAddOnMessage = tbAddOn.Rows(0).Item("TEXT").ToString
        End If
        tbAddOn = Nothing

        ' A non-empty parameter from ExecuteCustomAddOn takes the place of the stored
        ' COMMAND_PARAM.
        If pExeParameter <> "" Then
            AddOnParameter = pExeParameter
        End If

        ' Expected forms are "ids" or "ids|row". Example: "12,13|4" gives strIDs "12,13" and row
        ' 4. Three or more parts leave strIDs empty and the row at 0.
        Dim myIDS As List(Of String) = pIDs.Split(New String() {"|"}, StringSplitOptions.None).ToList
        Dim strIDs As String = ""
        Dim intRowNo As Integer = 0

        'Wenn 2 Parameter Übergeben werden, handelt es sich um ein Grid (#890)
        If myIDS.Count = 1 Then
            strIDs = Trim(myIDS(0))
        ElseIf myIDS.Count = 2 Then
            strIDs = Trim(myIDS(0))
            intRowNo = CInt("0" & Trim(myIDS(1)))
        End If


        ' Runs before the confirmation prompt, so the IDs are stored even if the user then
        ' declines.
        FillAddOnSelIds(pID_Addon, strIDs)

        If boShowMsgStart Then
            If C_MssgBox.Meldung("SI-G1-14{" & strAddOnMessage & "}", ucMssgBoxTyp.yesno) <> vbYes Then
                Return Nothing
            End If
        End If

        ' A report takes the place of running COMMAND. Any SQL_COMMAND still runs afterwards.
        If boIstReport Then
            C_Reports.PrintCustomReportAddOn(pID_Addon, strIDs)
        ElseIf AddOnCommand <> "" Then
            Try
                ' FileInfo throws on malformed paths. The catch then leaves isFileExeOrBat False,
                ' so the command goes through the shell.
                Dim file As New IO.FileInfo(AddOnCommand)
                If file.Exists Then
                End If

                isFileExeOrBat = file.Extension.Equals(".exe", StringComparison.CurrentCultureIgnoreCase) OrElse file.Extension.Equals(".bat", StringComparison.CurrentCultureIgnoreCase)

            Catch ex As Exception

            End Try

            'Convert Params by grid select rows
            If pGridview IsNot Nothing Then
                ' Grid placeholders are filled with raw, unescaped values before SpecialStrUpd
                ' runs on the parameters.
                Dim listRows = GetSelectRows(pGridview)
                AddOnCommand = AddOnsParser(AddOnCommand, listRows)
                AddOnParameter = AddOnsParser(AddOnParameter, listRows)
            End If

            AddOnParameter = C_Comm.SpecialStrUpd(pID_Addon, AddOnParameter, False, strIDs, False, False, pNodeTag, intRowNo)

            If AddOnParameter Is Nothing Then AddOnParameter = ""
            If AddOnCommand Is Nothing Then AddOnCommand = ""

            ' A combined length of command plus parameters above 8191 characters needs an explicit
            ' Yes to continue.
            If AddOnParameter.Length + AddOnCommand.Length > 8191 Then
                If C_MssgBox.Meldung("SI-G1-06{" & (AddOnParameter.Length + AddOnCommand.Length).ToString & "}", ucMssgBoxTyp.yesno) <> vbYes Then
                    Return Nothing
                End If
            End If
            Try

                Using prcAddOn As New Process()


                    prcAddOn.StartInfo.FileName = AddOnCommand

                    If AddOnParameter <> "" Then
                        prcAddOn.StartInfo.Arguments = AddOnParameter
                    End If

                    ' Only .exe and .bat files start directly, using the stored working directory.
                    ' Only this path can wait for exit and raise the refresh event, and only when
                    ' WAIT_FOR_EXIT is set.
                    If isFileExeOrBat Then
                        prcAddOn.StartInfo.UseShellExecute = False
                        prcAddOn.StartInfo.WorkingDirectory = AddOnWorking

                        prcAddOn.Start()
                        If boWaitForExit Then
                            prcAddOn.WaitForExit()
                            If boRefreshData Then
                                RaiseEvent ActionAfterAddonExecuted(pID_Addon)
                            End If
                        End If
                    Else

                        ' Any other target, such as a document or a URL, is opened through the
                        ' shell "open" verb; its exit is never awaited.
                        Dim psi As New ProcessStartInfo With {
                            .FileName = AddOnCommand,
                            .UseShellExecute = True,
                            .Verb = "open"
                        }

                        If AddOnParameter <> "" Then
                            psi.Arguments = AddOnParameter
                        End If

                        Process.Start(psi)

                    End If

                End Using

            Catch ex As Exception

                Dim objLoc As Collection = C_Loc.LoadColString(0, "1237", "")

                ' Braces are replaced by brackets so they cannot be confused with the {…} argument
                ' delimiters of the message code string below.
                Dim cCmd As String = Replace(Replace(AddOnCommand, "{", "["), "}", "]")
                Dim cParams As String = Replace(Replace(AddOnParameter, "{", "["), "}", "]")

                'Exception - Mögliche Anführungsstriche welche gesetzt werden müssen
                C_MssgBox.Meldung("FE-GL-96{" & vbCrLf & cCmd & vbCrLf & "}{" & IIf(cParams <> "", objLoc.Item("1237") & vbCrLf & cParams & vbCrLf, "") & "}{" & vbCrLf & vbCrLf & ex.ToString & "}")
                Return Nothing

            End Try

        End If

        ' Runs after any report or process. The grid values are first copied with single quotes
        ' doubled, so they can sit inside SQL literals.
        If AddOnSql <> "" Then
            Dim ErrorSql As String = ""
            Try

                If pGridview IsNot Nothing Then
                    Dim listRows = GetSelectRows(pGridview)
                    AddOnSql = AddOnsParser(AddOnSql, GetSqlEscapedRows(listRows))
                End If


                ' Substitution happens inside the transaction. ErrorSql keeps the final text so
                ' the error message can show it; it stays empty if SpecialStrUpd itself throws.
                C_Data.BeginTransaction()
                ErrorSql = C_Comm.SpecialStrUpd(pID_Addon, AddOnSql, False, strIDs, False, False, pNodeTag, intRowNo)
                Dim myTable = C_Data.Table(ErrorSql)
                C_Data.Commit()

                ' Rückgabewert des SQL-Kommandos anzeigen
                If myTable.Rows.Count > 0 And myTable.Columns.Count > 0 Then
                    Dim Msg As String = ""
                    Msg = myTable.Rows(0)(0).ToString

                    If Trim(Msg) <> "" Then
                        C_MssgBox.ucMssgBox(Msg)
                    End If
                Else
                    C_MssgBox.ucMssgBox("SQL Command - Success")
                End If

                If boRefreshData Then
                    RaiseEvent ActionAfterAddonExecuted(pID_Addon)
                End If

            Catch ex As Exception

                ' Any exception during parsing, substitution, execution or commit rolls back the
                ' transaction begun above.
                C_Data.Rollback()
                C_MssgBox.ucMssgBox("SQL Command - Failed" & vbCrLf & C_Loc.MeldungText("FE-G1-08{" & vbCrLf & vbCrLf & ex.Message & "}") & vbCrLf & vbCrLf & ErrorSql)
            End Try
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns DataRows in selection order. GetDataRow can return Nothing (for example for group
    ''' rows), and such entries are kept in the list.
    ''' </summary>
    Private Shared Function GetSelectRows(gv As Views.Grid.GridView) As List(Of DataRow)
        Dim listRows As New List(Of DataRow)
        Dim listIndexRows() = gv.GetSelectedRows

        For Each iRow In listIndexRows
            listRows.Add(gv.GetDataRow(iRow))
        Next
        Return listRows
    End Function

    ''' <summary>
    ''' Builds a parallel list of string-typed copies with single quotes doubled, using the first
    ''' row's columns. A Nothing row stays Nothing at the same position. If the first entry is
    ''' Nothing, the input list is returned unchanged.
    ''' </summary>
    Private Shared Function GetSqlEscapedRows(ListOfRow As List(Of DataRow)) As List(Of DataRow)
        If ListOfRow.Count = 0 OrElse ListOfRow(0) Is Nothing Then Return ListOfRow
        Dim tbEscaped As New DataTable()
        For Each col As DataColumn In ListOfRow(0).Table.Columns
            tbEscaped.Columns.Add(col.ColumnName, GetType(String))
        Next
        Dim escapedRows As New List(Of DataRow)
        For Each row In ListOfRow
            Dim escapedRow As DataRow = Nothing
            If row IsNot Nothing Then
                escapedRow = tbEscaped.NewRow()
                For Each col As DataColumn In tbEscaped.Columns
                    escapedRow(col.ColumnName) = row(col.ColumnName).ToString.Replace("'", "''")
                Next
                tbEscaped.Rows.Add(escapedRow)
            End If
            escapedRows.Add(escapedRow)
        Next
        Return escapedRows
    End Function

    ''' <summary>
    ''' Replaces {{Field}} or {{Field:x}} with the values of column Field from all rows, joined by
    ''' the one-character divider x, or by a comma when x is absent. Example: rows with ID 3 and 5
    ''' turn "{{ID}}" into "3,5" and "{{ID:;}}" into "3;5".
    ''' </summary>
    Public Shared Function AddOnsParser(textParse As String, ListOfRow As List(Of DataRow)) As String

        Dim regexFieldsPattern As String = "{{([a-zA-Z0-9_-]*)(:){0,1}(.{0,1})}}"

        ' The matches are taken from the original text; each Replace then swaps every occurrence
        ' of that placeholder text at once.
        Dim parseMatches As MatchCollection = Regex.Matches(textParse, regexFieldsPattern)

        For Each columnToParse As Match In parseMatches

            Try

                Dim fieldExp As String = columnToParse.Groups(1).Value.ToString
                Dim divider As String = If(columnToParse.Groups(3).Value.ToString = "", ",", columnToParse.Groups(3).Value.ToString)

                If ListOfRow.Count > 0 AndAlso ListOfRow(0) IsNot Nothing Then

                    ' A field name that is not a column of the first row's table is left in the
                    ' text unchanged.
                    If ListOfRow(0).Table.Columns.Contains(fieldExp) Then

                        ' DBNull values join as empty strings. A Nothing row later in the list
                        ' throws here, which shows the error box and moves on to the next
                        ' placeholder.
                        Dim listValue As List(Of Object) = ListOfRow.Select(Function(row) row(fieldExp)).ToList
                        textParse = textParse.Replace(columnToParse.Value, String.Join(divider, listValue.ToArray))
                    End If
                End If

            Catch ex As Exception
                C_MssgBox.ucMssgBox("Fehler beim Parsen der Parameter:" & vbCrLf & "Parameter: [" & textParse & "]" & vbCrLf & vbCrLf & ex.Message, ucMssgBoxTyp.Critical)
            End Try
        Next

        Return textParse
    End Function

    'Fills the selected IDs, which where selected for use of an addon
    'ID_USERS     ID_ACL       ID_ADDON     ID_SELECTED
    Private Shared Sub FillAddOnSelIds(ID_Addon As Integer, strSelIDs As String)
        'Zuerst werden alle Selected IDs vom Addon gelöscht
        C_Data.ExecuteSQL("DELETE FROM ADDON_SELECTED_IDS " &
                          " WHERE ID_USERS = " & C_SharedData.ID_User & " AND ID_ACL=0" & C_SharedData.ID_ACL & " AND ID_ADDON=0" & ID_Addon)

        'Jetzt werden alle neuen eingefügt
        If Trim(strSelIDs) <> "" Then
            ' The list is comma-separated, and only numeric entries are inserted. Example:
            ' "12,x,13" stores 12 and 13. The DELETE above always runs first, so an empty list
            ' clears this user's previous selection for the add-on.
            Dim nIDs() As String
            nIDs = Split(strSelIDs, ",")
            For i = 0 To nIDs.Length - 1
                If IsNumeric(nIDs(i)) Then
                    C_Data.ExecuteSQL("INSERT INTO ADDON_SELECTED_IDS (ID_USERS,ID_ACL,ID_ADDON,ID_SELECTED ) VALUES " &
                                      " (" & C_SharedData.ID_User & ", " & C_SharedData.ID_ACL & ", " & ID_Addon & "," & nIDs(i) & " ) ")
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The group holding the F1 button is hidden, so the item is reached only through its key
    ''' shortcut. SetRibbonObjectVisibility ignores btnShortKey when deciding group visibility.
    ''' </summary>
    Private Shared Sub InitObneZoHelpSystem(f As Object, rc As RibbonControl)
        Dim bbiShortKey As New BarButtonItem()
        Dim rpgShortKey As New RibbonPageGroup()

        bbiShortKey.Caption = "ObneZoHelpSystem"
        bbiShortKey.ItemShortcut = New BarShortcut(System.Windows.Forms.Keys.F1)
        bbiShortKey.Name = "btnShortKey"
        bbiShortKey.ShortcutKeyDisplayString = "ObneZoHelpSystem"
        bbiShortKey.ShowItemShortcut = DefaultBoolean.True


        ' The form object is captured, so help looks up the control that is focused when F1 is
        ' pressed.
        AddHandler bbiShortKey.ItemClick, Function() ShowHelpSystem(f)
        rpgShortKey.ItemLinks.Add(bbiShortKey)

        rpgShortKey.Name = "rpgShortKey"
        rpgShortKey.Text = "ObneZoHelpSystem"
        rpgShortKey.Visible = False


        rc.Items.Add(bbiShortKey)
        rc.Pages(0).Groups.Add(rpgShortKey)
    End Sub

    ''' <summary>
    ''' Same hidden-group pattern as the help button, bound to Shift+F1. The launcher is read again
    ''' at click time, and any exception from it is swallowed.
    ''' </summary>
    Private Shared Sub InitAIAssistantSystem(f As Object, rc As RibbonControl)

        Dim bbiShortKey As New BarButtonItem()
        Dim rpgShortKey As New RibbonPageGroup()

        bbiShortKey.Caption = "WfpNGAIAssistant"
        bbiShortKey.ItemShortcut = New BarShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        bbiShortKey.Name = "btnAIAssist"
        bbiShortKey.ShortcutKeyDisplayString = "WfpNGAIAssistant"
        bbiShortKey.ShowItemShortcut = DefaultBoolean.True


        AddHandler bbiShortKey.ItemClick, Sub()
                                              Try
                                                  AIAssistantLauncher?.Invoke(f)
                                              Catch ex As Exception
                                              End Try
                                          End Sub
        rpgShortKey.ItemLinks.Add(bbiShortKey)

        rpgShortKey.Name = "rpgAIAssist"
        rpgShortKey.Text = "WfpNGAIAssistant"
        rpgShortKey.Visible = False


        rc.Items.Add(bbiShortKey)
        rc.Pages(0).Groups.Add(rpgShortKey)

    End Sub

    ''' <summary>
    ''' Same hidden-group pattern, bound to F2, opening a link found in the value of the focused
    ''' control.
    ''' </summary>
    Private Shared Sub InitOpenURLSystem(f As Object, rc As RibbonControl)
        Dim bbiShortKey As New BarButtonItem()
        Dim rpgShortKey As New RibbonPageGroup()

        bbiShortKey.Caption = "OpenURL"
        bbiShortKey.ItemShortcut = New BarShortcut(System.Windows.Forms.Keys.F2)
        bbiShortKey.Name = "btnOpenURL"
        bbiShortKey.ShortcutKeyDisplayString = "OpenURL"
        bbiShortKey.ShowItemShortcut = DefaultBoolean.True


        AddHandler bbiShortKey.ItemClick, Function() OpenURL(f)
        rpgShortKey.ItemLinks.Add(bbiShortKey)

        rpgShortKey.Name = "rpgOpenURL"
        rpgShortKey.Text = "OpenURL"
        rpgShortKey.Visible = False


        rc.Items.Add(bbiShortKey)
        rc.Pages(0).Groups.Add(rpgShortKey)

    End Sub

    ''' <summary>
    ''' Hashes the UTF-8 bytes with SHA-256 and returns 64 lowercase hex characters without dashes.
    ''' </summary>
    Public Shared Function GetSha256Hash(input As String) As String
        Using sha As SHA256 = SHA256.Create()
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(input)
            Dim hash As Byte() = sha.ComputeHash(bytes)
            Return BitConverter.ToString(hash).Replace("-", "").ToLowerInvariant()
        End Using
    End Function


    ''' <summary>
    ''' With HELP_URL set, opens the server help in the shell and returns False even if that
    ''' succeeds. Without it, starts the local help executable and returns True only if
    ''' Process.Start did not throw.
    ''' </summary>
    Private Shared Function ShowHelpSystemString(strFindText As String) As Boolean

        Dim ish As Boolean = False
        Dim serverHelpLink As String = C_Optionen.GetText("HELP_URL")
        If Not serverHelpLink = "" Then

            Dim productId As Integer = C_Optionen.GetNumber("HELP_PRODUCT_ID")
            ' A product ID of 0 is treated as not configured and replaced by 1.
            If productId = 0 Then
                'Standardrückgabe in NetCore für kein Wert
                productId = 1
            End If

            ' The current UTC time is cut down to the whole hour, so the access code stays the
            ' same for that hour. Example: 14:37 UTC gives a time string ending in 14.
            Dim currentTimeUTC As DateTime = DateTime.UtcNow
            Dim timeTruncated As DateTime = New DateTime(currentTimeUTC.Year, currentTimeUTC.Month, currentTimeUTC.Day,
                                                         currentTimeUTC.Hour, 0, 0)
            Dim timeString As String = timeTruncated.ToString("yyyyMMddHH")

            ' The code is the hex SHA-256 of "productId-timeString-" followed by a fixed suffix,
            ' so the server can compute the same value for the same hour.
            Dim accessCode As String = GetSha256Hash(String.Format("{0}-{1}-{2}", productId, timeString, "SharedSecret"))

            Dim fullUrl As String = String.Format("{0}?search={1}&productId={2}&AccessCode={3}", serverHelpLink, strFindText, productId, accessCode)
            Try
                Process.Start(New ProcessStartInfo() With {.FileName = fullUrl, .UseShellExecute = True})
            Catch ex As Exception
                'Nicht kritisch, Resultat Hilfesystem erbingt in jedem Fall einen Rückgabewert  
            End Try
        Else
            Dim hsPath As String
            hsPath = IO.Path.Combine(C_XML.IniXmlConfigKey("PathObneZoHelpDoc", C_SharedData.IniFilePath), "ObneZoHelpDoc.exe")
            ' Three quoted arguments are passed: the search text, the active skin name and ADMIN.
            Dim _startInfo As String = """" & strFindText & """"
            _startInfo = _startInfo & " """ & DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkinName & """"
            _startInfo = _startInfo & " """ & "ADMIN" & """"


            Try
                Process.Start(New ProcessStartInfo() With {.FileName = hsPath, .Arguments = _startInfo, .RedirectStandardOutput = True, .UseShellExecute = False, .CreateNoWindow = True})

                ish = True
            Catch ex As Exception
            End Try
        End If



        Return ish
    End Function


    ''' <summary>
    ''' F1: Hilfe zum fokussierten Control (oder dem Control unter dem Cursor), sonst zum Formular
    ''' </summary>
    Private Shared Function ShowHelpSystem(f As Object) As Boolean
        ' Looks first for a focused input control and then for the control under the cursor. The
        ' search text is the form name unless that control has a non-empty ValueCaption.
        Dim ctrl As System.Windows.Forms.Control = FindFocussedControl(f)
        If ctrl Is Nothing Then ctrl = FindControlAtCursor(f)

        Dim strFindText As String = f.Name.ToString
        If ctrl IsNot Nothing AndAlso HasObjectProperty(ctrl, "ValueCaption") Then
            If CType(ctrl, Object).ValueCaption.ToString <> "" Then strFindText = CType(ctrl, Object).ValueCaption.ToString
        End If
        Return ShowHelpSystemString(strFindText)
    End Function

    ''' <summary>
    ''' F2: öffnet den Link (Web- oder Mailadresse) aus dem Wert des fokussierten Controls
    ''' </summary>
    Private Shared Function OpenURL(f As Object) As Boolean
        Dim ctrl As System.Windows.Forms.Control = FindFocussedControl(f)
        If ctrl Is Nothing Then ctrl = FindControlAtCursor(f)
        If ctrl Is Nothing OrElse Not HasObjectProperty(ctrl, "Value") Then Return False

        ' A Nothing value becomes an empty string, which matches no pattern and returns False.
        Dim strUrl As String = Trim(If(CType(ctrl, Object).Value, "").ToString)
        If Regex.IsMatch(strUrl, "^[^@\s]+@[^@\s]+\.[a-zA-Z]{2,}$") Then
            strUrl = "mailto:" & strUrl
        ElseIf Regex.IsMatch(strUrl, "^www\.", RegexOptions.IgnoreCase) Then
            strUrl = "http://" & strUrl
        ElseIf Not Regex.IsMatch(strUrl, "^(https?|ftp)://", RegexOptions.IgnoreCase) Then
            Return False
        End If
        Try
            Process.Start(New ProcessStartInfo() With {.FileName = strUrl, .UseShellExecute = True})
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Element des Ribbons (Link oder Item) in das Objekt wandeln, das Name und Caption trägt (das BarItem)
    ''' </summary>
    Private Shared Function ConvertRibbonObject(obj As Object) As Object
        If obj Is Nothing Then Return Nothing
        ' Bar item links expose the bar item through their Item property. A BarItem also has an
        ' Item-like property, so the type check makes it be returned unchanged.
        If HasObjectProperty(obj, "Item") AndAlso Not TypeOf obj Is BarItem Then Return obj.Item
        Return obj
    End Function

    Private Shared Function FindFocussedControl(ctrParent As Object) As System.Windows.Forms.Control
        Dim occontrol As System.Windows.Forms.Control

        ' Compares the direct base type name only; any other object is cast to Form, so a non-Form
        ' throws here.
        If ctrParent.GetType.BaseType.Name = "XtraUserControl" Then

            occontrol = CType(ctrParent, XtraUserControl).ActiveControl

        Else
            occontrol = CType(ctrParent, Form).ActiveControl
        End If

        If occontrol IsNot Nothing Then
            ' Only the six listed input control types with ValueEnabled true count as focused.
            ' Anything else gives Nothing, so the callers try the cursor position next.
            Select Case occontrol.GetType.FullName
                Case "ObraBex.ucDate",
                     "ObraBex.ucHelp",
                     "ObraBex.ucNumber",
                     "ObraBex.ucText",
                     "ObraBex.ucCheckbox",
                     "ObraBex.ucRTF"
                    If CBool(CType(occontrol, Object).ValueEnabled) Then
                        Return occontrol
                    Else
                        Return Nothing
                    End If

                Case Else
                    Return Nothing
            End Select

        Else
            Return Nothing

        End If
    End Function

    Private Shared Function FindControlAtCursor(ctrParent As Object) As System.Windows.Forms.Control
        ' Cursor
        Dim pos As Point = Cursor.Position
        ' The screen cursor position is checked against the object's Bounds. The search then runs
        ' in client coordinates.
        If CBool(ctrParent.Bounds.Contains(pos)) Then
            Return FindControlAtPoint(CType(ctrParent, System.Windows.Forms.Control), ctrParent.PointToClient(pos))
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Returns the deepest visible control containing pos, testing children in Controls order. A
    ''' WfpControlLib control is returned as a whole without searching its children. Example: a
    ''' child at Left 10, Top 20 tests point (15,30) as (5,10) inside itself.
    ''' </summary>
    Private Shared Function FindControlAtPoint(container As System.Windows.Forms.Control, pos As Point) As System.Windows.Forms.Control
        Dim childAtPoint As System.Windows.Forms.Control
        For Each child As System.Windows.Forms.Control In container.Controls
            If child.Visible Then
                If child.GetType().FullName.StartsWith("WfpControlLib") Then
                    If child.Bounds.Contains(pos) Then
                        Return child
                    End If
                End If
                If child.Bounds.Contains(pos) Then
                    childAtPoint = FindControlAtPoint(child, New Point(pos.X - child.Left, pos.Y - child.Top))
                    If childAtPoint Is Nothing Then
                        Return child
                    Else
                        Return childAtPoint
                    End If
                End If
            End If
        Next


        Return Nothing
    End Function

    ''' <summary>
    ''' The known input controls and IMidetorControls get the tooltip, string and help callbacks,
    ''' and their children are not visited. A LabelControl gets a three-entry context menu. Every
    ''' other control is searched recursively.
    ''' </summary>
    Private Sub ucToolTip(c As System.Windows.Forms.Control)
        If TypeOf c Is ObraBex.ucDate Then

            CType(c, ObraBex.ucDate).ShowFormToolTip(AddressOf Me.RunToolTipForm)
            CType(c, ObraBex.ucDate).ShowFormCustString(AddressOf Me.RunStringForm)
            CType(c, ObraBex.ucDate).ShowHelpSystem(AddressOf Me.RunHelpSystem)

        ElseIf TypeOf c Is ObraBex.ucHelp Then

            CType(c, ObraBex.ucHelp).ShowFormToolTip(AddressOf Me.RunToolTipForm)
            CType(c, ObraBex.ucHelp).ShowFormCustString(AddressOf Me.RunStringForm)
            CType(c, ObraBex.ucHelp).ShowHelpSystem(AddressOf Me.RunHelpSystem)

        ElseIf TypeOf c Is ObraBex.ucNumber Then

            CType(c, ObraBex.ucNumber).ShowFormToolTip(AddressOf Me.RunToolTipForm)
            CType(c, ObraBex.ucNumber).ShowFormCustString(AddressOf Me.RunStringForm)
            CType(c, ObraBex.ucNumber).ShowHelpSystem(AddressOf Me.RunHelpSystem)

        ElseIf TypeOf c Is ObraBex.ucText Then

            CType(c, ObraBex.ucText).ShowFormToolTip(AddressOf Me.RunToolTipForm)
            CType(c, ObraBex.ucText).ShowFormCustString(AddressOf Me.RunStringForm)
            CType(c, ObraBex.ucText).ShowHelpSystem(AddressOf Me.RunHelpSystem)
        ElseIf TypeOf c Is ObraBex.ucPathChooser Then

            CType(c, ObraBex.ucPathChooser).ShowFormToolTip(AddressOf Me.RunToolTipForm)
            CType(c, ObraBex.ucPathChooser).ShowFormCustString(AddressOf Me.RunStringForm)
            CType(c, ObraBex.ucPathChooser).ShowHelpSystem(AddressOf Me.RunHelpSystem)
        ElseIf TypeOf c Is ObraBex.ucCheckbox Then

            CType(c, ObraBex.ucCheckbox).ShowFormToolTip(AddressOf Me.RunToolTipForm)
            CType(c, ObraBex.ucCheckbox).ShowFormCustString(AddressOf Me.RunStringForm)
            CType(c, ObraBex.ucCheckbox).ShowHelpSystem(AddressOf Me.RunHelpSystem)

        ElseIf TypeOf c Is ObraBex.ucRTF Then

            CType(c, ObraBex.ucRTF).ShowFormToolTip(AddressOf Me.RunToolTipForm)
            CType(c, ObraBex.ucRTF).ShowFormCustString(AddressOf Me.RunStringForm)
            CType(c, ObraBex.ucRTF).ShowHelpSystem(AddressOf Me.RunHelpSystem)

        ElseIf TypeOf c Is ObraBex.IMidetorControls Then

            CType(c, ObraBex.IMidetorControls).SetToolTipDelegate(AddressOf Me.RunToolTipForm)
            CType(c, ObraBex.IMidetorControls).SetCustStringDelegate(AddressOf Me.RunStringForm)
            CType(c, ObraBex.IMidetorControls).SetHelpSystemDelegate(AddressOf Me.RunHelpSystem)

        ElseIf TypeOf c Is DevExpress.XtraEditors.LabelControl Then
            Dim ctrName As String
            ctrName = c.Name.ToString

            ' A new menu replaces any ContextMenuStrip the label already had.
            Dim cm As New ContextMenuStrip()

            cm.Items.Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("TOOLTIP")})
            cm.Items.Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("CUST_STRING")})
            cm.Items.Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("HELP")})

            ' The lambdas capture the label and its name. fForm.Name is read when the entry is
            ' clicked.
            AddHandler cm.Items(0).Click, Function() ContexClick("TOOLTIP", c, ctrName, fForm.Name)
            AddHandler cm.Items(1).Click, Function() ContexClick("CUST_STRING", c, ctrName, fForm.Name)
            AddHandler cm.Items(2).Click, Function() ContexClick("HELP", c, ctrName, fForm.Name)

            c.ContextMenuStrip = cm
        Else
            Dim cucontrol As System.Windows.Forms.Control
            '------------------------------------------------------------------
            '   Contextmenü für Form und Datenbankobjekte
            '------------------------------------------------------------------
            For Each cucontrol In c.Controls

                ucToolTip(cucontrol)

            Next
        End If
    End Sub

    ''' <summary>
    ''' Routes a label context-menu entry to the matching editor by the action key and always
    ''' returns True. An unknown key does nothing.
    ''' </summary>
    Private Function ContexClick(ByVal action As String, ByVal Ctrl As Object, ByVal ctrlName As String, ByVal frm As String) As Boolean
        Select Case action
            Case "TOOLTIP"
                RunToolTipForm(Ctrl, frm)

            Case "CUST_STRING"
                RunStringForm(Ctrl, ctrlName, frm)

            Case "HELP"
                RunHelpSystem(Ctrl, frm)
        End Select
        Return True
    End Function

#Region "Localization"

    ''' <summary>
    ''' Needs a string ID, taken from IMidetorControls or from the CONTROLS table. With no ID it
    ''' shows the FE-GL-92 message and opens no dialog. After the dialog closes, the form strings
    ''' are reloaded so changes appear at once.
    ''' </summary>
    Private Function RunToolTipForm(ByVal ctrl As Object, ByVal form As String) As Object

        'Evtl. Control im Formular suchen
        Dim stringId As Integer = 0
        If TypeOf ctrl Is ObraBex.IMidetorControls Then
            stringId = CType(ctrl, ObraBex.IMidetorControls).ValueLocCaptionStringId
        Else
            stringId = GetStringID(ctrl.Name, form)
        End If

        If stringId = 0 Then
            C_MssgBox.Meldung("FE-GL-92") 'StringID nicht vorhanden
        Else
            Dim tf As New F_A_CONTROLS_TOOLTIP
            tf.Run(ctrl.Name, form)
            tf.Dispose()
            If fForm IsNot Nothing Then
                If TypeOf ctrl Is ObraBex.IMidetorControls Then
                    ' IMidetorControls reload through the overload that also takes the form name
                    ' passed in; other controls use the wrapped form alone.
                    C_Loc.LoadFormStrings(fForm, form, True)
                Else
                    C_Loc.LoadFormStrings(fForm, True)
                End If

            End If
        End If
        Return Nothing
    End Function

    ''' <remarks>idControls, StringId</remarks>
    Private Function GetStringID(ByVal ctrName As String, ByVal formName As String) As Integer

        Dim tbId As DataTable

        GetStringID = 0

        Dim strSql As String = String.Format("SELECT CONTROLS.ID, CONTROLS.ID_STRINGS,(CASE WHEN CONTROLS.FORM_NAME IS NULL THEN 0 ELSE 1 END) AS CHK " &
                                             "FROM CONTROLS WHERE UPPER(ISNULL(CONTROLS.FORM_NAME,'{0}'))= '{0}' AND UPPER(CONTROLS.CONTROL) ='{1}'",
                                             Replace(formName.ToUpper, "'", "''"), Replace(ctrName.ToUpper, "'", "''"))

        tbId = C_Data.Table(strSql)

        If tbId.Rows.Count > 0 Then
            Return tbId.Rows(0).Item(1)
        End If

    End Function

    ''' <summary>
    ''' Works out which ribbon element was right-clicked. The highlighted link wins, then the hit
    ''' item, then the page group; a page alone gives nothing. It then adds or removes the tooltip
    ''' and string-edit entries.
    ''' </summary>
    Private Sub RightClickRibbonMenu(ByVal sender As Object, ByVal e As RibbonCustomizationMenuEventArgs)
        Dim rc As RibbonControl = CType(sender, RibbonControl)
        Dim selObject As Object
        selObject = Nothing


        If rc.Manager.HighlightedLink Is Nothing Then
            If e.HitInfo IsNot Nothing Then
                If e.HitInfo.Item IsNot Nothing Then
                    selObject = ConvertRibbonObject(e.HitInfo.Item)
                ElseIf e.HitInfo.PageGroup IsNot Nothing Then
                    selObject = e.HitInfo.PageGroup
                ElseIf e.HitInfo.Page IsNot Nothing Then

                End If
            End If
        Else
            selObject = ConvertRibbonObject(rc.Manager.HighlightedLink)
        End If

        ' Earlier entries with the same names are removed before the new ones are added, so
        ' repeated right-clicks do not pile up duplicates.
        If selObject Is Nothing = False Then

            Dim objLoc As Collection = C_Loc.LoadColString(0, "937,939", "")

            'Eintrag nach bestehenden Einträgen einfügen
            Dim bbiToolTip As New BarButtonItem() With {
                    .Caption = objLoc("937"),
                    .Id = 1,
                    .Name = "bbiToolTip",
                    .RibbonStyle = RibbonItemStyles.Large
                }
            '------------------------------------------------------------------
            'Alte Einträge entfernen
            For indx As Integer = e.CustomizationMenu.ItemLinks.Count - 1 To 0 Step -1
                ' Iterating from the end keeps the remaining indexes valid while links are
                ' removed.
                If e.CustomizationMenu.ItemLinks(indx).Item.Name = bbiToolTip.Name Then
                    e.CustomizationMenu.ItemLinks.Remove(e.CustomizationMenu.ItemLinks(indx))
                End If
            Next

            'Neue Einträge erstellen
            AddHandler bbiToolTip.ItemClick, Function() RunToolTipForm(selObject, rc.Parent.Name.ToString)
            '------------------------------------------------------------------

            Dim bbiStringEdit As New BarButtonItem() With {
                    .Caption = objLoc("939"),
                    .Id = 2,
                    .Name = "bbiStringEdit",
                    .RibbonStyle = RibbonItemStyles.Large
                }
            '------------------------------------------------------------------
            'Alte Einträge entfernen
            For indx As Integer = e.CustomizationMenu.ItemLinks.Count - 1 To 0 Step -1
                If e.CustomizationMenu.ItemLinks(indx).Item.Name = bbiStringEdit.Name Then
                    e.CustomizationMenu.ItemLinks.Remove(e.CustomizationMenu.ItemLinks(indx))
                End If
            Next

            '------------------------------------------------------------------
            'Neue Einträge erstellen

            Dim ctrlCaption As String
            ' The caption is read when the menu opens, not when the entry is clicked.
            ctrlCaption = GetControlCaption(selObject)
            AddHandler bbiStringEdit.ItemClick, Function() RunStringForm(selObject, ctrlCaption, rc.Parent.Name.ToString)
            '------------------------------------------------------------------

            e.CustomizationMenu.AddItem(bbiToolTip)
            e.CustomizationMenu.AddItem(bbiStringEdit)

        Else

            ' Nothing was selected, so entries left over from an earlier right-click are removed.
            For indx As Integer = e.CustomizationMenu.ItemLinks.Count - 1 To 0 Step -1
                If e.CustomizationMenu.ItemLinks(indx).Item.Name = "bbiToolTip" Then
                    e.CustomizationMenu.ItemLinks.Remove(e.CustomizationMenu.ItemLinks(indx))
                ElseIf e.CustomizationMenu.ItemLinks(indx).Item.Name = "bbiStringEdit" Then
                    e.CustomizationMenu.ItemLinks.Remove(e.CustomizationMenu.ItemLinks(indx))
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Checks Text first, then Caption, then ValueCaption, which is the reverse of the order
    ''' RunStringForm uses to write. Any late-binding error gives an empty string.
    ''' </summary>
    Private Shared Function GetControlCaption(obj As Object) As String
        Dim ctrlCaption = ""

        Try

            Dim objType As Type = obj.GetType

            If objType.GetProperty("Text") IsNot Nothing Then
                ctrlCaption = obj.Text
            ElseIf objType.GetProperty("Caption") IsNot Nothing Then
                ctrlCaption = obj.Caption
            ElseIf objType.GetProperty("ValueCaption") IsNot Nothing Then
                ctrlCaption = obj.ValueCaption
            End If
        Catch ex As Exception
            'Nothin to do
        End Try

        Return ctrlCaption

    End Function

    ''' <summary>
    ''' Opens the string editor for the control's string ID. If it returns True, it reloads the
    ''' display text and writes it into ValueCaption, Caption or Text, whichever the control has
    ''' first.
    ''' </summary>
    Private Function RunStringForm(ByVal Ctrl As Object, ByVal caption As String, ByVal form As String) As Object

        Dim stringId As Integer = 0
        If TypeOf Ctrl Is ObraBex.IMidetorControls Then
            stringId = CType(Ctrl, ObraBex.IMidetorControls).ValueLocCaptionStringId
        Else
            stringId = GetStringID(Ctrl.Name, form)
        End If

        If stringId = 0 Then
            C_MssgBox.Meldung("FE-GL-92") 'StringID nicht vorhanden
        Else
            Dim cf As New F_A_CustStrings
            Dim ds As Boolean = cf.Run(stringId, False)
            cf.Dispose()
            If ds Then
                'Prüfen, ob Custom
                Dim tbCustString As DataTable = C_Data.Table("SELECT ISNULL(ISNULL(ISNULL(CAST(STRING_CUST_KURZ_" & C_Loc.Language & " AS nvarchar(200)),CAST(STRING_CUST_" & C_Loc.Language & " AS nvarchar(200))),CAST(STRING_FIX_" & C_Loc.Language & " AS nvarchar(200))),STRING_FIX_DE) AS KURZ" &
                    " FROM STRINGS " &
                    " LEFT JOIN STRINGS_I ON STRINGS_I.ID_STRINGS = STRINGS.ID " &
                    " LEFT JOIN STRINGS_II ON STRINGS_II.ID_STRINGS = STRINGS.ID " &
                    " WHERE STRINGS.ID = " & stringId)
                Dim caption_new As String = tbCustString.Rows(0).Item(0).ToString

                If HasObjectProperty(Ctrl, "ValueCaption") Then
                    Ctrl.ValueCaption = caption_new
                ElseIf HasObjectProperty(Ctrl, "Caption") Then
                    Ctrl.Caption = caption_new
                ElseIf HasObjectProperty(Ctrl, "Text") Then
                    Ctrl.Text = caption_new
                End If

            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' An overload whose parameters fit the callback given to the controls; it passes an empty
    ''' caption.
    ''' </summary>
    Private Function RunStringForm(ByVal Ctrl As System.Windows.Forms.Control, ByVal form As String) As Object
        RunStringForm = RunStringForm(Ctrl, "", form)
    End Function

    ''' <summary>
    ''' Searches help by the form name passed in; the control is ignored.
    ''' </summary>
    Private Function RunHelpSystem(ByVal Ctrl As System.Windows.Forms.Control, ByVal form As String) As Object
        RunHelpSystem = ShowHelpSystemString(form)
    End Function

    ''' <summary>
    ''' A group stays visible only if it has an item whose visibility is Always and that is not one
    ''' of the two hidden shortcut buttons. A page stays visible if any of its groups does. Example:
    ''' a group holding only btnShortKey is hidden.
    ''' </summary>
    Public Shared Sub SetRibbonObjectVisibility(ByRef rc As RibbonControl)
        For intPage = 0 To rc.Pages.Count - 1
            Dim iPage As Boolean = False
            For intGroup = 0 To rc.Pages(intPage).Groups.Count - 1
                Dim iGroup As Boolean = False
                For intLink = 0 To rc.Pages(intPage).Groups(intGroup).ItemLinks.Count - 1
                    Dim obj As Object = rc.Pages(intPage).Groups(intGroup).ItemLinks(intLink).Item
                    Try
                        ' Items without a visibility member throw here; the catch skips them and
                        ' they do not count.
                        If obj.visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
                            Select Case obj.Name
                                Case "btnShortKey",
                                     "btnAIAssist"
                                Case Else
                                    iGroup = True
                                    ' Leaves only the link loop; one visible item is enough to
                                    ' show the group.
                                    Exit For
                            End Select
                        End If
                    Catch ex As Exception

                    End Try
                Next
                rc.Pages(intPage).Groups(intGroup).Visible = iGroup
                ' Acts as a logical OR over the page's groups.
                iPage = If(iPage = False, iGroup, iPage)
            Next
            rc.Pages(intPage).Visible = iPage
        Next
    End Sub

    ''' <summary>
    ''' Returns all named descendants: for each child, its own descendants come first, followed by
    ''' the direct children at the end.
    ''' </summary>
    Private Shared Function GetAllControls(ByVal Control As System.Windows.Forms.Control) As IEnumerable(Of System.Windows.Forms.Control)
        Dim allControls = Control.Controls.Cast(Of System.Windows.Forms.Control)()

        Return allControls.SelectMany(Function(ctrl As System.Windows.Forms.Control) GetAllControls(ctrl)).Concat(allControls).Where(Function(c) c.Name <> "")
    End Function

    Private Shared Function GetAllControls(ByVal Control As System.Windows.Forms.Control, ByVal type As Type) As IEnumerable(Of System.Windows.Forms.Control)
        Dim allControls = Control.Controls.Cast(Of System.Windows.Forms.Control)()
        ' Same traversal, but keeps only named controls of exactly this type, not subclasses.
        ' Because nested results come before direct children, index 0 can be a ribbon deep in a
        ' panel rather than one placed directly on the form.
        Return allControls.SelectMany(Function(ctrl As System.Windows.Forms.Control) GetAllControls(ctrl, type)).Concat(allControls).Where(Function(c) c.GetType() = type And c.Name <> "")
    End Function

    ''' <summary>
    ''' Kontrolliert, ob das Object eine entsprechende Eigenschaft besitzt
    ''' </summary>
    Private Shared Function HasObjectProperty(obj As Object, propertyName As String) As Boolean
        ' Uses reflection on the public properties of the runtime type. A Nothing object throws.
        Return obj.GetType.GetProperty(propertyName) IsNot Nothing
    End Function


#End Region

#End Region

End Class
