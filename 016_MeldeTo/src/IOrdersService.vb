' Hosts a second WCF contract in this program. OrderService.OpenFullQ passes each incoming string
' except a ping to Master.loadfrm. Any exception is shown to the local user in a message box
' instead of going back to the caller.
Option Compare Text
Imports System.ServiceModel

<ServiceContract()>
Public Interface IOrdersService2
#Region "Readers"
    <OperationContract()>
    Function GetData(ByVal Symbol As String, userid As String) As Byte()

    <OperationContract()>
    Sub OpenFullQ(str As String)

#End Region

End Interface


Public Class OrderService
    Implements IOrdersService2

    Private myOrder As New System.Collections.Generic.List(Of ZalriVio.Orders)

    Public Function GetData(ByVal Symbol As String, userid As String) As Byte() Implements IOrdersService2.GetData

    End Function
    Public Sub OpenFullQ(str As String) Implements IOrdersService2.OpenFullQ
        Try
            ' Because of Option Compare Text, "ping" in any letter case counts as a probe and
            ' returns without loading anything.
            If str = "PING" Then Return
            Master.loadfrm(str)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

End Class
