''' <summary>
''' Drives a frmCheckers window through simulated clicks and checks the pieces, selection borders,
''' status label and captures that result. Each test opens its own form, acts through play and
''' click, and closes the form at the end. pieceAt finds pieces by pixel position on a grid of
''' 50-pixel squares. clear edits the form's private thePiece array through reflection, so the game
''' logic and the shown controls still agree. The status texts asserted are the form's Portuguese
''' messages.
''' </summary>
Public Class CheckersTests
    Private Function openForm() As frmCheckers
        Dim f As New frmCheckers
        f.Show()
        Return f
    End Function

    ' raises a real Click on the control, as a mouse click at (x, y) does
    Private Sub click(ByVal ctrl As Control, ByVal x As Integer, ByVal y As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left)
        ' OnClick is protected, so it is reached by reflection; passing MouseEventArgs gives the
        ' handlers a button and a position.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctrl, New Object() {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ' the piece shown on the square (row, col), or Nothing
    Private Function pieceAt(ByVal f As frmCheckers, ByVal row As Integer, ByVal col As Integer) As PictureBox
        For Each pb As PictureBox In f.SplitContainer.Panel2.Controls
            ' Row 5, col 2 sits at Left 100, Top 250.
            If (pb.Left = 50 * col And pb.Top = 50 * row) Then Return pb
        Next
        Return Nothing
    End Function

    ' clicks the piece on (row, col), then the board square (toRow, toCol)
    Private Sub play(ByVal f As frmCheckers, ByVal row As Integer, ByVal col As Integer, ByVal toRow As Integer, ByVal toCol As Integer)
        click(pieceAt(f, row, col), 25, 25)
        ' The click hits the panel at the square's centre, e.g. (4, 3) gives x 175, y 225.
        click(f.SplitContainer.Panel2, 50 * toCol + 25, 50 * toRow + 25)
    End Sub

    ' takes the piece on (row, col) off the board, to set up a position
    Private Sub clear(ByVal f As frmCheckers, ByVal row As Integer, ByVal col As Integer)
        Dim board(,) As PictureBox = CType(GetType(frmCheckers).GetField("thePiece", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), PictureBox(,))
        ' Removing from both the array and the panel keeps the move rules and pieceAt in step.
        f.SplitContainer.Panel2.Controls.Remove(board(row, col))
        board(row, col) = Nothing
    End Sub

    ' white steps, red steps into reach, white jumps it from (4, 3) to (2, 1)
    Private Sub playCapture(ByVal f As frmCheckers)
        play(f, 5, 2, 4, 3)
        play(f, 2, 1, 3, 2)
        ' The landing square (2, 1) is free because red just left it.
        play(f, 4, 3, 2, 1)
    End Sub

    <Fact>
    Public Sub startLaysOutTheBoard()
        Dim f As frmCheckers = openForm()
        Assert.Equal("Preparado", f.lblGameStatus.Text)
        ' Twelve pieces per side, on three rows each.
        Assert.Equal(24, f.SplitContainer.Panel2.Controls.Count)
        For row As Integer = 0 To 7
            For col As Integer = 0 To 7
                Dim pb As PictureBox = pieceAt(f, row, col)
                ' Pieces stand only on squares where row + col is odd. Rows 0 to 2 are red, rows 5
                ' to 7 are white, and rows 3 and 4 start empty.
                If ((row + col) Mod 2 = 1 And (row < 3 Or row > 4)) Then
                    ' (25, 25) is the centre pixel of the 50-pixel image.
                    Dim center As Color = CType(pb.Image, Bitmap).GetPixel(25, 25)
                    Assert.Equal(If(row < 3, Color.Red, Color.White).ToArgb(), center.ToArgb())
                Else
                    Assert.Null(pb)
                End If
            Next
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub clickSelectsAPiece()
        Dim f As frmCheckers = openForm()
        Dim first As PictureBox = pieceAt(f, 5, 0)
        Dim second As PictureBox = pieceAt(f, 5, 2)
        click(first, 25, 25)
        Assert.Equal(BorderStyle.FixedSingle, first.BorderStyle)
        ' A second click on the same piece deselects it.
        click(first, 25, 25)
        Assert.Equal(BorderStyle.None, first.BorderStyle)
        click(first, 25, 25)
        ' Clicking another piece moves the selection to it.
        click(second, 25, 25)
        Assert.Equal(BorderStyle.None, first.BorderStyle)
        Assert.Equal(BorderStyle.FixedSingle, second.BorderStyle)
        ' A right click changes nothing.
        click(first, 25, 25, MouseButtons.Right)
        Assert.Equal(BorderStyle.None, first.BorderStyle)
        Assert.Equal(BorderStyle.FixedSingle, second.BorderStyle)
        f.Close()
    End Sub

    <Fact>
    Public Sub stepPassesTheTurn()
        Dim f As frmCheckers = openForm()
        Dim white As PictureBox = pieceAt(f, 5, 0)
        play(f, 5, 0, 4, 1)
        Assert.Same(white, pieceAt(f, 4, 1))
        Assert.Equal(BorderStyle.None, white.BorderStyle)
        Assert.Equal("Vez do Vermelho", f.lblGameStatus.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub invalidMovesAreRefused()
        Dim f As frmCheckers = openForm()
        ' x 75, y 225 is the empty square (4, 1); with nothing selected the status stays
        ' unchanged.
        click(f.SplitContainer.Panel2, 75, 225)
        Assert.Equal("Preparado", f.lblGameStatus.Text)
        ' Emptying (6, 1) makes the backwards move target a free square, so only its direction is
        ' at fault.
        clear(f, 6, 1)
        ' red out of turn, not diagonal, backwards, too far, over an empty square, over an own piece, right of the board
        Dim moves(,) As Integer = {{2, 1, 3, 0}, {5, 0, 4, 0}, {5, 0, 6, 1}, {7, 0, 4, 3}, {5, 0, 3, 2}, {6, 3, 4, 5}, {5, 6, 4, 8}}
        For m As Integer = 0 To moves.GetUpperBound(0)
            Dim moving As PictureBox = pieceAt(f, moves(m, 0), moves(m, 1))
            ' Blanking the label shows that each refused move sets the message again.
            f.lblGameStatus.Text = ""
            play(f, moves(m, 0), moves(m, 1), moves(m, 2), moves(m, 3))
            Assert.Equal("Jogada inválida", f.lblGameStatus.Text)
            Assert.Same(moving, pieceAt(f, moves(m, 0), moves(m, 1)))
            click(moving, 25, 25)
        Next
        ' 23 pieces means no refused move captured or removed a piece.
        Assert.Equal(23, f.SplitContainer.Panel2.Controls.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub jumpCapturesAPiece()
        Dim f As frmCheckers = openForm()
        Dim white As PictureBox = pieceAt(f, 5, 2)
        playCapture(f)
        Assert.Same(white, pieceAt(f, 2, 1))
        Assert.Null(pieceAt(f, 3, 2))
        f.Close()
    End Sub

    <Fact>
    Public Sub farRowMakesAQueenThatMovesBackwards()
        Dim f As frmCheckers = openForm()
        ' Clearing (0, 3) frees the landing square for white's second jump.
        clear(f, 0, 3)
        playCapture(f)
        ' Red moves to pass the turn back.
        play(f, 2, 5, 3, 4)
        ' White jumps from (2, 1) over (1, 2) to row 0 and becomes a queen.
        play(f, 2, 1, 0, 3)
        Dim queen As PictureBox = pieceAt(f, 0, 3)
        Assert.True(CType(queen.Tag, Piece).isQueen())
        ' The queen's image is drawn differently from a plain white piece.
        Assert.NotEqual(Color.White.ToArgb(), CType(queen.Image, Bitmap).GetPixel(25, 25).ToArgb())
        play(f, 2, 7, 3, 6)
        ' Moving from row 0 to row 1 goes backwards for white.
        play(f, 0, 3, 1, 2)
        Assert.Same(queen, pieceAt(f, 1, 2))
        f.Close()
    End Sub

    <Fact>
    Public Sub lastCaptureWinsAndStartsAgain()
        Dim f As frmCheckers = openForm()
        For game As Integer = 1 To 2
            For row As Integer = 0 To 2
                ' Only dark squares are visited: row 0 starts at col 1 and row 1 at col 0.
                For col As Integer = (row + 1) Mod 2 To 7 Step 2
                    ' Only (2, 1) is kept, so playCapture takes red's last piece.
                    If (row <> 2 Or col <> 1) Then clear(f, row, col)
                Next
            Next
            playCapture(f)
            Assert.Equal("Branco venceu! Vitórias: " & game, f.lblGameStatus.Text)
            ' The board is laid out afresh, so the second game can run the same clearing and
            ' capture.
            Assert.Equal(24, f.SplitContainer.Panel2.Controls.Count)
        Next
        f.Close()
    End Sub
End Class
