''' <summary>
''' One card, written as two characters: the suit letter (S, H, D or C), then the rank (A, 2 to 9,
''' T, J, Q or K).
''' </summary>
Public Class PlayingCard
    Private ReadOnly suit As Char
    Private ReadOnly rank As Char

    Public Sub New(ByVal suit As Char, ByVal rank As Char)
        Me.suit = suit
        Me.rank = rank
    End Sub

    Public Overrides Function ToString() As String
        Return suit & rank
    End Function
End Class
