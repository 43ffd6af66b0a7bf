' Shows a semi-transparent DevExpress overlay over a WinForms control as a busy indicator, and
' closes such overlays newest first. The Show overloads settle on an owner and default options,
' then each shown handle is appended to one shared list, which Close unwinds from its end. A
' shared visibility flag is set back to True by every successful Show. The nested painter reads
' that flag on each draw: when it is False, the painter marks the draw as handled so the overlay's
' default drawing is skipped.
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen

Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography
Imports System.Windows.Forms.Integration
Imports System.Xml.XPath
Imports DevExpress.Office
Imports DevExpress.Office.Design
Imports DevExpress.Office.Internal
Imports DevExpress.XtraRichEdit.Import.OpenXml
Imports DevExpress.XtraRichEdit.Import.Rtf
Imports JalviVia

Public Class WaitCursor

    ''' <summary>
    ''' Handles are kept in show order, so nested Show/Close pairs unwind innermost first; the list
    ''' is shared by all callers and has no locking.
    ''' </summary>
    Private Shared listWait As New List(Of IOverlaySplashScreenHandle)()

    Private Shared _isVissible As Boolean = True
    ''' <summary>
    ''' Writing False hides overlay drawing through the painter only until the next successful Show
    ''' resets it.
    ''' </summary>
    Public Shared WriteOnly Property SetVisible() As Boolean
        Set(ByVal value As Boolean)
            _isVissible = value
        End Set
    End Property

    Protected Friend Shared ReadOnly Property IsVisible() As Boolean
        Get
            Return _isVissible
        End Get
    End Property

    Public Shared Function Show(ByVal owner As System.Windows.Forms.Control, ByVal options As OverlayWindowOptions) As IOverlaySplashScreenHandle
        ' Returns Nothing, and records nothing, when the owner is Nothing, has no handle yet or is
        ' hidden; a Close paired with such a call still closes the newest recorded overlay.
        If owner IsNot Nothing AndAlso owner.IsHandleCreated AndAlso owner.Visible Then
            _isVissible = True
            options.CustomPainter = New CustomWaitCursorOverlayPainter()
            ' The overlay appears only after 250 ms, so operations that finish sooner show
            ' nothing.
            options.StartupDelay = 250

            Dim bytwait As IOverlaySplashScreenHandle = SplashScreenManager.ShowOverlayForm(owner, options)
            bytwait.QueueFocus(owner)

            listWait.Add(bytwait)
            Return bytwait
        Else
            Return Nothing
        End If
    End Function

    Public Shared Function Show(ByVal owner As System.Windows.Forms.Control) As IOverlaySplashScreenHandle
        ' An opacity of 100/255 (about 0.39) dims the owner without hiding it.
        Return Show(owner, New OverlayWindowOptions(opacity:=100 / 255) With {.BackColor = C_GridDX.ReadOnlyColor()})
    End Function

    Public Shared Function Show() As IOverlaySplashScreenHandle
        Dim _owner As System.Windows.Forms.Control = Nothing

        If System.Windows.Forms.Application.OpenForms.Count > 0 Then
            ' Owner lookup order: the active form, then a form named F_Main_Ribb, then the first
            ' top-level open form, then the first open form.
            _owner = System.Windows.Forms.Form.ActiveForm

            If _owner Is Nothing Then
                Dim parentForm = System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(f) f.Name = "F_Main_Ribb").FirstOrDefault()

                If parentForm IsNot Nothing Then
                    _owner = parentForm
                Else

                    Dim topLevelform = System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(f) f.TopLevel = True).FirstOrDefault()

                    If topLevelform IsNot Nothing Then
                        _owner = topLevelform
                    Else
                        _owner = System.Windows.Forms.Application.OpenForms(0)
                    End If
                End If
            End If

        End If

        ' With no open forms there is no owner, so no overlay is shown.
        If _owner Is Nothing Then Return Nothing

        Return Show(_owner, New OverlayWindowOptions(opacity:=100 / 255) With {.BackColor = C_GridDX.ReadOnlyColor()})
    End Function

    Public Shared Sub Close()

        System.Windows.Forms.Application.DoEvents()

        If listWait.Count > 0 Then

            Dim wait As IOverlaySplashScreenHandle = Nothing

            ' Only the most recent handle is closed per call.
            Dim ix As Integer = listWait.Count - 1

            wait = listWait(ix)

            Try
                If wait IsNot Nothing Then
                    wait.Close()
                    ' The entry is removed only after Close returns; if Close throws, the error is
                    ' swallowed and the same handle stays last, so the next Close tries it again.
                    listWait.RemoveAt(ix)
                    System.Windows.Forms.Application.DoEvents()
                End If

            Catch ex As Exception

            End Try
        End If

    End Sub


    ''' <summary>
    ''' Shown handler of a form opened under the wait cursor (028 C_Main_TreeView): the cursor closes once the form shows.
    ''' </summary>
    Public Shared Sub midetorG_Form_Shown(sender As Object, e As EventArgs)
        ' Closes the newest overlay, which is not necessarily the one shown for this sender.
        Close()
    End Sub

    Public Class CustomWaitCursorOverlayPainter
        Inherits OverlayWindowPainterBase


        Protected Overrides Sub Draw(ByVal context As OverlayWindowCustomDrawContext)
            If IsVisible = False Then
                context.Handled = True
            Else
                context.Handled = False
            End If
        End Sub

    End Class

End Class
