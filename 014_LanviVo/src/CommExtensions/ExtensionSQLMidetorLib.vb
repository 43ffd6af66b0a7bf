Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports ObraBex


Namespace CommExtensions

''' <summary>
''' Hilfsfunktionen für die Erstellung von SQL-Statements.<br />
''' Dieses Modul gibt die SQL-Values für die unterschiedlichen Datentypen zurück, die in den Eingabe-Komponenten verwendet werden
''' </summary>
Public Module ExtensionSQLMidetorLib

    ''' <summary>
    ''' Gibt den SQL-Wert für den Inhalt als Stringliteral aus.<br />
    ''' Dies beinhaltet auch korrekte Behebung von Sonderzeichen und die Ersetzung von Feldzuweisungen.
    ''' </summary>
    ''' <param name="pUctext">Die ucText-Komponente</param>
    ''' <returns>SQL-Code für einen Stringinhalt</returns>
    Public Function ToSQL(ByVal pUctext As ucText) As String

        ' Empty text is not mapped to NULL here, unlike the number, date and lookup overloads.
        Return ExtensionsSQL.ToSQL(pUctext.Value)

    End Function

    ''' <summary>
    ''' Gibt den SQL-Wert für das Feld als Stringliteral aus.<br />
    ''' Dies beinhaltet auch korrekte Behebung von Sonderzeichen und die Ersetzung von Feldzuweisungen.
    ''' </summary>
    ''' <param name="pUcRtf">Die ucRtf-Komponente</param>
    ''' <returns>SQL-Code für einen Stringinhalt</returns>
    Public Function ToSQL(ByVal pUcRtf As ucRtf) As String

        Return ExtensionsSQL.ToSQL(pUcRtf.Value)

    End Function

    ''' <summary>
    ''' Gibt den SQL-Wert für eine numerische Eigenschaft aus.<br />
    ''' </summary>
    ''' <param name="pUcNumber">Die ucNumber-Komponente</param>
    ''' <returns>Den numerischen Wert des Feldes oder NULL</returns>
    Public Function ToSQL(ByVal pUcNumber As ucNumber) As String

        ' Empty or null text gives NULL rather than 0; only non-empty text reaches to_decimal.
        If String.IsNullOrEmpty(pUcNumber.Value) Then
            Return "NULL"
        End If

        Return ExtensionsSQL.ToSQL(CalbeTra.c_format.to_decimal(pUcNumber.Value))

    End Function

    ''' <summary>
    ''' Gibt den SQL-Wert für ein Datum aus.<br />
    ''' </summary>
    ''' <param name="pUcDate">Die ucDate-Komponente</param>
    ''' <returns>Den Datumswert des Feldes oder NULL</returns>
    Public Function ToSQL(ByVal pUcDate As ucDate) As String

        ' CStr turns Nothing into "", so an unset value gives NULL; the literal itself is taken
        ' from ValueDate, not Value.
        If String.IsNullOrEmpty(CStr(pUcDate.Value)) Then
            Return "NULL"
        End If

        Return ExtensionsSQL.ToSQL_Date(pUcDate.ValueDate)

    End Function

    ''' <summary>
    ''' Gibt den SQL-Wert für einen Foreign-Key-Geber.<br />
    ''' </summary>
    ''' <param name="pUcHelp">Die ucHelp-Komponente</param>
    ''' <returns>PK_ID des Records</returns>
    Public Function ToSQL(ByVal pUcHelp As ucHelp) As String

        If String.IsNullOrEmpty(pUcHelp.ValueID) Then
            Return "NULL"
        End If

        ' ValueID is non-empty here, so the "0" prefix leaves the number unchanged: "42" becomes
        ' "042" and then 42. Non-numeric text or a value beyond the Int32 range makes CInt throw.
        Return ExtensionsSQL.ToSQL_FK(CInt("0" & pUcHelp.ValueID))

    End Function

    ''' <summary>
    ''' Gibt den SQL-Wert für ein Checkbox-Control als Bit-Wert aus.<br />
    ''' </summary>
    ''' <param name="pUcChkBox">Die ucCheckbox-Komponente</param>
    ''' <returns>1 oder 0</returns>
    Public Function ToSQL(ByVal pUcChkBox As ucCheckbox) As String
        ' Never returns NULL; unchecked counts as 0.
        If pUcChkBox.ValueChecked Then
            Return "1"
        Else
            Return "0"
        End If
    End Function

    ''' <summary>
    ''' Gibt den SQL-Wert für den Inhalt als Stringliteral aus.<br />
    ''' Dies beinhaltet auch korrekte Behebung von Sonderzeichen und die Ersetzung von Feldzuweisungen.
    ''' </summary>
    ''' <param name="pUctext">Die MidetorTextEdit-Komponente</param>
    ''' <returns>SQL-Code für einen Stringinhalt</returns>
    Public Function ToSQL(ByVal pUctext As MidetorTextEdit) As String

        ' As with ucText, empty text is not turned into NULL here.
        Return ExtensionsSQL.ToSQL(pUctext.Value)

    End Function

    ''' <summary>
    ''' Gibt den SQL-Wert für das Feld als Stringliteral aus.<br />
    ''' Dies beinhaltet auch korrekte Behebung von Sonderzeichen und die Ersetzung von Feldzuweisungen.
    ''' </summary>
    ''' <param name="pUcRtf">Die MidetorRtfEdit-Komponente</param>
    ''' <returns>SQL-Code für einen Stringinhalt</returns>
    Public Function ToSQL(ByVal pUcRtf As MidetorRtfEdit) As String

        Return ExtensionsSQL.ToSQL(pUcRtf.Value)

    End Function

    ''' <summary>
    ''' Gibt den SQL-Wert für eine numerische Eigenschaft aus.<br />
    ''' </summary>
    ''' <param name="pUcNumber">Die MidetorNumberEdit-Komponente</param>
    ''' <returns>Den numerischen Wert des Feldes oder NULL</returns>
    Public Function ToSQL(ByVal pUcNumber As MidetorNumberEdit) As String

        ' Empty or null text gives NULL rather than 0.
        If String.IsNullOrEmpty(pUcNumber.Value) Then
            Return "NULL"
        End If

        Return ExtensionsSQL.ToSQL(CalbeTra.c_format.to_decimal(pUcNumber.Value))

    End Function

    ''' <summary>
    ''' Gibt den SQL-Wert für ein Datum aus.<br />
    ''' </summary>
    ''' <param name="pUcDate">Die MidetorDateEdit-Komponente</param>
    ''' <returns>Den Datumswert des Feldes oder NULL</returns>
    Public Function ToSQL(ByVal pUcDate As MidetorDateEdit) As String

        ' Emptiness is tested on Value, while the literal comes from ValueDate.
        If String.IsNullOrEmpty(CStr(pUcDate.Value)) Then
            Return "NULL"
        End If

        Return ExtensionsSQL.ToSQL_Date(pUcDate.ValueDate)

    End Function

    ''' <summary>
    ''' Gibt den SQL-Wert für einen Foreign-Key-Geber.<br />
    ''' </summary>
    ''' <param name="pUcHelp">Die MidetorHelpEdit-Komponente</param>
    ''' <returns>PK_ID des Records</returns>
    Public Function ToSQL(ByVal pUcHelp As MidetorHelpEdit) As String

        If String.IsNullOrEmpty(pUcHelp.ValueID) Then
            Return "NULL"
        End If

        ' Same conversion as the ucHelp overload: "042" becomes 42; non-numeric or out-of-range
        ' text makes CInt throw.
        Return ExtensionsSQL.ToSQL_FK(CInt("0" & pUcHelp.ValueID))

    End Function

    ''' <summary>
    ''' Gibt den SQL-Wert für ein Checkbox-Control als Bit-Wert aus.<br />
    ''' </summary>
    ''' <param name="pUcChkBox">Die MidetorCheckEdit-Komponente</param>
    ''' <returns>1 oder 0</returns>
    Public Function ToSQL(ByVal pUcChkBox As MidetorCheckEdit) As String
        ' Never returns NULL; unchecked counts as 0.
        If pUcChkBox.ValueChecked Then
            Return "1"
        Else
            Return "0"
        End If
    End Function

End Module

End Namespace
