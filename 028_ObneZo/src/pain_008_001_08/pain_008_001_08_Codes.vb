' Each enum holds one ISO code and each class is tagged with its schema type name in the
' pain.008.001.08 namespace, so XmlSerializer qualifies their members in that namespace. Enum
' members without XmlEnum are written by name, while Dd and Rcur use XmlEnum to write DD and RCUR.
' Garnishment3 and SupplementaryData1 have no members, so an assigned instance becomes an empty
' element.
Imports System.Xml.Serialization

' Types of the pain.008.001.08 schema that the folder's classes name but no file held;
' written with only the members and codes the project uses.
Namespace pain_008_001_08
<Serializable()>
<XmlType("DocumentType6Code", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Enum DocumentType6Code
	MSIN
End Enum

<Serializable()>
<XmlType("Frequency6Code", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Enum Frequency6Code
	YEAR
End Enum

<Serializable()>
<XmlType("NamePrefix2Code", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Enum NamePrefix2Code
	DOCT
End Enum

<Serializable()>
<XmlType("PaymentMethod2Code", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Enum PaymentMethod2Code
	<XmlEnum("DD")> Dd
End Enum

<Serializable()>
<XmlType("PreferredContactMethod1Code", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Enum PreferredContactMethod1Code
	LETT
End Enum

<Serializable()>
<XmlType("SequenceType3Code", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Enum SequenceType3Code
	<XmlEnum("RCUR")> Rcur
End Enum

<Serializable()>
<XmlType("Garnishment3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Class Garnishment3
End Class

<Serializable()>
<XmlType("SupplementaryData1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Class SupplementaryData1
End Class
''' <summary>
''' XmlRoot sets the root element name and namespace when a Document is serialized on its own.
''' </summary>
<Serializable()>
<XmlRoot("Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08", IsNullable:=False)>
<XmlType("Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Class Document
	<XmlElement("CstmrDrctDbtInitn")>
	Public Property CstmrDrctDbtInitn As CustomerDirectDebitInitiationV08
End Class

<Serializable()>
<XmlType("AccountIdentification4Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Class AccountIdentification4Choice
	''' <summary>
	''' Iban is written as the IBAN element.
	''' </summary>
	<XmlElement("IBAN")>
	Public Property Iban As String
End Class
End Namespace
