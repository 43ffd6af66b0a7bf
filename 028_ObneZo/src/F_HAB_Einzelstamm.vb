' Shows a modal grid of HAB records linked through ID_HAB_UBERNEHMEN: either the chain around one
' record, or one numbered group per record of a HAB_KOPF. Run stores the two ids and calls
' RefreshGrid, which builds its SQL from id lists gathered by the two recursive walkers. Run then
' restores the saved grid layout and opens the dialog, and FormClosing saves the layout again. The
' CellMerge and CustomDrawCell handlers merge and label the NR_GROUP column, and Shown focuses the
' starting record.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports LanviVo.C_Const
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio

Public Class F_HAB_Einzelstamm

    ''' <summary>
    ''' A nonzero IdHab selects single-record mode in RefreshGrid and is the row focused in Shown;
    ''' IdHabKopf is read only when IdHab is 0.
    ''' </summary>
    Private IdHab As Integer
    Private IdHabKopf As Integer
    ''' <summary>
    ''' Read only by CustomDrawCell for the group label text; RefreshGrid shadows it with its own
    ''' local collection of caption strings.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "1202", "")
#Region "Start"
    ''' <summary>
    ''' Both ids must be set before RefreshGrid runs because it branches on them; ShowDialog blocks
    ''' until the form closes.
    ''' </summary>
    Public Sub Run(ByVal pIdHab As Integer, pIdHabKopf As Integer)

        ' ##### Start Header #####

        IdHab = pIdHab
        IdHabKopf = pIdHabKopf

        ' Voreinstellungen

        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()

        ' Datenbeschaffung
        RefreshGrid(0)
        ' CustomDrawCell adds the group label prefix only while this flag is on.
        Me.gvStamm.OptionsView.AllowCellMerge = True


        ' Position aktivieren
        C_Position.LoadFormDX(Me, {Me.gcStamm})
        ' Set again after the stored layout is loaded, just before the modal display.
        Me.gvStamm.OptionsView.AllowCellMerge = True
        Me.ShowDialog()

        ' ##### End Header #####

    End Sub
#End Region

    ''' <summary>
    ''' Appends Id, then looks for a record whose ID_HAB_UBERNEHMEN points to it and continues from
    ''' that record. Only the first matching row is followed, so branches are not visited. The walk
    ''' ends when no record points to the current one.
    ''' </summary>
    Private Sub GetRelatedParent(ByVal Id As Integer, ByRef strIDs As String)

        'this recursive function gets all the Ids of related childs(ON ID_HAB_UBERNEHMEN) 
        strIDs = strIDs & IIf(strIDs = "", "", ",") & Id

        ' The literal 0 before Id keeps the text numeric, e.g. Id 57 gives "=057", which the
        ' database compares as 57.
        Dim dt As DataTable = C_Data.Table("SELECT HAB.ID FROM HAB WHERE HAB.ID_HAB_UBERNEHMEN =0" & Id & " ")
        If dt.Rows.Count > 0 Then
            GetRelatedParent(dt.Rows(0)(0), strIDs)
        End If

    End Sub

    ''' <summary>
    ''' Walks the other way: appends Id, reads its own ID_HAB_UBERNEHMEN and continues from there
    ''' until that field is null (ToString gives ""). Example: with 7 pointing to 5 and 9 pointing
    ''' to 7, calling both walkers from 7 gives "7,9,7,5"; the repeated start id is harmless inside
    ''' an IN list.
    ''' </summary>
    Private Sub GetRelatedChild(ByVal Id As Integer, ByRef strIDs As String)

        'this recursive function gets all the Ids of related parents(ON ID_HAB_UBERNEHMEN)
        strIDs = strIDs & IIf(strIDs = "", "", ",") & Id

        'tests if the element has parent (iteration performed until element has no parent)
        Dim dt As DataTable = C_Data.Table("SELECT HAB.ID_HAB_UBERNEHMEN FROM HAB WHERE HAB.ID =0" & Id & " ")
        ' A missing row or a null reference ends the recursion.
        If dt.Rows.Count > 0 AndAlso dt.Rows(0)(0).ToString <> "" Then
            GetRelatedChild(dt.Rows(0)(0), strIDs)
        End If

    End Sub

    ''' <summary>
    ''' SelID selects a row after loading, and 0 skips the selection. The local ColString holds
    ''' column captions keyed by text code.
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)
        Dim ColString As Collection = C_Loc.LoadColString(0, "60,62,431,432,542,563,566,567,568,576,1201", "")
        Dim StrSql As String = ""

        ' Datenbeschaffung
        'tests if it is a hab or an hab_kopf and select the ids
        If IdHab <> 0 Then

            ' In this mode every row belongs to group 1. DATUM is returned as text built from
            ' styles 104 and 108 (dd.mm.yyyy hh:mi:ss), while the sort still uses the underlying
            ' HAB.DATUM.
            Dim strIDs As String = ""
            ' Both walks share strIDs, so the list holds the forward and backward links of the
            ' same chain.
            GetRelatedParent(IdHab, strIDs)
            GetRelatedChild(IdHab, strIDs)

            'adding the selected ids to the query
            StrSql = " SELECT HAB.ID, 1 AS NR_GROUP, " _
                & "HAB_KOPF.NAME, T_HABART.LANG as T_HABART_LANG,HAB_LOS_KOPF.LOSNR, HAB.NUMMER AS HAB_NUMMER, " _
                & " POLTER.NUMMER AS POLTER_NUMMER, HAB.KUBATUR, " _
                & "CONVERT(NVARCHAR(10), HAB.DATUM, 104) + ' ' + CONVERT(NVARCHAR(8), HAB.DATUM, 108) AS " _
                & " DATUM, " _
                & " USERS.KURZ AS USER_KURZ  FROM HAB_KOPF " _
                & " LEFT JOIN HAB ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " _
                & " LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF " _
                & " LEFT JOIN POLTER ON POLTER.ID = HAB.ID_POLTER " _
                & " LEFT JOIN T_HABART ON T_HABART.ID = HAB.ID_T_HABART " _
                & " LEFT JOIN USERS ON USERS.ID = HAB.ID_USERS " _
                & " WHERE HAB.ID in ( " _
                & IIf(strIDs = "", IdHab, strIDs) & " )" _
                & " ORDER BY HAB.DATUM"


        Else
            ' One group per HAB record of the header; a record that lies on several chains shows
            ' up in each of their groups.
            Dim dt As DataTable = C_Data.Table("SELECT HAB.ID FROM HAB WHERE ID_HAB_KOPF =0" & IdHabKopf)
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                ' The separator goes before every SELECT except the first; UNION ALL keeps
                ' duplicate rows across groups.
                StrSql = StrSql & IIf(StrSql = "", "", " UNION ALL ") ' >>> Union, aber kein Duplicate-Removal | Schneller
                Dim strIDs As String = ""
                GetRelatedParent(dt.Rows(i)(0), strIDs)
                GetRelatedChild(dt.Rows(i)(0), strIDs)

                ' NR_GROUP is the 1-based loop index, so the header's first record forms group 1,
                ' the second group 2, and so on. DATUM stays a datetime here.
                StrSql = StrSql & (" SELECT HAB.ID," & i + 1 & " as NR_GROUP, " _
                    & "HAB_KOPF.NAME, T_HABART.LANG as T_HABART_LANG,HAB_LOS_KOPF.LOSNR, HAB.NUMMER AS HAB_NUMMER, " _
                    & " POLTER.NUMMER AS POLTER_NUMMER, HAB.KUBATUR, " _
                    & " HAB.DATUM, " _
                    & " USERS.KURZ AS USER_KURZ  FROM HAB_KOPF " _
                    & " LEFT JOIN HAB ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " _
                    & " LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF " _
                    & " LEFT JOIN POLTER ON POLTER.ID = HAB.ID_POLTER " _
                    & " LEFT JOIN T_HABART ON T_HABART.ID = HAB.ID_T_HABART " _
                    & " LEFT JOIN USERS ON USERS.ID = HAB.ID_USERS " _
                    & " WHERE HAB.ID in ( " & IIf(strIDs = "", dt.Rows(i)(0), strIDs) & " )")

            Next

            'sub query for sorting
            If StrSql = "" Then Exit Sub
            ' The union is wrapped in a derived table so the ORDER BY can sort by group, then by
            ' date within each group. When the header has no HAB records, the method has already
            ' left, leaving the grid source and captions untouched.
            StrSql = " SELECT A.*  FROM ( " & StrSql & ") A" _
                & " ORDER BY A.NR_GROUP , " _
                & " A.DATUM"

        End If


        ' Grid columns come from the result set, so the caption loop below works against these
        ' field names.
        gcStamm.DataSource = C_Data.Table(StrSql)


        With gvStamm
            Dim i As Integer
            ' Known fields get localized captions; every other field, including ID, is hidden, but
            ' ID stays usable for LocateByDisplayText.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "NR_GROUP"
                        .Columns(i).Caption = ColString("1201")
                    Case "NAME"
                        .Columns(i).Caption = ColString("432")
                    Case "T_HABART_LANG"
                        .Columns(i).Caption = ColString("431")
                    Case "LOSNR"
                        .Columns(i).Caption = ColString("566")
                    Case "HAB_NUMMER"
                        .Columns(i).Caption = ColString("568")
                    Case "POLTER_NUMMER"
                        .Columns(i).Caption = ColString("567")
                    Case "DATUM"
                        .Columns(i).Caption = ColString("62")
                        .Columns(i).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        ' The general date/time format only takes effect when DATUM is a datetime,
                        ' that is, in header mode.
                        .Columns(i).DisplayFormat.FormatString = "G"
                    Case "KUBATUR"
                        .Columns(i).Caption = ColString("576")
                    Case "USER_KURZ"
                        .Columns(i).Caption = ColString("60")
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gvStamm.ClearGrouping()
        gcStamm.ForceInitialize()
        gvStamm.OptionsSelection.EnableAppearanceFocusedCell = False

        ' The Integer converts to Boolean, so any nonzero SelID triggers the lookup.
        If SelID Then
            Dim lLngRow As Integer
            ' The search starts at row handle 0 (lLngRow's default) and matches the ID column's
            ' display text; Integer.MinValue is the invalid handle returned when no row matches.
            lLngRow = gvStamm.LocateByDisplayText(lLngRow, gvStamm.Columns.Item("ID"), SelID)
            If lLngRow <> Integer.MinValue Then gvStamm.FocusedRowHandle = lLngRow
        End If

    End Sub

    ''' <summary>
    ''' Adjacent cells merge only in NR_GROUP, and only when both rows share the group number.
    ''' Handled = True suppresses the grid's default merging for every column.
    ''' </summary>
    Private Sub GridView1_CellMerge(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CellMergeEventArgs) Handles gvStamm.CellMerge

        If e.Column.FieldName = "NR_GROUP" Then
            Dim view As GridView = CType(sender, GridView)

            Dim val1 As Integer = CInt(view.GetRowCellValue(e.RowHandle1, "NR_GROUP"))
            Dim val2 As Integer = CInt(view.GetRowCellValue(e.RowHandle2, "NR_GROUP"))

            e.Merge = (val1 = val2)

            e.Handled = True
        Else
            e.Merge = False
            e.Handled = True
        End If

    End Sub

    Private Sub GridView1_CustomDrawCell(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvStamm.CustomDrawCell

        If gvStamm.OptionsView.AllowCellMerge AndAlso e.Column Is gvStamm.Columns("NR_GROUP") Then
            ' Example: group 2 is shown as string 1202 followed by " 2"; the cell value stays an
            ' integer for merging.
            e.DisplayText = ColString("1202") & " " & e.CellValue
        End If

    End Sub

    Private Sub sbOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbOk.Click
        Me.Close()
    End Sub

    Private Sub sbSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbSchliessen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the layout that LoadFormDX restored in Run.
    ''' </summary>
    Private Sub F_HAB_Einzelstamm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' ##### Start Footer #####

        ' Position sichern

        C_Position.SaveFormDX(Me, {Me.gcStamm})

        ' ##### End Footer #####
    End Sub

    ''' <summary>
    ''' Focuses the starting record once the dialog is visible; in header mode IdHab is 0 and no row
    ''' is focused here.
    ''' </summary>
    Private Sub F_HAB_Einzelstamm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim lLngRow As Integer
        If IdHab <> 0 Then
            lLngRow = gvStamm.LocateByDisplayText(lLngRow, gvStamm.Columns.Item("ID"), IdHab)
            If lLngRow <> Integer.MinValue Then gvStamm.FocusedRowHandle = lLngRow
        End If


    End Sub
End Class
