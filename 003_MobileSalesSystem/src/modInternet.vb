Imports OpenNETCF.Net
Imports OpenNETCF.Net.NetworkInformation

Module modInternet

	''' <summary>
	''' One shared manager, so connect, status and disconnect all act on the same connection.
	''' </summary>
	Private m_cmManager As New ConnectionManager()

	' Check the internet connection state
	Public Function InternetConnectionState() As Boolean

		' Status is treated as flags: true whenever the Connected bit is set.
		If ((m_cmManager.Status And ConnectionStatus.Connected) = ConnectionStatus.Connected) Then
			Return True
		Else
			Return False
		End If
	End Function

	' Connect to internet
	Public Function InternetConnect() As Boolean

		' Create new connection
		m_cmManager.Connect(False)

		' Wait up to 2 seconds for the connection attempt to start
		Dim dtmStart As DateTime = Now

		' Waits up to 2 seconds for the status to leave Disconnected. Without this, the loop below
		' would return False before the attempt had started.
		Do While (m_cmManager.Status = ConnectionStatus.Disconnected)
			If (DateDiff(DateInterval.Second, dtmStart, Now) >= 2) Then
				Exit Do
			End If

			' Keeps the UI responsive while polling.
			Application.DoEvents()
		Loop

		Do While (True)
			Select Case (m_cmManager.Status)
				Case ConnectionStatus.Connected
					Return True
				Case ConnectionStatus.Disconnected
					Return False
				Case ConnectionStatus.AuthenticationFailed, _
				ConnectionStatus.ConnectionCanceled, _
				ConnectionStatus.ConnectionDisabled, _
				ConnectionStatus.ConnectionFailed, _
				ConnectionStatus.ConnectionLinkFailed, _
				ConnectionStatus.ExclusiveConflict, _
				ConnectionStatus.NoPathToDestination, _
				ConnectionStatus.NoResources, _
				ConnectionStatus.PhoneOff, _
				ConnectionStatus.Suspended
					Return False
				Case Else
					' Any other state counts as still connecting. Polling stops 60 seconds after
					' dtmStart, which includes the first 2-second wait.
					If (DateDiff(DateInterval.Second, dtmStart, Now) >= 60) Then Return False
					Application.DoEvents()
			End Select
		Loop

	End Function

	' Ping the server
	Public Function PingServer(ByVal address As System.Net.IPAddress) As Boolean
		Using ping As New Ping()
			' Timeout is 100 milliseconds.
			Dim pingStatus As PingReply = ping.Send(address.ToString(), 100)
			ping.Dispose()
			Return (pingStatus.Status = NetworkInformation.IPStatus.Success)
		End Using
	End Function

	' Disconnect internet connection
	Public Function InternetDisconnect() As Boolean
		m_cmManager.RequestDisconnect()
		Return True
	End Function

	' Download file from internet
	Public Sub DownloadFile(ByVal uUri As Uri, ByVal strSaveAs As String)

		Const BUFFER_SIZE = 256

		' VB declares the upper bound, so the buffer holds 257 bytes, all of which Read may fill.
		Dim aBuffer(BUFFER_SIZE) As Byte
		Dim iByteCount As Integer
		Dim fsLocal As System.IO.FileStream = Nothing
		Dim hrqDownload As System.Net.HttpWebRequest
		Dim hrpDownload As System.Net.HttpWebResponse = Nothing
		Dim stRemote As System.IO.Stream = Nothing

		' Connect to the remote server
		hrqDownload = CType(System.Net.WebRequest.Create(uUri), System.Net.HttpWebRequest)

		' Creates the local output file (overwrite any file existing)
		fsLocal = New System.IO.FileStream(strSaveAs, System.IO.FileMode.Create, System.IO.FileAccess.Write)

		Try
			' Get the response stream
			hrpDownload = CType(hrqDownload.GetResponse, System.Net.HttpWebResponse)
			stRemote = hrpDownload.GetResponseStream

			' Read the remote file in blocks and write them to the locale file
			Do
				' Read returns 0 only at the end of the stream. The final zero-length write does
				' nothing and ends the loop.
				iByteCount = stRemote.Read(aBuffer, 0, aBuffer.Length)
				fsLocal.Write(aBuffer, 0, iByteCount)
			Loop While (iByteCount <> 0)
		Catch
			' A failed download leaves no open or truncated local file
			fsLocal.Close()
			System.IO.File.Delete(strSaveAs)
			If hrpDownload IsNot Nothing Then hrpDownload.Close()
			Throw
		End Try

		' Close the file stream
		fsLocal.Close()
		fsLocal.Dispose() : fsLocal = Nothing

		' Close the response and remote stream
		hrpDownload.Close()
		stRemote.Close()
		stRemote.Dispose() : stRemote = Nothing

	End Sub

End Module
