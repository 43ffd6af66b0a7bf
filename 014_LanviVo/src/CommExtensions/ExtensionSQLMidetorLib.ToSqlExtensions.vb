' Each extension reads one control's value and hands the literal formatting to the ExtensionsSQL
' helpers. Empty number, date and lookup values return the bare text NULL before any conversion is
' attempted. Text and RTF values pass through without a guard, so their empty handling rests with
' ExtensionsSQL.ToSQL. Checkboxes always yield 1 or 0.
Namespace CommExtensions
''' <summary>
''' Turns input-control values into SQL literals for both the uc and Midetor control families. Each
''' pair of overloads maps values the same way and should be kept in step.
''' </summary>
Public Module ExtensionSQLMidetorLib

    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSQL(pUctext As ObraBex.ucText) As String
        Return CalbeTra.CommExtensions.ExtensionsSQL.ToSQL(pUctext.Value)
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSQL(pUcRtf As ObraBex.ucRTF) As String
        Return CalbeTra.CommExtensions.ExtensionsSQL.ToSQL(pUcRtf.Value)
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSQL(pUcNumber As ObraBex.ucNumber) As String
        ' Checked before to_decimal so that an empty field becomes NULL instead of being
        ' converted.
        If String.IsNullOrEmpty(pUcNumber.Value) Then Return "NULL"
        Return CalbeTra.CommExtensions.ExtensionsSQL.ToSQL(CalbeTra.c_format.to_decimal(pUcNumber.Value))
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSQL(pUcDate As ObraBex.ucDate) As String
        If String.IsNullOrEmpty(pUcDate.Value) Then Return "NULL"
        ' Emptiness is tested on the text Value, while the literal is built from the typed
        ' ValueDate.
        Return CalbeTra.CommExtensions.ExtensionsSQL.ToSQL_Date(pUcDate.ValueDate)
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSQL(pUcHelp As ObraBex.ucHelp) As String
        If String.IsNullOrEmpty(pUcHelp.ValueID) Then Return "NULL"
        ' Prefixing "0" leaves a number unchanged: "42" becomes "042", then 42. Non-numeric text
        ' still makes CInt throw an InvalidCastException.
        Return CalbeTra.CommExtensions.ExtensionsSQL.ToSQL_FK(CInt("0" + pUcHelp.ValueID))
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSQL(pUcChkBox As ObraBex.ucCheckbox) As String
        ' Returns a bit literal, so an unchecked box gives 0 and never NULL.
        If pUcChkBox.ValueChecked Then
            Return "1"
        Else
            Return "0"
        End If
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSQL(pUctext As ObraBex.MidetorTextEdit) As String
        Return CalbeTra.CommExtensions.ExtensionsSQL.ToSQL(pUctext.Value)
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSQL(pUcRtf As ObraBex.MidetorRtfEdit) As String
        Return CalbeTra.CommExtensions.ExtensionsSQL.ToSQL(pUcRtf.Value)
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSQL(pUcNumber As ObraBex.MidetorNumberEdit) As String
        If String.IsNullOrEmpty(pUcNumber.Value) Then Return "NULL"
        Return CalbeTra.CommExtensions.ExtensionsSQL.ToSQL(CalbeTra.c_format.to_decimal(pUcNumber.Value))
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSQL(pUcDate As ObraBex.MidetorDateEdit) As String
        If String.IsNullOrEmpty(pUcDate.Value) Then Return "NULL"
        Return CalbeTra.CommExtensions.ExtensionsSQL.ToSQL_Date(pUcDate.ValueDate)
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSQL(pUcHelp As MidetorHelpEdit) As String
        If String.IsNullOrEmpty(pUcHelp.ValueID) Then Return "NULL"
        ' Uses the same "0" prefix parsing as the ucHelp overload, so a non-numeric ValueID throws
        ' here too.
        Return CalbeTra.CommExtensions.ExtensionsSQL.ToSQL_FK(CInt("0" + pUcHelp.ValueID))
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSQL(pUcChkBox As MidetorCheckEdit) As String
        If pUcChkBox.ValueChecked Then
            Return "1"
        Else
            Return "0"
        End If
    End Function
End Module
End Namespace
