Imports System.IO.Ports
Imports System.Threading
Public Class RadioSerialControl

    ''' <summary>
    ''' RXArray holds one received burst; RXCnt counts how many of its characters are valid.
    ''' </summary>
    Private RXArray(2047) As Char
    Private RXCnt As Integer
    Private TransmitString As String
    Private RadioFileName As String = ""
    Private Frequency As Decimal  'used to hold the current frequency
    Private FrequencyNew As Decimal  'used for the commanded frequency
    Private Low_Freq_Limit As Decimal 'read from the rcf file
    Private High_Freq_Limit As Decimal 'read from the rcf file
    Private LeadIn As String = ""
    Private LeadOut As String = ""
    Private LeadTrail As String = ""
    Private QueryCmd As String = ""
    Private LowFreq As String = ""
    Private HighFreq As String = ""
    Private FreqCmd As String = ""
    ''' <summary>
    ''' SendFreq divides by this value; until a 7= line is loaded it is 1 and the frequency is sent
    ''' unchanged.
    ''' </summary>
    Private FreqBase As Decimal = 1
    Private FreqStepCmd As String = ""
    Private StepBase As Integer = 0
    Private ModeCmd As String = ""
    ''' <summary>
    ''' Each of these arrays holds 15 entries, which caps how many name,command pairs an 11= or 13=
    ''' line can list.
    ''' </summary>
    Private Mode_String() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}  'should be dimensioned to 2x(modes per op manual + 1)
    Private Mode_Cmd() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}  'should be dimensioned to 2x(modes per op manual + 1)
    Private BandWidthCmd As String = ""
    Private BandW_String() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}  'should be dimensioned to 2x(#bandwidths + 1)
    Private BandW_Cmd() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}  'should be dimensioned to 2x(#bandwidths + 1)
    Private MuteonCmd As String = ""
    Private MuteoffCmd As String = ""
    Private AttnonCmd As String = ""
    Private AttnoffCmd As String = ""
    Public WithEvents COMPort As New SerialPort() 'Declare COMPort as a serial port

    ''' <summary>
    ''' DataReceived runs on a thread other than the UI thread, so the text box is updated only
    ''' through Invoke. All bytes waiting at that moment are read into RXArray as one burst.
    ''' </summary>
    Private Sub Receiver(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles COMPort.DataReceived
        'Handles the receiving of serial information from the port
        Dim B As Byte
        Dim C As Char

        Do
            ' RXCnt starts at 0 for each burst, so Display appends only the characters read in
            ' this call.
            RXCnt = 0
            Do
                B = COMPort.ReadByte
                C = Chr(B)
                RXArray(RXCnt) = C
                RXCnt = RXCnt + 1
            Loop Until COMPort.BytesToRead = 0
        Loop Until COMPort.BytesToRead = 0
        ' Invoke waits until Display has run on the UI thread, so RXArray and RXCnt are copied
        ' into the text box before this handler returns and the next burst resets them.
        Me.Invoke(New MethodInvoker(AddressOf Display))  'Uses the delegate to call the Display subroutine
    End Sub

    Private Sub Display()
        'Called by receive delegate to display the received characters
        Received.AppendText(New String(RXArray, 0, RXCnt))
    End Sub

    ''' <summary>
    ''' Callers set TransmitString first; this sends it and logs it to Transmitted with a line
    ''' break. On a closed port nothing is sent.
    ''' </summary>
    Private Sub Transmitter(ByVal sender As Object, ByVal e As System.EventArgs)
        'Transmits a string to the com port
        Dim CMDArray() As Byte

        If COMPort.IsOpen = True Then
            CMDArray = Utility.String2Bytes(TransmitString)
            Try
                COMPort.Write(CMDArray, 0, CMDArray.Length)
                Transmitted.AppendText(TransmitString & ControlChars.NewLine)
            Catch ex As Exception
                MsgBox(ex.Message & "  Check CTS signal or set Flow Control to None.")
            End Try
        Else
            MsgBox("COM port is closed. Please select a COM port")  'The beeps were annoying while at last year's contest
        End If
    End Sub

    Private Sub RadioControlLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Check for active COM ports on this PC and put them in the dropdown box for selection
        For Each sp As String In My.Computer.Ports.SerialPortNames
            ' The port list is built once at load; ports attached later do not appear until the
            ' program restarts.
            Form2.COMPortsBox.Items.Add(sp)
        Next

        'Set the COM port list item to sorted by alphabetical order
        Form2.COMPortsBox.Sorted = True

        'Generate the drop-down boxes for the serial port parameter form
        Form2.BaudRateBox.Items.Add("110")
        Form2.BaudRateBox.Items.Add("300")
        Form2.BaudRateBox.Items.Add("600")
        Form2.BaudRateBox.Items.Add("1200")
        Form2.BaudRateBox.Items.Add("1800")
        Form2.BaudRateBox.Items.Add("2400")
        Form2.BaudRateBox.Items.Add("4800")
        Form2.BaudRateBox.Items.Add("7200")
        Form2.BaudRateBox.Items.Add("9600")
        Form2.BaudRateBox.Items.Add("14400")
        Form2.BaudRateBox.Items.Add("19200")
        Form2.BaudRateBox.Items.Add("38400")
        Form2.BaudRateBox.Items.Add("57600")
        Form2.BaudRateBox.Items.Add("115200")
        Form2.BitsBox.Items.Add("5")
        Form2.BitsBox.Items.Add("6")
        Form2.BitsBox.Items.Add("7")
        Form2.BitsBox.Items.Add("8")
        ' Parity and flow control item texts must stay spelled as the Parity and Handshake member
        ' names, because the selection and connect code turn them back with Enum.Parse.
        Form2.ParityBox.Items.Add("None")
        Form2.ParityBox.Items.Add("Odd")
        Form2.ParityBox.Items.Add("Even")
        Form2.ParityBox.Items.Add("Mark")
        Form2.ParityBox.Items.Add("Space")
        Form2.FlowControlBox.Items.Add("None")
        Form2.FlowControlBox.Items.Add("RequestToSend")
        Form2.FlowControlBox.Items.Add("RequestToSendXOnXOff")
        Form2.FlowControlBox.Items.Add("XOnXOff")

        'Set the modem lamps to off
        RTSLamp.BackColor = Color.Gray
        DTRLamp.BackColor = Color.Gray
        CTSLamp.BackColor = Color.Gray
        DSRLamp.BackColor = Color.Gray
    End Sub

    ''' <summary>
    ''' Called from the UI thread and from the thread started on closing; on a port that is already
    ''' closed it does nothing.
    ''' </summary>
    Sub ClosePort()
        'Closes the Serial Port
        If COMPort.IsOpen Then COMPort.Close()
    End Sub

    Private Sub RadioControlClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If MessageBox.Show("Do you really want to close the program", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            e.Cancel = True
        Else
            ' The port is closed on a separate thread so the UI thread stays free to run a Display
            ' call that Receiver may be waiting on through Invoke while the port closes.
            Dim NewThread1 As New Threading.Thread(AddressOf ClosePort)
            NewThread1.Start()
        End If
    End Sub

    Private Sub ClearReceivedText(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        Received.Text = ""
    End Sub

    Private Sub SendBreak(ByVal sender As Object, ByVal e As System.EventArgs)
        If COMPort.IsOpen Then
            COMPort.BreakState = True
            ' Holds the break for about 11 bit times plus 10 ms, rounded to whole milliseconds: at
            ' 9600 baud 11000 / 9600 + 10 gives 11 ms, at 110 baud it gives 110 ms.
            System.Threading.Thread.Sleep(11000 / COMPort.BaudRate + 10)
            COMPort.BreakState = False
        Else
            MsgBox("No COM Port Selected")
        End If
    End Sub

    Private Sub BaudRateSelection(ByVal sender As Object, ByVal e As System.EventArgs)
        COMPort.BaudRate = Form2.BaudRateBox.Text
    End Sub

    Private Sub DataBitsSelection(ByVal sender As Object, ByVal e As System.EventArgs)
        COMPort.DataBits = Form2.BitsBox.Text
    End Sub

    Private Sub ParitySelection(ByVal sender As Object, ByVal e As System.EventArgs)
        COMPort.Parity = [Enum].Parse(GetType(Parity), Form2.ParityBox.Text)
    End Sub

    Private Sub SoftwareFlowControlSelection(ByVal sender As Object, ByVal e As System.EventArgs)
        COMPort.Handshake = [Enum].Parse(GetType(Handshake), Form2.FlowControlBox.Text)
    End Sub

    ''' <summary>
    ''' PinChanged only reports changes; the DSR and CTS lamps are first set when the port opens.
    ''' RTS and DTR are outputs, and their lamps are set where the code drives those lines.
    ''' </summary>
    Private Sub ModemLamps(ByVal sender As Object, ByVal e As System.IO.Ports.SerialPinChangedEventArgs) Handles COMPort.PinChanged
        ' PinChanged runs on a thread other than the UI thread, so the lamps are set through Invoke.
        If Me.InvokeRequired Then
            Me.Invoke(New SerialPinChangedEventHandler(AddressOf ModemLamps), sender, e)
            Exit Sub
        End If
        If COMPort.DsrHolding Then
            DSRLamp.BackColor = Color.LightGreen
        Else
            DSRLamp.BackColor = Color.Gray
        End If
        If COMPort.CtsHolding Then
            CTSLamp.BackColor = Color.LightGreen
        Else
            CTSLamp.BackColor = Color.Gray
        End If
    End Sub

    Private Sub Received_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Received.TextChanged

    End Sub

    Private Sub ProgramExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgramExit.Click
        Me.Close()
    End Sub

    Private Sub RadioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioToolStripMenuItem.Click

    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim StrArray() As String
        Dim StrArray2() As String
        Dim NumCmd As String
        Dim CommentPosition As Integer
        Dim NumPosition As Integer
        Dim Index As Integer
        Dim Length As Integer
        Dim StrSearch As String
        Dim j As Integer
        Dim TempStr As String
        Dim Number As Integer
        Dim Separator() As Char = {","c, ";"c}


        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' RadioFileName is set by the FileOk handler, which runs while ShowDialog is still open,
        ' so by the time ShowDialog returns OK the chosen path is already stored.
        Using reader As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(RadioFileName)
            Do While reader.Peek() <> -1
                TempStr = reader.ReadLine()     ' Read next line.
                Length = Len(TempStr)
                ' A "%" anywhere on a line makes the whole line a comment, so no command value can
                ' contain "%". Empty lines are skipped too.
                CommentPosition = TempStr.IndexOf("%")  'Detect comments
                If CommentPosition = -1 And Len(TempStr) > 0 Then  'Check if a comment
                    ' Only the first "=" splits the line, so a value may itself contain "=". A line
                    ' with no "=" reports an error and parsing carries on with the next line.
                    NumPosition = TempStr.IndexOf("=") 'Get the command case number
                    If NumPosition <> -1 Then
                        NumCmd = TempStr.Substring(0, NumPosition)  'Isolate the command case in a string
                        ' The text before "=" must parse as an integer; anything else makes CInt throw
                        ' and ends the load.
                        Number = CInt(NumCmd)  'Convert the command case string to an integer for switching
                        Select Case Number 'Command case is from the RCF file
                            Case 0 'Lead in
                                ' The Substring takes everything after "=" to the end of the line.
                                ' Here that text is one hex byte from "00" to "FF", e.g. "41" becomes
                                ' "A".
                                LeadIn = Chr(Convert.ToByte(TempStr.Substring(NumPosition + 1, Length - NumPosition - 1), 16))  'converts string of Hex to ASCII
                            Case 1 'Lead out
                                LeadOut = Chr(Convert.ToInt32(TempStr.Substring(NumPosition + 1, Length - NumPosition - 1), 16))  'converts string of Hex to ASCII
                            Case 2 'Trailer
                                ' SendFreq, SendMode and SendBW compare this to "L": "L" puts the
                                ' command text before the value, any other text puts it after.
                                LeadTrail = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)
                            Case 3 'Query
                                QueryCmd = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)
                            Case 4 'Low Freq Limit
                                LowFreq = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)  'actual command for low freq limit
                                Low_Freq_Limit = CDec(LowFreq)  'convert this command to the commanded Hz
                                FreqDisp.Text = Low_Freq_Limit.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
                                ' Loading the 4= line also moves the current frequency to the low
                                ' limit and shows it in both the display and the entry box.
                                Frequency = Low_Freq_Limit
                                TextBox1.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
                            Case 5 'high freq limit
                                HighFreq = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1) 'actual command for high freq limit
                                High_Freq_Limit = CDec(HighFreq)
                            Case 6 'frequency command
                                FreqCmd = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)
                            Case 7
                                ' FreqBase is 10 to the power (n - 3), the divisor SendFreq applies to
                                ' Frequency: n = 0 gives 0.001, so 7050.000 is sent as the value
                                ' 7050000; n = 3 gives 1 and the value is sent unchanged.
                                FreqBase = 10 ^ (CInt(TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)) - 3)
                            Case 8
                                FreqStepCmd = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)
                            Case 9
                                StepBase = 10 ^ CInt(TempStr.Substring(NumPosition + 1, Length - NumPosition - 1))
                            Case 10 'mode select
                                ModeCmd = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)
                            Case 11
                                ModeList.Enabled = True
                                StrSearch = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)
                                j = 0
                                ' The list is name,command pairs separated by "," or ";", e.g.
                                ' "USB,1;LSB,2" gives names USB and LSB with commands "1" and "2".
                                ' Names sit at even positions and commands at odd ones; a name with no
                                ' command after it, as after a trailing separator, is dropped.
                                StrArray = StrSearch.Split(Separator) 'Splits the modes from the rcf file
                                'Now split out the Mode strings from the commands
                                For Index = 0 To (StrArray.Length \ 2) - 1
                                    Mode_String(Index) = StrArray(Index * 2)
                                    Mode_Cmd(Index) = StrArray(Index * 2 + 1)
                                    j = j + 1
                                Next
                                'Dump the modes string into the modes list box
                                ModeList.Items.Clear()
                                For Index = 0 To (j - 1)
                                    ModeList.Items.Add(Mode_String(Index))
                                Next
                                ' Setting SelectedIndex raises SelectedIndexChanged, which sends the
                                ' first mode at once if the port is already open.
                                ModeList.SelectedIndex = 0
                            Case 12 'bandwidth
                                ' BWList is enabled by the 12= line, not by 13=; without 12= the
                                ' bandwidth list stays disabled and Connect does not send a bandwidth.
                                BWList.Enabled = True
                                BandWidthCmd = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)
                            Case 13
                                j = 0
                                StrSearch = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)
                                StrArray2 = StrSearch.Split(Separator) 'Splits the bandwidths from the rcf file
                                'Now split out the Bandwidth strings from the commands
                                For Index = 0 To (StrArray2.Length \ 2) - 1
                                    BandW_String(Index) = StrArray2(Index * 2)
                                    BandW_Cmd(Index) = StrArray2(Index * 2 + 1)
                                    j = j + 1
                                Next
                                'Dump the bandwidths string into the bandwidth list box
                                BWList.Items.Clear()
                                For Index = 0 To (j - 1)
                                    BWList.Items.Add(BandW_String(Index))
                                Next
                                BWList.SelectedIndex = 0
                            Case 14 'mute on
                                MuteonCmd = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)
                            Case 15 'mute off
                                MuteoffCmd = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)
                            Case 16 'atten on
                                AttnonCmd = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)
                            Case 17 'atten off
                                AttnoffCmd = TempStr.Substring(NumPosition + 1, Length - NumPosition - 1)
                            Case 18 'Rx only
                            Case Else
                                ' Unknown case numbers show a message and parsing continues with the
                                ' next line.
                                MsgBox("not done yet")
                        End Select
                    Else
                        MsgBox("Radio File is in error")
                    End If
                End If
            Loop
        End Using
    End Sub

    Private Sub FolderBrowserDialog1_HelpRequest(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        RadioFileName = OpenFileDialog1.FileName
    End Sub

    Private Sub COMPortToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMPortToolStripMenuItem.Click
        If COMPort.IsOpen = True Then
            'First turn off the modem leads
            RTSLamp.BackColor = Color.Gray
            DTRLamp.BackColor = Color.Gray
            COMPort.RtsEnable = False
            COMPort.DtrEnable = False

            ClosePort()
            System.Threading.Thread.Sleep(200) 'delay long enough to captch the serial interrupt because serial port is closed before thread can exection subroutine which depends on SP
        End If

        Form2.ShowDialog()

    End Sub

    Private Sub ConnectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectButton.Click
        If Form2.COMPortsBox.Text <> "" Then
            If COMPort.IsOpen = True Then
                RTSLamp.BackColor = Color.Gray
                DTRLamp.BackColor = Color.Gray
                COMPort.RtsEnable = False
                COMPort.DtrEnable = False

                ClosePort()
                Windows.Forms.Application.DoEvents() 'lets windows close port....prevents crash
                System.Threading.Thread.Sleep(200) 'delay long enough to captch the serial interrupt because serial port is closed before thread can exection subroutine which depends on SP
                ConnectButton.Text = "CONNECT"
            Else
                ' Port settings are read from Form2 each time the port opens, so changes made in
                ' the COM Port dialog take effect at the next Connect.
                COMPort.PortName = Form2.COMPortsBox.Text
                COMPort.BaudRate = Form2.BaudRateBox.Text
                COMPort.DataBits = Form2.BitsBox.Text
                COMPort.Parity = [Enum].Parse(GetType(Parity), Form2.ParityBox.Text)
                COMPort.Handshake = [Enum].Parse(GetType(Handshake), Form2.FlowControlBox.Text)
                ' A write held up by flow control throws after 2000 ms; Transmitter catches it and
                ' points to CTS.
                COMPort.WriteTimeout = 2000
                Try
                    COMPort.Open()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                If COMPort.IsOpen = True Then
                    COMPort.RtsEnable = True
                    RTSLamp.BackColor = Color.LightGreen
                    COMPort.DtrEnable = True
                    DTRLamp.BackColor = Color.LightGreen
                    If COMPort.DsrHolding = True Then DSRLamp.BackColor = Color.LightGreen
                    If COMPort.CtsHolding = True Then CTSLamp.BackColor = Color.LightGreen

                    'Set the frequency, Set the mode, and Set the bandwidth
                    SendFreq(sender, e)
                    If ModeList.Enabled = True Then SendMode(sender, e)
                    If BWList.Enabled = True Then SendBW(sender, e)
                    ConnectButton.Text = "DISCONNECT"
                End If
            End If
        Else
            MsgBox("Select COM port before connecting to Radio")
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        'only allow numbers, dot , and delet key to be pressed
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) And Not e.KeyChar = "." And Not e.KeyChar = "," Then e.Handled = True

    End Sub

    Private Sub FreqLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreqLoad.Click
        If TextBox1.Text <> "" Then
            ' The text is read back in en-US, the form in which the N3 text is written to the box,
            ' e.g. "7,050.000".
            FrequencyNew = Decimal.Parse(TextBox1.Text, System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
            ' Both limits are inclusive; until the 5= line is loaded the high limit is 0.
            If FrequencyNew <= High_Freq_Limit And FrequencyNew >= Low_Freq_Limit Then
                Frequency = FrequencyNew
                TextBox1.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
                FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
                SendFreq(sender, e)
            Else
                'We must check that the TextBox doesn't contain a illegal command
                TextBox1.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
                FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
                Beep()
                MsgBox("Frequency beyond limits")
            End If
        End If
    End Sub

    Private Sub SendFreq(ByVal sender As Object, ByVal e As System.EventArgs)
        'This subroutine ensures that the frequency is in a HZ value and then applies the lead-in, lead-out
        'and trailer characters.
        Dim NewFreq As Decimal  'The unitless frequency value sent to radio
        ' NewFreq is turned into text in en-US, so any decimal part is sent with a "." whatever the
        ' culture of the machine.
        NewFreq = Frequency / FreqBase 'Convert frequency to radio dependent value
        If COMPort.IsOpen Then
            If LeadTrail = "L" Then
                TransmitString = LeadIn & FreqCmd & NewFreq.ToString(System.Globalization.CultureInfo.CreateSpecificCulture("en-US")) & LeadOut
                Transmitter(sender, e)
            Else
                TransmitString = LeadIn & NewFreq.ToString(System.Globalization.CultureInfo.CreateSpecificCulture("en-US")) & FreqCmd & LeadOut
                Transmitter(sender, e)
            End If
        Else
            Beep()
            MsgBox("Com Port not open")
        End If
    End Sub

    Private Sub SendMode(ByVal sender As Object, ByVal e As System.EventArgs)
        'This subroutine sends the mode information
        If COMPort.IsOpen Then
            If LeadTrail = "L" Then
                ' Mode_Cmd is indexed by list position, which lines up because case 11 fills the
                ' list and the array in the same order.
                TransmitString = LeadIn & ModeCmd & Mode_Cmd(ModeList.SelectedIndex) & LeadOut
                Transmitter(sender, e)
            Else
                TransmitString = LeadIn & Mode_Cmd(ModeList.SelectedIndex) & ModeCmd & LeadOut
                Transmitter(sender, e)
            End If
        Else
            Beep()
            MsgBox("Com Port not open")
        End If
    End Sub

    Private Sub SendBW(ByVal sender As Object, ByVal e As System.EventArgs)
        'This subroutine sends the commands for the bandwidth
        If COMPort.IsOpen Then
            If LeadTrail = "L" Then
                ' BandW_Cmd is indexed by list position, which lines up because case 13 fills the
                ' list and the array in the same order.
                TransmitString = LeadIn & BandWidthCmd & BandW_Cmd(BWList.SelectedIndex) & LeadOut
                Transmitter(sender, e)
            Else
                TransmitString = LeadIn & BandW_Cmd(BWList.SelectedIndex) & BandWidthCmd & LeadOut
                Transmitter(sender, e)
            End If
        Else
            Beep()
            MsgBox("Com Port not open")
        End If
    End Sub

    Private Sub SendAtten()
        'Checks that the COM port is open for the attenuator commands
        If COMPort.IsOpen = False Then
            Beep()
            MsgBox("Com Port not open")
        End If
    End Sub

    Private Sub SendMute()
        'Checks that the COM port is open for the mute on/off commands
        If COMPort.IsOpen = False Then
            Beep()
            MsgBox("Com Port not open")
        End If
    End Sub

    Private Sub THzU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles THzU.Click
        ' Step buttons add to Frequency through Double, which keeps about 15 significant digits,
        ' put the result in TextBox1 and run FreqLoad_Click, so a step passes the same limit check
        ' as a typed value. E.g. 7050.000 + 0.01 shows as "7,050.010".
        FrequencyNew = CType(CDbl(Frequency) + 0.01, Decimal)
        TextBox1.Text = FrequencyNew.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    Private Sub HHzU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HHzU.Click
        FrequencyNew = CType(CDbl(Frequency) + 0.1, Decimal)
        TextBox1.Text = FrequencyNew.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    Private Sub kHzU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kHzU.Click
        FrequencyNew = CType(CDbl(Frequency) + 1, Decimal)
        TextBox1.Text = FrequencyNew.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    Private Sub TkHzU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TkHzU.Click
        FrequencyNew = CType(CDbl(Frequency) + 10, Decimal)
        TextBox1.Text = FrequencyNew.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    Private Sub HkHzU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HkHzU.Click
        FrequencyNew = CType(CDbl(Frequency) + 100, Decimal)
        TextBox1.Text = FrequencyNew.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    Private Sub MHzU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MHzU.Click
        FrequencyNew = CType(CDbl(Frequency) + 1000, Decimal)
        TextBox1.Text = FrequencyNew.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    Private Sub TMHzU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMHzU.Click
        FrequencyNew = CType(CDbl(Frequency) + 10000, Decimal)
        TextBox1.Text = FrequencyNew.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    Private Sub THzd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles THzd.Click
        ' Down steps write the plain en-US ToString of the new value instead of the N3 form;
        ' FreqLoad_Click rewrites it in N3 once it is accepted.
        FrequencyNew = CType(CDbl(Frequency) - 0.01, Decimal)
        TextBox1.Text = FrequencyNew.ToString(System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    Private Sub HHzd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HHzd.Click
        FrequencyNew = CType(CDbl(Frequency) - 0.1, Decimal)
        TextBox1.Text = FrequencyNew.ToString(System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    Private Sub kHzD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kHzD.Click
        FrequencyNew = CType(CDbl(Frequency) - 1, Decimal)
        TextBox1.Text = FrequencyNew.ToString(System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    Private Sub TkHzD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TkHzD.Click
        FrequencyNew = CType(CDbl(Frequency) - 10, Decimal)
        TextBox1.Text = FrequencyNew.ToString(System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    Private Sub HkHzD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HkHzD.Click
        FrequencyNew = CType(CDbl(Frequency) - 100, Decimal)
        TextBox1.Text = FrequencyNew.ToString(System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    Private Sub MHzD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MHzD.Click
        FrequencyNew = CType(CDbl(Frequency) - 1000, Decimal)
        TextBox1.Text = FrequencyNew.ToString(System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    Private Sub TMHzD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMHzD.Click
        FrequencyNew = CType(CDbl(Frequency) - 10000, Decimal)
        TextBox1.Text = FrequencyNew.ToString(System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqDisp.Text = Frequency.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        FreqLoad_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Sends the new mode at once only while the port is open; otherwise the choice is sent at the
    ''' next Connect.
    ''' </summary>
    Private Sub ModeList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModeList.SelectedIndexChanged
        If COMPort.IsOpen Then
            SendMode(sender, e)
        End If
    End Sub

    Private Sub BWList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BWList.SelectedIndexChanged
        If COMPort.IsOpen Then
            SendBW(sender, e)
        End If
    End Sub
End Class
