Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' Drives the main window as the program creates it, with Form2 its default instance, against the
''' stand-in radio of stubs/radio, which names its port in RADIO_PORT and logs what it got in RADIO_LOG.
''' </summary>
Public Class RadioSerialControlTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so these fields are read again and the window is
    ''' rebuilt for every test.
    ''' </summary>
    Private ReadOnly Port As String = Environment.GetEnvironmentVariable("RADIO_PORT")
    Private ReadOnly RadioLog As String = Environment.GetEnvironmentVariable("RADIO_LOG")
    ''' <summary>
    ''' Climbs four folders from the test output directory to reach src, so it depends on how deep
    ''' the build output sits.
    ''' </summary>
    Private ReadOnly Example As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src/Example.rcf")
    ''' <summary>What CONNECT sends the stand-in radio with the example radio file loaded.</summary>
    Private Const ConnectSends As String = "$F500000" & vbCr & "$M0" & vbCr & "$W0" & vbCr
    ''' <summary>
    ''' Taken when the instance is built, so Sent skips bytes earlier tests left in the log. It
    ''' throws if the log file does not exist yet.
    ''' </summary>
    Private ReadOnly LogStart As Long = New FileInfo(RadioLog).Length
    ''' <summary>
    ''' My.Forms gives the same form until it is disposed, then builds a new one; Dispose relies on
    ''' this so each test gets a fresh window and dialog.
    ''' </summary>
    Private ReadOnly Radio As RadioSerialControl = Global.RadioControl.My.MyProject.Forms.RadioSerialControl
    Private ReadOnly Settings As Form2 = Global.RadioControl.My.MyProject.Forms.Form2
    ''' <summary>
    ''' Saved so Dispose can undo the German culture one test switches to.
    ''' </summary>
    Private ReadOnly Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    ''' <summary>
    ''' Showing the window here means every test body starts with a loaded, visible form; the start
    ''' test checks the state this leaves.
    ''' </summary>
    Sub New()
        Radio.Show()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        ' The port is closed before the form is disposed, so the next test can open the same port
        ' name again.
        Radio.COMPort.Close()
        Radio.Dispose()
        Settings.Dispose()
        Threading.Thread.CurrentThread.CurrentCulture = Culture
    End Sub

    ''' <summary>
    ''' Runs Act and answers every modal dialog it opens: a message box with Reply, the file dialog
    ''' with its Open button, the COM Port dialog with OK after InDialog. Returns the messages shown.
    ''' </summary>
    Private Function Answer(ByVal Act As Action, Optional ByVal Reply As DialogResult = DialogResult.OK, Optional ByVal InDialog As Action = Nothing) As List(Of String)
        ' Filled in the order the boxes appear, which is the order the tests compare against.
        Dim Messages As New List(Of String)
        ' A form can stay in OpenForms for a tick after its result is set; this set keeps it from
        ' being answered or counted twice.
        Dim Answered As New HashSet(Of Form)
        ' A Windows Forms timer ticks on this thread inside the modal loop that ShowDialog runs,
        ' so it can close dialogs while Act is blocked.
        Dim Ticker As New Timer With {.Interval = 100}
        AddHandler Ticker.Tick,
            Sub()
                ' Copied to a list because answering a dialog can change OpenForms during the
                ' loop.
                For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not Dialog.Modal OrElse Not Answered.Add(Dialog) Then Continue For
                    ' A modal form with a private msgbox_text field is treated as a message box,
                    ' and its text is read by reflection.
                    Dim Message As FieldInfo = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If Message IsNot Nothing Then
                        Messages.Add(Message.GetValue(Dialog))
                        ' Setting DialogResult on a modal form ends its ShowDialog, handing Reply
                        ' back to the code under test.
                        Dialog.DialogResult = Reply
                    ElseIf Dialog Is Settings Then
                        ' InDialog runs while the settings dialog is still open, so a test can
                        ' inspect state and change choices before OK applies them.
                        If InDialog IsNot Nothing Then InDialog()
                        Settings.OKButton.PerformClick()
                    Else
                        ' Any other modal form is taken to be the file dialog. If no button reads
                        ' Open, FindButton returns Nothing and this line throws.
                        FindButton(Dialog, "Open").PerformClick()
                    End If
                Next
            End Sub
        ' The timer must start before Act, because Act does not return until its dialogs close.
        ' Disposing it afterwards stops late ticks.
        Ticker.Start()
        Act()
        Ticker.Dispose()
        Return Messages
    End Function

    ''' <summary>
    ''' Depth-first search through nested controls for the first Button whose text matches exactly;
    ''' Nothing when there is none.
    ''' </summary>
    Private Shared Function FindButton(ByVal Parent As Control, ByVal Text As String) As Button
        For Each Child As Control In Parent.Controls
            If TypeOf Child Is Button AndAlso Child.Text = Text Then Return Child
            Dim Found As Button = FindButton(Child, Text)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    Private Function OpenRadioFile(ByVal FileName As String) As List(Of String)
        ' The form's own dialog is preset with a full path, because Example is relative. Answer
        ' then presses Open, so the menu handler gets this file.
        Radio.OpenFileDialog1.FileName = Path.GetFullPath(FileName)
        Return Answer(Sub() Radio.OpenToolStripMenuItem.PerformClick())
    End Function

    Private Function WriteRadioFile(ByVal ParamArray Lines() As String) As String
        ' GetTempFileName creates an empty file with a unique name, and WriteAllLines then
        ' overwrites it; the file is left behind.
        Dim FileName As String = Path.GetTempFileName()
        File.WriteAllLines(FileName, Lines)
        Return FileName
    End Function

    ''' <summary>
    ''' Not wrapped in Answer, so it expects no dialog; a message box here would block the test.
    ''' </summary>
    Private Sub Connect(Optional ByVal FileName As String = Nothing)
        OpenRadioFile(If(FileName, Example))
        Settings.COMPortsBox.Text = Port
        Radio.ConnectButton.PerformClick()
    End Sub

    ''' <summary>What the stand-in radio has received since the test began, waiting up to 3 s for Count bytes.</summary>
    Private Function Sent(ByVal Count As Integer) As String
        Dim Bytes() As Byte = {}
        ' Polls up to 30 times at 100 ms. If fewer than Count bytes have arrived by then, it
        ' returns what it has, so the assertion shows the shortfall; Count 0 returns on the first
        ' read.
        For Wait As Integer = 1 To 30
            Bytes = File.ReadAllBytes(RadioLog).Skip(CInt(LogStart)).ToArray()
            If Bytes.Length >= Count Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return Text.Encoding.GetEncoding(28591).GetString(Bytes)
    End Function

    ''' <summary>
    ''' Runs a port event handler as the port would, on a worker thread with cross-thread checks on,
    ''' while this thread goes on handling the form's messages; rethrows what the handler threw.
    ''' </summary>
    Private Sub OnPortThread(ByVal Handler As String)
        ' The handler is found by name and called with the port as sender and Nothing as event
        ' arguments.
        Dim Method As MethodInfo = GetType(RadioSerialControl).GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance)
        ' With the check on, touching a control directly from the worker throws, so the handler
        ' passes only if it marshals to the UI thread. The shared flag stays set afterwards.
        Control.CheckForIllegalCrossThreadCalls = True
        Dim PortThread As Task = Task.Run(Sub() Method.Invoke(Radio, {Radio.COMPort, Nothing}))
        ' Pumping messages lets Invoke calls from the worker run; a blocking wait here would
        ' deadlock them.
        Do Until PortThread.IsCompleted
            Application.DoEvents()
        Loop
        ' Wait rethrows a handler failure wrapped in AggregateException around
        ' TargetInvocationException.
        PortThread.Wait()
    End Sub

    <Fact>
    Sub StartShowsGreyLampsAndFillsTheComPortLists()
        For Each Lamp As Button In {Radio.RTSLamp, Radio.DTRLamp, Radio.DSRLamp, Radio.CTSLamp}
            Assert.Equal(Color.Gray, Lamp.BackColor)
        Next
        ' The configured port must already be listed after Show, before any dialog is opened.
        Assert.Contains(Port, Settings.COMPortsBox.Items.Cast(Of String))
        Assert.Equal({14, 4, 5, 4}, {Settings.BaudRateBox.Items.Count, Settings.BitsBox.Items.Count, Settings.ParityBox.Items.Count, Settings.FlowControlBox.Items.Count})
    End Sub

    <Fact>
    Sub ComPortMenuClosesThePortAndItsChoiceIsUsedByTheNextConnect()
        Connect()
        Dim SeenInDialog As String = ""
        Answer(Sub() Radio.COMPortToolStripMenuItem.PerformClick(), InDialog:=
            Sub()
                ' Boolean and Color.Name text is captured while the dialog is open, proving the
                ' menu closed the port and greyed the lamps before showing it.
                SeenInDialog = Radio.COMPort.IsOpen & " " & Radio.RTSLamp.BackColor.Name & " " & Radio.DTRLamp.BackColor.Name
                Settings.BaudRateBox.Text = "19200"
                Settings.ParityBox.Text = "Even"
                Settings.FlowControlBox.Text = "XOnXOff"
            End Sub)
        Assert.Equal("False Gray Gray", SeenInDialog)
        ' Reconnects without reloading the radio file; the port must come up with the three
        ' choices made in the dialog.
        Radio.ConnectButton.PerformClick()
        Assert.True(Radio.COMPort.IsOpen)
        Assert.Equal({"19200", "Even", "XOnXOff"}, {Radio.COMPort.BaudRate.ToString, Radio.COMPort.Parity.ToString, Radio.COMPort.Handshake.ToString})
    End Sub

    <Fact>
    Sub OpenLoadsTheExampleRadioFile()
        OpenRadioFile(Example)
        ' A second load of the same file must raise no messages and leave each list with its four
        ' and three items, not duplicates.
        Assert.Empty(OpenRadioFile(Example))
        Assert.Equal("500.000", Radio.FreqDisp.Text)
        Assert.Equal("500.000", Radio.TextBox1.Text)
        Assert.Equal({"AM", "USB", "LSB", "CW"}, Radio.ModeList.Items.Cast(Of String))
        Assert.Equal({"Wide", "Medium", "Narrow"}, Radio.BWList.Items.Cast(Of String))
        Assert.True(Radio.ModeList.Enabled And Radio.BWList.Enabled)
    End Sub

    <Fact>
    Sub OpenReportsBadLinesSkipsCommentsAndGoesOn()
        ' The % line is skipped, and the two bad lines each give one message. Loading goes on, so
        ' 4=1000 shows as 1,000.000 and the trailing semicolon adds no empty mode.
        Dim Messages = OpenRadioFile(WriteRadioFile("% 99=comment", "no equals sign", "99=unknown", "4=1000", "11=AM,0;USB,1;", "13=Wide,0;Narrow,1;"))
        Assert.Equal({"Radio File is in error", "not done yet"}, Messages)
        Assert.Equal("1,000.000", Radio.FreqDisp.Text)
        Assert.Equal({"AM", "USB", "Wide", "Narrow"}, Radio.ModeList.Items.Cast(Of String).Concat(Radio.BWList.Items.Cast(Of String)))
    End Sub

    <Fact>
    Sub ConnectSendsFrequencyModeAndBandwidthAndDisconnectCloses()
        Connect()
        Assert.True(Radio.COMPort.IsOpen)
        For Each Lamp As Button In {Radio.RTSLamp, Radio.DTRLamp, Radio.DSRLamp, Radio.CTSLamp}
            Assert.Equal(Color.LightGreen, Lamp.BackColor)
        Next
        Assert.Equal(ConnectSends, Sent(ConnectSends.Length))
        Assert.Equal("DISCONNECT", Radio.ConnectButton.Text)
        ' Forced grey so only the handler, run as the port would run it, can turn it back green.
        Radio.DSRLamp.BackColor = Color.Gray
        OnPortThread("ModemLamps")
        Assert.Equal(Color.LightGreen, Radio.DSRLamp.BackColor)
        Radio.ConnectButton.PerformClick()
        Assert.False(Radio.COMPort.IsOpen)
        Assert.Equal("CONNECT", Radio.ConnectButton.Text)
    End Sub

    <Fact>
    Sub ConnectAsksForAPortStaysConnectWhenThePortFailsToOpenAndNeedsNoRadioFile()
        Assert.Equal({"Select COM port before connecting to Radio"}, Answer(Sub() Radio.ConnectButton.PerformClick()))
        Settings.COMPortsBox.Text = Port & "-missing"
        ' The open error's own text is shown, and the button keeps CONNECT because the port never
        ' opened.
        Assert.Equal({"No such file or directory"}, Answer(Sub() Radio.ConnectButton.PerformClick()))
        Assert.False(Radio.COMPort.IsOpen)
        Assert.Equal("CONNECT", Radio.ConnectButton.Text)
        Settings.COMPortsBox.Text = Port
        ' No radio file was opened in this test, and CONNECT still succeeds.
        Radio.ConnectButton.PerformClick()
        Assert.Equal("DISCONNECT", Radio.ConnectButton.Text)
    End Sub

    <Fact>
    Sub TrailerOtherThanLPutsTheValueFirstAndLeadBytesGoOutAsRead()
        Connect(WriteRadioFile("0=FE", "1=FD", "2=T", "4=7000", "5=7300", "6=05", "7=0", "10=06", "11=LSB,00;USB,01"))
        ' Traced: lead FE, then 7000×1000 as 7000000, then command 05, then trailer FD makes 11
        ' bytes. Mode LSB gives FE, value 00, command 06, FD: 6 more, 17 in all.
        Assert.Equal(Chr(&HFE) & "700000005" & Chr(&HFD) & Chr(&HFE) & "0006" & Chr(&HFD), Sent(17))
    End Sub

    <Fact>
    Sub LoadFreqSendsFrequenciesWithinTheLimitsOnly()
        Connect()
        Radio.TextBox1.Text = "7050"
        Radio.FreqLoad.PerformClick()
        Assert.Equal("7,050.000", Radio.FreqDisp.Text)
        Radio.TextBox1.Text = "30000.001"
        ' 30000.001 is refused with a message and the box reverts to the last loaded 7050, so only
        ' one frequency command follows the connect commands.
        Assert.Equal({"Frequency beyond limits"}, Answer(Sub() Radio.FreqLoad.PerformClick()))
        Assert.Equal("7,050.000", Radio.TextBox1.Text)
        Assert.Equal(ConnectSends & "$F7050000" & vbCr, Sent(25))
    End Sub

    <Fact>
    Sub FrequencyEntryTakesNoLetters()
        ' OnKeyPress is protected, so it is called by reflection to raise KeyPress as typing
        ' would, without focus. Handled True means the key is dropped.
        Dim OnKeyPress As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim Letter As New KeyPressEventArgs("a"c), Digit As New KeyPressEventArgs("7"c)
        OnKeyPress.Invoke(Radio.TextBox1, {Letter})
        OnKeyPress.Invoke(Radio.TextBox1, {Digit})
        Assert.True(Letter.Handled)
        Assert.False(Digit.Handled)
    End Sub

    <Fact>
    Sub StepButtonsChangeTheFrequencyByTheirDigitWithinTheLimitsInAnyCulture()
        ' Appending 7=3 changes how the frequency goes out: 500 becomes $F500, not $F500000.
        Connect(WriteRadioFile(File.ReadAllLines(Example).Concat({"7=3"}).ToArray()))
        ' Under de-DE the decimal separator is a comma, yet display and commands keep points. This
        ' shows that parsing and formatting here do not follow the thread culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Assert.Empty(Answer(Sub() Radio.TkHzU.PerformClick()))
        Assert.Equal("510.000", Radio.FreqDisp.Text)
        Assert.Empty(Answer(Sub() Radio.THzd.PerformClick()))
        Assert.Equal("509.990", Radio.FreqDisp.Text)
        ' 509.99 lowered by 10 would be 499.99. That is refused, the display stays, and nothing is
        ' sent.
        Assert.Equal({"Frequency beyond limits"}, Answer(Sub() Radio.TkHzD.PerformClick()))
        Assert.Equal("509.990", Radio.FreqDisp.Text)
        Assert.Equal("$F500" & vbCr & "$M0" & vbCr & "$W0" & vbCr & "$F510.000" & vbCr & "$F509.99" & vbCr, Sent(32))
    End Sub

    <Fact>
    Sub ModeAndBandwidthChoicesAreSentWhileConnected()
        Connect()
        ' Each selection change while connected sends one command after the connect commands.
        Radio.ModeList.SelectedIndex = 3
        Radio.BWList.SelectedIndex = 2
        Assert.Equal(ConnectSends & "$M3" & vbCr & "$W2" & vbCr, Sent(23))
    End Sub

    <Fact>
    Sub ReceivedShowsWhatTheRadioSendsBackAndClearEmptiesIt()
        Connect()
        ' Waits up to 3 s until the radio has echoed the connect commands back into the port's
        ' input buffer.
        For Wait As Integer = 1 To 30
            If Radio.COMPort.BytesToRead >= ConnectSends.Length Then Exit For
            Threading.Thread.Sleep(100)
        Next
        OnPortThread("Receiver")
        Assert.Equal(ConnectSends, Radio.Received.Text)
        Radio.ClearButton.PerformClick()
        Assert.Equal("", Radio.Received.Text)
    End Sub

    <Fact>
    Sub SendOnAClosedPortShowsComPortNotOpen()
        OpenRadioFile(Example)
        Assert.Equal({"Com Port not open"}, Answer(Sub() Radio.FreqLoad.PerformClick()))
        ' Sent(0) reads once; an empty result shows nothing reached the radio.
        Assert.Equal("", Sent(0))
    End Sub

    <Fact>
    Sub ExitAsksFirstAndYesClosesTheWindowAndThePort()
        Connect()
        Assert.Equal({"Do you really want to close the program"}, Answer(Sub() Radio.ProgramExit.PerformClick(), DialogResult.No))
        Assert.True(Radio.Visible)
        Answer(Sub() Radio.ProgramExit.PerformClick(), DialogResult.Yes)
        Assert.True(Radio.IsDisposed)
        ' Gives the port time to finish closing after the window is disposed, before IsOpen is
        ' checked.
        Threading.Thread.Sleep(500)
        Assert.False(Radio.COMPort.IsOpen)
    End Sub
End Class
