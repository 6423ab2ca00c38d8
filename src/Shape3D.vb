' Small 3D geometry helpers for drawing: points, 2D and 3D segments and a four-cornered rectangle
' that can be turned in space and then flattened onto a 2D drawing surface. The math lives in the
' shared RotatePoint and ProjectPoint functions; Point3D wraps them, and Line3D and Rectangle3D
' apply them corner by corner. Rotations change Point3D objects in place, so everything holding
' the same Point3D reference sees the change. Projection yields System.Drawing points with
' whole-number coordinates, so rotations are done in 3D and projection comes last.
Imports System
Imports System.Drawing

Public Class Shape3D

    ''' <summary>
    ''' Picks which coordinate RotatePoint keeps fixed; the other two turn in the plane they span.
    ''' </summary>
    Friend Enum AxisEnum
        X
        Y
        Z
    End Enum

    ''' <summary>
    ''' A mutable reference type: assigning a Point3D copies the reference, so two holders of one
    ''' point share every Rotate.
    ''' </summary>
    Friend Class Point3D
        Public X As Double
        Public Y As Double
        Public Z As Double

        ''' <summary>
        ''' All constructors chain to the three-argument one, so a point built from 2D data lies in
        ''' the Z = 0 plane.
        ''' </summary>
        Public Sub New()
            Me.New(0, 0)
        End Sub

        Public Sub New(ByVal x As Double, ByVal y As Double)
            Me.New(x, y, 0)
        End Sub

        Public Sub New(ByVal pt As Point)
            Me.New(pt.X, pt.Y, 0)
        End Sub

        Public Sub New(ByVal pt As PointF)
            Me.New(pt.X, pt.Y, 0)
        End Sub

        Public Sub New(ByVal x As Double, ByVal y As Double, ByVal z As Double)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub

        Public Overrides Function ToString() As String
            ' Math.Round rounds halves to even, so 2.5 prints as 2 and 3.5 as 4.
            Return "{X=" & Math.Round(X) & ",Y=" & Math.Round(Y) & ",Z=" & Math.Round(Z) & "}"
        End Function

        ''' <summary>
        ''' Gets a rotated copy from RotatePoint and copies its coordinates back, so this instance
        ''' moves in place and existing references to it follow.
        ''' </summary>
        Public Sub Rotate(ByVal angle As Double, ByVal axis As AxisEnum, ByVal center As Point3D)
            Dim p As Point3D = RotatePoint(Me, angle, axis, center)
            X = p.X
            Y = p.Y
            Z = p.Z
        End Sub

        ''' <summary>
        ''' Perspective projection about center; ProjectPoint does the scaling and the rounding to
        ''' whole pixels.
        ''' </summary>
        Public Function Project(ByVal center As Point, ByVal depth As Double) As Point
            Return ProjectPoint(Me, center, depth)
        End Function
    End Class

    ''' <summary>
    ''' A 2D segment in integer drawing coordinates; Line3D.Project produces one from its projected
    ''' endpoints.
    ''' </summary>
    Friend Class Line

        Public Point1 As Point
        Public Point2 As Point

        Private _length As Double
        Public ReadOnly Property Length() As Double
            Get
                ' Recomputed from the endpoints on every read, e.g. (0,0) to (3,4) gives 5.
                Return Math.Sqrt(Math.Pow(Point1.X - Point2.X, 2) + Math.Pow(Point1.Y - Point2.Y, 2))
            End Get
        End Property

        Public ReadOnly Property CenterPoint() As PointF
            Get
                Return GetCenterPoint()
            End Get
        End Property

        Public Sub New()
            ' Nothing for the Point structure is its default value, so both ends start at (0,0).
            Me.New(Nothing, Nothing)
        End Sub

        Public Sub New(ByVal pt1 As Point, ByVal pt2 As Point)
            Me.Point1 = pt1
            Me.Point2 = pt2
        End Sub

        Private Function GetCenterPoint() As PointF
            ' Dividing with / yields a Double, so midpoints keep halves, e.g. X values 1 and 4
            ' give 2.5.
            Dim centerX As Double = (Me.Point2.X + Me.Point1.X) / 2
            Dim centerY As Double = (Me.Point2.Y + Me.Point1.Y) / 2
            Return New PointF(centerX, centerY)
        End Function

    End Class

    ''' <summary>
    ''' Holds its endpoints by reference, so rotating the line moves the very Point3D objects passed
    ''' to the constructor.
    ''' </summary>
    Friend Class Line3D

        Public Point1 As Point3D
        Public Point2 As Point3D

        Private _Length As Double
        Public ReadOnly Property Length() As Double
            Get
                ' Straight 3D distance, e.g. (0,0,0) to (1,2,2) gives 3.
                Return Math.Sqrt(Math.Pow(Point1.X - Point2.X, 2) + Math.Pow(Point1.Y - Point2.Y, 2) + Math.Pow(Point1.Z - Point2.Z, 2))
            End Get
        End Property

        Public ReadOnly Property CenterPoint() As Point3D
            Get
                Return GetCenterPoint()
            End Get
        End Property


        Public Sub New()
            ' Each end gets its own new origin point, so rotating one end cannot drag the other.
            Me.New(New Point3D, New Point3D)
        End Sub

        Public Sub New(ByVal pt1 As Point, ByVal pt2 As Point)
            Me.New(New Point3D(pt1), New Point3D(pt2))
        End Sub

        Public Sub New(ByVal pt1 As Point3D, ByVal pt2 As Point3D)
            Me.Point1 = pt1
            Me.Point2 = pt2
        End Sub

        Public Sub Rotate(ByVal angle As Double, ByVal axis As AxisEnum, ByVal center As Point3D)
            Me.Point1.Rotate(angle, axis, center)
            Me.Point2.Rotate(angle, axis, center)
        End Sub

        Public Function Project(ByVal center As Point, ByVal depth As Double) As Line
            ' Projects each endpoint separately with the same center and depth.
            Return New Line(Me.Point1.Project(center, depth), Me.Point2.Project(center, depth))
        End Function

        Private Function GetCenterPoint() As Point3D
            Dim centerX As Double = (Me.Point2.X + Me.Point1.X) / 2
            Dim centerY As Double = (Me.Point2.Y + Me.Point1.Y) / 2
            Dim centerZ As Double = (Me.Point2.Z + Me.Point1.Z) / 2
            Return New Point3D(centerX, centerY, centerZ)
        End Function

        Public Overrides Function ToString() As String
            Return "p1" & Point1.ToString & " p2" & Point2.ToString
        End Function
    End Class

    Friend Class Cube
    End Class

    ''' <summary>
    ''' Corners are kept in the order Point1 (x, y), Point2 (x + width, y), Point3 (x + width, y +
    ''' height), Point4 (x, y + height). Every center helper relies on that order: 1 and 3 form a
    ''' diagonal and consecutive pairs form edges.
    ''' </summary>
    Friend Class Rectangle3D

        Private _points As RectanglePoints
        ''' <summary>
        ''' RectanglePoints is a structure, so this returns a copy of it, but the copy holds the
        ''' same Point3D references, so rotating those corners still changes this rectangle.
        ''' </summary>
        Public ReadOnly Property Points() As RectanglePoints
            Get
                Return _points
            End Get
        End Property

        ''' <summary>
        ''' Set only by the constructor and left alone by Rotate; they still match the corner
        ''' distances because a rotation keeps lengths.
        ''' </summary>
        Private _width As Double
        Public ReadOnly Property Width() As Double
            Get
                Return _width
            End Get
        End Property

        Private _height As Double
        Public ReadOnly Property Height() As Double
            Get
                Return _height
            End Get
        End Property

        Private _aligned As Boolean

        Public ReadOnly Property DiagonalLength() As Double

            Get
                Return GetDiagonalLength()
            End Get

        End Property

        Public ReadOnly Property CenterPoint() As Point3D

            Get
                Return GetCenterPoint()
            End Get

        End Property

        Public ReadOnly Property TopCenterPoint() As Point3D

            Get
                Return GetTopCenterPoint()
            End Get

        End Property

        Public ReadOnly Property RightCenterPoint() As Point3D

            Get
                Return GetRightCenterPoint()
            End Get

        End Property

        Public ReadOnly Property BottomCenterPoint() As Point3D

            Get
                Return GetBottomCenterPoint()
            End Get

        End Property

        Public ReadOnly Property LeftCenterPoint() As Point3D

            Get
                Return GetLeftCenterPoint()
            End Get

        End Property

        Public ReadOnly Property BoundingBox() As Rectangle

            Get
                Return GetBoundingBox()
            End Get

        End Property

        Public ReadOnly Property Aligned() As Boolean
            Get
                ' Compares rounded coordinates: the left edge must be vertical, the top edge
                ' horizontal and the 1–3 diagonal flat in Z. A new rectangle passes; after a
                ' 90-degree turn about Z around Point1, Point2 moves to (x, y + width), so the Y
                ' test fails unless width rounds to 0.
                If (Math.Round(_points.Point1.X) = Math.Round(_points.Point4.X)) AndAlso _
                    (Math.Round(_points.Point1.Y) = Math.Round(_points.Point2.Y)) AndAlso _
                    (Math.Round(_points.Point1.Z) = Math.Round(_points.Point3.Z)) Then
                    Return True
                Else : Return False
                End If
            End Get

        End Property

        ' 3D Rectangle
        Public Sub New()
            ' Gives a degenerate rectangle with all four corners at the origin.
            Me.New(0, 0, 0, 0)
        End Sub

        ''' <summary>
        ''' Builds the rectangle flat in the Z = 0 plane; a negative width or height is taken as is
        ''' and puts the matching corners on the other side of x or y.
        ''' </summary>
        Public Sub New(ByVal x As Double, ByVal y As Double, ByVal width As Double, ByVal height As Double)
            ' _points is a structure field, so its members can be assigned directly; each corner
            ' needs its own Point3D so that rotating one leaves the others alone.
            _points.Point1 = New Point3D
            _points.Point2 = New Point3D
            _points.Point3 = New Point3D
            _points.Point4 = New Point3D

            With _points.Point1
                .X = x
                .Y = y
                .Z = 0
            End With

            With _points.Point2
                .X = x + width
                .Y = y
                .Z = 0
            End With

            With _points.Point3
                .X = x + width
                .Y = y + height
                .Z = 0
            End With

            With _points.Point4
                .X = x
                .Y = y + height
                .Z = 0
            End With

            Me._width = width
            Me._height = height

        End Sub

        Public Sub New(ByVal location As PointF, ByVal size As SizeF)
            Me.New(location.X, location.Y, size.Width, size.Height)
        End Sub

        ''' <summary>
        ''' All four corners turn about the same center in place. CenterPoint returns a fresh
        ''' Point3D, so passing it here keeps the center fixed while the corners move.
        ''' </summary>
        Public Sub Rotate(ByVal angle As Double, ByVal axis As AxisEnum, ByVal center As Point3D)
            Me._points.Point1.Rotate(angle, axis, center)
            Me._points.Point2.Rotate(angle, axis, center)
            Me._points.Point3.Rotate(angle, axis, center)
            Me._points.Point4.Rotate(angle, axis, center)
        End Sub

        ''' <summary>
        ''' Returns the projected corners in corner order, so they can be drawn as a closed polygon,
        ''' e.g. with Graphics.DrawPolygon.
        ''' </summary>
        Public Function Project(ByVal center As Point, ByVal depth As Double) As Point()
            Dim pt1 As Point = Me._points.Point1.Project(center, depth)
            Dim pt2 As Point = Me._points.Point2.Project(center, depth)
            Dim pt3 As Point = Me._points.Point3.Project(center, depth)
            Dim pt4 As Point = Me._points.Point4.Project(center, depth)

            Dim result(3) As Point
            result(0) = pt1
            result(1) = pt2
            result(2) = pt3
            result(3) = pt4

            Return result
        End Function

        ''' <summary>
        ''' Uses the stored width and height, not the corners, e.g. 3 by 4 gives 5.
        ''' </summary>
        Private Function GetDiagonalLength() As Double
            Return Math.Sqrt(Math.Pow(Me._width, 2) + Math.Pow(Me._height, 2))
        End Function

        Private Function GetCenterPoint() As Point3D
            ' The midpoint of the 1–3 diagonal stays the center after any rotation; the temporary
            ' Line3D only reads the corners.
            Dim diagonal As Line3D = New Line3D(Me._points.Point1, Me._points.Point3)
            Return diagonal.CenterPoint
        End Function

        ''' <summary>
        ''' Each edge midpoint comes from the two corners of that edge in corner order; top, right,
        ''' bottom and left describe the unrotated layout.
        ''' </summary>
        Private Function GetTopCenterPoint() As Point3D
            Dim top As Line3D = New Line3D(Me._points.Point1, Me._points.Point2)
            Return top.CenterPoint
        End Function

        Private Function GetRightCenterPoint() As Point3D
            Dim right As Line3D = New Line3D(Me._points.Point2, Me._points.Point3)
            Return right.CenterPoint
        End Function

        Private Function GetBottomCenterPoint() As Point3D
            Dim bottom As Line3D = New Line3D(Me._points.Point3, Me._points.Point4)
            Return bottom.CenterPoint
        End Function

        Private Function GetLeftCenterPoint() As Point3D
            Dim left As Line3D = New Line3D(Me._points.Point4, Me._points.Point1)
            Return left.CenterPoint
        End Function

        ' Util 

        Friend Structure RectanglePoints
            Public Point1 As Point3D
            Public Point2 As Point3D
            Public Point3 As Point3D
            Public Point4 As Point3D
        End Structure

        ''' <summary>
        ''' The axis-aligned extent of the four corners.
        ''' </summary>
        Friend Structure Bounds3D
            Public MinX As Double
            Public MaxX As Double
            Public MinY As Double
            Public MaxY As Double
            Public MinZ As Double
            Public MaxZ As Double
        End Structure

        Private Function GetBounds() As Bounds3D
            Dim result As Bounds3D
            ' The running minima and maxima are Integer, so each coordinate is rounded to a whole
            ' number, halves to even, as it is stored, and Bounds3D receives whole values even
            ' though its fields are Double.
            Dim maxX, maxY, maxZ As Integer
            Dim minX As Integer = Math.Min(Me._points.Point1.X, Me._points.Point2.X)
            minX = Math.Min(minX, Me._points.Point3.X)
            minX = Math.Min(minX, Me._points.Point4.X)

            Dim minY As Integer = Math.Min(Me._points.Point1.Y, Me._points.Point2.Y)
            minY = Math.Min(minY, Me._points.Point3.Y)
            minY = Math.Min(minY, Me._points.Point4.Y)

            Dim minZ As Integer = Math.Min(Me._points.Point1.Z, Me._points.Point2.Z)
            minZ = Math.Min(minZ, Me._points.Point3.Z)
            minZ = Math.Min(minZ, Me._points.Point4.Z)

            maxX = Math.Max(Me._points.Point1.X, Me._points.Point2.X)
            maxX = Math.Max(maxX, Me._points.Point3.X)
            maxX = Math.Max(maxX, Me._points.Point4.X)

            maxY = Math.Max(Me._points.Point1.Y, Me._points.Point2.Y)
            maxY = Math.Max(maxY, Me._points.Point3.Y)
            maxY = Math.Max(maxY, Me._points.Point4.Y)

            maxZ = Math.Max(Me._points.Point1.Z, Me._points.Point2.Z)
            maxZ = Math.Max(maxZ, Me._points.Point3.Z)
            maxZ = Math.Max(maxZ, Me._points.Point4.Z)

            result.MinX = minX
            result.MaxX = maxX
            result.MinY = minY
            result.MaxY = maxY
            result.MinZ = minZ
            result.MaxZ = maxZ

            Return result
        End Function

        Private Function GetBoundingBox() As Rectangle
            Dim bounds As Bounds3D = GetBounds()
            ' Width and height count both end pixels, e.g. MinX 10 and MaxX 20 give a width of 11;
            ' only X and Y are used.
            Return New Rectangle(bounds.MinX, bounds.MinY, bounds.MaxX - bounds.MinX + 1, bounds.MaxY - bounds.MinY + 1)
        End Function

        Private Function GetBoundingCube() As Cube
            Dim bounds As Bounds3D = GetBounds()

        End Function

    End Class

    Friend Shared Function RotatePoint(ByVal pnt As Point3D, ByVal angle As Double, ByVal axis As AxisEnum, ByVal center As Point3D) As Point3D

        ' The angle arrives in degrees and is converted to radians, e.g. 90 becomes π/2.
        angle = angle / 180.0# * Math.PI

        ' The point is shifted so that center becomes the origin, turned with the standard
        ' rotation matrix for the chosen axis, then shifted back.
        Dim xt As Double = pnt.X - center.X
        Dim x As Double
        Dim yt As Double = pnt.Y - center.Y
        Dim y As Double
        Dim zt As Double = pnt.Z - center.Z
        Dim z As Double

        Select Case axis

            Case AxisEnum.X

                x = xt
                y = yt * Math.Cos(angle) - zt * Math.Sin(angle)
                z = yt * Math.Sin(angle) + zt * Math.Cos(angle)

            Case AxisEnum.Y

                x = zt * Math.Sin(angle) + xt * Math.Cos(angle)
                y = yt
                z = zt * Math.Cos(angle) - xt * Math.Sin(angle)

            Case AxisEnum.Z

                ' Example: (1, 0, 0) turned 90 degrees about Z around the origin becomes (0, 1,
                ' 0), up to floating-point error in cos 90°; with screen Y pointing down this
                ' looks clockwise.
                x = xt * Math.Cos(angle) - yt * Math.Sin(angle)
                y = xt * Math.Sin(angle) + yt * Math.Cos(angle)
                z = zt

            Case Else

                ' Any value other than the three axes leaves the point where it is.
                x = xt
                y = yt
                z = zt

        End Select

        xt = x + center.X
        yt = y + center.Y
        zt = z + center.Z

        ' Always returns a new point and never changes pnt itself.
        Return New Shape3D.Point3D(xt, yt, zt)
    End Function

    Friend Shared Function ProjectPoint(ByVal pnt As Point3D, ByVal center As Point, ByVal depth As Double) As Point
        Dim px, py, scale, xt, yt As Double

        ' Scales the offset from center by 1 − Z/depth: Z = 0 stays put, Z = depth collapses onto
        ' center and negative Z spreads outward. Example: point (110, 50, 50), center (100, 50),
        ' depth 100 gives a scale of 0.5 and the result (105, 50).
        px = pnt.X - center.X
        py = pnt.Y - center.Y
        ' depth must not be 0: the division then gives infinity or NaN, and storing that in the
        ' Integer X or Y throws OverflowException.
        scale = 1 - pnt.Z / depth
        xt = px * scale
        yt = py * scale

        Dim pt As New Point
        ' Storing the Double results in Point's Integer fields rounds them to the nearest whole
        ' number, halves to even.
        pt.X = xt + center.X
        pt.Y = yt + center.Y

        Return pt
    End Function

End Class
