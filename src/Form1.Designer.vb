Partial Class Form1
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.llCCD = New System.Windows.Forms.LinkLabel()
        Me.cmbCCD = New System.Windows.Forms.ComboBox()
        Me.llCCDWidth = New System.Windows.Forms.LinkLabel()
        Me.txtCCDW = New System.Windows.Forms.TextBox()
        Me.lblCCDW = New System.Windows.Forms.Label()
        Me.llCCDHeight = New System.Windows.Forms.LinkLabel()
        Me.txtCCDH = New System.Windows.Forms.TextBox()
        Me.lblCCDH = New System.Windows.Forms.Label()
        Me.llPelSize = New System.Windows.Forms.LinkLabel()
        Me.txtPelSize = New System.Windows.Forms.TextBox()
        Me.lblPelSize = New System.Windows.Forms.Label()
        Me.llLensFormat = New System.Windows.Forms.LinkLabel()
        Me.txtFormat = New System.Windows.Forms.TextBox()
        Me.llUnits = New System.Windows.Forms.LinkLabel()
        Me.cmbUnits = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.llFOV = New System.Windows.Forms.LinkLabel()
        Me.llFovW = New System.Windows.Forms.LinkLabel()
        Me.txtFOVW = New System.Windows.Forms.TextBox()
        Me.lblFOVW = New System.Windows.Forms.Label()
        Me.llFovH = New System.Windows.Forms.LinkLabel()
        Me.txtFOVH = New System.Windows.Forms.TextBox()
        Me.lblFOVH = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.llLens = New System.Windows.Forms.LinkLabel()
        Me.cmbF = New System.Windows.Forms.ComboBox()
        Me.txtF = New System.Windows.Forms.TextBox()
        Me.lblF = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.llWD = New System.Windows.Forms.LinkLabel()
        Me.txtWD = New System.Windows.Forms.TextBox()
        Me.lblWD = New System.Windows.Forms.Label()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.llInstructions = New System.Windows.Forms.LinkLabel()
        Me.txtInstructions = New System.Windows.Forms.TextBox()
        Me.gbResults = New System.Windows.Forms.GroupBox()
        Me.llResults = New System.Windows.Forms.LinkLabel()
        Me.llLensResult = New System.Windows.Forms.LinkLabel()
        Me.txtFresult = New System.Windows.Forms.TextBox()
        Me.lblFres = New System.Windows.Forms.Label()
        Me.llWDResult = New System.Windows.Forms.LinkLabel()
        Me.txtWDresult = New System.Windows.Forms.TextBox()
        Me.lblWDres = New System.Windows.Forms.Label()
        Me.llFovResult = New System.Windows.Forms.LinkLabel()
        Me.txtFOVWresult = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFOVHresult = New System.Windows.Forms.TextBox()
        Me.lblFOVWres = New System.Windows.Forms.Label()
        Me.llFormatResult = New System.Windows.Forms.LinkLabel()
        Me.txtFormatResult = New System.Windows.Forms.TextBox()
        Me.llSpacers = New System.Windows.Forms.LinkLabel()
        Me.txtLResult = New System.Windows.Forms.TextBox()
        Me.lblLRes = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pResults = New System.Windows.Forms.Panel()
        Me.lvOutputs = New System.Windows.Forms.ListView()
        Me.chImage = New System.Windows.Forms.ColumnHeader()
        Me.chF = New System.Windows.Forms.ColumnHeader()
        Me.chFormat = New System.Windows.Forms.ColumnHeader()
        Me.chWD = New System.Windows.Forms.ColumnHeader()
        Me.chFOVw = New System.Windows.Forms.ColumnHeader()
        Me.chFOVh = New System.Windows.Forms.ColumnHeader()
        Me.chSpacers = New System.Windows.Forms.ColumnHeader()
        Me.chResolution = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbAngle = New System.Windows.Forms.TrackBar()
        Me.txtAngle = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudAxis = New System.Windows.Forms.NumericUpDown()
        Me.cbUsePerspective = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudDepth = New System.Windows.Forms.NumericUpDown()
        Me.text1 = New System.Windows.Forms.TextBox()
        Me.text2 = New System.Windows.Forms.TextBox()
        Me.text3 = New System.Windows.Forms.TextBox()
        Me.text4 = New System.Windows.Forms.TextBox()
        Me.pGraphics = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbResults.SuspendLayout()
        Me.pResults.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAxis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.llCCD)
        Me.GroupBox1.Controls.Add(Me.cmbCCD)
        Me.GroupBox1.Controls.Add(Me.llCCDWidth)
        Me.GroupBox1.Controls.Add(Me.txtCCDW)
        Me.GroupBox1.Controls.Add(Me.lblCCDW)
        Me.GroupBox1.Controls.Add(Me.llCCDHeight)
        Me.GroupBox1.Controls.Add(Me.txtCCDH)
        Me.GroupBox1.Controls.Add(Me.lblCCDH)
        Me.GroupBox1.Controls.Add(Me.llPelSize)
        Me.GroupBox1.Controls.Add(Me.txtPelSize)
        Me.GroupBox1.Controls.Add(Me.lblPelSize)
        Me.GroupBox1.Controls.Add(Me.llLensFormat)
        Me.GroupBox1.Controls.Add(Me.txtFormat)
        Me.GroupBox1.Controls.Add(Me.llUnits)
        Me.GroupBox1.Controls.Add(Me.cmbUnits)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(310, 182)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Sensor"
        '
        'llCCD
        '
        Me.llCCD.AutoSize = True
        Me.llCCD.Location = New System.Drawing.Point(8, 24)
        Me.llCCD.Name = "llCCD"
        Me.llCCD.TabIndex = 1
        Me.llCCD.Text = "Camera"
        '
        'cmbCCD
        '
        Me.cmbCCD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCCD.Location = New System.Drawing.Point(120, 20)
        Me.cmbCCD.Name = "cmbCCD"
        Me.cmbCCD.Size = New System.Drawing.Size(180, 21)
        Me.cmbCCD.TabIndex = 2
        '
        'llCCDWidth
        '
        Me.llCCDWidth.AutoSize = True
        Me.llCCDWidth.Location = New System.Drawing.Point(8, 50)
        Me.llCCDWidth.Name = "llCCDWidth"
        Me.llCCDWidth.TabIndex = 3
        Me.llCCDWidth.Text = "CCD Width"
        '
        'txtCCDW
        '
        Me.txtCCDW.Location = New System.Drawing.Point(120, 47)
        Me.txtCCDW.Name = "txtCCDW"
        Me.txtCCDW.Size = New System.Drawing.Size(100, 20)
        Me.txtCCDW.TabIndex = 4
        '
        'lblCCDW
        '
        Me.lblCCDW.AutoSize = True
        Me.lblCCDW.Location = New System.Drawing.Point(226, 50)
        Me.lblCCDW.Name = "lblCCDW"
        Me.lblCCDW.TabIndex = 5
        Me.lblCCDW.Text = "mm"
        '
        'llCCDHeight
        '
        Me.llCCDHeight.AutoSize = True
        Me.llCCDHeight.Location = New System.Drawing.Point(8, 76)
        Me.llCCDHeight.Name = "llCCDHeight"
        Me.llCCDHeight.TabIndex = 6
        Me.llCCDHeight.Text = "CCD Height"
        '
        'txtCCDH
        '
        Me.txtCCDH.Location = New System.Drawing.Point(120, 73)
        Me.txtCCDH.Name = "txtCCDH"
        Me.txtCCDH.Size = New System.Drawing.Size(100, 20)
        Me.txtCCDH.TabIndex = 7
        '
        'lblCCDH
        '
        Me.lblCCDH.AutoSize = True
        Me.lblCCDH.Location = New System.Drawing.Point(226, 76)
        Me.lblCCDH.Name = "lblCCDH"
        Me.lblCCDH.TabIndex = 8
        Me.lblCCDH.Text = "mm"
        '
        'llPelSize
        '
        Me.llPelSize.AutoSize = True
        Me.llPelSize.Location = New System.Drawing.Point(8, 102)
        Me.llPelSize.Name = "llPelSize"
        Me.llPelSize.TabIndex = 9
        Me.llPelSize.Text = "Pixel Size"
        '
        'txtPelSize
        '
        Me.txtPelSize.Location = New System.Drawing.Point(120, 99)
        Me.txtPelSize.Name = "txtPelSize"
        Me.txtPelSize.Size = New System.Drawing.Size(100, 20)
        Me.txtPelSize.TabIndex = 10
        '
        'lblPelSize
        '
        Me.lblPelSize.AutoSize = True
        Me.lblPelSize.Location = New System.Drawing.Point(226, 102)
        Me.lblPelSize.Name = "lblPelSize"
        Me.lblPelSize.TabIndex = 11
        Me.lblPelSize.Text = "µm"
        '
        'llLensFormat
        '
        Me.llLensFormat.AutoSize = True
        Me.llLensFormat.Location = New System.Drawing.Point(8, 128)
        Me.llLensFormat.Name = "llLensFormat"
        Me.llLensFormat.TabIndex = 12
        Me.llLensFormat.Text = "Lens Format"
        '
        'txtFormat
        '
        Me.txtFormat.Location = New System.Drawing.Point(120, 125)
        Me.txtFormat.Name = "txtFormat"
        Me.txtFormat.Size = New System.Drawing.Size(100, 20)
        Me.txtFormat.TabIndex = 13
        '
        'llUnits
        '
        Me.llUnits.AutoSize = True
        Me.llUnits.Location = New System.Drawing.Point(8, 154)
        Me.llUnits.Name = "llUnits"
        Me.llUnits.TabIndex = 14
        Me.llUnits.Text = "Units"
        '
        'cmbUnits
        '
        Me.cmbUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnits.Items.AddRange(New Object() {"mm", "cm", "m", "in", "ft"})
        Me.cmbUnits.Location = New System.Drawing.Point(120, 151)
        Me.cmbUnits.Name = "cmbUnits"
        Me.cmbUnits.Size = New System.Drawing.Size(100, 21)
        Me.cmbUnits.TabIndex = 15
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.llFOV)
        Me.GroupBox2.Controls.Add(Me.llFovW)
        Me.GroupBox2.Controls.Add(Me.txtFOVW)
        Me.GroupBox2.Controls.Add(Me.lblFOVW)
        Me.GroupBox2.Controls.Add(Me.llFovH)
        Me.GroupBox2.Controls.Add(Me.txtFOVH)
        Me.GroupBox2.Controls.Add(Me.lblFOVH)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 196)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(310, 98)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.Text = "Field of View"
        '
        'llFOV
        '
        Me.llFOV.AutoSize = True
        Me.llFOV.Location = New System.Drawing.Point(8, 20)
        Me.llFOV.Name = "llFOV"
        Me.llFOV.TabIndex = 17
        Me.llFOV.Text = "FOV (blank: calculated)"
        '
        'llFovW
        '
        Me.llFovW.AutoSize = True
        Me.llFovW.Location = New System.Drawing.Point(8, 46)
        Me.llFovW.Name = "llFovW"
        Me.llFovW.TabIndex = 18
        Me.llFovW.Text = "FOV Width"
        '
        'txtFOVW
        '
        Me.txtFOVW.Location = New System.Drawing.Point(120, 43)
        Me.txtFOVW.Name = "txtFOVW"
        Me.txtFOVW.Size = New System.Drawing.Size(100, 20)
        Me.txtFOVW.TabIndex = 19
        '
        'lblFOVW
        '
        Me.lblFOVW.AutoSize = True
        Me.lblFOVW.Location = New System.Drawing.Point(226, 46)
        Me.lblFOVW.Name = "lblFOVW"
        Me.lblFOVW.TabIndex = 20
        Me.lblFOVW.Text = "mm"
        '
        'llFovH
        '
        Me.llFovH.AutoSize = True
        Me.llFovH.Location = New System.Drawing.Point(8, 72)
        Me.llFovH.Name = "llFovH"
        Me.llFovH.TabIndex = 21
        Me.llFovH.Text = "FOV Height"
        '
        'txtFOVH
        '
        Me.txtFOVH.Location = New System.Drawing.Point(120, 69)
        Me.txtFOVH.Name = "txtFOVH"
        Me.txtFOVH.Size = New System.Drawing.Size(100, 20)
        Me.txtFOVH.TabIndex = 22
        '
        'lblFOVH
        '
        Me.lblFOVH.AutoSize = True
        Me.lblFOVH.Location = New System.Drawing.Point(226, 72)
        Me.lblFOVH.Name = "lblFOVH"
        Me.lblFOVH.TabIndex = 23
        Me.lblFOVH.Text = "mm"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.llLens)
        Me.GroupBox3.Controls.Add(Me.cmbF)
        Me.GroupBox3.Controls.Add(Me.txtF)
        Me.GroupBox3.Controls.Add(Me.lblF)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 300)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(310, 52)
        Me.GroupBox3.TabIndex = 24
        Me.GroupBox3.Text = "Lens"
        '
        'llLens
        '
        Me.llLens.AutoSize = True
        Me.llLens.Location = New System.Drawing.Point(8, 24)
        Me.llLens.Name = "llLens"
        Me.llLens.TabIndex = 25
        Me.llLens.Text = "Focal Length"
        '
        'cmbF
        '
        Me.cmbF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbF.Items.AddRange(New Object() {"Calculate", "Custom", "4 mm", "6 mm", "8 mm", "10 mm", "12 mm", "12.5 mm", "16 mm", "17 mm", "25 mm", "35 mm", "50 mm", "75 mm", "100 mm"})
        Me.cmbF.Location = New System.Drawing.Point(120, 20)
        Me.cmbF.Name = "cmbF"
        Me.cmbF.Size = New System.Drawing.Size(90, 21)
        Me.cmbF.TabIndex = 26
        '
        'txtF
        '
        Me.txtF.Location = New System.Drawing.Point(216, 20)
        Me.txtF.Name = "txtF"
        Me.txtF.Size = New System.Drawing.Size(50, 20)
        Me.txtF.TabIndex = 27
        '
        'lblF
        '
        Me.lblF.AutoSize = True
        Me.lblF.Location = New System.Drawing.Point(270, 24)
        Me.lblF.Name = "lblF"
        Me.lblF.TabIndex = 28
        Me.lblF.Text = "mm"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.llWD)
        Me.GroupBox4.Controls.Add(Me.txtWD)
        Me.GroupBox4.Controls.Add(Me.lblWD)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 358)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(310, 52)
        Me.GroupBox4.TabIndex = 29
        Me.GroupBox4.Text = "Working Distance"
        '
        'llWD
        '
        Me.llWD.AutoSize = True
        Me.llWD.Location = New System.Drawing.Point(8, 24)
        Me.llWD.Name = "llWD"
        Me.llWD.TabIndex = 30
        Me.llWD.Text = "Working Distance"
        '
        'txtWD
        '
        Me.txtWD.Location = New System.Drawing.Point(120, 21)
        Me.txtWD.Name = "txtWD"
        Me.txtWD.Size = New System.Drawing.Size(100, 20)
        Me.txtWD.TabIndex = 31
        '
        'lblWD
        '
        Me.lblWD.AutoSize = True
        Me.lblWD.Location = New System.Drawing.Point(226, 24)
        Me.lblWD.Name = "lblWD"
        Me.lblWD.TabIndex = 32
        Me.lblWD.Text = "mm"
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(8, 418)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(310, 28)
        Me.btnCalculate.TabIndex = 33
        Me.btnCalculate.Text = "Calculate"
        '
        'llInstructions
        '
        Me.llInstructions.AutoSize = True
        Me.llInstructions.Location = New System.Drawing.Point(8, 454)
        Me.llInstructions.Name = "llInstructions"
        Me.llInstructions.TabIndex = 34
        Me.llInstructions.Text = "Instructions"
        '
        'txtInstructions
        '
        Me.txtInstructions.Location = New System.Drawing.Point(8, 472)
        Me.txtInstructions.Multiline = True
        Me.txtInstructions.Name = "txtInstructions"
        Me.txtInstructions.ReadOnly = True
        Me.txtInstructions.Size = New System.Drawing.Size(310, 106)
        Me.txtInstructions.TabIndex = 35
        Me.txtInstructions.Text = "1. Pick a camera, or Custom and type its sensor." & vbCrLf & "2. Pick the units and give the field of view." & vbCrLf & "3. Pick a lens, Custom to type one, or Calculate." & vbCrLf & "4. Give the working distance, or leave it blank." & vbCrLf & "5. Click Calculate." & vbCrLf & "The table lists the nearest standard lenses."
        '
        'gbResults
        '
        Me.gbResults.Controls.Add(Me.llResults)
        Me.gbResults.Controls.Add(Me.llLensResult)
        Me.gbResults.Controls.Add(Me.txtFresult)
        Me.gbResults.Controls.Add(Me.lblFres)
        Me.gbResults.Controls.Add(Me.llWDResult)
        Me.gbResults.Controls.Add(Me.txtWDresult)
        Me.gbResults.Controls.Add(Me.lblWDres)
        Me.gbResults.Controls.Add(Me.llFovResult)
        Me.gbResults.Controls.Add(Me.txtFOVWresult)
        Me.gbResults.Controls.Add(Me.Label1)
        Me.gbResults.Controls.Add(Me.txtFOVHresult)
        Me.gbResults.Controls.Add(Me.lblFOVWres)
        Me.gbResults.Controls.Add(Me.llFormatResult)
        Me.gbResults.Controls.Add(Me.txtFormatResult)
        Me.gbResults.Controls.Add(Me.llSpacers)
        Me.gbResults.Controls.Add(Me.txtLResult)
        Me.gbResults.Controls.Add(Me.lblLRes)
        Me.gbResults.Location = New System.Drawing.Point(326, 8)
        Me.gbResults.Name = "gbResults"
        Me.gbResults.Size = New System.Drawing.Size(470, 130)
        Me.gbResults.TabIndex = 36
        '
        'llResults
        '
        Me.llResults.AutoSize = True
        Me.llResults.Location = New System.Drawing.Point(6, 0)
        Me.llResults.Name = "llResults"
        Me.llResults.TabIndex = 37
        Me.llResults.Text = "Results"
        '
        'llLensResult
        '
        Me.llLensResult.AutoSize = True
        Me.llLensResult.Location = New System.Drawing.Point(8, 24)
        Me.llLensResult.Name = "llLensResult"
        Me.llLensResult.TabIndex = 38
        Me.llLensResult.Text = "Lens"
        '
        'txtFresult
        '
        Me.txtFresult.Location = New System.Drawing.Point(120, 21)
        Me.txtFresult.Name = "txtFresult"
        Me.txtFresult.ReadOnly = True
        Me.txtFresult.Size = New System.Drawing.Size(80, 20)
        Me.txtFresult.TabIndex = 39
        '
        'lblFres
        '
        Me.lblFres.AutoSize = True
        Me.lblFres.Location = New System.Drawing.Point(204, 24)
        Me.lblFres.Name = "lblFres"
        Me.lblFres.TabIndex = 40
        Me.lblFres.Text = "mm"
        '
        'llWDResult
        '
        Me.llWDResult.AutoSize = True
        Me.llWDResult.Location = New System.Drawing.Point(8, 50)
        Me.llWDResult.Name = "llWDResult"
        Me.llWDResult.TabIndex = 41
        Me.llWDResult.Text = "Working Distance"
        '
        'txtWDresult
        '
        Me.txtWDresult.Location = New System.Drawing.Point(120, 47)
        Me.txtWDresult.Name = "txtWDresult"
        Me.txtWDresult.ReadOnly = True
        Me.txtWDresult.Size = New System.Drawing.Size(80, 20)
        Me.txtWDresult.TabIndex = 42
        '
        'lblWDres
        '
        Me.lblWDres.AutoSize = True
        Me.lblWDres.Location = New System.Drawing.Point(204, 50)
        Me.lblWDres.Name = "lblWDres"
        Me.lblWDres.TabIndex = 43
        Me.lblWDres.Text = "mm"
        '
        'llFovResult
        '
        Me.llFovResult.AutoSize = True
        Me.llFovResult.Location = New System.Drawing.Point(8, 76)
        Me.llFovResult.Name = "llFovResult"
        Me.llFovResult.TabIndex = 44
        Me.llFovResult.Text = "FOV"
        '
        'txtFOVWresult
        '
        Me.txtFOVWresult.Location = New System.Drawing.Point(120, 73)
        Me.txtFOVWresult.Name = "txtFOVWresult"
        Me.txtFOVWresult.ReadOnly = True
        Me.txtFOVWresult.Size = New System.Drawing.Size(80, 20)
        Me.txtFOVWresult.TabIndex = 45
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(204, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "x"
        '
        'txtFOVHresult
        '
        Me.txtFOVHresult.Location = New System.Drawing.Point(220, 73)
        Me.txtFOVHresult.Name = "txtFOVHresult"
        Me.txtFOVHresult.ReadOnly = True
        Me.txtFOVHresult.Size = New System.Drawing.Size(80, 20)
        Me.txtFOVHresult.TabIndex = 47
        '
        'lblFOVWres
        '
        Me.lblFOVWres.AutoSize = True
        Me.lblFOVWres.Location = New System.Drawing.Point(304, 76)
        Me.lblFOVWres.Name = "lblFOVWres"
        Me.lblFOVWres.TabIndex = 48
        Me.lblFOVWres.Text = "mm"
        '
        'llFormatResult
        '
        Me.llFormatResult.AutoSize = True
        Me.llFormatResult.Location = New System.Drawing.Point(8, 102)
        Me.llFormatResult.Name = "llFormatResult"
        Me.llFormatResult.TabIndex = 49
        Me.llFormatResult.Text = "Lens Format"
        '
        'txtFormatResult
        '
        Me.txtFormatResult.Location = New System.Drawing.Point(120, 99)
        Me.txtFormatResult.Name = "txtFormatResult"
        Me.txtFormatResult.ReadOnly = True
        Me.txtFormatResult.Size = New System.Drawing.Size(80, 20)
        Me.txtFormatResult.TabIndex = 50
        '
        'llSpacers
        '
        Me.llSpacers.AutoSize = True
        Me.llSpacers.Location = New System.Drawing.Point(240, 24)
        Me.llSpacers.Name = "llSpacers"
        Me.llSpacers.TabIndex = 51
        Me.llSpacers.Text = "Spacers (L)"
        '
        'txtLResult
        '
        Me.txtLResult.Location = New System.Drawing.Point(330, 21)
        Me.txtLResult.Name = "txtLResult"
        Me.txtLResult.ReadOnly = True
        Me.txtLResult.Size = New System.Drawing.Size(80, 20)
        Me.txtLResult.TabIndex = 52
        '
        'lblLRes
        '
        Me.lblLRes.AutoSize = True
        Me.lblLRes.Location = New System.Drawing.Point(414, 24)
        Me.lblLRes.Name = "lblLRes"
        Me.lblLRes.TabIndex = 53
        Me.lblLRes.Text = "mm"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(804, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 124)
        Me.PictureBox1.TabIndex = 54
        '
        'pResults
        '
        Me.pResults.Controls.Add(Me.lvOutputs)
        Me.pResults.Location = New System.Drawing.Point(326, 146)
        Me.pResults.Name = "pResults"
        Me.pResults.Size = New System.Drawing.Size(602, 200)
        Me.pResults.TabIndex = 55
        '
        'lvOutputs
        '
        Me.lvOutputs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chImage, Me.chF, Me.chFormat, Me.chWD, Me.chFOVw, Me.chFOVh, Me.chSpacers, Me.chResolution})
        Me.lvOutputs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvOutputs.FullRowSelect = True
        Me.lvOutputs.Location = New System.Drawing.Point(0, 0)
        Me.lvOutputs.Name = "lvOutputs"
        Me.lvOutputs.Size = New System.Drawing.Size(602, 200)
        Me.lvOutputs.TabIndex = 56
        Me.lvOutputs.View = System.Windows.Forms.View.Details
        '
        'chImage
        '
        Me.chImage.Text = ""
        Me.chImage.Width = 72
        '
        'chF
        '
        Me.chF.Text = "Lens"
        Me.chF.Width = 64
        '
        'chFormat
        '
        Me.chFormat.Text = "Format"
        Me.chFormat.Width = 56
        '
        'chWD
        '
        Me.chWD.Text = "WD"
        Me.chWD.Width = 84
        '
        'chFOVw
        '
        Me.chFOVw.Text = "FOV Width"
        Me.chFOVw.Width = 84
        '
        'chFOVh
        '
        Me.chFOVh.Text = "FOV Height"
        Me.chFOVh.Width = 84
        '
        'chSpacers
        '
        Me.chSpacers.Text = "L"
        Me.chSpacers.Width = 60
        '
        'chResolution
        '
        Me.chResolution.Text = "Resolution"
        Me.chResolution.Width = 96
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.tbAngle)
        Me.GroupBox5.Controls.Add(Me.txtAngle)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.nudAxis)
        Me.GroupBox5.Controls.Add(Me.cbUsePerspective)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.nudDepth)
        Me.GroupBox5.Controls.Add(Me.text1)
        Me.GroupBox5.Controls.Add(Me.text2)
        Me.GroupBox5.Controls.Add(Me.text3)
        Me.GroupBox5.Controls.Add(Me.text4)
        Me.GroupBox5.Controls.Add(Me.pGraphics)
        Me.GroupBox5.Location = New System.Drawing.Point(326, 354)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(602, 224)
        Me.GroupBox5.TabIndex = 57
        Me.GroupBox5.Text = "Perspective"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Angle"
        '
        'tbAngle
        '
        Me.tbAngle.Location = New System.Drawing.Point(60, 18)
        Me.tbAngle.Maximum = 360
        Me.tbAngle.Name = "tbAngle"
        Me.tbAngle.Size = New System.Drawing.Size(200, 45)
        Me.tbAngle.TabIndex = 59
        Me.tbAngle.TickFrequency = 30
        '
        'txtAngle
        '
        Me.txtAngle.Location = New System.Drawing.Point(266, 21)
        Me.txtAngle.Name = "txtAngle"
        Me.txtAngle.ReadOnly = True
        Me.txtAngle.Size = New System.Drawing.Size(50, 20)
        Me.txtAngle.TabIndex = 60
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "Axis"
        '
        'nudAxis
        '
        Me.nudAxis.Location = New System.Drawing.Point(60, 70)
        Me.nudAxis.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudAxis.Name = "nudAxis"
        Me.nudAxis.Size = New System.Drawing.Size(50, 20)
        Me.nudAxis.TabIndex = 62
        '
        'cbUsePerspective
        '
        Me.cbUsePerspective.AutoSize = True
        Me.cbUsePerspective.Location = New System.Drawing.Point(130, 71)
        Me.cbUsePerspective.Name = "cbUsePerspective"
        Me.cbUsePerspective.TabIndex = 63
        Me.cbUsePerspective.Text = "Use Perspective"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "Depth"
        '
        'nudDepth
        '
        Me.nudDepth.Location = New System.Drawing.Point(60, 98)
        Me.nudDepth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudDepth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDepth.Name = "nudDepth"
        Me.nudDepth.Size = New System.Drawing.Size(80, 20)
        Me.nudDepth.TabIndex = 65
        Me.nudDepth.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'text1
        '
        Me.text1.Location = New System.Drawing.Point(8, 128)
        Me.text1.Name = "text1"
        Me.text1.ReadOnly = True
        Me.text1.Size = New System.Drawing.Size(180, 20)
        Me.text1.TabIndex = 66
        '
        'text2
        '
        Me.text2.Location = New System.Drawing.Point(8, 152)
        Me.text2.Name = "text2"
        Me.text2.ReadOnly = True
        Me.text2.Size = New System.Drawing.Size(180, 20)
        Me.text2.TabIndex = 67
        '
        'text3
        '
        Me.text3.Location = New System.Drawing.Point(8, 176)
        Me.text3.Name = "text3"
        Me.text3.ReadOnly = True
        Me.text3.Size = New System.Drawing.Size(180, 20)
        Me.text3.TabIndex = 68
        '
        'text4
        '
        Me.text4.Location = New System.Drawing.Point(8, 200)
        Me.text4.Name = "text4"
        Me.text4.ReadOnly = True
        Me.text4.Size = New System.Drawing.Size(180, 20)
        Me.text4.TabIndex = 69
        '
        'pGraphics
        '
        Me.pGraphics.BackColor = System.Drawing.Color.White
        Me.pGraphics.Location = New System.Drawing.Point(390, 16)
        Me.pGraphics.Name = "pGraphics"
        Me.pGraphics.Size = New System.Drawing.Size(200, 200)
        Me.pGraphics.TabIndex = 70
        '
        'Timer1
        '
        Me.Timer1.Interval = 1500
        '
        'Timer2
        '
        Me.Timer2.Interval = 20
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(936, 586)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.llInstructions)
        Me.Controls.Add(Me.txtInstructions)
        Me.Controls.Add(Me.gbResults)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.pResults)
        Me.Controls.Add(Me.GroupBox5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Lens Calculator"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gbResults.ResumeLayout(False)
        Me.gbResults.PerformLayout()
        Me.pResults.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAxis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDepth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chResolution As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents pResults As System.Windows.Forms.Panel
    Friend WithEvents chSpacers As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblLRes As System.Windows.Forms.Label
    Friend WithEvents llSpacers As System.Windows.Forms.LinkLabel
    Friend WithEvents txtLResult As System.Windows.Forms.TextBox
    Friend WithEvents lvOutputs As System.Windows.Forms.ListView
    Friend WithEvents chImage As System.Windows.Forms.ColumnHeader
    Friend WithEvents chFOVh As System.Windows.Forms.ColumnHeader
    Friend WithEvents pGraphics As System.Windows.Forms.Panel
    Friend WithEvents chFOVw As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtCCDW As System.Windows.Forms.TextBox
    Friend WithEvents txtCCDH As System.Windows.Forms.TextBox
    Friend WithEvents cmbF As System.Windows.Forms.ComboBox
    Friend WithEvents chFormat As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtF As System.Windows.Forms.TextBox
    Friend WithEvents txtFOVW As System.Windows.Forms.TextBox
    Friend WithEvents txtFOVH As System.Windows.Forms.TextBox
    Friend WithEvents chWD As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtWD As System.Windows.Forms.TextBox
    Friend WithEvents llCCD As System.Windows.Forms.LinkLabel
    Friend WithEvents llLens As System.Windows.Forms.LinkLabel
    Friend WithEvents llFOV As System.Windows.Forms.LinkLabel
    Friend WithEvents chF As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents nudDepth As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents llWD As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbUsePerspective As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents cmbCCD As System.Windows.Forms.ComboBox
    Friend WithEvents txtFresult As System.Windows.Forms.TextBox
    Friend WithEvents text4 As System.Windows.Forms.TextBox
    Friend WithEvents txtFOVWresult As System.Windows.Forms.TextBox
    Friend WithEvents txtWDresult As System.Windows.Forms.TextBox
    Friend WithEvents txtFOVHresult As System.Windows.Forms.TextBox
    Friend WithEvents text3 As System.Windows.Forms.TextBox
    Friend WithEvents lblCCDH As System.Windows.Forms.Label
    Friend WithEvents lblCCDW As System.Windows.Forms.Label
    Friend WithEvents lblF As System.Windows.Forms.Label
    Friend WithEvents text2 As System.Windows.Forms.TextBox
    Friend WithEvents lblFOVW As System.Windows.Forms.Label
    Friend WithEvents lblFOVH As System.Windows.Forms.Label
    Friend WithEvents lblWD As System.Windows.Forms.Label
    Friend WithEvents cmbUnits As System.Windows.Forms.ComboBox
    Friend WithEvents text1 As System.Windows.Forms.TextBox
    Friend WithEvents gbResults As System.Windows.Forms.GroupBox
    Friend WithEvents lblFres As System.Windows.Forms.Label
    Friend WithEvents lblWDres As System.Windows.Forms.Label
    Friend WithEvents lblFOVWres As System.Windows.Forms.Label
    Friend WithEvents tbAngle As System.Windows.Forms.TrackBar
    Friend WithEvents txtPelSize As System.Windows.Forms.TextBox
    Friend WithEvents txtFormat As System.Windows.Forms.TextBox
    Friend WithEvents nudAxis As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPelSize As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFormatResult As System.Windows.Forms.TextBox
    Friend WithEvents txtAngle As System.Windows.Forms.TextBox
    Friend WithEvents llPelSize As System.Windows.Forms.LinkLabel
    Friend WithEvents llLensFormat As System.Windows.Forms.LinkLabel
    Friend WithEvents llFovW As System.Windows.Forms.LinkLabel
    Friend WithEvents llInstructions As System.Windows.Forms.LinkLabel
    Friend WithEvents llFovH As System.Windows.Forms.LinkLabel
    Friend WithEvents llUnits As System.Windows.Forms.LinkLabel
    Friend WithEvents llWDResult As System.Windows.Forms.LinkLabel
    Friend WithEvents txtInstructions As System.Windows.Forms.TextBox
    Friend WithEvents llLensResult As System.Windows.Forms.LinkLabel
    Friend WithEvents llFovResult As System.Windows.Forms.LinkLabel
    Friend WithEvents llFormatResult As System.Windows.Forms.LinkLabel
    Friend WithEvents llResults As System.Windows.Forms.LinkLabel
    Friend WithEvents llCCDHeight As System.Windows.Forms.LinkLabel
    Friend WithEvents llCCDWidth As System.Windows.Forms.LinkLabel
End Class
