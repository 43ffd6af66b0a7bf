' Shows and edits the rail stations linked to one contract head for one station type code, holding
' changes in the grid until SaveData writes them. Run must be called first: it stores the head ID
' and code, loads the localized strings that every caption lookup reads, and fills the grid from
' the database. The add and delete buttons only rebuild the grid from a list of IDs and set the
' change flag. SaveData then merges the grid rows into VERTRAG_KOPF_BAHN_STATION and reloads from
' the database. Close stores the grid layout that Run restores.
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra.C_Varia
Imports CalneRio
Imports JalviVia


Public Class ucVertragBahnGrid

    Private _IdKopf As Integer

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf() As Integer
        Get
            Return _IdKopf
        End Get
        Set(value As Integer)
            _IdKopf = value
        End Set
    End Property

    Private strBahnTyp As String
    ''' <summary>
    ''' Set by the add and delete buttons and cleared by every reload from the database; while it is
    ''' False, SaveData writes nothing.
    ''' </summary>
    Private bolChange As Boolean
    Private gvMem As C_GridView_Menu
    ''' <summary>
    ''' Localized texts keyed by string IDs. It stays Nothing until Run, so GetCaption or
    ''' RefreshGrid called before Run fails on it.
    ''' </summary>
    Dim ColString As Collection
    Public Sub Run(pIDVertrag As Integer, pBahnTyp As String)

        Id_Kopf = pIDVertrag
        strBahnTyp = pBahnTyp
        ColString = MidetorLocCore.C_Loc.LoadColString(1, "1011,3588,3589,3590,3593,3594,3595,3596,3597")
        gvMem = New C_GridView_Menu(gvBahn)

        ' Any other code leaves the caption text unchanged.
        Select Case pBahnTyp
            Case "VERSAND"
                gcCaption.Text = ColString("3588")
            Case "VIA"
                gcCaption.Text = ColString("3589")
            Case "EMPFANGS"
                gcCaption.Text = ColString("3590")
        End Select


        RefreshGrid()

        'LOCA
        MidetorLocCore.C_Loc.LoadFormStrings(Me, "ucVertragBahnGrid")

        ' BestFitColumns runs only when LoadUctDX returns False, so a saved column layout is not
        ' overwritten.
        If LanviVo.C_Position.LoadUctDX(Me, gcBahn) = False Then
            gvBahn.BestFitColumns()
        End If

    End Sub
    Public Sub Close()
        ' Filters are cleared before SaveUctDX stores the layout.
        gvBahn.ClearColumnsFilter()
        gvBahn.FindFilterText = ""
        LanviVo.C_Position.SaveUctDX(Me, gcBahn)

    End Sub

    ''' <summary>
    ''' Passing True locks the list: add and delete are disabled and multi-selection is turned off.
    ''' </summary>
    Sub EnableButtons(ByVal Value As Boolean)
        sbAdd.Enabled = Not Value
        sbDelete.Enabled = Not Value
        gvBahn.OptionsSelection.MultiSelect = Not Value
        gvMem.SetValue(Value)
    End Sub

    Public Sub RefreshGrid()
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' An empty strIDs reloads the stored stations of this head and code. Any other value is used
    ''' directly as a comma-separated ID list.
    ''' </summary>
    Private Sub RefreshGrid(strIDs As String)
        gcBahn.DataSource = Nothing

        Dim strIdVK As String = "0"
        If strIDs = "" Then
            bolChange = False
            ' The leading "0" only pads the number, so head 42 becomes "042", which SQL reads as
            ' 42.
            strIdVK = " SELECT ID_T_BAHN_STATION FROM VERTRAG_KOPF_BAHN_STATION WHERE  VERTRAG_KOPF_BAHN_STATION.ID_VERTRAG_KOPF =  0" & Id_Kopf & " AND VERTRAG_KOPF_BAHN_STATION.CODE = '" & Replace(strBahnTyp, "'", "''") & "' "
        Else
            ' For example, strIDs "05,07" becomes "005,07", which matches stations 5 and 7.
            strIdVK = "0" & Trim(strIDs)
        End If

        gcBahn.DataSource = DorlaVex.C_Data.Table("SELECT T_BAHN_STATION.ID ,T_BAHN_STATION.LANG T_BAHN_STATION_LANG,T_NATIONEN.KURZ_NATIO,T_BAHN_STATION.NUMMER T_BAHN_STATION_NUMMER,T_BAHN_STATION.IST_GRENZUEBERGANG,T_BAHN_STATION.ZONE_NR,T_BAHN_STATION.BESCHREIBUNG T_BAHN_STATION_BESCHREIBUNG FROM T_BAHN_STATION  LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = T_BAHN_STATION.ID_T_NATIONEN  WHERE T_BAHN_STATION.ID IN (" & strIdVK & " ) ORDER BY T_NATIONEN.KURZ_NATIO,T_BAHN_STATION.LANG ")

        With gvBahn
            ' Only the six known fields get localized captions. Every other column, such as ID, is
            ' hidden and cannot be shown again from the customization form.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "T_BAHN_STATION_LANG"
                        .Columns(i).Caption = GetCaption(.Columns(i).FieldName)
                    Case "KURZ_NATIO"
                        .Columns(i).Caption = GetCaption(.Columns(i).FieldName)
                    Case "T_BAHN_STATION_NUMMER"
                        .Columns(i).Caption = GetCaption(.Columns(i).FieldName)
                    Case "IST_GRENZUEBERGANG"
                        .Columns(i).Caption = GetCaption(.Columns(i).FieldName)
                    Case "ZONE_NR"
                        .Columns(i).Caption = GetCaption(.Columns(i).FieldName)
                    Case "T_BAHN_STATION_BESCHREIBUNG"
                        .Columns(i).Caption = GetCaption(.Columns(i).FieldName)
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next

        End With

        gcBahn.ForceInitialize()

        gvBahn.ClearColumnsFilter()
        gvBahn.FindFilterText = ""
        gvBahn.OptionsSelection.EnableAppearanceFocusedCell = False

    End Sub

    Public Sub SaveData()
        ' Nothing is written unless add or delete changed the list since the last reload.
        If Not bolChange Then Exit Sub
        ' RowCount counts only rows that pass the filter, so filtered-out stations would be left
        ' out of the merge source and then deleted.
        gvBahn.ClearColumnsFilter()
        gvBahn.FindFilterText = ""
        System.Windows.Forms.Application.DoEvents()

        ' An empty grid removes every stored station of this code and head.
        If gvBahn.DataRowCount = 0 Then
            DorlaVex.C_Data.Table("DELETE FROM VERTRAG_KOPF_BAHN_STATION WHERE CODE ='" & Replace(strBahnTyp, "'", "''") & "' AND  ID_VERTRAG_KOPF = " & Id_Kopf)
        Else

            ' Liste unionSelectParts erstellen
            Dim unionSelectParts As New List(Of String)()

            ' Zeilenwerte einsammeln
            For i As Integer = 0 To gvBahn.RowCount - 1
                Dim rowHandle As Integer = gvBahn.GetRowHandle(i)
                ' Group rows have no data row and are skipped.
                If gvBahn.GetDataRow(rowHandle) Is Nothing Then Continue For

                ' Select Statement bauen
                unionSelectParts.Add("SELECT 0" & gvBahn.GetRowCellValue(rowHandle, "ID").ToString & " ID_T_BAHN_STATION," & Id_Kopf & " ID_VERTRAG_KOPF, '" & Replace(strBahnTyp, "'", "''") & "' CODE ")
            Next

            If unionSelectParts.Count > 0 Then

                Dim unionOfSelects As String = String.Join(" UNION ALL ", unionSelectParts.ToList())

                ' The CTE limits the merge target to this head and code, so rows of other codes
                ' are never touched. For example, stored stations {5,7} and grid stations {7,9}
                ' result in 9 being inserted, 5 being deleted and 7 being kept.
                DorlaVex.C_Data.ExecuteSQL(" WITH T AS ( SELECT  ID_T_BAHN_STATION, ID_VERTRAG_KOPF , CODE FROM VERTRAG_KOPF_BAHN_STATION WHERE CODE ='" & Replace(strBahnTyp, "'", "''") & "' AND  ID_VERTRAG_KOPF = " & Id_Kopf & " ) " &
                    " MERGE T AS target " &
                    " USING ( " & unionOfSelects & " ) AS Source " &
                    "  ON (target.ID_VERTRAG_KOPF = Source.ID_VERTRAG_KOPF AND target.ID_T_BAHN_STATION = Source.ID_T_BAHN_STATION )" &
                    " WHEN NOT MATCHED BY target THEN " &
                    " INSERT ( ID_VERTRAG_KOPF , ID_T_BAHN_STATION, CODE ) VALUES ( ID_VERTRAG_KOPF , ID_T_BAHN_STATION, CODE  ) " &
                    " WHEN NOT MATCHED BY Source " &
                    " THEN  " &
                    "  DELETE; ")
            End If
        End If

        ' The grid is reloaded from the database, so it shows what was actually saved.
        bolChange = False
        RefreshGrid()

    End Sub

    Private Function GetCaption(fieldName As String) As String

        ' A field with no case, such as ID, keeps its own name as its caption.
        Dim strCaption As String = fieldName

        Select Case fieldName

            Case "T_BAHN_STATION_BESCHREIBUNG"
                strCaption = ColString("3596")

            Case "KURZ_NATIO"
                strCaption = ColString("1011")

            Case "T_BAHN_STATION_NUMMER"
                strCaption = ColString("3594")

            Case "IST_GRENZUEBERGANG"
                strCaption = ColString("3593")

            Case "ZONE_NR"
                strCaption = ColString("3595")

            Case "T_BAHN_STATION_LANG"
                strCaption = ColString("3597")

        End Select

        Return strCaption

    End Function

    Private Sub sbAdd_Click(sender As Object, e As EventArgs) Handles sbAdd.Click
        Dim strIds As String
        ' Offers only stations whose UNZULASSIG is null or 0.
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT T_BAHN_STATION.ID ,T_BAHN_STATION.LANG T_BAHN_STATION_LANG,T_NATIONEN.KURZ_NATIO,T_BAHN_STATION.NUMMER T_BAHN_STATION_NUMMER,T_BAHN_STATION.IST_GRENZUEBERGANG,T_BAHN_STATION.ZONE_NR,T_BAHN_STATION.BESCHREIBUNG T_BAHN_STATION_BESCHREIBUNG FROM T_BAHN_STATION  LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = T_BAHN_STATION.ID_T_NATIONEN  WHERE ISNULL(T_BAHN_STATION.UNZULASSIG,0) = 0  ORDER BY T_NATIONEN.KURZ_NATIO,T_BAHN_STATION.KURZ ")
        Dim frmSearch As F_GridHelp

        For i As Integer = 0 To dt.Columns.Count - 1
            dt.Columns(i).Caption = GetCaption(dt.Columns(i).ColumnName)
        Next

        strIds = ""

        Dim dtCurrent As DataTable = CType(gcBahn.DataSource, DataTable)
        For i = 0 To dtCurrent.Rows.Count - 1
            ' Builds the current IDs as a list such as "05,07" to pass to the search form.
            strIds &= If(strIds = "", "", ",") & "0" & dtCurrent.Rows(i)("ID").ToString
        Next

        frmSearch = New F_GridHelp(True)
        If frmSearch.Run(dt, "T_BAHN_STATION", strIds) Then

            ' The "0" prefix keeps the argument non-empty, so the grid is built from the selection
            ' and not reloaded from the database. An empty selection gives "0", then "00", which
            ' matches only ID 0.
            RefreshGrid("0" & frmSearch.SelectedIds)

            bolChange = True

        End If
        frmSearch.Dispose()

    End Sub

    Private Sub sbDelete_Click(sender As Object, e As EventArgs) Handles sbDelete.Click

        Dim strIds As String

        If gvBahn.GetSelectedRows().Length = 0 Then Exit Sub

        strIds = ""

        Dim dtCurrent As DataTable = CType(gcBahn.DataSource, DataTable)
        ' Unselected rows are kept. Removing the selected ones is done by rebuilding the grid from
        ' the rest.
        For i = 0 To dtCurrent.Rows.Count - 1
            If Not gvBahn.IsRowSelected(gvBahn.GetRowHandle(i)) Then
                strIds &= If(strIds = "", "", ",") & "0" & dtCurrent.Rows(i)("ID").ToString
            End If
        Next

        ' If every row is selected, strIds stays empty and "0" is passed, which empties the list
        ' instead of reloading the stored stations.
        RefreshGrid("0" & strIds)

        bolChange = True

    End Sub
End Class
