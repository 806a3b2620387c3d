' Declares two plain data holders for order records: clsOwners carries owner and routing fields
' plus three Boolean flags, and ExtentionValues keeps each order attribute as a string.
Namespace CYBENIX
Public Class clsOwners

    Public OrderID As String
    Public OrderExtention As String
    Public BrokerName As String
    Public InvestorID As String
    Public Symbol As String
    Public IDMASession As String
    ''' <summary>
    ''' All three flags start False, so a new instance has none set until a caller chooses one.
    ''' </summary>
    Public UpdateExisting As Boolean = False
    Public AddNewRow As Boolean = False
    Public InserRow As Boolean = False
    Public MktOrdID As String
End Class
  ''' <summary>
  ''' Quantity, Price and Date are strings too, so callers must parse them before any arithmetic or
  ''' comparison.
  ''' </summary>
  Public Class ExtentionValues
    Public OrderID As String
    Public OrderExt As String
    Public Quantity As String
    Public Price As String
    Public Status As String
    Public Cancellable As String
    Public Resubmittable As String
    Public EditHistory As String
    Public Rejected As String
    Public Suspendable As String
    Public Filled As String
    Public [Date] As String
    Public MktTicket As String
    Public Limit As String
End Class
End Namespace
