' Carries one supplier delivery note for XML serialization as string fields plus a list of
' certification strings. AdditionalInformation stores its value raw and hands the helper's result
' to every reader, including the serializer.
Namespace EntityJALVEVIA
<Serializable(), System.ComponentModel.DesignerCategory("code"), System.Xml.Serialization.XmlType(AnonymousType:=True)>
Public Class FNDSSupplierDeliveryNote

  Sub New()
  End Sub
  Public Property SupplierDeliveryNoteNumber() As String = ""
  Public Property GUID() As String = ""
  Public Property GUID2() As String = ""
  Public Property CreationDate() As String = ""
  Public Property CreationTime() As String = ""
  Public Property Quantity() As String = ""
  Public Property QuantityUnit() As String = ""
  Public Property ForestTerritory() As String = ""
  Public Property Origin() As String = ""
  ''' <summary>
  ''' Starts as an empty list rather than Nothing, so callers can Add without a check. Each entry
  ''' becomes its own Certification element with no wrapper, and an empty list writes none.
  ''' </summary>
  <System.Xml.Serialization.XmlElement("Certification")> Public Property Certification() As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)()
  Public Property AdditionalInformation() As String
    Get
      ' Passes the stored text and a space (Chr(32)) to FunctionHelper.RemoveCarriageChar on every
      ' read; the field itself stays unchanged.
      Return FunctionHelper.RemoveCarriageChar(_AdditionalInformation, Chr(32))
    End Get
    Set(value As String)
      _AdditionalInformation = value
    End Set
  End Property
  Private _AdditionalInformation As String = ""
  Public Property ClearingUnit() As String = ""
  Public Property CustomersContractNumber() As String = ""
  Public Property SuppliersContractNumber() As String = ""
  Public Property SuppliersInformationNumber() As String = ""
  Public Property DeliveryConfirmationNumber() As String = ""
  Public Property TransportPurchaseRequisitionNumber() As String = ""
  Public Property TransportOrderNumber() As String = ""

End Class
End Namespace
