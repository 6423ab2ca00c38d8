Imports System.Reflection
Imports System.Threading

''' <summary>
''' Each test builds Form1 as Main does, shows it and drives it through its own controls.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As Form1

    Public Sub New()
        ' The invariant culture makes CDbl parse and the form format with a dot as the decimal
        ' separator, so texts such as "14.336" compare exactly.
        Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        form = New Form1()
        form.Show()
        ' DoEvents runs the messages queued by Show, so whatever the form does on first display,
        ' such as opening the splash, has happened before a test starts.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot first, because closing a form changes Application.OpenForms
        ' while it is being enumerated.
        For Each splash As SplashScreen In Application.OpenForms.OfType(Of SplashScreen)().ToList()
            splash.Close()
        Next
        ' The form is closed as well as disposed after each test, so no window stays open into the
        ' next one.
        form.Close()
        form.Dispose()
    End Sub

    Private Sub SelectCamera(ByVal name As String)
        For i As Integer = 0 To form.cmbCCD.Items.Count - 1
            ' There is no Exit For, so the last matching item wins; if no item matches, the
            ' current selection is left as it is.
            If form.cmbCCD.Items(i).ToString = name Then form.cmbCCD.SelectedIndex = i
        Next
    End Sub

    Private Function Row(ByVal index As Integer) As String()
        ' SubItems is a non-generic collection, so Cast is needed before Select can read each
        ' cell's text.
        Return form.lvOutputs.Items(index).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray()
    End Function

    <Fact>
    Public Sub StartFadesTheSplashAndShowsLegendLS()
        Assert.Single(Application.OpenForms.OfType(Of SplashScreen)())
        ' The 20-second deadline keeps a splash that never closes from hanging the run; the
        ' assertion below then fails instead.
        Dim deadline As Date = Date.Now.AddSeconds(20)
        While Application.OpenForms.OfType(Of SplashScreen)().Any() AndAlso Date.Now < deadline
            Application.DoEvents()
            Thread.Sleep(5)
        End While
        Assert.Empty(Application.OpenForms.OfType(Of SplashScreen)())

        Assert.Equal(28, form.cmbCCD.Items.Count)
        Assert.Equal("Custom", form.cmbCCD.Items(0))
        Assert.Equal("LegendLS", form.cmbCCD.Text)
        Assert.Equal("14.336", form.txtCCDW.Text)
        Assert.True(form.txtFOVH.ReadOnly)
        Assert.Equal("", form.txtFOVH.Text)
        Assert.Equal("Calculate", form.cmbF.Text)
        Assert.Equal("mm", form.lblWD.Text)
        Assert.False(form.pGraphics.Visible)
    End Sub

    <Fact>
    Public Sub CameraChoiceLocksFillsOrUnlocksTheSensor()
        form.cmbCCD.SelectedIndex = 0
        Assert.False(form.txtCCDW.ReadOnly)
        Assert.False(form.txtPelSize.ReadOnly)
        Assert.Equal("", form.txtPelSize.Text)
        Assert.Equal("", form.txtFormat.Text)

        form.txtFOVW.Text = "200"
        SelectCamera("LegendSC")
        Assert.True(form.txtFOVW.ReadOnly)
        Assert.Equal("", form.txtFOVW.Text)
        Assert.False(form.txtFOVH.ReadOnly)

        SelectCamera("Insight5403")
        ' The camera's preset fills all four sensor boxes at once and locks them, as the next line
        ' checks.
        Assert.Equal({"7.04", "5.28", "4.4", "1/1.8"""}, {form.txtCCDW.Text, form.txtCCDH.Text, form.txtPelSize.Text, form.txtFormat.Text})
        Assert.True(form.txtCCDW.ReadOnly)
        Assert.False(form.txtFOVW.ReadOnly)
    End Sub

    <Fact>
    Public Sub LensChoiceClearsUnlocksOrFillsTheFocalLength()
        form.cmbF.SelectedIndex = 1
        Assert.False(form.txtF.ReadOnly)
        form.txtF.Text = "13"
        ' Index 0 is "Calculate", which empties and locks the focal length box that index 1 had
        ' unlocked.
        form.cmbF.SelectedIndex = 0
        Assert.True(form.txtF.ReadOnly)
        Assert.Equal("", form.txtF.Text)
        form.cmbF.SelectedIndex = 7
        Assert.Equal("12.5", form.txtF.Text)
        form.cmbF.SelectedIndex = form.cmbF.Items.Count - 1
        Assert.Equal("100", form.txtF.Text)
    End Sub

    <Fact>
    Public Sub UnitChoiceRelabelsTheFovAndWorkingDistance()
        form.cmbUnits.SelectedIndex = 4
        Assert.Equal({"ft", "ft", "ft", "ft", "ft"}, {form.lblFOVW.Text, form.lblFOVH.Text, form.lblWD.Text, form.lblFOVWres.Text, form.lblWDres.Text})
    End Sub

    <Fact>
    Public Sub CalculateWorksOutTheFocalLengthAndListsTheNearestLenses()
        form.txtWD.Text = "500"
        form.txtFOVW.Text = "200"
        form.btnCalculate.PerformClick()

        ' With the default LegendLS sensor width: 500 × 14.336 / 200 = 35.84.
        Assert.Equal(35.84, CDbl(form.txtFresult.Text), 6)
        Assert.Equal(500 * 0.007 / 35.84, CDbl(form.txtFOVHresult.Text), 6)
        Assert.Equal(2.569, CDbl(form.txtLResult.Text), 3)
        Assert.Equal("1""", form.txtFormatResult.Text)
        Assert.Equal({"Fixed WD", "35.0mm"}, Row(0).Take(2))
        ' A fixed 35 mm lens keeps the FOV at 200, so the working distance becomes 200 × 35 /
        ' 14.336 ≈ 488.281 mm.
        Assert.Equal({"Fixed FOV", "35.0mm", "1""", "488.281 mm", "200.000 mm"}, Row(1).Take(5))
        Assert.Equal({"Exact", "35.8mm"}, Row(2).Take(2))
        Assert.Equal({"Fixed WD", "50.0mm"}, Row(3).Take(2))
        Assert.Equal({"Fixed FOV", "50.0mm"}, Row(4).Take(2))
        ' In the fixed-WD 35 mm row, the FOV moves to 500 × 14.336 / 35 ≈ 204.8 mm, and that cell
        ' is expected in red.
        Assert.Equal(Color.Red, form.lvOutputs.Items(0).SubItems(4).ForeColor)
        Assert.Equal("0.098 mm/pel", Row(2)(7))
    End Sub

    <Fact>
    Public Sub CalculateWorksOutTheWorkingDistanceInInches()
        form.cmbUnits.SelectedIndex = 3
        form.cmbF.SelectedIndex = 10
        form.txtFOVW.Text = "8"
        form.btnCalculate.PerformClick()

        ' The working distance is 8 × 25 / 14.336 ≈ 13.951, which also appears in the single row
        ' below.
        Assert.Equal(8 * 25 / 14.336, CDbl(form.txtWDresult.Text), 6)
        Assert.Equal("25", form.txtFresult.Text)
        Assert.Equal(1, form.lvOutputs.Items.Count)
        Assert.Equal({"Exact", "25.0mm", "1""", "13.951 in", "8.000 in"}, Row(0).Take(5))
    End Sub

    <Fact>
    Public Sub CalculateWorksOutABlankFovFromTheLens()
        SelectCamera("OBVODEX515")
        form.cmbF.SelectedIndex = 8
        form.txtWD.Text = "500"
        form.btnCalculate.PerformClick()

        Assert.Equal({"120", "90", "500"}, {form.txtFOVWresult.Text, form.txtFOVHresult.Text, form.txtWDresult.Text})
    End Sub

    <Fact>
    Public Sub CalculateDerivesTheCustomPixelCountForTheResolution()
        form.cmbCCD.SelectedIndex = 0
        form.txtCCDW.Text = "6.4"
        form.txtCCDH.Text = "4.8"
        form.txtPelSize.Text = "8"
        form.txtFOVW.Text = "200"
        form.txtWD.Text = "500"
        form.btnCalculate.PerformClick()

        ' The focal length is 500 × 6.4 / 200 = 16, and the height is 200 × 4.8 / 6.4 = 150. The
        ' resolution comes from 6.4 / 0.008 = 800 pixels across, and 200 / 800 = 0.25.
        Assert.Equal("16", form.txtFresult.Text)
        Assert.Equal("150", form.txtFOVHresult.Text)
        Assert.Equal("0.250 mm/pel", Row(0)(7))
    End Sub

    <Fact>
    Public Sub CalculateTakesBlankOrUnreadableBoxesAsNotGiven()
        form.cmbCCD.SelectedIndex = 0
        form.txtCCDW.Text = "abc"
        ' "abc" is not a number, so the width counts as not given; the focal length is then
        ' "none", the working distance is blank, and only an Exact row is listed.
        form.btnCalculate.PerformClick()

        Assert.Equal("none", form.txtLResult.Text)
        Assert.Equal("", form.txtWDresult.Text)
        Assert.Equal("Exact", Row(0)(0))
    End Sub

    <Fact>
    Public Sub PerspectiveViewShowsTheRotatedAndProjectedCorners()
        form.nudAxis.Value = 2
        form.tbAngle.Value = 90
        ' Setting TrackBar.Value does not raise Scroll, so the non-public handler is found by name
        ' and invoked directly.
        GetType(Form1).GetMethod("tbAngle_Scroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form.tbAngle, EventArgs.Empty})

        Assert.Equal("90", form.txtAngle.Text)
        ' Without perspective, each projected corner keeps the X and Y of its rotated 3D point and
        ' drops Z.
        Assert.Equal({"{X=100,Y=50,Z=0}", "{X=100,Y=50}", "{X=100,Y=150,Z=0}", "{X=100,Y=150}"}, {form.text1.Text, form.text2.Text, form.text3.Text, form.text4.Text})

        form.cbUsePerspective.Checked = True
        form.nudAxis.Value = 0
        Assert.Equal("{X=51,Y=124}", form.text2.Text)
        ' No assertion follows, so these two steps only check that a redraw at the minimum depth
        ' raises no exception.
        form.nudDepth.Value = form.nudDepth.Minimum
        form.nudAxis.Value = 1
    End Sub

End Class
