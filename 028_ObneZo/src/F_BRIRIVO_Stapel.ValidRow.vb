' Validates rows of the gvStapel grid and numbers new ones: ValidDataRow flags a row with an empty
' BREITE, HOHE or LANGE cell, and the InitNewRow handler gives each new row an NR one above the
' current highest.
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports MidetorControlLib

Partial Public Class F_BRIRIVO_Stapel
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns True unless a BREITE, HOHE or LANGE cell is Nothing or empty; the first such column
    ''' gets the ColString "2698" text as its column error, and the scan stops there.
    ''' </summary>
    Private Function ValidDataRow(ByVal rowIndex As Integer) As Boolean
        ValidDataRow = True
        For spcnt = 0 To gvStapel.Columns.Count - 1
            Select Case gvStapel.Columns(spcnt).FieldName
                Case "BREITE", "HOHE", "LANGE"
                    If gvStapel.GetRowCellValue(rowIndex, gvStapel.Columns(spcnt).FieldName) Is Nothing OrElse gvStapel.GetRowCellValue(rowIndex, gvStapel.Columns(spcnt).FieldName).ToString = "" Then
                        gvStapel.SetColumnError(gvStapel.Columns(spcnt), CStr(ColString.Item("2698")))
                        ValidDataRow = False
                        Exit For
                    End If
            End Select
        Next
    End Function

    Private Sub gvStapel_InitNewRow(sender As Object, e As InitNewRowEventArgs) Handles gvStapel.InitNewRow
        Dim maxValues As New List(Of Integer)
        Dim intMaxValue As Integer
        ' Only rows backed by a DataRow count, and an empty NR counts as 0.
        For i As Integer = 0 To gvStapel.RowCount - 1
            Dim rowhandle As Integer = gvStapel.GetRowHandle(i)
            If gvStapel.GetDataRow(rowhandle) IsNot Nothing Then
                maxValues.Add(If(gvStapel.GetRowCellValue(rowhandle, "NR").ToString = "", 0, gvStapel.GetRowCellValue(rowhandle, "NR")))
            End If
        Next i
        intMaxValue = 0
        ' With no rows the new row gets NR 1; with NR values 3, 7 and empty it gets 8.
        If maxValues.Count > 0 Then
            intMaxValue = maxValues.Max
        End If
        gvStapel.SetRowCellValue(e.RowHandle, gvStapel.Columns("NR"), intMaxValue + 1)
    End Sub
End Class
