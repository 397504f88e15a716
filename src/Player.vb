''' <summary>
''' Stores a player's name, colour and win count, starting the count at zero.
''' </summary>
Public Class Player
    Private color As Color
    Private name As String
    Private score As Integer

    Public Sub New(ByVal id As String, ByVal clr As Color)
        name = id
        color = clr
        score = 0
    End Sub

    Function getColor() As Color
        Return color
    End Function

    Function getName() As String
        Return name
    End Function

    Public Property victories() As Integer
        Get
            Return score
        End Get
        Set(ByVal newScore As Integer)
            ' Setting adds to the count instead of replacing it: assigning 1 to a score of 2 gives
            ' 3.
            score = score + newScore
        End Set
    End Property
End Class
