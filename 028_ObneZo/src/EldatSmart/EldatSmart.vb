Imports Newtonsoft.Json

Namespace EldatSmart
''' <summary>
''' Only members marked NullValueHandling.Ignore are dropped when Nothing. AdvancePayment, Payee,
''' InvoiceItem and the plain string fields are written as JSON null instead. The Double fields are
''' never dropped: an unset price goes out as 0 and a missing key reads back as 0, so 0 and absent
''' look the same. Dates are plain strings and are neither parsed nor checked here.
''' </summary>
Public Class InvoiceHeader
    ''' <summary>
    ''' AdvancePayment
    ''' </summary>
    <JsonProperty("advance_payment")>
    Public Property AdvancePayment As AdvancePayment

    ''' <summary>
    ''' Reference to the invoice number, which should be canceled
    ''' </summary>
    <JsonProperty("cancel_ref_no", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property CancelRefNo As String

    ''' <summary>
    ''' Identification number of the cash register, through which the payment is made
    ''' </summary>
    <JsonProperty("cash_id")>
    Public Property CashId As String

    ''' <summary>
    ''' Array of Discount
    ''' </summary>
    <JsonProperty("discount", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Discount As List(Of Discount)

    ''' <summary>
    ''' Array of Discount/Surcharge
    ''' </summary>
    <JsonProperty("discount_surcharge", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property DiscountSurcharge As List(Of DiscountSurcharge)

    ''' <summary>
    ''' Date of the document
    ''' </summary>
    <JsonProperty("doc_date")>
    Public Property DocDate As String

    ''' <summary>
    ''' Date until the payment should be completed
    ''' </summary>
    <JsonProperty("due_date_for_payment")>
    Public Property DueDateForPayment As String

    ''' <summary>
    ''' Sum of net prices of all invoice items without discount/surcharge 
    ''' </summary>
    <JsonProperty("gross_price")>
    Public Property GrossPrice As Double

    ''' <summary>
    ''' Indicates if the invoice is canceled, if negative, returns an cancelled field which is true, if positive returns an false value instead
    ''' </summary>
    <JsonProperty("invoice_cancel")>
    Public Property InvoiceCancel As Boolean

    ''' <summary>
    ''' Currency used for the prices of the invoice
    ''' </summary>
    <JsonProperty("invoice_currency")>
    Public Property InvoiceCurrency As String

    ''' <summary>
    ''' Array of invoice items
    ''' </summary>
    <JsonProperty("invoice_item")>
    Public Property InvoiceItem As List(Of InvoiceItem)

    ''' <summary>
    ''' Invoice number. The invoice number has to be unique and can’t be used another time for other suppliers and customers
    ''' </summary>
    <JsonProperty("invoice_no")>
    Public Property InvoiceNo As String

    ''' <summary>
    ''' Comment text for the recipient
    ''' </summary>
    <JsonProperty("invoice_text", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property InvoiceText As String

    ''' <summary>
    ''' Type of invoice
    ''' </summary>
    <JsonProperty("invoice_type")>
    Public Property InvoiceType As String

    ''' <summary>
    ''' Sum of all prices with the discounts and vats 
    ''' </summary>
    <JsonProperty("net_price")>
    Public Property NetPrice As Double

    ''' <summary>
    ''' Payee
    ''' </summary>
    <JsonProperty("payee")>
    Public Property Payee As Payee

    ''' <summary>
    ''' Payment procedure
    ''' </summary>
    <JsonProperty("payment_procedure")>
    Public Property PaymentProcedure As String

    ''' <summary>
    ''' Array of processes
    ''' </summary>
    <JsonProperty("process", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Process As List(Of Process)

    ''' <summary>
    ''' Start date of the service period
    ''' </summary>
    <JsonProperty("service_period_from")>
    Public Property ServicePeriodFrom As String

    ''' <summary>
    ''' End date of the service period
    ''' </summary>
    <JsonProperty("service_period_until")>
    Public Property ServicePeriodUntil As String

    ''' <summary>
    ''' Array of vat groups
    ''' </summary>
    <JsonProperty("vat", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Vat As List(Of Vat)
End Class


''' <summary>
''' Neither member is ever omitted. A non-Nothing AdvancePayment with nothing filled in is written
''' with a null reference and a value of 0.
''' </summary>
Public Class AdvancePayment
    ''' <summary>
    ''' Reference to an advance payment invoice, if the current invoice is a final invoice following an advance payment invoice
    ''' </summary>
    <JsonProperty("ad_pay_ref_no")>
    Public Property AdPayRefNo As String

    ''' <summary>
    ''' Value of the advance payment, if the current invoice is a final invoice following an advance payment invoice
    ''' </summary>
    <JsonProperty("ad_pay_value")>
    Public Property AdPayValue As Double
End Class

''' <summary>
''' No member is omitted, so each entry always carries all four keys. DiscountPercent and
''' DiscountValue go out as 0 when unset, and a missing key reads back as 0.
''' </summary>
Public Class Discount
    ''' <summary>
    ''' Percentage of the discount
    ''' </summary>
    <JsonProperty("discount_percent")>
    Public Property DiscountPercent As Double

    ''' <summary>
    ''' Time period for the discount
    ''' </summary>
    <JsonProperty("discount_period")>
    Public Property DiscountPeriod As String

    ''' <summary>
    ''' Text shown on the invoice for the discount
    ''' </summary>
    <JsonProperty("discount_text")>
    Public Property DiscountText As String

    ''' <summary>
    ''' Currency unit of the discount
    ''' </summary>
    <JsonProperty("discount_value")>
    Public Property DiscountValue As Double
End Class

''' <summary>
''' The same shape is used for the header list and for each invoice item's list. Only DetBase is
''' omitted when Nothing; a Nothing text, type or unit is written as null.
''' </summary>
Public Class DiscountSurcharge
    ''' <summary>
    ''' Base of the discount or surcharge
    ''' </summary>
    <JsonProperty("det_base", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property DetBase As String

    ''' <summary>
    ''' Text shown on the invoice for the discount or surcharge
    ''' </summary>
    <JsonProperty("disc_sur_text")>
    Public Property DiscSurText As String

    ''' <summary>
    ''' Type of the discount or surcharge
    ''' </summary>
    <JsonProperty("disc_sur_type")>
    Public Property DiscSurType As String

    ''' <summary>
    ''' Currency unit of the discount
    ''' </summary>
    <JsonProperty("disc_sur_unit")>
    Public Property DiscSurUnit As String

    ''' <summary>
    ''' Value of the discount or surcharge
    ''' </summary>
    <JsonProperty("disc_sur_value")>
    Public Property DiscSurValue As Double
End Class

''' <summary>
''' Amount and WoodId are written as null when Nothing, while DiscountSurcharge and Quality are left
''' out. Ignore only skips Nothing, so an empty list is written as [] in every case. Each Amount
''' carries its own unit, so one item can hold values in several units.
''' </summary>
Public Class InvoiceItem
    ''' <summary>
    ''' Type of aggregation
    ''' </summary>
    <JsonProperty("aggregation_type")>
    Public Property AggregationType As String

    ''' <summary>
    ''' Array of amounts
    ''' </summary>
    <JsonProperty("amount")>
    Public Property Amount As List(Of Amount)

    ''' <summary>
    ''' Class of the article
    ''' </summary>
    <JsonProperty("article_class")>
    Public Property ArticleClass As String

    ''' <summary>
    ''' Type of the article                  
    ''' </summary>
    <JsonProperty("article_type", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property ArticleType As String

    ''' <summary>
    ''' Attribute of timber
    ''' </summary>
    <JsonProperty("attribute", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Attribute As String

    ''' <summary>
    ''' Diameter
    ''' </summary>
    <JsonProperty("diameter", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Diameter As Diameter

    ''' <summary>
    ''' Array of Discount/Surcharge
    ''' </summary>
    <JsonProperty("discount_surcharge", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property DiscountSurcharge As List(Of DiscountSurcharge)

    ''' <summary>
    ''' Grade of the invoice item
    ''' </summary>
    <JsonProperty("grade")>
    Public Property Grade As String

    ''' <summary>
    ''' Grade length, if the length has certain grades
    ''' </summary>

    <JsonProperty("grade_length", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property GradeLength As Double?

    ''' <summary>
    ''' Comment text for the invoice item
    ''' </summary>
    <JsonProperty("invoice_item_text", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property InvoiceItemText As String

    ''' <summary>
    ''' No summary here. Being Double? with Ignore, an unknown mean length is left out of the JSON
    ''' rather than written as 0, and a missing key reads back as Nothing.
    ''' </summary>
    <JsonProperty("mean_length", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property MeanLength As Double?

    ''' <summary>
    ''' Product price
    ''' </summary>
    <JsonProperty("product_price")>
    Public Property ProductPrice As ProductPrice

    ''' <summary>
    ''' Last ten quality ratings
    ''' </summary>
    <JsonProperty("quality", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Quality As List(Of Quality)

    ''' <summary>
    ''' Species of the invoice item
    ''' </summary>
    <JsonProperty("species")>
    Public Property Species As String

    ''' <summary>
    ''' Taxrate of the invoice item
    ''' </summary>
    <JsonProperty("tax_rate")>
    Public Property TaxRate As TaxRate

    ''' <summary>
    ''' Thickness class
    ''' </summary>
    <JsonProperty("thickness_class", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property ThicknessClass As String

    ''' <summary>
    ''' Use of the invoice item
    ''' </summary>
    <JsonProperty("use")>
    Public Property Use As String

    ''' <summary>
    ''' Wood certificates
    ''' </summary>
    <JsonProperty("wood_certification", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property WoodCertification As WoodCertification

    ''' <summary>
    ''' Array of wood Id
    ''' </summary>
    <JsonProperty("wood_id")>
    Public Property WoodId As List(Of WoodId)
End Class

''' <summary>
''' AmountValue is always written, as 0 when unset. A Nothing AmountUnit is written as null rather
''' than left out, so a value without a unit still serializes.
''' </summary>
Public Class Amount
    ''' <summary>
    ''' Unit of the amount
    ''' </summary>
    <JsonProperty("amount_unit")>
    Public Property AmountUnit As String

    ''' <summary>
    ''' Value of the amount
    ''' </summary>
    <JsonProperty("amount_value")>
    Public Property AmountValue As Double
End Class


''' <summary>
''' Every member is nullable and ignored when Nothing, so a Diameter with nothing set serializes as
''' {}. InvoiceItem drops the whole object only when it is Nothing.
''' </summary>
Public Class Diameter
    ''' <summary>
    ''' Bark Condition
    ''' </summary>
    <JsonProperty("bark_condition", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property BarkCondition As String

    ''' <summary>
    ''' Bark thickness
    ''' </summary>
    <JsonProperty("bark_thickness", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property BarkThickness As Double?

    ''' <summary>
    ''' Measurement method of the diameter
    ''' </summary>
    <JsonProperty("dia_measurement", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property DiaMeasurement As String

    ''' <summary>
    ''' Diameter with bark
    ''' </summary>
    <JsonProperty("dia_on_bark", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property DiaOnBark As Double?

    ''' <summary>
    ''' Value of the diameter
    ''' </summary>
    <JsonProperty("diameter_value", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property DiameterValue As Double?
End Class

''' <summary>
''' ProductItemPrice and ProductPriceValue are always written, as 0 when unset. Only DetBase may be
''' left out of the JSON.
''' </summary>
Public Class ProductPrice
    ''' <summary>
    ''' Details of the base of the product price
    ''' </summary>
    <JsonProperty("det_base", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property DetBase As String

    ''' <summary>
    ''' Price of the product item
    ''' </summary>
    <JsonProperty("product_item_price")>
    Public Property ProductItemPrice As Double

    ''' <summary>
    ''' Price unit of the invoice item
    ''' </summary>
    <JsonProperty("product_price_unit")>
    Public Property ProductPriceUnit As String

    ''' <summary>
    ''' Postprice of the product
    ''' </summary>
    <JsonProperty("product_price_value")>
    Public Property ProductPriceValue As Double
End Class

''' <summary>
''' QualRat is a plain Double, so it is always written and a missing key reads back as 0. Only
''' OtherQualType is omitted when Nothing.
''' </summary>
Public Class Quality
    ''' <summary>
    ''' Type of other quality rating
    ''' </summary>
    <JsonProperty("other_qual_type", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property OtherQualType As String

    ''' <summary>
    ''' Last digit of quality rating
    ''' </summary>
    <JsonProperty("qual_rat")>
    Public Property QualRat As Double

    ''' <summary>
    ''' Quality type of the invoice item
    ''' </summary>
    <JsonProperty("qual_type")>
    Public Property QualType As String
End Class

''' <summary>
''' TaxRateValue is Double?, so the money amount can be left out and only the percent sent.
''' TaxRatePercent is always written, as 0 when unset, and a missing key reads back as 0.
''' </summary>
Public Class TaxRate
    ''' <summary>
    ''' Percent value of tax rate
    ''' </summary>
    <JsonProperty("tax_rate_percent")>
    Public Property TaxRatePercent As Double

    ''' <summary>
    ''' Text shown in the invoice for the tax rate
    ''' </summary>
    <JsonProperty("tax_rate_text")>
    Public Property TaxRateText As String

    ''' <summary>
    ''' Value of tax rate in money
    ''' </summary>
    <JsonProperty("tax_rate_value", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property TaxRateValue As Double?
End Class
End Namespace
