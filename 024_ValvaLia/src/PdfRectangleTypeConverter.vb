' Lets a property grid expand a PdfRectangle into Left, Bottom, Right and Top sub-properties, and
' show it collapsed as one summary string. Because GetPropertiesSupported returns True, the grid
' calls GetProperties to get those child entries.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.Pdf

Public Class PdfRectangleTypeConverter
    Inherits TypeConverter

    Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As PropertyDescriptorCollection
        If TypeOf value Is PdfRectangle Then
            Dim propertiesCollection As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value)
            ' Takes only these four descriptors by name, in this fixed order, so any other
            ' properties of the rectangle stay hidden in the grid.
            Return New PropertyDescriptorCollection(New PropertyDescriptor() {
                propertiesCollection("Left"),
                propertiesCollection("Bottom"),
                propertiesCollection("Right"),
                propertiesCollection("Top")
                })
        End If
        Return MyBase.GetProperties(context, value, attributes)
    End Function

    Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        Dim rectangle As PdfRectangle = TryCast(value, PdfRectangle)
        ' Coordinates are truncated toward zero, not rounded, so 10.7 shows as 10 and -3.9 as -3.
        ' Non-string targets and non-rectangle values go to the base converter.
        Return If((destinationType Is GetType(String)) AndAlso (rectangle IsNot Nothing),
            String.Format("Left={0}, Bottom={1}, Right={2}, Top={3}", CInt(Math.Truncate(rectangle.Left)), CInt(Math.Truncate(rectangle.Bottom)), CInt(Math.Truncate(rectangle.Right)), CInt(Math.Truncate(rectangle.Top))),
            MyBase.ConvertTo(context, culture, value, destinationType))
    End Function

End Class
