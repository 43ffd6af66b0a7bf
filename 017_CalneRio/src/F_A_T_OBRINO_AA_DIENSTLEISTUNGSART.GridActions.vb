' Backs an editor for the T_OBRINO_AA_DIENSTLEISTUNGSART table, with a grid of all rows beside a
' group box of detail controls. RefreshGrid loads the table into gcData, and each change of focus
' copies the focused row into the detail controls. The ribbon buttons switch between browse and
' edit mode through EnableButtons; bbiNeu.Tag = "NEW" marks an insert, and an empty Tag marks an
' edit of the focused row. Saving runs the required-field check and both uniqueness checks,
' inserts the row if it is new, writes every field through c_layout.ExecuteFormatSQL and reloads
' the grid focused on the saved ID. Deleting, cancelling, closing with unsaved edits, export,
' print preview and digit-only entry of the number are handled here too.
Imports LanviVo.C_Position
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports JalviVia.C_Layout
Imports LanviVo.C_Layout
Imports JalviVia.C_PrintXtra
Imports LanviVo
Imports DorlaVex
Imports LanviVo.C_MssgBox

Partial Public Class F_A_T_OBRINO_AA_DIENSTLEISTUNGSART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "GRID"

    ''' <summary>
    ''' Reloads the whole table and then focuses the row whose ID equals pSelID. An Integer compared
    ''' with Nothing is compared with 0, so pSelID = 0 skips the refocus and leaves focus wherever
    ''' the grid puts it.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        Dim vFocusRowHandle As Integer
        Dim vSQL As String
        vSQL = " SELECT T_OBRINO_AA_DIENSTLEISTUNGSART.ID, " & _
        "  T_OBRINO_AA_DIENSTLEISTUNGSART.GUID, " & _
        "  T_OBRINO_AA_DIENSTLEISTUNGSART.NUMMER, " & _
        "  T_OBRINO_AA_DIENSTLEISTUNGSART.KURZ, " & _
        "  T_OBRINO_AA_DIENSTLEISTUNGSART.LANG, " & _
        "  T_OBRINO_AA_DIENSTLEISTUNGSART.LDNR, " & _
        "  T_OBRINO_AA_DIENSTLEISTUNGSART.IST_SCHLAG, " & _
        "  T_OBRINO_AA_DIENSTLEISTUNGSART.IST_PFLANZUNG, " & _
        "  T_OBRINO_AA_DIENSTLEISTUNGSART.IST_PFLEGE, " & _
        "  T_OBRINO_AA_DIENSTLEISTUNGSART.IST_RUCK, " & _
        "  T_OBRINO_AA_DIENSTLEISTUNGSART.IST_SONSTIGES, " & _
        "  T_OBRINO_AA_DIENSTLEISTUNGSART.STANDART, " & _
        "  T_OBRINO_AA_DIENSTLEISTUNGSART.UNZULASSIG FROM T_OBRINO_AA_DIENSTLEISTUNGSART " & _
        "        ORDER BY T_OBRINO_AA_DIENSTLEISTUNGSART.ID"


        gcData.DataSource = C_Data.Table(vSQL)
        ' Zuweisung der Feld-Namen zu Gridspalten
        With gvData
            ' Each visible column takes its caption from the matching detail control, so grid
            ' headers match the form's labels. Any column not listed, such as GUID, is hidden.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID" : .Columns(i).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER" : .Columns(i).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ" : .Columns(i).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG" : .Columns(i).Caption = uctTabelleLang.ValueCaption
                    Case "LDNR" : .Columns(i).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART" : .Columns(i).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = uccTabelleUnzulassig.ValueCaption
                    Case "IST_SCHLAG" : .Columns(i).Caption = uccIstSchlag.ValueCaption
                    Case "IST_PFLANZUNG" : .Columns(i).Caption = uccIstPflanz.ValueCaption
                    Case "IST_PFLEGE" : .Columns(i).Caption = uccIstPflege.ValueCaption
                    Case "IST_RUCK" : .Columns(i).Caption = uccIstRuck.ValueCaption
                    Case "IST_SONSTIGES" : .Columns(i).Caption = uccIstSonst.ValueCaption

                    Case Else
                        .Columns(i).Visible = False
                End Select

            Next
        End With
        ' Grouping is cleared and the grid is initialized before the search below, so that row
        ' handles refer to plain data rows.
        gvData.ClearGrouping()
        gcData.ForceInitialize()

        ' With the focused-cell highlight off, the focused row shows as a whole row rather than as
        ' a single cell.
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Ist pSelID gefüllt wird der focus auf diese Zeile gesetzt
        If pSelID <> Nothing Then
            ' der focus wird auf der neuen / bearbeitetn Row gesetzt 
            vFocusRowHandle = gvData.LocateByDisplayText(vFocusRowHandle, gvData.Columns("ID"), pSelID)
            ' LocateByDisplayText searches from row handle 0 and returns Integer.MinValue when no
            ' row shows pSelID in its ID column. The handler is called directly so that the detail
            ' controls are refilled even when the focused handle does not change and no event
            ' fires.
            If vFocusRowHandle <> Integer.MinValue Then
                gvData.FocusedRowHandle = vFocusRowHandle
                gvGrid_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' keine ID-Eingabe => Lock/Disable
        ucnTabelleID.ValueLock = True

    End Sub


    ''' <summary>
    ''' Other code calls this handler with Nothing for both arguments, so it reads only gvData and
    ''' not sender or e. A negative handle means no data row is focused, and the detail controls are
    ''' then cleared. Every call ends by returning the buttons to browse mode.
    ''' </summary>
    Private Sub gvGrid_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        Dim vDR As DataRow = gvData.GetDataRow(gvData.FocusedRowHandle)

        If gvData.FocusedRowHandle < 0 Then
            ClearGroupBoxControlsValue(gcMain)
        Else

            ucnTabelleID.Value = vDR("ID").ToString()
            uctTabelleNummer.Value = vDR("NUMMER").ToString()
            uctTabelleKurz.Value = vDR("KURZ").ToString()
            uctTabelleLang.Value = vDR("LANG").ToString()
            ucnTabelleLDNR.Value = vDR("LDNR").ToString()
            uccTabelleUnzulassig.ValueChecked = vDR("UNZULASSIG")
            uccTabelleStandart.ValueChecked = vDR("STANDART")
            uccIstSchlag.ValueChecked = vDR("IST_SCHLAG")
            uccIstPflanz.ValueChecked = vDR("IST_PFLANZUNG")
            uccIstPflege.ValueChecked = vDR("IST_PFLEGE")
            uccIstRuck.ValueChecked = vDR("IST_RUCK")
            uccIstSonst.ValueChecked = vDR("IST_SONSTIGES")

        End If
        vDR = Nothing
        EnableButtons(True)
    End Sub

#End Region

#Region "BarManager"

    ''' <summary>
    ''' The Tag value "NEW" is read by the save handler, UniqueValue and UniqueID to choose between
    ''' insert and update. The proposed ID is MAX(ID)+1, or 1 for an empty table; for example,
    ''' existing IDs 1, 2 and 5 give 6.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick

        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        ClearGroupBoxControlsValue(gcMain)
        Dim vSQL As String
        vSQL = " SELECT  CASE WHEN  MAX(T_OBRINO_AA_DIENSTLEISTUNGSART.ID) IS NULL THEN 1 ELSE MAX(T_OBRINO_AA_DIENSTLEISTUNGSART.ID)+1 END AS NEW_ID " &
        " FROM T_OBRINO_AA_DIENSTLEISTUNGSART "

        ucnTabelleID.Value = C_Data.Table(vSQL).Rows(0)("NEW_ID")
        ' The ID stays editable only while a new row is entered. RefreshGrid and bbiAbbrechen lock
        ' it again.
        ucnTabelleID.ValueLock = False

        ucnTabelleID.Focus()

    End Sub

    ''' <summary>
    ''' An empty Tag makes the save handler update the focused row. The ID field stays locked, so
    ''' the key cannot change.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)
        bbiNeu.Tag = ""
        uctTabelleNummer.Focus()

    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: required fields in gcMain, then NUMMER uniqueness, then ID
    ''' uniqueness. Any failure shows a message, focuses the field and returns while the form is
    ''' still in edit mode.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If RequiredCheckDX("", gcMain) Then
            If UniqueValue() Then
                Meldung("FE-SD-01{" & uctTabelleNummer.ValueCaption & "}", ucMssgBoxTyp.Hinweis)
                uctTabelleNummer.Focus()
                Return
            End If
            If UniqueID() Then
                Meldung("FE-GL-03", ucMssgBoxTyp.Hinweis)
                ucnTabelleID.Focus()
                Return
            End If

            Dim vID As Integer
            ' The INSERT writes only the key and four fields. The remaining columns are filled by
            ' the ExecuteFormatSQL call that runs after both branches.
            If bbiNeu.Tag = "NEW" Then
                C_Data.ExecuteSQL("INSERT INTO T_OBRINO_AA_DIENSTLEISTUNGSART " &
                        "(ID,NUMMER,KURZ,LANG,UNZULASSIG) VALUES " &
                        "(@ID,@NUMMER,@KURZ,@LANG,@UNZULASSIG) ",
                         C_Data.ParBindInt32("ID", ucnTabelleID.Value),
                         C_Data.ParBindNVarCh("NUMMER", uctTabelleNummer.ValueMaxLenght, uctTabelleNummer.Value),
                         C_Data.ParBindNVarCh("KURZ", uctTabelleKurz.ValueMaxLenght, uctTabelleKurz.Value),
                         C_Data.ParBindNVarCh("LANG", uctTabelleLang.ValueMaxLenght, uctTabelleLang.Value),
                         C_Data.ParBindBit("UNZULASSIG", uccTabelleUnzulassig.ValueChecked))

                vID = ucnTabelleID.Value

            Else

                ' An update takes its key from the focused grid row, not from the locked ID field.
                vID = gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
            End If

            '     XX wichtig immer
            c_layout.ExecuteFormatSQL("T_OBRINO_AA_DIENSTLEISTUNGSART", "ID", vID,
                                            New Object(,) {{"ID", ucnTabelleID},
                                                            {"NUMMER", uctTabelleNummer},
                                                            {"KURZ", uctTabelleKurz},
                                                            {"LANG", uctTabelleLang},
                                                            {"LDNR", ucnTabelleLDNR},
                                                            {"IST_SCHLAG", uccIstSchlag},
                                                            {"IST_PFLANZUNG", uccIstPflanz},
                                                            {"IST_PFLEGE", uccIstPflege},
                                                            {"IST_RUCK", uccIstRuck},
                                                            {"IST_SONSTIGES", uccIstSonst},
                                                            {"STANDART", uccTabelleStandart},
                                                            {"UNZULASSIG", uccTabelleUnzulassig}})


            ' ist bei Standart-Feld von Tabellen
            If uccTabelleStandart.ValueChecked Then
                ' At most one row keeps STANDART set: saving a row with it checked resets the flag
                ' on every other row.
                C_Data.ExecuteSQL("UPDATE T_OBRINO_AA_DIENSTLEISTUNGSART SET STANDART = 0 WHERE ID <> " & vID)
            End If

            EnableButtons(True)
            ' The grid is reloaded with the saved ID, so focus returns to that row.
            RefreshGrid(vID)

        End If
    End Sub

    ''' <summary>
    ''' After the delete succeeds, the row is also removed from the grid's data. DoEvents lets the
    ''' grid move focus, and the ID of the newly focused row, or 0 when none is left, is passed to
    ''' RefreshGrid so that focus stays on that neighbour after the reload.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Dim vID As Integer = gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
        If Delete(vID) Then
            gvData.GetFocusedDataRow.Delete()
            Application.DoEvents()
            Dim vDR As DataRow = gvData.GetDataRow(gvData.FocusedRowHandle)
            If gvData.FocusedRowHandle < 0 Then
                vID = 0
            Else
                vID = vDR("ID").ToString()
            End If
            vDR = Nothing
            RefreshGrid(vID)
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' pIDs may hold one ID or several separated by commas. The result is False when the user
    ''' declines the confirmation.
    ''' </summary>
    Private Function Delete(pIDs As String) As Boolean
        ' Rückgabe=TRUE Element kann gelöscht werden bzw. wurde gelöscht
        Dim vDelAllowed As Boolean
        Dim vIDs() As String
        vDelAllowed = True
        '-------------------------- Abfrage DELETE-Allowed ------------------------START
        ' wenn ein Grund vorhanden ist die den Löschvorgang/ das Löschen 
        ' der Zeilen/s verhindert vDelAllowed = False setzen 
        '--------------------------- Nachfrage, Aktion

        If vDelAllowed Then
            ' Nothing is deleted unless the question is answered Yes.
            If Meldung("SI-GL-01", ucMssgBoxTyp.Frage) = MsgBoxResult.Yes Then

                ' Steuerung ob Element bzw Elemente zu löschen sind
                vIDs = Split(pIDs, ",")

                ' ----------- Abfrage ob alle lösschbar
                For i As Integer = 0 To UBound(vIDs)
                Next
                ' -----------

                If vDelAllowed Then
                    For i As Integer = 0 To UBound(vIDs)

                        ' Each ID is deleted in its own transaction. A failure shows the database
                        ' message and rolls back only that ID, and the loop then goes on with the
                        ' next one.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("DELETE FROM T_OBRINO_AA_DIENSTLEISTUNGSART WHERE ID=0" & vIDs(i))
                            vDelAllowed = True
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}",
                                    ucMssgBoxTyp.Fehler)
                            C_Data.Rollback()
                            Delete = False
                        End Try
                    Next
                End If
            Else
                vDelAllowed = False
            End If

        End If
        Return vDelAllowed
    End Function

    ''' <summary>
    ''' Closing runs F_FormClosing, which asks about unsaved edits.
    ''' </summary>
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick

        Close()

    End Sub
    ''' <summary>
    ''' Refilling the controls from the focused row discards the edits; for an unfinished new entry
    ''' it shows the focused row again. The ID is locked again because bbiNeu may have unlocked it.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' wichtig
        gvGrid_FocusedRowChanged(Nothing, Nothing)
        '  wegen NEW/ 
        ucnTabelleID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub gv_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvData.BeforeLeaveRow
        ' Focus may leave a row only while bbiClose is enabled. The button's state therefore locks
        ' the grid while a record is being edited.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button means an edit is in progress. Yes tries to save, and if the save
        ' button is still enabled afterwards, as when a check returned early, closing is
        ' cancelled. No discards the edits, and Cancel keeps the form open.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()

                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' wichtig 
        SaveFormDX(Me, {gcData})


    End Sub

#End Region

#Region "PRIMARY Key Überprüfung"

    ''' <summary>
    ''' Returns True when another row already has the same NUMMER and the same UNZULASSIG flag. For
    ''' example, NUMMER "10" may exist once with UNZULASSIG 0 and once with 1. With an empty number
    ''' or no focused row it returns False without querying.
    ''' </summary>
    Private Function UniqueValue() As Boolean
        Dim vSQL As String
        UniqueValue = False
        If (uctTabelleNummer.Value = "") Or gvData.FocusedRowHandle < 0 Then
            Return UniqueValue
            ' hier kein Else sondern Exit
        End If

        Dim vID As String
        If bbiNeu.Tag = "NEW" Then
            vID = ""
        Else
            ' Aktuelelr Datensatz nicht prüfen
            vID = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
        End If
        ' Nummer-Überprüfung
        vSQL = "SELECT COUNT(TBL.NUMMER) AS POCET  " &
                "FROM T_OBRINO_AA_DIENSTLEISTUNGSART  TBL " &
                 "WHERE TBL.NUMMER ='" & Replace(uctTabelleNummer.Value, "'", "''") & "'" &
                 " AND TBL.UNZULASSIG = " & IIf(uccTabelleUnzulassig.ValueChecked, 1, 0) & vID

        ' The count becomes the Boolean result: 0 gives False and any other count gives True.
        Return C_Data.Table(vSQL).Rows(0)("POCET")

    End Function
    ''' <summary>
    ''' Returns True when a row other than the one being edited already uses the entered ID. For
    ''' example, a new entry with ID 6 where ID 6 exists counts 1 and gives True, which leads to
    ''' message FE-GL-03.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim vSQL As String
        UniqueID = False
        If ucnTabelleID.Value = "" Or gvData.FocusedRowHandle < 0 Then
            Return UniqueID
            ' hier kein Else sondern Exit
        End If

        Dim vID As String
        If bbiNeu.Tag = "NEW" Then
            vID = ""
        Else
            ' Aktuelelr Datensatz nicht prüfen
            vID = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
        End If

        ' PrimaryKey-ID Überprüfung
        vSQL = "SELECT COUNT(TBL.ID) AS POCET  " &
                "FROM T_OBRINO_AA_DIENSTLEISTUNGSART TBL " &
                 " WHERE TBL.ID =" & ucnTabelleID.Value & vID


        Return C_Data.Table(vSQL).Rows(0)("POCET")

    End Function
#End Region

    ''' <summary>
    ''' One handler serves every export button; e.Item tells c_grid.Export which button was clicked.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToRTF.ItemClick, bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick
        c_grid.Export(gcData, gvData, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        DruckPreview(gcData, Me.Text)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export popup menu opens at the current mouse position.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub
    Private Sub gvAbfuhrStatus_DoubleClick(sender As Object, e As EventArgs) Handles gvData.DoubleClick
        ' A double-click starts editing only when the edit button is enabled and visible.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim vPosition As Point
            Dim vView As DevExpress.XtraGrid.Views.Grid.GridView
            vView = sender
            vPosition = vView.GridControl.PointToClient(Control.MousePosition)
            ' It also must land on a data row, not on a header or on empty space.
            If vView.CalcHitInfo(vPosition).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub
    Private Sub gvAbfuhrStatus_RowCountChanged(sender As Object, e As EventArgs) Handles gvData.RowCountChanged
        ' When the row count changes and a data row is still focused, the detail controls are
        ' refilled to show it. sender is the grid view and is used late-bound here.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvGrid_FocusedRowChanged(gvData, Nothing)
        End If
    End Sub

#Region "Nummer Eingabe"

    ''' <summary>
    ''' Im Nummernfeld sind nur Ziffern zulässig.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub uctNummer_ValueKeyPress(ByRef e As System.Windows.Forms.KeyPressEventArgs) Handles uctTabelleNummer.ValueKeyPress
        ' Only the digits 0 to 9 and Backspace reach the field. Every other key press is marked
        ' handled and dropped.
        Select Case e.KeyChar
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", ControlChars.Back
                ' ok Zeichen, nix zu machen
            Case Else
                ' Alle weiteren Zeichen an Textfeld Steuerung aussetzen
                e.Handled = True
        End Select

    End Sub



#End Region

End Class
