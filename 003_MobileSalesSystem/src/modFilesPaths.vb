' Derives the application's file locations from global settings: the executable's directory, files
' under the data directory, the database path and its connection string, and a backup path.
' CheckAppFileStructure makes sure the data, CSV export and backup directories exist before they
' are used.
Imports System.IO

Module modFilesPaths

	Public Function GetAppStartupPath() As String
		' Directory of the current executable
		Return Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)
	End Function

	Public Function GetDataFilePath(ByVal strFileName As String) As String
		Return System.IO.Path.Combine(g_strApplicationDataDirectory, strFileName)
	End Function

	Public Function GetDatabaseFileName() As String
		Return System.IO.Path.Combine(g_strApplicationDataDirectory, g_strDatabaseName)
	End Function

	Public Function GetDatabaseConnectionString() As String
		Return "Data Source = " & GetDatabaseFileName()
	End Function

	Public Sub CheckAppFileStructure()
		CheckAndCreateDirectory(g_strApplicationDataDirectory)
		CheckAndCreateDirectory(Path.Combine(g_strApplicationDataDirectory, g_strCSVExportPath))
		CheckAndCreateDirectory(GetAppBackupPath())
	End Sub


	Private Sub CheckAndCreateDirectory(ByVal strPath As String)
		If (Not Directory.Exists(strPath)) Then Directory.CreateDirectory(strPath)
	End Sub

	Public Function GetAppBackupPath() As String
		' The %apppath% placeholder is replaced by the executable's directory, so a setting of
		' %apppath%\Backup resolves to a folder beside the program. DirectoryInfo.FullName then
		' returns the full path.
		Dim dirInfo As New DirectoryInfo(g_strApplicationBackupPath.Replace("%apppath%", GetAppStartupPath()))
		Return dirInfo.FullName
	End Function

End Module
