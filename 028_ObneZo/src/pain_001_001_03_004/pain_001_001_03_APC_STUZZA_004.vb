Namespace pain_001_001_03_004
''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute("ISO_ExternalOrganisationIdentification1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
Public Enum IsoExternalOrganisationIdentification1Code
    ''' <summary>
    ''' <Info title="Name">BankPartyIdentification</Info>
    ''' <Info title="Definition">Unique and unambiguous assignment made by a specific bank or similar financial institution to identify a relationship as defined between the bank and its client.</Info>
    ''' <Info title="Origin/Requester">Maintenance SR2009</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">April 2009</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">BankPartyIdentification</Info> <Info title=""Definition"">Unique and unambiguous assignment made by a specific bank or similar financial institution to identify a relationship as defined between the bank and its client.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("BANK")>
    Bank
    ''' <summary>
    ''' <Info title="Name">Central Bank Identification Number</Info>
    ''' <Info title="Definition">A unique identification number assigned by a central bank to identify an organisation.</Info>
    ''' <Info title="Origin/Requester">CR0054/CGI</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">6 Dec 2010</Info>
    ''' <Info title="Introduced Date">6 Dec 2010</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">Central Bank Identification Number</Info> <Info title=""Definition"">A unique identification number assigned by a central bank to identify an organisation.</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("CBID")>
    Cbid
    ''' <summary>
    ''' <Info title="Name">Clearing Identification Number</Info>
    ''' <Info title="Definition">A unique identification number assigned by a clearing house to identify an organisation</Info>
    ''' <Info title="Origin/Requester">CR0054/CGI</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">6 Dec 2010</Info>
    ''' <Info title="Introduced Date">6 Dec 2010</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">Clearing Identification Number</Info> <Info title=""Definition"">A unique identification number assigned by a clearing house to identify an organisation</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("CHID")>
    Chid
    ''' <summary>
    ''' <Info title="Name">CountryIdentificationCode</Info>
    ''' <Info title="Definition">Country authority given organisation identification (e.g., corporate registration number)</Info>
    ''' <Info title="Origin/Requester">CR0056/Trade SEG</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">14 Feb 2011</Info>
    ''' <Info title="Introduced Date">14 Feb 2011</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">CountryIdentificationCode</Info> <Info title=""Definition"">Country authority given organisation identification (e.g., corporate registration number)</Info> <Info title=""Origin/Requester"">CR0056/Trade SEG</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">14 Feb 2011</Info> <Info title=""Introduced Date"">14 Feb 2011</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("COID")>
    Coid
    ''' <summary>
    ''' <Info title="Name">CustomerNumber</Info>
    ''' <Info title="Definition">Number assigned by an issuer to identify a customer.</Info>
    ''' <Info title="Origin/Requester">Number assigned by a party to identify a creditor or debtor relationship.</Info>
    ''' <Info title="Status">Maintenance SR2009</Info>
    ''' <Info title="Status Date">New</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' <Info title="">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">CustomerNumber</Info> <Info title=""Definition"">Number assigned by an issuer to identify a customer.</Info> <Info title=""Origin/Requester"">Number assigned by a party to identify a creditor or debtor relationship.</Info> <Info title=""Status"">Maintenance SR2009</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title="""">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("CUST")>
    Cust
    ''' <summary>
    ''' <Info title="Name">Data Universal Numbering System</Info>
    ''' <Info title="Definition">A unique identification number provided by Dun &amp; Bradstreet to identify an organisation.</Info>
    ''' <Info title="Origin/Requester">Maintenance SR2009</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">April 2009</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">Data Universal Numbering System</Info> <Info title=""Definition"">A unique identification number provided by Dun &amp; Bradstreet to identify an organisation.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("DUNS")>
    Duns
    ''' <summary>
    ''' <Info title="Name">EmployerIdentificationNumber</Info>
    ''' <Info title="Definition">Number assigned by a registration authority to an employer.</Info>
    ''' <Info title="Origin/Requester">Maintenance SR2009</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">April 2009</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">EmployerIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a registration authority to an employer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("EMPL")>
    Empl
    ''' <summary>
    ''' <Info title="Name">GS1GLNIdentifier</Info>
    ''' <Info title="Definition">Global Location Number. A non-significant reference number used to identify 
    ''' legal entities, functional entities, or physical entities according to GS1 numbering scheme rules.The 
    ''' number is used to retrieve detailed information that is linked to it.</Info>
    ''' <Info title="Origin/Requester">Maintenance SR2009</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">April 2009</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">GS1GLNIdentifier</Info> <Info title=""Definition"">Global Location Number. A non-significant reference number used to identify legal entities, functional entities, or physical entities according to GS1 numbering scheme rules.The number is used to retrieve detailed information that is linked to it.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("GS1G")>
    Gs1G
    ''' <summary>
    ''' <Info title="Name">SIREN</Info>
    ''' <Info title="Definition">The SIREN number is a 9 digit code assigned by INSEE, the French National 
    ''' Institute for Statistics and Economic Studies, to identify an organisation in France.</Info>
    ''' <Info title="Origin/Requester">CR0054/CGI</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">6 Dec 2010</Info>
    ''' <Info title="Introduced Date">6 Dec 2010</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">SIREN</Info> <Info title=""Definition"">The SIREN number is a 9 digit code assigned by INSEE, the French National Institute for Statistics and Economic Studies, to identify an organisation in France.</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("SREN")>
    Sren
    ''' <summary>
    ''' <Info title="Name">SIRET</Info>
    ''' <Info title="Definition">The SIRET number is a 14 digit code assigned by INSEE, the French National 
    ''' Institute for Statistics and Economic Studies, to identify an organisation unit in France. It consists 
    ''' of the SIREN number, followed by a five digit classification number, to identify the local geographical 
    ''' unit of that entity</Info>
    ''' <Info title="Origin/Requester">CR0054/CGI</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">6 Dec 2010</Info>
    ''' <Info title="Introduced Date">6 Dec 2010</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">SIRET</Info> <Info title=""Definition"">The SIRET number is a 14 digit code assigned by INSEE, the French National Institute for Statistics and Economic Studies, to identify an organisation unit in France. It consists of the SIREN number, followed by a five digit classification number, to identify the local geographical unit of that entity</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("SRET")>
    Sret
    ''' <summary>
    ''' <Info title="Name">TaxIdentificationNumber</Info>
    ''' <Info title="Definition">Number assigned by a tax authority to identify an organisation.</Info>
    ''' <Info title="Origin/Requester">Maintenance SR2009</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">April 2009</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">TaxIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a tax authority to identify an organisation.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("TXID")>
    Txid
End Enum

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute("ISO_ExternalPersonIdentification1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
Public Enum IsoExternalPersonIdentification1Code
    ''' <summary>
    ''' <Info title="Name">AlienRegistrationNumber</Info>
    ''' <Info title="Definition">Number assigned by a social security agency to identify a non-resident person.</Info>
    ''' <Info title="Origin/Requester">Maintenance SR2009</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">April 2009</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">AlienRegistrationNumber</Info> <Info title=""Definition"">Number assigned by a social security agency to identify a non-resident person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("ARNU")>
    Arnu
    ''' <summary>
    ''' <Info title="Name">PassportNumber</Info>
    ''' <Info title="Definition">Number assigned by an authority to identify the passport number of a person.</Info>
    ''' <Info title="Origin/Requester">Maintenance SR2009</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">April 2009</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">PassportNumber</Info> <Info title=""Definition"">Number assigned by an authority to identify the passport number of a person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("CCPT")>
    Ccpt
    ''' <summary>
    ''' <Info title="Name">CustomerIdentificationNumber</Info>
    ''' <Info title="Definition">Number assigned by an issuer to identify a customer.</Info>
    ''' <Info title="Origin/Requester">Maintenance SR2009</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">April 2009</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">CustomerIdentificationNumber</Info> <Info title=""Definition"">Number assigned by an issuer to identify a customer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("CUST")>
    Cust
    ''' <summary>
    ''' <Info title="Name">DriversLicenseNumber</Info>
    ''' <Info title="Definition">Number assigned by an authority to identify a driver's license.</Info>
    ''' <Info title="Origin/Requester">Maintenance SR2009</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">April 2009</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">DriversLicenseNumber</Info> <Info title=""Definition"">Number assigned by an authority to identify a driver's license.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("DRLC")>
    Drlc
    ''' <summary>
    ''' <Info title="Name">EmployeeIdentificationNumber</Info>
    ''' <Info title="Definition">Number assigned by a registration authority to an employee.</Info>
    ''' <Info title="Origin/Requester">Maintenance SR2009</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">April 2009</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">EmployeeIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a registration authority to an employee.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("EMPL")>
    Empl
    ''' <summary>
    ''' <Info title="Name">NationalIdentityNumber</Info>
    ''' <Info title="Definition">Number assigned by an authority to identify the national identity number of a person.</Info>
    ''' <Info title="Origin/Requester">Maintenance SR2009</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">April 2009</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">NationalIdentityNumber</Info> <Info title=""Definition"">Number assigned by an authority to identify the national identity number of a person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("NIDN")>
    Nidn
    ''' <summary>
    ''' <Info title="Name">SocialSecurityNumber</Info>
    ''' <Info title="Definition">Number assigned by an authority to identify the social security number of a person.</Info>
    ''' <Info title="Origin/Requester">Maintenance SR2009</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">April 2009</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">SocialSecurityNumber</Info> <Info title=""Definition"">Number assigned by an authority to identify the social security number of a person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("SOSE")>
    Sose
    ''' <summary>
    ''' <Info title="Name">TaxIdentificationNumber</Info>
    ''' <Info title="Definition">Number assigned by a tax authority to identify a person.</Info>
    ''' <Info title="Origin/Requester">Maintenance SR2009</Info>
    ''' <Info title="Status">New</Info>
    ''' <Info title="Status Date">April 2009</Info>
    ''' <Info title="Introduced Date">April 2009</Info>
    ''' </summary>
    <System.ComponentModel.Description("<Info title=""Name"">TaxIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a tax authority to identify a person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),
     System.Xml.Serialization.XmlEnumAttribute("TXID")>
    Txid
End Enum
End Namespace
