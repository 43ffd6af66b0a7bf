' Event handlers for a goods search ribbon form. Selecting by ribbon button or double click sets
' bAusWahl and closes the form, while other menu items export or print the gvWaren grid. On
' closing, the tags of the checked groups are saved per user and the grid layout is saved.
' Checking a group reloads the grid, and activation reloads it when the MDI helper reports a
' change.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports LanreTo
Imports WfpNGgen
Imports JaldeRio
Partial Public Class F_WarenLiefer_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Builds a SQL expression of the form NUMMER - KURZBEZEICHNUNG for the given table alias,
    ''' which is inserted unquoted.
    ''' </summary>
    Private Function SQL_ADR_Name(adr_tbl_name As String) As String
        'bAdrNames_Kombi oder bAdrNames
        Return $"{adr_tbl_name}.NUMMER + ' - ' + {adr_tbl_name}.KURZBEZEICHNUNG "

    End Function

    ''' <summary>
    ''' Chooses a text from colString by field prefix (LI_ or LW_). Any other field gets an empty
    ''' prefix, so the result is a single space.
    ''' </summary>
    Private Function AddLogistikSufix(fieldName As String) As String
        Dim strSufix As String = ""
        If fieldName.StartsWith("LI_") Then
            strSufix = colString.Item("2423")
        ElseIf fieldName.StartsWith("LW_") Then
            strSufix = colString.Item("2853")
        End If
        Return Trim(strSufix) & " "

    End Function

#Region "Form"
#End Region ' Form


#Region "Events"


#Region "Menu"

    Private Sub bbiAuswahl_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        With gvWaren
            ' With no selected row the form stays open and bAusWahl is left unchanged.
            If .SelectedRowsCount = 0 Then Exit Sub

            ' The flag is set before Close, so it is already true when FormClosing runs.
            bAusWahl = True
            Me.Close()
        End With
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiexportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        c_grid.Export(gcWaren, gvWaren, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcWaren, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(System.Windows.Forms.Control.MousePosition)
    End Sub


#End Region ' Menu


#Region "Grid"

    Private Sub gvWaren_DoubleClick(sender As Object, e As EventArgs) Handles gvWaren.DoubleClick
        ' Routes through the same selection handler, including its empty-selection check.
        bbiAuswahl.PerformClick()
    End Sub

#End Region ' Grid


    Private Sub F_Waren_Suchen_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Gruppierungen speichern
        Dim strErstellung As String = ""
        ' Collects the Tag of each checked group as a comma list. For example, tags A and C give
        ' "A,C", and nothing checked gives an empty string.
        For q As Integer = 0 To clbcWarenGr.Items.Count - 1
            ' CheckState is tested as a Boolean, so any nonzero state counts as checked.
            If clbcWarenGr.Items(q).CheckState Then
                strErstellung &= IIf(strErstellung = "", "", ",") & CType(clbcWarenGr.Items(q).Value, MyList).Tag
            End If
        Next

        c_LetzteWerte.setTextUser("WarenBRIRIVO_GR", strErstellung, C_SharedData.ID_User)
        C_Position.SaveFormDX(Me, {gcWaren})
    End Sub

    Private Sub F_Waren_Suchen_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim fpos As Integer
        ' The row found by display text in the ID column is scrolled to the top.
        fpos = gvWaren.LocateByDisplayText(0, gvWaren.Columns.Item("ID"), IdWarenKatalog)
        gvWaren.TopRowIndex = fpos
    End Sub

    Private Sub gvWaren_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvWaren.BeforeLeaveRow
        ' Verlassen der Zeile verhindern
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub clbcWarenGr_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles clbcWarenGr.ItemCheck
        RefreshGrid("")
        EnableButtons(True)
    End Sub

    Private Sub F_Waren_Gr_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim strMessage As String = ""
        ' The grid is reloaded only when a change is reported for this form's name, and the
        ' returned message is passed on.
        If c_mdi.MDICloseWithChange(Me.Name, strMessage) Then
            RefreshGrid(strMessage)
        End If
    End Sub

#End Region
End Class
