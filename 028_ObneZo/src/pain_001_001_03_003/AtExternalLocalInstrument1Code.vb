' Maps each local-instrument code that this payment-order schema allows onto one enum member, so
' XmlSerializer can turn file text into a typed value and back. On Serialize a member is written
' as the text in its XmlEnum attribute, and on Deserialize that text is matched back to the
' member, so integer positions never reach the file. Each member's Description attribute holds
' Info markup with name, definition, origin, status, region, country, currency and scheme fields;
' nothing in the type reads it, so any lookup goes through reflection on the member's field. No
' state is shared and no call order is needed. Under Option Strict On an Integer needs an explicit
' CType to become this enum, and CType does no range check.
Option Strict On


Imports System.Xml.Serialization

Namespace pain_001_001_03_003

    ''' <summary>
    ''' No member has an explicit number, so each takes its position from zero: Chn is 0, Trf is 1,
    ''' and so on down the list. XmlSerializer writes the XmlEnum text, not the number, so
    ''' reordering or inserting members leaves files unchanged but shifts any integer stored or
    ''' compared elsewhere.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
     System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute("AT_ExternalLocalInstrument1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    Public Enum AtExternalLocalInstrument1Code

        ''' <summary>
        ''' Each member pairs two things: a Description holding the scheme details as Info markup,
        ''' and the exact file text in XmlEnum. On read, the text must match exactly, including
        ''' case. Any value not listed, such as "chn", makes Deserialize throw an
        ''' InvalidOperationException.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Truncated Checks</Info> <Info title=""Definition"">Transaction is related to truncated checks. Conversion of physical instrument to electonric form for transmission to the paying bank and where the original paper document does not continue in the clearing process..The original instrument rules are retained throughout the life of the instrument.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition clarified</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">All</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CHN")>
        Chn

        ''' <summary>
        ''' Not every Description carries the same Info titles. This one has no "DD/CT/ Both/ Other"
        ''' entry, and many have no "Corp2Bk, Bk2Bk, or Both" entry, so code that reads these
        ''' strings must treat every title as optional.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Credit Transfers</Info> <Info title=""Definition"">Transaction is related to credit transfers</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">All</Info> <Info title=""Payment System"">correspondent banking</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("TRF")>
        Trf

        ''' <summary>
        ''' Codes made only of digits are still strings. Their members carry an Item prefix because
        ''' a Visual Basic name cannot begin with a digit.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Non-pre authorised Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is not pre authorised (Einzugsermächtigung).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System""> Domestic AT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("82")>
        Item82

        ''' <summary>
        ''' Item83 sits at position 3 while its file text is "83". Enum.Parse on the string "83"
        ''' does not find this member: a numeric string is read as the number 83, which no member
        ''' holds, and Enum.TryParse even returns True with that undefined value. Converting codes
        ''' must therefore go through the XmlEnum text, not Enum.Parse.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Pre authorised Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is pre authorised (Abbuchungsauftrag).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System""> Domestic AT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("83")>
        Item83

        ''' <summary>
        ''' Card is position 4. A code read as "04" and passed to Enum.Parse becomes 4, which is
        ''' Card, not Item04 at position 17. The numeric-string path of Enum.Parse lands quietly on
        ''' the wrong member instead of failing, so numeric-looking codes are the easiest ones to
        ''' mismatch.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Card Clearing</Info> <Info title=""Definition"">Transaction is related to card clearing.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CARD")>
        Card

        ''' <summary>
        ''' ToString, Enum.GetName and any property grid show the member name "Cpp", while the file
        ''' holds "CPP". Enum.Parse("CPP") fails unless ignoreCase is True, because member names
        ''' keep only their first letter upper case. The XmlEnum text is the only place the exact
        ''' file spelling lives.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Cash Per Post</Info> <Info title=""Definition"">Transaction is related to cash per post. Transaction to ultimate recipient having no bank account. Primary beneficiary is a postal service provider. Funds are paid out by cash. Additional necessary information for address and delivery options need to be attached.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition clarified</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CPP")>
        Cpp

        ''' <summary>
        ''' The "DD/CT/ Both/ Other" field is free text, not a closed set. Here it reads "CT", but
        ''' across members it also reads "other", "Other", "Both", "Both plus prenote." and longer
        ''' labels. A check against "DD" or "CT" must allow other values and compare without regard
        ''' to case.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Direct Debits</Info> <Info title=""Definition"">Transaction is related to direct debits.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DDT")>
        Ddt

        ''' <summary>
        ''' Each Description string is a compile-time constant stored in metadata. The doubled
        ''' quotes inside it are how Visual Basic writes a single quote character, so after
        ''' compilation the markup reads title="Name". Editing these strings must keep each quote
        ''' doubled, or the attribute line no longer compiles.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Truncated Credit Transfers</Info> <Info title=""Definition"">Transaction is related to truncated credit transfers. Conversion of physical instrument to electonric form for transmission to the paying bank and where the original paper document does not continue in the clearing process..The original instrument rules are retained throughout the life of the instrument. Transaction triggered by specific marked and populated paper slip. Reconciliation reference is secured by check digits supporting secure optical recognition. All other remittance information is truncated prior transmission.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition clarified</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GST")>
        Gst

        ''' <summary>
        ''' The Info elements sit side by side with single spaces between them and no enclosing
        ''' element. Parsed as an XML document they fail, because there are several top-level
        ''' elements. Wrapping the string in a root element, for example "&lt;r&gt;" &amp; text
        ''' &amp; "&lt;/r&gt;", gives a well-formed fragment whose Info children can be read by
        ''' their title.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Returned Direct Debits</Info> <Info title=""Definition"">Transaction is related to returned direct debits.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RDD")>
        Rdd

        ''' <summary>
        ''' Info titles contain spaces and slashes, as in "DD/CT/ Both/ Other" and "Corp2Bk, Bk2Bk,
        ''' or Both". A key lookup must use the title exactly as written, including the space after
        ''' each slash and the commas, or it returns nothing for every member.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Returned Credit Transfers</Info> <Info title=""Definition"">Transaction is related to returned credit transfers.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RTR")>
        Rtr

        ''' <summary>
        ''' Scn begins a run of codes (SCN, SDD, SGT, SRD, SRT, STR) whose texts differ by one or
        ''' two letters. Every one of them is valid, so a mistyped code can load as another member
        ''' instead of raising an error.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Revoked Truncated Checks</Info> <Info title=""Definition"">Transaction is related to revoked truncated checks.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SCN")>
        Scn

        ''' <summary>
        ''' The ISO Currency Code field reads "EUR" here but "All" for Chn and Trf. A currency
        ''' filter must treat "All" as matching any currency; otherwise those two members drop out
        ''' of every currency-specific list.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Revoked Direct Debits</Info> <Info title=""Definition"">Transaction is related to revoked direct debits.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SDD")>
        Sdd

        ''' <summary>
        ''' The enum has no Flags attribute, yet Visual Basic still allows Or on its values. Sgt
        ''' (12) Or Srd (13) gives 13, which is Srd itself, so combining values quietly collapses
        ''' into one member rather than failing.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Revoked Truncated Credit Transfers</Info> <Info title=""Definition"">Transaction is related to revoked truncated credit transfers.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SGT")>
        Sgt

        ''' <summary>
        ''' Values compare and sort by position, not by code text. Srd is 13 and In is 16, so Srd
        ''' sorts before In even though "IN" comes before "SRD" alphabetically. A list ordered for
        ''' display by code must sort on the XmlEnum text instead.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Revoked Returned Direct Debits</Info> <Info title=""Definition"">Transaction is related to revoked returned direct debits.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SRD")>
        Srd

        ''' <summary>
        ''' "SRT" and "STR" use the same three letters in a different order, and both are listed.
        ''' Swapping them in a file loads the other member with no error, so validation by enum
        ''' membership alone cannot catch that mistake.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Revoked Returned Credit Transfers</Info> <Info title=""Definition"">Transaction is related to revoked returned credit transfers</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SRT")>
        Srt

        ''' <summary>
        ''' Members are grouped by the Country field in declaration order: AT, then DE, DK, ES, FR,
        ''' IT, NL, SEPA, Global and US. Str is the last AT member. Nothing in the code depends on
        ''' this grouping; it only helps when reading the list.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Revoked Credit Transfers</Info> <Info title=""Definition"">Transaction is related to revoked credit transfers</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">AT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">correspondent banking</Info> <Info title=""DD/CT/ Both/ Other"">other</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("STR")>
        Str

        ''' <summary>
        ''' In is a Visual Basic keyword, so the member name is bracketed. The file value is "IN".
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Cross Border Customer Credit Transfer</Info> <Info title=""Definition"">Transaction is related to cross border customers credit transfers</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">DE</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("IN")>
        [In]

        ''' <summary>
        ''' This member has the same Name and Definition as Item83; only the country, payment system
        ''' and code differ. A lookup by the Name inside the Description can match more than one
        ''' member.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Pre authorised Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is pre authorised (Abbuchungsauftrag).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">DE</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic DE</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("04")>
        Item04

        ''' <summary>
        ''' Item05 has the same Name and Definition as Item82 and differs in country, scheme and
        ''' code. Its Payment System reads "Domestic DE" with no leading space, while Item82 reads "
        ''' Domestic AT" with one. Any comparison of that field must trim first.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Non-pre authorised Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is not pre authorised (Einzugsermächtigung).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">DE</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic DE</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("05")>
        Item05

        ''' <summary>
        ''' Accept is the only member whose Country field is DK. Its file text has six letters, and
        ''' codes in this enum run from two characters ("IN") to eight ("B2BAMIPM"). Storage sized
        ''' for three-letter codes would cut some of them short.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Payment via Acceptgiro owned by Currence</Info> <Info title=""Definition"">Transaction is related to payments via Acceptgiro owned by Currence.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">DK</Info> <Info title=""ISO Currency Code"">All</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ACCEPT")>
        Accept

        ''' <summary>
        ''' Item19 is at position 20 while its code is "19", so the integer and the code differ by
        ''' one. A stored 19 would read back as Accept. This is a worked case of why the position
        ''' and the numeric code must never be swapped for one another.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Business-to-customer Direct Debit</Info> <Info title=""Definition"">Transaction is related to a business-to-customer direct debit (CSB19).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">ES</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic ES</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("19")>
        Item19

        ''' <summary>
        ''' Item58 and Item19 share every scheme field and differ only in Name, Definition and code.
        ''' Code that tells them apart must use the member or its XmlEnum text, not the Payment
        ''' System or category fields.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Business-to-business Direct Debit</Info> <Info title=""Definition"">Transaction is related to a business-to-business direct debit (CSB58).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">ES</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic ES</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("58")>
        Item58

        ''' <summary>
        ''' Several Descriptions contain non-ASCII characters, such as accented letters and curly
        ''' quotes. The file must stay in a Unicode encoding or these strings are corrupted.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Pre-authorised Direct Debit Ordinaire (Normal clearing / 4 Day)</Info> <Info title=""Definition"">Transaction is related to a direct debit that is pre authorised (Avis de Prélèvement).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">FR</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic FR</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("08")>
        Item08

        ''' <summary>
        ''' Item60's category reads "Other" with a capital letter, while earlier members use
        ''' "other". An ordinal comparison treats these as different values, so grouping by category
        ''' needs a case-insensitive compare. Its Definition also does not begin with "Transaction
        ''' is related to", unlike most members.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Recovered Bill of Exchange or Promissory Note</Info> <Info title=""Definition"">LCR - Lettre de Change Relevé (Recovered Bill of Exchange) and BOR - Billet à Orde Relevé (Promissory Note)</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">FR</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic FR</Info> <Info title=""DD/CT/ Both/ Other"">Other</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("60")>
        Item60

        ''' <summary>
        ''' Item85 shares its country, currency, scheme and category fields with Item08 and Item89.
        ''' Its Definition begins with the same words as Item89's, so a lookup by Definition prefix
        ''' matches both. Only the code tells them apart.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Pre-authorised Direct Debit Accéléré (Accelerated clearing / 2 Day)Ordinaire (Normal clearing / 4 Day)</Info> <Info title=""Definition"">Transaction is related to an urgent direct debit that is pre authorised (Avis de Prélèvement accéléré).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">FR</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic FR</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("85")>
        Item85

        ''' <summary>
        ''' Item89 is position 25. Enum.Parse("89") gives the number 89, above the highest position,
        ''' 81, so Enum.IsDefined returns False for it. The result is a value with no member, and
        ''' XmlSerializer cannot write it.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Pre-authorised Direct Debit Vérifié (Verified clearing)</Info> <Info title=""Definition"">Transaction is related to an urgent direct debit that is pre authorised (Avis de Prélèvement vérifié).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">FR</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic FR</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("89")>
        Item89

        ''' <summary>
        ''' This Name differs from the Names of Item82 and Item05 only in letter case. A
        ''' case-sensitive Name lookup for the lower-case form finds only this member, while a
        ''' case-insensitive one finds all three. Its Payment System also carries a leading space.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Non-pre authorised direct debit</Info> <Info title=""Definition"">Transaction is related to a non-pre authorised collection (RIBA).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">IT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System""> Domestic IT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RIBA")>
        Riba

        ''' <summary>
        ''' Rido and Ridv share every field except Name, Definition and code. For alphabetic codes,
        ''' Enum.Parse with ignoreCase True turns "RIDO" into Rido. The same path fails for numeric
        ''' codes, because "82" is read as a number, not as the name Item82.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Pre authorised revocable Direct Debit</Info> <Info title=""Definition"">Transaction is related to a direct debit that is pre authorised and revocable (RID Ordinario).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">IT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic IT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RIDO")>
        Rido

        ''' <summary>
        ''' Building file text from ToString().ToUpperInvariant() gives "RIDV" here and "CR1AMIPM"
        ''' for Cr1Amipm. It gives "ITEM0000" for Item0000, though, which is not a listed code. Only
        ''' the XmlEnum attribute reliably holds the text to write.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Pre authorised revocable urgent Direct Debit</Info> <Info title=""Definition"">Transaction is related to an urgent direct debit that is pre authorised and revocable (RID Veloce).</Info> <Info title=""Origin/Requester"">CR0060/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">IT</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Domestic IT</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RIDV")>
        Ridv

        ''' <summary>
        ''' "0000" must stay four characters long. Trimming it to "0", or passing it through an
        ''' integer, gives a value this enum does not accept.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Business Payment</Info> <Info title=""Definition"">Transaction is related to business payment</Info> <Info title=""Origin/Requester"">4Q2010 Code Eval CR0055. Dutch Bankers Assoc</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">6 Dec 2010</Info> <Info title=""Introduced Date"">6 Dec 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0000")>
        Item0000

        ''' <summary>
        ''' The Description holds "&amp;amp;" as literal characters. It only becomes "&amp;" if the
        ''' string is parsed as markup; code that shows the raw string displays the entity text.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Payments via Internet owned by Currence</Info> <Info title=""Definition"">Transaction is related to payments via internet owned by Currence.</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval CR0012. Dutch Bankers Assoc &amp; Currence</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("IDEAL")>
        Ideal

        ''' <summary>
        ''' Nldo and Nlup have the same Definition text, and their categories differ ("Both" here,
        ''' "DD" on Nlup). A search by Definition returns both members, so the code or the member
        ''' must decide which one is meant.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Dutch Domestic Bulk Payment</Info> <Info title=""Definition"">Transaction is related to a Domestic payment initiated by PAIN.001</Info> <Info title=""Origin/Requester"">Netherlands/Pieter Smit</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("NLDO")>
        Nldo

        ''' <summary>
        ''' None of the NL members carries a "Corp2Bk, Bk2Bk, or Both" entry. A filter on that field
        ''' that treats a missing entry as a non-match excludes every NL member at once.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Direct debit initiated by the government with special conditions</Info> <Info title=""Definition"">Transaction is related to direct debit scheme owned by the NVB</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval CR0012. Dutch Bankers Assoc &amp; Currence</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("NLGOV")>
        Nlgov

        ''' <summary>
        ''' Status reads "New" here. Elsewhere it also reads "Definition clarified", "Definition
        ''' updated" or "Replaced by DDFA". Code that treats anything other than "New" as withdrawn
        ''' would mislabel the clarified and updated members, which remain ordinary entries.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Dutch Urgent Payment</Info> <Info title=""Definition"">Transaction is related to a Domestic payment initiated by PAIN.001</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval CR0012. Dutch Bankers Assoc &amp; Currence</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("NLUP")>
        Nlup

        ''' <summary>
        ''' The Definition uses curly single quotes. They are not special characters in markup, so
        ''' parsing keeps them as they are, unlike "&amp;amp;amp;", which turns into "&amp;amp;". A
        ''' search typed with straight quotes will not match them.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Payments via Standaard Digitale Nota</Info> <Info title=""Definition"">Transaction is related to payments via a ‘Standaard Digitale Nota’ InvoiceAcceptgiro payment.</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval CR0012. Dutch Bankers Assoc &amp; Currence</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SDN")>
        Sdn

        ''' <summary>
        ''' Item0002 begins a run of NL members with four-digit codes. Enum.Parse("0002") gives 2,
        ''' which is Item82, so numeric parsing of these codes lands on an unrelated member without
        ''' any error.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Standing Order</Info> <Info title=""Definition"">Transaction is related to standing order.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0002")>
        Item0002

        ''' <summary>
        ''' Only the four-digit form "0090" is listed. If the code passes through a number it
        ''' becomes "90", which no member has, so Deserialize throws. Leading zeros are part of
        ''' every four-digit code here.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Mass Payment Beneficiary</Info> <Info title=""Definition"">Transaction is related to mass payment beneficiary.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0090")>
        Item0090

        ''' <summary>
        ''' Item0090, Item0091 and Item0092 have identical Origin, Status, Region, Country,
        ''' Currency, Payment System and category fields. Only the Name, the Definition and the
        ''' final digit of the code separate them.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Mass Payment Ours</Info> <Info title=""Definition"">Transaction is related to mass payment ours.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0091")>
        Item0091

        ''' <summary>
        ''' If "0092" goes through an integer it comes back as "92". That is not a listed code, so
        ''' the mistake shows up as a deserialization error rather than a wrong member. Item0000's
        ''' "0" case, covered above, fails in the same way.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Mass Payment Shared</Info> <Info title=""Definition"">Transaction is related to mass payment shared.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0092")>
        Item0092

        ''' <summary>
        ''' The category field changes within the four-digit run: 0002, 0090, 0091, 0092 and 0220
        ''' read CT, and 0221 through 0227 read DD. A debit-or-credit decision cannot be made from
        ''' the numeric range of the code.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Standing Authorisation General</Info> <Info title=""Definition"">Transaction is related to standing authorisation general.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0220")>
        Item0220

        ''' <summary>
        ''' Whether an authorisation is standing or one-off is stated only in the Name; no field
        ''' records it. The "One-off" and "Standing" Names are mixed together across 0220 to 0227.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">One-off Authorisation</Info> <Info title=""Definition"">Transaction is related to one-off authorisation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0221")>
        Item0221

        ''' <summary>
        ''' The underlying type is Integer by default, so CInt(Item0222) or Convert.ToInt32 yields
        ''' 41, its position, not 222. Any value stored as a number reflects declaration order and
        ''' says nothing about the code.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Standing Authorisation Companies</Info> <Info title=""Definition"">Transaction is related to standing authorisation companies.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0222")>
        Item0222

        ''' <summary>
        ''' A prefix search on "Standing Authorisation" matches Item0220, Item0222, Item0223 and
        ''' Item0227. Names in this run differ only in their trailing words, so an exact match is
        ''' needed to pick a single member.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Standing Authorisation Lotteries</Info> <Info title=""Definition"">Transaction is related to standing authorisation lotteries.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0223")>
        Item0223

        ''' <summary>
        ''' A prefix search on "One-off Authorisation" matches Item0221, Item0224, Item0225 and
        ''' Item0226. This mirrors the standing-authorisation group, and the two groups are
        ''' interleaved by code.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">One-off Authorisation Charities</Info> <Info title=""Definition"">Transaction is related to one-off authorisation charities.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0224")>
        Item0224

        ''' <summary>
        ''' Enum.IsDefined with the integer 44 returns True for this member. With the string "0225"
        ''' it returns False, because a string argument is checked against member names and this
        ''' member's name is "Item0225".
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">One-off Authorisation Tuition Fees</Info> <Info title=""Definition"">Transaction is related to one-off authorisation tuition fees.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0225")>
        Item0225

        ''' <summary>
        ''' Item0002 to Item0227 share Origin, Region, Country, Currency and Payment System. Only
        ''' Name, Definition, category and code vary, so those are the fields that carry meaning
        ''' within this group.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">One-off Authorisation Construction Industry</Info> <Info title=""Definition"">Transaction is related to one-off authorisation construction industry.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0226")>
        Item0226

        ''' <summary>
        ''' Item0227's Name begins with the whole Name of Item0222. A StartsWith or Contains match
        ''' on "Standing Authorisation Companies" returns both, so only an exact equality picks
        ''' Item0222 alone.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Standing Authorisation Companies Without Debtor Revocation Right</Info> <Info title=""Definition"">Transaction is related to standing authorisation companies without debtor revocation right.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0227")>
        Item0227

        ''' <summary>
        ''' Item0001 is declared after Item0227, so its position is 47 while Item0002 is 35.
        ''' Declaration order is not code order; sorting members by value does not sort their codes.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Converted (Bank) Payment</Info> <Info title=""Definition"">Transaction is related to converted (bank) payment. Conversion of physical instrument to electonric form for transmission to the paying bank and where the original paper document does not continue in the clearing process.The instrument rules change upon conversion.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition clarified</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">NL</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">CSS (Equens Clearing &amp; Settlement System)</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("0001")>
        Item0001

        ''' <summary>
        ''' The "ISO Country Code" field here holds "SEPA", and elsewhere "Global", rather than a
        ''' two-letter country code. A filter on that field must allow these values.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Overnight</Info> <Info title=""Definition"">Transaction is related to overnight clearing.</Info> <Info title=""Origin/Requester"">CGI-4Q2010 CR0053</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">December 2010</Info> <Info title=""Introduced Date"">December 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Corporate banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ONCL")>
        Oncl

        ''' <summary>
        ''' Oncl and Sdcl share every field except Name, Definition and code. Their "B2B" in the
        ''' Corp2Bk field is a field value only and is unrelated to the member B2B below, whose file
        ''' text is also "B2B".
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Same Day</Info> <Info title=""Definition"">Transaction is related to same day clearing.</Info> <Info title=""Origin/Requester"">CGI-4Q2010 CR0053</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">December 2010</Info> <Info title=""Introduced Date"">December 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">Corporate banking</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SDCL")>
        Sdcl

        ''' <summary>
        ''' This is the only member without an XmlEnum attribute, so XmlSerializer writes and
        ''' expects the member name itself, "B2B". Renaming this member changes the value in the
        ''' file; renaming any other member does not.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">SEPA Business to Business Direct Debit</Info> <Info title=""Definition"">Transaction is related to SEPA business to business direct debit.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        B2B

        ''' <summary>
        ''' "B2BAMIPM" starts with "B2B", which is the whole file text of the member above. A prefix
        ''' comparison on "B2B" matches both members, so codes must be compared for exact equality.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">SEPA B2B Direct Debit AMI</Info> <Info title=""Definition"">SEPA B2B Direct Debit AMI based on a paper mandate</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0149</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("B2BAMIPM")>
        B2Bamipm

        ''' <summary>
        ''' "COR1" and "CORE" differ only in their last character, a digit 1 against a letter E.
        ''' Both are valid, so a misread character loads the other member with no error.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">SEPA Direct Debit - 1 Day Settlement</Info> <Info title=""Definition"">Optional shorter time cycle (D-1) for SEPA Core Direct Debit</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0148</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("COR1")>
        Cor1

        ''' <summary>
        ''' B2BAMIPM, CORAMIPM, CR1AMIPM and FADAMIPM all end in "AMIPM", so an EndsWith test on the
        ''' file text finds all four. Their member names are cased differently (B2Bamipm, Coramipm,
        ''' Cr1Amipm, Fadamipm), so a test on member names must ignore case.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">SEPA Core Direct Debit AMI</Info> <Info title=""Definition"">SEPA Core Direct Debit AMI based on a paper mandate</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0149</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CORAMIPM")>
        Coramipm

        ''' <summary>
        ''' Among the SEPA direct-debit members, only Core carries a Corp2Bk entry of "Both". Ddfa
        ''' and Ddnr carry "B2B", and the others carry none, so filtering on that field keeps just
        ''' three of them.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">SEPA Direct Debit - Core</Info> <Info title=""Definition"">Transaction is related to SEPA direct debit -core.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CORE")>
        Core

        ''' <summary>
        ''' "CR1AMIPM" is not "COR1" with a suffix added; the O is absent. Building the code by
        ''' appending "AMIPM" to Cor1's text gives "COR1AMIPM", which this enum rejects when the
        ''' file is read.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">SEPA Core D-1 Direct Debit AMI</Info> <Info title=""Definition"">Optional shorter time cycle (D-1) for SEPA Core Direct Debit AMI based on a paper mandate</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0149</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CR1AMIPM")>
        Cr1Amipm

        ''' <summary>
        ''' Ddnr's Status names this code as its replacement, but no attribute or method links the
        ''' two members. A reader that wants to treat DDNR as DDFA has to map it explicitly itself.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">DirectDebitFixedAmount</Info> <Info title=""Definition"">SEPA Fixed Amount Direct Debit</Info> <Info title=""Origin/Requester"">EPC-1Q2010 CR0016</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DDFA")>
        Ddfa

        ''' <summary>
        ''' The Status says DDNR was replaced by DDFA. While the member stays in the list, files
        ''' that carry DDNR still load; removing it makes those files fail to deserialize.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">CoreNoRefund</Info> <Info title=""Definition"">SEPA Core Direct Debit with ‘no refund’ option</Info> <Info title=""Origin/Requester"">EPC-4Q2009 CR0005</Info> <Info title=""Status"">Replaced by DDFA</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">January 2010</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DDNR")>
        Ddnr

        ''' <summary>
        ''' Fadamipm is at position 58, right after Ddnr at 57. Removing Ddnr would shift Fadamipm
        ''' and every later member down by one, changing any integer stored for them.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">SEPA FA Direct Debit AMI</Info> <Info title=""Definition"">SEPA Fixed Amount Direct Debit AMI based on a paper mandate</Info> <Info title=""Origin/Requester"">EPC-3Q2011 CR0149</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">EMEA</Info> <Info title=""ISO Country Code"">SEPA</Info> <Info title=""ISO Currency Code"">EUR</Info> <Info title=""Payment System"">PEACH</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("FADAMIPM")>
        Fadamipm

        ''' <summary>
        ''' The category field here is a comma list, "DD, CT and CPAR", and Region reads "Global".
        ''' Code that splits categories on commas gets several values for this member and one for
        ''' most others.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Cash Concentration Intragroup</Info> <Info title=""Definition"">Transaction is related to an intra-group bank initiated cash management payment</Info> <Info title=""Origin/Requester"">GSBA-3Q2011 CR0150</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2 December 2011</Info> <Info title=""Introduced Date"">2 December 2011</Info> <Info title=""Region"">Global</Info> <Info title=""ISO Country Code"">Global</Info> <Info title=""ISO Currency Code"">All</Info> <Info title=""Payment System"">All</Info> <Info title=""DD/CT/ Both/ Other"">DD, CT and CPAR</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CCI")>
        Cci

        ''' <summary>
        ''' From Btr to the end, every member has Country US and Currency USD, and Region switches
        ''' from EMEA to WHEM. An EMEA filter therefore leaves out all 22 remaining members.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Bank Transfer</Info> <Info title=""Definition"">Transaction is related to a bank transfer.</Info> <Info title=""Origin/Requester"">FED-2Q2011 CR0073</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">31 August 2011</Info> <Info title=""Introduced Date"">31 August 2011</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("BTR")>
        Btr

        ''' <summary>
        ''' The Payment System field splits the US members into two blocks of eleven: Btr through
        ''' Svc share one value, and Arc through Web share another.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Check Same Day Settlement Wire</Info> <Info title=""Definition"">Transaction is related to check same day settlement wire.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CKS")>
        Cks

        ''' <summary>
        ''' Ctr's Name, "Customer Transfer", is a prefix of this Name. A StartsWith search returns
        ''' both members, so an exact match is needed to pick one.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Customer Transfer Plus</Info> <Info title=""Definition"">Transaction is related to a customer transfer, which may include information related to a cover payment or extended remittance information.</Info> <Info title=""Origin/Requester"">FED-2Q2011 CR0073</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">31 August 2011</Info> <Info title=""Introduced Date"">31 August 2011</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CTP")>
        Ctp

        ''' <summary>
        ''' Enum.Parse with ignoreCase True turns "ctr" into Ctr, but XmlSerializer rejects "ctr" in
        ''' a file. The two paths accept different inputs, so a value that parses in code can still
        ''' fail on load.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Customer Transfer</Info> <Info title=""Definition"">Transaction is related to customer transfer.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CTR")>
        Ctr

        ''' <summary>
        ''' The Name uses a curly apostrophe in "Sender’s", while the Definition uses a straight one
        ''' in "sender's". A text search written with one form will not find the other.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Deposit to Sender’s Account</Info> <Info title=""Definition"">Transaction is related to deposit to sender's account.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DEP")>
        Dep

        ''' <summary>
        ''' Drb and Drc have the category "Request for credit", which is neither DD, CT, Both nor
        ''' other. A switch over the known category values needs a default branch to handle it.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Bank-to-Bank Drawdown Request or Response (Non-value)</Info> <Info title=""Definition"">Transaction is related to bank-to-bank drawdown request or response (non-value)</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">Request for credit</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DRB")>
        Drb

        ''' <summary>
        ''' Drc's Status reads "Definition updated" and its Status Date differs from its Introduced
        ''' Date. The Status Date is therefore not the date a code was added; the Introduced Date
        ''' field holds that.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Customer or Corporate Drawdown Request or Response (Non-value)</Info> <Info title=""Definition"">Transaction is related to customer or corporate drawdown request or response (non-value).</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">Request for credit</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DRC")>
        Drc

        ''' <summary>
        ''' A search for "Drawdown Request" in the Names returns Drb, Drc and Drw. Drw's category is
        ''' "other", while the other two read "Request for credit".
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Drawdown Response (Value) to Honor a Drawdown Request</Info> <Info title=""Definition"">Transaction is related to drawdown response (value) to honor a drawdown request.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">other</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DRW")>
        Drw

        ''' <summary>
        ''' Ffr and Ffs share every field except Name, Definition and code, and their codes differ
        ''' only in the last letter. Both are valid, so one can silently stand in for the other.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Fed Funds Returned</Info> <Info title=""Definition"">Transaction is related to Fed funds returned.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("FFR")>
        Ffr

        ''' <summary>
        ''' Enum.GetName for 69 returns "Ffs", not the file text "FFS". For 82 it returns Nothing,
        ''' because 81 is the highest position in use.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Fed Funds Sold</Info> <Info title=""Definition"">Transaction is related to Fed funds sold.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("FFS")>
        Ffs

        ''' <summary>
        ''' The category field repeats the member's Name, "Non-value Service Message", rather than
        ''' using a shared label. Grouping by category puts this member in a group of its own.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Non-Value Service Message</Info> <Info title=""Definition"">Transaction is related to non-value service message.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">Fedwire</Info> <Info title=""DD/CT/ Both/ Other"">Non-value Service Message</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">B2B</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SVC")>
        Svc

        ''' <summary>
        ''' Arc begins the second US block. All eleven members from here to Web carry Corp2Bk
        ''' "Both", while all eleven in the previous block carry "B2B".
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Accounts Receivable Check</Info> <Info title=""Definition"">Transaction is related to accounts receivable check.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ARC")>
        Arc

        ''' <summary>
        ''' The category "Both plus prenote." ends with a period and appears on Ccd, Ctx and Ppd. An
        ''' exact match on "Both" misses these three; the Name here also ends with a period.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Cash Concentration or Disbursement Corporate counterparty.</Info> <Info title=""Definition"">Transaction is related to cash concentration or disbursement corporate counterparty.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">Both plus prenote.</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CCD")>
        Ccd

        ''' <summary>
        ''' Cie's Definition does not start with "Transaction is related to", and neither do several
        ''' SEPA and FR Definitions. A parser that strips that opening phrase must allow for it
        ''' being absent.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Customer Initiated Entry</Info> <Info title=""Definition"">A credit entry initiated by or on behalf of the holder of a consumer account</Info> <Info title=""Origin/Requester"">1Q2010 Code Eval, CR0011. Bank of America Merrill Lynch</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">August 2010</Info> <Info title=""Introduced Date"">August 2010</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CIE")>
        Cie

        ''' <summary>
        ''' "CTX" sits in the second US block, while "CTP" and "CTR" sit in the first. Codes that
        ''' share a prefix do not share a scheme, so the Payment System field, not the code text,
        ''' separates them.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Corporate Trade Exchange</Info> <Info title=""Definition"">Transaction is related to corporate trade exchange.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">Both plus prenote.</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CTX")>
        Ctx

        ''' <summary>
        ''' The category here is exactly "Both", unlike the "Both plus prenote." on Ccd, Ctx and
        ''' Ppd. An equality test on "Both" keeps this member and drops those three.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">International ACH</Info> <Info title=""Definition"">Transaction is related to international ACH.</Info> <Info title=""Origin/Requester"">US NACHA/Mary Miller</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">Both</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("IAT")>
        Iat

        ''' <summary>
        ''' "POP" and "POS" differ only in the last letter, and both are listed. A misread letter
        ''' loads the other member without any error.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Point-Of-Purchase</Info> <Info title=""Definition"">Transaction is related to point-of-purchase.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("POP")>
        Pop

        ''' <summary>
        ''' Pos and Pop share every field except Name, Definition and code. Enum.Parse("POS")
        ''' without ignoreCase fails, because the member name is "Pos", even though "POS" is what
        ''' the file contains.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Point-Of-Sale</Info> <Info title=""Definition"">Transaction is related to point-of-sale.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("POS")>
        Pos

        ''' <summary>
        ''' The Name contains an inner period, "Deposit. Consumer counterparty.", and Ccd's Name
        ''' ends in one. Name fields are not always single phrases without punctuation, so splitting
        ''' them on periods breaks them apart.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Prearranged Payment or Deposit. Consumer counterparty.</Info> <Info title=""Definition"">Transaction is related to prearranged payment or deposit consumer counterparty.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">Both plus prenote.</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("PPD")>
        Ppd

        ''' <summary>
        ''' Rck's category is CT, while its neighbours Pop, Pos, Tel and Web read DD. Nothing in the
        ''' type groups members by category, so the category must be read from each Description.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Re-presented Check Entry</Info> <Info title=""Definition"">Transaction is related to re-presented check entry.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">CT</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RCK")>
        Rck

        ''' <summary>
        ''' Tel and Web share every field except Name, Definition and code. Both are DD, and both
        ''' carry Corp2Bk "Both".
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Telephone Initiated Entry</Info> <Info title=""Definition"">Transaction is related to telephone initiated entry.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("TEL")>
        Tel

        ''' <summary>
        ''' Web is the last member, at position 81; the 82 members fill positions 0 to 81. The
        ''' default value of the type is 0, so an unset variable or field of this type holds Chn,
        ''' and XmlSerializer writes "CHN" for it. A member appended after Web would take 82 and
        ''' leave every existing position unchanged.
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Internet Initiated Entry</Info> <Info title=""Definition"">Transaction is related to internet initiated entry.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Region"">WHEM</Info> <Info title=""ISO Country Code"">US</Info> <Info title=""ISO Currency Code"">USD</Info> <Info title=""Payment System"">NACHA</Info> <Info title=""DD/CT/ Both/ Other"">DD</Info> <Info title=""Corp2Bk, Bk2Bk, or Both"">Both</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("WEB")>
        Web
    End Enum

End Namespace
