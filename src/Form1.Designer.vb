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
        Me.tmrTooLong = New System.Windows.Forms.Timer(Me.components)
        Me.btnStart = New System.Windows.Forms.Button()
        Me.chkUseColors = New System.Windows.Forms.CheckBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.nudSquares = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSeconds = New System.Windows.Forms.TextBox()
        Me.txtlastnumber = New System.Windows.Forms.TextBox()
        Me.lblLastNumber = New System.Windows.Forms.Label()
        Me.gbButtons = New System.Windows.Forms.GroupBox()
        Me.pb1 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowResultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowResultsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearResultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateShortcutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnc6 = New System.Windows.Forms.Button()
        Me.btnc5 = New System.Windows.Forms.Button()
        Me.btnc4 = New System.Windows.Forms.Button()
        Me.btnc1 = New System.Windows.Forms.Button()
        Me.btnc2 = New System.Windows.Forms.Button()
        Me.btnc3 = New System.Windows.Forms.Button()
        Me.gbBars = New System.Windows.Forms.GroupBox()
        Me.rb6 = New System.Windows.Forms.RadioButton()
        Me.rb5 = New System.Windows.Forms.RadioButton()
        Me.rb4 = New System.Windows.Forms.RadioButton()
        Me.rb3 = New System.Windows.Forms.RadioButton()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.vpb3 = New SimpleGame2.MyVerticalProgressBar()
        Me.vpb1 = New SimpleGame2.MyVerticalProgressBar()
        Me.vpb2 = New SimpleGame2.MyVerticalProgressBar()
        Me.vpb4 = New SimpleGame2.MyVerticalProgressBar()
        Me.vpb5 = New SimpleGame2.MyVerticalProgressBar()
        Me.vpb6 = New SimpleGame2.MyVerticalProgressBar()
        CType(Me.nudSquares, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbButtons.SuspendLayout()
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.gbBars.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrTooLong
        '
        Me.tmrTooLong.Interval = 5000
        '
        'btnStart
        '
        Me.btnStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.Location = New System.Drawing.Point(1, 548)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(163, 38)
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'chkUseColors
        '
        Me.chkUseColors.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkUseColors.AutoSize = True
        Me.chkUseColors.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseColors.Location = New System.Drawing.Point(168, 563)
        Me.chkUseColors.Name = "chkUseColors"
        Me.chkUseColors.Size = New System.Drawing.Size(101, 17)
        Me.chkUseColors.TabIndex = 1
        Me.chkUseColors.Text = "Use Colors Only"
        Me.chkUseColors.UseVisualStyleBackColor = True
        '
        'nudSquares
        '
        Me.nudSquares.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nudSquares.Location = New System.Drawing.Point(418, 560)
        Me.nudSquares.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudSquares.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSquares.Name = "nudSquares"
        Me.nudSquares.Size = New System.Drawing.Size(42, 20)
        Me.nudSquares.TabIndex = 4
        Me.nudSquares.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(279, 562)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Number of squares across"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(475, 564)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Change seconds"
        '
        'txtSeconds
        '
        Me.txtSeconds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSeconds.Location = New System.Drawing.Point(568, 560)
        Me.txtSeconds.Name = "txtSeconds"
        Me.txtSeconds.Size = New System.Drawing.Size(35, 20)
        Me.txtSeconds.TabIndex = 9
        Me.txtSeconds.Text = "5"
        '
        'txtlastnumber
        '
        Me.txtlastnumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtlastnumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlastnumber.Location = New System.Drawing.Point(791, 555)
        Me.txtlastnumber.Name = "txtlastnumber"
        Me.txtlastnumber.Size = New System.Drawing.Size(35, 29)
        Me.txtlastnumber.TabIndex = 12
        '
        'lblLastNumber
        '
        Me.lblLastNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLastNumber.AutoSize = True
        Me.lblLastNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastNumber.Location = New System.Drawing.Point(613, 558)
        Me.lblLastNumber.Name = "lblLastNumber"
        Me.lblLastNumber.Size = New System.Drawing.Size(171, 24)
        Me.lblLastNumber.TabIndex = 11
        Me.lblLastNumber.Text = " Last Number Used"
        '
        'gbButtons
        '
        Me.gbButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbButtons.Controls.Add(Me.pb1)
        Me.gbButtons.Location = New System.Drawing.Point(12, 30)
        Me.gbButtons.Name = "gbButtons"
        Me.gbButtons.Size = New System.Drawing.Size(1018, 512)
        Me.gbButtons.TabIndex = 13
        Me.gbButtons.TabStop = False
        '
        'pb1
        '
        Me.pb1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pb1.Location = New System.Drawing.Point(6, 16)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(1003, 475)
        Me.pb1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pb1.TabIndex = 0
        Me.pb1.TabStop = False
        Me.pb1.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurationToolStripMenuItem, Me.HelpToolStripMenuItem, Me.AboutToolStripMenuItem, Me.ShowResultsToolStripMenuItem, Me.CreateShortcutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1214, 24)
        Me.MenuStrip1.TabIndex = 35
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(93, 20)
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ShowResultsToolStripMenuItem
        '
        Me.ShowResultsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowResultsToolStripMenuItem1, Me.ClearResultsToolStripMenuItem})
        Me.ShowResultsToolStripMenuItem.Name = "ShowResultsToolStripMenuItem"
        Me.ShowResultsToolStripMenuItem.Size = New System.Drawing.Size(88, 20)
        Me.ShowResultsToolStripMenuItem.Text = "Show Results"
        '
        'ShowResultsToolStripMenuItem1
        '
        Me.ShowResultsToolStripMenuItem1.Name = "ShowResultsToolStripMenuItem1"
        Me.ShowResultsToolStripMenuItem1.Size = New System.Drawing.Size(143, 22)
        Me.ShowResultsToolStripMenuItem1.Text = "Show Results"
        '
        'ClearResultsToolStripMenuItem
        '
        Me.ClearResultsToolStripMenuItem.Name = "ClearResultsToolStripMenuItem"
        Me.ClearResultsToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.ClearResultsToolStripMenuItem.Text = "Clear Results"
        '
        'CreateShortcutToolStripMenuItem
        '
        Me.CreateShortcutToolStripMenuItem.Name = "CreateShortcutToolStripMenuItem"
        Me.CreateShortcutToolStripMenuItem.Size = New System.Drawing.Size(101, 20)
        Me.CreateShortcutToolStripMenuItem.Text = "Create Shortcut"
        '
        'btnc6
        '
        Me.btnc6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnc6.BackColor = System.Drawing.Color.Aqua
        Me.btnc6.Location = New System.Drawing.Point(133, 498)
        Me.btnc6.Name = "btnc6"
        Me.btnc6.Size = New System.Drawing.Size(22, 38)
        Me.btnc6.TabIndex = 3
        Me.btnc6.Text = "6"
        Me.btnc6.UseVisualStyleBackColor = False
        '
        'btnc5
        '
        Me.btnc5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnc5.BackColor = System.Drawing.Color.Aqua
        Me.btnc5.Location = New System.Drawing.Point(108, 498)
        Me.btnc5.Name = "btnc5"
        Me.btnc5.Size = New System.Drawing.Size(22, 38)
        Me.btnc5.TabIndex = 42
        Me.btnc5.Text = "5"
        Me.btnc5.UseVisualStyleBackColor = False
        '
        'btnc4
        '
        Me.btnc4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnc4.BackColor = System.Drawing.Color.Aqua
        Me.btnc4.Location = New System.Drawing.Point(83, 498)
        Me.btnc4.Name = "btnc4"
        Me.btnc4.Size = New System.Drawing.Size(22, 38)
        Me.btnc4.TabIndex = 4
        Me.btnc4.Text = "4"
        Me.btnc4.UseVisualStyleBackColor = False
        '
        'btnc1
        '
        Me.btnc1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnc1.BackColor = System.Drawing.Color.Aqua
        Me.btnc1.Location = New System.Drawing.Point(8, 498)
        Me.btnc1.Name = "btnc1"
        Me.btnc1.Size = New System.Drawing.Size(22, 38)
        Me.btnc1.TabIndex = 44
        Me.btnc1.Text = "1"
        Me.btnc1.UseVisualStyleBackColor = False
        '
        'btnc2
        '
        Me.btnc2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnc2.BackColor = System.Drawing.Color.Aqua
        Me.btnc2.Location = New System.Drawing.Point(33, 498)
        Me.btnc2.Name = "btnc2"
        Me.btnc2.Size = New System.Drawing.Size(22, 38)
        Me.btnc2.TabIndex = 45
        Me.btnc2.Text = "2"
        Me.btnc2.UseVisualStyleBackColor = False
        '
        'btnc3
        '
        Me.btnc3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnc3.BackColor = System.Drawing.Color.Aqua
        Me.btnc3.Location = New System.Drawing.Point(58, 498)
        Me.btnc3.Name = "btnc3"
        Me.btnc3.Size = New System.Drawing.Size(22, 38)
        Me.btnc3.TabIndex = 43
        Me.btnc3.Text = "3"
        Me.btnc3.UseVisualStyleBackColor = False
        '
        'gbBars
        '
        Me.gbBars.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbBars.Controls.Add(Me.rb6)
        Me.gbBars.Controls.Add(Me.rb5)
        Me.gbBars.Controls.Add(Me.rb4)
        Me.gbBars.Controls.Add(Me.rb3)
        Me.gbBars.Controls.Add(Me.rb2)
        Me.gbBars.Controls.Add(Me.rb1)
        Me.gbBars.Controls.Add(Me.vpb3)
        Me.gbBars.Controls.Add(Me.btnc1)
        Me.gbBars.Controls.Add(Me.vpb1)
        Me.gbBars.Controls.Add(Me.btnc2)
        Me.gbBars.Controls.Add(Me.vpb2)
        Me.gbBars.Controls.Add(Me.btnc3)
        Me.gbBars.Controls.Add(Me.vpb4)
        Me.gbBars.Controls.Add(Me.btnc4)
        Me.gbBars.Controls.Add(Me.vpb5)
        Me.gbBars.Controls.Add(Me.btnc5)
        Me.gbBars.Controls.Add(Me.vpb6)
        Me.gbBars.Controls.Add(Me.btnc6)
        Me.gbBars.Location = New System.Drawing.Point(1036, 27)
        Me.gbBars.Name = "gbBars"
        Me.gbBars.Size = New System.Drawing.Size(163, 557)
        Me.gbBars.TabIndex = 46
        Me.gbBars.TabStop = False
        '
        'rb6
        '
        Me.rb6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rb6.AutoSize = True
        Me.rb6.Location = New System.Drawing.Point(136, 541)
        Me.rb6.Name = "rb6"
        Me.rb6.Size = New System.Drawing.Size(14, 13)
        Me.rb6.TabIndex = 51
        Me.rb6.TabStop = True
        Me.rb6.UseVisualStyleBackColor = True
        '
        'rb5
        '
        Me.rb5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rb5.AutoSize = True
        Me.rb5.Location = New System.Drawing.Point(111, 541)
        Me.rb5.Name = "rb5"
        Me.rb5.Size = New System.Drawing.Size(14, 13)
        Me.rb5.TabIndex = 50
        Me.rb5.TabStop = True
        Me.rb5.UseVisualStyleBackColor = True
        '
        'rb4
        '
        Me.rb4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rb4.AutoSize = True
        Me.rb4.Location = New System.Drawing.Point(86, 541)
        Me.rb4.Name = "rb4"
        Me.rb4.Size = New System.Drawing.Size(14, 13)
        Me.rb4.TabIndex = 49
        Me.rb4.TabStop = True
        Me.rb4.UseVisualStyleBackColor = True
        '
        'rb3
        '
        Me.rb3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rb3.AutoSize = True
        Me.rb3.Location = New System.Drawing.Point(61, 541)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(14, 13)
        Me.rb3.TabIndex = 48
        Me.rb3.TabStop = True
        Me.rb3.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rb2.AutoSize = True
        Me.rb2.Location = New System.Drawing.Point(36, 541)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(14, 13)
        Me.rb2.TabIndex = 47
        Me.rb2.TabStop = True
        Me.rb2.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rb1.AutoSize = True
        Me.rb1.Location = New System.Drawing.Point(11, 541)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(14, 13)
        Me.rb1.TabIndex = 46
        Me.rb1.TabStop = True
        Me.rb1.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnclose.BackColor = System.Drawing.Color.Red
        Me.btnclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclose.Location = New System.Drawing.Point(846, 548)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(163, 38)
        Me.btnclose.TabIndex = 47
        Me.btnclose.Text = "Close Program"
        Me.btnclose.UseVisualStyleBackColor = False
        '
        'vpb3
        '
        Me.vpb3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.vpb3.Location = New System.Drawing.Point(59, 14)
        Me.vpb3.Maximum = 25
        Me.vpb3.Name = "vpb3"
        Me.vpb3.Size = New System.Drawing.Size(19, 480)
        Me.vpb3.TabIndex = 38
        '
        'vpb1
        '
        Me.vpb1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.vpb1.Location = New System.Drawing.Point(8, 14)
        Me.vpb1.Maximum = 25
        Me.vpb1.Name = "vpb1"
        Me.vpb1.Size = New System.Drawing.Size(19, 480)
        Me.vpb1.TabIndex = 36
        '
        'vpb2
        '
        Me.vpb2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.vpb2.Location = New System.Drawing.Point(34, 14)
        Me.vpb2.Maximum = 25
        Me.vpb2.Name = "vpb2"
        Me.vpb2.Size = New System.Drawing.Size(19, 480)
        Me.vpb2.TabIndex = 37
        '
        'vpb4
        '
        Me.vpb4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.vpb4.Location = New System.Drawing.Point(84, 14)
        Me.vpb4.Maximum = 25
        Me.vpb4.Name = "vpb4"
        Me.vpb4.Size = New System.Drawing.Size(19, 480)
        Me.vpb4.TabIndex = 39
        '
        'vpb5
        '
        Me.vpb5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.vpb5.Location = New System.Drawing.Point(109, 14)
        Me.vpb5.Maximum = 25
        Me.vpb5.Name = "vpb5"
        Me.vpb5.Size = New System.Drawing.Size(19, 480)
        Me.vpb5.TabIndex = 40
        '
        'vpb6
        '
        Me.vpb6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.vpb6.Location = New System.Drawing.Point(134, 14)
        Me.vpb6.Maximum = 25
        Me.vpb6.Name = "vpb6"
        Me.vpb6.Size = New System.Drawing.Size(19, 480)
        Me.vpb6.TabIndex = 41
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1214, 589)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.gbBars)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.gbButtons)
        Me.Controls.Add(Me.txtlastnumber)
        Me.Controls.Add(Me.lblLastNumber)
        Me.Controls.Add(Me.txtSeconds)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudSquares)
        Me.Controls.Add(Me.chkUseColors)
        Me.Controls.Add(Me.btnStart)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Simple Game 2"
        CType(Me.nudSquares, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbButtons.ResumeLayout(False)
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.gbBars.ResumeLayout(False)
        Me.gbBars.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tmrTooLong As Timer
    Friend WithEvents btnStart As Button
    Friend WithEvents chkUseColors As CheckBox
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents nudSquares As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtSeconds As TextBox
    Friend WithEvents txtlastnumber As TextBox
    Friend WithEvents lblLastNumber As Label

    Friend WithEvents gbButtons As GroupBox
    Friend WithEvents pb1 As PictureBox
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ConfigurationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowResultsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowResultsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ClearResultsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents vpb1 As MyVerticalProgressBar
    Friend WithEvents vpb2 As MyVerticalProgressBar
    Friend WithEvents vpb3 As MyVerticalProgressBar
    Friend WithEvents vpb6 As MyVerticalProgressBar
    Friend WithEvents vpb5 As MyVerticalProgressBar
    Friend WithEvents vpb4 As MyVerticalProgressBar
    Friend WithEvents btnc6 As Button
    Friend WithEvents btnc5 As Button
    Friend WithEvents btnc4 As Button
    Friend WithEvents btnc1 As Button
    Friend WithEvents btnc2 As Button
    Friend WithEvents btnc3 As Button
    Friend WithEvents gbBars As GroupBox
    Friend WithEvents rb6 As RadioButton
    Friend WithEvents rb5 As RadioButton
    Friend WithEvents rb4 As RadioButton
    Friend WithEvents rb3 As RadioButton
    Friend WithEvents rb2 As RadioButton
    Friend WithEvents rb1 As RadioButton
    Friend WithEvents CreateShortcutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnclose As Button
End Class
