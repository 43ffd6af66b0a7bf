' Shows the contract headers of an import file in an editable grid so the user can check and
' complete them. RunMDI stores the file name and import object, prepares the form, then calls
' FillNG. FillNG reads each VERTRAG_KOPF row from the import data set, resolves its address type
' and customer against the database, and binds the result to gvImpFile. ShowingEditor limits which
' cells can be edited, and UniHelp, a key handler for lookup editors, opens search dialogs or
' clears the customer and deduction-type cells. On closing, the layout is saved and the change
' flag is passed to MDIFormClose.
Imports LanviVo
Imports LanviVo.C_Position
Imports LanviVo.C_SharedData
Imports CalbeTra.c_mdi
Imports CalbeTra.c_format
Imports CalneRio
Imports JalviVia
Imports DorlaVex
Imports MidetorNGgen
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports MidetorLocCore.C_Loc

Partial Public Class F_Import_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Overloads Sub RunMDI(pFileName As String, pCl_Import_Vertrag As C_ImpVertrag)

        FileName = pFileName
        ' Cl_Import_Vertrag must be set before FillNG runs, because FillNG reads its dsVertrag
        ' tables.
        Cl_Import_Vertrag = pCl_Import_Vertrag

        Call LoadFormStrings(Me)
        Call New C_FormAction(Me).InitCustomActionMenu()
        Call LoadFormDX(Me)
        Call InitModelle(-1)
        Call FillNG()

        ' Only the part after the last backslash is shown. For "C:\imp\v1.csv", InStrRev returns 7
        ' and Mid starts at 8, giving "v1.csv"; with no backslash InStrRev returns 0 and the whole
        ' name is kept.
        Me.Text = "Vertrag-Datenimport, Datenergänzung         " & Mid(FileName, InStrRev(FileName, "\") + 1)

        gvImpFile.BestFitColumns()


        ' The flag is cleared after the grid is filled, so the form starts out unchanged whatever
        ' the setup steps did.
        bolChange = False
        Me.Show()
    End Sub

    Private Sub gvMain1_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvImpFile.PopupMenuShowing
        Call C_GridDX.AllMenuInVisible(e)
    End Sub

    Private Sub FillNG()

        ' The column names here are the field names that ShowingEditor, UniHelp and the column
        ' setup below switch on.
        Dim MyTable As New DataTable
        With MyTable
            .Columns.Add("CHK", GetType(Boolean))
            .Columns.Add("ID", GetType(Int32))
            .Columns.Add("NUMMER", GetType(String))
            .Columns.Add("ACL_EMPTY", GetType(Boolean))
            .Columns.Add("ID_T_KAT_ADRESS", GetType(Int32))
            .Columns.Add("ID_ADR_KU", GetType(Int32))
            .Columns.Add("DATUM_LIEFER_VON", GetType(Date))
            .Columns.Add("DATUM_LIEFER_BIS", GetType(Date))
            .Columns.Add("LIEFERART", GetType(String))
            .Columns.Add("VERTRAG_NR_EXTERN", GetType(String))
        End With

        ' One grid row is built per contract header, and every row starts checked.
        With Cl_Import_Vertrag.dsVertrag.Tables("VERTRAG_KOPF")
            For i As Integer = 0 To .Rows.Count - 1
                Dim row As DataRow = MyTable.NewRow()
                row("CHK") = True
                row("ID") = .Rows(i)("Vertrag_Id")
                row("NUMMER") = .Rows(i)("NUMMER").ToString


                ' ID_T_KAT_ADRESS
                Dim tmpTable As DataTable = C_Data.Table($"SELECT ID FROM T_KAT_ADRESS WHERE TYP = '{ .Rows(i)("TYP").ToString.Replace("'", "''") }'")
                ' The TYP text from the file is matched against T_KAT_ADRESS with single quotes
                ' doubled. If nothing matches, the type stays DBNull, which skips the customer
                ' lookup and keeps the customer cell read-only.
                If tmpTable.Rows.Count = 0 Then
                    row("ID_T_KAT_ADRESS") = DBNull.Value
                Else
                    row("ID_T_KAT_ADRESS") = tmpTable.Rows(0)(0)
                End If
                tmpTable = Nothing
                ' ACL_EMPTY
                row("ACL_EMPTY") = If(.Columns.Contains("ACL_EMPTY"), If(.Rows(i)("ACL_EMPTY").ToString <> "" AndAlso .Rows(i)("ACL_EMPTY") = 1, True, False), False)


                ' ID_ADR_KU
                If row("ID_T_KAT_ADRESS").ToString = "" OrElse .Columns.Contains("KUNDE") = False OrElse .Rows(i)("KUNDE").ToString = "" Then
                    ' The customer stays empty when the type was not resolved or when the file has
                    ' no KUNDE column or value. ACL_EMPTY is true only when that column exists, is
                    ' non-empty and equals 1.
                    row("ID_ADR_KU") = DBNull.Value
                Else
                    Dim tmpFrom As String = ""
                    Dim tmpWhere As String = ""
                    ' The help name ADR_<TYP>_HELP supplies the FROM and WHERE parts; ACL_EMPTY
                    ' switches the ACL argument from the shared ID_ACL to 0.
                    Call C_Selection.MainFromWhere($"ADR_{ .Rows(i)("TYP").ToString }_HELP", tmpFrom, tmpWhere, IIf(row("ACL_EMPTY"), 0, C_SharedData.ID_ACL))
                    tmpTable = C_Data.Table($"SELECT ADR.ID FROM {tmpFrom} WHERE ({tmpWhere}) AND ADR.KURZBEZEICHNUNG = '{ .Rows(i)("KUNDE").ToString.Replace("'", "''") }'")
                    If tmpTable.Rows.Count = 0 Then
                        row("ID_ADR_KU") = DBNull.Value
                    Else
                        ' When several addresses share the short name, the first returned row is
                        ' taken.
                        row("ID_ADR_KU") = tmpTable.Rows(0)(0)
                    End If
                    tmpTable = Nothing
                End If


                ' DATUM_LIEFER_VON
                If .Columns.Contains("DATUM_LIEFER_VON") AndAlso .Rows(i)("DATUM_LIEFER_VON").ToString <> "" Then
                    ' The text is written into a Date column, so the DataTable converts it; an
                    ' empty or missing source leaves the cell DBNull.
                    row("DATUM_LIEFER_VON") = .Rows(i)("DATUM_LIEFER_VON").ToString
                End If

                ' DATUM_LIEFER_BIS
                If .Columns.Contains("DATUM_LIEFER_BIS") AndAlso .Rows(i)("DATUM_LIEFER_BIS").ToString <> "" Then
                    row("DATUM_LIEFER_BIS") = .Rows(i)("DATUM_LIEFER_BIS").ToString
                End If

                ' LIEFERART
                If .Columns.Contains("LIEFERART_KURZ") Then
                    ' The grid's LIEFERART column is filled from the file's LIEFERART_KURZ column.
                    row("LIEFERART") = .Rows(i)("LIEFERART_KURZ").ToString
                End If
                ' VERTRAG_NR_EXTERN
                If .Columns.Contains("VERTRAG_NR_EXTERN") Then
                    row("VERTRAG_NR_EXTERN") = .Rows(i)("VERTRAG_NR_EXTERN").ToString
                End If

                MyTable.Rows.Add(row)
            Next
        End With
        ' Binding creates the grid columns from MyTable, and the loop below then sets captions and
        ' editors by field name.
        gcImpFile.DataSource = MyTable
        With gvImpFile
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "CHK"
                        .Columns(i).Caption = " "
                    Case "NUMMER"
                        .Columns(i).ColumnEdit = C_GridDX.FormatColText(50)
                    Case "ID_T_KAT_ADRESS"
                        .Columns(i).Caption = "Typ" & "$"
                        ' The type list offers only types that are not flagged UNZULASSIG and have
                        ' IST_RECHNUNG set, in LDNR order. The label falls back from
                        ' BEZEICHNUNG_VERTRAG to LANG to KURZ.
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpGridEdit(C_Data.Table($"SELECT ID,ISNULL(ISNULL(BEZEICHNUNG_VERTRAG,LANG),KURZ) AS LANG FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR"), "LANG")
                    Case "ID_ADR_KU"
                        .Columns(i).Caption = "Kunde" & "$"
                        ' The customer lookup lists every ADR row without an ACL filter, so any ID
                        ' found during filling can be displayed.
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpGridEdit(C_Data.Table("SELECT ID,KURZBEZEICHNUNG FROM ADR"), "KURZBEZEICHNUNG")
                    Case "DATUM"
                    Case "DU_STAT"
                    Case "STUECK"
                        .Columns(i).Caption = "Stück"
                    Case "KUBATUR"
                        .Columns(i).Caption = "Kubatur"
                End Select
            Next
        End With
    End Sub

    Private Sub UniHelp(sender As Object, e As System.Windows.Forms.KeyEventArgs)

        ' Nothing happens when no column has focus or when the import button is disabled.
        If gvImpFile.FocusedColumn Is Nothing Or Not bbiImport.Enabled Then Exit Sub


        Dim tmpString As String = ""
        Select Case gvImpFile.FocusedColumn.FieldName
            Case "ID_ADR_KU"

                If e.KeyCode = Keys.ControlKey Then

                    ' ADR_TYP ermitteln ( Absender )
                    If gvImpFile.GetFocusedRowCellValue("ID_T_KAT_ADRESS").ToString <> "" Then


                        ' The editor's current value goes to the search dialog as the start value;
                        ' after a successful Run, tmpString is converted to the chosen address ID.
                        tmpString = CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString

                        ' ADR_FROM_WHERE laden
                        Dim ADR_TYP As String = C_Data.Table($"SELECT TYP FROM T_KAT_ADRESS WHERE ID = {gvImpFile.GetFocusedRowCellValue("ID_T_KAT_ADRESS")}").Rows(0)(0)

                        With New F_Adresse_Suchen
                            .ShowAuswahlOhneButton = True
                            If .Run(False, tmpString, $"ADR_{ADR_TYP}_HELP", "",
                                                      IIf(gvImpFile.GetFocusedRowCellValue("ACL_EMPTY"), 0, ID_ACL)) Then
                                gvImpFile.SetFocusedRowCellValue("ID_ADR_KU", CInt(tmpString))
                            End If
                            .Dispose()
                        End With
                    End If

                ElseIf e.KeyCode = Keys.Delete Then

                    ' Delete clears the customer, which is allowed in the grid's DBNull-capable
                    ' column.
                    CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue = DBNull.Value

                End If

            Case "ID_T_ABSCHLAG_TYP"

                If e.KeyCode = Keys.ControlKey Then

                    tmpString = CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString
                    ' The picked ID is written back only when GridHelp returns True; the host
                    ' passed is the control three parents up.
                    If GridHelp(Parent.Parent.Parent, "", tmpString, "SELECT ID,LANG FROM T_ABSCHLAG_TYP") Then
                        CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue = CInt(tmpString)
                    End If

                ElseIf e.KeyCode = Keys.Delete Then
                    CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue = DBNull.Value
                End If


        End Select

    End Sub

    Private Sub aaa()

    End Sub

    Private Function Num(pValue As String) As Double
        ' The current decimal separator is taken from formatting 0 as "0.0". With "0,0", decPoint
        ' is "," and "12.5" becomes "12,5", which converts to 12.5.
        Dim decPoint As String = Mid(to_string(0, "0.0"), 2, 1)
        Select Case decPoint
            Case "."
                pValue = pValue.Replace(",", ".")
            Case ","
                pValue = pValue.Replace(".", ",")
        End Select

        ' Text that still cannot be converted yields 0 instead of an exception.
        Try
            Num = CDbl(pValue)
        Catch ex As Exception
            Num = 0
        End Try
    End Function

    Private Sub gvMain1_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvImpFile.ShowingEditor

        ' NUMMER, the type and the check box are always editable; all other columns except the
        ' customer are read-only.
        Select Case sender.FocusedColumn.FieldName
            Case "NUMMER", "ID_T_KAT_ADRESS", "CHK"
            Case "ID_ADR_KU"
                ' The customer can be edited only after a type is set, since the customer search
                ' needs that type.
                e.Cancel = gvImpFile.GetFocusedRowCellValue("ID_T_KAT_ADRESS").ToString = ""
            Case Else
                e.Cancel = True
        End Select
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()

    End Sub

    Private Sub F_Import_Closing(sender As Object, e As Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The layout is saved first; MDIFormClose then receives the form handle and whether
        ' anything changed.
        Call SaveFormDX(Me)
        Call MDIFormClose(Me.Handle, bolChange, 0)
    End Sub

    Private Sub gvMain1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gvImpFile.KeyPress
    End Sub

    Private Sub gcMain1_EditorKeyPress(sender As Object, e As KeyPressEventArgs) Handles gcImpFile.EditorKeyPress

        Select Case gvImpFile.FocusedColumn.FieldName
            Case "ZIEL"

        End Select
    End Sub

End Class
