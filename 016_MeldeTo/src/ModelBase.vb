' Provides shared support for model classes: saving and loading a session object with binary
' serialization, showing an exception in an error dialog, and deciding whether to trust a server's
' TLS certificate. Loading lets exceptions reach the caller, while saving discards them. The
' certificate check remembers the serial numbers the user accepted, so each certificate is asked
' about only once per instance.
Imports System.IO
Imports System.Net.Security
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography.X509Certificates

Public Class ModelBase

    ''' <summary>
    ''' Serial numbers of accepted certificates; the collection is created on the first validation
    ''' call.
    ''' </summary>
    Private AcceptedCertificates As Specialized.StringCollection

    Sub New()
        AcceptedCertificates = Nothing
    End Sub

#Region "Public Methods"

    ''' <summary>
    ''' FileMode.Open throws if the file is missing, so the caller must catch I/O and format errors
    ''' and cast the result itself.
    ''' </summary>
    Protected Function DeserializeSession(ByVal file As String) As Object
        Using stream As New FileStream(file, FileMode.Open)

            Dim formatter As New BinaryFormatter
            formatter.AssemblyFormat = Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple
            Return formatter.Deserialize(stream)

        End Using

    End Function

    ''' <summary>
    ''' FileMode.Create overwrites an existing file, and every exception is swallowed, so a failed
    ''' save goes unnoticed.
    ''' </summary>
    Protected Sub SerializeSession(ByVal session As Object, ByVal file As String)
        Try
            Using stream As New FileStream(file, FileMode.Create)
                Dim formatter As New BinaryFormatter
                formatter.Serialize(stream, session)
            End Using
        Catch
        End Try

    End Sub

    Public Sub ShowErrorMessage(ex As Exception)

        ' Walks down to the deepest InnerException, or stays Nothing if there is none. Example:
        ' for ex -> A -> B the dialog shows ex.Message, a blank line, then 'Innermost Exception: '
        ' and B's message.
        Dim iex As Exception = Nothing
        If Not ex.InnerException Is Nothing Then
            iex = ex
            Do Until iex.InnerException Is Nothing
                iex = iex.InnerException

            Loop
        End If
        Dim error_Message As String = _
           String.Format("{0}" & vbCrLf & vbCrLf & _
                         "{1}{2}", _
                         ex.Message, _
                         If(Not iex Is Nothing, "" _
                         & "Innermost Exception: ", ""), _
                         If(Not iex Is Nothing, iex.Message, ""))
        Dim error_Title As String = ex.[GetType]().ToString()
        MessageBox.Show(error_Message, _
                        error_Title, MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)

    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Returns True at once when there are no policy errors or the serial number was accepted
    ''' before. Otherwise it collects reasons and asks whether to override if any were found. A
    ''' certificate that passes or is approved is cached.
    ''' </summary>
    Private Function RemoteCertificateValidation(sender As Object, remoteCertificate As X509Certificate, chain As X509Chain, policyErrors As SslPolicyErrors) As Boolean
        If AcceptedCertificates Is Nothing Then AcceptedCertificates = New System.Collections.Specialized.StringCollection
        If policyErrors = SslPolicyErrors.None Then Return True
        If AcceptedCertificates.Contains(remoteCertificate.GetSerialNumberString()) Then Return True

        Dim Certificate_Is_valid As Boolean = True
        Dim Message As String = "The server could not be validated for the following reason(s):"
        Dim Reasons As String = ""

        'Do not allow this client to communicate with unauthenticated servers.
        If (policyErrors And SslPolicyErrors.RemoteCertificateChainErrors) = SslPolicyErrors.RemoteCertificateChainErrors Then
            ' Each failing chain entry adds the generic chain-errors line, plus a date or trust
            ' line for those flags, so an UntrustedRoot entry adds two reasons.
            For Each item As X509ChainStatus In chain.ChainStatus
                If item.Status <> X509ChainStatusFlags.NoError Then
                    If (item.Status And X509ChainStatusFlags.NotTimeValid) = X509ChainStatusFlags.NotTimeValid Then
                        Reasons += vbNewLine & "    -The certificate date is invalid"
                        Certificate_Is_valid = False
                    End If
                    If (item.Status And X509ChainStatusFlags.UntrustedRoot) = X509ChainStatusFlags.UntrustedRoot Then
                        Reasons += vbNewLine & "    -The certificate CA is not trusted"
                        Certificate_Is_valid = False
                    End If
                    If item.Status <> X509ChainStatusFlags.NoError Then
                        Reasons += vbNewLine & "    -The certificate chain contains errors"
                        Certificate_Is_valid = False
                    End If
                End If
            Next
        End If

        If (policyErrors And SslPolicyErrors.RemoteCertificateNameMismatch) = SslPolicyErrors.RemoteCertificateNameMismatch Then
            Reasons += vbNewLine & "    -The certificate name is invalid"
            Certificate_Is_valid = False
        End If

        If Not Certificate_Is_valid Then
            Reasons &= vbNewLine & vbNewLine & "Do you wish to override the security check?"
            If MessageBox.Show(Message & Reasons, "Security Alert: Server could not be validated", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then Certificate_Is_valid = True
        End If

        ' A rejected certificate is not cached, so it prompts again on the next connection.
        If Certificate_Is_valid Then AcceptedCertificates.Add(remoteCertificate.GetSerialNumberString())
        Return Certificate_Is_valid
    End Function

    ''' <summary>
    ''' Supplies no client certificate, so no client authentication takes place.
    ''' </summary>
    Private Function LocalCertificateSelection(sender As Object, targetHost As String, localCertificates As X509CertificateCollection, remoteCertificate As X509Certificate, acceptableIssuers As String()) As X509Certificate
        'In this example, the server does not validate a client certificate
        'so a null reference is passed.
        Return Nothing
    End Function

#End Region

End Class
