<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The part the host stand-in opens for these tests, and a run of project code with picks typed
''' on standard input and what it writes on standard output caught.
''' </summary>
Module Host
    ''' <summary>Body 1 a mould, 2 an electrode, 3 a holder, 4 a progress body, 5 another.</summary>
    Sub OpenPart()
        Dim part = Path.Combine(Path.GetTempPath(), "caldatro-test-part.txt")
        File.WriteAllLines(part, {"512 0 0 0 10 20 30", "2048 0 0 0 1 1 1", "4096 0 0 0 1 1 1", "1024 0 0 0 1 1 1", "256 0 0 0 1 1 1"})
        Environment.SetEnvironmentVariable("VISI_PART", part)
    End Sub

    Function Run(ByVal picks As String, ByVal action As Action) As String()
        Dim output As New StringWriter
        Dim oldIn = Console.In, oldOut = Console.Out
        Console.SetIn(New StringReader(picks & vbLf))
        Console.SetOut(output)
        Try
            action()
        Finally
            Console.SetIn(oldIn)
            Console.SetOut(oldOut)
        End Try
        Return output.ToString().Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Function PickedBody(ByVal number As Integer) As VISIBody
        Dim pick As New VISIPick With {.Filter = 4096}
        Run(CStr(number), Sub() pick.Pick())
        Return pick.PickedBodies.Item(1)
    End Function

    Function Point(ByVal x As Double, ByVal y As Double, ByVal z As Double) As VISIPoint
        Point = New VISIPoint
        Point.Put(x, y, z)
    End Function

    Function Segment(ByVal a As VISIPoint, ByVal b As VISIPoint) As VISIElement
        Return New VISIElement With {.Type = 2, .Data = New VISISegment With {.StartPoint = a, .EndPoint = b}}
    End Function
End Module
