' Fills four lookup fields (uchObrinoMassnahme, uchNA, uchKalamitat, uchQuasator) with the values
' shared by a set of HAB rows, and wires grid and tab events that trigger refreshes. RefreshData
' first clears every field and warning image. It then builds a filter from the focused row of one
' grid, or from IdHabKopf, and loads the matching HAB rows with their lookup texts. SetUchField
' reduces each lookup column to either one common value, which fills the field, or a semicolon
' list, which becomes the tooltip of a visible warning image. Each checkbox is enabled only while
' its field is empty, and the ValueChanged handlers keep that rule after user edits.
Imports DevExpress.XtraEditors
Imports System.Linq
Partial Public Class F_HAB_Natural
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pActionByRef picks the filter source: "STAMM", "LOS" or "POLTER" use the focused grid row,
    ''' and "LISTE" uses IdHabKopf. An unknown action, or a grid with no focused row, exits after
    ''' the clearing loops, so all fields stay empty and all images stay hidden.
    ''' </summary>
    Private Sub RefreshData(ByRef pActionByRef As String)

        'Alle Linkfelder leeren
        For Each uch As ObraBex.ucHelp In {uchObrinoMassnahme, uchNA, uchKalamitat, uchQuasator}
            uch.ValueID = ""
            uch.Value = ""
            uch.ValueLong = ""
        Next
        'Alle Bilder Verstecken
        For Each pie As PictureEdit In {imgObrinoMassnahme, imgNA, imgKalamitat, imgQuasator}
            pie.Visible = False
            pie.ToolTip = ""
        Next

        Dim MyWHERE As String = ""
        Select Case pActionByRef
            Case "STAMM"
                If gvHabdaten.FocusedRowHandle >= 0 Then
                    ' A "0" is put in front of the cell text. An ID of 42 gives "HAB.ID = 042",
                    ' which compares as 42, and an empty cell gives "HAB.ID = 0".
                    MyWHERE = "HAB.ID = 0" & gvHabdaten.GetFocusedRowCellValue("ID")
                Else
                    Exit Sub
                End If
            Case "LOS"
                If gvLosdaten.FocusedRowHandle >= 0 Then
                    MyWHERE = "HAB.ID_LOS_KOPF = 0" & gvLosdaten.GetFocusedRowCellValue("ID")
                Else
                    Exit Sub
                End If
            Case "POLTER"
                If gvPolterdaten.FocusedRowHandle >= 0 Then
                    MyWHERE = "HAB.ID_POLTER = 0" & gvPolterdaten.GetFocusedRowCellValue("ID")
                Else
                    Exit Sub
                End If
            Case "LISTE"
                MyWHERE = "HAB.ID_HAB_KOPF = 0" & IdHabKopf
            Case Else
                Exit Sub
        End Select

        ' The interpolation holes only insert fixed column names. The LEFT JOINs keep HAB rows
        ' whose lookup ID has no match, so those rows come back with null text columns. Quasator
        ' has only a long text, which SetUchField receives as its name field.
        Dim dtHab As DataTable = DorlaVex.C_Data.Table($"SELECT {"HAB.ID"},{"HAB.ID_OBRINO_KOPF"}, " & _
            $"OBRINO_KOPF.NAME OBRINO_KOPF_KURZ , OBRINO_KOPF.BEMERKUNG  OBRINO_KOPF_LANG," & _
            $"{"HAB.ID_T_NA"},T_NA.KURZ AS T_NA_KURZ,T_NA.LANG AS T_NA_LANG,{"HAB.ID_T_KALAMITAET"},T_KALAMITAET.KURZ AS T_KALAMITAET_KURZ,T_KALAMITAET.LANG AS T_KALAMITAET_LANG,{"HAB.ID_T_QUASATOR"},T_QUASATOR.LANG AS T_QUASATOR_LANG " & _
            $"FROM HAB " & _
            $"LEFT JOIN OBRINO_KOPF ON  OBRINO_KOPF.ID = HAB.ID_OBRINO_KOPF " & _
            $"LEFT JOIN T_KALAMITAET ON T_KALAMITAET.ID = HAB.ID_T_KALAMITAET " & _
            $"LEFT JOIN T_NA ON T_NA.ID = HAB.ID_T_NA " & _
            $"LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = HAB.ID_T_QUASATOR " & _
            $"WHERE  {MyWHERE} ORDER BY HAB.ID")

        Dim Msg As String = ""

        ' An empty result means at most one distinct ID among the rows. Any other result lists the
        ' differing values, and the image shows that list as its tooltip.
        Msg = SetUchField(uchObrinoMassnahme, dtHab, "ID_OBRINO_KOPF", "OBRINO_KOPF_KURZ", "OBRINO_KOPF_LANG")
        If Msg <> "" Then
            imgObrinoMassnahme.Visible = True
            imgObrinoMassnahme.ToolTip = Msg
        End If

        Msg = SetUchField(uchNA, dtHab, "ID_T_NA", "T_NA_KURZ", "T_NA_LANG")
        If Msg <> "" Then
            imgNA.Visible = True
            imgNA.ToolTip = Msg
        End If

        Msg = SetUchField(uchKalamitat, dtHab, "ID_T_KALAMITAET", "T_KALAMITAET_KURZ", "T_KALAMITAET_LANG")
        If Msg <> "" Then
            imgKalamitat.Visible = True
            imgKalamitat.ToolTip = Msg
        End If

        Msg = SetUchField(uchQuasator, dtHab, "ID_T_QUASATOR", "T_QUASATOR_LANG", "")
        If Msg <> "" Then
            imgQuasator.Visible = True
            imgQuasator.ToolTip = Msg
        End If

        ' Checkboxes are reset on every refresh. They are then enabled only where the field stayed
        ' empty, which happens when rows disagree, have no ID, or no rows matched.
        uccObrinoMassnahme.ValueChecked = False
        uccNA.ValueChecked = False
        uccKalamitat.ValueChecked = False
        uccQuasator.ValueChecked = False

        uccObrinoMassnahme.Enabled = uchObrinoMassnahme.Value = ""
        uccNA.Enabled = uchNA.Value = ""
        uccKalamitat.Enabled = uchKalamitat.Value = ""
        uccQuasator.Enabled = uchQuasator.Value = ""

    End Sub

    ''' <summary>
    ''' The result is "" when there are no rows or exactly one distinct ID, and the field is filled
    ''' only if that ID is not 0. With more than one distinct ID, the field is left empty and the
    ''' result is the joined "Name Tag" texts.
    ''' </summary>
    Private Function SetUchField(pUch As ObraBex.ucHelp, pDtSource As DataTable, pFieldvalueID As String, _
                                 pFieldvalue As String, pFieldvalueLong As String) As String
        SetUchField = ""
        If pDtSource.Rows.Count > 0 Then
            Dim MyAll As New List(Of CalbeTra.MyList)
            For i = 0 To pDtSource.Rows.Count - 1
                ' An empty or null name becomes Leer and an empty or null ID becomes 0. The tag is
                ' left empty when no long-text column name is given.
                MyAll.Add(New CalbeTra.MyList(If(pDtSource.Rows(i).Item(pFieldvalue).ToString() = "", Leer, pDtSource.Rows(i).Item(pFieldvalue).ToString),
                                                   If(pDtSource.Rows(i).Item(pFieldvalueID).ToString() = "", 0, pDtSource.Rows(i).Item(pFieldvalueID).ToString),
                                                   If(pFieldvalueLong = "", "", pDtSource.Rows(i).Item(pFieldvalueLong).ToString)))
            Next
            ' Grouping keeps the first entry per ID. IDs 3, 3 and 5 give two groups, so the result
            ' is "A x;B y". IDs 3 and 0 also give two groups, so rows without a value count as a
            ' difference.
            Dim allByID = (From x In MyAll Group By x.ID Into Group Select Group.FirstOrDefault()).ToList()
            If allByID.Count = 1 Then
                If allByID.Item(0).ID <> 0 Then
                    pUch.ValueID = allByID.Item(0).ID
                    pUch.Value = allByID.Item(0).Name
                    pUch.ValueLong = allByID.Item(0).Tag
                End If
            Else
                Dim Sep As String = ";"
                SetUchField = String.Join(Sep, (From x In allByID Select Trim(x.Name & " " & x.Tag)).ToArray)
            End If
        End If
    End Function

    ''' <summary>
    ''' After the row count changes, the focused-row handler runs again when a real data row is
    ''' focused. A focused group row or invalid handle returns no DataRow and is skipped. The Los
    ''' and Polter grids below follow the same pattern.
    ''' </summary>
    Private Sub gvHabdaten_RowCountChanged(sender As Object, e As EventArgs) Handles gvHabdaten.RowCountChanged
        If Not IsNothing(gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)) Then
            gvHabdaten_FocusedRowChanged(gvHabdaten, Nothing)
        End If
    End Sub

    Private Sub gvLosdaten_RowCountChanged(sender As Object, e As EventArgs) Handles gvLosdaten.RowCountChanged
        If Not IsNothing(gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)) Then
            gvLosdaten_FocusedRowChanged(gvLosdaten, Nothing)
        End If
    End Sub


    Private Sub gvPolterdaten_RowCountChanged(sender As Object, e As EventArgs) Handles gvPolterdaten.RowCountChanged
        If Not IsNothing(gvPolterdaten.GetDataRow(gvPolterdaten.FocusedRowHandle)) Then
            gvPolterdaten_FocusedRowChanged(gvPolterdaten, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' A click anywhere on the tab control turns the buttons back on if the save button is
    ''' currently disabled.
    ''' </summary>
    Private Sub xtcMain_Click(sender As Object, e As EventArgs) Handles xtcMain.Click
        If Not bbiSpeichern.Enabled Then EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Each page is refreshed with the ID of its own grid's focused row. lngId stays 0 when no row
    ''' is focused or the ID cell is empty. The list page reloads the header instead.
    ''' </summary>
    Private Sub xtcMain_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcMain.SelectedPageChanged
        Dim lngId As Integer = 0
        Select Case e.Page.Name
            Case xtpListe.Name
                RefreshKopf()
            Case xtpLos.Name
                If gvLosdaten.FocusedRowHandle >= 0 Then
                    If gvLosdaten.GetFocusedRowCellValue("ID").ToString() <> "" Then
                        lngId = gvLosdaten.GetFocusedRowCellValue("ID")
                    End If

                End If
                RefreshHabLosKopf(lngId)
            Case xtpPolter.Name
                If gvPolterdaten.FocusedRowHandle >= 0 Then
                    If gvPolterdaten.GetFocusedRowCellValue("ID").ToString() <> "" Then
                        lngId = gvPolterdaten.GetFocusedRowCellValue("ID")
                    End If

                End If
                RefreshPolter(lngId)
            Case xtpStamm.Name
                If gvHabdaten.FocusedRowHandle >= 0 Then
                    If gvHabdaten.GetFocusedRowCellValue("ID").ToString() <> "" Then
                        lngId = gvHabdaten.GetFocusedRowCellValue("ID")
                    End If
                End If
                RefreshHab(lngId)
        End Select
    End Sub

    ''' <summary>
    ''' On first display, the focused HAB row's record is loaded, if the grid has a focused row with
    ''' a non-empty ID.
    ''' </summary>
    Private Sub F_HAB_Natural_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If gvHabdaten.FocusedRowHandle >= 0 Then
            If gvHabdaten.GetFocusedRowCellValue("ID").ToString() <> "" Then
                Call RefreshHab(gvHabdaten.GetFocusedRowCellValue("ID"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Filling the field disables and unchecks the checkbox. Clearing the field enables it again
    ''' and keeps whatever check state it had.
    ''' </summary>
    Private Sub uchObrinoMassnahme_ValueChanged() Handles uchObrinoMassnahme.ValueChanged
        With uccObrinoMassnahme
            .Enabled = uchObrinoMassnahme.Value = ""
            .ValueChecked = IIf(uchObrinoMassnahme.Value = "", .ValueChecked, False)
        End With
    End Sub

    Private Sub uchNA_ValueChanged() Handles uchNA.ValueChanged
        With uccNA
            .Enabled = uchNA.Value = ""
            .ValueChecked = IIf(uchNA.Value = "", .ValueChecked, False)
        End With
    End Sub

    Private Sub uchKalamitat_ValueChanged() Handles uchKalamitat.ValueChanged
        With uccKalamitat
            .Enabled = uchKalamitat.Value = ""
            .ValueChecked = IIf(uchKalamitat.Value = "", .ValueChecked, False)
        End With
    End Sub

    ''' <summary>
    ''' This delegates to the VisibleChanged handler, so both events apply the same enable and
    ''' uncheck rule to uccQuasator.
    ''' </summary>
    Private Sub uchQuasator_ValueChanged() Handles uchQuasator.ValueChanged
        uchQuasator_VisibleChanged(uchQuasator, EventArgs.Empty)
    End Sub

    Private Sub uchQuasator_VisibleChanged(sender As Object, e As EventArgs) Handles uchQuasator.VisibleChanged
        With uccQuasator
            .Enabled = uchQuasator.Value = ""
            .ValueChecked = IIf(uchQuasator.Value = "", .ValueChecked, False)
        End With
    End Sub
End Class
