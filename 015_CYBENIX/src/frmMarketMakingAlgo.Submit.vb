' Turns the bid and ask grids of the market-making form into one request of string fields and
' hands it to SendParam on a background thread. One click handler drives the whole path: it guards
' on isClosed, reads RiskCheckFailed and RiskCheckMessage right after calling VerifyOrder,
' confirms with the user, then walks the first five rows of iGridBid and iGridAsk. Each row
' becomes six keys under data[level][side], where level is the grid row index plus one and side is
' 1 for bids and 2 for asks. Absent rows are padded with zeros, so every completed build has the
' same key set. After the send finishes, the shared msg field is checked for two known phrases.
Namespace CYBENIX
Partial Public Class frmMarketMakingAlgo
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Validates the ticket, asks for confirmation, then sends all five bid and five ask levels as
    ''' one request. Any exception ends the handler with its message shown and nothing sent. The Finally
    ''' block re-enables the button on every path, including each early Exit Sub.
    ''' </summary>
    Private Async Sub BtnSubmit_Click(sender As Object, e As EventArgs) Handles BtnSubmit.Click
        Try
            ' The button is disabled before any check so that a second click cannot start another
            ' send while this one is awaiting. Because the handler is Async Sub, the form keeps
            ' processing messages, clicks included, during the Await.
            Me.BtnSubmit.Enabled = False
            ' A form that is already closed stops here, with nothing validated or sent.
            If isClosed Then
                Exit Sub
            End If

            ' RiskCheckFailed and RiskCheckMessage are read immediately after this call, so it
            ' must stay ahead of the test below.
            VerifyOrder()
            ' On failure the box lists RiskCheckMessage under a fixed heading, and the handler
            ' returns without asking for confirmation or building anything.
            If RiskCheckFailed = True Then
                MessageBox.Show(Me, "Please fix the following issues to be able to trade." & Environment.NewLine & Environment.NewLine & RiskCheckMessage, "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End If

            ' Only an explicit No returns here; Yes falls through to building the request.
            If MessageBox.Show(Me, "Are you sure you want to send your request?.", "Send Request", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

            ' Keys are added with Dictionary.Add, which throws on a duplicate key, so each key
            ' below must be added exactly once on every path. Any such exception lands in the
            ' Catch, and nothing is sent.
            Dim lst As Dictionary(Of String, String)
            lst = New Dictionary(Of String, String)
            ' Seven header fields come first, and SubUserID, CustodianID and InstructionID are
            ' fixed values. With six keys for each of the ten levels, the finished dictionary
            ' holds 7 + 60 = 67 entries.
            lst.Add("TickerID", myTickerID)
            lst.Add("UserID", mySelectedUser)
            lst.Add("SubUserID", "0")
            lst.Add("BrokerUserID", BrokerNameVsID(UserName.ToLower))
            lst.Add("CustodianID", "0")
            lst.Add("InstructionID", "-1")
            lst.Add("ConcealedOrderID", MultiOrderID)
            Dim B As String
            ' Gd points at the bid grid for the five bid levels and is later pointed at the ask
            ' grid. The same cell names (Price, Volume, OrderID, Status, Cancel, NewPrice,
            ' NewVolume) must therefore exist on both grids.
            Dim Gd As Infragistics.Win.UltraWinGrid.UltraGrid = iGridBid
            ' Rows.Count - 1 >= 0 holds when the grid has at least one row. Grid row index 0 maps
            ' to level 1, giving keys data[1][1][...], where the second index 1 marks the bid
            ' side.
            If Gd.Rows.Count - 1 >= 0 Then
                Dim G As Infragistics.Win.UltraWinGrid.UltraGridRow = Gd.Rows(0)
                ' B starts at "0" and is overwritten by whichever branch below applies. It is then
                ' written once as BidAction.
                B = "0"
                ' Only a Nothing cell value becomes "0"; any other value, DBNull included, is sent
                ' as its ToString passed through NoCommas. Price and volume are sent this way
                ' whatever action is chosen.
                lst.Add("data[1][1][BidPrice]", If(IsNothing(G.Cells("Price").Value), "0", NoCommas(G.Cells("Price").Value.ToString)))
                lst.Add("data[1][1][BidVolume]", If(IsNothing(G.Cells("Volume").Value), "0", NoCommas(G.Cells("Volume").Value.ToString)))

                ' A row counts as carrying an existing order only when OrderID is positive and
                ' Status is non-empty. VB's And evaluates both operands, so Status is read even
                ' when OrderID is zero.
                If Val(G.Cells("OrderID").Value) > 0 And G.Cells("Status").Value.ToString.Length > 0 Then
                    ' Cancel is converted to Boolean implicitly. When it is false, an existing
                    ' order gets action "0" with a zero order id and zero replacement fields.
                    If G.Cells("Cancel").Value Then
                        ' With Cancel set, a positive NewPrice and a positive NewVolume give
                        ' action "2", and both replacement values are sent with the order id. If
                        ' either Val result is zero or less, the action is "-1" with zero
                        ' replacement fields. Example: NewPrice 10.5 with NewVolume 0 gives "-1".
                        If Val(NoCommas(G.Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(G.Cells("NewVolume").Value.ToString)) > 0 Then
                            B = "2"
                            ' The OrderID cell value goes into the String-valued dictionary
                            ' through implicit conversion.
                            lst.Add("data[1][1][BidOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[1][1][NewBid]", NoCommas(G.Cells("NewPrice").Value.ToString))
                            lst.Add("data[1][1][NewBidVolume]", NoCommas(G.Cells("NewVolume").Value.ToString))
                        Else
                            B = "-1"
                            lst.Add("data[1][1][BidOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[1][1][NewBid]", "0")
                            lst.Add("data[1][1][NewBidVolume]", "0")
                        End If
                    Else
                        B = "0"
                        lst.Add("data[1][1][BidOrderID]", "0")
                        lst.Add("data[1][1][NewBid]", "0")
                        lst.Add("data[1][1][NewBidVolume]", "0")
                    End If
                Else
                    ' For a row without an existing order, action "1" needs both Price and Volume
                    ' to be positive. Convert.ToString turns Nothing or DBNull into an empty
                    ' string, and Val of that is 0, so a blank cell yields action "0". Example:
                    ' Price 12 with Volume empty gives "0".
                    If Val(NoCommas(Convert.ToString(G.Cells("Price").Value))) > 0 And Val(NoCommas(Convert.ToString(G.Cells("Volume").Value))) > 0 Then
                        B = "1"
                        lst.Add("data[1][1][BidOrderID]", "0")
                    Else
                        B = "0"
                        lst.Add("data[1][1][BidOrderID]", "0")
                    End If

                    ' These two keys follow the inner If so that both of its branches share them.
                    ' BidOrderID is "0" on either branch.
                    lst.Add("data[1][1][NewBid]", "0")
                    lst.Add("data[1][1][NewBidVolume]", "0")
                End If
                ' BidAction is added last for the level, once the branch has settled B.
                lst.Add("data[1][1][BidAction]", B)
                G = Nothing
            Else
                ' An absent row still contributes all six level keys as "0", so the request's
                ' shape does not depend on how many rows the grid has. Example: a grid with three
                ' rows fills levels 1 to 3 from rows 0 to 2 and pads levels 4 and 5.
                lst.Add("data[1][1][BidPrice]", "0")
                lst.Add("data[1][1][BidVolume]", "0")
                lst.Add("data[1][1][BidOrderID]", "0")
                lst.Add("data[1][1][BidAction]", "0")
                lst.Add("data[1][1][NewBid]", "0")
                lst.Add("data[1][1][NewBidVolume]", "0")
            End If


            ' Bid level 2 comes from grid row index 1 and needs at least two rows. The branch
            ' logic matches level 1, and only the key prefix data[2][1] changes, so an edit to one
            ' level has to be repeated in all ten blocks.
            If Gd.Rows.Count - 1 >= 1 Then
                Dim G As Infragistics.Win.UltraWinGrid.UltraGridRow = Gd.Rows(1)
                B = "0"
                lst.Add("data[2][1][BidPrice]", If(IsNothing(G.Cells("Price").Value), "0", NoCommas(G.Cells("Price").Value.ToString)))
                lst.Add("data[2][1][BidVolume]", If(IsNothing(G.Cells("Volume").Value), "0", NoCommas(G.Cells("Volume").Value.ToString)))

                If Val(G.Cells("OrderID").Value) > 0 And G.Cells("Status").Value.ToString.Length > 0 Then
                    If G.Cells("Cancel").Value Then
                        If Val(NoCommas(G.Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(G.Cells("NewVolume").Value.ToString)) > 0 Then
                            B = "2"
                            lst.Add("data[2][1][BidOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[2][1][NewBid]", NoCommas(G.Cells("NewPrice").Value.ToString))
                            lst.Add("data[2][1][NewBidVolume]", NoCommas(G.Cells("NewVolume").Value.ToString))
                        Else
                            B = "-1"
                            lst.Add("data[2][1][BidOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[2][1][NewBid]", "0")
                            lst.Add("data[2][1][NewBidVolume]", "0")
                        End If
                    Else
                        B = "0"
                        lst.Add("data[2][1][BidOrderID]", "0")
                        lst.Add("data[2][1][NewBid]", "0")
                        lst.Add("data[2][1][NewBidVolume]", "0")
                    End If
                Else
                    If Val(NoCommas(Convert.ToString(G.Cells("Price").Value))) > 0 And Val(NoCommas(Convert.ToString(G.Cells("Volume").Value))) > 0 Then
                        B = "1"
                        lst.Add("data[2][1][BidOrderID]", "0")
                    Else
                        B = "0"
                        lst.Add("data[2][1][BidOrderID]", "0")
                    End If

                    lst.Add("data[2][1][NewBid]", "0")
                    lst.Add("data[2][1][NewBidVolume]", "0")
                End If
                lst.Add("data[2][1][BidAction]", B)
                G = Nothing
            Else
                lst.Add("data[2][1][BidPrice]", "0")
                lst.Add("data[2][1][BidVolume]", "0")
                lst.Add("data[2][1][BidOrderID]", "0")
                lst.Add("data[2][1][BidAction]", "0")
                lst.Add("data[2][1][NewBid]", "0")
                lst.Add("data[2][1][NewBidVolume]", "0")
            End If

            ' Bid level 3 comes from row index 2 under data[3][1]; Rows.Count - 1 >= 2 means three
            ' or more rows.
            If Gd.Rows.Count - 1 >= 2 Then
                Dim G As Infragistics.Win.UltraWinGrid.UltraGridRow = Gd.Rows(2)
                B = "0"
                lst.Add("data[3][1][BidPrice]", If(IsNothing(G.Cells("Price").Value), "0", NoCommas(G.Cells("Price").Value.ToString)))
                lst.Add("data[3][1][BidVolume]", If(IsNothing(G.Cells("Volume").Value), "0", NoCommas(G.Cells("Volume").Value.ToString)))

                If Val(G.Cells("OrderID").Value) > 0 And G.Cells("Status").Value.ToString.Length > 0 Then
                    If G.Cells("Cancel").Value Then
                        If Val(NoCommas(G.Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(G.Cells("NewVolume").Value.ToString)) > 0 Then
                            B = "2"
                            lst.Add("data[3][1][BidOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[3][1][NewBid]", NoCommas(G.Cells("NewPrice").Value.ToString))
                            lst.Add("data[3][1][NewBidVolume]", NoCommas(G.Cells("NewVolume").Value.ToString))
                        Else
                            B = "-1"
                            lst.Add("data[3][1][BidOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[3][1][NewBid]", "0")
                            lst.Add("data[3][1][NewBidVolume]", "0")
                        End If
                    Else
                        B = "0"
                        lst.Add("data[3][1][BidOrderID]", "0")
                        lst.Add("data[3][1][NewBid]", "0")
                        lst.Add("data[3][1][NewBidVolume]", "0")
                    End If
                Else
                    If Val(NoCommas(Convert.ToString(G.Cells("Price").Value))) > 0 And Val(NoCommas(Convert.ToString(G.Cells("Volume").Value))) > 0 Then
                        B = "1"
                        lst.Add("data[3][1][BidOrderID]", "0")
                    Else
                        B = "0"
                        lst.Add("data[3][1][BidOrderID]", "0")
                    End If

                    lst.Add("data[3][1][NewBid]", "0")
                    lst.Add("data[3][1][NewBidVolume]", "0")
                End If
                lst.Add("data[3][1][BidAction]", B)
                G = Nothing
            Else
                lst.Add("data[3][1][BidPrice]", "0")
                lst.Add("data[3][1][BidVolume]", "0")
                lst.Add("data[3][1][BidOrderID]", "0")
                lst.Add("data[3][1][BidAction]", "0")
                lst.Add("data[3][1][NewBid]", "0")
                lst.Add("data[3][1][NewBidVolume]", "0")
            End If


            ' Bid level 4 comes from row index 3 under data[4][1].
            If Gd.Rows.Count - 1 >= 3 Then
                Dim G As Infragistics.Win.UltraWinGrid.UltraGridRow = Gd.Rows(3)
                B = "0"
                lst.Add("data[4][1][BidPrice]", If(IsNothing(G.Cells("Price").Value), "0", NoCommas(G.Cells("Price").Value.ToString)))
                lst.Add("data[4][1][BidVolume]", If(IsNothing(G.Cells("Volume").Value), "0", NoCommas(G.Cells("Volume").Value.ToString)))

                If Val(G.Cells("OrderID").Value) > 0 And G.Cells("Status").Value.ToString.Length > 0 Then
                    If G.Cells("Cancel").Value Then
                        If Val(NoCommas(G.Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(G.Cells("NewVolume").Value.ToString)) > 0 Then
                            B = "2"
                            lst.Add("data[4][1][BidOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[4][1][NewBid]", NoCommas(G.Cells("NewPrice").Value.ToString))
                            lst.Add("data[4][1][NewBidVolume]", NoCommas(G.Cells("NewVolume").Value.ToString))
                        Else
                            B = "-1"
                            lst.Add("data[4][1][BidOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[4][1][NewBid]", "0")
                            lst.Add("data[4][1][NewBidVolume]", "0")
                        End If
                    Else
                        B = "0"
                        lst.Add("data[4][1][BidOrderID]", "0")
                        lst.Add("data[4][1][NewBid]", "0")
                        lst.Add("data[4][1][NewBidVolume]", "0")
                    End If
                Else
                    If Val(NoCommas(Convert.ToString(G.Cells("Price").Value))) > 0 And Val(NoCommas(Convert.ToString(G.Cells("Volume").Value))) > 0 Then
                        B = "1"
                        lst.Add("data[4][1][BidOrderID]", "0")
                    Else
                        B = "0"
                        lst.Add("data[4][1][BidOrderID]", "0")
                    End If

                    lst.Add("data[4][1][NewBid]", "0")
                    lst.Add("data[4][1][NewBidVolume]", "0")
                End If
                lst.Add("data[4][1][BidAction]", B)
                G = Nothing
            Else
                lst.Add("data[4][1][BidPrice]", "0")
                lst.Add("data[4][1][BidVolume]", "0")
                lst.Add("data[4][1][BidOrderID]", "0")
                lst.Add("data[4][1][BidAction]", "0")
                lst.Add("data[4][1][NewBid]", "0")
                lst.Add("data[4][1][NewBidVolume]", "0")
            End If


            ' Bid level 5 comes from row index 4 and is the last bid row read. Rows after the
            ' fifth in iGridBid never reach the request.
            If Gd.Rows.Count - 1 >= 4 Then
                Dim G As Infragistics.Win.UltraWinGrid.UltraGridRow = Gd.Rows(4)
                B = "0"
                lst.Add("data[5][1][BidPrice]", If(IsNothing(G.Cells("Price").Value), "0", NoCommas(G.Cells("Price").Value.ToString)))
                lst.Add("data[5][1][BidVolume]", If(IsNothing(G.Cells("Volume").Value), "0", NoCommas(G.Cells("Volume").Value.ToString)))

                ' Example for this level: OrderID 7, a non-empty Status, Cancel checked, NewPrice
                ' 99 and NewVolume 3 give BidAction "2" and BidOrderID 7. NewBid and NewBidVolume
                ' are taken from the NewPrice and NewVolume cells.
                If Val(G.Cells("OrderID").Value) > 0 And G.Cells("Status").Value.ToString.Length > 0 Then
                    If G.Cells("Cancel").Value Then
                        If Val(NoCommas(G.Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(G.Cells("NewVolume").Value.ToString)) > 0 Then
                            B = "2"
                            lst.Add("data[5][1][BidOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[5][1][NewBid]", NoCommas(G.Cells("NewPrice").Value.ToString))
                            lst.Add("data[5][1][NewBidVolume]", NoCommas(G.Cells("NewVolume").Value.ToString))
                        Else
                            B = "-1"
                            lst.Add("data[5][1][BidOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[5][1][NewBid]", "0")
                            lst.Add("data[5][1][NewBidVolume]", "0")
                        End If
                    Else
                        B = "0"
                        lst.Add("data[5][1][BidOrderID]", "0")
                        lst.Add("data[5][1][NewBid]", "0")
                        lst.Add("data[5][1][NewBidVolume]", "0")
                    End If
                Else
                    If Val(NoCommas(Convert.ToString(G.Cells("Price").Value))) > 0 And Val(NoCommas(Convert.ToString(G.Cells("Volume").Value))) > 0 Then
                        B = "1"
                        lst.Add("data[5][1][BidOrderID]", "0")
                    Else
                        B = "0"
                        lst.Add("data[5][1][BidOrderID]", "0")
                    End If

                    lst.Add("data[5][1][NewBid]", "0")
                    lst.Add("data[5][1][NewBidVolume]", "0")
                End If
                lst.Add("data[5][1][BidAction]", B)
                G = Nothing
            Else
                lst.Add("data[5][1][BidPrice]", "0")
                lst.Add("data[5][1][BidVolume]", "0")
                lst.Add("data[5][1][BidOrderID]", "0")
                lst.Add("data[5][1][BidAction]", "0")
                lst.Add("data[5][1][NewBid]", "0")
                lst.Add("data[5][1][NewBidVolume]", "0")
            End If

            ' A plays the role B had, holding the ask action code ("-1", "0", "1" or "2") chosen
            ' by the same rules.
            Dim A As String
            ' From here the same five blocks read iGridAsk. They write keys with side index 2 and
            ' Ask in place of Bid, such as AskPrice, NewAsk and NewAskVolume.
            Gd = iGridAsk

            ' Ask level 1 comes from row index 0 and is written under data[1][2]. Example: ask row
            ' 0 with OrderID 0, Price 101 and Volume 5 gets AskAction "1" and AskOrderID "0".
            If Gd.Rows.Count - 1 >= 0 Then
                Dim G As Infragistics.Win.UltraWinGrid.UltraGridRow = Gd.Rows(0)
                A = "0"
                lst.Add("data[1][2][AskPrice]", If(IsNothing(G.Cells("Price").Value), "0", NoCommas(G.Cells("Price").Value.ToString)))
                lst.Add("data[1][2][AskVolume]", If(IsNothing(G.Cells("Volume").Value), "0", NoCommas(G.Cells("Volume").Value.ToString)))

                ' This is the same existing-order test as on the bid side: a positive OrderID and
                ' a non-empty Status.
                If Val(G.Cells("OrderID").Value) > 0 And G.Cells("Status").Value.ToString.Length > 0 Then
                    If G.Cells("Cancel").Value Then
                        ' Action "2" carries NewAsk and NewAskVolume. A cancelled row without both
                        ' values positive falls to "-1".
                        If Val(NoCommas(G.Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(G.Cells("NewVolume").Value.ToString)) > 0 Then
                            A = "2"
                            lst.Add("data[1][2][AskOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[1][2][NewAsk]", NoCommas(G.Cells("NewPrice").Value.ToString))
                            lst.Add("data[1][2][NewAskVolume]", NoCommas(G.Cells("NewVolume").Value.ToString))
                        Else
                            A = "-1"
                            lst.Add("data[1][2][AskOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[1][2][NewAsk]", "0")
                            lst.Add("data[1][2][NewAskVolume]", "0")
                        End If
                    Else
                        A = "0"
                        lst.Add("data[1][2][AskOrderID]", "0")
                        lst.Add("data[1][2][NewAsk]", "0")
                        lst.Add("data[1][2][NewAskVolume]", "0")
                    End If
                Else
                    If Val(NoCommas(Convert.ToString(G.Cells("Price").Value))) > 0 And Val(NoCommas(Convert.ToString(G.Cells("Volume").Value))) > 0 Then
                        A = "1"
                        lst.Add("data[1][2][AskOrderID]", "0")
                    Else
                        A = "0"
                        lst.Add("data[1][2][AskOrderID]", "0")
                    End If

                    lst.Add("data[1][2][NewAsk]", "0")
                    lst.Add("data[1][2][NewAskVolume]", "0")
                End If
                lst.Add("data[1][2][AskAction]", A)
                G = Nothing
            Else
                ' A missing ask row adds six zero keys, the same padding as on the bid side.
                lst.Add("data[1][2][AskPrice]", "0")
                lst.Add("data[1][2][AskVolume]", "0")
                lst.Add("data[1][2][AskOrderID]", "0")
                lst.Add("data[1][2][AskAction]", "0")
                lst.Add("data[1][2][NewAsk]", "0")
                lst.Add("data[1][2][NewAskVolume]", "0")
            End If


            ' Ask level 2 comes from row index 1 under data[2][2].
            If Gd.Rows.Count - 1 >= 1 Then
                Dim G As Infragistics.Win.UltraWinGrid.UltraGridRow = Gd.Rows(1)
                A = "0"
                lst.Add("data[2][2][AskPrice]", If(IsNothing(G.Cells("Price").Value), "0", NoCommas(G.Cells("Price").Value.ToString)))
                lst.Add("data[2][2][AskVolume]", If(IsNothing(G.Cells("Volume").Value), "0", NoCommas(G.Cells("Volume").Value.ToString)))

                If Val(G.Cells("OrderID").Value) > 0 And G.Cells("Status").Value.ToString.Length > 0 Then
                    If G.Cells("Cancel").Value Then
                        If Val(NoCommas(G.Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(G.Cells("NewVolume").Value.ToString)) > 0 Then
                            A = "2"
                            lst.Add("data[2][2][AskOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[2][2][NewAsk]", NoCommas(G.Cells("NewPrice").Value.ToString))
                            lst.Add("data[2][2][NewAskVolume]", NoCommas(G.Cells("NewVolume").Value.ToString))
                        Else
                            A = "-1"
                            lst.Add("data[2][2][AskOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[2][2][NewAsk]", "0")
                            lst.Add("data[2][2][NewAskVolume]", "0")
                        End If
                    Else
                        A = "0"
                        lst.Add("data[2][2][AskOrderID]", "0")
                        lst.Add("data[2][2][NewAsk]", "0")
                        lst.Add("data[2][2][NewAskVolume]", "0")
                    End If
                Else
                    If Val(NoCommas(Convert.ToString(G.Cells("Price").Value))) > 0 And Val(NoCommas(Convert.ToString(G.Cells("Volume").Value))) > 0 Then
                        A = "1"
                        lst.Add("data[2][2][AskOrderID]", "0")
                    Else
                        A = "0"
                        lst.Add("data[2][2][AskOrderID]", "0")
                    End If

                    lst.Add("data[2][2][NewAsk]", "0")
                    lst.Add("data[2][2][NewAskVolume]", "0")
                End If
                lst.Add("data[2][2][AskAction]", A)
                G = Nothing
            Else
                lst.Add("data[2][2][AskPrice]", "0")
                lst.Add("data[2][2][AskVolume]", "0")
                lst.Add("data[2][2][AskOrderID]", "0")
                lst.Add("data[2][2][AskAction]", "0")
                lst.Add("data[2][2][NewAsk]", "0")
                lst.Add("data[2][2][NewAskVolume]", "0")
            End If

            ' Ask level 3 comes from row index 2 under data[3][2].
            If Gd.Rows.Count - 1 >= 2 Then
                Dim G As Infragistics.Win.UltraWinGrid.UltraGridRow = Gd.Rows(2)
                A = "0"
                lst.Add("data[3][2][AskPrice]", If(IsNothing(G.Cells("Price").Value), "0", NoCommas(G.Cells("Price").Value.ToString)))
                lst.Add("data[3][2][AskVolume]", If(IsNothing(G.Cells("Volume").Value), "0", NoCommas(G.Cells("Volume").Value.ToString)))

                If Val(G.Cells("OrderID").Value) > 0 And G.Cells("Status").Value.ToString.Length > 0 Then
                    If G.Cells("Cancel").Value Then
                        If Val(NoCommas(G.Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(G.Cells("NewVolume").Value.ToString)) > 0 Then
                            A = "2"
                            lst.Add("data[3][2][AskOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[3][2][NewAsk]", NoCommas(G.Cells("NewPrice").Value.ToString))
                            lst.Add("data[3][2][NewAskVolume]", NoCommas(G.Cells("NewVolume").Value.ToString))
                        Else
                            A = "-1"
                            lst.Add("data[3][2][AskOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[3][2][NewAsk]", "0")
                            lst.Add("data[3][2][NewAskVolume]", "0")
                        End If
                    Else
                        A = "0"
                        lst.Add("data[3][2][AskOrderID]", "0")
                        lst.Add("data[3][2][NewAsk]", "0")
                        lst.Add("data[3][2][NewAskVolume]", "0")
                    End If
                Else
                    If Val(NoCommas(Convert.ToString(G.Cells("Price").Value))) > 0 And Val(NoCommas(Convert.ToString(G.Cells("Volume").Value))) > 0 Then
                        A = "1"
                        lst.Add("data[3][2][AskOrderID]", "0")
                    Else
                        A = "0"
                        lst.Add("data[3][2][AskOrderID]", "0")
                    End If

                    lst.Add("data[3][2][NewAsk]", "0")
                    lst.Add("data[3][2][NewAskVolume]", "0")
                End If
                lst.Add("data[3][2][AskAction]", A)
                G = Nothing
            Else
                lst.Add("data[3][2][AskPrice]", "0")
                lst.Add("data[3][2][AskVolume]", "0")
                lst.Add("data[3][2][AskOrderID]", "0")
                lst.Add("data[3][2][AskAction]", "0")
                lst.Add("data[3][2][NewAsk]", "0")
                lst.Add("data[3][2][NewAskVolume]", "0")
            End If

            ' Ask level 4 comes from row index 3 under data[4][2].
            If Gd.Rows.Count - 1 >= 3 Then
                Dim G As Infragistics.Win.UltraWinGrid.UltraGridRow = Gd.Rows(3)
                A = "0"
                lst.Add("data[4][2][AskPrice]", If(IsNothing(G.Cells("Price").Value), "0", NoCommas(G.Cells("Price").Value.ToString)))
                lst.Add("data[4][2][AskVolume]", If(IsNothing(G.Cells("Volume").Value), "0", NoCommas(G.Cells("Volume").Value.ToString)))

                ' Example: an ask at this level with OrderID 12, a Status, Cancel checked and
                ' NewVolume 0 gives AskAction "-1", AskOrderID 12 and zero NewAsk fields.
                If Val(G.Cells("OrderID").Value) > 0 And G.Cells("Status").Value.ToString.Length > 0 Then
                    If G.Cells("Cancel").Value Then
                        If Val(NoCommas(G.Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(G.Cells("NewVolume").Value.ToString)) > 0 Then
                            A = "2"
                            lst.Add("data[4][2][AskOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[4][2][NewAsk]", NoCommas(G.Cells("NewPrice").Value.ToString))
                            lst.Add("data[4][2][NewAskVolume]", NoCommas(G.Cells("NewVolume").Value.ToString))
                        Else
                            A = "-1"
                            lst.Add("data[4][2][AskOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[4][2][NewAsk]", "0")
                            lst.Add("data[4][2][NewAskVolume]", "0")
                        End If
                    Else
                        A = "0"
                        lst.Add("data[4][2][AskOrderID]", "0")
                        lst.Add("data[4][2][NewAsk]", "0")
                        lst.Add("data[4][2][NewAskVolume]", "0")
                    End If
                Else
                    If Val(NoCommas(Convert.ToString(G.Cells("Price").Value))) > 0 And Val(NoCommas(Convert.ToString(G.Cells("Volume").Value))) > 0 Then
                        A = "1"
                        lst.Add("data[4][2][AskOrderID]", "0")
                    Else
                        A = "0"
                        lst.Add("data[4][2][AskOrderID]", "0")
                    End If

                    lst.Add("data[4][2][NewAsk]", "0")
                    lst.Add("data[4][2][NewAskVolume]", "0")
                End If
                lst.Add("data[4][2][AskAction]", A)
                G = Nothing
            Else
                lst.Add("data[4][2][AskPrice]", "0")
                lst.Add("data[4][2][AskVolume]", "0")
                lst.Add("data[4][2][AskOrderID]", "0")
                lst.Add("data[4][2][AskAction]", "0")
                lst.Add("data[4][2][NewAsk]", "0")
                lst.Add("data[4][2][NewAskVolume]", "0")
            End If


            ' Ask level 5 comes from row index 4. As on the bid side, later rows are ignored.
            If Gd.Rows.Count - 1 >= 4 Then
                Dim G As Infragistics.Win.UltraWinGrid.UltraGridRow = Gd.Rows(4)
                A = "0"
                lst.Add("data[5][2][AskPrice]", If(IsNothing(G.Cells("Price").Value), "0", NoCommas(G.Cells("Price").Value.ToString)))
                lst.Add("data[5][2][AskVolume]", If(IsNothing(G.Cells("Volume").Value), "0", NoCommas(G.Cells("Volume").Value.ToString)))

                If Val(G.Cells("OrderID").Value) > 0 And G.Cells("Status").Value.ToString.Length > 0 Then
                    If G.Cells("Cancel").Value Then
                        If Val(NoCommas(G.Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(G.Cells("NewVolume").Value.ToString)) > 0 Then
                            A = "2"
                            lst.Add("data[5][2][AskOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[5][2][NewAsk]", NoCommas(G.Cells("NewPrice").Value.ToString))
                            lst.Add("data[5][2][NewAskVolume]", NoCommas(G.Cells("NewVolume").Value.ToString))
                        Else
                            A = "-1"
                            lst.Add("data[5][2][AskOrderID]", G.Cells("OrderID").Value)
                            lst.Add("data[5][2][NewAsk]", "0")
                            lst.Add("data[5][2][NewAskVolume]", "0")
                        End If
                    Else
                        A = "0"
                        lst.Add("data[5][2][AskOrderID]", "0")
                        lst.Add("data[5][2][NewAsk]", "0")
                        lst.Add("data[5][2][NewAskVolume]", "0")
                    End If
                Else
                    If Val(NoCommas(Convert.ToString(G.Cells("Price").Value))) > 0 And Val(NoCommas(Convert.ToString(G.Cells("Volume").Value))) > 0 Then
                        A = "1"
                        lst.Add("data[5][2][AskOrderID]", "0")
                    Else
                        A = "0"
                        lst.Add("data[5][2][AskOrderID]", "0")
                    End If

                    lst.Add("data[5][2][NewAsk]", "0")
                    lst.Add("data[5][2][NewAskVolume]", "0")
                End If
                lst.Add("data[5][2][AskAction]", A)
                G = Nothing
            Else
                lst.Add("data[5][2][AskPrice]", "0")
                lst.Add("data[5][2][AskVolume]", "0")
                lst.Add("data[5][2][AskOrderID]", "0")
                lst.Add("data[5][2][AskAction]", "0")
                lst.Add("data[5][2][NewAsk]", "0")
                lst.Add("data[5][2][NewAskVolume]", "0")
            End If

            Gd = Nothing

            ' This is checked again because the modal confirmation and the grid reads come between
            ' the first check and here. If the form was closed meanwhile, the built dictionary is
            ' dropped unsent.
            If isClosed Then
                Exit Sub
            End If
            ' SendParam runs on a thread-pool thread so the form stays responsive. Await resumes
            ' on the UI thread afterwards, which lets the code below show message boxes. An
            ' exception inside SendParam is rethrown by Await into the Catch, and the handler does
            ' not touch lst after passing it.
            Await Task.Run(Sub() SendParam(lst))


            ' msg is read only after the send has finished. The two phrase checks are independent,
            ' so text containing both phrases shows two boxes. A Nothing msg, or one with neither
            ' phrase, shows nothing.
            If msg IsNot Nothing Then
                If msg.Contains("You are not authorized") Then
                    MsgBox(msg)
                End If
                ' The suspension box names the symbol from mySymbol instead of echoing msg.
                If msg.Contains("suspended from trading") Then
                    MessageBox.Show(Me.mySymbol & " is currently suspended from trading!")
                End If
            Else

            End If

        Catch ex As Exception
            ' The exception text is shown without an owner window. This one handler covers
            ' failures in building the dictionary and in the send alike.
            MessageBox.Show(ex.Message, "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This runs after success, an early exit or a caught exception alike, so the button
            ' always comes back.
            Me.BtnSubmit.Enabled = True
        End Try
    End Sub

End Class
End Namespace
