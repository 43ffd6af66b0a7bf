' Shows the rows of a caller-supplied table in a modal grid dialog and returns the first column of
' each selected row, joined with commas. Run sets the button and window captions by language and
' binds the table through RefreshGrid. It then restores the stored window layout or best-fits the
' columns, shows the dialog and reads the grid selection once the dialog closes. A double click
' forwards to the OK button, and closing the form saves the layout that Run loads.
Imports System.ComponentModel
Public Class F_DB_Auswahl
    ''' <summary>
    ''' Holds the table passed to Run, which RefreshGrid binds to the grid.
    ''' </summary>
    Dim dtSource As New DataTable
    Dim language As String
    Private _ValueID As String
    Public ReadOnly Property ValueID As String
        Get
            ValueID = _ValueID
        End Get
    End Property

#Region "Run"

    ''' <summary>
    ''' Formular aufrufen
    ''' </summary>
    ''' <param name="pDtSource">Source Tabelle mit TabellenType, Server, Database, User, Password</param>
    ''' <param name="pSelIdByRef">Gewählt ID als String</param>
    ''' <returns>Gewählt Wert oder nicht OK</returns>
    ''' <remarks></remarks>
    Public Function Run(ByVal pDtSource As DataTable, ByRef pSelIdByRef As String, Optional ByVal pLanguage As String = "DE") As Boolean
        ' Stays False unless the dialog returns OK and at least one selected row has a
        ' non-negative handle.
        Run = False
        dtSource = pDtSource
        language = pLanguage

        ' Only "GB" gives English texts; any other code, including the default "DE", falls to
        ' German.
        Select Case language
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

        'Fenster Grösse aus XML holen
        If SytaZa.C_PositionXML.LoadFormDX(Me) = False Then
            ' Column widths are only best-fitted when loading the stored window layout returns
            ' False.
            gvHelp.BestFitColumns()
        End If

        If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim RecIndex As Integer
            ' Reset first so a value from an earlier Run call is not appended to.
            _ValueID = ""
            For i As Integer = 0 To gvHelp.SelectedRowsCount - 1
                RecIndex = gvHelp.GetSelectedRows()(i)
                ' Negative handles, which the DevExpress grid uses for group rows, are skipped.
                If RecIndex >= 0 Then
                    Run = True
                    ' The comma is only added once _ValueID is non-empty, so selected rows whose
                    ' first columns hold 3 and 7 give "3,7".
                    _ValueID &= IIf(_ValueID = "", "", ",") & gvHelp.GetDataRow(RecIndex)(0)
                End If
            Next
        Else
            ' Cancel or any other non-OK result returns an empty string along with False.
            _ValueID = ""
        End If
        ' The caller's variable and the ValueID property end up with the same value.
        pSelIdByRef = _ValueID
    End Function

    ''' <summary>
    ''' Refresh grid Select query
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshGrid()
        ' Clearing the columns before binding lets the grid create its columns again from
        ' dtSource's schema.
        gvHelp.Columns.Clear()
        gcHelp.DataSource = dtSource

        With gvHelp
            ' Several spellings of connection-string keys map to one caption; any field not listed
            ' is hidden.
            For k As Integer = 0 To gvHelp.Columns.Count - 1
                Select Case gvHelp.Columns(k).FieldName
                    Case "CONNECTION_NAME"
                        Select Case language
                            Case "GB"
                                gvHelp.Columns(k).Caption = "Connection name"
                            Case Else
                                gvHelp.Columns(k).Caption = "Verbindung Name"
                        End Select

                    Case "CONNECTION_TYPE"
                        Select Case language
                            Case "GB"
                                gvHelp.Columns(k).Caption = "Connection type"
                            Case Else
                                gvHelp.Columns(k).Caption = "Type"
                        End Select

                    Case "SERVER", "Data Source", "Server", "Address"
                        Select Case language
                            Case "GB"
                                gvHelp.Columns(k).Caption = "Server name"
                            Case Else
                                gvHelp.Columns(k).Caption = "Servername"
                        End Select

                    Case "DB_NAME", "Initial Catalog", "Database"
                        Select Case language
                            Case "GB"
                                gvHelp.Columns(k).Caption = "Database"
                            Case Else
                                gvHelp.Columns(k).Caption = "Datenbank"
                        End Select

                    Case "USER_ID", "User ID", "UID"
                        Select Case language
                            Case "GB"
                                gvHelp.Columns(k).Caption = "User ID"
                            Case Else
                                gvHelp.Columns(k).Caption = "Benutzer Id"
                        End Select

                    Case "SECURITY", "Integrated Security", "Trusted_Connection"
                        Select Case language
                            Case "GB"
                                gvHelp.Columns(k).Caption = "Integrated Security"
                            Case Else
                                gvHelp.Columns(k).Caption = "Integrated Security"
                        End Select

                    Case "INFO"
                        gvHelp.Columns(k).Caption = "Info"

                    Case Else
                        gvHelp.Columns(k).Visible = False
                End Select

                'alle Spalten ohne Group
                gvHelp.Columns(k).OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False

            Next
            ' The first column is hidden whatever its name, yet its value is what Run returns.
            .Columns(0).Visible = False
            .Columns(0).OptionsColumn.AllowMove = False
            ' Removes any grouping present, in line with grouping being disallowed on every
            ' column.
            .ClearGrouping()
        End With
    End Sub

    ''' <summary>
    ''' Double Click auf Grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub gvMain_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvHelp.DoubleClick
        ' Without a selected row the double click does nothing.
        If gvHelp.SelectedRowsCount > 0 Then
            bOK.PerformClick()
        End If
    End Sub

#End Region

#Region "Form-Handling"

    ''' <summary>
    ''' Fenster Position speichern in XML beim schliessen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub F_DB_Auswahl_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Runs on every close, Cancel included, so the next LoadFormDX in Run can restore the
        ' layout.
        SytaZa.C_PositionXML.SaveFormDX(Me)
    End Sub

#End Region

End Class
