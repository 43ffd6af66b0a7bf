''' <summary>
''' Supplies property-grid display rules for two DevExpress PDF value types. The rectangle converter
''' replaces the default sub-property list with exactly Left, Bottom, Right and Top, in that order,
''' and renders a one-line summary with each coordinate truncated to an integer. The color converter
''' keeps the expandable behaviour of its base and formats R, G and B to three decimals. Any other
''' object or target type falls through to the base converter.
''' </summary>
Public Class PdfRectangleTypeConverter
    Inherits System.ComponentModel.TypeConverter

    Public Overrides Function GetProperties(ByVal pContext As System.ComponentModel.ITypeDescriptorContext, ByVal pObject As Object, ByVal pAttributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        If TypeOf pObject Is DevExpress.Pdf.PdfRectangle Then
            Dim originalPropertyCollection As System.ComponentModel.PropertyDescriptorCollection = System.ComponentModel.TypeDescriptor.GetProperties(pObject)
            ' The new collection fixes both which properties appear and their order; any other
            ' properties the rectangle exposes are hidden.
            Return New System.ComponentModel.PropertyDescriptorCollection(New System.ComponentModel.PropertyDescriptor() {originalPropertyCollection("Left"), originalPropertyCollection("Bottom"), originalPropertyCollection("Right"), originalPropertyCollection("Top")})
        Else
            Return MyBase.GetProperties(pContext, pObject, pAttributes)
        End If
    End Function

    ''' <summary>
    ''' Returning True for every context makes the grid offer expansion and call GetProperties
    ''' above.
    ''' </summary>
    Public Overrides Function GetPropertiesSupported(ByVal pContext As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function ConvertTo(ByVal pContext As System.ComponentModel.ITypeDescriptorContext, ByVal pCultureInfo As System.Globalization.CultureInfo, ByVal pObject As Object, ByVal pDestinationType As System.Type) As Object
        Dim pdfRectangle As DevExpress.Pdf.PdfRectangle = TryCast(pObject, DevExpress.Pdf.PdfRectangle)
        If pDestinationType Is GetType(String) AndAlso pdfRectangle IsNot Nothing Then
            ' Fix truncates toward zero, so 12.9 shows as 12 and -3.7 as -3.
            Return String.Format("Left={0}, Bottom={1}, Right={2}, Top={3}", New Object() {CInt(Fix(pdfRectangle.Left)), CInt(Fix(pdfRectangle.Bottom)), CInt(Fix(pdfRectangle.Right)), CInt(Fix(pdfRectangle.Top))})
        End If
        Return MyBase.ConvertTo(pContext, pCultureInfo, pObject, pDestinationType)
    End Function
End Class
Public Class PdfRGBColorTypeConverter
    Inherits System.ComponentModel.ExpandableObjectConverter

    Public Overrides Function ConvertTo(ByVal pContext As System.ComponentModel.ITypeDescriptorContext, ByVal pCultureInfo As System.Globalization.CultureInfo, ByVal pObject As Object, ByVal pDestinationType As System.Type) As Object
        Dim pdfColor As DevExpress.Pdf.PdfRGBColor = TryCast(pObject, DevExpress.Pdf.PdfRGBColor)
        If pDestinationType Is GetType(String) AndAlso pdfColor IsNot Nothing Then
            ' Uses the passed culture, so 0.5 appears as 0.500 or 0,500 depending on its decimal
            ' separator.
            Return String.Format(pCultureInfo, "R={0:0.000}, G={1:0.000}, B={2:0.000}", New Object() {pdfColor.R, pdfColor.G, pdfColor.B})
        End If
        Return MyBase.ConvertTo(pContext, pCultureInfo, pObject, pDestinationType)
    End Function
End Class
