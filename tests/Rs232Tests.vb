Imports System.IO.Ports

Public Class Rs232Tests
    Inherits FormTest

    Private Sub Connect()
        form.RS232PortBox.SelectedItem = Program.Line
        form.ConnectButton.PerformClick()
    End Sub

    <Fact>
    Public Sub Refresh_lists_a_new_port_only_while_unconnected()
        Const added As String = "/dev/ttyUSB-refresh"
        Try
            ' An empty file at this path is enough for Button1 to list it as a port.
            File.WriteAllText(added, "")
            form.Button1.PerformClick()
            Assert.Contains(added, form.RS232PortBox.Items.Cast(Of String)())

            Connect()
            ' While connected, Button1 leaves the list as it was, so the deleted path stays
            ' listed.
            File.Delete(added)
            form.Button1.PerformClick()
            Assert.Contains(added, form.RS232PortBox.Items.Cast(Of String)())
        Finally
            ' Runs even when an assertion fails, so no stray port path is left for other tests.
            File.Delete(added)
        End Try
    End Sub

    <Fact>
    Public Sub Connect_disconnect_and_a_changed_setting()
        Const unplugged As String = "/dev/ttyUSB-unplugged"
        ' A path with nothing behind it makes the open fail; MessageOf closes the error box, and
        ' CONNECT stays offered.
        form.RS232PortBox.Items.Add(unplugged)
        form.RS232PortBox.SelectedItem = unplugged
        Assert.NotNull(Program.MessageOf(AddressOf form.ConnectButton.PerformClick))
        Assert.Equal("Connection Failed", form.ConnectStatusText.Text)
        Assert.Equal("CONNECT", form.ConnectButton.Text)

        Connect()
        Assert.Equal("DISCONNECT", form.ConnectButton.Text)
        Assert.Equal("Connected", form.ConnectStatusText.Text)
        Assert.Equal(Color.Green, form.ConnectStatusText.ForeColor)
        Assert.True(form.SerialPort1.IsOpen)
        ' The settings that connecting gives the port, with the form's default choices.
        Assert.Equal(115200, form.SerialPort1.BaudRate)
        Assert.Equal(Handshake.RequestToSend, form.SerialPort1.Handshake)
        Assert.True(form.SerialPort1.DtrEnable)
        Assert.Equal(100, form.SerialPort1.ReadTimeout)
        Assert.Equal(100, form.SerialPort1.WriteTimeout)

        form.ConnectButton.PerformClick()
        Assert.Equal("CONNECT", form.ConnectButton.Text)
        Assert.False(form.SerialPort1.IsOpen)

        Connect()
        ' Changing the baud rate while connected closes the port and offers CONNECT again.
        form.RS232BaudBox.SelectedIndex = 0
        Assert.Equal("CONNECT", form.ConnectButton.Text)
        Assert.False(form.SerialPort1.IsOpen)
    End Sub

    <Fact>
    Public Sub Command_by_SEND_and_by_Enter_and_none_while_unconnected()
        Dim offset As Integer = Program.LogLength()
        form.CommandTextBox.Text = "GHOST?"
        ' Unconnected, the command gets a message box and never reaches the log, so only two lines
        ' follow the offset.
        Assert.Equal("Not Connected", Program.MessageOf(AddressOf form.CommandSendButton.PerformClick))

        Connect()
        Assert.Equal("*IDN?" & vbLf, Ask("*IDN?"))

        form.CommandTextBox.Text = "MEAS?"
        ' Enter answers at once, so the response box is read without waiting as Ask does.
        Program.Press(form.CommandTextBox, Keys.Enter)
        Assert.Equal("MEAS?" & vbLf, form.ResponseTextBox.Text)
        Assert.Equal({"*IDN?", "MEAS?"}, Program.LoggedSince(offset, 2))
    End Sub

    <Fact>
    Public Sub Choose_a_firmware_file()
        Assert.Equal("Firmware Files|*.s", form.OpenFileDialogSend.Filter)
        Dim name As String = ChooseFirmware("S0")
        Assert.Equal(name, form.SendFileNameBox.Text)
        Assert.True(form.SendFileButton.Enabled)
    End Sub

    <Fact>
    Public Sub Send_a_firmware_file()
        Dim lines() As String = {"S00600004844521B", "S1130000285F245F2212226A000424290008237C2A", "S9030000FC"}
        Dim statuses As New List(Of String)
        ' The trailing "" ends the file with a line end; the log still holds just the three lines.
        Dim name As String = ChooseFirmware(lines.Append("").ToArray())
        Assert.Equal("Not Connected", Program.MessageOf(AddressOf form.SendFileButton.PerformClick))
        Connect()
        ' A missing file gives a message even while connected.
        form.SendFileNameBox.Text = name & ".missing"
        Assert.NotNull(Program.MessageOf(AddressOf form.SendFileButton.PerformClick))
        form.SendFileNameBox.Text = name
        ' Hooked only after the failed sends, so statuses holds just this send's changes.
        AddHandler form.ConnectStatusText.TextChanged, Sub() statuses.Add(form.ConnectStatusText.Text)
        Dim offset As Integer = Program.LogLength()

        form.SendFileButton.PerformClick()
        Assert.Equal({"Sending File", "Connected"}, statuses)
        Assert.False(form.SendFileBar.Visible)
        Assert.Equal(lines, Program.LoggedSince(offset, lines.Length))
    End Sub

    <Fact>
    Public Sub Save_response_replaces_the_file_only_while_connected()
        Dim name As String = Path.GetTempFileName()
        Dim opened As Boolean = False
        File.WriteAllText(name, "an older and longer text")
        ' Unconnected, no dialog opens, so the answer never runs and opened stays False.
        Program.WithModal(AddressOf form.SaveResponseButton.PerformClick, Sub(box) opened = True)
        Assert.False(opened)

        Connect()
        Ask("*IDN?")
        Program.ChooseFile(form.OpenFileDialogSave, name, AddressOf form.SaveResponseButton.PerformClick)
        ' The shorter reply replaces the older, longer text whole, with no tail left.
        Assert.Equal("*IDN?" & vbLf, File.ReadAllText(name))
    End Sub
End Class
