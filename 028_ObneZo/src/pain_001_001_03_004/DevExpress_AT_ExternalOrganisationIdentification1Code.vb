Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace pain_001_001_03_004

    '''<Info title="Name">BankPartyIdentification</Info>
    '''<Info title="Definition">Unique and unambiguous assignment made by a specific
    '''bank or similar financial institution to identify a relationship as defined between
    '''the bank and its client.</Info>
    '''<Info title="Origin/Requester">Maintenance SR2009</Info>
    '''<Info title="Status">New</Info>
    '''<Info title="Status Date">April 2009</Info>
    '''<Info title="Introduced Date">April 2009</Info>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_ExternalOrganisationIdentification1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Enum AtExternalOrganisationIdentification1Code As Integer

        <Description("<Info title=""Name"">BankPartyIdentification</Info> <Info title=""Definition"">Unique and unambiguous assignment made by a specific bank or similar financial institution to identify a relationship as defined between the bank and its client.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("BANK")>
        Bank = 0

        '''<Info title="Name">Central Bank Identification Number</Info>
        '''<Info title="Definition">A unique identification number assigned by a central
        '''bank to identify an organisation.</Info>
        '''<Info title="Origin/Requester">CR0054/CGI</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">6 Dec 2010</Info>
        '''<Info title="Introduced Date">6 Dec 2010</Info>
        <Description("<Info title=""Name"">Central Bank Identification Number</Info> <Info title=""Definition"">A unique identification number assigned by a central bank to identify an organisation.</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>")>
        <XmlEnum("CBID")>
        Cbid = 1

        '''<Info title="Name">Clearing Identification Number</Info>
        '''<Info title="Definition">A unique identification number assigned by a clearing
        '''house to identify an organisation</Info>
        '''<Info title="Origin/Requester">CR0054/CGI</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">6 Dec 2010</Info>
        '''<Info title="Introduced Date">6 Dec 2010</Info>
        <Description("<Info title=""Name"">Clearing Identification Number</Info> <Info title=""Definition"">A unique identification number assigned by a clearing house to identify an organisation</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>")>
        <XmlEnum("CHID")>
        Chid = 2

        '''<Info title="Name">CountryIdentificationCode</Info>
        '''<Info title="Definition">Country authority given organisation identification
        '''(e.g., corporate registration number)</Info>
        '''<Info title="Origin/Requester">CR0056/Trade SEG</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">14 Feb 2011</Info>
        '''<Info title="Introduced Date">14 Feb 2011</Info>
        <Description("<Info title=""Name"">CountryIdentificationCode</Info> <Info title=""Definition"">Country authority given organisation identification (e.g., corporate registration number)</Info> <Info title=""Origin/Requester"">CR0056/Trade SEG</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">14 Feb 2011</Info> <Info title=""Introduced Date"">14 Feb 2011</Info>")>
        <XmlEnum("COID")>
        Coid = 3

        '''<Info title="Name">CustomerNumber</Info>
        '''<Info title="Definition">Number assigned by an issuer to identify a
        '''customer.</Info>
        '''<Info title="Origin/Requester">Number assigned by a party to identify a creditor
        '''or debtor relationship.</Info>
        '''<Info title="Status">Maintenance SR2009</Info>
        '''<Info title="Status Date">New</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        '''<Info title="">April 2009</Info>
        <Description("<Info title=""Name"">CustomerNumber</Info> <Info title=""Definition"">Number assigned by an issuer to identify a customer.</Info> <Info title=""Origin/Requester"">Number assigned by a party to identify a creditor or debtor relationship.</Info> <Info title=""Status"">Maintenance SR2009</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title="""">April 2009</Info>")>
        <XmlEnum("CUST")>
        Cust = 4

        '''<Info title="Name">Data Universal Numbering System</Info>
        '''<Info title="Definition">A unique identification number provided by Dun &amp;
        '''Bradstreet to identify an organisation.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">Data Universal Numbering System</Info> <Info title=""Definition"">A unique identification number provided by Dun &amp; Bradstreet to identify an organisation.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("DUNS")>
        Duns = 5

        '''<Info title="Name">EmployerIdentificationNumber</Info>
        '''<Info title="Definition">Number assigned by a registration authority to an
        '''employer.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">EmployerIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a registration authority to an employer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("EMPL")>
        Empl = 6

        '''<Info title="Name">GS1GLNIdentifier</Info>
        '''<Info title="Definition">Global Location Number. A non-significant reference
        '''number used to identify legal entities, functional entities, or physical
        '''entities according to GS1 numbering scheme rules.The number is used to
        '''retrieve detailed information that is linked to it.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">GS1GLNIdentifier</Info> <Info title=""Definition"">Global Location Number. A non-significant reference number used to identify legal entities, functional entities, or physical entities according to GS1 numbering scheme rules.The number is used to retrieve detailed information that is linked to it.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("GS1G")>
        Gs1G = 7

        '''<Info title="Name">SIREN</Info>
        '''<Info title="Definition">The SIREN number is a 9 digit code assigned by INSEE,
        '''the French National Institute for Statistics and Economic Studies, to identify
        '''an organisation in France.</Info>
        '''<Info title="Origin/Requester">CR0054/CGI</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">6 Dec 2010</Info>
        '''<Info title="Introduced Date">6 Dec 2010</Info>
        <Description("<Info title=""Name"">SIREN</Info> <Info title=""Definition"">The SIREN number is a 9 digit code assigned by INSEE, the French National Institute for Statistics and Economic Studies, to identify an organisation in France.</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>")>
        <XmlEnum("SREN")>
        Sren = 8

        '''<Info title="Name">SIRET</Info>
        '''<Info title="Definition">The SIRET number is a 14 digit code assigned by INSEE,
        '''the French National Institute for Statistics and Economic Studies, to identify
        '''an organisation unit in France. It consists of the SIREN number, followed by a
        '''five digit classification number, to identify the local geographical unit of
        '''that entity</Info>
        '''<Info title="Origin/Requester">CR0054/CGI</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">6 Dec 2010</Info>
        '''<Info title="Introduced Date">6 Dec 2010</Info>
        <Description("<Info title=""Name"">SIRET</Info> <Info title=""Definition"">The SIRET number is a 14 digit code assigned by INSEE, the French National Institute for Statistics and Economic Studies, to identify an organisation unit in France. It consists of the SIREN number, followed by a five digit classification number, to identify the local geographical unit of that entity</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>")>
        <XmlEnum("SRET")>
        Sret = 9

        '''<Info title="Name">TaxIdentificationNumber</Info>
        '''<Info title="Definition">Number assigned by a tax authority to identify an
        '''organisation.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">TaxIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a tax authority to identify an organisation.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("TXID")>
        Txid = 10
    End Enum

    '''<Info title="Name">BankPartyIdentification</Info>
    '''<Info title="Definition">Unique and unambiguous assignment made by a specific
    '''bank or similar financial institution to identify a relationship as defined between
    '''the bank and its client.</Info>
    '''<Info title="Origin/Requester">Maintenance SR2009</Info>
    '''<Info title="Status">New</Info>
    '''<Info title="Status Date">April 2009</Info>
    '''<Info title="Introduced Date">April 2009</Info>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_ExternalOrganisationIdentification1Code_InitgPty", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Enum AtExternalOrganisationIdentification1CodeInitgPty As Integer

        <Description("<Info title=""Name"">BankPartyIdentification</Info> <Info title=""Definition"">Unique and unambiguous assignment made by a specific bank or similar financial institution to identify a relationship as defined between the bank and its client.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("BANK")>
        Bank = 0

        '''<Info title="Name">Central Bank Identification Number</Info>
        '''<Info title="Definition">A unique identification number assigned by a central
        '''bank to identify an organisation.</Info>
        '''<Info title="Origin/Requester">CR0054/CGI</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">6 Dec 2010</Info>
        '''<Info title="Introduced Date">6 Dec 2010</Info>
        <Description("<Info title=""Name"">Central Bank Identification Number</Info> <Info title=""Definition"">A unique identification number assigned by a central bank to identify an organisation.</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>")>
        <XmlEnum("CBID")>
        Cbid = 1

        '''<Info title="Name">Clearing Identification Number</Info>
        '''<Info title="Definition">A unique identification number assigned by a clearing
        '''house to identify an organisation</Info>
        '''<Info title="Origin/Requester">CR0054/CGI</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">6 Dec 2010</Info>
        '''<Info title="Introduced Date">6 Dec 2010</Info>
        <Description("<Info title=""Name"">Clearing Identification Number</Info> <Info title=""Definition"">A unique identification number assigned by a clearing house to identify an organisation</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>")>
        <XmlEnum("CHID")>
        Chid = 2

        '''<Info title="Name">CountryIdentificationCode</Info>
        '''<Info title="Definition">Country authority given organisation identification
        '''(e.g., corporate registration number)</Info>
        '''<Info title="Origin/Requester">CR0056/Trade SEG</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">14 Feb 2011</Info>
        '''<Info title="Introduced Date">14 Feb 2011</Info>
        <Description("<Info title=""Name"">CountryIdentificationCode</Info> <Info title=""Definition"">Country authority given organisation identification (e.g., corporate registration number)</Info> <Info title=""Origin/Requester"">CR0056/Trade SEG</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">14 Feb 2011</Info> <Info title=""Introduced Date"">14 Feb 2011</Info>")>
        <XmlEnum("COID")>
        Coid = 3

        '''<Info title="Name">CustomerNumber</Info>
        '''<Info title="Definition">Number assigned by an issuer to identify a
        '''customer.</Info>
        '''<Info title="Origin/Requester">Number assigned by a party to identify a creditor
        '''or debtor relationship.</Info>
        '''<Info title="Status">Maintenance SR2009</Info>
        '''<Info title="Status Date">New</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        '''<Info title="">April 2009</Info>
        <Description("<Info title=""Name"">CustomerNumber</Info> <Info title=""Definition"">Number assigned by an issuer to identify a customer.</Info> <Info title=""Origin/Requester"">Number assigned by a party to identify a creditor or debtor relationship.</Info> <Info title=""Status"">Maintenance SR2009</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title="""">April 2009</Info>")>
        <XmlEnum("CUST")>
        Cust = 4

        '''<Info title="Name">Data Universal Numbering System</Info>
        '''<Info title="Definition">A unique identification number provided by Dun &amp;
        '''Bradstreet to identify an organisation.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">Data Universal Numbering System</Info> <Info title=""Definition"">A unique identification number provided by Dun &amp; Bradstreet to identify an organisation.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("DUNS")>
        Duns = 5

        '''<Info title="Name">EmployerIdentificationNumber</Info>
        '''<Info title="Definition">Number assigned by a registration authority to an
        '''employer.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">EmployerIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a registration authority to an employer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("EMPL")>
        Empl = 6

        '''<Info title="Name">GS1GLNIdentifier</Info>
        '''<Info title="Definition">Global Location Number. A non-significant reference
        '''number used to identify legal entities, functional entities, or physical
        '''entities according to GS1 numbering scheme rules.The number is used to
        '''retrieve detailed information that is linked to it.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">GS1GLNIdentifier</Info> <Info title=""Definition"">Global Location Number. A non-significant reference number used to identify legal entities, functional entities, or physical entities according to GS1 numbering scheme rules.The number is used to retrieve detailed information that is linked to it.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("GS1G")>
        Gs1G = 7

        '''<Info title="Name">SIREN</Info>
        '''<Info title="Definition">The SIREN number is a 9 digit code assigned by INSEE,
        '''the French National Institute for Statistics and Economic Studies, to identify
        '''an organisation in France.</Info>
        '''<Info title="Origin/Requester">CR0054/CGI</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">6 Dec 2010</Info>
        '''<Info title="Introduced Date">6 Dec 2010</Info>
        <Description("<Info title=""Name"">SIREN</Info> <Info title=""Definition"">The SIREN number is a 9 digit code assigned by INSEE, the French National Institute for Statistics and Economic Studies, to identify an organisation in France.</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>")>
        <XmlEnum("SREN")>
        Sren = 8

        '''<Info title="Name">SIRET</Info>
        '''<Info title="Definition">The SIRET number is a 14 digit code assigned by INSEE,
        '''the French National Institute for Statistics and Economic Studies, to identify
        '''an organisation unit in France. It consists of the SIREN number, followed by a
        '''five digit classification number, to identify the local geographical unit of
        '''that entity</Info>
        '''<Info title="Origin/Requester">CR0054/CGI</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">6 Dec 2010</Info>
        '''<Info title="Introduced Date">6 Dec 2010</Info>
        <Description("<Info title=""Name"">SIRET</Info> <Info title=""Definition"">The SIRET number is a 14 digit code assigned by INSEE, the French National Institute for Statistics and Economic Studies, to identify an organisation unit in France. It consists of the SIREN number, followed by a five digit classification number, to identify the local geographical unit of that entity</Info> <Info title=""Origin/Requester"">CR0054/CGI</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info>")>
        <XmlEnum("SRET")>
        Sret = 9

        '''<Info title="Name">TaxIdentificationNumber</Info>
        '''<Info title="Definition">Number assigned by a tax authority to identify an
        '''organisation.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">TaxIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a tax authority to identify an organisation.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("TXID")>
        Txid = 10
    End Enum

End Namespace
