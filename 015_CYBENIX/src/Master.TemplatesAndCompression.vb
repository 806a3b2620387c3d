' Builds watchlist display templates from hashtables of stored string settings, copies hashtables
' into key-sorted views, gzip-compresses and decompresses template files, and reacts when the
' active user ID changes. HashToWLTemplate parses color strings with the Color type converter
' after changing the calling thread's culture, and that change stays on the thread after it
' returns. WLCompress writes a ".WLX" file and WLDecompress writes a ".WLT" file beside the
' source. Most methods swallow exceptions, so a failure yields no output or a default return value
' rather than an error. Option Compare Text makes every string "=" and "<>" in this file
' case-insensitive.
Option Compare Text
Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.Remoting
Imports System.ServiceModel
Imports System.Threading
Imports System.Windows
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Windows.Media.Animation
Imports CookComputing.XmlRpc
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinToolbars
Imports ModulusFE.SocketAPI
Imports Telerik.WinControls.UI
Imports WindowsProgressRingSample
Imports CYBENIX.ModulusFE
Imports CYBENIX.Cybenix
Imports UltraProgressBar = Infragistics.Win.UltraWinProgressBar.UltraProgressBar
Namespace CYBENIX
Partial Module Master
    Public Function HashToWLTemplate(myTemplate As Hashtable) As WLTemplates

        Try
            ' The Aquamarine value is only used to obtain a Color type converter. That converter
            ' then parses each stored color string below.
            Dim clr As System.Drawing.Color = System.Drawing.Color.Aquamarine
            Dim TypeDesc As ComponentModel.TypeConverter
            TypeDesc = ComponentModel.TypeDescriptor.GetConverter(clr)
            '-------------------
            Dim ci As CultureInfo
            ' ConvertFromString parses with the thread's current culture, so the culture is set
            ' before any color is read.
            ci = New CultureInfo("en-US", False)

            'pick culture info for ex. en-US

            Dim ctClone As CultureInfo = ci.Clone 'make copy of it (create new instance)

            ctClone.DateTimeFormat.AMDesignator = "a.m." 'chnge AM designator

            ctClone.DateTimeFormat.DateSeparator = "/"
            ctClone.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            ctClone.NumberFormat.CurrencySymbol = "$"
            ' With four decimal digits, "N" formatting on this thread shows 1.5 as "1.5000".
            ctClone.NumberFormat.NumberDecimalDigits = 4
            'pass copy of CultureInfo to current thread
            System.Threading.Thread.CurrentThread.CurrentCulture = ctClone
            Dim localWLTemplate As New WLTemplates
            With localWLTemplate
                ' Hashtable.Item returns Nothing for a missing key. An exception in any unguarded
                ' assignment jumps to the outer Catch, so the function returns its default value
                ' instead of a template.
                .PTemplateName = myTemplate.Item("TemplateName")
                .PRowBackground = TypeDesc.ConvertFromString(myTemplate.Item("RowBackground"))
                .PRowForeColor = TypeDesc.ConvertFromString(myTemplate.Item("RowForeColor"))
                .PRowAlternativeBackground = TypeDesc.ConvertFromString(myTemplate.Item("RowAlternativeBackground"))
                .PBlinkingUpBackColor = TypeDesc.ConvertFromString(myTemplate.Item("BlinkingUpBackColor"))
                .PBlinkingDownBackColor = TypeDesc.ConvertFromString(myTemplate.Item("BlinkingDownBackColor"))
                .PBlinkingUpForeColor = TypeDesc.ConvertFromString(myTemplate.Item("BlinkingUpForeColor"))
                .PBlinkingDownForeColor = TypeDesc.ConvertFromString(myTemplate.Item("BlinkingDownForeColor"))
                .PRowNoChangeForeColor = TypeDesc.ConvertFromString(myTemplate.Item("RowNoChangeForeColor"))
                .PBidBackColor = TypeDesc.ConvertFromString(myTemplate.Item("BidBackColor"))
                .PBidVolBackColor = TypeDesc.ConvertFromString(myTemplate.Item("BidVolBackColor"))
                .PAskBackColor = TypeDesc.ConvertFromString(myTemplate.Item("AskBackColor"))
                .PAskVolBackColor = TypeDesc.ConvertFromString(myTemplate.Item("AskVolBackColor"))
                .PHighLowBackColor = TypeDesc.ConvertFromString(myTemplate.Item("HighLowBackColor"))
                .AreaBehindGrid = TypeDesc.ConvertFromString(myTemplate.Item("AreaBehindGrid"))
                .AreaBehindGrid2 = TypeDesc.ConvertFromString(myTemplate.Item("AreaBehindGrid2"))
                .PWLFontName = myTemplate.Item("WLFontName")
                ' Val reads only the leading number and ignores culture. For example, "12abc"
                ' gives 12 and "" gives 0.
                .PWLFontSize = Val(myTemplate.Item("WLFontSize"))
                .BorderStyle = Val(myTemplate.Item("BorderStyle"))
                .SystemStyle = myTemplate("SystemStyle")
                .ImageName = myTemplate("ImageName")
                ' Under Option Compare Text, "bloomberg" and "BLOOMBERG" are also mapped to
                ' "Gold".
                If myTemplate.Item("MenuTheme") = "Bloomberg" Then
                    .MenuTheme = "Gold"
                Else
                    .MenuTheme = myTemplate.Item("MenuTheme")
                End If

                ' These two colors have their own Try. If parsing fails, they stay unset, but the
                ' rest of the template, already assigned, is still returned.
                Try
                    .PValueBackColor = TypeDesc.ConvertFromString(myTemplate.Item("ValueBackColor"))
                    .PVolumeBackColor = TypeDesc.ConvertFromString(myTemplate.Item("VolumeBackColor"))
                Catch ex As Exception

                End Try


                ' An absent key defaults to False. A present value is converted late-bound, so the
                ' string "True" also works.
                If myTemplate.ContainsKey("IsBidAsk") Then
                    .IsBidAskHaveDiffrentColor = myTemplate.Item("IsBidAsk")
                Else
                    .IsBidAskHaveDiffrentColor = False
                End If

                If myTemplate.ContainsKey("IsSwitchBlinkingBackColor") Then
                    .IsSwitchBlinkingModeON = myTemplate.Item("IsSwitchBlinkingBackColor")
                Else
                    .IsSwitchBlinkingModeON = False
                End If
            End With
            Return localWLTemplate
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Each hashtable entry becomes a row in a two-column table. The columns have no type given, so
    ''' they hold strings, and the sort is textual: key "10" sorts before "9". Any exception returns
    ''' Nothing.
    ''' </summary>
    Public Function SortHashtable(ByVal oHash As Hashtable) As DataView

        Try
            Dim myDataTable As New DataTable
            myDataTable.Columns.Add(New DataColumn("key"))
            myDataTable.Columns.Add(New DataColumn("value"))

            For Each item As DictionaryEntry In oHash
                Dim row As DataRow = myDataTable.NewRow
                row("key") = item.Key
                row("value") = item.Value
                myDataTable.Rows.Add(row)
            Next

            Dim dvList As New DataView(myDataTable)
            dvList.Sort = "key ASC"
            Return dvList
        Catch ex As Exception

        End Try
    End Function
#Region "Compress"

    ''' <summary>
    ''' The output name removes the last four characters of the full path and adds ".WLX". For
    ''' example, "C:\T\Blue.WLT" becomes "C:\T\Blue.WLX", which assumes a dot plus three-letter
    ''' extension. The source is opened before the hidden and ".gz" checks, so skipped files are
    ''' still opened and closed.
    ''' </summary>
    Public Sub WLCompress(fi As IO.FileInfo)

        ' Get the stream of the source file.
        Try
            Using inFile = fi.OpenRead()
                'Prevent compressing hidden and 
                'already compressed files.
                If (File.GetAttributes(fi.FullName) _
                    And FileAttributes.Hidden) <> FileAttributes.Hidden _
                    And fi.Extension <> ".gz" Then
                    ' Create the compressed file.
                    Using outFile As FileStream =
                             File.Create(fi.FullName.Remove(fi.FullName.Length - 4, 4) + ".WLX")
                        ' Disposing the GZipStream before outFile flushes the gzip footer into the
                        ' file.
                        Using Compress As New GZipStream(outFile,
                            CompressionMode.Compress)
                            ' Copy the source file into 
                            ' the compression stream.
                            inFile.CopyTo(Compress)

                        End Using
                    End Using
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub
    Public Sub WLDecompress(fi As IO.FileInfo)
        ' Get the stream of the source file.
        Try
            Using inFile = fi.OpenRead()
                ' Get original file name without its extension, for example
                ' "report.doc" from report.doc.gz.
                Dim curFile As String = fi.FullName
                ' The whole extension is stripped and ".WLT" is added, so "Blue.WLX" becomes
                ' "Blue.WLT". File.Create overwrites any existing file of that name.
                Dim origName As String = curFile.Remove(
                                                     curFile.Length - fi.Extension.Length)

                'Create the decompressed file.
                Using outFile As FileStream = File.Create(origName + ".WLT")
                    Using Decompress As New GZipStream(inFile,
                            CompressionMode.Decompress)
                        ' Copy the decompression stream 
                        ' into the output file.
                        Decompress.CopyTo(outFile)

                    End Using
                End Using
            End Using
        Catch ex As Exception

        End Try
    End Sub

#End Region
    Private Sub myweb_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles myweb.DocumentCompleted
        ' Sets downloaddone each time the browser reports a completed document.
        downloaddone = True
    End Sub
    ''' <summary>
    ''' Counts activations per trimmed user ID in UserActive. On first sight of an ID, it starts
    ''' userIDChanged on a new thread with that ID. On later sightings, it forces a
    ''' consolidated-data raise instead. Nothing runs once isClosed is set.
    ''' </summary>
    Public Sub userchanged(ByVal uid As String, Optional ByVal withoutfocuse As Boolean = True)
        Try
            If isClosed Then Exit Sub
            Try
                Dim no As String
                no = Trim(uid)


                ' no is already trimmed, so the same key is used for the lookup, the increment and
                ' the add.
                If UserActive.ContainsKey(Trim(no)) Then
                    UserActive(no) += 1
                    objMasterAPIConnection.ForcRaiseConsolData()
                Else
                    UserActive.Add(Trim(no), 1)
                    Dim t As New System.Threading.Thread(AddressOf userIDChanged)
                    t.Start(no)
                End If
                ' Each call pushes these three check times one minute later.
                LastBalanceCheckTime = LastBalanceCheckTime.AddMinutes(1)
                LastusernameCheckTime = LastusernameCheckTime.AddMinutes(1)
                LastSubCheckTime = LastSubCheckTime.AddMinutes(1)
                ' The comparison is case-insensitive, and the untrimmed uid is passed.
                If UserType = "client" Then
                    objMasterAPIConnection.doallchecks(uid, True)
                End If

            Catch ex As Exception
                ' Errors are logged with message and stack trace rather than rethrown.
                Logger("Consol: TxtID Search Function   ", Now, ex.Message & "|" & ex.StackTrace)
            End Try
        Catch ex As Exception

        End Try
    End Sub

    Public Sub CallNewChildOfMultiOrderAdded(IDMASession As String)

    End Sub

    Private Function SetOldParentOrdersData() As Task(Of String)
        Try
            ' ToList takes the IDs before the target lists are cleared. The "CXL Req" match
            ' ignores case under Option Compare Text.
            Dim CXLReqOrderIDs As Object = MultiOrdersListDS.Where(Function(item) item.CXLReq = "CXL Req").Select(Function(item) item.ID).ToList()
            ' MultiOrdersWithCXLReq is rebuilt from scratch on every call, so it holds only orders
            ' currently marked for cancel request.
            MultiOrdersWithCXLReq.Clear()
            For Each orderID As String In CXLReqOrderIDs
                MultiOrdersWithCXLReq.Add(orderID)
            Next
            Dim AllOrderIDs As Object = MultiOrdersListDS.Select(Function(item) item.ID).ToList()
            ' OldMultiOrders receives a snapshot of every current multi-order ID, replacing the
            ' previous snapshot.
            OldMultiOrders.Clear()
            For Each orderID As String In AllOrderIDs
                OldMultiOrders.Add(orderID)
            Next
        Catch ex As Exception

        End Try
    End Function
End Module

End Namespace
