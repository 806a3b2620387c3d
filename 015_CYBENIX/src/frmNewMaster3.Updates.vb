' Runs the main form's startup and update checks, moving most blocking steps (a file download, a
' ten-second sleep, the startup data load) onto thread-pool tasks and continuing after each Await.
' CheckMyUpdates chooses a version file by user type, compares its version with the running one
' and, only when it is newer, stores the setup link and raises the alerts. DelayedWork orders
' startup: background data load, account settings, dataset setup, settings, index rows, then
' positions. Option Compare Text makes each string = test here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Threading

Namespace CYBENIX
    Partial Public Class frmNewMaster3
        Inherits Form

        ''' <summary>
        ''' Only a result equal to "404" sets RedirectUrlIsMissing; any other result leaves the flag
        ''' unchanged, and an exception shows its full text in a message box.
        ''' </summary>
        Private Async Sub IsRedirectUrlExists()
            Try
                Dim result As String = ""
                result = Await Master.URLIsNot404(Master.ServerPath.ToString() & "/api/redirecturi.php")
                If result = "404" Then Master.RedirectUrlIsMissing = True
            Catch ex As Exception
                MsgBox(ex.ToString())
            End Try
        End Sub

        ''' <summary>
        ''' The whole check runs inside one pool task and every exception is swallowed, so a failed
        ''' check simply ends with no alert.
        ''' </summary>
        Public Async Sub CheckMyUpdates()
            Dim isNewVersion As Boolean = False
            Await Task.Factory.StartNew(Sub()
                                            Dim serverVersion As String
                                            Dim currentVersion As String
                                            Dim setupFile As String
                                            Try
                                                Try
                                                    currentVersion = CStr(PublicDiff.AppVersion)
                                                    isNewVersion = False
                                                    ' Clients read version.txt from version.php and
                                                    ' every other user type reads BrokerVersion.txt from
                                                    ' BrokerVersion.php; both branches parse the file
                                                    ' the same way.
                                                    If Master.UserType = "client" Then
                                                        Try
                                                            Dim rnd As New Random()
                                                            Dim rndNum As Integer = rnd.Next()
                                                            Dim wc As New WebClient()
                                                            ' Deleting the old copy first means a failed
                                                            ' download leaves no file, so ReadAllText throws and
                                                            ' the Catch ends the check instead of reusing a
                                                            ' stale version.
                                                            If File.Exists(Master.MyDataPath & "version.txt") Then File.Delete(Master.MyDataPath & "version.txt")
                                                            Dim parts() As String
                                                            Try
                                                                ' The random query value makes each request URL
                                                                ' different from the one before.
                                                                wc.DownloadFile(My.Settings.UpdateServer & "version.php?random=" & rndNum, Master.MyDataPath & "version.txt")
                                                            Catch ex As Exception
                                                            End Try
                                                            serverVersion = File.ReadAllText(Master.MyDataPath & "version.txt")
                                                            ' The file holds "version;setup", e.g.
                                                            ' "2.1.0;setup.exe" gives serverVersion "2.1.0" and
                                                            ' setupFile "setup.exe"; text without ";" makes
                                                            ' parts(1) throw and skips the update.
                                                            parts = serverVersion.Split(";"c)
                                                            setupFile = Trim(parts(1))
                                                            serverVersion = Trim(parts(0))
                                                            ' A result below zero sets isNewVersion, and
                                                            ' UpgradeFileURL becomes the update server followed
                                                            ' by the setup file name.
                                                            If EvsaTra.Checker.CompareVersions(currentVersion, serverVersion) < 0 Then
                                                                isNewVersion = True
                                                                UpgradeFileURL = My.Settings.UpdateServer & Trim(setupFile)
                                                            End If
                                                        Catch ex As Exception
                                                        End Try
                                                    Else
                                                        Try
                                                            Dim wc As New WebClient()
                                                            If File.Exists(Master.MyDataPath & "BrokerVersion.txt") Then File.Delete(Master.MyDataPath & "BrokerVersion.txt")
                                                            Dim parts() As String
                                                            Try
                                                                Dim rnd As New Random()
                                                                Dim rndNum As Integer = rnd.Next()
                                                                wc.DownloadFile(My.Settings.UpdateServer & "BrokerVersion.php?random=" & rndNum, Master.MyDataPath & "BrokerVersion.txt")
                                                            Catch ex As Exception
                                                            End Try
                                                            serverVersion = File.ReadAllText(Master.MyDataPath & "BrokerVersion.txt")
                                                            parts = serverVersion.Split(";"c)
                                                            setupFile = Trim(parts(1))
                                                            serverVersion = Trim(parts(0))
                                                            If EvsaTra.Checker.CompareVersions(currentVersion, serverVersion) < 0 Then
                                                                isNewVersion = True
                                                                UpgradeFileURL = My.Settings.UpdateServer & Trim(setupFile)
                                                            End If
                                                        Catch ex As Exception
                                                        End Try
                                                    End If
                                                    If isNewVersion Then
                                                        ' A second comparison, against
                                                        ' Application.ProductVersion, must also be below
                                                        ' zero before any alert appears; serverVersion is
                                                        ' always assigned once isNewVersion is True.
                                                        If EvsaTra.Checker.CompareVersions(Application.ProductVersion, serverVersion.Trim()) < 0 Then
                                                            ' The CrLf is stripped from the setup name before it
                                                            ' is joined into the link.
                                                            Master.LatestAppVersionLink = My.Settings.UpdateServer & Trim(setupFile).Replace(vbCrLf, "")
                                                            Master.ShowDesktopAlert("New Update Available!", "A new version of the application is available " & Trim(setupFile).Replace(vbCrLf, "") & " click here to start downloading", "UpdateAvailable")
                                                            ShowUpdateNotification("A new version of the application is available click here to start downloading!", My.Settings.UpdateServer & Trim(setupFile).Replace(vbCrLf, ""))
                                                        End If
                                                    End If
                                                Catch ex As Exception
                                                End Try
                                            Catch ex As Exception
                                            End Try
                                        End Sub)
        End Sub

        ''' <summary>
        ''' The ten-second wait runs on a pool thread, so the UI is not blocked; the menu item is
        ''' changed only after the Await, back on the UI thread when this was called from it.
        ''' </summary>
        Private Async Sub CheckForWebview2Runtime()
            Await Task.Factory.StartNew(Sub()
                                            Thread.Sleep(10000)
                                            Master.WebView2Ready()
                                        End Sub)
            If Master.WebView2RuntimeExists Then InstallOptionsForWebViewToolStripMenuItem.Visible = False
        End Sub

        ''' <summary>
        ''' Process.Start runs on a pool thread and every failure is ignored, so a bad link opens
        ''' nothing and reports nothing.
        ''' </summary>
        Private Async Sub StartDownload(downloadStr As String)
            Try
                Await Task.Factory.StartNew(Sub()
                                                Try
                                                    Process.Start(downloadStr)
                                                Catch ex As Exception
                                                End Try
                                            End Sub)
            Catch ex As Exception
            End Try
        End Sub

        Public Async Sub DelayedWork()
            Try
                showanmi()
            Catch ex As Exception
            End Try
            ' Awaiting an empty task returns control to the message loop once, letting the window
            ' paint after showanmi before the data load begins.
            Await Task.Factory.StartNew(Sub()
                                        End Sub)
            ' OtherAccountSettings and every later step wait until LoadStartupData has finished on
            ' its pool thread.
            Await Task.Factory.StartNew(AddressOf LoadStartupData)
            OtherAccountSettings()
            Try
                ' BeginInvoke only queues IntilizeDs, so it runs after this method returns, and
                ' IsRealTimeWatchlist is already True by then.
                BeginInvoke(New Action(AddressOf IntilizeDs))
                Master.IsRealTimeWatchlist = True
            Catch ex As Exception
                Master.Logger("Master shown ", Now, ex.Message)
            End Try
            loadSettings()
            ' The index strip's rows start here, as frmTickerBar starts its own.
            IndexHolder1.IndexRow1.init()
            IndexHolder1.IndexRow2.init()
            ' A LoadPS failure is ignored, and the positions control is refreshed either way.
            Try
                UczPositions1.LoadPS()
            Catch ex As Exception
            End Try
            UczPositions1.Refresh()
        End Sub

    End Class
End Namespace
