Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

Public Class CertificateValidationAlwaysAccept
    Implements ICertificatePolicy
    Public Function CheckValidationResult(srvPoint As System.Net.ServicePoint, cert As System.Security.Cryptography.X509Certificates.X509Certificate, request As System.Net.WebRequest, problem As Integer) As Boolean Implements System.Net.ICertificatePolicy.CheckValidationResult
        ' Returns True only when the problem code is zero, so the platform accepts the certificate
        ' only when it reported no problem with it.
        Return problem = 0
    End Function
End Class
