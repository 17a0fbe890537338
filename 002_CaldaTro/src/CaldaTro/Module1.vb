Imports System.Runtime.InteropServices
Imports VISICAD

Namespace CaldaTro
''' <summary>
''' The automation objects are created once, when the module is first used, and shared by every
''' helper in it.
''' </summary>
Module Module1
    Public form_status As Boolean
    Dim VisiApp As New VisiCad.VISIApplication
    Dim VisiSF As New VisiCad.VISISolidFactory
    Dim VisiGeo As New VisiCad.VISIGeo
    Dim VisiDB As New VisiCad.VISIDatabase
    Dim VisiAM As New VisiCad.VISIAssemblyManager
    Public PathToHasco As String
    Public Language As String
    Public rgb_color() As Integer

    Public Sub main()
        Dim MyForm As New Form1
        MyForm.Show()
        ShowForm(MyForm)
        Application.Run(MyForm)
    End Sub

    ''' <summary>
    ''' Returns the palette index whose colour equals the given red, green and blue exactly, or -1
    ''' when there is no exact match or the interface reports an error.
    ''' </summary>
    Public Function GetColorIndex(ByVal colorR As Integer, ByVal colorG As Integer, ByVal colorB As Integer) As Integer
        Dim colorIndex As Long = 0
        Dim VisiColor_int1 As Long
        Dim VisiColor_int2 As Long
        Dim VisiColor_int3 As Long
        Dim VisiColor_long As Long

        ' Farbindex zur RGB-Farbe suchen
        VisiApp.GetVisiColor(colorR, colorG, colorB, colorIndex)

        ' Farbe am gefundenen Farbindex auslesen
        VisiColor_long = VisiApp.GetPaletteRGBColor(colorIndex + 1)
        ' The palette colour is read at colorIndex + 1, so the index returned is one below the
        ' position compared. The colour comes packed with red in the low byte, green next and blue
        ' above it: 4227327 splits into 255, 128 and 64.
        VisiColor_int1 = VisiColor_long Mod 256
        VisiColor_int2 = (VisiColor_long \ 256) Mod 256
        VisiColor_int3 = (VisiColor_long \ 256 \ 256) Mod 256

        ' Vergleichswert aufgrund geglaetteten RGB
        If VisiColor_int1 = colorR And VisiColor_int2 = colorG And VisiColor_int3 = colorB Then
            colorIndex = colorIndex
        Else
            ' The index is kept only when all three channels agree exactly. A nearby palette
            ' colour alone gives -1.
            colorIndex = -1
        End If

        ' An interface error overrides any match, so -1 stands for both no match and failure.
        If VisiApp.LastError = 0 Then
            GetColorIndex = colorIndex
        Else
            GetColorIndex = -1 ' in ganz alter VisiCAD-Version noch nicht verfuegbar
        End If

    End Function
    ''' <summary>
    ''' Lets the user pick faces and gives each one the index. It then refreshes the attributes of
    ''' every body that owns a picked face. Returns False when that fails.
    ''' </summary>
    Function AttachColorFace(ByVal colorIndex As Integer) As Boolean

        ' Dieses Makro veraendert die Farbe der Flaechen

        Dim ModError As Short
        Dim Pick As New VisiCad.VISIPick
        Dim i As Integer

        Pick.MoreElements = True         ' Minimum-Selection ausschalten
        Pick.Filter = SEARCH_FACE
        Pick.Message = "Wähle Fläche(n)"
        ' Ende des Abpruf-Teils

        ModError = Pick.Pick
        If ModError = 0 Then Pick.ClearSelection

        ' ============================================
        ' Reaktion des Makros auf eine Mausentscheidung
        ' ============================================
        Pick.ClearSelection
        Dim Faces As New VisiCad.VISIList
        Dim Face As New VisiCad.VISIFace
        Dim Body As New VisiCad.VISIBody
        Faces = Pick.PickedFaces    ' Flächen der Selektion
        ' Any exception ends the loops and gives False. Faces coloured before it keep the new
        ' index.
        Try
            ' The list is indexed from 1, so an empty selection skips both loops.
            For i = 1 To Faces.Count
                Face = Faces.Item(i)
                Face.ColorIndex = colorIndex
            Next

            ' Attributes übernehmen
            For i = 1 To Faces.Count
                Face = Faces.Item(i)
                Body = Face.Body
                Body.GetAttrib
                Body.UpdateAttribute
            Next
            AttachColorFace = True

        Catch ex As System.Exception
        End Try

    End Function
    ''' <summary>
    ''' Lets the user pick bodies and sets the colour on each body's attribute rather than on its
    ''' faces. Returns False when that fails.
    ''' </summary>
    Function AttachColorBody(ByVal colorIndex As Integer) As Boolean

        ' Dieses Makro veraendert die Farbe der Körper

        Dim ModError As Short
        Dim Pick As New VISIPick
        Dim i As Integer

        Pick.MoreElements = True         ' Minimum-Selection ausschalten
        Pick.Filter = SEARCH_SOLID
        Pick.Message = "Wähle Körper"
        ModError = Pick.Pick
        If ModError = 0 Then Pick.ClearSelection

        ' ============================================
        ' Reaktion des Makros auf eine Mausentscheidung
        ' ============================================
        Pick.ClearSelection
        Dim Bodies As New VisiCad.VISIList
        Dim Body As New VisiCad.VISIBody

        ' Körper der Selektion
        Bodies = Pick.PickedBodies
        Try
            For i = 1 To Bodies.Count
                Body = Bodies.Item(i)
                Body.GetAttrib
                ' GetAttrib comes before the attribute is changed and UpdateAttribute after it.
                ' Keep this order.
                Body.Attribute.ColorIndex = colorIndex
                Body.UpdateAttribute
            Next
            AttachColorBody = True

        Catch ex As System.Exception
        End Try

    End Function
    ''' <summary>
    ''' Gives every face of the body the same index. A body without faces is left unchanged.
    ''' </summary>
    Public Sub ChangeBodyFacesColour(ByRef Body As VisiCad.VISIBody, ByRef ColourIndex As System.Int16)

        Dim i As Integer
        Dim Face As VisiCad.VISIFace

        'Alle Flächen vom Körper holen und ihnen die Farbe zuweisen
        For i = 1 To Body.Faces.Count
            Face = Body.Faces.Item(i)
            Face.ColorIndex = ColourIndex
        Next i
    End Sub
End Module
End Namespace
