''' <summary>
''' Builds a profile of up to five entries between two circles of radius Rp and writes them into
''' Us_1 to Us_5. The first circle is centred at (X0, Y0) and the second at (X0 - Lx, Y0 + Ly1 -
''' Ly2). Slots 1 and 5 receive arcs on the first and second circle. Slots 2 and 4 receive segments
''' of constant x (Poloha 1), and slot 3 receives one of constant y (Poloha 2). Where Lx lies
''' against 2·Rp and Rp, and how Ly1 and Ly2 compare with Rp and with each other, decide which slots
''' carry geometry and where the arcs are cut. Slots without geometry get only their index I.
''' Predat_vypocet and Dopredu are written only when Lx is smaller than Rp.
''' </summary>
Module Module4_Vypocet_Uvzn
    ''' <summary>
    ''' Rp is used as the radius of both circles. Lx is the x distance between their centres, and
    ''' Ly1 - Ly2 is the y offset of the second centre. The constant-y level sits at Y0 + Ly1 - Rp,
    ''' which is Ly1 - Rp from the first centre and Ly2 - Rp from the second. The five slots,
    ''' Predat_vypocet and Dopredu are ByRef outputs; the numeric inputs are ByVal and are not
    ''' changed.
    ''' </summary>
    Sub Vypocet_Uvzn(ByRef Us_1 As Usek, ByRef Us_2 As Usek, ByRef Us_3 As Usek, ByRef Us_4 As Usek, ByRef Us_5 As Usek, ByVal Rp As Single, ByVal Ly1 As Single, ByVal Lx As Single, ByVal Ly2 As Single, ByVal X0 As Single, ByVal Y0 As Single, ByRef Predat_vypocet As Boolean, ByRef Dopredu As Boolean)
        ' sub pro výpočet uvzn

        Dim alfa, beta, gama, gamar As Double
        Dim a, b As Double
        ' c, bx and hp are set only inside the Lx < 2·Rp block; fixy is set only in its
        ' equal-heights part.
        Dim c, bx, fixy, hp As Single
        ' The role of these four changes by branch. Where the constant-y level cuts a circle, lp
        ' and rpp are y distances below each centre, and ly and ry are x half-chords. In the Lx <
        ' 2·Rp branches that meet at a shared point or a tangent line, lp and ry are x distances
        ' and ly and rpp are y distances.
        Dim lp, ly, rpp, ry As Single
        ' One working record is filled per slot and copied out by assignment. Vynulovat_Pusek is
        ' called on it before each slot, so a slot's fields come only from that call and the lines
        ' that follow it.
        Dim Us As Usek

        ' This is set False first, so only the Lx < Rp block at the end can make it True.
        Predat_vypocet = False

        'tvralové pravítko (tvar 9)
        If Lx > 2 * Rp Then
            ' Both sides reach at least Rp, so each arc is a full quarter and all three straight
            ' segments are built. Example: Rp=10, Lx=50, Ly1=30, Ly2=20, X0=Y0=0. This gives an
            ' arc from (0,-10) to (-10,0), a segment to (-10,20), a segment across to (-40,20), a
            ' segment to (-40,10), and an arc around (-50,10) ending at (-50,0).
            If Ly1 >= Rp And Ly2 >= Rp Then
                Vynulovat_Pusek(Us)
                Us.I = 1
                Us.Tvar = 9
                ' The two points are the circle's point of smallest y, (X0, Y0-Rp), and its point
                ' of smallest x, (X0-Rp, Y0). This quarter arc leaves Uk, Pl and ukon unset,
                ' unlike the cut arcs below.
                Us.X1 = X0
                Us.Y1 = Y0 - Rp
                Us.X2 = X0 - Rp
                Us.Y2 = Y0
                Us.R = Rp
                Us.Xs = X0
                Us.Ys = Y0
                Us_1 = Us

                Vynulovat_Pusek(Us)
                Us.I = 2
                Us.Tvar = 1
                ' This constant-x segment continues from the arc's end and has length Ly1 - Rp. It
                ' is zero-length when Ly1 equals Rp.
                Us.X1 = X0 - Rp
                Us.Y1 = Y0
                Us.X2 = X0 - Rp
                Us.Y2 = Y0 + Ly1 - Rp
                Us.Poloha = 1
                Us_2 = Us


                Vynulovat_Pusek(Us)
                Us.I = 3
                Us.Tvar = 1
                ' Both ends share y = Y0 + Ly1 - Rp, and x runs from the first circle's tangent
                ' line to the second circle's.
                Us.X1 = X0 - Rp
                Us.Y1 = Y0 + Ly1 - Rp
                Us.X2 = X0 - Lx + Rp
                Us.Y2 = Y0 + Ly1 - Rp
                Us.Poloha = 2
                Us_3 = Us

                Vynulovat_Pusek(Us)
                Us.I = 4
                Us.Tvar = 1
                ' This segment descends to the second centre's y; its length is Ly2 - Rp.
                Us.X1 = X0 - Lx + Rp
                Us.Y1 = Y0 + Ly1 - Rp
                Us.X2 = X0 - Lx + Rp
                Us.Y2 = Y0 + Ly1 - Ly2
                Us.Poloha = 1
                Us_4 = Us

                Vynulovat_Pusek(Us)
                Us.I = 5
                Us.Tvar = 9
                ' This mirrors slot 1 on the second circle, running from its point of greatest x
                ' to its point of smallest y.
                Us.X1 = X0 - Lx + Rp
                Us.Y1 = Y0 + Ly1 - Ly2
                Us.X2 = X0 - Lx
                Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                Us.R = Rp
                Us.Xs = X0 - Lx
                Us.Ys = Y0 + Ly1 - Ly2
                Us_5 = Us
            End If

            ' At least one side is lower than Rp. On that side the constant-y level lies below the
            ' centre and cuts the circle, so the arc stops at the cut point and the constant-x
            ' segment for that side is dropped.
            If Ly1 < Rp Or Ly2 < Rp Then

                ' With equal heights, both sides are below Rp here.
                If Ly1 = Ly2 Then
                    ' lp is how far the level lies below the first centre, and ly is the
                    ' half-chord at that level. Example: Rp=10, Ly1=2 gives lp=8 and ly=6.
                    lp = Rp - Ly1
                    ly = Math.Sqrt(Rp ^ 2 - lp ^ 2)
                    rpp = Rp - Ly2
                    ry = Math.Sqrt(Rp ^ 2 - rpp ^ 2)

                    Vynulovat_Pusek(Us)
                    Us.I = 1
                    Us.Tvar = 9
                    Us.X1 = X0
                    Us.Y1 = Y0 - Rp
                    ' This end point is where the level y = Y0 - lp meets the first circle.
                    Us.X2 = X0 - ly
                    Us.Y2 = Y0 - lp
                    Us.R = Rp
                    Us.Xs = X0
                    Us.Ys = Y0
                    ' Uk receives the angle at the centre between the point of smallest y and the
                    ' cut point, and Pl receives the area of the right triangle with legs ly and
                    ' lp. For Rp=10 and ly=6 this gives asin(0.6) ≈ 0.6435 and Pl = 24.
                    Us.Uk = Math.Asin(ly / Rp)
                    Us.Pl = ly * lp / 2
                    Us.ukon = False
                    Us_1 = Us

                    ' The arc already ends on the constant-y level, so slot 2 carries only its
                    ' index.
                    Vynulovat_Pusek(Us)
                    Us.I = 2
                    Us_2 = Us

                    Vynulovat_Pusek(Us)
                    Us.I = 3
                    Us.Tvar = 1
                    ' The segment runs from the cut point on circle 1 to the cut point on circle
                    ' 2. Both share y because Y0 - lp equals Y0 + Ly1 - Rp. Example with Rp=10,
                    ' Lx=30, Ly1=Ly2=2: x runs from X0-6 to X0-24 at Y0-8.
                    Us.X1 = X0 - ly
                    Us.Y1 = Y0 - lp
                    Us.X2 = X0 - Lx + ry
                    Us.Y2 = Y0 + Ly1 - Rp
                    Us.Poloha = 2
                    Us_3 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 4
                    Us_4 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 5
                    Us.Tvar = 9
                    ' Y0 - rpp equals the second centre's y minus rpp only because Ly1 = Ly2 in
                    ' this branch.
                    Us.X1 = X0 - Lx + ry
                    Us.Y1 = Y0 - rpp
                    Us.X2 = X0 - Lx
                    Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                    Us.R = Rp
                    Us.Xs = X0 - Lx
                    Us.Ys = Y0 + Ly1 - Ly2
                    ' This has the same form as slot 1, using the half-chord ry and depth rpp on
                    ' the second circle.
                    Us.Uk = Math.Asin(ry / Rp)
                    Us.Pl = ry * rpp / 2
                    Us.ukon = False
                    Us_5 = Us
                End If

                ' The outer test guarantees Ly2 < Rp here, so the second arc is always cut.
                If Ly1 > Ly2 Then
                    ' The first side is full height, so slots 1 and 2 match the full case and only
                    ' the second circle is cut. Example: Rp=10, Lx=30, Ly1=15, Ly2=2 gives rpp=8
                    ' and ry=6. The segments run (X0-10,Y0) to (X0-10,Y0+5) to (X0-24,Y0+5).
                    If Ly1 >= Rp Then
                        rpp = Rp - Ly2
                        ry = Math.Sqrt(Rp ^ 2 - rpp ^ 2)

                        Vynulovat_Pusek(Us)
                        Us.I = 1
                        Us.Tvar = 9
                        Us.X1 = X0
                        Us.Y1 = Y0 - Rp
                        Us.X2 = X0 - Rp
                        Us.Y2 = Y0
                        Us.R = Rp
                        Us.Xs = X0
                        Us.Ys = Y0
                        Us_1 = Us

                        Vynulovat_Pusek(Us)
                        Us.I = 2
                        Us.Tvar = 1
                        Us.X1 = X0 - Rp
                        Us.Y1 = Y0
                        Us.X2 = X0 - Rp
                        Us.Y2 = Y0 + Ly1 - Rp
                        Us.Poloha = 1
                        Us_2 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 3
                        Us.Tvar = 1
                        Us.X1 = X0 - Rp
                        Us.Y1 = Y0 + Ly1 - Rp
                        ' The segment stops at the second circle's cut point rather than at its
                        ' tangent line.
                        Us.X2 = X0 - Lx + ry
                        Us.Y2 = Y0 + Ly1 - Rp
                        Us.Poloha = 2
                        Us_3 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 4
                        Us_4 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 5
                        Us.Tvar = 9
                        Us.X1 = X0 - Lx + ry
                        ' Y0 + Ly1 - Rp is the second centre's y minus rpp, so this start lies on
                        ' circle 2.
                        Us.Y1 = Y0 + Ly1 - Rp
                        Us.X2 = X0 - Lx
                        Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                        Us.R = Rp
                        Us.Xs = X0 - Lx
                        Us.Ys = Y0 + Ly1 - Ly2
                        Us.Uk = Math.Asin(ry / Rp)
                        Us.Pl = ry * rpp / 2
                        Us.ukon = False
                        Us_5 = Us
                    End If

                    ' Both sides are lower than Rp, so slots 2 and 4 stay empty and both arcs are
                    ' cut at the same level.
                    If Ly1 < Rp Then
                        lp = Rp - Ly1
                        ly = Math.Sqrt(Rp ^ 2 - lp ^ 2)
                        rpp = Rp - Ly2
                        ry = Math.Sqrt(Rp ^ 2 - rpp ^ 2)

                        Vynulovat_Pusek(Us)
                        Us.I = 1
                        Us.Tvar = 9
                        Us.X1 = X0
                        Us.Y1 = Y0 - Rp
                        Us.X2 = X0 - ly
                        Us.Y2 = Y0 - lp
                        Us.R = Rp
                        Us.Xs = X0
                        Us.Ys = Y0
                        Us.Uk = Math.Asin(ly / Rp)
                        Us.Pl = ly * lp / 2
                        Us.ukon = False
                        Us_1 = Us

                        Vynulovat_Pusek(Us)
                        Us.I = 2
                        Us_2 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 3
                        Us.Tvar = 1
                        Us.X1 = X0 - ly
                        Us.Y1 = Y0 - lp
                        Us.X2 = X0 - Lx + ry
                        Us.Y2 = Y0 + Ly1 - Rp
                        Us.Poloha = 2
                        Us_3 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 4
                        Us_4 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 5
                        Us.Tvar = 9
                        Us.X1 = X0 - Lx + ry
                        ' The second centre's y minus rpp reduces to Y0 + Ly1 - Rp, the same level
                        ' as slot 3.
                        Us.Y1 = Y0 + Ly1 - Ly2 - rpp
                        Us.X2 = X0 - Lx
                        Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                        Us.R = Rp
                        Us.Xs = X0 - Lx
                        Us.Ys = Y0 + Ly1 - Ly2
                        Us.Uk = Math.Asin(ry / Rp)
                        Us.Pl = ry * rpp / 2
                        Us.ukon = False
                        Us_5 = Us
                    End If
                End If

                ' The outer test guarantees Ly1 < Rp here, so the first arc is always cut.
                If Ly1 < Ly2 Then
                    ' The second side is full height, so slot 4 descends from the constant-y level
                    ' to the second centre and slot 5 is a full quarter.
                    If Ly2 >= Rp Then
                        lp = Rp - Ly1
                        ly = Math.Sqrt(Rp ^ 2 - lp ^ 2)

                        Vynulovat_Pusek(Us)
                        Us.I = 1
                        Us.Tvar = 9
                        Us.X1 = X0
                        Us.Y1 = Y0 - Rp
                        Us.X2 = X0 - ly
                        Us.Y2 = Y0 - lp
                        Us.R = Rp
                        Us.Xs = X0
                        Us.Ys = Y0
                        Us.Uk = Math.Asin(ly / Rp)
                        Us.Pl = ly * lp / 2
                        Us.ukon = False
                        Us_1 = Us

                        Vynulovat_Pusek(Us)
                        Us.I = 2
                        Us_2 = Us

                        Vynulovat_Pusek(Us)
                        Us.I = 3
                        Us.Tvar = 1
                        Us.X1 = X0 - ly
                        Us.Y1 = Y0 - lp
                        ' The segment ends on the second circle's tangent line x = X0 - Lx + Rp,
                        ' where slot 4 takes over.
                        Us.X2 = X0 - Lx + Rp
                        Us.Y2 = Y0 + Ly1 - Rp
                        Us.Poloha = 2
                        Us_3 = Us

                        Vynulovat_Pusek(Us)
                        Us.I = 4
                        Us.Tvar = 1
                        Us.X1 = X0 - Lx + Rp
                        ' Y0 - lp equals Y0 + Ly1 - Rp, so slot 4 starts where slot 3 ends.
                        Us.Y1 = Y0 - lp
                        Us.X2 = X0 - Lx + Rp
                        Us.Y2 = Y0 + Ly1 - Ly2
                        Us.Poloha = 1
                        Us_4 = Us

                        Vynulovat_Pusek(Us)
                        Us.I = 5
                        Us.Tvar = 9
                        Us.X1 = X0 - Lx + Rp
                        Us.Y1 = Y0 + Ly1 - Ly2
                        Us.X2 = X0 - Lx
                        Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                        Us.R = Rp
                        Us.Xs = X0 - Lx
                        Us.Ys = Y0 + Ly1 - Ly2
                        Us_5 = Us
                    End If

                    ' Both sides are lower than Rp; this builds the same shape as the Ly1 > Ly2
                    ' counterpart.
                    If Ly2 < Rp Then
                        lp = Rp - Ly1
                        ly = Math.Sqrt(Rp ^ 2 - lp ^ 2)
                        rpp = Rp - Ly2
                        ry = Math.Sqrt(Rp ^ 2 - rpp ^ 2)

                        Vynulovat_Pusek(Us)
                        Us.I = 1
                        Us.Tvar = 9
                        Us.X1 = X0
                        Us.Y1 = Y0 - Rp
                        Us.X2 = X0 - ly
                        Us.Y2 = Y0 - lp
                        Us.R = Rp
                        Us.Xs = X0
                        Us.Ys = Y0
                        Us.Uk = Math.Asin(ly / Rp)
                        Us.Pl = ly * lp / 2
                        Us.ukon = False
                        Us_1 = Us

                        Vynulovat_Pusek(Us)
                        Us.I = 2
                        Us_2 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 3
                        Us.Tvar = 1
                        Us.X1 = X0 - ly
                        Us.Y1 = Y0 - lp
                        Us.X2 = X0 - Lx + ry
                        ' This is the second centre's y minus rpp, which equals Y0 - lp, so the
                        ' segment keeps constant y.
                        Us.Y2 = Y0 + Ly1 - Ly2 - rpp
                        Us.Poloha = 2
                        Us_3 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 4
                        Us_4 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 5
                        Us.Tvar = 9
                        Us.X1 = X0 - Lx + ry
                        Us.Y1 = Y0 + Ly1 - Ly2 - rpp
                        Us.X2 = X0 - Lx
                        Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                        Us.R = Rp
                        Us.Xs = X0 - Lx
                        Us.Ys = Y0 + Ly1 - Ly2
                        Us.Uk = Math.Asin(ry / Rp)
                        Us.Pl = ry * rpp / 2
                        Us.ukon = False
                        Us_5 = Us
                    End If
                End If
            End If
        End If

        ' This is an exact equality test on Single values. The circles' tangent lines then
        ' coincide at x = X0 - Rp, and any rounding in Lx moves the call to a neighbouring block.
        If Lx = 2 * Rp Then
            If Ly1 = Ly2 Then
                ' The two arcs meet at (X0-Rp, Y0), where the circles touch. Slots 2 to 4 carry
                ' only their index, even when Ly1 exceeds Rp.
                If Ly1 >= Rp Then
                    Vynulovat_Pusek(Us)
                    Us.I = 1
                    Us.Tvar = 9
                    Us.X1 = X0
                    Us.Y1 = Y0 - Rp
                    Us.X2 = X0 - Rp
                    Us.Y2 = Y0
                    Us.R = Rp
                    Us.Xs = X0
                    Us.Ys = Y0
                    Us_1 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 2
                    Us_2 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 3
                    Us_3 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 4
                    Us_4 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 5
                    Us.Tvar = 9
                    ' X0 - Lx + Rp equals X0 - Rp here, so slot 5 starts exactly where slot 1
                    ' ends.
                    Us.X1 = X0 - Lx + Rp
                    Us.Y1 = Y0
                    Us.X2 = X0 - Lx
                    Us.Y2 = Y0 - Rp
                    Us.R = Rp
                    Us.Xs = X0 - Lx
                    Us.Ys = Y0
                    Us_5 = Us
                End If

                ' This is the same cut-level construction as in the wide case. Example: Rp=10,
                ' Lx=20, Ly1=Ly2=2 gives a segment from X0-6 to X0-14 at Y0-8.
                If Ly1 < Rp Then
                    lp = Rp - Ly1
                    ly = Math.Sqrt(Rp ^ 2 - lp ^ 2)
                    rpp = Rp - Ly2
                    ry = Math.Sqrt(Rp ^ 2 - rpp ^ 2)

                    Vynulovat_Pusek(Us)
                    Us.I = 1
                    Us.Tvar = 9
                    Us.X1 = X0
                    Us.Y1 = Y0 - Rp
                    Us.X2 = X0 - ly
                    Us.Y2 = Y0 - lp
                    Us.R = Rp
                    Us.Xs = X0
                    Us.Ys = Y0
                    Us.Uk = Math.Asin(ly / Rp)
                    Us.Pl = ly * lp / 2
                    Us.ukon = False
                    Us_1 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 2
                    Us_2 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 3
                    Us.Tvar = 1
                    Us.X1 = X0 - ly
                    Us.Y1 = Y0 - lp
                    Us.X2 = X0 - Lx + ry
                    Us.Y2 = Y0 + Ly1 - Rp
                    Us.Poloha = 2
                    Us_3 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 4
                    Us_4 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 5
                    Us.Tvar = 9
                    Us.X1 = X0 - Lx + ry
                    Us.Y1 = Y0 - rpp
                    Us.X2 = X0 - Lx
                    Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                    Us.R = Rp
                    Us.Xs = X0 - Lx
                    Us.Ys = Y0 + Ly1 - Ly2
                    Us.Uk = Math.Asin(ry / Rp)
                    Us.Pl = ry * rpp / 2
                    Us.ukon = False
                    Us_5 = Us
                End If
            End If

            If Ly1 > Ly2 Then
                ' Both sides reach Rp. A single constant-x segment on the shared tangent line
                ' joins the first arc's end to the second centre's height. Example: Rp=5, Lx=10,
                ' Ly1=9, Ly2=6 gives a segment from (X0-5,Y0) to (X0-5,Y0+3).
                If Ly2 >= Rp Then
                    Vynulovat_Pusek(Us)
                    Us.I = 1
                    Us.Tvar = 9
                    Us.X1 = X0
                    Us.Y1 = Y0 - Rp
                    Us.X2 = X0 - Rp
                    Us.Y2 = Y0
                    Us.R = Rp
                    Us.Xs = X0
                    Us.Ys = Y0
                    Us_1 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 2
                    Us.Tvar = 1
                    Us.X1 = X0 - Rp
                    Us.Y1 = Y0
                    ' Because Lx = 2·Rp, this x equals X0 - Rp, so the segment keeps constant x.
                    Us.X2 = X0 - Lx + Rp
                    Us.Y2 = Y0 + Ly1 - Ly2
                    Us.Poloha = 1
                    Us_2 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 3
                    Us_3 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 4
                    Us_4 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 5
                    Us.Tvar = 9
                    Us.X1 = X0 - Lx + Rp
                    Us.Y1 = Y0 + Ly1 - Ly2
                    Us.X2 = X0 - Lx
                    Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                    Us.R = Rp
                    Us.Xs = X0 - Lx
                    Us.Ys = Y0 + Ly1 - Ly2
                    Us_5 = Us
                End If

                If Ly2 < Rp Then
                    ' The first side reaches Rp and the second does not; the slots match the Lx >
                    ' 2·Rp case with the same heights.
                    If Ly1 >= Rp Then
                        rpp = Rp - Ly2
                        ry = Math.Sqrt(Rp ^ 2 - rpp ^ 2)

                        Vynulovat_Pusek(Us)
                        Us.I = 1
                        Us.Tvar = 9
                        Us.X1 = X0
                        Us.Y1 = Y0 - Rp
                        Us.X2 = X0 - Rp
                        Us.Y2 = Y0
                        Us.R = Rp
                        Us.Xs = X0
                        Us.Ys = Y0
                        Us_1 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 2
                        Us.Tvar = 1
                        Us.X1 = X0 - Rp
                        Us.Y1 = Y0
                        Us.X2 = X0 - Rp
                        Us.Y2 = Y0 + Ly1 - Rp
                        Us.Poloha = 1
                        Us_2 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 3
                        Us.Tvar = 1
                        Us.X1 = X0 - Rp
                        Us.Y1 = Y0 + Ly1 - Rp
                        Us.X2 = X0 - Lx + ry
                        Us.Y2 = Y0 + Ly1 - Rp
                        Us.Poloha = 2
                        Us_3 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 4
                        Us_4 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 5
                        Us.Tvar = 9
                        Us.X1 = X0 - Lx + ry
                        Us.Y1 = Y0 + Ly1 - Rp
                        Us.X2 = X0 - Lx
                        Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                        Us.R = Rp
                        Us.Xs = X0 - Lx
                        Us.Ys = Y0 + Ly1 - Ly2
                        Us.Uk = Math.Asin(ry / Rp)
                        Us.Pl = ry * rpp / 2
                        Us.ukon = False
                        Us_5 = Us
                    End If

                    ' Both sides are lower than Rp, so both arcs are cut at Y0 + Ly1 - Rp and
                    ' joined by slot 3 alone.
                    If Ly1 < Rp Then
                        lp = Rp - Ly1
                        ly = Math.Sqrt(Rp ^ 2 - lp ^ 2)
                        rpp = Rp - Ly2
                        ry = Math.Sqrt(Rp ^ 2 - rpp ^ 2)

                        Vynulovat_Pusek(Us)
                        Us.I = 1
                        Us.Tvar = 9
                        Us.X1 = X0
                        Us.Y1 = Y0 - Rp
                        Us.X2 = X0 - ly
                        Us.Y2 = Y0 - lp
                        Us.R = Rp
                        Us.Xs = X0
                        Us.Ys = Y0
                        Us.Uk = Math.Asin(ly / Rp)
                        Us.Pl = ly * lp / 2
                        Us.ukon = False
                        Us_1 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 2
                        Us_2 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 3
                        Us.Tvar = 1
                        Us.X1 = X0 - ly
                        Us.Y1 = Y0 - lp
                        Us.X2 = X0 - Lx + ry
                        Us.Y2 = Y0 + Ly1 - Rp
                        Us.Poloha = 2
                        Us_3 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 4
                        Us_4 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 5
                        Us.Tvar = 9
                        Us.X1 = X0 - Lx + ry
                        Us.Y1 = Y0 + Ly1 - Ly2 - rpp
                        Us.X2 = X0 - Lx
                        Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                        Us.R = Rp
                        Us.Xs = X0 - Lx
                        Us.Ys = Y0 + Ly1 - Ly2
                        Us.Uk = Math.Asin(ry / Rp)
                        Us.Pl = ry * rpp / 2
                        Us.ukon = False
                        Us_5 = Us
                    End If
                End If
            End If

            If Ly1 < Ly2 Then
                ' The second centre is at smaller y than Y0. Slot 4 descends from (X0-Rp, Y0) on
                ' the shared tangent line to the second centre's height, and slots 2 and 3 stay
                ' empty.
                If Ly1 >= Rp Then
                    Vynulovat_Pusek(Us)
                    Us.I = 1
                    Us.Tvar = 9
                    Us.X1 = X0
                    Us.Y1 = Y0 - Rp
                    Us.X2 = X0 - Rp
                    Us.Y2 = Y0
                    Us.R = Rp
                    Us.Xs = X0
                    Us.Ys = Y0
                    Us_1 = Us

                    Vynulovat_Pusek(Us)
                    Us.I = 2
                    Us_2 = Us

                    Vynulovat_Pusek(Us)
                    Us.I = 3
                    Us_3 = Us

                    Vynulovat_Pusek(Us)
                    Us.I = 4
                    Us.Tvar = 1
                    Us.X1 = X0 - Lx + Rp
                    ' This start equals the first arc's end point because X0 - Lx + Rp = X0 - Rp.
                    Us.Y1 = Y0
                    Us.X2 = X0 - Lx + Rp
                    Us.Y2 = Y0 + Ly1 - Ly2
                    Us.Poloha = 1
                    Us_4 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 5
                    Us.Tvar = 9
                    Us.X1 = X0 - Lx + Rp
                    Us.Y1 = Y0 + Ly1 - Ly2
                    Us.X2 = X0 - Lx
                    Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                    Us.R = Rp
                    Us.Xs = X0 - Lx
                    Us.Ys = Y0 + Ly1 - Ly2
                    Us_5 = Us
                End If

                If Ly1 < Rp Then
                    ' Only the first side is lower than Rp. A constant-y segment at Y0 - lp
                    ' reaches the shared tangent line, then slot 4 descends to the second centre.
                    If Ly2 >= Rp Then
                        lp = Rp - Ly1
                        ly = Math.Sqrt(Rp ^ 2 - lp ^ 2)

                        Vynulovat_Pusek(Us)
                        Us.I = 1
                        Us.Tvar = 9
                        Us.X1 = X0
                        Us.Y1 = Y0 - Rp
                        Us.X2 = X0 - ly
                        Us.Y2 = Y0 - lp
                        Us.R = Rp
                        Us.Xs = X0
                        Us.Ys = Y0
                        Us.Uk = Math.Asin(ly / Rp)
                        Us.Pl = ly * lp / 2
                        Us.ukon = False
                        Us_1 = Us

                        Vynulovat_Pusek(Us)
                        Us.I = 2
                        Us_2 = Us

                        Vynulovat_Pusek(Us)
                        Us.I = 3
                        Us.Tvar = 1
                        Us.X1 = X0 - ly
                        Us.Y1 = Y0 - lp
                        Us.X2 = X0 - Lx + Rp
                        ' Both ends use Y0 - lp, which equals Y0 + Ly1 - Rp.
                        Us.Y2 = Y0 - lp
                        Us.Poloha = 2
                        Us_3 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 4
                        Us.Tvar = 1
                        Us.X1 = X0 - Lx + Rp
                        Us.Y1 = Y0 - lp
                        Us.X2 = X0 - Lx + Rp
                        Us.Y2 = Y0 + Ly1 - Ly2
                        Us.Poloha = 1
                        Us_4 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 5
                        Us.Tvar = 9
                        Us.X1 = X0 - Lx + Rp
                        Us.Y1 = Y0 + Ly1 - Ly2
                        Us.X2 = X0 - Lx
                        Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                        Us.R = Rp
                        Us.Xs = X0 - Lx
                        Us.Ys = Y0 + Ly1 - Ly2
                        Us_5 = Us
                    End If

                    ' Both sides are lower than Rp, so both arcs are cut at the same level and
                    ' joined by slot 3.
                    If Ly2 < Rp Then
                        lp = Rp - Ly1
                        ly = Math.Sqrt(Rp ^ 2 - lp ^ 2)
                        rpp = Rp - Ly2
                        ry = Math.Sqrt(Rp ^ 2 - rpp ^ 2)

                        Vynulovat_Pusek(Us)
                        Us.I = 1
                        Us.Tvar = 9
                        Us.X1 = X0
                        Us.Y1 = Y0 - Rp
                        Us.X2 = X0 - ly
                        Us.Y2 = Y0 - lp
                        Us.R = Rp
                        Us.Xs = X0
                        Us.Ys = Y0
                        Us.Uk = Math.Asin(ly / Rp)
                        Us.Pl = ly * lp / 2
                        Us.ukon = False
                        Us_1 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 2
                        Us_2 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 3
                        Us.Tvar = 1
                        Us.X1 = X0 - ly
                        Us.Y1 = Y0 - lp
                        Us.X2 = X0 - Lx + ry
                        Us.Y2 = Y0 + Ly1 - Ly2 - rpp
                        Us.Poloha = 2
                        Us_3 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 4
                        Us_4 = Us


                        Vynulovat_Pusek(Us)
                        Us.I = 5
                        Us.Tvar = 9
                        Us.X1 = X0 - Lx + ry
                        Us.Y1 = Y0 + Ly1 - Ly2 - rpp
                        Us.X2 = X0 - Lx
                        Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                        Us.R = Rp
                        Us.Xs = X0 - Lx
                        Us.Ys = Y0 + Ly1 - Ly2
                        Us.Uk = Math.Asin(ry / Rp)
                        Us.Pl = ry * rpp / 2
                        Us.ukon = False
                        Us_5 = Us
                    End If
                End If
            End If
        End If

        ' Here the x gap between the centres is smaller than 2·Rp, so the arcs may meet at a
        ' shared point instead of reaching the constant-y level.
        If Lx < 2 * Rp Then
            If Ly1 = Ly2 Then
                ' lp is half the x gap. fixy is the y distance from a centre to the circles'
                ' crossing points (X0 - Lx/2, Y0 ± fixy). Example: Rp=5, Lx=8 gives lp=4 and
                ' fixy=3.
                lp = Lx / 2
                rpp = lp
                fixy = Math.Sqrt(Rp ^ 2 - (Lx / 2) ^ 2)
                ly = fixy
                ry = ly

                ' The level Y0 + Ly1 - Rp lies at or beyond the lower crossing Y0 - fixy, so the
                ' two arcs meet there with no straight segment. Example: Rp=5, Lx=8, Ly1=2 gives 2
                ' + 3 >= 5.
                If Ly1 + fixy >= Rp Then
                    Vynulovat_Pusek(Us)
                    Us.I = 1
                    Us.Tvar = 9
                    Us.X1 = X0
                    Us.Y1 = Y0 - Rp
                    Us.X2 = X0 - lp
                    Us.Y2 = Y0 - ly
                    Us.R = Rp
                    Us.Xs = X0
                    Us.Ys = Y0
                    ' In this branch lp is the x offset, so Uk = asin(4/5) ≈ 0.9273 and Pl = 4·3/2
                    ' = 6 for the example.
                    Us.Uk = Math.Asin(lp / Rp)
                    Us.Pl = lp * ly / 2
                    Us.ukon = False
                    Us_1 = Us

                    Vynulovat_Pusek(Us)
                    Us.I = 2
                    Us_2 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 3
                    Us_3 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 4
                    Us_4 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 5
                    Us.Tvar = 9
                    ' With Ly1 = Ly2, this start is (X0 - Lx/2, Y0 - fixy), the same crossing
                    ' point where slot 1 ends.
                    Us.X1 = X0 - Lx + rpp
                    Us.Y1 = Y0 + Ly1 - Ly2 - ry
                    Us.X2 = X0 - Lx
                    Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                    Us.R = Rp
                    Us.Xs = X0 - Lx
                    Us.Ys = Y0 + Ly1 - Ly2
                    Us.Uk = Math.Asin(rpp / Rp)
                    Us.Pl = rpp * ry / 2
                    Us.ukon = False
                    Us_5 = Us
                End If

                ' The level lies before the crossing point, so both arcs are cut there. lp and ly
                ' are recomputed with their cut-level meaning. Example: Rp=5, Lx=8, Ly1=1 gives
                ' lp=4 and ly=3, with a segment from X0-3 to X0-5 at Y0-4.
                If Ly1 + fixy < Rp Then
                    lp = Rp - Ly1
                    ly = Math.Sqrt(Rp ^ 2 - lp ^ 2)
                    rpp = Rp - Ly2
                    ry = Math.Sqrt(Rp ^ 2 - rpp ^ 2)

                    Vynulovat_Pusek(Us)
                    Us.I = 1
                    Us.Tvar = 9
                    Us.X1 = X0
                    Us.Y1 = Y0 - Rp
                    Us.X2 = X0 - ly
                    Us.Y2 = Y0 - lp
                    Us.R = Rp
                    Us.Xs = X0
                    Us.Ys = Y0
                    Us.Uk = Math.Asin(ly / Rp)
                    Us.Pl = ly * lp / 2
                    Us.ukon = False
                    Us_1 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 2
                    Us_2 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 3
                    Us.Tvar = 1
                    Us.X1 = X0 - ly
                    Us.Y1 = Y0 - lp
                    Us.X2 = X0 - Lx + ry
                    Us.Y2 = Y0 + Ly1 - Ly2 - rpp
                    Us.Poloha = 2
                    Us_3 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 4
                    Us_4 = Us


                    Vynulovat_Pusek(Us)
                    Us.I = 5
                    Us.Tvar = 9
                    Us.X1 = X0 - Lx + ry
                    Us.Y1 = Y0 + Ly1 - Ly2 - rpp
                    Us.X2 = X0 - Lx
                    Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                    Us.R = Rp
                    Us.Xs = X0 - Lx
                    Us.Ys = Y0 + Ly1 - Ly2
                    Us.Uk = Math.Asin(ry / Rp)
                    Us.Pl = ry * rpp / 2
                    Us.ukon = False
                    Us_5 = Us
                End If
            End If

            ' Within Lx < 2·Rp, Lx - Rp lies in [0, Rp), so hp is real. hp is the half-chord of
            ' circle 2 on the line x = X0 - Rp, which touches circle 1 at its point of smallest x.
            ' Example: Rp=5, Lx=8 gives hp=4.
            If Lx >= Rp Then
                hp = Math.Sqrt(Rp ^ 2 - (Lx - Rp) ^ 2)

                If Ly1 > Ly2 Then
                    ' The second centre is more than hp above Y0 in y. Circle 2 therefore meets x
                    ' = X0 - Rp at y = centre - hp, beyond arc 1's end, so a constant-x segment
                    ' can join them.
                    If Ly1 > Ly2 + hp Then ' hodnoty ok
                        ' The constant-y level is at or beyond that meeting point, so the segment
                        ' reaches circle 2 first and slot 3 stays empty. Example: Rp=5, Lx=8,
                        ' Ly1=10, Ly2=3 gives ry=3 and rpp=4, and the segment runs (X0-5,Y0) to
                        ' (X0-5,Y0+3).
                        If Rp <= Ly2 + hp Then ' hodnoty ok
                            ry = Lx - Rp 'uvzn je na pravé straně!!!!!
                            ' rpp works out equal to hp.
                            rpp = Math.Sqrt(Rp ^ 2 - ry ^ 2)

                            Vynulovat_Pusek(Us)
                            Us.I = 1
                            Us.Tvar = 9
                            Us.X1 = X0
                            Us.Y1 = Y0 - Rp
                            Us.X2 = X0 - Rp
                            Us.Y2 = Y0
                            Us.R = Rp
                            Us.Xs = X0
                            Us.Ys = Y0
                            Us_1 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 2
                            Us.Tvar = 1
                            Us.X1 = X0 - Rp
                            Us.Y1 = Y0
                            Us.X2 = X0 - Rp
                            ' This is the second centre's y minus rpp, the point where circle 2
                            ' crosses x = X0 - Rp.
                            Us.Y2 = Y0 + Ly1 - Ly2 - rpp
                            Us.Poloha = 1
                            Us_2 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 3
                            Us_3 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 4
                            Us_4 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 5
                            Us.Tvar = 9
                            Us.X1 = X0 - Lx + ry
                            Us.Y1 = Y0 + Ly1 - Ly2 - rpp
                            Us.X2 = X0 - Lx
                            Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                            Us.R = Rp
                            Us.Xs = X0 - Lx
                            Us.Ys = Y0 + Ly1 - Ly2
                            Us.Uk = Math.Asin(ry / Rp)
                            Us.Pl = ry * rpp / 2
                            Us.ukon = False
                            Us_5 = Us
                        End If

                        ' The constant-y level is reached before circle 2 crosses the tangent
                        ' line. Example: Rp=5, Lx=9 (hp=3), Ly1=10, Ly2=1 gives rpp=4 and ry=3.
                        ' The path goes up x = X0-5 to Y0+5, then across to X0-6.
                        If Rp > Ly2 + hp Then
                            rpp = Rp - Ly2
                            ry = Math.Sqrt(Rp ^ 2 - rpp ^ 2)

                            Vynulovat_Pusek(Us)
                            Us.I = 1
                            Us.Tvar = 9
                            Us.X1 = X0
                            Us.Y1 = Y0 - Rp
                            Us.X2 = X0 - Rp
                            Us.Y2 = Y0
                            Us.R = Rp
                            Us.Xs = X0
                            Us.Ys = Y0
                            Us_1 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 2
                            Us.Tvar = 1
                            Us.X1 = X0 - Rp
                            Us.Y1 = Y0
                            Us.X2 = X0 - Rp
                            Us.Y2 = Y0 + Ly1 - Rp
                            Us.Poloha = 1
                            Us_2 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 3
                            Us.Tvar = 1
                            Us.X1 = X0 - Rp
                            Us.Y1 = Y0 + Ly1 - Rp
                            Us.X2 = X0 - Lx + ry
                            Us.Y2 = Y0 + Ly1 - Rp
                            Us.Poloha = 2
                            Us_3 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 4
                            Us_4 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 5
                            Us.Tvar = 9
                            Us.X1 = X0 - Lx + ry
                            Us.Y1 = Y0 + Ly1 - Ly2 - rpp
                            Us.X2 = X0 - Lx
                            Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                            Us.R = Rp
                            Us.Xs = X0 - Lx
                            Us.Ys = Y0 + Ly1 - Ly2
                            Us.Uk = Math.Asin(ry / Rp)
                            Us.Pl = ry * rpp / 2
                            Us.ukon = False
                            Us_5 = Us
                        End If
                    End If

                    ' The point (X0-Rp, Y0) lies on or inside circle 2, because its y offset Ly1 -
                    ' Ly2 is at most hp. No constant-x segment is possible from it.
                    If Ly1 <= Ly2 + hp Then
                        ' The arcs meet at a crossing point of the two circles.
                        If Rp <= Ly2 + hp Then
                            ' c is the centre distance and bx is half the common chord. alfa is
                            ' the angle of the centre line from the y direction, and beta is the
                            ' angle at a centre between the centre line and the crossing point.
                            c = Math.Sqrt(Lx ^ 2 + (Ly1 - Ly2) ^ 2)
                            bx = Math.Sqrt(Rp ^ 2 - (c / 2) ^ 2)
                            alfa = Math.Asin(Lx / c)
                            beta = Math.Asin(bx / Rp)

                            ' The round trip through degrees leaves gamar = π - alfa - beta. That
                            ' is the angle from the direction of smallest y on circle 1 to the
                            ' crossing point.
                            a = alfa * 180 / Math.PI
                            b = beta * 180 / Math.PI
                            gama = 180 - a - b
                            gamar = gama * Math.PI / 180

                            ' Example: Rp=5, Lx=8, Ly1=6, Ly2=2 gives c≈8.944, bx≈2.236, a≈63.43
                            ' and b≈26.57, so gama=90, lp=5 and ly=0. The crossing is (X0-5, Y0).
                            lp = Math.Sin(gamar) * Rp
                            ly = Math.Cos(gamar) * Rp
                            ' Deriving ry from lp puts slot 5's start at the same x as slot 1's
                            ' end. In the example ry=3 and rpp=4, giving y = Y0 + 4 - 4 = Y0.
                            ry = Lx - lp
                            rpp = Math.Sqrt(Rp ^ 2 - ry ^ 2)

                            Vynulovat_Pusek(Us)
                            Us.I = 1
                            Us.Tvar = 9
                            Us.X1 = X0
                            Us.Y1 = Y0 - Rp
                            Us.X2 = X0 - lp
                            Us.Y2 = Y0 - ly
                            Us.R = Rp
                            Us.Xs = X0
                            Us.Ys = Y0
                            ' gamar is stored directly here instead of an asin, because it can
                            ' exceed 90 degrees, where ly turns negative.
                            Us.Uk = gamar
                            Us.Pl = lp * ly / 2
                            Us.ukon = False
                            Us_1 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 2
                            Us_2 = Us

                            Vynulovat_Pusek(Us)
                            Us.I = 3
                            Us_3 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 4
                            Us_4 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 5
                            Us.Tvar = 9
                            Us.X1 = X0 - Lx + ry
                            Us.Y1 = Y0 + Ly1 - Ly2 - rpp
                            Us.X2 = X0 - Lx
                            Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                            Us.R = Rp
                            Us.Xs = X0 - Lx
                            Us.Ys = Y0 + Ly1 - Ly2
                            Us.Uk = Math.Asin(ry / Rp)
                            Us.Pl = ry * rpp / 2
                            Us.ukon = False
                            Us_5 = Us
                        End If

                        ' Ly1 <= Ly2 + hp < Rp here, so lp = Rp - Ly1 is positive and both arcs
                        ' are cut at the constant-y level.
                        If Rp > Ly2 + hp Then
                            lp = Rp - Ly1
                            ly = Math.Sqrt(Rp ^ 2 - lp ^ 2)
                            rpp = Rp - Ly2
                            ry = Math.Sqrt(Rp ^ 2 - rpp ^ 2)

                            Vynulovat_Pusek(Us)
                            Us.I = 1
                            Us.Tvar = 9
                            Us.X1 = X0
                            Us.Y1 = Y0 - Rp
                            Us.X2 = X0 - ly
                            Us.Y2 = Y0 - lp
                            Us.R = Rp
                            Us.Xs = X0
                            Us.Ys = Y0
                            Us.Uk = Math.Asin(ly / Rp)
                            Us.Pl = ly * lp / 2
                            Us.ukon = False
                            Us_1 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 2
                            Us_2 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 3
                            Us.Tvar = 1
                            Us.X1 = X0 - ly
                            ' Y0 + Ly1 - Rp is the same value as Y0 - lp.
                            Us.Y1 = Y0 + Ly1 - Rp
                            Us.X2 = X0 - Lx + ry
                            Us.Y2 = Y0 + Ly1 - Rp
                            Us.Poloha = 2
                            Us_3 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 4
                            Us_4 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 5
                            Us.Tvar = 9
                            Us.X1 = X0 - Lx + ry
                            Us.Y1 = Y0 + Ly1 - Ly2 - rpp
                            Us.X2 = X0 - Lx
                            Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                            Us.R = Rp
                            Us.Xs = X0 - Lx
                            Us.Ys = Y0 + Ly1 - Ly2
                            Us.Uk = Math.Asin(ry / Rp)
                            Us.Pl = ry * rpp / 2
                            Us.ukon = False
                            Us_5 = Us
                        End If
                    End If
                End If

                If Ly1 < Ly2 Then
                    ' The second centre lies more than hp below Y0 in y. Circle 1 meets x = X0 -
                    ' Lx + Rp, which touches circle 2 at its point of greatest x, at Y0 - hp,
                    ' beyond the second centre's level.
                    If Ly2 > Ly1 + hp Then
                        ' lp becomes the x distance to that tangent line and ly becomes hp, so arc
                        ' 1 ends on it and slot 4 descends to the second centre. Example: Rp=5,
                        ' Lx=8, Ly1=3, Ly2=10 gives an end at (X0-3, Y0-4).
                        If Rp <= Ly1 + hp Then
                            lp = Lx - Rp
                            ly = Math.Sqrt(Rp ^ 2 - lp ^ 2)

                            Vynulovat_Pusek(Us)
                            Us.I = 1
                            Us.Tvar = 9
                            Us.X1 = X0
                            Us.Y1 = Y0 - Rp
                            Us.X2 = X0 - lp
                            Us.Y2 = Y0 - ly
                            Us.R = Rp
                            Us.Xs = X0
                            Us.Ys = Y0
                            Us.Uk = Math.Asin(lp / Rp)
                            Us.Pl = lp * ly / 2
                            Us.ukon = False
                            Us_1 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 2
                            Us_2 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 3
                            Us_3 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 4
                            Us.Tvar = 1
                            ' X0 - lp equals X0 - Lx + Rp, the tangent line of circle 2.
                            Us.X1 = X0 - lp
                            Us.Y1 = Y0 - ly
                            Us.X2 = X0 - lp
                            Us.Y2 = Y0 + Ly1 - Ly2
                            Us.Poloha = 1
                            Us_4 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 5
                            Us.Tvar = 9
                            Us.X1 = X0 - Lx + Rp
                            Us.Y1 = Y0 + Ly1 - Ly2
                            Us.X2 = X0 - Lx
                            Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                            Us.R = Rp
                            Us.Xs = X0 - Lx
                            Us.Ys = Y0 + Ly1 - Ly2
                            Us_5 = Us
                        End If

                        ' The constant-y level comes before that tangent crossing. Example: Rp=5,
                        ' Lx=9, Ly1=1, Ly2=10 gives arc 1 ending at (X0-3, Y0-4), a segment to
                        ' X0-4, then a descent to Y0-9.
                        If Rp > Ly1 + hp Then
                            lp = Rp - Ly1
                            ly = Math.Sqrt(Rp ^ 2 - lp ^ 2)

                            Vynulovat_Pusek(Us)
                            Us.I = 1
                            Us.Tvar = 9
                            Us.X1 = X0
                            Us.Y1 = Y0 - Rp
                            Us.X2 = X0 - ly
                            Us.Y2 = Y0 - lp
                            Us.R = Rp
                            Us.Xs = X0
                            Us.Ys = Y0
                            Us.Uk = Math.Asin(ly / Rp)
                            Us.Pl = ly * lp / 2
                            Us.ukon = False
                            Us_1 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 2
                            Us_2 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 3
                            Us.Tvar = 1
                            Us.X1 = X0 - ly
                            Us.Y1 = Y0 - lp
                            Us.X2 = X0 - Lx + Rp
                            Us.Y2 = Y0 + Ly1 - Rp
                            Us.Poloha = 2
                            Us_3 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 4
                            Us.Tvar = 1
                            Us.X1 = X0 - Lx + Rp
                            Us.Y1 = Y0 + Ly1 - Rp
                            Us.X2 = X0 - Lx + Rp
                            Us.Y2 = Y0 + Ly1 - Ly2
                            Us.Poloha = 1
                            Us_4 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 5
                            Us.Tvar = 9
                            Us.X1 = X0 - Lx + Rp
                            Us.Y1 = Y0 + Ly1 - Ly2
                            Us.X2 = X0 - Lx
                            Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                            Us.R = Rp
                            Us.Xs = X0 - Lx
                            Us.Ys = Y0 + Ly1 - Ly2
                            Us_5 = Us
                        End If
                    End If

                    ' This mirrors the crossing case with the second centre at smaller y.
                    If Ly2 <= Ly1 + hp Then
                        If Rp <= Ly1 + hp Then
                            c = Math.Sqrt(Lx ^ 2 + (Ly2 - Ly1) ^ 2)
                            bx = Math.Sqrt(Rp ^ 2 - (c / 2) ^ 2)
                            ' alfa here is measured from the x direction using the y offset, so
                            ' gamar = π/2 - alfa - beta.
                            alfa = Math.Asin((Ly2 - Ly1) / c)
                            beta = Math.Asin(bx / Rp)

                            a = alfa * 180 / Math.PI
                            b = beta * 180 / Math.PI
                            gama = 90 - a - b
                            gamar = gama * Math.PI / 180

                            ' Example: Rp=5, Lx=8, Ly1=2, Ly2=6 gives a≈26.57, b≈26.57 and
                            ' gama≈36.87, so lp=3 and ly=4. Then ry=5 and rpp=0, and both arcs
                            ' meet at (X0-3, Y0-4).
                            lp = Math.Sin(gamar) * Rp
                            ly = Math.Cos(gamar) * Rp
                            ry = Lx - lp
                            rpp = Math.Sqrt(Rp ^ 2 - ry ^ 2)

                            Vynulovat_Pusek(Us)
                            Us.I = 1
                            Us.Tvar = 9
                            Us.X1 = X0
                            Us.Y1 = Y0 - Rp
                            Us.X2 = X0 - lp
                            Us.Y2 = Y0 - ly
                            Us.R = Rp
                            Us.Xs = X0
                            Us.Ys = Y0
                            Us.Uk = gamar
                            Us.Pl = lp * ly / 2
                            Us.ukon = False
                            Us_1 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 2
                            Us_2 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 3
                            Us_3 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 4
                            Us_4 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 5
                            Us.Tvar = 9
                            Us.X1 = X0 - Lx + ry
                            Us.Y1 = Y0 + Ly1 - Ly2 - rpp
                            Us.X2 = X0 - Lx
                            Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                            Us.R = Rp
                            Us.Xs = X0 - Lx
                            Us.Ys = Y0 + Ly1 - Ly2
                            Us.Uk = Math.Asin(ry / Rp)
                            Us.Pl = ry * rpp / 2
                            Us.ukon = False
                            Us_5 = Us
                        End If

                        ' Here Ly2 <= Ly1 + hp and Rp > Ly1 + hp, so both sides lie below Rp and
                        ' both arcs are cut at Y0 + Ly1 - Rp.
                        If Rp > Ly1 + hp Then
                            lp = Rp - Ly1
                            ly = Math.Sqrt(Rp ^ 2 - lp ^ 2)
                            rpp = Rp - Ly2
                            ry = Math.Sqrt(Rp ^ 2 - rpp ^ 2)

                            Vynulovat_Pusek(Us)
                            Us.I = 1
                            Us.Tvar = 9
                            Us.X1 = X0
                            Us.Y1 = Y0 - Rp
                            Us.X2 = X0 - ly
                            Us.Y2 = Y0 - lp
                            Us.R = Rp
                            Us.Xs = X0
                            Us.Ys = Y0
                            Us.Uk = Math.Asin(ly / Rp)
                            Us.Pl = ly * lp / 2
                            Us.ukon = False
                            Us_1 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 2
                            Us_2 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 3
                            Us.Tvar = 1
                            Us.X1 = X0 - ly
                            ' This is Y0 - lp, the level where both cut points lie.
                            Us.Y1 = Y0 + Ly1 - Rp
                            Us.X2 = X0 - Lx + ry
                            Us.Y2 = Y0 + Ly1 - Rp
                            Us.Poloha = 2
                            Us_3 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 4
                            Us_4 = Us


                            Vynulovat_Pusek(Us)
                            Us.I = 5
                            Us.Tvar = 9
                            Us.X1 = X0 - Lx + ry
                            Us.Y1 = Y0 + Ly1 - Ly2 - rpp
                            Us.X2 = X0 - Lx
                            Us.Y2 = Y0 + Ly1 - Ly2 - Rp
                            Us.R = Rp
                            Us.Xs = X0 - Lx
                            Us.Ys = Y0 + Ly1 - Ly2
                            Us.Uk = Math.Asin(ry / Rp)
                            Us.Pl = ry * rpp / 2
                            Us.ukon = False
                            Us_5 = Us
                        End If
                    End If
                End If
            End If

            ' Too narrow for this calculation with unequal sides, so Predat_vypocet asks for it
            ' to be handed on and no slot is written. Dopredu is True when the first side is higher
            ' and False when the second is. With Ly1 = Ly2 nothing is handed on, Dopredu keeps the
            ' caller's value, and the two arcs from the equal-height block above stand.
            If Lx < Rp Then
                ' In every other path, Predat_vypocet keeps the False set at the start of the
                ' routine.
                Predat_vypocet = (Ly1 <> Ly2)

                If Ly1 > Ly2 Then
                    Dopredu = True
                End If

                If Ly1 < Ly2 Then
                    Dopredu = False
                End If
            End If
        End If

    End Sub
End Module
