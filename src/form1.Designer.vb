<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form1))
        Me.lblSIP = New System.Windows.Forms.Label
        Me.lblRIP = New System.Windows.Forms.Label
        Me.lblFlowRate = New System.Windows.Forms.Label
        Me.tbRIP = New System.Windows.Forms.TextBox
        Me.tbFlowRate = New System.Windows.Forms.TextBox
        Me.cmbValveBodyStyle = New System.Windows.Forms.ComboBox
        Me.lblValveBodyStyle = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.tbSIP = New System.Windows.Forms.TextBox
        Me.tbDROP = New System.Windows.Forms.TextBox
        Me.tbDSOP = New System.Windows.Forms.TextBox
        Me.tbProjectName = New System.Windows.Forms.TextBox
        Me.tbFloorLocation = New System.Windows.Forms.TextBox
        Me.tbLogFile = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCalculate = New System.Windows.Forms.Button
        Me.btnMetric = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblDesingROP = New System.Windows.Forms.Label
        Me.lblDesignSOP = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnEnglish = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblSOPA = New System.Windows.Forms.Label
        Me.lblSOPB = New System.Windows.Forms.Label
        Me.lblSOPC = New System.Windows.Forms.Label
        Me.lblSOPD = New System.Windows.Forms.Label
        Me.lblSOPE = New System.Windows.Forms.Label
        Me.lblROPA = New System.Windows.Forms.Label
        Me.lblROPB = New System.Windows.Forms.Label
        Me.lblROPC = New System.Windows.Forms.Label
        Me.lblROPD = New System.Windows.Forms.Label
        Me.lblROPE = New System.Windows.Forms.Label
        Me.gbResults = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.lblSOP = New System.Windows.Forms.TextBox
        Me.lblROP = New System.Windows.Forms.TextBox
        Me.cbCSV = New System.Windows.Forms.CheckBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.lblLogFile = New System.Windows.Forms.Label
        Me.lblPartNumber = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbResults.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSIP
        '
        Me.lblSIP.BackColor = System.Drawing.SystemColors.Control
        Me.lblSIP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSIP.ForeColor = System.Drawing.Color.Black
        Me.lblSIP.Location = New System.Drawing.Point(16, 222)
        Me.lblSIP.Name = "lblSIP"
        Me.lblSIP.Size = New System.Drawing.Size(274, 62)
        Me.lblSIP.TabIndex = 0
        Me.lblSIP.Text = "Static Inlet Pressure (PSI) *"
        '
        'lblRIP
        '
        Me.lblRIP.BackColor = System.Drawing.SystemColors.Control
        Me.lblRIP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRIP.ForeColor = System.Drawing.Color.Black
        Me.lblRIP.Location = New System.Drawing.Point(16, 262)
        Me.lblRIP.Name = "lblRIP"
        Me.lblRIP.Size = New System.Drawing.Size(274, 62)
        Me.lblRIP.TabIndex = 1
        Me.lblRIP.Text = "Residual Inlet Pressure  (PSI) *"
        '
        'lblFlowRate
        '
        Me.lblFlowRate.BackColor = System.Drawing.SystemColors.Control
        Me.lblFlowRate.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlowRate.ForeColor = System.Drawing.Color.Black
        Me.lblFlowRate.Location = New System.Drawing.Point(16, 379)
        Me.lblFlowRate.Name = "lblFlowRate"
        Me.lblFlowRate.Size = New System.Drawing.Size(274, 62)
        Me.lblFlowRate.TabIndex = 2
        Me.lblFlowRate.Text = "Flow Rate (GPM) *"
        '
        'tbRIP
        '
        Me.tbRIP.BackColor = System.Drawing.Color.White
        Me.tbRIP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbRIP.ForeColor = System.Drawing.Color.Black
        Me.HelpProvider1.SetHelpString(Me.tbRIP, "Enter values between 100 and 400 PSI")
        Me.tbRIP.Location = New System.Drawing.Point(296, 262)
        Me.tbRIP.MaxLength = 7
        Me.tbRIP.Name = "tbRIP"
        Me.HelpProvider1.SetShowHelp(Me.tbRIP, True)
        Me.tbRIP.Size = New System.Drawing.Size(75, 26)
        Me.tbRIP.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.tbRIP, "Enter values between 100 and 400 PSI")
        '
        'tbFlowRate
        '
        Me.tbFlowRate.BackColor = System.Drawing.Color.White
        Me.tbFlowRate.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFlowRate.ForeColor = System.Drawing.Color.Black
        Me.HelpProvider1.SetHelpString(Me.tbFlowRate, "Enter values between 50 and 400 GPM")
        Me.tbFlowRate.Location = New System.Drawing.Point(296, 379)
        Me.tbFlowRate.MaxLength = 7
        Me.tbFlowRate.Name = "tbFlowRate"
        Me.HelpProvider1.SetShowHelp(Me.tbFlowRate, True)
        Me.tbFlowRate.Size = New System.Drawing.Size(75, 26)
        Me.tbFlowRate.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.tbFlowRate, "Enter values between 50 and 500 GPM")
        '
        'cmbValveBodyStyle
        '
        Me.cmbValveBodyStyle.BackColor = System.Drawing.Color.White
        Me.cmbValveBodyStyle.DisplayMember = "va"
        Me.cmbValveBodyStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbValveBodyStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbValveBodyStyle.ForeColor = System.Drawing.Color.Black
        Me.HelpProvider1.SetHelpString(Me.cmbValveBodyStyle, "")
        Me.cmbValveBodyStyle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbValveBodyStyle.Items.AddRange(New Object() {"URFA-20-2.5 (ANGLE BODIES)", "URFA-25-2.5 (RIGHT ANGLE HOSE VALVE)", "URFA-20S-2.5 (IN-LINE BODY)"})
        Me.cmbValveBodyStyle.Location = New System.Drawing.Point(16, 455)
        Me.cmbValveBodyStyle.Name = "cmbValveBodyStyle"
        Me.HelpProvider1.SetShowHelp(Me.cmbValveBodyStyle, True)
        Me.cmbValveBodyStyle.Size = New System.Drawing.Size(450, 26)
        Me.cmbValveBodyStyle.TabIndex = 7
        Me.cmbValveBodyStyle.Tag = "2"
        '
        'lblValveBodyStyle
        '
        Me.lblValveBodyStyle.BackColor = System.Drawing.SystemColors.Control
        Me.lblValveBodyStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValveBodyStyle.ForeColor = System.Drawing.Color.Black
        Me.lblValveBodyStyle.Location = New System.Drawing.Point(15, 419)
        Me.lblValveBodyStyle.Name = "lblValveBodyStyle"
        Me.lblValveBodyStyle.Size = New System.Drawing.Size(450, 33)
        Me.lblValveBodyStyle.TabIndex = 8
        Me.lblValveBodyStyle.Text = "Valve Body Style *"
        '
        'tbSIP
        '
        Me.tbSIP.BackColor = System.Drawing.Color.White
        Me.tbSIP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSIP.ForeColor = System.Drawing.Color.Black
        Me.HelpProvider1.SetHelpString(Me.tbSIP, "Enter values between 100 and 400 PSI")
        Me.tbSIP.Location = New System.Drawing.Point(296, 222)
        Me.tbSIP.MaxLength = 7
        Me.tbSIP.Name = "tbSIP"
        Me.HelpProvider1.SetShowHelp(Me.tbSIP, True)
        Me.tbSIP.Size = New System.Drawing.Size(75, 26)
        Me.tbSIP.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.tbSIP, "Enter values between 100 and 400 PSI")
        '
        'tbDROP
        '
        Me.tbDROP.BackColor = System.Drawing.Color.White
        Me.tbDROP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDROP.ForeColor = System.Drawing.Color.Black
        Me.HelpProvider1.SetHelpString(Me.tbDROP, "Design residual outlet pressure")
        Me.tbDROP.Location = New System.Drawing.Point(296, 339)
        Me.tbDROP.MaxLength = 7
        Me.tbDROP.Name = "tbDROP"
        Me.HelpProvider1.SetShowHelp(Me.tbDROP, True)
        Me.tbDROP.Size = New System.Drawing.Size(75, 26)
        Me.tbDROP.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.tbDROP, "Design residual outlet pressure")
        '
        'tbDSOP
        '
        Me.tbDSOP.BackColor = System.Drawing.Color.White
        Me.tbDSOP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDSOP.ForeColor = System.Drawing.Color.Black
        Me.HelpProvider1.SetHelpString(Me.tbDSOP, "Design static outlet pressure")
        Me.tbDSOP.Location = New System.Drawing.Point(296, 299)
        Me.tbDSOP.MaxLength = 7
        Me.tbDSOP.Name = "tbDSOP"
        Me.HelpProvider1.SetShowHelp(Me.tbDSOP, True)
        Me.tbDSOP.Size = New System.Drawing.Size(75, 26)
        Me.tbDSOP.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.tbDSOP, "Design static outlet pressure")
        '
        'tbProjectName
        '
        Me.tbProjectName.BackColor = System.Drawing.Color.White
        Me.tbProjectName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProjectName.ForeColor = System.Drawing.Color.Black
        Me.HelpProvider1.SetHelpString(Me.tbProjectName, "Descriptive name for the project")
        Me.tbProjectName.Location = New System.Drawing.Point(172, 535)
        Me.tbProjectName.MaxLength = 0
        Me.tbProjectName.Name = "tbProjectName"
        Me.HelpProvider1.SetShowHelp(Me.tbProjectName, True)
        Me.tbProjectName.Size = New System.Drawing.Size(427, 26)
        Me.tbProjectName.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.tbProjectName, "Descriptive name for the project")
        '
        'tbFloorLocation
        '
        Me.tbFloorLocation.BackColor = System.Drawing.Color.White
        Me.tbFloorLocation.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFloorLocation.ForeColor = System.Drawing.Color.Black
        Me.HelpProvider1.SetHelpString(Me.tbFloorLocation, "Location of the valve")
        Me.tbFloorLocation.Location = New System.Drawing.Point(172, 567)
        Me.tbFloorLocation.MaxLength = 0
        Me.tbFloorLocation.Name = "tbFloorLocation"
        Me.HelpProvider1.SetShowHelp(Me.tbFloorLocation, True)
        Me.tbFloorLocation.Size = New System.Drawing.Size(427, 26)
        Me.tbFloorLocation.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.tbFloorLocation, "Location of the valve")
        '
        'tbLogFile
        '
        Me.tbLogFile.BackColor = System.Drawing.Color.White
        Me.tbLogFile.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLogFile.ForeColor = System.Drawing.Color.Black
        Me.HelpProvider1.SetHelpString(Me.tbLogFile, "Location of the valve")
        Me.tbLogFile.Location = New System.Drawing.Point(172, 599)
        Me.tbLogFile.MaxLength = 0
        Me.tbLogFile.Name = "tbLogFile"
        Me.HelpProvider1.SetShowHelp(Me.tbLogFile, True)
        Me.tbLogFile.Size = New System.Drawing.Size(427, 26)
        Me.tbLogFile.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.tbLogFile, "Location of the valve")
        Me.tbLogFile.Visible = False
        '
        'btnCalculate
        '
        Me.btnCalculate.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculate.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculate.ForeColor = System.Drawing.Color.Black
        Me.btnCalculate.Location = New System.Drawing.Point(508, 455)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(91, 29)
        Me.btnCalculate.TabIndex = 12
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = False
        '
        'btnMetric
        '
        Me.btnMetric.BackColor = System.Drawing.SystemColors.Control
        Me.btnMetric.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMetric.ForeColor = System.Drawing.Color.Black
        Me.btnMetric.Location = New System.Drawing.Point(199, 4)
        Me.btnMetric.Name = "btnMetric"
        Me.btnMetric.Size = New System.Drawing.Size(128, 29)
        Me.btnMetric.TabIndex = 1
        Me.btnMetric.Text = "BARS / LPM"
        Me.btnMetric.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(12, 535)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(154, 26)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Project Name"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(13, 570)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(154, 23)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Floor Location"
        '
        'lblDesingROP
        '
        Me.lblDesingROP.BackColor = System.Drawing.SystemColors.Control
        Me.lblDesingROP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesingROP.ForeColor = System.Drawing.Color.Black
        Me.lblDesingROP.Location = New System.Drawing.Point(16, 339)
        Me.lblDesingROP.Name = "lblDesingROP"
        Me.lblDesingROP.Size = New System.Drawing.Size(274, 26)
        Me.lblDesingROP.TabIndex = 18
        Me.lblDesingROP.Text = "Design Residual Outlet Pressure"
        '
        'lblDesignSOP
        '
        Me.lblDesignSOP.BackColor = System.Drawing.SystemColors.Control
        Me.lblDesignSOP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesignSOP.ForeColor = System.Drawing.Color.Black
        Me.lblDesignSOP.Location = New System.Drawing.Point(16, 299)
        Me.lblDesignSOP.Name = "lblDesignSOP"
        Me.lblDesignSOP.Size = New System.Drawing.Size(274, 62)
        Me.lblDesignSOP.TabIndex = 17
        Me.lblDesignSOP.Text = "Design Static Outlet Pressure"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox7.Font = New System.Drawing.Font("Garamond", 24.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.ForeColor = System.Drawing.Color.Black
        Me.TextBox7.Location = New System.Drawing.Point(542, 22)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(369, 36)
        Me.TextBox7.TabIndex = 26
        Me.TextBox7.TabStop = False
        Me.TextBox7.Text = "URFA Valve Calculator"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TextBox8.ForeColor = System.Drawing.Color.Black
        Me.TextBox8.Location = New System.Drawing.Point(555, 74)
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(295, 53)
        Me.TextBox8.TabIndex = 27
        Me.TextBox8.TabStop = False
        Me.TextBox8.Text = "Guide for Determining Target Setting for Melsarel Brass URFA Series Valves"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.btnMetric)
        Me.Panel1.Controls.Add(Me.btnEnglish)
        Me.Panel1.Location = New System.Drawing.Point(12, 172)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(359, 39)
        Me.Panel1.TabIndex = 28
        '
        'btnEnglish
        '
        Me.btnEnglish.BackColor = System.Drawing.SystemColors.Control
        Me.btnEnglish.Checked = True
        Me.btnEnglish.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnglish.ForeColor = System.Drawing.Color.Black
        Me.btnEnglish.Location = New System.Drawing.Point(31, 2)
        Me.btnEnglish.Name = "btnEnglish"
        Me.btnEnglish.Size = New System.Drawing.Size(120, 31)
        Me.btnEnglish.TabIndex = 1
        Me.btnEnglish.TabStop = True
        Me.btnEnglish.Text = "PSI / GPM"
        Me.btnEnglish.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(11, 639)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(304, 34)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "* Required"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.ErrorImage = CType(resources.GetObject("PictureBox1.ErrorImage"), System.Drawing.Image)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(414, 160)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(106, 20)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "A"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(106, 20)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "B"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 90)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 20)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "C"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 110)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(106, 20)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "D"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 130)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(106, 39)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "E"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSOPA
        '
        Me.lblSOPA.AutoSize = True
        Me.lblSOPA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSOPA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSOPA.Location = New System.Drawing.Point(115, 50)
        Me.lblSOPA.Name = "lblSOPA"
        Me.lblSOPA.Size = New System.Drawing.Size(218, 20)
        Me.lblSOPA.TabIndex = 9
        Me.lblSOPA.Text = "lblSOPA"
        Me.lblSOPA.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSOPB
        '
        Me.lblSOPB.AutoSize = True
        Me.lblSOPB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSOPB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSOPB.Location = New System.Drawing.Point(115, 70)
        Me.lblSOPB.Name = "lblSOPB"
        Me.lblSOPB.Size = New System.Drawing.Size(218, 20)
        Me.lblSOPB.TabIndex = 10
        Me.lblSOPB.Text = "lblSOPB"
        Me.lblSOPB.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSOPC
        '
        Me.lblSOPC.AutoSize = True
        Me.lblSOPC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSOPC.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSOPC.Location = New System.Drawing.Point(115, 90)
        Me.lblSOPC.Name = "lblSOPC"
        Me.lblSOPC.Size = New System.Drawing.Size(218, 20)
        Me.lblSOPC.TabIndex = 11
        Me.lblSOPC.Tag = "C"
        Me.lblSOPC.Text = "lblSOPC"
        Me.lblSOPC.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSOPD
        '
        Me.lblSOPD.AutoSize = True
        Me.lblSOPD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSOPD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSOPD.Location = New System.Drawing.Point(115, 110)
        Me.lblSOPD.Name = "lblSOPD"
        Me.lblSOPD.Size = New System.Drawing.Size(218, 20)
        Me.lblSOPD.TabIndex = 12
        Me.lblSOPD.Text = "lblOutSOPD"
        Me.lblSOPD.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSOPE
        '
        Me.lblSOPE.AutoSize = True
        Me.lblSOPE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSOPE.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSOPE.Location = New System.Drawing.Point(115, 130)
        Me.lblSOPE.Name = "lblSOPE"
        Me.lblSOPE.Size = New System.Drawing.Size(218, 39)
        Me.lblSOPE.TabIndex = 13
        Me.lblSOPE.Text = "lblOutSOPE"
        Me.lblSOPE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblROPA
        '
        Me.lblROPA.AutoSize = True
        Me.lblROPA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblROPA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblROPA.Location = New System.Drawing.Point(339, 50)
        Me.lblROPA.Name = "lblROPA"
        Me.lblROPA.Size = New System.Drawing.Size(220, 20)
        Me.lblROPA.TabIndex = 14
        Me.lblROPA.Text = "lblOutROPA"
        Me.lblROPA.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblROPB
        '
        Me.lblROPB.AutoSize = True
        Me.lblROPB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblROPB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblROPB.Location = New System.Drawing.Point(339, 70)
        Me.lblROPB.Name = "lblROPB"
        Me.lblROPB.Size = New System.Drawing.Size(220, 20)
        Me.lblROPB.TabIndex = 15
        Me.lblROPB.Text = "lblOutROPB"
        Me.lblROPB.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblROPC
        '
        Me.lblROPC.AutoSize = True
        Me.lblROPC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblROPC.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblROPC.Location = New System.Drawing.Point(339, 90)
        Me.lblROPC.Name = "lblROPC"
        Me.lblROPC.Size = New System.Drawing.Size(220, 20)
        Me.lblROPC.TabIndex = 16
        Me.lblROPC.Text = "lblOutROPC"
        Me.lblROPC.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblROPD
        '
        Me.lblROPD.AutoSize = True
        Me.lblROPD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblROPD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblROPD.Location = New System.Drawing.Point(339, 110)
        Me.lblROPD.Name = "lblROPD"
        Me.lblROPD.Size = New System.Drawing.Size(220, 20)
        Me.lblROPD.TabIndex = 17
        Me.lblROPD.Text = "lblOutROPD"
        Me.lblROPD.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblROPE
        '
        Me.lblROPE.AutoSize = True
        Me.lblROPE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblROPE.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblROPE.Location = New System.Drawing.Point(339, 130)
        Me.lblROPE.Name = "lblROPE"
        Me.lblROPE.Size = New System.Drawing.Size(220, 39)
        Me.lblROPE.TabIndex = 18
        Me.lblROPE.Text = "lblOutROPE"
        Me.lblROPE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'gbResults
        '
        Me.gbResults.BackColor = System.Drawing.SystemColors.Control
        Me.gbResults.Controls.Add(Me.Label1)
        Me.gbResults.Controls.Add(Me.TableLayoutPanel1)
        Me.gbResults.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.gbResults.Location = New System.Drawing.Point(432, 161)
        Me.gbResults.Name = "gbResults"
        Me.gbResults.Size = New System.Drawing.Size(574, 255)
        Me.gbResults.TabIndex = 30
        Me.gbResults.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(230, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 22)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Results"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSOP, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label15, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblROP, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblROPE, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSOPA, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSOPB, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSOPC, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSOPD, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSOPE, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblROPD, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblROPC, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblROPA, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblROPB, 2, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 57)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(562, 169)
        Me.TableLayoutPanel1.TabIndex = 32
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(3, 3)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(106, 44)
        Me.TextBox1.TabIndex = 19
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "Indicator Setting"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSOP
        '
        Me.lblSOP.BackColor = System.Drawing.SystemColors.Control
        Me.lblSOP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblSOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSOP.Location = New System.Drawing.Point(115, 3)
        Me.lblSOP.Multiline = True
        Me.lblSOP.Name = "lblSOP"
        Me.lblSOP.ReadOnly = True
        Me.lblSOP.Size = New System.Drawing.Size(218, 44)
        Me.lblSOP.TabIndex = 20
        Me.lblSOP.TabStop = False
        Me.lblSOP.Text = "Static Outlet Pressure"
        Me.lblSOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblROP
        '
        Me.lblROP.BackColor = System.Drawing.SystemColors.Control
        Me.lblROP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblROP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblROP.Location = New System.Drawing.Point(339, 3)
        Me.lblROP.Multiline = True
        Me.lblROP.Name = "lblROP"
        Me.lblROP.ReadOnly = True
        Me.lblROP.Size = New System.Drawing.Size(220, 44)
        Me.lblROP.TabIndex = 21
        Me.lblROP.TabStop = False
        Me.lblROP.Text = "Residual Outlet Pressure"
        Me.lblROP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbCSV
        '
        Me.cbCSV.AutoSize = True
        Me.cbCSV.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCSV.Location = New System.Drawing.Point(16, 501)
        Me.cbCSV.Name = "cbCSV"
        Me.cbCSV.Size = New System.Drawing.Size(448, 22)
        Me.cbCSV.TabIndex = 8
        Me.cbCSV.Text = "Log Session to CSV file to open with a spreadsheet program"
        Me.cbCSV.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrint.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.Black
        Me.btnPrint.Location = New System.Drawing.Point(605, 455)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(106, 29)
        Me.btnPrint.TabIndex = 13
        Me.btnPrint.Text = "Print Result"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblLogFile
        '
        Me.lblLogFile.BackColor = System.Drawing.SystemColors.Control
        Me.lblLogFile.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogFile.ForeColor = System.Drawing.Color.Black
        Me.lblLogFile.Location = New System.Drawing.Point(12, 599)
        Me.lblLogFile.Name = "lblLogFile"
        Me.lblLogFile.Size = New System.Drawing.Size(154, 23)
        Me.lblLogFile.TabIndex = 35
        Me.lblLogFile.Text = "Log File"
        Me.lblLogFile.Visible = False
        '
        'lblPartNumber
        '
        Me.lblPartNumber.AutoSize = True
        Me.lblPartNumber.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartNumber.Location = New System.Drawing.Point(899, 21)
        Me.lblPartNumber.Name = "lblPartNumber"
        Me.lblPartNumber.Size = New System.Drawing.Size(107, 16)
        Me.lblPartNumber.TabIndex = 39
        Me.lblPartNumber.Text = "Part #: 98547000"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(899, 42)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(46, 16)
        Me.lblVersion.TabIndex = 38
        Me.lblVersion.Text = "Label2"
        '
        'form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1018, 668)
        Me.Controls.Add(Me.lblPartNumber)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.tbLogFile)
        Me.Controls.Add(Me.lblLogFile)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.cbCSV)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.gbResults)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.tbFloorLocation)
        Me.Controls.Add(Me.tbProjectName)
        Me.Controls.Add(Me.tbDSOP)
        Me.Controls.Add(Me.tbDROP)
        Me.Controls.Add(Me.lblDesingROP)
        Me.Controls.Add(Me.lblDesignSOP)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.tbSIP)
        Me.Controls.Add(Me.lblValveBodyStyle)
        Me.Controls.Add(Me.cmbValveBodyStyle)
        Me.Controls.Add(Me.tbFlowRate)
        Me.Controls.Add(Me.tbRIP)
        Me.Controls.Add(Me.lblFlowRate)
        Me.Controls.Add(Me.lblRIP)
        Me.Controls.Add(Me.lblSIP)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "form1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "URFA Valve Calculator"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbResults.ResumeLayout(False)
        Me.gbResults.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDesingROP As System.Windows.Forms.Label
    Friend WithEvents btnMetric As System.Windows.Forms.RadioButton
    Friend WithEvents tbDROP As System.Windows.Forms.TextBox
    Friend WithEvents tbDSOP As System.Windows.Forms.TextBox
    Friend WithEvents tbProjectName As System.Windows.Forms.TextBox
    Friend WithEvents tbFloorLocation As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents odlgPrintPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents lblDesignSOP As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblROPE As System.Windows.Forms.Label
    Friend WithEvents lblROPD As System.Windows.Forms.Label
    Friend WithEvents lblROPC As System.Windows.Forms.Label
    Friend WithEvents lblROPB As System.Windows.Forms.Label
    Friend WithEvents lblROPA As System.Windows.Forms.Label
    Friend WithEvents lblSOPE As System.Windows.Forms.Label
    Friend WithEvents lblSOPD As System.Windows.Forms.Label
    Friend WithEvents lblSOPC As System.Windows.Forms.Label
    Friend WithEvents lblSOPB As System.Windows.Forms.Label
    Friend WithEvents lblSOPA As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents gbResults As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblROP As System.Windows.Forms.TextBox
    Friend WithEvents lblSOP As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbCSV As System.Windows.Forms.CheckBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tbLogFile As System.Windows.Forms.TextBox
    Friend WithEvents lblLogFile As System.Windows.Forms.Label
    Friend WithEvents lblPartNumber As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label

    Friend WithEvents lblSIP As System.Windows.Forms.Label
    Friend WithEvents lblRIP As System.Windows.Forms.Label
    Friend WithEvents lblFlowRate As System.Windows.Forms.Label
    Friend WithEvents tbSIP As System.Windows.Forms.TextBox
    Friend WithEvents tbRIP As System.Windows.Forms.TextBox
    Friend WithEvents tbFlowRate As System.Windows.Forms.TextBox
    Friend WithEvents cmbValveBodyStyle As System.Windows.Forms.ComboBox
    Friend WithEvents lblValveBodyStyle As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnCalculate As System.Windows.Forms.Button

End Class
