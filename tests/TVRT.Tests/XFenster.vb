Imports System.Runtime.InteropServices

''' <summary>
''' Schickt einem Fenster eines anderen Prozesses auf dem X-Display einen Mausklick oder die
''' Schließen-Nachricht des Fenstermanagers, wie sie ein Benutzer auslöst.
''' </summary>
Friend Module XFenster
    ''' <summary>
    ''' These are Xlib entry points, loaded from the system X library.
    ''' </summary>
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal Name As IntPtr) As IntPtr
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal d As IntPtr) As Integer
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (ByVal d As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByRef Root As IntPtr, ByRef Parent As IntPtr, ByRef Kinder As IntPtr, ByRef Anzahl As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByRef Name As IntPtr) As Integer
    Private Declare Function XInternAtom Lib "libX11.so.6" (ByVal d As IntPtr, ByVal Name As String, ByVal NurVorhandene As Integer) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByVal Weiter As Integer, ByVal Maske As IntPtr, ByVal Ereignis As Long()) As Integer
    Private Declare Function XFlush Lib "libX11.so.6" (ByVal d As IntPtr) As Integer

    ''' <summary>Fenster mit diesem Titel/Text unter w, sonst IntPtr.Zero.</summary>
    Private Function Suchen(ByVal d As IntPtr, ByVal w As IntPtr, ByVal Text As String) As IntPtr
        ' Depth-first search that returns the first window whose name equals Text. Children are
        ' searched in the order XQueryTree returns them.
        Dim Name As IntPtr
        ' XFetchName returns nonzero only when the window has a name.
        If XFetchName(d, w, Name) <> 0 AndAlso Marshal.PtrToStringAnsi(Name) = Text Then Return w
        Dim r, p, k As IntPtr, n As Integer
        If XQueryTree(d, w, r, p, k, n) = 0 Then Return IntPtr.Zero
        For i = 0 To n - 1
            ' Child window IDs are read 8 bytes apart, the size of a Window in a 64-bit process.
            Dim Treffer = Suchen(d, Marshal.ReadIntPtr(k, i * 8), Text)
            If Treffer <> IntPtr.Zero Then Return Treffer
        Next
        Return IntPtr.Zero
    End Function

    ''' <summary>Klickt (drücken, loslassen) in das Fenster mit diesem Text; False, wenn es keines gibt.</summary>
    Friend Function Klicken(ByVal Text As String) As Boolean
        Return Senden(Text, Function(d, w)
                                Dim r, p, k As IntPtr, n As Integer
                                ' If the found window has children, the click goes to its first
                                ' child instead.
                                If XQueryTree(d, w, r, p, k, n) <> 0 AndAlso n > 0 Then w = Marshal.ReadIntPtr(k, 0)
                                For Each Art In {4L, 5L} ' ButtonPress, ButtonRelease
                                    ' Each array of 24 longs fills one XEvent as an XButtonEvent.
                                    ' e(2) sets send_event, and x and y (both 5) share one slot.
                                    Dim e(23) As Long
                                    e(0) = Art : e(2) = 1 : e(3) = d.ToInt64() : e(4) = w.ToInt64() : e(5) = XDefaultRootWindow(d).ToInt64()
                                    ' The state holds Button1Mask (256) only on the release, when
                                    ' the button is already down. The button is 1, in the high
                                    ' half of that slot.
                                    e(8) = 5 Or (5L << 32) : e(10) = If(Art = 5, 256L, 0L) Or (1L << 32) : e(11) = 1
                                    XSendEvent(d, w, 0, IntPtr.Zero, e)
                                Next
                                Return True
                            End Function)
    End Function

    ''' <summary>Schickt WM_DELETE_WINDOW an das Fenster mit diesem Titel, wie beim Schließen über den Rahmen.</summary>
    Friend Function FensterSchliessen(ByVal Titel As String) As Boolean
        Return Senden(Titel, Function(d, w)
                                 Dim e(23) As Long
                                 ' Type 33 is a ClientMessage. With format 32, the first data word
                                 ' is WM_DELETE_WINDOW under the WM_PROTOCOLS message type.
                                 e(0) = 33 : e(2) = 1 : e(3) = d.ToInt64() : e(4) = w.ToInt64()
                                 e(5) = XInternAtom(d, "WM_PROTOCOLS", 0).ToInt64() : e(6) = 32 : e(7) = XInternAtom(d, "WM_DELETE_WINDOW", 0).ToInt64()
                                 XSendEvent(d, w, 0, IntPtr.Zero, e)
                                 Return True
                             End Function)
    End Function

    Private Function Senden(ByVal Text As String, ByVal Aktion As Func(Of IntPtr, IntPtr, Boolean)) As Boolean
        ' A null name opens the display named by the DISPLAY environment variable.
        Dim d = XOpenDisplay(IntPtr.Zero)
        Try
            Dim w = Suchen(d, XDefaultRootWindow(d), Text)
            ' Returns False only when no window matches. The action's own result is ignored, so a
            ' found window always yields True.
            If w = IntPtr.Zero Then Return False
            Aktion(d, w)
            ' XFlush sends the queued events before the display is closed in Finally.
            XFlush(d)
            Return True
        Finally
            XCloseDisplay(d)
        End Try
    End Function

End Module
