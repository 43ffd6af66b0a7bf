' Opens the given XML file for import, loads it into mELDATXML and picks the two standard import
' models from the KU_UID value of table KA. It then collects every "table.column" name from the
' loaded tables after the first, fills the import grid and the list grid, and ticks each import
' row whose list name is not already present. Finally it restores the saved grid layout, reads the
' user's single-mode setting and shows the form.
Imports DevExpress.Utils
Imports DevExpress.Utils.Behaviors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Imports MidetorLocCore
Imports CalneRio
Imports LanviVo
Imports JalviVia

Partial Public Class F_Import_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub RunMDI(ByVal pFileName As String)
        Dim fs As FileStream
        Dim _ID_Model As Integer
        Dim dt As DataTable

        FileName = pFileName
        C_Loc.LoadFormStrings(Me, True)
        Dim FA As New C_FormAction(Me)
        FA.InitCustomActionMenu()

        ' The file is opened read-only and closed in the Finally, even when ReadXml throws.
        fs = New FileStream(FileName, FileMode.Open, FileAccess.Read)
        Try
            mELDATXML.ReadXml(fs)
        Finally
            fs.Close()
        End Try

        KuUid = SQLStr(mELDATXML, 0, "KA", "KU_UID")
        _ID_Model = 0
        _ID_Model = CInt(C_Uni.StandardModel_Import("IMPORT_IMPORTFHP", KuUid))
        InitModelle(_ID_Model)

        _ID_Model = CInt(C_Uni.StandardModel_Import("IMP_KOPF_IMPORTFHP", KuUid))
        InitKopfModelle(_ID_Model)

        ' The two fixed entries come first, and the file's column names follow in table order.
        alColName = New ArrayList From {"Fixtext", "Textbaustein"}

        ' The loop starts at 1, so the first table's columns are never added.
        For k As Integer = 1 To mELDATXML.Tables.Count - 1
            For j As Integer = 0 To mELDATXML.Tables(k).Columns.Count - 1
                If Not mELDATXML.Tables(k).Columns(j).ToString = "" Then
                    alColName.Add(mELDATXML.Tables(k).TableName & "." & mELDATXML.Tables(k).Columns(j).ColumnName)
                End If
            Next
        Next

        dt = New Data.DataTable
        dt.Columns.Add("CHK", GetType(Boolean))
        dt.Columns.Add("LISTE", GetType(String))
        dt.Columns.Add("ZIEL", GetType(String))
        dt.Columns.Add("LOS", GetType(String))
        dt.Columns.Add("ID_HAB_KOPF", GetType(Integer))
        dt.Columns.Add("ID_HAB_LOS_KOPF", GetType(Integer))
        dt.Columns.Add("GUID", GetType(String))

        FillJALVEVIA(dt)
        FilllvListenJALVEVIA()
        SetHabName()

        ' CHK becomes 0 only when LISTE matches a NAME in gvHAB, so empty names stay ticked; with
        ' LISTE "A" and names "A","B", CHK is 0.
        For i As Integer = 0 To gvImpFile.RowCount - 1
            Dim Liste As String = CStr(gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "LISTE"))
            Dim Exist As Boolean = False
            If Not Liste = "" Then
                For j As Integer = 0 To gvHAB.RowCount - 1
                    If Liste = gvHAB.GetRowCellValue(gvHAB.GetRowHandle(j), "NAME").ToString Then
                        Exist = True
                    End If
                Next
            End If
            gvImpFile.SetRowCellValue(gvImpFile.GetRowHandle(i), "CHK", IIf(Exist, 0, 1))
        Next

        bbiSettings.Visibility = BarItemVisibility.Always
        Me.Text = "JALVEVIA-Datenimport, Datenergänzung         " & Mid(FileName, InStrRev(FileName, "\") + 1)

        gvImpFile.BestFitColumns()

        ' Best-fit runs only when no saved layout could be loaded.
        If Not C_Position.LoadFormDX(Me, New GridControl() {gcHAB}) Then
            gvHAB.BestFitColumns()
        End If

        SetColumnCaption_Hab()

        bciEinzelstamm.Checked = C_LetzteWerte.getBitUser("IMPORT_JALVEVIA_MODUS_EINZEL", C_SharedData.ID_User)
        ' The flag is reset after all setup steps, so filling the grids does not leave it set.
        bolChange = False
        Me.Show()
    End Sub

    Private Sub gvMain1_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvImpFile.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub
End Class
