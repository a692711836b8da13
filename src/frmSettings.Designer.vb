<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.chk_SendWithOptions_EnableFor_Inspector = New System.Windows.Forms.CheckBox()
        Me.chkShow_ImportanceButtons = New System.Windows.Forms.CheckBox()
        Me.chkShow_GoToEmailsFolderButton = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxReadingPaneEditor = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxReadingPaneEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chk_SendWithOptions_EnableFor_Inspector
        '
        Me.chk_SendWithOptions_EnableFor_Inspector.AutoSize = True
        Me.chk_SendWithOptions_EnableFor_Inspector.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk_SendWithOptions_EnableFor_Inspector.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_SendWithOptions_EnableFor_Inspector.Location = New System.Drawing.Point(9, 115)
        Me.chk_SendWithOptions_EnableFor_Inspector.Name = "chk_SendWithOptions_EnableFor_Inspector"
        Me.chk_SendWithOptions_EnableFor_Inspector.Size = New System.Drawing.Size(400, 17)
        Me.chk_SendWithOptions_EnableFor_Inspector.TabIndex = 0
        Me.chk_SendWithOptions_EnableFor_Inspector.Text = "Show 'Send with options' button in the ribbon of Inspector for Composing Emails"
        Me.chk_SendWithOptions_EnableFor_Inspector.UseVisualStyleBackColor = True
        '
        'chkShow_ImportanceButtons
        '
        Me.chkShow_ImportanceButtons.AutoSize = True
        Me.chkShow_ImportanceButtons.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkShow_ImportanceButtons.Location = New System.Drawing.Point(9, 531)
        Me.chkShow_ImportanceButtons.Name = "chkShow_ImportanceButtons"
        Me.chkShow_ImportanceButtons.Size = New System.Drawing.Size(375, 17)
        Me.chkShow_ImportanceButtons.TabIndex = 1
        Me.chkShow_ImportanceButtons.Text = "Show Increase && Decrease importance buttons in Main ribbon"
        Me.chkShow_ImportanceButtons.UseVisualStyleBackColor = True
        '
        'chkShow_GoToEmailsFolderButton
        '
        Me.chkShow_GoToEmailsFolderButton.AutoSize = True
        Me.chkShow_GoToEmailsFolderButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkShow_GoToEmailsFolderButton.Location = New System.Drawing.Point(9, 672)
        Me.chkShow_GoToEmailsFolderButton.Name = "chkShow_GoToEmailsFolderButton"
        Me.chkShow_GoToEmailsFolderButton.Size = New System.Drawing.Size(480, 17)
        Me.chkShow_GoToEmailsFolderButton.TabIndex = 2
        Me.chkShow_GoToEmailsFolderButton.Text = "Show ""Go to Email's folder"" button in the ribbon of Inspector for Reading Emails"
        Me.chkShow_GoToEmailsFolderButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 482)
        Me.Label3.MinimumSize = New System.Drawing.Size(390, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(880, 2)
        Me.Label3.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 622)
        Me.Label1.MinimumSize = New System.Drawing.Size(390, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(880, 2)
        Me.Label1.TabIndex = 22
        '
        'chk_SendWithOptions_EnableFor_ReadingPaneEditor
        '
        Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor.AutoSize = True
        Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor.Location = New System.Drawing.Point(464, 115)
        Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor.Name = "chk_SendWithOptions_EnableFor_ReadingPaneEditor"
        Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor.Size = New System.Drawing.Size(345, 17)
        Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor.TabIndex = 25
        Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor.Text = "Enable 'Send with options' for Emails sent from Reading Pane Editor"
        Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Send with options"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(27, 138)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(186, 252)
        Me.PictureBox1.TabIndex = 28
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(487, 499)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(172, 107)
        Me.PictureBox2.TabIndex = 29
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(487, 639)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(323, 114)
        Me.PictureBox3.TabIndex = 30
        Me.PictureBox3.TabStop = False
        '
        'PictureBoxReadingPaneEditor
        '
        Me.PictureBoxReadingPaneEditor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxReadingPaneEditor.Image = CType(resources.GetObject("PictureBoxReadingPaneEditor.Image"), System.Drawing.Image)
        Me.PictureBoxReadingPaneEditor.Location = New System.Drawing.Point(487, 138)
        Me.PictureBoxReadingPaneEditor.Name = "PictureBoxReadingPaneEditor"
        Me.PictureBoxReadingPaneEditor.Size = New System.Drawing.Size(378, 329)
        Me.PictureBoxReadingPaneEditor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxReadingPaneEditor.TabIndex = 31
        Me.PictureBoxReadingPaneEditor.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 32)
        Me.Label6.MaximumSize = New System.Drawing.Size(870, 0)
        Me.Label6.MinimumSize = New System.Drawing.Size(0, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(377, 30)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Before the Email is sent out the configuration window opens in which you can: "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 551)
        Me.Label7.MaximumSize = New System.Drawing.Size(850, 0)
        Me.Label7.MinimumSize = New System.Drawing.Size(0, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(416, 30)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "These two buttons provide with quick option to change importance of selected Emai" & _
    "l(s)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 692)
        Me.Label8.MaximumSize = New System.Drawing.Size(450, 0)
        Me.Label8.MinimumSize = New System.Drawing.Size(0, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(438, 30)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Hitting this button will navigate you into Email's folder within the Navigation p" & _
    "ane and select the Email in it."
        Me.Label8.UseMnemonic = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 48)
        Me.Label9.MaximumSize = New System.Drawing.Size(870, 0)
        Me.Label9.MinimumSize = New System.Drawing.Size(0, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(162, 30)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "- Schedule send later date && time"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 766)
        Me.Label2.MinimumSize = New System.Drawing.Size(390, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(880, 2)
        Me.Label2.TabIndex = 37
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 63)
        Me.Label4.MaximumSize = New System.Drawing.Size(870, 0)
        Me.Label4.MinimumSize = New System.Drawing.Size(0, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(197, 30)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "- Configure folder for saving Email's copy"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 78)
        Me.Label10.MaximumSize = New System.Drawing.Size(870, 0)
        Me.Label10.MinimumSize = New System.Drawing.Size(0, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(361, 30)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "- Or even Setup that PC will shut down automatically when Email is sent out"
        '
        'frmSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(0, 30)
        Me.ClientSize = New System.Drawing.Size(884, 561)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PictureBoxReadingPaneEditor)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chk_SendWithOptions_EnableFor_ReadingPaneEditor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkShow_GoToEmailsFolderButton)
        Me.Controls.Add(Me.chkShow_ImportanceButtons)
        Me.Controls.Add(Me.chk_SendWithOptions_EnableFor_Inspector)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aid4Email settings"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxReadingPaneEditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chk_SendWithOptions_EnableFor_Inspector As CheckBox
    Friend WithEvents chkShow_ImportanceButtons As CheckBox
    Friend WithEvents chkShow_GoToEmailsFolderButton As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents chk_SendWithOptions_EnableFor_ReadingPaneEditor As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBoxReadingPaneEditor As PictureBox
    Private WithEvents Label6 As Label
    Private WithEvents Label7 As Label
    Private WithEvents Label8 As Label
    Private WithEvents Label9 As Label
    Friend WithEvents Label2 As Label
    Private WithEvents Label4 As Label
    Private WithEvents Label10 As Label
End Class
