<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kolangal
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
        Me.btnCompute = New System.Windows.Forms.Button
        Me.hsbRadius1 = New System.Windows.Forms.HScrollBar
        Me.txtRadius1 = New System.Windows.Forms.TextBox
        Me.hsbRadius2 = New System.Windows.Forms.HScrollBar
        Me.txtRadius2 = New System.Windows.Forms.TextBox
        Me.cbxSpeed2 = New System.Windows.Forms.ComboBox
        Me.lblProcSpeed = New System.Windows.Forms.Label
        Me.vsbProcSpeed = New System.Windows.Forms.VScrollBar
        Me.btnPause = New System.Windows.Forms.Button
        Me.txtAngle2 = New System.Windows.Forms.TextBox
        Me.lblSpeed1 = New System.Windows.Forms.Label
        Me.lblSpeedRatio = New System.Windows.Forms.Label
        Me.lblRadius2 = New System.Windows.Forms.Label
        Me.lblRadius1 = New System.Windows.Forms.Label
        Me.txtSpeed1 = New System.Windows.Forms.TextBox
        Me.txtAngle1 = New System.Windows.Forms.TextBox
        Me.txtSpeedRatio = New System.Windows.Forms.TextBox
        Me.btnStop = New System.Windows.Forms.Button
        Me.hsbSpeedRatio = New System.Windows.Forms.HScrollBar
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.pgbConstruct = New System.Windows.Forms.ProgressBar
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblProgress = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.pbxBkGrndDraw1 = New System.Windows.Forms.PictureBox
        Me.tbxTime = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ckbShowRev = New System.Windows.Forms.CheckBox
        Me.hsbShowSpeed = New System.Windows.Forms.HScrollBar
        Me.lblShowSpeed = New System.Windows.Forms.Label
        Me.pbxBkGrndDraw2 = New System.Windows.Forms.PictureBox
        Me.btnLnColor = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.ckbShowObjects = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnAbout = New System.Windows.Forms.Button
        Me.lblPictureBox1 = New System.Windows.Forms.Label
        Me.btnCopyImage = New System.Windows.Forms.Button
        Me.txtLineWidth = New System.Windows.Forms.TextBox
        Me.lblLineWidth = New System.Windows.Forms.Label
        Me.BtnBgColor = New System.Windows.Forms.Button
        Me.ColorDialog2 = New System.Windows.Forms.ColorDialog
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSpeed2 = New System.Windows.Forms.TextBox
        Me.ckbLockSpeed = New System.Windows.Forms.CheckBox
        Me.cmbLockSpeed2 = New System.Windows.Forms.RadioButton
        Me.cmbLockSpeedRatio = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxBkGrndDraw1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxBkGrndDraw2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCompute
        '
        Me.btnCompute.Location = New System.Drawing.Point(12, 581)
        Me.btnCompute.Name = "btnCompute"
        Me.btnCompute.Size = New System.Drawing.Size(75, 23)
        Me.btnCompute.TabIndex = 0
        Me.btnCompute.Text = "Compute"
        Me.btnCompute.UseVisualStyleBackColor = True
        '
        'hsbRadius1
        '
        Me.hsbRadius1.Location = New System.Drawing.Point(12, 262)
        Me.hsbRadius1.Name = "hsbRadius1"
        Me.hsbRadius1.Size = New System.Drawing.Size(140, 19)
        Me.hsbRadius1.TabIndex = 2
        Me.hsbRadius1.Value = 35
        '
        'txtRadius1
        '
        Me.txtRadius1.Location = New System.Drawing.Point(155, 262)
        Me.txtRadius1.Name = "txtRadius1"
        Me.txtRadius1.Size = New System.Drawing.Size(58, 20)
        Me.txtRadius1.TabIndex = 3
        Me.txtRadius1.Text = "35"
        '
        'hsbRadius2
        '
        Me.hsbRadius2.Location = New System.Drawing.Point(12, 334)
        Me.hsbRadius2.Name = "hsbRadius2"
        Me.hsbRadius2.Size = New System.Drawing.Size(140, 19)
        Me.hsbRadius2.TabIndex = 4
        Me.hsbRadius2.Value = 84
        '
        'txtRadius2
        '
        Me.txtRadius2.Location = New System.Drawing.Point(155, 334)
        Me.txtRadius2.Name = "txtRadius2"
        Me.txtRadius2.Size = New System.Drawing.Size(58, 20)
        Me.txtRadius2.TabIndex = 5
        Me.txtRadius2.Text = "84"
        '
        'cbxSpeed2
        '
        Me.cbxSpeed2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSpeed2.FormattingEnabled = True
        Me.cbxSpeed2.Location = New System.Drawing.Point(46, 54)
        Me.cbxSpeed2.Name = "cbxSpeed2"
        Me.cbxSpeed2.Size = New System.Drawing.Size(73, 21)
        Me.cbxSpeed2.TabIndex = 18
        Me.cbxSpeed2.Visible = False
        '
        'lblProcSpeed
        '
        Me.lblProcSpeed.AutoSize = True
        Me.lblProcSpeed.Location = New System.Drawing.Point(631, 98)
        Me.lblProcSpeed.Name = "lblProcSpeed"
        Me.lblProcSpeed.Size = New System.Drawing.Size(45, 26)
        Me.lblProcSpeed.TabIndex = 17
        Me.lblProcSpeed.Text = "Process" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Speed"
        Me.lblProcSpeed.Visible = False
        '
        'vsbProcSpeed
        '
        Me.vsbProcSpeed.Location = New System.Drawing.Point(605, 98)
        Me.vsbProcSpeed.Name = "vsbProcSpeed"
        Me.vsbProcSpeed.Size = New System.Drawing.Size(19, 80)
        Me.vsbProcSpeed.TabIndex = 16
        Me.vsbProcSpeed.Value = 1
        Me.vsbProcSpeed.Visible = False
        '
        'btnPause
        '
        Me.btnPause.Location = New System.Drawing.Point(20, 581)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(75, 23)
        Me.btnPause.TabIndex = 8
        Me.btnPause.Text = "P&ause"
        Me.btnPause.UseVisualStyleBackColor = True
        Me.btnPause.Visible = False
        '
        'txtAngle2
        '
        Me.txtAngle2.Location = New System.Drawing.Point(727, 127)
        Me.txtAngle2.Name = "txtAngle2"
        Me.txtAngle2.Size = New System.Drawing.Size(86, 20)
        Me.txtAngle2.TabIndex = 15
        Me.txtAngle2.Visible = False
        '
        'lblSpeed1
        '
        Me.lblSpeed1.AutoSize = True
        Me.lblSpeed1.Location = New System.Drawing.Point(76, 375)
        Me.lblSpeed1.Name = "lblSpeed1"
        Me.lblSpeed1.Size = New System.Drawing.Size(76, 13)
        Me.lblSpeed1.TabIndex = 14
        Me.lblSpeed1.Text = "Speed of inner"
        '
        'lblSpeedRatio
        '
        Me.lblSpeedRatio.AutoSize = True
        Me.lblSpeedRatio.Location = New System.Drawing.Point(9, 428)
        Me.lblSpeedRatio.Name = "lblSpeedRatio"
        Me.lblSpeedRatio.Size = New System.Drawing.Size(66, 13)
        Me.lblSpeedRatio.TabIndex = 13
        Me.lblSpeedRatio.Text = "Speed Ratio"
        '
        'lblRadius2
        '
        Me.lblRadius2.AutoSize = True
        Me.lblRadius2.Location = New System.Drawing.Point(9, 321)
        Me.lblRadius2.Name = "lblRadius2"
        Me.lblRadius2.Size = New System.Drawing.Size(69, 13)
        Me.lblRadius2.TabIndex = 12
        Me.lblRadius2.Text = "Outer Radius"
        '
        'lblRadius1
        '
        Me.lblRadius1.AutoSize = True
        Me.lblRadius1.Location = New System.Drawing.Point(12, 249)
        Me.lblRadius1.Name = "lblRadius1"
        Me.lblRadius1.Size = New System.Drawing.Size(67, 13)
        Me.lblRadius1.TabIndex = 11
        Me.lblRadius1.Text = "Inner Radius"
        '
        'txtSpeed1
        '
        Me.txtSpeed1.Location = New System.Drawing.Point(12, 372)
        Me.txtSpeed1.Name = "txtSpeed1"
        Me.txtSpeed1.Size = New System.Drawing.Size(58, 20)
        Me.txtSpeed1.TabIndex = 10
        Me.txtSpeed1.Text = "-1"
        '
        'txtAngle1
        '
        Me.txtAngle1.Location = New System.Drawing.Point(727, 96)
        Me.txtAngle1.Name = "txtAngle1"
        Me.txtAngle1.Size = New System.Drawing.Size(90, 20)
        Me.txtAngle1.TabIndex = 8
        Me.txtAngle1.Visible = False
        '
        'txtSpeedRatio
        '
        Me.txtSpeedRatio.Location = New System.Drawing.Point(155, 409)
        Me.txtSpeedRatio.Name = "txtSpeedRatio"
        Me.txtSpeedRatio.Size = New System.Drawing.Size(58, 20)
        Me.txtSpeedRatio.TabIndex = 7
        Me.txtSpeedRatio.Text = "-1.4"
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(117, 581)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(75, 23)
        Me.btnStop.TabIndex = 8
        Me.btnStop.Text = "St&op"
        Me.btnStop.UseVisualStyleBackColor = True
        Me.btnStop.Visible = False
        '
        'hsbSpeedRatio
        '
        Me.hsbSpeedRatio.Location = New System.Drawing.Point(12, 409)
        Me.hsbSpeedRatio.Minimum = -100
        Me.hsbSpeedRatio.Name = "hsbSpeedRatio"
        Me.hsbSpeedRatio.Size = New System.Drawing.Size(140, 19)
        Me.hsbSpeedRatio.TabIndex = 6
        Me.hsbSpeedRatio.Value = -25
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(213, 205)
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'pgbConstruct
        '
        Me.pgbConstruct.Location = New System.Drawing.Point(234, 617)
        Me.pgbConstruct.Name = "pgbConstruct"
        Me.pgbConstruct.Size = New System.Drawing.Size(610, 23)
        Me.pgbConstruct.TabIndex = 19
        Me.pgbConstruct.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(234, 86)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(607, 524)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Location = New System.Drawing.Point(5, 0)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(0, 13)
        Me.lblProgress.TabIndex = 20
        '
        'ColorDialog1
        '
        Me.ColorDialog1.Color = System.Drawing.Color.Maroon
        Me.ColorDialog1.ShowHelp = True
        '
        'pbxBkGrndDraw1
        '
        Me.pbxBkGrndDraw1.Location = New System.Drawing.Point(345, 98)
        Me.pbxBkGrndDraw1.Name = "pbxBkGrndDraw1"
        Me.pbxBkGrndDraw1.Size = New System.Drawing.Size(100, 50)
        Me.pbxBkGrndDraw1.TabIndex = 21
        Me.pbxBkGrndDraw1.TabStop = False
        Me.pbxBkGrndDraw1.Visible = False
        '
        'tbxTime
        '
        Me.tbxTime.Location = New System.Drawing.Point(501, 111)
        Me.tbxTime.Name = "tbxTime"
        Me.tbxTime.Size = New System.Drawing.Size(75, 20)
        Me.tbxTime.TabIndex = 22
        Me.tbxTime.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(465, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "time"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(682, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(682, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Label3"
        Me.Label3.Visible = False
        '
        'ckbShowRev
        '
        Me.ckbShowRev.AutoSize = True
        Me.ckbShowRev.Location = New System.Drawing.Point(148, 6)
        Me.ckbShowRev.Name = "ckbShowRev"
        Me.ckbShowRev.Size = New System.Drawing.Size(15, 14)
        Me.ckbShowRev.TabIndex = 26
        Me.ckbShowRev.UseVisualStyleBackColor = True
        '
        'hsbShowSpeed
        '
        Me.hsbShowSpeed.Enabled = False
        Me.hsbShowSpeed.Location = New System.Drawing.Point(209, 3)
        Me.hsbShowSpeed.Maximum = 5000
        Me.hsbShowSpeed.Minimum = 1
        Me.hsbShowSpeed.Name = "hsbShowSpeed"
        Me.hsbShowSpeed.Size = New System.Drawing.Size(80, 19)
        Me.hsbShowSpeed.TabIndex = 27
        Me.hsbShowSpeed.Value = 1
        Me.hsbShowSpeed.Visible = False
        '
        'lblShowSpeed
        '
        Me.lblShowSpeed.AutoSize = True
        Me.lblShowSpeed.Location = New System.Drawing.Point(292, 7)
        Me.lblShowSpeed.Name = "lblShowSpeed"
        Me.lblShowSpeed.Size = New System.Drawing.Size(68, 13)
        Me.lblShowSpeed.TabIndex = 28
        Me.lblShowSpeed.Text = "Show Speed"
        Me.lblShowSpeed.Visible = False
        '
        'pbxBkGrndDraw2
        '
        Me.pbxBkGrndDraw2.Location = New System.Drawing.Point(29, 81)
        Me.pbxBkGrndDraw2.Name = "pbxBkGrndDraw2"
        Me.pbxBkGrndDraw2.Size = New System.Drawing.Size(100, 50)
        Me.pbxBkGrndDraw2.TabIndex = 29
        Me.pbxBkGrndDraw2.TabStop = False
        Me.pbxBkGrndDraw2.Visible = False
        '
        'btnLnColor
        '
        Me.btnLnColor.Location = New System.Drawing.Point(135, 581)
        Me.btnLnColor.Name = "btnLnColor"
        Me.btnLnColor.Size = New System.Drawing.Size(36, 23)
        Me.btnLnColor.TabIndex = 30
        Me.btnLnColor.Text = "LnCol"
        Me.btnLnColor.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(0, 625)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 13)
        Me.lblStatus.TabIndex = 31
        Me.lblStatus.Visible = False
        '
        'ckbShowObjects
        '
        Me.ckbShowObjects.AutoSize = True
        Me.ckbShowObjects.Location = New System.Drawing.Point(3, 3)
        Me.ckbShowObjects.Name = "ckbShowObjects"
        Me.ckbShowObjects.Size = New System.Drawing.Size(148, 17)
        Me.ckbShowObjects.TabIndex = 32
        Me.ckbShowObjects.Text = "Show objects -  revolving "
        Me.ckbShowObjects.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ckbShowRev)
        Me.Panel1.Controls.Add(Me.ckbShowObjects)
        Me.Panel1.Controls.Add(Me.hsbShowSpeed)
        Me.Panel1.Controls.Add(Me.lblShowSpeed)
        Me.Panel1.Location = New System.Drawing.Point(234, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(369, 26)
        Me.Panel1.TabIndex = 34
        '
        'btnAbout
        '
        Me.btnAbout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbout.Location = New System.Drawing.Point(231, 12)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(75, 23)
        Me.btnAbout.TabIndex = 35
        Me.btnAbout.Text = "About ..."
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'lblPictureBox1
        '
        Me.lblPictureBox1.AutoSize = True
        Me.lblPictureBox1.Location = New System.Drawing.Point(231, 70)
        Me.lblPictureBox1.Name = "lblPictureBox1"
        Me.lblPictureBox1.Size = New System.Drawing.Size(73, 13)
        Me.lblPictureBox1.TabIndex = 36
        Me.lblPictureBox1.Text = "Relative track"
        '
        'btnCopyImage
        '
        Me.btnCopyImage.Location = New System.Drawing.Point(766, 43)
        Me.btnCopyImage.Name = "btnCopyImage"
        Me.btnCopyImage.Size = New System.Drawing.Size(75, 23)
        Me.btnCopyImage.TabIndex = 37
        Me.btnCopyImage.Text = "Copy Image"
        Me.btnCopyImage.UseVisualStyleBackColor = True
        '
        'txtLineWidth
        '
        Me.txtLineWidth.Location = New System.Drawing.Point(177, 581)
        Me.txtLineWidth.Name = "txtLineWidth"
        Me.txtLineWidth.Size = New System.Drawing.Size(51, 20)
        Me.txtLineWidth.TabIndex = 38
        Me.txtLineWidth.Text = "1"
        '
        'lblLineWidth
        '
        Me.lblLineWidth.AutoSize = True
        Me.lblLineWidth.Location = New System.Drawing.Point(173, 604)
        Me.lblLineWidth.Name = "lblLineWidth"
        Me.lblLineWidth.Size = New System.Drawing.Size(55, 13)
        Me.lblLineWidth.TabIndex = 39
        Me.lblLineWidth.Text = "Line width"
        '
        'BtnBgColor
        '
        Me.BtnBgColor.Location = New System.Drawing.Point(93, 581)
        Me.BtnBgColor.Name = "BtnBgColor"
        Me.BtnBgColor.Size = New System.Drawing.Size(36, 23)
        Me.BtnBgColor.TabIndex = 40
        Me.BtnBgColor.Text = "BgCol"
        Me.BtnBgColor.UseVisualStyleBackColor = True
        '
        'ColorDialog2
        '
        Me.ColorDialog2.Color = System.Drawing.Color.White
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(76, 456)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Speed of outer"
        '
        'txtSpeed2
        '
        Me.txtSpeed2.Location = New System.Drawing.Point(12, 453)
        Me.txtSpeed2.Name = "txtSpeed2"
        Me.txtSpeed2.Size = New System.Drawing.Size(58, 20)
        Me.txtSpeed2.TabIndex = 41
        '
        'ckbLockSpeed
        '
        Me.ckbLockSpeed.AutoSize = True
        Me.ckbLockSpeed.Location = New System.Drawing.Point(13, 3)
        Me.ckbLockSpeed.Name = "ckbLockSpeed"
        Me.ckbLockSpeed.Size = New System.Drawing.Size(50, 17)
        Me.ckbLockSpeed.TabIndex = 43
        Me.ckbLockSpeed.Text = "Lock"
        Me.ckbLockSpeed.UseVisualStyleBackColor = True
        '
        'cmbLockSpeed2
        '
        Me.cmbLockSpeed2.AutoSize = True
        Me.cmbLockSpeed2.Checked = True
        Me.cmbLockSpeed2.Enabled = False
        Me.cmbLockSpeed2.Location = New System.Drawing.Point(3, 26)
        Me.cmbLockSpeed2.Name = "cmbLockSpeed2"
        Me.cmbLockSpeed2.Size = New System.Drawing.Size(62, 17)
        Me.cmbLockSpeed2.TabIndex = 44
        Me.cmbLockSpeed2.TabStop = True
        Me.cmbLockSpeed2.Text = "Speed2"
        Me.cmbLockSpeed2.UseVisualStyleBackColor = True
        '
        'cmbLockSpeedRatio
        '
        Me.cmbLockSpeedRatio.AutoSize = True
        Me.cmbLockSpeedRatio.Enabled = False
        Me.cmbLockSpeedRatio.Location = New System.Drawing.Point(99, 26)
        Me.cmbLockSpeedRatio.Name = "cmbLockSpeedRatio"
        Me.cmbLockSpeedRatio.Size = New System.Drawing.Size(84, 17)
        Me.cmbLockSpeedRatio.TabIndex = 45
        Me.cmbLockSpeedRatio.Text = "Speed Ratio"
        Me.cmbLockSpeedRatio.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblProgress)
        Me.Panel2.Controls.Add(Me.ckbLockSpeed)
        Me.Panel2.Controls.Add(Me.cmbLockSpeedRatio)
        Me.Panel2.Controls.Add(Me.cmbLockSpeed2)
        Me.Panel2.Location = New System.Drawing.Point(12, 479)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(192, 48)
        Me.Panel2.TabIndex = 46
        '
        'Kolangal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 652)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSpeed2)
        Me.Controls.Add(Me.BtnBgColor)
        Me.Controls.Add(Me.lblLineWidth)
        Me.Controls.Add(Me.txtLineWidth)
        Me.Controls.Add(Me.btnCopyImage)
        Me.Controls.Add(Me.lblPictureBox1)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnLnColor)
        Me.Controls.Add(Me.pbxBkGrndDraw2)
        Me.Controls.Add(Me.cbxSpeed2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lblProcSpeed)
        Me.Controls.Add(Me.vsbProcSpeed)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbxTime)
        Me.Controls.Add(Me.pbxBkGrndDraw1)
        Me.Controls.Add(Me.txtAngle2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblSpeedRatio)
        Me.Controls.Add(Me.txtAngle1)
        Me.Controls.Add(Me.lblSpeed1)
        Me.Controls.Add(Me.pgbConstruct)
        Me.Controls.Add(Me.btnCompute)
        Me.Controls.Add(Me.txtSpeedRatio)
        Me.Controls.Add(Me.txtSpeed1)
        Me.Controls.Add(Me.hsbSpeedRatio)
        Me.Controls.Add(Me.lblRadius2)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.lblRadius1)
        Me.Controls.Add(Me.hsbRadius1)
        Me.Controls.Add(Me.txtRadius1)
        Me.Controls.Add(Me.hsbRadius2)
        Me.Controls.Add(Me.txtRadius2)
        Me.Controls.Add(Me.btnPause)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "Kolangal"
        Me.Text = "Kolam"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxBkGrndDraw1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxBkGrndDraw2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCompute As System.Windows.Forms.Button
    Friend WithEvents hsbRadius1 As System.Windows.Forms.HScrollBar
    Friend WithEvents txtRadius1 As System.Windows.Forms.TextBox
    Friend WithEvents hsbRadius2 As System.Windows.Forms.HScrollBar
    Friend WithEvents txtRadius2 As System.Windows.Forms.TextBox
    Friend WithEvents hsbSpeedRatio As System.Windows.Forms.HScrollBar
    Friend WithEvents txtSpeedRatio As System.Windows.Forms.TextBox
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents txtAngle1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSpeed1 As System.Windows.Forms.TextBox
    Friend WithEvents lblRadius1 As System.Windows.Forms.Label
    Friend WithEvents lblSpeed1 As System.Windows.Forms.Label
    Friend WithEvents lblSpeedRatio As System.Windows.Forms.Label
    Friend WithEvents lblRadius2 As System.Windows.Forms.Label
    Friend WithEvents txtAngle2 As System.Windows.Forms.TextBox
    Friend WithEvents btnPause As System.Windows.Forms.Button
    Friend WithEvents lblProcSpeed As System.Windows.Forms.Label
    Friend WithEvents vsbProcSpeed As System.Windows.Forms.VScrollBar
    Friend WithEvents cbxSpeed2 As System.Windows.Forms.ComboBox
    Friend WithEvents pgbConstruct As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents pbxBkGrndDraw1 As System.Windows.Forms.PictureBox
    Friend WithEvents tbxTime As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ckbShowRev As System.Windows.Forms.CheckBox
    Friend WithEvents hsbShowSpeed As System.Windows.Forms.HScrollBar
    Friend WithEvents lblShowSpeed As System.Windows.Forms.Label
    Friend WithEvents pbxBkGrndDraw2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnLnColor As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ckbShowObjects As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents lblPictureBox1 As System.Windows.Forms.Label
    Friend WithEvents btnCopyImage As System.Windows.Forms.Button
    Friend WithEvents txtLineWidth As System.Windows.Forms.TextBox
    Friend WithEvents lblLineWidth As System.Windows.Forms.Label
    Friend WithEvents BtnBgColor As System.Windows.Forms.Button
    Friend WithEvents ColorDialog2 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSpeed2 As System.Windows.Forms.TextBox
    Friend WithEvents ckbLockSpeed As System.Windows.Forms.CheckBox
    Friend WithEvents cmbLockSpeed2 As System.Windows.Forms.RadioButton
    Friend WithEvents cmbLockSpeedRatio As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

End Class
