Imports System.Math

Public Class Vypocet_SbP

    Dim S As Single
    Dim Us As Usek

    ''' <summary>
    ''' Area between a straight item and the X axis: a rectangle of width dx up to the nearer |Y|,
    ''' plus for Poloha 3 the triangle above it. Example X 0 to 4, Y 2 and 5: 4*2 + 4*3/2 = 14. Any
    ''' other Poloha leaves S at 0.
    ''' </summary>
    Sub Vypocet_pl_pod_useckou()

        S = 0
        Dim dx, dy, dz As Single        'Dů, dY, dZ lomené délky
        dx = Abs(Us.X2 - Us.X1)
        If Abs(Us.Y1) <= Abs(Us.Y2) Then
            dy = Abs(Us.Y1)
        Else
            dy = Abs(Us.Y2)
        End If
        Select Case Us.Poloha
            Case 2 'vodorovné
                S = dx * dy
            Case 3  'svislé
                dz = Abs(Us.Y1) - Abs(Us.Y2)
                dz = Abs(dz)
                S = dx * dy               'pro svislé
                S += dx * dz / 2          'pro svislé
        End Select

    End Sub

    ''' <summary>
    ''' Area under a circular arc item centred at (Xs, Ys). Each end point is classed within 0.0001:
    ''' 1 when its X matches Xs, 2 when its Y matches Ys (X is tested first), 0 otherwise.
    ''' </summary>
    Sub Vypocet_pl_pod_Kr_o()
        S = 0
        Dim Pk As Single
        Dim dx, dy As Single
        Dim U1, U2 As Byte 'umístění jednotlivých bodů 1 - X, 2 - Y

        'U1 - umístění bodu 1, U2 - umístění bodu 2:
        If Us.X1 + 0.0001 > Us.Xs And Us.X1 - 0.0001 < Us.Xs Then
            U1 = 1 'na ose y
        Else
            If Us.Y1 + 0.0001 > Us.Ys And Us.Y1 - 0.0001 < Us.Ys Then
                U1 = 2 'na ose x'
            Else
                U1 = 0 'v něktrém kvadrantu'
            End If
        End If

        If Us.X2 + 0.0001 > Us.Xs And Us.X2 - 0.0001 < Us.Xs Then
            U2 = 1 'na ose y'
        Else
            If Us.Y2 + 0.0001 > Us.Ys And Us.Y2 - 0.0001 < Us.Ys Then
                U2 = 2 'na ose x'
            Else
                U2 = 0 'v něktrém kvadrantu'
            End If
        End If

        ' Ends on different axes give the rectangle plus a quarter disc πR²/4, e.g. R = 2 adds
        ' about 3.14. Ends on the same axis leave S at 0.
        If U1 > 0 And U2 > 0 Then 'oba body jsou na osách' 
            If U1 = 2 Then
                If U2 = 1 Then
                    'první úsek horizontální:'
                    dx = Abs(Us.X2 - Us.X1)
                    'minimální vzdálenost od osy x:'
                    If Abs(Us.Y1) < Abs(Us.Y2) Then
                        dy = Abs(Us.Y1)
                    Else
                        dy = Abs(Us.Y2)
                    End If
                    'plocha:'
                    S = dx * dy
                    'plocha krajního kruhu:'
                    Pk = PI * Us.R ^ 2 / 4
                    'celková plocha:'
                    S = S + Pk
                End If

                If U2 = 2 Then
                    'kruhový výsek přechází až do dalšího kvadrantu:'
                    'Žádná SbP nevznikne. Záběr přechází až do další plochy '

                End If
            End If
            If U1 = 1 Then
                If U2 = 2 Then
                    'první úsek:'
                    dx = Abs(Us.X2 - Us.X1)
                    'minimální vzdálenost od osy y:'
                    If Abs(Us.Y1) < Abs(Us.Y2) Then
                        dy = Abs(Us.Y1)
                    Else
                        dy = Abs(Us.Y2)
                    End If
                    'plocha prvního úseku:'
                    S = dx * dy
                    'plocha kruhového výseku, pouze jedné z ploch:'
                    'plocha celková:'
                    S = S + PI * Us.R ^ 2 / 4
                End If

                If U2 = 1 Then
                    'kruhový výsek přechází až do další plochy, žádná SbP nevznikne. Záběr přechází až do dalšího kvadrantu
                End If

            End If
        End If
        ' With both ends off the axes no branch runs and S stays 0; otherwise only the branch of
        ' the end that lies on an axis runs.
        If U1 = 0 Or U2 = 0 Then
            'jeden bod je na ose, mimo osu, nebo oba mimo osy
            If U1 = 2 Then
                'od osy x:'
                dx = Abs(Us.X2 - Us.X1) 'vzdálensot rovnoběžky s osou x
                dy = Abs(Us.Y1)        'minimální vzdálenost od osy
                'plocha úseku:'
                S = dx * dy
                'plocha kruhového výseku bez obdélníkového:'
                S = S + Us.R ^ 2 * Us.Uk / 2
                ' ukon decides whether Pl is added or removed; a result at or below zero is later
                ' dropped by the caller.
                If Us.ukon = True Then 'přidávám druhý obdélník
                    S = S + Us.Pl
                Else
                    S = S - Us.Pl      'odečítám druhý obdélník
                End If

            End If
            If U2 = 2 Then
                'od osy x:'
                dx = Abs(Us.X2 - Us.X1) 'vzdálensot rovnoběžky s osou x
                dy = Abs(Us.Y2)        'minimální vzdálenost od osy
                'plocha úseku:'
                S = dx * dy
                'plocha kruhového výseku bez obdélníkového:'
                S = S + Us.R ^ 2 * Us.Uk / 2
                If Us.ukon = True Then 'přidávám druhý obdélník
                    S = S + Us.Pl
                Else
                    S = S - Us.Pl      'odečítám druhý obdélník
                End If

            End If
            If U1 = 1 Then
                'od osy y:'
                dx = Abs(Us.X2 - Us.X1) 'vzdálensot rovnoběžky s osou y
                dy = Abs(Us.Y2)        'minimální vzdálenost od osy
                'plocha úseku:'
                S = dx * dy
                'plocha kruhového výseku bez obdélníkového:'
                S = S + Us.R ^ 2 * Us.Uk / 2
                If Us.ukon = True Then 'přidávám druhý obdélník
                    S = S + Us.Pl
                Else
                    S = S - Us.Pl      'odečítám druhý obdélník
                End If
            End If
            If U2 = 1 Then
                'od osy y:'
                dx = Abs(Us.X2 - Us.X1) 'vzdálensot rovnoběžky s osou y
                dy = Abs(Us.Y1)        'minimální vzdálenost od osy
                'plocha úseku:'
                S = dx * dy
                'plocha kruhového výseku bez obdélníkového:'
                S = S + Us.R ^ 2 * Us.Uk / 2
                If Us.ukon = True Then 'přidávám druhý obdélník
                    S = S + Us.Pl
                Else
                    S = S - Us.Pl      'odečítám druhý obdélník
                End If

            End If
        End If
    End Sub


    '------------------------------vykreslení jedné plochy ze seznamu
    Private Sub Vypocet_SbP_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Totals are rebuilt from zero on each load; both lists are read at indexes 1 to N_o, so
        ' index N_o must exist in each.
        Sb_PL_mP = 0
        Sb_PL_mN = 0
        'kladný
        For Iu As Integer = 1 To N_o
            Us = OblastP(Iu)    'položka pro kladný póle
            ' Only Tvar 1 with Poloha above 1 and Tvar 9 compute an area; other items keep S at 0
            ' from the last reset.
            Select Case Us.Tvar
                Case 1 'obdélník
                    'svislý atvislý
                    If Us.Poloha > 1 Then
                        '1usekovy
                        Vypocet_pl_pod_useckou()
                    End If
                Case 9 'kruhový oblouk
                    Vypocet_pl_pod_Kr_o()
            End Select
            ' Only positive areas are summed, so an item whose subtracted Pl drives S negative
            ' adds nothing.
            If S > 0 Then
                Sb_PL_mP = Sb_PL_mP + S
            End If
            ' S is shared by both routines; clearing it keeps a skipped item from reusing the
            ' previous area.
            S = 0
            Label2.Text = Sb_PL_mP
        Next
        Label2.Text = Sb_PL_mP
        'záporný
        For Iu As Integer = 1 To N_o
            ' Same pass for the negative-pole list, shown in Label7.
            Us = OblastN(Iu)    'položka pro záporný pól
            Select Case Us.Tvar
                Case 1 'obdélník
                    'svislý atvislý
                    If Us.Poloha > 1 Then
                        '1usekovy
                        Vypocet_pl_pod_useckou()
                    End If
                Case 9 'kruhový oblouk
                    Vypocet_pl_pod_Kr_o()
            End Select
            If S > 0 Then
                Sb_PL_mN = Sb_PL_mN + S
            End If
            S = 0
            Label7.Text = Sb_PL_mN
        Next
        Label7.Text = Sb_PL_mN
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' The totals are already computed in Load; this opens the drawing and hides the button.
        Vykres.Show()
        Button2.Visible = False
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
