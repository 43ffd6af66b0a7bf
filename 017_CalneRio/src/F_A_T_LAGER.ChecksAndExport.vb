' Checks the short code and ID typed into the edit fields for duplicates in T_LAGER whenever
' either field changes, then shows an error and puts focus back on the field. It also connects
' gvMain to grid export, print preview and double-click editing, and fills uchLagerGruppe and
' uchME from SQL queries. Both duplicate checks leave out the focused row's own ID unless
' bbiNeu.Tag is "NEW", so a record being edited does not clash with itself.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ObraBex
Imports LanviVo
Imports DorlaVex
Imports DevExpress.XtraGrid.Views.Base
Imports JalviVia
Imports System.Drawing.Printing


Partial Public Class F_A_T_LAGER
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Deklarationen"

#End Region
    ''' <summary>
    ''' Returns True when another row has the same KURZ and UNZULASSIG flag. The COUNT is turned
    ''' into a Boolean, so any count above zero counts as a clash: for example, 2 matches gives
    ''' True.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        UniqueKurz = False
        ' With an empty field or no focused row there is nothing to compare, so the result stays
        ' False.
        If (ucnNummer.Value = "" Or gvMain.FocusedRowHandle < 0) Then Exit Function

        Dim rowCount As Int32 = 0
        ' Single quotes are doubled, so an entry like A'B becomes 'A''B' in the SQL text.
        rowCount = DorlaVex.C_Data.Table("SELECT COUNT(T_LAGER.NUMMER) AS POCET " _
                                & "FROM T_LAGER " _
                                & "WHERE T_LAGER.KURZ = '" & ucnNummer.Value.Replace("'", "''") & "' " _
                                & "AND T_LAGER.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) _
                                & IIf(bbiNeu.Tag = "NEW", "", " AND T_LAGER.ID <> " & gvMain.GetDataRow(gvMain.FocusedRowHandle)("ID").ToString)).Rows(0).Item("POCET")

        UniqueKurz = rowCount
    End Function

    Private Sub ucnNummer_ValueChanged() Handles ucnNummer.ValueChanged
        If UniqueKurz() Then
            LanviVo.C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Fehler, "", "")
            ucnNummer.Focus()
        End If
    End Sub
    Private Function UniqueID() As Boolean
        UniqueID = False
        If (ucnID.Value = "" Or gvMain.FocusedRowHandle < 0) Then Exit Function

        Dim rowCount As Integer = 0
        Dim idValue As Long
        ' Non-numeric input counts as no duplicate, and parsing to Long means only a number goes
        ' into the query.
        If Not Long.TryParse(ucnID.Value, idValue) Then Exit Function

        rowCount = DorlaVex.C_Data.Table("SELECT COUNT(T_LAGER.ID) AS POCET  " _
                                                    & "FROM T_LAGER  " _
                                                    & "WHERE T_LAGER.ID =" & idValue.ToString _
                                                    & IIf(bbiNeu.Tag = "NEW", "", " AND T_LAGER.ID <> " & gvMain.GetDataRow(gvMain.FocusedRowHandle)("ID").ToString)).Rows(0).Item("POCET")
        UniqueID = rowCount
    End Function

    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            LanviVo.C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
            ucnID.Focus()
        End If
    End Sub
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles _
       bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick,
       bbiExportToText.ItemClick, bbiExportToHTML.ItemClick, bbiExportToXLS.ItemClick,
       bbiExportToXLSX.ItemClick

        ' The clicked item is passed on, which lets one handler serve all seven export buttons.
        LanviVo.c_grid.Export(gcMain, gvMain, e.Item)
    End Sub


    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        C_PrintXtra.DruckPreview(gcMain, Me.Text, 1)

    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvMain_DoubleClick(sender As Object, e As System.EventArgs) Handles gvMain.DoubleClick
        ' A double-click starts editing only when the edit button is both enabled and visible.
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Dim ptGridControl As System.Drawing.Point = view.GridControl.PointToClient(Control.MousePosition)
            Dim hi As GridHitInfo = view.CalcHitInfo(ptGridControl)
            ' Double-clicks on headers or empty grid space are ignored.
            If hi.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub
    Private Sub gvMain_RowCountChanged(sender As Object, e As System.EventArgs) Handles gvMain.RowCountChanged
        ' This calls gvMain_FocusedRowChanged with Nothing as its event arguments, so that handler
        ' must cope with a null argument.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvMain_FocusedRowChanged(gvMain, Nothing)
        End If

    End Sub

#Region "Sqls"

    Private Sub uchLagerGruppe_ValueDataSource() Handles uchLagerGruppe.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchLagerGruppe, "SELECT ID,KURZ FROM T_LAGERGRUPPE WHERE UNZULASSIG = 0 ORDER BY LDNR")
    End Sub

    Private Sub uchME_ValueDataSource() Handles uchME.ValueDataSource
        ' Lists units that have any one of the six flag columns set to 1.
        LanviVo.C_Comm.uchSQL(uchME, "SELECT ID,KURZ,LANG FROM T_ME WHERE T_ME.FM = 1 OR T_ME.ATTO = 1 OR T_ME.LUTRO = 1 OR T_ME.MWH = 1 OR T_ME.RM = 1 OR T_ME.SRM=1 ORDER BY LDNR")
    End Sub

#End Region

End Class
