' Adds four columns to AlLieferschein for each address category that is flagged IST_RECHNUNG and
' not UNZULASSIG, in LDNR order. One query reads those categories. Each row then gets a LEFT JOIN
' onto LIEFERSCHEIN_RECH_DATA under an alias built from TYP, and four GeneratorColumn entries that
' share that join, three of them adding their own join to ADR, VERTRAG_KOPF or T_ME.
Imports CalbeTra.C_Global
Imports DorlaVex
Imports DorlaVex.C_Data
Imports MidetorLocCore
Imports WfpLocCore.C_Loc

Namespace WfpNGgen
Partial Public Class C_GenOld
#Region " AlLieferschein "
    
    
    Protected Shared Sub LoadAlLieferschein()
        ' Captions come from these label ids: each caption is the category's LANG (or KURZ when
        ' LANG is null), then "-", then one of these texts.
        Dim col As Microsoft.VisualBasic.Collection = C_Loc.LoadColString(0, "728,724,723,729,726", "")
        Dim dt As System.Data.DataTable = Table("SELECT ID,ISNULL(LANG,KURZ) AS LANG,TYP , ISNULL(IST_AUSGANGSRECHNUNG,0) IST_AUSGANGSRECHNUNG  FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
        Dim allow As Boolean            
        For i As Integer = 0 To dt.Rows.Count - 1
            allow = True
            ' For IST_AUSGANGSRECHNUNG categories, AllowAusgangRechData decides the outcome; when
            ' it returns False the four columns are still added but select NULL.
            If dt.Rows(i)("IST_AUSGANGSRECHNUNG") = True Then
                'AUSGANGSRECHNUNG Variante:
                allow = AllowAusgangRechData()
            End If
            ' Aliases come only from TYP, so TYP 5 gives LRD_5, LRD_5_ADR, LRD_5_VERTRAG and
            ' LRD_5_ME.
            Dim tableAlias As String = "LRD_" & dt.Rows(i)("TYP")
            Dim tableAliasAdr As String = "LRD_" & dt.Rows(i)("TYP") & "_ADR"
            Dim tableAliasVertrag As String = "LRD_" & dt.Rows(i)("TYP") & "_VERTRAG"
            Dim tableAliasME As String = "LRD_" & dt.Rows(i)("TYP") & "_ME"

            ' Matches the data row for this category ID and the current LIEFERSCHEIN_DETAIL row;
            ' the column-specific joins depend on this alias.
            Dim preJoin As String = $" LEFT JOIN LIEFERSCHEIN_RECH_DATA {tableAlias} ON {tableAlias}.ID_T_KAT_ADRESS = {dt.Rows(i)("ID")} AND {tableAlias}.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID"


            ' The three ids use different bases: the main id uses the category ID,
            ' OriginalColumnId uses row index times 100, and OrigColId2 uses row index times
            ' alAdrKat_FieldCount, each plus offset 0 to 3.
            Dim colBaseID As Integer = alAdrKat_FieldCount + i * 100 + 0
            Dim colBaseIDReal As Integer = alLieferschein_ColumnID + i * alAdrKat_FieldCount + 0
            AlLieferschein.Add(New GeneratorColumn(alLieferschein_ColumnID + dt.Rows(i)("ID") * alAdrKat_FieldCount + 0, If(allow, tableAliasAdr & ".KURZBEZEICHNUNG", "NULL"), "", String.Format(" LEFT JOIN ADR {0} ON {0}.ID = " & tableAlias & ".ID_ADR", tableAliasAdr), dt.Rows(i)("LANG") & "-" & col("728"), preJoin) With {.OriginalColumnId = colBaseID, .OrigColId2 = colBaseIDReal})
            ' The price column uses the format "0.00" and needs no join beyond preJoin.
            AlLieferschein.Add(New GeneratorColumn(alLieferschein_ColumnID + dt.Rows(i)("ID") * alAdrKat_FieldCount + 1, If(allow, tableAlias & ".PREIS_EINH", "NULL"), "0.00", "", dt.Rows(i)("LANG") & "-" & col("724"), preJoin) With {.OriginalColumnId = alAdrKat_FieldCount + i * 100 + 1, .OrigColId2 = alLieferschein_ColumnID + i * alAdrKat_FieldCount + 1})
            AlLieferschein.Add(New GeneratorColumn(alLieferschein_ColumnID + dt.Rows(i)("ID") * alAdrKat_FieldCount + 2, If(allow, tableAliasVertrag & ".NUMMER", "NULL"), "", String.Format(" LEFT JOIN VERTRAG_KOPF {0} ON {0}.ID = " & tableAlias & ".ID_VERTRAG_KOPF", tableAliasVertrag), dt.Rows(i)("LANG") & "-" & col("729"), preJoin) With {.OriginalColumnId = alAdrKat_FieldCount + i * 100 + 2, .OrigColId2 = alLieferschein_ColumnID + i * alAdrKat_FieldCount + 2})
            AlLieferschein.Add(New GeneratorColumn(alLieferschein_ColumnID + dt.Rows(i)("ID") * alAdrKat_FieldCount + 3, If(allow, tableAliasME & ".KURZ", "NULL"), "", String.Format(" LEFT JOIN T_ME {0} ON {0}.ID = " & tableAlias & ".ID_T_ME", tableAliasME), dt.Rows(i)("LANG") & "-" & col("723"), preJoin) With {.OriginalColumnId = alAdrKat_FieldCount + i * 100 + 3, .OrigColId2 = alLieferschein_ColumnID + i * alAdrKat_FieldCount + 3})
        Next
        dt = Nothing
    End Sub
    
#End Region
End Class
End Namespace
