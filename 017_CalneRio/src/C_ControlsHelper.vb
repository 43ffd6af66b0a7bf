' Sets up DevExpress editors so that disabled fields keep the default editor colors, and applies
' numeric and text input limits. It also provides extension methods that bind the custom user
' controls to view-model properties through the DevExpress MVVM fluent API. The shared constructor
' records the default colors once. SetNumberEdit and SetTextEdit both call SetBaseEdit first, so
' every configured editor gets the same disabled look. One SetDxBindingHelp overload also fills
' the help control's data table whenever the control raises ValueDataSource.
Imports ObraBex
Imports DevExpress.Utils.MVVM

Public Class C_ControlsHelper

  ''' <summary>
  ''' These are read from freshly created default editors rather than hard-coded, so disabled
  ''' editors copy whatever colors the current skin gives an enabled editor.
  ''' </summary>
  Private Shared ReadOnly dxBackColor, dxBackCheckColor As System.Drawing.Color
  Private Shared ReadOnly dxFontColor As System.Drawing.Color

  ''' <summary>
  ''' A shared constructor runs before any shared member is used, so the colors are always set
  ''' before the first Set* call reads them.
  ''' </summary>
  Shared Sub New()

    Dim ctrl As New DevExpress.XtraEditors.BaseEdit
    dxBackColor = ctrl.BackColor
    dxFontColor = ctrl.ForeColor

    Dim ctrlCheck As New DevExpress.XtraEditors.CheckEdit
    dxBackCheckColor = ctrlCheck.BackColor

  End Sub


  ''' <summary>
  ''' ValueSize is the total digit count and ValueDecimal is the number of digits after the point.
  ''' For example, with 8 and 2 there are 6 integer digits.
  ''' </summary>
  Public Shared Sub SetNumberEdit(editControl As DevExpress.XtraEditors.SpinEdit, ValueSize As Integer, ValueDecimal As Integer)

    SetBaseEdit(editControl)

    ' Example: EditMask = "#####0.00"; MaxValueDecimal = 999999.99
    Dim maxValueDecimal = Convert.ToDecimal("0" & New String("9", Math.Max(0, ValueSize - ValueDecimal)) & "." & New String("9", ValueDecimal), Globalization.CultureInfo.InvariantCulture)

    ' The mask uses one '0' in front of the point so a leading zero is always shown, and '#' for
    ' the other optional integer digits.
    Dim editmask = Function() As String
        Dim asDecimalAreaSize = ValueSize - ValueDecimal

        ' If there are no integer digits, such as ValueSize 2 and ValueDecimal 2, the mask is
        ' "0.00".
        If asDecimalAreaSize <= 0 Then
          Return "0." & New String("0", ValueDecimal)
        End If

        ' With 8 and 2, this gives five '#' characters plus "0.00", which is "#####0.00".
        Return New String("#", asDecimalAreaSize - 1) & "0." & New String("0", ValueDecimal)
      End Function

    Dim maxValue = Function() As Decimal
                     Dim asDecimalAreaSize = ValueSize - ValueDecimal
                     ' With 8 and 2, this is 10^6 - 10^-2 = 999999.99. With 2 and 2, it is 10^0 -
                     ' 0.01 = 0.99.
                     Return CDec(Math.Pow(10, asDecimalAreaSize) - Math.Pow(10, -1 * ValueDecimal))
                   End Function

    With editControl.Properties
      ' The cast gives access to the button collection, and clearing it removes the spin buttons.
      CType(editControl.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.Clear()

      ' Turning off the mouse wheel stops a value from changing while the user scrolls the form.
      .AllowMouseWheel = False

      .Mask.EditMask = editmask()

      .Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
      .Mask.UseMaskAsDisplayFormat = True

      .MaxValue = maxValue()

      ' With null input allowed, a cleared editor binds as Nothing instead of 0.
      .AllowNullInput = DevExpress.Utils.DefaultBoolean.True

    End With

  End Sub

  Public Shared Sub SetTextEdit(editControl As DevExpress.XtraEditors.TextEdit, MaxLength As Integer)
    SetBaseEdit(editControl)
    editControl.Properties.MaxLength = MaxLength
  End Sub

  ''' <summary>
  ''' Only the disabled text color is set here; the check editor's own background color is kept.
  ''' </summary>
  Public Shared Sub SetCheckEdit(editControl As DevExpress.XtraEditors.CheckEdit)
    editControl.Properties.AppearanceDisabled.ForeColor = dxFontColor
  End Sub

  Public Shared Sub SetBaseEdit(editControl As DevExpress.XtraEditors.BaseEdit)

    With editControl.Properties
      .AppearanceDisabled.BackColor = dxBackColor
      .AppearanceDisabled.ForeColor = dxFontColor

    End With

  End Sub


End Class

<Runtime.CompilerServices.Extension()>
Public Module DxControlsExtension
  <Runtime.CompilerServices.Extension()>
  Public Sub SetDxBindingDate(Of T As {Class})(fluentApi As DevExpress.Utils.MVVM.MVVMContextFluentAPI(Of T), control As ucDate, ByVal value As System.Linq.Expressions.Expression(Of Func(Of T, Date?)))
    ' The two lambdas are the value conversion pair for the binding; here both pass the value
    ' through unchanged.
    fluentApi.SetBinding(control, Function(x) x.ValueEdit, value, Function(val) val, Function(val) val)
  End Sub

  <Runtime.CompilerServices.Extension()>
  Public Sub SetDxBindingDecimal(Of T As {Class})(fluentApi As DevExpress.Utils.MVVM.MVVMContextFluentAPI(Of T), control As ucNumber, ByVal value As System.Linq.Expressions.Expression(Of Func(Of T, Decimal?)))
    ' Values read back from the control go through Convert.ToDecimal before reaching the Decimal?
    ' property.
    fluentApi.SetBinding(control, Function(x) x.ValueEdit, value, Function(val) val, Function(val) Convert.ToDecimal(val))
  End Sub

  <Runtime.CompilerServices.Extension()>
  Public Sub SetDxBindingInt(Of T As {Class})(fluentApi As DevExpress.Utils.MVVM.MVVMContextFluentAPI(Of T), control As ucNumber, ByVal value As System.Linq.Expressions.Expression(Of Func(Of T, Integer?)))
    ' No converters are given, because ValueEditInteger binds directly to the Integer? property.
    fluentApi.SetBinding(control, Function(x) x.ValueEditInteger, value)
  End Sub


  <Runtime.CompilerServices.Extension()>
  Public Sub SetDxBindingText(Of T As {Class})(fluentApi As DevExpress.Utils.MVVM.MVVMContextFluentAPI(Of T), control As ucText, ByVal value As System.Linq.Expressions.Expression(Of Func(Of T, String)))
      fluentApi.SetBinding(control, Function(x) x.ValueEdit, value, Function(val) val, Function(val) val.ToString())
    End Sub

    <Runtime.CompilerServices.Extension()>
    Public Sub SetDxBindingCheck(Of T As {Class})(fluentApi As DevExpress.Utils.MVVM.MVVMContextFluentAPI(Of T), control As ucCheckbox, ByVal value As System.Linq.Expressions.Expression(Of Func(Of T, Boolean)))
      fluentApi.SetBinding(control, Function(x) x.ValueEdit, value, Function(val) val, Function(val) val)
    End Sub

  <Runtime.CompilerServices.Extension()>
  Public Sub SetDxBindingHelp(Of T As {Class})(fluentApi As DevExpress.Utils.MVVM.MVVMContextFluentAPI(Of T), control As ucHelp, ByVal value As System.Linq.Expressions.Expression(Of Func(Of T, ValueDataHelp)))
    fluentApi.SetBinding(control, Function(x) x.ValueEdit, value, Function(val) val, Function(val) val)
  End Sub

  <Runtime.CompilerServices.Extension()>
  Public Sub SetDxBindingHelp(Of T As {Class})(fluentApi As DevExpress.Utils.MVVM.MVVMContextFluentAPI(Of T), control As ucHelp, ByVal value As System.Linq.Expressions.Expression(Of Func(Of T, ValueDataHelp)), sqlDataSource As System.Linq.Expressions.Expression(Of Func(Of T, String)))
    ' Source: https://supportcenter.devexpress.com/ticket/details/t363479/data-binding-in-xtrauserpromptboxf
    fluentApi.SetBinding(control, Function(x) x.ValueEdit, value, Function(val) val, Function(val) val)

    ' Each time the event fires, the SQL expression is compiled and run against the current
    ' ViewModel. An empty result does nothing. The table is reloaded only when the SQL text has
    ' changed or no table has been loaded yet, so repeated events with the same SQL reuse the
    ' loaded table.
    AddHandler control.ValueDataSource,
      Sub()
        Dim sqlData = sqlDataSource.Compile().Invoke(fluentApi.ViewModel)
        If sqlData <> "" Then
          If control.valueDataTableSQL <> sqlData OrElse control.valueDataTable Is Nothing Then ' kopia sql z poza kontrolki a nie kopia z kontrolki
            control.valueDataTableSQL = sqlData
            control.valueDataTable = DorlaVex.C_Data.Table(control.valueDataTableSQL)
          End If
        End If
      End Sub
  End Sub

End Module
