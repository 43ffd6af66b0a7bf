' Fills six read-only grids with upload data for the current header and lets the user preview,
' export, refresh and close them. RefreshData collects the distinct upload ids of all HAB rows
' under IdHabKopf. It looks first in JALVEVIA_ESTPRO_POS and, only if none are found there, in
' JALVEVIA_VDETAIL_IND, then binds each grid to the rows with those ids. The grid and tab page
' fields are shared by the loader, the print and export handlers, and Closing, which stores the
' grid layouts. The save, edit and delete members change no data; they return fixed values or
' IdHabKopf.
Imports DevExpress.XtraBars
Imports DorlaVex
Imports LanviVo
Imports JalviVia

Partial Public Class ucHabTabFHPdaten
    Inherits DevExpress.XtraEditors.XtraUserControl

    Implements IHabTabControls

    ''' <summary>
    ''' Always returns an empty DataTable. Its work is done by setting the six grids' DataSource.
    ''' The rows depend on IdHabKopf, and pIdItem does not enter any query, so the refresh button's
    ''' -1 reloads the same header.
    ''' </summary>
    Public Function RefreshData(pIdItem As Integer) As DataTable Implements IHabTabControls.RefreshData

        ' Comma-separated list of upload ids for the IN clauses. If it stays empty, the code takes
        ' the fallback or empty-grid branches below.
        Dim strKriteria = ""

        ' GROUP BY makes each upload id appear only once in the list.
        Dim dt = C_DATA.Table("Select ID_UPLOAD_FILES FROM JALVEVIA_ESTPRO_POS WHERE ID_HAB In (SELECT ID FROM HAB WHERE ID_HAB_KOPF = " & IdHabKopf & ") GROUP BY ID_UPLOAD_FILES")
        For i = 0 To dt.Rows.Count - 1
            ' A comma is added only after the first id, so ids 5 and 7 give "5,7".
            strKriteria = strKriteria & IIf(strKriteria = "", "", ",") & dt.Rows(i).Item(0).ToString
        Next
        dt = Nothing

        ' The _IND tables are read only when JALVEVIA_ESTPRO_POS has no upload ids for this header.
        If strKriteria = "" Then
            ' Same id query as above, but against the individual detail table.
            dt = C_DATA.Table("Select ID_UPLOAD_FILES FROM JALVEVIA_VDETAIL_IND WHERE ID_HAB In (SELECT ID FROM HAB WHERE ID_HAB_KOPF = " & IdHabKopf & ") GROUP BY ID_UPLOAD_FILES")
            For i = 0 To dt.Rows.Count - 1
                strKriteria = strKriteria & IIf(strKriteria = "", "", ",") & dt.Rows(i).Item(0).ToString
            Next
            dt = Nothing

            If strKriteria = "" Then
                ' WHERE 1=2 returns no rows but keeps each table's columns. The grids stay bound
                ' with their column layout and show no rows from an earlier header.
                gcJALVEVIA_ESTPRO_POS.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_ESTPRO_POS WHERE 1=2")
                gcJALVEVIA_KA.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_KA WHERE 1=2")
                gcJALVEVIA_KFR.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_KFR WHERE 1=2")
                gcJALVEVIA_KKU.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_KKU WHERE 1=2")
                gcJALVEVIA_KLI.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_KLI WHERE 1=2")
                gcJALVEVIA_SUPRO.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_SUPRO WHERE 1=2")
            Else
                ' In the fallback the position grid shows JALVEVIA_VDETAIL_IND and the SUPRO grid shows
                ' JALVEVIA_VGES_IND; the other four grids use their own _IND table.
                gcJALVEVIA_ESTPRO_POS.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_VDETAIL_IND WHERE ID_UPLOAD_FILES IN (" & strKriteria & ")")
                gcJALVEVIA_KA.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_KA_IND WHERE ID_UPLOAD_FILES IN (" & strKriteria & ")")
                gcJALVEVIA_KFR.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_KFR_IND WHERE ID_UPLOAD_FILES IN (" & strKriteria & ")")
                gcJALVEVIA_KKU.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_KKU_IND WHERE ID_UPLOAD_FILES IN (" & strKriteria & ")")
                gcJALVEVIA_KLI.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_KLI_IND WHERE ID_UPLOAD_FILES IN (" & strKriteria & ")")
                gcJALVEVIA_SUPRO.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_VGES_IND WHERE ID_UPLOAD_FILES IN (" & strKriteria & ")")
            End If
        Else
            ' Main branch: every grid reads its own base table, filtered by the collected ids.
            gcJALVEVIA_ESTPRO_POS.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_ESTPRO_POS WHERE ID_UPLOAD_FILES IN (" & strKriteria & ")")
            gcJALVEVIA_KA.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_KA WHERE ID_UPLOAD_FILES IN (" & strKriteria & ")")
            gcJALVEVIA_KFR.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_KFR WHERE ID_UPLOAD_FILES IN (" & strKriteria & ")")
            gcJALVEVIA_KKU.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_KKU WHERE ID_UPLOAD_FILES IN (" & strKriteria & ")")
            gcJALVEVIA_KLI.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_KLI WHERE ID_UPLOAD_FILES IN (" & strKriteria & ")")
            gcJALVEVIA_SUPRO.DataSource = C_DATA.Table("SELECT * FROM JALVEVIA_SUPRO WHERE ID_UPLOAD_FILES IN (" & strKriteria & ")")
        End If

        Return New DataTable()
    End Function

    Public Sub ValueData() Implements IHabTabControls.ValueData

    End Sub

    Public Sub EnableButtons(Value As Boolean) Implements IHabTabControls.EnableButtons

    End Sub

    Public Sub ActionEditCancel() Implements IHabTabControls.ActionEditCancel

    End Sub

    ''' <summary>
    ''' Saves the layout of all six grids through C_Position and returns True, so closing always
    ''' goes ahead.
    ''' </summary>
    Public Function Closing() As Boolean Implements IHabTabControls.Closing
        C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcJALVEVIA_ESTPRO_POS, gcJALVEVIA_KA, gcJALVEVIA_KFR, gcJALVEVIA_KKU, gcJALVEVIA_KLI, gcJALVEVIA_SUPRO})
        Return True
    End Function

    ''' <summary>
    ''' Nothing is written; the header id is returned as the save result.
    ''' </summary>
    Public Function ActionSave() As Integer Implements IHabTabControls.ActionSave
        Return IdHabKopf
    End Function

    Public Function ActionEdit(isNew As Boolean) As Boolean Implements IHabTabControls.ActionEdit
        Return False
    End Function

    Public Function ActionDelete() As Boolean Implements IHabTabControls.ActionDelete
        Return True
    End Function

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        Dim gc As New DevExpress.XtraGrid.GridControl

        ' The Name of the selected tab page decides which grid is printed. Select Case True runs
        ' the first Case whose comparison is true.
        Dim strSelectTab As String = CType(xtcJALVEVIADaten.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name

        Select Case True
            Case strSelectTab = xtpJALVEVIA_ESTPRO_POS.Name
                gc = gcJALVEVIA_ESTPRO_POS
            Case strSelectTab = xtpJALVEVIA_SUPRO.Name
                gc = gcJALVEVIA_SUPRO
            Case strSelectTab = xtpJALVEVIA_KA.Name
                gc = gcJALVEVIA_KA
            Case strSelectTab = xtpJALVEVIA_KKU.Name
                gc = gcJALVEVIA_KKU
            Case strSelectTab = xtpJALVEVIA_KLI.Name
                gc = gcJALVEVIA_KLI
            Case strSelectTab = xtpJALVEVIA_KFR.Name
                gc = gcJALVEVIA_KFR
            ' Any tab not listed here ends the handler without a preview.
            Case Else
                Exit Sub

        End Select

        ' The preview title is the control's Text, six spaces, then the selected tab's caption.
        C_PrintXtra.DruckPreview(gc, Me.Text + "      " + CType(xtcJALVEVIADaten.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Text, 1)
    End Sub

    ''' <summary>
    ''' One handler serves all seven export buttons. The clicked item is passed to c_grid.Export
    ''' together with the grid and view of the active tab.
    ''' </summary>
    Private Sub bbiExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick

        Dim gc As New DevExpress.XtraGrid.GridControl
        Dim gv As New DevExpress.XtraGrid.Views.Grid.GridView
        Dim strSelectTab As String = CType(xtcJALVEVIADaten.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name

        Select Case True
            Case strSelectTab = xtpJALVEVIA_ESTPRO_POS.Name
                gc = gcJALVEVIA_ESTPRO_POS
                gv = gvJALVEVIA_ESTPRO_POS
            Case strSelectTab = xtpJALVEVIA_SUPRO.Name
                gc = gcJALVEVIA_SUPRO
                gv = gvJALVEVIA_SUPRO
            Case strSelectTab = xtpJALVEVIA_KA.Name
                gc = gcJALVEVIA_KA
                gv = gvJALVEVIA_KA
            Case strSelectTab = xtpJALVEVIA_KKU.Name
                gc = gcJALVEVIA_KKU
                gv = gvJALVEVIA_KKU
            Case strSelectTab = xtpJALVEVIA_KLI.Name
                gc = gcJALVEVIA_KLI
                gv = gvJALVEVIA_KLI
            Case strSelectTab = xtpJALVEVIA_KFR.Name
                gc = gcJALVEVIA_KFR
                gv = gvJALVEVIA_KFR
            Case Else
                Exit Sub

        End Select

        c_grid.Export(gc, gv, e.Item)

    End Sub

    Private Sub bbiAktualisieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAktualisieren.ItemClick
        ' Reloads all six grids for the current header.
        RefreshData(-1)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        ' OnButtonCloseClickEvent is the backing field Visual Basic creates for the
        ' OnButtonCloseClick event. It is Nothing when no handler is attached, and then the parent
        ' form is closed directly; ?. skips that call when there is no parent form.
        If Me.OnButtonCloseClickEvent IsNot Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            Me.ParentForm?.Close()
        End If
    End Sub

End Class
