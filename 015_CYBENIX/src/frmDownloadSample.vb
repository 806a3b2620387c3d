' Gives the user a sample spreadsheet for placing many orders at once. When the SLTP box is
' ticked, a bundled file from Master.MyDataPath is copied to the desktop under a name that does
' not clash with existing files. Otherwise the chosen format, lookup type and optional columns are
' turned into a query string, and the server sample page opens in a new FrmOutofMDI browser
' window. GetSampleFile posts the same kind of parameters to that page on a background task and
' hands back the response as a Task.
Imports System.IO
Imports Cybenix

Namespace CYBENIX
Public Class frmDownloadSample
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub CopySLTPSample()
        Try
            MessageBox.Show(Me, "Your sample will be copied to your desktop", "CybenixTrader")
            Dim i As Short = 1
            ' The desktop path is the first candidate name, and the loop below only changes it if
            ' a file with that name already exists.
            Dim fileName As String = My.Computer.FileSystem.SpecialDirectories.Desktop + "\Mass_Place_Orders_Sample_With_SLTP_Limit.xls"
            Dim fileStringOnly = System.IO.Path.GetFileNameWithoutExtension(fileName)
            Dim fileExtOnly = System.IO.Path.GetExtension(fileName)
            Dim dirName = System.IO.Path.GetDirectoryName(fileName)
            Dim pathString = fileName

            ' Suffixes are tried in order until a free name is found, so an existing
            ' Mass_Place_Orders_Sample_With_SLTP_Limit.xls leads to
            ' Mass_Place_Orders_Sample_With_SLTP_Limit(1).xls, then (2), and so on.
            Do While System.IO.File.Exists(pathString)
                Dim tempFileName = String.Format("{0}({1})", fileStringOnly, i)
                i = i + 1
                pathString = System.IO.Path.Combine(dirName, tempFileName + fileExtOnly)
            Loop
            Dim newFileName As String = Master.MyDataPath + "mass_placing_orders_sample_SLTP_With_Limit.xls"
            ' The target name was just checked not to exist. A missing source or a copy failure
            ' lands in the Catch below and is shown as a message.
            File.Copy(newFileName, pathString)
            MessageBox.Show(Me, "Your sample is copied to your desktop successfully", "CybenixTrader")

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "CybenixTrader")

        End Try

    End Sub
    Private Function GetSampleFile(Values As Dictionary(Of String, String)) As Task(Of String)
        ' The task returned to the caller only completes when SetResult runs after PostSKPage
        ' returns.
        Dim tcs As New TaskCompletionSource(Of String)
        Task.Factory.StartNew(Sub()


                                  Dim response As String = ""

                                  response = Master.PostSKPage(Master.ServerPath.ToString + "/brokers/mass_placing_orders_sample.php", Values)

                                  tcs.SetResult(response)
                              End Sub)
        Return tcs.Task
    End Function
    Private Sub frmDownloadSample_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Excel format and symbol-plus-market lookup are preselected, so a download with no other
        ' choices still sends a type and a lookup code.
        Me.RbExecl.Checked = True
        Me.RbSymbolMkt.Checked = True
    End Sub

    Private Async Sub BtnDownload_Click(sender As Object, e As EventArgs) Handles BtnDownload.Click
        ' The SLTP sample is a local file, so the format and lookup options are ignored on this
        ' path.
        If Me.chkSLTP.Checked Then
            CopySLTPSample()
            Exit Sub

        End If
        Dim isExcel = False
        Dim waittofinsh As String = ""
        Dim subUser As Boolean = False
        Dim incustodion As Boolean = False
        Dim isDone As [String] = String.Empty
        Dim parms As New Dictionary(Of [String], [String])()
        Dim SampleWindow As FrmOutofMDI
        Try

            If Me.RbExecl.Checked Then
                parms.Add("type", "xls")
                isExcel = True
                ' Each block appends its part of the query string. For example, Excel with ISIN
                ' lookup and custodian ticked gives "type=xls&lookupType=IM&includeCustodian=1".
                isDone = isDone & "type=xls&lookupType="
            Else
                parms.Add("type", "csv")
                isExcel = False
                isDone = isDone & "type=csv&lookupType="
            End If
            If Me.RbSymbolMkt.Checked Then
                parms.Add("lookupType", "SM")
                waittofinsh = "SM"
                isDone = isDone & "SM"
            End If
            If Me.RbIsinMkt.Checked Then
                parms.Add("lookupType", "IM")
                waittofinsh = "IM"
                isDone = isDone & "IM"
            End If
            If Me.RbBloomberg.Checked Then
                parms.Add("lookupType", "BC")
                waittofinsh = "BC"
                isDone = isDone & "BC"
            End If
            If Me.chkCustodion.Checked Then
                parms.Add("includeCustodian", "1")
                incustodion = True
                isDone = isDone & "&includeCustodian=1"
            End If
            If Me.chkSubUserID.Checked Then
                parms.Add("includeSubUser", "1")
                subUser = True
                isDone = isDone & "&includeSubUser=1"
            End If
            SampleWindow = New FrmOutofMDI()
            ' The server page is opened directly with the query string built above.
            SampleWindow.webBrowser1.Navigate(Master.ServerPath.ToString + "/brokers/mass_placing_orders_sample.php?" + isDone)
            SampleWindow.Show()

        Catch exception As Exception
            MsgBox(exception.ToString())
        End Try
    End Sub
End Class
End Namespace
