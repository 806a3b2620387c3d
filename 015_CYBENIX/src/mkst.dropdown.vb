Imports System.Drawing

Namespace CYBENIX
''' <summary>
''' this control allows the display of markets in a dropup list that is addable.
''' </summary>
''' <remarks>uses static linage to define mkt id to store image for each mkt.</remarks>
Public Class mktDropDownList
    Dim hsh As New Hashtable 'maps mktid to images
    Dim hsh2 As New Hashtable 'maps mktname to mktid
    ''' <summary>
    ''' A repeated mktid or market name throws from Hashtable.Add.
    ''' </summary>
    Public Sub addmarket(ByVal mktid As Integer, mktimagePath As String, ByVal mktName As String, Optional ByVal Shown As Boolean = False)
        hsh.Add(mktid, mktimagePath)
        hsh2.Add(mktName, mktid)
        Me.ComboBox1.Items.Add(mktName)
        DsMktcbo1.MKT.AddMKTRow(mktid, mktName)
    End Sub
    Public Sub SetFirst()
        Try
            ' The list is Sorted, so index 0 is the first name alphabetically; on an empty list
            ' the error is swallowed.
            Me.ComboBox1.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ChangeBackColor(ByVal mycolor As Color)

    End Sub

    Private Sub ComboBox1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ComboBox1.DrawItem
        Try
            If e.Index >= 0 Then
                Dim txt As String
                txt = ComboBox1.Items(e.Index)
                ' Item text is the market name, which leads to the mktid and then the image path.
                Dim keyofmkt As Integer = hsh2(txt)
                Using myimg As Image = Image.FromFile(hsh.Item(keyofmkt))

                    'Below the option of the background image in the combo box
                    If Not myimg Is Nothing Then
                        e.Graphics.DrawImage(myimg, e.Bounds.X, e.Bounds.Y, myimg.Width, myimg.Height)
                    End If

                    ' Text starts two pixels right of the image, which is drawn at its own size.
                    e.Graphics.DrawString(txt, ComboBox1.Font, Brushes.Black, _
                                  New RectangleF(e.Bounds.X + myimg.Width + 2, e.Bounds.Y, _
                                          e.Bounds.Width, e.Bounds.Height))
                    e.DrawFocusRectangle()
                End Using
            End If
        Catch ex As Exception
            If e.Index >= 0 Then e.Graphics.DrawString(ComboBox1.Items(e.Index).ToString(), ComboBox1.Font, Brushes.Black, e.Bounds)
        End Try


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ComboBox1.Text.Length > 0 AndAlso hsh2.ContainsKey(ComboBox1.Text) Then
            Dim mktName As String = ComboBox1.Text
            ' Only names present in the list reach the lookup.
            Dim keyofmkt As Integer = hsh2(mktName)
            Master.Start_TickerBar(keyofmkt, mktName, mktName, 10)
        End If
    End Sub

End Class
End Namespace
