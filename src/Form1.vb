''' <summary>
''' Runs a grid puzzle in which a bar that covers one cell when standing and two when lying is
''' rolled across a 16 by 10 board drawn in an oblique projection. PictureBox1_Click parses the
''' current level string into datasquare, paints every tile onto the shared bitmap bmp1 and places
''' the bar. Each arrow key in Form1_KeyDown updates the cell pi, pj and the orientation flags deep,
''' vert and hori, then calls drawsquareD, which positions the sprite and calls check_fulfill and
''' check_react. check_react reads the tile codes under the bar and either ends the game, rewrites
''' board cells through the switch routines, or splits the bar into two cubes tracked by pi, pj and
''' pi2, pj2. Winning or losing starts Timer1, whose ticks animate the sprite and then clear started
''' so the next click loads a level.
''' </summary>
Public Class Form1
 ''' <summary>
 ''' Current cell of the bar, or of the active cube when split: pi is the column from 1 to 16 and pj
 ''' the row from 1 to 10. A lying bar's anchor is the lower column when hori = 2 and the higher row
 ''' when deep = 2, which matches the neighbour cells check_react reads.
 ''' </summary>
 Dim pi As Integer = 5
 Dim pj As Integer = 5
 ''' <summary>
 ''' Edge length in pixels of one cell; the four shift values are its projections on the two board
 ''' axes.
 ''' </summary>
 Dim oneunit As Single = 55
 
 ''' <summary>
 ''' Per-cell pixel steps for the column axis: a step to a higher column moves the picture right by
 ''' xshift and up by yshift.
 ''' </summary>
 Dim yshift, xshift As Single
 ''' <summary>
 ''' Per-cell pixel steps for the row axis: a step to a higher row moves the picture right by
 ''' xshiftD and down by yshiftD.
 ''' </summary>
 Dim yshiftD, xshiftD As Single

 ''' <summary>
 ''' Axis angles in radians, as Math.Sin and Math.Cos expect. With oneunit = 55 the Paint handler
 ''' gets xshift ≈ 53.13, yshift ≈ 14.24, xshiftD ≈ 47.63 and yshiftD = 27.5.
 ''' </summary>
 Dim angl As Single = 0.2618
 Dim anglD As Single = 0.5236
 ''' <summary>
 ''' Snapshots of the position and flags that drawsquareD takes on each redraw.
 ''' </summary>
 Dim lbasex, lbasey As Single
 ''' <summary>
 ''' Pixel accumulators stepped along with each move; the sprite's placement is computed from pi and
 ''' pj in drawsquareD instead.
 ''' </summary>
 Dim basex As Single
 Dim basey As Single
 ''' <summary>
 ''' gameloss blocks key input once set and, if still True at the next click, makes
 ''' PictureBox1_Click replay the same level instead of advancing. separated is True while the bar
 ''' is split into two cubes.
 ''' </summary>
 Dim gameloss As Boolean
 Dim separated As Boolean
 ''' <summary>
 ''' woodstyle is 1 when deep = 2, 2 when vert = 2 and 3 when hori = 2. It selects both the move
 ''' rules in KeyDown and the sprite row in drawsquareD.
 ''' </summary>
 Dim keycode, woodstyle As Integer
 ''' <summary>
 ''' tempi is shared scratch for the character being parsed, the cell under the bar in check_react,
 ''' the swap in KeyDown and the image index in getbmpB, so its value does not survive a call to any
 ''' of them. pi2 and pj2 hold the second cube's cell while split.
 ''' </summary>
 Dim i, tempi, pi2, pj2, kkk As Integer
''' <summary>
''' Orientation flags, each 1 or 2. The bar stands when vert = 2, lies across rows over pj - 1 and
''' pj when deep = 2, and lies across columns over pi and pi + 1 when hori = 2. A level starts
''' standing.
''' </summary>
Dim deep As Integer = 1
Dim vert As Integer = 2
Dim hori As Integer = 1
''' <summary>
''' Starts at 3, so the first click on Label1 wraps to 1 and shows the first text.
''' </summary>
Dim label1click As Integer = 3
 ''' <summary>
 ''' Late-bound counters and positions. bardir (1 or 2) and barseq (1 to 4) pick the sprite inside
 ''' the bmp table; goali and goalj receive the goal cell during parsing; downj counts Timer1 ticks.
 ''' </summary>
 Dim totalstep As Object = 0, bardir As Object = 1, barseq As Object = 1, goali, goalj, downj As Object
 ''' <summary>
 ''' Starts at 0, so the first click on PictureBox1 raises it to level 1.
 ''' </summary>
 Dim game_level As Integer = 0
''' <summary>
''' False before the first level and again after each end animation. While it is False, Paint
''' reloads resources, keys are ignored and a click on PictureBox1 loads a level.
''' </summary>
Dim started As Boolean = False
 Dim bmpS(4) As Bitmap
 Dim bmpB, bmpD, bmpC, bmpDump As Bitmap
 Dim woodchk As Object
 ''' <summary>
 ''' dataplate keeps the level as a flat 1-based list of 160 codes at index (j - 1) * 16 + i.
 ''' datasquare holds the same codes as (column, row) and is the copy the switches rewrite; its
 ''' bounds 0..18 and 0..12 leave room for neighbour reads at column 17 and row 0.
 ''' </summary>
 Dim dataplate(160) As Object
 Dim datasquare(18, 12) As Object
 Dim str160 As String
 Dim str16xxx(34) As String
 ''' <summary>
 ''' Bar sprites indexed (woodstyle * 2 - 2 + bardir, barseq): rows 1-2 are used lying across rows,
 ''' 3-4 standing, and 5-6 lying across columns.
 ''' </summary>
 Dim bmp(6, 4) As Bitmap
 ''' <summary>
 ''' Tile images by index; PictureBox1_Click and getbmpB map tile codes to these indices.
 ''' </summary>
 Dim bmpFunc(35) As Bitmap
 Dim bmpGO As Bitmap
 Dim ldeep, lhori, lvert
 Dim PenOne = New Pen(Color.Red, 3)
 Dim PenTwo = New Pen(Color.Black, 3)
 Dim PenThree = New Pen(Color.LightGray, 3)
 ''' <summary>
 ''' Board canvas. g draws on it for the whole run, so tiles redrawn by the switch routines
 ''' overwrite the level picture in place; PictureBox1 shows it both as background and as image.
 ''' </summary>
 Dim bmp1 As New Bitmap(1300, 650)
 Dim g As Graphics = Graphics.FromImage(bmp1)
 ''' <summary>
 ''' Picture used by the end animation: the current bar sprite after a win, or bmpGO after a loss.
 ''' </summary>
 Dim bmp2 As New Bitmap(500, 500)
 ''' <summary>
 ''' Split destinations in triples: entry 3k is the cell that splits the bar, 3k + 1 the active
 ''' cube's cell and 3k + 2 the other cube's cell. databank replaces both arrays for some levels.
 ''' </summary>
 Dim posix() As Object = New Object(15) {}
 Dim posiy() As Object = New Object(15) {}

 ''' <summary>
 ''' Runs on every repaint while started is False. It fills the sprite and tile tables and computes
 ''' the four shift values that PictureBox1_Click and drawsquareD use to draw, so a level is only
 ''' drawn correctly after this handler has run at least once.
 ''' </summary>
 Private Sub Form1_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        If started = False Then
            pi = 5
            pj = 5
            bmp(3, 1) = My.Resources.rectangleV11
            bmp(3, 2) = My.Resources.rectangleV12
            bmp(3, 3) = My.Resources.rectangleV13
            bmp(3, 4) = My.Resources.rectangleV14
            bmp(4, 1) = My.Resources.rectangleV21
            bmp(4, 2) = My.Resources.rectangleV22
            bmp(4, 3) = My.Resources.rectangleV23
            bmp(4, 4) = My.Resources.rectangleV24
            bmp(5, 1) = My.Resources.rectangleH11
            bmp(5, 2) = My.Resources.rectangleH12
            bmp(5, 3) = My.Resources.rectangleH13
            bmp(5, 4) = My.Resources.rectangleH14
            bmp(6, 1) = My.Resources.rectangleH21
            bmp(6, 2) = My.Resources.rectangleH22
            bmp(6, 3) = My.Resources.rectangleH23
            bmp(6, 4) = My.Resources.rectangleH24

            bmp(1, 1) = My.Resources.rectangleD11
            bmp(1, 2) = My.Resources.rectangleD12
            bmp(1, 3) = My.Resources.rectangleD13
            bmp(1, 4) = My.Resources.rectangleD14
            bmp(2, 1) = My.Resources.rectangleD21
            bmp(2, 2) = My.Resources.rectangleD22
            bmp(2, 3) = My.Resources.rectangleD23
            bmp(2, 4) = My.Resources.rectangleD24

            bmpC = My.Resources.rectangleC11
            bmpDump = My.Resources.rectangleDump
            bmpGO = My.Resources.rectangleGOver

            bmpS(1) = My.Resources.rectangleS1
            bmpS(2) = My.Resources.rectangleS2
            bmpS(3) = My.Resources.rectangleS3
            bmpS(4) = My.Resources.rectangleS4

            bmpFunc(0) = My.Resources.rectangle0
            bmpFunc(1) = My.Resources.rectangle1
            bmpFunc(2) = My.Resources.rectangle2
            bmpFunc(3) = My.Resources.rectangle3
            bmpFunc(4) = My.Resources.rectangle4
            bmpFunc(5) = My.Resources.rectangle5
            bmpFunc(6) = My.Resources.rectangle6
            bmpFunc(7) = My.Resources.rectangle7
            bmpFunc(8) = My.Resources.rectangle1
            bmpFunc(9) = My.Resources.rectangle9

            yshift = Math.Sin(angl) * oneunit
            xshift = Math.Cos(angl) * oneunit

            yshiftD = Math.Sin(anglD) * oneunit
            xshiftD = Math.Cos(anglD) * oneunit

            Label2.Text = " 滑鼠點一下  往下一關遊戲 "
        End If
    End Sub

''' <summary>
''' Cycles Label1 through three texts in the order 1, 2, 3, wrapping back to 1 once the counter
''' passes 3.
''' </summary>
Private Sub label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
    label1click = label1click + 1
    If label1click > 3 Then label1click = 1
    Select Case label1click
        Case 1
            Label1.Text = "1. 共有34關 將木樁垂直放入紅框黑洞就過關 使用上下左右的arrow鍵來移動木樁 但是木樁碰到黑空格 就失敗     2. 箭頭鍵會開啟或是關閉橋樑 但是雙線箭頭必須垂直直立樁才會作動橋樑                                                                     3. 黃色地磚易碎 無法承受直立樁的重量  請以水平方式滾過去                                                                                           4. 雙點鍵會把直立樁 拆成兩個小樁 直到兩樁接    觸時再結合 可以用space鍵切換移動主控權 但23,24關不切換    5. 如果你想偷偷跳關的話 我幫你安排了F1 F2鍵                                          ---> English"
        Case 2
            Label1.Text = "1. There are 34 levels for total. Use up/down/left/right arrow keys to move the wood bar. The goal is to        insert the wood bar vertically into the black tile with red frame.  But, don't touch the black tile.              2. The double-arrow tile is a switch to open/close bridges. But the doulbe-line one can be activated only       by vertical wood bar. Yellow tile is fragile. No vertical bar allowed on it. Please roll over horizontally.      3. Two-dot tile will split the wood bar into 2 small cubes. Use space bar to change the moving cube,               except 23/24 levels.      ps: If you want to skip the level secretly, I have arranged F1,F2 keys for you.    --->  中文"
        Case 3
        Label1.Text = "遊戲規則 .......  click for 中文 and English"
    End Select

End Sub

''' <summary>
''' Starts a level. It is ignored while a level is running. Otherwise it advances game_level unless
''' the last level was lost, reloads the level data, resets the bar to standing and joined, and
''' parses the level string row by row into dataplate and datasquare while painting each tile onto
''' bmp1. The goal and start cells are found in the same pass, then drawsquareD places the bar on
''' the start cell and runs the first checks.
''' </summary>
Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
    If started = True Then Exit Sub
    started = True
    ' Clears the old board so drawsquareD can set the redrawn bmp1 as background.
    PictureBox1.BackgroundImage = Nothing
    pi = 5
    pj = 5
    ' After a win gameloss is False and the level advances, wrapping 34 to 1. After a loss, or
    ' after F1 and F2, which set gameloss themselves, game_level is kept as it is.
    If gameloss = False Then
        game_level = game_level + 1
        If game_level > 34 Then game_level = 1
    End If
    gameloss = False
    ' databank must run before parsing, because it fills str16xxx and sets posix and posiy for the
    ' new game_level.
    databank()
    vert = 2
    hori = 1
    deep = 1
    separated = False
    ' Parks the second cube's picture at (1400, 1400), the spot every join uses, since the bar
    ' starts joined.
    PictureBox3.Location = New Point(1400, 1400)
    Label2.Text = "Level " & game_level
    For j = 1 To 10
        For i = 1 To 16
            ' Characters are read row-major, 16 per row: for column i = 3 in row j = 2, Mid takes
            ' position 2 * 16 - 16 + 3 = 19. Asc turns the character into the tile code used
            ' everywhere else.
            tempi = Asc(Mid(str16xxx(game_level), j * 16 - 16 + i, 1))
            dataplate(j * 16 + i - 16) = tempi
            datasquare(i, j) = tempi
            ' Code 51 marks the goal cell and code 56 the start cell; if a code appears more than
            ' once, the last cell scanned wins.
            If datasquare(i, j) = 51 Then
                goali = i
                goalj = j
            End If
            If datasquare(i, j) = 56 Then
                pi = i
                pj = j
            End If

            ' The image is chosen by code range: 65-77 gives image 4, 78-90 image 5, 112-121 image
            ' 7, and 44-47, 58-64 and 91-96 image 9. Codes 48-57 give index code - 48, so code 51
            ' gives image 3. The ranges do not overlap, so the order of these tests does not
            ' matter.
            If datasquare(i, j) > 64 And datasquare(i, j) < 78 Then bmpB = bmpFunc(4)
            If datasquare(i, j) > 77 And datasquare(i, j) < 91 Then bmpB = bmpFunc(5)
            If datasquare(i, j) > 111 And datasquare(i, j) < 122 Then bmpB = bmpFunc(7)
            If datasquare(i, j) > 43 And datasquare(i, j) < 48 Then bmpB = bmpFunc(9)
            If datasquare(i, j) > 57 And datasquare(i, j) < 65 Then bmpB = bmpFunc(9)
            If datasquare(i, j) > 90 And datasquare(i, j) < 97 Then bmpB = bmpFunc(9)
            If datasquare(i, j) > 47 And datasquare(i, j) < 58 Then bmpB = bmpFunc(datasquare(i, j) - 48)

            ' Black is made transparent before drawing, so black areas of the tile let tiles drawn
            ' earlier show through.
            bmpB.MakeTransparent(Color.Black)
            ' For cell (2, 3) the projection gives about (178.4, 390.8) with the shift values from
            ' Paint. Every switch routine redraws tiles with this same formula.
            g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
        Next i
    Next j
    ' Places the bar sprite, shows bmp1 and runs the checks on the start cell.
    drawsquareD()
End Sub

''' <summary>
''' Moves the bar, or the active cube, one step per arrow key. When joined, the first block applies
''' the rolling rules for the current woodstyle, counts a step and redraws. When split, the second
''' block moves one cube, rejoins the two if they now touch, counts and redraws.
''' </summary>
Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    If started = False Then Exit Sub
    If gameloss = True Then Exit Sub
    keycode = e.KeyCode
    ' Recomputed from the flags because every move changes them; if more than one flag were 2, the
    ' last test would win.
    If deep = 2 Then woodstyle = 1
    If vert = 2 Then woodstyle = 2
    If hori = 2 Then woodstyle = 3
    ' The empty Then branch leaves split-mode input to the second block further down.
    If separated = True Then
    Else
        Select Case keycode
            ' F1 and F2 change the level and end the current one as a loss. After the end
            ' animation, the next click loads that level without PictureBox1_Click advancing it
            ' again. From level 1, F1 wraps to 34.
            Case Keys.F1
                game_level = game_level - 1
                If game_level < 1 Then game_level = 34
                gameloss = True
                game_loss()
            Case Keys.F2
                game_level = game_level + 1
                If game_level > 34 Then game_level = 1
                gameloss = True
                game_loss()
            Case Keys.Left
                ' Rolling toward lower columns. Lying across rows (1), the bar rolls sideways one
                ' column and cycles barseq down. Standing (2), it tips to lie over pi - 2 and pi -
                ' 1, so pi drops twice counting the decrement below. Lying across columns (3), it
                ' stands up on pi - 1.
                Select Case woodstyle
                    Case 1
                        basex = basex - xshift
                        basey = basey + yshift
                        barseq = barseq - 1
                        If barseq < 1 Then barseq = 4
                    Case 2
                        basex = basex - xshift * 2
                        basey = basey + yshift * 2
                        vert = 1
                        hori = 2
                        pi = pi - 1
                        ' This tip swaps barseq 2 and 4, leaves 1 and 3, and flips bardir between
                        ' 1 and 2, so drawsquareD picks another entry of bmp.
                        Select Case barseq
                            Case 1
                            Case 2
                                barseq = 4
                            Case 3
                            Case 4
                                barseq = 2
                        End Select
                        bardir = bardir + 1
                        If bardir > 2 Then bardir = 1
                    Case 3
                        basex = basex - xshift
                        basey = basey + yshift
                        vert = 2
                        hori = 1
                        deep = 1
                End Select
                pi = pi - 1
                drawsquareD()
            Case Keys.Right
                ' Rolling toward higher columns. Lying across rows, the bar moves one column.
                ' Standing, it tips to lie over pi + 1 and pi + 2, so the anchor moves by one.
                ' Lying across columns over pi and pi + 1, it stands up on pi + 2, so pi rises
                ' twice.
                Select Case woodstyle 'right
                    Case 1
                        basex = basex + xshift
                        basey = basey - yshift
                        barseq = barseq + 1
                        If barseq > 4 Then barseq = 1
                    Case 2
                        basex = basex + xshift
                        basey = basey - yshift
                        vert = 1
                        hori = 2
                    Case 3
                        basex = basex + xshift * 2
                        basey = basey - yshift * 2
                        vert = 2
                        hori = 1
                        deep = 1
                        pi = pi + 1
                        Select Case barseq
                            Case 1
                            Case 2
                                barseq = 4
                            Case 3
                            Case 4
                                barseq = 2
                        End Select
                        bardir = bardir + 1
                        If bardir > 2 Then bardir = 1
                End Select
                pi = pi + 1
                drawsquareD()
        Case Keys.Up
            ' Rolling toward lower rows. Lying across rows over pj - 1 and pj, the bar stands up
            ' on pj - 2. Standing, it tips to lie over pj - 2 and pj - 1, so the anchor moves by
            ' one. Lying across columns, it rolls one row and cycles barseq down.
            Select Case woodstyle
                Case 1
                    basex = basex - xshiftD * 2
                    basey = basey - yshiftD * 2
                    deep = 1
                    vert = 2
                    pj = pj - 1
                    Select Case barseq
                        Case 1
                            barseq = 3
                        Case 3
                            barseq = 1
                        Case 4
                    End Select
                    bardir = bardir + 1
                    If bardir > 2 Then bardir = 1
                Case 2
                    basex = basex - xshiftD
                    basey = basey - yshiftD
                    deep = 2
                    vert = 1
                Case 3
                    basex = basex - xshiftD
                    basey = basey - yshiftD
                    barseq = barseq - 1
                    If barseq < 1 Then barseq = 4
            End Select
            pj = pj - 1
            drawsquareD()
        Case Keys.Down
                ' Rolling toward higher rows. Lying across rows, the bar stands up on pj + 1.
                ' Standing, it tips to lie over pj + 1 and pj + 2, so pj rises twice. Lying across
                ' columns, it rolls one row and cycles barseq up.
                Select Case woodstyle
                   Case 1
                    basex = basex + xshiftD
                    basey = basey + yshiftD
                       deep = 1
                       vert = 2
                   Case 2
                       Select Case barseq
                           Case 1
                               barseq = 3
                           Case 2
                           Case 3
                               barseq = 1
                           Case 4
                       End Select
                       basex = basex + xshiftD * 2
                       basey = basey + yshiftD * 2
                       deep = 2
                       vert = 1
                       pj = pj + 1
                       bardir = bardir + 1
                       If bardir > 2 Then bardir = 1
                   Case 3
                       basex = basex + xshiftD
                       basey = basey + yshiftD
                       barseq = barseq + 1
                       If barseq > 4 Then barseq = 1
               End Select
                pj = pj + 1
                drawsquareD()
        End Select
        ' Counted for every key that reaches the joined block, including keys that match no case;
        ' F1 and F2 also count here after game_loss.
        totalstep = totalstep + 1
        Label4.Text = "steps : " & totalstep
    End If


    ' Split mode: each cube covers one cell, so all three flags are reset before moving. A join
    ' below sets deep or hori back to 2.
    If separated = True Then
        vert = 1
        hori = 1
        deep = 1
        Select Case keycode
            Case Keys.Space
                If separated = False Then Exit Sub
                ' Levels 24, 25 and 26 do not let Space swap the cubes.
                If game_level > 23 And game_level < 27 Then Exit Sub
                ' Swaps the active cube with the other one, then redraws both at the split offsets
                ' +33 and +296: PictureBox3 shows the inactive cube with bmpDump and PictureBox2
                ' the active one with bmpC.
                tempi = pi
                pi = pi2
                pi2 = tempi
                tempi = pj
                pj = pj2
                pj2 = tempi

                bmpDump.MakeTransparent(Color.Black)
                PictureBox3.Image = bmpDump
                PictureBox3.Location = New Point((pj2 - 1) * xshiftD + (pi2 - 1) * xshift + 33, (pj2 - 1) * yshiftD - (pi2 - 1) * yshift + 296)
                PictureBox3.Parent = PictureBox1

                bmpC.MakeTransparent(Color.Black)
                PictureBox2.Image = bmpC
                PictureBox2.Location = New Point((pj - 1) * xshiftD + (pi - 1) * xshift + 33, (pj - 1) * yshiftD - (pi - 1) * yshift + 296)
                PictureBox2.Parent = PictureBox1

            ' The active cube moves one column, then joins the other cube if they are now
            ' neighbours. Side by side in a row, the joined bar lies across columns anchored at
            ' the lower column, so pi drops once more. In one column, it lies across rows anchored
            ' at the higher row. Example: active at (6, 4) and other at (4, 4): pi becomes 5,
            ' which is pi2 + 1, and the bar lies over columns 4 and 5 with pi = 4.
            Case Keys.Left
                basex = basex - xshift
                basey = basey + yshift
                pi = pi - 1
                If pi2 = pi - 1 Then
                    If pj = pj2 Then
                        hori = 2
                        separated = False
                        PictureBox3.Location = New Point(1400, 1400)
                        pi = pi - 1
                    End If
                End If
                If pi2 = pi Then
                    If pj = pj2 + 1 Then
                        deep = 2
                        separated = False
                        PictureBox3.Location = New Point(1400, 1400)
                    End If
                End If

                If pi2 = pi Then
                    If pj = pj2 - 1 Then
                        deep = 2
                        separated = False
                        PictureBox3.Location = New Point(1400, 1400)
                        pj = pj + 1
                    End If
                End If

            ' Same join rules as Left. A neighbour at pi + 1 already leaves pi as the lower
            ' column, so only the same-column case with the active cube above adjusts pj.
            Case Keys.Right
                basex = basex + xshift
                basey = basey - yshift
                pi = pi + 1
                If pi2 = pi + 1 Then
                    If pj = pj2 Then
                        hori = 2
                        separated = False
                        PictureBox3.Location = New Point(1400, 1400)
                    End If
                End If

                If pi2 = pi Then
                    If pj = pj2 + 1 Then
                        deep = 2
                        separated = False
                        PictureBox3.Location = New Point(1400, 1400)
                    End If
                End If

                If pi2 = pi Then
                    If pj = pj2 - 1 Then
                        deep = 2
                        separated = False
                        PictureBox3.Location = New Point(1400, 1400)
                        pj = pj + 1
                    End If
                End If

            ' Moving to a lower row. A cube now directly above the other becomes a bar across rows
            ' anchored at pj, the higher row. Side by side in the new row becomes a bar across
            ' columns anchored at the lower column.
            Case Keys.Up
                basex = basex - xshiftD
                basey = basey - yshiftD
                pj = pj - 1
                If pj2 = pj - 1 Then
                    If pi = pi2 Then
                        deep = 2
                        separated = False
                        PictureBox3.Location = New Point(1400, 1400)
                    End If
                End If

                If pj = pj2 Then
                    If pi = pi2 + 1 Then
                        hori = 2
                        separated = False
                        PictureBox3.Location = New Point(1400, 1400)
                        pi = pi - 1
                    End If
                End If

                If pj = pj2 Then
                    If pi = pi2 - 1 Then
                        hori = 2
                        separated = False
                        PictureBox3.Location = New Point(1400, 1400)
                    End If
                End If

            ' Moving to a higher row. When the other cube sits directly below, pj is raised so the
            ' anchor is the higher row.
            Case Keys.Down
                basex = basex + xshiftD
                basey = basey + yshiftD
                pj = pj + 1
                If pj2 = pj + 1 Then
                    If pi = pi2 Then
                        deep = 2
                        separated = False
                        PictureBox3.Location = New Point(1400, 1400)
                        pj = pj + 1
                    End If
                End If

                If pj = pj2 Then
                    If pi = pi2 + 1 Then
                        hori = 2
                        separated = False
                        PictureBox3.Location = New Point(1400, 1400)
                        pi = pi - 1
                    End If
                End If

                If pj = pj2 Then
                    If pi = pi2 - 1 Then
                        hori = 2
                        separated = False
                        PictureBox3.Location = New Point(1400, 1400)
                    End If
                End If

        End Select

        ' Counted even for keys that match no case, and once more for the extra pass right after a
        ' split.
        totalstep = totalstep + 1
        Label4.Text = "steps : " & totalstep
        ' Redrawing also runs check_react, so a cube landing on a fatal cell or a switch reacts
        ' here.
        drawsquareD()
    End If

End Sub
''' <summary>
''' Places the sprite for the current pose, then runs the goal and tile checks. When joined, it
''' shows bmp(woodstyle * 2 - 2 + bardir, barseq); standing with bardir 2 and barseq 3 gives bmp(4,
''' 3). When split, it shows bmpC and forces all flags to 1, which also keeps check_fulfill from
''' running.
''' </summary>
Private Sub drawsquareD()
    ' Rolling past column 1 or row 1, or past column 16 or row 10, ends the game before the image
    ' or cell lookup is done.
    If pi < 1 Or pj < 1 Or pi > 16 Or pj > 10 Then
        game_loss()
        Exit Sub
    End If
    If deep = 2 Then woodstyle = 1
    If vert = 2 Then woodstyle = 2
    If hori = 2 Then woodstyle = 3

    ' Snapshots the pose before the split branch below can reset the flags.
    lbasex = basex
    lbasey = basey
    ldeep = deep
    lhori = hori
    lvert = vert
    If separated = True Then GoTo jump
    bmp(woodstyle * 2 - 2 + bardir, barseq).MakeTransparent(Color.Black)
    PictureBox2.Image = bmp(woodstyle * 2 - 2 + bardir, barseq)
jump:
    If separated = True Then
        vert = 1
        deep = 1
        hori = 1
        bmpC.MakeTransparent(Color.Black)
        PictureBox2.Image = bmpC
    End If

    ' Joined and split sprites use different offsets, (-17, +243) and (+33, +296), so the second
    ' assignment replaces the first when split. Parenting to PictureBox1 makes these coordinates
    ' relative to the board picture.
    PictureBox2.Location = New Point((pj - 1) * xshiftD + (pi - 1) * xshift - 17, (pj - 1) * yshiftD - (pi - 1) * yshift + 243)
    If separated = True Then PictureBox2.Location = New Point((pj - 1) * xshiftD + (pi - 1) * xshift + 33, (pj - 1) * yshiftD - (pi - 1) * yshift + 296)
    PictureBox2.Parent = PictureBox1
    PictureBox1.BackgroundImage = bmp1
    ' Only a standing bar can finish a level; check_fulfill also needs the goal cell.
    If vert = 2 Then check_fulfill()
    check_react()
End Sub

''' <summary>
''' Ends the level as a win when the standing, joined bar is on goali, goalj. It keeps the current
''' bar sprite in bmp2 for the end animation and starts Timer1.
''' </summary>
Private Sub check_fulfill()
        If pi <> goali Then Exit Sub
        If pj <> goalj Then Exit Sub
        If separated = True Then Exit Sub
        If started = True Then bmp2 = PictureBox2.Image
        Label3.Text = " Good Job. Congratulation ! "
        PictureBox2.Image = bmp2
        Timer1.Enabled = True
    End Sub

''' <summary>
''' Reacts to the tile codes under the bar. The anchor cell is tested first: ranges 44-47, 58-64 and
''' 91-96 and codes 48 and 57 end the game, and 53 and 78-88 run a switch routine. When joined, the
''' second cell of a lying bar gets the same tests. A standing bar is tested again with its own
''' list, where 50 also ends the game, 51 checks the goal, 54 splits the bar, and 52 and 65-74 run
''' the heavySwitch routines.
''' </summary>
Private Sub check_react()
        If pi < 1 Or pj < 1 Then
            game_loss()
            Exit Sub
        End If
        ' Select Case reads this value once, so switches that overwrite tempi through getbmpB do
        ' not change which case runs.
        tempi = datasquare(pi, pj)
        ' game_loss does not leave this routine; later tests still run and may call it again,
        ' which only repeats the same assignments.
        If tempi > 43 And tempi < 48 Then game_loss()
        If tempi > 57 And tempi < 65 Then game_loss()
        If tempi > 90 And tempi < 97 Then game_loss()
        Select Case tempi
            Case 48
                game_loss()
            Case 53
                lightSwitch()
            Case 57
                game_loss()
            Case 78
                lightSwitch()
            Case 79
                lightSwitch2()
            Case 80
                lightSwitch3()
            Case 81
                lightSwitch4()
            Case 82
                lightSwitch5()
            Case 83
                lightSwitch6()
            Case 84
                lightSwitch7()
            Case 85
                lightSwitch8()
            Case 86
                lightSwitch9()
            Case 87
                lightSwitch10()
            Case 88
                lightSwitch11()
        End Select
        ' A single cube only gets the anchor-cell tests above.
        If separated = True Then
            Exit Sub
        Else
            If deep = 2 Then
                ' Lying across rows, the bar also covers (pi, pj - 1). When pj is 1 this reads row
                ' 0, which is inside the array bounds, so the read does not throw.
                If datasquare(pi, pj - 1) > 43 And datasquare(pi, pj - 1) < 48 Then game_loss()
                If datasquare(pi, pj - 1) > 57 And datasquare(pi, pj - 1) < 65 Then game_loss()
                If datasquare(pi, pj - 1) > 90 And datasquare(pi, pj - 1) < 97 Then game_loss()
                Select Case datasquare(pi, pj - 1)
                    Case 48
                        game_loss()
                    Case 53
                        lightSwitch()
                    Case 57
                        game_loss()
                    Case 78
                        lightSwitch()
                    Case 79
                        lightSwitch2()
                    Case 80
                        lightSwitch3()
                    Case 81
                        lightSwitch4()
                    Case 82
                        lightSwitch5()
                    Case 83
                        lightSwitch6()
                    Case 84
                        lightSwitch7()
                    Case 85
                        lightSwitch8()
                    Case 86
                        lightSwitch9()
                    Case 87
                        lightSwitch10()
                    Case 88
                        lightSwitch11()
                End Select
            End If
            If hori = 2 Then
                ' Lying across columns, the bar also covers (pi + 1, pj); column 17 is still
                ' inside the array bounds.
                If datasquare(pi + 1, pj) > 43 And datasquare(pi + 1, pj) < 48 Then game_loss()
                If datasquare(pi + 1, pj) > 57 And datasquare(pi + 1, pj) < 65 Then game_loss()
                If datasquare(pi + 1, pj) > 90 And datasquare(pi + 1, pj) < 97 Then game_loss()
                Select Case datasquare(pi + 1, pj)
                    Case 48
                        game_loss()
                    Case 53
                        lightSwitch()
                    Case 57
                        game_loss()
                    Case 78
                        lightSwitch()
                    Case 79
                        lightSwitch2()
                    Case 80
                        lightSwitch3()
                    Case 81
                        lightSwitch4()
                    Case 82
                        lightSwitch5()
                    Case 83
                        lightSwitch6()
                    Case 84
                        lightSwitch7()
                    Case 85
                        lightSwitch8()
                    Case 86
                        lightSwitch9()
                    Case 87
                        lightSwitch10()
                    Case 88
                        lightSwitch11()
                End Select
            End If

            ' Standing-only list. Code 50 ends the game only here, so a bar lying across such a
            ' cell survives it.
            If vert = 2 Then
                Select Case datasquare(pi, pj)
                    Case 48
                        game_loss()
                    Case 50
                        game_loss()
                    Case 51
                        check_fulfill()
                    Case 53
                        lightSwitch()
                    Case 57
                        game_loss()
                    Case 52
                        heavySwitch()
                    Case 54
                        ' Splitting sets separated; the active cube is first drawn in its new cell
                        ' by the second pass through KeyDown.
                        separate()
                    Case 65
                        heavySwitch()
                    Case 66
                        heavySwitch2()
                    Case 67
                        heavySwitch3()
                    Case 68
                        heavySwitch4()
                    Case 69
                        heavySwitch5()
                    Case 70
                        heavySwitch6()
                    Case 71
                        heavySwitch7()
                    Case 72
                        heavySwitch8()
                    Case 73
                        heavySwitch9()
                    Case 74
                        heavySwitch10()
                End Select
            End If
        End If

End Sub
''' <summary>
''' Plays the end animation for both win and loss. For ticks 1 to 107 it lowers PictureBox2 by downj
''' pixels from its joined position and draws two lines onto bmp2 that move up as downj grows. Ticks
''' 108 to 150 only count. On tick 151 it resets downj, stops the timer, clears started and moves
''' the sprite away, so the next click on PictureBox1 loads a level.
''' </summary>
Private Sub timer1_tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' A new Graphics over bmp2 is created each tick and disposed below.
        Dim g2 As Graphics = Graphics.FromImage(bmp2)
        downj = downj + 1
        If downj < 108 Then
            PictureBox2.Location = New Point((pj - 1) * xshiftD + (pi - 1) * xshift - 17, (pj - 1) * yshiftD - (pi - 1) * yshift + 243 + downj)
            g2.DrawLine(Pens.Black, 94, 151 - downj, 92 - xshiftD, 150 - yshiftD - downj)
            g2.DrawLine(Pens.Black, 94, 151 - downj, 94 + xshift, 151 - yshift - downj)
            ' The black lines become transparent here, so each tick cuts two transparent edges
            ' into the sprite one pixel higher than the last.
            bmp2.MakeTransparent(Color.Black)
        End If
        g2.Dispose()
        If downj > 150 Then
            downj = 0
            Timer1.Enabled = False
            started = False
            pi = 5
            pj = 5
            PictureBox2.Location = New Point(-210, -200)
        End If
    End Sub
''' <summary>
''' Maps the tile code in tempi to an index into bmpFunc and loads bmpB with that image, overwriting
''' tempi. Codes 112-121 give 7, and 44-96 and 219-222 give 9; any other code is used as the index
''' directly. Since 48 falls inside 44-96 here, a cell rewritten to 48 is redrawn with image 9.
''' </summary>
Private Sub getbmpB()
    ' Runs before the 44-96 test, and 7 is outside that range, so the result stays 7.
    If tempi > 111 And tempi < 122 Then tempi = 7
    If tempi > 43 And tempi < 97 Then tempi = 9
    If tempi > 218 And tempi < 223 Then tempi = 9
    bmpB = bmpFunc(tempi)
End Sub
''' <summary>
''' Triggered by codes 53 and 78. It toggles every 59 cell to 112 and every 112 cell to 59,
''' redrawing only changed cells on bmp1. Codes 112-121 pass every check in check_react while 59
''' ends the game, so each trigger swaps which cells can be crossed. The ElseIf keeps a cell from
''' flipping twice in one pass.
''' </summary>
Private Sub lightSwitch()
    Dim j As Integer
    For j = 1 To 10
        For i = 1 To 16
            If datasquare(i, j) = 59 Then
                datasquare(i, j) = 112
                tempi = 112
                getbmpB()
            ElseIf datasquare(i, j) = 112 Then
                datasquare(i, j) = 59
                tempi = 59
                getbmpB()
            Else
                ' Unchanged cells skip the redraw.
                GoTo jump
            End If
            bmpB.MakeTransparent(Color.Black)
            g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
jump:
        Next i
    Next j
    PictureBox1.Image = bmp1
End Sub
''' <summary>
''' Triggered by code 79: toggles 44 and 114 with the same If-ElseIf pattern.
''' </summary>
Private Sub lightSwitch2()
    Dim j As Integer
    For j = 1 To 10
        For i = 1 To 16
            If datasquare(i, j) = 44 Then
                datasquare(i, j) = 114
                tempi = 114
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            ElseIf datasquare(i, j) = 114 Then
                datasquare(i, j) = 44
                tempi = 44
                getbmpB()
            Else
                GoTo jump
            End If
            bmpB.MakeTransparent(Color.Black)
            g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
jump:
        Next i
    Next j
    PictureBox1.Image = bmp1
End Sub
''' <summary>
''' Triggered by code 80. One-way: turns every 114 back to 44, so repeated triggers change nothing
''' more.
''' </summary>
Private Sub lightSwitch3()
    Dim j As Integer
    For j = 1 To 10
        For i = 1 To 16
            If datasquare(i, j) = 114 Then
                datasquare(i, j) = 44
                tempi = 44
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next i
    Next j
    PictureBox1.Image = bmp1
End Sub
''' <summary>
''' Triggered by code 81. One-way: turns 112 into 48, which ends the game and which none of the
''' switch routines turns back.
''' </summary>
Private Sub lightSwitch4()
    Dim j As Integer
    For j = 1 To 10
        For i = 1 To 16
            If datasquare(i, j) = 112 Then
                datasquare(i, j) = 48
                tempi = 48
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next i
    Next j
    PictureBox1.Image = bmp1
End Sub
''' <summary>
''' Triggered by code 82. It toggles 91 with 113, then runs a second test on the same cell that
''' toggles 44 with 114. A cell changed by the first test now holds 113 or 91, so the second test
''' leaves it alone.
''' </summary>
Private Sub lightSwitch5()
    Dim j As Integer
    For j = 1 To 10
        For i = 1 To 16
            If datasquare(i, j) = 91 Then
                datasquare(i, j) = 113
                tempi = 113
                getbmpB()
            ElseIf datasquare(i, j) = 113 Then
                datasquare(i, j) = 91
                tempi = 91
                getbmpB()
            Else
                GoTo jump
            End If
            bmpB.MakeTransparent(Color.Black)
            g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
jump:
            ' Reached both after a redraw and through the GoTo above, so every cell gets this
            ' second test.
            If datasquare(i, j) = 44 Then
                datasquare(i, j) = 114
                tempi = 114
                getbmpB()
            ElseIf datasquare(i, j) = 114 Then
                datasquare(i, j) = 44
                tempi = 44
                getbmpB()
            Else
                GoTo jump1
            End If
            bmpB.MakeTransparent(Color.Black)
            g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
jump1:
        Next i
    Next j
    PictureBox1.Image = bmp1
End Sub

''' <summary>
''' Triggered by code 83. One-way: turns 112 into 59.
''' </summary>
Private Sub lightSwitch6()
    Dim j As Integer
    For j = 1 To 10
        For i = 1 To 16
            If datasquare(i, j) = 112 Then
                datasquare(i, j) = 59
                tempi = 59
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next i
    Next j
    PictureBox1.Image = bmp1
End Sub
''' <summary>
''' Triggered by code 84. One-way: 118 becomes 45 and 113 becomes 61.
''' </summary>
Private Sub lightSwitch7()
    Dim j As Integer
    For j = 1 To 10
        For i = 1 To 16
            If datasquare(i, j) = 118 Then
                datasquare(i, j) = 45
                tempi = 45
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 113 Then
                datasquare(i, j) = 61
                tempi = 61
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next i
    Next j
    PictureBox1.Image = bmp1
End Sub

''' <summary>
''' Triggered by code 85. 112 becomes 48, then 59 becomes 114. The 112 test comes first, so a cell
''' that starts at 59 ends at 114, not 48.
''' </summary>
Private Sub lightSwitch8()
    Dim j As Integer
    For j = 1 To 10
        For i = 1 To 16
            If datasquare(i, j) = 112 Then
                datasquare(i, j) = 48
                tempi = 48
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 59 Then
                datasquare(i, j) = 114
                tempi = 114
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next i
    Next j
    PictureBox1.Image = bmp1
End Sub

''' <summary>
''' Triggered by code 86. One-way rewrites: 119, 120 and 121 become 92, 93 and 94, and 44 becomes
''' 114.
''' </summary>
Private Sub lightSwitch9()
    Dim j As Integer
    For j = 1 To 10
        For i = 1 To 16
            If datasquare(i, j) = 119 Then
                datasquare(i, j) = 92
                tempi = 92
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 120 Then
                datasquare(i, j) = 93
                tempi = 93
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 121 Then
                datasquare(i, j) = 94
                tempi = 94
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 44 Then
                datasquare(i, j) = 114
                tempi = 114
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next i
    Next j
    PictureBox1.Image = bmp1
End Sub

''' <summary>
''' Triggered by code 87. The two rewrites cannot chain: 119 becomes 92, which the 93 test does not
''' match, and 93 becomes 120.
''' </summary>
Private Sub lightSwitch10()
    Dim j As Integer
    For j = 1 To 10
        For i = 1 To 16
            If datasquare(i, j) = 119 Then
                datasquare(i, j) = 92
                tempi = 92
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 93 Then
                datasquare(i, j) = 120
                tempi = 120
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next i
    Next j
    PictureBox1.Image = bmp1
End Sub


''' <summary>
''' Triggered by code 88. One-way rewrites: 118 to 45, 113 to 61, and both 112 and 115 to 48.
''' </summary>
Private Sub lightSwitch11()
    Dim j As Integer
    For j = 1 To 10
        For i = 1 To 16
            If datasquare(i, j) = 118 Then
                datasquare(i, j) = 45
                tempi = 45
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 113 Then
                datasquare(i, j) = 61
                tempi = 61
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 112 Then
                datasquare(i, j) = 48
                tempi = 48
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 115 Then
                datasquare(i, j) = 48
                tempi = 48
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next i
    Next j
    PictureBox1.Image = bmp1
End Sub
''' <summary>
''' Reached only when the bar stands on code 52 or 65. It toggles 61 and 113 across the board with
''' the same If-ElseIf pattern as lightSwitch, with columns in the outer loop; scan order does not
''' matter because each cell is tested only against its own code.
''' </summary>
Private Sub heavySwitch()
    For i = 1 To 16
        For j = 1 To 10
            If datasquare(i, j) = 61 Then
                datasquare(i, j) = 113
                tempi = 113
                getbmpB()
            ElseIf datasquare(i, j) = 113 Then
                datasquare(i, j) = 61
                tempi = 61
                getbmpB()
            Else
                GoTo jump
            End If
            bmpB.MakeTransparent(Color.Black)
            g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
jump:
        Next j
    Next i
    PictureBox1.Image = bmp1
End Sub

''' <summary>
''' Standing on 66: 47 becomes 115 for good, and 45 and 118 toggle. A cell just changed from 47
''' holds 115, so it skips the toggle.
''' </summary>
Private Sub heavySwitch2()
    For i = 1 To 16
        For j = 1 To 10
            If datasquare(i, j) = 47 Then
                datasquare(i, j) = 115
                tempi = 115
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 45 Then
                datasquare(i, j) = 118
                tempi = 118
                getbmpB()
            ElseIf datasquare(i, j) = 118 Then
                datasquare(i, j) = 45
                tempi = 45
                getbmpB()
            Else
                GoTo jump
            End If
            bmpB.MakeTransparent(Color.Black)
            g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
jump:
        Next j
    Next i
    PictureBox1.Image = bmp1
End Sub

''' <summary>
''' Standing on 67: toggles 45 with 118 and 91 with 113, with each cell redrawn inside the branch
''' that changed it.
''' </summary>
Private Sub heavySwitch3()
    For i = 1 To 16
        For j = 1 To 10
            If datasquare(i, j) = 45 Then
                datasquare(i, j) = 118
                tempi = 118
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            ElseIf datasquare(i, j) = 118 Then
                datasquare(i, j) = 45
                tempi = 45
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 91 Then
                datasquare(i, j) = 113
                tempi = 113
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            ElseIf datasquare(i, j) = 113 Then
                datasquare(i, j) = 91
                tempi = 91
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next j
    Next i
    PictureBox1.Image = bmp1
End Sub

''' <summary>
''' Standing on 68: toggles 45 with 118 and turns 112 into 48.
''' </summary>
Private Sub heavySwitch4()
    For i = 1 To 16
        For j = 1 To 10
            If datasquare(i, j) = 45 Then
                datasquare(i, j) = 118
                tempi = 118
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            ElseIf datasquare(i, j) = 118 Then
                datasquare(i, j) = 45
                tempi = 45
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 112 Then
                datasquare(i, j) = 48
                tempi = 48
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next j
    Next i
    PictureBox1.Image = bmp1
End Sub
''' <summary>
''' Standing on 69: turns 118 into 48.
''' </summary>
Private Sub heavySwitch5()
    For i = 1 To 16
        For j = 1 To 10
            If datasquare(i, j) = 118 Then
                datasquare(i, j) = 48
                tempi = 48
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
End If
        Next j
    Next i
    PictureBox1.Image = bmp1
End Sub
''' <summary>
''' Standing on 70: toggles 117 and 91; the ElseIf makes each cell flip once per pass.
''' </summary>
Private Sub heavySwitch6()
    For i = 1 To 16
        For j = 1 To 10
            If datasquare(i, j) = 117 Then
                datasquare(i, j) = 91
                tempi = 91
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            ElseIf datasquare(i, j) = 91 Then
                datasquare(i, j) = 117
                tempi = 117
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next j
    Next i
    PictureBox1.Image = bmp1
End Sub
''' <summary>
''' Standing on 71: toggles 119 and 92.
''' </summary>
Private Sub heavySwitch7()
    For i = 1 To 16
        For j = 1 To 10
            If datasquare(i, j) = 119 Then
                datasquare(i, j) = 92
                tempi = 92
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            ElseIf datasquare(i, j) = 92 Then
                datasquare(i, j) = 119
                tempi = 119
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next j
    Next i
    PictureBox1.Image = bmp1
End Sub

''' <summary>
''' Standing on 72: turns both 112 and 114 into 48.
''' </summary>
Private Sub heavySwitch8()
    For i = 1 To 16
        For j = 1 To 10
            If datasquare(i, j) = 112 Then
                datasquare(i, j) = 48
                tempi = 48
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 114 Then
                datasquare(i, j) = 48
                tempi = 48
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next j
    Next i
    PictureBox1.Image = bmp1
End Sub

''' <summary>
''' Standing on 73: 91 becomes 116 and 115 becomes 47.
''' </summary>
Private Sub heavySwitch9()
    For i = 1 To 16
        For j = 1 To 10
            If datasquare(i, j) = 91 Then
                datasquare(i, j) = 116
                tempi = 116
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 115 Then
                datasquare(i, j) = 47
                tempi = 47
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next j
    Next i
    PictureBox1.Image = bmp1
End Sub

''' <summary>
''' Standing on 74: toggles 112 with 92 and 115 with 47. The two pairs share no code, so a cell
''' changes at most once.
''' </summary>
Private Sub heavySwitch10()
    For i = 1 To 16
        For j = 1 To 10
            If datasquare(i, j) = 112 Then
                datasquare(i, j) = 92
                tempi = 92
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            ElseIf datasquare(i, j) = 92 Then
                datasquare(i, j) = 112
                tempi = 112
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
            If datasquare(i, j) = 115 Then
                datasquare(i, j) = 47
                tempi = 47
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            ElseIf datasquare(i, j) = 47 Then
                datasquare(i, j) = 115
                tempi = 115
                getbmpB()
                bmpB.MakeTransparent(Color.Black)
                g.DrawImage(bmpB, 30 + xshiftD * (j - 1) + xshift * (i - 1), 350 + yshiftD * (j - 1) - yshift * (i - 1))
            End If
        Next j
    Next i
    PictureBox1.Image = bmp1
End Sub
''' <summary>
''' Splits the standing bar into two single cubes. It finds the current cell among the trigger
''' entries of posix and posiy, then moves the active cube to the next entry and the other cube to
''' the one after. On level 9, standing on (3, 4) puts the active cube at (8, 2) and the other at
''' (8, 8). The other cube is drawn here.
''' </summary>
Private Sub separate()
    deep = 1
    hori = 1
    vert = 1
    ' Clearing the key code matters here. separate is reached from drawsquareD inside KeyDown's
    ' unsplit branch, and KeyDown then falls into its split branch in the same call. With keycode 0,
    ' no case there matches, so that pass only adds a step and draws the cubes at their new cells.
    keycode = 0
    separated = True
    ' Up to five triples are scanned, entries 0-2, 3-5 and so on up to 12-14; Exit For keeps the
    ' first match.
    For i = 1 To 5
        If pi = posix(i * 3 - 3) Then
            If pj = posiy(i * 3 - 3) Then
                pi = posix(i * 3 - 2)
                pj = posiy(i * 3 - 2)
                pi2 = posix(i * 3 - 1)
                pj2 = posiy(i * 3 - 1)
                Exit For
            End If
        End If
    Next i
    bmpDump.MakeTransparent(Color.Black)
    PictureBox3.Image = bmpDump
    PictureBox3.Location = New Point((pj2 - 1) * xshiftD + (pi2 - 1) * xshift + 33, (pj2 - 1) * yshiftD - (pi2 - 1) * yshift + 296)
    PictureBox3.Parent = PictureBox1
    PictureBox2.Parent = PictureBox1

End Sub

''' <summary>
''' Ends the level as a loss. It swaps the bar sprite for bmpGO, sets gameloss so KeyDown ignores
''' keys and the next load replays this level, and starts the same Timer1 animation used for a win.
''' </summary>
Private Sub game_loss()
    bmp2 = bmpGO
    Label3.Text = " Sorry !   You loss the game.  "
    gameloss = True
    PictureBox2.Image = bmp2
    Timer1.Enabled = True
End Sub
Private Sub bgbmp_replaced()
    PictureBox1.BackgroundImage = bmp1
End Sub

''' <summary>
''' Loads the level table and the split positions. PictureBox1_Click reads each str16xxx entry as 10
''' rows of 16 characters, one tile code per character. str16xxx(0) is never filled, so game_level
''' must be 1 to 34 when a level is parsed. This routine also resets the step counter and clears the
''' result label.
''' </summary>
Private Sub databank()
    Label3.Text = "   "
    totalstep = 0
    str16xxx(1) = "8111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111113111111111111111111111111111111111111111111111111111111"

    str16xxx(2) = "1810000000000000111111000000000011111111100000000111111111000000000001131100000000000011100000000000000000000000000000000000000000000000000000000000000000000000"

    str16xxx(3) = "000000111100111011110011A100131011N100111100111011110011110011101811;;1111==111011110011110000000000000000000000000000000000000000000000000000000000000000000000"

    str16xxx(4) = "0000000000000000000000000000000000000011111110008111001110011000111111111001111011110000000113101111000000011110000000000000111000000000000000000000000000000000"

    str16xxx(5) = "0000222222200000000022222220000001111000001110000111000000011000018100000001100001110011112222200111001111222220000000131002212000000011100222200000000000000000"

    str16xxx(6) = "00000000000111101111pp1N11111810111100000000111011O1000000000000111100000000000000111P111111100000000000001111O0111000000011111013111,,1111110001111000000000000"

    str16xxx(7) = "8111011111100000100101001110111110000100111110001111110000011110000011100101131000001110010011100000001001100000011111111111111101111111111000000010000111000000"

    str16xxx(8) = "00000000000000000000000011110000000000001111000011100000100111101811111110001310111000011A0011101110000111001110011=00010000000000111111000000000000000000000000"

    str16xxx(9) = "1111011111011111111101111101111111110111110111111161011111111111111101111101113111110111110111111111011111011111118101111101111111110111110111111111011111011111"

    str16xxx(10) = "0000000000000000000000000000000011110001000111101811000100011610111111111111111000000013100000000000001110000000000000000000000000000000000000000000000000000000"

    str16xxx(11) = "01110000011111100131;;1==18116100111000001111=000000000000111=000000000000001100000000000000010000000000000001000000000000001100000011111001110000001N001111A100"

    str16xxx(12) = "000111r000000000000131r000000000000111000000000000010001111110000001000110011100008111111001110000000001P0000100000000011110010000000001111111000000000000111000"

    str16xxx(13) = "0000000000000A0000000011100111000000001B11111-0000001111100110000000131=0001100000111110001111000118100000111100011110011111000000000011100000000000001110000000"

    'Level 14
    str16xxx(14) = "0111211112111100011000000001110001100000000011100111000111001810011122213100111001110021110010000001002222211000000111221222000000001122222200000000111001100000"
    str16xxx(15) = "0000000001110000000011100111000001==18111111111001--111000000A100100000000000110010000000000011001000000011111100111110001110000001131000111000000011100011111B0"
    str16xxx(16) = "000000011100111000001qq111,,C11011--10011100111011111000R000000011000000000000000100000600000000010000010000000011100011100Q1100181111111pp1310011100011100Q1100"
    str16xxx(17) = "000000000000000000600000000111000616==AB1--131000060000000011100000000000000000000000000000000000001110001110000000181111161000000011100011100000000000000000000"
    str16xxx(18) = "1110000000000000111111111-0011101110000=11111310111000000000EF1018100000000000001110000000000000111000[11111A00011111111p00110001N10000000011000111000000001D000"
    str16xxx(19) = "0000000N0000000011P100010000000011111001000000001S181111;;11,,11111110001000100011P1=0001000100010000000O001110010000000001131001,,A0000001111000000000000000000"
    str16xxx(20) = "1811111111O1111000000110000001100000011000000110000000000000011000000000000001101110011,,1S11110131001100000000011100110000000000110011000000000011pp11111N11110"
    str16xxx(21) = "000000000000111000111pp111,,11100011100Q810011100011100111000000001Q10061Q00000000111001110000001111000111;;N1101O0000000000111000000000000013100000000000001110"
    str16xxx(22) = "0000000011000000000000011100000011001111110000001811110010000000111100001000111001100000A111131000100000B100111000111-00110000000001110011000000000=111111000000"

    str16xxx(23) = "000000110000111000001111110013100111111T1111111001811T0011111=00011100000011100000100000000100000010000000010000001-0000001100000011000000110000000A000000B00000"

    str16xxx(24) = "011100000000111001B1000000001R100111000111ee11101111-001310011b01000100111000010P0001002220000101,,11122222111e00001812222216100000111222221110000011111[0000000"

    str16xxx(25) = "000000000000000000000000000111100000[1111111A160008==1B1000111100F1001100000010001100100000001000111110000011100011100111\\13100000000G1-00111000000000000000000"
    str16xxx(26) = "0001100000000000000111000000000000011R00000111,000001111;00131,0000000011[[111000011000110000000011C1pp1100000000181000110001110011100011U1111100000000000001110"
    str16xxx(27) = "000000111100006000000011Q11100100000011111110010011pp111100111100111=001000110000111000100080000001000011100000000A0000131=0000000000001110000000000000000000000"

    str16xxx(28) = "1110000111111110181111111110011011100001100001100000000000001H100000000000001100111002222100QP00131222222200111011122222222211100000022222221110000000p11r000000"

    str16xxx(29) = "011rr1100000000001100111000000002280011110000000220000011100000022000000111000002111000001160000013100000011111001111110001P1110001001100011100000100111rr111000"
    str16xxx(30) = "00Wyy10001]]A00000000100010000000000011111000000I;;111181111,,B0000001111100000000000=100100000000000=1001wwN0001110011001000000131[[10001000000111-000001ssV000"
    str16xxx(31) = "0001111122111100000131100000210000011100000021I00000000211ss111000800002200000100B12000220000010222200011[00[110222121221200A1=012222222222210000212220022221000"
    str16xxx(32) = "000000000000111[001110000B00131[00111ss111--111[00111001110001000022200X110002000002000111002220000100011100111001111==1X1pp1810011I100A000011100111100000000000"

    str16xxx(33) = "00000000000001J000011pp11000111000111==11001B1100013100011111000001110000111000000000000001100000000011100180000011//1A100110000011--111111100000000000000000000"

    str16xxx(34) = "0000011Q1110000000000111111=000011100Q11Q1111100181111111QQ11Q000000011Q11Q1110000000111111Q110011100111111Q1110131pp1Q100111QA011100111000111101110000000001110"

    ' A Case with no body leaves posix and posiy as they were; each level listed with values
    ' replaces both arrays with a new array literal.
    Select Case game_level
        Case 9
            posix = {3, 8, 8}
            posiy = {4, 2, 8}
        Case 10
            posix = {14, 3, 13}
            posiy = {4, 4, 4}
        Case 11
            posix = {14, 13, 11}
            posiy = {2, 2, 2}
        Case 12
        Case 13
        Case 14
        Case 15
        Case 16
            posix = {8, 14, 2}
            posiy = {6, 3, 9}
        Case 17
            ' Level 17 defines five triples, the most that separate reads. For example, standing
            ' on (11, 8) moves the active cube to (2, 3) and the other to (3, 2).
            posix = {11, 2, 3, 3, 7, 9, 4, 4, 2, 2, 3, 4, 3, 3, 2}
            posiy = {8, 3, 2, 2, 3, 3, 3, 3, 3, 3, 2, 3, 4, 4, 3}
        Case 21
            posix = {8, 14, 14}
            posiy = {5, 2, 8}
        Case 22
        Case 23
        Case 24
            posix = {13, 13, 3}
            posiy = {8, 8, 3}
        Case 25
            posix = {15, 7, 9}
            posiy = {3, 8, 8}
        Case 26
        Case 27
            posix = {15, 14, 12}
            posiy = {1, 4, 6}
        Case 28
        Case 29
            posix = {12, 13, 15}
            posiy = {6, 10, 7}
    End Select

End Sub
End Class
