' Plays Form1 as a person does: shows it, clicks the board, presses keys and lets the end
' animation run out. Clicks, keys and timer ticks go through the controls' own On... methods, so
' the game's Handles clauses receive them as they would from the window.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Player
    Public Const Won As String = " Good Job. Congratulation ! "
    Public Const Lost As String = " Sorry !   You loss the game.  "

    Function StartGame() As Form1
        Dim f As New Form1()
        f.Show()
        f.Refresh()
        Application.DoEvents()
        Return f
    End Function

    ' Loads Level 1 with a click, then skips ahead with F2 as a player does.
    Function StartLevel(level As Integer) As Form1
        Dim f = StartGame()
        ClickBoard(f)
        For n = 2 To level
            Press(f, Keys.F2)
            ClickAfterAnimation(f)
        Next
        Assert.Equal("Level " & level, f.Label2.Text)
        Return f
    End Function

    Private Sub Raise(target As Object, name As String, args As EventArgs)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
    End Sub

    Sub ClickBoard(f As Form1)
        Raise(f.PictureBox1, "OnClick", EventArgs.Empty)
    End Sub

    Sub ClickRules(f As Form1)
        Raise(f.Label1, "OnClick", EventArgs.Empty)
    End Sub

    Sub Press(f As Form1, ParamArray keys() As Keys)
        For Each k In keys
            Raise(f, "OnKeyDown", New KeyEventArgs(k))
        Next
    End Sub

    ' Rolls the bar with the arrow keys: L, R, U and D, one letter a key.
    Sub Roll(f As Form1, moves As String)
        For Each m In moves
            Press(f, {Keys.Left, Keys.Right, Keys.Up, Keys.Down}("LRUD".IndexOf(m)))
        Next
    End Sub

    Sub EndAnimation(f As Form1)
        Do While f.Timer1.Enabled
            Raise(f.Timer1, "OnTick", EventArgs.Empty)
        Loop
    End Sub

    ' The next click once the end animation has run out.
    Sub ClickAfterAnimation(f As Form1)
        EndAnimation(f)
        ClickBoard(f)
    End Sub
End Module
