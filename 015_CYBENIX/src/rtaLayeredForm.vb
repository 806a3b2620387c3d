' Makes a form take its shape and translucency from a bitmap's alpha channel. SetImage removes the
' border, sizes the form to the bitmap, and adds the layered style. It then selects the bitmap
' into a memory device context and passes that context to UpdateLayeredWindow. On platforms other
' than Win32NT, the bitmap becomes a plain background image instead. The GDI objects it creates
' are released afterwards in a Finally block.
Imports System.Runtime.InteropServices

Namespace CYBENIX
''' <summary>
''' Turns a form into a layered window drawn from a 32-bit image, so the image's own alpha
''' channel (per-pixel transparency) gives the window its shape and shadow (the splash screen).
''' Where Windows' layered windows are not to be had, the form shows the image borderless.
''' </summary>
Public Class rtaLayeredForm
    ''' <summary>
    ''' This extended style is ORed onto the window so that UpdateLayeredWindow will accept it.
    ''' </summary>
    Private Const WS_EX_LAYERED As Integer = &H80000
    Private Const GWL_EXSTYLE As Integer = -20
    ''' <summary>
    ''' ULW_ALPHA makes Windows blend with the BLENDFUNCTION instead of a colour key, so the crKey
    ''' argument of 0 is ignored.
    ''' </summary>
    Private Const ULW_ALPHA As Integer = 2
    Private Const AC_SRC_OVER As Byte = 0
    Private Const AC_SRC_ALPHA As Byte = 1

    <StructLayout(LayoutKind.Sequential)>
    Private Structure POINTAPI
        Public x As Integer
        Public y As Integer
    End Structure
    <StructLayout(LayoutKind.Sequential)>
    Private Structure SIZEAPI
        Public cx As Integer
        Public cy As Integer
    End Structure
    ''' <summary>
    ''' Pack:=1 keeps the four bytes contiguous, matching the native four-byte structure.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure BLENDFUNCTION
        Public BlendOp As Byte
        Public BlendFlags As Byte
        Public SourceConstantAlpha As Byte
        Public AlphaFormat As Byte
    End Structure

    Private Declare Auto Function GetWindowLong Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer
    Private Declare Auto Function SetWindowLong Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Private Declare Auto Function UpdateLayeredWindow Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal hdcDst As IntPtr, ByRef pptDst As POINTAPI, ByRef psize As SIZEAPI, ByVal hdcSrc As IntPtr, ByRef pprSrc As POINTAPI, ByVal crKey As Integer, ByRef pblend As BLENDFUNCTION, ByVal dwFlags As Integer) As Boolean
    Private Declare Auto Function GetDC Lib "user32.dll" (ByVal hWnd As IntPtr) As IntPtr
    Private Declare Auto Function ReleaseDC Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
    Private Declare Auto Function CreateCompatibleDC Lib "gdi32.dll" (ByVal hDC As IntPtr) As IntPtr
    Private Declare Auto Function DeleteDC Lib "gdi32.dll" (ByVal hdc As IntPtr) As Boolean
    Private Declare Auto Function SelectObject Lib "gdi32.dll" (ByVal hDC As IntPtr, ByVal hObject As IntPtr) As IntPtr
    Private Declare Auto Function DeleteObject Lib "gdi32.dll" (ByVal hObject As IntPtr) As Boolean

    Public Sub SetImage(ByVal frm As Form, ByVal bmp As Bitmap)
        frm.FormBorderStyle = FormBorderStyle.None
        ' The border is removed even when no bitmap is given, but a null bitmap leaves the size
        ' and style unchanged.
        If bmp Is Nothing Then Exit Sub
        frm.Size = bmp.Size
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then
            frm.BackgroundImage = bmp
            Exit Sub
        End If
        ' The current extended style is read first so that its existing bits survive the OR.
        SetWindowLong(frm.Handle, GWL_EXSTYLE, GetWindowLong(frm.Handle, GWL_EXSTYLE) Or WS_EX_LAYERED)
        Dim screenDc As IntPtr = GetDC(IntPtr.Zero)
        Dim memDc As IntPtr = CreateCompatibleDC(screenDc)
        Dim hBitmap As IntPtr = bmp.GetHbitmap(Color.FromArgb(0))
        ' oldBitmap is kept so the memory context can be restored before hBitmap is deleted.
        Dim oldBitmap As IntPtr = SelectObject(memDc, hBitmap)
        Try
            Dim size As New SIZEAPI With {.cx = bmp.Width, .cy = bmp.Height}
            Dim source As New POINTAPI
            Dim topPos As New POINTAPI With {.x = frm.Left, .y = frm.Top}
            ' A constant alpha of 255 leaves the image's own per-pixel alpha unscaled, and
            ' AC_SRC_ALPHA tells Windows the source carries that alpha.
            Dim blend As New BLENDFUNCTION With {.BlendOp = AC_SRC_OVER, .BlendFlags = 0, .SourceConstantAlpha = 255, .AlphaFormat = AC_SRC_ALPHA}
            UpdateLayeredWindow(frm.Handle, screenDc, topPos, size, memDc, source, 0, blend, ULW_ALPHA)
        Finally
            ReleaseDC(IntPtr.Zero, screenDc)
            ' The original bitmap is selected back first, because hBitmap should not be deleted
            ' while it is still selected into memDc.
            SelectObject(memDc, oldBitmap)
            DeleteObject(hBitmap)
            DeleteDC(memDc)
        End Try
    End Sub
End Class
End Namespace
