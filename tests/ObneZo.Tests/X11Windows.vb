Imports System.Runtime.InteropServices

''' <summary>
''' Closes a window of another program on the test's X display (Xvfb) as a window manager would: a WM_DELETE_WINDOW
''' message to the top-level window of that title. For a dialog the program shows when it ends with an error.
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

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (name As IntPtr) As IntPtr
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (display As IntPtr) As Integer
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (display As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (display As IntPtr, w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11.so.6" (display As IntPtr, w As IntPtr, ByRef name As IntPtr) As Integer
    Private Declare Function XInternAtom Lib "libX11.so.6" (display As IntPtr, name As String, onlyIfExists As Boolean) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (display As IntPtr, w As IntPtr, propagate As Boolean, mask As IntPtr, ByRef ev As XClientMessageEvent) As Integer
    Private Declare Function XFlush Lib "libX11.so.6" (display As IntPtr) As Integer
    Private Declare Function XFree Lib "libX11.so.6" (data As IntPtr) As Integer

    ''' <summary>Sends WM_DELETE_WINDOW to each top-level window whose title starts with the text; how many.</summary>
    Friend Function CloseWindows(titleStart As String) As Integer
        Dim d As IntPtr = XOpenDisplay(IntPtr.Zero)
        If d = IntPtr.Zero Then Return 0
        Dim closed As Integer = 0
        Try
            Dim root, parent, children As IntPtr, count As Integer
            If XQueryTree(d, XDefaultRootWindow(d), root, parent, children, count) = 0 Then Return 0
            For i As Integer = 0 To count - 1
                Dim w As IntPtr = Marshal.ReadIntPtr(children, i * IntPtr.Size)
                Dim namePtr As IntPtr
                If XFetchName(d, w, namePtr) = 0 OrElse namePtr = IntPtr.Zero Then Continue For
                Dim title As String = Marshal.PtrToStringAnsi(namePtr)
                XFree(namePtr)
                If Not title.StartsWith(titleStart) Then Continue For
                Dim ev As New XClientMessageEvent With {.type = 33, .send_event = 1, .display = d, .window = w, .format = 32,
                    .message_type = XInternAtom(d, "WM_PROTOCOLS", False), .data0 = XInternAtom(d, "WM_DELETE_WINDOW", False)}
                XSendEvent(d, w, False, IntPtr.Zero, ev)
                closed += 1
            Next
            If children <> IntPtr.Zero Then XFree(children)
            XFlush(d)
        Finally
            XCloseDisplay(d)
        End Try
        Return closed
    End Function
End Module
