' Drives a modal record dialog for one table-backed object. Run stores the table name, read-only
' flag and object id in shared form fields, then loads captions, controls, values, documents,
' journal and map before it shows the form. The id is 0 for a new record. RefreshData writes query
' results into the editor controls listed in alCtrl, and for a new record it supplies default
' lookup values instead. EnableButtons switches the ribbon, tabs and editors between browse mode
' (True) and edit mode (False). It must run after gvMem and the tab pages exist.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraVerticalGrid.Rows
Imports LanviVo
Imports DorlaVex
Imports CalbeTra
Imports JalviVia
Imports WfpLocCore

Partial Public Class F_A_GTO
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Blocks at ShowDialog until the form closes. pIdGTOByRef is both input and output: 0 opens a
    ''' new record, and on return it holds whatever IdGTO became while the dialog was open. The
    ''' result is bolChange.
    ''' </summary>
    Public Function Run(pTableName As String, pReadOnly As Boolean, ByRef pIdGTOByRef As Integer) As Boolean
        ''GIS Baukasten=======================================================================================================================================================================1
        bolReadOnly = pReadOnly
        TableName = pTableName
        IdGTO = pIdGTOByRef
        alOpenFile = New ArrayList
        Dim dt As DataTable
        Dim oFormAction As C_FormAction
        ' Doubling single quotes keeps the table name inside the SQL literal. The caption line
        ' below expects at least one matching row.
        dt = C_Data.Table("SELECT TABLE_NAME_LOGIC FROM GEO_TYP_OBJECT_TABLE WHERE TABLE_NAME_PHYSICAL = '" & Replace(TableName, "'", "''") & "'")
        Me.Text = dt.Rows(0)("TABLE_NAME_LOGIC")
        dt = Nothing
        gvMem = New C_GridView_Menu(gvJournal)
        C_Loc.LoadFormStrings(Me, True)
        oFormAction = New C_FormAction(Me)
        oFormAction.InitCustomActionMenu()
        ColString = C_Loc.LoadColString(0, "1111,1160,1240,1296,8,11,3809", "")
        ColStringGrid = C_Loc.LoadColString(0, "3143,3151,3152,325,3396,5056", "")
        ' LoadControls has to fill alCtrl and xsc before RefreshData reads alCtrl and the focus
        ' block reads xsc.Controls.
        LoadControls()
        ValueData()
        RefreshData()
        RefreshDoc(0)
        RefreshJournal(0)
        ' An existing record opens in browse mode with its fields locked. A new record (IdGTO = 0)
        ' opens in edit mode, where Save and Cancel are enabled.
        EnableButtons(IdGTO <> 0)
        InitGMap()
        RefreshGMap()
        ' For a new record, focuses the first editor in xsc. The runtime type name chooses the
        ' cast, and a control of any other type gets no focus.
        If IdGTO = 0 AndAlso xsc.Controls.Count > 0 Then
            With xsc.Controls(0)
                Select Case .GetType.Name
                    Case "ucHelp"
                        DirectCast(xsc.Controls(0), ObraBex.ucHelp).Focus()
                    Case "ucNumber"
                        DirectCast(xsc.Controls(0), ObraBex.ucNumber).Focus()
                    Case "ucText"
                        DirectCast(xsc.Controls(0), ObraBex.ucText).Focus()
                    Case "ucRTF"
                        DirectCast(xsc.Controls(0), ObraBex.ucRTF).Focus()
                    Case "ucCheckbox"
                        DirectCast(xsc.Controls(0), ObraBex.ucCheckbox).Focus()
                    Case "ucDate"
                        DirectCast(xsc.Controls(0), ObraBex.ucDate).Focus()
                End Select
            End With
        End If
        ' Hands GetSelectedIDs to the custom ribbon action so that it can read the current record
        ' id on demand.
        oFormAction.CustomRibbonAction("FREIOBJEKTE", AddressOf GetSelectedIDs)
        C_Position.LoadFormDX(Me, gcDoc)
        Me.ShowDialog()
        Run = bolChange
        pIdGTOByRef = IdGTO
    End Function

    ''' <summary>
    ''' Fills the journal category lookup with only the categories whose UNZULASSIG is 0, in LDNR
    ''' order.
    ''' </summary>
    Private Sub ValueData()

        C_Comm.uchSQL(uchKatJournal,
                      " SELECT T_KAT_JOURNAL.ID,T_KAT_JOURNAL.KURZ, T_KAT_JOURNAL.LANG " &
                      "FROM T_KAT_JOURNAL " &
                      "WHERE T_KAT_JOURNAL.UNZULASSIG=0 " &
                      "ORDER BY T_KAT_JOURNAL.LDNR ")

    End Sub

    ''' <summary>
    ''' IdGTO is converted implicitly to a string, so id 42 gives "42" and an unsaved record gives
    ''' "0".
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return IdGTO
    End Function


    ''' <summary>
    ''' Each alCtrl entry holds the editor at index 0, its query at index 1 and a field name at
    ''' index 2. Only the first row of each query result is used.
    ''' </summary>
    Private Sub RefreshData()
        For i% = 0 To alCtrl.Count - 1
            Dim dt As DataTable
            dt = C_Data.Table(alCtrl(i)(1))
            ' An empty result skips most editors. ucHelp editors go on, because a new record still
            ' needs default values for them.
            If dt.Rows.Count = 0 And Not alCtrl(i)(0).GetType.Name = "ucHelp" Then Continue For
            With alCtrl(i)(0)
                Select Case .GetType.Name
                    Case "ucHelp"
                        ' For a new record, a lookup editor gets a default value instead of a
                        ' stored one. ID_ACL_ORG takes the current shared ACL. Any other field
                        ' takes the row of its Tag type that has STANDART = 1 and is allowed.
                        If IdGTO = 0 Then
                            If alCtrl(i)(2) = "ID_ACL_ORG" Then
                                Dim dtACL As DataTable
                                ' The id is appended after a literal 0, so an ID_ACL of 5 produces
                                ' "ID =05", which compares numerically as 5.
                                dtACL = C_Data.Table("SELECT ID,KURZ,LANG FROM ACL WHERE ID =0" & C_SharedData.ID_ACL)
                                If dtACL.Rows.Count > 0 Then
                                    DirectCast(alCtrl(i)(0), ObraBex.ucHelp).ValueID = dtACL.Rows(0)("ID").ToString
                                    DirectCast(alCtrl(i)(0), ObraBex.ucHelp).Value = dtACL.Rows(0)("KURZ").ToString
                                    DirectCast(alCtrl(i)(0), ObraBex.ucHelp).ValueLong = dtACL.Rows(0)("LANG").ToString
                                End If
                                dtACL = Nothing
                            Else
                                Dim dtGeoTyp As DataTable
                                ' Appending "" turns a Nothing Tag into text, so Replace still
                                ' works on it.
                                dtGeoTyp = C_Data.Table("SELECT ID,KURZ,LANG FROM T_GEO_TYP_RELTABLE WHERE TYP = '" & Replace(alCtrl(i)(0).Tag & "", "'", "''") & "' AND ISNULL(STANDART,0) = 1 AND ISNULL(UNZULASSIG,0) = 0 ")
                                If dtGeoTyp.Rows.Count > 0 Then
                                    DirectCast(alCtrl(i)(0), ObraBex.ucHelp).ValueID = dtGeoTyp.Rows(0)("ID").ToString
                                    DirectCast(alCtrl(i)(0), ObraBex.ucHelp).Value = dtGeoTyp.Rows(0)("KURZ").ToString
                                    DirectCast(alCtrl(i)(0), ObraBex.ucHelp).ValueLong = dtGeoTyp.Rows(0)("LANG").ToString
                                End If
                                dtGeoTyp = Nothing
                            End If
                            ' Leaves the Select so the default values are not overwritten by the
                            ' stored-value assignments below.
                            Exit Select
                        End If
                        ' For an existing record with no stored row, the lookup editor keeps
                        ' whatever it already shows.
                        If dt.Rows.Count = 0 Then Continue For
                        DirectCast(alCtrl(i)(0), ObraBex.ucHelp).ValueID = dt.Rows(0)("ID").ToString
                        DirectCast(alCtrl(i)(0), ObraBex.ucHelp).Value = dt.Rows(0)("KURZ").ToString
                        DirectCast(alCtrl(i)(0), ObraBex.ucHelp).ValueLong = dt.Rows(0)("LANG").ToString
                    Case "ucNumber"
                        DirectCast(alCtrl(i)(0), ObraBex.ucNumber).Value() = dt.Rows(0)(0).ToString()
                    Case "ucText"
                        DirectCast(alCtrl(i)(0), ObraBex.ucText).Value() = dt.Rows(0)(0).ToString()
                    Case "ucRTF"
                        DirectCast(alCtrl(i)(0), ObraBex.ucRTF).Value() = dt.Rows(0)(0).ToString()
                    Case "ucCheckbox"
                        ' A DBNull field becomes False, and any other value is passed through as
                        ' the checked state.
                        DirectCast(alCtrl(i)(0), ObraBex.ucCheckbox).ValueChecked() = IIf(IsDBNull(dt.Rows(0)(0)), False, dt.Rows(0)(0))
                    Case "ucDate"
                        ' Shown as day, month and four-digit year, separated by dots.
                        DirectCast(alCtrl(i)(0), ObraBex.ucDate).Value() = c_format.to_string(dt.Rows(0)(0), "dd.MM.yyyy")
                End Select
            End With
            dt = Nothing
        Next
    End Sub

    ''' <summary>
    ''' pValue True means browse mode: navigation and actions are on and editors are locked. False
    ''' means edit mode: only Save, Cancel and editing are available.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' Group boxes are enabled only in edit mode.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcJournals)

        bbiNeu.Enabled = Not bolReadOnly And pValue And xtcGTO.SelectedTabPage.Name = xtpJournal.Name
        ' And binds tighter than Or. So the header tab alone is enough, while the journal tab also
        ' needs a focused row.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And (xtcGTO.SelectedTabPage.Name = xtpKopf.Name Or xtcGTO.SelectedTabPage.Name = xtpJournal.Name And gvJournal.FocusedRowHandle >= 0)
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And (xtcGTO.SelectedTabPage.Name = xtpJournal.Name And gvJournal.FocusedRowHandle >= 0)
        ' On the map tab, New and Delete are hidden rather than just disabled.
        bbiNeu.Visibility = IIf(xtcGTO.SelectedTabPage.Name = xtpKarte.Name, BarItemVisibility.Never, BarItemVisibility.Always)
        bbiLoschen.Visibility = IIf(xtcGTO.SelectedTabPage.Name = xtpKarte.Name, BarItemVisibility.Never, BarItemVisibility.Always)
        bbiClose.Enabled = pValue
        bbiInfo.Enabled = pValue And (xtcGTO.SelectedTabPage.Name = xtpKopf.Name Or xtcGTO.SelectedTabPage.Name = xtpJournal.Name And gvJournal.FocusedRowHandle >= 0)
        bbiInfo.Visibility = IIf(xtcGTO.SelectedTabPage.Name = xtpKarte.Name, BarItemVisibility.Never, BarItemVisibility.Always)
        ' Each ribbon group's visibility follows the visibility of its buttons, so empty groups
        ' disappear.
        rpgInfo.Visible = bbiInfo.Visibility = BarItemVisibility.Always
        rpgDokumenten.Visible = xtcGTO.SelectedTabPage.Name = xtpDoc.Name
        rpgAktionen.Visible = xtcGTO.SelectedTabPage.Name <> xtpDoc.Name And xtcGTO.SelectedTabPage.Name <> xtpKarte.Name

        ' The reminder action can be used only while editing, and it is shown only on the journal
        ' tab.
        bbiErinnTermin.Enabled = Not pValue
        bbiErinnTermin.Visibility = IIf(xtcGTO.SelectedTabPage.Name = xtpJournal.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        bbiKMLFlaeche.Enabled = pValue
        bbiGeoShapeImport.Enabled = pValue
        bbiGeoBeschreibung.Enabled = pValue
        bbiKMLFlaeche.Visibility = IIf(xtcGTO.SelectedTabPage.Name = xtpKarte.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiGeoShapeImport.Visibility = bbiKMLFlaeche.Visibility
        bbiGeoBeschreibung.Visibility = bbiKMLFlaeche.Visibility
        ' The group stays visible when any one of its special actions is visible.
        rpgSpecialAktionen.Visible = bbiErinnTermin.Visibility = BarItemVisibility.Always Or bbiKMLFlaeche.Visibility = BarItemVisibility.Always Or bbiGeoShapeImport.Visibility = BarItemVisibility.Always


        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        If xtcGTO.SelectedTabPage.Name = xtpKarte.Name Then
            bbiExport.Visibility = BarItemVisibility.Never
            bbiPrintPreview.Visibility = BarItemVisibility.Never
        Else
            bbiExport.Visibility = BarItemVisibility.Always
            bbiPrintPreview.Visibility = BarItemVisibility.Always
        End If
        rpgExport.Visible = bbiExport.Visibility = BarItemVisibility.Always
        rpExport.Visible = rpgExport.Visible

        ' The map drawing tools depend only on the read-only flag, not on the mode. Only the POI
        ' button's visibility decides whether their group is shown.
        bbiAddPOI.Enabled = Not bolReadOnly
        bbiAddLine.Enabled = Not bolReadOnly
        bbiAddPolygon.Enabled = Not bolReadOnly
        bbiAddText.Enabled = Not bolReadOnly
        bbiAddPicture.Enabled = Not bolReadOnly
        bbiAddSymbol.Enabled = Not bolReadOnly

        bbiAddPOI.Visibility = IIf(xtcGTO.SelectedTabPage.Name = xtpKarte.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        rpgKartenfunktionen.Visible = bbiAddPOI.Visibility = BarItemVisibility.Always

        bbiDocNeu.Enabled = Not bolReadOnly And pValue
        ' A FocusedRowHandle of 0 or more means a data row is focused. Negative handles disable
        ' the document actions.
        bbiDocOpen.Enabled = pValue And gvDoc.FocusedRowHandle >= 0
        bbiDocLoschen.Enabled = Not bolReadOnly And pValue And gvDoc.FocusedRowHandle >= 0
        bbiNeuesDokument.Visibility = IIf(xtcGTO.SelectedTabPage.Name = xtpJournal.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiNeuesDokument.Enabled = Not bolReadOnly And pValue And gvJournal.FocusedRowHandle >= 0
        If pValue Then gvDoc.Focus()

        ' In edit mode, every tab except the current one is disabled, so the user cannot switch
        ' tabs until editing ends.
        For i% = 0 To xtcGTO.TabPages.Count - 1
            If xtcGTO.SelectedTabPageIndex <> i Then
                xtcGTO.TabPages(i).PageEnabled = pValue
            End If
        Next
        ' The journal date and time editors are read-only in browse mode and editable in edit
        ' mode. They are changed only while the journal tab is selected.
        If xtcGTO.SelectedTabPage.Name = xtpJournal.Name Then
            If deFrom.Properties.Buttons.VisibleCount > 0 Then deFrom.Properties.Buttons(0).Enabled = Not pValue
            deFrom.Properties.ReadOnly = pValue
            If deTo.Properties.Buttons.VisibleCount > 0 Then deTo.Properties.Buttons(0).Enabled = Not pValue
            deTo.Properties.ReadOnly = pValue
            teTimeFrom.Enabled = Not pValue
            teTimeTo.Enabled = Not pValue
            deTimeRemember.Enabled = Not pValue
            teTimeRemember.Enabled = Not pValue
        End If
        If pValue And Not xtcGTO.SelectedTabPage Is Nothing Then
            rcGTO.Focus()
        End If
        ' Passes the mode on to the journal grid menu wrapper.
        gvMem.SetValue(pValue)
    End Sub
End Class
