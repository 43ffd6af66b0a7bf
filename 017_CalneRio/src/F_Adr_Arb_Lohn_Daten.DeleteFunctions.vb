' Handles the payroll-data tabs of an address: it keeps detail editors in step with their grids,
' deletes records, checks for duplicate dates and opens a detail-info dialog. The tab page
' selected in xtcLohnDaten decides which grid, table and controls each routine uses. bbiNeu.Tag =
' "NEW" marks that a new record is being entered rather than the focused row being edited. Each
' delete function asks for confirmation and then calls a stored procedure with the record ID and
' the current user ID. It returns False both when the user declines and when the call throws.
Imports DevExpress.Data.Browsing
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports System.Windows.Forms
Imports LanviVo
Imports CalbeTra
Imports ObraBex
Imports DorlaVex
Imports LanreTo

Partial Public Class F_Adr_Arb_Lohn_Daten
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Ferienguthaben "

#Region " Event "

    ''' <summary>
    ''' When the row count changes, this reruns the focused-row handler so the editors show
    ''' whichever row now has focus. It is skipped when GetDataRow returns Nothing for the focused
    ''' handle, as in an empty grid. The event args are passed as Nothing, so the handler it calls
    ''' must not read them.
    ''' </summary>
    Private Sub gvVonDatumFrei1_RowCountChanged(sender As Object, e As EventArgs) Handles gvVonDatumFrei1.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvVonDatumFrei1_FocusedRowChanged(gvVonDatumFrei1, Nothing)
        End If
    End Sub

#End Region

#End Region

#Region " VonDatumFrei 2 "

#Region " Event "

    ''' <summary>
    ''' Same resync as for gvVonDatumFrei1, applied to the second VonDatumFrei grid.
    ''' </summary>
    Private Sub gvVonDatumFrei2_RowCountChanged(sender As Object, e As EventArgs) Handles gvVonDatumFrei2.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvVonDatumFrei2_FocusedRowChanged(gvVonDatumFrei2, Nothing)
        End If
    End Sub

#End Region

#Region " Function "

#End Region

#End Region

#Region " Sollstundenfaktor "

#Region " Event "

    ''' <summary>
    ''' Same resync pattern for the Sollstundenfaktor grid. Nothing happens when no data row is
    ''' focused.
    ''' </summary>
    Private Sub gvSollstundenfaktor_RowCountChanged(sender As Object, e As EventArgs) Handles gvSollstundenfaktor.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvSollstundenfaktor_FocusedRowChanged(gvSollstundenfaktor, Nothing)
        End If
    End Sub

#End Region

#Region " Function "

#End Region

#End Region

#Region " Lohngruppe "

#Region " Event "

    ''' <summary>
    ''' Same resync pattern for the Lohngruppe grid.
    ''' </summary>
    Private Sub gvLohngruppe_RowCountChanged(sender As Object, e As EventArgs) Handles gvLohngruppe.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvLohngruppe_FocusedRowChanged(gvLohngruppe, Nothing)
        End If
    End Sub

#End Region

#End Region

#Region " Functions "

#Region " Ferienguthaben "

#End Region

#Region " Überzeit "

#End Region

#Region " Dienstaltersgeschenk "

#End Region

#Region " VonDatumFrei 1 "

#End Region

#Region " Sollstundenfaktor "

#End Region

#Region " Lohngruppe "

#End Region

#Region " Von/Bis/DatumFrei 1 "

#Region " Event "

    ''' <summary>
    ''' Same resync pattern for the first VonBisDatumFrei grid.
    ''' </summary>
    Private Sub gvVonBisDatumFrei1_RowCountChanged(sender As Object, e As EventArgs) Handles gvVonBisDatumFrei1.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvVonBisDatumFrei1_FocusedRowChanged(gvVonBisDatumFrei1, Nothing)
        End If
    End Sub

#End Region

#Region " Function "

#End Region

#End Region

#Region " Von/Bis/DatumFrei 2 "

#Region " Event "

    ''' <summary>
    ''' Same resync pattern for the second VonBisDatumFrei grid.
    ''' </summary>
    Private Sub gvVonBisDatumFrei2_RowCountChanged(sender As Object, e As EventArgs) Handles gvVonBisDatumFrei2.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvVonBisDatumFrei2_FocusedRowChanged(gvVonBisDatumFrei2, Nothing)
        End If
    End Sub

#End Region

#Region " Function "

#End Region


#End Region

#Region " Von/Bis/DatumFrei 3 "

#Region " Event "

    ''' <summary>
    ''' Same resync pattern for the third VonBisDatumFrei grid.
    ''' </summary>
    Private Sub gvVonBisDatumFrei3_RowCountChanged(sender As Object, e As EventArgs) Handles gvVonBisDatumFrei3.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvVonBisDatumFrei3_FocusedRowChanged(gvVonBisDatumFrei3, Nothing)
        End If
    End Sub

#End Region

#Region " Function "

#End Region

#End Region

#Region " Delete-Funktionen "

    ''' <summary>
    ''' The procedure runs only if the user answers Yes to message SI-GL-01. Otherwise the function
    ''' returns False without touching the database. On an exception, the exception text is wrapped
    ''' into message FE-GL-34 on a new line inside the braces and shown as an error, and the result
    ''' stays False.
    ''' </summary>
    Private Function Delete_Ferienguthaben(pId As Integer) As Boolean

        Delete_Ferienguthaben = False
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = vbYes Then
            Try
                C_Data.ExecuteSQL("wfp_ADR_ARB_LOHN_FERIENGUT_DEL",
                                  {C_Data.ParBindInt32("ID", pId),
                                   C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
                                  })
                ' This line is reached only when ExecuteSQL returned without throwing, so True
                ' means the delete procedure completed.
                Delete_Ferienguthaben = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OK_Error, "", "")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Uses the same confirm, delete and report pattern as Delete_Ferienguthaben, on the UEBERZEIT
    ''' records.
    ''' </summary>
    Private Function Delete_Uberzeit(pId As Integer) As Boolean

        Delete_Uberzeit = False
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = vbYes Then
            Try
                C_Data.ExecuteSQL("wfp_ADR_ARB_LOHN_UEBERZEIT_DEL",
                                  {C_Data.ParBindInt32("ID", pId),
                                   C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
                                  })
                Delete_Uberzeit = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OK_Error, "", "")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Uses the same confirm, delete and report pattern, on the DIENSTALTGESCHENK records.
    ''' </summary>
    Private Function Delete_Dienstaltersgeschenk(pId As Integer) As Boolean

        Delete_Dienstaltersgeschenk = False
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = vbYes Then
            Try
                C_Data.ExecuteSQL("wfp_ADR_ARB_LOHN_DIENSTALTGESCHENK_DEL",
                                  {C_Data.ParBindInt32("ID", pId),
                                   C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
                                  })
                Delete_Dienstaltersgeschenk = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OK_Error, "", "")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Covers rows of the FREI_GUTHABEN table. No TYP is passed, so the ID alone selects the row,
    ''' whichever of the two VonDatumFrei tabs it came from.
    ''' </summary>
    Private Function Delete_VonDatumFrei(pId As Integer) As Boolean

        Delete_VonDatumFrei = False
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = vbYes Then
            Try
                C_Data.ExecuteSQL("wfp_ADR_ARB_LOHN_FREI_GUTHABEN_DEL",
                                  {C_Data.ParBindInt32("ID", pId),
                                   C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
                                  })
                Delete_VonDatumFrei = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OK_Error, "", "")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Uses the same confirm, delete and report pattern, on the SOLLSTUNDENFAKTOR records.
    ''' </summary>
    Private Function Delete_Sollstundenfaktor(pId As Integer) As Boolean

        Delete_Sollstundenfaktor = False
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = vbYes Then
            Try
                C_Data.ExecuteSQL("wfp_ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_DEL",
                                  {C_Data.ParBindInt32("ID", pId),
                                   C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
                                  })
                Delete_Sollstundenfaktor = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OK_Error, "", "")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Uses the same confirm, delete and report pattern, on the LOHNGRUPPE records.
    ''' </summary>
    Private Function Delete_Lohngruppe(pId As Integer) As Boolean

        Delete_Lohngruppe = False
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = vbYes Then
            Try
                C_Data.ExecuteSQL("wfp_ADR_ARB_LOHN_LOHNGRUPPE_DEL",
                                  {C_Data.ParBindInt32("ID", pId),
                                   C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
                                  })
                Delete_Lohngruppe = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OK_Error, "", "")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Covers rows of the FREI_WERT table. As with Delete_VonDatumFrei, the ID alone identifies the
    ''' row.
    ''' </summary>
    Private Function Delete_VonBisDatumFrei(pId As Integer) As Boolean

        Delete_VonBisDatumFrei = False
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = vbYes Then
            Try
                C_Data.ExecuteSQL("wfp_ADR_ARB_LOHN_FREI_WERT_DEL",
                                  {C_Data.ParBindInt32("ID", pId),
                                   C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
                                  })
                Delete_VonBisDatumFrei = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OK_Error, "", "")
            End Try
        End If
    End Function

#End Region

#Region " UniqueDatum "

    ''' <summary>
    ''' Returns False when another row of the same address (ID_ADR) in the current tab's table
    ''' already carries the entered date, and True otherwise. The Select fills the table, the
    ''' compared column, the ID to exclude, the date and an extra filter. The query is then built by
    ''' string concatenation. Only the five tabs listed set these values.
    ''' </summary>
    Private Function UniqueDatum() As Boolean

        Dim lTable As String = ""
        Dim lField As String = ""
        Dim lCaption As String = ""
        Dim lId As String = ""
        Dim lDatum As String = ""
        Dim lZusatz As String = ""

        Select Case xtcLohnDaten.SelectedTabPage.Name
            Case xtpFerienguthaben.Name
                lTable = "ADR_ARB_LOHN_FERIENGUT"
                ' On these three tabs the manual-booking flag is put in front of the date column.
                ' For example, with the box checked the text becomes "MANUELLE_BUCHUNG = 1 AND
                ' DATUM_FERIEN", and the query then appends " = <date>". As a result, a manual and
                ' a non-manual booking may share the same date.
                lField = "MANUELLE_BUCHUNG = " & IIf(uccManuelleBuchungFerien.ValueChecked, 1, 0) & " AND DATUM_FERIEN"
                ' lId is a String. A new record gives 0, which becomes "0". When editing, it holds
                ' the focused row's ID, so that row does not count as its own duplicate.
                lId = If(bbiNeu.Tag = "NEW", 0, gvFerienguthaben.GetDataRow(gvFerienguthaben.FocusedRowHandle)("ID").ToString)
                lDatum = ucdDatumFerien.Value
            Case xtpUberzeit.Name
                lTable = "ADR_ARB_LOHN_UEBERZEIT"
                lField = "MANUELLE_BUCHUNG = " & IIf(uccManuelleBuchungUberzeit.ValueChecked, 1, 0) & " AND DATUM_UEBERZEIT"
                lId = If(bbiNeu.Tag = "NEW", 0, gvUberzeit.GetDataRow(gvUberzeit.FocusedRowHandle)("ID").ToString)
                lDatum = ucdDatumUberzeit.Value
            Case xtpDienstaltersgeschenk.Name
                lTable = "ADR_ARB_LOHN_DIENSTALTGESCHENK"
                lField = "MANUELLE_BUCHUNG = " & IIf(uccManuelleBuchungDienstal.ValueChecked, 1, 0) & " AND DATUM_DIENSTALTGESCHENK"
                lId = If(bbiNeu.Tag = "NEW", 0, gvDienstaltersgeschenk.GetDataRow(gvDienstaltersgeschenk.FocusedRowHandle)("ID").ToString)
                lDatum = ucdDatumDienstal.Value
            Case xtpVonDatumFrei1.Name
                lTable = "ADR_ARB_LOHN_FREI_GUTHABEN"
                ' Both VonDatumFrei tabs store their rows in one table, so only the date column is
                ' compared here. TYP in lZusatz separates the two tabs.
                lField = "DATUM_FREI_GUTHABEN"
                lId = If(bbiNeu.Tag = "NEW", 0, gvVonDatumFrei1.GetDataRow(gvVonDatumFrei1.FocusedRowHandle)("ID").ToString)
                lDatum = ucdDatumFreiGut1.Value
                ' Without TYP = 1, a date used on tab 2 would block the same date on tab 1,
                ' because both share ADR_ARB_LOHN_FREI_GUTHABEN.
                lZusatz = " AND TYP = 1"
            Case xtpVonDatumFrei2.Name
                lTable = "ADR_ARB_LOHN_FREI_GUTHABEN"
                lField = "DATUM_FREI_GUTHABEN"
                lId = If(bbiNeu.Tag = "NEW", 0, gvVonDatumFrei2.GetDataRow(gvVonDatumFrei2.FocusedRowHandle)("ID").ToString)
                lDatum = ucdDatumFreiGut2.Value
                lZusatz = " AND TYP = 2"
        End Select
        ' COUNT always returns exactly one row, so Rows(0) exists even when nothing matches.
        ' Example: tab VonDatumFrei2 while editing ID 42 produces "... WHERE ID_ADR = <id> AND
        ' DATUM_FREI_GUTHABEN = <date> AND ID <> 42 AND TYP = 2". For a new record, lId is "0" and
        ' the comparison lId = 0 converts it to a number, so the ID filter is dropped and every
        ' row of the address with that date counts.
        If C_Data.Table(" SELECT COUNT(ID) AS CNT " &
                        " FROM " & lTable &
                        " WHERE ID_ADR = " & ID_ADR &
                        " AND " & lField & " = " & C_format.TransDate_toSQL(lDatum) &
                        If(lId = 0, "", " AND ID <> " & lId) & lZusatz).Rows(0)("CNT") > 0 Then
            Return False
        End If
        Return True
    End Function

#End Region

#Region " Info "

    ''' <summary>
    ''' Opens the detail-info dialog for the focused row of the active tab. It first checks that the
    ''' grid has a focused data row, because a handle below zero means no row or a non-data row.
    ''' </summary>
    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick

        ' Prüfung 
        Dim lOk As Boolean = True

        Select Case xtcLohnDaten.SelectedTabPage.Name
            Case xtpFerienguthaben.Name
                lOk = (gvFerienguthaben.FocusedRowHandle >= 0)
            Case xtpUberzeit.Name
                lOk = (gvUberzeit.FocusedRowHandle >= 0)
            Case xtpDienstaltersgeschenk.Name
                lOk = (gvDienstaltersgeschenk.FocusedRowHandle >= 0)
            Case xtpVonDatumFrei1.Name
                lOk = (gvVonDatumFrei1.FocusedRowHandle >= 0)
            Case xtpVonDatumFrei2.Name
                lOk = (gvVonDatumFrei2.FocusedRowHandle >= 0)
            Case xtpSollstundenfaktor.Name
                lOk = (gvSollstundenfaktor.FocusedRowHandle >= 0)
            Case xtpLohngruppe.Name
                lOk = (gvLohngruppe.FocusedRowHandle >= 0)
            Case xtpVonBisDatumFrei1.Name
                lOk = (gvVonBisDatumFrei1.FocusedRowHandle >= 0)
            Case xtpVonBisDatumFrei2.Name
                lOk = (gvVonBisDatumFrei2.FocusedRowHandle >= 0)
            Case xtpVonBisDatumFrei3.Name
                lOk = (gvVonBisDatumFrei3.FocusedRowHandle >= 0)
        End Select

        ' A tab not listed in the Select leaves lOk True. The second Select then runs no branch,
        ' and the dialog is only created and disposed.
        If Not lOk Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK_Error, "", "")
            Exit Sub
        End If

        ' The dialog receives the focused ID and the table it belongs to. Both VonDatumFrei tabs
        ' pass ADR_ARB_LOHN_FREI_GUTHABEN, and all three VonBisDatumFrei tabs pass
        ' ADR_ARB_LOHN_FREI_WERT, so the ID is interpreted within that shared table.
        Dim F As New F_DetailInfo
        Select Case xtcLohnDaten.SelectedTabPage.Name
            Case xtpFerienguthaben.Name
                F.Run(gvFerienguthaben.GetFocusedRowCellValue("ID"), "ADR_ARB_LOHN_FERIENGUT")
            Case xtpUberzeit.Name
                F.Run(gvUberzeit.GetFocusedRowCellValue("ID"), "ADR_ARB_LOHN_UEBERZEIT")
            Case xtpDienstaltersgeschenk.Name
                F.Run(gvDienstaltersgeschenk.GetFocusedRowCellValue("ID"), "ADR_ARB_LOHN_DIENSTALTGESCHENK")
            Case xtpVonDatumFrei1.Name
                F.Run(gvVonDatumFrei1.GetFocusedRowCellValue("ID"), "ADR_ARB_LOHN_FREI_GUTHABEN")
            Case xtpVonDatumFrei2.Name
                F.Run(gvVonDatumFrei2.GetFocusedRowCellValue("ID"), "ADR_ARB_LOHN_FREI_GUTHABEN")
            Case xtpSollstundenfaktor.Name
                F.Run(gvSollstundenfaktor.GetFocusedRowCellValue("ID"), "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR")
            Case xtpLohngruppe.Name
                F.Run(gvLohngruppe.GetFocusedRowCellValue("ID"), "ADR_ARB_LOHN_LOHNGRUPPE")
            Case xtpVonBisDatumFrei1.Name
                F.Run(gvVonBisDatumFrei1.GetFocusedRowCellValue("ID"), "ADR_ARB_LOHN_FREI_WERT")
            Case xtpVonBisDatumFrei2.Name
                F.Run(gvVonBisDatumFrei2.GetFocusedRowCellValue("ID"), "ADR_ARB_LOHN_FREI_WERT")
            Case xtpVonBisDatumFrei3.Name
                F.Run(gvVonBisDatumFrei3.GetFocusedRowCellValue("ID"), "ADR_ARB_LOHN_FREI_WERT")
        End Select
        ' Dispose runs after the Select, so the dialog instance is released whether or not a
        ' branch called Run.
        F.Dispose()

    End Sub

#End Region

#End Region

End Class
