''' <summary>
''' Checks the program's start and its windows through the shared helpers Ulozit and Plochy, which
''' drive the plan-entry form and the roof window as a user would. The stored plan, Z_pudorys and
''' the outlines are shared state, so each test first resets Z_pudorys or stores its own plan. Cases
''' cover the start form, the stored plan fields, the roof window's labels and outlines, a
''' rectangle's two areas and the drawing's fit to its outer outline.
''' </summary>
Public Class ProgramTests

    ''' <summary>
    ''' Subclasses the application only to reach the protected OnCreateMainForm, so the start form
    ''' is built without running the application.
    ''' </summary>
    Private Class Spusteni
        Inherits My.MyApplication

        Function HlavniOkno() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    <Fact>
    Public Sub StartsInThePlanEntryWindow()
        Assert.IsType(Of Zadani_pudorysu)(New Spusteni().HlavniOkno())
    End Sub

    <Fact>
    Public Sub PlanEntryStoresThePlan()
        Z_pudorys = False
        Ulozit(6, 8, 2, 40, 20, 24, 8, 10, 12)
        Assert.True(Z_pudorys)
        Assert.Equal(6, Pudorys.TypP)
        ' Px07 is expected to be 0 because Ulozit sets every box past the given sizes to 0; here
        ' six sizes are given.
        Assert.Equal({40.0F, 20, 24, 8, 10, 12, 0}, {Pudorys.Px01, Pudorys.Px02, Pudorys.Px03, Pudorys.Px04, Pudorys.Px05, Pudorys.Px06, Pudorys.Px07})
        Assert.Equal(8.0F, Pudorys.Hp1)
        Assert.True(Pudorys.Zkusebni)
        Assert.Equal(2, Pudorys.Zkusebni_Typ)
    End Sub

    <Fact>
    Public Sub RoofWindowClosesWithoutAPlan()
        Z_pudorys = False
        Dim z As New ZF_Strecha()
        z.Show()
        Application.DoEvents()
        ' With no plan stored, the roof window is expected to be hidden once shown.
        Assert.False(z.Visible)
        z.Dispose()
    End Sub

    <Fact>
    Public Sub FlatRoofBuildsTheOutlines()
        Ulozit(1, 8, 0, 40, 20)
        Using z As New ZF_Strecha()
            z.Show()
            z.PlocháStřechaToolStripMenuItem.PerformClick()
            Assert.Equal("Plochá střecha - zadáno", z.Label1.Text)
            Assert.True(Z_Strecha)
            Assert.Equal(10, N_o)
            ' -24 is 3 × the height 8, so the inner outline starts 24 left of x = 0; the outer one
            ' starts at -250.
            Assert.Equal(-24.0F, OblastP(1).X1)
            Assert.Equal(-250.0F, OblastN(1).X1)

            ' Type 0 is no valid plan type, so the same item must report NEZADÁNO.
            Pudorys.TypP = 0
            z.PlocháStřechaToolStripMenuItem.PerformClick()
            Assert.Equal("NEZADÁNO", z.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OtherRoofsAreInDevelopment()
        Ulozit(1, 8, 0, 40, 20)
        Using z As New ZF_Strecha()
            z.Show()
            z.SedlováStřechaToolStripMenuItem.PerformClick()
            Assert.Equal("Sedlová střecha - ve vývoji", z.Label1.Text)
            z.ValbováAPolovalbováStřechaToolStripMenuItem.PerformClick()
            Assert.Equal("Valbová střecha - ve vývoji", z.Label1.Text)
            z.PultováStřechaToolStripMenuItem.PerformClick()
            Assert.Equal("Pultová střecha - ve vývoji", z.Label1.Text)
            z.ObláStřechaPřibližnýVýpočetToolStripMenuItem.PerformClick()
            Assert.Equal("Oblá střecha - ve vývoji", z.Label1.Text)
        End Using
    End Sub

    ' 40·20 + 2·24·60 + π·24² and the same with 250.
    <Fact>
    Public Sub CollectionAreasOfARectangle()
        Ulozit(1, 8, 0, 40, 20)
        Assert.Equal({5489.557F, 227149.5F}, Plochy())
    End Sub

    ' The 250 m outline of a 40 × 20 rectangle spans x from -250 to 290 and y from -260 to 260;
    ' its height fits 850 pixels, below the 30-pixel button row.
    <Fact>
    Public Sub VykreslitOpensTheDrawingFittedToTheOuterOutline()
        Ulozit(1, 8, 0, 40, 20)
        Plochy()
        Using v As New Vypocet_SbP()
            v.Show()
            v.Button2.PerformClick()
            Dim d = Application.OpenForms.OfType(Of Vykres)().Single()
            ' The 520 m height from y = 260 to -260 maps onto 850 pixels: 30 at the top, 30 + 850
            ' = 880 at the bottom, and x = -250 maps to a 5-pixel left margin.
            Assert.Equal(5, d.B_X(-250))
            Assert.Equal(30, d.B_Y(260))
            Assert.Equal(880, d.B_Y(-260))
            d.Close()
        End Using
    End Sub
End Class
