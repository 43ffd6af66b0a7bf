' Runs a modal planning assistant with two tab pages, one backed by the ucTa control and one by
' the ucDC control. Run stores the caller's settings in form fields, creates the session temp
' table #IZ_TA, shows the pages that the type asks for and fills each page from the passed list.
' It then loads the saved layouts, blocks in ShowDialog, drops the temp table and reports whether
' either control changed. While the dialog is open, the ribbon handlers act only on the selected
' tab page, and save or delete close the form once both controls are empty. On closing, the
' layouts are saved under the same keys that getRelationName built for loading.
Imports System.Runtime.InteropServices
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.ToolbarForm
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraExport
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports LanviVo.C_Debug
Imports LanviVo.C_MssgBox
Imports DorlaVex.C_Data
Imports DorlaVex.C_FieldOption
Imports DorlaVex.C_LogServer
Imports DorlaVex.C_ReadData
Imports WfpLocSql.C_LocSql
Imports WfpLocCore.C_Loc
Imports LanreTo.C_DxModel
Imports CalneRio
Imports LanviVo.C_Position
Imports LanviVo.C_Files

Partial Public Class F_BRIRIVO_TA_PlanAssitant
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController

#Region "Variablen"

#End Region


    ''' <summary>
    ''' Turns a single plan date into a range covering the rest of its month. The start keeps
    ''' pDatumPlan as given, time included. The end is 23:59 on the last day. For any day in a
    ''' 30-day month, d starts as day 30 at midnight, becomes the 1st of the next month, and
    ''' AddMinutes(-1) gives 23:59 on day 30.
    ''' </summary>
    Public Function Run(pType As String, pAssistentFrom As String, pIdTransportMittel As Integer, pListData As List(Of BririvoAssistentData), pDatumPlan As DateTime) As Boolean
        Dim d As New DateTime(pDatumPlan.Year, pDatumPlan.Month, DateTime.DaysInMonth(pDatumPlan.Year, pDatumPlan.Month))
        ' Adding a day to the last day handles December too, because AddDays rolls over into
        ' January of the next year.
        d = d.AddDays(1)
        Return Run(pType, pAssistentFrom, pIdTransportMittel, pListData, pDatumPlan, d.AddMinutes(-1))
    End Function

    ''' <summary>
    ''' Every field is set here before the form strings and the controls are initialised, because
    ''' getRelationName and the page setup below read AssistentType and AssistentFrom.
    ''' </summary>
    Public Function Run(pType As String, pAssistentFrom As String, pIdTransportMittel As Integer, pListData As List(Of BririvoAssistentData), pDatumPlanVon As DateTime, pDatumPlanBis As DateTime) As Boolean
        AssistentFrom = pAssistentFrom
        bolReadOnly = False
        Id_TransportMittel = pIdTransportMittel
        AssistentType = pType
        lData = pListData
        LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()


        ' A "#" name is a SQL Server local temporary table, scoped to the session that created it.
        ' CREATE fails if it already exists there, so both return paths below drop it.
        ExecuteSQL("CREATE TABLE #IZ_TA (ID int PRIMARY KEY)")

        ' "AUTO" shows both pages, "TO" or "DC" shows one, and any other value shows neither.
        xtpTO.PageVisible = (pType = "TO" Or pType = "AUTO")
        xtpDC.PageVisible = (pType = "DC" Or pType = "AUTO")

        If xtpTO.PageVisible Then
            ucTa.Run(AssistentFrom, False)
            ' The delivery range is set after ucTa.Run and before any transport is created from
            ' the list.
            ucTa.DatumLieferVon = pDatumPlanVon
            ucTa.DatumLieferBis = pDatumPlanBis
            ' In AUTO mode, only entries whose Assistent is "TO" go to this page. Otherwise every
            ' entry in lData does.
            If pType = "AUTO" Then
                Dim lList As List(Of BririvoAssistentData) = lData.Select(Function(i) i).Where(Function(x) x.Assistent = "TO").ToList
                For i As Integer = 0 To lList.Count - 1
                    ucTa.CreateTransport(Id_TransportMittel, lList(i))
                Next
            Else
                For i As Integer = 0 To lData.Count - 1
                    ucTa.CreateTransport(Id_TransportMittel, lData(i))
                Next
            End If
            ' The prefill and refresh run once, after all entries have been added.
            ucTa.CustomPrefillDatasource()
            ucTa.RefreshTransAuft()

            xtcAssistant.SelectedTabPage = xtpTO
        End If

        If xtpDC.PageVisible Then
            ucDC.Run(AssistentFrom)
            ucDC.DatumLieferVon = pDatumPlanVon
            ucDC.DatumLieferBis = pDatumPlanBis
            ' Mirrors the TO branch: in AUTO mode, only entries with Assistent "DC" reach ucDC.
            If pType = "AUTO" Then
                Dim lList As List(Of BririvoAssistentData) = lData.Select(Function(i) i).Where(Function(x) x.Assistent = "DC").ToList
                For i As Integer = 0 To lList.Count - 1
                    ucDC.CreateAnlieferbestatig(Id_TransportMittel, lList(i))
                Next

            Else
                For i As Integer = 0 To lData.Count - 1
                    ucDC.CreateAnlieferbestatig(Id_TransportMittel, lData(i))
                Next
            End If

            ucDC.CustomPrefillDatasource()
            ucDC.RefreshAlieferbestatig()

            ' When both pages are visible, this leaves DC selected until the AUTO block below
            ' chooses again.
            xtcAssistant.SelectedTabPage = xtpDC
        End If

        ' In AUTO mode the TO page wins whenever ucTa has rows. If both controls are empty, Run
        ' returns False without loading layouts or showing the dialog, so F_Closing never runs on
        ' that path.
        If pType = "AUTO" Then
            If Not ucTa.IsEmpty Then
                xtcAssistant.SelectedTabPage = xtpTO
            ElseIf Not ucDC.IsEmpty Then
                xtcAssistant.SelectedTabPage = xtpDC

            Else
                ExecuteSQL("DROP TABLE #IZ_TA")
                Return False
            End If
        End If

        LoadFormDX(Me)

        If xtpTO.PageVisible Then
            ucTa.OnLoading()
            Dim m As New LanreTo.C_DxModel
            ' The layout key depends on type and source, so each pair keeps its own grid layout.
            ' The same key is used for saving in F_Closing.
            m.FormGridModelLoad(ucTa.gcTransAuft, getRelationName("TA"))
        End If

        If xtpDC.PageVisible Then
            ucDC.OnLoading()
            Dim m As New LanreTo.C_DxModel
            m.FormGridModelLoad(ucDC.gcDC, getRelationName("DC"))
        End If

        ' Clearing bolLoad just before ShowDialog lets bciCopyOnlyNullValue_CheckedChanged pass
        ' toggles through. While it is still True, that handler ignores them.
        bolRun = False
        bolLoad = False
        ShowDialog()
        ' ShowDialog blocks until the form closes, so the table is dropped only after the user is
        ' done.
        ExecuteSQL("DROP TABLE #IZ_TA")
        ' Or evaluates both sides, so the result is True if either control reports changes.
        Return (ucTa.IsChanged Or ucDC.IsChanged)
    End Function

    Private Function getRelationName(tbl As String) As String
        ' For example, "TA", "AUTO" and "X" give "BririvoAssitentGrid_TA_AUTO_X".
        Return String.Format("BririvoAssitentGrid_{0}_{1}_{2}", tbl, AssistentType, AssistentFrom)
    End Function

    ''' <summary>
    ''' Saves the form layout and the grid layout of every visible page, under the keys Run loaded
    ''' them from.
    ''' </summary>
    Private Sub F_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormDX(Me)
        Dim m As New LanreTo.C_DxModel

        If xtpTO.PageVisible Then
            m.FormGridModelSave(ucTa.gcTransAuft, getRelationName("TA"))
        End If

        If xtpDC.PageVisible Then
            m.FormGridModelSave(ucDC.gcDC, getRelationName("DC"))
        End If

    End Sub


    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the TO page runs ValidateTransportAuftrag and CheckAnlieferung before saving. If either
    ''' returns False, the GoTo skips both the save and the close. The DC page saves without any
    ''' check.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim Ok As Boolean = False
        If xtcAssistant.SelectedTabPage.Name = xtpTO.Name Then
            If Not ucTa.ValidateTransportAuftrag OrElse Not CheckAnlieferung() Then
                GoTo Exit_Function
            End If
            Ok = ucTa.SaveTA(False)
            If Ok Then
                ucTa.RefreshTransAuft()
            End If
        ElseIf xtcAssistant.SelectedTabPage.Name = xtpDC.Name Then
            Ok = ucDC.SaveDC(False)
            If Ok Then
                ucDC.RefreshAlieferbestatig()
            End If
        End If
        ' The form closes only when the save succeeded and both controls report empty after the
        ' refresh.
        If Ok And ucTa.IsEmpty And ucDC.IsEmpty Then
            Me.Close()
        End If
Exit_Function:
    End Sub

    ''' <summary>
    ''' Same flow as bbiSpeichern_ItemClick, except that True is passed to SaveTA or SaveDC.
    ''' </summary>
    Private Sub bbiSpeichernSenden_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernSenden.ItemClick
        Dim Ok As Boolean = False
        If xtcAssistant.SelectedTabPage.Name = xtpTO.Name Then
            If Not ucTa.ValidateTransportAuftrag OrElse Not CheckAnlieferung() Then
                GoTo Exit_Function
            End If
            Ok = ucTa.SaveTA(True)
            If Ok Then
                ucTa.RefreshTransAuft()
            End If
        ElseIf xtcAssistant.SelectedTabPage.Name = xtpDC.Name Then
            Ok = ucDC.SaveDC(True)
            If Ok Then
                ucDC.RefreshAlieferbestatig()
            End If
        End If
        If Ok And ucTa.IsEmpty And ucDC.IsEmpty Then
            Me.Close()
        End If
Exit_Function:
    End Sub

    ''' <summary>
    ''' The toggle reaches only the control on the selected page, so the other page keeps its
    ''' earlier setting.
    ''' </summary>
    Private Sub bciCopyOnlyNullValue_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles bciCopyOnlyNullValue.CheckedChanged
        If bolLoad Then
            Return
        End If
        If xtcAssistant.SelectedTabPage.Name = xtpTO.Name Then
            ucTa.ReplaceOnlyNullValues = bciCopyOnlyNullValue.Checked
        ElseIf xtcAssistant.SelectedTabPage.Name = xtpDC.Name Then
            ucDC.ReplaceOnlyNullValues = bciCopyOnlyNullValue.Checked
        End If
    End Sub

    Private Sub bbiCopyRow_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCopyRow.ItemClick
        If xtcAssistant.SelectedTabPage.Name = xtpTO.Name Then
            ucTa.CopyRowValues()
        ElseIf xtcAssistant.SelectedTabPage.Name = xtpDC.Name Then
            ucDC.CopyRowValues()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected grid rows from the selected page's DataTable by matching the GUID
    ''' column. It asks for confirmation first, and shows a message instead if nothing is selected.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If xtcAssistant.SelectedTabPage.Name = xtpTO.Name Then
            Dim strSelected As String = GetSelectedIDs(ucTa.gvTransAuft)
            If strSelected = "" Then
                Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
                Exit Sub
            End If
            Dim q As MsgBoxResult = Meldung("SI-GL-02", ucMssgBoxTyp.YesNo, "", "")
            If q = MsgBoxResult.Yes Then
                ' GetSelectedIDs joins the GUIDs with commas. Split undoes that, and the check
                ' below skips empty pieces.
                Dim lArrSelected As String() = Split(strSelected, ",")
                Dim isChanged As Boolean = False
                For i As Integer = 0 To lArrSelected.Length - 1
                    If lArrSelected(i) <> "" Then
                        Dim guid As String = lArrSelected(i)
                        ' The inner loop runs backwards, so removing row ii does not shift rows
                        ' that are still to be checked.
                        For ii As Integer = ucTa.datatableTA.Rows.Count - 1 To 0 Step -1
                            If ucTa.datatableTA.Rows(ii)("GUID").ToString = guid Then
                                isChanged = True
                                ucTa.datatableTA.Rows.Remove(ucTa.datatableTA.Rows(ii))
                            End If
                        Next
                    End If
                Next
                If isChanged Then
                    ' AcceptChanges also marks every other pending edit in the table as unchanged,
                    ' not only the removals.
                    ucTa.datatableTA.AcceptChanges()
                    ucTa.gvTransAuft.RefreshData()
                End If
                ' Deleting the last rows of both controls closes the assistant.
                If ucTa.IsEmpty And ucDC.IsEmpty Then
                    Me.Close()
                End If
            End If
        ElseIf xtcAssistant.SelectedTabPage.Name = xtpDC.Name Then
            ' Same deletion flow as the TO branch, applied to ucDC.datatableDC and gvDC.
            Dim strSelected As String = GetSelectedIDs(ucDC.gvDC)
            If strSelected = "" Then
                Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
                Exit Sub
            End If
            Dim q As MsgBoxResult = Meldung("SI-GL-02", ucMssgBoxTyp.YesNo, "", "")
            If q = MsgBoxResult.Yes Then
                Dim lArrSelected As String() = Split(strSelected, ",")
                Dim isChanged As Boolean = False
                For i As Integer = 0 To lArrSelected.Length - 1
                    If lArrSelected(i) <> "" Then
                        Dim guid As String = lArrSelected(i)
                        For ii As Integer = ucDC.datatableDC.Rows.Count - 1 To 0 Step -1
                            If ucDC.datatableDC.Rows(ii)("GUID").ToString = guid Then
                                isChanged = True
                                ucDC.datatableDC.Rows.Remove(ucDC.datatableDC.Rows(ii))
                            End If
                        Next
                    End If
                Next
                If isChanged Then
                    ucDC.datatableDC.AcceptChanges()
                    ucDC.gvDC.RefreshData()
                End If
                If ucTa.IsEmpty And ucDC.IsEmpty Then
                    Me.Close()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns the GUIDs of the selected data rows as one comma-separated string, for example "a,b"
    ''' when two rows are selected. It returns "" when nothing is selected.
    ''' </summary>
    Public Function GetSelectedIDs(gvMain As GridView) As String
        Dim strSelected As String = ""
        For i As Integer = 0 To gvMain.SelectedRowsCount - 1
            ' Negative handles belong to DevExpress group rows, which have no DataRow, so they are
            ' skipped.
            If gvMain.GetSelectedRows()(i) >= 0 Then
                strSelected = strSelected + If(strSelected = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("GUID")
            End If
        Next
        Return strSelected
    End Function

    ''' <summary>
    ''' Scans the TA rows and stops at the first one marked IST_ANLIEFERUNG that has no
    ''' ID_ANLIEFERBESTAETIGUNG. For that row it asks once and returns the user's Yes or No. If no
    ''' row matches, it returns True without asking.
    ''' </summary>
    Private Function CheckAnlieferung() As Boolean
        Dim Ok As Boolean = True
        For r As Integer = 0 To ucTa.datatableTA.Rows.Count - 1
            Dim dr As DataRow = ucTa.datatableTA.Rows(r)
            ' A DBNull ID also gives "" from ToString, so null and empty IDs are treated the same.
            If CBool(dr("IST_ANLIEFERUNG")) AndAlso dr("ID_ANLIEFERBESTAETIGUNG").ToString = "" Then
                Ok = (Meldung("SI-LG-04", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes)
                Exit For
            End If
            dr = Nothing
        Next
        Return Ok
    End Function


End Class
