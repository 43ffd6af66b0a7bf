' Sets up and runs a form whose grid gvLFS lists rows that can be assigned an ID_HAB_KOPF value
' and then matched. Run loads strings, grid layout and model, then shows the form modally or
' modelessly and returns bolCheck. The match button fills a temporary #ID_S table through
' C_LieferscheinAbgleich, one call per qualifying row pair. If #ID_S gained IDs, it passes them to
' c_hab, then drops the table.
Imports ValvaLia
Imports LanviVo
Imports WfpLocCore
Imports DorlaVex
Imports CalneRio
Imports CylaRa
Imports LanreTo
Imports DevExpress.XtraBars.Docking2010.Customization
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports LanviVo.C_Position
Imports WfpLocCore.C_Loc

Partial Public Class F_BRIRIVO_Abgleich
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController

    Public Function Run() As Boolean
        Run = Run(False)
    End Function

    ''' <summary>
    ''' Setting IDsLieferschein makes a successful match close the form, so ShowDialog returns and
    ''' this call yields bolCheck.
    ''' </summary>
    Public Function RunModal(pIDsLieferschein As String) As Boolean
        IDsLieferschein = pIDsLieferschein
        RunModal = Run(True)
    End Function

    ''' <summary>
    ''' For a modeless form, Show returns at once, so the result is bolCheck as it stands right
    ''' after the form opens.
    ''' </summary>
    Private Function Run(pRunModal As Boolean) As Boolean

        bolReadOnly = False

        LoadFormStrings(Me, True)

        With New C_FormAction(Me)
            .InitCustomActionMenu()
            ' The ribbon action reads the ID of the focused row. A negative handle means no data
            ' row is focused, and the 0 is converted implicitly to the string "0".
            .CustomRibbonAction("BRIRIVO_LI",
                                Function() As String
                                    If gvLFS.FocusedRowHandle >= 0 Then
                                        Return gvLFS.GetDataRow(gvLFS.FocusedRowHandle)!ID.ToString
                                    End If

                                    Return 0
                                End Function)

        End With

        ' The two messages share column caption 432 as a parameter. FE-LG-12 is the one shown when
        ' no row qualifies for matching.
        dMsgList.Add("IN-LG-02", MeldungText("IN-LG-02{" & ColString("432") & "}"))
        dMsgList.Add("FE-LG-12", MeldungText("FE-LG-12{" & ColString("432") & "}"))
 
        gvLFS.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        gvLFS.OptionsDetail.ShowDetailTabs = False
        RefreshData()
        InitModelle_Spalten(-1, 0)
 
        LoadFormDX(Me, {gcLFS})
        gvLFS.OptionsMenu.ShowConditionalFormattingItem = True
        gvLFS.OptionsLayout.StoreFormatRules = True

        Dim lRow As Integer
        Dim bolVisible As Boolean

        bolVisible = True

        For lRow = 0 To gvLFS.Columns.Count - 1

            bolVisible = gvLFS.Columns(lRow).Visible

            If ColumnGridCaption(gvLFS.Columns(lRow)) AndAlso bolVisible = False Then
                gvLFS.Columns(lRow).Visible = False
            End If

        Next lRow

        ' Read Model
        loaddx(CInt(String.Concat("0", bsiModel_Spalten.Name)), False)

        bolRun = False

        ExpandedDetail(False)

        If pRunModal Then
            ShowDialog()
        Else
            Show()
        End If

        Return bolCheck
    End Function

    ''' <summary>
    ''' Stores the grid layout that LoadFormDX restored in Run.
    ''' </summary>
    Private Sub F_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        SaveFormDX(Me, {gcLFS})

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAlleZuordnen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlleZuordnen.ItemClick
        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))

        ' The two prefill handlers differ only in this argument. The grid refresh makes the
        ' prefilled values visible.
        PrefillData(0)

        gvLFS.RefreshData()
        WaitFormDialog.CloseForm()
    End Sub

    Private Sub bbiLeerZuordnen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLeerZuordnen.ItemClick
        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))

        PrefillData(1)

        gvLFS.RefreshData()
        WaitFormDialog.CloseForm()

    End Sub

    Private Sub bbiDetail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDetailShow.ItemClick
        ' The button's Tag carries the toggle state and is converted implicitly to Boolean.
        ExpandedDetail(bbiDetailShow.Tag)
    End Sub

    Private Sub bbiAbgleich_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbgleich.ItemClick
        ' Commits any pending cell edit, so a just-typed ID_HAB_KOPF is read by the loop below.
        gvLFS.CloseEditor()
        ' #ID_S collects the IDs written during matching. Both exit paths drop it, because the
        ' same temporary table cannot be created again while it exists in the session.
        C_Data.ExecuteSQL("CREATE TABLE #ID_S (ID integer)")
        With New C_LieferscheinAbgleich("#ID_S")

            Dim List As New ArrayList
            For lRow = 0 To gvLFS.DataRowCount - 1

                If Not gvLFS.GetDataRow(lRow).Item("ID_HAB_KOPF").ToString = "" Then

                    If .AllowAbgleich(CInt("0" & gvLFS.GetDataRow(lRow).Item("ID_HAB_KOPF").ToString)) Then
                        ' Each entry is an {ID, ID_HAB_KOPF} pair, which the matching loop reads
                        ' back by index 0 and 1.
                        List.Add({gvLFS.GetDataRow(lRow).Item("ID"), gvLFS.GetDataRow(lRow).Item("ID_HAB_KOPF")})
                    End If
                End If
            Next


            If List.Count = 0 Then
                C_Data.ExecuteSQL("DROP TABLE #ID_S")
                C_MssgBox.Meldung("FE-LG-12{" & ColString("432") & "}", ucMssgBoxTyp.Error, "", "")
                Exit Sub
            End If

            bolCheck = True
            WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))


            For lCount = 0 To List.Count - 1
                ' Shows progress such as "3/10" for the third of ten pairs.
                WaitFormDialog.SetWaitFormDescription(ColString("2599") & "  " & lCount + 1 & "/" & List.Count)
                Dim ID_Lieferschein As Integer = List(lCount)(0)
                Dim ID_Habvorgang As Integer = List(lCount)(1)
                .Abgleich(ID_Lieferschein, ID_Habvorgang)
            Next


            WaitFormDialog.CloseForm()

            ' c_hab is called only when matching wrote at least one ID. Its filter selects exactly
            ' those IDs.
            If C_Data.Table("SELECT TOP 1 ID FROM #ID_S").Rows.Count > 0 Then
                c_hab.SetVertragArray(CType(Me, Form), "HAB.ID IN (SELECT ID FROM #ID_S) ", 0, "LIEFERSCHEINABGLEICH")
            End If
            C_Data.ExecuteSQL("DROP TABLE #ID_S")

            ' In the modal case the form closes after one matching run instead of reloading its
            ' data.
            If IDsLieferschein <> "" Then
                IDsLieferschein = ""
                Me.Close()
                Exit Sub
            End If


            RefreshData()

        End With

    End Sub

End Class
