' Handles the order form's ribbon actions for reminder appointments, document import and Habdaten
' reloading, plus a few grid and editor events. Files are attached in one of two places: through
' AuftragDokumenteSave on the documents tab, or straight into AUFTRAG_JOURNAL_DOKUMENTE under the
' focused journal row. The handlers share form state: bolReadOnly blocks imports, ID_User stamps
' every write, and IdAuftragKopf selects the order head whose CONFIG_HOLZ drives the Habdaten
' grid.
Imports System.IO
Imports DevExpress.Pdf
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports CalbeTra
Imports CalbeTra.GridLayout
Imports JalviVia
Imports ObraBex
Imports LanviVo
Imports LanviVo.C_SharedData
Imports DorlaVex
Imports CalneRio
Imports WfpNGgen.C_Gen
Imports WfpAI
Imports DevExpress.AIIntegration

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Menü Habdaten"
    Private Sub bbiErinnTermin_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiErinnTermin.ItemClick
        Dim strId As String = ""
        Dim strPara As String = ""
        ' With an empty bbiNeu.Tag only the focused journal ID is sent. Otherwise the editor
        ' values are joined with "||*||" after ID_Journal.
        If bbiNeu.Tag = "" Then
            If gvJournal.FocusedRowHandle >= 0 Then
                strId = gvJournal.GetDataRow(gvJournal.FocusedRowHandle)("ID").ToString ' die anderen Parameter immer aus der db abholen..
            End If
        Else ' Bestehendes Journal aktualisieren, neuen Termin erstellen und bestehendes journal nachziehen 
            strPara = deFrom.Text & "||*||" & teTimeFrom.Text & "||*||" &
                deTo.Text & "||*||" & teTimeTo.Text & "||*||" &
                uctBetreff.Value & "||*||" & ucrNotiz.Value
            strId = ID_Journal
        End If
        ' With no focused row and no edit mode, strId stays empty and the scheduler is not opened.
        If strId <> "" Then
            ' For example, ID 42 with no editor values gives "42", and with editor values it gives
            ' "42||*||<from date>||*||…".
            strPara = strId & IIf(strPara = "", "", "||*||" & strPara)
            c_mdiRun.RunF_Scheduler("AUFTRAG_JOURNAL", strPara)
        End If
    End Sub
#End Region
#Region "Menü Dokumente"
    ''' <summary>
    ''' Datei einfügen in dxGridView (dokumente)
    ''' </summary>
    Private Sub bbiDocNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocNeu.ItemClick

        ' Read-only users get an error message and no file is read.
        If bolReadOnly Then
            'Orginal message: Sie sind nicht berichtigt, diese Aktion durchzuführen!
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        ' The selected tab decides the target: documents go through AuftragDokumenteSave, and
        ' journal files go under the focused journal row.
        Dim strName As String = xtcAuftrag.SelectedTabPage.Name
        If strName = xtpDokumente.Name Then
            ofdDatei.Multiselect = True
            If ofdDatei.ShowDialog() = DialogResult.OK Then
                For i As Integer = 0 To ofdDatei.FileNames.Length - 1
                    AuftragDokumenteSave(ofdDatei.FileNames(i))
                Next
                'Neu = 1 Dokument wurde importiert
                C_MssgBox.Meldung("IN-AD-03", ucMssgBoxTyp.Information, "", "")
                ' The document list is reloaded once, after all selected files are saved.
                RefreshDokumente(0)
            End If

        ElseIf strName = xtpJournale.Name Then
            ' A negative row handle means no existing journal row is focused, so there is no ID to
            ' attach the files to.
            If gvJournal.FocusedRowHandle < 0 Then
                'Bitte erst eine Zeile anklicken 
                'Eine Datei kann nicht in einen neuen Eintrag eingebettet werden. 
                'Bitte erst eine Journalzeile anklicken und wählen Sie die Zeile Datei auswählen und in Gridview einfügen
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If
            ofdDatei.Multiselect = True
            ' Clearing the name keeps an earlier selection from showing in the dialog.
            ofdDatei.FileName = ""
            If ofdDatei.ShowDialog() = DialogResult.OK Then
                For i As Integer = 0 To ofdDatei.FileNames.Length - 1
                    Using fs As New FileStream(ofdDatei.FileNames(i), FileMode.Open, FileAccess.Read)
                    Dim FI As New FileInfo(ofdDatei.FileNames(i))
                    ' The buffer is exactly the file size; CInt throws an OverflowException for
                    ' files above Integer.MaxValue bytes, and an empty file gives an empty array.
                    Dim byteArray(CInt(fs.Length) - 1) As Byte
                    fs.ReadExactly(byteArray, 0, CInt(fs.Length))
                    'call close member of filestream object
                    fs.Close()
                    ' Each file becomes its own row, with the current user as creator and last
                    ' editor. The journal and user IDs are concatenated into the SQL, while the
                    ' file name and content are passed as parameters.
                    C_Data.ExecuteSQL("INSERT INTO AUFTRAG_JOURNAL_DOKUMENTE (" &
                        "ID_AUFTRAG_JOURNAL, DOKUMENTE_NAME," &
                        "ID_USERS, ID_USERS_ANDERUNG," &
                        "DATUM, DATUM_ANDERUNG, " &
                        "DOKUMENT) VALUES(" & gvJournal.GetDataRow(gvJournal.FocusedRowHandle)("ID").ToString & ", " &
                        "@DOKUMENTE_NAME," & ID_User & " , " & ID_User & " , " &
                    "GETDATE() , GETDATE() ,  @DOKUMENT)", New SqlParameter() {C_Data.ParBindVarBinary("DOKUMENT", byteArray),
                        New SqlParameter("@DOKUMENTE_NAME", SqlDbType.NVarChar) With {.Value = FI.Name}})
                    End Using
                Next
                ' The journal's change user and date are updated once, after all inserts. The
                ' leading 0 turns ID 42 into "ID =042", which SQL reads as 42.
                C_Data.ExecuteSQL("UPDATE AUFTRAG_JOURNAL SET ID_USERS_ANDERUNG =" & ID_User & " , DATUM_ANDERUNG = GETDATE() " &
                    "WHERE ID =0" & gvJournal.GetDataRow(gvJournal.FocusedRowHandle)("ID").ToString)

                C_MssgBox.Meldung("IN-AD-03", ucMssgBoxTyp.Information, "", "")
                ' The focused journal ID is read again after the inserts and handed to
                ' RefreshJournal.
                RefreshJournal(CInt(gvJournal.GetDataRow(gvJournal.FocusedRowHandle)("ID").ToString))
            End If
        End If
    End Sub

#End Region
    Private Sub gcJournal_DoubleClick(sender As Object, e As EventArgs) Handles gcJournal.DoubleClick
        ' Double-click opens editing only in a detail view other than Views(0), on a valid row,
        ' and only while the edit button is visible.
        If CType(gcJournal.FocusedView, GridView) IsNot gcJournal.Views(0) AndAlso
                CType(gcJournal.FocusedView, GridView).FocusedRowHandle >= 0 AndAlso
                bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            bbiBearbeiten.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Ctrl on either coordinate field opens the same conversion dialog with both values.
    ''' </summary>
    Private Sub uctGeoPositionLat_ValuePressCtrl() Handles uctGeoPositionLat.ValuePressCtrl, uctGeoPositionLong.ValuePressCtrl
        Dim strLat As String = uctGeoPositionLat.Value
        Dim strLong As String = uctGeoPositionLong.Value
        ' Only when Run returns True are both fields overwritten and uctGeoPosition_ValueChanged
        ' called.
        If New F_CoordConvert().Run(bolReadOnly, strLat, strLong) Then
            uctGeoPositionLat.Value = strLat
            uctGeoPositionLong.Value = strLong
            uctGeoPosition_ValueChanged()
        End If
    End Sub
    Private Sub gvAbwicklung_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles gvAbwicklung.CustomColumnDisplayText
        If e.Column.FieldName = "CAPTION" Then
            ' Mid from position 4 drops the first three characters, so "01 Lieferung" shows
            ' "Lieferung" and shorter text shows as empty.
            e.DisplayText = Mid(CStr(e.Value), 4)
        End If
    End Sub
#Region "Refresh"
    Private Sub RefreshHab()
        ' With no order head loaded there is nothing to query.
        If IdAuftragKopf = 0 Then Exit Sub
        'Suchfelder sowie Menge, Preis und Sorten als Array abspeichern
        Dim strFelder As String() = Split(C_Data.Table("SELECT CONFIG_HOLZ FROM AUFTRAG_KOPF WHERE ID = " & IdAuftragKopf).Rows(0)(0).ToString, "|")
        Dim FC_ResultDtInfo0 As New ArrayList
        strFelder = Split(strFelder(0), ";")
        For i As Integer = 0 To UBound(strFelder)
            FC_ResultDtInfo0.Add(strFelder(i))
        Next
        Dim strSqlFrom As String = GetFrom("HAB", 39, "")
        Dim strWhere As String = "HAB.ID_AUFTRAG_KOPF = " & IdAuftragKopf

        ' The columns are cleared so that LoadListView builds them again from the current field
        ' list.
        gvHabdaten.Columns.Clear()
        LoadListView(True, FC_ResultDtInfo0, "AUFTRAG_HDS", strSqlFrom, strWhere, gcHabdaten, cbMainAUFTRAG_HDS, 0, True, False)
    End Sub

#End Region

End Class
