' The rules the jobs rest on, where they can fail apart from GameTests.
Public Class RuleTests
    <Fact>
    Sub FragileTileBreaksOnlyUnderAnUprightBar()
        Using f = StartLevel(14)
            ' Lying across the fragile tile at (10, 1).
            Roll(f, "UULLL")
            Assert.Equal("   ", f.Label3.Text)
            ' Upright on the fragile tile at (5, 1).
            Roll(f, "LLL")
            Assert.Equal(Lost, f.Label3.Text)
        End Using
    End Sub

    <Fact>
    Sub HeavySwitchActsOnlyUnderAnUprightBar()
        Using f = StartLevel(3)
            ' Lying across the heavy switch at (9, 2), then down to (9, 5) and (10, 5).
            Roll(f, "RUUDDRRRUURDDD")
            Assert.Equal("   ", f.Label3.Text)
            ' The bridge at (11, 5) stays closed.
            Roll(f, "R")
            Assert.Equal(Lost, f.Label3.Text)
        End Using
    End Sub

    <Fact>
    Sub RollingOffTheFarEdgesLoses()
        Using f = StartLevel(1)
            Roll(f, "RRRRRRRRRR")
            Assert.Equal("   ", f.Label3.Text)
            Roll(f, "R")
            Assert.Equal(Lost, f.Label3.Text)
            ClickAfterAnimation(f)
            Roll(f, "DDDDDD")
            Assert.Equal("   ", f.Label3.Text)
            Roll(f, "D")
            Assert.Equal(Lost, f.Label3.Text)
        End Using
    End Sub
End Class
