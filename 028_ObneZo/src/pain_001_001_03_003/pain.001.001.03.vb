Option Strict Off
Option Explicit On

Namespace pain_001_001_03_003
''' <summary>
''' The XML type name keeps the ISO_ prefix and underscore that the VB name drops, so a search of
''' the schema for the VB name finds nothing. Renaming the enum leaves the written XML unchanged,
''' while changing the XmlType name or namespace changes it. On reading, each element's text is
''' matched exactly, case included, against the XmlEnum strings. Text that matches none, an empty
''' element among them, makes XmlSerializer throw rather than fall back to a default. A field of
''' this type that is never assigned holds Bban, value 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("ISO_ExternalAccountIdentification1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum IsoExternalAccountIdentification1Code
    
    '''<Info title="Name">BBANIdentifier</Info><Info title="Definition">Basic Bank Account Number (BBAN) - identifier used nationally by financial institutions, ie, in individual countries, generally as part of a National Account Numbering Scheme(s), to uniquely identify the account of a customer.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("BBAN"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">BBANIdentifier</Info> <Info title=""Definition"">Basic Bank Account Number (BBAN) - identifier used nationally by financial institutions, ie, in individual count"& _ 
        "ries, generally as part of a National Account Numbering Scheme(s), to uniquely identify the account of a cust"& _ 
        "omer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info t"& _ 
        "itle=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Bban
    
    '''<Info title="Name">CHIPSUniversalIdentifier</Info><Info title="Definition">(United States) Clearing House Interbank Payments System (CHIPS) Universal Identification (UID) - identifies entities that own accounts at CHIPS participating financial institutions, through which CHIPS payments are effected. The CHIPS UID is assigned by the New York Clearing House.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("CUID"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">CHIPSUniversalIdentifier</Info> <Info title=""Definition"">(United States) Clearing House Interbank Payments System (CHIPS) Universal Identification (UID) - "& _ 
        "identifies entities that own accounts at CHIPS participating financial institutions, through which CHIPS pay"& _ 
        "ments are effected. The CHIPS UID is assigned by the New York Clearing House.</Info> <Info title=""Origin/Req"& _ 
        "uester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <"& _ 
        "Info title=""Introduced Date"">April 2009</Info>")>  _
    Cuid
    
    '''<Info title="Name">UPICIdentifier</Info><Info title="Definition">Universal Payment Identification Code (UPIC) - identifier used by the New York Clearing House to mask confidential data, such as bank accounts and bank routing numbers. UPIC numbers remain with business customers, regardless of banking relationship changes.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("UPIC"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">UPICIdentifier</Info> <Info title=""Definition"">Universal Payment Identification Code (UPIC) - identifier used by the New York Clearing House to mask c"& _ 
        "onfidential data, such as bank accounts and bank routing numbers. UPIC numbers remain with business customers"& _ 
        ", regardless of banking relationship changes.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <"& _ 
        "Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 200"& _ 
        "9</Info>")>  _
    Upic
End Enum

''' <summary>
''' Members take implicit Integer values in declaration order, Bonu 0 through Whld 24. Inserting a
''' code keeps every XML text the same but renumbers each member after it: one inserted before Othr
''' moves Othr from 14 to 15. That matters wherever the number rather than the text is kept or
''' compared. Each member's doc comment and its DescriptionAttribute carry the same Info text, the
''' attribute with a space between Info elements, so a changed definition has to be made in both
''' places. An attribute argument must be a constant, so the pieces joined with &amp; form one
''' string at compile time, and the breaks inside words never reach the value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("ISO_ExternalCategoryPurpose1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum IsoExternalCategoryPurpose1Code
    
    '''<Info title="Name">BonusPayment</Info><Info title="Definition">Transaction is the payment of a bonus.</Info><Info title="Origin/Requester">CR0156/CGI Group</Info><Info title="Status">New</Info><Info title="Status Date">9 February 2012</Info><Info title="Introduced Date">9 February 2012</Info>
    <System.Xml.Serialization.XmlEnumAttribute("BONU"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">BonusPayment</Info> <Info title=""Definition"">Transaction is the payment of a bonus.</Info> <Info "& _ 
        "title=""Origin/Requester"">CR0156/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 Fe"& _ 
        "bruary 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>  _
    Bonu
    
    '''<Info title="Name">CashManagementTransfer</Info><Info title="Definition">Transaction is a general cash management instruction.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("CASH"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">CashManagementTransfer</Info> <Info title=""Definition"">Transaction is a general "& _ 
        "cash management instruction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Sta"& _ 
        "tus"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Cash
    
    '''<Info title="Name">Credit Card Payment</Info><Info title="Definition">Transaction is related to a payment of credit card.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("CCRD"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Credit Card Payment</Info> <Info title=""Definition"">Transaction is related to "& _ 
        "a payment of credit card.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Statu"& _ 
        "s"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Ccrd
    
    '''<Info title="Name">TradeSettlementPayment</Info><Info title="Definition">Transaction is related to settlement of a trade, eg a foreign exchange deal or a securities transaction.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("CORT"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">TradeSettlementPayment</Info> <Info title=""Definition"">Transaction is related to s"& _ 
        "ettlement of a trade, eg a foreign exchange deal or a securities transaction.</Info> <Info title=""Origin/Requ"& _ 
        "ester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <In"& _ 
        "fo title=""Introduced Date"">April 2009</Info>")>  _
    Cort
    
    '''<Info title="Name">Debit Card Payment</Info><Info title="Definition">Transaction is related to a payment of debit card.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("DCRD"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Debit Card Payment</Info> <Info title=""Definition"">Transaction is related to a"& _ 
        " payment of debit card.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">"& _ 
        "New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Dcrd
    
    '''<Info title="Name">Dividend</Info><Info title="Definition">Transaction is the payment of dividends.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("DIVI"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Dividend</Info> <Info title=""Definition"">Transaction is the payment of dividen"& _ 
        "ds.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info tit"& _ 
        "le=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Divi
    
    '''<Info title="Name">Epayment</Info><Info title="Definition">Transaction is related to ePayment via Online-Banking</Info><Info title="Origin/Requester">CR0063/Stuzza</Info><Info title="Status">New</Info><Info title="Status Date">23 May 2011</Info><Info title="Introduced Date">23 May 2011</Info>
    <System.Xml.Serialization.XmlEnumAttribute("EPAY"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Epayment</Info> <Info title=""Definition"">Transaction is related to ePayment vi"& _ 
        "a Online-Banking</Info> <Info title=""Origin/Requester"">CR0063/Stuzza</Info> <Info title=""Status"">New</Info> <"& _ 
        "Info title=""Status Date"">23 May 2011</Info> <Info title=""Introduced Date"">23 May 2011</Info>")>  _
    Epay
    
    '''<Info title="Name">GovernmentPayment</Info><Info title="Definition">Transaction is a payment to or from a government department.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("GOVT"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">GovernmentPayment</Info> <Info title=""Definition"">Transaction is a payment to "& _ 
        "or from a government department.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title="& _ 
        """Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"& _ 
        "")>  _
    Govt
    
    '''<Info title="Name">Hedging</Info><Info title="Definition">Transaction is related to the payment of a hedging operation.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("HEDG"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Hedging</Info> <Info title=""Definition"">Transaction is related to the payment "& _ 
        "of a hedging operation.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">"& _ 
        "New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Hedg
    
    '''<Info title="Name">Irrevocable Credit Card Payment</Info><Info title="Definition">Transaction is reimbursement of credit card payment.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("ICCP"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Irrevocable Credit Card Payment</Info> <Info title=""Definition"">Transaction i"& _ 
        "s reimbursement of credit card payment.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Inf"& _ 
        "o title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009"& _ 
        "</Info>")>  _
    Iccp
    
    '''<Info title="Name">Irrevocable Debit Card Payment</Info><Info title="Definition">Transaction is reimbursement of debit card payment.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("IDCP"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Irrevocable Debit Card Payment</Info> <Info title=""Definition"">Transaction is "& _ 
        "reimbursement of debit card payment.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info t"& _ 
        "itle=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</I"& _ 
        "nfo>")>  _
    Idcp
    
    '''<Info title="Name">IntraCompanyPayment</Info><Info title="Definition">Transaction is an intra-company payment, ie, a payment between two companies belonging to the same group.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("INTC"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">IntraCompanyPayment</Info> <Info title=""Definition"">Transaction is an intra-co"& _ 
        "mpany payment, ie, a payment between two companies belonging to the same group.</Info> <Info title=""Origin/Req"& _ 
        "uester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Inf"& _ 
        "o title=""Introduced Date"">April 2009</Info>")>  _
    Intc
    
    '''<Info title="Name">Interest</Info><Info title="Definition">Transaction is the payment of interest.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("INTE"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Interest</Info> <Info title=""Definition"">Transaction is the payment of interes"& _ 
        "t.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info titl"& _ 
        "e=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Inte
    
    '''<Info title="Name">Loan</Info><Info title="Definition">Transaction is related to the transfer of a loan to a borrower.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("LOAN"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Loan</Info> <Info title=""Definition"">Transaction is related to the transfer of"& _ 
        " a loan to a borrower.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">N"& _ 
        "ew</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Loan
    
    '''<Info title="Name">OtherPayment</Info><Info title="Definition">Other payment purpose.</Info><Info title="Origin/Requester">CR0156/CGI Group</Info><Info title="Status">New</Info><Info title="Status Date">9 February 2012</Info><Info title="Introduced Date">9 February 2012</Info>
    <System.Xml.Serialization.XmlEnumAttribute("OTHR"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">OtherPayment</Info> <Info title=""Definition"">Other payment purpose.</Info> <I"& _ 
        "nfo title=""Origin/Requester"">CR0156/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"""& _ 
        ">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>  _
    Othr
    
    '''<Info title="Name">PensionPayment</Info><Info title="Definition">Transaction is the payment of pension.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("PENS"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">PensionPayment</Info> <Info title=""Definition"">Transaction is the paymen"& _ 
        "t of pension.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info"& _ 
        "> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Pens
    
    '''<Info title="Name">SalaryPayment</Info><Info title="Definition">Transaction is the payment of salaries.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("SALA"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SalaryPayment</Info> <Info title=""Definition"">Transaction is the paymen"& _ 
        "t of salaries.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</In"& _ 
        "fo> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Sala
    
    '''<Info title="Name">Securities</Info><Info title="Definition">Transaction is the payment of securities.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("SECU"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Securities</Info> <Info title=""Definition"">Transaction is the payment of se"& _ 
        "curities.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> "& _ 
        "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Secu
    
    '''<Info title="Name">SocialSecurityBenefit</Info><Info title="Definition">Transaction is a social security benefit, ie payment made by a government to support individuals.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("SSBE"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SocialSecurityBenefit</Info> <Info title=""Definition"">Transaction is a soci"& _ 
        "al security benefit, ie payment made by a government to support individuals.</Info> <Info title=""Origin/Reque"& _ 
        "ster"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Inf"& _ 
        "o title=""Introduced Date"">April 2009</Info>")>  _
    Ssbe
    
    '''<Info title="Name">SupplierPayment</Info><Info title="Definition">Transaction is related to a payment to a supplier.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("SUPP"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SupplierPayment</Info> <Info title=""Definition"">Transaction is related to"& _ 
        " a payment to a supplier.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Statu"& _ 
        "s"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Supp
    
    '''<Info title="Name">TaxPayment</Info><Info title="Definition">Transaction is the payment of taxes.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("TAXS"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">TaxPayment</Info> <Info title=""Definition"">Transaction is the payment of tax"& _ 
        "es.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info "& _ 
        "title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Taxs
    
    '''<Info title="Name">Trade</Info><Info title="Definition">Transaction is related to the payment of a trade finance transaction.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("TRAD"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Trade</Info> <Info title=""Definition"">Transaction is related to the payme"& _ 
        "nt of a trade finance transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info tit"& _ 
        "le=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info"& _ 
        ">")>  _
    Trad
    
    '''<Info title="Name">TreasuryPayment</Info><Info title="Definition">Transaction is related to treasury operations. E.g. financial contract settlement.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("TREA"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">TreasuryPayment</Info> <Info title=""Definition"">Transaction is related to t"& _ 
        "reasury operations. E.g. financial contract settlement.</Info> <Info title=""Origin/Requester"">Maintenance SR"& _ 
        "2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Dat"& _ 
        "e"">April 2009</Info>")>  _
    Trea
    
    '''<Info title="Name">ValueAddedTaxPayment</Info><Info title="Definition">Transaction is the payment of value added tax.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("VATX"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">ValueAddedTaxPayment</Info> <Info title=""Definition"">Transaction is the paym"& _ 
        "ent of value added tax.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">"& _ 
        "New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Vatx
    
    '''<Info title="Name">WithHolding</Info><Info title="Definition">Transaction is the payment of withholding tax.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("WHLD"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">WithHolding</Info> <Info title=""Definition"">Transaction is the payment of wi"& _ 
        "thholding tax.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</In"& _ 
        "fo> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Whld
End Enum

''' <summary>
''' This is a separate enum from DocumentType5Code, though both hold DISP. Each is its own XML type,
''' so the same text reads as DocumentType3Code.Disp here and as DocumentType5Code.Disp there.
''' Converting between them by number gives a different member, since Disp is 3 here and 10 there.
''' Radm is value 0 and is what an unassigned field holds.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("DocumentType3Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum DocumentType3Code
    
    ''' <summary>
    ''' The member name and the XML text differ only in case. Renaming a member leaves the written
    ''' XML unchanged, but editing the string changes what is written, and files that use the old
    ''' text no longer read.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("RADM")>  _
    Radm
    
    <System.Xml.Serialization.XmlEnumAttribute("RPIN")>  _
    Rpin
    
    <System.Xml.Serialization.XmlEnumAttribute("FXDR")>  _
    Fxdr
    
    <System.Xml.Serialization.XmlEnumAttribute("DISP")>  _
    Disp
    
    <System.Xml.Serialization.XmlEnumAttribute("PUOR")>  _
    Puor
    
    <System.Xml.Serialization.XmlEnumAttribute("SCOR")>  _
    Scor
End Enum

''' <summary>
''' The fifteen members run Msin 0 through Tsut 14, and their order is not alphabetical. Appending a
''' new code keeps the existing numbers, while inserting one elsewhere renumbers every member after
''' it. Msin is what an unassigned field holds.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("DocumentType5Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum DocumentType5Code
    
    <System.Xml.Serialization.XmlEnumAttribute("MSIN")>  _
    Msin
    
    <System.Xml.Serialization.XmlEnumAttribute("CNFA")>  _
    Cnfa
    
    <System.Xml.Serialization.XmlEnumAttribute("DNFA")>  _
    Dnfa
    
    <System.Xml.Serialization.XmlEnumAttribute("CINV")>  _
    Cinv
    
    <System.Xml.Serialization.XmlEnumAttribute("CREN")>  _
    Cren
    
    <System.Xml.Serialization.XmlEnumAttribute("DEBN")>  _
    Debn
    
    <System.Xml.Serialization.XmlEnumAttribute("HIRI")>  _
    Hiri
    
    <System.Xml.Serialization.XmlEnumAttribute("SBIN")>  _
    Sbin
    
    <System.Xml.Serialization.XmlEnumAttribute("CMCN")>  _
    Cmcn
    
    <System.Xml.Serialization.XmlEnumAttribute("SOAC")>  _
    Soac
    
    ''' <summary>
    ''' DISP is also a member of DocumentType3Code. Which member the text reads into depends only on
    ''' the declared type of the field, never on the text.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("DISP")>  _
    Disp
    
    <System.Xml.Serialization.XmlEnumAttribute("BOLD")>  _
    Bold
    
    <System.Xml.Serialization.XmlEnumAttribute("VCHR")>  _
    Vchr
    
    <System.Xml.Serialization.XmlEnumAttribute("AROI")>  _
    Aroi
    
    <System.Xml.Serialization.XmlEnumAttribute("TSUT")>  _
    Tsut
End Enum

''' <summary>
''' The sixteen members run Cash 0 through Odft 15. A new code appended at the end keeps those
''' numbers, while one inserted elsewhere shifts every member after it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("CashAccountType4Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum CashAccountType4Code
    
    ''' <summary>
    ''' CASH and LOAN are also XML texts of IsoExternalCategoryPurpose1Code, but the two enums share
    ''' only the strings. Converting by number maps to the wrong member: Cash is 0 here and 1 there.
    ''' Cash, value 0, is also what an unassigned field of this type holds.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CASH")>  _
    Cash
    
    ''' <summary>
    ''' Char is a Visual Basic keyword, so the member must be declared in brackets. The XML text is
    ''' still CHAR.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("CHAR")>  _
    [Char]
    
    <System.Xml.Serialization.XmlEnumAttribute("COMM")>  _
    Comm
    
    <System.Xml.Serialization.XmlEnumAttribute("TAXE")>  _
    Taxe
    
    <System.Xml.Serialization.XmlEnumAttribute("CISH")>  _
    Cish
    
    <System.Xml.Serialization.XmlEnumAttribute("TRAS")>  _
    Tras
    
    <System.Xml.Serialization.XmlEnumAttribute("SACC")>  _
    Sacc
    
    <System.Xml.Serialization.XmlEnumAttribute("CACC")>  _
    Cacc
    
    <System.Xml.Serialization.XmlEnumAttribute("SVGS")>  _
    Svgs
    
    <System.Xml.Serialization.XmlEnumAttribute("ONDP")>  _
    Ondp
    
    <System.Xml.Serialization.XmlEnumAttribute("MGLD")>  _
    Mgld
    
    <System.Xml.Serialization.XmlEnumAttribute("NREX")>  _
    Nrex
    
    <System.Xml.Serialization.XmlEnumAttribute("MOMA")>  _
    Moma
    
    ''' <summary>
    ''' LOAN is also the text of IsoExternalCategoryPurpose1Code.Loan. The two types are unrelated,
    ''' and only a comparison of the XML strings, not the enum values, treats them as the same code.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("LOAN")>  _
    Loan
    
    <System.Xml.Serialization.XmlEnumAttribute("SLRY")>  _
    Slry
    
    <System.Xml.Serialization.XmlEnumAttribute("ODFT")>  _
    Odft
End Enum

''' <summary>
''' These codes are three letters, unlike the four-letter codes of the other enums, and the XML text
''' must match them exactly. The XML type name keeps the AT_ prefix the VB name drops. Chk is value
''' 0 and is what an unassigned field holds.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("AT_PaymentMethod3Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum AtPaymentMethod3Code
    
    <System.Xml.Serialization.XmlEnumAttribute("CHK")>  _
    Chk
    
    <System.Xml.Serialization.XmlEnumAttribute("TRF")>  _
    Trf
    
    <System.Xml.Serialization.XmlEnumAttribute("TRA")>  _
    Tra
End Enum

''' <summary>
''' There is no FlagsAttribute, so an element holds exactly one of these four codes, and a
''' space-separated list of them does not read. Debt is value 0 and is what an unassigned field
''' holds.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("ChargeBearerType1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum ChargeBearerType1Code
    
    <System.Xml.Serialization.XmlEnumAttribute("DEBT")>  _
    Debt
    
    <System.Xml.Serialization.XmlEnumAttribute("CRED")>  _
    Cred
    
    <System.Xml.Serialization.XmlEnumAttribute("SHAR")>  _
    Shar
    
    <System.Xml.Serialization.XmlEnumAttribute("SLEV")>  _
    Slev
End Enum

''' <summary>
''' With only two members and no member for "not set", an unassigned field holds Crdt, value 0. The
''' value alone cannot tell a missing assignment from an explicit credit.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("CreditDebitCode", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum CreditDebitCode
    
    <System.Xml.Serialization.XmlEnumAttribute("CRDT")>  _
    Crdt
    
    <System.Xml.Serialization.XmlEnumAttribute("DBIT")>  _
    Dbit
End Enum

''' <summary>
''' Auth is value 0, so it is what an unassigned field holds. Each XML text must match one of these
''' four strings exactly for the element to read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("Authorisation1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum Authorisation1Code
    
    <System.Xml.Serialization.XmlEnumAttribute("AUTH")>  _
    Auth
    
    <System.Xml.Serialization.XmlEnumAttribute("FDET")>  _
    Fdet
    
    <System.Xml.Serialization.XmlEnumAttribute("FSUM")>  _
    Fsum
    
    <System.Xml.Serialization.XmlEnumAttribute("ILEV")>  _
    Ilev
End Enum

''' <summary>
''' The XML type name keeps the AT_ prefix and underscore that the VB name drops. The eight members
''' run in code order, Bktr 0 through Urns 7. Adding a code in sorted position shifts the numbers of
''' the members after it, while appending at the end keeps the existing ones. As in the other
''' documented enums, the definition text lives in both the doc comment and the
''' DescriptionAttribute.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("AT_ExternalServiceLevel1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum AtExternalServiceLevel1Code
    
    '''<Info title="Name">Book Transaction</Info><Info title="Definition">Payment through internal book transfer.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("BKTR"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Book Transaction</Info> <Info title=""Definition"">Payment through internal book t"& _ 
        "ransfer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Inf"& _ 
        "o title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Bktr
    
    '''<Info title="Name">Non-urgent Priority Payment</Info><Info title="Definition">Payment must be executed as a non-urgent transaction with priority settlement.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("NUGP"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Non-urgent Priority Payment</Info> <Info title=""Definition"">Payment must be "& _ 
        "executed as a non-urgent transaction with priority settlement.</Info> <Info title=""Origin/Requester"">Mainten"& _ 
        "ance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introd"& _ 
        "uced Date"">April 2009</Info>")>  _
    Nugp
    
    '''<Info title="Name">Non-urgent Payment</Info><Info title="Definition">Payment must be executed as a non-urgent transaction, which is typically identified as an ACH or low value transaction.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("NURG"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Non-urgent Payment</Info> <Info title=""Definition"">Payment must be executed as"& _ 
        " a non-urgent transaction, which is typically identified as an ACH or low value transaction.</Info> <Info title"& _ 
        "=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2"& _ 
        "009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Nurg
    
    '''<Info title="Name">EBAPriorityService</Info><Info title="Definition">Transaction must be processed according to the EBA Priority Service.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("PRPT"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">EBAPriorityService</Info> <Info title=""Definition"">Transaction must be process"& _ 
        "ed according to the EBA Priority Service.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <I"& _ 
        "nfo title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009<"& _ 
        "/Info>")>  _
    Prpt
    
    '''<Info title="Name">SameDayValue</Info><Info title="Definition">Payment must be executed with same day value to the creditor.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("SDVA"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SameDayValue</Info> <Info title=""Definition"">Payment must be executed with sa"& _ 
        "me day value to the creditor.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title="& _ 
        """Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"& _ 
        "")>  _
    Sdva
    
    '''<Info title="Name">SingleEuroPaymentsArea</Info><Info title="Definition">Payment must be executed following the Single Euro Payments Area scheme.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("SEPA"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SingleEuroPaymentsArea</Info> <Info title=""Definition"">Payment must be execu"& _ 
        "ted following the Single Euro Payments Area scheme.</Info> <Info title=""Origin/Requester"">Maintenance SR2009"& _ 
        "</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Da"& _ 
        "te"">April 2009</Info>")>  _
    Sepa
    
    '''<Info title="Name">Urgent Payment</Info><Info title="Definition">Payment must be executed as an urgent transaction cleared through a real-time gross settlement system, which is typically identified as a wire or high value transaction.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("URGP"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Urgent Payment</Info> <Info title=""Definition"">Payment must be executed as a"& _ 
        "n urgent transaction cleared through a real-time gross settlement system, which is typically identified as a wir"& _ 
        "e or high value transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">"& _ 
        "New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>  _
    Urgp
    
    '''<Info title="Name">Urgent Payment Net Settlement</Info><Info title="Definition">Payment must be executed as an urgent transaction cleared through a real-time net settlement system, which is typically identified as a wire or high value transaction.</Info><Info title="Origin/Requester">Maintenance SR2009</Info><Info title="Status">New</Info><Info title="Status Date">April 2009</Info><Info title="Introduced Date">April 2009</Info>
    <System.Xml.Serialization.XmlEnumAttribute("URNS"),  _
     System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Urgent Payment Net Settlement</Info> <Info title=""Definition"">Payment must be"& _ 
        " executed as an urgent transaction cleared through a real-time net settlement system, which is typically identif"& _ 
        "ied as a wire or high value transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <In"& _ 
        "fo title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April "& _ 
        "2009</Info>")>  _
    Urns
End Enum

''' <summary>
''' Chqb is value 0 and is what an unassigned field holds. The four XmlEnum strings are distinct, so
''' each text maps back to exactly one member.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("Instruction3Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum Instruction3Code
    
    <System.Xml.Serialization.XmlEnumAttribute("CHQB")>  _
    Chqb
    
    <System.Xml.Serialization.XmlEnumAttribute("HOLD")>  _
    Hold
    
    <System.Xml.Serialization.XmlEnumAttribute("PHOB")>  _
    Phob
    
    <System.Xml.Serialization.XmlEnumAttribute("TELB")>  _
    Telb
End Enum

''' <summary>
''' Spot is value 0 and is what an unassigned field holds. No member stands for an absent or empty
''' rate type, so an empty element fails to read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("ExchangeRateType1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum ExchangeRateType1Code
    
    <System.Xml.Serialization.XmlEnumAttribute("SPOT")>  _
    Spot
    
    <System.Xml.Serialization.XmlEnumAttribute("SALE")>  _
    Sale
    
    <System.Xml.Serialization.XmlEnumAttribute("AGRD")>  _
    Agrd
End Enum

''' <summary>
''' The members form a grid: the prefixes ML, CR, PU and RG, in that order, each followed by DB, CD
''' and FA, in that order. A member's value is therefore 3 × prefix position + suffix position; for
''' example Pucd is 3 × 2 + 1 = 7 and Rgfa is 3 × 3 + 2 = 11. Nothing but declaration order keeps
''' this layout, so code that computes values this way breaks if a member is inserted or moved.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("ChequeDelivery1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum ChequeDelivery1Code
    
    <System.Xml.Serialization.XmlEnumAttribute("MLDB")>  _
    Mldb
    
    <System.Xml.Serialization.XmlEnumAttribute("MLCD")>  _
    Mlcd
    
    <System.Xml.Serialization.XmlEnumAttribute("MLFA")>  _
    Mlfa
    
    <System.Xml.Serialization.XmlEnumAttribute("CRDB")>  _
    Crdb
    
    <System.Xml.Serialization.XmlEnumAttribute("CRCD")>  _
    Crcd
    
    <System.Xml.Serialization.XmlEnumAttribute("CRFA")>  _
    Crfa
    
    <System.Xml.Serialization.XmlEnumAttribute("PUDB")>  _
    Pudb
    
    <System.Xml.Serialization.XmlEnumAttribute("PUCD")>  _
    Pucd
    
    <System.Xml.Serialization.XmlEnumAttribute("PUFA")>  _
    Pufa
    
    <System.Xml.Serialization.XmlEnumAttribute("RGDB")>  _
    Rgdb
    
    <System.Xml.Serialization.XmlEnumAttribute("RGCD")>  _
    Rgcd
    
    ''' <summary>
    ''' Rgfa is the last member of the grid, with value 11. A new code appended after it keeps the
    ''' grid formula valid for the existing members.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("RGFA")>  _
    Rgfa
End Enum

''' <summary>
''' Cchq is value 0 and is what an unassigned field holds. The five members run Cchq 0 through Eldr
''' 4 in declaration order.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("ChequeType2Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>  _
Public Enum ChequeType2Code
    
    <System.Xml.Serialization.XmlEnumAttribute("CCHQ")>  _
    Cchq
    
    <System.Xml.Serialization.XmlEnumAttribute("CCCH")>  _
    Ccch
    
    <System.Xml.Serialization.XmlEnumAttribute("BCHQ")>  _
    Bchq
    
    <System.Xml.Serialization.XmlEnumAttribute("DRFT")>  _
    Drft
    
    <System.Xml.Serialization.XmlEnumAttribute("ELDR")>  _
    Eldr
End Enum
End Namespace
