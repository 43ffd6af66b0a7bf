' Shows DevExpress overlay wait indicators over a form or control and closes them newest first.
' The parameterless and single-argument Show overloads pick an owner and build the options, with
' the background color from C_GridDX.ReadOnlyColor. They then call the core overload, which shows
' the overlay and pushes its handle onto a shared list. Close pops the newest handle from that
' list. A shared flag, reset to True by each Show, is read by the nested painter to decide whether
' the overlay does its default drawing.
Imports SytaZa

Public Class WaitCursor
    ''' <summary>
    ''' Works as a stack: Show appends and Close removes only the last entry, so nested Show/Close
    ''' pairs unwind in reverse order.
    ''' </summary>
    Private Shared ReadOnly listWait As New List(Of DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle)
    ''' <summary>
    ''' Write-only switch read by the painter; the core Show sets it back to True, so a False set
    ''' before a Show call does not survive it.
    ''' </summary>
    Public Shared WriteOnly Property SetVisible() As Boolean
        Set(value As Boolean)
            _isVissible = value
        End Set
    End Property
    Private Shared _isVissible As Boolean = True
    Protected Friend Shared ReadOnly Property IsVisible() As Boolean
        Get
            Return WaitCursor._isVissible
        End Get
    End Property
    ''' <summary>
    ''' Shows nothing and returns Nothing unless the owner exists, has a window handle and is
    ''' visible, so callers must allow for a Nothing result.
    ''' </summary>
    Public Shared Function Show(ByVal pOwner As Control, ByVal pOptions As DevExpress.XtraSplashScreen.OverlayWindowOptions) As DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle
        If ((pOwner IsNot Nothing)) AndAlso pOwner.IsHandleCreated AndAlso (pOwner.Visible) Then
            SetVisible = True
            pOptions.CustomPainter = New WaitCursor.CustomWaitCursorOverlayPainter()
            ' The overlay is shown only if it is still open after 250 milliseconds, so short
            ' operations never display it.
            pOptions.StartupDelay = 250
            Dim w = DevExpress.XtraSplashScreen.SplashScreenManager.ShowOverlayForm(pOwner, pOptions)
            w.QueueFocus(pOwner)
            ' Recorded so that a later Close can find and close this overlay.
            listWait.Add(w)
            Return w
        Else
            Return Nothing
        End If
    End Function
    Public Shared Function Show(ByVal pOwner As Control) As DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle
        Dim pOptions As DevExpress.XtraSplashScreen.OverlayWindowOptions
        pOptions = New DevExpress.XtraSplashScreen.OverlayWindowOptions
        pOptions.BackColor = C_GridDX.ReadOnlyColor()
        Return Show(pOwner, pOptions)
    End Function
    ''' <summary>
    ''' Picks the owner in this order: the active form, then the open form named "F_Main_Ribb", then
    ''' the first top-level open form, then the first open form. It returns Nothing when no form is
    ''' open.
    ''' </summary>
    Public Shared Function Show() As DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle
        Dim pOwner As Control = Nothing
        Dim pOptions As DevExpress.XtraSplashScreen.OverlayWindowOptions
        If (System.Windows.Forms.Application.OpenForms.Count > 0) Then
            pOwner = Form.ActiveForm
            Debug.WriteLine(If(pOwner Is Nothing, "no", pOwner.Name))
            If pOwner Is Nothing Then
                pOwner = System.Windows.Forms.Application.OpenForms.Cast(Of Form)() _
                   .Where(Function(f) f.Name = "F_Main_Ribb").FirstOrDefault()
                If pOwner Is Nothing Then
                    pOwner = System.Windows.Forms.Application.OpenForms.Cast(Of Form)() _
                       .Where(Function(f) f.TopLevel = True).FirstOrDefault()
                    If pOwner Is Nothing Then pOwner = System.Windows.Forms.Application.OpenForms(0)
                End If
            End If
        End If
        If pOwner Is Nothing Then
            Return Nothing
        Else
            pOptions = New DevExpress.XtraSplashScreen.OverlayWindowOptions
            pOptions.BackColor = C_GridDX.ReadOnlyColor()
            Return Show(pOwner, pOptions)
        End If
    End Function
    Public Shared Sub Close()
        ' Pumps pending window messages before closing so queued painting and input are handled
        ' first.
        System.Windows.Forms.Application.DoEvents()
        ' With no overlay recorded, Close does nothing.
        If listWait.Count > 0 Then
            Dim n = listWait.Count - 1
            Dim nOverlay = listWait(n)
            Try
                If nOverlay IsNot Nothing Then
                    nOverlay.Close()
                    listWait.RemoveAt(n)
                    System.Windows.Forms.Application.DoEvents()
                End If
            Catch ex As Exception
                MsgBox("DEBUG:Error WaitCursor" & vbCrLf & ex.Message)
            End Try
        End If
    End Sub
    Public Class CustomWaitCursorOverlayPainter
        Inherits DevExpress.XtraSplashScreen.OverlayWindowPainterBase
        ''' <summary>
        ''' Setting Handled to True suppresses the default overlay drawing, and False leaves it on,
        ''' according to the shared visibility flag.
        ''' </summary>
        Protected Overrides Sub Draw(ByVal context As DevExpress.XtraSplashScreen.OverlayWindowCustomDrawContext)
            If WaitCursor.IsVisible = True Then
                context.Handled = False
            Else
                context.Handled = True
            End If
        End Sub
    End Class
End Class
