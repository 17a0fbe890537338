' Stand-in for the CAD host's geometry classes: points, vectors, elements, matrices, workplanes
' and the VISIGeo requests that 002_CaldaTro builds, computed plainly from their input. Element
' types are the DB_ codes (1 point, 2 segment, 4 circle, 5 arc, 19 B-spline, 20 polyline), errors
' the host's error codes.

Public Class VISIPoint
    Public X, Y, Z As Double

    Public Sub Put(ByVal X As Double, ByVal Y As Double, ByVal Z As Double)
        Me.X = X : Me.Y = Y : Me.Z = Z
    End Sub
End Class

Public Class VISIVector
    Public CX, CY, CZ As Double

    Public Function Clone() As VISIVector
        Return New VISIVector With {.CX = CX, .CY = CY, .CZ = CZ}
    End Function
End Class

Public Class VISISegment
    Public StartPoint, EndPoint As VISIPoint
End Class

''' <summary>An arc runs counterclockwise about Normal from StartPoint to EndPoint.</summary>
Public Class VISIArc
    Public Center, StartPoint, EndPoint As VISIPoint
    Public Radius As Double
    Public Normal As VISIVector
End Class

Public Class VISICircle
    Public Center As VISIPoint
    Public Radius As Double
    Public Normal As VISIVector
End Class

''' <summary>
''' A B-spline kept as the polyline through its points; its parameter runs from 0 to 1 in
''' proportion to the length.
''' </summary>
Public Class VISIBSpline
    Friend ReadOnly Points As New List(Of Double())

    Public Sub LengthEx(ByRef Length As Double)
        Length = 0
        For i = 1 To Points.Count - 1
            Length += Norm(Minus(Points(i), Points(i - 1)))
        Next
    End Sub

    Public Sub ParameterAtLength(ByVal Length As Double, ByRef Parameter As Double)
        Dim total As Double
        LengthEx(total)
        Parameter = Length / total
    End Sub

    Public Sub VirtualParametricPoint(ByVal Parameter As Double, ByRef Point As VISIPoint)
        Dim rest As Double
        LengthEx(rest)
        rest *= Parameter
        For i = 1 To Points.Count - 1
            Dim piece = Norm(Minus(Points(i), Points(i - 1)))
            If rest <= piece OrElse i = Points.Count - 1 Then
                Point = ToPoint(Plus(Points(i - 1), Times(rest / piece, Minus(Points(i), Points(i - 1)))))
                Return
            End If
            rest -= piece
        Next
    End Sub
End Class

Public Class VISIElement
    Public Type As Integer
    Public Data As Object
    Public WorkMatrix As VISIMatrix

    ''' <summary>The first point of a segment or an arc.</summary>
    Public ReadOnly Property StartPoint As VISIPoint
        Get
            Return Data.StartPoint
        End Get
    End Property

    Public ReadOnly Property EndPoint As VISIPoint
        Get
            Return Data.EndPoint
        End Get
    End Property

    ''' <summary>Moves the element's point by WorkMatrix.</summary>
    Public Sub ApplyMatrix()
        Data = ToPoint(WorkMatrix.Apply(Coords(Data), 1))
    End Sub
End Class

''' <summary>A rotation R with a translation T: a point p goes to R p + T, a vector v to R v.</summary>
Public Class VISIMatrix
    Friend R(,) As Double = {{1, 0, 0}, {0, 1, 0}, {0, 0, 1}}
    Friend T() As Double = {0, 0, 0}

    ''' <summary>Turns by Angle radians counterclockwise about Axis through Point.</summary>
    Public Sub SetRotate(ByVal Axis As VISIVector, ByVal Point As VISIPoint, ByVal Angle As Double)
        Dim k = Unit(Components(Axis))
        Dim c = Math.Cos(Angle), s = Math.Sin(Angle)
        R = {{c + k(0) * k(0) * (1 - c), k(0) * k(1) * (1 - c) - k(2) * s, k(0) * k(2) * (1 - c) + k(1) * s},
             {k(1) * k(0) * (1 - c) + k(2) * s, c + k(1) * k(1) * (1 - c), k(1) * k(2) * (1 - c) - k(0) * s},
             {k(2) * k(0) * (1 - c) - k(1) * s, k(2) * k(1) * (1 - c) + k(0) * s, c + k(2) * k(2) * (1 - c)}}
        Dim p = Coords(Point)
        T = Minus(p, Apply(p, 0))
    End Sub

    Public Sub TransformVector(ByVal Vector As VISIVector)
        Dim v = Apply(Components(Vector), 0)
        Vector.CX = v(0) : Vector.CY = v(1) : Vector.CZ = v(2)
    End Sub

    ''' <summary>R p, plus T times Shift (1 for a point, 0 for a vector).</summary>
    Friend Function Apply(ByVal p() As Double, ByVal Shift As Double) As Double()
        Dim q(2) As Double
        For i = 0 To 2
            q(i) = R(i, 0) * p(0) + R(i, 1) * p(1) + R(i, 2) * p(2) + Shift * T(i)
        Next
        Return q
    End Function
End Class

''' <summary>A frame: an origin and three unit axes.</summary>
Public Class VISIWorkPlane
    Private Origin() As Double = {0, 0, 0}
    Private Axes()() As Double = {New Double() {1, 0, 0}, New Double() {0, 1, 0}, New Double() {0, 0, 1}}

    Public Sub CreateFromZAxis(ByVal Origin As VISIPoint, ByVal ZAxis As VISIVector)
        Dim z = Unit(Components(ZAxis))
        Dim x = Perpendicular(z)
        Me.Origin = Coords(Origin)
        Axes = {x, Cross(z, x), z}
    End Sub

    ''' <summary>ToPlane takes world coordinates into the workplane, ToWorld takes them back.</summary>
    Public Sub WorkPlaneWorld(ByVal ToPlane As VISIMatrix, ByVal ToWorld As VISIMatrix)
        Dim back(2, 2), there(2, 2) As Double
        For i = 0 To 2
            For j = 0 To 2
                back(i, j) = Axes(j)(i)
                there(i, j) = Axes(i)(j)
            Next
        Next
        ToWorld.R = back
        ToWorld.T = Origin
        ToPlane.R = there
        ToPlane.T = Times(-1, ToPlane.Apply(Origin, 0))
    End Sub
End Class

''' <summary>
''' One geometry request: OperationCode picks the operation (a VGEO_ code), the lists hold its
''' operands, and Execute leaves Result, DblResult and LastError.
''' </summary>
Public Class VISIGeo
    Public OperationCode As Integer
    Public ElementList, PointList, DataList, BodyList, Result As VISIList
    Public Wpl As VISIWorkPlane
    Public DblResult As Double
    Public LastError As Integer

    Private Class GeoError
        Inherits Exception
        Public ReadOnly Code As Integer
        Public Sub New(ByVal Code As Integer)
            Me.Code = Code
        End Sub
    End Class

    ''' <summary>The Data of element i of ElementList, which must be of type ElementType.</summary>
    Private Function Operand(ByVal i As Integer, ByVal ElementType As Integer) As Object
        If ElementList.Count < i OrElse ElementList.Item(i).Type <> ElementType Then Throw New GeoError(804) ' VGEO_BADOPERANDTYPE
        Return ElementList.Item(i).Data
    End Function

    Private Sub Add(ByVal ElementType As Integer, ByVal Data As Object)
        Result.AddItem(New VISIElement With {.Type = ElementType, .Data = Data})
    End Sub

    Public Sub Execute()
        Result = New VISIList
        LastError = 0
        Try
            Select Case OperationCode
                Case 57 ' VGEO_DISTPP
                    DblResult = Norm(Minus(Coords(Operand(1, 1)), Coords(Operand(2, 1))))
                Case 67 ' VGEO_DISTSS
                    DblResult = SegmentDistance(Operand(1, 2), Operand(2, 2))
                Case 109
                    BoundingBox()
                Case 26 ' VGEO_FILLET
                    Fillet(Operand(1, 2), Operand(2, 2), DataList.Item(1))
                Case 118
                    For i = 1 To ElementList.Count
                        Dim spline As New VISIBSpline
                        spline.Points.AddRange(Polyline(ElementList.Item(i)))
                        Add(19, spline)
                    Next
                Case 123
                    Split(Operand(1, 2), Coords(PointList.Item(1)))
                Case Else
                    Throw New GeoError(805) ' VGEO_NOACTION
            End Select
        Catch ex As GeoError
            LastError = ex.Code
            Result = Nothing
        End Try
    End Sub

    Private Function SegmentDistance(ByVal S1 As VISISegment, ByVal S2 As VISISegment) As Double
        Dim p1 = Coords(S1.StartPoint), p2 = Coords(S2.StartPoint)
        Dim d1 = Minus(Coords(S1.EndPoint), p1), d2 = Minus(Coords(S2.EndPoint), p2), r = Minus(p1, p2)
        Dim a = Dot(d1, d1), e = Dot(d2, d2), b = Dot(d1, d2), c = Dot(d1, r), f = Dot(d2, r)
        Dim denominator = a * e - b * b
        Dim s = If(denominator > 0, Clamp((b * f - c * e) / denominator), 0)
        Dim t = (b * s + f) / e
        If t < 0 Or t > 1 Then
            t = Clamp(t)
            s = Clamp((t * b - c) / a)
        End If
        Return Norm(Minus(Plus(p1, Times(s, d1)), Plus(p2, Times(t, d2))))
    End Function

    Private Shared Function Clamp(ByVal Value As Double) As Double
        Return Math.Min(1, Math.Max(0, Value))
    End Function

    ''' <summary>Min and max corner of the bodies' boxes in Wpl's coordinates.</summary>
    Private Sub BoundingBox()
        Dim toPlane As New VISIMatrix
        If Wpl IsNot Nothing Then Wpl.WorkPlaneWorld(toPlane, New VISIMatrix)
        Dim low() As Double = {Double.MaxValue, Double.MaxValue, Double.MaxValue}
        Dim high() As Double = {Double.MinValue, Double.MinValue, Double.MinValue}
        For b = 1 To BodyList.Count
            Dim body As VISIBody = BodyList.Item(b)
            Dim box = body.Corners
            For corner = 0 To 7
                Dim p = toPlane.Apply({box(corner And 1).X, box(corner >> 1 And 1).Y, box(corner >> 2 And 1).Z}, 1)
                For i = 0 To 2
                    low(i) = Math.Min(low(i), p(i))
                    high(i) = Math.Max(high(i), p(i))
                Next
            Next
        Next
        Add(1, ToPoint(low))
        Add(1, ToPoint(high))
    End Sub

    ''' <summary>The arc of the radius tangent to both segments, on the side they open to.</summary>
    Private Sub Fillet(ByVal S1 As VISISegment, ByVal S2 As VISISegment, ByVal Radius As Double)
        Dim a = Coords(S1.StartPoint), b = Coords(S2.StartPoint)
        Dim da = Minus(Coords(S1.EndPoint), a), db = Minus(Coords(S2.EndPoint), b)
        Dim n = Cross(da, db)
        If Norm(n) < 0.000000001 * Norm(da) * Norm(db) Then Throw New GeoError(17009) ' VOA_ERROR_LINES_PARALLEL
        Dim corner = Plus(a, Times(Dot(Cross(Minus(b, a), db), n) / Dot(n, n), da))
        Dim u1 = Unit(Away(corner, S1)), u2 = Unit(Away(corner, S2))
        Dim half = Math.Acos(Math.Max(-1, Math.Min(1, Dot(u1, u2)))) / 2
        Dim arc As New VISIArc With {.Radius = Radius,
            .Center = ToPoint(Plus(corner, Times(Radius / Math.Sin(half), Unit(Plus(u1, u2))))),
            .StartPoint = ToPoint(Plus(corner, Times(Radius / Math.Tan(half), u1))),
            .EndPoint = ToPoint(Plus(corner, Times(Radius / Math.Tan(half), u2)))}
        Dim normal = Unit(Cross(Minus(Coords(arc.StartPoint), Coords(arc.Center)), Minus(Coords(arc.EndPoint), Coords(arc.Center))))
        arc.Normal = New VISIVector With {.CX = normal(0), .CY = normal(1), .CZ = normal(2)}
        Add(5, arc)
    End Sub

    ''' <summary>From the corner towards the segment's farther end.</summary>
    Private Shared Function Away(ByVal Corner() As Double, ByVal S As VISISegment) As Double()
        Dim toStart = Minus(Coords(S.StartPoint), Corner), toEnd = Minus(Coords(S.EndPoint), Corner)
        Return If(Norm(toStart) > Norm(toEnd), toStart, toEnd)
    End Function

    ''' <summary>The points a segment, arc, circle, B-spline or polyline runs through.</summary>
    Private Function Polyline(ByVal Element As VISIElement) As List(Of Double())
        Dim points As New List(Of Double())
        Dim d As Object = Element.Data
        Select Case Element.Type
            Case 2
                points.Add(Coords(d.StartPoint))
                points.Add(Coords(d.EndPoint))
            Case 4, 5
                Dim center = Coords(d.Center), axis = Unit(Components(CType(d.Normal, VISIVector)))
                Dim start = If(Element.Type = 5, Minus(Coords(d.StartPoint), center), Times(d.Radius, Perpendicular(axis)))
                Dim sweep = 2 * Math.PI
                If Element.Type = 5 Then
                    Dim e = Minus(Coords(d.EndPoint), center)
                    sweep = Math.Atan2(Dot(Cross(start, e), axis), Dot(start, e))
                    If sweep <= 0 Then sweep += 2 * Math.PI
                End If
                Dim steps = CInt(Math.Ceiling(sweep / (2 * Math.PI) * 64))
                For k = 0 To steps
                    Dim turn As New VISIMatrix
                    turn.SetRotate(d.Normal, d.Center, sweep * k / steps)
                    points.Add(turn.Apply(Plus(center, start), 1))
                Next
            Case 19
                points.AddRange(CType(d, VISIBSpline).Points)
            Case 20
                For i = 1 To d.Count
                    points.Add(Coords(d.Item(i)))
                Next
            Case Else
                Throw New GeoError(804) ' VGEO_BADOPERANDTYPE
        End Select
        Return points
    End Function

    ''' <summary>The two pieces of a segment at a point on it.</summary>
    Private Sub Split(ByVal S As VISISegment, ByVal p() As Double)
        Dim a = Coords(S.StartPoint), b = Coords(S.EndPoint)
        If Math.Abs(Norm(Minus(p, a)) + Norm(Minus(b, p)) - Norm(Minus(b, a))) > 0.000001 Then Throw New GeoError(17109) ' VOA_ERROR_POINT_NOT_ON_ELEMENT
        Add(2, New VISISegment With {.StartPoint = S.StartPoint, .EndPoint = ToPoint(p)})
        Add(2, New VISISegment With {.StartPoint = ToPoint(p), .EndPoint = S.EndPoint})
    End Sub
End Class

''' <summary>Vector arithmetic on coordinate triples.</summary>
Friend Module VectorMath
    Friend Function Coords(ByVal Point As VISIPoint) As Double()
        Return {Point.X, Point.Y, Point.Z}
    End Function

    Friend Function Components(ByVal Vector As VISIVector) As Double()
        Return {Vector.CX, Vector.CY, Vector.CZ}
    End Function

    Friend Function ToPoint(ByVal p() As Double) As VISIPoint
        Return Pt(p(0), p(1), p(2))
    End Function

    Friend Function Plus(ByVal a() As Double, ByVal b() As Double) As Double()
        Return {a(0) + b(0), a(1) + b(1), a(2) + b(2)}
    End Function

    Friend Function Minus(ByVal a() As Double, ByVal b() As Double) As Double()
        Return {a(0) - b(0), a(1) - b(1), a(2) - b(2)}
    End Function

    Friend Function Times(ByVal k As Double, ByVal a() As Double) As Double()
        Return {k * a(0), k * a(1), k * a(2)}
    End Function

    Friend Function Dot(ByVal a() As Double, ByVal b() As Double) As Double
        Return a(0) * b(0) + a(1) * b(1) + a(2) * b(2)
    End Function

    Friend Function Cross(ByVal a() As Double, ByVal b() As Double) As Double()
        Return {a(1) * b(2) - a(2) * b(1), a(2) * b(0) - a(0) * b(2), a(0) * b(1) - a(1) * b(0)}
    End Function

    Friend Function Norm(ByVal a() As Double) As Double
        Return Math.Sqrt(Dot(a, a))
    End Function

    Friend Function Unit(ByVal a() As Double) As Double()
        Return Times(1 / Norm(a), a)
    End Function

    ''' <summary>A unit vector square to the unit vector z.</summary>
    Friend Function Perpendicular(ByVal z() As Double) As Double()
        Dim helper = If(Math.Abs(z(0)) < 0.9, New Double() {1, 0, 0}, New Double() {0, 1, 0})
        Return Unit(Minus(helper, Times(Dot(helper, z), z)))
    End Function
End Module
