''' <summary>
''' The rules, saving and loading, and reset of SpelBord, as the form and a caller use them.
''' </summary>
Public Class SpelBordTests

    <Fact>
    Public Sub isGeldigePlaats_AlleenEenSprongNaarEenOnbezochtVakjeOpHetBord()
        ' A new board puts the knight on row 0, column 4, so (2, 3) is a knight's move: two rows
        ' down and one column left.
        Dim bord As New SpelBord()
        Assert.True(bord.isGeldigePlaats(2, 3))
        Assert.False(bord.isGeldigePlaats(2, 4))  ' no knight's move
        Assert.False(bord.isGeldigePlaats(-2, 3)) ' a knight's move off the board
        bord(2, 3) = True
        Assert.False(bord.isGeldigePlaats(2, 3))  ' visited

        ' An invalid target is refused, so the knight stays on its start square (0, 4).
        bord.verplaatsPaard(2, 4)
        Assert.Equal(0, bord.rijlocatie)
        Assert.Equal(4, bord.kolomlocatie)
    End Sub

    <Fact>
    Public Sub EindeVanHetSpel_DoodlopendOfCompleet()
        Dim bord As New SpelBord()
        ' These four squares are every knight's move from (0, 4) that stays on the board, so once
        ' all four are visited no move is left.
        bord(1, 2) = True
        bord(1, 6) = True
        bord(2, 3) = True
        Assert.True(bord.kanPaardVerplaatstWorden())
        bord(2, 5) = True
        Assert.False(bord.kanPaardVerplaatstWorden())

        For a As Integer = 0 To 7
            For b As Integer = 0 To 7
                ' The check runs before each square is set, so the last false result comes with 63
                ' of the 64 squares visited.
                Assert.False(bord.isBordCompleet())
                bord(a, b) = True
            Next
        Next
        Assert.True(bord.isBordCompleet())
    End Sub

    <Fact>
    Public Sub SchrijvenEnLezen_GevenHetzelfdeBordTerug()
        Dim pad As String = Path.GetTempFileName()
        Dim bord As New SpelBord()
        bord.verplaatsPaard(2, 3)
        bord(2, 3) = True
        bord.Schrijven(pad)
        ' The file has one line per square plus one more line.
        Assert.Equal(65, File.ReadAllLines(pad).Length)

        Dim gelezen As New SpelBord()
        gelezen.Lezen(pad)
        Assert.Equal(2, gelezen.rijlocatie)
        Assert.Equal(3, gelezen.kolomlocatie)
        For a As Integer = 0 To 7
            For b As Integer = 0 To 7
                Assert.Equal(bord(a, b), gelezen(a, b))
            Next
        Next

        ' A line that does not parse as a square value makes Lezen throw FormatException.
        File.WriteAllText(pad, "23" & vbLf & "misschien" & vbLf)
        Assert.Throws(Of FormatException)(Sub() gelezen.Lezen(pad))
        File.Delete(pad)
    End Sub

    <Fact>
    Public Sub reset_ZetDeBeginstandTerug()
        Dim bord As New SpelBord()
        bord.verplaatsPaard(2, 3)
        bord(2, 3) = True
        bord.reset()

        ' A fresh board serves as the expected start state, so this test holds whatever that state
        ' is.
        Dim nieuw As New SpelBord()
        Assert.Equal(nieuw.rijlocatie, bord.rijlocatie)
        Assert.Equal(nieuw.kolomlocatie, bord.kolomlocatie)
        For a As Integer = 0 To 7
            For b As Integer = 0 To 7
                Assert.Equal(nieuw(a, b), bord(a, b))
            Next
        Next
    End Sub

End Class
