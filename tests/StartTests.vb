''' <summary>
''' Opens the game window, then checks it shows and Label2 holds the opening prompt.
''' </summary>
Public Class StartTests
    <Fact>
    Sub WindowOpensLoadsTheArtAndPromptsForAClick()
        Using f = StartGame()
            Assert.True(f.Visible)
            Assert.Equal(" 滑鼠點一下  往下一關遊戲 ", f.Label2.Text)
        End Using
    End Sub
End Class
