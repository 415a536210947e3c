' One test for each job of the game, played through the real Form1. Cells are (column, row).
Public Class GameTests
    <Fact>
    Sub RulesLabelCyclesChineseEnglishAndTitle()
        Using f = StartGame()
            ClickRules(f)
            Assert.StartsWith("1. 共有34關", f.Label1.Text)
            ClickRules(f)
            Assert.StartsWith("1. There are 34 levels", f.Label1.Text)
            ClickRules(f)
            Assert.StartsWith("遊戲規則", f.Label1.Text)
            ClickRules(f)
            Assert.StartsWith("1. 共有34關", f.Label1.Text)
        End Using
    End Sub

    <Fact>
    Sub ClickLoadsTheNextLevelOnlyWhenNoneIsInPlayAndWrapsAfter34()
        Using f = StartLevel(1)
            ClickBoard(f)
            Assert.Equal("Level 1", f.Label2.Text)
            Press(f, Keys.F1)
            ClickAfterAnimation(f)
            Assert.Equal("Level 34", f.Label2.Text)
            ' Uses the spare row 0: the bar lies across row 1 and the row above it.
            Roll(f, "RRRRULDDLURUULURDDDDLDLLDLU")
            Assert.Equal(Won, f.Label3.Text)
            ClickAfterAnimation(f)
            Assert.Equal("Level 1", f.Label2.Text)
        End Using
    End Sub

    <Fact>
    Sub ArrowKeysCountStepsOnlyOnceALevelIsLoaded()
        Using f = StartGame()
            Roll(f, "R")
            Assert.Equal("steps", f.Label4.Text)
            ClickBoard(f)
            Roll(f, "R")
            Assert.Equal("steps : 1", f.Label4.Text)
            Roll(f, "DLDU")
            Assert.Equal("steps : 5", f.Label4.Text)
            Assert.Equal("   ", f.Label3.Text)
        End Using
    End Sub

    <Fact>
    Sub StandingOnTheGoalWinsAndTheNextClickLoadsTheNextLevel()
        Using f = StartLevel(1)
            Roll(f, "RRRRRRDDD")
            Assert.Equal("   ", f.Label3.Text)
            Roll(f, "D")
            Assert.Equal(Won, f.Label3.Text)
            ClickAfterAnimation(f)
            Assert.Equal("Level 2", f.Label2.Text)
        End Using
    End Sub

    <Fact>
    Sub RollingOffTheBoardLosesAndTheNextClickReplaysTheLevel()
        Using f = StartLevel(1)
            Roll(f, "L")
            Assert.Equal(Lost, f.Label3.Text)
            Roll(f, "RR")
            Assert.Equal("steps : 1", f.Label4.Text)
            ClickAfterAnimation(f)
            Assert.Equal("Level 1", f.Label2.Text)
            Assert.Equal("   ", f.Label3.Text)
        End Using
    End Sub

    <Fact>
    Sub F1AndF2SkipALevel()
        Using f = StartLevel(1)
            Press(f, Keys.F1)
            ClickAfterAnimation(f)
            Assert.Equal("Level 34", f.Label2.Text)
            Press(f, Keys.F2)
            ClickAfterAnimation(f)
            Assert.Equal("Level 1", f.Label2.Text)
            Press(f, Keys.F2)
            ClickAfterAnimation(f)
            Assert.Equal("Level 2", f.Label2.Text)
        End Using
    End Sub

    <Fact>
    Sub LightAndHeavySwitchesOpenTheBridgesOfLevel3()
        Using f = StartLevel(3)
            ' Without the light switch at (3, 3) the bridge at (5, 5) is closed.
            Roll(f, "RR")
            Assert.Equal(Lost, f.Label3.Text)
            ClickAfterAnimation(f)
            ' Lying over (3, 3), then upright on the heavy switch at (9, 2), then over both bridges.
            Roll(f, "RUUDDRRRURUDDRRRRULU")
            Assert.Equal(Won, f.Label3.Text)
        End Using
    End Sub

    <Fact>
    Sub SplitTileMakesTwoCubesThatSpaceSwapsAndThatRejoin()
        Using f = StartLevel(9)
            Dim parked = New Drawing.Point(1400, 1400)
            Roll(f, "LUUUU")
            Assert.Equal(parked, f.PictureBox3.Location)
            ' Upright on the split tile at (3, 4): the cubes go to (8, 2) and (8, 8).
            Roll(f, "R")
            Dim waiting = f.PictureBox3.Location
            Assert.NotEqual(parked, waiting)
            Assert.NotNull(f.PictureBox3.Image)
            ' The split takes a step of its own beside the key's.
            Assert.Equal("steps : 7", f.Label4.Text)
            Press(f, Keys.Space)
            Assert.Equal("steps : 8", f.Label4.Text)
            Assert.NotEqual(waiting, f.PictureBox3.Location)
            ' The cube at (8, 8) now moves, and rejoins the one at (8, 2) from (8, 3).
            Roll(f, "UUUU")
            Assert.NotEqual(parked, f.PictureBox3.Location)
            Roll(f, "U")
            Assert.Equal(parked, f.PictureBox3.Location)
            Assert.Equal("   ", f.Label3.Text)
        End Using
    End Sub
End Class
