' Declares three enums that turn the external identification scheme codes of a payment initiation
' schema into .NET values that XmlSerializer can read and write. Each member has an XmlEnum
' attribute, which gives the four-character text used in the XML, and a Description attribute
' holding human-readable markup that does not affect serialization. Two enums list the same eleven
' organisation codes in the same order but are bound to different schema type names. The third
' lists eight person codes. The types share no state and need no call order.
Imports System.Xml.Serialization


Namespace pain_001_001_03_003

''' <summary>
'''Specifies the external identification schemes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003", TypeName:="AT_ExternalOrganisationIdentification1Code")>  _
Public Enum AtExternalOrganisationIdentification1Code
    
    ''' <summary>
    ''' Bank is written as the text BANK. As the first member with no explicit value, it has the
    ''' underlying value 0, so a variable of this enum that is never assigned reads as Bank.
    ''' XmlSerializer matches the XmlEnum text exactly, so input containing lowercase bank fails to
    ''' deserialize.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">BankPartyIdentification</Info> <Info title=""Definition"">Unique and unambiguous assignment made by a specific bank or similar financial institution to identify a relationship as defined between the bank and its client.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("BANK")> _
    Bank
    
    ''' <summary>
    ''' Cbid has the underlying value 1. Values follow declaration order, so inserting or reordering
    ''' members shifts every later number. That matters to anything storing the integer or using the
    ''' binary serialization the Serializable attribute permits, even though the XML text stays the
    ''' same.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">Central Bank Identification Number</Info> <Info title=""Definition"">A unique identification number assigned by a central bank to identify an organisation.</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("CBID")> _
    Cbid
    
    ''' <summary>
    ''' The Description text is only metadata, readable through reflection or TypeDescriptor, so
    ''' editing it changes nothing in the XML. Editing the XmlEnum string changes both what is
    ''' written and what is accepted on read.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">Clearing Identification Number</Info> <Info title=""Definition"">A unique identification number assigned by a clearing house to identify an organisation</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("CHID")> _
    Chid
    
    ''' <summary>
    ''' Coid has the value 3. The enum records only which scheme applies, and nothing here checks
    ''' the format of any identifier paired with it.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">CountryIdentificationCode</Info> <Info title=""Definition"">Country authority given organisation identification (e.g., corporate registration number)</Info> <Info title=""Origin/Requester"">CR0056/Trade SEG</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">14 Feb 2011</Info> <Info title=""Introduced Date"">14 Feb 2011</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("COID")> _
    Coid
    
    ''' <summary>
    ''' Cust has the value 4. The person enum below uses the same text CUST but gives it the value
    ''' 2, so an integer cast between the two picks the wrong member. Convert by name or XML text
    ''' instead.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">CustomerNumber</Info> <Info title=""Definition"">Number assigned by an issuer to identify a customer. Number assigned by a party to identify a creditor or debtor relationship.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("CUST")> _
    Cust
    
    ''' <summary>
    ''' Duns has the value 5. The Description literal doubles its inner quotes because of VB string
    ''' rules, and its escaped ampersand is stored as written; the serializer applies no escaping to
    ''' it.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">Data Universal Numbering System</Info> <Info title=""Definition"">A unique identification number provided by Dun &amp; Bradstreet to identify an organisation.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("DUNS")> _
    Duns
    
    ''' <summary>
    ''' Empl has the value 6 here, while EMPL in the person enum is 4. Equal XML text does not mean
    ''' equal numbers across these types.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">EmployerIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a registration authority to an employer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("EMPL")> _
    Empl
    
    ''' <summary>
    ''' The member name Gs1G and the XML text GS1G differ in case, and only the XmlEnum string
    ''' governs the XML. Renaming the member leaves the XML unchanged but breaks code that uses the
    ''' name and name-based parsing such as Enum.Parse.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">GS1GLNIdentifier</Info> <Info title=""Definition"">Global Location Number. A non-significant reference number used to identify legal entities, functional entities, or physical entities according to GS1 numbering scheme rules.The number is used to retrieve detailed information that is linked to it.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("GS1G")> _
    Gs1G
    
    ''' <summary>
    ''' Sren has the value 8. The Description speaks of a 9-digit code, but the enum only names the
    ''' scheme and enforces no length.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">SIREN</Info> <Info title=""Definition"">The SIREN number is a 9 digit code assigned by INSEE, the French National Institute for Statistics and Economic Studies, to identify an organisation in France.</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("SREN")> _
    Sren
    
    ''' <summary>
    ''' Sret has the value 9. Per its Description, the 14 digits are the 9-digit SIREN followed by a
    ''' 5-digit classification number (9 + 5 = 14); nothing here validates that composition.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">SIRET</Info> <Info title=""Definition"">The SIRET number is a 14 digit code assigned by INSEE, the French National Institute for Statistics and Economic Studies, to identify an organisation unit in France. It consists of the SIREN number, followed by a five digit classification number, to identify the local geographical unit of that entity</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("SRET")> _
    Sret
    
    ''' <summary>
    ''' Txid is the last of eleven members, so the defined values run from 0 to 10. Casting 11 to
    ''' this enum compiles and runs, but XmlSerializer throws InvalidOperationException when writing
    ''' it, because no XmlEnum text matches.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">TaxIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a tax authority to identify an organisation.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("TXID")> _
    Txid
End Enum

''' <summary>
'''Specifies the external identification schemes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003", TypeName:="AT_ExternalOrganisationIdentification1Code_InitgPty")>  _
Public Enum AtExternalOrganisationIdentification1CodeInitgPty
    
    ''' <summary>
    ''' The second organisation enum repeats the first one's eleven members, texts and order. It is
    ''' bound to a separate schema type name, so the serializer treats it as a distinct type. Bank
    ''' is again 0.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">BankPartyIdentification</Info> <Info title=""Definition"">Unique and unambiguous assignment made by a specific bank or similar financial institution to identify a relationship as defined between the bank and its client.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("BANK")> _
    Bank
    
    ''' <summary>
    ''' Cbid is 1 here, as in the first enum. A numeric cast between the two organisation enums
    ''' lands on the same-named member only while both lists stay in the same order.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">Central Bank Identification Number</Info> <Info title=""Definition"">A unique identification number assigned by a central bank to identify an organisation.</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("CBID")> _
    Cbid
    
    ''' <summary>
    ''' Chid has the value 2. Any member added, removed or moved in one organisation enum must be
    ''' mirrored in the other to keep their numbering and texts parallel.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">Clearing Identification Number</Info> <Info title=""Definition"">A unique identification number assigned by a clearing house to identify an organisation</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("CHID")> _
    Chid
    
    ''' <summary>
    ''' Coid has the value 3. Input text that matches none of the eleven codes makes deserialization
    ''' fail with InvalidOperationException; it does not fall back to a default member.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">CountryIdentificationCode</Info> <Info title=""Definition"">Country authority given organisation identification (e.g., corporate registration number)</Info> <Info title=""Origin/Requester"">CR0056/Trade SEG</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">14 Feb 2011</Info> <Info title=""Introduced Date"">14 Feb 2011</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("COID")> _
    Coid
    
    ''' <summary>
    ''' Cust has the value 4, matching the first organisation enum and differing from the person
    ''' enum's 2.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">CustomerNumber</Info> <Info title=""Definition"">Number assigned by an issuer to identify a customer. Number assigned by a party to identify a creditor or debtor relationship.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("CUST")> _
    Cust
    
    ''' <summary>
    ''' Duns has the value 5; like the other members, its XML text is matched case-sensitively on
    ''' read.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">Data Universal Numbering System</Info> <Info title=""Definition"">A unique identification number provided by Dun &amp; Bradstreet to identify an organisation.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("DUNS")> _
    Duns
    
    ''' <summary>
    ''' Empl has the value 6, the same position as in the first organisation enum.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">EmployerIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a registration authority to an employer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("EMPL")> _
    Empl
    
    ''' <summary>
    ''' Gs1G has the value 7 and is written as GS1G, following the same name-versus-text rule as its
    ''' twin above.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">GS1GLNIdentifier</Info> <Info title=""Definition"">Global Location Number. A non-significant reference number used to identify legal entities, functional entities, or physical entities according to GS1 numbering scheme rules.The number is used to retrieve detailed information that is linked to it.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("GS1G")> _
    Gs1G
    
    ''' <summary>
    ''' Sren has the value 8; as above, the enum carries no rule on the identifier's digits.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">SIREN</Info> <Info title=""Definition"">The SIREN number is a 9 digit code assigned by INSEE, the French National Institute for Statistics and Economic Studies, to identify an organisation in France.</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("SREN")> _
    Sren
    
    ''' <summary>
    ''' Sret has the value 9, in step with the first organisation enum.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">SIRET</Info> <Info title=""Definition"">The SIRET number is a 14 digit code assigned by INSEE, the French National Institute for Statistics and Economic Studies, to identify an organisation unit in France. It consists of the SIREN number, followed by a five digit classification number, to identify the local geographical unit of that entity</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("SRET")> _
    Sret
    
    ''' <summary>
    ''' Txid is the last member, with the value 10, so both organisation enums end at the same
    ''' highest defined value.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">TaxIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a tax authority to identify an organisation.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("TXID")> _
    Txid
End Enum

''' <summary>
'''Specifies the external identification schemes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003", TypeName:="AT_ExternalPersonIdentification1Code")>  _
Public Enum AtExternalPersonIdentification1Code
    
    ''' <summary>
    ''' The person enum has eight codes with values 0 to 7 in declaration order. Arnu is 0, so an
    ''' unassigned variable of this type reads as Arnu and is written as ARNU.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">AlienRegistrationNumber</Info> <Info title=""Definition"">Number assigned by a social security agency to identify a non-resident person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("ARNU")> _
    Arnu
    
    ''' <summary>
    ''' Ccpt has the value 1 and is written as CCPT. The member name and XML text match only when
    ''' case is ignored, and the XmlEnum string alone decides the XML.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">PassportNumber</Info> <Info title=""Definition"">Number assigned by an authority to identify the passport number of a person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("CCPT")> _
    Ccpt
    
    ''' <summary>
    ''' Cust has the value 2 here but 4 in both organisation enums. The shared text CUST does not
    ''' make the types interchangeable by number.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">CustomerIdentificationNumber</Info> <Info title=""Definition"">Number assigned by an issuer to identify a customer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("CUST")> _
    Cust
    
    ''' <summary>
    ''' Drlc has the value 3. Moving it would renumber every later person code, while their XML
    ''' texts would stay the same.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">DriversLicenseNumber</Info> <Info title=""Definition"">Number assigned by an authority to identify a driver's license.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("DRLC")> _
    Drlc
    
    ''' <summary>
    ''' Empl has the value 4 here and 6 in the organisation enums, another case where a numeric cast
    ''' would land on a different member.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">EmployeeIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a registration authority to an employee.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("EMPL")> _
    Empl
    
    ''' <summary>
    ''' Nidn has the value 5. Its text NIDN occurs only in this enum, so the organisation enums
    ''' would reject it on read.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">NationalIdentityNumber</Info> <Info title=""Definition"">Number assigned by an authority to identify the national identity number of a person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("NIDN")> _
    Nidn
    
    ''' <summary>
    ''' Sose has the value 6 and is written as SOSE. The enum names the scheme only and carries
    ''' nothing of the number itself.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">SocialSecurityNumber</Info> <Info title=""Definition"">Number assigned by an authority to identify the social security number of a person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("SOSE")> _
    Sose
    
    ''' <summary>
    ''' Txid is the last person code, with the value 7. A value above 7 has no matching XmlEnum
    ''' text, so XmlSerializer cannot write it.
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">TaxIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a tax authority to identify a person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("TXID")> _
    Txid
End Enum

End Namespace
