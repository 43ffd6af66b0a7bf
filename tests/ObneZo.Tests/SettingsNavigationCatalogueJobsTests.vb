' Drives the application's forms end to end through the main window's own entry points. Each test
' seeds rows with SQL, opens a form the way a navigation node or ribbon button would, clicks its
' bar items and reads its controls through reflection. It then checks the message codes raised and
' the rows left in the database. OnForm hosts a throwaway ribbon window whose Shown event starts a
' polling timer and then runs the open action; the timer runs the steps once the wanted form is
' visible. Tests that click into a modal form or preview start their own timer before the click,
' because the click may not return until that window closes.
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The timber input control, custom navigation, the catalogues and the nodes' reports, opened as
''' the main window opens them (user 1 of organisation 1) on a fresh stand-in database.
''' </summary>
Public Class SettingsNavigationCatalogueJobsTests
    Inherits MainWindowTest

    Public Sub New()
        ' The prefix string is passed to the base test class as it stands.
        MyBase.New("obnezo-settings2-")
    End Sub

    ''' <summary>
    ''' Reads a named instance member by reflection, public or not, and casts it to T. It tries a
    ''' property first and falls back to a field, so a property wins over a field of the same name.
    ''' </summary>
    Private Shared Function Field(Of T)(o As Object, n As String) As T
        Dim ty = o.GetType()
        Dim p = ty.GetProperty(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If p IsNot Nothing Then Return CType(p.GetValue(o), T)
        ' If the name is neither a property nor a field, GetField yields Nothing and the GetValue
        ' call throws, which ends the calling step with that exception.
        Return CType(ty.GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(o), T)
    End Function

    ''' <summary>pOpen runs in a main window as its node's action does; pStep runs on the form of type TF once it is shown.</summary>
    Private Function OnForm(Of TF As Form)(ByVal pOpen As Action(Of DevExpress.XtraBars.Ribbon.RibbonForm), ByVal pStep As Action(Of TF)) As Exception
        ' failure carries an exception from either the open action or the steps back to the
        ' caller. opened turns True only after pOpen has returned.
        Dim failure As Exception = Nothing, opened As Boolean
        ' The host window's ShowDialog loop is what pumps the polling timer and the deferred open
        ' action, so everything below runs on the UI thread.
        Dim main As New DevExpress.XtraBars.Ribbon.RibbonForm()
        ' Polls every 200 ms for the target form.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.OfType(Of TF)().FirstOrDefault(Function(o) o.Visible)
                               ' A non-modal form is taken only after pOpen has returned, so its
                               ' setup is finished. A modal form is taken at once, because pOpen
                               ' stays blocked in that form's ShowDialog and opened would not turn
                               ' True while it is open.
                               If f Is Nothing OrElse Not f.Visible OrElse Not (opened OrElse f.Modal) Then Exit Sub
                               ' Stopped before the steps run, so a tick cannot start them a
                               ' second time while a click inside them pumps messages.
                               t.Stop()
                               Try
                                   pStep(f)
                               Catch ex As Exception
                                   ' Caught and stored rather than thrown, because an exception
                                   ' raised in a timer tick would reach the message loop instead
                                   ' of the test.
                                   failure = ex
                               End Try
                               ' Closing a modal form lets pOpen's ShowDialog return.
                               If Not f.IsDisposed Then f.Close()
                               ' Only a non-modal form is disposed here; a modal one is left to
                               ' the ShowDialog that opened it.
                               If Not f.IsDisposed AndAlso Not f.Modal Then f.Dispose() ' a close its own check refused
                               ' Ends the host's ShowDialog so OnForm can return.
                               main.Close()
                           End Sub
        ' BeginInvoke defers the work until the Shown handler has returned, so the host is fully
        ' shown before pOpen runs.
        AddHandler main.Shown, Sub() main.BeginInvoke(New Action(
            Sub()
                Try
                    ' Started before pOpen, because pOpen can block in a modal ShowDialog; a timer
                    ' started after it would only begin once that form had closed.
                    t.Start()
                    pOpen(main)
                    opened = True
                Catch ex As Exception
                    failure = ex
                    ' On a failed open, the host is closed at once, so OnForm returns with that
                    ' exception instead of polling on.
                    main.Close()
                End Try
            End Sub))
        ' Blocks until the tick handler or the open failure closes the host.
        main.ShowDialog()
        t.Dispose()
        ' Nothing means neither the open action nor the steps threw.
        Return failure
    End Function

    <Fact>
    Public Sub InputControl_AMandatoryEntryFieldSaved_IsThenRefusedEmptyInTheTimberEntry()
        ' These are the first rows of their tables, so the capture type gets id 1. The node tag
        ' "1" and ID_T_ERFASSUNGSART = 1 below depend on that.
        For Each q In {"INSERT INTO T_HABART (KURZ, LANG, STANDART) VALUES (N'RH', N'Rundholz', 1)",
                       "INSERT INTO T_ERFASSUNGSART (KURZ, LANG, TYP, EINZELSTAMM_CALC, ID_T_ME_STANDARD, STANDART) VALUES (N'ES', N'Einzelstamm', N'EINZEL', 1, 1, 1)",
                       "INSERT INTO T_ME (KURZ, LANG, FM, ATTO, LUTRO, MWH, RM, SRM, TRANSP, HOLZ) VALUES (N'fm', N'Festmeter', 1, 0, 0, 0, 0, 0, 0, 1)"}
            ' Each statement runs on its own, in order.
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The input control's node: the entry field "group" of capture type 1 ticked mandatory and saved.
        Dim failure = OnForm(Of Global.ObneZo.F_A_Eingabe_PlichtN)(
            Sub(main) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(main, "EINGABEPLICHT", False),
            Sub(f)
                Dim tl = Field(Of DevExpress.XtraTreeList.TreeList)(f, "tlEingabe")
                ' Matches the field's node under the node tagged "1", which in turn sits under the
                ' module node xtpHabdaten. Single throws unless exactly one node matches.
                Dim node = tl.FindNodes(Function(n) CStr(n.Tag) = "uctErfassungsgruppe" AndAlso CStr(n.ParentNode.Tag) = "1" AndAlso CStr(n.ParentNode.ParentNode.Tag) = "xtpHabdaten").Single()
                tl.FocusedNode = node
                ' The check cell of the tlcPlicht column is toggled on the focused node, as a
                ' user's click would toggle it.
                tl.ToggleCheckCell(node, Field(Of DevExpress.XtraTreeList.Columns.TreeListColumn)(f, "tlcPlicht"))
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the input control", failure)
        ' Exactly one stored row must tie the field to tree view HAB, module xtpHabdaten, capture
        ' type 1 and PLICHT = 1.
        Assert.Equal(1, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND MODULE = 'xtpHabdaten' AND ID_T_ERFASSUNGSART = 1 AND FELD = 'uctErfassungsgruppe' AND PLICHT = 1").Rows(0)(0)))
        ' A new timber list from its node: an entry without the field is refused.
        Dim refused As String = "", required As Boolean
        failure = OnForm(Of Global.ObneZo.F_Holz)(
            Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Neu(main, "HAB", 0),
            Sub(f)
                ' The first child control of the header tab page carries the header's own save
                ' item.
                Dim tab = f.Controls.Find("xtpKopfdaten", True).Single().Controls(0)
                Field(Of DevExpress.XtraBars.BarButtonItem)(tab, "bbiSpeichern").PerformClick()
                Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpHabdaten")
                ' The entry tab's first child control holds its bar items and the ucHDS control.
                Dim hab = xtc.SelectedTabPage.Controls(0)
                Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiNeu").PerformClick()
                ' Read after bbiNeu starts a new entry. It shows that the stored mandatory setting
                ' reached the entry control.
                required = Field(Of ObraBex.IMidetorControls)(Field(Of Object)(hab, "ucHDS"), "uctErfassungsgruppe").ValueRequired
                ' Called and its result thrown away before the save, so the next call is left with
                ' what the save raised.
                Messages()
                Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiSpeichern").PerformClick()
                refused = Messages()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the timber list", failure)
        Assert.True(required)
        Assert.Contains("FE-GL-49", refused)
        ' The refused entry left the HAB table without rows.
        Assert.Equal(0, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM HAB").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub TargetHours_AYearSavedFromItsNode_ATakenYearRefused()
        ' Stores the year that the form's first save will collide with.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO SOLLSTUNDEN_KOPF (JAHR, ARBEITSTAGE) VALUES (N'2026', N'250')")
        Dim refused As String = ""
        Dim failure = OnForm(Of CalneRio.F_KLR_SollStunden)(
            Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Neu(main, "SOLLSTUNDEN", 0),
            Sub(f)
                Field(Of Object)(f, "ucnJahr").Value = "2026" ' a new year, as the form begins one when opened (taken: refused)
                Field(Of Object)(f, "ucnArbeitstage").Value = "248"
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
                ' Holds the message raised by the save with the taken year.
                refused = Messages()
                ' The same form is saved again with a free year, without reopening it.
                Field(Of Object)(f, "ucnJahr").Value = "2027"
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-G1-26", refused)
        ' Rows are read in insertion order. The seeded year comes first and the newly saved one
        ' second; the refused save added no row in between.
        Assert.Equal("2026 250|2027 248", String.Join("|", DorlaVex.C_Data.Table("SELECT JAHR, ARBEITSTAGE FROM SOLLSTUNDEN_KOPF ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1))))
    End Sub

    <Fact>
    Public Sub NodeReport_OfTheSelectedAddress_PrintedFromTheReportMenu()
        ' The address is linked to category 1, tagged KU, so it is listed under node ADR_KU.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT, ID_ACL) VALUES (N'MUELLER', N'Müller', N'Bonn', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, LDNR) VALUES (N'KU', N'Kunden', N'KU', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        Dim printed As String = "", menu As String = ""
        ' The report item opens the print preview. This timer watches for it, reads its text and
        ' closes it, so the click can finish.
        Dim preview As New Timer With {.Interval = 200}
        AddHandler preview.Tick, Sub()
                                     Dim p = Application.OpenForms.OfType(Of CylaRa.F_R_PrintRibb)().FirstOrDefault(Function(x) x.Visible)
                                     If p Is Nothing Then Exit Sub
                                     preview.Stop()
                                     ' Document lines are joined with LF, so a substring check can
                                     ' search the whole printout.
                                     printed = String.Join(vbLf, p.Report.DocumentLines)
                                     ' Closing the preview lets the report item's click return
                                     ' inside the main-window action.
                                     p.Close()
                                 End Sub
        Dim failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, "ADR_KU")
                                        Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain")
                                        ' Row 0 is both focused and selected, so the report runs
                                        ' for the seeded address.
                                        gv.FocusedRowHandle = 0
                                        gv.SelectRow(0)
                                        ' Items are taken in the menu's link order, which the
                                        ' assertion on menu checks.
                                        Dim items = Field(Of DevExpress.XtraBars.PopupMenu)(f, "pmDxReport").ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Select(Function(l) l.Item).ToList()
                                        menu = String.Join("|", items.Select(Function(i) i.Name))
                                        ' Started before the click, so it is already polling while
                                        ' the preview is open.
                                        preview.Start()
                                        items.First(Function(i) i.Name = "ADR02").PerformClick()
                                        ' An empty list reports no failures from inside the main
                                        ' window.
                                        Return New List(Of String)
                                    End Function)
        preview.Dispose()
        Assert.Empty(failures)
        Assert.Equal("ADR02|ADR01", menu)
        Assert.Contains("Müller", printed)
    End Sub

    <Fact>
    Public Sub CustomNavigation_AGroupAndANodeMadeFromTheBarsMenus_AreShownAfterRefresh_ANamelessOneRefused()
        ' Gives user 1 the right to edit the custom navigation.
        DorlaVex.C_Data.ExecuteSQL("UPDATE USERS SET CUSTOM_NODE_EDIT = 1 WHERE ID = 1")
        ' Settings are reloaded so the changed user row takes effect before the main window opens.
        LanreTo.C_AppSettings.LoadSettings(False)
        Dim refused As String = "", groups As String = "", nodes As String = ""
        ' One timer serves both the group dialog and the node dialog. Its handler accepts
        ' whichever of the two is visible.
        Dim user As New Timer With {.Interval = 200}
        AddHandler user.Tick, Sub()
                                  Dim d As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso (TypeOf x Is Global.ObneZo.F_MenuNBG OrElse TypeOf x Is Global.ObneZo.F_MenuTreeNode))
                                  If d Is Nothing Then Exit Sub
                                  user.Stop()
                                  ' The dialog is switched to edit mode, then saved with its name
                                  ' still empty to collect the refusal.
                                  Field(Of DevExpress.XtraBars.BarItem)(d, "bbiBearbeiten").PerformClick()
                                  Field(Of DevExpress.XtraBars.BarItem)(d, "bbiSpeichern").PerformClick()
                                  refused = Messages()
                                  ' The group dialog gets a group name and the node dialog gets a
                                  ' node name; the second save then stores the entry.
                                  Field(Of Object)(d, "uctName").Value = If(TypeOf d Is Global.ObneZo.F_MenuNBG, "Eigene Listen", "Offene Posten")
                                  Field(Of DevExpress.XtraBars.BarItem)(d, "bbiSpeichern").PerformClick()
                                  Field(Of DevExpress.XtraBars.BarItem)(d, "bbiClose").PerformClick()
                              End Sub
        Dim failures = InMainWindow(Function(f)
                                        Dim nbc = Field(Of DevExpress.XtraNavBar.NavBarControl)(f, "nbc")
                                        ' A right click on the active group's header offers its menu; "add group" is chosen.
                                        f.GetType().GetMethod("nbc_MouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {nbc, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
                                        ' Started again before each menu click, because the
                                        ' handler stopped it after the previous dialog.
                                        user.Start()
                                        Field(Of DevExpress.XtraBars.PopupMenu)(f, "pmNode").ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Select(Function(l) l.Item).First(Function(i) i.Name = "bbiAddGroup").PerformClick()
                                        ' Lists every group as Tag=Caption, so the new group must
                                        ' appear as CG01 with its saved name.
                                        groups = String.Join("|", nbc.Groups.Cast(Of DevExpress.XtraNavBar.NavBarGroup).Select(Function(g) g.Tag & "=" & g.Caption))
                                        ' In the new group, a right click on the empty tree offers "add node".
                                        nbc.ActiveGroup = nbc.Groups.Cast(Of DevExpress.XtraNavBar.NavBarGroup).First(Function(g) CStr(g.Tag) = "CG01")
                                        ' Lets the group switch be processed, so nbc_tl belongs to
                                        ' the new group before it is clicked.
                                        Application.DoEvents()
                                        Dim tl = Field(Of DevExpress.XtraTreeList.TreeList)(f, "nbc_tl")
                                        f.GetType().GetMethod("nbc_tl_MouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {tl, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
                                        user.Start()
                                        Field(Of DevExpress.XtraBars.PopupMenu)(f, "pmNode").ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Select(Function(l) l.Item).First(Function(i) i.Name = "bbiAddNode").PerformClick()
                                        ' A fresh instance reloads the navigation bar from the
                                        ' stored entries.
                                        Dim nbcLoad As New Global.ObneZo.C_Main_TreeView
                                        nbcLoad.nbc_Load(nbc) ' the navigation refreshed, as after a group's change
                                        ' CN01_CG01 is the tag of the first node under group CG01,
                                        ' the same form the next test writes by hand.
                                        ImportJobsTests.FocusNode(f, "CN01_CG01")
                                        ' Column 0's display text is the node's saved name.
                                        nodes = CStr(Field(Of DevExpress.XtraTreeList.TreeList)(f, "nbc_tl").FocusedNode.GetDisplayText(0))
                                        Return New List(Of String)
                                    End Function)
        user.Dispose()
        Assert.Empty(failures)
        Assert.Contains("FE-GL-49", refused)
        Assert.Contains("CG01=Eigene Listen", groups)
        Assert.Equal("Offene Posten", nodes)
    End Sub

    <Fact>
    Public Sub CustomNavigation_ANodeDeletedFromTheTree_TakesItsSubNodesOfEveryLevelWithIt()
        DorlaVex.C_Data.ExecuteSQL("UPDATE USERS SET CUSTOM_NODE_EDIT = 1 WHERE ID = 1")
        LanreTo.C_AppSettings.LoadSettings(False)
        ' A group with a node, its sub-node and that one's sub-node, as the group and node dialogs write them.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CUSTOM_MENU (NODE_TAG, GROUP_TAG, TEXT) VALUES (NULL, N'CG01', N'Eigene Listen')")
        ' parent holds SQL text. It starts as the literal NULL and becomes the id of each inserted
        ' node.
        Dim parent As String = "NULL"
        For Each n In {"CN01_CG01|Offene Posten", "CN01_CN01_CG01|Kunden", "CN01_CN01_CN01_CG01|Bonn"}
            Dim p = n.Split("|"c)
            ' Each node is inserted as a child of the one before it. The first gets ID_PARENT NULL
            ' and IS_ROOT 1; the second gets the first's id and IS_ROOT 0; the third gets the
            ' second's id.
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO CUSTOM_MENU (NODE_TAG, GROUP_TAG, ID_PARENT, TEXT, IS_ROOT) VALUES (N'" & p(0) & "', N'CG01', " & parent & ", N'" & p(1) & "', " & If(parent = "NULL", 1, 0) & ")")
            parent = DorlaVex.C_Data.Table("SELECT ID FROM CUSTOM_MENU WHERE NODE_TAG = N'" & p(0) & "'").Rows(0)(0).ToString
        Next
        For Each t In {"CG01", "CN01_CG01", "CN01_CN01_CG01", "CN01_CN01_CN01_CG01"}
            ' Grants read and write at every ACL level, and to user 1, so the group and all three
            ' nodes are shown and can be changed.
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0, LESEN_1, SCHREIBEN_1, LESEN_2, SCHREIBEN_2, LESEN_3, SCHREIBEN_3, LESEN_4, SCHREIBEN_4) VALUES (N'" & t & "', 1, 1, 1, 1, 1, 1, 1, 1, 1, 1)")
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'" & t & "', 1, 1)")
        Next
        ' The confirmation answer is taken from this variable.
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", "Yes") ' the deletion confirmed
        Try
            Dim failures = InMainWindow(Function(f)
                                            ImportJobsTests.FocusNode(f, "CN01_CG01")
                                            ' The private handler is called with a Nothing sender
                                            ' and Nothing event args. It acts on the node focused
                                            ' just before.
                                            f.GetType().GetMethod("DeleteTlNode", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, Nothing})
                                            Return New List(Of String)
                                        End Function)
            Assert.Empty(failures)
        Finally
            ' Cleared in Finally, so later tests do not find the deletion already confirmed.
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
        End Try
        ' Only the group row has a NULL node tag, so an empty result means the focused node and
        ' both deeper levels are gone.
        Assert.Equal("", String.Join(",", DorlaVex.C_Data.Table("SELECT NODE_TAG FROM CUSTOM_MENU WHERE NODE_TAG IS NOT NULL").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub StartModule_OnlyAGroupStored_TheMainWindowOpensOnThatGroupsFirstNode()
        ' Only a group tag is stored as the start module, with no node.
        DorlaVex.C_Data.ExecuteSQL("UPDATE USERS SET INIT_MODULE = N'GR_ADR' WHERE ID = 1")
        Dim group As String = "", node As String = ""
        Dim failures = InMainWindow(Function(f)
                                        group = CStr(Field(Of DevExpress.XtraNavBar.NavBarControl)(f, "nbc").ActiveGroup.Tag)
                                        ' The window opens on ADR, the group's first node, even
                                        ' though no node was stored.
                                        node = CStr(Field(Of DevExpress.XtraTreeList.TreeList)(f, "nbc_tl").FocusedNode.Tag)
                                        Return New List(Of String)
                                    End Function)
        Assert.Empty(failures)
        Assert.Equal("GR_ADR", group)
        Assert.Equal("ADR", node)
    End Sub

    <Fact>
    Public Sub ProductsCatalogue_AProductSavedFromItsNode_ATakenNumberRefused()
        ' Takes number 1, so the form's proposal and the collision both follow from this row.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WARENKATALOG (NUMMER, LANG, IST_NETTO) VALUES (1, N'Brennholz', 1)")
        Dim refused As String = "", proposed As String = "", reread As String = ""
        Dim failure = OnForm(Of CalneRio.F_Warenkatalog)(
            Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Neu(main, "WARENKATALOG", 0),
            Sub(f)
                ' Read before it is overwritten. With only number 1 stored, the assertion expects
                ' the form to propose 2.
                proposed = Field(Of Object)(f, "ucnNummer").Value ' the next free number
                Field(Of Object)(f, "ucnNummer").Value = "1"
                Field(Of Object)(f, "uctLang").Value = "Hackschnitzel"
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
                refused = Messages()
                ' A free number, so this save stores the product.
                Field(Of Object)(f, "ucnNummer").Value = "7"
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiBearbeiten").PerformClick()
                Field(Of Object)(f, "uctLang").Value = "" ' a change cancelled: the saved product is read back
                ' Cancelling the edit discards the blanked name, and the field shows the stored
                ' text again.
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiAbbrechen").PerformClick()
                reread = Field(Of Object)(f, "uctLang").Value
            End Sub)
        ' The collected messages are added to the exception text to help find the step that
        ' failed.
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Assert.Equal("2", proposed)
        Assert.Equal("Hackschnitzel", reread)
        Assert.Contains("FE-GL-02", refused)
        ' NUMMER goes through CInt so the row text does not depend on the column's numeric type.
        Assert.Equal("1 Brennholz|7 Hackschnitzel", String.Join("|", DorlaVex.C_Data.Table("SELECT NUMMER, LANG FROM WARENKATALOG ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & " " & r(1))))
    End Sub

    <Fact>
    Public Sub ProductsCatalogue_AProductWithoutNetOrGrossOpened_ShowsGross()
        ' A NULL in IST_NETTO is neither net nor gross.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WARENKATALOG (NUMMER, LANG, IST_NETTO) VALUES (1, N'Brennholz', NULL)")
        Dim lang As String = "", nettoBrutto As Integer = -1
        Dim failure = OnForm(Of CalneRio.F_Warenkatalog)(
            Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "WARENKATALOG", 1, False),
            Sub(f)
                lang = Field(Of Object)(f, "uctLang").Value
                nettoBrutto = Field(Of DevExpress.XtraEditors.RadioGroup)(f, "rgNettoBrutto").SelectedIndex
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Assert.Equal("Brennholz", lang)
        ' Index 1 of the radio group is the gross choice the form falls back to.
        Assert.Equal(1, nettoBrutto)
    End Sub

    <Fact>
    Public Sub ProductsCatalogue_TwoDocumentsDroppedAtOnce_TakeTheNextPlaces()
        ' A directory with a Guid in its name keeps parallel runs from sharing files.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "wk-docs-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim files = {IO.Path.Combine(dir, "Datenblatt.txt"), IO.Path.Combine(dir, "Zertifikat.txt")}
        For Each file In files
            IO.File.WriteAllText(file, "Inhalt")
        Next
        Dim failure = OnForm(Of CalneRio.F_Warenkatalog)(
            Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Neu(main, "WARENKATALOG", 0),
            Sub(f)
                Field(Of Object)(f, "uctLang").Value = "Hackschnitzel"
                ' The product is saved first, so the dropped documents have a stored product to
                ' belong to.
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
                Dim grid = Field(Of Control)(f, "gcKopfDoc")
                ' One drop carries both paths in a FileDrop data object.
                Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
                ' Calls the grid's protected OnDragDrop, which raises DragDrop as a real drop
                ' would.
                GetType(Control).GetMethod("OnDragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {e})
            End Sub)
        ' Runs before the failure check, because OnForm returns failures instead of throwing them,
        ' so the files are always removed.
        IO.Directory.Delete(dir, True)
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        ' In the order dropped, the two files get ORDNUNG 1 and 2.
        Assert.Equal("Datenblatt.txt 1|Zertifikat.txt 2", String.Join("|", DorlaVex.C_Data.Table("SELECT DOKUMENT, ORDNUNG FROM WARENKATALOG_DOKUMENTE ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & CInt(r(1)))))
    End Sub

    <Fact>
    Public Sub MachineLog_AMachineWithItsProductSavedFromItsNode_ATakenNumberRefused()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WARENKATALOG (NUMMER, LANG, IST_NETTO) VALUES (1, N'Maschinenstunde', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MASCHINENBUCH (NUMMER, NAME) VALUES (N'M-1', N'Harvester')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KLR_LOHNARTEN (NUMMER, LANG) VALUES (N'40', N'Maschinenlohn')")
        ' The first save must collide with the seeded machine number M-1.
        DorlaVex.C_Data.ExecuteSQL("UPDATE ACL SET LANG = N'Zentrale' WHERE ID = 1") ' a new machine begins in the user's organisation, shown by its names
        Dim refused As String = "", product As String = ""
        Dim failure = OnForm(Of CalneRio.F_Maschinenbuch)(
            Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Neu(main, "MASCHINENBUCH", 0),
            Sub(f)
                Field(Of Object)(f, "uctNummer").Value = "M-1"
                Field(Of Object)(f, "uctName").Value = "Forwarder"
                Field(Of Object)(f, "uchWarenkatalog").ValueID = "1"
                ' ValueID chooses stored wage type 1; Value sets the number the control shows for
                ' it.
                Field(Of Object)(f, "uchKLRLohnarten").ValueID = "1" ' its wage type, required
                Field(Of Object)(f, "uchKLRLohnarten").Value = "40"
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
                refused = Messages()
                Field(Of Object)(f, "uctNummer").Value = "M-2"
                ' The number is changed to a free one, and the same form is saved again.
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
                ' Read after the save, so it shows what the form reloaded for the stored machine.
                product = Field(Of Object)(f, "uchWarenkatalog").ValueLong ' read back with the saved machine
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Assert.Contains("FE-GL-02", refused)
        Assert.Equal("Maschinenstunde", product)
        ' The seeded machine has no product, so its third column is empty and the row ends in a
        ' space. The new machine stores product id 1.
        Assert.Equal("M-1 Harvester |M-2 Forwarder 1", String.Join("|", DorlaVex.C_Data.Table("SELECT NUMMER, NAME, ID_WARENKATALOG FROM MASCHINENBUCH ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2).ToString)))
    End Sub

    <Fact>
    Public Sub LayoutReset_FromTheRibbon_ShowsTheNodesColumnsAgainUnsortedAndUngrouped()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT, ID_ACL) VALUES (N'MUELLER', N'Müller', N'Bonn', 1)")
        Dim before As String = "", after As String = "", shown As String = ""
        Dim failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, "ADR")
                                        Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain")
                                        ' Three changes to the layout: column 1 hidden, grouping
                                        ' by column 2, and descending sort on column 3.
                                        gv.Columns(1).Visible = False
                                        gv.Columns(2).GroupIndex = 0
                                        gv.Columns(3).SortOrder = DevExpress.Data.ColumnSortOrder.Descending
                                        ' Captures column 1's visibility, the group count and
                                        ' column 3's sort order as one string, for example "False
                                        ' 1 Descending" before the reset.
                                        Dim state = Function() gv.Columns(1).Visible & " " & gv.GroupCount & " " & gv.Columns(3).SortOrder.ToString
                                        before = state()
                                        ' Drains earlier messages, so shown holds only what the
                                        ' reset raised.
                                        Messages()
                                        Field(Of DevExpress.XtraBars.BarItem)(f, "bbiResetDXconfig").PerformClick()
                                        shown = Messages()
                                        after = state()
                                        Return New List(Of String)
                                    End Function)
        Assert.Empty(failures)
        Assert.Equal("False 1 Descending", before)
        Assert.Contains("IN-GL-01", shown)
        ' After the reset, column 1 is visible again, nothing is grouped and column 3 is unsorted.
        Assert.Equal("True 0 None", after)
    End Sub

    <Fact>
    Public Sub SecondMainWindow_FromTheRibbon_IsShownAndRegistered_AndClosesAloneAsASecondary()
        Dim shown As Boolean, firstStays As Boolean, registered As String = ""
        ' Entries of alMDI are read late-bound, with index 1 as the window name. Only entries
        ' named F_Main_Ribb are kept.
        Dim windows = Function() String.Join("|", CalbeTra.c_mdi.alMDI.Cast(Of Object).Select(Function(x) CStr(x(1))).Where(Function(n) n = "F_Main_Ribb"))
        Dim failures = InMainWindow(Function(f)
                                        Field(Of DevExpress.XtraBars.BarItem)(f, "bbiMainStart").PerformClick()
                                        ' Single throws unless the click opened exactly one other
                                        ' main window.
                                        Dim second = Application.OpenForms.OfType(Of Global.ObneZo.F_Main_Ribb)().Single(Function(x) x IsNot f)
                                        shown = second.Visible
                                        registered = windows()
                                        second.Close() ' a secondary window only leaves the window list
                                        ' Trace: one F_Main_Ribb entry before the close and none
                                        ' after, giving "F_Main_Ribb/". So the first window never
                                        ' had an entry named F_Main_Ribb in this list.
                                        registered &= "/" & windows()
                                        firstStays = f.Visible AndAlso Not f.IsDisposed
                                        ' ToList copies the matches first, because each Close
                                        ' changes OpenForms during the loop.
                                        For Each w In Application.OpenForms.OfType(Of Form)().Where(Function(x) x.Name = "F_MdiArbeitsbereich").ToList()
                                            w.Close()
                                        Next
                                        Return New List(Of String)
                                    End Function)
        Assert.Empty(failures)
        Assert.True(shown)
        Assert.Equal("F_Main_Ribb/", registered)
        Assert.True(firstStays)
    End Sub

    <Fact>
    Public Sub ProductsCatalogue_SerialChange_APurchasePriceLockedAgain_IsEmptied()
        ' One price category is stored, so the price grid has a row 0 to edit.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_PREISE (KURZ, LANG, LDNR) VALUES (N'VK', N'Verkauf', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WARENKATALOG (NUMMER, LANG, IST_NETTO) VALUES (1, N'Brennholz', 1)")
        ' Exceptions from every dialog step are gathered in one list and checked after the run.
        Dim failures As New List(Of Exception), kept As Object = Nothing
        ' The field chooser: the chosen fields replaced by the price field pKey (1001 purchase, 1002 sale).
        Dim choose = Function(pKey As String) LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_ColumnSelect)(
            Sub(d)
                Dim uc = Field(Of Object)(d, "UcColumnSelect1"), tl = Field(Of DevExpress.XtraTreeList.TreeList)(uc, "tlFields")
                ' All chosen fields are removed first, so only the appended one remains.
                Field(Of Button)(uc, "bRemoveAll").PerformClick()
                tl.Selection.Clear()
                tl.Selection.Add(tl.FindNodes(Function(n) CStr(n.Tag) = "GENCOL" & pKey).Single())
                Field(Of Button)(uc, "bAppendSelected").PerformClick()
                Field(Of DevExpress.XtraBars.BarItem)(d, "bbiSpeichern").PerformClick()
            End Sub, failures)
        ' The first chooser step answers the chooser that opens with the change form. The second
        ' step is created only around the later click, so it handles just that reopened chooser.
        Using c = choose("1001"), w = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_Warenkatalog_Anderung)(
            Sub(f)
                Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "abgvEinhPreise")
                ' A purchase value of 5 is entered in row 0 before the fields are chosen again.
                gv.SetRowCellValue(0, "EINKAUF_WERT", 5D)
                Using c2 = choose("1002")
                    Field(Of DevExpress.XtraBars.BarItem)(f, "bbiAuswahlFields").PerformClick()
                End Using
                ' Read after the sale-only choice, when the purchase price is locked again. The
                ' assertion expects the cell to be DBNull.
                kept = gv.GetRowCellValue(0, "EINKAUF_WERT")
            End Sub, failures), form As New CalneRio.F_Warenkatalog_Anderung
            ' Runs the serial change for product 1. The Using scope keeps both dialog steps alive
            ' until it returns.
            form.Run("1")
        End Using
        ' Any collected exception fails the test, with the messages appended.
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        Assert.Equal(DBNull.Value, kept)
    End Sub

    <Fact>
    Public Sub ProductsCatalogue_SerialChange_APurchasePriceStillInItsEditor_IsWritten()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_PREISE (KURZ, LANG, LDNR) VALUES (N'VK', N'Verkauf', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WARENKATALOG (NUMMER, LANG, IST_NETTO) VALUES (1, N'Brennholz', 1)")
        Dim failures As New List(Of Exception)
        Using c = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_ColumnSelect)(
            Sub(d)
                Dim uc = Field(Of Object)(d, "UcColumnSelect1"), tl = Field(Of DevExpress.XtraTreeList.TreeList)(uc, "tlFields")
                Field(Of Button)(uc, "bRemoveAll").PerformClick()
                tl.Selection.Clear()
                tl.Selection.Add(tl.FindNodes(Function(n) CStr(n.Tag) = "GENCOL1001").Single())
                Field(Of Button)(uc, "bAppendSelected").PerformClick()
                Field(Of DevExpress.XtraBars.BarItem)(d, "bbiSpeichern").PerformClick()
            End Sub, failures), w = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_Warenkatalog_Anderung)(
            Sub(f)
                ' The purchase value is typed into its cell, and the change runs while the cell's editor is still open.
                Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "abgvEinhPreise")
                gv.FocusedRowHandle = 0
                ' The purchase column is focused in row 0, so ShowEditor opens that cell's editor.
                gv.FocusedColumn = gv.Columns("EINKAUF_WERT")
                gv.ShowEditor()
                ' Set on the active editor only. The value is not yet posted to the row when the
                ' change is started.
                gv.ActiveEditor.EditValue = 5D
                ' The change is started while the editor is still open.
                Field(Of DevExpress.XtraBars.BarItem)(f, "bbiAnderung").PerformClick()
            End Sub, failures), form As New CalneRio.F_Warenkatalog_Anderung
            form.Run("1")
        End Using
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        ' The entered 5 must be stored as product 1's net purchase unit price in price category 1.
        Assert.Equal(5D, DorlaVex.C_Data.Table("SELECT PREIS_EINH_EINKAUF_NETTO FROM WARENKATALOG_PREISE WHERE ID_WARENKATALOG = 1 AND ID_T_KAT_PREISE = 1").Rows(0)(0))
    End Sub

End Class
