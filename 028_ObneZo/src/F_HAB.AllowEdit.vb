' Controls edit permission, stem numbering and report-template selection for the HAB form. The
' Enter handlers send focus back to the grid when saving is disabled or ImportRow is 1, the flag
' that AllowEdit_HDS sets when its import question is answered No. AllowEdit_HDS refuses editing
' when any invoice references the affected HAB rows. GenNewStamNr fills ucnStammNr with the lowest
' free number above the focused row's number, or with the header maximum plus one.
' ModifyReportsList rebuilds the template submenu from .repx files and selects its first entry
' through ReportHabTemplate_Changed, which copies the chosen file path into the print and email
' buttons.
Imports DevExpress.Data.Internal.Expressions
Imports DevExpress.XtraEditors.PivotGrid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Repository
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DevExpress.XtraReports.Forms
Imports DevExpress.XtraBars
Imports DorlaVex
Imports ObneZo.Reports
Imports LanreTo
Imports System.IO
Imports DevExpress.XtraEditors
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports JalviVia.JalviVia
Imports DevExpress.XtraRichEdit.Fields
Imports System.Collections.ObjectModel
Imports MidetorNGgen
Imports ObraBex
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo.C_MssgBox
Imports CalbeTra.CalbeTra
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTreeList.Columns


Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub tsUFakt_Enter(sender As Object, e As EventArgs) Handles tsUFakt.Enter
        ' Because the editor is left as soon as it is entered, the toggle cannot be changed while
        ' saving is disabled or while ImportRow is 1.
        If Not bbiSpeichern.Enabled Or ImportRow = 1 Then gcHabdaten.Focus()
    End Sub
    Private Sub tsRindeProzent_Enter(sender As Object, e As EventArgs) Handles tsRindeProzent.Enter
        If Not bbiSpeichern.Enabled Or ImportRow = 1 Then gcHabdaten.Focus()
    End Sub

    Private Function bbiBearbeitenEnabled() As Boolean
        ' And binds tighter than Or, so each tab name is paired with its own selection check. The
        ' Kopfdaten tab needs no row, while the other tabs need a focused data row or polter.
        Return Not bolReadOnly AndAlso bbiBearbeiten.Enabled AndAlso (xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Or
            xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name And gvLosdaten.FocusedRowHandle >= 0 Or
            xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name And gvHabdaten.FocusedRowHandle >= 0 Or
            xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name And ucTabPolter.FocusedPolterID > 0)
    End Function


    Private Function AllowEdit_HDS() As Boolean

            ' A nonzero DISABLE_SI_HE_04 setting skips the import question entirely.
            If C_AppSettings.GetAppSettings(Of Integer)("DISABLE_SI_HE_04") = 0 Then
                If gvHabdaten.FocusedRowHandle >= 0 AndAlso gvHabdaten.GetRowCellValue(gvHabdaten.FocusedRowHandle, "IMPORTIEREN") Then
                    textNo = ColString("1431")
                    Dim a As MsgBoxResult = Meldung("SI-HE-04", ucMssgBoxTyp.JaNeinAbbrechen, "", "")
                    ' Yes continues unchanged and No sets ImportRow before continuing. Any other
                    ' answer returns False at once, so the invoice check never runs.
                    If a = MsgBoxResult.Yes Then

                    ElseIf a = MsgBoxResult.No Then
                        ImportRow = 1
                    Else
                        Return False
                    End If
                End If
            End If

            '-- Check if Rechnung exists

            Dim ac As String = gvHabdaten.GetFocusedRowCellValue("ID").ToString

            ' In height or Mantel mode the IN list becomes a subquery, so every HAB row of that
            ' group is checked. Height mode wins when both apply.
            If Not drVarHoehen Is Nothing AndAlso bbiHoehen.Visibility = BarItemVisibility.Always Then
                ' The leading "0" keeps the SQL valid: ID 57 becomes 057, which the server reads
                ' as 57, and an empty value becomes 0.
                ac = "Select ID_HAB FROM HAB_HOEHEN_HAB  WHERE ID_HAB_HOEHEN_KOPF = 0" & drVarHoehen("ID").ToString
            ElseIf Not ID_Mantel = "" AndAlso bbiMantel.Visibility = BarItemVisibility.Always Then
                ac = $"Select ID FROM HAB WHERE HAB_MANTEL_ID = {ID_Mantel}"
            End If
            Dim FehlerText As String = ""
            ' GROUP BY lists each invoice number once, even when several of the checked HAB rows
            ' sit on the same invoice.
            Dim dtrechnung As DataTable = c_Data.Table($"Select RECH_KOPF.NUMMER FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB On RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF WHERE RECH_HOLZ_HAB.ID_HAB In ({ac}) GROUP BY RECH_KOPF.NUMMER")
            FehlerText = ""

            For i As Integer = 0 To dtrechnung.Rows.Count - 1
                FehlerText &= IIf(FehlerText = "", "", ", ") & dtrechnung.Rows(i).Item("NUMMER").ToString
            Next

            ' Any linked invoice blocks editing, and the message lists the numbers, for example
            ' "R1, R2".
            If Not FehlerText = "" Then
                Meldung("FE-GL-37{ [Rechnung existiert:  " & FehlerText & "]}", ucMssgBoxTyp.Fehler, "", "")
                AllowEdit_HDS = False
            Else
                dtrechnung = Nothing
                AllowEdit_HDS = True
            End If
    End Function

    Private Function AllowEdit() As Boolean
        ' Header-level check for IdHabKopf. Unlike AllowEdit_HDS, it does not look at the focused
        ' row.
        Return c_hab.AllowEdit(IdHabKopf)
    End Function

    Private Sub gvHabdaten_RowCountChanged(sender As Object, e As EventArgs) Handles gvHabdaten.RowCountChanged
        ' When rows are added or removed, the focused-row handler runs again so dependent controls
        ' match the row now focused. It is skipped when the handle maps to no data row, and it
        ' receives Nothing as its event args.
        If Not IsNothing(gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)) Then gvHabdaten_FocusedRowChanged(gvHabdaten, Nothing)

    End Sub

    Private Sub gvLosdaten_RowCountChanged(sender As Object, e As EventArgs) Handles gvLosdaten.RowCountChanged
        If Not IsNothing(gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)) Then gvLosdaten_FocusedRowChanged(gvLosdaten, Nothing)

    End Sub

    Private Sub sbLosEdit_Click(sender As Object, e As EventArgs) Handles sbLosEdit.Click
        GoToLosEdit(uctLosKopf.Tag)
    End Sub
    Private Sub sbPolterEdit_Click(sender As Object, e As EventArgs) Handles sbPolterEdit.Click
        GoToPolterEdit(uctPolter.Tag)
    End Sub


    ''' <summary>
    ''' Decides whether a stem number is required and allowed, and proposes the next free one when
    ''' the field is empty.
    ''' </summary>
    Private Sub GenNewStamNr()

        ' In Mantel mode there is no stem number, and the switch is disabled.
        If bbiMantel.Visibility = BarItemVisibility.Always Then
            ucnStammNr.Value = ""
            tsStammNr.Enabled = False
        Else
            Dim bolSI As Boolean = False
            ' For a new record the flag comes from the focused row's IST_KSTUCK, where AndAlso
            ' stops on an empty cell. Otherwise it comes from whether the chosen Klst has
            ' IST_FSTUCK = 1.
            If bbiNeu.Tag = "NEW" Then
                bolSI = gvHabdaten.FocusedRowHandle >= 0 AndAlso gvHabdaten.GetFocusedRowCellValue("IST_KSTUCK").ToString <> "" AndAlso gvHabdaten.GetFocusedRowCellValue("IST_KSTUCK")
            Else
                If Not uchKlst.ValueID = "" Then bolSI = c_Data.Table("SELECT IST_FSTUCK FROM T_KLST WHERE IST_FSTUCK = 1 AND ID = " & uchKlst.ValueID).Rows.Count = 1
            End If

            ' A stem number is mandatory only for a single piece of an EINZEL capture type that is
            ' not flagged by bolSI.
            If ucnStk.Value = "1" AndAlso Erfassungsart_TYP = "EINZEL" AndAlso bolSI = False Then
                ucnStammNr.ValueRequired = True
            Else
                ucnStammNr.ValueRequired = False
            End If

            ' When true, the focused row's own ID is excluded from the MAX query further down.
            Dim bolNewRow As Boolean = bbiNeu.Tag = "" AndAlso gvHabdaten.FocusedRowHandle >= 0

            If Not bolSI Then


                ' A number is proposed only for one piece with the switch on. Otherwise the field
                ' is cleared and locked.
                If ucnStk.Value = "1" AndAlso tsStammNr.IsOn Then
                    ucnStammNr.ValueLock = False
                    ' An existing number is never overwritten, because only an empty field gets a
                    ' proposal.
                    If Erfassungsart_TYP = "EINZEL" And ucnStammNr.Value = "" Then

                        Dim strSQL As String
                        Dim strMaxNr As String = If(gvHabdaten.FocusedRowHandle >= 0, gvHabdaten.GetFocusedRowCellValue("NUMMER").ToString, "")
                        If Not (strMaxNr = "") AndAlso IsNumeric(strMaxNr) Then


                            Dim iNumber As Integer = 1

                            Dim intNr As Integer = CInt(strMaxNr)
                            Dim iLimit As Integer = 9999999

                            ' #HABNR holds every number of this header between intNr+1 and the
                            ' limit, plus intNr itself. Each entry is a candidate whose successor
                            ' might be free.
                            c_Data.ExecuteSQL("SELECT NUMMER INTO #HABNR FROM (SELECT NUMMER FROM HAB WHERE ID_HAB_KOPF =0" & IdHabKopf & " and NUMMER BETWEEN " & intNr + 1 & " AND " & iLimit & " UNION ALL SELECT " & intNr & ") A")
                            ' A candidate n yields a gap when n+1 is not taken (A1 is null). START
                            ' is n+1, and ENDING is the next taken number minus 1, where the
                            ' iLimit+1 sentinel closes the last gap. Example: intNr 5 with 6, 7
                            ' and 9 taken gives gaps 8–8 and 10–9999999, so row 0 gives 8.
                            strSQL = " SELECT CAST(HAB.NUMMER as bigint) + 1 AS ID, CAST(HAB.NUMMER as bigint) + 1 AS START,MIN(CAST(A2.NUMMER as bigint)) - 1 AS ENDING " &
                                     " FROM #HABNR HAB " &
                                     " LEFT JOIN (SELECT NUMMER FROM HAB WHERE ID_HAB_KOPF =0" & IdHabKopf & " and NUMMER BETWEEN " & intNr + 1 & " AND " & iLimit & ") A1 " &
                                     " ON CAST(HAB.NUMMER as bigint) = CAST(A1.NUMMER as bigint) - 1 " &
                                     " LEFT JOIN (SELECT NUMMER FROM HAB WHERE ID_HAB_KOPF =0" & IdHabKopf & " and NUMMER BETWEEN " & intNr + 1 & " AND " & iLimit & " UNION ALL SELECT " & iLimit + 1 & " ) A2" &
                                     " ON CAST(HAB.NUMMER as bigint) < CAST(A2.NUMMER as bigint) " &
                                     " WHERE A1.NUMMER Is NULL And A2.NUMMER Is Not NULL " &
                                     " GROUP BY CAST(HAB.NUMMER as bigint), CAST(A1.NUMMER as bigint) " &
                                     " ORDER BY START "

                            Dim tblID As DataTable = c_Data.Table(strSQL)

                            ' If no gap row comes back, the number right after the focused one is
                            ' used.
                            If tblID.Rows.Count = 0 Then
                                strSQL = "SELECT ID, START, ENDING FROM ( SELECT " & intNr + 1 & " AS ID, " & intNr + 1 & " AS START, " & iLimit & " AS ENDING ) A"
                                iNumber = intNr + 1
                            Else
                                iNumber = CInt(tblID.Rows(0).Item(0).ToString)
                            End If
                            tblID = Nothing
                            ' SELECT INTO fails while #HABNR still exists in the session, so the
                            ' table must be dropped before the next call.
                            c_Data.ExecuteSQL("DROP TABLE #HABNR")

                            ucnStammNr.Value = iNumber

                        Else
                            ' Without a numeric focused number, the header maximum plus one is
                            ' used: a maximum of 12 gives 13, and no rows give 1 through ISNULL.
                            strSQL = "SELECT ISNULL(MAX(HAB.NUMMER) + 1, 1) AS HAB_NUMMER FROM HAB WHERE HAB.ID_HAB_KOPF = " & IdHabKopf
                            If bolNewRow Then strSQL &= " AND ID <> " & gvHabdaten.GetFocusedRowCellValue("ID").ToString
                            ucnStammNr.Value = DorlaVex.C_Data.Table(strSQL).Rows(0).Item("HAB_NUMMER").ToString
                        End If
                    End If
                Else
                    ucnStammNr.Value = ""
                    ucnStammNr.ValueLock = True
                End If

            End If
            ' The switch can be used only when bolSI is false and the piece count is "1".
            tsStammNr.Enabled = Not bolSI AndAlso ucnStk.Value = "1"
        End If
    End Sub

    Private Sub ModifyReportsList()

        Dim FullPathList As List(Of FileInfo)
        Dim item1 As DevExpress.XtraBars.BarItem

        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf ReportHabTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()

        Dim textPath As String = c_optionen.GetText("PFAD_HAB_VORLAGEN")

        If Directory.Exists(C_SharedData.PathPrintTempLates) Then

            Dim di As New DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim filesStandard() As FileInfo
            Dim filesCustom() As FileInfo
            ' Standard templates start with HAB_ and custom ones with CUST_HAB_, so the two
            ' patterns find separate files.
            filesStandard = di.GetFiles("HAB_*.repx")
            filesCustom = di.GetFiles("CUST_HAB_*.repx")

            FullPathList = filesStandard.Union(filesCustom).ToList

            Dim listRepTempl As List(Of DevExpress.XtraBars.BarItem) = New List(Of DevExpress.XtraBars.BarItem)

            ' Without template files a single placeholder entry with an empty Tag is offered.
            If FullPathList.Count = 0 Then
                item1 = New DevExpress.XtraBars.BarButtonItem(rcHAB.Manager, ColString("1419"), 85)
                item1.Name = "bbiR_" & item1.Caption
                item1.Tag = ""
                AddHandler item1.ItemClick, AddressOf ReportHabTemplate_Changed
                listRepTempl.Add(item1)

            Else
                For Each file As FileInfo In FullPathList
                    Dim Feldname As String = Path.GetFileNameWithoutExtension(file.FullName)
                    ' Replace removes every occurrence, so "CUST_HAB_Lieferschein" shows as
                    ' "Lieferschein" and "HAB_A_HAB_B" shows as "A_B".
                    Feldname = Replace(Feldname, "CUST_HAB_", "")
                    Feldname = Replace(Feldname, "HAB_", "")
                    item1 = New DevExpress.XtraBars.BarButtonItem(rcHAB.Manager, Feldname, 85)
                    ' The name keeps the full file name, so standard and custom templates with the
                    ' same caption stay distinct.
                    item1.Name = "bbiR_" & Path.GetFileNameWithoutExtension(file.FullName)
                    item1.Tag = file.FullName
                    AddHandler item1.ItemClick, AddressOf ReportHabTemplate_Changed
                    listRepTempl.Add(item1)

                Next
            End If

            ' Sorting by Name puts "bbiR_CUST_HAB_…" entries before "bbiR_HAB_…" ones, and the
            ' first of them becomes the default below.
            listRepTempl = listRepTempl.OrderBy(Function(x) x.Name).ToList()
            bsiRepTemplate.AddItems(listRepTempl.ToArray)

        End If


        ' The first entry is selected by calling the click handler with e = Nothing. If the
        ' template folder is missing, nothing is selected.
        If bsiRepTemplate.ItemLinks.Count > 0 Then ReportHabTemplate_Changed(bsiRepTemplate.ItemLinks(0), Nothing)
        ' The submenu is shown only when there is an actual choice, meaning more than one entry.
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)


    End Sub
    Private Sub ReportHabTemplate_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        ' A direct call passes the item link as sender and no event args, so the item is read
        ' late-bound from sender.
        If e Is Nothing Then
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If

        ' The print and email actions read the chosen template path from their Tag.
        bbiAusdruckEinfachHolz.Tag = bsiRepTemplate.Tag
        bbiEmailHab.Tag = bsiRepTemplate.Tag

    End Sub

    Private Sub uchRelTable1Los_ValueDataSource() Handles uchRelTable1Los.ValueDataSource
        ' The five Los lookups differ only in POS 1–5. Each lists the allowed T_RELTABLE types
        ' configured for HAB_KOPF at that position, filtered by the header ACL and marked with a
        ' _STANDART flag.
        C_Comm.uchSQL(uchRelTable1Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 1) " & C_Selection.ACL("T_RELTABLE", ucHabKopf.AclID) & " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable2Los_ValueDataSource() Handles uchRelTable2Los.ValueDataSource
        C_Comm.uchSQL(uchRelTable2Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 2) " & C_Selection.ACL("T_RELTABLE", ucHabKopf.AclID) & " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable3Los_ValueDataSource() Handles uchRelTable3Los.ValueDataSource
        C_Comm.uchSQL(uchRelTable3Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 3) " & C_Selection.ACL("T_RELTABLE", ucHabKopf.AclID) & " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable4Los_ValueDataSource() Handles uchRelTable4Los.ValueDataSource
        C_Comm.uchSQL(uchRelTable4Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 4) " & C_Selection.ACL("T_RELTABLE", ucHabKopf.AclID) & " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable5Los_ValueDataSource() Handles uchRelTable5Los.ValueDataSource
        C_Comm.uchSQL(uchRelTable5Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 5) " & C_Selection.ACL("T_RELTABLE", ucHabKopf.AclID) & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchKlst_ValueDataSource() Handles uchKlst.ValueDataSource
        Dim strSQL As String = "SELECT T_KLST.ID, T_KLST.KURZ,T_KLST.LANG  FROM T_KLST WHERE ISNULL(T_KLST.UNZULASSIG,0)=0"

        ' Klst entries flagged IST_FSTUCK are hidden, except for a new record whose focused row is
        ' itself IST_FSTUCK.
        If Not (bbiNeu.Tag = "NEW" AndAlso gvHabdaten.FocusedRowHandle >= 0 AndAlso
            gvHabdaten.GetFocusedRowCellValue("IST_FSTUCK").ToString <> "" AndAlso gvHabdaten.GetFocusedRowCellValue("IST_FSTUCK")) Then
            strSQL &= " AND ISNULL(IST_FSTUCK,0)=0"
        End If
        strSQL &= " ORDER BY T_KLST.LDNR"
        C_Comm.uchSQL(uchKlst, strSQL)
    End Sub
End Class
