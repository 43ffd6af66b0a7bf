' Defines the payment purpose codes that a payment initiation document in this XML namespace can
' carry, as one Integer-backed enumeration that the .NET XmlSerializer reads and writes as
' four-letter tokens. Each member pairs an XmlEnumAttribute, which fixes the exact text written to
' and accepted from XML, with a DescriptionAttribute holding markup fragments for name,
' definition, origin, status and classification that code can read through reflection. The XmlType
' attribute binds the type to the schema type name AT_ExternalPurpose1Code in the given namespace,
' so the serializer matches it by both name and namespace. No member stands for none or unset, and
' the integer 0 is itself a real purpose code.
Namespace pain_001_001_03_003
''' <summary>
''' Declaration order, not the token, fixes each integer: VB numbers members from 0 upward, so Mtup
''' is 0, Acct is 1 and Wter, the last of the 130 members, is 129. Apart from Mtup, which is placed
''' first, the members follow the alphabetical order of their tokens. Inserting or moving a member
''' shifts the integer of every member after it. XML output is unaffected, because XmlSerializer
''' writes tokens, but any stored or compared integer changes. The classification groups are
''' scattered across the numbering, so no integer range selects a group.
''' </summary>
<System.SerializableAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.Xml.Serialization.XmlTypeAttribute("AT_ExternalPurpose1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
Public Enum AtExternalPurpose1Code As Integer

    ''' <summary>
    ''' Mtup has the value 0, so it is the default of this type. A field, local or array element of
    ''' AtExternalPurpose1Code that is never assigned holds Mtup, and XmlSerializer writes it as
    ''' MTUP instead of omitting it. It is one of six members classified Card Settlement, with Cdcb,
    ''' Cdcd, Cdcs, Cdoc and Cdqc.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("MTUP"),
     System.ComponentModel.Description("<Info title=""Name"">Mobile Top Up</Info> <Info title=""Definition"">A Service that is first reserving money from a card account and then is loading a prepaid mobile phone amount by this amount.</Info> " &
                                       "<Info title=""Origin/Requester"">CR0153/Berlin Group</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> " &
                                       "<Info title=""Classification1"">Card Settlement</Info>")>
    Mtup

    ''' <summary>
    ''' Acct has the value 1 only because Mtup comes before it; from here on the members run in
    ''' alphabetical token order. XmlSerializer maps the element text ACCT to this member and back,
    ''' and the match is exact and case-sensitive, so text such as acct fails deserialization.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ACCT"),
     System.ComponentModel.Description("<Info title=""Name"">AccountManagement</Info> <Info title=""Definition"">Transaction moves funds between 2 accounts of same account holder at the same bank.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Cash Mgmt</Info>")>
    Acct

    ''' <summary>
    ''' Admg has the value 2 and the token ADMG. The Description string holds several sibling Info
    ''' elements with no common root. Code that parses it as an XML document must first wrap it in
    ''' an outer element, while code that only displays it can use the raw string.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ADMG"),
     System.ComponentModel.Description("<Info title=""Name"">AdministrativeManagement</Info> <Info title=""Definition"">Transaction is related to a payment associated with administrative management.</Info> " &
                                       "<Info title=""Origin/Requester"">CR0155/CGI Group</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Admg

    ''' <summary>
    ''' Adva has the value 3 and the token ADVA. Enum.ToString returns the member name Adva, not the
    ''' wire token, so code that needs the token for display, logging or lookups must read the
    ''' XmlEnumAttribute, as the serializer does.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ADVA"),
     System.ComponentModel.Description("<Info title=""Name"">AdvancePayment</Info> <Info title=""Definition"">Transaction is an advance payment.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Adva

    ''' <summary>
    ''' Agrt has the value 4 and the token AGRT. Its Status entry reads Definition updated rather
    ''' than New. Nothing in this type acts on that text; it matters only to code that reads the
    ''' DescriptionAttribute.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("AGRT"),
     System.ComponentModel.Description("<Info title=""Name"">AgriculturalTransfer</Info> <Info title=""Definition"">Transaction is related to the agricultural domain.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Agrt

    ''' <summary>
    ''' Airb has the value 5 and the token AIRB. It is one of the four Transport members, with Busb
    ''' (16), Ferb (50) and Rlwy (109). Because alphabetical order scatters them, transport
    ''' filtering must read the Classification1 entry or use an explicit list, not an integer range.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("AIRB"),
     System.ComponentModel.Description("<Info title=""Name"">Air</Info> <Info title=""Definition"">Transaction is a payment for air transport related business.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Transport</Info>")>
    Airb

    ''' <summary>
    ''' Almy has the value 6 and the token ALMY. Its classification is written Salary &amp;amp;
    ''' Benefits because the description is markup: an XML parser yields a plain ampersand, while
    ''' the raw attribute string keeps the entity text. Fifteen members carry this classification.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ALMY"),
     System.ComponentModel.Description("<Info title=""Name"">AlimonyPayment</Info> <Info title=""Definition"">Transaction is the payment of alimony.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Almy

    ''' <summary>
    ''' Anni has the value 7 and the token ANNI. It heads the ten Investment members, with Cmdt,
    ''' Deri, Divd, Frex, Hedg, Prme, Savg, Secu and Trea. Their integers range from 7 to 123 with
    ''' gaps, so group membership cannot be derived from the value.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ANNI"),
     System.ComponentModel.Description("<Info title=""Name"">Annuity</Info> <Info title=""Definition"">Transaction settles annuity related to credit, insurance, investments, other.n</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Investment</Info>")>
    Anni

    ''' <summary>
    ''' Ants has the value 8 and the token ANTS. It is the first of the eleven Medical members; the
    ''' others are Cvcf, Dmeq, Dnts, Hltc, Hlti, Hspc, Icrf, Ltcf, Mdcs and View.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ANTS"),
     System.ComponentModel.Description("<Info title=""Name"">AnesthesiaServices</Info> <Info title=""Definition"">Transaction is a payment for anesthesia services.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Medical</Info>")>
    Ants

    ''' <summary>
    ''' Aren has the value 9 and the token AREN. ANTS sorts before AREN because N precedes R, which
    ''' is why Ants is 8 and Aren is 9; the numbering reflects spelling, not any relation between
    ''' the purposes.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("AREN"),
     System.ComponentModel.Description("<Info title=""Name"">Accounts Receivables Entry</Info> <Info title=""Definition"">Transaction is related to a payment associated with an Account Receivable Entry</Info> " &
                                       "<Info title=""Origin/Requester"">US NACHA/Mary Sample</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Aren

    ''' <summary>
    ''' Bech has the value 10 and the token BECH. It and Bene (11) are adjacent Salary &amp;
    ''' Benefits members, but Bexp (12), which follows them, is Commercial, so neighbouring integers
    ''' do not imply a shared classification.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("BECH"),
     System.ComponentModel.Description("<Info title=""Name"">ChildBenefit</Info> <Info title=""Definition"">Transaction is related to a payment made to assist parent/guardian to maintain child.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Bech

    ''' <summary>
    ''' Bene has the value 11 and the token BENE. Deserializing BENE yields this member only when
    ''' the text matches exactly; surrounding whitespace or lower case makes XmlSerializer fail
    ''' instead of falling back to a default.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("BENE"),
     System.ComponentModel.Description("<Info title=""Name"">UnemploymentDisabilityBenefit</Info> <Info title=""Definition"">Transaction is related to a payment to a person who is unemployed/disabled.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Bene

    ''' <summary>
    ''' Bexp has the value 12 and the token BEXP. It is one of the sixteen Commercial members, the
    ''' second-largest classification after General, which has twenty-seven.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("BEXP"),
     System.ComponentModel.Description("<Info title=""Name"">BusinessExpenses</Info> <Info title=""Definition"">Transaction is related to a payment of business expenses.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Bexp

    ''' <summary>
    ''' Bldm has the value 13 and the token BLDM. It is classified General, the largest group of
    ''' all. Several General members, such as Othr and Nows, differ only in their definitions, so
    ''' choosing between them is a business decision the enumeration does not enforce.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("BLDM"),
     System.ComponentModel.Description("<Info title=""Name"">BuildingMaintenance</Info> <Info title=""Definition"">Transaction is related to a payment associated with building maintenance.</Info> " &
                                       "<Info title=""Origin/Requester"">CR0155/CGI Group</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Bldm

    ''' <summary>
    ''' Boce has the value 14 and the token BOCE. It is one of several entry-type members, with
    ''' Aren, Pope, Rcke, Teli and Webi, that share an origin entry in their descriptions, yet their
    ''' classifications differ between Commercial and General.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("BOCE"),
     System.ComponentModel.Description("<Info title=""Name"">Back Office Conversion Entry</Info> <Info title=""Definition"">Transaction is related to a payment associated with a Back Office Conversion Entry</Info> " &
                                       "<Info title=""Origin/Requester"">US NACHA/Mary Sample</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Boce

    ''' <summary>
    ''' Bonu has the value 15 and the token BONU. It is a Salary &amp; Benefits member like Sala
    ''' (111) and Comm (33), and sits apart from them in the numbering only because of alphabetical
    ''' placement.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("BONU"),
     System.ComponentModel.Description("<Info title=""Name"">BonusPayment.</Info> <Info title=""Definition"">Transaction is related to payment of a bonus.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Bonu

    ''' <summary>
    ''' Busb has the value 16 and the token BUSB. It is the second of the four Transport members,
    ''' after Airb (5) and before Ferb (50) and Rlwy (109).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("BUSB"),
     System.ComponentModel.Description("<Info title=""Name"">Bus</Info> <Info title=""Definition"">Transaction is a payment for bus transport related business.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Transport</Info>")>
    Busb

    ''' <summary>
    ''' Cash has the value 17 and the token CASH. It is one of the eight Cash Mgmt members: Acct,
    ''' Cash, Coll, Csdb, Dept, Intc, Lima and Nett.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CASH"),
     System.ComponentModel.Description("<Info title=""Name"">CashManagementTransfer</Info> <Info title=""Definition"">Transaction is a general cash management instruction.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Cash Mgmt</Info>")>
    Cash

    ''' <summary>
    ''' Cbff has the value 18 and the token CBFF. Its origin entry names an initial internal code
    ''' list rather than the external list most members cite; nothing in this code depends on that
    ''' difference.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CBFF"),
     System.ComponentModel.Description("<Info title=""Name"">CapitalBuilding</Info> <Info title=""Definition"">Transaction is related to capital building fringe fortune, ie capital building for retirement.</Info> " &
                                       "<Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Cbff

    ''' <summary>
    ''' Cbtv has the value 19 and the token CBTV. It is the first of the nine Utilities members:
    ''' Cbtv, Elec, Enrg, Gasb, Nwch, Nwcm, Otlc, Phon and Wter.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CBTV"),
     System.ComponentModel.Description("<Info title=""Name"">CableTVBill</Info> <Info title=""Definition"">Transaction is related to a payment of cable TV bill.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Utilities</Info>")>
    Cbtv

    ''' <summary>
    ''' Ccrd has the value 20 and the token CCRD. Ccrd and Cdbl (21) both concern credit cards but
    ''' are distinct tokens with distinct integers, and a document round-trips whichever one was
    ''' written without merging them.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CCRD"),
     System.ComponentModel.Description("<Info title=""Name"">CreditCardPayment</Info> <Info title=""Definition"">Transaction is related to a payment of credit card account.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Ccrd

    ''' <summary>
    ''' The brackets in [Cdbl] escape the identifier because CDbl is a VB keyword. The member's name
    ''' is still Cdbl, with the value 21 and the token CDBL, and qualified references such as
    ''' AtExternalPurpose1Code.Cdbl need no brackets.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CDBL"),
     System.ComponentModel.Description("<Info title=""Name"">CreditCardBill</Info> <Info title=""Definition"">Transaction is related to a payment of credit card bill.</Info> " &
                                       "<Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    [Cdbl]

    ''' <summary>
    ''' Cdcb has the value 22 and the token CDCB. With Cdcd, Cdcs, Cdoc and Cdqc it forms a run of
    ''' five consecutive Card Settlement members (22 to 26); Mtup (0) is the sixth member of that
    ''' group and lies outside the run.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CDCB"),
     System.ComponentModel.Description("<Info title=""Name"">CardPayment with CashBack</Info> <Info title=""Definition"">Purchase of Goods and Services with additional Cash disbursement at the POI (Cashback)</Info> " &
                                       "<Info title=""Origin/Requester"">Berlin Group</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">January 2010</Info> <Info title=""Introduced Date"">January 2010</Info> " &
                                       "<Info title=""Classification1"">Card Settlement</Info>")>
    Cdcb

    ''' <summary>
    ''' Cdcd has the value 23 and the token CDCD. Its Name entry, CashDisbursement, is identical to
    ''' the one on Csdb (37), so the description name cannot serve as a unique key; the token or the
    ''' member must be used instead.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CDCD"),
     System.ComponentModel.Description("<Info title=""Name"">CashDisbursement</Info> <Info title=""Definition"">ATM Cash Withdrawal in an unattended or Cash Advance in an attended environment (POI or bank counter)</Info> " &
                                       "<Info title=""Origin/Requester"">Berlin Group</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">January 2010</Info> <Info title=""Introduced Date"">January 2010</Info> " &
                                       "<Info title=""Classification1"">Card Settlement</Info>")>
    Cdcd

    ''' <summary>
    ''' Cdcs has the value 24 and the token CDCS. It differs from Cdcd only in its last letter, so a
    ''' mistyped token can deserialize to a different valid code without any error.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CDCS"),
     System.ComponentModel.Description("<Info title=""Name"">Cash Disbursement with Surcharging</Info> <Info title=""Definition"">ATM Cash Withdrawal in an unattended or Cash Advance in an attended environment (POI or bank counter) with surcharging.</Info> " &
                                       "<Info title=""Origin/Requester"">CR0153/Berlin Group</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> " &
                                       "<Info title=""Classification1"">Card Settlement</Info>")>
    Cdcs

    ''' <summary>
    ''' Cdoc has the value 25 and the token CDOC. Its definition is the longest in the Card
    ''' Settlement group. Display code that lays out the Description text must allow for definitions
    ''' of uneven length.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CDOC"),
     System.ComponentModel.Description("<Info title=""Name"">OriginalCredit</Info> <Info title=""Definition"">A service which allows the card acceptor to effect a credit to a cardholder' account. Unlike a Merchant Refund, an Original Credit is not preceded by a card payment. This service is used for example for crediting winnings from gaming.</Info> " &
                                       "<Info title=""Origin/Requester"">Berlin Group</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">January 2010</Info> <Info title=""Introduced Date"">January 2010</Info> " &
                                       "<Info title=""Classification1"">Card Settlement</Info>")>
    Cdoc

    ''' <summary>
    ''' Cdqc has the value 26 and the token CDQC, the last member of the consecutive Card Settlement
    ''' run that starts at Cdcb (22).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CDQC"),
     System.ComponentModel.Description("<Info title=""Name"">QuasiCash</Info> <Info title=""Definition"">Purchase of Goods which are equivalent to cash like coupons in casinos.</Info> " &
                                       "<Info title=""Origin/Requester"">Berlin Group</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">January 2010</Info> <Info title=""Introduced Date"">January 2010</Info> " &
                                       "<Info title=""Classification1"">Card Settlement</Info>")>
    Cdqc

    ''' <summary>
    ''' Cfee has the value 27 and the token CFEE. Cfee and Ofee (92) are both fee codes classified
    ''' General, and they are numbered far apart because C and O are far apart alphabetically.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CFEE"),
     System.ComponentModel.Description("<Info title=""Name"">CancellationFee</Info> <Info title=""Definition"">Transaction is related to a payment of cancellation fee.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Cfee

    ''' <summary>
    ''' The brackets in [Char] escape the identifier because Char is a VB type keyword. The member's
    ''' name is Char, with the value 28 and the token CHAR. It is one of the two Consumer members;
    ''' the other is Comt (34).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CHAR"),
     System.ComponentModel.Description("<Info title=""Name"">CharityPayment</Info> <Info title=""Definition"">Transaction is a payment for charity reasons.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Consumer</Info>")>
    [Char]

    ''' <summary>
    ''' Clpr has the value 29 and the token CLPR. It is one of the fourteen Finance members, which
    ''' also include Loan, Loar, Hlrp and Rinp.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CLPR"),
     System.ComponentModel.Description("<Info title=""Name"">CarLoanPrincipalRepayment</Info> <Info title=""Definition"">Transaction is a payment of car loan principal payment.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Clpr

    ''' <summary>
    ''' Cmdt has the value 30 and the token CMDT. It is an Investment member; its Status entry reads
    ''' Definition updated, as on Agrt, Airb, Busb, Cash, Clpr, Loan, Padd and Secu.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CMDT"),
     System.ComponentModel.Description("<Info title=""Name"">CommodityTransfer</Info> <Info title=""Definition"">Transaction is payment of commodities.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Investment</Info>")>
    Cmdt

    ''' <summary>
    ''' Coll has the value 31 and the token COLL. Cash Mgmt members span values 1 to 87, so Coll
    ''' sits among unrelated Commercial and Consumer neighbours such as Comc (32) and Comt (34).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("COLL"),
     System.ComponentModel.Description("<Info title=""Name"">CollectionPayment</Info> <Info title=""Definition"">Transaction is a collection of funds initiated via a credit transfer or direct debit.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Cash Mgmt</Info>")>
    Coll

    ''' <summary>
    ''' Comc has the value 32 and the token COMC. Comc, Comm (33) and Comt (34) are consecutive and
    ''' share the prefix COM, yet each belongs to a different classification: Commercial, Salary
    ''' &amp; Benefits and Consumer.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("COMC"),
     System.ComponentModel.Description("<Info title=""Name"">CommercialPayment</Info> <Info title=""Definition"">Transaction is related to a payment of commercial credit or debit. (formerly CommercialCredit)</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Comc

    ''' <summary>
    ''' Comm has the value 33 and the token COMM. Because it differs from COMC and COMT by one
    ''' letter, validating that a token exists does not confirm that the intended code was chosen.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("COMM"),
     System.ComponentModel.Description("<Info title=""Name"">Commission</Info> <Info title=""Definition"">Transaction is payment of commission.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Comm

    ''' <summary>
    ''' Comt has the value 34 and the token COMT, the second and last Consumer member, after Char
    ''' (28).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("COMT"),
     System.ComponentModel.Description("<Info title=""Name"">ConsumerThirdPartyConsolidatedPayment</Info> <Info title=""Definition"">Transaction is a payment used by a third party who can collect funds to pay on behalf of consumers, ie credit counseling or bill payment companies.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Consumer</Info>")>
    Comt

    ''' <summary>
    ''' Cost has the value 35 and the token COST. Like every member, it is written as its token by
    ''' XmlSerializer; only code that casts to Integer sees 35.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("COST"),
     System.ComponentModel.Description("<Info title=""Name"">Costs</Info> <Info title=""Definition"">Transaction is related to payment of costs.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Cost

    ''' <summary>
    ''' Cpyr has the value 36 and the token CPYR. It is Commercial, alongside Licf (79) and Roya
    ''' (110), which cover related kinds of payment but are separate codes.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CPYR"),
     System.ComponentModel.Description("<Info title=""Name"">Copyright</Info> <Info title=""Definition"">Transaction is payment of copyright.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Cpyr

    ''' <summary>
    ''' Csdb has the value 37 and the token CSDB. It shares its Name entry with Cdcd (23) but is
    ''' classified Cash Mgmt rather than Card Settlement, so any lookup keyed by description name
    ''' would collide.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CSDB"),
     System.ComponentModel.Description("<Info title=""Name"">CashDisbursement</Info> <Info title=""Definition"">Transaction is related to cash disbursement.</Info> " &
                                       "<Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Cash Mgmt</Info>")>
    Csdb

    ''' <summary>
    ''' Csdb (37) ends a run of purely numeric-looking differences; Cslp has the value 38 and the
    ''' token CSLP and is a Salary &amp; Benefits member, not Cash Mgmt like its predecessor.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CSLP"),
     System.ComponentModel.Description("<Info title=""Name"">CompanySocialLoanPaymentToBank</Info> <Info title=""Definition"">Transaction is a payment by a company to a bank for financing social loans to employees.</Info> " &
                                       "<Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Cslp

    ''' <summary>
    ''' Cvcf has the value 39 and the token CVCF. It is Medical, like Icrf (69) and Ltcf (84), which
    ''' name other kinds of care facility.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CVCF"),
     System.ComponentModel.Description("<Info title=""Name"">ConvalescentCareFacility</Info> <Info title=""Definition"">Transaction is a payment for convalescence care facility services.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Medical</Info>")>
    Cvcf

    ''' <summary>
    ''' Dbtc has the value 40 and the token DBTC. It is a Finance member, while Coll (31), whose
    ''' definition also covers collection of funds, is Cash Mgmt; the two are not interchangeable in
    ''' output.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DBTC"),
     System.ComponentModel.Description("<Info title=""Name"">DebitCollectionPayment</Info> <Info title=""Definition"">Collection of funds initiated via a debit transfer.</Info> " &
                                       "<Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Dbtc

    ''' <summary>
    ''' Dcrd has the value 41 and the token DCRD. It parallels Ccrd (20) for debit cards; both are
    ''' General, and Idcp (70) and Iccp (68) form a second such pair.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DCRD"),
     System.ComponentModel.Description("<Info title=""Name"">Debit Card Payment</Info> <Info title=""Definition"">Transaction is related to a debit card payment.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Dcrd

    ''' <summary>
    ''' Dept has the value 42 and the token DEPT. It is a Cash Mgmt member, and its Definition text
    ''' is used verbatim, as every member's description is, with no normalisation.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DEPT"),
     System.ComponentModel.Description("<Info title=""Name"">Deposit</Info> <Info title=""Definition"">Transaction is releted to a payment of deposit.</Info> " &
                                       "<Info title=""Origin/Requester"">US NACHA/Mary Sample</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Cash Mgmt</Info>")>
    Dept

    ''' <summary>
    ''' Deri has the value 43 and the token DERI, an Investment member. Its definition lacks a
    ''' closing period while most others have one, so display code should not rely on consistent
    ''' punctuation.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DERI"),
     System.ComponentModel.Description("<Info title=""Name"">Derivatives</Info> <Info title=""Definition"">Transaction is related to a derivatives transaction</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Investment</Info>")>
    Deri

    ''' <summary>
    ''' Divd has the value 44 and the token DIVD. With Deri (43) it forms one of the few adjacent
    ''' pairs that share a classification, here Investment.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DIVD"),
     System.ComponentModel.Description("<Info title=""Name"">Dividend</Info> <Info title=""Definition"">Transaction is payment of dividends.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Investment</Info>")>
    Divd

    ''' <summary>
    ''' Dmeq has the value 45 and the token DMEQ. Dmeq and Dnts (46) are adjacent Medical members.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DMEQ"),
     System.ComponentModel.Description("<Info title=""Name"">DurableMedicaleEquipment</Info> <Info title=""Definition"">Transaction is a payment is for use of durable medical equipment.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Medical</Info>")>
    Dmeq

    ''' <summary>
    ''' Dnts has the value 46 and the token DNTS, the Medical member that follows Dmeq. Tokens match
    ''' case-sensitively, so only DNTS maps here.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DNTS"),
     System.ComponentModel.Description("<Info title=""Name"">DentalServices</Info> <Info title=""Definition"">Transaction is a payment for dental services.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Medical</Info>")>
    Dnts

    ''' <summary>
    ''' Elec has the value 47 and the token ELEC. Elec and Enrg (48) are adjacent Utilities members.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ELEC"),
     System.ComponentModel.Description("<Info title=""Name"">ElectricityBill</Info> <Info title=""Definition"">Transaction is related to a payment of electricity bill.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Utilities</Info>")>
    Elec

    ''' <summary>
    ''' Enrg has the value 48 and the token ENRG. It is the Utilities member whose definition is
    ''' broadest, while Elec, Gasb and Wter name specific utilities.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ENRG"),
     System.ComponentModel.Description("<Info title=""Name"">Energies</Info> <Info title=""Definition"">Transaction is related to a utility operation.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Utilities</Info>")>
    Enrg

    ''' <summary>
    ''' Estx has the value 49 and the token ESTX. It is the first of the eight Tax members: Estx,
    ''' Hstx, Intx, Nitx, Taxr, Taxs, Vatx and Whld.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ESTX"),
     System.ComponentModel.Description("<Info title=""Name"">EstateTax</Info> <Info title=""Definition"">Transaction is related to a payment of estate tax.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Tax</Info>")>
    Estx

    ''' <summary>
    ''' Ferb has the value 50 and the token FERB, the third Transport member, between Busb (16) and
    ''' Rlwy (109).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("FERB"),
     System.ComponentModel.Description("<Info title=""Name"">Ferry</Info> <Info title=""Definition"">Transaction is a payment for ferry related business.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Transport</Info>")>
    Ferb

    ''' <summary>
    ''' Frex has the value 51 and the token FREX, an Investment member. Its integer depends on every
    ''' member declared before it; adding one earlier member would turn it into 52.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("FREX"),
     System.ComponentModel.Description("<Info title=""Name"">ForeignExchange</Info> <Info title=""Definition"">Transaction is related to a foreign exchange operation.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Investment</Info>")>
    Frex

    ''' <summary>
    ''' Gasb has the value 52 and the token GASB, a Utilities member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("GASB"),
     System.ComponentModel.Description("<Info title=""Name"">GasBill</Info> <Info title=""Definition"">Transaction is related to a payment of gas bill.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Utilities</Info>")>
    Gasb

    ''' <summary>
    ''' Gdds has the value 53 and the token GDDS. It belongs to a Commercial family with Gdsv (54),
    ''' Gscb (57) and Scve (113), which covers goods, goods and services, goods and services with
    ''' cash back, and services.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("GDDS"),
     System.ComponentModel.Description("<Info title=""Name"">PurchaseSaleOfGoods</Info> <Info title=""Definition"">Transaction is related to purchase and sale of goods.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Gdds

    ''' <summary>
    ''' Gdsv has the value 54 and the token GDSV. It sits between Gdds and Govi only because of
    ''' spelling; Govi (55) and Govt (56) then interrupt the goods-and-services family before Gscb
    ''' (57).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("GDSV"),
     System.ComponentModel.Description("<Info title=""Name"">PurchaseSaleOfGoodsAndServices</Info> <Info title=""Definition"">Transaction is related to purchase and sale of goods and services.</Info> " &
                                       "<Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Gdsv

    ''' <summary>
    ''' Govi has the value 55 and the token GOVI, a Finance member. It differs from Govt (56) by one
    ''' letter but is classified differently.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("GOVI"),
     System.ComponentModel.Description("<Info title=""Name"">GovernmentInsurance</Info> <Info title=""Definition"">Transaction is related to a payment of government insurance.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Govi

    ''' <summary>
    ''' Govt has the value 56 and the token GOVT, classified General.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("GOVT"),
     System.ComponentModel.Description("<Info title=""Name"">GovernmentPayment</Info> <Info title=""Definition"">Transaction is a payment to or from a government department.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Govt

    ''' <summary>
    ''' Gscb has the value 57 and the token GSCB, the cash-back member of the Commercial
    ''' goods-and-services family. Cdcb (22) covers a similar case but is classified Card
    ''' Settlement.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("GSCB"),
     System.ComponentModel.Description("<Info title=""Name"">PurchaseSaleOfGoodsAndServicesWithCashBack</Info> <Info title=""Definition"">Transaction is related to purchase and sale of goods and services with cash back.</Info> " &
                                       "<Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Gscb

    ''' <summary>
    ''' Gvea has the value 58 and the token GVEA. The four employee-category members Gvea through
    ''' Gved take consecutive values 58 to 61 and are all Salary &amp; Benefits.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("GVEA"),
     System.ComponentModel.Description("<Info title=""Name"">Austrian Government Employees Category A</Info> <Info title=""Definition"">Transaction is payment to category A Austrian government employees.</Info> " &
                                       "<Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Gvea

    ''' <summary>
    ''' Gveb has the value 59 and the token GVEB, the second of the four consecutive category
    ''' members.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("GVEB"),
     System.ComponentModel.Description("<Info title=""Name"">Austrian Government Employees Category B</Info> <Info title=""Definition"">Transaction is payment to category B Austrian government employees.</Info> " &
                                       "<Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Gveb

    ''' <summary>
    ''' Gvec has the value 60 and the token GVEC, the third of the four consecutive category
    ''' members.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("GVEC"),
     System.ComponentModel.Description("<Info title=""Name"">Austrian Government Employees Category C</Info> <Info title=""Definition"">Transaction is payment to category C Austrian government employees.</Info> " &
                                       "<Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Gvec

    ''' <summary>
    ''' Gved has the value 61 and the token GVED. It closes the 58 to 61 block, and Hedg (62), which
    ''' follows it, is an Investment member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("GVED"),
     System.ComponentModel.Description("<Info title=""Name"">Austrian Government Employees Category D</Info> <Info title=""Definition"">Transaction is payment to category D Austrian government employees.</Info> " &
                                       "<Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Gved

    ''' <summary>
    ''' Hedg has the value 62 and the token HEDG, an Investment member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("HEDG"),
     System.ComponentModel.Description("<Info title=""Name"">Hedging</Info> <Info title=""Definition"">Transaction is related to a hedging operation.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Investment</Info>")>
    Hedg

    ''' <summary>
    ''' Hlrp has the value 63 and the token HLRP, a Finance member. Its token resembles the Medical
    ''' tokens HLTC and HLTI that follow it, but the purposes are unrelated.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("HLRP"),
     System.ComponentModel.Description("<Info title=""Name"">HousingLoanRepayment</Info> <Info title=""Definition"">Transaction is related to a payment of housing loan.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Hlrp

    ''' <summary>
    ''' Hltc has the value 64 and the token HLTC. It precedes Hlti (65) because C sorts before I,
    ''' and both are Medical.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("HLTC"),
     System.ComponentModel.Description("<Info title=""Name"">HomeHealthCare</Info> <Info title=""Definition"">Transaction is a payment for home health care services.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Medical</Info>")>
    Hltc

    ''' <summary>
    ''' Hlti has the value 65 and the token HLTI. It is Medical, whereas Insu (74) and Lifi (80),
    ''' which also cover insurance, are Finance.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("HLTI"),
     System.ComponentModel.Description("<Info title=""Name"">HealthInsurance</Info> <Info title=""Definition"">Transaction is a payment of health insurance.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Medical</Info>")>
    Hlti

    ''' <summary>
    ''' Hspc has the value 66 and the token HSPC, a Medical member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("HSPC"),
     System.ComponentModel.Description("<Info title=""Name"">HospitalCare</Info> <Info title=""Definition"">Transaction is a payment for hospital care services.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Medical</Info>")>
    Hspc

    ''' <summary>
    ''' Hstx has the value 67 and the token HSTX, a Tax member; it and Intx (77) lie ten values
    ''' apart with nothing in the tax group between them.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("HSTX"),
     System.ComponentModel.Description("<Info title=""Name"">HousingTax</Info> <Info title=""Definition"">Transaction is related to a payment of housing tax.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Tax</Info>")>
    Hstx

    ''' <summary>
    ''' Iccp has the value 68 and the token ICCP, a General member. Its counterpart Idcp is 70, not
    ''' 69, because ICRF sorts between them.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ICCP"),
     System.ComponentModel.Description("<Info title=""Name"">IrrevocableCreditCardPayment</Info> <Info title=""Definition"">Transaction is reimbursement of credit card payment.</Info> " &
                                       "<Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Iccp

    ''' <summary>
    ''' Icrf has the value 69 and the token ICRF, a Medical member that separates the two
    ''' reimbursement codes Iccp and Idcp.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ICRF"),
     System.ComponentModel.Description("<Info title=""Name"">IntermediateCareFacility</Info> <Info title=""Definition"">Transaction is a payment for intermediate care facility services.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Medical</Info>")>
    Icrf

    ''' <summary>
    ''' Idcp has the value 70 and the token IDCP, classified General like Iccp (68).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("IDCP"),
     System.ComponentModel.Description("<Info title=""Name"">IrrevocableDebitCardPayment</Info> <Info title=""Definition"">Transaction is reimbursement of debit card payment.</Info> " &
                                       "<Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Idcp

    ''' <summary>
    ''' Ihrp has the value 71 and the token IHRP, classified General. Insm (73) and Rinp (108) also
    ''' cover instalment-style payments but are separate codes in different classifications.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("IHRP"),
     System.ComponentModel.Description("<Info title=""Name"">InstalmentHirePurchaseAgreement</Info> <Info title=""Definition"">Transaction is payment for an installment/hire-purchase agreement.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Ihrp

    ''' <summary>
    ''' Inpc has the value 72 and the token INPC, a Finance member. It is the car-specific variant
    ''' alongside the general Insu (74).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("INPC"),
     System.ComponentModel.Description("<Info title=""Name"">InsurancePremiumCar</Info> <Info title=""Definition"">Transaction is a payment of car insurance premium.</Info> " &
                                       "<Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Inpc

    ''' <summary>
    ''' Insm has the value 73 and the token INSM. It precedes Insu because M sorts before U.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("INSM"),
     System.ComponentModel.Description("<Info title=""Name"">Installment</Info> <Info title=""Definition"">Transaction is related to a payment of an installment.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Insm

    ''' <summary>
    ''' Insu has the value 74 and the token INSU, a Finance member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("INSU"),
     System.ComponentModel.Description("<Info title=""Name"">InsurancePremium</Info> <Info title=""Definition"">Transaction is payment of an insurance premium.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Insu

    ''' <summary>
    ''' Intc has the value 75 and the token INTC. Intc, Inte (76) and Intx (77) share the prefix INT
    ''' but are Cash Mgmt, Finance and Tax respectively.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("INTC"),
     System.ComponentModel.Description("<Info title=""Name"">IntraCompanyPayment</Info> <Info title=""Definition"">Transaction is an intra-company payment, ie, a payment between two companies belonging to the same group.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Cash Mgmt</Info>")>
    Intc

    ''' <summary>
    ''' Inte has the value 76 and the token INTE, a Finance member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("INTE"),
     System.ComponentModel.Description("<Info title=""Name"">Interest</Info> <Info title=""Definition"">Transaction is payment of interest.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Inte

    ''' <summary>
    ''' Intx has the value 77 and the token INTX, a Tax member. Nitx (88) covers net rather than
    ''' gross income tax under its own token.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("INTX"),
     System.ComponentModel.Description("<Info title=""Name"">IncomeTax</Info> <Info title=""Definition"">Transaction is related to a payment of income tax.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Tax</Info>")>
    Intx

    ''' <summary>
    ''' Lbri has the value 78 and the token LBRI, a Finance member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("LBRI"),
     System.ComponentModel.Description("<Info title=""Name"">LaborInsurance</Info> <Info title=""Definition"">Transaction is a payment of labor insurance.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Lbri

    ''' <summary>
    ''' Licf has the value 79 and the token LICF, a Commercial member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("LICF"),
     System.ComponentModel.Description("<Info title=""Name"">LicenseFee</Info> <Info title=""Definition"">Transaction is payment of a license fee.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Licf

    ''' <summary>
    ''' Lifi has the value 80 and the token LIFI, a Finance member like Lbri (78) and Insu (74).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("LIFI"),
     System.ComponentModel.Description("<Info title=""Name"">LifeInsurance</Info> <Info title=""Definition"">Transaction is a payment of life insurance.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Lifi

    ''' <summary>
    ''' Lima has the value 81 and the token LIMA. It is the last Cash Mgmt member before Nett (87).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("LIMA"),
     System.ComponentModel.Description("<Info title=""Name"">LiquidityManagement</Info> <Info title=""Definition"">Bank initiated account transfer to support zero target balance management, pooling or sweeping.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Cash Mgmt</Info>")>
    Lima

    ''' <summary>
    ''' Loan has the value 82 and the token LOAN. It is paired with Loar (83): Loan is the transfer
    ''' to the borrower and Loar the repayment to the lender. The tokens differ only in their final
    ''' letter.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("LOAN"),
     System.ComponentModel.Description("<Info title=""Name"">Loan</Info> <Info title=""Definition"">Transaction is related to transfer of loan to borrower.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Loan

    ''' <summary>
    ''' Loar has the value 83 and the token LOAR, a Finance member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("LOAR"),
     System.ComponentModel.Description("<Info title=""Name"">LoanRepayment</Info> <Info title=""Definition"">Transaction is related to repayment of loan to lender.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Loar

    ''' <summary>
    ''' Ltcf has the value 84 and the token LTCF, a Medical member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("LTCF"),
     System.ComponentModel.Description("<Info title=""Name"">LongTermCareFacility</Info> <Info title=""Definition"">Transaction is a payment for long-term care facility services.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Medical</Info>")>
    Ltcf

    ''' <summary>
    ''' Mdcs has the value 85 and the token MDCS, a Medical member. Mtup, whose token would sort
    ''' just after this one, is declared first instead, so Msvc comes next.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("MDCS"),
     System.ComponentModel.Description("<Info title=""Name"">MedicalServices</Info> <Info title=""Definition"">Transaction is a payment for medical care services.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Medical</Info>")>
    Mdcs

    ''' <summary>
    ''' Msvc has the value 86 and the token MSVC, classified General.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("MSVC"),
     System.ComponentModel.Description("<Info title=""Name"">MultipleServiceTypes</Info> <Info title=""Definition"">Transaction is related to a payment for multiple service types.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Msvc

    ''' <summary>
    ''' Nett has the value 87 and the token NETT, the highest-valued of the eight Cash Mgmt members.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("NETT"),
     System.ComponentModel.Description("<Info title=""Name"">Netting</Info> <Info title=""Definition"">Transaction is related to a netting operation.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Cash Mgmt</Info>")>
    Nett

    ''' <summary>
    ''' Nitx has the value 88 and the token NITX, a Tax member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("NITX"),
     System.ComponentModel.Description("<Info title=""Name"">NetIncomeTax</Info> <Info title=""Definition"">Transaction is related to a payment of net income tax.</Info> " &
                                       "<Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Tax</Info>")>
    Nitx

    ''' <summary>
    ''' Nows has the value 89 and the token NOWS, classified General. It and Othr (93) are both
    ''' catch-all purposes; the enumeration keeps them distinct.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("NOWS"),
     System.ComponentModel.Description("<Info title=""Name"">NotOtherwiseSpecified</Info> <Info title=""Definition"">Transaction is related to a payment for type of services not specified elsewhere.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Nows

    ''' <summary>
    ''' Nwch has the value 90 and the token NWCH, a Utilities member. It differs from Nwcm (91) only
    ''' in its last letter.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("NWCH"),
     System.ComponentModel.Description("<Info title=""Name"">NetworkCharge</Info> <Info title=""Definition"">Transaction is related to a payment of network charges.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Utilities</Info>")>
    Nwch

    ''' <summary>
    ''' Nwcm has the value 91 and the token NWCM, a Utilities member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("NWCM"),
     System.ComponentModel.Description("<Info title=""Name"">NetworkCommunication</Info> <Info title=""Definition"">Transaction is related to a payment of network communication.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Utilities</Info>")>
    Nwcm

    ''' <summary>
    ''' Ofee has the value 92 and the token OFEE, classified General, like Cfee (27).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("OFEE"),
     System.ComponentModel.Description("<Info title=""Name"">OpeningFee</Info> <Info title=""Definition"">Transaction is related to a payment of opening fee.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Ofee

    ''' <summary>
    ''' Othr has the value 93 and the token OTHR, classified General. Despite serving as a generic
    ''' purpose, it is not the default value; the default is Mtup (0).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("OTHR"),
     System.ComponentModel.Description("<Info title=""Name"">Other</Info> <Info title=""Definition"">Other payment purpose.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Othr

    ''' <summary>
    ''' Otlc has the value 94 and the token OTLC, a Utilities member. OTHR sorts before OTLC because
    ''' H precedes L.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("OTLC"),
     System.ComponentModel.Description("<Info title=""Name"">OtherTelecomRelatedBill</Info> <Info title=""Definition"">Transaction is related to a payment of other telecom related bill.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Utilities</Info>")>
    Otlc

    ''' <summary>
    ''' Padd has the value 95 and the token PADD, classified General, with the Status entry
    ''' Definition updated.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("PADD"),
     System.ComponentModel.Description("<Info title=""Name"">Preauthorized debit</Info> <Info title=""Definition"">Transaction is related to a pre-authorized debit origination</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Padd

    ''' <summary>
    ''' Payr has the value 96 and the token PAYR, a Salary &amp; Benefits member. Sala (111) is a
    ''' separate salary code of the same classification.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("PAYR"),
     System.ComponentModel.Description("<Info title=""Name"">Payroll</Info> <Info title=""Definition"">Transaction is related to the payment of payroll.</Info> " &
                                       "<Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Payr

    ''' <summary>
    ''' Pens has the value 97 and the token PENS, a Salary &amp; Benefits member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("PENS"),
     System.ComponentModel.Description("<Info title=""Name"">PensionPayment</Info> <Info title=""Definition"">Transaction is the payment of pension.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Pens

    ''' <summary>
    ''' Phon has the value 98 and the token PHON. It is a Utilities member, and Otlc (94) covers the
    ''' remaining telecom bills.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("PHON"),
     System.ComponentModel.Description("<Info title=""Name"">TelephoneBill</Info> <Info title=""Definition"">Transaction is related to a payment of telephone bill.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Utilities</Info>")>
    Phon

    ''' <summary>
    ''' Pope has the value 99 and the token POPE, a Commercial member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("POPE"),
     System.ComponentModel.Description("<Info title=""Name"">Point of Purchase Entry</Info> <Info title=""Definition"">Transaction is related to a payment associated with a Point of Purchase Entry.</Info> " &
                                       "<Info title=""Origin/Requester"">US NACHA/Mary Sample</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Pope

    ''' <summary>
    ''' Ppti has the value 100 and the token PPTI, the first member with a three-digit value. It is
    ''' a Finance member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("PPTI"),
     System.ComponentModel.Description("<Info title=""Name"">PropertyInsurance</Info> <Info title=""Definition"">Transaction is a payment of property insurance.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Ppti

    ''' <summary>
    ''' Prcp has the value 101 and the token PRCP. It is classified Salary &amp; Benefits, not
    ''' Commercial, even though its name refers to a price.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("PRCP"),
     System.ComponentModel.Description("<Info title=""Name"">PricePayment</Info> <Info title=""Definition"">Transaction is related to a payment of a price.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Prcp

    ''' <summary>
    ''' Prme has the value 102 and the token PRME, an Investment member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("PRME"),
     System.ComponentModel.Description("<Info title=""Name"">PreciousMetal</Info> <Info title=""Definition"">Transaction is related to a precious metal operation.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Investment</Info>")>
    Prme

    ''' <summary>
    ''' Ptsp has the value 103 and the token PTSP, classified General.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("PTSP"),
     System.ComponentModel.Description("<Info title=""Name"">PaymentTerms</Info> <Info title=""Definition"">Transaction is related to payment terms specifications</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Ptsp

    ''' <summary>
    ''' Rcke has the value 104 and the token RCKE. It is classified General, while the similar
    ''' entry-type codes Aren, Boce and Pope are Commercial.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("RCKE"),
     System.ComponentModel.Description("<Info title=""Name"">Re-presented Check Entry</Info> <Info title=""Definition"">Transaction is related to a payment associated with a re-presented check entry</Info> " &
                                       "<Info title=""Origin/Requester"">US NACHA/Mary Sample</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Rcke

    ''' <summary>
    ''' Rcpt has the value 105 and the token RCPT, classified General.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("RCPT"),
     System.ComponentModel.Description("<Info title=""Name"">ReceiptPayment</Info> <Info title=""Definition"">Transaction is related to a payment of receipt.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Rcpt

    ''' <summary>
    ''' Refu has the value 106 and the token REFU, classified General. Taxr (119) is the
    ''' tax-specific refund and is classified Tax.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("REFU"),
     System.ComponentModel.Description("<Info title=""Name"">Refund</Info> <Info title=""Definition"">Transaction is the payment of a refund.</Info> " &
                                       "<Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Refu

    ''' <summary>
    ''' Rent has the value 107 and the token RENT, classified General.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("RENT"),
     System.ComponentModel.Description("<Info title=""Name"">Rent</Info> <Info title=""Definition"">Transaction is the payment of rent.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Rent

    ''' <summary>
    ''' Rinp has the value 108 and the token RINP, a Finance member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("RINP"),
     System.ComponentModel.Description("<Info title=""Name"">RecurringInstallmentPayment</Info> <Info title=""Definition"">Transaction is related to a payment of a recurring installment made at regular intervals.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Rinp

    ''' <summary>
    ''' Rlwy has the value 109 and the token RLWY, the last of the four Transport members.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("RLWY"),
     System.ComponentModel.Description("<Info title=""Name"">Railway</Info> <Info title=""Definition"">Transaction is a payment for railway transport related business.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Transport</Info>")>
    Rlwy

    ''' <summary>
    ''' Roya has the value 110 and the token ROYA, a Commercial member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("ROYA"),
     System.ComponentModel.Description("<Info title=""Name"">Royalties</Info> <Info title=""Definition"">Transaction is the payment of royalties.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Roya

    ''' <summary>
    ''' Sala has the value 111 and the token SALA, a Salary &amp; Benefits member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SALA"),
     System.ComponentModel.Description("<Info title=""Name"">SalaryPayment</Info> <Info title=""Definition"">Transaction is the payment of salaries.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Sala

    ''' <summary>
    ''' Savg has the value 112 and the token SAVG, an Investment member. Its definition describes a
    ''' transfer rather than a transaction, but it serializes exactly like the others.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SAVG"),
     System.ComponentModel.Description("<Info title=""Name"">Savings</Info> <Info title=""Definition"">Transfer to savings/retirement account.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Investment</Info>")>
    Savg

    ''' <summary>
    ''' Scve has the value 113 and the token SCVE, the services-only member of the Commercial
    ''' goods-and-services family that starts with Gdds (53).
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SCVE"),
     System.ComponentModel.Description("<Info title=""Name"">PurchaseSaleOfServices</Info> <Info title=""Definition"">Transaction is related to purchase and sale of services.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Scve

    ''' <summary>
    ''' Secu has the value 114 and the token SECU, an Investment member with the Status entry
    ''' Definition updated.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SECU"),
     System.ComponentModel.Description("<Info title=""Name"">Securities</Info> <Info title=""Definition"">Transaction is the payment of securities.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Investment</Info>")>
    Secu

    ''' <summary>
    ''' Ssbe has the value 115 and the token SSBE, the last Salary &amp; Benefits member in
    ''' declaration order.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SSBE"),
     System.ComponentModel.Description("<Info title=""Name"">SocialSecurityBenefit</Info> <Info title=""Definition"">Transaction is a social security benefit, ie payment made by a government to support individuals.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Salary &amp; Benefits</Info>")>
    Ssbe

    ''' <summary>
    ''' Stdy has the value 116 and the token STDY, classified General.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("STDY"),
     System.ComponentModel.Description("<Info title=""Name"">Study</Info> <Info title=""Definition"">Transaction is related to a payment of study/tuition costs.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Stdy

    ''' <summary>
    ''' Subs has the value 117 and the token SUBS, a Commercial member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SUBS"),
     System.ComponentModel.Description("<Info title=""Name"">Subscription</Info> <Info title=""Definition"">Transaction is related to a payment of information or entertainment services either in printed or electronic form.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Subs

    ''' <summary>
    ''' Supp has the value 118 and the token SUPP, a Commercial member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("SUPP"),
     System.ComponentModel.Description("<Info title=""Name"">SupplierPayment</Info> <Info title=""Definition"">Transaction is related to a payment to a supplier.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Supp

    ''' <summary>
    ''' Taxr has the value 119 and the token TAXR. It sits directly before Taxs (120); the two tax
    ''' codes differ only in their last letter yet mean a refund and a payment.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("TAXR"),
     System.ComponentModel.Description("<Info title=""Name"">TaxRefund</Info> <Info title=""Definition"">Transaction is the refund of a tax payment or obligation.</Info> " &
                                       "<Info title=""Origin/Requester"">CR0155/CGI Group</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info> " &
                                       "<Info title=""Classification1"">Tax</Info>")>
    Taxr

    ''' <summary>
    ''' Taxs has the value 120 and the token TAXS, a Tax member. Vatx (125) and Whld (128) are the
    ''' more specific tax codes.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("TAXS"),
     System.ComponentModel.Description("<Info title=""Name"">TaxPayment</Info> <Info title=""Definition"">Transaction is the payment of taxes.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Tax</Info>")>
    Taxs

    ''' <summary>
    ''' Teli has the value 121 and the token TELI, classified General. Webi (127) is its
    ''' internet-initiated counterpart.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("TELI"),
     System.ComponentModel.Description("<Info title=""Name"">Telephone-Initiated Transaction</Info> <Info title=""Definition"">Transaction is related to a payment initiated via telephone.</Info> " &
                                       "<Info title=""Origin/Requester"">US NACHA/Mary Sample</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Teli

    ''' <summary>
    ''' Trad has the value 122 and the token TRAD, a Commercial member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("TRAD"),
     System.ComponentModel.Description("<Info title=""Name"">TradeServices</Info> <Info title=""Definition"">Transaction is related to a trade services operation.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Commercial</Info>")>
    Trad

    ''' <summary>
    ''' Trea has the value 123 and the token TREA, the last Investment member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("TREA"),
     System.ComponentModel.Description("<Info title=""Name"">TreasuryPayment</Info> <Info title=""Definition"">Transaction is related to treasury operations.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Investment</Info>")>
    Trea

    ''' <summary>
    ''' Trfd has the value 124 and the token TRFD, the last Finance member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("TRFD"),
     System.ComponentModel.Description("<Info title=""Name"">TrustFund</Info> <Info title=""Definition"">Transaction is related to a payment of a trust fund.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Finance</Info>")>
    Trfd

    ''' <summary>
    ''' Vatx has the value 125 and the token VATX, a Tax member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("VATX"),
     System.ComponentModel.Description("<Info title=""Name"">ValueAddedTaxPayment</Info> <Info title=""Definition"">Transaction is the payment of value added tax.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Tax</Info>")>
    Vatx

    ''' <summary>
    ''' View has the value 126 and the token VIEW. The identifier is not a VB keyword, so unlike
    ''' [Char] and [Cdbl] it needs no brackets. It is the last Medical member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("VIEW"),
     System.ComponentModel.Description("<Info title=""Name"">VisionCare</Info> <Info title=""Definition"">Transaction is a payment for vision care services.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Medical</Info>")>
    View

    ''' <summary>
    ''' Webi has the value 127 and the token WEBI, classified General.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("WEBI"),
     System.ComponentModel.Description("<Info title=""Name"">Internet-Initiated Transaction</Info> <Info title=""Definition"">Transaction is related to a payment initiated via internet.</Info> " &
                                       "<Info title=""Origin/Requester"">US NACHA/Mary Sample</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">General</Info>")>
    Webi

    ''' <summary>
    ''' Whld has the value 128 and the token WHLD, the last Tax member.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("WHLD"),
     System.ComponentModel.Description("<Info title=""Name"">WithHolding</Info> <Info title=""Definition"">Transaction is related to a payment of withholding tax.</Info> " &
                                       "<Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info> " &
                                       "<Info title=""Classification1"">Tax</Info>")>
    Whld

    ''' <summary>
    ''' Wter has the value 129 and the token WTER, the highest value defined. An integer such as 130
    ''' can still be cast to this type without error, but it has no XmlEnumAttribute, so
    ''' XmlSerializer fails when asked to write it.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("WTER"),
     System.ComponentModel.Description("<Info title=""Name"">WaterBill</Info> <Info title=""Definition"">Transaction is related to a payment of water bill.</Info> " &
                                       "<Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> " &
                                       "<Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> " &
                                       "<Info title=""Classification1"">Utilities</Info>")>
    Wter
End Enum
End Namespace
