' Lets the user choose the second grid's columns. The numeric ids of the visible columns are read
' from their tags and passed to a column-selection dialog. If the dialog confirms, the ids are
' stored in the grid's tag as a semicolon-separated list and the grid is rebuilt.
Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Zustand"
#End Region

    Private Sub bbiLv2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLvSpaltenAusgewahlte.ItemClick
        If bolReadOnly Then Exit Sub

        Dim al As New ArrayList
        For z As Int32 = 0 To gvIZ2.VisibleColumns.Count - 1
            ' The id is the text after the first underscore, so a tag of "x_12" gives 12.
            al.Add(Convert.ToInt32(Mid(gvIZ2.VisibleColumns(z).Tag, InStr(gvIZ2.VisibleColumns(z).Tag, "_") + 1)))
        Next z

        Dim frm As New CalneRio.F_ColumnSelect
        If frm.Run(Me.TypIZ, al, Me.cbMain, Me.bbiLvSpaltenAusgewahlte.Caption, "") Then
            bolChange = True 'Beobachtung, ein Wert wurde geändert
            gvIZ2.Tag = ""
            For z As Int32 = 0 To al.Count - 1
                gvIZ2.Tag = gvIZ2.Tag & IIf(gvIZ2.Tag = "", "", ";") & al(z)
            Next z
            gvIZ2.Columns.Clear()
            RefreshListView2()
            ' The check box stays ticked only while both grids hold an identical column list.
            bciSpaltenWieOben.Checked = gvIZ2.Tag = gvIZ.Tag
            InitZwischenSumme()
        End If
        frm.Dispose()
    End Sub

    Private Sub RowsAdd(Optional pAllDaten As Boolean = False)
        ' The parameterless call passes 0 as the second argument.
        RowsAdd(pAllDaten, 0)
    End Sub

End Class
