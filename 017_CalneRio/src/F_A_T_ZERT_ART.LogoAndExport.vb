' Adds ID validation, grid export and print preview, logo loading and grid mouse handling to the
' F_A_T_ZERT_ART ribbon form. A change in ucnID triggers UniqueID, which counts the T_ZERT_ART
' rows with that ID and shows an error when another row already has it. The logo is read from a
' chosen file as bytes into peZertLogo. Double-clicking a row starts the edit button's action, and
' a change in row count reruns the focused-row handler.
Option Strict Off
Option Explicit On

Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex

Partial Public Class F_A_T_ZERT_ART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns True when the ID is already taken. The COUNT result is converted to Boolean, so any
    ''' nonzero count means a clash.
    ''' </summary>
    Private Function UniqueID() As Boolean

        UniqueID = False
        ' An empty ID or no focused row yields False, so no duplicate error is shown.
        If ucnID.Value = "" Or gvZertArt.FocusedRowHandle < 0 Then Exit Function

        Dim strSQL As String

        ' When creating a record, every row counts. When editing, the focused row's own ID is
        ' excluded, so an unchanged ID is not flagged. For example, editing the row with ID 5 and
        ' keeping 5 gives WHERE ID = 5 AND ID <> 5, a count of 0, and False.
        If bbiNeu.Tag = "NEW" Then
            strSQL = ""
        Else
            strSQL = " AND T_ZERT_ART.ID <> " & gvZertArt.GetDataRow(gvZertArt.FocusedRowHandle)("ID").ToString
        End If

        '-- Wert überprüfen
        UniqueID = C_Data.Table("SELECT COUNT(T_ZERT_ART.ID) AS POCET FROM T_ZERT_ART WHERE T_ZERT_ART.ID = " & ucnID.Value & strSQL).Rows(0)("POCET")

    End Function

    Private Sub ucnZertID_ValueChanged() Handles ucnID.ValueChanged

        If UniqueID() Then

            ' Focus returns to the ID field so the user can correct the duplicate.
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.consError, "", "")
            ucnID.Focus()

        End If

    End Sub

    ''' <summary>
    ''' One handler serves all seven export buttons. The clicked item is passed on together with the
    ''' grid control and view.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportTotext.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick

        c_grid.Export(gcZertArt, gvZertArt, e.Item)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        C_PrintXtra.DruckPreview(gcZertArt, Me.Text, 1)

    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick

        pmExport.ShowPopup(MousePosition)

    End Sub

    ''' <summary>
    ''' Reads the whole selected file into a byte array and puts it into peZertLogo. Nothing changes
    ''' if the dialog is cancelled.
    ''' </summary>
    Private Sub bbiLogoAdr_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogoAdd.ItemClick

        Dim fs As FileStream
        Dim br As BinaryReader
        Dim fInfo As FileInfo
        Dim Bild() As Byte

        ' Nur wenn Datei ausgewählt wird
        If ofdDatei.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Datei oeffnen
            fs = New FileStream(ofdDatei.FileName, FileMode.Open, FileAccess.Read)
            br = New BinaryReader(fs)
            ' Infos über Datei ermitteln
            fInfo = New FileInfo(ofdDatei.FileName)
            ' kopieren in gewünschte Bytefeld
            ReDim Bild(CInt(fInfo.Length))
            Bild = br.ReadBytes(CInt(fInfo.Length))
            ' Dateien wieder schließen
            br.Close()
            fs.Close()

            peZertLogo.EditValue = Bild
        End If

    End Sub

    Private Sub bbiLogoDel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogoDel.ItemClick

        peZertLogo.EditValue = Nothing

    End Sub

    Private Sub gvZertArt_DoubleClick(sender As Object, e As EventArgs) Handles gvZertArt.DoubleClick

        ' A double-click edits only while the edit button is both enabled and shown.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim gid As GridHitInfo
            Dim point As Point
            Dim gView As GridView
            gView = CType(sender, GridView)
            ' MousePosition is in screen coordinates, so it is converted to grid coordinates
            ' before hit testing. Only hits inside a row start editing, not hits on headers or
            ' empty space.
            point = gView.GridControl.PointToClient(MousePosition)
            gid = gView.CalcHitInfo(point)
            If gid.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If

    End Sub

    ''' <summary>
    ''' sender is used late-bound under Option Strict Off. When the focused row still has a data
    ''' row, the focused-row handler is rerun with no event arguments.
    ''' </summary>
    Private Sub gvZertArt_RowCountChanged(sender As Object, e As EventArgs) Handles gvZertArt.RowCountChanged

        '-- Focus ändern in der 2. Grid
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvZertArt_FocusedRowChanged(gvZertArt, Nothing)

    End Sub

End Class
