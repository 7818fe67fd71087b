''' <summary>
''' Closes a top-level window the way a window manager does on X11: a WM_DELETE_WINDOW client
''' message, which Mono's WinForms turns into Form.Close. Xvfb runs no window manager, so the
''' window is found among the root window's children by its title.
''' </summary>
Friend Module X11Window
    Private Declare Function XOpenDisplay Lib "libX11" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11" (ByVal display As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11" (ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Integer) As IntPtr
    Private Declare Function XQueryTree Lib "libX11" (ByVal display As IntPtr, ByVal w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11" (ByVal display As IntPtr, ByVal w As IntPtr, ByRef name As IntPtr) As Integer
    Private Declare Function XSendEvent Lib "libX11" (ByVal display As IntPtr, ByVal w As IntPtr, ByVal propagate As Integer, ByVal mask As IntPtr, ByVal ev() As Long) As Integer
    Private Declare Function XFlush Lib "libX11" (ByVal display As IntPtr) As Integer
    Private Declare Function XFree Lib "libX11" (ByVal data As IntPtr) As Integer
    Private Declare Function XCloseDisplay Lib "libX11" (ByVal display As IntPtr) As Integer

    ''' <summary>The top-level windows whose title holds part.</summary>
    Public Function FindWindows(ByVal part As String) As List(Of IntPtr)
        Dim d As IntPtr = XOpenDisplay(IntPtr.Zero)
        If d = IntPtr.Zero Then Throw New InvalidOperationException("No X display.")
        Try
            Return Matching(d, part)
        Finally
            XCloseDisplay(d)
        End Try
    End Function

    Private Function Matching(ByVal d As IntPtr, ByVal part As String) As List(Of IntPtr)
        Dim found As New List(Of IntPtr)
        Dim root, parent, children As IntPtr, count As Integer
        XQueryTree(d, XDefaultRootWindow(d), root, parent, children, count)
        For i As Integer = 0 To count - 1
            Dim w As IntPtr = Marshal.ReadIntPtr(children, i * IntPtr.Size)
            Dim name As IntPtr
            If XFetchName(d, w, name) = 0 Then Continue For
            If Marshal.PtrToStringAnsi(name).Contains(part) Then found.Add(w)
            XFree(name)
        Next
        If children <> IntPtr.Zero Then XFree(children)
        Return found
    End Function

    ''' <summary>
    ''' Sends WM_DELETE_WINDOW to each top-level window whose title holds part, except those in
    ''' skip (windows shown before the program started); False if none has.
    ''' </summary>
    Public Function CloseWindow(ByVal part As String, ByVal skip As List(Of IntPtr)) As Boolean
        Dim d As IntPtr = XOpenDisplay(IntPtr.Zero)
        If d = IntPtr.Zero Then Throw New InvalidOperationException("No X display.")
        Dim sent As Boolean
        Try
            For Each w As IntPtr In Matching(d, part).Except(skip)
                ' XClientMessageEvent on 64-bit: type, serial, send_event, display, window, message_type, format, data(0..4).
                Dim ev(23) As Long
                ev(0) = 33
                ev(4) = w.ToInt64
                ev(5) = XInternAtom(d, "WM_PROTOCOLS", 0).ToInt64
                ev(6) = 32
                ev(7) = XInternAtom(d, "WM_DELETE_WINDOW", 0).ToInt64
                sent = XSendEvent(d, w, 0, IntPtr.Zero, ev) <> 0 OrElse sent
            Next
            XFlush(d)
        Finally
            XCloseDisplay(d)
        End Try
        Return sent
    End Function
End Module
