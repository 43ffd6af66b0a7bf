' Holds one DS_GEO entry of FNDSKarte as eleven plain string properties. Each XML element takes
' its name from the upper-case property name, such as GUID, DATUM_ANDERUNG or TYP. No getter or
' setter converts or checks a value, so DATUM_ANDERUNG or the GEO text stays exactly as read or
' assigned.
Namespace EntityJALVEVIA
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSKarteElement

    ''' <summary>
    ''' These fields have no initializer, unlike the other entity types here. They start as Nothing,
    ''' XmlSerializer omits the element for any property never set, and readers must expect Nothing.
    ''' </summary>
    Private guidField As String

    Private datumAnderungField As String

    Private typField As String

    Private beschreibungField As String

    Private geoField As String

    Private sridField As String

    Private symbolField As String

    Private pictureField As String

    Private tooltipField As String
    Private beschreibungFarbeTextField As String
    Private beschreibungFarbeHintergrundField As String

    ''' <summary>
    ''' The brackets only escape the identifier, so the element is named GUID. Renaming any of these
    ''' properties renames its XML element.
    ''' </summary>
    Public Property [GUID]() As String
        Get
            Return Me.guidField
        End Get
        Set
            Me.guidField = value
        End Set
    End Property

    Public Property [DATUM_ANDERUNG]() As String
        Get
            Return Me.datumAnderungField
        End Get
        Set
            Me.datumAnderungField = value
        End Set
    End Property

    Public Property [TYP]() As String
        Get
            Return Me.typField
        End Get
        Set
            Me.typField = value
        End Set
    End Property

    Public Property [BESCHREIBUNG]() As String
        Get
            Return Me.beschreibungField
        End Get
        Set
            Me.beschreibungField = value
        End Set
    End Property

    Public Property [GEO]() As String
        Get
            Return Me.geoField
        End Get
        Set
            Me.geoField = value
        End Set
    End Property

    Public Property [SRID]() As String
        Get
            Return Me.sridField
        End Get
        Set
            Me.sridField = value
        End Set
    End Property

    Public Property [SYMBOL]() As String
        Get
            Return Me.symbolField
        End Get
        Set
            Me.symbolField = value
        End Set
    End Property

    Public Property [PICTURE]() As String
        Get
            Return Me.pictureField
        End Get
        Set
            Me.pictureField = value
        End Set
    End Property

    Public Property [TOOLTIP]() As String
        Get
            Return Me.tooltipField
        End Get
        Set
            Me.tooltipField = value
        End Set
    End Property
    ''' <summary>
    ''' BESCHREIBUNG_FARBE_TEXT and BESCHREIBUNG_FARBE_HINTERGRUND need no brackets. Like the rest,
    ''' they stay Nothing and are left out of the XML until assigned.
    ''' </summary>
    Public Property BESCHREIBUNG_FARBE_TEXT() As String
        Get
            Return Me.beschreibungFarbeTextField
        End Get
        Set
            Me.beschreibungFarbeTextField = Value
        End Set
    End Property
    Public Property BESCHREIBUNG_FARBE_HINTERGRUND() As String
        Get
            Return Me.beschreibungFarbeHintergrundField
        End Get
        Set
            Me.beschreibungFarbeHintergrundField = Value
        End Set
    End Property
End Class
End Namespace
