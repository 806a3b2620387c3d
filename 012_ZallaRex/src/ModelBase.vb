' Base class with shared helpers for model classes. It saves a session object to a file and loads
' it back with the binary formatter. It has a TLS server-certificate callback that asks the user
' whether to go on past validation errors, a client-certificate callback, and an error dialog. The
' server-certificate callback keeps per-instance state in AcceptedCertificates, so a certificate
' accepted once is not checked again for the life of that instance. The two certificate functions
' match the signatures of the .NET remote-validation and local-selection delegates.
Imports System.IO

Public Class ModelBase


#Region "Class Settings"
    ''' <summary>
    ''' Holds the serial-number strings of server certificates accepted so far. It stays Nothing
    ''' until the first validation call creates it.
    ''' </summary>
    Private AcceptedCertificates As Specialized.StringCollection = Nothing
#End Region


#Region "Utility Routines"
    ''' <summary>
    ''' Reads one object graph back from a file written by SerializeSession, and the caller casts
    ''' the result. FileMode.Open means a missing file throws, and nothing here catches it, so read
    ''' errors reach the caller.
    ''' </summary>
    Protected Function DeserializeSession(file As String) As Object
        Using session As FileStream = New FileStream(file, FileMode.Open)
            Dim Formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            ' The Simple assembly style lets stored types bind to the loaded assembly even when
            ' its version differs from the one that wrote the file.
            Formatter.AssemblyFormat = System.Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple
            Return Formatter.Deserialize(session)
        End Using
    End Function
    ''' <summary>
    ''' FileMode.Create replaces any existing file. Any exception while opening or writing is caught
    ''' and dropped, so a failed save gives the caller no signal and may leave a partial file.
    ''' </summary>
    Protected Sub SerializeSession(session As Object, file As String)
        Try
            Using session1 As FileStream = New FileStream(file, FileMode.Create)
                Dim Formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                Formatter.Serialize(session1, session)
            End Using
        Catch
        End Try
    End Sub
#End Region

    Private Function RemoteCertificateValidation(sender As Object, remoteCertificate As Security.Cryptography.X509Certificates.X509Certificate, chain As Security.Cryptography.X509Certificates.X509Chain, sslPolicyErrors As Net.Security.SslPolicyErrors) As Boolean
        ' The collection is created lazily on the first call, so it exists before the Contains and
        ' Add calls below.
        If AcceptedCertificates Is Nothing Then AcceptedCertificates = New Specialized.StringCollection

        ' With no policy errors the certificate is accepted without being added to the collection.
        If sslPolicyErrors = Net.Security.SslPolicyErrors.None Then
            Return True
        Else
            ' Matches on serial number only, against certificates accepted earlier by this
            ' instance, so no dialog is shown again.
            If AcceptedCertificates.Contains(remoteCertificate.GetSerialNumberString) Then Return True

            Dim resp As Boolean = True
            Dim error_message As String = "The server could not be validated for the following reason(s):"
            Dim reasons As String = ""

            'Determine Reason(s) for Validation failure
            'Certificate Chain Issues
            If ((sslPolicyErrors And Net.Security.SslPolicyErrors.RemoteCertificateChainErrors) = Net.Security.SslPolicyErrors.RemoteCertificateChainErrors) Then
                'Reject if the chain reports any status
                For Each chainStatus As Security.Cryptography.X509Certificates.X509ChainStatus In chain.ChainStatus
                    ' The Status enum is converted to Boolean here, so any nonzero flag enters
                    ' this block.
                    If chainStatus.Status Then
                        If (chainStatus.Status And Security.Cryptography.X509Certificates.X509ChainStatusFlags.NotTimeValid) = Security.Cryptography.X509Certificates.X509ChainStatusFlags.NotTimeValid Then
                            reasons &= "" & vbCrLf & "    -The certificate date is invalid"
                            resp = False
                        End If

                        If (chainStatus.Status And Security.Cryptography.X509Certificates.X509ChainStatusFlags.UntrustedRoot) = Security.Cryptography.X509Certificates.X509ChainStatusFlags.UntrustedRoot Then
                            reasons &= "" & vbCrLf & "    -The certificate CA is not trusted"
                            resp = False
                        End If

                        ' This is the same nonzero test as above, so every flagged chain element
                        ' also adds this general line. For example, a status of NotTimeValid alone
                        ' yields both the date line and the chain-errors line.
                        If chainStatus.Status Then
                            reasons &= "" & vbCrLf & "    -The certificate chain contains errors"
                            resp = False
                        End If
                    End If
                Next
            End If

            'Certificate name mismatch
            If ((sslPolicyErrors And Net.Security.SslPolicyErrors.RemoteCertificateNameMismatch) = Net.Security.SslPolicyErrors.RemoteCertificateNameMismatch) Then
                reasons &= "" & vbCrLf & "    -The certificate name is invalid"
                resp = False
            End If

            'Determine if we want to continue processing
            If resp = False Then
                reasons &= "" & vbCrLf & vbCrLf & "Do you wish to override the security check?"
                ' Choosing Yes turns the result back to accepted, and No leaves it rejected.
                ' Either way the choice is final for this call.
                If MessageBox.Show(error_message & reasons, "Security Alert: Server could not be validated", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then resp = True
            End If

            'If we are continuing, assume we will accept this certificated for this session (don't recheck later).  If user doesn't accept, this should fail anyway
            If resp Then AcceptedCertificates.Add(remoteCertificate.GetSerialNumberString)

            Return resp
        End If
    End Function
    Private Function LocalCertificateSelection(sender As Object, targetHost As String, localCertificates As Security.Cryptography.X509Certificates.X509CertificateCollection, remoteCertificate As Security.Cryptography.X509Certificates.X509Certificate, acceptableIssuers() As String) As Security.Cryptography.X509Certificates.X509Certificate
        ' Returning Nothing offers no client certificate to the server.
        Return Nothing
    End Function

    ''' <summary>
    ''' Shows the exception message and, only when an inner exception exists, the message of the
    ''' deepest one, found by following InnerException. For example, with ex→A→B it shows ex's
    ''' message, then "Innermost Exception: " and B's message. The dialog title is the exception's
    ''' full type name.
    ''' </summary>
    Public Sub ShowErrorMessage(ex As Exception)
        Dim e2 As Exception = Nothing
        If ex.InnerException IsNot Nothing Then
            e2 = ex
            Do While e2.InnerException IsNot Nothing
                e2 = e2.InnerException
            Loop
        End If
        MessageBox.Show(String.Format("{0}" & vbCrLf & vbCrLf & "{1}{2}", ex.Message, If(e2 IsNot Nothing, "Innermost Exception: ", ""), If(e2 IsNot Nothing, e2.Message, "")), ex.GetType.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Class
