' Shows and edits the additional text of one contract header, which is read from the ZUS_TEXT
' column of VERTRAG_KOPF. Run must come first: it stores the header ID, loads the text into the
' label and then fills the model lookup. The lookup is preselected by finding the model whose
' MODEL text equals the stored text. Picking another model writes that model's text back to the
' header and reloads it.
Imports JalviVia.C_Fill
Imports DorlaVex.C_Data
Imports MidetorLocCore.C_Loc
Imports LanviVo.C_Layout
Imports LanviVo.C_SharedData

Public Class ucVertragZusText_info
    Dim ID_VertragKopf As Integer
    ''' <summary>
    ''' While true, lookup changes made by Run are not written back to the database.
    ''' </summary>
    Dim bolLoad As Boolean
    Dim bolReadOnly As Boolean

    Public Sub Run(_ID_Kopf As Integer, _bolReadOnly As Boolean)
        bolReadOnly = _bolReadOnly
        ID_VertragKopf = _ID_Kopf
        LoadFormStrings(Me, True)

        bolLoad = True

        RefreshData(ID_VertragKopf)
        SetlueOrg("VERTRAG_ZUS_TEXT")
        bolLoad = False
    End Sub

    Public Sub SetReadOnly(bolReadOnly As Boolean)
        lueModeleZusText.Properties.ReadOnly = bolReadOnly
    End Sub

    Private Sub RefreshData(ID As Integer)
        LoadColString(0, "", "")
        Dim strSQL As String

        strSQL = "SELECT ZUS_TEXT FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = " & ID

        Dim tbl = Table(strSQL)

        ' With no matching header row, the label text and read-only state stay as they were.
        If Not tbl.Rows.Count = 0 Then
            Dim strText As String = tbl.Rows(0).Item(0).ToString

            lcZusText_Info.Text = strText
            lueModeleZusText.Properties.ReadOnly = bolReadOnly
        End If
    End Sub

    Private Sub SetlueOrg(strRelation As String)
        Dim strSP As String = "midetor_MODELS_REL_SEL"
        Dim ParmList() As Microsoft.Data.SqlClient.SqlParameter = {ParBindInt32("ID_USER", ID_User), ParBindInt32("ID_ACL", ID_ACL), ParBindNVarCh("RELATION", 70, strRelation)}

        Dim tbl As DataTable = Table(strSP, ParmList)

        LookUpEdit(lueModeleZusText, tbl)

        Dim t As DataTable = CType(lueModeleZusText.Properties.DataSource, DataTable)
        Dim bolFound As Boolean = False
        ' The first exact text match wins; with no match, EditValue ends as 0.
        For i = 0 To t.Rows.Count - 1
            If Not bolFound And t.Rows(i)("MODEL").ToString = (lcZusText_Info.Text) Then
                lueModeleZusText.EditValue = t.Rows(i)("ID")
                bolFound = True
                Exit For
            Else
                If Not bolFound Then
                    lueModeleZusText.EditValue = 0
                End If
            End If
        Next
    End Sub

    Private Sub lueModeleZusText_EditValueChanged(sender As Object, e As EventArgs) Handles lueModeleZusText.EditValueChanged
        If Not bolLoad Then
            ' Stores the model's MODEL text, not its ID, so SetlueOrg can find it again by text.
            ExecuteFormatSQL("VERTRAG_KOPF", "ID", ID_VertragKopf, {{"ZUS_TEXT", lueModeleZusText.GetColumnValue("MODEL")}})
            RefreshData(ID_VertragKopf)
        End If
    End Sub

End Class
