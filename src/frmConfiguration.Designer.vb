<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguration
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkUseColorsOnly = New System.Windows.Forms.CheckBox()
        Me.chkUseNumbers = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudSquares = New System.Windows.Forms.NumericUpDown()
        Me.btnUseColor1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudSeconds = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudColorSquares = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.ofd1 = New System.Windows.Forms.OpenFileDialog()
        Me.chkLogResults = New System.Windows.Forms.CheckBox()
        Me.nudColorsToUse = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnUseColor2 = New System.Windows.Forms.Button()
        Me.btnUseColor3 = New System.Windows.Forms.Button()
        Me.btnUseColor6 = New System.Windows.Forms.Button()
        Me.btnUseColor5 = New System.Windows.Forms.Button()
        Me.btnUseColor4 = New System.Windows.Forms.Button()
        Me.gbColor = New System.Windows.Forms.GroupBox()
        Me.txtStorageFolder = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FBD1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnLookup = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        CType(Me.nudSquares, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSeconds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudColorSquares, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudColorsToUse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbColor.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(260, 486)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(353, 486)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkUseColorsOnly
        '
        Me.chkUseColorsOnly.AutoSize = True
        Me.chkUseColorsOnly.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseColorsOnly.Checked = True
        Me.chkUseColorsOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseColorsOnly.Location = New System.Drawing.Point(24, 154)
        Me.chkUseColorsOnly.Name = "chkUseColorsOnly"
        Me.chkUseColorsOnly.Size = New System.Drawing.Size(167, 17)
        Me.chkUseColorsOnly.TabIndex = 2
        Me.chkUseColorsOnly.Text = "Use Colors only (No Numbers)"
        Me.chkUseColorsOnly.UseVisualStyleBackColor = True
        '
        'chkUseNumbers
        '
        Me.chkUseNumbers.AutoSize = True
        Me.chkUseNumbers.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseNumbers.Location = New System.Drawing.Point(24, 187)
        Me.chkUseNumbers.Name = "chkUseNumbers"
        Me.chkUseNumbers.Size = New System.Drawing.Size(148, 17)
        Me.chkUseNumbers.TabIndex = 3
        Me.chkUseNumbers.Text = "Use Numbers (and colors)"
        Me.chkUseNumbers.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Number of squares across page"
        '
        'nudSquares
        '
        Me.nudSquares.Location = New System.Drawing.Point(213, 13)
        Me.nudSquares.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudSquares.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSquares.Name = "nudSquares"
        Me.nudSquares.Size = New System.Drawing.Size(50, 20)
        Me.nudSquares.TabIndex = 5
        Me.nudSquares.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'btnUseColor1
        '
        Me.btnUseColor1.BackColor = System.Drawing.Color.Aqua
        Me.btnUseColor1.Location = New System.Drawing.Point(4, 24)
        Me.btnUseColor1.Name = "btnUseColor1"
        Me.btnUseColor1.Size = New System.Drawing.Size(75, 23)
        Me.btnUseColor1.TabIndex = 6
        Me.btnUseColor1.Text = "Color 1"
        Me.btnUseColor1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(274, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Color of background in squares"
        '
        'nudSeconds
        '
        Me.nudSeconds.Location = New System.Drawing.Point(213, 115)
        Me.nudSeconds.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudSeconds.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSeconds.Name = "nudSeconds"
        Me.nudSeconds.Size = New System.Drawing.Size(50, 20)
        Me.nudSeconds.TabIndex = 9
        Me.nudSeconds.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(169, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Seconds before redraw of squares"
        '
        'nudColorSquares
        '
        Me.nudColorSquares.Location = New System.Drawing.Point(413, 152)
        Me.nudColorSquares.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.nudColorSquares.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudColorSquares.Name = "nudColorSquares"
        Me.nudColorSquares.Size = New System.Drawing.Size(50, 20)
        Me.nudColorSquares.TabIndex = 11
        Me.nudColorSquares.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(221, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(181, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Number of colored squares to display"
        '
        'dgv1
        '
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.dgv1.Location = New System.Drawing.Point(158, 293)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersVisible = False
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv1.Size = New System.Drawing.Size(530, 180)
        Me.dgv1.TabIndex = 12
        '
        'Column1
        '
        Me.Column1.HeaderText = "JPEG Picture"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 525
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(257, 277)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Pictures to be displayed"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(24, 323)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(93, 23)
        Me.btnAdd.TabIndex = 14
        Me.btnAdd.Text = "Add Picture"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(24, 352)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(93, 23)
        Me.btnDelete.TabIndex = 15
        Me.btnDelete.Text = "Delete Picture"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'ofd1
        '
        Me.ofd1.FileName = "OpenFileDialog1"
        '
        'chkLogResults
        '
        Me.chkLogResults.AutoSize = True
        Me.chkLogResults.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLogResults.Location = New System.Drawing.Point(27, 220)
        Me.chkLogResults.Name = "chkLogResults"
        Me.chkLogResults.Size = New System.Drawing.Size(135, 17)
        Me.chkLogResults.TabIndex = 16
        Me.chkLogResults.Text = "Record results of game"
        Me.chkLogResults.UseVisualStyleBackColor = True
        '
        'nudColorsToUse
        '
        Me.nudColorsToUse.Location = New System.Drawing.Point(213, 39)
        Me.nudColorsToUse.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudColorsToUse.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudColorsToUse.Name = "nudColorsToUse"
        Me.nudColorsToUse.Size = New System.Drawing.Size(50, 20)
        Me.nudColorsToUse.TabIndex = 18
        Me.nudColorsToUse.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Number of colors to use"
        '
        'btnUseColor2
        '
        Me.btnUseColor2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnUseColor2.Location = New System.Drawing.Point(85, 24)
        Me.btnUseColor2.Name = "btnUseColor2"
        Me.btnUseColor2.Size = New System.Drawing.Size(75, 23)
        Me.btnUseColor2.TabIndex = 19
        Me.btnUseColor2.Text = "Color 2"
        Me.btnUseColor2.UseVisualStyleBackColor = False
        '
        'btnUseColor3
        '
        Me.btnUseColor3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnUseColor3.Location = New System.Drawing.Point(166, 24)
        Me.btnUseColor3.Name = "btnUseColor3"
        Me.btnUseColor3.Size = New System.Drawing.Size(75, 23)
        Me.btnUseColor3.TabIndex = 20
        Me.btnUseColor3.Text = "Color 3"
        Me.btnUseColor3.UseVisualStyleBackColor = False
        '
        'btnUseColor6
        '
        Me.btnUseColor6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnUseColor6.Location = New System.Drawing.Point(166, 53)
        Me.btnUseColor6.Name = "btnUseColor6"
        Me.btnUseColor6.Size = New System.Drawing.Size(75, 23)
        Me.btnUseColor6.TabIndex = 23
        Me.btnUseColor6.Text = "Color 6"
        Me.btnUseColor6.UseVisualStyleBackColor = False
        '
        'btnUseColor5
        '
        Me.btnUseColor5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnUseColor5.Location = New System.Drawing.Point(85, 53)
        Me.btnUseColor5.Name = "btnUseColor5"
        Me.btnUseColor5.Size = New System.Drawing.Size(75, 23)
        Me.btnUseColor5.TabIndex = 22
        Me.btnUseColor5.Text = "Color 5"
        Me.btnUseColor5.UseVisualStyleBackColor = False
        '
        'btnUseColor4
        '
        Me.btnUseColor4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnUseColor4.Location = New System.Drawing.Point(4, 53)
        Me.btnUseColor4.Name = "btnUseColor4"
        Me.btnUseColor4.Size = New System.Drawing.Size(75, 23)
        Me.btnUseColor4.TabIndex = 21
        Me.btnUseColor4.Text = "Color 4"
        Me.btnUseColor4.UseVisualStyleBackColor = False
        '
        'gbColor
        '
        Me.gbColor.Controls.Add(Me.btnUseColor6)
        Me.gbColor.Controls.Add(Me.btnUseColor1)
        Me.gbColor.Controls.Add(Me.btnUseColor5)
        Me.gbColor.Controls.Add(Me.btnUseColor2)
        Me.gbColor.Controls.Add(Me.btnUseColor4)
        Me.gbColor.Controls.Add(Me.btnUseColor3)
        Me.gbColor.Location = New System.Drawing.Point(434, 15)
        Me.gbColor.Name = "gbColor"
        Me.gbColor.Size = New System.Drawing.Size(265, 82)
        Me.gbColor.TabIndex = 24
        Me.gbColor.TabStop = False
        '
        'txtStorageFolder
        '
        Me.txtStorageFolder.Location = New System.Drawing.Point(254, 246)
        Me.txtStorageFolder.Name = "txtStorageFolder"
        Me.txtStorageFolder.Size = New System.Drawing.Size(466, 20)
        Me.txtStorageFolder.TabIndex = 25
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 249)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(224, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Folder to store config, pictures and results files"
        '
        'btnLookup
        '
        Me.btnLookup.Location = New System.Drawing.Point(726, 246)
        Me.btnLookup.Name = "btnLookup"
        Me.btnLookup.Size = New System.Drawing.Size(86, 19)
        Me.btnLookup.TabIndex = 27
        Me.btnLookup.Text = "Select Folder"
        Me.btnLookup.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(289, 230)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(214, 13)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "This folder must have read write permissions"
        '
        'frmConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 520)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnLookup)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtStorageFolder)
        Me.Controls.Add(Me.gbColor)
        Me.Controls.Add(Me.nudColorsToUse)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkLogResults)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.nudColorSquares)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudSeconds)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudSquares)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkUseNumbers)
        Me.Controls.Add(Me.chkUseColorsOnly)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "frmConfiguration"
        Me.Text = "frmConfiguration"
        CType(Me.nudSquares, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSeconds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudColorSquares, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudColorsToUse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbColor.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents chkUseColorsOnly As CheckBox
    Friend WithEvents chkUseNumbers As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents nudSquares As NumericUpDown
    Friend WithEvents btnUseColor1 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents nudSeconds As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents nudColorSquares As NumericUpDown
    Friend WithEvents Label4 As Label
    Friend WithEvents dgv1 As DataGridView
    Friend WithEvents Label5 As Label
    Friend WithEvents btnAdd As Button
    Friend WithEvents btnDelete As Button
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents ofd1 As OpenFileDialog
    Friend WithEvents chkLogResults As CheckBox
    Friend WithEvents nudColorsToUse As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents btnUseColor2 As Button
    Friend WithEvents btnUseColor3 As Button
    Friend WithEvents btnUseColor6 As Button
    Friend WithEvents btnUseColor5 As Button
    Friend WithEvents btnUseColor4 As Button
    Friend WithEvents gbColor As GroupBox
    Friend WithEvents txtStorageFolder As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents FBD1 As FolderBrowserDialog
    Friend WithEvents btnLookup As Button
    Friend WithEvents Label8 As Label
End Class
