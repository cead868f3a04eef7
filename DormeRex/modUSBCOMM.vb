Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' USB driver path of DormeRex: the FTDI D2XX driver carries the binary block of a high-speed log
''' read. DormeRex opens it after a high-speed D0 has gone out on the serial port and closes it once
''' the block is read, so IsConnectedViaDriver is True only between OpenConnection and
''' CloseConnection.
''' </summary>
Public Module modUSBCOMM

    Private Const FT_OK As Integer = 0
    Private Const FT_BITS_8 As Byte = 8
    Private Const FT_STOP_BITS_1 As Byte = 0
    Private Const FT_PARITY_NONE As Byte = 0
    Private Const FT_PURGE_RX As Integer = 1
    Private Const FT_PURGE_TX As Integer = 2

    Private Declare Function FT_Open Lib "ftd2xx.dll" (ByVal intDeviceNumber As Integer, ByRef lngHandle As IntPtr) As Integer
    Private Declare Function FT_Close Lib "ftd2xx.dll" (ByVal lngHandle As IntPtr) As Integer
    Private Declare Function FT_SetBaudRate Lib "ftd2xx.dll" (ByVal lngHandle As IntPtr, ByVal lngBaudRate As Integer) As Integer
    Private Declare Function FT_SetDataCharacteristics Lib "ftd2xx.dll" (ByVal lngHandle As IntPtr, ByVal byWordLength As Byte, ByVal byStopBits As Byte, ByVal byParity As Byte) As Integer
    Private Declare Function FT_SetTimeouts Lib "ftd2xx.dll" (ByVal lngHandle As IntPtr, ByVal lngReadTimeout As Integer, ByVal lngWriteTimeout As Integer) As Integer
    Private Declare Function FT_Write Lib "ftd2xx.dll" (ByVal lngHandle As IntPtr, ByVal lpszBuffer As Byte(), ByVal lngBufferSize As Integer, ByRef lngBytesWritten As Integer) As Integer
    Private Declare Function FT_Read Lib "ftd2xx.dll" (ByVal lngHandle As IntPtr, ByVal lpszBuffer As Byte(), ByVal lngBufferSize As Integer, ByRef lngBytesReturned As Integer) As Integer
    Private Declare Function FT_GetQueueStatus Lib "ftd2xx.dll" (ByVal lngHandle As IntPtr, ByRef lngRxBytes As Integer) As Integer
    Private Declare Function FT_SetBreakOn Lib "ftd2xx.dll" (ByVal lngHandle As IntPtr) As Integer
    Private Declare Function FT_SetBreakOff Lib "ftd2xx.dll" (ByVal lngHandle As IntPtr) As Integer
    Private Declare Function FT_Purge Lib "ftd2xx.dll" (ByVal lngHandle As IntPtr, ByVal lngMask As Integer) As Integer

    Private m_Handle As IntPtr = IntPtr.Zero
    Private m_ReadTimeout As Integer = 5000

    ''' <summary>Bytes of the block that the current read expects.</summary>
    Public BytesToRead As Integer = 0
    ''' <summary>Bytes of the whole download, the base of the progress figure.</summary>
    Public totalBytesToRead As Integer = 0
    Public baudRate As Integer = 0

    Public ReadOnly Property IsConnectedViaDriver() As Boolean
        Get
            Return m_Handle <> IntPtr.Zero
        End Get
    End Property

    ''' <summary>
    ''' Opens the first D2XX device at the given baud, 8N1, with both buffers emptied. On any
    ''' failure the connection stays closed.
    ''' </summary>
    Public Function OpenConnection(ByVal iBaudRate As Integer) As Boolean
        Dim hDevice As IntPtr = IntPtr.Zero
        CloseConnection()
        Try
            If FT_Open(0, hDevice) <> FT_OK Then Return False
            If FT_SetBaudRate(hDevice, iBaudRate) = FT_OK AndAlso FT_SetDataCharacteristics(hDevice, FT_BITS_8, FT_STOP_BITS_1, FT_PARITY_NONE) = FT_OK Then
                FT_Purge(hDevice, FT_PURGE_RX Or FT_PURGE_TX)
                baudRate = iBaudRate
                m_Handle = hDevice
                Return True
            End If
            FT_Close(hDevice)
        Catch ex As Exception
            Trace.WriteLine("modUSBCOMM.OpenConnection: " & ex.Message)
        End Try
        Return False
    End Function

    Public Sub CloseConnection()
        If m_Handle <> IntPtr.Zero Then
            Try
                FT_Close(m_Handle)
            Catch ex As Exception
            End Try
            m_Handle = IntPtr.Zero
        End If
    End Sub

    Public Sub Sleep(ByVal iMilliseconds As Integer)
        Threading.Thread.Sleep(iMilliseconds)
    End Sub

    Public Function WriteDataToDevice(ByVal strData As String) As Boolean
        If Not IsConnectedViaDriver Then Return False
        Dim buffer As Byte() = Encoding.ASCII.GetBytes(strData)
        Dim iWritten As Integer = 0
        Return FT_Write(m_Handle, buffer, buffer.Length, iWritten) = FT_OK AndAlso iWritten = buffer.Length
    End Function

    Public Sub SetDeviceBreakOn()
        If IsConnectedViaDriver Then FT_SetBreakOn(m_Handle)
    End Sub

    Public Sub SetDeviceBreakOff()
        If IsConnectedViaDriver Then FT_SetBreakOff(m_Handle)
    End Sub

    Public Function Get_Bytes_To_Read() As UInteger
        Dim iCount As Integer = 0
        If IsConnectedViaDriver AndAlso FT_GetQueueStatus(m_Handle, iCount) = FT_OK Then
            Return CUInt(iCount)
        End If
        Return 0
    End Function

    Public Sub Set_Read_Write_Timeouts(ByVal iReadTimeout As Integer, ByVal iWriteTimeout As Integer)
        m_ReadTimeout = iReadTimeout
        If IsConnectedViaDriver Then FT_SetTimeouts(m_Handle, iReadTimeout, iWriteTimeout)
    End Sub

    Public Sub DiscardRxBuffer()
        If IsConnectedViaDriver Then FT_Purge(m_Handle, FT_PURGE_RX)
    End Sub

    ''' <summary>
    ''' Reads the binary block of a high-speed log read: BytesToRead bytes, or what has come when no
    ''' byte arrives for the read timeout. Unless bSilent, the share received of totalBytesToRead
    ''' (or of BytesToRead where that is not set) is reported through the owner in percent.
    ''' </summary>
    Public Function Read_Byte_Data(ByVal owner As DormeRex, ByVal bSilent As Boolean) As Byte()
        Dim data As New List(Of Byte)
        Dim iTotal As Integer = If(totalBytesToRead > 0, totalBytesToRead, BytesToRead)
        Dim lastActivity As DateTime = Now
        While IsConnectedViaDriver AndAlso data.Count < BytesToRead
            Dim iPending As Integer = CInt(Get_Bytes_To_Read())
            If iPending > 0 Then
                Dim chunk(Math.Min(iPending, BytesToRead - data.Count) - 1) As Byte
                Dim iRead As Integer = 0
                If FT_Read(m_Handle, chunk, chunk.Length, iRead) <> FT_OK Then Exit While
                For i As Integer = 0 To iRead - 1
                    data.Add(chunk(i))
                Next
                lastActivity = Now
                If Not bSilent And iTotal > 0 And owner IsNot Nothing Then
                    owner.RaiseUploadProgressEvent(CInt(data.Count * 100L \ iTotal))
                End If
            ElseIf (Now - lastActivity).TotalMilliseconds > m_ReadTimeout Then
                Exit While
            Else
                Threading.Thread.Sleep(5)
            End If
        End While
        Return data.ToArray()
    End Function

End Module
