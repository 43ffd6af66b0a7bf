Partial Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents taMidetor_REP_ADR_BANK_SEL As dsAdr02TableAdapters.midetor_REP_ADR_BANK_SELTableAdapter
    Friend WithEvents taMidetor_REP_ADR_ZERT_SEL As dsAdr02TableAdapters.midetor_REP_ADR_ZERT_SELTableAdapter
    Friend WithEvents taMidetor_REP_ADR_BEITRAEGE_SEL As dsAdr02TableAdapters.midetor_REP_ADR_BEITRAEGE_SELTableAdapter
End Class
