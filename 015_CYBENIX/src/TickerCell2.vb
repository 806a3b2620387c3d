' Shows one ticker's symbol and passes clicks on its buy, sell and name labels to the host as
' events carrying the tick id and symbol. On load it fills the name label, loads the arrow images
' and sets the layout border, and it logs any failure instead of throwing. A timer resets the bid
' label's background.
Option Compare Text

Imports System.Drawing.Color
Imports Infragistics.Win
Imports Infragistics.Win.Misc

Namespace CYBENIX
Public Class TickerCell2

    Public Event BuyRequist(ByVal TickId As String, ByVal symb As String)
    Public Event SellRequist(ByVal TickId As String, ByVal symb As String)
    Public Event ChartRequist(ByVal TickId As String, ByVal Symb As String)
    Dim col As New Color
    Public ticker As String
    Public tickId As Integer
    Public oldOffer As Double
    Public oldBid As Double
    Public oldprice As Double
    Public myMarket As String
    Public close As Double

    Public imageeq As Image
    Public imageup As Image
    Public imagedown As Image


    Private Sub TickerCell2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load


        Try
            lblTickerName.Text = ticker
            ' These relative paths resolve against the working directory, so a missing file throws
            ' here and the remaining images and the border are skipped.
            imagedown = Image.FromFile("down.gif")
            imageup = Image.FromFile("up.gif")
            imageeq = Image.FromFile("Equal2.gif")
            If myMarket <> "*" Then

            Else

            End If


            TableLayoutPanel1.CellBorderStyle = TableLayoutPanelCellBorderStyle.InsetDouble

        Catch ex As Exception
            Master.Logger("Ticker Cell : Load Function ", Now, ex.Message)
        End Try
    End Sub

    Private Sub lblSell_Click(sender As System.Object, e As System.EventArgs) Handles lblSell.Click

        RaiseEvent SellRequist(tickId, ticker)

    End Sub


    Private Sub lblBuy_Click(sender As System.Object, e As System.EventArgs) Handles lblBuy.Click

        RaiseEvent BuyRequist(tickId, ticker)

    End Sub

    Private Sub lblTickerName_Click(sender As System.Object, e As System.EventArgs)
        RaiseEvent ChartRequist(tickId, ticker)
    End Sub

    ''' <summary>
    ''' Puts the bid label's background back to col, which starts as a default Color value.
    ''' </summary>
    Private Sub TmrrEST_Tick(sender As System.Object, e As System.EventArgs) Handles TmrRest.Tick


        lblbid.BackColor = col
    End Sub

    ''' <summary>
    ''' Handles binds this one to the name label, so a click on the symbol asks the host for a
    ''' chart.
    ''' </summary>
    Private Sub lblTickerName_Click_1(sender As Object, e As System.EventArgs) Handles lblTickerName.Click
        RaiseEvent ChartRequist(tickId, ticker)
    End Sub
End Class
End Namespace
