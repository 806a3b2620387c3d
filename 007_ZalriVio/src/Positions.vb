' Holds one portfolio position as a bindable object that raises PropertyChanged with the property
' name after each setter stores its value. Most properties are plain stored values. The Price and
' Avg_Cost setters also recompute derived figures: Price sets Total_Cost, Avg_Cost sets
' MarketValue, and both then refresh Profit and GainLossPer from the current MarketValue and
' Total_Cost. Those derived setters raise their own notifications, so one assignment fires several
' events. Shares and ContractSize feed the formulas but trigger nothing, so set them before Price
' and Avg_Cost for the totals to include them.
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' BinaryFormatter restores the backing fields directly without calling setters, so the derived
''' totals come back exactly as last computed and no change events fire on load.
''' </summary>
<Serializable>
Public Class Positions
    Implements INotifyPropertyChanged

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Every setter passes Me and its own property name as a string literal, so renaming a property
    ''' means changing that string too, or bound listeners will watch a name that is never raised.
    ''' </summary>
    Private Sub onPropertyChanged(sender As Object, propertyName As String)
        RaiseEvent PropertyChanged(sender, New PropertyChangedEventArgs(propertyName))
    End Sub
    ''' <summary>
    ''' ContractSize starts at 1 because the Price and Avg_Cost formulas multiply by it; left at 0,
    ''' both products would be 0.
    ''' </summary>
    Public Sub New()
        ContractSize = 1
    End Sub
    Private _Userid As Integer
    Public Property UserID As Integer
        Get
            Return _Userid
        End Get
        Set(value As Integer)
            _Userid = value
            onPropertyChanged(Me, "UserID")
        End Set
    End Property
    Private _symbol As String
    Public Property Symbol As String
        Get
            Return _symbol
        End Get
        Set(value As String)
            _symbol = value
            onPropertyChanged(Me, "Symbol")
        End Set
    End Property
    Private _mkt As String
    Public Property MKT As String
        Get
            Return _mkt
        End Get
        Set(value As String)
            _mkt = value
            onPropertyChanged(Me, "MKT")
        End Set
    End Property
    Private _Currncy As String
    Public Property Currncy As String
        Get
            Return _Currncy
        End Get
        Set(value As String)
            _Currncy = value
            onPropertyChanged(Me, "Currncy")
        End Set
    End Property

    ''' <summary>
    ''' Shares is a factor in Total_Cost and MarketValue, but changing it recomputes neither; assign
    ''' Price and Avg_Cost again afterwards to refresh them.
    ''' </summary>
    Private _shares As Integer
    Public Property Shares As Integer
        Get
            Return _shares
        End Get
        Set(value As Integer)
            _shares = value
            onPropertyChanged(Me, "Shares")

        End Set
    End Property
    Private _price As Double
    Public Property Price As Double
        Get
            Return _price
        End Get
        Set(value As Double)
            _price = value
            onPropertyChanged(Me, "Price")
            ' Total cost is price times contract size times shares, in Double arithmetic; Price 5,
            ' ContractSize 1 and Shares 10 give 50. Profit then uses whatever MarketValue Avg_Cost
            ' last produced, so with MarketValue 60 already set, Profit is 10 and GainLossPer is
            ' 10 / 60, about 0.1667.
            Total_Cost = Price * ContractSize * Shares
            Profit = MarketValue - Total_Cost
            ' The ratio is taken against MarketValue, not cost, and is forced to 0 when
            ' MarketValue is 0, which avoids a Double division yielding infinity or NaN.
            GainLossPer = If(MarketValue <> 0, Profit / MarketValue, 0)
        End Set
    End Property
    Private _Change As Double
    Public Property Change As Double
        Get
            Return _Change
        End Get
        Set(value As Double)
            _Change = value
            onPropertyChanged(Me, "Change")
        End Set
    End Property
    Private _Percent As Double
    Public Property Percent As Double
        Get
            Return _Percent
        End Get
        Set(value As Double)
            _Percent = value
            onPropertyChanged(Me, "Percent")
        End Set
    End Property
    Private _CurrentValue As Double
    ''' <summary>
    ''' Backed by _CurrentValue and set either directly or by the Avg_Cost setter; a direct
    ''' assignment does not refresh Profit or GainLossPer.
    ''' </summary>
    Public Property MarketValue As Double
        Get
            Return _CurrentValue
        End Get
        Set(value As Double)
            _CurrentValue = value
            onPropertyChanged(Me, "MarketValue")

        End Set
    End Property
    Private _avgCost As Double
    Public Property Avg_Cost As Double
        Get
            Return _avgCost
        End Get
        Set(value As Double)
            _avgCost = value
            onPropertyChanged(Me, "Avg_Cost")
            ' MarketValue is Avg_Cost times shares times contract size, so Avg_Cost 6, Shares 10
            ' and ContractSize 1 give 60. It raises its own notification before Profit and
            ' GainLossPer are recomputed against the Total_Cost last set by Price.
            MarketValue = Avg_Cost * Shares * ContractSize
            Profit = MarketValue - Total_Cost
            GainLossPer = If(MarketValue <> 0, Profit / MarketValue, 0)

        End Set
    End Property

    Private _totalcost As Double
    ''' <summary>
    ''' A direct assignment to Total_Cost or Profit overwrites the derived value until the next
    ''' Price or Avg_Cost assignment recomputes it.
    ''' </summary>
    Public Property Total_Cost As Double
        Get
            Return _totalcost
        End Get
        Set(value As Double)
            _totalcost = value
            onPropertyChanged(Me, "Total_Cost")
        End Set
    End Property
    Private _profit As Double
    Public Property Profit As Double
        Get
            Return _profit
        End Get
        Set(value As Double)
            _profit = value
            onPropertyChanged(Me, "Profit")
        End Set
    End Property
    Private _subid As String

    Public Property Sub_user_id As String
        Get
            Return _subid
        End Get
        Set(value As String)
            _subid = value
            onPropertyChanged(Me, "Sub_user_id")
        End Set
    End Property
    Private _custodain As String

    Public Property Custodian As String
        Get
            Return _custodain
        End Get
        Set(value As String)
            _custodain = value
            onPropertyChanged(Me, "Custodian")
        End Set
    End Property
    Private _ContractSize As Integer

    ''' <summary>
    ''' Changing the multiplier alone leaves Total_Cost and MarketValue untouched; they pick it up
    ''' only on the next Price or Avg_Cost assignment.
    ''' </summary>
    Public Property ContractSize As Integer
        Get
            Return _ContractSize
        End Get
        Set(value As Integer)
            _ContractSize = value
            onPropertyChanged(Me, "ContractSize")
        End Set
    End Property
    Private _dir As String
    Public Property Dir As String
        Get
            Return _dir
        End Get
        Set(value As String)
            _dir = value
            onPropertyChanged(Me, "Dir")
        End Set
    End Property
    Private _Desc As String
    Public Property [Desc] As String
        Get
            Return _Desc
        End Get
        Set(value As String)
            _Desc = value
            onPropertyChanged(Me, "Desc")
        End Set
    End Property
    Private _gainlossper As Double
    Public Property GainLossPer As Double
        Get
            Return _gainlossper
        End Get
        Set(value As Double)
            _gainlossper = value
            onPropertyChanged(Me, "GainLossPer")
        End Set
    End Property
    Private _Reserved As Integer
    Private _Avilable As Integer
    Private _CusodianName As String
    Public Property CustodianName As String
        Get
            Return _CusodianName
        End Get
        Set(value As String)
            _CusodianName = value
            onPropertyChanged(Me, "CustodianName")
        End Set
    End Property
    Private _TickerID As String
    Public Property TickerID As String
        Get
            Return _TickerID
        End Get
        Set(value As String)
            _TickerID = value
            onPropertyChanged(Me, "TickerID")
        End Set
    End Property
    ''' <summary>
    ''' The take-profit and stop-loss levels and quantities, and BreakEvenPoint, are only stored and
    ''' announced; nothing in this class derives or checks them.
    ''' </summary>
    Private _TakeProfit As Double
    Public Property TakeProfit As Double
        Get
            Return _TakeProfit
        End Get
        Set(value As Double)
            _TakeProfit = value
            onPropertyChanged(Me, "TakeProfit")
        End Set
    End Property
    Private _TakeProfitQty As Integer
    Public Property TakeProfitQty As Integer
        Get
            Return _TakeProfitQty
        End Get
        Set(value As Integer)
            _TakeProfitQty = value
            onPropertyChanged(Me, "TakeProfitQty")
        End Set
    End Property
    Private _StopLoss As Double
    Public Property StopLoss As Double
        Get
            Return _StopLoss
        End Get
        Set(value As Double)
            _StopLoss = value
            onPropertyChanged(Me, "StopLoss")
        End Set
    End Property
    Private _StopLossQty As Integer
    Public Property StopLossQty As Integer
        Get
            Return _StopLossQty
        End Get
        Set(value As Integer)
            _StopLossQty = value
            onPropertyChanged(Me, "StopLossQty")
        End Set
    End Property
    Private _BreakeEvenPoint As Double
    Public Property BreakEvenPoint As Double
        Get
            Return _BreakeEvenPoint
        End Get
        Set(value As Double)
            _BreakeEvenPoint = value
            onPropertyChanged(Me, "BreakEvenPoint")
        End Set
    End Property


End Class
