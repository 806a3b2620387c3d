''' <summary>
''' Plain data classes nest into one message shape: RootObject holds a type, an integer key and a
''' Msg, whose Symbol list entries each carry a code, a message and a Fields set of quote values.
''' </summary>
Public Class Fields
    ''' <summary>
    ''' Every quote value is a String, so callers must parse numbers themselves.
    ''' </summary>
    Public Property OPEN As String
    Public Property HIGH As String
    Public Property LOW As String
    Public Property LAST As String
    Public Property PREV As String
    Public Property VOLUME As String
    Public Property TRADE_SIZE As String
    Public Property EXCHANGE As String
    Public Property BID As String
    Public Property BID_SIZE As String
    Public Property ASK As String
    Public Property ASK_SIZE As String
    Public Property DESCRIPTION As String
End Class

Public Class Symbol

    Public Property symbol As String
    Public Property code As String
    Public Property fields As Fields
    Public Property message As String

End Class

Public Class Msg

    ''' <summary>
    ''' Has no initializer, so it stays Nothing until assigned.
    ''' </summary>
    Public Property symbols As List(Of Symbol)

End Class

Public Class RootObject

    Public Property msgType As String
    Public Property key As Integer
    Public Property msg As Msg

End Class
