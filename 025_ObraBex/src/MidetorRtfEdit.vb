' Exposes one Boolean setting, ValueKeyboardDisabled, on this partial control class that
' implements IMidetorControls, and stores it in a private field.
Imports System.ComponentModel
Imports DevExpress.Utils.Layout
Imports DevExpress.Utils

Partial Public Class MidetorRtfEdit
    Implements IMidetorControls









    Private _valueKeyboardDisabled As Boolean = False
    ''' <summary>
    ''' DefaultValue(False) matches the field's initial value, so the designer writes this setting
    ''' into form code only when it is set to True.
    ''' </summary>
    <Category("MidetorControlLib"), Browsable(True), DefaultValue(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueKeyboardDisabled() As Boolean
        Get
            Return _valueKeyboardDisabled
        End Get
        Set(ByVal value As Boolean)
            ' Stored without validation or change notification.
            _valueKeyboardDisabled = value
        End Set
    End Property












#Region "Delegates"





#End Region

#Region "Caption position and size"

#End Region



    'Eignisse für Kommunikation mit Controlefeldern 'Benötigt von ControlsInstall

    'Eignisse intern...


#Region "Handles"











#End Region



End Class
