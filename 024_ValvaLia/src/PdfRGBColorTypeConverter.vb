' Turns a PdfRGBColor into a one-line R, G, B summary string, while the expandable base converter
' still lets property editors open up its channels.
Imports System.Globalization
Imports System.ComponentModel
Imports DevExpress.Pdf

Public Class PdfRGBColorTypeConverter
    Inherits ExpandableObjectConverter

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        ' TryCast yields Nothing for values of other types, so those values, like requests for
        ' non-string targets, fall through to the base conversion.
        Dim pdfColor As PdfRGBColor = TryCast(value, PdfRGBColor)
        ' Each channel is shown with three decimals in the given culture, so 0.5 becomes
        ' "0.500" or "0,500".
        Return If((destinationType Is GetType(String)) AndAlso (pdfColor IsNot Nothing),
                String.Format(culture, "R={0:0.000}, G={1:0.000}, B={2:0.000}", pdfColor.R, pdfColor.G, pdfColor.B),
                MyBase.ConvertTo(context, culture, value, destinationType))
    End Function

End Class
