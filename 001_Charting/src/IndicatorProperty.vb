''' <summary>
''' The stored defaults of one indicator type, kept in ChartMaster.IndGrid under the type's name:
''' its parameter values in order, and up to four reference lines drawn on its panel.
''' </summary>
Public Class IndicatorProperty
    Public Name As String
    Public hasLines As Boolean
    Public haspanel As Boolean
    Public showYGrid As Boolean
    Public Line1 As Double
    Public Line2 As Double
    Public Line3 As Double
    Public Line4 As Double
    Public LineZero As Double
    ''' <summary>Parameter values, first parameter first; "close", "open", "#symbol" and "#volume" name series of the chart.</summary>
    Public Properties As New Queue
End Class
