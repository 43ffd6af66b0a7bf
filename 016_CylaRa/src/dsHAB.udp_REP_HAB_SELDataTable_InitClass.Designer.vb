Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    
    Partial Public Class udp_REP_HAB_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of udp_REP_HAB_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnBEMERKUNG = New Global.System.Data.DataColumn("BEMERKUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG)
            Me.columnID_HAB_KOPF = New Global.System.Data.DataColumn("ID_HAB_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_HAB_KOPF)
            Me.columnID_T_HABART = New Global.System.Data.DataColumn("ID_T_HABART", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_HABART)
            Me.columnT_HABART_KURZ = New Global.System.Data.DataColumn("T_HABART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_HABART_KURZ)
            Me.columnT_HABART_LANG = New Global.System.Data.DataColumn("T_HABART_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_HABART_LANG)
            Me.columnID_T_ERFASSUNGSART = New Global.System.Data.DataColumn("ID_T_ERFASSUNGSART", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_ERFASSUNGSART)
            Me.columnT_ERFASUNG_KURZ = New Global.System.Data.DataColumn("T_ERFASUNG_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ERFASUNG_KURZ)
            Me.columnT_ERFASUNG_LANG = New Global.System.Data.DataColumn("T_ERFASUNG_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ERFASUNG_LANG)
            Me.columnEINZELSTAMM_CALC = New Global.System.Data.DataColumn("EINZELSTAMM_CALC", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEINZELSTAMM_CALC)
            Me.columnID_LOS_KOPF = New Global.System.Data.DataColumn("ID_LOS_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_LOS_KOPF)
            Me.columnHAB_LK_LOSNR = New Global.System.Data.DataColumn("HAB_LK_LOSNR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHAB_LK_LOSNR)
            Me.columnID_POLTER = New Global.System.Data.DataColumn("ID_POLTER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_POLTER)
            Me.columnPOLTER_NUMMER = New Global.System.Data.DataColumn("POLTER_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOLTER_NUMMER)
            Me.columnNUMMER = New Global.System.Data.DataColumn("NUMMER", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMMER)
            Me.columnID_T_FARBE = New Global.System.Data.DataColumn("ID_T_FARBE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_FARBE)
            Me.columnT_FARBE_KURZ = New Global.System.Data.DataColumn("T_FARBE_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_FARBE_KURZ)
            Me.columnT_FARBE_LANG = New Global.System.Data.DataColumn("T_FARBE_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_FARBE_LANG)
            Me.columnID_T_KLST = New Global.System.Data.DataColumn("ID_T_KLST", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_KLST)
            Me.columnT_KLST_KURZ = New Global.System.Data.DataColumn("T_KLST_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KLST_KURZ)
            Me.columnT_KLST_LANG = New Global.System.Data.DataColumn("T_KLST_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KLST_LANG)
            Me.columnIST_KSTUCK = New Global.System.Data.DataColumn("IST_KSTUCK", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_KSTUCK)
            Me.columnIST_FSTUCK = New Global.System.Data.DataColumn("IST_FSTUCK", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_FSTUCK)
            Me.columnID_T_HOLZART = New Global.System.Data.DataColumn("ID_T_HOLZART", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_HOLZART)
            Me.columnT_HOLZART_KURZ = New Global.System.Data.DataColumn("T_HOLZART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_HOLZART_KURZ)
            Me.columnT_HOLZART_LANG = New Global.System.Data.DataColumn("T_HOLZART_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_HOLZART_LANG)
            Me.columnID_T_HOLZSORTE = New Global.System.Data.DataColumn("ID_T_HOLZSORTE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_HOLZSORTE)
            Me.columnT_HOLZSORTE_KURZ = New Global.System.Data.DataColumn("T_HOLZSORTE_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_HOLZSORTE_KURZ)
            Me.columnT_HOLZSORTE_LANG = New Global.System.Data.DataColumn("T_HOLZSORTE_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_HOLZSORTE_LANG)
            Me.columnID_T_GKL = New Global.System.Data.DataColumn("ID_T_GKL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_GKL)
            Me.columnT_GKL_KURZ = New Global.System.Data.DataColumn("T_GKL_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_GKL_KURZ)
            Me.columnT_GKL_LANG = New Global.System.Data.DataColumn("T_GKL_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_GKL_LANG)
            Me.columnID_T_STKL = New Global.System.Data.DataColumn("ID_T_STKL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_STKL)
            Me.columnT_STKL_KURZ = New Global.System.Data.DataColumn("T_STKL_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_STKL_KURZ)
            Me.columnT_STKL_LANG = New Global.System.Data.DataColumn("T_STKL_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_STKL_LANG)
            Me.columnID_T_RINDENKENNZ = New Global.System.Data.DataColumn("ID_T_RINDENKENNZ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_RINDENKENNZ)
            Me.columnT_RINDENKENNZ_KURZ = New Global.System.Data.DataColumn("T_RINDENKENNZ_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RINDENKENNZ_KURZ)
            Me.columnT_RINDENKENNZ_LANG = New Global.System.Data.DataColumn("T_RINDENKENNZ_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RINDENKENNZ_LANG)
            Me.columnRINDE_WERT = New Global.System.Data.DataColumn("RINDE_WERT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRINDE_WERT)
            Me.columnRINDE_PROZENT = New Global.System.Data.DataColumn("RINDE_PROZENT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRINDE_PROZENT)
            Me.columnRINDE_PROZENT_GRID = New Global.System.Data.DataColumn("RINDE_PROZENT_GRID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRINDE_PROZENT_GRID)
            Me.columnLAENGE = New Global.System.Data.DataColumn("LAENGE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLAENGE)
            Me.columnDM = New Global.System.Data.DataColumn("DM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDM)
            Me.columnSTK = New Global.System.Data.DataColumn("STK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTK)
            Me.columnTROCKEN = New Global.System.Data.DataColumn("TROCKEN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTROCKEN)
            Me.columnWASSERGEHALT = New Global.System.Data.DataColumn("WASSERGEHALT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWASSERGEHALT)
            Me.columnZOPFDURCHMESSER = New Global.System.Data.DataColumn("ZOPFDURCHMESSER", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZOPFDURCHMESSER)
            Me.columnMENGE = New Global.System.Data.DataColumn("MENGE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE)
            Me.columnID_T_ME = New Global.System.Data.DataColumn("ID_T_ME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_ME)
            Me.columnT_ME_KURZ = New Global.System.Data.DataColumn("T_ME_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ME_KURZ)
            Me.columnT_ME_LANG = New Global.System.Data.DataColumn("T_ME_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ME_LANG)
            Me.columnUFAKT = New Global.System.Data.DataColumn("UFAKT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUFAKT)
            Me.columnKUBATUR = New Global.System.Data.DataColumn("KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKUBATUR)
            Me.columnID_T_NA = New Global.System.Data.DataColumn("ID_T_NA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_NA)
            Me.columnT_NA_KURZ = New Global.System.Data.DataColumn("T_NA_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NA_KURZ)
            Me.columnT_NA_LANG = New Global.System.Data.DataColumn("T_NA_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NA_LANG)
            Me.columnID_T_KALAMITAET = New Global.System.Data.DataColumn("ID_T_KALAMITAET", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_KALAMITAET)
            Me.columnT_KALAMITAET_KURZ = New Global.System.Data.DataColumn("T_KALAMITAET_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KALAMITAET_KURZ)
            Me.columnT_KALAMITAET_LANG = New Global.System.Data.DataColumn("T_KALAMITAET_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KALAMITAET_LANG)
            Me.columnID_T_QUASATOR = New Global.System.Data.DataColumn("ID_T_QUASATOR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_QUASATOR)
            Me.columnT_QUASATOR_LANG = New Global.System.Data.DataColumn("T_QUASATOR_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_QUASATOR_LANG)
            Me.columnID_ACL = New Global.System.Data.DataColumn("ID_ACL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ACL)
            Me.columnACL_KURZ = New Global.System.Data.DataColumn("ACL_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_KURZ)
            Me.columnACL_LANG = New Global.System.Data.DataColumn("ACL_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_LANG)
            Me.columnID_USERS = New Global.System.Data.DataColumn("ID_USERS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS)
            Me.columnUSERS_KURZ = New Global.System.Data.DataColumn("USERS_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_KURZ)
            Me.columnID_USERS_ANDERUNG = New Global.System.Data.DataColumn("ID_USERS_ANDERUNG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS_ANDERUNG)
            Me.columnUSERS_AND_KURZ = New Global.System.Data.DataColumn("USERS_AND_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_AND_KURZ)
            Me.columnDATUM = New Global.System.Data.DataColumn("DATUM", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM)
            Me.columnDATUM_ANDERUNG = New Global.System.Data.DataColumn("DATUM_ANDERUNG", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ANDERUNG)
            Me.columnID_KAUFNR = New Global.System.Data.DataColumn("ID_KAUFNR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_KAUFNR)
            Me.columnNR_WERK = New Global.System.Data.DataColumn("NR_WERK", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNR_WERK)
            Me.columnMENGE_RM = New Global.System.Data.DataColumn("MENGE_RM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE_RM)
            Me.columnMENGE_ATTO = New Global.System.Data.DataColumn("MENGE_ATTO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE_ATTO)
            Me.columnMENGE_SRM = New Global.System.Data.DataColumn("MENGE_SRM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE_SRM)
            Me.columnMENGE_MWH = New Global.System.Data.DataColumn("MENGE_MWH", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE_MWH)
            Me.columnMENGE_LUTRO = New Global.System.Data.DataColumn("MENGE_LUTRO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE_LUTRO)
            Me.columnUFAKT_RM = New Global.System.Data.DataColumn("UFAKT_RM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUFAKT_RM)
            Me.columnUFAKT_ATTO = New Global.System.Data.DataColumn("UFAKT_ATTO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUFAKT_ATTO)
            Me.columnUFAKT_SRM = New Global.System.Data.DataColumn("UFAKT_SRM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUFAKT_SRM)
            Me.columnUFAKT_MWH = New Global.System.Data.DataColumn("UFAKT_MWH", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUFAKT_MWH)
            Me.columnUFAKT_LUTRO = New Global.System.Data.DataColumn("UFAKT_LUTRO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUFAKT_LUTRO)
            Me.columnMANUEL_RM_UFAKT = New Global.System.Data.DataColumn("MANUEL_RM_UFAKT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMANUEL_RM_UFAKT)
            Me.columnMANUEL_ATTO_UFAKT = New Global.System.Data.DataColumn("MANUEL_ATTO_UFAKT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMANUEL_ATTO_UFAKT)
            Me.columnMANUEL_SRM_UFAKT = New Global.System.Data.DataColumn("MANUEL_SRM_UFAKT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMANUEL_SRM_UFAKT)
            Me.columnMANUEL_MWH_UFAKT = New Global.System.Data.DataColumn("MANUEL_MWH_UFAKT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMANUEL_MWH_UFAKT)
            Me.columnMANUEL_LUTRO_UFAKT = New Global.System.Data.DataColumn("MANUEL_LUTRO_UFAKT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMANUEL_LUTRO_UFAKT)
            Me.columnMANUEL_KUBATUR_UFAKT = New Global.System.Data.DataColumn("MANUEL_KUBATUR_UFAKT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMANUEL_KUBATUR_UFAKT)
            Me.columnHAB_MANTEL_ID = New Global.System.Data.DataColumn("HAB_MANTEL_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHAB_MANTEL_ID)
            Me.columnID_HAB_KLST = New Global.System.Data.DataColumn("ID_HAB_KLST", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_HAB_KLST)
            Me.columnIMPORTIEREN = New Global.System.Data.DataColumn("IMPORTIEREN", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTIEREN)
            Me.columnTYP = New Global.System.Data.DataColumn("TYP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTYP)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnBEMERKUNG.MaxLength = 2000
            Me.columnID_HAB_KOPF.AllowDBNull = false
            Me.columnT_HABART_KURZ.MaxLength = 10
            Me.columnT_HABART_LANG.MaxLength = 40
            Me.columnT_ERFASUNG_KURZ.MaxLength = 10
            Me.columnT_ERFASUNG_LANG.MaxLength = 40
            Me.columnHAB_LK_LOSNR.MaxLength = 20
            Me.columnPOLTER_NUMMER.MaxLength = 20
            Me.columnT_FARBE_KURZ.MaxLength = 10
            Me.columnT_FARBE_LANG.MaxLength = 40
            Me.columnT_KLST_KURZ.MaxLength = 10
            Me.columnT_KLST_LANG.MaxLength = 40
            Me.columnT_HOLZART_KURZ.MaxLength = 10
            Me.columnT_HOLZART_LANG.MaxLength = 40
            Me.columnT_HOLZSORTE_KURZ.MaxLength = 10
            Me.columnT_HOLZSORTE_LANG.MaxLength = 40
            Me.columnT_GKL_KURZ.MaxLength = 10
            Me.columnT_GKL_LANG.MaxLength = 40
            Me.columnT_STKL_KURZ.MaxLength = 10
            Me.columnT_STKL_LANG.MaxLength = 40
            Me.columnT_RINDENKENNZ_KURZ.MaxLength = 10
            Me.columnT_RINDENKENNZ_LANG.MaxLength = 40
            Me.columnRINDE_PROZENT.AllowDBNull = false
            Me.columnRINDE_PROZENT_GRID.ReadOnly = true
            Me.columnRINDE_PROZENT_GRID.MaxLength = 2
            Me.columnWASSERGEHALT.ReadOnly = true
            Me.columnT_ME_KURZ.MaxLength = 10
            Me.columnT_ME_LANG.MaxLength = 40
            Me.columnT_NA_KURZ.MaxLength = 10
            Me.columnT_NA_LANG.MaxLength = 40
            Me.columnT_KALAMITAET_KURZ.MaxLength = 10
            Me.columnT_KALAMITAET_LANG.MaxLength = 40
            Me.columnT_QUASATOR_LANG.MaxLength = 100
            Me.columnACL_KURZ.MaxLength = 50
            Me.columnACL_LANG.MaxLength = 100
            Me.columnID_USERS.AllowDBNull = false
            Me.columnUSERS_KURZ.MaxLength = 50
            Me.columnID_USERS_ANDERUNG.AllowDBNull = false
            Me.columnUSERS_AND_KURZ.MaxLength = 50
            Me.columnDATUM.AllowDBNull = false
            Me.columnDATUM_ANDERUNG.AllowDBNull = false
            Me.columnNR_WERK.MaxLength = 20
            Me.columnMANUEL_RM_UFAKT.AllowDBNull = false
            Me.columnMANUEL_ATTO_UFAKT.AllowDBNull = false
            Me.columnMANUEL_SRM_UFAKT.AllowDBNull = false
            Me.columnMANUEL_MWH_UFAKT.AllowDBNull = false
            Me.columnMANUEL_LUTRO_UFAKT.AllowDBNull = false
            Me.columnMANUEL_KUBATUR_UFAKT.AllowDBNull = false
            Me.columnIMPORTIEREN.AllowDBNull = false
            Me.columnTYP.MaxLength = 7
            Me.Locale = New Global.System.Globalization.CultureInfo("de")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Newudp_REP_HAB_SELRow() As udp_REP_HAB_SELRow
            Return CType(Me.NewRow,udp_REP_HAB_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New udp_REP_HAB_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(udp_REP_HAB_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent udp_REP_HAB_SELRowChanged(Me, New udp_REP_HAB_SELRowChangeEvent(CType(e.Row,udp_REP_HAB_SELRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent udp_REP_HAB_SELRowChanging(Me, New udp_REP_HAB_SELRowChangeEvent(CType(e.Row,udp_REP_HAB_SELRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent udp_REP_HAB_SELRowDeleted(Me, New udp_REP_HAB_SELRowChangeEvent(CType(e.Row,udp_REP_HAB_SELRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent udp_REP_HAB_SELRowDeleting(Me, New udp_REP_HAB_SELRowChangeEvent(CType(e.Row,udp_REP_HAB_SELRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Removeudp_REP_HAB_SELRow(ByVal row As udp_REP_HAB_SELRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsHAB = New dsHAB()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "udp_REP_HAB_SELDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
End Class
