' Pairs a means of transportation with a transport medium number as two strings that start empty.
' Both elements are therefore written even when unset, and neither getter alters its value.
Namespace EntityJALVEVIA
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSTransport

    Private meansOfTransportationField As String = ""

    Private transportMediumNumberField As String = ""

    Public Property MeansOfTransportation() As String
        Get
            Return Me.meansOfTransportationField
        End Get
        Set
            Me.meansOfTransportationField = value
        End Set
    End Property


    Public Property TransportMediumNumber() As String
        Get
            Return Me.transportMediumNumberField
        End Get
        Set
            Me.transportMediumNumberField = value
        End Set
    End Property
End Class
End Namespace
