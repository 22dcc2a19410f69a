' Stand-in for the Honeywell decoder (HandHeldProducts.Embedded.Decoding.DecodeAssembly). The
' decoder is present when HHP_SCAN_INPUT names a file or FIFO of barcode lines: each ScanBarcode
' takes the next line and raises DecodeEvent with it, on the thread that created the decoder (the
' form's, through its synchronization context). A line that comes after CancelScanBarcode is kept
' for the next scan. The input stays open across decoders, so no line is read twice.
Imports System.IO
Imports System.Threading

Namespace Decoding

    Public Class DecodeAssembly
        Implements IDisposable

        Public Enum ResultCodes
            DEC_SUCCESS = 0
        End Enum

        Public Class DecodeEventArgs
            Inherits EventArgs

            Private ReadOnly m_rcResultCode As ResultCodes
            Private ReadOnly m_strMessage As String

            Friend Sub New(ByVal rcResultCode As ResultCodes, ByVal strMessage As String)
                m_rcResultCode = rcResultCode
                m_strMessage = strMessage
            End Sub

            Public ReadOnly Property ResultCode() As ResultCodes
                Get
                    Return m_rcResultCode
                End Get
            End Property

            Public ReadOnly Property Message() As String
                Get
                    Return m_strMessage
                End Get
            End Property

        End Class

        Public Event DecodeEvent(ByVal sender As Object, ByVal e As DecodeEventArgs)

        Private Shared ReadOnly s_objLock As New Object()
        Private Shared s_rdrInput As StreamReader
        Private Shared s_blnReading As Boolean
        Private Shared s_strHeldLine As String
        Private Shared s_daWaiting As DecodeAssembly

        Private ReadOnly m_sycCreator As SynchronizationContext = SynchronizationContext.Current
        Private ReadOnly m_sndSound As New Hardware.Sound()

        Public Sub New()
            If String.IsNullOrEmpty(Environment.GetEnvironmentVariable("HHP_SCAN_INPUT")) Then
                Throw New InvalidOperationException("No Honeywell decoder: HHP_SCAN_INPUT is not set.")
            End If
        End Sub

        Public ReadOnly Property Sound() As Hardware.Sound
            Get
                Return m_sndSound
            End Get
        End Property

        Public Sub ScanBarcode()
            Dim strHeldLine As String
            SyncLock s_objLock
                strHeldLine = s_strHeldLine
                s_strHeldLine = Nothing
                If strHeldLine Is Nothing Then
                    s_daWaiting = Me
                    If s_blnReading Then Return
                    s_blnReading = True
                End If
            End SyncLock
            If strHeldLine IsNot Nothing Then
                Deliver(strHeldLine)
            Else
                Dim thrRead As New Thread(AddressOf ReadNextLine)
                thrRead.IsBackground = True
                thrRead.Start()
            End If
        End Sub

        Public Sub CancelScanBarcode()
            SyncLock s_objLock
                If s_daWaiting Is Me Then s_daWaiting = Nothing
            End SyncLock
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            CancelScanBarcode()
        End Sub

        ''' <summary>
        ''' Waits for the next line (a FIFO blocks until one is written); an input that cannot be
        ''' read, or its end, decodes nothing.
        ''' </summary>
        Private Shared Sub ReadNextLine()
            Dim strLine As String = Nothing
            Try
                If s_rdrInput Is Nothing Then
                    s_rdrInput = New StreamReader(New FileStream(Environment.GetEnvironmentVariable("HHP_SCAN_INPUT"), FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                End If
                strLine = s_rdrInput.ReadLine()
            Catch ex As IOException
            End Try

            Dim daWaiting As DecodeAssembly
            SyncLock s_objLock
                s_blnReading = False
                daWaiting = s_daWaiting
                s_daWaiting = Nothing
                If daWaiting Is Nothing Then s_strHeldLine = strLine
            End SyncLock
            If daWaiting IsNot Nothing AndAlso strLine IsNot Nothing Then daWaiting.Deliver(strLine)
        End Sub

        Private Sub Deliver(ByVal strLine As String)
            Dim deaArgs As New DecodeEventArgs(ResultCodes.DEC_SUCCESS, strLine)
            If m_sycCreator Is Nothing Then
                RaiseEvent DecodeEvent(Me, deaArgs)
            Else
                m_sycCreator.Post(Sub(objState) RaiseEvent DecodeEvent(Me, deaArgs), Nothing)
            End If
        End Sub

    End Class

End Namespace
