' Stand-in for the answer-movie player, a separate program that is not to be had here: it prints
' the movie file that it was asked to play.
Module Player
    Sub Main(ByVal Args() As String)
        Console.WriteLine("SfnPlayer: " & String.Join(" ", Args))
    End Sub
End Module
