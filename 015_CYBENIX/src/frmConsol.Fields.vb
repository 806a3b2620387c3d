' Builds the consolidated order form. The constructor first closes the form when trading is
' disabled. Otherwise it subscribes to events from Master and its API connection, attaches one
' sort-indicator filter to both grids and puts the socket in real-time watchlist mode. It then
' shows a user combo for clients or a free-text user box for everyone else. Under Option Compare
' Text, string comparisons such as UserType = "broker" ignore case.
Option Compare Text
Imports log4net
Imports Infragistics
Imports System
Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.Threading.Thread
Imports Infragistics.Win.UltraWinGrid
Imports System.Windows.Forms
Imports System.Linq
Imports Tools.ExcelCls
Imports Tools.Paths
Imports Tools.RTD
Imports Tools.Cls_Language
Imports System.ComponentModel.DescriptionAttribute
Namespace CYBENIX
Partial Public Class frmConsol

    Inherits System.Windows.Forms.Form

    Private CashDT As New DsObjects.DtAvailableForTradeDataTable
    Private Ds As New DsWatchlist
    Private PortfolioDT As New DsObjects.DtPortfolioDataTable
    Private dssell As New DsObjects

    Private BuySell As String = "1"
    ' The side codes that BuySell takes: "1" buy, "-1" sell.
    Private Enum orderType
        Buy = 1
        sell = -1
    End Enum
    Private lastUser As String = ""
    Dim GbDs As New Data.DataTable
#Region "Sockets"
#End Region

    Dim CalledFromPos As Boolean = False
    Public isModifying As Boolean = False
    Dim isclosed As Boolean = False
    Dim FirstRun As Boolean = True
    Public SubUserIDvsName As New Hashtable
    Public search As Boolean = False
    Public CalledFromChartToModify As Boolean = False
    Public RepliedFailModifyToChart As Boolean = True
    Dim calledForSpicialTID As Boolean = False
    Dim test As Boolean = False

    Dim CalledCust As String = ""
    Dim CustSelectedFirstTime As Boolean = False

    Dim gf As Boolean = False
    Dim popupopen As Boolean = False
    Dim allDone As Boolean = False

    Dim custodianFilled As Boolean = False
    Dim uchanged As Boolean = False

    Dim DoingComme As Boolean = False

    Dim isshiftas As Boolean = False

    Dim dontAllowrun As Boolean = False
    Dim fromTab As Boolean = False
    ''' <summary>
    ''' Anchored at both ends, so the whole string must match and an empty string fails. Inside the
    ''' brackets \b means backspace, not a word boundary.
    ''' </summary>
    Dim pattern As String = "^[A-Za-z0-9.#_^\b@\d_-]+$"

    Dim isme As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Close does nothing before the window exists, so the form closes itself once it loads and
        ' the rest of the constructor is skipped.
        If Master.IsTradingDisabled Then
            Me.Close()
            AddHandler Me.Load, Sub(s As Object, e As EventArgs) Me.Close()
            Exit Sub
        End If

        ' This is attached before the Try, so it stays in place even if the setup below throws.
        AddHandler Master.ActiveUserChanged, AddressOf UserChangedFromMaster

        ' Both grids share the same filter instance.
        Me.UltraGrid2.CreationFilter = Me.TheSortIndicatorRemover

        Me.Holding.CreationFilter = Me.TheSortIndicatorRemover

        Me.sock.MKT = "Chart"
        Me.sock.IsRealTimeWatchlist = True

        search = False


        Try
            AddHandler Master.GoBack, AddressOf SetBack
            AddHandler Master.GoFront, AddressOf SetFront

            PictureBox1.Cursor = Cursors.Hand
            Me.txtqty.Tag = "1"

            'feel users by condition
            If Master.UserType = "broker" Then

                Me.PictureBox1.Visible = True
                Me.lblname1.Visible = True

                Try
                    Dim xx As String = Master.lastSelectedUser


                Catch ex As Exception


                End Try
            Else
                ' Only brokers skip this, so clients and every other user type lose the
                ' order-source combo and its label.
                Me.cboOrders.Visible = False
                Me.lblSource.Visible = False
            End If

            AddHandler Master.objMasterAPIConnection.NameReady, AddressOf catchname
            AddHandler Master.objMasterAPIConnection.PortfolioReady, AddressOf portHandler
            AddHandler Master.objMasterAPIConnection.Cashready, AddressOf cashIscoming
            AddHandler Master.CleanConsol, AddressOf CleanMe

            If Master.UserType = "client" Then
                cboUsers.Visible = True
                txtUName.Visible = False
                lblname1.Visible = False

                Dim i As Integer
                If Not isModifying Then
                    If Master.ObjDsAll.DtUserGroup.Rows.Count > 0 Then
                        For i = 0 To Master.ObjDsAll.DtUserGroup.Rows.Count - 1
                            ' Column 0 holds the user id and is the item value; column 1 holds the
                            ' name shown in the list, which the match below also uses as the combo
                            ' text.
                            Me.cboUsers.Items.Add(Master.ObjDsAll.DtUserGroup.Rows(i).Item(0), CStr(Master.ObjDsAll.DtUserGroup.Rows(i).Item(1)))
                        Next

                        For i = 0 To Master.ObjDsAll.DtUserGroup.Rows.Count - 1
                            Dim tmpUserId As String = Master.ObjDsAll.DtUserGroup.Rows(i).Item(0).ToString
                            ' Val returns 0 for a leading zero and also for a leading non-digit,
                            ' so in both cases one character is dropped. For example, "0123"
                            ' becomes "123" before it is compared with mappedUserId.
                            If Val(Mid(tmpUserId, 1, 1)) = 0 Then
                                tmpUserId = Strings.Right(tmpUserId, Len(tmpUserId) - 1)

                            End If
                            ' Each matching row overwrites the text, so if several ids match, the
                            ' last one wins.
                            If Master.mappedUserId = tmpUserId Then
                                cboUsers.Text = CStr(Master.ObjDsAll.DtUserGroup.Rows(i).Item(1))
                                Me.txtUName.Text = Master.mappedUserId
                                ' This runs the leave handler as if the box had lost focus, with
                                ' no sender or args, so that handler must cope with Nothing.
                                txtUName_Leave(Nothing, Nothing)
                            End If

                        Next
                    End If
                End If



            Else
                cboUsers.Visible = False
                txtUName.Visible = True
                ' Pumps pending window messages before the constructor goes on.
                Application.DoEvents()

            End If

        Catch ex As Exception
            ' Any exception is logged and then swallowed, so setup stops partway, but handlers
            ' already added stay attached and the language switch below still runs.
            Master.Logger("Consol: Loading Function   ", Now, ex.Message())
        End Try

        ' This sits outside the Try, so it runs whatever happened during setup.
        If Master.Lang = 1 Then ChangeLanguage("ar-JO")
    End Sub


End Class
End Namespace
