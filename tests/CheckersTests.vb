Public Class CheckersTests
    Private Function openForm() As frmCheckers
        Dim f As New frmCheckers
        f.Show()
        Return f
    End Function

    ' raises a real Click on the control, as a mouse click at (x, y) does
    Private Sub click(ByVal ctrl As Control, ByVal x As Integer, ByVal y As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctrl, New Object() {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ' the piece shown on the square (row, col), or Nothing
    Private Function pieceAt(ByVal f As frmCheckers, ByVal row As Integer, ByVal col As Integer) As PictureBox
        For Each pb As PictureBox In f.SplitContainer.Panel2.Controls
            If (pb.Left = 50 * col And pb.Top = 50 * row) Then Return pb
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub startLaysOutTheBoard()
        Dim f As frmCheckers = openForm()
        Assert.Equal("Preparado", f.lblGameStatus.Text)
        Assert.Equal(24, f.SplitContainer.Panel2.Controls.Count)
        For row As Integer = 0 To 7
            For col As Integer = 0 To 7
                Dim pb As PictureBox = pieceAt(f, row, col)
                If ((row + col) Mod 2 = 1 And (row < 3 Or row > 4)) Then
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
        click(first, 25, 25)
        Assert.Equal(BorderStyle.None, first.BorderStyle)
        click(first, 25, 25)
        click(second, 25, 25)
        Assert.Equal(BorderStyle.None, first.BorderStyle)
        Assert.Equal(BorderStyle.FixedSingle, second.BorderStyle)
        click(first, 25, 25, MouseButtons.Right)
        Assert.Equal(BorderStyle.None, first.BorderStyle)
        Assert.Equal(BorderStyle.FixedSingle, second.BorderStyle)
        f.Close()
    End Sub
End Class
