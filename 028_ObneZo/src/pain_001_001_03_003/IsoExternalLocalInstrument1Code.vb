' Maps every local instrument code that may appear in the XML onto one member of a single enum,
' for XmlSerializer to use when it reads or writes that element. The mapping lives entirely in
' attributes: each XmlEnum string, or for B2B the member name, is the text in the file. The
' member's integer is only its position in the declaration, running from 0 for Chn to 81 for Web.
' A DescriptionAttribute on each member carries a run of Info fragments with code-list metadata;
' the serializer never reads it, and only reflection on the enum fields reaches it. The type holds
' no state and needs no call order.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace pain_001_001_03_003
''' <summary>
''' Local instrument codes for the payment order files, one member per code. XmlSerializer reads and
''' writes the XmlEnum string of each member, or the bare member name where that attribute is
''' absent, and never the integer value. The strings must therefore stay exactly as listed: matching
''' is case-sensitive and leading zeros count. Reading a code that has no member here makes
''' deserialization throw rather than fall back to a default. Writing a value that is not a defined
''' member also throws.
''' </summary>
<Serializable>
<CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("ISO_ExternalLocalInstrument1Code", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
Public Enum IsoExternalLocalInstrument1Code

    ''' <summary>
    ''' As the first member, Chn holds 0, the default of any field or array element of this type
    ''' that was never assigned. An unassigned instrument therefore holds Chn, and if it is written,
    ''' it is written as CHN. The value alone cannot tell an absent instrument from an explicit CHN.
    ''' </summary>
    <XmlEnum("CHN")>
    <Description("<Info title=""Name"">Truncated Checks</Info> <Info title=""Definition"">Transaction is related to truncated checks. Conversion of physical instrument to electonric form for transmission to the paying bank and where the original paper document does not continue in the clearing process..The original instrument rules are retained throughout the life of the instrument.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition clarified</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">All</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Chn

    ''' <summary>
    ''' Unlike most members, this description has no "DD/CT/ Both/ Other" entry, and many others
    ''' lack "Corp2Bk, Bk2Bk, or Both". Code that splits these strings by Info title has to treat
    ''' every title as optional.
    ''' </summary>
    <XmlEnum("TRF")>
    <Description("<Info title=""Name"">Credit Transfers</Info> <Info title=""Definition"">Transaction is related to credit transfers</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">All</Info> <Info title=""Payment System"">correspondent banking</Info>")>
    Trf

    ''' <summary>
    ''' A code made only of digits cannot start a VB identifier, so the member takes an Item prefix
    ''' and only "82" reaches the file. Its integer value is 2, not 82, so CInt(Item82) does not
    ''' give the code. Enum.Parse("82") returns the undefined value 82, which Enum.IsDefined
    ''' rejects.
    ''' </summary>
    <XmlEnum("82")>
    <Description("<Info title=""Name"">Non-pre authorised Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is not pre authorised (Einzugsermächtigung).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System""> Domestic AT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Item82

    ''' <summary>
    ''' The Payment System value here begins with a space (" Domestic AT"), as it does for Item82
    ''' and Riba. Item04 has "Domestic DE" with no leading space. Compare these values only after
    ''' trimming.
    ''' </summary>
    <XmlEnum("83")>
    <Description("<Info title=""Name"">Pre authorised Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is pre authorised (Abbuchungsauftrag).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System""> Domestic AT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Item83

    ''' <summary>
    ''' Inside each VB literal, "" stands for one quote character, so at run time the text reads
    ''' &lt;Info title="Name"&gt;…&lt;/Info&gt;. The Info fragments are joined by single spaces, and
    ''' their titles are not in a fixed order or count.
    ''' </summary>
    <XmlEnum("CARD")>
    <Description("<Info title=""Name"">Card Clearing</Info> <Info title=""Definition"">Transaction is related to card clearing.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>
    Card

    ''' <summary>
    ''' Cpp holds 5, so Enum.Parse("05") returns Cpp rather than Item05, and Enum.Parse("5") does
    ''' the same. To read a member's description, look up its field by name with
    ''' GetType(IsoExternalLocalInstrument1Code).GetField(value.ToString()) and then read its
    ''' DescriptionAttribute. That works for each declared member, [In] included, because ToString
    ''' gives "In". For an undefined value ToString yields digits, GetField finds no field and
    ''' returns Nothing, so the lookup must handle that case.
    ''' </summary>
    <XmlEnum("CPP")>
    <Description("<Info title=""Name"">Cash Per Post</Info> <Info title=""Definition"">Transaction is related to cash per post. Transaction to ultimate recipient having no bank account. Primary beneficiary is a postal service provider. Funds are paid out by cash. Additional necessary information for address and delivery options need to be attached.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition clarified</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Cpp

    ''' <summary>
    ''' Ddt holds 6, and Enum.Parse("06") returns it even though no code in this list is "06". The
    ''' three-letter DDT shares its first three letters with the four-letter DDFA and DDNR, so any
    ''' code lookup must compare whole strings, not prefixes.
    ''' </summary>
    <XmlEnum("DDT")>
    <Description("<Info title=""Name"">Direct Debits</Info> <Info title=""Definition"">Transaction is related to direct debits.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Ddt

    ''' <summary>
    ''' Gst holds 7. Its Definition repeats, word for word, the conversion passage that follows the
    ''' first sentence of Chn's Definition, and Item0001 carries the start of that passage too. A
    ''' Contains search for that passage therefore matches more than one member.
    ''' </summary>
    <XmlEnum("GST")>
    <Description("<Info title=""Name"">Truncated Credit Transfers</Info> <Info title=""Definition"">Transaction is related to truncated credit transfers. Conversion of physical instrument to electonric form for transmission to the paying bank and where the original paper document does not continue in the clearing process..The original instrument rules are retained throughout the life of the instrument. Transaction triggered by specific marked and populated paper slip. Reconciliation reference is secured by check digits supporting secure optical recognition. All other remittance information is truncated prior transmission.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition clarified</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Gst

    ''' <summary>
    ''' Rdd holds 8, which is why Enum.Parse("08") yields Rdd and not Item08; only the XmlEnum
    ''' strings tell these two apart. Rdd, Rtr, Sdd and the S-codes that follow differ from one
    ''' another by one or two letters, so each must be written exactly as its attribute gives it.
    ''' </summary>
    <XmlEnum("RDD")>
    <Description("<Info title=""Name"">Returned Direct Debits</Info> <Info title=""Definition"">Transaction is related to returned direct debits.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Rdd

    ''' <summary>
    ''' Rtr holds 9. RTR and its revoked form SRT, like RDD and SRD, are linked only through their
    ''' Name text. No member refers to another, so a mapping from a returned code to its revoked
    ''' code has to be kept outside this type.
    ''' </summary>
    <XmlEnum("RTR")>
    <Description("<Info title=""Name"">Returned Credit Transfers</Info> <Info title=""Definition"">Transaction is related to returned credit transfers.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Rtr

    ''' <summary>
    ''' Scn holds 10, the first member with a two-digit integer, and Enum.Parse("10") returns it.
    ''' Its Name marks it as the revoked form of Chn's truncated checks, but the two are unrelated
    ''' in value (10 and 0), so no arithmetic on the integers leads from one to the other.
    ''' </summary>
    <XmlEnum("SCN")>
    <Description("<Info title=""Name"">Revoked Truncated Checks</Info> <Info title=""Definition"">Transaction is related to revoked truncated checks.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Scn

    ''' <summary>
    ''' Going by its description, SDD here stands for revoked direct debits. The SEPA direct debit
    ''' codes in this list are CORE, COR1, B2B and the AMI and fixed-amount variants further down.
    ''' </summary>
    <XmlEnum("SDD")>
    <Description("<Info title=""Name"">Revoked Direct Debits</Info> <Info title=""Definition"">Transaction is related to revoked direct debits.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>
    Sdd

    ''' <summary>
    ''' Sgt holds 12. Scn, Sdd, Sgt, Srd, Srt and Str are declared in a row from 10 to 15 and all
    ''' carry "Revoked" in their Names, yet only their order in this list groups them. A range test
    ''' on the integers from 10 to 15 holds only while no member is inserted or moved among them.
    ''' </summary>
    <XmlEnum("SGT")>
    <Description("<Info title=""Name"">Revoked Truncated Credit Transfers</Info> <Info title=""Definition"">Transaction is related to revoked truncated credit transfers.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>
    Sgt

    ''' <summary>
    ''' Srd holds 13. SDD and SRD, like STR and SRT, contain the same three letters in a different
    ''' order, so only an exact, ordered comparison of the file text tells each pair apart.
    ''' </summary>
    <XmlEnum("SRD")>
    <Description("<Info title=""Name"">Revoked Returned Direct Debits</Info> <Info title=""Definition"">Transaction is related to revoked returned direct debits.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>
    Srd

    ''' <summary>
    ''' Srt holds 14 and Str holds 15. Their names differ only in the order of two letters, so a
    ''' slip when typing one in code selects the other without any compile error, and the written
    ''' file then carries the other code.
    ''' </summary>
    <XmlEnum("SRT")>
    <Description("<Info title=""Name"">Revoked Returned Credit Transfers</Info> <Info title=""Definition"">Transaction is related to revoked returned credit transfers</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>
    Srt

    ''' <summary>
    ''' Str is also the name of a Visual Basic runtime function. Outside this type an unqualified
    ''' Str resolves to that function, so the member has to be written as
    ''' IsoExternalLocalInstrument1Code.Str.
    ''' </summary>
    <XmlEnum("STR")>
    <Description("<Info title=""Name"">Revoked Credit Transfers</Info> <Info title=""Definition"">Transaction is related to revoked credit transfers</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>
    Str

    ''' <summary>
    ''' In is a Visual Basic keyword, so the declaration needs brackets. The brackets are not part
    ''' of the name: after a dot it is written IsoExternalLocalInstrument1Code.In, and the file text
    ''' is "IN" from the attribute.
    ''' </summary>
    <XmlEnum("IN")>
    <Description("<Info title=""Name"">Cross Border Customer Credit Transfer</Info> <Info title=""Definition"">Transaction is related to cross border customers credit transfers</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">DE</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">Both</Info>")>
    [In]

    ''' <summary>
    ''' The leading zero is part of the code. Item04 is written as "04", and a file holding "4"
    ''' matches nothing and fails to read. The same applies to "05", "08" and the four-digit codes
    ''' from "0000" to "0227".
    ''' </summary>
    <XmlEnum("04")>
    <Description("<Info title=""Name"">Pre authorised Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is pre authorised (Abbuchungsauftrag).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">DE</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic DE</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Item04

    ''' <summary>
    ''' This description shares its Name and Definition with Item82; the two differ only in the
    ''' country and payment system fields (AT versus DE). Item83 and Item04 form the same kind of
    ''' pair, and Nldo and Nlup share a Definition. A lookup that picks a member by Name or
    ''' Definition text can find more than one match.
    ''' </summary>
    <XmlEnum("05")>
    <Description("<Info title=""Name"">Non-pre authorised Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is not pre authorised (Einzugsermächtigung).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">DE</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic DE</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Item05

    ''' <summary>
    ''' Accept holds 19. ToString returns "Accept" while the file text is "ACCEPT", and the same
    ''' case gap holds for every alphabetic code except B2B. Code that writes ToString() into the
    ''' XML therefore produces text that XmlSerializer will not read back.
    ''' </summary>
    <XmlEnum("ACCEPT")>
    <Description("<Info title=""Name"">Payment via Acceptgiro owned by Currence</Info> <Info title=""Definition"">Transaction is related to payments via Acceptgiro owned by Currence.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">DK</Info> <Info title=""ISO Currency Code"">All</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Accept

    ''' <summary>
    ''' Here the numeric parsing trap lands on a real member. Enum.Parse("19") returns Accept, whose
    ''' integer value is 19, while Item19 itself is 20. Likewise "58" parses to Fadamipm and "60" to
    ''' Btr.
    ''' </summary>
    <XmlEnum("19")>
    <Description("<Info title=""Name"">Business-to-customer Direct Debit</Info> <Info title=""Definition"">Transaction is related to a business-to-customer direct debit (CSB19).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">ES</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic ES</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Item19

    ''' <summary>
    ''' Item58 holds 21, so Enum.Parse("21") returns it while Enum.Parse("58") returns Fadamipm.
    ''' Item19 and Item58 share their country and payment system text, and only the Name and
    ''' Definition wording separates the consumer debit from the business one.
    ''' </summary>
    <XmlEnum("58")>
    <Description("<Info title=""Name"">Business-to-business Direct Debit</Info> <Info title=""Definition"">Transaction is related to a business-to-business direct debit (CSB58).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">ES</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic ES</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Item58

    ''' <summary>
    ''' Item08 holds 22. Besides the leading zero, its digits collide with Rdd: Enum.Parse("08") and
    ''' Enum.Parse("8") both yield Rdd, never Item08. Item08, Item85 and Item89 share the FR country
    ''' field and differ only in Name and Definition wording.
    ''' </summary>
    <XmlEnum("08")>
    <Description("<Info title=""Name"">Pre-authorised Direct Debit Ordinaire (Normal clearing / 4 Day)</Info> <Info title=""Definition"">Transaction is related to a direct debit that is pre authorised (Avis de Prélèvement).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">FR</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic FR</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Item08

    ''' <summary>
    ''' Item60 holds 23, and Enum.Parse("23") returns it. Unlike most members, its Definition does
    ''' not start with "Transaction is related to". Cie, Ddfa, Ddnr and the SEPA AMI and D-1 codes
    ''' also break that pattern, so code that strips that prefix must allow it to be absent.
    ''' </summary>
    <XmlEnum("60")>
    <Description("<Info title=""Name"">Recovered Bill of Exchange or Promissory Note</Info> <Info title=""Definition"">LCR - Lettre de Change Relevé (Recovered Bill of Exchange) and BOR - Billet à Orde Relevé (Promissory Note)</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">FR</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic FR</Info> <Info title=""DD/CT/ Both/ Other"">Other</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Item60

    ''' <summary>
    ''' Item85 holds 24. No member holds 85, since the highest value is Web at 81. Enum.Parse("85")
    ''' therefore gives a value outside the enum without throwing, and Enum.IsDefined on it returns
    ''' False. The same applies to "89".
    ''' </summary>
    <XmlEnum("85")>
    <Description("<Info title=""Name"">Pre-authorised Direct Debit Accéléré (Accelerated clearing / 2 Day)Ordinaire (Normal clearing / 4 Day)</Info> <Info title=""Definition"">Transaction is related to an urgent direct debit that is pre authorised (Avis de Prélèvement accéléré).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">FR</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic FR</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Item85

    ''' <summary>
    ''' Item89 holds 25. Its Definition calls the debit urgent, as Item85's does, so the Definition
    ''' text alone does not separate these two FR codes; the Name and the XmlEnum string do.
    ''' </summary>
    <XmlEnum("89")>
    <Description("<Info title=""Name"">Pre-authorised Direct Debit Vérifié (Verified clearing)</Info> <Info title=""Definition"">Transaction is related to an urgent direct debit that is pre authorised (Avis de Prélèvement vérifié).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">FR</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic FR</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Item89

    ''' <summary>
    ''' Riba holds 26. Its Name differs from the Names of Item82 and Item05 only in letter case
    ''' ("direct debit" against "Direct Debit"). A case-insensitive Name lookup returns all three
    ''' members, while a case-sensitive one separates Riba from the other two.
    ''' </summary>
    <XmlEnum("RIBA")>
    <Description("<Info title=""Name"">Non-pre authorised direct debit</Info> <Info title=""Definition"">Transaction is related to a non-pre authorised collection (RIBA).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">IT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System""> Domestic IT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Riba

    ''' <summary>
    ''' Rido holds 27 and Ridv holds 28. RIDO and RIDV share their first three letters with RIBA, so
    ''' matching on code text must use all four characters. The three IT codes are declared in a
    ''' row, from 26 to 28.
    ''' </summary>
    <XmlEnum("RIDO")>
    <Description("<Info title=""Name"">Pre authorised revocable Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is pre authorised and revocable (RID Ordinario).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">IT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic IT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Rido

    ''' <summary>
    ''' Ridv holds 28. Its Definition differs from Rido's only by the word "urgent" and the scheme
    ''' name in brackets, so a loose text match on Definitions can return both.
    ''' </summary>
    <XmlEnum("RIDV")>
    <Description("<Info title=""Name"">Pre authorised revocable urgent Direct Debit</Info> <Info title=""Definition"">Transaction is related to an urgent direct debit that is pre authorised and revocable (RID Veloce).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">IT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic IT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Ridv

    ''' <summary>
    ''' Enum.Parse and ToString do not follow the XmlEnum strings. Enum.Parse treats an all-digit
    ''' string as the integer value, so parsing "0000" yields Chn (value 0) and "04" yields Card
    ''' (value 4). ToString on this member gives "Item0000". Map file codes through the XmlEnum
    ''' attributes or through XmlSerializer instead.
    ''' </summary>
    <XmlEnum("0000")>
    <Description("<Info title=""Name"">Business Payment</Info> <Info title=""Definition"">Transaction is related to business payment</Info> <Info title=""Origin/Requester"">4Q2010 Code Eval CR0055. Dutch Bankers Assoc</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Item0000

    ''' <summary>
    ''' The "&amp;amp;" in this text is five literal characters of a VB string, not an XML entity.
    ''' It becomes "&amp;" only if a consumer decodes the description as markup. Item0001, Nlgov,
    ''' Nlup and Sdn carry the same sequence.
    ''' </summary>
    <XmlEnum("IDEAL")>
    <Description("<Info title=""Name"">Payments via Internet owned by Currence</Info> <Info title=""Definition"">Transaction is related to payments via internet owned by Currence.</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval CR0012. Dutch Bankers Assoc &amp; Currence</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Ideal

    ''' <summary>
    ''' Nldo holds 31. Its DD/CT field reads "Both", a value it shares with [In] and Iat. The
    ''' Corp2Bk field also uses "Both" under a separate title, so a search for "Both" must be tied
    ''' to the title it belongs to.
    ''' </summary>
    <XmlEnum("NLDO")>
    <Description("<Info title=""Name"">Dutch Domestic Bulk Payment</Info> <Info title=""Definition"">Transaction is related to a Domestic payment initiated by PAIN.001</Info> <Info title=""Origin/Requester"">Netherlands/Pim Dekker</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">Both</Info>")>
    Nldo

    ''' <summary>
    ''' Nlgov holds 32. The codes in this list run from two characters ("04", "IN") to eight
    ''' ("B2BAMIPM", "CORAMIPM", "CR1AMIPM", "FADAMIPM"), so a fixed-width field or buffer that
    ''' holds the code must take at least eight characters.
    ''' </summary>
    <XmlEnum("NLGOV")>
    <Description("<Info title=""Name"">Direct debit initiated by the government with special conditions</Info> <Info title=""Definition"">Transaction is related to direct debit scheme owned by the NVB</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval CR0012. Dutch Bankers Assoc &amp; Currence</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Nlgov

    ''' <summary>
    ''' Nlup holds 33. Its Name marks it as urgent, while its Definition is word for word that of
    ''' Nldo. Code that shows users only the Definition cannot tell these two apart, so it should
    ''' show the Name or the code as well.
    ''' </summary>
    <XmlEnum("NLUP")>
    <Description("<Info title=""Name"">Dutch Urgent Payment</Info> <Info title=""Definition"">Transaction is related to a Domestic payment initiated by PAIN.001</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval CR0012. Dutch Bankers Assoc &amp; Currence</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Nlup

    ''' <summary>
    ''' This description contains typographic quotes. Others contain accented letters (Item08,
    ''' Item60, Item85, Item89) or a typographic apostrophe (Dep, Ddnr). The source file has to be
    ''' saved in an encoding that keeps these characters, or the description strings change.
    ''' </summary>
    <XmlEnum("SDN")>
    <Description("<Info title=""Name"">Payments via Standaard Digitale Nota</Info> <Info title=""Definition"">Transaction is related to payments via a ‘Standaard Digitale Nota’ InvoiceAcceptgiro payment.</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval CR0012. Dutch Bankers Assoc &amp; Currence</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Sdn

    ''' <summary>
    ''' Item0002 holds 35. Enum.Parse("0002") reads the digits as 2 and returns Item82, so parsing
    ''' by digits lands on an unrelated member; only the XmlEnum string "0002" identifies this one.
    ''' </summary>
    <XmlEnum("0002")>
    <Description("<Info title=""Name"">Standing Order</Info> <Info title=""Definition"">Transaction is related to standing order.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Item0002

    ''' <summary>
    ''' Item0090 holds 36. Enum.Parse("0090") yields the undefined value 90 without an error, and
    ''' ToString on that value gives "90", so the leading zeros are lost on the way back as well.
    ''' </summary>
    <XmlEnum("0090")>
    <Description("<Info title=""Name"">Mass Payment Beneficiary</Info> <Info title=""Definition"">Transaction is related to mass payment beneficiary.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Item0090

    ''' <summary>
    ''' Item0091 holds 37 and Item0092 holds 38, so the code digits 90, 91 and 92 map to 36, 37 and
    ''' 38. The difference of 54 follows only from declaration order, and no formula in this type
    ''' relies on it.
    ''' </summary>
    <XmlEnum("0091")>
    <Description("<Info title=""Name"">Mass Payment Ours</Info> <Info title=""Definition"">Transaction is related to mass payment ours.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Item0091

    ''' <summary>
    ''' Item0092 holds 38. Item0090 to Item0092 share every field except Name and Definition, so
    ''' when the three are listed for a user, the Name is what tells them apart.
    ''' </summary>
    <XmlEnum("0092")>
    <Description("<Info title=""Name"">Mass Payment Shared</Info> <Info title=""Definition"">Transaction is related to mass payment shared.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Item0092

    ''' <summary>
    ''' Item0220 holds 39. From here to Item0227, the value is 39 plus the last digit of the code:
    ''' Item0223 is 42 and Item0227 is 46. This holds only while these eight members stay in this
    ''' order with nothing inserted among them.
    ''' </summary>
    <XmlEnum("0220")>
    <Description("<Info title=""Name"">Standing Authorisation General</Info> <Info title=""Definition"">Transaction is related to standing authorisation general.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Item0220

    ''' <summary>
    ''' Item0221 holds 40. Its DD/CT field reads DD, as it does for Item0222 to Item0227, while
    ''' Item0220 and the earlier four-digit codes carry CT. No member groups these codes, so a
    ''' filter for direct debits has to read that field.
    ''' </summary>
    <XmlEnum("0221")>
    <Description("<Info title=""Name"">One-off Authorisation</Info> <Info title=""Definition"">Transaction is related to one-off authorisation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Item0221

    ''' <summary>
    ''' Item0222 holds 41. Enum.Parse("0222") returns the undefined value 222, not this member,
    ''' since no integer in the enum exceeds 81.
    ''' </summary>
    <XmlEnum("0222")>
    <Description("<Info title=""Name"">Standing Authorisation Companies</Info> <Info title=""Definition"">Transaction is related to standing authorisation companies.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Item0222

    ''' <summary>
    ''' Item0223 holds 42. Its description follows the same field order as its neighbours: Name,
    ''' Definition, Origin, Status, two dates, Region, country, currency, payment system and DD/CT,
    ''' with no Corp2Bk entry.
    ''' </summary>
    <XmlEnum("0223")>
    <Description("<Info title=""Name"">Standing Authorisation Lotteries</Info> <Info title=""Definition"">Transaction is related to standing authorisation lotteries.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Item0223

    ''' <summary>
    ''' Item0224 holds 43. Like every four-digit code here, its XML text is exactly four characters,
    ''' padded with zeros, so a file holding "224" matches nothing.
    ''' </summary>
    <XmlEnum("0224")>
    <Description("<Info title=""Name"">One-off Authorisation Charities</Info> <Info title=""Definition"">Transaction is related to one-off authorisation charities.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Item0224

    ''' <summary>
    ''' Item0225 holds 44. Here the Definition repeats the Name in other case behind the usual
    ''' prefix, the pattern most members follow, so code that needs one short label per member can
    ''' use the Name alone.
    ''' </summary>
    <XmlEnum("0225")>
    <Description("<Info title=""Name"">One-off Authorisation Tuition Fees</Info> <Info title=""Definition"">Transaction is related to one-off authorisation tuition fees.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Item0225

    ''' <summary>
    ''' Item0226 holds 45. Enum.IsDefined with the string "Item0226" returns True because it matches
    ''' the member name, while Enum.IsDefined with "0226" returns False. The string form of
    ''' IsDefined checks names and never the XmlEnum texts.
    ''' </summary>
    <XmlEnum("0226")>
    <Description("<Info title=""Name"">One-off Authorisation Construction Industry</Info> <Info title=""Definition"">Transaction is related to one-off authorisation construction industry.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Item0226

    ''' <summary>
    ''' Item0227 holds 46 and closes the run that began at Item0220. Because Item0001 follows at 47,
    ''' a loop over values 39 to 46 covers exactly the 022x codes; extending it to 47 takes in
    ''' Item0001.
    ''' </summary>
    <XmlEnum("0227")>
    <Description("<Info title=""Name"">Standing Authorisation Companies Without Debtor Revocation Right</Info> <Info title=""Definition"">Transaction is related to standing authorisation companies without debtor revocation right.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Item0227

    ''' <summary>
    ''' Item0001 stands after Item0227, not next to Item0000, so member order does not follow the
    ''' numeric codes. Its integer value is 47, while Item0002 is 35. Sorting members by value gives
    ''' list order, not code order.
    ''' </summary>
    <XmlEnum("0001")>
    <Description("<Info title=""Name"">Converted (Bank) Payment</Info> <Info title=""Definition"">Transaction is related to converted (bank) payment. Conversion of physical instrument to electonric form for transmission to the paying bank and where the original paper document does not continue in the clearing process.The instrument rules change upon conversion.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition clarified</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS (Equens Clearing &amp; Settlement System)</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
    Item0001

    ''' <summary>
    ''' The country field holds "SEPA" here and "Global" for Cci rather than a two-letter country
    ''' code. A parser that expects two letters in that field has to allow these values.
    ''' </summary>
    <XmlEnum("ONCL")>
    <Description("<Info title=""Name"">Overnight</Info> <Info title=""Definition"">Transaction is related to overnight clearing.</Info> <Info title=""Origin/Requester"">CGI-4Q2010 CR0053</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">December 2010</Info> <Info title=""Introduced Date"">December 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Corporate banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Oncl

    ''' <summary>
    ''' Sdcl holds 49. Here and in Oncl, the Corp2Bk field holds the text "B2B". That text is field
    ''' content inside the description and is unrelated to the B2B member declared next, which is a
    ''' code of its own.
    ''' </summary>
    <XmlEnum("SDCL")>
    <Description("<Info title=""Name"">Same Day</Info> <Info title=""Definition"">Transaction is related to same day clearing.</Info> <Info title=""Origin/Requester"">CGI-4Q2010 CR0053</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">December 2010</Info> <Info title=""Introduced Date"">December 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Corporate banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Sdcl

    ''' <summary>
    ''' This member has no XmlEnum attribute, so XmlSerializer writes and expects the member name
    ''' itself, "B2B", as the code. It is the only member whose VB name is part of the file format.
    ''' Renaming it, or even changing its case, changes what is written and makes files that hold
    ''' B2B fail to read.
    ''' </summary>
    <Description("<Info title=""Name"">SEPA Business to Business Direct Debit</Info> <Info title=""Definition"">Transaction is related to SEPA business to business direct debit.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    B2B

    ''' <summary>
    ''' B2Bamipm holds 51. Because B2B has no XmlEnum, Enum.Parse("B2B") succeeds on the exact file
    ''' text, while Enum.Parse("B2BAMIPM") throws. B2B is the only alphabetic code for which a
    ''' case-sensitive Enum.Parse gives the right member.
    ''' </summary>
    <XmlEnum("B2BAMIPM")>
    <Description("<Info title=""Name"">SEPA B2B Direct Debit AMI</Info> <Info title=""Definition"">SEPA B2B Direct Debit AMI based on a paper mandate</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0149</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    B2Bamipm

    ''' <summary>
    ''' Member names are the codes with changed case: Cor1 for "COR1", Cr1Amipm for "CR1AMIPM",
    ''' B2Bamipm for "B2BAMIPM". A case-sensitive match of file text against member names fails, so
    ''' Enum.Parse("CORE") throws while the XmlEnum string matches. Match against the attribute
    ''' strings.
    ''' </summary>
    <XmlEnum("COR1")>
    <Description("<Info title=""Name"">SEPA Direct Debit - 1 Day Settlement</Info> <Info title=""Definition"">Optional shorter time cycle (D-1) for SEPA Core Direct Debit</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0148</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Cor1

    ''' <summary>
    ''' Coramipm holds 53. Its name keeps only the first letter upper-case, while Cr1Amipm also
    ''' capitalises the A. Enum.Parse with ignoreCase set to True maps both file codes to their
    ''' members, since the letters match once case is ignored; digit-only codes still go wrong that
    ''' way.
    ''' </summary>
    <XmlEnum("CORAMIPM")>
    <Description("<Info title=""Name"">SEPA Core Direct Debit AMI</Info> <Info title=""Definition"">SEPA Core Direct Debit AMI based on a paper mandate</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0149</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Coramipm

    ''' <summary>
    ''' Core holds 54. The members from B2B to Fadamipm stand in alphabetical order of their codes,
    ''' which places Core between Coramipm and Cr1Amipm. Its description has a Corp2Bk entry,
    ''' "Both", which the AMI and D-1 members around it lack.
    ''' </summary>
    <XmlEnum("CORE")>
    <Description("<Info title=""Name"">SEPA Direct Debit - Core</Info> <Info title=""Definition"">Transaction is related to SEPA direct debit -core.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Core

    ''' <summary>
    ''' Cr1Amipm holds 55. Its code mixes a digit into the letters, as COR1, B2B and B2BAMIPM do. A
    ''' check that sorts codes into all-digit or all-letter to choose a parse route must allow for
    ''' this third kind.
    ''' </summary>
    <XmlEnum("CR1AMIPM")>
    <Description("<Info title=""Name"">SEPA Core D-1 Direct Debit AMI</Info> <Info title=""Definition"">Optional shorter time cycle (D-1) for SEPA Core Direct Debit AMI based on a paper mandate</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0149</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Cr1Amipm

    ''' <summary>
    ''' Ddfa holds 56 and Ddnr holds 57. Reading a file with DDNR yields Ddnr, not Ddfa, so code
    ''' that wants to treat the two alike has to compare against both members.
    ''' </summary>
    <XmlEnum("DDFA")>
    <Description("<Info title=""Name"">DirectDebitFixedAmount</Info> <Info title=""Definition"">SEPA Fixed Amount Direct Debit</Info> <Info title=""Origin/Requester"">EPC-1Q2010 CR0016</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Ddfa

    ''' <summary>
    ''' The Status field says this code was replaced by DDFA, yet the member keeps its own XmlEnum.
    ''' DDNR is still accepted on reading and can still be written. Nothing in this type maps it to
    ''' Ddfa or refuses it.
    ''' </summary>
    <XmlEnum("DDNR")>
    <Description("<Info title=""Name"">CoreNoRefund</Info> <Info title=""Definition"">SEPA Core Direct Debit with ‘no refund’ option</Info> <Info title=""Origin/Requester"">EPC-4Q2009 CR0005</Info> <Info title=""Status"">Replaced by DDFA</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">January 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Ddnr

    ''' <summary>
    ''' Fadamipm holds 58, which makes it the result of Enum.Parse("58"). Its Definition and Ddfa's
    ''' both name a fixed-amount debit, Ddfa's plainly and Fadamipm's with the paper-mandate suffix,
    ''' so a search on "Fixed Amount" returns both.
    ''' </summary>
    <XmlEnum("FADAMIPM")>
    <Description("<Info title=""Name"">SEPA FA Direct Debit AMI</Info> <Info title=""Definition"">SEPA Fixed Amount Direct Debit AMI based on a paper mandate</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0149</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
    Fadamipm

    ''' <summary>
    ''' The DD/CT field here lists several values ("DD, CT and CPAR"). Elsewhere it holds text such
    ''' as "Request for credit", "Non-value Service Message" or "Both plus prenote." with a trailing
    ''' period, and its case varies ("other" and "Other"). Treat it as free text, not as a closed
    ''' set.
    ''' </summary>
    <XmlEnum("CCI")>
    <Description("<Info title=""Name"">Cash Concentration Intragroup</Info> <Info title=""Definition"">Transaction is related to an intra-group bank initiated cash management payment</Info> <Info title=""Origin/Requester"">GSBA-3Q2011 CR0150</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">Global</Info> <Info title=""ISO Country Code"">Global</Info> <Info title=""ISO Currency Code"">All</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">DD, CT and CPAR</Info>")>
    Cci

    ''' <summary>
    ''' The country and currency fields in the descriptions are not enforced. XmlSerializer accepts
    ''' BTR, and every other code in this list, in any file this type reads, whatever the country or
    ''' currency of the payment. Nothing here limits the codes to AT.
    ''' </summary>
    <XmlEnum("BTR")>
    <Description("<Info title=""Name"">Bank Transfer</Info> <Info title=""Definition"">Transaction is related to a bank transfer.</Info> <Info title=""Origin/Requester"">FED-2Q2011 CR0073</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">31 August 2011</Info> <Info title=""Introduced Date"">31 August 2011</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Btr

    ''' <summary>
    ''' Cks holds 61. The eleven members from Btr to Svc, values 60 to 70, share the same payment
    ''' system text, so a range test on values 60 to 70 selects that group only while the order
    ''' stays as declared.
    ''' </summary>
    <XmlEnum("CKS")>
    <Description("<Info title=""Name"">Check Same Day Settlement Wire</Info> <Info title=""Definition"">Transaction is related to check same day settlement wire.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Cks

    ''' <summary>
    ''' Ctp holds 62. CTP, CTR and CTX differ only in their last letter, and CTX stands far below at
    ''' 74, so neither value order nor code spelling groups them; each is matched by its full
    ''' XmlEnum text.
    ''' </summary>
    <XmlEnum("CTP")>
    <Description("<Info title=""Name"">Customer Transfer Plus</Info> <Info title=""Definition"">Transaction is related to a customer transfer, which may include information related to a cover payment or extended remittance information.</Info> <Info title=""Origin/Requester"">FED-2Q2011 CR0073</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">31 August 2011</Info> <Info title=""Introduced Date"">31 August 2011</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Ctp

    ''' <summary>
    ''' Ctr holds 63. Its Origin field differs in form from those of Ctp and Btr. The Origin text is
    ''' free-form, with no fixed pattern across members, so it should not be parsed for structure.
    ''' </summary>
    <XmlEnum("CTR")>
    <Description("<Info title=""Name"">Customer Transfer</Info> <Info title=""Definition"">Transaction is related to customer transfer.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Ctr

    ''' <summary>
    ''' Dep holds 64. Its Name uses a typographic apostrophe and its Definition a plain one, so a
    ''' search for "sender's" typed with a plain apostrophe finds the Definition only, and the two
    ''' fields never compare equal on that word.
    ''' </summary>
    <XmlEnum("DEP")>
    <Description("<Info title=""Name"">Deposit to Sender’s Account</Info> <Info title=""Definition"">Transaction is related to deposit to sender's account.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Dep

    ''' <summary>
    ''' Drb holds 65, Drc 66 and Drw 67. The three DR codes differ only in their last letter, and
    ''' only their Names separate the bank-to-bank request, the customer request and the value
    ''' response.
    ''' </summary>
    <XmlEnum("DRB")>
    <Description("<Info title=""Name"">Bank-to-Bank Drawdown Request or Response (Non-value)</Info> <Info title=""Definition"">Transaction is related to bank-to-bank drawdown request or response (non-value)</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">Request for credit</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Drb

    ''' <summary>
    ''' Drc holds 66. Its Status reads "Definition updated", which only Drc and Drw carry, while
    ''' four other members say "Definition clarified". A filter for changed entries has to accept
    ''' both phrasings.
    ''' </summary>
    <XmlEnum("DRC")>
    <Description("<Info title=""Name"">Customer or Corporate Drawdown Request or Response (Non-value)</Info> <Info title=""Definition"">Transaction is related to customer or corporate drawdown request or response (non-value).</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">Request for credit</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Drc

    ''' <summary>
    ''' Drw holds 67. It is grouped with Drb and Drc by name only: its DD/CT field is "other" while
    ''' theirs is "Request for credit", so grouping by that field separates Drw from the other two.
    ''' </summary>
    <XmlEnum("DRW")>
    <Description("<Info title=""Name"">Drawdown Response (Value) to Honor a Drawdown Request</Info> <Info title=""Definition"">Transaction is related to drawdown response (value) to honor a drawdown request.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">other</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Drw

    ''' <summary>
    ''' Ffr holds 68 and Ffs holds 69. FFR and FFS differ only in the final letter, which
    ''' XmlSerializer compares exactly, so a wrong or lower-case final letter in a file fails to
    ''' read rather than falling through to the other code.
    ''' </summary>
    <XmlEnum("FFR")>
    <Description("<Info title=""Name"">Fed Funds Returned</Info> <Info title=""Definition"">Transaction is related to Fed funds returned.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Ffr

    ''' <summary>
    ''' Ffs holds 69. Every member from Btr to Svc has the same set of titles in the same order,
    ''' Corp2Bk included, so that group can be parsed with one fixed list of titles, which does not
    ''' hold for the list as a whole.
    ''' </summary>
    <XmlEnum("FFS")>
    <Description("<Info title=""Name"">Fed Funds Sold</Info> <Info title=""Definition"">Transaction is related to Fed funds sold.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Ffs

    ''' <summary>
    ''' Svc holds 70, the last of that run. Its Name spells "Non-Value" and its DD/CT field spells
    ''' "Non-value", so comparing the two fields, or searching for the phrase, needs a
    ''' case-insensitive match.
    ''' </summary>
    <XmlEnum("SVC")>
    <Description("<Info title=""Name"">Non-Value Service Message</Info> <Info title=""Definition"">Transaction is related to non-value service message.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">Non-value Service Message</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
    Svc

    ''' <summary>
    ''' Arc holds 71 and opens the last run, Arc to Web, values 71 to 81. Every member of that run
    ''' shares one payment system text and a Corp2Bk entry of "Both".
    ''' </summary>
    <XmlEnum("ARC")>
    <Description("<Info title=""Name"">Accounts Receivable Check</Info> <Info title=""Definition"">Transaction is related to accounts receivable check.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Arc

    ''' <summary>
    ''' Ccd holds 72. Its Name ends with a period, unlike most Names, and so does its DD/CT value
    ''' "Both plus prenote.". Trim trailing punctuation before comparing either value.
    ''' </summary>
    <XmlEnum("CCD")>
    <Description("<Info title=""Name"">Cash Concentration or Disbursement Corporate counterparty.</Info> <Info title=""Definition"">Transaction is related to cash concentration or disbursement corporate counterparty.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">Both plus prenote.</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Ccd

    ''' <summary>
    ''' Cie holds 73. The members from Arc to Web stand in alphabetical order of their codes, so
    ''' placing a new code of this run in its alphabetical slot would shift the values of every
    ''' member after it.
    ''' </summary>
    <XmlEnum("CIE")>
    <Description("<Info title=""Name"">Customer Initiated Entry</Info> <Info title=""Definition"">A credit entry initiated by or on behalf of the holder of a consumer account</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval, CR0011. Bank of America Merrill Lynch</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Cie

    ''' <summary>
    ''' Ctx holds 74. Ccd, Ctx and Ppd carry the DD/CT value "Both plus prenote.", while Iat carries
    ''' plain "Both". A StartsWith test for "Both" catches all four; an equality test catches only
    ''' Iat among them.
    ''' </summary>
    <XmlEnum("CTX")>
    <Description("<Info title=""Name"">Corporate Trade Exchange</Info> <Info title=""Definition"">Transaction is related to corporate trade exchange.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">Both plus prenote.</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Ctx

    ''' <summary>
    ''' Iat holds 75. It is the only member of the Arc to Web run whose DD/CT field is exactly
    ''' "Both", and the only one whose Definition and Name differ from their neighbours' by a region
    ''' word rather than an entry type.
    ''' </summary>
    <XmlEnum("IAT")>
    <Description("<Info title=""Name"">International ACH</Info> <Info title=""Definition"">Transaction is related to international ACH.</Info> <Info title=""Origin/Requester"">US NACHA/Mary Sample</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">Both</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Iat

    ''' <summary>
    ''' Pop holds 76 and Pos holds 77. POP and POS differ only in the last letter, and their Names
    ''' differ only in "Purchase" and "Sale", so each must be matched by its exact code.
    ''' </summary>
    <XmlEnum("POP")>
    <Description("<Info title=""Name"">Point-Of-Purchase</Info> <Info title=""Definition"">Transaction is related to point-of-purchase.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Pop

    ''' <summary>
    ''' Pos holds 77. Its description is identical to Pop's in every field except Name and
    ''' Definition, so only those two fields tell them apart in any display built from the
    ''' descriptions.
    ''' </summary>
    <XmlEnum("POS")>
    <Description("<Info title=""Name"">Point-Of-Sale</Info> <Info title=""Definition"">Transaction is related to point-of-sale.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Pos

    ''' <summary>
    ''' Ppd holds 78. Its Name holds two sentences, each ending with a period, so splitting a Name
    ''' on ". " to get a short label would cut this one in two.
    ''' </summary>
    <XmlEnum("PPD")>
    <Description("<Info title=""Name"">Prearranged Payment or Deposit. Consumer counterparty.</Info> <Info title=""Definition"">Transaction is related to prearranged payment or deposit consumer counterparty.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">Both plus prenote.</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Ppd

    ''' <summary>
    ''' Rck holds 79. Its DD/CT field reads CT, while Arc, Pop, Pos, Tel and Web in the same run
    ''' read DD, and that field is the only place in this type that separates them.
    ''' </summary>
    <XmlEnum("RCK")>
    <Description("<Info title=""Name"">Re-presented Check Entry</Info> <Info title=""Definition"">Transaction is related to re-presented check entry.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Rck

    ''' <summary>
    ''' Tel holds 80. TEL and WEB share every description field except Name and Definition, in the
    ''' same order of titles.
    ''' </summary>
    <XmlEnum("TEL")>
    <Description("<Info title=""Name"">Telephone Initiated Entry</Info> <Info title=""Definition"">Transaction is related to telephone initiated entry.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Tel

    ''' <summary>
    ''' Web holds 81, the highest value. Appending a member after it leaves all existing values
    ''' unchanged, while inserting one anywhere above shifts every later integer by one.
    ''' XmlSerializer output is unaffected either way, since it writes the XmlEnum text, but any
    ''' stored integers would then map to other members.
    ''' </summary>
    <XmlEnum("WEB")>
    <Description("<Info title=""Name"">Internet Initiated Entry</Info> <Info title=""Definition"">Transaction is related to internet initiated entry.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
    Web

End Enum
End Namespace
