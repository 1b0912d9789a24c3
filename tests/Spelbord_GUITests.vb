''' <summary>
''' The form as the program starts it. Needs a display (Xvfb where there is no screen).
''' </summary>
Public Class Spelbord_GUITests

    Private Shared Function Vakje(ByVal gui As Spelbord_GUI, ByVal rij As Integer, ByVal kolom As Integer) As MyLabel
        Return CType(CType(gui.Controls(0), TableLayoutPanel).GetControlFromPosition(kolom, rij), MyLabel)
    End Function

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

End Class
