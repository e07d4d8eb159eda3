<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.l_id = New System.Windows.Forms.Label()
        Me.l_drive = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.l_action = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.cb_DE = New System.Windows.Forms.CheckBox()
        Me.cb_EN = New System.Windows.Forms.CheckBox()
        Me.cb_FR = New System.Windows.Forms.CheckBox()
        Me.Version = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_new = New System.Windows.Forms.Label()
        Me.cb_SND = New System.Windows.Forms.CheckBox()
        Me.lbl_DRIVE_NAME = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cb_OFFLINE = New System.Windows.Forms.CheckBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'l_id
        '
        Me.l_id.AutoSize = True
        Me.l_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_id.Location = New System.Drawing.Point(9, 6)
        Me.l_id.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.l_id.Name = "l_id"
        Me.l_id.Size = New System.Drawing.Size(260, 29)
        Me.l_id.TabIndex = 3
        Me.l_id.Text = "ZALDELIN Cockpit V2 Updater"
        '
        'l_drive
        '
        Me.l_drive.FormattingEnabled = True
        Me.l_drive.Items.AddRange(New Object() {"---"})
        Me.l_drive.Location = New System.Drawing.Point(410, 300)
        Me.l_drive.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l_drive.Name = "l_drive"
        Me.l_drive.Size = New System.Drawing.Size(46, 21)
        Me.l_drive.TabIndex = 6
        Me.l_drive.Text = "---"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'l_action
        '
        Me.l_action.AutoSize = True
        Me.l_action.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_action.Location = New System.Drawing.Point(10, 293)
        Me.l_action.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.l_action.Name = "l_action"
        Me.l_action.Size = New System.Drawing.Size(369, 26)
        Me.l_action.TabIndex = 7
        Me.l_action.Text = "Connect Cockpit and select drive:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(569, 271)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(128, 48)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "START"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cb_DE
        '
        Me.cb_DE.AutoSize = True
        Me.cb_DE.Location = New System.Drawing.Point(14, 147)
        Me.cb_DE.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cb_DE.Name = "cb_DE"
        Me.cb_DE.Size = New System.Drawing.Size(66, 17)
        Me.cb_DE.TabIndex = 9
        Me.cb_DE.Text = "Deutsch"
        Me.cb_DE.UseVisualStyleBackColor = True
        '
        'cb_EN
        '
        Me.cb_EN.AutoSize = True
        Me.cb_EN.Location = New System.Drawing.Point(14, 169)
        Me.cb_EN.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cb_EN.Name = "cb_EN"
        Me.cb_EN.Size = New System.Drawing.Size(60, 17)
        Me.cb_EN.TabIndex = 10
        Me.cb_EN.Text = "English"
        Me.cb_EN.UseVisualStyleBackColor = True
        '
        'cb_FR
        '
        Me.cb_FR.AutoSize = True
        Me.cb_FR.Location = New System.Drawing.Point(14, 191)
        Me.cb_FR.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cb_FR.Name = "cb_FR"
        Me.cb_FR.Size = New System.Drawing.Size(66, 17)
        Me.cb_FR.TabIndex = 11
        Me.cb_FR.Text = "Français"
        Me.cb_FR.UseVisualStyleBackColor = True
        '
        'Version
        '
        Me.Version.AutoSize = True
        Me.Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Version.Location = New System.Drawing.Point(273, 6)
        Me.Version.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(58, 29)
        Me.Version.TabIndex = 13
        Me.Version.Text = "V-.--"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 107)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 26)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Select audio data to be installed:"
        Me.Label1.Visible = False
        '
        'lbl_new
        '
        Me.lbl_new.AutoSize = True
        Me.lbl_new.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_new.Location = New System.Drawing.Point(259, 6)
        Me.lbl_new.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_new.Name = "lbl_new"
        Me.lbl_new.Size = New System.Drawing.Size(19, 29)
        Me.lbl_new.TabIndex = 15
        Me.lbl_new.Text = " "
        '
        'cb_SND
        '
        Me.cb_SND.AutoSize = True
        Me.cb_SND.Location = New System.Drawing.Point(15, 212)
        Me.cb_SND.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cb_SND.Name = "cb_SND"
        Me.cb_SND.Size = New System.Drawing.Size(91, 17)
        Me.cb_SND.TabIndex = 16
        Me.cb_SND.Text = "Alarm Sounds"
        Me.cb_SND.UseVisualStyleBackColor = True
        '
        'lbl_DRIVE_NAME
        '
        Me.lbl_DRIVE_NAME.AutoSize = True
        Me.lbl_DRIVE_NAME.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DRIVE_NAME.Location = New System.Drawing.Point(478, 293)
        Me.lbl_DRIVE_NAME.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_DRIVE_NAME.Name = "lbl_DRIVE_NAME"
        Me.lbl_DRIVE_NAME.Size = New System.Drawing.Size(44, 26)
        Me.lbl_DRIVE_NAME.TabIndex = 17
        Me.lbl_DRIVE_NAME.Text = "----"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(441, 10)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(256, 219)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'cb_OFFLINE
        '
        Me.cb_OFFLINE.AutoSize = True
        Me.cb_OFFLINE.Location = New System.Drawing.Point(15, 264)
        Me.cb_OFFLINE.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cb_OFFLINE.Name = "cb_OFFLINE"
        Me.cb_OFFLINE.Size = New System.Drawing.Size(56, 17)
        Me.cb_OFFLINE.TabIndex = 19
        Me.cb_OFFLINE.Text = "Offline"
        Me.cb_OFFLINE.UseVisualStyleBackColor = True
        Me.cb_OFFLINE.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(706, 328)
        Me.Controls.Add(Me.cb_OFFLINE)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lbl_DRIVE_NAME)
        Me.Controls.Add(Me.cb_SND)
        Me.Controls.Add(Me.lbl_new)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Version)
        Me.Controls.Add(Me.cb_FR)
        Me.Controls.Add(Me.cb_EN)
        Me.Controls.Add(Me.cb_DE)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.l_action)
        Me.Controls.Add(Me.l_drive)
        Me.Controls.Add(Me.l_id)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "Form1"
        Me.Text = "ZALDELIN Cockpit V2 Updater V2.12"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents l_id As Label
    Friend WithEvents l_drive As ComboBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents l_action As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents cb_DE As CheckBox
    Friend WithEvents cb_EN As CheckBox
    Friend WithEvents cb_FR As CheckBox
    Friend WithEvents Version As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lbl_new As Label
    Friend WithEvents cb_SND As CheckBox
    Friend WithEvents lbl_DRIVE_NAME As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cb_OFFLINE As CheckBox
End Class
