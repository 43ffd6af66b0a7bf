' Maps the clearing-system codes of the pain.001.001.03 schema namespace onto a .NET enum, so that
' XmlSerializer can read and write them as fixed five-letter tokens. Each member carries two
' attributes. XmlEnumAttribute gives the exact string used in the XML. DescriptionAttribute holds
' Info-tagged metadata: the country, the bank identifier pattern in [CharacterType]{Length} form,
' and an example made of the code followed by an identifier. The serializer reads only the token.
' Nothing here checks an identifier against the pattern in its Description.
Imports System.Xml
Imports System.Xml.Serialization

Namespace pain_001_001_03_003
    ''' <summary>
    ''' XmlTypeAttribute ties the enum to its schema type name and namespace. Renaming a member is
    ''' therefore harmless on the wire, because each member keeps its own XmlEnum string. Changing
    ''' that string changes what is written and what can be read back. Under XmlSerializer, an
    ''' incoming token that matches no member makes deserialization fail.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
     System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute("AT_ExternalClearingSystemIdentification1Code", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    Public Enum AtExternalClearingSystemIdentification1Code

        ''' <summary>
        ''' No explicit values are assigned, so members are numbered 0 upward in declaration order.
        ''' This first member is 0, which is also what an unset field of this type holds. The
        ''' Description pattern calls for exactly 5 digits, as in the example ATBLZ12345: the prefix
        ''' ATBLZ plus 12345.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("ATBLZ"),
         System.ComponentModel.Description("<Info title=""Name"">Austrian Bankleitzahl</Info> <Info title=""Definition"">Bank Branch code used in Austria</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Austria</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{5,5}</Info> <Info title=""Example"">ATBLZ12345</Info>")>
        Atblz

        ''' <summary>
        ''' Value 1. The pattern calls for exactly 6 digits. The example AUBSB123456 splits into the
        ''' token AUBSB and the digits 123456.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("AUBSB"),
         System.ComponentModel.Description("<Info title=""Name"">Australian Bank State Branch Code (BSB)</Info> <Info title=""Definition"">Bank Branch code used in Australia</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Australia</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">AUBSB123456</Info>")>
        Aubsb

        ''' <summary>
        ''' Value 2. The pattern is exactly 9 digits, so CACPA123456789 carries 123456789 after the
        ''' token.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("CACPA"),
         System.ComponentModel.Description("<Info title=""Name"">Canadian Payments Association Payment Routing Number</Info> <Info title=""Definition"">Bank Branch code used in Canada</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Canada</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{9,9}</Info> <Info title=""Example"">CACPA123456789</Info>")>
        Cacpa

        ''' <summary>
        ''' Value 3. This is one of the few variable-length patterns: [0-9]{3,5} accepts 3 to 5
        ''' digits. The example CHBCC12345 shows the longest form, so CHBCC123 would also fit.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("CHBCC"),
         System.ComponentModel.Description("<Info title=""Name"">Swiss Clearing Code (BC Code)</Info> <Info title=""Definition"">Bank Clearing number used in Switzerland</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Switzerland</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{3,5}</Info> <Info title=""Example"">CHBCC12345</Info>")>
        Chbcc

        ''' <summary>
        ''' Value 4. This shares the Switzerland country entry with the member above but has a fixed
        ''' 6-digit pattern, so the two cannot be told apart by country alone; the token decides.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("CHSIC"),
         System.ComponentModel.Description("<Info title=""Name"">Swiss Clearing Code (SIC Code)</Info> <Info title=""Definition"">Bank Branch code used in clearing with Swiss Francs</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Switzerland</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">CHSIC123456</Info>")>
        Chsic

        ''' <summary>
        ''' Value 5. At 12 digits this is the longest fixed length in the list: CNAPS123456789012 is
        ''' the 5-letter token plus 12 digits, 17 characters in all.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("CNAPS"),
         System.ComponentModel.Description("<Info title=""Name"">CNAPS Identifier</Info> <Info title=""Definition"">Bank Branch code used in China</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">China</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{12,12}</Info> <Info title=""Example"">CNAPS123456789012</Info>")>
        Cnaps

        ''' <summary>
        ''' Value 6. Exactly 8 digits, as in DEBLZ12345678.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("DEBLZ"),
         System.ComponentModel.Description("<Info title=""Name"">German Bankleitzahl</Info> <Info title=""Definition"">Bank Branch code used in Germany</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Germany</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,8}</Info> <Info title=""Example"">DEBLZ12345678</Info>")>
        Deblz

        ''' <summary>
        ''' Value 7. The pattern [0-9]{8,9} allows 8 or 9 digits. The example ESNCC12345678 uses the
        ''' shorter form with 8 digits.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("ESNCC"),
         System.ComponentModel.Description("<Info title=""Name"">Spanish Domestic Interbanking Code</Info> <Info title=""Definition"">Bank Branch code used in Spain</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Spain</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,9}</Info> <Info title=""Example"">ESNCC12345678</Info>")>
        Esncc

        ''' <summary>
        ''' Value 8. Exactly 6 digits: GBDSC followed by 123456.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("GBDSC"),
         System.ComponentModel.Description("<Info title=""Name"">UK Domestic Sort Code</Info> <Info title=""Definition"">Bank Branch code used in the UK</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">UK</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">GBDSC123456</Info>")>
        Gbdsc

        ''' <summary>
        ''' Value 9. Exactly 7 digits, as in GRBIC1234567. Its Status text differs from most
        ''' members, but the serializer ignores Description content, so this changes nothing at run
        ''' time.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("GRBIC"),
         System.ComponentModel.Description("<Info title=""Name"">Helenic Bank Identification Code</Info> <Info title=""Definition"">Bank Branch code used in Greece</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Example corrected</Info> <Info title=""Status Date"">May 2011</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Greece</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{7,7}</Info> <Info title=""Example"">GRBIC1234567</Info>")>
        Grbic

        ''' <summary>
        ''' Value 10. The shortest fixed pattern in the list is 3 digits, so HKNCC123 is only 8
        ''' characters including the token.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("HKNCC"),
         System.ComponentModel.Description("<Info title=""Name"">Hong Kong Bank Code</Info> <Info title=""Definition"">Bank Branch code used in Hong Kong</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Hong Kong</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{3,3}</Info> <Info title=""Example"">HKNCC123</Info>")>
        Hkncc

        ''' <summary>
        ''' Value 11. Exactly 6 digits: IENCC plus 123456.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("IENCC"),
         System.ComponentModel.Description("<Info title=""Name"">Irish National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in Ireland</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Ireland</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">IENCC123456</Info>")>
        Iencc

        ''' <summary>
        ''' Value 12. This is the only pattern here that admits letters, [a-zA-Z0-9]{11,11}. In the
        ''' example INFSC123AZ456789, the part after the token, 123AZ456789, is 11 characters.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("INFSC"),
         System.ComponentModel.Description("<Info title=""Name"">Indian Financial System Code</Info> <Info title=""Definition"">Bank Branch code used in India</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">India</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[a-zA-Z0-9]{11,11}</Info> <Info title=""Example"">INFSC123AZ456789</Info>")>
        Infsc

        ''' <summary>
        ''' Value 13. Exactly 10 digits, as in ITNCC1234567890.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("ITNCC"),
         System.ComponentModel.Description("<Info title=""Name"">Italian Domestic Identification Code</Info> <Info title=""Definition"">Bank Branch code used in Italy</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Italy</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{10,10}</Info> <Info title=""Example"">ITNCC1234567890</Info>")>
        Itncc

        ''' <summary>
        ''' Value 14. Exactly 7 digits: JPZGN plus 1234567.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("JPZGN"),
         System.ComponentModel.Description("<Info title=""Name"">Japan Zengin Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in Japan</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Japan</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{7,7}</Info> <Info title=""Example"">JPZGN1234567</Info>")>
        Jpzgn

        ''' <summary>
        ''' Value 15. Exactly 6 digits, as in NZNCC123456.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("NZNCC"),
         System.ComponentModel.Description("<Info title=""Name"">New Zealand National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in New Zealand</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">New Zealand</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">NZNCC123456</Info>")>
        Nzncc

        ''' <summary>
        ''' Value 16. Exactly 8 digits, as in PLKNR12345678.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("PLKNR"),
         System.ComponentModel.Description("<Info title=""Name"">Polish National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in Poland</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Poland</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,8}</Info> <Info title=""Example"">PLKNR12345678</Info>")>
        Plknr

        ''' <summary>
        ''' Value 17. Exactly 8 digits, as in PTNCC12345678, the same length as the member above.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("PTNCC"),
         System.ComponentModel.Description("<Info title=""Name"">Portuguese National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in Portugal</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Portugal</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,8}</Info> <Info title=""Example"">PTNCC12345678</Info>")>
        Ptncc

        ''' <summary>
        ''' Value 18. Exactly 9 digits, as in RUCBC123456789.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("RUCBC"),
         System.ComponentModel.Description("<Info title=""Name"">Russian Central Bank Identification Code</Info> <Info title=""Definition"">Bank Branch code used in Russia</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Russia</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{9,9}</Info> <Info title=""Example"">RUCBC123456789</Info>")>
        Rucbc

        ''' <summary>
        ''' Value 19. Exactly 4 digits, so SESBA1234 is the full example. The Name text inside the
        ''' Description ends with a space, which matters only to code that compares Description text
        ''' exactly.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("SESBA"),
         System.ComponentModel.Description("<Info title=""Name"">Sweden Bankgiro Clearing Code </Info> <Info title=""Definition"">Bank Branch code used in Sweden</Info> <Info title=""Origin/Requester"">Swedish Bankers Association/Anna Berg</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Country"">Sweden</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{4,4}</Info> <Info title=""Example"">SESBA1234</Info>")>
        Sesba

        ''' <summary>
        ''' Value 20. The identifier text offers two alternatives, 7 digits or 3 to 4 digits,
        ''' written as prose rather than a single pattern. Code that parses the bracketed form will
        ''' find two patterns here. The example SGIBG1234567 follows the 7-digit branch.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("SGIBG"),
         System.ComponentModel.Description("<Info title=""Name"">IBG Sort Code</Info> <Info title=""Definition"">Bank Branch code used in Singapore</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Singapore</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{7,7} or [0-9]{3,4}</Info> <Info title=""Example"">SGIBG1234567</Info>")>
        Sgibg

        ''' <summary>
        ''' Value 21. Exactly 7 digits, as in TWNCC1234567.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("TWNCC"),
         System.ComponentModel.Description("<Info title=""Name"">Financial Institution Code</Info> <Info title=""Definition"">Bank Branch code used in Taiwan</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Taiwan</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{7,7}</Info> <Info title=""Example"">TWNCC1234567</Info>")>
        Twncc

        ''' <summary>
        ''' Value 22. Exactly 9 digits, as in USABA123456789. This shares the US country entry with
        ''' the next member, so country alone does not pick one code.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("USABA"),
         System.ComponentModel.Description("<Info title=""Name"">United States Routing Number (Fedwire, NACHA)</Info> <Info title=""Definition"">Routing Transit number assigned by the ABA for US financial institutons</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">US</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{9,9}</Info> <Info title=""Example"">USABA123456789</Info>")>
        Usaba

        ''' <summary>
        ''' Value 23. Exactly 4 digits: USPID followed by 1234.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("USPID"),
         System.ComponentModel.Description("<Info title=""Name"">CHIPS Participant Identifier</Info> <Info title=""Definition"">Bank identifier used by CHIPs in the US</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">US</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{4,4}</Info> <Info title=""Example"">USPID1234</Info>")>
        Uspid

        ''' <summary>
        ''' Value 24, the last member. Adding members after it keeps every existing number.
        ''' Inserting one earlier shifts the numeric value of each later member, which affects
        ''' anything that stores the enum as an integer, though not the XML tokens.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("ZANCC"),
         System.ComponentModel.Description("<Info title=""Name"">South African National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in South Africa</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">South Africa</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">ZANCC123456</Info>")>
        Zancc
    End Enum
End Namespace
