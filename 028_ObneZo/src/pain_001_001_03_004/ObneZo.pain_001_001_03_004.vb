Imports System.Xml.Serialization

#Disable Warning BC42303 ' XML-Kommentar enthält ein Element für einen optionalen Parameter, der keinen Übereinstimmungsparameter in der Methodendeklaration aufweist.
Namespace pain_001_001_03_004

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<Global.System.SerializableAttribute()>
<Global.System.Xml.Serialization.XmlTypeAttribute("ISO_ExternalPurpose1Code", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
Public Enum IsoExternalPurpose1Code

    '''<summary><Info title="Classification1">Card Settlement</Info> <Info title="Name">Card Bulk Clearing</Info> <Info title="Definition"> A Service that is settling money for a bulk of card transactions, while referring to a specific transaction file or other information like terminal ID, card acceptor ID or other transaction details.</Info> <Info title="Origin/Requester">CodeEval 3Q2012 CR0251-Berlin Group.</Info> <Info title="Status">New</Info> <Info title="Status Date">08 Oct 2012</Info> <Info title="Introduced Date">08 Oct 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CBLK")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">Card Bulk Clearing</Info> <Info title=""Definition""> A Service that is settling money for a bulk of card transactions, while referring to a specific transaction file or other information like terminal ID, card acceptor ID or other transaction details.</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0251-Berlin Group.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>")>
    Cblk

    '''<summary><Info title="Classification1">Card Settlement</Info> <Info title="Name">CardPayment with CashBack</Info> <Info title="Definition">Purchase of Goods and Services with additional Cash disbursement at the POI (Cashback)</Info> <Info title="Origin/Requester">Berlin Group</Info> <Info title="Status">New</Info> <Info title="Status Date">January 2010</Info> <Info title="Introduced Date">January 2010</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CDCB")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">CardPayment with CashBack</Info> <Info title=""Definition"">Purchase of Goods and Services with additional Cash disbursement at the POI (Cashback)</Info> <Info title=""Origin/Requester"">Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">January 2010</Info> <Info title=""Introduced Date"">January 2010</Info>")>
    Cdcb

    '''<summary><Info title="Classification1">Card Settlement</Info> <Info title="Name">CashDisbursement</Info> <Info title="Definition">ATM Cash Withdrawal in an unattended or Cash Advance in an attended environment (POI or bank counter)</Info> <Info title="Origin/Requester">Berlin Group</Info> <Info title="Status">New</Info> <Info title="Status Date">January 2010</Info> <Info title="Introduced Date">January 2010</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CDCD")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">CashDisbursement</Info> <Info title=""Definition"">ATM Cash Withdrawal in an unattended or Cash Advance in an attended environment (POI or bank counter)</Info> <Info title=""Origin/Requester"">Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">January 2010</Info> <Info title=""Introduced Date"">January 2010</Info>")>
    Cdcd

    '''<summary><Info title="Classification1">Card Settlement</Info> <Info title="Name">Cash Disbursement with Surcharging</Info> <Info title="Definition">ATM Cash Withdrawal in an unattended or Cash Advance in an attended environment (POI or bank counter) with surcharging.</Info> <Info title="Origin/Requester">CR0153/Berlin Group</Info> <Info title="Status">New</Info> <Info title="Status Date">9 February 2012</Info> <Info title="Introduced Date">9 February 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CDCS")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">Cash Disbursement with Surcharging</Info> <Info title=""Definition"">ATM Cash Withdrawal in an unattended or Cash Advance in an attended environment (POI or bank counter) with surcharging.</Info> <Info title=""Origin/Requester"">CR0153/Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>
    Cdcs

    '''<summary><Info title="Classification1">Card Settlement</Info> <Info title="Name">Card Deferred Payment</Info> <Info title="Definition">A combined service which enables the card acceptor to perform an authorisation for a temporary amount and a completion for the final amount within a limited time frame. Deferred Payment is only available in the unattended environment.</Info> <Info title="Origin/Requester">Examples where this service is widely used are unattended petrol pumps and phone booths</Info> <Info title="Status">CodeEval 4Q2012</Info> <Info title="Status Date">CR0253</Info> <Info title="Introduced Date">Berlin Group</Info> <Info title="">New</Info> <Info title="">11 January 2013</Info> <Info title="">11 January 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CDDP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">Card Deferred Payment</Info> <Info title=""Definition"">A combined service which enables the card acceptor to perform an authorisation for a temporary amount and a completion for the final amount within a limited time frame. Deferred Payment is only available in the unattended environment.</Info> <Info title=""Origin/Requester"">Examples where this service is widely used are unattended petrol pumps and phone booths</Info> <Info title=""Status"">CodeEval 4Q2012</Info> <Info title=""Status Date"">CR0253</Info> <Info title=""Introduced Date"">Berlin Group</Info> <Info title="""">New</Info> <Info title="""">11 January 2013</Info> <Info title="""">11 January 2013</Info>")>
    Cddp

    '''<summary><Info title="Classification1">Card Settlement</Info> <Info title="Name">OriginalCredit</Info> <Info title="Definition">A service which allows the card acceptor to effect a credit to a cardholder' account. Unlike a Merchant Refund, an Original Credit is not preceded by a card payment. This service is used for example for crediting winnings from gaming.</Info> <Info title="Origin/Requester">Berlin Group</Info> <Info title="Status">New</Info> <Info title="Status Date">January 2010</Info> <Info title="Introduced Date">January 2010</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CDOC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">OriginalCredit</Info> <Info title=""Definition"">A service which allows the card acceptor to effect a credit to a cardholder' account. Unlike a Merchant Refund, an Original Credit is not preceded by a card payment. This service is used for example for crediting winnings from gaming.</Info> <Info title=""Origin/Requester"">Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">January 2010</Info> <Info title=""Introduced Date"">January 2010</Info>")>
    Cdoc

    '''<summary><Info title="Classification1">Card Settlement</Info> <Info title="Name">QuasiCash</Info> <Info title="Definition">Purchase of Goods which are equivalent to cash like coupons in casinos.</Info> <Info title="Origin/Requester">Berlin Group</Info> <Info title="Status">New</Info> <Info title="Status Date">January 2010</Info> <Info title="Introduced Date">January 2010</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CDQC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">QuasiCash</Info> <Info title=""Definition"">Purchase of Goods which are equivalent to cash like coupons in casinos.</Info> <Info title=""Origin/Requester"">Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">January 2010</Info> <Info title=""Introduced Date"">January 2010</Info>")>
    Cdqc

    '''<summary><Info title="Classification1">Card Settlement</Info> <Info title="Name">E-Purse Top Up</Info> <Info title="Definition">Transaction is related to a Service that is first reserving money from a card account and then is loading an e-purse application by this amount.</Info> <Info title="Origin/Requester">CR0170/Berlin Group</Info> <Info title="Status">New</Info> <Info title="Status Date">31 May 2012</Info> <Info title="Introduced Date">31 May 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ETUP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">E-Purse Top Up</Info> <Info title=""Definition"">Transaction is related to a Service that is first reserving money from a card account and then is loading an e-purse application by this amount.</Info> <Info title=""Origin/Requester"">CR0170/Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">31 May 2012</Info> <Info title=""Introduced Date"">31 May 2012</Info>")>
    Etup

    '''<summary><Info title="Classification1">Card Settlement</Info> <Info title="Name">Fee Collection</Info> <Info title="Definition">A Service that is settling card transaction related fees between two parties.</Info> <Info title="Origin/Requester">CodeEval 3Q2012 CR0251-Berlin Group.</Info> <Info title="Status">New</Info> <Info title="Status Date">08 Oct 2012</Info> <Info title="Introduced Date">08 Oct 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("FCOL")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">Fee Collection</Info> <Info title=""Definition"">A Service that is settling card transaction related fees between two parties.</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0251-Berlin Group.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>")>
    Fcol

    '''<summary><Info title="Classification1">Card Settlement</Info> <Info title="Name">Mobile Top Up</Info> <Info title="Definition">A Service that is first reserving money from a card account and then is loading a prepaid mobile phone amount by this amount.</Info> <Info title="Origin/Requester">CR0153/Berlin Group</Info> <Info title="Status">New</Info> <Info title="Status Date">9 February 2012</Info> <Info title="Introduced Date">9 February 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("MTUP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Card Settlement</Info> <Info title=""Name"">Mobile Top Up</Info> <Info title=""Definition"">A Service that is first reserving money from a card account and then is loading a prepaid mobile phone amount by this amount.</Info> <Info title=""Origin/Requester"">CR0153/Berlin Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>
    Mtup

    '''<summary><Info title="Classification1">Cash Mgmt</Info> <Info title="Name">AccountManagement</Info> <Info title="Definition">Transaction moves funds between 2 accounts of same account holder at the same bank.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ACCT")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">AccountManagement</Info> <Info title=""Definition"">Transaction moves funds between 2 accounts of same account holder at the same bank.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Acct

    '''<summary><Info title="Classification1">Cash Mgmt</Info> <Info title="Name">CashManagementTransfer</Info> <Info title="Definition">Transaction is a general cash management instruction.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">Definition updated</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CASH")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">CashManagementTransfer</Info> <Info title=""Definition"">Transaction is a general cash management instruction.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Cash

    '''<summary><Info title="Classification1">Cash Mgmt</Info> <Info title="Name">CollectionPayment</Info> <Info title="Definition">Transaction is a collection of funds initiated via a credit transfer or direct debit.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("COLL")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">CollectionPayment</Info> <Info title=""Definition"">Transaction is a collection of funds initiated via a credit transfer or direct debit.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Coll

    '''<summary><Info title="Classification1">Cash Mgmt</Info> <Info title="Name">CashDisbursement</Info> <Info title="Definition">Transaction is related to cash disbursement.</Info> <Info title="Origin/Requester">Maintenance SR2009</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CSDB")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">CashDisbursement</Info> <Info title=""Definition"">Transaction is related to cash disbursement.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Csdb

    '''<summary><Info title="Classification1">Cash Mgmt</Info> <Info title="Name">Deposit</Info> <Info title="Definition">Transaction is releted to a payment of deposit.</Info> <Info title="Origin/Requester">US NACHA</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("DEPT")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">Deposit</Info> <Info title=""Definition"">Transaction is releted to a payment of deposit.</Info> <Info title=""Origin/Requester"">US NACHA/Jordan Miles</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Dept

    '''<summary><Info title="Classification1">Cash Mgmt</Info> <Info title="Name">IntraCompanyPayment</Info> <Info title="Definition">Transaction is an intra-company payment, ie, a payment between two companies belonging to the same group.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("INTC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">IntraCompanyPayment</Info> <Info title=""Definition"">Transaction is an intra-company payment, ie, a payment between two companies belonging to the same group.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Intc

    '''<summary><Info title="Classification1">Cash Mgmt</Info> <Info title="Name">LiquidityManagement</Info> <Info title="Definition">Bank initiated account transfer to support zero target balance management, pooling or sweeping.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("LIMA")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">LiquidityManagement</Info> <Info title=""Definition"">Bank initiated account transfer to support zero target balance management, pooling or sweeping.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Lima

    '''<summary><Info title="Classification1">Cash Mgmt</Info> <Info title="Name">Netting</Info> <Info title="Definition">Transaction is related to a netting operation.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("NETT")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Cash Mgmt</Info> <Info title=""Name"">Netting</Info> <Info title=""Definition"">Transaction is related to a netting operation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Nett

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">AgriculturalTransfer</Info> <Info title="Definition">Transaction is related to the agricultural domain.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">Definition updated</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("AGRT")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">AgriculturalTransfer</Info> <Info title=""Definition"">Transaction is related to the agricultural domain.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Agrt

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">Accounts Receivables Entry</Info> <Info title="Definition">Transaction is related to a payment associated with an Account Receivable Entry</Info> <Info title="Origin/Requester">US NACHA</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("AREN")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">Accounts Receivables Entry</Info> <Info title=""Definition"">Transaction is related to a payment associated with an Account Receivable Entry</Info> <Info title=""Origin/Requester"">US NACHA/Jordan Miles</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Aren

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">BusinessExpenses</Info> <Info title="Definition">Transaction is related to a payment of business expenses.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("BEXP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">BusinessExpenses</Info> <Info title=""Definition"">Transaction is related to a payment of business expenses.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Bexp

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">Back Office Conversion Entry</Info> <Info title="Definition">Transaction is related to a payment associated with a Back Office Conversion Entry</Info> <Info title="Origin/Requester">US NACHA</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("BOCE")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">Back Office Conversion Entry</Info> <Info title=""Definition"">Transaction is related to a payment associated with a Back Office Conversion Entry</Info> <Info title=""Origin/Requester"">US NACHA/Jordan Miles</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Boce

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">CommercialPayment</Info> <Info title="Definition">Transaction is related to a payment of commercial credit or debit. (formerly CommercialCredit)</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("COMC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">CommercialPayment</Info> <Info title=""Definition"">Transaction is related to a payment of commercial credit or debit. (formerly CommercialCredit)</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Comc

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">Copyright</Info> <Info title="Definition">Transaction is payment of copyright.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CPYR")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">Copyright</Info> <Info title=""Definition"">Transaction is payment of copyright.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Cpyr

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">PurchaseSaleOfGoods</Info> <Info title="Definition">Transaction is related to purchase and sale of goods.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("GDDS")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">PurchaseSaleOfGoods</Info> <Info title=""Definition"">Transaction is related to purchase and sale of goods.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Gdds

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">PurchaseSaleOfGoodsAndServices</Info> <Info title="Definition">Transaction is related to purchase and sale of goods and services.</Info> <Info title="Origin/Requester">Maintenance SR2009</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("GDSV")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">PurchaseSaleOfGoodsAndServices</Info> <Info title=""Definition"">Transaction is related to purchase and sale of goods and services.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Gdsv

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">PurchaseSaleOfGoodsAndServicesWithCashBack</Info> <Info title="Definition">Transaction is related to purchase and sale of goods and services with cash back.</Info> <Info title="Origin/Requester">Maintenance SR2009</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("GSCB")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">PurchaseSaleOfGoodsAndServicesWithCashBack</Info> <Info title=""Definition"">Transaction is related to purchase and sale of goods and services with cash back.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Gscb

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">LicenseFee</Info> <Info title="Definition">Transaction is payment of a license fee.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("LICF")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">LicenseFee</Info> <Info title=""Definition"">Transaction is payment of a license fee.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Licf

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">Point of Purchase Entry</Info> <Info title="Definition">Transaction is related to a payment associated with a Point of Purchase Entry.</Info> <Info title="Origin/Requester">US NACHA</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("POPE")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">Point of Purchase Entry</Info> <Info title=""Definition"">Transaction is related to a payment associated with a Point of Purchase Entry.</Info> <Info title=""Origin/Requester"">US NACHA/Jordan Miles</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Pope

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">Royalties</Info> <Info title="Definition">Transaction is the payment of royalties.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ROYA")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">Royalties</Info> <Info title=""Definition"">Transaction is the payment of royalties.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Roya

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">PurchaseSaleOfServices</Info> <Info title="Definition">Transaction is related to purchase and sale of services.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("SCVE")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">PurchaseSaleOfServices</Info> <Info title=""Definition"">Transaction is related to purchase and sale of services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Scve

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">Subscription</Info> <Info title="Definition">Transaction is related to a payment of information or entertainment services either in printed or electronic form.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("SUBS")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">Subscription</Info> <Info title=""Definition"">Transaction is related to a payment of information or entertainment services either in printed or electronic form.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Subs

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">SupplierPayment</Info> <Info title="Definition">Transaction is related to a payment to a supplier.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("SUPP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">SupplierPayment</Info> <Info title=""Definition"">Transaction is related to a payment to a supplier.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Supp

    '''<summary><Info title="Classification1">Commercial</Info> <Info title="Name">TradeServices</Info> <Info title="Definition">Transaction is related to a trade services operation.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("TRAD")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Commercial</Info> <Info title=""Name"">TradeServices</Info> <Info title=""Definition"">Transaction is related to a trade services operation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Trad

    '''<summary><Info title="Classification1">Consumer</Info> <Info title="Name">CharityPayment</Info> <Info title="Definition">Transaction is a payment for charity reasons.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CHAR")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Consumer</Info> <Info title=""Name"">CharityPayment</Info> <Info title=""Definition"">Transaction is a payment for charity reasons.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    [Char]

    '''<summary><Info title="Classification1">Consumer</Info> <Info title="Name">ConsumerThirdPartyConsolidatedPayment</Info> <Info title="Definition">Transaction is a payment used by a third party who can collect funds to pay on behalf of consumers, ie credit counseling or bill payment companies.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("COMT")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Consumer</Info> <Info title=""Name"">ConsumerThirdPartyConsolidatedPayment</Info> <Info title=""Definition"">Transaction is a payment used by a third party who can collect funds to pay on behalf of consumers, ie credit counseling or bill payment companies.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Comt

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">CarLoanPrincipalRepayment</Info> <Info title="Definition">Transaction is a payment of car loan principal payment.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">Definition updated</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CLPR")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">CarLoanPrincipalRepayment</Info> <Info title=""Definition"">Transaction is a payment of car loan principal payment.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Clpr

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">DebitCollectionPayment</Info> <Info title="Definition">Collection of funds initiated via a debit transfer.</Info> <Info title="Origin/Requester">Initial Schema Internal Code List - September 2005</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("DBTC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">DebitCollectionPayment</Info> <Info title=""Definition"">Collection of funds initiated via a debit transfer.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Dbtc

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">GovernmentInsurance</Info> <Info title="Definition">Transaction is related to a payment of government insurance.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("GOVI")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">GovernmentInsurance</Info> <Info title=""Definition"">Transaction is related to a payment of government insurance.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Govi

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">HousingLoanRepayment</Info> <Info title="Definition">Transaction is related to a payment of housing loan.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("HLRP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">HousingLoanRepayment</Info> <Info title=""Definition"">Transaction is related to a payment of housing loan.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Hlrp

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">InsurancePremiumCar</Info> <Info title="Definition">Transaction is a payment of car insurance premium.</Info> <Info title="Origin/Requester">Initial Schema Internal Code List - September 2005</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("INPC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">InsurancePremiumCar</Info> <Info title=""Definition"">Transaction is a payment of car insurance premium.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Inpc

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">InsurancePremium</Info> <Info title="Definition">Transaction is payment of an insurance premium.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("INSU")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">InsurancePremium</Info> <Info title=""Definition"">Transaction is payment of an insurance premium.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Insu

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">Interest</Info> <Info title="Definition">Transaction is payment of interest.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("INTE")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">Interest</Info> <Info title=""Definition"">Transaction is payment of interest.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Inte

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">LaborInsurance</Info> <Info title="Definition">Transaction is a payment of labor insurance.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("LBRI")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">LaborInsurance</Info> <Info title=""Definition"">Transaction is a payment of labor insurance.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Lbri

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">LifeInsurance</Info> <Info title="Definition">Transaction is a payment of life insurance.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("LIFI")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">LifeInsurance</Info> <Info title=""Definition"">Transaction is a payment of life insurance.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Lifi

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">Loan</Info> <Info title="Definition">Transaction is related to transfer of loan to borrower.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">Definition updated</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("LOAN")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">Loan</Info> <Info title=""Definition"">Transaction is related to transfer of loan to borrower.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Loan

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">LoanRepayment</Info> <Info title="Definition">Transaction is related to repayment of loan to lender.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("LOAR")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">LoanRepayment</Info> <Info title=""Definition"">Transaction is related to repayment of loan to lender.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Loar

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">PaymentBasedOnEnforcementOrder</Info> <Info title="Definition">Payment based on enforcement orders except those arising from judicial alimony decrees.</Info> <Info title="Origin/Requester">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title="Status">New</Info> <Info title="Status Date">16 July 2012</Info> <Info title="Introduced Date">16 July 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("PENO")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">PaymentBasedOnEnforcementOrder</Info> <Info title=""Definition"">Payment based on enforcement orders except those arising from judicial alimony decrees.</Info> <Info title=""Origin/Requester"">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">16 July 2012</Info> <Info title=""Introduced Date"">16 July 2012</Info>")>
    Peno

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">PropertyInsurance</Info> <Info title="Definition">Transaction is a payment of property insurance.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("PPTI")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">PropertyInsurance</Info> <Info title=""Definition"">Transaction is a payment of property insurance.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Ppti

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">RecurringInstallmentPayment</Info> <Info title="Definition">Transaction is related to a payment of a recurring installment made at regular intervals.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("RINP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">RecurringInstallmentPayment</Info> <Info title=""Definition"">Transaction is related to a payment of a recurring installment made at regular intervals.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Rinp

    '''<summary><Info title="Classification1">Finance</Info> <Info title="Name">TrustFund</Info> <Info title="Definition">Transaction is related to a payment of a trust fund.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("TRFD")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Finance</Info> <Info title=""Name"">TrustFund</Info> <Info title=""Definition"">Transaction is related to a payment of a trust fund.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Trfd

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">AdministrativeManagement</Info> <Info title="Definition">Transaction is related to a payment associated with administrative management.</Info> <Info title="Origin/Requester">CR0155/CGI Group</Info> <Info title="Status">New</Info> <Info title="Status Date">9 February 2012</Info> <Info title="Introduced Date">9 February 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ADMG")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">AdministrativeManagement</Info> <Info title=""Definition"">Transaction is related to a payment associated with administrative management.</Info> <Info title=""Origin/Requester"">CR0155/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>
    Admg

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">AdvancePayment</Info> <Info title="Definition">Transaction is an advance payment.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ADVA")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">AdvancePayment</Info> <Info title=""Definition"">Transaction is an advance payment.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Adva

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">BuildingMaintenance</Info> <Info title="Definition">Transaction is related to a payment associated with building maintenance.</Info> <Info title="Origin/Requester">CR0155/CGI Group</Info> <Info title="Status">New</Info> <Info title="Status Date">9 February 2012</Info> <Info title="Introduced Date">9 February 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("BLDM")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">BuildingMaintenance</Info> <Info title=""Definition"">Transaction is related to a payment associated with building maintenance.</Info> <Info title=""Origin/Requester"">CR0155/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>
    Bldm

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">CapitalBuilding</Info> <Info title="Definition">Transaction is related to capital building fringe fortune, ie capital building for retirement.</Info> <Info title="Origin/Requester">Initial Schema Internal Code List - September 2005</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CBFF")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">CapitalBuilding</Info> <Info title=""Definition"">Transaction is related to capital building fringe fortune, ie capital building for retirement.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Cbff

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">CreditCardPayment</Info> <Info title="Definition">Transaction is related to a payment of credit card account.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CCRD")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">CreditCardPayment</Info> <Info title=""Definition"">Transaction is related to a payment of credit card account.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Ccrd

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">CreditCardBill</Info> <Info title="Definition">Transaction is related to a payment of credit card bill.</Info> <Info title="Origin/Requester">Initial Schema Internal Code List - September 2005</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CDBL")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">CreditCardBill</Info> <Info title=""Definition"">Transaction is related to a payment of credit card bill.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    [Cdbl]

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">CancellationFee</Info> <Info title="Definition">Transaction is related to a payment of cancellation fee.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CFEE")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">CancellationFee</Info> <Info title=""Definition"">Transaction is related to a payment of cancellation fee.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Cfee

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Costs</Info> <Info title="Definition">Transaction is related to payment of costs.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("COST")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Costs</Info> <Info title=""Definition"">Transaction is related to payment of costs.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Cost

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Carpark Charges</Info> <Info title="Definition">Transaction is related to carpark charges.</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CPKC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Carpark Charges</Info> <Info title=""Definition"">Transaction is related to carpark charges.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Cpkc

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Debit Card Payment</Info> <Info title="Definition">Transaction is related to a debit card payment.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("DCRD")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Debit Card Payment</Info> <Info title=""Definition"">Transaction is related to a debit card payment.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Dcrd

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Education</Info> <Info title="Definition">Transaction is related to a payment of study/tuition fees.</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("EDUC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Education</Info> <Info title=""Definition"">Transaction is related to a payment of study/tuition fees.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Educ

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">FinancialAidInCaseOfNaturalDisaster</Info> <Info title="Definition">Financial aid by State authorities for abolition of consequences of natural disasters.</Info> <Info title="Origin/Requester">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title="Status">New</Info> <Info title="Status Date">16 July 2012</Info> <Info title="Introduced Date">16 July 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("FAND")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">FinancialAidInCaseOfNaturalDisaster</Info> <Info title=""Definition"">Financial aid by State authorities for abolition of consequences of natural disasters.</Info> <Info title=""Origin/Requester"">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">16 July 2012</Info> <Info title=""Introduced Date"">16 July 2012</Info>")>
    Fand

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Late Payment of Fees &amp; Charges</Info> <Info title="Definition">Transaction is the payment for late fees &amp; charges. E.g Credit card charges</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("FCPM")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Late Payment of Fees &amp; Charges</Info> <Info title=""Definition"">Transaction is the payment for late fees &amp; charges. E.g Credit card charges</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Fcpm

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">GovernmentPayment</Info> <Info title="Definition">Transaction is a payment to or from a government department.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("GOVT")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">GovernmentPayment</Info> <Info title=""Definition"">Transaction is a payment to or from a government department.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Govt

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">IrrevocableCreditCardPayment</Info> <Info title="Definition">Transaction is reimbursement of credit card payment.</Info> <Info title="Origin/Requester">Maintenance SR2009</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ICCP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">IrrevocableCreditCardPayment</Info> <Info title=""Definition"">Transaction is reimbursement of credit card payment.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Iccp

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">IrrevocableDebitCardPayment</Info> <Info title="Definition">Transaction is reimbursement of debit card payment.</Info> <Info title="Origin/Requester">Maintenance SR2009</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("IDCP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">IrrevocableDebitCardPayment</Info> <Info title=""Definition"">Transaction is reimbursement of debit card payment.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Idcp

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">InstalmentHirePurchaseAgreement</Info> <Info title="Definition">Transaction is payment for an installment/hire-purchase agreement.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("IHRP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">InstalmentHirePurchaseAgreement</Info> <Info title=""Definition"">Transaction is payment for an installment/hire-purchase agreement.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Ihrp

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Installment</Info> <Info title="Definition">Transaction is related to a payment of an installment.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("INSM")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Installment</Info> <Info title=""Definition"">Transaction is related to a payment of an installment.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Insm

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Invoice Payment</Info> <Info title="Definition">Transaction is the payment for invoices.</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("IVPT")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Invoice Payment</Info> <Info title=""Definition"">Transaction is the payment for invoices.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Ivpt

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">MultipleServiceTypes</Info> <Info title="Definition">Transaction is related to a payment for multiple service types.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("MSVC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">MultipleServiceTypes</Info> <Info title=""Definition"">Transaction is related to a payment for multiple service types.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Msvc

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">NotOtherwiseSpecified</Info> <Info title="Definition">Transaction is related to a payment for type of services not specified elsewhere.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("NOWS")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">NotOtherwiseSpecified</Info> <Info title=""Definition"">Transaction is related to a payment for type of services not specified elsewhere.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Nows

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">OpeningFee</Info> <Info title="Definition">Transaction is related to a payment of opening fee.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("OFEE")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">OpeningFee</Info> <Info title=""Definition"">Transaction is related to a payment of opening fee.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Ofee

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Other</Info> <Info title="Definition">Other payment purpose.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("OTHR")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Other</Info> <Info title=""Definition"">Other payment purpose.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Othr

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Preauthorized debit</Info> <Info title="Definition">Transaction is related to a pre-authorized debit origination</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">Definition updated</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("PADD")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Preauthorized debit</Info> <Info title=""Definition"">Transaction is related to a pre-authorized debit origination</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Padd

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">PaymentTerms</Info> <Info title="Definition">Transaction is related to payment terms specifications</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("PTSP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">PaymentTerms</Info> <Info title=""Definition"">Transaction is related to payment terms specifications</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Ptsp

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Re-presented Check Entry</Info> <Info title="Definition">Transaction is related to a payment associated with a re-presented check entry</Info> <Info title="Origin/Requester">US NACHA</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("RCKE")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Re-presented Check Entry</Info> <Info title=""Definition"">Transaction is related to a payment associated with a re-presented check entry</Info> <Info title=""Origin/Requester"">US NACHA/Jordan Miles</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Rcke

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">ReceiptPayment</Info> <Info title="Definition">Transaction is related to a payment of receipt.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("RCPT")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">ReceiptPayment</Info> <Info title=""Definition"">Transaction is related to a payment of receipt.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Rcpt

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Rebate</Info> <Info title="Definition">Transaction is the payment of a rebate.</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("REBT")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Rebate</Info> <Info title=""Definition"">Transaction is the payment of a rebate.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Rebt

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Refund</Info> <Info title="Definition">Transaction is the payment of a refund.</Info> <Info title="Origin/Requester">Maintenance SR2009</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("REFU")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Refund</Info> <Info title=""Definition"">Transaction is the payment of a refund.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Refu

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Rent</Info> <Info title="Definition">Transaction is the payment of rent.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("RENT")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Rent</Info> <Info title=""Definition"">Transaction is the payment of rent.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Rent

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Reimbursement of a previous erroneous transaction</Info> <Info title="Definition">Transaction is related to a reimbursement of a previous erroneous transaction.</Info> <Info title="Origin/Requester">CodeEval 3Q2013 CR0308-German Savings Banks</Info> <Info title="Status">Name and definition updated</Info> <Info title="Status Date">2 December 2013</Info> <Info title="Introduced Date">2 December 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("RIMB")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Reimbursement of a previous erroneous transaction</Info> <Info title=""Definition"">Transaction is related to a reimbursement of a previous erroneous transaction.</Info> <Info title=""Origin/Requester"">CodeEval 3Q2013 CR0308-German Savings Banks</Info> <Info title=""Status"">Name and definition updated</Info> <Info title=""Status Date"">2 December 2013</Info> <Info title=""Introduced Date"">2 December 2013</Info>")>
    Rimb

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Study</Info> <Info title="Definition">Transaction is related to a payment of study/tuition costs.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("STDY")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Study</Info> <Info title=""Definition"">Transaction is related to a payment of study/tuition costs.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Stdy

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Telecommunications Bill</Info> <Info title="Definition">Transaction is related to a payment of telecommunications related bill.</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("TBIL")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Telecommunications Bill</Info> <Info title=""Definition"">Transaction is related to a payment of telecommunications related bill.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Tbil

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Town Council Service Charges</Info> <Info title="Definition">Transaction is related to a payment associated with charges levied by a town council.</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("TCSC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Town Council Service Charges</Info> <Info title=""Definition"">Transaction is related to a payment associated with charges levied by a town council.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Tcsc

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Telephone-Initiated Transaction</Info> <Info title="Definition">Transaction is related to a payment initiated via telephone.</Info> <Info title="Origin/Requester">US NACHA</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("TELI")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Telephone-Initiated Transaction</Info> <Info title=""Definition"">Transaction is related to a payment initiated via telephone.</Info> <Info title=""Origin/Requester"">US NACHA/Jordan Miles</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Teli

    '''<summary><Info title="Classification1">General</Info> <Info title="Name">Internet-Initiated Transaction</Info> <Info title="Definition">Transaction is related to a payment initiated via internet.</Info> <Info title="Origin/Requester">US NACHA</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("WEBI")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">General</Info> <Info title=""Name"">Internet-Initiated Transaction</Info> <Info title=""Definition"">Transaction is related to a payment initiated via internet.</Info> <Info title=""Origin/Requester"">US NACHA/Jordan Miles</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Webi

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">Annuity</Info> <Info title="Definition">Transaction settles annuity related to credit, insurance, investments, other.n</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ANNI")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Annuity</Info> <Info title=""Definition"">Transaction settles annuity related to credit, insurance, investments, other.n</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Anni

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">Custodian Management fee In-house</Info> <Info title="Definition">Transaction is the payment of custodian account management fee where custodian bank and current account servicing bank coincide</Info> <Info title="Origin/Requester">CodeEval 3Q2012 CR0250-DSGV.</Info> <Info title="Status">New</Info> <Info title="Status Date">08 Oct 2012</Info> <Info title="Introduced Date">08 Oct 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CAFI")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Custodian Management fee In-house</Info> <Info title=""Definition"">Transaction is the payment of custodian account management fee where custodian bank and current account servicing bank coincide</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0250-DSGV.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>")>
    Cafi

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">Capital falling due In-house</Info> <Info title="Definition">Transaction is the payment of capital falling due where custodian bank and current account servicing bank coincide</Info> <Info title="Origin/Requester">CodeEval 3Q2012 CR0250-DSGV.</Info> <Info title="Status">New</Info> <Info title="Status Date">08 Oct 2012</Info> <Info title="Introduced Date">08 Oct 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CFDI")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Capital falling due In-house</Info> <Info title=""Definition"">Transaction is the payment of capital falling due where custodian bank and current account servicing bank coincide</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0250-DSGV.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>")>
    Cfdi

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">CommodityTransfer</Info> <Info title="Definition">Transaction is payment of commodities.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">Definition updated</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CMDT")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">CommodityTransfer</Info> <Info title=""Definition"">Transaction is payment of commodities.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Cmdt

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">Derivatives</Info> <Info title="Definition">Transaction is related to a derivatives transaction</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("DERI")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Derivatives</Info> <Info title=""Definition"">Transaction is related to a derivatives transaction</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Deri

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">Dividend</Info> <Info title="Definition">Transaction is payment of dividends.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("DIVD")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Dividend</Info> <Info title=""Definition"">Transaction is payment of dividends.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Divd

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">ForeignExchange</Info> <Info title="Definition">Transaction is related to a foreign exchange operation.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("FREX")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">ForeignExchange</Info> <Info title=""Definition"">Transaction is related to a foreign exchange operation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Frex

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">Hedging</Info> <Info title="Definition">Transaction is related to a hedging operation.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("HEDG")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Hedging</Info> <Info title=""Definition"">Transaction is related to a hedging operation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Hedg

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">Investment &amp; Securities</Info> <Info title="Definition">Transaction is for the payment of mutual funds, investment products and shares</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("INVS")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Investment &amp; Securities</Info> <Info title=""Definition"">Transaction is for the payment of mutual funds, investment products and shares</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Invs

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">PreciousMetal</Info> <Info title="Definition">Transaction is related to a precious metal operation.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("PRME")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">PreciousMetal</Info> <Info title=""Definition"">Transaction is related to a precious metal operation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Prme

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">Savings</Info> <Info title="Definition">Transfer to savings/retirement account.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("SAVG")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Savings</Info> <Info title=""Definition"">Transfer to savings/retirement account.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Savg

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">Securities</Info> <Info title="Definition">Transaction is the payment of securities.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">Definition updated</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("SECU")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Securities</Info> <Info title=""Definition"">Transaction is the payment of securities.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Secu

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">Securities Purchase In-house</Info> <Info title="Definition">Transaction is the payment of a purchase of securities where custodian bank and current account servicing bank coincide</Info> <Info title="Origin/Requester">CodeEval 3Q2012 CR0250-DSGV.</Info> <Info title="Status">New</Info> <Info title="Status Date">08 Oct 2012</Info> <Info title="Introduced Date">08 Oct 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("SEPI")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">Securities Purchase In-house</Info> <Info title=""Definition"">Transaction is the payment of a purchase of securities where custodian bank and current account servicing bank coincide</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0250-DSGV.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>")>
    Sepi

    '''<summary><Info title="Classification1">Investment</Info> <Info title="Name">TreasuryPayment</Info> <Info title="Definition">Transaction is related to treasury operations.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("TREA")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Investment</Info> <Info title=""Name"">TreasuryPayment</Info> <Info title=""Definition"">Transaction is related to treasury operations.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Trea

    '''<summary><Info title="Classification1">Medical</Info> <Info title="Name">AnesthesiaServices</Info> <Info title="Definition">Transaction is a payment for anesthesia services.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ANTS")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">AnesthesiaServices</Info> <Info title=""Definition"">Transaction is a payment for anesthesia services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Ants

    '''<summary><Info title="Classification1">Medical</Info> <Info title="Name">ConvalescentCareFacility</Info> <Info title="Definition">Transaction is a payment for convalescence care facility services.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CVCF")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">ConvalescentCareFacility</Info> <Info title=""Definition"">Transaction is a payment for convalescence care facility services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Cvcf

    '''<summary><Info title="Classification1">Medical</Info> <Info title="Name">DurableMedicaleEquipment</Info> <Info title="Definition">Transaction is a payment is for use of durable medical equipment.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("DMEQ")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">DurableMedicaleEquipment</Info> <Info title=""Definition"">Transaction is a payment is for use of durable medical equipment.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Dmeq

    '''<summary><Info title="Classification1">Medical</Info> <Info title="Name">DentalServices</Info> <Info title="Definition">Transaction is a payment for dental services.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("DNTS")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">DentalServices</Info> <Info title=""Definition"">Transaction is a payment for dental services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Dnts

    '''<summary><Info title="Classification1">Medical</Info> <Info title="Name">HomeHealthCare</Info> <Info title="Definition">Transaction is a payment for home health care services.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("HLTC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">HomeHealthCare</Info> <Info title=""Definition"">Transaction is a payment for home health care services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Hltc

    '''<summary><Info title="Classification1">Medical</Info> <Info title="Name">HealthInsurance</Info> <Info title="Definition">Transaction is a payment of health insurance.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("HLTI")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">HealthInsurance</Info> <Info title=""Definition"">Transaction is a payment of health insurance.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Hlti

    '''<summary><Info title="Classification1">Medical</Info> <Info title="Name">HospitalCare</Info> <Info title="Definition">Transaction is a payment for hospital care services.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("HSPC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">HospitalCare</Info> <Info title=""Definition"">Transaction is a payment for hospital care services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Hspc

    '''<summary><Info title="Classification1">Medical</Info> <Info title="Name">IntermediateCareFacility</Info> <Info title="Definition">Transaction is a payment for intermediate care facility services.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ICRF")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">IntermediateCareFacility</Info> <Info title=""Definition"">Transaction is a payment for intermediate care facility services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Icrf

    '''<summary><Info title="Classification1">Medical</Info> <Info title="Name">LongTermCareFacility</Info> <Info title="Definition">Transaction is a payment for long-term care facility services.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("LTCF")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">LongTermCareFacility</Info> <Info title=""Definition"">Transaction is a payment for long-term care facility services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Ltcf

    '''<summary><Info title="Classification1">Medical</Info> <Info title="Name">MedicalServices</Info> <Info title="Definition">Transaction is a payment for medical care services.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("MDCS")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">MedicalServices</Info> <Info title=""Definition"">Transaction is a payment for medical care services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Mdcs

    '''<summary><Info title="Classification1">Medical</Info> <Info title="Name">VisionCare</Info> <Info title="Definition">Transaction is a payment for vision care services.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("VIEW")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Medical</Info> <Info title=""Name"">VisionCare</Info> <Info title=""Definition"">Transaction is a payment for vision care services.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    View

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">Allowance</Info> <Info title="Definition">Transaction is the payment of allowances.</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ALLW")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Allowance</Info> <Info title=""Definition"">Transaction is the payment of allowances.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Allw

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">AlimonyPayment</Info> <Info title="Definition">Transaction is the payment of alimony.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ALMY")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">AlimonyPayment</Info> <Info title=""Definition"">Transaction is the payment of alimony.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Almy

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">Baby Bonus Scheme</Info> <Info title="Definition">Transaction is related to a payment made as incentive to encourage parents to have more children</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("BBSC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Baby Bonus Scheme</Info> <Info title=""Definition"">Transaction is related to a payment made as incentive to encourage parents to have more children</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Bbsc

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">ChildBenefit</Info> <Info title="Definition">Transaction is related to a payment made to assist parent/guardian to maintain child.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("BECH")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">ChildBenefit</Info> <Info title=""Definition"">Transaction is related to a payment made to assist parent/guardian to maintain child.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Bech

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">UnemploymentDisabilityBenefit</Info> <Info title="Definition">Transaction is related to a payment to a person who is unemployed/disabled.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("BENE")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">UnemploymentDisabilityBenefit</Info> <Info title=""Definition"">Transaction is related to a payment to a person who is unemployed/disabled.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Bene

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">BonusPayment.</Info> <Info title="Definition">Transaction is related to payment of a bonus.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("BONU")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">BonusPayment.</Info> <Info title=""Definition"">Transaction is related to payment of a bonus.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Bonu

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">Commission</Info> <Info title="Definition">Transaction is payment of commission.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("COMM")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Commission</Info> <Info title=""Definition"">Transaction is payment of commission.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Comm

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">CompanySocialLoanPaymentToBank</Info> <Info title="Definition">Transaction is a payment by a company to a bank for financing social loans to employees.</Info> <Info title="Origin/Requester">Initial Schema Internal Code List - September 2005</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CSLP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">CompanySocialLoanPaymentToBank</Info> <Info title=""Definition"">Transaction is a payment by a company to a bank for financing social loans to employees.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Cslp

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">Austrian Government Employees Category A</Info> <Info title="Definition">Transaction is payment to category A Austrian government employees.</Info> <Info title="Origin/Requester">Maintenance SR2009</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("GVEA")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Austrian Government Employees Category A</Info> <Info title=""Definition"">Transaction is payment to category A Austrian government employees.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Gvea

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">Austrian Government Employees Category B</Info> <Info title="Definition">Transaction is payment to category B Austrian government employees.</Info> <Info title="Origin/Requester">Maintenance SR2009</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("GVEB")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Austrian Government Employees Category B</Info> <Info title=""Definition"">Transaction is payment to category B Austrian government employees.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Gveb

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">Austrian Government Employees Category C</Info> <Info title="Definition">Transaction is payment to category C Austrian government employees.</Info> <Info title="Origin/Requester">Maintenance SR2009</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("GVEC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Austrian Government Employees Category C</Info> <Info title=""Definition"">Transaction is payment to category C Austrian government employees.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Gvec

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">Austrian Government Employees Category D</Info> <Info title="Definition">Transaction is payment to category D Austrian government employees.</Info> <Info title="Origin/Requester">Maintenance SR2009</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("GVED")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Austrian Government Employees Category D</Info> <Info title=""Definition"">Transaction is payment to category D Austrian government employees.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Gved

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">Payroll</Info> <Info title="Definition">Transaction is related to the payment of payroll.</Info> <Info title="Origin/Requester">Initial Schema Internal Code List - September 2005</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("PAYR")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">Payroll</Info> <Info title=""Definition"">Transaction is related to the payment of payroll.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Payr

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">PensionPayment</Info> <Info title="Definition">Transaction is the payment of pension.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("PENS")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">PensionPayment</Info> <Info title=""Definition"">Transaction is the payment of pension.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Pens

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">PricePayment</Info> <Info title="Definition">Transaction is related to a payment of a price.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("PRCP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">PricePayment</Info> <Info title=""Definition"">Transaction is related to a payment of a price.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Prcp

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">SalaryPayment</Info> <Info title="Definition">Transaction is the payment of salaries.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("SALA")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">SalaryPayment</Info> <Info title=""Definition"">Transaction is the payment of salaries.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Sala

    '''<summary><Info title="Classification1">Salary &amp; Benefits</Info> <Info title="Name">SocialSecurityBenefit</Info> <Info title="Definition">Transaction is a social security benefit, ie payment made by a government to support individuals.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("SSBE")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary &amp; Benefits</Info> <Info title=""Name"">SocialSecurityBenefit</Info> <Info title=""Definition"">Transaction is a social security benefit, ie payment made by a government to support individuals.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Ssbe

    '''<summary><Info title="Classification1">Salary&amp;Benefits</Info> <Info title="Name">ActiveEmploymentPolicy</Info> <Info title="Definition">Payment concerning active employment policy.</Info> <Info title="Origin/Requester">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title="Status">New</Info> <Info title="Status Date">16 July 2012</Info> <Info title="Introduced Date">16 July 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("AEMP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary&amp;Benefits</Info> <Info title=""Name"">ActiveEmploymentPolicy</Info> <Info title=""Definition"">Payment concerning active employment policy.</Info> <Info title=""Origin/Requester"">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">16 July 2012</Info> <Info title=""Introduced Date"">16 July 2012</Info>")>
    Aemp

    '''<summary><Info title="Classification1">Salary&amp;Benefits</Info> <Info title="Name">GuaranteeFundRightsPayment</Info> <Info title="Definition">Compensation to unemployed persons during insolvency procedures.</Info> <Info title="Origin/Requester">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title="Status">New</Info> <Info title="Status Date">16 July 2012</Info> <Info title="Introduced Date">16 July 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("GFRP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary&amp;Benefits</Info> <Info title=""Name"">GuaranteeFundRightsPayment</Info> <Info title=""Definition"">Compensation to unemployed persons during insolvency procedures.</Info> <Info title=""Origin/Requester"">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">16 July 2012</Info> <Info title=""Introduced Date"">16 July 2012</Info>")>
    Gfrp

    '''<summary><Info title="Classification1">Salary&amp;Benefits</Info> <Info title="Name">GovermentWarLegislationTransfer</Info> <Info title="Definition">Payment to victims of war violence and to disabled soldiers.</Info> <Info title="Origin/Requester">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title="Status">New</Info> <Info title="Status Date">16 July 2012</Info> <Info title="Introduced Date">16 July 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("GWLT")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary&amp;Benefits</Info> <Info title=""Name"">GovermentWarLegislationTransfer</Info> <Info title=""Definition"">Payment to victims of war violence and to disabled soldiers.</Info> <Info title=""Origin/Requester"">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">16 July 2012</Info> <Info title=""Introduced Date"">16 July 2012</Info>")>
    Gwlt

    '''<summary><Info title="Classification1">Salary&amp;Benefits</Info> <Info title="Name">RehabilitationSupport</Info> <Info title="Definition">Benefit for the duration of occupational rehabilitation.</Info> <Info title="Origin/Requester">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title="Status">New</Info> <Info title="Status Date">16 July 2012</Info> <Info title="Introduced Date">16 July 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("RHBS")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Salary&amp;Benefits</Info> <Info title=""Name"">RehabilitationSupport</Info> <Info title=""Definition"">Benefit for the duration of occupational rehabilitation.</Info> <Info title=""Origin/Requester"">CodeEval 2Q2012 (CR0244.The Bank Association of Slovenia)</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">16 July 2012</Info> <Info title=""Introduced Date"">16 July 2012</Info>")>
    Rhbs

    '''<summary><Info title="Classification1">Tax</Info> <Info title="Name">EstateTax</Info> <Info title="Definition">Transaction is related to a payment of estate tax.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ESTX")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">EstateTax</Info> <Info title=""Definition"">Transaction is related to a payment of estate tax.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Estx

    '''<summary><Info title="Classification1">Tax</Info> <Info title="Name">Foreign Worker Levy</Info> <Info title="Definition">Transaction is related to a payment of Foreign Worker Levy</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("FWLV")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">Foreign Worker Levy</Info> <Info title=""Definition"">Transaction is related to a payment of Foreign Worker Levy</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Fwlv

    '''<summary><Info title="Classification1">Tax</Info> <Info title="Name">Goods &amp; Services Tax</Info> <Info title="Definition">Transaction is the payment of Goods &amp; Services Tax</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("GSTX")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">Goods &amp; Services Tax</Info> <Info title=""Definition"">Transaction is the payment of Goods &amp; Services Tax</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Gstx

    '''<summary><Info title="Classification1">Tax</Info> <Info title="Name">HousingTax</Info> <Info title="Definition">Transaction is related to a payment of housing tax.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("HSTX")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">HousingTax</Info> <Info title=""Definition"">Transaction is related to a payment of housing tax.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Hstx

    '''<summary><Info title="Classification1">Tax</Info> <Info title="Name">IncomeTax</Info> <Info title="Definition">Transaction is related to a payment of income tax.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("INTX")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">IncomeTax</Info> <Info title=""Definition"">Transaction is related to a payment of income tax.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Intx

    '''<summary><Info title="Classification1">Tax</Info> <Info title="Name">NetIncomeTax</Info> <Info title="Definition">Transaction is related to a payment of net income tax.</Info> <Info title="Origin/Requester">Initial Schema Internal Code List - September 2005</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("NITX")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">NetIncomeTax</Info> <Info title=""Definition"">Transaction is related to a payment of net income tax.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Nitx

    '''<summary><Info title="Classification1">Tax</Info> <Info title="Name">Property Tax</Info> <Info title="Definition">Transaction is related to a payment of property tax.</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("PTXP")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">Property Tax</Info> <Info title=""Definition"">Transaction is related to a payment of property tax.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Ptxp

    '''<summary><Info title="Classification1">Tax</Info> <Info title="Name">Road Tax</Info> <Info title="Definition">Transaction is related to a payment of road tax.</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("RDTX")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">Road Tax</Info> <Info title=""Definition"">Transaction is related to a payment of road tax.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Rdtx

    '''<summary><Info title="Classification1">Tax</Info> <Info title="Name">TaxPayment</Info> <Info title="Definition">Transaction is the payment of taxes.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("TAXS")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">TaxPayment</Info> <Info title=""Definition"">Transaction is the payment of taxes.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Taxs

    '''<summary><Info title="Classification1">Tax</Info> <Info title="Name">ValueAddedTaxPayment</Info> <Info title="Definition">Transaction is the payment of value added tax.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("VATX")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">ValueAddedTaxPayment</Info> <Info title=""Definition"">Transaction is the payment of value added tax.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Vatx

    '''<summary><Info title="Classification1">Tax</Info> <Info title="Name">WithHolding</Info> <Info title="Definition">Transaction is related to a payment of withholding tax.</Info> <Info title="Origin/Requester">Initial Schema Internal Code List - September 2005</Info> <Info title="Status">New</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("WHLD")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">WithHolding</Info> <Info title=""Definition"">Transaction is related to a payment of withholding tax.</Info> <Info title=""Origin/Requester"">Initial Schema Internal Code List - September 2005</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Whld

    '''<summary><Info title="Classification1">Tax</Info> <Info title="Name">TaxRefund</Info> <Info title="Definition">Transaction is the refund of a tax payment or obligation.</Info> <Info title="Origin/Requester">CR0155/CGI Group</Info> <Info title="Status">New</Info> <Info title="Status Date">9 February 2012</Info> <Info title="Introduced Date">9 February 2012</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("TAXR")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Tax</Info> <Info title=""Name"">TaxRefund</Info> <Info title=""Definition"">Transaction is the refund of a tax payment or obligation.</Info> <Info title=""Origin/Requester"">CR0155/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>
    Taxr

    '''<summary><Info title="Classification1">Transport</Info> <Info title="Name">Air</Info> <Info title="Definition">Transaction is a payment for air transport related business.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">Definition updated</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("AIRB")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Transport</Info> <Info title=""Name"">Air</Info> <Info title=""Definition"">Transaction is a payment for air transport related business.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Airb

    '''<summary><Info title="Classification1">Transport</Info> <Info title="Name">Bus</Info> <Info title="Definition">Transaction is a payment for bus transport related business.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">Definition updated</Info> <Info title="Status Date">April 2009</Info> <Info title="Introduced Date">April 2009</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("BUSB")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Transport</Info> <Info title=""Name"">Bus</Info> <Info title=""Definition"">Transaction is a payment for bus transport related business.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">Definition updated</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
    Busb

    '''<summary><Info title="Classification1">Transport</Info> <Info title="Name">Ferry</Info> <Info title="Definition">Transaction is a payment for ferry related business.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("FERB")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Transport</Info> <Info title=""Name"">Ferry</Info> <Info title=""Definition"">Transaction is a payment for ferry related business.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Ferb

    '''<summary><Info title="Classification1">Transport</Info> <Info title="Name">Railway</Info> <Info title="Definition">Transaction is a payment for railway transport related business.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("RLWY")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Transport</Info> <Info title=""Name"">Railway</Info> <Info title=""Definition"">Transaction is a payment for railway transport related business.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Rlwy

    '''<summary><Info title="Classification1">Transport</Info> <Info title="Name">RoadPricing</Info> <Info title="Definition">Transaction is for the payment to top-up pre-paid card and electronic road pricing for the purpose of transportation</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("TRPT")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Transport</Info> <Info title=""Name"">RoadPricing</Info> <Info title=""Definition"">Transaction is for the payment to top-up pre-paid card and electronic road pricing for the purpose of transportation</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Trpt

    '''<summary><Info title="Classification1">Utilities</Info> <Info title="Name">CableTVBill</Info> <Info title="Definition">Transaction is related to a payment of cable TV bill.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("CBTV")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">CableTVBill</Info> <Info title=""Definition"">Transaction is related to a payment of cable TV bill.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Cbtv

    '''<summary><Info title="Classification1">Utilities</Info> <Info title="Name">ElectricityBill</Info> <Info title="Definition">Transaction is related to a payment of electricity bill.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ELEC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">ElectricityBill</Info> <Info title=""Definition"">Transaction is related to a payment of electricity bill.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Elec

    '''<summary><Info title="Classification1">Utilities</Info> <Info title="Name">Energies</Info> <Info title="Definition">Transaction is related to a utility operation.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("ENRG")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">Energies</Info> <Info title=""Definition"">Transaction is related to a utility operation.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Enrg

    '''<summary><Info title="Classification1">Utilities</Info> <Info title="Name">GasBill</Info> <Info title="Definition">Transaction is related to a payment of gas bill.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("GASB")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">GasBill</Info> <Info title=""Definition"">Transaction is related to a payment of gas bill.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Gasb

    '''<summary><Info title="Classification1">Utilities</Info> <Info title="Name">NetworkCharge</Info> <Info title="Definition">Transaction is related to a payment of network charges.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("NWCH")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">NetworkCharge</Info> <Info title=""Definition"">Transaction is related to a payment of network charges.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Nwch

    '''<summary><Info title="Classification1">Utilities</Info> <Info title="Name">NetworkCommunication</Info> <Info title="Definition">Transaction is related to a payment of network communication.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("NWCM")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">NetworkCommunication</Info> <Info title=""Definition"">Transaction is related to a payment of network communication.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Nwcm

    '''<summary><Info title="Classification1">Utilities</Info> <Info title="Name">OtherTelecomRelatedBill</Info> <Info title="Definition">Transaction is related to a payment of other telecom related bill.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("OTLC")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">OtherTelecomRelatedBill</Info> <Info title=""Definition"">Transaction is related to a payment of other telecom related bill.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Otlc

    '''<summary><Info title="Classification1">Utilities</Info> <Info title="Name">TelephoneBill</Info> <Info title="Definition">Transaction is related to a payment of telephone bill.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("PHON")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">TelephoneBill</Info> <Info title=""Definition"">Transaction is related to a payment of telephone bill.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Phon

    '''<summary><Info title="Classification1">Utilities</Info> <Info title="Name">Utilities</Info> <Info title="Definition">Transaction is for the payment to common utility provider that provide gas, water and/or electricity.</Info> <Info title="Origin/Requester">Code Eval 1Q2013</Info> <Info title="Status">CR0255 - Singapore</Info> <Info title="Status Date">New</Info> <Info title="Introduced Date">6 May 2013</Info> <Info title="">7 May 2013</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("UBIL")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">Utilities</Info> <Info title=""Definition"">Transaction is for the payment to common utility provider that provide gas, water and/or electricity.</Info> <Info title=""Origin/Requester"">Code Eval 1Q2013</Info> <Info title=""Status"">CR0255 - Singapore</Info> <Info title=""Status Date"">New</Info> <Info title=""Introduced Date"">6 May 2013</Info> <Info title="""">7 May 2013</Info>")>
    Ubil

    '''<summary><Info title="Classification1">Utilities</Info> <Info title="Name">WaterBill</Info> <Info title="Definition">Transaction is related to a payment of water bill.</Info> <Info title="Origin/Requester">Payments Harmonisation 2006 External Code List</Info> <Info title="Status">New</Info> <Info title="Status Date">September 2007</Info> <Info title="Introduced Date">September 2007</Info></summary>
    <Global.System.Xml.Serialization.XmlEnumAttribute("WTER")>
    <Global.System.ComponentModel.Description("<Info title=""Classification1"">Utilities</Info> <Info title=""Name"">WaterBill</Info> <Info title=""Definition"">Transaction is related to a payment of water bill.</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info>")>
    Wter
End Enum
End Namespace
#Enable Warning BC42303 ' XML-Kommentar enthält ein Element für einen optionalen Parameter, der keinen Übereinstimmungsparameter in der Methodendeklaration aufweist.
