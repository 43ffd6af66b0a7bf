' Runs a DevExpress grid-and-editor form for the T_GKL table. The grid lists the rows, and the
' focused row is copied into separate edit controls, whose captions also label the grid columns.
' The New, Edit, Save, Cancel and Delete buttons switch the form between browsing and editing
' through EnableButtons. bbiNeu.Tag carries the shared flag "NEW", which tells saving and both
' duplicate checks whether the row is an insert or an update. After a save or delete, RefreshGrid
' reloads the data and refocuses a row by ID; leaving a row or closing the form is blocked or
' confirmed while edits are pending.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports ObraBex
Imports DorlaVex
Imports JalviVia

Partial Public Class F_A_T_GKL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Rebinds the grid, labels its columns and optionally focuses the row whose ID equals pSelID;
    ''' 0 (the default) leaves focus wherever the grid puts it.
    ''' </summary>
    Private Sub RefreshGrid(Optional ByVal pSelID As Integer = 0)
        Dim argrundLocID As Integer
        ' Each call fetches a fresh table, so rows changed by save or delete show up here.
        gcGKL.DataSource = C_Data.Table("midetor_T_GKL_SEL")
        With gvGKL
            ' Column captions are taken from the matching edit controls so that grid and editors
            ' use the same labels; fields with no matching control are hidden, for example
            ' ID_TSM_GKLG_WPV, yet they stay in the data row for FocusedRowChanged.
            For I1 As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(I1).FieldName
                    Case "ID"
                        .Columns(I1).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(I1).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns(I1).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(I1).Caption = uctLang.ValueCaption
                    Case "TSM_GKLG_KURZ"
                        .Columns(I1).Caption = uchTSM_GKLG.ValueCaption
                    Case "GKLG_FORD_KURZ"
                        .Columns(I1).Caption = uchTSM_GKLG_FORD.ValueCaption
                    Case "GKLG_FREE_1_KURZ"
                        .Columns(I1).Caption = uchTSM_GKLG_FREE1.ValueCaption
                    Case "LDNR"
                        .Columns(I1).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(I1).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(I1).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns(I1).Visible = False
                End Select
            Next
        End With
        ' Grouping is cleared so that every row handle is a data row and a row can be located by
        ' ID.
        gvGKL.ClearGrouping()
        gcGKL.ForceInitialize()
        gvGKL.OptionsSelection.EnableAppearanceFocusedCell = False
        ' Comparing an Integer with Nothing compares it with 0, so this branch runs only for a
        ' nonzero ID.
        If pSelID <> Nothing Then
            ' Searches the ID column's display text starting at row 0; DevExpress returns
            ' Integer.MinValue (the invalid row handle) when no row matches.
            argrundLocID = gvGKL.LocateByDisplayText(argrundLocID, gvGKL.Columns("ID"), pSelID)
            If argrundLocID <> Integer.MinValue Then
                gvGKL.FocusedRowHandle = argrundLocID
                ' Called explicitly because focusing a handle that is already focused raises no
                ' event, and the editors must still show the reloaded values.
                gvGKL_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID editor stays locked while browsing; only bbiNeu unlocks it.
        ucnID.ValueLock = True
    End Sub

    ''' <summary>
    ''' Copies the focused row into the editors, or blanks them when no data row is focused, and
    ''' then returns the form to browse state.
    ''' </summary>
    Private Sub gvGKL_FocusedRowChanged(ByVal sender As System.Object, e As FocusedRowChangedEventArgs) Handles gvGKL.FocusedRowChanged
        Dim argDataRow As DataRow

        argDataRow = gvGKL.GetDataRow(gvGKL.FocusedRowHandle)
        ' A negative handle means no data row (empty grid or a group row); in that case GetDataRow
        ' above has yielded Nothing, so the fields are cleared rather than read.
        If gvGKL.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uchTSM_GKLG.ValueID = ""
            uchTSM_GKLG.Value = ""
            uchTSM_GKLG.ValueLong = ""
            uchTSM_GKLG_FORD.ValueID = ""
            uchTSM_GKLG_FORD.Value = ""
            uchTSM_GKLG_FORD.ValueLong = ""
            uchTSM_GKLG_FREE1.ValueID = ""
            uchTSM_GKLG_FREE1.Value = ""
            uchTSM_GKLG_FREE1.ValueLong = ""
            uccUnzulassig.ValueChecked = False
            uccStandart.ValueChecked = False
        Else
            ucnID.Value = argDataRow("ID").ToString
            ucnNummer.Value = argDataRow("NUMMER").ToString
            uctKurz.Value = argDataRow("KURZ").ToString
            uctLang.Value = argDataRow("LANG").ToString
            uchTSM_GKLG.ValueID = argDataRow("ID_TSM_GKLG_WPV").ToString
            uchTSM_GKLG.Value = argDataRow("TSM_GKLG_KURZ").ToString
            uchTSM_GKLG.ValueLong = argDataRow("TSM_GKLG_LANG").ToString
            uchTSM_GKLG_FORD.ValueID = argDataRow("ID_TSM_GKLG_FORD").ToString
            uchTSM_GKLG_FORD.Value = argDataRow("GKLG_FORD_KURZ").ToString
            uchTSM_GKLG_FORD.ValueLong = argDataRow("GKLG_FORD_LANG").ToString
            uchTSM_GKLG_FREE1.ValueID = argDataRow("ID_TSM_GKLG_FREE_1").ToString
            uchTSM_GKLG_FREE1.Value = argDataRow("GKLG_FREE_1_KURZ").ToString
            uchTSM_GKLG_FREE1.ValueLong = argDataRow("GKLG_FREE_1_LANG").ToString
            ucnLDNR.Value = argDataRow("LDNR").ToString
            ' The checkbox fields are assigned straight from the row objects, so a database null
            ' there would not convert the way ToString does for the text fields.
            uccUnzulassig.ValueChecked = argDataRow("UNZULASSIG")
            uccStandart.ValueChecked = argDataRow("STANDART")

        End If
        argDataRow = Nothing
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Starts an insert: it proposes the next free ID, clears every editor and sets the "NEW" mode
    ''' flag that save and both duplicate checks read.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        '
        ' Neuanlage
        '
        Dim argSql As String

        EnableButtons(False)
        ' Stays "NEW" until bbiBearbeiten resets it; UniqueKurz, UniqueID and bbiSpeichern all
        ' branch on it.
        bbiNeu.Tag = "NEW"

        ' neues ID bereit stellen
        argSql = " SELECT " & _
                 " CASE WHEN  MAX(T_GKL.ID) IS NULL THEN 1 ELSE MAX(T_GKL.ID)+1 END AS NEW_ID " & _
                 " FROM T_GKL "
        ' Setting the ID fires ucnGKLID_ValueChanged, which checks the proposed ID at once.
        ucnID.Value = C_Data.Table(argSql).Rows(0).Item("NEW_ID")

        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uchTSM_GKLG.ValueID = ""
        uchTSM_GKLG.Value = ""
        uchTSM_GKLG.ValueLong = ""
        uchTSM_GKLG_FORD.ValueID = ""
        uchTSM_GKLG_FORD.Value = ""
        uchTSM_GKLG_FORD.ValueLong = ""
        uchTSM_GKLG_FREE1.ValueID = ""
        uchTSM_GKLG_FREE1.Value = ""
        uchTSM_GKLG_FREE1.ValueLong = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ' Unlocked so the user may overwrite the proposed ID; RefreshGrid and Cancel lock it
        ' again.
        ucnID.ValueLock = False
        ucnID.Focus()

    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        '
        ' Eintrag Ändern
        '
        EnableButtons(False)
        ' An empty tag means update mode, so the duplicate checks exclude the focused row's own
        ' ID.
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub

    ''' <summary>
    ''' Validates, inserts or updates one row, enforces the single default, then reloads the grid
    ''' focused on the saved ID.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        '
        ' Eintrag speichern
        '
        Dim argId As Integer


        ' Nothing happens unless the required-field check on gcMain passes; each failed uniqueness
        ' check exits before any write, leaving the form in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = True Then
            ' mit Required Check
            ' auf neue Key kontrollieren
            If Me.UniqueKurz Then
                Call C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Information, "", "")   'Kurzbezeichnung nicht eindeutig
                uctKurz.Focus()
                Exit Sub
            End If


            If Me.UniqueID Then
                Call C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Information, "", "")   'ID nicht eindeutig
                ucnID.Focus()
                Exit Sub
            End If

            ' For an update, argId becomes the key of the row being edited and is what
            ' ExecuteFormatSQL targets.
            If gvGKL.FocusedRowHandle >= 0 Then
                'die Key merken, falls es sich um einen Update handelt
                argId = gvGKL.GetDataRow(gvGKL.FocusedRowHandle)("ID").ToString
            End If
            If bbiNeu.Tag = "NEW" Then
                Dim argsLinqSql As String
                Dim aggrundPar() As Microsoft.Data.SqlClient.SqlParameter
                argsLinqSql = "midetor_T_GKL_INS"
                ' ReDim with upper bound 6 gives the seven parameters filled below.
                ReDim aggrundPar(6)
                aggrundPar(0) = C_Data.ParBindInt32("ID", ucnID.Value)
                aggrundPar(1) = C_Data.ParBindDec("NUMMER", 10, 0, ucnNummer.Value)
                aggrundPar(2) = C_Data.ParBindNVarCh("KURZ", 10, uctKurz.Value)
                aggrundPar(3) = C_Data.ParBindNVarCh("LANG", 40, uctLang.Value)
                ' An empty LDNR is passed as Nothing instead of an empty string, which would not
                ' convert to a decimal.
                aggrundPar(4) = C_Data.ParBindDec("LDNR", 4, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value))
                aggrundPar(5) = C_Data.ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked, 1, 0))
                aggrundPar(6) = C_Data.ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked, 1, 0))
                ' The insert carries only the base columns; the three ID_TSM_* lookup values are
                ' written afterwards by ExecuteFormatSQL.
                Call C_Data.Table(argsLinqSql, aggrundPar)

                ' für Autoupdate merken
                argId = ucnID.Value
            End If

            ' Writes every mapped control to its T_GKL column for the row with ID argId, in both
            ' insert and update mode.
            Call LanviVo.C_Layout.ExecuteFormatSQL("T_GKL",
                                               "ID",
                                               argId,
                                               New Object(,) {
                                                              {"ID", ucnID},
                                                              {"NUMMER", ucnNummer},
                                                              {"KURZ", uctKurz},
                                                              {"LANG", uctLang},
                                                              {"LDNR", ucnLDNR},
                                                              {"ID_TSM_GKLG_WPV", uchTSM_GKLG},
                                                              {"ID_TSM_GKLG_FORD", uchTSM_GKLG_FORD},
                                                              {"ID_TSM_GKLG_FREE_1", uchTSM_GKLG_FREE1},
                                                              {"STANDART", uccStandart},
                                                              {"UNZULASSIG", uccUnzulassig}
                                                              }
                                               )

            ' Soll der default Wert auf diesen Eintrag gesetzt werden
            If uccStandart.ValueChecked = True Then
                ' Keeps at most one row flagged STANDART by clearing the flag on every other row
                ' after this one was saved as default.
                Call C_Data.ExecuteSQL("UPDATE T_GKL SET STANDART = 0" &
                                       " WHERE ID <> " & argId)
            End If
            EnableButtons(True)
            Call RefreshGrid(argId)

        End If

    End Sub

    ''' <summary>
    ''' Deletes the focused row through C_Delete, then refocuses whichever row the grid moves to, or
    ''' none.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        '
        ' Eintrag löschen
        '
        Dim argID As Integer
        Dim argDataRow As DataRow

        argID = gvGKL.GetDataRow(gvGKL.FocusedRowHandle)("ID").ToString
        ' The grid is only changed when C_Delete.T_GKL reports success; otherwise the form is left
        ' as it was.
        If C_Delete.T_GKL(argID) = True Then
            gvGKL.GetFocusedDataRow().Delete()
            ' Lets the grid process the row removal so that FocusedRowHandle already points to the
            ' neighbouring row.
            Call Application.DoEvents()
            argDataRow = gvGKL.GetDataRow(gvGKL.FocusedRowHandle)
            If gvGKL.FocusedRowHandle < 0 Then
                ' With no row left, 0 makes RefreshGrid skip the row search.
                argID = 0
            Else
                argID = argDataRow("ID").ToString
            End If
            argDataRow = Nothing

            Call RefreshGrid(argID)
            EnableButtons(True)
        End If

    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discards edits by reloading the editors from the focused row, relocking the ID and returning
    ''' to browse state.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        '
        ' Button Abbrechen
        '
        Call gvGKL_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Ties leaving a row to bbiClose.Enabled, so the focused row can move only while that button
    ''' is enabled.
    ''' </summary>
    Private Sub gvGKL_BeforeLeaveRow(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvGKL.BeforeLeaveRow
        '
        ' bevor Focusrowchenge ausgelöst wird
        '
        ' Verhindern, dass der Focused Row der GridView verändert wird,
        ' wenn Update/Save Status aktive ist ( der User noch speichern muss )
        '
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' When bbiSpeichern is enabled there are pending edits: Yes tries to save, No cancels them,
    ''' and Cancel keeps the form open.
    ''' </summary>
    Private Sub F_A_T_GKL_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes 'Ja
                    bbiSpeichern.PerformClick()
                    ' If saving failed, for example on a duplicate or a missing required field,
                    ' the button stays enabled and the close is aborted so the edits are not lost.
                    If bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No  'Nein
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel  'Abbruch
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' update grid layout
        C_Position.SaveFormDX(Me, {gcGKL})

    End Sub

    ''' <summary>
    ''' Returns True when another row already uses this KURZ with the same UNZULASSIG flag, so True
    ''' means a duplicate despite the name.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        Dim argRet As Boolean
        Dim argsFilter As String

        ' An empty KURZ or no focused row counts as no duplicate, so no query runs.
        If uctKurz.Value = "" Or gvGKL.FocusedRowHandle < 0 Then
            argRet = False
            Exit Function
        End If
        ' Beim Updaten muss es sein eigene Kurzbezeichnung entfernt werden
        If bbiNeu.Tag = "NEW" Then
            argsFilter = ""
        Else
            ' In update mode the row's own ID is excluded, so keeping its unchanged KURZ is not
            ' reported as a duplicate.
            argsFilter = " AND T_GKL.ID <> " + gvGKL.GetDataRow(gvGKL.FocusedRowHandle)("ID").ToString
        End If

        'Wert kontrollieren
        argRet = C_Data.Table("SELECT COUNT(T_GKL.KURZ) AS POCET " &
                              " FROM T_GKL " &
                              " WHERE T_GKL.KURZ ='" + Replace(uctKurz.Value, "'", "''") + "'" &
                              " AND T_GKL.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) &
                              argsFilter).Rows(0).Item("POCET")
        Return argRet

    End Function

    ''' <summary>
    ''' Warns as soon as KURZ is changed to a duplicate; saving repeats the same check and blocks
    ''' the write.
    ''' </summary>
    Private Sub uctGKLKurz_ValueChanged() Handles uctKurz.ValueChanged
        '
        ' Kurz muss eindeutig sein
        '

        ' ist der Wert schon vorhanden
        If Me.UniqueKurz = True Then
            Call C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Information, "", "")   'Kurzbezeichnung nicht eindeutig
            uctKurz.Focus()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the entered ID already exists in another row; the rules are the same as in
    ''' UniqueKurz, but without the UNZULASSIG condition.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim argRet As Boolean
        Dim argsFilter As String

        If ucnID.Value = "" Or gvGKL.FocusedRowHandle < 0 Then
            argRet = False
            Exit Function
        End If
        ' Beim Updaten muss der eigene Datensatz entfernt werden
        If bbiNeu.Tag = "NEW" Then
            argsFilter = ""
        Else
            argsFilter = " AND T_GKL.ID <> " + gvGKL.GetDataRow(gvGKL.FocusedRowHandle)("ID").ToString
        End If

        'Wert kontrollieren
        argRet = C_Data.Table("SELECT COUNT(T_GKL.ID) AS POCET " &
                              " FROM T_GKL " &
                              " WHERE T_GKL.ID =" + ucnID.Value &
                              argsFilter).Rows(0).Item("POCET")
        Return argRet

    End Function

    ''' <summary>
    ''' Fires when an ID is typed and also when bbiNeu assigns the proposed ID.
    ''' </summary>
    Private Sub ucnGKLID_ValueChanged() Handles ucnID.ValueChanged
        '
        ' ID muss eindeutig sein
        '

        ' ist der Wert schon vorhanden
        If Me.UniqueID = True Then
            Call C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Information, "", "")   'ID nicht eindeutig
            ucnID.Focus()
            Exit Sub
        End If
    End Sub


#Region "Export"

    ''' <summary>
    ''' One handler serves all seven export buttons; the clicked item is passed on to C_Grid.Export.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
                                    Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick,
                                            bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick,
                                            bbiExportToPDF.ItemClick,
                                            bbiexportToText.ItemClick, bbiExportToMHT.ItemClick
        C_Grid.Export(gcGKL, gvGKL, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The form caption is passed to the preview along with the grid.
        Call C_PrintXtra.DruckPreview(gcGKL, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export group's caption button opens the export popup menu at the mouse position.
        Call pmExport.ShowPopup(MousePosition)
    End Sub


#End Region


    ''' <summary>
    ''' A double click on a data row starts editing, but only while the Edit button is both enabled
    ''' and visible.
    ''' </summary>
    Private Sub gvGKL_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvGKL.DoubleClick
        ' In sender wird das Obj übergeben, das das Ereigniss auslöst
        ' Double Click on Row
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            With CType(sender, GridView)
                ' MousePosition is in screen coordinates, so it is converted to grid coordinates
                ' before the hit test.
                Dim argRowHitpoint = .GridControl.PointToClient(MousePosition)   'Point relativ z GridControl
                ' Mausklick kommt von Datenzeile
                If .CalcHitInfo(argRowHitpoint).InRow Then
                    Call bbiBearbeiten.PerformClick()
                End If

            End With
        End If

    End Sub

    ''' <summary>
    ''' Reloading or filtering can change the rows under an unchanged focused handle, so the editors
    ''' are refilled whenever a data row is focused.
    ''' </summary>
    Private Sub gvGKL_RowCountChanged(sender As Object, e As EventArgs) Handles gvGKL.RowCountChanged
        '
        ' Daten geladen oder gefiltert
        '
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            Call gvGKL_FocusedRowChanged(sender, Nothing)
        End If
    End Sub

End Class
