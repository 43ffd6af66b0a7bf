' Declares the closed set of local-instrument codes used by the payment message types in this
' namespace, and binds each VB member to the exact text that XmlSerializer writes and accepts for
' it. Every member also carries a DescriptionAttribute, an Info-tagged fragment that the
' serializer ignores. All members except B2B take their wire text from an XmlEnumAttribute. No
' member is given an explicit value, so the integers follow declaration order from 0 to 81.
' Reading any text that is not listed here fails, and so does writing any integer outside 0 to 81.
Namespace pain_001_001_03_004
''' <summary>
''' XmlSerializer knows this type by the XML name AT_ExternalLocalInstrument1Code in the given
''' namespace, and schema export and any xsi:type reference use that name instead of the VB one. The
''' underlying type is Integer, and the 82 members with no explicit values fill 0 through 81 without
''' gaps, so Enum.IsDefined is True for exactly those integers. Binary serialization stores an enum
''' as its integer, so reordering members changes what previously saved binary data means.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("AT_ExternalLocalInstrument1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum AtExternalLocalInstrument1Code
    
    ''' <summary>
    ''' First member, so its integer value is 0. An enum field that is never assigned holds Trf and
    ''' is written as "TRF". A property of this type can therefore never be "empty"; the containing
    ''' type has to decide whether the element is emitted at all.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("TRF"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Credit Transfers</Info> <Info title=""Definition"">Transaction is related to credit transfers</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">All</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>  _
    Trf
    
    ''' <summary>
    ''' Chn is 1, so CType(1, AtExternalLocalInstrument1Code) yields Chn, which is then written as
    ''' "CHN". Matching on read is exact and case-sensitive: "CHN" reads as Chn, while "Chn" or
    ''' "chn" in a file makes deserialization fail. Enum.Parse on "0001", the text of Item0001, also
    ''' returns 1 and so lands on Chn instead of Item0001 at 35.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CHN"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Truncated Checks</Info> <Info title=""Definition"">Transaction is related to truncated checks.</Info> <Info title=""Origin/Requester"">Conversion of physical instrument to electonric form for transmission to the paying bank and where the original paper document does not continue in the clearing process..The original instrument rules are retained throughout the life of the instrument.</Info> <Info title=""Status"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status Date"">Definition clarified</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">September 2007</Info> <Info title=""ISO Country Code"">EMEA</Info> <Info title=""ISO Currency Code"">AT</Info> <Info title=""Payment System"">EUR</Info> <Info title=""DD/CT/ Both/ Other"">correspondent banking</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">DD</Info>")>  _
    Chn
    
    ''' <summary>
    ''' Cpp is 2. Cpp.ToString() returns the identifier "Cpp", not the wire text "CPP", and the same
    ''' gap holds for every member. Code that must produce or compare the XML text, for logging or
    ''' for matching against a file, has to read the field's XmlEnumAttribute instead. Enum.Parse on
    ''' "0002" also returns 2, so it lands here and not on Item0002.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CPP"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Cash Per Post</Info> <Info title=""Definition"">Transaction is related to cash per post.</Info> <Info title=""Origin/Requester"">Transaction to ultimate recipient having no bank account. Primary beneficiary is a postal service provider. Funds are paid out by cash. Additional necessary information for address and delivery options need to be attached.</Info> <Info title=""Status"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status Date"">Definition clarified</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">September 2007</Info> <Info title=""ISO Country Code"">EMEA</Info> <Info title=""ISO Currency Code"">AT</Info> <Info title=""Payment System"">EUR</Info> <Info title=""DD/CT/ Both/ Other"">correspondent banking</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">CT</Info>")>  _
    Cpp
    
    ''' <summary>
    ''' Ddt is 3. Enum.Parse(GetType(AtExternalLocalInstrument1Code), "DDT") fails, because Parse
    ''' matches identifiers and is case-sensitive by default. With ignoreCase set to True it finds
    ''' Ddt. That shortcut works for letter codes whose identifier differs only in case, and never
    ''' for codes that start with a digit.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DDT"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Direct Debits</Info> <Info title=""Definition"">Transaction is related to direct debits.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Ddt
    
    ''' <summary>
    ''' Gst is 4, which is also what Enum.Parse returns for "04", the wire text of Item04, because
    ''' Parse reads a numeric string as a number. The DescriptionAttribute plays no part in
    ''' XmlSerializer, so editing this string changes display output only, never the XML that is
    ''' read or written.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("GST"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Truncated Credit Transfers</Info> <Info title=""Definition"">Transaction is related to truncated credit transfers.</Info> <Info title=""Origin/Requester"">Conversion of physical instrument to electonric form for transmission to the paying bank and where the original paper document does not continue in the clearing process..The original instrument rules are retained throughout the life of the instrument.</Info> <Info title=""Status"">Transaction triggered by specific marked and populated paper slip.</Info> <Info title=""Status Date"">Reconciliation reference is secured by check digits supporting secure optical recognition. All other remittance information is truncated prior transmission.</Info> <Info title=""Introduced Date"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Region"">Definition clarified</Info> <Info title=""ISO Country Code"">2 December 2011</Info> <Info title=""ISO Currency Code"">September 2007</Info> <Info title=""Payment System"">EMEA</Info> <Info title=""DD/CT/ Both/ Other"">AT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">EUR</Info> <Info title="""">correspondent banking</Info> <Info title="""">CT</Info>")>  _
    Gst
    
    ''' <summary>
    ''' Rdd is 5. Enum.Parse on "05", the text of Item05, also yields 5 and so returns Rdd instead
    ''' of Item05 at 17. A digit code pushed through Parse silently becomes an unrelated code rather
    ''' than failing.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("RDD"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Returned Direct Debits</Info> <Info title=""Definition"">Transaction is related to returned direct debits.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Rdd
    
    ''' <summary>
    ''' Rtr is 6 and Str is 12. Their texts "RTR" and "STR" share letters only. The serializer
    ''' compares whole strings, so no prefix, suffix or anagram logic links these two or any other
    ''' members.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("RTR"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Returned Credit Transfers</Info> <Info title=""Definition"">Transaction is related to returned credit transfers.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>  _
    Rtr
    
    ''' <summary>
    ''' Scn (7) through Str (12) sit on six adjacent integers, but nothing in the type groups them.
    ''' A range test such as value &gt;= Scn AndAlso value &lt;= Str depends on that order, and it
    ''' would take in a different code if a member were inserted between them.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SCN"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Revoked Truncated Checks</Info> <Info title=""Definition"">Transaction is related to revoked truncated checks.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>  _
    Scn
    
    ''' <summary>
    ''' Sdd is 8, which Enum.Parse also returns for "08", the text of Item08 at 21. Only a lookup by
    ''' XmlEnumAttribute text gets from "08" to Item08.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SDD"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Revoked Direct Debits</Info> <Info title=""Definition"">Transaction is related to revoked direct debits.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>  _
    Sdd
    
    ''' <summary>
    ''' Sgt is 9. A Select Case over this enum can meet 82 defined members. A conversion such as
    ''' CType(100, AtExternalLocalInstrument1Code) compiles and runs without a check, so only a Case
    ''' Else branch sees such an undefined value before XmlSerializer rejects it on write.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SGT"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Revoked Truncated Credit Transfers</Info> <Info title=""Definition"">Transaction is related to revoked truncated credit transfers.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>  _
    Sgt
    
    ''' <summary>
    ''' Srd is 10. Comparison and sorting use the integer, so Srd sorts before Srt (11) and Str
    ''' (12), which matches the order of their texts. That agreement is not general: Item0000 at 34
    ''' sorts after Sdn at 33, although "0000" comes before "SDN" as text.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SRD"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Revoked Returned Direct Debits</Info> <Info title=""Definition"">Transaction is related to revoked returned direct debits.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>  _
    Srd
    
    ''' <summary>
    ''' Srt is 11. A text-to-member table built by reflecting over the fields and their
    ''' XmlEnumAttribute maps "SRT" to Srt. Such a table gets only 81 entries from attributes and
    ''' has to add B2B by its identifier, because that member carries no attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SRT"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Revoked Returned Credit Transfers</Info> <Info title=""Definition"">Transaction is related to revoked returned credit transfers</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>  _
    Srt
    
    ''' <summary>
    ''' Str is 12, and Str is also the name of a VB conversion function. An enum member is reached
    ''' through its type, as AtExternalLocalInstrument1Code.Str, so the two never collide. It is the
    ''' last letter code before the numeric texts begin at Item82 (13).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("STR"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Revoked Credit Transfers</Info> <Info title=""Definition"">Transaction is related to revoked credit transfers</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>  _
    Str
    
    ''' <summary>
    ''' XML values that start with a digit cannot be VB identifiers, so these members carry an
    ''' "Item" prefix. The prefix does not reach the XML, which gets "82". The number in a member
    ''' name does not match its integer value: Item82 is 13 by position.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("82"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Non-pre authorised Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is not pre authorised (Einzugsermächtigung).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System""> Domestic AT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Item82
    
    ''' <summary>
    ''' Item83 and Item04 carry the same Name and Definition and differ only in the country and
    ''' payment-system entries of the Description. A display that shows only the Name cannot tell
    ''' them apart. The XML values "83" and "04" remain distinct.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("83"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Pre authorised Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is pre authorised (Abbuchungsauftrag).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System""> Domestic AT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Item83
    
    ''' <summary>
    ''' Card is 15, placed between Item83 at 14 and Item04 at 16, so members are not grouped by text
    ''' length or by the country in their Description. Its four-letter text is matched whole, and
    ''' "CAR" and "CARDS" are both rejected on read.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CARD"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Card Clearing</Info> <Info title=""Definition"">Transaction is related to card clearing.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">DE</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">Both</Info>")>  _
    Card
    
    ''' <summary>
    ''' The leading zero is part of the code. XmlSerializer writes "04" and accepts only "04" on
    ''' read, so "4" is rejected. Item04 is 16 by position, unrelated to the digits.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("04"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Pre authorised Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is pre authorised (Abbuchungsauftrag).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">DE</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic DE</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Item04
    
    ''' <summary>
    ''' Item05 is 17 by position and reads and writes only the two-character text "05".
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("05"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Non-pre authorised Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is not pre authorised (Einzugsermächtigung).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">DE</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic DE</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Item05
    
    ''' <summary>
    ''' In is a VB keyword, so the member needs brackets. The serialized text is "IN", and "In" or
    ''' "in" in a file would not match.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("IN"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Cross Border Customer Credit Transfer</Info> <Info title=""Definition"">Transaction is related to cross border customers credit transfers</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">DK</Info> <Info title=""ISO Currency Code"">All</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>  _
    [In]
    
    ''' <summary>
    ''' Item19 happens to have integer value 19, purely because of its position. Adding or removing
    ''' a member above it breaks the match, so no code should treat the name as the number.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("19"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Business-to-customer Direct Debit</Info> <Info title=""Definition"">Transaction is related to a business-to-customer direct debit (CSB19).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">ES</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic ES</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Item19
    
    ''' <summary>
    ''' Item58 is 20. Enum.Parse on its text "58" returns 58, which is Fadamipm, an unrelated code.
    ''' Numeric texts therefore have to be mapped through the XmlEnumAttribute values and never
    ''' through Enum.Parse or Integer.Parse.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("58"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Business-to-business Direct Debit</Info> <Info title=""Definition"">Transaction is related to a business-to-business direct debit (CSB58).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">ES</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic ES</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Item58
    
    ''' <summary>
    ''' Item08 reads and writes only "08", even though its integer value is 21.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("08"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Pre-authorised Direct Debit Ordinaire (Normal clearing / 4 Day)</Info> <Info title=""Definition"">Transaction is related to a direct debit that is pre authorised (Avis de Prélèvement).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">FR</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic FR</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Item08
    
    ''' <summary>
    ''' Item60 is 22, while Enum.Parse on "60" yields Btr at 60. The accented characters in this
    ''' Description live in the compiled attribute string. They need a source encoding that keeps
    ''' them, but they never reach the XML written for this value.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("60"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Recovered Bill of Exchange or Promissory Note</Info> <Info title=""Definition"">LCR - Lettre de Change Relevé (Recovered Bill of Exchange) and BOR - Billet à Orde Relevé (Promissory Note)</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">FR</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic FR</Info> <Info title=""DD/CT/ Both/ Other"">Other</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Item60
    
    ''' <summary>
    ''' Item85 is 23. Enum.Parse on "85" returns the integer 85, which lies above 81 and belongs to
    ''' no member. Enum.IsDefined reports False for it, and XmlSerializer throws if asked to write
    ''' it.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("85"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Pre-authorised Direct Debit Accéléré (Accelerated clearing / 2 Day)Ordinaire (Normal clearing / 4 Day)</Info> <Info title=""Definition"">Transaction is related to an urgent direct debit that is pre authorised (Avis de Prélèvement accéléré).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">FR</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic FR</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Item85
    
    ''' <summary>
    ''' Item89 is 24. A value read from "89" and stored as an integer comes back as 24, not 89.
    ''' Storing the wire text instead keeps saved data independent of member order.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("89"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Pre-authorised Direct Debit Vérifié (Verified clearing)</Info> <Info title=""Definition"">Transaction is related to an urgent direct debit that is pre authorised (Avis de Prélèvement vérifié).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">FR</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic FR</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Item89
    
    ''' <summary>
    ''' Riba is 25, the first of three codes that begin with RI. "RIBA", "RIDO" and "RIDV" are
    ''' separate exact strings, so a shortened text such as "RID" matches none of them and fails on
    ''' read.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("RIBA"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Non-pre authorised direct debit</Info> <Info title=""Definition"">Transaction is related to a non-pre authorised collection (RIBA).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">IT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System""> Domestic IT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Riba
    
    ''' <summary>
    ''' Rido is 26. Inserting a member anywhere above it would shift Rido and every later member up
    ''' by one. Any integer saved or compared elsewhere would then name a different code.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("RIDO"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Pre authorised revocable Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is pre authorised and revocable (RID Ordinario).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">IT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic IT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Rido
    
    ''' <summary>
    ''' Ridv is 27. Each Description string is a run of Info elements with no single root element.
    ''' Parsing one as XML therefore needs a reader set to fragment conformance, or the string has
    ''' to be wrapped in a root element first.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("RIDV"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Pre authorised revocable urgent Direct Debit</Info> <Info title=""Definition"">Transaction is related to an urgent direct debit that is pre authorised and revocable (RID Veloce).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">IT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic IT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Ridv
    
    ''' <summary>
    ''' &amp;amp; inside the Description is an XML entity. A consumer that parses the Info fragment
    ''' as XML gets a single ampersand, while one that shows the raw string shows the entity.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ACCEPT"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Payment via Acceptgiro owned by Currence</Info> <Info title=""Definition"">Transaction is related to payments via Acceptgiro owned by Currence.</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval CR0012. Dutch Bankers Assoc &amp; Currence</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>  _
    Accept
    
    ''' <summary>
    ''' Ideal is 29. Only the upper-case text "IDEAL" is accepted. A mixed-case spelling of the same
    ''' word fails on read, because XmlSerializer compares enum texts case-sensitively.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("IDEAL"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Payments via Internet owned by Currence</Info> <Info title=""Definition"">Transaction is related to payments via internet owned by Currence.</Info> <Info title=""Origin/Requester"">Netherlands/Alex Sample</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">Both</Info>")>  _
    Ideal
    
    ''' <summary>
    ''' Nldo is 30, followed by Nlgov at 31 and Nlup at 32. The three share a prefix only.
    ''' Whole-string matching gives each its own value, and nothing in the type treats them as a
    ''' family.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("NLDO"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Dutch Domestic Bulk Payment</Info> <Info title=""Definition"">Transaction is related to a Domestic payment initiated by PAIN.001</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval CR0012. Dutch Bankers Assoc &amp; Currence</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>  _
    Nldo
    
    ''' <summary>
    ''' Nlgov is 31. Its text has five letters, against four for its neighbours and three for many
    ''' other codes. Codes here have no fixed length, so a check or padding to a fixed width would
    ''' reject or alter some of them.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("NLGOV"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Direct debit initiated by the government with special conditions</Info> <Info title=""Definition"">Transaction is related to direct debit scheme owned by the NVB</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval CR0012. Dutch Bankers Assoc &amp; Currence</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Nlgov
    
    ''' <summary>
    ''' Nlup is 32. Its Definition repeats the Definition of Nldo word for word, so a reverse lookup
    ''' from Definition to member is not one-to-one. The XML texts are unique, so each one does map
    ''' back to a single member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("NLUP"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Dutch Urgent Payment</Info> <Info title=""Definition"">Transaction is related to a Domestic payment initiated by PAIN.001</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval CR0012. Dutch Bankers Assoc &amp; Currence</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>  _
    Nlup
    
    ''' <summary>
    ''' Sdn is 33, the last member before the four-digit codes start at Item0000 (34). "SDN", "SDD"
    ''' and "SDCL" share their first two letters, yet whole-string matching keeps all three apart.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SDN"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Payments via Standaard Digitale Nota</Info> <Info title=""Definition"">Transaction is related to payments via a ‘Standaard Digitale Nota’ InvoiceAcceptgiro payment.</Info> <Info title=""Origin/Requester"">4Q2010 Code Eval CR0055. Dutch Bankers Assoc</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>  _
    Sdn
    
    ''' <summary>
    ''' These four-digit codes keep every leading zero in both directions. Item0000 writes "0000"
    ''' and accepts neither "0" nor "000". Its integer value is 34, not 0, so the integer 0 still
    ''' means Trf.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0000"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Business Payment</Info> <Info title=""Definition"">Transaction is related to business payment</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition clarified</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS (Equens Clearing &amp; Settlement System)</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>  _
    Item0000
    
    ''' <summary>
    ''' Item0001 through Item0227 each match one exact four-character text. Codes that share a
    ''' prefix, such as "0220" and "0222", are separate values with no range or grouping in between.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0001"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Converted (Bank) Payment</Info> <Info title=""Definition"">Transaction is related to converted (bank) payment.</Info> <Info title=""Origin/Requester"">Conversion of physical instrument to electonric form for transmission to the paying bank and where the original paper document does not continue in the clearing process.The instrument rules change upon conversion.</Info> <Info title=""Status"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status Date"">Definition clarified</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">September 2007</Info> <Info title=""ISO Country Code"">EMEA</Info> <Info title=""ISO Currency Code"">NL</Info> <Info title=""Payment System"">EUR</Info> <Info title=""DD/CT/ Both/ Other"">CSS</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">CT</Info>")>  _
    Item0001
    
    ''' <summary>
    ''' Item0002 is 36. Enum.Parse on "0002" yields 2, which is Cpp. Any numeric conversion drops
    ''' the leading zeros that keep this text distinct, and it lands on a different code.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0002"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Standing Order</Info> <Info title=""Definition"">Transaction is related to standing order.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>  _
    Item0002
    
    ''' <summary>
    ''' Item0090 is 37. Integer.Parse on its text gives 90, which matches no member. Cast to this
    ''' enum it still compiles, but XmlSerializer throws when asked to write it.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0090"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Mass Payment Beneficiary</Info> <Info title=""Definition"">Transaction is related to mass payment beneficiary.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>  _
    Item0090
    
    ''' <summary>
    ''' Item0091 is 38, directly after Item0090 at 37, although the texts jump from "0002" to "0090"
    ''' just before. The integers here count members in order and carry none of a code's own numeric
    ''' value.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0091"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Mass Payment Ours</Info> <Info title=""Definition"">Transaction is related to mass payment ours.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>  _
    Item0091
    
    ''' <summary>
    ''' Item0092 is 39. Writing any of the four-digit members always produces its full text, here
    ''' "0092" and never a shortened "92", because the serializer emits the attribute string as it
    ''' stands.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0092"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Mass Payment Shared</Info> <Info title=""Definition"">Transaction is related to mass payment shared.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>  _
    Item0092
    
    ''' <summary>
    ''' Item0220 is 40. A text such as "220" without its leading zero matches no member.
    ''' XmlSerializer then throws an InvalidOperationException during Deserialize rather than
    ''' falling back to some default value.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0220"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Standing Authorisation General</Info> <Info title=""Definition"">Transaction is related to standing authorisation general.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Item0220
    
    ''' <summary>
    ''' Item0221 is 41. The fourteen four-digit codes from Item0000 at 34 to Item0227 at 47 occupy
    ''' consecutive integers. A range test over them holds only while no member is inserted within
    ''' that stretch.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0221"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">One-off Authorisation</Info> <Info title=""Definition"">Transaction is related to one-off authorisation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Item0221
    
    ''' <summary>
    ''' Item0222 is 42. Reflection finds this field by its identifier: GetField("Item0222") returns
    ''' it, while GetField("0222") returns Nothing, because the wire text is only an attribute value
    ''' and never a field name.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0222"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Standing Authorisation Companies</Info> <Info title=""Definition"">Transaction is related to standing authorisation companies.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Item0222
    
    ''' <summary>
    ''' Item0223 is 43. TypeDescriptor hands out an EnumConverter for this type, and it converts to
    ''' and from identifiers such as "Item0223". Property grids and data binding therefore show the
    ''' VB name and ignore both attributes.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0223"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Standing Authorisation Lotteries</Info> <Info title=""Definition"">Transaction is related to standing authorisation lotteries.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Item0223
    
    ''' <summary>
    ''' Item0224 is 44. Enum values are compared by integer alone, so a value of 44 equals Item0224
    ''' however it was obtained, whether read from XML, cast or computed.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0224"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">One-off Authorisation Charities</Info> <Info title=""Definition"">Transaction is related to one-off authorisation charities.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Item0224
    
    ''' <summary>
    ''' Item0225 is 45. Enum.GetValues returns all 82 values in ascending integer order, so a list
    ''' filled from it shows this member 46th, at index 45, and not in the order of its text.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0225"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">One-off Authorisation Tuition Fees</Info> <Info title=""Definition"">Transaction is related to one-off authorisation tuition fees.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Item0225
    
    ''' <summary>
    ''' Item0226 is 46. Enum.GetNames returns identifiers such as "Item0226", which are not valid
    ''' XML texts for these codes. The text "0226" exists only in the XmlEnumAttribute.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0226"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">One-off Authorisation Construction Industry</Info> <Info title=""Definition"">Transaction is related to one-off authorisation construction industry.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Item0226
    
    ''' <summary>
    ''' Item0227 is 47, the end of the four-digit run, and Oncl follows at 48. A code added directly
    ''' after this member would renumber Oncl through Web.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0227"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Standing Authorisation Companies Without Debtor Revocation Right</Info> <Info title=""Definition"">Transaction is related to standing authorisation companies without debtor revocation right.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Item0227
    
    ''' <summary>
    ''' Oncl is 48 and Sdcl is 49. Their texts differ only in the first two letters, and
    ''' whole-string matching means each text reads as exactly one of them.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ONCL"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Overnight</Info> <Info title=""Definition"">Transaction is related to overnight clearing.</Info> <Info title=""Origin/Requester"">CGI-4Q2010 CR0053</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">December 2010</Info> <Info title=""Introduced Date"">December 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Corporate banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Oncl
    
    ''' <summary>
    ''' Sdcl is 49. It and Oncl carry the same content in every Description entry except Name and
    ''' Definition. Grouping by those other entries puts the two together, while their XML texts
    ''' stay distinct.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SDCL"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Same Day</Info> <Info title=""Definition"">Transaction is related to same day clearing.</Info> <Info title=""Origin/Requester"">CGI-4Q2010 CR0053</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">December 2010</Info> <Info title=""Introduced Date"">December 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Corporate banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Sdcl
    
    ''' <summary>
    ''' This member has no XmlEnumAttribute, so XmlSerializer uses the member name itself as the XML
    ''' text. The identifier must stay exactly "B2B", in this case. Renaming it changes the written
    ''' value and makes files that carry "B2B" fail to read.
    ''' </summary>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SEPA Business to Business Direct Debit</Info> <Info title=""Definition"">Transaction is related to SEPA business to business direct debit.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    B2B
    
    ''' <summary>
    ''' The identifier casing differs from the XML value "B2BAMIPM". Because matching is
    ''' case-sensitive, only the upper-case form in the attribute is accepted on read.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("B2BAMIPM"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SEPA B2B Direct Debit AMI</Info> <Info title=""Definition"">SEPA B2B Direct Debit AMI based on a paper mandate</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0149</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    B2Bamipm
    
    ''' <summary>
    ''' Cor1 is 52. Its text "COR1" starts with a letter, so the identifier can carry it directly
    ''' and needs no Item prefix, unlike the codes that start with a digit.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("COR1"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SEPA Direct Debit - 1 Day Settlement</Info> <Info title=""Definition"">Optional shorter time cycle (D-1) for SEPA Core Direct Debit</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0148</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Cor1
    
    ''' <summary>
    ''' Coramipm is 53. Its identifier differs from "CORAMIPM" only in case, so Enum.Parse with
    ''' ignoreCase True accepts the wire text here. XmlSerializer accepts only the exact upper-case
    ''' form.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CORAMIPM"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SEPA Core Direct Debit AMI</Info> <Info title=""Definition"">SEPA Core Direct Debit AMI based on a paper mandate</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0149</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Coramipm
    
    ''' <summary>
    ''' Core is 54. "COR1", "CORAMIPM" and "CORE" share their first three letters, yet each is its
    ''' own exact string, and a text such as "COR" matches none of them. Core is not a VB keyword,
    ''' so unlike [In] it needs no brackets.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CORE"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SEPA Direct Debit - Core</Info> <Info title=""Definition"">Transaction is related to SEPA direct debit -core.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Core
    
    ''' <summary>
    ''' The identifier Cr1Amipm and the XML text "CR1AMIPM" differ in case. Only the attribute text
    ''' is used on the wire.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CR1AMIPM"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SEPA Core D-1 Direct Debit AMI</Info> <Info title=""Definition"">Optional shorter time cycle (D-1) for SEPA Core Direct Debit AMI based on a paper mandate</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0149</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Cr1Amipm
    
    ''' <summary>
    ''' Ddfa and Ddnr are independent members. Nothing in this enum maps one to the other, so "DDNR"
    ''' is still read as Ddnr and written back as "DDNR".
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DDFA"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">DirectDebitFixedAmount</Info> <Info title=""Definition"">SEPA Fixed Amount Direct Debit</Info> <Info title=""Origin/Requester"">EPC-1Q2010 CR0016</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Ddfa
    
    ''' <summary>
    ''' The Status in this Description says the code was replaced. The member is still a full enum
    ''' value, so XmlSerializer both accepts and writes "DDNR". Removing it would make any file
    ''' containing that code fail to deserialize.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DDNR"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">CoreNoRefund</Info> <Info title=""Definition"">SEPA Core Direct Debit with ‘no refund’ option</Info> <Info title=""Origin/Requester"">EPC-4Q2009 CR0005</Info> <Info title=""Status"">Replaced by DDFA</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">January 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Ddnr
    
    ''' <summary>
    ''' Fadamipm is 58, which is also the number Enum.Parse returns for "58", the text of Item58 at
    ''' 20. The two codes are unrelated, and only the attribute text tells them apart.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("FADAMIPM"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SEPA FA Direct Debit AMI</Info> <Info title=""Definition"">SEPA Fixed Amount Direct Debit AMI based on a paper mandate</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0149</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>  _
    Fadamipm
    
    ''' <summary>
    ''' Cci has integer value 59. Like every member here, it is a single value rather than a flag,
    ''' so one field holds exactly one code.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CCI"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Cash Concentration Intragroup</Info> <Info title=""Definition"">Transaction is related to an intra-group bank initiated cash management payment</Info> <Info title=""Origin/Requester"">GSBA-3Q2011 CR0150</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">GLOBAL</Info> <Info title=""ISO Country Code"">GLOBAL</Info> <Info title=""ISO Currency Code"">All</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">DD, CT and CPAR</Info>")>  _
    Cci
    
    ''' <summary>
    ''' The codes from here down share three-letter forms with codes above only by pattern. Each XML
    ''' value appears once in this enum, so every text maps back to a single member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("BTR"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Bank Transfer</Info> <Info title=""Definition"">Transaction is related to a bank transfer.</Info> <Info title=""Origin/Requester"">FED-2Q2011 CR0073</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">31 August 2011</Info> <Info title=""Introduced Date"">31 August 2011</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Btr
    
    ''' <summary>
    ''' Cks is 61. Each code here survives a round trip unchanged: Cks writes "CKS", and "CKS" reads
    ''' back as Cks, because each text belongs to exactly one member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CKS"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Check Same Day Settlement Wire</Info> <Info title=""Definition"">Transaction is related to check same day settlement wire.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Cks
    
    ''' <summary>
    ''' Ctp is 62. Both the integer 62 and the text "CTP" identify it today, but only the text keeps
    ''' its meaning if members are reordered or inserted above it.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CTP"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Customer Transfer Plus</Info> <Info title=""Definition"">Transaction is related to a customer transfer, which may include information related to a cover payment or extended remittance information.</Info> <Info title=""Origin/Requester"">FED-2Q2011 CR0073</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">31 August 2011</Info> <Info title=""Introduced Date"">31 August 2011</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Ctp
    
    ''' <summary>
    ''' Ctr is 63. Ctr, Rtr (6) and Str (12) all end in TR but sit far apart in integer order. Any
    ''' grouping by text pattern has to be done explicitly, because the enum order does not provide
    ''' it.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CTR"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Customer Transfer</Info> <Info title=""Definition"">Transaction is related to customer transfer.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Ctr
    
    ''' <summary>
    ''' Dep is 64. DescriptionAttribute.Description returns this string unchanged, Info tags
    ''' included, so anything that shows it raw shows the markup too.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DEP"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Deposit to Sender’s Account</Info> <Info title=""Definition"">Transaction is related to deposit to sender's account.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Dep
    
    ''' <summary>
    ''' Drb is 65, Drc is 66 and Drw is 67. Their DD/CT entries are free text such as "Request for
    ''' credit" rather than only CT or DD. Code that classifies codes by that entry must allow other
    ''' words.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DRB"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Bank-to-Bank Drawdown Request or Response (Non-value)</Info> <Info title=""Definition"">Transaction is related to bank-to-bank drawdown request or response (non-value)</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">Request for credit</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Drb
    
    ''' <summary>
    ''' Drc is 66. Its Description Status reads "Definition updated" rather than "New". The
    ''' serializer ignores this, and the member reads and writes "DRC" like any other.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DRC"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Customer or Corporate Drawdown Request or Response (Non-value)</Info> <Info title=""Definition"">Transaction is related to customer or corporate drawdown request or response (non-value).</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">Request for credit</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Drc
    
    ''' <summary>
    ''' Drw is 67, directly after Drc at 66. Its text differs from "DRB" and "DRC" in the last
    ''' letter only, and each of the three is matched whole.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DRW"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Drawdown Response (Value) to Honor a Drawdown Request</Info> <Info title=""Definition"">Transaction is related to drawdown response (value) to honor a drawdown request.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">other</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Drw
    
    ''' <summary>
    ''' Ffr is 68. Values are single members, not flags, so Ffr Or Ffs gives 69 by bit arithmetic.
    ''' That result is simply Ffs, not a combination of both codes.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("FFR"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Fed Funds Returned</Info> <Info title=""Definition"">Transaction is related to Fed funds returned.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Ffr
    
    ''' <summary>
    ''' Ffs is 69. Adding 1 to a value steps to the next declared member, so Ffs + 1 is Svc at 70.
    ''' Web + 1 gives 82, which is an undefined value.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("FFS"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Fed Funds Sold</Info> <Info title=""Definition"">Transaction is related to Fed funds sold.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Ffs
    
    ''' <summary>
    ''' Svc is 70. Its DD/CT entry reads "Non-value Service Message". The serializer checks nothing
    ''' in the Description, and the member is written as "SVC" regardless.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SVC"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Non-Value Service Message</Info> <Info title=""Definition"">Transaction is related to non-value service message.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">Non-value Service Message</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>  _
    Svc
    
    ''' <summary>
    ''' Arc is 71, the first of eleven codes that run to Web at 81. Members are laid out in runs
    ''' that follow the Region and country in their Descriptions, but the enum itself holds no such
    ''' grouping; that information exists only in the strings.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ARC"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Accounts Receivable Check</Info> <Info title=""Definition"">Transaction is related to accounts receivable check.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Arc
    
    ''' <summary>
    ''' Ccd is 72. Its DD/CT entry reads "Both plus prenote." with a trailing period, as do the
    ''' entries of Ctx and Ppd. An exact comparison with "Both" does not match these three.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CCD"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Cash Concentration or Disbursement Corporate counterparty.</Info> <Info title=""Definition"">Transaction is related to cash concentration or disbursement corporate counterparty.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">Both plus prenote.</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Ccd
    
    ''' <summary>
    ''' Cie is 73. Cie and Cci (59) use the same letters, but each text is compared whole, so "CIE"
    ''' and "CCI" never read as each other.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CIE"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Customer Initiated Entry</Info> <Info title=""Definition"">A credit entry initiated by or on behalf of the holder of a consumer account</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval, CR0011. Bank of America Merrill Lynch</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Cie
    
    ''' <summary>
    ''' Ctx is 74. It shares the prefix CT with Ctp (62) and Ctr (63), yet integer order puts
    ''' unrelated members between them, so sorting by value does not sort by text.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CTX"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Corporate Trade Exchange</Info> <Info title=""Definition"">Transaction is related to corporate trade exchange.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">Both plus prenote.</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Ctx
    
    ''' <summary>
    ''' Iat is 75. Its Description has "Both" in two entries. Those entries come from the attribute
    ''' string only, and nothing in the type limits which values they may hold.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("IAT"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">International ACH</Info> <Info title=""Definition"">Transaction is related to international ACH.</Info> <Info title=""Origin/Requester"">US NACHA/Jordan Sample</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">Both</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Iat
    
    ''' <summary>
    ''' Pop is 76 and Pos is 77. Their texts differ in the last letter only, so a one-character slip
    ''' in a file turns one valid code into the other without any error.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("POP"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Point-Of-Purchase</Info> <Info title=""Definition"">Transaction is related to point-of-purchase.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Pop
    
    ''' <summary>
    ''' Pos is 77. Pos is not a VB keyword and needs no brackets; in this enum only [In] does.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("POS"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Point-Of-Sale</Info> <Info title=""Definition"">Transaction is related to point-of-sale.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Pos
    
    ''' <summary>
    ''' Ppd is 78. Its Name entry holds two sentences, so code that splits a Description on periods
    ''' would cut this Name in two.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("PPD"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Prearranged Payment or Deposit. Consumer counterparty.</Info> <Info title=""Definition"">Transaction is related to prearranged payment or deposit consumer counterparty.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">Both plus prenote.</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Ppd
    
    ''' <summary>
    ''' Rck is 79, two below Web at 81. Any integer above 81 cast to this enum is undefined, and
    ''' Enum.IsDefined returns False for it.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("RCK"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Re-presented Check Entry</Info> <Info title=""Definition"">Transaction is related to re-presented check entry.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Rck
    
    ''' <summary>
    ''' Tel is 80 and immediately precedes Web. Appending a member after Web leaves 80 and 81
    ''' unchanged, whereas inserting one between Tel and Web would move Web to 82.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("TEL"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Telephone Initiated Entry</Info> <Info title=""Definition"">Transaction is related to telephone initiated entry.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Tel
    
    ''' <summary>
    ''' Last member, integer value 81. New codes are appended after it so that existing integer
    ''' values stay where they are.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("WEB"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Internet Initiated Entry</Info> <Info title=""Definition"">Transaction is related to internet initiated entry.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>  _
    Web
End Enum
End Namespace
