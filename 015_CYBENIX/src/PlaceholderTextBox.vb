' Draws grey placeholder text over the standard TextBox after each paint, and forces a repaint
' whenever focus, text or the placeholder changes, so the hint appears or disappears at once.
Namespace Demo
''' <summary>
''' A TextBox that shows PlaceholderText in grey while it is empty and has no focus.
''' </summary>
Public Class PlaceholderTextBox
    Inherits System.Windows.Forms.TextBox

    Private Const WM_PAINT As Integer = &HF
    Private _placeholder As String = ""

    Public Property PlaceholderText As String
        Get
            Return _placeholder
        End Get
        Set(ByVal value As String)
            ' Nothing is stored as an empty string, which the paint test below reads as no
            ' placeholder.
            _placeholder = If(value, "")
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' The base paint runs first so the placeholder is drawn on top of the box rather than
        ' being painted over.
        MyBase.WndProc(m)
        If m.Msg = WM_PAINT AndAlso Text.Length = 0 AndAlso Not Focused AndAlso _placeholder <> "" Then
            Using g As Graphics = CreateGraphics()
                TextRenderer.DrawText(g, _placeholder, Font, ClientRectangle, SystemColors.GrayText, BackColor,
                                      TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' These three overrides only repaint, so the WM_PAINT test checks focus and text again.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub
End Class
End Namespace
