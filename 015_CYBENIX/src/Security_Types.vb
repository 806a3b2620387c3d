' Plain record holding a security type's id and expiry id alongside its description.
Namespace CYBENIX
Public Class Security_Types
    Public Sec_Type_id As Integer
    Public expir_ID As Integer
    Public Sec_Type_Desc As String
End Class
End Namespace
