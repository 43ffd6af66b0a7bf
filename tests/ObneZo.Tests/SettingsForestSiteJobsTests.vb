' Drives the timber entry's field settings and the forest-site settings through the running main
' window, on a fresh database. Helpers from HabJobsTests and SettingsReportSearchJobsTests open a
' node or a new record, serve each dialog as it appears, read private fields by name and click bar
' items. Chains of dialogs are walked with a stage string: a handler acts only at the stage it
' expects and then moves the stage on, so a window that opens again is told apart from its first
' visit. Timers that poll Application.OpenForms serve modal windows opened by a call that blocks.
' Messages() is called and its result dropped before an action, then read afterwards, so only that
' action's messages are checked. Every test checks both the UI and the rows in the database.
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The timber entry's cursor order and follow-up fields, and the forest sites, opened as the main window opens them
''' (user 1 of organisation 1) on a fresh stand-in database.
''' </summary>
Public Class SettingsForestSiteJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("obnezo-settings4-")
    End Sub

    ''' <summary>From the settings node pNode: the first capture type's fields pTags chosen in order and kept as the
    ''' default model pName; Übernehmen before a model is chosen is refused. Returns the messages of that refusal.</summary>
    Private Function SaveFieldModel(ByVal pNode As String, ByVal pTags As String(), ByVal pName As String) As String
        ' stage runs list → fields → model → name → named → chosen → done; a failure reports the
        ' stage it had reached.
        Dim stage As String = "list", refused As String = ""
        Dim failure = SettingsReportSearchJobsTests.Answering(
            Sub(main) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(main, pNode, False),
            Sub(d)
                ' Either list window starts the chain. It opens again after the final save, where
                ' it is closed at "done"; at any stage after "list" it is left alone.
                If TypeOf d Is Global.ObneZo.F_A_HAB_CursorsteuerungN OrElse TypeOf d Is Global.ObneZo.F_A_HAB_Folgefelder Then
                    If stage = "done" Then d.Close() : Exit Sub
                    If stage <> "list" Then Exit Sub
                    ' Row 0 is the first capture type; its fields are edited.
                    HabJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(d, If(TypeOf d Is Global.ObneZo.F_A_HAB_Folgefelder, "gvFolge", "gvCursor")).FocusedRowHandle = 0
                    stage = "fields"
                    If TypeOf d Is Global.ObneZo.F_A_HAB_Folgefelder Then
                        ' Posted with BeginInvoke, so this handler returns before the edit window
                        ' opens; the same handler then serves that window.
                        d.BeginInvoke(New Action(Sub() HabJobsTests.Field(Of DevExpress.XtraEditors.SimpleButton)(d, "sbBearbeiten").PerformClick()))
                    Else
                        d.BeginInvoke(New Action(Sub() HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(d, "bbiBearbeiten").PerformClick()))
                    End If
                ElseIf TypeOf d Is Global.ObneZo.F_A_Cursor AndAlso stage = "fields" Then
                    Dim all = HabJobsTests.Field(Of DevExpress.XtraNavBar.NavBarControl)(d, "nbcFields_Alle")
                    ' Fields are appended in the order of pTags, so {"ucnLaenge", "ucnDm"} is
                    ' stored as "ucnLaenge;ucnDm"; First throws if no link carries that tag.
                    For Each tag In pTags
                        all.SelectedLink = all.Groups(0).ItemLinks.Cast(Of DevExpress.XtraNavBar.NavBarItemLink).First(Function(l) CStr(l.Item.Tag) = tag)
                        HabJobsTests.Field(Of DevExpress.XtraEditors.SimpleButton)(d, "sbAppendSelected").PerformClick()
                    Next
                    Messages()
                    HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(d, "bbiSpeichern").PerformClick() ' no model chosen yet: refused
                    ' The save with no model chosen must be refused; only its messages are kept,
                    ' because the earlier ones were dropped by the call just before.
                    refused = Messages()
                    stage = "model"
                    d.BeginInvoke(New Action(Sub() HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(d, "bbiModelle").PerformClick()))
                ElseIf TypeOf d Is CalneRio.F_ModelsDX AndAlso stage = "model" Then
                    stage = "name"
                    d.BeginInvoke(New Action(Sub() HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(d, "bbiSpeichernUnter").PerformClick()))
                ElseIf TypeOf d Is CalneRio.F_InputBox AndAlso stage = "name" Then
                    HabJobsTests.Field(Of Control)(d, "txtEdit").Text = pName
                    stage = "named"
                    ' F_ModelsDX opens again after the name is confirmed; "named" tells this
                    ' second visit apart from the first.
                    HabJobsTests.Field(Of Button)(d, "bOK").PerformClick()
                ElseIf TypeOf d Is CalneRio.F_ModelsDX AndAlso stage = "named" Then
                    ' The new model's default box ticked, as the user clicks it.
                    Dim tl = HabJobsTests.Field(Of DevExpress.XtraTreeList.TreeList)(d, "tlModel")
                    ' The last node is taken as the model just saved, which holds only while new
                    ' models are listed last.
                    tl.FocusedNode = tl.Nodes(tl.Nodes.Count - 1)
                    tl.FocusedColumn = HabJobsTests.Field(Of DevExpress.XtraTreeList.Columns.TreeListColumn)(d, "tlcChkStandard")
                    tl.ToggleCheckCell(tl.FocusedNode, tl.FocusedColumn)
                    stage = "chosen"
                    HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(d, "bbiClose").PerformClick()
                ElseIf TypeOf d Is Global.ObneZo.F_A_Cursor AndAlso stage = "chosen" Then
                    ' Set before the click, because after this save the list window returns and
                    ' must be closed at "done".
                    stage = "done"
                    HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(d, "bbiSpeichern").PerformClick()
                End If
            End Sub)
        ' Wraps the helper's failure with the node, the stage reached and the pending messages.
        If failure IsNot Nothing Then Throw New Exception("at " & pNode & ", stage " & stage & "; messages: " & Messages(), failure)
        Assert.Equal("done", stage)
        Return refused
    End Function

    <Fact>
    Public Sub CursorOrderAndFollowUpFields_SavedFromTheirNodes_TakeEffectInTheTimberEntry()
        HabJobsTests.MasterRows()
        ' GLOBAL_MODEL lets user 1 mark a shared model as the default; the settings are reloaded
        ' right after so the session sees it.
        DorlaVex.C_Data.ExecuteSQL("UPDATE USERS SET GLOBAL_MODEL = 1 WHERE ID = 1") ' the user may set a shared model as default
        LanreTo.C_AppSettings.LoadSettings(False)
        Dim refused = SaveFieldModel("CURSORSTEUERUNG", {"ucnLaenge", "ucnDm"}, "Länge zuerst")
        SaveFieldModel("FOLGEFELDER", {"ucnLaenge"}, "Länge bleibt")
        ' The refusal's message must carry the code IN-GL-22; upper-casing makes the check ignore
        ' case.
        Assert.Contains("IN-GL-22", refused.ToUpperInvariant())
        ' The two MODELS rows hold the relation name with the capture type's suffix _1, the fields
        ' joined with ';' in the chosen order, and STANDART True from the ticked box.
        Assert.Equal("CURSOR_HAB_1 ucnLaenge;ucnDm True|FOLGE_FELDER_HAB_1 ucnLaenge True", String.Join("|", DorlaVex.C_Data.Table("SELECT RELATION, MODEL, STANDART FROM MODELS ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2).ToString)))
        ' A new timber list's entry: the cursor begins in the length, Enter goes on to the diameter; the next entry keeps the length.
        Dim first As String = "", onEnter As String = "", kept As String = ""
        Dim failure = HabJobsTests.InMain(Of Global.ObneZo.F_Holz)(
            Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Neu(main, "HAB", 0),
            Sub(f)
                ' The head data is saved first, so the list exists before its entry tab is used.
                HabJobsTests.Field(Of DevExpress.XtraBars.BarButtonItem)(f.Controls.Find("xtpKopfdaten", True).Single().Controls(0), "bbiSpeichern").PerformClick()
                Dim xtc = HabJobsTests.Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                xtc.SelectedTabPage = HabJobsTests.Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpHabdaten")
                Dim hab = xtc.SelectedTabPage.Controls(0)
                Dim hds = HabJobsTests.Field(Of Control)(hab, "ucHDS")
                ' Names those of the three fields whose control holds focus, joined with commas;
                ' it returns "" when none does.
                Dim focused = Function() String.Join(",", {"uchErfassungsart", "ucnLaenge", "ucnDm"}.Where(Function(n) HabJobsTests.Field(Of Control)(hds, n).ContainsFocus))
                HabJobsTests.Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiNeu").PerformClick()
                first = focused()
                HabJobsTests.Type(HabJobsTests.Field(Of Object)(hds, "uctLosKopf"), "L1")
                HabJobsTests.Type(HabJobsTests.Field(Of Object)(hds, "uctPolter"), "P1")
                HabJobsTests.Field(Of Object)(hds, "uchHolzsorte").ValueFillByID("1")
                HabJobsTests.Field(Of Object)(hds, "uchHolzart").ValueFillByID("1")
                HabJobsTests.Field(Of Object)(hds, "uchGkl").ValueFillByID("1")
                HabJobsTests.Type(HabJobsTests.Field(Of Object)(hds, "ucnLaenge"), "20")
                Dim te = HabJobsTests.Field(Of Control)(HabJobsTests.Field(Of Control)(hds, "ucnLaenge"), "teValue")
                ' Enter is sent through Control.OnKeyDown by reflection on the inner editor
                ' teValue, as a key press without a real keyboard.
                GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(te, {New KeyEventArgs(Keys.Enter)})
                onEnter = focused()
                HabJobsTests.Type(HabJobsTests.Field(Of Object)(hds, "ucnDm"), "35")
                HabJobsTests.Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiSpeichern").PerformClick()
                ' After the save a new entry follows; the follow-up field model should carry the
                ' length over and clear the diameter.
                HabJobsTests.Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiNeu").PerformClick()
                kept = HabJobsTests.Field(Of Object)(hds, "ucnLaenge").Value & "|" & HabJobsTests.Field(Of Object)(hds, "ucnDm").Value
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the timber list; messages: " & Messages(), failure)
        Assert.Equal("ucnLaenge", first)
        Assert.Equal("ucnDm", onEnter)
        ' One HAB row means a single save reached the database.
        Assert.Equal("20,0|", kept) ' the length kept (as the user's culture shows it), the diameter not
        Assert.Equal(1, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM HAB").Rows(0)(0)))
    End Sub

    ''' <summary>The forest sites from their settings node (017 F_A_T_QUASATOR): a new site saved and listed; a second
    ''' one of the same organisation, owner and unit refused by its duplicate check (UniqueValue, FE-SD-01).</summary>
    <Fact>
    Public Sub ForestSites_ANewSiteSavedFromItsNode_ADuplicateRefused()
        ' Runs ZenroRaTests' Shared constructor, which runs once per process, before the form with
        ' its map opens.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the form's map
        Dim listed As Integer, refused As String = "", stillEditing As Boolean
        Dim failure = HabJobsTests.InMain(Of CalneRio.F_A_T_QUASATOR)(
            Sub(main) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(main, "T_QUASATOR", False),
            Sub(f)
                ' Both sites share WO1 "12", the organisation and the owner, so the second save
                ' must fail the duplicate check.
                For Each name In {"Nordhang", "Südhang"}
                    HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(f, "bbiNeu").PerformClick()
                    HabJobsTests.Field(Of Object)(f, "uctWO1").Value = "12"
                    HabJobsTests.Field(Of Object)(f, "uctOrtsname").Value = name
                    Messages()
                    HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").PerformClick()
                Next
                refused = Messages()
                ' Speichern still enabled means the form stayed in editing after the refusal;
                ' Abbrechen then drops the unsaved second site.
                stillEditing = HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(f, "bbiSpeichern").Enabled
                HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(f, "bbiAbbrechen").PerformClick()
                listed = HabJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvQuasator").DataRowCount
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the forest sites; messages: " & Messages(), failure)
        Assert.Contains("FE-SD-01", refused)
        Assert.True(stillEditing)
        Assert.Equal(1, listed)
        ' Only the first site is stored, under organisation 1.
        Assert.Equal("1 12 Nordhang", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_ACL_ORG, WO1, ORTSNAME FROM T_QUASATOR").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2))))
    End Sub

    ''' <summary>A forest site the test makes, with one map area, from its settings node: its areas removed
    ''' (bbiFlaecheDel), changed (Bearbeiten, Speichern), copied under another unit, and deleted (Löschen); the copy stays.</summary>
    <Fact>
    Public Sub ForestSites_ASiteChangedCopiedAndDeletedFromItsNode_ItsAreasRemoved()
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the form's map
        ' On a fresh database the site, the polygon and the link all get id 1, which the link row
        ' relies on.
        For Each q In {"INSERT INTO T_QUASATOR (ID_ACL_ORG, WO1, ORTSNAME) VALUES (1, N'7', N'Altholz')",
                       "INSERT INTO GEO_POSITION (GEO) VALUES ('POLYGON ((10 20, 30 20, 30 40, 10 40, 10 20))')",
                       "INSERT INTO T_QUASATOR_GEO (ID_T_QUASATOR, ID_GEO_POSITION) VALUES (1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Dim areas As Integer = -1
        Dim failure = HabJobsTests.InMain(Of CalneRio.F_A_T_QUASATOR)(
            Sub(main) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(main, "T_QUASATOR", False),
            Sub(f)
                Dim gv = HabJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvQuasator")
                Dim click = Sub(n As String) HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(f, n).PerformClick()
                gv.FocusedRowHandle = 0
                click("bbiFlaecheDel")
                ' Counts the link rows and the geometry rows together; 0 means deleting the areas
                ' removed both.
                areas = CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM T_QUASATOR_GEO").Rows(0)(0)) + CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM GEO_POSITION").Rows(0)(0))
                click("bbiBearbeiten")
                HabJobsTests.Field(Of Object)(f, "uctOrtsname").Value = "Jungholz"
                click("bbiSpeichern")
                ' The copy is saved under WO1 8 as a new row with id 2, carrying the changed name
                ' Jungholz. The first grid row is then deleted, and only the copy must remain.
                click("bbiCopy")
                HabJobsTests.Field(Of Object)(f, "uctWO1").Value = "8"
                click("bbiSpeichern")
                gv.FocusedRowHandle = 0
                click("bbiLoschen")
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the forest sites; messages: " & Messages(), failure)
        Assert.Equal(0, areas)
        Assert.Equal("2 8 Jungholz", String.Join("|", DorlaVex.C_Data.Table("SELECT ID, WO1, ORTSNAME FROM T_QUASATOR").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2))))
    End Sub

    ''' <summary>The forest site picked (bbiAuswahl) in the window a new timber entry's site picker opens
    ''' (ucHabHDS, RunHelp): the entry takes the site.</summary>
    <Fact>
    Public Sub ForestSites_ASitePickedForATimberEntry()
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the picker's map
        HabJobsTests.MasterRows()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_QUASATOR (ID_ACL_ORG, WO1, WO_KURZ, WO_LANG) VALUES (1, N'7', N'A7', N'Altholz')")
        Dim picked As String = "", pickFailure As String = ""
        Dim failure = HabJobsTests.InMain(Of Global.ObneZo.F_Holz)(
            Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Neu(main, "HAB", 0),
            Sub(f)
                HabJobsTests.Field(Of DevExpress.XtraBars.BarButtonItem)(f.Controls.Find("xtpKopfdaten", True).Single().Controls(0), "bbiSpeichern").PerformClick()
                Dim xtc = HabJobsTests.Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                xtc.SelectedTabPage = HabJobsTests.Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpHabdaten")
                Dim hab = xtc.SelectedTabPage.Controls(0)
                HabJobsTests.Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiNeu").PerformClick()
                Dim picker = HabJobsTests.Field(Of ObraBex.WfpHelpEdit)(HabJobsTests.Field(Of Control)(hab, "ucHDS"), "uchQuasator")
                ' PressCtrl opens the site window modally and blocks until it closes, so a 200 ms
                ' timer, running in that window's message loop, serves it.
                Dim t As New Timer With {.Interval = 200}
                AddHandler t.Tick, Sub()
                                       Dim w = Application.OpenForms.OfType(Of CalneRio.F_A_T_QUASATOR)().FirstOrDefault(Function(x) x.Visible)
                                       If w Is Nothing Then Exit Sub
                                       ' Stopped before acting, so a later tick cannot serve the
                                       ' same window again.
                                       t.Stop()
                                       Try
                                           HabJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(w, "gvQuasator").FocusedRowHandle = 0
                                           HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(w, "bbiAuswahl").PerformClick()
                                       Catch ex As Exception
                                           ' Kept rather than thrown, because an exception raised
                                           ' in a tick would not reach the test.
                                           pickFailure = ex.ToString
                                       End Try
                                       ' Closed if picking left it open, so that PressCtrl
                                       ' returns.
                                       If w.Visible Then w.Close()
                                   End Sub
                t.Start()
                GetType(ObraBex.WfpHelpEdit).GetMethod("PressCtrl", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(picker, Nothing)
                t.Dispose()
                ' The entry should take the site's id 1 and its short name A7 as its shown value.
                picked = picker.ValueID & " " & picker.Value
                HabJobsTests.Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiAbbrechen").PerformClick()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the timber list; messages: " & Messages(), failure)
        Assert.Equal("", pickFailure)
        Assert.Equal("1 A7", picked)
    End Sub

    ''' <summary>A text and an area drawn with the map tools (bbiAddText, bbiAddPolygon, F_GMapAddGeo) on a forest site
    ''' the test makes, from its settings node with the map shown: stored with the site (SaveGeoData) and drawn on the site's map
    ''' when it is opened again.</summary>
    <Fact>
    Public Sub ForestSites_ATextAndAnAreaDrawnOnASitesMap_StoredAndShownAgain()
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the form's map
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_QUASATOR (ID_ACL_ORG, WO1, ORTSNAME) VALUES (1, N'7', N'Altholz')")
        ' In the drawing dialog the user clicks the map (once for the text, three corners for the area), types the text in the
        ' input box and saves.
        Dim seen As Form = Nothing, clicks As Integer = 1
        ' One timer serves two windows: the input box for the text, found as a visible form with
        ' an accept button and a text box, and the drawing dialog F_GMapAddGeo. The box is checked
        ' first because it opens over the dialog.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim box = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(w) w.Visible AndAlso w.AcceptButton IsNot Nothing AndAlso w.Controls.OfType(Of TextBox).Any())
                               If box IsNot Nothing Then
                                   box.Controls.OfType(Of TextBox).First().Text = "Rückegasse 2"
                                   box.AcceptButton.PerformClick()
                                   Exit Sub
                               End If
                               Dim d = Application.OpenForms.OfType(Of CalneRio.F_GMapAddGeo)().FirstOrDefault()
                               ' seen ensures each drawing dialog is served only once, however
                               ' many ticks pass while it is open.
                               If d Is Nothing OrElse d Is seen OrElse Not d.Visible Then Exit Sub
                               seen = d
                               Dim map As Control = HabJobsTests.Field(Of ZenroRa.ucGMap)(d, "ucMap").Map
                               d.BeginInvoke(New Action(Sub()
                                                            For i = 1 To clicks
                                                                ' Click i lands at the map's centre, shifted 40 px
                                                                ' right from the second click and also 40 px down
                                                                ' from the third. With clicks = 3 the corners are
                                                                ' (cx, cy), (cx+40, cy) and (cx+40, cy+40).
                                                                GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(map, {New MouseEventArgs(MouseButtons.Left, 1, map.Width \ 2 + If(i > 1, 40, 0), map.Height \ 2 + If(i > 2, 40, 0), 0)})
                                                            Next
                                                            HabJobsTests.Field(Of DevExpress.XtraBars.BarButtonItem)(d, "bbiSpeichern").PerformClick()
                                                        End Sub))
                           End Sub
        t.Start()
        Dim shown As String = ""
        Dim failure As Exception
        Try
            failure = HabJobsTests.InMain(Of CalneRio.F_A_T_QUASATOR)(
                Sub(main) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(main, "T_QUASATOR", False),
                Sub(f)
                    HabJobsTests.Field(Of DevExpress.XtraBars.BarCheckItem)(f, "tgsShowMap").Checked = True ' kept for the user when the form closes
                    HabJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvQuasator").FocusedRowHandle = 0
                    HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(f, "bbiAddText").PerformClick()
                    ' Set between the two buttons: the timer reads it when the second dialog
                    ' opens, so the text gets one click and the area three.
                    clicks = 3
                    HabJobsTests.Field(Of DevExpress.XtraBars.BarItem)(f, "bbiAddPolygon").PerformClick()
                End Sub)
            ' The node is opened a second time only if the first pass succeeded, so the map is
            ' read from a freshly loaded form.
            If failure Is Nothing Then failure = HabJobsTests.InMain(Of CalneRio.F_A_T_QUASATOR)(
                Sub(main) Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(main, "T_QUASATOR", False),
                Sub(f)
                    Dim o = HabJobsTests.Field(Of GMap.NET.WindowsForms.GMapOverlay)(f, "gOverlay")
                    shown = String.Join("|", o.Markers.Select(Function(m) m.GetType().Name & " " & m.ToolTipText)) & "|" & o.Polygons.Count & " area of " & o.Polygons.Single().Points.Count & " points"
                End Sub)
        Finally
            t.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the forest sites; messages: " & Messages(), failure)
        ' Only links whose geometry is not null are listed. The text row carries its INFO, and the
        ' area row has none, hence the trailing space in "1 POLYGON ".
        Assert.Equal("1 TEXT Rückegasse 2|1 POLYGON ", String.Join("|", DorlaVex.C_Data.Table("SELECT G.ID_T_QUASATOR, G.TYP, G.INFO FROM T_QUASATOR_GEO G INNER JOIN GEO_POSITION GP ON GP.ID = G.ID_GEO_POSITION WHERE GP.GEO IS NOT NULL ORDER BY G.ID").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray))))
        ' The three clicked corners are expected back as an area of four points, next to the text
        ' marker with its tooltip.
        Assert.Equal("GMapMarkerLabel Rückegasse 2|1 area of 4 points", shown)
    End Sub

End Class
