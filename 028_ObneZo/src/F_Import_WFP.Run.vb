' Opens a data-completion form for one import file and fills a grid with one row per HAB entry
' from the import dataset. RunMDI loads the form's strings and layout and creates Cl_Import_WFP
' from the file name. It then starts two model lists, builds the alColName selection list and
' hands a four-column table to FillNG, which adds three more columns, fills the rows and binds the
' grid. The grid handlers rely on that data source. Closing saves the layout and reports
' bolChange, which RunMDI resets to False, to MDIFormClose.
Imports System.ComponentModel
Imports DevExpress.AIIntegration.Blazor.Chat.WebView
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo.C_Position
Imports CalbeTra
Imports CalbeTra.c_format
Imports CalbeTra.c_mdi
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc
Imports CalneRio
Imports CalneRio.C_FormAction
Imports CalneRio.C_Uni
Imports JaldeRio
Imports JaldeRio.C_SQLHelper
Imports JalviVia.C_GridDX

Partial Public Class F_Import_WFP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Public Sub RunMDI(pFileName As String)
        FileName = pFileName
        LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()

        LoadFormDX(Me)

        Cl_Import_WFP = New C_Imp_WFP(FileName)

        Dim intID As Integer = 0

        ' The default model ID is the first column of the first returned row; with no rows,
        ' InitModelle gets 0.
        Dim dtModelle = Table(StandardModel("IMPORT_IMPORTWFP"))
        If dtModelle.Rows.Count > 0 Then
            intID = dtModelle.Rows(0).Item(0)
        End If
        dtModelle = Nothing




        InitModelle(intID)

        intID = 0

        Dim dtKopfmodelle = Table(StandardModel("IMP_KOPF_IMPORTWFP"))
        If dtKopfmodelle.Rows.Count > 0 Then
            intID = dtKopfmodelle.Rows(0).Item(0)
        End If
        dtKopfmodelle = Nothing


        InitKopfModelle(intID)

        ' Two fixed entries come first, then each column with a non-empty name as "Table.Column",
        ' e.g. "HAB.Name".
        alColName = New ArrayList From {"Fixtext", "Ziel-HAB-Name"}

        With Cl_Import_WFP.dsWFP
            For i = 0 To .Tables.Count - 1
                For j = 0 To .Tables(i).Columns.Count - 1
                    If .Tables.Item(i).Columns.Item(j).ToString <> "" Then
                        alColName.Add(.Tables.Item(i).TableName & "." & .Tables.Item(i).Columns.Item(j).ColumnName)
                    End If
                Next
            Next
        End With

        ' FillNG adds DATUM, STUECK and KUBATUR itself, so this table must not already contain
        ' them, or DataColumnCollection.Add throws a duplicate-name exception.
        Dim dtMain = New DataTable

        dtMain.Columns.Add("CHK", GetType(Boolean))
        dtMain.Columns.Add("LISTE", GetType(String))
        dtMain.Columns.Add("ZIEL", GetType(String))
        dtMain.Columns.Add("ID_HAB_KOPF", GetType(Integer))

        FillNG(dtMain)

        FilllvListen()


        ' InStrRev returns 0 when there is no backslash, so Mid then shows the whole name.
        Me.Text = "Wfp-Datenimport, Datenergänzung         " & Mid(FileName, InStrRev(FileName, "\") + 1)
        gvImpFile.BestFitColumns()
        gvHAB.BestFitColumns()

        bolChange = False
        Me.Show()

    End Sub

    Private Sub gvMain1_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvImpFile.PopupMenuShowing
        AllMenuInVisible(e)

    End Sub

    Sub FillNG(pDtMain As DataTable)


        pDtMain.Columns.Add("DATUM", GetType(Date))
        pDtMain.Columns.Add("STUECK", GetType(Integer))
        pDtMain.Columns.Add("KUBATUR", GetType(Double))

        With Cl_Import_WFP.dsWFP
            For i = 0 To .Tables("HAB").Rows.Count - 1
                Dim dr As DataRow = pDtMain.NewRow
                ' The Boolean column converts 1 to True, so every row starts checked.
                dr.Item("CHK") = 1
                dr.Item("LISTE") = .Tables("HAB").Rows(i).Item("Name").ToString
                dr.Item("ZIEL") = .Tables("HAB").Rows(i).Item("Name").ToString

                ' Datum is read as day.month.year. With fewer than three parts or non-numeric
                ' parts, DateSerial throws, the exception is swallowed and DATUM stays DBNull.
                Dim arDatum() As String = Split(.Tables("HAB").Rows(i).Item("Datum").ToString, ".")
                Try
                    dr.Item("DATUM") = DateSerial(arDatum(2), arDatum(1), arDatum(0))
                Catch ex As Exception

                End Try

                ' Each HAB row gets the totals summed over all RUNDHOLZ rows. Blank cells are
                ' skipped, and rows without these columns leave the totals at DBNull.
                If .Tables.Contains("RUNDHOLZ") Then
                    For j = 0 To .Tables("RUNDHOLZ").Rows.Count - 1
                        If .Tables("RUNDHOLZ").Columns.Contains("Stueck") Then
                            If .Tables("RUNDHOLZ").Rows(j).Item("Stueck").ToString <> "" Then
                                ' The cell starts as DBNull and is set to 0 before the first
                                ' addition, because DBNull plus a number would throw.
                                If IsDBNull(dr.Item("STUECK")) Then
                                    dr.Item("STUECK") = 0
                                End If
                                dr.Item("STUECK") += Num(.Tables("RUNDHOLZ").Rows(j).Item("Stueck").ToString)
                            End If
                        End If

                        If .Tables("RUNDHOLZ").Columns.Contains("Kubatur") Then
                            If .Tables("RUNDHOLZ").Rows(j).Item("Kubatur").ToString <> "" Then
                                If IsDBNull(dr.Item("KUBATUR")) Then
                                    dr.Item("KUBATUR") = 0
                                End If
                                ' The parsed volume is passed through to_string with pattern
                                ' "0.000", and the resulting string is converted implicitly when
                                ' added.
                                dr.Item("KUBATUR") += to_string(Num(.Tables("RUNDHOLZ").Rows(j).Item("Kubatur").ToString), "0.000")
                            End If
                        End If
                    Next
                End If

                pDtMain.Rows.Add(dr)
            Next
        End With

        gcImpFile.DataSource = pDtMain

        ' CHK gets a blank caption, and ZIEL gets a localized caption and a text editor. LISTE and
        ' DATUM keep their defaults, and every other column is hidden.
        With gvImpFile
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "CHK"
                        .Columns(i).Caption = " "
                    Case "LISTE"
                    Case "ZIEL"
                        .Columns(i).Caption = ColString.Item("1811")
                        .Columns(i).ColumnEdit = FormatColText(50)
                    Case "DATUM"
                    Case "DU_STAT"
                    Case "STUECK"
                        .Columns(i).Caption = "Stück"
                    Case "KUBATUR"
                        .Columns(i).Caption = "Kubatur"
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With


    End Sub


    Private Function Num(pValue As String) As Double

        ' The decimal separator is the second character of 0 formatted as "0.0". If it is ",",
        ' then "1.5" becomes "1,5" before CDbl. Unparseable input returns 0.
        Dim SP As String = Mid(to_string(0, "0.0"), 2, 1)

        Select Case SP
            Case "."
                pValue = pValue.Replace(",", ".")
            Case ","
                pValue = pValue.Replace(".", ",")

        End Select
        Try
            Num = CDbl(pValue)
        Catch ex As Exception
            Num = 0
        End Try


    End Function

    Private Sub gvMain1_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvImpFile.ShowingEditor
        ' sender is used late-bound, so this works only for the grid view that raises the event.
        Dim mFieldName = sender.FocusedColumn.FieldName

        ' Only the target name and the checkbox can be edited, and every other cell's editor is
        ' cancelled.
        If Not (mFieldName = "ZIEL" OrElse mFieldName = "CHK") Then
            e.Cancel = True
        End If


    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub F_Import_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormDX(Me)
        MDIFormClose(Me.Handle, bolChange, 0)


    End Sub


    Private Sub gvMain1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gvImpFile.KeyPress

    End Sub


End Class
