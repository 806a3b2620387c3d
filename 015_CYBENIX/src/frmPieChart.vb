' Form that loads a chart for a typed user id and, on load, points an embedded browser at a widget
' page on the server. BalancesClass holds one chart slice (currency, amount, total, percent) and
' raises PropertyChanged on every set so that bound views refresh. Its shared ConstructTestData
' builds a fixed sample set of slices.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Windows.Controls


Namespace CYBENIX
Public Class frmPieChart


    Dim BalancesPieChartData As ObservableCollection(Of BalancesClass)

    Private Sub BtnGetChart_Click(sender As Object, e As EventArgs) Handles BtnGetChart.Click
       


        ' The text box contents are passed exactly as typed, including when the box is empty.
        PositionsPieChart1.loadData(txtUserid.Text)
    End Sub

    Private Sub FrmPieChart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The address joins Master.ServerPath with a fixed widget path and a query that
            ' carries one fixed symbol, a height of 400 and a width of 450.
            Dim Address As String = Master.ServerPath.ToString & "/component/tv_technical_analysis_widget.php?symbolAtMarket=" & "EMAAR@DFM" & "&height=" & "400" & "&width=" & "450"
            WebBrowser1.Navigate(Address)
        Catch ex As Exception
            ' ToString shows the exception type, the message and the stack trace, not just the
            ' message.
            MsgBox(ex.ToString)
        Finally

        End Try


    End Sub
End Class

Public Class BalancesClass
    Implements INotifyPropertyChanged

    Private myCurrency As String
    ''' <summary>
    ''' Each setter in this class stores the value first and then raises PropertyChanged with its
    ''' own property name, even when the value has not changed.
    ''' </summary>
    Public Property Currency() As String
        Get
            Return Me.myCurrency
        End Get
        Set(ByVal value As String)
            Me.myCurrency = value
            Me.RaisePropertyChangeEvent("Currency")
        End Set
    End Property

    Private myAmmount As Double
    Public Property Ammount() As Double
        Get
            Return Me.myAmmount
        End Get
        Set(ByVal value As Double)
            Me.myAmmount = value
            Me.RaisePropertyChangeEvent("Ammount")
        End Set
    End Property


    Private myTotal As Double
    Public Property Total() As Double
        Get
            Return Me.myTotal
        End Get
        Set(ByVal value As Double)
            Me.myTotal = value
            Me.RaisePropertyChangeEvent("Total")
        End Set
    End Property


    Private myPercent As Double
    Public Property Percent() As Double
        Get
            Return Me.myPercent
        End Get
        Set(ByVal value As Double)
            Me.myPercent = value
            Me.RaisePropertyChangeEvent("Percent")
        End Set
    End Property

    ''' <summary>
    ''' Returns a new list of six slices on each call. Total equals Ammount in five of them but not
    ''' in "Real Estate". The Percent values add up to 99.99. For example, 4.82 + 17.91 + 0.04 +
    ''' 8.05 + 38.24 + 30.93 = 99.99.
    ''' </summary>
    Public Shared Function ConstructTestData() As List(Of BalancesClass)


        Dim data As New List(Of BalancesClass)
        data.Add(New BalancesClass() With { _
            .Currency = "Cash", _
            .Ammount = 1.56, _
            .Total = 1.56, _
            .Percent = 4.82 _
        })


        data.Add(New BalancesClass() With { _
            .Currency = "Bonds", _
            .Ammount = 2.92, _
            .Total = 2.92, _
            .Percent = 17.91 _
        })

        data.Add(New BalancesClass() With { _
           .Currency = "Real Estate", _
           .Ammount = 13.24, _
           .Total = 2.4, _
           .Percent = 0.04 _
       })

        data.Add(New BalancesClass() With { _
              .Currency = "Foreign Currency", _
              .Ammount = 16.44, _
              .Total = 16.44, _
              .Percent = 8.05 _
          })
        data.Add(New BalancesClass() With { _
               .Currency = "Stocks; Domestic", _
               .Ammount = 27.57, _
               .Total = 27.57, _
               .Percent = 38.24 _
           })
        data.Add(New BalancesClass() With { _
             .Currency = "Stocks; Foreign", _
             .Ammount = 50.03, _
             .Total = 50.03, _
             .Percent = 30.93 _
         })


        Return data
    End Function

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' RaiseEvent does nothing when there are no subscribers, so properties can be set before any
    ''' binding is attached.
    ''' </summary>
    Private Sub RaisePropertyChangeEvent(ByVal propertyName As String)

        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

End Class
End Namespace
