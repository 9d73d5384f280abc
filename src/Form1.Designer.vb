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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.SerialPort1 = New EnhancedSerialPort.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.RectangleShape5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.beeper = New System.Windows.Forms.Timer(Me.components)
        Me.beepcontrol = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.rangemonitorlabel = New System.Windows.Forms.Label
        Me.holeenable = New System.Windows.Forms.Button
        Me.holetext = New System.Windows.Forms.TextBox
        Me.threshtext = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.holesound = New System.Windows.Forms.CheckBox
        Me.holetitle = New System.Windows.Forms.Label
        Me.holetimer = New System.Windows.Forms.Timer(Me.components)
        Me.takethick = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.offsetbutton = New System.Windows.Forms.Button
        Me.offsettitle = New System.Windows.Forms.Label
        Me.offsettextbox = New System.Windows.Forms.TextBox
        Me.storebutton = New System.Windows.Forms.Button
        Me.Resetbutton = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Savebutton = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.checklinkstatus = New System.Windows.Forms.Timer(Me.components)
        Me.Button3 = New System.Windows.Forms.Button
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.AcceptsTab = True
        Me.RichTextBox1.BackColor = System.Drawing.Color.YellowGreen
        Me.RichTextBox1.Font = New System.Drawing.Font("Arial Black", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.Color.DimGray
        Me.RichTextBox1.Location = New System.Drawing.Point(84, 40)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox1.Size = New System.Drawing.Size(363, 77)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'SerialPort1
        '
        Me.SerialPort1.DtrEnable = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.GreenYellow
        Me.ProgressBar1.ForeColor = System.Drawing.Color.DimGray
        Me.ProgressBar1.Location = New System.Drawing.Point(84, 132)
        Me.ProgressBar1.Maximum = 52
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(363, 25)
        Me.ProgressBar1.Step = 1004
        Me.ProgressBar1.TabIndex = 1
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape5, Me.RectangleShape3, Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(604, 428)
        Me.ShapeContainer1.TabIndex = 2
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape5
        '
        Me.RectangleShape5.BorderColor = System.Drawing.Color.LightGray
        Me.RectangleShape5.Location = New System.Drawing.Point(404, 256)
        Me.RectangleShape5.Name = "RectangleShape5"
        Me.RectangleShape5.Size = New System.Drawing.Size(185, 86)
        '
        'RectangleShape3
        '
        Me.RectangleShape3.BorderColor = System.Drawing.Color.LightGray
        Me.RectangleShape3.Location = New System.Drawing.Point(404, 197)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(185, 55)
        '
        'RectangleShape2
        '
        Me.RectangleShape2.BorderColor = System.Drawing.Color.LightGray
        Me.RectangleShape2.Location = New System.Drawing.Point(220, 197)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(171, 148)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BorderColor = System.Drawing.Color.Silver
        Me.RectangleShape1.Location = New System.Drawing.Point(15, 197)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(185, 148)
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(128, 272)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(60, 20)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.Text = "40"
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(128, 307)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(60, 20)
        Me.TextBox2.TabIndex = 7
        Me.TextBox2.Text = "10"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Silver
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(29, 233)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 24)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Enable"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'beeper
        '
        Me.beeper.Interval = 400
        '
        'beepcontrol
        '
        Me.beepcontrol.AutoSize = True
        Me.beepcontrol.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.beepcontrol.ForeColor = System.Drawing.Color.LightGray
        Me.beepcontrol.Location = New System.Drawing.Point(128, 239)
        Me.beepcontrol.Name = "beepcontrol"
        Me.beepcontrol.Size = New System.Drawing.Size(56, 20)
        Me.beepcontrol.TabIndex = 9
        Me.beepcontrol.Text = "Sound"
        Me.beepcontrol.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightGray
        Me.Label1.Location = New System.Drawing.Point(26, 310)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Minimum thickness"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.LightGray
        Me.Label2.Location = New System.Drawing.Point(26, 275)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Maximum thickness"
        '
        'rangemonitorlabel
        '
        Me.rangemonitorlabel.AutoSize = True
        Me.rangemonitorlabel.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rangemonitorlabel.ForeColor = System.Drawing.Color.LightGreen
        Me.rangemonitorlabel.Location = New System.Drawing.Point(26, 202)
        Me.rangemonitorlabel.Name = "rangemonitorlabel"
        Me.rangemonitorlabel.Size = New System.Drawing.Size(114, 18)
        Me.rangemonitorlabel.TabIndex = 12
        Me.rangemonitorlabel.Text = "Range monitor"
        Me.rangemonitorlabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'holeenable
        '
        Me.holeenable.BackColor = System.Drawing.Color.Silver
        Me.holeenable.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.holeenable.ForeColor = System.Drawing.Color.Black
        Me.holeenable.Location = New System.Drawing.Point(225, 220)
        Me.holeenable.Name = "holeenable"
        Me.holeenable.Size = New System.Drawing.Size(75, 23)
        Me.holeenable.TabIndex = 13
        Me.holeenable.Text = "Enable"
        Me.holeenable.UseVisualStyleBackColor = False
        Me.holeenable.Visible = False
        '
        'holetext
        '
        Me.holetext.Enabled = False
        Me.holetext.Font = New System.Drawing.Font("Arial Black", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.holetext.Location = New System.Drawing.Point(328, 246)
        Me.holetext.Name = "holetext"
        Me.holetext.Size = New System.Drawing.Size(55, 24)
        Me.holetext.TabIndex = 14
        Me.holetext.Visible = False
        '
        'threshtext
        '
        Me.threshtext.Enabled = False
        Me.threshtext.Location = New System.Drawing.Point(328, 286)
        Me.threshtext.Name = "threshtext"
        Me.threshtext.Size = New System.Drawing.Size(55, 20)
        Me.threshtext.TabIndex = 15
        Me.threshtext.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.LightGray
        Me.Label3.Location = New System.Drawing.Point(247, 251)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Hole dept"
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.LightGray
        Me.Label4.Location = New System.Drawing.Point(230, 286)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 16)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Hole threshold  "
        Me.Label4.Visible = False
        '
        'holesound
        '
        Me.holesound.AutoSize = True
        Me.holesound.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.holesound.ForeColor = System.Drawing.Color.LightGray
        Me.holesound.Location = New System.Drawing.Point(317, 224)
        Me.holesound.Name = "holesound"
        Me.holesound.Size = New System.Drawing.Size(56, 20)
        Me.holesound.TabIndex = 18
        Me.holesound.Text = "Sound"
        Me.holesound.UseVisualStyleBackColor = True
        Me.holesound.Visible = False
        '
        'holetitle
        '
        Me.holetitle.AutoSize = True
        Me.holetitle.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.holetitle.ForeColor = System.Drawing.Color.LightGreen
        Me.holetitle.Location = New System.Drawing.Point(230, 198)
        Me.holetitle.Name = "holetitle"
        Me.holetitle.Size = New System.Drawing.Size(96, 18)
        Me.holetitle.TabIndex = 19
        Me.holetitle.Text = "Hole Seeker"
        Me.holetitle.Visible = False
        '
        'holetimer
        '
        Me.holetimer.Interval = 1
        '
        'takethick
        '
        Me.takethick.BackColor = System.Drawing.Color.Silver
        Me.takethick.Location = New System.Drawing.Point(363, 310)
        Me.takethick.Name = "takethick"
        Me.takethick.Size = New System.Drawing.Size(20, 20)
        Me.takethick.TabIndex = 20
        Me.takethick.UseVisualStyleBackColor = False
        Me.takethick.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.LightGray
        Me.Label5.Location = New System.Drawing.Point(222, 314)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 16)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "This thickness as threshold"
        Me.Label5.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(404, 407)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(186, 21)
        Me.ComboBox1.TabIndex = 22
        Me.ComboBox1.Visible = False
        '
        'offsetbutton
        '
        Me.offsetbutton.BackColor = System.Drawing.Color.Silver
        Me.offsetbutton.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.offsetbutton.Location = New System.Drawing.Point(415, 220)
        Me.offsetbutton.Name = "offsetbutton"
        Me.offsetbutton.Size = New System.Drawing.Size(75, 23)
        Me.offsetbutton.TabIndex = 26
        Me.offsetbutton.Text = "Enable"
        Me.offsetbutton.UseVisualStyleBackColor = False
        '
        'offsettitle
        '
        Me.offsettitle.AutoSize = True
        Me.offsettitle.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.offsettitle.ForeColor = System.Drawing.Color.LightGreen
        Me.offsettitle.Location = New System.Drawing.Point(412, 199)
        Me.offsettitle.Name = "offsettitle"
        Me.offsettitle.Size = New System.Drawing.Size(52, 18)
        Me.offsettitle.TabIndex = 27
        Me.offsettitle.Text = "Offset"
        '
        'offsettextbox
        '
        Me.offsettextbox.Enabled = False
        Me.offsettextbox.Location = New System.Drawing.Point(514, 221)
        Me.offsettextbox.Name = "offsettextbox"
        Me.offsettextbox.Size = New System.Drawing.Size(66, 20)
        Me.offsettextbox.TabIndex = 28
        '
        'storebutton
        '
        Me.storebutton.BackColor = System.Drawing.Color.Silver
        Me.storebutton.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.storebutton.Location = New System.Drawing.Point(415, 282)
        Me.storebutton.Name = "storebutton"
        Me.storebutton.Size = New System.Drawing.Size(75, 23)
        Me.storebutton.TabIndex = 29
        Me.storebutton.Text = "Store"
        Me.storebutton.UseVisualStyleBackColor = False
        '
        'Resetbutton
        '
        Me.Resetbutton.BackColor = System.Drawing.Color.Silver
        Me.Resetbutton.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Resetbutton.Location = New System.Drawing.Point(415, 311)
        Me.Resetbutton.Name = "Resetbutton"
        Me.Resetbutton.Size = New System.Drawing.Size(75, 23)
        Me.Resetbutton.TabIndex = 30
        Me.Resetbutton.Text = "Reset"
        Me.Resetbutton.UseVisualStyleBackColor = False
        '
        'Savebutton
        '
        Me.Savebutton.BackColor = System.Drawing.Color.Silver
        Me.Savebutton.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Savebutton.Location = New System.Drawing.Point(505, 282)
        Me.Savebutton.Name = "Savebutton"
        Me.Savebutton.Size = New System.Drawing.Size(75, 23)
        Me.Savebutton.TabIndex = 31
        Me.Savebutton.Text = "Save"
        Me.Savebutton.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.LightGreen
        Me.Label8.Location = New System.Drawing.Point(412, 257)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 18)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "File operations"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 406)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(604, 22)
        Me.StatusStrip1.TabIndex = 33
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.LightGray
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(65, 17)
        Me.ToolStripStatusLabel1.Text = "Link status: "
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.LightGray
        Me.ToolStripStatusLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(127, 17)
        Me.ToolStripStatusLabel2.Text = "Waiting for connection..."
        '
        'checklinkstatus
        '
        Me.checklinkstatus.Enabled = True
        Me.checklinkstatus.Interval = 700
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Silver
        Me.Button3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(468, 72)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(112, 31)
        Me.Button3.TabIndex = 35
        Me.Button3.Text = "Set Difference"
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(604, 428)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Savebutton)
        Me.Controls.Add(Me.Resetbutton)
        Me.Controls.Add(Me.storebutton)
        Me.Controls.Add(Me.offsettextbox)
        Me.Controls.Add(Me.offsettitle)
        Me.Controls.Add(Me.offsetbutton)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.takethick)
        Me.Controls.Add(Me.holetitle)
        Me.Controls.Add(Me.holesound)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.threshtext)
        Me.Controls.Add(Me.holetext)
        Me.Controls.Add(Me.holeenable)
        Me.Controls.Add(Me.rangemonitorlabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.beepcontrol)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "HE-FM SoftGage"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents SerialPort1 As EnhancedSerialPort.SerialPort
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents beeper As System.Windows.Forms.Timer
    Friend WithEvents beepcontrol As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rangemonitorlabel As System.Windows.Forms.Label
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents holeenable As System.Windows.Forms.Button
    Friend WithEvents holetext As System.Windows.Forms.TextBox
    Friend WithEvents threshtext As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents holesound As System.Windows.Forms.CheckBox
    Friend WithEvents holetitle As System.Windows.Forms.Label
    Friend WithEvents holetimer As System.Windows.Forms.Timer
    Friend WithEvents takethick As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents offsetbutton As System.Windows.Forms.Button
    Friend WithEvents offsettitle As System.Windows.Forms.Label
    Friend WithEvents offsettextbox As System.Windows.Forms.TextBox
    Friend WithEvents storebutton As System.Windows.Forms.Button
    Friend WithEvents Resetbutton As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Savebutton As System.Windows.Forms.Button
    Friend WithEvents RectangleShape5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents checklinkstatus As System.Windows.Forms.Timer
    Friend WithEvents Button3 As System.Windows.Forms.Button

End Class
