' Shows a checked list of markets beside a web browser that loads a server price bar for the
' ticked markets. Rows hold the market id, tick flag, flag image and name in columns 0 to 3. Once
' addhandler2 wires the check handler, each tick change runs UpdateSelectedComboItems, which
' rebuilds OpenMKTs from the ticked rows, saves it when any are ticked, and reloads the browser
' with their ids. ActivateindexMode instead hides the list, unwires the handler and loads an index
' page. Mouse and float-menu actions are passed to the host as events.
Option Compare Text

Imports System.Windows.Forms
Namespace Global.CYBENIX
Public Class TickerBarCybenix
    ''' <summary>
    ''' Maps market id text to market name for the markets shown in the bar; it is cleared before
    ''' each refill.
    ''' </summary>
    Public OpenMKTs As New Hashtable
   
    Public isindexBar As Boolean = False
    Public isFloating As Boolean = False
    Public Event FloatRequest()
    Public Event UnFloatRequest()
    Public Event MOver()
    Public Event MEnter()
    Public Event leave2()


    Public Sub addhandler2()
        AddHandler UltraCombo1.CheckStateChanged, AddressOf Me.ultraCombo_CheckStateChanged
    End Sub
    Public Sub ActivateindexMode()
        UltraCombo1.Visible = False
        Try
            removehandler2()
        Catch ex As Exception

        End Try

        ' The list is left unwired here, so ticking rows no longer reloads the browser until
        ' addhandler2 is called again.
        WebBrowser1.Navigate(ServerPath & "/component/desktopindices.php")
    End Sub
    ''' <summary>
    ''' Only sets column 1 on rows whose id text is a key of ht; rows not in ht keep their current
    ''' tick.
    ''' </summary>
    Public Sub UpdateMkt(ByVal ht As Hashtable, ByVal Shown As Boolean)
        For Each r As Infragistics.Win.UltraWinDataSource.UltraDataRow In UltraDataSource1.Rows
            If ht.ContainsKey(r(0).ToString) Then
                r(1) = Shown
            End If
            
        Next

    End Sub

    Public Sub removehandler2()
        RemoveHandler UltraCombo1.CheckStateChanged, AddressOf Me.ultraCombo_CheckStateChanged
    End Sub
    Public Sub addmarket(ByVal mktid As Integer, ByVal mktimagePath As String, ByVal mktName As String, Optional ByVal Shown As Boolean = False)
        If mktName = "" Or mktName = " " Then
            Exit Sub
        End If

        ' Any name shorter than two characters adds no row.
        If Len(mktName) < 2 Then
            Exit Sub
        End If
        Try
            ' The name is set before the flag image, so a flag that fails to load leaves the row
            ' without its image only.
            Dim arow = UltraDataSource1.Rows.Add
            arow(0) = mktid
            ' Under Option Compare Text this match ignores case, so any casing of FXCOM starts
            ' unticked whatever Shown says.
            If mktName = "FXCOM" Then
                Try
                    arow(1) = False
                Catch ex As Exception

                End Try
                

            Else
                arow(1) = Shown
            End If
            arow(3) = mktName
            arow(2) = Bitmap.FromFile(mktimagePath)
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Shows the price bar of one market (frmTickerBar, mode 10): ticks its row and loads the bar.
    ''' </summary>
    Public Sub gotomarket(ByVal mktid As Integer)
        OpenMKTs.Clear()
        OpenMKTs.Add(mktid.ToString, "")
        ' Other rows keep their ticks, so the list may show more ticked markets than the one the
        ' browser loads.
        UpdateMkt(OpenMKTs, True)
        WebBrowser1.Navigate(ServerPath & "/component/pricebar.php?marketId=" & mktid)
    End Sub
    Public Sub ClaerCheck()
        Try
            For row As Integer = 0 To Me.UltraCombo1.Rows.Count - 1
                ' An error on any row ends the loop silently, leaving the later rows ticked.
                Me.UltraCombo1.Rows(row).Cells(1).Value = False

            Next
        Catch ex As Exception

        End Try

    End Sub
    Private Sub ultraCombo_CheckStateChanged(ByVal sender As System.Object, ByVal e As Infragistics.Win.EditorCheckedListSettings.CheckStateChangedEventArgs)
        UpdateSelectedComboItems()

    End Sub

    Public Sub UpdateSelectedComboItems()
        Try
            Dim Allmktid = ""
            Dim mktstest = ""
            Try
                ' Rebuilt from the combo rows: id from column 0, tick from column 1, name from
                ' column 3.
                OpenMKTs.Clear()
                For row As Integer = 0 To Me.UltraCombo1.Rows.Count - 1

                    If Me.UltraCombo1.Rows(row).Cells(1).Value = True Then
                        OpenMKTs.Add(Me.UltraCombo1.Rows(row).Cells(0).Value.ToString, Me.UltraCombo1.Rows(row).Cells(3).Value)
                    End If
                Next
                ' Ids follow the Hashtable's enumeration order, not row order; ticked ids 3 and 7
                ' give "3,7," or "7,3,", trimmed below to drop the last comma.
                For Each k As String In OpenMKTs.Keys
                    Allmktid = Allmktid & k & ","
                    mktstest = mktstest & OpenMKTs(k) & ","
                Next

            Catch ex As Exception

            End Try

            If Allmktid.Length > 0 Then
                Allmktid = Allmktid.Remove(Len(Allmktid) - 1, 1)
                mktstest = mktstest.Remove(Len(mktstest) - 1, 1)
            End If

            Try

                ' With nothing ticked the saved file is left as it was, but the browser still
                ' reloads with an empty id list.
                If OpenMKTs.Keys.Count > 0 Then


                    HashToXML2(OpenMKTs, SetFolder & "MKTInTickBar.norvarel")
                End If
            Catch ex As Exception

            End Try
            UltraCombo1.Text = mktstest

            WebBrowser1.Navigate(ServerPath & "/component/pricebar.php?marketId=" & Allmktid)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub FloatTickerBarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FloatTickerBarToolStripMenuItem.Click
        RaiseEvent FloatRequest()
    End Sub

    Private Sub UltraCombo1_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraCombo1.InitializeLayout

    End Sub

    Private Sub UltraCombo1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles UltraCombo1.KeyDown
        ' Marking every key event handled stops typing from changing the combo text, so it changes
        ' only through ticks.
        e.Handled = True
    End Sub

    Private Sub UltraCombo1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles UltraCombo1.KeyPress
        e.Handled = True
    End Sub

    Private Sub UltraCombo1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles UltraCombo1.KeyUp
        e.Handled = True
    End Sub

    Private Sub WebBrowser1_Move(sender As Object, e As System.EventArgs) Handles WebBrowser1.Move

    End Sub

    Private Sub UltraCombo1_MouseEnter(sender As Object, e As System.EventArgs) Handles UltraCombo1.MouseEnter
        RaiseEvent MEnter()
    End Sub

    Private Sub UltraCombo1_MouseHover(sender As Object, e As System.EventArgs) Handles UltraCombo1.MouseHover
        RaiseEvent MOver()
    End Sub

    Private Sub UltraCombo1_MouseLeave(sender As Object, e As System.EventArgs) Handles UltraCombo1.MouseLeave
        RaiseEvent leave2()
    End Sub

    Private Sub UltraCombo1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles UltraCombo1.MouseMove
        RaiseEvent MOver()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.


        If Lang = 1 Then
            ' Lang = 1 switches the float menu text to Arabic.
            ChangeLanguage()
        End If

    End Sub

    Public Sub ChangeLanguage()
        FloatTickerBarToolStripMenuItem.Text = "شريط الأسعار حر الحركة"
    End Sub
End Class
End Namespace
