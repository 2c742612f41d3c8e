Imports System.IO.Ports

''' <summary>
''' Checks the form at start: the port list is exactly the system's port names, the defaults are
''' chosen, and CONNECT is enabled only once a port is picked.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub Start_lists_the_ports_and_selects_the_defaults()
        Assert.Equal(SerialPort.GetPortNames(), form.RS232PortBox.Items.Cast(Of String)())
        Assert.Equal("115200baud", form.RS232BaudBox.SelectedItem)
        Assert.Equal("CTS/RTS", form.HandshakeBox.SelectedItem)
        Assert.True(form.RS232RadioButton.Checked)
        Assert.False(form.ConnectButton.Enabled)

        form.RS232PortBox.SelectedIndex = 0
        Assert.True(form.ConnectButton.Enabled)
    End Sub
End Class
