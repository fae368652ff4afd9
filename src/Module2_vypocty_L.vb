Module Module2_vypocty_L

    Sub Vynulovat_Pusek(ByRef Pus As Usek)
        Pus.I = 0 : Pus.Tvar = 0 : Pus.X1 = 0 : Pus.Y1 = 0 : Pus.X2 = 0 : Pus.Y2 = 0 : Pus.R = 0 : Pus.Xs = 0 : Pus.Ys = 0 : Pus.Uk = 0 : Pus.Pl = 0 : Pus.ukon = False : Pus.Poloha = 0
    End Sub

    ''' <summary>
    ''' The path starts at the top of the circle around (X0, Y0), turns clockwise to its rightmost
    ''' point, goes down, then right, and follows the circle around (X0 + Lx, Y0 - Ly) from its top
    ''' to its rightmost point. Lx and Ly are each split into less than, equal to and greater than
    ''' Rp, so exactly one of the seven top-level branches matches any two ordinary numbers, and
    ''' every branch writes all four outputs. A NaN in a comparison lets no branch match, and the
    ''' outputs then keep what the caller passed in.
    ''' </summary>
    Sub Vypocet_L(ByRef Us_1 As Usek, ByRef Us_2 As Usek, ByRef Us_3 As Usek, ByRef Us_4 As Usek, ByVal Rp As Single, ByVal Ly As Single, ByVal Lx As Single, ByVal X0 As Single, ByVal Y0 As Single)
        'O------------------------------------------------------------------------------
        'O----- výpočet všech úseků L A u potrubí OBDÉLNÍKOVÉHO průřezu
        'O------------------------------------------------------------------------------
        'O----- Deklarace proměnných
        'O--------PoužitÍ:  ůseky Us
        'O--------Vstupní:   rozměry Lx ,Ly, poloměr Rp, Body X0, Y0
        'O--------VýstupnÍ:  parametry tvaru úseků Us
        'O--------Vnitřní:   hodnoty
        Dim pomU, pomUs, pomZ, pomV, pomR, pomYa As Double, pomY, pomS, pomX1, pomX2 As Single
        ' The scratch record holds one segment at a time and is stored into Us_1, Us_2, Us_3 and
        ' Us_4 in that order.
        Dim p1 As Usek
        '-------------------------------------------------------------------graf.projekce
        'O Úseky: 1=L, 2=Al+Ar <=> 2=Al nebo Ar, 3=Ar nebo Al, 4=A, Tvary: 1[Úsečky],
        'O                        2=Al nebo Ar ,5=Elipsové, 8=ArArc(Al), 9=AlArc(Ar)
        'O------------------------------------------------------------------------------
        If Ly > Rp And Lx > Rp Then
            'O=====================================================================Ly>Rp,Lx>Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + Rp : p1.Y2 = Y0 : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            ' The vertical leg (Poloha 1, X1 = X2) follows x = X0 + Rp from Y0 down to Y0 - Ly +
            ' Rp, the height of the second circle's top; for example, Rp = 2 and Ly = 5 end it at
            ' Y0 - 3.
            Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 + Rp : p1.Y2 = Y0 - Ly + Rp : p1.Poloha = 1
            Us_2 = p1
            ' The horizontal leg (Poloha 2, Y1 = Y2) runs along the second circle's top from the
            ' end of the vertical leg to x = X0 + Lx, so its length is Lx - Rp.
            Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 + Rp : p1.Y1 = Y0 - Ly + Rp : p1.X2 = X0 + Lx : p1.Y2 = Y0 - Ly + Rp : p1.Poloha = 2
            Us_3 = p1
            ' The second quarter arc, centred at (X0 + Lx, Y0 - Ly), starts exactly where the
            ' horizontal leg ends and finishes at its own rightmost point (X0 + Lx + Rp, Y0 - Ly).
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Lx : p1.Y1 = Y0 - Ly + Rp : p1.X2 = X0 + Lx + Rp : p1.Y2 = Y0 - Ly : p1.R = Rp : p1.Xs = X0 + Lx
            p1.Ys = Y0 - Ly : Us_4 = p1
        End If
        ' With Lx equal to Rp the horizontal leg has zero length, so segment 3 is reset and the
        ' second arc starts right at the foot of the vertical leg.
        If Ly > Rp And Lx = Rp Then
            'O=====================================================================Ly>Rp,Lx=rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + Rp : p1.Y2 = Y0 : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 + Rp : p1.Y2 = Y0 - Ly + Rp : p1.Poloha = 1
            Us_2 = p1
            ' Segment 3 keeps only its index; its Tvar of 0 marks it as neither line nor arc.
            Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
            ' Here X0 + Rp is the same as X0 + Lx, so this start point is the second circle's top.
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 - Ly + Rp : p1.X2 = X0 + Lx + Rp
            p1.Y2 = Y0 - Ly : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 - Ly
            Us_4 = p1
        End If
        ' The centres are less than one radius apart horizontally, so the line x = X0 + Rp meets
        ' the second circle before reaching that circle's top. The vertical leg stops at that cut
        ' and the horizontal leg vanishes. Ly = Rp together with Lx < Rp also lands in this
        ' branch.
        If Ly >= Rp And Lx < Rp Then
            'O=====================================================================Ly>=Rp,Lx<Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + Rp : p1.Y2 = Y0 : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 + Rp
            ' The cut lies Rp - Lx to the right of the second centre, so its height above that
            ' centre is Sqrt(Rp² - (Rp - Lx)²). For Rp = 5, Lx = 2 and Ly = 8 that height is 4,
            ' and the leg ends at Y0 - 4.
            p1.Y2 = Y0 - Ly + Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2) : p1.Poloha = 1
            Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
            ' The second arc now begins at the cut point instead of at its top, which keeps the
            ' path continuous with the shortened leg.
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 - Ly + Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2)
            ' Uk is the angle at the second centre between the rightward radius and the radius to
            ' the cut, that is, the part of the arc that is kept. For Rp = 5 and Lx = 2 it is
            ' Acos(0.6) ≈ 0.927 rad.
            p1.X2 = X0 + Lx + Rp : p1.Y2 = Y0 - Ly : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 - Ly : p1.Uk = Math.Acos((Rp - Lx) / Rp)
            ' Pl is half the product of the cut point's two offsets from the centre, Sqrt(Rp² -
            ' (Rp - Lx)²) and Rp - Lx, which is the area of the right triangle they span: 4 × 3 /
            ' 2 = 6 in the example.
            p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Lx) / 2 : p1.ukon = False
            Us_4 = p1
        End If
        ' The second circle's top lies level with the first centre, so the vertical leg has zero
        ' length and is reset, and the horizontal leg runs along y = Y0.
        If Ly = Rp And Lx > Rp Then
            'O=====================================================================Ly=rp,Lx>Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + Rp : p1.Y2 = Y0 : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2
            Us_2 = p1
            ' Here Y0 - Ly + Rp reduces to Y0, so the horizontal leg starts at the first arc's end
            ' point (X0 + Rp, Y0).
            Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 + Rp : p1.Y1 = Y0 - Ly + Rp : p1.X2 = X0 + Lx : p1.Y2 = Y0 - Ly + Rp : p1.Poloha = 2
            Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Lx : p1.Y1 = Y0 - Ly + Rp : p1.X2 = X0 + Lx + Rp
            p1.Y2 = Y0 - Ly : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 - Ly
            Us_4 = p1
        End If
        ' Both legs collapse. The second arc is centred at (X0 + Rp, Y0 - Rp), and its top (X0 +
        ' Rp, Y0) is the first arc's end, so the two arcs join directly.
        If Ly = Rp And Lx = Rp Then
            'O=====================================================================Ly=rp,Lx=rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + Rp : p1.Y2 = Y0 : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2
            Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3
            Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Lx : p1.Y1 = Y0 - Ly + Rp
            p1.X2 = X0 + Lx + Rp : p1.Y2 = Y0 - Ly : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 - Ly
            Us_4 = p1
        End If
        ' The second circle's top lies less than one radius below the first centre, so the line y
        ' = Y0 - Ly + Rp meets the first circle before that circle's right point. The first arc is
        ' cut there, the vertical leg vanishes, and the horizontal leg starts at the cut. Lx = Rp
        ' also lands in this branch.
        If Ly < Rp And Lx >= Rp Then
            'O=====================================================================Ly<Rp,Lx>=Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2)
            ' Here Uk is measured at the first centre from the upward radius to the cut, which is
            ' the part of the first arc that is kept: Acos(3/5) ≈ 0.927 rad in the example.
            p1.Y2 = Y0 - Ly + Rp : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0 : p1.Uk = Math.Acos((Rp - Ly) / Rp)
            ' Pl follows the same triangle rule, 4 × 3 / 2 = 6 for Rp = 5 and Ly = 2.
            p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Ly) / 2 : p1.ukon = False
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2
            Us_2 = p1
            ' The horizontal leg starts at the exact cut point and ends at the second circle's
            ' top, x = X0 + Lx; the second arc after it stays a full quarter.
            Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 + Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2) : p1.Y1 = Y0 - Ly + Rp
            p1.X2 = X0 + Lx : p1.Y2 = Y0 - Ly + Rp : p1.Poloha = 2
            Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Lx : p1.Y1 = Y0 - Ly + Rp : p1.X2 = X0 + Lx + Rp
            p1.Y2 = Y0 - Ly : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 - Ly
            Us_4 = p1
        End If

        ' Both offsets are below Rp, so the circles overlap in both directions. The outline then
        ' depends on whether the two circles cut each other directly or a single short leg is
        ' still needed, and the three sub-cases are chosen by comparing Ly with Lx.
        If Ly < Rp And Lx < Rp Then
            'O=====================================================================Ly<Rp,Lx<Rp
            If Ly = Lx Then
                ' Equal offsets put the second centre on the -45° diagonal. The factor
                ' approximates 1/Sqrt(2), so pomU is half the distance between the centres,
                ' Lx·Sqrt(2)/2, divided by Rp.
                pomU = 0.707106781 * Lx / Rp
                ' In the right triangle formed by the first centre, the midpoint between the
                ' centres and the intersection, pomUs is the angle at the intersection.
                pomUs = Math.Asin(pomU)
                pomZ = pomUs * 180 / Math.PI
                ' The angle at the centre is 90° - pomZ. Turning by that much from the -45° centre
                ' line toward the upper side puts the intersection at 45° - pomZ above the
                ' rightward axis.
                pomYa = 45 - pomZ
                pomR = pomYa * Math.PI / 180
                ' pomX1 is the intersection's horizontal offset from the first centre, and by the
                ' symmetry of equal offsets its height is pomX1 - Ly. For Rp = 10 and Lx = Ly = 6:
                ' pomZ ≈ 25.10°, the angle is ≈ 19.90°, pomX1 ≈ 9.40 and the height is ≈ 3.40, and
                ' 9.40² + 3.40² ≈ 100.
                pomX1 = Math.Cos(pomR) * Rp
                ' The first arc runs from the top down to the intersection of the two circles; no
                ' straight leg is needed.
                Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + pomX1 : p1.Y2 = Y0 - Ly + pomX1 : p1.R = Rp : p1.Xs = X0
                ' In the example Uk = Asin(0.940) ≈ 1.22 rad, the angle from the top to the
                ' intersection, and Pl ≈ 9.40 × 3.40 / 2 ≈ 16.0.
                p1.Ys = Y0 : p1.Uk = Math.Asin(pomX1 / Rp) : p1.Pl = pomX1 * (pomX1 - Ly) / 2 : p1.ukon = False
                Us_1 = p1
                ' Because the circles meet each other directly, segments 2 and 3 are both reset.
                Vynulovat_Pusek(p1) : p1.I = 2
                Us_2 = p1
                Vynulovat_Pusek(p1) : p1.I = 3
                Us_3 = p1
                ' Seen from the second centre, the intersection lies at (pomX1 - Lx, pomX1), so
                ' the second arc from there to its rightmost point gets the same Uk and Pl as the
                ' first arc.
                Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + pomX1 : p1.Y1 = Y0 - Ly + pomX1 : p1.X2 = X0 + Lx + Rp
                p1.Y2 = Y0 - Ly : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 - Ly : p1.Uk = Math.Asin(pomX1 / Rp) : p1.Pl = pomX1 * (pomX1 - Lx) / 2 : p1.ukon = False
                Us_4 = p1
            End If
            ' For unequal offsets, only one of the two inner blocks can run.
            If Ly <> Lx Then
                If Ly < Lx Then
                    ' pomY is the height of the first circle above its centre at x = X0 + Lx. If
                    ' Lx is below -Rp the root is NaN, neither test below passes, and the outputs
                    ' are left as passed in.
                    pomY = Math.Sqrt(Rp ^ 2 - Lx ^ 2)
                    ' When Ly >= Rp - pomY, the second circle's top at Y0 - Ly + Rp is not above
                    ' the first circle at that x, so the circles cut each other and no leg is
                    ' needed. With Rp = 10 and Lx = 6, pomY is 8, so any Ly from 2 upward takes
                    ' this path.
                    If Ly >= Rp - pomY Then
                        ' pomX1 briefly holds the distance between the two centres.
                        pomX1 = Math.Sqrt(Lx ^ 2 + Ly ^ 2)
                        ' pomS is the distance from the midpoint between the centres to either
                        ' intersection, half the common chord.
                        pomS = Math.Sqrt(Rp ^ 2 - (pomX1 / 2) ^ 2)
                        ' pomU is the angle at the first centre between the centre line and the
                        ' radius to the intersection.
                        pomU = Math.Asin(pomS / Rp)
                        ' pomUs is the angle between the downward direction and the centre line,
                        ' which points toward (Lx, -Ly).
                        pomUs = Math.Atan(Lx / Ly)
                        pomZ = pomU * 180 / Math.PI
                        pomV = pomUs * 180 / Math.PI
                        ' Measured clockwise from the upward radius, the centre line lies at 180°
                        ' - pomV, and stepping back by pomZ reaches the upper intersection. For Rp
                        ' = 10, Lx = 6 and Ly = 4: the centre distance is ≈ 7.21, the half-chord ≈
                        ' 9.33, pomZ ≈ 68.84°, pomV ≈ 56.31°, and the angle ≈ 54.85°.
                        pomYa = 180 - pomZ - pomV
                        pomR = pomYa * Math.PI / 180
                        ' pomX1 is overwritten with the intersection's rightward offset, ≈ 8.18 in
                        ' the example, and pomX2 holds its upward offset, ≈ 5.76.
                        pomX1 = Rp * Math.Sin(pomR)
                        pomX2 = Rp * Math.Cos(pomR)
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + pomX1
                        p1.Y2 = Y0 + pomX2
                        ' Uk is pomR itself, the angle swept from the top; Pl ≈ 8.18 × 5.76 / 2 ≈
                        ' 23.5 in the example.
                        p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0 : p1.Uk = pomR : p1.Pl = pomX1 * pomX2 / 2
                        p1.ukon = False
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3
                        Us_3 = p1
                        ' Seen from the second centre the intersection sits at (pomX1 - Lx, pomX2
                        ' + Ly) ≈ (2.18, 9.76), so Uk = Asin(0.976) ≈ 1.35 rad and Pl ≈ 9.76 ×
                        ' 2.18 / 2 ≈ 10.6.
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + pomX1 : p1.Y1 = Y0 + pomX2 : p1.X2 = X0 + Lx + Rp
                        p1.Y2 = Y0 - Ly : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 - Ly : p1.Uk = Math.Asin((pomX2 + Ly) / Rp) : p1.Pl = (pomX2 + Ly) * (pomX1 - Lx) / 2
                        p1.ukon = False
                        Us_4 = p1
                    End If
                    ' The second circle's top rises above the first circle at x = X0 + Lx. The
                    ' horizontal line through that top therefore cuts the first circle first, as
                    ' in the branch for Ly < Rp and Lx >= Rp.
                    If Ly < Rp - pomY Then
                        ' pomX1 is now the cut's horizontal offset from the first centre; Rp = 10
                        ' and Ly = 1 give Sqrt(100 - 81) ≈ 4.36.
                        pomX1 = Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2)
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + pomX1 : p1.Y2 = Y0 - Ly + Rp : p1.R = Rp : p1.Xs = X0
                        ' Asin(pomX1/Rp) is the same angle as the Acos((Rp - Ly)/Rp) used in the
                        ' larger-Lx branch. Pl ≈ 4.36 × 9 / 2 ≈ 19.6 in the example.
                        p1.Ys = Y0 : p1.Uk = Math.Asin(pomX1 / Rp) : p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Ly) / 2 : p1.ukon = False
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2
                        Us_2 = p1
                        ' The horizontal leg runs from the cut to the second circle's top at x =
                        ' X0 + Lx, and the second arc after it stays a full quarter with Uk and Pl
                        ' left at 0.
                        Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 + pomX1 : p1.Y1 = Y0 - Ly + Rp
                        p1.X2 = X0 + Lx : p1.Y2 = Y0 - Ly + Rp : p1.Poloha = 2
                        Us_3 = p1
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Lx : p1.Y1 = Y0 - Ly + Rp : p1.X2 = X0 + Lx + Rp
                        p1.Y2 = Y0 - Ly : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 - Ly
                        Us_4 = p1
                    End If
                End If
                ' The same split as above with the axes exchanged. Here pomY is the half-width of
                ' the second circle at height Y0, which lies Ly above its centre.
                If Ly > Lx Then
                    pomY = Math.Sqrt(Rp ^ 2 - Ly ^ 2)
                    ' When Lx >= Rp - pomY, the second circle at height Y0 reaches at least to x =
                    ' X0 + Rp, the first circle's right point, so the circles cut each other
                    ' directly. With Rp = 10 and Ly = 6, pomY is 8, so any Lx from 2 upward takes
                    ' this path.
                    If Lx >= Rp - pomY Then
                        ' This is the same intersection construction as in the Ly < Lx block,
                        ' except that pomYa first stands in for pomV.
                        pomX1 = Math.Sqrt(Lx ^ 2 + Ly ^ 2)
                        pomS = Math.Sqrt(Rp ^ 2 - (pomX1 / 2) ^ 2)
                        pomU = Math.Asin(pomS / Rp)
                        pomUs = Math.Atan(Lx / Ly)
                        pomZ = pomU * 180 / Math.PI
                        pomYa = pomUs * 180 / Math.PI
                        pomYa = 180 - pomZ - pomYa
                        pomR = pomYa * Math.PI / 180
                        pomX1 = Rp * Math.Sin(pomR)
                        pomX2 = Rp * Math.Cos(pomR)
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + pomX1
                        p1.Y2 = Y0 + pomX2
                        p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0 : p1.Uk = pomR : p1.Pl = pomX1 * pomX2 / 2
                        p1.ukon = False
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3
                        Us_3 = p1
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + pomX1 : p1.Y1 = Y0 + pomX2 : p1.X2 = X0 + Lx + Rp
                        p1.Y2 = Y0 - Ly : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 - Ly : p1.Uk = Math.Asin((pomX2 + Ly) / Rp) : p1.Pl = (pomX2 + Ly) * (pomX1 - Lx) / 2
                        p1.ukon = False
                        Us_4 = p1
                    End If
                    If Lx < Rp - pomY Then
                        ' At the first centre's height the second circle stays left of x = X0 +
                        ' Rp. The first arc is therefore a full quarter, and a vertical leg runs
                        ' down to where x = X0 + Rp cuts the second circle.
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + Rp : p1.Y2 = Y0 : p1.R = Rp : p1.Xs = X0
                        p1.Ys = Y0 : Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 + Rp : p1.Y1 = Y0
                        ' The cut lies Sqrt(Rp² - (Rp - Lx)²) above the second centre. For Rp =
                        ' 10, Lx = 1 and Ly = 6 that is ≈ 4.36, so the leg ends at Y0 - 1.64.
                        p1.X2 = X0 + Rp : p1.Y2 = Y0 - Ly + Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2) : p1.Poloha = 1
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 - Ly + Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2)
                        p1.X2 = X0 + Lx + Rp : p1.Y2 = Y0 - Ly : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 - Ly
                        ' In the example Uk = Acos(0.9) ≈ 0.451 rad and Pl ≈ 10 × 0.436 × 9 / 2 ≈
                        ' 19.6.
                        p1.Uk = Math.Acos((Rp - Lx) / Rp) : p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Lx) / 2
                        p1.ukon = False
                        Us_4 = p1
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Uses the same case analysis and formulas as Vypocet_L, with every x and y offset from (X0,
    ''' Y0) negated. The path runs from the bottom of the first circle to its leftmost point, goes
    ''' up and then left, and follows the circle around (X0 - Lx, Y0 + Ly) from its bottom to its
    ''' leftmost point. Uk and Pl depend only on Rp, Lx and Ly, so they equal Vypocet_L's values for
    ''' the same inputs.
    ''' </summary>
    Sub Vypocet_L_Vzn(ByRef Us_1 As Usek, ByRef Us_2 As Usek, ByRef Us_3 As Usek, ByRef Us_4 As Usek, ByVal Rp As Single, ByVal Ly As Single, ByVal Lx As Single, ByVal X0 As Single, ByVal Y0 As Single)
        'O------------------------------------------------------------------------------
        'O----- výpočet všech úseků L A u potrubí OBDÉLNÍKOVÉHO průřezu
        'O------------------------------------------------------------------------------
        'O----- Deklarace proměnných
        'O--------PoužitÍ:  ůseky Us
        'O--------Vstupní:   rozměry Lx ,Ly, poloměr Rp, Body X0, Y0
        'O--------VýstupnÍ:  parametry tvaru úseků Us
        'O--------Vnitřní:   hodnoty
        Dim pomU, pomUs, pomZ, pomV, pomR, pomYa As Double, pomY, pomS, pomX1, pomX2 As Single
        Dim p1 As Usek
        '-------------------------------------------------------------------graf.projekce
        'O Úseky: 1=L, 2=Al+Ar <=> 2=Al nebo Ar, 3=Ar nebo Al, 4=A, Tvary: 1[Úsečky],
        'O                        2=Al nebo Ar ,5=Elipsové, 8=ArArc(Al), 9=AlArc(Ar)
        'O------------------------------------------------------------------------------
        If Ly > Rp And Lx > Rp Then
            'O=====================================================================Ly>Rp,Lx>Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - Rp : p1.Y2 = Y0 : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            ' The vertical leg (Poloha 1) follows x = X0 - Rp upward from Y0 to Y0 + Ly - Rp, the
            ' height of the second circle's bottom.
            Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 - Rp : p1.Y2 = Y0 + Ly - Rp : p1.Poloha = 1
            Us_2 = p1
            ' The horizontal leg (Poloha 2) runs left along the second circle's bottom to x = X0 -
            ' Lx and has length Lx - Rp.
            Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 - Rp : p1.Y1 = Y0 + Ly - Rp : p1.X2 = X0 - Lx : p1.Y2 = Y0 + Ly - Rp : p1.Poloha = 2
            Us_3 = p1
            ' The second arc is centred at (X0 - Lx, Y0 + Ly) and runs from its bottom to its left
            ' point (X0 - Lx - Rp, Y0 + Ly).
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Lx : p1.Y1 = Y0 + Ly - Rp : p1.X2 = X0 - Lx - Rp : p1.Y2 = Y0 + Ly : p1.R = Rp : p1.Xs = X0 - Lx
            p1.Ys = Y0 + Ly : Us_4 = p1
        End If
        ' With Lx = Rp the horizontal leg collapses, and the second arc starts at X0 - Rp, which
        ' equals X0 - Lx.
        If Ly > Rp And Lx = Rp Then
            'O=====================================================================Ly>Rp,Lx=rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - Rp : p1.Y2 = Y0 : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 - Rp : p1.Y2 = Y0 + Ly - Rp : p1.Poloha = 1
            Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 + Ly - Rp : p1.X2 = X0 - Lx - Rp
            p1.Y2 = Y0 + Ly : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 + Ly
            Us_4 = p1
        End If
        ' The line x = X0 - Rp meets the second circle before reaching that circle's bottom point.
        ' The leg stops there and the horizontal leg is reset.
        If Ly >= Rp And Lx < Rp Then
            'O=====================================================================Ly>=Rp,Lx<Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - Rp : p1.Y2 = Y0 : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 - Rp
            ' For Rp = 5, Lx = 2 and Ly = 8 the root is 4, so the leg ends at Y0 + 4.
            p1.Y2 = Y0 + Ly - Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2) : p1.Poloha = 1
            Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 + Ly - Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2)
            ' Uk and Pl use the same formulas and values as the matching branch of Vypocet_L, with
            ' the cut measured from the second centre's leftward radius.
            p1.X2 = X0 - Lx - Rp : p1.Y2 = Y0 + Ly : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 + Ly : p1.Uk = Math.Acos((Rp - Lx) / Rp)
            p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Lx) / 2 : p1.ukon = False
            Us_4 = p1
        End If
        ' Ly = Rp puts the second circle's bottom level with the first centre, so the vertical leg
        ' is reset and the horizontal leg runs along y = Y0.
        If Ly = Rp And Lx > Rp Then
            'O=====================================================================Ly=rp,Lx>Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - Rp : p1.Y2 = Y0 : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2
            Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 - Rp : p1.Y1 = Y0 + Ly - Rp : p1.X2 = X0 - Lx : p1.Y2 = Y0 + Ly - Rp : p1.Poloha = 2
            Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Lx : p1.Y1 = Y0 + Ly - Rp : p1.X2 = X0 - Lx - Rp
            p1.Y2 = Y0 + Ly : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 + Ly
            Us_4 = p1
        End If
        ' Both legs collapse, and the second arc starts at the first arc's end.
        If Ly = Rp And Lx = Rp Then
            'O=====================================================================Ly=rp,Lx=rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - Rp : p1.Y2 = Y0 : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2
            Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3
            Us_3 = p1
            ' Y0 is the same point as Y0 + Ly - Rp because Ly = Rp, and X0 - Lx equals X0 - Rp.
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Lx : p1.Y1 = Y0
            p1.X2 = X0 - Lx - Rp : p1.Y2 = Y0 + Ly : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 + Ly
            Us_4 = p1
        End If
        ' The line y = Y0 + Ly - Rp meets the first circle before that circle's left point, so the
        ' first arc is cut there and the vertical leg vanishes.
        If Ly < Rp And Lx >= Rp Then
            'O=====================================================================Ly<Rp,Lx>=Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2)
            p1.Y2 = Y0 + Ly - Rp : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0 : p1.Uk = Math.Acos((Rp - Ly) / Rp)
            p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Ly) / 2 : p1.ukon = False
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2
            Us_2 = p1
            ' The horizontal leg starts at that cut and runs left to the second circle's bottom at
            ' x = X0 - Lx.
            Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 - Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2) : p1.Y1 = Y0 + Ly - Rp
            p1.X2 = X0 - Lx : p1.Y2 = Y0 + Ly - Rp : p1.Poloha = 2
            Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Lx : p1.Y1 = Y0 + Ly - Rp : p1.X2 = X0 - Lx - Rp
            p1.Y2 = Y0 + Ly : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 + Ly
            Us_4 = p1
        End If

        ' Both offsets are below Rp. The sub-cases and their thresholds match Vypocet_L exactly;
        ' only the signs of the offsets differ.
        If Ly < Rp And Lx < Rp Then
            'O=====================================================================Ly<Rp,Lx<Rp
            If Ly = Lx Then
                ' The equal-offset intersection is computed as in Vypocet_L; here it lands at (X0
                ' - pomX1, Y0 + Ly - pomX1).
                pomU = 0.707106781 * Lx / Rp
                pomUs = Math.Asin(pomU)
                pomZ = pomUs * 180 / Math.PI
                pomYa = 45 - pomZ
                pomR = pomYa * Math.PI / 180
                pomX1 = Math.Cos(pomR) * Rp
                Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - pomX1 : p1.Y2 = Y0 + Ly - pomX1 : p1.R = Rp : p1.Xs = X0
                p1.Ys = Y0 : p1.Uk = Math.Asin(pomX1 / Rp) : p1.Pl = pomX1 * (pomX1 - Ly) / 2 : p1.ukon = False
                Us_1 = p1
                Vynulovat_Pusek(p1) : p1.I = 2
                Us_2 = p1
                Vynulovat_Pusek(p1) : p1.I = 3
                Us_3 = p1
                Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - pomX1 : p1.Y1 = Y0 + Ly - pomX1 : p1.X2 = X0 - Lx - Rp
                p1.Y2 = Y0 + Ly : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 + Ly : p1.Uk = Math.Asin(pomX1 / Rp) : p1.Pl = pomX1 * (pomX1 - Lx) / 2 : p1.ukon = False
                Us_4 = p1
            End If
            If Ly <> Lx Then
                If Ly < Lx Then
                    ' pomY is the first circle's half-height at horizontal distance Lx from its
                    ' centre, the same threshold quantity as in Vypocet_L.
                    pomY = Math.Sqrt(Rp ^ 2 - Lx ^ 2)
                    If Ly >= Rp - pomY Then
                        pomX1 = Math.Sqrt(Lx ^ 2 + Ly ^ 2)
                        pomS = Math.Sqrt(Rp ^ 2 - (pomX1 / 2) ^ 2)
                        pomU = Math.Asin(pomS / Rp)
                        pomUs = Math.Atan(Lx / Ly)
                        pomZ = pomU * 180 / Math.PI
                        pomV = pomUs * 180 / Math.PI
                        pomYa = 180 - pomZ - pomV
                        pomR = pomYa * Math.PI / 180
                        pomX1 = Rp * Math.Sin(pomR)
                        pomX2 = Rp * Math.Cos(pomR)
                        ' With signs negated, the intersection is at (X0 - pomX1, Y0 - pomX2), and
                        ' pomR is the angle measured from the downward radius.
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - pomX1
                        p1.Y2 = Y0 - pomX2
                        p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0 : p1.Uk = pomR : p1.Pl = pomX1 * pomX2 / 2
                        p1.ukon = False
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3
                        Us_3 = p1
                        ' Seen from the second centre the intersection sits at (Lx - pomX1,
                        ' -(pomX2 + Ly)), which gives the same Uk and Pl as in Vypocet_L.
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - pomX1 : p1.Y1 = Y0 - pomX2 : p1.X2 = X0 - Lx - Rp
                        p1.Y2 = Y0 + Ly : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 + Ly : p1.Uk = Math.Asin((pomX2 + Ly) / Rp) : p1.Pl = (pomX2 + Ly) * (pomX1 - Lx) / 2
                        p1.ukon = False
                        Us_4 = p1
                    End If
                    ' The horizontal line through the second circle's bottom cuts the first
                    ' circle, so the first arc is shortened and the vertical leg is reset.
                    If Ly < Rp - pomY Then
                        pomX1 = Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2)
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - pomX1 : p1.Y2 = Y0 + Ly - Rp : p1.R = Rp : p1.Xs = X0
                        p1.Ys = Y0 : p1.Uk = Math.Asin(pomX1 / Rp) : p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Ly) / 2 : p1.ukon = False
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 - pomX1 : p1.Y1 = Y0 + Ly - Rp
                        p1.X2 = X0 - Lx : p1.Y2 = Y0 + Ly - Rp : p1.Poloha = 2
                        Us_3 = p1
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Lx : p1.Y1 = Y0 + Ly - Rp : p1.X2 = X0 - Lx - Rp
                        p1.Y2 = Y0 + Ly : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 + Ly
                        Us_4 = p1
                    End If
                End If
                ' The axes are exchanged: pomY is the half-width of the second circle at height
                ' Y0.
                If Ly > Lx Then
                    pomY = Math.Sqrt(Rp ^ 2 - Ly ^ 2)
                    If Lx >= Rp - pomY Then
                        pomX1 = Math.Sqrt(Lx ^ 2 + Ly ^ 2)
                        pomS = Math.Sqrt(Rp ^ 2 - (pomX1 / 2) ^ 2)
                        pomU = Math.Asin(pomS / Rp)
                        pomUs = Math.Atan(Lx / Ly)
                        pomZ = pomU * 180 / Math.PI
                        pomYa = pomUs * 180 / Math.PI
                        pomYa = 180 - pomZ - pomYa
                        pomR = pomYa * Math.PI / 180
                        pomX1 = Rp * Math.Sin(pomR)
                        pomX2 = Rp * Math.Cos(pomR)
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - pomX1
                        p1.Y2 = Y0 - pomX2
                        p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0 : p1.Uk = pomR : p1.Pl = pomX1 * pomX2 / 2
                        p1.ukon = False
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3
                        Us_3 = p1
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - pomX1 : p1.Y1 = Y0 - pomX2 : p1.X2 = X0 - Lx - Rp
                        p1.Y2 = Y0 + Ly : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 + Ly : p1.Uk = Math.Asin((pomX2 + Ly) / Rp) : p1.Pl = (pomX2 + Ly) * (pomX1 - Lx) / 2
                        p1.ukon = False
                        Us_4 = p1
                    End If
                    If Lx < Rp - pomY Then
                        ' The first arc stays whole, and a vertical leg rises along x = X0 - Rp
                        ' until it meets the second circle.
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - Rp : p1.Y2 = Y0 : p1.R = Rp : p1.Xs = X0
                        p1.Ys = Y0 : Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 - Rp : p1.Y1 = Y0
                        p1.X2 = X0 - Rp : p1.Y2 = Y0 + Ly - Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2) : p1.Poloha = 1
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 + Ly - Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2)
                        p1.X2 = X0 - Lx - Rp : p1.Y2 = Y0 + Ly : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 + Ly
                        p1.Uk = Math.Acos((Rp - Lx) / Rp) : p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Lx) / 2
                        p1.ukon = False
                        Us_4 = p1
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Builds the same four-piece outline as Vypocet_L, turned a quarter turn counterclockwise with
    ''' Lx and Ly exchanged. The path goes from the left point of the circle around (X0, Y0) to its
    ''' top, then along a horizontal leg y = Y0 + Rp of length Lx - Rp, then up a vertical leg x =
    ''' X0 + Lx - Rp of length Ly - Rp. It ends on the circle around (X0 + Lx, Y0 + Ly), from that
    ''' circle's left point to its top. The branch conditions name Lx first, but they cover the same
    ''' nine comparisons.
    ''' </summary>
    Sub Vypocet_L_Zrc(ByRef Us_1 As Usek, ByRef Us_2 As Usek, ByRef Us_3 As Usek, ByRef Us_4 As Usek, ByVal Rp As Single, ByVal Ly As Single, ByVal Lx As Single, ByVal X0 As Single, ByVal Y0 As Single)
        'O------------------------------------------------------------------------------
        'O----- výpočet všech úseků L A u potrubí OBDÉLNÍKOVÉHO průřezu
        'O------------------------------------------------------------------------------
        'O----- Deklarace proměnných
        'O--------PoužitÍ:  ůseky Us
        'O--------Vstupní:   rozměry Lx ,Ly, poloměr Rp, Body X0, Y0
        'O--------VýstupnÍ:  parametry tvaru úseků Us
        'O--------Vnitřní:   hodnoty
        Dim pomU, pomUs, pomZ, pomV, pomR, pomYa As Double, pomY, pomS, pomX1, pomX2 As Single
        Dim p1 As Usek
        '-------------------------------------------------------------------graf.projekce
        'O Úseky: 1=L, 2=Al+Ar <=> 2=Al nebo Ar, 3=Ar nebo Al, 4=A, Tvary: 1[Úsečky],
        'O                        2=Al nebo Ar ,5=Elipsové, 8=ArArc(Al), 9=AlArc(Ar)
        'O------------------------------------------------------------------------------
        If Ly > Rp And Lx > Rp Then
            'O=====================================================================Ly>Rp,Lx>Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 : p1.Y2 = Y0 + Rp : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            ' The horizontal leg (Poloha 2) runs along the first circle's top to the vertical line
            ' that touches the second circle's left side.
            Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + Lx - Rp : p1.Y2 = Y0 + Rp : p1.Poloha = 2
            Us_2 = p1
            ' The vertical leg (Poloha 1) rises along x = X0 + Lx - Rp to Y0 + Ly, the second
            ' circle's left point.
            Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 + Lx - Rp : p1.Y1 = Y0 + Rp : p1.X2 = X0 + Lx - Rp : p1.Y2 = Y0 + Ly : p1.Poloha = 1
            Us_3 = p1
            ' The second arc runs from its left point up to its top (X0 + Lx, Y0 + Ly + Rp).
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Lx - Rp : p1.Y1 = Y0 + Ly : p1.X2 = X0 + Lx : p1.Y2 = Y0 + Ly + Rp : p1.R = Rp : p1.Xs = X0 + Lx
            p1.Ys = Y0 + Ly : Us_4 = p1
        End If
        ' Ly = Rp leaves the vertical leg with zero length. The second arc's left point (X0 + Lx -
        ' Rp, Y0 + Rp) is exactly the end of the horizontal leg.
        If Lx > Rp And Ly = Rp Then
            'O=====================================================================Lx>Rp,Ly=rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 : p1.Y2 = Y0 + Rp : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + Lx - Rp : p1.Y2 = Y0 + Rp : p1.Poloha = 2
            Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Lx - Rp : p1.Y1 = Y0 + Rp : p1.X2 = X0 + Lx
            p1.Y2 = Y0 + Ly + Rp : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 + Ly
            Us_4 = p1
        End If
        ' With Ly < Rp, the line y = Y0 + Rp meets the second circle before reaching x = X0 + Lx -
        ' Rp. The horizontal leg stops at that cut and the vertical leg is reset.
        If Lx >= Rp And Ly < Rp Then
            'O=====================================================================Lx>=Rp,Ly<Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 : p1.Y2 = Y0 + Rp : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 : p1.Y1 = Y0 + Rp
            ' The line lies Rp - Ly above the second centre, so the cut is Sqrt(Rp² - (Rp - Ly)²)
            ' left of that centre. For Rp = 5, Ly = 2 and Lx = 8 it lies at X0 + 4.
            p1.X2 = X0 + Lx - Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2) : p1.Y2 = Y0 + Rp : p1.Poloha = 2
            Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Lx - Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2) : p1.Y1 = Y0 + Rp
            p1.X2 = X0 + Lx : p1.Y2 = Y0 + Ly + Rp : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 + Ly
            ' Uk is measured at the second centre from the upward radius to the cut, the part of
            ' the arc kept up to the top: Acos(0.6) ≈ 0.927 rad, with Pl = 4 × 3 / 2 = 6.
            p1.Uk = Math.Acos((Rp - Ly) / Rp) : p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Ly) / 2
            p1.ukon = False
            Us_4 = p1
        End If
        ' With Lx = Rp the horizontal leg collapses, and the vertical leg rises along x = X0
        ' straight from the first arc's top.
        If Lx = Rp And Ly > Rp Then
            'O=====================================================================Lx=rp,Ly>Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 : p1.Y2 = Y0 + Rp : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2 : Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0
            p1.Y2 = Y0 + Ly : p1.Poloha = 1
            Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 + Ly : p1.X2 = X0 + Lx
            p1.Y2 = Y0 + Ly + Rp : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 + Ly
            Us_4 = p1
        End If
        ' Both legs collapse, and the second arc's left point (X0, Y0 + Rp) coincides with the
        ' first arc's top.
        If Lx = Rp And Ly = Rp Then
            'O=====================================================================Ly=rp,Lx=rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 : p1.Y2 = Y0 + Rp : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2 : Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 + Rp
            p1.X2 = X0 + Lx : p1.Y2 = Y0 + Ly + Rp : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 + Ly
            Us_4 = p1
        End If
        ' The vertical line x = X0 + Lx - Rp cuts the first circle before that circle's top. The
        ' first arc ends there and the horizontal leg is reset.
        If Lx < Rp And Ly >= Rp Then
            'O=====================================================================Lx<Rp,Ly>=Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 + Lx - Rp
            ' The cut lies Sqrt(Rp² - (Rp - Lx)²) above the first centre, and Uk is measured from
            ' the leftward radius to the cut.
            p1.Y2 = Y0 + Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2) : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0 : p1.Uk = Math.Acos((Rp - Lx) / Rp)
            p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Lx) / 2
            p1.ukon = False
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2
            Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 + Lx - Rp : p1.Y1 = Y0 + Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2)
            p1.X2 = X0 + Lx - Rp : p1.Y2 = Y0 + Ly : p1.Poloha = 1
            Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Lx - Rp : p1.Y1 = Y0 + Ly : p1.X2 = X0 + Lx
            p1.Y2 = Y0 + Ly + Rp : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 + Ly
            Us_4 = p1
        End If

        ' Both offsets are below Rp. The layout is the rotated form of Vypocet_L, so the Ly > Lx
        ' block here corresponds to the Ly < Lx block there.
        If Lx < Rp And Ly < Rp Then
            'O=====================================================================Ly<Rp,Lx<Rp
            If Ly = Lx Then
                ' Equal offsets give the intersection at (X0 + Lx - pomX1, Y0 + pomX1); for Rp =
                ' 10 and Lx = Ly = 6 that is ≈ (X0 - 3.40, Y0 + 9.40).
                pomU = 0.707106781 * Lx / Rp
                pomUs = Math.Asin(pomU)
                pomZ = pomUs * 180 / Math.PI
                pomYa = 45 - pomZ
                pomR = pomYa * Math.PI / 180
                pomX1 = Math.Cos(pomR) * Rp
                Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 + Lx - pomX1 : p1.Y2 = Y0 + pomX1 : p1.R = Rp : p1.Xs = X0
                p1.Ys = Y0 : p1.Uk = Math.Asin(pomX1 / Rp) : p1.Pl = pomX1 * (pomX1 - Lx) / 2 : p1.ukon = False
                Us_1 = p1
                Vynulovat_Pusek(p1) : p1.I = 2
                Us_2 = p1
                Vynulovat_Pusek(p1) : p1.I = 3
                Us_3 = p1
                ' Seen from the second centre the intersection sits at (-pomX1, pomX1 - Ly), which
                ' gives the same Uk and Pl as the first arc.
                Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Lx - pomX1 : p1.Y1 = Y0 + pomX1 : p1.X2 = X0 + Lx : p1.Y2 = Y0 + Ly + Rp
                p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 + Ly : p1.Uk = Math.Asin(pomX1 / Rp) : p1.Pl = pomX1 * (pomX1 - Ly) / 2 : p1.ukon = False
                Us_4 = p1
            End If
            If Lx <> Ly Then
                If Ly > Lx Then
                    ' pomY is the first circle's half-width at height Y0 + Ly. Lx >= Rp - pomY
                    ' means the second circle's left point does not lie outside the first circle
                    ' at that height, so the two circles cut each other directly.
                    pomY = Math.Sqrt(Rp ^ 2 - Ly ^ 2)
                    If Lx >= Rp - pomY Then
                        ' pomX1 briefly holds the distance between the centres, and pomS below is
                        ' half the common chord.
                        pomX1 = Math.Sqrt(Ly ^ 2 + Lx ^ 2)
                        pomS = Math.Sqrt(Rp ^ 2 - (pomX1 / 2) ^ 2)
                        pomZ = Math.Asin(pomS / Rp)
                        ' pomV is the angle of the centre line above the rightward axis. pomR is
                        ' then counted from the leftward radius: the centre line lies at 180° -
                        ' pomV, and stepping back by pomZ reaches the upper intersection.
                        pomV = Math.Atan(Ly / Lx)
                        pomZ = pomZ * 180 / Math.PI
                        pomV = pomV * 180 / Math.PI
                        pomYa = 180 - pomZ - pomV
                        pomR = pomYa * Math.PI / 180
                        ' The intersection is at (X0 - pomX1, Y0 + pomX2). For Rp = 10, Lx = 4 and
                        ' Ly = 6 that gives pomR ≈ 54.85°, pomX1 ≈ 5.76 and pomX2 ≈ 8.18.
                        pomX1 = Rp * Math.Cos(pomR)
                        pomX2 = Rp * Math.Sin(pomR)
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 - pomX1
                        p1.Y2 = Y0 + pomX2
                        p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0 : p1.Uk = pomR : p1.Pl = pomX1 * pomX2 / 2
                        p1.ukon = False
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3
                        Us_3 = p1
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - pomX1 : p1.Y1 = Y0 + pomX2 : p1.X2 = X0 + Lx
                        ' Seen from the second centre the intersection sits at (-(pomX1 + Lx),
                        ' pomX2 - Ly) ≈ (-9.76, 2.18), so Uk ≈ Asin(0.976) ≈ 1.35 rad and Pl ≈
                        ' 10.6.
                        p1.Y2 = Y0 + Ly + Rp : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 + Ly : p1.Uk = Math.Asin((pomX1 + Lx) / Rp) : p1.Pl = (pomX1 + Lx) * (pomX2 - Ly) / 2
                        p1.ukon = False
                        Us_4 = p1
                    End If

                    ' The second circle's left point lies outside the first circle, so the
                    ' vertical line x = X0 + Lx - Rp cuts the first circle; the first arc is
                    ' shortened and the horizontal leg is reset.
                    If Lx < Rp - pomY Then
                        ' pomX2 is reused for the cut's height above the first centre. For Rp =
                        ' 10, Lx = 1 and Ly = 6 it is ≈ 4.36, with Uk = Asin(0.436) and Pl ≈ 4.36
                        ' × 9 / 2 ≈ 19.6.
                        pomX2 = Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2)
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 + Lx - Rp : p1.Y2 = Y0 + pomX2 : p1.R = Rp : p1.Xs = X0
                        p1.Ys = Y0 : p1.Uk = Math.Asin(pomX2 / Rp) : p1.Pl = pomX2 * (Rp - Lx) / 2
                        p1.ukon = False
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 + Lx - Rp : p1.Y1 = Y0 + pomX2
                        p1.X2 = X0 + Lx - Rp : p1.Y2 = Y0 + Ly : p1.Poloha = 1
                        Us_3 = p1
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Lx - Rp : p1.Y1 = Y0 + Ly : p1.X2 = X0 + Lx
                        p1.Y2 = Y0 + Ly + Rp : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 + Ly
                        Us_4 = p1
                    End If
                End If
                If Ly < Lx Then
                    ' pomY is the first circle's height at horizontal offset Lx. Ly >= Rp - pomY
                    ' means that at x = X0 the second circle reaches at least the first circle's
                    ' top height Y0 + Rp.
                    pomY = Math.Sqrt(Rp ^ 2 - Lx ^ 2)
                    ' The intersection construction is the same as in the Ly > Lx block, and the
                    ' same formulas for Uk and Pl follow.
                    If Ly >= Rp - pomY Then
                        pomX1 = Math.Sqrt(Lx ^ 2 + Ly ^ 2)
                        pomS = Math.Sqrt(Rp ^ 2 - (pomX1 / 2) ^ 2)
                        pomZ = Math.Asin(pomS / Rp)
                        pomV = Math.Atan(Ly / Lx)
                        pomZ = pomZ * 180 / Math.PI
                        pomV = pomV * 180 / Math.PI
                        pomYa = 180 - pomZ - pomV
                        pomR = pomYa * Math.PI / 180
                        pomX1 = Rp * Math.Cos(pomR)
                        pomX2 = Rp * Math.Sin(pomR)
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 - pomX1
                        p1.Y2 = Y0 + pomX2
                        p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0 : p1.Uk = pomR : p1.Pl = pomX1 * pomX2 / 2
                        p1.ukon = False
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3
                        Us_3 = p1
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - pomX1 : p1.Y1 = Y0 + pomX2 : p1.X2 = X0 + Lx
                        p1.Y2 = Y0 + Ly + Rp : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 + Ly : p1.Uk = Math.Asin((pomX1 + Lx) / Rp) : p1.Pl = (pomX1 + Lx) * (pomX2 - Ly) / 2
                        p1.ukon = False
                        Us_4 = p1
                    End If
                    If Ly < Rp - pomY Then
                        ' The first arc stays whole, and a horizontal leg runs along y = Y0 + Rp
                        ' to where that line cuts the second circle. For Rp = 10, Lx = 6 and Ly =
                        ' 1 the cut is at X0 + 6 - 4.36 ≈ X0 + 1.64.
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 - Rp : p1.Y1 = Y0 : p1.X2 = X0 : p1.Y2 = Y0 + Rp
                        p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 : p1.Y1 = Y0 + Rp : p1.X2 = X0 + Lx - Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2)
                        p1.Y2 = Y0 + Rp : p1.Poloha = 2
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + Lx - Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2)
                        p1.Y1 = Y0 + Rp : p1.X2 = X0 + Lx : p1.Y2 = Y0 + Ly + Rp : p1.R = Rp : p1.Xs = X0 + Lx : p1.Ys = Y0 + Ly
                        ' Uk is measured at the second centre from the upward radius to the cut,
                        ' and Pl is the triangle over the cut's offsets.
                        p1.Uk = Math.Acos((Rp - Ly) / Rp) : p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Ly) / 2
                        p1.ukon = False
                        Us_4 = p1
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Vypocet_L_Zrc with every offset from (X0, Y0) negated. The path goes from the right point of
    ''' the first circle to its bottom, along a horizontal leg leftward on y = Y0 - Rp, and down a
    ''' vertical leg at x = X0 - Lx + Rp. It ends on the circle around (X0 - Lx, Y0 - Ly), from that
    ''' circle's right point to its bottom, and Uk and Pl equal Vypocet_L_Zrc's values.
    ''' </summary>
    Sub Vypocet_L_Zrc_Vzn(ByRef Us_1 As Usek, ByRef Us_2 As Usek, ByRef Us_3 As Usek, ByRef Us_4 As Usek, ByVal Rp As Single, ByVal Ly As Single, ByVal Lx As Single, ByVal X0 As Single, ByVal Y0 As Single)
        'O------------------------------------------------------------------------------
        'O----- výpočet všech úseků L A u potrubí OBDÉLNÍKOVÉHO průřezu
        'O------------------------------------------------------------------------------
        'O----- Deklarace proměnných
        'O--------PoužitÍ:  ůseky Us
        'O--------Vstupní:   rozměry Lx ,Ly, poloměr Rp, Body X0, Y0
        'O--------VýstupnÍ:  parametry tvaru úseků Us
        'O--------Vnitřní:   hodnoty
        Dim pomU, pomUs, pomZ, pomV, pomR, pomYa As Double, pomY, pomS, pomX1, pomX2 As Single
        Dim p1 As Usek
        '-------------------------------------------------------------------graf.projekce
        'O Úseky: 1=L, 2=Al+Ar <=> 2=Al nebo Ar, 3=Ar nebo Al, 4=A, Tvary: 1[Úsečky],
        'O                        2=Al nebo Ar ,5=Elipsové, 8=ArArc(Al), 9=AlArc(Ar)
        'O------------------------------------------------------------------------------
        If Ly > Rp And Lx > Rp Then
            'O=====================================================================Ly>Rp,Lx>Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 : p1.Y2 = Y0 - Rp : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            ' The horizontal leg (Poloha 2) runs left along the first circle's bottom to x = X0 -
            ' Lx + Rp.
            Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - Lx + Rp : p1.Y2 = Y0 - Rp : p1.Poloha = 2
            Us_2 = p1
            ' The vertical leg (Poloha 1) drops along that line to Y0 - Ly, the second circle's
            ' right point.
            Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 - Lx + Rp : p1.Y1 = Y0 - Rp : p1.X2 = X0 - Lx + Rp : p1.Y2 = Y0 - Ly : p1.Poloha = 1
            Us_3 = p1
            ' The second arc runs from its right point down to its bottom (X0 - Lx, Y0 - Ly - Rp).
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Lx + Rp : p1.Y1 = Y0 - Ly : p1.X2 = X0 - Lx : p1.Y2 = Y0 - Ly - Rp : p1.R = Rp : p1.Xs = X0 - Lx
            p1.Ys = Y0 - Ly : Us_4 = p1
        End If
        ' With Ly = Rp the vertical leg collapses, and the second arc starts at the end of the
        ' horizontal leg.
        If Lx > Rp And Ly = Rp Then
            'O=====================================================================Lx>Rp,Ly=rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 : p1.Y2 = Y0 - Rp : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - Lx + Rp : p1.Y2 = Y0 - Rp : p1.Poloha = 2
            Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Lx + Rp : p1.Y1 = Y0 - Rp : p1.X2 = X0 - Lx
            p1.Y2 = Y0 - Ly - Rp : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 - Ly
            Us_4 = p1
        End If
        ' The line y = Y0 - Rp meets the second circle before x = X0 - Lx + Rp. The leg stops at
        ' that cut and the vertical leg is reset.
        If Lx >= Rp And Ly < Rp Then
            'O=====================================================================Lx>=Rp,Ly<Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 : p1.Y2 = Y0 - Rp : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 : p1.Y1 = Y0 - Rp
            ' The cut lies Sqrt(Rp² - (Rp - Ly)²) to the right of the second centre; for Rp = 5,
            ' Ly = 2 and Lx = 8 it is at X0 - 4.
            p1.X2 = X0 - Lx + Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2) : p1.Y2 = Y0 - Rp : p1.Poloha = 2
            Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Lx + Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2) : p1.Y1 = Y0 - Rp
            p1.X2 = X0 - Lx : p1.Y2 = Y0 - Ly - Rp : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 - Ly
            p1.Uk = Math.Acos((Rp - Ly) / Rp) : p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Ly) / 2
            p1.ukon = False
            Us_4 = p1
        End If
        ' With Lx = Rp the horizontal leg collapses, and the vertical leg drops along x = X0 from
        ' the first arc's bottom.
        If Lx = Rp And Ly > Rp Then
            'O=====================================================================Lx=rp,Ly>Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 : p1.Y2 = Y0 - Rp : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2 : Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0
            p1.Y2 = Y0 - Ly : p1.Poloha = 1
            Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 - Ly : p1.X2 = X0 - Lx
            p1.Y2 = Y0 - Ly - Rp : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 - Ly
            Us_4 = p1
        End If
        ' Both legs collapse, and the second arc's right point (X0, Y0 - Rp) coincides with the
        ' first arc's bottom.
        If Lx = Rp And Ly = Rp Then
            'O=====================================================================Ly=rp,Lx=rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 : p1.Y2 = Y0 - Rp : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2 : Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 : p1.Y1 = Y0 - Rp
            p1.X2 = X0 - Lx : p1.Y2 = Y0 - Ly - Rp : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 - Ly
            Us_4 = p1
        End If
        ' The vertical line x = X0 - Lx + Rp cuts the first circle before that circle's bottom.
        ' The first arc ends there and the horizontal leg is reset.
        If Lx < Rp And Ly >= Rp Then
            'O=====================================================================Lx<Rp,Ly>=Rp
            Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 - Lx + Rp
            p1.Y2 = Y0 - Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2) : p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0 : p1.Uk = Math.Acos((Rp - Lx) / Rp)
            p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Lx) / 2
            p1.ukon = False
            Us_1 = p1
            Vynulovat_Pusek(p1) : p1.I = 2
            Us_2 = p1
            Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 - Lx + Rp : p1.Y1 = Y0 - Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2)
            p1.X2 = X0 - Lx + Rp : p1.Y2 = Y0 - Ly : p1.Poloha = 1
            Us_3 = p1
            Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Lx + Rp : p1.Y1 = Y0 - Ly : p1.X2 = X0 - Lx
            p1.Y2 = Y0 - Ly - Rp : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 - Ly
            Us_4 = p1
        End If

        ' Both offsets are below Rp. The sub-cases match Vypocet_L_Zrc with signs negated.
        If Lx < Rp And Ly < Rp Then
            'O=====================================================================Ly<Rp,Lx<Rp
            If Ly = Lx Then
                pomU = 0.707106781 * Lx / Rp
                pomUs = Math.Asin(pomU)
                pomZ = pomUs * 180 / Math.PI
                pomYa = 45 - pomZ
                pomR = pomYa * Math.PI / 180
                pomX1 = Math.Cos(pomR) * Rp
                ' Equal offsets give the intersection at (X0 - Lx + pomX1, Y0 - pomX1).
                Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 - Lx + pomX1 : p1.Y2 = Y0 - pomX1 : p1.R = Rp : p1.Xs = X0
                p1.Ys = Y0 : p1.Uk = Math.Asin(pomX1 / Rp) : p1.Pl = pomX1 * (pomX1 - Lx) / 2 : p1.ukon = False
                Us_1 = p1
                Vynulovat_Pusek(p1) : p1.I = 2
                Us_2 = p1
                Vynulovat_Pusek(p1) : p1.I = 3
                Us_3 = p1
                Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Lx + pomX1 : p1.Y1 = Y0 - pomX1 : p1.X2 = X0 - Lx : p1.Y2 = Y0 - Ly - Rp
                p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 - Ly : p1.Uk = Math.Asin(pomX1 / Rp) : p1.Pl = pomX1 * (pomX1 - Ly) / 2 : p1.ukon = False
                Us_4 = p1
            End If
            If Lx <> Ly Then
                If Ly > Lx Then
                    pomY = Math.Sqrt(Rp ^ 2 - Ly ^ 2)
                    ' The threshold and the intersection construction are the same as in
                    ' Vypocet_L_Zrc; only the signs of the final point change.
                    If Lx >= Rp - pomY Then
                        pomX1 = Math.Sqrt(Ly ^ 2 + Lx ^ 2)
                        pomS = Math.Sqrt(Rp ^ 2 - (pomX1 / 2) ^ 2)
                        pomZ = Math.Asin(pomS / Rp)
                        pomV = Math.Atan(Ly / Lx)
                        pomZ = pomZ * 180 / Math.PI
                        pomV = pomV * 180 / Math.PI
                        pomYa = 180 - pomZ - pomV
                        pomR = pomYa * Math.PI / 180
                        pomX1 = Rp * Math.Cos(pomR)
                        pomX2 = Rp * Math.Sin(pomR)
                        ' The intersection is at (X0 + pomX1, Y0 - pomX2), mirroring Vypocet_L_Zrc
                        ' through (X0, Y0).
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 + pomX1
                        p1.Y2 = Y0 - pomX2
                        p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0 : p1.Uk = pomR : p1.Pl = pomX1 * pomX2 / 2
                        p1.ukon = False
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3
                        Us_3 = p1
                        ' Seen from the second centre the intersection sits at (pomX1 + Lx,
                        ' -(pomX2 - Ly)), which gives the same Uk and Pl as in Vypocet_L_Zrc.
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + pomX1 : p1.Y1 = Y0 - pomX2 : p1.X2 = X0 - Lx
                        p1.Y2 = Y0 - Ly - Rp : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 - Ly : p1.Uk = Math.Asin((pomX1 + Lx) / Rp) : p1.Pl = (pomX1 + Lx) * (pomX2 - Ly) / 2
                        p1.ukon = False
                        Us_4 = p1
                    End If
                    If Lx < Rp - pomY Then
                        ' pomY is reassigned to the cut's vertical offset. The tests that read it
                        ' as a threshold have already run, and the Ly < Lx block below is skipped
                        ' because Ly > Lx here.
                        pomY = Math.Sqrt(Rp ^ 2 - (Rp - Lx) ^ 2)
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 - Lx + Rp : p1.Y2 = Y0 - pomY
                        ' Uk and Pl use that offset: Asin(pomY/Rp) from the rightward radius, and
                        ' half of pomY × (Rp - Lx).
                        p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0 : p1.Uk = Math.Asin(pomY / Rp) : p1.Pl = pomY * (Rp - Lx) / 2 : p1.ukon = False
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3 : p1.Tvar = 1 : p1.X1 = X0 - Lx + Rp : p1.Y1 = Y0 - pomY : p1.X2 = X0 - Lx + Rp
                        p1.Y2 = Y0 - Ly : p1.Poloha = 1
                        Us_3 = p1
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Lx + Rp : p1.Y1 = Y0 - Ly : p1.X2 = X0 - Lx
                        p1.Y2 = Y0 - Ly - Rp : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 - Ly
                        Us_4 = p1
                    End If
                End If
                If Ly < Lx Then
                    pomY = Math.Sqrt(Rp ^ 2 - Lx ^ 2)
                    ' The threshold and the intersection construction are the same as in the Ly >
                    ' Lx block just above.
                    If Ly >= Rp - pomY Then
                        pomX1 = Math.Sqrt(Lx ^ 2 + Ly ^ 2)
                        pomS = Math.Sqrt(Rp ^ 2 - (pomX1 / 2) ^ 2)
                        pomZ = Math.Asin(pomS / Rp)
                        pomV = Math.Atan(Ly / Lx)
                        pomZ = pomZ * 180 / Math.PI
                        pomV = pomV * 180 / Math.PI
                        pomYa = 180 - pomZ - pomV
                        pomR = pomYa * Math.PI / 180
                        pomX1 = Rp * Math.Cos(pomR)
                        pomX2 = Rp * Math.Sin(pomR)
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 + pomX1
                        p1.Y2 = Y0 - pomX2
                        p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0 : p1.Uk = pomR : p1.Pl = pomX1 * pomX2 / 2
                        p1.ukon = False
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3
                        Us_3 = p1
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 + pomX1 : p1.Y1 = Y0 - pomX2 : p1.X2 = X0 - Lx
                        p1.Y2 = Y0 - Ly - Rp : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 - Ly : p1.Uk = Math.Asin((pomX1 + Lx) / Rp) : p1.Pl = (pomX1 + Lx) * (pomX2 - Ly) / 2
                        p1.ukon = False
                        Us_4 = p1
                    End If
                    If Ly < Rp - pomY Then
                        ' The first arc stays whole, and a horizontal leg runs left along y = Y0 -
                        ' Rp to where that line cuts the second circle.
                        Vynulovat_Pusek(p1) : p1.I = 1 : p1.Tvar = 9 : p1.X1 = X0 + Rp : p1.Y1 = Y0 : p1.X2 = X0 : p1.Y2 = Y0 - Rp
                        p1.R = Rp : p1.Xs = X0 : p1.Ys = Y0
                        Us_1 = p1
                        Vynulovat_Pusek(p1) : p1.I = 2 : p1.Tvar = 1 : p1.X1 = X0 : p1.Y1 = Y0 - Rp : p1.X2 = X0 - Lx + Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2)
                        p1.Y2 = Y0 - Rp : p1.Poloha = 2
                        Us_2 = p1
                        Vynulovat_Pusek(p1) : p1.I = 3 : Us_3 = p1
                        Vynulovat_Pusek(p1) : p1.I = 4 : p1.Tvar = 9 : p1.X1 = X0 - Lx + Math.Sqrt(Rp ^ 2 - (Rp - Ly) ^ 2)
                        p1.Y1 = Y0 - Rp : p1.X2 = X0 - Lx : p1.Y2 = Y0 - Ly - Rp : p1.R = Rp : p1.Xs = X0 - Lx : p1.Ys = Y0 - Ly
                        ' Uk is measured at the second centre from the downward radius to the cut,
                        ' and Pl is the triangle over the cut's offsets.
                        p1.Uk = Math.Acos((Rp - Ly) / Rp) : p1.Pl = Rp * Math.Sin(p1.Uk) * (Rp - Ly) / 2
                        p1.ukon = False
                        Us_4 = p1
                    End If
                End If
            End If

        End If
    End Sub

End Module
