' Runs a horizontal ticker: AddTic and AddCtrl_RealTime place square tiles one after another
' inside PnlTickers, and Timer1 scrolls them by widening that panel while moving it left by the
' same amount. Last_Location, CtrlWidth and TickerSpace are the shared layout state that every
' placement and relayout reads and advances. Reset_Control and Fix drop tiles that have scrolled
' out of view and lay the rest out again from x 0. Locked stops additions and scrolling while Fix
' runs. Timer2 picks the scroll step from the tile count and re-enables the market controls a few
' ticks after a request.
Option Compare Text
Imports System.Data.DataTable
Imports System.Threading
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports System.Runtime.InteropServices
Imports Infragistics.Win
Imports System.Linq
Namespace CYBENIX
Public Class CtlTickerBar
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' One quote's values; Dim inside a Structure declares public fields.
    ''' </summary>
    Public Structure Tiq
        Dim Tid As String
        Dim Symbol As String
        Dim Price As Double
        Dim Qty As Integer
        Dim Change As Double
        Dim MKT As String
    End Structure

    Dim VarArr() As String, Count As Integer = 0, WorkingStr As String
    Public Action_Thread As System.Threading.Thread
    Dim Available_Places As Integer = 0, i As Integer = 1, NumberOfRemoved_Items = 0
    Dim Global_Counter As Double = 0.0#
    Dim cont As System.Windows.Forms.Control
    Dim Total_Counter As Integer
    Dim R As Integer = 100, G As Integer = 100, B As Integer = 100
    Dim Effect_Thread As Threading.Thread
    Public ImageUp As New System.Drawing.Bitmap(My.Resources.ImageUpI), ImageDown As New System.Drawing.Bitmap(My.Resources.ImageDownI), ImageEqual As New System.Drawing.Bitmap(My.Resources.Equal2)
    ''' <summary>
    ''' Last_Location is the x in PnlTickers where the next tile goes; each add advances it by the
    ''' tile width plus TickerSpace, and each relayout recomputes it after the last tile.
    ''' </summary>
    Dim Last_Location As Integer, CtrlWidth As Integer, TickerSpace As Integer, NumberAdded_Items As Integer
    ''' <summary>
    ''' xx is the running x used by the resize relayout and is cleared after it; MKtCtr counts
    ''' Timer2 ticks since the last market request or reconnect.
    ''' </summary>
    Dim Tries_Ctr As Integer, xx As Integer, MKtCtr As Integer

    Dim lock As Boolean = False
    ''' <summary>
    ''' True while Fix trims and repositions tiles, so AddTic drops new images and Timer1 does not
    ''' scroll in the meantime.
    ''' </summary>
    Dim Locked As Boolean = False
    ''' <summary>
    ''' Divisor of the per-tick scroll step, so a smaller value scrolls faster; Timer2 lowers it as
    ''' the tile count grows.
    ''' </summary>
    Public Speed_Value As Integer = 4


    ''' <summary>
    ''' Adds the image as a square tile as tall as the panel at Last_Location; nothing is added
    ''' while Locked, and a failing add is swallowed without moving Last_Location.
    ''' </summary>
    Public Sub AddTic(ByVal tmp As System.Drawing.Bitmap)
        Dim p As PictureBox

        If Locked = True Then
            Exit Sub
        End If

        p = New PictureBox
        p.Height = Me.PnlTickers.Height
        p.Width = p.Height
        p.SizeMode = PictureBoxSizeMode.StretchImage
        p.Image = tmp

        Try
            Me.PnlTickers.Controls.Add(p)
            Me.CboMkts.Enabled = True
            Me.CmdResetCon.Enabled = True
            p.SizeMode = PictureBoxSizeMode.StretchImage
            p.Left = Last_Location
            Last_Location += p.Width + Me.TickerSpace
        Catch ex As Exception
        End Try
    End Sub

    Private Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal procHandle As IntPtr, ByVal min As IntPtr, ByVal max As IntPtr) As Boolean

    Friend Sub SetProcessWorkingSetSize()
        Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Load_Settings()
    End Sub


    Public Sub Save_Settings()
    End Sub

    ''' <summary>
    ''' Running x for the relayout in Fix, which sets it back to 0 when done.
    ''' </summary>
    Dim NewLeft As Long
    Dim dd As Long

    ''' <summary>
    ''' Builds a TickerCtl for one quote and appends it at Last_Location, the same way AddTic places
    ''' images.
    ''' </summary>
    Private Sub AddCtrl_RealTime(ByVal Mkt As String, ByVal TID As String, ByVal SymbolName As String, ByVal Qty As String, ByVal Price As String, ByVal Change As String)
        Try
            Dim Empty_Control As New TickerCtl
            Dim Sample_Control As New TickerCtl

            ' Fonts are copied only when the first tile is a TickerCtl, so new tiles take its
            ' fonts; with an empty panel or an image tile first, the defaults stay.
            If Me.PnlTickers.Controls.Count <> 0 AndAlso TypeOf PnlTickers.Controls.Item(0) Is TickerCtl Then
                CtrlWidth = PnlTickers.Controls.Item(PnlTickers.Controls.Count - 1).Width
                Sample_Control = CType(PnlTickers.Controls.Item(0), TickerCtl)

                Empty_Control.lblSymbol.Font = Sample_Control.lblSymbol.Font
                Empty_Control.lblPrice.Font = Sample_Control.lblPrice.Font
                Empty_Control.lblchange.Font = Sample_Control.lblchange.Font
                Empty_Control.lblQty.Font = Sample_Control.lblQty.Font
            End If

            ' Val reads only the leading number, so "1,234" gives 1 and text with no number gives
            ' 0; the sign of the result picks green, red or black.
            If Val(Change) > 0 Then
                Empty_Control.lblPrice.ForeColor = System.Drawing.Color.Green
                Empty_Control.lblchange.ForeColor = System.Drawing.Color.Green
            ElseIf Val(Change) < 0 Then
                Empty_Control.lblPrice.ForeColor = System.Drawing.Color.Red
                Empty_Control.lblchange.ForeColor = System.Drawing.Color.Red

            Else

                Empty_Control.lblPrice.ForeColor = System.Drawing.Color.Black
                Empty_Control.lblchange.ForeColor = System.Drawing.Color.Black
            End If
            CboMkts.Enabled = True


            With Empty_Control
                ' This format rounds to whole numbers with thousands separators, e.g. 1234.56
                ' shows as 1,235, and zero shows as an empty string.
                .lblchange.Text = Format(Val(Change), "###,###")
                .lblPrice.Text = Format(Val(Price), "###,###")
                .lblQty.Text = Format(Val(Qty), "###,###")
                .lblSymbol.Text = SymbolName

                ' Tiles are square at the panel height, and CtrlWidth takes that width for the
                ' position step below and for the slot count in Reset_Control and Fix.
                .Height = PnlTickers.Height
                .Width = .Height
                CtrlWidth = .Width
            End With

            ' If the add fails, the tile is still positioned and Last_Location still advances.
            Try

                Me.PnlTickers.Controls.Add(Empty_Control)
            Catch ex As Exception
                Dim kk As Integer = PnlTickers.Left
                Dim TT As Integer = PnlTickers.Width
            End Try

            Empty_Control.Left = Last_Location
            Last_Location += CtrlWidth + TickerSpace

        Catch ex As Exception
            ' Any other failure resets Count and records how many tiles the panel holds.
            Count = 0
            NumberAdded_Items = Me.PnlTickers.Controls.Count
        End Try
    End Sub

    ''' <summary>
    ''' Lists market symbols from arrMarkets starting at index 1, so element 0 is never shown, then
    ''' the fixed entries, leaving the Select Market placeholder as the text.
    ''' </summary>
    Private Sub FillMkt()

        Try
            CboMkts.Items.Clear()
            Dim i As Integer
            For i = 1 To arrMarkets.Length - 1
                CboMkts.Items.Add(arrMarkets(i).MarketSymbol)
            Next
            CboMkts.Items.Add("Select Market")
            CboMkts.Items.Add("My Web Watchlist")
            ' Option Compare Text makes this test case-insensitive, so Client or CLIENT also adds
            ' My Portfolio.
            If UserType = "client" Then
                CboMkts.Items.Add("My Portfolio")
            End If

            CboMkts.Text = "Select Market"
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CtlTickerBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Load_Settings()
            FillMkt()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs when Panel2 resizes: trims and re-lays the tiles, then makes every tile a square of the
    ''' new panel height and places them again.
    ''' </summary>
    Private Sub PnlTickers_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.SizeChanged
        Try
            If PnlTickers.Controls.Count > 0 Then
                Reset_Control(False)
            End If

            ' Tiles are placed left to right from xx, which is cleared after the loop so the next
            ' resize starts at 0.
            For Each c As Control In PnlTickers.Controls
                c.Height = PnlTickers.Height
                c.Width = PnlTickers.Height

                CtrlWidth = PnlTickers.Height
                c.Left = xx
                xx += c.Width + TickerSpace
            Next
            xx = 0

            If PnlTickers.Controls.Count > 0 Then
                ' If the last tile still overhangs the right edge, only one tile is dropped from
                ' the front and the rest shift left by one slot; any further overhang is left for
                ' Timer1 to scroll.
                If PnlTickers.Controls(PnlTickers.Controls.Count - 1).Left + PnlTickers.Controls(PnlTickers.Controls.Count - 1).Width > PnlTickers.Width Then
                    PnlTickers.Controls.RemoveAt(0)
                    For Each c As Control In PnlTickers.Controls
                        c.Left -= c.Width + TickerSpace
                    Next

                End If
            End If

            If PnlTickers.Controls.Count = 0 Then Exit Sub

            ' The next add goes one gap past the last tile's right edge.
            Me.Last_Location = PnlTickers.Controls(Me.PnlTickers.Controls.Count - 1).Left + PnlTickers.Controls(Me.PnlTickers.Controls.Count - 1).Width + Me.TickerSpace

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The placeholder is ignored, and Option Compare Text makes that match case-insensitive; any
    ''' other choice restarts the Timer2 count and requests that market.
    ''' </summary>
    Private Sub CboMkts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboMkts.SelectedIndexChanged
        If CboMkts.Text = "Select Market" Then Exit Sub
        Me.MKtCtr = 0
        Send_Request(CboMkts.Text)
    End Sub

    ''' <summary>
    ''' Disables market selection until Timer2 or an added tile re-enables it, clears the three
    ''' quote lookups and empties the panel through Reset_Control(True).
    ''' </summary>
    Public Sub Send_Request(ByVal MktName As String)
        Me.CboMkts.Enabled = False
        TiqVsLastTrade.Clear()
        TiqVsPrice.Clear()
        TiQVsSymbol.Clear()
        Reset_Control(True)
        Exit Sub
    End Sub


    ''' <summary>
    ''' Clears the quote lookups and restarts the Timer2 count without touching the tiles; the
    ''' button comes back once MKtCtr passes 3.
    ''' </summary>
    Private Sub CmdResetCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdResetCon.Click
        If CboMkts.Text = "" Then Exit Sub

        CmdResetCon.Enabled = False
        Me.MKtCtr = 0
        TiqVsLastTrade.Clear()
        TiqVsPrice.Clear()
        TiQVsSymbol.Clear()
        MsgBox("Connection has been refreshed", MsgBoxStyle.Information, "eBrokerage")
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If Me.PnlTickers.Controls.Count <> 0 Then
                If Me.PnlTickers.Width < 32000 Then
                    CtrlWidth = PnlTickers.Controls(0).Width

                    ' Scrolls one step per tick only while the last tile's right edge is beyond
                    ' the panel width, so scrolling stops once every tile is inside.
                    If PnlTickers.Controls(PnlTickers.Controls.Count - 1).Left + PnlTickers.Controls(PnlTickers.Controls.Count - 1).Width > PnlTickers.Width And Me.Locked = False Then
                        ' Width grows and Left shrinks by the same step, so the right edge stays
                        ' fixed and the tiles slide left; with a 60 wide tile, a 10 gap and
                        ' Speed_Value 4 the step is 17.5, rounded to the nearest Integer, halves
                        ' to even, when assigned.
                        PnlTickers.Width += (CtrlWidth + TickerSpace) / Speed_Value
                        PnlTickers.Left -= (CtrlWidth + TickerSpace) / Speed_Value
                        ' More than 80 tiles makes Fix drop those already scrolled out of sight.
                        If PnlTickers.Controls.Count > 80 Then
                            Fix()
                        End If
                    End If
                Else
                    ' Once the panel is 32000 wide, it is trimmed and reset instead of widened
                    ' further.
                    Reset_Control(False)
                End If

            End If
        Catch ex As Exception
            ' Any error while scrolling empties the panel entirely.
            Reset_Control(True)
        End Try
    End Sub

    ''' <summary>
    ''' Request False keeps the tiles still in view and lays them out again from x 0; Request True
    ''' removes every tile. Timer1 is stopped in both cases while the panel is rebuilt.
    ''' </summary>
    Private Sub Reset_Control(ByVal Request As Boolean)

        Try
            If Request = False Then
                Timer1.Enabled = False

                ' Visible slots are the panel width not yet scrolled past, divided by the tile
                ' width and rounded, e.g. (1000 - 400) / 80 = 7.5 gives 8.
                Available_Places = (Me.PnlTickers.Width - Math.Abs(PnlTickers.Left)) / CtrlWidth

                ' Index 0 is the earliest added, leftmost tile, so removal starts with those
                ' scrolled out on the left.
                While PnlTickers.Controls.Count > Available_Places
                    PnlTickers.Controls.RemoveAt(0)
                End While

                ' The panel returns to the Panel2 width at x 0, and tiles are placed again from 0
                ' so Last_Location ends after the last one.
                PnlTickers.Left = 0
                PnlTickers.Width = Panel2.Width
                Last_Location = 0
                For Each c As Control In PnlTickers.Controls
                    c.Left = Last_Location
                    Last_Location += c.Width + TickerSpace
                Next
                Timer1.Enabled = True
            Else
                Timer1.Enabled = False
                If CtrlWidth > 0 Then Available_Places = (Me.PnlTickers.Width - Math.Abs(PnlTickers.Left)) / CtrlWidth

                PnlTickers.Controls.Clear()
                PnlTickers.Left = 0
                PnlTickers.Width = Panel2.Width
                Last_Location = 0
                Timer1.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' With 70 wide slots, 30 tiles move 35 per Timer1 tick and 50 tiles move 70; a count of 0 or
    ''' above 80 leaves Speed_Value as it was.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Try
            MKtCtr += 1
            If Me.PnlTickers.Controls.Count > 0 Then
                Select Case PnlTickers.Controls.Count
                Case 1 To 20
                    Speed_Value = 4

                Case 21 To 40
                    Speed_Value = 2

                Case 41 To 80
                    Speed_Value = 1

                End Select

            End If

            ' On the fourth tick after MKtCtr is reset to 0, the combo and reconnect button are
            ' enabled again.
            If MKtCtr > 3 Then
                Me.CboMkts.Enabled = True
                CmdResetCon.Enabled = True
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub RearrangeDelegate()

    ''' <summary>
    ''' Same trim and relayout as Reset_Control(False), but under Locked, disposing tiles rather
    ''' than only removing them, and placing through NewLeft.
    ''' </summary>
    Private Sub Fix()
        Try
            If PnlTickers.Controls.Count <> 0 Then
                Locked = True
                Timer1.Enabled = False
                Available_Places = (Me.PnlTickers.Width - Math.Abs(PnlTickers.Left)) / CtrlWidth

                While PnlTickers.Controls.Count > Available_Places
                    ' Disposing a child control removes it from its parent's collection, so index
                    ' 0 moves to the next leftmost tile and the loop ends.
                    PnlTickers.Controls(0).Dispose()
                End While

                PnlTickers.Left = 0
                PnlTickers.Width = Panel2.Width
                For Each c As Control In PnlTickers.Controls
                    ' DoEvents lets queued messages run mid-layout; Locked keeps AddTic from
                    ' adding tiles meanwhile.
                    Application.DoEvents()
                    c.Left = NewLeft
                    NewLeft += c.Width + TickerSpace

                Next
                ' Last_Location is set one gap past the last tile's right edge before scrolling
                ' resumes.
                Last_Location = PnlTickers.Controls(PnlTickers.Controls.Count - 1).Left + PnlTickers.Controls(Me.PnlTickers.Controls.Count - 1).Width + Me.TickerSpace
                NewLeft = 0
                Timer1.Enabled = True
                Locked = False
            End If

        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
