<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RadioSerialControl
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
        Me.COMPortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CTSLamp = New System.Windows.Forms.Button()
        Me.ProgramExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DSRLamp = New System.Windows.Forms.Button()
        Me.DTRLamp = New System.Windows.Forms.Button()
        Me.RTSLamp = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.ReceivedLabel = New System.Windows.Forms.Label()
        Me.TransmittedLabel = New System.Windows.Forms.Label()
        Me.Received = New System.Windows.Forms.TextBox()
        Me.Transmitted = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ConnectButton = New System.Windows.Forms.Button()
        Me.ModeLabel = New System.Windows.Forms.Label()
        Me.BWLabel = New System.Windows.Forms.Label()
        Me.FreqDisp = New System.Windows.Forms.Label()
        Me.ModeList = New System.Windows.Forms.ComboBox()
        Me.BWList = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.FreqLoad = New System.Windows.Forms.Button()
        Me.THzd = New System.Windows.Forms.Button()
        Me.HHzd = New System.Windows.Forms.Button()
        Me.kHzD = New System.Windows.Forms.Button()
        Me.TkHzD = New System.Windows.Forms.Button()
        Me.HkHzD = New System.Windows.Forms.Button()
        Me.MHzD = New System.Windows.Forms.Button()
        Me.TMHzD = New System.Windows.Forms.Button()
        Me.THzU = New System.Windows.Forms.Button()
        Me.HHzU = New System.Windows.Forms.Button()
        Me.kHzU = New System.Windows.Forms.Button()
        Me.TkHzU = New System.Windows.Forms.Button()
        Me.HkHzU = New System.Windows.Forms.Button()
        Me.MHzU = New System.Windows.Forms.Button()
        Me.TMHzU = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'COMPortToolStripMenuItem
        '
        Me.COMPortToolStripMenuItem.Name = "COMPortToolStripMenuItem"
        Me.COMPortToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.COMPortToolStripMenuItem.Text = "&COM Port"
        '
        'RadioToolStripMenuItem
        '
        Me.RadioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem})
        Me.RadioToolStripMenuItem.Name = "RadioToolStripMenuItem"
        Me.RadioToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.RadioToolStripMenuItem.Text = "&Radio"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'CTSLamp
        '
        Me.CTSLamp.Location = New System.Drawing.Point(620, 412)
        Me.CTSLamp.Name = "CTSLamp"
        Me.CTSLamp.Size = New System.Drawing.Size(39, 23)
        Me.CTSLamp.TabIndex = 37
        Me.CTSLamp.Text = "CTS"
        Me.CTSLamp.UseVisualStyleBackColor = True
        '
        'ProgramExit
        '
        Me.ProgramExit.Name = "ProgramExit"
        Me.ProgramExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ProgramExit.Size = New System.Drawing.Size(134, 22)
        Me.ProgramExit.Text = "E&xit"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramExit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'DSRLamp
        '
        Me.DSRLamp.Location = New System.Drawing.Point(620, 383)
        Me.DSRLamp.Name = "DSRLamp"
        Me.DSRLamp.Size = New System.Drawing.Size(39, 23)
        Me.DSRLamp.TabIndex = 36
        Me.DSRLamp.Text = "DSR"
        Me.DSRLamp.UseVisualStyleBackColor = True
        '
        'DTRLamp
        '
        Me.DTRLamp.Location = New System.Drawing.Point(620, 76)
        Me.DTRLamp.Name = "DTRLamp"
        Me.DTRLamp.Size = New System.Drawing.Size(39, 23)
        Me.DTRLamp.TabIndex = 35
        Me.DTRLamp.Text = "DTR"
        Me.DTRLamp.UseVisualStyleBackColor = True
        '
        'RTSLamp
        '
        Me.RTSLamp.Location = New System.Drawing.Point(620, 105)
        Me.RTSLamp.Name = "RTSLamp"
        Me.RTSLamp.Size = New System.Drawing.Size(39, 23)
        Me.RTSLamp.TabIndex = 34
        Me.RTSLamp.Text = "RTS"
        Me.RTSLamp.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "RCF files|*.rcf|All files|*.*"
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(391, 545)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(75, 23)
        Me.ClearButton.TabIndex = 32
        Me.ClearButton.Text = "Clear"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'ReceivedLabel
        '
        Me.ReceivedLabel.AutoSize = True
        Me.ReceivedLabel.Location = New System.Drawing.Point(30, 383)
        Me.ReceivedLabel.Name = "ReceivedLabel"
        Me.ReceivedLabel.Size = New System.Drawing.Size(53, 13)
        Me.ReceivedLabel.TabIndex = 27
        Me.ReceivedLabel.Text = "Received"
        '
        'TransmittedLabel
        '
        Me.TransmittedLabel.AutoSize = True
        Me.TransmittedLabel.Location = New System.Drawing.Point(22, 244)
        Me.TransmittedLabel.Name = "TransmittedLabel"
        Me.TransmittedLabel.Size = New System.Drawing.Size(62, 13)
        Me.TransmittedLabel.TabIndex = 26
        Me.TransmittedLabel.Text = "Transmitted"
        '
        'Received
        '
        Me.Received.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Received.Location = New System.Drawing.Point(25, 412)
        Me.Received.Multiline = True
        Me.Received.Name = "Received"
        Me.Received.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Received.Size = New System.Drawing.Size(552, 127)
        Me.Received.TabIndex = 24
        '
        'Transmitted
        '
        Me.Transmitted.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Transmitted.Location = New System.Drawing.Point(25, 260)
        Me.Transmitted.Multiline = True
        Me.Transmitted.Name = "Transmitted"
        Me.Transmitted.Size = New System.Drawing.Size(553, 87)
        Me.Transmitted.TabIndex = 23
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.RadioToolStripMenuItem, Me.COMPortToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(724, 24)
        Me.MenuStrip1.TabIndex = 45
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ConnectButton
        '
        Me.ConnectButton.Location = New System.Drawing.Point(620, 47)
        Me.ConnectButton.Name = "ConnectButton"
        Me.ConnectButton.Size = New System.Drawing.Size(90, 23)
        Me.ConnectButton.TabIndex = 46
        Me.ConnectButton.Text = "CONNECT"
        Me.ConnectButton.UseVisualStyleBackColor = True
        '
        'ModeLabel
        '
        Me.ModeLabel.AutoSize = True
        Me.ModeLabel.Location = New System.Drawing.Point(388, 57)
        Me.ModeLabel.Name = "ModeLabel"
        Me.ModeLabel.Size = New System.Drawing.Size(39, 13)
        Me.ModeLabel.TabIndex = 47
        Me.ModeLabel.Text = "MODE"
        '
        'BWLabel
        '
        Me.BWLabel.AutoSize = True
        Me.BWLabel.Location = New System.Drawing.Point(500, 57)
        Me.BWLabel.Name = "BWLabel"
        Me.BWLabel.Size = New System.Drawing.Size(57, 13)
        Me.BWLabel.TabIndex = 48
        Me.BWLabel.Text = "Bandwidth"
        '
        'FreqDisp
        '
        Me.FreqDisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FreqDisp.Location = New System.Drawing.Point(12, 55)
        Me.FreqDisp.Name = "FreqDisp"
        Me.FreqDisp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.FreqDisp.Size = New System.Drawing.Size(340, 56)
        Me.FreqDisp.TabIndex = 51
        Me.FreqDisp.Text = "0000,000.000"
        '
        'ModeList
        '
        Me.ModeList.Enabled = False
        Me.ModeList.FormattingEnabled = True
        Me.ModeList.Location = New System.Drawing.Point(391, 82)
        Me.ModeList.Name = "ModeList"
        Me.ModeList.Size = New System.Drawing.Size(75, 21)
        Me.ModeList.TabIndex = 52
        '
        'BWList
        '
        Me.BWList.Enabled = False
        Me.BWList.FormattingEnabled = True
        Me.BWList.Location = New System.Drawing.Point(503, 82)
        Me.BWList.Name = "BWList"
        Me.BWList.Size = New System.Drawing.Size(74, 21)
        Me.BWList.TabIndex = 53
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(139, 167)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(128, 20)
        Me.TextBox1.TabIndex = 54
        '
        'FreqLoad
        '
        Me.FreqLoad.Location = New System.Drawing.Point(279, 167)
        Me.FreqLoad.Name = "FreqLoad"
        Me.FreqLoad.Size = New System.Drawing.Size(63, 21)
        Me.FreqLoad.TabIndex = 55
        Me.FreqLoad.Text = "Load Freq"
        Me.FreqLoad.UseVisualStyleBackColor = True
        '
        'THzd
        '
        Me.THzd.Location = New System.Drawing.Point(288, 108)
        Me.THzd.Name = "THzd"
        Me.THzd.Size = New System.Drawing.Size(20, 20)
        Me.THzd.TabIndex = 56
        Me.THzd.Text = "D"
        Me.THzd.UseVisualStyleBackColor = True
        '
        'HHzd
        '
        Me.HHzd.Location = New System.Drawing.Point(262, 108)
        Me.HHzd.Name = "HHzd"
        Me.HHzd.Size = New System.Drawing.Size(20, 20)
        Me.HHzd.TabIndex = 57
        Me.HHzd.Text = "D"
        Me.HHzd.UseVisualStyleBackColor = True
        '
        'kHzD
        '
        Me.kHzD.Location = New System.Drawing.Point(221, 108)
        Me.kHzD.Name = "kHzD"
        Me.kHzD.Size = New System.Drawing.Size(20, 20)
        Me.kHzD.TabIndex = 58
        Me.kHzD.Text = "D"
        Me.kHzD.UseVisualStyleBackColor = True
        '
        'TkHzD
        '
        Me.TkHzD.Location = New System.Drawing.Point(195, 108)
        Me.TkHzD.Name = "TkHzD"
        Me.TkHzD.Size = New System.Drawing.Size(20, 20)
        Me.TkHzD.TabIndex = 59
        Me.TkHzD.Text = "D"
        Me.TkHzD.UseVisualStyleBackColor = True
        '
        'HkHzD
        '
        Me.HkHzD.Location = New System.Drawing.Point(169, 108)
        Me.HkHzD.Name = "HkHzD"
        Me.HkHzD.Size = New System.Drawing.Size(20, 20)
        Me.HkHzD.TabIndex = 60
        Me.HkHzD.Text = "D"
        Me.HkHzD.UseVisualStyleBackColor = True
        '
        'MHzD
        '
        Me.MHzD.Location = New System.Drawing.Point(127, 108)
        Me.MHzD.Name = "MHzD"
        Me.MHzD.Size = New System.Drawing.Size(20, 20)
        Me.MHzD.TabIndex = 61
        Me.MHzD.Text = "D"
        Me.MHzD.UseVisualStyleBackColor = True
        '
        'TMHzD
        '
        Me.TMHzD.Location = New System.Drawing.Point(101, 108)
        Me.TMHzD.Name = "TMHzD"
        Me.TMHzD.Size = New System.Drawing.Size(20, 20)
        Me.TMHzD.TabIndex = 62
        Me.TMHzD.Text = "D"
        Me.TMHzD.UseVisualStyleBackColor = True
        '
        'THzU
        '
        Me.THzU.Location = New System.Drawing.Point(288, 32)
        Me.THzU.Name = "THzU"
        Me.THzU.Size = New System.Drawing.Size(20, 20)
        Me.THzU.TabIndex = 63
        Me.THzU.Text = "U"
        Me.THzU.UseVisualStyleBackColor = True
        '
        'HHzU
        '
        Me.HHzU.Location = New System.Drawing.Point(262, 32)
        Me.HHzU.Name = "HHzU"
        Me.HHzU.Size = New System.Drawing.Size(20, 20)
        Me.HHzU.TabIndex = 64
        Me.HHzU.Text = "U"
        Me.HHzU.UseVisualStyleBackColor = True
        '
        'kHzU
        '
        Me.kHzU.Location = New System.Drawing.Point(221, 32)
        Me.kHzU.Name = "kHzU"
        Me.kHzU.Size = New System.Drawing.Size(20, 20)
        Me.kHzU.TabIndex = 65
        Me.kHzU.Text = "U"
        Me.kHzU.UseVisualStyleBackColor = True
        '
        'TkHzU
        '
        Me.TkHzU.Location = New System.Drawing.Point(195, 32)
        Me.TkHzU.Name = "TkHzU"
        Me.TkHzU.Size = New System.Drawing.Size(20, 20)
        Me.TkHzU.TabIndex = 66
        Me.TkHzU.Text = "U"
        Me.TkHzU.UseVisualStyleBackColor = True
        '
        'HkHzU
        '
        Me.HkHzU.Location = New System.Drawing.Point(169, 32)
        Me.HkHzU.Name = "HkHzU"
        Me.HkHzU.Size = New System.Drawing.Size(20, 20)
        Me.HkHzU.TabIndex = 67
        Me.HkHzU.Text = "U"
        Me.HkHzU.UseVisualStyleBackColor = True
        '
        'MHzU
        '
        Me.MHzU.Location = New System.Drawing.Point(127, 32)
        Me.MHzU.Name = "MHzU"
        Me.MHzU.Size = New System.Drawing.Size(20, 20)
        Me.MHzU.TabIndex = 68
        Me.MHzU.Text = "U"
        Me.MHzU.UseVisualStyleBackColor = True
        '
        'TMHzU
        '
        Me.TMHzU.Location = New System.Drawing.Point(101, 32)
        Me.TMHzU.Name = "TMHzU"
        Me.TMHzU.Size = New System.Drawing.Size(20, 20)
        Me.TMHzU.TabIndex = 69
        Me.TMHzU.Text = "U"
        Me.TMHzU.UseVisualStyleBackColor = True
        '
        'RadioSerialControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 592)
        Me.Controls.Add(Me.TMHzU)
        Me.Controls.Add(Me.MHzU)
        Me.Controls.Add(Me.HkHzU)
        Me.Controls.Add(Me.TkHzU)
        Me.Controls.Add(Me.kHzU)
        Me.Controls.Add(Me.HHzU)
        Me.Controls.Add(Me.THzU)
        Me.Controls.Add(Me.TMHzD)
        Me.Controls.Add(Me.MHzD)
        Me.Controls.Add(Me.HkHzD)
        Me.Controls.Add(Me.TkHzD)
        Me.Controls.Add(Me.kHzD)
        Me.Controls.Add(Me.HHzd)
        Me.Controls.Add(Me.THzd)
        Me.Controls.Add(Me.FreqLoad)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.BWList)
        Me.Controls.Add(Me.ModeList)
        Me.Controls.Add(Me.FreqDisp)
        Me.Controls.Add(Me.BWLabel)
        Me.Controls.Add(Me.ModeLabel)
        Me.Controls.Add(Me.ConnectButton)
        Me.Controls.Add(Me.CTSLamp)
        Me.Controls.Add(Me.DSRLamp)
        Me.Controls.Add(Me.DTRLamp)
        Me.Controls.Add(Me.RTSLamp)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.ReceivedLabel)
        Me.Controls.Add(Me.TransmittedLabel)
        Me.Controls.Add(Me.Received)
        Me.Controls.Add(Me.Transmitted)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "RadioSerialControl"
        Me.Text = "Radio Serial Port Controller"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents COMPortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CTSLamp As System.Windows.Forms.Button
    Friend WithEvents ProgramExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DSRLamp As System.Windows.Forms.Button
    Friend WithEvents DTRLamp As System.Windows.Forms.Button
    Friend WithEvents RTSLamp As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents ReceivedLabel As System.Windows.Forms.Label
    Friend WithEvents TransmittedLabel As System.Windows.Forms.Label
    Friend WithEvents Received As System.Windows.Forms.TextBox
    Friend WithEvents Transmitted As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ConnectButton As System.Windows.Forms.Button
    Friend WithEvents ModeLabel As System.Windows.Forms.Label
    Friend WithEvents BWLabel As System.Windows.Forms.Label
    Friend WithEvents FreqDisp As System.Windows.Forms.Label
    Friend WithEvents ModeList As System.Windows.Forms.ComboBox
    Friend WithEvents BWList As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents FreqLoad As System.Windows.Forms.Button
    Friend WithEvents THzd As System.Windows.Forms.Button
    Friend WithEvents HHzd As System.Windows.Forms.Button
    Friend WithEvents kHzD As System.Windows.Forms.Button
    Friend WithEvents TkHzD As System.Windows.Forms.Button
    Friend WithEvents HkHzD As System.Windows.Forms.Button
    Friend WithEvents MHzD As System.Windows.Forms.Button
    Friend WithEvents TMHzD As System.Windows.Forms.Button
    Friend WithEvents THzU As System.Windows.Forms.Button
    Friend WithEvents HHzU As System.Windows.Forms.Button
    Friend WithEvents kHzU As System.Windows.Forms.Button
    Friend WithEvents TkHzU As System.Windows.Forms.Button
    Friend WithEvents HkHzU As System.Windows.Forms.Button
    Friend WithEvents MHzU As System.Windows.Forms.Button
    Friend WithEvents TMHzU As System.Windows.Forms.Button

End Class
