Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace pain_001_001_03_004

    '''<Info title="Name">AlienRegistrationNumber</Info>
    '''<Info title="Definition">Number assigned by a social security agency to identify
    '''a non-resident person.</Info>
    '''<Info title="Origin/Requester">Maintenance SR2009</Info>
    '''<Info title="Status">New</Info>
    '''<Info title="Status Date">April 2009</Info>
    '''<Info title="Introduced Date">April 2009</Info>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_ExternalPersonIdentification1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Enum AtExternalPersonIdentification1Code As Integer

        ''' <summary>
        ''' As in the organisation lists, XmlSerializer writes and reads only the four-letter
        ''' XmlEnum strings, ARNU to TXID, matched exactly and case sensitively. An integer outside
        ''' 0 to 7 cast into this type throws when written. A field that is never assigned holds 0,
        ''' which is Arnu, and would be written as ARNU. Three strings also appear in the
        ''' organisation lists with different integers: CUST is 2 here and 4 there, EMPL is 4 here
        ''' and 6 there, and TXID is 7 here and 10 there. Casting the integer across types therefore
        ''' changes the meaning. For example, Cust = 2 cast to
        ''' AtExternalOrganisationIdentification1Code becomes Chid, and Txid = 7 becomes Gs1G. Map
        ''' between the lists by XML string or member name, and only for those three shared codes.
        ''' The others, such as CCPT or NIDN, have no counterpart there, and an organisation field
        ''' that reads them fails to load. The Description strings repeat the doc comments for use
        ''' at runtime, and the doc comment matching Arnu sits on the enum itself.
        ''' </summary>
        <Description("<Info title=""Name"">AlienRegistrationNumber</Info> <Info title=""Definition"">Number assigned by a social security agency to identify a non-resident person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("ARNU")>
        Arnu = 0

        '''<Info title="Name">PassportNumber</Info>
        '''<Info title="Definition">Number assigned by an authority to identify the
        '''passport number of a person.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">PassportNumber</Info> <Info title=""Definition"">Number assigned by an authority to identify the passport number of a person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("CCPT")>
        Ccpt = 1

        '''<Info title="Name">CustomerIdentificationNumber</Info>
        '''<Info title="Definition">Number assigned by an issuer to identify a
        '''customer.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">CustomerIdentificationNumber</Info> <Info title=""Definition"">Number assigned by an issuer to identify a customer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("CUST")>
        Cust = 2

        '''<Info title="Name">DriversLicenseNumber</Info>
        '''<Info title="Definition">Number assigned by an authority to identify a
        '''driver's license.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">DriversLicenseNumber</Info> <Info title=""Definition"">Number assigned by an authority to identify a driver's license.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("DRLC")>
        Drlc = 3

        '''<Info title="Name">EmployeeIdentificationNumber</Info>
        '''<Info title="Definition">Number assigned by a registration authority to an
        '''employee.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">EmployeeIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a registration authority to an employee.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("EMPL")>
        Empl = 4

        '''<Info title="Name">NationalIdentityNumber</Info>
        '''<Info title="Definition">Number assigned by an authority to identify the
        '''national identity number of a person.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">NationalIdentityNumber</Info> <Info title=""Definition"">Number assigned by an authority to identify the national identity number of a person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("NIDN")>
        Nidn = 5

        '''<Info title="Name">SocialSecurityNumber</Info>
        '''<Info title="Definition">Number assigned by an authority to identify the social
        '''security number of a person.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">SocialSecurityNumber</Info> <Info title=""Definition"">Number assigned by an authority to identify the social security number of a person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("SOSE")>
        Sose = 6

        '''<Info title="Name">TaxIdentificationNumber</Info>
        '''<Info title="Definition">Number assigned by a tax authority to identify a
        '''person.</Info>
        '''<Info title="Origin/Requester">Maintenance SR2009</Info>
        '''<Info title="Status">New</Info>
        '''<Info title="Status Date">April 2009</Info>
        '''<Info title="Introduced Date">April 2009</Info>
        <Description("<Info title=""Name"">TaxIdentificationNumber</Info> <Info title=""Definition"">Number assigned by a tax authority to identify a person.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnum("TXID")>
        Txid = 7
    End Enum

End Namespace
