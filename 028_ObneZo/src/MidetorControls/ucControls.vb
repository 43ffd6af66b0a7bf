' Defines four editor controls that share the IMidetorControls interface through identical
' auto-implemented properties. MidetorText, MidetorHelp and MidetorNumber derive from ButtonEdit,
' and MidetorDate derives from DateEdit. F_HAB_NEW finds these controls by name, writes
' ValueCaption, ValueLock and ValueRequired, and reads ValueCaption back when it rebuilds the
' layout captions.
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Namespace MidetorControls

    ''' <summary>
    ''' A ButtonEdit with its buttons removed, so it acts as a plain text field that still
    ''' implements IMidetorControls. Like the other classes here, its Value properties only store
    ''' values. Nothing in the class reacts to ValueLock or ValueRequired.
    ''' </summary>
    <ToolboxItem(True)>
    Public Class MidetorText
        Inherits DevExpress.XtraEditors.ButtonEdit
        Implements IMidetorControls
        Public Sub New()
            Properties.Buttons.Clear()

        End Sub
        Public Property ValueEdit As Object Implements IMidetorControls.ValueEdit
        Public Property ValueLock As Boolean Implements IMidetorControls.ValueLock
        Public Property ValueRequired As Boolean Implements IMidetorControls.ValueRequired
        Public Property ValueEnabled As Boolean Implements IMidetorControls.ValueEnabled
        Public Property ValueCaption As String Implements IMidetorControls.ValueCaption
    End Class

    ''' <summary>
    ''' Unlike MidetorText and MidetorNumber, this constructor leaves Properties.Buttons untouched,
    ''' so the editor keeps whatever buttons ButtonEdit sets up by default.
    ''' </summary>
    <ToolboxItem(True)>
    Public Class MidetorHelp
        Inherits DevExpress.XtraEditors.ButtonEdit
        Implements IMidetorControls
        Public Sub New()

        End Sub
        Public Property ValueEdit As Object Implements IMidetorControls.ValueEdit
        Public Property ValueLock As Boolean Implements IMidetorControls.ValueLock
        Public Property ValueRequired As Boolean Implements IMidetorControls.ValueRequired
        Public Property ValueEnabled As Boolean Implements IMidetorControls.ValueEnabled
        Public Property ValueCaption As String Implements IMidetorControls.ValueCaption
    End Class

    ''' <summary>
    ''' Buttons are cleared as in MidetorText.
    ''' </summary>
    <ToolboxItem(True)>
    Public Class MidetorNumber
        Inherits DevExpress.XtraEditors.ButtonEdit
        Implements IMidetorControls
        Public Sub New()
            Properties.Buttons.Clear()

        End Sub
        Public Property ValueEdit As Object Implements IMidetorControls.ValueEdit
        Public Property ValueLock As Boolean Implements IMidetorControls.ValueLock
        Public Property ValueRequired As Boolean Implements IMidetorControls.ValueRequired
        Public Property ValueEnabled As Boolean Implements IMidetorControls.ValueEnabled
        Public Property ValueCaption As String Implements IMidetorControls.ValueCaption
    End Class

    ''' <summary>
    ''' The only class here built on DateEdit rather than ButtonEdit; its constructor adds no setup,
    ''' so it works as a standard DateEdit that also holds the interface values.
    ''' </summary>
    <ToolboxItem(True)>
    Public Class MidetorDate
        Inherits DevExpress.XtraEditors.DateEdit
        Implements IMidetorControls

        Public Sub New()

        End Sub

        Public Property ValueEdit As Object Implements IMidetorControls.ValueEdit
        Public Property ValueLock As Boolean Implements IMidetorControls.ValueLock
        Public Property ValueRequired As Boolean Implements IMidetorControls.ValueRequired
        Public Property ValueEnabled As Boolean Implements IMidetorControls.ValueEnabled
        Public Property ValueCaption As String Implements IMidetorControls.ValueCaption
    End Class


End Namespace
