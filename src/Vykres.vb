''' <summary>
''' Form that draws a floor plan and two sets of region outlines onto its own surface, all through
''' one shared plan-to-pixel transform. On load it takes a Graphics object for the form and works
''' out a scale and offset from the extents of OblastN, so that OblastN fills a 1200 by 850 pixel
''' area. B_X, B_Y and Ro then turn plan coordinates into pixels, with Y pointing up on screen. One
''' button draws the blue plan outline chosen by Pudorys.TypP from its Px parameters, two more draw
''' the red OblastP and the green OblastN segments and arcs, and the last closes the form.
''' </summary>
Public Class Vykres
    Dim Grafika As System.Drawing.Graphics
    Dim ObrysP As New Pen(System.Drawing.Color.Red)
    Dim ObrysB As New Pen(System.Drawing.Color.Blue)
    Dim ObrysN As New Pen(System.Drawing.Color.DarkGreen)
    ''' <summary>
    ''' Maps a plan X to a pixel column: scaled by Meritko, shifted by Pc_X so the lowest X extent
    ''' lands at column 0, then moved 5 pixels in as a margin. CInt rounds to the nearest pixel.
    ''' </summary>
    Public Function B_X(ByVal X As Single) As Integer
        B_X = CInt(Pc_X + X * Meritko) + 5
    End Function
    ''' <summary>
    ''' Maps a plan Y to a pixel row. Subtracting from Pc_Y flips the axis so larger Y sits higher
    ''' on screen, and 30 pixels leave a top margin. With Meritko 100 and Pc_Y 300, Y = 3 gives row
    ''' 30 and Y = -1 gives row 430.
    ''' </summary>
    Public Function B_Y(ByVal Y As Single) As Integer
        B_Y = CInt(Pc_Y - Y * Meritko) + 30
    End Function
    ''' <summary>
    ''' Scales a radius or length to pixels with no offset; the Single result is rounded when
    ''' converted to Integer.
    ''' </summary>
    Public Function Ro(ByVal R As Single) As Integer
        Ro = R * Meritko
    End Function
    ''' <summary>
    ''' Half of the scaled length, rounded to Integer.
    ''' </summary>
    Public Function Ro_2(ByVal R As Single) As Integer
        Ro_2 = R * Meritko / 2
    End Function
    ''' <summary>
    ''' Pixels per plan unit, read by every drawing method and set only by Vypocet_Meritka.
    ''' </summary>
    Dim Meritko As Single
    ''' <summary>
    ''' Pixel position of the plan origin before the margins that B_X and B_Y add.
    ''' </summary>
    Dim Pc_X, Pc_Y As Single
    ''' <summary>
    ''' Extents of the OblastN end points. They start at zero, so the origin always lies inside the
    ''' box.
    ''' </summary>
    Dim Sup_X, Inf_X, Sup_Y, Inf_Y As Single
    ''' <summary>
    ''' Fits the OblastN extents into a 1200 by 850 pixel area and places the origin so the whole
    ''' box is visible. It must run before any drawing, because B_X and B_Y read Meritko, Pc_X and
    ''' Pc_Y.
    ''' </summary>
    Public Sub Vypocet_Meritka()
        Sup_X = 0
        Sup_Y = 0
        Inf_X = 0
        Inf_Y = 0
        If N_o > 0 Then
            Dim i As Integer
            ' Only the end points X1, Y1, X2 and Y2 of each region are scanned; entries are
            ' indexed from 1 to N_o.
            For i = 1 To N_o
                If OblastN(i).X1 > Sup_X Then
                    Sup_X = OblastN(i).X1
                End If
                If OblastN(i).X2 > Sup_X Then
                    Sup_X = OblastN(i).X2
                End If
                If OblastN(i).Y1 > Sup_Y Then
                    Sup_Y = OblastN(i).Y1
                End If
                If OblastN(i).Y2 > Sup_Y Then
                    Sup_Y = OblastN(i).Y2
                End If
                If OblastN(i).X1 < Inf_X Then
                    Inf_X = OblastN(i).X1
                End If
                If OblastN(i).X2 < Inf_X Then
                    Inf_X = OblastN(i).X2
                End If
                If OblastN(i).Y1 < Inf_Y Then
                    Inf_Y = OblastN(i).Y1
                End If
                If OblastN(i).Y2 < Inf_Y Then
                    Inf_Y = OblastN(i).Y2
                End If
            Next
            Dim Mx, My As Single
            ' Sup is never below 0 and Inf never above 0, so the sum of their magnitudes is the
            ' box width. Example: X from -2 to 10 and Y from -1 to 3 give Mx = 100 and My = 212.5.
            Mx = 1200 / (Math.Abs(Sup_X) + Math.Abs(Inf_X))
            My = 850 / (Math.Abs(Sup_Y) + Math.Abs(Inf_Y))
            ' The smaller factor wins, so the plan fits in both directions and keeps its aspect
            ' ratio. In the example, Meritko is 100.
            Meritko = Mx
            If My < Meritko Then
                Meritko = My
            End If
            ' Pc_X moves the lowest X to column 0 and Pc_Y moves the highest Y to row 0. In the
            ' example, Pc_X = 200 and Pc_Y = 300, so (-2, -1) lands at pixel (5, 430) and (10, 3)
            ' at (1205, 30).
            Pc_X = Math.Abs(Meritko * Inf_X)
            Pc_Y = (Meritko * Sup_Y)
        Else
            ' With no regions, the scale is 1 pixel per unit and Pc_X and Pc_Y keep their previous
            ' values.
            Meritko = 1
        End If
    End Sub
    ''' <summary>
    ''' Draws a rectangle a long on X starting at 0 and b wide, centred on the X axis from -b/2 to
    ''' b/2.
    ''' </summary>
    Public Sub Vykr_ctru()
        Dim a, b As Single
        a = Pudorys.Px01
        b = Pudorys.Px02
        Grafika.DrawLine(ObrysB, B_X(0), B_Y(-b / 2), B_X(0), B_Y((b / 2)))
        Grafika.DrawLine(ObrysB, B_X(0), B_Y((b / 2)), B_X(a), B_Y((b / 2)))
        Grafika.DrawLine(ObrysB, B_X(a), B_Y(b / 2), B_X(a), B_Y(-b / 2))
        Grafika.DrawLine(ObrysB, B_X(a), B_Y(-b / 2), B_X(0), B_Y(-b / 2))
    End Sub
    Public Sub Vykr_L()
        Dim a, b, c, d, e As Single
        a = Pudorys.Px01
        b = Pudorys.Px02
        c = Pudorys.Px03
        d = Pudorys.Px04
        ' e is the drop from the top edge b, so b - e below equals c and the inner corner sits at
        ' (d, c).
        e = b - c
        ' A trial plan is drawn where its outlines lie: 1 upside down (x -> -x, y -> -y), 2
        ' mirrored (x -> a - x), 3 mirrored upside down (x -> x - a, y -> -y).
        Dim Sx, Ox, Sy As Single
        ' The defaults keep the plan as given. Only Zkusebni_Typ values 1 to 3 change it; any
        ' other value leaves it untransformed.
        Sx = 1 : Ox = 0 : Sy = 1
        If Pudorys.Zkusebni = True Then
            Select Case Pudorys.Zkusebni_Typ
                Case 1 : Sx = -1 : Sy = -1
                Case 2 : Sx = -1 : Ox = a
                Case 3 : Ox = -a : Sy = -1
            End Select
        End If
        ' The lambdas apply the chosen flip before B_X and B_Y, so each corner below is written
        ' once for all four orientations. With a = 10 and type 2, X = 0 maps to B_X(10) and X = 10
        ' maps to B_X(0).
        Dim L_X = Function(X As Single) B_X(Ox + Sx * X)
        Dim L_Y = Function(Y As Single) B_Y(Sy * Y)
        ' The outline runs through (0,0), (0,b), (d,b), (d,c), (a,c), (a,0) and back: a
        ' full-height leg d wide, and a lower part c high reaching out to a.
        Grafika.DrawLine(ObrysB, L_X(0), L_Y(0), L_X(0), L_Y(b))
        Grafika.DrawLine(ObrysB, L_X(0), L_Y(b), L_X(d), L_Y(b))
        Grafika.DrawLine(ObrysB, L_X(d), L_Y(b), L_X(d), L_Y(b - e))
        Grafika.DrawLine(ObrysB, L_X(d), L_Y(b - e), L_X(a), L_Y(c))
        Grafika.DrawLine(ObrysB, L_X(a), L_Y(c), L_X(a), L_Y(0))
        Grafika.DrawLine(ObrysB, L_X(a), L_Y(0), L_X(0), L_Y(0))
    End Sub
    ''' <summary>
    ''' Draws a closed outline lying below the X axis. It has a top edge from 0 to a, a right part f
    ''' deep and d wide ending at a, a step at depth e reaching back to b, and a left part g deep
    ''' running from 0 to b.
    ''' </summary>
    Public Sub Vykr_T()
        Dim a, b, d, e, f, g As Single
        a = Pudorys.Px01
        b = Pudorys.Px02
        d = Pudorys.Px04
        e = Pudorys.Px05
        f = Pudorys.Px06
        g = Pudorys.Px07
        Grafika.DrawLine(ObrysB, B_X(0), B_Y(0), B_X(a), B_Y(0))
        Grafika.DrawLine(ObrysB, B_X(a), B_Y(0), B_X(a), B_Y(-f))
        Grafika.DrawLine(ObrysB, B_X(a), B_Y(-f), B_X(a - d), B_Y(-f))
        Grafika.DrawLine(ObrysB, B_X(a - d), B_Y(-f), B_X(a - d), B_Y(-e))
        Grafika.DrawLine(ObrysB, B_X(a - d), B_Y(-e), B_X(b), B_Y(-e))
        Grafika.DrawLine(ObrysB, B_X(b), B_Y(-e), B_X(b), B_Y(-g))
        Grafika.DrawLine(ObrysB, B_X(b), B_Y(-g), B_X(0), B_Y(-g))
        Grafika.DrawLine(ObrysB, B_X(0), B_Y(-g), B_X(0), B_Y(0))
    End Sub
    ''' <summary>
    ''' Draws a U open upward. The left arm is f wide and c tall, the right arm is e wide and b
    ''' tall, and the base joins them up to height d between x = f and x = a - e.
    ''' </summary>
    Public Sub Vykr_U()
        Dim a, b, c, d, e, f As Single
        a = Pudorys.Px01
        b = Pudorys.Px02
        c = Pudorys.Px03
        d = Pudorys.Px04
        e = Pudorys.Px05
        f = Pudorys.Px06
        Grafika.DrawLine(ObrysB, B_X(0), B_Y(0), B_X(0), B_Y(c))
        Grafika.DrawLine(ObrysB, B_X(0), B_Y(c), B_X(f), B_Y(c))
        Grafika.DrawLine(ObrysB, B_X(f), B_Y(c), B_X(f), B_Y(d))
        Grafika.DrawLine(ObrysB, B_X(f), B_Y(d), B_X(a - e), B_Y(d))
        Grafika.DrawLine(ObrysB, B_X(a - e), B_Y(d), B_X(a - e), B_Y(b))
        Grafika.DrawLine(ObrysB, B_X(a - e), B_Y(b), B_X(a), B_Y(b))
        Grafika.DrawLine(ObrysB, B_X(a), B_Y(b), B_X(a), B_Y(0))
        Grafika.DrawLine(ObrysB, B_X(a), B_Y(0), B_X(0), B_Y(0))

    End Sub
    ''' <summary>
    ''' Draws a band g wide, centred on the X axis from x = 0 to a. A tab h high rises from its
    ''' upper edge between x = i and i + j, and a tab f deep hangs below it between x = b and a - d.
    ''' </summary>
    Public Sub Vykr_K()
        Dim a, b, d, f, g, h, i, j As Single
        a = Pudorys.Px01
        b = Pudorys.Px02
        d = Pudorys.Px04
        f = Pudorys.Px06
        g = Pudorys.Px07
        h = Pudorys.Px08
        i = Pudorys.Px09
        j = Pudorys.Px10
        Grafika.DrawLine(ObrysB, B_X(0), B_Y(-g / 2), B_X(0), B_Y(g / 2))
        Grafika.DrawLine(ObrysB, B_X(0), B_Y(g / 2), B_X(i), B_Y(g / 2))
        Grafika.DrawLine(ObrysB, B_X(i), B_Y(g / 2), B_X(i), B_Y((g / 2) + h))
        Grafika.DrawLine(ObrysB, B_X(i), B_Y((g / 2) + h), B_X(i + j), B_Y((g / 2) + h))
        Grafika.DrawLine(ObrysB, B_X(i + j), B_Y((g / 2) + h), B_X(i + j), B_Y((g / 2)))
        Grafika.DrawLine(ObrysB, B_X(i + j), B_Y((g / 2)), B_X(a), B_Y((g / 2)))
        Grafika.DrawLine(ObrysB, B_X(a), B_Y(g / 2), B_X(a), B_Y(-g / 2))
        Grafika.DrawLine(ObrysB, B_X(a), B_Y(-g / 2), B_X(a - d), B_Y(-g / 2))
        Grafika.DrawLine(ObrysB, B_X(a - d), B_Y(-g / 2), B_X(a - d), B_Y(-(g / 2) - f))
        Grafika.DrawLine(ObrysB, B_X(a - d), B_Y(-(g / 2) - f), B_X(b), B_Y(-g / 2 - f))
        Grafika.DrawLine(ObrysB, B_X(b), B_Y(-(g / 2) - f), B_X(b), B_Y(-g / 2))
        Grafika.DrawLine(ObrysB, B_X(b), B_Y(-g / 2), B_X(0), B_Y(-g / 2))
    End Sub
    ''' <summary>
    ''' Draws two wings joined by a band g wide centred on the X axis. The left wing spans x = 0 to
    ''' b; the right wing reaches x = a, with its upper part starting at b + d and its lower part at
    ''' a - c.
    ''' </summary>
    Public Sub Vykr_H()
        Dim a, b, c, d, e, f, g, h, i, j, k As Single
        a = Pudorys.Px01
        b = Pudorys.Px02
        c = Pudorys.Px03
        d = Pudorys.Px04
        e = Pudorys.Px05
        f = Pudorys.Px06
        g = Pudorys.Px07
        h = Pudorys.Px08
        i = Pudorys.Px09
        ' j and k are what remains of the wing heights e and f after the band g and the lower
        ' extents i and h are taken off. For example, e = 10, i = 3 and g = 4 give j = 3, so the
        ' left wing runs from y = -5 to 5, exactly e tall.
        j = e - i - g
        k = f - h - g
        Grafika.DrawLine(ObrysB, B_X(0), B_Y(-g / 2 - i), B_X(0), B_Y(g / 2 + j))
        Grafika.DrawLine(ObrysB, B_X(0), B_Y(g / 2 + j), B_X(b), B_Y(g / 2 + j))
        Grafika.DrawLine(ObrysB, B_X(b), B_Y(g / 2 + j), B_X(b), B_Y(g / 2))
        Grafika.DrawLine(ObrysB, B_X(b), B_Y(g / 2), B_X(b + d), B_Y(g / 2))
        Grafika.DrawLine(ObrysB, B_X(b + d), B_Y(g / 2), B_X(b + d), B_Y(g / 2 + k))
        Grafika.DrawLine(ObrysB, B_X(b + d), B_Y(g / 2 + k), B_X(a), B_Y(g / 2 + k))
        Grafika.DrawLine(ObrysB, B_X(a), B_Y(g / 2 + k), B_X(a), B_Y(-g / 2 - h))
        Grafika.DrawLine(ObrysB, B_X(a), B_Y(-g / 2 - h), B_X(a - c), B_Y(-g / 2 - h))
        Grafika.DrawLine(ObrysB, B_X(a - c), B_Y(-g / 2 - h), B_X(a - c), B_Y(-g / 2))
        Grafika.DrawLine(ObrysB, B_X(a - c), B_Y(-g / 2), B_X(b), B_Y(-g / 2))
        Grafika.DrawLine(ObrysB, B_X(b), B_Y(-g / 2), B_X(b), B_Y(-g / 2 - i))
        Grafika.DrawLine(ObrysB, B_X(b), B_Y(-g / 2 - i), B_X(0), B_Y(-g / 2 - i))

    End Sub

    ''' <summary>
    ''' Draws the blue plan outline for the shape chosen by TypP 1 to 6; any other value draws
    ''' nothing. Pressing again draws over the same pixels.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Select Case Pudorys.TypP
            Case 1
                Call Vykr_ctru()
            Case 2
                Call Vykr_L()
            Case 3
                Call Vykr_H()
            Case 4
                Call Vykr_T()
            Case 5
                Call Vykr_K()
            Case 6
                Call Vykr_U()
        End Select

    End Sub

    ''' <summary>
    ''' Draws each OblastP region in red: Tvar 1 as a straight segment, and Tvar 9 as an arc about
    ''' (Xs, Ys) with radius R and sweep Uk in radians. Other Tvar values are skipped. OblastP is
    ''' walked with the same count N_o as OblastN.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i, Uhel, Zacatek As Integer
        Dim St_1, St_2 As Byte
        For i = 1 To N_o
            If OblastP(i).Tvar = 1 Then
                Grafika.DrawLine(ObrysP, B_X(OblastP(i).X1), B_Y(OblastP(i).Y1), B_X(OblastP(i).X2), B_Y(OblastP(i).Y2))
            End If
            If OblastP(i).Tvar = 9 Then
                With OblastP(i)
                    ' An arc that no case below takes, such as one with both ends off the axes or
                    ' both on the same axis, starts at its own start point and turns through Uk.
                    Uhel = 180 * .Uk / Math.PI
                    ' The minus sign turns the plan angle of the start point into the screen angle
                    ' that DrawArc expects after B_Y's flip. A start straight above the centre
                    ' gives atan2 = 90 and Zacatek = -90, the top of the circle on screen. Both
                    ' values are Integer, so they are rounded to whole degrees.
                    Zacatek = -180 * Math.Atan2(.Y1 - .Ys, .X1 - .Xs) / Math.PI
                    'Startovní bod oblouku
                    If .X1 + 0.0001 > .Xs And .X1 - 0.0001 < .Xs Then
                        St_1 = 1
                    Else
                        If .Y1 + 0.0001 > .Ys And .Y1 - 0.0001 < .Ys Then
                            ' St_1 = 2 means the start lies on the horizontal line through the
                            ' centre; 0 means it lies on neither line.
                            St_1 = 2
                        Else : St_1 = 0
                        End If
                    End If
                    'Stop bod oblouku
                    If .X2 + 0.0001 > .Xs And .X2 - 0.0001 < .Xs Then
                        St_2 = 1
                    Else
                        If .Y2 + 0.0001 > .Ys And .Y2 - 0.0001 < .Ys Then
                            St_2 = 2
                        Else : St_2 = 0
                        End If
                    End If
                    ' Start i Stop bod leží na osách X, Y
                    If St_1 = 2 Then
                        ' A start on the horizontal line and an end on the vertical line make a
                        ' quarter arc. It is pinned to exactly 90 degrees, starting at 180 (left
                        ' of the centre) or 0 (right), so its ends fall exactly on the axes.
                        If St_2 = 1 Then
                            Uhel = 90
                            If .X1 < .Xs Then
                                Zacatek = 180
                            End If
                            If .X1 > .Xs Then
                                Zacatek = 0
                            End If
                        End If
                        ' When the end lies off both lines, the sweep comes from Uk, but the start
                        ' is still snapped to 0 or 180.
                        If St_2 = 0 Then
                            Uhel = 180 * OblastP(i).Uk / Math.PI
                            If .X1 < .Xs Then
                                Zacatek = 180
                            End If
                            If .X1 > .Xs Then
                                Zacatek = 0
                            End If
                        End If
                    End If
                    ' Start i Stop bod leží na osách X, Y
                    If St_1 = 1 Then
                        ' For a start on the vertical line, screen angle 270 is above the centre
                        ' and 90 is below it, because B_Y puts larger Y higher.
                        If St_2 = 2 Then
                            Uhel = 90
                            If .Y1 > .Ys Then
                                Zacatek = 270
                            End If
                            If .Y1 < .Ys Then
                                Zacatek = 90
                            End If
                        End If
                        If St_2 = 0 Then
                            Uhel = 180 * OblastP(i).Uk / Math.PI
                            If .Y1 > .Ys Then
                                Zacatek = 270
                            End If
                            If .Y1 < .Ys Then
                                Zacatek = 90
                            End If
                        End If
                    End If
                    ' Start leží v bodě
                    If St_1 = 0 Then
                        ' With a free start, the arc is placed by its end instead: Zacatek is the
                        ' axis angle of the end point minus the sweep, so Zacatek + Uhel lands on
                        ' 180, 360, 90 or 270. Example: Uk = pi/3 gives Uhel = 60, and for an end
                        ' left of the centre the arc runs from 120 to 180.
                        Uhel = 180 * OblastP(i).Uk / Math.PI
                        If St_2 = 2 Then
                            If .X2 < .Xs Then
                                Zacatek = 180 - Uhel
                            End If
                            If .X2 > .Xs Then
                                Zacatek = 360 - Uhel
                            End If
                        End If
                        If St_2 = 1 Then
                            ' An end below the centre sits at screen angle 90 and one above it at
                            ' 270, matching the start cases.
                            If .Y2 < .Ys Then
                                Zacatek = 90 - Uhel
                            End If
                            If .Y2 > .Ys Then
                                Zacatek = 270 - Uhel
                            End If
                        End If
                    End If
                End With
                ' DrawArc takes the bounding box of the arc's own circle, centre (Xs, Ys) and
                ' radius R, then angles in degrees running clockwise from +X on screen. Because B_Y flips Y, clockwise on screen is counter-clockwise in the
                ' plan.
                Grafika.DrawArc(ObrysP, B_X(OblastP(i).Xs) - Ro(OblastP(i).R), B_Y(OblastP(i).Ys) - Ro(OblastP(i).R), 2 * Ro(OblastP(i).R), 2 * Ro(OblastP(i).R), Zacatek, Uhel)

            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws each OblastN region in green with the same line and arc rules as the red OblastP
    ''' drawing. Since OblastN also sets the scale, these outlines fill the drawing area.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim i, Uhel, Zacatek As Integer
        Dim St_1, St_2 As Byte
        For i = 1 To N_o
            If OblastN(i).Tvar = 1 Then
                Grafika.DrawLine(ObrysN, B_X(OblastN(i).X1), B_Y(OblastN(i).Y1), B_X(OblastN(i).X2), B_Y(OblastN(i).Y2))
            End If
            If OblastN(i).Tvar = 9 Then
                With OblastN(i)
                    ' An arc that no case below takes, such as one with both ends off the axes or
                    ' both on the same axis, starts at its own start point and turns through Uk.
                    Uhel = 180 * .Uk / Math.PI
                    Zacatek = -180 * Math.Atan2(.Y1 - .Ys, .X1 - .Xs) / Math.PI
                    'Startovní bod oblouku
                    If .X1 + 0.0001 > .Xs And .X1 - 0.0001 < .Xs Then
                        St_1 = 1
                    Else
                        If .Y1 + 0.0001 > .Ys And .Y1 - 0.0001 < .Ys Then
                            St_1 = 2
                        Else : St_1 = 0
                        End If
                    End If
                    'Stop bod oblouku
                    If .X2 + 0.0001 > .Xs And .X2 - 0.0001 < .Xs Then
                        St_2 = 1
                    Else
                        If .Y2 + 0.0001 > .Ys And .Y2 - 0.0001 < .Ys Then
                            St_2 = 2
                        Else : St_2 = 0
                        End If
                    End If
                    ' Start i Stop bod leží na osách X, Y
                    If St_1 = 2 Then
                        If St_2 = 1 Then
                            Uhel = 90
                            If .X1 < .Xs Then
                                Zacatek = 180
                            End If
                            If .X1 > .Xs Then
                                Zacatek = 0
                            End If
                        End If
                        If St_2 = 0 Then
                            Uhel = 180 * OblastN(i).Uk / Math.PI
                            If .X1 < .Xs Then
                                Zacatek = 180
                            End If
                            If .X1 > .Xs Then
                                Zacatek = 0
                            End If
                        End If
                    End If
                    ' Start i Stop bod leží na osách X, Y
                    If St_1 = 1 Then
                        If St_2 = 2 Then
                            Uhel = 90
                            If .Y1 > .Ys Then
                                Zacatek = 270
                            End If
                            If .Y1 < .Ys Then
                                Zacatek = 90
                            End If
                        End If
                        If St_2 = 0 Then
                            Uhel = 180 * OblastN(i).Uk / Math.PI
                            If .Y1 > .Ys Then
                                Zacatek = 270
                            End If
                            If .Y1 < .Ys Then
                                Zacatek = 90
                            End If
                        End If
                    End If
                    ' Start leží v bodě
                    If St_1 = 0 Then
                        Uhel = 180 * OblastN(i).Uk / Math.PI
                        If St_2 = 2 Then
                            If .X2 < .Xs Then
                                Zacatek = 180 - Uhel
                            End If
                            If .X2 > .Xs Then
                                Zacatek = 360 - Uhel
                            End If
                        End If
                        If St_2 = 1 Then
                            If .Y2 < .Ys Then
                                Zacatek = 90 - Uhel
                            End If
                            If .Y2 > .Ys Then
                                Zacatek = 270 - Uhel
                            End If
                        End If
                    End If
                End With
                ' Uses the same bounding box and angle convention as the red arcs, with the green
                ' pen.
                Grafika.DrawArc(ObrysN, B_X(OblastN(i).Xs) - Ro(OblastN(i).R), B_Y(OblastN(i).Ys) - Ro(OblastN(i).R), 2 * Ro(OblastN(i).R), 2 * Ro(OblastN(i).R), Zacatek, Uhel)

            End If
        Next
    End Sub

    ''' <summary>
    ''' The Graphics comes from CreateGraphics, so whatever is drawn is not kept when the form
    ''' repaints and must be drawn again with the buttons. The scale is computed only here, so
    ''' changes made to OblastN later do not rescale the drawing.
    ''' </summary>
    Private Sub Vykres_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grafika = Me.CreateGraphics
        Call Vypocet_Meritka()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
