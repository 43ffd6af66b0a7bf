Option Strict Off
Option Explicit On


Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class udp_REP_HAB_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of udp_REP_HAB_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub Addudp_REP_HAB_SELRow(ByVal row As udp_REP_HAB_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addudp_REP_HAB_SELRow( _
                    ByVal BEMERKUNG As String,  _
                    ByVal parentudp_REP_HAB_KOPF_SELRowBywfp_REP_HAB_KOPF_SEL_midetor_REP_HAB_SEL As udp_REP_HAB_KOPF_SELRow,  _
                    ByVal ID_T_HABART As Integer,  _
                    ByVal T_HABART_KURZ As String,  _
                    ByVal T_HABART_LANG As String,  _
                    ByVal ID_T_ERFASSUNGSART As Integer,  _
                    ByVal T_ERFASUNG_KURZ As String,  _
                    ByVal T_ERFASUNG_LANG As String,  _
                    ByVal EINZELSTAMM_CALC As Boolean,  _
                    ByVal parentudp_REP_HAB_LOS_KOPF_SELRowByudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL As udp_REP_HAB_LOS_KOPF_SELRow,  _
                    ByVal HAB_LK_LOSNR As String,  _
                    ByVal ID_POLTER As Integer,  _
                    ByVal POLTER_NUMMER As String,  _
                    ByVal NUMMER As Decimal,  _
                    ByVal ID_T_FARBE As Integer,  _
                    ByVal T_FARBE_KURZ As String,  _
                    ByVal T_FARBE_LANG As String,  _
                    ByVal ID_T_KLST As Integer,  _
                    ByVal T_KLST_KURZ As String,  _
                    ByVal T_KLST_LANG As String,  _
                    ByVal IST_KSTUCK As Boolean,  _
                    ByVal IST_FSTUCK As Boolean,  _
                    ByVal ID_T_HOLZART As Integer,  _
                    ByVal T_HOLZART_KURZ As String,  _
                    ByVal T_HOLZART_LANG As String,  _
                    ByVal ID_T_HOLZSORTE As Integer,  _
                    ByVal T_HOLZSORTE_KURZ As String,  _
                    ByVal T_HOLZSORTE_LANG As String,  _
                    ByVal ID_T_GKL As Integer,  _
                    ByVal T_GKL_KURZ As String,  _
                    ByVal T_GKL_LANG As String,  _
                    ByVal ID_T_STKL As Integer,  _
                    ByVal T_STKL_KURZ As String,  _
                    ByVal T_STKL_LANG As String,  _
                    ByVal ID_T_RINDENKENNZ As Integer,  _
                    ByVal T_RINDENKENNZ_KURZ As String,  _
                    ByVal T_RINDENKENNZ_LANG As String,  _
                    ByVal RINDE_WERT As Decimal,  _
                    ByVal RINDE_PROZENT As Boolean,  _
                    ByVal RINDE_PROZENT_GRID As String,  _
                    ByVal LAENGE As Decimal,  _
                    ByVal DM As Decimal,  _
                    ByVal STK As Decimal,  _
                    ByVal TROCKEN As Decimal,  _
                    ByVal WASSERGEHALT As Decimal,  _
                    ByVal ZOPFDURCHMESSER As Decimal,  _
                    ByVal MENGE As Decimal,  _
                    ByVal ID_T_ME As Integer,  _
                    ByVal T_ME_KURZ As String,  _
                    ByVal T_ME_LANG As String,  _
                    ByVal UFAKT As Decimal,  _
                    ByVal KUBATUR As Decimal,  _
                    ByVal ID_T_NA As Integer,  _
                    ByVal T_NA_KURZ As String,  _
                    ByVal T_NA_LANG As String,  _
                    ByVal ID_T_KALAMITAET As Integer,  _
                    ByVal T_KALAMITAET_KURZ As String,  _
                    ByVal T_KALAMITAET_LANG As String,  _
                    ByVal ID_T_QUASATOR As Integer,  _
                    ByVal T_QUASATOR_LANG As String,  _
                    ByVal ID_ACL As Integer,  _
                    ByVal ACL_KURZ As String,  _
                    ByVal ACL_LANG As String,  _
                    ByVal ID_USERS As Integer,  _
                    ByVal USERS_KURZ As String,  _
                    ByVal ID_USERS_ANDERUNG As Integer,  _
                    ByVal USERS_AND_KURZ As String,  _
                    ByVal DATUM As Date,  _
                    ByVal DATUM_ANDERUNG As Date,  _
                    ByVal ID_KAUFNR As Integer,  _
                    ByVal NR_WERK As String,  _
                    ByVal MENGE_RM As Decimal,  _
                    ByVal MENGE_ATTO As Decimal,  _
                    ByVal MENGE_SRM As Decimal,  _
                    ByVal MENGE_MWH As Decimal,  _
                    ByVal MENGE_LUTRO As Decimal,  _
                    ByVal UFAKT_RM As Decimal,  _
                    ByVal UFAKT_ATTO As Decimal,  _
                    ByVal UFAKT_SRM As Decimal,  _
                    ByVal UFAKT_MWH As Decimal,  _
                    ByVal UFAKT_LUTRO As Decimal,  _
                    ByVal MANUEL_RM_UFAKT As Boolean,  _
                    ByVal MANUEL_ATTO_UFAKT As Boolean,  _
                    ByVal MANUEL_SRM_UFAKT As Boolean,  _
                    ByVal MANUEL_MWH_UFAKT As Boolean,  _
                    ByVal MANUEL_LUTRO_UFAKT As Boolean,  _
                    ByVal MANUEL_KUBATUR_UFAKT As Boolean,  _
                    ByVal HAB_MANTEL_ID As Integer,  _
                    ByVal ID_HAB_KLST As Integer,  _
                    ByVal IMPORTIEREN As Boolean,  _
                    ByVal TYP As String) As udp_REP_HAB_SELRow
            Dim udp_REP_HAB_SELRowWithItems As udp_REP_HAB_SELRow = CType(Me.NewRow,udp_REP_HAB_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, BEMERKUNG, Nothing, ID_T_HABART, T_HABART_KURZ, T_HABART_LANG, ID_T_ERFASSUNGSART, T_ERFASUNG_KURZ, T_ERFASUNG_LANG, EINZELSTAMM_CALC, Nothing, HAB_LK_LOSNR, ID_POLTER, POLTER_NUMMER, NUMMER, ID_T_FARBE, T_FARBE_KURZ, T_FARBE_LANG, ID_T_KLST, T_KLST_KURZ, T_KLST_LANG, IST_KSTUCK, IST_FSTUCK, ID_T_HOLZART, T_HOLZART_KURZ, T_HOLZART_LANG, ID_T_HOLZSORTE, T_HOLZSORTE_KURZ, T_HOLZSORTE_LANG, ID_T_GKL, T_GKL_KURZ, T_GKL_LANG, ID_T_STKL, T_STKL_KURZ, T_STKL_LANG, ID_T_RINDENKENNZ, T_RINDENKENNZ_KURZ, T_RINDENKENNZ_LANG, RINDE_WERT, RINDE_PROZENT, RINDE_PROZENT_GRID, LAENGE, DM, STK, TROCKEN, WASSERGEHALT, ZOPFDURCHMESSER, MENGE, ID_T_ME, T_ME_KURZ, T_ME_LANG, UFAKT, KUBATUR, ID_T_NA, T_NA_KURZ, T_NA_LANG, ID_T_KALAMITAET, T_KALAMITAET_KURZ, T_KALAMITAET_LANG, ID_T_QUASATOR, T_QUASATOR_LANG, ID_ACL, ACL_KURZ, ACL_LANG, ID_USERS, USERS_KURZ, ID_USERS_ANDERUNG, USERS_AND_KURZ, DATUM, DATUM_ANDERUNG, ID_KAUFNR, NR_WERK, MENGE_RM, MENGE_ATTO, MENGE_SRM, MENGE_MWH, MENGE_LUTRO, UFAKT_RM, UFAKT_ATTO, UFAKT_SRM, UFAKT_MWH, UFAKT_LUTRO, MANUEL_RM_UFAKT, MANUEL_ATTO_UFAKT, MANUEL_SRM_UFAKT, MANUEL_MWH_UFAKT, MANUEL_LUTRO_UFAKT, MANUEL_KUBATUR_UFAKT, HAB_MANTEL_ID, ID_HAB_KLST, IMPORTIEREN, TYP}
            If (Not (parentudp_REP_HAB_KOPF_SELRowBywfp_REP_HAB_KOPF_SEL_midetor_REP_HAB_SEL) Is Nothing) Then
                columnValuesArray(2) = parentudp_REP_HAB_KOPF_SELRowBywfp_REP_HAB_KOPF_SEL_midetor_REP_HAB_SEL(0)
            End If
            If (Not (parentudp_REP_HAB_LOS_KOPF_SELRowByudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL) Is Nothing) Then
                columnValuesArray(10) = parentudp_REP_HAB_LOS_KOPF_SELRowByudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL(0)
            End If
            udp_REP_HAB_SELRowWithItems.ItemArray = columnValuesArray
            Me.Rows.Add(udp_REP_HAB_SELRowWithItems)
            Return udp_REP_HAB_SELRowWithItems
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByID(ByVal ID As Integer) As udp_REP_HAB_SELRow
            Return CType(Me.Rows.Find(New Object() {ID}),udp_REP_HAB_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As udp_REP_HAB_SELDataTable = CType(MyBase.Clone,udp_REP_HAB_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New udp_REP_HAB_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnBEMERKUNG = MyBase.Columns("BEMERKUNG")
            Me.columnID_HAB_KOPF = MyBase.Columns("ID_HAB_KOPF")
            Me.columnID_T_HABART = MyBase.Columns("ID_T_HABART")
            Me.columnT_HABART_KURZ = MyBase.Columns("T_HABART_KURZ")
            Me.columnT_HABART_LANG = MyBase.Columns("T_HABART_LANG")
            Me.columnID_T_ERFASSUNGSART = MyBase.Columns("ID_T_ERFASSUNGSART")
            Me.columnT_ERFASUNG_KURZ = MyBase.Columns("T_ERFASUNG_KURZ")
            Me.columnT_ERFASUNG_LANG = MyBase.Columns("T_ERFASUNG_LANG")
            Me.columnEINZELSTAMM_CALC = MyBase.Columns("EINZELSTAMM_CALC")
            Me.columnID_LOS_KOPF = MyBase.Columns("ID_LOS_KOPF")
            Me.columnHAB_LK_LOSNR = MyBase.Columns("HAB_LK_LOSNR")
            Me.columnID_POLTER = MyBase.Columns("ID_POLTER")
            Me.columnPOLTER_NUMMER = MyBase.Columns("POLTER_NUMMER")
            Me.columnNUMMER = MyBase.Columns("NUMMER")
            Me.columnID_T_FARBE = MyBase.Columns("ID_T_FARBE")
            Me.columnT_FARBE_KURZ = MyBase.Columns("T_FARBE_KURZ")
            Me.columnT_FARBE_LANG = MyBase.Columns("T_FARBE_LANG")
            Me.columnID_T_KLST = MyBase.Columns("ID_T_KLST")
            Me.columnT_KLST_KURZ = MyBase.Columns("T_KLST_KURZ")
            Me.columnT_KLST_LANG = MyBase.Columns("T_KLST_LANG")
            Me.columnIST_KSTUCK = MyBase.Columns("IST_KSTUCK")
            Me.columnIST_FSTUCK = MyBase.Columns("IST_FSTUCK")
            Me.columnID_T_HOLZART = MyBase.Columns("ID_T_HOLZART")
            Me.columnT_HOLZART_KURZ = MyBase.Columns("T_HOLZART_KURZ")
            Me.columnT_HOLZART_LANG = MyBase.Columns("T_HOLZART_LANG")
            Me.columnID_T_HOLZSORTE = MyBase.Columns("ID_T_HOLZSORTE")
            Me.columnT_HOLZSORTE_KURZ = MyBase.Columns("T_HOLZSORTE_KURZ")
            Me.columnT_HOLZSORTE_LANG = MyBase.Columns("T_HOLZSORTE_LANG")
            Me.columnID_T_GKL = MyBase.Columns("ID_T_GKL")
            Me.columnT_GKL_KURZ = MyBase.Columns("T_GKL_KURZ")
            Me.columnT_GKL_LANG = MyBase.Columns("T_GKL_LANG")
            Me.columnID_T_STKL = MyBase.Columns("ID_T_STKL")
            Me.columnT_STKL_KURZ = MyBase.Columns("T_STKL_KURZ")
            Me.columnT_STKL_LANG = MyBase.Columns("T_STKL_LANG")
            Me.columnID_T_RINDENKENNZ = MyBase.Columns("ID_T_RINDENKENNZ")
            Me.columnT_RINDENKENNZ_KURZ = MyBase.Columns("T_RINDENKENNZ_KURZ")
            Me.columnT_RINDENKENNZ_LANG = MyBase.Columns("T_RINDENKENNZ_LANG")
            Me.columnRINDE_WERT = MyBase.Columns("RINDE_WERT")
            Me.columnRINDE_PROZENT = MyBase.Columns("RINDE_PROZENT")
            Me.columnRINDE_PROZENT_GRID = MyBase.Columns("RINDE_PROZENT_GRID")
            Me.columnLAENGE = MyBase.Columns("LAENGE")
            Me.columnDM = MyBase.Columns("DM")
            Me.columnSTK = MyBase.Columns("STK")
            Me.columnTROCKEN = MyBase.Columns("TROCKEN")
            Me.columnWASSERGEHALT = MyBase.Columns("WASSERGEHALT")
            Me.columnZOPFDURCHMESSER = MyBase.Columns("ZOPFDURCHMESSER")
            Me.columnMENGE = MyBase.Columns("MENGE")
            Me.columnID_T_ME = MyBase.Columns("ID_T_ME")
            Me.columnT_ME_KURZ = MyBase.Columns("T_ME_KURZ")
            Me.columnT_ME_LANG = MyBase.Columns("T_ME_LANG")
            Me.columnUFAKT = MyBase.Columns("UFAKT")
            Me.columnKUBATUR = MyBase.Columns("KUBATUR")
            Me.columnID_T_NA = MyBase.Columns("ID_T_NA")
            Me.columnT_NA_KURZ = MyBase.Columns("T_NA_KURZ")
            Me.columnT_NA_LANG = MyBase.Columns("T_NA_LANG")
            Me.columnID_T_KALAMITAET = MyBase.Columns("ID_T_KALAMITAET")
            Me.columnT_KALAMITAET_KURZ = MyBase.Columns("T_KALAMITAET_KURZ")
            Me.columnT_KALAMITAET_LANG = MyBase.Columns("T_KALAMITAET_LANG")
            Me.columnID_T_QUASATOR = MyBase.Columns("ID_T_QUASATOR")
            Me.columnT_QUASATOR_LANG = MyBase.Columns("T_QUASATOR_LANG")
            Me.columnID_ACL = MyBase.Columns("ID_ACL")
            Me.columnACL_KURZ = MyBase.Columns("ACL_KURZ")
            Me.columnACL_LANG = MyBase.Columns("ACL_LANG")
            Me.columnID_USERS = MyBase.Columns("ID_USERS")
            Me.columnUSERS_KURZ = MyBase.Columns("USERS_KURZ")
            Me.columnID_USERS_ANDERUNG = MyBase.Columns("ID_USERS_ANDERUNG")
            Me.columnUSERS_AND_KURZ = MyBase.Columns("USERS_AND_KURZ")
            Me.columnDATUM = MyBase.Columns("DATUM")
            Me.columnDATUM_ANDERUNG = MyBase.Columns("DATUM_ANDERUNG")
            Me.columnID_KAUFNR = MyBase.Columns("ID_KAUFNR")
            Me.columnNR_WERK = MyBase.Columns("NR_WERK")
            Me.columnMENGE_RM = MyBase.Columns("MENGE_RM")
            Me.columnMENGE_ATTO = MyBase.Columns("MENGE_ATTO")
            Me.columnMENGE_SRM = MyBase.Columns("MENGE_SRM")
            Me.columnMENGE_MWH = MyBase.Columns("MENGE_MWH")
            Me.columnMENGE_LUTRO = MyBase.Columns("MENGE_LUTRO")
            Me.columnUFAKT_RM = MyBase.Columns("UFAKT_RM")
            Me.columnUFAKT_ATTO = MyBase.Columns("UFAKT_ATTO")
            Me.columnUFAKT_SRM = MyBase.Columns("UFAKT_SRM")
            Me.columnUFAKT_MWH = MyBase.Columns("UFAKT_MWH")
            Me.columnUFAKT_LUTRO = MyBase.Columns("UFAKT_LUTRO")
            Me.columnMANUEL_RM_UFAKT = MyBase.Columns("MANUEL_RM_UFAKT")
            Me.columnMANUEL_ATTO_UFAKT = MyBase.Columns("MANUEL_ATTO_UFAKT")
            Me.columnMANUEL_SRM_UFAKT = MyBase.Columns("MANUEL_SRM_UFAKT")
            Me.columnMANUEL_MWH_UFAKT = MyBase.Columns("MANUEL_MWH_UFAKT")
            Me.columnMANUEL_LUTRO_UFAKT = MyBase.Columns("MANUEL_LUTRO_UFAKT")
            Me.columnMANUEL_KUBATUR_UFAKT = MyBase.Columns("MANUEL_KUBATUR_UFAKT")
            Me.columnHAB_MANTEL_ID = MyBase.Columns("HAB_MANTEL_ID")
            Me.columnID_HAB_KLST = MyBase.Columns("ID_HAB_KLST")
            Me.columnIMPORTIEREN = MyBase.Columns("IMPORTIEREN")
            Me.columnTYP = MyBase.Columns("TYP")
        End Sub
        
    End Class
    
End Class
