Imports System.Collections.Concurrent

Namespace CYBENIX
Partial Module Master
    ''' <summary>
    ''' One server page request of GetSKPage and GetSKPageOnlyForCach. The fetch itself is done by
    ''' SKPageRequest and SKPageCacheRequest, which send the session cookie, undo gzip or deflate,
    ''' keep the page in the cache and handle an invalid session.
    ''' </summary>
    Friend NotInheritable Class GetServerFunction
        Public myurl As String
        Public mytimestamp As Integer
        Public mycacheforUsers As Boolean
        Public myUseCach As Boolean

        ''' <summary>Fetches the page (with mytimestamp as the time-out) and returns its text.</summary>
        Public Function GetThePage() As String
            Dim rq As New SKPageRequest With {.JustGet = myurl, .DefultTimeOut = mytimestamp, .InUI = False}
            Return rq.GetSKPage()
        End Function

        ''' <summary>Fetches the page only to keep it in the cache when myUseCach is set.</summary>
        Public Function GetThePageOnlyForCach() As String
            Dim rq As New SKPageCacheRequest With {.JustGet = myurl, .TimeOut = mytimestamp, .AddToCashing = myUseCach, .InUI = False}
            Return rq.GetSKPageOnlyForCach()
        End Function

        ''' <summary>Fetches the page again into the cache, for the next caller of the same address.</summary>
        Public Sub addUrlToDic()
            Dim rq As New SKPageCacheRequest With {.JustGet = myurl, .TimeOut = mytimestamp, .AddToCashing = True, .InUI = False}
            rq.GetSKPageOnlyForCach()
        End Sub
    End Class

    ''' <summary>One request of GetSKPageAsync: the address, its time-out and the task it completes.</summary>
    Friend NotInheritable Class RestServerFunction
        Public myurl As String
        Public mytimestamp As Integer
        Public TaskCompletionSource1 As TaskCompletionSource(Of String)
    End Class

    ''' <summary>One start of the data server by Start_DataServerAsync: its task completes once Start_DataServer returns.</summary>
    Friend NotInheritable Class Start_DataServerFunction
        Public TaskCompletionSource1 As TaskCompletionSource(Of String)

        Public Function Start_DataServer() As Object
            Try
                Master.Start_DataServer()
                TaskCompletionSource1.SetResult("OK")
            Catch ex As Exception
                TaskCompletionSource1.SetException(ex)
            End Try
            Return Nothing
        End Function
    End Class
End Module
End Namespace

Namespace CYBENIX.CachingObjects
    ''' <summary>
    ''' The pages kept in memory by address for GetSKPage(UseCach:=True): each fetch keeps its latest
    ''' copy (AddItem from the request threads, AddUItem from the UI path) and GetItem gives Nothing
    ''' for an address not kept.
    ''' </summary>
    Public NotInheritable Class GlobalCachingProvider
        Private Shared ReadOnly _instance As New GlobalCachingProvider
        Private ReadOnly items As New ConcurrentDictionary(Of String, Object)(StringComparer.Ordinal)

        Public Shared ReadOnly Property Instance As GlobalCachingProvider
            Get
                Return _instance
            End Get
        End Property

        Public Function GetItem(ByVal key As String) As Object
            Dim value As Object = Nothing
            If key IsNot Nothing AndAlso items.TryGetValue(key, value) Then Return value
            Return Nothing
        End Function

        Public Sub AddItem(ByVal key As String, ByVal value As Object)
            If key Is Nothing OrElse value Is Nothing Then Exit Sub
            items(key) = value
        End Sub

        Public Sub AddUItem(ByVal key As String, ByVal value As Object)
            If key Is Nothing OrElse value Is Nothing Then Exit Sub
            items(key) = value
        End Sub

        Public Sub RemoveItem(ByVal key As String)
            Dim old As Object = Nothing
            If key IsNot Nothing Then items.TryRemove(key, old)
        End Sub
    End Class
End Namespace
