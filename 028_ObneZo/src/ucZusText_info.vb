' A user control that shows one numbered additional-text column of a header record in RECH_KOPF or
' BM_KOPF and lets the user replace it by picking a model from a lookup. Run stores the record id,
' table and index, reads the current text into the label, fills the lookup and preselects the
' matching model. All of this happens while bolLoad is set, so nothing is written back. Later user
' choices write the model text to the record and reload the label.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports DorlaVex.C_Data
Imports LanviVo.C_Layout
Imports MidetorLocCore
Imports CalneRio

Public Class ucZusText_info
    Private ID_Kopf As Integer
    Private bolLoad As Boolean
    Private ZusTextIndex As Integer
    Private strTable As String = ""

    Public Sub Run(_ID_Kopf As Integer, _bolReadOnly As Boolean, _table As String, _ZusTextIndex As Integer)
        ID_Kopf = _ID_Kopf
        ZusTextIndex = _ZusTextIndex
        strTable = _table

        LoadFormStrings(Me, True)
        Dim Act = New C_FormAction(Me)
        Act.InitCustomActionMenu()
        ' bolLoad stays True until after SetReadOnly, so the EditValue changes made by SetlueOrg
        ' do not trigger a database write in the EditValueChanged handler.
        bolLoad = True

        RefreshData(ID_Kopf)

        Select Case strTable
            Case "RECH_KOPF"
                ' The relation name joins the table prefix and the index. For example, index 2 on
                ' RECH_KOPF gives "RECH_ZUS_TEXT2".
                SetlueOrg("RECH_ZUS_TEXT" & ZusTextIndex)

            Case "BM_KOPF"
                SetlueOrg("BM_ZUS_TEXT" & ZusTextIndex)

        End Select

        SetReadOnly(_bolReadOnly)
        bolLoad = False

    End Sub

    Public Sub SetReadOnly(bolReadOnly As Boolean)
        lueModeleZusText.Properties.ReadOnly = bolReadOnly

    End Sub

    Private Sub RefreshData(_ID As Integer)
        Dim SQL As String = ""
        LoadColString(0, "", "")

        Select Case strTable
            Case "RECH_KOPF"
                ' The column is ZUS_TEXT plus the index, so index 3 reads ZUS_TEXT3 of the given
                ' record.
                SQL = "SELECT ZUS_TEXT" & ZusTextIndex & " FROM RECH_KOPF WHERE RECH_KOPF.ID = " & _ID
            Case "BM_KOPF"
                SQL = "SELECT ZUS_TEXT" & ZusTextIndex & " FROM BM_KOPF WHERE BM_KOPF.ID = " & _ID
        End Select

        Dim objTable As DataTable = Table(SQL)
        ' If the record is missing, the label keeps its previous text.
        If objTable.Rows.Count = 0 Then Return
        Dim objRow As DataRow = objTable.Rows(0)

        lcZusText_Info.Text = objRow(0).ToString

    End Sub

    Private Sub SetlueOrg(strRelation As String)
        Dim False11 As Boolean = False
        Dim strProc As String = "midetor_MODELS_REL_SEL"
        Dim beitParams As SqlParameter() =
                    {
                    ParBindInt32("ID_USER", ID_User),
                    ParBindInt32("ID_ACL", ID_ACL),
                    ParBindNVarCh("RELATION", 70, strRelation)
                    }

        Dim dataTable As DataTable = Table(strProc, beitParams)
        C_Fill.LookUpEdit(lueModeleZusText, dataTable)
        Dim objTable As DataTable = lueModeleZusText.Properties.DataSource
        ' Selects the first row whose MODEL equals the label text. Each non-matching row before it
        ' sets EditValue to 0, so with no match the selection ends at 0. An empty table leaves
        ' EditValue untouched.
        For i As Integer = 0 To objTable.Rows.Count - 1
            If False11 = False And objTable.Rows(i)("MODEL").ToString = lcZusText_Info.Text Then
                lueModeleZusText.EditValue = objTable.Rows(i)("ID")
                False11 = True
                Exit For
            Else
                If False11 = False Then lueModeleZusText.EditValue = 0
            End If
        Next

    End Sub

    Private Sub lueModeleZusText_EditValueChanged(sender As Object, e As EventArgs) Handles lueModeleZusText.EditValueChanged
        If Not bolLoad Then
            Select Case strTable
                Case "RECH_KOPF"
                    ' Stores the selected entry's MODEL text, not its ID, in the column.
                    ExecuteFormatSQL("RECH_KOPF", "ID", ID_Kopf, New Object(,) {{"ZUS_TEXT" & ZusTextIndex, lueModeleZusText.GetColumnValue("MODEL")}})
                Case "BM_KOPF"
                    ExecuteFormatSQL("BM_KOPF", "ID", ID_Kopf, New Object(,) {{"ZUS_TEXT" & ZusTextIndex, lueModeleZusText.GetColumnValue("MODEL")}})

            End Select

            ' Rereads the column so the label shows the stored value.
            RefreshData(ID_Kopf)
        End If

    End Sub

End Class
