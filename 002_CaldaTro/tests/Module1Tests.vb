''' <summary>
''' Runs the add-on's module functions against the test host. Each test instance first writes the
''' five-body part and points VISI_PART at it. Calls then run with picks fed on standard input, and
''' the lines the host writes to standard output are compared. The start test instead launches the
''' built App.exe under mono and reads its standard error. That shows the window being raised and
''' the process still running after two seconds.
''' </summary>
Public Class Module1Tests
    Public Sub New()
        OpenPart()
    End Sub

    <Fact>
    Public Sub StartOpensTheWindowAndKeepsItOpen()
        Dim start As New ProcessStartInfo("mono", "App.exe")
        start.UseShellExecute = False
        ' The app is started from the src build output that matches the tests' own bin folder.
        start.WorkingDirectory = Environment.CurrentDirectory.Replace("/tests/bin/", "/src/bin/")
        start.RedirectStandardError = True
        Using app = Process.Start(start)
            Dim raised = app.StandardError.ReadLine()
            ' Mono's X11 driver now and then warns of the X locale before the window is raised.
            If raised = "Could not set X locale modifiers" Then raised = app.StandardError.ReadLine()
            ' WaitForExit returns False while the app is still running after two seconds, so open
            ' is True exactly when the window stayed up.
            Dim open = Not app.WaitForExit(2000)
            ' The app is killed so that it does not outlive the test.
            If open Then app.Kill()
            Assert.StartsWith("user32 stand-in: SetWindowPos(", raised)
            Assert.True(open)
        End Using
    End Sub

    <Fact>
    Public Sub PickedFacesGetThePaletteIndexOfTheColour()
        ' Picks 1 and 2 are read from standard input. In both expected lines, red's palette index
        ' 1 shows on the first two faces of body 1, while its body colour stays 0.
        Dim lines = Run("1 2", Sub() AttachColorFace(GetColorIndex(255, 0, 0)))
        Assert.Equal({"Wähle Fläche(n)", "body 1 colour 0 faces 1 1 0 0 0 0", "body 1 colour 0 faces 1 1 0 0 0 0"}, lines)
    End Sub

    <Fact>
    Public Sub PickedBodiesGetThePaletteIndexOfTheColour()
        ' Blue gives palette index 3. It becomes the body colour of bodies 2 and 3, and their
        ' faces stay 0.
        Dim lines = Run("2 3", Sub() AttachColorBody(GetColorIndex(0, 0, 255)))
        Assert.Equal({"Wähle Körper", "body 2 colour 3 faces 0 0 0 0 0 0", "body 3 colour 3 faces 0 0 0 0 0 0"}, lines)
    End Sub

    <Fact>
    Public Sub AColourNotInThePaletteHasNoIndex()
        Assert.Equal(-1, GetColorIndex(255, 128, 64))
        ' The colour 192,192,192 is in the palette at index 15.
        Assert.Equal(15, GetColorIndex(192, 192, 192))
    End Sub

    <Fact>
    Public Sub ChangeBodyFacesColourColoursEveryFace()
        Dim body = PickedBody(4)
        ' Both copies of ChangeBodyFacesColour, in Module1 and in modVisiFunctions, are checked:
        ' each sets all six faces and leaves the body colour at 0.
        CaldaTro.Module1.ChangeBodyFacesColour(body, 5)
        Assert.Equal({"body 4 colour 0 faces 5 5 5 5 5 5"}, Run("", Sub() body.UpdateAttribute()))
        modVisiFunctions.ChangeBodyFacesColour(body, 6)
        Assert.Equal({"body 4 colour 0 faces 6 6 6 6 6 6"}, Run("", Sub() body.UpdateAttribute()))
    End Sub

    <Fact>
    Public Sub GetLayerIndexCreatesANewLayerOnce()
        Dim index = GetLayerIndex("Elektroden")
        ' Asking again for the same name gives the same index, while a different name gives
        ' another one.
        Assert.Equal(index, GetLayerIndex("Elektroden"))
        Assert.NotEqual(index, GetLayerIndex("Kontur"))
    End Sub

    <Fact>
    Public Sub DrawElementAppendsDrawsAndHandsBackTheKey()
        Dim key As Integer
        Dim drawn As Boolean
        ' DrawElement hands back the key, and the host's draw line carries the same key.
        Dim lines = Run("", Sub() drawn = DrawElement(New VISIElement With {.Type = 1, .Data = Point(1, 2, 3)}, key))
        Assert.True(drawn)
        Assert.Equal({"draw element " & key & " type 1"}, lines)
    End Sub

    <Fact>
    Public Sub FieldsReachTheWriterOfTheBodysType()
        ' The field enum is an embedded interop type of the add-on, so the call goes by reflection.
        Dim putSystem = GetType(Form1).Assembly.GetType("CaldaTro.modVisiFunctions").GetMethod("PutSystemValue")
        ' The second parameter is passed ByRef, so GetElementType yields the enum type itself.
        Dim field = putSystem.GetParameters()(1).ParameterType.GetElementType()
        Dim lines As New List(Of String)
        For number = 1 To 5
            ' Bodies 1 to 5 have the types Host writes into the part. Each expected line names the
            ' writer for that body's type: mould, electrode, holder, progress or other.
            Dim body = PickedBody(number)
            lines.AddRange(Run("", Sub() putSystem.Invoke(Nothing, {body, [Enum].ToObject(field, 38), "1.2343"})))
            lines.AddRange(Run("", Sub() PutUserValue(body, "Bearbeiter", "Ko")))
        Next
        Assert.Equal({"body 1 mould field 38 = 1.2343", "body 1 mould field Bearbeiter = Ko",
                      "body 2 electrode field 38 = 1.2343", "body 2 electrode field Bearbeiter = Ko",
                      "body 3 holder field 38 = 1.2343", "body 3 holder field Bearbeiter = Ko",
                      "body 4 progress field 38 = 1.2343", "body 4 progress field Bearbeiter = Ko",
                      "body 5 other field 38 = 1.2343", "body 5 other field Bearbeiter = Ko"}, lines)
    End Sub
End Class
