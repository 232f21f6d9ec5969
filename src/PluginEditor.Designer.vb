<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PluginEditor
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

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panelFileList = New System.Windows.Forms.Panel()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.searchBox2 = New System.Windows.Forms.TextBox()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.searchBox = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.programsList = New System.Windows.Forms.ListBox()
        Me.fileListBox = New System.Windows.Forms.ListBox()
        Me.panelAddNewApp = New System.Windows.Forms.Panel()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.panelEditProgramInfo = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.panelDetection = New System.Windows.Forms.Panel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.detectionCommandChooser = New System.Windows.Forms.ComboBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.ruleN = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.detectionRulesBox = New System.Windows.Forms.ListBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.panelCleaningOptions = New System.Windows.Forms.Panel()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.checkList = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.delON = New System.Windows.Forms.CheckBox()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.groupsBox = New System.Windows.Forms.ListBox()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.panelResults = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.logOK = New System.Windows.Forms.TextBox()
        Me.logFAIL = New System.Windows.Forms.TextBox()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.panelCommands = New System.Windows.Forms.Panel()
        Me.commandsList = New System.Windows.Forms.TextBox()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.panelCloseBeforeCleanup = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.panelAddDescription = New System.Windows.Forms.Panel()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.panelAddONSELECT = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.radioONSELECT2 = New System.Windows.Forms.RadioButton()
        Me.radioONSELECT1 = New System.Windows.Forms.RadioButton()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.panelAddONDELETE = New System.Windows.Forms.Panel()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.radioDELETE7 = New System.Windows.Forms.RadioButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.radioDELETE6 = New System.Windows.Forms.RadioButton()
        Me.radioDELETE5 = New System.Windows.Forms.RadioButton()
        Me.radioDELETE4 = New System.Windows.Forms.RadioButton()
        Me.p5i = New System.Windows.Forms.TextBox()
        Me.p5 = New System.Windows.Forms.Label()
        Me.p4i = New System.Windows.Forms.TextBox()
        Me.p4 = New System.Windows.Forms.Label()
        Me.p3i = New System.Windows.Forms.TextBox()
        Me.p3 = New System.Windows.Forms.Label()
        Me.p2i = New System.Windows.Forms.TextBox()
        Me.p2 = New System.Windows.Forms.Label()
        Me.p1i = New System.Windows.Forms.TextBox()
        Me.p1 = New System.Windows.Forms.Label()
        Me.radioDELETE3 = New System.Windows.Forms.RadioButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.radioDELETE2 = New System.Windows.Forms.RadioButton()
        Me.radioDELETE1 = New System.Windows.Forms.RadioButton()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.PanelRenameDescriptions = New System.Windows.Forms.Panel()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.AllDescr = New System.Windows.Forms.ListBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.TextBoxRD = New System.Windows.Forms.TextBox()
        Me.allDescriptions = New System.Windows.Forms.ListBox()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.panelFileList.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAddNewApp.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelEditProgramInfo.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelDetection.SuspendLayout()
        Me.panelCleaningOptions.SuspendLayout()
        Me.panelResults.SuspendLayout()
        Me.panelCommands.SuspendLayout()
        Me.panelCloseBeforeCleanup.SuspendLayout()
        Me.panelAddDescription.SuspendLayout()
        Me.panelAddONSELECT.SuspendLayout()
        Me.panelAddONDELETE.SuspendLayout()
        Me.PanelRenameDescriptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelFileList
        '
        Me.panelFileList.Controls.Add(Me.Button46)
        Me.panelFileList.Controls.Add(Me.Label38)
        Me.panelFileList.Controls.Add(Me.CheckBox8)
        Me.panelFileList.Controls.Add(Me.ComboBox2)
        Me.panelFileList.Controls.Add(Me.Label29)
        Me.panelFileList.Controls.Add(Me.Label27)
        Me.panelFileList.Controls.Add(Me.searchBox2)
        Me.panelFileList.Controls.Add(Me.Button32)
        Me.panelFileList.Controls.Add(Me.Button31)
        Me.panelFileList.Controls.Add(Me.Button13)
        Me.panelFileList.Controls.Add(Me.Button19)
        Me.panelFileList.Controls.Add(Me.Button18)
        Me.panelFileList.Controls.Add(Me.Button14)
        Me.panelFileList.Controls.Add(Me.Button9)
        Me.panelFileList.Controls.Add(Me.Button8)
        Me.panelFileList.Controls.Add(Me.searchBox)
        Me.panelFileList.Controls.Add(Me.LinkLabel1)
        Me.panelFileList.Controls.Add(Me.Button5)
        Me.panelFileList.Controls.Add(Me.PictureBox3)
        Me.panelFileList.Controls.Add(Me.Label6)
        Me.panelFileList.Controls.Add(Me.Button1)
        Me.panelFileList.Controls.Add(Me.programsList)
        Me.panelFileList.Controls.Add(Me.fileListBox)
        Me.panelFileList.Location = New System.Drawing.Point(0, 0)
        Me.panelFileList.Name = "panelFileList"
        Me.panelFileList.Size = New System.Drawing.Size(700, 630)
        Me.panelFileList.TabIndex = 0
        '
        'Button46
        '
        Me.Button46.Location = New System.Drawing.Point(324, 579)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(166, 34)
        Me.Button46.TabIndex = 46
        Me.Button46.Text = "rename descriptions"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(328, 527)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(53, 18)
        Me.Label38.TabIndex = 45
        Me.Label38.Text = "Label38"
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(15, 101)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(284, 22)
        Me.CheckBox8.TabIndex = 44
        Me.CheckBox8.Text = "Those, whos revision was over 6 month ago"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(12, 71)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(290, 26)
        Me.ComboBox2.TabIndex = 43
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(150, 9)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(130, 18)
        Me.Label29.TabIndex = 42
        Me.Label29.Text = "File content contains"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(12, 9)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(88, 18)
        Me.Label27.TabIndex = 41
        Me.Label27.Text = "Title contains"
        '
        'searchBox2
        '
        Me.searchBox2.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.searchBox2.Location = New System.Drawing.Point(153, 30)
        Me.searchBox2.Name = "searchBox2"
        Me.searchBox2.Size = New System.Drawing.Size(119, 26)
        Me.searchBox2.TabIndex = 40
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(375, 486)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(50, 33)
        Me.Button32.TabIndex = 39
        Me.Button32.Text = "Down"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(325, 485)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(44, 34)
        Me.Button31.TabIndex = 38
        Me.Button31.Text = "Up"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button13.Location = New System.Drawing.Point(324, 278)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(352, 34)
        Me.Button13.TabIndex = 34
        Me.Button13.Text = "Rules Before Calc And Cleanup"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button19.Location = New System.Drawing.Point(508, 486)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(79, 33)
        Me.Button19.TabIndex = 22
        Me.Button19.Text = "Duplicate"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button18.Location = New System.Drawing.Point(413, 232)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(181, 33)
        Me.Button18.TabIndex = 21
        Me.Button18.Text = "Check Installation"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("Trebuchet MS", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button14.Location = New System.Drawing.Point(324, 323)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(352, 75)
        Me.Button14.TabIndex = 20
        Me.Button14.Text = "Cleaning Options"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button9.Location = New System.Drawing.Point(508, 184)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(168, 34)
        Me.Button9.TabIndex = 19
        Me.Button9.Text = "Detection"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button8.Location = New System.Drawing.Point(275, 30)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(27, 24)
        Me.Button8.TabIndex = 18
        Me.Button8.Text = "X"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'searchBox
        '
        Me.searchBox.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.searchBox.Location = New System.Drawing.Point(12, 30)
        Me.searchBox.Name = "searchBox"
        Me.searchBox.Size = New System.Drawing.Size(135, 26)
        Me.searchBox.TabIndex = 17
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(478, 408)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(49, 18)
        Me.LinkLabel1.TabIndex = 16
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "000.ini"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button5.Location = New System.Drawing.Point(324, 184)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(181, 34)
        Me.Button5.TabIndex = 14
        Me.Button5.Text = "Edit Program Info"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(469, 6)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox3.TabIndex = 13
        Me.PictureBox3.TabStop = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(324, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(365, 88)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Program Name"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.Location = New System.Drawing.Point(602, 485)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 33)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "New"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'programsList
        '
        Me.programsList.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.programsList.FormattingEnabled = True
        Me.programsList.ItemHeight = 22
        Me.programsList.Location = New System.Drawing.Point(12, 125)
        Me.programsList.Name = "programsList"
        Me.programsList.Size = New System.Drawing.Size(290, 488)
        Me.programsList.TabIndex = 1
        '
        'fileListBox
        '
        Me.fileListBox.FormattingEnabled = True
        Me.fileListBox.ItemHeight = 18
        Me.fileListBox.Location = New System.Drawing.Point(614, 3)
        Me.fileListBox.Name = "fileListBox"
        Me.fileListBox.Size = New System.Drawing.Size(82, 22)
        Me.fileListBox.TabIndex = 0
        Me.fileListBox.Visible = False
        '
        'panelAddNewApp
        '
        Me.panelAddNewApp.Controls.Add(Me.Button43)
        Me.panelAddNewApp.Controls.Add(Me.TextBox13)
        Me.panelAddNewApp.Controls.Add(Me.Label30)
        Me.panelAddNewApp.Controls.Add(Me.TextBox19)
        Me.panelAddNewApp.Controls.Add(Me.Label26)
        Me.panelAddNewApp.Controls.Add(Me.TextBox2)
        Me.panelAddNewApp.Controls.Add(Me.Label4)
        Me.panelAddNewApp.Controls.Add(Me.Label3)
        Me.panelAddNewApp.Controls.Add(Me.Button4)
        Me.panelAddNewApp.Controls.Add(Me.Button3)
        Me.panelAddNewApp.Controls.Add(Me.Label1)
        Me.panelAddNewApp.Controls.Add(Me.PictureBox2)
        Me.panelAddNewApp.Controls.Add(Me.Button2)
        Me.panelAddNewApp.Location = New System.Drawing.Point(1111, 25)
        Me.panelAddNewApp.Name = "panelAddNewApp"
        Me.panelAddNewApp.Size = New System.Drawing.Size(700, 630)
        Me.panelAddNewApp.TabIndex = 2
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(92, 240)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(23, 30)
        Me.Button43.TabIndex = 30
        Me.Button43.Text = "+"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'TextBox13
        '
        Me.TextBox13.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox13.Location = New System.Drawing.Point(18, 240)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(68, 30)
        Me.TextBox13.TabIndex = 14
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label30.Location = New System.Drawing.Point(16, 216)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 18)
        Me.Label30.TabIndex = 13
        Me.Label30.Text = "UID"
        '
        'TextBox19
        '
        Me.TextBox19.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox19.Location = New System.Drawing.Point(18, 169)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(633, 30)
        Me.TextBox19.TabIndex = 12
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label26.Location = New System.Drawing.Point(16, 148)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(32, 18)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "URL"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(18, 36)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(633, 30)
        Me.TextBox2.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(238, 18)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Create program title, without version"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 18)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Executable file"
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button4.Location = New System.Drawing.Point(501, 584)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(175, 34)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Create"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button3.Location = New System.Drawing.Point(14, 580)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(175, 34)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Cancel and Back"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Click button below to select it..."
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(279, 310)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.Location = New System.Drawing.Point(23, 310)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(250, 34)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Select Icon From Exe (any)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'panelEditProgramInfo
        '
        Me.panelEditProgramInfo.Controls.Add(Me.Label36)
        Me.panelEditProgramInfo.Controls.Add(Me.Button45)
        Me.panelEditProgramInfo.Controls.Add(Me.TextBox20)
        Me.panelEditProgramInfo.Controls.Add(Me.Label35)
        Me.panelEditProgramInfo.Controls.Add(Me.ComboBox1)
        Me.panelEditProgramInfo.Controls.Add(Me.Label34)
        Me.panelEditProgramInfo.Controls.Add(Me.TextBox14)
        Me.panelEditProgramInfo.Controls.Add(Me.Label33)
        Me.panelEditProgramInfo.Controls.Add(Me.Button7)
        Me.panelEditProgramInfo.Controls.Add(Me.Label31)
        Me.panelEditProgramInfo.Controls.Add(Me.Button42)
        Me.panelEditProgramInfo.Controls.Add(Me.CheckBox7)
        Me.panelEditProgramInfo.Controls.Add(Me.TextBox15)
        Me.panelEditProgramInfo.Controls.Add(Me.Label19)
        Me.panelEditProgramInfo.Controls.Add(Me.TextBox5)
        Me.panelEditProgramInfo.Controls.Add(Me.Label8)
        Me.panelEditProgramInfo.Controls.Add(Me.PictureBox4)
        Me.panelEditProgramInfo.Controls.Add(Me.TextBox3)
        Me.panelEditProgramInfo.Controls.Add(Me.Label5)
        Me.panelEditProgramInfo.Controls.Add(Me.Button6)
        Me.panelEditProgramInfo.Location = New System.Drawing.Point(968, 137)
        Me.panelEditProgramInfo.Name = "panelEditProgramInfo"
        Me.panelEditProgramInfo.Size = New System.Drawing.Size(700, 630)
        Me.panelEditProgramInfo.TabIndex = 2
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(294, 266)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(53, 18)
        Me.Label36.TabIndex = 39
        Me.Label36.Text = "Label36"
        '
        'Button45
        '
        Me.Button45.Location = New System.Drawing.Point(495, 224)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(54, 28)
        Me.Button45.TabIndex = 38
        Me.Button45.Text = "Now"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'TextBox20
        '
        Me.TextBox20.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox20.Location = New System.Drawing.Point(289, 228)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(173, 30)
        Me.TextBox20.TabIndex = 37
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label35.Location = New System.Drawing.Point(286, 205)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(263, 18)
        Me.Label35.TabIndex = 36
        Me.Label35.Text = "Дата ревизии (когда проверена работа)"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"", "Windows", "Chromium-based browsers", "FireFox-based browsers", "Universal apps"})
        Me.ComboBox1.Location = New System.Drawing.Point(16, 291)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(247, 26)
        Me.ComboBox1.TabIndex = 35
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label34.Location = New System.Drawing.Point(14, 267)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 18)
        Me.Label34.TabIndex = 34
        Me.Label34.Text = "Группа"
        '
        'TextBox14
        '
        Me.TextBox14.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox14.Location = New System.Drawing.Point(17, 232)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(246, 30)
        Me.TextBox14.TabIndex = 33
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label33.Location = New System.Drawing.Point(14, 205)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(148, 18)
        Me.Label33.TabIndex = 31
        Me.Label33.Text = "SPECIALV переменная"
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button7.Location = New System.Drawing.Point(604, 124)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 27)
        Me.Button7.TabIndex = 15
        Me.Button7.Text = "Select PNG"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(601, 100)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(86, 28)
        Me.Label31.TabIndex = 30
        Me.Label31.Text = "PNG, 80x80 size"
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(430, 44)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(23, 30)
        Me.Button42.TabIndex = 29
        Me.Button42.Text = "+"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(17, 163)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(203, 22)
        Me.CheckBox7.TabIndex = 28
        Me.CheckBox7.Text = "windows store UNIVERSAL app"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'TextBox15
        '
        Me.TextBox15.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox15.Location = New System.Drawing.Point(351, 44)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(73, 30)
        Me.TextBox15.TabIndex = 27
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.Location = New System.Drawing.Point(348, 17)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 18)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "UID"
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(17, 117)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(436, 30)
        Me.TextBox5.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(14, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 18)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Home page"
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(604, 17)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox4.TabIndex = 14
        Me.PictureBox4.TabStop = False
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(17, 46)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(309, 30)
        Me.TextBox3.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 18)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Edit program title"
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button6.Location = New System.Drawing.Point(509, 578)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(175, 34)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "Save"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'panelDetection
        '
        Me.panelDetection.Controls.Add(Me.LinkLabel3)
        Me.panelDetection.Controls.Add(Me.TextBox21)
        Me.panelDetection.Controls.Add(Me.Label37)
        Me.panelDetection.Controls.Add(Me.TextBox7)
        Me.panelDetection.Controls.Add(Me.Label11)
        Me.panelDetection.Controls.Add(Me.TextBox6)
        Me.panelDetection.Controls.Add(Me.Label10)
        Me.panelDetection.Controls.Add(Me.Label9)
        Me.panelDetection.Controls.Add(Me.detectionCommandChooser)
        Me.panelDetection.Controls.Add(Me.TextBox4)
        Me.panelDetection.Controls.Add(Me.Label7)
        Me.panelDetection.Controls.Add(Me.Button12)
        Me.panelDetection.Controls.Add(Me.ruleN)
        Me.panelDetection.Controls.Add(Me.TextBox1)
        Me.panelDetection.Controls.Add(Me.Label2)
        Me.panelDetection.Controls.Add(Me.detectionRulesBox)
        Me.panelDetection.Controls.Add(Me.Button11)
        Me.panelDetection.Controls.Add(Me.Button10)
        Me.panelDetection.Location = New System.Drawing.Point(1007, 92)
        Me.panelDetection.Name = "panelDetection"
        Me.panelDetection.Size = New System.Drawing.Size(700, 630)
        Me.panelDetection.TabIndex = 2
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(601, 181)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(71, 18)
        Me.LinkLabel3.TabIndex = 24
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "LinkLabel3"
        '
        'TextBox21
        '
        Me.TextBox21.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox21.Location = New System.Drawing.Point(14, 395)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(659, 26)
        Me.TextBox21.TabIndex = 23
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label37.Location = New System.Drawing.Point(12, 374)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(244, 18)
        Me.Label37.TabIndex = 22
        Me.Label37.Text = "Exe name for TRAY monitoring service"
        '
        'TextBox7
        '
        Me.TextBox7.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(15, 336)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(659, 26)
        Me.TextBox7.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 315)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 18)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Param 2"
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(15, 277)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(659, 26)
        Me.TextBox6.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 256)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 18)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Param 1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 194)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(343, 18)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Type of command (5 first characters is a command ID)"
        '
        'detectionCommandChooser
        '
        Me.detectionCommandChooser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.detectionCommandChooser.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.detectionCommandChooser.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.detectionCommandChooser.FormattingEnabled = True
        Me.detectionCommandChooser.Location = New System.Drawing.Point(14, 215)
        Me.detectionCommandChooser.Name = "detectionCommandChooser"
        Me.detectionCommandChooser.Size = New System.Drawing.Size(660, 30)
        Me.detectionCommandChooser.TabIndex = 16
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(257, 155)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(416, 26)
        Me.TextBox4.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(254, 133)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(182, 18)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Executable file to search for"
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button12.Location = New System.Drawing.Point(471, 577)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(203, 34)
        Me.Button12.TabIndex = 13
        Me.Button12.Text = "Save and Test all"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'ruleN
        '
        Me.ruleN.AutoSize = True
        Me.ruleN.Font = New System.Drawing.Font("Trebuchet MS", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ruleN.Location = New System.Drawing.Point(459, 11)
        Me.ruleN.Name = "ruleN"
        Me.ruleN.Size = New System.Drawing.Size(52, 61)
        Me.ruleN.TabIndex = 12
        Me.ruleN.Text = "#"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(15, 155)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(217, 26)
        Me.TextBox1.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 18)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Title of rule"
        '
        'detectionRulesBox
        '
        Me.detectionRulesBox.FormattingEnabled = True
        Me.detectionRulesBox.ItemHeight = 18
        Me.detectionRulesBox.Location = New System.Drawing.Point(15, 15)
        Me.detectionRulesBox.Name = "detectionRulesBox"
        Me.detectionRulesBox.ScrollAlwaysVisible = True
        Me.detectionRulesBox.Size = New System.Drawing.Size(421, 94)
        Me.detectionRulesBox.TabIndex = 9
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button11.Location = New System.Drawing.Point(469, 75)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(167, 34)
        Me.Button11.TabIndex = 8
        Me.Button11.Text = "Add Rule"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button10.Location = New System.Drawing.Point(15, 577)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(210, 34)
        Me.Button10.TabIndex = 7
        Me.Button10.Text = "Back"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'panelCleaningOptions
        '
        Me.panelCleaningOptions.Controls.Add(Me.Label39)
        Me.panelCleaningOptions.Controls.Add(Me.CheckBox9)
        Me.panelCleaningOptions.Controls.Add(Me.Button30)
        Me.panelCleaningOptions.Controls.Add(Me.Button27)
        Me.panelCleaningOptions.Controls.Add(Me.LinkLabel2)
        Me.panelCleaningOptions.Controls.Add(Me.Button23)
        Me.panelCleaningOptions.Controls.Add(Me.checkList)
        Me.panelCleaningOptions.Controls.Add(Me.Label28)
        Me.panelCleaningOptions.Controls.Add(Me.Button36)
        Me.panelCleaningOptions.Controls.Add(Me.Button35)
        Me.panelCleaningOptions.Controls.Add(Me.CheckBox5)
        Me.panelCleaningOptions.Controls.Add(Me.delON)
        Me.panelCleaningOptions.Controls.Add(Me.Button22)
        Me.panelCleaningOptions.Controls.Add(Me.Button21)
        Me.panelCleaningOptions.Controls.Add(Me.Button20)
        Me.panelCleaningOptions.Controls.Add(Me.TextBox10)
        Me.panelCleaningOptions.Controls.Add(Me.TextBox9)
        Me.panelCleaningOptions.Controls.Add(Me.Label14)
        Me.panelCleaningOptions.Controls.Add(Me.Label13)
        Me.panelCleaningOptions.Controls.Add(Me.CheckBox1)
        Me.panelCleaningOptions.Controls.Add(Me.Button17)
        Me.panelCleaningOptions.Controls.Add(Me.TextBox8)
        Me.panelCleaningOptions.Controls.Add(Me.Label12)
        Me.panelCleaningOptions.Controls.Add(Me.Button16)
        Me.panelCleaningOptions.Controls.Add(Me.groupsBox)
        Me.panelCleaningOptions.Controls.Add(Me.Button15)
        Me.panelCleaningOptions.Location = New System.Drawing.Point(990, 117)
        Me.panelCleaningOptions.Name = "panelCleaningOptions"
        Me.panelCleaningOptions.Size = New System.Drawing.Size(700, 630)
        Me.panelCleaningOptions.TabIndex = 2
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Red
        Me.Label39.Location = New System.Drawing.Point(423, 160)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(274, 35)
        Me.Label39.TabIndex = 44
        Me.Label39.Text = "PRO should not stop user from main goal - privacy, better use 2nd-importance options like logs"
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(427, 135)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(256, 22)
        Me.CheckBox9.TabIndex = 43
        Me.CheckBox9.Text = "PRO (auto disables selected by default)"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(426, 288)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(187, 26)
        Me.Button30.TabIndex = 42
        Me.Button30.Text = "Separator Grave Accent `"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button27.Location = New System.Drawing.Point(228, 3)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(66, 26)
        Me.Button27.TabIndex = 41
        Me.Button27.Text = "Refresh"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(618, 14)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(49, 18)
        Me.LinkLabel2.TabIndex = 40
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "000.ini"
        '
        'Button23
        '
        Me.Button23.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button23.Location = New System.Drawing.Point(353, 3)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(47, 26)
        Me.Button23.TabIndex = 39
        Me.Button23.Text = "Del"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'checkList
        '
        Me.checkList.Location = New System.Drawing.Point(427, 224)
        Me.checkList.Name = "checkList"
        Me.checkList.Size = New System.Drawing.Size(256, 23)
        Me.checkList.TabIndex = 38
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(424, 201)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(132, 18)
        Me.Label28.TabIndex = 37
        Me.Label28.Text = "CheckList, any words"
        '
        'Button36
        '
        Me.Button36.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button36.Location = New System.Drawing.Point(424, 582)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(59, 34)
        Me.Button36.TabIndex = 36
        Me.Button36.Text = "Add"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button35.Location = New System.Drawing.Point(383, 363)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(59, 29)
        Me.Button35.TabIndex = 35
        Me.Button35.Text = "Add"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(427, 113)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(91, 22)
        Me.CheckBox5.TabIndex = 34
        Me.CheckBox5.Text = "Admin only"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'delON
        '
        Me.delON.AutoSize = True
        Me.delON.Location = New System.Drawing.Point(328, 589)
        Me.delON.Name = "delON"
        Me.delON.Size = New System.Drawing.Size(90, 22)
        Me.delON.TabIndex = 33
        Me.delON.Text = "Delete: ON"
        Me.delON.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button22.Location = New System.Drawing.Point(489, 582)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(189, 34)
        Me.Button22.TabIndex = 31
        Me.Button22.Text = "Save, Test ONDELETE"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button21.Location = New System.Drawing.Point(427, 253)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(123, 26)
        Me.Button21.TabIndex = 30
        Me.Button21.Text = "Full list of values"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button20.Location = New System.Drawing.Point(448, 362)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(188, 29)
        Me.Button20.TabIndex = 28
        Me.Button20.Text = "Save, Test ONSELECT"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'TextBox10
        '
        Me.TextBox10.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox10.Location = New System.Drawing.Point(15, 413)
        Me.TextBox10.Multiline = True
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox10.Size = New System.Drawing.Size(663, 159)
        Me.TextBox10.TabIndex = 27
        '
        'TextBox9
        '
        Me.TextBox9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox9.Location = New System.Drawing.Point(17, 342)
        Me.TextBox9.Multiline = True
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox9.Size = New System.Drawing.Size(661, 40)
        Me.TextBox9.TabIndex = 26
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(14, 392)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(167, 18)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Script on calculate/delete"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(14, 321)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(172, 18)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Script on group's selection"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(427, 92)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(138, 22)
        Me.CheckBox1.TabIndex = 23
        Me.CheckBox1.Text = "Selected by default"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button17.Location = New System.Drawing.Point(92, 582)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(220, 34)
        Me.Button17.TabIndex = 22
        Me.Button17.Text = "Save"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(427, 35)
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(256, 50)
        Me.TextBox8.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.Location = New System.Drawing.Point(424, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 18)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Title in english"
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button16.Location = New System.Drawing.Point(300, 3)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(47, 26)
        Me.Button16.TabIndex = 10
        Me.Button16.Text = "New"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'groupsBox
        '
        Me.groupsBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.groupsBox.FormattingEnabled = True
        Me.groupsBox.ItemHeight = 14
        Me.groupsBox.Location = New System.Drawing.Point(15, 15)
        Me.groupsBox.Name = "groupsBox"
        Me.groupsBox.ScrollAlwaysVisible = True
        Me.groupsBox.Size = New System.Drawing.Size(403, 298)
        Me.groupsBox.TabIndex = 9
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button15.Location = New System.Drawing.Point(15, 582)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(71, 34)
        Me.Button15.TabIndex = 8
        Me.Button15.Text = "Back"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'panelResults
        '
        Me.panelResults.Controls.Add(Me.Label15)
        Me.panelResults.Controls.Add(Me.logOK)
        Me.panelResults.Controls.Add(Me.logFAIL)
        Me.panelResults.Controls.Add(Me.Button24)
        Me.panelResults.Location = New System.Drawing.Point(1037, 80)
        Me.panelResults.Name = "panelResults"
        Me.panelResults.Size = New System.Drawing.Size(700, 630)
        Me.panelResults.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 568)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(473, 59)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Label15"
        '
        'logOK
        '
        Me.logOK.BackColor = System.Drawing.Color.Honeydew
        Me.logOK.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.logOK.Location = New System.Drawing.Point(15, 15)
        Me.logOK.Multiline = True
        Me.logOK.Name = "logOK"
        Me.logOK.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.logOK.Size = New System.Drawing.Size(668, 313)
        Me.logOK.TabIndex = 29
        '
        'logFAIL
        '
        Me.logFAIL.BackColor = System.Drawing.Color.LavenderBlush
        Me.logFAIL.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.logFAIL.Location = New System.Drawing.Point(15, 334)
        Me.logFAIL.Multiline = True
        Me.logFAIL.Name = "logFAIL"
        Me.logFAIL.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.logFAIL.Size = New System.Drawing.Size(668, 231)
        Me.logFAIL.TabIndex = 28
        '
        'Button24
        '
        Me.Button24.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button24.Location = New System.Drawing.Point(536, 580)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(147, 34)
        Me.Button24.TabIndex = 9
        Me.Button24.Text = "Back"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'panelCommands
        '
        Me.panelCommands.Controls.Add(Me.commandsList)
        Me.panelCommands.Controls.Add(Me.Button25)
        Me.panelCommands.Location = New System.Drawing.Point(1062, 61)
        Me.panelCommands.Name = "panelCommands"
        Me.panelCommands.Size = New System.Drawing.Size(700, 630)
        Me.panelCommands.TabIndex = 4
        '
        'commandsList
        '
        Me.commandsList.Location = New System.Drawing.Point(15, 15)
        Me.commandsList.Multiline = True
        Me.commandsList.Name = "commandsList"
        Me.commandsList.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.commandsList.Size = New System.Drawing.Size(669, 555)
        Me.commandsList.TabIndex = 11
        '
        'Button25
        '
        Me.Button25.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button25.Location = New System.Drawing.Point(509, 576)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(175, 34)
        Me.Button25.TabIndex = 10
        Me.Button25.Text = "Back"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'panelCloseBeforeCleanup
        '
        Me.panelCloseBeforeCleanup.Controls.Add(Me.Label32)
        Me.panelCloseBeforeCleanup.Controls.Add(Me.CheckBox6)
        Me.panelCloseBeforeCleanup.Controls.Add(Me.Label18)
        Me.panelCloseBeforeCleanup.Controls.Add(Me.Label25)
        Me.panelCloseBeforeCleanup.Controls.Add(Me.CheckBox4)
        Me.panelCloseBeforeCleanup.Controls.Add(Me.CheckBox3)
        Me.panelCloseBeforeCleanup.Controls.Add(Me.CheckBox2)
        Me.panelCloseBeforeCleanup.Controls.Add(Me.Button29)
        Me.panelCloseBeforeCleanup.Controls.Add(Me.Label16)
        Me.panelCloseBeforeCleanup.Controls.Add(Me.TextBox12)
        Me.panelCloseBeforeCleanup.Controls.Add(Me.Button28)
        Me.panelCloseBeforeCleanup.Controls.Add(Me.TextBox11)
        Me.panelCloseBeforeCleanup.Controls.Add(Me.Button26)
        Me.panelCloseBeforeCleanup.Location = New System.Drawing.Point(951, 154)
        Me.panelCloseBeforeCleanup.Name = "panelCloseBeforeCleanup"
        Me.panelCloseBeforeCleanup.Size = New System.Drawing.Size(700, 630)
        Me.panelCloseBeforeCleanup.TabIndex = 5
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(16, 371)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(205, 18)
        Me.Label32.TabIndex = 39
        Me.Label32.Text = "Select options just for TEST NOW"
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.Location = New System.Drawing.Point(19, 486)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(350, 22)
        Me.CheckBox6.TabIndex = 38
        Me.CheckBox6.Text = "Check during removal (otherwise: cs startup imitation)"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label18.Location = New System.Drawing.Point(13, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(287, 22)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "Rules before calculation and cleanup"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label25.Location = New System.Drawing.Point(16, 171)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(331, 36)
        Me.Label25.TabIndex = 36
        Me.Label25.Text = "CLOSE EXE eee.exe (for cleanup mode)" & vbCrLf & "UNAVAILABLE IFEXE eee.exe (for calc mode on startup)"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(19, 430)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(285, 22)
        Me.CheckBox4.TabIndex = 35
        Me.CheckBox4.Text = "Just skip running apps, dont offer shutdown"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Location = New System.Drawing.Point(19, 402)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(208, 22)
        Me.CheckBox3.TabIndex = 34
        Me.CheckBox3.Text = "Ask to Shut Down running apps"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(19, 458)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(198, 22)
        Me.CheckBox2.TabIndex = 33
        Me.CheckBox2.Text = "Auto Shut Down running apps"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button29.Location = New System.Drawing.Point(434, 48)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(247, 23)
        Me.Button29.TabIndex = 32
        Me.Button29.Text = "Get Running Apps"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(431, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(86, 18)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Running apps"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox12.Location = New System.Drawing.Point(434, 77)
        Me.TextBox12.Multiline = True
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox12.Size = New System.Drawing.Size(247, 501)
        Me.TextBox12.TabIndex = 30
        '
        'Button28
        '
        Me.Button28.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button28.Location = New System.Drawing.Point(468, 584)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(213, 34)
        Me.Button28.TabIndex = 29
        Me.Button28.Text = "Save and Test"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'TextBox11
        '
        Me.TextBox11.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox11.Location = New System.Drawing.Point(15, 48)
        Me.TextBox11.Multiline = True
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox11.Size = New System.Drawing.Size(413, 120)
        Me.TextBox11.TabIndex = 28
        '
        'Button26
        '
        Me.Button26.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button26.Location = New System.Drawing.Point(15, 584)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(197, 34)
        Me.Button26.TabIndex = 9
        Me.Button26.Text = "Back"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'panelAddDescription
        '
        Me.panelAddDescription.Controls.Add(Me.ListBox2)
        Me.panelAddDescription.Controls.Add(Me.ListBox1)
        Me.panelAddDescription.Controls.Add(Me.Label21)
        Me.panelAddDescription.Controls.Add(Me.Label20)
        Me.panelAddDescription.Controls.Add(Me.TextBox16)
        Me.panelAddDescription.Controls.Add(Me.Button34)
        Me.panelAddDescription.Controls.Add(Me.Button33)
        Me.panelAddDescription.Location = New System.Drawing.Point(926, 176)
        Me.panelAddDescription.Name = "panelAddDescription"
        Me.panelAddDescription.Size = New System.Drawing.Size(700, 630)
        Me.panelAddDescription.TabIndex = 2
        '
        'ListBox2
        '
        Me.ListBox2.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 22
        Me.ListBox2.Location = New System.Drawing.Point(17, 114)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(659, 444)
        Me.ListBox2.TabIndex = 28
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 22
        Me.ListBox1.Location = New System.Drawing.Point(335, 84)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(244, 70)
        Me.ListBox1.TabIndex = 27
        Me.ListBox1.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 84)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(148, 18)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "Or select from available"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label20.Location = New System.Drawing.Point(13, 13)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(169, 24)
        Me.Label20.TabIndex = 25
        Me.Label20.Text = "Choose description"
        '
        'TextBox16
        '
        Me.TextBox16.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox16.Location = New System.Drawing.Point(17, 40)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(659, 30)
        Me.TextBox16.TabIndex = 24
        '
        'Button34
        '
        Me.Button34.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button34.Location = New System.Drawing.Point(468, 580)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(208, 34)
        Me.Button34.TabIndex = 23
        Me.Button34.Text = "Add"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button33.Location = New System.Drawing.Point(17, 580)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(208, 34)
        Me.Button33.TabIndex = 9
        Me.Button33.Text = "Back"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'panelAddONSELECT
        '
        Me.panelAddONSELECT.Controls.Add(Me.Label22)
        Me.panelAddONSELECT.Controls.Add(Me.TextBox17)
        Me.panelAddONSELECT.Controls.Add(Me.radioONSELECT2)
        Me.panelAddONSELECT.Controls.Add(Me.radioONSELECT1)
        Me.panelAddONSELECT.Controls.Add(Me.Button38)
        Me.panelAddONSELECT.Controls.Add(Me.Button37)
        Me.panelAddONSELECT.Location = New System.Drawing.Point(1087, 40)
        Me.panelAddONSELECT.Name = "panelAddONSELECT"
        Me.panelAddONSELECT.Size = New System.Drawing.Size(700, 630)
        Me.panelAddONSELECT.TabIndex = 2
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(23, 109)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 18)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "With this text"
        '
        'TextBox17
        '
        Me.TextBox17.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox17.Location = New System.Drawing.Point(26, 136)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(659, 30)
        Me.TextBox17.TabIndex = 13
        '
        'radioONSELECT2
        '
        Me.radioONSELECT2.AutoSize = True
        Me.radioONSELECT2.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.radioONSELECT2.Location = New System.Drawing.Point(24, 58)
        Me.radioONSELECT2.Name = "radioONSELECT2"
        Me.radioONSELECT2.Size = New System.Drawing.Size(411, 28)
        Me.radioONSELECT2.TabIndex = 12
        Me.radioONSELECT2.TabStop = True
        Me.radioONSELECT2.Text = "Show user promt on group selection (yes/no)"
        Me.radioONSELECT2.UseVisualStyleBackColor = True
        '
        'radioONSELECT1
        '
        Me.radioONSELECT1.AutoSize = True
        Me.radioONSELECT1.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.radioONSELECT1.Location = New System.Drawing.Point(24, 24)
        Me.radioONSELECT1.Name = "radioONSELECT1"
        Me.radioONSELECT1.Size = New System.Drawing.Size(323, 28)
        Me.radioONSELECT1.TabIndex = 11
        Me.radioONSELECT1.TabStop = True
        Me.radioONSELECT1.Text = "Show user alert on group selection"
        Me.radioONSELECT1.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button38.Location = New System.Drawing.Point(480, 582)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(205, 34)
        Me.Button38.TabIndex = 10
        Me.Button38.Text = "Add"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button37.Location = New System.Drawing.Point(13, 582)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(164, 34)
        Me.Button37.TabIndex = 9
        Me.Button37.Text = "Back"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'panelAddONDELETE
        '
        Me.panelAddONDELETE.Controls.Add(Me.Button44)
        Me.panelAddONDELETE.Controls.Add(Me.Button41)
        Me.panelAddONDELETE.Controls.Add(Me.Label17)
        Me.panelAddONDELETE.Controls.Add(Me.radioDELETE7)
        Me.panelAddONDELETE.Controls.Add(Me.Label24)
        Me.panelAddONDELETE.Controls.Add(Me.radioDELETE6)
        Me.panelAddONDELETE.Controls.Add(Me.radioDELETE5)
        Me.panelAddONDELETE.Controls.Add(Me.radioDELETE4)
        Me.panelAddONDELETE.Controls.Add(Me.p5i)
        Me.panelAddONDELETE.Controls.Add(Me.p5)
        Me.panelAddONDELETE.Controls.Add(Me.p4i)
        Me.panelAddONDELETE.Controls.Add(Me.p4)
        Me.panelAddONDELETE.Controls.Add(Me.p3i)
        Me.panelAddONDELETE.Controls.Add(Me.p3)
        Me.panelAddONDELETE.Controls.Add(Me.p2i)
        Me.panelAddONDELETE.Controls.Add(Me.p2)
        Me.panelAddONDELETE.Controls.Add(Me.p1i)
        Me.panelAddONDELETE.Controls.Add(Me.p1)
        Me.panelAddONDELETE.Controls.Add(Me.radioDELETE3)
        Me.panelAddONDELETE.Controls.Add(Me.Label23)
        Me.panelAddONDELETE.Controls.Add(Me.TextBox18)
        Me.panelAddONDELETE.Controls.Add(Me.radioDELETE2)
        Me.panelAddONDELETE.Controls.Add(Me.radioDELETE1)
        Me.panelAddONDELETE.Controls.Add(Me.Button40)
        Me.panelAddONDELETE.Controls.Add(Me.Button39)
        Me.panelAddONDELETE.Location = New System.Drawing.Point(1134, 6)
        Me.panelAddONDELETE.Name = "panelAddONDELETE"
        Me.panelAddONDELETE.Size = New System.Drawing.Size(700, 630)
        Me.panelAddONDELETE.TabIndex = 2
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(242, 485)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(216, 32)
        Me.Button44.TabIndex = 35
        Me.Button44.Text = "Insert Double Grave Accent `"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(464, 485)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(213, 32)
        Me.Button41.TabIndex = 34
        Me.Button41.Text = "Copy Separator Grave Accent `"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(18, 177)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(269, 18)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "You may use ' (chr96) if info contains spaces"
        '
        'radioDELETE7
        '
        Me.radioDELETE7.AutoSize = True
        Me.radioDELETE7.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.radioDELETE7.Location = New System.Drawing.Point(218, 131)
        Me.radioDELETE7.Name = "radioDELETE7"
        Me.radioDELETE7.Size = New System.Drawing.Size(168, 26)
        Me.radioDELETE7.TabIndex = 32
        Me.radioDELETE7.TabStop = True
        Me.radioDELETE7.Text = "Write ini key=value"
        Me.radioDELETE7.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(414, 177)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(267, 18)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "You may separate values by | in parameters"
        '
        'radioDELETE6
        '
        Me.radioDELETE6.AutoSize = True
        Me.radioDELETE6.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.radioDELETE6.Location = New System.Drawing.Point(350, 80)
        Me.radioDELETE6.Name = "radioDELETE6"
        Me.radioDELETE6.Size = New System.Drawing.Size(169, 26)
        Me.radioDELETE6.TabIndex = 17
        Me.radioDELETE6.TabStop = True
        Me.radioDELETE6.Text = "Delete registry tree"
        Me.radioDELETE6.UseVisualStyleBackColor = True
        '
        'radioDELETE5
        '
        Me.radioDELETE5.AutoSize = True
        Me.radioDELETE5.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.radioDELETE5.Location = New System.Drawing.Point(350, 48)
        Me.radioDELETE5.Name = "radioDELETE5"
        Me.radioDELETE5.Size = New System.Drawing.Size(182, 26)
        Me.radioDELETE5.TabIndex = 16
        Me.radioDELETE5.TabStop = True
        Me.radioDELETE5.Text = "Delete registry folder"
        Me.radioDELETE5.UseVisualStyleBackColor = True
        '
        'radioDELETE4
        '
        Me.radioDELETE4.AutoSize = True
        Me.radioDELETE4.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.radioDELETE4.Location = New System.Drawing.Point(350, 19)
        Me.radioDELETE4.Name = "radioDELETE4"
        Me.radioDELETE4.Size = New System.Drawing.Size(167, 26)
        Me.radioDELETE4.TabIndex = 15
        Me.radioDELETE4.TabStop = True
        Me.radioDELETE4.Text = "Delete registry pair"
        Me.radioDELETE4.UseVisualStyleBackColor = True
        '
        'p5i
        '
        Me.p5i.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.p5i.Location = New System.Drawing.Point(21, 453)
        Me.p5i.Name = "p5i"
        Me.p5i.Size = New System.Drawing.Size(656, 26)
        Me.p5i.TabIndex = 22
        '
        'p5
        '
        Me.p5.AutoSize = True
        Me.p5.Location = New System.Drawing.Point(19, 432)
        Me.p5.Name = "p5"
        Me.p5.Size = New System.Drawing.Size(76, 18)
        Me.p5.TabIndex = 26
        Me.p5.Text = "parameter5"
        '
        'p4i
        '
        Me.p4i.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.p4i.Location = New System.Drawing.Point(21, 394)
        Me.p4i.Name = "p4i"
        Me.p4i.Size = New System.Drawing.Size(656, 26)
        Me.p4i.TabIndex = 21
        '
        'p4
        '
        Me.p4.AutoSize = True
        Me.p4.Location = New System.Drawing.Point(19, 373)
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(76, 18)
        Me.p4.TabIndex = 24
        Me.p4.Text = "parameter4"
        '
        'p3i
        '
        Me.p3i.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.p3i.Location = New System.Drawing.Point(21, 343)
        Me.p3i.Name = "p3i"
        Me.p3i.Size = New System.Drawing.Size(656, 26)
        Me.p3i.TabIndex = 20
        '
        'p3
        '
        Me.p3.AutoSize = True
        Me.p3.Location = New System.Drawing.Point(19, 322)
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(76, 18)
        Me.p3.TabIndex = 22
        Me.p3.Text = "parameter3"
        '
        'p2i
        '
        Me.p2i.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.p2i.Location = New System.Drawing.Point(17, 288)
        Me.p2i.Name = "p2i"
        Me.p2i.Size = New System.Drawing.Size(660, 26)
        Me.p2i.TabIndex = 19
        '
        'p2
        '
        Me.p2.AutoSize = True
        Me.p2.Location = New System.Drawing.Point(15, 267)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(76, 18)
        Me.p2.TabIndex = 20
        Me.p2.Text = "parameter2"
        '
        'p1i
        '
        Me.p1i.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.p1i.Location = New System.Drawing.Point(17, 233)
        Me.p1i.Name = "p1i"
        Me.p1i.Size = New System.Drawing.Size(660, 26)
        Me.p1i.TabIndex = 18
        '
        'p1
        '
        Me.p1.AutoSize = True
        Me.p1.Location = New System.Drawing.Point(15, 212)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(76, 18)
        Me.p1.TabIndex = 18
        Me.p1.Text = "parameter1"
        '
        'radioDELETE3
        '
        Me.radioDELETE3.AutoSize = True
        Me.radioDELETE3.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.radioDELETE3.Location = New System.Drawing.Point(20, 80)
        Me.radioDELETE3.Name = "radioDELETE3"
        Me.radioDELETE3.Size = New System.Drawing.Size(236, 26)
        Me.radioDELETE3.TabIndex = 14
        Me.radioDELETE3.TabStop = True
        Me.radioDELETE3.Text = "Delete folder and sub-folders"
        Me.radioDELETE3.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label23.Location = New System.Drawing.Point(23, 500)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(103, 22)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "Path to item"
        '
        'TextBox18
        '
        Me.TextBox18.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox18.Location = New System.Drawing.Point(24, 524)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(653, 26)
        Me.TextBox18.TabIndex = 23
        '
        'radioDELETE2
        '
        Me.radioDELETE2.AutoSize = True
        Me.radioDELETE2.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.radioDELETE2.Location = New System.Drawing.Point(20, 48)
        Me.radioDELETE2.Name = "radioDELETE2"
        Me.radioDELETE2.Size = New System.Drawing.Size(207, 26)
        Me.radioDELETE2.TabIndex = 13
        Me.radioDELETE2.TabStop = True
        Me.radioDELETE2.Text = "Delete files in one folder"
        Me.radioDELETE2.UseVisualStyleBackColor = True
        '
        'radioDELETE1
        '
        Me.radioDELETE1.AutoSize = True
        Me.radioDELETE1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.radioDELETE1.Location = New System.Drawing.Point(20, 19)
        Me.radioDELETE1.Name = "radioDELETE1"
        Me.radioDELETE1.Size = New System.Drawing.Size(104, 26)
        Me.radioDELETE1.TabIndex = 12
        Me.radioDELETE1.TabStop = True
        Me.radioDELETE1.Text = "Delete file"
        Me.radioDELETE1.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button40.Location = New System.Drawing.Point(534, 582)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(143, 34)
        Me.Button40.TabIndex = 24
        Me.Button40.Text = "Add"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button39.Location = New System.Drawing.Point(22, 582)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(71, 34)
        Me.Button39.TabIndex = 10
        Me.Button39.Text = "Back"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'PanelRenameDescriptions
        '
        Me.PanelRenameDescriptions.Controls.Add(Me.CheckBox10)
        Me.PanelRenameDescriptions.Controls.Add(Me.Label42)
        Me.PanelRenameDescriptions.Controls.Add(Me.AllDescr)
        Me.PanelRenameDescriptions.Controls.Add(Me.Label41)
        Me.PanelRenameDescriptions.Controls.Add(Me.Label40)
        Me.PanelRenameDescriptions.Controls.Add(Me.Button48)
        Me.PanelRenameDescriptions.Controls.Add(Me.TextBoxRD)
        Me.PanelRenameDescriptions.Controls.Add(Me.allDescriptions)
        Me.PanelRenameDescriptions.Controls.Add(Me.Button47)
        Me.PanelRenameDescriptions.Location = New System.Drawing.Point(734, 219)
        Me.PanelRenameDescriptions.Name = "PanelRenameDescriptions"
        Me.PanelRenameDescriptions.Size = New System.Drawing.Size(700, 630)
        Me.PanelRenameDescriptions.TabIndex = 6
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(18, 17)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(275, 22)
        Me.CheckBox10.TabIndex = 55
        Me.CheckBox10.Text = "Show only those which was NOT yet edited"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(403, 159)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(89, 18)
        Me.Label42.TabIndex = 54
        Me.Label42.Text = "Related items"
        '
        'AllDescr
        '
        Me.AllDescr.FormattingEnabled = True
        Me.AllDescr.ItemHeight = 18
        Me.AllDescr.Location = New System.Drawing.Point(406, 180)
        Me.AllDescr.Name = "AllDescr"
        Me.AllDescr.Size = New System.Drawing.Size(278, 400)
        Me.AllDescr.TabIndex = 53
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(403, 54)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 18)
        Me.Label41.TabIndex = 52
        Me.Label41.Text = "Label41"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(403, 25)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(74, 18)
        Me.Label40.TabIndex = 51
        Me.Label40.Text = "Description"
        '
        'Button48
        '
        Me.Button48.Location = New System.Drawing.Point(406, 115)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(126, 32)
        Me.Button48.TabIndex = 50
        Me.Button48.Text = "Rename"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'TextBoxRD
        '
        Me.TextBoxRD.Location = New System.Drawing.Point(406, 86)
        Me.TextBoxRD.Name = "TextBoxRD"
        Me.TextBoxRD.Size = New System.Drawing.Size(278, 23)
        Me.TextBoxRD.TabIndex = 49
        '
        'allDescriptions
        '
        Me.allDescriptions.FormattingEnabled = True
        Me.allDescriptions.ItemHeight = 18
        Me.allDescriptions.Location = New System.Drawing.Point(17, 40)
        Me.allDescriptions.Name = "allDescriptions"
        Me.allDescriptions.Size = New System.Drawing.Size(380, 580)
        Me.allDescriptions.TabIndex = 48
        '
        'Button47
        '
        Me.Button47.Location = New System.Drawing.Point(518, 581)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(166, 34)
        Me.Button47.TabIndex = 47
        Me.Button47.Text = "back"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'PluginEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(701, 632)
        Me.Controls.Add(Me.PanelRenameDescriptions)
        Me.Controls.Add(Me.panelAddONDELETE)
        Me.Controls.Add(Me.panelAddNewApp)
        Me.Controls.Add(Me.panelAddONSELECT)
        Me.Controls.Add(Me.panelCommands)
        Me.Controls.Add(Me.panelResults)
        Me.Controls.Add(Me.panelDetection)
        Me.Controls.Add(Me.panelAddDescription)
        Me.Controls.Add(Me.panelCloseBeforeCleanup)
        Me.Controls.Add(Me.panelEditProgramInfo)
        Me.Controls.Add(Me.panelCleaningOptions)
        Me.Controls.Add(Me.panelFileList)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "PluginEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PluginEditor"
        Me.panelFileList.ResumeLayout(False)
        Me.panelFileList.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAddNewApp.ResumeLayout(False)
        Me.panelAddNewApp.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelEditProgramInfo.ResumeLayout(False)
        Me.panelEditProgramInfo.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelDetection.ResumeLayout(False)
        Me.panelDetection.PerformLayout()
        Me.panelCleaningOptions.ResumeLayout(False)
        Me.panelCleaningOptions.PerformLayout()
        Me.panelResults.ResumeLayout(False)
        Me.panelResults.PerformLayout()
        Me.panelCommands.ResumeLayout(False)
        Me.panelCommands.PerformLayout()
        Me.panelCloseBeforeCleanup.ResumeLayout(False)
        Me.panelCloseBeforeCleanup.PerformLayout()
        Me.panelAddDescription.ResumeLayout(False)
        Me.panelAddDescription.PerformLayout()
        Me.panelAddONSELECT.ResumeLayout(False)
        Me.panelAddONSELECT.PerformLayout()
        Me.panelAddONDELETE.ResumeLayout(False)
        Me.panelAddONDELETE.PerformLayout()
        Me.PanelRenameDescriptions.ResumeLayout(False)
        Me.PanelRenameDescriptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents searchBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents searchBox As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents programsList As System.Windows.Forms.ListBox
    Friend WithEvents fileListBox As System.Windows.Forms.ListBox
    Friend WithEvents panelAddNewApp As System.Windows.Forms.Panel
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents panelEditProgramInfo As System.Windows.Forms.Panel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents panelDetection As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents detectionCommandChooser As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents ruleN As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents detectionRulesBox As System.Windows.Forms.ListBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents checkList As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents delON As System.Windows.Forms.CheckBox
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents groupsBox As System.Windows.Forms.ListBox
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents panelResults As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents logOK As System.Windows.Forms.TextBox
    Friend WithEvents logFAIL As System.Windows.Forms.TextBox
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents panelCommands As System.Windows.Forms.Panel
    Friend WithEvents commandsList As System.Windows.Forms.TextBox
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents panelCloseBeforeCleanup As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents panelAddDescription As System.Windows.Forms.Panel
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents panelAddONSELECT As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents radioONSELECT2 As System.Windows.Forms.RadioButton
    Friend WithEvents radioONSELECT1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
End Class
