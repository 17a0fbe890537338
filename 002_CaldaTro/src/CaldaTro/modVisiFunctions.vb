Imports VISICAD

Namespace CaldaTro
''' <summary>
''' Stateless helpers around the VISI API. Most of them build a VISIGeo request, execute it and
''' report success only when LastError is 0; on failure their output arguments keep the values
''' passed in.
''' </summary>
Module modVisiFunctions

    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 18.07.95
    '+---------------------------------+

    '-------------------
    '51 VISIBody.Facies
    '-------------------


    Public Sub ChangeBodyFacesColour(ByRef Body As VISIBody, ByRef ColourIndex As Short)
        Dim i As Integer
        Dim Face As VISIFace

        With Body
            ' Faces are indexed from 1 to Count, so a body with no faces leaves the loop unrun.
            For i = 1 To .Faces.Count
                Face = .Faces.Item(i)
                Face.ColorIndex = ColourIndex
            Next i
        End With

    End Sub
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 18.07.95
    '|20.01.96 Translation
    '+---------------------------------+

    '-----------------------------
    '71 VISIApplication.GetLayerIndex
    '-----------------------------


    Public Function GetLayerIndex(ByRef LayerName As String) As Short
        Dim Index As Short
        Dim Application As New VISIApplication

        With Application
            Index = .GetLayerIndex(LayerName)
            ' A result of -1 means no layer has that name, so one is created; repeated calls with
            ' the same name reuse that layer instead of adding another.
            If Index = -1 Then
                Index = .CreateLayer(LayerName)
            End If
        End With

        GetLayerIndex = Index

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 18.07.95
    '+---------------------------------+

    '-------------------------------------------
    '55 Draw element, modify if prototyped
    '-------------------------------------------


    Public Function DrawElement(ByRef Element As VISIElement, Optional ByRef OUTelementKey As Integer = 0) As Boolean

        Dim WorkDBObject As New VISIDatabase
        Dim WorkAttribute As New VISIAttribute

        WorkAttribute.Init(Element.Type)
        WorkDBObject.WorkElement = Element
        WorkDBObject.WorkAttribute = WorkAttribute
        ' The element is appended first and drawn only if LastError is then 0. On failure nothing
        ' is drawn, OUTelementKey keeps its incoming value and the result is False.
        WorkDBObject.AppendElement()
        If WorkDBObject.LastError = 0 Then
            WorkDBObject.Draw()
            OUTelementKey = WorkDBObject.WorkDBKey
            DrawElement = True
        End If

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 18.07.95
    '+---------------------------------+

    '-----------------------------
    '30 VISIElement.Fillet2D
    '-----------------------------


    Public Function Fillet2D(ByRef Element1 As VISIElement, ByRef Element2 As VISIElement, _
       ByRef Radius As Double, Optional ByRef OUTresultElements As VISIList = Nothing) As Boolean

        Dim Geo As New VISIGeo
        Dim Elements As New VISIList
        Dim Data As New VISIList

        With Elements
            ' Init takes the number of items and the list type: LTYPE_ELEM, LTYPE_VPOINT,
            ' LTYPE_DOUBLE or LTYPE_BODY.
            .Init(2, LTYPE_ELEM)
            .AddItem(Element1)
            .AddItem(Element2)
        End With

        With Data
            .Init(1, LTYPE_DOUBLE)
            .AddItem(Radius)
        End With

        With Geo
            ' The fillet takes the two elements plus a one-entry data list holding the radius.
            ' On success the result list is handed back as it is.
            .OperationCode = VGEO_FILLET
            .ElementList = Elements
            .DataList = Data
            .Execute()
            If .LastError = 0 Then
                OUTresultElements = .Result
                Fillet2D = True
            End If
        End With

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 26.07.95
    '+---------------------------------+

    '-----------------------------
    '- 71 VISIElement.BoundingBox
    '-----------------------------


    Public Sub BodyBoundingBox(ByRef Body As VISIBody, ByRef Workplane As VISIWorkPlane, _
          ByRef OUTminPoint As VISIPoint, ByRef OUTmaxPoint As VISIPoint)

        Dim Geo As New VISIGeo
        Dim Elements As New VISIList
        Dim Bodys As New VISIList

        ' The element list stays empty but is still initialised and assigned; the body travels in
        ' BodyList.
        Elements.Init(1, LTYPE_ELEM)
        Bodys.Init(1, LTYPE_BODY)
        Bodys.AddItem(Body)

        With Geo
            ' The minimum corner is result item 1 and the maximum is item 2, both measured in
            ' Workplane. This is a Sub with no status, so on error both points keep the values
            ' passed in.
            .OperationCode = VGEO_BOUNDINGBOX
            .ElementList = Elements
            .BodyList = Bodys
            .Wpl = Workplane
            .Execute()
            If .LastError = 0 Then
                OUTminPoint = .Result.Item(1).Data
                OUTmaxPoint = .Result.Item(2).Data
            End If
        End With

    End Sub
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 02.08.95
    '+---------------------------------+

    '-----------------------------
    '- 57 VISIElement.Distance2Points
    '-----------------------------


    Public Function Distance2Points(ByRef Point1 As VISIPoint, ByRef Point2 As VISIPoint, _
          Optional ByRef Distance As Double = 0) As Boolean

        Dim Geo As New VISIGeo
        Dim Elements As New VISIList
        Dim Element1 As New VISIElement
        Dim Element2 As New VISIElement

        With Elements
            .Init(2, LTYPE_ELEM)
        End With

        With Element1
            ' DB_POINT marks Data as a VISIPoint; VGEO_DISTPP measures between the two point
            ' elements and returns the value in DblResult.
            .Type = DB_POINT
            .Data = Point1
        End With

        With Element2
            .Type = DB_POINT
            .Data = Point2
        End With

        With Elements
            .AddItem(Element1)
            .AddItem(Element2)
        End With

        With Geo
            .ElementList = Elements
            .OperationCode = VGEO_DISTPP
            .Execute()

            ' On failure Distance keeps its incoming value and the result is False.
            If .LastError = 0 Then
                Distance = .DblResult
                Distance2Points = True
            End If
        End With

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 02.08.95
    '+---------------------------------+

    '-----------------------------
    '- 57 VISIElement.Distance2Points
    '-----------------------------


    Public Function Distance2Segments(ByRef Segment1 As VISISegment, ByRef Segment2 As VISISegment, _
          Optional ByRef Distance As Double = 0) As Boolean

        Dim Geo As New VISIGeo
        Dim Elements As New VISIList
        Dim Element1 As New VISIElement
        Dim Element2 As New VISIElement

        With Elements
            .Init(2, LTYPE_ELEM)
        End With

        With Element1
            ' DB_SEGMENT marks Data as a VISISegment, and the operation here is VGEO_DISTSS.
            .Type = DB_SEGMENT
            .Data = Segment1
        End With

        With Element2
            .Type = DB_SEGMENT
            .Data = Segment2
        End With

        With Elements
            .AddItem(Element1)
            .AddItem(Element2)
        End With

        With Geo
            .ElementList = Elements
            .OperationCode = VGEO_DISTSS
            .Execute()

            If .LastError = 0 Then
                Distance = .DblResult
                Distance2Segments = True
            End If
        End With

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 19.10.97
    '+---------------------------------+

    '-----------------------------
    'Calculate distance in direction
    '-----------------------------

    Public Function Distance2Points_Direction(ByRef Point1 As VISIPoint, ByRef Point2 As VISIPoint, _
         ByRef Direction As VISIVector) As Double

        Dim Wpl As New VISIWorkPlane
        Dim Element As New VISIElement
        Dim M As New VISIMatrix
        Dim Imtx As New VISIMatrix

        With Wpl
            ' The workplane has its origin at Point1 and its Z axis along Direction. Imtx, the
            ' first matrix from WorkPlaneWorld, is the one applied to Point2, and the Z of the
            ' result is returned.
            .CreateFromZAxis(Point1, Direction)
            .WorkPlaneWorld(Imtx, M)
        End With

        'Transform Segment to Error WPL:
        With Element
            .Type = DB_POINT
            .Data = Point2
            .WorkMatrix = Imtx
            .ApplyMatrix()
            Distance2Points_Direction = .Data.Z
        End With

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Compare 2 points
    '|Creation date: 07.08.95
    '|14.11.96
    '+---------------------------------+

    '-----------------------------
    ' - 11 VISIElement.Compare2Points
    '-----------------------------


    Public Function Compare2Points(ByRef Point1 As VISIPoint, ByRef Point2 As VISIPoint, _
           Optional ByRef Tolerance As Double = 0.00001) As Boolean

        Dim Distance As Double

        ' If the distance cannot be measured the result is False, so such a pair never counts as
        ' equal. A distance exactly equal to Tolerance counts as equal: with the default, 0.00001
        ' gives True and 0.000011 gives False.
        If Not Distance2Points(Point1, Point2, Distance) Then
        Else
            Compare2Points = (Distance <= Tolerance)
        End If

    End Function
    '-----------------------------------------------------------
    'A D D  O N   Funktion:
    'Speichern der Fixed Field`s durch
    'festlegen des Typs und der Angabe des Feld`s
    '-----------------------------------------------------------
    Public Sub PutSystemValue(ByRef Body As VISICAD.VISIBody, _
                              ByRef Field As VISICAD.VDC_AM_FIELDS, _
                              ByRef Value As String)

        ' The assembly body type is looked up from the body ID. Electrode, holder, mould and
        ' progress bodies each have their own writer, and every other type goes to the Other
        ' writer.
        Dim Man As New VISICAD.VISIAssemblyManager
        Dim MId As Integer
        Dim BodyType As VISICAD.VDC_AM_BODYTYPES

        'ID des Bodies ermitteln
        Body.GetBodyID(MId)
        'Typ des Bodies ermitteln
        Man.GetTypeBySolidEntity1(MId, BodyType)

        Select Case BodyType
            'Wenn Type E =0 dann Child Feld
            Case Is = VISICAD.VDC_AM_BODYTYPES.AM_BODY_ELECTRODE
                Man.PutValueByEntityElectrode1(MId, Field, Value, 1)

            Case Is = VISICAD.VDC_AM_BODYTYPES.AM_BODY_HOLDER
                Man.PutValueByEntityHolder1(MId, Field, Value, 1)

            Case Is = VISICAD.VDC_AM_BODYTYPES.AM_BODY_MOULD
                Man.PutValueByEntityMould1(MId, Field, Value, 1)

            Case Is = VISICAD.VDC_AM_BODYTYPES.AM_BODY_PROGRESS
                Man.PutValueByEntityProgress1(MId, Field, Value, 1)

            Case Else
                Man.PutValueByEntityOther1(MId, Field, Value, 1)

        End Select
    End Sub
    '-----------------------------------------------------------
    'A D D  O N   Funktion:
    'Speichern der user Field`s durch
    'festlegen des Typs und der Angabe des Feld`s
    '-----------------------------------------------------------
    Public Sub PutUserValue(ByRef Body As VISICAD.VISIBody, _
                              ByRef Field As String, _
                              ByRef Value As String)

        ' This uses the same routing as PutSystemValue, but the field is named by a string and
        ' written with the methods ending in 2.
        Dim Man As New VISICAD.VISIAssemblyManager
        Dim MId As Integer
        Dim BodyType As VISICAD.VDC_AM_BODYTYPES

        'ID des Bodies ermitteln
        Body.GetBodyID(MId)
        'Typ des Bodies ermitteln
        Man.GetTypeBySolidEntity1(MId, BodyType)

        Select Case BodyType
            'Wenn Type E =0 dann Child Feld
            Case Is = VISICAD.VDC_AM_BODYTYPES.AM_BODY_ELECTRODE
                Man.PutValueByEntityElectrode2(MId, Field, Value, 1)

            Case Is = VISICAD.VDC_AM_BODYTYPES.AM_BODY_HOLDER
                Man.PutValueByEntityHolder2(MId, Field, Value, 1)

            Case Is = VISICAD.VDC_AM_BODYTYPES.AM_BODY_MOULD
                Man.PutValueByEntityMould2(MId, Field, Value, 1)

            Case Is = VISICAD.VDC_AM_BODYTYPES.AM_BODY_PROGRESS
                Man.PutValueByEntityProgress2(MId, Field, Value, 1)

            Case Else
                Man.PutValueByEntityOther2(MId, Field, Value, 1)

        End Select
    End Sub

    Public Function ListCount(ByRef List As VISIList)
        'returns 0 if the list is empty

        On Error GoTo L0

        ' Any error while reading Count, including a list that is Nothing, yields 0 instead of an
        ' exception.
        ListCount = List.Count

        Exit Function

L0:     ListCount = 0

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 02.08.95
    '+---------------------------------+

    '-----------------------------
    '- Check if both elements are circles or arcs with the same radius, if true return the radius
    '-----------------------------


    Public Function ElementsRadius(ByRef Elements As VISIList, Optional ByRef Radius As Double = 0, _
                 Optional ByRef MinRadiusCentre As VISIPoint = Nothing) As Boolean

        Dim Element As VISIElement

        ' An empty or Nothing list returns False and leaves Radius and MinRadiusCentre untouched.
        If ListCount(Elements) = 0 Then Exit Function


        Element = Elements.Item(1)
        ' Only the first item is read; for an arc or circle its Data supplies Radius and Center.
        If (Element.Type = DB_ARC) Or (Element.Type = DB_CIRCLE) Then
            Radius = Element.Data.Radius
            MinRadiusCentre = Element.Data.Center
            ElementsRadius = True
        End If

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 02.08.95
    '+---------------------------------+

    '--------------------------------------
    '- 36 VISIGeo.MathematicalDerivative1
    '--------------------------------------


    Public Function ProjectPoint(ByRef Point As VISIPoint, ByRef Direction As VISIVector, ByRef Distance As Double) As VISIPoint

        ProjectPoint = New VISIPoint
        ' Each coordinate is offset by Distance times the matching direction component. For
        ' example, (1,2,3) moved 10 along (0,0,1) gives (1,2,13).
        ProjectPoint.Put(Point.X + Distance * Direction.CX, Point.Y + Distance * Direction.CY, _
                         Point.Z + Distance * Direction.CZ)

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 18.07.95
    '+---------------------------------+

    '-----------------------------
    '- 118 VISIMatrix.SetRotate
    '- 125 VISIMatrix.TransformVector
    '-----------------------------


    Public Function RotateVector(ByRef Direction As VISIVector, ByRef Axis As VISIVector, _
               ByRef Angle As Double) As VISIVector

        Dim Matrix As New VISIMatrix
        Dim Point As New VISIPoint

        ' The rotation is applied to the clone, which is what is returned; Direction itself is
        ' never passed to TransformVector.
        RotateVector = Direction.Clone()
        ' The rotation axis passes through the origin, which is all a direction vector needs.
        Point.Put(0, 0, 0)

        With Matrix
            .SetRotate(Axis, Point, Angle)
            .TransformVector(RotateVector)
        End With

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 18.07.95
    '+---------------------------------+

    '-----------------------------
    '- 5 VISIVector.CX, CY, CZ
    '-----------------------------


    Public Function PointPointVector(ByRef Point1 As VISIPoint, ByRef Point2 As VISIPoint) As VISIVector

        Dim Distance As Double

        ' Each coordinate difference is divided by the measured distance to give a unit vector.
        ' For example, from (0,0,0) to (3,4,0) with a distance of 5 the result is (0.6,0.8,0).
        ' Coinciding points, or a distance that can't be measured, give Nothing.
        Call Distance2Points(Point1, Point2, Distance)
        If Distance = 0 Then Exit Function

        PointPointVector = New VISIVector

        With PointPointVector
            .CX = (Point2.X - Point1.X) / Distance
            .CY = (Point2.Y - Point1.Y) / Distance
            .CZ = (Point2.Z - Point1.Z) / Distance
        End With

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 18.07.95
    '+---------------------------------+

    '---------------------------------
    '- Find if contigous
    '---------------------------------

    Public Function Are2ElementsContingous(ByVal Element1 As VISIElement, ByVal Element2 As VISIElement, _
       ByRef IndexIsConti As Boolean) As Long

        ' IndexIsConti is True when any end of Element1 meets any end of Element2 within the
        ' default tolerance of Compare2Points.
        If Compare2Points(Element1.StartPoint, Element2.StartPoint) Or _
           Compare2Points(Element1.StartPoint, Element2.EndPoint) Or _
           Compare2Points(Element1.EndPoint, Element2.StartPoint) Or _
           Compare2Points(Element1.EndPoint, Element2.EndPoint) Then IndexIsConti = True Else IndexIsConti = False

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 22.09.95
    '+---------------------------------+

    '-----------------------------
    '
    '-----------------------------


    Public Function ToDegrees(ByVal Radiants As Double) As Double
        ' For example, pi radians gives 180 and pi/2 gives 90.
        ToDegrees = Radiants * 180 / Math.PI
    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 05.02.96
    '+---------------------------------+

    '------------------------------
    '- parametric points
    '------------------------------


    Public Function ParametricPoint(ByRef Element As VISIElement, ByRef Parameter As Double) As VISIPoint


        Dim TempElement As New VISIElement
        Dim BSpline As New VISIBSpline
        Dim Point As New VISIPoint
        Dim length As Double
        Dim Dist As Double
        Dim SelLength As Double

        'Convert the element to a straight spline, because the parametric point algorithm
        'returns the true definition parameter for splines, and the Center Parameter .DefCenter
        'if it is an arc or circle
        'The center parameter is 0 in the center of the element and goes from -pi to +pi with counterclock wise direction

        ' An element that can't be converted gives Nothing.
        If Not ElementToSpline(Element, TempElement) Then Exit Function

        BSpline = TempElement.Data
        BSpline.LengthEx(length)
        ' Parameter is a fraction of the spline length, and the curve parameter at that arc length
        ' is looked up. For example, 0.5 on an element 40 long gives the point 20 along it.
        SelLength = length * Parameter
        BSpline.ParameterAtLength(SelLength, Dist)

        BSpline.VirtualParametricPoint(Dist, Point)
        ParametricPoint = Point

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 30.01.96
    '+---------------------------------+

    '-----------------------------
    '- 82 VISIElement.ToSpline
    '-----------------------------


    Public Function ElementToSpline(ByVal Element As VISIElement, ByRef Spline As VISIElement) As Boolean

        Dim Elements As New VISIList
        Dim Splines As New VISIList

        Try
            Elements.Init(1, LTYPE_ELEM)
            ' The single element is wrapped in a list and only the first converted spline is
            ' returned; any exception yields False.
            Elements.AddItem(Element)
            If ElementsToSplines(Elements, Splines) Then
                Spline = Splines.Item(1)
                ElementToSpline = True
            End If
        Catch ex As Exception

        End Try

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 30.01.96
    '+---------------------------------+

    '-----------------------------
    '- 82 VISIElement.ToSpline
    '-----------------------------


    Public Function ElementsToSplines(ByRef Elements As VISIList, ByRef Splines As VISIList) As Boolean

        Dim Geo As New VISIGeo
        Dim i As Short

        Try
            ' Every element must be a polyline, B-spline, arc, segment or circle. A single other
            ' type makes the whole call return False before the conversion runs, and Splines is
            ' left as passed in.
            For i = 1 To Elements.Count
                If Not ((Elements.Item(i).Type = DB_POLYLINE) Or (Elements.Item(i).Type = DB_BSPLINE) _
                   Or (Elements.Item(i).Type = DB_ARC) Or (Elements.Item(i).Type = DB_SEGMENT) _
                   Or (Elements.Item(i).Type = DB_CIRCLE)) Then Exit Function
            Next i

            With Geo
                .OperationCode = VGEO_CONVERTTOBSPLINE
                .ElementList = Elements
                .Execute()
                If .LastError = 0 Then
                    ' A new list sized to the result count replaces the caller's Splines
                    ' reference, so the caller sees only the converted items.
                    Splines = New VISIList
                    Splines.Init(.Result.Count, LTYPE_ELEM)
                    For i = 1 To .Result.Count
                        Splines.AddItem(.Result.Item(i))
                    Next i
                    ElementsToSplines = True
                End If
            End With
        Catch ex As Exception

        End Try

    End Function
    '+---------------------------------+
    '|PURPOSE
    '|Creation date: 09.06.97
    '| 09.01.2005
    '+---------------------------------+

    '-----------------------------
    '124 VISIGeo.Split
    '-----------------------------


    Public Function SplitElement( _
          ByVal Element As VISIElement, _
          ByVal Point As VISIPoint, ByRef ResultList As VISIList _
         ) As Boolean


        Dim Geo As New VISIGeo
        Dim ElementList As New VISIList
        Dim PointList As New VISIList

        Try
            ElementList.Init(1, LTYPE_ELEM)
            ElementList.AddItem(Element)
            PointList.Init(1, LTYPE_VPOINT)
            PointList.AddItem(Point)

            With Geo
                ' The split takes the single element together with the one point; on success
                ' the pieces come back as ResultList. Errors and exceptions return False and leave
                ' ResultList as passed in.
                .OperationCode = VGEO_ELEMENTSPLIT
                .PointList = PointList
                .ElementList = ElementList
                .Execute()
                If .LastError = 0 Then
                    ResultList = .Result
                    SplitElement = True
                End If
            End With
        Catch ex As Exception

        End Try

    End Function
End Module
End Namespace
