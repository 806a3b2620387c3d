' Draws a combo box of markets, with each market's image loaded from a file path beside its name.
' addmarket fills two lookup tables (id to image path, and name to id), the combo items and a
' dataset row. DrawItem follows name to id to path to find each item's image.
Namespace CYBENIX
Public Class mktDropDownList2

    Dim hsh As New Hashtable
    Dim hsh2 As New Hashtable
    Public Sub addmarket(ByVal mktid As Integer, ByVal mktimagePath As String, ByVal mktName As String, Optional ByVal Shown As Boolean = False, Optional ByVal index As String = "")
        ' Hashtable.Add throws on a repeated id or name, so each may be added only once.
        hsh.Add(mktid, mktimagePath)
        hsh2.Add(mktName, mktid)
        Me.ComboBox1.Items.Add(mktName)
        Me.DsMktcbo1.MKT.AddMKTRow(CStr(mktid), mktName)

    End Sub
    Public Sub SetFirst()
        Try
            ' On an empty list this throws, and the empty Catch swallows it.
            Me.ComboBox1.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ComboBox1.DrawItem
        Try
            If e.Index >= 0 Then
                'Get The Current Item As A String
                Dim CurrentText As String = CStr(ComboBox1.Items.Item(e.Index))

                'Create The Bitmap Image From The Path
                Dim img As Image = Nothing
                Dim mktid As Integer = CInt(hsh2(CurrentText))
                Dim imgPath As String = CStr(hsh(mktid))
                ' The image is reread from disk on every draw and disposed afterwards. Without it,
                ' the text starts 2 pixels from the left edge.
                If System.IO.File.Exists(imgPath) Then img = Image.FromFile(imgPath)

                'Draw The Image
                If img IsNot Nothing Then
                    e.Graphics.DrawImage(img, e.Bounds.X, e.Bounds.Y, img.Width, img.Height)
                End If

                'Draw The Text
                e.Graphics.DrawString(CurrentText, _
                    ComboBox1.Font, System.Drawing.Brushes.Black, _
                    New RectangleF(e.Bounds.X + If(img IsNot Nothing, img.Width, 0) + 2, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
                If img IsNot Nothing Then img.Dispose()

                'Draw The Focus Rectangle
                e.DrawFocusRectangle()
            End If
        Catch ex As Exception

        End Try
    End Sub


End Class
End Namespace
