' Tracks a knight's tour on an 8×8 board: a grid of visited flags plus the knight's square packed
' into one integer. isGeldigePlaats checks a target square. verplaatsPaard moves the knight but
' leaves the flags alone, so a caller moves first and then sets Bezocht. The two completion checks
' read the flags, and Schrijven and Lezen save and restore both fields as text.
Imports System.IO

Public Class SpelBord

    ''' <summary>
    ''' Indexed (row, column), each 0 to 7; True means visited, including the starting square.
    ''' </summary>
    Private bord(7, 7) As Boolean
    ''' <summary>
    ''' Packed as row * 10 + column, so row 3, column 5 is 35; decoding with \ 10 and Mod 10 works
    ''' because columns stay single digits.
    ''' </summary>
    Private lokatiepaard As Integer

    Public Sub New()
        For a As Integer = 0 To 7
            For b As Integer = 0 To 7
                bord(a, b) = False
            Next
        Next
        ' Row 0, column 4 packs to 4.
        lokatiepaard = 4
        bord(0, 4) = True
    End Sub

    ''' <summary>
    ''' Default property, so board(r, c) reads or writes a flag directly; it has no range check, so
    ''' indexes outside 0..7 throw.
    ''' </summary>
    Default Public Property Bezocht(ByVal rij As Integer, ByVal kolom As Integer) As Boolean
        Get
            Return bord(rij, kolom)
        End Get
        Set(ByVal Value As Boolean)
            bord(rij, kolom) = Value
        End Set
    End Property

    Public ReadOnly Property rijlocatie() As Integer
        Get
            Return lokatiepaard \ 10
        End Get
    End Property

    Public ReadOnly Property kolomlocatie() As Integer
        Get
            Return lokatiepaard Mod 10
        End Get
    End Property

    ''' <summary>
    ''' True only for an on-board, unvisited square one knight move away; with the knight at 4 (row
    ''' 0, column 4), (2, 5) passes and (1, 4) fails.
    ''' </summary>
    Public Function isGeldigePlaats(ByVal nieuwerij As Integer, ByVal nieuwekolom As Integer) As Boolean

        ' AndAlso short-circuits, so the array is only indexed once both coordinates are known to
        ' be in range.
        If nieuwerij >= 0 AndAlso nieuwerij <= 7 AndAlso nieuwekolom >= 0 AndAlso nieuwekolom <= 7 AndAlso bord(nieuwerij, nieuwekolom) = False Then
            Dim vorigerij As Integer
            Dim vorigekolom As Integer
            vorigerij = lokatiepaard \ 10  'locatie terug opsplitsen in rij og kolom
            vorigekolom = lokatiepaard Mod 10

            If nieuwerij = vorigerij + 2 AndAlso nieuwekolom = vorigekolom + 1 Then Return True
            If nieuwerij = vorigerij + 2 AndAlso nieuwekolom = vorigekolom - 1 Then Return True

            If nieuwerij = vorigerij - 2 AndAlso nieuwekolom = vorigekolom + 1 Then Return True
            If nieuwerij = vorigerij - 2 AndAlso nieuwekolom = vorigekolom - 1 Then Return True

            If nieuwerij = vorigerij - 1 AndAlso nieuwekolom = vorigekolom + 2 Then Return True
            If nieuwerij = vorigerij - 1 AndAlso nieuwekolom = vorigekolom - 2 Then Return True

            If nieuwerij = vorigerij + 1 AndAlso nieuwekolom = vorigekolom + 2 Then Return True
            If nieuwerij = vorigerij + 1 AndAlso nieuwekolom = vorigekolom - 2 Then Return True

            Return False 'geen enkele van de vorige waren True, zet valse waarde
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Invalid targets are ignored without notice.
    ''' </summary>
    Public Sub verplaatsPaard(ByVal nieuwerij As Integer, ByVal nieuwekolom As Integer)
        If isGeldigePlaats(nieuwerij, nieuwekolom) Then
            lokatiepaard = nieuwerij * 10 + nieuwekolom
        End If
    End Sub

    ''' <summary>
    ''' Counts complete rows from row 0 and stops at the first incomplete one, so True means all 64
    ''' squares are visited.
    ''' </summary>
    Public Function isBordCompleet() As Boolean
        Dim aantal_rijen As Integer = 0
        While aantal_rijen < 8 AndAlso isRijCompleet(aantal_rijen)
            aantal_rijen += 1
        End While
        If aantal_rijen = 8 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Counts leading True cells; a row counts only when all 8 are True.
    ''' </summary>
    Private Function isRijCompleet(ByVal rij As Integer) As Boolean
        Dim aantal_vakjes As Integer = 0
        While aantal_vakjes < 8 AndAlso bord(rij, aantal_vakjes) = True
            aantal_vakjes += 1
        End While
        If aantal_vakjes = 8 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Off-board offsets fail the range check, so from 4 only (2, 3), (2, 5), (1, 2) and (1, 6) can
    ''' succeed.
    ''' </summary>
    Public Function kanPaardVerplaatstWorden() As Boolean
        Dim vorigerij As Integer = lokatiepaard \ 10
        Dim vorigekolom As Integer = lokatiepaard Mod 10
        If isGeldigePlaats(vorigerij + 2, vorigekolom + 1) OrElse isGeldigePlaats(vorigerij + 2, vorigekolom - 1) OrElse _
           isGeldigePlaats(vorigerij - 2, vorigekolom + 1) OrElse isGeldigePlaats(vorigerij - 2, vorigekolom - 1) OrElse _
           isGeldigePlaats(vorigerij - 1, vorigekolom + 2) OrElse isGeldigePlaats(vorigerij - 1, vorigekolom - 2) OrElse _
           isGeldigePlaats(vorigerij + 1, vorigekolom + 2) OrElse isGeldigePlaats(vorigerij + 1, vorigekolom - 2) Then
            Return True
        Else
            Return False
        End If
    End Function

#Region "Schrijven/Lezen"
    ''' <summary>
    ''' Restores the same state as the constructor.
    ''' </summary>
    Public Sub reset()
        For a As Integer = 0 To 7
            For b As Integer = 0 To 7
                bord(a, b) = False
            Next
        Next
        lokatiepaard = 4
        bord(0, 4) = True
    End Sub

    ''' <summary>
    ''' Format: first line the packed position, then 64 lines of True or False in row-major order,
    ''' row 0 first.
    ''' </summary>
    Public Sub Schrijven(ByVal padnaam As String)
        Try
            Dim schrijver As StreamWriter = New StreamWriter(padnaam)
            schrijver.WriteLine(Convert.ToString(lokatiepaard))
            Dim a, b As Integer
            For a = 0 To 7
                For b = 0 To 7
                    schrijver.WriteLine(Convert.ToString(bord(a, b)))
                Next
            Next
            schrijver.Close()
        Catch e As Exception
            Throw e
        End Try
    End Sub

    ''' <summary>
    ''' Reads in the same order as Schrijven and overwrites fields as it goes, so a failure partway
    ''' leaves a partly loaded board.
    ''' </summary>
    Public Sub Lezen(ByVal padnaam As String)
        Try
            Using lezer As StreamReader = New StreamReader(padnaam)
                lokatiepaard = Convert.ToInt32(lezer.ReadLine())
                Dim a, b As Integer
                For a = 0 To 7
                    For b = 0 To 7
                        bord(a, b) = Convert.ToBoolean(lezer.ReadLine())
                    Next
                Next
            End Using
        Catch e As Exception
            Throw e
        End Try
    End Sub
#End Region

End Class
