''' <summary>
''' Runs a Windows Forms lens calculator: the user picks a camera sensor or enters a custom sensor
''' size and pixel size, chooses a lens option and units, and gives any of field of view and working
''' distance. The form then fills in the missing values from the proportion sensor size / FOV =
''' focal length / working distance, which every Solve function uses. A Calculate click runs
''' GetInputs, Calculate, FillTextBoxes and FillTable in that order. These pass values through
''' shared fields held in millimetres, and the Calculated flags record which outputs were derived
''' rather than typed. FillTable brackets the result between the nearest standard lenses in LensF
''' and lists alternatives with working distance or FOV held fixed. A splash screen fades out on two
''' timers at start-up, and a hidden panel hosts a rotated-rectangle drawing driven by the angle,
''' axis, depth and perspective controls.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        ' The splash is shown before InitializeComponent so it is on screen while the controls are
        ' built; Timer1 and Timer2 later fade it out and close it.
        Splash = New SplashScreen()
        Splash.Show()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

        LensF = New Double() {4, 6, 8, 10, 12, 12.5, 16, 17, 25, 35, 50, 75, 100}
        ' LensF, set just above, must stay in ascending order because FillTable's bracketing loop
        ' stops at the first lens larger than F. The unitname order must match both the cmbUnits
        ' item order and the ConversionUnit values, because cmbUnits_SelectedIndexChanged uses one
        ' index for both the enum cast and this array lookup.
        unitname = New String() {"mm", "cm", "m", "in", "ft"}

        'Set up the defined camera list
        cam515 = New Camera(CameraEnum.OBVODEX515)
        cam535 = New Camera(CameraEnum.OBVODEX535)
        cam535c = New Camera(CameraEnum.OBVODEX535c)
        cam545 = New Camera(CameraEnum.OBVODEX545)
        cam545c = New Camera(CameraEnum.OBVODEX545c)
        cam510 = New Camera(CameraEnum.Legend510)
        cam520 = New Camera(CameraEnum.Legend520)
        cam530 = New Camera(CameraEnum.Legend530)
        cam540 = New Camera(CameraEnum.Legend540)
        cam542c = New Camera(CameraEnum.Legend542c)
        cam544 = New Camera(CameraEnum.Legend544)
        cam544c = New Camera(CameraEnum.Legend544c)
        cam550 = New Camera(CameraEnum.Legend550)
        cam552c = New Camera(CameraEnum.Legend552c)
        cam554 = New Camera(CameraEnum.Legend554)
        cam554c = New Camera(CameraEnum.Legend554c)
        camLS = New Camera(CameraEnum.LegendLS)
        camIS = New Camera(CameraEnum.LegendIS)
        camXS = New Camera(CameraEnum.LegendXS)
        camSC = New Camera(CameraEnum.LegendSC)
        cam5000 = New Camera(CameraEnum.Insight5000)
        cam5100 = New Camera(CameraEnum.Insight5100)
        cam5400 = New Camera(CameraEnum.Insight5400)
        cam5400S = New Camera(CameraEnum.Insight5400S)
        cam5400C = New Camera(CameraEnum.Insight5400C)
        cam5401 = New Camera(CameraEnum.Insight5401)
        cam5403 = New Camera(CameraEnum.Insight5403)

        ' Only cameras placed in this array are offered in cmbCCD, where Form1_Load adds them
        ' after the Custom entry at index 0.
        cameras = New Camera() {cam515, cam535, cam535c, cam545, cam545c, cam510, cam520, cam530, cam540, _
                                cam542c, cam544, cam544c, cam550, cam552c, cam554, cam554c, camLS, camIS, _
                                camXS, camSC, cam5000, cam5100, cam5400, cam5400S, cam5400C, cam5401, cam5403}

        'set up a few tooltips
        InitToolTips()

        'initiailize the graphics object
        g = pGraphics.CreateGraphics

        ' p1 to p4 are the corners of a square from (50,50) to (150,150) used by DrawMyLine, and
        ' p5 is the origin DrawMyRect gives its rectangle. The g used for drawing can only be
        ' created after InitializeComponent has built pGraphics.
        p1 = New Point(50, 50)
        p2 = New Point(150, 150)
        p3 = New Point(150, 50)
        p4 = New Point(50, 150)
        p5 = New PointF(50, 50)

    End Sub

#End Region

    Private cam515 As Camera
    Private cam535 As Camera
    Private cam535c As Camera
    Private cam545 As Camera
    Private cam545c As Camera
    Private cam510 As Camera
    Private cam520 As Camera
    Private cam530 As Camera
    Private cam540 As Camera
    Private cam542c As Camera
    Private cam544 As Camera
    Private cam544c As Camera
    Private cam550 As Camera
    Private cam552c As Camera
    Private cam554 As Camera
    Private cam554c As Camera
    Private camLS As Camera
    Private camIS As Camera
    Private camXS As Camera
    Private camSC As Camera
    Private cam600 As Camera
    Private cam5000 As Camera
    Private cam5100 As Camera
    Private cam5400 As Camera
    Private cam5400S As Camera
    Private cam5400C As Camera
    Private cam5401 As Camera
    Private cam5403 As Camera

    ''' <summary>
    ''' Item order in cmbCCD follows this array, so a camera's combo index is its array index plus
    ''' one.
    ''' </summary>
    Private cameras() As Camera


    ''' <summary>
    ''' Standard focal lengths in mm; cmbF index n (n &gt;= 2) selects LensF(n - 2).
    ''' </summary>
    Private LensF() As Double
    Private unitname() As String

    Private testString() As String
    ''' <summary>
    ''' After GetInputs these hold millimetres: pixel size is converted from microns and FOV and WD
    ''' from the chosen unit, while CCD size and F are taken as typed. A blank or unparsable box
    ''' becomes 0, which every Calculate routine reads as "not given" because each tests for values
    ''' above 0.
    ''' </summary>
    Private F As Double   'cmb F with index 0
    Private CCDW As Double
    Private CCDH As Double
    ''' <summary>
    ''' Pixel counts across and down the sensor. They are copied from the selected camera in
    ''' cmbCCD_SelectedIndexChanged, or recomputed from the pixel size in CalculateRes when Custom
    ''' is selected.
    ''' </summary>
    Private HPels As Double
    Private VPels As Double
    Private PelSize As Double
    Private WD As Double
    Private FOVW As Double
    Private FOVH As Double

    Private Fresult As Double  'txt F with index 0
    Private WDresult As Double
    Private FOVWresult As Double
    Private FOVHresult As Double

    ''' <summary>
    ''' L is the value of SolveL set by CalculateL; FillTextBoxes shows it or "none".
    ''' </summary>
    Private C As Double
    Private A As Double
    Private L As Double

    ''' <summary>
    ''' Millimetres of FOV width per pixel, e.g. a 100 mm FOVW over 640 pixels gives 0.15625.
    ''' </summary>
    Private Resolution As Double

    ''' <summary>
    ''' Set by the Calculate routines when they derive a value. FillTextBoxes shows the derived
    ''' number for a set flag and otherwise echoes the user's own text.
    ''' </summary>
    Private fCalculated As Boolean
    Private fovWCalculated As Boolean
    Private fovHCalculated As Boolean
    Private wdCalculated As Boolean
    Private lCalculated As Boolean

    ''' <summary>
    ''' Drawing surface of pGraphics, created once in the constructor and reused by DrawMyLine and
    ''' DrawMyRect.
    ''' </summary>
    Private g As Graphics
    Private p1 As Point
    Private p2 As Point
    Private p3 As Point
    Private p4 As Point
    Private p5 As PointF

    Private Splash As SplashScreen

    'The main entry point for the application.
    <STAThread()> Shared Sub Main()
        ' Application.Run keeps the message loop alive until this form closes, so the splash form
        ' ends with it too.
        Application.Run(New Form1)
    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Custom must be item 0, because the cmbCCD, CalculateRes and Custom branches all test
        ' SelectedIndex = 0 to mean user-entered sensor data.
        cmbCCD.Items.Add("Custom")

        cmbCCD.Items.AddRange(cameras)
        ' Setting the index raises cmbCCD_SelectedIndexChanged, so the LegendLS specs are loaded
        ' into the text boxes before the form first appears.
        cmbCCD.SelectedIndex = cmbCCD.Items.IndexOf(camLS)

        ' Index 0 makes txtF read-only and empty through cmbF_SelectedIndexChanged, so the focal
        ' length is calculated by default.
        cmbF.SelectedIndex = 0
        cmbUnits.SelectedIndex = 0

        ' The rotation drawing panel starts hidden, so DrawMyRect paints into a panel that is not
        ' shown.
        pGraphics.Visible = False

        ' Timer1 only delays the start of the fade; its first tick hands over to Timer2.
        Timer1.Start()

    End Sub

    ''' <summary>
    ''' Stopping Timer1 at once makes it a one-shot delay.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Timer2.Start()
    End Sub

    ''' <summary>
    ''' Each tick lowers the splash opacity by 0.01, so a fully opaque splash needs about 100 ticks
    ''' before it reaches 0 and is closed.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If Splash.Opacity <= 0 Then
            Timer2.Stop()
            Splash.Close()
        Else
            Splash.Opacity -= 0.01
        End If

    End Sub

    ''' <summary>
    ''' The order matters: Calculate reads the fields GetInputs fills, and both display routines
    ''' read the values and flags Calculate leaves behind.
    ''' </summary>
    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        GetInputs()
        Calculate()
        FillTextBoxes()
        FillTable()
    End Sub

    Private Sub cmbCCD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCCD.SelectedIndexChanged
        Dim ccd As Camera

        Select Case cmbCCD.SelectedIndex
            ' Custom unlocks the sensor and FOV boxes and clears pixel size and format. It keeps
            ' the CCD size text, and HPels/VPels are recomputed later in CalculateRes.
            Case 0
                txtCCDH.ReadOnly = False
                txtCCDW.ReadOnly = False
                txtFOVH.ReadOnly = False
                txtFOVW.ReadOnly = False
                txtPelSize.ReadOnly = False
                txtPelSize.Clear()
                txtFormat.Clear()
            Case Else
                txtCCDH.ReadOnly = True
                txtCCDW.ReadOnly = True
                txtPelSize.ReadOnly = True
                ' Every item after index 0 is a Camera from the cameras array, so this assignment
                ' is safe to read as a Camera.
                ccd = cmbCCD.SelectedItem
                txtCCDH.Text = ccd.CCDHeight.ToString
                txtCCDW.Text = ccd.CCDWidth.ToString
                ' The pixel size is shown in microns (mm × 1000); GetInputs divides it back by
                ' 1000.
                txtPelSize.Text = (ccd.PelSize * 1000).ToString
                txtFormat.Text = ccd.Format
                HPels = ccd.HResolution
                VPels = ccd.VResolution

                ' For LegendLS only the width FOV is editable and the height box is emptied, so
                ' GetInputs reads FOVH as 0 and the height is solved from the other values when
                ' possible.
                If ccd.CameraType.Equals("LegendLS") Then
                    txtFOVH.ReadOnly = True
                    txtFOVW.ReadOnly = False
                    txtFOVH.Text = String.Empty
                ElseIf ccd.CameraType.Equals("LegendSC") Then
                    txtFOVW.ReadOnly = True
                    txtFOVH.ReadOnly = False
                    txtFOVW.Text = String.Empty
                Else
                    txtFOVW.ReadOnly = False
                    txtFOVH.ReadOnly = False
                End If

        End Select

    End Sub

    Private Sub cmbF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbF.SelectedIndexChanged
        ' Index 0 means "calculate F" (CalculateF runs only then), index 1 lets the user type F,
        ' and higher indices pick a fixed lens.
        Select Case cmbF.SelectedIndex
            Case Is = 0
                txtF.ReadOnly = True
                txtF.Clear()
            Case Is = 1
                txtF.ReadOnly = False
            Case Else
                txtF.ReadOnly = True
                ' Index 2 gives LensF(0) = 4 and index 14 gives LensF(12) = 100.
                txtF.Text = LensF(cmbF.SelectedIndex - 2).ToString
        End Select
    End Sub

    Private Sub cmbUnits_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUnits.SelectedIndexChanged
        Dim u As ConversionUnit
        ' The combo index is cast straight to ConversionUnit, so the combo order must match the
        ' enum values.
        u = cmbUnits.SelectedIndex
        lblFOVW.Text = unitname(u)
        lblFOVH.Text = unitname(u)
        lblWD.Text = unitname(u)
        lblFOVWres.Text = unitname(u)
        lblWDres.Text = unitname(u)
    End Sub

    Private Sub InitToolTips()

        Dim tip As New ToolTip
        With tip
            ' Delays are in milliseconds: tips stay 10 s, appear after 0.5 s and reappear after 1
            ' s. ShowAlways shows them even when the form is not active.
            .AutoPopDelay = 10000
            .InitialDelay = 500
            .ReshowDelay = 1000
            .ShowAlways = True
        End With

        tip.SetToolTip(llCCD, "Selecting a specific Cognex vision sensor will load the correct CCD specs.")

        tip.SetToolTip(llCCDWidth, "ccd width")
        tip.SetToolTip(llCCDHeight, "ccd height")
        tip.SetToolTip(llPelSize, "physical size of an individual CCD pixel")
        tip.SetToolTip(llLensFormat, "minimum lens format for this CCD")
        tip.SetToolTip(llUnits, "units used for FOV and working distance inputs/outputs")

        tip.SetToolTip(llFOV, "The camera's horizontal and vertical field of view." & vbCrLf & _
                        "If either value is left blank, it will be calculated if possible.")

        tip.SetToolTip(llFovW, "max width the camera can see")
        tip.SetToolTip(llFovH, "max height the camera can see")

        tip.SetToolTip(llWD, "distance between the front of the lens and the inspection part")

        tip.SetToolTip(llLens, "lens focal length")

        tip.SetToolTip(llInstructions, "Read these.")
        tip.SetToolTip(llResults, "approximated results (click ""Calculate"" button)")

        tip.SetToolTip(lvOutputs, "This table lists potential lens/camera configurations." & vbCrLf & _
                        "The highlighted row shows the exact calculated results.  The" & vbCrLf & _
                        "rows above and below show alternative results.  Each alternative" & vbCrLf & _
                        "is calculated two ways: one with the FOV fixed to your input values," & vbCrLf & _
                        "the other with the working distance fixed to your input value.")

    End Sub
    Private Sub GetInputs()
        Dim u As Integer = cmbUnits.SelectedIndex

        Try
            CCDW = Convert.ToDouble(txtCCDW.Text)
        Catch
            CCDW = 0.0
        End Try
        Try
            CCDH = Convert.ToDouble(txtCCDH.Text)
        Catch
            CCDH = 0.0
        End Try
        Try
            ' The pixel size is typed in microns, e.g. 7.4 becomes 0.0074 mm.
            PelSize = ConvertToMM(ConversionUnit.microns, Convert.ToDouble(txtPelSize.Text))
        Catch
            PelSize = 0.0
        End Try
        Try
            ' Focal length is always millimetres and is not unit-converted.
            F = Convert.ToDouble(txtF.Text)
        Catch
            F = 0.0
        End Try
        Try
            ' FOV and WD use the unit chosen in cmbUnits, e.g. 4 in becomes 101.6 mm.
            FOVW = ConvertToMM(u, Convert.ToDouble(txtFOVW.Text))
        Catch
            FOVW = 0.0
        End Try
        Try
            FOVH = ConvertToMM(u, Convert.ToDouble(txtFOVH.Text))
        Catch
            FOVH = 0.0
        End Try
        Try
            WD = ConvertToMM(u, Convert.ToDouble(txtWD.Text))
        Catch
            WD = 0.0
        End Try
    End Sub

    ''' <summary>
    ''' e.g. a 6.4 mm sensor width at 200 mm WD for a 100 mm FOV needs F = 12.8 mm. A zero fov gives
    ''' infinity, so callers check for positive values first.
    ''' </summary>
    Private Function SolveF(ByVal ccd As Double, ByVal wd As Double, ByVal fov As Double) As Double
        Return ccd * wd / fov
    End Function

    ''' <summary>
    ''' e.g. a 100 mm FOV with a 12 mm lens on a 4.8 mm sensor side needs WD = 250 mm.
    ''' </summary>
    Private Function SolveWD(ByVal fov As Double, ByVal f As Double, ByVal ccd As Double) As Double
        Return fov * f / ccd
    End Function

    ''' <summary>
    ''' e.g. 250 mm WD, 6.4 mm sensor width and a 12 mm lens give a 133.33 mm FOV.
    ''' </summary>
    Private Function SolveFOV(ByVal wd As Double, ByVal ccd As Double, ByVal f As Double) As Double
        Return wd * ccd / f
    End Function

    ''' <summary>
    ''' e.g. 6.4 mm sensor over a 100 mm FOV with a 12 mm lens gives 0.768. FillTextBoxes and
    ''' FillTable show the result unconverted.
    ''' </summary>
    Private Function SolveL(ByVal ccd As Double, ByVal fov As Double, ByVal f As Double) As Double
        Return (ccd / fov) * f
    End Function

    ''' <summary>
    ''' The result is in the unit of fov per pixel, e.g. 100 mm over 640 pixels is 0.15625 mm/pel.
    ''' </summary>
    Private Function SolveRes(ByVal fov As Double, ByVal pixels As Double) As Double
        Return fov / pixels
    End Function

    ''' <summary>
    ''' e.g. a 6.4 mm sensor width with 0.01 mm pixels gives 640 pixels.
    ''' </summary>
    Private Function SolvePels(ByVal pelsize As Double, ByVal ccd As Double) As Double
        Return ccd / pelsize
    End Function

    ''' <summary>
    ''' An unknown unit returns 0, which downstream checks treat as a missing value.
    ''' </summary>
    Private Function ConvertToMM(ByVal units As ConversionUnit, ByVal value As Double) As Double
        Select Case units
            Case Is = ConversionUnit.centimeters
                Return value * 10.0
            Case Is = ConversionUnit.feet
                Return value * 304.8
            Case Is = ConversionUnit.inches
                Return value * 25.4
            Case Is = ConversionUnit.meters
                Return value * 1000.0
            Case Is = ConversionUnit.millimeters
                Return value
            Case Is = ConversionUnit.microns
                Return value / 1000.0
            Case Else
                Return 0.0
        End Select
    End Function

    ''' <summary>
    ''' The exact inverse of ConvertToMM, used to show millimetre results in the chosen unit; an
    ''' unknown unit returns 0.
    ''' </summary>
    Private Function ConvertFromMM(ByVal units As ConversionUnit, ByVal value As Double) As Double
        Select Case units
            Case Is = ConversionUnit.centimeters
                Return value / 10.0
            Case Is = ConversionUnit.feet
                Return value / 304.8
            Case Is = ConversionUnit.inches
                Return value / 25.4
            Case Is = ConversionUnit.meters
                Return value / 1000.0
            Case Is = ConversionUnit.millimeters
                Return value
            Case Is = ConversionUnit.microns
                Return value * 1000.0
            Case Else
                Return 0.0
        End Select
    End Function

    ''' <summary>
    ''' The flags are cleared on each click so a previous result never masks a new input. The steps
    ''' then run F, FOV, WD, L and resolution in that order, because each later step reads the
    ''' values earlier ones may have filled.
    ''' </summary>
    Private Sub Calculate()
        fCalculated = False
        fovWCalculated = False
        fovHCalculated = False
        wdCalculated = False
        lCalculated = False

        ' With the flags just cleared, F is always attempted. The later checks skip a step whose
        ' value an earlier step already derived.
        If fCalculated = False Then CalculateF()
        If fovWCalculated = False Or fovHCalculated = False Then CalculateFOV()
        If wdCalculated = False Then CalculateWD()
        If lCalculated = False Then CalculateL()
        CalculateRes()
    End Sub


    Private Sub CalculateF()

        ' F is solved only when a working distance was given and cmbF is on its "calculate" entry
        ' (index 0).
        If WD > 0 And cmbF.SelectedIndex = 0 Then
            If FOVW > 0 And CCDW > 0 And FOVH > 0 And CCDH > 0 Then
                ' With both FOVs given, the axis needing the shorter focal length wins, so the
                ' other axis's FOV comes out at least as large as requested. E.g. CCD 6.4×4.8, FOV
                ' 100×100, WD 200: 0.064 < 0.048 is false, so F = 4.8×200/100 = 9.6 and FOVW
                ' becomes 200×6.4/9.6 = 133.3.
                If (CCDW / FOVW) < (CCDH / FOVH) Then
                    F = SolveF(CCDW, WD, FOVW)
                    FOVH = SolveFOV(WD, CCDH, F)
                    fovHCalculated = True
                Else
                    F = SolveF(CCDH, WD, FOVH)
                    FOVW = SolveFOV(WD, CCDW, F)
                    fovWCalculated = True
                End If
                fCalculated = True
            ElseIf FOVW > 0 And CCDW > 0 Then
                F = SolveF(CCDW, WD, FOVW)
                fCalculated = True
                If CCDH > 0 Then
                    FOVH = SolveFOV(WD, CCDH, F)
                    fovHCalculated = True
                End If
            ElseIf FOVH > 0 And CCDH > 0 Then
                F = SolveF(CCDH, WD, FOVH)
                fCalculated = True
                If CCDW > 0 Then
                    FOVW = SolveFOV(WD, CCDW, F)
                    fovWCalculated = True
                End If
            End If
        End If

    End Sub

    Private Sub CalculateFOV()
        ' A FOV is derived only when its box is blank, so a typed FOV is never overwritten here.
        ' FOVs already derived by CalculateF are recomputed from the same WD and F and stay the
        ' same.
        If WD > 0 And CCDH > 0 And F > 0 And txtFOVH.Text.Equals(String.Empty) Then
            FOVH = SolveFOV(WD, CCDH, F)
            fovHCalculated = True
        End If
        If WD > 0 And CCDW > 0 And F > 0 And txtFOVW.Text.Equals(String.Empty) Then
            FOVW = SolveFOV(WD, CCDW, F)
            fovWCalculated = True
        End If
    End Sub

    Private Sub CalculateWD()

        ' WD is solved only when the WD box is blank and F is known, either typed, picked from
        ' LensF or derived by CalculateF.
        If F > 0 And txtWD.Text = "" Then
            If FOVW > 0 And CCDW > 0 And FOVH > 0 And CCDH > 0 Then
                ' The axis needing the larger WD wins, so both requested FOVs fit. E.g. F 12, CCD
                ' 6.4×4.8, FOV 100×100: 15.6 > 20.8 is false, so WD = 100×12/4.8 = 250 and FOVW
                ' becomes 250×6.4/12 = 133.3.
                If (FOVW / CCDW) > (FOVH / CCDH) Then
                    WD = SolveWD(FOVW, F, CCDW)
                    wdCalculated = True
                    FOVH = SolveFOV(WD, CCDH, F)
                    fovHCalculated = True
                Else
                    WD = SolveWD(FOVH, F, CCDH)
                    FOVW = SolveFOV(WD, CCDW, F)
                    fovWCalculated = True
                End If
                wdCalculated = True
            ElseIf FOVW > 0 And CCDW > 0 Then
                WD = SolveWD(FOVW, F, CCDW)
                wdCalculated = True
                If CCDH > 0 Then
                    FOVH = SolveFOV(WD, CCDH, F)
                    fovHCalculated = True
                End If
            ElseIf FOVH > 0 And CCDH > 0 Then
                WD = SolveWD(FOVH, F, CCDH)
                wdCalculated = True
                If CCDW > 0 Then
                    FOVW = SolveFOV(WD, CCDW, F)
                    fovWCalculated = True
                End If
            End If
        End If

    End Sub

    Private Sub CalculateL()
        ' L needs a positive width FOV and WD; otherwise lCalculated stays False and "none" is
        ' shown.
        If FOVW > 0 And WD > 0 Then
            L = SolveL(CCDW, FOVW, F)
            lCalculated = True
        End If
    End Sub

    Private Sub CalculateRes()
        ' Custom sensors have no stored pixel counts, so they are derived from size / pixel size.
        ' With a zero pixel size the division gives infinity.
        If cmbCCD.SelectedIndex = 0 Then
            HPels = SolvePels(PelSize, CCDW)
            VPels = SolvePels(PelSize, CCDH)
        End If
        ' Resolution always uses the width FOV and horizontal pixel count.
        Resolution = SolveRes(FOVW, HPels)
    End Sub

    Private Sub FillTextBoxes()
        Dim u As Integer = cmbUnits.SelectedIndex
        ' The result boxes are cleared first so values from a previous click never survive.
        txtFresult.Clear()
        txtWDresult.Clear()
        txtFOVHresult.Clear()
        txtFOVWresult.Clear()

        txtFormatResult.Text = txtFormat.Text

        If fCalculated = True Then
            ' The Double is implicitly converted to text; F is already in mm and is not
            ' unit-converted.
            txtFresult.Text = F
        Else
            txtFresult.Text = txtF.Text
        End If

        If fovWCalculated = True Then
            ' Derived lengths are stored in mm and converted back to the chosen unit for display.
            ' Echoed inputs are shown exactly as typed.
            txtFOVWresult.Text = ConvertFromMM(u, FOVW)
        Else
            txtFOVWresult.Text = txtFOVW.Text
        End If
        If fovHCalculated = True Then
            txtFOVHresult.Text = ConvertFromMM(u, FOVH)
        Else
            txtFOVHresult.Text = txtFOVH.Text
        End If

        If wdCalculated = True Then
            txtWDresult.Text = ConvertFromMM(u, WD)
        Else
            txtWDresult.Text = txtWD.Text
        End If

        If lCalculated = True Then
            ' L is shown as computed, with no unit conversion.
            txtLResult.Text = L
        Else
            txtLResult.Text = "none"
        End If
    End Sub


    Private Sub FillTable()
        Dim u As Integer = cmbUnits.SelectedIndex
        Dim numberFormat As String
        ' The unit suffix is appended as literal text in the custom numeric format, e.g. 133.333
        ' mm.
        numberFormat = "##0.000"
        Select Case u
            Case Is = ConversionUnit.millimeters
                numberFormat &= " mm"
            Case Is = ConversionUnit.centimeters
                numberFormat &= " cm"
            Case Is = ConversionUnit.meters
                numberFormat &= " m"
            Case Is = ConversionUnit.inches
                numberFormat &= " in"
            Case Is = ConversionUnit.feet
                numberFormat &= " ft"
        End Select

        ' Rows are added as lower-lens alternatives, then the grey Exact row, then higher-lens
        ' alternatives, so Exact sits between its two neighbours.
        lvOutputs.Items.Clear()
        Dim exactLIVM As New ListViewItem("Exact")
        Dim wdFixedLIVM, fovFixedLIVM As ListViewItem

        exactLIVM.BackColor = Color.LightGray
        exactLIVM.SubItems.Add(F.ToString("#0.0mm"))
        exactLIVM.SubItems.Add(txtFormat.Text)
        exactLIVM.SubItems.Add((ConvertFromMM(u, WD)).ToString(numberFormat))
        exactLIVM.SubItems.Add((ConvertFromMM(u, FOVW)).ToString(numberFormat))
        exactLIVM.SubItems.Add((ConvertFromMM(u, FOVH)).ToString(numberFormat))
        exactLIVM.SubItems.Add(L.ToString("#0.0mm"))
        exactLIVM.SubItems.Add((ConvertFromMM(u, Resolution)).ToString(numberFormat) & "/pel")

        Dim f_l, f_h, wd_l, fov_h, fov_w, res_l As Double

        ' This finds the standard lenses just below (f_l) and just above (f_h) F, with -1 marking
        ' a missing side. E.g. F = 3 gives f_l = -1 and f_h = 4, and F = 120 gives f_l = 100 and
        ' f_h = -1.
        If F < LensF(0) Then
            f_l = -1
            f_h = LensF(0)
        ElseIf F > LensF(LensF.Length - 1) Then
            f_l = LensF(LensF.Length - 1)
            f_h = -1
        Else
            ' Walking ascending LensF, f_l tracks the last lens below F and the first larger lens
            ' becomes f_h. E.g. F = 14 ends with f_l = 12.5 and f_h = 16. An exact match such as
            ' 16 sets both to -1, so only the Exact row is added.
            For Each lens As Double In LensF
                If F = lens Then
                    f_l = -1
                    f_h = -1
                    Exit For
                ElseIf F > lens Then
                    f_l = lens
                Else
                    f_h = lens
                    Exit For
                End If
            Next
        End If

        ' Both rows for the lower lens are built only when one exists. "Fixed WD" keeps the user's
        ' WD and shows the resulting FOVs, and "Fixed FOV" keeps the FOVs and shows the needed WD.
        If f_l <> -1 Then
            F = f_l
            fov_w = SolveFOV(WD, CCDW, f_l)
            fov_h = SolveFOV(WD, CCDH, f_l)
            ' wd_l is the WD at which the lower lens reproduces the exact width FOV.
            wd_l = SolveWD(FOVW, f_l, CCDW)
            res_l = SolveRes(fov_w, HPels)
            wdFixedLIVM = New ListViewItem("Fixed WD")
            ' Per-subitem colours are ignored unless UseItemStyleForSubItems is False, and the red
            ' marks the values that differ from the exact row.
            wdFixedLIVM.UseItemStyleForSubItems = False
            wdFixedLIVM.SubItems.Add(f_l.ToString("#0.0mm"))
            wdFixedLIVM.SubItems.Add(txtFormat.Text)
            wdFixedLIVM.SubItems.Add((ConvertFromMM(u, WD)).ToString(numberFormat))
            Dim lfovw As New ListViewItem.ListViewSubItem(wdFixedLIVM, (ConvertFromMM(u, fov_w)).ToString(numberFormat))
            lfovw.ForeColor = Color.Red
            wdFixedLIVM.SubItems.Add(lfovw)
            Dim lfovh As New ListViewItem.ListViewSubItem(wdFixedLIVM, (ConvertFromMM(u, fov_h)).ToString(numberFormat))
            lfovh.ForeColor = Color.Red
            wdFixedLIVM.SubItems.Add(lfovh)
            wdFixedLIVM.SubItems.Add(SolveL(CCDW, fov_w, f_l).ToString("#0.0mm"))
            wdFixedLIVM.SubItems.Add((ConvertFromMM(u, res_l)).ToString(numberFormat) & "/pel")

            lvOutputs.Items.Add(wdFixedLIVM)

            fovFixedLIVM = New ListViewItem("Fixed FOV")
            fovFixedLIVM.UseItemStyleForSubItems = False
            fovFixedLIVM.SubItems.Add(f_l.ToString("#0.0mm"))
            fovFixedLIVM.SubItems.Add(txtFormat.Text)
            Dim lwd As New ListViewItem.ListViewSubItem(fovFixedLIVM, (ConvertFromMM(u, wd_l)).ToString(numberFormat))
            lwd.ForeColor = Color.Red
            fovFixedLIVM.SubItems.Add(lwd)
            fovFixedLIVM.SubItems.Add((ConvertFromMM(u, FOVW)).ToString(numberFormat))
            fovFixedLIVM.SubItems.Add((ConvertFromMM(u, FOVH)).ToString(numberFormat))
            fovFixedLIVM.SubItems.Add(SolveL(CCDW, FOVW, f_l).ToString("#0.0mm"))
            fovFixedLIVM.SubItems.Add((ConvertFromMM(u, Resolution)).ToString(numberFormat) & "/pel")
            lvOutputs.Items.Add(fovFixedLIVM)
        End If

        ' The exact row is inserted here so it lands after any lower-lens rows.
        lvOutputs.Items.Add(exactLIVM)

        fov_w = SolveFOV(WD, CCDW, f_h)
        fov_h = SolveFOV(WD, CCDH, f_h)
        wd_l = SolveWD(FOVW, f_h, CCDW)
        res_l = SolveRes(fov_w, HPels)

        ' Rows for the higher lens are built the same way as the lower ones, from the values
        ' computed just above with f_h.
        If f_h <> -1 Then
            Dim wdFixedLIVP As New ListViewItem("Fixed WD")
            wdFixedLIVP.UseItemStyleForSubItems = False
            wdFixedLIVP.SubItems.Add(f_h.ToString("#0.0mm"))
            wdFixedLIVP.SubItems.Add(txtFormat.Text)
            wdFixedLIVP.SubItems.Add((ConvertFromMM(u, WD)).ToString(numberFormat))
            Dim lfovw As New ListViewItem.ListViewSubItem(wdFixedLIVP, (ConvertFromMM(u, fov_w)).ToString(numberFormat))
            lfovw.ForeColor = Color.Red
            wdFixedLIVP.SubItems.Add(lfovw)
            Dim lfovh As New ListViewItem.ListViewSubItem(wdFixedLIVP, (ConvertFromMM(u, fov_h)).ToString(numberFormat))
            lfovh.ForeColor = Color.Red
            wdFixedLIVP.SubItems.Add(lfovh)
            wdFixedLIVP.SubItems.Add(SolveL(CCDW, fov_w, f_h).ToString("#0.0mm"))
            wdFixedLIVP.SubItems.Add((ConvertFromMM(u, res_l)).ToString(numberFormat) & "/pel")

            lvOutputs.Items.Add(wdFixedLIVP)

            Dim fovFixedLIVP As New ListViewItem("Fixed FOV")
            fovFixedLIVP.UseItemStyleForSubItems = False
            fovFixedLIVP.SubItems.Add(f_h.ToString("#0.0mm"))
            fovFixedLIVP.SubItems.Add(txtFormat.Text)
            Dim lwd As New ListViewItem.ListViewSubItem(fovFixedLIVP, (ConvertFromMM(u, wd_l)).ToString(numberFormat))
            lwd.ForeColor = Color.Red
            fovFixedLIVP.SubItems.Add(lwd)
            fovFixedLIVP.SubItems.Add((ConvertFromMM(u, FOVW)).ToString(numberFormat))
            fovFixedLIVP.SubItems.Add((ConvertFromMM(u, FOVH)).ToString(numberFormat))
            fovFixedLIVP.SubItems.Add(SolveL(CCDW, FOVW, f_h).ToString("#0.0mm"))
            fovFixedLIVP.SubItems.Add((ConvertFromMM(u, Resolution)).ToString(numberFormat) & "/pel")
            lvOutputs.Items.Add(fovFixedLIVP)
        End If


    End Sub

    ''' <summary>
    ''' Changing the rotation axis redraws the rectangle at the current angle.
    ''' </summary>
    Private Sub nudAxis_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudAxis.ValueChanged
        DrawMyRect()
    End Sub

    ''' <summary>
    ''' Rotates the four corners p1 to p4 about the square's middle (100, 100, 0) by the track-bar
    ''' angle and the axis chosen in nudAxis. It then projects them and draws a closed path through
    ''' p1, p3 and p2.
    ''' </summary>
    Private Sub DrawMyLine()

        ' set up my graphics object and pens
        Dim p As New Pen(Color.Red)
        Dim angle As Integer
        Dim ax As Shape3D.AxisEnum
        Dim center3d As Shape3D.Point3D
        p.Width = 2.0

        ax = nudAxis.Value
        angle = tbAngle.Value

        ' create my point objects
        Dim auxOriginalPoint1 As Shape3D.Point3D = New Shape3D.Point3D(p1)
        Dim auxProjectedPoint1 As Point
        Dim auxRotatedPoint1 As Shape3D.Point3D

        Dim auxOriginalPoint2 As Shape3D.Point3D = New Shape3D.Point3D(p2)
        Dim auxProjectedPoint2 As Point
        Dim auxRotatedPoint2 As Shape3D.Point3D

        Dim auxOriginalPoint3 As Shape3D.Point3D = New Shape3D.Point3D(p3)
        Dim auxProjectedPoint3 As Point
        Dim auxRotatedPoint3 As Shape3D.Point3D

        Dim auxOriginalPoint4 As Shape3D.Point3D = New Shape3D.Point3D(p4)
        Dim auxProjectedPoint4 As Point
        Dim auxRotatedPoint4 As Shape3D.Point3D

        ' get center point of rectangle
        center3d = New Shape3D.Point3D(p1.X + ((p2.X - p1.X) / 2), p1.Y + ((p2.Y - p1.Y) / 2), 0)

        ' rotate my points
        auxRotatedPoint1 = auxOriginalPoint1
        ' Each corner is rotated about the same pivot, so the square turns as a whole.
        auxRotatedPoint1.Rotate(angle, ax, center3d)

        auxRotatedPoint2 = auxOriginalPoint2
        auxRotatedPoint2.Rotate(angle, ax, center3d)

        auxRotatedPoint3 = auxOriginalPoint3
        auxRotatedPoint3.Rotate(angle, ax, center3d)

        auxRotatedPoint4 = auxOriginalPoint4
        auxRotatedPoint4.Rotate(angle, ax, center3d)

        'if i want to use perspective
        If cbUsePerspective.Checked Then
            ' Perspective projection takes the pivot's X,Y as the view centre and nudDepth as the
            ' depth.
            auxProjectedPoint1 = auxRotatedPoint1.Project(New Point(center3d.X, center3d.Y), nudDepth.Value)
            auxProjectedPoint2 = auxRotatedPoint2.Project(New Point(center3d.X, center3d.Y), nudDepth.Value)
            auxProjectedPoint3 = auxRotatedPoint3.Project(New Point(center3d.X, center3d.Y), nudDepth.Value)
            auxProjectedPoint4 = auxRotatedPoint4.Project(New Point(center3d.X, center3d.Y), nudDepth.Value)
        Else
            ' Without perspective the Z value is dropped and X,Y are used directly.
            auxProjectedPoint1 = New Point(auxRotatedPoint1.X, auxRotatedPoint1.Y)
            auxProjectedPoint2 = New Point(auxRotatedPoint2.X, auxRotatedPoint2.Y)
            auxProjectedPoint3 = New Point(auxRotatedPoint3.X, auxRotatedPoint3.Y)
            auxProjectedPoint4 = New Point(auxRotatedPoint4.X, auxRotatedPoint4.Y)
        End If

        ' clear whatever is painted on the form
        g.Clear(pGraphics.BackColor)

        'draw
        g.DrawLines(New Pen(Color.Red), New Point() {auxProjectedPoint1, auxProjectedPoint3, auxProjectedPoint2, auxProjectedPoint1})

        'update label
        text1.Text = auxRotatedPoint1.ToString
        ' The labels show the first two corners before and after projection.
        text2.Text = auxProjectedPoint1.ToString
        text3.Text = auxRotatedPoint2.ToString
        text4.Text = auxProjectedPoint2.ToString

    End Sub

    ''' <summary>
    ''' Builds a 100×100 Rectangle3D at p5, rotates it by the track-bar angle about the nudAxis
    ''' axis, projects it to 2D with or without perspective, and redraws it on the cleared panel.
    ''' </summary>
    Private Sub DrawMyRect()

        ' set up my pen
        Dim p As New Pen(Color.Red)
        Dim angle As Integer
        Dim ax As Shape3D.AxisEnum
        Dim center3d As Shape3D.Point3D
        Dim pellist() As Point
        Dim pel1, pel2, pel3, pel4 As Point

        p.Width = 2

        ' set up my rotation axis and rotation angle
        ax = nudAxis.Value
        angle = tbAngle.Value

        ' create a rectangle3D object
        Dim origin3d As PointF = p5 ' origin is in pel coordinates
        Dim rect3d As New Shape3D.Rectangle3D(origin3d, New SizeF(100, 100))

        ' get center point of rectangle
        center3d = New Shape3D.Point3D(rect3d.Points.Point1.X + 25, rect3d.Points.Point1.Y + 25, 50)

        ' rotate my rectangle
        Dim auxRotatedRectangle3D As Shape3D.Rectangle3D = rect3d
        ' The pivot is 25 units across and down from the rectangle's first point and 50 units
        ' deep.
        auxRotatedRectangle3D.Rotate(angle, ax, center3d)

        ' 2 dimensional projection
        If cbUsePerspective.Checked Then
            ' The four projected points come back as an array and are taken in order as the
            ' corners.
            pellist = auxRotatedRectangle3D.Project(New Point(center3d.X, center3d.Y), nudDepth.Value)
            pel1 = pellist(0)
            pel2 = pellist(1)
            pel3 = pellist(2)
            pel4 = pellist(3)
        Else
            ' Without perspective each corner keeps only its X,Y.
            pel1 = New Point(auxRotatedRectangle3D.Points.Point1.X, auxRotatedRectangle3D.Points.Point1.Y)
            pel2 = New Point(auxRotatedRectangle3D.Points.Point2.X, auxRotatedRectangle3D.Points.Point2.Y)
            pel3 = New Point(auxRotatedRectangle3D.Points.Point3.X, auxRotatedRectangle3D.Points.Point3.Y)
            pel4 = New Point(auxRotatedRectangle3D.Points.Point4.X, auxRotatedRectangle3D.Points.Point4.Y)
        End If

        ' draw
        g.Clear(pGraphics.BackColor)
        ' Repeating pel1 at the end closes the outline.
        g.DrawLines(p, New Point() {pel1, pel2, pel3, pel4, pel1})
        ' The pen is disposed after drawing because a new one is made on every redraw.
        p.Dispose()

        'update label
        text1.Text = auxRotatedRectangle3D.Points.Point1.ToString
        text2.Text = pel1.ToString

        text3.Text = auxRotatedRectangle3D.Points.Point2.ToString
        text4.Text = pel2.ToString

    End Sub

    ''' <summary>
    ''' The text box echoes the angle before the rectangle is redrawn at it.
    ''' </summary>
    Private Sub tbAngle_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAngle.Scroll

        txtAngle.Text = tbAngle.Value
        DrawMyRect()

    End Sub


End Class
