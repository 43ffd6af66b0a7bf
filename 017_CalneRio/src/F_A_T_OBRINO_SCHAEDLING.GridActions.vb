' Maintains the pest-record table shown in a DevExpress grid, with a group of editor controls
' above it for editing one record at a time. RefreshGrid loads the table joined with its measure
' names, and gvGrid_FocusedRowChanged copies the focused row into the editors. New or Edit
' switches to edit mode, with bbiNeu.Tag marking which of the two is active. Save checks the
' input, writes the record and refreshes the grid onto it; Cancel restores the editors from the
' grid. Form closing, leaving a row, delete, export and print all depend on the button states that
' these handlers switch.
Imports DorlaVex
Imports LanviVo
Imports JalviVia

Partial Public Class F_A_T_OBRINO_SCHAEDLING
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Grid"

    'Zobrazení gridu
    Private Sub RefreshGrid(ByVal pSelID As Integer)

        ' Stays 0 until located, so LocateByDisplayText below searches from the first row handle.
        Dim intPozice As Integer
        Dim intRadek As Integer
        Dim strSQL As String

        'Data
        strSQL = " SELECT T_OBRINO_SCHAEDLING.ID" &
                 "  ,T_OBRINO_SCHAEDLING.NUMMER" &
                 "  ,T_OBRINO_SCHAEDLING.KURZ" &
                 "  ,T_OBRINO_SCHAEDLING.LANG" &
                 "  ,T_OBRINO_SCHAEDLING.ID_T_OBRINO_MASSNAHMEN" &
                 ", T_OBRINO_MASSNAHMEN.KURZ T_OBRINO_MASSNAHMEN_KURZ" &
                 ", T_OBRINO_MASSNAHMEN.LANG T_OBRINO_MASSNAHMEN_LANG" &
                 "  ,T_OBRINO_SCHAEDLING.LDNR" &
                 "  ,T_OBRINO_SCHAEDLING.STANDART" &
                 "  ,T_OBRINO_SCHAEDLING.UNZULASSIG " &
                 " FROM T_OBRINO_SCHAEDLING " &
                 "  LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = T_OBRINO_SCHAEDLING.ID_T_OBRINO_MASSNAHMEN  " &
                 "  ORDER BY T_OBRINO_SCHAEDLING.ID "

        ' The LEFT JOIN keeps pests that have no measure assigned; their three measure columns
        ' come back as DBNull.
        gcData.DataSource = C_Data.Table(strSQL)

        'Popisky sloupců
        With gvData
            ' Captions are taken from the matching editor controls, so the grid headers and the
            ' edit fields show the same labels.
            For intPozice = 0 To .Columns.Count - 1

                Select Case .Columns(intPozice).FieldName
                    Case "ID" : .Columns(intPozice).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER" : .Columns(intPozice).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ" : .Columns(intPozice).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG" : .Columns(intPozice).Caption = uctTabelleLang.ValueCaption
                    Case "LDNR" : .Columns(intPozice).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART" : .Columns(intPozice).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(intPozice).Caption = uccTabelleUnzulassig.ValueCaption
                    Case "T_OBRINO_MASSNAHMEN_KURZ" : .Columns(intPozice).Caption = uchMassnahmenart.ValueCaption
                    ' ID_T_OBRINO_MASSNAHMEN and T_OBRINO_MASSNAHMEN_LANG stay hidden in the grid but
                    ' still feed the help field when a row is focused.
                    Case Else : .Columns(intPozice).Visible = False
                End Select
            Next intPozice
        End With

        'Skupiny
        gvData.ClearGrouping()

        'Obnovení gridu
        gcData.ForceInitialize()

        ' Together with the row-focus handling, this highlights the whole focused row rather than
        ' a single cell.
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False

        'Výběr řádku
        If pSelID <> Nothing Then
            ' Comparing an Integer with Nothing means comparing with 0, so a pSelID of 0 skips
            ' reselection. For pSelID 12, the grid looks for display text "12" in the ID column
            ' and returns Integer.MinValue when no row matches.
            intRadek = gvData.LocateByDisplayText(intRadek, gvData.Columns("ID"), CStr(pSelID))
            If intRadek <> Integer.MinValue Then
                gvData.FocusedRowHandle = intRadek
                ' Called directly so the editors are loaded even when the handle set here equals
                ' the one already focused.
                gvGrid_FocusedRowChanged(Nothing, Nothing)

            End If
        End If

        'Definice pro vkládání nového záznamu
        ucnTabelleID.ValueLock = True

    End Sub


    'Změna inicializovaného řádku
    Private Sub gvGrid_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged

        ' Shared by the grid event and by direct calls with Nothing arguments; it reads only
        ' gvData, so the arguments are never used.
        Dim drwRecord As DataRow

        drwRecord = gvData.GetDataRow(gvData.FocusedRowHandle)

        'Načtení položek k editaci
        If gvData.FocusedRowHandle < 0 Then
            ' A negative handle means no data row is focused (for example an empty grid), so the
            ' editors are cleared instead of filled.
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        Else
            ucnTabelleID.Value = drwRecord.Item("ID").ToString()
            uctTabelleNummer.Value = drwRecord.Item("NUMMER").ToString()
            uctTabelleKurz.Value = drwRecord.Item("KURZ").ToString()
            uctTabelleLang.Value = drwRecord.Item("LANG").ToString()

            ucnTabelleLDNR.Value = drwRecord.Item("LDNR").ToString()
            uccTabelleUnzulassig.ValueChecked = CBool(drwRecord.Item("UNZULASSIG"))
            uccTabelleStandart.ValueChecked = CBool(drwRecord.Item("STANDART"))

            ' The measure picker receives its ID, short and long names together, which is why the
            ' query fetches the hidden ID and long-name columns.
            uchMassnahmenart.ValueFill(drwRecord.Item("ID_T_OBRINO_MASSNAHMEN").ToString(),
                                       drwRecord.Item("T_OBRINO_MASSNAHMEN_KURZ").ToString(),
                                       drwRecord.Item("T_OBRINO_MASSNAHMEN_LANG").ToString())
        End If

        drwRecord = Nothing

        'Tlačítka
        Call EnableButtons(True)

    End Sub


#End Region

#Region "Bearbeitung"

    'Neu
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

        ' Handles the New button: prepares empty editors and proposes the next ID.
        Dim SQLNew As String
        Dim dtbNew As DataTable

        'Tlačítka
        Call EnableButtons(False)
        ' Edit mode flag read by Save, UniqueValue and UniqueID to tell an insert from an update.
        bbiNeu.Tag = "NEW"

        'Vyčistění formulářových prvků
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)

        'ID
        SQLNew = " SELECT  CASE WHEN  MAX(T_OBRINO_SCHAEDLING.ID) IS NULL THEN 1 ELSE MAX(T_OBRINO_SCHAEDLING.ID)+1 END AS NEW_ID " &
                 " FROM T_OBRINO_SCHAEDLING "
        ' Proposes one more than the highest existing ID, or 1 on an empty table; with a maximum
        ' of 7 the editor shows 8.
        dtbNew = C_Data.Table(SQLNew)

        ucnTabelleID.Value = CStr(dtbNew.Rows(0).Item("NEW_ID"))
        ' The ID is editable only for new records; RefreshGrid and Cancel lock it again.
        ucnTabelleID.ValueLock = False
        ucnTabelleID.Focus()

    End Sub


    'Editieren
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        'Tlačítka
        Call EnableButtons(False)
        ' Clearing the tag makes Save treat the focused grid row as the record being updated.
        bbiNeu.Tag = ""

        uctTabelleNummer.Focus()

    End Sub


    'Speichern
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        Dim intID As Integer
        Dim strID As String

        ' Nothing is written unless the required-field check over gcMain passes.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then

            If UniqueValue() = True Then
                ' The message key carries the captions of the measure and short-name fields in
                ' braces, naming the fields whose combination is already taken.
                C_MssgBox.Meldung("FE-SD-01{" & uchMassnahmenart.ValueCaption & "," & uctTabelleKurz.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
                uctTabelleKurz.Focus()
                Exit Sub
            End If

            If UniqueID() = True Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
                ucnTabelleID.Focus()
                Exit Sub
            End If


            ' For a new record, a row is inserted with ID, short name, measure and the unzulässig
            ' flag before the full write below.
            If bbiNeu.Tag = "NEW" Then
                C_Data.ExecuteSQL("INSERT INTO T_OBRINO_SCHAEDLING (ID,KURZ,ID_T_OBRINO_MASSNAHMEN,UNZULASSIG) VALUES (@ID,@KURZ,@ID_T_OBRINO_MASSNAHMEN,@UNZULASSIG) ",
                      C_Data.ParBindInt32("ID", ucnTabelleID.Value),
                      C_Data.ParBindNVarCh("KURZ", uctTabelleKurz.ValueMaxLenght, uctTabelleKurz.Value),
                      C_Data.ParBindInt32("ID_T_OBRINO_MASSNAHMEN", uchMassnahmenart.ValueID),
                      C_Data.ParBindBit("UNZULASSIG", uccTabelleUnzulassig.ValueChecked))

                intID = CInt(ucnTabelleID.Value)
            Else
                ' In edit mode the key comes from the focused grid row, not from the ID editor.
                intID = CInt(gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString())
            End If


            strID = CStr(intID)

            ' Receives the table, its key column and key value, plus pairs that link each column
            ' to the editor holding its value.
            LanviVo.C_Layout.ExecuteFormatSQL("T_OBRINO_SCHAEDLING",
                                      "ID",
                                      strID, {
                                      {"ID", ucnTabelleID},
                                      {"NUMMER", uctTabelleNummer},
                                      {"KURZ", uctTabelleKurz},
                                      {"LANG", uctTabelleLang},
                                      {"LDNR", ucnTabelleLDNR},
                                      {"ID_T_OBRINO_MASSNAHMEN", uchMassnahmenart},
                                      {"STANDART", uccTabelleStandart},
                                      {"UNZULASSIG", uccTabelleUnzulassig}})
            intID = CInt(strID)

            'Pokud se jedná o standard, všechny ostaní musí být při zápisu záznamu s Standart = True nastaveny na False
            If uccTabelleStandart.ValueChecked = True Then
                ' Only one record may be the standard: saving ID 5 as standard sets STANDART to 0
                ' on every row except 5.
                C_Data.ExecuteSQL("UPDATE T_OBRINO_SCHAEDLING SET STANDART = 0 WHERE ID <> " & intID)
            End If

            Call EnableButtons(True)
            Call RefreshGrid(intID)
            ' Records that data was changed while the form was open.
            bolChange = True

        End If

    End Sub


    'Löschen
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        'Aktuální ID
        Dim intRow As Integer = CInt(gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString())
        ' Handles Delete: the ID is read before removal, because the focused row changes
        ' afterwards.
        Dim anzNext As DataRow

        If Delete(CStr(intRow)) Then

            bolChange = True

            'Odstranění řádku
            gvData.GetFocusedDataRow().Delete()
            ' Lets the grid process the row removal so that the focus moves to a neighbouring row
            ' before it is read.
            Application.DoEvents()

            anzNext = gvData.GetDataRow(gvData.FocusedRowHandle)

            If gvData.FocusedRowHandle < 0 Then
                ' 0 makes RefreshGrid skip reselection when no row is left to focus.
                intRow = 0
            Else
                intRow = CInt(anzNext.Item("ID").ToString)
            End If

            anzNext = Nothing

            Call RefreshGrid(intRow)
            Call EnableButtons(True)

        End If

    End Sub


    'Löschen der Datensätze
    Private Function Delete(ByVal IDs As String) As Boolean

        Dim arrIDs() As String
        Dim intPozice As Integer

        ' Delete returns True only when the user confirms and the last ID processed was deleted
        ' without error.
        Delete = True

        If Delete Then

            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then

                ' The argument may hold several comma-separated IDs; each is deleted in a
                ' transaction of its own.
                arrIDs = Split(IDs, ",")

                If Delete Then
                    For intPozice = 0 To UBound(arrIDs)
                        C_Data.BeginTransaction()
                        Try
                            ' The literal 0 is prefixed to the ID, so "5" becomes ID=05, which the
                            ' database reads as 5.
                            C_Data.ExecuteSQL("DELETE FROM T_OBRINO_SCHAEDLING WHERE ID=0" & arrIDs(intPozice))
                            Delete = True
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            Delete = False
                        End Try
                    Next intPozice
                End If

            Else
                Delete = False
            End If

        End If

    End Function

#End Region

#Region "Methoden"

    'Schliessen
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()

    End Sub


    'Abbruch
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        Call gvGrid_FocusedRowChanged(Nothing, Nothing)

        'Pro nové zadávání
        ucnTabelleID.ValueLock = True

        Call EnableButtons(True)

    End Sub


    'Vor dem Wechseln des Datensatzes im Grid
    Private Sub gv_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvData.BeforeLeaveRow
        ' Leaving the focused row is allowed only while the Close button is enabled, so grid
        ' navigation follows the same button state as closing the form.
        e.Allow = bbiClose.Enabled
    End Sub


    'Zavírání formuláře
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' An enabled Save button means an edit is still open, so the user is asked whether to save
        ' it.
        If bbiSpeichern.Enabled = True Then

            Select Case C_MsgboxMeldung.Show("SI-GL-22")

                Case vbYes
                    bbiSpeichern.PerformClick()

                    ' If Save is still enabled after the click, the save did not complete (for
                    ' example a failed check), so the form stays open.
                    If bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If

                Case vbNo
                    bbiAbbrechen.PerformClick()

                Case vbCancel
                    e.Cancel = True
                    Exit Sub

            End Select

        End If

        ' The form and grid layout are stored only when the close goes ahead.
        C_Position.SaveFormDX(Me, {gcData})

    End Sub


    'Prüfung ob Eingegebener Text bereits vorhanden ist, je nach Tabell unterschiedlich
    Private Function UniqueValue() As Boolean

        ' Returns True when another record already has the same short name, measure and unzulässig
        ' value.
        Dim SQL As String
        Dim SQLCheck As DataTable

        Dim IDs As String

        UniqueValue = False

        'Pokud nejsou potřebná textová pole vyplněna (dá se využít Required
        If uctTabelleKurz.Value = "" Or gvData.FocusedRowHandle < 0 Then Exit Function

        'Využívá se při editaci, aby přeskočil stejný záznam
        If bbiNeu.Tag = "NEW" Then
            ' A new record has no row of its own to exclude, so every row is compared.
            IDs = ""
        Else
            IDs = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString()
        End If

        ' An empty measure is compared with IS NULL, because = NULL matches no row. Quotes in the
        ' short name are doubled so the literal stays valid.
        SQL = "SELECT COUNT(TBL.KURZ) AS POCET " &
              " FROM T_OBRINO_SCHAEDLING " & " TBL" &
              " WHERE TBL.KURZ ='" & Replace(uctTabelleKurz.Value, "'", "''") & "'" &
              " AND TBL.ID_T_OBRINO_MASSNAHMEN " & If(uchMassnahmenart.ValueID = "", " IS NULL", " =" & uchMassnahmenart.ValueID) &
              " AND TBL.UNZULASSIG = " & If(uccTabelleUnzulassig.ValueChecked = True, 1, 0) & IDs
        SQLCheck = C_Data.Table(SQL)

        ' The count becomes a Boolean: 0 gives False, and any other count, such as 2, gives True.
        UniqueValue = CBool(SQLCheck.Rows(0).Item("POCET"))

    End Function


    'ID muss muss aufsteigend und einzigartig sein
    Private Function UniqueID() As Boolean

        ' Returns True when the ID in the editor is already used by a record other than the one
        ' being edited.
        Dim SQL As String
        Dim SQLCheck As DataTable

        Dim IDs As String

        UniqueID = False

        'Pokud nejsou potřebná textová pole vyplněna (dá se využít Required
        If ucnTabelleID.Value = "" Or gvData.FocusedRowHandle < 0 Then Exit Function

        'Využívá se při editaci, aby přeskočil stejný záznam
        If bbiNeu.Tag = "NEW" Then
            IDs = ""
        Else
            IDs = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString()
        End If

        ' The editor value is inserted into the SQL unquoted, as a number.
        SQL = "SELECT COUNT(TBL.ID) AS POCET " &
              " FROM T_OBRINO_SCHAEDLING TBL " &
              " WHERE TBL.ID =" & ucnTabelleID.Value & IDs
        SQLCheck = C_Data.Table(SQL)

        UniqueID = CBool(SQLCheck.Rows(0).Item("POCET"))

    End Function

#End Region

#Region "Tisk a Export"

    ''' <summary>
    ''' One handler serves every export format; the clicked item is passed on so that c_grid.Export
    ''' can tell which format was chosen.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToRTF.ItemClick,
                bbiExportToText.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick

        c_grid.Export(gcData, gvData, e.Item)

    End Sub


    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcData, Text, 1)
    End Sub


    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export popup menu at the current cursor position.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub


#End Region

#Region "Grid Events"

    'Dvojklik
    Private Sub gvAbfuhrStatus_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvData.DoubleClick

        Dim grdV As DevExpress.XtraGrid.Views.Grid.GridView
        Dim grdP As Point
        Dim grdHit As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo

        ' A double-click starts editing only when Edit is both enabled and always visible.
        If bbiBearbeiten.Enabled = False Or bbiBearbeiten.Visibility <> DevExpress.XtraBars.BarItemVisibility.Always Then Exit Sub

        grdV = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        grdP = grdV.GridControl.PointToClient(Control.MousePosition)
        ' The hit test makes sure the double-click landed on a data row and not on a header or
        ' empty area.
        grdHit = grdV.CalcHitInfo(grdP)

        If grdHit.InRow Then bbiBearbeiten.PerformClick()

    End Sub


    'Pokud se změní počet záznámů v gridu
    Private Sub gvAbfuhrStatus_RowCountChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gvData.RowCountChanged

        ' sender is typed as Object, so GetDataRow is called late-bound; editors are reloaded only
        ' while a data row is focused.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then _
            gvGrid_FocusedRowChanged(gvData, Nothing)

    End Sub

#End Region

#Region "Eingabehilfe Textfelder"

    'Nur Zahlen in Nummer zulassen
    Private Sub uctNummer_ValueKeyPress(ByRef e As KeyPressEventArgs) Handles uctTabelleNummer.ValueKeyPress

        ' Only the characters 0 to 9 pass; every other key, control keys included, is marked
        ' handled and suppressed.
        Select Case e.KeyChar

            Case ChrW(48) '0
            Case ChrW(49) '1
            Case ChrW(50) '2
            Case ChrW(51) '3
            Case ChrW(52) '4
            Case ChrW(53) '5
            Case ChrW(54) '6
            Case ChrW(55) '7
            Case ChrW(56) '8
            Case ChrW(57) '9

            Case Else
                e.Handled = True

        End Select

    End Sub

#End Region

End Class
