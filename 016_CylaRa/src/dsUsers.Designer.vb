Option Strict Off
Option Explicit On

Partial Public Class dsUsers
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_USERS_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_USERS_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnKURZ = MyBase.Columns("KURZ")
            Me.columnLANG = MyBase.Columns("LANG")
            Me.columnPASSWORD = MyBase.Columns("PASSWORD")
            Me.columnDATUM = MyBase.Columns("DATUM")
            Me.columnDATUM_ANDERUNG = MyBase.Columns("DATUM_ANDERUNG")
            Me.columnDAT_VON = MyBase.Columns("DAT_VON")
            Me.columnDAT_BIS = MyBase.Columns("DAT_BIS")
            Me.columnANGELT_AM = MyBase.Columns("ANGELT_AM")
            Me.columnUSERS_VERTRETER = MyBase.Columns("USERS_VERTRETER")
            Me.columnVERTRETER_VON = MyBase.Columns("VERTRETER_VON")
            Me.columnVERTRETER_BIS = MyBase.Columns("VERTRETER_BIS")
            Me.columnUNZULASSIG = MyBase.Columns("UNZULASSIG")
            Me.columnGLOBAL_MODEL = MyBase.Columns("GLOBAL_MODEL")
            Me.columnSKIN_NAME = MyBase.Columns("SKIN_NAME")
            Me.columnLANGUAGE = MyBase.Columns("LANGUAGE")
            Me.columnACL_ZENTRALE = MyBase.Columns("ACL_ZENTRALE")
            Me.columnACL_ZENTRALE_KURZ = MyBase.Columns("ACL_ZENTRALE_KURZ")
            Me.columnACL_ZENTRALE_LANG = MyBase.Columns("ACL_ZENTRALE_LANG")
            Me.columnGMAP_PROVIDER = MyBase.Columns("GMAP_PROVIDER")
            Me.columnEMAILIMPORT_TAGE = MyBase.Columns("EMAILIMPORT_TAGE")
            Me.columnSPALTEN_BESCHREIBUNG = MyBase.Columns("SPALTEN_BESCHREIBUNG")
            Me.columnADR_ANSPRECH_NR = MyBase.Columns("ADR_ANSPRECH_NR")
            Me.columnADR_ANSPRECH = MyBase.Columns("ADR_ANSPRECH")
            Me.columnTAPI_LEITUNG = MyBase.Columns("TAPI_LEITUNG")
            Me.columnTAPI_AMTSVORWAHL = MyBase.Columns("TAPI_AMTSVORWAHL")
            Me.columnTAPI_LINE_REGISTER_WITH_START = MyBase.Columns("TAPI_LINE_REGISTER_WITH_START")
            Me.columnKALENDAR_SYNC_ORDER = MyBase.Columns("KALENDAR_SYNC_ORDER")
            Me.columnKALENDAR_REMINDER_START = MyBase.Columns("KALENDAR_REMINDER_START")
            Me.columnKALENDAR_PATH = MyBase.Columns("KALENDAR_PATH")
            Me.columnACL_LETZTEANMELDUNG = MyBase.Columns("ACL_LETZTEANMELDUNG")
            Me.columnACL_LETZTEANMELDUNG_KURZ = MyBase.Columns("ACL_LETZTEANMELDUNG_KURZ")
            Me.columnACL_LETZTEANMELDUNG_LANG = MyBase.Columns("ACL_LETZTEANMELDUNG_LANG")
            Me.columnIST_EMAIL_OUTLOOK = MyBase.Columns("IST_EMAIL_OUTLOOK")
            Me.columnSMTP_EMAIL_FROM = MyBase.Columns("SMTP_EMAIL_FROM")
            Me.columnSMTP_EMAIL_HOST = MyBase.Columns("SMTP_EMAIL_HOST")
            Me.columnSMTP_EMAIL_PASSWORD = MyBase.Columns("SMTP_EMAIL_PASSWORD")
            Me.columnSMTP_EMAIL_PORT = MyBase.Columns("SMTP_EMAIL_PORT")
            Me.columnSMTP_EMAIL_USERNAME = MyBase.Columns("SMTP_EMAIL_USERNAME")
            Me.columnSMTP_EMAIL_SYSTEM = MyBase.Columns("SMTP_EMAIL_SYSTEM")
            Me.columnPFAD_ELDAT = MyBase.Columns("PFAD_ELDAT")
            Me.columnPFAD_JALVEVIA = MyBase.Columns("PFAD_JALVEVIA")
            Me.columnPFAD_MOBILNG = MyBase.Columns("PFAD_MOBILNG")
            Me.columnPFAD_WFP = MyBase.Columns("PFAD_WFP")
            Me.columnPFAD_MOBIL = MyBase.Columns("PFAD_MOBIL")
            Me.columnBEV_CERTIFIC_PATH = MyBase.Columns("BEV_CERTIFIC_PATH")
            Me.columnBEV_PASSWORD = MyBase.Columns("BEV_PASSWORD")
            Me.columnLANGUAGE_CULTURE = MyBase.Columns("LANGUAGE_CULTURE")
            Me.columnAUTOMAT_ELDAT = MyBase.Columns("AUTOMAT_ELDAT")
            Me.columnAUTOMAT_JALVEVIA = MyBase.Columns("AUTOMAT_JALVEVIA")
            Me.columnAUTOMAT_MOBILNG = MyBase.Columns("AUTOMAT_MOBILNG")
            Me.columnAUTOMAT_WFP = MyBase.Columns("AUTOMAT_WFP")
            Me.columnPFAD_STEH = MyBase.Columns("PFAD_STEH")
            Me.columnNL_BENUTZERNAME = MyBase.Columns("NL_BENUTZERNAME")
            Me.columnNL_PASSWORT = MyBase.Columns("NL_PASSWORT")
            Me.columnNL_WEBFIRMA_ID = MyBase.Columns("NL_WEBFIRMA_ID")
            Me.columnAUTO_INTERVAL_IMP_MOBILNG = MyBase.Columns("AUTO_INTERVAL_IMP_MOBILNG")
            Me.columnINIT_MODULE = MyBase.Columns("INIT_MODULE")
            Me.columnGMAP_TOOLTIP_VISIBLE = MyBase.Columns("GMAP_TOOLTIP_VISIBLE")
            Me.columnAUSGANGSRECHNUNG_DEAKTIVE = MyBase.Columns("AUSGANGSRECHNUNG_DEAKTIVE")
            Me.columnSMTP_EMAIL_SSLTLS = MyBase.Columns("SMTP_EMAIL_SSLTLS")
            Me.columnSUBLEVELS_MODELL = MyBase.Columns("SUBLEVELS_MODELL")
            Me.columnSKIN_PALETTE = MyBase.Columns("SKIN_PALETTE")
            Me.columnMANUELLE_RECHNUNGSSPEREE = MyBase.Columns("MANUELLE_RECHNUNGSSPEREE")
            Me.columnHAB_SERIENANDERUNG = MyBase.Columns("HAB_SERIENANDERUNG")
            Me.columnAUFTRAG_UBERNAHME = MyBase.Columns("AUFTRAG_UBERNAHME")
            Me.columnAPP_USERNAME = MyBase.Columns("APP_USERNAME")
            Me.columnAPP_PASSWORD = MyBase.Columns("APP_PASSWORD")
            Me.columnAPP_BEMERKUNG = MyBase.Columns("APP_BEMERKUNG")
            Me.columnAPP_SERVICE_URL = MyBase.Columns("APP_SERVICE_URL")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnKURZ = New Global.System.Data.DataColumn("KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ)
            Me.columnLANG = New Global.System.Data.DataColumn("LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLANG)
            Me.columnPASSWORD = New Global.System.Data.DataColumn("PASSWORD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPASSWORD)
            Me.columnDATUM = New Global.System.Data.DataColumn("DATUM", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM)
            Me.columnDATUM_ANDERUNG = New Global.System.Data.DataColumn("DATUM_ANDERUNG", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ANDERUNG)
            Me.columnDAT_VON = New Global.System.Data.DataColumn("DAT_VON", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDAT_VON)
            Me.columnDAT_BIS = New Global.System.Data.DataColumn("DAT_BIS", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDAT_BIS)
            Me.columnANGELT_AM = New Global.System.Data.DataColumn("ANGELT_AM", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANGELT_AM)
            Me.columnUSERS_VERTRETER = New Global.System.Data.DataColumn("USERS_VERTRETER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_VERTRETER)
            Me.columnVERTRETER_VON = New Global.System.Data.DataColumn("VERTRETER_VON", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVERTRETER_VON)
            Me.columnVERTRETER_BIS = New Global.System.Data.DataColumn("VERTRETER_BIS", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVERTRETER_BIS)
            Me.columnUNZULASSIG = New Global.System.Data.DataColumn("UNZULASSIG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNZULASSIG)
            Me.columnGLOBAL_MODEL = New Global.System.Data.DataColumn("GLOBAL_MODEL", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGLOBAL_MODEL)
            Me.columnSKIN_NAME = New Global.System.Data.DataColumn("SKIN_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKIN_NAME)
            Me.columnLANGUAGE = New Global.System.Data.DataColumn("LANGUAGE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLANGUAGE)
            Me.columnACL_ZENTRALE = New Global.System.Data.DataColumn("ACL_ZENTRALE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_ZENTRALE)
            Me.columnACL_ZENTRALE_KURZ = New Global.System.Data.DataColumn("ACL_ZENTRALE_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_ZENTRALE_KURZ)
            Me.columnACL_ZENTRALE_LANG = New Global.System.Data.DataColumn("ACL_ZENTRALE_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_ZENTRALE_LANG)
            Me.columnGMAP_PROVIDER = New Global.System.Data.DataColumn("GMAP_PROVIDER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGMAP_PROVIDER)
            Me.columnEMAILIMPORT_TAGE = New Global.System.Data.DataColumn("EMAILIMPORT_TAGE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEMAILIMPORT_TAGE)
            Me.columnSPALTEN_BESCHREIBUNG = New Global.System.Data.DataColumn("SPALTEN_BESCHREIBUNG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSPALTEN_BESCHREIBUNG)
            Me.columnADR_ANSPRECH_NR = New Global.System.Data.DataColumn("ADR_ANSPRECH_NR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ANSPRECH_NR)
            Me.columnADR_ANSPRECH = New Global.System.Data.DataColumn("ADR_ANSPRECH", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ANSPRECH)
            Me.columnTAPI_LEITUNG = New Global.System.Data.DataColumn("TAPI_LEITUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTAPI_LEITUNG)
            Me.columnTAPI_AMTSVORWAHL = New Global.System.Data.DataColumn("TAPI_AMTSVORWAHL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTAPI_AMTSVORWAHL)
            Me.columnTAPI_LINE_REGISTER_WITH_START = New Global.System.Data.DataColumn("TAPI_LINE_REGISTER_WITH_START", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTAPI_LINE_REGISTER_WITH_START)
            Me.columnKALENDAR_SYNC_ORDER = New Global.System.Data.DataColumn("KALENDAR_SYNC_ORDER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKALENDAR_SYNC_ORDER)
            Me.columnKALENDAR_REMINDER_START = New Global.System.Data.DataColumn("KALENDAR_REMINDER_START", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKALENDAR_REMINDER_START)
            Me.columnKALENDAR_PATH = New Global.System.Data.DataColumn("KALENDAR_PATH", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKALENDAR_PATH)
            Me.columnACL_LETZTEANMELDUNG = New Global.System.Data.DataColumn("ACL_LETZTEANMELDUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_LETZTEANMELDUNG)
            Me.columnACL_LETZTEANMELDUNG_KURZ = New Global.System.Data.DataColumn("ACL_LETZTEANMELDUNG_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_LETZTEANMELDUNG_KURZ)
            Me.columnACL_LETZTEANMELDUNG_LANG = New Global.System.Data.DataColumn("ACL_LETZTEANMELDUNG_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_LETZTEANMELDUNG_LANG)
            Me.columnIST_EMAIL_OUTLOOK = New Global.System.Data.DataColumn("IST_EMAIL_OUTLOOK", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_EMAIL_OUTLOOK)
            Me.columnSMTP_EMAIL_FROM = New Global.System.Data.DataColumn("SMTP_EMAIL_FROM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSMTP_EMAIL_FROM)
            Me.columnSMTP_EMAIL_HOST = New Global.System.Data.DataColumn("SMTP_EMAIL_HOST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSMTP_EMAIL_HOST)
            Me.columnSMTP_EMAIL_PASSWORD = New Global.System.Data.DataColumn("SMTP_EMAIL_PASSWORD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSMTP_EMAIL_PASSWORD)
            Me.columnSMTP_EMAIL_PORT = New Global.System.Data.DataColumn("SMTP_EMAIL_PORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSMTP_EMAIL_PORT)
            Me.columnSMTP_EMAIL_USERNAME = New Global.System.Data.DataColumn("SMTP_EMAIL_USERNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSMTP_EMAIL_USERNAME)
            Me.columnSMTP_EMAIL_SYSTEM = New Global.System.Data.DataColumn("SMTP_EMAIL_SYSTEM", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSMTP_EMAIL_SYSTEM)
            Me.columnPFAD_ELDAT = New Global.System.Data.DataColumn("PFAD_ELDAT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPFAD_ELDAT)
            Me.columnPFAD_JALVEVIA = New Global.System.Data.DataColumn("PFAD_JALVEVIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPFAD_JALVEVIA)
            Me.columnPFAD_MOBILNG = New Global.System.Data.DataColumn("PFAD_MOBILNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPFAD_MOBILNG)
            Me.columnPFAD_WFP = New Global.System.Data.DataColumn("PFAD_WFP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPFAD_WFP)
            Me.columnPFAD_MOBIL = New Global.System.Data.DataColumn("PFAD_MOBIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPFAD_MOBIL)
            Me.columnBEV_CERTIFIC_PATH = New Global.System.Data.DataColumn("BEV_CERTIFIC_PATH", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEV_CERTIFIC_PATH)
            Me.columnBEV_PASSWORD = New Global.System.Data.DataColumn("BEV_PASSWORD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEV_PASSWORD)
            Me.columnLANGUAGE_CULTURE = New Global.System.Data.DataColumn("LANGUAGE_CULTURE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLANGUAGE_CULTURE)
            Me.columnAUTOMAT_ELDAT = New Global.System.Data.DataColumn("AUTOMAT_ELDAT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAUTOMAT_ELDAT)
            Me.columnAUTOMAT_JALVEVIA = New Global.System.Data.DataColumn("AUTOMAT_JALVEVIA", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAUTOMAT_JALVEVIA)
            Me.columnAUTOMAT_MOBILNG = New Global.System.Data.DataColumn("AUTOMAT_MOBILNG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAUTOMAT_MOBILNG)
            Me.columnAUTOMAT_WFP = New Global.System.Data.DataColumn("AUTOMAT_WFP", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAUTOMAT_WFP)
            Me.columnPFAD_STEH = New Global.System.Data.DataColumn("PFAD_STEH", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPFAD_STEH)
            Me.columnNL_BENUTZERNAME = New Global.System.Data.DataColumn("NL_BENUTZERNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNL_BENUTZERNAME)
            Me.columnNL_PASSWORT = New Global.System.Data.DataColumn("NL_PASSWORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNL_PASSWORT)
            Me.columnNL_WEBFIRMA_ID = New Global.System.Data.DataColumn("NL_WEBFIRMA_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNL_WEBFIRMA_ID)
            Me.columnAUTO_INTERVAL_IMP_MOBILNG = New Global.System.Data.DataColumn("AUTO_INTERVAL_IMP_MOBILNG", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAUTO_INTERVAL_IMP_MOBILNG)
            Me.columnINIT_MODULE = New Global.System.Data.DataColumn("INIT_MODULE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINIT_MODULE)
            Me.columnGMAP_TOOLTIP_VISIBLE = New Global.System.Data.DataColumn("GMAP_TOOLTIP_VISIBLE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGMAP_TOOLTIP_VISIBLE)
            Me.columnAUSGANGSRECHNUNG_DEAKTIVE = New Global.System.Data.DataColumn("AUSGANGSRECHNUNG_DEAKTIVE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAUSGANGSRECHNUNG_DEAKTIVE)
            Me.columnSMTP_EMAIL_SSLTLS = New Global.System.Data.DataColumn("SMTP_EMAIL_SSLTLS", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSMTP_EMAIL_SSLTLS)
            Me.columnSUBLEVELS_MODELL = New Global.System.Data.DataColumn("SUBLEVELS_MODELL", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUBLEVELS_MODELL)
            Me.columnSKIN_PALETTE = New Global.System.Data.DataColumn("SKIN_PALETTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKIN_PALETTE)
            Me.columnMANUELLE_RECHNUNGSSPEREE = New Global.System.Data.DataColumn("MANUELLE_RECHNUNGSSPEREE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMANUELLE_RECHNUNGSSPEREE)
            Me.columnHAB_SERIENANDERUNG = New Global.System.Data.DataColumn("HAB_SERIENANDERUNG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHAB_SERIENANDERUNG)
            Me.columnAUFTRAG_UBERNAHME = New Global.System.Data.DataColumn("AUFTRAG_UBERNAHME", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAUFTRAG_UBERNAHME)
            Me.columnAPP_USERNAME = New Global.System.Data.DataColumn("APP_USERNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAPP_USERNAME)
            Me.columnAPP_PASSWORD = New Global.System.Data.DataColumn("APP_PASSWORD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAPP_PASSWORD)
            Me.columnAPP_BEMERKUNG = New Global.System.Data.DataColumn("APP_BEMERKUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAPP_BEMERKUNG)
            Me.columnAPP_SERVICE_URL = New Global.System.Data.DataColumn("APP_SERVICE_URL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAPP_SERVICE_URL)
            Me.columnID.AutoIncrement = True
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = False
            Me.columnID.ReadOnly = True
            Me.columnKURZ.AllowDBNull = False
            Me.columnKURZ.MaxLength = 50
            Me.columnLANG.MaxLength = 100
            Me.columnPASSWORD.MaxLength = 50
            Me.columnDATUM.AllowDBNull = False
            Me.columnDAT_VON.AllowDBNull = False
            Me.columnUSERS_VERTRETER.MaxLength = 50
            Me.columnUNZULASSIG.AllowDBNull = False
            Me.columnGLOBAL_MODEL.AllowDBNull = False
            Me.columnSKIN_NAME.MaxLength = 200
            Me.columnLANGUAGE.AllowDBNull = False
            Me.columnLANGUAGE.MaxLength = 2
            Me.columnACL_ZENTRALE.MaxLength = 10
            Me.columnACL_ZENTRALE_KURZ.MaxLength = 50
            Me.columnACL_ZENTRALE_LANG.MaxLength = 100
            Me.columnGMAP_PROVIDER.MaxLength = 200
            Me.columnADR_ANSPRECH_NR.MaxLength = 12
            Me.columnADR_ANSPRECH.MaxLength = 50
            Me.columnTAPI_LEITUNG.MaxLength = 200
            Me.columnTAPI_LINE_REGISTER_WITH_START.AllowDBNull = False
            Me.columnKALENDAR_SYNC_ORDER.MaxLength = 10
            Me.columnKALENDAR_PATH.MaxLength = 100
            Me.columnACL_LETZTEANMELDUNG.MaxLength = 10
            Me.columnACL_LETZTEANMELDUNG_KURZ.MaxLength = 50
            Me.columnACL_LETZTEANMELDUNG_LANG.MaxLength = 100
            Me.columnIST_EMAIL_OUTLOOK.AllowDBNull = False
            Me.columnSMTP_EMAIL_FROM.MaxLength = 200
            Me.columnSMTP_EMAIL_HOST.MaxLength = 200
            Me.columnSMTP_EMAIL_PASSWORD.MaxLength = 200
            Me.columnSMTP_EMAIL_PORT.MaxLength = 200
            Me.columnSMTP_EMAIL_USERNAME.MaxLength = 200
            Me.columnSMTP_EMAIL_SYSTEM.AllowDBNull = False
            Me.columnPFAD_ELDAT.MaxLength = 200
            Me.columnPFAD_JALVEVIA.MaxLength = 200
            Me.columnPFAD_MOBILNG.MaxLength = 200
            Me.columnPFAD_WFP.MaxLength = 200
            Me.columnPFAD_MOBIL.MaxLength = 200
            Me.columnBEV_CERTIFIC_PATH.MaxLength = 200
            Me.columnBEV_PASSWORD.MaxLength = 100
            Me.columnLANGUAGE_CULTURE.MaxLength = 15
            Me.columnAUTOMAT_ELDAT.AllowDBNull = False
            Me.columnAUTOMAT_JALVEVIA.AllowDBNull = False
            Me.columnAUTOMAT_MOBILNG.AllowDBNull = False
            Me.columnAUTOMAT_WFP.AllowDBNull = False
            Me.columnPFAD_STEH.MaxLength = 200
            Me.columnNL_BENUTZERNAME.MaxLength = 50
            Me.columnNL_PASSWORT.MaxLength = 50
            Me.columnINIT_MODULE.MaxLength = 50
            Me.columnGMAP_TOOLTIP_VISIBLE.AllowDBNull = False
            Me.columnAUSGANGSRECHNUNG_DEAKTIVE.AllowDBNull = False
            Me.columnSMTP_EMAIL_SSLTLS.AllowDBNull = False
            Me.columnSUBLEVELS_MODELL.AllowDBNull = False
            Me.columnSKIN_PALETTE.MaxLength = 50
            Me.columnMANUELLE_RECHNUNGSSPEREE.AllowDBNull = False
            Me.columnHAB_SERIENANDERUNG.AllowDBNull = False
            Me.columnAUFTRAG_UBERNAHME.AllowDBNull = False
            Me.columnAPP_USERNAME.MaxLength = 50
            Me.columnAPP_PASSWORD.MaxLength = 50
            Me.columnAPP_BEMERKUNG.MaxLength = 500
            Me.columnAPP_SERVICE_URL.MaxLength = 200
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Newwfp_REP_USERS_SELRow() As wfp_REP_USERS_SELRow
            Return CType(Me.NewRow,wfp_REP_USERS_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New wfp_REP_USERS_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(wfp_REP_USERS_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.wfp_REP_USERS_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_USERS_SELRowChanged(Me, New wfp_REP_USERS_SELRowChangeEvent(CType(e.Row,wfp_REP_USERS_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.wfp_REP_USERS_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_USERS_SELRowChanging(Me, New wfp_REP_USERS_SELRowChangeEvent(CType(e.Row,wfp_REP_USERS_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.wfp_REP_USERS_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_USERS_SELRowDeleted(Me, New wfp_REP_USERS_SELRowChangeEvent(CType(e.Row,wfp_REP_USERS_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.wfp_REP_USERS_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_USERS_SELRowDeleting(Me, New wfp_REP_USERS_SELRowChangeEvent(CType(e.Row,wfp_REP_USERS_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Removewfp_REP_USERS_SELRow(ByVal row As wfp_REP_USERS_SELRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
