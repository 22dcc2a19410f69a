Imports System.IO

''' <summary>
''' The database file as a whole: its tables, its backup and its restore from the backup.
''' </summary>
Module modDatabase

    ''' <summary>
    ''' When the database is missing from the data folder, copies it back from the backup folder.
    ''' </summary>
    Public Sub RestoreDatabase()
        Dim strBackupFile As String = Path.Combine(GetAppBackupPath(), g_strDatabaseName)

        If Not File.Exists(GetDatabaseFileName()) AndAlso File.Exists(strBackupFile) Then
            File.Copy(strBackupFile, GetDatabaseFileName())
        End If
    End Sub

    ''' <summary>
    ''' Creates the database and each missing table; existing tables keep their rows.
    ''' </summary>
    Public Sub CreateDatabase()
        CreateTableCustomer()
        CreateTableProduct()
        CreateTableProductPrice()
        CreateTableSale()
        CreateTableSaleLine()
    End Sub

    ''' <summary>
    ''' Copies the database into the backup folder, creating the folder when missing.
    ''' </summary>
    Public Sub BackupDatabase()
        Dim strBackupPath As String = GetAppBackupPath()

        If Not Directory.Exists(strBackupPath) Then Directory.CreateDirectory(strBackupPath)
        File.Copy(GetDatabaseFileName(), Path.Combine(strBackupPath, g_strDatabaseName), True)
    End Sub

End Module
