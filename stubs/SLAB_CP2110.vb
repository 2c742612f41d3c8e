' Stand-in for the driver of the Silicon Labs CP2110 HID-to-UART bridge, whose Windows DLL can't be
' had here. It does a bridge's work on a serial line: the bridges attached are the serial device
' paths listed in the environment variable CP2110_PORTS (separated by the path separator, ":" here),
' and none when it is unset. Every member returns 0 on success and a non-zero code on failure.
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Text

Public Module SLAB_CP2110

    Private Const HID_UART_SUCCESS As Integer = 0
    Private Const HID_UART_DEVICE_NOT_FOUND As Integer = 1
    Private Const HID_UART_INVALID_HANDLE As Integer = 2
    Private Const HID_UART_IO_FAILED As Integer = 3

    Private Function bridge_paths() As String()
        Return (Environment.GetEnvironmentVariable("CP2110_PORTS") & "").Split(New Char() {Path.PathSeparator}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ' The path of bridge deviceNum, or Nothing when there is no such bridge.
    Private Function bridge_path(ByVal deviceNum As Integer) As String
        Dim paths() As String = bridge_paths()
        If deviceNum < 0 Or deviceNum >= paths.Length Then
            Return Nothing
        End If
        Return paths(deviceNum)
    End Function

    Private Function open_port(ByVal device As IntPtr) As SerialPort
        If device = IntPtr.Zero Then
            Return Nothing
        End If
        Return GCHandle.FromIntPtr(device).Target
    End Function

    Public Function HidUart_GetNumDevices(ByRef numDevices As Integer, ByVal vid As Integer, ByVal pid As Integer) As Integer
        numDevices = bridge_paths().Length
        Return HID_UART_SUCCESS
    End Function

    ' Every kind of string asked for gives the bridge's device path.
    Public Function HidUart_GetString(ByVal deviceNum As Integer, ByVal vid As Integer, ByVal pid As Integer, ByVal deviceString As StringBuilder, ByVal options As Integer) As Integer
        Dim bridge As String = bridge_path(deviceNum)
        If bridge Is Nothing Then
            Return HID_UART_DEVICE_NOT_FOUND
        End If
        deviceString.Clear().Append(bridge)
        Return HID_UART_SUCCESS
    End Function

    Public Function HidUart_Open(ByRef device As IntPtr, ByVal deviceNum As Integer, ByVal vid As Integer, ByVal pid As Integer) As Integer
        Dim bridge As String = bridge_path(deviceNum)
        If bridge Is Nothing Then
            Return HID_UART_DEVICE_NOT_FOUND
        End If
        Dim port As New SerialPort(bridge)
        Try
            port.Open()
        Catch ex As Exception
            Return HID_UART_IO_FAILED
        End Try
        device = GCHandle.ToIntPtr(GCHandle.Alloc(port))
        Return HID_UART_SUCCESS
    End Function

    ' dataBits 0 to 3 mean 5 to 8 bits; parity counts as Ports.Parity does; stopBits 0 is one stop
    ' bit, 1 is two; flowControl 1 is RTS/CTS, 0 none.
    Public Function HidUart_SetUartConfig(ByVal device As IntPtr, ByVal baudRate As Integer, ByVal dataBits As Integer, ByVal parity As Integer, ByVal stopBits As Integer, ByVal flowControl As Integer) As Integer
        Dim port As SerialPort = open_port(device)
        If port Is Nothing Then
            Return HID_UART_INVALID_HANDLE
        End If
        Try
            port.BaudRate = baudRate
            port.DataBits = dataBits + 5
            port.Parity = parity
            port.StopBits = If(stopBits = 0, IO.Ports.StopBits.One, IO.Ports.StopBits.Two)
            port.Handshake = If(flowControl = 1, Handshake.RequestToSend, Handshake.None)
        Catch ex As Exception
            Return HID_UART_IO_FAILED
        End Try
        Return HID_UART_SUCCESS
    End Function

    Public Function HidUart_SetTimeouts(ByVal device As IntPtr, ByVal readTimeout As Integer, ByVal writeTimeout As Integer) As Integer
        Dim port As SerialPort = open_port(device)
        If port Is Nothing Then
            Return HID_UART_INVALID_HANDLE
        End If
        port.ReadTimeout = readTimeout
        port.WriteTimeout = writeTimeout
        Return HID_UART_SUCCESS
    End Function

    Public Function HidUart_Write(ByVal device As IntPtr, ByVal buffer() As Byte, ByVal numBytesToWrite As Integer, ByRef numBytesWritten As Integer) As Integer
        Dim port As SerialPort = open_port(device)
        numBytesWritten = 0
        If port Is Nothing Then
            Return HID_UART_INVALID_HANDLE
        End If
        Try
            port.Write(buffer, 0, numBytesToWrite)
        Catch ex As Exception
            Return HID_UART_IO_FAILED
        End Try
        numBytesWritten = numBytesToWrite
        Return HID_UART_SUCCESS
    End Function

    ' Reads until numBytesToRead bytes came or the read timeout ran out, and gives what came.
    Public Function HidUart_Read(ByVal device As IntPtr, ByVal buffer() As Byte, ByVal numBytesToRead As Integer, ByRef numBytesRead As Integer) As Integer
        Dim port As SerialPort = open_port(device)
        Dim timeout As Integer
        Dim deadline As DateTime
        numBytesRead = 0
        If port Is Nothing Then
            Return HID_UART_INVALID_HANDLE
        End If
        timeout = port.ReadTimeout
        deadline = DateTime.Now.AddMilliseconds(timeout)
        Try
            While numBytesRead < numBytesToRead And DateTime.Now < deadline
                port.ReadTimeout = Math.Max(1, (deadline - DateTime.Now).TotalMilliseconds)
                numBytesRead += port.Read(buffer, numBytesRead, numBytesToRead - numBytesRead)
            End While
        Catch ex As TimeoutException
        Catch ex As Exception
            Return HID_UART_IO_FAILED
        Finally
            port.ReadTimeout = timeout
        End Try
        Return HID_UART_SUCCESS
    End Function

    Public Function HidUart_Close(ByVal device As IntPtr) As Integer
        Dim port As SerialPort = open_port(device)
        If port Is Nothing Then
            Return HID_UART_INVALID_HANDLE
        End If
        port.Close()
        GCHandle.FromIntPtr(device).Free()
        Return HID_UART_SUCCESS
    End Function
End Module
