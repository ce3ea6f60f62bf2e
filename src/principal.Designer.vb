<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class principal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(principal))
        Me.box_principal = New System.Windows.Forms.GroupBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmd_pegar = New System.Windows.Forms.Button()
        Me.cmd_cortar = New System.Windows.Forms.Button()
        Me.box_cortar = New System.Windows.Forms.GroupBox()
        Me.TextBoxNumberOfBytesAfterSplit = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextTotal = New System.Windows.Forms.TextBox()
        Me.xSize = New System.Windows.Forms.Label()
        Me.miProgressBar = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonSplitFile = New System.Windows.Forms.Button()
        Me.statusLabel = New System.Windows.Forms.Label()
        Me.LabelSplitFileSize = New System.Windows.Forms.Label()
        Me.ButtonCancelSplit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxSplitFolder = New System.Windows.Forms.TextBox()
        Me.ButtonBrowseSplitFolder = New System.Windows.Forms.Button()
        Me.NumericUpDownNumberOfParts = New System.Windows.Forms.NumericUpDown()
        Me.LabelNumberOfFiles = New System.Windows.Forms.Label()
        Me.ButtonBrowseSplitFile = New System.Windows.Forms.Button()
        Me.TextBoxSplitFileName = New System.Windows.Forms.TextBox()
        Me.TimerMessage = New System.Windows.Forms.Timer(Me.components)
        Me.box_pegar = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.joinProgressBar = New System.Windows.Forms.PictureBox()
        Me.joinStatusLabel = New System.Windows.Forms.Label()
        Me.ButtonCancelJoin = New System.Windows.Forms.Button()
        Me.ButtonJoinFile = New System.Windows.Forms.Button()
        Me.LabelJoinFileName = New System.Windows.Forms.Label()
        Me.LabelJoinNumberOfPieces = New System.Windows.Forms.Label()
        Me.ButtonBrowseJoinFolder = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxJoinFolder = New System.Windows.Forms.TextBox()
        Me.TextBoxJoinFileName = New System.Windows.Forms.TextBox()
        Me.ButtonBrowseJoinFile = New System.Windows.Forms.Button()
        Me.box_principal.SuspendLayout()
        Me.box_cortar.SuspendLayout()
        Me.box_pegar.SuspendLayout()
        Me.SuspendLayout()
        '
        'box_principal
        '
        Me.box_principal.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.box_principal.BackgroundImage = CType(resources.GetObject("box_principal.BackgroundImage"), System.Drawing.Image)
        Me.box_principal.Controls.Add(Me.PictureBox5)
        Me.box_principal.Controls.Add(Me.PictureBox2)
        Me.box_principal.Controls.Add(Me.PictureBox1)
        Me.box_principal.Controls.Add(Me.cmd_pegar)
        Me.box_principal.Controls.Add(Me.cmd_cortar)
        Me.box_principal.Location = New System.Drawing.Point(-2, -7)
        Me.box_principal.Name = "box_principal"
        Me.box_principal.Size = New System.Drawing.Size(331, 285)
        Me.box_principal.TabIndex = 0
        Me.box_principal.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(19, 18)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(290, 45)
        Me.PictureBox5.TabIndex = 6
        Me.PictureBox5.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(14, 94)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(125, 108)
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(14, 247)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(292, 16)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'cmd_pegar
        '
        Me.cmd_pegar.BackColor = System.Drawing.Color.White
        Me.cmd_pegar.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_pegar.Image = CType(resources.GetObject("cmd_pegar.Image"), System.Drawing.Image)
        Me.cmd_pegar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_pegar.Location = New System.Drawing.Point(231, 150)
        Me.cmd_pegar.Name = "cmd_pegar"
        Me.cmd_pegar.Size = New System.Drawing.Size(75, 63)
        Me.cmd_pegar.TabIndex = 3
        Me.cmd_pegar.TabStop = False
        Me.cmd_pegar.Text = "PEGAR"
        Me.cmd_pegar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_pegar.UseVisualStyleBackColor = False
        '
        'cmd_cortar
        '
        Me.cmd_cortar.BackColor = System.Drawing.Color.White
        Me.cmd_cortar.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_cortar.Image = CType(resources.GetObject("cmd_cortar.Image"), System.Drawing.Image)
        Me.cmd_cortar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_cortar.Location = New System.Drawing.Point(157, 77)
        Me.cmd_cortar.Name = "cmd_cortar"
        Me.cmd_cortar.Size = New System.Drawing.Size(75, 63)
        Me.cmd_cortar.TabIndex = 2
        Me.cmd_cortar.TabStop = False
        Me.cmd_cortar.Text = "CORTAR"
        Me.cmd_cortar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_cortar.UseVisualStyleBackColor = False
        '
        'box_cortar
        '
        Me.box_cortar.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.box_cortar.BackgroundImage = CType(resources.GetObject("box_cortar.BackgroundImage"), System.Drawing.Image)
        Me.box_cortar.Controls.Add(Me.TextBoxNumberOfBytesAfterSplit)
        Me.box_cortar.Controls.Add(Me.PictureBox4)
        Me.box_cortar.Controls.Add(Me.Label3)
        Me.box_cortar.Controls.Add(Me.TextTotal)
        Me.box_cortar.Controls.Add(Me.xSize)
        Me.box_cortar.Controls.Add(Me.miProgressBar)
        Me.box_cortar.Controls.Add(Me.Label2)
        Me.box_cortar.Controls.Add(Me.ButtonSplitFile)
        Me.box_cortar.Controls.Add(Me.statusLabel)
        Me.box_cortar.Controls.Add(Me.LabelSplitFileSize)
        Me.box_cortar.Controls.Add(Me.ButtonCancelSplit)
        Me.box_cortar.Controls.Add(Me.Label1)
        Me.box_cortar.Controls.Add(Me.TextBoxSplitFolder)
        Me.box_cortar.Controls.Add(Me.ButtonBrowseSplitFolder)
        Me.box_cortar.Controls.Add(Me.NumericUpDownNumberOfParts)
        Me.box_cortar.Controls.Add(Me.LabelNumberOfFiles)
        Me.box_cortar.Controls.Add(Me.ButtonBrowseSplitFile)
        Me.box_cortar.Controls.Add(Me.TextBoxSplitFileName)
        Me.box_cortar.Location = New System.Drawing.Point(-2, 370)
        Me.box_cortar.Name = "box_cortar"
        Me.box_cortar.Size = New System.Drawing.Size(331, 285)
        Me.box_cortar.TabIndex = 1
        Me.box_cortar.TabStop = False
        '
        'TextBoxNumberOfBytesAfterSplit
        '
        Me.TextBoxNumberOfBytesAfterSplit.Location = New System.Drawing.Point(127, 275)
        Me.TextBoxNumberOfBytesAfterSplit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxNumberOfBytesAfterSplit.MaxLength = 14
        Me.TextBoxNumberOfBytesAfterSplit.Name = "TextBoxNumberOfBytesAfterSplit"
        Me.TextBoxNumberOfBytesAfterSplit.Size = New System.Drawing.Size(76, 20)
        Me.TextBoxNumberOfBytesAfterSplit.TabIndex = 26
        Me.TextBoxNumberOfBytesAfterSplit.TabStop = False
        Me.TextBoxNumberOfBytesAfterSplit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxNumberOfBytesAfterSplit.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(14, 140)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(125, 108)
        Me.PictureBox4.TabIndex = 25
        Me.PictureBox4.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(11, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Archivo a cortar: "
        '
        'TextTotal
        '
        Me.TextTotal.Location = New System.Drawing.Point(8, 275)
        Me.TextTotal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextTotal.MaxLength = 14
        Me.TextTotal.Name = "TextTotal"
        Me.TextTotal.Size = New System.Drawing.Size(76, 20)
        Me.TextTotal.TabIndex = 23
        Me.TextTotal.TabStop = False
        Me.TextTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextTotal.Visible = False
        '
        'xSize
        '
        Me.xSize.BackColor = System.Drawing.Color.Black
        Me.xSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.xSize.ForeColor = System.Drawing.Color.Yellow
        Me.xSize.Location = New System.Drawing.Point(235, 68)
        Me.xSize.Name = "xSize"
        Me.xSize.Size = New System.Drawing.Size(79, 20)
        Me.xSize.TabIndex = 22
        Me.xSize.Text = "0"
        Me.xSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'miProgressBar
        '
        Me.miProgressBar.BackColor = System.Drawing.Color.Red
        Me.miProgressBar.BackgroundImage = CType(resources.GetObject("miProgressBar.BackgroundImage"), System.Drawing.Image)
        Me.miProgressBar.Location = New System.Drawing.Point(7, 257)
        Me.miProgressBar.Name = "miProgressBar"
        Me.miProgressBar.Size = New System.Drawing.Size(20, 17)
        Me.miProgressBar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.miProgressBar.TabIndex = 21
        Me.miProgressBar.TabStop = False
        Me.miProgressBar.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(11, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Destino:"
        '
        'ButtonSplitFile
        '
        Me.ButtonSplitFile.BackColor = System.Drawing.Color.White
        Me.ButtonSplitFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ButtonSplitFile.Image = CType(resources.GetObject("ButtonSplitFile.Image"), System.Drawing.Image)
        Me.ButtonSplitFile.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSplitFile.Location = New System.Drawing.Point(256, 194)
        Me.ButtonSplitFile.Name = "ButtonSplitFile"
        Me.ButtonSplitFile.Size = New System.Drawing.Size(69, 53)
        Me.ButtonSplitFile.TabIndex = 19
        Me.ButtonSplitFile.TabStop = False
        Me.ButtonSplitFile.Text = "CORTAR"
        Me.ButtonSplitFile.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonSplitFile.UseVisualStyleBackColor = False
        '
        'statusLabel
        '
        Me.statusLabel.BackColor = System.Drawing.Color.White
        Me.statusLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.statusLabel.Location = New System.Drawing.Point(7, 257)
        Me.statusLabel.Name = "statusLabel"
        Me.statusLabel.Size = New System.Drawing.Size(319, 17)
        Me.statusLabel.TabIndex = 18
        Me.statusLabel.Text = "www.fileaxe.example"
        Me.statusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSplitFileSize
        '
        Me.LabelSplitFileSize.AutoSize = True
        Me.LabelSplitFileSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelSplitFileSize.ForeColor = System.Drawing.Color.Yellow
        Me.LabelSplitFileSize.Location = New System.Drawing.Point(11, 51)
        Me.LabelSplitFileSize.Name = "LabelSplitFileSize"
        Me.LabelSplitFileSize.Size = New System.Drawing.Size(52, 13)
        Me.LabelSplitFileSize.TabIndex = 17
        Me.LabelSplitFileSize.Text = "File Size: "
        Me.LabelSplitFileSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonCancelSplit
        '
        Me.ButtonCancelSplit.Enabled = False
        Me.ButtonCancelSplit.Image = CType(resources.GetObject("ButtonCancelSplit.Image"), System.Drawing.Image)
        Me.ButtonCancelSplit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonCancelSplit.Location = New System.Drawing.Point(173, 194)
        Me.ButtonCancelSplit.Name = "ButtonCancelSplit"
        Me.ButtonCancelSplit.Size = New System.Drawing.Size(69, 53)
        Me.ButtonCancelSplit.TabIndex = 16
        Me.ButtonCancelSplit.TabStop = False
        Me.ButtonCancelSplit.Text = "Cancelar"
        Me.ButtonCancelSplit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonCancelSplit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(197, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "C/U: "
        '
        'TextBoxSplitFolder
        '
        Me.TextBoxSplitFolder.BackColor = System.Drawing.Color.Black
        Me.TextBoxSplitFolder.ForeColor = System.Drawing.Color.Lime
        Me.TextBoxSplitFolder.Location = New System.Drawing.Point(8, 111)
        Me.TextBoxSplitFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxSplitFolder.MaxLength = 1000
        Me.TextBoxSplitFolder.Name = "TextBoxSplitFolder"
        Me.TextBoxSplitFolder.ReadOnly = True
        Me.TextBoxSplitFolder.Size = New System.Drawing.Size(272, 20)
        Me.TextBoxSplitFolder.TabIndex = 12
        Me.TextBoxSplitFolder.TabStop = False
        '
        'ButtonBrowseSplitFolder
        '
        Me.ButtonBrowseSplitFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBrowseSplitFolder.Location = New System.Drawing.Point(285, 108)
        Me.ButtonBrowseSplitFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonBrowseSplitFolder.Name = "ButtonBrowseSplitFolder"
        Me.ButtonBrowseSplitFolder.Size = New System.Drawing.Size(41, 26)
        Me.ButtonBrowseSplitFolder.TabIndex = 11
        Me.ButtonBrowseSplitFolder.TabStop = False
        Me.ButtonBrowseSplitFolder.Text = "..."
        Me.ButtonBrowseSplitFolder.UseVisualStyleBackColor = True
        '
        'NumericUpDownNumberOfParts
        '
        Me.NumericUpDownNumberOfParts.Location = New System.Drawing.Point(144, 68)
        Me.NumericUpDownNumberOfParts.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDownNumberOfParts.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDownNumberOfParts.Name = "NumericUpDownNumberOfParts"
        Me.NumericUpDownNumberOfParts.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDownNumberOfParts.TabIndex = 9
        Me.NumericUpDownNumberOfParts.TabStop = False
        Me.NumericUpDownNumberOfParts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownNumberOfParts.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'LabelNumberOfFiles
        '
        Me.LabelNumberOfFiles.AutoSize = True
        Me.LabelNumberOfFiles.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelNumberOfFiles.ForeColor = System.Drawing.Color.White
        Me.LabelNumberOfFiles.Location = New System.Drawing.Point(41, 72)
        Me.LabelNumberOfFiles.Name = "LabelNumberOfFiles"
        Me.LabelNumberOfFiles.Size = New System.Drawing.Size(97, 13)
        Me.LabelNumberOfFiles.TabIndex = 10
        Me.LabelNumberOfFiles.Text = "Numero de partes: "
        '
        'ButtonBrowseSplitFile
        '
        Me.ButtonBrowseSplitFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBrowseSplitFile.Location = New System.Drawing.Point(285, 24)
        Me.ButtonBrowseSplitFile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonBrowseSplitFile.Name = "ButtonBrowseSplitFile"
        Me.ButtonBrowseSplitFile.Size = New System.Drawing.Size(41, 26)
        Me.ButtonBrowseSplitFile.TabIndex = 3
        Me.ButtonBrowseSplitFile.TabStop = False
        Me.ButtonBrowseSplitFile.Text = "..."
        Me.ButtonBrowseSplitFile.UseVisualStyleBackColor = True
        '
        'TextBoxSplitFileName
        '
        Me.TextBoxSplitFileName.BackColor = System.Drawing.Color.Black
        Me.TextBoxSplitFileName.ForeColor = System.Drawing.Color.Lime
        Me.TextBoxSplitFileName.Location = New System.Drawing.Point(8, 27)
        Me.TextBoxSplitFileName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxSplitFileName.MaxLength = 1000
        Me.TextBoxSplitFileName.Name = "TextBoxSplitFileName"
        Me.TextBoxSplitFileName.ReadOnly = True
        Me.TextBoxSplitFileName.Size = New System.Drawing.Size(272, 20)
        Me.TextBoxSplitFileName.TabIndex = 2
        Me.TextBoxSplitFileName.TabStop = False
        '
        'TimerMessage
        '
        Me.TimerMessage.Interval = 10000
        '
        'box_pegar
        '
        Me.box_pegar.BackgroundImage = CType(resources.GetObject("box_pegar.BackgroundImage"), System.Drawing.Image)
        Me.box_pegar.Controls.Add(Me.PictureBox3)
        Me.box_pegar.Controls.Add(Me.joinProgressBar)
        Me.box_pegar.Controls.Add(Me.joinStatusLabel)
        Me.box_pegar.Controls.Add(Me.ButtonCancelJoin)
        Me.box_pegar.Controls.Add(Me.ButtonJoinFile)
        Me.box_pegar.Controls.Add(Me.LabelJoinFileName)
        Me.box_pegar.Controls.Add(Me.LabelJoinNumberOfPieces)
        Me.box_pegar.Controls.Add(Me.ButtonBrowseJoinFolder)
        Me.box_pegar.Controls.Add(Me.Label5)
        Me.box_pegar.Controls.Add(Me.Label4)
        Me.box_pegar.Controls.Add(Me.TextBoxJoinFolder)
        Me.box_pegar.Controls.Add(Me.TextBoxJoinFileName)
        Me.box_pegar.Controls.Add(Me.ButtonBrowseJoinFile)
        Me.box_pegar.ForeColor = System.Drawing.Color.Black
        Me.box_pegar.Location = New System.Drawing.Point(-2, 700)
        Me.box_pegar.Name = "box_pegar"
        Me.box_pegar.Size = New System.Drawing.Size(331, 285)
        Me.box_pegar.TabIndex = 3
        Me.box_pegar.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(14, 140)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(125, 108)
        Me.PictureBox3.TabIndex = 35
        Me.PictureBox3.TabStop = False
        '
        'joinProgressBar
        '
        Me.joinProgressBar.BackColor = System.Drawing.Color.Red
        Me.joinProgressBar.BackgroundImage = CType(resources.GetObject("joinProgressBar.BackgroundImage"), System.Drawing.Image)
        Me.joinProgressBar.Location = New System.Drawing.Point(7, 257)
        Me.joinProgressBar.Name = "joinProgressBar"
        Me.joinProgressBar.Size = New System.Drawing.Size(20, 17)
        Me.joinProgressBar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.joinProgressBar.TabIndex = 33
        Me.joinProgressBar.TabStop = False
        Me.joinProgressBar.Visible = False
        '
        'joinStatusLabel
        '
        Me.joinStatusLabel.BackColor = System.Drawing.Color.White
        Me.joinStatusLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.joinStatusLabel.Location = New System.Drawing.Point(7, 257)
        Me.joinStatusLabel.Name = "joinStatusLabel"
        Me.joinStatusLabel.Size = New System.Drawing.Size(319, 17)
        Me.joinStatusLabel.TabIndex = 34
        Me.joinStatusLabel.Text = "www.fileaxe.example"
        Me.joinStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonCancelJoin
        '
        Me.ButtonCancelJoin.Image = CType(resources.GetObject("ButtonCancelJoin.Image"), System.Drawing.Image)
        Me.ButtonCancelJoin.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonCancelJoin.Location = New System.Drawing.Point(173, 194)
        Me.ButtonCancelJoin.Name = "ButtonCancelJoin"
        Me.ButtonCancelJoin.Size = New System.Drawing.Size(69, 53)
        Me.ButtonCancelJoin.TabIndex = 31
        Me.ButtonCancelJoin.Text = "Cancelar"
        Me.ButtonCancelJoin.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonCancelJoin.UseVisualStyleBackColor = True
        '
        'ButtonJoinFile
        '
        Me.ButtonJoinFile.Image = CType(resources.GetObject("ButtonJoinFile.Image"), System.Drawing.Image)
        Me.ButtonJoinFile.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonJoinFile.Location = New System.Drawing.Point(256, 194)
        Me.ButtonJoinFile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonJoinFile.Name = "ButtonJoinFile"
        Me.ButtonJoinFile.Size = New System.Drawing.Size(69, 53)
        Me.ButtonJoinFile.TabIndex = 32
        Me.ButtonJoinFile.Text = "PEGAR"
        Me.ButtonJoinFile.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonJoinFile.UseVisualStyleBackColor = True
        '
        'LabelJoinFileName
        '
        Me.LabelJoinFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelJoinFileName.ForeColor = System.Drawing.Color.Yellow
        Me.LabelJoinFileName.Location = New System.Drawing.Point(11, 51)
        Me.LabelJoinFileName.Name = "LabelJoinFileName"
        Me.LabelJoinFileName.Size = New System.Drawing.Size(267, 15)
        Me.LabelJoinFileName.TabIndex = 29
        Me.LabelJoinFileName.Text = "File Name:"
        '
        'LabelJoinNumberOfPieces
        '
        Me.LabelJoinNumberOfPieces.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelJoinNumberOfPieces.ForeColor = System.Drawing.Color.Yellow
        Me.LabelJoinNumberOfPieces.Location = New System.Drawing.Point(11, 70)
        Me.LabelJoinNumberOfPieces.Name = "LabelJoinNumberOfPieces"
        Me.LabelJoinNumberOfPieces.Size = New System.Drawing.Size(156, 15)
        Me.LabelJoinNumberOfPieces.TabIndex = 28
        Me.LabelJoinNumberOfPieces.Text = "Numero de partes:"
        '
        'ButtonBrowseJoinFolder
        '
        Me.ButtonBrowseJoinFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBrowseJoinFolder.ForeColor = System.Drawing.Color.Black
        Me.ButtonBrowseJoinFolder.Location = New System.Drawing.Point(285, 105)
        Me.ButtonBrowseJoinFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonBrowseJoinFolder.Name = "ButtonBrowseJoinFolder"
        Me.ButtonBrowseJoinFolder.Size = New System.Drawing.Size(41, 26)
        Me.ButtonBrowseJoinFolder.TabIndex = 27
        Me.ButtonBrowseJoinFolder.Text = "..."
        Me.ButtonBrowseJoinFolder.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(11, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Destino:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(11, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Archivo a pegar: "
        '
        'TextBoxJoinFolder
        '
        Me.TextBoxJoinFolder.BackColor = System.Drawing.Color.Black
        Me.TextBoxJoinFolder.ForeColor = System.Drawing.Color.Lime
        Me.TextBoxJoinFolder.Location = New System.Drawing.Point(8, 109)
        Me.TextBoxJoinFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxJoinFolder.MaxLength = 1000
        Me.TextBoxJoinFolder.Name = "TextBoxJoinFolder"
        Me.TextBoxJoinFolder.ReadOnly = True
        Me.TextBoxJoinFolder.Size = New System.Drawing.Size(272, 20)
        Me.TextBoxJoinFolder.TabIndex = 6
        '
        'TextBoxJoinFileName
        '
        Me.TextBoxJoinFileName.BackColor = System.Drawing.Color.Black
        Me.TextBoxJoinFileName.ForeColor = System.Drawing.Color.Lime
        Me.TextBoxJoinFileName.Location = New System.Drawing.Point(8, 27)
        Me.TextBoxJoinFileName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxJoinFileName.MaxLength = 1000
        Me.TextBoxJoinFileName.Name = "TextBoxJoinFileName"
        Me.TextBoxJoinFileName.ReadOnly = True
        Me.TextBoxJoinFileName.Size = New System.Drawing.Size(272, 20)
        Me.TextBoxJoinFileName.TabIndex = 5
        '
        'ButtonBrowseJoinFile
        '
        Me.ButtonBrowseJoinFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBrowseJoinFile.ForeColor = System.Drawing.Color.Black
        Me.ButtonBrowseJoinFile.Location = New System.Drawing.Point(285, 24)
        Me.ButtonBrowseJoinFile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonBrowseJoinFile.Name = "ButtonBrowseJoinFile"
        Me.ButtonBrowseJoinFile.Size = New System.Drawing.Size(41, 26)
        Me.ButtonBrowseJoinFile.TabIndex = 4
        Me.ButtonBrowseJoinFile.Text = "..."
        Me.ButtonBrowseJoinFile.UseVisualStyleBackColor = True
        '
        'principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(326, 273)
        Me.Controls.Add(Me.box_pegar)
        Me.Controls.Add(Me.box_cortar)
        Me.Controls.Add(Me.box_principal)
        Me.MaximizeBox = False
        Me.Name = "principal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hacha v4.0 .net"
        Me.box_principal.ResumeLayout(False)
        Me.box_cortar.ResumeLayout(False)
        Me.box_cortar.PerformLayout()
        Me.box_pegar.ResumeLayout(False)
        Me.box_pegar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents box_principal As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_cortar As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmd_pegar As System.Windows.Forms.Button
    Friend WithEvents box_cortar As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDownNumberOfParts As System.Windows.Forms.NumericUpDown
    Private WithEvents LabelNumberOfFiles As System.Windows.Forms.Label
    Private WithEvents ButtonBrowseSplitFile As System.Windows.Forms.Button
    Private WithEvents TextBoxSplitFileName As System.Windows.Forms.TextBox
    Private WithEvents ButtonCancelSplit As System.Windows.Forms.Button
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents TextBoxSplitFolder As System.Windows.Forms.TextBox
    Private WithEvents ButtonBrowseSplitFolder As System.Windows.Forms.Button
    Private WithEvents LabelSplitFileSize As System.Windows.Forms.Label
    Friend WithEvents statusLabel As System.Windows.Forms.Label
    Friend WithEvents TimerMessage As System.Windows.Forms.Timer
    Friend WithEvents ButtonSplitFile As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents miProgressBar As System.Windows.Forms.PictureBox
    Friend WithEvents xSize As System.Windows.Forms.Label
    Private WithEvents TextTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents box_pegar As System.Windows.Forms.GroupBox
    Private WithEvents TextBoxJoinFolder As System.Windows.Forms.TextBox
    Private WithEvents TextBoxJoinFileName As System.Windows.Forms.TextBox
    Private WithEvents ButtonBrowseJoinFile As System.Windows.Forms.Button
    Private WithEvents LabelJoinFileName As System.Windows.Forms.Label
    Private WithEvents LabelJoinNumberOfPieces As System.Windows.Forms.Label
    Private WithEvents ButtonBrowseJoinFolder As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents joinStatusLabel As System.Windows.Forms.Label
    Friend WithEvents joinProgressBar As System.Windows.Forms.PictureBox
    Private WithEvents ButtonCancelJoin As System.Windows.Forms.Button
    Private WithEvents ButtonJoinFile As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Private WithEvents TextBoxNumberOfBytesAfterSplit As System.Windows.Forms.TextBox
End Class
