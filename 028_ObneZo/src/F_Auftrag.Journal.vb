' Handles the offers, documents and journal tabs of the order form. Deleting works on whichever
' tab is active and follows one order: read-only check, focus check, confirmation, database
' change, removing the grid row, pruning alOpenFile, then reloading the tab's grid and calling
' EnableButtons. RefreshJournal loads the journal entries of IdAuftragKopf as master table M and
' their documents as detail table D, related by ID and ID_AUFTRAG_JOURNAL. The handler
' gvJournal_FocusedRowChanged copies the focused journal row into the detail editors. The date
' handlers enable each paired time editor only while its date has text, and they move focus away
' from the editors while bbiSpeichern is disabled.
#Region " Imports "

Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Menu
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports ZenroRa
Imports MidetorLocCore

#End Region

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Events Toolbar-Buttons "

    ''' <summary>
    ''' Deletes or unlinks the focused row of the active tab. Offers are only detached from the
    ''' order, while documents and journal entries are removed. Each branch ends by reloading its
    ''' grid focused on the row that took the deleted row's place, or on ID 0 when the grid became
    ''' empty.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        'wird im Browse auf bbiDel behandelt !!!

        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OKOnly, "", "")
            Exit Sub
        End If

        Dim intFocusedRowHandle As Integer
        Dim bolRowIsFocused As Boolean = True

        ' A negative FocusedRowHandle means no data row is focused, for example when the grid is
        ' empty. Any other tab keeps the default True and falls through both Select blocks without
        ' action.
        Select Case xtcAuftrag.SelectedTabPage.Name
            Case xtpAngegote.Name
                bolRowIsFocused = (gvAngebote.FocusedRowHandle >= 0)
            Case xtpDokumente.Name
                bolRowIsFocused = (gvDokumente.FocusedRowHandle >= 0)
            Case xtpJournale.Name
                bolRowIsFocused = (gvJournal.FocusedRowHandle >= 0)
        End Select

        If Not bolRowIsFocused Then
            'Bitte eine Auftrag auswählen!
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OKOnly, "", "")
            Exit Sub
        End If

        Select Case xtcAuftrag.SelectedTabPage.Name
            Case xtpAngegote.Name
                ' Despite its name, intFocusedRowHandle holds the row's ID column value here, not
                ' a grid handle. It is reused below for the ID of the row focused after the
                ' delete.
                intFocusedRowHandle = CInt(gvAngebote.GetFocusedRowCellValue("ID").ToString)
                Dim intDeletedID As Integer = intFocusedRowHandle
                'Daten verknüpfung löschen?''
                If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                Try
                    ' The offer itself stays in ANGEBOT_KOPF; only its link to this order is
                    ' cleared. If the update throws, the grid and alOpenFile are left untouched.
                    C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET ID_AUFTRAG_KOPF = NULL WHERE ID = " & CStr(intFocusedRowHandle))
                Catch ex As Exception
                    'Datenquelle kann nicht geöffnet werden. Die Datei kann nicht gefunden oder der Dateityp nicht erkannt werden.
                    Call C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OKOnly, "", "")
                    Exit Sub
                End Try

                ' Removing the DataRow lets the grid drop it and move focus to a remaining row.
                ' DoEvents lets that focus change finish before FocusedRowHandle is read.
                gvAngebote.GetFocusedDataRow.Delete()
                Application.DoEvents()

                ' GetDataRow is called before the handle check, but dr is only dereferenced when
                ' the handle is non-negative. An emptied grid therefore yields ID 0 rather than an
                ' exception.
                Dim dr As DataRow = gvAngebote.GetDataRow(gvAngebote.FocusedRowHandle)
                If gvAngebote.FocusedRowHandle < 0 Then
                    intFocusedRowHandle = 0
                Else
                    intFocusedRowHandle = CInt(dr.Item("ID").ToString)
                End If
                dr = Nothing

                'OpenFile-Collection bereinigen 
                For intCount As Integer = alOpenFile.Count - 1 To 0 Step -1
                    If alOpenFile.Item(intCount)(2) = intDeletedID Then
                        alOpenFile.Remove(alOpenFile.Item(intCount))
                    End If
                Next intCount

                'RefreshAnagebote mit Anzeigen von Fehlermeldungen!
                Call RefreshAngebote(intFocusedRowHandle)

                'refresh All
                Call EnableButtons(True)

            Case xtpDokumente.Name
                intFocusedRowHandle = CInt(gvDokumente.GetFocusedRowCellValue("ID").ToString)
                Dim intDeletedID As Integer = intFocusedRowHandle
                'Daten löschen?'
                If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                Try
                    ' Unlike the offers branch, this branch physically deletes the document
                    ' record. Any SQL error is reported and the method exits before the grid is
                    ' changed.
                    C_Data.ExecuteSQL("DELETE FROM AUFTRAG_DOKUMENTE WHERE ID = " & CStr(intFocusedRowHandle))
                Catch ex As Exception
                    'Datenquelle kann nicht geöffnet werden. Die Datei kann nicht gefunden oder der Dateityp nicht erkannt werden.
                    Call C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OKOnly, "", "")
                    Exit Sub
                End Try

                gvDokumente.GetFocusedDataRow.Delete()
                Application.DoEvents()

                Dim dr As DataRow = gvDokumente.GetDataRow(gvDokumente.FocusedRowHandle)
                If gvDokumente.FocusedRowHandle < 0 Then
                    intFocusedRowHandle = 0
                Else
                    intFocusedRowHandle = CInt(dr.Item("ID").ToString)
                End If
                dr = Nothing

                'OpenFile-Collection bereinigen
                For intCount As Integer = alOpenFile.Count - 1 To 0 Step -1
                    If alOpenFile.Item(intCount)(2) = intDeletedID Then
                        alOpenFile.Remove(alOpenFile.Item(intCount))
                    End If
                Next intCount

                'RefreshDokumente mit Anzeigen von Fehlermeldungen!
                Call RefreshDokumente(intFocusedRowHandle)

                'refresh All
                Call EnableButtons(True)

            ' On the journal tab the confirmation comes before the ID is read, and no local
            ' deleted-ID copy is kept.
            Case xtpJournale.Name
                'Daten löschen?'
                If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If

                intFocusedRowHandle = CInt(gvJournal.GetFocusedRowCellValue("ID").ToString)

                ' The master view is Views(0). If it is focused, the user chose a journal entry.
                ' Otherwise the focused view is the expanded detail level, and only one attached
                ' document is deleted.
                If DirectCast(gcJournal.FocusedView, GridView) Is gcJournal.Views(0) Then
                    ' DeleteJournal returns False after it has shown its own error, so the grid
                    ' row is kept when the delete fails.
                    If DeleteJournal(intFocusedRowHandle) Then
                        gvJournal.GetFocusedDataRow.Delete()
                        Application.DoEvents()

                        Dim dr As DataRow = gvJournal.GetDataRow(gvJournal.FocusedRowHandle)
                        If gvJournal.FocusedRowHandle < 0 Then
                            intFocusedRowHandle = 0
                        Else
                            intFocusedRowHandle = CInt(dr.Item("ID").ToString)
                        End If
                        dr = Nothing

                        'refresh Journal
                        Call RefreshJournal(intFocusedRowHandle)

                        'refresh All
                        Call EnableButtons(True)
                    End If
                Else
                    Try
                        ' The document ID is taken from the focused detail view, not from
                        ' gvJournal. Any exception inside this Try reports the message, and then
                        ' neither alOpenFile nor the grid is refreshed.
                        C_Data.ExecuteSQL("DELETE FROM AUFTRAG_JOURNAL_DOKUMENTE WHERE ID = " & DirectCast(gcJournal.FocusedView, GridView).GetFocusedRowCellValue("ID").ToString)

                        'OpenFile-Collection bereinigen
                        For intCount As Integer = alOpenFile.Count - 1 To 0 Step -1
                            ' The comparison uses the ID read from gvJournal before, which is the
                            ' master journal entry's ID, not the deleted document's ID.
                            If alOpenFile.Item(intCount)(2) = intFocusedRowHandle Then
                                alOpenFile.Remove(alOpenFile.Item(intCount))
                            End If
                        Next intCount

                        'refresh Journal
                        Call RefreshJournal(intFocusedRowHandle)

                        'refresh All
                        Call EnableButtons(True)

                    Catch ex As Exception
                        'Datenquelle kann nicht geöffnet werden. Die Datei kann nicht gefunden oder der Dateityp nicht erkannt werden.
                        Call C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OKOnly, "", "")
                    End Try

                End If

        End Select

    End Sub

#End Region

#Region " Events Buttons "

    Private Sub bbiEUDR_Add_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Add.ItemClick
        ' No action while IdAuftragKopf is 0. This test comes before the read-only test, so no
        ' message is shown in that case.
        If IdAuftragKopf = 0 Then Exit Sub

        If bolReadOnly Then
            Call C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OKOnly, "", "")
            Exit Sub
        End If


        ' The form only guards the call; the link itself is handled by ucEudrData.
        ucEudrData.RelationEUDR_Add()


    End Sub

    ''' <summary>
    ''' Unlike Add and New, removing has no IdAuftragKopf check; only read-only mode blocks it.
    ''' </summary>
    Private Sub bbiEUDR_Del_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Del.ItemClick
        If bolReadOnly Then
            Call C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OKOnly, "", "")
            Exit Sub
        End If

        ucEudrData.RelationEUDR_Remove()

    End Sub

    ''' <summary>
    ''' Here the read-only message comes first, so it appears even when IdAuftragKopf is 0.
    ''' </summary>
    Private Sub bbiEUDR_New_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_New.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OKOnly, "", "")
            Exit Sub
        End If
        If IdAuftragKopf = 0 Then Exit Sub

        ucEudrData.RelationEUDR_CreateAdd()

    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Returns True only when every step succeeds. Any exception shows FE-GL-34 with the message
    ''' and returns False. The scheduler appointment is removed before the stored procedure runs, so
    ''' it is already gone if the procedure then fails.
    ''' </summary>
    Private Function DeleteJournal(ByVal pIdAuftragJournal As Integer) As Boolean
        'Löschen eines Journalpostens!
        DeleteJournal = False
        Try
            Dim frm As Object
            ' The scheduler is only updated when an F_SCHEDULER form is currently open in the MDI
            ' host. The appointment is identified by the table name and the journal ID as a
            ' string.
            frm = C_mdi.MDIFormGet("F_SCHEDULER", 0)
            If Not frm Is Nothing Then
                'Tabelle : AUFTRAG_JOURNAL
                DirectCast(frm, CalneRio.F_Scheduler).DeleteJournalAppointment("AUFTRAG_JOURNAL", CStr(pIdAuftragJournal))
            End If

            Dim strExecuteProc As String = "midetor_AUFTRAG_JOURNAL_DEL"
            Dim sqlParams(0) As SqlParameter
            sqlParams(0) = C_Data.ParBindInt32("pID_AUFTRAG_JOURNAL", pIdAuftragJournal)
            ' The stored procedure runs through C_Data.Table, and its result is not used.
            C_Data.Table(strExecuteProc, sqlParams)

            'OpenFile-Collection bereinigen
            Dim intCount As Integer
            For intCount = alOpenFile.Count - 1 To 0 Step -1
                'ID_AUFTRAG_JOURNAL
                If alOpenFile.Item(intCount)(2) = pIdAuftragJournal Then
                    alOpenFile.Remove(alOpenFile.Item(intCount))
                End If
            Next intCount

            ' This is reached only after the scheduler call, the procedure and the alOpenFile
            ' cleanup have all passed without an exception.
            DeleteJournal = True

        Catch ex As Exception
            'Datenquelle kann nicht geöffnet werden. Die Datei kann nicht gefunden oder der Dateityp nicht erkannt werden.
            Call C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OKOnly, "", "")
        End Try

    End Function


    ''' <summary>
    ''' Double-clicking a document opens it for editing only on a real data row, and only while the
    ''' edit button is visible. That makes the button's visibility the permission check.
    ''' </summary>
    Private Sub gvDokumente_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvDokumente.DoubleClick
        If gvDokumente.FocusedRowHandle < 0 Then Exit Sub
        If bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            bbiBearbeiten.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the journal master/detail grid for IdAuftragKopf. A pSelID other than 0 then
    ''' refocuses the entry with that ID, expands its documents and refills the detail editors.
    ''' </summary>
    Private Sub RefreshJournal(ByVal pSelID As Integer)
        '------------
        ' Journal
        '------------
        'Masterdaten laden
        'pID_AUFTRAG_KOPF
        Dim cls As Collection
        ' cls holds texts looked up by keys: "60" to "63" are used for column captions, "426"
        ' names the relation and "427" is the document column caption.
        cls = C_Loc.LoadColString(2, "60,61,62,63,426, 427", "")

        Dim strExecuteProc As String = "midetor_AUFTRAG_JOURNAL_SEL"

        Dim sqlParams(0) As SqlParameter
        sqlParams(0) = C_Data.ParBindInt32("pID_AUFTRAG_KOPF", IdAuftragKopf)
        Dim dtM As DataTable
        dtM = C_Data.Table(strExecuteProc, sqlParams)
        dtM.TableName = "M"

        ' Only documents of journal entries that belong to this order are loaded. The join through
        ' AUFTRAG_JOURNAL restricts them by ID_AUFTRAG_KOPF.
        Dim dtD As DataTable = C_Data.Table("SELECT AUFTRAG_JOURNAL_DOKUMENTE.ID," _
                                             & "AUFTRAG_JOURNAL_DOKUMENTE.ID_AUFTRAG_JOURNAL," _
                                             & "AUFTRAG_JOURNAL_DOKUMENTE.DOKUMENTE_NAME" _
                                             & " FROM AUFTRAG_JOURNAL" _
                                             & " INNER JOIN AUFTRAG_JOURNAL_DOKUMENTE ON AUFTRAG_JOURNAL_DOKUMENTE.ID_AUFTRAG_JOURNAL = AUFTRAG_JOURNAL.ID" _
                                             & " WHERE AUFTRAG_JOURNAL.ID_AUFTRAG_KOPF = " & CStr(IdAuftragKopf))
        dtD.TableName = "D"

        'Spaltenüberschriften setzen!
        With dtD
            ' In the detail table only DOKUMENTE_NAME keeps a caption and stays visible. Every
            ' other column is mapped Hidden.
            For intCount As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(intCount).ColumnName
                    Case "DOKUMENTE_NAME"
                        dtD.Columns("DOKUMENTE_NAME").Caption = CStr(cls("427"))
                    Case Else
                        dtD.Columns(intCount).ColumnMapping = System.Data.MappingType.Hidden
                        dtD.Columns("ID_AUFTRAG_JOURNAL").ColumnMapping = System.Data.MappingType.Hidden
                End Select
            Next
        End With

        'Datensatz erstellen
        Dim ds As New DataSet

        'Tabellen dem Datensatz hinzufügen
        ds.Tables.Add(dtM)
        ds.Tables.Add(dtD)

        ' The relation needs an ID column in M and an ID_AUFTRAG_JOURNAL column in D. Through it
        ' each journal row can show its documents as a child level.
        ds.Relations.Add(CStr(cls("426")), ds.Tables("M").Columns("ID"), ds.Tables("D").Columns("ID_AUFTRAG_JOURNAL"))

        ' dtM is bound after it was added to ds, so the grid can reach the relation through the
        ' table's DataSet.
        gcJournal.DataSource = dtM

        'Spalten in Grid erzeugen
        gvJournalDokumente.PopulateColumns(ds.Tables("D"))

        ' Only the listed fields get captions and stay visible; any other column the procedure
        ' returns is hidden. TIME_FROM, TIME_TO and STARTDATE are shown as short dates.
        With gvJournal
            For intCount As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(intCount).FieldName

                    Case "TIME_FROM"
                        .Columns(intCount).Caption = lcTimeFrom.Text
                        C_GridDX.gvColumnFormat(.Columns(intCount), "{0:d}")

                    Case "TIME_TO"
                        .Columns(intCount).Caption = lcTimeTo.Text
                        C_GridDX.gvColumnFormat(.Columns(intCount), "{0:d}")

                    Case "BETREFF"
                        .Columns(intCount).Caption = uctBetreff.ValueCaption

                    Case "NOTIZ"
                        .Columns(intCount).Caption = ucrNotiz.ValueCaption

                    Case "KAT_JOURNALKURZ"
                        .Columns(intCount).Caption = uchKatJournal.ValueCaption

                    Case "STARTDATE"
                        .Columns(intCount).Caption = lcErinnTermin.Text
                        C_GridDX.gvColumnFormat(.Columns(intCount), "{0:d}")

                    Case "USERS_KURZ"
                        .Columns(intCount).Caption = CStr(cls.Item("60"))

                    Case "DATUM"
                        .Columns(intCount).Caption = CStr(cls.Item("62"))

                    Case "USERS_ANDERUNG_KURZ"
                        .Columns(intCount).Caption = CStr(cls.Item("61"))

                    Case "DATUM_ANDERUNG"
                        .Columns(intCount).Caption = CStr(cls.Item("63"))

                    Case Else
                        .Columns(intCount).Visible = False

                End Select

            Next intCount
        End With

        gvJournal.ClearGrouping()
        gcJournal.ForceInitialize()

        gvJournal.OptionsSelection.EnableAppearanceFocusedCell = False

        ' With no journal rows, the date and time editors are cleared here. Subject, note and
        ' category are not reset in this block.
        If gvJournal.RowCount = 0 Then
            deFrom.Text = ""
            deTo.Text = ""
            teTimeFrom.EditValue = System.DBNull.Value
            teTimeTo.EditValue = System.DBNull.Value
            teTimeFrom.Enabled = (deFrom.Text <> "")
            teTimeTo.Enabled = (deTo.Text <> "")

            deTimeRemember.Text = ""
            teTimeRemember.EditValue = System.DBNull.Value
            teTimeRemember.Enabled = (deTimeRemember.Text <> "")

            deErinnTermin.Text = ""
            teErinnTermin.EditValue = System.DBNull.Value
        End If

        If Not pSelID = 0 Then
            'pSelID -> wenn "0" dann s-ID nicht neu selektieren!

            'neu Positionieren auf letzten oder neuen Eintras!
            Dim intPSelID As Integer
            ' The search starts at row 0, the default of intPSelID, and matches the ID column's
            ' displayed text. For example, pSelID 42 finds the row showing "42". Integer.MinValue
            ' means no row matched, and focus is then left as it is.
            intPSelID = gvJournal.LocateByDisplayText(intPSelID, gvJournal.Columns("ID"), CStr(pSelID))
            If Not intPSelID = Integer.MinValue Then
                gvJournal.FocusedRowHandle = intPSelID
                ' The handler is called directly so the editors are filled even if that row was
                ' already focused. It ignores its sender and e, so passing Nothing is harmless.
                gvJournal_FocusedRowChanged(Nothing, Nothing)
                gvJournal.ExpandMasterRow(intPSelID)
            End If
        End If
    End Sub

#End Region

#Region " Events Data "

#Region " Journal "

    ''' <summary>
    ''' Copies the focused journal row into the detail editors, or clears them when no data row is
    ''' focused. It always ends with EnableButtons(True).
    ''' </summary>
    Private Sub gvJournal_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvJournal.FocusedRowChanged
        Dim dr As DataRow = gvJournal.GetDataRow(gvJournal.FocusedRowHandle)


        If gvJournal.FocusedRowHandle < 0 Then
            'Warnung
            deFrom.Text = ""
            deTo.Text = ""
            teTimeFrom.EditValue = System.DBNull.Value
            teTimeTo.EditValue = System.DBNull.Value
            teTimeFrom.Enabled = (deFrom.Text <> "")
            teTimeTo.Enabled = (deTo.Text <> "")


            uctBetreff.Value = ""

            ucrNotiz.Value = ""

            uchKatJournal.Value = ""

            deTimeRemember.Text = ""
            teTimeRemember.EditValue = System.DBNull.Value
            teTimeRemember.Enabled = (deTimeRemember.Text <> "")

            deErinnTermin.Text = ""
            teErinnTermin.EditValue = System.DBNull.Value
        Else
            '{TIME_FROM}
            If IsDBNull(dr.Item("TIME_FROM")) Then
                'Warnung
                deFrom.Text = ""
            Else
                ' Setting the date also raises deVon_EditValueChanged, which enables teTimeFrom.
                ' The Enabled assignment below then settles the state from the text.
                deFrom.DateTime = CDate(dr.Item("TIME_FROM"))
            End If

            '{TIME_TO}
            If IsDBNull(dr.Item("TIME_TO")) Then
                'Warnung
                deTo.Text = ""
            Else
                deTo.DateTime = CDate(dr.Item("TIME_TO"))
            End If

            ' The raw column value, which may be DBNull, goes to the time editor. The date and
            ' time editors are filled from the same TIME_FROM and TIME_TO fields.
            teTimeFrom.EditValue = dr.Item("TIME_FROM")
            teTimeTo.EditValue = dr.Item("TIME_TO")
            teTimeFrom.Enabled = (deFrom.Text <> "")
            teTimeTo.Enabled = (deTo.Text <> "")

            'Betreff
            uctBetreff.Value = dr.Item("BETREFF").ToString

            'Notiz
            ucrNotiz.Value = dr.Item("NOTIZ").ToString

            'KatJournal
            uchKatJournal.ValueID = dr.Item("ID_T_KAT_JOURNAL").ToString
            ' The category editor takes the ID, the short text and the long text of the same row.
            ' KAT_JOURNALKURZ is the text also shown in the grid column.
            uchKatJournal.Value = dr.Item("KAT_JOURNALKURZ").ToString
            uchKatJournal.ValueLong = dr.Item("KAT_JOURNALLANG").ToString

            If IsDBNull(dr.Item("STARTDATE")) Then
                'Warnung
                deErinnTermin.Text = ""
            Else
                deErinnTermin.DateTime = CDate(dr.Item("STARTDATE"))
            End If
            teErinnTermin.EditValue = dr.Item("STARTDATE")

        End If
        dr = Nothing

        'Speichern / Verwerfen -> setzen
        Call EnableButtons(True)
    End Sub

#End Region

#End Region

#Region " Datumsfelder im Journal-Detail "

    ''' <summary>
    ''' Clearing the end date also clears and disables its time editor, so a time never stays
    ''' without a date.
    ''' </summary>
    Private Sub deBis_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles deTo.EditValueChanged
        If deTo.Text = "" Then
            teTimeTo.EditValue = Nothing
            teTimeTo.Enabled = False
            teTimeTo.Text = ""
        Else
            teTimeTo.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule as for the end date: the start time editor is cleared and disabled while deFrom is
    ''' empty.
    ''' </summary>
    Private Sub deVon_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles deFrom.EditValueChanged
        If deFrom.Text = "" Then
            teTimeFrom.EditValue = Nothing
            teTimeFrom.Enabled = False
        Else
            teTimeFrom.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The reminder time follows deTimeRemember in the same way.
    ''' </summary>
    Private Sub deZeit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles deTimeRemember.EditValueChanged
        If deTimeRemember.Text = "" Then
            teTimeRemember.EditValue = Nothing
            teTimeRemember.Enabled = False
        Else
            teTimeRemember.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' While bbiSpeichern is disabled, entering a date or time editor moves focus to the matching
    ''' lc item instead. The same rule is repeated for each date and time editor below.
    ''' </summary>
    Private Sub deVon_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles deFrom.Enter
        If bbiSpeichern.Enabled = False Then
            lcTimeFrom.Focus()
        End If
    End Sub

    Private Sub teTimeFrom_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles teTimeFrom.Enter
        If bbiSpeichern.Enabled = False Then
            lcTimeFrom.Focus()
        End If
    End Sub

    Private Sub deBis_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles deTo.Enter
        If bbiSpeichern.Enabled = False Then
            lcTimeTo.Focus()
        End If
    End Sub

    Private Sub teTimeTo_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles teTimeTo.EditValueChanged

    End Sub

    Private Sub teTimeTo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles teTimeTo.Enter
        If bbiSpeichern.Enabled = False Then
            lcTimeTo.Focus()
        End If
    End Sub

    Private Sub deZeit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles deTimeRemember.Enter
        If bbiSpeichern.Enabled = False Then
            lcTimeRemember.Focus()
        End If
    End Sub

    Private Sub teTimeRemember_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles teTimeRemember.EditValueChanged

    End Sub

    Private Sub teTimeRemember_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles teTimeRemember.Enter
        If bbiSpeichern.Enabled = False Then
            lcTimeRemember.Focus()
        End If
    End Sub

#End Region

End Class
