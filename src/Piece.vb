Public Class Piece
    ''' <summary>
    ''' Every piece starts as a non-queen.
    ''' </summary>
    Private queen As Boolean = False
    Private color As Color
    Private orientation As Short

    ''' <summary>
    ''' Orientation is -1 when goUp is True and 1 otherwise.
    ''' </summary>
    Public Sub New(ByVal clr As Color, ByVal goUp As Boolean)
        color = clr
        If (goUp = True) Then
            orientation = -1
        Else
            orientation = 1
        End If
    End Sub

    ' returns the color of this piece
    Function getColor() As Color
        Return color
    End Function

    ' check whether this piece is a queen
    Function isQueen() As Boolean
        Return queen
    End Function

    ' makes this piece a queen
    Sub makeQueen()
        queen = True
    End Sub

    ' returns the direction in which the piece is moving
    Function getOrientation() As Integer
        Return orientation
    End Function

    Overrides Function toString() As String
        Return MyBase.ToString
    End Function
End Class
