''' <summary>
''' Builds the closed outline of an L-shaped footprint, offset outward by a radius, in three
''' orientations: base, Zrc and Zrc_Vzn. Each outline is eleven Usek segments in the shared Obvod
''' array. Each Vypoc_tvar_* sub writes the straight edges (Tvar 1, with Poloha 1 for constant X and
''' 2 for constant Y) and the quarter arcs (Tvar 9, with centre Xs/Ys and radius R), and hands the
''' four inner-corner segments to a Vypocet_L_* helper. Each Vypocet_tvaru_* driver works only when
''' Pudorys.Zkusebni is True: it builds with Rv = 3 * Hp1 and copies to OblastP, then rebuilds with
''' radius 250 and copies to OblastN.
''' </summary>
Module Module_Zk_vypocty_L
    ''' <summary>
    ''' The loop starts at (Rv, 0), runs down x = Rv, rounds the footprint corner (0, -B), goes left
    ''' along y = -B - Rv, passes the inner corner, climbs x = -A - Rv and returns along y = Rv.
    ''' Each arc joins its neighbours' end points, so moving a straight's end means moving the
    ''' adjacent arc too.
    ''' </summary>
    Public Sub Vypoc_tvar_L_Vzn(ByVal A As Single, ByVal B As Single, ByVal C As Single, ByVal D As Single, ByVal E As Single, ByVal F As Single, ByVal Rv As Single)
        Dim Us As Usek
        'Zacatek
        'Výpočet vnější strany
        Vynulovat_Pusek(Us)
        ' Us is reused for every segment and is reset with Vynulovat_Pusek before each one is
        ' filled.
        Us.I = 1
        Us.Tvar = 1
        'A' ... viz pudorys.x01
        'B' ... viz pudorys.x02 ... může to být i pudorys.Rx02
        'C' ... viz pudorys.x03
        'D' ... viz pudorys.x04
        'E' ... =B- C
        'F' ... =A-D
        Us.X1 = Rv
        ' Example with B=80, Rv=150: this edge runs from (150, 0) to (150, -80).
        Us.Y1 = 0
        Us.X2 = Us.X1
        Us.Y2 = -B
        Us.Poloha = 1
        Obvod(1) = Us

        Vynulovat_Pusek(Us)
        Us.I = 2
        Us.Tvar = 9
        Us.X1 = Rv
        Us.Y1 = -B
        Us.X2 = 0
        ' Quarter arc about (0, -B) with both ends Rv from the centre, e.g. (150, -80) to (0,
        ' -230) for B=80, Rv=150.
        Us.Y2 = -B - Rv
        Us.R = Rv
        Us.Xs = 0
        Us.Ys = -B
        Obvod(2) = Us
        Vynulovat_Pusek(Us)
        Us.I = 3
        Us.Tvar = 1
        Us.X1 = 0
        Us.Y1 = -B - Rv
        Us.X2 = -D
        Us.Y2 = -B - Rv
        Us.Poloha = 2
        Obvod(3) = Us

        Vypocet_L_Vzn(Obvod(4), Obvod(5), Obvod(6), Obvod(7), Rv, E, F, -D, -B)
        Obvod(4).I = 4
        Obvod(5).I = 5
        Obvod(6).I = 6
        Obvod(7).I = 7

        Vynulovat_Pusek(Us)
        Us.I = 8
        Us.Tvar = 1
        ' The left edge at x = -A - Rv rises to y = 0, where the arc about (-A, 0) turns it onto
        ' the top edge y = Rv.
        Us.X1 = -A - Rv
        Us.Y1 = -C
        Us.X2 = -A - Rv
        Us.Y2 = 0
        Us.Poloha = 1
        Obvod(8) = Us
        Vynulovat_Pusek(Us)
        Us.I = 9
        Us.Tvar = 9
        Us.X1 = -A - Rv
        Us.Y1 = 0
        Us.X2 = -A
        Us.Y2 = Rv
        Us.R = Rv
        Us.Xs = -A
        Us.Ys = 0
        Obvod(9) = Us
        Vynulovat_Pusek(Us)
        Us.I = 10
        Us.Tvar = 1
        Us.X1 = -A
        Us.Y1 = Rv
        Us.X2 = 0
        Us.Y2 = Rv
        Us.Poloha = 2
        Obvod(10) = Us
        ' The closing arc about the origin ends at (Rv, 0), the start of segment 1, which closes
        ' the loop.
        Vynulovat_Pusek(Us)
        Us.I = 11
        Us.Tvar = 9
        Us.X1 = 0
        Us.Y1 = Rv
        Us.X2 = Rv
        Us.Y2 = 0
        Us.R = Rv
        Us.Xs = 0
        Us.Ys = 0
        Obvod(11) = Us
    End Sub
    Public Sub Vypocet_tvaru_L_Vzn()
        ' When Zkusebni is False nothing is built, and OblastP and OblastN keep their previous
        ' contents.
        If Pudorys.Zkusebni = True Then
            Dim A As Single
            Dim B As Single
            Dim C As Single
            Dim D As Single
            Dim E As Single
            Dim F As Single
            Dim H1 As Single
            Dim Rv As Single
            A = Pudorys.Px01
            B = Pudorys.Px02
            C = Pudorys.Px03
            D = Pudorys.Px04
            ' Example: B=80, C=30 gives E=50, and A=100, D=40 gives F=60. Both values are passed
            ' on to the builder and its inner-corner helper.
            E = B - C
            F = A - D
            H1 = Pudorys.Hp1
            ' The corner radius is three building heights, e.g. Hp1=50 gives Rv=150.
            Rv = 3 * H1
            ' One beep here, while the Zrc and Zrc_Vzn drivers beep two and three times.
            Beep()
            Vypoc_tvar_L_Vzn(A, B, C, D, E, F, Rv)
            ' Copies Obvod(1) to Obvod(N_o), while the builder fills eleven entries.
            For i = 1 To N_o
                OblastP(i) = Obvod(i)
            Next
            ' The second build uses a fixed radius of 250 regardless of Hp1 and overwrites Obvod,
            ' so OblastP must be copied first.
            Vypoc_tvar_L_Vzn(A, B, C, D, E, F, 250)
            For i = 1 To N_o
                OblastN(i) = Obvod(i)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the base loop. It starts at (-Rv, 0) and rises along x = -Rv to y = C, then passes
    ''' the inner corner from (0, C). It runs along y = B + Rv from x = F to x = A and descends x =
    ''' A + Rv. It returns along y = -Rv and rounds the origin back to the start.
    ''' </summary>
    Public Sub Vypoc_tvar_L_Zrc(ByVal A As Single, ByVal B As Single, ByVal C As Single, ByVal D As Single, ByVal E As Single, ByVal F As Single, ByVal Rv As Single)
        Dim Us As Usek
        'Zacatek
        Vynulovat_Pusek(Us)
        Us.I = 1
        Us.Tvar = 1
        Us.X1 = 0 - Rv
        Us.Y1 = 0
        Us.X2 = -Rv
        Us.Y2 = C
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1
        Obvod(1) = Us
        Vypocet_L_Zrc(Obvod(2), Obvod(3), Obvod(4), Obvod(5), Rv, E, F, 0, C)
        Obvod(2).I = 2
        Obvod(3).I = 3
        Obvod(4).I = 4
        Obvod(5).I = 5
        Vynulovat_Pusek(Us)
        Us.I = 6
        Us.Tvar = 1
        ' With A=100, D=40 (so F=60), B=80 and Rv=150, this edge runs from (60, 230) to (100,
        ' 230).
        Us.X1 = F
        Us.Y1 = B + Rv
        Us.X2 = A
        Us.Y2 = B + Rv
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 2
        Obvod(6) = Us
        Vynulovat_Pusek(Us)
        Us.I = 7
        Us.Tvar = 9
        Us.X1 = A
        Us.Y1 = B + Rv
        Us.X2 = A + Rv
        Us.Y2 = B
        Us.R = Rv
        Us.Xs = A
        Us.Ys = B
        ' Arcs here set Poloha to 0 explicitly, while straights use 1 or 2.
        Us.Poloha = 0
        Obvod(7) = Us
        Vynulovat_Pusek(Us)
        Us.I = 8
        Us.Tvar = 1
        Us.X1 = A + Rv
        Us.Y1 = B
        Us.X2 = A + Rv
        Us.Y2 = 0
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1
        Obvod(8) = Us
        Vynulovat_Pusek(Us)
        Us.I = 9
        Us.Tvar = 9
        Us.X1 = A + Rv
        Us.Y1 = 0
        Us.X2 = A
        Us.Y2 = -Rv
        Us.R = Rv
        Us.Xs = A
        Us.Ys = 0
        Us.Poloha = 0
        Obvod(9) = Us
        Vynulovat_Pusek(Us)
        Us.I = 10
        Us.Tvar = 1
        Us.X1 = A
        Us.Y1 = -Rv
        Us.X2 = 0
        Us.Y2 = -Rv
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 2
        Obvod(10) = Us
        Vynulovat_Pusek(Us)
        Us.I = 11
        Us.Tvar = 9
        Us.X1 = 0
        Us.Y1 = -Rv
        Us.X2 = -Rv
        Us.Y2 = 0
        Us.R = Rv
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 0
        Obvod(11) = Us
    End Sub

    ''' <summary>
    ''' Follows the same read, build, copy, rebuild, copy order as the base driver, but for the
    ''' mirrored outline.
    ''' </summary>
    Public Sub Vypocet_tvaru_L_Zrc()

        If Pudorys.Zkusebni = True Then
            Dim A As Single
            Dim B As Single
            Dim C As Single
            Dim D As Single
            Dim E As Single
            Dim F As Single
            Dim H1 As Single
            Dim Rv As Single
            A = Pudorys.Px01
            B = Pudorys.Px02
            C = Pudorys.Px03
            D = Pudorys.Px04
            E = B - C
            F = A - D
            H1 = Pudorys.Hp1
            Rv = 3 * H1
            Beep()
            Beep()
            Vypoc_tvar_L_Zrc(A, B, C, D, E, F, Rv)
            For i = 1 To N_o
                OblastP(i) = Obvod(i)
            Next
            ' This rebuild with radius 250 overwrites Obvod, which is why OblastP is copied before
            ' it.
            Vypoc_tvar_L_Zrc(A, B, C, D, E, F, 250)
            For i = 1 To N_o
                OblastN(i) = Obvod(i)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Every coordinate of Vypoc_tvar_L_Zrc with its sign flipped: it starts at (Rv, 0), descends
    ''' to y = -C, and ends with the arc about the origin back at (Rv, 0).
    ''' </summary>
    Public Sub Vypoc_tvar_L_Zrc_Vzn(ByVal A As Single, ByVal B As Single, ByVal C As Single, ByVal D As Single, ByVal E As Single, ByVal F As Single, ByVal Rv As Single)
        Dim Us As Usek
        Vynulovat_Pusek(Us)
        Us.I = 1
        Us.Tvar = 1
        Us.X1 = Rv
        Us.Y1 = 0
        Us.X2 = Rv
        Us.Y2 = -C
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1
        Obvod(1) = Us
        ' The helper starts from (0, -C), the reflection of the Zrc inner-corner start (0, C).
        Vypocet_L_Zrc_Vzn(Obvod(2), Obvod(3), Obvod(4), Obvod(5), Rv, E, F, 0, -C)
        Obvod(2).I = 2
        Obvod(3).I = 3
        Obvod(4).I = 4
        Obvod(5).I = 5
        Vynulovat_Pusek(Us)
        Us.I = 6
        Us.Tvar = 1
        Us.X1 = -F
        Us.Y1 = -B - Rv
        Us.X2 = -A
        Us.Y2 = -B - Rv
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 2
        Obvod(6) = Us
        Vynulovat_Pusek(Us)
        Us.I = 7
        Us.Tvar = 9
        Us.X1 = -A
        Us.Y1 = -B - Rv
        Us.X2 = -A - Rv
        Us.Y2 = -B
        Us.R = Rv
        Us.Xs = -A
        Us.Ys = -B
        Us.Poloha = 0
        Obvod(7) = Us
        Vynulovat_Pusek(Us)
        Us.I = 8
        Us.Tvar = 1
        Us.X1 = -A - Rv
        Us.Y1 = -B
        Us.X2 = -A - Rv
        Us.Y2 = 0
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 1
        Obvod(8) = Us
        Vynulovat_Pusek(Us)
        Us.I = 9
        Us.Tvar = 9
        Us.X1 = -A - Rv
        Us.Y1 = 0
        Us.X2 = -A
        Us.Y2 = Rv
        Us.R = Rv
        Us.Xs = -A
        Us.Ys = 0
        Us.Poloha = 0
        Obvod(9) = Us
        Vynulovat_Pusek(Us)
        Us.I = 10
        Us.Tvar = 1
        Us.X1 = -A
        Us.Y1 = Rv
        Us.X2 = 0
        Us.Y2 = Rv
        Us.R = 0
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 2
        Obvod(10) = Us
        Vynulovat_Pusek(Us)
        Us.I = 11
        Us.Tvar = 9
        Us.X1 = 0
        Us.Y1 = Rv
        Us.X2 = Rv
        Us.Y2 = 0
        Us.R = Rv
        Us.Xs = 0
        Us.Ys = 0
        Us.Poloha = 0
        Obvod(11) = Us
    End Sub
    ''' <summary>
    ''' Three beeps mark this variant; the rest follows the same order as the other drivers.
    ''' </summary>
    Public Sub Vypocet_tvaru_L_Zrc_Vzn()
        If Pudorys.Zkusebni = True Then
            Dim A As Single
            Dim B As Single
            Dim C As Single
            Dim D As Single
            Dim E As Single
            Dim F As Single
            Dim H1 As Single
            Dim Rv As Single
            A = Pudorys.Px01
            B = Pudorys.Px02
            C = Pudorys.Px03
            D = Pudorys.Px04
            E = B - C
            F = A - D
            H1 = Pudorys.Hp1
            Rv = 3 * H1
            Beep()
            Beep()
            Beep()
            Vypoc_tvar_L_Zrc_Vzn(A, B, C, D, E, F, Rv)
            For i = 1 To N_o
                OblastP(i) = Obvod(i)
            Next
            ' The radius-250 outline is copied into OblastN, replacing the Obvod contents that
            ' were copied to OblastP.
            Vypoc_tvar_L_Zrc_Vzn(A, B, C, D, E, F, 250)
            For i = 1 To N_o
                OblastN(i) = Obvod(i)
            Next
        End If
    End Sub

End Module
