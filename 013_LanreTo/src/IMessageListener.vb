Imports System.Windows.Forms

''' <summary>
''' Interface to listen for message events.
''' </summary>
Public Interface IMessageListener
    ''' <summary>
    ''' Called when a message event occurs.
    ''' </summary>
    ''' <param name="message">Message text.</param>
    ''' <param name="form">The form that triggered the message.</param>
    Sub OnListen(ByVal message As String, ByVal form As Form)

    ''' <summary>
    ''' Called when a value event occurs.
    ''' </summary>
    ''' <param name="value">The value that triggered the event.</param>
    ''' <param name="form">The form that triggered the value.</param>
    Sub OnListen(ByVal value As Integer, ByVal form As Form)

    ''' <summary>
    ''' Called when any object triggers an event.
    ''' </summary>
    ''' <param name="sender">The sender object.</param>
    ''' <param name="form">The form that triggered the sender.</param>
    Sub OnListen(ByVal sender As Object, ByVal form As Form)
End Interface
