''' <summary>
''' A player's deck. Cards are taken from the top; DeckCards writes the cards left as text without
''' "|", so the deck can be saved in StopTheBus.rbu and rebuilt from it.
''' </summary>
Public Class DeckOfCards
    Private Shared ReadOnly shuffler As New Random()
    Private ReadOnly cards As New List(Of PlayingCard)

    ''' <summary>A full deck of 52 cards, in order.</summary>
    Public Sub New()
        For Each suit As Char In "SHDC"
            For Each rank As Char In "A23456789TJQK"
                cards.Add(New PlayingCard(suit, rank))
            Next
        Next
    End Sub

    ''' <summary>The deck that DeckCards wrote.</summary>
    Public Sub New(ByVal deckText As String)
        For Each card As String In deckText.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
            cards.Add(New PlayingCard(card(0), card(1)))
        Next
    End Sub

    Public Sub ShuffleCards()
        For i As Integer = cards.Count - 1 To 1 Step -1
            Dim j As Integer = shuffler.Next(i + 1)
            Dim card As PlayingCard = cards(i)
            cards(i) = cards(j)
            cards(j) = card
        Next
    End Sub

    Public Function TakeCard() As PlayingCard
        Dim card As PlayingCard = cards(0)
        cards.RemoveAt(0)
        Return card
    End Function

    ''' <summary>The cards left, comma-separated; "" once the deck is empty.</summary>
    Public ReadOnly Property DeckCards As String
        Get
            Return String.Join(",", cards)
        End Get
    End Property

    ''' <summary>"" once no card is left.</summary>
    Public ReadOnly Property DeckState As String
        Get
            Return DeckCards
        End Get
    End Property
End Class
