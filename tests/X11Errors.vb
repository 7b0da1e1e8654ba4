Imports System.Runtime.InteropServices

' Shared by both test projects. Mono's Windows Forms prints each X11 error together with Environment.StackTrace
' from inside the X error callback, and that can crash the runtime (SIGSEGV) when screens open and close fast, one
' after the other, as in a test run. The tests take the callback over and leave such errors unprinted.
Friend Module X11Errors
    Private Delegate Function ErrorHandler(display As IntPtr, errorEvent As IntPtr) As Integer

    <DllImport("libX11")>
    Private Function XSetErrorHandler(handler As ErrorHandler) As IntPtr
    End Function

    Private Quiet As ErrorHandler

    Friend Sub Silence()
        If Quiet IsNot Nothing Then Return
        ' A window handle starts Mono's X11 driver, which sets its own handler first.
        Using first As New Form
            Dim handle = first.Handle
        End Using
        Quiet = Function(display, errorEvent) 0
        XSetErrorHandler(Quiet)
    End Sub
End Module
