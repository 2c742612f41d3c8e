Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its own start does, answers the modal windows that it opens, and reads the
''' instrument stand-in's log.
''' </summary>
Friend Class Program
    Inherits HA1600_Updater_2.My.MyApplication

    Public Const Line As String = "/dev/ttyUSB-instrument"
    Private Shared ReadOnly Log As String = Environment.GetEnvironmentVariable("INSTRUMENT_LOG")

    ' The main form that the program's OnCreateMainForm names, shown.
    Public Shared Function Start() As HA1600_Updater_2.Form1
        Dim app As New Program
        app.OnCreateMainForm()
        app.MainForm.Show()
        Application.DoEvents()
        Return app.MainForm
    End Function

    ' Runs action, and answers with answer the first modal window that it opens.
    Public Shared Sub WithModal(ByVal action As Action, ByVal answer As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim modal As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                                   If modal IsNot Nothing Then
                                       timer.Stop()
                                       answer(modal)
                                   End If
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
    End Sub

    ' Runs action and closes the message box that it shows: gives the box's text, or Nothing.
    Public Shared Function MessageOf(ByVal action As Action) As String
        Dim text As String = Nothing
        WithModal(action, Sub(box)
                              text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                              box.Close()
                          End Sub)
        Return text
    End Function

    ' Runs action, which opens dialog, and answers the dialog as a user does: types path, presses OK.
    Public Shared Sub ChooseFile(ByVal dialog As FileDialog, ByVal path As String, ByVal action As Action)
        WithModal(action, Sub(box)
                              Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                              GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog).Text = path
                              GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog).PerformClick()
                          End Sub)
    End Sub

    ' Delivers a key press to control as the message loop delivers a key-down message.
    Public Shared Sub Press(ByVal control As Control, ByVal key As Keys)
        Const WM_KEYDOWN As Integer = &H100
        Dim message As Message = Message.Create(control.Handle, WM_KEYDOWN, New IntPtr(key), IntPtr.Zero)
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {message})
    End Sub

    Public Shared Function LogLength() As Integer
        Return If(File.Exists(Log), File.ReadAllText(Log).Length, 0)
    End Function

    ' The lines that the instrument logs after offset, once count of them came or 3 s went by.
    Public Shared Function LoggedSince(ByVal offset As Integer, ByVal count As Integer) As String()
        Dim deadline As DateTime = DateTime.Now.AddSeconds(3)
        Dim lines() As String
        Do
            Threading.Thread.Sleep(50)
            lines = File.ReadAllText(Log).Substring(offset).Split(vbLf)
            lines = lines.Take(lines.Length - 1).ToArray()
        Loop Until lines.Length >= count Or DateTime.Now > deadline
        Return lines
    End Function
End Class

''' <summary>Each test gets the program's main form, and closes it at its end.</summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Friend form As HA1600_Updater_2.Form1 = Program.Start()

    ' A firmware file of these lines joined by line ends, chosen through the "..." dialog. A last
    ' line "" ends the file with a line end.
    Protected Function ChooseFirmware(ByVal ParamArray lines() As String) As String
        Dim name As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".s")
        File.WriteAllText(name, String.Join(vbLf, lines))
        Program.ChooseFile(form.OpenFileDialogSend, name, AddressOf form.SendFileNameButton.PerformClick)
        Return name
    End Function

    ' Sends command with SEND and gives the response box once it ends a line or 2 s went by.
    Protected Function Ask(ByVal command As String) As String
        form.CommandTextBox.Text = command
        form.CommandSendButton.PerformClick()
        Dim deadline As DateTime = DateTime.Now.AddSeconds(2)
        While Not form.ResponseTextBox.Text.EndsWith(vbLf) And DateTime.Now < deadline
            Application.DoEvents()
        End While
        Return form.ResponseTextBox.Text
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
    End Sub
End Class
