' Drives the real Form1 as a player does: menu items, and clicks on the board through the
' PictureBox's own MouseClick event. Needs a display and the images in the working folder.
Public Class Form1Tests
    Private Shared Function Open() As Form1
        Dim f As New Form1
        f.Show()
        Return f
    End Function
    Private Shared Sub Tap(f As Form1, x As Integer, y As Integer)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.PictureBox1, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub
    ' Clicks the crossings given as px, py pairs, in turn.
    Private Shared Sub Play(f As Form1, ParamArray cells() As Integer)
        For k As Integer = 0 To cells.Length - 1 Step 2
            Tap(f, 19 + 31 * cells(k), 19 + 31 * cells(k + 1))
        Next
    End Sub
    ' What stands on crossing (px, py): 0 empty, 1 black, 2 white, 3 filled after a win.
    Private Shared Function Z(f As Form1, px As Integer, py As Integer) As Integer
        Dim arr As Array = GetType(Form1).GetField("arr", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
        Return CType(arr.GetValue(px, py), Form1.POINTAPI).Z1
    End Function
    ' Starts Play > With PC and gives the computer's colour, drawn at random.
    Private Shared Function WithPC(f As Form1) As Integer
        f.人機對戰ToolStripMenuItem.PerformClick()
        Return If(f.Label1.Text = "You Play Black", 2, 1)
    End Function
    ' A new With PC game, paused while the crossings are clicked in turn, the player's first; then
    ' Continue. Gives the computer's colour.
    Private Shared Function Paused(f As Form1, ParamArray cells() As Integer) As Integer
        Dim pc As Integer = WithPC(f)
        f.暫停ToolStripMenuItem.PerformClick()
        Play(f, cells)
        f.繼續ToolStripMenuItem.PerformClick()
        Return pc
    End Function
    Private Shared Function Stones(f As Form1) As Integer
        Return Enumerable.Range(0, 225).Count(Function(k) Z(f, k \ 15, k Mod 15) = 1 Or Z(f, k \ 15, k Mod 15) = 2)
    End Function

    <Fact>
    Public Sub StartShowsTitleLabelAndMenus()
        Using f = Open()
            Assert.Equal("For Anna", f.Text)
            Assert.Equal("Gobang", f.Label1.Text)
            Assert.Equal({"Play", "Function", "Operate", "End"}, f.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(m) m.Text))
        End Using
    End Sub

    <Fact>
    Public Sub WithSomeoneAlternatesAndSnapsToCrossings()
        Using f = Open()
            f.玩家對戰ToolStripMenuItem.PerformClick()
            Play(f, 7, 7)
            Tap(f, 19 + 31 * 8 - 6, 19 + 31 * 7 + 4)
            Tap(f, 19 + 31 * 3 + 15, 19 + 31 * 3)
            Play(f, 7, 7, 9, 7)
            Assert.Equal({1, 2, 0, 1}, {Z(f, 7, 7), Z(f, 8, 7), Z(f, 3, 3), Z(f, 9, 7)})
            Assert.Equal(3, Stones(f))
        End Using
    End Sub

    <Fact>
    Public Sub FiveInARowWinsAndNearMissesDoNot()
        Using f = Open()
            f.玩家對戰ToolStripMenuItem.PerformClick()
            ' Black: a four, a five broken by an empty crossing, one broken by white, then the five.
            Play(f, 0, 0, 2, 2, 1, 0, 10, 10, 2, 0, 12, 10, 3, 0, 10, 12, 5, 0, 14, 14, 0, 2, 12, 12, 1, 2, 14, 10, 3, 2, 14, 12, 4, 2, 8, 14)
            Assert.Equal("", f.Label1.Text)
            Play(f, 4, 0)
            Assert.Equal("Black Win", f.Label1.Text)
            Play(f, 7, 7)
            Assert.Equal(3, Z(f, 7, 7))
            f.玩家對戰ToolStripMenuItem.PerformClick()
            Play(f, 0, 5, 5, 1, 0, 7, 4, 2, 0, 9, 3, 3, 0, 11, 2, 4, 0, 13)
            Assert.Equal("", f.Label1.Text)
            Play(f, 1, 5)
            Assert.Equal("White Win", f.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WithPCAnswersBlocksAFourAndCompletesItsOwn()
        Using f = Open()
            Dim pc As Integer = WithPC(f)
            Assert.Equal(2 - pc, Stones(f))
            Play(f, 3, 3)
            Assert.Equal(4 - pc, Stones(f))
            ' The player's open three is stopped at one end, a four with one end closed at the other.
            pc = Paused(f, 5, 10, 0, 0, 6, 10, 14, 0, 7, 10)
            Assert.True(Z(f, 4, 10) = pc Or Z(f, 8, 10) = pc)
            pc = Paused(f, 2, 3, 2, 2, 2, 4, 12, 0, 2, 5, 12, 14, 2, 6)
            Assert.Equal(pc, Z(f, 2, 7))
            ' As white, it makes its own split three an open four before it stops the player's.
            Do
                pc = Paused(f, 3, 9, 3, 5, 4, 9, 4, 5, 6, 9, 6, 5, 14, 14)
            Loop Until pc = 2
            Assert.Equal(2, Z(f, 5, 5))
            ' The computer's own four makes five.
            pc = Paused(f, 0, 0, 10, 3, 0, 14, 10, 4, 14, 0, 10, 5, 14, 14, 10, 6, 0, 7)
            Assert.Equal(If(pc = 1, "Black Win", "White Win"), f.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PauseLetsBothColoursPlayAndContinueGivesTheComputerItsTurn()
        Using f = Open()
            WithPC(f)
            Dim n As Integer = Stones(f)
            f.暫停ToolStripMenuItem.PerformClick()
            Play(f, 3, 3, 4, 4)
            Assert.Equal(n + 2, Stones(f))
            Assert.Equal(3, Z(f, 3, 3) + Z(f, 4, 4))
            f.悔棋ToolStripMenuItem.PerformClick()
            f.繼續ToolStripMenuItem.PerformClick()
            Assert.Equal(n + 2, Stones(f))
        End Using
    End Sub

    <Fact>
    Public Sub UndoTakesBackStonesInTurn()
        Using f = Open()
            f.玩家對戰ToolStripMenuItem.PerformClick()
            f.悔棋ToolStripMenuItem.PerformClick()
            Play(f, 7, 7, 8, 7, 9, 7)
            f.悔棋ToolStripMenuItem.PerformClick()
            f.悔棋ToolStripMenuItem.PerformClick()
            Assert.Equal({1, 0, 0}, {Z(f, 7, 7), Z(f, 8, 7), Z(f, 9, 7)})
            Play(f, 3, 3)
            f.悔棋ToolStripMenuItem.PerformClick()
            Play(f, 4, 4)
            Assert.Equal({0, 2}, {Z(f, 3, 3), Z(f, 4, 4)})
        End Using
    End Sub

    <Fact>
    Public Sub SequenceShowsAndHidesMoveNumbers()
        Using f = Open()
            f.玩家對戰ToolStripMenuItem.PerformClick()
            Play(f, 7, 7, 8, 7)
            f.載入棋譜ToolStripMenuItem.PerformClick()
            Dim marks = f.PictureBox1.Controls.Cast(Of Label)
            Assert.Equal({"1", "2"}, marks.Select(Function(l) l.Text))
            Assert.Equal({New Point(222, 222), New Point(253, 222)}, marks.Select(Function(l) l.Location))
            Assert.Equal(Color.Red, marks.First.ForeColor)
            f.載入棋譜ToolStripMenuItem.PerformClick()
            Assert.Empty(f.PictureBox1.Controls)
        End Using
    End Sub

    <Fact>
    Public Sub EndClosesTheProgram()
        Using p = Process.Start(New ProcessStartInfo("mono", "WindowsApplication2.exe") With {.UseShellExecute = False})
            ' Mono shows the window once and then makes it anew, so the click waits for the second one.
            Const find As String = "xdotool search --sync --onlyvisible --name '^For Anna$'"
            Process.Start("timeout", "30 sh -c """ & find & "; sleep 1; " & find & " mousemove --window %1 247 16 click 1""").WaitForExit()
            Assert.True(p.WaitForExit(10000))
        End Using
    End Sub
End Class
