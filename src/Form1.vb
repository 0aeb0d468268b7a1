Public Class Form1
    ''' <summary>
    ''' Runs reset on a second thread; Form1_Load starts it once, and it lives as long as the
    ''' program does.
    ''' </summary>
    Public TwoThread As System.Threading.Thread
    ''' <summary>
    ''' False while black is to move, and black always starts, since locarray clears it; PP and the
    ''' undo handler flip it after each stone.
    ''' </summary>
    Dim whiteToMove As Boolean '布林值，判斷時間
    ''' <summary>
    ''' True in the two-player game and while a computer game is paused; while it is True, PP never
    ''' calls PM.
    ''' </summary>
    Dim sel As Boolean '判斷模式
    ''' <summary>
    ''' Set by judge on a win, so that PP stops calling PM for the rest of that game.
    ''' </summary>
    Dim done As Boolean '判斷模式
    Dim numbersShown As Boolean '判斷模式
    ''' <summary>
    ''' MC + 1 is the stone value the computer plays, and CM + 1 is the player's. The computer-game
    ''' menu handler sets one of them to 0 and the other to 1.
    ''' </summary>
    Dim MC As Byte, CM As Byte '判斷電腦與玩家顏色
    ''' <summary>
    ''' One crossing: X1 and Y1 are the pixel corner where its stone is drawn, and Z1 is 0 for
    ''' empty, 1 for black, 2 for white, or 3 once judge has locked the board.
    ''' </summary>
    Structure POINTAPI
        Public Y1 As Short
        Public X1 As Short
        Public Z1 As Byte
    End Structure
    Structure estimate
        Public sorce1 As Short
        Public sorce2 As Short
    End Structure
    ''' <summary>
    ''' One move: col and row hold the clicked pixel (col comes from Y, row from X), and px and py
    ''' hold the crossing it landed on.
    ''' </summary>
    Structure record
        Public col As Integer
        Public row As Integer
        Public px As Byte
        Public py As Byte
    End Structure
    ''' <summary>
    ''' Moves in the order they were played. i is the count, and pos(i) is the spare slot that the
    ''' next click writes into; PP grows the array and the undo handler shrinks it.
    ''' </summary>
    Dim pos(i) As record
    ''' <summary>
    ''' Indexed as (px, py), with px counting across and py counting down.
    ''' </summary>
    Dim arr(14, 14) As POINTAPI
    Dim black As New Bitmap("Black.bmp")
    Dim white As New Bitmap("White.bmp")
    ''' <summary>
    ''' Drawn straight onto the picture box surface by reset on the background thread.
    ''' </summary>
    Dim g As Graphics '宣告全域
    Dim i As Byte
    Dim cc As SByte
    ' The four lines through a crossing: across, down and both diagonals, as steps in (px, py).
    Dim dx() As Integer = {0, 1, 1, 1}, dy() As Integer = {1, 0, 1, -1}

    ''' <summary>
    ''' The undo item's handler has no Handles clause, so its Click event is wired here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler 悔棋ToolStripMenuItem.Click, AddressOf 悔棋ToolStripMenuItem_Click
    End Sub

    ''' <summary>
    ''' Maps a pixel to the nearest crossing, with lines at 19 + 31k, then places the side to move,
    ''' checks for a win and may hand the turn to the computer.
    ''' </summary>
    Private Sub PP(ByVal col As Integer, ByVal row As Integer) '棋盤, 玩家
        Dim px As Byte, py As Byte
        col = col - 19
        row = row - 19
        ' Repeated subtraction is division by 31: the quotient goes to py and the remainder stays
        ' in col.
        While col >= 31
            col = col - 31
            py += 1
        End While
        While row >= 31
            row = row - 31
            px += 1
        End While
        ' A remainder above 21 lies within 10 pixels of the next line. For example, Y = 49 gives
        ' col 30 and py 0, so this makes py 1 and col 0.
        If col > 21 Then '判斷是否為擺棋區
            py = py + 1 '若是該區則自身
            col = 0
        End If
        If row > 21 Then
            px = px + 1
            row = 0
        End If
        ' A crossing off the board or already taken makes the click do nothing at all, not even
        ' the computer check.
        If py > 14 Or px > 14 Then '判斷是否超過邊緣
        ElseIf py < 0 Or px < 0 Then
        ElseIf arr(px, py).Z1 <> 0 Then
        Else
            ' A remainder from 11 to 21 is too far from both lines, so no stone is placed.
            If Math.Abs(col) <= 10 And Math.Abs(row) <= 10 Then '如果誤差小於10
                If Not whiteToMove Then '是否計時
                    arr(px, py).Z1 = 1
                    pos(i).px = px
                    pos(i).py = py
                Else
                    arr(px, py).Z1 = 2
                    pos(i).px = px
                    pos(i).py = py
                End If
                ' Adding 1 flips a Boolean. True converts to -1, so True + 1 = 0 gives False, and
                ' False + 1 = 1 gives True.
                whiteToMove = whiteToMove + 1 '直接用布林值判斷時間，大大節省記憶體
                ' i counts the stone before judge reads pos(i - 1). The ReDim afterwards adds the
                ' spare slot for the next move.
                i += 1
                judge()
                ReDim Preserve pos(i)
            End If
            If Not done Then
                ' This runs only in computer mode and not while paused. With MC 1 (player black),
                ' the computer moves when whiteToMove is True. With MC 0, it moves on black's turn.
                ' This also runs after a click that placed no stone.
                If Not sel And CBool(MC) = whiteToMove Then
                    PM()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the newest stone is tested, because any new five must pass through it.
    ''' </summary>
    Private Sub judge() '判斷勝負
        Dim side As Byte = arr(pos(i - 1).px, pos(i - 1).py).Z1
        If five(pos(i - 1).px, pos(i - 1).py, side) Then
            If side = 1 Then
                Label1.Text = "Black Win"
            Else
                Label1.Text = "White Win"
            End If
            ' Filling every empty crossing with 3 makes PP reject all clicks and leaves PM with no
            ' crossing to choose.
            complete()
            done = True
        End If
    End Sub
    ''' <summary>
    ''' True when a stone of side at (px, py) stands, or would stand, in five or more of side's in a
    ''' row.
    ''' </summary>
    Private Function five(ByVal px As Integer, ByVal py As Integer, ByVal side As Byte) As Boolean
        Dim n0 As SByte, n1 As SByte
        For d As Integer = 0 To 3
            walk(px, py, -dx(d), -dy(d), side, n0)
            walk(px, py, dx(d), dy(d), side, n1)
            ' For example, two stones behind plus two ahead give 4, and with the stone itself that
            ' makes five.
            If n0 + n1 >= 4 Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Steps from (px, py) along (sx, sy): n counts side's stones next to it, and the walk goes on
    ''' over empty crossings and side's stones. Returns the step of the first crossing that is
    ''' neither: the other colour's, or off the board.
    ''' </summary>
    Private Function walk(ByVal px As Integer, ByVal py As Integer, ByVal sx As Integer, ByVal sy As Integer, ByVal side As Byte, ByRef n As SByte) As SByte
        Dim j As SByte = 1
        n = 0
        While px + j * sx >= 0 And px + j * sx <= 14 And py + j * sy >= 0 And py + j * sy <= 14
            Dim z As Byte = arr(px + j * sx, py + j * sy).Z1
            If z <> 0 And z <> side Then Exit While
            ' n grows only while the run is unbroken. With side, empty, side, then the other
            ' colour, n stays 1 and the walk returns 4.
            If z = side And n = j - 1 Then n += 1
            j += 1
        End While
        Return j
    End Function

    ''' <summary>
    ''' Scores one side's run on one line through x. PM prefers the lowest total, so a negative trim
    ''' draws the stone to x. The three branches cover a run wholly below x, stones on both hands,
    ''' and a run wholly above x. For example, two open stones just below x give -4 × (2 - 1) = -4.
    ''' </summary>
    Public Function rule1(ByVal carry As SByte, ByVal lin As SByte, ByVal fap As SByte, ByVal x As SByte, ByVal blo3 As Boolean, ByVal blo4 As Boolean, ByVal bli As Boolean, ByVal mbli As Boolean, ByVal side As Byte, Optional ByRef opbli5 As Boolean = False)
        Dim trim As SByte = 0
        If carry > 1 Then
            If x > lin And x > fap Then
                If x - fap = 1 And Not bli Then
                    trim = trim - 4 * (carry - 1)
                    If carry >= 3 Then
                        trim = trim - 22
                        ' This test holds when side is the player's (CM + 1), so opbli5 marks the
                        ' player's runs of three or more.
                        If (MC = 0 And side = 2) Or (MC = 1 And side = 1) Then
                            opbli5 = True
                        End If
                    End If
                Else
                    If Not bli Then
                        If carry = 2 Then
                            trim = trim + 4 * (x - fap)
                        ElseIf carry = 3 Then
                            trim = trim + 8 * (x - fap)
                        Else
                            trim = trim + (x - fap)
                        End If
                    End If
                    If MC = 0 And blo3 Then
                        trim = trim + 20
                    ElseIf MC = 1 And blo4 Then
                        trim = trim + 20
                    End If
                End If
            ElseIf x > lin And x < fap And carry = 2 Then
                trim = trim - 6
            ElseIf x > lin And x < fap And (carry >= 3) Then
                If (MC = 0 And side = 2) Or (MC = 1 And side = 1) Then
                    opbli5 = True
                End If
                If bli And Not mbli Then
                    trim = trim - 9
                ElseIf Not bli And Not mbli Then
                    ' This is the computer's own side: joining its run scores -100, while blocking
                    ' the player's scores -65.
                    If side = 1 And MC = 0 Or (side = 2 And MC = 1) Then
                        trim = trim - 100
                    Else
                        trim = trim - 65
                    End If
                End If
            Else
                If lin - x = 1 And Not bli Then
                    trim = trim - 4 * (carry - 1)
                    If carry >= 3 Then
                        trim = trim - 22
                        If (MC = 0 And side = 2) Or (MC = 1 And side = 1) Then
                            opbli5 = True
                        End If
                    End If
                Else
                    If Not bli Then
                        If carry = 2 Then
                            trim = trim + 4 * (lin - x)
                        ElseIf carry = 3 Then
                            trim = trim + 8 * (lin - x)
                        Else
                            trim = trim + (lin - x)
                        End If
                    End If
                    If MC = 0 And blo3 Then
                        trim = trim + 20
                    ElseIf MC = 1 And blo4 Then
                        trim = trim + 20
                    End If
                End If
            End If
        Else
            trim = trim + 0
        End If
        Return trim
    End Function
    ''' <summary>
    ''' As trimOf calls it, lin and gap are the places of the first blocker on each hand, which can
    ''' be -1 or 15 at the edges. With blockers at 3 and 7, gap - lin = 4 &lt; 5, so carry becomes 0
    ''' through ByRef, rule1 then scores 0, and trim drops by 10.
    ''' </summary>
    Public Function rule2(ByRef opcarry As SByte, ByVal mycarry As SByte, ByVal lin As SByte, ByVal gap As SByte, ByVal x As SByte, ByRef trim As SByte, ByRef dend As Boolean)
        If x > lin And x < gap Then
            If gap - lin < 5 Then
                opcarry = 0
                trim = trim - 10
                dend = True
            End If
        End If
        If lin <> -1 Then
            If x >= 0 And x < lin Then
                If lin - 0 < 5 Then
                    opcarry = 0
                    trim = trim - 10
                    dend = True
                End If
            End If
        End If
        If gap <> 0 Then
            If x <= 14 And x > gap Then
                If 14 - gap < 5 Then
                    opcarry = 0
                    trim = trim - 10
                    dend = True
                End If
            End If
        End If
        Return opcarry
    End Function
    ''' <summary>
    ''' Each matching rule adds the same amount to both trims, and PM sums both, so the total moves
    ''' by twice that. For example, opcarry 2 and mycarry 2 add 1 + 7 to each, which is 16, and 1024
    ''' after PM's ×64.
    ''' </summary>
    Private Sub benefit1(ByVal mycarry As SByte, ByVal opcarry As SByte, ByRef mytrim As SByte, ByRef optrim As SByte, ByVal bli0 As Boolean, ByVal bli1 As Boolean, ByVal bli2 As Boolean, ByVal oli0 As Boolean, ByVal oli1 As Boolean, ByVal oli2 As Boolean, ByVal opbli5 As Boolean)
        If opcarry >= 2 And mycarry >= 1 Then
            mytrim = mytrim + 1
            optrim = optrim + 1
        End If
        If opcarry >= 2 And mycarry >= 2 Then
            mytrim = mytrim + 7
            optrim = optrim + 7
        End If
        If opcarry >= 3 And mycarry >= 2 Then
            mytrim = mytrim + 10
            optrim = optrim + 10
        End If
        If oli0 And mycarry = 2 Then
            mytrim = mytrim + 10
            optrim = optrim + 10
        End If
        If oli1 And mycarry = 2 Then
            mytrim = mytrim + 10
            optrim = optrim + 10
        End If
        If oli2 And mycarry >= 2 Then
            mytrim = mytrim - 10
            optrim = optrim - 10
        End If
        If opcarry >= 2 And bli0 Then
            mytrim = mytrim + 5
            optrim = optrim + 5
        End If
        If opcarry >= 2 And bli1 Then
            mytrim = mytrim + 5
            optrim = optrim + 5
        End If
        If opcarry >= 2 And bli2 Then
            mytrim = mytrim + 5
            optrim = optrim + 5
        End If
        ' opbli5 can only be set during the player's trimOf call, so this rewards meeting the
        ' player's flagged three.
        If opcarry = 3 And opbli5 Then
            If mycarry <= 3 And mycarry > 0 Then
                mytrim = mytrim + 33
            End If
        End If
    End Sub
    ''' <summary>
    ''' One side's trim on line d through the empty crossing (px, py). carry counts that side's
    ''' stones next to it on either hand, lin to fap is their span, and ends counts how many of the
    ''' run's far ends are blocked. rule2 kills a run without room for five, and rule1 scores it.
    ''' </summary>
    Private Function trimOf(ByVal px As Integer, ByVal py As Integer, ByVal d As Integer, ByVal side As Byte, ByRef carry As SByte, ByRef ends As Integer, ByRef opbli5 As Boolean) As SByte
        ' x is the crossing's place along the line: its column across, else its row.
        Dim x As SByte = If(d = 0, py, px), n0 As SByte, n1 As SByte, trim As SByte = 0
        ' lo and hi are the steps to the first blocker. A step of exactly n + 1 means the crossing
        ' right after the run blocks it: with n0 = 2, lo = 3 is blocked, while lo = 4 leaves an
        ' empty crossing beyond.
        Dim lo As SByte = walk(px, py, -dx(d), -dy(d), side, n0)
        Dim hi As SByte = walk(px, py, dx(d), dy(d), side, n1)
        carry = n0 + n1
        ends = 0
        If n0 > 0 And lo = n0 + 1 Then ends += 1
        If n1 > 0 And hi = n1 + 1 Then ends += 1
        Dim lin As SByte = x - n0, fap As SByte = x + n1
        ' With no stones on a hand, its bound steps past x, which steers rule1 to the branch for
        ' the other hand. For example, n0 = 0 makes lin = x + 1, which is greater than x.
        If n0 = 0 Then lin = x + 1
        If n1 = 0 Then fap = x - 1
        ' rule2 can set carry to 0 through ByRef, and that also changes mycarry or opcarry in PM.
        If carry > 1 Then rule2(carry, 0, x - lo, x + hi, x, trim, False)
        Return trim + rule1(carry, lin, fap, x, carry = 3 And ends > 0, carry >= 4 And ends > 0, ends > 0, ends = 2, side, opbli5)
    End Function
    ''' <summary>
    ''' The computer's move. Each empty crossing totals the trims of the computer's runs (sorce1)
    ''' and the player's (sorce2) on its four lines; the lowest total is the best, and of equal
    ''' ones the nearest to the last stone. A five of the computer's comes first, then stopping
    ''' one of the player's. The stone goes down through PP, as a click's would.
    ''' </summary>
    Private Sub PM() '電腦下棋
        ' The distance term is measured from the last stone, or from the centre for the first
        ' move. On an empty board every trim is 0, so the total equals the distance and (7, 7)
        ' wins.
        Dim rx As Integer = 7, ry As Integer = 7, best As Integer = Integer.MaxValue, bx As Integer = -1, by As Integer
        If i > 0 Then
            rx = pos(i - 1).px
            ry = pos(i - 1).py
        End If
        For px As Integer = 0 To 14
            For py As Integer = 0 To 14
                If arr(px, py).Z1 = 0 Then
                    Dim sc As New estimate
                    For d As Integer = 0 To 3
                        ' opbli5 starts fresh for each line, so a flag from one line never carries
                        ' into the next.
                        Dim mycarry As SByte, opcarry As SByte, myends As Integer, opends As Integer, opbli5 As Boolean = False
                        Dim mytrim As SByte = trimOf(px, py, d, MC + 1, mycarry, myends, opbli5)
                        Dim optrim As SByte = trimOf(px, py, d, CM + 1, opcarry, opends, opbli5)
                        benefit1(mycarry, opcarry, mytrim, optrim, mycarry > 0 And myends = 0, myends = 1, myends = 2, opcarry > 0 And opends = 0, opends = 1, opends = 2, opbli5)
                        sc.sorce1 += mytrim
                        sc.sorce2 += optrim
                    Next
                    ' The distance is at most 28, which is below 64, so trims decide and distance
                    ' only breaks ties. Because the test is strict <, a full tie keeps the first
                    ' crossing in scan order.
                    Dim total As Integer = 64 * (sc.sorce1 + sc.sorce2) + Math.Abs(px - rx) + Math.Abs(py - ry)
                    ' Eight SByte trims sum to at most 1024 in size, and ×64 makes 65,536, far
                    ' below 1,000,000. So a five beats any score, and a block beats anything but a
                    ' five.
                    If five(px, py, MC + 1) Then
                        total -= 2000000
                    ElseIf five(px, py, CM + 1) Then
                        total -= 1000000
                    End If
                    If total < best Then
                        best = total
                        bx = px
                        by = py
                    End If
                End If
            Next
        Next
        ' bx stays -1 when no crossing is empty, so no move is made. Otherwise the crossing goes
        ' back to a pixel on its lines: bx = by = 7 gives PP(236, 236), and 236 - 19 = 7 × 31 with
        ' remainder 0.
        If bx >= 0 Then PP(19 + 31 * by, 19 + 31 * bx)
    End Sub
    ''' <summary>
    ''' Stone corners sit at 5 + 31k, which is 14 pixels above and left of the line at 19 + 31k that
    ''' PP measures from.
    ''' </summary>
    Private Sub locarray() '陣列
        For row As Integer = 0 To 14
            For col As Integer = 0 To 14
                arr(col, row).X1 = 5 + col * 31
                arr(col, row).Y1 = 5 + row * 31
                arr(col, row).Z1 = 0
            Next
        Next
        whiteToMove = False
    End Sub
    Private Sub complete()
        For row As Integer = 0 To 14
            For col As Integer = 0 To 14
                If arr(col, row).Z1 = 0 Then
                    arr(col, row).Z1 = 3
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' The loop condition holds for any label text, so this redraws the stones every 100 ms for the
    ''' program's life, painting over the board image. Crossings marked 3 draw nothing.
    ''' </summary>
    Private Sub reset()
        While Label1.Text <> "Black Win" Or Label1.Text <> "White Win"
            Threading.Thread.Sleep(100)
            For row As Integer = 0 To 14
                For col As Integer = 0 To 14
                    If arr(col, row).Z1 = 1 Then
                        g.DrawImage(black, arr(col, row).X1, arr(col, row).Y1) '黑白變換
                    ElseIf arr(col, row).Z1 = 2 Then
                        g.DrawImage(white, arr(col, row).X1, arr(col, row).Y1)
                    End If
                Next
            Next
        End While
    End Sub
    ''' <summary>
    ''' End stops the whole program at once, the background thread included.
    ''' </summary>
    Private Sub 結束ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 結束ToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' sel = True keeps PM out of the game, and an empty label lets clicks through. pos keeps its
    ''' size, and its slots are overwritten from 0.
    ''' </summary>
    Private Sub 玩家對戰ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 玩家對戰ToolStripMenuItem.Click
        i = 0
        暫停ToolStripMenuItem.Enabled = False
        悔棋ToolStripMenuItem.Enabled = True
        繼續ToolStripMenuItem.Enabled = True
        Label1.Text = ""
        done = False
        ' The old board image is released before the new one replaces it.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = Image.FromFile("棋盤.png")
        locarray()
        sel = True
    End Sub

    Private Sub PictureBox1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick
        ' Clicks count only while the label shows one of these three texts, so the opening title
        ' or a win message blocks them.
        If Label1.Text = "" Or Label1.Text = "You Play Black" Or Label1.Text = "You Play White" Then
            pos(i).col = e.Y
            pos(i).row = e.X
            PP(pos(i).col, pos(i).row)
        Else
            Exit Sub
        End If
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        g = PictureBox1.CreateGraphics() '產生gQ
        Randomize() '隨機
        TwoThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf reset))
        ' A background thread does not keep the process alive after the form closes.
        TwoThread.IsBackground = True
        TwoThread.Start()
        Text = "For Anna" '表單題目
        Label1.Text = "Gobang" '表單標籤
    End Sub
    Private Sub 人機對戰ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 人機對戰ToolStripMenuItem.Click
        i = 0
        暫停ToolStripMenuItem.Enabled = True
        悔棋ToolStripMenuItem.Enabled = False
        繼續ToolStripMenuItem.Enabled = False
        ' Below 0.5 the player is black, and the computer is white and waits. Otherwise the
        ' computer is black and moves first at once.
        Dim X As Single = Rnd() '取亂數
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = Image.FromFile("Board.png") '確定圖片
        locarray()
        sel = False
        done = False
        If X < 0.5 Then
            MC = 1
            CM = 0
            Label1.Text = "You Play Black"
        Else
            Label1.Text = "You Play White"
            MC = 0
            CM = 1
            PM()
        End If
    End Sub
    Private Sub 載入棋譜ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 載入棋譜ToolStripMenuItem.Click
        ' Each use toggles the move numbers on or off, and needs at least one stone on the board.
        If i > 0 Then
            numbersShown = numbersShown + 1
            If numbersShown Then
                人機對戰ToolStripMenuItem.Enabled = False
                玩家對戰ToolStripMenuItem.Enabled = False
                ' Each label shows the move number at its stone's pixel corner. The mode menus
                ' stay disabled so a new game cannot start under the labels.
                For cc As Integer = 0 To i - 1
                    Dim ll As New Label
                    ll.Text = cc + 1
                    ll.ForeColor = Color.Red
                    ll.AutoSize = True
                    ll.Location = New Point(arr(pos(cc).px, pos(cc).py).X1, arr(pos(cc).px, pos(cc).py).Y1)
                    PictureBox1.Controls.Add(ll)
                Next
            Else
                ' Disposing a child control removes it from the collection, so going backwards
                ' keeps the remaining indices valid.
                For cc As Integer = PictureBox1.Controls.Count - 1 To 0 Step -1
                    PictureBox1.Controls(cc).Dispose()
                Next
                PictureBox1.Controls.Clear()
                人機對戰ToolStripMenuItem.Enabled = True
                玩家對戰ToolStripMenuItem.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' This resumes only a computer game or a finished one. sel = False lets PP call PM again, and
    ''' if it is the computer's turn it moves now; after a win the board is locked, so PM places
    ''' nothing.
    ''' </summary>
    Private Sub 繼續ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 繼續ToolStripMenuItem.Click
        If Label1.Text = "You Play Black" Or Label1.Text = "You Play White" Or Label1.Text = "White Win" Or Label1.Text = "Black Win" Then
            悔棋ToolStripMenuItem.Enabled = False
            繼續ToolStripMenuItem.Enabled = False
            sel = False
            暫停ToolStripMenuItem.Enabled = True
            If CBool(MC) = whiteToMove Then
                PM()
            End If
        Else
            Exit Sub
        End If
    End Sub
    Private Sub 暫停ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 暫停ToolStripMenuItem.Click
        If Label1.Text = "You Play Black" Or Label1.Text = "You Play White" Or Label1.Text = "White Win" Or Label1.Text = "Black Win" Then
            悔棋ToolStripMenuItem.Enabled = True
            繼續ToolStripMenuItem.Enabled = True
            ' This stops PP from calling PM, so the player can undo and place stones for both
            ' sides.
            sel = True
            暫停ToolStripMenuItem.Enabled = False
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Takes back the newest stone: i steps back, the crossing is emptied, the turn flips by the
    ''' same +1 rule, and pos shrinks so that pos(i) is the spare slot again.
    ''' </summary>
    Private Sub 悔棋ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If i > 0 Then
            i -= 1
            arr(pos(i).px, pos(i).py).Z1 = 0
            whiteToMove = whiteToMove + 1
            ReDim Preserve pos(i)
            ' reset only draws stones over the board, so the board is painted again without this one.
            PictureBox1.Refresh()
        End If
    End Sub

End Class
