Imports System
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
'''Tempuszeit zu der eine Aktivität, ein Ereignis oder eine Dienstleistung beginnt und - wenn der Zusatz EndTime angegeben wird - endet.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("StartTimeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("StartTime", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class StartTimeType
    Inherits TimeType
End Class

''' <summary>
'''Code zur Idendifikation der in UBL vordefinierten Statements
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("StatementTypeCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("StatementTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class StatementTypeCodeType
    Inherits CodeType
End Class

''' <summary>
'''Zeigt an, ob der Status benutzt werden kann.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("StatusAvailableIndicatorType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("StatusAvailableIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class StatusAvailableIndicatorType
    Inherits IndicatorType
End Class

''' <summary>
'''Code für Fortschritt / Status einer Aktivität, Ereignis oder Vorgangs
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("StatusCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("StatusCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class StatusCodeType
    Inherits CodeType
End Class

''' <summary>
'''Code für eine Begründung in Bezug auf den Status, z.B., Kreditablehnung, Führerscheinverlust, Requisitionsverweigerung, Vertragsannulierung oder Schiffsverzögerung.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("StatusReasonCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("StatusReasonCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class StatusReasonCodeType
    Inherits CodeType
End Class

''' <summary>
'''Erklärung, die Hintergründe in Bezug auf den Status aufzeigt , z.B., Kreditablehnung, Führerscheinverlust, Requisitionsverweigerung, Vertragsannulierung, Punktering oder Schiffsverzögerung.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("StatusReasonType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("StatusReason", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class StatusReasonType
    Inherits TextType
End Class

''' <summary>
'''Name der Straßen.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("StreetNameType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("StreetName", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class StreetNameType
    Inherits NameType
End Class

''' <summary>
'''Definiert die Bedingungen für ein Unterauftragsverhältnis.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("SubcontractingConditionsCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("SubcontractingConditionsCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class SubcontractingConditionsCodeType
    Inherits CodeType
End Class

''' <summary>
'''Das Datum, an dem sich die Submission ereignete, in der Form YYYY-MM-DD.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("SubmissionDateType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("SubmissionDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class SubmissionDateType
    Inherits DateType
End Class

''' <summary>
'''Datum, bis zu dem eingereicht werden muss
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("SubmissionDueDateType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("SubmissionDueDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class SubmissionDueDateType
    Inherits DateType
End Class

''' <summary>
'''Code für Methode der Einreichung
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("SubmissionMethodCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("SubmissionMethodCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class SubmissionMethodCodeType
    Inherits CodeType
End Class

''' <summary>
'''Eine eindeutige Identifikationsnummer, die der Abonnent hat. Wird von einem Anbieter oder Agenten verwendet.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("SubscriberIDType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("SubscriberID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class SubscriberIdType
    Inherits IdentifierType
End Class

''' <summary>
'''Code für Abonnententyp
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("SubscriberTypeCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("SubscriberTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class SubscriberTypeCodeType
    Inherits CodeType
End Class

''' <summary>
'''Typ des Abonnenten.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("SubscriberTypeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("SubscriberType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class SubscriberTypeType
    Inherits TextType
End Class

''' <summary>
'''Code für den Ersetzungsstatus, z.B., Produkt XYZ ( identifiziert durch eine der Item Identification Schemes ), kann anstelle des Unterschriften-Produkts verwendet werden.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("SubstitutionStatusCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("SubstitutionStatusCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class SubstitutionStatusCodeType
    Inherits CodeType
End Class

''' <summary>
'''Eine Identifikationsnummer zur Orientierung der Elemente in einer nachfolgenden Reihung.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("SuccessiveSequenceIDType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("SuccessiveSequenceID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class SuccessiveSequenceIdType
    Inherits IdentifierType
End Class

''' <summary>
'''Kurzform des Inhalts.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("SummaryDescriptionType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("SummaryDescription", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class SummaryDescriptionType
    Inherits TextType
End Class

''' <summary>
'''Kundennummer für den Kunden durch den Lieferanten vergeben wurde.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("SupplierAssignedAccountIDType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("SupplierAssignedAccountID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class SupplierAssignedAccountIdType
    Inherits IdentifierType
End Class

''' <summary>
'''Code für Lieferketten-Aktivitätstyp
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("SupplyChainActivityTypeCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("SupplyChainActivityTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class SupplyChainActivityTypeCodeType
    Inherits CodeType
End Class

''' <summary>
'''Gewogener Verpackungsgewicht in ohne Inhalt bis erfüllt.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TareWeightMeasureType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TareWeightMeasure", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TareWeightMeasureType
    Inherits MeasureType
End Class

''' <summary>
'''Die Mehrwertsteuer Verhältniszahl in Bezug auf die Währung, im Gegensatz zur Equivalence-Referenz.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TargetCurrencyBaseRateType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TargetCurrencyBaseRate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TargetCurrencyBaseRateType
    Inherits RateType
End Class

''' <summary>
'''Code für die Ziel-Währung.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TargetCurrencyCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TargetCurrencyCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TargetCurrencyCodeType
    Inherits CodeType
End Class

''' <summary>
'''Der marktübliche Preis angegeben wird.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TargetInventoryQuantityType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TargetInventoryQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TargetInventoryQuantityType
    Inherits QuantityType
End Class

''' <summary>
'''Umsatzsteuer in Prozent.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TargetServicePercentType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TargetServicePercent", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TargetServicePercentType
    Inherits PercentType
End Class

''' <summary>
'''Code für klassifizierung eines Tarifs für die Bewertungzwecke.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TariffClassCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TariffClassCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TariffClassCodeType
    Inherits CodeType
End Class

''' <summary>
'''Identifikationscode für einen handelbaren Artikel oder eine Artikelklasse. Z. B. statistische Codes, Güter-Objekt-Codes,
'''Genehmigungscodes.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TariffCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TariffCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TariffCodeType
    Inherits CodeType
End Class

''' <summary>
'''Eine Beschreibung jeder Zoll- Tarif oder Abgabecode.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TariffDescriptionType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TariffDescription", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TariffDescriptionType
    Inherits TextType
End Class

''' <summary>
'''Der Gesamtbetrag der Mehrwertsteuer.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxAmountType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxAmountType
    Inherits AmountType
End Class

''' <summary>
'''Kennung der Mehrwertsteuer-Code, um die Währung anzugeben. Amount wird normalerweise in dieser Währung liegen.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxCurrencyCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxCurrencyCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxCurrencyCodeType
    Inherits CodeType
End Class

''' <summary>
'''Energie Steuern berechnet auf dem Konsum dieser Energie (z.B. Leistungsaufnahme).
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxEnergyAmountType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxEnergyAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxEnergyAmountType
    Inherits AmountType
End Class

''' <summary>
'''Der Betrag der Mehrwertsteuer erhoben auf die Mehrwertsteuer, die bereits in Rechnung gestellt wurde.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxEnergyBalanceAmountType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxEnergyBalanceAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxEnergyBalanceAmountType
    Inherits AmountType
End Class

''' <summary>
'''Betrag der Mehrwertsteuer aus der Rechnung vor der Fälligkeit des abgerechneten Betrags.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxEnergyOnAccountAmountType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxEnergyOnAccountAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxEnergyOnAccountAmountType
    Inherits AmountType
End Class

''' <summary>
'''Anzeige, dass die Mehrwertsteuer Beweise bereitgestellt.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxEvidenceIndicatorType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxEvidenceIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxEvidenceIndicatorType
    Inherits IndicatorType
End Class

''' <summary>
'''Alle Steuern exklusiv.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxExclusiveAmountType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxExclusiveAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxExclusiveAmountType
    Inherits AmountType
End Class

''' <summary>
'''Begründung, warum die folgende Steuern nicht berechnet werden.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxExemptionReasonCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxExemptionReasonCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxExemptionReasonCodeType
    Inherits CodeType
End Class

''' <summary>
'''Text, der der Begründung, warum die folgende Steuern nicht berechnet werden, warum die Transaktion keine Mehrwertsteuer.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxExemptionReasonType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxExemptionReason", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxExemptionReasonType
    Inherits TextType
End Class

''' <summary>
'''Zeigt an, ob Preise inklusive oder exklusive der Mehrwertsteuer beziehen.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxIncludedIndicatorType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxIncludedIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxIncludedIndicatorType
    Inherits IndicatorType
End Class

''' <summary>
'''Steuern enthalten.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxInclusiveAmountType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxInclusiveAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxInclusiveAmountType
    Inherits AmountType
End Class

''' <summary>
'''Code für die Art der Mehrwertsteuer, typischerweise basierend auf der Aufteilung der Mehrwertsteuer-Sätze in Gruppen, z. B. niedrig, Standard Hoch.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxLevelCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxLevelCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxLevelCodeType
    Inherits CodeType
End Class

''' <summary>
'''Verpflichtung zum Ausweis der Umsatzsteuer laut UstG
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxPointDateType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxPointDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxPointDateType
    Inherits DateType
End Class

''' <summary>
'''Code für die Beziehung zwischen Steuerpflichtigen, Steuerbehörden und anderen Steuerbehörden basierend auf Kategorien wie Steuer-oder Abgabe; gesetzliche Abgaben usw .-
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxTypeCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxTypeCodeType
    Inherits CodeType
End Class

''' <summary>
'''Der Mehrwert entspricht der Gesamtbetrag der Mehrwertsteuer in Rechnung gestellt.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TaxableAmountType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TaxableAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TaxableAmountType
    Inherits AmountType
End Class

''' <summary>
'''Inhalt einer Beschreibung technischen Ausschuss.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TechnicalCommitteeDescriptionType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TechnicalCommitteeDescription", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TechnicalCommitteeDescriptionType
    Inherits TextType
End Class

''' <summary>
'''Ein Name eines Objekts, z. B. Menü Option, Knopf, technischen Namen basierend auf Syntaxregeln System.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TechnicalNameType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TechnicalName", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TechnicalNameType
    Inherits NameType
End Class

''' <summary>
'''Codeliste der Rufdienste ( werden als Einschub/Zusatz zu Rufnummern verwendet)
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("TelecommunicationsServiceCallCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), XmlRootAttribute("TelecommunicationsServiceCallCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class TelecommunicationsServiceCallCodeType
    Inherits CodeType
End Class
