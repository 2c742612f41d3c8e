Public Class LinkTests
    Inherits FormTest

    ' Picking a port is what enables CONNECT, and it checks "RS232 / USB"; ETHERNET sits in another
    ' group box, so choosing it takes unchecking "RS232 / USB".
    Private Sub ChooseEthernet(ByVal address As String)
        form.RS232PortBox.SelectedItem = Program.Line
        form.EnetIPAddrBox.Text = address
        form.RS232RadioButton.Checked = False
    End Sub

    ' The designer's address text checks ETHERNET at the start, so choosing USB or GPIB takes
    ' unchecking it.
    Private Sub Choose(ByVal link As RadioButton)
        form.RS232PortBox.SelectedItem = Program.Line
        form.EnetRadioButton.Checked = False
        link.Checked = True
    End Sub

    ' A command and its reply, then a firmware file with a blank line and one whose last line has no
    ' line end: the instrument gets each line but the blank one, and nothing else after offset.
    ' Then DISCONNECT.
    Private Sub Command_file_and_disconnect(ByVal offset As Integer)
        Assert.StartsWith("*IDN?" & vbLf, Ask("*IDN?"))
        ChooseFirmware("S00600004844521B", "", "S9030000FC", "")
        form.SendFileButton.PerformClick()
        ChooseFirmware("S00600004844521B", "S9030000FC")
        Assert.Null(Program.MessageOf(AddressOf form.SendFileButton.PerformClick))
        Assert.Equal("Connected", form.ConnectStatusText.Text)
        Assert.Equal({"*IDN?", "S00600004844521B", "S9030000FC", "S00600004844521B", "S9030000FC"}, Program.LoggedSince(offset, 5))

        form.ConnectButton.PerformClick()
        Assert.Equal("CONNECT", form.ConnectButton.Text)
    End Sub

    <Fact>
    Public Sub Ethernet_command_file_and_disconnect()
        ChooseEthernet("127.0.0.1")
        form.ConnectButton.PerformClick()
        Assert.Equal("Connected", form.ConnectStatusText.Text)
        ' A reply longer than one read of the socket takes.
        Dim reply As String = String.Concat(Enumerable.Repeat("A ", 2600)) & "?"
        Assert.Equal(reply & vbLf, Ask(reply))
        Dim offset As Integer = Program.LogLength()

        Command_file_and_disconnect(offset)
        Assert.False(form.EnetTimer.Enabled)
    End Sub

    <Fact>
    Public Sub Ethernet_empty_address_fails()
        ChooseEthernet("")
        Assert.NotNull(Program.MessageOf(AddressOf form.ConnectButton.PerformClick))
        Assert.Equal("Connection Failed", form.ConnectStatusText.Text)
        Assert.Equal("CONNECT", form.ConnectButton.Text)
        Assert.Equal("Not Connected", Program.MessageOf(AddressOf form.CommandSendButton.PerformClick))
    End Sub

    <Fact>
    Public Sub Usb_command_file_and_disconnect()
        Choose(form.RadioButtonUSB)
        Assert.Equal(Program.Line, form.ComboBoxUSB.SelectedItem.ToString())
        form.ConnectButton.PerformClick()
        Assert.Equal("Connected", form.ConnectStatusText.Text)
        Dim offset As Integer = Program.LogLength()

        Ask("")
        Command_file_and_disconnect(offset)
    End Sub

    <Fact>
    Public Sub Usb_with_no_bridge_fails()
        Dim bridges As String = Environment.GetEnvironmentVariable("CP2110_PORTS")
        Try
            Environment.SetEnvironmentVariable("CP2110_PORTS", "")
            Choose(form.RadioButtonUSB)
            form.ConnectButton.PerformClick()
            Assert.Equal("Connection Failed", form.ConnectStatusText.Text)
            Assert.Equal("CONNECT", form.ConnectButton.Text)
            Assert.Equal("Not Connected", Program.MessageOf(AddressOf form.CommandSendButton.PerformClick))
        Finally
            Environment.SetEnvironmentVariable("CP2110_PORTS", bridges)
        End Try
    End Sub

    <Fact>
    Public Sub Gpib_connect_sets_only_the_status()
        Choose(form.GPIBRadioButton)
        form.ConnectButton.PerformClick()
        Assert.Equal("Connected", form.ConnectStatusText.Text)
        Assert.False(form.SerialPort1.IsOpen)
        form.ConnectButton.PerformClick()
        Assert.Equal("CONNECT", form.ConnectButton.Text)
    End Sub
End Class
