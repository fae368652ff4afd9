' Builds five Usek records that trace a U-shaped path from a left top corner (X0, Y0), a width Lx,
' a left depth Ly1, a right depth Ly2 and a radius Rp. The records are, in order, an arc of radius
' Rp around the left corner, a vertical wall piece, a horizontal floor piece, a second wall piece
' and an arc around the right corner at (X0 + Lx, Y0 - Ly1 + Ly2). Walls run Rp inside the side
' lines and the floor runs Rp above the bottom line y = Y0 - Ly1, so each arc ends where it meets
' a wall, the floor or the other arc. Vypocet_U picks one case by comparing Lx with 2 * Rp and Rp
' and the depths with Rp and with each other, then fills only the records that case needs. When Lx
' < Rp and the depths differ, it builds nothing and only sets the two flags.
Option Strict Off
Option Explicit On

Imports System.Math

Module Module3_vypocet_U
    ''' <summary>
    ''' All results leave through ByRef arguments: Us_1 to Us_5 receive the left arc, left wall,
    ''' floor, right wall and right arc, in that order. Tvar 9 marks an arc, with centre Xs/Ys,
    ''' radius R, swept angle Uk and triangle area Pl. Tvar 1 marks a straight piece, with Poloha 1
    ''' where X1 = X2 (vertical) and Poloha 2 where Y1 = Y2 (horizontal). A piece of zero length
    ''' gets only its index I. In the Lx &lt; Rp case with unequal depths, no Us_ argument is
    ''' assigned.
    ''' </summary>
    Public Sub Vypocet_U(ByRef Us_1 As Usek, ByRef Us_2 As Usek, ByRef Us_3 As Usek, ByRef Us_4 As Usek, _
    ByRef Us_5 As Usek, ByVal Rp As Single, ByVal Ly1 As Single, _
    ByVal Lx As Single, ByVal Ly2 As Single, ByVal X0 As Single, ByVal Y0 As Single, _
    ByRef Predat_vypocet As Boolean, ByRef Dopredu As Boolean)

        ' In VB.NET each name in a Dim list takes the type written after it, so Alfa, Beta and
        ' Gama are Double and Cv, Dv, B and D are Single. B and D are the heights of the left and
        ' right arc end points above their centres.
        Dim Alfa, Beta, Gama As Double, Cv, Dv, B, D As Single
        ' Used only where the two arcs meet each other. Uval_predp is the left arc's end direction
        ' in degrees, Podm_1 is the same angle in radians, and Podm_2 is the angle Gama in
        ' degrees.
        Dim Uval_predp, Podm_1, Podm_2 As Double

        ' i is the single working record: each segment is filled in it after a call to
        ' Vynulovat_Pusek and then assigned to its Us_ argument.
        Dim i As Usek
        ' Ver1 and Ver2 are the horizontal distances from the left and right centres to the arc
        ' end points, and Hory is a crossing height worked out per case. Being Single, these
        ' receive the Double results of Sqrt, Sin and Cos narrowed, which Option Strict Off allows
        ' without a cast.
        Dim Ver1, Ver2, Hory As Single

        ' Written False on every call, so only the Lx < Rp branch at the end can leave it True.
        Predat_vypocet = False

        '--------------------------------------------------------------------------------
        If Lx > 2 * Rp Then

            ' With Lx > 2 * Rp, the walls at X0 + Rp and X0 + Lx - Rp stand apart, so the floor
            ' has positive length. This block takes both sides at least Rp deep; a side
            ' equal to Rp leaves its wall piece with zero length.
            If Ly1 >= Rp And Ly2 >= Rp Then

                '1.úsek
                Call Vynulovat_Pusek(i)
                ' Full quarter arc around the left corner (X0, Y0), from the top point (X0, Y0 +
                ' Rp) to (X0 + Rp, Y0), where the left wall begins. Full quarter arcs set no Uk,
                ' Pl or ukon here.
                i.I = 1
                i.Tvar = 9
                i.X1 = X0
                i.Y1 = Y0 + Rp
                i.X2 = X0 + Rp
                i.Y2 = Y0
                i.R = Rp
                i.Xs = X0
                i.Ys = Y0

                Us_1 = i

                'získání pracovní vodorovné tuhé hrány
                '2.úsek
                Call Vynulovat_Pusek(i)
                ' Left wall on the line x = X0 + Rp, running down from the arc end to the floor
                ' line y = Y0 - Ly1 + Rp. Its length is Ly1 - Rp; for example, Rp = 10 and Ly1 =
                ' 25 give a wall from Y0 down to Y0 - 15.
                i.I = 2
                i.Tvar = 1
                i.X1 = X0 + Rp
                i.Y1 = Y0
                i.X2 = X0 + Rp
                i.Y2 = Y0 - Ly1 + Rp
                i.Poloha = 1

                Us_2 = i

                '3.úsek
                Call Vynulovat_Pusek(i)
                ' Floor on the floor line between the two walls; with Lx = 50 and Rp = 10 it runs
                ' from X0 + 10 to X0 + 40.
                i.I = 3
                i.Tvar = 1
                i.X1 = X0 + Rp
                i.Y1 = Y0 - Ly1 + Rp
                i.X2 = X0 + Lx - Rp
                i.Y2 = Y0 - Ly1 + Rp
                i.Poloha = 2

                Us_3 = i

                '4.úsek
                Call Vynulovat_Pusek(i)
                ' Right wall on x = X0 + Lx - Rp, rising from the floor line to the right corner
                ' height Y0 - Ly1 + Ly2, a length of Ly2 - Rp.
                i.I = 4
                i.Tvar = 1
                i.X1 = X0 + Lx - Rp
                i.Y1 = Y0 - Ly1 + Rp
                i.X2 = X0 + Lx - Rp
                i.Y2 = Y0 - Ly1 + Ly2
                i.Poloha = 1

                Us_4 = i

                '5.úsek
                Call Vynulovat_Pusek(i)
                ' Full quarter arc around the right corner, from the top of the right wall to the
                ' point Rp above that corner at (X0 + Lx, Y0 - Ly1 + Ly2 + Rp).
                i.I = 5
                i.Tvar = 9
                i.X1 = X0 + Lx - Rp
                i.Y1 = Y0 - Ly1 + Ly2
                i.X2 = X0 + Lx
                i.Y2 = Y0 - Ly1 + Ly2 + Rp
                i.R = Rp
                i.Xs = X0 + Lx
                i.Ys = Y0 - Ly1 + Ly2

                Us_5 = i
            End If

            ' je li Ly < Rp

            If Ly1 < Rp Or Ly2 < Rp Then

                ' Equal depths below Rp put the floor line y = Y0 - Ly1 + Rp above both corners.
                ' Neither wall exists, and each arc is cut where its circle reaches the floor
                ' line.
                If Ly1 = Ly2 Then

                    ' B = Rp - Ly1 is the floor line's height above the left centre, and Ver1 is
                    ' the horizontal offset at which the circle crosses it. For example, Rp = 10
                    ' and Ly1 = 6 give B = 4 and Ver1 = Sqrt(84), about 9.17. With Ly1 between 0
                    ' and Rp, B lies in (0, Rp] and the root is real.
                    B = Rp - Ly1
                    Ver1 = Sqrt((Rp ^ 2) - (B ^ 2))
                    ' D and Ver2 do the same for the right circle; with equal depths they equal B
                    ' and Ver1.
                    D = Rp - Ly2
                    Ver2 = Sqrt((Rp ^ 2) - (D ^ 2))

                    '1.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 1
                    i.Tvar = 9
                    i.X1 = X0
                    i.Y1 = Y0 + Rp
                    i.X2 = X0 + Ver1
                    i.Y2 = Y0 + B
                    i.R = Rp
                    i.Xs = X0
                    i.Ys = Y0
                    ' Uk is the angle swept from the top point, measured from the vertical through
                    ' the centre, in radians: Asin of the horizontal offset over the radius. With
                    ' Ver1 about 9.17 and Rp = 10, it is about 1.16 rad (66.4°).
                    i.Uk = Asin(Ver1 / Rp)
                    ' Pl is the area of the right triangle with legs Ver1 and B, formed by the
                    ' centre, the arc end and the foot of the end point on the vertical through
                    ' the centre. In the example it is 9.17 * 4 / 2, about 18.3.
                    i.Pl = Ver1 * B / 2
                    ' Every cut arc sets ukon False; full quarter arcs never write it here.
                    i.ukon = False

                    Us_1 = i

                    'získání pracovní vodorovné tuhé hrány
                    '2.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 2

                    Us_2 = i

                    '3.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 3
                    i.Tvar = 1
                    ' The floor joins the two cut arc ends directly. Both ends lie at Y0 + B,
                    ' which equals Y0 - Ly1 + Rp, so Y1 and Y2 agree.
                    i.X1 = X0 + Ver1
                    i.Y1 = Y0 + B
                    i.X2 = X0 + Lx - Ver2
                    i.Y2 = Y0 - Ly1 + Rp
                    i.Poloha = 2

                    Us_3 = i

                    '4.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 4

                    Us_4 = i

                    '5.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 5
                    i.Tvar = 9
                    ' The right arc starts on the floor line at (X0 + Lx - Ver2, Y0 + D) and
                    ' climbs to the point Rp above the right corner. Uk and Pl follow the left
                    ' arc's rules, using Ver2 and D.
                    i.X1 = X0 + Lx - Ver2
                    i.Y1 = Y0 + D
                    i.X2 = X0 + Lx
                    i.Y2 = Y0 - Ly1 + Ly2 + Rp
                    i.R = Rp
                    i.Xs = X0 + Lx
                    i.Ys = Y0 - Ly1 + Ly2
                    i.Uk = Asin(Ver2 / Rp)
                    i.Pl = Ver2 * D / 2
                    i.ukon = False

                    Us_5 = i

                End If

                'ŘEŠENÍ PRO Ly1 > Ly2

                If Ly1 > Ly2 Then

                    'ČÁST PRO Ly1 >= Rp

                    If Ly1 >= Rp Then

                        ' Only the right side is shallower than Rp here, so the left arc and wall
                        ' stay whole and only the right arc is cut at the floor line. D = Rp - Ly2
                        ' is that line's height above the right corner; for example, Rp = 10 and
                        ' Ly2 = 4 give D = 6 and Ver2 = 8.
                        D = Rp - Ly2
                        Ver2 = Sqrt((Rp ^ 2) - (D ^ 2))

                        '1.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 1
                        i.Tvar = 9
                        i.X1 = X0
                        i.Y1 = Y0 + Rp
                        i.X2 = X0 + Rp
                        i.Y2 = Y0
                        i.R = Rp
                        i.Xs = X0
                        i.Ys = Y0

                        Us_1 = i

                        'získání pracovní vodorovné tuhé hrány
                        '2.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 2
                        i.Tvar = 1
                        i.X1 = X0 + Rp
                        i.Y1 = Y0
                        i.X2 = X0 + Rp
                        i.Y2 = Y0 - Ly1 + Rp
                        i.Poloha = 1

                        Us_2 = i

                        '3.úsek
                        Call Vynulovat_Pusek(i)
                        ' The floor runs from the foot of the left wall to the point where the
                        ' right arc meets the floor line, at X0 + Lx - Ver2.
                        i.I = 3
                        i.Tvar = 1
                        i.X1 = X0 + Rp
                        i.Y1 = Y0 - Ly1 + Rp
                        i.X2 = X0 + Lx - Ver2
                        i.Y2 = Y0 - Ly1 + Rp
                        i.Poloha = 2

                        Us_3 = i

                        '4.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 4

                        Us_4 = i

                        '5.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 5
                        i.Tvar = 9
                        i.X1 = X0 + Lx - Ver2
                        ' Y0 - Ly1 + Rp equals Y0 - Ly1 + Ly2 + D, because D = Rp - Ly2, so the
                        ' right arc starts on the floor line.
                        i.Y1 = Y0 - Ly1 + Rp
                        i.X2 = X0 + Lx
                        i.Y2 = Y0 - Ly1 + Ly2 + Rp
                        i.R = Rp
                        i.Xs = X0 + Lx
                        i.Ys = Y0 - Ly1 + Ly2
                        i.Uk = Asin(Ver2 / Rp)
                        i.Pl = Ver2 * D / 2
                        i.ukon = False

                        Us_5 = i

                    End If

                    ' Ly1 < Rp

                    If Ly1 < Rp Then

                        'vypočetl jsem velikosti jednotlivých úseků 
                        '1.úsek
                        B = Rp - Ly1
                        ' Both depths are under Rp and differ, so this is the equal-depth
                        ' construction with separate B and D. For example, Rp = 10, Ly1 = 6 and
                        ' Ly2 = 2 give B = 4, Ver1 about 9.17, D = 8 and Ver2 = 6.
                        Ver1 = Sqrt((Rp ^ 2) - (B ^ 2))
                        D = Rp - Ly2
                        Ver2 = Sqrt((Rp ^ 2) - (D ^ 2))

                        Call Vynulovat_Pusek(i)
                        i.I = 1
                        i.Tvar = 9
                        i.X1 = X0
                        i.Y1 = Y0 + Rp
                        i.X2 = X0 + Ver1
                        i.Y2 = Y0 + B
                        i.R = Rp
                        i.Xs = X0
                        i.Ys = Y0
                        i.Uk = Asin(Ver1 / Rp)
                        i.Pl = Ver1 * B / 2
                        i.ukon = False

                        Us_1 = i

                        'získání pracovní vodorovné tuhé hrány
                        '2.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 2

                        Us_2 = i

                        '3.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 3
                        i.Tvar = 1
                        i.X1 = X0 + Ver1
                        i.Y1 = Y0 + B
                        i.X2 = X0 + Lx - Ver2
                        ' Y0 - Ly1 + Rp equals Y0 + B, so the floor stays level.
                        i.Y2 = Y0 - Ly1 + Rp
                        i.Poloha = 2

                        Us_3 = i

                        '4.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 4

                        Us_4 = i

                        '5.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 5
                        i.Tvar = 9
                        i.X1 = X0 + Lx - Ver2
                        ' Y0 - Ly1 + Ly2 + D reduces to Y0 - Ly1 + Rp, the floor line, whatever
                        ' Ly2 is.
                        i.Y1 = Y0 - Ly1 + Ly2 + D
                        i.X2 = X0 + Lx
                        i.Y2 = Y0 - Ly1 + Ly2 + Rp
                        i.R = Rp
                        i.Xs = X0 + Lx
                        i.Ys = Y0 - Ly1 + Ly2
                        i.Uk = Asin(Ver2 / Rp)
                        i.Pl = Ver2 * D / 2
                        i.ukon = False

                        Us_5 = i

                    End If

                End If

                'ŘEŠENÍ PRO Ly2 > Ly1

                If Ly1 < Ly2 Then

                    'ČÁST PRO Ly2 >= Rp

                    If Ly2 >= Rp Then

                        ' Mirror of the Ly1 > Ly2 branch: the left arc is cut at the floor line,
                        ' while the right wall and right quarter arc stay whole.
                        B = Rp - Ly1
                        Ver1 = Sqrt((Rp ^ 2) - (B ^ 2))

                        '1.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 1
                        i.Tvar = 9
                        i.X1 = X0
                        i.Y1 = Y0 + Rp
                        i.X2 = X0 + Ver1
                        i.Y2 = Y0 + B
                        i.R = Rp
                        i.Xs = X0
                        i.Ys = Y0
                        i.Uk = Asin(Ver1 / Rp)
                        i.Pl = Ver1 * B / 2
                        i.ukon = False

                        Us_1 = i

                        'získání pracovní vodorovné tuhé hrány
                        '2.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 2

                        Us_2 = i

                        '3.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 3
                        i.Tvar = 1
                        i.X1 = X0 + Ver1
                        i.Y1 = Y0 + B
                        ' The floor ends at the foot of the right wall, X0 + Lx - Rp.
                        i.X2 = X0 + Lx - Rp
                        i.Y2 = Y0 - Ly1 + Rp
                        i.Poloha = 2

                        Us_3 = i

                        '4.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 4
                        ' The right wall starts at Y0 + B on the floor line and climbs Ly2 - Rp to
                        ' the right corner height.
                        i.Tvar = 1
                        i.X1 = X0 + Lx - Rp
                        i.Y1 = Y0 + B
                        i.X2 = X0 + Lx - Rp
                        i.Y2 = Y0 - Ly1 + Ly2
                        i.Poloha = 1

                        Us_4 = i

                        '5.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 5
                        i.Tvar = 9
                        ' Full quarter arc from the top of the right wall to the point Rp above
                        ' the right corner.
                        i.X1 = X0 + Lx - Rp
                        i.Y1 = Y0 - Ly1 + Ly2
                        i.X2 = X0 + Lx
                        i.Y2 = Y0 - Ly1 + Ly2 + Rp
                        i.R = Rp
                        i.Xs = X0 + Lx
                        i.Ys = Y0 - Ly1 + Ly2


                        Us_5 = i

                    End If

                    'část pro Ly2 < Rp

                    If Ly2 < Rp Then

                        'vypočetl jsem velikosti jednotlivých úseků 
                        B = Rp - Ly1
                        ' Both depths are below Rp with Ly1 < Ly2, so both arcs are cut. For
                        ' example, Rp = 10, Ly1 = 2 and Ly2 = 6 give B = 8, Ver1 = 6, D = 4 and
                        ' Ver2 about 9.17.
                        Ver1 = Sqrt((Rp ^ 2) - (B ^ 2))
                        D = Rp - Ly2
                        Ver2 = Sqrt((Rp ^ 2) - (D ^ 2))

                        '1.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 1
                        i.Tvar = 9
                        i.X1 = X0
                        i.Y1 = Y0 + Rp
                        i.X2 = X0 + Ver1
                        i.Y2 = Y0 + B
                        i.R = Rp
                        i.Xs = X0
                        i.Ys = Y0
                        i.Uk = Asin(Ver1 / Rp)
                        i.Pl = Ver1 * B / 2
                        i.ukon = False

                        Us_1 = i

                        'získání pracovní vodorovné tuhé hrány
                        '2.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 2

                        Us_2 = i

                        '3.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 3
                        i.Tvar = 1
                        i.X1 = X0 + Ver1
                        i.Y1 = Y0 + B
                        i.X2 = X0 + Lx - Ver2
                        ' Written through D, but equal to Y0 - Ly1 + Rp like every other floor
                        ' end.
                        i.Y2 = Y0 - Ly1 + Ly2 + D
                        i.Poloha = 2

                        Us_3 = i

                        '4.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 4

                        Us_4 = i

                        '5.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 5
                        i.Tvar = 9
                        i.X1 = X0 + Lx - Ver2
                        i.Y1 = Y0 - Ly1 + Ly2 + D
                        i.X2 = X0 + Lx
                        i.Y2 = Y0 - Ly1 + Ly2 + Rp
                        i.R = Rp
                        i.Xs = X0 + Lx
                        i.Ys = Y0 - Ly1 + Ly2
                        i.Uk = Asin(Ver2 / Rp)
                        i.Pl = Ver2 * D / 2
                        i.ukon = False

                        Us_5 = i

                    End If

                End If
                'ukončení podmínky pro Ly < Rp
            End If
            'ukončení podmínky pro Lx>2Rp
        End If

        '----------------------------------------------------------------------------------
        'řešení pro Lx = 2xRp
        If Lx = 2 * Rp Then

            'část kódu je řešení pro Ly1 = Ly2
            If Ly1 = Ly2 Then

                'je-li Ly plochy dosná 
                If Ly1 >= Rp Then

                    '1.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 1
                    i.Tvar = 9
                    i.X1 = X0
                    i.Y1 = Y0 + Rp
                    i.X2 = X0 + Rp
                    i.Y2 = Y0
                    i.R = Rp
                    i.Xs = X0
                    i.Ys = Y0

                    Us_1 = i

                    'získání pracovní vodorovné tuhé hrány
                    '2.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 2

                    Us_2 = i

                    '3.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 3

                    Us_3 = i

                    '4.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 4

                    Us_4 = i

                    '5.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 5
                    i.Tvar = 9
                    ' X0 + Lx - Rp is X0 + Rp here, and with Ly1 = Ly2 the right corner sits at
                    ' Y0, so this arc starts where the left one ends.
                    i.X1 = X0 + Lx - Rp
                    i.Y1 = Y0
                    i.X2 = X0 + Lx
                    i.Y2 = Y0 + Rp
                    i.R = Rp
                    i.Xs = X0 + Lx
                    i.Ys = Y0

                    Us_5 = i

                End If

                'řešení pro Ly1 < Rp

                If Ly1 < Rp Then
                    'vypočetl jsem velikosti jednotlivých úseků 
                    'řešení pro horní úsek
                    B = Rp - Ly1
                    ' Equal depths under Rp: both arcs are cut on the floor line and joined by a
                    ' short floor from X0 + Ver1 to X0 + 2 * Rp - Ver2. With Rp = 10 and Ly1 = 6,
                    ' that floor runs from about X0 + 9.17 to X0 + 10.83.
                    Ver1 = Sqrt((Rp ^ 2) - (B ^ 2))
                    D = Rp - Ly2
                    Ver2 = Sqrt((Rp ^ 2) - (D ^ 2))

                    '1.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 1
                    i.Tvar = 9
                    i.X1 = X0
                    i.Y1 = Y0 + Rp
                    i.X2 = X0 + Ver1
                    i.Y2 = Y0 + B
                    i.R = Rp
                    i.Xs = X0
                    i.Ys = Y0
                    i.Uk = Asin(Ver1 / Rp)
                    i.Pl = Ver1 * B / 2
                    i.ukon = False

                    Us_1 = i

                    'získání pracovní vodorovné tuhé hrány
                    '2.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 2

                    Us_2 = i

                    '3.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 3
                    i.Tvar = 1
                    i.X1 = X0 + Ver1
                    i.Y1 = Y0 + B
                    i.X2 = X0 + Lx - Ver2
                    i.Y2 = Y0 - Ly1 + Rp
                    i.Poloha = 2

                    Us_3 = i

                    '4.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 4

                    Us_4 = i
                    '5.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 5
                    i.Tvar = 9
                    i.X1 = X0 + Lx - Ver2
                    i.Y1 = Y0 + D
                    i.X2 = X0 + Lx
                    i.Y2 = Y0 - Ly1 + Ly2 + Rp
                    i.R = Rp
                    i.Xs = X0 + Lx
                    i.Ys = Y0 - Ly1 + Ly2
                    i.Uk = Asin(Ver2 / Rp)
                    i.Pl = Ver2 * D / 2
                    i.ukon = False

                    Us_5 = i

                End If

            End If

            ' Left side deeper: the right corner sits Ly1 - Ly2 below Y0.
            If Ly1 > Ly2 Then

                'řešení pro Ly2 >= Rp

                If Ly2 >= Rp Then

                    '1.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 1
                    i.Tvar = 9
                    i.X1 = X0
                    i.Y1 = Y0 + Rp
                    i.X2 = X0 + Rp
                    i.Y2 = Y0
                    i.R = Rp
                    i.Xs = X0
                    i.Ys = Y0

                    Us_1 = i

                    '2.úsek
                    Call Vynulovat_Pusek(i)
                    ' X1 and X2 are equal because Lx - Rp = Rp, and the piece drops by Ly1 - Ly2;
                    ' for example, Ly1 = 30 and Ly2 = 18 give a length of 12.
                    i.I = 2
                    i.Tvar = 1
                    i.X1 = X0 + Rp
                    i.Y1 = Y0
                    i.X2 = X0 + Lx - Rp
                    i.Y2 = Y0 - Ly1 + Ly2
                    i.Poloha = 1

                    Us_2 = i

                    '3.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 3

                    Us_3 = i

                    '4.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 4

                    Us_4 = i

                    '5.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 5
                    i.Tvar = 9
                    i.X1 = X0 + Lx - Rp
                    i.Y1 = Y0 - Ly1 + Ly2
                    i.X2 = X0 + Lx
                    i.Y2 = Y0 - Ly1 + Ly2 + Rp
                    i.R = Rp
                    i.Xs = X0 + Lx
                    i.Ys = Y0 - Ly1 + Ly2

                    Us_5 = i

                End If

                'řešení pro Ly2 < Rp

                If Ly2 < Rp Then

                    'řešení pro Ly1 >= Rp


                    If Ly1 >= Rp Then

                        'vypočetl jsem velikosti jednotlivých úseků 
                        'řešení pro horní úsek
                        D = Rp - Ly2
                        ' Same layout as the matching Lx > 2 * Rp branch: the left arc and wall
                        ' are whole and the right arc is cut on the floor line. The floor runs
                        ' from X0 + Rp to X0 + 2 * Rp - Ver2, which stays at or right of X0 + Rp
                        ' because Ver2 <= Rp.
                        Ver2 = Sqrt((Rp ^ 2) - (D ^ 2))


                        '1.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 1
                        i.Tvar = 9
                        i.X1 = X0
                        i.Y1 = Y0 + Rp
                        i.X2 = X0 + Rp
                        i.Y2 = Y0
                        i.R = Rp
                        i.Xs = X0
                        i.Ys = Y0

                        Us_1 = i

                        'získání pracovní vodorovné tuhé hrány
                        '2.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 2
                        i.Tvar = 1
                        i.X1 = X0 + Rp
                        i.Y1 = Y0
                        i.X2 = X0 + Rp
                        i.Y2 = Y0 - Ly1 + Rp
                        i.Poloha = 1

                        Us_2 = i

                        '3.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 3
                        i.Tvar = 1
                        i.X1 = X0 + Rp
                        i.Y1 = Y0 - Ly1 + Rp
                        i.X2 = X0 + Lx - Ver2
                        i.Y2 = Y0 - Ly1 + Rp
                        i.Poloha = 2

                        Us_3 = i

                        '4.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 4

                        Us_4 = i

                        '5.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 5
                        i.Tvar = 9
                        i.X1 = X0 + Lx - Ver2
                        i.Y1 = Y0 - Ly1 + Rp
                        i.X2 = X0 + Lx
                        i.Y2 = Y0 - Ly1 + Ly2 + Rp
                        i.R = Rp
                        i.Xs = X0 + Lx
                        i.Ys = Y0 - Ly1 + Ly2
                        i.Uk = Asin(Ver2 / Rp)
                        i.Pl = Ver2 * D / 2
                        i.ukon = False

                        Us_5 = i

                    End If

                    ' Ly1< Rp

                    If Ly1 < Rp Then

                        'vypočetl jsem velikosti jednotlivých úseků 
                        'řešení pro horní úsek
                        B = Rp - Ly1
                        ' Both depths are below Rp, so both arcs are cut on the floor line, as in
                        ' the wider cases.
                        Ver1 = Sqrt((Rp ^ 2) - (B ^ 2))
                        D = Rp - Ly2
                        Ver2 = Sqrt((Rp ^ 2) - (D ^ 2))

                        '1.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 1
                        i.Tvar = 9
                        i.X1 = X0
                        i.Y1 = Y0 + Rp
                        i.X2 = X0 + Ver1
                        i.Y2 = Y0 + B
                        i.R = Rp
                        i.Xs = X0
                        i.Ys = Y0
                        i.Uk = Asin(Ver1 / Rp)
                        i.Pl = Ver1 * B / 2
                        i.ukon = False

                        Us_1 = i

                        'získání pracovní vodorovné tuhé hrány
                        '2.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 2

                        Us_2 = i

                        '3.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 3
                        i.Tvar = 1
                        i.X1 = X0 + Ver1
                        i.Y1 = Y0 + B
                        i.X2 = X0 + Lx - Ver2
                        i.Y2 = Y0 - Ly1 + Rp
                        i.Poloha = 2

                        Us_3 = i

                        '4.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 4

                        Us_4 = i
                        '5.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 5
                        i.Tvar = 9
                        i.X1 = X0 + Lx - Ver2
                        ' Y0 - Ly1 + Ly2 + D equals Y0 - Ly1 + Rp, the floor line.
                        i.Y1 = Y0 - Ly1 + Ly2 + D
                        i.X2 = X0 + Lx
                        i.Y2 = Y0 - Ly1 + Ly2 + Rp
                        i.R = Rp
                        i.Xs = X0 + Lx
                        i.Ys = Y0 - Ly1 + Ly2
                        i.Uk = Asin(Ver2 / Rp)
                        i.Pl = Ver2 * D / 2
                        i.ukon = False

                        Us_5 = i

                    End If
                End If

            End If

            'řešení pro Ly2 > Ly1

            If Ly1 < Ly2 Then

                'řešení pro Ly1 >= Rp

                If Ly1 >= Rp Then

                    '1.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 1
                    i.Tvar = 9
                    i.X1 = X0
                    i.Y1 = Y0 + Rp
                    i.X2 = X0 + Rp
                    i.Y2 = Y0
                    i.R = Rp
                    i.Xs = X0
                    i.Ys = Y0

                    Us_1 = i

                    '2.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 2

                    Us_2 = i

                    '3.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 3

                    Us_3 = i

                    '4.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 4
                    ' Rising piece on x = X0 + Rp, of length Ly2 - Ly1.
                    i.Tvar = 1
                    i.X1 = X0 + Lx - Rp
                    i.Y1 = Y0
                    i.X2 = X0 + Lx - Rp
                    i.Y2 = Y0 - Ly1 + Ly2
                    i.Poloha = 1

                    Us_4 = i

                    '5.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 5
                    i.Tvar = 9
                    i.X1 = X0 + Lx - Rp
                    i.Y1 = Y0 - Ly1 + Ly2
                    i.X2 = X0 + Lx
                    i.Y2 = Y0 - Ly1 + Ly2 + Rp
                    i.R = Rp
                    i.Xs = X0 + Lx
                    i.Ys = Y0 - Ly1 + Ly2

                    Us_5 = i

                End If

                'řešení pro Ly1 < Rp

                If Ly1 < Rp Then

                    'řešení pro Ly2 >= Rp

                    If Ly2 >= Rp Then

                        ' The left arc is cut on the floor line at Y0 + B. A floor from X0 + Ver1
                        ' to X0 + Rp then meets the right wall, which climbs to the right corner.
                        B = Rp - Ly1
                        Ver1 = Sqrt((Rp ^ 2) - (B ^ 2))

                        '1.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 1
                        i.Tvar = 9
                        i.X1 = X0
                        i.Y1 = Y0 + Rp
                        i.X2 = X0 + Ver1
                        i.Y2 = Y0 + B
                        i.R = Rp
                        i.Xs = X0
                        i.Ys = Y0
                        i.Uk = Asin(Ver1 / Rp)
                        i.Pl = Ver1 * B / 2
                        i.ukon = False

                        Us_1 = i

                        '2.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 2

                        Us_2 = i

                        '3.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 3
                        i.Tvar = 1
                        i.X1 = X0 + Ver1
                        i.Y1 = Y0 + B
                        i.X2 = X0 + Lx - Rp
                        ' Y0 + B is the floor line height, the same value as Y0 - Ly1 + Rp.
                        i.Y2 = Y0 + B
                        i.Poloha = 2

                        Us_3 = i

                        '4.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 4
                        i.Tvar = 1
                        i.X1 = X0 + Lx - Rp
                        i.Y1 = Y0 + B
                        i.X2 = X0 + Lx - Rp
                        i.Y2 = Y0 - Ly1 + Ly2
                        i.Poloha = 1

                        Us_4 = i

                        '5.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 5
                        i.Tvar = 9
                        i.X1 = X0 + Lx - Rp
                        i.Y1 = Y0 - Ly1 + Ly2
                        i.X2 = X0 + Lx
                        i.Y2 = Y0 - Ly1 + Ly2 + Rp
                        i.R = Rp
                        i.Xs = X0 + Lx
                        i.Ys = Y0 - Ly1 + Ly2

                        Us_5 = i

                    End If

                    'řešení pro Ly2 < Rp

                    If Ly2 < Rp Then

                        'vypočetl jsem velikosti jednotlivých úseků 
                        B = Rp - Ly1
                        ' Both depths are below Rp, so both arcs are cut on the floor line and
                        ' joined by the floor between them.
                        Ver1 = Sqrt((Rp ^ 2) - (B ^ 2))
                        D = Rp - Ly2
                        Ver2 = Sqrt((Rp ^ 2) - (D ^ 2))

                        '1.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 1
                        i.Tvar = 9
                        i.X1 = X0
                        i.Y1 = Y0 + Rp
                        i.X2 = X0 + Ver1
                        i.Y2 = Y0 + B
                        i.R = Rp
                        i.Xs = X0
                        i.Ys = Y0
                        i.Uk = Asin(Ver1 / Rp)
                        i.Pl = Ver1 * B / 2
                        i.ukon = False

                        Us_1 = i

                        '2.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 2

                        Us_2 = i

                        '3.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 3
                        i.Tvar = 1
                        i.X1 = X0 + Ver1
                        i.Y1 = Y0 + B
                        i.X2 = X0 + Lx - Ver2
                        i.Y2 = Y0 - Ly1 + Ly2 + D
                        i.Poloha = 2

                        Us_3 = i

                        '4.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 4

                        Us_4 = i

                        '5.úsek
                        Call Vynulovat_Pusek(i)
                        i.I = 5
                        i.Tvar = 9
                        i.X1 = X0 + Lx - Ver2
                        i.Y1 = Y0 - Ly1 + Ly2 + D
                        i.X2 = X0 + Lx
                        i.Y2 = Y0 - Ly1 + Ly2 + Rp
                        i.R = Rp
                        i.Xs = X0 + Lx
                        i.Ys = Y0 - Ly1 + Ly2
                        i.Uk = Asin(Ver2 / Rp)
                        i.Pl = Ver2 * D / 2
                        i.ukon = False

                        Us_5 = i

                    End If
                End If

            End If
        End If

        '---------------------------------------------------------------------

        'Řešení pro Lx < 2*Rp

        If Lx < (2 * Rp) Then

            'ŘEŠENÍ PRO Ly1 = Ly2


            If Ly1 = Ly2 Then
                'křivá čára je ve stření


                Ver1 = Lx / 2
                ' With equal depths both corners sit at Y0, so the two circles cross on the middle
                ' line x = X0 + Lx / 2, at height Hory above Y0. For example, Rp = 10 and Lx = 12
                ' give Ver1 = 6 and Hory = Sqrt(100 - 36) = 8.
                Ver2 = Ver1
                Hory = Sqrt((Rp ^ 2) - ((Lx / 2) ^ 2))


                ' B and D are the crossing point's heights above each centre.
                B = Hory
                D = B

                'podmínka jestli je Ly1+Hory větší Rp

                If Ly1 + Hory >= Rp Then


                    '1.úsek
                    Call Vynulovat_Pusek(i)
                    ' The floor line Y0 - Ly1 + Rp lies at or below the crossing, so only the two
                    ' arcs are filled, each ending at (X0 + Lx / 2, Y0 + Hory). With Rp = 10 and
                    ' Lx = 12, this holds for Ly1 >= 2 and gives Uk = Asin(0.6), about 0.64 rad,
                    ' and Pl = 6 * 8 / 2 = 24.
                    i.I = 1
                    i.Tvar = 9
                    i.X1 = X0
                    i.Y1 = Y0 + Rp
                    i.X2 = X0 + Ver1
                    i.Y2 = Y0 + B
                    i.R = Rp
                    i.Xs = X0
                    i.Ys = Y0
                    i.Uk = Asin(Ver1 / Rp)
                    i.Pl = Ver1 * B / 2
                    i.ukon = False


                    Us_1 = i

                    '2.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 2

                    Us_2 = i

                    '3.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 3

                    Us_3 = i

                    '4.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 4

                    Us_4 = i

                    '5.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 5
                    i.Tvar = 9
                    ' X0 + Lx - Ver2 is the same middle point X0 + Lx / 2, and Y0 + D is its
                    ' height.
                    i.X1 = X0 + Lx - Ver2
                    i.Y1 = Y0 - Ly1 + Ly2 + D
                    i.X2 = X0 + Lx
                    i.Y2 = Y0 - Ly1 + Ly2 + Rp
                    i.R = Rp
                    i.Xs = X0 + Lx
                    i.Ys = Y0 - Ly1 + Ly2
                    i.Uk = Asin(Ver2 / Rp)
                    i.Pl = Ver2 * D / 2
                    i.ukon = False


                    Us_5 = i
                End If

                'podmínka když je Ly1+Hory menší než Rp

                If Ly1 + Hory < Rp Then
                    ' The floor line lies above the crossing, so both arcs are cut on it as in the
                    ' wider cases; Ly1 < Rp holds because Hory >= 0. For example, Rp = 10, Lx = 12
                    ' and Ly1 = 1 give B = 9, Ver1 = Sqrt(19), about 4.36, and a floor from about
                    ' X0 + 4.36 to X0 + 7.64 at Y0 + 9.
                    B = Rp - Ly1
                    Ver1 = Sqrt((Rp ^ 2) - (B ^ 2))
                    D = Rp - Ly2
                    Ver2 = Sqrt((Rp ^ 2) - (D ^ 2))

                    'vypočetl jsem velikosti jednotlivých úseků 
                    'řešení pro horní úsek


                    '1.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 1
                    i.Tvar = 9
                    i.X1 = X0
                    i.Y1 = Y0 + Rp
                    i.X2 = X0 + Ver1
                    i.Y2 = Y0 + B
                    i.R = Rp
                    i.Xs = X0
                    i.Ys = Y0
                    i.Uk = Asin(Ver1 / Rp)
                    i.Pl = Ver1 * B / 2
                    i.ukon = False

                    Us_1 = i

                    'získání pracovní vodorovné tuhé hrány
                    '2.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 2

                    Us_2 = i

                    '3.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 3
                    i.Tvar = 1
                    i.X1 = X0 + Ver1
                    i.Y1 = Y0 + B
                    i.X2 = X0 + Lx - Ver2
                    i.Y2 = Y0 - Ly1 + Ly2 + D
                    i.Poloha = 2

                    Us_3 = i

                    '4.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 4

                    Us_4 = i
                    '5.úsek
                    Call Vynulovat_Pusek(i)
                    i.I = 5
                    i.Tvar = 9
                    i.X1 = X0 + Lx - Ver2
                    i.Y1 = Y0 - Ly1 + Ly2 + D
                    i.X2 = X0 + Lx
                    i.Y2 = Y0 - Ly1 + Ly2 + Rp
                    i.R = Rp
                    i.Xs = X0 + Lx
                    i.Ys = Y0 - Ly1 + Ly2
                    i.Uk = Asin(Ver2 / Rp)
                    i.Pl = Ver2 * D / 2
                    i.ukon = False

                    Us_5 = i
                End If

            End If

            ' Handles widths from Rp up to just below 2 * Rp with unequal depths. Hory is the
            ' height above the lower corner at which that corner's circle crosses the wall line on
            ' the other side, a horizontal distance Lx - Rp away. For example, Rp = 10 and Lx = 16
            ' give Hory = Sqrt(100 - 36) = 8. Equal depths were built above and match neither
            ' inner test.
            If Lx >= Rp Then
                Hory = Sqrt((Rp ^ 2) - ((Lx - Rp) ^ 2))

                'část kódu je řešení pro Ly1>Ly2

                If Ly1 > Ly2 Then

                    'ŘEŠENÍ PRO Rp<=Ly2+Hory

                    If Ly1 > Ly2 + Hory Then

                        ' Ly1 > Ly2 + Hory puts the right circle's crossing of x = X0 + Rp below
                        ' the left arc's end at (X0 + Rp, Y0), so a left wall is needed. Rp <= Ly2
                        ' + Hory keeps that crossing at or above the floor line, so the wall runs
                        ' straight into the right arc with no floor. Example: Rp = 10, Lx = 16,
                        ' Ly1 = 20, Ly2 = 5 give 20 > 13 and 10 <= 13.
                        If Rp <= Ly2 + Hory Then

                            ' Ver2 = Lx - Rp places the right arc's start on the left wall line,
                            ' and D then equals Hory; in the example, Ver2 = 6 and D = 8.
                            Ver2 = (Lx - Rp)
                            D = Sqrt((Rp ^ 2) - (Ver2 ^ 2))

                            '1.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 1
                            i.Tvar = 9
                            i.X1 = X0
                            i.Y1 = Y0 + Rp
                            i.X2 = X0 + Rp
                            i.Y2 = Y0
                            i.R = Rp
                            i.Xs = X0
                            i.Ys = Y0

                            Us_1 = i

                            'získání pracovní vodorovné tuhé hrány
                            '2.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 2
                            ' The wall descends from Y0 to the crossing at Y0 - Ly1 + Ly2 + D. In
                            ' the example that is Y0 - 7, above the floor line at Y0 - 10.
                            i.Tvar = 1
                            i.X1 = X0 + Rp
                            i.Y1 = Y0
                            i.X2 = X0 + Rp
                            i.Y2 = Y0 - Ly1 + Ly2 + D
                            i.Poloha = 1

                            Us_2 = i


                            '3.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 3

                            Us_3 = i

                            '4.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 4

                            Us_4 = i

                            '5.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 5
                            i.Tvar = 9
                            ' X0 + Lx - Ver2 equals X0 + Rp, so the right arc continues from the
                            ' wall's lower end up to (X0 + Lx, Y0 - 5) in the example.
                            i.X1 = X0 + Lx - Ver2
                            i.Y1 = Y0 - Ly1 + Ly2 + D
                            i.X2 = X0 + Lx
                            i.Y2 = Y0 - Ly1 + Ly2 + Rp
                            i.R = Rp
                            i.Xs = X0 + Lx
                            i.Ys = Y0 - Ly1 + Ly2
                            i.Uk = Asin(Ver2 / Rp)
                            i.Pl = Ver2 * D / 2
                            i.ukon = False


                            Us_5 = i
                        End If

                        ' The crossing lies below the floor line, so the full left wall reaches
                        ' the floor and the right arc is cut on the floor line instead. This needs
                        ' Ly2 < Rp, which Hory >= 0 ensures. Example: Rp = 10, Lx = 16, Ly1 = 20,
                        ' Ly2 = 1 give D = 9 and Ver2 = Sqrt(19), about 4.36.
                        If Rp > Ly2 + Hory Then

                            D = Rp - Ly2
                            Ver2 = Sqrt((Rp ^ 2) - (D ^ 2))

                            '1.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 1
                            i.Tvar = 9
                            i.X1 = X0
                            i.Y1 = Y0 + Rp
                            i.X2 = X0 + Rp
                            i.Y2 = Y0
                            i.R = Rp
                            i.Xs = X0
                            i.Ys = Y0

                            Us_1 = i

                            'získání pracovní vodorovné tuhé hrány
                            '2.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 2
                            i.Tvar = 1
                            i.X1 = X0 + Rp
                            i.Y1 = Y0
                            i.X2 = X0 + Rp
                            i.Y2 = Y0 - Ly1 + Rp
                            i.Poloha = 1

                            Us_2 = i


                            '3.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 3
                            i.Tvar = 1
                            i.X1 = X0 + Rp
                            i.Y1 = Y0 - Ly1 + Rp
                            ' D exceeds Hory here, so Ver2 < Lx - Rp and the floor from X0 + Rp to
                            ' X0 + Lx - Ver2 has positive length, about 1.64 in the example.
                            i.X2 = X0 + Lx - Ver2
                            i.Y2 = Y0 - Ly1 + Rp
                            i.Poloha = 2

                            Us_3 = i

                            '4.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 4

                            Us_4 = i

                            '5.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 5
                            i.Tvar = 9
                            i.X1 = X0 + Lx - Ver2
                            i.Y1 = Y0 - Ly1 + Ly2 + D
                            i.X2 = X0 + Lx
                            i.Y2 = Y0 - Ly1 + Ly2 + Rp
                            i.R = Rp
                            i.Xs = X0 + Lx
                            i.Ys = Y0 - Ly1 + Ly2
                            i.Uk = Asin(Ver2 / Rp)
                            i.Pl = Ver2 * D / 2
                            i.ukon = False

                            Us_5 = i

                        End If
                    End If

                    ' Ly1 <= Ly2 + Hory puts the right circle's crossing of the left wall line at
                    ' or above Y0. The two circles therefore meet before the left arc would reach
                    ' a wall, and no left wall exists.
                    If Ly1 <= Ly2 + Hory Then

                        ' In this case each arc ends at the crossing point of the two circles,
                        ' worked out below from the triangle formed by the centres and that point.
                        If Rp <= Ly2 + Hory Then
                            ' Cv is the distance between the centres, which lie Lx apart
                            ' horizontally and Ly1 - Ly2 apart vertically. Dv is the distance from
                            ' the midpoint of that line to the crossing, from the isosceles
                            ' triangle with sides Rp, Rp and Cv. Example: Rp = 10, Lx = 16, Ly1 =
                            ' 10, Ly2 = 5 give Cv = Sqrt(281), about 16.76, and Dv = Sqrt(29.75),
                            ' about 5.45.
                            Cv = Sqrt((Lx ^ 2) + ((Ly1 - Ly2) ^ 2))
                            Dv = Sqrt((Rp ^ 2) - ((Cv / 2) ^ 2))
                            ' Alfa is the angle between the vertical and the centre line, which
                            ' runs down to the right. Gama is the triangle's base angle at the
                            ' left centre. In the example, Alfa is about 72.65° and Gama about
                            ' 33.05°.
                            Alfa = Asin(Lx / Cv)
                            Gama = Asin(Dv / Rp)

                            ' Beta and Podm_2 hold these two angles in degrees. The centre line
                            ' points 180 - Beta degrees from straight up, and the upper crossing
                            ' lies Gama nearer to up, so its direction is 180 - Beta - Podm_2.
                            ' That is about 74.30° in the example, converted back to radians in
                            ' Podm_1.
                            Beta = Alfa * 180 / PI
                            Podm_2 = Gama * 180 / PI
                            Uval_predp = 180 - Beta - Podm_2
                            Podm_1 = Uval_predp * PI / 180

                            ' Ver1 and B are the crossing's offsets from the left centre, about
                            ' 9.63 and 2.71 in the example.
                            Ver1 = Sin(Podm_1) * Rp
                            B = Cos(Podm_1) * Rp

                            ' Ver2 is the rest of the width, about 6.37. D is the right circle's
                            ' height at that offset, about 7.71, which above the right centre at
                            ' Y0 - 5 gives Y0 + 2.71, the same point.
                            Ver2 = Lx - Ver1
                            D = Sqrt((Rp ^ 2) - (Ver2 ^ 2))


                            '1.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 1
                            i.Tvar = 9
                            i.X1 = X0
                            i.Y1 = Y0 + Rp
                            i.X2 = X0 + Ver1
                            i.Y2 = Y0 + B
                            i.R = Rp
                            i.Xs = X0
                            i.Ys = Y0
                            ' Uk takes Podm_1 itself in radians, about 1.30 in the example.
                            i.Uk = Podm_1
                            i.Pl = Ver1 * B / 2
                            i.ukon = False

                            Us_1 = i

                            '2.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 2

                            Us_2 = i

                            '3.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 3

                            Us_3 = i

                            '4.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 4

                            Us_4 = i

                            '5.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 5
                            i.Tvar = 9
                            ' In the example, the right arc starts at about (X0 + 9.63, Y0 +
                            ' 2.71), the left arc's end, and rises to (X0 + 16, Y0 + 5).
                            i.X1 = X0 + Lx - Ver2
                            i.Y1 = Y0 - Ly1 + Ly2 + D
                            i.X2 = X0 + Lx
                            i.Y2 = Y0 - Ly1 + Ly2 + Rp
                            i.R = Rp
                            i.Xs = X0 + Lx
                            i.Ys = Y0 - Ly1 + Ly2
                            i.Uk = Asin(Ver2 / Rp)
                            i.Pl = Ver2 * D / 2
                            i.ukon = False

                            Us_5 = i
                        End If

                        If Rp > Ly2 + Hory Then

                            ' The floor line lies above where the circles would meet, so both arcs
                            ' are cut on it and joined by a floor. Both depths are below Rp here,
                            ' since Ly2 < Ly1 <= Ly2 + Hory < Rp, so both roots are real.
                            B = Rp - Ly1
                            Ver1 = Sqrt((Rp ^ 2) - (B ^ 2))
                            D = Rp - Ly2
                            Ver2 = Sqrt((Rp ^ 2) - (D ^ 2))

                            '1.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 1
                            i.Tvar = 9
                            i.X1 = X0
                            i.Y1 = Y0 + Rp
                            i.X2 = X0 + Ver1
                            i.Y2 = Y0 + B
                            i.R = Rp
                            i.Xs = X0
                            i.Ys = Y0
                            i.Uk = Asin(Ver1 / Rp)
                            i.Pl = Ver1 * B / 2
                            i.ukon = False

                            Us_1 = i

                            'získání pracovní vodorovné tuhé hrány
                            '2.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 2

                            Us_2 = i

                            '3.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 3
                            i.Tvar = 1
                            i.X1 = X0 + Ver1
                            ' Y0 - Ly1 + Rp equals Y0 + B, so the floor stays level.
                            i.Y1 = Y0 - Ly1 + Rp
                            i.X2 = X0 + Lx - Ver2
                            i.Y2 = Y0 - Ly1 + Rp
                            i.Poloha = 2

                            Us_3 = i

                            '4.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 4

                            Us_4 = i

                            '5.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 5
                            i.Tvar = 9
                            i.X1 = X0 + Lx - Ver2
                            i.Y1 = Y0 - Ly1 + Ly2 + D
                            i.X2 = X0 + Lx
                            i.Y2 = Y0 - Ly1 + Ly2 + Rp
                            i.R = Rp
                            i.Xs = X0 + Lx
                            i.Ys = Y0 - Ly1 + Ly2
                            i.Uk = Asin(Ver2 / Rp)
                            i.Pl = Ver2 * D / 2
                            i.ukon = False

                            Us_5 = i
                        End If
                    End If
                    'ukončení podmínek pro Ly1>Ly2
                End If

                'ŘEŠENÍ PRO Ly2 > Ly1

                If Ly1 < Ly2 Then

                    ' Mirror of the Ly1 > Ly2 cases, with the left corner the lower one. Ly2 > Ly1
                    ' + Hory puts the left circle's crossing of the right wall line x = X0 + Lx -
                    ' Rp below the right arc's start, so a right wall is needed.
                    If Ly2 > Ly1 + Hory Then
                        '--------------------------

                        'ŘEŠENÍ PRO Rp<=Ly1+Hory

                        If Rp <= Ly1 + Hory Then

                            ' The crossing lies at or above the floor line, so the left arc runs
                            ' straight into the right wall. Ver1 = Lx - Rp and B = Hory; with Rp =
                            ' 10, Lx = 16, Ly1 = 5 and Ly2 = 20, the left arc ends at (X0 + 6, Y0
                            ' + 8).
                            Ver1 = Lx - Rp
                            B = Sqrt((Rp ^ 2) - (Ver1 ^ 2))

                            '1.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 1
                            i.Tvar = 9
                            i.X1 = X0
                            i.Y1 = Y0 + Rp
                            i.X2 = X0 + Ver1
                            i.Y2 = Y0 + B
                            i.R = Rp
                            i.Xs = X0
                            i.Ys = Y0
                            i.Uk = Asin(Ver1 / Rp)
                            i.Pl = Ver1 * B / 2
                            i.ukon = False

                            Us_1 = i

                            '2.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 2

                            Us_2 = i

                            '3.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 3

                            Us_3 = i

                            '4.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 4
                            ' The right wall on x = X0 + Ver1, which equals X0 + Lx - Rp, climbs
                            ' from the crossing at Y0 + B to the right corner height; in the
                            ' example, from Y0 + 8 to Y0 + 15.
                            i.Tvar = 1
                            i.X1 = X0 + Ver1
                            i.Y1 = Y0 + B
                            i.X2 = X0 + Ver1
                            i.Y2 = Y0 - Ly1 + Ly2
                            i.Poloha = 1

                            Us_4 = i

                            '5.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 5
                            i.Tvar = 9
                            ' Full quarter arc from the top of the right wall to the point Rp
                            ' above the right corner.
                            i.X1 = X0 + Lx - Rp
                            i.Y1 = Y0 - Ly1 + Ly2
                            i.X2 = X0 + Lx
                            i.Y2 = Y0 - Ly1 + Ly2 + Rp
                            i.R = Rp
                            i.Xs = X0 + Lx
                            i.Ys = Y0 - Ly1 + Ly2

                            Us_5 = i

                        End If

                        If Rp > Ly1 + Hory Then

                            ' The crossing lies below the floor line, so the left arc is cut on
                            ' it, the floor reaches the right wall foot at X0 + Lx - Rp, and the
                            ' full wall and quarter arc follow. Ly1 < Rp holds because Hory >= 0.
                            B = Rp - Ly1
                            Ver1 = Sqrt((Rp ^ 2) - (B ^ 2))

                            '1.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 1
                            i.Tvar = 9
                            i.X1 = X0
                            i.Y1 = Y0 + Rp
                            i.X2 = X0 + Ver1
                            i.Y2 = Y0 + B
                            i.R = Rp
                            i.Xs = X0
                            i.Ys = Y0
                            i.Uk = Asin(Ver1 / Rp)
                            i.Pl = Ver1 * B / 2
                            i.ukon = False

                            Us_1 = i

                            'získání pracovní vodorovné tuhé hrány
                            '2.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 2

                            Us_2 = i

                            '3.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 3
                            i.Tvar = 1
                            i.X1 = X0 + Ver1
                            i.Y1 = Y0 + B
                            ' B exceeds Hory here, so Ver1 < Lx - Rp and the floor has positive
                            ' length.
                            i.X2 = X0 + Lx - Rp
                            i.Y2 = Y0 - Ly1 + Rp
                            i.Poloha = 2

                            Us_3 = i

                            '4.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 4
                            i.Tvar = 1
                            ' The wall starts on the floor line Y0 - Ly1 + Rp and climbs Ly2 - Rp
                            ' to the right corner.
                            i.X1 = X0 + Lx - Rp
                            i.Y1 = Y0 - Ly1 + Rp
                            i.X2 = X0 + Lx - Rp
                            i.Y2 = Y0 - Ly1 + Ly2
                            i.Poloha = 1

                            Us_4 = i

                            '5.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 5
                            i.Tvar = 9
                            i.X1 = X0 + Lx - Rp
                            i.Y1 = Y0 - Ly1 + Ly2
                            i.X2 = X0 + Lx
                            i.Y2 = Y0 - Ly1 + Ly2 + Rp
                            i.R = Rp
                            i.Xs = X0 + Lx
                            i.Ys = Y0 - Ly1 + Ly2

                            Us_5 = i

                        End If

                    End If

                    ' Ly2 <= Ly1 + Hory: the left circle reaches the right wall line at or above
                    ' the right arc's start, so no right wall exists.
                    If Ly2 <= Ly1 + Hory Then

                        'ŘEŠENÍ PRO Rp<=Ly1+Hory

                        If Rp <= Ly1 + Hory Then

                            ' Same triangle as in the Ly1 > Ly2 case, but Alfa is now the centre
                            ' line's angle above the horizontal, because the right centre is
                            ' higher. Example: Rp = 10, Lx = 16, Ly1 = 5, Ly2 = 10 give Cv about
                            ' 16.76, Dv about 5.45, Alfa about 17.35° and Gama about 33.05°.
                            Cv = Sqrt((Lx ^ 2) + ((Ly2 - Ly1) ^ 2))
                            Dv = Sqrt((Rp ^ 2) - ((Cv / 2) ^ 2))

                            Alfa = Asin((Ly2 - Ly1) / Cv)
                            Gama = Asin(Dv / Rp)

                            Beta = Alfa * 180 / PI
                            Podm_2 = Gama * 180 / PI
                            ' The centre line points 90 - Beta degrees from straight up, and the
                            ' upper crossing lies Gama nearer to up, hence 90 - Beta - Podm_2.
                            ' That is about 39.60° in the example.
                            Uval_predp = 90 - Beta - Podm_2
                            Podm_1 = Uval_predp * PI / 180

                            ' The crossing lies about 6.37 right of and 7.71 above the left
                            ' centre. Ver2 = 16 - 6.37, about 9.63, and D, about 2.71, reach the
                            ' same point from the right centre at Y0 + 5.
                            Ver1 = Sin(Podm_1) * Rp
                            B = Cos(Podm_1) * Rp

                            Ver2 = Lx - Ver1
                            D = Sqrt((Rp ^ 2) - (Ver2 ^ 2))

                            '1.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 1
                            i.Tvar = 9
                            i.X1 = X0
                            i.Y1 = Y0 + Rp
                            i.X2 = X0 + Ver1
                            i.Y2 = Y0 + B
                            i.R = Rp
                            i.Xs = X0
                            i.Ys = Y0
                            ' Uk takes Podm_1 in radians, about 0.69 in the example.
                            i.Uk = Podm_1
                            i.Pl = Ver1 * B / 2
                            i.ukon = False

                            Us_1 = i

                            '2.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 2

                            Us_2 = i

                            '3.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 3

                            Us_3 = i

                            '4.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 4

                            Us_4 = i

                            '5.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 5
                            i.Tvar = 9
                            ' The right arc starts at the crossing, about (X0 + 6.37, Y0 + 7.71)
                            ' in the example, and rises to (X0 + 16, Y0 + 15).
                            i.X1 = X0 + Lx - Ver2
                            i.Y1 = Y0 - Ly1 + Ly2 + D
                            i.X2 = X0 + Lx
                            i.Y2 = Y0 - Ly1 + Ly2 + Rp
                            i.R = Rp
                            i.Xs = X0 + Lx
                            i.Ys = Y0 - Ly1 + Ly2
                            i.Uk = Asin(Ver2 / Rp)
                            i.Pl = Ver2 * D / 2
                            i.ukon = False

                            Us_5 = i

                        End If

                        If Rp > Ly1 + Hory Then

                            ' The floor line lies above where the circles would meet, so both arcs
                            ' are cut on it. Both depths are below Rp, since Ly1 < Ly2 <= Ly1 +
                            ' Hory < Rp, so both roots are real.
                            B = Rp - Ly1
                            Ver1 = Sqrt((Rp ^ 2) - (B ^ 2))
                            D = Rp - Ly2
                            Ver2 = Sqrt((Rp ^ 2) - (D ^ 2))

                            '1.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 1
                            i.Tvar = 9
                            i.X1 = X0
                            i.Y1 = Y0 + Rp
                            i.X2 = X0 + Ver1
                            i.Y2 = Y0 + B
                            i.R = Rp
                            i.Xs = X0
                            i.Ys = Y0
                            i.Uk = Asin(Ver1 / Rp)
                            i.Pl = Ver1 * B / 2
                            i.ukon = False

                            Us_1 = i

                            'získání pracovní vodorovné tuhé hrány
                            '2.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 2

                            Us_2 = i

                            '3.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 3
                            i.Tvar = 1
                            i.X1 = X0 + Ver1
                            ' Y0 - Ly1 + Rp equals Y0 + B, so this floor is level between the two
                            ' cut arc ends.
                            i.Y1 = Y0 - Ly1 + Rp
                            i.X2 = X0 + Lx - Ver2
                            i.Y2 = Y0 - Ly1 + Rp
                            i.Poloha = 2

                            Us_3 = i

                            '4.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 4

                            Us_4 = i

                            '5.úsek
                            Call Vynulovat_Pusek(i)
                            i.I = 5
                            i.Tvar = 9
                            i.X1 = X0 + Lx - Ver2
                            i.Y1 = Y0 - Ly1 + Ly2 + D
                            i.X2 = X0 + Lx
                            i.Y2 = Y0 - Ly1 + Ly2 + Rp
                            i.R = Rp
                            i.Xs = X0 + Lx
                            i.Ys = Y0 - Ly1 + Ly2
                            i.Uk = Asin(Ver2 / Rp)
                            i.Pl = Ver2 * D / 2
                            i.ukon = False

                            Us_5 = i
                        End If
                    End If
                End If
            End If

            'ŘEŠENÍ PRO ÚSEK LX<RP

            If Lx < Rp Then
                ' Widths under Rp with unequal depths build no segments, and this is the only case
                ' in which Predat_vypocet ends True. Equal depths under Rp were already built by
                ' the Ly1 = Ly2 block above and leave it False.
                Predat_vypocet = (Ly1 <> Ly2)

                If Ly1 > Ly2 Then

                    ' True when the left depth Ly1 is the larger one.
                    Dopredu = True
                End If
                If Ly1 < Ly2 Then
                    ' False when the right side is deeper. Dopredu is written nowhere else, so
                    ' with equal depths or wider shapes it keeps the caller's value.
                    Dopredu = False
                End If
            End If
        End If

    End Sub

End Module
