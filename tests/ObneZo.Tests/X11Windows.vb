Imports System.Runtime.InteropServices

''' <summary>
''' The user's hand on the windows of another program on the test's X display (Xvfb): closes a top-level window as a
''' window manager would (a WM_DELETE_WINDOW message), types into it and clicks its controls (key and button events sent
''' to its windows), and reads the texts of its windows.
''' </summary>
Friend Module X11Windows
    <StructLayout(LayoutKind.Explicit, Size:=192)>
    Private Structure XClientMessageEvent
        <FieldOffset(0)> Public type As Integer
        <FieldOffset(16)> Public send_event As Integer
        <FieldOffset(24)> Public display As IntPtr
        <FieldOffset(32)> Public window As IntPtr
        <FieldOffset(40)> Public message_type As IntPtr
        <FieldOffset(48)> Public format As Integer
        <FieldOffset(56)> Public data0 As IntPtr
        <FieldOffset(64)> Public data1 As IntPtr
    End Structure

    ''' <summary>XKeyEvent and XButtonEvent (keycode or button at the same place).</summary>
    <StructLayout(LayoutKind.Explicit, Size:=192)>
    Private Structure XInputEvent
        <FieldOffset(0)> Public type As Integer
        <FieldOffset(16)> Public send_event As Integer
        <FieldOffset(24)> Public display As IntPtr
        <FieldOffset(32)> Public window As IntPtr
        <FieldOffset(40)> Public root As IntPtr
        <FieldOffset(64)> Public x As Integer
        <FieldOffset(68)> Public y As Integer
        <FieldOffset(80)> Public state As Integer
        <FieldOffset(84)> Public code As Integer
        <FieldOffset(88)> Public same_screen As Integer
    End Structure

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (name As IntPtr) As IntPtr
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (display As IntPtr) As Integer
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (display As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (display As IntPtr, w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11.so.6" (display As IntPtr, w As IntPtr, ByRef name As IntPtr) As Integer
    Private Declare Function XInternAtom Lib "libX11.so.6" (display As IntPtr, name As String, onlyIfExists As Boolean) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (display As IntPtr, w As IntPtr, propagate As Boolean, mask As IntPtr, ByRef ev As XClientMessageEvent) As Integer
    Private Declare Function XSendEvent Lib "libX11.so.6" (display As IntPtr, w As IntPtr, propagate As Boolean, mask As IntPtr, ByRef ev As XInputEvent) As Integer
    Private Declare Function XKeysymToKeycode Lib "libX11.so.6" (display As IntPtr, keysym As IntPtr) As Byte
    Private Declare Function XKeycodeToKeysym Lib "libX11.so.6" (display As IntPtr, keycode As Byte, index As Integer) As IntPtr
    Private Declare Function XGetWindowAttributes Lib "libX11.so.6" (display As IntPtr, w As IntPtr, attributes As IntPtr) As Integer
    Private Declare Function XFlush Lib "libX11.so.6" (display As IntPtr) As Integer
    Private Declare Function XFree Lib "libX11.so.6" (data As IntPtr) As Integer

    Private Function Children(d As IntPtr, w As IntPtr) As List(Of IntPtr)
        Dim list As New List(Of IntPtr)
        Dim root, parent, kids As IntPtr, count As Integer
        If XQueryTree(d, w, root, parent, kids, count) = 0 Then Return list
        For i As Integer = 0 To count - 1
            list.Add(Marshal.ReadIntPtr(kids, i * IntPtr.Size))
        Next
        If kids <> IntPtr.Zero Then XFree(kids)
        Return list
    End Function

    Private Function Name(d As IntPtr, w As IntPtr) As String
        Dim namePtr As IntPtr
        If XFetchName(d, w, namePtr) = 0 OrElse namePtr = IntPtr.Zero Then Return Nothing
        Dim title As String = Marshal.PtrToStringAnsi(namePtr)
        XFree(namePtr)
        Return title
    End Function

    ''' <summary>Whether the window is shown (map_state of its XWindowAttributes is IsViewable).</summary>
    Private Function Viewable(d As IntPtr, w As IntPtr) As Boolean
        Dim attributes As IntPtr = Marshal.AllocHGlobal(256)
        Try
            Return XGetWindowAttributes(d, w, attributes) <> 0 AndAlso Marshal.ReadInt32(attributes, 92) = 2
        Finally
            Marshal.FreeHGlobal(attributes)
        End Try
    End Function

    ''' <summary>Runs act on the display and each shown top-level window whose title starts with the text; how many.</summary>
    Private Function OnWindows(titleStart As String, act As Action(Of IntPtr, IntPtr)) As Integer
        Dim d As IntPtr = XOpenDisplay(IntPtr.Zero)
        If d = IntPtr.Zero Then Return 0
        Dim found As Integer = 0
        Try
            For Each w In Children(d, XDefaultRootWindow(d))
                Dim title As String = Name(d, w)
                If title Is Nothing OrElse Not title.StartsWith(titleStart) OrElse Not Viewable(d, w) Then Continue For
                act(d, w)
                found += 1
            Next
            XFlush(d)
        Finally
            XCloseDisplay(d)
        End Try
        Return found
    End Function

    ''' <summary>Sends WM_DELETE_WINDOW to each shown top-level window whose title starts with the text; how many.</summary>
    Friend Function CloseWindows(titleStart As String) As Integer
        Return OnWindows(titleStart, Sub(d, w)
                                         Dim ev As New XClientMessageEvent With {.type = 33, .send_event = 1, .display = d, .window = w, .format = 32,
                                             .message_type = XInternAtom(d, "WM_PROTOCOLS", False), .data0 = XInternAtom(d, "WM_DELETE_WINDOW", False)}
                                         XSendEvent(d, w, False, IntPtr.Zero, ev)
                                     End Sub)
    End Function

    ''' <summary>The texts of the windows in the top-level windows whose title starts with the text (its controls'
    ''' texts), the titles first; none where no such window shows.</summary>
    Friend Function Texts(titleStart As String) As List(Of String)
        Dim all As New List(Of String)
        OnWindows(titleStart, Sub(d, w)
                                  Dim walk As Action(Of IntPtr) = Nothing
                                  walk = Sub(x)
                                             Dim t As String = Name(d, x)
                                             If t IsNot Nothing Then all.Add(t)
                                             For Each c In Children(d, x)
                                                 walk(c)
                                             Next
                                         End Sub
                                  walk(w)
                              End Sub)
        Return all
    End Function

    ''' <summary>Types the text into the top-level window whose title starts with titleStart (it goes to the control
    ''' that has the focus there; vbTab and vbCr are the Tab and Return keys); whether the window was there.</summary>
    Friend Function TypeKeys(titleStart As String, text As String) As Boolean
        Return OnWindows(titleStart, Sub(d, w)
                                         Dim send = Sub(type As Integer, code As Byte, state As Integer)
                                                        Dim ev As New XInputEvent With {.type = type, .send_event = 1, .display = d, .window = w,
                                                            .root = XDefaultRootWindow(d), .state = state, .code = code, .same_screen = 1}
                                                        XSendEvent(d, w, True, New IntPtr(If(type = 2, 1, 2)), ev) ' KeyPress, KeyRelease
                                                    End Sub
                                         Dim shiftKey As Byte = XKeysymToKeycode(d, New IntPtr(&HFFE1))
                                         For Each ch As Char In text
                                             Dim sym As Integer = If(ch = vbTab, &HFF09, If(ch = vbCr, &HFF0D, AscW(ch)))
                                             Dim code As Byte = XKeysymToKeycode(d, New IntPtr(sym))
                                             Dim shift As Boolean = XKeycodeToKeysym(d, code, 0).ToInt32() <> sym ' the key's second sign
                                             If shift Then send(2, shiftKey, 0)
                                             send(2, code, If(shift, 1, 0))
                                             send(3, code, If(shift, 1, 0))
                                             If shift Then send(3, shiftKey, 1)
                                         Next
                                     End Sub) > 0
    End Function

    ''' <summary>Sends the pointer events of button 1 (MotionNotify 6, ButtonPress 4, ButtonRelease 5) to the window, at
    ''' its point (x, y).</summary>
    Private Sub SendPointerEvents(d As IntPtr, target As IntPtr, x As Integer, y As Integer, ParamArray types As Integer())
        For Each type In types
            Dim ev As New XInputEvent With {.type = type, .send_event = 1, .display = d, .window = target, .root = XDefaultRootWindow(d),
                .x = x, .y = y, .state = If(type = 5, &H100, 0), .code = If(type = 6, 0, 1), .same_screen = 1}
            XSendEvent(d, target, True, New IntPtr(If(type = 6, 64, If(type = 4, 4, 8))), ev)
        Next
    End Sub

    ''' <summary>Clicks the control whose text is controlText in the top-level window whose title starts with titleStart
    ''' (button 1 pressed and released in its client area); whether there was one.</summary>
    Friend Function Click(titleStart As String, controlText As String) As Boolean
        Dim clicked As Boolean = False
        OnWindows(titleStart, Sub(d, w)
                                  Dim find As Func(Of IntPtr, IntPtr) = Nothing
                                  find = Function(x)
                                             For Each c In Children(d, x)
                                                 If Name(d, c) = controlText Then Return c
                                                 Dim inner = find(c)
                                                 If inner <> IntPtr.Zero Then Return inner
                                             Next
                                             Return IntPtr.Zero
                                         End Function
                                  Dim target = find(w)
                                  If target = IntPtr.Zero OrElse clicked Then Return
                                  Dim client = Children(d, target) ' a control's client area is the window in its frame
                                  If client.Count > 0 Then target = client(0)
                                  SendPointerEvents(d, target, 5, 5, 4, 5) ' ButtonPress, ButtonRelease
                                  clicked = True
                              End Sub)
        Return clicked
    End Function

    ''' <summary>Clicks at the point (x, y) of the top-level window whose title starts with titleStart: button 1 pressed
    ''' and released in the topmost shown window under that point, as the X server sends a click; whether there was one.</summary>
    Friend Function ClickAt(titleStart As String, x As Integer, y As Integer) As Boolean
        Return OnWindows(titleStart, Sub(d, w)
                                         Dim target As IntPtr = w, px As Integer = x, py As Integer = y, deeper As Boolean = True
                                         Dim attributes As IntPtr = Marshal.AllocHGlobal(256)
                                         Try
                                             While deeper
                                                 deeper = False
                                                 Dim kids = Children(d, target)
                                                 kids.Reverse() ' the topmost first
                                                 For Each c In kids
                                                     If XGetWindowAttributes(d, c, attributes) = 0 OrElse Marshal.ReadInt32(attributes, 92) <> 2 Then Continue For
                                                     Dim cx As Integer = Marshal.ReadInt32(attributes, 0), cy As Integer = Marshal.ReadInt32(attributes, 4)
                                                     If px < cx OrElse py < cy OrElse px >= cx + Marshal.ReadInt32(attributes, 8) OrElse py >= cy + Marshal.ReadInt32(attributes, 12) Then Continue For
                                                     target = c : px -= cx : py -= cy : deeper = True
                                                     Exit For
                                                 Next
                                             End While
                                         Finally
                                             Marshal.FreeHGlobal(attributes)
                                         End Try
                                         SendPointerEvents(d, target, px, py, 6, 4, 5) ' MotionNotify (the pointer comes over it), ButtonPress, ButtonRelease
                                     End Sub) > 0
    End Function
End Module
