' Shows a set of saved watchlists one at a time and rotates between them on a timer. On load, the
' form is placed near the bottom-right of the screen. It then reads WLT.TIME: the first line gives
' the market names for ListBox1, and the second line gives the seconds per page. RunALL opens one
' FrmNewWatchlist per name, keeps each in ListBox2, and leaves only the first visible. Timer1 then
' hides the current form and shows the next one. Dragging the form, PictureBox1 or UltraLabel1
' moves this window, and closing it closes every watchlist it opened.
Option Strict Off
Option Explicit On

Namespace CYBENIX

Partial Public Class frmWLFlipRuner
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    Private Sub frmWLFlipRuner_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' ListBox2 holds the watchlist forms made by RunALL. Each one's own FormClosing handler is
        ' detached before Close so that handler does not run here.
        For Each frm As FrmNewWatchlist In ListBox2.Items
            RemoveHandler frm.FormClosing, AddressOf frm.FrmNewWatchlist_FormClosing
            frm.Close()
        Next
    End Sub

    Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, PictureBox1.MouseDown, UltraLabel1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then  ' Make sure user clicked left mouse button.
            MoveForm = True  ' Set to True when left mouse button is pressed.
            Me.Cursor = Cursors.NoMove2D  ' Change cursor icon to Move icon (4 arrows).
            MoveForm_MousePosition = e.Location  ' Set MoveForm_MousePosition to current cursor location.
        End If
    End Sub

    Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove, PictureBox1.MouseMove, UltraLabel1.MouseMove
        If MoveForm Then  ' If MoveForm = True then move form (below).
            ' The offset is measured against the press point on the same control. For example,
            ' pressing at (50,10) and moving to (70,15) shifts the form by (20,5).
            Me.Location = Me.Location + (e.Location - CType(MoveForm_MousePosition, Size))
        End If
    End Sub

    Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, PictureBox1.MouseUp, UltraLabel1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then  ' Checks that event was fired by left mouse button release.
            MoveForm = False  ' Mouse is released so This sets MoveForm to False.
            Me.Cursor = Cursors.Default  ' Reutrn cursor back to default.
        End If
    End Sub

    Private Sub frmWLFlipRuner_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ScreenWidth As Integer
        Dim ScreenHeight As Integer
        ScreenWidth = My.Computer.Screen.Bounds.Width
        ScreenHeight = My.Computer.Screen.Bounds.Height
        Try
            ' For example, a 1920x1080 screen and a 300x200 form give a location of (1610, 860).
            ScreenWidth = ScreenWidth - Me.Width - 10
            ScreenHeight = ScreenHeight - Me.Height - 20
            Me.DesktopLocation = New Point(ScreenWidth, ScreenHeight)
        Catch ex As Exception

        End Try


        Try
            Dim MytimerConfig() As String
            MytimerConfig = IO.File.ReadAllText(Master.SetFolder & "WLT.TIME").Split(vbCrLf)
            Dim MyWLL2() As String
            ' The first line holds names separated by "|", so "A|B|C" adds three entries.
            MyWLL2 = MytimerConfig(0).Split("|")
            For Each wl As String In MyWLL2
                ' Any line feed left over from the line split is removed from each name.
                Me.ListBox1.Items.Add(wl.Replace(vbLf, ""))
            Next
            ' A value outside the TrackBar range of 20 to 60 throws. The Catch then reports
            ' it, and no watchlist is opened.
            Me.TrackBar1.Value = MytimerConfig(1)
            ' Seconds become milliseconds, so 30 gives 30000.
            Me.Timer1.Interval = Me.TrackBar1.Value * 1000
            Me.RunALL()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Sub RunALL()
        For Each wl As String In Me.ListBox1.Items
            Definitions.SelectedMkt = wl
            ' Each form is built for the name just stored in Definitions.SelectedMkt.
            Dim frm As New FrmNewWatchlist(True, Master.UserName, PublicDiff.pass, Master.UserType, Master.StreamServer, Master.StreamPort, Definitions.SelectedMkt, "", Master.Lang, 3, False, False)
            frm.WatchList1.isCustomeWatchlist = True
            Me.ListBox2.Items.Add(frm)

            RemoveHandler frm.FormClosing, AddressOf frm.FrmNewWatchlist_FormClosing
            ' Each form is shown maximized and then hidden at once, so only the first is visible
            ' after the loop.
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
            frm.Visible = False

        Next
        ' With no names, ListBox2 is empty and this throws, so Load shows the message and the
        ' timer never starts.
        Me.ListBox2.SelectedIndex = 0
        Dim myfrm As FrmNewWatchlist = Me.ListBox2.SelectedItem
        myfrm.Visible = True
        myfrm.BringToFront()
        Me.Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        Try

            ' On the last form, the rotation wraps to index 0. For example, with 3 forms at index
            ' 2, the check is 3 = 2+1, so it goes back to the first.
            If Me.ListBox2.Items.Count = Me.ListBox2.SelectedIndex + 1 Then
                Dim MyFRMX As FrmNewWatchlist = Me.ListBox2.SelectedItem
                MyFRMX.Visible = False

                Me.ListBox2.SelectedIndex = 0
                Try

                    Dim MyFRM As FrmNewWatchlist = Me.ListBox2.SelectedItem
                    MyFRM.Visible = True

                Catch ex As Exception
                    ' If showing the first form fails, the previous one is shown again so a form
                    ' stays visible.
                    MyFRMX.Visible = True
                End Try

            Else

                Dim MyFRMX As FrmNewWatchlist = Me.ListBox2.SelectedItem
                MyFRMX.Visible = False
                Me.ListBox2.SelectedIndex += 1

                Try

                    Dim MyFRM As FrmNewWatchlist = Me.ListBox2.SelectedItem
                    MyFRM.Visible = True

                Catch ex As Exception
                    ' The same fallback applies here: the form just hidden is shown again.
                    MyFRMX.Visible = True
                End Try


            End If


        Catch ex As Exception

        End Try
    End Sub


    Private Sub frmWLFlipRuner_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    Private Sub StopWatchlistPresentationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StopWatchlistPresentationToolStripMenuItem.Click
        ' Closing runs the FormClosing handler above, which also closes every watchlist form.
        Me.Close()
    End Sub
End Class


End Namespace
