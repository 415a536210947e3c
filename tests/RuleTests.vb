Public Class RuleTests
    <Fact>
    Sub RollingOffTheFarEdgesLoses()
        Using f = StartLevel(1)
            Roll(f, "RRRRRRRRRR")
            Assert.Equal("   ", f.Label3.Text)
            Roll(f, "R")
            Assert.Equal(Lost, f.Label3.Text)
            EndAnimation(f)
            ClickBoard(f)
            Roll(f, "DDDDDD")
            Assert.Equal("   ", f.Label3.Text)
            Roll(f, "D")
            Assert.Equal(Lost, f.Label3.Text)
        End Using
    End Sub
End Class
