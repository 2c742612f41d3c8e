' A Windows Forms terminal that sends text command lines to a device and shows the replies, over a
' serial port, a TCP socket, or a USB HID-UART device reached through the SLAB_CP2110 calls.
' overall_status records which link is open; every send, read, file send and disconnect branches
' on it, and disconnect sets it back to NOT_CONNECTED_STATUS. ConnectButton_Click opens the link
' chosen by the radio buttons, and send_command and SendFileButton_Click refuse to act until then.
' Serial and USB replies are read straight after sending until a read times out or comes back
' empty, while TCP replies arrive later through EnetTimer_Tick. Changing any link setting calls
' disconnect, so new settings only apply at the next connect.
Imports System.Text
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets

Public Class Form1

    ''' <summary>
    ''' overall_status only ever holds one of these five values; they are compared for equality,
    ''' never combined.
    ''' </summary>
    Private Const NOT_CONNECTED_STATUS As Integer = 0
    Private Const RS232_CONNECTED_STATUS As Integer = 1
    Private Const ENET_CONNECTED_STATUS As Integer = 2
    Private Const GPIB_CONNECTED_STATUS As Integer = 3
    Private Const USB_CONNECTED_STATUS As Integer = 4

    ''' <summary>
    ''' Starts at zero, which is NOT_CONNECTED_STATUS, and Form1_Load sets it again before any link
    ''' can open.
    ''' </summary>
    Dim overall_status As Integer
    ''' <summary>
    ''' A new TcpClient is created on each TCP connect, and it is only used while overall_status is
    ''' ENET_CONNECTED_STATUS.
    ''' </summary>
    Dim enet_socket As TcpClient
    ''' <summary>
    ''' Device handle passed to each SLAB_CP2110 call on the USB link.
    ''' </summary>
    Dim usbdevice As IntPtr

    ' ********************************************************
    '***** Make Global so can be manipulated on different menus ??
    Dim Eth_port As Integer = 9221

    ' ********************************************************
    Private Sub disconnect()
        ' Closes only the link that overall_status records as open, then resets the status and the
        ' UI whatever the link; when nothing is open the call just resets the UI.
        If overall_status = RS232_CONNECTED_STATUS Then
            SerialPort1.Close()
        ElseIf overall_status = ENET_CONNECTED_STATUS Then
            ConnectStatusText.Text = "Disconnecting"
            ConnectStatusText.ForeColor = Color.Orange
            enet_socket.Close()
            ' Stopping the timer ends the polling in EnetTimer_Tick once the socket is closed.
            EnetTimer.Enabled = False
        ElseIf overall_status = USB_CONNECTED_STATUS Then
            SLAB_CP2110.HidUart_Close(usbdevice)
        End If

        overall_status = NOT_CONNECTED_STATUS

        ConnectButton.Text = "CONNECT"
        ConnectStatusText.Text = ""
        ResponseTextBox.Text = ""
        ' The bar's visibility is the "file send in progress" flag that send_command and
        ' SendFileButton_Click test, so hiding it here also clears that flag.
        SendFileBar.Visible = False
    End Sub

    ''' <summary>
    ''' Without CheckBox1, WriteLine appends SerialPort1.NewLine. With it checked, control
    ''' characters are dropped and a single byte 10 (line feed) ends the line, so "A" Tab "B" goes
    ''' out as "AB" plus LF. Any write error, such as the 100 ms write timeout set at connect, shows
    ''' a message and closes the link.
    ''' </summary>
    Private Sub send_rs232_line(ByVal cmd_string As String)
        Dim j As Integer
        Dim c As Char

        Try
            If Not CheckBox1.Checked Then
                SerialPort1.WriteLine(cmd_string)
            Else
                For j = 0 To cmd_string.Length - 1
                    c = cmd_string(j)
                    If Not Char.IsControl(c) Then

                        ' The Write(string, offset, count) overload sends just character j.
                        SerialPort1.Write(cmd_string, j, 1)
                    End If
                Next j
                ' Written to the base stream as a raw byte, so it bypasses the port's encoding and
                ' its NewLine setting.
                SerialPort1.BaseStream.WriteByte(10)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' An empty command sends nothing; otherwise the text goes out ASCII-encoded with a line feed
    ''' appended, and ASCIIEncoding turns any non-ASCII character into "?".
    ''' </summary>
    Private Sub send_usb_line(ByVal cmd_string As String)
        Dim encodedMessage() As Byte
        Dim bytesSent As Integer

        If cmd_string.Length = 0 Then
            Exit Sub
        End If

        encodedMessage = System.Text.Encoding.ASCII.GetBytes(cmd_string & vbLf)

        Try
            SLAB_CP2110.HidUart_Write(usbdevice, encodedMessage, encodedMessage.Length, bytesSent)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Sends CommandTextBox's text over the open link. It refuses while not connected or while a
    ''' file send is showing its bar, and for serial and USB it also collects the reply before
    ''' returning.
    ''' </summary>
    Private Sub send_command()
        Dim bytes_to_send As Integer
        Dim encodedMessage() As Byte
        Dim usb_read_buffer() As Byte
        Dim usb_bytes_read As Integer
        Dim usb_read_empty As Boolean

        If overall_status = NOT_CONNECTED_STATUS Then
            MessageBox.Show("Not Connected", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If SendFileBar.Visible Then
            MessageBox.Show("Sending File", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If overall_status = RS232_CONNECTED_STATUS Then
            ResponseTextBox.Text = ""
            send_rs232_line(CommandTextBox.Text)
            Try
                ' The loop has no exit of its own. It ends when ReadLine throws, normally the
                ' timeout set at connect, and the empty Catch swallows that, so the reply is every
                ' line that arrives without a 100 ms gap. ReadLine strips the line end, so NewLine
                ' is added back for display.
                While 1 = 1
                    ResponseTextBox.Text = ResponseTextBox.Text + SerialPort1.ReadLine() + SerialPort1.NewLine

                End While
            Catch ex As Exception

            End Try

        ElseIf overall_status = ENET_CONNECTED_STATUS Then
            ' ASCII gives one byte per character, so bytes_to_send + 1 below covers the text plus
            ' the appended line feed: "*IDN?" is 5 characters, and 6 bytes are written.
            bytes_to_send = CommandTextBox.Text.Length
            If bytes_to_send = 0 Then
                Exit Sub
            End If

            encodedMessage = System.Text.Encoding.ASCII.GetBytes(CommandTextBox.Text & vbLf)
            ' Cleared here as on the other links; EnetTimer_Tick adds the reply as it comes.
            ResponseTextBox.Text = ""

            Try
                ' Only writes the command; the reply is shown later by EnetTimer_Tick.
                enet_socket.GetStream.Write(encodedMessage, 0, bytes_to_send + 1)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                disconnect()
            End Try

        ElseIf overall_status = GPIB_CONNECTED_STATUS Then
            If CommandTextBox.Text.Length = 0 Then
                Exit Sub
            End If

            Try
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                disconnect()
            End Try

        ElseIf overall_status = USB_CONNECTED_STATUS Then
            ResponseTextBox.Text = ""
            send_usb_line(CommandTextBox.Text)
            Try
                usb_read_empty = False
                While usb_read_empty = False
                    ' ReDim gives a fresh 10001-byte buffer on each pass, of which only the bytes
                    ' read are shown. The loop stops on the first read that returns no bytes.
                    ReDim usb_read_buffer(10000)
                    SLAB_CP2110.HidUart_Read(usbdevice, usb_read_buffer, 10000, usb_bytes_read)
                    If (usb_bytes_read > 0) Then
                        ' Each chunk is followed by NewLine, so a reply split across several reads
                        ' shows a line break at each split.
                        ResponseTextBox.Text = ResponseTextBox.Text + System.Text.Encoding.ASCII.GetChars(usb_read_buffer, 0, usb_bytes_read) + SerialPort1.NewLine
                    Else
                        usb_read_empty = True
                    End If
                End While

            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lists the serial ports present at start-up and picks the default link, baud and handshake
    ''' entries before anything can be sent.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String

        Dim ports() As String
        ports = System.IO.Ports.SerialPort.GetPortNames

        For Each s In ports
            RS232PortBox.Items.Add(s)
        Next

        ' Select Default settings
        RS232RadioButton.Select()
        ' Baud items must read as a number followed by "baud", because ConnectButton_Click parses
        ' the number in front of that word.
        RS232BaudBox.SelectedIndex = 3
        HandshakeBox.SelectedIndex = 0

        ConnectButton.Text = "CONNECT"
        ConnectStatusText.Text = ""
        overall_status = NOT_CONNECTED_STATUS
        SendFileBar.Visible = False

    End Sub

    ''' <summary>
    ''' Each settings handler below closes any open link, so a change takes effect only on the next
    ''' connect.
    ''' </summary>
    Private Sub RS232RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RS232RadioButton.CheckedChanged
        disconnect()
    End Sub

    ''' <summary>
    ''' Choosing a port also selects the serial link and enables ConnectButton.
    ''' </summary>
    Private Sub RS232PortBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RS232PortBox.SelectedIndexChanged
        disconnect()
        RS232RadioButton.Checked = True
        ConnectButton.Enabled = True
    End Sub

    Private Sub RS232BaudBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RS232BaudBox.SelectedIndexChanged
        disconnect()
        RS232RadioButton.Checked = True
    End Sub

    Private Sub EnetIPAddrBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnetIPAddrBox.TextChanged
        disconnect()
        EnetRadioButton.Checked = True
    End Sub

    Private Sub GPIBAddrBox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPIBAddrBox.ValueChanged
        disconnect()
        GPIBRadioButton.Checked = True
    End Sub

    Private Sub EnetRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnetRadioButton.CheckedChanged
        disconnect()
    End Sub

    Private Sub GPIBRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPIBRadioButton.CheckedChanged
        disconnect()
    End Sub

    ''' <summary>
    ''' Acts as a toggle: when disconnected it opens the link whose radio button is checked,
    ''' otherwise it disconnects. In each branch overall_status changes only after the open
    ''' succeeds.
    ''' </summary>
    Private Sub ConnectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectButton.Click
        If overall_status = NOT_CONNECTED_STATUS Then
            If RS232RadioButton.Checked Then

                ' Now do the COM port connect
                SerialPort1.BaudRate = Integer.Parse(Mid(RS232BaudBox.SelectedItem, 1, InStr(RS232BaudBox.SelectedItem, "baud") - 1))
                SerialPort1.PortName = RS232PortBox.SelectedItem

                ' Index 0 gives RTS/CTS, index 1 XON/XOFF, and any other index no handshaking.
                If HandshakeBox.SelectedIndex = 0 Then
                    SerialPort1.Handshake = Handshake.RequestToSend
                ElseIf HandshakeBox.SelectedIndex = 1 Then
                    SerialPort1.Handshake = Handshake.XOnXOff
                Else
                    SerialPort1.Handshake = Handshake.None
                End If

                ' The read timeout is also how send_command knows a serial reply is over: ReadLine
                ' throws once no line arrives within 100 ms.
                SerialPort1.ReadTimeout = 100
                SerialPort1.WriteTimeout = 100
                SerialPort1.DtrEnable = True

                Try
                    SerialPort1.Open()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ConnectStatusText.Text = "Connection Failed"
                    ConnectStatusText.ForeColor = Color.Red
                    Exit Sub
                End Try
                ' Reached only if Open succeeded; a failure has already left through Exit Sub with
                ' the status unchanged.
                overall_status = RS232_CONNECTED_STATUS
                ConnectButton.Text = "DISCONNECT"
                ConnectStatusText.Text = "Connected"
                ConnectStatusText.ForeColor = Color.Green

            ElseIf EnetRadioButton.Checked Then
                Dim currCursor As Cursor = Cursor.Current
                Dim host_address As String

                Try
                    Cursor.Current = Cursors.WaitCursor
                    ConnectStatusText.Text = "Connecting"
                    ConnectStatusText.ForeColor = Color.Orange

                    ' Add .LOCAL to the end of the host name
                    host_address = EnetIPAddrBox.Text.ToUpper
                    ' A name that starts with a letter and lacks ".LOCAL" gets it appended, so
                    ' "scope1" becomes "SCOPE1.LOCAL", while an address starting with a digit is
                    ' kept as typed. Empty text makes host_address(0) throw, which ends in
                    ' "Connection Failed".
                    If host_address(0) >= "A"c And host_address(0) <= "Z"c AndAlso host_address.IndexOf(".LOCAL") < 0 Then
                        host_address = host_address + ".LOCAL"
                    End If


                    enet_socket = New TcpClient

                    ' Eth_port overwrites the box on every connect, so the connect below always
                    ' uses Eth_port.
                    PortNumericUpDown.Value = Eth_port

                    ' Connect blocks while the wait cursor shows; a failure jumps to the Catch
                    ' before any status changes.
                    enet_socket.Connect(host_address, PortNumericUpDown.Value)

                    ConnectButton.Text = "DISCONNECT"
                    ConnectStatusText.Text = "Connected"
                    ConnectStatusText.ForeColor = Color.Green
                    overall_status = ENET_CONNECTED_STATUS

                    ' Starts the polling that shows replies on this link.
                    EnetTimer.Enabled = True

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    overall_status = NOT_CONNECTED_STATUS
                    ConnectButton.Text = "CONNECT"
                    ConnectStatusText.Text = "Connection Failed"
                    ConnectStatusText.ForeColor = Color.Red
                End Try
                ' Restores the cursor after both success and failure.
                Cursor.Current = currCursor

            ElseIf GPIBRadioButton.Checked Then
                Dim currCursor As Cursor = Cursor.Current

                Try
                    overall_status = GPIB_CONNECTED_STATUS
                    ConnectButton.Text = "DISCONNECT"
                    ConnectStatusText.Text = "Connected"
                    ConnectStatusText.ForeColor = Color.Green
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    overall_status = NOT_CONNECTED_STATUS
                    ConnectButton.Text = "CONNECT"
                    ConnectStatusText.Text = "Connection Failed"
                    ConnectStatusText.ForeColor = Color.Red
                End Try
                Cursor.Current = currCursor
            ElseIf RadioButtonUSB.Checked Then
                ' Opens the device at ComboBoxUSB's selected index, matched by the same two
                ' numbers used in RadioButtonUSB_CheckedChanged. A nonzero return is treated as
                ' failure and leaves the status unchanged.
                If SLAB_CP2110.HidUart_Open(usbdevice, ComboBoxUSB.SelectedIndex, 4292, 34869) <> 0 Then
                    ConnectStatusText.Text = "Connection Failed"
                    ConnectStatusText.ForeColor = Color.Red
                    Exit Sub
                End If
                overall_status = USB_CONNECTED_STATUS
                ConnectButton.Text = "DISCONNECT"
                ConnectStatusText.Text = "Connected"
                ConnectStatusText.ForeColor = Color.Green

                ' The UART is configured only after the open succeeds, with a fixed rate of
                ' 115200; the remaining arguments are passed through as they stand.
                SLAB_CP2110.HidUart_SetUartConfig(usbdevice, 115200, 3, 0, 0, 1)

                SLAB_CP2110.HidUart_SetTimeouts(usbdevice, 100, 1000)
            End If

        Else
            disconnect()
        End If
    End Sub


    Private Sub CommandSendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandSendButton.Click
        send_command()
    End Sub

    ''' <summary>
    ''' Only shows the dialog; the file is written in OpenFileDialogSave_FileOk.
    ''' </summary>
    Private Sub SaveResponseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveResponseButton.Click
        If overall_status <> NOT_CONNECTED_STATUS Then
            OpenFileDialogSave.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Enter sends the command, and SuppressKeyPress keeps the key from being passed on to the text
    ''' box.
    ''' </summary>
    Private Sub CommandTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CommandTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            send_command()
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Picking a file only records its path and enables the send button; sending starts in
    ''' SendFileButton_Click.
    ''' </summary>
    Private Sub OpenFileDialogSend_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialogSend.FileOk
        SendFileNameBox.Text = OpenFileDialogSend.FileName
        SendFileButton.Enabled = True
    End Sub

    Private Sub SendFileNameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendFileNameButton.Click
        OpenFileDialogSend.ShowDialog()
    End Sub


    ''' <summary>
    ''' Sends the chosen file over the open link, entirely inside this click handler. The bar's
    ''' visibility guards against a second send and makes send_command refuse meanwhile. Any failure
    ''' closes the reader and the link.
    ''' </summary>
    Private Sub SendFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendFileButton.Click
        Dim file_reader As System.IO.StreamReader
        Dim next_line As String
        Dim next_line_length As Integer
        Dim encodedMessage() As Byte


        If SendFileBar.Visible Then
            MessageBox.Show("Already Sending File", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If overall_status = NOT_CONNECTED_STATUS Then
            MessageBox.Show("Not Connected", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            file_reader = My.Computer.FileSystem.OpenTextFileReader(SendFileNameBox.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        SendFileBar.Minimum = 0
        SendFileBar.Maximum = My.Computer.FileSystem.GetFileInfo(SendFileNameBox.Text).Length
        SendFileBar.Value = 0
        SendFileBar.Visible = True

        ConnectStatusText.Text = "Sending File"

        Try

            If overall_status = RS232_CONNECTED_STATUS Then
                ' -1 means no timeout, so a large file is not cut off by the 100 ms write timeout
                ' set at connect; it stays -1 until the next connect sets it again.
                SerialPort1.WriteTimeout = -1
                ' The serial link gets the whole file in one write, line ends unchanged, with no
                ' progress updates.
                SerialPort1.Write(file_reader.ReadToEnd())
            Else
                ' Other links send each non-empty line with a line feed of its own; empty lines
                ' are skipped.
                While Not file_reader.EndOfStream()
                    next_line = file_reader.ReadLine()
                    next_line_length = next_line.Length
                    If next_line_length <> 0 Then

                        If overall_status = RS232_CONNECTED_STATUS Then
                            send_rs232_line(next_line)

                        ElseIf overall_status = ENET_CONNECTED_STATUS Then
                            encodedMessage = System.Text.Encoding.ASCII.GetBytes(next_line & vbLf)
                            ' A send error reaches the outer Catch, which closes the link.
                            enet_socket.Client.Send(encodedMessage)

                        ElseIf overall_status = USB_CONNECTED_STATUS Then
                            send_usb_line(next_line)
                        End If

                        ' Adds the line's characters plus one for its line end, so a 10-character
                        ' line moves the bar by 11, up to Maximum, the file's bytes: a last line
                        ' with no line end counts one more than the file holds.
                        SendFileBar.Value = Math.Min(SendFileBar.Value + next_line_length + 1, SendFileBar.Maximum)
                    End If
                End While
            End If

            ' Reached only when every line went out; the status text goes back to "Connected".
            ConnectStatusText.Text = "Connected"

            SendFileBar.Visible = False
            file_reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On failure the reader is closed first; disconnect then closes the link and hides the
            ' bar, which clears the sending flag.
            file_reader.Close()
            disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the chosen file with the response box text (False means no append).
    ''' </summary>
    Private Sub OpenFileDialogSave_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialogSave.FileOk
        My.Computer.FileSystem.WriteAllText(OpenFileDialogSave.FileName, ResponseTextBox.Text, False)
    End Sub

    Private Sub EnetTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnetTimer.Tick
        ' A nonzero Available byte count converts to True here. Each tick receives at most one
        ' buffer, so a reply longer than the buffer arrives over several ticks.
        If (overall_status = ENET_CONNECTED_STATUS) And enet_socket.Client.Available Then
            Dim RecBytes(5000) As Byte
            Dim received As Integer = enet_socket.Client.Receive(RecBytes)
            ' Each received chunk is added to the box, so a reply in several chunks is kept whole.
            ResponseTextBox.Text = ResponseTextBox.Text + System.Text.Encoding.ASCII.GetChars(RecBytes, 0, received)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the USB device list whenever this radio button checks or unchecks. Devices are
    ''' counted by the two numbers also given to HidUart_Open, and each is asked for a string into a
    ''' 300-character StringBuilder. The calls number devices from 0, and the list keeps that order,
    ''' so a list index matches the device index HidUart_Open takes.
    ''' </summary>
    Private Sub RadioButtonUSB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonUSB.CheckedChanged
        ComboBoxUSB.Items.Clear()

        Dim num_devices As Integer
        Dim device_number As Integer
        Dim devStr As System.Text.StringBuilder

        ' Detect number of target devices connected to USB
        SLAB_CP2110.HidUart_GetNumDevices(num_devices, 4292, 34869)

        ' With no devices found, the list stays empty and its SelectedIndex stays -1, which is the
        ' index a later connect passes to HidUart_Open.
        If num_devices > 0 Then
            ' Add connected devices to list box, hardwire to make sure find CP atm
            For device_number = 1 To num_devices
                devStr = New System.Text.StringBuilder(300)
                SLAB_CP2110.HidUart_GetString(device_number - 1, 4292, 34869, devStr, 4)
                ComboBoxUSB.Items.Add(devStr)
            Next

            ' Set the default selected device
            ComboBoxUSB.SelectedIndex = 0
        End If

    End Sub

    Private Sub Button_GPIB_SDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GPIB_SDC.Click

    End Sub

    ''' <summary>
    ''' Re-reads the serial port names. It only does so while disconnected, because clearing the
    ''' items drops the selection, and the port box's change handler calls disconnect.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim s As String

        ' Force a refresh of CP available
        If overall_status = NOT_CONNECTED_STATUS Then
            RS232PortBox.Items.Clear()
            Dim ports() As String
            ports = System.IO.Ports.SerialPort.GetPortNames
            For Each s In ports
                RS232PortBox.Items.Add(s)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Empty: the port box is read only at connect time, after Eth_port has been written into it.
    ''' </summary>
    Private Sub PortNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortNumericUpDown.ValueChanged

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
