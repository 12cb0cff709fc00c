' Stand-in for MessageWindow and Message of the handheld's Microsoft.WindowsCE.Forms, which
' can't be had here. It holds only what DTtts uses. Hwnd is a native-callable entry: native
' code (the engine stand-in, stubs/DTalker) calls it with (msg, wParam, lParam) to post a
' message, and WndProc gets it at once on the caller's thread.
Imports System.Runtime.InteropServices

Public Structure Message
    Public Msg As Integer
    Public LParam As IntPtr
End Structure

Public Class MessageWindow
    Private Delegate Sub PostMessage(ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr)

    ' Kept here so that the entry behind Hwnd lives as long as the window.
    Private ReadOnly post As PostMessage
    Public ReadOnly Hwnd As IntPtr

    Public Sub New()
        post = AddressOf Receive
        Hwnd = Marshal.GetFunctionPointerForDelegate(post)
    End Sub

    Private Sub Receive(ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr)
        Dim m As Message
        m.Msg = msg
        m.LParam = lParam
        WndProc(m)
    End Sub

    Protected Overridable Sub WndProc(ByRef m As Message)
    End Sub
End Class
