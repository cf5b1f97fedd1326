<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Me.LabelPortName = New System.Windows.Forms.Label()
        Me.TextBoxPortName = New System.Windows.Forms.TextBox()
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.LabelDvMyCall = New System.Windows.Forms.Label()
        Me.TextBoxDvMyCall = New System.Windows.Forms.TextBox()
        Me.LabelDvUrCall = New System.Windows.Forms.Label()
        Me.TextBoxDvUrCall = New System.Windows.Forms.TextBox()
        Me.LabelDvUrCallName = New System.Windows.Forms.Label()
        Me.ButtonTo = New System.Windows.Forms.Button()
        Me.LabelDvAccessR1 = New System.Windows.Forms.Label()
        Me.TextBoxDvAccessR1 = New System.Windows.Forms.TextBox()
        Me.LabelDvAccessRepeaterName = New System.Windows.Forms.Label()
        Me.ButtonFrom = New System.Windows.Forms.Button()
        Me.LabelDvGatewayR2 = New System.Windows.Forms.Label()
        Me.TextBoxDvGatewayR2 = New System.Windows.Forms.TextBox()
        Me.LabelFreq = New System.Windows.Forms.Label()
        Me.NumericUpDownFreq = New System.Windows.Forms.NumericUpDown()
        Me.LabelDvRepeaterFreq = New System.Windows.Forms.Label()
        Me.CheckBoxDvChatOnOff = New System.Windows.Forms.CheckBox()
        Me.ButtonRxList = New System.Windows.Forms.Button()
        Me.TimerGetSignal = New System.Windows.Forms.Timer(Me.components)
        Me.TimerBlink = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        CType(Me.NumericUpDownFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelPortName
        '
        Me.LabelPortName.AutoSize = True
        Me.LabelPortName.Location = New System.Drawing.Point(12, 15)
        Me.LabelPortName.Name = "LabelPortName"
        Me.LabelPortName.Size = New System.Drawing.Size(27, 12)
        Me.LabelPortName.TabIndex = 0
        Me.LabelPortName.Text = "Port"
        '
        'TextBoxPortName
        '
        Me.TextBoxPortName.Location = New System.Drawing.Point(60, 12)
        Me.TextBoxPortName.Name = "TextBoxPortName"
        Me.TextBoxPortName.Size = New System.Drawing.Size(200, 19)
        Me.TextBoxPortName.TabIndex = 1
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Location = New System.Drawing.Point(270, 10)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOpen.TabIndex = 2
        Me.ButtonOpen.Text = "Open"
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'LabelDvMyCall
        '
        Me.LabelDvMyCall.AutoSize = True
        Me.LabelDvMyCall.Location = New System.Drawing.Point(12, 50)
        Me.LabelDvMyCall.Name = "LabelDvMyCall"
        Me.LabelDvMyCall.Size = New System.Drawing.Size(21, 12)
        Me.LabelDvMyCall.TabIndex = 3
        Me.LabelDvMyCall.Text = "MY"
        '
        'TextBoxDvMyCall
        '
        Me.TextBoxDvMyCall.Location = New System.Drawing.Point(60, 47)
        Me.TextBoxDvMyCall.MaxLength = 8
        Me.TextBoxDvMyCall.Name = "TextBoxDvMyCall"
        Me.TextBoxDvMyCall.Size = New System.Drawing.Size(100, 19)
        Me.TextBoxDvMyCall.TabIndex = 4
        '
        'LabelDvUrCall
        '
        Me.LabelDvUrCall.AutoSize = True
        Me.LabelDvUrCall.Location = New System.Drawing.Point(12, 80)
        Me.LabelDvUrCall.Name = "LabelDvUrCall"
        Me.LabelDvUrCall.Size = New System.Drawing.Size(21, 12)
        Me.LabelDvUrCall.TabIndex = 5
        Me.LabelDvUrCall.Text = "UR"
        '
        'TextBoxDvUrCall
        '
        Me.TextBoxDvUrCall.Location = New System.Drawing.Point(60, 77)
        Me.TextBoxDvUrCall.MaxLength = 8
        Me.TextBoxDvUrCall.Name = "TextBoxDvUrCall"
        Me.TextBoxDvUrCall.Size = New System.Drawing.Size(100, 19)
        Me.TextBoxDvUrCall.TabIndex = 6
        '
        'LabelDvUrCallName
        '
        Me.LabelDvUrCallName.Location = New System.Drawing.Point(170, 80)
        Me.LabelDvUrCallName.Name = "LabelDvUrCallName"
        Me.LabelDvUrCallName.Size = New System.Drawing.Size(170, 12)
        Me.LabelDvUrCallName.TabIndex = 7
        '
        'ButtonTo
        '
        Me.ButtonTo.Location = New System.Drawing.Point(350, 75)
        Me.ButtonTo.Name = "ButtonTo"
        Me.ButtonTo.Size = New System.Drawing.Size(75, 23)
        Me.ButtonTo.TabIndex = 8
        Me.ButtonTo.Text = "TO"
        Me.ButtonTo.UseVisualStyleBackColor = True
        '
        'LabelDvAccessR1
        '
        Me.LabelDvAccessR1.AutoSize = True
        Me.LabelDvAccessR1.Location = New System.Drawing.Point(12, 110)
        Me.LabelDvAccessR1.Name = "LabelDvAccessR1"
        Me.LabelDvAccessR1.Size = New System.Drawing.Size(19, 12)
        Me.LabelDvAccessR1.TabIndex = 9
        Me.LabelDvAccessR1.Text = "R1"
        '
        'TextBoxDvAccessR1
        '
        Me.TextBoxDvAccessR1.Location = New System.Drawing.Point(60, 107)
        Me.TextBoxDvAccessR1.MaxLength = 8
        Me.TextBoxDvAccessR1.Name = "TextBoxDvAccessR1"
        Me.TextBoxDvAccessR1.Size = New System.Drawing.Size(100, 19)
        Me.TextBoxDvAccessR1.TabIndex = 10
        '
        'LabelDvAccessRepeaterName
        '
        Me.LabelDvAccessRepeaterName.Location = New System.Drawing.Point(170, 110)
        Me.LabelDvAccessRepeaterName.Name = "LabelDvAccessRepeaterName"
        Me.LabelDvAccessRepeaterName.Size = New System.Drawing.Size(170, 12)
        Me.LabelDvAccessRepeaterName.TabIndex = 11
        '
        'ButtonFrom
        '
        Me.ButtonFrom.Location = New System.Drawing.Point(350, 105)
        Me.ButtonFrom.Name = "ButtonFrom"
        Me.ButtonFrom.Size = New System.Drawing.Size(75, 23)
        Me.ButtonFrom.TabIndex = 12
        Me.ButtonFrom.Text = "FROM"
        Me.ButtonFrom.UseVisualStyleBackColor = True
        '
        'LabelDvGatewayR2
        '
        Me.LabelDvGatewayR2.AutoSize = True
        Me.LabelDvGatewayR2.Location = New System.Drawing.Point(12, 140)
        Me.LabelDvGatewayR2.Name = "LabelDvGatewayR2"
        Me.LabelDvGatewayR2.Size = New System.Drawing.Size(19, 12)
        Me.LabelDvGatewayR2.TabIndex = 13
        Me.LabelDvGatewayR2.Text = "R2"
        '
        'TextBoxDvGatewayR2
        '
        Me.TextBoxDvGatewayR2.Location = New System.Drawing.Point(60, 137)
        Me.TextBoxDvGatewayR2.MaxLength = 8
        Me.TextBoxDvGatewayR2.Name = "TextBoxDvGatewayR2"
        Me.TextBoxDvGatewayR2.Size = New System.Drawing.Size(100, 19)
        Me.TextBoxDvGatewayR2.TabIndex = 14
        '
        'LabelFreq
        '
        Me.LabelFreq.AutoSize = True
        Me.LabelFreq.Location = New System.Drawing.Point(12, 170)
        Me.LabelFreq.Name = "LabelFreq"
        Me.LabelFreq.Size = New System.Drawing.Size(29, 12)
        Me.LabelFreq.TabIndex = 15
        Me.LabelFreq.Text = "Freq"
        '
        'NumericUpDownFreq
        '
        Me.NumericUpDownFreq.DecimalPlaces = 3
        Me.NumericUpDownFreq.Location = New System.Drawing.Point(60, 167)
        Me.NumericUpDownFreq.Maximum = New Decimal(New Integer() {1300, 0, 0, 0})
        Me.NumericUpDownFreq.Name = "NumericUpDownFreq"
        Me.NumericUpDownFreq.Size = New System.Drawing.Size(100, 19)
        Me.NumericUpDownFreq.TabIndex = 16
        '
        'LabelDvRepeaterFreq
        '
        Me.LabelDvRepeaterFreq.Location = New System.Drawing.Point(170, 170)
        Me.LabelDvRepeaterFreq.Name = "LabelDvRepeaterFreq"
        Me.LabelDvRepeaterFreq.Size = New System.Drawing.Size(100, 12)
        Me.LabelDvRepeaterFreq.TabIndex = 17
        '
        'CheckBoxDvChatOnOff
        '
        Me.CheckBoxDvChatOnOff.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxDvChatOnOff.Location = New System.Drawing.Point(60, 200)
        Me.CheckBoxDvChatOnOff.Name = "CheckBoxDvChatOnOff"
        Me.CheckBoxDvChatOnOff.Size = New System.Drawing.Size(100, 23)
        Me.CheckBoxDvChatOnOff.TabIndex = 18
        Me.CheckBoxDvChatOnOff.Text = "DV Chat"
        Me.CheckBoxDvChatOnOff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxDvChatOnOff.UseVisualStyleBackColor = True
        '
        'ButtonRxList
        '
        Me.ButtonRxList.Location = New System.Drawing.Point(170, 200)
        Me.ButtonRxList.Name = "ButtonRxList"
        Me.ButtonRxList.Size = New System.Drawing.Size(100, 23)
        Me.ButtonRxList.TabIndex = 19
        Me.ButtonRxList.Text = "RX List"
        Me.ButtonRxList.UseVisualStyleBackColor = True
        '
        'TimerGetSignal
        '
        '
        'TimerBlink
        '
        Me.TimerBlink.Interval = 500
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 240)
        Me.Controls.Add(Me.ButtonRxList)
        Me.Controls.Add(Me.CheckBoxDvChatOnOff)
        Me.Controls.Add(Me.LabelDvRepeaterFreq)
        Me.Controls.Add(Me.NumericUpDownFreq)
        Me.Controls.Add(Me.LabelFreq)
        Me.Controls.Add(Me.TextBoxDvGatewayR2)
        Me.Controls.Add(Me.LabelDvGatewayR2)
        Me.Controls.Add(Me.ButtonFrom)
        Me.Controls.Add(Me.LabelDvAccessRepeaterName)
        Me.Controls.Add(Me.TextBoxDvAccessR1)
        Me.Controls.Add(Me.LabelDvAccessR1)
        Me.Controls.Add(Me.ButtonTo)
        Me.Controls.Add(Me.LabelDvUrCallName)
        Me.Controls.Add(Me.TextBoxDvUrCall)
        Me.Controls.Add(Me.LabelDvUrCall)
        Me.Controls.Add(Me.TextBoxDvMyCall)
        Me.Controls.Add(Me.LabelDvMyCall)
        Me.Controls.Add(Me.ButtonOpen)
        Me.Controls.Add(Me.TextBoxPortName)
        Me.Controls.Add(Me.LabelPortName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TCID5109110"
        CType(Me.NumericUpDownFreq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelPortName As System.Windows.Forms.Label
    Friend WithEvents TextBoxPortName As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents LabelDvMyCall As System.Windows.Forms.Label
    Friend WithEvents TextBoxDvMyCall As System.Windows.Forms.TextBox
    Friend WithEvents LabelDvUrCall As System.Windows.Forms.Label
    Friend WithEvents TextBoxDvUrCall As System.Windows.Forms.TextBox
    Friend WithEvents LabelDvUrCallName As System.Windows.Forms.Label
    Friend WithEvents ButtonTo As System.Windows.Forms.Button
    Friend WithEvents LabelDvAccessR1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDvAccessR1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelDvAccessRepeaterName As System.Windows.Forms.Label
    Friend WithEvents ButtonFrom As System.Windows.Forms.Button
    Friend WithEvents LabelDvGatewayR2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDvGatewayR2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelFreq As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelDvRepeaterFreq As System.Windows.Forms.Label
    Friend WithEvents CheckBoxDvChatOnOff As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonRxList As System.Windows.Forms.Button
    Friend WithEvents TimerGetSignal As System.Windows.Forms.Timer
    Friend WithEvents TimerBlink As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
End Class
