' Declares plain data holders with no behaviour of their own. RootBalancesPortfolioAPI3 gathers
' Balance, Position, Equity and Total as separate lists. The other Root classes each pair a code
' string with a typed data list and untyped errors and extra lists. Nearly every property is a
' String, so amounts, flags and dates are kept as text, and callers must parse them before any
' arithmetic or comparison. List properties have no initializer, so each stays Nothing until
' something assigns it.
Namespace CYBENIX
''' <summary>
''' Types nested in a VB Module can be referenced without the module name, so code in the CYBENIX
''' namespace can write Balance or Position directly.
''' </summary>
Module JsonAPIsClasses
    ''' <summary>
    ''' Cash figures such as cashBalance and availableForTrading are text, so turning them into
    ''' numbers needs a parse, with the culture chosen by the caller.
    ''' </summary>
    Public Class Balance
        Property currencySymbol As String
        Property precision As String
        Property cashBalance As String
        Property availableForTrading As String
        Property availableForWithdrawal As String
        Property reserved As String
        Property currencyDesc As String
        Property suspendedCurrency As String
        Property currencyId As String
        Property portfolioValue As String
        Property allowMargin As String
        Property isMinorCurrency As String
        Property minorToNormalRatio As String
        Property overdraft As String
    End Class

    ''' <summary>
    ''' Every field here is a String, including quantities, prices, dates and percentages. An unset
    ''' field is Nothing rather than zero, so totals built over positions must guard against Nothing
    ''' before converting.
    ''' </summary>
    Public Class Position
        Property symbol As String
        Property marketSymbol As String
        Property currencySymbol As String
        Property quantity As String
        Property lastPrice As String
        Property lastDelta As String
        Property deltaPercent As String
        Property totalMarketValue As String
        Property averageCost As String
        Property securityType As String
        Property CustodianID As String
        Property subUserId As String
        Property priceDecimal As String
        Property marketId As String
        Property contractSize As String
        Property tickerId As String
        Property reserved As String
        Property available As String
        Property custodianName As String
        Property bep As String
        Property ralmetecSymbol As String
        Property feedMarketSymbol As String
        Property feedSource As String
        Property isin As String
        Property symbolID As String
        Property BloombergSymbol As String
        Property DescriptionEN As String
        Property DescriptionAR As String
        Property lastBid As String
        Property lastAsk As String
        Property lastVolume As String
        Property MarginPaid As String
        Property totalCost As String
        Property UnrealizedPL As String
        Property UnrealizedPLPercent As String
        Property AvgCostRealizedPLAdjusted As String
        Property initialMargin As String
        Property securityTypeId As String
        Property bondMaturityDate As String
        Property bondFaceValue As String
        Property bondDistributionPercent As String
        Property bondYieldPercent As String
        Property bondDistributionsPerYear As String
        Property QuantityDecimal As String
        Property CurrencyDecimals As String
        Property PendingQuantity As String
        Property FuturesOptionsExpiryDate As String
        Property UnderlyingTickerID As String
        Property UnderlyingSymbol As String
        Property OptionType As String
        Property OptionStrikePrice As String
        Property CryptoSymbolBought As String
        Property CryptoSymbolSold As String
        Property dayGainLocal As String
        Property costLocal As String
        Property marketValueLocal As String
        Property realizedGainLocal As String
        Property accruedInterest As String
        Property bondRatingStandardAndPoors As String
        Property accumulatedCoupon As String
        Property averageCostComm As String
        Property actualCost As String
        Property plPercentage As String
        Property bidYTM As String
        Property unrealizedGLComm As String
        Property realizedPL As String
        Property PendingQuantityBuy As String
        Property PendingQuantitySell As String
        Property actualCostLocal As String
        Property unrealizedPLLocal As String
        Property symbolAlias As String
        Property symbolAlias2 As String
        Property dayGain As String
        Property subUserNameEN As String
        Property lastPrevPrice As String
        Property priceCurrencySymbol As String
        Property unrealizedPL_NoPLAdded As String
    End Class

    ''' <summary>
    ''' Unlike Balance, this carries CurrencyDecimals next to its value, and a caller can use it to
    ''' round EquityValue for display.
    ''' </summary>
    Public Class Equity
        Property EquityValue As String
        Property MarginRatio As String
        Property CurrencySymbol As String
        Property CurrencyDecimals As String
    End Class

    ''' <summary>
    ''' The three totals are independent strings, so nothing checks that TotalGainLoss matches
    ''' TotalMarketValue minus TotalCost.
    ''' </summary>
    Public Class Total
        Property TotalCost As String
        Property TotalMarketValue As String
        Property TotalGainLoss As String
        Property CurrencySymbol As String
        Property CurrencyDecimals As String
    End Class

    ''' <summary>
    ''' The four lists are unrelated at this level; nothing links a Position to its Balance, so any
    ''' matching, for example by currency symbol, is the caller's work.
    ''' </summary>
    Public Class RootBalancesPortfolioAPI3
        Property Balances As List(Of Balance)
        Property Positions As List(Of Position)
        Property Equity As List(Of Equity)
        Property Totals As List(Of Total)
    End Class

    ''' <summary>
    ''' Both the expiration date and the isLimited flag are text, so date parsing and boolean tests
    ''' happen wherever this is read.
    ''' </summary>
    Public Class UserPasswordExpirationClass
        Property ExpirationDate As String
        Property isLimited As String
    End Class
    Public Class UserPasswordExpirationRootClass
        Property code As String
        Property data As List(Of UserPasswordExpirationClass)
        ''' <summary>
        ''' errors and extra hold Object items with no compile-time type, so code reading them must
        ''' inspect or cast each item at runtime.
        ''' </summary>
        Property errors As List(Of Object)
        Property extra As List(Of Object)
    End Class

    ''' <summary>
    ''' Flags such as isRequired, isLocked and IsInteger are strings, not Booleans, so a test on
    ''' them is a string comparison whose expected spelling this class does not fix.
    ''' </summary>
    Public Class DatumAlgoFields
        Property FieldID As String
        Property AlgoID As String
        Property TagID As String
        Property TagName As String
        Property isRequired As String
        Property DefaultValue As String
        Property isLocked As String
        Property isDateFormat As String
        Property isDropDownList As String
        Property DropDownBarSeparatedValues As String
        Property GroupName As String
        Property Description As String
        Property MarketID As String
        Property SecurityTypeID As String
        Property SortOrder As String
        Property ValidateAs As String
        Property IsInteger As String
        Property IsFloat As String
        ''' <summary>
        ''' NumericMaxValue and NumericMinValue are Object rather than String, so each can hold a
        ''' number, text or Nothing, and limit checks must test the runtime type first.
        ''' </summary>
        Property NumericMaxValue As Object
        Property NumericMinValue As Object
    End Class

    Public Class RootAlgoFields
        Property code As String
        Property data As List(Of DatumAlgoFields)
        Property errors As List(Of Object)
        Property extra As List(Of Object)
    End Class

    ''' <summary>
    ''' Shares the FieldID property name with DatumAlgoFields, which lets a caller pair a stored
    ''' value with its field definition.
    ''' </summary>
    Public Class DatumAlgoFieldsValues
        Property FieldID As String
        Property ConcealedOrderID As String
        Property FieldValue As String
    End Class

    Public Class RootAlgoFieldsValues
        Property code As String
        Property data As List(Of DatumAlgoFieldsValues)
        Property errors As List(Of Object)
        Property extra As List(Of Object)
    End Class

    ''' <summary>
    ''' Settings are a list of name and value strings rather than a dictionary, so a lookup scans
    ''' the list, and duplicate names are all kept.
    ''' </summary>
    Public Class SystemSettingsAPIData
        Property name As String
        Property value As String
    End Class

    Public Class RootSystemSettingsAPI
        Property code As String
        Property data As List(Of SystemSettingsAPIData)
        Property errors As List(Of Object)
        Property extra As List(Of Object)
    End Class

End Module

End Namespace
