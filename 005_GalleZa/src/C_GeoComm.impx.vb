Partial Public Class C_GeoComm

    ''' <summary>
    ''' The points of a KML coordinate string: tuples "longitude,latitude[,altitude]" separated by
    ''' strSeparator (a space also splits at line breaks and tabs). Tuples without two numbers are
    ''' skipped; an empty string gives an empty list.
    ''' </summary>
    Public Shared Function GetGeoPointsFromString(strValue As String, Optional strSeparator As String = " ") As List(Of GeoPoint)
        Dim listPoints As New List(Of GeoPoint)
        If String.IsNullOrWhiteSpace(strValue) Then Return listPoints
        Dim separators As String() = If(strSeparator = " ", {" ", vbCr, vbLf, vbTab}, {strSeparator})
        For Each strTuple As String In strValue.Split(separators, StringSplitOptions.RemoveEmptyEntries)
            Dim arrParts As String() = strTuple.Trim.Split(","c)
            If arrParts.Length >= 2 AndAlso IsNumeric(arrParts(0)) AndAlso IsNumeric(arrParts(1)) Then
                listPoints.Add(New GeoPoint(arrParts(1).Trim, arrParts(0).Trim))
            End If
        Next
        Return listPoints
    End Function

End Class
