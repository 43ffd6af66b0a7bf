' Registers the report-generator columns for certificates linked to HAB rows. It reads every row
' of T_ZERT_ART and adds eight EK columns and eight VK columns for each, all to the shared
' AlHabZert list. Two more columns then list all linked certificates as one comma-separated text,
' one for EK and one for VK. Each per-type column carries an OUTER APPLY fragment that correlates
' on HAB.ID, so the generated query must expose the HAB table under that name.
Imports DorlaVex.C_Data
Imports MidetorLocCore
Imports DevExpress.XtraGrid
Namespace WfpNGgen
Partial Public Class C_GenOld



    ''' <summary>
    ''' Adds to AlHabZert without clearing it, so each call appends another full set of columns.
    ''' </summary>
    Protected Shared Sub LoadAlHabZert()

        ' Localized caption texts are looked up by key, such as c("33"), and each is combined with
        ' the type name and an EK or VK suffix.
        Dim c As Collection = C_Loc.LoadColString(0, "33,34,1877,196,197,165,1969,3852,3853", "")

        ' Column groups are also looked up by key. A missing key makes the dictionary indexer on
        ' the next lines throw.
        Dim colList As Dictionary(Of String, StringsColumn) = LoadGeneratorColString("HAB", 1, "3854,3856", "")
        Dim zertEkGroup As StringsColumn = colList("3854")
        Dim zertVkGroup As StringsColumn = colList("3856")

        ' ISNULL(LANG,KURZ) lets a type without a long name still get a caption from its short
        ' name.
        Dim dt As DataTable = Table("SELECT ID, ISNULL(LANG,KURZ) LANG, ISNULL(UNZULASSIG,0) UNZULASSIG  FROM T_ZERT_ART")

        ' Each certificate type reserves a block of 50 column IDs. Offsets 1–8 and 21–28 stay
        ' below 50, so blocks of neighbouring type IDs do not overlap.
        Dim usedColNumber As Integer = 50

        ' Aliases include the type ID, so the apply fragments of different types never clash in
        ' one query.
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim alias_Ek As String = "HZEK_" & dt.Rows(i)("ID")
            Dim table_Ek As String = alias_Ek & "_ZERT_ART"
            Dim alias_Vk As String = "HZVK_" & dt.Rows(i)("ID")
            Dim table_Vk As String = alias_Vk & "_ZERT_ART"

            ' OUTER APPLY keeps HAB rows that have no certificate of this type, and their columns
            ' come out NULL. TOP 1 limits the result to at most one linked certificate per type. A
            ' percentage on the link overrides the one on ADR_ZERT. The flag is 1 when either
            ' source marks the link UNZULASSIG.
            Dim JoinEk As String = String.Format(" OUTER APPLY (   SELECT TOP 1 ISNULL(HAB_ZERT_EK.PROZENT,ADR_ZERT.PROZENT) PROZENT   ,ADR_ZERT.ID_ADR, ADR_ZERT.ID_T_ZERT_ART, ADR_ZERT.NUMMER, ADR_ZERT.DAT_VON, ADR_ZERT.DAT_BIS  ,CAST (CASE WHEN ISNULL(HAB_ZERT_EK.UNZULASSIG,0)  =1 OR  ISNULL(ADR_ZERT.UNZULASSIG,0)  =1 THEN 1 ELSE 0 END AS BIT) UNZULASSIG  ,ADR_ZERT.BEMERKUNG   FROM HAB_ZERT_EK    LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = HAB_ZERT_EK.ID_ADR_ZERT   WHERE HAB_ZERT_EK.ID_HAB = HAB.ID AND ADR_ZERT.ID_T_ZERT_ART = {0} ) {1} ", dt.Rows(i)("ID"), alias_Ek)
            Dim JoinVk As String = String.Format(" OUTER APPLY (   SELECT TOP 1 ISNULL(HAB_ZERT_VK.PROZENT,ADR_ZERT.PROZENT) PROZENT   ,ADR_ZERT.ID_ADR, ADR_ZERT.ID_T_ZERT_ART, ADR_ZERT.NUMMER, ADR_ZERT.DAT_VON, ADR_ZERT.DAT_BIS  ,CAST (CASE WHEN ISNULL(HAB_ZERT_VK.UNZULASSIG,0)  =1 OR  ISNULL(ADR_ZERT.UNZULASSIG,0)  =1 THEN 1 ELSE 0 END AS BIT) UNZULASSIG  ,ADR_ZERT.BEMERKUNG   FROM HAB_ZERT_VK    LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = HAB_ZERT_VK.ID_ADR_ZERT   WHERE HAB_ZERT_VK.ID_HAB = HAB.ID AND ADR_ZERT.ID_T_ZERT_ART = {0} ) {1} ", dt.Rows(i)("ID"), alias_Vk)

            ' Column ID is alHabZert_ColumnID + type ID × 50 + offset. For type ID 3 the EK
            ' columns get base+151 to base+158. Only the KURZ column needs a second join, on
            ' T_ZERT_ART under table_Ek, to resolve the short name from the apply's ID_T_ZERT_ART.
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 1), table_Ek & ".KURZ", "", " LEFT JOIN T_ZERT_ART " & table_Ek & " ON  " & table_Ek & ".ID = " & alias_Ek & ".ID_T_ZERT_ART", dt.Rows(i)("LANG") & "-" & c("33") & " EK", JoinEk) With {.ColGroup = zertEkGroup})
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 2), alias_Ek & ".NUMMER", "", "", dt.Rows(i)("LANG") & "-" & c("34") & " EK", JoinEk) With {.ColGroup = zertEkGroup})
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 3), alias_Ek & ".PROZENT", "0.00", "", dt.Rows(i)("LANG") & "-" & c("1877") & " EK", JoinEk) With {.ColGroup = zertEkGroup})
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 4), alias_Ek & ".DAT_VON", "dd.MM.yyyy", "", dt.Rows(i)("LANG") & "-" & c("196") & " EK", JoinEk) With {.ColGroup = zertEkGroup})
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 5), alias_Ek & ".DAT_BIS", "dd.MM.yyyy", "", dt.Rows(i)("LANG") & "-" & c("197") & " EK", JoinEk) With {.ColGroup = zertEkGroup})
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 6), alias_Ek & ".UNZULASSIG", "", "", dt.Rows(i)("LANG") & "-" & c("165") & " EK", JoinEk) With {.ColGroup = zertEkGroup})
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 7), alias_Ek & ".BEMERKUNG", "", "", dt.Rows(i)("LANG") & "-" & c("1969") & " EK", JoinEk) With {.ColGroup = zertEkGroup})
            ' Computes HAB column 67 × percent / 100. ISNULL yields 0 rather than NULL when no
            ' certificate exists, so the SUM aggregate stays numeric. For example, 200 with 12.5
            ' percent gives 25.00.
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 8), GetColumn("HAB", 67, False, False) & "*ISNULL(" & alias_Ek & ".PROZENT,0)/100", "0.00", "", dt.Rows(i)("LANG") & "-" & c("3852") & " EK", JoinEk) With {.ColAgregateTyp = "SUM", .ColGroup = zertEkGroup})

            ' The VK block mirrors EK at offsets 21–28. For type ID 3 that is base+171 to
            ' base+178.
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 21), table_Vk & ".KURZ", "", " LEFT JOIN T_ZERT_ART " & table_Vk & " ON  " & table_Vk & ".ID = " & alias_Vk & ".ID_T_ZERT_ART", dt.Rows(i)("LANG") & "-" & c("33") & " VK", JoinVk) With {.ColGroup = zertVkGroup})
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 22), alias_Vk & ".NUMMER", "", "", dt.Rows(i)("LANG") & "-" & c("34") & " VK", JoinVk) With {.ColGroup = zertVkGroup})
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 23), alias_Vk & ".PROZENT", "0.00", "", dt.Rows(i)("LANG") & "-" & c("1877") & " VK", JoinVk) With {.ColGroup = zertVkGroup})
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 24), alias_Vk & ".DAT_VON", "dd.MM.yyyy", "", dt.Rows(i)("LANG") & "-" & c("196") & " VK", JoinVk) With {.ColGroup = zertVkGroup})
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 25), alias_Vk & ".DAT_BIS", "dd.MM.yyyy", "", dt.Rows(i)("LANG") & "-" & c("197") & " VK", JoinVk) With {.ColGroup = zertVkGroup})
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 26), alias_Vk & ".UNZULASSIG", "", "", dt.Rows(i)("LANG") & "-" & c("165") & " VK", JoinVk) With {.ColGroup = zertVkGroup})
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 27), alias_Vk & ".BEMERKUNG", "", "", dt.Rows(i)("LANG") & "-" & c("1969") & " VK", JoinVk) With {.ColGroup = zertVkGroup})
            AlHabZert.Add(New GeneratorColumn((alHabZert_ColumnID + (dt.Rows(i)("ID") * usedColNumber) + 28), GetColumn("HAB", 67, False, False) & "* ISNULL(" & alias_Vk & ".PROZENT,0)/100", "0.00", "", dt.Rows(i)("LANG") & "-" & c("3852") & " VK", JoinVk) With {.ColAgregateTyp = "SUM", .ColGroup = zertVkGroup})
        Next
        ' Uses fixed ID 98901 outside the per-type scheme. FOR XML PATH('') concatenates each ",
        ' KURZ NUMMER (pct%)" entry, and DISTINCT drops duplicates. STUFF(...,1,2,'') strips the
        ' leading ", ". A NULL number or percentage drops only its own part through ISNULL, so the
        ' short name still appears.
        AlHabZert.Add(New GeneratorColumn(98901, "ZERT_EK_HAB_XML.ZERT_EK", "", " LEFT JOIN (SELECT HAB.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_ZERT_ART.KURZ + ISNULL(' ' + ADR_ZERT.NUMMER,'') + ISNULL(' (' + cast(ISNULL(HAB_ZERT_EK.PROZENT, ADR_ZERT.PROZENT) as nvarchar(25)) + '%)','')) )  FROM HAB_ZERT_EK   INNER JOIN ADR_ZERT ON ADR_ZERT.ID = HAB_ZERT_EK.ID_ADR_ZERT  INNER JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART  WHERE HAB_ZERT_EK.ID_HAB = HAB.ID FOR XML PATH('')), 1, 2, '') ZERT_EK  FROM HAB ) ZERT_EK_HAB_XML ON ZERT_EK_HAB_XML.ID = HAB.ID ", c("3853") & " EK", "") With {.ColGroup = zertEkGroup})
        ' Same concatenation over HAB_ZERT_VK with fixed ID 98902. Its inner joins skip links
        ' whose ADR_ZERT or type row is missing.
        AlHabZert.Add(New GeneratorColumn(98902, "ZERT_VK_HAB_XML.ZERT_VK", "", " LEFT JOIN (SELECT HAB.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_ZERT_ART.KURZ + ISNULL(' ' + ADR_ZERT.NUMMER,'') + ISNULL(' (' + cast(ISNULL(HAB_ZERT_VK.PROZENT, ADR_ZERT.PROZENT) as nvarchar(25)) + '%)','')) )  FROM HAB_ZERT_VK   INNER JOIN ADR_ZERT ON ADR_ZERT.ID = HAB_ZERT_VK.ID_ADR_ZERT  INNER JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART  WHERE HAB_ZERT_VK.ID_HAB = HAB.ID FOR XML PATH('')), 1, 2, '') ZERT_VK  FROM HAB ) ZERT_VK_HAB_XML ON ZERT_VK_HAB_XML.ID = HAB.ID ", c("3853") & " VK", "") With {.ColGroup = zertVkGroup})

    End Sub
End Class
End Namespace
