''' <summary>
''' Plays tic-tac-toe on a form: the user is X and the computer is O, with the nine cells held in
''' Board and shown in picture boxes Case_1 to Case_9. A click goes through actualisecase, which
''' maps the picture box to a (column, row) cell, records X, calls Check_Board, then asks
''' Get_Computer_Move for a reply, paints the O and checks again. Get_Computer_Move is a recursive
''' minimax that places and removes trial pieces directly in the shared Board, scoring positions
''' with Check_Board in simulation mode (+1 computer win, -1 human win, 0 otherwise), and a fixed
''' table of board patterns can override the cell it picks. Game_Ended, set by Win or by a tie,
''' stops further clicks until nouvelle_partie clears owners and pictures; btn_start does the same
''' and then opens with an O in the centre. actualisecase_old, check_victoire and the lacase array
''' form a separate two-player path that does not touch Board.
''' </summary>
Public Class TicTacToe
    ''' <summary>
    ''' Check_Board and actualisecase compare against the literals "O" and "X" rather than these
    ''' constants, so the piece letters have to stay in step with those literals.
    ''' </summary>
    Public Const PLAYER_PIECE As String = "X"
    Public Const COMPUTER_PIECE As String = "O"
    ''' <summary>
    ''' Minimax scores: the computer side maximises and the human side minimises, so a position the
    ''' computer wins is 1, one the human wins is -1, and a draw is 0.
    ''' </summary>
    Public Const HUMAN_WIN As Integer = -1
    Public Const COMPUTER_WIN As Integer = 1
    Public Const TIE As Integer = 0
    ''' <summary>
    ''' Side flags passed to Get_Computer_Move; each recursive call passes the opposite flag to
    ''' alternate the mover.
    ''' </summary>
    Public Const COMPUTER As Boolean = True
    Public Const HUMAN As Boolean = False

    ''' <summary>
    ''' Set by Win or by a full board in Check_Board; while it is True, actualisecase ignores
    ''' clicks, and only nouvelle_partie sets it back to False.
    ''' </summary>
    Public Game_Ended As Boolean = False
    ''' <summary>
    ''' Name placed in front of " won !" by Win, so it must name whoever just moved when Check_Board
    ''' runs; actualisecase switches it to "TORVATRO" before the computer plays and back to
    ''' NomUTILISATEUR afterwards.
    ''' </summary>
    Public Turn As String = "Human"

    ''' <summary>
    ''' Indexed (column, row), 0 to 2 each: Case_n sits at column (n - 1) Mod 3 and row (n - 1) \ 3,
    ''' so Case_6 is Board(2, 1). An owner of Nothing marks an empty cell.
    ''' </summary>
    Public Board(2, 2) As Board
    ''' <summary>
    ''' Used only by the older two-player path; indices 1 to 9 match the Case_n numbers, and Load
    ''' sets all ten entries, index 0 included, to "".
    ''' </summary>
    Dim lacase(9) As String
    ''' <summary>
    ''' Holds the last check_victoire result in actualisecase_old.
    ''' </summary>
    Dim victoire As Boolean = False
    Dim player As String
    Dim newpoint As New Point
    ''' <summary>
    ''' Offset of the cursor from the form's top-left corner, captured on mouse down and kept
    ''' constant while dragging.
    ''' </summary>
    Dim leX, leY As Integer
    Dim newsize As New Size
    Dim leW, leH As Integer
    Dim leresize As Boolean = False
    Dim grille(3, 3) As Integer

    ''' <summary>
    ''' Starts with every lacase entry empty and both result labels hidden.
    ''' </summary>
    Private Sub TicTacToe_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        For i = 0 To 9
            lacase(i) = ""
        Next

        Label_victoire.Visible = False
        label_Joueur.Visible = False
    End Sub

    ''' <summary>
    ''' In live mode (simulation False) a completed line calls Win and a full board shows "Tie";
    ''' both clear every owner and set Game_Ended. In simulation mode nothing is shown or cleared:
    ''' the first line found returns COMPUTER_WIN or HUMAN_WIN by its owner, a full board returns
    ''' TIE, and anything else returns Nothing.
    ''' </summary>
    Function Check_Board(ByVal simulation As Boolean, ByVal side As Boolean)
        For j = 0 To 2
            ' Fixed first index, so this loop checks columns, e.g. j = 0 covers Case_1, Case_4 and
            ' Case_7. For strings VB treats Nothing and "" as equal, so the last test excludes a
            ' line of three empty cells.
            If Board(j, 0).owner = Board(j, 1).owner And Board(j, 1).owner = Board(j, 2).owner And Board(j, 0).owner <> Nothing Then
                ' In live mode there is no Return here: Win has already emptied every owner, so
                ' the later tests in this call cannot match and the occupied-cell count comes out
                ' 0.
                If simulation = False Then
                    Win()
                Else
                    If Board(j, 0).owner = "O" Then
                        Return COMPUTER_WIN
                    Else
                        Return HUMAN_WIN
                    End If
                End If


            End If
        Next

        ' Fixed second index, so this loop checks rows, e.g. j = 0 covers Case_1, Case_2 and
        ' Case_3.
        For j = 0 To 2
            If Board(0, j).owner = Board(1, j).owner And Board(1, j).owner = Board(2, j).owner And Board(0, j).owner <> Nothing Then
                If simulation = False Then
                    Win()
                Else
                    If Board(0, j).owner = "O" Then
                        Return COMPUTER_WIN
                    Else
                        Return HUMAN_WIN
                    End If
                End If

            End If
        Next

        ' Corners (j, i) take the values (0,0), (0,2), (2,0) and (2,2), each paired through the
        ' centre with its opposite corner (d, c); for (0,2) that gives (2,0). Each diagonal is
        ' therefore tested twice, once from each end.
        For j = 0 To 2 Step 2
            For i = 0 To 2 Step 2
                ' d and c mirror j and i: 0 becomes 2 and 2 becomes 0.
                Dim d = If(j = 0, 2, 0)
                Dim c = If(i = 0, 2, 0)

                If Board(j, i).owner = Board(1, 1).owner And Board(1, 1).owner = Board(d, c).owner And Board(j, i).owner <> Nothing Then
                    If simulation = False Then
                        Win()
                    Else
                        If Board(1, 1).owner = "O" Then
                            Return COMPUTER_WIN
                        Else
                            Return HUMAN_WIN
                        End If
                    End If
                End If
            Next
        Next

        ' Despite its name, free_space counts occupied cells, so 9 means a full board.
        Dim free_space = 0

        For k = 0 To 2
            For q = 0 To 2
                If Board(k, q).owner <> Nothing Then
                    free_space += 1
                End If
            Next
        Next

        ' A win returns earlier in simulation mode, and in live mode Win has cleared the board so
        ' the count is 0; reaching 9 therefore means a full board with no line, i.e. a tie.
        If free_space = 9 Then
            If simulation = False Then
                label_Joueur.Text = "Tie"
                label_Joueur.Visible = True

                ' Owners are cleared but pictures stay, so the final position remains visible
                ' until nouvelle_partie.
                For j = 0 To 2
                    For i = 0 To 2
                        Board(j, i).owner = Nothing
                    Next
                Next
                Game_Ended = True
            Else

                ' TIE is 0, the same value Get_Computer_Move gets from a position that is still
                ' open, so the caller relies on an empty legal-move list to tell a full board
                ' apart.
                Return TIE
            End If

        End If

        ' Reached for a position that is still open in simulation mode, and after every live-mode
        ' call.
        Return Nothing

    End Function

    ''' <summary>
    ''' Linear search of all nine cells for the one whose lbl has the same Name as the given label;
    ''' returns Nothing when no cell matches.
    ''' </summary>
    Function GetBoard(ByVal sender As Label)
        For j = 0 To 2
            For i = 0 To 2
                If Board(j, i).lbl.Name = sender.Name Then
                    Return Board(j, i)
                End If
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Shows the result and ends the game by emptying every owner, which also keeps Check_Board
    ''' from reporting the same line again in the call that invoked it.
    ''' </summary>
    Sub Win()
        ' With Turn set to "TORVATRO" by actualisecase this reads "TORVATRO won !"; after a human
        ' move it shows NomUTILISATEUR, or "Human" before the first reset of Turn.
        label_Joueur.Text = Turn & " won !"
        label_Joueur.Visible = True
        For j = 0 To 2
            For i = 0 To 2
                Board(j, i).owner = Nothing
            Next
        Next
        Game_Ended = True
    End Sub

    ''' <summary>
    ''' Recursive minimax over the shared Board: each legal cell is filled for side, the opponent's
    ''' best reply is scored by recursion, and the cell is emptied again, so Board is back as it was
    ''' when the call returns. The result carries both the chosen cell and its score.
    ''' </summary>
    Function Get_Computer_Move(ByVal side As Boolean)
        Dim best_move As New Best
        Dim response As New Best
        Dim list_legalmoves As List(Of LegalMove) = Get_Legal_Moves(Board)
        Dim swap_side As Boolean

        ' The opponent for the recursive calls below, so movers alternate at each depth.
        If side = COMPUTER Then
            swap_side = HUMAN
        Else
            swap_side = COMPUTER
        End If

        ' A position already won by either side is terminal and is returned without a move; an
        ' open position and a tie both give 0 and carry on.
        best_move.Score = Check_Board(True, side)
        If best_move.Score <> 0 Then
            Return best_move
        End If

        ' Starting bounds of -2 and 2 lie outside every score the recursion produces (-1, 0 or 1),
        ' so the first trial move at each level is always accepted.
        If side = COMPUTER Then
            best_move.Score = -2
        Else
            best_move.Score = 2
        End If

        ' Only a full board with no line gets here, as a win returned above; it is scored as a
        ' draw.
        If list_legalmoves.Count = 0 Then
            best_move.Score = TIE
            For j = 0 To 2
                For i = 0 To 2
                    If Board(j, i).owner = Nothing Then
                        best_move.Move.posX = j
                        best_move.Move.posY = i

                    End If
                Next
            Next
        End If

        ' Moves come from Get_Legal_Moves in column-major order: (0,0), (0,1), (0,2), (1,0), and
        ' so on.
        For Each move As LegalMove In list_legalmoves

            If side = COMPUTER Then
                Board(move.posX, move.posY).owner = COMPUTER_PIECE
            Else
                Board(move.posX, move.posY).owner = PLAYER_PIECE
            End If

            ' The opponent's best result after this trial move becomes the score of the move
            ' itself.
            response = Get_Computer_Move(swap_side)
            ' The trial cell is emptied before the comparison and pattern checks below, so they
            ' read the position the current mover actually faces.
            Board(move.posX, move.posY).owner = Nothing

            ' The >= and <= let a later move with an equal score replace an earlier one. Example
            ' for the computer: scores 0, 0, -1 in list order leave the second move chosen, with
            ' score 0.
            If (side = COMPUTER And response.Score >= best_move.Score) Or (side = HUMAN And response.Score <= best_move.Score) Then
                best_move.Move = move
                best_move.Score = response.Score

                ' Once a move is accepted, this chain of checks can overwrite the chosen cell and
                ' end the search with Exit For. Best.Score keeps the accepted move's minimax
                ' score, not a score for the overriding cell. The checks look at piece letters
                ' rather than side, so they also fire on simulated turns deeper in the recursion.
                ' The first 24 look for two O's in a line with the third cell empty and return
                ' that third cell, covering rows, then columns, then diagonals; for example, O at
                ' (0,0) and (1,0) with (2,0) empty gives (2,0), which is Case_3.
                If Board(0, 0).owner = COMPUTER_PIECE And Board(0, 0).owner = Board(1, 0).owner And Board(2, 0).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 0
                    Exit For
                ElseIf Board(0, 0).owner = COMPUTER_PIECE And Board(0, 0).owner = Board(2, 0).owner And Board(1, 0).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 0
                    Exit For
                ElseIf Board(1, 0).owner = COMPUTER_PIECE And Board(1, 0).owner = Board(2, 0).owner And Board(0, 0).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 0
                    Exit For
                ElseIf Board(0, 1).owner = COMPUTER_PIECE And Board(0, 1).owner = Board(1, 1).owner And Board(2, 1).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(0, 1).owner = COMPUTER_PIECE And Board(0, 1).owner = Board(2, 1).owner And Board(1, 1).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(1, 1).owner = COMPUTER_PIECE And Board(1, 1).owner = Board(2, 1).owner And Board(0, 1).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 1
                    Exit For

                ElseIf Board(0, 2).owner = COMPUTER_PIECE And Board(0, 2).owner = Board(1, 2).owner And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 2
                    Exit For
                ElseIf Board(0, 2).owner = COMPUTER_PIECE And Board(0, 2).owner = Board(2, 2).owner And Board(1, 2).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 2
                    Exit For
                ElseIf Board(1, 2).owner = COMPUTER_PIECE And Board(1, 2).owner = Board(2, 2).owner And Board(0, 2).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 2
                    Exit For

                ElseIf Board(0, 0).owner = COMPUTER_PIECE And Board(0, 0).owner = Board(0, 1).owner And Board(0, 2).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 2
                    Exit For
                ElseIf Board(0, 0).owner = COMPUTER_PIECE And Board(0, 0).owner = Board(0, 2).owner And Board(0, 1).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(0, 1).owner = COMPUTER_PIECE And Board(0, 1).owner = Board(0, 2).owner And Board(0, 0).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 0
                    Exit For

                ElseIf Board(1, 0).owner = COMPUTER_PIECE And Board(1, 0).owner = Board(1, 1).owner And Board(1, 2).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 2
                    Exit For
                ElseIf Board(1, 0).owner = COMPUTER_PIECE And Board(1, 0).owner = Board(1, 2).owner And Board(1, 1).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(1, 1).owner = COMPUTER_PIECE And Board(1, 1).owner = Board(1, 2).owner And Board(1, 0).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 0
                    Exit For

                ElseIf Board(2, 0).owner = COMPUTER_PIECE And Board(2, 0).owner = Board(2, 1).owner And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 2
                    Exit For
                ElseIf Board(2, 0).owner = COMPUTER_PIECE And Board(2, 0).owner = Board(2, 2).owner And Board(2, 1).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(2, 1).owner = COMPUTER_PIECE And Board(2, 1).owner = Board(2, 2).owner And Board(2, 0).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 0
                    Exit For

                ElseIf Board(0, 0).owner = COMPUTER_PIECE And Board(0, 0).owner = Board(1, 1).owner And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 2
                    Exit For
                ElseIf Board(0, 0).owner = COMPUTER_PIECE And Board(0, 0).owner = Board(2, 2).owner And Board(1, 1).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(1, 1).owner = COMPUTER_PIECE And Board(1, 1).owner = Board(2, 2).owner And Board(0, 0).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 0
                    Exit For

                ElseIf Board(0, 2).owner = COMPUTER_PIECE And Board(0, 2).owner = Board(1, 1).owner And Board(2, 0).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 0
                    Exit For
                ElseIf Board(0, 2).owner = COMPUTER_PIECE And Board(0, 2).owner = Board(2, 0).owner And Board(1, 1).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(1, 1).owner = COMPUTER_PIECE And Board(1, 1).owner = Board(2, 0).owner And Board(0, 2).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 2
                    Exit For

                ElseIf Board(0, 0).owner = PLAYER_PIECE And Board(0, 0).owner = Board(1, 0).owner And Board(2, 0).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 0
                    Exit For
                ElseIf Board(0, 0).owner = PLAYER_PIECE And Board(0, 0).owner = Board(2, 0).owner And Board(1, 0).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 0
                    Exit For
                ElseIf Board(1, 0).owner = PLAYER_PIECE And Board(1, 0).owner = Board(2, 0).owner And Board(0, 0).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 0
                    Exit For
                ElseIf Board(0, 1).owner = PLAYER_PIECE And Board(0, 1).owner = Board(1, 1).owner And Board(2, 1).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(0, 1).owner = PLAYER_PIECE And Board(0, 1).owner = Board(2, 1).owner And Board(1, 1).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(1, 1).owner = PLAYER_PIECE And Board(1, 1).owner = Board(2, 1).owner And Board(0, 1).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 1
                    Exit For

                ElseIf Board(0, 2).owner = PLAYER_PIECE And Board(0, 2).owner = Board(1, 2).owner And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 2
                    Exit For
                ElseIf Board(0, 2).owner = PLAYER_PIECE And Board(0, 2).owner = Board(2, 2).owner And Board(1, 2).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 2
                    Exit For
                ElseIf Board(1, 2).owner = PLAYER_PIECE And Board(1, 2).owner = Board(2, 2).owner And Board(0, 2).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 2
                    Exit For

                ElseIf Board(0, 0).owner = PLAYER_PIECE And Board(0, 0).owner = Board(0, 1).owner And Board(0, 2).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 2
                    Exit For
                ElseIf Board(0, 0).owner = PLAYER_PIECE And Board(0, 0).owner = Board(0, 2).owner And Board(0, 1).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(0, 1).owner = PLAYER_PIECE And Board(0, 1).owner = Board(0, 2).owner And Board(0, 0).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 0
                    Exit For

                ElseIf Board(1, 0).owner = PLAYER_PIECE And Board(1, 0).owner = Board(1, 1).owner And Board(1, 2).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 2
                    Exit For
                ElseIf Board(1, 0).owner = PLAYER_PIECE And Board(1, 0).owner = Board(1, 2).owner And Board(1, 1).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(1, 1).owner = PLAYER_PIECE And Board(1, 1).owner = Board(1, 2).owner And Board(1, 0).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 0
                    Exit For

                ElseIf Board(2, 0).owner = PLAYER_PIECE And Board(2, 0).owner = Board(2, 1).owner And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 2
                    Exit For
                ElseIf Board(2, 0).owner = PLAYER_PIECE And Board(2, 0).owner = Board(2, 2).owner And Board(2, 1).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(2, 1).owner = PLAYER_PIECE And Board(2, 1).owner = Board(2, 2).owner And Board(2, 0).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 0
                    Exit For

                ElseIf Board(0, 0).owner = PLAYER_PIECE And Board(0, 0).owner = Board(1, 1).owner And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 2
                    Exit For
                ElseIf Board(0, 0).owner = PLAYER_PIECE And Board(0, 0).owner = Board(2, 2).owner And Board(1, 1).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(1, 1).owner = PLAYER_PIECE And Board(1, 1).owner = Board(2, 2).owner And Board(0, 0).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 0
                    Exit For

                ElseIf Board(0, 2).owner = PLAYER_PIECE And Board(0, 2).owner = Board(1, 1).owner And Board(2, 0).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 0
                    Exit For
                ElseIf Board(0, 2).owner = PLAYER_PIECE And Board(0, 2).owner = Board(2, 0).owner And Board(1, 1).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For
                ElseIf Board(1, 1).owner = PLAYER_PIECE And Board(1, 1).owner = Board(2, 0).owner And Board(0, 2).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 2
                    Exit For


                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = PLAYER_PIECE And Board(2, 0).owner = Nothing And Board(0, 1).owner = Nothing And Board(1, 1).owner = COMPUTER_PIECE And Board(2, 1).owner = Nothing And Board(0, 2).owner = Nothing And Board(1, 2).owner = Nothing And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 2
                    Exit For

                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = Nothing And Board(2, 0).owner = Nothing And Board(0, 1).owner = Nothing And Board(1, 1).owner = COMPUTER_PIECE And Board(2, 1).owner = Nothing And Board(0, 2).owner = Nothing And Board(1, 2).owner = PLAYER_PIECE And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 0
                    Exit For


                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = Nothing And Board(2, 0).owner = Nothing And Board(0, 1).owner = Nothing And Board(1, 1).owner = COMPUTER_PIECE And Board(2, 1).owner = PLAYER_PIECE And Board(0, 2).owner = Nothing And Board(1, 2).owner = Nothing And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 0
                    Exit For

                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = Nothing And Board(2, 0).owner = Nothing And Board(0, 1).owner = PLAYER_PIECE And Board(1, 1).owner = COMPUTER_PIECE And Board(2, 1).owner = Nothing And Board(0, 2).owner = Nothing And Board(1, 2).owner = Nothing And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 0
                    Exit For


                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = Nothing And Board(2, 0).owner = PLAYER_PIECE And Board(0, 1).owner = Nothing And Board(1, 1).owner = PLAYER_PIECE And Board(2, 1).owner = Nothing And Board(0, 2).owner = COMPUTER_PIECE And Board(1, 2).owner = Nothing And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 2
                    Exit For

                ElseIf Board(0, 0).owner = PLAYER_PIECE And Board(1, 0).owner = Nothing And Board(2, 0).owner = Nothing And Board(0, 1).owner = Nothing And Board(1, 1).owner = PLAYER_PIECE And Board(2, 1).owner = Nothing And Board(0, 2).owner = Nothing And Board(1, 2).owner = Nothing And Board(2, 2).owner = COMPUTER_PIECE Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 2
                    Exit For


                ElseIf Board(0, 0).owner = COMPUTER_PIECE And Board(1, 0).owner = Nothing And Board(2, 0).owner = Nothing And Board(0, 1).owner = Nothing And Board(1, 1).owner = PLAYER_PIECE And Board(2, 1).owner = Nothing And Board(0, 2).owner = Nothing And Board(1, 2).owner = Nothing And Board(2, 2).owner = PLAYER_PIECE Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 0
                    Exit For


                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = Nothing And Board(2, 0).owner = COMPUTER_PIECE And Board(0, 1).owner = Nothing And Board(1, 1).owner = PLAYER_PIECE And Board(2, 1).owner = Nothing And Board(0, 2).owner = PLAYER_PIECE And Board(1, 2).owner = Nothing And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 0
                    Exit For


                ElseIf Board(0, 0).owner = PLAYER_PIECE And Board(1, 0).owner = Nothing And Board(2, 0).owner = Nothing And Board(0, 1).owner = Nothing And Board(1, 1).owner = Nothing And Board(2, 1).owner = Nothing And Board(0, 2).owner = Nothing And Board(1, 2).owner = Nothing And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For

                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = Nothing And Board(2, 0).owner = PLAYER_PIECE And Board(0, 1).owner = Nothing And Board(1, 1).owner = Nothing And Board(2, 1).owner = Nothing And Board(0, 2).owner = Nothing And Board(1, 2).owner = Nothing And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For

                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = Nothing And Board(2, 0).owner = Nothing And Board(0, 1).owner = Nothing And Board(1, 1).owner = Nothing And Board(2, 1).owner = Nothing And Board(0, 2).owner = PLAYER_PIECE And Board(1, 2).owner = Nothing And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For


                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = Nothing And Board(2, 0).owner = Nothing And Board(0, 1).owner = Nothing And Board(1, 1).owner = Nothing And Board(2, 1).owner = Nothing And Board(0, 2).owner = Nothing And Board(1, 2).owner = Nothing And Board(2, 2).owner = PLAYER_PIECE Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For

                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = PLAYER_PIECE And Board(2, 0).owner = Nothing And Board(0, 1).owner = Nothing And Board(1, 1).owner = Nothing And Board(2, 1).owner = Nothing And Board(0, 2).owner = Nothing And Board(1, 2).owner = Nothing And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For


                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = Nothing And Board(2, 0).owner = Nothing And Board(0, 1).owner = PLAYER_PIECE And Board(1, 1).owner = Nothing And Board(2, 1).owner = Nothing And Board(0, 2).owner = Nothing And Board(1, 2).owner = Nothing And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For


                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = Nothing And Board(2, 0).owner = Nothing And Board(0, 1).owner = Nothing And Board(1, 1).owner = Nothing And Board(2, 1).owner = PLAYER_PIECE And Board(0, 2).owner = Nothing And Board(1, 2).owner = Nothing And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For

                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = Nothing And Board(2, 0).owner = Nothing And Board(0, 1).owner = Nothing And Board(1, 1).owner = Nothing And Board(2, 1).owner = Nothing And Board(0, 2).owner = Nothing And Board(1, 2).owner = PLAYER_PIECE And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 1
                    best_move.Move.posY = 1
                    Exit For


                ElseIf Board(0, 0).owner = Nothing And Board(1, 0).owner = Nothing And Board(2, 0).owner = Nothing And Board(0, 1).owner = Nothing And Board(1, 1).owner = PLAYER_PIECE And Board(2, 1).owner = Nothing And Board(0, 2).owner = Nothing And Board(1, 2).owner = Nothing And Board(2, 2).owner = Nothing Then
                    best_move.Move.posX = 0
                    best_move.Move.posY = 2
                    Exit For


                ElseIf Board(0, 0).owner = PLAYER_PIECE And Board(1, 0).owner = Nothing And Board(2, 0).owner = Nothing And Board(0, 1).owner = Nothing And Board(1, 1).owner = COMPUTER_PIECE And Board(2, 1).owner = Nothing And Board(0, 2).owner = Nothing And Board(1, 2).owner = Nothing And Board(2, 2).owner = PLAYER_PIECE Then
                    best_move.Move.posX = 2
                    best_move.Move.posY = 1
                    Exit For
                End If
            End If
        Next

        ' If no legal move existed and the position was not already won, Score is TIE.
        Return best_move
    End Function

    ''' <summary>
    ''' Builds a LegalMove for every cell whose owner is Nothing or "", with posX as column and posY
    ''' as row. The order fixes how Get_Computer_Move breaks ties between equal scores.
    ''' </summary>
    Function Get_Legal_Moves(ByVal tempBoard As Board(,))
        Dim list_legalmoves As New List(Of LegalMove)
        ' The outer loop runs over columns, so (0,1) is listed before (1,0).
        For j = 0 To 2
            For i = 0 To 2
                If tempBoard(j, i).owner = Nothing Then
                    Dim move As New LegalMove
                    move.posX = j
                    move.posY = i
                    list_legalmoves.Add(move)
                End If
            Next
        Next
        Return list_legalmoves
    End Function

    ''' <summary>
    ''' Older two-player path: the text of label_Joueur marks whose turn it is, player 1 drawing the
    ''' croix image with "X" and player 2 the rond image with "0" into lacase.
    ''' </summary>
    Private Sub actualisecase_old(ByVal lacasePB As PictureBox, ByVal numcase As Integer)

        ' A cell is filled only when its lacase entry compares equal to -1.
        If lacase(numcase) = -1 Then
            If label_Joueur.Text = "Joueur 1 à toi de jouer" Then
                lacasePB.BackgroundImage = My.Resources.croix
                label_Joueur.Text = "Joueur 2 à toi de jouer"
                lacase(numcase) = "X"

            Else
                lacasePB.BackgroundImage = My.Resources.rond
                label_Joueur.Text = "Joueur 1 à toi de jouer"
                lacase(numcase) = "0"
            End If

        End If

        ' check_victoire runs after the label has already moved on to the next player.
        victoire = check_victoire()
        If victoire Then
            ' Because the label was switched before this test, "Joueur 1 à toi de jouer" here
            ' means player 2 made the winning move.
            If label_Joueur.Text = "Joueur 1 à toi de jouer" Then
                Label_victoire.Text = "Victoire du joueur 2"
            Else
                Label_victoire.Text = "Victoire du joueur 1"
            End If
            Label_victoire.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Handles one human move and the computer's answer against Board; numcase is not read, as the
    ''' cell comes from the picture box's name.
    ''' </summary>
    Private Sub actualisecase(ByVal lacasePB As PictureBox, ByVal numcase As Integer)
        ' This local lacase hides the class-level lacase array for the rest of the method.
        Dim lacase As Board
        ' A picture already in the box means the cell is taken, and Game_Ended blocks all moves
        ' once a result is shown.
        If lacasePB.BackgroundImage Is Nothing And Game_Ended = False Then

            If lacasePB.BackgroundImage Is Nothing Then
                lacase.owner = Nothing
            End If

            ' Same layout as Board's declaration: Case_4 is column 0, row 1, and Case_9 is column
            ' 2, row 2.
            Select Case lacasePB.Name
                Case "Case_1"
                    lacase.posX = 0
                    lacase.posY = 0
                Case "Case_2"
                    lacase.posX = 1
                    lacase.posY = 0
                Case "Case_3"
                    lacase.posX = 2
                    lacase.posY = 0
                Case "Case_4"
                    lacase.posX = 0
                    lacase.posY = 1
                Case "Case_5"
                    lacase.posX = 1
                    lacase.posY = 1
                Case "Case_6"
                    lacase.posX = 2
                    lacase.posY = 1
                Case "Case_7"
                    lacase.posX = 0
                    lacase.posY = 2
                Case "Case_8"
                    lacase.posX = 1
                    lacase.posY = 2
                Case "Case_9"
                    lacase.posX = 2
                    lacase.posY = 2
            End Select
            ' owner was just set to Nothing, so this branch runs for every click that passed the
            ' first gate.
            If lacase.owner = Nothing Then
                Board(lacase.posX, lacase.posY).owner = "X"
                lacasePB.BackgroundImage = My.Resources.croix
                ' Runs in live mode with Turn still naming the user, so a winning human move shows
                ' that name, and a full board after this move shows "Tie" and skips the computer's
                ' reply.
                Check_Board(False, False)

                If Game_Ended = False Then

                    ' Set before the computer's move so that Win names TORVATRO if that move
                    ' completes a line.
                    Turn = "TORVATRO"

                    ' Searches from the computer's side on the live Board; each trial piece is
                    ' removed again before the call returns.
                    Dim response As Best = Get_Computer_Move(True)
                    ' The chosen cell is assumed empty: it comes from the legal-move list or from
                    ' a pattern whose target cell was tested as Nothing.
                    Board(response.Move.posX, response.Move.posY).owner = "O"

                    ' The nine checks below paint the one picture box that matches the chosen
                    ' cell, using the same layout as the Select Case above.
                    If response.Move.posX = 0 And response.Move.posY = 0 Then
                        Case_1.BackgroundImage = My.Resources.rond
                    End If

                    If response.Move.posX = 1 And response.Move.posY = 0 Then
                        Case_2.BackgroundImage = My.Resources.rond
                    End If

                    If response.Move.posX = 2 And response.Move.posY = 0 Then
                        Case_3.BackgroundImage = My.Resources.rond
                    End If

                    If response.Move.posX = 0 And response.Move.posY = 1 Then
                        Case_4.BackgroundImage = My.Resources.rond
                    End If

                    If response.Move.posX = 1 And response.Move.posY = 1 Then
                        Case_5.BackgroundImage = My.Resources.rond
                    End If

                    If response.Move.posX = 2 And response.Move.posY = 1 Then
                        Case_6.BackgroundImage = My.Resources.rond
                    End If

                    If response.Move.posX = 0 And response.Move.posY = 2 Then
                        Case_7.BackgroundImage = My.Resources.rond
                    End If

                    If response.Move.posX = 1 And response.Move.posY = 2 Then
                        Case_8.BackgroundImage = My.Resources.rond
                    End If

                    If response.Move.posX = 2 And response.Move.posY = 2 Then
                        Case_9.BackgroundImage = My.Resources.rond
                    End If
                    ' Turn is "TORVATRO" here, so a line completed by the computer is reported
                    ' under that name.
                    Check_Board(False, False)

                End If
                ' Game_Ended stays set after a win or tie until nouvelle_partie clears it, so later
                ' clicks are ignored. Turn goes back to the user's name for the next human move.
                Turn = NomUTILISATEUR
            End If

        End If

    End Sub

    ''' <summary>
    ''' Clears owners and pictures together, using the same (column, row) to Case_n layout.
    ''' Game_Ended is cleared; Label_victoire and Turn are not touched.
    ''' </summary>
    Private Sub nouvelle_partie()

        ' Hides the "won" or "Tie" text left by Win or Check_Board.
        label_Joueur.Visible = False
        Game_Ended = False

        For j = 0 To 2
            For i = 0 To 2
                Board(j, i).owner = Nothing

                If j = 0 And i = 0 Then
                    Case_1.BackgroundImage = Nothing
                End If
                If j = 1 And i = 0 Then
                    Case_2.BackgroundImage = Nothing
                End If
                If j = 2 And i = 0 Then
                    Case_3.BackgroundImage = Nothing
                End If

                If j = 0 And i = 1 Then
                    Case_4.BackgroundImage = Nothing
                End If
                If j = 1 And i = 1 Then
                    Case_5.BackgroundImage = Nothing
                End If
                If j = 2 And i = 1 Then
                    Case_6.BackgroundImage = Nothing
                End If

                If j = 0 And i = 2 Then
                    Case_7.BackgroundImage = Nothing
                End If
                If j = 1 And i = 2 Then
                    Case_8.BackgroundImage = Nothing
                End If
                If j = 2 And i = 2 Then
                    Case_9.BackgroundImage = Nothing
                End If
            Next i
        Next j
    End Sub

    ''' <summary>
    ''' Tests the lacase array of the older path with the same Case_n numbering: 1-2-3, 4-5-6 and
    ''' 7-8-9 are rows, 1-4-7, 2-5-8 and 3-6-9 are columns, and 1-5-9 and 3-5-7 are diagonals. The
    ''' first matching line sets test to True; with no match it stays at its default of False.
    ''' </summary>
    Private Function check_victoire() As Boolean
        Dim test As Boolean
        ' Example: "X" in entries 1, 2 and 3 matches this first test, the top row.
        If lacase(1) = lacase(2) And lacase(3) = lacase(2) And lacase(1) >= 0 Then
            test = True

        ElseIf lacase(4) = lacase(5) And lacase(6) = lacase(5) And lacase(4) >= 0 Then
            test = True

        ElseIf lacase(7) = lacase(8) And lacase(9) = lacase(8) And lacase(7) >= 0 Then
            test = True

        ElseIf lacase(1) = lacase(4) And lacase(7) = lacase(4) And lacase(1) >= 0 Then
            test = True

        ElseIf lacase(2) = lacase(5) And lacase(8) = lacase(5) And lacase(2) >= 0 Then
            test = True

        ElseIf lacase(3) = lacase(6) And lacase(9) = lacase(6) And lacase(3) >= 0 Then
            test = True

        ElseIf lacase(1) = lacase(5) And lacase(9) = lacase(5) And lacase(1) >= 0 Then
            test = True

        ElseIf lacase(3) = lacase(5) And lacase(7) = lacase(5) And lacase(3) >= 0 Then
            test = True

        End If

        Return test

    End Function

    ''' <summary>
    ''' The number passed matches the Case_n name, but actualisecase finds the cell from the picture
    ''' box's name instead.
    ''' </summary>
    Private Sub Case_1_Click(sender As Object, e As EventArgs) Handles Case_1.Click
        actualisecase(Case_1, 1)
    End Sub

    Private Sub Case_2_Click(sender As Object, e As EventArgs) Handles Case_2.Click
        actualisecase(Case_2, 2)
    End Sub

    Private Sub Case_3_Click(sender As Object, e As EventArgs) Handles Case_3.Click
        actualisecase(Case_3, 3)
    End Sub

    Private Sub Case_4_Click(sender As Object, e As EventArgs) Handles Case_4.Click
        actualisecase(Case_4, 4)
    End Sub

    Private Sub Case_5_Click(sender As Object, e As EventArgs) Handles Case_5.Click
        actualisecase(Case_5, 5)
    End Sub

    Private Sub Case_6_Click(sender As Object, e As EventArgs) Handles Case_6.Click
        actualisecase(Case_6, 6)
    End Sub

    Private Sub Case_7_Click(sender As Object, e As EventArgs) Handles Case_7.Click
        actualisecase(Case_7, 7)
    End Sub

    Private Sub Case_8_Click(sender As Object, e As EventArgs) Handles Case_8.Click
        actualisecase(Case_8, 8)
    End Sub

    Private Sub Case_9_Click(sender As Object, e As EventArgs) Handles Case_9.Click
        actualisecase(Case_9, 9)
    End Sub

    ''' <summary>
    ''' Clears the board and pictures and reopens play without placing any piece, so the user moves
    ''' first.
    ''' </summary>
    Private Sub Btn_New_Game_Click(sender As Object, e As EventArgs) Handles Btn_New_Game.Click
        nouvelle_partie()
    End Sub

    ''' <summary>
    ''' Records where the cursor sits inside the form in screen terms, e.g. form at (100,100) and
    ''' cursor at (130,110) gives leX = 30 and leY = 10.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        leX = MousePosition.X - Location.X
        leY = MousePosition.Y - Location.Y
    End Sub

    ''' <summary>
    ''' Starts a game in which the computer moves first, taking the centre.
    ''' </summary>
    Private Sub btn_start_Click(sender As Object, e As EventArgs) Handles btn_start.Click
        nouvelle_partie()
        ' The owner and the picture are set together, as actualisecase does, so the board and the
        ' display stay matched.
        Board(1, 1).owner = COMPUTER_PIECE
        Case_5.BackgroundImage = My.Resources.rond
        Turn = NomUTILISATEUR
        grille(1, 1) = 1
        For i = 1 To 3
            For j = 1 To 3
            Next
        Next
    End Sub

    ''' <summary>
    ''' While the left button is held, the form moves with the cursor at the saved offset: with the
    ''' cursor now at (200,150) and an offset of (30,10), Location becomes (170,140).
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Location = newpoint
        End If
    End Sub

    ''' <summary>
    ''' Clears lo_ODF_Sections, then closes and disposes the form.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        lo_ODF_Sections = Nothing
        Close()
        Dispose()
    End Sub

End Class
