' Runs a form that lists CIM header rows in a grid and reconciles them against their detail rows.
' Run loads localized strings, registers a ribbon action, picks the grouping option from stored
' settings, loads data and restores the layout, then shows the form modally or modelessly. The
' reconcile button takes every row whose DATA_CNT is positive and passes each header's detail IDs
' to C_CIM.Abgleich along with the name of the temporary table #ID_S. Any IDs found in that table
' afterwards go to c_hab.SetVertragArray. bolCheck becomes true once a reconcile starts, and Run
' returns it.
Imports MidetorLocCore
Imports LanviVo
Imports DorlaVex
Imports ValvaLia

Partial Public Class F_CIM_Abgleich
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController



    Public Function Run() As Boolean
        Return Run(False)
    End Function


    ''' <summary>
    ''' A non-empty IDsCIM makes a finished reconcile close the form instead of refreshing it.
    ''' </summary>
    Public Function RunModal(ByVal pIDsCIM As String) As Boolean
        IDsCIM = pIDsCIM
        Return Run(True)
    End Function

    Private Function Run(ByVal pRunModal As Boolean) As Boolean

        bolReadOnly = False

        C_Loc.LoadFormStrings(Me, True)
        Dim formAction As New CalneRio.C_FormAction(Me)
        formAction.InitCustomActionMenu()
        ' Returns the focused row's ID, or 0 when no data row is focused (negative handle).
        formAction.CustomRibbonAction("CIM", Function()
                                                 If gvCIM.FocusedRowHandle >= 0 Then
                                                     Return gvCIM.GetDataRow(gvCIM.FocusedRowHandle).Item("ID").ToString
                                                 Else
                                                     Return 0
                                                 End If
                                             End Function)

        'Nachrichten anlegen
        dMsgList.Add("IN-LG-02", C_Loc.MeldungText("IN-LG-02{" & ColString("432") & "}"))


        ' Any other option value, including an empty one, falls back to the HabKopf grouping.
        Dim grpDetail As String = C_Optionen.GetText("CIM_ABGLEICH_GROUP")
        Select Case grpDetail
            Case "POLTER"
                bciPolter.Checked = True
            Case "LOS"
                bciLos.Checked = True
            Case Else
                bciHabKopf.Checked = True
        End Select

        RefreshData()

        'Formulargröße laden
        If C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcCIM}) = False Then
            ' Column widths are only best-fitted when no saved layout could be loaded.
            gvCIM.BestFitColumns()
        End If

        gvCIM.SynchronizeClones = True

        ' ShowDialog blocks until the form closes, so bolCheck then reflects the user's reconcile;
        ' Show returns at once, so Run returns the value bolCheck has at that moment.
        If pRunModal = True Then _
            ShowDialog() Else _
            Show()

        Return bolCheck
    End Function


    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub


    Private Sub bbiAlleZuordnen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlleZuordnen.ItemClick
        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))
        PrefillData(0)
        WaitFormDialog.CloseForm()
    End Sub

    Private Sub bbiLeerZuordnen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLeerZuordnen.ItemClick
        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))
        PrefillData(1)
        WaitFormDialog.CloseForm()
    End Sub

    Private Sub bbiAbgleich_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbgleich.ItemClick
        Dim i As Integer

        ' Commits any open cell edit so the DATA_CNT values read below are current.
        gvCIM.CloseEditor()

        Dim HabS As New List(Of Integer)

        For i = 0 To gvCIM.DataRowCount - 1
            ' The leading "0" turns an empty value into 0 and leaves numbers intact, e.g. "3"
            ' becomes "03", which is 3.
            If CInt("0" & gvCIM.GetDataRow(i).Item("DATA_CNT").ToString) > 0 Then
                HabS.Add(CInt(gvCIM.GetDataRow(i).Item("ID")))
            End If
        Next

        If HabS.Count = 0 Then
            C_MssgBox.Meldung("FE-LG-28", ucMssgBoxTyp.Hinweis)
            Exit Sub
        End If

        ' Set before processing, so Run reports true even if a later reconcile call fails.
        bolCheck = True

        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))

        'Tabelle anlegen
        C_Data.ExecuteSQL("CREATE TABLE #ID_S (ID integer)")

        Try

        Dim dtCIMDET As DataTable = dsSource.Tables("DETAIL")

        For i = 0 To HabS.Count - 1

            WaitFormDialog.SetWaitFormDescription(ColString("3658") & "  " & i + 1 & "/" & HabS.Count)

            Dim idCimKopf As Integer = HabS(i)
            Dim HDSs As String = ""

            Dim dataFilter As List(Of DataRow) = (From d As DataRow In dtCIMDET
                    Where d("ID_CIM_KOPF") = idCimKopf
                    Select d).ToList

            For j As Integer = 0 To dataFilter.Count - 1
                ' Builds a comma list of the header's detail IDs, e.g. rows 5 and 7 give "5,7".
                HDSs &= If(HDSs = "", "", ",") & dataFilter(j).Item("ID_DATA")
            Next

            C_CIM.Abgleich(idCimKopf, HDSs, GetAbgleichGroupLevel, "#ID_S")
        Next

        ' Only calls SetVertragArray when the temp table holds at least one ID.
        If C_Data.Table("SELECT TOP 1 ID FROM #ID_S").Rows.Count > 0 Then
            c_hab.SetVertragArray(Me, "HAB.ID IN (SELECT ID FROM #ID_S) ", 0, "CIMABGLEICH")
        End If

        Finally
        'Tabelle löschen 
        C_Data.ExecuteSQL("DROP TABLE #ID_S")

        ' Sits in Finally with the DROP, so the temp table is removed and the wait dialog closed
        ' even if a reconcile throws.
        WaitFormDialog.CloseForm()
        End Try


        ' A form opened with IDs through RunModal closes after one reconcile instead of reloading.
        If IDsCIM <> "" Then
            IDsCIM = ""
            Close()
            Exit Sub
        End If

        RefreshData()

    End Sub

    ''' <summary>
    ''' Defines an empty DETAIL schema; ID_CIM_KOPF links each row to a grid header ID, which the
    ''' reconcile loop filters on.
    ''' </summary>
    Private Function CreateDetailDatasource() As DataTable
        Dim dataTable As New DataTable With {.TableName = "DETAIL"}

        dataTable.Columns.Add("ID_CIM_KOPF", GetType(Integer))
        dataTable.Columns.Add("ID_DATA", GetType(Integer))
        dataTable.Columns.Add("ID_HAB_KOPF", GetType(Integer))
        dataTable.Columns.Add("DATA_NAME", GetType(String))
        dataTable.Columns.Add("HAB_KOPF_NAME", GetType(String))
        dataTable.Columns.Add("HAB_KOPF_DATUM", GetType(Date))
        dataTable.Columns.Add("HDS_KUBATUR", GetType(Decimal))
        dataTable.Columns.Add("HDS_ME", GetType(String))
        dataTable.Columns.Add("HDS_ANZAHL", GetType(String))

        Return dataTable
    End Function

End Class
