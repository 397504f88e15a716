Public Class frmCheckers
    Private thePiece(7, 7) As PictureBox
    Private selected As PictureBox

    Private Sub frmCheckers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
                    Else
                        thePiece(i, j).Image = My.Resources.white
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

        ' An unplaced PictureBox stands for "nothing selected", so selected is never Nothing.
        selected = New PictureBox

        AddHandler SplitContainer.Panel2.Click, AddressOf doMove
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

    Private Sub doMove(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


End Class
