Imports System.Xml.Serialization

Namespace pain_001_001_03_004
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("ISO_ExternalAccountIdentification1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum IsoExternalAccountIdentification1Code
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">BBANIdentifier</Info> <Info title=""Definition"">Basic Bank Account Number (BBAN) - identifier used nationally by financial institutions, ie, in individual countries, generally as part of a National Account Numbering Scheme(s), to uniquely identify the account of a customer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("BBAN")>  _
    Bban
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">CHIPSUniversalIdentifier</Info> <Info title=""Definition"">(United States) Clearing House Interbank Payments System (CHIPS) Universal Identification (UID) - identifies entities that own accounts at CHIPS participating financial institutions, through which CHIPS payments are effected. The CHIPS UID is assigned by the New York Clearing House.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("CUID")>  _
    Cuid
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">UPICIdentifier</Info> <Info title=""Definition"">Universal Payment Identification Code (UPIC) - identifier used by the New York Clearing House to mask confidential data, such as bank accounts and bank routing numbers. UPIC numbers remain with business customers, regardless of banking relationship changes.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("UPIC")>  _
    Upic
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("ISO_ExternalCategoryPurpose1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum IsoExternalCategoryPurpose1Code
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">BonusPayment</Info> <Info title=""Definition"">Transaction is the payment of a bonus.</Info> <Info title=""Origin/Requester"">CR0156/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("BONU")>  _
    Bonu
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">CashManagementTransfer</Info> <Info title=""Definition"">Transaction is a general cash management instruction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("CASH")>  _
    Cash
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Card Bulk Clearing</Info> <Info title=""Definition""> A Service that is settling money for a bulk of card transactions, while referring to a specific transaction file or other information like terminal ID, card acceptor ID or other transaction details.</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0251-Berlin Group.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("CBLK")>  _
    Cblk
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Credit Card Payment</Info> <Info title=""Definition"">Transaction is related to a payment of credit card.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("CCRD")>  _
    Ccrd
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">TradeSettlementPayment</Info> <Info title=""Definition"">Transaction is related to settlement of a trade, eg a foreign exchange deal or a securities transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("CORT")>  _
    Cort
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Debit Card Payment</Info> <Info title=""Definition"">Transaction is related to a payment of debit card.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("DCRD")>  _
    Dcrd
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Dividend</Info> <Info title=""Definition"">Transaction is the payment of dividends.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("DIVI")>  _
    Divi
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Epayment</Info> <Info title=""Definition"">Transaction is related to ePayment via Online-Banking</Info> <Info title=""Origin/Requester"">CR0063/Stuzza</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">23 May 2011</Info> <Info title=""Introduced Date"">23 May 2011</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("EPAY")>  _
    Epay
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Fee Collection</Info> <Info title=""Definition"">A Service that is settling card transaction related fees between two parties.</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0251-Berlin Group.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("FCOL")>  _
    Fcol
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">GovernmentPayment</Info> <Info title=""Definition"">Transaction is a payment to or from a government department.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("GOVT")>  _
    Govt
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Hedging</Info> <Info title=""Definition"">Transaction is related to the payment of a hedging operation.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("HEDG")>  _
    Hedg
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Irrevocable Credit Card Payment</Info> <Info title=""Definition"">Transaction is reimbursement of credit card payment.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("ICCP")>  _
    Iccp
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Irrevocable Debit Card Payment</Info> <Info title=""Definition"">Transaction is reimbursement of debit card payment.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("IDCP")>  _
    Idcp
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">IntraCompanyPayment</Info> <Info title=""Definition"">Transaction is an intra-company payment, ie, a payment between two companies belonging to the same group.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("INTC")>  _
    Intc
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Interest</Info> <Info title=""Definition"">Transaction is the payment of interest.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("INTE")>  _
    Inte
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Loan</Info> <Info title=""Definition"">Transaction is related to the transfer of a loan to a borrower.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("LOAN")>  _
    Loan
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">OtherPayment</Info> <Info title=""Definition"">Other payment purpose.</Info> <Info title=""Origin/Requester"">CR0156/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("OTHR")>  _
    Othr
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">PensionPayment</Info> <Info title=""Definition"">Transaction is the payment of pension.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("PENS")>  _
    Pens
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SalaryPayment</Info> <Info title=""Definition"">Transaction is the payment of salaries.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("SALA")>  _
    Sala
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Securities</Info> <Info title=""Definition"">Transaction is the payment of securities.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("SECU")>  _
    Secu
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SocialSecurityBenefit</Info> <Info title=""Definition"">Transaction is a social security benefit, ie payment made by a government to support individuals.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("SSBE")>  _
    Ssbe
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SupplierPayment</Info> <Info title=""Definition"">Transaction is related to a payment to a supplier.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("SUPP")>  _
    Supp
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">TaxPayment</Info> <Info title=""Definition"">Transaction is the payment of taxes.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("TAXS")>  _
    Taxs
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Trade</Info> <Info title=""Definition"">Transaction is related to the payment of a trade finance transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("TRAD")>  _
    Trad
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">TreasuryPayment</Info> <Info title=""Definition"">Transaction is related to treasury operations. E.g. financial contract settlement.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("TREA")>  _
    Trea
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">ValueAddedTaxPayment</Info> <Info title=""Definition"">Transaction is the payment of value added tax.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("VATX")>  _
    Vatx
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">WithHolding</Info> <Info title=""Definition"">Transaction is the payment of withholding tax.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("WHLD")>  _
    Whld
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("AT_ExternalServiceLevel1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum AtExternalServiceLevel1Code
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Book Transaction</Info> <Info title=""Definition"">Payment through internal book transfer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("BKTR")>  _
    Bktr
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Non-urgent Priority Payment</Info> <Info title=""Definition"">Payment must be executed as a non-urgent transaction with priority settlement.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("NUGP")>  _
    Nugp
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Non-urgent Payment</Info> <Info title=""Definition"">Payment must be executed as a non-urgent transaction, which is typically identified as an ACH or low value transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("NURG")>  _
    Nurg
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">EBAPriorityService</Info> <Info title=""Definition"">Transaction must be processed according to the EBA Priority Service.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("PRPT")>  _
    Prpt
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SameDayValue</Info> <Info title=""Definition"">Payment must be executed with same day value to the creditor.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("SDVA")>  _
    Sdva
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">SingleEuroPaymentsArea</Info> <Info title=""Definition"">Payment must be executed following the Single Euro Payments Area scheme.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("SEPA")>  _
    Sepa
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Urgent Payment</Info> <Info title=""Definition"">Payment must be executed as an urgent transaction cleared through a real-time gross settlement system, which is typically identified as a wire or high value transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("URGP")>  _
    Urgp
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("<Info title=""Name"">Urgent Payment Net Settlement</Info> <Info title=""Definition"">Payment must be executed as an urgent transaction cleared through a real-time net settlement system, which is typically identified as a wire or high value transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>"),  _
     System.Xml.Serialization.XmlEnumAttribute("URNS")>  _
    Urns
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("AT_Max35Text_IBANonly", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum AtMax35TextIbaNonly
    
    '''<remarks/>
    <System.ComponentModel.DescriptionAttribute("Fixed value for IBAN only initiations"),  _
     System.Xml.Serialization.XmlEnumAttribute("NOTPROVIDED")>  _
    Notprovided
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("AT_PaymentMethod3Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum AtPaymentMethod3Code
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CHK")>  _
    Chk
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("TRF")>  _
    Trf
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("TRA")>  _
    Tra
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("Authorisation1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum Authorisation1Code
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("AUTH")>  _
    Auth
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("FDET")>  _
    Fdet
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("FSUM")>  _
    Fsum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("ILEV")>  _
    Ilev
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("CashAccountType4Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum CashAccountType4Code
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CASH")>  _
    Cash
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CHAR")>  _
    [Char]
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("COMM")>  _
    Comm
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("TAXE")>  _
    Taxe
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CISH")>  _
    Cish
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("TRAS")>  _
    Tras
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("SACC")>  _
    Sacc
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CACC")>  _
    Cacc
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("SVGS")>  _
    Svgs
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("ONDP")>  _
    Ondp
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("MGLD")>  _
    Mgld
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("NREX")>  _
    Nrex
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("MOMA")>  _
    Moma
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("LOAN")>  _
    Loan
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("SLRY")>  _
    Slry
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("ODFT")>  _
    Odft
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("ChargeBearerType1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum ChargeBearerType1Code
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("DEBT")>  _
    Debt
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CRED")>  _
    Cred
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("SHAR")>  _
    Shar
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("SLEV")>  _
    Slev
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("ChequeDelivery1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum ChequeDelivery1Code
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("MLDB")>  _
    Mldb
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("MLCD")>  _
    Mlcd
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("MLFA")>  _
    Mlfa
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CRDB")>  _
    Crdb
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CRCD")>  _
    Crcd
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CRFA")>  _
    Crfa
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("PUDB")>  _
    Pudb
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("PUCD")>  _
    Pucd
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("PUFA")>  _
    Pufa
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("RGDB")>  _
    Rgdb
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("RGCD")>  _
    Rgcd
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("RGFA")>  _
    Rgfa
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("ChequeType2Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum ChequeType2Code
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CCHQ")>  _
    Cchq
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CCCH")>  _
    Ccch
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("BCHQ")>  _
    Bchq
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("DRFT")>  _
    Drft
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("ELDR")>  _
    Eldr
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("CreditDebitCode", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum CreditDebitCode
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CRDT")>  _
    Crdt
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("DBIT")>  _
    Dbit
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("DocumentType3Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum DocumentType3Code
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("RADM")>  _
    Radm
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("RPIN")>  _
    Rpin
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("FXDR")>  _
    Fxdr
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("DISP")>  _
    Disp
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("PUOR")>  _
    Puor
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("SCOR")>  _
    Scor
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("DocumentType5Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum DocumentType5Code
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("MSIN")>  _
    Msin
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CNFA")>  _
    Cnfa
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("DNFA")>  _
    Dnfa
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CINV")>  _
    Cinv
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CREN")>  _
    Cren
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("DEBN")>  _
    Debn
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("HIRI")>  _
    Hiri
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("SBIN")>  _
    Sbin
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CMCN")>  _
    Cmcn
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("SOAC")>  _
    Soac
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("DISP")>  _
    Disp
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("BOLD")>  _
    Bold
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("VCHR")>  _
    Vchr
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("AROI")>  _
    Aroi
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("TSUT")>  _
    Tsut
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("ExchangeRateType1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum ExchangeRateType1Code
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("SPOT")>  _
    Spot
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("SALE")>  _
    Sale
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("AGRD")>  _
    Agrd
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("Instruction3Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>  _
Public Enum Instruction3Code
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("CHQB")>  _
    Chqb
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("HOLD")>  _
    Hold
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("PHOB")>  _
    Phob
    
    '''<remarks/>
    <System.Xml.Serialization.XmlEnumAttribute("TELB")>  _
    Telb
End Enum

End Namespace
