' Lets the user enter a quantity directly or as a number of transport units, keeping both fields
' in step through their change handlers. Run stores the unit size, seeds both fields and shows the
' dialog modally.
Imports LanviVo
Imports MidetorLocCore

Public Class F_ImputMengeAnzahl

    Private TransMenge As Decimal
    ''' <summary>
    ''' Returns True only when the dialog closes with OK, and only then writes the quantity back
    ''' into Value.
    ''' </summary>
    Public Function Run(Caption As String, Text As String, ByRef Value As String, _TransMenge As Decimal) As Boolean
        TransMenge = _TransMenge
        Me.Text = Caption
        lcText.Text = Text
        ucnMenge.Value = Value
        ' Rounds up to whole units: quantity 25 with a unit size of 10 gives 3.
        ucnAnzahl.Value = Math.Ceiling(ucnMenge.Value / System.Convert.ToDouble(TransMenge))   '  Transport-Anzahl berechnen von der Menge

        C_Position.LoadFormDX(Me)    '* Load Position 
        C_Loc.LoadFormStrings(Me, True)

        Run = False
        If Me.ShowDialog() = DialogResult.OK Then
            Run = True
            Value = ucnMenge.Value
        End If

    End Function

    Private Sub ucnAnzahl_ValueChanged() Handles ucnAnzahl.ValueChanged
        If ucnAnzahl.Value <> "" Then
            ' Quantity is the unit count times the unit size: 3 units of 10 give 30.
            ucnMenge.Value = ucnAnzahl.Value * System.Convert.ToDouble(TransMenge)
        End If
    End Sub

    Private Sub ucnMenge_ValueChanged() Handles ucnMenge.ValueChanged
        If ucnMenge.Value <> "" Then
            ucnAnzahl.Value = Math.Ceiling(ucnMenge.Value / System.Convert.ToDouble(TransMenge))   '  Transport-Anzahl berechnen von der Menge
        End If
    End Sub
End Class
