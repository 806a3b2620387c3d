''' <summary>
''' Colour picker for the option form's colour swatches: ShowDialog starts from the swatch's
''' colour and returns the colour picked, or that same colour when the user cancels.
''' </summary>
Public Class ClrDlg
    ''' <summary>The swatch label the colour is picked for.</summary>
    Public SenderLable As Infragistics.Win.Misc.UltraLabel

    Public Overloads Function ShowDialog(ByVal current As Color) As Color
        Using dlg As New ColorDialog With {.Color = current, .FullOpen = True, .AnyColor = True}
            If dlg.ShowDialog(If(SenderLable IsNot Nothing, SenderLable.FindForm(), Nothing)) = DialogResult.OK Then Return dlg.Color
        End Using
        Return current
    End Function
End Class
