' Defines the clearing system codes that a payment initiation XML document may name when it
' identifies a bank branch or clearing member, one member per national scheme. XmlSerializer
' writes and reads each member as the short text in its XmlEnum attribute, while code works with
' the Integer values 0 to 24. Each member's Description attribute holds a block of Info elements
' giving the scheme's name, country, the shape of the identifier that goes with the code, and an
' example that joins the code to such an identifier. The identifier rules exist only as text in
' those descriptions; the enum itself checks nothing about the identifier that accompanies a code.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace pain_001_001_03_004

	''' <summary>
	''' The XmlType attribute sets the schema type name and namespace under which XmlSerializer
	''' matches this enum, so both must equal the schema's values or documents from that schema will
	''' not bind. Because Integer zero is Atblz, a field of this type that is never assigned
	''' serializes as ATBLZ rather than being left out. Deserializing any text that is not one of
	''' the XmlEnum names below fails rather than yielding a default member.
	''' </summary>
	<System.Serializable()> _
	<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")> _
	<System.Xml.Serialization.XmlType("AT_ExternalClearingSystemIdentification1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
	Public Enum AtExternalClearingSystemIdentification1Code As Integer

		''' <summary>
		''' Austrian branch codes take five digits, so the example ATBLZ12345 is the code ATBLZ
		''' followed by 12345, which matches [0-9]{5,5}.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Austrian Bankleitzahl</Info> <Info title=""Definition"">Bank Branch code used in Austria</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Austria</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{5,5}</Info> <Info title=""Example"">ATBLZ12345</Info>")> _
		<System.Xml.Serialization.XmlEnum("ATBLZ")> _
		Atblz = 0

		''' <summary>
		''' Australian branch codes take exactly six digits; in AUBSB123456 the part after the
		''' five-letter code is 123456.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Australian Bank State Branch Code (BSB)</Info> <Info title=""Definition"">Bank Branch code used in Australia</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Australia</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">AUBSB123456</Info>")> _
		<System.Xml.Serialization.XmlEnum("AUBSB")> _
		Aubsb = 1

		''' <summary>
		''' Canadian routing numbers take exactly nine digits, so the example has nine digits after
		''' CACPA.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Canadian Payments Association Payment Routing Number</Info> <Info title=""Definition"">Bank Branch code used in Canada</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Canada</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{9,9}</Info> <Info title=""Example"">CACPA123456789</Info>")> _
		<System.Xml.Serialization.XmlEnum("CACPA")> _
		Cacpa = 2

		''' <summary>
		''' The pattern [0-9]{3,5} allows three to five digits, so both CHBCC123 and the example
		''' CHBCC12345 fit this member's rule.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Swiss Clearing Code (BC Code)</Info> <Info title=""Definition"">Bank Clearing number used in Switzerland</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Switzerland</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{3,5}</Info> <Info title=""Example"">CHBCC12345</Info>")> _
		<System.Xml.Serialization.XmlEnum("CHBCC")> _
		Chbcc = 3

		''' <summary>
		''' Switzerland has two members: this one takes exactly six digits, while Chbcc takes three
		''' to five, so the identifier's length decides which code applies.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Swiss Clearing Code (SIC Code)</Info> <Info title=""Definition"">Bank Branch code used in clearing with Swiss Francs</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Switzerland</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">CHSIC123456</Info>")> _
		<System.Xml.Serialization.XmlEnum("CHSIC")> _
		Chsic = 4

		''' <summary>
		''' Chinese identifiers are the longest numeric ones here at twelve digits, giving
		''' CNAPS123456789012 as the example.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">CNAPS Identifier</Info> <Info title=""Definition"">Bank Branch code used in China</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">China</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{12,12}</Info> <Info title=""Example"">CNAPS123456789012</Info>")> _
		<System.Xml.Serialization.XmlEnum("CNAPS")> _
		Cnaps = 5

		''' <summary>
		''' German branch codes take exactly eight digits; DEBLZ12345678 is the code plus 12345678.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">German Bankleitzahl</Info> <Info title=""Definition"">Bank Branch code used in Germany</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Germany</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,8}</Info> <Info title=""Example"">DEBLZ12345678</Info>")> _
		<System.Xml.Serialization.XmlEnum("DEBLZ")> _
		Deblz = 6

		''' <summary>
		''' Spanish identifiers may have eight or nine digits; the example uses eight, and a
		''' nine-digit value would also match [0-9]{8,9}.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Spanish Domestic Interbanking Code</Info> <Info title=""Definition"">Bank Branch code used in Spain</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Spain</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,9}</Info> <Info title=""Example"">ESNCC12345678</Info>")> _
		<System.Xml.Serialization.XmlEnum("ESNCC")> _
		Esncc = 7

		''' <summary>
		''' UK sort codes take exactly six digits with no separators, as the pattern [0-9]{6,6}
		''' allows no hyphens.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">UK Domestic Sort Code</Info> <Info title=""Definition"">Bank Branch code used in the UK</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">UK</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">GBDSC123456</Info>")> _
		<System.Xml.Serialization.XmlEnum("GBDSC")> _
		Gbdsc = 8

		''' <summary>
		''' Greek identifiers take seven digits, and the description's status reads "Example
		''' corrected" instead of "New", showing that the example text, not the code, was revised.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Helenic Bank Identification Code</Info> <Info title=""Definition"">Bank Branch code used in Greece</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Example corrected</Info> <Info title=""Status Date"">May 2011</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Greece</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{7,7}</Info> <Info title=""Example"">GRBIC1234567</Info>")> _
		<System.Xml.Serialization.XmlEnum("GRBIC")> _
		Grbic = 9

		''' <summary>
		''' Hong Kong codes take only three digits, so HKNCC123 is the shortest example in the list.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Hong Kong Bank Code</Info> <Info title=""Definition"">Bank Branch code used in Hong Kong</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Hong Kong</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{3,3}</Info> <Info title=""Example"">HKNCC123</Info>")> _
		<System.Xml.Serialization.XmlEnum("HKNCC")> _
		Hkncc = 10

		''' <summary>
		''' Irish identifiers take six digits, the same shape as Gbdsc, so the code text, not the
		''' number, tells them apart.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Irish National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in Ireland</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Ireland</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">IENCC123456</Info>")> _
		<System.Xml.Serialization.XmlEnum("IENCC")> _
		Iencc = 11

		''' <summary>
		''' India is the only scheme here whose pattern admits letters: [a-zA-Z0-9]{11,11}, and the
		''' example's tail 123AZ456789 is eleven characters.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Indian Financial System Code</Info> <Info title=""Definition"">Bank Branch code used in India</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">India</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[a-zA-Z0-9]{11,11}</Info> <Info title=""Example"">INFSC123AZ456789</Info>")> _
		<System.Xml.Serialization.XmlEnum("INFSC")> _
		Infsc = 12

		''' <summary>
		''' Italian identifiers take exactly ten digits; ITNCC1234567890 shows all ten after the
		''' code.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Italian Domestic Identification Code</Info> <Info title=""Definition"">Bank Branch code used in Italy</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Italy</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{10,10}</Info> <Info title=""Example"">ITNCC1234567890</Info>")> _
		<System.Xml.Serialization.XmlEnum("ITNCC")> _
		Itncc = 13

		''' <summary>
		''' Japanese identifiers take exactly seven digits, giving JPZGN1234567.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Japan Zengin Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in Japan</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Japan</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{7,7}</Info> <Info title=""Example"">JPZGN1234567</Info>")> _
		<System.Xml.Serialization.XmlEnum("JPZGN")> _
		Jpzgn = 14

		''' <summary>
		''' New Zealand identifiers take six digits; NZNCC123456 is the code plus 123456.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">New Zealand National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in New Zealand</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">New Zealand</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">NZNCC123456</Info>")> _
		<System.Xml.Serialization.XmlEnum("NZNCC")> _
		Nzncc = 15

		''' <summary>
		''' Polish identifiers take exactly eight digits, like Deblz and Ptncc, so the pattern alone
		''' does not identify the country.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Polish National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in Poland</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Poland</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,8}</Info> <Info title=""Example"">PLKNR12345678</Info>")> _
		<System.Xml.Serialization.XmlEnum("PLKNR")> _
		Plknr = 16

		''' <summary>
		''' Portuguese identifiers take exactly eight digits; the example is PTNCC followed by
		''' 12345678.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Portuguese National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in Portugal</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Portugal</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,8}</Info> <Info title=""Example"">PTNCC12345678</Info>")> _
		<System.Xml.Serialization.XmlEnum("PTNCC")> _
		Ptncc = 17

		''' <summary>
		''' Russian identifiers take exactly nine digits, the same length as Cacpa and Usaba.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Russian Central Bank Identification Code</Info> <Info title=""Definition"">Bank Branch code used in Russia</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Russia</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{9,9}</Info> <Info title=""Example"">RUCBC123456789</Info>")> _
		<System.Xml.Serialization.XmlEnum("RUCBC")> _
		Rucbc = 18

		''' <summary>
		''' Swedish identifiers take four digits; unlike most members, the description's origin
		''' field does not name the shared harmonisation code list.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Sweden Bankgiro Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in Sweden</Info> <Info title=""Origin/Requester"">Swedish Bankers Association/Erik Lindqvist</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Country"">Sweden</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{4,4}</Info> <Info title=""Example"">SESBA1234</Info>")> _
		<System.Xml.Serialization.XmlEnum("SESBA")> _
		Sesba = 19

		''' <summary>
		''' Singapore allows two shapes, seven digits or three to four digits, written as two
		''' patterns joined by "or"; the example uses the seven-digit form.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">IBG Sort Code</Info> <Info title=""Definition"">Bank Branch code used in Singapore</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Singapore</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{7,7} or [0-9]{3,4}</Info> <Info title=""Example"">SGIBG1234567</Info>")> _
		<System.Xml.Serialization.XmlEnum("SGIBG")> _
		Sgibg = 20

		''' <summary>
		''' Taiwanese identifiers take exactly seven digits, so TWNCC1234567 matches [0-9]{7,7}.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">Financial Institution Code</Info> <Info title=""Definition"">Bank Branch code used in Taiwan</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Taiwan</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{7,7}</Info> <Info title=""Example"">TWNCC1234567</Info>")> _
		<System.Xml.Serialization.XmlEnum("TWNCC")> _
		Twncc = 21

		''' <summary>
		''' US routing numbers take exactly nine digits; the example USABA123456789 has nine digits
		''' after the five-letter code.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">United States Routing Number (Fedwire, NACHA)</Info> <Info title=""Definition"">Routing Transit number assigned by the ABA for US financial institutons</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">US</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{9,9}</Info> <Info title=""Example"">USABA123456789</Info>")> _
		<System.Xml.Serialization.XmlEnum("USABA")> _
		Usaba = 22

		''' <summary>
		''' A second US scheme whose identifiers are only four digits, so a four-digit US identifier
		''' pairs with this member, not Usaba.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">CHIPS Participant Identifier</Info> <Info title=""Definition"">Bank identifier used by CHIPs in the US</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">US</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{4,4}</Info> <Info title=""Example"">USPID1234</Info>")> _
		<System.Xml.Serialization.XmlEnum("USPID")> _
		Uspid = 23

		''' <summary>
		''' South African identifiers take six digits; as the last member this has the highest
		''' Integer value, 24, and inserting members above it would change the numbers of those that
		''' follow.
		''' </summary>
		<System.ComponentModel.Description("<Info title=""Name"">South African National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in South Africa</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">South Africa</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">ZANCC123456</Info>")> _
		<System.Xml.Serialization.XmlEnum("ZANCC")> _
		Zancc = 24
	End Enum
End Namespace
