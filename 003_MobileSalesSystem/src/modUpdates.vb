Imports System.Net

Module modUpdates

    ' Check for customers records updates
    Public Function CheckForCustomerUpdates() As Boolean

        Dim wsService As New MobileSalesWebUpdateService.MobileSalesWebUpdateService
        Dim dtModifyTime As DateTime

        ' Replaces the default endpoint set in the proxy constructor.
        wsService.Url = g_strUpdateDownloadURI

        Try
            ' The key is built fresh for each call from g_strUpdatePassword.
            dtModifyTime = wsService.GetCustomersModifyTime(clsSecurity.CreateTemporalSaltedHash(g_strUpdatePassword, clsSecurity.HashType.MD5))
        Catch ex As Exception
            wsService.Dispose() : wsService = Nothing
            Return False
        End Try

        wsService.Dispose() : wsService = Nothing

        ' Check if the remote file modify time is newer than the local one
        If (dtModifyTime.CompareTo(g_dUpdateCustomersFileDate) > 0) Then Return True
        Return False
    End Function

    ' Check for products records updates
    Public Function CheckForProductUpdates() As Boolean

        Dim wsService As New MobileSalesWebUpdateService.MobileSalesWebUpdateService
        Dim dtModifyTime As DateTime

        wsService.Url = g_strUpdateDownloadURI

        Try
            dtModifyTime = wsService.GetProductsModifyTime(clsSecurity.CreateTemporalSaltedHash(g_strUpdatePassword, clsSecurity.HashType.MD5))
        Catch ex As Exception
            wsService.Dispose() : wsService = Nothing
            Return False
        End Try

        wsService.Dispose() : wsService = Nothing

        ' Check if the remote file modify time is newer than the local one
        If (dtModifyTime.CompareTo(g_dUpdateProductsFileDate) > 0) Then Return True
        Return False
    End Function

End Module
