Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Password hashes: the stored system password and the key of every update web service call.
''' </summary>
Public Class clsSecurity

    Public Enum HashType
        MD5
    End Enum

    ''' <summary>
    ''' Base64 hash of the UTF-8 bytes of a value.
    ''' </summary>
    Public Shared Function CreateHash(ByVal strValue As String, ByVal htType As HashType) As String
        Using haAlgorithm As HashAlgorithm = System.Security.Cryptography.MD5.Create()
            Return Convert.ToBase64String(haAlgorithm.ComputeHash(Encoding.UTF8.GetBytes(strValue)))
        End Using
    End Function

    ''' <summary>
    ''' Hash of a value salted with the current UTC minute (yyyyMMddHHmm), so that a server that
    ''' knows the value can check the key against the minutes around its own clock.
    ''' </summary>
    Public Shared Function CreateTemporalSaltedHash(ByVal strValue As String, ByVal htType As HashType) As String
        Return CreateHash(strValue & DateTime.UtcNow.ToString("yyyyMMddHHmm", Globalization.CultureInfo.InvariantCulture), htType)
    End Function

End Class
