Partial Class Start
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.panelDEMO = New System.Windows.Forms.Panel()
        Me.panelSTARTING = New System.Windows.Forms.Panel()
        Me.quoteOfTheDay = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.brandImage = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.appStart = New System.Windows.Forms.Timer(Me.components)
        Me.panelLIST = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pluginIcons = New System.Windows.Forms.Panel()
        Me.pluginPanels = New System.Windows.Forms.Panel()
        Me.panelTRACKS_VIEWER = New System.Windows.Forms.Panel()
        Me.tracksCalcWait = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.tracksViewerContent = New System.Windows.Forms.TextBox()
        Me.panelDASHBOARD = New System.Windows.Forms.Panel()
        Me.grandTotalsLabelOnDashboard = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.brandingImage = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.updateAvailableLabel = New System.Windows.Forms.LinkLabel()
        Me.recalcLink = New System.Windows.Forms.LinkLabel()
        Me.preCalcWait = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grandTotalsRefresher = New System.Windows.Forms.Timer(Me.components)
        Me.panelDELETE = New System.Windows.Forms.Panel()
        Me.progressDataHIDDEN = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.quoteOfTheDay2 = New System.Windows.Forms.Label()
        Me.cleanedProgram = New System.Windows.Forms.Label()
        Me.cleanedArea = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.cleanedIcon = New System.Windows.Forms.PictureBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.deletedBytesCounter = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.deleteNowStarter = New System.Windows.Forms.Timer(Me.components)
        Me.panelDELETEFinished = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.AllDonePicture = New System.Windows.Forms.PictureBox()
        Me.errorsTextBox = New System.Windows.Forms.TextBox()
        Me.errorsLabel = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.totalWasDeletedCounter = New System.Windows.Forms.Label()
        Me.preCalculationStarter = New System.Windows.Forms.Timer(Me.components)
        Me.panelPromo = New System.Windows.Forms.Panel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.promoImageBox = New System.Windows.Forms.PictureBox()
        Me.panelACHIVEMENT = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gentlyStopper = New System.Windows.Forms.Timer(Me.components)
        Me.panelSETTINGS = New System.Windows.Forms.Panel()
        Me.tabBoxLeft = New System.Windows.Forms.Panel()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.myTab1 = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LinkLabelUpdate = New System.Windows.Forms.LinkLabel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TrackBar3 = New System.Windows.Forms.TrackBar()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cookieManager = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TrackBar4 = New System.Windows.Forms.TrackBar()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.showDeleayedFileInCleanup = New System.Windows.Forms.Timer(Me.components)
        Me.quoteOfTheDayChanger = New System.Windows.Forms.Timer(Me.components)
        Me.deleteTotalsRefresher = New System.Windows.Forms.Timer(Me.components)
        Me.sdeleteDialog = New System.Windows.Forms.OpenFileDialog()
        Me.myTab2 = New System.Windows.Forms.Panel()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.myTab3 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.myTab4 = New System.Windows.Forms.Panel()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.myTab5 = New System.Windows.Forms.Panel()
        Me.myTab6 = New System.Windows.Forms.Panel()
        Me.detectedListBox = New System.Windows.Forms.CheckedListBox()
        Me.detectedListBoxHELPER = New System.Windows.Forms.ListBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.panelSTARTING.SuspendLayout()
        CType(Me.brandImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLIST.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pluginIcons.SuspendLayout()
        Me.panelTRACKS_VIEWER.SuspendLayout()
        CType(Me.tracksCalcWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelDASHBOARD.SuspendLayout()
        CType(Me.brandingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.preCalcWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelDELETE.SuspendLayout()
        CType(Me.cleanedIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelDELETEFinished.SuspendLayout()
        CType(Me.AllDonePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPromo.SuspendLayout()
        CType(Me.promoImageBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelACHIVEMENT.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSETTINGS.SuspendLayout()
        Me.tabBoxLeft.SuspendLayout()
        Me.myTab1.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.myTab2.SuspendLayout()
        Me.myTab3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.myTab4.SuspendLayout()
        Me.myTab5.SuspendLayout()
        Me.myTab6.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelDEMO
        '
        Me.panelDEMO.Location = New System.Drawing.Point(998, 761)
        Me.panelDEMO.Name = "panelDEMO"
        Me.panelDEMO.Size = New System.Drawing.Size(700, 550)
        Me.panelDEMO.TabIndex = 1
        '
        'panelSTARTING
        '
        Me.panelSTARTING.Controls.Add(Me.quoteOfTheDay)
        Me.panelSTARTING.Controls.Add(Me.Panel3)
        Me.panelSTARTING.Controls.Add(Me.brandImage)
        Me.panelSTARTING.Controls.Add(Me.Label10)
        Me.panelSTARTING.Controls.Add(Me.Label1)
        Me.panelSTARTING.Location = New System.Drawing.Point(726, 5)
        Me.panelSTARTING.Name = "panelSTARTING"
        Me.panelSTARTING.Size = New System.Drawing.Size(700, 550)
        Me.panelSTARTING.TabIndex = 2
        '
        'quoteOfTheDay
        '
        Me.quoteOfTheDay.BackColor = System.Drawing.Color.SteelBlue
        Me.quoteOfTheDay.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.quoteOfTheDay.ForeColor = System.Drawing.Color.White
        Me.quoteOfTheDay.Location = New System.Drawing.Point(50, 507)
        Me.quoteOfTheDay.Name = "quoteOfTheDay"
        Me.quoteOfTheDay.Size = New System.Drawing.Size(600, 38)
        Me.quoteOfTheDay.TabIndex = 5
        Me.quoteOfTheDay.Text = "quote"
        Me.quoteOfTheDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel3.Location = New System.Drawing.Point(0, 500)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(702, 50)
        Me.Panel3.TabIndex = 6
        '
        'brandImage
        '
        Me.brandImage.Location = New System.Drawing.Point(200, 150)
        Me.brandImage.Name = "brandImage"
        Me.brandImage.Size = New System.Drawing.Size(300, 300)
        Me.brandImage.TabIndex = 4
        Me.brandImage.TabStop = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(0, 102)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(702, 35)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Initializing ..."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(700, 61)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Software Title"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Location = New System.Drawing.Point(0, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(50, 30)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "<"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'appStart
        '
        '
        'panelLIST
        '
        Me.panelLIST.BackColor = System.Drawing.SystemColors.Control
        Me.panelLIST.Controls.Add(Me.Panel1)
        Me.panelLIST.Controls.Add(Me.pluginPanels)
        Me.panelLIST.Location = New System.Drawing.Point(1052, 684)
        Me.panelLIST.Name = "panelLIST"
        Me.panelLIST.Size = New System.Drawing.Size(700, 550)
        Me.panelLIST.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.pluginIcons)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(179, 550)
        Me.Panel1.TabIndex = 6
        '
        'pluginIcons
        '
        Me.pluginIcons.Controls.Add(Me.Button3)
        Me.pluginIcons.Location = New System.Drawing.Point(0, 0)
        Me.pluginIcons.Name = "pluginIcons"
        Me.pluginIcons.Size = New System.Drawing.Size(151, 158)
        Me.pluginIcons.TabIndex = 0
        '
        'pluginPanels
        '
        Me.pluginPanels.AutoScroll = True
        Me.pluginPanels.BackColor = System.Drawing.Color.White
        Me.pluginPanels.Location = New System.Drawing.Point(185, 0)
        Me.pluginPanels.Name = "pluginPanels"
        Me.pluginPanels.Size = New System.Drawing.Size(515, 550)
        Me.pluginPanels.TabIndex = 5
        '
        'panelTRACKS_VIEWER
        '
        Me.panelTRACKS_VIEWER.Controls.Add(Me.tracksCalcWait)
        Me.panelTRACKS_VIEWER.Controls.Add(Me.Label3)
        Me.panelTRACKS_VIEWER.Controls.Add(Me.Button2)
        Me.panelTRACKS_VIEWER.Controls.Add(Me.tracksViewerContent)
        Me.panelTRACKS_VIEWER.Location = New System.Drawing.Point(172, 592)
        Me.panelTRACKS_VIEWER.Name = "panelTRACKS_VIEWER"
        Me.panelTRACKS_VIEWER.Size = New System.Drawing.Size(700, 550)
        Me.panelTRACKS_VIEWER.TabIndex = 2
        '
        'tracksCalcWait
        '
        Me.tracksCalcWait.Location = New System.Drawing.Point(38, 93)
        Me.tracksCalcWait.Name = "tracksCalcWait"
        Me.tracksCalcWait.Size = New System.Drawing.Size(35, 35)
        Me.tracksCalcWait.TabIndex = 12
        Me.tracksCalcWait.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(33, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 29)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Tracks..."
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.Location = New System.Drawing.Point(0, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(50, 30)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "<"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'tracksViewerContent
        '
        Me.tracksViewerContent.BackColor = System.Drawing.SystemColors.Window
        Me.tracksViewerContent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tracksViewerContent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tracksViewerContent.Location = New System.Drawing.Point(38, 93)
        Me.tracksViewerContent.Multiline = True
        Me.tracksViewerContent.Name = "tracksViewerContent"
        Me.tracksViewerContent.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tracksViewerContent.Size = New System.Drawing.Size(625, 424)
        Me.tracksViewerContent.TabIndex = 1
        '
        'panelDASHBOARD
        '
        Me.panelDASHBOARD.Controls.Add(Me.grandTotalsLabelOnDashboard)
        Me.panelDASHBOARD.Controls.Add(Me.Button5)
        Me.panelDASHBOARD.Controls.Add(Me.Button12)
        Me.panelDASHBOARD.Controls.Add(Me.brandingImage)
        Me.panelDASHBOARD.Controls.Add(Me.Label5)
        Me.panelDASHBOARD.Controls.Add(Me.Button4)
        Me.panelDASHBOARD.Controls.Add(Me.Label8)
        Me.panelDASHBOARD.Controls.Add(Me.updateAvailableLabel)
        Me.panelDASHBOARD.Controls.Add(Me.recalcLink)
        Me.panelDASHBOARD.Controls.Add(Me.preCalcWait)
        Me.panelDASHBOARD.Controls.Add(Me.Label2)
        Me.panelDASHBOARD.Controls.Add(Me.Panel2)
        Me.panelDASHBOARD.Location = New System.Drawing.Point(0, 0)
        Me.panelDASHBOARD.Name = "panelDASHBOARD"
        Me.panelDASHBOARD.Size = New System.Drawing.Size(700, 550)
        Me.panelDASHBOARD.TabIndex = 2
        '
        'grandTotalsLabelOnDashboard
        '
        Me.grandTotalsLabelOnDashboard.AutoSize = True
        Me.grandTotalsLabelOnDashboard.Font = New System.Drawing.Font("Tahoma", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.grandTotalsLabelOnDashboard.ForeColor = System.Drawing.Color.Black
        Me.grandTotalsLabelOnDashboard.Location = New System.Drawing.Point(191, 138)
        Me.grandTotalsLabelOnDashboard.Name = "grandTotalsLabelOnDashboard"
        Me.grandTotalsLabelOnDashboard.Size = New System.Drawing.Size(40, 45)
        Me.grandTotalsLabelOnDashboard.TabIndex = 0
        Me.grandTotalsLabelOnDashboard.Text = "0"
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button5.Location = New System.Drawing.Point(505, 495)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(180, 40)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "delete"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button12.Location = New System.Drawing.Point(13, 495)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(153, 40)
        Me.Button12.TabIndex = 19
        Me.Button12.Text = "se-ttings"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'brandingImage
        '
        Me.brandingImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.brandingImage.Location = New System.Drawing.Point(565, 435)
        Me.brandingImage.Name = "brandingImage"
        Me.brandingImage.Size = New System.Drawing.Size(120, 120)
        Me.brandingImage.TabIndex = 12
        Me.brandingImage.TabStop = False
        Me.brandingImage.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(194, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 29)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Welcome!"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button4.Location = New System.Drawing.Point(200, 495)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(180, 40)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "details"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(200, 429)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(485, 63)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "totally deletd since"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'updateAvailableLabel
        '
        Me.updateAvailableLabel.AutoSize = True
        Me.updateAvailableLabel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.updateAvailableLabel.LinkColor = System.Drawing.Color.Red
        Me.updateAvailableLabel.Location = New System.Drawing.Point(197, 244)
        Me.updateAvailableLabel.Name = "updateAvailableLabel"
        Me.updateAvailableLabel.Size = New System.Drawing.Size(138, 19)
        Me.updateAvailableLabel.TabIndex = 13
        Me.updateAvailableLabel.TabStop = True
        Me.updateAvailableLabel.Text = "...update available"
        Me.updateAvailableLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.updateAvailableLabel.VisitedLinkColor = System.Drawing.Color.Red
        '
        'recalcLink
        '
        Me.recalcLink.AutoSize = True
        Me.recalcLink.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.recalcLink.Location = New System.Drawing.Point(197, 195)
        Me.recalcLink.Name = "recalcLink"
        Me.recalcLink.Size = New System.Drawing.Size(98, 19)
        Me.recalcLink.TabIndex = 10
        Me.recalcLink.TabStop = True
        Me.recalcLink.Text = "...recalculate"
        Me.recalcLink.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'preCalcWait
        '
        Me.preCalcWait.Location = New System.Drawing.Point(202, 195)
        Me.preCalcWait.Name = "preCalcWait"
        Me.preCalcWait.Size = New System.Drawing.Size(35, 35)
        Me.preCalcWait.TabIndex = 11
        Me.preCalcWait.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(194, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(491, 63)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "KCurrently, number of bytes wasted on your computer by garbage, cache, temp files " & _
            "e.t.c. is --- 716; 588"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(179, 550)
        Me.Panel2.TabIndex = 20
        '
        'grandTotalsRefresher
        '
        Me.grandTotalsRefresher.Enabled = True
        Me.grandTotalsRefresher.Interval = 500
        '
        'panelDELETE
        '
        Me.panelDELETE.Controls.Add(Me.progressDataHIDDEN)
        Me.panelDELETE.Controls.Add(Me.Label20)
        Me.panelDELETE.Controls.Add(Me.quoteOfTheDay2)
        Me.panelDELETE.Controls.Add(Me.cleanedProgram)
        Me.panelDELETE.Controls.Add(Me.cleanedArea)
        Me.panelDELETE.Controls.Add(Me.ProgressBar1)
        Me.panelDELETE.Controls.Add(Me.cleanedIcon)
        Me.panelDELETE.Controls.Add(Me.Button9)
        Me.panelDELETE.Controls.Add(Me.deletedBytesCounter)
        Me.panelDELETE.Controls.Add(Me.Panel4)
        Me.panelDELETE.Location = New System.Drawing.Point(911, 836)
        Me.panelDELETE.Name = "panelDELETE"
        Me.panelDELETE.Size = New System.Drawing.Size(700, 550)
        Me.panelDELETE.TabIndex = 4
        '
        'progressDataHIDDEN
        '
        Me.progressDataHIDDEN.AutoSize = True
        Me.progressDataHIDDEN.Location = New System.Drawing.Point(520, 474)
        Me.progressDataHIDDEN.Name = "progressDataHIDDEN"
        Me.progressDataHIDDEN.Size = New System.Drawing.Size(127, 16)
        Me.progressDataHIDDEN.TabIndex = 23
        Me.progressDataHIDDEN.Text = "progressDataHIDDEN"
        Me.progressDataHIDDEN.Visible = False
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
        Me.Label20.Location = New System.Drawing.Point(14, 11)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(672, 32)
        Me.Label20.TabIndex = 22
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'quoteOfTheDay2
        '
        Me.quoteOfTheDay2.BackColor = System.Drawing.Color.SteelBlue
        Me.quoteOfTheDay2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.quoteOfTheDay2.ForeColor = System.Drawing.Color.White
        Me.quoteOfTheDay2.Location = New System.Drawing.Point(29, 501)
        Me.quoteOfTheDay2.Name = "quoteOfTheDay2"
        Me.quoteOfTheDay2.Size = New System.Drawing.Size(642, 48)
        Me.quoteOfTheDay2.TabIndex = 20
        Me.quoteOfTheDay2.Text = "quote"
        Me.quoteOfTheDay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cleanedProgram
        '
        Me.cleanedProgram.BackColor = System.Drawing.Color.Transparent
        Me.cleanedProgram.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cleanedProgram.Location = New System.Drawing.Point(0, 202)
        Me.cleanedProgram.Name = "cleanedProgram"
        Me.cleanedProgram.Size = New System.Drawing.Size(700, 20)
        Me.cleanedProgram.TabIndex = 19
        Me.cleanedProgram.Text = "-----"
        Me.cleanedProgram.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cleanedArea
        '
        Me.cleanedArea.BackColor = System.Drawing.Color.Transparent
        Me.cleanedArea.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cleanedArea.Location = New System.Drawing.Point(0, 233)
        Me.cleanedArea.Name = "cleanedArea"
        Me.cleanedArea.Size = New System.Drawing.Size(700, 20)
        Me.cleanedArea.TabIndex = 9
        Me.cleanedArea.Text = "-----"
        Me.cleanedArea.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.SteelBlue
        Me.ProgressBar1.Location = New System.Drawing.Point(200, 400)
        Me.ProgressBar1.MarqueeAnimationSpeed = 5
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(300, 19)
        Me.ProgressBar1.TabIndex = 18
        '
        'cleanedIcon
        '
        Me.cleanedIcon.Location = New System.Drawing.Point(310, 102)
        Me.cleanedIcon.Name = "cleanedIcon"
        Me.cleanedIcon.Size = New System.Drawing.Size(80, 80)
        Me.cleanedIcon.TabIndex = 15
        Me.cleanedIcon.TabStop = False
        '
        'Button9
        '
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button9.Location = New System.Drawing.Point(280, 437)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(140, 40)
        Me.Button9.TabIndex = 7
        Me.Button9.Text = "..."
        Me.Button9.UseVisualStyleBackColor = True
        '
        'deletedBytesCounter
        '
        Me.deletedBytesCounter.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.deletedBytesCounter.Location = New System.Drawing.Point(0, 271)
        Me.deletedBytesCounter.Name = "deletedBytesCounter"
        Me.deletedBytesCounter.Size = New System.Drawing.Size(700, 40)
        Me.deletedBytesCounter.TabIndex = 2
        Me.deletedBytesCounter.Text = "00000"
        Me.deletedBytesCounter.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel4.Location = New System.Drawing.Point(0, 500)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(702, 50)
        Me.Panel4.TabIndex = 24
        '
        'deleteNowStarter
        '
        '
        'panelDELETEFinished
        '
        Me.panelDELETEFinished.Controls.Add(Me.LinkLabel1)
        Me.panelDELETEFinished.Controls.Add(Me.Button7)
        Me.panelDELETEFinished.Controls.Add(Me.Label9)
        Me.panelDELETEFinished.Controls.Add(Me.AllDonePicture)
        Me.panelDELETEFinished.Controls.Add(Me.errorsTextBox)
        Me.panelDELETEFinished.Controls.Add(Me.errorsLabel)
        Me.panelDELETEFinished.Controls.Add(Me.Button8)
        Me.panelDELETEFinished.Controls.Add(Me.Label6)
        Me.panelDELETEFinished.Controls.Add(Me.totalWasDeletedCounter)
        Me.panelDELETEFinished.Location = New System.Drawing.Point(943, 789)
        Me.panelDELETEFinished.Name = "panelDELETEFinished"
        Me.panelDELETEFinished.Size = New System.Drawing.Size(700, 550)
        Me.panelDELETEFinished.TabIndex = 2
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(15, 196)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(184, 19)
        Me.LinkLabel1.TabIndex = 17
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "tell us the true / invisible"
        Me.LinkLabel1.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.Control
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button7.Location = New System.Drawing.Point(15, 495)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(180, 40)
        Me.Button7.TabIndex = 5
        Me.Button7.Text = "...2dash"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(14, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(132, 29)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "K...All done"
        '
        'AllDonePicture
        '
        Me.AllDonePicture.Location = New System.Drawing.Point(565, 15)
        Me.AllDonePicture.Name = "AllDonePicture"
        Me.AllDonePicture.Size = New System.Drawing.Size(120, 120)
        Me.AllDonePicture.TabIndex = 16
        Me.AllDonePicture.TabStop = False
        '
        'errorsTextBox
        '
        Me.errorsTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.errorsTextBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.errorsTextBox.Location = New System.Drawing.Point(15, 392)
        Me.errorsTextBox.Multiline = True
        Me.errorsTextBox.Name = "errorsTextBox"
        Me.errorsTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.errorsTextBox.Size = New System.Drawing.Size(670, 81)
        Me.errorsTextBox.TabIndex = 9
        '
        'errorsLabel
        '
        Me.errorsLabel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.errorsLabel.Location = New System.Drawing.Point(15, 328)
        Me.errorsLabel.Name = "errorsLabel"
        Me.errorsLabel.Size = New System.Drawing.Size(670, 61)
        Me.errorsLabel.TabIndex = 8
        Me.errorsLabel.Text = "K...There were some errors during cleanup. Try close running programs and run CS " & _
            "with administrative privileges and then repeat cleanup"
        '
        'Button8
        '
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button8.Location = New System.Drawing.Point(505, 495)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(180, 40)
        Me.Button8.TabIndex = 6
        Me.Button8.Text = "...quit"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(480, 46)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "K...Delete proess has been finished. Totally was removed:"
        '
        'totalWasDeletedCounter
        '
        Me.totalWasDeletedCounter.AutoSize = True
        Me.totalWasDeletedCounter.Font = New System.Drawing.Font("Tahoma", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.totalWasDeletedCounter.Location = New System.Drawing.Point(10, 125)
        Me.totalWasDeletedCounter.Name = "totalWasDeletedCounter"
        Me.totalWasDeletedCounter.Size = New System.Drawing.Size(80, 45)
        Me.totalWasDeletedCounter.TabIndex = 3
        Me.totalWasDeletedCounter.Text = "000"
        '
        'preCalculationStarter
        '
        Me.preCalculationStarter.Interval = 200
        '
        'panelPromo
        '
        Me.panelPromo.Controls.Add(Me.Button6)
        Me.panelPromo.Controls.Add(Me.Label4)
        Me.panelPromo.Controls.Add(Me.Label7)
        Me.panelPromo.Controls.Add(Me.promoImageBox)
        Me.panelPromo.Location = New System.Drawing.Point(135, 609)
        Me.panelPromo.Name = "panelPromo"
        Me.panelPromo.Size = New System.Drawing.Size(700, 550)
        Me.panelPromo.TabIndex = 5
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.SystemColors.Control
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button6.Location = New System.Drawing.Point(260, 490)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(180, 40)
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "dashboard"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(100, 435)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(500, 44)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "cs in business since 2002"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 405)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(700, 19)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "cs in business since 2002"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'promoImageBox
        '
        Me.promoImageBox.Location = New System.Drawing.Point(170, 27)
        Me.promoImageBox.Name = "promoImageBox"
        Me.promoImageBox.Size = New System.Drawing.Size(360, 360)
        Me.promoImageBox.TabIndex = 0
        Me.promoImageBox.TabStop = False
        '
        'panelACHIVEMENT
        '
        Me.panelACHIVEMENT.Controls.Add(Me.PictureBox1)
        Me.panelACHIVEMENT.Controls.Add(Me.Button10)
        Me.panelACHIVEMENT.Controls.Add(Me.Label14)
        Me.panelACHIVEMENT.Controls.Add(Me.Label12)
        Me.panelACHIVEMENT.Controls.Add(Me.Label13)
        Me.panelACHIVEMENT.Location = New System.Drawing.Point(1137, 651)
        Me.panelACHIVEMENT.Name = "panelACHIVEMENT"
        Me.panelACHIVEMENT.Size = New System.Drawing.Size(700, 550)
        Me.panelACHIVEMENT.TabIndex = 2
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(485, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Button10
        '
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button10.Location = New System.Drawing.Point(505, 495)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(180, 40)
        Me.Button10.TabIndex = 10
        Me.Button10.Text = "gooood"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(15, 166)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(432, 296)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Label14"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(422, 80)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Congrats!"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 32.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(326, 52)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "500 Gb deleted!"
        '
        'gentlyStopper
        '
        Me.gentlyStopper.Interval = 2000
        '
        'panelSETTINGS
        '
        Me.panelSETTINGS.Controls.Add(Me.tabBoxLeft)
        Me.panelSETTINGS.Location = New System.Drawing.Point(34, 657)
        Me.panelSETTINGS.Name = "panelSETTINGS"
        Me.panelSETTINGS.Size = New System.Drawing.Size(700, 550)
        Me.panelSETTINGS.TabIndex = 6
        '
        'tabBoxLeft
        '
        Me.tabBoxLeft.BackColor = System.Drawing.Color.White
        Me.tabBoxLeft.Controls.Add(Me.Button11)
        Me.tabBoxLeft.Location = New System.Drawing.Point(0, 0)
        Me.tabBoxLeft.Name = "tabBoxLeft"
        Me.tabBoxLeft.Size = New System.Drawing.Size(179, 550)
        Me.tabBoxLeft.TabIndex = 0
        '
        'Button11
        '
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button11.Location = New System.Drawing.Point(13, 495)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(153, 40)
        Me.Button11.TabIndex = 8
        Me.Button11.Text = "<"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'myTab1
        '
        Me.myTab1.Controls.Add(Me.Label35)
        Me.myTab1.Controls.Add(Me.TextBox1)
        Me.myTab1.Controls.Add(Me.LinkLabel4)
        Me.myTab1.Controls.Add(Me.Label34)
        Me.myTab1.Controls.Add(Me.Label33)
        Me.myTab1.Controls.Add(Me.PictureBox5)
        Me.myTab1.Controls.Add(Me.CheckBox4)
        Me.myTab1.Controls.Add(Me.CheckBox11)
        Me.myTab1.Controls.Add(Me.Label15)
        Me.myTab1.Controls.Add(Me.Label16)
        Me.myTab1.Controls.Add(Me.LinkLabelUpdate)
        Me.myTab1.Controls.Add(Me.CheckBox1)
        Me.myTab1.Controls.Add(Me.CheckBox3)
        Me.myTab1.Controls.Add(Me.CheckBox2)
        Me.myTab1.Location = New System.Drawing.Point(1485, 299)
        Me.myTab1.Name = "myTab1"
        Me.myTab1.Size = New System.Drawing.Size(515, 546)
        Me.myTab1.TabIndex = 9
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(55, 280)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(71, 16)
        Me.Label35.TabIndex = 36
        Me.Label35.Text = "name of rp"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(55, 310)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(246, 23)
        Me.TextBox1.TabIndex = 35
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel4.Location = New System.Drawing.Point(52, 250)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(79, 16)
        Me.LinkLabel4.TabIndex = 34
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "wyn sys rest"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(93, 68)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(52, 16)
        Me.Label34.TabIndex = 33
        Me.Label34.Text = "Label34"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label33.Location = New System.Drawing.Point(15, 13)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(57, 16)
        Me.Label33.TabIndex = 32
        Me.Label33.Text = "General"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = Global.CleanSpace.My.Resources.Resources.pro
        Me.PictureBox5.Location = New System.Drawing.Point(1, 194)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(24, 11)
        Me.PictureBox5.TabIndex = 31
        Me.PictureBox5.TabStop = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(27, 340)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(131, 20)
        Me.CheckBox4.TabIndex = 27
        Me.CheckBox4.Text = "show errors if any"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox11.Location = New System.Drawing.Point(27, 220)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(229, 20)
        Me.CheckBox11.TabIndex = 26
        Me.CheckBox11.Text = "create restore point before cleanup"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.Location = New System.Drawing.Point(23, 68)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Interface:"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label16.Location = New System.Drawing.Point(15, 97)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(480, 30)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Options below require program restart to take effect."
        '
        'LinkLabelUpdate
        '
        Me.LinkLabelUpdate.AutoSize = True
        Me.LinkLabelUpdate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabelUpdate.Location = New System.Drawing.Point(23, 41)
        Me.LinkLabelUpdate.Name = "LinkLabelUpdate"
        Me.LinkLabelUpdate.Size = New System.Drawing.Size(116, 16)
        Me.LinkLabelUpdate.TabIndex = 24
        Me.LinkLabelUpdate.TabStop = True
        Me.LinkLabelUpdate.Text = "About the program"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(27, 130)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(84, 20)
        Me.CheckBox1.TabIndex = 19
        Me.CheckBox1.Text = "full power"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(27, 190)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(170, 20)
        Me.CheckBox3.TabIndex = 22
        Me.CheckBox3.Text = "show stats on dashboard"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(27, 160)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(154, 20)
        Me.CheckBox2.TabIndex = 20
        Me.CheckBox2.Text = "show quote of the day"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox12.Location = New System.Drawing.Point(40, 80)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(269, 20)
        Me.CheckBox12.TabIndex = 27
        Me.CheckBox12.Text = "dont show turn off option in the tray menu"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label24.Location = New System.Drawing.Point(37, 166)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(452, 43)
        Me.Label24.TabIndex = 37
        Me.Label24.Text = "..."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label23.Location = New System.Drawing.Point(440, 215)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 16)
        Me.Label23.TabIndex = 36
        Me.Label23.Text = "Label23"
        '
        'TrackBar3
        '
        Me.TrackBar3.BackColor = System.Drawing.Color.White
        Me.TrackBar3.LargeChange = 1
        Me.TrackBar3.Location = New System.Drawing.Point(40, 215)
        Me.TrackBar3.Maximum = 60
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(394, 45)
        Me.TrackBar3.TabIndex = 35
        Me.TrackBar3.Value = 1
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(20, 50)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(65, 20)
        Me.CheckBox5.TabIndex = 24
        Me.CheckBox5.Text = "enable"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 16)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Tray agent"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Red
        Me.LinkLabel3.Location = New System.Drawing.Point(33, 430)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(230, 16)
        Me.LinkLabel3.TabIndex = 40
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "All options ignored because sdelete....."
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = Global.CleanSpace.My.Resources.Resources.pro
        Me.PictureBox4.Location = New System.Drawing.Point(1, 267)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(24, 11)
        Me.PictureBox4.TabIndex = 38
        Me.PictureBox4.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"A", "B", "C"})
        Me.ComboBox1.Location = New System.Drawing.Point(35, 395)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(228, 24)
        Me.ComboBox1.TabIndex = 37
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label22.Location = New System.Drawing.Point(27, 361)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(68, 16)
        Me.Label22.TabIndex = 36
        Me.Label22.Text = "Algorithm:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label21.Location = New System.Drawing.Point(372, 295)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 16)
        Me.Label21.TabIndex = 35
        Me.Label21.Text = "Label21"
        '
        'TrackBar2
        '
        Me.TrackBar2.BackColor = System.Drawing.Color.White
        Me.TrackBar2.LargeChange = 1
        Me.TrackBar2.Location = New System.Drawing.Point(50, 295)
        Me.TrackBar2.Minimum = 1
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(316, 45)
        Me.TrackBar2.TabIndex = 34
        Me.TrackBar2.Value = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.Location = New System.Drawing.Point(372, 217)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(52, 16)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Label19"
        '
        'TrackBar1
        '
        Me.TrackBar1.BackColor = System.Drawing.Color.White
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(50, 217)
        Me.TrackBar1.Minimum = 1
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(316, 45)
        Me.TrackBar1.TabIndex = 32
        Me.TrackBar1.Value = 1
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = Global.CleanSpace.My.Resources.Resources.pro
        Me.PictureBox3.Location = New System.Drawing.Point(1, 131)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 11)
        Me.PictureBox3.TabIndex = 30
        Me.PictureBox3.TabStop = False
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox10.Location = New System.Drawing.Point(27, 263)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(191, 20)
        Me.CheckBox10.TabIndex = 29
        Me.CheckBox10.Text = "overwrite contents of the file"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox9.Location = New System.Drawing.Point(27, 188)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(220, 20)
        Me.CheckBox9.TabIndex = 28
        Me.CheckBox9.Text = "write random chars 2 rand places"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox8.Location = New System.Drawing.Point(27, 156)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(162, 20)
        Me.CheckBox8.TabIndex = 27
        Me.CheckBox8.Text = "change date to the past"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox7.Location = New System.Drawing.Point(27, 98)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(218, 20)
        Me.CheckBox7.TabIndex = 26
        Me.CheckBox7.Text = "empty file content after overwrite"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox6.Location = New System.Drawing.Point(27, 127)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(151, 20)
        Me.CheckBox6.TabIndex = 25
        Me.CheckBox6.Text = "rename before delete"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.Location = New System.Drawing.Point(15, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(109, 16)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Secure deletion"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label18.Location = New System.Drawing.Point(15, 35)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(482, 62)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "Label18"
        '
        'cookieManager
        '
        Me.cookieManager.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cookieManager.Location = New System.Drawing.Point(18, 105)
        Me.cookieManager.Multiline = True
        Me.cookieManager.Name = "cookieManager"
        Me.cookieManager.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.cookieManager.Size = New System.Drawing.Size(478, 176)
        Me.cookieManager.TabIndex = 33
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label26.Location = New System.Drawing.Point(15, 42)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(481, 55)
        Me.Label26.TabIndex = 32
        Me.Label26.Text = "Label26"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label25.Location = New System.Drawing.Point(15, 13)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(111, 16)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "Cookie keeper..."
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label30.Location = New System.Drawing.Point(444, 274)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 16)
        Me.Label30.TabIndex = 44
        Me.Label30.Text = "Label30"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label29.Location = New System.Drawing.Point(15, 274)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(52, 16)
        Me.Label29.TabIndex = 43
        Me.Label29.Text = "Label29"
        '
        'TrackBar4
        '
        Me.TrackBar4.BackColor = System.Drawing.Color.White
        Me.TrackBar4.LargeChange = 1
        Me.TrackBar4.Location = New System.Drawing.Point(15, 303)
        Me.TrackBar4.Minimum = 1
        Me.TrackBar4.Name = "TrackBar4"
        Me.TrackBar4.Size = New System.Drawing.Size(481, 45)
        Me.TrackBar4.TabIndex = 42
        Me.TrackBar4.Value = 1
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(15, 364)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(142, 30)
        Me.Button14.TabIndex = 41
        Me.Button14.Text = "unlink"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(354, 364)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(142, 30)
        Me.Button13.TabIndex = 40
        Me.Button13.Text = "link"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(15, 48)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(67, 16)
        Me.LinkLabel2.TabIndex = 39
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "LinkLabel2"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label28.Location = New System.Drawing.Point(15, 81)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(481, 173)
        Me.Label28.TabIndex = 38
        Me.Label28.Text = "info"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label27.Location = New System.Drawing.Point(15, 13)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(58, 16)
        Me.Label27.TabIndex = 37
        Me.Label27.Text = "SDelete"
        '
        'showDeleayedFileInCleanup
        '
        Me.showDeleayedFileInCleanup.Enabled = True
        Me.showDeleayedFileInCleanup.Interval = 1000
        '
        'quoteOfTheDayChanger
        '
        Me.quoteOfTheDayChanger.Interval = 12000
        '
        'deleteTotalsRefresher
        '
        Me.deleteTotalsRefresher.Enabled = True
        Me.deleteTotalsRefresher.Interval = 300
        '
        'sdeleteDialog
        '
        Me.sdeleteDialog.FileName = "OpenFileDialog1"
        '
        'myTab2
        '
        Me.myTab2.Controls.Add(Me.CheckBox14)
        Me.myTab2.Controls.Add(Me.CheckBox13)
        Me.myTab2.Controls.Add(Me.CheckBox12)
        Me.myTab2.Controls.Add(Me.Label24)
        Me.myTab2.Controls.Add(Me.Label11)
        Me.myTab2.Controls.Add(Me.Label23)
        Me.myTab2.Controls.Add(Me.CheckBox5)
        Me.myTab2.Controls.Add(Me.TrackBar3)
        Me.myTab2.Location = New System.Drawing.Point(1774, 53)
        Me.myTab2.Name = "myTab2"
        Me.myTab2.Size = New System.Drawing.Size(515, 546)
        Me.myTab2.TabIndex = 22
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox14.Location = New System.Drawing.Point(66, 134)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(131, 20)
        Me.CheckBox14.TabIndex = 39
        Me.CheckBox14.Text = "and the quit agent"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox13.Location = New System.Drawing.Point(40, 106)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(192, 20)
        Me.CheckBox13.TabIndex = 38
        Me.CheckBox13.Text = "delete all garbage on startup"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'myTab3
        '
        Me.myTab3.Controls.Add(Me.PictureBox2)
        Me.myTab3.Controls.Add(Me.LinkLabel3)
        Me.myTab3.Controls.Add(Me.Label17)
        Me.myTab3.Controls.Add(Me.PictureBox4)
        Me.myTab3.Controls.Add(Me.Label18)
        Me.myTab3.Controls.Add(Me.ComboBox1)
        Me.myTab3.Controls.Add(Me.CheckBox6)
        Me.myTab3.Controls.Add(Me.Label22)
        Me.myTab3.Controls.Add(Me.CheckBox7)
        Me.myTab3.Controls.Add(Me.Label21)
        Me.myTab3.Controls.Add(Me.CheckBox8)
        Me.myTab3.Controls.Add(Me.TrackBar2)
        Me.myTab3.Controls.Add(Me.CheckBox9)
        Me.myTab3.Controls.Add(Me.Label19)
        Me.myTab3.Controls.Add(Me.CheckBox10)
        Me.myTab3.Controls.Add(Me.TrackBar1)
        Me.myTab3.Controls.Add(Me.PictureBox3)
        Me.myTab3.Location = New System.Drawing.Point(1634, 172)
        Me.myTab3.Name = "myTab3"
        Me.myTab3.Size = New System.Drawing.Size(515, 546)
        Me.myTab3.TabIndex = 23
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.CleanSpace.My.Resources.Resources.pro
        Me.PictureBox2.Location = New System.Drawing.Point(1, 365)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 11)
        Me.PictureBox2.TabIndex = 41
        Me.PictureBox2.TabStop = False
        '
        'myTab4
        '
        Me.myTab4.Controls.Add(Me.Button15)
        Me.myTab4.Controls.Add(Me.Label25)
        Me.myTab4.Controls.Add(Me.cookieManager)
        Me.myTab4.Controls.Add(Me.Label26)
        Me.myTab4.Location = New System.Drawing.Point(1740, 86)
        Me.myTab4.Name = "myTab4"
        Me.myTab4.Size = New System.Drawing.Size(515, 546)
        Me.myTab4.TabIndex = 24
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(320, 290)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(176, 30)
        Me.Button15.TabIndex = 41
        Me.Button15.Text = "<"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'myTab5
        '
        Me.myTab5.Controls.Add(Me.Label30)
        Me.myTab5.Controls.Add(Me.Button13)
        Me.myTab5.Controls.Add(Me.Label29)
        Me.myTab5.Controls.Add(Me.Label27)
        Me.myTab5.Controls.Add(Me.TrackBar4)
        Me.myTab5.Controls.Add(Me.Label28)
        Me.myTab5.Controls.Add(Me.Button14)
        Me.myTab5.Controls.Add(Me.LinkLabel2)
        Me.myTab5.Location = New System.Drawing.Point(1695, 118)
        Me.myTab5.Name = "myTab5"
        Me.myTab5.Size = New System.Drawing.Size(515, 546)
        Me.myTab5.TabIndex = 25
        '
        'myTab6
        '
        Me.myTab6.Controls.Add(Me.detectedListBox)
        Me.myTab6.Controls.Add(Me.detectedListBoxHELPER)
        Me.myTab6.Controls.Add(Me.Label32)
        Me.myTab6.Controls.Add(Me.Label31)
        Me.myTab6.Location = New System.Drawing.Point(1562, 237)
        Me.myTab6.Name = "myTab6"
        Me.myTab6.Size = New System.Drawing.Size(515, 546)
        Me.myTab6.TabIndex = 26
        '
        'detectedListBox
        '
        Me.detectedListBox.CheckOnClick = True
        Me.detectedListBox.FormattingEnabled = True
        Me.detectedListBox.Location = New System.Drawing.Point(32, 118)
        Me.detectedListBox.Name = "detectedListBox"
        Me.detectedListBox.Size = New System.Drawing.Size(310, 400)
        Me.detectedListBox.TabIndex = 29
        Me.detectedListBox.ThreeDCheckBoxes = True
        '
        'detectedListBoxHELPER
        '
        Me.detectedListBoxHELPER.FormattingEnabled = True
        Me.detectedListBoxHELPER.ItemHeight = 16
        Me.detectedListBoxHELPER.Location = New System.Drawing.Point(348, 249)
        Me.detectedListBoxHELPER.Name = "detectedListBoxHELPER"
        Me.detectedListBoxHELPER.Size = New System.Drawing.Size(120, 84)
        Me.detectedListBoxHELPER.TabIndex = 28
        Me.detectedListBoxHELPER.Visible = False
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label32.Location = New System.Drawing.Point(15, 37)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(480, 78)
        Me.Label32.TabIndex = 26
        Me.Label32.Text = "On program startup we're trying to detect these programs. You can disable those wh" & _
            "ich you don't have and you will never have in the future. Thus, you can speed up" & _
            " startup time."
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label31.Location = New System.Drawing.Point(15, 13)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(71, 16)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "Detection"
        '
        'Start
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 550)
        Me.Controls.Add(Me.myTab6)
        Me.Controls.Add(Me.myTab1)
        Me.Controls.Add(Me.myTab3)
        Me.Controls.Add(Me.panelDELETE)
        Me.Controls.Add(Me.myTab2)
        Me.Controls.Add(Me.myTab4)
        Me.Controls.Add(Me.panelDELETEFinished)
        Me.Controls.Add(Me.myTab5)
        Me.Controls.Add(Me.panelSETTINGS)
        Me.Controls.Add(Me.panelACHIVEMENT)
        Me.Controls.Add(Me.panelPromo)
        Me.Controls.Add(Me.panelDASHBOARD)
        Me.Controls.Add(Me.panelTRACKS_VIEWER)
        Me.Controls.Add(Me.panelSTARTING)
        Me.Controls.Add(Me.panelLIST)
        Me.Controls.Add(Me.panelDEMO)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "Start"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.panelSTARTING.ResumeLayout(False)
        CType(Me.brandImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLIST.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pluginIcons.ResumeLayout(False)
        Me.panelTRACKS_VIEWER.ResumeLayout(False)
        Me.panelTRACKS_VIEWER.PerformLayout()
        CType(Me.tracksCalcWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelDASHBOARD.ResumeLayout(False)
        Me.panelDASHBOARD.PerformLayout()
        CType(Me.brandingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.preCalcWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelDELETE.ResumeLayout(False)
        Me.panelDELETE.PerformLayout()
        CType(Me.cleanedIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelDELETEFinished.ResumeLayout(False)
        Me.panelDELETEFinished.PerformLayout()
        CType(Me.AllDonePicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPromo.ResumeLayout(False)
        CType(Me.promoImageBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelACHIVEMENT.ResumeLayout(False)
        Me.panelACHIVEMENT.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSETTINGS.ResumeLayout(False)
        Me.tabBoxLeft.ResumeLayout(False)
        Me.myTab1.ResumeLayout(False)
        Me.myTab1.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.myTab2.ResumeLayout(False)
        Me.myTab2.PerformLayout()
        Me.myTab3.ResumeLayout(False)
        Me.myTab3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.myTab4.ResumeLayout(False)
        Me.myTab4.PerformLayout()
        Me.myTab5.ResumeLayout(False)
        Me.myTab5.PerformLayout()
        Me.myTab6.ResumeLayout(False)
        Me.myTab6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
