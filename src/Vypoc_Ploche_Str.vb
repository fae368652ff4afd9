Module Vypoc_Ploche_Str
    ''' <summary>
    ''' Fills Obvod(1) to Obvod(10) with the rectangle, whose plan spans x from 0 to A and y from
    ''' -B/2 to B/2. The chain runs up the left side, across the top, down the right side and back
    ''' along the bottom. Straight pieces lie R outside the plan edges, and each corner becomes an
    ''' arc of radius R centred on that plan corner. Obvod must already reach index 10, which the
    ''' driver's ReDim ensures.
    ''' </summary>
    Public Sub Vypoc_ctyruhelnik(ByVal A As Single, ByVal B As Single,
                                 ByVal R As Single)
        ' Us is a structure, so each assignment into Obvod stores a copy, and the same variable
        ' can be refilled for the next piece.
        Dim Us As Usek

        Vynulovat_Pusek(Us)

        ' Trace for A = 12, B = 8, R = 3: (-3,0) to (-3,4), arc to (0,7), top to (12,7), arc to
        ' (15,4), down through (15,0) to (15,-4), arc to (12,-7), bottom to (0,-7), arc to (-3,-4)
        ' and up to (-3,0). The end of piece 10 therefore meets the start of piece 1.
        Us.I = 1
        Us.Tvar = 1
        Us.X1 = -R
        Us.Y1 = 0
        Us.X2 = Us.X1
        Us.Y2 = B / 2
        Us.Poloha = 1

        Obvod(1) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 2
        ' Arc pieces carry Tvar 9, the radius in R, the plan corner as centre in Xs and Ys, and
        ' Poloha 0. Straight pieces use Poloha 1 when vertical and 2 when horizontal.
        Us.Tvar = 9
        Us.X1 = -R
        Us.Y1 = B / 2
        Us.X2 = 0
        Us.Y2 = B / 2 + R
        Us.R = R
        Us.Xs = 0
        Us.Ys = B / 2
        Us.Poloha = 0

        Obvod(2) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 3
        Us.Tvar = 1
        Us.X1 = 0
        Us.Y1 = B / 2 + R
        Us.X2 = A
        Us.Y2 = B / 2 + R
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 2

        Obvod(3) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 4
        Us.Tvar = 9
        Us.X1 = A
        Us.Y1 = B / 2 + R
        Us.X2 = A + R
        Us.Y2 = B / 2
        Us.R = R
        Us.Xs = A
        Us.Ys = B / 2
        Us.Poloha = 0

        Obvod(4) = Us

        Call Vynulovat_Pusek(Us)

        ' The right side is split at y = 0 into pieces 5 and 6, just as the left side is split
        ' into pieces 10 and 1, so the chain starts and ends in the middle of the left side.
        Us.I = 5
        Us.Tvar = 1
        Us.X1 = A + R
        Us.Y1 = B / 2
        Us.X2 = A + R
        Us.Y2 = 0
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1

        Obvod(5) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 6
        Us.Tvar = 1
        Us.X1 = A + R
        Us.Y1 = 0
        Us.X2 = A + R
        Us.Y2 = -B / 2
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1

        Obvod(6) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 7
        Us.Tvar = 9
        Us.X1 = A + R
        Us.Y1 = -B / 2
        Us.X2 = A
        Us.Y2 = -B / 2 - R
        Us.R = R
        Us.Xs = A
        Us.Ys = -B / 2
        Us.Poloha = 0

        Obvod(7) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 8
        Us.Tvar = 1
        Us.X1 = A
        Us.Y1 = -B / 2 - R
        Us.X2 = 0
        Us.Y2 = -B / 2 - R
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 2

        Obvod(8) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 9
        Us.Tvar = 9
        Us.X1 = 0
        Us.Y1 = -B / 2 - R
        Us.X2 = -R
        Us.Y2 = -B / 2
        Us.R = R
        Us.Xs = 0
        Us.Ys = -B / 2
        Us.Poloha = 0

        Obvod(9) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 10
        Us.Tvar = 1
        Us.X1 = -R
        Us.Y1 = -B / 2
        Us.X2 = -R
        Us.Y2 = 0
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1

        Obvod(10) = Us

    End Sub

    ''' <summary>
    ''' Rectangle driver: A and B come from Px01 and Px02, and the offset comes from Hp1. No helper
    ''' is called, so the builder writes all ten pieces itself.
    ''' </summary>
    Public Sub Vypocet_ctyruhelniku()

        Dim A, B, H1, Rv As Single
        Dim J As Integer

        A = Pudorys.Px01
        B = Pudorys.Px02
        H1 = Pudorys.Hp1

        N_o = 10
        ' ReDim without Preserve discards earlier pieces and gives indices 0 to N_o + 1. Only 1 to
        ' N_o are filled, so indices 0 and 11 stay as default structures.
        ReDim Obvod(N_o + 1)

        ReDim OblastP(N_o + 1)
        ReDim OblastN(N_o + 1)

        ' The first offset is three times Hp1. For example, Hp1 = 200 gives Rv = 600, so the
        ' straight pieces sit 600 outside the plan.
        Rv = 3 * H1

        Vypoc_ctyruhelnik(A, B, Rv)

        ' This copy must happen before the second build, because both builds write into the same
        ' Obvod elements. Since the pieces are structures, the copies do not change when Obvod is
        ' later overwritten.
        For J = 1 To N_o
            OblastP(J) = Obvod(J)
        Next

        ' The second offset is fixed at 250. After this build, Obvod holds the same pieces as
        ' OblastN.
        Rv = 250

        Vypoc_ctyruhelnik(A, B, Rv)

        For J = 1 To N_o
            OblastN(J) = Obvod(J)
        Next

    End Sub

    ''' <summary>
    ''' Fills 11 pieces of an L plan: the left side has height B, the bottom has width A, the upper
    ''' part ends at x = D, and the right part has height C, with E and F forming the step between
    ''' them. Trace for A = 10, B = 8, C = 3, D = 4, E = 5, F = 6, R = 1: up from (-1,0) to (-1,8),
    ''' arc to (0,9), top to (4,9), then pieces 4 to 7 from the helper, then down from (11,3) to
    ''' (11,0), arc to (10,-1), bottom to (0,-1) and arc back to (-1,0).
    ''' </summary>
    Public Sub Vypoc_tvar_L(ByVal A As Single, ByVal B As Single,
                            ByVal C As Single, ByVal D As Single,
                            ByVal E As Single, ByVal F As Single, ByVal R As Single)
        Dim Usek As Usek

        Vynulovat_Pusek(Usek)

        Usek.I = 1
        Usek.Tvar = 1
        Usek.X1 = -R
        Usek.Y1 = 0
        Usek.X2 = Usek.X1
        Usek.Y2 = B
        Usek.Poloha = 1

        Obvod(1) = Usek

        Call Vynulovat_Pusek(Usek)

        Usek.I = 2
        Usek.Tvar = 9
        Usek.X1 = -R
        Usek.Y1 = B
        Usek.X2 = 0
        Usek.Y2 = B + R
        Usek.R = R
        Usek.Xs = 0
        Usek.Ys = B
        Usek.Poloha = 0

        Obvod(2) = Usek

        Call Vynulovat_Pusek(Usek)

        Usek.I = 3
        Usek.Tvar = 1
        Usek.X1 = 0
        Usek.Y1 = B + R
        Usek.X2 = D
        Usek.Y2 = B + R
        Usek.R = 0
        Usek.Xs = 0
        Usek.Ys = 0
        Usek.Poloha = 2

        Obvod(3) = Usek

        ' Pieces 4 to 7 come from Vypocet_L, given R, E, F and the point (D, B). Their index
        ' fields are set just below, after the call.
        Call Vypocet_L(Obvod(4), Obvod(5), Obvod(6), Obvod(7), R, E, F, D, B)

        Obvod(4).I = 4
        Obvod(5).I = 5
        Obvod(6).I = 6
        Obvod(7).I = 7

        Call Vynulovat_Pusek(Usek)

        ' Piece 8 starts at height C, which equals B - E, the height reached after the step.
        Usek.I = 8
        Usek.Tvar = 1
        Usek.X1 = A + R
        Usek.Y1 = C
        Usek.X2 = A + R
        Usek.Y2 = 0
        Usek.R = 0
        Usek.Xs = 0
        Usek.Ys = 0
        Usek.Poloha = 1

        Obvod(8) = Usek

        Call Vynulovat_Pusek(Usek)

        Usek.I = 9
        Usek.Tvar = 9
        Usek.X1 = A + R
        Usek.Y1 = 0
        Usek.X2 = A
        Usek.Y2 = -R
        Usek.R = R
        Usek.Xs = A
        Usek.Ys = 0
        Usek.Poloha = 0

        Obvod(9) = Usek

        Call Vynulovat_Pusek(Usek)

        Usek.I = 10
        Usek.Tvar = 1
        Usek.X1 = A
        Usek.Y1 = -R
        Usek.X2 = 0
        Usek.Y2 = -R
        Usek.R = 0
        Usek.Xs = 0
        Usek.Ys = 0
        Usek.Poloha = 2

        Obvod(10) = Usek

        Call Vynulovat_Pusek(Usek)

        Usek.I = 11
        Usek.Tvar = 9
        Usek.X1 = 0
        Usek.Y1 = -R
        Usek.X2 = -R
        Usek.Y2 = 0

        Usek.R = R
        Usek.Xs = 0
        Usek.Ys = 0
        Usek.Poloha = 0

        Obvod(11) = Usek

    End Sub

    ''' <summary>
    ''' L driver: E = B - C and F = A - D are the vertical and horizontal sizes of the step, so B =
    ''' 8 and C = 3 give E = 5. N_o is set and the arrays are resized before the branch, so both
    ''' branches start from fresh arrays of 12 elements.
    ''' </summary>
    Public Sub Vypocet_tvaru_L()
        Dim A, B, C, D, E, F, H1, Rv As Single
        Dim J As Integer

        A = Pudorys.Px01
        B = Pudorys.Px02
        C = Pudorys.Px03
        D = Pudorys.Px04
        E = B - C
        F = A - D
        H1 = Pudorys.Hp1


        N_o = 11
        ReDim Obvod(N_o + 1)
        ReDim OblastP(N_o + 1)
        ReDim OblastN(N_o + 1)

        ' The two If blocks test the same Boolean, so exactly one of them runs.
        If Pudorys.Zkusebni = False Then

            Rv = 3 * H1
            Vypoc_tvar_L(A, B, C, D, E, F, Rv)
            For J = 1 To N_o
                OblastP(J) = Obvod(J)
            Next

            Rv = 250
            Vypoc_tvar_L(A, B, C, D, E, F, Rv)
            For J = 1 To N_o
                OblastN(J) = Obvod(J)
            Next

        End If

        If Pudorys.Zkusebni = True Then

            ' With Zkusebni set, the work is handed to one of three routines chosen by
            ' Zkusebni_Typ. Any other value runs nothing and leaves Obvod, OblastP and OblastN as
            ' the freshly resized arrays.
            Select Case Pudorys.Zkusebni_Typ

                Case 1

                    Call Vypocet_tvaru_L_Vzn()

                Case 2

                    Call Vypocet_tvaru_L_Zrc()

                Case 3

                    Call Vypocet_tvaru_L_Zrc_Vzn()

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Fills 14 pieces of a T plan whose top bar spans x from 0 to A, with its top edge at y = 0.
    ''' The left part reaches down to -G, the right part to -F, and the stem bottom lies at -E
    ''' between x = A - D - C and x = A - D. Pieces 5 to 8 and 10 to 13 come from mirrored L helpers
    ''' at the two corners beside the stem.
    ''' </summary>
    Public Sub Vypoc_tvar_T(ByVal A As Single, ByVal B As Single,
                            ByVal C As Single, ByVal D As Single,
                            ByVal E As Single, ByVal F As Single,
                            ByVal G As Single, ByVal CH As Single,
                            ByVal J As Single, ByVal Rv As Single)

        Dim Usek As Usek

        Vynulovat_Pusek(Usek)

        ' Unlike the rectangle and the L, this chain starts with the top-left arc centred on the
        ' origin. Piece 14 ends at (-Rv, 0), where that arc begins.
        Usek.I = 1
        Usek.Tvar = 9
        Usek.X1 = 0 - Rv
        Usek.Y1 = 0
        Usek.X2 = 0
        Usek.Y2 = 0 + Rv
        Usek.R = Rv
        Usek.Xs = 0
        Usek.Ys = 0
        Usek.Poloha = 0

        Obvod(1) = Usek

        Call Vynulovat_Pusek(Usek)

        Usek.I = 2
        Usek.Tvar = 1
        Usek.X1 = 0
        Usek.Y1 = 0 + Rv
        Usek.X2 = 0 + A
        Usek.Y2 = 0 + Rv
        Usek.R = Rv
        Usek.Xs = 0
        Usek.Ys = 0
        Usek.Poloha = 2

        Obvod(2) = Usek

        Call Vynulovat_Pusek(Usek)

        Usek.I = 3
        Usek.Tvar = 9
        Usek.X1 = 0 + A
        Usek.Y1 = 0 + Rv
        Usek.X2 = 0 + A + Rv
        Usek.Y2 = 0
        Usek.R = Rv
        Usek.Xs = 0 + A
        Usek.Ys = 0
        Usek.Poloha = 0

        Obvod(3) = Usek

        Call Vynulovat_Pusek(Usek)

        Usek.I = 4
        Usek.Tvar = 1
        Usek.X1 = 0 + A + Rv
        Usek.Y1 = 0
        Usek.X2 = 0 + A + Rv
        Usek.Y2 = 0 - F
        Usek.R = 0
        Usek.Xs = 0
        Usek.Ys = 0
        Usek.Poloha = 1

        Obvod(4) = Usek

        ' The right-hand helper gets the point (A, -F), J, which is the height from -F down to the
        ' stem bottom at -E, and D.
        Call Vypocet_L_Zrc_Vzn(Obvod(5), Obvod(6), Obvod(7), Obvod(8),
                               Rv, J, D, 0 + A, 0 - F)

        Obvod(5).I = 5
        Obvod(6).I = 6
        Obvod(7).I = 7
        Obvod(8).I = 8

        Call Vynulovat_Pusek(Usek)

        ' Piece 9 runs leftward along the stem bottom at -E - Rv and covers the stem width C.
        Usek.I = 9
        Usek.Tvar = 1
        Usek.X1 = 0 + A - D
        Usek.Y1 = 0 - E - Rv
        Usek.X2 = 0 + A - D - C
        Usek.Y2 = 0 - E - Rv
        Usek.R = 0
        Usek.Xs = 0
        Usek.Ys = 0
        Usek.Poloha = 2

        Obvod(9) = Usek

        ' The left-hand helper starts from the stem's lower left point (A - D - C, -E), with CH as
        ' the height from the stem bottom up to the left part's bottom at -G.
        Call Vypocet_L_Vzn(Obvod(10), Obvod(11), Obvod(12), Obvod(13),
                           Rv, CH, B, 0 + A - D - C, 0 - E)

        Obvod(10).I = 10
        Obvod(11).I = 11
        Obvod(12).I = 12
        Obvod(13).I = 13

        Call Vynulovat_Pusek(Usek)

        Usek.I = 14
        Usek.Tvar = 1
        Usek.X1 = 0 - Rv
        Usek.Y1 = 0 - G
        Usek.X2 = 0 - Rv
        Usek.Y2 = 0
        Usek.R = 0
        Usek.Xs = 0
        Usek.Ys = 0
        Usek.Poloha = 1

        Obvod(14) = Usek

    End Sub

    ''' <summary>
    ''' T driver: CH = E - G and J = E - F are the heights from the left and right parts' bottoms
    ''' down to the stem bottom. For example, E = 9, G = 3 and F = 4 give CH = 6 and J = 5.
    ''' </summary>
    Public Sub Vypocet_tvaru_T()

        Dim A, B, C, D, E, F, G, H1, CH, J, Rv As Single
        Dim My, Mx As Integer

        A = Pudorys.Px01
        B = Pudorys.Px02
        C = Pudorys.Px03
        D = Pudorys.Px04
        E = Pudorys.Px05
        F = Pudorys.Px06
        G = Pudorys.Px07
        H1 = Pudorys.Hp1
        CH = E - G
        J = E - F

        N_o = 14
        ReDim Obvod(N_o + 1)
        ReDim OblastP(N_o + 1)
        ReDim OblastN(N_o + 1)

        Rv = 3 * H1
        Vypoc_tvar_T(A, B, C, D, E, F, G, CH, J, Rv)
        For Mx = 1 To N_o
            OblastP(Mx) = Obvod(Mx)
        Next

        Rv = 250
        Vypoc_tvar_T(A, B, C, D, E, F, G, CH, J, Rv)
        For My = 1 To N_o
            OblastN(My) = Obvod(My)
        Next

    End Sub

    ''' <summary>
    ''' Fills 22 pieces of a cross plan centred on y = 0. The horizontal bar has height G and spans
    ''' x from 0 to A. The upper arm lies between x = M and M + N and rises K above the bar, and the
    ''' lower arm lies between x = B and A - D and reaches F below it. Four L helpers fill pieces 2
    ''' to 5, 7 to 10, 13 to 16 and 18 to 21, one for each inner corner.
    ''' </summary>
    Public Sub Vypoc_tvar_Kriz(ByVal A As Single, ByVal B As Single,
                               ByVal C As Single, ByVal D As Single,
                               ByVal E As Single, ByVal F As Single,
                               ByVal G As Single, ByVal K As Single,
                               ByVal M As Single, ByVal N As Single,
                               ByVal O As Single, ByVal Rv As Single)

        Dim Us As Usek

        Vynulovat_Pusek(Us)

        ' Pieces 1 and 22 together form the left end of the bar, split at y = 0 so that the chain
        ' closes at (-Rv, 0).
        Us.I = 1
        Us.Tvar = 1
        Us.X1 = 0 - Rv
        Us.Y1 = 0
        Us.X2 = 0 - Rv
        Us.Y2 = 0 + (G / 2)
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1

        Obvod(1) = Us

        Vypocet_L_Zrc(Obvod(2), Obvod(3), Obvod(4), Obvod(5),
                      Rv, K, M, 0, 0 + (G / 2))

        Obvod(2).I = 2
        Obvod(3).I = 3
        Obvod(4).I = 4
        Obvod(5).I = 5

        Call Vynulovat_Pusek(Us)

        Us.I = 6
        Us.Tvar = 1
        ' Piece 6 is the top of the upper arm, from x = M to M + N at height G/2 + K + Rv, between
        ' the two upper helpers.
        Us.X1 = 0 + M
        Us.Y1 = 0 + (G / 2) + K + Rv
        Us.X2 = 0 + M + N
        Us.Y2 = 0 + (G / 2) + K + Rv
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 2

        Obvod(6) = Us

        Vypocet_L(Obvod(7), Obvod(8), Obvod(9), Obvod(10),
                  Rv, K, O, 0 + M + N, 0 + (G / 2) + K)

        Obvod(7).I = 7
        Obvod(8).I = 8
        Obvod(9).I = 9
        Obvod(10).I = 10

        Call Vynulovat_Pusek(Us)

        ' The right end of the bar is split at y = 0 into pieces 11 and 12, which match pieces 22
        ' and 1 on the left.
        Us.I = 11
        Us.Tvar = 1
        Us.X1 = 0 + A + Rv
        Us.Y1 = 0 + (G / 2)
        Us.X2 = 0 + A + Rv
        Us.Y2 = 0
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1

        Obvod(11) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 12
        Us.Tvar = 1
        Us.X1 = 0 + A + Rv
        Us.Y1 = 0
        Us.X2 = 0 + A + Rv
        Us.Y2 = 0 - (G / 2)
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1

        Obvod(12) = Us

        Vypocet_L_Zrc_Vzn(Obvod(13), Obvod(14), Obvod(15), Obvod(16),
                          Rv, F, D, 0 + A, 0 - (G / 2))

        Obvod(13).I = 13
        Obvod(14).I = 14
        Obvod(15).I = 15
        Obvod(16).I = 16

        Call Vynulovat_Pusek(Us)

        ' Piece 17 is the bottom of the lower arm, drawn leftward from x = A - D to x = B.
        Us.I = 17
        Us.Tvar = 1
        Us.X1 = 0 + A - D
        Us.Y1 = 0 - (G / 2) - F - Rv
        Us.X2 = 0 + B
        Us.Y2 = 0 - (G / 2) - F - Rv
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 2

        Obvod(17) = Us

        Vypocet_L_Vzn(Obvod(18), Obvod(19), Obvod(20), Obvod(21),
                      Rv, F, B, 0 + B, 0 - (G / 2) - F)

        Obvod(18).I = 18
        Obvod(19).I = 19
        Obvod(20).I = 20
        Obvod(21).I = 21

        Call Vynulovat_Pusek(Us)

        Us.I = 22
        Us.Tvar = 1
        Us.X1 = 0 - Rv
        Us.Y1 = 0 - (G / 2)
        Us.X2 = 0 - Rv
        Us.Y2 = 0
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1

        Obvod(22) = Us


    End Sub

    ''' <summary>
    ''' Cross driver: reads Px01 to Px11 and builds twice, in the same way as the other drivers.
    ''' </summary>
    Public Sub Vypocet_tvaru_Kriz()
        Dim A, B, C, D, E, F, G, H, H1, K, M, N,
            Rv As Single

        Dim Mx, My As Integer

        A = Pudorys.Px01
        B = Pudorys.Px02
        C = Pudorys.Px03
        D = Pudorys.Px04
        E = Pudorys.Px05
        F = Pudorys.Px06
        G = Pudorys.Px07
        H = Pudorys.Px08
        K = Pudorys.Px09
        M = Pudorys.Px10
        N = Pudorys.Px11
        H1 = Pudorys.Hp1

        N_o = 22
        ReDim Obvod(N_o + 1)
        ReDim OblastP(N_o + 1)
        ReDim OblastN(N_o + 1)

        Rv = 3 * H1

        ' Arguments bind by position, not by letter, in both builds. Px08 (H here) arrives as the
        ' builder's K, Px09 as M, Px10 as N and Px11 as O. For example, Px08 = 5 makes the upper
        ' arm rise 5 above the bar.
        Call Vypoc_tvar_Kriz(A, B, C, D, E, F, G, H, K, M, N, Rv)
        For Mx = 1 To N_o
            OblastP(Mx) = Obvod(Mx)
        Next

        Rv = 250

        Call Vypoc_tvar_Kriz(A, B, C, D, E, F, G, H, K, M, N, Rv)
        For My = 1 To N_o
            OblastN(My) = Obvod(My)
        Next

    End Sub

    ''' <summary>
    ''' Fills 14 pieces of a U plan that opens upward. The left arm rises to C and ends at x = F,
    ''' the right arm rises to B and starts at x = F + K, and the bottom spans 0 to A. Vypocet_U
    ''' fills pieces 4 to 8 for the gap from the point (F, C). Its Dopocten_v_Z and Konec_Z flags,
    ''' read after the call, decide whether the gap is rebuilt as an L step at the end.
    ''' </summary>
    Public Sub Vypoc_tvar_U(ByVal A As Single, ByVal B As Single,
                            ByVal C As Single, ByVal D As Single,
                            ByVal E As Single, ByVal F As Single,
                            ByVal G As Single, ByVal K As Single,
                            ByVal M As Single, ByVal Rv As Single)
        Dim Us As Usek
        Dim Dopocten_v_Z, Konec_Z As Boolean

        Vynulovat_Pusek(Us)

        Us.I = 1
        Us.Tvar = 1
        Us.X1 = 0 - Rv
        Us.Y1 = 0
        Us.X2 = 0 - Rv
        Us.Y2 = 0 + C
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1

        Obvod(1) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 2
        Us.Tvar = 9
        Us.X1 = 0 - Rv
        Us.Y1 = 0 + C
        Us.X2 = 0
        Us.Y2 = 0 + C + Rv
        Us.R = Rv
        Us.Xs = 0
        Us.Ys = 0 + C
        Us.Poloha = 0

        Obvod(2) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 3
        Us.Tvar = 1
        Us.X1 = 0
        Us.Y1 = 0 + C + Rv
        Us.X2 = 0 + F
        Us.Y2 = 0 + C + Rv
        Us.R = 0
        Us.Xs = 0 + F
        Us.Ys = 0 + C
        Us.Poloha = 2

        Obvod(3) = Us

        ' Preset to False, so the rebuild at the end is skipped unless Vypocet_U changes it.
        Dopocten_v_Z = False

        Call Vypocet_U(Obvod(4), Obvod(5), Obvod(6), Obvod(7), Obvod(8), Rv,
                       G, K, M, 0 + F, 0 + C, Dopocten_v_Z, Konec_Z)

        Obvod(4).I = 4
        Obvod(5).I = 5
        Obvod(6).I = 6
        Obvod(7).I = 7
        Obvod(8).I = 8

        Call Vynulovat_Pusek(Us)

        ' Piece 9 is the top of the right arm, from x = F + K to A at height B + Rv.
        Us.I = 9
        Us.Tvar = 1
        Us.X1 = 0 + F + K
        Us.Y1 = 0 + B + Rv
        Us.X2 = 0 + A
        Us.Y2 = 0 + B + Rv
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 2

        Obvod(9) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 10
        Us.Tvar = 9
        Us.X1 = 0 + A
        Us.Y1 = 0 + B + Rv
        Us.X2 = 0 + A + Rv
        Us.Y2 = 0 + B
        Us.R = Rv
        Us.Xs = 0 + A
        Us.Ys = 0 + B
        Us.Poloha = 0

        Obvod(10) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 11
        Us.Tvar = 1
        Us.X1 = 0 + A + Rv
        Us.Y1 = 0 + B
        Us.X2 = 0 + A + Rv
        Us.Y2 = 0
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1

        Obvod(11) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 12
        Us.Tvar = 9
        Us.X1 = 0 + A + Rv
        Us.Y1 = 0
        Us.X2 = 0 + A
        Us.Y2 = 0 - Rv
        Us.R = Rv
        Us.Xs = A
        Us.Ys = 0
        Us.Poloha = 0

        Obvod(12) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 13
        Us.Tvar = 1
        Us.X1 = 0 + A
        Us.Y1 = 0 - Rv
        Us.X2 = 0
        Us.Y2 = 0 - Rv
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 2

        Obvod(13) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 14
        Us.Tvar = 9
        Us.X1 = 0
        Us.Y1 = 0 - Rv
        Us.X2 = 0 - Rv
        Us.Y2 = 0
        Us.R = Rv
        Us.Xs = 0
        Us.Ys = 0

        Us.Poloha = 0

        Obvod(14) = Us

        ' This rebuild must come after the fixed pieces. It overwrites pieces 9 and 10 when
        ' Konec_Z is True and pieces 2 and 3 when Konec_Z is False.
        If Dopocten_v_Z Then

            If Konec_Z Then

                Dim I As Integer

                ' Pieces 4 to 9 are reset and the L helper fills 4, 5, 9 and 10. That leaves 6, 7
                ' and 8 holding just their index.
                For I = 4 To 9
                    Call Vynulovat_Pusek(Us)
                    Obvod(I) = Us
                Next I

                ' With the driver's values, G - M is (C - D) - (B - D) = C - B, the difference
                ' between the two arm tops. For example, C = 8 and B = 5 give a step of 3 over the
                ' run A - F.
                Call Vypocet_L(Obvod(4), Obvod(5), Obvod(9), Obvod(10),
                               Rv, G - M, A - F, 0 + F, 0 + C)

                Obvod(4).I = 4
                Obvod(5).I = 5
                Obvod(6).I = 6
                Obvod(7).I = 7
                Obvod(8).I = 8
                Obvod(9).I = 9


            End If

            If Konec_Z = False Then

                Dim I As Integer

                ' Pieces 3 to 8 are reset and the helper fills 2, 3, 7 and 8. That leaves 4, 5 and
                ' 6 holding just their index.
                For I = 3 To 8
                    Call Vynulovat_Pusek(Us)
                    Obvod(I) = Us
                Next I

                ' Here M - G is B - C, the same difference with the opposite sign. A - E is the x
                ' where the right arm begins, because F + (A - E - F) = A - E.
                Call Vypocet_L_Zrc(Obvod(2), Obvod(3), Obvod(7), Obvod(8),
                                   Rv, M - G, A - E, 0, 0 + C)

                Obvod(3).I = 3
                Obvod(4).I = 4
                Obvod(5).I = 5
                Obvod(6).I = 6
                Obvod(7).I = 7
                Obvod(8).I = 8

            End If

        End If

    End Sub

    ''' <summary>
    ''' U driver: G = C - D and K = B - D are the heights of the two arm tops above D, and H = A - E
    ''' - F is the width left between F and E. For example, A = 20, B = 10, C = 12, D = 4, E = 6 and
    ''' F = 5 give G = 8, K = 6 and H = 9.
    ''' </summary>
    Public Sub Vypocet_tvaru_U()

        Dim A, B, C, D, E, F, G, H, K,
        H1, Rv As Single

        Dim My, Mx As Integer

        A = Pudorys.Px01
        B = Pudorys.Px02
        C = Pudorys.Px03
        D = Pudorys.Px04
        E = Pudorys.Px05
        F = Pudorys.Px06
        G = C - D
        H = A - E - F
        K = B - D
        H1 = Pudorys.Hp1

        N_o = 14
        ReDim Obvod(N_o + 1)
        ReDim OblastP(N_o + 1)
        ReDim OblastN(N_o + 1)

        Rv = 3 * H1
        ' Arguments bind by position in both builds, so the driver's H becomes the builder's K and
        ' the driver's K becomes the builder's M.
        Vypoc_tvar_U(A, B, C, D, E, F, G, H, K, Rv)
        For Mx = 1 To N_o
            OblastP(Mx) = Obvod(Mx)
        Next

        Rv = 250
        Vypoc_tvar_U(A, B, C, D, E, F, G, H, K, Rv)
        For My = 1 To N_o
            OblastN(My) = Obvod(My)
        Next

    End Sub

    ''' <summary>
    ''' Fills 22 pieces of an H plan. The left side spans y from -Ed to Eh at x = 0, and the right
    ''' side spans -Fd to Fh at x = A. The top side has a gap built by Vypocet_U from the point (N,
    ''' Eh), and the bottom side has one built by Vypocet_Uvzn from (A - C, -Fd). Either gap can be
    ''' rebuilt as an L step when its helper's flags call for it, as in the U plan.
    ''' </summary>
    Public Sub Vypoc_tvar_H(ByVal A As Single, ByVal B As Single,
                           ByVal C As Single, ByVal D As Single,
                           ByVal E As Single, ByVal F As Single,
                           ByVal G As Single, ByVal K As Single,
                           ByVal M As Single, ByVal N As Single,
                           ByVal O As Single, ByVal P As Single,
                           ByVal Q As Single, ByVal W As Single,
                           ByVal Eh As Single, ByVal Ed As Single,
                           ByVal Fh As Single, ByVal Fd As Single,
                           ByVal Rv As Single)

        Dim Us As Usek
        Dim Dopocten_v_Z, Dopocten_v_V, Konec_Z, Konec_V As Boolean

        Vynulovat_Pusek(Us)

        Us.I = 1
        Us.Tvar = 1
        Us.X1 = 0 - Rv
        Us.Y1 = 0
        Us.X2 = 0 - Rv
        Us.Y2 = 0 + Eh
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1

        Obvod(1) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 2
        Us.Tvar = 9
        Us.X1 = 0 - Rv
        Us.Y1 = 0 + Eh
        Us.X2 = 0
        Us.Y2 = 0 + Eh + Rv
        Us.R = Rv
        Us.Xs = 0
        Us.Ys = 0 + Eh
        Us.Poloha = 0

        Obvod(2) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 3
        Us.Tvar = 1
        Us.X1 = 0
        Us.Y1 = 0 + Eh + Rv
        Us.X2 = 0 + N
        Us.Y2 = 0 + Eh + Rv
        Us.R = 0
        Us.Xs = 0 + N
        Us.Ys = 0 + Eh
        Us.Poloha = 2

        Obvod(3) = Us

        ' Only Dopocten_v_Z is preset here. Dopocten_v_V and both Konec flags start with the
        ' default False of a Boolean local.
        Dopocten_v_Z = False

        Call Vypocet_U(Obvod(4), Obvod(5), Obvod(6), Obvod(7), Obvod(8), Rv,
                   Q, W, P, 0 + N, 0 + Eh, Dopocten_v_Z, Konec_Z)

        Obvod(4).I = 4
        Obvod(5).I = 5
        Obvod(6).I = 6
        Obvod(7).I = 7
        Obvod(8).I = 8

        Call Vynulovat_Pusek(Us)

        Us.I = 9
        Us.Tvar = 1
        Us.X1 = 0 + A - O
        Us.Y1 = 0 + Fh + Rv
        Us.X2 = 0 + A
        Us.Y2 = 0 + Fh + Rv
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 2

        Obvod(9) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 10
        Us.Tvar = 9
        Us.X1 = 0 + A
        Us.Y1 = 0 + Fh + Rv
        Us.X2 = 0 + A + Rv
        Us.Y2 = 0 + Fh
        Us.R = Rv
        Us.Xs = 0 + A
        Us.Ys = 0 + Fh
        Us.Poloha = 0

        Obvod(10) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 11
        Us.Tvar = 1
        Us.X1 = 0 + A + Rv
        Us.Y1 = 0 + Fh
        Us.X2 = 0 + A + Rv
        Us.Y2 = 0
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1

        Obvod(11) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 12
        Us.Tvar = 1
        Us.X1 = 0 + A + Rv
        Us.Y1 = 0
        Us.X2 = 0 + A + Rv
        Us.Y2 = 0 - Fd
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1

        Obvod(12) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 13
        Us.Tvar = 9
        Us.X1 = 0 + A + Rv
        Us.Y1 = 0 - Fd
        Us.X2 = 0 + A
        Us.Y2 = 0 - Fd - Rv
        Us.R = Rv
        Us.Xs = 0 + A
        Us.Ys = 0 - Fd
        Us.Poloha = 0

        Obvod(13) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 14
        Us.Tvar = 1
        Us.X1 = 0 + A
        Us.Y1 = 0 - Fd - Rv
        Us.X2 = 0 + A - C
        Us.Y2 = 0 - Fd - Rv
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 2

        Obvod(14) = Us

        ' The lower helper starts where piece 14 ends, at the point (A - C, -Fd), so C is the
        ' bottom edge length taken from the right side before the gap.
        Call Vypocet_Uvzn(Obvod(15), Obvod(16), Obvod(17), Obvod(18), Obvod(19), Rv,
                          K, D, M, 0 + A - C, 0 - Fd, Dopocten_v_V, Konec_V)

        Obvod(15).I = 15
        Obvod(16).I = 16
        Obvod(17).I = 17
        Obvod(18).I = 18
        Obvod(19).I = 19

        Call Vynulovat_Pusek(Us)

        ' Piece 20 runs leftward along the bottom from x = B to 0 at -Ed - Rv, so the lower gap
        ' lies between x = A - C and x = B.
        Us.I = 20
        Us.Tvar = 1
        Us.X1 = 0 + B
        Us.Y1 = 0 - Ed - Rv
        Us.X2 = 0
        Us.Y2 = 0 - Ed - Rv
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 2

        Obvod(20) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 21
        Us.Tvar = 9
        Us.X1 = 0
        Us.Y1 = 0 - Ed - Rv
        Us.X2 = 0 - Rv
        Us.Y2 = 0 - Ed
        Us.R = Rv
        Us.Xs = 0
        Us.Ys = 0 - Ed
        Us.Poloha = 0

        Obvod(21) = Us

        Call Vynulovat_Pusek(Us)

        Us.I = 22
        Us.Tvar = 1
        Us.X1 = 0 - Rv
        Us.Y1 = 0 - Ed
        Us.X2 = 0 - Rv
        Us.Y2 = 0
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1

        Obvod(22) = Us

        ' Upper rebuild. Konec_Z True overwrites pieces 9 and 10, while False overwrites pieces 2
        ' and 3 and leaves 4, 5 and 6 holding just their index.
        If Dopocten_v_Z Then

            If Konec_Z Then

                Dim I As Integer

                For I = 4 To 9
                    Call Vynulovat_Pusek(Us)
                    Obvod(I) = Us
                Next I

                Call Vypocet_L(Obvod(4), Obvod(5), Obvod(9), Obvod(10),
                               Rv, Q - P, W + O, 0 + N, 0 + Eh)

                Obvod(4).I = 4
                Obvod(5).I = 5
                Obvod(6).I = 6
                Obvod(7).I = 7
                Obvod(8).I = 8
                Obvod(9).I = 9


            End If

            If Konec_Z = False Then

                Dim I As Integer

                For I = 3 To 8
                    Call Vynulovat_Pusek(Us)
                    Obvod(I) = Us
                Next I

                Call Vypocet_L_Zrc(Obvod(2), Obvod(3), Obvod(7), Obvod(8),
                                   Rv, P - Q, A - O, 0, 0 + Eh)

                Obvod(3).I = 3
                Obvod(4).I = 4
                Obvod(5).I = 5
                Obvod(6).I = 6
                Obvod(7).I = 7
                Obvod(8).I = 8

            End If

        End If

        ' Lower rebuild. It must follow the fixed pieces because Konec_V True writes pieces 20
        ' and 21 and Konec_V False writes pieces 13 and 14.
        If Dopocten_v_V Then

            If Konec_V Then

                Dim I As Integer

                ' Only 15 to 19 are reset, but the helper also writes 20 and 21. Pieces 17, 18 and
                ' 19 keep just their index.
                For I = 15 To 19
                    Call Vynulovat_Pusek(Us)
                    Obvod(I) = Us
                Next I

                Call Vypocet_L_Vzn(Obvod(15), Obvod(16),
                                   Obvod(20), Obvod(21),
                                   Rv, K - M, B + D, 0 + A - C, 0 - Fd)

                Obvod(15).I = 15
                Obvod(16).I = 16
                Obvod(17).I = 17
                Obvod(18).I = 18
                Obvod(19).I = 19
                Obvod(20).I = 20


            End If

            If Konec_V = False Then

                Dim I As Integer

                ' Pieces 15, 16 and 17 keep just their index after the helper fills 13, 14, 18 and
                ' 19.
                For I = 14 To 19
                    Call Vynulovat_Pusek(Us)
                    Obvod(I) = Us
                Next I

                Call Vypocet_L_Zrc_Vzn(Obvod(13), Obvod(14),
                                       Obvod(18), Obvod(19),
                                       Rv, M - K, A - B, 0 + A, 0 - Fd)

                Obvod(14).I = 14
                Obvod(15).I = 15
                Obvod(16).I = 16
                Obvod(17).I = 17
                Obvod(18).I = 18
                Obvod(19).I = 19

            End If
        End If

    End Sub

    ''' <summary>
    ''' H driver: Ed = K + G/2 and Eh = E - Ed split the left height E about y = 0, and Fh = H + G/2
    ''' and Fd = F - Fh split the right height F in the same way. For example, E = 20, K = 6 and G =
    ''' 4 give Ed = 8, Eh = 12 and P = E - K - G = 10. N and M copy B and C.
    ''' </summary>
    Public Sub Vypocet_tvaru_H()
        Dim A, B, C, D, E, Eh, Ed, Fh, Fd, F,
            G, H, H1, K, N, M, O, P, Q, Rv As Single
        Dim X, Y As Integer


        A = Pudorys.Px01
        B = Pudorys.Px02
        C = Pudorys.Px03
        D = Pudorys.Px04
        E = Pudorys.Px05
        F = Pudorys.Px06
        G = Pudorys.Px07
        H = Pudorys.Px08
        K = Pudorys.Px09
        N = B
        M = C
        O = F - H - G
        P = E - K - G
        Q = D
        Ed = K + G / 2
        Eh = E - Ed
        Fh = H + G / 2
        Fd = F - Fh
        H1 = Pudorys.Hp1

        N_o = 22
        ReDim Obvod(N_o + 1)

        ReDim OblastP(N_o + 1)
        ReDim OblastN(N_o + 1)

        Rv = 3 * H1
        ' Arguments bind by position, not by letter: the driver's H, K, N, M, O, P and Q, in the
        ' eighth to fourteenth places, become the builder's K, M, N, O, P, Q and W.
        Vypoc_tvar_H(A, B, C, D, E, F, G, H, K, N, M, O, P, Q, Eh, Ed, Fd, Fh, Rv)
        For X = 1 To N_o
            OblastP(X) = Obvod(X)
        Next

        Rv = 250
        Vypoc_tvar_H(A, B, C, D, E, F, G, H, K, N, M, O, P, Q, Eh, Ed, Fd, Fh, Rv)
        For Y = 1 To N_o
            OblastN(Y) = Obvod(Y)
        Next
    End Sub

    ''' <summary>
    ''' Runs the driver for Pudorys.TypP (1 rectangle, 2 L, 3 H, 4 T, 5 cross, 6 U) and sets
    ''' Z_Strecha once that driver returns. Any other TypP does nothing and leaves Z_Strecha and the
    ''' arrays as they were.
    ''' </summary>
    Public Sub Vypocet_ploché_strechy()

        Select Case Pudorys.TypP

            Case 1

                Call Vypocet_ctyruhelniku()

                Z_Strecha = True

            Case 2

                Call Vypocet_tvaru_L()

                Z_Strecha = True

            Case 3

                Call Vypocet_tvaru_H()

                Z_Strecha = True

            Case 4

                Call Vypocet_tvaru_T()

                Z_Strecha = True

            Case 5

                Call Vypocet_tvaru_Kriz()

                Z_Strecha = True

            Case 6

                Call Vypocet_tvaru_U()

                Z_Strecha = True

        End Select

    End Sub
End Module
