' Shows one head record's protected-object rows in a grid bound to a DataTable and writes the
' edits back row by row. Run must come first: it loads ColString, which RefreshGrid and ValidData
' read, and sets the table and foreign-key column that every statement here is built from.
' RefreshGrid replaces the data source, so unsaved edits are dropped. ValidData and SaveGrid both
' push the open editor into the table first, but SaveGrid checks nothing itself, so the
' empty-object check happens only if ValidData runs before it.
Imports DorlaVex
Imports JalviVia
Imports LanviVo
Imports Microsoft.Data.SqlClient

''' <summary>
''' The protected objects (T_OBRINO_SCHUTZOBJEKT) of a measure ("OBRINO": OBRINO_KOPF_SCHUTZOBJEKT)
''' or of a work order ("AA": OBRINO_AA_KOPF_SCHUTZOBJEKT), one row each with a remark, as its
''' sibling ucOBRINO_GridVerfahren keeps the procedures: view mode, edit mode with a new-item row,
''' the object required, SaveGrid writes the changed rows.
''' </summary>
Public Class ucOBRINO_GridSchutzobjekt
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents gcSchutzobjekt As New DevExpress.XtraEditors.GroupControl With {.Dock = DockStyle.Fill, .Name = "gcSchutzobjekt", .Text = "Schutzobjekte$"}
    Friend WithEvents gcSchutzobjektData As New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill}
    Friend WithEvents gvSchutzobjektData As New DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Hidden from designer serialization, so the head ID is set only at run time, normally through
    ''' Run.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf As Integer

    ''' <summary>
    ''' Used only to filter the object lookup in RefreshGrid; the grid rows themselves are selected
    ''' and stored by Id_Kopf.
    ''' </summary>
    Private Id_Massnahme As Integer
    ''' <summary>
    ''' The defaults match type "OBRINO"; Run overwrites table and key only for the two known types,
    ''' so any other pTyp keeps the values already held.
    ''' </summary>
    Private strTable As String = "OBRINO_KOPF_SCHUTZOBJEKT"
    Private strField_FK As String = "ID_OBRINO_KOPF"
    ''' <summary>
    ''' Stays Nothing until Run loads it, so RefreshGrid or ValidData called before Run fails when
    ''' it reads a caption.
    ''' </summary>
    Private ColString As Collection = Nothing

    Public Sub New()
        gcSchutzobjektData.MainView = gvSchutzobjektData
        gcSchutzobjekt.Controls.Add(gcSchutzobjektData)
        Controls.Add(gcSchutzobjekt)
    End Sub

    ''' <summary>Head 0 is used for a record that has not been stored yet.</summary>
    Public Sub Run(ByVal pIdMassnahme As Integer, ByVal pTyp As String)
        Run(0, pIdMassnahme, pTyp)
    End Sub

    Public Sub Run(ByVal pIdKopf As Integer, ByVal pIdMassnahme As Integer, ByVal pTyp As String)
        ColString = MidetorLocCore.C_Loc.LoadColString(2, "3747,3731,2698", "")
        Id_Massnahme = pIdMassnahme
        Id_Kopf = pIdKopf
        Select Case pTyp
            Case "OBRINO"
                strTable = "OBRINO_KOPF_SCHUTZOBJEKT" : strField_FK = "ID_OBRINO_KOPF"
            Case "AA"
                strTable = "OBRINO_AA_KOPF_SCHUTZOBJEKT" : strField_FK = "ID_OBRINO_AA_KOPF"
        End Select
        gcSchutzobjekt.Text = ColString("3747")
        RefreshGrid()
    End Sub

    ''' <summary>True is view mode, False edit mode with a new-item row.</summary>
    Public Sub EnableButtons(ByVal pValue As Boolean)
        gvSchutzobjektData.OptionsBehavior.Editable = Not pValue
        gvSchutzobjektData.OptionsView.NewItemRowPosition = If(pValue, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom)
    End Sub

    Public Sub RefreshGrid()
        ' Each call binds a freshly loaded table, so every row starts Unchanged and SaveGrid sees
        ' only the edits made after this load.
        gcSchutzobjektData.DataSource = C_Data.Table("SELECT ID, ID_T_OBRINO_SCHUTZOBJEKT, BEMERKUNG FROM " & strTable & " WHERE " & strField_FK & " = @ID", {C_Data.ParBindInt32("ID", Id_Kopf)})
        ' Columns are rebuilt from the new table each time, before they are hidden, captioned and
        ' given editors below.
        gvSchutzobjektData.PopulateColumns()
        With gvSchutzobjektData
            .Columns("ID").Visible = False
            .Columns("ID_T_OBRINO_SCHUTZOBJEKT").Caption = ColString("3747")
            ' Only objects of the chosen measure that are not flagged UNZULASSIG are offered.
            .Columns("ID_T_OBRINO_SCHUTZOBJEKT").ColumnEdit = C_GridDX.FormatLookUpGridEdit(C_Data.Table("SELECT ID, KURZ, LANG FROM T_OBRINO_SCHUTZOBJEKT WHERE ISNULL(UNZULASSIG,0) = 0 AND ID_T_OBRINO_MASSNAHMEN = @ID ORDER BY LDNR", {C_Data.ParBindInt32("ID", Id_Massnahme)}), "LANG")
            .Columns("BEMERKUNG").Caption = ColString("3731")
            ' The remark is limited to 500 characters, the same length SaveGrid binds for
            ' BEMERKUNG.
            .Columns("BEMERKUNG").ColumnEdit = C_GridDX.FormatColText(500)
        End With
    End Sub

    ''' <summary>Every row needs its object; a row without one fails with FE-G1-39.</summary>
    Public Function ValidData() As Boolean
        ' Commits the cell being edited and the focused row into the DataTable, so the check sees
        ' the latest input.
        gvSchutzobjektData.CloseEditor()
        gvSchutzobjektData.UpdateCurrentRow()
        Dim dt As DataTable = TryCast(gcSchutzobjektData.DataSource, DataTable)
        ' No bound table counts as valid.
        If dt Is Nothing Then Return True
        For Each r As DataRow In dt.Rows
            ' Deleted rows are skipped because their current values can no longer be read. An
            ' empty object, DBNull included, becomes "" through ToString; e.g. a new row with only
            ' a remark fails here, and the first such row ends the check.
            If r.RowState <> DataRowState.Deleted AndAlso r("ID_T_OBRINO_SCHUTZOBJEKT").ToString = "" Then
                gvSchutzobjektData.SetColumnError(gvSchutzobjektData.Columns("ID_T_OBRINO_SCHUTZOBJEKT"), ColString("2698"))
                C_MssgBox.Meldung("FE-G1-39{" & gcSchutzobjekt.Text & vbCrLf & "}", ucMssgBoxTyp.Critical, "", "")
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>Writes the rows added, changed and deleted since RefreshGrid for head Id_Kopf.</summary>
    Public Sub SaveGrid()
        gvSchutzobjektData.CloseEditor()
        gvSchutzobjektData.UpdateCurrentRow()
        Dim dt As DataTable = TryCast(gcSchutzobjektData.DataSource, DataTable)
        If dt Is Nothing Then Return
        For Each r As DataRow In dt.Rows
            Select Case r.RowState
                Case DataRowState.Deleted
                    ' A deleted row only exposes its Original version, so the ID is read from
                    ' there.
                    C_Data.ExecuteSQL("DELETE FROM " & strTable & " WHERE ID = @ID", {C_Data.ParBindInt32("ID", r("ID", DataRowVersion.Original))})
                Case DataRowState.Added
                    ' New rows are linked to Id_Kopf, which is 0 when the head-less Run overload
                    ' was used. The current user is written as both creator and changer, and both
                    ' dates come from the server clock.
                    C_Data.ExecuteSQL("INSERT INTO " & strTable & " (" & strField_FK & ", ID_T_OBRINO_SCHUTZOBJEKT, BEMERKUNG, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG) VALUES (@KOPF, @OBJ, @BEM, @USR, @USR, GETDATE(), GETDATE())",
                                      {C_Data.ParBindInt32("KOPF", Id_Kopf), C_Data.ParBindInt32("OBJ", r("ID_T_OBRINO_SCHUTZOBJEKT")), C_Data.ParBindNVarCh("BEM", 500, r("BEMERKUNG").ToString, True), C_Data.ParBindInt32("USR", C_SharedData.ID_User)})
                Case DataRowState.Modified
                    ' Only the object, the remark and the change user and time are written; the
                    ' head link stays as stored.
                    C_Data.ExecuteSQL("UPDATE " & strTable & " SET ID_T_OBRINO_SCHUTZOBJEKT = @OBJ, BEMERKUNG = @BEM, ID_USERS_ANDERUNG = @USR, DATUM_ANDERUNG = GETDATE() WHERE ID = @ID",
                                      {C_Data.ParBindInt32("ID", r("ID")), C_Data.ParBindInt32("OBJ", r("ID_T_OBRINO_SCHUTZOBJEKT")), C_Data.ParBindNVarCh("BEM", 500, r("BEMERKUNG").ToString, True), C_Data.ParBindInt32("USR", C_SharedData.ID_User)})
            End Select
        Next
        ' Resets every row to Unchanged and removes the deleted ones, so calling SaveGrid again
        ' writes nothing twice.
        dt.AcceptChanges()
    End Sub
End Class
