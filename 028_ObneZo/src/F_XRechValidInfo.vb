' Shows validation results as a modal dialog: Run copies each error item into a grid row with a
' type label, an error flag and an icon, and opens an HTML report in a WebView2 tab when the
' report file exists. Without a report the tab header is hidden, so only the grid is seen. The
' form's position is loaded before ShowDialog and saved on closing. Run returns True only when the
' Weiter button closed the dialog. The grid's row preview is drawn by hand as the row's icon
' followed by the field name.
Imports DevExpress.Utils
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports MidetorLocCore

Public Class F_XRechValidInfo
    ''' <summary>
    ''' Reset to False before ShowDialog and set True only by bbiWeiter, so closing any other way
    ''' makes Run return False.
    ''' </summary>
    Private bolRun As Boolean

    Public Function Run(pValidationResult As CalneRio.XrechValidationResult) As Boolean

        'Anpassen der Sprache
        C_Loc.LoadFormStrings(Me, True)

        '#Daten aufbauen aus XrechValidationResult
        Dim tbl = New DataTable
        tbl.Columns.Add("TEXT")
        tbl.Columns.Add("FIELD")
        tbl.Columns.Add("TYP")
        tbl.Columns.Add("IS_ERROR", GetType(Boolean))
        tbl.Columns.Add("ICON", GetType(DevExpress.Utils.Svg.SvgImage))
        ' One grid row per error item; an empty list leaves the grid empty.
        For i As Integer = 0 To pValidationResult.ErrorItems.Count - 1
            Dim row As DataRow = tbl.NewRow()
            row("TEXT") = pValidationResult.ErrorItems(i).Text
            row("FIELD") = pValidationResult.ErrorItems(i).FieldName
            ' TYP holds only the display label, while IS_ERROR keeps the flag as a Boolean.
            row("TYP") = If(pValidationResult.ErrorItems(i).IsError, "Fehler", "Warnung")
            row("IS_ERROR") = pValidationResult.ErrorItems(i).IsError
            If pValidationResult.ErrorItems(i).IsError Then
                ' The icon is stored in the row because CustomDrawRowPreview reads it back from
                ' the ICON column.
                row("ICON") = svgImageSmall.Item("Security_WarningCircled1")
            Else
                row("ICON") = svgImageSmall.Item("Warning")
            End If
            tbl.Rows.Add(row)
        Next
        gcData.DataSource = tbl

        '#Report anzeigen
        Dim webViewerCreated As Boolean = False
        ' With an empty path or a missing file no viewer is added and the report tab stays empty.
        If pValidationResult.HtmlReportPath <> "" AndAlso IO.File.Exists(pValidationResult.HtmlReportPath) Then
            Try
                Dim webView As New Microsoft.Web.WebView2.WinForms.WebView2() With {
                    .Dock = DockStyle.Fill
                }
                ' Uri needs an absolute path, so a relative report path is resolved against the
                ' current directory first.
                Dim fullPath As String = IO.Path.GetFullPath(pValidationResult.HtmlReportPath)
                Dim fileUri As New Uri(fullPath)
                webView.Source = fileUri
                xtpReport.Controls.Add(webView)
                webViewerCreated = True
            Catch ex As Exception
                'Fehler beim Laden des Berichts
                webViewerCreated = False
            End Try
        End If

        'Wenn kein Bericht angezeigt wird, dann Kopfzeile ausblenden
        xtcMain.ShowTabHeader = If(webViewerCreated, DevExpress.Utils.DefaultBoolean.True, DevExpress.Utils.DefaultBoolean.False)

        'Form öffnen
        C_Position.LoadFormDX(Me)

        ' Reset here so a value from an earlier Run does not carry over.
        bolRun = False
        ShowDialog()

        Run = bolRun
    End Function

    Private Sub F_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, including the close button and the Weiter button.
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub UpdateColors()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportToXLSX.ItemClick
        c_grid.Export(gcData, gvData, e.Item)
    End Sub

    Private Sub gvData_CalcPreviewText(sender As Object, e As CalcPreviewTextEventArgs) Handles gvData.CalcPreviewText
        Dim view As GridView = gvData
        Dim row As DataRow = view.GetDataRow(e.RowHandle)
        e.PreviewText = String.Format("Field :{0}", row("FIELD").ToString())
    End Sub

    Private Sub gvData_CustomDrawRowPreview(sender As Object, e As RowObjectCustomDrawEventArgs) Handles gvData.CustomDrawRowPreview
        Dim view As GridView = gvData
        Dim textMargin As Integer = 5
        Dim scaleFactor As Double = 1

        ' Calculate the image height based on the aspect ratio
        Dim newImageHeight As Integer = CInt((e.Bounds.Height - 2 * textMargin) * scaleFactor)

        ' Increase the left boundary of the text area to create a space between the image and text
        Dim newLayoutBounds As Rectangle = e.Bounds
        ' With a preview height of 30 the icon is (30 - 2*5) = 20 px square, and the text starts
        ' 20 + 15 = 35 px right of the bounds.
        newLayoutBounds.X += newImageHeight + 3 * textMargin ' Increase to allow space for the image and margin
        newLayoutBounds.Width -= newImageHeight + 3 * textMargin ' Adjust to ensure text doesn't overlap the image

        ' Centres the icon vertically: (30 - 20) / 2 puts it 5 px below the top.
        Dim pt As New Point(e.Bounds.X + textMargin, CInt(e.Bounds.Y + (e.Bounds.Height - newImageHeight) / 2))

        ' Draw the image of the data row
        Dim svg As DevExpress.Utils.Svg.SvgImage = CType(view.GetDataRow(e.RowHandle)("ICON"), DevExpress.Utils.Svg.SvgImage)
        Dim imageLayoutBounds As New Rectangle(pt, New Size(newImageHeight, newImageHeight))
        e.Cache.DrawSvgImage(svg, imageLayoutBounds, Nothing)

        ' Draw the text
        Dim previewText As String = view.GetRowPreviewDisplayText(e.RowHandle)
        Dim sz As SizeF = e.Cache.CalcTextSize(previewText, e.Appearance.Font, newLayoutBounds.Width)
        ' Centres the measured text block vertically in the preview area, just as the icon is
        ' centred.
        Dim posY As Integer = CInt(e.Bounds.Y + (e.Bounds.Height - sz.Height) / 2)
        newLayoutBounds.Y = posY
        newLayoutBounds.Height = CInt(sz.Height)
        e.Appearance.DrawString(e.Cache, previewText, newLayoutBounds)

        ' Stops the grid's default preview painting, so the text is not drawn a second time.
        e.Handled = True
    End Sub

    Private Sub gvData_MeasurePreviewHeight(sender As Object, e As RowHeightEventArgs) Handles gvData.MeasurePreviewHeight
        ' A fixed preview height; the icon size in CustomDrawRowPreview is derived from it.
        e.RowHeight = 30
    End Sub

    Private Sub bbiWeiter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiWeiter.ItemClick
        bolRun = True
        Close()
    End Sub

End Class
