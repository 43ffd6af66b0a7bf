' Defines the contract shared by caption-plus-editor controls: events reporting value changes and
' navigation keys, the editor and label controls, and properties for value, locking, sizing and
' caption placement. Handlers for tooltips, custom strings and help are injected through the
' Set...Delegate methods, using the delegate types declared alongside.
Imports DevExpress.Utils

Public Enum MidetorCaptionPosition
    Left
    Top
    NoCaption
    InlineCaption
    Right
    ''' <summary>The designer's name for NoCaption.</summary>
    NoLabel = NoCaption
End Enum
Public Enum MidetorEditorSize
    Normal
    ''' <summary>
    ''' Bracketed because Long is a VB keyword; referenced as MidetorEditorSize.Long.
    ''' </summary>
    [Long]
    Custom
    ''' <summary>
    ''' Sizes the receipt form's designer names.
    ''' </summary>
    Small
    Large
    ''' <summary>Designer names; sized like Normal.</summary>
    MiddleEdit
    LargePill
End Enum

Public Interface IMidetorControls

    Event ValueChanged()
    Event ValueEditChanged()

    ''' <summary>
    ''' ByRef lets a handler replace the key-press arguments that the raising control then sees.
    ''' </summary>
    Event ValueKeyPress(ByRef e As System.Windows.Forms.KeyPressEventArgs)

    Event ValuePressCtrl()
    Event ValuePressEnter()
    ''' <summary>
    ''' The flag distinguishes forward from backward Tab navigation.
    ''' </summary>
    Event ValuePressTab(ByVal forward As Boolean)

    ReadOnly Property Editor As System.Windows.Forms.Control
    ReadOnly Property Label As DevExpress.XtraEditors.LabelControl
    Sub SetToolTipDelegate(ByVal toolTip As ToolTipDelegate)
    Sub SetCustStringDelegate(ByVal custString As CustStringDelegate)
    Sub SetHelpSystemDelegate(ByVal custString As HelpSystemDelegate)

    Property ValueEdit() As Object
    Property ValueLock() As Boolean
    Property ValueRequired() As Boolean
    Property ValueEnabled As Boolean
    Property ValueCaption As String
    Property ValueCustomWidth As Integer
    Property ValueCaptionToolTip() As String
    Property ValueEditorSize() As MidetorEditorSize
    Property ValueCaptionPosition() As MidetorCaptionPosition

    ''' <summary>
    ''' Write-only, so callers can assign a SuperToolTip but cannot read it back through this
    ''' interface.
    ''' </summary>
    WriteOnly Property ValueSuperTip As SuperToolTip

    Property ValueLocParentControlName As String
    Property ValueLocCaptionStringId As Integer

End Interface
