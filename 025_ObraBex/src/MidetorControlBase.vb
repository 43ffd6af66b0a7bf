Imports DevExpress.XtraEditors
Imports System.ComponentModel

''' <summary>
''' Sets its width from ValueEditorSize: Normal gives 150, Long gives 300, and Custom keeps the
''' width the user gave.
''' </summary>
Public Class MidetorControlBase
    Inherits XtraUserControl

    ' Pôvodná šírka a stav
    Private _originalWidth As Integer
    Private ReadOnly _normalWidth As Integer = 150
    Private ReadOnly _longWidth As Integer = 300
    Private _currentSizeMode As MidetorEditorSize = MidetorEditorSize.Normal
    Private _isInitialized As Boolean = False

    ' Vlastnosť pre veľkosť editora
    <Category("Appearance")>
    <Description("Určuje režim veľkosti editora")>
    <DefaultValue(GetType(MidetorEditorSize), "Normal")>
    Public Property ValueEditorSize As MidetorEditorSize
        Get
            Return _currentSizeMode
        End Get
        Set(value As MidetorEditorSize)
            ' Setting the same mode again does not reapply the width.
            If _currentSizeMode <> value Then
                _currentSizeMode = value
                UpdateControlSize()
            End If
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        LookAndFeel.UseDefaultLookAndFeel = False
        LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        AutoScaleMode = AutoScaleMode.Font
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        ' Inicializácia pôvodnej šírky
        If Not DesignMode AndAlso Not _isInitialized Then
            ' This width is remembered so that Custom mode can restore it later.
            _originalWidth = Width
            _isInitialized = True

            ' Aktualizácia veľkosti prvkov
            UpdateControlSize()
        End If
    End Sub

    Private Sub UpdateControlSize()
        Select Case _currentSizeMode
            Case MidetorEditorSize.Normal
                Width = ScaleDimension(_normalWidth)

            Case MidetorEditorSize.Long
                Width = ScaleDimension(_longWidth)

            Case MidetorEditorSize.Custom
                ' Before initialization and in the designer, Custom leaves the current width
                ' as it is.
                If _isInitialized AndAlso Not DesignMode Then
                    ' Zachováme pôvodnú šírku
                    Width = _originalWidth
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The value is returned unchanged, so Normal stays at 150 pixels and Long at 300.
    ''' </summary>
    Private Function ScaleDimension(dimension As Integer) As Integer
        Return dimension
    End Function

    Protected Overrides Sub OnResize(e As EventArgs)
        ' After initialization, Normal and Long snap any resize back to their fixed width.
        ' Custom instead records each new width.
        If _currentSizeMode <> MidetorEditorSize.Custom AndAlso _isInitialized Then
            UpdateControlSize()
        ElseIf _currentSizeMode = MidetorEditorSize.Custom Then
            ' Ak je režim Custom, aktualizujeme _originalWidth, aby sme zachovali zmeny
            _originalWidth = Width
        End If

        MyBase.OnResize(e)
    End Sub

    Protected Overrides Sub OnParentChanged(e As EventArgs)
        MyBase.OnParentChanged(e)
        ' The size is applied once, when the control first gets a parent. Because the flag is
        ' still False here, Custom does not change the width. Setting the flag afterwards
        ' makes OnLoad skip capturing the width, so it is captured here instead.
        If Not _isInitialized Then
            _originalWidth = Width
            UpdateControlSize()
            _isInitialized = True
        End If
    End Sub

End Class
