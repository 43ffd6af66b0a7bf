' Double-clicking a grid row opens an edit dialog for the matching configuration entry. When the
' dialog returns OK, the new text is written into the underlying data row, the row's ID goes into
' P_Int, and GlobaleSucheNachParent is called. Any exception is shown in a message box.
Imports DevExpress.Utils
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class F_Bririvo_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Click Einträge"

    ''' <summary>
    ''' Zeigt das Tool-Fenster, welches für die vielen Zeilen entworfen wurde an.
    ''' </summary>
    Private Sub ShowToolFrm()


        ' An empty grid has no focused row to read, so no dialog opens.
        If GridView1.RowCount = 0 Then Return

        Try


            ' Module, source and name together identify the data row; Single throws if no row or
            ' several rows match, which ends in the catch below.
            Dim _cMODUL As String = GridView1.GetRowCellDisplayText(GridView1.FocusedRowHandle, gColMODUL)
            Dim _cQUELLE As String = GridView1.GetRowCellDisplayText(GridView1.FocusedRowHandle, gColQUELLE)
            Dim _cNAME As String = GridView1.GetRowCellDisplayText(GridView1.FocusedRowHandle, gColNAME)

            Dim _cREGKEY As String = GridView1.GetRowCellDisplayText(GridView1.FocusedRowHandle, gColREGKEY)

            ' Holt die zugehörige Zeile in der DataTable
            Dim _helpRow As DataRow = P_Table1.Select(Function(w) w.Field(Of String)("MODUL") = _cMODUL AndAlso w.Field(Of String)("QUELLE") = _cQUELLE AndAlso w.Field(Of String)("NAME") = _cNAME).Single

            If _helpRow Is Nothing Then
                Exit Sub
            End If

            Dim _id As Integer = _helpRow.Field(Of Integer)("ID")
            Dim __QUELLE As String = _helpRow.Field(Of String)("QUELLE")


            ' Stays Nothing when the row's parameter column is null, so the dialog gets no
            ' parameter.
            Dim __ggf_Param As Double? = Nothing

            If Not _helpRow.IsNull(gColiParam1) Then
                __ggf_Param = _helpRow.Field(Of Integer)(gColiParam1)
            End If


            Dim _frmToolAppConfig = New F_Bririvo_AppConfig_Edit With {
                .QUELLE = __QUELLE,
                .Param1 = __ggf_Param,
                .Titel_Eintrag = _cREGKEY
            }
            Dim _Result = _frmToolAppConfig.ShowDialog()


            If _Result = DialogResult.OK Then
                _helpRow(gColTEXT) = _frmToolAppConfig.cTXT
                ' P_Int is reset to a one-element array holding only the edited row's ID before
                ' GlobaleSucheNachParent runs.
                ReDim P_Int(0)
                P_Int(0) = _id
                Me.GlobaleSucheNachParent()

            End If

            ' Ressourcen freigeben
            _frmToolAppConfig.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub GridView1_DoubleClick(sender As Object, e As EventArgs) Handles GridView1.DoubleClick
        ShowToolFrm()
    End Sub

#End Region


End Class
