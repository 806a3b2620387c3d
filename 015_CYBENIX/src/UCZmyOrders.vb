' Shows a filtered view of orders in a grid. An order appears only when its broker, investor,
' symbol and session match the key set by DefineMyKey, where "*" in a key field matches anything.
' FillInMyOrders seeds the grouped order list and VWAP inputs. OrderRowEventHandler, subscribed by
' addHandlers to the master connection's OrderRowEvent, adds, updates or inserts rows as events
' arrive. Both paths share AllOrderIDsExtentions to skip orders and extensions already handled.
' StartUpdate pairs with StopUpdate or CopyMainDataFirstTime to suspend and then resume grid
' layout and row synchronization, moving the work onto the grid's thread when needed.
Option Compare Text
Imports System.IO
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Public Class UCZmyOrders
    ''' <summary>
    ''' Filter key for this control. DefineMyKey copies fields into it rather than keeping the
    ''' caller's object.
    ''' </summary>
    Dim MyKEY As New clsOwners
    Dim objOrdersData As New OrdersData
    Public SourceCreated As Boolean = False
    ''' <summary>
    ''' Maps each order ID to the extension strings already applied. Once an ID is present, later
    ''' add and insert events for it are ignored.
    ''' </summary>
    Private AllOrderIDsExtentions As New Dictionary(Of String, List(Of String))
    ''' <summary>
    ''' Any exception while copying is swallowed, so a failing key can leave MyKEY partly updated.
    ''' </summary>
    Public Sub DefineMyKey(ByVal Key As clsOwners)
        Try
            MyKEY.BrokerName = Key.BrokerName
            MyKEY.InvestorID = Key.InvestorID
            MyKEY.Symbol = Key.Symbol
            MyKEY.IDMASession = Key.IDMASession
        Catch eSend As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Every one of the four fields must pass, either by equality or by "*" in MyKEY. Option
    ''' Compare Text makes these equality tests case-insensitive. For example, with Symbol "*" and
    ''' BrokerName "abc", an order from broker "ABC" with any symbol matches.
    ''' </summary>
    Private Function IsMyOrder(ByVal OrderKey As clsOwners) As Boolean
        Dim MyBull As Boolean = False
        If ((MyKEY.BrokerName = OrderKey.BrokerName) Or (MyKEY.BrokerName = "*")) And _
            ((MyKEY.InvestorID = OrderKey.InvestorID) Or (MyKEY.InvestorID = "*")) And _
            ((MyKEY.Symbol = OrderKey.Symbol) Or (MyKEY.Symbol = "*")) And _
            ((MyKEY.IDMASession = OrderKey.IDMASession) Or (MyKEY.IDMASession = "*")) Then
            MyBull = True
        End If
        Return MyBull
    End Function
    ''' <summary>
    ''' The flags are tested in order AddNewRow, UpdateExisting, InserRow, and only the first one
    ''' that is set is acted on.
    ''' </summary>
    Public Sub OrderRowEventHandler(ByVal Owners As clsOwners, ByVal FillRow As ExtentionValues, _
                                    ByVal ParentRow As Infragistics.Win.UltraWinDataSource.UltraDataRow)
        If IsMyOrder(Owners) Then

            If Owners.AddNewRow Then
                If Not AllOrderIDsExtentions.ContainsKey(Owners.OrderID) Then
                    Dim AllOrderExtentionsList As New List(Of String)
                    AllOrderExtentionsList.Add(Owners.OrderExtention)
                    AllOrderIDsExtentions.Add(Owners.OrderID, AllOrderExtentionsList)
                    ' Each grid change is bracketed by objOrdersData's StartUpdate and StopUpdate
                    ' calls.
                    objOrdersData.StartUpdate(zOrdersGrid)
                    objOrdersData.AddRow(ParentRow, Owners)
                    objOrdersData.StopUpdate(zOrdersGrid)
                End If

            ElseIf Owners.UpdateExisting Then
                ' Updates for an order ID that was never added or seeded are dropped.
                If AllOrderIDsExtentions.ContainsKey(Owners.OrderID) Then
                    Dim AllOrderExtentionsList As List(Of String) = AllOrderIDsExtentions(Owners.OrderID)
                    If Not IsNothing(AllOrderExtentionsList) Then
                        ' The update runs when its extension is new or when Val of it is 0. For
                        ' example, "3" applies once and a repeat "3" is skipped, while "0" applies
                        ' every time and is never recorded.
                        If AllOrderExtentionsList.Contains(Owners.OrderExtention) = False Or Val(Owners.OrderExtention) = 0 Then

                            If Not (Val(Owners.OrderExtention) = 0) Then
                                AllOrderExtentionsList.Add(Owners.OrderExtention)
                            End If
                            objOrdersData.StartUpdate(zOrdersGrid)
                            objOrdersData.UpdateExisting(ParentRow, Owners, FillRow)
                            objOrdersData.StopUpdate(zOrdersGrid)

                        End If
                    End If
                End If

            ElseIf Owners.InserRow Then
                ' Same duplicate guard as the add path, but the row is placed with InsertNewRow.
                If Not AllOrderIDsExtentions.ContainsKey(Owners.OrderID) Then
                    Dim AllOrderExtentionsList As New List(Of String)
                    AllOrderExtentionsList.Add(Owners.OrderExtention)
                    AllOrderIDsExtentions.Add(Owners.OrderID, AllOrderExtentionsList)
                    objOrdersData.StartUpdate(zOrdersGrid)
                    objOrdersData.InsertNewRow(ParentRow, Owners)
                    objOrdersData.StopUpdate(zOrdersGrid)
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Seeds state for one grouped order: its distinct extension strings, a (Filled, Avg) pair for
    ''' VWAP, and the row itself in zGroupedOrders. An ID already known is skipped entirely. Errors
    ''' are shown in a message box.
    ''' </summary>
    Public Sub FillInMyOrders(ByVal Row As GroupedOrders)
        Try
            If Not AllOrderIDsExtentions.ContainsKey(Row.OrderId) Then
                Dim AllOrderExtentionsList As New List(Of String)
                For Each ex As OrdersBand1 In Row.OrderExtentions
                    If Not AllOrderExtentionsList.Contains(ex.OrderExt) Then
                        AllOrderExtentionsList.Add(ex.OrderExt)
                    End If
                Next
                AllOrderIDsExtentions.Add(Row.OrderId, AllOrderExtentionsList)
                Dim VWAPInputValues As New KeyValuePair(Of Double, Double)(Row.Filled, Row.Avg)
                objOrdersData.AddToVWAP_Dictionary(Row.OrderId, VWAPInputValues)
                objOrdersData.zGroupedOrders.Add(Row)

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Friend Sub addHandlers()
        Try
            ' Removing before adding keeps a single subscription, so repeated calls do not make
            ' each event run the handler twice.
            RemoveHandler Master.objMasterAPIConnection.OrderRowEvent, AddressOf OrderRowEventHandler
            AddHandler Master.objMasterAPIConnection.OrderRowEvent, AddressOf OrderRowEventHandler
            objOrdersData.ApplyConditionalAppearnce(zOrdersGrid)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Prefixes each grouped order's MktTicket with its index and two spaces; index 2 with ticket
    ''' "T" becomes "2  T". Calling it again stacks further prefixes.
    ''' </summary>
    Public Sub test()
        Try
            zOrdersGrid.SuspendLayout()
            zOrdersGrid.SuspendRowSynchronization()
            For x As Integer = 0 To objOrdersData.zGroupedOrders.Count - 1
                objOrdersData.zGroupedOrders(x).MktTicket = CStr(x) & "  " & objOrdersData.zGroupedOrders(x).MktTicket
            Next
            zOrdersGrid.ResumeRowSynchronization()
            zOrdersGrid.ResumeLayout()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Binds the grid to objOrdersData's grouped data. Errors are ignored.
    ''' </summary>
    Public Sub Setup()
        Try

            objOrdersData.AttachGroupedDataGrid(zOrdersGrid)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads a data source from an XML file named after this control, in the DataSourceMine folder
    ''' under the working directory. If the file is missing, it is first written from the master
    ''' connection's UltraDataGrouped. When neither the file nor the connection exists, DS stays
    ''' Nothing and Nothing is returned.
    ''' </summary>
    Public Function GetEmptyDS() As Infragistics.Win.UltraWinDataSource.UltraDataSource

        Dim DS As Infragistics.Win.UltraWinDataSource.UltraDataSource
        Directory.CreateDirectory("DataSourceMine")
        If Not File.Exists("DataSourceMine\" & Me.Name & "NewUltraDataGroupedSet.xml") Then
            If Not objMasterAPIConnection Is Nothing Then
                objMasterAPIConnection.UltraDataGrouped.SaveAsXml("DataSourceMine\" & Me.Name & "NewUltraDataGroupedSet.xml", False)
                DS = New Infragistics.Win.UltraWinDataSource.UltraDataSource
                DS.LoadFromXml("DataSourceMine\" & Me.Name & "NewUltraDataGroupedSet.xml")
                If Not DS Is Nothing Then
                    ' SourceCreated lets Setup_old skip rebuilding the source on later calls.
                    SourceCreated = True
                End If
            End If

        Else
            DS = New Infragistics.Win.UltraWinDataSource.UltraDataSource
            DS.LoadFromXml("DataSourceMine\" & Me.Name & "NewUltraDataGroupedSet.xml")
            If Not DS Is Nothing Then
                SourceCreated = True
            End If
        End If
        Return DS

    End Function
    Public Sub StartUpdate()
        Try
            ' Off the UI thread, this re-invokes itself synchronously on the grid's thread. The
            ' suspension must later be undone by StopUpdate or CopyMainDataFirstTime.
            If zOrdersGrid.InvokeRequired = True Then
                zOrdersGrid.Invoke(New Definitions.GeneralDelegate(AddressOf StartUpdate))
            Else

                zOrdersGrid.SuspendLayout()
                zOrdersGrid.SuspendRowSynchronization()

            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds the data source once, guarded by SourceCreated, then applies the saved layout file if
    ''' present. It loads the appearance collection from a memory copy, autosizes the columns, and
    ''' then loads the full layout from the file.
    ''' </summary>
    Public Sub Setup_old()
        Try

            Dim mmoLayout As MemoryStream

            If SourceCreated = False Then
                Dim DS As Infragistics.Win.UltraWinDataSource.UltraDataSource = GetEmptyDS()
                If Not DS Is Nothing Then
                    objOrdersData.NewUltraDataGrouped = DS
                    zOrdersGrid.DataSource = objOrdersData.NewUltraDataGrouped
                Else
                    Exit Sub
                End If

            End If

            mmoLayout = New MemoryStream
            If File.Exists(MyDataPath & "GMOLOEX.21.norvarelIgroupMasterEn") Then
                Using stream3 As FileStream = File.OpenRead(MyDataPath & "GMOLOEX.21.norvarelIgroupMasterEn")
                    mmoLayout.SetLength(stream3.Length)
                    ' Reads the whole file straight into the MemoryStream's buffer, which
                    ' SetLength has already sized to the file length.
                    stream3.Read(mmoLayout.GetBuffer, 0, CType(Fix(stream3.Length), Integer))
                End Using
                zOrdersGrid.DisplayLayout.Load(mmoLayout, PropertyCategories.AppearanceCollection)
                zOrdersGrid.DisplayLayout.PerformAutoResizeColumns(False, PerformAutoSizeType.None, AutoResizeColumnWidthOptions.All)
                zOrdersGrid.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows, True)
                zOrdersGrid.DisplayLayout.Load(MyDataPath & "GMOLOEX.21.norvarelIgroupMasterEn")
                zOrdersGrid.Refresh()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Resumes the grid only when the connection exists, is not disposed, has grouped data and has
    ''' finished its first call. Otherwise it exits and the grid stays suspended.
    ''' </summary>
    Public Sub CopyMainDataFirstTime()
        Try

            If IsNothing(objMasterAPIConnection) Or objMasterAPIConnection.IsDisposed Then Exit Sub
            If IsNothing(objMasterAPIConnection.UltraDataGrouped) Then Exit Sub
            If objMasterAPIConnection.firstcallDone = False Then Exit Sub
            If zOrdersGrid.InvokeRequired = True Then
                zOrdersGrid.Invoke(New Definitions.GeneralDelegate(AddressOf CopyMainDataFirstTime))
            Else
                zOrdersGrid.ResumeRowSynchronization()
                zOrdersGrid.ResumeLayout()

            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebinds the grid each time a child control is added to this control.
    ''' </summary>
    Private Async Sub UCZmyOrders_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        Try
            objOrdersData.AttachGroupedDataGrid(zOrdersGrid)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same guards as CopyMainDataFirstTime except the firstcallDone check, then resumes
    ''' the grid on its own thread.
    ''' </summary>
    Public Async Sub StopUpdate()
        Try

            If IsNothing(objMasterAPIConnection) Or objMasterAPIConnection.IsDisposed Then Exit Sub
            If IsNothing(objMasterAPIConnection.UltraDataGrouped) Then Exit Sub
            If zOrdersGrid.InvokeRequired = True Then
                zOrdersGrid.Invoke(New Definitions.GeneralDelegate(AddressOf StopUpdate))
            Else

                zOrdersGrid.ResumeRowSynchronization()
                zOrdersGrid.ResumeLayout()

            End If
        Catch ex As Exception
        End Try


    End Sub

End Class
End Namespace
