' Defines the clearing-system identification codes that a pain.001 payment message may carry, as
' an enum that XmlSerializer maps to and from fixed uppercase tokens in the given XML namespace.
' Each member pairs an XmlEnum token with a Description attribute. The token is the only text
' written to or accepted from XML. The Description holds readable metadata as <Info> fragments
' that XmlSerializer ignores and reflection or TypeDescriptor can read. Nothing here checks the
' bank identifier that goes with a code, so the length patterns in the descriptions are
' documentation only.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace pain_001_001_03_003
	''' <summary>
	''' TypeName and Namespace tie the enum to the schema's simple type, so XML must use this exact
	''' namespace to match. No member has an explicit value, so values run 0 to 24 in declaration
	''' order, and SerializableAttribute lets binary formats store those numbers. Adding a member
	''' anywhere but the end, or reordering, shifts later numbers and breaks data saved that way.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
	<System.SerializableAttribute()> _
	<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003", TypeName:="ISO_ExternalClearingSystemIdentification1Code")> _
	Public Enum IsoExternalClearingSystemIdentification1Code
		
		''' <summary>
		''' Atblz has value 0, so any unassigned field or Nothing-converted variable of this type
		''' already reads as ATBLZ. Inside the VB literal, doubled quotes become single quote
		''' characters, so the title attributes come out as ordinary quoted XML attributes.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("ATBLZ"),
		Description("<Info title=""Name"">Austrian Bankleitzahl</Info> <Info title=""Definition"">Bank Branch code used in Austria</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Austria</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{5,5}</Info> <Info title=""Example"">ATBLZ12345</Info>")>
		Atblz
		
		''' <summary>
		''' The pattern [0-9]{6,6} means exactly six digits, so the example AUBSB123456 is the
		''' five-letter token followed by six digits, eleven characters in all.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("AUBSB"),
		Description("<Info title=""Name"">Australian Bank State Branch Code (BSB)</Info> <Info title=""Definition"">Bank Branch code used in Australia</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Australia</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">AUBSB123456</Info>")>
		Aubsb
		
		''' <summary>
		''' Value 2. Enum.ToString gives "Cacpa", not "CACPA", so code that writes the token by hand
		''' must read the XmlEnum attribute rather than use the member name.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("CACPA"),
		Description("<Info title=""Name"">Canadian Payments Association Payment Routing Number</Info> <Info title=""Definition"">Bank Branch code used in Canada</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Canada</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{9,9}</Info> <Info title=""Example"">CACPA123456789</Info>")>
		Cacpa
		
		''' <summary>
		''' Value 3. {3,5} is a range, so the identifier may have three, four or five digits;
		''' CHBCC12345 shows the five-digit maximum.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("CHBCC"),
		Description("<Info title=""Name"">Swiss Clearing Code (BC Code)</Info> <Info title=""Definition"">Bank Clearing number used in Switzerland</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Switzerland</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{3,5}</Info> <Info title=""Example"">CHBCC12345</Info>")>
		Chbcc
		
		''' <summary>
		''' Value 4. This shares the CH country prefix with Chbcc but has a fixed six-digit
		''' identifier, so the two codes are not interchangeable even for the same country.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("CHSIC"),
		Description("<Info title=""Name"">Swiss Clearing Code (SIC Code)</Info> <Info title=""Definition"">Bank Branch code used in clearing with Swiss Francs</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Switzerland</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">CHSIC123456</Info>")>
		Chsic
		
		''' <summary>
		''' Value 5. Twelve digits is the longest numeric identifier in the list; the example
		''' CNAPS123456789012 is 5 + 12 = 17 characters.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("CNAPS"),
		Description("<Info title=""Name"">CNAPS Identifier</Info> <Info title=""Definition"">Bank Branch code used in China</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">China</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{12,12}</Info> <Info title=""Example"">CNAPS123456789012</Info>")>
		Cnaps
		
		''' <summary>
		''' Value 6, token DEBLZ with an eight-digit identifier, for example DEBLZ12345678.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("DEBLZ"),
		Description("<Info title=""Name"">German Bankleitzahl</Info> <Info title=""Definition"">Bank Branch code used in Germany</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Germany</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,8}</Info> <Info title=""Example"">DEBLZ12345678</Info>")>
		Deblz
		
		''' <summary>
		''' Value 7. {8,9} allows eight or nine digits, but the example shows only the eight-digit
		''' form.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("ESNCC"),
		Description("<Info title=""Name"">Spanish Domestic Interbanking Code</Info> <Info title=""Definition"">Bank Branch code used in Spain</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Spain</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,9}</Info> <Info title=""Example"">ESNCC12345678</Info>")>
		Esncc
		
		''' <summary>
		''' Value 8, six-digit identifier, the same length as Aubsb, Iencc, Nzncc and Zancc.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("GBDSC"),
		Description("<Info title=""Name"">UK Domestic Sort Code</Info> <Info title=""Definition"">Bank Branch code used in the UK</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">UK</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">GBDSC123456</Info>")>
		Gbdsc
		
		''' <summary>
		''' Value 9. Its Status reads "Example corrected" rather than "New", which is the only such
		''' difference among these descriptions; the XML token is unaffected.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("GRBIC"),
		Description("<Info title=""Name"">Helenic Bank Identification Code</Info> <Info title=""Definition"">Bank Branch code used in Greece</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Example corrected</Info> <Info title=""Status Date"">May 2011</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Greece</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{7,7}</Info> <Info title=""Example"">GRBIC1234567</Info>")>
		Grbic
		
		''' <summary>
		''' Value 10. Three digits is the shortest fixed length here, so HKNCC123 is only eight
		''' characters.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("HKNCC"),
		Description("<Info title=""Name"">Hong Kong Bank Code</Info> <Info title=""Definition"">Bank Branch code used in Hong Kong</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Hong Kong</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{3,3}</Info> <Info title=""Example"">HKNCC123</Info>")>
		Hkncc
		
		''' <summary>
		''' Value 11, token IENCC with a six-digit identifier.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("IENCC"),
		Description("<Info title=""Name"">Irish National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in Ireland</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Ireland</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">IENCC123456</Info>")>
		Iencc
		
		''' <summary>
		''' Value 12. This is the only pattern that admits letters, [a-zA-Z0-9]{11,11}. The
		''' example's tail 123AZ456789 counts exactly eleven characters, so digit-only checks used
		''' for the other codes would reject valid identifiers.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("INFSC"),
		Description("<Info title=""Name"">Indian Financial System Code</Info> <Info title=""Definition"">Bank Branch code used in India</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">India</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[a-zA-Z0-9]{11,11}</Info> <Info title=""Example"">INFSC123AZ456789</Info>")>
		Infsc
		
		''' <summary>
		''' Value 13, ten-digit identifier, so ITNCC1234567890 totals fifteen characters.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("ITNCC"),
		Description("<Info title=""Name"">Italian Domestic Identification Code</Info> <Info title=""Definition"">Bank Branch code used in Italy</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Italy</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{10,10}</Info> <Info title=""Example"">ITNCC1234567890</Info>")>
		Itncc
		
		''' <summary>
		''' Value 14, seven digits, the same length as Grbic and Twncc.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("JPZGN"),
		Description("<Info title=""Name"">Japan Zengin Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in Japan</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Japan</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{7,7}</Info> <Info title=""Example"">JPZGN1234567</Info>")>
		Jpzgn
		
		''' <summary>
		''' Value 15, token NZNCC with a six-digit identifier.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("NZNCC"),
		Description("<Info title=""Name"">New Zealand National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in New Zealand</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">New Zealand</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">NZNCC123456</Info>")>
		Nzncc
		
		''' <summary>
		''' Value 16. Eight digits, as with Deblz and Ptncc.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("PLKNR"),
		Description("<Info title=""Name"">Polish National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in Poland</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Poland</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,8}</Info> <Info title=""Example"">PLKNR12345678</Info>")>
		Plknr
		
		''' <summary>
		''' Value 17, eight-digit identifier.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("PTNCC"),
		Description("<Info title=""Name"">Portuguese National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in Portugal</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Portugal</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,8}</Info> <Info title=""Example"">PTNCC12345678</Info>")>
		Ptncc
		
		''' <summary>
		''' Value 18. Nine digits, matching Cacpa and Usaba.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("RUCBC"),
		Description("<Info title=""Name"">Russian Central Bank Identification Code</Info> <Info title=""Definition"">Bank Branch code used in Russia</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Russia</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{9,9}</Info> <Info title=""Example"">RUCBC123456789</Info>")>
		Rucbc
		
		''' <summary>
		''' Value 19. Unlike the other entries, the Name inside this description ends with a
		''' trailing space before &lt;/Info&gt;. Code that compares Description text should trim it
		''' first.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("SESBA"),
		Description("<Info title=""Name"">Sweden Bankgiro Clearing Code </Info> <Info title=""Definition"">Bank Branch code used in Sweden</Info> <Info title=""Origin/Requester"">Swedish Bankers Association/Karl Nyberg</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Country"">Sweden</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{4,4}</Info> <Info title=""Example"">SESBA1234</Info>")>
		Sesba
		
		''' <summary>
		''' Value 20. The pattern field holds two alternatives joined by "or", seven digits or three
		''' to four digits, so it cannot be used directly as one regular expression.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("SGIBG"),
		Description("<Info title=""Name"">IBG Sort Code</Info> <Info title=""Definition"">Bank Branch code used in Singapore</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Singapore</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{7,7} or [0-9]{3,4}</Info> <Info title=""Example"">SGIBG1234567</Info>")>
		Sgibg
		
		''' <summary>
		''' Value 21, seven-digit identifier.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("TWNCC"),
		Description("<Info title=""Name"">Financial Institution Code</Info> <Info title=""Definition"">Bank Branch code used in Taiwan</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Taiwan</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{7,7}</Info> <Info title=""Example"">TWNCC1234567</Info>")>
		Twncc
		
		''' <summary>
		''' Value 22. Nine-digit identifier; the example USABA123456789 is 5 + 9 = 14 characters.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("USABA"),
		Description("<Info title=""Name"">United States Routing Number (Fedwire, NACHA)</Info> <Info title=""Definition"">Routing Transit number assigned by the ABA for US financial institutons</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">US</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{9,9}</Info> <Info title=""Example"">USABA123456789</Info>")>
		Usaba
		
		''' <summary>
		''' Value 23. This is one of two US codes; it uses a four-digit identifier, unlike Usaba's
		''' nine.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("USPID"),
		Description("<Info title=""Name"">CHIPS Participant Identifier</Info> <Info title=""Definition"">Bank identifier used by CHIPs in the US</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">US</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{4,4}</Info> <Info title=""Example"">USPID1234</Info>")>
		Uspid
		
		''' <summary>
		''' Value 24, the last member. Appending new members after this one keeps every existing
		''' numeric value unchanged. XmlSerializer rejects any incoming token that is not one of the
		''' 25 listed here.
		''' </summary>
		<System.Xml.Serialization.XmlEnumAttribute("ZANCC"),
		Description("<Info title=""Name"">South African National Clearing Code</Info> <Info title=""Definition"">Bank Branch code used in South Africa</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">South Africa</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">ZANCC123456</Info>")>
		Zancc
	End Enum

End Namespace
