' Keeps a stored custom editor width in step with the control's real width. User resizes copy
' Width into the stored value and refresh the designer, while scaling multiplies the stored value
' and reapplies it. The two flags mark internal resizes so that OnSizeChanged ignores them.
Imports System.ComponentModel

Partial Public Class MidetorNumberEdit
    Implements IMidetorControls
    Private _isUpdating As Boolean = False
    Private _isScaling As Boolean = False
























    <Category("MidetorControlLib")>
    <DefaultValue(CType(0, Boolean))>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueKeyboardDisabled() As Boolean
        Get
            Return _valueKeyboardDisabled
        End Get
        Set(ByVal value As Boolean)
            _valueKeyboardDisabled = value
        End Set
    End Property
    Private _valueKeyboardDisabled As Boolean = False




#Region "Methoden und Deklarationen MidetorNumberEdit"












    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        ' Only a Custom-sized editor whose width really changed, outside scaling or reapplying,
        ' counts as a new custom width.
        If _valueEditorSize <> MidetorEditorSize.Custom OrElse _isUpdating OrElse _isScaling OrElse Width = _valueCustomWidth Then
            Return
        End If
        _valueCustomWidth = Width
        RaisePropertyChanged("ValueCustomWidth")
    End Sub

    Private Sub RaisePropertyChanged(propertyName As String)
        ' Outside design mode nothing happens; TypeDescriptor.Refresh makes the property grid
        ' reread ValueCustomWidth.
        If DesignMode Then
            Dim designerHost = CType(GetService(GetType(System.ComponentModel.Design.IDesignerHost)), System.ComponentModel.Design.IDesignerHost)
            If designerHost Is Nothing OrElse designerHost.GetDesigner(Me) Is Nothing Then Return
            TypeDescriptor.Refresh(Me)
        End If
    End Sub

    Protected Overrides Sub ScaleControl(factor As SizeF, specified As System.Windows.Forms.BoundsSpecified)
        _isScaling = True
        Try
            ' For example, a stored width of 200 with factor.Width 1.5 becomes 300 before the base
            ' scales the bounds.
            If _valueEditorSize = MidetorEditorSize.Custom AndAlso _valueCustomWidth > 0 Then _valueCustomWidth = CInt(_valueCustomWidth * factor.Width)
            MyBase.ScaleControl(factor, specified)
        Finally
            _isScaling = False
        End Try

        If _valueEditorSize <> MidetorEditorSize.Custom OrElse _valueCustomWidth <= 0 OrElse Width = _valueCustomWidth Then
            Return
        End If
        _isUpdating = True
        Try
            ' Runs under _isUpdating so that this resize is not recorded back.
            MyBase.Size = New Size(_valueCustomWidth, Height)
        Finally
            _isUpdating = False
        End Try
    End Sub



















#End Region


End Class
