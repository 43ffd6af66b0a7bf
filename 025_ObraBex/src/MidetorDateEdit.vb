Imports DevExpress.Utils
Imports DevExpress.Utils.Layout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.CompilerServices

Partial Public Class MidetorDateEdit
    Inherits XtraUserControl
    Implements IMidetorControls


#Region "Values"

    Private _isScaling As Boolean = False













    'Variablen und rechnen 






    ''' <summary>
    ''' Disables the native keyboard and typing in the date edit. When set to True the DevExpress native keyboard
    ''' does not get triggered when a number or text (max length 1) gets pressed that would start with editing by 
    ''' number or text on this date edit.
    ''' </summary>
    Dim _valueKeyboardDisabled As Boolean = False




#End Region


#Region "Properties"








    ''' <summary>
    ''' Disables the native keyboard and typing in the date edit. When set to True the DevExpress native keyboard
    ''' does not get triggered when a number or text (max length 1) gets pressed that would start with editing by 
    ''' number or text on this date edit.
    ''' </summary>
    <Category("MidetorControlLib")> <Browsable(True)> <DefaultValue(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueKeyboardDisabled As Boolean
        Get
            Return _valueKeyboardDisabled
        End Get
        Set
            _valueKeyboardDisabled = value
        End Set
    End Property








#End Region

#Region "Locking"



#End Region








    ''' <summary>
    ''' Custom width is scaled together with the control before the base scaling runs; for example,
    ''' a width of 200 at a factor of 1.5 becomes 300. _isScaling stops OnSizeChanged from saving an
    ''' intermediate width as the custom width.
    ''' </summary>
    Protected Overrides Sub ScaleControl(factor As SizeF, specified As Windows.Forms.BoundsSpecified)
        _isScaling = True
        Try
            If _valueEditorSize = MidetorEditorSize.Custom AndAlso _valueCustomWidth > 0 Then
                _valueCustomWidth = CInt(_valueCustomWidth * factor.Width)
            End If

            MyBase.ScaleControl(factor, specified)
        Finally
            _isScaling = False
        End Try

        ' Base scaling can end at a different width, so the scaled custom width is applied again
        ' afterwards, with _isUpdating set so that OnSizeChanged ignores this resize.
        If _valueEditorSize = MidetorEditorSize.Custom AndAlso _valueCustomWidth > 0 Then
            If Not Width = _valueCustomWidth Then
                _isUpdating = True
                Try
                    MyBase.Size = New Size(_valueCustomWidth, Height)
                Finally
                    _isUpdating = False
                End Try
            End If
        End If

    End Sub


#Region "Value"













#End Region



End Class
