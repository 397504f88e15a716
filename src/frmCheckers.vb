Public Class frmCheckers
    Private thePiece(7, 7) As PictureBox
    Private selected As PictureBox
    ' white moves first
    Private players() As Player = {New Player("Branco", Color.White), New Player("Vermelho", Color.Red)}
    Private turn As Integer = 0

    Private Sub frmCheckers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        newGame()

        ' An unplaced PictureBox stands for "nothing selected", so selected is never Nothing.
        selected = New PictureBox

        AddHandler SplitContainer.Panel2.Click, AddressOf doMove
    End Sub

    ' lays out the pieces of a new game, white to move
    Private Sub newGame()
        SplitContainer.Panel2.Controls.Clear()
        ReDim thePiece(7, 7)
        turn = 0
        Dim i As Integer = 0
        Do
            ' j starts at (i + 1) Mod 2 and steps by 2, so only dark squares get a piece: row 0
            ' uses columns 1, 3, 5, 7 and row 1 uses 0, 2, 4, 6.
            Dim j As Integer = (i + 1) Mod 2
            Do While (j < 8)
                ' Rows 3 and 4 stay empty, and their cells in thePiece stay Nothing.
                If (i < 3 Or (i > 4)) Then
                    thePiece(i, j) = New PictureBox
                    ' Each square is 50 pixels, so row 7, column 6 sits at (300, 350).
                    thePiece(i, j).SetBounds(50 * j, 50 * i, 50, 50)
                    If (i < 5) Then
                        thePiece(i, j).Image = My.Resources.red
                        thePiece(i, j).Tag = New Piece(Color.Red, False)
                    Else
                        thePiece(i, j).Image = My.Resources.white
                        thePiece(i, j).Tag = New Piece(Color.White, True)
                    End If
                    thePiece(i, j).BackColor = Color.Transparent
                    AddHandler thePiece(i, j).Click, AddressOf pieceSelect
                    SplitContainer.Panel2.Controls.Add(thePiece(i, j))
                    thePiece(i, j).Show()
                End If
                j = j + 2
            Loop
            i = i + 1
        Loop While (i < 8)
    End Sub

    ' the Eventargs is cast to MouseEventargs to check which mouse button created the click
    Private Sub pieceSelect(ByVal sender As PictureBox, ByVal e As EventArgs)
        Dim mouser As MouseEventArgs = CType(e, MouseEventArgs)
        If (mouser.Button = Windows.Forms.MouseButtons.Left) Then
            ' A second click on the selected piece clears its border and deselects it.
            If (selected.Equals(sender)) Then
                selected.BorderStyle = BorderStyle.None
                selected = New PictureBox
            Else
                selected.BorderStyle = BorderStyle.None
                selected = sender
                selected.BorderStyle = BorderStyle.FixedSingle
            End If
        End If
    End Sub

    ' moves the selected piece to the clicked square: one diagonal step, or a jump over a piece of the other colour
    Private Sub doMove(ByVal sender As Object, ByVal e As EventArgs)
        Dim piece As Piece = CType(selected.Tag, Piece)
        If (piece Is Nothing) Then
            Return
        End If
        Dim mouser As MouseEventArgs = CType(e, MouseEventArgs)
        Dim fromRow As Integer = selected.Top \ 50
        Dim fromCol As Integer = selected.Left \ 50
        Dim toRow As Integer = mouser.Y \ 50
        Dim toCol As Integer = mouser.X \ 50
        Dim steps As Integer = Math.Abs(toRow - fromRow)
        Dim jumped As PictureBox = Nothing
        ' a step or a jump on a diagonal, forwards unless the piece is a queen, by the player in turn
        Dim valid As Boolean = (piece.getColor() = players(turn).getColor() And toRow < 8 And toCol < 8 _
            And (steps = 1 Or steps = 2) And steps = Math.Abs(toCol - fromCol) _
            And (piece.isQueen() Or Math.Sign(toRow - fromRow) = piece.getOrientation()))
        If (valid) Then
            valid = (thePiece(toRow, toCol) Is Nothing)
        End If
        If (valid And steps = 2) Then
            ' a jump goes over a piece of the other colour
            jumped = thePiece((fromRow + toRow) \ 2, (fromCol + toCol) \ 2)
            valid = (jumped IsNot Nothing AndAlso CType(jumped.Tag, Piece).getColor() <> piece.getColor())
        End If
        If (Not valid) Then
            lblGameStatus.Text = "Jogada inválida"
            Return
        End If

        If (jumped IsNot Nothing) Then
            SplitContainer.Panel2.Controls.Remove(jumped)
            thePiece((fromRow + toRow) \ 2, (fromCol + toCol) \ 2) = Nothing
        End If
        thePiece(fromRow, fromCol) = Nothing
        thePiece(toRow, toCol) = selected
        selected.SetBounds(50 * toCol, 50 * toRow, 50, 50)
        ' a piece that is not a queen moves only forwards, so row 0 or 7 is its far row
        If (Not piece.isQueen() And (toRow = 0 Or toRow = 7)) Then
            piece.makeQueen()
            If (piece.getColor() = Color.White) Then
                selected.Image = My.Resources.whiteq
            Else
                selected.Image = My.Resources.redq
            End If
        End If
        selected.BorderStyle = BorderStyle.None
        selected = New PictureBox

        ' the mover wins when the capture took the last piece of the other colour
        If (jumped IsNot Nothing) Then
            Dim remaining As Integer = 0
            For Each pic As PictureBox In thePiece
                If (pic IsNot Nothing AndAlso CType(pic.Tag, Piece).getColor() <> piece.getColor()) Then
                    remaining = remaining + 1
                End If
            Next
            If (remaining = 0) Then
                players(turn).victories = 1
                lblGameStatus.Text = players(turn).getName() & " venceu! Vitórias: " & players(turn).victories
                newGame()
                Return
            End If
        End If

        turn = 1 - turn
        lblGameStatus.Text = "Vez do " & players(turn).getName()
    End Sub


End Class
