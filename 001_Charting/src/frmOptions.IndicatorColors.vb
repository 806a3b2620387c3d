' Three label click handlers let the user pick an indicator color. Each one seeds a ClrDlg with
' the label's current back color and shows the result on the label. It then copies that color into
' a WPF media color and sets it as the stroke color of every indicator in _stockChartX. Because
' all three write to the same collection, the label clicked last sets the color of all indicators.
#Region " Imports "

Imports System.Drawing.Printing

Imports Charting.Licensing
Imports ModulusFE
Imports Infragistics.Win.UltraWinToolbars
Imports ModulusFE.Indicators
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinTabControl

Imports Infragistics.Win.Misc
Imports Infragistics.Win
#End Region
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region " Private Routines "

    Private Sub lblindicator3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblindicator3.Click

        Dim dlgColor As New ClrDlg
        dlgColor.SenderLable = sender

        ' The dialog starts from the label's current color, and its return value becomes the
        ' label's new back color.
        lblindicator3.Appearance.BackColor = dlgColor.ShowDialog(lblindicator3.Appearance.BackColor)
        ' The two Color types are distinct, so the A, R, G and B bytes are copied one by one; for
        ' example, 255,0,128,255 carries over unchanged.
        Dim indicatorColor As System.Windows.Media.Color = New System.Windows.Media.Color() With {.A = lblindicator3.Appearance.BackColor.A, .R = lblindicator3.Appearance.BackColor.R, .G = lblindicator3.Appearance.BackColor.G, .B = lblindicator3.Appearance.BackColor.B}
        ' Rebuilding from the copied channels keeps the label equal to the applied color, though
        ' any named-color identity is lost.
        lblindicator3.Appearance.BackColor = System.Drawing.Color.FromArgb(indicatorColor.A, indicatorColor.R, indicatorColor.G, indicatorColor.B)

        ' Each indicator gets the same color; an empty collection leaves only the label changed.
        For Each indicator As Indicator In _stockChartX.IndicatorsCollection
            indicator.StrokeColor = indicatorColor
        Next

    End Sub

    ''' <summary>
    ''' Same steps as lblindicator3, driven by lblindicator4.
    ''' </summary>
    Private Sub lblIndicator4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblindicator4.Click

        Dim dlgColor As New ClrDlg
        dlgColor.SenderLable = sender
        lblindicator4.Appearance.BackColor = dlgColor.ShowDialog(lblindicator4.Appearance.BackColor)

        Dim indicatorColor As New System.Windows.Media.Color() With {.A = lblindicator4.Appearance.BackColor.A, .R = lblindicator4.Appearance.BackColor.R, .G = lblindicator4.Appearance.BackColor.G, .B = lblindicator4.Appearance.BackColor.B}
        lblindicator4.Appearance.BackColor = System.Drawing.Color.FromArgb(indicatorColor.A, indicatorColor.R, indicatorColor.G, indicatorColor.B)

        For Each indicator As Indicator In _stockChartX.IndicatorsCollection
            indicator.StrokeColor = indicatorColor
        Next

    End Sub

    ''' <summary>
    ''' Same steps again for lblindicator5.
    ''' </summary>
    Private Sub lblindicator5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblindicator5.Click

        Dim dlgColor As New ClrDlg
        dlgColor.SenderLable = sender
        lblindicator5.Appearance.BackColor = dlgColor.ShowDialog(lblindicator5.Appearance.BackColor)

        Dim indicatorColor As New System.Windows.Media.Color() With {.A = lblindicator5.Appearance.BackColor.A, .R = lblindicator5.Appearance.BackColor.R, .G = lblindicator5.Appearance.BackColor.G, .B = lblindicator5.Appearance.BackColor.B}
        lblindicator5.Appearance.BackColor = System.Drawing.Color.FromArgb(indicatorColor.A, indicatorColor.R, indicatorColor.G, indicatorColor.B)

        For Each indicator As Indicator In _stockChartX.IndicatorsCollection
            indicator.StrokeColor = indicatorColor
        Next

    End Sub

#End Region

    Public Delegate Sub frmNewMaster_MdiChildActivateEventHandler()

End Class
