' Converts between a Boolean property and a WinForms CheckState for DevExpress MVVM bindings,
' mapping True to Checked and False to Unchecked. Back conversion counts only Checked as True, so
' Indeterminate becomes False. DefValue is a shared, ready-made instance.
Imports DevExpress.Utils.MVVM
Imports System.Windows.Forms

Public Class BooleanToCheckStateConverter
    Implements IBindingConverter(Of Boolean, CheckState)
    Public Shared ReadOnly DefValue As IBindingConverter(Of Boolean, CheckState) = New BooleanToCheckStateConverter()
    Public Function Convert(ByVal value As Boolean) As CheckState Implements IBindingConverter(Of Boolean, CheckState).Convert
        Return If(value = False, CheckState.Unchecked, CheckState.Checked)
    End Function

    Public Function ConvertBack(ByVal destValue As CheckState) As Boolean Implements IBindingConverter(Of Boolean, CheckState).ConvertBack
        Return destValue = CheckState.Checked
    End Function
End Class
