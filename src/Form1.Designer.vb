<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button_GPIB_SDC = New System.Windows.Forms.Button()
        Me.ComboBoxUSB = New System.Windows.Forms.ComboBox()
        Me.RadioButtonUSB = New System.Windows.Forms.RadioButton()
        Me.HandshakeBox = New System.Windows.Forms.ComboBox()
        Me.ConnectStatusText = New System.Windows.Forms.Label()
        Me.ConnectButton = New System.Windows.Forms.Button()
        Me.GPIBAddrBox = New System.Windows.Forms.NumericUpDown()
        Me.RS232BaudBox = New System.Windows.Forms.ComboBox()
        Me.RS232PortBox = New System.Windows.Forms.ComboBox()
        Me.GPIBRadioButton = New System.Windows.Forms.RadioButton()
        Me.RS232RadioButton = New System.Windows.Forms.RadioButton()
        Me.PortNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.EnetIPAddrBox = New System.Windows.Forms.TextBox()
        Me.EnetRadioButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.SendFileBar = New System.Windows.Forms.ProgressBar()
        Me.SendFileButton = New System.Windows.Forms.Button()
        Me.SendFileNameButton = New System.Windows.Forms.Button()
        Me.SendFileNameBox = New System.Windows.Forms.TextBox()
        Me.OpenFileDialogSend = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SaveResponseButton = New System.Windows.Forms.Button()
        Me.ResponseTextBox = New System.Windows.Forms.TextBox()
        Me.CommandSendButton = New System.Windows.Forms.Button()
        Me.CommandTextBox = New System.Windows.Forms.TextBox()
        Me.OpenFileDialogSave = New System.Windows.Forms.OpenFileDialog()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.EnetTimer = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.GPIBAddrBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PortNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button_GPIB_SDC)
        Me.GroupBox1.Controls.Add(Me.ComboBoxUSB)
        Me.GroupBox1.Controls.Add(Me.RadioButtonUSB)
        Me.GroupBox1.Controls.Add(Me.HandshakeBox)
        Me.GroupBox1.Controls.Add(Me.ConnectStatusText)
        Me.GroupBox1.Controls.Add(Me.ConnectButton)
        Me.GroupBox1.Controls.Add(Me.GPIBAddrBox)
        Me.GroupBox1.Controls.Add(Me.RS232BaudBox)
        Me.GroupBox1.Controls.Add(Me.RS232PortBox)
        Me.GroupBox1.Controls.Add(Me.GPIBRadioButton)
        Me.GroupBox1.Controls.Add(Me.RS232RadioButton)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(14, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(894, 113)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "INTERFACE SELECTION"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(755, 31)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(85, 20)
        Me.CheckBox1.TabIndex = 13
        Me.CheckBox1.Text = "Paced Tx"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(325, 28)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(98, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "REFRESH"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button_GPIB_SDC
        '
        Me.Button_GPIB_SDC.Location = New System.Drawing.Point(236, 141)
        Me.Button_GPIB_SDC.Name = "Button_GPIB_SDC"
        Me.Button_GPIB_SDC.Size = New System.Drawing.Size(87, 23)
        Me.Button_GPIB_SDC.TabIndex = 10
        Me.Button_GPIB_SDC.Text = "SDC"
        Me.Button_GPIB_SDC.UseVisualStyleBackColor = True
        Me.Button_GPIB_SDC.Visible = False
        '
        'ComboBoxUSB
        '
        Me.ComboBoxUSB.FormattingEnabled = True
        Me.ComboBoxUSB.Location = New System.Drawing.Point(177, 168)
        Me.ComboBoxUSB.Name = "ComboBoxUSB"
        Me.ComboBoxUSB.Size = New System.Drawing.Size(140, 24)
        Me.ComboBoxUSB.TabIndex = 9
        Me.ComboBoxUSB.Visible = False
        '
        'RadioButtonUSB
        '
        Me.RadioButtonUSB.AutoSize = True
        Me.RadioButtonUSB.Enabled = False
        Me.RadioButtonUSB.Location = New System.Drawing.Point(49, 168)
        Me.RadioButtonUSB.Name = "RadioButtonUSB"
        Me.RadioButtonUSB.Size = New System.Drawing.Size(54, 20)
        Me.RadioButtonUSB.TabIndex = 8
        Me.RadioButtonUSB.TabStop = True
        Me.RadioButtonUSB.Text = "USB"
        Me.RadioButtonUSB.UseVisualStyleBackColor = True
        Me.RadioButtonUSB.Visible = False
        '
        'HandshakeBox
        '
        Me.HandshakeBox.Enabled = False
        Me.HandshakeBox.FormattingEnabled = True
        Me.HandshakeBox.Items.AddRange(New Object() {"CTS/RTS", "XOn/XOff", "None"})
        Me.HandshakeBox.Location = New System.Drawing.Point(596, 28)
        Me.HandshakeBox.Name = "HandshakeBox"
        Me.HandshakeBox.Size = New System.Drawing.Size(140, 24)
        Me.HandshakeBox.TabIndex = 7
        '
        'ConnectStatusText
        '
        Me.ConnectStatusText.AutoSize = True
        Me.ConnectStatusText.Location = New System.Drawing.Point(332, 63)
        Me.ConnectStatusText.Name = "ConnectStatusText"
        Me.ConnectStatusText.Size = New System.Drawing.Size(49, 16)
        Me.ConnectStatusText.TabIndex = 6
        Me.ConnectStatusText.Text = "Label1"
        '
        'ConnectButton
        '
        Me.ConnectButton.Enabled = False
        Me.ConnectButton.Location = New System.Drawing.Point(177, 60)
        Me.ConnectButton.Name = "ConnectButton"
        Me.ConnectButton.Size = New System.Drawing.Size(140, 23)
        Me.ConnectButton.TabIndex = 1
        Me.ConnectButton.Text = "CONNECT"
        Me.ConnectButton.UseVisualStyleBackColor = True
        '
        'GPIBAddrBox
        '
        Me.GPIBAddrBox.Location = New System.Drawing.Point(177, 141)
        Me.GPIBAddrBox.Maximum = New Decimal(New Integer() {29, 0, 0, 0})
        Me.GPIBAddrBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.GPIBAddrBox.Name = "GPIBAddrBox"
        Me.GPIBAddrBox.Size = New System.Drawing.Size(51, 22)
        Me.GPIBAddrBox.TabIndex = 5
        Me.GPIBAddrBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.GPIBAddrBox.Visible = False
        '
        'RS232BaudBox
        '
        Me.RS232BaudBox.Enabled = False
        Me.RS232BaudBox.FormattingEnabled = True
        Me.RS232BaudBox.Items.AddRange(New Object() {"9600baud", "19200baud", "57600baud", "115200baud"})
        Me.RS232BaudBox.Location = New System.Drawing.Point(448, 28)
        Me.RS232BaudBox.Name = "RS232BaudBox"
        Me.RS232BaudBox.Size = New System.Drawing.Size(140, 24)
        Me.RS232BaudBox.TabIndex = 4
        '
        'RS232PortBox
        '
        Me.RS232PortBox.FormattingEnabled = True
        Me.RS232PortBox.Location = New System.Drawing.Point(177, 27)
        Me.RS232PortBox.Name = "RS232PortBox"
        Me.RS232PortBox.Size = New System.Drawing.Size(140, 24)
        Me.RS232PortBox.TabIndex = 3
        '
        'GPIBRadioButton
        '
        Me.GPIBRadioButton.AutoSize = True
        Me.GPIBRadioButton.Enabled = False
        Me.GPIBRadioButton.Location = New System.Drawing.Point(49, 141)
        Me.GPIBRadioButton.Name = "GPIBRadioButton"
        Me.GPIBRadioButton.Size = New System.Drawing.Size(57, 20)
        Me.GPIBRadioButton.TabIndex = 2
        Me.GPIBRadioButton.TabStop = True
        Me.GPIBRadioButton.Text = "GPIB"
        Me.GPIBRadioButton.UseVisualStyleBackColor = True
        Me.GPIBRadioButton.Visible = False
        '
        'RS232RadioButton
        '
        Me.RS232RadioButton.AutoSize = True
        Me.RS232RadioButton.Location = New System.Drawing.Point(49, 28)
        Me.RS232RadioButton.Name = "RS232RadioButton"
        Me.RS232RadioButton.Size = New System.Drawing.Size(104, 20)
        Me.RS232RadioButton.TabIndex = 0
        Me.RS232RadioButton.TabStop = True
        Me.RS232RadioButton.Text = "RS232 / USB"
        Me.RS232RadioButton.UseVisualStyleBackColor = True
        '
        'PortNumericUpDown
        '
        Me.PortNumericUpDown.AllowDrop = True
        Me.PortNumericUpDown.Location = New System.Drawing.Point(401, 64)
        Me.PortNumericUpDown.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.PortNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PortNumericUpDown.Name = "PortNumericUpDown"
        Me.PortNumericUpDown.Size = New System.Drawing.Size(89, 22)
        Me.PortNumericUpDown.TabIndex = 11
        Me.PortNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PortNumericUpDown.Value = New Decimal(New Integer() {9221, 0, 0, 0})
        Me.PortNumericUpDown.Visible = False
        '
        'EnetIPAddrBox
        '
        Me.EnetIPAddrBox.Location = New System.Drawing.Point(208, 63)
        Me.EnetIPAddrBox.Name = "EnetIPAddrBox"
        Me.EnetIPAddrBox.Size = New System.Drawing.Size(185, 22)
        Me.EnetIPAddrBox.TabIndex = 1
        Me.EnetIPAddrBox.Text = "10.0.0.201"
        Me.EnetIPAddrBox.Visible = False
        '
        'EnetRadioButton
        '
        Me.EnetRadioButton.AutoSize = True
        Me.EnetRadioButton.Enabled = False
        Me.EnetRadioButton.Location = New System.Drawing.Point(80, 63)
        Me.EnetRadioButton.Name = "EnetRadioButton"
        Me.EnetRadioButton.Size = New System.Drawing.Size(101, 20)
        Me.EnetRadioButton.TabIndex = 1
        Me.EnetRadioButton.TabStop = True
        Me.EnetRadioButton.Text = "ETHERNET"
        Me.EnetRadioButton.UseVisualStyleBackColor = True
        Me.EnetRadioButton.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GroupBox2.Controls.Add(Me.SendFileBar)
        Me.GroupBox2.Controls.Add(Me.SendFileButton)
        Me.GroupBox2.Controls.Add(Me.SendFileNameButton)
        Me.GroupBox2.Controls.Add(Me.SendFileNameBox)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(16, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(892, 56)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "FILE"
        '
        'SendFileBar
        '
        Me.SendFileBar.Location = New System.Drawing.Point(652, 23)
        Me.SendFileBar.Name = "SendFileBar"
        Me.SendFileBar.Size = New System.Drawing.Size(219, 23)
        Me.SendFileBar.TabIndex = 5
        '
        'SendFileButton
        '
        Me.SendFileButton.Enabled = False
        Me.SendFileButton.Location = New System.Drawing.Point(517, 23)
        Me.SendFileButton.Name = "SendFileButton"
        Me.SendFileButton.Size = New System.Drawing.Size(117, 23)
        Me.SendFileButton.TabIndex = 4
        Me.SendFileButton.Text = "SEND FILE"
        Me.SendFileButton.UseVisualStyleBackColor = True
        '
        'SendFileNameButton
        '
        Me.SendFileNameButton.Location = New System.Drawing.Point(468, 22)
        Me.SendFileNameButton.Name = "SendFileNameButton"
        Me.SendFileNameButton.Size = New System.Drawing.Size(31, 23)
        Me.SendFileNameButton.TabIndex = 3
        Me.SendFileNameButton.Text = "..."
        Me.SendFileNameButton.UseVisualStyleBackColor = True
        '
        'SendFileNameBox
        '
        Me.SendFileNameBox.Location = New System.Drawing.Point(47, 23)
        Me.SendFileNameBox.Name = "SendFileNameBox"
        Me.SendFileNameBox.Size = New System.Drawing.Size(424, 22)
        Me.SendFileNameBox.TabIndex = 2
        '
        'OpenFileDialogSend
        '
        Me.OpenFileDialogSend.Filter = "Firmware Files|*.s"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GroupBox3.Controls.Add(Me.SaveResponseButton)
        Me.GroupBox3.Controls.Add(Me.ResponseTextBox)
        Me.GroupBox3.Controls.Add(Me.PortNumericUpDown)
        Me.GroupBox3.Controls.Add(Me.CommandSendButton)
        Me.GroupBox3.Controls.Add(Me.CommandTextBox)
        Me.GroupBox3.Controls.Add(Me.EnetIPAddrBox)
        Me.GroupBox3.Controls.Add(Me.EnetRadioButton)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(14, 244)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(892, 384)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "COMMAND and RESPONSE"
        '
        'SaveResponseButton
        '
        Me.SaveResponseButton.Location = New System.Drawing.Point(765, 181)
        Me.SaveResponseButton.Name = "SaveResponseButton"
        Me.SaveResponseButton.Size = New System.Drawing.Size(107, 78)
        Me.SaveResponseButton.TabIndex = 3
        Me.SaveResponseButton.Text = "SAVE RESPONSE TO TEXT FILE"
        Me.SaveResponseButton.UseVisualStyleBackColor = True
        '
        'ResponseTextBox
        '
        Me.ResponseTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResponseTextBox.Location = New System.Drawing.Point(48, 74)
        Me.ResponseTextBox.Multiline = True
        Me.ResponseTextBox.Name = "ResponseTextBox"
        Me.ResponseTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ResponseTextBox.Size = New System.Drawing.Size(710, 304)
        Me.ResponseTextBox.TabIndex = 2
        '
        'CommandSendButton
        '
        Me.CommandSendButton.Location = New System.Drawing.Point(785, 21)
        Me.CommandSendButton.Name = "CommandSendButton"
        Me.CommandSendButton.Size = New System.Drawing.Size(87, 23)
        Me.CommandSendButton.TabIndex = 1
        Me.CommandSendButton.Text = "SEND"
        Me.CommandSendButton.UseVisualStyleBackColor = True
        '
        'CommandTextBox
        '
        Me.CommandTextBox.Location = New System.Drawing.Point(47, 22)
        Me.CommandTextBox.Name = "CommandTextBox"
        Me.CommandTextBox.Size = New System.Drawing.Size(741, 22)
        Me.CommandTextBox.TabIndex = 0
        '
        'OpenFileDialogSave
        '
        Me.OpenFileDialogSave.CheckFileExists = False
        Me.OpenFileDialogSave.FileName = "OpenFileDialog2"
        Me.OpenFileDialogSave.Title = "Save Response to File"
        '
        'EnetTimer
        '
        Me.EnetTimer.Interval = 10
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(920, 213)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "HA1600 Firmware Updater v2.0"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GPIBAddrBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PortNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents EnetRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents RS232RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GPIBRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents RS232BaudBox As System.Windows.Forms.ComboBox
    Friend WithEvents RS232PortBox As System.Windows.Forms.ComboBox
    Friend WithEvents GPIBAddrBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents EnetIPAddrBox As System.Windows.Forms.TextBox
    Friend WithEvents ConnectButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents SendFileNameBox As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialogSend As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SendFileButton As System.Windows.Forms.Button
    Friend WithEvents SendFileNameButton As System.Windows.Forms.Button
    Friend WithEvents SendFileBar As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ResponseTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CommandSendButton As System.Windows.Forms.Button
    Friend WithEvents CommandTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveResponseButton As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialogSave As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents EnetTimer As System.Windows.Forms.Timer
    Friend WithEvents HandshakeBox As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxUSB As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButtonUSB As System.Windows.Forms.RadioButton
    Friend WithEvents Button_GPIB_SDC As System.Windows.Forms.Button
    Friend WithEvents PortNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ConnectStatusText As System.Windows.Forms.Label

End Class
