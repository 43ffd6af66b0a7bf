''' <summary>EUDR Generator – Kopfdaten plus Anzahl verknüpfter Adressen/Verträge/BRIRIVO.</summary>
Public Class C_Gen_EUDR
    Inherits GenModule

    ''' <summary>
    ''' Private, so instances come only from CreateGenerator, whose BuildAs lambda calls this
    ''' constructor with the module type, base table and column map collected by the builder.
    ''' </summary>
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    ''' <summary>
    ''' Columns 2 to 8 all read EUDR_KOPF directly and none of them declares a join, so the default
    ''' view shows head fields only; the ID column 1, the lookups and the counter columns have to be
    ''' chosen explicitly.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' Default nur Kopfdaten, keine Aggregations-Zaehler.
        Return New List(Of Integer) From {2, 3, 4, 5, 6, 7, 8}
    End Function

    ''' <summary>
    ''' The FROM part comes from GetFromSQL with 0 and the base table; pNodeTag and pId_ACL are not
    ''' used and the WHERE part stays empty, so no row filter is added here, unlike the ACL
    ''' condition the Foerderung generator builds.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (FromSQL As String, WhereSQL As String)
        Dim fromSql As String = GetFromSQL(0, BaseTable)
        Dim whereSql As String = ""
        Return (fromSql, whereSql)
    End Function

    ''' <summary>
    ''' Registers each column under a numeric ID on a ModuleBuilder rooted at EUDR_KOPF. These IDs
    ''' are the keys used by GetDefaultColumnIds, GetPreviewConfig and every DependsOn, so
    ''' renumbering a column means updating all of them; IDs 26 and 36 are not registered.
    ''' </summary>
    Public Shared Function CreateGenerator() As C_Gen_EUDR
        ' A column whose expression refers to an alias from another column's WithJoin names that
        ' column in DependsOn, and a column with an empty expression only contributes its join.
        ' Each counter column LEFT JOINs a GROUP BY subquery over one link table and wraps the
        ' count in ISNULL(...,0), so a head without links shows 0 instead of NULL. Column 37 adds
        ' five of these counts through DependsOn 30 to 34, e.g. 2 Bereitsmeldungen, 1 Lieferschein
        ' and no other links give 2+0+0+1+0 = 3.
        Dim myGenB = New ModuleBuilder("EUDR", "EUDR_KOPF")
        ' One caption group is passed to every captioned column; the join-only columns 29 to 35
        ' get none.
        Dim kopfGroup = StringsColumn.Group("4617")

        ' Kopfdaten
        myGenB.AddColumn(1, "EUDR_KOPF.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(kopfGroup).Build()
        myGenB.AddColumn(2, "EUDR_KOPF.REFERENZNUMMER").WithLocStringIds("4599").WithCaptionGroup(kopfGroup).Build()
        myGenB.AddColumn(3, "EUDR_KOPF.VERIFIZIERUNGSNUMMER").WithLocStringIds("4600").WithCaptionGroup(kopfGroup).Build()
        myGenB.AddColumn(4, "EUDR_KOPF.UUID").WithLocStringIds("4601").WithCaptionGroup(kopfGroup).Build()
        myGenB.AddColumn(5, "EUDR_KOPF.NAME").WithLocStringIds("4605").WithCaptionGroup(kopfGroup).Build()
        ' Like the other date columns, DATUM_VON and DATUM_BIS use dd.MM.yyyy, so only the day,
        ' not the time, is displayed.
        myGenB.AddColumn(6, "EUDR_KOPF.DATUM_VON").WithLocStringIds("4603").WithFormat("dd.MM.yyyy").WithCaptionGroup(kopfGroup).Build()
        myGenB.AddColumn(7, "EUDR_KOPF.DATUM_BIS").WithLocStringIds("4604").WithFormat("dd.MM.yyyy").WithCaptionGroup(kopfGroup).Build()
        myGenB.AddColumn(8, "EUDR_KOPF.BEMERKUNG").WithLocStringIds("4606").WithCaptionGroup(kopfGroup).Build()
        ' Letzter Status 
        myGenB.AddColumn(9, "EUDR_LAST_STATUS.STATUS_DATUM").WithLocStringIds("4630").WithFormat("dd.MM.yyyy").WithCaptionGroup(kopfGroup).WithJoin("LEFT JOIN ( SELECT EK.ID, ES.DATUM STATUS_DATUM, ES.ID_T_EUDR_STATUS FROM EUDR_KOPF EK INNER JOIN EUDR_STATUS ES ON ES.ID_EUDR_KOPF = EK.ID INNER JOIN (SELECT EUDR_STATUS.ID_EUDR_KOPF, MAX(DATUM) DATUM FROM EUDR_STATUS GROUP BY EUDR_STATUS.ID_EUDR_KOPF ) LAST_STATUS ON LAST_STATUS.ID_EUDR_KOPF = EK.ID AND ES.DATUM = LAST_STATUS.DATUM ) EUDR_LAST_STATUS ON EUDR_LAST_STATUS.ID = EUDR_KOPF.ID").Build()
        ' Column 9's subquery keeps, for each head, the EUDR_STATUS rows whose DATUM equals that
        ' head's latest DATUM and exposes them as EUDR_LAST_STATUS. This join reads
        ' EUDR_LAST_STATUS.ID_T_EUDR_STATUS, which is why column 10 depends on 9. A head without
        ' any status gets NULL, because both joins are LEFT JOINs.
        myGenB.AddColumn(10, "LAST_T_EUDR_STATUS.KURZ").WithLocStringIds("4613").WithCaptionGroup(kopfGroup).DependsOn({9}).WithJoin("LEFT JOIN T_EUDR_STATUS LAST_T_EUDR_STATUS ON LAST_T_EUDR_STATUS.ID = EUDR_LAST_STATUS.ID_T_EUDR_STATUS").Build()
        ' Has no join of its own; it reuses the LAST_T_EUDR_STATUS alias through its dependency on
        ' 10, which in turn pulls in 9.
        myGenB.AddColumn(11, "LAST_T_EUDR_STATUS.LANG").WithLocStringIds("4614").WithCaptionGroup(kopfGroup).DependsOn({10}).Build()
        ' Operator Type
        myGenB.AddColumn(12, "T_OPERATOR_TYPE.KURZ").WithLocStringIds("4611").WithCaptionGroup(kopfGroup).WithJoin("LEFT JOIN T_OPERATOR_TYPE ON T_OPERATOR_TYPE.ID = EUDR_KOPF.ID_T_OPERATOR_TYPE").Build()
        ' Reuses the T_OPERATOR_TYPE join of column 12 instead of joining the table again.
        myGenB.AddColumn(13, "T_OPERATOR_TYPE.LANG").WithLocStringIds("4612").WithCaptionGroup(kopfGroup).DependsOn({12}).Build()
        ' Activity Nationen 
        myGenB.AddColumn(14, "T_NATIONEN_ACTIVITY.KURZ_NATIO").WithLocStringIds("4629").WithCaptionGroup(kopfGroup).WithJoin("LEFT JOIN T_NATIONEN T_NATIONEN_ACTIVITY ON T_NATIONEN_ACTIVITY.ID = EUDR_KOPF.ID_T_NATIONEN_ACTIVITY").Build()
        ' T_NATIONEN is joined twice, as T_NATIONEN_ACTIVITY and T_NATIONEN_ENTRY, so a head's two
        ' country references resolve independently. The caption combines two localized string IDs.
        myGenB.AddColumn(15, "T_NATIONEN_ACTIVITY.LANG").WithLocStringIds({"4629", "1071"}).WithCaptionGroup(kopfGroup).DependsOn({14}).Build()
        ' Entry Nationen 
        myGenB.AddColumn(16, "T_NATIONEN_ENTRY.KURZ_NATIO").WithLocStringIds("4628").WithCaptionGroup(kopfGroup).WithJoin("LEFT JOIN T_NATIONEN T_NATIONEN_ENTRY ON T_NATIONEN_ENTRY.ID = EUDR_KOPF.ID_T_NATIONEN_ENTRY").Build()
        myGenB.AddColumn(17, "T_NATIONEN_ENTRY.LANG").WithLocStringIds({"4628", "1071"}).WithCaptionGroup(kopfGroup).DependsOn({16}).Build()
        ' Erfasst
        myGenB.AddColumn(18, "EUDR_KOPF.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(kopfGroup).Build()
        myGenB.AddColumn(19, "EUDR_KOPF.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(kopfGroup).Build()
        ' Freigegeben
        myGenB.AddColumn(20, "EUDR_KOPF.DATUM_FREIGABE").WithLocStringIds("3020").WithFormat("dd.MM.yyyy").WithCaptionGroup(kopfGroup).Build()
        ' Gesperrt
        myGenB.AddColumn(21, "EUDR_KOPF.DATUM_GESPERRT").WithLocStringIds("3099").WithFormat("dd.MM.yyyy").WithCaptionGroup(kopfGroup).Build()
        ' USERS is joined once per user reference, each time under its own alias (USERS,
        ' USERS_ANDERUNG, USERS_FREIGABE, USERS_GESPERRT, USERS_ABGESCHLOSSEN), because two joins
        ' with the same alias cannot coexist in one query.
        myGenB.AddColumn(22, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(kopfGroup).WithJoin("LEFT JOIN USERS ON USERS.ID = EUDR_KOPF.ID_USERS").Build()
        myGenB.AddColumn(23, "USERS_ANDERUNG.KURZ").WithLocStringIds("61").WithCaptionGroup(kopfGroup).WithJoin("LEFT JOIN USERS USERS_ANDERUNG ON USERS_ANDERUNG.ID = EUDR_KOPF.ID_USERS_ANDERUNG").Build()
        myGenB.AddColumn(24, "USERS_FREIGABE.KURZ").WithLocStringIds("2244").WithCaptionGroup(kopfGroup).WithJoin("LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = EUDR_KOPF.ID_USERS_FREIGABE").Build()
        myGenB.AddColumn(25, "USERS_GESPERRT.KURZ").WithLocStringIds("3098").WithCaptionGroup(kopfGroup).WithJoin("LEFT JOIN USERS USERS_GESPERRT ON USERS_GESPERRT.ID = EUDR_KOPF.ID_USERS_GESPERRT").Build()

        ' Anzahl verknuepfte Adressen
        myGenB.AddColumn(27, "ISNULL(ANZAHL_ADR.CNT,0)").WithLocStringIds("4607").WithFormat("0").WithCaptionGroup(kopfGroup).WithJoin("LEFT JOIN ( SELECT ID_EUDR_KOPF, COUNT(ID_ADR) CNT FROM ADR_EUDR_KOPF GROUP BY ID_EUDR_KOPF ) ANZAHL_ADR ON ANZAHL_ADR.ID_EUDR_KOPF = EUDR_KOPF.ID").Build()

        ' Anzahl verknuepfte Vertraege
        myGenB.AddColumn(28, "ISNULL(ANZAHL_VERTRAG.CNT,0)").WithLocStringIds("4608").WithFormat("0").WithCaptionGroup(kopfGroup).WithJoin("LEFT JOIN ( SELECT ID_EUDR_KOPF, COUNT(ID_VERTRAG_KOPF) CNT FROM VERTRAG_EUDR_KOPF GROUP BY ID_EUDR_KOPF ) ANZAHL_VERTRAG ON ANZAHL_VERTRAG.ID_EUDR_KOPF = EUDR_KOPF.ID").Build()

        ' Anzahl verknuepfte Beförderungsmeldungen
        myGenB.AddColumn(29, "").WithJoin("LEFT JOIN ( SELECT ID_EUDR_KOPF, COUNT(ID_BM_KOPF) CNT FROM BM_EUDR_KOPF GROUP BY ID_EUDR_KOPF ) ANZAHL_BM ON ANZAHL_BM.ID_EUDR_KOPF = EUDR_KOPF.ID").Build()
        ' Anzahl verknuepfte Bereitsmeldungen
        myGenB.AddColumn(30, "").WithJoin("LEFT JOIN ( SELECT ID_EUDR_KOPF, COUNT(ID_BEREITSMELDUNG) CNT FROM BEREITSMELDUNG_EUDR_KOPF GROUP BY ID_EUDR_KOPF ) ANZAHL_BRIRIVO_BM ON ANZAHL_BRIRIVO_BM.ID_EUDR_KOPF = EUDR_KOPF.ID").Build()
        ' Anzahl verknuepfte Anlieferbestaetigungen
        myGenB.AddColumn(31, "").WithJoin("LEFT JOIN ( SELECT ID_EUDR_KOPF, COUNT(ID_ANLIEFERBESTAETIGUNG) CNT FROM ANLIEFERBESTAETIGUNG_EUDR_KOPF GROUP BY ID_EUDR_KOPF ) ANZAHL_BRIRIVO_ALB ON ANZAHL_BRIRIVO_ALB.ID_EUDR_KOPF = EUDR_KOPF.ID").Build()
        ' Anzahl verknuepfte Transportaufträge
        myGenB.AddColumn(32, "").WithJoin("LEFT JOIN ( SELECT ID_EUDR_KOPF, COUNT(ID_TRANSPORTAUFTRAG) CNT FROM TRANSPORTAUFTRAG_EUDR_KOPF GROUP BY ID_EUDR_KOPF ) ANZAHL_BRIRIVO_TA ON ANZAHL_BRIRIVO_TA.ID_EUDR_KOPF = EUDR_KOPF.ID").Build()
        ' Anzahl verknuepfte Lieferscheine
        myGenB.AddColumn(33, "").WithJoin("LEFT JOIN ( SELECT ID_EUDR_KOPF, COUNT(ID_LIEFERSCHEIN) CNT FROM LIEFERSCHEIN_EUDR_KOPF GROUP BY ID_EUDR_KOPF ) ANZAHL_BRIRIVO_LI ON ANZAHL_BRIRIVO_LI.ID_EUDR_KOPF = EUDR_KOPF.ID").Build()
        ' Anzahl verknuepfte Annahmescheine
        myGenB.AddColumn(34, "").WithJoin("LEFT JOIN ( SELECT ID_EUDR_KOPF, COUNT(ID_ANNAHMESCHEIN) CNT FROM ANNAHMESCHEIN_EUDR_KOPF GROUP BY ID_EUDR_KOPF ) ANZAHL_BRIRIVO_AN ON ANZAHL_BRIRIVO_AN.ID_EUDR_KOPF = EUDR_KOPF.ID").Build()
        ' Anzahl verknuepfte HAB
        myGenB.AddColumn(35, "").WithJoin("LEFT JOIN ( SELECT ID_EUDR_KOPF, COUNT(ID_HAB) CNT FROM HAB_EUDR_KOPF GROUP BY ID_EUDR_KOPF ) ANZAHL_HAB ON ANZAHL_HAB.ID_EUDR_KOPF = EUDR_KOPF.ID").Build()

        ' Anzahl verknuepfte Lieferungen
        myGenB.AddColumn(37, "ISNULL(ANZAHL_BRIRIVO_BM.CNT,0) + ISNULL(ANZAHL_BRIRIVO_ALB.CNT,0) + ISNULL(ANZAHL_BRIRIVO_TA.CNT,0) + ISNULL(ANZAHL_BRIRIVO_LI.CNT,0) + ISNULL(ANZAHL_BRIRIVO_AN.CNT,0)").WithLocStringIds("4609").WithFormat("0").WithCaptionGroup(kopfGroup).DependsOn({30, 31, 32, 33, 34}).Build()

        myGenB.AddColumn(38, "ACL_ORG.KURZ").WithLocStringIds("91").WithCaptionGroup(kopfGroup).WithJoin("LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = EUDR_KOPF.ID_ACL_ORG").Build()
        ' Relies on the ACL_ORG join from column 38.
        myGenB.AddColumn(39, "ACL_ORG.LANG").WithLocStringIds({"91", "1071"}).WithCaptionGroup(kopfGroup).DependsOn({38}).Build()
        ' Abgeschlossen
        myGenB.AddColumn(40, "EUDR_KOPF.DATUM_ABGESCHLOSSEN").WithLocStringIds("2669").WithFormat("dd.MM.yyyy").WithCaptionGroup(kopfGroup).Build()
        myGenB.AddColumn(41, "USERS_ABGESCHLOSSEN.KURZ").WithLocStringIds("2246").WithCaptionGroup(kopfGroup).WithJoin("LEFT JOIN USERS USERS_ABGESCHLOSSEN ON USERS_ABGESCHLOSSEN.ID = EUDR_KOPF.ID_USERS_ABGESCHLOSSEN").Build()

        ' Aktivitaet
        myGenB.AddColumn(42, "T_ACTIVITY_TYPE.KURZ").WithLocStringIds("5070").WithCaptionGroup(kopfGroup).WithJoin("LEFT JOIN T_ACTIVITY_TYPE ON T_ACTIVITY_TYPE.ID = EUDR_KOPF.ID_T_ACTIVITY_TYPE").Build()
        ' Relies on the T_ACTIVITY_TYPE join from column 42.
        myGenB.AddColumn(43, "T_ACTIVITY_TYPE.LANG").WithLocStringIds("5071").WithCaptionGroup(kopfGroup).DependsOn({42}).Build()

        ' BuildAs hands the collected module type, base table and column dictionary to this
        ' lambda; that is how the private constructor is reached and how the result is typed as
        ' C_Gen_EUDR.
        Return myGenB.BuildAs(Function(name, table, cols) New C_Gen_EUDR(name, table, cols))
    End Function

    ''' <summary>
    ''' Builds one field section titled through localized string 4594. Column 11 needs columns 10
    ''' and 9 for its joins, and columns 12, 42 and 14 each bring their own lookup join. The IDs are
    ''' listed in the order given, with 42 placed between 12 and 14.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Return New GenDataPreview.PreviewConfig With {
            .ModuleType = ModuleType,
            .Sections = New List(Of GenDataPreview.PreviewSection) From {
                New GenDataPreview.PreviewSection With {
                    .SectionType = GenDataPreview.PreviewSectionType.Field,
                    .Title = "Kopfdaten",
                    .TitleLocId = 4594,
                    .ColumnIds = New List(Of Integer) From {2, 3, 4, 5, 6, 7, 9, 11, 12, 42, 14, 16}
                }
            }
        }
    End Function

End Class
