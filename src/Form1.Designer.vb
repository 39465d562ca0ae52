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
        Me.btnOpenScanner = New System.Windows.Forms.Button
        Me.btnSetParameters = New System.Windows.Forms.Button
        Me.btnStartScan = New System.Windows.Forms.Button
        Me.btnCloseScanner = New System.Windows.Forms.Button
        Me.btnISFBAttached = New System.Windows.Forms.Button
        Me.btnStopScan = New System.Windows.Forms.Button
        Me.btnShowScannerSetup = New System.Windows.Forms.Button
        Me.btnSelectScanner = New System.Windows.Forms.Button
        Me.gboxSelect = New System.Windows.Forms.GroupBox
        Me.lboxLanguages = New System.Windows.Forms.ListBox
        Me.lblLanguages = New System.Windows.Forms.Label
        Me.lblSelectScanner = New System.Windows.Forms.Label
        Me.lboxScanners = New System.Windows.Forms.ListBox
        Me.gboxOpen = New System.Windows.Forms.GroupBox
        Me.txtProfile = New System.Windows.Forms.TextBox
        Me.lblProfile = New System.Windows.Forms.Label
        Me.lblFileName = New System.Windows.Forms.Label
        Me.txtFilePathName = New System.Windows.Forms.TextBox
        Me.lblFilePathName = New System.Windows.Forms.Label
        Me.txtFileNumber = New System.Windows.Forms.TextBox
        Me.lblFileNumber = New System.Windows.Forms.Label
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.gboxParameters = New System.Windows.Forms.GroupBox
        Me.cbxScan1Page = New System.Windows.Forms.CheckBox
        Me.lboxImageRotation = New System.Windows.Forms.ListBox
        Me.lblImageRotation = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.lblBlankImageDeletionPercent = New System.Windows.Forms.Label
        Me.lboxBlankImageDeletion = New System.Windows.Forms.ListBox
        Me.lblBlankImageDeletion = New System.Windows.Forms.Label
        Me.lboxSharpen = New System.Windows.Forms.ListBox
        Me.lblSharpen = New System.Windows.Forms.Label
        Me.lboxJPEGQuality = New System.Windows.Forms.ListBox
        Me.lblJPEGQuality = New System.Windows.Forms.Label
        Me.lboxCompressionType = New System.Windows.Forms.ListBox
        Me.lblCompressionType = New System.Windows.Forms.Label
        Me.lblDPIResolution = New System.Windows.Forms.Label
        Me.lboxDPIResolution = New System.Windows.Forms.ListBox
        Me.cbxShowUI = New System.Windows.Forms.CheckBox
        Me.lboxDocumentType = New System.Windows.Forms.ListBox
        Me.lblDocumentType = New System.Windows.Forms.Label
        Me.lboxScanAs = New System.Windows.Forms.ListBox
        Me.lblScanAs = New System.Windows.Forms.Label
        Me.lboxPaperSource = New System.Windows.Forms.ListBox
        Me.lblPaperSource = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnStartUDDSCal = New System.Windows.Forms.Button
        Me.btnCheckUDDSCal = New System.Windows.Forms.Button
        Me.GroupBoxUDDS = New System.Windows.Forms.GroupBox
        Me.GroupBoxUDDSStatus = New System.Windows.Forms.GroupBox
        Me.TextBoxUDDSStatus = New System.Windows.Forms.TextBox
        Me.gboxSelect.SuspendLayout()
        Me.gboxOpen.SuspendLayout()
        Me.gboxParameters.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxUDDS.SuspendLayout()
        Me.GroupBoxUDDSStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOpenScanner
        '
        Me.btnOpenScanner.Enabled = False
        Me.btnOpenScanner.Location = New System.Drawing.Point(23, 72)
        Me.btnOpenScanner.Name = "btnOpenScanner"
        Me.btnOpenScanner.Size = New System.Drawing.Size(114, 23)
        Me.btnOpenScanner.TabIndex = 0
        Me.btnOpenScanner.Text = "Open Scanner"
        Me.btnOpenScanner.UseVisualStyleBackColor = True
        '
        'btnSetParameters
        '
        Me.btnSetParameters.Enabled = False
        Me.btnSetParameters.Location = New System.Drawing.Point(23, 122)
        Me.btnSetParameters.Name = "btnSetParameters"
        Me.btnSetParameters.Size = New System.Drawing.Size(114, 23)
        Me.btnSetParameters.TabIndex = 1
        Me.btnSetParameters.Text = "Set Parameters"
        Me.btnSetParameters.UseVisualStyleBackColor = True
        '
        'btnStartScan
        '
        Me.btnStartScan.Enabled = False
        Me.btnStartScan.Location = New System.Drawing.Point(23, 272)
        Me.btnStartScan.Name = "btnStartScan"
        Me.btnStartScan.Size = New System.Drawing.Size(114, 23)
        Me.btnStartScan.TabIndex = 2
        Me.btnStartScan.Text = "Start Scan"
        Me.btnStartScan.UseVisualStyleBackColor = True
        '
        'btnCloseScanner
        '
        Me.btnCloseScanner.Enabled = False
        Me.btnCloseScanner.Location = New System.Drawing.Point(23, 559)
        Me.btnCloseScanner.Name = "btnCloseScanner"
        Me.btnCloseScanner.Size = New System.Drawing.Size(114, 23)
        Me.btnCloseScanner.TabIndex = 3
        Me.btnCloseScanner.Text = "Close Scanner"
        Me.btnCloseScanner.UseVisualStyleBackColor = True
        '
        'btnISFBAttached
        '
        Me.btnISFBAttached.Enabled = False
        Me.btnISFBAttached.Location = New System.Drawing.Point(23, 172)
        Me.btnISFBAttached.Name = "btnISFBAttached"
        Me.btnISFBAttached.Size = New System.Drawing.Size(114, 23)
        Me.btnISFBAttached.TabIndex = 4
        Me.btnISFBAttached.Text = "IS FB Attached"
        Me.btnISFBAttached.UseVisualStyleBackColor = True
        '
        'btnStopScan
        '
        Me.btnStopScan.Enabled = False
        Me.btnStopScan.Location = New System.Drawing.Point(23, 322)
        Me.btnStopScan.Name = "btnStopScan"
        Me.btnStopScan.Size = New System.Drawing.Size(114, 23)
        Me.btnStopScan.TabIndex = 5
        Me.btnStopScan.Text = "Stop Scan"
        Me.btnStopScan.UseVisualStyleBackColor = True
        '
        'btnShowScannerSetup
        '
        Me.btnShowScannerSetup.Enabled = False
        Me.btnShowScannerSetup.Location = New System.Drawing.Point(23, 222)
        Me.btnShowScannerSetup.Name = "btnShowScannerSetup"
        Me.btnShowScannerSetup.Size = New System.Drawing.Size(114, 23)
        Me.btnShowScannerSetup.TabIndex = 7
        Me.btnShowScannerSetup.Text = "ShowScannerSetup"
        Me.btnShowScannerSetup.UseVisualStyleBackColor = True
        '
        'btnSelectScanner
        '
        Me.btnSelectScanner.Location = New System.Drawing.Point(23, 22)
        Me.btnSelectScanner.Name = "btnSelectScanner"
        Me.btnSelectScanner.Size = New System.Drawing.Size(114, 23)
        Me.btnSelectScanner.TabIndex = 10
        Me.btnSelectScanner.Text = "Select Scanner"
        Me.btnSelectScanner.UseVisualStyleBackColor = True
        '
        'gboxSelect
        '
        Me.gboxSelect.Controls.Add(Me.lboxLanguages)
        Me.gboxSelect.Controls.Add(Me.lblLanguages)
        Me.gboxSelect.Controls.Add(Me.lblSelectScanner)
        Me.gboxSelect.Controls.Add(Me.lboxScanners)
        Me.gboxSelect.Location = New System.Drawing.Point(156, 22)
        Me.gboxSelect.Name = "gboxSelect"
        Me.gboxSelect.Size = New System.Drawing.Size(205, 414)
        Me.gboxSelect.TabIndex = 29
        Me.gboxSelect.TabStop = False
        Me.gboxSelect.Text = "Select"
        '
        'lboxLanguages
        '
        Me.lboxLanguages.FormattingEnabled = True
        Me.lboxLanguages.Items.AddRange(New Object() {"English_USA", "Chinese_Simplified", "Chinese_Traditional"})
        Me.lboxLanguages.Location = New System.Drawing.Point(19, 42)
        Me.lboxLanguages.Name = "lboxLanguages"
        Me.lboxLanguages.Size = New System.Drawing.Size(167, 108)
        Me.lboxLanguages.TabIndex = 16
        '
        'lblLanguages
        '
        Me.lblLanguages.AutoSize = True
        Me.lblLanguages.Location = New System.Drawing.Point(15, 24)
        Me.lblLanguages.Name = "lblLanguages"
        Me.lblLanguages.Size = New System.Drawing.Size(96, 13)
        Me.lblLanguages.TabIndex = 15
        Me.lblLanguages.Text = "Select a language:"
        '
        'lblSelectScanner
        '
        Me.lblSelectScanner.AutoSize = True
        Me.lblSelectScanner.Enabled = False
        Me.lblSelectScanner.Location = New System.Drawing.Point(15, 179)
        Me.lblSelectScanner.Name = "lblSelectScanner"
        Me.lblSelectScanner.Size = New System.Drawing.Size(146, 13)
        Me.lblSelectScanner.TabIndex = 14
        Me.lblSelectScanner.Text = "Select a scanner from the list:"
        '
        'lboxScanners
        '
        Me.lboxScanners.Enabled = False
        Me.lboxScanners.FormattingEnabled = True
        Me.lboxScanners.Location = New System.Drawing.Point(19, 198)
        Me.lboxScanners.Name = "lboxScanners"
        Me.lboxScanners.Size = New System.Drawing.Size(167, 186)
        Me.lboxScanners.TabIndex = 13
        '
        'gboxOpen
        '
        Me.gboxOpen.Controls.Add(Me.txtProfile)
        Me.gboxOpen.Controls.Add(Me.lblProfile)
        Me.gboxOpen.Controls.Add(Me.lblFileName)
        Me.gboxOpen.Controls.Add(Me.txtFilePathName)
        Me.gboxOpen.Controls.Add(Me.lblFilePathName)
        Me.gboxOpen.Controls.Add(Me.txtFileNumber)
        Me.gboxOpen.Controls.Add(Me.lblFileNumber)
        Me.gboxOpen.Controls.Add(Me.txtFileName)
        Me.gboxOpen.Enabled = False
        Me.gboxOpen.Location = New System.Drawing.Point(367, 22)
        Me.gboxOpen.Name = "gboxOpen"
        Me.gboxOpen.Size = New System.Drawing.Size(205, 414)
        Me.gboxOpen.TabIndex = 30
        Me.gboxOpen.TabStop = False
        Me.gboxOpen.Text = "Open"
        '
        'txtProfile
        '
        Me.txtProfile.Location = New System.Drawing.Point(19, 219)
        Me.txtProfile.Name = "txtProfile"
        Me.txtProfile.Size = New System.Drawing.Size(131, 20)
        Me.txtProfile.TabIndex = 29
        Me.txtProfile.Text = "1"
        '
        'lblProfile
        '
        Me.lblProfile.AutoSize = True
        Me.lblProfile.Location = New System.Drawing.Point(15, 199)
        Me.lblProfile.Name = "lblProfile"
        Me.lblProfile.Size = New System.Drawing.Size(98, 13)
        Me.lblProfile.TabIndex = 28
        Me.lblProfile.Text = "Set Profile Number:"
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = True
        Me.lblFileName.Location = New System.Drawing.Point(15, 24)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(76, 13)
        Me.lblFileName.TabIndex = 27
        Me.lblFileName.Text = "Set File Name:"
        '
        'txtFilePathName
        '
        Me.txtFilePathName.Location = New System.Drawing.Point(19, 155)
        Me.txtFilePathName.Name = "txtFilePathName"
        Me.txtFilePathName.Size = New System.Drawing.Size(135, 20)
        Me.txtFilePathName.TabIndex = 26
        Me.txtFilePathName.Text = "C:\Twain"
        '
        'lblFilePathName
        '
        Me.lblFilePathName.AutoSize = True
        Me.lblFilePathName.Location = New System.Drawing.Point(15, 138)
        Me.lblFilePathName.Name = "lblFilePathName"
        Me.lblFilePathName.Size = New System.Drawing.Size(101, 13)
        Me.lblFilePathName.TabIndex = 25
        Me.lblFilePathName.Text = "Set File Path Name:"
        '
        'txtFileNumber
        '
        Me.txtFileNumber.Location = New System.Drawing.Point(19, 98)
        Me.txtFileNumber.Name = "txtFileNumber"
        Me.txtFileNumber.Size = New System.Drawing.Size(135, 20)
        Me.txtFileNumber.TabIndex = 24
        Me.txtFileNumber.Text = "0"
        '
        'lblFileNumber
        '
        Me.lblFileNumber.AutoSize = True
        Me.lblFileNumber.Location = New System.Drawing.Point(15, 81)
        Me.lblFileNumber.Name = "lblFileNumber"
        Me.lblFileNumber.Size = New System.Drawing.Size(85, 13)
        Me.lblFileNumber.TabIndex = 23
        Me.lblFileNumber.Text = "Set File Number:"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(19, 42)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(135, 20)
        Me.txtFileName.TabIndex = 22
        Me.txtFileName.Text = "img"
        '
        'gboxParameters
        '
        Me.gboxParameters.Controls.Add(Me.cbxScan1Page)
        Me.gboxParameters.Controls.Add(Me.lboxImageRotation)
        Me.gboxParameters.Controls.Add(Me.lblImageRotation)
        Me.gboxParameters.Controls.Add(Me.NumericUpDown1)
        Me.gboxParameters.Controls.Add(Me.lblBlankImageDeletionPercent)
        Me.gboxParameters.Controls.Add(Me.lboxBlankImageDeletion)
        Me.gboxParameters.Controls.Add(Me.lblBlankImageDeletion)
        Me.gboxParameters.Controls.Add(Me.lboxSharpen)
        Me.gboxParameters.Controls.Add(Me.lblSharpen)
        Me.gboxParameters.Controls.Add(Me.lboxJPEGQuality)
        Me.gboxParameters.Controls.Add(Me.lblJPEGQuality)
        Me.gboxParameters.Controls.Add(Me.lboxCompressionType)
        Me.gboxParameters.Controls.Add(Me.lblCompressionType)
        Me.gboxParameters.Controls.Add(Me.lblDPIResolution)
        Me.gboxParameters.Controls.Add(Me.lboxDPIResolution)
        Me.gboxParameters.Controls.Add(Me.cbxShowUI)
        Me.gboxParameters.Controls.Add(Me.lboxDocumentType)
        Me.gboxParameters.Controls.Add(Me.lblDocumentType)
        Me.gboxParameters.Controls.Add(Me.lboxScanAs)
        Me.gboxParameters.Controls.Add(Me.lblScanAs)
        Me.gboxParameters.Controls.Add(Me.lboxPaperSource)
        Me.gboxParameters.Controls.Add(Me.lblPaperSource)
        Me.gboxParameters.Enabled = False
        Me.gboxParameters.Location = New System.Drawing.Point(578, 22)
        Me.gboxParameters.Name = "gboxParameters"
        Me.gboxParameters.Size = New System.Drawing.Size(394, 604)
        Me.gboxParameters.TabIndex = 31
        Me.gboxParameters.TabStop = False
        Me.gboxParameters.Text = "Parameters"
        '
        'cbxScan1Page
        '
        Me.cbxScan1Page.AutoSize = True
        Me.cbxScan1Page.Location = New System.Drawing.Point(19, 550)
        Me.cbxScan1Page.Name = "cbxScan1Page"
        Me.cbxScan1Page.Size = New System.Drawing.Size(88, 17)
        Me.cbxScan1Page.TabIndex = 52
        Me.cbxScan1Page.Text = "Scan 1 Page"
        Me.cbxScan1Page.UseVisualStyleBackColor = True
        '
        'lboxImageRotation
        '
        Me.lboxImageRotation.FormattingEnabled = True
        Me.lboxImageRotation.Items.AddRange(New Object() {"0     Degrees", "1     Automatic", "2     None", "90   Degrees", "180 Degrees", "270 Degrees", "360 Degrees"})
        Me.lboxImageRotation.Location = New System.Drawing.Point(221, 490)
        Me.lboxImageRotation.Name = "lboxImageRotation"
        Me.lboxImageRotation.Size = New System.Drawing.Size(147, 108)
        Me.lboxImageRotation.TabIndex = 51
        '
        'lblImageRotation
        '
        Me.lblImageRotation.AutoSize = True
        Me.lblImageRotation.Location = New System.Drawing.Point(217, 473)
        Me.lblImageRotation.Name = "lblImageRotation"
        Me.lblImageRotation.Size = New System.Drawing.Size(101, 13)
        Me.lblImageRotation.TabIndex = 50
        Me.lblImageRotation.Text = "Set Image Rotation:"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(221, 436)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(142, 20)
        Me.NumericUpDown1.TabIndex = 49
        '
        'lblBlankImageDeletionPercent
        '
        Me.lblBlankImageDeletionPercent.AutoSize = True
        Me.lblBlankImageDeletionPercent.Location = New System.Drawing.Point(217, 416)
        Me.lblBlankImageDeletionPercent.Name = "lblBlankImageDeletionPercent"
        Me.lblBlankImageDeletionPercent.Size = New System.Drawing.Size(170, 13)
        Me.lblBlankImageDeletionPercent.TabIndex = 48
        Me.lblBlankImageDeletionPercent.Text = "Set Blank Image Deletion Percent:"
        '
        'lboxBlankImageDeletion
        '
        Me.lboxBlankImageDeletion.FormattingEnabled = True
        Me.lboxBlankImageDeletion.Items.AddRange(New Object() {"1 None", "2 Content"})
        Me.lboxBlankImageDeletion.Location = New System.Drawing.Point(221, 358)
        Me.lboxBlankImageDeletion.Name = "lboxBlankImageDeletion"
        Me.lboxBlankImageDeletion.Size = New System.Drawing.Size(147, 43)
        Me.lboxBlankImageDeletion.TabIndex = 47
        '
        'lblBlankImageDeletion
        '
        Me.lblBlankImageDeletion.AutoSize = True
        Me.lblBlankImageDeletion.Location = New System.Drawing.Point(217, 339)
        Me.lblBlankImageDeletion.Name = "lblBlankImageDeletion"
        Me.lblBlankImageDeletion.Size = New System.Drawing.Size(130, 13)
        Me.lblBlankImageDeletion.TabIndex = 46
        Me.lblBlankImageDeletion.Text = "Set Blank Image Deletion:"
        '
        'lboxSharpen
        '
        Me.lboxSharpen.FormattingEnabled = True
        Me.lboxSharpen.Items.AddRange(New Object() {"None", "Normal", "High", "Exaggerated"})
        Me.lboxSharpen.Location = New System.Drawing.Point(221, 250)
        Me.lboxSharpen.Name = "lboxSharpen"
        Me.lboxSharpen.Size = New System.Drawing.Size(147, 69)
        Me.lboxSharpen.TabIndex = 45
        '
        'lblSharpen
        '
        Me.lblSharpen.AutoSize = True
        Me.lblSharpen.Location = New System.Drawing.Point(217, 232)
        Me.lblSharpen.Name = "lblSharpen"
        Me.lblSharpen.Size = New System.Drawing.Size(69, 13)
        Me.lblSharpen.TabIndex = 44
        Me.lblSharpen.Text = "Set Sharpen:"
        '
        'lboxJPEGQuality
        '
        Me.lboxJPEGQuality.Enabled = False
        Me.lboxJPEGQuality.FormattingEnabled = True
        Me.lboxJPEGQuality.Items.AddRange(New Object() {"40 Draft", "50 Good", "80 Better", "90 Best", "100 Superior"})
        Me.lboxJPEGQuality.Location = New System.Drawing.Point(221, 132)
        Me.lboxJPEGQuality.Name = "lboxJPEGQuality"
        Me.lboxJPEGQuality.Size = New System.Drawing.Size(147, 82)
        Me.lboxJPEGQuality.TabIndex = 43
        '
        'lblJPEGQuality
        '
        Me.lblJPEGQuality.AutoSize = True
        Me.lblJPEGQuality.Enabled = False
        Me.lblJPEGQuality.Location = New System.Drawing.Point(217, 116)
        Me.lblJPEGQuality.Name = "lblJPEGQuality"
        Me.lblJPEGQuality.Size = New System.Drawing.Size(91, 13)
        Me.lblJPEGQuality.TabIndex = 42
        Me.lblJPEGQuality.Text = "Set JPEG Quality:"
        '
        'lboxCompressionType
        '
        Me.lboxCompressionType.FormattingEnabled = True
        Me.lboxCompressionType.Items.AddRange(New Object() {"0 None", "5 Group4", "6 JPEG"})
        Me.lboxCompressionType.Location = New System.Drawing.Point(221, 43)
        Me.lboxCompressionType.Name = "lboxCompressionType"
        Me.lboxCompressionType.Size = New System.Drawing.Size(147, 56)
        Me.lboxCompressionType.TabIndex = 41
        '
        'lblCompressionType
        '
        Me.lblCompressionType.AutoSize = True
        Me.lblCompressionType.Location = New System.Drawing.Point(217, 24)
        Me.lblCompressionType.Name = "lblCompressionType"
        Me.lblCompressionType.Size = New System.Drawing.Size(116, 13)
        Me.lblCompressionType.TabIndex = 40
        Me.lblCompressionType.Text = "Set Compression Type:"
        '
        'lblDPIResolution
        '
        Me.lblDPIResolution.AutoSize = True
        Me.lblDPIResolution.Location = New System.Drawing.Point(15, 335)
        Me.lblDPIResolution.Name = "lblDPIResolution"
        Me.lblDPIResolution.Size = New System.Drawing.Size(100, 13)
        Me.lblDPIResolution.TabIndex = 37
        Me.lblDPIResolution.Text = "Set DPI Resolution:"
        '
        'lboxDPIResolution
        '
        Me.lboxDPIResolution.FormattingEnabled = True
        Me.lboxDPIResolution.Items.AddRange(New Object() {"100", "150", "200", "240", "250", "300", "400", "500", "600", "1200"})
        Me.lboxDPIResolution.Location = New System.Drawing.Point(19, 353)
        Me.lboxDPIResolution.Name = "lboxDPIResolution"
        Me.lboxDPIResolution.Size = New System.Drawing.Size(147, 147)
        Me.lboxDPIResolution.TabIndex = 36
        '
        'cbxShowUI
        '
        Me.cbxShowUI.AutoSize = True
        Me.cbxShowUI.Location = New System.Drawing.Point(19, 519)
        Me.cbxShowUI.Name = "cbxShowUI"
        Me.cbxShowUI.Size = New System.Drawing.Size(110, 17)
        Me.cbxShowUI.TabIndex = 35
        Me.cbxShowUI.Text = "Show Scanner UI"
        Me.cbxShowUI.UseVisualStyleBackColor = True
        '
        'lboxDocumentType
        '
        Me.lboxDocumentType.FormattingEnabled = True
        Me.lboxDocumentType.Items.AddRange(New Object() {"Photo", "Text with Graphics", "Text with Photo", "Text"})
        Me.lboxDocumentType.Location = New System.Drawing.Point(19, 253)
        Me.lboxDocumentType.Name = "lboxDocumentType"
        Me.lboxDocumentType.Size = New System.Drawing.Size(147, 69)
        Me.lboxDocumentType.TabIndex = 34
        '
        'lblDocumentType
        '
        Me.lblDocumentType.AutoSize = True
        Me.lblDocumentType.Location = New System.Drawing.Point(15, 233)
        Me.lblDocumentType.Name = "lblDocumentType"
        Me.lblDocumentType.Size = New System.Drawing.Size(105, 13)
        Me.lblDocumentType.TabIndex = 33
        Me.lblDocumentType.Text = "Set Document Type:"
        '
        'lboxScanAs
        '
        Me.lboxScanAs.FormattingEnabled = True
        Me.lboxScanAs.Items.AddRange(New Object() {"BW", "Grayscale", "Color"})
        Me.lboxScanAs.Location = New System.Drawing.Point(19, 161)
        Me.lboxScanAs.Name = "lboxScanAs"
        Me.lboxScanAs.Size = New System.Drawing.Size(147, 56)
        Me.lboxScanAs.TabIndex = 32
        '
        'lblScanAs
        '
        Me.lblScanAs.AutoSize = True
        Me.lblScanAs.Location = New System.Drawing.Point(15, 142)
        Me.lblScanAs.Name = "lblScanAs"
        Me.lblScanAs.Size = New System.Drawing.Size(69, 13)
        Me.lblScanAs.TabIndex = 31
        Me.lblScanAs.Text = "Set Scan As:"
        '
        'lboxPaperSource
        '
        Me.lboxPaperSource.FormattingEnabled = True
        Me.lboxPaperSource.Items.AddRange(New Object() {"Automatic", "ADF Front", "ADF Rear", "ADF Duplex", "Flatbed"})
        Me.lboxPaperSource.Location = New System.Drawing.Point(19, 42)
        Me.lboxPaperSource.Name = "lboxPaperSource"
        Me.lboxPaperSource.Size = New System.Drawing.Size(147, 82)
        Me.lboxPaperSource.TabIndex = 30
        '
        'lblPaperSource
        '
        Me.lblPaperSource.AutoSize = True
        Me.lblPaperSource.Location = New System.Drawing.Point(15, 24)
        Me.lblPaperSource.Name = "lblPaperSource"
        Me.lblPaperSource.Size = New System.Drawing.Size(94, 13)
        Me.lblPaperSource.TabIndex = 29
        Me.lblPaperSource.Text = "Set Paper Source:"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.Location = New System.Drawing.Point(156, 442)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(268, 276)
        Me.PictureBox1.TabIndex = 33
        Me.PictureBox1.TabStop = False
        '
        'btnStartUDDSCal
        '
        Me.btnStartUDDSCal.Location = New System.Drawing.Point(10, 25)
        Me.btnStartUDDSCal.Name = "btnStartUDDSCal"
        Me.btnStartUDDSCal.Size = New System.Drawing.Size(94, 23)
        Me.btnStartUDDSCal.TabIndex = 34
        Me.btnStartUDDSCal.Text = "Start"
        Me.btnStartUDDSCal.UseVisualStyleBackColor = True
        '
        'btnCheckUDDSCal
        '
        Me.btnCheckUDDSCal.Location = New System.Drawing.Point(5, 22)
        Me.btnCheckUDDSCal.Name = "btnCheckUDDSCal"
        Me.btnCheckUDDSCal.Size = New System.Drawing.Size(84, 23)
        Me.btnCheckUDDSCal.TabIndex = 35
        Me.btnCheckUDDSCal.Text = "Check"
        Me.btnCheckUDDSCal.UseVisualStyleBackColor = True
        '
        'GroupBoxUDDS
        '
        Me.GroupBoxUDDS.Controls.Add(Me.GroupBoxUDDSStatus)
        Me.GroupBoxUDDS.Controls.Add(Me.btnStartUDDSCal)
        Me.GroupBoxUDDS.Enabled = False
        Me.GroupBoxUDDS.Location = New System.Drawing.Point(25, 372)
        Me.GroupBoxUDDS.Name = "GroupBoxUDDS"
        Me.GroupBoxUDDS.Size = New System.Drawing.Size(114, 160)
        Me.GroupBoxUDDS.TabIndex = 36
        Me.GroupBoxUDDS.TabStop = False
        Me.GroupBoxUDDS.Text = "UDDS Calibration"
        '
        'GroupBoxUDDSStatus
        '
        Me.GroupBoxUDDSStatus.Controls.Add(Me.TextBoxUDDSStatus)
        Me.GroupBoxUDDSStatus.Controls.Add(Me.btnCheckUDDSCal)
        Me.GroupBoxUDDSStatus.Location = New System.Drawing.Point(10, 60)
        Me.GroupBoxUDDSStatus.Name = "GroupBoxUDDSStatus"
        Me.GroupBoxUDDSStatus.Size = New System.Drawing.Size(94, 94)
        Me.GroupBoxUDDSStatus.TabIndex = 35
        Me.GroupBoxUDDSStatus.TabStop = False
        Me.GroupBoxUDDSStatus.Text = "Status"
        '
        'TextBoxUDDSStatus
        '
        Me.TextBoxUDDSStatus.Location = New System.Drawing.Point(5, 51)
        Me.TextBoxUDDSStatus.Multiline = True
        Me.TextBoxUDDSStatus.Name = "TextBoxUDDSStatus"
        Me.TextBoxUDDSStatus.ReadOnly = True
        Me.TextBoxUDDSStatus.Size = New System.Drawing.Size(84, 40)
        Me.TextBoxUDDSStatus.TabIndex = 37
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 730)
        Me.Controls.Add(Me.GroupBoxUDDS)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.gboxParameters)
        Me.Controls.Add(Me.gboxOpen)
        Me.Controls.Add(Me.gboxSelect)
        Me.Controls.Add(Me.btnSelectScanner)
        Me.Controls.Add(Me.btnShowScannerSetup)
        Me.Controls.Add(Me.btnStopScan)
        Me.Controls.Add(Me.btnISFBAttached)
        Me.Controls.Add(Me.btnCloseScanner)
        Me.Controls.Add(Me.btnStartScan)
        Me.Controls.Add(Me.btnSetParameters)
        Me.Controls.Add(Me.btnOpenScanner)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.gboxSelect.ResumeLayout(False)
        Me.gboxSelect.PerformLayout()
        Me.gboxOpen.ResumeLayout(False)
        Me.gboxOpen.PerformLayout()
        Me.gboxParameters.ResumeLayout(False)
        Me.gboxParameters.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxUDDS.ResumeLayout(False)
        Me.GroupBoxUDDSStatus.ResumeLayout(False)
        Me.GroupBoxUDDSStatus.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOpenScanner As System.Windows.Forms.Button
    Friend WithEvents btnSetParameters As System.Windows.Forms.Button
    Friend WithEvents btnStartScan As System.Windows.Forms.Button
    Friend WithEvents btnCloseScanner As System.Windows.Forms.Button
    Friend WithEvents btnISFBAttached As System.Windows.Forms.Button
    Friend WithEvents btnStopScan As System.Windows.Forms.Button
    Friend WithEvents btnShowScannerSetup As System.Windows.Forms.Button
    Friend WithEvents btnSelectScanner As System.Windows.Forms.Button
    Friend WithEvents gboxSelect As System.Windows.Forms.GroupBox
    Friend WithEvents lboxLanguages As System.Windows.Forms.ListBox
    Friend WithEvents lblLanguages As System.Windows.Forms.Label
    Friend WithEvents lblSelectScanner As System.Windows.Forms.Label
    Friend WithEvents lboxScanners As System.Windows.Forms.ListBox
    Friend WithEvents gboxOpen As System.Windows.Forms.GroupBox
    Friend WithEvents txtProfile As System.Windows.Forms.TextBox
    Friend WithEvents lblProfile As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents txtFilePathName As System.Windows.Forms.TextBox
    Friend WithEvents lblFilePathName As System.Windows.Forms.Label
    Friend WithEvents txtFileNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblFileNumber As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents gboxParameters As System.Windows.Forms.GroupBox
    Friend WithEvents lboxDocumentType As System.Windows.Forms.ListBox
    Friend WithEvents lblDocumentType As System.Windows.Forms.Label
    Friend WithEvents lboxScanAs As System.Windows.Forms.ListBox
    Friend WithEvents lblScanAs As System.Windows.Forms.Label
    Friend WithEvents lboxPaperSource As System.Windows.Forms.ListBox
    Friend WithEvents lblPaperSource As System.Windows.Forms.Label
    Friend WithEvents cbxShowUI As System.Windows.Forms.CheckBox
    Friend WithEvents lblDPIResolution As System.Windows.Forms.Label
    Friend WithEvents lboxDPIResolution As System.Windows.Forms.ListBox
    Friend WithEvents lboxCompressionType As System.Windows.Forms.ListBox
    Friend WithEvents lblCompressionType As System.Windows.Forms.Label
    Friend WithEvents lboxSharpen As System.Windows.Forms.ListBox
    Friend WithEvents lblSharpen As System.Windows.Forms.Label
    Friend WithEvents lboxJPEGQuality As System.Windows.Forms.ListBox
    Friend WithEvents lblJPEGQuality As System.Windows.Forms.Label
    Friend WithEvents lboxBlankImageDeletion As System.Windows.Forms.ListBox
    Friend WithEvents lblBlankImageDeletion As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBlankImageDeletionPercent As System.Windows.Forms.Label
    Friend WithEvents lboxImageRotation As System.Windows.Forms.ListBox
    Friend WithEvents lblImageRotation As System.Windows.Forms.Label
    Friend WithEvents cbxScan1Page As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnStartUDDSCal As System.Windows.Forms.Button
    Friend WithEvents btnCheckUDDSCal As System.Windows.Forms.Button
    Friend WithEvents GroupBoxUDDS As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxUDDSStatus As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxUDDSStatus As System.Windows.Forms.TextBox

End Class
