<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendWithOptions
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
        Me.chkSaveCopy = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ctlLinkToFolder = New System.Windows.Forms.LinkLabel()
        Me.TimerForDateTimePicker = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox_DefaultValue = New System.Windows.Forms.GroupBox()
        Me.RadioButtonDefaultValue_RememberLastValue = New System.Windows.Forms.RadioButton()
        Me.RadioButtonDefaultValue_Unchecked = New System.Windows.Forms.RadioButton()
        Me.RadioButtonDefaultValue_Checked = New System.Windows.Forms.RadioButton()
        Me.GroupBoxSendMessageWithDelayOf = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboDelayButtons_WhichWillHaveFocusByDefault = New System.Windows.Forms.ComboBox()
        Me.btn12Hours = New System.Windows.Forms.Button()
        Me.btn20Min = New System.Windows.Forms.Button()
        Me.btn24Hours = New System.Windows.Forms.Button()
        Me.btn8Hours = New System.Windows.Forms.Button()
        Me.btn4Hours = New System.Windows.Forms.Button()
        Me.btn2Hours = New System.Windows.Forms.Button()
        Me.btn1Hour = New System.Windows.Forms.Button()
        Me.btn30Min = New System.Windows.Forms.Button()
        Me.btn2Min = New System.Windows.Forms.Button()
        Me.btn5Min = New System.Windows.Forms.Button()
        Me.btn10Min = New System.Windows.Forms.Button()
        Me.btn1Min = New System.Windows.Forms.Button()
        Me.btn0Min = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSendAtExactTime = New System.Windows.Forms.Button()
        Me.ctlDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.chkTurnOffPC = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblGreyedControlsAre = New System.Windows.Forms.Label()
        Me.GroupBox_DefaultValue.SuspendLayout()
        Me.GroupBoxSendMessageWithDelayOf.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkSaveCopy
        '
        Me.chkSaveCopy.AutoSize = True
        Me.chkSaveCopy.Checked = True
        Me.chkSaveCopy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaveCopy.Location = New System.Drawing.Point(12, 26)
        Me.chkSaveCopy.Name = "chkSaveCopy"
        Me.chkSaveCopy.Size = New System.Drawing.Size(225, 17)
        Me.chkSaveCopy.TabIndex = 15
        Me.chkSaveCopy.TabStop = False
        Me.chkSaveCopy.Text = "Save message's copy into following folder:"
        Me.chkSaveCopy.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(226, 305)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "or"
        '
        'ctlLinkToFolder
        '
        Me.ctlLinkToFolder.AutoSize = True
        Me.ctlLinkToFolder.Location = New System.Drawing.Point(33, 46)
        Me.ctlLinkToFolder.MaximumSize = New System.Drawing.Size(250, 0)
        Me.ctlLinkToFolder.Name = "ctlLinkToFolder"
        Me.ctlLinkToFolder.Size = New System.Drawing.Size(111, 13)
        Me.ctlLinkToFolder.TabIndex = 16
        Me.ctlLinkToFolder.TabStop = True
        Me.ctlLinkToFolder.Text = "Click to select folder..."
        '
        'TimerForDateTimePicker
        '
        Me.TimerForDateTimePicker.Enabled = True
        Me.TimerForDateTimePicker.Interval = 500
        '
        'GroupBox_DefaultValue
        '
        Me.GroupBox_DefaultValue.Controls.Add(Me.RadioButtonDefaultValue_RememberLastValue)
        Me.GroupBox_DefaultValue.Controls.Add(Me.RadioButtonDefaultValue_Unchecked)
        Me.GroupBox_DefaultValue.Controls.Add(Me.RadioButtonDefaultValue_Checked)
        Me.GroupBox_DefaultValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox_DefaultValue.Location = New System.Drawing.Point(303, 26)
        Me.GroupBox_DefaultValue.Name = "GroupBox_DefaultValue"
        Me.GroupBox_DefaultValue.Size = New System.Drawing.Size(155, 75)
        Me.GroupBox_DefaultValue.TabIndex = 15
        Me.GroupBox_DefaultValue.TabStop = False
        Me.GroupBox_DefaultValue.Text = "Default value for check-box:"
        '
        'RadioButtonDefaultValue_RememberLastValue
        '
        Me.RadioButtonDefaultValue_RememberLastValue.AutoSize = True
        Me.RadioButtonDefaultValue_RememberLastValue.Location = New System.Drawing.Point(9, 52)
        Me.RadioButtonDefaultValue_RememberLastValue.Name = "RadioButtonDefaultValue_RememberLastValue"
        Me.RadioButtonDefaultValue_RememberLastValue.Size = New System.Drawing.Size(123, 17)
        Me.RadioButtonDefaultValue_RememberLastValue.TabIndex = 2
        Me.RadioButtonDefaultValue_RememberLastValue.Text = "Remember last value"
        Me.RadioButtonDefaultValue_RememberLastValue.UseVisualStyleBackColor = True
        '
        'RadioButtonDefaultValue_Unchecked
        '
        Me.RadioButtonDefaultValue_Unchecked.AutoSize = True
        Me.RadioButtonDefaultValue_Unchecked.Location = New System.Drawing.Point(9, 34)
        Me.RadioButtonDefaultValue_Unchecked.Name = "RadioButtonDefaultValue_Unchecked"
        Me.RadioButtonDefaultValue_Unchecked.Size = New System.Drawing.Size(77, 17)
        Me.RadioButtonDefaultValue_Unchecked.TabIndex = 1
        Me.RadioButtonDefaultValue_Unchecked.Text = "Unchecked"
        Me.RadioButtonDefaultValue_Unchecked.UseVisualStyleBackColor = True
        '
        'RadioButtonDefaultValue_Checked
        '
        Me.RadioButtonDefaultValue_Checked.AutoSize = True
        Me.RadioButtonDefaultValue_Checked.Location = New System.Drawing.Point(9, 16)
        Me.RadioButtonDefaultValue_Checked.Name = "RadioButtonDefaultValue_Checked"
        Me.RadioButtonDefaultValue_Checked.Size = New System.Drawing.Size(141, 17)
        Me.RadioButtonDefaultValue_Checked.TabIndex = 0
        Me.RadioButtonDefaultValue_Checked.Text = "Checked (recommended)"
        Me.RadioButtonDefaultValue_Checked.UseVisualStyleBackColor = True
        '
        'GroupBoxSendMessageWithDelayOf
        '
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.Label4)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.cboDelayButtons_WhichWillHaveFocusByDefault)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.btn12Hours)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.btn20Min)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.btn24Hours)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.btn8Hours)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.btn4Hours)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.btn2Hours)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.btn1Hour)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.btn30Min)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.btn2Min)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.btn5Min)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.btn10Min)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.btn1Min)
        Me.GroupBoxSendMessageWithDelayOf.Controls.Add(Me.btn0Min)
        Me.GroupBoxSendMessageWithDelayOf.Location = New System.Drawing.Point(12, 135)
        Me.GroupBoxSendMessageWithDelayOf.Name = "GroupBoxSendMessageWithDelayOf"
        Me.GroupBoxSendMessageWithDelayOf.Size = New System.Drawing.Size(446, 158)
        Me.GroupBoxSendMessageWithDelayOf.TabIndex = 16
        Me.GroupBoxSendMessageWithDelayOf.TabStop = False
        Me.GroupBoxSendMessageWithDelayOf.Text = "Send message with delay of:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(84, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(323, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Which button will defaultly have focus next time you open this form:"
        '
        'cboDelayButtons_WhichWillHaveFocusByDefault
        '
        Me.cboDelayButtons_WhichWillHaveFocusByDefault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDelayButtons_WhichWillHaveFocusByDefault.FormattingEnabled = True
        Me.cboDelayButtons_WhichWillHaveFocusByDefault.Items.AddRange(New Object() {"0 min (now)", "1 min", "2 min", "5 min", "10 min", "20 min", "30 min", "1 hour", "2 hours", "4 hours", "8 hours", "12 hours", "24 hours", "Remember last selection"})
        Me.cboDelayButtons_WhichWillHaveFocusByDefault.Location = New System.Drawing.Point(87, 126)
        Me.cboDelayButtons_WhichWillHaveFocusByDefault.Name = "cboDelayButtons_WhichWillHaveFocusByDefault"
        Me.cboDelayButtons_WhichWillHaveFocusByDefault.Size = New System.Drawing.Size(143, 21)
        Me.cboDelayButtons_WhichWillHaveFocusByDefault.TabIndex = 13
        '
        'btn12Hours
        '
        Me.btn12Hours.Location = New System.Drawing.Point(312, 58)
        Me.btn12Hours.Name = "btn12Hours"
        Me.btn12Hours.Size = New System.Drawing.Size(59, 35)
        Me.btn12Hours.TabIndex = 11
        Me.btn12Hours.Text = "12 hours"
        Me.btn12Hours.UseVisualStyleBackColor = True
        '
        'btn20Min
        '
        Me.btn20Min.Location = New System.Drawing.Point(312, 21)
        Me.btn20Min.Name = "btn20Min"
        Me.btn20Min.Size = New System.Drawing.Size(59, 35)
        Me.btn20Min.TabIndex = 5
        Me.btn20Min.Text = "20 min"
        Me.btn20Min.UseVisualStyleBackColor = True
        '
        'btn24Hours
        '
        Me.btn24Hours.Location = New System.Drawing.Point(371, 58)
        Me.btn24Hours.Name = "btn24Hours"
        Me.btn24Hours.Size = New System.Drawing.Size(59, 35)
        Me.btn24Hours.TabIndex = 12
        Me.btn24Hours.Text = "24 hours"
        Me.btn24Hours.UseVisualStyleBackColor = True
        '
        'btn8Hours
        '
        Me.btn8Hours.Location = New System.Drawing.Point(253, 58)
        Me.btn8Hours.Name = "btn8Hours"
        Me.btn8Hours.Size = New System.Drawing.Size(59, 35)
        Me.btn8Hours.TabIndex = 10
        Me.btn8Hours.Text = "8 hours"
        Me.btn8Hours.UseVisualStyleBackColor = True
        '
        'btn4Hours
        '
        Me.btn4Hours.Location = New System.Drawing.Point(194, 58)
        Me.btn4Hours.Name = "btn4Hours"
        Me.btn4Hours.Size = New System.Drawing.Size(59, 35)
        Me.btn4Hours.TabIndex = 9
        Me.btn4Hours.Text = "4 hours"
        Me.btn4Hours.UseVisualStyleBackColor = True
        '
        'btn2Hours
        '
        Me.btn2Hours.Location = New System.Drawing.Point(135, 58)
        Me.btn2Hours.Name = "btn2Hours"
        Me.btn2Hours.Size = New System.Drawing.Size(59, 35)
        Me.btn2Hours.TabIndex = 8
        Me.btn2Hours.Text = "2 hours"
        Me.btn2Hours.UseVisualStyleBackColor = True
        '
        'btn1Hour
        '
        Me.btn1Hour.Location = New System.Drawing.Point(76, 58)
        Me.btn1Hour.Name = "btn1Hour"
        Me.btn1Hour.Size = New System.Drawing.Size(59, 35)
        Me.btn1Hour.TabIndex = 7
        Me.btn1Hour.Text = "1 hour"
        Me.btn1Hour.UseVisualStyleBackColor = True
        '
        'btn30Min
        '
        Me.btn30Min.Location = New System.Drawing.Point(371, 21)
        Me.btn30Min.Name = "btn30Min"
        Me.btn30Min.Size = New System.Drawing.Size(59, 35)
        Me.btn30Min.TabIndex = 6
        Me.btn30Min.Text = "30 min"
        Me.btn30Min.UseVisualStyleBackColor = True
        '
        'btn2Min
        '
        Me.btn2Min.Location = New System.Drawing.Point(135, 21)
        Me.btn2Min.Name = "btn2Min"
        Me.btn2Min.Size = New System.Drawing.Size(59, 35)
        Me.btn2Min.TabIndex = 2
        Me.btn2Min.Text = "2 min"
        Me.btn2Min.UseVisualStyleBackColor = True
        '
        'btn5Min
        '
        Me.btn5Min.Location = New System.Drawing.Point(194, 21)
        Me.btn5Min.Name = "btn5Min"
        Me.btn5Min.Size = New System.Drawing.Size(59, 35)
        Me.btn5Min.TabIndex = 3
        Me.btn5Min.Text = "5 min"
        Me.btn5Min.UseVisualStyleBackColor = True
        '
        'btn10Min
        '
        Me.btn10Min.Location = New System.Drawing.Point(253, 21)
        Me.btn10Min.Name = "btn10Min"
        Me.btn10Min.Size = New System.Drawing.Size(59, 35)
        Me.btn10Min.TabIndex = 4
        Me.btn10Min.Text = "10 min"
        Me.btn10Min.UseVisualStyleBackColor = True
        '
        'btn1Min
        '
        Me.btn1Min.Location = New System.Drawing.Point(76, 21)
        Me.btn1Min.Name = "btn1Min"
        Me.btn1Min.Size = New System.Drawing.Size(59, 35)
        Me.btn1Min.TabIndex = 1
        Me.btn1Min.Text = "1 min"
        Me.btn1Min.UseVisualStyleBackColor = True
        '
        'btn0Min
        '
        Me.btn0Min.Location = New System.Drawing.Point(17, 21)
        Me.btn0Min.Name = "btn0Min"
        Me.btn0Min.Size = New System.Drawing.Size(59, 35)
        Me.btn0Min.TabIndex = 0
        Me.btn0Min.Text = "0 min (now)"
        Me.btn0Min.UseCompatibleTextRendering = True
        Me.btn0Min.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(0, 116)
        Me.Label1.MinimumSize = New System.Drawing.Size(400, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(560, 2)
        Me.Label1.TabIndex = 17
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSendAtExactTime)
        Me.GroupBox2.Controls.Add(Me.ctlDateTimePicker)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 330)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(446, 64)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Send message at exact time:"
        '
        'btnSendAtExactTime
        '
        Me.btnSendAtExactTime.Location = New System.Drawing.Point(260, 17)
        Me.btnSendAtExactTime.Name = "btnSendAtExactTime"
        Me.btnSendAtExactTime.Size = New System.Drawing.Size(66, 35)
        Me.btnSendAtExactTime.TabIndex = 14
        Me.btnSendAtExactTime.Text = "Send at exact time"
        Me.btnSendAtExactTime.UseVisualStyleBackColor = True
        '
        'ctlDateTimePicker
        '
        Me.ctlDateTimePicker.CustomFormat = " HH:mm  MMMM dd/yyyy"
        Me.ctlDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ctlDateTimePicker.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ctlDateTimePicker.Location = New System.Drawing.Point(79, 24)
        Me.ctlDateTimePicker.Name = "ctlDateTimePicker"
        Me.ctlDateTimePicker.Size = New System.Drawing.Size(172, 20)
        Me.ctlDateTimePicker.TabIndex = 13
        '
        'chkTurnOffPC
        '
        Me.chkTurnOffPC.AutoSize = True
        Me.chkTurnOffPC.Location = New System.Drawing.Point(13, 435)
        Me.chkTurnOffPC.Name = "chkTurnOffPC"
        Me.chkTurnOffPC.Size = New System.Drawing.Size(328, 17)
        Me.chkTurnOffPC.TabIndex = 19
        Me.chkTurnOffPC.TabStop = False
        Me.chkTurnOffPC.Text = "Turn off PC after this Email is sent out and moved to 'Sent' folder"
        Me.chkTurnOffPC.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(0, 416)
        Me.Label3.MinimumSize = New System.Drawing.Size(400, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(560, 2)
        Me.Label3.TabIndex = 20
        '
        'lblGreyedControlsAre
        '
        Me.lblGreyedControlsAre.AutoSize = True
        Me.lblGreyedControlsAre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblGreyedControlsAre.Location = New System.Drawing.Point(12, 6)
        Me.lblGreyedControlsAre.Name = "lblGreyedControlsAre"
        Me.lblGreyedControlsAre.Size = New System.Drawing.Size(340, 13)
        Me.lblGreyedControlsAre.TabIndex = 21
        Me.lblGreyedControlsAre.Text = "Greyed controls are available only with exchange account "
        Me.lblGreyedControlsAre.Visible = False
        '
        'frmSendWithOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 471)
        Me.Controls.Add(Me.lblGreyedControlsAre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkTurnOffPC)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBoxSendMessageWithDelayOf)
        Me.Controls.Add(Me.GroupBox_DefaultValue)
        Me.Controls.Add(Me.ctlLinkToFolder)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkSaveCopy)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSendWithOptions"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Send with options"
        Me.TopMost = True
        Me.GroupBox_DefaultValue.ResumeLayout(False)
        Me.GroupBox_DefaultValue.PerformLayout()
        Me.GroupBoxSendMessageWithDelayOf.ResumeLayout(False)
        Me.GroupBoxSendMessageWithDelayOf.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkSaveCopy As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ctlLinkToFolder As LinkLabel
    Friend WithEvents TimerForDateTimePicker As Timer
    Friend WithEvents GroupBox_DefaultValue As GroupBox
    Friend WithEvents RadioButtonDefaultValue_RememberLastValue As RadioButton
    Friend WithEvents RadioButtonDefaultValue_Unchecked As RadioButton
    Friend WithEvents RadioButtonDefaultValue_Checked As RadioButton
    Friend WithEvents GroupBoxSendMessageWithDelayOf As GroupBox
    Friend WithEvents btn12Hours As Button
    Friend WithEvents btn20Min As Button
    Friend WithEvents btn24Hours As Button
    Friend WithEvents btn8Hours As Button
    Friend WithEvents btn4Hours As Button
    Friend WithEvents btn2Hours As Button
    Friend WithEvents btn1Hour As Button
    Friend WithEvents btn30Min As Button
    Friend WithEvents btn2Min As Button
    Friend WithEvents btn5Min As Button
    Friend WithEvents btn10Min As Button
    Friend WithEvents btn1Min As Button
    Friend WithEvents btn0Min As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents btnSendAtExactTime As Button
    Friend WithEvents ctlDateTimePicker As DateTimePicker
    Friend WithEvents chkTurnOffPC As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents lblGreyedControlsAre As Label
    Friend WithEvents cboDelayButtons_WhichWillHaveFocusByDefault As ComboBox
    Friend WithEvents Label4 As Label
End Class
