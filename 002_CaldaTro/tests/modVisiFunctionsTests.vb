''' <summary>
''' Checks the geometry helpers of modVisiFunctions on small hand-built points, segments, arcs and
''' lists whose answers can be worked out by hand. Each test instance first writes the test part, so
''' that tests which pick a body find it. Points are compared after rounding to six places and most
''' lengths to nine, because the results come from floating-point arithmetic. Failing cases check
''' the False return and, for ElementsToSplines, that the output argument keeps the object it held.
''' </summary>
Public Class modVisiFunctionsTests
    Public Sub New()
        OpenPart()
    End Sub

    Private Shared Sub AssertPoint(ByVal x As Double, ByVal y As Double, ByVal z As Double, ByVal p As VISIPoint)
        ' Rounding lets a computed 1.9999999998 compare equal to 2.
        Assert.Equal({x, y, z}, {Math.Round(p.X, 6), Math.Round(p.Y, 6), Math.Round(p.Z, 6)})
    End Sub

    Private Shared Function List(ParamArray items() As Object) As VISIList
        List = New VISIList
        ' Items keep their order, so Item(1) is the first argument.
        List.Init(items.Length, 6)
        For Each item In items
            List.AddItem(item)
        Next
    End Function

    Private Shared Function QuarterArc() As VISIElement
        ' The arc has centre at the origin and radius 3 and runs from (3,0,0) to (0,3,0) about +Z.
        ' That makes it a quarter circle of length 1.5π.
        Return New VISIElement With {.Type = 5, .Data = New VISIArc With {.Center = Point(0, 0, 0), .Radius = 3,
            .StartPoint = Point(3, 0, 0), .EndPoint = Point(0, 3, 0), .Normal = New VISIVector With {.CZ = 1}}}
    End Function

    <Fact>
    Public Sub Distance2PointsMeasures()
        Dim distance As Double
        ' The difference is (3,4,0), so the distance is 5.
        Assert.True(Distance2Points(Point(1, 1, 1), Point(4, 5, 1), distance))
        Assert.Equal(5, distance, 9)
    End Sub

    <Fact>
    Public Sub Compare2PointsTakesTheToleranceAsEqual()
        ' A gap of exactly 0.00001 still counts as equal, while 0.000011 does not.
        Assert.True(Compare2Points(Point(0, 0, 0), Point(0.00001, 0, 0)))
        Assert.False(Compare2Points(Point(0, 0, 0), Point(0.000011, 0, 0)))
    End Sub

    <Fact>
    Public Sub Distance2SegmentsOfSkewSegments()
        Dim distance As Double
        ' The closest points are (1,0,0) and (1,0,3), which gives a distance of 3.
        Assert.True(Distance2Segments(Segment(Point(0, 0, 0), Point(2, 0, 0)).Data, Segment(Point(1, -1, 3), Point(1, 1, 3)).Data, distance))
        Assert.Equal(3, distance, 9)
    End Sub

    <Fact>
    Public Sub Distance2PointsDirectionMeasuresAlongTheDirection()
        ' The difference is (3,4,6). Along +Z it measures 6 although the vector has length 2, so
        ' the direction is normalised; along -X it measures -3.
        Assert.Equal(6, Distance2Points_Direction(Point(1, 1, 1), Point(4, 5, 7), New VISIVector With {.CZ = 2}), 9)
        Assert.Equal(-3, Distance2Points_Direction(Point(1, 1, 1), Point(4, 5, 7), New VISIVector With {.CX = -1}), 9)
    End Sub

    <Fact>
    Public Sub PointPointVectorIsTheUnitVector()
        ' (3,4,0) divided by its length 5 gives (0.6, 0.8, 0).
        Dim v = PointPointVector(Point(1, 1, 0), Point(4, 5, 0))
        Assert.Equal({0.6, 0.8, 0}, {Math.Round(v.CX, 9), Math.Round(v.CY, 9), v.CZ})
    End Sub

    <Fact>
    Public Sub BodyBoundingBoxInWorldAndInATurnedWorkplane()
        Dim body = PickedBody(1)
        Dim low As VISIPoint = Nothing, high As VISIPoint = Nothing
        ' Passing Nothing as the workplane gives the box in world coordinates: body 1 spans from 0
        ' to (10,20,30).
        BodyBoundingBox(body, Nothing, low, high)
        AssertPoint(0, 0, 0, low)
        AssertPoint(10, 20, 30, high)

        ' Z along world X: the workplane's X is world Y and its Y world Z.
        Dim turned As New VISIWorkPlane
        turned.CreateFromZAxis(Point(0, 0, 0), New VISIVector With {.CX = 1})
        BodyBoundingBox(body, turned, low, high)
        AssertPoint(0, 0, 0, low)
        ' With the plane's Z along world X, the world box (10,20,30) reads as (20,30,10).
        AssertPoint(20, 30, 10, high)
    End Sub

    <Fact>
    Public Sub Fillet2DIsTangentToBothSegmentsAndRefusesParallelOnes()
        Dim result As VISIList = Nothing
        ' The segments meet at the origin at a right angle. A radius-2 fillet therefore has its
        ' centre at (2,2,0) and touches them at (2,0,0) and (0,2,0).
        Assert.True(Fillet2D(Segment(Point(10, 0, 0), Point(0, 0, 0)), Segment(Point(0, 0, 0), Point(0, 10, 0)), 2, result))
        Dim arc = result.Item(1)
        Assert.Equal(5, arc.Type)
        Assert.Equal(2, arc.Data.Radius)
        AssertPoint(2, 2, 0, arc.Data.Center)
        AssertPoint(2, 0, 0, arc.StartPoint)
        AssertPoint(0, 2, 0, arc.EndPoint)

        ' Parallel segments have no corner, so Fillet2D returns False.
        Assert.False(Fillet2D(Segment(Point(0, 0, 0), Point(10, 0, 0)), Segment(Point(0, 5, 0), Point(10, 5, 0)), 2, result))
    End Sub

    <Fact>
    Public Sub ElementsToSplinesConvertsAndRefusesOtherTypes()
        Dim splines As VISIList = Nothing
        Assert.True(ElementsToSplines(List(Segment(Point(0, 0, 0), Point(4, 0, 0)), QuarterArc()), splines))
        Assert.Equal(2, splines.Count)
        Dim length As Double
        splines.Item(2).Data.LengthEx(length)
        ' The arc's spline is a polyline approximation, so its length matches 1.5π only to two
        ' places.
        Assert.Equal(1.5 * Math.PI, length, 2)

        Dim unchanged = splines
        Assert.False(ElementsToSplines(List(Segment(Point(0, 0, 0), Point(4, 0, 0)), New VISIElement With {.Type = 1, .Data = Point(0, 0, 0)}), splines))
        ' On failure the output list is left untouched and still holds the earlier object.
        Assert.Same(unchanged, splines)
    End Sub

    <Fact>
    Public Sub ParametricPointHalfwayIsTheMidpoint()
        ' Parameter 0.5 on the segment from (0,5,0) to (40,5,0) gives (20,5,0).
        AssertPoint(20, 5, 0, ParametricPoint(Segment(Point(0, 5, 0), Point(40, 5, 0)), 0.5))
    End Sub

    <Fact>
    Public Sub SplitElementAtAPointOnIt()
        Dim pieces As VISIList = Nothing
        Assert.True(SplitElement(Segment(Point(0, 0, 0), Point(10, 0, 0)), Point(4, 0, 0), pieces))
        AssertPoint(4, 0, 0, pieces.Item(1).EndPoint)
        AssertPoint(4, 0, 0, pieces.Item(2).StartPoint)
        AssertPoint(10, 0, 0, pieces.Item(2).EndPoint)

        ' The point (4,1,0) is off the segment, so SplitElement returns False.
        Assert.False(SplitElement(Segment(Point(0, 0, 0), Point(10, 0, 0)), Point(4, 1, 0), pieces))
    End Sub

    <Fact>
    Public Sub ElementsRadiusOfAnArcOnly()
        Dim radius As Double, centre As VISIPoint = Nothing
        Assert.True(ElementsRadius(List(QuarterArc()), radius, centre))
        Assert.Equal(3, radius)
        AssertPoint(0, 0, 0, centre)
        ' A list with no arc, and a Nothing list, both return False.
        Assert.False(ElementsRadius(List(Segment(Point(0, 0, 0), Point(1, 0, 0)))))
        Assert.False(ElementsRadius(Nothing))
    End Sub

    <Fact>
    Public Sub ListCountOfNothingIsZero()
        Assert.Equal(0, ListCount(Nothing))
        Assert.Equal(2, ListCount(List(1, 2)))
    End Sub

    <Fact>
    Public Sub Are2ElementsContingousWhenAnyEndsMeet()
        Dim contiguous As Boolean
        ' The segment's ends (0,0,0) and (1,0,0) touch neither arc end, (3,0,0) or (0,3,0).
        Are2ElementsContingous(Segment(Point(0, 0, 0), Point(1, 0, 0)), QuarterArc(), contiguous)
        Assert.False(contiguous)
        ' This segment starts at (0,3,0), which is the arc's end, so the two count as contiguous.
        Are2ElementsContingous(Segment(Point(0, 3, 0), Point(1, 7, 0)), QuarterArc(), contiguous)
        Assert.True(contiguous)
    End Sub

    <Fact>
    Public Sub VectorHelpers()
        ' Moving (1,2,3) by 10 along +Z gives (1,2,13).
        AssertPoint(1, 2, 13, ProjectPoint(Point(1, 2, 3), New VISIVector With {.CZ = 1}, 10))

        Dim direction As New VISIVector With {.CX = 1}
        ' Turning X by π/2 about Z gives Y.
        Dim turned = RotateVector(direction, New VISIVector With {.CZ = 1}, Math.PI / 2)
        Assert.Equal({0, 1, 0}, {Math.Round(turned.CX, 9), Math.Round(turned.CY, 9), Math.Round(turned.CZ, 9)})
        ' The input vector keeps CX = 1, so RotateVector returns a new vector rather than changing
        ' the one passed in.
        Assert.Equal(1, direction.CX)

        Assert.Equal(180, ToDegrees(Math.PI), 9)
    End Sub
End Class
