Imports System.Xml.Serialization

Namespace pain_001_001_03_004
' pain.001.001.03 payment method, written with the code the SEPA export uses.
<Serializable(), XmlType("PaymentMethod3Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
Public Enum PaymentMethod3Code
    <XmlEnum("TRF")> Trf
End Enum
End Namespace
