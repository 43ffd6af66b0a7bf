' Defines a DevExpress wait form whose caption and description are copied onto its progress panel
' so that both always show the same text. Both constructors give the panel the same bar animation,
' centered content and warning-colored text. The parameterless constructor uses a fixed default
' caption. Commands sent to the form go only to the base class, so this form handles none of its
' own.
Imports DevExpress.Utils.Animation
Imports DevExpress.XtraWaitForm

Public Class WaitForm
    Public Enum WaitFormCommand
        SomeCommandId
    End Enum
    Private ReadOnly Caption_form As String
    Public Sub New(ByVal pCaption As String)
        InitializeComponent()
        ' The constructor's caption is stored but only used here; later SetCaption calls do not
        ' update it.
        Caption_form = pCaption
        SetCaption(Caption_form)
        progressPanel1.AutoHeight = True ' just to be able to work with the resizing without setting a concrete form size
        SetProgressbarAppearance()
    End Sub
    Public Sub New()
        InitializeComponent()
        progressPanel1.AutoHeight = True ' just to be able to work with the resizing without setting a concrete form size
        ' Default caption used when no caption is given.
        SetCaption("Bitte warten")
        SetProgressbarAppearance()
    End Sub
    Private Sub SetProgressbarAppearance()
        progressPanel1.ContentAlignment = ContentAlignment.MiddleCenter
        progressPanel1.WaitAnimationType = WaitingAnimatorType.Bar
        progressPanel1.LineAnimationElementType = LineAnimationElementType.Rectangle
        progressPanel1.RingAnimationDiameter = 15
        ' The text color comes from the default look and feel's warning color, so it follows the
        ' active skin.
        progressPanel1.Appearance.ForeColor = DevExpress.Skins.CommonColors.GetWarningColor(DevExpress.LookAndFeel.UserLookAndFeel.Default)
    End Sub
    Public Overrides Sub SetCaption(ByVal pCaption As String)
        Dim nCaption As String
        nCaption = pCaption
        MyBase.SetCaption(nCaption)
        progressPanel1.Caption = nCaption
    End Sub
    Public Overrides Sub SetDescription(ByVal pDescription As String)
        MyBase.SetDescription(pDescription)
        progressPanel1.Description = pDescription
    End Sub
    ''' <summary>
    ''' Forwards unchanged to the base class, so no command, including SomeCommandId, does anything
    ''' specific to this form.
    ''' </summary>
    Public Overrides Sub ProcessCommand(ByVal pCmd As [Enum], ByVal pArg As Object)
        MyBase.ProcessCommand(pCmd, pArg)
    End Sub
End Class
