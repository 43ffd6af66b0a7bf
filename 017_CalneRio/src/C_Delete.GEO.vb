Option Strict Off
Option Explicit On

Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraSplashScreen
Imports LanviVo
Imports DorlaVex
Imports LanviVo.C_SharedData
Imports DorlaVex.C_Data
Imports LanviVo.C_MssgBox
Imports ValvaLia

Partial Public Class C_Delete
#Region "GEO_TYP_OBJECT_FIELD"
    ''' <summary>
    ''' Drops the physical column of each geo object field and its catalogue row in one transaction.
    ''' Returns True once the user confirms.
    ''' </summary>
    Public Shared Function GEO_TYP_OBJECT_FIELD(ByVal IDs As String) As Boolean
        Dim SeText As Integer
        GEO_TYP_OBJECT_FIELD = False
        Dim Texte() As String
        Texte = Split(IDs, ",")
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = vbYes Then
            For SeText = 0 To UBound(Texte)
                Dim sSQl As String
                sSQl = " SELECT GEO_TYP_OBJECT_FIELD.FIELD_NAME_PHYSICAL,GEO_TYP_OBJECT_TABLE.TABLE_NAME_PHYSICAL,GEO_TYP_OBJECT_FIELD.FK_NAME_T_GEO_TYP_RELTABLE, GEO_TYP_OBJECT_FIELD.ID_T_GEO_TABELLE, GEO_TYP_OBJECT_FIELD.FK_NAME_T_GEO_TABELLE, T_GEO_TABELLE.NAME FROM GEO_TYP_OBJECT_FIELD LEFT JOIN GEO_TYP_OBJECT_TABLE On GEO_TYP_OBJECT_TABLE.ID = GEO_TYP_OBJECT_FIELD.ID_GEO_TYP_OBJECT_TABLE  LEFT JOIN T_GEO_TABELLE ON T_GEO_TABELLE.ID = GEO_TYP_OBJECT_FIELD.ID_T_GEO_TABELLE WHERE GEO_TYP_OBJECT_FIELD.ID = " & CLng(Texte(SeText))

                Dim dt As DataTable
                dt = C_Data.Table(sSQl)
                sSQl = ""
                ' A foreign key is dropped before its column, because SQL Server will not drop a
                ' column that a constraint depends on. A relation-table key takes precedence over
                ' a T_GEO_TABELLE key, and at most one key is dropped.
                If Not IsDBNull(dt.Rows(0)("FK_NAME_T_GEO_TYP_RELTABLE")) AndAlso dt.Rows(0)("FK_NAME_T_GEO_TYP_RELTABLE") <> "" Then

                    sSQl = c_geo_typ_object.CreateSQLcommandDeleteFK(dt.Rows(0)("TABLE_NAME_PHYSICAL"), dt.Rows(0)("FIELD_NAME_PHYSICAL")) + vbCrLf
                ElseIf Not IsDBNull((dt.Rows(0)("ID_T_GEO_TABELLE"))) AndAlso dt.Rows(0)("FK_NAME_T_GEO_TABELLE") <> "" Then
                    sSQl = c_geo_typ_object.CreateSQLcommandDeleteTabelleFK(dt.Rows(0)("TABLE_NAME_PHYSICAL"), dt.Rows(0)("FIELD_NAME_PHYSICAL")) + vbCrLf
                End If
                sSQl = sSQl + c_geo_typ_object.CreateSQLcommandDeleteField(dt.Rows(0)("TABLE_NAME_PHYSICAL"), dt.Rows(0)("FIELD_NAME_PHYSICAL"))
                dt = Nothing

                C_Data.BeginTransaction()
                Try

                    C_Data.ExecuteSQL(sSQl)
                    C_Data.ExecuteSQL("wfp_GEO_TYP_OBJECT_FIELD_DEL", ParBindInt32("ID", Texte(SeText)))
                    C_Data.Commit()

                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ShowExcl)
                    C_Data.Rollback()
                End Try
            Next
            GEO_TYP_OBJECT_FIELD = True
        End If
    End Function
#End Region
End Class
