<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.COMPortLabel = New System.Windows.Forms.Label()
        Me.BaudRateLabel = New System.Windows.Forms.Label()
        Me.BitsLabel = New System.Windows.Forms.Label()
        Me.ParityLabel = New System.Windows.Forms.Label()
        Me.FlowControlLabel = New System.Windows.Forms.Label()
        Me.COMPortsBox = New System.Windows.Forms.ComboBox()
        Me.BaudRateBox = New System.Windows.Forms.ComboBox()
        Me.BitsBox = New System.Windows.Forms.ComboBox()
        Me.ParityBox = New System.Windows.Forms.ComboBox()
        Me.FlowControlBox = New System.Windows.Forms.ComboBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'COMPortLabel
        '
        Me.COMPortLabel.AutoSize = True
        Me.COMPortLabel.Location = New System.Drawing.Point(12, 15)
        Me.COMPortLabel.Name = "COMPortLabel"
        Me.COMPortLabel.Size = New System.Drawing.Size(53, 13)
        Me.COMPortLabel.TabIndex = 0
        Me.COMPortLabel.Text = "COM Port"
        '
        'BaudRateLabel
        '
        Me.BaudRateLabel.AutoSize = True
        Me.BaudRateLabel.Location = New System.Drawing.Point(12, 42)
        Me.BaudRateLabel.Name = "BaudRateLabel"
        Me.BaudRateLabel.Size = New System.Drawing.Size(58, 13)
        Me.BaudRateLabel.TabIndex = 2
        Me.BaudRateLabel.Text = "Baud Rate"
        '
        'BitsLabel
        '
        Me.BitsLabel.AutoSize = True
        Me.BitsLabel.Location = New System.Drawing.Point(12, 69)
        Me.BitsLabel.Name = "BitsLabel"
        Me.BitsLabel.Size = New System.Drawing.Size(50, 13)
        Me.BitsLabel.TabIndex = 4
        Me.BitsLabel.Text = "Data Bits"
        '
        'ParityLabel
        '
        Me.ParityLabel.AutoSize = True
        Me.ParityLabel.Location = New System.Drawing.Point(12, 96)
        Me.ParityLabel.Name = "ParityLabel"
        Me.ParityLabel.Size = New System.Drawing.Size(33, 13)
        Me.ParityLabel.TabIndex = 6
        Me.ParityLabel.Text = "Parity"
        '
        'FlowControlLabel
        '
        Me.FlowControlLabel.AutoSize = True
        Me.FlowControlLabel.Location = New System.Drawing.Point(12, 123)
        Me.FlowControlLabel.Name = "FlowControlLabel"
        Me.FlowControlLabel.Size = New System.Drawing.Size(65, 13)
        Me.FlowControlLabel.TabIndex = 8
        Me.FlowControlLabel.Text = "Flow Control"
        '
        'COMPortsBox
        '
        Me.COMPortsBox.FormattingEnabled = True
        Me.COMPortsBox.Location = New System.Drawing.Point(100, 12)
        Me.COMPortsBox.Name = "COMPortsBox"
        Me.COMPortsBox.Size = New System.Drawing.Size(150, 21)
        Me.COMPortsBox.TabIndex = 1
        '
        'BaudRateBox
        '
        Me.BaudRateBox.FormattingEnabled = True
        Me.BaudRateBox.Location = New System.Drawing.Point(100, 39)
        Me.BaudRateBox.Name = "BaudRateBox"
        Me.BaudRateBox.Size = New System.Drawing.Size(150, 21)
        Me.BaudRateBox.TabIndex = 3
        Me.BaudRateBox.Text = "9600"
        '
        'BitsBox
        '
        Me.BitsBox.FormattingEnabled = True
        Me.BitsBox.Location = New System.Drawing.Point(100, 66)
        Me.BitsBox.Name = "BitsBox"
        Me.BitsBox.Size = New System.Drawing.Size(150, 21)
        Me.BitsBox.TabIndex = 5
        Me.BitsBox.Text = "8"
        '
        'ParityBox
        '
        Me.ParityBox.FormattingEnabled = True
        Me.ParityBox.Location = New System.Drawing.Point(100, 93)
        Me.ParityBox.Name = "ParityBox"
        Me.ParityBox.Size = New System.Drawing.Size(150, 21)
        Me.ParityBox.TabIndex = 7
        Me.ParityBox.Text = "None"
        '
        'FlowControlBox
        '
        Me.FlowControlBox.FormattingEnabled = True
        Me.FlowControlBox.Location = New System.Drawing.Point(100, 120)
        Me.FlowControlBox.Name = "FlowControlBox"
        Me.FlowControlBox.Size = New System.Drawing.Size(150, 21)
        Me.FlowControlBox.TabIndex = 9
        Me.FlowControlBox.Text = "None"
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKButton.Location = New System.Drawing.Point(175, 152)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 10
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(264, 187)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.FlowControlBox)
        Me.Controls.Add(Me.ParityBox)
        Me.Controls.Add(Me.BitsBox)
        Me.Controls.Add(Me.BaudRateBox)
        Me.Controls.Add(Me.COMPortsBox)
        Me.Controls.Add(Me.FlowControlLabel)
        Me.Controls.Add(Me.ParityLabel)
        Me.Controls.Add(Me.BitsLabel)
        Me.Controls.Add(Me.BaudRateLabel)
        Me.Controls.Add(Me.COMPortLabel)
        Me.Name = "Form2"
        Me.Text = "COM Port"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents COMPortLabel As System.Windows.Forms.Label
    Friend WithEvents BaudRateLabel As System.Windows.Forms.Label
    Friend WithEvents BitsLabel As System.Windows.Forms.Label
    Friend WithEvents ParityLabel As System.Windows.Forms.Label
    Friend WithEvents FlowControlLabel As System.Windows.Forms.Label
    Friend WithEvents COMPortsBox As System.Windows.Forms.ComboBox
    Friend WithEvents BaudRateBox As System.Windows.Forms.ComboBox
    Friend WithEvents BitsBox As System.Windows.Forms.ComboBox
    Friend WithEvents ParityBox As System.Windows.Forms.ComboBox
    Friend WithEvents FlowControlBox As System.Windows.Forms.ComboBox
    Friend WithEvents OKButton As System.Windows.Forms.Button

End Class
