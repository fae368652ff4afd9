Module Module_Zk_vypocty_L
    ''' <summary>
    ''' Builds the 11-segment outline into Obvod(1..11), overwriting what was there. The L lies in x
    ''' ≤ 0, y ≤ 0 with a corner at the origin. Every side is pushed out by Rv, and each convex
    ''' corner becomes an arc of radius Rv centred on that corner.
    ''' </summary>
    Public Sub Vypoc_tvar_L_Vzn(ByVal A As Single, ByVal B As Single, ByVal C As Single, ByVal D As Single, ByVal E As Single, ByVal F As Single, ByVal Rv As Single)
        Dim UlnSvUse As New Usek
        'Zacatek
        'Výpočet vnější strany
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 1
        ' Tvar 1 segments are axis-parallel lines: Poloha 1 is vertical and 2 is horizontal. Tvar
        ' 9 segments are arcs and also carry R and the centre Xs, Ys.
        UlnSvUse.Tvar = 1
        'A' ... viz pudorys.x01
        'B' ... viz pudorys.x02 ... může to být i pudorys.Rx02
        'C' ... viz pudorys.x03
        'D' ... viz pudorys.x04
        'E' ... =B- C
        'F' ... =A-D
        UlnSvUse.X1 = Rv
        UlnSvUse.Y1 = 0
        UlnSvUse.X2 = UlnSvUse.X1
        UlnSvUse.Y2 = -B
        UlnSvUse.Poloha = 1
        ' Each segment starts where the previous one ends, so moving one end point means moving
        ' the neighbour's matching point too.
        Obvod(1) = UlnSvUse

        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 2
        UlnSvUse.Tvar = 9
        UlnSvUse.X1 = Rv
        UlnSvUse.Y1 = -B
        UlnSvUse.X2 = 0
        UlnSvUse.Y2 = -B - Rv
        UlnSvUse.R = Rv
        UlnSvUse.Xs = 0
        UlnSvUse.Ys = -B
        Obvod(2) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 3
        UlnSvUse.Tvar = 1
        UlnSvUse.X1 = 0
        UlnSvUse.Y1 = -B - Rv
        UlnSvUse.X2 = -D
        UlnSvUse.Y2 = -B - Rv
        UlnSvUse.Poloha = 2
        Obvod(3) = UlnSvUse

        ' Slots 4 to 7 must join (-D, -B - Rv), where segment 3 ends, to (-A - Rv, -C), where
        ' segment 8 starts. The helper gets the notch sides E and F and the notch corner (-D, -B).
        Vypocet_L_Vzn(Obvod(4), Obvod(5), Obvod(6), Obvod(7), Rv, E, F, -D, -B)
        ' Indices are assigned here, after the helper has filled the four slots.
        Obvod(4).I = 4
        Obvod(5).I = 5
        Obvod(6).I = 6
        Obvod(7).I = 7

        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 8
        UlnSvUse.Tvar = 1
        UlnSvUse.X1 = -A - Rv
        UlnSvUse.Y1 = -C
        UlnSvUse.X2 = -A - Rv
        UlnSvUse.Y2 = 0
        UlnSvUse.Poloha = 1
        Obvod(8) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 9
        UlnSvUse.Tvar = 9
        UlnSvUse.X1 = -A - Rv
        UlnSvUse.Y1 = 0
        UlnSvUse.X2 = -A
        UlnSvUse.Y2 = Rv
        UlnSvUse.R = Rv
        UlnSvUse.Xs = -A
        UlnSvUse.Ys = 0
        Obvod(9) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 10
        UlnSvUse.Tvar = 1
        UlnSvUse.X1 = -A
        UlnSvUse.Y1 = Rv
        UlnSvUse.X2 = 0
        UlnSvUse.Y2 = Rv
        UlnSvUse.Poloha = 2
        Obvod(10) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        ' Closes the chain at (Rv, 0), the start of segment 1.
        UlnSvUse.I = 11
        UlnSvUse.Tvar = 9
        UlnSvUse.X1 = 0
        UlnSvUse.Y1 = Rv
        UlnSvUse.X2 = Rv
        UlnSvUse.Y2 = 0
        UlnSvUse.R = Rv
        UlnSvUse.Xs = 0
        UlnSvUse.Ys = 0
        Obvod(11) = UlnSvUse
    End Sub
    ''' <summary>
    ''' Does nothing unless the plan is a trial one (Pudorys.Zkusebni).
    ''' </summary>
    Public Sub Vypocet_tvaru_L_Vzn()
        If Pudorys.Zkusebni = True Then
            Dim pa As Single
            Dim pb As Single
            Dim pc As Single
            Dim pd As Single
            Dim pe As Single
            Dim pf As Single
            Dim px As Single
            Dim pr As Single
            pa = Pudorys.Px01
            pb = Pudorys.Px02
            pc = Pudorys.Px03
            pd = Pudorys.Px04
            ' Example: A=1000, B=800, C=300, D=400 gives E=500, F=600.
            pe = pb - pc
            pf = pa - pd
            px = Pudorys.Hp1
            ' The corner radius is three layer heights, e.g. Hp1=50 gives Rv=150.
            pr = 3 * px
            Beep()
            Vypoc_tvar_L_Vzn(pa, pb, pc, pd, pe, pf, pr)
            ' Obvod is overwritten by the next call, so it must be copied out before the second
            ' computation.
            For i = 1 To N_o
                OblastP(i) = Obvod(i)
            Next
            ' The second outline uses the fixed radius 250 and is stored in OblastN.
            Vypoc_tvar_L_Vzn(pa, pb, pc, pd, pe, pf, 250)
            For i = 1 To N_o
                OblastN(i) = Obvod(i)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same kind of outline in x ≥ 0, y ≥ 0. Segment 1 runs up x = -Rv from 0 to C, and the arcs
    ''' turn around (A, B), (A, 0) and the origin.
    ''' </summary>
    Public Sub Vypoc_tvar_L_Zrc(ByVal A As Single, ByVal B As Single, ByVal C As Single, ByVal ByValD As Single, ByVal E As Single, ByVal F As Single, ByVal Rv As Single)
        Dim UlnSvUse As New Usek
        'Zacatek
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 1
        UlnSvUse.Tvar = 1
        UlnSvUse.X1 = 0 - Rv
        UlnSvUse.Y1 = 0
        UlnSvUse.X2 = -Rv
        UlnSvUse.Y2 = C
        UlnSvUse.R = 0
        UlnSvUse.Xs = 0
        UlnSvUse.Ys = 0
        UlnSvUse.Poloha = 1
        Obvod(1) = UlnSvUse
        ' Slots 2 to 5 must join (-Rv, C), where segment 1 ends, to (F, B + Rv), where segment 6
        ' starts.
        Vypocet_L_Zrc(Obvod(2), Obvod(3), Obvod(4), Obvod(5), Rv, E, F, 0, C)
        Obvod(2).I = 2
        Obvod(3).I = 3
        Obvod(4).I = 4
        Obvod(5).I = 5
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 6
        UlnSvUse.Tvar = 1
        UlnSvUse.X1 = F
        UlnSvUse.Y1 = B + Rv
        UlnSvUse.X2 = A
        UlnSvUse.Y2 = B + Rv
        UlnSvUse.R = 0
        UlnSvUse.Xs = 0
        UlnSvUse.Ys = 0
        UlnSvUse.Poloha = 2
        Obvod(6) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 7
        UlnSvUse.Tvar = 9
        UlnSvUse.X1 = A
        UlnSvUse.Y1 = B + Rv
        UlnSvUse.X2 = A + Rv
        UlnSvUse.Y2 = B
        UlnSvUse.R = Rv
        UlnSvUse.Xs = A
        UlnSvUse.Ys = B
        UlnSvUse.Poloha = 0
        Obvod(7) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 8
        UlnSvUse.Tvar = 1
        UlnSvUse.X1 = A + Rv
        UlnSvUse.Y1 = B
        UlnSvUse.X2 = A + Rv
        UlnSvUse.Y2 = 0
        UlnSvUse.R = 0
        UlnSvUse.Xs = 0
        UlnSvUse.Ys = 0
        UlnSvUse.Poloha = 1
        Obvod(8) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 9
        UlnSvUse.Tvar = 9
        UlnSvUse.X1 = A + Rv
        UlnSvUse.Y1 = 0
        UlnSvUse.X2 = A
        UlnSvUse.Y2 = -Rv
        UlnSvUse.R = Rv
        UlnSvUse.Xs = A
        UlnSvUse.Ys = 0
        UlnSvUse.Poloha = 0
        Obvod(9) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 10
        UlnSvUse.Tvar = 1
        UlnSvUse.X1 = A
        UlnSvUse.Y1 = -Rv
        UlnSvUse.X2 = 0
        UlnSvUse.Y2 = -Rv
        UlnSvUse.R = 0
        UlnSvUse.Xs = 0
        UlnSvUse.Ys = 0
        UlnSvUse.Poloha = 2
        Obvod(10) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        ' Ends at (-Rv, 0), the start of segment 1.
        UlnSvUse.I = 11
        UlnSvUse.Tvar = 9
        UlnSvUse.X1 = 0
        UlnSvUse.Y1 = -Rv
        UlnSvUse.X2 = -Rv
        UlnSvUse.Y2 = 0
        UlnSvUse.R = Rv
        UlnSvUse.Xs = 0
        UlnSvUse.Ys = 0
        UlnSvUse.Poloha = 0
        Obvod(11) = UlnSvUse
    End Sub

    Public Sub Vypocet_tvaru_L_Zrc()

        If Pudorys.Zkusebni = True Then
            Dim pa As Single
            Dim pb As Single
            Dim pc As Single
            Dim pd As Single
            Dim pe As Single
            Dim pf As Single
            Dim px As Single
            Dim pr As Single
            pa = Pudorys.Px01
            pb = Pudorys.Px02
            pc = Pudorys.Px03
            pd = Pudorys.Px04
            pe = pb - pc
            pf = pa - pd
            px = Pudorys.Hp1
            pr = 3 * px
            Beep()
            Beep()
            Vypoc_tvar_L_Zrc(pa, pb, pc, pd, pe, pf, 3 * px)
            For i = 1 To N_o
                OblastP(i) = Obvod(i)
            Next
            Vypoc_tvar_L_Zrc(pa, pb, pc, pd, pe, pf, 250)
            For i = 1 To N_o
                OblastN(i) = Obvod(i)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Variant in x ≤ 0, y ≤ 0 with the full height B on the x = -A side and the notch next to the
    ''' origin.
    ''' </summary>
    Public Sub Vypoc_tvar_L_Zrc_Vzn(ByVal A As Single, ByVal B As Single, ByVal C As Single, ByVal D As Single, ByVal E As Single, ByVal F As Single, ByVal Rv As Single)
        Dim UlnSvUse As New Usek
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 1
        UlnSvUse.Tvar = 1
        UlnSvUse.X1 = Rv
        UlnSvUse.Y1 = 0
        UlnSvUse.X2 = Rv
        UlnSvUse.Y2 = -C
        UlnSvUse.R = 0
        UlnSvUse.Xs = 0
        UlnSvUse.Ys = 0
        UlnSvUse.Poloha = 1
        Obvod(1) = UlnSvUse
        ' Slots 2 to 5 must join (Rv, -C), where segment 1 ends, to (-F, -B - Rv), where segment 6
        ' starts.
        Vypocet_L_Zrc_Vzn(Obvod(2), Obvod(3), Obvod(4), Obvod(5), Rv, E, F, 0, -C)
        Obvod(2).I = 2
        Obvod(3).I = 3
        Obvod(4).I = 4
        Obvod(5).I = 5
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 6
        UlnSvUse.Tvar = 1
        UlnSvUse.X1 = -F
        UlnSvUse.Y1 = -B - Rv
        UlnSvUse.X2 = -A
        UlnSvUse.Y2 = -B - Rv
        UlnSvUse.R = 0
        UlnSvUse.Xs = 0
        UlnSvUse.Ys = 0
        UlnSvUse.Poloha = 2
        Obvod(6) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 7
        UlnSvUse.Tvar = 9
        UlnSvUse.X1 = -A
        UlnSvUse.Y1 = -B - Rv
        UlnSvUse.X2 = -A - Rv
        UlnSvUse.Y2 = -B
        UlnSvUse.R = Rv
        UlnSvUse.Xs = -A
        UlnSvUse.Ys = -B
        UlnSvUse.Poloha = 0
        Obvod(7) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 8
        UlnSvUse.Tvar = 1
        UlnSvUse.X1 = -A - Rv
        UlnSvUse.Y1 = -B
        UlnSvUse.X2 = -A - Rv
        UlnSvUse.Y2 = 0
        UlnSvUse.R = 0
        UlnSvUse.Xs = 0
        UlnSvUse.Ys = 0
        UlnSvUse.Poloha = 1
        Obvod(8) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 9
        UlnSvUse.Tvar = 9
        UlnSvUse.X1 = -A - Rv
        UlnSvUse.Y1 = 0
        UlnSvUse.X2 = -A
        UlnSvUse.Y2 = Rv
        UlnSvUse.R = Rv
        UlnSvUse.Xs = -A
        UlnSvUse.Ys = 0
        UlnSvUse.Poloha = 0
        Obvod(9) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        UlnSvUse.I = 10
        UlnSvUse.Tvar = 1
        UlnSvUse.X1 = -A
        UlnSvUse.Y1 = Rv
        UlnSvUse.X2 = 0
        UlnSvUse.Y2 = Rv
        UlnSvUse.R = 0
        UlnSvUse.Xs = 0
        UlnSvUse.Ys = 0
        UlnSvUse.Poloha = 2
        Obvod(10) = UlnSvUse
        Vynulovat_Pusek(UlnSvUse)
        ' Ends at (Rv, 0), the start of segment 1.
        UlnSvUse.I = 11
        UlnSvUse.Tvar = 9
        UlnSvUse.X1 = 0
        UlnSvUse.Y1 = Rv
        UlnSvUse.X2 = Rv
        UlnSvUse.Y2 = 0
        UlnSvUse.R = Rv
        UlnSvUse.Xs = 0
        UlnSvUse.Ys = 0
        UlnSvUse.Poloha = 0
        Obvod(11) = UlnSvUse
    End Sub
    Public Sub Vypocet_tvaru_L_Zrc_Vzn()
        If Pudorys.Zkusebni = True Then
            Dim pa As Single
            Dim pb As Single
            Dim pc As Single
            Dim pd As Single
            Dim pe As Single
            Dim pf As Single
            Dim px As Single
            Dim pr As Single
            pa = Pudorys.Px01
            pb = Pudorys.Px02
            pc = Pudorys.Px03
            pd = Pudorys.Px04
            pe = pb - pc
            pf = pa - pd
            px = Pudorys.Hp1
            pr = 3 * px
            Beep()
            Beep()
            Beep()
            Vypoc_tvar_L_Zrc_Vzn(pa, pb, pc, pd, pe, pf, 3 * px)
            For i = 1 To N_o
                OblastP(i) = Obvod(i)
            Next
            Vypoc_tvar_L_Zrc_Vzn(pa, pb, pc, pd, pe, pf, 250)
            For i = 1 To N_o
                OblastN(i) = Obvod(i)
            Next
        End If
    End Sub

End Module
