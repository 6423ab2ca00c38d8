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
