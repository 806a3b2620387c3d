Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.ServiceModel.Channels
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.Serialization.Formatters.Binary
Imports Excel = Microsoft.Office.Interop.Excel

Namespace CYBENIX
Partial Public Class frmLognew
    Inherits System.Windows.Forms.Form

    Public IndxIDs As New ArrayList
    Public serverList As New System.Collections.Specialized.NameValueCollection
    Public serverARList As New System.Collections.Specialized.NameValueCollection
    Public listvisted As Boolean = False
    Public cancellogin As Boolean = False
    Public ApplicationIsClosing As Boolean = False
    Public IsUsingHD As Boolean = False
    Public lblStatus As New Label
    Public Minus_Indec As Boolean = False
    Public logStarted As Boolean = False
    Public test As Object
    Public IsWhiteLabel As Boolean = False
    Public WhiteLabelHost As String = ""
    Public WhiteLabelPort As String = ""
    Public WhiteLabelSite As String = ""
    Public WhiteLabelSiteInfo As String = ""
    Public WhiteLabelServerAddress As String = ""
    Private m_styleLibraryWatcher As FileSystemWatcher = Nothing

    Sub New()

        Try
            Dim i As Integer = 0
            Try


                For i = 0 To 1000 'remove any temp folders from APPDATA


                    If System.IO.Directory.Exists(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & Master.UserType & "\tmp" & i) = True Then
                        System.IO.Directory.Delete(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & Master.UserType & "\tmp" & i, True)
                    End If

                Next
            Catch ex As Exception
            End Try
            Try

                If Master.AlreadyFilesShipped = False Then

                    Dim myFiles() As String
                    myFiles = Directory.GetFiles(Application.StartupPath, "*.exe")

                    If Directory.Exists(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType) = False Then
                        Try
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType)
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\img")
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\images")
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\images\flags")
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\Settings")
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\Templates")
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLCustome")
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLMKTS")
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLSettings")
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLSettings2")
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLTemplates")
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLTemplatesFixed")
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\ZalriVioServer")
                            Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\StyleLibraries")

                            CopyDirectory(Application.StartupPath & "\Settings", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\Settings", False)
                            CopyDirectory(Application.StartupPath & "\Templates", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\Templates", False)
                            CopyDirectory(Application.StartupPath & "\TemplatesFixed", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\TemplatesFixed", False)
                            CopyDirectory(Application.StartupPath & "\WLCustome", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLCustome", False)
                            CopyDirectory(Application.StartupPath & "\WLMKTS", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLMKTS", False)
                            CopyDirectory(Application.StartupPath & "\WLSettings", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLSettings", False)
                            CopyDirectory(Application.StartupPath & "\WLSettings2", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLSettings2", False)
                            CopyDirectory(Application.StartupPath & "\WLTemplates", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLTemplates", False)
                            CopyDirectory(Application.StartupPath & "\WLTemplatesFixed", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLTemplatesFixed", False)
                            CopyDirectory(Application.StartupPath & "\ZalriVioServer", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\ZalriVioServer", False)
                            CopyDirectory(Application.StartupPath & "\StyleLibraries", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\StyleLibraries", False)

                            CopyDirectory(Application.StartupPath & "\Indicators", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\Indicators", False)


                        Catch ex As Exception

                            log.Error(ex.ToString)

                        End Try
                        myFiles = Directory.GetFiles(Application.StartupPath, "*.norvarel")
                        For Each fileName As String In myFiles
                            Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                            System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), False)

                        Next
                        myFiles = Directory.GetFiles(Application.StartupPath, "*.ini")
                        For Each fileName As String In myFiles
                            Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                            System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), False)
                        Next
                        myFiles = Directory.GetFiles(Application.StartupPath, "*.SET")
                        For Each fileName As String In myFiles
                            Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                            System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), False)
                        Next
                        myFiles = Directory.GetFiles(Application.StartupPath, "*.wlx")
                        For Each fileName As String In myFiles
                            Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                            System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), False)

                        Next
                        myFiles = Directory.GetFiles(Application.StartupPath, "*.cybenix")
                        For Each fileName As String In myFiles
                            Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                            System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), False)
                        Next
                        myFiles = Directory.GetFiles(Application.StartupPath, "*.xml")
                        For Each fileName As String In myFiles
                            Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                            System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), False)
                        Next
                        Try
                            myFiles = Directory.GetFiles(Application.StartupPath, "LaunchBrowser.bat")
                            For Each fileName As String In myFiles
                                Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                                System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), True)
                            Next
                        Catch ex As Exception

                        End Try
                    Else
                        Try
                            If Directory.Exists(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLSettings2") = False Then
                                Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLSettings2")
                            End If
                            CopyDirectory(Application.StartupPath & "\WLSettings2", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\WLSettings2", False)
                        Catch ex As Exception

                        End Try
                        Try
                            myFiles = Directory.GetFiles(Application.StartupPath, "*.xml")
                            For Each fileName As String In myFiles
                                Try
                                    Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                                    Dim z2 = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z)
                                    Dim info As New IO.FileInfo(Path.Combine(Application.StartupPath, z))
                                    Dim info2 As New IO.FileInfo(z2)
                                    If info.LastWriteTime > info2.LastWriteTime Then
                                        System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), True)

                                    End If
                                Catch ex As Exception

                                End Try
                            Next
                        Catch ex As Exception

                        End Try
                        Try
                            myFiles = Directory.GetFiles(Application.StartupPath, "*.norvarel")
                            For Each fileName As String In myFiles
                                Try
                                    Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                                    Dim z2 = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z)
                                    Dim info As New IO.FileInfo(Path.Combine(Application.StartupPath, z))
                                    Dim info2 As New IO.FileInfo(z2)
                                    If info.LastWriteTime > info2.LastWriteTime Then
                                        System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), True)

                                    End If
                                Catch ex As Exception

                                End Try
                            Next
                        Catch ex As Exception

                        End Try
                        Try
                            myFiles = Directory.GetFiles(Application.StartupPath, "GMOL*" & LayoutIgroupedFileCount & "norvarel*")
                            For Each fileName2 As String In myFiles
                                Try
                                    Dim z = fileName2.Substring(Application.StartupPath.Length + 1)
                                    Dim z2 = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z)
                                    If File.Exists(z2) Then ' do nothing
                                    Else
                                        Dim info As New IO.FileInfo(Path.Combine(Application.StartupPath, z))
                                        Dim info2 As New IO.FileInfo(z2)
                                        If info.LastWriteTime > info2.LastWriteTime Then
                                            System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), True)
                                        End If
                                    End If
                                Catch ex As Exception

                                End Try
                            Next
                        Catch ex As Exception

                        End Try


                        Try
                            myFiles = Directory.GetFiles(Application.StartupPath, "LaunchBrowser.bat")
                            For Each fileName As String In myFiles
                                Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                                System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), True)
                            Next
                        Catch ex As Exception

                        End Try


                    End If
                    CopyDirectory(Application.StartupPath & "\ZalriVioServer", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\ZalriVioServer", True)
                    CopyDirectory(Application.StartupPath & "\Sounds", Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\Sounds", True)
                    If Directory.Exists(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\updater") = False Then
                        Directory.CreateDirectory(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\updater")
                    End If
                    Try
                        myFiles = Directory.GetFiles(Application.StartupPath, "*.pdb")
                        For Each fileName As String In myFiles
                            Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                            System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), True)
                        Next
                    Catch ex As Exception

                    End Try
                    myFiles = Directory.GetFiles(Application.StartupPath, "*.exe")
                    For Each fileName As String In myFiles
                        Try
                            Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                            Dim z2 = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z)
                            Dim info As New IO.FileInfo(Path.Combine(Application.StartupPath, z))
                            Dim info2 As New IO.FileInfo(z2)
                            If info.LastWriteTime > info2.LastWriteTime Then
                                System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), True)

                            End If
                        Catch ex As Exception

                        End Try
                    Next
                    myFiles = Directory.GetFiles(Application.StartupPath, "*.dll")
                    For Each fileName As String In myFiles
                        Try
                            Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                            Dim z2 = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z)
                            Dim info As New IO.FileInfo(Path.Combine(Application.StartupPath, z))
                            Dim info2 As New IO.FileInfo(z2)
                            If info.LastWriteTime > info2.LastWriteTime Then
                                System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), True)
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                    myFiles = Directory.GetFiles(Application.StartupPath, "*.png")
                    For Each fileName As String In myFiles
                        Try
                        Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                        Dim z2 = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z)
                        Dim info As New IO.FileInfo(Path.Combine(Application.StartupPath, z))
                        Dim info2 As New IO.FileInfo(z2)
                        If info.LastWriteTime > info2.LastWriteTime Then
                            System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), True)
                        End If
                        Catch ex As Exception
                            log.Error(ex.ToString)
                        End Try
                    Next
                    myFiles = Directory.GetFiles(Application.StartupPath, "*.xls")
                    For Each fileName As String In myFiles
                        Try
                        Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                        Dim z2 = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z)
                        Dim info As New IO.FileInfo(Path.Combine(Application.StartupPath, z))
                        Dim info2 As New IO.FileInfo(z2)
                        If info.LastWriteTime > info2.LastWriteTime Then
                            System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), True)
                        End If
                        Catch ex As Exception
                            log.Error(ex.ToString)
                        End Try
                    Next
                    myFiles = Directory.GetFiles(Application.StartupPath, "*.wav")
                    For Each fileName As String In myFiles
                        Try
                        Dim z = fileName.Substring(Application.StartupPath.Length + 1)

                        Dim z2 As String = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z)
                        Dim info As New IO.FileInfo(Path.Combine(Application.StartupPath, z))
                        Dim info2 As New IO.FileInfo(z2)
                        If info.LastWriteTime > info2.LastWriteTime Then
                            System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), True)
                        End If
                        Catch ex As Exception
                            log.Error(ex.ToString)
                        End Try
                    Next
                    myFiles = Directory.GetFiles(Application.StartupPath, "*.jpg")
                    For Each fileName As String In myFiles
                        Try
                        Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                        Dim z2 As String = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z)
                        Dim info As New IO.FileInfo(Path.Combine(Application.StartupPath, z))
                        Dim info2 As New IO.FileInfo(z2)
                        If info.LastWriteTime > info2.LastWriteTime Then
                            System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), True)
                        End If
                        Catch ex As Exception
                            log.Error(ex.ToString)
                        End Try
                    Next
                    myFiles = Directory.GetFiles(Application.StartupPath, "*.config")
                    For Each fileName As String In myFiles
                        Try
                        Dim z = fileName.Substring(Application.StartupPath.Length + 1)
                        Dim z2 As String = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z)
                        Dim info As New IO.FileInfo(Path.Combine(Application.StartupPath, z))
                        Dim info2 As New IO.FileInfo(z2)
                        If info.LastWriteTime > info2.LastWriteTime Then
                            System.IO.File.Copy(System.IO.Path.Combine(Application.StartupPath, z), System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType, z), True)
                        End If
                        Catch ex As Exception
                            log.Error(ex.ToString)
                        End Try
                    Next
                    MyDataPath = Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\"
                    MyOldDataPath = Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-" & UserType & "\"
                    SetFolder = MyDataPath
                    Dim appDataFolderName As String = GetSetting("NORVAREL" & UserType & IsOCLVersion, "Settings", "AppDataFolderName", "").ToString
                    Dim myNewAppDataFolderName As String = MyDataPath
                    If appDataFolderName = "" Then appDataFolderName = MyOldDataPath
                    If appDataFolderName <> myNewAppDataFolderName Then

                        'Copy some files required 
                        Try

                            If System.IO.Directory.Exists(appDataFolderName) Then
                                Dim myFiles2 = System.IO.Directory.GetFiles(appDataFolderName & "Settings", "*.*")
                                Dim count2 As Integer = myFiles2.Count
                                If count2 > 0 Then CopyDirectory(appDataFolderName & "Settings", MyDataPath & "Settings", True)

                            End If
                        Catch ex As Exception

                        End Try
                        Try

                            If System.IO.Directory.Exists(appDataFolderName) Then
                                Dim myFiles2 = Directory.GetFiles(appDataFolderName & "WLCustome", "*.*")
                                Dim count2 As Integer = myFiles2.Count
                                If count2 > 0 Then CopyDirectory(appDataFolderName & "WLCustome", MyDataPath & "WLCustome", True)

                            End If
                        Catch ex As Exception

                        End Try
                        Try

                            If System.IO.Directory.Exists(appDataFolderName) Then
                                Dim myFiles2 = Directory.GetFiles(appDataFolderName & "WLTemplates", "*.*")
                                Dim count2 As Integer = myFiles2.Count
                                If count2 > 0 Then CopyDirectory(appDataFolderName & "WLTemplates", MyDataPath & "WLTemplates", True)

                            End If
                        Catch ex As Exception

                        End Try
                        SaveSetting("NORVAREL" & UserType & IsOCLVersion, "Settings", "AppDataFolderName", MyDataPath)
                    End If
                    AlreadyFilesShipped = True
                End If


            Catch ex As Exception

            Finally
                MyDataPath = Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\CybenixTrader-2-" & UserType & "\"
                Initializelog(MyDataPath)
                System.Windows.Forms.Application.DoEvents()
            End Try

            InitializeComponent()
            UserStyle = GetSetting("NORVAREL", "SystemStyle", "Style2", "NoirModerne.isl")
            Try

                AppStylingUtilities.LoadStyleFromResource(UserStyle)


            Catch ex As Exception
                System.Console.WriteLine("Problem Loading Window theme at start")
            End Try
            ReadAndApplyLanguageSettings()
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
