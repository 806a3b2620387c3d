''' <summary>
''' Holds program-wide settings and helpers shared across the charting code, with public fields such
''' as the settings folder, user type and session key read by the methods here. LoadExtraSettings
''' copies on/off flags from the VB settings store into the Is... fields; the store is keyed by
''' UserType and IsOCLVersion, so both must be set before it is called. TemplateToXML writes a
''' Hashtable to a file as a DataSet with an Item table of Key/Value rows, and XMLtoHashTable reads
''' that shape back from an XML string. GetSKPage and GetSKPage1 fetch a URL with the PHPSK session
''' cookie and return either the body text or an error code string. The event methods raise module
''' events so that a caller such as the objects form can ask a chart, identified by its window
''' handle, to drop or refresh indicators.
''' </summary>
Module ChartMaster
#Region "Main Settings"
    Public TheServerPath As String
    Public SetFolder As String
    Public DataPath As String
    Public lang As String
    Public PHPSK As String
    Public UserType As String
    Public IsOCLVersion As Boolean
    Public IsExtraSettingsEnabled As Boolean = False
    Public IsTradingDisabled As Boolean = False
    Public IsWebDisabled As Boolean = False
    Public IsUpgradeDisabled As Boolean = False
    Public IsloginAuto As Boolean = False
    Public IsUserSwitchingEnabled As Boolean = False
    Sub LoadExtraSettings()
        ' Each flag is only ever switched to True here, so calling this again after a stored value
        ' changes back to 0 leaves the flag set. The application name joins UserType with
        ' IsOCLVersion, which a Boolean turns into "True" or "False", so each user type and
        ' variant has its own TradeOptions section. The stored text is compared with the number 1,
        ' so only a value that converts to 1 turns a flag on.
        If (GetSetting("NORVAREL" & UserType & IsOCLVersion, "TradeOptions", "isEnabled", "0")) = 1 Then IsExtraSettingsEnabled = True
        ' The five flags below are read only when the isEnabled switch is on; otherwise they keep
        ' their False defaults.
        If IsExtraSettingsEnabled Then
            If (GetSetting("NORVAREL" & UserType & IsOCLVersion, "TradeOptions", "TradeDisabled", "0")) = 1 Then IsTradingDisabled = True
            If (GetSetting("NORVAREL" & UserType & IsOCLVersion, "TradeOptions", "WebDisabled", "0")) = 1 Then IsWebDisabled = True
            If (GetSetting("NORVAREL" & UserType & IsOCLVersion, "TradeOptions", "UpgradeDisabled", "0")) = 1 Then IsUpgradeDisabled = True
            If (GetSetting("NORVAREL" & UserType & IsOCLVersion, "TradeOptions", "loginAuto", "0")) = 1 Then IsloginAuto = True
            If (GetSetting("NORVAREL" & UserType & IsOCLVersion, "TradeOptions", "UserSwitching", "0")) = 1 Then IsUserSwitchingEnabled = True
        End If
    End Sub
    ''' <summary>
    ''' Always returns Nothing. A failure, such as a Nothing value in the table (ToString throws)
    ''' or a folder that cannot be written, is passed on to the caller and nothing is saved.
    ''' </summary>
    Public Function TemplateToXML(ByVal ht As Hashtable, ByVal FileName As String)
        Try
            Dim sb As New System.Text.StringBuilder()
            Dim sw As New System.IO.StringWriter(sb)

            ' create and populate the DataSet and DataTable
            Dim ds As New DataSet("HashToXML")
            Dim dt As New DataTable("Item")
            dt.Columns.Add("Key")
            dt.Columns.Add("Value")
            ds.Tables.Add(dt)
            ' Every key and value is stored as its ToString text, so the original types are lost
            ' and XMLtoHashTable gives back text.
            For Each key As Object In ht.Keys
                dt.Rows.Add(key.ToString(), ht(key).ToString())
            Next
            sw.Close()
            ' SetFolder must end with a path separator, because the Templates subfolder name is
            ' appended directly; a file with the same name is overwritten.
            ds.WriteXml(SetFolder & "Templates\" & FileName)
            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region
#Region "Event Declarations"
    Public Delegate Sub GeneralDelegate1()
    Public Delegate Sub GeneralDelegate2(ByVal userid As String)
    Public Event frmNewMaster_MdiChildActivate()
    Public Structure DragItems
        Dim itemType As Integer
        Dim ItemName As String
        Dim ItemId As String
        Dim ItemObj As Object
    End Structure
    ''' <summary>
    ''' A single module-wide instance, so only one drag item is held at a time.
    ''' </summary>
    Public DrgItm As DragItems
#End Region

#Region "Events"
    ''' <summary>
    ''' Both events carry a window handle with the payload, so handlers receive which chart the
    ''' request is for.
    ''' </summary>
    Public Event RemoveTheseIndicators(ByVal indsToRemove As List(Of String), ByVal handle As IntPtr)
    Public Event RefreshIndicatorsOnChart(ByVal handle As IntPtr, ByVal indOnChart As HashTable)
    Public Sub RemoveTheIndicators(ByVal indsToRemove As List(Of String), ByVal handle As IntPtr)
        RaiseEvent RemoveTheseIndicators(indsToRemove, handle)
    End Sub
    Public Sub RefreshIndicators(ByVal handle As IntPtr, ByVal indOnChart As HashTable)
        RaiseEvent RefreshIndicatorsOnChart(handle, indOnChart)
    End Sub
    Public Event RefrshTemplates()
    Public Sub DoRefreshTemplates()
        RaiseEvent RefrshTemplates()
    End Sub
    Public Sub Logger(ByVal ControlName As String, ByVal DateOfOccuerance As DateTime, ByVal Description As String)
        Try
            Dim St As String
            St = "Control (   " & ControlName & ")  @ " & DateOfOccuerance.ToString & " : " & Description
        Catch ex As Exception
        End Try
    End Sub
#End Region
    Public IndGrid As New Hashtable
    Public MACDindicator1 As ModulusFE.StockChartX_IndicatorsParameters.IndicatorParameters

    Public MACDindicator2 As New ModulusFE.StockChartX_IndicatorsParameters.IndicatorParameters("MCAD")
    Public Hline As ModulusFE.LineStudies.LineStudy
    Public MACDSeriesName As String
    Public DtSymbols As New DataTable
    ''' <summary>
    ''' Removes every comma, e.g. "1,234,567" gives "1234567"; a Nothing input throws inside the Try
    ''' and gives an empty string.
    ''' </summary>
    Public Function StripCommas(ByVal StrIn As String) As String
        Dim s As String
        Try
            s = StrIn.Replace(",", "")
            Return s
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Reverses TemplateToXML and expects a table named Item with Key and Value columns. A repeated
    ''' key makes Hashtable.Add throw, and XML without an Item table makes the Rows lookup fail;
    ''' both errors reach the caller.
    ''' </summary>
    Public Function XMLtoHashTable(ByVal xmlStr As String) As HashTable
        Dim ht As New HashTable
        Dim strReader As New System.IO.StringReader(xmlStr)
        Dim ds As New DataSet

        ds.ReadXml(strReader)
        strReader.Close()
        strReader.Dispose()

        For Each dRow As DataRow In ds.Tables("Item").Rows
            ht.Add(dRow("Key"), dRow("Value"))
        Next

        strReader.Close()
        ds.Dispose()
        Return ht

    End Function
    ''' <summary>
    ''' Same request as GetSKPage, but with a 1000 ms timeout and no Accept-Encoding header; a gzip
    ''' reply is still decoded if the server sends one. When URL is Nothing the If body is skipped
    ''' and the function returns Nothing.
    ''' </summary>
    Public Function GetSKPage1(ByVal URL As String, Optional ByVal UseProxy As Boolean = False, Optional ByVal ProxyAddress As String = "", Optional ByVal ProxyPort As Integer = 0, Optional ByVal UserName As String = "", Optional ByVal PassWord As String = "", Optional ByVal Domain As String = "") As String
        Try
            Dim ResponseStr As String
            If Not IsNothing(URL) Then

                Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(URL)
                Try
                    ' A failure to add the session cookie is ignored, and the request goes out
                    ' without it.
                    request.Headers.Add(System.Net.HttpRequestHeader.Cookie, "PHPSESSID=" & PHPSK)

                Catch ex As Exception

                End Try

                request.Method = "GET"
                request.Timeout = 1000

                Dim response As System.Net.WebResponse = request.GetResponse()

                ' The lookup gives Nothing when the header is absent, which compares unequal to
                ' "gzip" and takes the plain branch.
                If response.Headers("Content-Encoding") = "gzip" Then
                    Try

                        Dim gZipSream As New UncompressedGzipResponse(response)
                        Dim dataStream As System.IO.Stream = gZipSream.GetResponseStream()

                        Dim reader As New System.IO.StreamReader(dataStream, System.Text.Encoding.GetEncoding(1256))

                        ResponseStr = reader.ReadToEnd()
                        reader.Close()
                    Catch ex As Exception
                        ResponseStr = "-1"
                    End Try
                Else
                    Dim dataStream As System.IO.Stream = response.GetResponseStream()
                    Dim reader As New System.IO.StreamReader(dataStream, System.Text.Encoding.GetEncoding(1256))

                    ResponseStr = reader.ReadToEnd()
                    reader.Close()

                End If
                response.Close()
                ' "-1" when gzip decoding fails.
                Return ResponseStr
            End If
        Catch ex As Net.WebException
            ' A 403 status gives "-2"; any other web error gives "-1".
            ' Exceptions other than WebException reach the caller.
            If TypeOf ex.Response Is Net.HttpWebResponse AndAlso CType(ex.Response, Net.HttpWebResponse).StatusCode = Net.HttpStatusCode.Forbidden Then
                Return "-2"
            Else
                Return "-1"
            End If
        End Try
    End Function
    ''' <summary>
    ''' Sends a GET with the PHPSK session cookie and asks for gzip; the body is decoded with code
    ''' page 1256 whether it is compressed or not. It returns the text, "-1" on a decode failure or
    ''' a non-403 web error, "-2" on 403, and Nothing if URL is Nothing. Exceptions other than
    ''' WebException reach the caller.
    ''' </summary>
    Public Function GetSKPage(ByVal URL As String, Optional ByVal UseProxy As Boolean = False, Optional ByVal ProxyAddress As String = "", Optional ByVal ProxyPort As Integer = 0, Optional ByVal UserName As String = "", Optional ByVal PassWord As String = "", Optional ByVal Domain As String = "") As String
        Try
            Dim ResponseStr As String
            If Not IsNothing(URL) Then

                Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(URL)

                Try
                    request.Headers.Add(System.Net.HttpRequestHeader.Cookie, "PHPSESSID=" & PHPSK)
                    request.Headers.Add(System.Net.HttpRequestHeader.AcceptEncoding, "gzip")


                Catch ex As Exception

                End Try
                request.Method = "GET"
                ' Timeout is in milliseconds, so this allows two minutes, against one second in
                ' GetSKPage1.
                request.Timeout = 120000

                Dim response As System.Net.WebResponse = request.GetResponse()

                If response.Headers("Content-Encoding") = "gzip" Then
                    Try

                        Dim gZipSream As New UncompressedGzipResponse(response)
                        Dim dataStream As System.IO.Stream = gZipSream.GetResponseStream()

                        Dim reader As New System.IO.StreamReader(dataStream, System.Text.Encoding.GetEncoding(1256))

                        ResponseStr = reader.ReadToEnd()
                        reader.Close()
                    Catch ex As Exception
                        ResponseStr = "-1"
                    End Try
                Else
                    Dim dataStream As System.IO.Stream = response.GetResponseStream()
                    Dim reader As New System.IO.StreamReader(dataStream, System.Text.Encoding.GetEncoding(1256))

                    ResponseStr = reader.ReadToEnd()
                    reader.Close()

                End If
                response.Close()
                Return ResponseStr
            End If
        Catch ex As Net.WebException
            ' A web error that carries an HTTP 403 Forbidden response returns "-2". Timeouts and
            ' failed name lookups, which have no HttpWebResponse, return "-1", as do other status
            ' codes.
            If TypeOf ex.Response Is Net.HttpWebResponse AndAlso CType(ex.Response, Net.HttpWebResponse).StatusCode = Net.HttpStatusCode.Forbidden Then
                Return "-2"
            Else
                Return "-1"
            End If
        End Try
    End Function
End Module
