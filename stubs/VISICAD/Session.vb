' Stand-in for the CAD host's automation interface: one in-memory host session per process. The
' open part is read on first use from the text file named by VISI_PART, one body per line: its
' assembly type, then the min and max corners of its box. Body n has the six faces 6n-5 to 6n.

''' <summary>
''' What the host holds for the process: the part's bodies, the palette, the layers and the
''' elements appended to the database.
''' </summary>
Friend Module Session
    ''' <summary>
    ''' 16 plain colours as red, green and blue: black, the six pure ones, white, their darker
    ''' halves, grey and silver.
    ''' </summary>
    Friend ReadOnly Palette(,) As Integer = {{0, 0, 0}, {255, 0, 0}, {0, 255, 0}, {0, 0, 255},
        {255, 255, 0}, {0, 255, 255}, {255, 0, 255}, {255, 255, 255}, {128, 0, 0}, {0, 128, 0},
        {0, 0, 128}, {128, 128, 0}, {0, 128, 128}, {128, 0, 128}, {128, 128, 128}, {192, 192, 192}}
    Friend ReadOnly Layers As New List(Of String)
    Friend ReadOnly Elements As New List(Of VISIElement)
    Private PartBodies As List(Of VISIBody)

    Friend Function Bodies() As List(Of VISIBody)
        If PartBodies Is Nothing Then
            PartBodies = New List(Of VISIBody)
            For Each line In IO.File.ReadAllLines(Environment.GetEnvironmentVariable("VISI_PART"))
                Dim n = line.Split({" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries).Select(AddressOf Double.Parse).ToArray()
                If n.Length = 7 Then PartBodies.Add(New VISIBody(PartBodies.Count + 1, CInt(n(0)), Pt(n(1), n(2), n(3)), Pt(n(4), n(5), n(6))))
            Next
        End If
        Return PartBodies
    End Function

    Friend Function Pt(ByVal x As Double, ByVal y As Double, ByVal z As Double) As VISIPoint
        Pt = New VISIPoint
        Pt.Put(x, y, z)
    End Function
End Module

Public Class VISIApplication
    Public LastError As Integer

    ''' <summary>The 0-based index of the palette colour nearest to the given one.</summary>
    Public Sub GetVisiColor(ByVal Red As Integer, ByVal Green As Integer, ByVal Blue As Integer, ByRef Index As Integer)
        Dim best = Integer.MaxValue
        For i = 0 To Palette.GetLength(0) - 1
            Dim d = (Palette(i, 0) - Red) ^ 2 + (Palette(i, 1) - Green) ^ 2 + (Palette(i, 2) - Blue) ^ 2
            If d < best Then best = d : Index = i
        Next
        LastError = 0
    End Sub

    ''' <summary>The colour at 1-based position n, packed as red + 256 * green + 65536 * blue.</summary>
    Public Function GetPaletteRGBColor(ByVal n As Integer) As Integer
        Return Palette(n - 1, 0) + 256 * Palette(n - 1, 1) + 65536 * Palette(n - 1, 2)
    End Function

    ''' <summary>The index of the named layer, -1 when there is none.</summary>
    Public Function GetLayerIndex(ByVal Name As String) As Integer
        Return Layers.IndexOf(Name)
    End Function

    Public Function CreateLayer(ByVal Name As String) As Integer
        Layers.Add(Name)
        Return Layers.Count - 1
    End Function
End Class

''' <summary>
''' A selection: Pick shows Message and reads one line of face or body numbers from standard input.
''' </summary>
Public Class VISIPick
    Public MoreElements As Boolean
    Public Filter As Integer
    Public Message As String
    Public ReadOnly PickedFaces As New VISIList
    Public ReadOnly PickedBodies As New VISIList

    Public Function Pick() As Short
        Console.WriteLine(Message)
        Dim line = Console.ReadLine()
        For Each number In If(line, "").Split({" "c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            Dim n = CInt(number)
            If Filter = 1073741824 AndAlso n >= 1 AndAlso n <= 6 * Bodies().Count Then
                PickedFaces.AddItem(Bodies()((n - 1) \ 6).Faces.Item((n - 1) Mod 6 + 1))
            ElseIf Filter = 4096 AndAlso n >= 1 AndAlso n <= Bodies().Count Then
                PickedBodies.AddItem(Bodies()(n - 1))
            End If
        Next
        Return 0
    End Function

    ''' <summary>Only takes the highlight away; the picked lists stay.</summary>
    Public Sub ClearSelection()
    End Sub
End Class

''' <summary>A 1-based list of host objects.</summary>
Public Class VISIList
    Private ReadOnly Items As New List(Of Object)

    Public Sub Init(ByVal Size As Integer, ByVal ListType As Integer)
        Items.Clear()
    End Sub

    Public Sub AddItem(ByVal Item As Object)
        Items.Add(Item)
    End Sub

    Public Function Item(ByVal Index As Integer) As Object
        Return Items(Index - 1)
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return Items.Count
        End Get
    End Property
End Class

Public Class VISIAttribute
    Public ColorIndex As Integer

    Public Sub Init(ByVal ElementType As Integer)
        ColorIndex = 0
    End Sub
End Class

Public Class VISIFace
    Public ColorIndex As Integer
    Public Body As VISIBody
End Class

Public Class VISIBody
    Private ReadOnly Id As Integer
    Private ColorIndex As Integer
    Friend ReadOnly BodyType As Integer
    Friend ReadOnly Corners() As VISIPoint
    Public ReadOnly Faces As New VISIList
    Public Attribute As New VISIAttribute

    Public Sub New()
    End Sub

    Friend Sub New(ByVal Id As Integer, ByVal BodyType As Integer, ByVal Min As VISIPoint, ByVal Max As VISIPoint)
        Me.Id = Id
        Me.BodyType = BodyType
        Corners = {Min, Max}
        For i = 1 To 6
            Faces.AddItem(New VISIFace With {.Body = Me})
        Next
    End Sub

    Public Sub GetBodyID(ByRef BodyId As Integer)
        BodyId = Id
    End Sub

    ''' <summary>Reads the body's attribute into Attribute.</summary>
    Public Sub GetAttrib()
        Attribute = New VISIAttribute With {.ColorIndex = ColorIndex}
    End Sub

    ''' <summary>Writes Attribute back and reports the body's colour and each face's colour.</summary>
    Public Sub UpdateAttribute()
        ColorIndex = Attribute.ColorIndex
        Dim colours As New List(Of String)
        For i = 1 To Faces.Count
            colours.Add(CStr(Faces.Item(i).ColorIndex))
        Next
        Console.WriteLine("body " & Id & " colour " & ColorIndex & " faces " & String.Join(" ", colours))
    End Sub
End Class

''' <summary>The part's database: appended elements get the keys 1, 2, ...</summary>
Public Class VISIDatabase
    Public WorkElement As VISIElement
    Public WorkAttribute As VISIAttribute
    Public WorkDBKey As Integer
    Public LastError As Integer

    Public Sub AppendElement()
        If WorkElement Is Nothing Then
            LastError = 202 ' VDB_MISSWORKELEMENT
            Return
        End If
        Elements.Add(WorkElement)
        WorkDBKey = Elements.Count
        LastError = 0
    End Sub

    Public Sub Draw()
        Console.WriteLine("draw element " & WorkDBKey & " type " & WorkElement.Type)
    End Sub
End Class

''' <summary>
''' Assembly fields: each writer reports the body, its own body type and the field it was given.
''' </summary>
Public Class VISIAssemblyManager
    Public Sub GetTypeBySolidEntity1(ByVal BodyId As Integer, ByRef BodyType As Integer)
        BodyType = Bodies()(BodyId - 1).BodyType
    End Sub

    Private Sub Put(ByVal Writer As String, ByVal BodyId As Integer, ByVal Field As Object, ByVal Value As String)
        Console.WriteLine("body " & BodyId & " " & Writer & " field " & CStr(Field) & " = " & Value)
    End Sub

    Public Sub PutValueByEntityElectrode1(ByVal BodyId As Integer, ByVal Field As Integer, ByVal Value As String, ByVal Instance As Integer)
        Put("electrode", BodyId, Field, Value)
    End Sub

    Public Sub PutValueByEntityHolder1(ByVal BodyId As Integer, ByVal Field As Integer, ByVal Value As String, ByVal Instance As Integer)
        Put("holder", BodyId, Field, Value)
    End Sub

    Public Sub PutValueByEntityMould1(ByVal BodyId As Integer, ByVal Field As Integer, ByVal Value As String, ByVal Instance As Integer)
        Put("mould", BodyId, Field, Value)
    End Sub

    Public Sub PutValueByEntityProgress1(ByVal BodyId As Integer, ByVal Field As Integer, ByVal Value As String, ByVal Instance As Integer)
        Put("progress", BodyId, Field, Value)
    End Sub

    Public Sub PutValueByEntityOther1(ByVal BodyId As Integer, ByVal Field As Integer, ByVal Value As String, ByVal Instance As Integer)
        Put("other", BodyId, Field, Value)
    End Sub

    Public Sub PutValueByEntityElectrode2(ByVal BodyId As Integer, ByVal Field As String, ByVal Value As String, ByVal Instance As Integer)
        Put("electrode", BodyId, Field, Value)
    End Sub

    Public Sub PutValueByEntityHolder2(ByVal BodyId As Integer, ByVal Field As String, ByVal Value As String, ByVal Instance As Integer)
        Put("holder", BodyId, Field, Value)
    End Sub

    Public Sub PutValueByEntityMould2(ByVal BodyId As Integer, ByVal Field As String, ByVal Value As String, ByVal Instance As Integer)
        Put("mould", BodyId, Field, Value)
    End Sub

    Public Sub PutValueByEntityProgress2(ByVal BodyId As Integer, ByVal Field As String, ByVal Value As String, ByVal Instance As Integer)
        Put("progress", BodyId, Field, Value)
    End Sub

    Public Sub PutValueByEntityOther2(ByVal BodyId As Integer, ByVal Field As String, ByVal Value As String, ByVal Instance As Integer)
        Put("other", BodyId, Field, Value)
    End Sub
End Class

Public Class VISISolidFactory
End Class
