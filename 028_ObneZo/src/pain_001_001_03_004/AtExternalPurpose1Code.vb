' Defines the purpose codes a payment document can carry, as an enum that XmlSerializer maps to
' and from four-letter text. Each member pairs an XmlEnumAttribute token, which is the text that
' appears in the XML, with a DescriptionAttribute holding a fragment of Info elements
' (classification, name, definition and status fields) that callers can read through reflection.
' No member has an initializer, so the Integer values follow declaration order from 0 to 159.
' Members are grouped by their Classification1 text. The enum itself validates nothing; an unknown
' token fails inside XmlSerializer when the document is read.
Namespace pain_001_001_03_004

    ''' <summary>
    ''' XmlTypeAttribute gives the schema type the name AT_ExternalPurpose1Code in the stated
    ''' namespace, and XmlSerializer uses that pair when it exports a schema or qualifies the type.
    ''' The CLR name AtExternalPurpose1Code is different, so code that builds qualified XML names
    ''' must take them from the attribute. With no As clause the underlying type is Integer.
    ''' GeneratedCodeAttribute only marks the type as produced by the XmlSchemaClassGenerator tool.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <System.SerializableAttribute()>
    <System.Xml.Serialization.XmlTypeAttribute("AT_ExternalPurpose1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Enum AtExternalPurpose1Code
        ''' <summary>
        ''' Value 0, and the default: a field of this enum that was never assigned holds Cblk, so
        ''' without intervention it is written as CBLK. In source the Description uses doubled
        ''' quotes, which the compiler turns into single quote characters, so at run time the text
        ''' reads title="Name" and can be parsed as XML attributes.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">Card Bulk Clearing</Info> <Info title=""Definition""> A Service that is settling money for a bulk of card transactions, while referring to a specific transaction file or other information like terminal ID, card acceptor ID or other transaction details.</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0251-Berlin Group.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CBLK")>
        Cblk

        ''' <summary>
        ''' Value 1, a card payment with cash back at the point of interaction. XmlSerializer
        ''' matches tokens case-sensitively, so input such as cdcb or Cdcb does not resolve to this
        ''' member and reading fails with InvalidOperationException. Only the exact uppercase string
        ''' round-trips.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">CardPayment with CashBack</Info> <Info title=""Definition"">Purchase of Goods and Services with additional Cash disbursement at the POI (Cashback)</Info> <Info title=""Origin/Requester"">Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">January 2010</Info> <Info title=""Introduced Date"">January 2010</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CDCB")>
        Cdcb

        ''' <summary>
        ''' Value 2, a cash withdrawal under card settlement. Its Name field is CashDisbursement,
        ''' the same as Csdb at value 13. Code that looks members up by the Name text in the
        ''' Description gets two matches and must also compare Classification1 to tell them apart.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">CashDisbursement</Info> <Info title=""Definition"">ATM Cash Withdrawal in an unattended or Cash Advance in an attended environment (POI or bank counter)</Info> <Info title=""Origin/Requester"">Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">January 2010</Info> <Info title=""Introduced Date"">January 2010</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CDCD")>
        Cdcd

        ''' <summary>
        ''' Value 3, the same as Cdcd (2) except for surcharging. ToString on this value gives Cdcs,
        ''' not CDCS. Logs or lookups that need the XML form must read the XmlEnumAttribute rather
        ''' than rely on the member name.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">Cash Disbursement with Surcharging</Info> <Info title=""Definition"">ATM Cash Withdrawal in an unattended or Cash Advance in an attended environment (POI or bank counter) with surcharging.</Info> <Info title=""Origin/Requester"">CR0153/Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CDCS")>
        Cdcs

        ''' <summary>
        ''' Value 4, a deferred card payment. Its Description holds ten Info elements, three of them
        ''' with empty titles. A reader that builds a dictionary keyed by title must therefore
        ''' accept blank and repeated keys instead of assuming one entry per title.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">Card Deferred Payment</Info> <Info title=""Definition"">A combined service which enables the card acceptor to perform an authorisation for a temporary amount and a completion for the final amount within a limited time frame. Deferred Payment is only available in the unattended environment.</Info> <Info title=""Origin/Requester"">Examples where this service is widely used are unattended petrol pumps and phone booths</Info> <Info title=""Status"">CodeEval 4Q2012</Info> <Info title=""Status Date"">CR0253</Info> <Info title=""Introduced Date"">Berlin Group</Info> <Info title="""">New</Info> <Info title="""">11 January 2013</Info> <Info title="""">11 January 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CDDP")>
        Cddp

        ''' <summary>
        ''' Value 5, a credit to a cardholder that, per its definition, is not preceded by a card
        ''' payment. The apostrophe in the Definition needs no escaping in a VB string literal or in
        ''' XML text, so the fragment still parses.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">OriginalCredit</Info> <Info title=""Definition"">A service which allows the card acceptor to effect a credit to a cardholder' account. Unlike a Merchant Refund, an Original Credit is not preceded by a card payment. This service is used for example for crediting winnings from gaming.</Info> <Info title=""Origin/Requester"">Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">January 2010</Info> <Info title=""Introduced Date"">January 2010</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CDOC")>
        Cdoc

        ''' <summary>
        ''' Value 6, a purchase of cash-equivalent goods. Values are positional, so inserting a
        ''' member above this line shifts this one and every later member up by one. Any integer
        ''' form of these codes kept elsewhere would then decode to a different purpose, while
        ''' stored tokens would stay correct.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">QuasiCash</Info> <Info title=""Definition"">Purchase of Goods which are equivalent to cash like coupons in casinos.</Info> <Info title=""Origin/Requester"">Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">January 2010</Info> <Info title=""Introduced Date"">January 2010</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CDQC")>
        Cdqc

        ''' <summary>
        ''' Value 7, e-purse top-up. Compare Mtup at value 9, which loads a prepaid mobile phone
        ''' instead. Both definitions first reserve money from a card account, so the loaded target
        ''' is the only thing that separates them.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">E-Purse Top Up</Info> <Info title=""Definition"">Transaction is related to a Service that is first reserving money from a card account and then is loading an e-purse application by this amount.</Info> <Info title=""Origin/Requester"">CR0170/Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">31 May 2012</Info> <Info title=""Introduced Date"">31 May 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ETUP")>
        Etup

        ''' <summary>
        ''' Value 8, card-related fees settled between two parties. In the card-settlement block the
        ''' tokens run in alphabetical order from CBLK to MTUP. A further code of that block would
        ''' fall at its alphabetical place and shift every value after it.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">Fee Collection</Info> <Info title=""Definition"">A Service that is settling card transaction related fees between two parties.</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0251-Berlin Group.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("FCOL")>
        Fcol

        ''' <summary>
        ''' Value 9 and the last card-settlement member. Values 0 to 9 make one Classification1
        ''' block, and Acct at 10 starts the Cash Mgmt block. Code that groups purposes by that text
        ''' sees these ten together.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">Mobile Top Up</Info> <Info title=""Definition"">A Service that is first reserving money from a card account and then is loading a prepaid mobile phone amount by this amount.</Info> <Info title=""Origin/Requester"">CR0153/Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("MTUP")>
        Mtup

        ''' <summary>
        ''' Value 10, funds moved between two accounts of one holder at the same bank. CType(10,
        ''' AtExternalPurpose1Code) gives Acct. Casting a number outside 0 to 159 compiles and runs,
        ''' but XmlSerializer refuses to write such a value because it has no token.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">AccountManagement</Info> <Info title=""Definition"">Transaction moves funds between 2 accounts of same account holder at the same bank.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ACCT")>
        Acct

        ''' <summary>
        ''' Value 11, a general cash-management instruction. Its Status field differs from the plain
        ''' New of most neighbours. Code that reads Status must not assume one fixed wording across
        ''' members.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">CashManagementTransfer</Info> <Info title=""Definition"">Transaction is a general cash management instruction.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CASH")>
        Cash

        ''' <summary>
        ''' Value 12, a collection started by credit transfer or direct debit. Dbtc at 37 covers a
        ''' collection via debit transfer under Finance. A mapping from another code list should go
        ''' by exact token, not by the similar meaning.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">CollectionPayment</Info> <Info title=""Definition"">Transaction is a collection of funds initiated via a credit transfer or direct debit.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("COLL")>
        Coll

        ''' <summary>
        ''' Value 13, a cash disbursement under Cash Mgmt. It shares the Name CashDisbursement with
        ''' Cdcd (2). In the Description text only the Classification1 field, Cash Mgmt here and
        ''' Card Settlement there, separates the two.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">CashDisbursement</Info> <Info title=""Definition"">Transaction is related to cash disbursement.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CSDB")>
        Csdb

        ''' <summary>
        ''' Value 14, payment of a deposit. Every XmlEnumAttribute string in this enum is exactly
        ''' four uppercase letters. A length-and-case check on incoming text therefore rejects many
        ''' bad inputs before XmlSerializer does, though it cannot confirm that a token exists.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">Deposit</Info> <Info title=""Definition"">Transaction is releted to a payment of deposit.</Info> <Info title=""Origin/Requester"">US NACHA/Jane Roe</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DEPT")>
        Dept

        ''' <summary>
        ''' Value 15, a payment between two companies of one group. The tokens INTC, INTE (42,
        ''' interest) and INTX (137, income tax) differ only in the last letter. A one-letter slip
        ''' in input gives a valid but wrong purpose instead of an error.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">IntraCompanyPayment</Info> <Info title=""Definition"">Transaction is an intra-company payment, ie, a payment between two companies belonging to the same group.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("INTC")>
        Intc

        ''' <summary>
        ''' Value 16, a bank-initiated transfer for balance management, pooling or sweeping. The
        ''' member name is the token in Pascal case, and the enum attaches no behaviour to it.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">LiquidityManagement</Info> <Info title=""Definition"">Bank initiated account transfer to support zero target balance management, pooling or sweeping.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("LIMA")>
        Lima

        ''' <summary>
        ''' Value 17, payments from a netting operation, and the last of the eight Cash Mgmt members
        ''' (10 to 17). Agrt at 18 opens the Commercial block.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">Netting</Info> <Info title=""Definition"">Transaction is related to a netting operation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("NETT")>
        Nett

        ''' <summary>
        ''' Value 18, agricultural payments. Members are ordered by classification first and token
        ''' second, so numeric order is not alphabetical token order across the enum. AGRT (18)
        ''' comes after NETT (17) numerically even though it sorts before it as text.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">AgriculturalTransfer</Info> <Info title=""Definition"">Transaction is related to the agricultural domain.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("AGRT")>
        Agrt

        ''' <summary>
        ''' Value 19, a payment tied to an accounts-receivable entry. Sorting a list of these values
        ''' sorts by Integer, so the results come out in classification blocks rather than
        ''' alphabetically by token.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">Accounts Receivables Entry</Info> <Info title=""Definition"">Transaction is related to a payment associated with an Account Receivable Entry</Info> <Info title=""Origin/Requester"">US NACHA/Jane Roe</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("AREN")>
        Aren

        ''' <summary>
        ''' Value 20, business expenses. To read its Description by reflection, use the member name,
        ''' as in GetType(AtExternalPurpose1Code).GetField("Bexp"). GetField("BEXP") returns Nothing
        ''' because field lookup is by name and is case-sensitive by default.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">BusinessExpenses</Info> <Info title=""Definition"">Transaction is related to a payment of business expenses.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("BEXP")>
        Bexp

        ''' <summary>
        ''' Value 21, a back office conversion entry. Its Name field contains spaces while most
        ''' Names are single CamelCase words. Code that turns Name into identifiers or keys must
        ''' handle both forms.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">Back Office Conversion Entry</Info> <Info title=""Definition"">Transaction is related to a payment associated with a Back Office Conversion Entry</Info> <Info title=""Origin/Requester"">US NACHA/Jane Roe</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("BOCE")>
        Boce

        ''' <summary>
        ''' Value 22, payment of commercial credit or debit. The parenthesised former name is part
        ''' of the Definition string, and any Description reader returns it unchanged.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">CommercialPayment</Info> <Info title=""Definition"">Transaction is related to a payment of commercial credit or debit. (formerly CommercialCredit)</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("COMC")>
        Comc

        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">Copyright</Info> <Info title=""Definition"">Transaction is payment of copyright.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CPYR")>
        Cpyr

        ''' <summary>
        ''' Value 24, goods only. Gdsv (25) adds services and Gscb (26) adds cash back. The choice
        ''' among the three depends on whether services or cash back are part of the payment.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">PurchaseSaleOfGoods</Info> <Info title=""Definition"">Transaction is related to purchase and sale of goods.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GDDS")>
        Gdds

        ''' <summary>
        ''' Value 25, goods and services together. An Integer 25 read back from storage maps here
        ''' only while the declaration order above is unchanged.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">PurchaseSaleOfGoodsAndServices</Info> <Info title=""Definition"">Transaction is related to purchase and sale of goods and services.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GDSV")>
        Gdsv

        ''' <summary>
        ''' Value 26, goods and services with cash back, under Commercial. Cdcb (1) covers a card
        ''' payment with cash back under Card Settlement, so the same real-world event can fall
        ''' under either block.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">PurchaseSaleOfGoodsAndServicesWithCashBack</Info> <Info title=""Definition"">Transaction is related to purchase and sale of goods and services with cash back.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GSCB")>
        Gscb

        ''' <summary>
        ''' Value 27, licence fees. The enum has no Flags attribute, so a field holds exactly one
        ''' purpose. Combining members with Or only produces another number: Licf Or Cpyr is 27 Or
        ''' 23 = 31, which is Subs.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">LicenseFee</Info> <Info title=""Definition"">Transaction is payment of a license fee.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("LICF")>
        Licf

        ''' <summary>
        ''' Value 28, a point-of-purchase entry. XmlEnumAttribute fixes the XML text, so renaming
        ''' this member would not change the XML. It would still break code and reflection lookups
        ''' that use the name Pope.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">Point of Purchase Entry</Info> <Info title=""Definition"">Transaction is related to a payment associated with a Point of Purchase Entry.</Info> <Info title=""Origin/Requester"">US NACHA/Jane Roe</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("POPE")>
        Pope

        ''' <summary>
        ''' Value 29, royalties. Enum.GetValues returns members in value order, so it lists Roya
        ''' between Pope and Scve, exactly as declared here.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">Royalties</Info> <Info title=""Definition"">Transaction is the payment of royalties.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ROYA")>
        Roya

        ''' <summary>
        ''' Value 30, services only, the counterpart of Gdds (24) for goods. The token letters are
        ''' not the initials of the Name field, so tokens must be copied from the attribute, not
        ''' derived from names.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">PurchaseSaleOfServices</Info> <Info title=""Definition"">Transaction is related to purchase and sale of services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SCVE")>
        Scve

        ''' <summary>
        ''' Value 31, payment for information or entertainment services in print or electronic form.
        ''' This is also the value that Licf Or Cpyr produces, as worked out at Licf.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">Subscription</Info> <Info title=""Definition"">Transaction is related to a payment of information or entertainment services either in printed or electronic form.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SUBS")>
        Subs

        ''' <summary>
        ''' Value 32, payment to a supplier. Enum.IsDefined returns True for 32 and False for 160 or
        ''' any negative, which lets callers check an Integer before casting it into this enum.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">SupplierPayment</Info> <Info title=""Definition"">Transaction is related to a payment to a supplier.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SUPP")>
        Supp

        ''' <summary>
        ''' Value 33, trade services, and the last of the sixteen Commercial members (18 to 33).
        ''' [Char] at 34 and Comt at 35 form the two-member Consumer block.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">TradeServices</Info> <Info title=""Definition"">Transaction is related to a trade services operation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("TRAD")>
        Trad

        ''' <summary>
        ''' Value 34, charity payments. The brackets escape the VB keyword Char so it can serve as
        ''' an identifier. After a dot it can be written plainly, as AtExternalPurpose1Code.Char,
        ''' but standing alone it needs [Char]. Reflection reports the name as Char.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Consumer</Info> <Info title=""Name"">CharityPayment</Info> <Info title=""Definition"">Transaction is a payment for charity reasons.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CHAR")>
        [Char]

        ''' <summary>
        ''' Value 35, a third party collecting funds to pay on behalf of consumers. It closes the
        ''' Consumer block, and Clpr at 36 starts Finance.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Consumer</Info> <Info title=""Name"">ConsumerThirdPartyConsolidatedPayment</Info> <Info title=""Definition"">Transaction is a payment used by a third party who can collect funds to pay on behalf of consumers, ie credit counseling or bill payment companies.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("COMT")>
        Comt

        ''' <summary>
        ''' Value 36, car loan principal repayment, the first Finance member. Hlrp (39) is the
        ''' housing counterpart and Loar (46) the general repayment of a loan to a lender.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">CarLoanPrincipalRepayment</Info> <Info title=""Definition"">Transaction is a payment of car loan principal payment.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CLPR")>
        Clpr

        ''' <summary>
        ''' Value 37, a collection of funds via debit transfer. Its classification is Finance, while
        ''' the close match Coll (12) sits under Cash Mgmt. A classification filter alone will not
        ''' bring the two together.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">DebitCollectionPayment</Info> <Info title=""Definition"">Collection of funds initiated via a debit transfer.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DBTC")>
        Dbtc

        ''' <summary>
        ''' Value 38, government insurance. Govt (64), one letter apart, covers any payment to or
        ''' from a government department, so a typo between them gives a valid but different code.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">GovernmentInsurance</Info> <Info title=""Definition"">Transaction is related to a payment of government insurance.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GOVI")>
        Govi

        ''' <summary>
        ''' Value 39, housing loan repayment. As a worked case, CType(39,
        ''' AtExternalPurpose1Code).ToString() gives Hlrp, while XmlSerializer writes HLRP for the
        ''' same value.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">HousingLoanRepayment</Info> <Info title=""Definition"">Transaction is related to a payment of housing loan.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("HLRP")>
        Hlrp

        ''' <summary>
        ''' Value 40, car insurance premium specifically. Insu (41) is the general insurance
        ''' premium, so the two adjacent values narrow and widen the same idea.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">InsurancePremiumCar</Info> <Info title=""Definition"">Transaction is a payment of car insurance premium.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("INPC")>
        Inpc

        ''' <summary>
        ''' Value 41, an insurance premium in general. Insurance codes are spread over Finance
        ''' (Govi, Inpc, Insu, Lbri, Lifi, Ppti) and Medical (Hlti at 106). Filtering insurance by
        ''' classification alone misses Hlti.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">InsurancePremium</Info> <Info title=""Definition"">Transaction is payment of an insurance premium.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("INSU")>
        Insu

        ''' <summary>
        ''' Value 42, payment of interest. Next to Intc (15) and Intx (137) this is the middle of
        ''' three tokens sharing the INT prefix, so prefix matching on input is ambiguous.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">Interest</Info> <Info title=""Definition"">Transaction is payment of interest.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("INTE")>
        Inte

        ''' <summary>
        ''' Value 43, labour insurance. The DescriptionAttribute string is a compile-time constant.
        ''' Changing its text needs a rebuild, and the XML token stays the same.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">LaborInsurance</Info> <Info title=""Definition"">Transaction is a payment of labor insurance.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("LBRI")>
        Lbri

        ''' <summary>
        ''' Value 44, life insurance. Reflection returns the whole Description fragment as one
        ''' string. The Info fields are not split out, so callers that want Definition alone must
        ''' parse the fragment themselves, wrapping it in a root element first because it holds
        ''' several siblings.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">LifeInsurance</Info> <Info title=""Definition"">Transaction is a payment of life insurance.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("LIFI")>
        Lifi

        ''' <summary>
        ''' Value 45, money transferred to a borrower. Loar (46) is the opposite direction,
        ''' repayment to the lender. The definitions, not the similar names, fix which side each
        ''' code covers.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">Loan</Info> <Info title=""Definition"">Transaction is related to transfer of loan to borrower.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("LOAN")>
        Loan

        ''' <summary>
        ''' Value 46, loan repayment to the lender. It is adjacent to Loan (45), so an off-by-one
        ''' slip in Integer handling turns a payout into a repayment without raising any error.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">LoanRepayment</Info> <Info title=""Definition"">Transaction is related to repayment of loan to lender.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("LOAR")>
        Loar

        ''' <summary>
        ''' Value 47, a payment under an enforcement order, excluding orders from alimony decrees.
        ''' Alimony itself is Almy (113) under Salary &amp; Benefits.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">PaymentBasedOnEnforcementOrder</Info> <Info title=""Definition"">Payment based on enforcement orders except those arising from judicial alimony decrees.</Info> <Info title=""Origin/Requester"">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">16 July 2012</Info> <Info title=""Introduced Date"">16 July 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("PENO")>
        Peno

        ''' <summary>
        ''' Value 48, property insurance. Ptxp (139) is property tax, and its token differs in three
        ''' letters, so the two are easy to confuse when entered by hand.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">PropertyInsurance</Info> <Info title=""Definition"">Transaction is a payment of property insurance.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("PPTI")>
        Ppti

        ''' <summary>
        ''' Value 49, a recurring instalment at regular intervals under Finance. Ihrp (67) and Insm
        ''' (68) cover instalments under General, so the same kind of payment can be coded in more
        ''' than one block.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">RecurringInstallmentPayment</Info> <Info title=""Definition"">Transaction is related to a payment of a recurring installment made at regular intervals.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RINP")>
        Rinp

        ''' <summary>
        ''' Value 50, trust fund payments, and the last of the fifteen Finance members (36 to 50).
        ''' Admg at 51 begins the General block.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">TrustFund</Info> <Info title=""Definition"">Transaction is related to a payment of a trust fund.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("TRFD")>
        Trfd

        ''' <summary>
        ''' Value 51, administrative management. General holds 36 members, values 51 to 86, more
        ''' than any other classification in this enum.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">AdministrativeManagement</Info> <Info title=""Definition"">Transaction is related to a payment associated with administrative management.</Info> <Info title=""Origin/Requester"">CR0155/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ADMG")>
        Admg

        ''' <summary>
        ''' Value 52, an advance payment. Enum.Parse(GetType(AtExternalPurpose1Code), "ADVA") throws
        ''' because Parse compares against member names. With ignoreCase set to True it returns
        ''' Adva, since the name is the token in another case.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">AdvancePayment</Info> <Info title=""Definition"">Transaction is an advance payment.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ADVA")>
        Adva

        ''' <summary>
        ''' Value 53, building maintenance. Origin fields vary in form across members, some naming a
        ''' code list and some a change request, so no code should parse Origin for structure.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">BuildingMaintenance</Info> <Info title=""Definition"">Transaction is related to a payment associated with building maintenance.</Info> <Info title=""Origin/Requester"">CR0155/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("BLDM")>
        Bldm

        ''' <summary>
        ''' Value 54, capital building such as saving for retirement. Savg (97) covers transfers to
        ''' savings or retirement accounts under Investment, so the two overlap in meaning but
        ''' differ in classification.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">CapitalBuilding</Info> <Info title=""Definition"">Transaction is related to capital building fringe fortune, ie capital building for retirement.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CBFF")>
        Cbff

        ''' <summary>
        ''' Value 55, payment of a credit card account. Cdbl (56) is payment of a credit card bill
        ''' and Iccp (65) a reimbursement of a credit card payment. These are three separate codes,
        ''' not synonyms.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">CreditCardPayment</Info> <Info title=""Definition"">Transaction is related to a payment of credit card account.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CCRD")>
        Ccrd

        ''' <summary>
        ''' Value 56, a credit card bill. The brackets are needed because CDbl is a VB conversion
        ''' keyword and VB identifiers ignore case, so Cdbl would otherwise clash with it. The
        ''' brackets are not part of the name, which reflection reports as Cdbl.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">CreditCardBill</Info> <Info title=""Definition"">Transaction is related to a payment of credit card bill.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CDBL")>
        [Cdbl]

        ''' <summary>
        ''' Value 57, a cancellation fee. Ofee (72) is the opening-fee counterpart within the same
        ''' General block.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">CancellationFee</Info> <Info title=""Definition"">Transaction is related to a payment of cancellation fee.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CFEE")>
        Cfee

        ''' <summary>
        ''' Value 58, payment of costs in general. Unknown tokens have no fallback to this member or
        ''' to Othr; text that is not one of the 160 tokens fails when XmlSerializer reads it.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Costs</Info> <Info title=""Definition"">Transaction is related to payment of costs.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("COST")>
        Cost

        ''' <summary>
        ''' Value 59, carpark charges. Its Description has eight Info elements, the last with an
        ''' empty title, one more than the usual seven. The same shape appears at Educ, Fcpm, Ivpt,
        ''' Rebt, Tbil, Tcsc and others, so readers must not assume a fixed count.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Carpark Charges</Info> <Info title=""Definition"">Transaction is related to carpark charges.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CPKC")>
        Cpkc

        ''' <summary>
        ''' Value 60, a debit card payment. Idcp (66) is the reimbursement of one, so value
        ''' direction matters when mapping card events.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Debit Card Payment</Info> <Info title=""Definition"">Transaction is related to a debit card payment.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DCRD")>
        Dcrd

        ''' <summary>
        ''' Value 61, study or tuition fees. Stdy (82) has nearly the same definition, so documents
        ''' may use either token for the same kind of payment, and readers that classify payments
        ''' should accept both.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Education</Info> <Info title=""Definition"">Transaction is related to a payment of study/tuition fees.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("EDUC")>
        Educ

        ''' <summary>
        ''' Value 62, state aid after natural disasters. The enum has no method to fetch a
        ''' definition, so this text is reachable only through the DescriptionAttribute on the
        ''' field.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">FinancialAidInCaseOfNaturalDisaster</Info> <Info title=""Definition"">Financial aid by State authorities for abolition of consequences of natural disasters.</Info> <Info title=""Origin/Requester"">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">16 July 2012</Info> <Info title=""Introduced Date"">16 July 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("FAND")>
        Fand

        ''' <summary>
        ''' Value 63, late fees and charges. The Description holds &amp;amp; in source and at run
        ''' time. Only parsing the fragment as XML turns each &amp;amp; into a single ampersand, so
        ''' raw string comparisons must use the escaped form.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Late Payment of Fees &amp; Charges</Info> <Info title=""Definition"">Transaction is the payment for late fees &amp; charges. E.g Credit card charges</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("FCPM")>
        Fcpm

        ''' <summary>
        ''' Value 64, a payment to or from a government department. It is one letter from Govi (38),
        ''' which is government insurance, so an input check cannot catch a swap between them.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">GovernmentPayment</Info> <Info title=""Definition"">Transaction is a payment to or from a government department.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GOVT")>
        Govt

        ''' <summary>
        ''' Value 65, a reimbursement of a credit card payment. The Definition sets that meaning
        ''' whatever the wording of the Name field, so mappings should follow the Definition.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">IrrevocableCreditCardPayment</Info> <Info title=""Definition"">Transaction is reimbursement of credit card payment.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ICCP")>
        Iccp

        ''' <summary>
        ''' Value 66, the debit card counterpart of Iccp (65). The tokens differ only in the second
        ''' letter.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">IrrevocableDebitCardPayment</Info> <Info title=""Definition"">Transaction is reimbursement of debit card payment.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("IDCP")>
        Idcp

        ''' <summary>
        ''' Value 67, payment under an instalment or hire-purchase agreement. When stored as an
        ''' Integer, 67 means Ihrp only in this exact declaration order.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">InstalmentHirePurchaseAgreement</Info> <Info title=""Definition"">Transaction is payment for an installment/hire-purchase agreement.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("IHRP")>
        Ihrp

        ''' <summary>
        ''' Value 68, an instalment payment. Rinp (49) is the recurring-at-regular-intervals variant
        ''' filed under Finance.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Installment</Info> <Info title=""Definition"">Transaction is related to a payment of an installment.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("INSM")>
        Insm

        ''' <summary>
        ''' Value 69, payment of invoices. Its Description has the eight-Info shape noted at Cpkc,
        ''' with an untitled last element.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Invoice Payment</Info> <Info title=""Definition"">Transaction is the payment for invoices.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("IVPT")>
        Ivpt

        ''' <summary>
        ''' Value 70, a payment covering several service types. A field of this enum holds one
        ''' value, so this member, not a combination, is how several types are expressed.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">MultipleServiceTypes</Info> <Info title=""Definition"">Transaction is related to a payment for multiple service types.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("MSVC")>
        Msvc

        ''' <summary>
        ''' Value 71, services not specified elsewhere. Othr (73) is the broader other-purpose code,
        ''' so the two are not interchangeable.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">NotOtherwiseSpecified</Info> <Info title=""Definition"">Transaction is related to a payment for type of services not specified elsewhere.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("NOWS")>
        Nows

        ''' <summary>
        ''' Value 72, an opening fee, paired with Cfee (57) for cancellation.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">OpeningFee</Info> <Info title=""Definition"">Transaction is related to a payment of opening fee.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("OFEE")>
        Ofee

        ''' <summary>
        ''' Value 73, other purpose. It is not the default: a field that was never assigned holds
        ''' Cblk (0). Code that wants Othr as a fallback must assign it explicitly.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Other</Info> <Info title=""Definition"">Other payment purpose.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("OTHR")>
        Othr

        ''' <summary>
        ''' Value 74, pre-authorised debit origination. It shares the General block with the card
        ''' and debit codes but concerns how the debit was authorised, not the instrument.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Preauthorized debit</Info> <Info title=""Definition"">Transaction is related to a pre-authorized debit origination</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("PADD")>
        Padd

        ''' <summary>
        ''' Value 75, payment terms specifications. Its Integer value sits between Padd (74) and
        ''' Rcke (76), matching the token order inside this block.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">PaymentTerms</Info> <Info title=""Definition"">Transaction is related to payment terms specifications</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("PTSP")>
        Ptsp

        ''' <summary>
        ''' Value 76, a re-presented check entry. RCKE and RCPT (77) share the RC prefix, so the
        ''' last two letters decide the code.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Re-presented Check Entry</Info> <Info title=""Definition"">Transaction is related to a payment associated with a re-presented check entry</Info> <Info title=""Origin/Requester"">US NACHA/Jane Roe</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RCKE")>
        Rcke

        ''' <summary>
        ''' Value 77, payment of a receipt, next to Rcke (76). A stored 77 resolves here only while
        ''' declaration order holds.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">ReceiptPayment</Info> <Info title=""Definition"">Transaction is related to a payment of receipt.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RCPT")>
        Rcpt

        ''' <summary>
        ''' Value 78, payment of a rebate. Refu (79) is a refund and Rimb (81) a reimbursement of an
        ''' erroneous transaction, three separate codes that should not be folded into one.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Rebate</Info> <Info title=""Definition"">Transaction is the payment of a rebate.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("REBT")>
        Rebt

        ''' <summary>
        ''' Value 79, payment of a refund in general. Taxr (144) is the tax-specific refund under
        ''' Tax.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Refund</Info> <Info title=""Definition"">Transaction is the payment of a refund.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("REFU")>
        Refu

        ''' <summary>
        ''' Value 80, payment of rent. Like Cash, Loan, Cost and View, the member name is a plain
        ''' word, yet XmlSerializer still maps it only through the attribute token RENT.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Rent</Info> <Info title=""Definition"">Transaction is the payment of rent.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RENT")>
        Rent

        ''' <summary>
        ''' Value 81, reimbursement of a previous erroneous transaction. It differs from Refu (79),
        ''' whose definition has no link to an error.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Reimbursement of a previous erroneous transaction</Info> <Info title=""Definition"">Transaction is related to a reimbursement of a previous erroneous transaction.</Info> <Info title=""Origin/Requester"">CodeEval 3Q2013 CR0308-German Savings Banks</Info> <Info title=""Status"">Name and definition updated</Info> <Info title=""Status Date"">2 December 2013</Info> <Info title=""Introduced Date"">2 December 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RIMB")>
        Rimb

        ''' <summary>
        ''' Value 82, study or tuition costs, near-identical to Educ (61). See Educ for why readers
        ''' should treat the two alike.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Study</Info> <Info title=""Definition"">Transaction is related to a payment of study/tuition costs.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("STDY")>
        Stdy

        ''' <summary>
        ''' Value 83, a telecommunications bill under General. Phon (157) and Otlc (156) under
        ''' Utilities cover telephone and other telecom bills, so three tokens can describe a
        ''' similar payment.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Telecommunications Bill</Info> <Info title=""Definition"">Transaction is related to a payment of telecommunications related bill.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("TBIL")>
        Tbil

        ''' <summary>
        ''' Value 84, charges levied by a town council. It is another eight-Info Description, as at
        ''' Cpkc.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Town Council Service Charges</Info> <Info title=""Definition"">Transaction is related to a payment associated with charges levied by a town council.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("TCSC")>
        Tcsc

        ''' <summary>
        ''' Value 85, a payment initiated by telephone. This and Webi (86) describe the channel
        ''' rather than what is being paid for.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Telephone-Initiated Transaction</Info> <Info title=""Definition"">Transaction is related to a payment initiated via telephone.</Info> <Info title=""Origin/Requester"">US NACHA/Jane Roe</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("TELI")>
        Teli

        ''' <summary>
        ''' Value 86, a payment initiated via internet, and the last General member. Anni at 87
        ''' begins the Investment block.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">General</Info> <Info title=""Name"">Internet-Initiated Transaction</Info> <Info title=""Definition"">Transaction is related to a payment initiated via internet.</Info> <Info title=""Origin/Requester"">US NACHA/Jane Roe</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("WEBI")>
        Webi

        ''' <summary>
        ''' Value 87, settlement of an annuity tied to credit, insurance or investments, and the
        ''' first of fourteen Investment members (87 to 100).
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Annuity</Info> <Info title=""Definition"">Transaction settles annuity related to credit, insurance, investments, other.n</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ANNI")>
        Anni

        ''' <summary>
        ''' Value 88, a custodian account management fee where the custodian bank and the
        ''' account-servicing bank coincide. Cfdi (89) and Sepi (99) carry the same in-house
        ''' condition.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Custodian Management fee In-house</Info> <Info title=""Definition"">Transaction is the payment of custodian account management fee where custodian bank and current account servicing bank coincide</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0250-DSGV.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CAFI")>
        Cafi

        ''' <summary>
        ''' Value 89, capital falling due where custodian and account-servicing bank coincide. It is
        ''' one of three in-house Investment codes.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Capital falling due In-house</Info> <Info title=""Definition"">Transaction is the payment of capital falling due where custodian bank and current account servicing bank coincide</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0250-DSGV.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CFDI")>
        Cfdi

        ''' <summary>
        ''' Value 90, payment of commodities. Prme (96) is the narrower precious-metal code in the
        ''' same block.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">CommodityTransfer</Info> <Info title=""Definition"">Transaction is payment of commodities.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CMDT")>
        Cmdt

        ''' <summary>
        ''' Value 91, a derivatives transaction. Hedg (94) covers hedging operations, which a
        ''' derivatives payment may also serve, so the two may overlap in meaning.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Derivatives</Info> <Info title=""Definition"">Transaction is related to a derivatives transaction</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DERI")>
        Deri

        ''' <summary>
        ''' Value 92, payment of dividends. Values continue in declaration order, so Divd is always
        ''' one above Deri and one below Frex.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Dividend</Info> <Info title=""Definition"">Transaction is payment of dividends.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DIVD")>
        Divd

        ''' <summary>
        ''' Value 93, a foreign exchange operation. Its Integer value lies inside the Investment
        ''' range 87 to 100, which a range check can use to test the block.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">ForeignExchange</Info> <Info title=""Definition"">Transaction is related to a foreign exchange operation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("FREX")>
        Frex

        ''' <summary>
        ''' Value 94, a hedging operation, next to Frex (93) and Invs (95).
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Hedging</Info> <Info title=""Definition"">Transaction is related to a hedging operation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("HEDG")>
        Hedg

        ''' <summary>
        ''' Value 95, mutual funds, investment products and shares. Secu (98) is payment of
        ''' securities in general and Sepi (99) an in-house securities purchase.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Investment &amp; Securities</Info> <Info title=""Definition"">Transaction is for the payment of mutual funds, investment products and shares</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("INVS")>
        Invs

        ''' <summary>
        ''' Value 96, a precious metal operation, the narrower sibling of Cmdt (90).
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">PreciousMetal</Info> <Info title=""Definition"">Transaction is related to a precious metal operation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("PRME")>
        Prme

        ''' <summary>
        ''' Value 97, a transfer to a savings or retirement account. Compare Cbff (54) under
        ''' General.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Savings</Info> <Info title=""Definition"">Transfer to savings/retirement account.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SAVG")>
        Savg

        ''' <summary>
        ''' Value 98, payment of securities in general. Sepi (99) follows with the in-house purchase
        ''' variant.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Securities</Info> <Info title=""Definition"">Transaction is the payment of securities.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SECU")>
        Secu

        ''' <summary>
        ''' Value 99, a securities purchase where the custodian and account-servicing bank coincide,
        ''' the third in-house Investment code with Cafi and Cfdi.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Securities Purchase In-house</Info> <Info title=""Definition"">Transaction is the payment of a purchase of securities where custodian bank and current account servicing bank coincide</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0250-DSGV.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SEPI")>
        Sepi

        ''' <summary>
        ''' Value 100, treasury operations, and the last Investment member. Ants at 101 opens
        ''' Medical.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">TreasuryPayment</Info> <Info title=""Definition"">Transaction is related to treasury operations.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("TREA")>
        Trea

        ''' <summary>
        ''' Value 101, anesthesia services, first of eleven Medical members ending at View (111).
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">AnesthesiaServices</Info> <Info title=""Definition"">Transaction is a payment for anesthesia services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ANTS")>
        Ants

        ''' <summary>
        ''' Value 102, a convalescent care facility. Icrf (108) and Ltcf (109) cover intermediate
        ''' and long-term care facilities, so the facility type picks the code.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">ConvalescentCareFacility</Info> <Info title=""Definition"">Transaction is a payment for convalescence care facility services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CVCF")>
        Cvcf

        ''' <summary>
        ''' Value 103, use of durable medical equipment, within the Medical range 101 to 111.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">DurableMedicaleEquipment</Info> <Info title=""Definition"">Transaction is a payment is for use of durable medical equipment.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DMEQ")>
        Dmeq

        ''' <summary>
        ''' Value 104, dental services, one of the service-specific Medical codes beside the general
        ''' Mdcs (110).
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">DentalServices</Info> <Info title=""Definition"">Transaction is a payment for dental services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("DNTS")>
        Dnts

        ''' <summary>
        ''' Value 105, home health care. Hlti (106) differs only in its last letter and means health
        ''' insurance.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">HomeHealthCare</Info> <Info title=""Definition"">Transaction is a payment for home health care services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("HLTC")>
        Hltc

        ''' <summary>
        ''' Value 106, health insurance, the one insurance code filed under Medical rather than
        ''' Finance.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">HealthInsurance</Info> <Info title=""Definition"">Transaction is a payment of health insurance.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("HLTI")>
        Hlti

        ''' <summary>
        ''' Value 107, hospital care services. Mdcs (110) is the general medical care code.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">HospitalCare</Info> <Info title=""Definition"">Transaction is a payment for hospital care services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("HSPC")>
        Hspc

        ''' <summary>
        ''' Value 108, an intermediate care facility, between Cvcf (102) and Ltcf (109) in the
        ''' facility codes.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">IntermediateCareFacility</Info> <Info title=""Definition"">Transaction is a payment for intermediate care facility services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ICRF")>
        Icrf

        ''' <summary>
        ''' Value 109, a long-term care facility. The three facility codes are not adjacent, so a
        ''' value range does not select them.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">LongTermCareFacility</Info> <Info title=""Definition"">Transaction is a payment for long-term care facility services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("LTCF")>
        Ltcf

        ''' <summary>
        ''' Value 110, medical care services in general. The more specific Medical codes precede it
        ''' by value.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">MedicalServices</Info> <Info title=""Definition"">Transaction is a payment for medical care services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("MDCS")>
        Mdcs

        ''' <summary>
        ''' Value 111, vision care, and the last Medical member. The token VIEW reads like a word
        ''' but is only the code.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">VisionCare</Info> <Info title=""Definition"">Transaction is a payment for vision care services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("VIEW")>
        View

        ''' <summary>
        ''' Value 112, payment of allowances, opening the Salary &amp; Benefits block. Its
        ''' Classification1 is written with spaces around &amp;amp;.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Allowance</Info> <Info title=""Definition"">Transaction is the payment of allowances.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ALLW")>
        Allw

        ''' <summary>
        ''' Value 113, payment of alimony. Peno (47) excludes payments from alimony decrees.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">AlimonyPayment</Info> <Info title=""Definition"">Transaction is the payment of alimony.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ALMY")>
        Almy

        ''' <summary>
        ''' Value 114, a payment meant to encourage parents to have more children. It is another
        ''' eight-Info Description, as at Cpkc.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Baby Bonus Scheme</Info> <Info title=""Definition"">Transaction is related to a payment made as incentive to encourage parents to have more children</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("BBSC")>
        Bbsc

        ''' <summary>
        ''' Value 115, child benefit. Bene (116) covers unemployment or disability benefits.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">ChildBenefit</Info> <Info title=""Definition"">Transaction is related to a payment made to assist parent/guardian to maintain child.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("BECH")>
        Bech

        ''' <summary>
        ''' Value 116, a payment to an unemployed or disabled person. Ssbe (128) is the wider social
        ''' security benefit.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">UnemploymentDisabilityBenefit</Info> <Info title=""Definition"">Transaction is related to a payment to a person who is unemployed/disabled.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("BENE")>
        Bene

        ''' <summary>
        ''' Value 117, a bonus. Its Name field ends with a period, so code that turns Name into
        ''' identifiers must strip punctuation.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">BonusPayment.</Info> <Info title=""Definition"">Transaction is related to payment of a bonus.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("BONU")>
        Bonu

        ''' <summary>
        ''' Value 118, payment of commission. COMM differs from COMC (22) and COMT (35) only in the
        ''' last letter.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Commission</Info> <Info title=""Definition"">Transaction is payment of commission.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("COMM")>
        Comm

        ''' <summary>
        ''' Value 119, a company paying a bank to finance social loans to employees.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">CompanySocialLoanPaymentToBank</Info> <Info title=""Definition"">Transaction is a payment by a company to a bank for financing social loans to employees.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CSLP")>
        Cslp

        ''' <summary>
        ''' Value 120, category A. Gvea to Gved are four consecutive values, 120 to 123, for
        ''' categories A to D, so a category letter maps to 120 plus its position: D gives 120 + 3 =
        ''' 123.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Austrian Government Employees Category A</Info> <Info title=""Definition"">Transaction is payment to category A Austrian government employees.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GVEA")>
        Gvea

        ''' <summary>
        ''' Value 121, category B, the second of the four consecutive government-employee codes.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Austrian Government Employees Category B</Info> <Info title=""Definition"">Transaction is payment to category B Austrian government employees.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GVEB")>
        Gveb

        ''' <summary>
        ''' Value 122, category C. Its value is 120 + 2 under the scheme worked out at Gvea.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Austrian Government Employees Category C</Info> <Info title=""Definition"">Transaction is payment to category C Austrian government employees.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GVEC")>
        Gvec

        ''' <summary>
        ''' Value 123, category D, the last of the four government-employee codes.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Austrian Government Employees Category D</Info> <Info title=""Definition"">Transaction is payment to category D Austrian government employees.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GVED")>
        Gved

        ''' <summary>
        ''' Value 124, payroll. Sala (127) is payment of salaries, so the two are separate codes.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Payroll</Info> <Info title=""Definition"">Transaction is related to the payment of payroll.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("PAYR")>
        Payr

        ''' <summary>
        ''' Value 125, a pension. PENS shares its first three letters with PENO (47), a payment
        ''' under an enforcement order.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">PensionPayment</Info> <Info title=""Definition"">Transaction is the payment of pension.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("PENS")>
        Pens

        ''' <summary>
        ''' Value 126, payment of a price. It sits inside the Salary &amp; Benefits range despite
        ''' its general wording, so classification filtering places it there.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">PricePayment</Info> <Info title=""Definition"">Transaction is related to a payment of a price.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("PRCP")>
        Prcp

        ''' <summary>
        ''' Value 127, payment of salaries, distinct from Payr (124).
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">SalaryPayment</Info> <Info title=""Definition"">Transaction is the payment of salaries.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SALA")>
        Sala

        ''' <summary>
        ''' Value 128, a government social security benefit, and the last member whose
        ''' Classification1 is written as Salary &amp;amp; Benefits with spaces.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">SocialSecurityBenefit</Info> <Info title=""Definition"">Transaction is a social security benefit, ie payment made by a government to support individuals.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("SSBE")>
        Ssbe

        ''' <summary>
        ''' Value 129, a payment concerning active employment policy. From here to Rhbs (132) the
        ''' Classification1 text is written without spaces around &amp;amp;. An exact-match grouping
        ''' on that field puts these four apart from Allw to Ssbe.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary&amp;Benefits</Info> <Info title=""Name"">ActiveEmploymentPolicy</Info> <Info title=""Definition"">Payment concerning active employment policy.</Info> <Info title=""Origin/Requester"">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">16 July 2012</Info> <Info title=""Introduced Date"">16 July 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("AEMP")>
        Aemp

        ''' <summary>
        ''' Value 130, compensation to unemployed persons during insolvency procedures, in the
        ''' unspaced Salary&amp;amp;Benefits group.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary&amp;Benefits</Info> <Info title=""Name"">GuaranteeFundRightsPayment</Info> <Info title=""Definition"">Compensation to unemployed persons during insolvency procedures.</Info> <Info title=""Origin/Requester"">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">16 July 2012</Info> <Info title=""Introduced Date"">16 July 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GFRP")>
        Gfrp

        ''' <summary>
        ''' Value 131, payment to victims of war violence and to disabled soldiers, also in the
        ''' unspaced group.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary&amp;Benefits</Info> <Info title=""Name"">GovermentWarLegislationTransfer</Info> <Info title=""Definition"">Payment to victims of war violence and to disabled soldiers.</Info> <Info title=""Origin/Requester"">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">16 July 2012</Info> <Info title=""Introduced Date"">16 July 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GWLT")>
        Gwlt

        ''' <summary>
        ''' Value 132, a benefit during occupational rehabilitation, and the last of the four
        ''' unspaced-classification members.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Salary&amp;Benefits</Info> <Info title=""Name"">RehabilitationSupport</Info> <Info title=""Definition"">Benefit for the duration of occupational rehabilitation.</Info> <Info title=""Origin/Requester"">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">16 July 2012</Info> <Info title=""Introduced Date"">16 July 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RHBS")>
        Rhbs

        ''' <summary>
        ''' Value 133, estate tax, first of twelve Tax members ending at Taxr (144).
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">EstateTax</Info> <Info title=""Definition"">Transaction is related to a payment of estate tax.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ESTX")>
        Estx

        ''' <summary>
        ''' Value 134, a foreign worker levy. FWLV does not end in TX, so a suffix test does not
        ''' find all tax codes.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">Foreign Worker Levy</Info> <Info title=""Definition"">Transaction is related to a payment of Foreign Worker Levy</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("FWLV")>
        Fwlv

        ''' <summary>
        ''' Value 135, goods and services tax. Vatx (142) is value added tax, so the tax regime
        ''' picks the code.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">Goods &amp; Services Tax</Info> <Info title=""Definition"">Transaction is the payment of Goods &amp; Services Tax</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GSTX")>
        Gstx

        ''' <summary>
        ''' Value 136, housing tax. Ptxp (139) is property tax, a separate code.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">HousingTax</Info> <Info title=""Definition"">Transaction is related to a payment of housing tax.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("HSTX")>
        Hstx

        ''' <summary>
        ''' Value 137, income tax. Nitx (138) is net income tax, adjacent in value.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">IncomeTax</Info> <Info title=""Definition"">Transaction is related to a payment of income tax.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("INTX")>
        Intx

        ''' <summary>
        ''' Value 138, net income tax, the next value after Intx (137).
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">NetIncomeTax</Info> <Info title=""Definition"">Transaction is related to a payment of net income tax.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("NITX")>
        Nitx

        ''' <summary>
        ''' Value 139, property tax. Its token has TX in the middle, another case a suffix test for
        ''' TX misses.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">Property Tax</Info> <Info title=""Definition"">Transaction is related to a payment of property tax.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("PTXP")>
        Ptxp

        ''' <summary>
        ''' Value 140, road tax. Trpt (149) under Transport covers electronic road pricing, a
        ''' different code.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">Road Tax</Info> <Info title=""Definition"">Transaction is related to a payment of road tax.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RDTX")>
        Rdtx

        ''' <summary>
        ''' Value 141, the payment of taxes in general. The specific tax codes around it take
        ''' precedence when they fit.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">TaxPayment</Info> <Info title=""Definition"">Transaction is the payment of taxes.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("TAXS")>
        Taxs

        ''' <summary>
        ''' Value 142, value added tax, next to Taxs (141) and Whld (143).
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">ValueAddedTaxPayment</Info> <Info title=""Definition"">Transaction is the payment of value added tax.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("VATX")>
        Vatx

        ''' <summary>
        ''' Value 143, withholding tax. WHLD is another tax token without TX.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">WithHolding</Info> <Info title=""Definition"">Transaction is related to a payment of withholding tax.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("WHLD")>
        Whld

        ''' <summary>
        ''' Value 144. It is declared after Whld, so token order in the Tax block is not
        ''' alphabetical, yet its value still follows position. Refu (79) is the general refund
        ''' code.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">TaxRefund</Info> <Info title=""Definition"">Transaction is the refund of a tax payment or obligation.</Info> <Info title=""Origin/Requester"">CR0155/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("TAXR")>
        Taxr

        ''' <summary>
        ''' Value 145, air transport, first of five Transport members ending at Trpt (149).
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Transport</Info> <Info title=""Name"">Air</Info> <Info title=""Definition"">Transaction is a payment for air transport related business.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("AIRB")>
        Airb

        ''' <summary>
        ''' Value 146, bus transport. Transport tokens end in B except Rlwy and Trpt, so no single
        ''' suffix marks the block.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Transport</Info> <Info title=""Name"">Bus</Info> <Info title=""Definition"">Transaction is a payment for bus transport related business.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("BUSB")>
        Busb

        ''' <summary>
        ''' Value 147, ferry-related business, within the Transport range 145 to 149.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Transport</Info> <Info title=""Name"">Ferry</Info> <Info title=""Definition"">Transaction is a payment for ferry related business.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("FERB")>
        Ferb

        ''' <summary>
        ''' Value 148, railway transport.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Transport</Info> <Info title=""Name"">Railway</Info> <Info title=""Definition"">Transaction is a payment for railway transport related business.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("RLWY")>
        Rlwy

        ''' <summary>
        ''' Value 149, top-up of prepaid cards and electronic road pricing. Its Name field is
        ''' RoadPricing, whose initials do not match the token, which is why tokens are taken only
        ''' from the attribute.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Transport</Info> <Info title=""Name"">RoadPricing</Info> <Info title=""Definition"">Transaction is for the payment to top-up pre-paid card and electronic road pricing for the purpose of transportation</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("TRPT")>
        Trpt

        ''' <summary>
        ''' Value 150, cable TV bill, first of ten Utilities members ending at Wter (159).
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">CableTVBill</Info> <Info title=""Definition"">Transaction is related to a payment of cable TV bill.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("CBTV")>
        Cbtv

        ''' <summary>
        ''' Value 151, an electricity bill. Ubil (158) covers a common provider of gas, water and/or
        ''' electricity, overlapping this code.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">ElectricityBill</Info> <Info title=""Definition"">Transaction is related to a payment of electricity bill.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ELEC")>
        Elec

        ''' <summary>
        ''' Value 152, a utility operation in general. The specific bill codes around it narrow it.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">Energies</Info> <Info title=""Definition"">Transaction is related to a utility operation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("ENRG")>
        Enrg

        ''' <summary>
        ''' Value 153, a gas bill, another case Ubil (158) may also cover.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">GasBill</Info> <Info title=""Definition"">Transaction is related to a payment of gas bill.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("GASB")>
        Gasb

        ''' <summary>
        ''' Value 154, network charges. Nwcm (155) is network communication, one letter apart.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">NetworkCharge</Info> <Info title=""Definition"">Transaction is related to a payment of network charges.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("NWCH")>
        Nwch

        ''' <summary>
        ''' Value 155, network communication. It sits between Nwch (154) and Otlc (156).
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">NetworkCommunication</Info> <Info title=""Definition"">Transaction is related to a payment of network communication.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("NWCM")>
        Nwcm

        ''' <summary>
        ''' Value 156, other telecom bills. Tbil (83) under General and Phon (157) are the
        ''' neighbouring telecom codes.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">OtherTelecomRelatedBill</Info> <Info title=""Definition"">Transaction is related to a payment of other telecom related bill.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("OTLC")>
        Otlc

        ''' <summary>
        ''' Value 157, a telephone bill, the Utilities counterpart of Tbil (83).
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">TelephoneBill</Info> <Info title=""Definition"">Transaction is related to a payment of telephone bill.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("PHON")>
        Phon

        ''' <summary>
        ''' Value 158, a common utility provider of gas, water and/or electricity. It is the
        ''' eight-Info Description shape noted at Cpkc.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">Utilities</Info> <Info title=""Definition"">Transaction is for the payment to common utility provider that provide gas, water and/or electricity.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("UBIL")>
        Ubil

        ''' <summary>
        ''' Value 159, a water bill, and the highest value. Members 0 to 159 make 160 in all, so 160
        ''' and above, and negatives, are undefined; XmlSerializer will not write them.
        ''' </summary>
        <System.ComponentModel.DescriptionAttribute("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">WaterBill</Info> <Info title=""Definition"">Transaction is related to a payment of water bill.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
        <System.Xml.Serialization.XmlEnumAttribute("WTER")>
        Wter
    End Enum

End Namespace
