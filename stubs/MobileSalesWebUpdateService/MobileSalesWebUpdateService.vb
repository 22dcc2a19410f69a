' Stand-in for the update web service MobileSalesWebUpdateService that 003 calls (a server that
' can't be had). It serves the customers and products of two CSV files, customers.csv
' (cmCode,cmName,cmPriceCat) and products.csv (pmCode,pmBarCode,pmDesc,Packing,pmPrice1..n), from
' the folder named by UPDATE_SERVICE_DATA, their modify times from those files, and its own clock.
' Every call but GetTimeDate needs the key that 003's clsSecurity.CreateTemporalSaltedHash makes
' of the password in UPDATE_SERVICE_PASSWORD; any other key is refused with a SOAP fault.
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Microsoft.VisualBasic.FileIO

<WebService([Namespace]:="http://www.salesvendor.example/MobileSalesWebUpdateService")>
<WebServiceBinding(Name:="MobileSalesWebUpdateServiceSoap")>
Public Class MobileSalesWebUpdateService
    Inherits WebService

    <WebMethod()>
    Public Function GetTimeDate() As Date
        Return Date.UtcNow
    End Function

    <WebMethod()>
    Public Function GetCustomersModifyTime(ByVal strKey As String) As Date
        Return File.GetLastWriteTime(DataFile(strKey, "customers.csv"))
    End Function

    <WebMethod()>
    Public Function GetCustomersDataSet(ByVal strKey As String) As DataSet
        Return ReadCsv(DataFile(strKey, "customers.csv"))
    End Function

    <WebMethod()>
    Public Function GetProductsModifyTime(ByVal strKey As String) As Date
        Return File.GetLastWriteTime(DataFile(strKey, "products.csv"))
    End Function

    <WebMethod()>
    Public Function GetProductsDataSet(ByVal strKey As String) As DataSet
        Return ReadCsv(DataFile(strKey, "products.csv"))
    End Function

    ' The key is the Base64 MD5 of the password followed by a UTC minute (yyyyMMddHHmm); the
    ' minutes around this server's clock are accepted.
    Private Shared Function DataFile(ByVal strKey As String, ByVal strName As String) As String
        Dim strPassword As String = Environment.GetEnvironmentVariable("UPDATE_SERVICE_PASSWORD")
        For intMinute As Integer = -2 To 2
            Dim strSalt As String = Date.UtcNow.AddMinutes(intMinute).ToString("yyyyMMddHHmm", Globalization.CultureInfo.InvariantCulture)
            Using md5Hash As MD5 = MD5.Create()
                If strKey = Convert.ToBase64String(md5Hash.ComputeHash(Encoding.UTF8.GetBytes(strPassword & strSalt))) Then
                    Return Path.Combine(Environment.GetEnvironmentVariable("UPDATE_SERVICE_DATA"), strName)
                End If
            End Using
        Next
        Throw New SoapException("Invalid key.", SoapException.ClientFaultCode)
    End Function

    ' One table of text columns named from the header line.
    Private Shared Function ReadCsv(ByVal strFile As String) As DataSet
        Dim dsData As New DataSet("Data")
        Dim dtTable As DataTable = dsData.Tables.Add("Table")
        Using tfpParser As New TextFieldParser(strFile)
            tfpParser.SetDelimiters(",")
            tfpParser.HasFieldsEnclosedInQuotes = True
            For Each strColumn As String In tfpParser.ReadFields()
                dtTable.Columns.Add(strColumn, GetType(String))
            Next
            While Not tfpParser.EndOfData
                dtTable.Rows.Add(tfpParser.ReadFields())
            End While
        End Using
        Return dsData
    End Function

End Class
