''' <summary>
''' Shows the board as 8 by 8 labels and turns drag and drop into SpelBord moves.
''' </summary>
Public Class Spelbord_GUI
    Private lblbord(,) As MyLabel
    Private schaakbord As SpelBord


    Public Sub New()
        MyBase.New()
        'Call required by the Windows Form Designer.
        InitializeComponent()

        'setup table layout panel
        tp.SuspendLayout()
        tp.ClientSize = New Size(320, 320)
        tp.Location = New Point(40, 40)
        tp.AutoSize = False

        'create the cells of the grid
        ReDim lblbord(7, 7)
        schaakbord = New SpelBord

        For a As Integer = 0 To 7
            ' Replaces the designer's mixed styles with fixed 40 pixel cells. This indexing needs
            ' the eight styles the designer already added.
            tp.RowStyles(a) = New RowStyle(SizeType.Absolute, 40)
            tp.ColumnStyles(a) = New ColumnStyle(SizeType.Absolute, 40)
            For b As Integer = 0 To 7
                lblbord(a, b) = New MyLabel(a, b)

                lblbord(a, b).AllowDrop = True
                lblbord(a, b).Text = ""
                lblbord(a, b).Size = New Size(40, 40)
                lblbord(a, b).TextAlign = ContentAlignment.MiddleCenter
                lblbord(a, b).Font = New Font("Arial", 16, FontStyle.Bold)
                lblbord(a, b).BorderStyle = BorderStyle.FixedSingle
                lblbord(a, b).Margin = New Padding(0)
                lblbord(a, b).Dock = DockStyle.Fill

                AddHandler lblbord(a, b).MouseMove, AddressOf Mouse_Move
                AddHandler lblbord(a, b).DragEnter, AddressOf Drag_Enter
                AddHandler lblbord(a, b).DragDrop, AddressOf Drag_Drop

                If ((a + b) Mod 2) = 0 Then
                    lblbord(a, b).BackColor = Color.Khaki
                Else
                    lblbord(a, b).BackColor = Color.Crimson
                End If

                ' Controls.Add takes the column before the row, so b comes first here.
                tp.Controls.Add(lblbord(a, b), b, a)
            Next
        Next
        tp.ResumeLayout()


        'setup Spelbord_GUI
        BackColor = Color.White
        ClientSize = New Size(400, 400)
        ' The window can't be shrunk below its starting 400 by 400 client size.
        MinimumSize = Size

        lblbord(schaakbord.rijlocatie, schaakbord.kolomlocatie).Image = My.Resources.knight

    End Sub

    ''' <summary>
    ''' Each cell is a tenth of the shorter client side, so the board is eight cells wide with a
    ''' one-cell margin. A 400 by 500 client gives 40 pixel cells, a 320 board and a location of
    ''' (40, 90).
    ''' </summary>
    Private Sub Spelbord_GUI_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim a, c, d As Integer
        Dim minval As Integer
        minval = Math.Min(ClientSize.Width, ClientSize.Height)
        a = minval \ 10

        tp.SuspendLayout()
        tp.ClientSize = New Size(8 * a, 8 * a)


        tp.Location = New Point((ClientSize.Width - tp.ClientSize.Width) \ 2, (ClientSize.Height - tp.ClientSize.Height) \ 2)

        For c = 0 To 7
            For d = 0 To 7
                tp.RowStyles(c) = New RowStyle(SizeType.Absolute, a)
                tp.ColumnStyles(c) = New ColumnStyle(SizeType.Absolute, a)
            Next
        Next
        tp.ResumeLayout()

    End Sub

    Private Sub Mouse_Move(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim ml As MyLabel
        ml = CType(sender, MyLabel)
        'check if mouse position is not over this label but directly on the border of a cell otherwise drop will not occur downside: drag and drop ignores all labels in the cell
        If e.Button = MouseButtons.Left AndAlso (e.X < 0 OrElse e.Y < 0 OrElse e.X > ml.Width OrElse e.Y > ml.Height) Then
            'if label content is not empty start drag and drop
            If ml.Image IsNot Nothing Then
                Dim labelPositie As New Point(ml.X, ml.Y)
                ' Drag_Drop clears this square and checks the end of the game once it accepts a
                ' square: Mono may still handle the drop after DoDragDrop has returned.
                DoDragDrop(labelPositie, DragDropEffects.Move)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any move drag is accepted here. Whether the square is legal is decided only on drop.
    ''' </summary>
    Private Sub Drag_Enter(ByVal sender As Object, ByVal drgevent As DragEventArgs)
        'ByWal drgevent is de toegelaten effecten
        If drgevent.Data IsNot Nothing AndAlso drgevent.AllowedEffect = DragDropEffects.Move Then
            drgevent.Effect = DragDropEffects.Move
        Else
            drgevent.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Drag_Drop(ByVal sender As Object, ByVal drgevent As DragEventArgs)
        Dim ml As MyLabel
        ml = CType(sender, MyLabel)

        ' The knight must move before its square is marked visited, because isGeldigePlaats
        ' refuses visited squares. On rejection the source label keeps the knight.
        If drgevent.Effect = DragDropEffects.Move AndAlso schaakbord.isGeldigePlaats(ml.X, ml.Y) Then
            'verplaats het paard
            schaakbord.verplaatsPaard(ml.X, ml.Y)
            'verwijder label om zo zeker te zijn dat het paard niet twee keer op het bord voorkomt
            schaakbord.Bezocht(ml.X, ml.Y) = True
            ml.Image = My.Resources.knight

            Dim labelPositie As Point = CType(drgevent.Data.GetData(GetType(Point)), Point)
            Dim vorigelabel As MyLabel = lblbord(labelPositie.X, labelPositie.Y)
            'sleep de inhoud
            vorigelabel.AllowDrop = False
            vorigelabel.Text = "X"
            vorigelabel.Image = Nothing

            'check of het probleem gevonden is
            If schaakbord.isBordCompleet Then
                ' Disposing the main form ends the application.
                If MessageBox.Show("Proficiat, u hebt de puzzel opgelost!", "Proficiat", MessageBoxButtons.OK, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                    Me.Dispose()
                End If
            Else
                'Peiling maken om te controleren of we nog een plaatsje hebben waar we naartoe kunnen verplaatsen
                If schaakbord.kanPaardVerplaatstWorden() = False Then
                    If MessageBox.Show("Je kan geen richting meer uit!", "Afgelopen", MessageBoxButtons.OK, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                        Me.Dispose()
                    End If
                End If
            End If
        Else
            drgevent.Effect = DragDropEffects.None
        End If
    End Sub

End Class
