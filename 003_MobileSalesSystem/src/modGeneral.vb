' Provides small device utilities. It reads the product name and version from the executing
' assembly's full name, sets the device clock through the native SetLocalTime call, and switches
' the wait cursor on and off.
Imports System.Reflection
Imports System.Runtime.InteropServices

Module modGeneral

	<DllImport("coredll.dll", EntryPoint:="SetLocalTime")> _
	Private Function SetLocalTime(ByRef time As SYSTEMTIME) As Boolean
	End Function

	Public Function GetAppProductName() As String
		' An assembly full name has the form Name, Version=..., Culture=..., so the first
		' comma-separated part is the simple name.
		Return Assembly.GetExecutingAssembly().FullName.Split(","c)(0)
	End Function
	Public Function GetAppVersion() As String
		' The second part is the Version= entry. Removing that prefix and trimming the leading
		' space leaves the bare version number.
		Return Assembly.GetExecutingAssembly().FullName.Split(","c)(1).Replace("Version=", "").Trim
	End Function

	' Set the device clock from a UTC time (a local time stays as it is)
	Public Sub SetSystemTimeUTC(ByVal dUtcTime As DateTime)
		Dim dLocalTime As DateTime = dUtcTime.ToLocalTime()
		Dim stTime As SYSTEMTIME

		stTime.year = CShort(dLocalTime.Year)
		stTime.month = CShort(dLocalTime.Month)
		' DayOfWeek counts Sunday as 0, which is the same numbering the native structure uses.
		stTime.dayOfWeek = CShort(dLocalTime.DayOfWeek)
		stTime.day = CShort(dLocalTime.Day)
		stTime.hour = CShort(dLocalTime.Hour)
		stTime.minute = CShort(dLocalTime.Minute)
		stTime.second = CShort(dLocalTime.Second)
		stTime.milliseconds = CShort(dLocalTime.Millisecond)
		SetLocalTime(stTime)
	End Sub

	' Set mouse cursor on screen to waiting
	Public Sub SetCursorWait()
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
	End Sub

	' Set mouse cursor on screen to normal
	Public Sub SetCursorNormal()
		System.Windows.Forms.Cursor.Current = Cursors.Default
	End Sub

	''' <summary>
	''' Field order and 16-bit width must match the native SYSTEMTIME layout, because the structure
	''' is passed by reference straight to SetLocalTime.
	''' </summary>
	Private Structure SYSTEMTIME
		Public year As Short
		Public month As Short
		Public dayOfWeek As Short
		Public day As Short
		Public hour As Short
		Public minute As Short
		Public second As Short
		Public milliseconds As Short
	End Structure

End Module
