' Reference-counts one DevExpress WaitForm so nested callers share a single dialog. The first
' ShowForm opens the form and later ones only push their caption and description. Each CloseForm
' pops one level and shows the outer level's text again, and the form closes when the count
' returns to zero. SetVisible can close and reopen the form physically while the session stays
' logically active, then restores the top texts. All shared state is changed under one lock, and
' ForceClose ends a session whatever its depth.
Imports DevExpress.XtraSplashScreen
Imports System.Windows.Forms
Imports System.Collections.Generic

''' <summary>
''' Screen Dialog with "Please Wait..."
''' mit DevEx SplashScreen-Manager
''' </summary>
Public Class WaitFormDialog
    Private Const _defCaption As String = "Bitte warten ..."
    Private Const _defDescription As String = "Dateninitialisierung..."
    ''' <summary>
    ''' Counts ShowForm calls not yet matched by CloseForm; the form opens on the step from 0 to 1
    ''' and closes on the step from 1 to 0.
    ''' </summary>
    Private Shared _referenceCount As Integer = 0
    Private Shared _lockObject As New Object()
    Private Shared _parentForm As Form = Nothing
    Private Shared _isLogicallyActive As Boolean = False
    ''' <summary>
    ''' Can be False while a session is active, after SetVisible False; it is reset to True between
    ''' sessions so each session starts visible.
    ''' </summary>
    Private Shared _isPhysicallyVisible As Boolean = True
    ''' <summary>
    ''' Holds one entry per nesting level, with the top holding the current text; the setters
    ''' replace the top entry instead of pushing.
    ''' </summary>
    Private Shared _captionStack As New Stack(Of String)()
    Private Shared _descriptionStack As New Stack(Of String)()

    Public Shared ReadOnly Property IsActive() As Boolean
        Get
            SyncLock _lockObject
                Return _isLogicallyActive
            End SyncLock
        End Get
    End Property

    Public Shared Property SetVisible() As Boolean
        Get
            SyncLock _lockObject
                Return _isPhysicallyVisible
            End SyncLock
        End Get
        Set(ByVal value As Boolean)
            SyncLock _lockObject
                ' Ignored outside a session, so a SetVisible False made before ShowForm has no
                ' effect.
                If Not _isLogicallyActive Then
                    Return
                End If

                If _isPhysicallyVisible <> value Then
                    _isPhysicallyVisible = value

                    If value Then
                        ' The reopened form uses the session's stored parent, then gets the top
                        ' caption and description.
                        ShowFormInternal()

                        If _captionStack.Count > 0 Then
                            SetWaitFormCaptionInternal(_captionStack.Peek())
                        End If

                        If _descriptionStack.Count > 0 Then
                            SetWaitFormDescriptionInternal(_descriptionStack.Peek())
                        End If
                    Else
                        CloseFormInternal()
                    End If
                End If
            End SyncLock
        End Set
    End Property

    Public Shared ReadOnly Property ReferenceCount() As Integer
        Get
            SyncLock _lockObject
                Return _referenceCount
            End SyncLock
        End Get
    End Property

    Public Shared Sub ShowForm(Optional ByVal caption As String = _defCaption, Optional ByVal description As String = _defDescription)
        ShowForm(Nothing, caption, description)
    End Sub

    Public Shared Sub ShowForm(ByVal parentForm As Form, Optional ByVal caption As String = _defCaption, Optional ByVal description As String = _defDescription)
        SyncLock _lockObject
            Try
                _referenceCount += 1

                If _referenceCount = 1 Then
                    _isLogicallyActive = True
                    _isPhysicallyVisible = True
                    ' The parent is fixed once per session; a parentForm passed to nested calls is
                    ' ignored.
                    _parentForm = If(parentForm, GetTopLevelForm())
                    _captionStack.Clear()
                    _descriptionStack.Clear()
                    _captionStack.Push(caption)
                    _descriptionStack.Push(description)
                    ShowFormInternal()
                    SetWaitFormCaptionInternal(caption)
                    SetWaitFormDescriptionInternal(description)
                Else
                    _captionStack.Push(caption)
                    _descriptionStack.Push(description)

                    ' While the form is hidden, a nested call only records its text, which is
                    ' applied when SetVisible True reopens the form.
                    If _isPhysicallyVisible Then

                        ' An empty caption leaves the displayed text as it is, but it is still
                        ' pushed and is what a later reopen would display.
                        If Not String.IsNullOrEmpty(caption) Then
                            SetWaitFormCaptionInternal(caption)
                        End If

                        If Not String.IsNullOrEmpty(description) Then
                            SetWaitFormDescriptionInternal(description)
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Undoes this call's increment and marks the session inactive if none remains,
                ' then rethrows to the caller.
                _referenceCount -= 1

                If _referenceCount = 0 Then
                    _isLogicallyActive = False
                    _isPhysicallyVisible = True
                End If

                Throw
            End Try
        End SyncLock
    End Sub

    Public Shared Sub SetWaitFormCaption(ByVal caption As String)
        SyncLock _lockObject
            If Not _isLogicallyActive Then
                Return
            End If

            ' Changes only the current level, so the outer level's text comes back when this level
            ' closes.
            If _captionStack.Count > 0 Then
                _captionStack.Pop()
                _captionStack.Push(caption)
            End If

            If _isPhysicallyVisible Then
                SetWaitFormCaptionInternal(caption)
            End If
        End SyncLock
    End Sub

    Public Shared Sub SetWaitFormDescription(ByVal description As String)
        SyncLock _lockObject
            If Not _isLogicallyActive Then
                Return
            End If

            If _descriptionStack.Count > 0 Then
                _descriptionStack.Pop()
                _descriptionStack.Push(description)
            End If

            If _isPhysicallyVisible Then
                SetWaitFormDescriptionInternal(description)
            End If
        End SyncLock
    End Sub

    Public Shared Sub CloseForm()
        SyncLock _lockObject
            ' Unmatched or extra CloseForm calls return here, which keeps the count from going
            ' below zero.
            If Not _isLogicallyActive OrElse _referenceCount <= 0 Then
                Return
            End If

            Try
                _referenceCount -= 1

                If _captionStack.Count > 0 Then
                    _captionStack.Pop()
                End If

                If _descriptionStack.Count > 0 Then
                    _descriptionStack.Pop()
                End If

                ' Example: ShowForm("A"), then ShowForm("B"), then CloseForm leaves a count of 1
                ' with "A" displayed again; a second CloseForm reaches zero, closes the form and
                ' resets.
                If _referenceCount = 0 Then

                    If _isPhysicallyVisible Then
                        CloseFormInternal()
                    End If

                    ResetState()
                ElseIf _isPhysicallyVisible Then

                    If _captionStack.Count > 0 Then
                        SetWaitFormCaptionInternal(_captionStack.Peek())
                    End If

                    If _descriptionStack.Count > 0 Then
                        SetWaitFormDescriptionInternal(_descriptionStack.Peek())
                    End If
                End If
            Catch ex As Exception
                ' Any failure tears down the whole session before rethrowing, so no partial
                ' nesting survives.
                _referenceCount = 0

                If _isPhysicallyVisible Then
                    CloseFormInternal()
                End If

                ResetState()
                Throw
            End Try
        End SyncLock
    End Sub

    Public Shared Sub ForceClose()
        SyncLock _lockObject
            Try
                ' Later CloseForm calls from callers still nested return early because the session
                ' is no longer active.
                _referenceCount = 0

                If _isPhysicallyVisible Then
                    CloseFormInternal()
                End If

                ResetState()
            Catch ex As Exception
                ResetState()
            End Try
        End SyncLock
    End Sub

    Private Shared Sub ShowFormInternal()
        Try

            If _parentForm IsNot Nothing Then
                SplashScreenManager.ShowForm(_parentForm, GetType(WaitForm), True, True, False)
            Else
                SplashScreenManager.ShowForm(GetType(WaitForm), True, True)
            End If
        Catch ex As Exception
            ' Marks the form as not visible so the close paths skip closing it, then lets
            ' ShowForm's rollback or the SetVisible caller see the error.
            _isPhysicallyVisible = False
            Throw
        End Try
    End Sub

    Private Shared Sub SetWaitFormCaptionInternal(ByVal caption As String)
        Try

            ' Text is sent only while the default manager shows a splash form, and errors are
            ' swallowed, so text updates never throw.
            If SplashScreenManager.Default IsNot Nothing AndAlso SplashScreenManager.Default.IsSplashFormVisible Then
                SplashScreenManager.Default.SetWaitFormCaption(caption)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Sub SetWaitFormDescriptionInternal(ByVal description As String)
        Try

            If SplashScreenManager.Default IsNot Nothing AndAlso SplashScreenManager.Default.IsSplashFormVisible Then
                SplashScreenManager.Default.SetWaitFormDescription(description)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Sub CloseFormInternal()
        Try

            ' The visibility guard skips the close call when no splash form is showing, for
            ' example after the form was closed elsewhere.
            If SplashScreenManager.Default IsNot Nothing AndAlso SplashScreenManager.Default.IsSplashFormVisible Then
                SplashScreenManager.CloseForm(False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Sub ResetState()
        _isLogicallyActive = False
        ' Set back to True so the next session starts visible.
        _isPhysicallyVisible = True
        _parentForm = Nothing
        _captionStack.Clear()
        _descriptionStack.Clear()
    End Sub

    Private Shared Function GetTopLevelForm() As Form

        Try
            Dim activeForm As Form = Form.ActiveForm

            If activeForm IsNot Nothing Then
                ' Takes the active form's top-level form; if that cast or lookup throws, the catch
                ' returns Nothing and ShowFormInternal uses the overload without a parent.
                Return DirectCast(activeForm.TopLevelControl, Form)
            End If

            If Application.OpenForms.Count > 0 Then
                ' With no active form, falls back to the first open form; Nothing is returned when
                ' no forms are open.
                Return Application.OpenForms(0)
            End If

            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
