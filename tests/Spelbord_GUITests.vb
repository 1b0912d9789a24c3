''' <summary>
''' The form as the program starts it. Needs a display (Xvfb where there is no screen).
''' </summary>
Public Class Spelbord_GUITests

    Private Shared Function Vakje(ByVal gui As Spelbord_GUI, ByVal rij As Integer, ByVal kolom As Integer) As MyLabel
        Return CType(CType(gui.Controls(0), TableLayoutPanel).GetControlFromPosition(kolom, rij), MyLabel)
    End Function

    ''' <summary>
    ''' Drops a drag that carries the old square on a label, through the label's DragDrop event.
    ''' </summary>
    Private Shared Sub LaatLos(ByVal van As Point, ByVal doel As MyLabel)
        Dim args As New DragEventArgs(New DataObject(van), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(doel, New Object() {args})
    End Sub

    <Fact>
    Public Sub Start_PaardOpRij0Kolom4()
        Using gui As New Spelbord_GUI()
            Assert.Equal("Schaakbord", gui.Text)
            For a As Integer = 0 To 7
                For b As Integer = 0 To 7
                    Assert.Equal(a = 0 AndAlso b = 4, Vakje(gui, a, b).Image IsNot Nothing)
                    Assert.Equal(If((a + b) Mod 2 = 0, Color.Khaki, Color.Crimson), Vakje(gui, a, b).BackColor)
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Resize_SchaaltEnCentreertHetBord()
        Using gui As New Spelbord_GUI()
            gui.ClientSize = New Size(600, 700)
            Dim tp As Control = gui.Controls(0)
            Assert.Equal(New Size(480, 480), tp.ClientSize)
            Assert.Equal(New Point(60, 110), tp.Location)
            Assert.Equal(60, Vakje(gui, 3, 3).Height)
            Assert.Equal(29.0F, Vakje(gui, 3, 3).Font.Size) ' half the 58 pixels inside the border
        End Using
    End Sub

    <Fact>
    Public Sub LaatLos_VerplaatstHetPaardAlleenNaarEenGeldigVakje()
        Using gui As New Spelbord_GUI()
            LaatLos(New Point(0, 4), Vakje(gui, 2, 4))
            Assert.NotNull(Vakje(gui, 0, 4).Image)
            Assert.Null(Vakje(gui, 2, 4).Image)

            LaatLos(New Point(0, 4), Vakje(gui, 2, 3))
            Assert.NotNull(Vakje(gui, 2, 3).Image)
            Assert.Null(Vakje(gui, 0, 4).Image)
            Assert.Equal("X", Vakje(gui, 0, 4).Text)
            Assert.False(Vakje(gui, 0, 4).AllowDrop)

            ' The model moved too: a knight's move from (0, 4) that is none from (2, 3) is refused.
            LaatLos(New Point(2, 3), Vakje(gui, 2, 5))
            Assert.Null(Vakje(gui, 2, 5).Image)
            Assert.NotNull(Vakje(gui, 2, 3).Image)
        End Using
    End Sub

End Class
