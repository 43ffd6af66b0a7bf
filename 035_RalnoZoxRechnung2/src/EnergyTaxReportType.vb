' Maps an energy tax report to XML for XmlSerializer. It holds three tax amounts and a required
' tax scheme. The amounts are stored separately, and the class computes no balance from the other
' two.
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
''' An energy tax report.
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("EnergyTaxReportType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("EnergyTaxReport", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class EnergyTaxReportType

    ''' <summary>
    ''' Each amount is optional, and a Nothing value leaves its element out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TaxEnergyAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TaxEnergyAmount As TaxEnergyAmountType

    <System.Xml.Serialization.XmlElementAttribute("TaxEnergyOnAccountAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TaxEnergyOnAccountAmount As TaxEnergyOnAccountAmountType

    <System.Xml.Serialization.XmlElementAttribute("TaxEnergyBalanceAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TaxEnergyBalanceAmount As TaxEnergyBalanceAmountType

    ''' <summary>
    ''' Only DataAnnotations validation enforces Required, failing when TaxScheme is Nothing. The
    ''' element uses the CommonAggregateComponents-2 namespace since none is given.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("TaxScheme")> _
    Public Property TaxScheme As TaxSchemeType
End Class
