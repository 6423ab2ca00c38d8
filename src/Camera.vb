''' <summary>
''' Lists the supported camera models and maps each one to a sensor description: the width and
''' height of the sensing area in millimeters, the size of one pixel, an optical format label and
''' the pixel resolution. The Camera constructor picks all values for a model once, in a single
''' Select Case. After that every value can be read or overwritten through its property, and no
''' property recomputes another, so a caller that changes one value must keep the others consistent
''' itself. ToString and CameraType give the model name the object was built from.
''' </summary>
Public Enum CameraEnum As Byte
    OBVODEX515
    OBVODEX535
    OBVODEX545
    Legend510
    Legend520
    Legend530
    Legend540
    Legend542c
    Legend544
    Legend544c
    Legend550
    Legend552c
    Legend554
    Legend554c
    LegendIS
    LegendXS
    LegendLS
    LegendXE
    LegendSC
    Insight5000
    Insight5100
    Insight5400
    Insight5400S
    Insight5400C
    Insight5401
    Insight5403
    OBVODEX535c
    OBVODEX545c
End Enum
''' <summary>
''' Holds one sensor description; the fields start at their defaults and are filled only by the
''' constructor's Select Case or by the property setters.
''' </summary>
Public Class Camera
    Private _CameraType As String
    ''' <summary>
    ''' For most models width ≈ HRes × PelSize and height ≈ VRes × PelSize, rounded to two decimals,
    ''' e.g. 640 × 0.0074 = 4.736 mm stored as 4.74 and 480 × 0.0074 = 3.552 mm stored as 3.55.
    ''' </summary>
    Private _CCDW As Double 'mm
    Private _CCDH As Double
    Private _PelSize As Double
    Private _Format As String
    Private _HRes As Double
    Private _VRes As Double

    ''' <summary>
    ''' LegendXE matches no case, so for it the numeric fields stay 0 and Format stays Nothing,
    ''' while CameraType still gets the name.
    ''' </summary>
    Public Sub New(ByVal CameraType As CameraEnum)
        ' Enum ToString yields the member name, so Legend510 is stored as "Legend510" rather than
        ' its byte value 3.
        _CameraType = CameraType.ToString

        Select Case CameraType
            ' Models listed in one case share identical sensor values, so a new model with a known
            ' sensor only needs adding to the matching list.
            Case CameraEnum.Legend510, CameraEnum.Legend520
                _CCDW = 4.99
                _CCDH = 3.74
                _PelSize = 0.0078
                ' The doubled quote inside the literal is a single inch mark, so Format reads 1/3
                ' followed by one inch sign.
                _Format = "1/3"""
                _HRes = 640
                _VRes = 480
            Case CameraEnum.OBVODEX515
                _CCDW = 3.84
                _CCDH = 2.88
                _PelSize = 0.006
                _Format = "1/3"""
                _HRes = 640
                _VRes = 480
            Case CameraEnum.OBVODEX535, CameraEnum.OBVODEX545, CameraEnum.Legend530, CameraEnum.Legend540, CameraEnum.Legend550, CameraEnum.LegendIS, CameraEnum.LegendXS, CameraEnum.Insight5100, CameraEnum.Insight5400, CameraEnum.Insight5400S, CameraEnum.Insight5400C, CameraEnum.OBVODEX535c
                _CCDW = 4.74
                _CCDH = 3.55
                _PelSize = 0.0074
                _Format = "1/3"""
                _HRes = 640
                _VRes = 480
            Case CameraEnum.LegendSC
                _CCDW = 0.05
                _CCDH = 3.55
                _PelSize = 0.0074
                _Format = "1/3"""
                _HRes = 640
                _VRes = 480
            Case CameraEnum.Legend542c, CameraEnum.Insight5000, CameraEnum.Legend552c, CameraEnum.OBVODEX545c
                _CCDW = 3.58
                _CCDH = 2.69
                _PelSize = 0.0056
                _Format = "1/4"""
                _HRes = 640
                _VRes = 480
            Case CameraEnum.Legend544, CameraEnum.Legend544c, CameraEnum.Legend554, CameraEnum.Legend554c
                _CCDW = 5.95
                _CCDH = 4.76
                _PelSize = 0.00465
                _Format = "1/2"""
                _HRes = 1280
                _VRes = 1024
            ' A line-scan sensor: one row of 2048 pixels, so the height is one pixel (0.007 mm),
            ' VRes is 1 and the width is 2048 × 0.007 = 14.336 mm.
            Case CameraEnum.LegendLS
                _CCDW = 14.336
                _CCDH = 0.007
                _PelSize = 0.007
                _Format = "1"""
                _HRes = 2048
                _VRes = 1
            Case CameraEnum.Insight5401
                _CCDW = 4.76
                _CCDH = 3.57
                _PelSize = 0.00465
                _Format = "1/3"""
                _HRes = 1024
                _VRes = 768
            Case CameraEnum.Insight5403
                _CCDW = 7.04
                _CCDH = 5.28
                _PelSize = 0.0044
                _Format = "1/1.8"""
                _HRes = 1600
                _VRes = 1200
        End Select
    End Sub

    ''' <summary>
    ''' Returns only the model name; CameraType's setter can replace it without touching any sensor
    ''' value.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _CameraType
    End Function

#Region " Properties "

    Public Property CameraType() As String
        Get
            Return _CameraType
        End Get
        Set(ByVal Value As String)
            _CameraType = Value
        End Set
    End Property
    ' Width of the Sensor 
    Public Property CCDWidth() As Double
        Get
            Return _CCDW
        End Get
        Set(ByVal Value As Double)
            _CCDW = Value
        End Set
    End Property
    ' Height of the Sensor 
    Public Property CCDHeight() As Double
        Get
            Return _CCDH
        End Get
        Set(ByVal Value As Double)
            _CCDH = Value
        End Set
    End Property
    ' ImageElementSize is the height/width of 1 pixel value in mm
    Public Property PelSize() As Double
        Get
            Return _PelSize
        End Get
        Set(ByVal Value As Double)
            _PelSize = Value
        End Set
    End Property
    ' Format is the imaging area size description 1/3", 2/3", etc. 
    Public Property Format() As String
        Get
            Return _Format
        End Get
        Set(ByVal Value As String)
            _Format = Value
        End Set
    End Property
    ' Horizontal Resolution 
    Public Property HResolution() As Double
        Get
            Return _HRes
        End Get
        Set(ByVal Value As Double)
            _HRes = Value
        End Set
    End Property
    ' Vertical Resolution 
    Public Property VResolution() As Double
        Get
            Return _VRes
        End Get
        Set(ByVal Value As Double)
            _VRes = Value
        End Set
    End Property

#End Region

End Class
