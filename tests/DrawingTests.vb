Public Class DrawingTests

    ''' <summary>
    ''' Whether a pixel within 2 of the plan point (X, Y), as Vykres has drawn it on the screen,
    ''' passes the colour test.
    ''' </summary>
    Private Shared Function Nakresleno(d As Vykres, X As Single, Y As Single, barva As Func(Of Color, Boolean)) As Boolean
        Dim p = d.PointToScreen(New Point(d.B_X(X), d.B_Y(Y)))
        Using b As New Bitmap(5, 5)
            Using g = Graphics.FromImage(b)
                g.CopyFromScreen(p.X - 2, p.Y - 2, 0, 0, b.Size)
            End Using
            Return Enumerable.Range(0, 25).Any(Function(i) barva(b.GetPixel(i Mod 5, i \ 5)))
        End Using
    End Function

    ' An L 40 × 20 with its notch 8 high and 28 long: at 3 × 20 and at 250 m the arc around the
    ' notch's far corner (40, 8) is cut where it meets the arc around (12, 20). Its middle, 45° up
    ' from its centre, must be drawn in red and in green.
    <Fact>
    Public Sub CutArcLiesOnItsOwnCircle()
        Ulozit(2, 20, 0, 40, 20, 8, 12)
        Plochy()
        Using d As New Vykres()
            d.Show()
            Application.DoEvents()
            d.Button3.PerformClick()
            Dim u = Math.Sqrt(0.5)
            Assert.True(Nakresleno(d, 40 + 60 * u, 8 + 60 * u, Function(c) c.R > 200 And c.G < 60 And c.B < 60))
            d.Button4.PerformClick()
            Assert.True(Nakresleno(d, 40 + 250 * u, 8 + 250 * u, Function(c) c.G > 60 And c.R < 60 And c.B < 60))
        End Using
    End Sub

    ' A U 21 × 40 whose opening is too narrow for 3 × 5: the arc around the inner corner (4, 24)
    ' has no length. No arc may be drawn there with the angles of the arc before it, whose start
    ' would lie at (-11, 24), 4 m inside the outline's side x = -15.
    <Fact>
    Public Sub ArcWithNoLengthDrawsNoArc()
        Ulozit(6, 5, 0, 21, 40, 24, 5, 2, 4)
        Plochy()
        Using d As New Vykres()
            d.Show()
            Application.DoEvents()
            d.Button3.PerformClick()
            Dim cervena = Function(c As Color) c.R > 200 And c.G < 60 And c.B < 60
            Assert.True(Nakresleno(d, -15, 12, cervena))
            Assert.False(Nakresleno(d, -11, 24, cervena))
        End Using
    End Sub

    ' The upside-down trial L lies in x <= 0, y <= 0, as its outlines do: its edge from (-40, 0)
    ' to (0, 0) is drawn in blue.
    <Fact>
    Public Sub TrialPlanIsDrawnWhereItsOutlinesLie()
        Ulozit(2, 8, 1, 40, 30, 10, 35)
        Plochy()
        Using d As New Vykres()
            d.Show()
            Application.DoEvents()
            d.Button2.PerformClick()
            Assert.True(Nakresleno(d, -20, 0, Function(c) c.B > 200 And c.R < 60 And c.G < 60))
        End Using
    End Sub
End Class
