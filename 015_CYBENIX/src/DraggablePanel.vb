' Both controls answer a client-area hit test with HTTRANSPARENT, so mouse input passes through
' them to the window underneath. A panel or label laid over a draggable form therefore does not
' block dragging it.
Imports System.Windows.Forms

Namespace CYBENIX
Public Class DraggablePanel
    Inherits Panel

    Const WM_NCHITTEST As Integer = &H84S
    Const HTCLIENT As Integer = 1
    Const HTCAPTION As Integer = 2
    Const HTTRANSPARENT As Integer = -1

    Protected Overrides Sub WndProc(ByRef message As Message)
        ' The default hit test must run first, since only its HTCLIENT answer is rewritten.
        MyBase.WndProc(message)

        If message.Msg = WM_NCHITTEST AndAlso CInt(message.Result) = HTCLIENT Then

            message.Result = CType(HTTRANSPARENT, IntPtr)
        End If
    End Sub

End Class

Public Class DraggableLabel
    Inherits Label

    Const WM_NCHITTEST As Integer = &H84S
    Const HTCLIENT As Integer = 1
    Const HTCAPTION As Integer = 2
    Const HTTRANSPARENT As Integer = -1

    Protected Overrides Sub WndProc(ByRef message As Message)
        MyBase.WndProc(message)

        If message.Msg = WM_NCHITTEST AndAlso CInt(message.Result) = HTCLIENT Then

            message.Result = CType(HTTRANSPARENT, IntPtr)
        End If
    End Sub
End Class
End Namespace
