' The file downloader that the upgrade windows use (014 frmUpgrade, 015 frmXUpgrade): it fetches a
' URL into a local file on the calling thread and raises its size, progress, end or failure as it goes.
Namespace Global.CYBENIX
    Public Class WebFileDownloader
        Public Event FileDownloadSizeObtained(ByVal iFileSize As Long)
        Public Event AmountDownloadedChanged(ByVal iNewProgress As Long)
        Public Event FileDownloadComplete()
        Public Event FileDownloadFailed(ByVal ex As Exception)

        Private _Killed As Boolean

        Public Function DownloadFileWithProgress(ByVal URL As String, ByVal Location As String) As Boolean
            Dim FS As IO.FileStream = Nothing
            Try
                Using Response As Net.WebResponse = Net.WebRequest.Create(URL).GetResponse()
                    RaiseEvent FileDownloadSizeObtained(Response.ContentLength)
                    FS = New IO.FileStream(Location, IO.FileMode.Create, IO.FileAccess.Write)
                    Using Remote As IO.Stream = Response.GetResponseStream()
                        Dim Buffer(8191) As Byte
                        Dim Total As Long = 0
                        Do While Not _Killed
                            Dim Count As Integer = Remote.Read(Buffer, 0, Buffer.Length)
                            If Count = 0 Then Exit Do
                            FS.Write(Buffer, 0, Count)
                            Total += Count
                            RaiseEvent AmountDownloadedChanged(Total)
                        Loop
                    End Using
                End Using
                FS.Close()
                If _Killed Then Return False
                RaiseEvent FileDownloadComplete()
                Return True
            Catch ex As Exception
                If FS IsNot Nothing Then FS.Close()
                RaiseEvent FileDownloadFailed(ex)
                Return False
            End Try
        End Function

        ''' <summary>Stops a running download after its current block and lets go of the file.</summary>
        Public Sub KilDownload()
            _Killed = True
        End Sub

        Public Shared Function FormatFileSize(ByVal Size As Long) As String
            If Size < 1024 Then Return Size & " bytes"
            If Size < 1024L * 1024 Then Return (Size / 1024).ToString("0.00") & " KB"
            If Size < 1024L * 1024 * 1024 Then Return (Size / (1024 * 1024)).ToString("0.00") & " MB"
            Return (Size / (1024L * 1024 * 1024)).ToString("0.00") & " GB"
        End Function
    End Class
End Namespace
