' A form's lookup handlers, report menu and record numbering. Each relation-table selector and the
' order selector fill their choice lists with SQL that appends an access filter built from
' uchACLorg.ValueID. When that organisation changes, every selector is re-checked against the new
' filter and a new number may be generated. Report menu entries come from fixed entries and from
' template files. A click picks a report builder by the entry's name prefix. GenNewStamNr proposes
' a free NUMMER for a record inside the header identified by IdStehProtokolKopf.
Imports LanreTo
Imports WfpNGgen
Imports CalneRio
Imports DevExpress.XtraGrid
Imports LanviVo
Imports DorlaVex
Imports GMap.NET
Imports DevExpress.XtraReports.UI
Imports Azure.AI.OpenAI
Imports System
Imports JaldeRio
Imports System.IO

Partial Public Class F_StehProtokol
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Each numbered selector gets its choice list from one handler with the same query, and only
    ''' the POS literal differs. Position N shows the rows whose type is mapped to module STEH_KOPF
    ''' and position N in EINST_REL_POS.
    ''' </summary>
    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource
        ' Rows flagged UNZULASSIG are hidden, and a NULL flag counts as 0, so it stays visible.
        ' STANDART is returned as _STANDART with NULL turned into 0. C_Selection.ACL adds the
        ' access clause, and the list is ordered by LDNR. The organisation ID gets a leading "0",
        ' so an empty ValueID becomes "0" and "12" becomes "012".
        LanviVo.C_Comm.uchSQL(uchRelTable2,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 2) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' The number passed here must match the POS literal in this selector's data-source query, so
    ''' that help and choice list refer to the same position.
    ''' </summary>
    Private Sub uchRelTable3_ValuePressCtrl() Handles uchRelTable3.ValuePressCtrl
        uchRelTable_Help(uchRelTable3, 3)
    End Sub

    ''' <summary>
    ''' Same query as position 2 except POS = 3. If a position is renumbered, this literal and the
    ''' number in uchRelTable3_ValuePressCtrl must change together.
    ''' </summary>
    Private Sub uchRelTable3_ValueDataSource() Handles uchRelTable3.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable3,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 3) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable4_ValuePressCtrl() Handles uchRelTable4.ValuePressCtrl
        uchRelTable_Help(uchRelTable4, 4)
    End Sub

    Private Sub uchRelTable4_ValueDataSource() Handles uchRelTable4.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable4,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 4) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable5_ValuePressCtrl() Handles uchRelTable5.ValuePressCtrl
        uchRelTable_Help(uchRelTable5, 5)
    End Sub

    Private Sub uchRelTable5_ValueDataSource() Handles uchRelTable5.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable5,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
           "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 5) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable6_ValuePressCtrl() Handles uchRelTable6.ValuePressCtrl
        uchRelTable_Help(uchRelTable6, 6)
    End Sub

    Private Sub uchRelTable6_ValueDataSource() Handles uchRelTable6.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable6,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 6) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable7_ValuePressCtrl() Handles uchRelTable7.ValuePressCtrl
        uchRelTable_Help(uchRelTable7, 7)
    End Sub

    Private Sub uchRelTable7_ValueDataSource() Handles uchRelTable7.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable7,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 7) " &
           C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable8_ValuePressCtrl() Handles uchRelTable8.ValuePressCtrl
        uchRelTable_Help(uchRelTable8, 8)
    End Sub

    Private Sub uchRelTable8_ValueDataSource() Handles uchRelTable8.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable8,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 8) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable9_ValuePressCtrl() Handles uchRelTable9.ValuePressCtrl
        uchRelTable_Help(uchRelTable9, 9)
    End Sub

    Private Sub uchRelTable9_ValueDataSource() Handles uchRelTable9.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable9,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 9) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable10_ValuePressCtrl() Handles uchRelTable10.ValuePressCtrl
        uchRelTable_Help(uchRelTable10, 10)
    End Sub

    Private Sub uchRelTable10_ValueDataSource() Handles uchRelTable10.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable10,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 10) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable11_ValuePressCtrl() Handles uchRelTable11.ValuePressCtrl
        uchRelTable_Help(uchRelTable11, 11)
    End Sub

    Private Sub uchRelTable11_ValueDataSource() Handles uchRelTable11.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable11,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 11) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable12_ValuePressCtrl() Handles uchRelTable12.ValuePressCtrl
        uchRelTable_Help(uchRelTable12, 12)
    End Sub

    Private Sub uchRelTable12_ValueDataSource() Handles uchRelTable12.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable12,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 12) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable13_ValuePressCtrl() Handles uchRelTable13.ValuePressCtrl
        uchRelTable_Help(uchRelTable13, 13)
    End Sub

    Private Sub uchRelTable13_ValueDataSource() Handles uchRelTable13.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable13,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 13) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable14_ValuePressCtrl() Handles uchRelTable14.ValuePressCtrl
        uchRelTable_Help(uchRelTable14, 14)
    End Sub

    Private Sub uchRelTable14_ValueDataSource() Handles uchRelTable14.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable14,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 14) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable15_ValuePressCtrl() Handles uchRelTable15.ValuePressCtrl
        uchRelTable_Help(uchRelTable15, 15)
    End Sub

    Private Sub uchRelTable15_ValueDataSource() Handles uchRelTable15.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable15,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 15) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable16_ValuePressCtrl() Handles uchRelTable16.ValuePressCtrl
        uchRelTable_Help(uchRelTable16, 16)
    End Sub

    ''' <summary>
    ''' Position 16 is the highest position with handlers here, and it is also the last selector
    ''' re-checked in uchACLorg_ValueChanged.
    ''' </summary>
    Private Sub uchRelTable16_ValueDataSource() Handles uchRelTable16.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable16,
           "SELECT T_RELTABLE.ID, " &
               "T_RELTABLE.KURZ, " &
               "T_RELTABLE.LANG , " &
               "T_RELTABLE.BESCHREIBUNG , " &
               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE " &
            "WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " &
            "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 16) " &
            C_Selection.ACL("T_RELTABLE", 0 & uchACLorg.ValueID) & " " &
            "ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' Fills the order selector with orders that have no DATUM_ABSCHLIESEN set, restricted by the
    ''' same organisation access clause as the relation tables.
    ''' </summary>
    Private Sub uchAuftragKopf_ValueDataSource() Handles uchAuftragKopf.ValueDataSource
        Dim strSQL As String = ""

        ' The LEFT JOIN to ADR keeps orders whose client address is missing. NAME is aliased as
        ' LANG, so the selector reads ID, NUMMER and LANG.
        strSQL = "SELECT " &
                    "AUFTRAG_KOPF.ID," &
                    "AUFTRAG_KOPF.NUMMER," &
                    "AUFTRAG_KOPF.NAME AS LANG " &
                "FROM AUFTRAG_KOPF " &
                "LEFT JOIN ADR ON ADR.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER   " &
                "WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " &
                    C_Selection.ACL("AUFTRAG_KOPF", 0 & uchACLorg.ValueID) & " " &
                "ORDER BY AUFTRAG_KOPF.NUMMER"
        ' The SQL is handed to uchSQL together with the control, just as the relation-table
        ' handlers do.
        LanviVo.C_Comm.uchSQL(uchAuftragKopf, strSQL)
    End Sub

    ''' <summary>
    ''' Every lookup query here filters by uchACLorg.ValueID. A new organisation can therefore make
    ''' a current selection invalid, so each dependent selector is re-checked.
    ''' </summary>
    Private Sub uchACLorg_ValueChanged() Handles uchACLorg.ValueChanged

        ' The calls have no data dependency on each other, but a newly dependent selector must be
        ' added to this list or it keeps a value chosen under the old organisation.
        uchWuchsRegion.ValueCheck()
        uchAuftragKopf.ValueCheck()
        uchWaldbesitzer.ValueCheck()
        uchBetriebsNr.ValueCheck()
        uchObrinoMassnahme.ValueCheck()
        uchProjekt.ValueCheck()
        uchRelTable1.ValueCheck()
        uchRelTable2.ValueCheck()
        uchRelTable3.ValueCheck()
        uchRelTable4.ValueCheck()
        uchRelTable5.ValueCheck()
        uchRelTable6.ValueCheck()
        uchRelTable7.ValueCheck()
        uchRelTable8.ValueCheck()
        uchRelTable9.ValueCheck()
        uchRelTable10.ValueCheck()
        uchRelTable11.ValueCheck()
        uchRelTable12.ValueCheck()
        uchRelTable13.ValueCheck()
        uchRelTable14.ValueCheck()
        uchRelTable15.ValueCheck()
        uchRelTable16.ValueCheck()

        ' Only when UniqNameChecking returns 1 is uctNummer overwritten with GetNewNummer, which
        ' replaces any number the user typed.
        If C_Steh.UniqNameChecking() = 1 Then
            uctNummer.Value = GetNewNummer()
        End If

    End Sub

    ''' <summary>
    ''' Marks the required-input fields by passing all top-level controls and the key "STEH" to
    ''' C_Controls.
    ''' </summary>
    Private Sub RefreshEingabePlicht()
        C_Controls.RefreshEingabePlicht(Me.Controls, "STEH")
    End Sub

    ''' <summary>
    ''' Adds a fixed report entry to the pmReport menu. Its Name carries strTag, which
    ''' bbiAusdruck_ItemClick later matches by prefix and joins to the template folder. Tag stays
    ''' empty for fixed entries.
    ''' </summary>
    Private Sub AddDefReports(ByVal strCaption As String, ByVal strTag As String)

        ' The third argument is passed unchanged, exactly as in GetCustomReportsReports, so both
        ' kinds of entry look alike in the menu.
        Dim item As New DevExpress.XtraBars.BarButtonItem(rcStehProtokol.Manager, strCaption, 85)
        item.Name = strTag
        item.Tag = ""
        pmReport.ItemLinks.Add(item)
        AddHandler item.ItemClick, AddressOf bbiAusdruck_ItemClick
    End Sub

    ''' <summary>
    ''' Adds one menu entry per template file whose name starts with strTag and an underscore. It
    ''' returns True if at least one file was added, and False if the folder is missing or nothing
    ''' matched.
    ''' </summary>
    Private Function GetCustomReportsReports(ByVal strTag As String) As Boolean
        Dim rc As Boolean = False
        If Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim path As DirectoryInfo = New DirectoryInfo(C_SharedData.PathPrintTempLates)
            ' With strTag "STEH_DM" the pattern is "STEH_DM_*.repx", so a file named
            ' "STEH_DM_Wald.repx" matches, while "STEH_DM.repx" (no underscore) does not.
            Dim lofFi As FileInfo() = path.GetFiles(strTag & "_*.repx")
            For Each fiReport As FileInfo In lofFi
                rc = True
                ' The caption is the file name minus its extension: "STEH_DM_Wald.repx" has length
                ' 17 and extension length 5, so Left takes 12 characters, "STEH_DM_Wald". Name
                ' keeps the full file name for prefix matching and Tag holds the full path.
                Dim item As New DevExpress.XtraBars.BarButtonItem(rcStehProtokol.Manager, Strings.Left(fiReport.Name, fiReport.Name.Length - fiReport.Extension.Length), 85)
                item.Name = fiReport.Name
                item.Tag = fiReport.FullName
                pmReport.ItemLinks.Add(item)
                AddHandler item.ItemClick, AddressOf bbiAusdruck_ItemClick
            Next
        End If

        ' rc is only set inside the loop, so an existing but non-matching folder also returns
        ' False.
        Return rc
    End Function

    ''' <summary>
    ''' Handles clicks from both fixed and template entries. The report is built from the template
    ''' path and the current header ID, shown in a print dialog, then disposed once that dialog
    ''' closes.
    ''' </summary>
    Private Sub bbiAusdruck_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim frm As New CylaRa.F_R_PrintRibb
        Dim strFilename As String = CStr(e.Item.Tag)
        Dim strReport As String = e.Item.Name
        ' The template path is rebuilt from the shared folder and the entry's Name. For template
        ' entries this is the file's own name, and for fixed entries it is the tag passed to
        ' AddDefReports.
        Dim strName As String = LanviVo.C_SharedData.PathPrintTempLates & "\" & e.Item.Name
        Dim rpt As New XtraReport

        ' Dispatch goes by prefix. "STEH_DM…" and "STEH_STKL…" get their own builders, and any
        ' other name falls through to Get_R_StehAufnahme.
        If strReport.StartsWith("STEH_DM") Then
            rpt = CylaRa.C_Reports.Get_R_StehDM(strName, IdStehProtokolKopf)

        ElseIf strReport.StartsWith("STEH_STKL") Then
            rpt = CylaRa.C_Reports.Get_R_StehSTKL(strName, IdStehProtokolKopf)

        Else
            rpt = CylaRa.C_Reports.Get_R_StehAufnahme(strName, IdStehProtokolKopf)

        End If
        ' The report is handed to the form before ShowDialog. Disposing afterwards is sound
        ' because ShowDialog returns only when the dialog has closed.
        frm.PrintReport(rpt)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the alert handling for table key "STEH_PROTOKOLL_KOPF" and the current header ID, then
    ''' disposes the form.
    ''' </summary>
    Private Sub bbiAlert_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim frmAl As New F_Alert
        Call frmAl.RunInForm("STEH_PROTOKOLL_KOPF", IdStehProtokolKopf)
        frmAl.Dispose()
    End Sub

    ''' <summary>
    ''' Proposes a number only when ucnStammNr is empty. If a row is focused and has a NUMMER, it
    ''' looks for the first gap above that number within the current header. Otherwise it takes the
    ''' header's highest number plus one.
    ''' </summary>
    Private Sub GenNewStamNr()

        If ucnStammNr.Value = "" Then
            Dim strSQL As String

            Dim strLastNumber As String
            ' Without a focused row, or with an empty NUMMER cell, the gap search is skipped and
            ' the maximum-based branch runs.
            If gvStamm.FocusedRowHandle >= 0 Then
                strLastNumber = gvStamm.GetFocusedRowCellValue("NUMMER").ToString
            Else
                strLastNumber = ""
            End If

            ' CLng requires the focused NUMMER to be numeric. Ahigh is the upper search limit, and
            ' Ahigh + 1 serves as a sentinel end in the gap query.
            If strLastNumber <> "" Then
                Dim lowBound As Long = 1
                Dim Alow As Long = CLng(strLastNumber)
                Dim Ahigh As Long = 999999999999

                ' #STEHNR collects the header's numbers above Alow plus Alow itself, so the gap
                ' search starts at the focused number. The next query reads this temporary table,
                ' so it must run after this statement and before the DROP.
                C_Data.ExecuteSQL("SELECT NUMMER INTO #STEHNR FROM " &
                    "(SELECT NUMMER FROM STEH_PROTOKOLL WHERE ID_STEH_PROTOKOLL_KOPF = " & IdStehProtokolKopf & " and NUMMER BETWEEN " & Alow + 1 & " AND " & Ahigh & " UNION ALL " &
                        "SELECT " & Alow & ") A")

                ' For each number n in #STEHNR whose successor n+1 is absent (A1 NULL), it returns
                ' START = n+1 and ENDING = the next larger number minus 1. Example: Alow 5 with
                ' numbers 6, 7, 9 gives n = {5, 6, 7, 9}. Here 5 and 6 have successors, 7 yields
                ' 8..8, and 9 yields 10..999999999999 through the sentinel. Ordering by START
                ' makes 8 the first row.
                strSQL = " SELECT CAST(#STEHNR.NUMMER as bigint) + 1 AS ID, CAST(#STEHNR.NUMMER as bigint) + 1 AS START,MIN(CAST(A2.NUMMER as bigint)) - 1 AS ENDING " &
                    " FROM #STEHNR LEFT JOIN (SELECT NUMMER FROM STEH_PROTOKOLL WHERE ID_STEH_PROTOKOLL_KOPF = " & IdStehProtokolKopf & " and NUMMER BETWEEN " & Alow + 1 & " AND " & Ahigh & ") A1 " &
                    " ON CAST(#STEHNR.NUMMER as bigint) = CAST(A1.NUMMER as bigint) - 1 " &
                        " LEFT JOIN (SELECT NUMMER FROM STEH_PROTOKOLL WHERE ID_STEH_PROTOKOLL_KOPF = " & IdStehProtokolKopf & " and NUMMER BETWEEN " & Alow + 1 & " AND " & Ahigh & " UNION ALL SELECT " & Ahigh + 1 & " ) A2" &
                        " ON CAST(#STEHNR.NUMMER as bigint) < CAST(A2.NUMMER as bigint) " &
                    " WHERE A1.NUMMER Is NULL And A2.NUMMER Is Not NULL " &
                    " GROUP BY CAST(#STEHNR.NUMMER as bigint), CAST(A1.NUMMER as bigint) " &
                    " ORDER BY START "

                Dim dt As DataTable = C_Data.Table(strSQL)
                ' With no gap row the proposal falls back to Alow + 1.
                If dt.Rows.Count = 0 Then
                    strSQL = "SELECT ID, START, ENDING FROM ( SELECT " & Alow + 1 & " AS ID, " & Alow + 1 & " AS START, " & Ahigh & " AS ENDING ) A"
                    lowBound = Alow + 1
                Else
                    ' Column 0 is ID, which equals START, the lowest free number after the focused
                    ' one.
                    lowBound = CLng(dt.Rows(0).Item(0).ToString)
                End If
                dt = Nothing
                ' The temporary table is dropped before the value is assigned, so a later call can
                ' create #STEHNR again.
                C_Data.ExecuteSQL("DROP TABLE #STEHNR")
                ucnStammNr.Value = lowBound
            Else
                ' SSUM counts rows with a NUMMER and CNT counts all rows in the header.
                Dim blnEmpty As Boolean = False
                Dim da As DataTable = C_Data.Table("SELECT SUM(CASE WHEN NUMMER IS NULL THEN 0 ELSE 1 END) SSUM,COUNT(ID) CNT FROM STEH_PROTOKOLL WHERE STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF = " & IdStehProtokolKopf)
                ' A proposal is made when the header has no rows, or when at least one row is
                ' numbered. If rows exist but none carries a NUMMER, ucnStammNr stays empty.
                If da.Rows(0).Item("CNT") = 0 OrElse da.Rows(0).Item("SSUM") <> 0 Then
                    blnEmpty = True
                End If
                da = Nothing

                If blnEmpty Then
                    ' ISNULL makes the first number 1 when no numbered rows match. Example:
                    ' numbers 1, 2, 4 give 5.
                    strSQL = "SELECT ISNULL(MAX(STEH_PROTOKOLL.NUMMER) + 1, 1) AS NUMMER,COUNT(ID) CNT FROM STEH_PROTOKOLL WHERE STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF = " & IdStehProtokolKopf
                    ' When bbiNeu.Tag is empty and a row is focused, that row is excluded from the
                    ' maximum. Example: numbers 1, 2, 7 with the focused row holding 7 give 3. If
                    ' it is the only row, the result is 1.
                    If bbiNeu.Tag = "" Then
                        If gvStamm.FocusedRowHandle >= 0 Then
                            strSQL = strSQL & " AND ID <> " & gvStamm.GetFocusedRowCellValue("ID").ToString
                        End If
                    End If

                    ' Only the NUMMER column is read from the result.
                    ucnStammNr.Value = C_Data.Table(strSQL).Rows(0).Item("NUMMER").ToString
                End If
            End If
        End If

    End Sub

End Class
