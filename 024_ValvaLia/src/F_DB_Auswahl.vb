' Shows a modal dialog listing database connections and returns the first-column values of the
' rows the user picks. Run sets the captions to English for "GB" and to German for any other code.
' It then binds the table through RefreshGrid, restores or best-fits the layout and shows the
' dialog. The result is read from the grid selection after the dialog closes. Double-clicking a
' row confirms like OK, and closing the form stores its position.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia

Public Class F_DB_Auswahl

    Dim _dtSource As New DataTable


    Private _language As String
    ''' <summary>
    ''' Holds the comma-joined IDs from the last Run; it is reset to empty before each result is
    ''' built.
    ''' </summary>
    Public ReadOnly Property ValueID As String

    Public Function Run(ByVal dtSource As DataTable, ByRef SelID As String, Optional language As String = "DE") As Boolean
        Dim _ret As Boolean = False

        _dtSource = dtSource
        _language = language
        Select Case _language
            Case "GB"
                bOK.Text = "OK"
                bCancel.Text = "Cancel"
                Me.Text = "Choose database connection"
            Case Else
                bOK.Text = "OK"
                bCancel.Text = "Abbrechen"
                Me.Text = "Auswahl Datenbank"
        End Select


        RefreshGrid()

        ' When LoadFormDX returns False, the columns are sized to fit their content instead.
        If Not C_PositionXML.LoadFormDX(Me) Then
            gvHelp.BestFitColumns()
        End If

        If Me.ShowDialog() = DialogResult.OK Then
            _ValueID = ""

            Dim i As Integer
            For i = 0 To gvHelp.SelectedRowsCount - 1
                Dim rowhandle As Integer = gvHelp.GetSelectedRows()(i)

                ' Negative handles belong to group rows, not data rows, so they are skipped and
                ' contribute no ID.
                If rowhandle >= 0 Then
                    _ret = True
                    ' Joins the first column of every selected data row, e.g. rows with IDs 3 and
                    ' 7 give "3,7". The function returns True only if at least one data row was
                    ' taken.
                    _ValueID = _ValueID & IIf(_ValueID = "", "", ",") & gvHelp.GetDataRow(rowhandle).Item(0)
                End If
            Next i
        Else
            _ValueID = ""
        End If

        ' SelID is written on every path, so Cancel hands back an empty string and False.
        SelID = _ValueID

        Run = _ret

    End Function

    Private Sub RefreshGrid()
        Dim i As Integer
        Dim strColName As String

        ' Clearing the columns before binding lets the grid create one column per field of the new
        ' table.
        gvHelp.Columns.Clear()
        gcHelp.DataSource = _dtSource
        With gvHelp
            For i = 0 To gvHelp.Columns.Count - 1
                strColName = .Columns(i).FieldName
                Select Case strColName
                    Case "CONNECTION_NAME"
                        Select Case _language
                            Case "GB"
                                .Columns(i).Caption = "Connection name"
                            Case Else
                                .Columns(i).Caption = "Verbindung Name"
                        End Select
                    Case "CONNECTION_TYPE"
                        Select Case _language
                            Case "GB"
                                .Columns(i).Caption = "Connection type"
                            Case Else
                                .Columns(i).Caption = "Type"
                        End Select

                    Case "SERVER", "Data Source", "Server", "Address"
                        Select Case _language
                            Case "GB"
                                .Columns(i).Caption = "Server name"
                            Case Else
                                .Columns(i).Caption = "Servername"
                        End Select
                    Case "DB_NAME", "Initial Catalog", "Database"
                        Select Case _language
                            Case "GB"
                                .Columns(i).Caption = "Database"
                            Case Else
                                .Columns(i).Caption = "Datenbank"
                        End Select
                    Case "USER_ID", "User ID", "UID"
                        Select Case _language
                            Case "GB"
                                .Columns(i).Caption = "User ID"
                            Case Else
                                .Columns(i).Caption = "Benutzer Id"
                        End Select
                    Case "SECURITY", "Integrated Security", "Trusted_Connection"
                        Select Case _language
                            Case "GB"
                                .Columns(i).Caption = "Integrated Security"
                            Case Else
                                .Columns(i).Caption = "Integrated Security"
                        End Select
                    Case "INFO"
                        .Columns(i).Caption = "Info"
                    Case Else
                        ' Fields that match none of the known connection names are hidden, so
                        ' extra table columns stay out of view.
                        .Columns(i).Visible = False
                End Select

                .Columns(i).OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
            Next i

            ' Column 0 is always hidden even if it matched a caption above; Run still reads it by
            ' index as the returned ID.
            .Columns(0).Visible = False
            .Columns(0).OptionsColumn.AllowMove = False
            ' Grouping is switched off per column above, and any existing grouping is removed, so
            ' every row is a selectable data row.
            .ClearGrouping()
        End With

    End Sub

    ''' <summary>
    ''' Confirms only when a row is selected; the result is then read through the same OK path as
    ''' the button.
    ''' </summary>
    Private Sub gvMain_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvHelp.DoubleClick
        If gvHelp.SelectedRowsCount > 0 Then
            bOK.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Saves the position on every close, whether the dialog was confirmed or cancelled.
    ''' </summary>
    Private Sub F_DB_Auswahl_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        C_PositionXML.SaveFormDX(Me)
    End Sub

    Private Sub F_DB_Auswahl_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub


End Class
